' Imports an account list from an Excel workbook into the database tables ACCOUNT2 and IDX_JENRE2,
' run from a modal dialog. The OK button checks the chosen file name and its extension and asks
' for confirmation. GP_ImportToExcel then opens the workbook and has FP_CheckSheet validate the
' header row and every data row into g_tblAccountItem. It closes Excel before any database work.
' Only when the sheet passes are INSERT statements built by GP_EditInsertSQLA and
' GP_EditInsertSQLJ, preceded by DELETEs in full-replace mode, and run as one batch.
' g_swSuccessProc is cleared when the form is shown, set after the batch and the
' duplicate-password reload succeed, and exposed to the caller through prpSuccessProc.
Imports System.Text.RegularExpressions

'********************************************************************************
'　ダイアログクラス
'       機能:ExcelからMDBへのインポートダイアログ
'********************************************************************************
Friend Class dlgImportExcel
    ''' <summary>
    ''' Row where data starts; FP_CheckSheet checks the header in the row above it, row 2. The data
    ''' loop and the end-row test there use the literal 3 instead, so changing this constant alone
    ''' moves only the header row.
    ''' </summary>
    Const g_cnsFirstDataRow As Integer = 3      'データ起点行

    ''' <summary>
    ''' Expected header texts for columns A to Y in row 2, indexed by column number; element 0 is a
    ''' placeholder so that element n matches column n. FP_CheckSheet compares elements 1 to 25 in
    ''' order and stops at the first mismatch, so any column inserted or renamed in the sheet layout
    ''' must be mirrored here.
    ''' </summary>
    Private g_tblColHeader() As String = _
        {"", "順№", "分類", "名称", "URL", "URL②", "種別", "ID", "種別", "ID", "種別", "ID", _
         "パスワード", "変更日", "変更日", "メールアドレス", "パスワード", "変更日", _
         "方法", "間隔", "最小", "最大", "難易度", "記号文字種", "メモ", "ID"}
    ''' <summary>
    ''' Guard object consulted by both button handlers before they act, and told by Form_Shown and
    ''' GP_OK_Click when the form is displayed and when an update is running.
    ''' </summary>
    Private g_objOmitDoubleClick As clsOmitDoubleClick2         ' フォームのダブルクリック排除クラス
    ''' <summary>
    ''' The buttons act only while this is True. It starts False and is only handed to the
    ''' clsOmitDoubleClick2 constructor; nothing in this class assigns it.
    ''' </summary>
    Private g_blnEnabledODC As Boolean = False                  ' フォームのダブルクリック排除 有効・無効フラグ
    ''' <summary>
    ''' Set only at the very end of a fully successful GP_ImportToExcel and cleared in Form_Shown;
    ''' read through prpSuccessProc.
    ''' </summary>
    Private g_swSuccessProc As Boolean = False                  ' 台帳更新成功フラグ

    ''' <summary>
    ''' Entries read by FP_CheckSheet, one element per imported sheet row in sheet order, which
    ''' GP_ImportToExcel then turns into INSERTs. Element i receives ENTRY_NO equal to the starting
    ''' number plus i plus 1.
    ''' </summary>
    Friend g_tblAccountItem() As g_typAccount2


    '起動時処理
    Friend Sub New()
        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()
        ' InitializeComponent() 呼び出しの後で初期化を追加します。
        If MyBase.DesignMode = False Then
            ' The guard and the DPI adjustment are skipped at design time, so the designer does
            ' not build them.
            g_objOmitDoubleClick = New clsOmitDoubleClick2(Me, True, g_blnEnabledODC)
            GP_AdjustFormSizeByDpi(Me)
        End If
    End Sub

    ''' <summary>
    ''' Records this dialog as the application's current target form each time it gains focus.
    ''' </summary>
    Private Sub Form_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        ' フォームがアクティブになった時
        My.Application.TargetForm = Me
    End Sub

    ''' <summary>
    ''' Accepts a drop of exactly one file; a drop of several files is ignored. The first dropped
    ''' path that exists on disk goes into CCN_FILENAME. Pending window messages are then processed,
    ''' and the dialog is brought to the front by its title.
    ''' </summary>
    Private Sub Form_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles Me.DragDrop
        ' D&D時の処理
        If (e.Data.GetDataPresent(DataFormats.FileDrop)) Then
            Dim strFileName() As String
            strFileName = CType(e.Data.GetData(DataFormats.FileDrop), String())
            If strFileName.Length > 1 Then
            Else
                For Each strFileName1 In strFileName
                    If IO.File.Exists(strFileName1) Then
                        CCN_FILENAME.FileName = strFileName1
                        System.Windows.Forms.Application.DoEvents()
                        Exit For
                    End If
                Next
                'フォームをアクティブにする
                Try
                    ' AppActivate finds the window by its caption. Any exception, such as no
                    ' window matching the title, is swallowed so the drop still completes.
                    AppActivate(Me.Text)
                Catch ex As Exception
                End Try
            End If
        End If
    End Sub

    ''' <summary>
    ''' DragDrop is raised only when the effect set here is not None, so data that is not a file
    ''' never reaches Form_DragDrop.
    ''' </summary>
    Private Sub Form_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles Me.DragEnter
        ' DragEnter時の処理(ドロップされるデータが、ファイルかどうか調べる)
        If (e.Data.GetDataPresent(DataFormats.FileDrop)) Then
            'ファイルであればコピーOK
            e.Effect = DragDropEffects.Copy
        Else
            'ファイル以外であればコピーNG
            e.Effect = DragDropEffects.None
        End If
    End Sub

    'フォームロード時処理
    Private Sub Form_Load(ByVal sender As System.Object, _
                          ByVal e As System.EventArgs) _
                          Handles MyBase.Load
        ' Panel1 stays hidden until Form_Shown, so it appears only once the form is on screen.
        Me.Panel1.Visible = False
    End Sub

    'フォームShown時処理
    Private Sub Form_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        ' Clears the result of any earlier showing, so prpSuccessProc reports only this session.
        g_swSuccessProc = False '台帳更新成功フラグをクリア

        Panel1.Visible = True
        Me.Activate()         '一応、アクティブにしておく
        ' Marks the guard as shown; this is done last, after the panel is visible and the form is
        ' active.
        g_objOmitDoubleClick.Shown = True '更新処理用
    End Sub

    'キャンセルボタン押下処理
    Private Sub BTN_CANCEL_Click(ByVal sender As System.Object, _
                                 ByVal e As System.EventArgs) _
                                 Handles BTN_CANCEL.Click

        ' Cancel is ignored unless the guard is enabled and CheckDoubleClick(True) reports no
        ' repeated or in-progress click.
        If Not g_blnEnabledODC OrElse _
           g_objOmitDoubleClick.CheckDoubleClick(True) Then
            '更新中なのに操作した時
            Return
        End If

        Me.Close()
    End Sub


    'OKボタン押下処理
    '処理終了時の戻り値：なし
    Private Sub BTN_OK_Click(ByVal sender As System.Object, _
                             ByVal e As System.EventArgs) _
                             Handles BTN_OK.Click
        ' Same guard test as Cancel but with False. Once GP_OK_Click returns, the dialog always
        ' closes, including when it stopped early on a bad file name, a non-Excel extension or a
        ' declined confirmation.
        If Not g_blnEnabledODC OrElse _
             g_objOmitDoubleClick.CheckDoubleClick(False) Then
            '更新中なのに操作した時
            Return
        End If

        'OKボタン押下時の処理
        GP_OK_Click()

        '本ダイアログは閉じる
        Me.Close()
    End Sub

    'OKボタン押下の主処理
    Private Sub GP_OK_Click()
        Dim strFilename As String = String.Empty
        Dim strErrMSG As String = String.Empty

        'ファイルチェック
        With CCN_FILENAME
            ' CCN_FILENAME supplies its own validation text. Any non-empty text, tested through
            ' its length, means the entry is invalid and nothing further is done.
            strErrMSG = .ErrMSG

            If strErrMSG.Length Then
                '入力エラーあり
                Call MessageBox2.DialogShow(Me, strErrMSG, "シンプルなパスワード管理ツール２", _
                                            MessageBoxButtons.OK, _
                                            MessageBoxIcon.Warning, _
                                            MessageBoxDefaultButton.Button1)
                Return
            End If

            strFilename = .FileName
        End With

        'ExcelかどうかのチェックでExcelでないなら完了とする
        Dim strFilename2 As String
        ' Upper-casing makes the extension test case-insensitive. For example, Book.xlsx becomes
        ' BOOK.XLSX and passes, while data.csv is rejected. Only the name is checked here; the
        ' contents are judged later by FP_GetWorkbook and FP_CheckSheet.
        strFilename2 = strFilename.ToUpper
        If Not strFilename2.EndsWith(".XLS") AndAlso _
           Not strFilename2.EndsWith(".XLSX") AndAlso _
           Not strFilename2.EndsWith(".XLSM") Then
            strErrMSG = "指定のファイルはExcelワークブックではありません。"
            Call MessageBox2.DialogShow(Me, strErrMSG, "シンプルなパスワード管理ツール２", _
                                        MessageBoxButtons.OK, _
                                        MessageBoxIcon.Warning, _
                                        MessageBoxDefaultButton.Button1)
            Exit Sub
        End If


        '念の為、ユーザー確認
        strErrMSG = "アカウント情報をExcelから一括登録させます。" & vbCrLf & _
                    "処理が終了するまでは操作はできません。"
        ' In full-replace mode the confirmation adds a warning that all existing data will be
        ' erased and replaced by the sheet's rows.
        If OPT_ALL_REPLACE.Checked Then
            strErrMSG &= vbCrLf & vbCrLf & _
                         "※「全件新規登録」が選択されています。" & vbCrLf & _
                         "　これまでの登録データは全て消去され、Excelからインポートされたデータのみに置き換わります。"
        End If
        strErrMSG &= vbCrLf & vbCrLf & _
                     "よろしいですね？"
        ' Any answer other than Yes abandons the import before Excel is opened.
        If MessageBox2.DialogShow(Me, strErrMSG, "シンプルなパスワード管理ツール２", _
                                  MessageBoxButtons.YesNo, _
                                  MessageBoxIcon.Information, _
                                  MessageBoxDefaultButton.Button1) <> Windows.Forms.DialogResult.Yes Then
            Exit Sub
        End If

        'Excel読み込み
        g_objOmitDoubleClick.OmitDoubleClick = True  '更新処理中
        'フォームを使用不可にする
        Me.Enabled = False

        ' The form stays disabled for the whole import, so no button or drop can start a second
        ' run. It is re-enabled when GP_ImportToExcel returns, including when it returns early on
        ' an error.
        Call GP_ImportToExcel(strFilename, OPT_ALL_REPLACE.Checked)

        'フォームを使用可能にする
        Me.Enabled = True

    End Sub

    'Excel読み込み
    Friend Sub GP_ImportToExcel(ByVal strFilename As String, blnAllReplace As Boolean)
        ' Late-bound COM references to the workbook, its sheets collection and the first sheet,
        ' freed through GP_ReleaseComObject and GP_SuspendExcelProc. intMetsukeIdx is the running
        ' ENTRY_NO given to the next inserted record.
        Dim objBk As Object = Nothing
        Dim objSts As Object = Nothing
        Dim objSH As Object = Nothing
        Dim strErrMSG As String = String.Empty
        Dim intMetsukeIdx As Integer

        'ワークブックのオープン
        If FP_GetWorkbook(Me, strFilename, objBk, objSts, 0, True, True, True, True) = False Then Return

        'ワークシートの取得
        If FP_GetWorksheet(objSts, objSH, String.Empty, strErrMSG, 1) = False Then
            '見つからない時
            MessageBox2.DialogShow(Me, strErrMSG, _
                                   "シンプルなパスワード管理ツール２", _
                                   MessageBoxButtons.OK, _
                                   MessageBoxIcon.Error, _
                                   MessageBoxDefaultButton.Button1)
            ' Excel is shut down before returning, so the workbook is not left open when the sheet
            ' cannot be found.
            GP_SuspendExcelProc(objBk, objSts, False, True)
            Return
        End If

        'チェック処理
        Dim blnGoNext As Boolean = FP_CheckSheet(objSH, blnAllReplace)

        ' The sheet is released and Excel closed right after validation, whether or not it passed.
        ' The database work below therefore runs with the workbook already closed, and everything
        ' it needs is in g_tblAccountItem.
        GP_ReleaseComObject(objSH)
        GP_SuspendExcelProc(objBk, objSts, False, True)

        If blnGoNext = False Then Return  'チェック中に処理失敗

        '登録処理
        Dim tblSQL() As String = {}
        Dim tblDT As DataTable = Nothing
        Dim strSQL As String = String.Empty

        ' Full replace empties ACCOUNT2, IDX_JENRE2 and HISTORY2 and restarts numbering at 1.
        ' These DELETEs are queued in tblSQL ahead of the INSERTs, so they run in the same batch
        ' call.
        If blnAllReplace Then
            '全件置き換え(台帳の全データを消す)
            intMetsukeIdx = 0
            strSQL = "DELETE FROM [ACCOUNT2];"
            Call GP_AppendSQL(strSQL, tblSQL)
            strSQL = "DELETE FROM [IDX_JENRE2];"
            Call GP_AppendSQL(strSQL, tblSQL)
            strSQL = "DELETE FROM [HISTORY2];"
            Call GP_AppendSQL(strSQL, tblSQL)
        Else
            '現在の登録No最大を求めるSQLを発行
            strSQL = "SELECT MAX([ENTRY_NO]) FROM [ACCOUNT2];"

            ' Append mode continues numbering after the current highest ENTRY_NO in ACCOUNT2.
            If g_objClsOleDbIo.GetDataTableOLE(strSQL, tblDT, _
                                               "GarlaLia_TABLE1") = False Then
                '失敗
                strErrMSG = g_objClsOleDbIo.prpFatalErrMSG

                Call MessageBox2.DialogShow(Me, strErrMSG, _
                                            "シンプルなパスワード管理ツール２", _
                                            MessageBoxButtons.OK, _
                                            MessageBoxIcon.Error, _
                                            MessageBoxDefaultButton.Button1)
                Return
            End If

            '最大を求める(なかった時はゼロを格納させる)
            If DBNull.Value.Equals(tblDT.Rows(0).Item(0)) Then
                ' MAX over an empty ACCOUNT2 returns one row holding DBNull, which is counted as
                ' 0.
                intMetsukeIdx = 0
            Else
                ' Example: with a current maximum of 42 and three sheet entries, the loop below
                ' assigns 43, 44 and 45.
                intMetsukeIdx = CInt(tblDT.Rows(0).Item(0))
            End If

            '中間テーブルのクリア
            tblDT.Clear()
            ' Reset drops the result's columns as well as its rows.
            tblDT.Reset()
        End If

        '全台帳レコード分のSQLを作成
        Dim intIdx As Integer
        ' GetUpperBound is -1 when FP_CheckSheet kept no rows, for example when every row is
        ' marked 9 in column AI. No INSERT is queued then, and in full-replace mode the batch only
        ' empties the tables. Otherwise each entry yields one ACCOUNT2 row and one IDX_JENRE2 row
        ' sharing the same number.
        For intIdx = 0 To g_tblAccountItem.GetUpperBound(0)
            intMetsukeIdx += 1
            Call GP_EditInsertSQLA(intMetsukeIdx, g_tblAccountItem(intIdx), tblSQL)
            Call GP_EditInsertSQLJ(intMetsukeIdx, g_tblAccountItem(intIdx).JenreNo, tblSQL)
        Next

        'SQL実行
        If g_objClsOleDbIo.ExecuteSQL2OLE(tblSQL) = False Then
            '失敗
            strErrMSG = g_objClsOleDbIo.prpFatalErrMSG
            ' On a batch failure the success flag stays False and the duplicate-password data is
            ' not reloaded.
            Call MessageBox2.DialogShow(Me, strErrMSG, _
                                        "シンプルなパスワード管理ツール２", _
                                        MessageBoxButtons.OK, _
                                        MessageBoxIcon.Error, _
                                        MessageBoxDefaultButton.Button1)
            Return
        End If

        'パスワード重複データテーブルの再読込み
        If FP_SetDupPassInfo(strErrMSG) = False Then
            '失敗
            Call MessageBox2.DialogShow(Me, strErrMSG, _
                                        "シンプルなパスワード管理ツール２", _
                                        MessageBoxButtons.OK, _
                                        MessageBoxIcon.Error, _
                                        MessageBoxDefaultButton.Button1)
            Return
        End If

        'データ更新フラグをonにする(画面更新あるため)
        g_blnUpdateMDB = True

        '成功。MDBの更新をかけた
        Call MessageBox2.DialogShow(Me, "一括登録が完了しました。", _
                                        "シンプルなパスワード管理ツール２", _
                                        MessageBoxButtons.OK, _
                                        MessageBoxIcon.Information, _
                                        MessageBoxDefaultButton.Button1)

        ' Reached only after both the batch and the duplicate-password reload succeeded; every
        ' earlier Return leaves the flag False.
        g_swSuccessProc = True
    End Sub

    ''' <summary>
    ''' Validates the sheet in three stages: the row-2 headers against g_tblColHeader, every data
    ''' row field by field into g_tblAccountItem, and in append mode each title against ACCOUNT2.
    ''' Field errors do not stop the scan. Each error is added to strErrMSG with its row number, and
    ''' the whole list is shown once. Returns True only when no message was collected at any stage.
    ''' </summary>
    Private Function FP_CheckSheet(ByRef objSH As Object, _
                                   ByVal blnAllReplace As Boolean) As Boolean
        ' Numeric value of the Excel xlUp direction, passed to Range.End because the sheet is used
        ' late-bound.
        Const xlUp As Short = -4162 'Excel.XlDirection.xlUp
        Dim intRow As Integer = g_cnsFirstDataRow - 1 '見出しの行
        Dim intCol As Integer '列
        Dim intDataBaseIndex As Integer = -1 'データテーブルの内部Index
        Dim strCellData As String
        ' Index of the last stored entry; -1 means none yet.
        Dim intAccountNo As Integer = -1 'アカウント連番
        Dim strErrMSG As String = String.Empty
        Dim strKigouErrMSG As String = String.Empty

        'Return値の初期化
        FP_CheckSheet = False

        '見出し行のヘッダーレコードのチェック
        For intCol = 1 To g_tblColHeader.GetUpperBound(0)
            ' Example: a matching layout passes columns 1 to 25 and leaves intCol at 26, one past
            ' the upper bound. That is how the test below recognises success; any smaller value
            ' names the first mismatching column.
            strCellData = FP_GetTextFromField(objSH.Cells(intRow, intCol).Value)
            If strCellData <> g_tblColHeader(intCol) Then
                Exit For
            End If
        Next

        If intCol <= g_tblColHeader.GetUpperBound(0) Then
            strErrMSG = "このExcelワークブックは本処理の指定レイアウトではありません。(" & intCol.ToString & ")"
            ' A header of ID in column A gets a note about the swapped display-order and
            ' internal-ID columns. Any other mismatch gets the note about the split minimum and
            ' maximum length columns.
            If intCol = 1 Then
                'ID(種別ID)のエラーの時
                strCellData = FP_GetTextFromField(objSH.Cells(intRow, intCol).Value)
                If strCellData = "ID" Then
                    strErrMSG &= vbCrLf & _
                                 "※Ver2.1.2.1より｢表示順№｣と｢内部ID｣を入れ替えています。" & vbCrLf & _
                                 "　最新レイアウトをエクスポートしてご利用下さい。"
                    GoTo GOTO_ERR
                End If
            End If

            strErrMSG &= vbCrLf & _
                         "※Ver1.2.6.0よりPW桁数が最低と最高に別れています。" & vbCrLf & _
                         "　旧レイアウトの場合はU列に1列追加して見出しを調整して下さい。"

