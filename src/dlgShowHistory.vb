' Shows the change history of one password entry in a read-only grid dialog. The caller sets
' prpTourokuNo before showing the form. The constructor builds the six grid columns and restores
' column widths, column order, window size and position from My.Settings. In the Shown event,
' FP_ShowForm queries HISTORY2 for that entry, newest first, and fills the grid; if the query
' fails, the form closes. Column widths, column order and window placement are written back to
' My.Settings in FormClosed. A context menu copies one selected cell to the clipboard.
Option Explicit On

Imports WinSimplePasswordManager.modDataGrigViewTools
Imports WinSimplePasswordManager.modPathFileControl
Imports WinSimplePasswordManager.modAdjustLocationSize
Imports WinSimplePasswordManager.modWinSimplePasswordManager
Imports WinSimplePasswordManager.modFormDpiMgr1

Friend Class dlgShowHistory

    '-----------------------
    '   モジュール内変数
    '-----------------------
    Dim g_objOmitDoubleClick As clsOmitDoubleClick2
    ''' <summary>
    ''' The cancel and copy handlers act only while this is True. It is passed to the
    ''' clsOmitDoubleClick2 constructor, and that class decides its value from then on.
    ''' </summary>
    Dim g_blnEnabledODC As Boolean = False
    ''' <summary>
    ''' Entry number that is put straight into the history query in FP_ShowForm. It must be set
    ''' through prpTourokuNo before Show, otherwise the query uses 0.
    ''' </summary>
    Dim g_intTourokuNo As Integer
    ''' <summary>
    ''' Column widths taken from the column definitions before the saved widths in HISTORY_COL_Width
    ''' are applied.
    ''' </summary>
    Dim g_tblDefaultColumnWidth() As Integer

    '-----------------------
    '   設定専用Property
    '-----------------------
    Friend WriteOnly Property prpTourokuNo() As Integer
        Set(ByVal value As Integer)
            g_intTourokuNo = value
        End Set
    End Property

    '-----------------------------------------------
    '   New サブルーチン (フォームのコンストラクタ)
    '-----------------------------------------------
    Friend Sub New()
        '----------------
        '   初期化処理
        '----------------
        Call InitializeComponent()
        ' Returns early in the designer so that settings and DPI setup do not run at design time.
        If DesignMode Then Return

        '----------------------------
        '   ダブルクリック抑止処理
        '----------------------------
        g_objOmitDoubleClick = New clsOmitDoubleClick2(Me, True, g_blnEnabledODC)

        '-------------------------
        '   DataGridViewの初期化
        '-------------------------
        Dim tblColInfo() As g_typDGVColInfo = Nothing
        '   カラムの項目設定
        Call GP_SetColumnInfo(tblColInfo, "登録日時", 125, DataGridViewContentAlignment.MiddleCenter, DataGridViewColumnSortMode.Automatic, "", True)
        ' The three ID headers get consecutive character codes so they differ. FP_ShowForm
        ' replaces them after loading. The definition order fixes the column indexes 0 to 5 that
        ' FP_ShowForm writes to.
        Call GP_SetColumnInfo(tblColInfo, "ID" & ChrW(9312), 180, DataGridViewContentAlignment.MiddleLeft, DataGridViewColumnSortMode.Automatic, "", True)
        Call GP_SetColumnInfo(tblColInfo, "ID" & ChrW(9313), 180, DataGridViewContentAlignment.MiddleLeft, DataGridViewColumnSortMode.Automatic, "", True)
        Call GP_SetColumnInfo(tblColInfo, "ID" & ChrW(9314), 180, DataGridViewContentAlignment.MiddleLeft, DataGridViewColumnSortMode.Automatic, "", True)
        Call GP_SetColumnInfo(tblColInfo, "パスワード", 120, DataGridViewContentAlignment.MiddleLeft, DataGridViewColumnSortMode.Automatic, "", True)
        Call GP_SetColumnInfo(tblColInfo, "メールアドレス", 180, DataGridViewContentAlignment.MiddleLeft, DataGridViewColumnSortMode.Automatic, "", True)
        '   表示設定の初期化
        g_tblDefaultColumnWidth = FP_GetDefaultColumnWidth(tblColInfo)
        '   詳細設定から指定された幅に変更する
        GP_AdjustColumnWidth(tblColInfo, My.Settings.HISTORY_COL_Width)

        Call GP_InitDataGridView1(DGV_ICHIRAN, tblColInfo, 0, 20, DataGridViewSelectionMode.CellSelect, True, True, True, False, False, Nothing, Nothing, False, True)
        With DGV_ICHIRAN
            '---　コピー時の選択範囲設定
            .ClipboardCopyMode = DataGridViewClipboardCopyMode.EnableWithoutHeaderText
            '--- デフォルトのセルスタイル
            With .DefaultCellStyle
                ' Light selection colour with black text, so selected cells stay readable.
                .SelectionBackColor = Color.FromArgb(&HE8, &HE8, &HFF)
                .SelectionForeColor = Color.Black
            End With
            ' The same menu serves every cell. Its Copy item is handled in ContextMenuCopy_Click.
            .ContextMenuStrip = ContextMenuStrip1
        End With

        '------------------------------------------
        '   ウインドウサイズと位置を詳細設定から変更
        '------------------------------------------
        Call GP_AdjustFormSizeByDpi3(Me)      'DPI対応
        With My.Settings
            ' Applies the saved location and size, with the current DPI-adjusted size as the
            ' fallback.
            Call GP_FormAdjustLocationSize2(Me, Me.Owner, _
                                .HISTORY_FormLocation, .HISTORY_FormSize, Me.Size)
        End With

        '------------------------------
        '   列表示表示順序の再現
        '------------------------------
        Call GP_AdjustDGVColumnDisplayIndex(DGV_ICHIRAN, My.Settings.HISTORY_DisplayIndex)

    End Sub

    'フォームアクティブ処理
    Private Sub Form_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        '------------------------
        '   TargetForm変数の設定
        '------------------------
        My.Application.TargetForm = Me
    End Sub

    'フォームクローズ処理
    Private Sub Form_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        '------------------------------
        '   詳細設定にウインドウ位置を
        '   記録する。
        '------------------------------
        With My.Settings
            ' Saved in FormClosed and read back in the constructor, so widths and column order
            ' persist between openings.
            .HISTORY_COL_Width = FP_GetDGVColumnWidth(DGV_ICHIRAN)
            .HISTORY_DisplayIndex = FP_GetDGVColumnDisplayIndex(DGV_ICHIRAN)
            Call GP_FormSaveSettings1(Me, _
                    .HISTORY_FormLocation, .HISTORY_FormSize, .WindowsState)
        End With
    End Sub

    'フォーム表示(Shownイベント)処理
    Private Sub Form_Shown(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Shown
        '----------------------------------------
        '   登録一覧のデータを取得/表示設定
        '----------------------------------------
        If Not FP_ShowForm() Then
            '---  エラー発生時
            Me.Close()
            ' Exits right after Close so the closing form is not registered as g_objActiveForm and
            ' the Shown flag is not set.
            Exit Sub
        End If

        '------------------------
        '   アクティブフォーム
        '------------------------
        g_objActiveForm = Me

        '------------------------------
        '   ダブルクリック抑止フラグon
        '------------------------------
        g_objOmitDoubleClick.Shown = True   'フォームのShownイベントが発生してからの処理である事を示すフラグ
    End Sub

    'キャンセルボタンクリック処理
    Private Sub BTN_CANCEL_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTN_CANCEL.Click
        Dim blnDoubleClick As Boolean
        If g_blnEnabledODC Then
            ' Returns without closing when clsOmitDoubleClick2 reports a repeated click.
            blnDoubleClick = g_objOmitDoubleClick.CheckDoubleClick(True)
            If blnDoubleClick Then Return
            '----------------------------
            '   キャンセル指示
            '----------------------------
            Me.Close()
        End If
    End Sub

    'データグリッドビュー コンテキストメニュー [コピー]
    Private Sub ContextMenuCopy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ContextMenuCopy.Click
        '--------------------------------------
        '   ダブルクリック抑止処理
        '--------------------------------------
        Dim blnDoubleClick As Boolean
        If g_blnEnabledODC Then
            blnDoubleClick = g_objOmitDoubleClick.CheckDoubleClick(False)
            If blnDoubleClick Then Return

            Dim objDGV As DataGridView
            objDGV = DGV_ICHIRAN
            ' Copies only when exactly one cell is selected. Zero or several selected cells both
            ' show the warning.
            If objDGV.SelectedCells.Count = 1 Then
                '---- 単一のCellsが選択されている場合 -----
                Dim strText As String = Convert.ToString(objDGV.SelectedCells.Item(0).Value)
                ' Clipboard.SetText throws on an empty string, so an empty cell clears the
                ' clipboard instead.
                If strText <> "" Then
                    Clipboard.SetText(strText)
                Else
                    Clipboard.Clear()
                End If
            Else
                '---- 複数のCellsが選択されている場合（エラー）---------
                Call MessageBox2.DialogShow(Me, _
                    "履歴一覧のセルが選択されていません。" _
                    , "シンプルなパスワード管理ツール２", MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
            End If

            objDGV = Nothing
        End If
    End Sub

    'フォームコントロール処理
    Private Function FP_ShowForm() As Boolean

        Dim tblResult As DataTable = Nothing
        Dim strSQL As String
        strSQL = "SELECT [ENTRY_DATE]"
        strSQL = strSQL & ",[ACC_ID1]"
        strSQL = strSQL & ",[ACC_ID2]"
        strSQL = strSQL & ",[ACC_ID3]"
        strSQL = strSQL & ",[PASSWORD]"
        strSQL = strSQL & ",[EMAIL]"
        strSQL = strSQL & ",[ACC_SYU1]"
        strSQL = strSQL & ",[ACC_SYU2]"
        strSQL = strSQL & ",[ACC_SYU3]"
        strSQL = strSQL & " FROM [HISTORY2]"
        ' Leaves out history rows whose TOUROKU_KBN is 9.
        strSQL = strSQL & " WHERE [TOUROKU_KBN]<>9"
        ' The entry number is an Integer, so only digits and an optional minus sign reach the SQL
        ' text.
        strSQL = strSQL & " AND [ENTRY_NO]=" & g_intTourokuNo.ToString
        strSQL = strSQL & " ORDER BY [ENTRY_DATE] DESC;"

        ' On failure, shows the OLE DB layer's error message and returns False, which makes
        ' Form_Shown close the dialog.
        If Not g_objClsOleDbIo.GetDataTableOLE(strSQL, tblResult, "GarlaLia_TABLE1") Then

            '------------------------------
            '   DB処理でエラーが発生
            '------------------------------
            Call MessageBox2.DialogShow(Me, _
                g_objClsOleDbIo.prpFatalErrMSG _
                , "シンプルなパスワード管理ツール２", MessageBoxButtons.OK, MessageBoxIcon.Stop, MessageBoxDefaultButton.Button1)
            Return False
        End If

        Dim i As Integer
        Dim intMax As Integer
        ' With zero rows, intMax is -1, the loop is skipped, and the grid stays empty with only
        ' column 1 shown.
        intMax = tblResult.Rows.Count - 1

        ' -1 means no ID type has been found yet. Each variable keeps the first non-negative value
        ' in newest-first order. Example: ACC_SYU2 values -1, 3, 5 give 3.
        Dim intIDsyu1 As Integer = -1
        Dim intIDsyu2 As Integer = -1
        Dim intIDsyu3 As Integer = -1

        '---  画面更新を停止して高速化
        Me.Enabled = False
        ' Disabling the form and hiding the grid while rows are added avoids repainting on every
        ' row.
        With DGV_ICHIRAN
            '---- 再表示時の行クリア
            If .Rows.Count > 0 Then
                ' Removes rows from any earlier load so reloading does not duplicate them.
                .Rows.Clear()
            End If

            '-- どんな値でもgridからはみださないようにすべて見えなくする。
            .ScrollBars = ScrollBars.None
            .Visible = False

            '----------
            '   ソート
            '----------
            .Sort(.Columns(0), System.ComponentModel.ListSortDirection.Descending)

            '----------
            '   登録
            '----------
            For i = 0 To intMax
                ' Row i is the row just added, so grid and table indexes stay aligned.
                .Rows.Add()
                With .Rows(i)
                    ' Column 0 holds the date as text from FP_GetTextTime, not as a date value.
                    .Cells.Item(0).Value = FP_GetTextTime(tblResult.Rows(i).Item(0))
                    .Cells.Item(1).Value = tblResult.Rows(i).Item(1)
                    .Cells.Item(2).Value = tblResult.Rows(i).Item(2)
                    .Cells.Item(3).Value = tblResult.Rows(i).Item(3)
                    ' The stored password is converted with CStr and passed through
                    ' FP_GetDecordedString before display.
                    .Cells.Item(4).Value = FP_GetDecordedString(CStr(tblResult.Rows(i).Item(4)))
                    .Cells.Item(5).Value = tblResult.Rows(i).Item(5)

                    ' Columns 6 to 8 only feed the header texts below; they get no grid cells.
                    If tblResult.Rows(i).Item(6) >= 0 AndAlso intIDsyu1 < 0 Then
                        intIDsyu1 = CInt(tblResult.Rows(i).Item(6))
                    End If
                    If tblResult.Rows(i).Item(7) >= 0 AndAlso intIDsyu2 < 0 Then
                        intIDsyu2 = CInt(tblResult.Rows(i).Item(7))
                    End If
                    If tblResult.Rows(i).Item(8) >= 0 AndAlso intIDsyu3 < 0 Then
                        intIDsyu3 = CInt(tblResult.Rows(i).Item(8))
                    End If
                End With  'DGV_ICHIRAN.Rows(i)
            Next i
            ' Headers come from the newest row that has a type for each ID. Column 1 always stays
            ' visible. Columns 2 and 3 are hidden when no row has a type for them.
            .Columns(1).HeaderText = FP_IDsyuText(intIDsyu1)
            .Columns(2).HeaderText = FP_IDsyuText(intIDsyu2)
            .Columns(3).HeaderText = FP_IDsyuText(intIDsyu3)
            .Columns(2).Visible = (intIDsyu2 >= 0)
            .Columns(3).Visible = (intIDsyu3 >= 0)

            .Visible = True
            .ScrollBars = ScrollBars.Both
            .Refresh()
        End With  'DGV_ICHIRAN
        '---  画面更新を再開
        Me.Enabled = True

        ' Drops the table's rows and schema once they are copied into the grid.
        tblResult.Clear()
        tblResult.Reset()

        ' Brings the dialog to the front and puts focus on the grid so it can be used from the
        ' keyboard right away.
        Call Me.Activate()
        DGV_ICHIRAN.Select()

        Return True    'OK
    End Function
End Class
