Partial Class dlgEntryPassword
    Inherits System.Windows.Forms.Form

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(dlgEntryPassword))
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.MNU_DELETE = New System.Windows.Forms.ToolStripMenuItem()
        Me.MNU_HISTORY = New System.Windows.Forms.ToolStripMenuItem()
        Me.MNU_CHG_PASSWORD = New System.Windows.Forms.ToolStripMenuItem()
        Me.MNU_CANCEL_COPY = New System.Windows.Forms.ToolStripMenuItem()
        Me.MNU_ADD_JENRE = New System.Windows.Forms.ToolStripMenuItem()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.GRB_KANRI = New WinSimplePasswordManager.ColoredGroupBox2()
        Me.LBL_CURR_UPD = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.CHK_MEMO = New System.Windows.Forms.CheckBox()
        Me.CBO_UPD_INTERVAL = New System.Windows.Forms.ComboBox()
        Me.GRB_MEMO = New WinSimplePasswordManager.ColoredGroupBox2()
        Me.TXT_MEMO = New System.Windows.Forms.TextBox()
        Me.GRB_PW_POLICY = New WinSimplePasswordManager.ColoredGroupBox2()
        Me.NUD_PASS_KETASU_MAX = New System.Windows.Forms.NumericUpDown()
        Me.NUD_PASS_KETASU_MIN = New System.Windows.Forms.NumericUpDown()
        Me.TXT_PW_KIGOU = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.CBO_PASS_DIFF = New System.Windows.Forms.ComboBox()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.LBL_NEXT_UPD = New System.Windows.Forms.Label()
        Me.LBL_LAST_UPD = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.GRB_ACCOUNT = New WinSimplePasswordManager.ColoredGroupBox2()
        Me.GRB_PASSWORD = New WinSimplePasswordManager.ColoredGroupBox2()
        Me.CHK_CLOSE_PWCOPY = New System.Windows.Forms.CheckBox()
        Me.BTN_COPY_P_PASSWORD = New System.Windows.Forms.Button()
        Me.BTN_COPY_PASSWORD = New System.Windows.Forms.Button()
        Me.CHK_LOCAL_ACCOUNT = New System.Windows.Forms.CheckBox()
        Me.TXT_PASSWORD = New System.Windows.Forms.TextBox()
        Me.BTN_COPY_MAIL = New System.Windows.Forms.Button()
        Me.CHK_PASSWORD = New System.Windows.Forms.CheckBox()
        Me.LBL_PASSWORD = New System.Windows.Forms.Label()
        Me.CHK_P_PASSWORD = New System.Windows.Forms.CheckBox()
        Me.TXT_EMAIL = New System.Windows.Forms.TextBox()
        Me.LBL_P_PASSWORD = New System.Windows.Forms.Label()
        Me.TXT_P_PASSWORD = New System.Windows.Forms.TextBox()
        Me.LBL_EMAIL = New System.Windows.Forms.Label()
        Me.GRB_ACCOUNT_ID = New WinSimplePasswordManager.ColoredGroupBox2()
        Me.TXT_ACCOUNT_ID1 = New System.Windows.Forms.TextBox()
        Me.CBO_AC_JENRE1 = New System.Windows.Forms.ComboBox()
        Me.BTN_COPY_ID3 = New System.Windows.Forms.Button()
        Me.CBO_AC_JENRE2 = New System.Windows.Forms.ComboBox()
        Me.BTN_COPY_ID2 = New System.Windows.Forms.Button()
        Me.CBO_AC_JENRE3 = New System.Windows.Forms.ComboBox()
        Me.BTN_COPY_ID1 = New System.Windows.Forms.Button()
        Me.TXT_ACCOUNT_ID3 = New System.Windows.Forms.TextBox()
        Me.TXT_ACCOUNT_ID2 = New System.Windows.Forms.TextBox()
        Me.GRB_SITE = New WinSimplePasswordManager.ColoredGroupBox2()
        Me.NUD_SEQ2 = New System.Windows.Forms.NumericUpDown()
        Me.GRB_NAIYOU = New WinSimplePasswordManager.ColoredGroupBox2()
        Me.CHK_ENT_NAIYOU4 = New System.Windows.Forms.CheckBox()
        Me.CHK_ENT_NAIYOU1 = New System.Windows.Forms.CheckBox()
        Me.CHK_ENT_NAIYOU3 = New System.Windows.Forms.CheckBox()
        Me.CHK_ENT_NAIYOU6 = New System.Windows.Forms.CheckBox()
        Me.CHK_ENT_NAIYOU2 = New System.Windows.Forms.CheckBox()
        Me.CHK_ENT_NAIYOU5 = New System.Windows.Forms.CheckBox()
        Me.LBL_JENRE = New System.Windows.Forms.Label()
        Me.TXT_TITLE = New System.Windows.Forms.TextBox()
        Me.CBO_JENRE = New System.Windows.Forms.ComboBox()
        Me.BTN_GO_URL = New System.Windows.Forms.Button()
        Me.LBL_SEQ2 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.TXT_URL = New System.Windows.Forms.TextBox()
        Me.TXT_URL2 = New System.Windows.Forms.TextBox()
        Me.BTN_GO_URL2 = New System.Windows.Forms.Button()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.LBL_DELETED = New System.Windows.Forms.Label()
        Me.LBL_SEQ_ID_TITLE = New System.Windows.Forms.Label()
        Me.LBL_SEQ_ID = New System.Windows.Forms.Label()
        Me.BTN_OK = New System.Windows.Forms.Button()
        Me.BTN_CANCEL = New System.Windows.Forms.Button()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.STS_MODE = New System.Windows.Forms.ToolStripStatusLabel()
        Me.STS_GUIDE = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.MenuStrip1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.GRB_KANRI.SuspendLayout()
        Me.GRB_MEMO.SuspendLayout()
        Me.GRB_PW_POLICY.SuspendLayout()
        CType(Me.NUD_PASS_KETASU_MAX, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_PASS_KETASU_MIN, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GRB_ACCOUNT.SuspendLayout()
        Me.GRB_PASSWORD.SuspendLayout()
        Me.GRB_ACCOUNT_ID.SuspendLayout()
        Me.GRB_SITE.SuspendLayout()
        CType(Me.NUD_SEQ2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GRB_NAIYOU.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.BackColor = System.Drawing.Color.LightSteelBlue
        Me.MenuStrip1.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MNU_DELETE, Me.MNU_HISTORY, Me.MNU_CHG_PASSWORD, Me.MNU_CANCEL_COPY, Me.MNU_ADD_JENRE})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.ShowItemToolTips = True
        Me.MenuStrip1.Size = New System.Drawing.Size(670, 24)
        Me.MenuStrip1.TabIndex = 2
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'MNU_DELETE
        '
        Me.MNU_DELETE.ForeColor = System.Drawing.Color.Red
        Me.MNU_DELETE.Name = "MNU_DELETE"
        Me.MNU_DELETE.Size = New System.Drawing.Size(45, 20)
        Me.MNU_DELETE.Text = "削除"
        Me.MNU_DELETE.ToolTipText = "[削除]" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "このアカウント情報を削除します。"
        '
        'MNU_HISTORY
        '
        Me.MNU_HISTORY.Name = "MNU_HISTORY"
        Me.MNU_HISTORY.Size = New System.Drawing.Size(71, 20)
        Me.MNU_HISTORY.Text = "変更履歴"
        Me.MNU_HISTORY.ToolTipText = "[変更履歴]" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "変更履歴を表示します。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(パスワードは可視状態" &
    "になります)"
        '
        'MNU_CHG_PASSWORD
        '
        Me.MNU_CHG_PASSWORD.Name = "MNU_CHG_PASSWORD"
        Me.MNU_CHG_PASSWORD.Size = New System.Drawing.Size(129, 20)
        Me.MNU_CHG_PASSWORD.Text = "新規パスワード生成"
        Me.MNU_CHG_PASSWORD.ToolTipText = "[新規パスワード生成]" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "新規にパスワードを生成します。"
        '
        'MNU_CANCEL_COPY
        '
        Me.MNU_CANCEL_COPY.Name = "MNU_CANCEL_COPY"
        Me.MNU_CANCEL_COPY.Size = New System.Drawing.Size(120, 20)
        Me.MNU_CANCEL_COPY.Text = "コピーをキャンセル"
        Me.MNU_CANCEL_COPY.ToolTipText = "[コピーをキャンセル]" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "クリップボードを消去します。"
        '
        'MNU_ADD_JENRE
        '
        Me.MNU_ADD_JENRE.Name = "MNU_ADD_JENRE"
        Me.MNU_ADD_JENRE.Size = New System.Drawing.Size(71, 20)
        Me.MNU_ADD_JENRE.Text = "分類設定"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.GRB_KANRI)
        Me.Panel1.Controls.Add(Me.GRB_ACCOUNT)
        Me.Panel1.Controls.Add(Me.GRB_SITE)
        Me.Panel1.Controls.Add(Me.LBL_DELETED)
        Me.Panel1.Controls.Add(Me.LBL_SEQ_ID_TITLE)
        Me.Panel1.Controls.Add(Me.LBL_SEQ_ID)
        Me.Panel1.Controls.Add(Me.BTN_OK)
        Me.Panel1.Controls.Add(Me.BTN_CANCEL)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(0, 24)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(670, 625)
        Me.Panel1.TabIndex = 0
        '
        'GRB_KANRI
        '
        Me.GRB_KANRI.BorderColor = System.Drawing.SystemColors.AppWorkspace
        Me.GRB_KANRI.Controls.Add(Me.LBL_CURR_UPD)
        Me.GRB_KANRI.Controls.Add(Me.Label19)
        Me.GRB_KANRI.Controls.Add(Me.CHK_MEMO)
        Me.GRB_KANRI.Controls.Add(Me.CBO_UPD_INTERVAL)
        Me.GRB_KANRI.Controls.Add(Me.GRB_MEMO)
        Me.GRB_KANRI.Controls.Add(Me.GRB_PW_POLICY)
        Me.GRB_KANRI.Controls.Add(Me.LBL_NEXT_UPD)
        Me.GRB_KANRI.Controls.Add(Me.LBL_LAST_UPD)
        Me.GRB_KANRI.Controls.Add(Me.Label20)
        Me.GRB_KANRI.Controls.Add(Me.Label22)
        Me.GRB_KANRI.Controls.Add(Me.Label21)
        Me.GRB_KANRI.Location = New System.Drawing.Point(6, 421)
        Me.GRB_KANRI.Name = "GRB_KANRI"
        Me.GRB_KANRI.Padding = New System.Windows.Forms.Padding(0, 6, 0, 0)
        Me.GRB_KANRI.Size = New System.Drawing.Size(657, 169)
        Me.GRB_KANRI.TabIndex = 2
        Me.GRB_KANRI.TitleFont = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.GRB_KANRI.TitleForeColor = System.Drawing.Color.Purple
        Me.GRB_KANRI.TitleText = "パスワード変更管理／メモ"
        '
        'LBL_CURR_UPD
        '
        Me.LBL_CURR_UPD.BackColor = System.Drawing.Color.LightYellow
        Me.LBL_CURR_UPD.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LBL_CURR_UPD.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LBL_CURR_UPD.ForeColor = System.Drawing.Color.Blue
        Me.LBL_CURR_UPD.Location = New System.Drawing.Point(106, 14)
        Me.LBL_CURR_UPD.Name = "LBL_CURR_UPD"
        Me.LBL_CURR_UPD.Size = New System.Drawing.Size(85, 20)
        Me.LBL_CURR_UPD.TabIndex = 124
        Me.LBL_CURR_UPD.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label19.ForeColor = System.Drawing.Color.Green
        Me.Label19.Location = New System.Drawing.Point(9, 18)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(95, 12)
        Me.Label19.TabIndex = 123
        Me.Label19.Text = "パスワード変更日"
        '
        'CHK_MEMO
        '
        Me.CHK_MEMO.AutoSize = True
        Me.CHK_MEMO.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.CHK_MEMO.ForeColor = System.Drawing.Color.Green
        Me.CHK_MEMO.Location = New System.Drawing.Point(53, 93)
        Me.CHK_MEMO.Name = "CHK_MEMO"
        Me.CHK_MEMO.Size = New System.Drawing.Size(144, 16)
        Me.CHK_MEMO.TabIndex = 2
        Me.CHK_MEMO.TabStop = False
        Me.CHK_MEMO.Text = "マスクしないで表示する"
        Me.CHK_MEMO.UseVisualStyleBackColor = True
        '
        'CBO_UPD_INTERVAL
        '
        Me.CBO_UPD_INTERVAL.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.CBO_UPD_INTERVAL.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CBO_UPD_INTERVAL.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.CBO_UPD_INTERVAL.FormattingEnabled = True
        Me.CBO_UPD_INTERVAL.Items.AddRange(New Object() {"(不定期又は固定)", "１週間ごと", "２週間ごと", "１ヶ月ごと", "２ヶ月ごと", "３ヶ月ごと", "６ヶ月ごと", "１年ごと", "２年ごと", "３年ごと"})
        Me.CBO_UPD_INTERVAL.Location = New System.Drawing.Point(511, 12)
        Me.CBO_UPD_INTERVAL.Name = "CBO_UPD_INTERVAL"
        Me.CBO_UPD_INTERVAL.Size = New System.Drawing.Size(138, 21)
        Me.CBO_UPD_INTERVAL.TabIndex = 1
        '
        'GRB_MEMO
        '
        Me.GRB_MEMO.BorderColor = System.Drawing.SystemColors.AppWorkspace
        Me.GRB_MEMO.Controls.Add(Me.TXT_MEMO)
        Me.GRB_MEMO.Location = New System.Drawing.Point(6, 91)
        Me.GRB_MEMO.Name = "GRB_MEMO"
        Me.GRB_MEMO.Padding = New System.Windows.Forms.Padding(0, 6, 0, 0)
        Me.GRB_MEMO.Size = New System.Drawing.Size(643, 72)
        Me.GRB_MEMO.TabIndex = 3
        Me.GRB_MEMO.TitleFont = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.GRB_MEMO.TitleForeColor = System.Drawing.Color.Blue
        Me.GRB_MEMO.TitleText = "メモ"
        '
        'TXT_MEMO
        '
        Me.TXT_MEMO.AcceptsReturn = True
        Me.TXT_MEMO.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TXT_MEMO.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.TXT_MEMO.Location = New System.Drawing.Point(6, 19)
        Me.TXT_MEMO.Multiline = True
        Me.TXT_MEMO.Name = "TXT_MEMO"
        Me.TXT_MEMO.PasswordChar = Global.Microsoft.VisualBasic.ChrW(9679)
        Me.TXT_MEMO.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TXT_MEMO.Size = New System.Drawing.Size(631, 46)
        Me.TXT_MEMO.TabIndex = 0
        '
        'GRB_PW_POLICY
        '
        Me.GRB_PW_POLICY.BorderColor = System.Drawing.SystemColors.AppWorkspace
        Me.GRB_PW_POLICY.Controls.Add(Me.NUD_PASS_KETASU_MAX)
        Me.GRB_PW_POLICY.Controls.Add(Me.NUD_PASS_KETASU_MIN)
        Me.GRB_PW_POLICY.Controls.Add(Me.TXT_PW_KIGOU)
        Me.GRB_PW_POLICY.Controls.Add(Me.Label2)
        Me.GRB_PW_POLICY.Controls.Add(Me.Label3)
        Me.GRB_PW_POLICY.Controls.Add(Me.Label32)
        Me.GRB_PW_POLICY.Controls.Add(Me.CBO_PASS_DIFF)
        Me.GRB_PW_POLICY.Controls.Add(Me.Label31)
        Me.GRB_PW_POLICY.Location = New System.Drawing.Point(6, 40)
        Me.GRB_PW_POLICY.Name = "GRB_PW_POLICY"
        Me.GRB_PW_POLICY.Padding = New System.Windows.Forms.Padding(0, 6, 0, 0)
        Me.GRB_PW_POLICY.Size = New System.Drawing.Size(643, 44)
        Me.GRB_PW_POLICY.TabIndex = 1
        Me.GRB_PW_POLICY.TitleFont = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.GRB_PW_POLICY.TitleForeColor = System.Drawing.Color.Blue
        Me.GRB_PW_POLICY.TitleText = "パスワードポリシー(パスワード生成時の条件)"
        '
        'NUD_PASS_KETASU_MAX
        '
        Me.NUD_PASS_KETASU_MAX.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.NUD_PASS_KETASU_MAX.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.NUD_PASS_KETASU_MAX.Location = New System.Drawing.Point(97, 17)
        Me.NUD_PASS_KETASU_MAX.Maximum = New Decimal(New Integer() {50, 0, 0, 0})
        Me.NUD_PASS_KETASU_MAX.Minimum = New Decimal(New Integer() {3, 0, 0, 0})
        Me.NUD_PASS_KETASU_MAX.Name = "NUD_PASS_KETASU_MAX"
        Me.NUD_PASS_KETASU_MAX.Size = New System.Drawing.Size(38, 20)
        Me.NUD_PASS_KETASU_MAX.TabIndex = 1
        Me.NUD_PASS_KETASU_MAX.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.NUD_PASS_KETASU_MAX, "パスワードの最大桁数を指定します。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "ログオンする先で使用できる最大桁数に" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "近い方が良いでしょう。")
        Me.NUD_PASS_KETASU_MAX.Value = New Decimal(New Integer() {20, 0, 0, 0})
        '
        'NUD_PASS_KETASU_MIN
        '
        Me.NUD_PASS_KETASU_MIN.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.NUD_PASS_KETASU_MIN.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.NUD_PASS_KETASU_MIN.Location = New System.Drawing.Point(39, 17)
        Me.NUD_PASS_KETASU_MIN.Maximum = New Decimal(New Integer() {50, 0, 0, 0})
        Me.NUD_PASS_KETASU_MIN.Minimum = New Decimal(New Integer() {3, 0, 0, 0})
        Me.NUD_PASS_KETASU_MIN.Name = "NUD_PASS_KETASU_MIN"
        Me.NUD_PASS_KETASU_MIN.Size = New System.Drawing.Size(38, 20)
        Me.NUD_PASS_KETASU_MIN.TabIndex = 0
        Me.NUD_PASS_KETASU_MIN.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.NUD_PASS_KETASU_MIN, "パスワードの最小桁数を指定します。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "ログオンする先で使用できる最大桁数に" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "近い方が良いでしょう。")
        Me.NUD_PASS_KETASU_MIN.Value = New Decimal(New Integer() {20, 0, 0, 0})
        '
        'TXT_PW_KIGOU
        '
        Me.TXT_PW_KIGOU.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TXT_PW_KIGOU.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.TXT_PW_KIGOU.Location = New System.Drawing.Point(476, 17)
        Me.TXT_PW_KIGOU.MaxLength = 100
        Me.TXT_PW_KIGOU.Name = "TXT_PW_KIGOU"
        Me.TXT_PW_KIGOU.Size = New System.Drawing.Size(162, 20)
        Me.TXT_PW_KIGOU.TabIndex = 3
        Me.ToolTip1.SetToolTip(Me.TXT_PW_KIGOU, "パスワードに記号が使用できる場合の記号に使える文字種を指定します。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "ログオンする先の仕組" &
        "みで指定がある場合はその指定をここに設定します。")
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Green
        Me.Label2.Location = New System.Drawing.Point(79, 21)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(17, 12)
        Me.Label2.TabIndex = 133
        Me.Label2.Text = "～"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Green
        Me.Label3.Location = New System.Drawing.Point(445, 21)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(29, 12)
        Me.Label3.TabIndex = 132
        Me.Label3.Text = "記号"
        Me.ToolTip1.SetToolTip(Me.Label3, "記号で使用できる文字種")
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label32.ForeColor = System.Drawing.Color.Green
        Me.Label32.Location = New System.Drawing.Point(8, 21)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(29, 12)
        Me.Label32.TabIndex = 130
        Me.Label32.Text = "桁数"
        Me.ToolTip1.SetToolTip(Me.Label32, "パスワード桁数")
        '
        'CBO_PASS_DIFF
        '
        Me.CBO_PASS_DIFF.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CBO_PASS_DIFF.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.CBO_PASS_DIFF.FormattingEnabled = True
        Me.CBO_PASS_DIFF.Items.AddRange(New Object() {"英小文字のみ", "英小文字・数字", "英小文字・大文字", "英小文字・大文字・数字", "英小文字・数字・記号", "英小文字・大文字・記号", "英小文字・大文字・数字・記号", "英大文字のみ", "英大文字・数字 の混在", "英" &
            "大文字・数字・記号の混在", "数字のみ", "全ての文字(自動生成無)"})
        Me.CBO_PASS_DIFF.Location = New System.Drawing.Point(187, 17)
        Me.CBO_PASS_DIFF.Name = "CBO_PASS_DIFF"
        Me.CBO_PASS_DIFF.Size = New System.Drawing.Size(246, 21)
        Me.CBO_PASS_DIFF.TabIndex = 2
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label31.ForeColor = System.Drawing.Color.Green
        Me.Label31.Location = New System.Drawing.Point(144, 21)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(41, 12)
        Me.Label31.TabIndex = 131
        Me.Label31.Text = "難易度"
        Me.ToolTip1.SetToolTip(Me.Label31, "パスワードの難易度")
        '
        'LBL_NEXT_UPD
        '
        Me.LBL_NEXT_UPD.BackColor = System.Drawing.Color.LightYellow
        Me.LBL_NEXT_UPD.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LBL_NEXT_UPD.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LBL_NEXT_UPD.ForeColor = System.Drawing.Color.Blue
        Me.LBL_NEXT_UPD.Location = New System.Drawing.Point(361, 13)
        Me.LBL_NEXT_UPD.Name = "LBL_NEXT_UPD"
        Me.LBL_NEXT_UPD.Size = New System.Drawing.Size(85, 20)
        Me.LBL_NEXT_UPD.TabIndex = 122
        Me.LBL_NEXT_UPD.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LBL_LAST_UPD
        '
        Me.LBL_LAST_UPD.BackColor = System.Drawing.Color.LightYellow
        Me.LBL_LAST_UPD.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LBL_LAST_UPD.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LBL_LAST_UPD.ForeColor = System.Drawing.Color.Blue
        Me.LBL_LAST_UPD.Location = New System.Drawing.Point(233, 14)
        Me.LBL_LAST_UPD.Name = "LBL_LAST_UPD"
        Me.LBL_LAST_UPD.Size = New System.Drawing.Size(85, 20)
        Me.LBL_LAST_UPD.TabIndex = 121
        Me.LBL_LAST_UPD.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label20.ForeColor = System.Drawing.Color.Green
        Me.Label20.Location = New System.Drawing.Point(456, 17)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(53, 12)
        Me.Label20.TabIndex = 108
        Me.Label20.Text = "変更間隔"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label22.ForeColor = System.Drawing.Color.Green
        Me.Label22.Location = New System.Drawing.Point(202, 18)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(29, 12)
        Me.Label22.TabIndex = 106
        Me.Label22.Text = "前回"
        Me.ToolTip1.SetToolTip(Me.Label22, "前回変更日")
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label21.ForeColor = System.Drawing.Color.Green
        Me.Label21.Location = New System.Drawing.Point(329, 18)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(29, 12)
        Me.Label21.TabIndex = 107
        Me.Label21.Text = "次回"
        Me.ToolTip1.SetToolTip(Me.Label21, "次回変更予定日")
        '
        'GRB_ACCOUNT
        '
        Me.GRB_ACCOUNT.BorderColor = System.Drawing.SystemColors.AppWorkspace
        Me.GRB_ACCOUNT.Controls.Add(Me.GRB_PASSWORD)
        Me.GRB_ACCOUNT.Controls.Add(Me.GRB_ACCOUNT_ID)
        Me.GRB_ACCOUNT.Location = New System.Drawing.Point(6, 168)
        Me.GRB_ACCOUNT.Name = "GRB_ACCOUNT"
        Me.GRB_ACCOUNT.Padding = New System.Windows.Forms.Padding(0, 6, 0, 0)
        Me.GRB_ACCOUNT.Size = New System.Drawing.Size(657, 247)
        Me.GRB_ACCOUNT.TabIndex = 1
        Me.GRB_ACCOUNT.TitleFont = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.GRB_ACCOUNT.TitleForeColor = System.Drawing.Color.Purple
        Me.GRB_ACCOUNT.TitleText = "アカウント情報"
        '
        'GRB_PASSWORD
        '
        Me.GRB_PASSWORD.BorderColor = System.Drawing.SystemColors.AppWorkspace
        Me.GRB_PASSWORD.Controls.Add(Me.CHK_CLOSE_PWCOPY)
        Me.GRB_PASSWORD.Controls.Add(Me.BTN_COPY_P_PASSWORD)
        Me.GRB_PASSWORD.Controls.Add(Me.BTN_COPY_PASSWORD)
        Me.GRB_PASSWORD.Controls.Add(Me.CHK_LOCAL_ACCOUNT)
        Me.GRB_PASSWORD.Controls.Add(Me.TXT_PASSWORD)
        Me.GRB_PASSWORD.Controls.Add(Me.BTN_COPY_MAIL)
        Me.GRB_PASSWORD.Controls.Add(Me.CHK_PASSWORD)
        Me.GRB_PASSWORD.Controls.Add(Me.LBL_PASSWORD)
        Me.GRB_PASSWORD.Controls.Add(Me.CHK_P_PASSWORD)
        Me.GRB_PASSWORD.Controls.Add(Me.TXT_EMAIL)
        Me.GRB_PASSWORD.Controls.Add(Me.LBL_P_PASSWORD)
        Me.GRB_PASSWORD.Controls.Add(Me.TXT_P_PASSWORD)
        Me.GRB_PASSWORD.Controls.Add(Me.LBL_EMAIL)
        Me.GRB_PASSWORD.Location = New System.Drawing.Point(6, 115)
        Me.GRB_PASSWORD.Name = "GRB_PASSWORD"
        Me.GRB_PASSWORD.Padding = New System.Windows.Forms.Padding(0, 6, 0, 0)
        Me.GRB_PASSWORD.Size = New System.Drawing.Size(643, 126)
        Me.GRB_PASSWORD.TabIndex = 1
        Me.GRB_PASSWORD.TitleFont = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.GRB_PASSWORD.TitleForeColor = System.Drawing.Color.Blue
        Me.GRB_PASSWORD.TitleText = "パスワード、登録メールアドレス"
        '
        'CHK_CLOSE_PWCOPY
        '
        Me.CHK_CLOSE_PWCOPY.AutoSize = True
        Me.CHK_CLOSE_PWCOPY.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.CHK_CLOSE_PWCOPY.ForeColor = System.Drawing.Color.Blue
        Me.CHK_CLOSE_PWCOPY.Location = New System.Drawing.Point(130, 107)
        Me.CHK_CLOSE_PWCOPY.Name = "CHK_CLOSE_PWCOPY"
        Me.CHK_CLOSE_PWCOPY.Size = New System.Drawing.Size(406, 16)
        Me.CHK_CLOSE_PWCOPY.TabIndex = 9
        Me.CHK_CLOSE_PWCOPY.TabStop = False
        Me.CHK_CLOSE_PWCOPY.Text = "パスワードのコピー後にクリア指定秒数が経過したらコピーフォームを閉じる"
        Me.CHK_CLOSE_PWCOPY.UseVisualStyleBackColor = True
        '
        'BTN_COPY_P_PASSWORD
        '
        Me.BTN_COPY_P_PASSWORD.BackColor = System.Drawing.Color.FromArgb(CType(CType(218, Byte), Integer), CType(CType(218, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.BTN_COPY_P_PASSWORD.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.BTN_COPY_P_PASSWORD.ForeColor = System.Drawing.Color.Green
        Me.BTN_COPY_P_PASSWORD.Location = New System.Drawing.Point(529, 39)
        Me.BTN_COPY_P_PASSWORD.Name = "BTN_COPY_P_PASSWORD"
        Me.BTN_COPY_P_PASSWORD.Size = New System.Drawing.Size(110, 22)
        Me.BTN_COPY_P_PASSWORD.TabIndex = 5
        Me.BTN_COPY_P_PASSWORD.TabStop = False
        Me.BTN_COPY_P_PASSWORD.Tag = "5"
        Me.BTN_COPY_P_PASSWORD.Text = "⇒コピー(&Z)"
        Me.BTN_COPY_P_PASSWORD.UseVisualStyleBackColor = False
        '
        'BTN_COPY_PASSWORD
        '
        Me.BTN_COPY_PASSWORD.BackColor = System.Drawing.Color.FromArgb(CType(CType(218, Byte), Integer), CType(CType(218, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.BTN_COPY_PASSWORD.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.BTN_COPY_PASSWORD.ForeColor = System.Drawing.Color.Red
        Me.BTN_COPY_PASSWORD.Location = New System.Drawing.Point(529, 15)
        Me.BTN_COPY_PASSWORD.Name = "BTN_COPY_PASSWORD"
        Me.BTN_COPY_PASSWORD.Size = New System.Drawing.Size(110, 22)
        Me.BTN_COPY_PASSWORD.TabIndex = 2
        Me.BTN_COPY_PASSWORD.TabStop = False
        Me.BTN_COPY_PASSWORD.Tag = "4"
        Me.BTN_COPY_PASSWORD.Text = "⇒コピー(&P)"
        Me.BTN_COPY_PASSWORD.UseVisualStyleBackColor = False
        '
        'CHK_LOCAL_ACCOUNT
        '
        Me.CHK_LOCAL_ACCOUNT.AutoSize = True
        Me.CHK_LOCAL_ACCOUNT.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.CHK_LOCAL_ACCOUNT.ForeColor = System.Drawing.Color.Blue
        Me.CHK_LOCAL_ACCOUNT.Location = New System.Drawing.Point(130, 88)
        Me.CHK_LOCAL_ACCOUNT.Name = "CHK_LOCAL_ACCOUNT"
        Me.CHK_LOCAL_ACCOUNT.Size = New System.Drawing.Size(485, 16)
        Me.CHK_LOCAL_ACCOUNT.TabIndex = 8
        Me.CHK_LOCAL_ACCOUNT.TabStop = False
        Me.CHK_LOCAL_ACCOUNT.Text = "このアカウントはイントラネット内等のローカルアカウントなので「使い回し」判定を行なわない"
        Me.CHK_LOCAL_ACCOUNT.UseVisualStyleBackColor = True
        '
        'TXT_PASSWORD
        '
        Me.TXT_PASSWORD.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TXT_PASSWORD.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.TXT_PASSWORD.Location = New System.Drawing.Point(129, 17)
        Me.TXT_PASSWORD.MaxLength = 32
        Me.TXT_PASSWORD.Name = "TXT_PASSWORD"
        Me.TXT_PASSWORD.PasswordChar = Global.Microsoft.VisualBasic.ChrW(9679)
        Me.TXT_PASSWORD.Size = New System.Drawing.Size(319, 20)
        Me.TXT_PASSWORD.TabIndex = 0
        '
        'BTN_COPY_MAIL
        '
        Me.BTN_COPY_MAIL.BackColor = System.Drawing.Color.FromArgb(CType(CType(218, Byte), Integer), CType(CType(218, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.BTN_COPY_MAIL.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.BTN_COPY_MAIL.ForeColor = System.Drawing.Color.Blue
        Me.BTN_COPY_MAIL.Location = New System.Drawing.Point(529, 64)
        Me.BTN_COPY_MAIL.Name = "BTN_COPY_MAIL"
        Me.BTN_COPY_MAIL.Size = New System.Drawing.Size(110, 22)
        Me.BTN_COPY_MAIL.TabIndex = 7
        Me.BTN_COPY_MAIL.TabStop = False
        Me.BTN_COPY_MAIL.Tag = "0"
        Me.BTN_COPY_MAIL.Text = "⇒コピー(&A)"
        Me.BTN_COPY_MAIL.UseVisualStyleBackColor = False
        '
        'CHK_PASSWORD
        '
        Me.CHK_PASSWORD.AutoSize = True
        Me.CHK_PASSWORD.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.CHK_PASSWORD.ForeColor = System.Drawing.Color.Green
        Me.CHK_PASSWORD.Location = New System.Drawing.Point(452, 19)
        Me.CHK_PASSWORD.Name = "CHK_PASSWORD"
        Me.CHK_PASSWORD.Size = New System.Drawing.Size(79, 16)
        Me.CHK_PASSWORD.TabIndex = 1
        Me.CHK_PASSWORD.TabStop = False
        Me.CHK_PASSWORD.Text = "マスクしない"
        Me.CHK_PASSWORD.UseVisualStyleBackColor = True
        '
        'LBL_PASSWORD
        '
        Me.LBL_PASSWORD.AutoSize = True
        Me.LBL_PASSWORD.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LBL_PASSWORD.ForeColor = System.Drawing.Color.Red
        Me.LBL_PASSWORD.Location = New System.Drawing.Point(63, 21)
        Me.LBL_PASSWORD.Name = "LBL_PASSWORD"
        Me.LBL_PASSWORD.Size = New System.Drawing.Size(64, 12)
        Me.LBL_PASSWORD.TabIndex = 122
        Me.LBL_PASSWORD.Text = "パスワード"
        '
        'CHK_P_PASSWORD
        '
        Me.CHK_P_PASSWORD.AutoSize = True
        Me.CHK_P_PASSWORD.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.CHK_P_PASSWORD.ForeColor = System.Drawing.Color.Green
        Me.CHK_P_PASSWORD.Location = New System.Drawing.Point(452, 43)
        Me.CHK_P_PASSWORD.Name = "CHK_P_PASSWORD"
        Me.CHK_P_PASSWORD.Size = New System.Drawing.Size(79, 16)
        Me.CHK_P_PASSWORD.TabIndex = 4
        Me.CHK_P_PASSWORD.TabStop = False
        Me.CHK_P_PASSWORD.Text = "マスクしない"
        Me.CHK_P_PASSWORD.UseVisualStyleBackColor = True
        '
        'TXT_EMAIL
        '
        Me.TXT_EMAIL.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TXT_EMAIL.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.TXT_EMAIL.Location = New System.Drawing.Point(129, 65)
        Me.TXT_EMAIL.MaxLength = 100
        Me.TXT_EMAIL.Name = "TXT_EMAIL"
        Me.TXT_EMAIL.Size = New System.Drawing.Size(400, 20)
        Me.TXT_EMAIL.TabIndex = 6
        '
        'LBL_P_PASSWORD
        '
        Me.LBL_P_PASSWORD.AutoSize = True
        Me.LBL_P_PASSWORD.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LBL_P_PASSWORD.ForeColor = System.Drawing.Color.Green
        Me.LBL_P_PASSWORD.Location = New System.Drawing.Point(44, 45)
        Me.LBL_P_PASSWORD.Name = "LBL_P_PASSWORD"
        Me.LBL_P_PASSWORD.Size = New System.Drawing.Size(83, 12)
        Me.LBL_P_PASSWORD.TabIndex = 125
        Me.LBL_P_PASSWORD.Text = "前回パスワード"
        '
        'TXT_P_PASSWORD
        '
        Me.TXT_P_PASSWORD.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.TXT_P_PASSWORD.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TXT_P_PASSWORD.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.TXT_P_PASSWORD.Location = New System.Drawing.Point(129, 41)
        Me.TXT_P_PASSWORD.MaxLength = 32
        Me.TXT_P_PASSWORD.Name = "TXT_P_PASSWORD"
        Me.TXT_P_PASSWORD.PasswordChar = Global.Microsoft.VisualBasic.ChrW(9679)
        Me.TXT_P_PASSWORD.ReadOnly = True
        Me.TXT_P_PASSWORD.Size = New System.Drawing.Size(319, 20)
        Me.TXT_P_PASSWORD.TabIndex = 3
        Me.TXT_P_PASSWORD.TabStop = False
        '
        'LBL_EMAIL
        '
        Me.LBL_EMAIL.AutoSize = True
        Me.LBL_EMAIL.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LBL_EMAIL.ForeColor = System.Drawing.Color.Green
        Me.LBL_EMAIL.Location = New System.Drawing.Point(25, 69)
        Me.LBL_EMAIL.Name = "LBL_EMAIL"
        Me.LBL_EMAIL.Size = New System.Drawing.Size(102, 12)
        Me.LBL_EMAIL.TabIndex = 119
        Me.LBL_EMAIL.Text = "登録メールアドレス"
        '
        'GRB_ACCOUNT_ID
        '
        Me.GRB_ACCOUNT_ID.BorderColor = System.Drawing.SystemColors.AppWorkspace
        Me.GRB_ACCOUNT_ID.Controls.Add(Me.TXT_ACCOUNT_ID1)
        Me.GRB_ACCOUNT_ID.Controls.Add(Me.CBO_AC_JENRE1)
        Me.GRB_ACCOUNT_ID.Controls.Add(Me.BTN_COPY_ID3)
        Me.GRB_ACCOUNT_ID.Controls.Add(Me.CBO_AC_JENRE2)
        Me.GRB_ACCOUNT_ID.Controls.Add(Me.BTN_COPY_ID2)
        Me.GRB_ACCOUNT_ID.Controls.Add(Me.CBO_AC_JENRE3)
        Me.GRB_ACCOUNT_ID.Controls.Add(Me.BTN_COPY_ID1)
        Me.GRB_ACCOUNT_ID.Controls.Add(Me.TXT_ACCOUNT_ID3)
        Me.GRB_ACCOUNT_ID.Controls.Add(Me.TXT_ACCOUNT_ID2)
        Me.GRB_ACCOUNT_ID.Location = New System.Drawing.Point(6, 17)
        Me.GRB_ACCOUNT_ID.Name = "GRB_ACCOUNT_ID"
        Me.GRB_ACCOUNT_ID.Padding = New System.Windows.Forms.Padding(0, 6, 0, 0)
        Me.GRB_ACCOUNT_ID.Size = New System.Drawing.Size(643, 91)
        Me.GRB_ACCOUNT_ID.TabIndex = 0
        Me.GRB_ACCOUNT_ID.TitleFont = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.GRB_ACCOUNT_ID.TitleForeColor = System.Drawing.Color.Blue
        Me.GRB_ACCOUNT_ID.TitleText = "アカウントID、口座番号等"
        '
        'TXT_ACCOUNT_ID1
        '
        Me.TXT_ACCOUNT_ID1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TXT_ACCOUNT_ID1.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.TXT_ACCOUNT_ID1.Location = New System.Drawing.Point(129, 17)
        Me.TXT_ACCOUNT_ID1.MaxLength = 100
        Me.TXT_ACCOUNT_ID1.Name = "TXT_ACCOUNT_ID1"
        Me.TXT_ACCOUNT_ID1.Size = New System.Drawing.Size(400, 20)
        Me.TXT_ACCOUNT_ID1.TabIndex = 1
        '
        'CBO_AC_JENRE1
        '
        Me.CBO_AC_JENRE1.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.CBO_AC_JENRE1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CBO_AC_JENRE1.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.CBO_AC_JENRE1.FormattingEnabled = True
        Me.CBO_AC_JENRE1.Location = New System.Drawing.Point(6, 17)
        Me.CBO_AC_JENRE1.Name = "CBO_AC_JENRE1"
        Me.CBO_AC_JENRE1.Size = New System.Drawing.Size(121, 21)
        Me.CBO_AC_JENRE1.TabIndex = 0
        '
        'BTN_COPY_ID3
        '
        Me.BTN_COPY_ID3.BackColor = System.Drawing.Color.FromArgb(CType(CType(218, Byte), Integer), CType(CType(218, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.BTN_COPY_ID3.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.BTN_COPY_ID3.ForeColor = System.Drawing.Color.Blue
        Me.BTN_COPY_ID3.Location = New System.Drawing.Point(529, 64)
        Me.BTN_COPY_ID3.Name = "BTN_COPY_ID3"
        Me.BTN_COPY_ID3.Size = New System.Drawing.Size(110, 22)
        Me.BTN_COPY_ID3.TabIndex = 8
        Me.BTN_COPY_ID3.TabStop = False
        Me.BTN_COPY_ID3.Tag = "3"
        Me.BTN_COPY_ID3.Text = "⇒コピー(&3)"
        Me.BTN_COPY_ID3.UseVisualStyleBackColor = False
        '
        'CBO_AC_JENRE2
        '
        Me.CBO_AC_JENRE2.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.CBO_AC_JENRE2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CBO_AC_JENRE2.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.CBO_AC_JENRE2.FormattingEnabled = True
        Me.CBO_AC_JENRE2.Location = New System.Drawing.Point(6, 41)
        Me.CBO_AC_JENRE2.Name = "CBO_AC_JENRE2"
        Me.CBO_AC_JENRE2.Size = New System.Drawing.Size(121, 21)
        Me.CBO_AC_JENRE2.TabIndex = 3
        '
        'BTN_COPY_ID2
        '
        Me.BTN_COPY_ID2.BackColor = System.Drawing.Color.FromArgb(CType(CType(218, Byte), Integer), CType(CType(218, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.BTN_COPY_ID2.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.BTN_COPY_ID2.ForeColor = System.Drawing.Color.Blue
        Me.BTN_COPY_ID2.Location = New System.Drawing.Point(529, 40)
        Me.BTN_COPY_ID2.Name = "BTN_COPY_ID2"
        Me.BTN_COPY_ID2.Size = New System.Drawing.Size(110, 22)
        Me.BTN_COPY_ID2.TabIndex = 5
        Me.BTN_COPY_ID2.TabStop = False
        Me.BTN_COPY_ID2.Tag = "2"
        Me.BTN_COPY_ID2.Text = "⇒コピー(&2)"
        Me.BTN_COPY_ID2.UseVisualStyleBackColor = False
        '
        'CBO_AC_JENRE3
        '
        Me.CBO_AC_JENRE3.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.CBO_AC_JENRE3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CBO_AC_JENRE3.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.CBO_AC_JENRE3.FormattingEnabled = True
        Me.CBO_AC_JENRE3.Location = New System.Drawing.Point(6, 65)
        Me.CBO_AC_JENRE3.Name = "CBO_AC_JENRE3"
        Me.CBO_AC_JENRE3.Size = New System.Drawing.Size(121, 21)
        Me.CBO_AC_JENRE3.TabIndex = 6
        '
        'BTN_COPY_ID1
        '
        Me.BTN_COPY_ID1.BackColor = System.Drawing.Color.FromArgb(CType(CType(218, Byte), Integer), CType(CType(218, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.BTN_COPY_ID1.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.BTN_COPY_ID1.ForeColor = System.Drawing.Color.Blue
        Me.BTN_COPY_ID1.Location = New System.Drawing.Point(529, 16)
        Me.BTN_COPY_ID1.Name = "BTN_COPY_ID1"
        Me.BTN_COPY_ID1.Size = New System.Drawing.Size(110, 22)
        Me.BTN_COPY_ID1.TabIndex = 2
        Me.BTN_COPY_ID1.TabStop = False
        Me.BTN_COPY_ID1.Tag = "1"
        Me.BTN_COPY_ID1.Text = "⇒コピー(&1)"
        Me.BTN_COPY_ID1.UseVisualStyleBackColor = False
        '
        'TXT_ACCOUNT_ID3
        '
        Me.TXT_ACCOUNT_ID3.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TXT_ACCOUNT_ID3.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.TXT_ACCOUNT_ID3.Location = New System.Drawing.Point(129, 65)
        Me.TXT_ACCOUNT_ID3.MaxLength = 100
        Me.TXT_ACCOUNT_ID3.Name = "TXT_ACCOUNT_ID3"
        Me.TXT_ACCOUNT_ID3.Size = New System.Drawing.Size(400, 20)
        Me.TXT_ACCOUNT_ID3.TabIndex = 7
        '
        'TXT_ACCOUNT_ID2
        '
        Me.TXT_ACCOUNT_ID2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TXT_ACCOUNT_ID2.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.TXT_ACCOUNT_ID2.Location = New System.Drawing.Point(129, 41)
        Me.TXT_ACCOUNT_ID2.MaxLength = 100
        Me.TXT_ACCOUNT_ID2.Name = "TXT_ACCOUNT_ID2"
        Me.TXT_ACCOUNT_ID2.Size = New System.Drawing.Size(400, 20)
        Me.TXT_ACCOUNT_ID2.TabIndex = 4
        '
        'GRB_SITE
        '
        Me.GRB_SITE.BorderColor = System.Drawing.SystemColors.AppWorkspace
        Me.GRB_SITE.Controls.Add(Me.NUD_SEQ2)
        Me.GRB_SITE.Controls.Add(Me.GRB_NAIYOU)
        Me.GRB_SITE.Controls.Add(Me.LBL_JENRE)
        Me.GRB_SITE.Controls.Add(Me.TXT_TITLE)
        Me.GRB_SITE.Controls.Add(Me.CBO_JENRE)
        Me.GRB_SITE.Controls.Add(Me.BTN_GO_URL)
        Me.GRB_SITE.Controls.Add(Me.LBL_SEQ2)
        Me.GRB_SITE.Controls.Add(Me.Label25)
        Me.GRB_SITE.Controls.Add(Me.TXT_URL)
        Me.GRB_SITE.Controls.Add(Me.TXT_URL2)
        Me.GRB_SITE.Controls.Add(Me.BTN_GO_URL2)
        Me.GRB_SITE.Controls.Add(Me.Label27)
        Me.GRB_SITE.Controls.Add(Me.Label26)
        Me.GRB_SITE.Controls.Add(Me.Label1)
        Me.GRB_SITE.Location = New System.Drawing.Point(6, 7)
        Me.GRB_SITE.Name = "GRB_SITE"
        Me.GRB_SITE.Padding = New System.Windows.Forms.Padding(0, 6, 0, 0)
        Me.GRB_SITE.Size = New System.Drawing.Size(657, 155)
        Me.GRB_SITE.TabIndex = 0
        Me.GRB_SITE.TitleFont = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.GRB_SITE.TitleForeColor = System.Drawing.Color.Purple
        Me.GRB_SITE.TitleText = "サイト／プログラムの情報"
        '
        'NUD_SEQ2
        '
        Me.NUD_SEQ2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.NUD_SEQ2.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.NUD_SEQ2.Location = New System.Drawing.Point(382, 18)
        Me.NUD_SEQ2.Maximum = New Decimal(New Integer() {99999, 0, 0, 0})
        Me.NUD_SEQ2.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_SEQ2.Name = "NUD_SEQ2"
        Me.NUD_SEQ2.Size = New System.Drawing.Size(59, 20)
        Me.NUD_SEQ2.TabIndex = 1
        Me.NUD_SEQ2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.NUD_SEQ2, "一覧の表示順値です。")
        Me.NUD_SEQ2.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'GRB_NAIYOU
        '
        Me.GRB_NAIYOU.BorderColor = System.Drawing.SystemColors.AppWorkspace
        Me.GRB_NAIYOU.Controls.Add(Me.CHK_ENT_NAIYOU4)
        Me.GRB_NAIYOU.Controls.Add(Me.CHK_ENT_NAIYOU1)
        Me.GRB_NAIYOU.Controls.Add(Me.CHK_ENT_NAIYOU3)
        Me.GRB_NAIYOU.Controls.Add(Me.CHK_ENT_NAIYOU6)
        Me.GRB_NAIYOU.Controls.Add(Me.CHK_ENT_NAIYOU2)
        Me.GRB_NAIYOU.Controls.Add(Me.CHK_ENT_NAIYOU5)
        Me.GRB_NAIYOU.Location = New System.Drawing.Point(6, 92)
        Me.GRB_NAIYOU.Name = "GRB_NAIYOU"
        Me.GRB_NAIYOU.Padding = New System.Windows.Forms.Padding(0, 6, 0, 0)
        Me.GRB_NAIYOU.Size = New System.Drawing.Size(643, 57)
        Me.GRB_NAIYOU.TabIndex = 7
        Me.GRB_NAIYOU.TitleFont = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.GRB_NAIYOU.TitleForeColor = System.Drawing.Color.Blue
        Me.GRB_NAIYOU.TitleText = "このサイトに登録したアカウント内容"
        '
        'CHK_ENT_NAIYOU4
        '
        Me.CHK_ENT_NAIYOU4.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.CHK_ENT_NAIYOU4.ForeColor = System.Drawing.Color.Green
        Me.CHK_ENT_NAIYOU4.Location = New System.Drawing.Point(224, 35)
        Me.CHK_ENT_NAIYOU4.Name = "CHK_ENT_NAIYOU4"
        Me.CHK_ENT_NAIYOU4.Size = New System.Drawing.Size(200, 18)
        Me.CHK_ENT_NAIYOU4.TabIndex = 3
        Me.CHK_ENT_NAIYOU4.UseVisualStyleBackColor = True
        '
        'CHK_ENT_NAIYOU1
        '
        Me.CHK_ENT_NAIYOU1.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.CHK_ENT_NAIYOU1.ForeColor = System.Drawing.Color.Green
        Me.CHK_ENT_NAIYOU1.Location = New System.Drawing.Point(18, 15)
        Me.CHK_ENT_NAIYOU1.Name = "CHK_ENT_NAIYOU1"
        Me.CHK_ENT_NAIYOU1.Size = New System.Drawing.Size(200, 18)
        Me.CHK_ENT_NAIYOU1.TabIndex = 0
        Me.CHK_ENT_NAIYOU1.UseVisualStyleBackColor = True
        '
        'CHK_ENT_NAIYOU3
        '
        Me.CHK_ENT_NAIYOU3.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.CHK_ENT_NAIYOU3.ForeColor = System.Drawing.Color.Green
        Me.CHK_ENT_NAIYOU3.Location = New System.Drawing.Point(224, 15)
        Me.CHK_ENT_NAIYOU3.Name = "CHK_ENT_NAIYOU3"
        Me.CHK_ENT_NAIYOU3.Size = New System.Drawing.Size(200, 18)
        Me.CHK_ENT_NAIYOU3.TabIndex = 2
        Me.CHK_ENT_NAIYOU3.UseVisualStyleBackColor = True
        '
        'CHK_ENT_NAIYOU6
        '
        Me.CHK_ENT_NAIYOU6.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.CHK_ENT_NAIYOU6.ForeColor = System.Drawing.Color.Green
        Me.CHK_ENT_NAIYOU6.Location = New System.Drawing.Point(429, 35)
        Me.CHK_ENT_NAIYOU6.Name = "CHK_ENT_NAIYOU6"
        Me.CHK_ENT_NAIYOU6.Size = New System.Drawing.Size(200, 18)
        Me.CHK_ENT_NAIYOU6.TabIndex = 5
        Me.CHK_ENT_NAIYOU6.UseVisualStyleBackColor = True
        '
        'CHK_ENT_NAIYOU2
        '
        Me.CHK_ENT_NAIYOU2.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.CHK_ENT_NAIYOU2.ForeColor = System.Drawing.Color.Green
        Me.CHK_ENT_NAIYOU2.Location = New System.Drawing.Point(18, 35)
        Me.CHK_ENT_NAIYOU2.Name = "CHK_ENT_NAIYOU2"
        Me.CHK_ENT_NAIYOU2.Size = New System.Drawing.Size(200, 18)
        Me.CHK_ENT_NAIYOU2.TabIndex = 1
        Me.CHK_ENT_NAIYOU2.UseVisualStyleBackColor = True
        '
        'CHK_ENT_NAIYOU5
        '
        Me.CHK_ENT_NAIYOU5.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.CHK_ENT_NAIYOU5.ForeColor = System.Drawing.Color.Green
        Me.CHK_ENT_NAIYOU5.Location = New System.Drawing.Point(429, 15)
        Me.CHK_ENT_NAIYOU5.Name = "CHK_ENT_NAIYOU5"
        Me.CHK_ENT_NAIYOU5.Size = New System.Drawing.Size(200, 18)
        Me.CHK_ENT_NAIYOU5.TabIndex = 4
        Me.CHK_ENT_NAIYOU5.UseVisualStyleBackColor = True
        '
        'LBL_JENRE
        '
        Me.LBL_JENRE.BackColor = System.Drawing.Color.LightYellow
        Me.LBL_JENRE.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LBL_JENRE.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LBL_JENRE.ForeColor = System.Drawing.Color.Blue
        Me.LBL_JENRE.Location = New System.Drawing.Point(482, 18)
        Me.LBL_JENRE.Name = "LBL_JENRE"
        Me.LBL_JENRE.Size = New System.Drawing.Size(166, 21)
        Me.LBL_JENRE.TabIndex = 109
        Me.LBL_JENRE.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TXT_TITLE
        '
        Me.TXT_TITLE.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TXT_TITLE.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.TXT_TITLE.Location = New System.Drawing.Point(37, 18)
        Me.TXT_TITLE.MaxLength = 100
        Me.TXT_TITLE.Name = "TXT_TITLE"
        Me.TXT_TITLE.Size = New System.Drawing.Size(292, 20)
        Me.TXT_TITLE.TabIndex = 0
        '
        'CBO_JENRE
        '
        Me.CBO_JENRE.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.CBO_JENRE.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CBO_JENRE.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.CBO_JENRE.FormattingEnabled = True
        Me.CBO_JENRE.Items.AddRange(New Object() {"(不定期又は固定)", "１週間ごと", "２週間ごと", "１ヶ月ごと", "２ヶ月ごと", "３ヶ月ごと", "６ヶ月ごと", "１年ごと"})
        Me.CBO_JENRE.Location = New System.Drawing.Point(482, 18)
        Me.CBO_JENRE.Name = "CBO_JENRE"
        Me.CBO_JENRE.Size = New System.Drawing.Size(166, 21)
        Me.CBO_JENRE.TabIndex = 2
        Me.ToolTip1.SetToolTip(Me.CBO_JENRE, "分類設定を行なった中の" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "代表となる分類の選択です。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "プルダ" &
        "ウンにない分類に変更する場合は、" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "先にメニューの｢分類設定｣を行なって下さい。")
        '
        'BTN_GO_URL
        '
        Me.BTN_GO_URL.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.BTN_GO_URL.ForeColor = System.Drawing.Color.Blue
        Me.BTN_GO_URL.Location = New System.Drawing.Point(626, 41)
        Me.BTN_GO_URL.Name = "BTN_GO_URL"
        Me.BTN_GO_URL.Size = New System.Drawing.Size(23, 22)
        Me.BTN_GO_URL.TabIndex = 4
        Me.BTN_GO_URL.TabStop = False
        Me.BTN_GO_URL.Text = "⇒"
        Me.BTN_GO_URL.UseVisualStyleBackColor = True
        '
        'LBL_SEQ2
        '
        Me.LBL_SEQ2.AutoSize = True
        Me.LBL_SEQ2.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LBL_SEQ2.ForeColor = System.Drawing.Color.Green
        Me.LBL_SEQ2.Location = New System.Drawing.Point(339, 22)
        Me.LBL_SEQ2.Name = "LBL_SEQ2"
        Me.LBL_SEQ2.Size = New System.Drawing.Size(41, 12)
        Me.LBL_SEQ2.TabIndex = 108
        Me.LBL_SEQ2.Text = "表示順"
        Me.ToolTip1.SetToolTip(Me.LBL_SEQ2, "この項目の数値を変更することで" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "一覧表示の表示順を変更できます。")
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label25.ForeColor = System.Drawing.Color.Green
        Me.Label25.Location = New System.Drawing.Point(8, 46)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(27, 12)
        Me.Label25.TabIndex = 103
        Me.Label25.Text = "URL"
        '
        'TXT_URL
        '
        Me.TXT_URL.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TXT_URL.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.TXT_URL.Location = New System.Drawing.Point(37, 42)
        Me.TXT_URL.MaxLength = 100
        Me.TXT_URL.Name = "TXT_URL"
        Me.TXT_URL.Size = New System.Drawing.Size(589, 20)
        Me.TXT_URL.TabIndex = 3
        '
        'TXT_URL2
        '
        Me.TXT_URL2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TXT_URL2.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.TXT_URL2.Location = New System.Drawing.Point(37, 66)
        Me.TXT_URL2.MaxLength = 100
        Me.TXT_URL2.Name = "TXT_URL2"
        Me.TXT_URL2.Size = New System.Drawing.Size(589, 20)
        Me.TXT_URL2.TabIndex = 5
        '
        'BTN_GO_URL2
        '
        Me.BTN_GO_URL2.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.BTN_GO_URL2.ForeColor = System.Drawing.Color.Blue
        Me.BTN_GO_URL2.Location = New System.Drawing.Point(626, 65)
        Me.BTN_GO_URL2.Name = "BTN_GO_URL2"
        Me.BTN_GO_URL2.Size = New System.Drawing.Size(23, 22)
        Me.BTN_GO_URL2.TabIndex = 6
        Me.BTN_GO_URL2.TabStop = False
        Me.BTN_GO_URL2.Text = "⇒"
        Me.BTN_GO_URL2.UseVisualStyleBackColor = True
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label27.ForeColor = System.Drawing.Color.Green
        Me.Label27.Location = New System.Drawing.Point(450, 22)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(29, 12)
        Me.Label27.TabIndex = 101
        Me.Label27.Text = "分類"
        Me.ToolTip1.SetToolTip(Me.Label27, "分類設定を行なった中の" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "代表となる分類の選択です。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "プルダ" &
        "ウンにない分類に変更する場合は、" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "先にメニューの｢分類設定｣を行なって下さい。")
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label26.ForeColor = System.Drawing.Color.Green
        Me.Label26.Location = New System.Drawing.Point(6, 22)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(29, 12)
        Me.Label26.TabIndex = 102
        Me.Label26.Text = "名称"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Green
        Me.Label1.Location = New System.Drawing.Point(10, 70)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(25, 12)
        Me.Label1.TabIndex = 106
        Me.Label1.Text = "(②)"
        '
        'LBL_DELETED
        '
        Me.LBL_DELETED.BackColor = System.Drawing.Color.LightYellow
        Me.LBL_DELETED.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LBL_DELETED.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LBL_DELETED.ForeColor = System.Drawing.Color.Red
        Me.LBL_DELETED.Location = New System.Drawing.Point(94, 596)
        Me.LBL_DELETED.Name = "LBL_DELETED"
        Me.LBL_DELETED.Size = New System.Drawing.Size(374, 20)
        Me.LBL_DELETED.TabIndex = 210
        Me.LBL_DELETED.Text = "このアカウント情報は削除済みです。"
        Me.LBL_DELETED.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LBL_SEQ_ID_TITLE
        '
        Me.LBL_SEQ_ID_TITLE.AutoSize = True
        Me.LBL_SEQ_ID_TITLE.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LBL_SEQ_ID_TITLE.ForeColor = System.Drawing.Color.Green
        Me.LBL_SEQ_ID_TITLE.Location = New System.Drawing.Point(15, 600)
        Me.LBL_SEQ_ID_TITLE.Name = "LBL_SEQ_ID_TITLE"
        Me.LBL_SEQ_ID_TITLE.Size = New System.Drawing.Size(40, 12)
        Me.LBL_SEQ_ID_TITLE.TabIndex = 208
        Me.LBL_SEQ_ID_TITLE.Text = "内部ID"
        '
        'LBL_SEQ_ID
        '
        Me.LBL_SEQ_ID.BackColor = System.Drawing.Color.LightYellow
        Me.LBL_SEQ_ID.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LBL_SEQ_ID.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LBL_SEQ_ID.ForeColor = System.Drawing.Color.Blue
        Me.LBL_SEQ_ID.Location = New System.Drawing.Point(57, 596)
        Me.LBL_SEQ_ID.Name = "LBL_SEQ_ID"
        Me.LBL_SEQ_ID.Size = New System.Drawing.Size(35, 20)
        Me.LBL_SEQ_ID.TabIndex = 207
        Me.LBL_SEQ_ID.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'BTN_OK
        '
        Me.BTN_OK.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.BTN_OK.ForeColor = System.Drawing.Color.Red
        Me.BTN_OK.Location = New System.Drawing.Point(471, 594)
        Me.BTN_OK.Name = "BTN_OK"
        Me.BTN_OK.Size = New System.Drawing.Size(192, 26)
        Me.BTN_OK.TabIndex = 3
        Me.BTN_OK.Text = "登録"
        Me.BTN_OK.UseVisualStyleBackColor = True
        '
        'BTN_CANCEL
        '
        Me.BTN_CANCEL.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.BTN_CANCEL.Location = New System.Drawing.Point(0, 0)
        Me.BTN_CANCEL.Name = "BTN_CANCEL"
        Me.BTN_CANCEL.Size = New System.Drawing.Size(0, 0)
        Me.BTN_CANCEL.TabIndex = 209
        Me.BTN_CANCEL.TabStop = False
        Me.BTN_CANCEL.Text = "Cancel"
        Me.BTN_CANCEL.UseVisualStyleBackColor = True
        '
        'StatusStrip1
        '
        Me.StatusStrip1.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.StatusStrip1.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.STS_MODE, Me.STS_GUIDE})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 649)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(670, 22)
        Me.StatusStrip1.SizingGrip = False
        Me.StatusStrip1.TabIndex = 200
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'STS_MODE
        '
        Me.STS_MODE.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.STS_MODE.ForeColor = System.Drawing.Color.Red
        Me.STS_MODE.Name = "STS_MODE"
        Me.STS_MODE.Size = New System.Drawing.Size(101, 17)
        Me.STS_MODE.Text = g_cnsMODE_ADD
        '
        'STS_GUIDE
        '
        Me.STS_GUIDE.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.STS_GUIDE.Name = "STS_GUIDE"
        Me.STS_GUIDE.Size = New System.Drawing.Size(270, 17)
        Me.STS_GUIDE.Text = g_cnsDefaultGuide
        '
        'Timer1
        '
        Me.Timer1.Interval = 7000
        '
        'dlgEntryPassword
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(238, Byte), Integer), CType(CType(238, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.CancelButton = Me.BTN_CANCEL
        Me.ClientSize = New System.Drawing.Size(670, 671)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "dlgEntryPassword"
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "シンプルなパスワード管理ツール２(アカウント情報の登録)"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.GRB_KANRI.ResumeLayout(False)
        Me.GRB_KANRI.PerformLayout()
        Me.GRB_MEMO.ResumeLayout(False)
        Me.GRB_MEMO.PerformLayout()
        Me.GRB_PW_POLICY.ResumeLayout(False)
        Me.GRB_PW_POLICY.PerformLayout()
        CType(Me.NUD_PASS_KETASU_MAX, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_PASS_KETASU_MIN, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GRB_ACCOUNT.ResumeLayout(False)
        Me.GRB_ACCOUNT.PerformLayout()
        Me.GRB_PASSWORD.ResumeLayout(False)
        Me.GRB_PASSWORD.PerformLayout()
        Me.GRB_ACCOUNT_ID.ResumeLayout(False)
        Me.GRB_ACCOUNT_ID.PerformLayout()
        Me.GRB_SITE.ResumeLayout(False)
        Me.GRB_SITE.PerformLayout()
        CType(Me.NUD_SEQ2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GRB_NAIYOU.ResumeLayout(False)
        Me.GRB_NAIYOU.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
