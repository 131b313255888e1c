<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dlgImportExcel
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(dlgImportExcel))
        Me.BTN_CANCEL = New System.Windows.Forms.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.GRB_JOKEN = New WinSimplePasswordManager.ColoredGroupBox2()
        Me.OPT_ALL_REPLACE = New System.Windows.Forms.RadioButton()
        Me.OPT_APPEND = New System.Windows.Forms.RadioButton()
        Me.GRB_FILENAME = New WinSimplePasswordManager.ColoredGroupBox2()
        Me.CCN_FILENAME = New WinSimplePasswordManager.TXT_FILENAME()
        Me.BTN_OK = New System.Windows.Forms.Button()
        Me.PNL_GUIDE = New System.Windows.Forms.Panel()
        Me.LBL_GUIDE = New System.Windows.Forms.Label()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.STS_GUIDE = New System.Windows.Forms.ToolStripStatusLabel()
        Me.Panel1.SuspendLayout()
        Me.GRB_JOKEN.SuspendLayout()
        Me.GRB_FILENAME.SuspendLayout()
        Me.PNL_GUIDE.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'BTN_CANCEL
        '
        Me.BTN_CANCEL.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.BTN_CANCEL.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.BTN_CANCEL.Location = New System.Drawing.Point(0, 0)
        Me.BTN_CANCEL.Name = "BTN_CANCEL"
        Me.BTN_CANCEL.Size = New System.Drawing.Size(0, 0)
        Me.BTN_CANCEL.TabIndex = 0
        Me.BTN_CANCEL.TabStop = False
        Me.BTN_CANCEL.Text = "Cancel"
        Me.BTN_CANCEL.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.GRB_JOKEN)
        Me.Panel1.Controls.Add(Me.GRB_FILENAME)
        Me.Panel1.Controls.Add(Me.BTN_OK)
        Me.Panel1.Controls.Add(Me.PNL_GUIDE)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(636, 269)
        Me.Panel1.TabIndex = 1
        '
        'GRB_JOKEN
        '
        Me.GRB_JOKEN.BorderColor = System.Drawing.SystemColors.AppWorkspace
        Me.GRB_JOKEN.Controls.Add(Me.OPT_ALL_REPLACE)
        Me.GRB_JOKEN.Controls.Add(Me.OPT_APPEND)
        Me.GRB_JOKEN.Location = New System.Drawing.Point(12, 188)
        Me.GRB_JOKEN.Name = "GRB_JOKEN"
        Me.GRB_JOKEN.Padding = New System.Windows.Forms.Padding(0, 6, 0, 0)
        Me.GRB_JOKEN.Size = New System.Drawing.Size(611, 44)
        Me.GRB_JOKEN.TabIndex = 1
        Me.GRB_JOKEN.TitleFont = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.GRB_JOKEN.TitleForeColor = System.Drawing.Color.Purple
        Me.GRB_JOKEN.TitleText = "処理条件"
        '
        'OPT_ALL_REPLACE
        '
        Me.OPT_ALL_REPLACE.AutoSize = True
        Me.OPT_ALL_REPLACE.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.OPT_ALL_REPLACE.ForeColor = System.Drawing.Color.Blue
        Me.OPT_ALL_REPLACE.Location = New System.Drawing.Point(224, 19)
        Me.OPT_ALL_REPLACE.Name = "OPT_ALL_REPLACE"
        Me.OPT_ALL_REPLACE.Size = New System.Drawing.Size(290, 16)
        Me.OPT_ALL_REPLACE.TabIndex = 1
        Me.OPT_ALL_REPLACE.Text = "全件新規登録(以前の登録内容は全て消去されます)" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.OPT_ALL_REPLACE.UseVisualStyleBackColor = True
        '
        'OPT_APPEND
        '
        Me.OPT_APPEND.AutoSize = True
        Me.OPT_APPEND.Checked = True
        Me.OPT_APPEND.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.OPT_APPEND.ForeColor = System.Drawing.Color.Blue
        Me.OPT_APPEND.Location = New System.Drawing.Point(82, 19)
        Me.OPT_APPEND.Name = "OPT_APPEND"
        Me.OPT_APPEND.Size = New System.Drawing.Size(71, 16)
        Me.OPT_APPEND.TabIndex = 0
        Me.OPT_APPEND.TabStop = True
        Me.OPT_APPEND.Text = "追加登録"
        Me.OPT_APPEND.UseVisualStyleBackColor = True
        '
        'GRB_FILENAME
        '
        Me.GRB_FILENAME.BorderColor = System.Drawing.SystemColors.AppWorkspace
        Me.GRB_FILENAME.Controls.Add(Me.CCN_FILENAME)
        Me.GRB_FILENAME.Location = New System.Drawing.Point(12, 137)
        Me.GRB_FILENAME.Name = "GRB_FILENAME"
        Me.GRB_FILENAME.Padding = New System.Windows.Forms.Padding(0, 6, 0, 0)
        Me.GRB_FILENAME.Size = New System.Drawing.Size(611, 47)
        Me.GRB_FILENAME.TabIndex = 0
        Me.GRB_FILENAME.TitleFont = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.GRB_FILENAME.TitleForeColor = System.Drawing.Color.Purple
        Me.GRB_FILENAME.TitleText = "インポートするExcelワークブックファイル名 (ダブルクリックして選択して下さい)"
        '
        'CCN_FILENAME
        '
        Me.CCN_FILENAME.AllowDrop = True
        Me.CCN_FILENAME.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.CCN_FILENAME.FileName = ""
        Me.CCN_FILENAME.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.CCN_FILENAME.Location = New System.Drawing.Point(6, 19)
        Me.CCN_FILENAME.MaxLength = 1024
        Me.CCN_FILENAME.Name = "CCN_FILENAME"
        Me.CCN_FILENAME.ReadOnly = True
        Me.CCN_FILENAME.Size = New System.Drawing.Size(600, 20)
        Me.CCN_FILENAME.TabIndex = 0
        '
        'BTN_OK
        '
        Me.BTN_OK.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.BTN_OK.ForeColor = System.Drawing.Color.Red
        Me.BTN_OK.Location = New System.Drawing.Point(412, 237)
        Me.BTN_OK.Name = "BTN_OK"
        Me.BTN_OK.Size = New System.Drawing.Size(212, 26)
        Me.BTN_OK.TabIndex = 2
        Me.BTN_OK.Text = "処理開始"
        Me.BTN_OK.UseVisualStyleBackColor = True
        '
        'PNL_GUIDE
        '
        Me.PNL_GUIDE.BackColor = System.Drawing.Color.Violet
        Me.PNL_GUIDE.Controls.Add(Me.LBL_GUIDE)
        Me.PNL_GUIDE.Location = New System.Drawing.Point(12, 12)
        Me.PNL_GUIDE.Name = "PNL_GUIDE"
        Me.PNL_GUIDE.Padding = New System.Windows.Forms.Padding(1)
        Me.PNL_GUIDE.Size = New System.Drawing.Size(611, 118)
        Me.PNL_GUIDE.TabIndex = 0
        '
        'LBL_GUIDE
        '
        Me.LBL_GUIDE.BackColor = System.Drawing.Color.AntiqueWhite
        Me.LBL_GUIDE.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LBL_GUIDE.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LBL_GUIDE.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.LBL_GUIDE.Location = New System.Drawing.Point(1, 1)
        Me.LBL_GUIDE.Margin = New System.Windows.Forms.Padding(1)
        Me.LBL_GUIDE.Name = "LBL_GUIDE"
        Me.LBL_GUIDE.Padding = New System.Windows.Forms.Padding(2)
        Me.LBL_GUIDE.Size = New System.Drawing.Size(609, 116)
        Me.LBL_GUIDE.TabIndex = 0
        Me.LBL_GUIDE.Text = resources.GetString("LBL_GUIDE.Text")
        '
        'StatusStrip1
        '
        Me.StatusStrip1.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.STS_GUIDE})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 269)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(636, 22)
        Me.StatusStrip1.SizingGrip = False
        Me.StatusStrip1.TabIndex = 2
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'STS_GUIDE
        '
        Me.STS_GUIDE.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.STS_GUIDE.Name = "STS_GUIDE"
        Me.STS_GUIDE.Size = New System.Drawing.Size(0, 17)
        '
        'dlgImportExcel
        '
        Me.AllowDrop = True
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(238, Byte), Integer), CType(CType(238, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.CancelButton = Me.BTN_CANCEL
        Me.ClientSize = New System.Drawing.Size(636, 291)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.BTN_CANCEL)
        Me.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "dlgImportExcel"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "シンプルなパスワード管理ツール２(Excelからインポート)"
        Me.Panel1.ResumeLayout(False)
        Me.GRB_JOKEN.ResumeLayout(False)
        Me.GRB_JOKEN.PerformLayout()
        Me.GRB_FILENAME.ResumeLayout(False)
        Me.GRB_FILENAME.PerformLayout()
        Me.PNL_GUIDE.ResumeLayout(False)
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents BTN_CANCEL As System.Windows.Forms.Button
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents PNL_GUIDE As System.Windows.Forms.Panel
    Friend WithEvents LBL_GUIDE As System.Windows.Forms.Label
    Friend WithEvents BTN_OK As System.Windows.Forms.Button
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents STS_GUIDE As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents CCN_FILENAME As WinSimplePasswordManager.TXT_FILENAME
    Friend WithEvents OPT_ALL_REPLACE As System.Windows.Forms.RadioButton
    Friend WithEvents OPT_APPEND As System.Windows.Forms.RadioButton
    Friend WithEvents GRB_JOKEN As WinSimplePasswordManager.ColoredGroupBox2
    Friend WithEvents GRB_FILENAME As WinSimplePasswordManager.ColoredGroupBox2
End Class