GOTO_ERR:
            MessageBox2.DialogShow(Me, strErrMSG, _
                                   "シンプルなパスワード管理ツール２", _
                                   MessageBoxButtons.OK, _
                                   MessageBoxIcon.Error, _
                                   MessageBoxDefaultButton.Button1)
            Exit Function
        End If

        ' Column AH of the header row acts as a marker. The text ACC enables reading the three
        ' flag columns AF to AH for each data row; without it those flags keep the values
        ' GP_InitAccountValue gave them.
        Dim strJenreNo As String = FP_GetTextFromField(objSH.Cells(intRow, 34).Value)
        Dim blnAccDataReading As Boolean = (strJenreNo = "ACC")
        ' An active filter is cleared so that hidden rows are shown before the last row is located
        ' and read.
        If objSH.FilterMode Then
            objSH.ShowAllData()
        End If

        ' The last data row is the last non-empty cell in column C, found by going up from the
        ' bottom of the sheet. Rows below it are not read even if other columns hold values.
        Dim intEndRow As Integer = _
            objSH.Range("$C$" & objSH.Rows.Count.ToString).End(xlUp).Row

        ' A result below 3 means nothing lies under the header row.
        If intEndRow < 3 Then
            strErrMSG = "このExcelワークブックには有効なデータが登録されていません。"

            MessageBox2.DialogShow(Me, strErrMSG, _
                                   "シンプルなパスワード管理ツール２", _
                                   MessageBoxButtons.OK, _
                                   MessageBoxIcon.Error, _
                                   MessageBoxDefaultButton.Button1)
            Exit Function
        End If

        '全行分読み込み
        intRow = 3

        ' ReDim to -1 gives empty arrays; each accepted row grows both arrays by one. tblRowNo
        ' keeps the sheet row of each entry so the duplicate-title messages can name it.
        ReDim g_tblAccountItem(intAccountNo)
        Dim tblRowNo(intAccountNo) As Integer 'エントリーごとのシート行

        Do While intRow <= intEndRow
            '項目順に読み出し
            strCellData = FP_GetTextFromCell(objSH.Cells(intRow, 35)) 'ダミー列
            ' A 9 in column AI excludes the row from the import entirely; it gets no entry and no
            ' number.
            If strCellData = "9" Then
                GoTo GOTO_NEXT
            End If
            strKigouErrMSG = String.Empty 'エラーメッセージクリア
            ' strJenreNo is reused from here on as the row prefix of each error message.
            strJenreNo = intRow.ToString & "行目、"

            'アカウント連番
            intAccountNo += 1
            ReDim Preserve g_tblAccountItem(intAccountNo)
            ReDim Preserve tblRowNo(intAccountNo)
            ' Example: if rows 3, 4 and 6 are read and row 5 has 9 in column AI, entries 0, 1 and
            ' 2 get tblRowNo values 3, 4 and 6.
            tblRowNo(intAccountNo) = intRow
            '項目の初期化
            Call GP_InitAccountValue(g_tblAccountItem(intAccountNo))

            Dim strItemName As String
            Dim intWork As Integer = 0, strWork As String

            '表示順
            strItemName = "「表示順№(A)"
            ' Prefixing 0 makes a blank cell parse as 0 and leaves digits unchanged, so 12 becomes
            ' 012, which is 12. A negative entry such as -1 becomes 0-1, which fails TryParse and
            ' is reported as not numeric.
            strWork = "0" & FP_GetTextFromCell(objSH.Cells(intRow, 1))
            If Integer.TryParse(strWork, intWork) = False Then
                strCellData = strJenreNo & strItemName & "」が数字ではありません。"
                Call GP_AppendMessage(strErrMSG, strCellData)
            ElseIf intWork < 0 Then
                strCellData = strJenreNo & strItemName & "」が範囲外の値です。"
                Call GP_AppendMessage(strErrMSG, strCellData)
            Else
                g_tblAccountItem(intAccountNo).OrderNo = intWork
            End If

            '分類
            strItemName = "「分類(B)"
            strWork = FP_GetTextFromCell(objSH.Cells(intRow, 2))
            ' A return of 999999 is treated as an unregistered category name.
            intWork = FP_GetJenreID(strWork, 9999)
            If intWork = 999999 Then
                strCellData = strJenreNo & strItemName & "」が登録されていません。(" & strWork & ")"
                Call GP_AppendMessage(strErrMSG, strCellData)
            Else
                g_tblAccountItem(intAccountNo).JenreNo = intWork
            End If

            '名称
            strItemName = "「名称(C)"
            strWork = FP_GetTextFromCell(objSH.Cells(intRow, 3))
            ' The name is required; it is also the key used by the duplicate-title check later.
            If strWork.Length = 0 Then
                strCellData = strJenreNo & strItemName & "」が入力されていません。"
                Call GP_AppendMessage(strErrMSG, strCellData)
            Else
                g_tblAccountItem(intAccountNo).Title = strWork
            End If

            'URL①〜②
            Dim strUrlHint() As String = {"(D)", "(E)"}
            For intDataBaseIndex = 0 To 1
                strItemName = "「URL" & strUrlHint(intDataBaseIndex)

                strWork = FP_GetTextFromCell(objSH.Cells(intRow, 4 + intDataBaseIndex))
                If strWork.Length Then
                    If Regex.IsMatch(strWork, "^s?https?://[-_.!~*'()A-Z0-9;/?:@&=+$,%#]+$", RegexOptions.IgnoreCase) = False Then
                        strCellData = strJenreNo & strItemName & "」が正しくありません。"
                        Call GP_AppendMessage(strErrMSG, strCellData)
                        GoTo GOTO_SKIPE1
                    End If
                End If

                g_tblAccountItem(intAccountNo).Url(intDataBaseIndex) = strWork
