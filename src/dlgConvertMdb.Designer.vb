<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dlgConvertMdb
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(dlgConvertMdb))
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.BTN_OK = New System.Windows.Forms.Button()
        Me.GRB_ACCOUNT = New WinSimplePasswordManager.ColoredGroupBox2()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.CHK_CLOSE_PWCOPY = New System.Windows.Forms.CheckBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.CHK_NO_MASK_MEMO = New System.Windows.Forms.CheckBox()
        Me.GRB_PARAM = New WinSimplePasswordManager.ColoredGroupBox2()
        Me.LBL_FIRST_SECRET = New System.Windows.Forms.Label()
        Me.CHK_FIRST_SECRET = New System.Windows.Forms.CheckBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.CHK_FIRST_JENRE = New System.Windows.Forms.CheckBox()
        Me.PNL_GUIDE = New System.Windows.Forms.Panel()
        Me.LBL_GUIDE = New System.Windows.Forms.Label()
        Me.BTN_CANCEL = New System.Windows.Forms.Button()
        Me.LNK_VerUpGuide = New System.Windows.Forms.LinkLabel()
        Me.Panel1.SuspendLayout()
        Me.GRB_ACCOUNT.SuspendLayout()
        Me.GRB_PARAM.SuspendLayout()
        Me.PNL_GUIDE.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.LNK_VerUpGuide)
        Me.Panel1.Controls.Add(Me.BTN_OK)
        Me.Panel1.Controls.Add(Me.GRB_ACCOUNT)
        Me.Panel1.Controls.Add(Me.GRB_PARAM)
        Me.Panel1.Controls.Add(Me.PNL_GUIDE)
        Me.Panel1.Controls.Add(Me.BTN_CANCEL)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(646, 274)
        Me.Panel1.TabIndex = 0
        '
        'BTN_OK
        '
        Me.BTN_OK.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.BTN_OK.ForeColor = System.Drawing.Color.Red
        Me.BTN_OK.Location = New System.Drawing.Point(489, 242)
        Me.BTN_OK.Name = "BTN_OK"
        Me.BTN_OK.Size = New System.Drawing.Size(148, 26)
        Me.BTN_OK.TabIndex = 2
        Me.BTN_OK.Text = "アップグレード"
        Me.BTN_OK.UseVisualStyleBackColor = True
        '
        'GRB_ACCOUNT
        '
        Me.GRB_ACCOUNT.BorderColor = System.Drawing.SystemColors.AppWorkspace
        Me.GRB_ACCOUNT.Controls.Add(Me.Label25)
        Me.GRB_ACCOUNT.Controls.Add(Me.Label23)
        Me.GRB_ACCOUNT.Controls.Add(Me.CHK_CLOSE_PWCOPY)
        Me.GRB_ACCOUNT.Controls.Add(Me.Label22)
        Me.GRB_ACCOUNT.Controls.Add(Me.CHK_NO_MASK_MEMO)
        Me.GRB_ACCOUNT.Location = New System.Drawing.Point(6, 163)
        Me.GRB_ACCOUNT.Name = "GRB_ACCOUNT"
        Me.GRB_ACCOUNT.Padding = New System.Windows.Forms.Padding(0, 6, 0, 0)
        Me.GRB_ACCOUNT.Size = New System.Drawing.Size(632, 73)
        Me.GRB_ACCOUNT.TabIndex = 1
        Me.GRB_ACCOUNT.TitleFont = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.GRB_ACCOUNT.TitleForeColor = System.Drawing.Color.Purple
        Me.GRB_ACCOUNT.TitleText = "アカウント個別の「内容の変更」で指定する項目"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label25.ForeColor = System.Drawing.Color.Blue
        Me.Label25.Location = New System.Drawing.Point(135, 51)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(358, 12)
        Me.Label25.TabIndex = 142
        Me.Label25.Text = "(注：この指定の利用時はパスワードのコピーは最後に行なって下さい)"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label23.ForeColor = System.Drawing.Color.Green
        Me.Label23.Location = New System.Drawing.Point(7, 36)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(96, 12)
        Me.Label23.TabIndex = 141
        Me.Label23.Text = "PWコピー後閉じる"
        '
        'CHK_CLOSE_PWCOPY
        '
        Me.CHK_CLOSE_PWCOPY.AutoSize = True
        Me.CHK_CLOSE_PWCOPY.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.CHK_CLOSE_PWCOPY.ForeColor = System.Drawing.Color.Blue
        Me.CHK_CLOSE_PWCOPY.Location = New System.Drawing.Point(106, 35)
        Me.CHK_CLOSE_PWCOPY.Name = "CHK_CLOSE_PWCOPY"
        Me.CHK_CLOSE_PWCOPY.Size = New System.Drawing.Size(425, 16)
        Me.CHK_CLOSE_PWCOPY.TabIndex = 1
        Me.CHK_CLOSE_PWCOPY.Text = "←パスワードコピー後にコピークリア秒数経過したらフォームを閉じる指定です。"
        Me.CHK_CLOSE_PWCOPY.UseVisualStyleBackColor = True
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label22.ForeColor = System.Drawing.Color.Green
        Me.Label22.Location = New System.Drawing.Point(10, 17)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(93, 12)
        Me.Label22.TabIndex = 140
        Me.Label22.Text = "メモはマスク不要"
        '
        'CHK_NO_MASK_MEMO
        '
        Me.CHK_NO_MASK_MEMO.AutoSize = True
        Me.CHK_NO_MASK_MEMO.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.CHK_NO_MASK_MEMO.ForeColor = System.Drawing.Color.Blue
        Me.CHK_NO_MASK_MEMO.Location = New System.Drawing.Point(106, 16)
        Me.CHK_NO_MASK_MEMO.Name = "CHK_NO_MASK_MEMO"
        Me.CHK_NO_MASK_MEMO.Size = New System.Drawing.Size(276, 16)
        Me.CHK_NO_MASK_MEMO.TabIndex = 0
        Me.CHK_NO_MASK_MEMO.Text = "←メモ項目のマスクは行なわないという指定です。"
        Me.CHK_NO_MASK_MEMO.UseVisualStyleBackColor = True
        '
        'GRB_PARAM
        '
        Me.GRB_PARAM.BorderColor = System.Drawing.SystemColors.AppWorkspace
        Me.GRB_PARAM.Controls.Add(Me.LBL_FIRST_SECRET)
        Me.GRB_PARAM.Controls.Add(Me.CHK_FIRST_SECRET)
        Me.GRB_PARAM.Controls.Add(Me.Label24)
        Me.GRB_PARAM.Controls.Add(Me.CHK_FIRST_JENRE)
        Me.GRB_PARAM.Location = New System.Drawing.Point(6, 98)
        Me.GRB_PARAM.Name = "GRB_PARAM"
        Me.GRB_PARAM.Padding = New System.Windows.Forms.Padding(0, 6, 0, 0)
        Me.GRB_PARAM.Size = New System.Drawing.Size(632, 59)
        Me.GRB_PARAM.TabIndex = 0
        Me.GRB_PARAM.TitleFont = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.GRB_PARAM.TitleForeColor = System.Drawing.Color.Purple
        Me.GRB_PARAM.TitleText = "オプションの「設定変更」で指定する項目(起動時分類初期表示動作)"
        '
        'LBL_FIRST_SECRET
        '
        Me.LBL_FIRST_SECRET.AutoSize = True
        Me.LBL_FIRST_SECRET.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LBL_FIRST_SECRET.ForeColor = System.Drawing.Color.Green
        Me.LBL_FIRST_SECRET.Location = New System.Drawing.Point(19, 37)
        Me.LBL_FIRST_SECRET.Name = "LBL_FIRST_SECRET"
        Me.LBL_FIRST_SECRET.Size = New System.Drawing.Size(85, 12)
        Me.LBL_FIRST_SECRET.TabIndex = 144
        Me.LBL_FIRST_SECRET.Text = "(シークレット時)"
        '
        'CHK_FIRST_SECRET
        '
        Me.CHK_FIRST_SECRET.AutoSize = True
        Me.CHK_FIRST_SECRET.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.CHK_FIRST_SECRET.ForeColor = System.Drawing.Color.Blue
        Me.CHK_FIRST_SECRET.Location = New System.Drawing.Point(106, 36)
        Me.CHK_FIRST_SECRET.Name = "CHK_FIRST_SECRET"
        Me.CHK_FIRST_SECRET.Size = New System.Drawing.Size(476, 16)
        Me.CHK_FIRST_SECRET.TabIndex = 1
        Me.CHK_FIRST_SECRET.Text = "←チェックをしなければシ－クレット時は前回分類を再現しません。(「(すべて)」に戻ります)"
        Me.CHK_FIRST_SECRET.UseVisualStyleBackColor = True
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label24.ForeColor = System.Drawing.Color.Green
        Me.Label24.Location = New System.Drawing.Point(15, 19)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(89, 12)
        Me.Label24.TabIndex = 143
        Me.Label24.Text = "前回分類の再現"
        '
        'CHK_FIRST_JENRE
        '
        Me.CHK_FIRST_JENRE.AutoSize = True
        Me.CHK_FIRST_JENRE.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.CHK_FIRST_JENRE.ForeColor = System.Drawing.Color.Blue
        Me.CHK_FIRST_JENRE.Location = New System.Drawing.Point(106, 18)
        Me.CHK_FIRST_JENRE.Name = "CHK_FIRST_JENRE"
        Me.CHK_FIRST_JENRE.Size = New System.Drawing.Size(408, 16)
        Me.CHK_FIRST_JENRE.TabIndex = 0
        Me.CHK_FIRST_JENRE.Text = "←チェックすると起動時に前回閉じた時に選択されていた分類を再現します。"
        Me.CHK_FIRST_JENRE.UseVisualStyleBackColor = True
        '
        'PNL_GUIDE
        '
        Me.PNL_GUIDE.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.PNL_GUIDE.Controls.Add(Me.LBL_GUIDE)
        Me.PNL_GUIDE.Location = New System.Drawing.Point(6, 8)
        Me.PNL_GUIDE.Name = "PNL_GUIDE"
        Me.PNL_GUIDE.Padding = New System.Windows.Forms.Padding(1)
        Me.PNL_GUIDE.Size = New System.Drawing.Size(632, 83)
        Me.PNL_GUIDE.TabIndex = 228
        '
        'LBL_GUIDE
        '
        Me.LBL_GUIDE.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.LBL_GUIDE.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LBL_GUIDE.ForeColor = System.Drawing.Color.Blue
        Me.LBL_GUIDE.Location = New System.Drawing.Point(1, 1)
        Me.LBL_GUIDE.Name = "LBL_GUIDE"
        Me.LBL_GUIDE.Padding = New System.Windows.Forms.Padding(2)
        Me.LBL_GUIDE.Size = New System.Drawing.Size(630, 81)
        Me.LBL_GUIDE.TabIndex = 0
        Me.LBL_GUIDE.Text = resources.GetString("LBL_GUIDE.Text")
        '
        'BTN_CANCEL
        '
        Me.BTN_CANCEL.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.BTN_CANCEL.Location = New System.Drawing.Point(0, 0)
        Me.BTN_CANCEL.Name = "BTN_CANCEL"
        Me.BTN_CANCEL.Size = New System.Drawing.Size(0, 0)
        Me.BTN_CANCEL.TabIndex = 227
        Me.BTN_CANCEL.TabStop = False
        Me.BTN_CANCEL.Text = "Cancel"
        Me.BTN_CANCEL.UseVisualStyleBackColor = True
        '
        'LNK_VerUpGuide
        '
        Me.LNK_VerUpGuide.AutoSize = True
        Me.LNK_VerUpGuide.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LNK_VerUpGuide.Location = New System.Drawing.Point(14, 246)
        Me.LNK_VerUpGuide.Name = "LNK_VerUpGuide"
        Me.LNK_VerUpGuide.Size = New System.Drawing.Size(271, 13)
        Me.LNK_VerUpGuide.TabIndex = 229
        Me.LNK_VerUpGuide.TabStop = True
        Me.LNK_VerUpGuide.Text = "Ver1⇒Ver2バージョンアップについて(説明資料)"
        '
        'dlgConvertMdb
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(238, Byte), Integer), CType(CType(238, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.CancelButton = Me.BTN_CANCEL
        Me.ClientSize = New System.Drawing.Size(646, 274)
        Me.Controls.Add(Me.Panel1)
        Me.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "dlgConvertMdb"
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "シンプルなパスワード管理ツール２(データベースアップグレード設定)"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.GRB_ACCOUNT.ResumeLayout(False)
        Me.GRB_ACCOUNT.PerformLayout()
        Me.GRB_PARAM.ResumeLayout(False)
        Me.GRB_PARAM.PerformLayout()
        Me.PNL_GUIDE.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents BTN_CANCEL As System.Windows.Forms.Button
    Friend WithEvents PNL_GUIDE As System.Windows.Forms.Panel
    Friend WithEvents LBL_GUIDE As System.Windows.Forms.Label
    Friend WithEvents GRB_PARAM As ColoredGroupBox2
    Friend WithEvents LBL_FIRST_SECRET As System.Windows.Forms.Label
    Friend WithEvents CHK_FIRST_SECRET As System.Windows.Forms.CheckBox
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents CHK_FIRST_JENRE As System.Windows.Forms.CheckBox
    Friend WithEvents GRB_ACCOUNT As ColoredGroupBox2
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents CHK_CLOSE_PWCOPY As System.Windows.Forms.CheckBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents CHK_NO_MASK_MEMO As System.Windows.Forms.CheckBox
    Friend WithEvents BTN_OK As System.Windows.Forms.Button
    Friend WithEvents LNK_VerUpGuide As System.Windows.Forms.LinkLabel
End Class
