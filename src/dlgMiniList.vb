' Shows a compact list of account titles and opens a copy dialog for whichever row the user picks.
' On Shown, the form fills the genre menu and loads the list. FP_GetAccountTable builds a SQL
' query from the selected genre and any search condition, and FP_ListUpdate turns the result into
' colored grid rows. Picking a row with a click or Enter opens dlgMiniCopy modally and then closes
' this form. g_intExitMode records how the form ended so the caller can read it through
' prpExitMode. Position, size and title-column width are restored at construction and saved again
' on close.
Option Explicit On

Imports WinSimplePasswordManager.modPathFileControl
Imports WinSimplePasswordManager.modWinSimplePasswordManager

''' <summary>
''' The menu and status handlers do nothing while g_blnEnabledODC is False, and g_objOmitDoubleClick
''' receives that flag when it is constructed.
''' </summary>
Friend Class dlgMiniList
    ' ダブルクリック無効オブジェクト
    Private g_objOmitDoubleClick As clsOmitDoubleClick2
    ' ダブルクリック無効可否フラグ
    Private g_blnEnabledODC As Boolean = False
    Private Const g_conColMax As Integer = 1    ' 一覧のカラム数

    ' 選択される端末時のコピー画面オブジェクト
    Private g_objMiniCopy As dlgMiniCopy = Nothing

    ' 終了モード
    Private g_intExitMode As Integer = 2

    ''' <summary>
    ''' Design-time hosting skips all of the setup below, so only InitializeComponent runs there.
    ''' </summary>
    Friend Sub New()
        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化を追加します。
        If Not Me.DesignMode Then
            ' ダブルクリック無効オブジェクトをコンストラクト
            g_objOmitDoubleClick = _
                New clsOmitDoubleClick2(Me, True, g_blnEnabledODC)

            ' 明細フィールドを配列に格納
            Dim intTitleNameWidth As Integer _
                    = My.Settings.MiniDGVTitleWidth
            ' Column 0 holds the entry number used by GP_ShowCopyForm and is hidden below. Column
            ' 1 shows the title, and its width comes from the value saved when the form last
            ' closed.
            Dim typDgvColInfo() As g_typDGVColInfo = Nothing
            GP_SetColumnInfo(typDgvColInfo, _
                            "№", 45, DataGridViewContentAlignment.MiddleRight, _
                            DataGridViewColumnSortMode.NotSortable, "", True)
            GP_SetColumnInfo(typDgvColInfo, _
                            "タイトル", intTitleNameWidth, _
                            DataGridViewContentAlignment.MiddleLeft, _
                            DataGridViewColumnSortMode.Automatic, _
                            0, True)

            ' DGV_ICHIRAN must exist with both columns before the column-0 visibility and the
            ' width saved in Form_FormClosed can be used.
            GP_InitDataGridView1(DGV_ICHIRAN, typDgvColInfo, 0, 20, _
                                DataGridViewSelectionMode.FullRowSelect, _
                                True, True, True, False, False,
                                System.Drawing.Color.FromArgb(216, 216, 216), _
                                Nothing, False, True)

            ' №のカラムを非表示に設定する
            DGV_ICHIRAN.Columns(0).Visible = False

            ' メニューストリップ
            MenuStrip1.AutoSize = True
            ' GP_AdjustFormPositionSize runs after the DPI adjustment, so the saved size and
            ' location it applies are the final ones.
            MenuStrip1.CanOverflow = True


            ' ダウンコンバート対応
            GP_AdjustFormSizeByDpi3(Me)

            ' フォームの位置・大きさを調整する
            GP_AdjustFormPositionSize()
        End If
    End Sub

    Private Sub Form_Activated(ByVal sender As Object, _
                                            ByVal e As System.EventArgs) _
                                            Handles Me.Activated
        ' The application-wide target form is reset each time this form is activated.
        My.Application.TargetForm = Me
    End Sub

    ''' <summary>
    ''' An empty grid resets g_intLastJenreId to -1 instead of recording the current genre text.
    ''' </summary>
    Private Sub Form_FormClosed(ByVal sender As Object, _
                                ByVal e As System.Windows.Forms.FormClosedEventArgs) _
                                                Handles Me.FormClosed
        ' グリッドにデータが登録されているか？
        If DGV_ICHIRAN.Rows.Count <> 0 Then
            ' いる場合、分類情報グリッドビューの状態を記録
            GP_SetLastJenreID(MNU_CBO_JENRE.Text)
        Else
            ' デフォルト
            g_intLastJenreId = -1
        End If

        ' 選択されていたらコピーフォームの後始末
        If Not g_objMiniCopy Is Nothing Then
            ' The Finally block clears the reference even if Dispose throws, so no later code can
            ' reuse a disposed copy form.
            Try
                g_objMiniCopy.Dispose()
            Finally
                g_objMiniCopy = Nothing
            End Try
        End If

        ' ユーザプロパティ設定値を更新
        My.Settings.FormLocationMini = Me.Location
        ' These saved values are read back by the constructor and GP_AdjustFormPositionSize the
        ' next time the form is built.
        My.Settings.FormSizeMini = Me.Size

        ' タイトルのカラム幅を保存
        My.Settings.MiniDGVTitleWidth _
            = DGV_ICHIRAN.Columns(1).Width
    End Sub

    ''' <summary>
    ''' The grid and the genre and search menu items stay hidden until Form_Shown has loaded the
    ''' list successfully.
    ''' </summary>
    Private Sub Form_Load(ByVal sender As Object, ByVal e As System.EventArgs) _
                                            Handles Me.Load
        ' [処理中ですパネル]位置指定
        GP_SetPosSyorityu()

        ' グリッドを見えなくする
        DGV_ICHIRAN.Visible = False

        ' メニューストリップを隠す
        MNU_CBO_JENRE.Visible = False
        ' The search guide label is shown again only by FP_ListUpdate, and only while
        ' g_blnUseSearch is True.
        STS_KENSAKU.Visible = False
        ' 検索指定中ラベルを隠す
        STS_KENSAKU_GUIDE.Visible = False
    End Sub

    Private Sub Form_Shown(ByVal sender As Object, ByVal e As System.EventArgs) _
                                                        Handles Me.Shown
        ' 2 is the exit mode for a normal close; it becomes 1 when returning to normal mode and 9
        ' after a load error.
        g_intExitMode = 2

        ' メニューに分類リスト作成
        GP_MakeJenreList(MNU_CBO_JENRE)

        ' DBからリスト アイテムを取得 ----

        If Not FP_ListUpdate() Then
            ' エラー発生(内容表示済み)
            g_intExitMode = 9
            ' フォームを終了する
            Me.Close()
            ' Exit Sub is needed because Close does not stop this handler, and the menus must stay
            ' hidden on failure.
            Exit Sub
        End If

        ' メニューを表示
        MNU_CBO_JENRE.Visible = True
        STS_KENSAKU.Visible = True

        ' フォームのリフレッシュ
        MenuStrip1.Refresh()
        ' DoEvents lets the refreshed menu paint before double-click suppression is turned on for
        ' later clicks.
        Application.DoEvents()

        ' 分類リスト生成＆リストアイテム取得後にダブルクリック無効にする
        g_objOmitDoubleClick.Shown = True
    End Sub

    Private Sub BTN_CANCEL_Click(ByVal sender As System.Object, _
                                        ByVal e As System.EventArgs) _
                                                Handles BTN_CANCEL.Click
        ' ダブルクリック無効！？
        If g_blnEnabledODC Then
            ' ダブルクリックによる複数画面抑止処理呼び出し
            With g_objOmitDoubleClick
                ' Unlike the menu handlers, this one passes True to CheckDoubleClick; a True
                ' result means the click is ignored.
                If .CheckDoubleClick(True) Then
                    ' ダブルクリックがあった
                    Exit Sub
                End If
            End With

            ' フォームを終了
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' A click on a row opens the copy dialog directly, so one click both selects the row and opens
    ''' the dialog.
    ''' </summary>
    Private Sub DGV_ICHIRAN_CellClick(ByVal sender As Object, _
                ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) _
                                Handles DGV_ICHIRAN.CellClick
        ' 選択中の行を求める
        Dim intRowIdx As Integer = e.RowIndex
        ' RowIndex is -1 for the column header, which has no entry number to open.
        If intRowIdx < 0 Then   ' ヘッダー行クリック？
            Exit Sub
        End If

        ' 選択行ありか？
        If DGV_ICHIRAN.SelectedRows.Count = 0 Then
            ' なし…何もしない
            Exit Sub
        End If

        ' 選択中の行からコピーするデータを得て、コピーフォームを表示
        GP_ShowCopyForm(intRowIdx)
    End Sub

    ''' <summary>
    ''' Shift+Enter is excluded, so only a plain Enter opens the copy dialog.
    ''' </summary>
    Private Sub DGV_ICHIRAN_KeyDown(ByVal sender As Object, _
                ByVal e As System.Windows.Forms.KeyEventArgs) _
                                Handles DGV_ICHIRAN.KeyDown
        ' リターンキー？
        If e.KeyCode = Keys.Enter AndAlso Not e.Shift Then
            Dim intRowIdx As Integer
            ' 選択中の行を求める
            If DGV_ICHIRAN.SelectedCells.Count = 0 Then
                ' なし…何もしない
                Exit Sub
            Else
                ' Marking the key handled stops the grid from moving its current cell down a row
                ' before the dialog opens.
                e.Handled = True
                ' The first selected cell gives the row; with full-row selection, every selected
                ' cell shares that row.
                intRowIdx = DGV_ICHIRAN.SelectedCells(0).RowIndex
                If intRowIdx < 0 Then   ' ヘッダー行？
                    Exit Sub
                End If
            End If


            ' 選択中の行からコピーするデータを得て、コピーフォームを表示
            GP_ShowCopyForm(intRowIdx)
        End If
    End Sub
    ''' <summary>
    ''' Clearing the current cell removes the focus cell from the grid whenever focus moves to
    ''' another control.
    ''' </summary>
    Private Sub DGV_ICHIRAN_Leave(ByVal sender As Object, _
            ByVal e As System.EventArgs) Handles DGV_ICHIRAN.Leave
        ' カレントセルをクリアする
        DGV_ICHIRAN.CurrentCell = Nothing
    End Sub

    ''' <summary>
    ''' Changing the genre reloads the list, and the WHERE clause is rebuilt from MNU_CBO_JENRE.Text
    ''' without any search condition.
    ''' </summary>
    Private Sub MNU_CBO_JENRE_SelectedIndexChanged( _
                    ByVal sender As Object, ByVal e As System.EventArgs) _
                                    Handles MNU_CBO_JENRE.SelectedIndexChanged
        ' 選択確定後、選択した分類に従ってリストの内容を更新
        ' ダブルクリック無効！？
        If g_blnEnabledODC Then
            ' ダブルクリックによる複数画面抑止処理呼び出し
            With g_objOmitDoubleClick
                If .CheckDoubleClick(False) Then
                    Exit Sub
                End If
            End With

            ' 一覧リスト選択
            If Not FP_ListUpdate() Then
                ' エラー発生(内容表示済み)
                g_intExitMode = 9
                ' フォームを終了する
                Me.Close()
                Exit Sub
            End If
        End If
    End Sub

    ''' <summary>
    ''' Exit mode 1 tells the caller that the user asked for normal mode rather than closing the
    ''' list.
    ''' </summary>
    Private Sub MNU_NORM_MODE_Click(ByVal sender As Object, _
                                            ByVal e As System.EventArgs) _
                                            Handles MNU_NORM_MODE.Click
        ' ダブルクリック無効！？
        If g_blnEnabledODC Then
            ' ダブルクリックによる複数画面抑止処理呼び出し
            With g_objOmitDoubleClick
                If .CheckDoubleClick(False) Then
                    Exit Sub
                End If
            End With

            ' 通常画面モードに戻る
            g_intExitMode = 1

            ' フォームを終了する
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' The status item and the guide label below both open the same search dialog.
    ''' </summary>
    Private Sub STS_KENSAKU_Click(ByVal sender As System.Object, _
                        ByVal e As System.EventArgs) _
                                            Handles STS_KENSAKU.Click
        ' ダブルクリック無効！？
        If g_blnEnabledODC Then
            ' ダブルクリックによる複数画面抑止処理呼び出し
            With g_objOmitDoubleClick
                If .CheckDoubleClick(False) Then
                    Exit Sub
                End If
            End With

            ' 検索フォームの表示と検索処理
            GP_ShowKensaku()
        End If

    End Sub

    Private Sub STS_KENSAKU_GUIDE_Click(sender As Object, e As EventArgs) _
                                        Handles STS_KENSAKU_GUIDE.Click
        ' ダブルクリック無効！？
        If g_blnEnabledODC Then
            ' ダブルクリックによる複数画面抑止処理呼び出し
            With g_objOmitDoubleClick
                If .CheckDoubleClick(False) Then
                    Exit Sub
                End If
            End With

            ' 検索フォームの表示と検索処理
            GP_ShowKensaku()
        End If

    End Sub

    ' リストを更新する
    Private Function FP_ListUpdate(Optional ByVal strAddWhere As String = "") _
                                                                    As Boolean
        ' データグリッドビューを初期化
        GP_SetDataGridViewEnabled(False)

        ' DBからリスト アイテムを取得 ----
        Dim dbTbl As DataTable = Nothing
        ' On failure the grid and form are re-enabled but left empty; the error message was
        ' already shown inside FP_GetAccountTable.
        If Not FP_GetAccountTable(dbTbl, strAddWhere) Then
            ' エラー発生(内容表示済み)
            GP_SetDataGridViewEnabled(True)
            Return False
        End If


        ' 一覧表示
        With DGV_ICHIRAN
            .Sort(.Columns(0), System.ComponentModel.ListSortDirection.Ascending)

            ' DBからリスト アイテムを取得 ----
            Dim intCnt As Integer   ' 取得カウンタ
            ' GP_SetDataGridViewEnabled(False) cleared the grid, so each new row's index equals
            ' intCnt, and rows keep the ORDER BY order of the query.
            For intCnt = 0 To dbTbl.Rows.Count - 1
                ' アイテムを追加
                .Rows.Add()

                ' 第２カラム(タイトル)
                With .Rows(intCnt)
                    .Cells(0).Value = dbTbl.Rows(intCnt).Item(0).ToString
                    .Cells(1).Value = dbTbl.Rows(intCnt).Item(1)
                    ' Item indexes follow the SELECT list: 3 is the next-change date, 4 is
                    ' LOCAL_ACCOUNT and 5 is the duplicate count. For example, a non-local row
                    ' with DUP_KENSU 3 and an overdue date gets g_colorDupPass, while DUP_KENSU 2
                    ' with an overdue date gets g_colorDateOver. A null date becomes 2099/12/31,
                    ' so it never counts as overdue.
                    If dbTbl.Rows(intCnt).Item(5) >= 3 AndAlso _
                                            dbTbl.Rows(intCnt).Item(4) <> 1 Then
                        ' ローカルアカウント以外の重複パスワードは期限切れの前に優先
                        .DefaultCellStyle.BackColor = g_colorDupPass
                    ElseIf dbTbl.Rows(intCnt).Item(3) < Today() Then
                        ' パスワードの有効期限が切れている場合
                        .DefaultCellStyle.BackColor = g_colorDateOver
                    End If
                End With

            Next

            ' The table was only needed to fill the rows, so its data and schema are released
            ' here.
            dbTbl.Clear()
            dbTbl.Reset()

            ' データグリッドビューの使用を可能にする
            GP_SetDataGridViewEnabled(True)

            ' 検索中状態を表示する
            STS_KENSAKU_GUIDE.Visible = g_blnUseSearch

            ' The Rows.Count Integer is used as a Boolean below, so focus moves to the grid only
            ' when at least one row exists.
            Me.Activate()
            ' データグリッドビュー１行以上ある場合、フォーカスを設定する
            If DGV_ICHIRAN.Rows.Count Then
                DGV_ICHIRAN.Select()
            End If
        End With

        Return True

    End Function

    ' コピーフォームを表示する
    Private Sub GP_ShowCopyForm(ByVal intRow As Integer)
        ' A negative index has no row to read the entry number from.
        If intRow < 0 Then
            Exit Sub
        End If

        ' 管理Noを取得
        Dim intTourokuNo As Integer
        ' Hidden column 0 holds ENTRY_NO as a string, so it is parsed back into the number the
        ' copy dialog needs.
        intTourokuNo = Integer.Parse(DGV_ICHIRAN.Rows(intRow).Cells(0).Value.ToString.Trim)


        ' コピーフォームをオープンする
        Try
            ' One dlgMiniCopy instance is created lazily and reused; Form_FormClosed disposes it.
            If g_objMiniCopy Is Nothing Then
                g_objMiniCopy = New WinSimplePasswordManager.dlgMiniCopy()
            End If
        Catch ex As Exception
            g_objMiniCopy = New WinSimplePasswordManager.dlgMiniCopy()
        End Try


        ' ShowDialog blocks until the copy dialog closes, and only then is this form closed,
        ' leaving g_intExitMode unchanged.
        With g_objMiniCopy
            ' 明細表示フォームに管理Noをセット
            .prpTourokuNo = intTourokuNo

            ' ダイアログをオープンする
            .ShowDialog(Me)
        End With


        ' このフォームを閉じる
        Me.Close()
    End Sub

    ' アカウント テーブル取得
    Private Function FP_GetAccountTable( _
                            ByRef dbTbl As System.Data.DataTable, _
                            Optional ByVal strAddWhere As String = "") _
                                                                As Boolean
        ' 分類指定あり？
        Dim blnUseJenre As Boolean = Not (MNU_CBO_JENRE.Text = "(すべて)")

        Dim datToday As Date = Today()


        ' SQLキーリストと　WHERE用文字列を生成
        Dim intJenreID As Integer = -1
        ' The SELECT order fixes the item indexes that FP_ListUpdate reads, so any column added
        ' here must keep indexes 0 to 5 in place.
        Dim strSQL As String = "SELECT A.[ENTRY_NO]"
        strSQL &= ",A.[TITLE]"
        strSQL &= ",A.[PASSWORD]"
        ' The date literal and IIf/IsNull follow the Access SQL dialect used through OLE DB. They
        ' replace nulls so that date and count comparisons in FP_ListUpdate never meet DBNull.
        strSQL &= ",IIf(IsNull(A.[NEXT_CHANGE]),#2099/12/31#,A.[NEXT_CHANGE])"
        strSQL &= ",A.[LOCAL_ACCOUNT]"
        ' The left join keeps accounts that have no DUP_PASS_INFO row, and their duplicate count
        ' becomes 0.
        strSQL &= ",IIf(IsNull(D.[DUP_KENSU]),0,D.[DUP_KENSU])"
        strSQL &= " FROM ([ACCOUNT2] AS A"
        strSQL &= " LEFT OUTER JOIN [DUP_PASS_INFO] AS D"
        strSQL &= " ON (D.[PASSWORD_ENC]=A.[PASSWORD]))"
        ' With a genre chosen, the inner join keeps only entries indexed under that genre number
        ' whose index row does not have TOUROKU_KBN 9.
        If blnUseJenre Then     ' 分類指定あり？
            intJenreID = FP_GetJenreID(MNU_CBO_JENRE.Text, 9999)
            strSQL &= " INNER JOIN [IDX_JENRE2] AS I"
            strSQL &= " ON (I.[ENTRY_NO]=A.[ENTRY_NO] AND I.[TOUROKU_KBN]<>9 AND I.[JENRE_NO]=" _
                                              & intJenreID.ToString & ")"
        End If
        ' The WHERE keyword is always emitted, so strAddWhere must begin with its own connector
        ' such as AND.
        strSQL &= " WHERE A.[TOUROKU_KBN]<>9"
        If Not blnUseJenre Then     ' 分類指定なし？
            ' With "(すべて)" selected there is no genre join; instead, entries whose own JENRE_NO is
            ' 9998 are left out.
            strSQL &= " AND A.[JENRE_NO]<>" & (9998).ToString
        End If
        ' The string's length is used as a Boolean, so an empty condition adds nothing.
        If strAddWhere.Length Then
            strSQL &= strAddWhere
        End If
        ' ORDER_NO, then ENTRY_NO, sets the display order, because FP_ListUpdate adds rows in
        ' table order.
        strSQL &= " ORDER BY A.[ORDER_NO],A.[ENTRY_NO];"

        ' DBからテーブルを取得する
        If Not g_objClsOleDbIo.GetDataTableOLE(strSQL, dbTbl, "GarlaLia_TABLE1") Then
            ' エラー発生
            MessageBox2.DialogShow( _
                    Me, g_objClsOleDbIo.prpFatalErrMSG, "シンプルなパスワード管理ツール２", _
                    MessageBoxButtons.OK, MessageBoxIcon.Hand, _
                    MessageBoxDefaultButton.Button1)
            ' The message is shown here, which is why callers only set exit mode 9 and close.
            Return False
        End If

        Return True
    End Function

    ' フォームの位置・大きさを調整する
    Private Sub GP_AdjustFormPositionSize()
        ' ユーザプロパティの設定値を読込む
        Dim sizeFormSize As System.Drawing.Size _
                            = My.Settings.FormSizeMini
        ' The saved size and location are checked only against the primary screen's working area.
        Dim pointFormLocation As System.Drawing.Point _
                            = My.Settings.FormLocationMini

        ' スクリーンリストの分ループ
        Dim screens() As Screen = Screen.AllScreens
        ' Example, with a working area 1920x1040 at (0,0): a saved size 300x1200 has its height
        ' capped to 940. A saved location of (-50,100) fails the X>0 test and moves to (1620,100).
        ' Width is never capped. If no screen reports Primary, the saved values are used
        ' unchanged.
        For Each screen As Screen In screens
            ' プライマリーモニター？
            If screen.Primary Then
                ' プライマリーモニター
                With screen.WorkingArea
                    ' フォームはタスクバーを除く領域に収まっている？
                    If sizeFormSize.Height > .Height - 100 Then
                        sizeFormSize.Height = .Height - 100
                    End If

                    ' フォームの位置はモニター内に位置している？
                    If pointFormLocation.X > 0 _
                            AndAlso pointFormLocation.X _
                                    + sizeFormSize.Width <= .Width _
                            AndAlso pointFormLocation.Y > 0 _
                            AndAlso pointFormLocation.Y _
                                    + sizeFormSize.Height <= .Height _
                            Then
                        ' フォームの位置はモニター内に位置している
                        ' 終了
                        Exit For
                    Else
                        ' フォームを作業領域の右下に表示する
                        pointFormLocation.X _
                                = .Left + .Width - sizeFormSize.Width
                        pointFormLocation.Y _
                                = .Top + .Height - sizeFormSize.Height
                    End If
                End With
                Exit For
            End If
        Next

        ' The location is applied before the size, and both are applied whether or not they were
        ' adjusted.
        Me.Location = pointFormLocation
        Me.Size = sizeFormSize
    End Sub

    ' 検索フォームの表示と検索処理
    Private Sub GP_ShowKensaku()
        ' The dialog starts with the shared search state and is disposed by Using when this method
        ' ends.
        Using fmMakeSql As New dlgSearchForm()
            With fmMakeSql
                .prpUseSearch = g_blnUseSearch
                .prpSearchColInfo = g_intSearchColInfo
                .prpSearchMode = g_intSearchMode
                .prpSearchNaiyou = g_strSearchNaiyou
                .TopMost = True
                .ShowDialog(Me)

                ' The shared search state is overwritten only when the dialog returns True, so
                ' cancelling keeps the previous search.
                If .prpReturnValue Then
                    ' 入力結果を保存
                    g_blnUseSearch = .prpUseSearch
                    g_intSearchColInfo = .prpSearchColInfo
                    g_intSearchMode = .prpSearchMode
                    g_strSearchNaiyou = .prpSearchNaiyou
                    ' The dialog's WHERE fragment is appended straight into the query by
                    ' FP_GetAccountTable.
                    If Not FP_ListUpdate(.prpAddSqlWhere) Then
                        ' エラー発生(内容表示済み)
                        g_intExitMode = 9
                        ' フォームを終了する
                        Me.Close()
                        Exit Sub
                    End If
                End If
            End With
        End Using
    End Sub

    ' データグリッドビューの準備
    Private Sub GP_SetDataGridViewEnabled(ByVal blnVisible As Boolean)
        ' False clears and hides the grid and disables the whole form while loading; True only
        ' shows the grid again and restores the scroll bars.
        If Not blnVisible Then
            ' [処理中ですパネル]位置指定
            GP_SetPosSyorityu()

            With DGV_ICHIRAN
                If .Rows.Count > 0 Then
                    .Rows.Clear()
                End If
                .ScrollBars = ScrollBars.None
                ' グリッドを見えなくする
                .Visible = False
            End With

            ' Disabling the form blocks menu and grid input until FP_ListUpdate finishes or fails.
            Me.Enabled = False
        Else
            With DGV_ICHIRAN
                ' グリッドを見えるようにする
                .Visible = True
                .ScrollBars = ScrollBars.Both
            End With

            Me.Enabled = True

        End If
    End Sub
    ' リスト表示時から表示中の[処理中ですパネル]の位置を設定する
    Private Sub GP_SetPosSyorityu()
        ' Static keeps the last applied position between calls, so the panel is moved only when
        ' the grid's geometry has changed.
        Static pointSyorityu As Point = New Point(0, 0)

        With PNL_SYORITYU
            ' リストの中央に[処理中ですパネル]を表示
            Dim pointCenter As Point = New Point(DGV_ICHIRAN.Left _
                                                + ((DGV_ICHIRAN.Width - .Width) \ 2), _
                                            DGV_ICHIRAN.Top _
                                                + ((DGV_ICHIRAN.Height - .Height) \ 2))
            ' Example: a grid at Left 0, Width 301 with a panel Width 200 gives X = 0 + 101 \ 2 =
            ' 50. A computed center of (0,0) equals the initial static value, so that case never
            ' moves the panel.
            If pointCenter <> pointSyorityu Then
                ' 位置設定
                .Location = pointCenter
                ' 位置設定省略用に値を保存
                pointSyorityu = pointCenter
                .Refresh()
            End If
        End With
    End Sub

    ''' <summary>
    ''' The caller reads this after the form closes: 1 means return to normal mode, 9 means a list
    ''' load failed, and 2 means any other close.
    ''' </summary>
    Friend ReadOnly Property prpExitMode() As Integer
        Get
            Return g_intExitMode
        End Get
    End Property
End Class
