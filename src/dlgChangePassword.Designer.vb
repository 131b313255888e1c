<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dlgChangePassword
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
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(dlgChangePassword))
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip
        Me.STS_MODE = New System.Windows.Forms.ToolStripStatusLabel
        Me.STS_GUIDE = New System.Windows.Forms.ToolStripStatusLabel
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.GRB_PASS_POLICY = New WinSimplePasswordManager.ColoredGroupBox2
        Me.LBL_PASS_KETASU_MAX = New System.Windows.Forms.Label
        Me.LBL_PASS_KETASU_MIN = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.LBL_PASS_DIFF = New System.Windows.Forms.Label
        Me.LBL_PW_KIGOU = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.CHK_PASSWORD = New System.Windows.Forms.CheckBox
        Me.GRB_PASSWORD = New WinSimplePasswordManager.ColoredGroupBox2
        Me.BTN_COPY_P_PASSWORD = New System.Windows.Forms.Button
        Me.BTN_COPY_PASSWORD = New System.Windows.Forms.Button
        Me.TXT_P_PASSWORD = New System.Windows.Forms.TextBox
        Me.LBL_P_PASSWORD = New System.Windows.Forms.Label
        Me.TXT_PASSWORD = New System.Windows.Forms.TextBox
        Me.LBL_PASSWORD = New System.Windows.Forms.Label
        Me.LBL_TITLE = New System.Windows.Forms.Label
        Me.PNL_GUIDE = New System.Windows.Forms.Panel
        Me.LBL_GUIDE = New System.Windows.Forms.Label
        Me.BTN_REMAKE_PASSWORD = New System.Windows.Forms.Button
        Me.BTN_OK = New System.Windows.Forms.Button
        Me.Label26 = New System.Windows.Forms.Label
        Me.BTN_CANCEL = New System.Windows.Forms.Button
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.StatusStrip1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.GRB_PASS_POLICY.SuspendLayout()
        Me.GRB_PASSWORD.SuspendLayout()
        Me.PNL_GUIDE.SuspendLayout()
        Me.SuspendLayout()
        '
        'StatusStrip1
        '
        Me.StatusStrip1.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.StatusStrip1.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.STS_MODE, Me.STS_GUIDE})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 332)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(543, 22)
        Me.StatusStrip1.SizingGrip = False
        Me.StatusStrip1.TabIndex = 201
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'STS_MODE
        '
        Me.STS_MODE.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.STS_MODE.ForeColor = System.Drawing.Color.Red
        Me.STS_MODE.Name = "STS_MODE"
        Me.STS_MODE.Size = New System.Drawing.Size(134, 17)
        Me.STS_MODE.Text = "(パスワード変更モード)"
        '
        'STS_GUIDE
        '
        Me.STS_GUIDE.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.STS_GUIDE.Name = "STS_GUIDE"
        Me.STS_GUIDE.Size = New System.Drawing.Size(270, 17)
        Me.STS_GUIDE.Text = "右下の｢登録｣ボタンでデータベースに登録されます。"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.GRB_PASS_POLICY)
        Me.Panel1.Controls.Add(Me.CHK_PASSWORD)
        Me.Panel1.Controls.Add(Me.GRB_PASSWORD)
        Me.Panel1.Controls.Add(Me.LBL_TITLE)
        Me.Panel1.Controls.Add(Me.PNL_GUIDE)
        Me.Panel1.Controls.Add(Me.BTN_REMAKE_PASSWORD)
        Me.Panel1.Controls.Add(Me.BTN_OK)
        Me.Panel1.Controls.Add(Me.Label26)
        Me.Panel1.Controls.Add(Me.BTN_CANCEL)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(543, 332)
        Me.Panel1.TabIndex = 0
        '
        'GRB_PASS_POLICY
        '
        Me.GRB_PASS_POLICY.BorderColor = System.Drawing.SystemColors.AppWorkspace
        Me.GRB_PASS_POLICY.Controls.Add(Me.LBL_PASS_KETASU_MAX)
        Me.GRB_PASS_POLICY.Controls.Add(Me.LBL_PASS_KETASU_MIN)
        Me.GRB_PASS_POLICY.Controls.Add(Me.Label5)
        Me.GRB_PASS_POLICY.Controls.Add(Me.Label4)
        Me.GRB_PASS_POLICY.Controls.Add(Me.LBL_PASS_DIFF)
        Me.GRB_PASS_POLICY.Controls.Add(Me.LBL_PW_KIGOU)
        Me.GRB_PASS_POLICY.Controls.Add(Me.Label3)
        Me.GRB_PASS_POLICY.Controls.Add(Me.Label1)
        Me.GRB_PASS_POLICY.Location = New System.Drawing.Point(7, 207)
        Me.GRB_PASS_POLICY.Name = "GRB_PASS_POLICY"
        Me.GRB_PASS_POLICY.Padding = New System.Windows.Forms.Padding(0, 6, 0, 0)
        Me.GRB_PASS_POLICY.Size = New System.Drawing.Size(528, 90)
        Me.GRB_PASS_POLICY.TabIndex = 2
        Me.GRB_PASS_POLICY.TitleFont = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.GRB_PASS_POLICY.TitleForeColor = System.Drawing.Color.Purple
        Me.GRB_PASS_POLICY.TitleText = "パスワードポリシー"
        '
        'LBL_PASS_KETASU_MAX
        '
        Me.LBL_PASS_KETASU_MAX.BackColor = System.Drawing.Color.LightYellow
        Me.LBL_PASS_KETASU_MAX.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LBL_PASS_KETASU_MAX.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LBL_PASS_KETASU_MAX.ForeColor = System.Drawing.Color.Blue
        Me.LBL_PASS_KETASU_MAX.Location = New System.Drawing.Point(164, 16)
        Me.LBL_PASS_KETASU_MAX.Name = "LBL_PASS_KETASU_MAX"
        Me.LBL_PASS_KETASU_MAX.Size = New System.Drawing.Size(27, 20)
        Me.LBL_PASS_KETASU_MAX.TabIndex = 138
        Me.LBL_PASS_KETASU_MAX.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LBL_PASS_KETASU_MIN
        '
        Me.LBL_PASS_KETASU_MIN.BackColor = System.Drawing.Color.LightYellow
        Me.LBL_PASS_KETASU_MIN.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LBL_PASS_KETASU_MIN.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LBL_PASS_KETASU_MIN.ForeColor = System.Drawing.Color.Blue
        Me.LBL_PASS_KETASU_MIN.Location = New System.Drawing.Point(114, 16)
        Me.LBL_PASS_KETASU_MIN.Name = "LBL_PASS_KETASU_MIN"
        Me.LBL_PASS_KETASU_MIN.Size = New System.Drawing.Size(27, 20)
        Me.LBL_PASS_KETASU_MIN.TabIndex = 134
        Me.LBL_PASS_KETASU_MIN.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Green
        Me.Label5.Location = New System.Drawing.Point(71, 45)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(41, 12)
        Me.Label5.TabIndex = 137
        Me.Label5.Text = "難易度"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Green
        Me.Label4.Location = New System.Drawing.Point(144, 21)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(17, 12)
        Me.Label4.TabIndex = 139
        Me.Label4.Text = "～"
        '
        'LBL_PASS_DIFF
        '
        Me.LBL_PASS_DIFF.BackColor = System.Drawing.Color.LightYellow
        Me.LBL_PASS_DIFF.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LBL_PASS_DIFF.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LBL_PASS_DIFF.ForeColor = System.Drawing.Color.Blue
        Me.LBL_PASS_DIFF.Location = New System.Drawing.Point(114, 40)
        Me.LBL_PASS_DIFF.Name = "LBL_PASS_DIFF"
        Me.LBL_PASS_DIFF.Size = New System.Drawing.Size(319, 20)
        Me.LBL_PASS_DIFF.TabIndex = 136
        Me.LBL_PASS_DIFF.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.LBL_PASS_DIFF, "プリセットパスワードが選択されている場合は" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "「パスワードのヒント」が表示されます。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "クリックするとコピーされます。")
        '
        'LBL_PW_KIGOU
        '
        Me.LBL_PW_KIGOU.BackColor = System.Drawing.Color.LightYellow
        Me.LBL_PW_KIGOU.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LBL_PW_KIGOU.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LBL_PW_KIGOU.ForeColor = System.Drawing.Color.Blue
        Me.LBL_PW_KIGOU.Location = New System.Drawing.Point(114, 64)
        Me.LBL_PW_KIGOU.Name = "LBL_PW_KIGOU"
        Me.LBL_PW_KIGOU.Size = New System.Drawing.Size(319, 20)
        Me.LBL_PW_KIGOU.TabIndex = 132
        Me.LBL_PW_KIGOU.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Green
        Me.Label3.Location = New System.Drawing.Point(29, 21)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(83, 12)
        Me.Label3.TabIndex = 135
        Me.Label3.Text = "パスワード桁数"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Green
        Me.Label1.Location = New System.Drawing.Point(47, 69)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(65, 12)
        Me.Label1.TabIndex = 133
        Me.Label1.Text = "記号文字種"
        '
        'CHK_PASSWORD
        '
        Me.CHK_PASSWORD.AutoSize = True
        Me.CHK_PASSWORD.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.CHK_PASSWORD.ForeColor = System.Drawing.Color.Green
        Me.CHK_PASSWORD.Location = New System.Drawing.Point(99, 130)
        Me.CHK_PASSWORD.Name = "CHK_PASSWORD"
        Me.CHK_PASSWORD.Size = New System.Drawing.Size(132, 16)
        Me.CHK_PASSWORD.TabIndex = 0
        Me.CHK_PASSWORD.TabStop = False
        Me.CHK_PASSWORD.Text = "マスクしないで表示する"
        Me.CHK_PASSWORD.UseVisualStyleBackColor = True
        '
        'GRB_PASSWORD
        '
        Me.GRB_PASSWORD.BorderColor = System.Drawing.SystemColors.AppWorkspace
        Me.GRB_PASSWORD.Controls.Add(Me.BTN_COPY_P_PASSWORD)
        Me.GRB_PASSWORD.Controls.Add(Me.BTN_COPY_PASSWORD)
        Me.GRB_PASSWORD.Controls.Add(Me.TXT_P_PASSWORD)
        Me.GRB_PASSWORD.Controls.Add(Me.LBL_P_PASSWORD)
        Me.GRB_PASSWORD.Controls.Add(Me.TXT_PASSWORD)
        Me.GRB_PASSWORD.Controls.Add(Me.LBL_PASSWORD)
        Me.GRB_PASSWORD.Location = New System.Drawing.Point(7, 131)
        Me.GRB_PASSWORD.Name = "GRB_PASSWORD"
        Me.GRB_PASSWORD.Padding = New System.Windows.Forms.Padding(0, 6, 0, 0)
        Me.GRB_PASSWORD.Size = New System.Drawing.Size(528, 70)
        Me.GRB_PASSWORD.TabIndex = 1
        Me.GRB_PASSWORD.TitleFont = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.GRB_PASSWORD.TitleForeColor = System.Drawing.Color.Purple
        Me.GRB_PASSWORD.TitleText = "パスワード"
        '
        'BTN_COPY_P_PASSWORD
        '
        Me.BTN_COPY_P_PASSWORD.BackColor = System.Drawing.Color.FromArgb(CType(CType(218, Byte), Integer), CType(CType(218, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.BTN_COPY_P_PASSWORD.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.BTN_COPY_P_PASSWORD.ForeColor = System.Drawing.Color.Green
        Me.BTN_COPY_P_PASSWORD.Location = New System.Drawing.Point(433, 18)
        Me.BTN_COPY_P_PASSWORD.Name = "BTN_COPY_P_PASSWORD"
        Me.BTN_COPY_P_PASSWORD.Size = New System.Drawing.Size(88, 22)
        Me.BTN_COPY_P_PASSWORD.TabIndex = 1
        Me.BTN_COPY_P_PASSWORD.TabStop = False
        Me.BTN_COPY_P_PASSWORD.Tag = "0"
        Me.BTN_COPY_P_PASSWORD.Text = "⇒コピー(&Z)"
        Me.BTN_COPY_P_PASSWORD.UseVisualStyleBackColor = False
        '
        'BTN_COPY_PASSWORD
        '
        Me.BTN_COPY_PASSWORD.BackColor = System.Drawing.Color.FromArgb(CType(CType(218, Byte), Integer), CType(CType(218, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.BTN_COPY_PASSWORD.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.BTN_COPY_PASSWORD.ForeColor = System.Drawing.Color.Red
        Me.BTN_COPY_PASSWORD.Location = New System.Drawing.Point(433, 42)
        Me.BTN_COPY_PASSWORD.Name = "BTN_COPY_PASSWORD"
        Me.BTN_COPY_PASSWORD.Size = New System.Drawing.Size(88, 22)
        Me.BTN_COPY_PASSWORD.TabIndex = 3
        Me.BTN_COPY_PASSWORD.TabStop = False
        Me.BTN_COPY_PASSWORD.Tag = "1"
        Me.BTN_COPY_PASSWORD.Text = "⇒コピー(&P)"
        Me.BTN_COPY_PASSWORD.UseVisualStyleBackColor = False
        '
        'TXT_P_PASSWORD
        '
        Me.TXT_P_PASSWORD.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.TXT_P_PASSWORD.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TXT_P_PASSWORD.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.TXT_P_PASSWORD.Location = New System.Drawing.Point(114, 19)
        Me.TXT_P_PASSWORD.Name = "TXT_P_PASSWORD"
        Me.TXT_P_PASSWORD.PasswordChar = Global.Microsoft.VisualBasic.ChrW(9679)
        Me.TXT_P_PASSWORD.ReadOnly = True
        Me.TXT_P_PASSWORD.Size = New System.Drawing.Size(319, 20)
        Me.TXT_P_PASSWORD.TabIndex = 0
        Me.TXT_P_PASSWORD.TabStop = False
        '
        'LBL_P_PASSWORD
        '
        Me.LBL_P_PASSWORD.AutoSize = True
        Me.LBL_P_PASSWORD.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LBL_P_PASSWORD.ForeColor = System.Drawing.Color.Green
        Me.LBL_P_PASSWORD.Location = New System.Drawing.Point(7, 23)
        Me.LBL_P_PASSWORD.Name = "LBL_P_PASSWORD"
        Me.LBL_P_PASSWORD.Size = New System.Drawing.Size(105, 12)
        Me.LBL_P_PASSWORD.TabIndex = 131
        Me.LBL_P_PASSWORD.Text = "今までのパスワード"
        '
        'TXT_PASSWORD
        '
        Me.TXT_PASSWORD.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TXT_PASSWORD.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.TXT_PASSWORD.Location = New System.Drawing.Point(114, 43)
        Me.TXT_PASSWORD.Name = "TXT_PASSWORD"
        Me.TXT_PASSWORD.PasswordChar = Global.Microsoft.VisualBasic.ChrW(9679)
        Me.TXT_PASSWORD.Size = New System.Drawing.Size(319, 20)
        Me.TXT_PASSWORD.TabIndex = 2
        '
        'LBL_PASSWORD
        '
        Me.LBL_PASSWORD.AutoSize = True
        Me.LBL_PASSWORD.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LBL_PASSWORD.ForeColor = System.Drawing.Color.Red
        Me.LBL_PASSWORD.Location = New System.Drawing.Point(13, 47)
        Me.LBL_PASSWORD.Name = "LBL_PASSWORD"
        Me.LBL_PASSWORD.Size = New System.Drawing.Size(99, 12)
        Me.LBL_PASSWORD.TabIndex = 130
        Me.LBL_PASSWORD.Text = "新しいパスワード"
        '
        'LBL_TITLE
        '
        Me.LBL_TITLE.BackColor = System.Drawing.Color.LightYellow
        Me.LBL_TITLE.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LBL_TITLE.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LBL_TITLE.ForeColor = System.Drawing.Color.Blue
        Me.LBL_TITLE.Location = New System.Drawing.Point(70, 104)
        Me.LBL_TITLE.Name = "LBL_TITLE"
        Me.LBL_TITLE.Size = New System.Drawing.Size(464, 20)
        Me.LBL_TITLE.TabIndex = 224
        Me.LBL_TITLE.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'PNL_GUIDE
        '
        Me.PNL_GUIDE.BackColor = System.Drawing.Color.Red
        Me.PNL_GUIDE.Controls.Add(Me.LBL_GUIDE)
        Me.PNL_GUIDE.Location = New System.Drawing.Point(6, 6)
        Me.PNL_GUIDE.Margin = New System.Windows.Forms.Padding(0)
        Me.PNL_GUIDE.Name = "PNL_GUIDE"
        Me.PNL_GUIDE.Padding = New System.Windows.Forms.Padding(1)
        Me.PNL_GUIDE.Size = New System.Drawing.Size(529, 92)
        Me.PNL_GUIDE.TabIndex = 227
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
        Me.LBL_GUIDE.Size = New System.Drawing.Size(527, 90)
        Me.LBL_GUIDE.TabIndex = 103
        Me.LBL_GUIDE.Text = resources.GetString("LBL_GUIDE.Text")
        '
        'BTN_REMAKE_PASSWORD
        '
        Me.BTN_REMAKE_PASSWORD.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.BTN_REMAKE_PASSWORD.ForeColor = System.Drawing.Color.Blue
        Me.BTN_REMAKE_PASSWORD.Location = New System.Drawing.Point(7, 301)
        Me.BTN_REMAKE_PASSWORD.Name = "BTN_REMAKE_PASSWORD"
        Me.BTN_REMAKE_PASSWORD.Size = New System.Drawing.Size(148, 26)
        Me.BTN_REMAKE_PASSWORD.TabIndex = 3
        Me.BTN_REMAKE_PASSWORD.TabStop = False
        Me.BTN_REMAKE_PASSWORD.Text = "パスワード再生成"
        Me.ToolTip1.SetToolTip(Me.BTN_REMAKE_PASSWORD, "「新しいパスワード」を生成し直します。")
        Me.BTN_REMAKE_PASSWORD.UseVisualStyleBackColor = True
        '
        'BTN_OK
        '
        Me.BTN_OK.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.BTN_OK.ForeColor = System.Drawing.Color.Red
        Me.BTN_OK.Location = New System.Drawing.Point(387, 301)
        Me.BTN_OK.Name = "BTN_OK"
        Me.BTN_OK.Size = New System.Drawing.Size(148, 26)
        Me.BTN_OK.TabIndex = 4
        Me.BTN_OK.Text = "登録"
        Me.ToolTip1.SetToolTip(Me.BTN_OK, "表示されている「新しいパスワード」を現在のパスワードとして登録します。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "サイト側と同期が取れていることを確認して下さい。")
        Me.BTN_OK.UseVisualStyleBackColor = True
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label26.ForeColor = System.Drawing.Color.Green
        Me.Label26.Location = New System.Drawing.Point(9, 108)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(59, 12)
        Me.Label26.TabIndex = 223
        Me.Label26.Text = "サイト名称"
        '
        'BTN_CANCEL
        '
        Me.BTN_CANCEL.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.BTN_CANCEL.Location = New System.Drawing.Point(0, 0)
        Me.BTN_CANCEL.Name = "BTN_CANCEL"
        Me.BTN_CANCEL.Size = New System.Drawing.Size(0, 0)
        Me.BTN_CANCEL.TabIndex = 226
        Me.BTN_CANCEL.TabStop = False
        Me.BTN_CANCEL.Text = "Cancel"
        Me.BTN_CANCEL.UseVisualStyleBackColor = True
        '
        'Timer1
        '
        Me.Timer1.Interval = 7000
        '
        'dlgChangePassword
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(238, Byte), Integer), CType(CType(238, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.CancelButton = Me.BTN_CANCEL
        Me.ClientSize = New System.Drawing.Size(543, 354)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "dlgChangePassword"
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "シンプルなパスワード管理ツール２(新規パスワード生成)"
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.GRB_PASS_POLICY.ResumeLayout(False)
        Me.GRB_PASS_POLICY.PerformLayout()
        Me.GRB_PASSWORD.ResumeLayout(False)
        Me.GRB_PASSWORD.PerformLayout()
        Me.PNL_GUIDE.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents STS_MODE As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents STS_GUIDE As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents LBL_GUIDE As System.Windows.Forms.Label
    Friend WithEvents LBL_TITLE As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents BTN_OK As System.Windows.Forms.Button
    Friend WithEvents BTN_CANCEL As System.Windows.Forms.Button
    Friend WithEvents BTN_REMAKE_PASSWORD As System.Windows.Forms.Button
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents LBL_PASS_DIFF As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents LBL_PASS_KETASU_MIN As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents LBL_PW_KIGOU As System.Windows.Forms.Label
    Friend WithEvents PNL_GUIDE As System.Windows.Forms.Panel
    Friend WithEvents LBL_PASS_KETASU_MAX As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents BTN_COPY_P_PASSWORD As System.Windows.Forms.Button
    Friend WithEvents BTN_COPY_PASSWORD As System.Windows.Forms.Button
    Friend WithEvents TXT_P_PASSWORD As System.Windows.Forms.TextBox
    Friend WithEvents LBL_P_PASSWORD As System.Windows.Forms.Label
    Friend WithEvents TXT_PASSWORD As System.Windows.Forms.TextBox
    Friend WithEvents LBL_PASSWORD As System.Windows.Forms.Label
    Friend WithEvents CHK_PASSWORD As System.Windows.Forms.CheckBox
    Friend WithEvents GRB_PASSWORD As WinSimplePasswordManager.ColoredGroupBox2
    Friend WithEvents GRB_PASS_POLICY As WinSimplePasswordManager.ColoredGroupBox2
End Class
