Partial Class dlgOption
    Inherits System.Windows.Forms.Form

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(dlgOption))
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.LNK_HELP3 = New System.Windows.Forms.LinkLabel
        Me.Label7 = New System.Windows.Forms.Label
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.PNL_TabPage1 = New System.Windows.Forms.Panel
        Me.Label25 = New System.Windows.Forms.Label
        Me.Label23 = New System.Windows.Forms.Label
        Me.CHK_CLOSE_PWCOPY = New System.Windows.Forms.CheckBox
        Me.Label22 = New System.Windows.Forms.Label
        Me.CHK_NO_MASK_MEMO = New System.Windows.Forms.CheckBox
        Me.GRB_SHOW_DEFAULT = New ColoredGroupBox2
        Me.CBO_OMIT_MASK = New System.Windows.Forms.ComboBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.GRB_DEF_PW_POLICY = New ColoredGroupBox2
        Me.Label6 = New System.Windows.Forms.Label
        Me.CBO_PASS_DIFF = New System.Windows.Forms.ComboBox
        Me.NUD_PASS_KETASU = New System.Windows.Forms.NumericUpDown
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.GRB_DEF_EMAIL = New ColoredGroupBox2
        Me.TXT_EMAIL = New System.Windows.Forms.TextBox
        Me.Label16 = New System.Windows.Forms.Label
        Me.GRB_LOGIN = New ColoredGroupBox2
        Me.CBO_LOGIN_MODE = New System.Windows.Forms.ComboBox
        Me.LBL_HINT2 = New System.Windows.Forms.Label
        Me.TXT_HINT = New System.Windows.Forms.TextBox
        Me.LBL_HINT = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.TXT_PASSWORD_R = New System.Windows.Forms.TextBox
        Me.LBL_PASSWORD_R = New System.Windows.Forms.Label
        Me.CHK_PASSWORD = New System.Windows.Forms.CheckBox
        Me.TXT_PASSWORD = New System.Windows.Forms.TextBox
        Me.LBL_PASSWORD = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.NUD_SECRET_MAX = New System.Windows.Forms.NumericUpDown
        Me.NUD_SECRET_MIN = New System.Windows.Forms.NumericUpDown
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.NUD_CLEAR_COPY_SEC = New System.Windows.Forms.NumericUpDown
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.CHK_SHOW_SECRET = New System.Windows.Forms.CheckBox
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.PNL_TabPage2 = New System.Windows.Forms.Panel
        Me.DGV_JENRE = New System.Windows.Forms.DataGridView
        Me.TabPage3 = New System.Windows.Forms.TabPage
        Me.PNL_TabPage3 = New System.Windows.Forms.Panel
        Me.DGV_ID_SYU = New System.Windows.Forms.DataGridView
        Me.TabPage4 = New System.Windows.Forms.TabPage
        Me.PNL_TabPage4 = New System.Windows.Forms.Panel
        Me.CHK_PASSWORD2 = New System.Windows.Forms.CheckBox
        Me.GRB_DUP_PASS = New ColoredGroupBox2
        Me.PNL_GUIDE_BASE = New System.Windows.Forms.Panel
        Me.LBL_GUIDE = New System.Windows.Forms.Label
        Me.PNL_DupPassword = New System.Windows.Forms.Panel
        Me.PNL_DupPasswordNon = New System.Windows.Forms.Panel
        Me.LBL_DupPasswordNon = New System.Windows.Forms.Label
        Me.DGV_DupPassword = New System.Windows.Forms.DataGridView
        Me.TabPage5 = New System.Windows.Forms.TabPage
        Me.PNL_TabPage5 = New System.Windows.Forms.Panel
        Me.GRB_DEFAULT_JENRE = New ColoredGroupBox2
        Me.LBL_FIRST_SECRET = New System.Windows.Forms.Label
        Me.CHK_FIRST_SECRET = New System.Windows.Forms.CheckBox
        Me.Label24 = New System.Windows.Forms.Label
        Me.CHK_FIRST_JENRE = New System.Windows.Forms.CheckBox
        Me.GRB_CLOUD = New ColoredGroupBox2
        Me.CHK_HIDE_SECRET = New System.Windows.Forms.CheckBox
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.Label21 = New System.Windows.Forms.Label
        Me.Label20 = New System.Windows.Forms.Label
        Me.CBO_SCYNCRO = New System.Windows.Forms.ComboBox
        Me.BTN_CLOUD_PATH = New System.Windows.Forms.Button
        Me.CCN_CLOUD_PATH = New TXT_PATHNAME
        Me.GRB_MIDASHI = New ColoredGroupBox2
        Me.TXT_SIGHT_NAIYOU5 = New System.Windows.Forms.TextBox
        Me.Label19 = New System.Windows.Forms.Label
        Me.TXT_SIGHT_NAIYOU4 = New System.Windows.Forms.TextBox
        Me.Label18 = New System.Windows.Forms.Label
        Me.TXT_SIGHT_NAIYOU3 = New System.Windows.Forms.TextBox
        Me.Label17 = New System.Windows.Forms.Label
        Me.TXT_SIGHT_NAIYOU0 = New System.Windows.Forms.TextBox
        Me.TXT_SIGHT_NAIYOU2 = New System.Windows.Forms.TextBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.TXT_SIGHT_NAIYOU1 = New System.Windows.Forms.TextBox
        Me.GRB_BACKUP = New ColoredGroupBox2
        Me.BTN_BACKUP_PATH = New System.Windows.Forms.Button
        Me.CCN_BACKUP_PATH = New TXT_PATHNAME
        Me.GRB_DATABASE = New ColoredGroupBox2
        Me.LBL_DATABASE_PATH = New System.Windows.Forms.Label
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.CMS_FOLDER = New System.Windows.Forms.ToolStripMenuItem
        Me.TabPage6 = New System.Windows.Forms.TabPage
        Me.PNL_TabPage6 = New System.Windows.Forms.Panel
        Me.PNL_GUIDE_BASE6 = New System.Windows.Forms.Panel
        Me.LBL_GUIDE6 = New System.Windows.Forms.Label
        Me.TXT_LIST_SEQ = New System.Windows.Forms.TextBox
        Me.BTN_OK = New System.Windows.Forms.Button
        Me.BTN_CANCEL = New System.Windows.Forms.Button
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Panel1.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.PNL_TabPage1.SuspendLayout()
        Me.GRB_SHOW_DEFAULT.SuspendLayout()
        Me.GRB_DEF_PW_POLICY.SuspendLayout()
        CType(Me.NUD_PASS_KETASU, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GRB_DEF_EMAIL.SuspendLayout()
        Me.GRB_LOGIN.SuspendLayout()
        CType(Me.NUD_SECRET_MAX, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_SECRET_MIN, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_CLEAR_COPY_SEC, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage2.SuspendLayout()
        Me.PNL_TabPage2.SuspendLayout()
        CType(Me.DGV_JENRE, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage3.SuspendLayout()
        Me.PNL_TabPage3.SuspendLayout()
        CType(Me.DGV_ID_SYU, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage4.SuspendLayout()
        Me.PNL_TabPage4.SuspendLayout()
        Me.GRB_DUP_PASS.SuspendLayout()
        Me.PNL_GUIDE_BASE.SuspendLayout()
        Me.PNL_DupPassword.SuspendLayout()
        Me.PNL_DupPasswordNon.SuspendLayout()
        CType(Me.DGV_DupPassword, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage5.SuspendLayout()
        Me.PNL_TabPage5.SuspendLayout()
        Me.GRB_DEFAULT_JENRE.SuspendLayout()
        Me.GRB_CLOUD.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.GRB_MIDASHI.SuspendLayout()
        Me.GRB_BACKUP.SuspendLayout()
        Me.GRB_DATABASE.SuspendLayout()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.TabPage6.SuspendLayout()
        Me.PNL_TabPage6.SuspendLayout()
        Me.PNL_GUIDE_BASE6.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.LNK_HELP3)
        Me.Panel1.Controls.Add(Me.Label7)
        Me.Panel1.Controls.Add(Me.TabControl1)
        Me.Panel1.Controls.Add(Me.BTN_OK)
        Me.Panel1.Controls.Add(Me.BTN_CANCEL)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.ForeColor = System.Drawing.Color.Blue
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(650, 505)
        Me.Panel1.TabIndex = 0
        '
        'LNK_HELP3
        '
        Me.LNK_HELP3.AutoSize = True
        Me.LNK_HELP3.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LNK_HELP3.LinkColor = System.Drawing.Color.Red
        Me.LNK_HELP3.Location = New System.Drawing.Point(15, 479)
        Me.LNK_HELP3.Name = "LNK_HELP3"
        Me.LNK_HELP3.Size = New System.Drawing.Size(139, 13)
        Me.LNK_HELP3.TabIndex = 129
        Me.LNK_HELP3.TabStop = True
        Me.LNK_HELP3.Text = "本システムの導入ガイド"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.Purple
        Me.Label7.Location = New System.Drawing.Point(171, 480)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(329, 12)
        Me.Label7.TabIndex = 127
        Me.Label7.Text = "※「登録」ボタンは全部のタブを設定してからクリックして下さい⇒"
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Controls.Add(Me.TabPage4)
        Me.TabControl1.Controls.Add(Me.TabPage5)
        Me.TabControl1.Controls.Add(Me.TabPage6)
        Me.TabControl1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TabControl1.ItemSize = New System.Drawing.Size(105, 18)
        Me.TabControl1.Location = New System.Drawing.Point(6, 4)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(640, 473)
        Me.TabControl1.SizeMode = System.Windows.Forms.TabSizeMode.Fixed
        Me.TabControl1.TabIndex = 0
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.Color.White
        Me.TabPage1.Controls.Add(Me.PNL_TabPage1)
        Me.TabPage1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TabPage1.ForeColor = System.Drawing.Color.Black
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(632, 447)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "基本"
        '
        'PNL_TabPage1
        '
        Me.PNL_TabPage1.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.PNL_TabPage1.Controls.Add(Me.Label25)
        Me.PNL_TabPage1.Controls.Add(Me.Label23)
        Me.PNL_TabPage1.Controls.Add(Me.CHK_CLOSE_PWCOPY)
        Me.PNL_TabPage1.Controls.Add(Me.Label22)
        Me.PNL_TabPage1.Controls.Add(Me.CHK_NO_MASK_MEMO)
        Me.PNL_TabPage1.Controls.Add(Me.GRB_SHOW_DEFAULT)
        Me.PNL_TabPage1.Controls.Add(Me.GRB_DEF_PW_POLICY)
        Me.PNL_TabPage1.Controls.Add(Me.GRB_DEF_EMAIL)
        Me.PNL_TabPage1.Controls.Add(Me.GRB_LOGIN)
        Me.PNL_TabPage1.Controls.Add(Me.Label9)
        Me.PNL_TabPage1.Controls.Add(Me.NUD_SECRET_MAX)
        Me.PNL_TabPage1.Controls.Add(Me.NUD_SECRET_MIN)
        Me.PNL_TabPage1.Controls.Add(Me.Label8)
        Me.PNL_TabPage1.Controls.Add(Me.Label1)
        Me.PNL_TabPage1.Controls.Add(Me.Label12)
        Me.PNL_TabPage1.Controls.Add(Me.NUD_CLEAR_COPY_SEC)
        Me.PNL_TabPage1.Controls.Add(Me.Label11)
        Me.PNL_TabPage1.Controls.Add(Me.Label10)
        Me.PNL_TabPage1.Controls.Add(Me.CHK_SHOW_SECRET)
        Me.PNL_TabPage1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PNL_TabPage1.ForeColor = System.Drawing.Color.Black
        Me.PNL_TabPage1.Location = New System.Drawing.Point(3, 3)
        Me.PNL_TabPage1.Name = "PNL_TabPage1"
        Me.PNL_TabPage1.Size = New System.Drawing.Size(626, 441)
        Me.PNL_TabPage1.TabIndex = 0
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label25.ForeColor = System.Drawing.Color.Blue
        Me.Label25.Location = New System.Drawing.Point(147, 422)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(358, 12)
        Me.Label25.TabIndex = 137
        Me.Label25.Text = "(注：この指定の利用時はパスワードのコピーは最後に行なって下さい)"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label23.ForeColor = System.Drawing.Color.Green
        Me.Label23.Location = New System.Drawing.Point(19, 407)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(96, 12)
        Me.Label23.TabIndex = 136
        Me.Label23.Text = "PWコピー後閉じる"
        '
        'CHK_CLOSE_PWCOPY
        '
        Me.CHK_CLOSE_PWCOPY.AutoSize = True
        Me.CHK_CLOSE_PWCOPY.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.CHK_CLOSE_PWCOPY.ForeColor = System.Drawing.Color.Blue
        Me.CHK_CLOSE_PWCOPY.Location = New System.Drawing.Point(118, 406)
        Me.CHK_CLOSE_PWCOPY.Name = "CHK_CLOSE_PWCOPY"
        Me.CHK_CLOSE_PWCOPY.Size = New System.Drawing.Size(462, 16)
        Me.CHK_CLOSE_PWCOPY.TabIndex = 9
        Me.CHK_CLOSE_PWCOPY.Text = "←パスワードコピー後にコピークリア秒数経過したらフォームを閉じる指定(登録初期値)"
        Me.CHK_CLOSE_PWCOPY.UseVisualStyleBackColor = True
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label22.ForeColor = System.Drawing.Color.Green
        Me.Label22.Location = New System.Drawing.Point(22, 388)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(93, 12)
        Me.Label22.TabIndex = 134
        Me.Label22.Text = "メモはマスク不要"
        '
        'CHK_NO_MASK_MEMO
        '
        Me.CHK_NO_MASK_MEMO.AutoSize = True
        Me.CHK_NO_MASK_MEMO.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.CHK_NO_MASK_MEMO.ForeColor = System.Drawing.Color.Blue
        Me.CHK_NO_MASK_MEMO.Location = New System.Drawing.Point(118, 387)
        Me.CHK_NO_MASK_MEMO.Name = "CHK_NO_MASK_MEMO"
        Me.CHK_NO_MASK_MEMO.Size = New System.Drawing.Size(232, 16)
        Me.CHK_NO_MASK_MEMO.TabIndex = 8
        Me.CHK_NO_MASK_MEMO.Text = "←アカウント登録時の初期値になります。"
        Me.CHK_NO_MASK_MEMO.UseVisualStyleBackColor = True
        '
        'GRB_SHOW_DEFAULT
        '
        Me.GRB_SHOW_DEFAULT.BorderColor = System.Drawing.SystemColors.AppWorkspace
        Me.GRB_SHOW_DEFAULT.Controls.Add(Me.CBO_OMIT_MASK)
        Me.GRB_SHOW_DEFAULT.Controls.Add(Me.Label5)
        Me.GRB_SHOW_DEFAULT.Location = New System.Drawing.Point(6, 270)
        Me.GRB_SHOW_DEFAULT.Name = "GRB_SHOW_DEFAULT"
        Me.GRB_SHOW_DEFAULT.Padding = New System.Windows.Forms.Padding(0, 6, 0, 0)
        Me.GRB_SHOW_DEFAULT.Size = New System.Drawing.Size(614, 46)
        Me.GRB_SHOW_DEFAULT.TabIndex = 3
        Me.GRB_SHOW_DEFAULT.TitleFont = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.GRB_SHOW_DEFAULT.TitleForeColor = System.Drawing.Color.Purple
        Me.GRB_SHOW_DEFAULT.TitleText = "パスワード表示のデフォルト"
        '
        'CBO_OMIT_MASK
        '
        Me.CBO_OMIT_MASK.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CBO_OMIT_MASK.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.CBO_OMIT_MASK.FormattingEnabled = True
        Me.CBO_OMIT_MASK.Items.AddRange(New Object() {"0=マスクする(マスク文字を表示)", "1=マスクしない(文字列をそのまま表示)"})
        Me.CBO_OMIT_MASK.Location = New System.Drawing.Point(112, 18)
        Me.CBO_OMIT_MASK.Name = "CBO_OMIT_MASK"
        Me.CBO_OMIT_MASK.Size = New System.Drawing.Size(319, 21)
        Me.CBO_OMIT_MASK.TabIndex = 0
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Green
        Me.Label5.Location = New System.Drawing.Point(18, 22)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(93, 12)
        Me.Label5.TabIndex = 121
        Me.Label5.Text = "デフォルトの設定"
        '
        'GRB_DEF_PW_POLICY
        '
        Me.GRB_DEF_PW_POLICY.BorderColor = System.Drawing.SystemColors.AppWorkspace
        Me.GRB_DEF_PW_POLICY.Controls.Add(Me.Label6)
        Me.GRB_DEF_PW_POLICY.Controls.Add(Me.CBO_PASS_DIFF)
        Me.GRB_DEF_PW_POLICY.Controls.Add(Me.NUD_PASS_KETASU)
        Me.GRB_DEF_PW_POLICY.Controls.Add(Me.Label3)
        Me.GRB_DEF_PW_POLICY.Controls.Add(Me.Label2)
        Me.GRB_DEF_PW_POLICY.Location = New System.Drawing.Point(6, 192)
        Me.GRB_DEF_PW_POLICY.Name = "GRB_DEF_PW_POLICY"
        Me.GRB_DEF_PW_POLICY.Padding = New System.Windows.Forms.Padding(0, 6, 0, 0)
        Me.GRB_DEF_PW_POLICY.Size = New System.Drawing.Size(614, 71)
        Me.GRB_DEF_PW_POLICY.TabIndex = 2
        Me.GRB_DEF_PW_POLICY.TitleFont = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.GRB_DEF_PW_POLICY.TitleForeColor = System.Drawing.Color.Purple
        Me.GRB_DEF_PW_POLICY.TitleText = "パスワードポリシー(デフォルトで表示するもの)"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Blue
        Me.Label6.Location = New System.Drawing.Point(162, 21)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(218, 12)
        Me.Label6.TabIndex = 127
        Me.Label6.Text = "※3～50桁ですが、8桁以上を推奨します。"
        '
        'CBO_PASS_DIFF
        '
        Me.CBO_PASS_DIFF.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CBO_PASS_DIFF.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.CBO_PASS_DIFF.FormattingEnabled = True
        Me.CBO_PASS_DIFF.Items.AddRange(New Object() {"0=英小文字のみ", "1=英小文字・数字の混在", "2=英小文字・英大文字の混在", "3=英小文字・英大文字・数字の混在", "4=英小文字・数字・記号の混在", "5=英小文字・英大文字・記号の混在", "6=英小文字・英大文字・数字・記号の混在", "7=英大文字のみ", "8=英大文字・数字 の混在", "9=英大文字・数字・記号の混在", "10=数字のみ", "11=全ての文字(自動生成無)"})
        Me.CBO_PASS_DIFF.Location = New System.Drawing.Point(112, 43)
        Me.CBO_PASS_DIFF.Name = "CBO_PASS_DIFF"
        Me.CBO_PASS_DIFF.Size = New System.Drawing.Size(319, 21)
        Me.CBO_PASS_DIFF.TabIndex = 1
        '
        'NUD_PASS_KETASU
        '
        Me.NUD_PASS_KETASU.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.NUD_PASS_KETASU.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.NUD_PASS_KETASU.Location = New System.Drawing.Point(112, 17)
        Me.NUD_PASS_KETASU.Maximum = New Decimal(New Integer() {50, 0, 0, 0})
        Me.NUD_PASS_KETASU.Minimum = New Decimal(New Integer() {3, 0, 0, 0})
        Me.NUD_PASS_KETASU.Name = "NUD_PASS_KETASU"
        Me.NUD_PASS_KETASU.Size = New System.Drawing.Size(47, 20)
        Me.NUD_PASS_KETASU.TabIndex = 0
        Me.NUD_PASS_KETASU.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.NUD_PASS_KETASU.Value = New Decimal(New Integer() {16, 0, 0, 0})
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Green
        Me.Label3.Location = New System.Drawing.Point(3, 47)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(107, 12)
        Me.Label3.TabIndex = 123
        Me.Label3.Text = "パスワードの難易度"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Green
        Me.Label2.Location = New System.Drawing.Point(27, 21)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(83, 12)
        Me.Label2.TabIndex = 122
        Me.Label2.Text = "パスワード桁数"
        '
        'GRB_DEF_EMAIL
        '
        Me.GRB_DEF_EMAIL.BorderColor = System.Drawing.SystemColors.AppWorkspace
        Me.GRB_DEF_EMAIL.Controls.Add(Me.TXT_EMAIL)
        Me.GRB_DEF_EMAIL.Controls.Add(Me.Label16)
        Me.GRB_DEF_EMAIL.Location = New System.Drawing.Point(6, 143)
        Me.GRB_DEF_EMAIL.Name = "GRB_DEF_EMAIL"
        Me.GRB_DEF_EMAIL.Padding = New System.Windows.Forms.Padding(0, 6, 0, 0)
        Me.GRB_DEF_EMAIL.Size = New System.Drawing.Size(614, 44)
        Me.GRB_DEF_EMAIL.TabIndex = 1
        Me.GRB_DEF_EMAIL.TitleFont = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.GRB_DEF_EMAIL.TitleForeColor = System.Drawing.Color.Purple
        Me.GRB_DEF_EMAIL.TitleText = "登録メールアドレス(新規登録時にデフォルトで表示するもの)"
        '
        'TXT_EMAIL
        '
        Me.TXT_EMAIL.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TXT_EMAIL.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.TXT_EMAIL.Location = New System.Drawing.Point(112, 17)
        Me.TXT_EMAIL.Name = "TXT_EMAIL"
        Me.TXT_EMAIL.Size = New System.Drawing.Size(479, 20)
        Me.TXT_EMAIL.TabIndex = 120
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label16.ForeColor = System.Drawing.Color.Green
        Me.Label16.Location = New System.Drawing.Point(32, 21)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(78, 12)
        Me.Label16.TabIndex = 121
        Me.Label16.Text = "メールアドレス"
        '
        'GRB_LOGIN
        '
        Me.GRB_LOGIN.BorderColor = System.Drawing.SystemColors.AppWorkspace
        Me.GRB_LOGIN.Controls.Add(Me.CBO_LOGIN_MODE)
        Me.GRB_LOGIN.Controls.Add(Me.LBL_HINT2)
        Me.GRB_LOGIN.Controls.Add(Me.TXT_HINT)
        Me.GRB_LOGIN.Controls.Add(Me.LBL_HINT)
        Me.GRB_LOGIN.Controls.Add(Me.Label4)
        Me.GRB_LOGIN.Controls.Add(Me.TXT_PASSWORD_R)
        Me.GRB_LOGIN.Controls.Add(Me.LBL_PASSWORD_R)
        Me.GRB_LOGIN.Controls.Add(Me.CHK_PASSWORD)
        Me.GRB_LOGIN.Controls.Add(Me.TXT_PASSWORD)
        Me.GRB_LOGIN.Controls.Add(Me.LBL_PASSWORD)
        Me.GRB_LOGIN.Location = New System.Drawing.Point(6, 5)
        Me.GRB_LOGIN.Name = "GRB_LOGIN"
        Me.GRB_LOGIN.Padding = New System.Windows.Forms.Padding(0, 6, 0, 0)
        Me.GRB_LOGIN.Size = New System.Drawing.Size(614, 132)
        Me.GRB_LOGIN.TabIndex = 0
        Me.GRB_LOGIN.TitleFont = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.GRB_LOGIN.TitleForeColor = System.Drawing.Color.Purple
        Me.GRB_LOGIN.TitleText = "ログインパスワード(使用する場合は忘れないようにして下さい！)"
        '
        'CBO_LOGIN_MODE
        '
        Me.CBO_LOGIN_MODE.BackColor = System.Drawing.SystemColors.Window
        Me.CBO_LOGIN_MODE.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CBO_LOGIN_MODE.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.CBO_LOGIN_MODE.FormattingEnabled = True
        Me.CBO_LOGIN_MODE.Items.AddRange(New Object() {"パスワード要求は利用しない", "ログイン時のみパスワードを要求する", "一覧(メニュー)選択時のみパスワードを要求する", "ログイン時、一覧(メニュー)選択時にパスワードを要求する"})
        Me.CBO_LOGIN_MODE.Location = New System.Drawing.Point(112, 16)
        Me.CBO_LOGIN_MODE.Name = "CBO_LOGIN_MODE"
        Me.CBO_LOGIN_MODE.Size = New System.Drawing.Size(343, 21)
        Me.CBO_LOGIN_MODE.TabIndex = 0
        '
        'LBL_HINT2
        '
        Me.LBL_HINT2.AutoSize = True
        Me.LBL_HINT2.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LBL_HINT2.ForeColor = System.Drawing.Color.Blue
        Me.LBL_HINT2.Location = New System.Drawing.Point(116, 116)
        Me.LBL_HINT2.Name = "LBL_HINT2"
        Me.LBL_HINT2.Size = New System.Drawing.Size(400, 12)
        Me.LBL_HINT2.TabIndex = 131
        Me.LBL_HINT2.Text = "(注：パスワードを忘れた時にここに登録した文章を表示させることができます。)"
        '
        'TXT_HINT
        '
        Me.TXT_HINT.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TXT_HINT.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.TXT_HINT.Location = New System.Drawing.Point(112, 94)
        Me.TXT_HINT.MaxLength = 32
        Me.TXT_HINT.Name = "TXT_HINT"
        Me.TXT_HINT.Size = New System.Drawing.Size(496, 20)
        Me.TXT_HINT.TabIndex = 3
        '
        'LBL_HINT
        '
        Me.LBL_HINT.AutoSize = True
        Me.LBL_HINT.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LBL_HINT.ForeColor = System.Drawing.Color.Green
        Me.LBL_HINT.Location = New System.Drawing.Point(12, 98)
        Me.LBL_HINT.Name = "LBL_HINT"
        Me.LBL_HINT.Size = New System.Drawing.Size(98, 12)
        Me.LBL_HINT.TabIndex = 130
        Me.LBL_HINT.Text = "パスワードのヒント"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Green
        Me.Label4.Location = New System.Drawing.Point(15, 22)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(95, 12)
        Me.Label4.TabIndex = 128
        Me.Label4.Text = "パスワードの使用"
        '
        'TXT_PASSWORD_R
        '
        Me.TXT_PASSWORD_R.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TXT_PASSWORD_R.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.TXT_PASSWORD_R.Location = New System.Drawing.Point(112, 68)
        Me.TXT_PASSWORD_R.MaxLength = 32
        Me.TXT_PASSWORD_R.Name = "TXT_PASSWORD_R"
        Me.TXT_PASSWORD_R.PasswordChar = Global.Microsoft.VisualBasic.ChrW(9679)
        Me.TXT_PASSWORD_R.Size = New System.Drawing.Size(319, 20)
        Me.TXT_PASSWORD_R.TabIndex = 2
        '
        'LBL_PASSWORD_R
        '
        Me.LBL_PASSWORD_R.AutoSize = True
        Me.LBL_PASSWORD_R.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LBL_PASSWORD_R.ForeColor = System.Drawing.Color.Green
        Me.LBL_PASSWORD_R.Location = New System.Drawing.Point(15, 72)
        Me.LBL_PASSWORD_R.Name = "LBL_PASSWORD_R"
        Me.LBL_PASSWORD_R.Size = New System.Drawing.Size(95, 12)
        Me.LBL_PASSWORD_R.TabIndex = 127
        Me.LBL_PASSWORD_R.Text = "パスワードの確認"
        '
        'CHK_PASSWORD
        '
        Me.CHK_PASSWORD.AutoSize = True
        Me.CHK_PASSWORD.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.CHK_PASSWORD.ForeColor = System.Drawing.Color.Green
        Me.CHK_PASSWORD.Location = New System.Drawing.Point(437, 44)
        Me.CHK_PASSWORD.Name = "CHK_PASSWORD"
        Me.CHK_PASSWORD.Size = New System.Drawing.Size(144, 16)
        Me.CHK_PASSWORD.TabIndex = 3
        Me.CHK_PASSWORD.TabStop = False
        Me.CHK_PASSWORD.Text = "マスクしないで表示する"
        Me.CHK_PASSWORD.UseVisualStyleBackColor = True
        '
        'TXT_PASSWORD
        '
        Me.TXT_PASSWORD.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TXT_PASSWORD.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.TXT_PASSWORD.Location = New System.Drawing.Point(112, 42)
        Me.TXT_PASSWORD.MaxLength = 32
        Me.TXT_PASSWORD.Name = "TXT_PASSWORD"
        Me.TXT_PASSWORD.PasswordChar = Global.Microsoft.VisualBasic.ChrW(9679)
        Me.TXT_PASSWORD.Size = New System.Drawing.Size(319, 20)
        Me.TXT_PASSWORD.TabIndex = 1
        '
        'LBL_PASSWORD
        '
        Me.LBL_PASSWORD.AutoSize = True
        Me.LBL_PASSWORD.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LBL_PASSWORD.ForeColor = System.Drawing.Color.Green
        Me.LBL_PASSWORD.Location = New System.Drawing.Point(51, 46)
        Me.LBL_PASSWORD.Name = "LBL_PASSWORD"
        Me.LBL_PASSWORD.Size = New System.Drawing.Size(59, 12)
        Me.LBL_PASSWORD.TabIndex = 125
        Me.LBL_PASSWORD.Text = "パスワード"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.Blue
        Me.Label9.Location = New System.Drawing.Point(264, 342)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(281, 12)
        Me.Label9.TabIndex = 132
        Me.Label9.Text = "←｢シークレット｣時の表示順№の番号帯を指定します。"
        '
        'NUD_SECRET_MAX
        '
        Me.NUD_SECRET_MAX.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.NUD_SECRET_MAX.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.NUD_SECRET_MAX.Location = New System.Drawing.Point(200, 339)
        Me.NUD_SECRET_MAX.Maximum = New Decimal(New Integer() {999999, 0, 0, 0})
        Me.NUD_SECRET_MAX.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_SECRET_MAX.Name = "NUD_SECRET_MAX"
        Me.NUD_SECRET_MAX.Size = New System.Drawing.Size(61, 20)
        Me.NUD_SECRET_MAX.TabIndex = 6
        Me.NUD_SECRET_MAX.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.NUD_SECRET_MAX.Value = New Decimal(New Integer() {9999, 0, 0, 0})
        '
        'NUD_SECRET_MIN
        '
        Me.NUD_SECRET_MIN.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.NUD_SECRET_MIN.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.NUD_SECRET_MIN.Location = New System.Drawing.Point(118, 339)
        Me.NUD_SECRET_MIN.Maximum = New Decimal(New Integer() {999999, 0, 0, 0})
        Me.NUD_SECRET_MIN.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_SECRET_MIN.Name = "NUD_SECRET_MIN"
        Me.NUD_SECRET_MIN.Size = New System.Drawing.Size(61, 20)
        Me.NUD_SECRET_MIN.TabIndex = 5
        Me.NUD_SECRET_MIN.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.NUD_SECRET_MIN.Value = New Decimal(New Integer() {9900, 0, 0, 0})
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.Blue
        Me.Label8.Location = New System.Drawing.Point(182, 342)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(17, 12)
        Me.Label8.TabIndex = 131
        Me.Label8.Text = "～"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Green
        Me.Label1.Location = New System.Drawing.Point(5, 343)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(111, 12)
        Me.Label1.TabIndex = 130
        Me.Label1.Text = "｢シークレット｣番号帯"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.Blue
        Me.Label12.Location = New System.Drawing.Point(168, 367)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(366, 12)
        Me.Label12.TabIndex = 128
        Me.Label12.Text = "※3～30秒ですが、クリップボード漏洩対応ですから短い方が良いです。"
        '
        'NUD_CLEAR_COPY_SEC
        '
        Me.NUD_CLEAR_COPY_SEC.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.NUD_CLEAR_COPY_SEC.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.NUD_CLEAR_COPY_SEC.Location = New System.Drawing.Point(118, 363)
        Me.NUD_CLEAR_COPY_SEC.Maximum = New Decimal(New Integer() {30, 0, 0, 0})
        Me.NUD_CLEAR_COPY_SEC.Minimum = New Decimal(New Integer() {3, 0, 0, 0})
        Me.NUD_CLEAR_COPY_SEC.Name = "NUD_CLEAR_COPY_SEC"
        Me.NUD_CLEAR_COPY_SEC.Size = New System.Drawing.Size(47, 20)
        Me.NUD_CLEAR_COPY_SEC.TabIndex = 7
        Me.NUD_CLEAR_COPY_SEC.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.NUD_CLEAR_COPY_SEC.Value = New Decimal(New Integer() {7, 0, 0, 0})
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.Green
        Me.Label11.Location = New System.Drawing.Point(25, 367)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(91, 12)
        Me.Label11.TabIndex = 124
        Me.Label11.Text = "コピークリア秒数"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.Green
        Me.Label10.Location = New System.Drawing.Point(16, 322)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(99, 12)
        Me.Label10.TabIndex = 122
        Me.Label10.Text = "｢シークレット｣表示"
        '
        'CHK_SHOW_SECRET
        '
        Me.CHK_SHOW_SECRET.AutoSize = True
        Me.CHK_SHOW_SECRET.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.CHK_SHOW_SECRET.ForeColor = System.Drawing.Color.Blue
        Me.CHK_SHOW_SECRET.Location = New System.Drawing.Point(118, 321)
        Me.CHK_SHOW_SECRET.Name = "CHK_SHOW_SECRET"
        Me.CHK_SHOW_SECRET.Size = New System.Drawing.Size(331, 16)
        Me.CHK_SHOW_SECRET.TabIndex = 4
        Me.CHK_SHOW_SECRET.Text = "←チェックを付けると分類｢シークレット｣の内容を表示します。"
        Me.CHK_SHOW_SECRET.UseVisualStyleBackColor = True
        '
        'TabPage2
        '
        Me.TabPage2.BackColor = System.Drawing.Color.White
        Me.TabPage2.Controls.Add(Me.PNL_TabPage2)
        Me.TabPage2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TabPage2.ForeColor = System.Drawing.Color.Black
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(632, 447)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "分類"
        '
        'PNL_TabPage2
        '
        Me.PNL_TabPage2.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.PNL_TabPage2.Controls.Add(Me.DGV_JENRE)
        Me.PNL_TabPage2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PNL_TabPage2.ForeColor = System.Drawing.Color.Black
        Me.PNL_TabPage2.Location = New System.Drawing.Point(3, 3)
        Me.PNL_TabPage2.Name = "PNL_TabPage2"
        Me.PNL_TabPage2.Size = New System.Drawing.Size(626, 441)
        Me.PNL_TabPage2.TabIndex = 0
        '
        'DGV_JENRE
        '
        Me.DGV_JENRE.AllowUserToDeleteRows = False
        Me.DGV_JENRE.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGV_JENRE.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DGV_JENRE.Location = New System.Drawing.Point(0, 0)
        Me.DGV_JENRE.Name = "DGV_JENRE"
        Me.DGV_JENRE.RowTemplate.Height = 21
        Me.DGV_JENRE.Size = New System.Drawing.Size(626, 441)
        Me.DGV_JENRE.TabIndex = 0
        '
        'TabPage3
        '
        Me.TabPage3.BackColor = System.Drawing.Color.White
        Me.TabPage3.Controls.Add(Me.PNL_TabPage3)
        Me.TabPage3.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TabPage3.ForeColor = System.Drawing.Color.Black
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage3.Size = New System.Drawing.Size(632, 447)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "ID種別"
        '
        'PNL_TabPage3
        '
        Me.PNL_TabPage3.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.PNL_TabPage3.Controls.Add(Me.DGV_ID_SYU)
        Me.PNL_TabPage3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PNL_TabPage3.ForeColor = System.Drawing.Color.Black
        Me.PNL_TabPage3.Location = New System.Drawing.Point(3, 3)
        Me.PNL_TabPage3.Margin = New System.Windows.Forms.Padding(0)
        Me.PNL_TabPage3.Name = "PNL_TabPage3"
        Me.PNL_TabPage3.Size = New System.Drawing.Size(626, 441)
        Me.PNL_TabPage3.TabIndex = 0
        '
        'DGV_ID_SYU
        '
        Me.DGV_ID_SYU.AllowUserToDeleteRows = False
        Me.DGV_ID_SYU.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGV_ID_SYU.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DGV_ID_SYU.Location = New System.Drawing.Point(0, 0)
        Me.DGV_ID_SYU.Name = "DGV_ID_SYU"
        Me.DGV_ID_SYU.RowTemplate.Height = 21
        Me.DGV_ID_SYU.Size = New System.Drawing.Size(626, 441)
        Me.DGV_ID_SYU.TabIndex = 0
        '
        'TabPage4
        '
        Me.TabPage4.BackColor = System.Drawing.Color.White
        Me.TabPage4.Controls.Add(Me.PNL_TabPage4)
        Me.TabPage4.Location = New System.Drawing.Point(4, 22)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage4.Size = New System.Drawing.Size(632, 447)
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.Text = "PW使い回し状況"
        '
        'PNL_TabPage4
        '
        Me.PNL_TabPage4.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.PNL_TabPage4.Controls.Add(Me.CHK_PASSWORD2)
        Me.PNL_TabPage4.Controls.Add(Me.GRB_DUP_PASS)
        Me.PNL_TabPage4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PNL_TabPage4.Location = New System.Drawing.Point(3, 3)
        Me.PNL_TabPage4.Name = "PNL_TabPage4"
        Me.PNL_TabPage4.Size = New System.Drawing.Size(626, 441)
        Me.PNL_TabPage4.TabIndex = 1
        '
        'CHK_PASSWORD2
        '
        Me.CHK_PASSWORD2.AutoSize = True
        Me.CHK_PASSWORD2.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.CHK_PASSWORD2.ForeColor = System.Drawing.Color.Green
        Me.CHK_PASSWORD2.Location = New System.Drawing.Point(325, 2)
        Me.CHK_PASSWORD2.Name = "CHK_PASSWORD2"
        Me.CHK_PASSWORD2.Size = New System.Drawing.Size(144, 16)
        Me.CHK_PASSWORD2.TabIndex = 0
        Me.CHK_PASSWORD2.TabStop = False
        Me.CHK_PASSWORD2.Text = "マスクしないで表示する"
        Me.CHK_PASSWORD2.UseVisualStyleBackColor = True
        '
        'GRB_DUP_PASS
        '
        Me.GRB_DUP_PASS.BorderColor = System.Drawing.SystemColors.AppWorkspace
        Me.GRB_DUP_PASS.Controls.Add(Me.PNL_GUIDE_BASE)
        Me.GRB_DUP_PASS.Controls.Add(Me.PNL_DupPassword)
        Me.GRB_DUP_PASS.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.GRB_DUP_PASS.Location = New System.Drawing.Point(6, 4)
        Me.GRB_DUP_PASS.Name = "GRB_DUP_PASS"
        Me.GRB_DUP_PASS.Padding = New System.Windows.Forms.Padding(0, 6, 0, 0)
        Me.GRB_DUP_PASS.Size = New System.Drawing.Size(614, 431)
        Me.GRB_DUP_PASS.TabIndex = 1
        Me.GRB_DUP_PASS.TitleFont = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.GRB_DUP_PASS.TitleForeColor = System.Drawing.Color.Purple
        Me.GRB_DUP_PASS.TitleText = "使い回しているパスワード(3件以上の登録があるもの)"
        '
        'PNL_GUIDE_BASE
        '
        Me.PNL_GUIDE_BASE.BackColor = System.Drawing.Color.Red
        Me.PNL_GUIDE_BASE.Controls.Add(Me.LBL_GUIDE)
        Me.PNL_GUIDE_BASE.Location = New System.Drawing.Point(8, 366)
        Me.PNL_GUIDE_BASE.Margin = New System.Windows.Forms.Padding(0)
        Me.PNL_GUIDE_BASE.Name = "PNL_GUIDE_BASE"
        Me.PNL_GUIDE_BASE.Padding = New System.Windows.Forms.Padding(1)
        Me.PNL_GUIDE_BASE.Size = New System.Drawing.Size(598, 59)
        Me.PNL_GUIDE_BASE.TabIndex = 1
        '
        'LBL_GUIDE
        '
        Me.LBL_GUIDE.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.LBL_GUIDE.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LBL_GUIDE.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LBL_GUIDE.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.LBL_GUIDE.Location = New System.Drawing.Point(1, 1)
        Me.LBL_GUIDE.Name = "LBL_GUIDE"
        Me.LBL_GUIDE.Padding = New System.Windows.Forms.Padding(3)
        Me.LBL_GUIDE.Size = New System.Drawing.Size(596, 57)
        Me.LBL_GUIDE.TabIndex = 157
        Me.LBL_GUIDE.Text = "ここに表示されるパスワードは「使い回し」が行なわれているものです。3件以上のア" & _
            "カウントで使用されています。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "「使い回し」の状況はここで判る他に、登録サイトの一覧では薄赤色に塗りつ" & _
            "ぶされて表示されます。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "塗りつぶされているサイトが減っていくように各サイトのパスワードを順次変更して行" & _
            "って下さい。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "上の一覧表示かこのテキストをクリックすると対象アカウントの一覧が表示されま" & _
            "す。"
        '
        'PNL_DupPassword
        '
        Me.PNL_DupPassword.Controls.Add(Me.PNL_DupPasswordNon)
        Me.PNL_DupPassword.Controls.Add(Me.DGV_DupPassword)
        Me.PNL_DupPassword.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.PNL_DupPassword.Location = New System.Drawing.Point(80, 17)
        Me.PNL_DupPassword.Name = "PNL_DupPassword"
        Me.PNL_DupPassword.Size = New System.Drawing.Size(456, 343)
        Me.PNL_DupPassword.TabIndex = 0
        '
        'PNL_DupPasswordNon
        '
        Me.PNL_DupPasswordNon.BackColor = System.Drawing.Color.Blue
        Me.PNL_DupPasswordNon.Controls.Add(Me.LBL_DupPasswordNon)
        Me.PNL_DupPasswordNon.Location = New System.Drawing.Point(120, 129)
        Me.PNL_DupPasswordNon.Name = "PNL_DupPasswordNon"
        Me.PNL_DupPasswordNon.Padding = New System.Windows.Forms.Padding(2)
        Me.PNL_DupPasswordNon.Size = New System.Drawing.Size(200, 58)
        Me.PNL_DupPasswordNon.TabIndex = 1
        '
        'LBL_DupPasswordNon
        '
        Me.LBL_DupPasswordNon.BackColor = System.Drawing.Color.Lavender
        Me.LBL_DupPasswordNon.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LBL_DupPasswordNon.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LBL_DupPasswordNon.Location = New System.Drawing.Point(2, 2)
        Me.LBL_DupPasswordNon.Name = "LBL_DupPasswordNon"
        Me.LBL_DupPasswordNon.Size = New System.Drawing.Size(196, 54)
        Me.LBL_DupPasswordNon.TabIndex = 0
        Me.LBL_DupPasswordNon.Text = "3件以上のアカウントで使い回されているパスワードはありません。"
        Me.LBL_DupPasswordNon.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'DGV_DupPassword
        '
        Me.DGV_DupPassword.AllowUserToAddRows = False
        Me.DGV_DupPassword.AllowUserToDeleteRows = False
        Me.DGV_DupPassword.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGV_DupPassword.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DGV_DupPassword.Location = New System.Drawing.Point(0, 0)
        Me.DGV_DupPassword.Name = "DGV_DupPassword"
        Me.DGV_DupPassword.ReadOnly = True
        Me.DGV_DupPassword.RowTemplate.Height = 21
        Me.DGV_DupPassword.Size = New System.Drawing.Size(456, 343)
        Me.DGV_DupPassword.TabIndex = 0
        '
        'TabPage5
        '
        Me.TabPage5.BackColor = System.Drawing.Color.White
        Me.TabPage5.Controls.Add(Me.PNL_TabPage5)
        Me.TabPage5.Location = New System.Drawing.Point(4, 22)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage5.Size = New System.Drawing.Size(632, 447)
        Me.TabPage5.TabIndex = 4
        Me.TabPage5.Text = "フォルダ他"
        '
        'PNL_TabPage5
        '
        Me.PNL_TabPage5.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.PNL_TabPage5.Controls.Add(Me.GRB_DEFAULT_JENRE)
        Me.PNL_TabPage5.Controls.Add(Me.GRB_CLOUD)
        Me.PNL_TabPage5.Controls.Add(Me.GRB_MIDASHI)
        Me.PNL_TabPage5.Controls.Add(Me.GRB_BACKUP)
        Me.PNL_TabPage5.Controls.Add(Me.GRB_DATABASE)
        Me.PNL_TabPage5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PNL_TabPage5.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.PNL_TabPage5.Location = New System.Drawing.Point(3, 3)
        Me.PNL_TabPage5.Name = "PNL_TabPage5"
        Me.PNL_TabPage5.Size = New System.Drawing.Size(626, 441)
        Me.PNL_TabPage5.TabIndex = 0
        '
        'GRB_DEFAULT_JENRE
        '
        Me.GRB_DEFAULT_JENRE.BorderColor = System.Drawing.SystemColors.AppWorkspace
        Me.GRB_DEFAULT_JENRE.Controls.Add(Me.LBL_FIRST_SECRET)
        Me.GRB_DEFAULT_JENRE.Controls.Add(Me.CHK_FIRST_SECRET)
        Me.GRB_DEFAULT_JENRE.Controls.Add(Me.Label24)
        Me.GRB_DEFAULT_JENRE.Controls.Add(Me.CHK_FIRST_JENRE)
        Me.GRB_DEFAULT_JENRE.Location = New System.Drawing.Point(7, 364)
        Me.GRB_DEFAULT_JENRE.Name = "GRB_DEFAULT_JENRE"
        Me.GRB_DEFAULT_JENRE.Padding = New System.Windows.Forms.Padding(0, 6, 0, 0)
        Me.GRB_DEFAULT_JENRE.Size = New System.Drawing.Size(614, 70)
        Me.GRB_DEFAULT_JENRE.TabIndex = 4
        Me.GRB_DEFAULT_JENRE.TitleFont = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.GRB_DEFAULT_JENRE.TitleForeColor = System.Drawing.Color.Purple
        Me.GRB_DEFAULT_JENRE.TitleText = "起動時分類初期表示動作"
        '
        'LBL_FIRST_SECRET
        '
        Me.LBL_FIRST_SECRET.AutoSize = True
        Me.LBL_FIRST_SECRET.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LBL_FIRST_SECRET.ForeColor = System.Drawing.Color.Green
        Me.LBL_FIRST_SECRET.Location = New System.Drawing.Point(15, 37)
        Me.LBL_FIRST_SECRET.Name = "LBL_FIRST_SECRET"
        Me.LBL_FIRST_SECRET.Size = New System.Drawing.Size(65, 12)
        Me.LBL_FIRST_SECRET.TabIndex = 140
        Me.LBL_FIRST_SECRET.Text = "シークレット"
        '
        'CHK_FIRST_SECRET
        '
        Me.CHK_FIRST_SECRET.AutoSize = True
        Me.CHK_FIRST_SECRET.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.CHK_FIRST_SECRET.ForeColor = System.Drawing.Color.Blue
        Me.CHK_FIRST_SECRET.Location = New System.Drawing.Point(82, 36)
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
        Me.Label24.Location = New System.Drawing.Point(50, 19)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(29, 12)
        Me.Label24.TabIndex = 138
        Me.Label24.Text = "分類"
        '
        'CHK_FIRST_JENRE
        '
        Me.CHK_FIRST_JENRE.AutoSize = True
        Me.CHK_FIRST_JENRE.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.CHK_FIRST_JENRE.ForeColor = System.Drawing.Color.Blue
        Me.CHK_FIRST_JENRE.Location = New System.Drawing.Point(82, 18)
        Me.CHK_FIRST_JENRE.Name = "CHK_FIRST_JENRE"
        Me.CHK_FIRST_JENRE.Size = New System.Drawing.Size(408, 16)
        Me.CHK_FIRST_JENRE.TabIndex = 0
        Me.CHK_FIRST_JENRE.Text = "←チェックすると起動時に前回閉じた時に選択されていた分類を再現します。"
        Me.CHK_FIRST_JENRE.UseVisualStyleBackColor = True
        '
        'GRB_CLOUD
        '
        Me.GRB_CLOUD.BorderColor = System.Drawing.SystemColors.AppWorkspace
        Me.GRB_CLOUD.Controls.Add(Me.CHK_HIDE_SECRET)
        Me.GRB_CLOUD.Controls.Add(Me.Panel2)
        Me.GRB_CLOUD.Controls.Add(Me.Label20)
        Me.GRB_CLOUD.Controls.Add(Me.CBO_SCYNCRO)
        Me.GRB_CLOUD.Controls.Add(Me.BTN_CLOUD_PATH)
        Me.GRB_CLOUD.Controls.Add(Me.CCN_CLOUD_PATH)
        Me.GRB_CLOUD.Location = New System.Drawing.Point(6, 215)
        Me.GRB_CLOUD.Name = "GRB_CLOUD"
        Me.GRB_CLOUD.Padding = New System.Windows.Forms.Padding(0, 6, 0, 0)
        Me.GRB_CLOUD.Size = New System.Drawing.Size(614, 141)
        Me.GRB_CLOUD.TabIndex = 3
        Me.GRB_CLOUD.TitleFont = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.GRB_CLOUD.TitleForeColor = System.Drawing.Color.Purple
        Me.GRB_CLOUD.TitleText = "クラウド同期フォルダ(必要時に設定して下さい)"
        '
        'CHK_HIDE_SECRET
        '
        Me.CHK_HIDE_SECRET.AutoSize = True
        Me.CHK_HIDE_SECRET.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.CHK_HIDE_SECRET.ForeColor = System.Drawing.Color.Blue
        Me.CHK_HIDE_SECRET.Location = New System.Drawing.Point(83, 120)
        Me.CHK_HIDE_SECRET.Name = "CHK_HIDE_SECRET"
        Me.CHK_HIDE_SECRET.Size = New System.Drawing.Size(506, 16)
        Me.CHK_HIDE_SECRET.TabIndex = 2
        Me.CHK_HIDE_SECRET.Text = "←チェックを付けると単一方向の同期先でも｢シークレット｣の内容が表示されます。(単一方向時)" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.CHK_HIDE_SECRET.UseVisualStyleBackColor = True
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Panel2.Controls.Add(Me.Label21)
        Me.Panel2.Location = New System.Drawing.Point(6, 71)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Padding = New System.Windows.Forms.Padding(1)
        Me.Panel2.Size = New System.Drawing.Size(604, 45)
        Me.Panel2.TabIndex = 14
        '
        'Label21
        '
        Me.Label21.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label21.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label21.ForeColor = System.Drawing.Color.Blue
        Me.Label21.Location = New System.Drawing.Point(1, 1)
        Me.Label21.Name = "Label21"
        Me.Label21.Padding = New System.Windows.Forms.Padding(2)
        Me.Label21.Size = New System.Drawing.Size(602, 43)
        Me.Label21.TabIndex = 0
        Me.Label21.Text = "クラウド同期フォルダの設定はDropBox、GoogleDrive、OneDriveなどのクラウドストレ" & _
            "ージ同期フォルダとのコピーを行なう仕組みです。バックアップとしての利用は本項ではな" & _
            "く「バックアップ先フォルダ」で設定して下さい。特に「双方向で同期利用する」につい" & _
            "ては利用箇所全てで同期が取れてから設定して下さい。"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.ForeColor = System.Drawing.Color.Green
        Me.Label20.Location = New System.Drawing.Point(28, 48)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(53, 12)
        Me.Label20.TabIndex = 13
        Me.Label20.Text = "同期方法"
        '
        'CBO_SCYNCRO
        '
        Me.CBO_SCYNCRO.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CBO_SCYNCRO.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.CBO_SCYNCRO.FormattingEnabled = True
        Me.CBO_SCYNCRO.Items.AddRange(New Object() {"クラウド同期は利用しない", "常にクラウド同期フォルダへの出力用で同期利用する", "常にクラウド同期フォルダからの入力用で同期利用する", "双方向で同期利用する(※注)"})
        Me.CBO_SCYNCRO.Location = New System.Drawing.Point(83, 44)
        Me.CBO_SCYNCRO.Name = "CBO_SCYNCRO"
        Me.CBO_SCYNCRO.Size = New System.Drawing.Size(357, 21)
        Me.CBO_SCYNCRO.TabIndex = 1
        '
        'BTN_CLOUD_PATH
        '
        Me.BTN_CLOUD_PATH.Location = New System.Drawing.Point(591, 17)
        Me.BTN_CLOUD_PATH.Name = "BTN_CLOUD_PATH"
        Me.BTN_CLOUD_PATH.Size = New System.Drawing.Size(19, 21)
        Me.BTN_CLOUD_PATH.TabIndex = 2
        Me.BTN_CLOUD_PATH.TabStop = False
        Me.BTN_CLOUD_PATH.Text = "-"
        Me.BTN_CLOUD_PATH.UseVisualStyleBackColor = True
        '
        'CCN_CLOUD_PATH
        '
        Me.CCN_CLOUD_PATH.AllowDrop = True
        Me.CCN_CLOUD_PATH.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.CCN_CLOUD_PATH.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.CCN_CLOUD_PATH.Location = New System.Drawing.Point(6, 18)
        Me.CCN_CLOUD_PATH.MaxLength = 1024
        Me.CCN_CLOUD_PATH.Name = "CCN_CLOUD_PATH"
        Me.CCN_CLOUD_PATH.PathName = ""
        Me.CCN_CLOUD_PATH.ReadOnly = True
        Me.CCN_CLOUD_PATH.Size = New System.Drawing.Size(585, 20)
        Me.CCN_CLOUD_PATH.TabIndex = 0
        '
        'GRB_MIDASHI
        '
        Me.GRB_MIDASHI.BorderColor = System.Drawing.SystemColors.AppWorkspace
        Me.GRB_MIDASHI.Controls.Add(Me.TXT_SIGHT_NAIYOU5)
        Me.GRB_MIDASHI.Controls.Add(Me.Label19)
        Me.GRB_MIDASHI.Controls.Add(Me.TXT_SIGHT_NAIYOU4)
        Me.GRB_MIDASHI.Controls.Add(Me.Label18)
        Me.GRB_MIDASHI.Controls.Add(Me.TXT_SIGHT_NAIYOU3)
        Me.GRB_MIDASHI.Controls.Add(Me.Label17)
        Me.GRB_MIDASHI.Controls.Add(Me.TXT_SIGHT_NAIYOU0)
        Me.GRB_MIDASHI.Controls.Add(Me.TXT_SIGHT_NAIYOU2)
        Me.GRB_MIDASHI.Controls.Add(Me.Label13)
        Me.GRB_MIDASHI.Controls.Add(Me.Label15)
        Me.GRB_MIDASHI.Controls.Add(Me.Label14)
        Me.GRB_MIDASHI.Controls.Add(Me.TXT_SIGHT_NAIYOU1)
        Me.GRB_MIDASHI.Location = New System.Drawing.Point(6, 109)
        Me.GRB_MIDASHI.Name = "GRB_MIDASHI"
        Me.GRB_MIDASHI.Padding = New System.Windows.Forms.Padding(0, 6, 0, 0)
        Me.GRB_MIDASHI.Size = New System.Drawing.Size(614, 99)
        Me.GRB_MIDASHI.TabIndex = 2
        Me.GRB_MIDASHI.TitleFont = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.GRB_MIDASHI.TitleForeColor = System.Drawing.Color.Purple
        Me.GRB_MIDASHI.TitleText = "「このサイトに登録したアカウント内容」の見出し名称"
        '
        'TXT_SIGHT_NAIYOU5
        '
        Me.TXT_SIGHT_NAIYOU5.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TXT_SIGHT_NAIYOU5.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.TXT_SIGHT_NAIYOU5.Location = New System.Drawing.Point(315, 72)
        Me.TXT_SIGHT_NAIYOU5.MaxLength = 20
        Me.TXT_SIGHT_NAIYOU5.Name = "TXT_SIGHT_NAIYOU5"
        Me.TXT_SIGHT_NAIYOU5.Size = New System.Drawing.Size(200, 20)
        Me.TXT_SIGHT_NAIYOU5.TabIndex = 5
        Me.TXT_SIGHT_NAIYOU5.Text = "年齢や生年月日など"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.ForeColor = System.Drawing.Color.Green
        Me.Label19.Location = New System.Drawing.Point(296, 76)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(17, 12)
        Me.Label19.TabIndex = 16
        Me.Label19.Text = "⑥"
        '
        'TXT_SIGHT_NAIYOU4
        '
        Me.TXT_SIGHT_NAIYOU4.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TXT_SIGHT_NAIYOU4.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.TXT_SIGHT_NAIYOU4.Location = New System.Drawing.Point(315, 46)
        Me.TXT_SIGHT_NAIYOU4.MaxLength = 20
        Me.TXT_SIGHT_NAIYOU4.Name = "TXT_SIGHT_NAIYOU4"
        Me.TXT_SIGHT_NAIYOU4.Size = New System.Drawing.Size(200, 20)
        Me.TXT_SIGHT_NAIYOU4.TabIndex = 4
        Me.TXT_SIGHT_NAIYOU4.Text = "年収など収入関連情報"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.ForeColor = System.Drawing.Color.Green
        Me.Label18.Location = New System.Drawing.Point(296, 50)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(17, 12)
        Me.Label18.TabIndex = 14
        Me.Label18.Text = "⑤"
        '
        'TXT_SIGHT_NAIYOU3
        '
        Me.TXT_SIGHT_NAIYOU3.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TXT_SIGHT_NAIYOU3.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.TXT_SIGHT_NAIYOU3.Location = New System.Drawing.Point(315, 20)
        Me.TXT_SIGHT_NAIYOU3.MaxLength = 20
        Me.TXT_SIGHT_NAIYOU3.Name = "TXT_SIGHT_NAIYOU3"
        Me.TXT_SIGHT_NAIYOU3.Size = New System.Drawing.Size(200, 20)
        Me.TXT_SIGHT_NAIYOU3.TabIndex = 3
        Me.TXT_SIGHT_NAIYOU3.Text = "勤務先会社名"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.ForeColor = System.Drawing.Color.Green
        Me.Label17.Location = New System.Drawing.Point(296, 24)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(17, 12)
        Me.Label17.TabIndex = 13
        Me.Label17.Text = "④"
        '
        'TXT_SIGHT_NAIYOU0
        '
        Me.TXT_SIGHT_NAIYOU0.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TXT_SIGHT_NAIYOU0.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.TXT_SIGHT_NAIYOU0.Location = New System.Drawing.Point(83, 20)
        Me.TXT_SIGHT_NAIYOU0.MaxLength = 20
        Me.TXT_SIGHT_NAIYOU0.Name = "TXT_SIGHT_NAIYOU0"
        Me.TXT_SIGHT_NAIYOU0.Size = New System.Drawing.Size(200, 20)
        Me.TXT_SIGHT_NAIYOU0.TabIndex = 0
        Me.TXT_SIGHT_NAIYOU0.Text = "クレジットカード番号"
        '
        'TXT_SIGHT_NAIYOU2
        '
        Me.TXT_SIGHT_NAIYOU2.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TXT_SIGHT_NAIYOU2.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.TXT_SIGHT_NAIYOU2.Location = New System.Drawing.Point(83, 72)
        Me.TXT_SIGHT_NAIYOU2.MaxLength = 20
        Me.TXT_SIGHT_NAIYOU2.Name = "TXT_SIGHT_NAIYOU2"
        Me.TXT_SIGHT_NAIYOU2.Size = New System.Drawing.Size(200, 20)
        Me.TXT_SIGHT_NAIYOU2.TabIndex = 2
        Me.TXT_SIGHT_NAIYOU2.Text = "自宅住所・電話番号等"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.ForeColor = System.Drawing.Color.Green
        Me.Label13.Location = New System.Drawing.Point(64, 24)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(17, 12)
        Me.Label13.TabIndex = 10
        Me.Label13.Text = "①"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.ForeColor = System.Drawing.Color.Green
        Me.Label15.Location = New System.Drawing.Point(64, 76)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(17, 12)
        Me.Label15.TabIndex = 12
        Me.Label15.Text = "③"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.ForeColor = System.Drawing.Color.Green
        Me.Label14.Location = New System.Drawing.Point(64, 50)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(17, 12)
        Me.Label14.TabIndex = 11
        Me.Label14.Text = "②"
        '
        'TXT_SIGHT_NAIYOU1
        '
        Me.TXT_SIGHT_NAIYOU1.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TXT_SIGHT_NAIYOU1.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.TXT_SIGHT_NAIYOU1.Location = New System.Drawing.Point(83, 46)
        Me.TXT_SIGHT_NAIYOU1.MaxLength = 20
        Me.TXT_SIGHT_NAIYOU1.Name = "TXT_SIGHT_NAIYOU1"
        Me.TXT_SIGHT_NAIYOU1.Size = New System.Drawing.Size(200, 20)
        Me.TXT_SIGHT_NAIYOU1.TabIndex = 1
        Me.TXT_SIGHT_NAIYOU1.Text = "銀行の口座番号"
        '
        'GRB_BACKUP
        '
        Me.GRB_BACKUP.BorderColor = System.Drawing.SystemColors.AppWorkspace
        Me.GRB_BACKUP.Controls.Add(Me.BTN_BACKUP_PATH)
        Me.GRB_BACKUP.Controls.Add(Me.CCN_BACKUP_PATH)
        Me.GRB_BACKUP.Location = New System.Drawing.Point(6, 57)
        Me.GRB_BACKUP.Name = "GRB_BACKUP"
        Me.GRB_BACKUP.Padding = New System.Windows.Forms.Padding(0, 6, 0, 0)
        Me.GRB_BACKUP.Size = New System.Drawing.Size(614, 45)
        Me.GRB_BACKUP.TabIndex = 1
        Me.GRB_BACKUP.TitleFont = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.GRB_BACKUP.TitleForeColor = System.Drawing.Color.Purple
        Me.GRB_BACKUP.TitleText = "バックアップ先フォルダ(バックアップ時は配下に日付フォルダが作成されます)"
        '
        'BTN_BACKUP_PATH
        '
        Me.BTN_BACKUP_PATH.Location = New System.Drawing.Point(591, 16)
        Me.BTN_BACKUP_PATH.Name = "BTN_BACKUP_PATH"
        Me.BTN_BACKUP_PATH.Size = New System.Drawing.Size(19, 21)
        Me.BTN_BACKUP_PATH.TabIndex = 2
        Me.BTN_BACKUP_PATH.TabStop = False
        Me.BTN_BACKUP_PATH.Text = "-"
        Me.BTN_BACKUP_PATH.UseVisualStyleBackColor = True
        '
        'CCN_BACKUP_PATH
        '
        Me.CCN_BACKUP_PATH.AllowDrop = True
        Me.CCN_BACKUP_PATH.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.CCN_BACKUP_PATH.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.CCN_BACKUP_PATH.Location = New System.Drawing.Point(6, 17)
        Me.CCN_BACKUP_PATH.MaxLength = 1024
        Me.CCN_BACKUP_PATH.Name = "CCN_BACKUP_PATH"
        Me.CCN_BACKUP_PATH.PathName = ""
        Me.CCN_BACKUP_PATH.ReadOnly = True
        Me.CCN_BACKUP_PATH.Size = New System.Drawing.Size(585, 20)
        Me.CCN_BACKUP_PATH.TabIndex = 0
        '
        'GRB_DATABASE
        '
        Me.GRB_DATABASE.BorderColor = System.Drawing.SystemColors.AppWorkspace
        Me.GRB_DATABASE.Controls.Add(Me.LBL_DATABASE_PATH)
        Me.GRB_DATABASE.Location = New System.Drawing.Point(6, 6)
        Me.GRB_DATABASE.Name = "GRB_DATABASE"
        Me.GRB_DATABASE.Padding = New System.Windows.Forms.Padding(0, 6, 0, 0)
        Me.GRB_DATABASE.Size = New System.Drawing.Size(614, 45)
        Me.GRB_DATABASE.TabIndex = 0
        Me.GRB_DATABASE.TitleFont = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.GRB_DATABASE.TitleForeColor = System.Drawing.Color.Purple
        Me.GRB_DATABASE.TitleText = "データベースフォルダ(MDBファイルの格納先で変更はできません)"
        '
        'LBL_DATABASE_PATH
        '
        Me.LBL_DATABASE_PATH.BackColor = System.Drawing.Color.White
        Me.LBL_DATABASE_PATH.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LBL_DATABASE_PATH.ContextMenuStrip = Me.ContextMenuStrip1
        Me.LBL_DATABASE_PATH.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LBL_DATABASE_PATH.ForeColor = System.Drawing.Color.Black
        Me.LBL_DATABASE_PATH.Location = New System.Drawing.Point(6, 17)
        Me.LBL_DATABASE_PATH.Name = "LBL_DATABASE_PATH"
        Me.LBL_DATABASE_PATH.Size = New System.Drawing.Size(601, 20)
        Me.LBL_DATABASE_PATH.TabIndex = 0
        Me.LBL_DATABASE_PATH.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CMS_FOLDER})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(167, 26)
        '
        'CMS_FOLDER
        '
        Me.CMS_FOLDER.AutoToolTip = True
        Me.CMS_FOLDER.BackColor = System.Drawing.Color.FromArgb(CType(CType(238, Byte), Integer), CType(CType(238, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.CMS_FOLDER.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.CMS_FOLDER.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.CMS_FOLDER.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.CMS_FOLDER.Name = "CMS_FOLDER"
        Me.CMS_FOLDER.Size = New System.Drawing.Size(166, 22)
        Me.CMS_FOLDER.Text = "フォルダを開く(&F)"
        Me.CMS_FOLDER.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        Me.CMS_FOLDER.ToolTipText = "データベースフォルダを開きます。"
        '
        'TabPage6
        '
        Me.TabPage6.BackColor = System.Drawing.Color.White
        Me.TabPage6.Controls.Add(Me.PNL_TabPage6)
        Me.TabPage6.Location = New System.Drawing.Point(4, 22)
        Me.TabPage6.Name = "TabPage6"
        Me.TabPage6.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage6.Size = New System.Drawing.Size(632, 447)
        Me.TabPage6.TabIndex = 5
        Me.TabPage6.Text = "表示順説明"
        '
        'PNL_TabPage6
        '
        Me.PNL_TabPage6.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.PNL_TabPage6.Controls.Add(Me.PNL_GUIDE_BASE6)
        Me.PNL_TabPage6.Controls.Add(Me.TXT_LIST_SEQ)
        Me.PNL_TabPage6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PNL_TabPage6.Location = New System.Drawing.Point(3, 3)
        Me.PNL_TabPage6.Name = "PNL_TabPage6"
        Me.PNL_TabPage6.Size = New System.Drawing.Size(626, 441)
        Me.PNL_TabPage6.TabIndex = 0
        '
        'PNL_GUIDE_BASE6
        '
        Me.PNL_GUIDE_BASE6.BackColor = System.Drawing.Color.Red
        Me.PNL_GUIDE_BASE6.Controls.Add(Me.LBL_GUIDE6)
        Me.PNL_GUIDE_BASE6.Location = New System.Drawing.Point(8, 387)
        Me.PNL_GUIDE_BASE6.Margin = New System.Windows.Forms.Padding(0)
        Me.PNL_GUIDE_BASE6.Name = "PNL_GUIDE_BASE6"
        Me.PNL_GUIDE_BASE6.Padding = New System.Windows.Forms.Padding(1)
        Me.PNL_GUIDE_BASE6.Size = New System.Drawing.Size(610, 49)
        Me.PNL_GUIDE_BASE6.TabIndex = 2
        '
        'LBL_GUIDE6
        '
        Me.LBL_GUIDE6.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.LBL_GUIDE6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LBL_GUIDE6.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LBL_GUIDE6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.LBL_GUIDE6.Location = New System.Drawing.Point(1, 1)
        Me.LBL_GUIDE6.Name = "LBL_GUIDE6"
        Me.LBL_GUIDE6.Padding = New System.Windows.Forms.Padding(3)
        Me.LBL_GUIDE6.Size = New System.Drawing.Size(608, 47)
        Me.LBL_GUIDE6.TabIndex = 157
        Me.LBL_GUIDE6.Text = "登録画面上部にある「表示順」の説明(ToolTip)をここで編集できます。(最大255文字)" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "入力項目や見出し" & _
            "にマウスを当てるとその説明が表示されるので、自分で決めた約束事の備忘録としてご利" & _
            "用下さい。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "例：01～100=銀行・証券・保険、101～200=Webサービス、201～300=通販サイト．" & _
            "．．．"
        '
        'TXT_LIST_SEQ
        '
        Me.TXT_LIST_SEQ.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TXT_LIST_SEQ.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.TXT_LIST_SEQ.Location = New System.Drawing.Point(102, 7)
        Me.TXT_LIST_SEQ.MaxLength = 255
        Me.TXT_LIST_SEQ.Multiline = True
        Me.TXT_LIST_SEQ.Name = "TXT_LIST_SEQ"
        Me.TXT_LIST_SEQ.Size = New System.Drawing.Size(418, 375)
        Me.TXT_LIST_SEQ.TabIndex = 0
        '
        'BTN_OK
        '
        Me.BTN_OK.BackColor = System.Drawing.Color.FromArgb(CType(CType(228, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.BTN_OK.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.BTN_OK.ForeColor = System.Drawing.Color.Red
        Me.BTN_OK.Location = New System.Drawing.Point(501, 475)
        Me.BTN_OK.Name = "BTN_OK"
        Me.BTN_OK.Size = New System.Drawing.Size(144, 25)
        Me.BTN_OK.TabIndex = 4
        Me.BTN_OK.Text = "登録"
        Me.BTN_OK.UseVisualStyleBackColor = False
        '
        'BTN_CANCEL
        '
        Me.BTN_CANCEL.Location = New System.Drawing.Point(0, 0)
        Me.BTN_CANCEL.Name = "BTN_CANCEL"
        Me.BTN_CANCEL.Size = New System.Drawing.Size(0, 0)
        Me.BTN_CANCEL.TabIndex = 128
        Me.BTN_CANCEL.TabStop = False
        Me.BTN_CANCEL.Text = "Cancel"
        Me.BTN_CANCEL.UseVisualStyleBackColor = True
        '
        'dlgOption
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(238, Byte), Integer), CType(CType(238, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(650, 505)
        Me.Controls.Add(Me.Panel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "dlgOption"
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "シンプルなパスワード管理ツール２(設定)"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.PNL_TabPage1.ResumeLayout(False)
        Me.PNL_TabPage1.PerformLayout()
        Me.GRB_SHOW_DEFAULT.ResumeLayout(False)
        Me.GRB_SHOW_DEFAULT.PerformLayout()
        Me.GRB_DEF_PW_POLICY.ResumeLayout(False)
        Me.GRB_DEF_PW_POLICY.PerformLayout()
        CType(Me.NUD_PASS_KETASU, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GRB_DEF_EMAIL.ResumeLayout(False)
        Me.GRB_DEF_EMAIL.PerformLayout()
        Me.GRB_LOGIN.ResumeLayout(False)
        Me.GRB_LOGIN.PerformLayout()
        CType(Me.NUD_SECRET_MAX, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_SECRET_MIN, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_CLEAR_COPY_SEC, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage2.ResumeLayout(False)
        Me.PNL_TabPage2.ResumeLayout(False)
        CType(Me.DGV_JENRE, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage3.ResumeLayout(False)
        Me.PNL_TabPage3.ResumeLayout(False)
        CType(Me.DGV_ID_SYU, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage4.ResumeLayout(False)
        Me.PNL_TabPage4.ResumeLayout(False)
        Me.PNL_TabPage4.PerformLayout()
        Me.GRB_DUP_PASS.ResumeLayout(False)
        Me.GRB_DUP_PASS.PerformLayout()
        Me.PNL_GUIDE_BASE.ResumeLayout(False)
        Me.PNL_DupPassword.ResumeLayout(False)
        Me.PNL_DupPasswordNon.ResumeLayout(False)
        CType(Me.DGV_DupPassword, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage5.ResumeLayout(False)
        Me.PNL_TabPage5.ResumeLayout(False)
        Me.GRB_DEFAULT_JENRE.ResumeLayout(False)
        Me.GRB_DEFAULT_JENRE.PerformLayout()
        Me.GRB_CLOUD.ResumeLayout(False)
        Me.GRB_CLOUD.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.GRB_MIDASHI.ResumeLayout(False)
        Me.GRB_MIDASHI.PerformLayout()
        Me.GRB_BACKUP.ResumeLayout(False)
        Me.GRB_BACKUP.PerformLayout()
        Me.GRB_DATABASE.ResumeLayout(False)
        Me.GRB_DATABASE.PerformLayout()
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.TabPage6.ResumeLayout(False)
        Me.PNL_TabPage6.ResumeLayout(False)
        Me.PNL_TabPage6.PerformLayout()
        Me.PNL_GUIDE_BASE6.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
