' Validates the options dialog's input and saves it. FP_CheckTabIdSyu and GP_CheckTabFolder add
' user-facing messages to a shared error string that the caller passes in by reference.
' FP_UpdateParam then saves in a fixed order. First GP_GetParamFromControls copies every control
' and grid row into the C-suffixed globals. Next FP_UpdateOption builds a value array from those
' globals, compares it with the stored PARAM2 row and runs every resulting UPDATE inside one OLE
' DB transaction. GP_UpdateSavedParam runs only after that commit succeeds.
Partial Friend Class dlgOption
    Inherits System.Windows.Forms.Form

    '#Region "Framのコントロール色々"
    '#End Region

    '#Region "グローパラメータコピー"
    '「クリップボードにパスワードコピー後、指定秒数経ったら削除する」機能追加対応 Add START
    '「クリップボードにパスワードコピー後、指定秒数経ったら削除する」機能追加対応 Add END
    '「パスワードコピー後に画面を閉じる」機能追加対応 Add START
    '「パスワードコピー後に画面を閉じる」機能追加対応 Add END
    '「設定」画面で「クラウドにはシークレットは同期しない」チェックをON対応　Add Start
    '「設定」画面で「クラウドにはシークレットは同期しない」チェックをON対応　Add End
    '「『設定』画面で「クラウド同期フォルダ」と「同期タイミング」を追加対応 Add START
    '「『設定』画面で「クラウド同期フォルダ」と「同期タイミング」を追加対応 Add END
    '詳細画面の「マーク他」欄を選択された時に自動表示する機能の追加対応 Add Start
    '詳細画面の「マーク他」欄を選択された時に自動表示する機能の追加対応 Add End

    '#End Region


    '**************************************
    '*  ID種別タブ入力チェック             *
    '**************************************
    Private Function FP_CheckTabIdSyu(ByRef strErrMSG As String) As Boolean

        Dim introw As Integer

        ' Holds the result of each in-use query for deleted ID-kind rows and is cleared at the
        ' end. The function returns False only when that query itself fails; input errors go into
        ' strErrMSG while the result stays True.
        Dim dtbRead As DataTable = Nothing

        ' intRows is the grid row being checked, and intDataRows counts the rows not marked for
        ' deletion, so that an empty master can be reported.
        Dim intRows As Integer
        Dim intDataRows As Integer
        Dim strItem As String
        Dim strName As String = String.Empty
        Dim strMSG As String = String.Empty

        Dim intID As Integer
        Dim intSEQ As Integer
        Dim blnErr As Boolean
        Dim intR As Integer
        '------------------------------------------
        '  デフォルト戻り値設定
        '------------------------------------------
        FP_CheckTabIdSyu = True

        intRows = 0
        intDataRows = 0

        '-------------------------------------------------------------
        '   読込SQL生成
        '-------------------------------------------------------------
        Dim strSQL As String

        ' intMax is always the upper bound of typIdSyu, which collects only the rows that passed
        ' every check, so later duplicate searches compare against accepted rows only.
        Dim intMax As Integer
        Dim typIdSyu() As g_typJenre

        intMax = -1

        ' Base query for active accounts; deleted rows append an OR filter on the four kind
        ' columns to find accounts that still use an ID.
        strSQL = "SELECT [ACC_SYU1]"
        strSQL += ",[ACC_SYU2]"
        strSQL += ",[ACC_SYU3]"
        strSQL += ",[ACC_SYU4]"
        strSQL += " FROM [ACCOUNT2]"
        strSQL += " WHERE TOUROKU_KBN<>9"

        ' ReDim to -1 yields an empty array, so the first accepted row lands at index 0 after
        ' intMax is incremented.
        ReDim typIdSyu(intMax)

        With DGV_ID_SYU

            '-------------------
            '行単位 チェック
            '-------------------
            intRows = 0

            '---------------------------------------------------
            '   ＩＤ種別の追加や変更以外の行にデータが入っているか？
            '　　(追加してないのに消されたら困るから)
            '---------------------------------------------------
            With .Rows(intRows)

                ' Message prefix with a two-digit, one-based row number, e.g. index 0 gives
                ' "分類：01行目、".
                strMSG = "分類：" & (intRows + 1).ToString("00") & "行目、"
                blnErr = False

                ' Cells(0) is the deletion check box; an unchecked row is kept and must be
                ' validated.
                If .Cells(0).Value <> True Then

                    intDataRows += 1
                    '-------------------
                    '   ID
                    '-------------------
                    strItem = FP_GetTextFromField(.Cells(1).Value)
                    If strItem.Length = 0 Then
                        blnErr = True
                        GP_AppendMessage(strErrMSG, strMSG & "「ID」が入力されていません。")
                    Else
                        If Not Integer.TryParse(strItem, intID) Then
                            blnErr = True
                            GP_AppendMessage(strErrMSG, strMSG & "「ID」が数字ではありません。")
                        Else
                            ' The first row is a fixed placeholder, so its ID must be exactly -1;
                            ' any other number is rejected here.
                            If intID <> -1 Then
                                blnErr = True
                                GP_AppendMessage(strErrMSG, strMSG & "この行の「ID」は「-1」固定です。")
                            End If
                        End If
                    End If

                    '-------------------
                    '   種別名　ブランク固定
                    '-------------------
                    strItem = FP_GetTextFromField(.Cells(2).Value)
                    strName = strItem
                    ' The placeholder row must have an empty kind name; any text at all is an
                    ' error.
                    If strItem.Length <> 0 Then
                        blnErr = True
                        GP_AppendMessage(strErrMSG, strMSG & "この行の「種別名」はブランク固定です。")
                    End If

                    '-------------------
                    '   SEQ
                    '-------------------
                    strItem = FP_GetTextFromField(.Cells(3).Value)
                    If strItem.Length = 0 Then
                        blnErr = True
                        GP_AppendMessage(strErrMSG, strMSG & "「SEQ」が入力されていません。")
                    Else
                        If Not Integer.TryParse(strItem, intSEQ) Then
                            blnErr = True
                            GP_AppendMessage(strErrMSG, strMSG & "「SEQ」が数字ではありません。")
                        Else
                            ' Like the ID, the placeholder's SEQ must be exactly -1.
                            If intSEQ <> -1 Then
                                blnErr = True
                                GP_AppendMessage(strErrMSG, strMSG & "この行の「SEQ」は「-1」固定です。")
                            End If
                        End If
                    End If

                    ' Only a fully valid placeholder is recorded, so later rows are checked for
                    ' duplicates only against values that were accepted.
                    If Not blnErr Then
                        intMax += 1
                        ReDim Preserve typIdSyu(intMax)

                        With typIdSyu(intMax)
                            .Deleted = False
                            .ID = intID
                            .Name = strName
                            .SEQ = intSEQ
                        End With
                    End If

                Else
                    '-------------------
                    '   分類削除チェック以外あり場合
                    '-------------------
                    GP_AppendMessage(strErrMSG, strMSG & "この行は削除できません。")
                End If

            End With
            '----------------------------------------------------
            '２行目以降で分類やID種別の追加や更新が行われているか？
            '----------------------------------------------------
            For intRows = 1 To .Rows.Count - 1

                '------------------------
                '   分類単位 チェック
                '------------------------
                With .Rows(intRows)

                    ' Same one-based prefix as the first row, e.g. index 4 gives "05行目".
                    strMSG = "分類：" & (intRows + 1).ToString("00") & "行目、"
                    blnErr = False

                    ' Rows from the second onward may be kept or deleted; kept rows go through the
                    ' full ID, name and SEQ checks.
                    If .Cells(0).Value <> True Then

                        intDataRows += 1
                        '-------------------
                        '   ID
                        '-------------------
                        strItem = FP_GetTextFromField(.Cells(1).Value)
                        If strItem.Length = 0 Then
                            blnErr = True
                            GP_AppendMessage(strErrMSG, strMSG & "「ID」が入力されていません。")
                        Else
                            If Not Integer.TryParse(strItem, intID) Then
                                blnErr = True
                                GP_AppendMessage(strErrMSG, strMSG & "「ID」が数字ではありません。")
                            Else
                                ' Real kind IDs must be zero or more, so no row can collide with
                                ' the placeholder's -1.
                                If intID < 0 Then
                                    blnErr = True
                                    GP_AppendMessage(strErrMSG, strMSG & "「ID」がマイナスです。")
                                Else

                                    ' A linear search over accepted rows. If no match is found,
                                    ' the For loop leaves intR at intMax+1. For example, with
                                    ' accepted IDs {-1,3,5} (intMax=2), ID 5 exits at intR=2 and
                                    ' is a duplicate, while ID 7 ends with intR=3 and is not.
                                    For intR = 0 To intMax
                                        If typIdSyu(intR).ID = intID Then
                                            Exit For
                                        End If
                                    Next

                                    ' intR can only be within bounds when the loop exited early on
                                    ' a match.
                                    If intR <= intMax Then
                                        blnErr = True
                                        GP_AppendMessage(strErrMSG, strMSG & "「ID」が他と重複しています。")
                                    End If
                                End If
                            End If
                        End If

                        '-------------------
                        '   種別名
                        '-------------------
                        strItem = FP_GetTextFromField(.Cells(2).Value)
                        ' The name is kept even when blank so that the accepted entry stores
                        ' exactly what was typed.
                        strName = strItem
                        If strItem.Length = 0 Then
                            blnErr = True
                            GP_AppendMessage(strErrMSG, strMSG & "「種別名」が入力されていません。")
                        Else
                            ' Name duplicates use the same search as IDs; the comparison is an
                            ' exact string match with no trimming here.
                            For intR = 0 To intMax
                                If typIdSyu(intR).Name = strItem Then
                                    Exit For
                                End If
                            Next

                            If intR <= intMax Then
                                blnErr = True
                                GP_AppendMessage(strErrMSG, strMSG & "「種別名」が他と重複しています。")
                            End If
                        End If

                        '-------------------
                        '   SEQ
                        '-------------------
                        strItem = FP_GetTextFromField(.Cells(3).Value)
                        If strItem.Length = 0 Then
                            blnErr = True
                            GP_AppendMessage(strErrMSG, strMSG & "「SEQ」が入力されていません。")
                        Else
                            If Not Integer.TryParse(strItem, intSEQ) Then
                                blnErr = True
                                GP_AppendMessage(strErrMSG, strMSG & "「SEQ」が数字ではありません。")
                            Else
                                ' SEQ follows the same rule as ID: it must not be negative and
                                ' must not already be among the accepted rows.
                                If intSEQ < 0 Then
                                    blnErr = True
                                    GP_AppendMessage(strErrMSG, strMSG & "「SEQ」がマイナスです。")
                                Else
                                    For intR = 0 To intMax
                                        If typIdSyu(intR).SEQ = intSEQ Then
                                            Exit For
                                        End If
                                    Next

                                    If intR <= intMax Then
                                        blnErr = True
                                        GP_AppendMessage(strErrMSG, strMSG & "「SEQ」が他と重複しています。")
                                    End If
                                End If
                            End If
                        End If

                        ' A row with any error is not added, so a bad row never causes a false
                        ' duplicate message on a later row.
                        If Not blnErr Then
                            intMax += 1
                            ReDim Preserve typIdSyu(intMax)

                            With typIdSyu(intMax)
                                .Deleted = False
                                .ID = intID
                                .Name = strName
                                .SEQ = intSEQ
                            End With
                        End If

                    Else

                        ' A deleted row is allowed only if no active account still refers to its
                        ' ID in any of the four kind columns.
                        strItem = FP_GetTextFromField(.Cells(1).Value)

                        If Not Integer.TryParse(strItem, intID) Then
                            GP_AppendMessage(strErrMSG, strMSG & "「ID」が数字ではありません。")
                        Else
                            ' Copies the base query so that each deleted row builds its own filter
                            ' without piling onto earlier ones.
                            Dim strSQLDel As String = strSQL

                            ' For ID 5 the query ends "WHERE TOUROKU_KBN<>9 AND (ACC_SYU1=5 OR
                            ' ACC_SYU2=5 OR ACC_SYU3=5 OR ACC_SYU4=5);". The ID comes from a
                            ' parsed integer, so only digits reach the SQL.
                            strSQLDel += " AND (ACC_SYU1=" & intID.ToString
                            strSQLDel += " OR ACC_SYU2=" & intID.ToString
                            strSQLDel += " OR ACC_SYU3=" & intID.ToString
                            strSQLDel += " OR ACC_SYU4=" & intID.ToString & ");"

                            ' A failed read is fatal. The database error is shown at once and the
                            ' function returns False without checking the remaining rows.
                            If Not g_objClsOleDbIo.GetDataTableOLE(strSQLDel, dtbRead, "GarlaLia_TABLE1") Then
                                strMSG = g_objClsOleDbIo.prpFatalErrMSG
                                MessageBox2.DialogShow(Me, strMSG, "シンプルなパスワード管理ツール２", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
                                FP_CheckTabIdSyu = False
                                Exit Function
                            End If

                            ' Any matching account row means the ID is still in use, so deletion
                            ' is refused.
                            If dtbRead.Rows.Count <> 0 Then
                                GP_AppendMessage(strErrMSG, strMSG & "「ID」が使用中のため削除できません。")
                            End If
                        End If
                    End If

                End With
            Next
        End With
        ' Reported when every row, including the placeholder, is marked for deletion or the grid
        ' has no kept rows.
        If intDataRows = 0 Then
            GP_AppendMessage(strErrMSG, "分類：１件も登録されていません。")
        End If

        ' Empties the reused table once all in-use queries are done.
        If Not dtbRead Is Nothing Then
            dtbRead.Clear()
            dtbRead.Reset()
        End If

    End Function


    '**************************************
    '*   フォルダ他タブ入力チェック         *
    '**************************************
    Private Sub GP_CheckTabFolder(ByRef strErrMSG As String)

        ' The cloud folder is checked only when a sync timing at index 1 or above is chosen; index
        ' 0, or no selection (-1), skips the check.
        If CBO_SCYNCRO.SelectedIndex < 1 Then
            '----------------------------------------
            '   フォルダチェックなし
            '----------------------------------------
            Exit Sub
        End If

        ' ErrValue 0 means the folder control reported no problem with its path.
        If CCN_CLOUD_PATH.ErrValue = 0 Then
            Exit Sub
        End If

        '----------------------------------------------
        '  フォルダエラーあり
        '----------------------------------------------
        Select Case CCN_CLOUD_PATH.ErrValue
            ' 1 means the path is blank.
            Case 1
                '----------------------------------------------
                '   「クラウド同期フォルダ」がブランク
                '----------------------------------------------
                GP_AppendMessage(strErrMSG, "フォルダ他：「クラウド同期フォルダ」が指定されていません。")

            ' 2 means the path does not exist.
            Case 2

                GP_AppendMessage(strErrMSG, "フォルダ他：「クラウド同期フォルダ」が実在しません。")

            ' Any other code adds the control's own error text in brackets.
            Case Else
                GP_AppendMessage(strErrMSG, "フォルダ他：「クラウド同期フォルダ」が参照できません。(" & CCN_CLOUD_PATH.ErrMSG & ")")

        End Select

    End Sub


    '**************************************
    '*   PARAM2テーブルとマスタ用表更新      *
    '**************************************
    Private Function FP_UpdateParam(ByVal blnAccNoMaskMemo As Boolean) As Boolean
        '--------------------------------------------
        '   画面入力内容をPARAM テーブル更新形式にする
        '   (ただしDBへの更新はまだされない)
        '   それをDB書き替えSQL形式にして命令実行
        '--------------------------------------------
        GP_GetParamFromControls()
        ' GP_GetParamFromControls must run first, because FP_UpdateOption builds its values from
        ' the globals that call fills. If the transaction fails, the function returns False before
        ' the saved-parameter step.
        If Not FP_UpdateOption(blnAccNoMaskMemo) Then
            '------------------------------------------------------------------
            '   PARAM2テーブル更新SQL発行・・・パラメータテーブルの更新
            '------------------------------------------------------------------
            Return False
        End If

        ' Reached only after a successful commit, so a failed save never runs this step.
        GP_UpdateSavedParam()

        Return True
    End Function


    '**************************************
    '*   画面からDBへ更新するパラメータ      *
    '**************************************
    Private Sub GP_GetParamFromControls()

        '----------------------------
        '   グローパラメータ退避
        '----------------------------
        Dim introw As Integer
        ' Set when a kept category row is named "シークレット"; if none is found and the show-secret box
        ' is ticked, that entry is added automatically.
        Dim blnFoundDefaultJenre As Boolean
        '----------------------------------------------------------------
        '   画面から取り込み　（パラメータテーブルはこれで更新する）
        '----------------------------------------------------------------
        g_strLoginPasswordC = FP_GetTextFromControl(TXT_PASSWORD)
        ' SelectedIndex is stored as is, so -1 is stored when nothing is selected.
        g_intLoginModeC = CBO_LOGIN_MODE.SelectedIndex

        g_strLoginPW_HintC = FP_GetTextFromControl(TXT_HINT)

        g_strMainMailAddrC = FP_GetTextFromControl(TXT_EMAIL)

        g_strBackUpPathC = CCN_BACKUP_PATH.PathName

        ' Any index other than 0, including -1, counts as true.
        g_blnOmitMaskPassC = (CBO_OMIT_MASK.SelectedIndex <> 0)

        ' NumericUpDown.Value is a Decimal and is narrowed to Integer by implicit conversion.
        g_intPassLengthC = NUD_PASS_KETASU.Value

        g_intPassDiffC = CBO_PASS_DIFF.SelectedIndex

        '「クリップボードにパスワードコピー後、指定秒数経ったら削除する」機能追加対応 Add START
        g_intClearCopySecC = NUD_CLEAR_COPY_SEC.Value
        '「クリップボードにパスワードコピー後、指定秒数経ったら削除する」機能追加対応 Add END

        '「パスワードコピー後に画面を閉じる」機能追加対応 Add START
        g_blnClosePwCopyC = CHK_CLOSE_PWCOPY.Checked
        '「パスワードコピー後に画面を閉じる」機能追加対応 Add END

        g_blnShowSecretC = CHK_SHOW_SECRET.Checked


        '「設定」画面で「クラウドにはシークレットは同期しない」チェックをON対応　Add Start
        g_blnCloudSecretC = CHK_HIDE_SECRET.Checked
        '「設定」画面で「クラウドにはシークレットは同期しない」チェックをON対応　Add End

        '「『設定』画面で「クラウド同期フォルダ」と「同期タイミング」を追加対応 Add START
        g_strCloudSyncFolderC = CCN_CLOUD_PATH.PathName
        ' The stored sync timing is the raw combo index, which matches the index GP_CheckTabFolder
        ' tests.
        g_intCloudSyncStyleC = CBO_SCYNCRO.SelectedIndex
        '「『設定』画面で「クラウド同期フォルダ」と「同期タイミング」を追加対応 Add END

        g_strGuideListSeqC = FP_GetTextFromControl(TXT_LIST_SEQ)
        g_intSecretSeqMinC = NUD_SECRET_MIN.Value
        g_intSecretSeqMaxC = NUD_SECRET_MAX.Value

        g_blnNoMaskMemoC = CHK_NO_MASK_MEMO.Checked
        '詳細画面の「マーク他」欄を選択された時に自動表示する機能の追加対応 Add Start
        g_blnFirstJenreC = CHK_FIRST_JENRE.Checked

        g_blnFirstSecretC = CHK_FIRST_SECRET.Checked
        '詳細画面の「マーク他」欄を選択された時に自動表示する機能の追加対応 Add End

        '--------------------------
        '   分類マスタの設定
        '--------------------------

        introw = 0

        ' Cleared before the grid is scanned, so only the current grid contents decide whether the
        ' secret entry is appended.
        blnFoundDefaultJenre = False

        g_intJenreMaxC = -1
        ' The category table is rebuilt from scratch; g_intJenreMaxC stays equal to its upper
        ' bound, and it is -1 when no row is kept.
        ReDim g_tblJenreC(g_intJenreMaxC)

        With DGV_JENRE

            For introw = 0 To .Rows.Count - 1

                With .Rows(introw)

                    ' Rows ticked for deletion are left out, so they simply vanish from the table
                    ' that is saved.
                    If .Cells(0).Value <> True Then
                        g_intJenreMaxC += 1
                        ReDim Preserve g_tblJenreC(g_intJenreMaxC)
                        g_tblJenreC(g_intJenreMaxC).Deleted = False
                        ' Integer.Parse throws on text that is not a number, so this relies on the
                        ' grid having passed validation first.
                        g_tblJenreC(g_intJenreMaxC).ID = Integer.Parse(FP_GetTextFromField(.Cells(1).Value))
                        g_tblJenreC(g_intJenreMaxC).Name = .Cells(2).Value.ToString.Trim
                        g_tblJenreC(g_intJenreMaxC).SEQ = Integer.Parse(FP_GetTextFromField(.Cells(3).Value))

                        ' Exact match after Trim; a name with different spacing inside is not
                        ' treated as the secret category.
                        If g_tblJenreC(g_intJenreMaxC).Name = "シークレット" Then
                            blnFoundDefaultJenre = True
                        End If
                    End If

                End With
            Next

            ' The secret entry is added only when it is missing from the grid and the show-secret
            ' box is ticked.
            If Not blnFoundDefaultJenre Then
                If CHK_SHOW_SECRET.Checked Then
                    '----------------------------------------------------
                    '「『設定』画面にシークレットチェックをON対応　ADD START
                    '----------------------------------------------------
                    g_intJenreMaxC += 1
                    ReDim Preserve g_tblJenreC(g_intJenreMaxC)
                    g_tblJenreC(g_intJenreMaxC).Deleted = False
                    ' The appended entry uses the fixed ID and SEQ 9998.
                    g_tblJenreC(g_intJenreMaxC).ID = 9998
                    g_tblJenreC(g_intJenreMaxC).Name = "シークレット"
                    g_tblJenreC(g_intJenreMaxC).SEQ = 9998
                    '----------------------------------------------------
                    '「『設定』画面にシークレットチェックをON対応　ADD END
                    '----------------------------------------------------
                End If
            End If
        End With

        '--------------------------
        '   ID種別マスタの設定
        '--------------------------

        introw = 0
        g_intIdSyuMaxC = -1
        ' The ID-kind table is rebuilt the same way; the placeholder row with ID -1 is included
        ' whenever it is kept.
        ReDim g_tblIdSyuC(g_intIdSyuMaxC)

        With DGV_ID_SYU

            For introw = 0 To .Rows.Count - 1

                With .Rows(introw)

                    If .Cells(0).Value <> True Then
                        g_intIdSyuMaxC += 1
                        ReDim Preserve g_tblIdSyuC(g_intIdSyuMaxC)
                        g_tblIdSyuC(g_intIdSyuMaxC).Deleted = False
                        ' As with categories, Parse assumes FP_CheckTabIdSyu has already accepted
                        ' these cells.
                        g_tblIdSyuC(g_intIdSyuMaxC).ID = Integer.Parse(FP_GetTextFromField(.Cells(1).Value))
                        g_tblIdSyuC(g_intIdSyuMaxC).Name = .Cells(2).Value.ToString.Trim
                        g_tblIdSyuC(g_intIdSyuMaxC).SEQ = Integer.Parse(FP_GetTextFromField(.Cells(3).Value))
                    End If

                End With
            Next

        End With

        '------------------------------
        '  リストＦｒａｍコントロール色々
        '------------------------------
        For introw = 0 To 5
            ' Copies the six list text boxes, trimmed, into the pending list-content table.
            g_tblSightNaiyouC(introw) = g_tblTxtSightNaiyou(introw).Text.ToString.Trim
            ' The change flag is only ever set here, never cleared, so a single differing box is
            ' enough to keep it true.
            If g_tblSightNaiyouC(introw) <> g_tblSightNaiyou(introw) Then g_blnChangeSightNaiyou = True
        Next

    End Sub

    '**************************************
    '*   PARAM2テーブル全体更新             *
    '**************************************
    Private Function FP_UpdateOption(ByVal blnAccNoMaskMemo As Boolean) As Boolean
        '-----------------------------------------------
        '  更新関連
        '-----------------------------------------------
        Dim objDBCon As OleDb.OleDbConnection = Nothing
        ' Command and transaction both come from GetCommandOLE, and every statement below runs on
        ' that one transaction.
        Dim objDBComm As OleDb.OleDbCommand = Nothing
        Dim objDBTran As OleDb.OleDbTransaction = Nothing
        Dim strErrMSG As String = String.Empty
        Dim strItemA() As Object = Nothing
        Dim strItemU() As Object
        Dim strSQL As String
        Dim strSQLA() As String
        ' strMSG names the current stage so that an exception message says which step failed.
        Dim strMSG As String = String.Empty
        '-----------------------------------------
        '   更新あり
        '-----------------------------------------
        strItemU = FP_SetTableFromItemsP()
        ' Collects every SQL statement first; nothing is executed until all of them have been
        ' built.
        ReDim strSQLA(-1)
        '-----------------------------------------
        '   更新用DB接続オープン
        '-----------------------------------------
        If Not g_objClsOleDbIo.GetCommandOLE(objDBCon, objDBComm, True, objDBTran) Then
            ' If the connection or transaction cannot be opened, the error is shown and False is
            ' returned before any reading.
            strErrMSG = g_objClsOleDbIo.prpFatalErrMSG
            MessageBox2.DialogShow(Me, strErrMSG, "シンプルなパスワード管理ツール２", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
            FP_UpdateOption = False
            Exit Function
        End If

        ' The settings live in the PARAM2 row with PARAM_NO 0.
        strSQL = "SELECT * FROM [PARAM2]"
        strSQL += " WHERE PARAM_NO=0;"

        Try
            ' The current row's values are cloned into an object array that is indexed like the
            ' new values. If the row is missing, the Rows(0) access throws and the error is
            ' reported as failing at this stage.
            strMSG = "システムパラメータの現状の読み出し"
            '-----------------------------------------------------
            '   SQLを発行して旧パラメータテーブルの現状を設定
            '-----------------------------------------------------
            strItemA = CType(FP_GetDataTableMDB(objDBComm, strSQL, "GarlaLia_TABLE1").Rows(0).ItemArray.Clone(), Object())

            '-------------------------------------------------------
            '  PARAM2テーブル更新用SQL生成
            '-------------------------------------------------------
            strMSG = "システムパラメータの更新SQL編集"
            ' Adds an UPDATE for PARAM2 only if at least one field differs.
            GP_SetUpdParamSQL(strItemA, strItemU, strSQLA)

            '------------------------------------------
            '   JENREテーブルと表示　更新用SQL生成
            '------------------------------------------
            strMSG = "分類マスタの更新SQL編集"
            ' The category master statements are appended after the PARAM2 update, on the same
            ' command.
            GP_SetUpdMstJenre2SQL(objDBComm, strSQLA)

            '------------------------------------------
            '   ID種別テーブル　更新用SQL生成
            '------------------------------------------
            strMSG = "ID種別マスタの更新SQL編集"
            ' The ID-kind master statements follow the category statements.
            GP_SetUpdMstIdSyu2SQL(objDBComm, strSQLA)

            '----------------------------------------
            '　ACCOUNT2テーブルのNO_MASK_MEMO連動更新
            '----------------------------------------
            If blnAccNoMaskMemo Then
                ' When requested, every ACCOUNT2 row gets the new no-mask-memo flag as 1 or 0;
                ' there is no WHERE clause.
                strSQL = "UPDATE [ACCOUNT2]"
                strSQL += " SET [NO_MASK_MEMO]=" & IIf(g_blnNoMaskMemoC, 1, 0).ToString & ";"
                GP_AppendSQL(strSQL, strSQLA)
            End If

            strMSG = "更新SQLの発行"
            ' Statements run in the order they were appended. An exception skips the commit and
            ' goes to the rollback below.
            For Each strSQL In strSQLA
                objDBComm.CommandText = strSQL
                objDBComm.ExecuteNonQuery()
            Next

            ' The commit is the only point where the changes become permanent; before it, any
            ' failure leaves the tables unchanged.
            objDBTran.Commit()
            FP_UpdateOption = True


        Catch ex As Exception

            ' The stage name and the exception text are joined, e.g. "更新SQLの発行に失敗しました。" followed
            ' by the message.
            strErrMSG = strMSG & "に失敗しました。" & vbCrLf & ex.Message
            MessageBox2.DialogShow(Me, strErrMSG, "シンプルなパスワード管理ツール２", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)

            Try
                ' Errors raised during rollback are swallowed, so the failure already shown
                ' remains the one the user sees.
                objDBTran.Rollback()
            Catch ex2 As Exception
            End Try
            FP_UpdateOption = False

        Finally
            ' The connection is closed on every path, whether the save succeeded or failed.
            If Not objDBCon Is Nothing Then
                objDBCon.Close()
            End If

        End Try

    End Function

    '**************************************
    '*   テーブルのアイテム値を設定する処理  *
    '**************************************
    Private Function FP_SetTableFromItemsP() As Object()

        ' Elements 0 to 28 follow PARAM2's column positions. Elements 0 to 2 are left empty, and
        ' element 3 is PARAM_NO 0; neither is compared, since the diff starts at index 4.
        Dim strItem(28) As Object

        '-----------------------------------
        '   パスワード区分番号０の設定値
        '-----------------------------------
        strItem(3) = 0

        ' Options are stored as plain combo indexes or numbers; booleans below are stored as 1 or
        ' 0.
        strItem(4) = g_intLoginModeC

        strItem(5) = g_strLoginPasswordC

        strItem(6) = g_strLoginPW_HintC

        ' The version text is rebuilt on every save, so the diff updates it whenever it differs
        ' from the stored value.
        strItem(7) = FP_EditVersion()

        strItem(8) = g_strMainMailAddrC

        ' IIf returns Object, so these are boxed integers, 1 for true and 0 for false.
        strItem(9) = IIf(g_blnOmitMaskPassC, 1, 0)

        strItem(10) = IIf(g_blnShowSecretC, 1, 0)

        '「設定」画面で「クラウドにはシークレットは同期しない」チェックをON対応　Add Start
        strItem(11) = IIf(g_blnCloudSecretC, 1, 0)
        '「設定」画面で「クラウドにはシークレットは同期しない」チェックをON対応　Add End

        strItem(12) = IIf(g_blnNoMaskMemoC, 1, 0)

        ' The secret SEQ range is saved as two numbers, lower bound first.
        strItem(13) = g_intSecretSeqMinC
        strItem(14) = g_intSecretSeqMaxC

        strItem(15) = g_intPassLengthC
        strItem(16) = g_intPassDiffC
        strItem(17) = g_strPassKigouC

        '「クリップボードにパスワードコピー後、指定秒数経ったら削除する」機能追加対応 Add START
        strItem(18) = g_intClearCopySecC
        '「クリップボードにパスワードコピー後、指定秒数経ったら削除する」機能追加対応 Add END

        '「パスワードコピー後に画面を閉じる」機能追加対応 Add START
        strItem(19) = IIf(g_blnClosePwCopyC, 1, 0)
        '「パスワードコピー後に画面を閉じる」機能追加対応 Add END

        strItem(20) = g_strGuideListSeqC

        ' Elements 21 to 26 hold the six list contents in text-box order.
        strItem(21) = g_tblSightNaiyouC(0)
        strItem(22) = g_tblSightNaiyouC(1)
        strItem(23) = g_tblSightNaiyouC(2)
        strItem(24) = g_tblSightNaiyouC(3)
        strItem(25) = g_tblSightNaiyouC(4)
        strItem(26) = g_tblSightNaiyouC(5)

        '詳細画面の「マーク他」欄を選択された時に自動表示する機能の追加対応 Add Start
        strItem(27) = IIf(g_blnFirstJenreC, 1, 0)

        ' Element 28 is the last one and matches the size of the array declared above.
        strItem(28) = IIf(g_blnFirstSecretC, 1, 0)
        '詳細画面の「マーク他」欄を選択された時に自動表示する機能の追加対応 Add End

        FP_SetTableFromItemsP = CType(strItem.Clone, Object())


    End Function

    '**************************************
    '*   PARAM2テーブル更新用SQL生成        *
    '**************************************
    Private Sub GP_SetUpdParamSQL(ByVal tblFldO() As Object, _
                                  ByVal tblFldN() As Object, _
                                  ByRef tblSQL() As String)
        ' intI walks the field positions shared by the old row, the new values and the PARAM2 name
        ' and type tables.
        Dim intI As Integer
        Dim strSQL As String
        Dim blnAdd As Boolean

        ' Index 4 is the first value field; positions 0 to 3 hold keys and are never written.
        intI = 4
        blnAdd = False
        ' Start of the UPDATE statement. Each changed field is appended with a leading comma, so
        ' this prefix must already end with an assignment.
        strSQL = FP_SqlUpdateCommon("[PARAM2]", 2, False)

        ' The loop stops at the end of the field-name table, so the value arrays must have at
        ' least that many elements.
        Do While intI <= g_tblFld_PARAM2.GetUpperBound(0)

            ' A late-bound object comparison, so a boxed 1 equals a stored numeric 1 and unchanged
            ' fields are left out of the SQL.
            If tblFldN(intI) <> tblFldO(intI) Then

                blnAdd = True
                ' For example, if only index 18 changed from 0 to 30, this appends ",", the name
                ' of column 18 and "=", then the value.
                strSQL &= "," & g_tblFld_PARAM2(intI) & "="

                Select Case g_tblFldTyp_PARAM2(intI)

                    ' Type 1 fields are written unquoted as the value's text, e.g. 30.
                    Case 1
                        strSQL &= tblFldN(intI).ToString

                    ' Type 7 fields are encoded first and then formatted as an SQL string.
                    Case 7
                        strSQL &= FP_EditSQLString(FP_GetEncordedString(tblFldN(intI)))

                    ' Every other type is formatted as an SQL string literal without encoding.
                    Case Else
                        strSQL &= FP_EditSQLString(tblFldN(intI))
                End Select

            End If

            intI += 1
        Loop

        ' When nothing differs, no statement is added and PARAM2 is left alone.
        If blnAdd Then

            ' Limits the update to the settings row that was read earlier.
            strSQL += " WHERE PARAM_NO=0;"

            ' Adds the statement to the shared list, which FP_UpdateOption runs inside its
            ' transaction.
            GP_AppendSQL(strSQL, tblSQL)

        End If


    End Sub



End Class
