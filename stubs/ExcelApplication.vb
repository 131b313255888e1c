'------------------------------------------------------------------------------
' Stand-in (non-Windows builds only): Microsoft Excel's "Excel.Application",
' made by CreateObject through its ProgId. Excel is not available here; the
' workbooks are read and written for real through ClosedXML (.xlsx/.xlsm/.xltx).
' Excel's own window is not rebuilt: when the program hands a workbook to the
' user (Visible = True), it is saved as an .xlsx file in the temporary folder
' and that path is written to standard output.
' Only the members that the program calls are provided.
'------------------------------------------------------------------------------
Imports System.Runtime.InteropServices
Imports ClosedXML.Excel

Namespace Excel

    <ProgId("Excel.Application")>
    Public Class Application
        Private g_blnVisible As Boolean = False
        Public Property DisplayAlerts As Boolean = True
        Public Property ScreenUpdating As Boolean = True
        Public ReadOnly Property Workbooks As New Workbooks

        ''' <summary>True で開いているブックを利用者に渡す(一時フォルダへ保存してパスを出力)。</summary>
        Public Property Visible As Boolean
            Get
                Return g_blnVisible
            End Get
            Set(value As Boolean)
                g_blnVisible = value
                If Not value Then Exit Property
                For Each objBook As Workbook In Workbooks
                    Dim strPath As String = IO.Path.Combine(IO.Path.GetTempPath(), objBook.Name & ".xlsx")
                    objBook.g_objBook.SaveAs(strPath)
                    Console.WriteLine(strPath)
                Next
            End Set
        End Property

        Public Sub Quit()
            For Each objBook As Workbook In Workbooks.ToArray()
                objBook.Close(False)
            Next
        End Sub
    End Class

    Public Class Workbooks
        Inherits List(Of Workbook)

        Public Function Open(ByVal Filename As String, Optional ByVal UpdateLinks As Object = Nothing,
                             Optional ByVal [ReadOnly] As Object = Nothing) As Workbook
            If IO.Path.GetExtension(Filename).ToLowerInvariant() = ".xls" Then
                Throw New NotSupportedException("Excel 97-2003 形式(.xls)のファイルは読み込めません。.xlsx 形式で保存し直して下さい。")
            End If
            ' UpdateLinks and ReadOnly are ignored, unlike Excel. The file is only read into
            ' memory, and nothing is written back to it.
            Return FP_Add(New XLWorkbook(Filename), IO.Path.GetFileNameWithoutExtension(Filename))
        End Function

        ''' <summary>テンプレートから新しいブックを作る(名前はテンプレート名＋連番)。</summary>
        Public Function Add(ByVal Template As String) As Workbook
            Return FP_Add(New XLWorkbook(Template), IO.Path.GetFileNameWithoutExtension(Template) & (Count + 1).ToString)
        End Function

        Private Function FP_Add(ByVal objBook As XLWorkbook, ByVal strName As String) As Workbook
            Dim objWorkbook As New Workbook(Me, objBook, strName)
            MyBase.Add(objWorkbook)
            Return objWorkbook
        End Function
    End Class

    Public Class Workbook
        Private g_objOwner As Workbooks
        Friend g_objBook As XLWorkbook
        Public ReadOnly Property Name As String

        Friend Sub New(ByVal objOwner As Workbooks, ByVal objBook As XLWorkbook, ByVal strName As String)
            g_objOwner = objOwner
            g_objBook = objBook
            Name = strName
        End Sub

        ''' <summary>番号(1 から)かシート名で取得する。</summary>
        Public Function Worksheets(ByVal Index As Object) As Worksheet
            If TypeOf Index Is String Then Return New Worksheet(g_objBook.Worksheet(CStr(Index)))
            Return New Worksheet(g_objBook.Worksheet(CInt(Index)))
        End Function

        Public Sub Close(Optional ByVal SaveChanges As Object = Nothing)
            ' SaveChanges is ignored, and nothing is ever saved to the source file, whereas Excel
            ' writes the workbook back when SaveChanges is True.
            g_objBook.Dispose()
            g_objOwner.Remove(Me)
        End Sub
    End Class

    Public Class Worksheet
        Friend g_objSheet As IXLWorksheet

        Friend Sub New(ByVal objSheet As IXLWorksheet)
            g_objSheet = objSheet
        End Sub

        Public ReadOnly Property Rows As New Rows
        Public ReadOnly Property PageSetup As New PageSetup(Me)

        ''' <summary>ClosedXML は絞り込みで隠れた行も読むので、絞り込みは無いものとして扱う。</summary>
        Public ReadOnly Property FilterMode As Boolean = False

        Public Sub ShowAllData()
        End Sub

        Public Function Cells(ByVal RowIndex As Integer, ByVal ColumnIndex As Integer) As Range
            Return New Range(Me, RowIndex, ColumnIndex, RowIndex, ColumnIndex)
        End Function

        ''' <summary>アドレス("$C$10" など)か、左上と右下のセル。</summary>
        Public Function Range(ByVal Cell1 As Object, Optional ByVal Cell2 As Object = Nothing) As Range
            Dim rngFirst As Range = If(TypeOf Cell1 Is Range, CType(Cell1, Range), FP_FromAddress(CStr(Cell1)))
            Dim rngLast As Range = If(Cell2 Is Nothing, rngFirst, CType(Cell2, Range))
            Return New Range(Me, rngFirst.Row, rngFirst.Column, rngLast.Row, rngLast.Column)
        End Function

        Private Function FP_FromAddress(ByVal strAddress As String) As Range
            Dim objAddress As IXLAddress = g_objSheet.Cell(strAddress.Replace("$", "")).Address
            Return Cells(objAddress.RowNumber, objAddress.ColumnNumber)
        End Function
    End Class

    Public Class Rows
        Public ReadOnly Property Count As Integer = XLHelper.MaxRowNumber
    End Class

    Public Class PageSetup
        Private g_objSheet As Worksheet

        Friend Sub New(ByVal objSheet As Worksheet)
            g_objSheet = objSheet
        End Sub

        Public WriteOnly Property RightHeader As String
            Set(value As String)
                ' AddText appends to any text already in the right header, whereas assigning
                ' Excel's RightHeader replaces it.
                g_objSheet.g_objSheet.PageSetup.Header.Right.AddText(value)
            End Set
        End Property
    End Class

    Public Class Range
        Private g_objSheet As Worksheet
        Public ReadOnly Property Row As Integer
        Public ReadOnly Property Column As Integer
        Private g_intLastRow As Integer
        Private g_intLastColumn As Integer

        Friend Sub New(ByVal objSheet As Worksheet, ByVal intRow As Integer, ByVal intColumn As Integer,
                       ByVal intLastRow As Integer, ByVal intLastColumn As Integer)
            g_objSheet = objSheet
            Row = intRow
            Column = intColumn
            g_intLastRow = intLastRow
            g_intLastColumn = intLastColumn
        End Sub

        ''' <summary>左上のセルの値(空白は Nothing、数値は Double)。設定は２次元配列か単一の値。</summary>
        Public Property Value As Object
            Get
                Dim objValue As XLCellValue = g_objSheet.g_objSheet.Cell(Row, Column).Value
                Select Case objValue.Type
                    Case XLDataType.Blank : Return Nothing
                    Case XLDataType.Number : Return objValue.GetNumber()
                    Case XLDataType.Boolean : Return objValue.GetBoolean()
                    Case XLDataType.DateTime : Return objValue.GetDateTime()
                    ' Error cells come back as their text, whereas Excel returns an error value.
                    Case Else : Return objValue.ToString()
                End Select
            End Get
            Set(value As Object)
                Dim tblValue As Array = TryCast(value, Array)
                For intRow As Integer = Row To g_intLastRow
                    For intCol As Integer = Column To g_intLastColumn
                        Dim objItem As Object = If(tblValue Is Nothing, value,
                            tblValue.GetValue(intRow - Row + tblValue.GetLowerBound(0), intCol - Column + tblValue.GetLowerBound(1)))
                        GP_SetCell(g_objSheet.g_objSheet.Cell(intRow, intCol), objItem)
                    Next
                Next
            End Set
        End Property

        Private Shared Sub GP_SetCell(ByVal objCell As IXLCell, ByVal objItem As Object)
            If objItem Is Nothing OrElse TypeOf objItem Is DBNull Then
                objCell.Value = Blank.Value
            ElseIf TypeOf objItem Is String Then
                objCell.Value = CStr(objItem)
            ElseIf TypeOf objItem Is Date Then
                objCell.Value = CDate(objItem)
                objCell.Style.DateFormat.Format = "yyyy/mm/dd"
            ElseIf TypeOf objItem Is Boolean Then
                objCell.Value = CBool(objItem)
            Else
                objCell.Value = Convert.ToDouble(objItem)
            End If
        End Sub

        ''' <summary>xlUp(-4162)：この列でこのセルから上にある最後の空白でないセル(無ければ１行目)。</summary>
        Public Function [End](ByVal Direction As Integer) As Range
            ' Direction is not read, so every direction searches upward. A non-blank starting cell
            ' is returned as itself, whereas Excel's End(xlUp) always moves up from the starting
            ' cell.
            Dim intRow As Integer = 1
            Dim objLast As IXLCell = g_objSheet.g_objSheet.Column(Column).CellsUsed().Where(Function(c) c.Address.RowNumber <= Row).LastOrDefault()
            If objLast IsNot Nothing Then intRow = objLast.Address.RowNumber
            Return New Range(g_objSheet, intRow, Column, intRow, Column)
        End Function
    End Class

End Namespace