GOTO_SKIPE1:
            Next

            'アカウント①〜③
            Dim strAccIDHint() As String = {"(F)", "(H)", "(J)"}
            Dim intAccountCount As Integer = 0
            ' Each account uses a type/ID column pair, F/G, H/I and J/K, that is columns 6+2i and
            ' 7+2i for i from 0 to 2. Both blank skips the slot, one blank reports a mismatch, and
            ' both filled looks up the type. AccId(3), which GP_EditInsertSQLA also writes, is not
            ' filled from the sheet.
            For intDataBaseIndex = 0 To 2
                strItemName = "「アカウントID" & strAccIDHint(intDataBaseIndex)

                strWork = FP_GetTextFromCell(objSH.Cells(intRow, 6 + intDataBaseIndex * 2 + 0))
                Dim strAccId As String = FP_GetTextFromCell(objSH.Cells(intRow, 6 + intDataBaseIndex * 2 + 1))

                If strWork.Length AndAlso strAccId.Length Then
                    intWork = FP_IDSyuID(strWork)
                    If intWork = 999999 Then
                        strCellData = strJenreNo & strItemName & "」「種別」が登録されていません。(" & strWork & ")"
                        Call GP_AppendMessage(strErrMSG, strCellData)
                    Else
                        g_tblAccountItem(intAccountNo).AccId(intDataBaseIndex).AccSyu = intWork
                        ' Only pairs whose type was found are counted, and a row needs at least
                        ' one.
                        intAccountCount += 1
                    End If
                    ' The ID text is stored even when the type lookup failed; the reported error
                    ' still stops the import.
                    g_tblAccountItem(intAccountNo).AccId(intDataBaseIndex).AccId = strAccId

                ElseIf strWork.Length OrElse strAccId.Length Then
                    strCellData = strJenreNo & strItemName & "」が不揃いです。"
                    Call GP_AppendMessage(strErrMSG, strCellData)
                End If
            Next

            If intAccountCount <= 0 Then
                strCellData = strJenreNo & "「アカウント情報」が登録されていません。"
                Call GP_AppendMessage(strErrMSG, strCellData)
            End If

            'パスワード
            strItemName = "「パスワード(L)"
            strWork = FP_GetTextFromCell(objSH.Cells(intRow, 12))
            If strWork.Length = 0 Then
                strCellData = strJenreNo & strItemName & "」が入力されていません。"
                Call GP_AppendMessage(strErrMSG, strCellData)
            Else
                g_tblAccountItem(intAccountNo).Password(0) = strWork
            End If

            Dim dtmWork As Date

            '今回変更日
            strItemName = "「今回変更日(M)"
            ' FP_CheckCellDate returns the parsed date through dtmWork, and the same variable is
            ' reused for each date column.
            If FP_CheckCellDate(objSH.Cells(intRow, 13), _
                                dtmWork, True) Then
                g_tblAccountItem(intAccountNo).ChangeYmd(0) = dtmWork
            Else
                strCellData = strJenreNo & strItemName & "」が正しくありません。"
                Call GP_AppendMessage(strErrMSG, strCellData)
            End If

            '次回変更日
            strItemName = "「次回変更日(N)"
            If FP_CheckCellDate(objSH.Cells(intRow, 14), _
                                dtmWork, True) Then
                g_tblAccountItem(intAccountNo).NextChange = dtmWork
            Else
                strCellData = strJenreNo & strItemName & "」が正しくありません。"
                Call GP_AppendMessage(strErrMSG, strCellData)
            End If

            'メールアドレス
            strItemName = "「メールアドレス(O)"
            strWork = FP_GetTextFromCell(objSH.Cells(intRow, 15))
            If strWork.Length Then
                ' Blank is allowed. Otherwise the address needs a local part, an @, a domain and a
                ' final part of at least two letters, compared case-insensitively.
                If Regex.IsMatch(strWork, "^[A-Z0-9._%+-]+@[A-Z0-9.-]+\.[A-Z]{2,}$", RegexOptions.IgnoreCase) = False Then
                    strCellData = strJenreNo & strItemName & "」が正しくありません。"
                    Call GP_AppendMessage(strErrMSG, strCellData)
                    GoTo GOTO_SKIPE2
                End If
            End If
            g_tblAccountItem(intAccountNo).EMail = strWork
