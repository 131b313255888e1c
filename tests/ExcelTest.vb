' Round-trips account entries through an Excel workbook. Entries inserted with FP_EntryInsertSQL
' are exported by dlgExportExcel to a fixed workbook in the temp folder, read back by
' dlgImportExcel, and checked with FP_GetAccountValue. A second test edits a header cell with
' ClosedXML to show that a changed layout is refused. FP_AnswerDialogs answers the dialogs with
' OK, and g_lstDialogText supplies their text for failure messages and for the refusal check.
Imports ClosedXML.Excel

''' <summary>Excel への出力(dlgExportExcel)と取込み(dlgImportExcel)。</summary>
Public Class ExcelTest

    Private Function FP_ExportBook() As String
        Dim strBook As String = IO.Path.Combine(IO.Path.GetTempPath(), "WinSimplePasswordManager21.xlsx")
        ' Deleting the file first makes the Exists assertion prove that this export wrote it.
        IO.File.Delete(strBook)
        Using tmr = FP_AnswerDialogs("OK"), dlg As New dlgExportExcel
            dlg.GP_ExportToExcel()
        End Using
        Assert.True(IO.File.Exists(strBook), String.Join(vbLf, g_lstDialogText))
        Return strBook
    End Function

    <Fact>
    Public Sub ExportedWorkbook_ImportsAgainWithTitleIdsAndPassword()
        FP_SetupNewDatabase()
        For intNo As Integer = 1 To 2
            Dim objItem As g_typAccount2 = FP_NewItem(intNo, "pw#" & intNo.ToString)
            objItem.EMail = "bob@example.online"
            Assert.True(g_objClsOleDbIo.ExecuteSQL2OLE(FP_EntryInsertSQL(objItem)))
        Next
        Dim strBook As String = FP_ExportBook()
        Using tmr = FP_AnswerDialogs("OK"), dlg As New dlgImportExcel
            dlg.GP_ImportToExcel(strBook, True)
            Assert.True(dlg.prpSuccessProc, String.Join(vbLf, g_lstDialogText))
        End Using
        Dim objRead As g_typAccount2 = Nothing
        Assert.True(FP_GetAccountValue(2, "", objRead))
        Assert.Equal("Site2", objRead.Title)
        Assert.Equal("bob", objRead.AccId(0).AccId)
        Assert.Equal(0, objRead.AccId(0).AccSyu)
        Assert.Equal("pw#2", objRead.Password(0))
        Assert.Equal("bob@example.online", objRead.EMail)
        Assert.Equal("line1" & vbCrLf & "line2", objRead.Memo)
    End Sub

    <Fact>
    Public Sub WorkbookWithOtherHeader_IsRefusedNamingTheColumn()
        FP_SetupNewDatabase()
        Assert.True(g_objClsOleDbIo.ExecuteSQL2OLE(FP_EntryInsertSQL(FP_NewItem(1, "pw"))))
        Dim strBook As String = FP_ExportBook()
        Using wb As New XLWorkbook(strBook)
            ' Cell (2,3) is the third header column. Replacing its text makes the import reject
            ' the layout and name column 3 in its message.
            wb.Worksheet(1).Cell(2, 3).Value = "タイトル"
            wb.Save()
        End Using
        Using tmr = FP_AnswerDialogs("OK"), dlg As New dlgImportExcel
            dlg.GP_ImportToExcel(strBook, False)
            Assert.False(dlg.prpSuccessProc)
        End Using
        Assert.Contains(g_lstDialogText, Function(s) s.Contains("指定レイアウトではありません。(3)"))
    End Sub

End Class
