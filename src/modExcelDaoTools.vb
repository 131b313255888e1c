' Works with DAO and Excel through late binding: objects are created from their ProgIDs, and every
' member call on them is resolved at run time. A caller opens a workbook with FP_GetWorkbook,
' picks a sheet with FP_GetWorksheet, may stop screen updating, and reads cells with the text and
' date helpers. It then finishes with GP_SuspendExcelProc, which either hands the book to the user
' or closes Excel, optionally releasing the COM references. Failures come back as False, along
' with a message box or an error text for the caller. The date helpers convert between cell values
' and database dates, and a blank is treated as Date.MinValue.
Imports System.Runtime.InteropServices

''' <summary>
''' DAO(MDB作成)と Excel(取込み・出力)を遅延バインディングで扱う共通処理。
''' </summary>
Friend Module modExcelDaoTools

    Private Const g_cnsTitle As String = "シンプルなパスワード管理ツール２"

    '◆DAO DataTypeEnum
    Friend Enum DaoDataTypeEnum
        dbBoolean = 1
        dbByte = 2
        dbInteger = 3
        dbLong = 4
        dbSingle = 6
        dbDouble = 7
        dbDate = 8
        dbText = 10
        dbMemo = 12
    End Enum

    '◆DAO FieldAttributeEnum
    Friend Enum DaoFieldAttributeEnum
        ''' <summary>
        ''' Value of DAO's auto-increment field attribute.
        ''' </summary>
        dbAutoIncrField = 16
    End Enum

    ''' <summary>DAO の DBEngine を作成する。失敗時はメッセージを表示する。</summary>
    Friend Function FP_GetDaoDBEngine(ByVal strMDBFilename As String, ByRef objDBEngine As Object) As Boolean
        Try
            ' Any failure to create the engine is caught here and turned into a message and a
            ' False return.
            objDBEngine = CreateObject("DAO.DBEngine.120")
            Return True
        Catch ex As Exception
            ' The box has no owner, so it is centered on the screen, and the database file name is
            ' added for context.
            MessageBox2.DialogShow(Nothing, "データベースエンジン(DAO)が利用できません。" & vbCrLf & ex.Message & vbCrLf & strMDBFilename,
                                   g_cnsTitle, MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
            Return False
        End Try
    End Function

    ''' <summary>COMオブジェクトなら解放する。変数は Nothing にする。</summary>
    Friend Sub GP_ReleaseComObject(ByRef objCom As Object)
        ' Only real COM objects are released, but the variable is cleared in every case.
        If objCom IsNot Nothing AndAlso Marshal.IsComObject(objCom) Then Marshal.ReleaseComObject(objCom)
        objCom = Nothing
    End Sub

    ''' <summary>
    ''' Excel を起動してブックを開く(blnReadOnly)か、テンプレートから新規に作る。
    ''' blnShowErrMsg：失敗を表示する　blnHide：Excel を表示しない　blnNoAlerts：警告を出さない
    ''' </summary>
    Friend Function FP_GetWorkbook(ByVal objOwner As Form, ByVal strPath As String, ByRef objExcelApp As Object,
                                   ByRef objWorkbook As Object, ByVal intUpdateLinks As Integer, ByVal blnReadOnly As Boolean,
                                   ByVal blnShowErrMsg As Boolean, ByVal blnHide As Boolean, ByVal blnNoAlerts As Boolean) As Boolean
        Try
            objExcelApp = CreateObject("Excel.Application")
            ' Excel is hidden only on request, and turning DisplayAlerts off suppresses Excel's
            ' prompts.
            objExcelApp.Visible = Not blnHide
            objExcelApp.DisplayAlerts = Not blnNoAlerts
            If blnReadOnly Then
                ' A read-only open passes intUpdateLinks as UpdateLinks and True as ReadOnly.
                objWorkbook = objExcelApp.Workbooks.Open(strPath, intUpdateLinks, True)
            Else
                ' Otherwise strPath serves as a template, and Workbooks.Add creates a new unsaved
                ' book from it.
                objWorkbook = objExcelApp.Workbooks.Add(strPath)
            End If
            Return True
        Catch ex As Exception
            ' On any failure a started Excel is quit and its reference released, so no hidden
            ' instance is left running.
            If objExcelApp IsNot Nothing Then objExcelApp.Quit()
            GP_ReleaseComObject(objExcelApp)
            If blnShowErrMsg Then
                MessageBox2.DialogShow(objOwner, "Excelファイルが開けません。" & vbCrLf & ex.Message & vbCrLf & strPath,
                                       g_cnsTitle, MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
            End If
            Return False
        End Try
    End Function

    ''' <summary>シートを名前で(名前が空なら番号で)取得する。</summary>
    Friend Function FP_GetWorksheet(ByVal objWorkbook As Object, ByRef objSheet As Object, ByVal strName As String,
                                    ByRef strErrMsg As String, ByVal intIndex As Integer) As Boolean
        Try
            If strName.Length = 0 Then
                ' Worksheet indexes are 1-based in Excel, so intIndex 1 is the first sheet.
                objSheet = objWorkbook.Worksheets(intIndex)
            Else
                objSheet = objWorkbook.Worksheets(strName)
            End If
            Return True
        Catch ex As Exception
            ' Errors go into strErrMsg rather than a message box, leaving it to the caller to show
            ' them.
            strErrMsg = "Excelワークシートの取得に失敗しました。" & vbCrLf & ex.Message
            Return False
        End Try
    End Function

    Friend Sub GP_ExcelStopScreenUpdate(ByVal objExcelApp As Object)
        ' Updating is turned back on only by GP_SuspendExcelProc when the book is shown; on the
        ' close path Excel quits with it still off.
        objExcelApp.ScreenUpdating = False
    End Sub

    ''' <summary>blnShow：ブックを利用者に見せる　それ以外は保存せずに閉じて終了する。</summary>
    Friend Sub GP_SuspendExcelProc(ByVal objExcelApp As Object, ByVal objWorkbook As Object,
                                   ByVal blnShow As Boolean, ByVal blnRelease As Boolean)
        If blnShow Then
            objExcelApp.ScreenUpdating = True
            objExcelApp.Visible = True
        Else
            ' Close(False) discards changes without a save prompt.
            objWorkbook.Close(False)
            objExcelApp.Quit()
        End If
        ' Release is optional, so a caller can keep the references after showing the book.
        If blnRelease Then
            GP_ReleaseComObject(objWorkbook)
            GP_ReleaseComObject(objExcelApp)
        End If
    End Sub

    Friend Function FP_GetTextFromCell(ByVal objCell As Object) As String
        ' Reads the cell's Value rather than its displayed text, trimmed, with Nothing or DBNull
        ' as "".
        Return FP_GetTextFromField(objCell.Value)
    End Function

    ''' <summary>セルが日付なら dteOut に入れて True。空白は blnAllowBlank のとき Date.MinValue で True。</summary>
    Friend Function FP_CheckCellDate(ByVal objCell As Object, ByRef dteOut As Date, ByVal blnAllowBlank As Boolean) As Boolean
        Dim objValue As Object = objCell.Value
        dteOut = Date.MinValue
        ' A blank or whitespace-only cell returns blnAllowBlank, leaving dteOut as Date.MinValue.
        If FP_GetTextFromField(objValue).Length = 0 Then Return blnAllowBlank
        If TypeOf objValue Is Date Then
            dteOut = CDate(objValue)
        ElseIf TypeOf objValue Is Double Then
            ' A Double is read as an OLE Automation date serial, which is how Excel stores dates.
            dteOut = Date.FromOADate(CDbl(objValue))
        ElseIf Not Date.TryParse(objValue.ToString, dteOut) Then
            Return False
        End If
        ' The time of day is dropped, so only the date part is returned.
        dteOut = dteOut.Date
        Return True
    End Function

    ''' <summary>データベースの日付をセルの値にする(日付でなければ空白)。</summary>
    Friend Function FP_SetCellDate(ByVal objValue As Object) As Object
        Dim dteWork As Date
        ' Values that are not dates, or that fall on or before FP_GetTextDate's cutoff, become an
        ' empty cell.
        If FP_GetTextDate(objValue, dteWork).Length = 0 Then Return ""
        Return dteWork
    End Function

End Module
