<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dlgCopyPassword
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(dlgCopyPassword))
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.CHK_MEMO = New System.Windows.Forms.CheckBox()
        Me.GRB_MEMO = New WinSimplePasswordManager.ColoredGroupBox2()
        Me.TXT_MEMO = New System.Windows.Forms.TextBox()
        Me.GRB_ACCOUNT = New WinSimplePasswordManager.ColoredGroupBox2()
        Me.TXT_ACCOUNT_ID1 = New System.Windows.Forms.TextBox()
        Me.GRB_PASSWORD = New WinSimplePasswordManager.ColoredGroupBox2()
        Me.BTN_COPY_MAIL = New System.Windows.Forms.Button()
        Me.BTN_COPY_PASS = New System.Windows.Forms.Button()
        Me.LBL_CURR_UPD = New System.Windows.Forms.Label()
        Me.TXT_PASSWORD = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.TXT_EMAIL = New System.Windows.Forms.TextBox()
        Me.LBL_LAST_UPD = New System.Windows.Forms.Label()
        Me.CHK_PASSWORD = New System.Windows.Forms.CheckBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.LBL_NEXT_UPD = New System.Windows.Forms.Label()
        Me.TXT_ACCOUNT_ID2 = New System.Windows.Forms.TextBox()
        Me.LBL_AC_JENRE1 = New System.Windows.Forms.Label()
        Me.TXT_ACCOUNT_ID3 = New System.Windows.Forms.TextBox()
        Me.BTN_COPY_ID1 = New System.Windows.Forms.Button()
        Me.BTN_COPY_ID3 = New System.Windows.Forms.Button()
        Me.LBL_AC_JENRE2 = New System.Windows.Forms.Label()
        Me.BTN_COPY_ID2 = New System.Windows.Forms.Button()
        Me.LBL_AC_JENRE3 = New System.Windows.Forms.Label()
        Me.GRB_SITE = New WinSimplePasswordManager.ColoredGroupBox2()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.LBL_TITLE = New System.Windows.Forms.Label()
        Me.LBL_SEQ2 = New System.Windows.Forms.Label()
        Me.BTN_GO_URL = New System.Windows.Forms.Button()
        Me.LBL_URL2 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.LBL_JENRE = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.LBL_URL = New System.Windows.Forms.Label()
        Me.BTN_GO_URL2 = New System.Windows.Forms.Button()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.CHK_CLOSE_PWCOPY = New System.Windows.Forms.CheckBox()
        Me.LBL_DELETED = New System.Windows.Forms.Label()
        Me.LBL_SEQ_ID_TITLE = New System.Windows.Forms.Label()
        Me.LBL_SEQ_ID = New System.Windows.Forms.Label()
        Me.BTN_CANCEL = New System.Windows.Forms.Button()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.STS_MODE = New System.Windows.Forms.ToolStripStatusLabel()
        Me.STS_GUIDE = New System.Windows.Forms.ToolStripStatusLabel()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.MNU_UPDATE = New System.Windows.Forms.ToolStripMenuItem()
        Me.MNU_CHG_PASSWORD = New System.Windows.Forms.ToolStripMenuItem()
        Me.MNU_CANCEL_COPY = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.NotifyIcon1 = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.NotifyIconMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.NotifyMenuTitle = New System.Windows.Forms.ToolStripMenuItem()
        Me.NotifyMenuID1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.NotifyMenuID2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.NotifyMenuID3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.NotifyMenuMAIL = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.NotifyMenuPASS = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.NotifyMenuCancel = New System.Windows.Forms.ToolStripMenuItem()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Panel1.SuspendLayout()
        Me.GRB_MEMO.SuspendLayout()
        Me.GRB_ACCOUNT.SuspendLayout()
        Me.GRB_PASSWORD.SuspendLayout()
        Me.GRB_SITE.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.NotifyIconMenu.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.CHK_MEMO)
        Me.Panel1.Controls.Add(Me.GRB_MEMO)
        Me.Panel1.Controls.Add(Me.GRB_ACCOUNT)
        Me.Panel1.Controls.Add(Me.GRB_SITE)
        Me.Panel1.Controls.Add(Me.CHK_CLOSE_PWCOPY)
        Me.Panel1.Controls.Add(Me.LBL_DELETED)
        Me.Panel1.Controls.Add(Me.LBL_SEQ_ID_TITLE)
        Me.Panel1.Controls.Add(Me.LBL_SEQ_ID)
        Me.Panel1.Controls.Add(Me.BTN_CANCEL)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(0, 24)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Padding = New System.Windows.Forms.Padding(0, 5, 0, 0)
        Me.Panel1.Size = New System.Drawing.Size(671, 406)
        Me.Panel1.TabIndex = 0
        '
        'CHK_MEMO
        '
        Me.CHK_MEMO.AutoSize = True
        Me.CHK_MEMO.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.CHK_MEMO.ForeColor = System.Drawing.Color.Green
        Me.CHK_MEMO.Location = New System.Drawing.Point(75, 304)
        Me.CHK_MEMO.Name = "CHK_MEMO"
        Me.CHK_MEMO.Size = New System.Drawing.Size(144, 16)
        Me.CHK_MEMO.TabIndex = 2
        Me.CHK_MEMO.TabStop = False
        Me.CHK_MEMO.Text = "マスクしないで表示する"
        Me.CHK_MEMO.UseVisualStyleBackColor = True
        '
        'GRB_MEMO
        '
        Me.GRB_MEMO.BorderColor = System.Drawing.SystemColors.AppWorkspace
        Me.GRB_MEMO.Controls.Add(Me.TXT_MEMO)
        Me.GRB_MEMO.Location = New System.Drawing.Point(6, 305)
        Me.GRB_MEMO.Name = "GRB_MEMO"
        Me.GRB_MEMO.Padding = New System.Windows.Forms.Padding(0, 6, 0, 0)
        Me.GRB_MEMO.Size = New System.Drawing.Size(657, 71)
        Me.GRB_MEMO.TabIndex = 3
        Me.GRB_MEMO.TitleFont = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.GRB_MEMO.TitleForeColor = System.Drawing.Color.Purple
        Me.GRB_MEMO.TitleText = "メモ"
        '
        'TXT_MEMO
        '
        Me.TXT_MEMO.BackColor = System.Drawing.Color.LightYellow
        Me.TXT_MEMO.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TXT_MEMO.ForeColor = System.Drawing.Color.Blue
        Me.TXT_MEMO.Location = New System.Drawing.Point(6, 17)
        Me.TXT_MEMO.Multiline = False
        Me.TXT_MEMO.Name = "TXT_MEMO"
        Me.TXT_MEMO.PasswordChar = Global.Microsoft.VisualBasic.ChrW(9679)
        Me.TXT_MEMO.ReadOnly = True
        Me.TXT_MEMO.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TXT_MEMO.Size = New System.Drawing.Size(644, 46)
        Me.TXT_MEMO.TabIndex = 1
        Me.TXT_MEMO.TabStop = False
        '
        'GRB_ACCOUNT
        '
        Me.GRB_ACCOUNT.BorderColor = System.Drawing.SystemColors.AppWorkspace
        Me.GRB_ACCOUNT.Controls.Add(Me.TXT_ACCOUNT_ID1)
        Me.GRB_ACCOUNT.Controls.Add(Me.GRB_PASSWORD)
        Me.GRB_ACCOUNT.Controls.Add(Me.TXT_ACCOUNT_ID2)
        Me.GRB_ACCOUNT.Controls.Add(Me.LBL_AC_JENRE1)
        Me.GRB_ACCOUNT.Controls.Add(Me.TXT_ACCOUNT_ID3)
        Me.GRB_ACCOUNT.Controls.Add(Me.BTN_COPY_ID1)
        Me.GRB_ACCOUNT.Controls.Add(Me.BTN_COPY_ID3)
        Me.GRB_ACCOUNT.Controls.Add(Me.LBL_AC_JENRE2)
        Me.GRB_ACCOUNT.Controls.Add(Me.BTN_COPY_ID2)
        Me.GRB_ACCOUNT.Controls.Add(Me.LBL_AC_JENRE3)
        Me.GRB_ACCOUNT.Location = New System.Drawing.Point(6, 108)
        Me.GRB_ACCOUNT.Name = "GRB_ACCOUNT"
        Me.GRB_ACCOUNT.Padding = New System.Windows.Forms.Padding(0, 6, 0, 0)
        Me.GRB_ACCOUNT.Size = New System.Drawing.Size(657, 191)
        Me.GRB_ACCOUNT.TabIndex = 1
        Me.GRB_ACCOUNT.TitleFont = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.GRB_ACCOUNT.TitleForeColor = System.Drawing.Color.Purple
        Me.GRB_ACCOUNT.TitleText = "アカウント情報"
        '
        'TXT_ACCOUNT_ID1
        '
        Me.TXT_ACCOUNT_ID1.BackColor = System.Drawing.Color.LightYellow
        Me.TXT_ACCOUNT_ID1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TXT_ACCOUNT_ID1.ForeColor = System.Drawing.Color.Blue
        Me.TXT_ACCOUNT_ID1.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.TXT_ACCOUNT_ID1.Location = New System.Drawing.Point(132, 17)
        Me.TXT_ACCOUNT_ID1.Name = "TXT_ACCOUNT_ID1"
        Me.TXT_ACCOUNT_ID1.ReadOnly = True
        Me.TXT_ACCOUNT_ID1.Size = New System.Drawing.Size(400, 20)
        Me.TXT_ACCOUNT_ID1.TabIndex = 0
        Me.TXT_ACCOUNT_ID1.TabStop = False
        '
        'GRB_PASSWORD
        '
        Me.GRB_PASSWORD.BorderColor = System.Drawing.SystemColors.AppWorkspace
        Me.GRB_PASSWORD.Controls.Add(Me.BTN_COPY_MAIL)
        Me.GRB_PASSWORD.Controls.Add(Me.BTN_COPY_PASS)
        Me.GRB_PASSWORD.Controls.Add(Me.LBL_CURR_UPD)
        Me.GRB_PASSWORD.Controls.Add(Me.TXT_PASSWORD)
        Me.GRB_PASSWORD.Controls.Add(Me.Label2)
        Me.GRB_PASSWORD.Controls.Add(Me.Label21)
        Me.GRB_PASSWORD.Controls.Add(Me.TXT_EMAIL)
        Me.GRB_PASSWORD.Controls.Add(Me.LBL_LAST_UPD)
        Me.GRB_PASSWORD.Controls.Add(Me.CHK_PASSWORD)
        Me.GRB_PASSWORD.Controls.Add(Me.Label16)
        Me.GRB_PASSWORD.Controls.Add(Me.Label23)
        Me.GRB_PASSWORD.Controls.Add(Me.Label22)
        Me.GRB_PASSWORD.Controls.Add(Me.LBL_NEXT_UPD)
        Me.GRB_PASSWORD.Location = New System.Drawing.Point(5, 92)
        Me.GRB_PASSWORD.Name = "GRB_PASSWORD"
        Me.GRB_PASSWORD.Padding = New System.Windows.Forms.Padding(0, 6, 0, 0)
        Me.GRB_PASSWORD.Size = New System.Drawing.Size(645, 93)
        Me.GRB_PASSWORD.TabIndex = 6
        Me.GRB_PASSWORD.TitleFont = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.GRB_PASSWORD.TitleForeColor = System.Drawing.Color.Purple
        Me.GRB_PASSWORD.TitleText = "パスワード、登録メールアドレス"
        '
        'BTN_COPY_MAIL
        '
        Me.BTN_COPY_MAIL.BackColor = System.Drawing.Color.FromArgb(CType(CType(218, Byte), Integer), CType(CType(218, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.BTN_COPY_MAIL.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.BTN_COPY_MAIL.ForeColor = System.Drawing.Color.Blue
        Me.BTN_COPY_MAIL.Location = New System.Drawing.Point(527, 40)
        Me.BTN_COPY_MAIL.Name = "BTN_COPY_MAIL"
        Me.BTN_COPY_MAIL.Size = New System.Drawing.Size(113, 22)
        Me.BTN_COPY_MAIL.TabIndex = 4
        Me.BTN_COPY_MAIL.TabStop = False
        Me.BTN_COPY_MAIL.Tag = "0"
        Me.BTN_COPY_MAIL.Text = "⇒コピー(&A)"
        Me.BTN_COPY_MAIL.UseVisualStyleBackColor = False
        '
        'BTN_COPY_PASS
        '
        Me.BTN_COPY_PASS.BackColor = System.Drawing.Color.FromArgb(CType(CType(218, Byte), Integer), CType(CType(218, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.BTN_COPY_PASS.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.BTN_COPY_PASS.ForeColor = System.Drawing.Color.Red
        Me.BTN_COPY_PASS.Location = New System.Drawing.Point(527, 16)
        Me.BTN_COPY_PASS.Name = "BTN_COPY_PASS"
        Me.BTN_COPY_PASS.Size = New System.Drawing.Size(113, 22)
        Me.BTN_COPY_PASS.TabIndex = 2
        Me.BTN_COPY_PASS.TabStop = False
        Me.BTN_COPY_PASS.Tag = "4"
        Me.BTN_COPY_PASS.Text = "⇒コピー(&P)"
        Me.BTN_COPY_PASS.UseVisualStyleBackColor = False
        '
        'LBL_CURR_UPD
        '
        Me.LBL_CURR_UPD.BackColor = System.Drawing.Color.LightYellow
        Me.LBL_CURR_UPD.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LBL_CURR_UPD.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LBL_CURR_UPD.ForeColor = System.Drawing.Color.Blue
        Me.LBL_CURR_UPD.Location = New System.Drawing.Point(127, 65)
        Me.LBL_CURR_UPD.Name = "LBL_CURR_UPD"
        Me.LBL_CURR_UPD.Size = New System.Drawing.Size(85, 20)
        Me.LBL_CURR_UPD.TabIndex = 236
        Me.LBL_CURR_UPD.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TXT_PASSWORD
        '
        Me.TXT_PASSWORD.BackColor = System.Drawing.Color.LightYellow
        Me.TXT_PASSWORD.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TXT_PASSWORD.ForeColor = System.Drawing.Color.Blue
        Me.TXT_PASSWORD.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.TXT_PASSWORD.Location = New System.Drawing.Point(127, 17)
        Me.TXT_PASSWORD.Name = "TXT_PASSWORD"
        Me.TXT_PASSWORD.PasswordChar = Global.Microsoft.VisualBasic.ChrW(9679)
        Me.TXT_PASSWORD.ReadOnly = True
        Me.TXT_PASSWORD.Size = New System.Drawing.Size(319, 20)
        Me.TXT_PASSWORD.TabIndex = 0
        Me.TXT_PASSWORD.TabStop = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Green
        Me.Label2.Location = New System.Drawing.Point(30, 70)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(95, 12)
        Me.Label2.TabIndex = 235
        Me.Label2.Text = "パスワード変更日"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label21.ForeColor = System.Drawing.Color.Green
        Me.Label21.Location = New System.Drawing.Point(418, 70)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(65, 12)
        Me.Label21.TabIndex = 107
        Me.Label21.Text = "次回変更日"
        '
        'TXT_EMAIL
        '
        Me.TXT_EMAIL.BackColor = System.Drawing.Color.LightYellow
        Me.TXT_EMAIL.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TXT_EMAIL.ForeColor = System.Drawing.Color.Blue
        Me.TXT_EMAIL.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.TXT_EMAIL.Location = New System.Drawing.Point(127, 41)
        Me.TXT_EMAIL.Name = "TXT_EMAIL"
        Me.TXT_EMAIL.ReadOnly = True
        Me.TXT_EMAIL.Size = New System.Drawing.Size(400, 20)
        Me.TXT_EMAIL.TabIndex = 3
        Me.TXT_EMAIL.TabStop = False
        '
        'LBL_LAST_UPD
        '
        Me.LBL_LAST_UPD.BackColor = System.Drawing.Color.LightYellow
        Me.LBL_LAST_UPD.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LBL_LAST_UPD.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LBL_LAST_UPD.ForeColor = System.Drawing.Color.Blue
        Me.LBL_LAST_UPD.Location = New System.Drawing.Point(307, 65)
        Me.LBL_LAST_UPD.Name = "LBL_LAST_UPD"
        Me.LBL_LAST_UPD.Size = New System.Drawing.Size(85, 20)
        Me.LBL_LAST_UPD.TabIndex = 121
        Me.LBL_LAST_UPD.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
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
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label16.ForeColor = System.Drawing.Color.Green
        Me.Label16.Location = New System.Drawing.Point(23, 45)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(102, 12)
        Me.Label16.TabIndex = 119
        Me.Label16.Text = "登録メールアドレス"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label23.ForeColor = System.Drawing.Color.Red
        Me.Label23.Location = New System.Drawing.Point(61, 21)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(64, 12)
        Me.Label23.TabIndex = 122
        Me.Label23.Text = "パスワード"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label22.ForeColor = System.Drawing.Color.Green
        Me.Label22.Location = New System.Drawing.Point(240, 69)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(65, 12)
        Me.Label22.TabIndex = 106
        Me.Label22.Text = "前回変更日"
        '
        'LBL_NEXT_UPD
        '
        Me.LBL_NEXT_UPD.BackColor = System.Drawing.Color.LightYellow
        Me.LBL_NEXT_UPD.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LBL_NEXT_UPD.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LBL_NEXT_UPD.ForeColor = System.Drawing.Color.Blue
        Me.LBL_NEXT_UPD.Location = New System.Drawing.Point(486, 65)
        Me.LBL_NEXT_UPD.Name = "LBL_NEXT_UPD"
        Me.LBL_NEXT_UPD.Size = New System.Drawing.Size(85, 20)
        Me.LBL_NEXT_UPD.TabIndex = 122
        Me.LBL_NEXT_UPD.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TXT_ACCOUNT_ID2
        '
        Me.TXT_ACCOUNT_ID2.BackColor = System.Drawing.Color.LightYellow
        Me.TXT_ACCOUNT_ID2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TXT_ACCOUNT_ID2.ForeColor = System.Drawing.Color.Blue
        Me.TXT_ACCOUNT_ID2.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.TXT_ACCOUNT_ID2.Location = New System.Drawing.Point(132, 41)
        Me.TXT_ACCOUNT_ID2.Name = "TXT_ACCOUNT_ID2"
        Me.TXT_ACCOUNT_ID2.ReadOnly = True
        Me.TXT_ACCOUNT_ID2.Size = New System.Drawing.Size(400, 20)
        Me.TXT_ACCOUNT_ID2.TabIndex = 2
        Me.TXT_ACCOUNT_ID2.TabStop = False
        '
        'LBL_AC_JENRE1
        '
        Me.LBL_AC_JENRE1.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LBL_AC_JENRE1.ForeColor = System.Drawing.Color.Green
        Me.LBL_AC_JENRE1.Location = New System.Drawing.Point(2, 18)
        Me.LBL_AC_JENRE1.Name = "LBL_AC_JENRE1"
        Me.LBL_AC_JENRE1.Size = New System.Drawing.Size(129, 19)
        Me.LBL_AC_JENRE1.TabIndex = 126
        Me.LBL_AC_JENRE1.Text = "種別１"
        Me.LBL_AC_JENRE1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TXT_ACCOUNT_ID3
        '
        Me.TXT_ACCOUNT_ID3.BackColor = System.Drawing.Color.LightYellow
        Me.TXT_ACCOUNT_ID3.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TXT_ACCOUNT_ID3.ForeColor = System.Drawing.Color.Blue
        Me.TXT_ACCOUNT_ID3.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.TXT_ACCOUNT_ID3.Location = New System.Drawing.Point(132, 65)
        Me.TXT_ACCOUNT_ID3.Name = "TXT_ACCOUNT_ID3"
        Me.TXT_ACCOUNT_ID3.ReadOnly = True
        Me.TXT_ACCOUNT_ID3.Size = New System.Drawing.Size(400, 20)
        Me.TXT_ACCOUNT_ID3.TabIndex = 4
        Me.TXT_ACCOUNT_ID3.TabStop = False
        '
        'BTN_COPY_ID1
        '
        Me.BTN_COPY_ID1.BackColor = System.Drawing.Color.FromArgb(CType(CType(218, Byte), Integer), CType(CType(218, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.BTN_COPY_ID1.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.BTN_COPY_ID1.ForeColor = System.Drawing.Color.Blue
        Me.BTN_COPY_ID1.Location = New System.Drawing.Point(532, 16)
        Me.BTN_COPY_ID1.Name = "BTN_COPY_ID1"
        Me.BTN_COPY_ID1.Size = New System.Drawing.Size(113, 22)
        Me.BTN_COPY_ID1.TabIndex = 1
        Me.BTN_COPY_ID1.TabStop = False
        Me.BTN_COPY_ID1.Tag = "1"
        Me.BTN_COPY_ID1.Text = "⇒コピー(&1)"
        Me.BTN_COPY_ID1.UseVisualStyleBackColor = False
        '
        'BTN_COPY_ID3
        '
        Me.BTN_COPY_ID3.BackColor = System.Drawing.Color.FromArgb(CType(CType(218, Byte), Integer), CType(CType(218, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.BTN_COPY_ID3.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.BTN_COPY_ID3.ForeColor = System.Drawing.Color.Blue
        Me.BTN_COPY_ID3.Location = New System.Drawing.Point(532, 64)
        Me.BTN_COPY_ID3.Name = "BTN_COPY_ID3"
        Me.BTN_COPY_ID3.Size = New System.Drawing.Size(113, 22)
        Me.BTN_COPY_ID3.TabIndex = 5
        Me.BTN_COPY_ID3.TabStop = False
        Me.BTN_COPY_ID3.Tag = "3"
        Me.BTN_COPY_ID3.Text = "⇒コピー(&3)"
        Me.BTN_COPY_ID3.UseVisualStyleBackColor = False
        '
        'LBL_AC_JENRE2
        '
        Me.LBL_AC_JENRE2.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LBL_AC_JENRE2.ForeColor = System.Drawing.Color.Green
        Me.LBL_AC_JENRE2.Location = New System.Drawing.Point(2, 42)
        Me.LBL_AC_JENRE2.Name = "LBL_AC_JENRE2"
        Me.LBL_AC_JENRE2.Size = New System.Drawing.Size(129, 19)
        Me.LBL_AC_JENRE2.TabIndex = 127
        Me.LBL_AC_JENRE2.Text = "種別２"
        Me.LBL_AC_JENRE2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'BTN_COPY_ID2
        '
        Me.BTN_COPY_ID2.BackColor = System.Drawing.Color.FromArgb(CType(CType(218, Byte), Integer), CType(CType(218, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.BTN_COPY_ID2.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.BTN_COPY_ID2.ForeColor = System.Drawing.Color.Blue
        Me.BTN_COPY_ID2.Location = New System.Drawing.Point(532, 40)
        Me.BTN_COPY_ID2.Name = "BTN_COPY_ID2"
        Me.BTN_COPY_ID2.Size = New System.Drawing.Size(113, 22)
        Me.BTN_COPY_ID2.TabIndex = 3
        Me.BTN_COPY_ID2.TabStop = False
        Me.BTN_COPY_ID2.Tag = "2"
        Me.BTN_COPY_ID2.Text = "⇒コピー(&2)"
        Me.BTN_COPY_ID2.UseVisualStyleBackColor = False
        '
        'LBL_AC_JENRE3
        '
        Me.LBL_AC_JENRE3.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LBL_AC_JENRE3.ForeColor = System.Drawing.Color.Green
        Me.LBL_AC_JENRE3.Location = New System.Drawing.Point(2, 66)
        Me.LBL_AC_JENRE3.Name = "LBL_AC_JENRE3"
        Me.LBL_AC_JENRE3.Size = New System.Drawing.Size(129, 19)
        Me.LBL_AC_JENRE3.TabIndex = 227
        Me.LBL_AC_JENRE3.Text = "種別３"
        Me.LBL_AC_JENRE3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GRB_SITE
        '
        Me.GRB_SITE.BorderColor = System.Drawing.SystemColors.AppWorkspace
        Me.GRB_SITE.Controls.Add(Me.Label4)
        Me.GRB_SITE.Controls.Add(Me.LBL_TITLE)
        Me.GRB_SITE.Controls.Add(Me.LBL_SEQ2)
        Me.GRB_SITE.Controls.Add(Me.BTN_GO_URL)
        Me.GRB_SITE.Controls.Add(Me.LBL_URL2)
        Me.GRB_SITE.Controls.Add(Me.Label25)
        Me.GRB_SITE.Controls.Add(Me.Label3)
        Me.GRB_SITE.Controls.Add(Me.LBL_JENRE)
        Me.GRB_SITE.Controls.Add(Me.Label27)
        Me.GRB_SITE.Controls.Add(Me.LBL_URL)
        Me.GRB_SITE.Controls.Add(Me.BTN_GO_URL2)
        Me.GRB_SITE.Controls.Add(Me.Label26)
        Me.GRB_SITE.Location = New System.Drawing.Point(6, 7)
        Me.GRB_SITE.Name = "GRB_SITE"
        Me.GRB_SITE.Padding = New System.Windows.Forms.Padding(0, 6, 0, 0)
        Me.GRB_SITE.Size = New System.Drawing.Size(657, 95)
        Me.GRB_SITE.TabIndex = 0
        Me.GRB_SITE.TitleFont = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.GRB_SITE.TitleForeColor = System.Drawing.Color.Purple
        Me.GRB_SITE.TitleText = "サイト／プログラムの情報"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Green
        Me.Label4.Location = New System.Drawing.Point(342, 22)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(41, 12)
        Me.Label4.TabIndex = 228
        Me.Label4.Text = "表示順"
        Me.ToolTip1.SetToolTip(Me.Label4, "この項目の数値を変更することで" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "一覧表示の表示順を変更できます。")
        '
        'LBL_TITLE
        '
        Me.LBL_TITLE.BackColor = System.Drawing.Color.LightYellow
        Me.LBL_TITLE.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LBL_TITLE.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LBL_TITLE.ForeColor = System.Drawing.Color.Blue
        Me.LBL_TITLE.Location = New System.Drawing.Point(38, 18)
        Me.LBL_TITLE.Name = "LBL_TITLE"
        Me.LBL_TITLE.Size = New System.Drawing.Size(292, 20)
        Me.LBL_TITLE.TabIndex = 222
        Me.LBL_TITLE.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LBL_SEQ2
        '
        Me.LBL_SEQ2.BackColor = System.Drawing.Color.LightYellow
        Me.LBL_SEQ2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LBL_SEQ2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LBL_SEQ2.ForeColor = System.Drawing.Color.Blue
        Me.LBL_SEQ2.Location = New System.Drawing.Point(386, 18)
        Me.LBL_SEQ2.Name = "LBL_SEQ2"
        Me.LBL_SEQ2.Size = New System.Drawing.Size(45, 20)
        Me.LBL_SEQ2.TabIndex = 227
        Me.LBL_SEQ2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'BTN_GO_URL
        '
        Me.BTN_GO_URL.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.BTN_GO_URL.ForeColor = System.Drawing.Color.Blue
        Me.BTN_GO_URL.Location = New System.Drawing.Point(625, 42)
        Me.BTN_GO_URL.Name = "BTN_GO_URL"
        Me.BTN_GO_URL.Size = New System.Drawing.Size(25, 22)
        Me.BTN_GO_URL.TabIndex = 0
        Me.BTN_GO_URL.TabStop = False
        Me.BTN_GO_URL.Text = "⇒"
        Me.BTN_GO_URL.UseVisualStyleBackColor = True
        '
        'LBL_URL2
        '
        Me.LBL_URL2.BackColor = System.Drawing.Color.LightYellow
        Me.LBL_URL2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LBL_URL2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LBL_URL2.ForeColor = System.Drawing.Color.Blue
        Me.LBL_URL2.Location = New System.Drawing.Point(38, 68)
        Me.LBL_URL2.Name = "LBL_URL2"
        Me.LBL_URL2.Size = New System.Drawing.Size(586, 20)
        Me.LBL_URL2.TabIndex = 226
        Me.LBL_URL2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label25.ForeColor = System.Drawing.Color.Green
        Me.Label25.Location = New System.Drawing.Point(9, 47)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(27, 12)
        Me.Label25.TabIndex = 103
        Me.Label25.Text = "URL"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Green
        Me.Label3.Location = New System.Drawing.Point(11, 72)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(25, 12)
        Me.Label3.TabIndex = 224
        Me.Label3.Text = "(②)"
        '
        'LBL_JENRE
        '
        Me.LBL_JENRE.BackColor = System.Drawing.Color.LightYellow
        Me.LBL_JENRE.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LBL_JENRE.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LBL_JENRE.ForeColor = System.Drawing.Color.Blue
        Me.LBL_JENRE.Location = New System.Drawing.Point(472, 18)
        Me.LBL_JENRE.Name = "LBL_JENRE"
        Me.LBL_JENRE.Size = New System.Drawing.Size(177, 20)
        Me.LBL_JENRE.TabIndex = 223
        Me.LBL_JENRE.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.LBL_JENRE, "[分類]" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "１つのアカウントに複数の分類が登録されている場合は末尾に「(※)」が表示されます。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "分類の登録はメニューの「内容の変更」で登録画面を" & _
                "表示させ、" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "さらにその登録画面のメニューの「分類設定」で行ないます。")
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label27.ForeColor = System.Drawing.Color.Green
        Me.Label27.Location = New System.Drawing.Point(441, 22)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(29, 12)
        Me.Label27.TabIndex = 101
        Me.Label27.Text = "分類"
        '
        'LBL_URL
        '
        Me.LBL_URL.BackColor = System.Drawing.Color.LightYellow
        Me.LBL_URL.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LBL_URL.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LBL_URL.ForeColor = System.Drawing.Color.Blue
        Me.LBL_URL.Location = New System.Drawing.Point(38, 43)
        Me.LBL_URL.Name = "LBL_URL"
        Me.LBL_URL.Size = New System.Drawing.Size(586, 20)
        Me.LBL_URL.TabIndex = 223
        Me.LBL_URL.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'BTN_GO_URL2
        '
        Me.BTN_GO_URL2.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.BTN_GO_URL2.ForeColor = System.Drawing.Color.Blue
        Me.BTN_GO_URL2.Location = New System.Drawing.Point(625, 67)
        Me.BTN_GO_URL2.Name = "BTN_GO_URL2"
        Me.BTN_GO_URL2.Size = New System.Drawing.Size(25, 22)
        Me.BTN_GO_URL2.TabIndex = 1
        Me.BTN_GO_URL2.TabStop = False
        Me.BTN_GO_URL2.Text = "⇒"
        Me.BTN_GO_URL2.UseVisualStyleBackColor = True
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label26.ForeColor = System.Drawing.Color.Green
        Me.Label26.Location = New System.Drawing.Point(7, 22)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(29, 12)
        Me.Label26.TabIndex = 102
        Me.Label26.Text = "名称"
        '
        'CHK_CLOSE_PWCOPY
        '
        Me.CHK_CLOSE_PWCOPY.AutoSize = True
        Me.CHK_CLOSE_PWCOPY.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.CHK_CLOSE_PWCOPY.ForeColor = System.Drawing.Color.Blue
        Me.CHK_CLOSE_PWCOPY.Location = New System.Drawing.Point(470, 384)
        Me.CHK_CLOSE_PWCOPY.Name = "CHK_CLOSE_PWCOPY"
        Me.CHK_CLOSE_PWCOPY.Size = New System.Drawing.Size(185, 16)
        Me.CHK_CLOSE_PWCOPY.TabIndex = 4
        Me.CHK_CLOSE_PWCOPY.TabStop = False
        Me.CHK_CLOSE_PWCOPY.Text = "PWコピー実施後本画面を閉じる"
        Me.CHK_CLOSE_PWCOPY.UseVisualStyleBackColor = True
        '
        'LBL_DELETED
        '
        Me.LBL_DELETED.BackColor = System.Drawing.Color.LightYellow
        Me.LBL_DELETED.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LBL_DELETED.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LBL_DELETED.ForeColor = System.Drawing.Color.Red
        Me.LBL_DELETED.Location = New System.Drawing.Point(91, 380)
        Me.LBL_DELETED.Name = "LBL_DELETED"
        Me.LBL_DELETED.Size = New System.Drawing.Size(372, 20)
        Me.LBL_DELETED.TabIndex = 214
        Me.LBL_DELETED.Text = "このアカウント情報は削除済みです。"
        Me.LBL_DELETED.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LBL_SEQ_ID_TITLE
        '
        Me.LBL_SEQ_ID_TITLE.AutoSize = True
        Me.LBL_SEQ_ID_TITLE.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LBL_SEQ_ID_TITLE.ForeColor = System.Drawing.Color.Green
        Me.LBL_SEQ_ID_TITLE.Location = New System.Drawing.Point(12, 386)
        Me.LBL_SEQ_ID_TITLE.Name = "LBL_SEQ_ID_TITLE"
        Me.LBL_SEQ_ID_TITLE.Size = New System.Drawing.Size(40, 12)
        Me.LBL_SEQ_ID_TITLE.TabIndex = 213
        Me.LBL_SEQ_ID_TITLE.Text = "内部ID"
        '
        'LBL_SEQ_ID
        '
        Me.LBL_SEQ_ID.BackColor = System.Drawing.Color.LightYellow
        Me.LBL_SEQ_ID.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LBL_SEQ_ID.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LBL_SEQ_ID.ForeColor = System.Drawing.Color.Blue
        Me.LBL_SEQ_ID.Location = New System.Drawing.Point(54, 380)
        Me.LBL_SEQ_ID.Name = "LBL_SEQ_ID"
        Me.LBL_SEQ_ID.Size = New System.Drawing.Size(35, 20)
        Me.LBL_SEQ_ID.TabIndex = 212
        Me.LBL_SEQ_ID.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'BTN_CANCEL
        '
        Me.BTN_CANCEL.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.BTN_CANCEL.Location = New System.Drawing.Point(0, 0)
        Me.BTN_CANCEL.Name = "BTN_CANCEL"
        Me.BTN_CANCEL.Size = New System.Drawing.Size(0, 0)
        Me.BTN_CANCEL.TabIndex = 211
        Me.BTN_CANCEL.TabStop = False
        Me.BTN_CANCEL.Text = "Cancel"
        Me.BTN_CANCEL.UseVisualStyleBackColor = True
        '
        'StatusStrip1
        '
        Me.StatusStrip1.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.StatusStrip1.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.STS_MODE, Me.STS_GUIDE})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 430)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(671, 22)
        Me.StatusStrip1.SizingGrip = False
        Me.StatusStrip1.TabIndex = 201
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'STS_MODE
        '
        Me.STS_MODE.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.STS_MODE.ForeColor = System.Drawing.Color.Red
        Me.STS_MODE.Name = "STS_MODE"
        Me.STS_MODE.Size = New System.Drawing.Size(75, 17)
        Me.STS_MODE.Text = "(参照モード)"
        '
        'STS_GUIDE
        '
        Me.STS_GUIDE.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.STS_GUIDE.Name = "STS_GUIDE"
        Me.STS_GUIDE.Size = New System.Drawing.Size(556, 17)
        Me.STS_GUIDE.Text = "アカウント、パスワード、登録メールアドレスは右のボタンをクリックするだけでクリップ" & _
            "ボードにコピーされます。"
        '
        'MenuStrip1
        '
        Me.MenuStrip1.BackColor = System.Drawing.Color.LightSteelBlue
        Me.MenuStrip1.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MNU_UPDATE, Me.MNU_CHG_PASSWORD, Me.MNU_CANCEL_COPY})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.ShowItemToolTips = True
        Me.MenuStrip1.Size = New System.Drawing.Size(671, 24)
        Me.MenuStrip1.TabIndex = 203
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'MNU_UPDATE
        '
        Me.MNU_UPDATE.Name = "MNU_UPDATE"
        Me.MNU_UPDATE.Size = New System.Drawing.Size(84, 20)
        Me.MNU_UPDATE.Text = "内容の変更"
        Me.MNU_UPDATE.ToolTipText = "[内容の変更]" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "パスワードの再生成以外の項目についての内容変更を行ないます。"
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
        Me.MNU_CANCEL_COPY.ToolTipText = "[コピーをキャンセル]" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "クリップボードをクリアします。"
        '
        'NotifyIcon1
        '
        Me.NotifyIcon1.ContextMenuStrip = Me.NotifyIconMenu
        Me.NotifyIcon1.Icon = CType(resources.GetObject("NotifyIcon1.Icon"), System.Drawing.Icon)
        Me.NotifyIcon1.Text = "WinSimplePasswordManager"
        Me.NotifyIcon1.Visible = True
        '
        'NotifyIconMenu
        '
        Me.NotifyIconMenu.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.NotifyIconMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NotifyMenuTitle, Me.NotifyMenuID1, Me.NotifyMenuID2, Me.NotifyMenuID3, Me.ToolStripSeparator1, Me.NotifyMenuMAIL, Me.ToolStripSeparator2, Me.NotifyMenuPASS, Me.ToolStripSeparator3, Me.NotifyMenuCancel})
        Me.NotifyIconMenu.Name = "NotifyIconMenu"
        Me.NotifyIconMenu.ShowImageMargin = False
        Me.NotifyIconMenu.Size = New System.Drawing.Size(171, 176)
        '
        'NotifyMenuTitle
        '
        Me.NotifyMenuTitle.BackColor = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(235, Byte), Integer), CType(CType(235, Byte), Integer))
        Me.NotifyMenuTitle.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.NotifyMenuTitle.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.NotifyMenuTitle.ForeColor = System.Drawing.Color.Blue
        Me.NotifyMenuTitle.Name = "NotifyMenuTitle"
        Me.NotifyMenuTitle.Size = New System.Drawing.Size(170, 22)
        Me.NotifyMenuTitle.Text = "タイトル"
        '
        'NotifyMenuID1
        '
        Me.NotifyMenuID1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.NotifyMenuID1.Name = "NotifyMenuID1"
        Me.NotifyMenuID1.Size = New System.Drawing.Size(170, 22)
        Me.NotifyMenuID1.Tag = "1"
        Me.NotifyMenuID1.Text = "「種別１」のコピー"
        '
        'NotifyMenuID2
        '
        Me.NotifyMenuID2.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.NotifyMenuID2.Name = "NotifyMenuID2"
        Me.NotifyMenuID2.Size = New System.Drawing.Size(170, 22)
        Me.NotifyMenuID2.Tag = "2"
        Me.NotifyMenuID2.Text = "「種別２」のコピー"
        '
        'NotifyMenuID3
        '
        Me.NotifyMenuID3.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.NotifyMenuID3.Name = "NotifyMenuID3"
        Me.NotifyMenuID3.Size = New System.Drawing.Size(170, 22)
        Me.NotifyMenuID3.Tag = "3"
        Me.NotifyMenuID3.Text = "「種別３」のコピー"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(167, 6)
        '
        'NotifyMenuMAIL
        '
        Me.NotifyMenuMAIL.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.NotifyMenuMAIL.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.NotifyMenuMAIL.Name = "NotifyMenuMAIL"
        Me.NotifyMenuMAIL.Size = New System.Drawing.Size(170, 22)
        Me.NotifyMenuMAIL.Tag = "0"
        Me.NotifyMenuMAIL.Text = "メールアドレスをコピー"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(167, 6)
        '
        'NotifyMenuPASS
        '
        Me.NotifyMenuPASS.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.NotifyMenuPASS.ForeColor = System.Drawing.Color.Red
        Me.NotifyMenuPASS.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.NotifyMenuPASS.Name = "NotifyMenuPASS"
        Me.NotifyMenuPASS.Size = New System.Drawing.Size(170, 22)
        Me.NotifyMenuPASS.Tag = "4"
        Me.NotifyMenuPASS.Text = "パスワードをコピー"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(167, 6)
        '
        'NotifyMenuCancel
        '
        Me.NotifyMenuCancel.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.NotifyMenuCancel.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.NotifyMenuCancel.Name = "NotifyMenuCancel"
        Me.NotifyMenuCancel.Size = New System.Drawing.Size(170, 22)
        Me.NotifyMenuCancel.Text = "コピーをキャンセル"
        '
        'Timer1
        '
        Me.Timer1.Interval = 7000
        '
        'dlgCopyPassword
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(238, Byte), Integer), CType(CType(238, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.CancelButton = Me.BTN_CANCEL
        Me.ClientSize = New System.Drawing.Size(671, 452)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "dlgCopyPassword"
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "シンプルなパスワード管理ツール２(アカウント情報の参照)"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.GRB_MEMO.ResumeLayout(False)
        Me.GRB_MEMO.PerformLayout()
        Me.GRB_ACCOUNT.ResumeLayout(False)
        Me.GRB_ACCOUNT.PerformLayout()
        Me.GRB_PASSWORD.ResumeLayout(False)
        Me.GRB_PASSWORD.PerformLayout()
        Me.GRB_SITE.ResumeLayout(False)
        Me.GRB_SITE.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.NotifyIconMenu.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents STS_GUIDE As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents MNU_UPDATE As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MNU_CHG_PASSWORD As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LBL_URL As System.Windows.Forms.Label
    Friend WithEvents TXT_MEMO As System.Windows.Forms.TextBox
    Friend WithEvents LBL_NEXT_UPD As System.Windows.Forms.Label
    Friend WithEvents LBL_LAST_UPD As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents CHK_PASSWORD As System.Windows.Forms.CheckBox
    Friend WithEvents LBL_JENRE As System.Windows.Forms.Label
    Friend WithEvents LBL_TITLE As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents BTN_COPY_ID1 As System.Windows.Forms.Button
    Friend WithEvents BTN_GO_URL As System.Windows.Forms.Button
    Friend WithEvents LBL_AC_JENRE3 As System.Windows.Forms.Label
    Friend WithEvents BTN_COPY_ID2 As System.Windows.Forms.Button
    Friend WithEvents LBL_AC_JENRE2 As System.Windows.Forms.Label
    Friend WithEvents LBL_AC_JENRE1 As System.Windows.Forms.Label
    Friend WithEvents BTN_COPY_ID3 As System.Windows.Forms.Button
    Friend WithEvents BTN_COPY_MAIL As System.Windows.Forms.Button
    Friend WithEvents BTN_COPY_PASS As System.Windows.Forms.Button
    Friend WithEvents MNU_CANCEL_COPY As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents TXT_ACCOUNT_ID1 As System.Windows.Forms.TextBox
    Friend WithEvents TXT_ACCOUNT_ID2 As System.Windows.Forms.TextBox
    Friend WithEvents TXT_ACCOUNT_ID3 As System.Windows.Forms.TextBox
    Friend WithEvents TXT_PASSWORD As System.Windows.Forms.TextBox
    Friend WithEvents TXT_EMAIL As System.Windows.Forms.TextBox
    Friend WithEvents BTN_CANCEL As System.Windows.Forms.Button
    Friend WithEvents LBL_CURR_UPD As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents NotifyIcon1 As System.Windows.Forms.NotifyIcon
    Friend WithEvents NotifyIconMenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents NotifyMenuID1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NotifyMenuID2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NotifyMenuID3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents NotifyMenuMAIL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents NotifyMenuPASS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents NotifyMenuCancel As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents STS_MODE As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents LBL_DELETED As System.Windows.Forms.Label
    Friend WithEvents LBL_SEQ_ID_TITLE As System.Windows.Forms.Label
    Friend WithEvents LBL_SEQ_ID As System.Windows.Forms.Label
    Friend WithEvents NotifyMenuTitle As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LBL_URL2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents BTN_GO_URL2 As System.Windows.Forms.Button
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents LBL_SEQ2 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents CHK_CLOSE_PWCOPY As System.Windows.Forms.CheckBox
    Friend WithEvents CHK_MEMO As System.Windows.Forms.CheckBox
    Friend WithEvents GRB_SITE As WinSimplePasswordManager.ColoredGroupBox2
    Friend WithEvents GRB_MEMO As WinSimplePasswordManager.ColoredGroupBox2
    Friend WithEvents GRB_ACCOUNT As WinSimplePasswordManager.ColoredGroupBox2
    Friend WithEvents GRB_PASSWORD As WinSimplePasswordManager.ColoredGroupBox2
End Class
