<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmListForm
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために disposeをオーバーライドします。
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

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmListForm))
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.MNU_CBO_JENRE = New System.Windows.Forms.ToolStripComboBox()
        Me.MNU_CBO_MODE = New System.Windows.Forms.ToolStripComboBox()
        Me.MNU_NEW = New System.Windows.Forms.ToolStripMenuItem()
        Me.MNU_KENSAKU = New System.Windows.Forms.ToolStripMenuItem()
        Me.MNU_TASKTRAY = New System.Windows.Forms.ToolStripMenuItem()
        Me.MNU_OPT_GROUP = New System.Windows.Forms.ToolStripMenuItem()
        Me.MNU_COL_RESET = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.MNU_BKUP_GRB = New System.Windows.Forms.ToolStripMenuItem()
        Me.MNU_EXCEL_OUT = New System.Windows.Forms.ToolStripMenuItem()
        Me.MNU_TEXT_OUT = New System.Windows.Forms.ToolStripMenuItem()
        Me.MNU_BACKUP = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.MNU_EXCEL_IN = New System.Windows.Forms.ToolStripMenuItem()
        Me.MNU_RESTORE = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.MNU_OPTION = New System.Windows.Forms.ToolStripMenuItem()
        Me.MNU_GUIDE = New System.Windows.Forms.ToolStripMenuItem()
        Me.MNU_HELP = New System.Windows.Forms.ToolStripMenuItem()
        Me.MNU_HELP2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MNU_HELP3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MNU_CHECK_VER = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.MNU_COLOR_GUIDE = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.MNU_VERSION = New System.Windows.Forms.ToolStripMenuItem()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.STS_GUIDE = New System.Windows.Forms.ToolStripStatusLabel()
        Me.STS_KENSAKU_GUIDE = New System.Windows.Forms.ToolStripStatusLabel()
        Me.DGV_ICHIRAN = New System.Windows.Forms.DataGridView()
        Me.PNL_SYORITYU = New System.Windows.Forms.Panel()
        Me.LBL_SYORITYU = New System.Windows.Forms.Label()
        Me.MenuStrip1.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        CType(Me.DGV_ICHIRAN, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PNL_SYORITYU.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.BackColor = System.Drawing.Color.LightSteelBlue
        Me.MenuStrip1.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MNU_CBO_JENRE, Me.MNU_CBO_MODE, Me.MNU_NEW, Me.MNU_KENSAKU, Me.MNU_TASKTRAY, Me.MNU_OPT_GROUP, Me.MNU_GUIDE})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.ShowItemToolTips = True
        Me.MenuStrip1.Size = New System.Drawing.Size(982, 25)
        Me.MenuStrip1.TabIndex = 0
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
        'MNU_CBO_MODE
        '
        Me.MNU_CBO_MODE.DropDownHeight = 132
        Me.MNU_CBO_MODE.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.MNU_CBO_MODE.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.MNU_CBO_MODE.IntegralHeight = False
        Me.MNU_CBO_MODE.Items.AddRange(New Object() {"(通常)", "削除分も表示"})
        Me.MNU_CBO_MODE.Name = "MNU_CBO_MODE"
        Me.MNU_CBO_MODE.Size = New System.Drawing.Size(105, 21)
        Me.MNU_CBO_MODE.ToolTipText = "[表示モード選択]" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "「表示モード」の切替です。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "削除分も表示させる場合は、削除分はグレーで表" &
    "示されます。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'MNU_NEW
        '
        Me.MNU_NEW.Name = "MNU_NEW"
        Me.MNU_NEW.Size = New System.Drawing.Size(87, 21)
        Me.MNU_NEW.Text = "新規登録(&N)"
        Me.MNU_NEW.ToolTipText = "[新規登録]" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "アカウント情報の新規登録(追加)を行ないます。"
        '
        'MNU_KENSAKU
        '
        Me.MNU_KENSAKU.Name = "MNU_KENSAKU"
        Me.MNU_KENSAKU.Size = New System.Drawing.Size(60, 21)
        Me.MNU_KENSAKU.Text = "検索(&F)"
        Me.MNU_KENSAKU.ToolTipText = "[検索]" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "検索指定画面を表示して絞り込みを行ないます。"
        '
        'MNU_TASKTRAY
        '
        Me.MNU_TASKTRAY.Name = "MNU_TASKTRAY"
        Me.MNU_TASKTRAY.Size = New System.Drawing.Size(129, 21)
        Me.MNU_TASKTRAY.Text = "タスクトレイモード(&T)"
        Me.MNU_TASKTRAY.ToolTipText = "[タスクトレイモード]" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "タスクトレイアイコンのみの表示に移行して、" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "小さなアカウントリス" &
    "トを表示させる機能に移行します。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "右クリックメニューから通常モードに戻せます。"
        '
        'MNU_OPT_GROUP
        '
        Me.MNU_OPT_GROUP.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MNU_COL_RESET, Me.ToolStripSeparator4, Me.MNU_BKUP_GRB, Me.ToolStripSeparator1, Me.MNU_OPTION})
        Me.MNU_OPT_GROUP.Name = "MNU_OPT_GROUP"
        Me.MNU_OPT_GROUP.Size = New System.Drawing.Size(89, 21)
        Me.MNU_OPT_GROUP.Text = "オプション(&P)"
        Me.MNU_OPT_GROUP.ToolTipText = "[オプション]" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "オプションメニューを表示します。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "バックアップなどデータ保全" &
    "での重要なメニューがあります。"
        '
        'MNU_COL_RESET
        '
        Me.MNU_COL_RESET.Name = "MNU_COL_RESET"
        Me.MNU_COL_RESET.Size = New System.Drawing.Size(163, 22)
        Me.MNU_COL_RESET.Text = "列リセット(&R)"
        Me.MNU_COL_RESET.ToolTipText = "[列リセット]" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "一覧表示の列幅、列配置順をデフォルトに戻します。"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(160, 6)
        '
        'MNU_BKUP_GRB
        '
        Me.MNU_BKUP_GRB.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MNU_EXCEL_OUT, Me.MNU_TEXT_OUT, Me.MNU_BACKUP, Me.ToolStripSeparator5, Me.MNU_EXCEL_IN, Me.MNU_RESTORE})
        Me.MNU_BKUP_GRB.Name = "MNU_BKUP_GRB"
        Me.MNU_BKUP_GRB.Size = New System.Drawing.Size(163, 22)
        Me.MNU_BKUP_GRB.Text = "データ入出力(&D)"
        Me.MNU_BKUP_GRB.ToolTipText = "[データ入出力]" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "データ入出力メニューを表示します。"
        '
        'MNU_EXCEL_OUT
        '
        Me.MNU_EXCEL_OUT.Name = "MNU_EXCEL_OUT"
        Me.MNU_EXCEL_OUT.Size = New System.Drawing.Size(228, 22)
        Me.MNU_EXCEL_OUT.Text = "Excelへ出力(&O)"
        Me.MNU_EXCEL_OUT.ToolTipText = "[Excelへ出力]" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "登録されているアカウント情報をExcelに出力します。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(Excel" &
    "上ではパスワードが可視状態となります)"
        '
        'MNU_TEXT_OUT
        '
        Me.MNU_TEXT_OUT.Name = "MNU_TEXT_OUT"
        Me.MNU_TEXT_OUT.Size = New System.Drawing.Size(228, 22)
        Me.MNU_TEXT_OUT.Text = "テキストファイルへの出力(&T)"
        Me.MNU_TEXT_OUT.ToolTipText = "[テキストファイルへ出力]" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "登録されているアカウント情報をテキストファイルに出力します。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(" &
    "テキストファイル上ではパスワードが可視状態となります)"
        '
        'MNU_BACKUP
        '
        Me.MNU_BACKUP.Name = "MNU_BACKUP"
        Me.MNU_BACKUP.Size = New System.Drawing.Size(228, 22)
        Me.MNU_BACKUP.Text = "MDBバックアップ(&B)"
        Me.MNU_BACKUP.ToolTipText = "[MDBバックアップ]" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "データを保持するMDBのバックアップを行ないます。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "メモリ不良や" &
    "停電などの事故は想定されますから" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "万が一データが読み出せなくなったという場合に備えて、" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "定期的にバックアッ" &
    "プを行なうことを推奨します。"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(225, 6)
        '
        'MNU_EXCEL_IN
        '
        Me.MNU_EXCEL_IN.Name = "MNU_EXCEL_IN"
        Me.MNU_EXCEL_IN.Size = New System.Drawing.Size(228, 22)
        Me.MNU_EXCEL_IN.Text = "Excelから取込み(&I)"
        Me.MNU_EXCEL_IN.ToolTipText = "[Excelから取込み]" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "「Excelへ出力」でエクスポートしたレイアウトのExcelシートから" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "アカウント" &
    "情報を一括して取り込みます。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "追加登録か全件置き換え(新規登録)の選択ができます。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "誤操作に備えるた" &
    "めに事前に「MDBバックアップ」を行なって下さい。"
        '
        'MNU_RESTORE
        '
        Me.MNU_RESTORE.Name = "MNU_RESTORE"
        Me.MNU_RESTORE.Size = New System.Drawing.Size(228, 22)
        Me.MNU_RESTORE.Text = "MDBリストア(&R)"
        Me.MNU_RESTORE.ToolTipText = "[MDBリストア]" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "バックアップされていたMDBから本体データのリストアを行ないます。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "古いバックアップからのリストアを行なった場合は、" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "最新のパスワードなどの情報が古いデータで置き換わる可能性があります。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "現在のデータが破壊されて読み出せないなどのやむを得ない場合を除いては" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "このメニューを起動することは推奨いたしません。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(160, 6)
        '
        'MNU_OPTION
        '
        Me.MNU_OPTION.Name = "MNU_OPTION"
        Me.MNU_OPTION.Size = New System.Drawing.Size(163, 22)
        Me.MNU_OPTION.Text = "設定変更(&O)"
        Me.MNU_OPTION.ToolTipText = "[設定変更]" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "本プログラムの設定変更を行ないます。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'MNU_GUIDE
        '
        Me.MNU_GUIDE.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MNU_HELP, Me.MNU_HELP2, Me.MNU_HELP3, Me.MNU_CHECK_VER, Me.ToolStripSeparator2, Me.MNU_COLOR_GUIDE, Me.ToolStripSeparator3, Me.MNU_VERSION})
        Me.MNU_GUIDE.Name = "MNU_GUIDE"
        Me.MNU_GUIDE.Size = New System.Drawing.Size(66, 21)
        Me.MNU_GUIDE.Text = "ガイド(&H)"
        Me.MNU_GUIDE.ToolTipText = "[ガイド]" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "ガイドメニューを表示します。"
        '
        'MNU_HELP
        '
        Me.MNU_HELP.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.MNU_HELP.Name = "MNU_HELP"
        Me.MNU_HELP.Size = New System.Drawing.Size(211, 22)
        Me.MNU_HELP.Text = "概要説明(&H)"
        Me.MNU_HELP.ToolTipText = "[概要説明]" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "本処理の概要説明が表示されます。"
        '
        'MNU_HELP2
        '
        Me.MNU_HELP2.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.MNU_HELP2.Name = "MNU_HELP2"
        Me.MNU_HELP2.Size = New System.Drawing.Size(211, 22)
        Me.MNU_HELP2.Text = "管理のあり方(&K)"
        Me.MNU_HELP2.ToolTipText = "[管理のあり方]" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "私見ですが管理のあり方です。"
        '
        'MNU_HELP3
        '
        Me.MNU_HELP3.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.MNU_HELP3.Name = "MNU_HELP3"
        Me.MNU_HELP3.Size = New System.Drawing.Size(211, 22)
        Me.MNU_HELP3.Text = "導入ガイド(&D)"
        Me.MNU_HELP3.ToolTipText = "[導入ガイド]" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Excelでお仕事！サイトに配置している最新の導入ガイドのページを表示します。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "上部に更新履歴があるのでバージョン情報で表示されるバージョンより" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "新しいものがある場合はダウンロードさせて更新して下さい" &
    "。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'MNU_CHECK_VER
        '
        Me.MNU_CHECK_VER.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.MNU_CHECK_VER.Name = "MNU_CHECK_VER"
        Me.MNU_CHECK_VER.Size = New System.Drawing.Size(211, 22)
        Me.MNU_CHECK_VER.Text = "最新バージョンチェック(&L)"
        Me.MNU_CHECK_VER.ToolTipText = "[最新バージョンチェック]" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "新しいバージョンがリリースされているかチェックします。"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(208, 6)
        '
        'MNU_COLOR_GUIDE
        '
        Me.MNU_COLOR_GUIDE.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.MNU_COLOR_GUIDE.Name = "MNU_COLOR_GUIDE"
        Me.MNU_COLOR_GUIDE.Size = New System.Drawing.Size(211, 22)
        Me.MNU_COLOR_GUIDE.Text = "色の説明(&C)"
        Me.MNU_COLOR_GUIDE.ToolTipText = "[色の説明]" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "一覧の塗りつぶし色の説明を表示します。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(208, 6)
        '
        'MNU_VERSION
        '
        Me.MNU_VERSION.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.MNU_VERSION.Name = "MNU_VERSION"
        Me.MNU_VERSION.Size = New System.Drawing.Size(211, 22)
        Me.MNU_VERSION.Text = "バージョン情報(&V)"
        Me.MNU_VERSION.ToolTipText = "[バージョン情報]" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "バージョン情報を表示します。"
        '
        'StatusStrip1
        '
        Me.StatusStrip1.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.StatusStrip1.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.STS_GUIDE, Me.STS_KENSAKU_GUIDE})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 428)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(982, 22)
        Me.StatusStrip1.TabIndex = 1
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'STS_GUIDE
        '
        Me.STS_GUIDE.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.STS_GUIDE.Name = "STS_GUIDE"
        Me.STS_GUIDE.Size = New System.Drawing.Size(9, 17)
        Me.STS_GUIDE.Text = " "
        '
        'STS_KENSAKU_GUIDE
        '
        Me.STS_KENSAKU_GUIDE.ForeColor = System.Drawing.Color.Purple
        Me.STS_KENSAKU_GUIDE.Name = "STS_KENSAKU_GUIDE"
        Me.STS_KENSAKU_GUIDE.Size = New System.Drawing.Size(80, 17)
        Me.STS_KENSAKU_GUIDE.Text = "[検索指定中]"
        '
        'DGV_ICHIRAN
        '
        Me.DGV_ICHIRAN.AllowUserToAddRows = False
        Me.DGV_ICHIRAN.AllowUserToDeleteRows = False
        Me.DGV_ICHIRAN.AllowUserToResizeRows = False
        Me.DGV_ICHIRAN.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGV_ICHIRAN.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DGV_ICHIRAN.Location = New System.Drawing.Point(0, 25)
        Me.DGV_ICHIRAN.Name = "DGV_ICHIRAN"
        Me.DGV_ICHIRAN.RowTemplate.Height = 21
        Me.DGV_ICHIRAN.Size = New System.Drawing.Size(982, 403)
        Me.DGV_ICHIRAN.TabIndex = 2
        '
        'PNL_SYORITYU
        '
        Me.PNL_SYORITYU.BackColor = System.Drawing.Color.Brown
        Me.PNL_SYORITYU.Controls.Add(Me.LBL_SYORITYU)
        Me.PNL_SYORITYU.Location = New System.Drawing.Point(370, 198)
        Me.PNL_SYORITYU.Name = "PNL_SYORITYU"
        Me.PNL_SYORITYU.Size = New System.Drawing.Size(243, 54)
        Me.PNL_SYORITYU.TabIndex = 144
        '
        'LBL_SYORITYU
        '
        Me.LBL_SYORITYU.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.LBL_SYORITYU.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LBL_SYORITYU.ForeColor = System.Drawing.Color.Blue
        Me.LBL_SYORITYU.Location = New System.Drawing.Point(1, 1)
        Me.LBL_SYORITYU.Name = "LBL_SYORITYU"
        Me.LBL_SYORITYU.Size = New System.Drawing.Size(241, 52)
        Me.LBL_SYORITYU.TabIndex = 0
        Me.LBL_SYORITYU.Text = "データ抽出処理中です．．．"
        Me.LBL_SYORITYU.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'frmListForm
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.SystemColors.AppWorkspace
        Me.ClientSize = New System.Drawing.Size(982, 450)
        Me.Controls.Add(Me.DGV_ICHIRAN)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Controls.Add(Me.PNL_SYORITYU)
        Me.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "frmListForm"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "シンプルなパスワード管理ツール２(登録一覧)"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        CType(Me.DGV_ICHIRAN, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PNL_SYORITYU.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents DGV_ICHIRAN As System.Windows.Forms.DataGridView
    Friend WithEvents MNU_NEW As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MNU_OPT_GROUP As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MNU_GUIDE As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents STS_GUIDE As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents MNU_CBO_MODE As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents MNU_CBO_JENRE As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents MNU_COL_RESET As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MNU_BKUP_GRB As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MNU_OPTION As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MNU_BACKUP As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MNU_RESTORE As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MNU_EXCEL_OUT As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MNU_EXCEL_IN As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MNU_HELP As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MNU_HELP2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MNU_VERSION As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PNL_SYORITYU As System.Windows.Forms.Panel
    Friend WithEvents LBL_SYORITYU As System.Windows.Forms.Label
    Friend WithEvents MNU_TEXT_OUT As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MNU_COLOR_GUIDE As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MNU_HELP3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MNU_TASKTRAY As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents STS_KENSAKU_GUIDE As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents MNU_KENSAKU As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MNU_CHECK_VER As System.Windows.Forms.ToolStripMenuItem
End Class
