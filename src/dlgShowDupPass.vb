''' <summary>
''' A dialog that lists active account entries whose password has a duplicate count of at least
''' three in the duplicate-password table. The constructor builds the grid columns and restores the
''' saved column widths, column order and window placement. Load centres the "processing" panel and
''' hides the grid. Shown then calls FP_ListUpdate, which hides the grid and disables the form, runs
''' one OLE DB query, copies the rows into the grid, and shows the grid again. FormClosed writes the
''' widths, column order and placement back to My.Settings so the next constructor can restore them.
''' </summary>
Friend Class dlgShowDupPass

    Const g_conColMax As Integer = 6                 'データグリッドビューの通常のカラム数

    Dim g_objSyorichuPosSV As Drawing.Point = New System.Drawing.Point(0, 0)    '処理中パネルの位置保存
    Dim g_tblDefaultColumnWidth() As Integer       'デフォルトの列幅保存用

    Friend Sub New()
        InitializeComponent()

        ' At design time, skip everything that touches settings, the database or runtime helpers.
        If Me.DesignMode = True Then Return

        ' Columns are addressed by index later (2, 5, 6, 7), so each index is the order in which
        ' GP_SetColumnInfo is called.
        Dim l_tblColmnInfo() As g_typDGVColInfo = Nothing
        'カラム情報を設定する。（カラム位置は登録場所をあわせておくこと）
        GP_SetColumnInfo(l_tblColmnInfo, "№", 45, DataGridViewContentAlignment.MiddleRight, DataGridViewColumnSortMode.Automatic, "登録した表示順№です。", True)     '0:表示順№
        GP_SetColumnInfo(l_tblColmnInfo, "タイトル", 250, DataGridViewContentAlignment.MiddleLeft, DataGridViewColumnSortMode.Automatic, "", True)               '1:タイトル
        GP_SetColumnInfo(l_tblColmnInfo, "分類", 200, DataGridViewContentAlignment.MiddleLeft, DataGridViewColumnSortMode.Programmatic, "", True)                '2:分類
        GP_SetColumnInfo(l_tblColmnInfo, "PW変更日", 85, DataGridViewContentAlignment.MiddleCenter, DataGridViewColumnSortMode.Automatic, "前回のパスワード変更日です。", True)          '3:PW変更日
        GP_SetColumnInfo(l_tblColmnInfo, "№", 28, DataGridViewContentAlignment.MiddleRight, DataGridViewColumnSortMode.Automatic, "背後のリストの使い回しパスワード№です。", True)             '4:パスワード桁数
        GP_SetColumnInfo(l_tblColmnInfo, "Local", 50, DataGridViewContentAlignment.MiddleCenter, DataGridViewColumnSortMode.Automatic, "ローカルアカウント指定の時" & vbCrLf & "○が表示されます。", True)                     '5:ローカルアカウント指定
        GP_SetColumnInfo(l_tblColmnInfo, "内部", 45, DataGridViewContentAlignment.MiddleRight, DataGridViewColumnSortMode.Automatic, "内部管理№" & vbCrLf & "(変更できません)", True)                            '6:内部
        GP_SetColumnInfo(l_tblColmnInfo, "ジャンルSEQ", 100, DataGridViewContentAlignment.MiddleLeft, DataGridViewColumnSortMode.Automatic, "", True)                            '7:ジャンルSEQ

        'デフォルトの列幅を取り出しておく。
        g_tblDefaultColumnWidth = FP_GetDefaultColumnWidth(l_tblColmnInfo)

        '列幅調整
        GP_AdjustColumnWidth(l_tblColmnInfo, My.Settings.DupPass_COL_Width)

        '通常データグリッドビューの初期設定を行う
        GP_InitDataGridView1(DGV_ICHIRAN, l_tblColmnInfo, 0, 20, DataGridViewSelectionMode.FullRowSelect, True, True, True, False, False, Color.FromArgb(216, 216, 216), Nothing, False, True)
        ' Column 2's Tag holds 7, the index of the hidden genre-SEQ column, to match the comment
        ' on sorting by order rather than by name.
        With DGV_ICHIRAN
            '分類列のソート順は手動で行う（分類名でなく順番にしたい）
            .Columns(2).Tag = 7

            '内部管理№とジャンルSEQは表示しない
            .Columns(6).Visible = False
            ' 6 + 1 is 7, the genre-SEQ column, which stays hidden but keeps its value for
            ' sorting.
            .Columns(6 + 1).Visible = False

            '選択されても背景色を変えない
            With .DefaultCellStyle
                ' Selection colours are set equal to the normal colours, so selecting a row
                ' changes nothing visible; coloured rows set their own SelectionBackColor for the
                ' same reason.
                .SelectionForeColor = .ForeColor
                .SelectionBackColor = .BackColor
            End With
        End With

        'ソート機能追加のためイベントを登録
        AddHandler DGV_ICHIRAN.ColumnHeaderMouseClick, AddressOf DGV_ColumnHeaderMouseClick

        'Fontサイズの調整
        GP_AdjustFormSizeByDpi3(Me)

        GP_FormAdjustLocationSize2(Me, Owner, My.Settings.DupPass_FormLocation, My.Settings.DupPass_FormSize, Me.Size)
        ' Applied last, after the columns exist and the widths are adjusted.
        GP_AdjustDGVColumnDisplayIndex(DGV_ICHIRAN, My.Settings.DupPass_DisplayIndex)                  '列の入れ替えを反映

    End Sub

    Private Sub Form_Activated(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Activated
        My.Application.TargetForm = Me
    End Sub

    Private Sub Form_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        With My.Settings
            ' Saved here and read back in the constructor by GP_AdjustColumnWidth and
            ' GP_AdjustDGVColumnDisplayIndex.
            .DupPass_COL_Width = FP_GetDGVColumnWidth(DGV_ICHIRAN)     '列幅保存
            .DupPass_DisplayIndex = FP_GetDGVColumnDisplayIndex(DGV_ICHIRAN)    '列の入れ替えを反映
            GP_FormSaveSettings1(Me, .DupPass_FormLocation, .DupPass_FormSize, .WindowsState)
        End With

    End Sub
    Private Sub Form_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Positions the panel before the form first paints; the grid stays hidden until
        ' FP_ListUpdate fills it.
        GP_SetPosSyorityu()            '処理中ラベルの位置を決める
        DGV_ICHIRAN.Visible = False     '最初は表示しない

    End Sub

    '画面表示で実行されるルーチン
    Private Sub Form_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        'リスト表示
        If FP_ListUpdate() = False Then
            ' Loading runs only after the form is shown, so a read error closes the form here
            ' instead of in the constructor.
            Me.Close()    'データ読込エラー発生時（このタイミングでフォームを閉じる）
        End If

    End Sub

    Private Sub BTN_CANCEL_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTN_CANCEL.Click
        Me.Close()              '中止

    End Sub

    'データグリッドビューの更新（成功時…真、データ読込エラー時…偽）
    Private Function FP_ListUpdate() As Boolean
        Dim l_string As String
        Dim l_i As Integer
        Dim l_tbl As DataTable = Nothing
        Dim l_row_cnt As Integer
        Dim l_screen_cnt As Integer

        '処理中パネルを表示し、画面を無効にする
        GP_SetDataGridViewEnabled(False)

        '全件取得
        l_row_cnt = 0
        ' Starts at -1 so the first increment addresses grid row 0; this works because
        ' GP_SetDataGridViewEnabled(False) has just cleared all rows.
        l_screen_cnt = -1
        l_string = "SELECT A.[ORDER_NO]"
        l_string &= ",A.[TITLE]"
        l_string &= ",J.[JENRE_NAME]"
        l_string &= ",A.[CHANGE_DATE]"
        l_string &= ",A.[PW_KETASU]"
        l_string &= ",IIf(A.[LOCAL_ACCOUNT]=1,'○','')"
        l_string &= ",A.[ENTRY_NO]"
        ' A missing genre gives SEQ 99999, so unclassified entries sort after every real genre.
        l_string &= ",IIf(IsNull(J.[JENRE_SEQ]),99999,J.[JENRE_SEQ])"
        l_string &= ",A.[PASSWORD]"
        ' With no matching duplicate record, the count becomes 0 instead of Null, so the filter
        ' below can compare it.
        l_string &= ",IIf(IsNull(D.[DUP_KENSU]),0,D.[DUP_KENSU])"
        l_string &= " FROM ([ACCOUNT2] AS A"
        l_string &= " LEFT OUTER JOIN [MST_JENRE2] AS J"
        l_string &= " ON (J.[JENRE_NO]=A.[JENRE_NO]))"
        l_string &= " LEFT OUTER JOIN [DUP_PASS_INFO] AS D"
        ' The join matches on the stored password value, and rows with TOUROKU_KBN 9 are excluded
        ' on both sides.
        l_string &= " ON (D.[PASSWORD_ENC]=A.[PASSWORD] AND D.[TOUROKU_KBN]<>9)"
        l_string &= " WHERE A.[TOUROKU_KBN]<>9"
        ' Only counts of 3 or more pass: a password with count 2 is left out, one with count 3 is
        ' listed.
        l_string &= " AND IIf(IsNull(D.[DUP_KENSU]),0,D.[DUP_KENSU])>=" & (3).ToString
        l_string &= " ORDER BY A.[ORDER_NO],A.[ENTRY_NO];"

        If g_objClsOleDbIo.GetDataTableOLE(l_string, l_tbl, "ExcelDeOshigoto_TABLE1") = False Then           'データセットへの読み込み
            '読み込み失敗（フォーマット・シートが存在しない・・・）
            modPathFileControl.MessageBox2.DialogShow(Me, g_objClsOleDbIo.prpFatalErrMSG, "シンプルなパスワード管理ツール２", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
            ' Returning here leaves the form disabled and the grid hidden; Form_Shown then closes
            ' the form.
            Return False
        End If

        'データグリッドビューに追加
        With DGV_ICHIRAN
            ' Only fields 0–7 are copied; PASSWORD and the duplicate count are selected but not
            ' placed in the grid.
            Do While l_row_cnt < l_tbl.Rows.Count
                l_screen_cnt += 1                          '画面行インデックス作成

                .Rows.Add()                                 'グリッドに行追加
                With .Rows(l_screen_cnt)
                    'ジャンル名称その他取得
                    .Cells(0).Value = l_tbl.Rows(l_row_cnt)(0)      '表示順№
                    .Cells(1).Value = l_tbl.Rows(l_row_cnt)(1)         'タイトル
                    .Cells(2).Value = l_tbl.Rows(l_row_cnt)(2)     '分類
                    .Cells(3).Value = FP_GetTextDate(l_tbl.Rows(l_row_cnt)(3), Date.MinValue) 'パスワード変更日時
                    .Cells(4).Value = l_tbl.Rows(l_row_cnt)(4)      'パスワード桁数
                    .Cells(5).Value = l_tbl.Rows(l_row_cnt)(5)  'ローカルアカウント
                    .Cells(6).Value = l_tbl.Rows(l_row_cnt)(6)       '内部管理番号
                    .Cells(7).Value = l_tbl.Rows(l_row_cnt)(7)      'ジャンルSEQ

                    'ローカルアカウント指定でない行を背景色で示す。
                    If .Cells(5).Value <> "○" Then
                        For l_i = 0 To 6
                            With .Cells(l_i).Style
                                .BackColor = g_colorDupPass
                                .SelectionBackColor = g_colorDupPass
                            End With
                        Next
                    End If
                End With
                l_row_cnt += 1
            Loop
        End With

        ' Clear removes the rows and Reset drops the schema once the data is in the grid.
        With l_tbl
            .Clear()
            .Reset()                        'メモリ開放
        End With

        '処理中パネルを消し、画面を有効にする
        GP_SetDataGridViewEnabled(True)

        'データが１件で無い時、データグリッドビューにフォーカスがないので、アクティベートする
        Me.Activate()
        ' Select is called only when there is at least one row.
        If DGV_ICHIRAN.Rows.Count <> 0 Then
            DGV_ICHIRAN.Select()
        End If

        Return True

    End Function

    'データグリッドビューの有効/無効（ソート時無効にする）
    Private Sub GP_SetDataGridViewEnabled(ByVal blnVisible As Boolean)
        If blnVisible = False Then                          'データグリッドビュー読み込み中
            GP_SetPosSyorityu()
            With DGV_ICHIRAN                             'データグリッドビューを非表示にする
                ' Clearing is required because FP_ListUpdate adds rows by an index that starts
                ' from zero.
                If .Rows.Count > 0 Then .Rows.Clear()       'データグリッドビューの行をクリア
                .ScrollBars = ScrollBars.None
                .Visible = False
            End With
            Me.Enabled = blnVisible                         '画面全体も無効にする
        Else
            With DGV_ICHIRAN                             'データグリッドビューを表示する
                ' Visible must be set before the scroll bars are restored, as the original note
                ' says.
                .Visible = True                             'これより前には配置できない
                .ScrollBars = ScrollBars.Both
            End With
            Me.Enabled = blnVisible                         '画面全体も有効にする
        End If

        ' The load runs synchronously, so Refresh forces the panel and grid changes to paint now.
        Me.Refresh()

    End Sub

    '処理中パネルの位置を画面中央に配置しなおす
    Private Sub GP_SetPosSyorityu()

        With PNL_SYORITYU
            ' Centres the panel over the grid: with Left 10, grid width 600 and panel width 200, X
            ' is 10 + (400 \ 2) = 210.
            Dim l_pos As Point = New Point(DGV_ICHIRAN.Left + ((DGV_ICHIRAN.Width - .Width) \ 2), DGV_ICHIRAN.Top + ((DGV_ICHIRAN.Height - .Height) \ 2))
            '前回と同じときは何もしない
            If l_pos = g_objSyorichuPosSV Then Exit Sub
            .Location = l_pos
            g_objSyorichuPosSV = .Location
            .Refresh()
        End With

    End Sub

End Class
