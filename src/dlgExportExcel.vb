' Reads account rows from the ACCOUNT2 table through g_objClsOleDbIo, turns some columns into
' display text or Excel dates, and writes the rows into the first worksheet of a workbook opened
' from a template file in the application folder. The OK button starts this through GP_OK_Click
' and then closes the form. Both buttons first ask clsOmitDoubleClick2, which the constructor
' creates, whether the click should be ignored. The caller sets prpIncDeleted before the export to
' decide whether rows with TOUROKU_KBN 9 are included.
Option Explicit On
Option Infer On

Friend Class dlgExportExcel
    '雛形ファイル名
    Private Const g_cnsExcelTemplate As String = "WinSimplePasswordManager2.xltx"

    Private g_objOmitDoubleClick As clsOmitDoubleClick2
    ''' <summary>
    ''' Both button handlers act only when this is True. It is passed with the form to the
    ''' clsOmitDoubleClick2 constructor.
    ''' </summary>
    Private g_blnEnabledODC As Boolean = False

    ''' <summary>
    ''' When False, the query adds WHERE [TOUROKU_KBN]&lt;&gt;9, which leaves out those rows.
    ''' </summary>
    Private g_blnIncDeleted As Boolean = False

    'フォームの初期化
    '
    Friend Sub New()

        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化を追加します。
        If Me.DesignMode = False Then
            ' The helper object and the DPI resizing are set up only at run time, not in the
            ' designer.
            g_objOmitDoubleClick = New clsOmitDoubleClick2(Me, True, g_blnEnabledODC)
            Call GP_AdjustFormSizeByDpi3(Me)
        End If

    End Sub

    'フォームのアクティベーション
    '
    Private Sub Form_Activated _
        (sender As Object, e As EventArgs) Handles Me.Activated

        My.Application.TargetForm = Me

    End Sub

    Private Sub Form_Load _
        (sender As Object, e As EventArgs) Handles Me.Load

        Panel1.Visible = False

    End Sub

    Private Sub Form_Shown _
        (sender As Object, e As EventArgs) Handles Me.Shown

        Panel1.Visible = True
        Activate()

        ' The double-click helper is told here that the form is now on screen.
        g_objOmitDoubleClick.Shown = True

    End Sub

    '閉じるボタンがクリックされた場合
    '
    Private Sub BTN_CANCEL_Click _
        (sender As Object, e As EventArgs) Handles BTN_CANCEL.Click

        If (g_blnEnabledODC = True) Then
            ' A True result means the click is ignored; the form closes only on a False result.
            If g_objOmitDoubleClick.CheckDoubleClick(True) = True Then
            Else
                Me.Close()                              'フォームを閉じる
            End If
        End If

    End Sub

    '処理開始ボタンがクリックされた時
    '
    Private Sub BTN_OK_Click _
        (sender As Object, e As EventArgs) Handles BTN_OK.Click

        If (g_blnEnabledODC = True) Then
            If g_objOmitDoubleClick.CheckDoubleClick(False) = True Then
            Else
                Call GP_OK_Click()

                Me.Close()                              'フォームを閉じる
            End If
        End If

    End Sub

    'OKがクリックされた時
    '
    Private Sub GP_OK_Click()

        ' The form is disabled during the export so that it takes no input while Excel is being
        ' filled.
        Me.Enabled = False

        'エクセルへ出力
        '
        Call GP_ExportToExcel()

        Me.Enabled = True

    End Sub

    'エクセルに書き込み
    '
    Friend Sub GP_ExportToExcel()

        '表示用データテーブルからアカウント情報を取得する
        '
        Dim l_tblReadData As DataTable = Nothing
        Dim l_strMSG As String = String.Empty
        ' The order of these 35 selected items sets the indexes in the Select Case below and the
        ' worksheet columns, from index 0 ORDER_NO (column A) to index 34 TOUROKU_KBN (column AI).
        Dim l_strSELECT As String = "SELECT [ORDER_NO]"

        l_strSELECT += ",[JENRE_NO]"
        l_strSELECT += ",[TITLE]"
        l_strSELECT += ",[URL]"
        l_strSELECT += ",[URL2]"
        l_strSELECT += ",[ACC_SYU1]"
        l_strSELECT += ",[ACC_ID1]"
        l_strSELECT += ",[ACC_SYU2]"
        l_strSELECT += ",[ACC_ID2]"
        l_strSELECT += ",[ACC_SYU3]"
        l_strSELECT += ",[ACC_ID3]"
        l_strSELECT += ",[PASSWORD]"
        l_strSELECT += ",[CHANGE_DATE]"
        l_strSELECT += ",[NEXT_CHANGE]"
        l_strSELECT += ",[EMAIL]"
        l_strSELECT += ",[PASSWORD_P]"
        l_strSELECT += ",[CHANGE_DATE_P]"
        ' This empty literal keeps index 17 (column Q) as a blank column.
        l_strSELECT += ",''"                     '2017/06/20
        l_strSELECT += ",[PW_INTERVAL]"
        l_strSELECT += ",[PW_KETASU]"
        l_strSELECT += ",[PW_KETASU_M]"
        l_strSELECT += ",[PW_DIFF]"
        l_strSELECT += ",[PW_KIGOU]"
        l_strSELECT += ",[MEMO]"
        l_strSELECT += ",[ENTRY_NO]"
        ' Each of the six flags becomes '○' when it is nonzero and an empty string when it is
        ' zero. These are indexes 25 to 30, which are worksheet columns Z to AE.
        l_strSELECT += ",IIf([ENTRY_NAIYO1]<>0,'○','')"
        l_strSELECT += ",IIf([ENTRY_NAIYO2]<>0,'○','')"
        l_strSELECT += ",IIf([ENTRY_NAIYO3]<>0,'○','')"
        l_strSELECT += ",IIf([ENTRY_NAIYO4]<>0,'○','')"
        l_strSELECT += ",IIf([ENTRY_NAIYO5]<>0,'○','')"
        l_strSELECT += ",IIf([ENTRY_NAIYO6]<>0,'○','')"
        l_strSELECT += ",[CLOSE_PWCOPY]"
        l_strSELECT += ",[NO_MASK_MEMO]"
        l_strSELECT += ",[LOCAL_ACCOUNT]"   'ユーザー管理
        l_strSELECT += ",[TOUROKU_KBN]"
        l_strSELECT += " FROM [ACCOUNT2]"

        If g_blnIncDeleted = False Then
            l_strSELECT += " WHERE [TOUROKU_KBN]<>9"
        End If

        ' Rows are sorted by ORDER_NO, then by ENTRY_NO, and reach the sheet in that order.
        l_strSELECT += " ORDER BY [ORDER_NO],[ENTRY_NO];"

        ' If the query fails, the helper's fatal error message is shown and Excel is never
        ' started.
        If g_objClsOleDbIo.GetDataTableOLE(l_strSELECT, l_tblReadData, "ExcelDeOshigoto_TABLE1") = False Then

            'FatalError
            '
            Call MessageBox2.DialogShow(Me,
                                        g_objClsOleDbIo.prpFatalErrMSG,
                                        "シンプルなパスワード管理ツール２",
                                        MessageBoxButtons.OK,
                                        MessageBoxIcon.Error,
                                        MessageBoxDefaultButton.Button1)

            Exit Sub

        End If

        ' An empty result shows a message and ends the method before any workbook is opened.
        If l_tblReadData.Rows.Count = 0 Then
            l_strMSG = "有効なアカウント情報の登録がありません。"

            Call MessageBox2.DialogShow(Me,
                                        l_strMSG,
                                        "シンプルなパスワード管理ツール２",
                                        MessageBoxButtons.OK,
                                        MessageBoxIcon.Error,
                                        MessageBoxDefaultButton.Button1)

            Exit Sub

        Else
            'エクセルに渡すデータの配列を作る
            '
            Dim l_iCnt As Integer
            Dim l_iRowMax As Integer = l_tblReadData.Rows.Count - 1
            ' Holds one 35-element array for each row; it is copied into the 2-D array l_Value2
            ' further down.
            Dim l_aryMoto(0 To l_iRowMax)
            Dim l_aryStr() As Object

            For l_iCnt = 0 To l_iRowMax
                ' ReDim gives each row a new array, and Clone stores a separate copy, so the rows
                ' never share one array.
                ReDim l_aryStr(0 To 34)
                Dim l_iCol As Integer
                For l_iCol = 0 To 34

                    Select Case l_iCol
                        Case 1
                            'ジャンル名称
                            l_aryStr(l_iCol) = FP_GetJenreText(CInt(l_tblReadData.Rows(l_iCnt).Item(l_iCol)), 9999)

                        ' Indexes 5, 7 and 9 are the three ACC_SYU columns; each number is
                        ' replaced by its text from FP_IDsyuText.
                        Case 5, 7, 9
                            'ユーザーID種別名称
                            l_aryStr(l_iCol) = FP_IDsyuText(CInt(l_tblReadData.Rows(l_iCnt).Item(l_iCol)))

                        ' Index 11 is PASSWORD and index 15 is PASSWORD_P.
                        Case 11, 15
                            'デコードすべきもの
                            l_aryStr(l_iCol) = FP_GetDecordedString(CStr(l_tblReadData.Rows(l_iCnt).Item(l_iCol)))

                        ' Indexes 12, 13 and 16 are CHANGE_DATE, NEXT_CHANGE and CHANGE_DATE_P.
                        Case 12, 13, 16
                            'Excel書式の日付
                            l_aryStr(l_iCol) = FP_SetCellDate(l_tblReadData.Rows(l_iCnt).Item(l_iCol))

                        ' Excel uses LF alone as the line break inside a cell, so CRLF pairs in
                        ' MEMO are changed to LF.
                        Case 23
                            '備考
                            l_aryStr(l_iCol) = l_tblReadData.Rows(l_iCnt).Item(l_iCol).ToString.Replace(vbCrLf, vbLf)

                        Case Else
                            l_aryStr(l_iCol) = l_tblReadData.Rows(l_iCnt).Item(l_iCol)

                    End Select

                Next l_iCol

                l_aryMoto(l_iCnt) = l_aryStr.Clone
            Next l_iCnt

            'データセットのテーブルをクリアー
            '
            If l_tblReadData Is Nothing = False Then
                ' The rows are now held in l_aryMoto, so the table's contents are no longer
                ' needed.
                l_tblReadData.Clear()
                l_tblReadData.Reset()
            End If

            '転記用の二次元配列
            '
            Dim l_Value2(0 To l_iRowMax, 0 To 34) As Object
            Dim l_jCnt As Integer

            For l_iCnt = 0 To l_iRowMax
                For l_jCnt = 0 To 34
                    l_Value2(l_iCnt, l_jCnt) = l_aryMoto(l_iCnt)(l_jCnt)
                Next l_jCnt
            Next l_iCnt

            'エクセル関連一時オブジェクト初期化
            '
            Dim l_objExcelAppTMP As Object = Nothing
            Dim l_objWorkbookTMP As Object = Nothing
            Dim l_strExcelFilePath As String = System.IO.Path.Combine(FP_GET_AppPath(), g_cnsExcelTemplate)

            'エクセルを起動
            '
            If FP_GetWorkbook(Me, l_strExcelFilePath, l_objExcelAppTMP, l_objWorkbookTMP, 0, False, True, True, True) = True Then
                Call GP_ExcelStopScreenUpdate(l_objExcelAppTMP)

                'ここからエクセル操作
                '

                '上段に凡例を表示
                '
                Const l_iRowOffset As Integer = 26
                Dim l_objWorksheetTMP As Object
                Dim l_objCells As Object

                ' Data starts at row 3, so the last row is l_iRowMax+3. For example, 10 records
                ' give l_iRowMax 9 and rows 3 to 12.
                Dim l_iCntTMP As Integer = l_iRowMax + 3      '2017/06/21

                Try
                    l_objWorksheetTMP = l_objWorkbookTMP.Worksheets(1)

                    For l_iCnt = 0 To 5
                        ' The six g_tblSightNaiyou entries go into row 2, columns 26 to 31 (Z to
                        ' AE), above the '○' columns.
                        l_objCells = l_objWorksheetTMP.Cells(2, l_iCnt + l_iRowOffset)
                        l_objCells.Value = g_tblSightNaiyou(l_iCnt)
                    Next l_iCnt

                    ' One assignment to the range from A3 to column 35 of the last row writes all
                    ' rows at once. The date and time of the export go into the page's right
                    ' header.
                    With l_objWorksheetTMP

                        '一括代入
                        '
                        .Range(.Cells(3, 1), .Cells(l_iCntTMP, 35)).Value = l_Value2

                        'ヘッダーの設定
                        '
                        .PageSetup.RightHeader = Now.ToString
                    End With

                    l_objWorksheetTMP = Nothing

                Catch ex As Exception
                    l_strMSG = "Excelワークシートの取得に失敗しました。"
                    l_strMSG += vbCrLf & ex.Message

                    Call MessageBox2.DialogShow(Me,
                                                l_strMSG,
                                                "シンプルなパスワード管理ツール２",
                                                MessageBoxButtons.OK,
                                                MessageBoxIcon.Error,
                                                MessageBoxDefaultButton.Button1)

                End Try

                ' This runs whether or not the worksheet step failed, so the Excel objects are
                ' handed off in both cases.
                Call GP_SuspendExcelProc(l_objExcelAppTMP, l_objWorkbookTMP, True, True)

            End If

        End If

    End Sub

    ''' <summary>
    ''' This is write-only and is read only by GP_ExportToExcel, so it must be set before the export
    ''' runs.
    ''' </summary>
    Friend WriteOnly Property prpIncDeleted() As Boolean
        Set(value As Boolean)
            g_blnIncDeleted = value
        End Set
    End Property

End Class
