<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dlgMiniList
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(dlgMiniList))
        Me.DGV_ICHIRAN = New System.Windows.Forms.DataGridView()
        Me.PNL_SYORITYU = New System.Windows.Forms.Panel()
        Me.LBL_SYORITYU = New System.Windows.Forms.Label()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.MNU_CBO_JENRE = New System.Windows.Forms.ToolStripComboBox()
        Me.MNU_NORM_MODE = New System.Windows.Forms.ToolStripMenuItem()
        Me.BTN_CANCEL = New System.Windows.Forms.Button()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.STS_KENSAKU = New System.Windows.Forms.ToolStripStatusLabel()
        Me.STS_KENSAKU_GUIDE = New System.Windows.Forms.ToolStripStatusLabel()
        CType(Me.DGV_ICHIRAN, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PNL_SYORITYU.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'DGV_ICHIRAN
        '
        Me.DGV_ICHIRAN.AllowUserToAddRows = False
        Me.DGV_ICHIRAN.AllowUserToDeleteRows = False
        Me.DGV_ICHIRAN.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGV_ICHIRAN.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DGV_ICHIRAN.Location = New System.Drawing.Point(0, 25)
        Me.DGV_ICHIRAN.Name = "DGV_ICHIRAN"
        Me.DGV_ICHIRAN.ReadOnly = True
        Me.DGV_ICHIRAN.RowTemplate.Height = 21
        Me.DGV_ICHIRAN.Size = New System.Drawing.Size(319, 414)
        Me.DGV_ICHIRAN.TabIndex = 0
        '
        'PNL_SYORITYU
        '
        Me.PNL_SYORITYU.BackColor = System.Drawing.Color.Brown
        Me.PNL_SYORITYU.Controls.Add(Me.LBL_SYORITYU)
        Me.PNL_SYORITYU.Location = New System.Drawing.Point(33, 47)
        Me.PNL_SYORITYU.Name = "PNL_SYORITYU"
        Me.PNL_SYORITYU.Size = New System.Drawing.Size(158, 54)
        Me.PNL_SYORITYU.TabIndex = 145
        '
        'LBL_SYORITYU
        '
        Me.LBL_SYORITYU.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.LBL_SYORITYU.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LBL_SYORITYU.ForeColor = System.Drawing.Color.Blue
        Me.LBL_SYORITYU.Location = New System.Drawing.Point(1, 1)
        Me.LBL_SYORITYU.Name = "LBL_SYORITYU"
        Me.LBL_SYORITYU.Size = New System.Drawing.Size(156, 52)
        Me.LBL_SYORITYU.TabIndex = 0
        Me.LBL_SYORITYU.Text = "抽出中です．．．"
        Me.LBL_SYORITYU.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'MenuStrip1
        '
        Me.MenuStrip1.BackColor = System.Drawing.Color.LightSteelBlue
        Me.MenuStrip1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MNU_CBO_JENRE, Me.MNU_NORM_MODE})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(319, 25)
        Me.MenuStrip1.TabIndex = 146
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'MNU_CBO_JENRE
        '
        Me.MNU_CBO_JENRE.AutoSize = False
        Me.MNU_CBO_JENRE.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.MNU_CBO_JENRE.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.MNU_CBO_JENRE.IntegralHeight = False
        Me.MNU_CBO_JENRE.MaxDropDownItems = 30
        Me.MNU_CBO_JENRE.Name = "MNU_CBO_JENRE"
        Me.MNU_CBO_JENRE.Size = New System.Drawing.Size(220, 21)
        Me.MNU_CBO_JENRE.ToolTipText = "[分類選択]" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "一覧に表示させる「分類」を指定して、絞り込むことがができます。"
        '
        'MNU_NORM_MODE
        '
        Me.MNU_NORM_MODE.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.MNU_NORM_MODE.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.MNU_NORM_MODE.Name = "MNU_NORM_MODE"
        Me.MNU_NORM_MODE.ShortcutKeyDisplayString = ""
        Me.MNU_NORM_MODE.Size = New System.Drawing.Size(87, 21)
        Me.MNU_NORM_MODE.Text = "通常モード(&T)"
        Me.MNU_NORM_MODE.ToolTipText = "[通常モード]" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "通常モードの一覧表示に戻る"
        '
        'BTN_CANCEL
        '
        Me.BTN_CANCEL.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.BTN_CANCEL.Location = New System.Drawing.Point(0, 0)
        Me.BTN_CANCEL.Name = "BTN_CANCEL"
        Me.BTN_CANCEL.Size = New System.Drawing.Size(0, 0)
        Me.BTN_CANCEL.TabIndex = 147
        Me.BTN_CANCEL.TabStop = False
        Me.BTN_CANCEL.Text = "Cancel"
        Me.BTN_CANCEL.UseVisualStyleBackColor = True
        '
        'StatusStrip1
        '
        Me.StatusStrip1.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.StatusStrip1.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.STS_KENSAKU, Me.STS_KENSAKU_GUIDE})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 439)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(319, 22)
        Me.StatusStrip1.TabIndex = 148
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'STS_KENSAKU
        '
        Me.STS_KENSAKU.AutoToolTip = True
        Me.STS_KENSAKU.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.STS_KENSAKU.Name = "STS_KENSAKU"
        Me.STS_KENSAKU.Size = New System.Drawing.Size(37, 17)
        Me.STS_KENSAKU.Text = " 検索 "
        Me.STS_KENSAKU.ToolTipText = "[検索]" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "検索指定画面を表示して絞り込みを行ないます。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'STS_KENSAKU_GUIDE
        '
        Me.STS_KENSAKU_GUIDE.ForeColor = System.Drawing.Color.Purple
        Me.STS_KENSAKU_GUIDE.Name = "STS_KENSAKU_GUIDE"
        Me.STS_KENSAKU_GUIDE.Size = New System.Drawing.Size(80, 17)
        Me.STS_KENSAKU_GUIDE.Text = "[検索指定中]"
        '
        'dlgMiniList
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.SystemColors.AppWorkspace
        Me.CancelButton = Me.BTN_CANCEL
        Me.ClientSize = New System.Drawing.Size(319, 461)
        Me.Controls.Add(Me.DGV_ICHIRAN)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.PNL_SYORITYU)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Controls.Add(Me.BTN_CANCEL)
        Me.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(500, 1200)
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(250, 360)
        Me.Name = "dlgMiniList"
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "シンプルなパスワード管理ツール２"
        Me.TopMost = True
        CType(Me.DGV_ICHIRAN, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PNL_SYORITYU.ResumeLayout(False)
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents DGV_ICHIRAN As System.Windows.Forms.DataGridView
    Friend WithEvents PNL_SYORITYU As System.Windows.Forms.Panel
    Friend WithEvents LBL_SYORITYU As System.Windows.Forms.Label
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents MNU_CBO_JENRE As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents BTN_CANCEL As System.Windows.Forms.Button
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents STS_KENSAKU As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents STS_KENSAKU_GUIDE As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents MNU_NORM_MODE As System.Windows.Forms.ToolStripMenuItem
End Class
