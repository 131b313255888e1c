''' <summary>
''' Checks the SQL text builders (quoting, date literals, INSERT/DELETE heads, WHERE endings,
''' brackets) and a UTF-8 Base64 round trip.
''' </summary>
Public Class modMDBIOTest

    <Fact>
    Public Sub EditSQLString_TrimsAndDoublesQuotes()
        Assert.Equal("'it''s'", FP_EditSQLString(" it's "))
        Assert.Equal("''", FP_EditSQLString(Nothing))
    End Sub

    <Fact>
    Public Sub EditSQLDate_WritesDateLiteralOrNullOutsideRange()
        ' The time part is dropped. 1900-01-01, DBNull and Date.MinValue all become NULL.
        Assert.Equal("#2020-01-02#", FP_EditSQLDate(#1/2/2020 3:04:05 PM#))
        Assert.Equal("NULL", FP_EditSQLDate(#1/1/1900#))
        Assert.Equal("NULL", FP_EditSQLDate(DBNull.Value))
        Assert.Equal("NULL", FP_EditSQLDate(Date.MinValue))
    End Sub

    <Fact>
    Public Sub SqlInsertCommon_OpensValuesWithKbnAndOptionalStamps()
        Dim tblFld() As String = {"[A]", "[B]"}
        Assert.Equal("INSERT INTO [T] ([A],[B]) VALUES (1", FP_SqlInsertCommon("[T]", tblFld, True))
        ' With both extra flags True, the brackets are removed and VALUES is left open with no
        ' leading 1.
        Assert.Equal("INSERT INTO T (A,B) VALUES (", FP_SqlInsertCommon("[T]", tblFld, True, True, True))
        ' With defaults, the 1 is followed by two date-time literals.
        Assert.Matches("^INSERT INTO \[T\] \(\[A\],\[B\]\) VALUES \(1,#[-0-9: ]+#,#[-0-9: ]+#$", FP_SqlInsertCommon("[T]", tblFld))
    End Sub

    <Fact>
    Public Sub SqlDeleteCommon_SoftDeleteUnlessPhysical()
        ' A non-physical delete is an UPDATE setting TOUROKU_KBN=9 and UPD_TIME, followed by the
        ' extra SET text.
        Assert.Matches("^UPDATE \[T\] SET \[TOUROKU_KBN\]=9,\[UPD_TIME\]=#.+#,\[X\]=1 WHERE a=1;$",
                       FP_SqlDeleteCommon("[T]", "a=1", False, ";", ",[X]=1"))
        Assert.Equal("DELETE FROM [T];", FP_SqlDeleteCommon("[T]", "", True))
    End Sub

    <Fact>
    Public Sub SqlCheckWhere_AddsPrefixAndEndOnce()
        Assert.Equal(";", FP_SqlCheckWhere(""))
        ' Input that already has the prefix and end comes back unchanged.
        Assert.Equal(" WHERE a=1;", FP_SqlCheckWhere(" WHERE a=1;"))
        Assert.Equal(" WHERE a=1", FP_SqlCheckWhere("a=1", ""))
    End Sub

    <Fact>
    Public Sub RemoveBrackets_StripsOnePairOnly()
        Assert.Equal("a", FP_RemoveBrackets("[a]"))
        Assert.Equal("[a", FP_RemoveBrackets("[a"))
        ' Only the outer pair is stripped, and "[a" is left as is.
        Assert.Equal("[a]", FP_RemoveBrackets("[[a]]"))
        Assert.Equal("(a)", FP_RemoveBrackets("[a]", True))
    End Sub

    <Fact>
    Public Sub Base64_RoundTripsUnicodeAndEmpty()
        Dim obj As New clsBase64_UTF8
        Assert.Equal("パス#Word1", obj.Decode(obj.Encode("パス#Word1")))
        Assert.Equal("", obj.Decode(obj.Encode("")))
    End Sub

End Class
