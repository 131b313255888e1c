' Builds SQL that brings the MST_JENRE2 and MST_ID_SYU2 tables into line with lists edited in the
' dialog, copies the dialog's working settings into the live globals, and loads the live settings
' into the controls. Both SQL builders load the database rows and the in-memory list into the same
' row shape, sort both by key, and walk them together in one merge pass. Each INSERT, UPDATE or
' DELETE goes through GP_AppendSQL into the caller's tblSQL array, and nothing is executed here.
' GP_ShowForm fills the grids and checkboxes from the live globals, and GP_ShowDupPassForm reads
' DGV_DupPassword, so GP_ShowDupPassword must fill that grid first.
Imports System.Data.OleDb

Partial Friend Class dlgOption
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' One row in a form both merge sides share: MainKey is the sort and match key, TourokuKbn is
    ''' the registration flag, and tblFld is indexed like the table's column-name list, so index 3
    ''' is the key column and 4 and 5 are name and sequence.
    ''' </summary>
    Private Structure g_typDufMaster
        Dim MainKey As Integer
        Dim TourokuKbn As Integer
        Dim tblFld() As Object
    End Structure

    ''' <summary>
    ''' Compares MST_JENRE2 with g_tblJenreC row by row in ascending JENRE_NO order and appends one
    ''' statement per difference to tblSQL: UPDATE when a row on both sides differs, INSERT when
    ''' only the list has it, DELETE when only the table has it.
    ''' </summary>
    Private Sub GP_SetUpdMstJenre2SQL(ByRef dbCommand As OleDbCommand,
                                      ByRef tblSQL() As String)
        Dim intIndexMst As Integer = 0
        Dim intIndexSortGrid As Integer = 0

        Dim max_fld_index As Integer
        Dim dttMasterSQL As DataTable = Nothing
        Dim strMstKeyMst As String = g_cnsEof
        Dim strMstKeyGrid As String = g_cnsEof
        Dim tblMasterMdb() As g_typDufMaster = Nothing
        Dim tblMasterGrid() As g_typDufMaster = Nothing
        Dim strSql As String
        Dim strSqlKey As String
        Dim intSortKeyGrid() As Integer
        Dim strKeyMst As String

        ' The upper bound of the column-name list sizes every tblFld, so a field index means the
        ' same column on both sides.
        max_fld_index = g_tblFld_MST_JENRE2.GetUpperBound(0)
        'MST_JENRE2一覧のソート順
        strSql = "SELECT * FROM [MST_JENRE2]"
        strSql &= " ORDER BY [JENRE_NO];"
        ' The ORDER BY gives the database side ascending keys, which the merge below needs as much
        ' as the sorted list side.
        dttMasterSQL = FP_GetDataTableMDB(dbCommand, strSql, "ExcelDeOshigoto_TABLE1")
        'MST_JENRE2一覧のセット
        ReDim tblMasterMdb(dttMasterSQL.Rows.Count - 1)
        With dttMasterSQL
            For intIndex As Integer = 0 To .Rows.Count - 1
                With tblMasterMdb(intIndex)
                    ' Column 3 of each row becomes the key and column 0 the registration flag.
                    ' Only columns from 3 up are copied, so the lower slots of tblFld stay empty.
                    .MainKey = dttMasterSQL.Rows(intIndex).Item(3)
                    .TourokuKbn = dttMasterSQL.Rows(intIndex).Item(0)
                    ReDim .tblFld(max_fld_index)
                    For fld_index As Integer = 3 To max_fld_index
                        .tblFld(fld_index) = dttMasterSQL.Rows(intIndex).Item(fld_index)
                    Next
                End With
            Next
        End With

        'Gridのソート順
        'MST_JENRE2一覧のセット
        ReDim tblMasterGrid(g_tblJenreC.GetUpperBound(0))
        ' intSortKeyGrid holds the IDs in parallel with tblMasterGrid, so Array.Sort can order the
        ' rows by ID whatever order g_tblJenreC has.
        ReDim intSortKeyGrid(g_tblJenreC.GetUpperBound(0))
        For intIndex As Integer = 0 To g_tblJenreC.GetUpperBound(0)
            With tblMasterGrid(intIndex)
                .MainKey = g_tblJenreC(intIndex).ID
                If g_tblJenreC(intIndex).Deleted Then
                    .TourokuKbn = enmDbTourokuKbn.Deleted
                Else
                    ' A row not ticked as deleted gets flag 0. Only a match against
                    ' enmDbTourokuKbn.Deleted counts below, so any other value means a live row.
                    .TourokuKbn = 0
                End If
                ReDim .tblFld(max_fld_index)
                '[JENRE_NO]
                .tblFld(3) = g_tblJenreC(intIndex).ID
                '[JENRE_NAME]
                .tblFld(4) = g_tblJenreC(intIndex).Name
                '[JENRE_NAME_SEQ]
                .tblFld(5) = g_tblJenreC(intIndex).SEQ
            End With
            'ソート用ワークの設定
            intSortKeyGrid(intIndex) = g_tblJenreC(intIndex).ID
        Next
        ' Array.Sort(keys, items) reorders both arrays by the keys, leaving tblMasterGrid
        ' ascending by ID.
        Array.Sort(intSortKeyGrid, tblMasterGrid)

        If intIndexMst <= tblMasterMdb.GetUpperBound(0) Then
            ' Keys are compared as four-digit zero-padded strings, such as 7 → "0007" and 12 →
            ' "0012", so string order matches number order for keys 0 to 9999. An empty side keeps
            ' g_cnsEof from the start.
            strMstKeyMst = tblMasterMdb(intIndexMst).MainKey.ToString("0000")
        End If

        If intIndexSortGrid <= tblMasterGrid.GetUpperBound(0) Then
            strMstKeyGrid = tblMasterGrid(intIndexSortGrid).MainKey.ToString("0000")
        End If

        ' Merge pass, running until both sides reach g_cnsEof. For example, with table keys 1,3
        ' and list keys 1,2: 1 matches and is checked for an UPDATE, 2 is list-only and becomes an
        ' INSERT, 3 is table-only and becomes a DELETE.
        Do While strMstKeyMst <> g_cnsEof OrElse strMstKeyGrid <> g_cnsEof
            strKeyMst = strMstKeyGrid
            ' The smaller of the two current keys is handled next. When the list side is
            ' exhausted, strKeyMst starts as g_cnsEof and is replaced only if the table key
            ' compares lower, so the leftover side drains only if g_cnsEof sorts above every
            ' padded key.
            If strMstKeyMst < strKeyMst Then
                strKeyMst = strMstKeyMst
            End If
            ' The padded key is parsed back to a number for the WHERE clause, so "0003" becomes
            ' [JENRE_NO]=3. Delete and update reuse this clause.
            strSqlKey = " WHERE [JENRE_NO]=" & Int32.Parse(strKeyMst).ToString & ";"
            ' Equal keys mean the row exists in both the table and the list.
            If strMstKeyGrid = strMstKeyMst Then
                '存在する場合
                '変更されているか確認
                If tblMasterGrid(intIndexSortGrid).TourokuKbn = enmDbTourokuKbn.Deleted AndAlso _
                   tblMasterMdb(intIndexMst).TourokuKbn = enmDbTourokuKbn.Deleted Then
                    '削除となっているフラグは何もしない
                Else
                    ' The name and sequence columns (4 and 5) and the deleted tick decide whether an
                    ' UPDATE is needed. The loop below then writes just the columns from 4 up whose
                    ' values differ. The deleted tick is written through the registration flag.
                    If tblMasterGrid(intIndexSortGrid).tblFld(4) <> tblMasterMdb(intIndexMst).tblFld(4) OrElse
                       tblMasterGrid(intIndexSortGrid).tblFld(5) <> tblMasterMdb(intIndexMst).tblFld(5) OrElse
                       (tblMasterGrid(intIndexSortGrid).TourokuKbn = enmDbTourokuKbn.Deleted) <> (tblMasterMdb(intIndexMst).TourokuKbn = enmDbTourokuKbn.Deleted) Then
                        ' The registration flag written is enmDbTourokuKbn.Deleted when the list
                        ' row is ticked, otherwise 2. The changed columns are then appended after
                        ' it, each with a leading comma.
                        strSql = FP_SqlUpdateCommon("[MST_JENRE2]", If(tblMasterGrid(intIndexSortGrid).TourokuKbn = enmDbTourokuKbn.Deleted, enmDbTourokuKbn.Deleted, 2), False)
                        For fld_index As Integer = 4 To max_fld_index
                            If tblMasterGrid(intIndexSortGrid).tblFld(fld_index) <> tblMasterMdb(intIndexMst).tblFld(fld_index) Then
                                strSql &= "," & g_tblFld_MST_JENRE2(fld_index) & "="
                                ' A non-zero entry in the column-type table writes the value's
                                ' text as it is. Type 0 passes the value through FP_EditSQLString.
                                If g_tblFldTyp_MST_JENRE2(fld_index) <> 0 Then
                                    strSql &= tblMasterGrid(intIndexSortGrid).tblFld(fld_index).ToString
                                Else
                                    strSql &= FP_EditSQLString(tblMasterGrid(intIndexSortGrid).tblFld(fld_index))
                                End If
                            End If
                        Next
                        '更新条件キー項目を編集
                        strSql &= strSqlKey
                        ' The statement is only queued in tblSQL. Running the queue is left to the
                        ' caller.
                        Call GP_AppendSQL(strSql, tblSQL)
                        ' Set on any queued jenre change and never cleared in this method.
                        ' prpUpdateJenre reports it.
                        g_blnUpdateJenre = True
                    End If
                End If
            Else
                ' The smaller key came from the list alone, so the row is new. The INSERT writes
                ' the values of columns 3 and up in column order after the common prefix. The list
                ' row's registration flag is not used on this path.
                If strKeyMst = strMstKeyGrid Then
                    'Gridで追加された行の処理
                    strSql = FP_SqlInsertCommon("[MST_JENRE2]", g_tblFld_MST_JENRE2, False, False, False)
                    For fld_index As Integer = 3 To max_fld_index
                        If g_tblFldTyp_MST_JENRE2(fld_index) <> 0 Then
                            strSql &= "," & tblMasterGrid(intIndexSortGrid).tblFld(fld_index).ToString
                        Else
                            strSql &= "," & FP_EditSQLString(tblMasterGrid(intIndexSortGrid).tblFld(fld_index))
                        End If
                    Next
                    ' Closes the VALUES list that FP_SqlInsertCommon opened.
                    strSql &= ");"
                    Call GP_AppendSQL(strSql, tblSQL)
                    g_blnUpdateJenre = True
                Else
                    'MasterDBはあるがGridで削除された場合
                    strSql = FP_SqlDeleteCommon("[MST_JENRE2]", strSqlKey, False, ";", "")
                    Call GP_AppendSQL(strSql, tblSQL)
                    g_blnUpdateJenre = True
                End If
            End If

            ' Each side whose key was just handled moves on, so equal keys advance both. Running
            ' off the end sets that side to g_cnsEof.
            If strMstKeyGrid = strKeyMst Then
                intIndexSortGrid += 1
                If intIndexSortGrid <= tblMasterGrid.GetUpperBound(0) Then
                    strMstKeyGrid = tblMasterGrid(intIndexSortGrid).MainKey.ToString("0000")
                Else
                    strMstKeyGrid = g_cnsEof
                End If
            End If

            ' The table side advances the same way. Only when both sides read g_cnsEof does the
            ' loop stop.
            If strMstKeyMst = strKeyMst Then
                intIndexMst += 1
                If intIndexMst <= tblMasterMdb.GetUpperBound(0) Then
                    strMstKeyMst = tblMasterMdb(intIndexMst).MainKey.ToString("0000")
                Else
                    strMstKeyMst = g_cnsEof
                End If
            End If
        Loop
    End Sub

    ''' <summary>
    ''' Runs the same merge as the jenre builder, this time against MST_ID_SYU2 and g_tblIdSyuC
    ''' keyed by ACC_SYU. Unlike the jenre version it never sets g_blnUpdateJenre, so ID-type
    ''' changes are not reported through prpUpdateJenre.
    ''' </summary>
    Private Sub GP_SetUpdMstIdSyu2SQL(ByRef dbCommand As OleDbCommand,
                                      ByRef tblSQL() As String)
        Dim intIndexMst As Integer = 0
        Dim intIndexSortGrid As Integer = 0

        Dim max_fld_index As Integer
        Dim dttMasterSQL As DataTable = Nothing
        Dim strMstKeyMst As String = g_cnsEof
        Dim strMstKeyGrid As String = g_cnsEof
        Dim tblMasterMdb() As g_typDufMaster = Nothing
        Dim tblMasterGrid() As g_typDufMaster = Nothing
        Dim strSql As String
        Dim strSqlKey As String
        Dim intSortKeyGrid() As Integer
        Dim strKeyMst As String

        max_fld_index = g_tblFld_MST_ID_SYU2.GetUpperBound(0)
        'MST_ID_SYU2一覧のソート順
        strSql = "SELECT * FROM [MST_ID_SYU2]"
        ' The ascending ACC_SYU order matches the sorted list side for the merge.
        strSql &= " ORDER BY [ACC_SYU];"
        dttMasterSQL = FP_GetDataTableMDB(dbCommand, strSql, "ExcelDeOshigoto_TABLE1")
        'MST_ID_SYU2一覧のセット
        ReDim tblMasterMdb(dttMasterSQL.Rows.Count - 1)
        With dttMasterSQL
            For intIndex As Integer = 0 To .Rows.Count - 1
                With tblMasterMdb(intIndex)
                    .MainKey = dttMasterSQL.Rows(intIndex).Item(3)
                    .TourokuKbn = dttMasterSQL.Rows(intIndex).Item(0)
                    ReDim .tblFld(max_fld_index)
                    For fld_index As Integer = 3 To max_fld_index
                        .tblFld(fld_index) = dttMasterSQL.Rows(intIndex).Item(fld_index)
                    Next
                End With
            Next
        End With

        'Gridのソート順
        'MST_ID_SYU2一覧のセット
        ReDim tblMasterGrid(g_tblIdSyuC.GetUpperBound(0))
        ReDim intSortKeyGrid(g_tblIdSyuC.GetUpperBound(0))
        For intIndex As Integer = 0 To g_tblIdSyuC.GetUpperBound(0)
            With tblMasterGrid(intIndex)
                .MainKey = g_tblIdSyuC(intIndex).ID
                If g_tblIdSyuC(intIndex).Deleted Then
                    .TourokuKbn = enmDbTourokuKbn.Deleted
                Else
                    .TourokuKbn = 0
                End If
                ReDim .tblFld(max_fld_index)
                '[ACC_SYU]
                .tblFld(3) = g_tblIdSyuC(intIndex).ID
                '[ACC_SYU_NAME]
                .tblFld(4) = g_tblIdSyuC(intIndex).Name
                '[ACC_SYU_NAME_SEQ]
                .tblFld(5) = g_tblIdSyuC(intIndex).SEQ
            End With
            'ソート用ワークの設定
            intSortKeyGrid(intIndex) = g_tblIdSyuC(intIndex).ID
        Next
        ' Sorts the list rows by ID through the parallel key array, as the merge requires.
        Array.Sort(intSortKeyGrid, tblMasterGrid)

        If intIndexMst <= tblMasterMdb.GetUpperBound(0) Then
            strMstKeyMst = tblMasterMdb(intIndexMst).MainKey.ToString("0000")
        End If

        If intIndexSortGrid <= tblMasterGrid.GetUpperBound(0) Then
            strMstKeyGrid = tblMasterGrid(intIndexSortGrid).MainKey.ToString("0000")
        End If

        ' Same merge loop: the smaller padded key is handled, then the side or sides holding it
        ' advance.
        Do While strMstKeyMst <> g_cnsEof OrElse strMstKeyGrid <> g_cnsEof
            strKeyMst = strMstKeyGrid
            If strMstKeyMst < strKeyMst Then
                strKeyMst = strMstKeyMst
            End If
            strSqlKey = " WHERE [ACC_SYU]=" & Int32.Parse(strKeyMst).ToString & ";"
            If strMstKeyGrid = strMstKeyMst Then
                '存在する場合
                '変更されているか確認
                If tblMasterGrid(intIndexSortGrid).TourokuKbn = enmDbTourokuKbn.Deleted AndAlso _
                   tblMasterMdb(intIndexMst).TourokuKbn = enmDbTourokuKbn.Deleted Then
                    '削除となっているフラグは何もしない
                Else
                    ' An UPDATE is queued only when name, sequence or the deleted state differs.
                    ' Rows deleted on both sides were skipped just above.
                    If tblMasterGrid(intIndexSortGrid).tblFld(4) <> tblMasterMdb(intIndexMst).tblFld(4) OrElse
                       tblMasterGrid(intIndexSortGrid).tblFld(5) <> tblMasterMdb(intIndexMst).tblFld(5) OrElse
                       (tblMasterGrid(intIndexSortGrid).TourokuKbn = enmDbTourokuKbn.Deleted) <> (tblMasterMdb(intIndexMst).TourokuKbn = enmDbTourokuKbn.Deleted) Then
                        strSql = FP_SqlUpdateCommon("[MST_ID_SYU2]", If(tblMasterGrid(intIndexSortGrid).TourokuKbn = enmDbTourokuKbn.Deleted, enmDbTourokuKbn.Deleted, 2), False)
                        For fld_index As Integer = 4 To max_fld_index
                            If tblMasterGrid(intIndexSortGrid).tblFld(fld_index) <> tblMasterMdb(intIndexMst).tblFld(fld_index) Then
                                strSql &= "," & g_tblFld_MST_ID_SYU2(fld_index) & "="
                                If g_tblFldTyp_MST_ID_SYU2(fld_index) <> 0 Then
                                    strSql &= tblMasterGrid(intIndexSortGrid).tblFld(fld_index).ToString
                                Else
                                    strSql &= FP_EditSQLString(tblMasterGrid(intIndexSortGrid).tblFld(fld_index))
                                End If
                            End If
                        Next
                        '更新条件キー項目を編集
                        strSql &= strSqlKey
                        Call GP_AppendSQL(strSql, tblSQL)
                    End If
                End If
            Else
                ' The key exists only in the list, so an INSERT with columns 3 and up is queued.
                If strKeyMst = strMstKeyGrid Then
                    'Gridで追加された行の処理
                    strSql = FP_SqlInsertCommon("[MST_ID_SYU2]", g_tblFld_MST_ID_SYU2, False, False, False)
                    For fld_index As Integer = 3 To max_fld_index
                        If g_tblFldTyp_MST_ID_SYU2(fld_index) <> 0 Then
                            strSql &= "," & tblMasterGrid(intIndexSortGrid).tblFld(fld_index).ToString
                        Else
                            strSql &= "," & FP_EditSQLString(tblMasterGrid(intIndexSortGrid).tblFld(fld_index))
                        End If
                    Next
                    strSql &= ");"
                    Call GP_AppendSQL(strSql, tblSQL)
                Else
                    'MasterDBはあるがGridで削除された場合
                    strSql = FP_SqlDeleteCommon("[MST_ID_SYU2]", strSqlKey, False, ";", "")
                    ' The key exists only in the table, so a DELETE by ACC_SYU is queued.
                    Call GP_AppendSQL(strSql, tblSQL)
                End If
            End If

            If strMstKeyGrid = strKeyMst Then
                intIndexSortGrid += 1
                If intIndexSortGrid <= tblMasterGrid.GetUpperBound(0) Then
                    strMstKeyGrid = tblMasterGrid(intIndexSortGrid).MainKey.ToString("0000")
                Else
                    strMstKeyGrid = g_cnsEof
                End If
            End If

            If strMstKeyMst = strKeyMst Then
                intIndexMst += 1
                If intIndexMst <= tblMasterMdb.GetUpperBound(0) Then
                    strMstKeyMst = tblMasterMdb(intIndexMst).MainKey.ToString("0000")
                Else
                    strMstKeyMst = g_cnsEof
                End If
            End If
        Loop
    End Sub


    ''' <summary>
    ''' Commits the dialog's working values (the names ending in C) to the live globals that the
    ''' rest of the program reads.
    ''' </summary>
    Private Sub GP_UpdateSavedParam()

        '§2(2)マスターパスワード関連
        g_strLoginPassword = g_strLoginPasswordC
        g_intLoginMode = g_intLoginModeC
        g_strLoginPW_Hint = g_strLoginPW_HintC

        '§2(5)マスターパスワード関連
        g_strMainMailAddr = g_strMainMailAddrC

        '§2(7)パスワード・バックアップ地
        g_strBackUpPath = g_strBackUpPathC

        '§3(1)パスワード表示関連
        g_blnOmitMaskPass = g_blnOmitMaskPassC
        g_blnShowSecret = g_blnShowSecretC

        '§3(2)パスワードに関するデフォルト情報
        g_intPassLength = g_intPassLengthC
        g_intPassDiff = g_intPassDiffC

        'コピー後のクリア
        g_intClearCopySec = g_intClearCopySecC

        'コピーした時に終了
        g_blnClosePwCopy = g_blnClosePwCopyC

        '§4(2)共有関連
        g_blnCloudSecret = g_blnCloudSecretC
        g_strCloudSyncFolder = g_strCloudSyncFolderC
        g_intCloudSyncStyle = g_intCloudSyncStyleC

        '§5(1)シークレットメモ関連
        g_strGuideListSeq = g_strGuideListSeqC
        g_intSecretSeqMin = g_intSecretSeqMinC
        g_intSecretSeqMax = g_intSecretSeqMaxC

        'メモをマスキングしないメモ
        g_blnNoMaskMemo = g_blnNoMaskMemoC

        '§6(3)シークレット＞新規始点ジャンル
        '§6(4)シークレット＞新規始点シークレット
        g_blnFirstJenre = g_blnFirstJenreC
        g_blnFirstSecret = g_blnFirstSecretC

        '§7(1)ジャンル・ＩＤ種別に関するメインデータベースクラス
        g_tblJenre = CType(g_tblJenreC.Clone, g_typJenre())
        ' Clone gives the live globals a new array, so later resizing or replacing of elements in
        ' the working arrays does not reach them. The ID-type table uses the same element type as
        ' the jenre table.
        g_tblIDSyu = CType(g_tblIdSyuC.Clone, g_typJenre())

        '第3者提示内容
        g_tblSightNaiyou = CType(g_tblSightNaiyouC.Clone, String())

    End Sub

    ''' <summary>
    ''' Opens the duplicate-password dialog, or shows a notice when the duplicate grid has no rows.
    ''' </summary>
    Private Sub GP_ShowDupPassForm()

        ' Only the rows already in DGV_DupPassword are counted, so this is accurate only after
        ' GP_ShowDupPassword has filled the grid.
        If DGV_DupPassword.Rows.Count = 0 Then
            Dim strMsg As String

            strMsg = "使い回されているパスワードはありません。"

            MessageBox2.DialogShow(Me, strMsg,
                                   "シンプルなパスワード管理ツール２",
                                   MessageBoxButtons.OK,
                                   MessageBoxIcon.Exclamation,
                                   MessageBoxDefaultButton.Button1)
        Else
            ' Using disposes the modal dialog once it closes.
            Using frmShwDupPass As New dlgShowDupPass
                frmShwDupPass.ShowDialog(Me)
            End Using
        End If
    End Sub

    ''' <summary>
    ''' Loads the live settings, not the working copies, into every control on the dialog.
    ''' </summary>
    Private Sub GP_ShowForm()

        '§2(2)マスターパスワード関連
        GP_SetUsePassword(g_intLoginMode > 0)
        TXT_PASSWORD.Text = g_strLoginPassword
        TXT_PASSWORD_R.Text = g_strLoginPassword
        TXT_HINT.Text = g_strLoginPW_Hint
        'ログインモード（0..ログインなし、1..ログイン時検証）
        CBO_LOGIN_MODE.SelectedIndex = g_intLoginMode

        '§3(1)パスワード表示関連
        '現在の設定項目を初期表示
        'チェックボックスは画面共通
        CHK_PASSWORD.Checked = g_blnOmitMaskPass
        ' Both mask checkboxes start from the same setting.
        CHK_PASSWORD2.Checked = g_blnOmitMaskPass

        '§2(5)マスターパスワード関連
        '自分宛のメインメールアドレス
        TXT_EMAIL.Text = g_strMainMailAddr

        '§3(2)パスワードに関するデフォルト情報
        'デフォルトのパスワード桁数
        NUD_PASS_KETASU.Value = g_intPassLength
        'デフォルトのパスワード非重複期間
        CBO_PASS_DIFF.SelectedIndex = g_intPassDiff

        'コピー後のクリア
        NUD_CLEAR_COPY_SEC.Value = g_intClearCopySec

        ' Index 1 of CBO_OMIT_MASK stands for unmasked and index 0 for masked, matching
        ' g_blnOmitMaskPass.
        If g_blnOmitMaskPass Then
            CBO_OMIT_MASK.SelectedIndex = 1
        Else
            CBO_OMIT_MASK.SelectedIndex = 0
        End If
        Call GP_SetPasswordMask(g_blnOmitMaskPass)
        '§3(1)パスワード表示関連
        CHK_SHOW_SECRET.Checked = g_blnShowSecret

        '§5(1)シークレットメモ関連
        'シークレットのシーケンスMINになる値
        NUD_SECRET_MIN.Value = g_intSecretSeqMin
        'シークレットのシーケンスMAXになる値
        NUD_SECRET_MAX.Value = g_intSecretSeqMax

        'メモをマスキングしないメモ
        CHK_NO_MASK_MEMO.Checked = g_blnNoMaskMemo
        ' Keeps the value as loaded, separate from the checkbox, which the user can change.
        g_blnNoMaskMemoSV = g_blnNoMaskMemo

        'コピーした時に終了
        CHK_CLOSE_PWCOPY.Checked = g_blnClosePwCopy

        '§7(1)ジャンル・ＩＤ種別に関するメインデータベースクラス
        Dim i As Integer

        ' Rows are cleared and then added one per entry, so grid row i always holds g_tblJenre(i).
        With DGV_JENRE
            If .Rows.Count <> 0 Then
                .Rows.Clear()
            End If
            For i = 0 To g_tblJenre.GetUpperBound(0)
                With .Rows()
                    .Add()
                End With
                With .Rows(i)
                    .Cells(0).Value = g_tblJenre(i).Deleted
                    .Cells(1).Value = g_tblJenre(i).ID
                    .Cells(2).Value = g_tblJenre(i).Name
                    .Cells(3).Value = g_tblJenre(i).SEQ
                    .Cells(4).Value = g_tblJenre(i).CntUse2
                    '1:変更不可、2：使用数変更不可、3、削除不可
                    If g_tblJenre(i).Name = "シークレット" OrElse _
                       g_tblJenre(i).Name = "(その他)" Then
                        Call GP_SetLockDataGridViewCell(.Cells(0))
                        Call GP_SetLockDataGridViewCell(.Cells(1))
                        Call GP_SetLockDataGridViewCell(.Cells(2))
                        Call GP_SetLockDataGridViewCell(.Cells(3))
                    Else
                        ' Other entries with a use count of 1 or more lock the deleted tick and
                        ' the ID, while name and sequence stay editable.
                        If g_tblJenre(i).CntUse2 >= 1 Then
                            Call GP_SetLockDataGridViewCell(.Cells(0))
                            Call GP_SetLockDataGridViewCell(.Cells(1))
                        End If
                    End If
                End With
            Next
        End With

        ' The ID-type grid is filled the same way, with no cells locked.
        With DGV_ID_SYU
            If .Rows.Count <> 0 Then
                .Rows.Clear()
            End If
            For i = 0 To g_tblIDSyu.GetUpperBound(0)
                With .Rows()
                    .Add()
                End With
                With .Rows(i)
                    .Cells(0).Value = g_tblIDSyu(i).Deleted
                    .Cells(1).Value = g_tblIDSyu(i).ID
                    .Cells(2).Value = g_tblIDSyu(i).Name
                    .Cells(3).Value = g_tblIDSyu(i).SEQ
                End With
            Next
        End With

        Call GP_ShowDupPassword()

        'データベース管理ファイル
        LBL_DATABASE_PATH.Text = g_strMDBFolder
        'データベースのバックアップ／リストア保管先フォルダ
        CCN_BACKUP_PATH.PathName = g_strBackUpPath

        '第3者提示内容
        For i = 0 To 5
            g_tblTxtSightNaiyou(i).Text = g_tblSightNaiyou(i)
        Next

        'クラウド連携フォルダ
        CCN_CLOUD_PATH.PathName = g_strCloudSyncFolder
        '同期の方式
        CBO_SCYNCRO.SelectedIndex = g_intCloudSyncStyle

        '共有設定時にシークレットを表示する
        CHK_HIDE_SECRET.Checked = g_blnCloudSecret
        ' The checkbox stays usable unless sync style is 2. Under style 2 it stays enabled only
        ' while already checked, so style 2 with it unchecked disables it.
        CHK_HIDE_SECRET.Enabled = g_intCloudSyncStyle <> 2 OrElse
                                  g_blnCloudSecret

        '新規時に選択するジャンル
        CHK_FIRST_JENRE.Checked = g_blnFirstJenre
        CHK_FIRST_SECRET.Checked = g_blnFirstSecret

        ' Keeps the sync style as loaded, separate from the combo, which the user can change.
        g_intCloudSyncStyleSV = g_intCloudSyncStyle

        'ガイドを表示するタイミング
        TXT_LIST_SEQ.Text = g_strGuideListSeq

        'シークレットを初期表示
        Call GP_SetFirstSecret()

    End Sub

    ''' <summary>
    ''' Turns the master-password entry, confirmation and hint controls on or off together.
    ''' </summary>
    Private Sub GP_SetUsePassword(ByVal blnUsePassword As Boolean)

        With Me
            .LBL_PASSWORD.Enabled = blnUsePassword
            .TXT_PASSWORD.Enabled = blnUsePassword
            .CHK_PASSWORD.Enabled = blnUsePassword

            .LBL_PASSWORD_R.Enabled = blnUsePassword
            .TXT_PASSWORD_R.Enabled = blnUsePassword

            .LBL_HINT.Enabled = blnUsePassword
            .TXT_HINT.Enabled = blnUsePassword
            .LBL_HINT2.Enabled = blnUsePassword
        End With
    End Sub

    Private Sub GP_SetPasswordMask(ByVal blnOmitMask As Boolean)

        If blnOmitMask Then
            ' A PasswordChar of vbNullChar shows the text in the clear. Any other character masks
            ' each typed character.
            TXT_PASSWORD.PasswordChar = vbNullChar
            TXT_PASSWORD_R.PasswordChar = vbNullChar
        Else
            TXT_PASSWORD.PasswordChar = "●"c
            TXT_PASSWORD_R.PasswordChar = "●"c
        End If

    End Sub

    ''' <summary>
    ''' Refills DGV_DupPassword from FP_GetDupPassInfo, masking or showing the passwords as
    ''' CHK_PASSWORD2 says, and shows PNL_DupPasswordNon when the list is empty.
    ''' </summary>
    Private Sub GP_ShowDupPassword()

        Dim i As Integer
        Dim strErrMsg1 As String = String.Empty
        ' Starts as an empty array with upper bound -1 for FP_GetDupPassInfo to fill.
        Dim tblDupPass(-1) As g_typDupPassInfo

        ' If the lookup fails, the error is shown and the grid and panel keep their previous
        ' contents.
        If Not FP_GetDupPassInfo(tblDupPass, strErrMsg1, True, False) Then
            'エラー

            '処理を中断
            'メッセージボックスを表示する
            MessageBox2.DialogShow(Me, strErrMsg1,
                                   "シンプルなパスワード管理ツール２",
                                   MessageBoxButtons.OK,
                                   MessageBoxIcon.Error,
                                   MessageBoxDefaultButton.Button1)

            Exit Sub
        End If

        With DGV_DupPassword
            With .Rows()
                If .Count <> 0 Then
                    .Clear()
                End If
            End With

            ' CHK_PASSWORD2 decides whether passwords appear as typed or as one ● per character.
            If CHK_PASSWORD2.Checked Then
                'マスキングしない場合一覧

                For i = 0 To tblDupPass.GetUpperBound(0)
                    With .Rows()
                        .Add()
                    End With
                    With .Rows(i)
                        ' The first column is a 1-based row number.
                        .Cells(0).Value = (i + 1).ToString
                        .Cells(1).Value = tblDupPass(i).Password
                        .Cells(2).Value = tblDupPass(i).CntUse.ToString
                    End With
                Next
            Else
                'マスキングする場合一覧

                For i = 0 To tblDupPass.GetUpperBound(0)
                    With .Rows()
                        .Add()
                    End With
                    With .Rows(i)
                        .Cells(0).Value = (i + 1).ToString
                        ' Builds a mask as long as the password. For example, "abc1" (length 4)
                        ' gives four spaces, which become "●●●●".
                        .Cells(1).Value = Space(tblDupPass(i).Password.Length).Replace(Space(1), "●")
                        .Cells(2).Value = tblDupPass(i).CntUse.ToString
                    End With
                Next
            End If
        End With

        ' After a For loop the counter is one past the upper bound, so i is the row count. An
        ' empty list gives 0 to -1, which leaves i at 0, so the panel shows only when no
        ' duplicates were found.
        PNL_DupPasswordNon.Visible = (i = 0)
    End Sub

    ''' <summary>
    ''' Allows CHK_FIRST_SECRET only while both showing secrets and choosing the first jenre are
    ''' ticked. Otherwise it is also unticked, so a disabled box is never left checked.
    ''' </summary>
    Private Sub GP_SetFirstSecret()

        Dim blnEnabled As Boolean = False

        If CHK_SHOW_SECRET.Checked AndAlso _
           CHK_FIRST_JENRE.Checked Then
            blnEnabled = True
        End If
        If Not blnEnabled Then
            CHK_FIRST_SECRET.Checked = False
        End If
        CHK_FIRST_SECRET.Enabled = blnEnabled
        LBL_FIRST_SECRET.Enabled = blnEnabled
    End Sub

    ''' <summary>
    ''' Values the caller reads from the dialog. prpUpdateJenre reflects only MST_JENRE2 changes
    ''' queued by the jenre SQL builder.
    ''' </summary>
    Friend ReadOnly Property prpReturnValue As Integer
        Get
            Return g_intReturnValue
        End Get
    End Property
    Friend ReadOnly Property prpUpdateJenre As Boolean
        Get
            Return g_blnUpdateJenre
        End Get
    End Property
    Friend ReadOnly Property prpChangeSightNaiyou As Boolean
        Get
            Return g_blnChangeSightNaiyou
        End Get
    End Property

End Class
