' Runs the main window of a password list: it loads account rows from the database through an OLE
' DB helper into a grid, colours each row by deletion, shared-password count and next change date,
' and opens child dialogs for viewing, entry, search, options, backup, restore, import and export.
' The constructor builds the sixteen grid columns and restores the saved layout, Form_Load hides
' the menus and the grid, and Form_Shown fills the list and then reveals them. Menu handlers pass
' a re-entry guard first, and most call FP_Login before touching data. After a child dialog
' returns, only the affected row is refetched through FP_ListUpdate2, and other rows sharing a
' password are recoloured by GP_ListUpdate3. Closing saves the layout to settings, may offer a
' backup, and leaves in g_intExitMode whether the caller should quit or move to the tray.
Option Explicit On

Imports Microsoft.VisualBasic.FileIO
Imports System.IO ' StreamWriter
Imports System.Text 'Encoding
Imports System.Net
Imports System.Data.OleDb

Friend Class frmListForm
    '*******************************************************************************
    '　処理概要：ホームとなる一覧表示フォームの処理
    '*******************************************************************************
    '----------------------------------------------------------------------------
    'インスタンス作成宣言（イベントとして扱うと不都合があったので）
    '----------------------------------------------------------------------------
    Private g_objOmitDoubleClick As clsOmitDoubleClick2    'ダブルクリック防止制御クラスのインスタンス

    '----------------------------------------------------------------------------
    'モジュールレベル変数定義
    '----------------------------------------------------------------------------
    Private g_blnEnabledODC As Boolean  'ダブルクリック判定クラス準備中フラグ

    '----------------------------------------------------------------------------
    'コピーフォーム(表示用のフォーム)のインスタンス変数定義
    '----------------------------------------------------------------------------
    Private g_objDispForm As dlgCopyPassword ' コピーフォームのインスタンス

    '----------------------------------------------------------------------------
    '照会モード用定数定義
    '----------------------------------------------------------------------------
    Private Const g_conColMax As Integer = 15
    'ドキュメントファイル名定義
    Private Const g_cnsDocumentFile As String = "シンプルなパスワード管理ツール２.txt"
    ''' <summary>
    ''' Both document names are resolved against the executable's folder by the help menu handlers
    ''' and opened through the shell; a missing file surfaces as a warning message, not as an
    ''' unhandled exception.
    ''' </summary>
    Private Const g_cnsDocumentFile2 As String = "パスワード管理のあり方.txt"
    '真の終了時の終了モード
    Private g_intExitMode As Integer = 9 '9=一旦終了
    '処理中表示の位置保存用変数
    Private g_objSyorichuPosSV As New Point(0, 0)
    'デフォルトの列幅
    Private g_tblDefaultColumnWidth() As Integer

    ' フォームの終了モード 2017/06/29
    ' 2 = タスクトレイモードに移行, 9 = 一旦終了
    Friend ReadOnly Property prpExitMode() As Integer
        Get
            ' Reading this property has a side effect: when the mode is 9 it also clears the
            ' global tray start flag, so it is not a pure query. Form_Shown resets the mode to 9
            ' and only the tray menu sets it to 2.
            If g_intExitMode = 9 Then g_blnStartTaskTrayMode = False
            Return g_intExitMode
        End Get
    End Property

    ' ShowInTaskbarプロパティのプロパティプロシージャ 2017/06/29
    Friend WriteOnly Property prpShowInTaskbar() As Boolean
        Set(value As Boolean)
            ' Forwards straight to the form's own ShowInTaskbar; there is no getter.
            ShowInTaskbar = value
        End Set
    End Property

    '--- フォームへの入り時処理 ---
    Friend Sub New()

        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        ' InitializeComponent() 呼び出しを追加した後で初期化を追加します。
        'Windows フォームデザイナからの起動かをチェック
        If Me.DesignMode = True Then  'デザイナからだった場合の処理
            ' Everything below depends on runtime globals and settings, so it must stay after this
            ' check.
            Exit Sub                  '後続処理中断（デザイナがクラッシュするため）
        End If

        '----------------------------------------------------------------------------
        '宣言用と実体用でダブルインスタンス作成されないようオーバーロードメソッドを使った宣言
        '----------------------------------------------------------------------------
        g_objOmitDoubleClick = New clsOmitDoubleClick2(Me, True, g_blnEnabledODC)

        'DGV列情報用配列の準備
        Dim typDGVColInfo() As g_typDGVColInfo = Nothing
        ' The order of these calls fixes the cell indexes used throughout the class: 0 order
        ' number, 1 title, 2 category, 3 URL, 4 to 9 the six check marks, 10 change date, 11
        ' length, 12 internal number, 13 category sequence, 14 encrypted password, 15 local flag.
        ' They match the first sixteen fields of the query in FP_GetAccountTable one to one, so
        ' adding or moving a column means changing the query too.
        GP_SetColumnInfo(typDGVColInfo, "№", 45, DataGridViewContentAlignment.MiddleRight, DataGridViewColumnSortMode.Automatic, "登録した表示順№です。" & vbCrLf & "(変更できます)", True) '列１"№"=№
        GP_SetColumnInfo(typDGVColInfo, "タイトル", 250, DataGridViewContentAlignment.MiddleLeft, DataGridViewColumnSortMode.Automatic, "", True)
        GP_SetColumnInfo(typDGVColInfo, "分類", 200, DataGridViewContentAlignment.MiddleLeft, DataGridViewColumnSortMode.Programmatic, "", True)
        GP_SetColumnInfo(typDGVColInfo, "URL", 350, DataGridViewContentAlignment.MiddleLeft, DataGridViewColumnSortMode.Automatic, "", True)
        GP_SetColumnInfo(typDGVColInfo, "①", 25, DataGridViewContentAlignment.MiddleCenter, DataGridViewColumnSortMode.Automatic, "", True)
        GP_SetColumnInfo(typDGVColInfo, "②", 25, DataGridViewContentAlignment.MiddleCenter, DataGridViewColumnSortMode.Automatic, "", True)
        GP_SetColumnInfo(typDGVColInfo, "③", 25, DataGridViewContentAlignment.MiddleCenter, DataGridViewColumnSortMode.Automatic, "", True)
        GP_SetColumnInfo(typDGVColInfo, "④", 25, DataGridViewContentAlignment.MiddleCenter, DataGridViewColumnSortMode.Automatic, "", True)
        GP_SetColumnInfo(typDGVColInfo, "⑤", 25, DataGridViewContentAlignment.MiddleCenter, DataGridViewColumnSortMode.Automatic, "", True)
        GP_SetColumnInfo(typDGVColInfo, "⑥", 25, DataGridViewContentAlignment.MiddleCenter, DataGridViewColumnSortMode.Automatic, "", True)
        GP_SetColumnInfo(typDGVColInfo, "PW変更日", 85, DataGridViewContentAlignment.MiddleCenter, DataGridViewColumnSortMode.Automatic, "前回のパスワード変更日です。", True) 'PASSWORD変更日
        GP_SetColumnInfo(typDGVColInfo, "桁", 28, DataGridViewContentAlignment.MiddleRight, DataGridViewColumnSortMode.Automatic, "登録上のパスワード桁数です。" & vbCrLf & "現在パスワードの桁数とは限りません。", True) 'PASSWORD桁数
        GP_SetColumnInfo(typDGVColInfo, "内部", 45, DataGridViewContentAlignment.MiddleRight, DataGridViewColumnSortMode.Automatic, "内部管理№" & vbCrLf & "(変更できません)", True) '内部管理№
        GP_SetColumnInfo(typDGVColInfo, "ジャンルSEQ", 100, DataGridViewContentAlignment.MiddleLeft, DataGridViewColumnSortMode.Automatic, "", True)
        ' Holds the encrypted password text; GP_ListUpdate3 compares this cell between rows to
        ' find accounts that share a password.
        GP_SetColumnInfo(typDGVColInfo, "PW-ENC", 100, DataGridViewContentAlignment.MiddleLeft, DataGridViewColumnSortMode.Automatic, "", True)
        ' This is index 15, the same as g_conColMax, so the copy loop in GP_ListUpdateSub ends
        ' here; a value of 1 in this cell exempts the row from shared-password colouring.
        GP_SetColumnInfo(typDGVColInfo, "Local", 40, DataGridViewContentAlignment.MiddleLeft, DataGridViewColumnSortMode.Automatic, "", True) 'LOCAL ACCOUNT

        'デフォルトの列幅を記録しておく
        g_tblDefaultColumnWidth = FP_GetDefaultColumnWidth(typDGVColInfo)

        'DGV列情報用セッティング配列による列幅、配置等の初期化
        GP_AdjustColumnWidth(typDGVColInfo, My.Settings.ICHIRAN_COL_Width)

        'DataGridViewの初期化
        GP_InitDataGridView1(DGV_ICHIRAN, typDGVColInfo, _
            0, _
            20, _
            DataGridViewSelectionMode.FullRowSelect, _
            True, True, True, _
            False, False, _
            Color.FromArgb(216, 216, 216), Nothing, _
            False, True)

        '列の初期設定
        With DGV_ICHIRAN
            ' Column 2 is the only column created with programmatic sort mode, and its Tag carries
            ' 13, the index of the hidden category-sequence column.
            .Columns(2).Tag = 13
            '非表示の列
            .Columns(12).Visible = False    '内部管理№
            ' Hidden columns still receive values in GP_ListUpdateSub, and cells 12, 14 and 15 are
            ' read back from them later, so they must stay in the grid even though they are
            ' invisible.
            .Columns(13).Visible = False    'ジャンルSEQ
            .Columns(14).Visible = False    'パスワード情報ENC
            .Columns(g_conColMax).Visible = False    'Local
        End With

        ' 列のヘッダークリックによるソートを追加
        AddHandler DGV_ICHIRAN.ColumnHeaderMouseClick, AddressOf DGV_ColumnHeaderMouseClick

        '一覧部メニューサイズ指定
        MenuStrip1.AutoSize = True
        ' Lets menu items that do not fit move into the strip's overflow drop-down instead of
        ' being clipped.
        MenuStrip1.CanOverflow = True

        '----------------------------------------------------------------------------
        '倍率に応じたフォントサイズ調整
        '----------------------------------------------------------------------------
        ' DPI設定に合わせて画面サイズを設定する 2017/11/08
        GP_AdjustFormSizeByDpi3(Me) 'フォーム
        ' Scales the base 9.75-point size by the global horizontal magnification factor; for
        ' example a factor of 1.5 gives 14.625 points for both fonts.
        Dim sngFontSize As Single = 9.75! * g_sngMagnifyingPowerX
        ' フォント指定
        g_objFontNomal = New System.Drawing.Font("ＭＳ Ｐゴシック" _
            , sngFontSize)
        g_objFontBold = New System.Drawing.Font("ＭＳ Ｐゴシック" _
            , sngFontSize _
            , System.Drawing.FontStyle.Bold)

        'Locationの復元
        With My.Settings
            ' Passes the current designer size alongside the saved location and size.
            GP_FormAdjustLocationSize1(Me, .FormLocation, .FormSize, Me.Size)
        End With

        'DGV列情報の復元(表示位置の復元が済んでから行う)
        GP_AdjustDGVColumnDisplayIndex(DGV_ICHIRAN, My.Settings.ICHIRAN_DisplayIndex)
    End Sub

    '--- フォームのアクティブ化 ---
    Private Sub Form_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated

        'アプリケーションのオープンフォーム設定
        My.Application.TargetForm = Me

    End Sub

    ''' <summary>
    ''' Runs once closing can no longer be cancelled: it stores the last category, the column layout
    ''' and the window placement, then disposes the shared child dialogs. Each Dispose sits in
    ''' Try/Finally so its global is set to Nothing even if Dispose throws, and the next open then
    ''' builds a fresh instance.
    ''' </summary>
    Private Sub Form_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

        '--- 最後に指定した分類IDの記憶 ---
        'データが無くなることもあるため、その場合は退避しない
        If DGV_ICHIRAN.Rows.Count <> 0 Then
            ' The category is remembered only when the list had rows; with an empty grid the
            ' stored ID becomes -1 instead.
            GP_SetLastJenreID(MNU_CBO_JENRE.Text)
        Else
            g_intLastJenreId = -1
        End If

        'ウィンドウ位置、サイズ状態の退避
        With My.Settings
            ' Widths and display order are taken from the live grid so the constructor can reapply
            ' them on the next start.
            .ICHIRAN_COL_Width = FP_GetDGVColumnWidth(DGV_ICHIRAN)
            .ICHIRAN_DisplayIndex = FP_GetDGVColumnDisplayIndex(DGV_ICHIRAN)
            GP_FormSaveSettings1(Me, .FormLocation, .FormSize, .WindowsState)
        End With

        '子フォームを閉じる処理(すべてのフォームが残らないようにするため)
        If g_objDispForm IsNot Nothing Then
            Try
                g_objDispForm.Dispose()
            Finally
                g_objDispForm = Nothing
            End Try
        End If
        If g_objEntryForm IsNot Nothing Then
            Try
                g_objEntryForm.Dispose()
            Finally
                g_objEntryForm = Nothing
            End Try
        End If
        If g_objChgPWForm IsNot Nothing Then
            Try
                g_objChgPWForm.Dispose()
            Finally
                g_objChgPWForm = Nothing
            End Try
        End If

    End Sub

    '--  終了時の処理 --
    Private Sub Form_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        'MDBバックアップを取っているか？
        If g_intUnBackupUpdateCnt >= 3 Then
            ' The backup prompt needs at least three updates since the last backup, and it is
            ' skipped entirely when g_intCloudSyncStyle is 2.
            If g_intCloudSyncStyle <> 2 Then
                Dim strMSG As String = String.Empty
                ' The fixed sentinel date marks that no backup was ever taken; only in the other
                ' case are the date and the update count shown, e.g. five updates give a second
                ' line ending in 5回あります.
                If g_dteLastBackupDate = #1/1/1900# Then
                    strMSG = "バックアップが１度も取られていません。"
                Else
                    strMSG = "バックアップが" & g_dteLastBackupDate.ToString("yyyy/MM/dd") & "以降取られていません。"
                    strMSG += vbCrLf & "前回バックアップ以降の更新が" & g_intUnBackupUpdateCnt.ToString & "回あります。"
                End If
                strMSG += vbCrLf & vbCrLf & "ここでバックアップを作成しますか？"

                Dim dlgRes As DialogResult
                dlgRes = MessageBox2.DialogShow(Me, strMSG, "シンプルなパスワード管理ツール２" _
                    , MessageBoxButtons.YesNoCancel _
                    , MessageBoxIcon.Information _
                    , MessageBoxDefaultButton.Button1)
                ' Yes backs up and lets closing go on, No just lets it go on, and Cancel aborts
                ' the close after clearing the helper's Closing flag.
                Select Case dlgRes
                    Case DialogResult.Yes
                        FP_MDB_BackUp(Me)
                    Case DialogResult.Cancel
                        g_objOmitDoubleClick.Closing = False
                        e.Cancel = True
                        Exit Sub
                End Select
            End If
        End If
    End Sub

    '--- ロード時の処理 ---
    Private Sub Form_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        'フォーム自己ポインタの設定
        g_objFormList = Me

        '処理中の表示位置調整
        GP_SetPosSyorityu()

        '全てのメニューを不可視とする
        MNU_CBO_JENRE.Visible = False
        MNU_CBO_MODE.Visible = False
        MNU_NEW.Visible = False
        MNU_KENSAKU.Visible = False
        MNU_OPTION.Visible = False
        MNU_HELP.Visible = False

        ' The grid and menus stay hidden until Form_Shown has loaded data, so no command can run
        ' against a half-built list.
        DGV_ICHIRAN.Visible = False
        STS_KENSAKU_GUIDE.Visible = False    '検索指定中

    End Sub

    '--- リサイズ時の処理 ---
    Private Sub Form_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        '小さくしていたトレイから復元させた時に非表示状態で起動してしまうバグの回避
        If Me.WindowState = FormWindowState.Minimized Then
            ' A minimised window is made fully transparent, and any other state restores full
            ' opacity.
            Me.Opacity = 0
        Else
            Me.Opacity = 1
        End If
    End Sub

    '--- フォームShow完了後処理 ---
    '下準備処理を行い
    Private Sub Form_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown

        '初期設定
        g_intExitMode = 9
        'パスワード分類のマスタ化
        GP_MakeJenreList(MNU_CBO_JENRE)
        'リストに乗せる着眼点のリストを準備する
        GP_MakeSightNaiyouList()
        '表示モードの初期化
        MNU_CBO_MODE.SelectedIndex = 0
        'データテーブルからフィールド情報ListBoxに表示
        If FP_ListUpdate() = False Then
            '読み込みに失敗した場合
            Me.Close()
            ' When the first load fails the form closes at once and the menus are never revealed.
            Exit Sub
        End If

        If DGV_ICHIRAN.Rows.Count = 0 Then
            ' With no rows at all, the new-entry dialog opens straight away, before the menus
            ' become visible.
            GP_NewEntry()
        End If

        MNU_CBO_JENRE.Visible = True
        MNU_CBO_MODE.Visible = True
        MNU_NEW.Visible = True
        MNU_KENSAKU.Visible = True
        MNU_OPTION.Visible = True
        MNU_HELP.Visible = True
        'メニュー再描画
        MenuStrip1.Refresh()
        'MENUの表示実行のため
        Application.DoEvents()

        'アクティブウィンドウの消去(念のため)
        g_objActiveForm = Nothing
        'オープン処理が完了したことを伝える
        g_objOmitDoubleClick.Shown = True
    End Sub


    '--- 行のクリック ---
    Private Sub DGV_ICHIRAN_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DGV_ICHIRAN.CellClick
        ' Only a click on a data row opens the copy dialog; the header row arrives as index -1,
        ' and a click that leaves nothing selected is ignored.
        Dim intRow As Integer = e.RowIndex
        If intRow < 0 Then Exit Sub                     '列名称が入った行の場合は何もしない
        If DGV_ICHIRAN.SelectedRows.Count = 0 Then Exit Sub
        ''コピーフォームへ移行する
        GP_ShowCopyForm(intRow)
    End Sub
    '--- 行のキーダウン ---
    Private Sub DGV_ICHIRAN_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DGV_ICHIRAN.KeyDown
        ' Enter without Shift opens the copy dialog for the row of the first selected cell;
        ' Shift+Enter and all other keys keep the grid's default handling.
        If e.KeyCode <> Keys.Enter Then Exit Sub
        If e.Shift = True Then Exit Sub
        If DGV_ICHIRAN.SelectedCells.Count = 0 Then Exit Sub
        ' Marking the key handled stops the grid's own Enter processing, which would otherwise
        ' move the current cell to the next row.
        e.Handled = True
        Dim intRow As Integer = DGV_ICHIRAN.SelectedCells.Item(0).RowIndex
        If intRow < 0 Then Exit Sub                             '列名称が入った行の場合は何もしない
        ''コピーフォームへ移行する
        GP_ShowCopyForm(intRow)
    End Sub
    '--- フォーカスが外れた時の処理(カレントセルの消去) ---
    Private Sub DGV_ICHIRAN_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles DGV_ICHIRAN.Leave
        DGV_ICHIRAN.CurrentCell = Nothing  'カレントセルの解除
    End Sub

    '--- 分類選択の変更 ---
    Private Sub MNU_CBO_JENRE_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MNU_CBO_JENRE.SelectedIndexChanged
        ' A category change reloads the whole list with the new filter. Setting SelectedIndex in
        ' code also lands here, and MNU_OPTION_Click depends on that after it rebuilds the
        ' category list.
        If g_blnEnabledODC = False Then Exit Sub
        If g_objOmitDoubleClick.CheckDoubleClick(False) Then Exit Sub

        If FP_Login() = False Then Exit Sub
        'テーブルからフィールド情報ListBoxに表示
        If FP_ListUpdate() = False Then
            '読み込みに失敗した場合
            Me.Close()
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' A mode change alters the WHERE clause in FP_GetAccountTable, so the whole list is fetched
    ''' again.
    ''' </summary>
    Private Sub MNU_CBO_MODE_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles MNU_CBO_MODE.SelectedIndexChanged
        If g_blnEnabledODC = False Then Exit Sub
        If g_objOmitDoubleClick.CheckDoubleClick(False) Then Exit Sub
        If FP_Login() = False Then Exit Sub
        'テーブルからフィールド情報ListBoxに表示
        If FP_ListUpdate() = False Then
            '読み込みに失敗した場合
            Me.Close()
            Exit Sub
        End If
    End Sub


    ' シートの色の説明を表示する
    Private Sub MNU_COLOR_GUIDE_Click(sender As Object, e As EventArgs) Handles MNU_COLOR_GUIDE.Click
        '多重起動防止
        If g_blnEnabledODC = False Then Exit Sub
        If g_objOmitDoubleClick.CheckDoubleClick(False) Then Exit Sub

        ' The dialog opens modeless with this form as owner, so the list stays usable; nothing is
        ' read back from it.
        Dim objForm As New dlgListColorInfo
        objForm.Show(Me)

    End Sub

    ' パスワードの新規登録
    Private Sub MNU_NEW_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MNU_NEW.Click
        '多重起動防止
        If g_blnEnabledODC = False Then Exit Sub
        If g_objOmitDoubleClick.CheckDoubleClick(False) Then Exit Sub

        If FP_Login() = False Then Exit Sub
        ' GP_NewEntry appends the new row itself, so no full reload follows.
        GP_NewEntry()
        g_objActiveForm = Nothing
    End Sub

    ' パスワードの検索
    Private Sub MNU_KENSAKU_Click(sender As Object, e As EventArgs) Handles MNU_KENSAKU.Click
        '多重起動防止
        If g_blnEnabledODC = False Then Exit Sub
        If g_objOmitDoubleClick.CheckDoubleClick(False) Then Exit Sub

        GP_ShowKensaku()

    End Sub

    ' 検索指定中の表示
    Private Sub STS_KENSAKU_GUIDE_Click(sender As Object, e As EventArgs) Handles STS_KENSAKU_GUIDE.Click
        '多重起動防止
        If g_blnEnabledODC = False Then Exit Sub
        If g_objOmitDoubleClick.CheckDoubleClick(False) Then Exit Sub

        ' The status label shown while a search is active reopens the same search dialog.
        GP_ShowKensaku()
    End Sub

    ' バックアップの実行
    Private Sub MNU_BACKUP_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MNU_BACKUP.Click
        '多重起動防止
        If g_blnEnabledODC = False Then Exit Sub
        If g_objOmitDoubleClick.CheckDoubleClick(False) Then Exit Sub
        If FP_Login() = False Then Exit Sub

        Dim strMSG As String = String.Empty

        '同一フォルダ指定時のチェック
        If g_strMDBFileName = g_strBackUpPath & "WinSimplePasswordManager2.mdb" Then
            ' Refuses when the live database path equals the backup folder plus the fixed file
            ' name, because the backup copy would then target the live file itself.
            strMSG = "バックアップ先フォルダが運用MDB収容フォルダを同じです。"
            MessageBox2.DialogShow(Me, strMSG, "シンプルなパスワード管理ツール２" _
                , MessageBoxButtons.OK _
                , MessageBoxIcon.Error _
                , MessageBoxDefaultButton.Button1)
            Exit Sub
        End If
        ' 確認メッセージを設定
        strMSG = "データベースのバックアップを行ないます。" & vbCrLf _
            & "処理が終了するまでは操作はできません。" & vbCrLf _
            & "よろしいですね？"

        '処理開始確認
        If MessageBox2.DialogShow(Me, strMSG, "シンプルなパスワード管理ツール２" _
            , MessageBoxButtons.YesNo _
            , MessageBoxIcon.Information _
            , MessageBoxDefaultButton.Button1) <> System.Windows.Forms.DialogResult.Yes Then Exit Sub

        ' The helper flag is set before the backup starts, as it is after the other modal
        ' operations in this class.
        g_objOmitDoubleClick.OmitDoubleClick = True

        'MDB本体をバックアップパスへバックアップする
        FP_MDB_BackUp(Me)


    End Sub

    ' MDBリストア
    Private Sub MNU_RESTORE_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MNU_RESTORE.Click
        '多重起動防止
        If g_blnEnabledODC = False Then Exit Sub
        If g_objOmitDoubleClick.CheckDoubleClick(False) Then Exit Sub
        If FP_Login() = False Then Exit Sub

        Dim blnCanNotUse As Boolean = False
        Dim strMSG As String = String.Empty

        ' Restore runs in this order: pick a file, require the fixed database file name, offer a
        ' backup if today's backup folder is missing, overwrite the live database file, check its
        ' version, reload, reset the update counter and close the form so the program must be
        ' started again.
        Using dlgObj As New OpenFileDialog()
            'ダイアログの設定
            With dlgObj
                .Title = "シンプルなパスワード管理ツール２(MDBリストア)"
                .Filter = "MDBファイル (*.mdb)|*.mdb"
                .InitialDirectory = g_strBackUpPath
                .RestoreDirectory = True 'ダイアログを閉じる前にカレントディレクトリを復元する
                .FileName = "WinSimplePasswordManager2.mdb"
                .DefaultExt = "MDB"

                '無効なファイル名を指定すると警告メッセージを表示します。
                .ValidateNames = True
                'Microsoft Windows 形式のショートカットはリンク先を指定してください。
                .DereferenceLinks = True
                '存在しないパスが指定された場合、警告メッセージを表示します。
                .CheckPathExists = True
                '存在しないファイルが指定された場合、警告メッセージを表示します。
                .CheckFileExists = True
                '複数のファイル名を選択できるようにするか選択します。
                .Multiselect = False

                If .ShowDialog(Me) <> DialogResult.OK Then
                    Exit Sub
                End If
                Dim strFileName As String = .FileName
                Dim strMDBFileName As String = g_strMDBFileName
                Dim strBackUpPath As String = g_strBackUpPath
                ' Today's backup folder is the backup path plus an eight-digit yyyyMMdd subfolder;
                ' only whether it exists is checked, not what it holds.
                strBackUpPath = Path.Combine(strBackUpPath, Today.ToString("yyyyMMdd"))

                'ファイル名が正しいか先にチェックする
                If strFileName.EndsWith("WinSimplePasswordManager2.mdb") = False Then
                    '異常だった

                    strMSG = "リストア元のファイル名が本処理用ではありません。"
                    MessageBox2.DialogShow(Me, strMSG, "シンプルなパスワード管理ツール２" _
                        , MessageBoxButtons.OK _
                        , MessageBoxIcon.Exclamation _
                        , MessageBoxDefaultButton.Button1)
                    Exit Sub
                End If


                If Directory.Exists(strBackUpPath) = False Then
                    strMSG = "本日のバックアップが作成されていません。"
                    strMSG += vbCrLf & "リストアに先だってバックアップを行ないますか？"
                    Select Case MessageBox2.DialogShow(Me, strMSG, "シンプルなパスワード管理ツール２" _
                        , MessageBoxButtons.YesNoCancel _
                        , MessageBoxIcon.Information _
                        , MessageBoxDefaultButton.Button1)
                        Case DialogResult.Cancel
                            Exit Sub
                        ' No skips the backup and goes on; Cancel abandons the restore; Yes also
                        ' stops the restore when FP_MDB_BackUp returns False.
                        Case DialogResult.Yes
                            '処理を中止する(falseの場合はメッセージを表示済みなので終了だけ)
                            If FP_MDB_BackUp(Me) = False Then Exit Sub
                    End Select
                End If

                Try
                    ' The third argument overwrites the live file; when the copy throws, the error
                    ' text is shown and nothing after it runs.
                    My.Computer.FileSystem.CopyFile(strFileName, strMDBFileName, True)
                Catch objEx As Exception
                    strMSG = "データベースのリストアに失敗しました。"
                    strMSG += vbCrLf & objEx.Message
                    MessageBox2.DialogShow(Me, strMSG, "シンプルなパスワード管理ツール２" _
                        , MessageBoxButtons.OK _
                        , MessageBoxIcon.Error _
                        , MessageBoxDefaultButton.Button1)
                    Exit Sub
                End Try

                'コピーしたMDBのバージョンチェック
                If FP_CheckMDBVersion(strMSG, blnCanNotUse) = False Then
                    ' A failed version check always closes the form; the error message is left out
                    ' when blnCanNotUse is True.
                    If blnCanNotUse = False Then
                        MessageBox2.DialogShow(Me, strMSG, "シンプルなパスワード管理ツール２" _
                        , MessageBoxButtons.OK _
                        , MessageBoxIcon.Error _
                        , MessageBoxDefaultButton.Button1)
                    End If
                    Me.Close()
                    Exit Sub
                End If
                'リスト更新
                FP_ListUpdate()
                ' The counter goes back to 0 because the restored file replaces the live one, so
                ' the closing prompt, which needs at least three updates, will not ask again.
                g_intUnBackupUpdateCnt = 0
                strMSG = "データベースのリストアを行ないました。"
                strMSG += vbCrLf & "起動し直す必要があるため、一旦終了します。"
                MessageBox2.DialogShow(Me, strMSG, "シンプルなパスワード管理ツール２" _
                    , MessageBoxButtons.OK _
                    , MessageBoxIcon.Information _
                    , MessageBoxDefaultButton.Button1)

                '一言多いようですがいきなり処理は怖いので一旦終了とする
                Me.Close()
            End With
        End Using
    End Sub

    ' Excelより取り込み
    Private Sub MNU_EXCEL_IN_Click(sender As Object, e As EventArgs) Handles MNU_EXCEL_IN.Click
        '多重起動防止
        If g_blnEnabledODC = False Then Exit Sub
        If g_objOmitDoubleClick.CheckDoubleClick(False) Then Exit Sub
        If FP_Login() = False Then Exit Sub
        ' The grid is reloaded only when the dialog reports a completed import; a cancelled or
        ' failed import leaves the list as it is.
        Using objDlgImport As New dlgImportExcel
            With objDlgImport
                .ShowDialog(Me)
                If .prpSuccessProc = True Then  '実行が完了していれば一覧更新を行う(強制再描画)
                    If FP_ListUpdate() = False Then
                        '読み込みに失敗した場合
                        Me.Close()
                        Exit Sub
                    End If
                End If
            End With

        End Using
    End Sub

    ' Excelへのエクスポート
    Private Sub MNU_EXCEL_OUT_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MNU_EXCEL_OUT.Click
        '多重起動防止
        If g_blnEnabledODC = False Then Exit Sub
        If g_objOmitDoubleClick.CheckDoubleClick(False) Then Exit Sub
        If FP_Login() = False Then Exit Sub
        Using objFrm As New dlgExportExcel
            ' Deleted rows go into the export only while the mode selector is on index 1, the mode
            ' that also lists them in the grid.
            objFrm.prpIncDeleted = (MNU_CBO_MODE.SelectedIndex = 1)
            objFrm.ShowDialog(Me)
        End Using
    End Sub

    ' テキストファイルへのエクスポート
    Private Sub MNU_TEXT_OUT_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MNU_TEXT_OUT.Click
        '多重起動防止
        If g_blnEnabledODC = False Then Exit Sub
        If g_objOmitDoubleClick.CheckDoubleClick(False) Then Exit Sub
        If FP_Login() = False Then Exit Sub
        Using objFrm As New dlgExportText
            objFrm.ShowDialog(Me)
        End Using
    End Sub

    ' オプション設定の変更
    Private Sub MNU_OPTION_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MNU_OPTION.Click
        '多重起動防止
        If g_blnEnabledODC = False Then Exit Sub
        If g_objOmitDoubleClick.CheckDoubleClick(False) Then Exit Sub
        If FP_Login() = False Then Exit Sub

        ' FP_ShowOption reports through blnResetJenre and blnResetList whether the category list
        ' and the check-mark tooltips need rebuilding; the options are read again before either is
        ' rebuilt.
        Dim blnResetList As Boolean = False
        Dim strMSG As String = String.Empty
        Dim blnResetJenre As Boolean = False

        ' オプション設定の変更
        If FP_ShowOption(Me, False, blnResetJenre, blnResetList) = True Then
            'オプション設定を再取得する
            If FP_GetOption(strMSG) = False Then
                MessageBox2.DialogShow(Me, strMSG, "シンプルなパスワード管理ツール２" _
                    , MessageBoxButtons.OK _
                    , MessageBoxIcon.Error _
                    , MessageBoxDefaultButton.Button1)
            Else
                '処理対象項目リストの強制再描画
                If blnResetList = True Then GP_MakeSightNaiyouList()
                '分類リストの強制再描画
                If blnResetJenre = True Then
                    ' Clearing the selection, rebuilding, then selecting index 0 makes the combo
                    ' raise SelectedIndexChanged for the first entry, with the helper flag cleared
                    ' just before so that handler can reload; FP_ListUpdate below then reloads
                    ' once more.
                    MNU_CBO_JENRE.SelectedIndex = -1
                    GP_MakeJenreList(MNU_CBO_JENRE)
                    g_objOmitDoubleClick.OmitDoubleClick = False
                    MNU_CBO_JENRE.SelectedIndex = 0
                End If
                '一覧表示の再描画(必要あり)
                If FP_ListUpdate() = False Then
                    '読み込みに失敗した場合
                    Me.Close()
                    Exit Sub
                End If
            End If

        End If
        'アクティブウィンドウの消去(念のため)
        g_objActiveForm = Nothing
    End Sub

    ' 列のリセット
    Private Sub MNU_COL_RESET_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MNU_COL_RESET.Click
        '多重起動防止
        If g_blnEnabledODC = False Then Exit Sub
        ' Passes the designer widths captured in the constructor, not the saved ones, so a reset
        ' returns to the layout built in code.
        If g_objOmitDoubleClick.CheckDoubleClick(False) Then Exit Sub
        'DataGridViewの列幅の初期化
        GP_ResetDGVColumnChange(Me, DGV_ICHIRAN, g_tblDefaultColumnWidth, "シンプルなパスワード管理ツール２", False)
    End Sub

    '--- 概要説明 ---
    Private Sub MNU_HELP_Click1(ByVal sender As Object, ByVal e As System.EventArgs) Handles MNU_HELP.Click
        '多重起動防止
        If g_blnEnabledODC = False Then Exit Sub
        If g_objOmitDoubleClick.CheckDoubleClick(False) Then Exit Sub
        ' The document is looked up in the executable's folder and opened through the shell's file
        ' association; any failure, such as a missing file, is shown as a warning.
        Dim strDocumentPath As String = My.Application.Info.DirectoryPath
        Try
            Process.Start(System.IO.Path.Combine(strDocumentPath, g_cnsDocumentFile))
        Catch objEx As Exception
            MessageBox2.DialogShow(Me, objEx.Message, "シンプルなパスワード管理ツール２" _
                , MessageBoxButtons.OK _
                , MessageBoxIcon.Warning _
                , MessageBoxDefaultButton.Button1)
        End Try
    End Sub

    '--- 私見ですが・・管理のあり方 ---
    Private Sub MNU_HELP2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MNU_HELP2.Click
        '多重起動防止
        If g_blnEnabledODC = False Then Exit Sub
        If g_objOmitDoubleClick.CheckDoubleClick(False) Then Exit Sub
        Dim strDocumentPath As String = My.Application.Info.DirectoryPath
        Try
            Process.Start(System.IO.Path.Combine(strDocumentPath, g_cnsDocumentFile2))
        Catch objEx As Exception
            MessageBox2.DialogShow(Me, objEx.Message, "シンプルなパスワード管理ツール２" _
                , MessageBoxButtons.OK _
                , MessageBoxIcon.Warning _
                , MessageBoxDefaultButton.Button1)
        End Try
    End Sub
    '--- 導入ガイド ---
    Private Sub MNU_HELP3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MNU_HELP3.Click
        '多重起動防止
        If g_blnEnabledODC = False Then Exit Sub
        If g_objOmitDoubleClick.CheckDoubleClick(False) Then Exit Sub
        Try
            ' Opens the guide page in the default browser; errors are reported the same way as for
            ' the local documents.
            Process.Start("https://www.tools-site.example/software/WinSimplePasswordManager.html")
        Catch objEx As Exception
            MessageBox2.DialogShow(Me, objEx.Message, "シンプルなパスワード管理ツール２" _
                , MessageBoxButtons.OK _
                , MessageBoxIcon.Warning _
                , MessageBoxDefaultButton.Button1)
        End Try
    End Sub

    '--- 最新バージョンのチェック ---
    Private Sub MNU_CHECK_VER_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MNU_CHECK_VER.Click
        '--- 多重起動防止 ---
        If g_blnEnabledODC = False Then Exit Sub
        If g_objOmitDoubleClick.CheckDoubleClick(False) Then Exit Sub

        '--- バージョン公開ファイルのダウンロード ---
        Dim strLatestVersion As String = String.Empty
        ' Only the first line of the remote text file is read, decoded as UTF-8; any network or
        ' read error ends the check with a warning.
        Try
            'インスタンス作成
            Using objWC As New WebClient
                'ファイルサーバーよりテキストファイルの取得
                Using objStm As Stream = objWC.OpenRead("https://www.tools-site.example/software/VerWinSimplePasswordManager.txt")
                    Using objSR As New StreamReader(objStm, Encoding.GetEncoding("UTF-8"))
                        strLatestVersion = objSR.ReadLine()
                    End Using
                End Using
            End Using
        Catch ex As Exception
            'エラーメッセージの表示
            MessageBox2.DialogShow(Me, "最新バージョンの取得に失敗しました。" & vbCrLf & ex.Message, "シンプルなパスワード管理ツール２" _
                , MessageBoxButtons.OK _
                , MessageBoxIcon.Warning _
                , MessageBoxDefaultButton.Button1)
            Exit Sub
        End Try

        '--- バージョンの比較 ---
        Dim strVersion As String = FP_EditVersion()
        Dim strEditLatestVersion As String = FP_EditVersion2(strLatestVersion)
        ' Both versions are turned into text by the two edit functions and compared as strings, so
        ' an equal or greater local string counts as current, and only a strictly greater remote
        ' string leads to the download prompt.
        If strVersion >= strEditLatestVersion Then
            MessageBox2.DialogShow(Me, "使用中のバージョンは最新バージョンです。", "シンプルなパスワード管理ツール２" _
                , MessageBoxButtons.OK _
                , MessageBoxIcon.Information _
                , MessageBoxDefaultButton.Button1)
            Exit Sub
        End If

        If MessageBox2.DialogShow(Me, "最新バージョン(" & strLatestVersion & ")があります。" & vbCrLf & _
            "ダウンロードページを表示しますか？", "シンプルなパスワード管理ツール２" _
                , MessageBoxButtons.YesNo _
                , MessageBoxIcon.Information _
                , MessageBoxDefaultButton.Button1) = DialogResult.Yes Then
            Try
                Process.Start("https://www.tools-site.example/download/sub09_030_050.html")
            Catch objEx As Exception
                MessageBox2.DialogShow(Me, objEx.Message, "シンプルなパスワード管理ツール２" _
                , MessageBoxButtons.OK _
                , MessageBoxIcon.Warning _
                , MessageBoxDefaultButton.Button1)
            End Try
        End If
    End Sub

    '--- タスクトレイアイコン化させる処理 ---
    Private Sub MNU_TASKTRAY_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MNU_TASKTRAY.Click
        '多重起動防止
        If g_blnEnabledODC = False Then Exit Sub
        If g_objOmitDoubleClick.CheckDoubleClick(False) Then Exit Sub
        ' Mode 2 tells whoever reads prpExitMode to move to the tray instead of exiting; the close
        ' still passes through Form_FormClosing and can be cancelled there by the backup prompt.
        g_intExitMode = 2
        Me.Close()
    End Sub

    '--- バージョン情報 ---
    Private Sub MNU_VERSION_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MNU_VERSION.Click
        '多重起動防止
        If g_blnEnabledODC = False Then Exit Sub
        If g_objOmitDoubleClick.CheckDoubleClick(False) Then Exit Sub
        Using frmVersion As New dlgShowVersion
            ' The list is disabled around the modal dialog so no input reaches it until the dialog
            ' closes.
            Me.Enabled = False
            frmVersion.ShowDialog()                 'アプリケーション情報フォームを表示する
            Me.Enabled = True
        End Using
        'アクティブウィンドウの消去(念のため)
        g_objActiveForm = Nothing
    End Sub

    '--- データテーブルからタイトル一覧ListBoxに表示(パスワードの一覧) ---
    Private Function FP_ListUpdate(Optional strAddWhere As String = "") As Boolean
        ' Full reload: the grid is cleared and hidden, rows are fetched for the current category,
        ' mode and optional extra condition, then added in query order, and the status line shows
        ' the count. On a fetch failure the grid is re-enabled and False is returned; most callers
        ' then close the form.
        GP_SetDataGridViewEnabled(False)
        Dim dbSetWK As DataTable = Nothing                       'テーブルのイメージ
        If FP_GetAccountTable(dbSetWK, strAddWhere, 999) = False Then
            GP_SetDataGridViewEnabled(True)
            Return False
        End If
        Dim intIndex As Integer = 0 '件数カウンタ

        With DGV_ICHIRAN
            ' Sorting the just-emptied grid on column 0 only sets its sort state to ascending; the
            ' category column's glyph is cleared.
            .Sort(.Columns(0), System.ComponentModel.ListSortDirection.Ascending)
            .Columns(2).HeaderCell.SortGlyphDirection = SortOrder.None
            '作成したDataTableの行数分ループ
            For intCNT As Integer = 0 To dbSetWK.Rows.Count - 1
                intIndex += 1
                .Rows.Add()
                With dbSetWK.Rows(intCNT)
                    GP_ListUpdateSub(intCNT, .ItemArray, False)
                End With
            Next
        End With

        dbSetWK.Clear()
        dbSetWK.Reset()
        ' For example, 12 fetched rows give a status text that starts with (12件).
        STS_GUIDE.Text = "(" & intIndex.ToString & "件) " & "登録済みのアカウント情報一覧です。 行を選択するとアカウント情報のコピーを行なえる詳細フォームが表示されます。"
        GP_SetDataGridViewEnabled(True)
        STS_KENSAKU_GUIDE.Visible = g_blnUseSearch
        'MENUの表示実行のため
        Activate()

        ' Focus moves to the grid only when it has rows.
        If DGV_ICHIRAN.Rows.Count <> 0 Then DGV_ICHIRAN.Select()        'DataGridViewにフォーカスを設定する(カーソルキー入力対策)
        Return True
    End Function

    '--- パスワードテーブルの内容を取得 ---
    Private Function FP_GetAccountTable(ByRef dbTbl As DataTable _
        , Optional strAddWhere As String = "" _
        , Optional intRow As Integer = 999 _
        ) As Boolean

        '------------------------------
        '最新のパスワード一覧テーブルを取得する
        '------------------------------
        Dim blnFilter As Boolean = (MNU_CBO_JENRE.Text <> "(すべて)")                                 '選択された分類が(すべて)でない時はTrue
        ' A category other than (すべて) is turned into an ID and applied through an inner join on
        ' the index table, so an entry is listed when the index links it to that category,
        ' whatever its own JENRE_NO.
        Dim intJenre As Integer = -1
        If blnFilter Then intJenre = FP_GetJenreID(MNU_CBO_JENRE.Text, 9999)

        'データカラム情報の設定
        Dim strSQL As String = "SELECT A.[ORDER_NO]"
        strSQL += ",A.[TITLE]"
        strSQL += ",J.[JENRE_NAME]"
        strSQL += ",A.[URL]"
        strSQL += ",IIf(A.[ENTRY_NAIYO1]=1,'○','')"
        strSQL += ",IIf(A.[ENTRY_NAIYO2]=1,'○','')"
        strSQL += ",IIf(A.[ENTRY_NAIYO3]=1,'○','')"
        strSQL += ",IIf(A.[ENTRY_NAIYO4]=1,'○','')"
        strSQL += ",IIf(A.[ENTRY_NAIYO5]=1,'○','')"
        strSQL += ",IIf(A.[ENTRY_NAIYO6]=1,'○','')"
        strSQL += ",A.[CHANGE_DATE]"
        strSQL += ",A.[PW_KETASU]"
        strSQL += ",A.[ENTRY_NO]"
        strSQL += ",IIf(IsNull(J.[JENRE_SEQ]),99999,J.[JENRE_SEQ])"
        strSQL += ",A.[PASSWORD]"
        strSQL += ",A.[LOCAL_ACCOUNT]"
        strSQL += ",A.[TOUROKU_KBN]"
        strSQL += ",IIf(IsNull(A.[NEXT_CHANGE]),#2099/12/31#,A.[NEXT_CHANGE])"
        strSQL += ",IIf(IsNull(D.[DUP_KENSU]),0,D.[DUP_KENSU])"                     'DUP_KENSU START UPDATE No.038

        ' Category and duplicate data are left-joined, so accounts without a category row or a
        ' duplicate record are still listed.
        strSQL += " FROM (([ACCOUNT2] AS A"
        strSQL += " LEFT OUTER JOIN [MST_JENRE2] AS J"
        strSQL += " ON (J.[JENRE_NO]=A.[JENRE_NO]))"

        strSQL += " LEFT OUTER JOIN [DUP_PASS_INFO] AS D"          'DUP_KENSU START UPDATE No.038
        ' Duplicate records whose TOUROKU_KBN is 9 are not joined, so such a record adds no count.
        strSQL += " ON (D.[PASSWORD_ENC]=A.[PASSWORD] AND D.[TOUROKU_KBN]<>9))"          'DUP_KENSU START UPDATE No.038

        If blnFilter Then
            strSQL += " INNER JOIN [IDX_JENRE2] AS I"
            strSQL += " ON (I.[ENTRY_NO]=A.[ENTRY_NO] AND I.[TOUROKU_KBN]<>9 AND I.[JENRE_NO]=" & intJenre.ToString & ")"
        End If
        ' Index 1 of the mode selector excludes only TOUROKU_KBN 3, so deleted rows of class 9 are
        ' listed; every other index excludes class 9. Without a category filter, rows whose
        ' JENRE_NO is 9998 are left out as well.
        If MNU_CBO_MODE.SelectedIndex <> 1 Then
            strSQL += " WHERE A.[TOUROKU_KBN]<>9"      '通常モードの場合
        Else
            strSQL += " WHERE A.[TOUROKU_KBN]<>3"      '削除分も表示の場合
        End If


        'ADD No.043 START
        If blnFilter = False Then
            '分類があるものに限定
            strSQL += " AND A.[JENRE_NO]<>" & (9998).ToString
        End If
        'ADD No.043 END

        If strAddWhere.Length <> 0 Then strSQL += strAddWhere
        ' Extra conditions are appended after the WHERE clause, so strAddWhere must begin with a
        ' connector such as AND; FP_ListUpdate2 passes " AND A.[ENTRY_NO]=42" for entry 42.
        strSQL += " ORDER BY A.[ORDER_NO],A.[ENTRY_NO];"

        ' On failure the helper's fatal error text is shown and False is returned.
        If g_objClsOleDbIo.GetDataTableOLE(strSQL, dbTbl, "ExcelDeOshigoto_TABLE1") = False Then
            MessageBox2.DialogShow(Me, g_objClsOleDbIo.prpFatalErrMSG, "シンプルなパスワード管理ツール２" _
            , MessageBoxButtons.OK _
            , MessageBoxIcon.Error _
            , MessageBoxDefaultButton.Button1)
            Return False    '終了
        End If
        Return True
    End Function

    '--- データテーブルからタイトル一覧ListBoxのデータの変更 ---
    Private Function FP_ListUpdate2(ByRef intRow As Integer, intTourokuNo As Integer) As Boolean
        ' Refreshes or appends a single grid row. intRow is ByRef: a negative value means append,
        ' and on return it holds the new row's index so callers can exclude that row from
        ' recolouring. When the entry no longer matches the current category or mode, the user is
        ' told and True is returned with the grid unchanged.
        Dim strMSG As String = String.Empty
        Dim strSQL As String = String.Empty
        Dim dbSetWK As DataTable = Nothing
        'Where条件の指定
        strSQL = " AND A.[ENTRY_NO]=" & intTourokuNo.ToString

        If FP_GetAccountTable(dbSetWK, strSQL, intRow) = False Then
            Return False
        End If
        '--- DataTable内の現在データテーブルの取得件数の確認 ---
        If dbSetWK.Rows.Count = 0 Then
            'ListBoxに表示中のものではないため更新の必要なし
            strMSG = "現在表示中の分類に含まれないので一覧には更新されません。" & vbCrLf
            strMSG += "(登録は正常に行なわれました)"
            MessageBox2.DialogShow(Me, strMSG, "シンプルなパスワード管理ツール２" _
            , MessageBoxButtons.OK _
                , MessageBoxIcon.Information _
                , MessageBoxDefaultButton.Button1)
            Return True
        End If
        '更新を行う
        With DGV_ICHIRAN
            Dim blnAddRow As Boolean = False
            If intRow < 0 Then
                '更新対象が存在しないので追加処理である
                blnAddRow = True
                '追加する行番号を取得する
                intRow = .Rows.Count
                .Rows.Add()
            End If

            '該当データを１件取得してからListBoxに格納する
            With dbSetWK.Rows(0)
                GP_ListUpdateSub(intRow, .ItemArray, True)
            End With

            If blnAddRow Then
                '追加した行までスクロールする
                ScrollToAddedRow(DGV_ICHIRAN, intRow)
            End If
        End With
        Return True
    End Function

    '--- データテーブルからタイトル一覧ListBoxのデータの更新(単一の行を更新するサブルーチン) ---
    Private Sub GP_ListUpdateSub(ByRef intRow As Integer, ByRef tblFld As Object(), Optional blnNotAddRow As Boolean = False)
        ' Copies fields 0 to 15 into the row, replaces cell 10 with display text from
        ' FP_GetTextDate, then picks one background by priority: deleted (class 9), shared
        ' password (count 3 or more and not local), overdue next change, or reset. For example, a
        ' non-local row with count 4 and an overdue date gets only the shared-password colour. The
        ' reset branch runs only when blnNotAddRow is True, as FP_ListUpdate2 passes it.
        With DGV_ICHIRAN.Rows(intRow)
            For intCnt As Integer = 0 To g_conColMax
                .Cells(intCnt).Value = tblFld(intCnt)
            Next
            ' PW変更日の表示用への変換
            .Cells(10).Value = FP_GetTextDate(tblFld(10), Nothing)
            If tblFld(16) = 9 Then
                .DefaultCellStyle.BackColor = g_colorDeleted           '削除済みの色
            ElseIf (tblFld(g_conColMax) <> 1) AndAlso (tblFld(18) >= 3) Then
                .DefaultCellStyle.BackColor = g_colorDupPass '重複チェック用塗りつぶし色
            ElseIf tblFld(17) < Today Then
                .DefaultCellStyle.BackColor = g_colorDateOver '有効期限切れ塗りつぶし色
                .Cells(10).Style.ForeColor = Color.Red '有効期限切れ文字色
                .Cells(10).Style.SelectionForeColor = Color.Red
            ElseIf blnNotAddRow Then
                .DefaultCellStyle.BackColor = Nothing                '塗りつぶしなし
                .Cells(10).Style.ForeColor = Color.Black '元の色
                .Cells(10).Style.SelectionForeColor = Color.White
            End If
        End With

    End Sub

    ' 重複数のカウントアップを行っている場合、一覧上の色の描画を行う
    Private Sub GP_ListUpdate3(intCurrRow As Integer _
        , intDupCountP As Integer, intDupCountC As Integer _
        , strPasswordEncP As String, strPasswordEncC As String)
        ' Nothing needs recolouring when strPasswordEncP equals strPasswordEncC and both counts
        ' sit on the same side of 3. With equal strings, intDupCountP 2 and intDupCountC 3, the
        ' Xor is True, so the loop runs and rows sharing that password turn to the shared-password
        ' colour.
        If strPasswordEncC = strPasswordEncP AndAlso Not (intDupCountP >= 3 Xor intDupCountC >= 3) Then Exit Sub

        Dim intCNT As Integer = 0
        ' The form is disabled during the pass over every row so that no input can interleave with
        ' the recolouring.
        Me.Enabled = False
        With DGV_ICHIRAN
            While intCNT < .Rows.Count
                With .Rows(intCNT)
                    ' The edited row is skipped because FP_ListUpdate2 has already coloured it; an
                    ' index of -1 skips no row.
                    If intCNT <> intCurrRow Then
                        Dim objTmp As Object = .Cells(14).Value    'PASSWORD_ENC
                        ' Rows matching strPasswordEncC are tested first, so when both strings are
                        ' equal intDupCountC decides the colour.
                        If objTmp = strPasswordEncC Then
                            '同じパスワードを使うアカウントの重複塗りつぶしを更新する
                            If intDupCountC >= 3 AndAlso .Cells(g_conColMax).Value <> 1 Then
                                .DefaultCellStyle.BackColor = g_colorDupPass
                            Else
                                .DefaultCellStyle.BackColor = Nothing
                            End If
                        ElseIf objTmp = strPasswordEncP Then
                            '同じパスワードを使うアカウントの重複塗りつぶしを更新する
                            If intDupCountP >= 3 AndAlso .Cells(g_conColMax).Value <> 1 Then
                                .DefaultCellStyle.BackColor = g_colorDupPass
                            Else
                                .DefaultCellStyle.BackColor = Nothing
                            End If
                        End If
                    End If
                End With
                intCNT += 1
            End While
            .Refresh()
        End With
        Me.Enabled = True
    End Sub

    ' パスワードのコピーフォームの表示処理
    Private Sub GP_ShowCopyForm(intRow As Integer)


        'ログイン処理
        If intRow < 0 OrElse FP_Login() = False Then Exit Sub

        '入力系統
        Dim intTourokuNo As Integer = 0
        ' 完了時のリスト更新用
        Dim intReturnValue As Integer = 0
        Dim intDupCountP As Integer = 0
        Dim intDupCountC As Integer = 0
        Dim strPasswordEncP As String = ""
        Dim strPasswordEncC As String = ""
        ' The internal number comes from hidden cell 12; a non-numeric value there makes
        ' Integer.Parse throw.
        intTourokuNo = Integer.Parse(DGV_ICHIRAN.Rows(intRow).Cells(12).Value.ToString.Trim) '内部管理№

        '注意：コピーフォームの競合を避けるため、コピーフォームのインスタンスのグローバル化
        '        をすることに致しました
        Try
            ' One copy dialog instance is kept in a field and reused; a new one is made when none
            ' exists, when it is disabled, or when the check raises an exception.
            If g_objDispForm Is Nothing OrElse g_objDispForm.Enabled = False Then
                'ディスポーズ済み対策
                g_objDispForm = New dlgCopyPassword
            End If
        Catch ex As Exception
            g_objDispForm = New dlgCopyPassword
        End Try

        With g_objDispForm
            .prpTourokuNo = intTourokuNo
            ' The list is disabled around ShowDialog and enabled again afterwards; the results,
            ' including both password and count pairs for GP_ListUpdate3, are read from the
            ' dialog's properties after it closes.
            Me.Enabled = False
            .ShowDialog(Me)
            Me.Enabled = True
            'アクティブフォームの解除
            g_objActiveForm = Nothing
            g_objOmitDoubleClick.OmitDoubleClick = True
            intReturnValue = .prpReturnValue

            intDupCountP = .prpDupCountP
            intDupCountC = .prpDupCountC
            strPasswordEncP = .prpPasswordEncP
            strPasswordEncC = .prpPasswordEncC
        End With
        '再表示を行うかを返送値で示す( 0 = 処理なし, 1, 2 = 更新, 9 = 削除 )
        If intReturnValue <> 0 Then
            Select Case intReturnValue
                Case 1, 2
                    '一覧の該当行を更新する
                    If FP_ListUpdate2(intRow, intTourokuNo) = False Then
                        ' A failed refetch closes the form, as a failed full reload does.
                        Me.Close()
                    End If
                Case 9 '削除処理の完了
                    ' In normal mode the deleted row is removed and intRow set to -1 so the
                    ' recolouring below checks every remaining row; in the mode that lists deleted
                    ' rows the row is refetched and so gets the deleted colour.
                    If MNU_CBO_MODE.SelectedIndex <> 1 Then
                        DGV_ICHIRAN.Rows.RemoveAt(intRow)
                        intRow = -1
                    Else
                        FP_ListUpdate2(intRow, intTourokuNo)
                    End If
            End Select
            ' 重複数のカウントアップを行っている場合、一覧上の色の描画を行う
            GP_ListUpdate3(intRow _
                , intDupCountP, intDupCountC _
                , strPasswordEncP, strPasswordEncC _
                )
        End If

    End Sub

    '--- 新規登録による新しいパスワードの作成 ---
    Private Sub GP_NewEntry()

        '確実に初期化を行った上で設定を行う
        Dim typItem As New g_typAccount2
        Dim intReturnValue As Integer = 0                   '処理結果(0=キャンセル)
        Dim intTourokuNo As Integer = 0                     '新規登録No
        Dim intDupCountP As Integer = 0
        Dim intDupCountC As Integer = 0
        Dim strPasswordEncP As String = ""
        Dim strPasswordEncC As String = ""
        'アカウント値の初期化
        GP_InitAccountValue(typItem)
        '入力フォームのインスタンスの取得
        Try
            ' The entry dialog is reused in the same way as the copy dialog, and replaced when it
            ' is missing, disabled or the check raises an exception.
            If g_objEntryForm Is Nothing OrElse g_objEntryForm.Enabled = False Then
                'ディスポーズ済み対策
                g_objEntryForm = New dlgEntryPassword
            End If
        Catch ex As Exception
            g_objEntryForm = New dlgEntryPassword
        End Try

        With g_objEntryForm
            ' The dialog opens in new mode with number -1 and a freshly initialised item; after it
            ' closes, prpTourokuNo carries the number actually assigned.
            .prpEntryMode = g_enumEntryMode.mode_new
            .prpTourokuNo = -1
            .prpItem = typItem
            Me.Enabled = False
            .ShowDialog(Me)
            Me.Enabled = True
            'アクティブフォームの解除
            g_objActiveForm = Nothing
            '登録が完了しているため、多重起動回避を作動させる
            g_objOmitDoubleClick.OmitDoubleClick = True
            intReturnValue = .prpReturnValue
            intTourokuNo = .prpTourokuNo

            intDupCountP = .prpDupCountP                                                    ' 2017/10/08
            intDupCountC = .prpDupCountC                                                    ' 2017/10/08
            strPasswordEncP = .prpPasswordEncP
            strPasswordEncC = .prpPasswordEncC

        End With
        ' A non-zero result means something was registered; only that row is appended through
        ' FP_ListUpdate2, and intAddedIndex then holds its index so GP_ListUpdate3 skips it.
        If intReturnValue <> 0 Then
            '全件ListUpdateは実行しない
            '一件だけ追加する(最後に追加なので行番号は指定しない、返送値 = 追加した行インデックス)
            Dim intAddedIndex As Integer = -1
            If FP_ListUpdate2(intAddedIndex, intTourokuNo) = False Then
                Me.Close()
            End If
            ' 重複数のカウントアップを行っている場合、一覧上の色の描画を行う
            GP_ListUpdate3(intAddedIndex _
                , intDupCountP, intDupCountC _
                , strPasswordEncP, strPasswordEncC _
                )

        End If
    End Sub

    ' リストに表示する着目点の説明を列ヘッダーのツールチップに設定する
    Private Sub GP_MakeSightNaiyouList()
        ' Columns 4 to 9 are the six check-mark columns, and entries 0 to 5 of g_tblSightNaiyou
        ' become their header tooltips in that order.
        Dim intSCol As Integer = 4 '開始位置
        With DGV_ICHIRAN
            For intCnt As Integer = 0 To 5
                .Columns(intSCol).HeaderCell.ToolTipText = g_tblSightNaiyou(intCnt)
                intSCol += 1
            Next
        End With

    End Sub

    '--- 検索条件指定フォームの表示 ---
    Private Sub GP_ShowKensaku()
        ' The dialog is seeded with the current search state; only when it returns True is that
        ' state stored back into the globals and the list reloaded with the dialog's extra WHERE
        ' text.
        Using objForm As New dlgSearchForm
            With objForm
                .prpUseSearch = g_blnUseSearch                       '検索使用済みフラグ
                .prpSearchColInfo = g_intSearchColInfo               '検索対象列ID
                .prpSearchMode = g_intSearchMode                     '検索モード
                .prpSearchNaiyou = g_strSearchNaiyou                 '検索内容

                .ShowDialog(Me)
                If .prpReturnValue = True Then
                    '検索条件の記録
                    g_blnUseSearch = .prpUseSearch
                    g_intSearchColInfo = .prpSearchColInfo
                    g_intSearchMode = .prpSearchMode
                    g_strSearchNaiyou = .prpSearchNaiyou
                    '表示を行わせる
                    If FP_ListUpdate(.prpAddSqlWhere) = False Then
                        Me.Close()
                        Exit Sub
                    End If
                End If
            End With
        End Using

    End Sub

    '--- ログイン処理 ---
    Private Function FP_Login() As Boolean
        ' Login modes below 2 need no prompt. Otherwise the logon dialog is shown, and a failed or
        ' cancelled logon closes the main form, so callers must stop as soon as False is returned.
        Dim blnAuth As Boolean = False
        'ログインが必要な場合はログインの処理を行う
        If g_intLoginMode < 2 Then
            'ログインは必要ないか、既に行なった後
            FP_Login = True
            Exit Function
        End If


        Using objLogon As New dlgLogon
            With objLogon
                .ShowDialog(Me)
                blnAuth = .prpLogined
                If blnAuth = False Then
                    Me.Close()
                End If
            End With
        End Using
        Return blnAuth
    End Function


    ' データ読み込み中表示
    Private Sub GP_SetDataGridViewEnabled(blnVisible As Boolean)
        ' False centres the processing panel, clears all rows, hides the grid and its scroll bars
        ' and disables the whole form; True only shows the grid, restores both scroll bars and
        ' re-enables the form, leaving the rows to the caller.
        If blnVisible = False Then
            '処理中表示
            GP_SetPosSyorityu()                                 '処理中の表示位置調整
            With DGV_ICHIRAN
                If .Rows.Count > 0 Then
                    .Rows.Clear()
                End If
                .ScrollBars = ScrollBars.None
                .Visible = False
            End With
            'メニュー操作を禁止にする
            Me.Enabled = False
            Return
        End If
        With DGV_ICHIRAN
            '処理完了表示
            .Visible = True
            .ScrollBars = ScrollBars.Both
        End With

        Me.Enabled = True

    End Sub


    '********************************************************************************
    '処理中表示座標決定(FormをリサイズしたあとにPNL_SYORITYUを表示させても表示されないため)
    '********************************************************************************
    Private Sub GP_SetPosSyorityu()
        ' Centres the panel over the grid with integer division, e.g. grid left 10, width 800 and
        ' panel width 200 give x = 10 + 600 \ 2 = 310. It recomputes only when the panel is not at
        ' the position saved by its last move.
        With PNL_SYORITYU
            If .Location <> g_objSyorichuPosSV Then  '重複コールを避ける
                .Location = New Point(DGV_ICHIRAN.Left + (DGV_ICHIRAN.Width - .Width) \ 2 _
                     , DGV_ICHIRAN.Top + (DGV_ICHIRAN.Height - .Height) \ 2 _
                     )
                g_objSyorichuPosSV = .Location
                .Refresh()
            End If
        End With
    End Sub
End Class