GOTO_SKIPE2:

            '旧パスワード
            g_tblAccountItem(intAccountNo).Password(1) = FP_GetTextFromCell(objSH.Cells(intRow, 16))

            '前回変更日
            strItemName = "「前回変更日(Q)"
            If FP_CheckCellDate(objSH.Cells(intRow, 17), _
                                dtmWork, True) Then
                g_tblAccountItem(intAccountNo).ChangeYmd(1) = dtmWork
            Else
                strCellData = strJenreNo & strItemName & "」が正しくありません。"
                Call GP_AppendMessage(strErrMSG, strCellData)
            End If

            '間隔
            strItemName = "「パスワード変更間隔(S)"
            ' The change interval must be 0 to 7, and a blank counts as 0.
            strWork = "0" & FP_GetTextFromCell(objSH.Cells(intRow, 19))
            If Integer.TryParse(strWork, intWork) = False Then
                strCellData = strJenreNo & strItemName & "」が数字ではありません。"
                Call GP_AppendMessage(strErrMSG, strCellData)
            ElseIf intWork < 0 OrElse 7 < intWork Then
                strCellData = strJenreNo & strItemName & "」が範囲外の値です。"
                Call GP_AppendMessage(strErrMSG, strCellData)
            Else
                g_tblAccountItem(intAccountNo).PwInterval = intWork
            End If

            '最小
            strItemName = "「パスワード最小桁数(T)"
            ' The minimum length must be 3 to 50, so a blank, which becomes 0, is an error here.
            strWork = "0" & FP_GetTextFromCell(objSH.Cells(intRow, 20))
            If Integer.TryParse(strWork, intWork) = False Then
                strCellData = strJenreNo & strItemName & "」が数字ではありません。"
                Call GP_AppendMessage(strErrMSG, strCellData)
            ElseIf intWork < 3 OrElse 50 < intWork Then
                strCellData = strJenreNo & strItemName & "」が範囲外の値です。"
                Call GP_AppendMessage(strErrMSG, strCellData)
            Else
                g_tblAccountItem(intAccountNo).PwKetasuMin = intWork
            End If

            '最大
            strItemName = "「パスワード最大桁数(U)"
            ' The maximum is checked against intWork, which still holds the minimum from column T.
            ' Example: a minimum of 8 and a maximum of 6 gives the reversed-range error, while 8
            ' and 12 stores 12. When the minimum was itself out of range, its rejected value is
            ' still used in this comparison.
            strWork = "0" & FP_GetTextFromCell(objSH.Cells(intRow, 21))
            Dim intPwKetasuMax As Integer
            If Integer.TryParse(strWork, intPwKetasuMax) = False Then
                strCellData = strJenreNo & strItemName & "」が数字ではありません。"
                Call GP_AppendMessage(strErrMSG, strCellData)
            ElseIf intPwKetasuMax < 3 OrElse 50 < intPwKetasuMax Then
                strCellData = strJenreNo & strItemName & "」が範囲外の値です。"
                Call GP_AppendMessage(strErrMSG, strCellData)
            ElseIf intPwKetasuMax < intWork Then
                strCellData = strJenreNo & "「パスワード桁数(最小・最大)」が逆転しています。"
                Call GP_AppendMessage(strErrMSG, strCellData)
            Else
                g_tblAccountItem(intAccountNo).PwKetasuMax = intPwKetasuMax
            End If

            '難易度
            strItemName = "「パスワード難易度(V)"
            ' Difficulty must be 0 to 6, and a blank counts as 0.
            strWork = "0" & FP_GetTextFromCell(objSH.Cells(intRow, 22))
            If Integer.TryParse(strWork, intWork) = False Then
                strCellData = strJenreNo & strItemName & "」が数字ではありません。"
                Call GP_AppendMessage(strErrMSG, strCellData)
            ElseIf intWork < 0 OrElse 6 < intWork Then
                strCellData = strJenreNo & strItemName & "」が範囲外の値です。"
                Call GP_AppendMessage(strErrMSG, strCellData)
            Else
                g_tblAccountItem(intAccountNo).PwDiff = intWork
            End If

            '記号
            strWork = FP_GetTextFromCell(objSH.Cells(intRow, 23))
            ' FP_CheckMarkStrings supplies its own message through strKigouErrMSG, which is why
            ' that buffer is cleared at the start of each row.
            If FP_CheckMarkStrings(strWork, intWork, strKigouErrMSG) = False Then
                strCellData = strJenreNo & strKigouErrMSG
                Call GP_AppendMessage(strErrMSG, strCellData)
            Else
                g_tblAccountItem(intAccountNo).PwKigou = strWork
            End If

            'Memo
            g_tblAccountItem(intAccountNo).Memo = _
                FP_GetTextFromCell(objSH.Cells(intRow, 24)).Replace(vbLf, vbCrLf)

            'エントリー内容
            For intDataBaseIndex = 0 To 5
                ' Columns Z to AE, at 26 plus the index, set the six EntryNaiyo flags. Any
                ' non-blank text counts as True, and a blank leaves the initial value.
                If FP_GetTextFromCell(objSH.Cells(intRow, 26 + intDataBaseIndex)).Length Then
                    g_tblAccountItem(intAccountNo).EntryNaiyo(intDataBaseIndex) = True
                End If
            Next

            ' The three flags below are read only when the header row carried the ACC marker. Each
            ' accepts blank, 0 or 1, and CBool turns 1 into True.
            If blnAccDataReading Then
                'PWコピー後閉じる
                strItemName = "「PWコピー後閉じる(AF)"
                strWork = "0" & FP_GetTextFromCell(objSH.Cells(intRow, 32))
                If Integer.TryParse(strWork, intWork) = False Then
                    strCellData = strJenreNo & strItemName & "」が数字ではありません。"
                    Call GP_AppendMessage(strErrMSG, strCellData)
                ElseIf intWork < 0 OrElse 1 < intWork Then
                    strCellData = strJenreNo & strItemName & "」が範囲外の値です。"
                    Call GP_AppendMessage(strErrMSG, strCellData)
                Else
                    g_tblAccountItem(intAccountNo).ClosePwCopy = CBool(intWork)
                End If


                'メモマスク
                strItemName = "「メモはマスクしない(AG)"
                strWork = "0" & FP_GetTextFromCell(objSH.Cells(intRow, 33))
                If Integer.TryParse(strWork, intWork) = False Then
                    strCellData = strJenreNo & strItemName & "」が数字ではありません。"
                    Call GP_AppendMessage(strErrMSG, strCellData)
                ElseIf intWork < 0 OrElse 1 < intWork Then
                    strCellData = strJenreNo & strItemName & "」が範囲外の値です。"
                    Call GP_AppendMessage(strErrMSG, strCellData)
                Else
                    g_tblAccountItem(intAccountNo).NoMaskMemo = CBool(intWork)
                End If

                'ローカルアカウント
                strItemName = "「ローカルアカウント(AH)"
                ' In data rows column 34 holds the local-account flag, while in the header row the
                ' same column holds the ACC marker.
                strWork = "0" & FP_GetTextFromCell(objSH.Cells(intRow, 34))
                If Integer.TryParse(strWork, intWork) = False Then
                    strCellData = strJenreNo & strItemName & "」が数字ではありません。"
                    Call GP_AppendMessage(strErrMSG, strCellData)
                ElseIf intWork < 0 OrElse 1 < intWork Then
                    strCellData = strJenreNo & strItemName & "」が範囲外の値です。"
                    Call GP_AppendMessage(strErrMSG, strCellData)
                Else
                    g_tblAccountItem(intAccountNo).LocalAccount = CBool(intWork)
                End If
            End If
