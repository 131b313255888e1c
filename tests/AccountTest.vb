''' <summary>
''' アカウントの登録・読込み・変更SQL、使い回しパスワード、パスワード生成と変更日の計算。
''' </summary>
Public Class AccountTest

    <Fact>
    Public Sub EntrySaved_ComesBackWithItsPasswordDecoded()
        FP_SetupNewDatabase()
        ' The password mixes a non-ASCII letter, a single quote and a hash, so the round trip
        ' covers SQL quoting as well as the encoding that FP_GetAccountValue reverses.
        Assert.True(g_objClsOleDbIo.ExecuteSQL2OLE(FP_EntryInsertSQL(FP_NewItem(1, "pä55'#word"))), g_objClsOleDbIo.prpFatalErrMSG)
        Dim objRead As g_typAccount2 = Nothing
        Dim strMsg As String = ""
        Assert.True(FP_GetAccountValue(1, strMsg, objRead), strMsg)
        Assert.Equal("pä55'#word", objRead.Password(0))
        ' An unused second password comes back as an empty string, an unused second ID slot as
        ' AccSyu -1, and an unset NextChange as Date.MinValue.
        Assert.Equal("", objRead.Password(1))
        Assert.Equal("Site1", objRead.Title)
        Assert.Equal("bob", objRead.AccId(0).AccId)
        Assert.Equal(-1, objRead.AccId(1).AccSyu)
        Assert.Equal(Today, objRead.ChangeYmd(0))
        Assert.Equal(Date.MinValue, objRead.NextChange)
        Assert.Equal("line1" & vbCrLf & "line2", objRead.Memo)
        ' Entry 2 was never inserted, so the lookup returns False.
        Assert.False(FP_GetAccountValue(2, strMsg, objRead))
    End Sub

    <Fact>
    Public Sub EditUpdAccountSQL_WritesOnlyChangesAndHistoryForPasswords()
        FP_SetupNewDatabase()
        Dim objOld As g_typAccount2 = FP_NewItem(1, "old")
        Assert.True(g_objClsOleDbIo.ExecuteSQL2OLE(FP_EntryInsertSQL(objOld)))
        Dim objNew As g_typAccount2 = Nothing
        GP_CopyAccountValue(objOld, objNew)
        Dim tblSQL(-1) As String
        GP_EditUpdAccountSQL(1, objOld, objNew, tblSQL)
        ' An unmodified copy yields no statements. The later check on objOld shows that
        ' GP_CopyAccountValue gives objNew its own Password array rather than sharing objOld's.
        Assert.Empty(tblSQL)

        objNew.Password(0) = "new"
        Assert.Equal("old", objOld.Password(0))
        Threading.Thread.Sleep(1100)    '履歴のキーは秒単位の日時
        GP_EditUpdAccountSQL(1, objOld, objNew, tblSQL)
        ' A password change yields two statements, and the first leaves out the unchanged TITLE
        ' column. After they run, HISTORY2 holds the encoded old and new passwords in entry order,
        ' the old one coming from the insert.
        Assert.Equal(2, tblSQL.Length)
        Assert.DoesNotContain("[TITLE]", tblSQL(0))
        Assert.True(g_objClsOleDbIo.ExecuteSQL2OLE(tblSQL), g_objClsOleDbIo.prpFatalErrMSG)
        Dim objRead As g_typAccount2 = Nothing
        Assert.True(FP_GetAccountValue(1, "", objRead))
        Assert.Equal("new", objRead.Password(0))
        Dim dtb As DataTable = Nothing
        Assert.True(g_objClsOleDbIo.GetDataTableOLE("SELECT [PASSWORD] FROM [HISTORY2] ORDER BY [ENTRY_DATE];", dtb))
        Assert.Equal({FP_GetEncordedString("old"), FP_GetEncordedString("new")}, dtb.Rows.Cast(Of DataRow).Select(Function(r) CStr(r(0))))
    End Sub

    <Fact>
    Public Sub UpdateDupPassInfo_CountsSharedPasswordAndDropsOnDelete()
        FP_SetupNewDatabase()
        Dim strEnc As String = FP_GetEncordedString("same")
        Dim intP, intC As Integer
        Dim strMsg As String = ""
        For intNo As Integer = 1 To 2
            Dim tblSQL() As String = FP_EntryInsertSQL(FP_NewItem(intNo, "same"))
            ' Each pass adds one more entry with the same encoded password, and intC follows the
            ' number of entries: 1, then 2.
            Assert.True(FP_UpdateDupPassInfo(0, 1, "", strEnc, intP, intC, strMsg, tblSQL), strMsg)
            Assert.True(g_objClsOleDbIo.ExecuteSQL2OLE(tblSQL), g_objClsOleDbIo.prpFatalErrMSG)
            Assert.Equal(intNo, intC)
        Next

        '変更なし：SQLも追加しない
        Dim tblNone(-1) As String
        Assert.True(FP_UpdateDupPassInfo(2, 2, strEnc, strEnc, intP, intC, strMsg, tblNone))
        Assert.Empty(tblNone)
        Assert.Equal(2, intC)

        '削除
        Dim tblDel(-1) As String
        ' Going from 1 to 9 with the same password, the state the deletion uses, lowers DUP_KENSU
        ' from 2 to 1, and intP reports 1.
        Assert.True(FP_UpdateDupPassInfo(1, 9, strEnc, strEnc, intP, intC, strMsg, tblDel))
        Assert.True(g_objClsOleDbIo.ExecuteSQL2OLE(tblDel))
        Assert.Equal(1, intP)
        Dim dtb As DataTable = Nothing
        Assert.True(g_objClsOleDbIo.GetDataTableOLE("SELECT [DUP_KENSU] FROM [DUP_PASS_INFO];", dtb))
        Assert.Equal(1, CInt(dtb.Rows(0).Item(0)))
    End Sub

    <Fact>
    Public Sub MakePassword_KeepsLengthClassesAndSymbols()
        For i As Integer = 1 To 50
            ' Fifty runs guard against a lucky draw. With 9 and symbols '#$', every result is 6 to
            ' 10 characters of capitals, digits and those symbols, with at least one of each.
            Dim strPass As String = FP_MAKE_PASSWORD(6, 10, 9, "#$")
            Assert.InRange(strPass.Length, 6, 10)
            Assert.Matches("^[A-Z0-9#$]+$", strPass)
            Assert.Matches("[A-Z]", strPass)
            Assert.Matches("[0-9]", strPass)
            Assert.Matches("[#$]", strPass)
        Next
        ' FLG_CharClassID.All with no symbols gives exactly 16 letters or digits.
        ' enmPwDiff.NoUsingPassword returns an empty string whatever the lengths.
        Assert.Matches("^[a-zA-Z0-9]{16}$", FP_MAKE_PASSWORD(16, 16, FLG_CharClassID.All, String.Empty))
        Assert.Equal("", FP_MAKE_PASSWORD(8, 8, enmPwDiff.NoUsingPassword, "#"))
    End Sub

    <Fact>
    Public Sub CheckMarkStrings_NeedsSymbolsOnlyForSymbolDifficulties()
        Dim strMsg As String = ""
        ' Difficulty 3 accepts an empty symbol list. Difficulty 6 refuses an empty list and '#a',
        ' and accepts three symbols.
        Assert.True(FP_CheckMarkStrings("", 3, strMsg))
        Assert.False(FP_CheckMarkStrings("", 6, strMsg))
        Assert.False(FP_CheckMarkStrings("#a", 6, strMsg))
        Assert.True(FP_CheckMarkStrings("#$-", 6, strMsg))
    End Sub

    <Fact>
    Public Sub SumNextChgDate_WeekMonthAndNone()
        ' Code 1 adds seven days. Code 3 moves one month on, and from a 31st it lands on the last
        ' day of a shorter February. Code 0 means no next change and gives Date.MinValue.
        Assert.Equal(#1/8/2024#, FP_SumNextChgDate(#1/1/2024#, 1))
        Assert.Equal(#2/29/2024#, FP_SumNextChgDate(#1/31/2024#, 3))
        Assert.Equal(Date.MinValue, FP_SumNextChgDate(#1/1/2024#, 0))
    End Sub

End Class
