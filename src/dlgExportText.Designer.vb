<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dlgExportText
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
		Me.BTN_CANCEL = New System.Windows.Forms.Button()
		Me.Panel1 = New System.Windows.Forms.Panel()
		Me.GRB_FILENAME = New WinSimplePasswordManager.ColoredGroupBox2()
		Me.CCN_FILENAME = New WinSimplePasswordManager.TXT_FILENAME()
		Me.GRB_CHARACTER = New WinSimplePasswordManager.ColoredGroupBox2()
		Me.OPT_CHARACTER2 = New System.Windows.Forms.RadioButton()
		Me.OPT_CHARACTER1 = New System.Windows.Forms.RadioButton()
		Me.GRB_KAMOKU = New WinSimplePasswordManager.ColoredGroupBox2()
		Me.BTN_DOWN = New System.Windows.Forms.Button()
		Me.PNL_KOMOKU = New System.Windows.Forms.Panel()
		Me.DGV_KOMOKU = New System.Windows.Forms.DataGridView()
		Me.BTN_UP = New System.Windows.Forms.Button()
		Me.LNL_RESET_SEQ = New System.Windows.Forms.LinkLabel()
		Me.BTN_OK = New System.Windows.Forms.Button()
		Me.PNL_GUIDE = New System.Windows.Forms.Panel()
		Me.LBL_GUIDE = New System.Windows.Forms.Label()
		Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
		Me.STS_GUIDE = New System.Windows.Forms.ToolStripStatusLabel()
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
		Me.Panel1.SuspendLayout()
		Me.GRB_FILENAME.SuspendLayout()
		Me.GRB_CHARACTER.SuspendLayout()
		Me.GRB_KAMOKU.SuspendLayout()
		Me.PNL_KOMOKU.SuspendLayout()
		CType(Me.DGV_KOMOKU, System.ComponentModel.ISupportInitialize).BeginInit()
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
		Me.Panel1.Controls.Add(Me.GRB_FILENAME)
		Me.Panel1.Controls.Add(Me.GRB_CHARACTER)
		Me.Panel1.Controls.Add(Me.GRB_KAMOKU)
		Me.Panel1.Controls.Add(Me.LNL_RESET_SEQ)
		Me.Panel1.Controls.Add(Me.BTN_OK)
		Me.Panel1.Controls.Add(Me.PNL_GUIDE)
		Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
		Me.Panel1.Location = New System.Drawing.Point(0, 0)
		Me.Panel1.Name = "Panel1"
		Me.Panel1.Size = New System.Drawing.Size(624, 466)
		Me.Panel1.TabIndex = 1
		'
		'GRB_FILENAME
		'
		Me.GRB_FILENAME.BorderColor = System.Drawing.SystemColors.AppWorkspace
		Me.GRB_FILENAME.Controls.Add(Me.CCN_FILENAME)
		Me.GRB_FILENAME.Location = New System.Drawing.Point(6, 384)
		Me.GRB_FILENAME.Name = "GRB_FILENAME"
		Me.GRB_FILENAME.Padding = New System.Windows.Forms.Padding(0, 6, 0, 0)
		Me.GRB_FILENAME.Size = New System.Drawing.Size(611, 47)
		Me.GRB_FILENAME.TabIndex = 2
		Me.GRB_FILENAME.TitleFont = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.GRB_FILENAME.TitleForeColor = System.Drawing.Color.Purple
		Me.GRB_FILENAME.TitleText = "エクスポートするテキストファイル名 (ダブルクリックして選択して下さい)"
		'
		'CCN_FILENAME
		'
		Me.CCN_FILENAME.AllowDrop = True
		Me.CCN_FILENAME.BackColor = System.Drawing.SystemColors.ControlLightLight
		Me.CCN_FILENAME.FileName = ""
		Me.CCN_FILENAME.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.CCN_FILENAME.Location = New System.Drawing.Point(6, 20)
		Me.CCN_FILENAME.MaxLength = 1024
		Me.CCN_FILENAME.Name = "CCN_FILENAME"
		Me.CCN_FILENAME.ReadOnly = True
		Me.CCN_FILENAME.Size = New System.Drawing.Size(600, 20)
		Me.CCN_FILENAME.TabIndex = 0
		'
		'GRB_CHARACTER
		'
		Me.GRB_CHARACTER.BorderColor = System.Drawing.SystemColors.AppWorkspace
		Me.GRB_CHARACTER.Controls.Add(Me.OPT_CHARACTER2)
		Me.GRB_CHARACTER.Controls.Add(Me.OPT_CHARACTER1)
		Me.GRB_CHARACTER.Location = New System.Drawing.Point(6, 340)
		Me.GRB_CHARACTER.Name = "GRB_CHARACTER"
		Me.GRB_CHARACTER.Padding = New System.Windows.Forms.Padding(0, 6, 0, 0)
		Me.GRB_CHARACTER.Size = New System.Drawing.Size(611, 36)
		Me.GRB_CHARACTER.TabIndex = 1
		Me.GRB_CHARACTER.TitleFont = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.GRB_CHARACTER.TitleForeColor = System.Drawing.Color.Purple
		Me.GRB_CHARACTER.TitleText = "出力文字コード"
		'
		'OPT_CHARACTER2
		'
		Me.OPT_CHARACTER2.AutoSize = True
		Me.OPT_CHARACTER2.ForeColor = System.Drawing.Color.Blue
		Me.OPT_CHARACTER2.Location = New System.Drawing.Point(359, 14)
		Me.OPT_CHARACTER2.Name = "OPT_CHARACTER2"
		Me.OPT_CHARACTER2.Size = New System.Drawing.Size(53, 16)
		Me.OPT_CHARACTER2.TabIndex = 1
		Me.OPT_CHARACTER2.Text = "UTF-8"
		Me.OPT_CHARACTER2.UseVisualStyleBackColor = True
		'
		'OPT_CHARACTER1
		'
		Me.OPT_CHARACTER1.AutoSize = True
		Me.OPT_CHARACTER1.Checked = True
		Me.OPT_CHARACTER1.ForeColor = System.Drawing.Color.Blue
		Me.OPT_CHARACTER1.Location = New System.Drawing.Point(176, 14)
		Me.OPT_CHARACTER1.Name = "OPT_CHARACTER1"
		Me.OPT_CHARACTER1.Size = New System.Drawing.Size(143, 16)
		Me.OPT_CHARACTER1.TabIndex = 0
		Me.OPT_CHARACTER1.TabStop = True
		Me.OPT_CHARACTER1.Text = "ASCII(シフトJIS漢字)"
		Me.OPT_CHARACTER1.UseVisualStyleBackColor = True
		'
		'GRB_KAMOKU
		'
		Me.GRB_KAMOKU.BorderColor = System.Drawing.SystemColors.AppWorkspace
		Me.GRB_KAMOKU.Controls.Add(Me.BTN_DOWN)
		Me.GRB_KAMOKU.Controls.Add(Me.PNL_KOMOKU)
		Me.GRB_KAMOKU.Controls.Add(Me.BTN_UP)
		Me.GRB_KAMOKU.Location = New System.Drawing.Point(6, 84)
		Me.GRB_KAMOKU.Name = "GRB_KAMOKU"
		Me.GRB_KAMOKU.Padding = New System.Windows.Forms.Padding(0, 6, 0, 0)
		Me.GRB_KAMOKU.Size = New System.Drawing.Size(611, 249)
		Me.GRB_KAMOKU.TabIndex = 0
		Me.GRB_KAMOKU.TitleFont = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.GRB_KAMOKU.TitleForeColor = System.Drawing.Color.Purple
		Me.GRB_KAMOKU.TitleText = "出力する項目とその並び順"
		'
		'BTN_DOWN
		'
		Me.BTN_DOWN.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.BTN_DOWN.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
		Me.BTN_DOWN.Location = New System.Drawing.Point(533, 142)
		Me.BTN_DOWN.Margin = New System.Windows.Forms.Padding(0)
		Me.BTN_DOWN.Name = "BTN_DOWN"
		Me.BTN_DOWN.Padding = New System.Windows.Forms.Padding(2, 0, 0, 0)
		Me.BTN_DOWN.Size = New System.Drawing.Size(22, 38)
		Me.BTN_DOWN.TabIndex = 2
		Me.BTN_DOWN.TabStop = False
		Me.BTN_DOWN.Text = "▼"
		Me.ToolTip1.SetToolTip(Me.BTN_DOWN, "選択中の行を１行下に移動します。")
		Me.BTN_DOWN.UseVisualStyleBackColor = True
		'
		'PNL_KOMOKU
		'
		Me.PNL_KOMOKU.Controls.Add(Me.DGV_KOMOKU)
		Me.PNL_KOMOKU.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.PNL_KOMOKU.ForeColor = System.Drawing.Color.Black
		Me.PNL_KOMOKU.Location = New System.Drawing.Point(73, 16)
		Me.PNL_KOMOKU.Name = "PNL_KOMOKU"
		Me.PNL_KOMOKU.Size = New System.Drawing.Size(458, 227)
		Me.PNL_KOMOKU.TabIndex = 0
		'
		'DGV_KOMOKU
		'
		Me.DGV_KOMOKU.AllowUserToAddRows = False
		Me.DGV_KOMOKU.AllowUserToDeleteRows = False
		Me.DGV_KOMOKU.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
		Me.DGV_KOMOKU.Dock = System.Windows.Forms.DockStyle.Fill
		Me.DGV_KOMOKU.Location = New System.Drawing.Point(0, 0)
		Me.DGV_KOMOKU.MultiSelect = False
		Me.DGV_KOMOKU.Name = "DGV_KOMOKU"
		Me.DGV_KOMOKU.RowTemplate.Height = 21
		Me.DGV_KOMOKU.Size = New System.Drawing.Size(458, 227)
		Me.DGV_KOMOKU.TabIndex = 0
		'
		'BTN_UP
		'
		Me.BTN_UP.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.BTN_UP.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
		Me.BTN_UP.Location = New System.Drawing.Point(533, 72)
		Me.BTN_UP.Margin = New System.Windows.Forms.Padding(0)
		Me.BTN_UP.Name = "BTN_UP"
		Me.BTN_UP.Padding = New System.Windows.Forms.Padding(2, 0, 0, 0)
		Me.BTN_UP.Size = New System.Drawing.Size(22, 38)
		Me.BTN_UP.TabIndex = 1
		Me.BTN_UP.TabStop = False
		Me.BTN_UP.Text = "▲"
		Me.ToolTip1.SetToolTip(Me.BTN_UP, "選択中の行を１行上に移動します。")
		Me.BTN_UP.UseVisualStyleBackColor = True
		'
		'LNL_RESET_SEQ
		'
		Me.LNL_RESET_SEQ.AutoSize = True
		Me.LNL_RESET_SEQ.Location = New System.Drawing.Point(13, 445)
		Me.LNL_RESET_SEQ.Name = "LNL_RESET_SEQ"
		Me.LNL_RESET_SEQ.Size = New System.Drawing.Size(149, 12)
		Me.LNL_RESET_SEQ.TabIndex = 4
		Me.LNL_RESET_SEQ.TabStop = True
		Me.LNL_RESET_SEQ.Text = "並び順をデフォルトに戻す"
		'
		'BTN_OK
		'
		Me.BTN_OK.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.BTN_OK.ForeColor = System.Drawing.Color.Red
		Me.BTN_OK.Location = New System.Drawing.Point(405, 436)
		Me.BTN_OK.Name = "BTN_OK"
		Me.BTN_OK.Size = New System.Drawing.Size(212, 26)
		Me.BTN_OK.TabIndex = 3
		Me.BTN_OK.Text = "処理開始"
		Me.BTN_OK.UseVisualStyleBackColor = True
		'
		'PNL_GUIDE
		'
		Me.PNL_GUIDE.BackColor = System.Drawing.Color.Violet
		Me.PNL_GUIDE.Controls.Add(Me.LBL_GUIDE)
		Me.PNL_GUIDE.Location = New System.Drawing.Point(6, 5)
		Me.PNL_GUIDE.Name = "PNL_GUIDE"
		Me.PNL_GUIDE.Padding = New System.Windows.Forms.Padding(1)
		Me.PNL_GUIDE.Size = New System.Drawing.Size(611, 72)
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
		Me.LBL_GUIDE.Size = New System.Drawing.Size(609, 70)
		Me.LBL_GUIDE.TabIndex = 0
		Me.LBL_GUIDE.Text = "アカウント情報の登録内容をTab区切りテキストファイルに出力させます。パスワードに記号文字が含まれること" & _
			"からCSV形式には対応していません。テキストファイルに出力する項目とその順番はこの画面で指定できます。必須項目は薄黄色に" & _
			"なっています。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "※出力したファイルは単なるテキストファイルで保護機能もなく可視的な情報になるの" & _
			"で取扱いにご注意下さい。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
		'
		'StatusStrip1
		'
		Me.StatusStrip1.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
		Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.STS_GUIDE})
		Me.StatusStrip1.Location = New System.Drawing.Point(0, 466)
		Me.StatusStrip1.Name = "StatusStrip1"
		Me.StatusStrip1.Size = New System.Drawing.Size(624, 22)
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
		'dlgExportText
		'
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
		Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(238, Byte), Integer), CType(CType(238, Byte), Integer), CType(CType(238, Byte), Integer))
		Me.CancelButton = Me.BTN_CANCEL
		Me.ClientSize = New System.Drawing.Size(624, 488)
		Me.Controls.Add(Me.Panel1)
		Me.Controls.Add(Me.StatusStrip1)
		Me.Controls.Add(Me.BTN_CANCEL)
		Me.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "dlgExportText"
		Me.ShowIcon = False
		Me.ShowInTaskbar = False
		Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
		Me.Text = "シンプルなパスワード管理ツール２(Tab区切りテキストファイルへのエクスポート)"
		Me.Panel1.ResumeLayout(False)
		Me.Panel1.PerformLayout()
		Me.GRB_FILENAME.ResumeLayout(False)
		Me.GRB_FILENAME.PerformLayout()
		Me.GRB_CHARACTER.ResumeLayout(False)
		Me.GRB_CHARACTER.PerformLayout()
		Me.GRB_KAMOKU.ResumeLayout(False)
		Me.GRB_KAMOKU.PerformLayout()
		Me.PNL_KOMOKU.ResumeLayout(False)
		CType(Me.DGV_KOMOKU, System.ComponentModel.ISupportInitialize).EndInit()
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
	Friend WithEvents OPT_CHARACTER2 As System.Windows.Forms.RadioButton
	Friend WithEvents OPT_CHARACTER1 As System.Windows.Forms.RadioButton
	Friend WithEvents DGV_KOMOKU As System.Windows.Forms.DataGridView
	Friend WithEvents BTN_DOWN As System.Windows.Forms.Button
	Friend WithEvents BTN_UP As System.Windows.Forms.Button
	Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
	Friend WithEvents PNL_KOMOKU As System.Windows.Forms.Panel
	Friend WithEvents LNL_RESET_SEQ As System.Windows.Forms.LinkLabel
	Friend WithEvents GRB_FILENAME As WinSimplePasswordManager.ColoredGroupBox2
	Friend WithEvents GRB_CHARACTER As WinSimplePasswordManager.ColoredGroupBox2
	Friend WithEvents GRB_KAMOKU As WinSimplePasswordManager.ColoredGroupBox2
End Class
