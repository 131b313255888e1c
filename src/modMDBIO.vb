' Shared helpers that build Jet/ACE SQL text by concatenation. They format string and date
' literals, write the common start of INSERT, UPDATE and logical-delete statements, assemble WHERE
' clauses, and convert arrays and fields. Statements built here are collected with GP_AppendSQL
' into an array that clsOleDbIo.ExecuteSQL2OLE runs in one transaction. FP_GetDataTableMDB reads
' through a command the caller already holds. Dates are written between '#' marks in fixed
' formats, and out-of-range or missing dates become NULL, with Date.MinValue standing for a
' missing date on both the read and the write side.
Imports System.Data.OleDb

Module modMDBIO

    '◆共通定数定義
    Friend Const g_cnsEQ As String = "="
    Friend Const g_cnsKA As String = "("
    Friend Const g_cnsKO As String = ")"
    ''' <summary>
    ''' Square brackets quote identifiers, and FP_RemoveBrackets strips a surrounding pair.
    ''' </summary>
    Friend Const g_cnsKA2 As String = "["                                           'ADD 20170717
    Friend Const g_cnsKO2 As String = "]"                                           'ADD 20170717
    ''' <summary>
    ''' String literal delimiter. FP_EditSQLString doubles any occurrence inside a value.
    ''' </summary>
    Friend Const g_cnsSC As String = "'"
    Friend Const g_cnsCOM As String = ","
    Friend Const g_cnsCOL As String = ";"
    Friend Const g_cnsCOMSC As String = ",'"
    Friend Const g_cnsKOCOL As String = ");"
    ''' <summary>
    ''' Date literal delimiter used by FP_EditSQLDate, FP_EditSQLDateTime and FP_SetInsertHeader.
    ''' </summary>
    Friend Const g_cnsSH As String = "#"                ':ADD 20170717
    Friend Const g_cnsNULL As String = "NULL"           ':ADD 20170717
    Friend Const g_cnsFROM As String = " FROM "         ':ADD 20170717
    ''' <summary>
    ''' The surrounding spaces let these join other text directly. FP_SqlCheckWhere tests for this
    ''' exact text, leading space included.
    ''' </summary>
    Friend Const g_cnsWHERE As String = " WHERE "       ':ADD 20170717
    Friend Const g_cnsSET As String = " SET "
    Friend Const g_cnsIN_JOIN As String = " INNER JOIN "
    Friend Const g_cnsOUT_JOIN As String = " LEFT OUTER JOIN "
    Friend Const g_cnsAND As String = " AND "

    Friend Const g_cnsOR As String = " OR " '2012.04.xx ADD

    Friend Const g_cnsSELECT As String = "SELECT "
    Friend Const g_cnsSQL_INSERT As String = "INSERT INTO "
    Friend Const g_cnsSQL_UPDATE As String = "UPDATE "
    Friend Const g_cnsSQL_DELETE As String = "DELETE FROM "
    ''' <summary>
    ''' Upper case, to match the upper-cased extension compared in clsOleDbIo.EditAdoConnectString.
    ''' </summary>
    Friend Const g_cnsMDB As String = ".MDB"                                        ':ADD 20170717
    ''' <summary>
    ''' Date-only format used by FP_EditSQLDate and FP_EditSQLDate2.
    ''' </summary>
    Friend Const g_cnsFormatDate As String = "yyyy-MM-dd"                           ':ADD 20170717
    Friend Const g_cnsFormatDate2 As String = "yyyy/MM/dd"                           ':ADD 20170717
    ''' <summary>
    ''' Date and time format used for the timestamps written into INSERT and logical-delete
    ''' statements.
    ''' </summary>
    Friend Const g_cnsFormatTime As String = "yyyy-MM-dd HH:mm:ss"                  ':ADD 20170717

    'ワークテーブル定数定義(20120302)
    Friend Const g_cnsWorkTable1 As String = "ExcelDeOshigoto_TABLE1"
    Friend Const g_cnsWorkTable2 As String = "ExcelDeOshigoto_TABLE2"
    Friend Const g_cnsWorkTableTemp1 As String = "ExcelDeOshigoto_TABLE_T1"
    Friend Const g_cnsWorkTableTemp2 As String = "ExcelDeOshigoto_TABLE_T2"
    Friend Const g_cnsWorkTableTemp3 As String = "ExcelDeOshigoto_TABLE_T3"     ':ADD 20170717

    '------------------------------------------------------------------------------
    '●文字列編集（シングルクオート付加）
    '------------------------------------------------------------------------------
    Friend Function FP_EditSQLString(ByVal strInText As String) As String

        Dim strOutText As String

        ' Appending to an empty string turns a Nothing input into "", so Trim does not fail. A
        ' Nothing input yields ''.
        strOutText = String.Empty
        strOutText &= strInText
        ' Trims, then doubles embedded quotes. For example, " it's " becomes 'it''s'.
        strOutText = strOutText.Trim().Replace("'", "''")
        strOutText = g_cnsSC & strOutText & g_cnsSC

        FP_EditSQLString = strOutText

    End Function

    '------------------------------------------------------------------------------
    '●日付型編集（null or YYYY-MM-DD付加）
    '------------------------------------------------------------------------------
    Friend Function FP_EditSQLDate(ByVal objInDate As Object) As String                  '### 20170717 CHG

        ' Accepts any object. DBNull, Nothing, unparseable text and Date.MinValue give NULL, and
        ' so does a date outside the range, whose two bounds are both exclusive.
        Dim dteInDate As Date
        Dim strOutText As String

        '### 20170706 CHG START
        If System.DBNull.Value.Equals(objInDate) = False AndAlso IsNothing(objInDate) = False AndAlso _
            Date.TryParse(objInDate, dteInDate) AndAlso _
            objInDate <> Date.MinValue Then

            'ノーマルな値のときのみ日付として扱う
            If dteInDate > #1/1/1900# AndAlso _
                dteInDate < #12/31/2049# Then

                ' An in-range value gives '#' + yyyy-MM-dd + '#', and any time part is dropped.
                strOutText = g_cnsSH & dteInDate.ToString(g_cnsFormatDate) & g_cnsSH
            Else
                strOutText = g_cnsNULL
            End If
        Else
            strOutText = g_cnsNULL
        End If
        '### 20170706 CHG END

        FP_EditSQLDate = strOutText

    End Function

    '------------------------------------------------------------------------------
    '●日付型編集（null or YYYY-MM-DD付加）
    '------------------------------------------------------------------------------
    Friend Function FP_EditSQLDate2(ByVal dteInDate As Date) As String

        ' Unlike FP_EditSQLDate, this one wraps the value in single quotes and has no range check.
        ' Only Date.MinValue maps to NULL.
        Dim strOutText As String

        If dteInDate <> Date.MinValue Then

            strOutText = g_cnsSC & dteInDate.ToString(g_cnsFormatDate) & g_cnsSC

        Else
            strOutText = g_cnsNULL
        End If

        FP_EditSQLDate2 = strOutText

    End Function

    '------------------------------------------------------------------------------
    '●日付時刻型編集（null or YYYY-MM-DD HH:MM:SS付加）
    '------------------------------------------------------------------------------
    Friend Function FP_EditSQLDateTime(ByVal dteDateTime As DateTime, _
                Optional ByVal strFormatDateTime As String = "yyyy-MM-dd HH:mm:ss") As String           '### 20170717  CHG

        ' The range test alone decides the outcome, with both bounds exclusive. With the default
        ' format, the output is '#' + yyyy-MM-dd HH:mm:ss + '#'.
        Dim strOutText As String

        If System.DBNull.Value.Equals(dteDateTime) = False AndAlso _
           IsNothing(dteDateTime) = False AndAlso _
           dteDateTime > #1/1/1900# AndAlso _
           dteDateTime < #12/31/2049# Then
            strOutText = g_cnsSH & dteDateTime.ToString(strFormatDateTime) & g_cnsSH               '### CHG
        Else
            strOutText = g_cnsNULL
        End If

        FP_EditSQLDateTime = strOutText

    End Function

    '------------------------------------------------------------------------------
    '●データベースフィールドを日付型として戻す
    '------------------------------------------------------------------------------
    Friend Function FP_GetDateFromField(ByVal objFld As Object) As Date

        ' DBNull becomes Date.MinValue, which FP_EditSQLDate and FP_EditSQLDate2 turn back into
        ' NULL. Any other value goes through text and Date.Parse, which throws on unparseable
        ' text.
        Dim dteDate As Date

        If System.DBNull.Value.Equals(objFld) = True Then
            dteDate = Date.MinValue
        Else
            dteDate = Date.Parse(CStr(objFld))
        End If

        FP_GetDateFromField = dteDate

    End Function

    '------------------------------------------------------------------------------
    '●INSERT文共通su部
    '------------------------------------------------------------------------------
    Friend Function FP_SqlInsertCommon(ByVal strTableId As String, _
                                       ByVal tblFieldId() As String, _
                                       Optional ByVal blnOmitTimeStamp As Boolean = False, _
                                       Optional ByVal blnRemoveBrackets As Boolean = False, _
                                       Optional ByVal blnOmitTourokuKbn As Boolean = False) As String      '### 20170717 CHG

        ' Returns "INSERT INTO table (f0,f1,...) VALUES (" plus leading values; the caller appends
        ' the remaining values and ")". tblFieldId needs at least one element. With the defaults,
        ' the first three listed fields receive 1 and two timestamps.
        Dim strSQL As String
        Dim intRtn As Integer

        If blnRemoveBrackets = False Then
            strSQL = g_cnsSQL_INSERT & strTableId & " " & g_cnsKA & tblFieldId(0)

            For intRtn = 1 To tblFieldId.GetUpperBound(0)
                strSQL &= g_cnsCOM & tblFieldId(intRtn)
            Next

            strSQL &= ") VALUES ("

            If blnOmitTourokuKbn = False Then                                                               '### 20170706 CHG
                strSQL &= "1"                                                                               '### 20170706 CHG
            End If                                                                                          '### 20170706 CHG

            ' When both omit flags are True, nothing follows "VALUES (", so the caller's first
            ' value must not begin with a comma. Otherwise it must.
            If blnOmitTimeStamp = False Then
                ' A separating comma is written only when the "1" was written before it.
                strSQL &= If(blnOmitTourokuKbn, "", ",") & modMDBIO.FP_EditSQLDateTime(Now, g_cnsFormatTime)
                ' Now is read a second time here, so the two timestamps can differ slightly.
                strSQL &= "," & modMDBIO.FP_EditSQLDateTime(Now, g_cnsFormatTime)
            End If

            FP_SqlInsertCommon = strSQL

        Else
            ' Same output as the other branch, but with one surrounding pair of square brackets
            ' removed from the table and field names; for example, "[T]" becomes "T".
            strSQL = g_cnsSQL_INSERT & modMDBIO.FP_RemoveBrackets(strTableId, False)
            strSQL = strSQL & " " & g_cnsKA & modMDBIO.FP_RemoveBrackets(tblFieldId(0), False)

            For intRtn = 1 To tblFieldId.GetUpperBound(0)
                strSQL &= g_cnsCOM & modMDBIO.FP_RemoveBrackets(tblFieldId(intRtn), False)
            Next

            strSQL &= ") VALUES ("

            If blnOmitTourokuKbn = False Then                                                               '### 20170706 CHG
                strSQL &= "1"
            End If

            If blnOmitTimeStamp = False Then
                strSQL &= If(blnOmitTourokuKbn, "", ",") & modMDBIO.FP_EditSQLDateTime(Now, g_cnsFormatTime)
                strSQL &= "," & modMDBIO.FP_EditSQLDateTime(Now, g_cnsFormatTime)
            End If

            FP_SqlInsertCommon = strSQL

        End If

    End Function

    '2016.03.28  ADD START
    '------------------------------------------------------------------------------
    '●UPDATE文共通部
    '------------------------------------------------------------------------------
    Friend Function FP_SqlUpdateCommon(ByVal strTableId As String, _
                                       Optional ByVal intTourokuKbn As Integer = 2, _
                                       Optional ByVal blnStayTourokuKbn As Boolean = False) As String
        ' By default returns "UPDATE table SET [TOUROKU_KBN]=2,[UPD_TIME]=#...#". The caller
        ' appends ",col=value" items and the WHERE clause. The table name is used as given.
        Dim strSQL As String

        strSQL = g_cnsSQL_UPDATE & strTableId

        ' With blnStayTourokuKbn, only [UPD_TIME] is set, and intTourokuKbn is ignored.
        If blnStayTourokuKbn = True Then                                    '### CHG
            strSQL &= g_cnsSET & "[UPD_TIME]=" & FP_EditSQLDateTime(Now)      '###
        Else                                                                '###
            strSQL &= g_cnsSET & "[TOUROKU_KBN]=" & intTourokuKbn.ToString()
            strSQL &= g_cnsCOM & "[UPD_TIME]=" & FP_EditSQLDateTime(Now)
        End If                                                              '###

        FP_SqlUpdateCommon = strSQL

    End Function
    '2016.03.28  ADD E N D

    '------------------------------------------------------------------------------
    '●DELETE文共通部
    '------------------------------------------------------------------------------
    Friend Function FP_SqlDeleteCommon(ByVal strTableId As String, _
                                       ByVal strWhere As String, _
                                       Optional ByVal blnPhysical As Boolean = False, _
                                       Optional ByVal strEndChar As String = g_cnsCOL, _
                                       Optional ByVal strAddSql As String = "") As String   '2018.02.xx 5.0.0 Add strAddSql
        Dim strSQL As String

        ' Starts as an UPDATE and is replaced by a DELETE FROM when blnPhysical is True.
        strSQL = g_cnsSQL_UPDATE & strTableId

        If blnPhysical = True Then
            strSQL = g_cnsSQL_DELETE & strTableId
        Else
            ' The logical path sets [TOUROKU_KBN]=9 and stamps [UPD_TIME].
            strSQL = strSQL & g_cnsSET & "[TOUROKU_KBN]=9"                                                 'CHG
            strSQL = strSQL & g_cnsCOM & "[UPD_TIME]=" & FP_EditSQLDateTime(Now, g_cnsFormatTime)           'ADD：タイムスタンプ共通化対応
            ' strAddSql is appended verbatim in the logical path only, so it must begin with a
            ' comma, for example ",[X]=1".
            If strAddSql.Length <> 0 Then
                strSQL = strSQL & strAddSql
            End If
        End If

        ' Both paths end through FP_SqlCheckWhere. An empty strWhere adds no WHERE, so the
        ' statement affects every row.
        strSQL = strSQL & modMDBIO.FP_SqlCheckWhere(strWhere, strEndChar)

        FP_SqlDeleteCommon = strSQL

    End Function

    '------------------------------------------------------------------------------
    '●[WHERE]句チェック
    '------------------------------------------------------------------------------
    Friend Function FP_SqlCheckWhere(ByVal strWhere As String, _
                                     Optional ByVal strEndChar As String = g_cnsCOL) As String

        Dim strSQL As String

        ' An empty clause yields only the terminator, ";" by default.
        If strWhere.Length = 0 Then
            FP_SqlCheckWhere = strEndChar
            Exit Function
        End If

        strSQL = String.Empty
        ' A WHERE keyword is prefixed unless the clause already starts with " WHERE " exactly,
        ' leading space and upper case included. For example, "A=1" becomes " WHERE A=1;".
        If strWhere.StartsWith(g_cnsWHERE) = False Then      'Info.Basic 2012.03.30
            strSQL = g_cnsWHERE
        End If
        strSQL = strSQL & strWhere
        If strEndChar.Length <> 0 Then
            ' The terminator is added only if it is missing, so "A=1;" does not end up with ";;".
            If strWhere.EndsWith(strEndChar) = False Then
                strSQL = strSQL & strEndChar
            End If
        End If

        FP_SqlCheckWhere = strSQL

    End Function

    '------------------------------------------------------------------------------
    '●Where句結合処理
    '------------------------------------------------------------------------------
    Friend Sub GP_AppendWhereString(ByRef strWhere As String, ByVal strAddWhere As String)

        ' An empty condition leaves strWhere unchanged.
        If strAddWhere.Length = 0 Then
            Exit Sub
        End If

        ' The first condition opens the clause. For example, "" plus "A=1" gives " WHERE A=1", and
        ' adding "B=2" then gives " WHERE A=1 AND B=2".
        If strWhere.Length = 0 Then
            strWhere = modMDBIO.g_cnsWHERE & strAddWhere
            Exit Sub
        End If

        ' Conditions are joined with AND and no parentheses, so a condition containing OR needs
        ' its own parentheses.
        strWhere = strWhere & modMDBIO.g_cnsAND & strAddWhere

    End Sub

    '------------------------------------------------------------------------------
    '●AdoDataTable取得（MDB)
    '------------------------------------------------------------------------------
    Friend Function FP_GetDataTableMDB(ByRef dbCommand As OleDb.OleDbCommand, _
                                       ByVal strSQL As String, _
                                       Optional ByVal strWorkTable As String = "ExcelDeOshigoto_TABLE1") As DataTable

        Dim dtbView As DataTable

        ' Reuses the caller's command, so the query runs on its connection and, if one is set, its
        ' transaction.
        dbCommand.CommandText = strSQL

        Using dadView As New OleDb.OleDbDataAdapter
            Using dstView As New DataSet

                dadView.SelectCommand = dbCommand
                ' Loads the rows into the table named strWorkTable; that table is the one
                ' returned.
                dadView.Fill(dstView, strWorkTable)

                dtbView = dstView.Tables(strWorkTable)

            End Using
        End Using

        FP_GetDataTableMDB = dtbView

    End Function

    '------------------------------------------------------------------------------
    '●更新ＳＱＬ配列追加
    '------------------------------------------------------------------------------
    Friend Sub GP_AppendSQL(ByVal strSQL As String, ByRef tblSQL() As String)

        Dim intRtn As Integer

        ' Grows the array by one per call: length n becomes n + 1, with strSQL at index n. tblSQL
        ' must already be an array, for example one made with ReDim x(-1).
        intRtn = tblSQL.Length
        ReDim Preserve tblSQL(intRtn)

        tblSQL(intRtn) = strSQL

    End Sub

    '------------------------------------------------------------------------------
    '●AdoDbRecordに対しての日付型フィールドの型変換（文字列→日付）
    '------------------------------------------------------------------------------
    Friend Sub GP_ReplaceDateFields(ByRef tblFLD() As Object, ByVal tblIX() As Integer)

        Dim intRtn As Integer
        Dim intIX As Integer
        Dim dteDate As Date

        ' tblIX lists the positions in tblFLD to convert in place. An empty tblIX runs no
        ' iterations.
        For intRtn = 0 To tblIX.GetUpperBound(0)
            intIX = tblIX(intRtn)
            ' DBNull becomes Date.MinValue, the missing-date sentinel. Other values go through
            ' CDate, which throws if they cannot be converted.
            If System.DBNull.Value.Equals(tblFLD(intIX)) = True Then
                tblFLD(intIX) = Date.MinValue
            Else
                dteDate = CDate(tblFLD(intIX))
                tblFLD(intIX) = dteDate
            End If
        Next intRtn

    End Sub

    '------------------------------------------------------------------------------
    '●INSERTヘッダ部編集（登録区分、タイムスタンプ）
    '------------------------------------------------------------------------------
    Friend Function FP_SetInsertHeader(ByVal intTourokuKbn As Integer) As String

        Dim strSQL As String
        Dim dteNOW As Date
        Dim strNOW As String

        ' Now is read once, so both timestamps are identical, unlike in FP_SqlInsertCommon.
        dteNOW = Now
        strNOW = g_cnsSH & dteNOW.ToString(g_cnsFormatTime) & g_cnsSH
        ' Returns "kbn,#ts#,#ts#" with no parentheses or leading comma. For example, 1 gives
        ' "1,#yyyy-MM-dd HH:mm:ss#,#yyyy-MM-dd HH:mm:ss#".
        strSQL = intTourokuKbn.ToString & g_cnsCOM & strNOW & g_cnsCOM & strNOW

        FP_SetInsertHeader = strSQL

    End Function

    '------------------------------------------------------------------------------
    '●文字列の前後の括弧（丸、角）を除去する
    '------------------------------------------------------------------------------
    Friend Function FP_RemoveBrackets(ByVal strInText As String, _
                                      Optional ByVal blnRoundBrackets As Boolean = False) As String

        Dim strRemoveText As String
        Dim strOutText As String

        ' Strips a pair only when the text both starts with "[" and ends with "]". "[A" stays
        ' unchanged, and "[]" becomes "".
        If strInText.StartsWith(g_cnsKA2) = True AndAlso strInText.EndsWith(g_cnsKO2) = True Then
            strRemoveText = strInText.Substring(1, strInText.Length - 2)
        Else
            strRemoveText = strInText
        End If

        ' When requested, the result is wrapped in round brackets; for example, "[A]" becomes
        ' "(A)".
        If blnRoundBrackets = True Then
            strOutText = g_cnsKA & strRemoveText & g_cnsKO
        Else
            strOutText = strRemoveText
        End If

        FP_RemoveBrackets = strOutText

    End Function

End Module