GOTO_NEXT:
            ' Skipped rows jump here so the row counter still advances.
            intRow += 1
        Loop

        ' Any field error fails the whole import, so no partial set of rows is ever written.
        If strErrMSG.Length Then
            Call MessageBox2.DialogShow(Me, strErrMSG, _
                                        "シンプルなパスワード管理ツール２", _
                                        MessageBoxButtons.OK, _
                                        MessageBoxIcon.Error, _
                                        MessageBoxDefaultButton.Button1)
            Exit Function
        End If

        ' In full-replace mode the existing rows are about to be deleted, so titles are not
        ' compared with them.
        If blnAllReplace Then
            'すべて置換なのでタイトル重複チェックは不要
            FP_CheckSheet = True
            Exit Function
        End If

        '重複タイトルをチェック
        Dim tblDT As DataTable = Nothing
        Dim strSQL As String = String.Empty
        intDataBaseIndex = 0

        ' One query per imported entry looks for an existing ACCOUNT2 row with the same title. The
        ' title is passed through FP_EditSQLString before it goes into the SQL text.
        Do While intDataBaseIndex <= intAccountNo
            intRow = tblRowNo(intDataBaseIndex)
            strCellData = intRow.ToString & "行目、" '記録しておく
            Dim strItemName As String = g_tblAccountItem(intDataBaseIndex).Title
            '名称の重複チェック
            strSQL = "SELECT [ENTRY_NO]"
            strSQL &= ",[TOUROKU_KBN]"
            strSQL &= " FROM [ACCOUNT2]"
            strSQL &= " WHERE [TITLE]=" & FP_EditSQLString(strItemName) & ";"

            If g_objClsOleDbIo.GetDataTableOLE(strSQL, tblDT, _
                                               "GarlaLia_TABLE1") = False Then 'テーブル名はダミー設定
                '失敗
                strErrMSG = g_objClsOleDbIo.prpFatalErrMSG
                ' A query failure replaces the collected messages with the database error and ends
                ' the check.
                Exit Do
            End If

            If tblDT.Rows.Count Then
                strItemName = "このタイトルは登録済みです。(" & strItemName & ")"

                ' A TOUROKU_KBN of 9 on the first matching row adds a note that the existing entry
                ' is deleted; the title still counts as a duplicate.
                If tblDT.Rows(0).Item(1) = 9 Then
                    '消されているよと追加
                    strItemName &= vbCrLf & "(重複対象側は削除されています)"
                End If
                Call GP_AppendMessage(strErrMSG, strCellData & strItemName)
            End If

            intDataBaseIndex += 1
        Loop

        ' tblDT stays Nothing when the loop ran no query.
        If tblDT IsNot Nothing Then
            tblDT.Clear()
            tblDT.Reset()
        End If

        If strErrMSG.Length Then
            Call MessageBox2.DialogShow(Me, strErrMSG, _
                                        "シンプルなパスワード管理ツール２", _
                                        MessageBoxButtons.OK, _
                                        MessageBoxIcon.Error, _
                                        MessageBoxDefaultButton.Button1)
            Exit Function
        End If

        Return True
    End Function


    'ACCOUNT2一件追加用SQL作成処理
    '処理終了時の戻り値：なし
    Private Sub GP_EditInsertSQLA(ByVal intTourokuNo As Integer, _
                                  ByVal objAccItem As g_typAccount2, _
                                  ByRef tblSQL() As String)
        ' Builds one INSERT for ACCOUNT2 by appending values to the prefix g_strSQL_BaseIA. The
        ' values are positional, so their order here must match the column list in that prefix.
        ' Text goes through FP_EditSQLString, and both passwords are first passed through
        ' FP_GetEncordedString. Dates go through FP_EditSQLDate2, and Boolean fields become 1 or
        ' 0.
        Dim strNow As String

        ' The current time as a #...# date literal, written twice right after the prefix. Now is
        ' read on each call, so records built across a second boundary get different stamps.
        strNow = "#" & Now.ToString("yyyy-MM-dd HH:mm:ss") & "#"

        'ACCOUNT2のSQL作成
        Dim strOneSQL As String
        '固定部分
        strOneSQL = g_strSQL_BaseIA & "," & strNow & _
                    "," & strNow

        '登録連No
        strOneSQL &= "," & intTourokuNo.ToString
        '分類№
        strOneSQL &= "," & objAccItem.JenreNo.ToString
        '表示順№
        strOneSQL &= "," & objAccItem.OrderNo.ToString

        'Title
        strOneSQL &= "," & FP_EditSQLString(objAccItem.Title)

        'Url
        strOneSQL &= "," & FP_EditSQLString(objAccItem.Url(0)) & _
                     "," & FP_EditSQLString(objAccItem.Url(1))

        'アカウント種別1-4、そしてアカウント
        strOneSQL &= "," & objAccItem.AccId(0).AccSyu.ToString & _
                     "," & FP_EditSQLString(objAccItem.AccId(0).AccId) & _
                     "," & objAccItem.AccId(1).AccSyu.ToString & _
                     "," & FP_EditSQLString(objAccItem.AccId(1).AccId) & _
                     "," & objAccItem.AccId(2).AccSyu.ToString & _
                     "," & FP_EditSQLString(objAccItem.AccId(2).AccId) & _
                     "," & objAccItem.AccId(3).AccSyu.ToString & _
                     "," & FP_EditSQLString(objAccItem.AccId(3).AccId) & _
                     "," & FP_EditSQLString(FP_GetEncordedString(objAccItem.Password(0))) & _
                     "," & FP_EditSQLString(objAccItem.EMail) & _
                     "," & FP_EditSQLDate2(objAccItem.ChangeYmd(0)) & _
                     "," & FP_EditSQLString(FP_GetEncordedString(objAccItem.Password(1))) & _
                     "," & FP_EditSQLDate2(objAccItem.ChangeYmd(1)) & _
                     "," & FP_EditSQLDate2(objAccItem.NextChange) & _
                     "," & IIf(objAccItem.LocalAccount, "1", "0") & _
                     "," & IIf(objAccItem.EntryNaiyo(0), "1", "0") & _
                     "," & IIf(objAccItem.EntryNaiyo(1), "1", "0") & _
                     "," & IIf(objAccItem.EntryNaiyo(2), "1", "0") & _
                     "," & IIf(objAccItem.EntryNaiyo(3), "1", "0") & _
                     "," & IIf(objAccItem.EntryNaiyo(4), "1", "0") & _
                     "," & IIf(objAccItem.EntryNaiyo(5), "1", "0") & _
                     "," & objAccItem.PwInterval.ToString & _
                     "," & objAccItem.PwKetasuMin.ToString & _
                     "," & objAccItem.PwKetasuMax.ToString & _
                     "," & objAccItem.PwDiff.ToString & _
                     "," & FP_EditSQLString(objAccItem.PwKigou) & _
                     "," & IIf(objAccItem.ClosePwCopy, "1", "0") & _
                     "," & IIf(objAccItem.NoMaskMemo, "1", "0") & _
                     "," & FP_EditSQLString(objAccItem.Memo) & ");"

        'SQLテーブルに登録
        Call GP_AppendSQL(strOneSQL, tblSQL)
    End Sub

    'IDX_JENRE2一件追加用SQL作成処理
    '処理終了時の戻り値：なし
    Private Sub GP_EditInsertSQLJ(ByVal intTourokuNo As Integer, _
                                  ByVal intJenreNo As Integer, _
                                  ByRef tblSQL() As String)
        ' Builds the IDX_JENRE2 row for entry number intTourokuNo and its category. It has the
        ' same two timestamps as the ACCOUNT2 row and a trailing literal 1 after the category
        ' number.
        Dim strNow As String

        strNow = "#" & Now.ToString("yyyy-MM-dd HH:mm:ss") & "#"

        Dim strOneSQL As String

        strOneSQL = g_strSQL_BaseII & "," & strNow & _
                    "," & strNow
        strOneSQL &= "," & intTourokuNo.ToString
        strOneSQL &= "," & intJenreNo.ToString
        strOneSQL &= ",1);"

        'SQLテーブルに登録
        Call GP_AppendSQL(strOneSQL, tblSQL)
    End Sub

    '台帳更新成功フラグの取得
    Friend ReadOnly Property prpSuccessProc() As Boolean
        Get
            ' Read by the caller after the dialog closes; True only when an import completed
            ' during this showing.
            Return g_swSuccessProc
        End Get
    End Property

End Class
