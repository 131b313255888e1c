''' <summary>
''' アカウント・分類・ＩＤ種別・パスワード・使い回しパスワード・文字列編集の共通処理。
''' </summary>
Partial Friend Module modWinSimplePasswordManager

    ''' <summary>
    ''' A single encoder instance, shared by FP_GetEncordedString and FP_GetDecordedString.
    ''' </summary>
    Private ReadOnly g_objBase64 As New clsBase64_UTF8
    ''' <summary>
    ''' A single Random instance shared by every FP_MAKE_PASSWORD call.
    ''' </summary>
    Private ReadOnly g_objRandom As New Random

    '難易度(CBO_PASS_DIFF の位置)ごとの文字種　a:英小文字 A:英大文字 9:数字 #:記号
    Private ReadOnly g_tblDiffClass() As String = {"a", "a9", "aA", "aA9", "a9#", "aA#", "aA9#", "A", "A9", "A9#", "9", ""}
    ''' <summary>
    ''' Display text for each difficulty, in the same order and with the same count as
    ''' g_tblDiffClass.
    ''' </summary>
    Private ReadOnly g_tblDiffText() As String = {"英小文字のみ", "英小文字・数字", "英小文字・大文字", "英小文字・大文字・数字",
        "英小文字・数字・記号", "英小文字・大文字・記号", "英小文字・大文字・数字・記号", "英大文字のみ", "英大文字・数字 の混在",
        "英大文字・数字・記号の混在", "数字のみ", "全ての文字(自動生成無)"}

    '------------------------------------------------------------------------------
    '●アカウント情報の初期化(配列の確保と既定値)
    '------------------------------------------------------------------------------
    Friend Sub GP_InitAccountValue(ByRef objItem As g_typAccount2)
        ' Starting from a new value means no array from a previous item is shared.
        objItem = New g_typAccount2
        With objItem
            .Title = ""
            .Url = New String() {"", ""}
            ' Four ID slots (0 to 3), each with type -1, the value FP_IDSyuID gives for an empty
            ' name.
            ReDim .AccId(3)
            For i As Integer = 0 To 3
                .AccId(i).AccSyu = -1
                .AccId(i).AccId = ""
            Next
            .Password = New String() {"", ""}
            .EMail = ""
            ' Two change dates and six entry flags, matching the field offsets that
            ' FP_GetAccountValue reads.
            ReDim .ChangeYmd(1)
            ReDim .EntryNaiyo(5)
            .JenreNo = 9999
            ' The password rules start from the global defaults, with both minimum and maximum
            ' length set to the default length.
            .PwKetasuMin = g_intPassLength
            .PwKetasuMax = g_intPassLength
            .PwDiff = g_intPassDiff
            .PwKigou = g_strPassKigou
            .ClosePwCopy = g_blnClosePwCopy
            .NoMaskMemo = g_blnNoMaskMemo
            .Memo = ""
        End With
    End Sub

    Friend Sub GP_CopyAccountValue(ByVal objSrc As g_typAccount2, ByRef objDst As g_typAccount2)
        ' Structure assignment copies the array references, so each array is then cloned to keep
        ' later edits to objDst out of objSrc.
        objDst = objSrc
        objDst.Url = CType(objSrc.Url.Clone(), String())
        objDst.AccId = CType(objSrc.AccId.Clone(), g_typAccId())
        objDst.Password = CType(objSrc.Password.Clone(), String())
        objDst.ChangeYmd = CType(objSrc.ChangeYmd.Clone(), Date())
        objDst.EntryNaiyo = CType(objSrc.EntryNaiyo.Clone(), Boolean())
    End Sub

    '------------------------------------------------------------------------------
    '●ACCOUNT2 １件の読込み(パスワードは復号)
    '------------------------------------------------------------------------------
    Friend Function FP_GetAccountValue(ByVal intTourokuNo As Integer, ByRef strErrMsg As String, ByRef objItem As g_typAccount2) As Boolean
        Dim dtbAccount As DataTable = Nothing
        ' The entry number is the query's only parameter.
        If Not FP_ExecuteSQLP("SELECT * FROM [ACCOUNT2] WHERE [ENTRY_NO]=?;", dtbAccount, strErrMsg, intTourokuNo) Then Return False
        If dtbAccount.Rows.Count = 0 Then
            strErrMsg = "アカウント情報が見つかりません。(№" & intTourokuNo.ToString & ")"
            Return False
        End If
        ' Fields are read by position, so these indexes depend on the column order of ACCOUNT2 and
        ' must match FP_GetAccountFldTable.
        Dim tblFld() As Object = dtbAccount.Rows(0).ItemArray
        ' Initializing first gives the arrays their sizes before the indexed assignments below.
        GP_InitAccountValue(objItem)
        With objItem
            .TourokuKbn = CInt(tblFld(0))
            .EntryNo = CInt(tblFld(3))
            .JenreNo = CInt(tblFld(4))
            .OrderNo = CInt(tblFld(5))
            .Title = FP_GetTextFromField(tblFld(6))
            .Url(0) = FP_GetTextFromField(tblFld(7))
            .Url(1) = FP_GetTextFromField(tblFld(8))
            For i As Integer = 0 To 3
                ' Example: slot 2 reads its type from field 13 and its ID from field 14.
                .AccId(i).AccSyu = CInt(tblFld(9 + i * 2))
                .AccId(i).AccId = FP_GetTextFromField(tblFld(10 + i * 2))
            Next
            ' Stored passwords are decoded here, so objItem holds plain text.
            .Password(0) = FP_GetDecordedString(FP_GetTextFromField(tblFld(17)))
            .EMail = FP_GetTextFromField(tblFld(18))
            .ChangeYmd(0) = FP_GetDateFromField(tblFld(19))
            .Password(1) = FP_GetDecordedString(FP_GetTextFromField(tblFld(20)))
            .ChangeYmd(1) = FP_GetDateFromField(tblFld(21))
            .NextChange = FP_GetDateFromField(tblFld(22))
            ' Any non-zero stored number becomes True.
            .LocalAccount = CInt(tblFld(23)) <> 0
            For i As Integer = 0 To 5
                .EntryNaiyo(i) = CInt(tblFld(24 + i)) <> 0
            Next
            .PwInterval = CInt(tblFld(30))
            .PwKetasuMin = CInt(tblFld(31))
            .PwKetasuMax = CInt(tblFld(32))
            .PwDiff = CInt(tblFld(33))
            .PwKigou = FP_GetTextFromField(tblFld(34))
            .ClosePwCopy = CInt(tblFld(35)) <> 0
            .NoMaskMemo = CInt(tblFld(36)) <> 0
            .Memo = FP_GetTextFromField(tblFld(37))
        End With
        Return True
    End Function

    ''' <summary>g_tblFld_ACCOUNT2 の並びの値(3 以降)。論理値は 0/1。パスワードは平文。</summary>
    Friend Function FP_GetAccountFldTable(ByVal objItem As g_typAccount2) As Object()
        ' Sized to the ACCOUNT2 field list; indexes 1 and 2 are not filled and stay Nothing.
        Dim tblFld(g_tblFld_ACCOUNT2.GetUpperBound(0)) As Object
        With objItem
            tblFld(0) = .TourokuKbn
            tblFld(3) = .EntryNo
            tblFld(4) = .JenreNo
            tblFld(5) = .OrderNo
            tblFld(6) = .Title
            tblFld(7) = .Url(0)
            tblFld(8) = .Url(1)
            For i As Integer = 0 To 3
                tblFld(9 + i * 2) = .AccId(i).AccSyu
                tblFld(10 + i * 2) = .AccId(i).AccId
            Next
            ' Passwords are placed here as plain text; FP_EditSQLValue encodes any field whose
            ' type is 7 when SQL is built.
            tblFld(17) = .Password(0)
            tblFld(18) = .EMail
            tblFld(19) = .ChangeYmd(0)
            tblFld(20) = .Password(1)
            tblFld(21) = .ChangeYmd(1)
            tblFld(22) = .NextChange
            tblFld(23) = If(.LocalAccount, 1, 0)
            For i As Integer = 0 To 5
                tblFld(24 + i) = If(.EntryNaiyo(i), 1, 0)
            Next
            tblFld(30) = .PwInterval
            tblFld(31) = .PwKetasuMin
            tblFld(32) = .PwKetasuMax
            tblFld(33) = .PwDiff
            tblFld(34) = .PwKigou
            tblFld(35) = If(.ClosePwCopy, 1, 0)
            tblFld(36) = If(.NoMaskMemo, 1, 0)
            tblFld(37) = .Memo
        End With
        Return tblFld
    End Function

    ''' <summary>型に従って SQL の値表記にする(型 7 は暗号化)。</summary>
    Private Function FP_EditSQLValue(ByVal objValue As Object, ByVal intFldTyp As Integer) As String
        ' Type 1 is written unquoted, type 5 as a date literal, type 7 encoded and then quoted,
        ' and any other type as a quoted string.
        Select Case intFldTyp
            Case 1 : Return objValue.ToString
            Case 5 : Return FP_EditSQLDate(objValue)
            Case 7 : Return FP_EditSQLString(FP_GetEncordedString(CStr(objValue)))
            Case Else : Return FP_EditSQLString(CStr(objValue))
        End Select
    End Function

    '------------------------------------------------------------------------------
    '●ACCOUNT2 更新SQL(変更のあった列のみ。変更なしなら何も追加しない)
    '------------------------------------------------------------------------------
    Friend Sub GP_EditUpdAccountSQL(ByVal intTourokuNo As Integer, ByVal objOld As g_typAccount2,
                                    ByVal objNew As g_typAccount2, ByRef tblSQL() As String)
        Dim tblOld() As Object = FP_GetAccountFldTable(objOld)
        Dim tblNew() As Object = FP_GetAccountFldTable(objNew)
        Dim strSet As String = ""
        Dim blnHistory As Boolean = False
        ' The loop starts at index 4, so the entry number and the registration kind are never
        ' compared or written into the SET list.
        For idx As Integer = 4 To g_tblFld_ACCOUNT2.GetUpperBound(0)
            Dim strOldValue As String = FP_EditSQLValue(tblOld(idx), g_tblFldTyp_ACCOUNT2(idx))
            Dim strNewValue As String = FP_EditSQLValue(tblNew(idx), g_tblFldTyp_ACCOUNT2(idx))
            ' Old and new values are compared as their SQL text, so a column counts as changed
            ' only when that text differs.
            If strOldValue <> strNewValue Then
                ' The leading comma joins each changed column onto the prefix returned by
                ' FP_SqlUpdateCommon.
                strSet &= "," & g_tblFld_ACCOUNT2(idx) & "=" & strNewValue
                '履歴対象：URL、ID、パスワード、メールアドレス
                If (idx >= 7 AndAlso idx <= 18) Then blnHistory = True
            End If
        Next
        ' With no changed column, neither an update nor a history row is added.
        If strSet.Length = 0 Then Exit Sub

        Dim strTimeStamp As String = "#" & Now.ToString("yyyy-MM-dd HH:mm:ss") & "#"
        ' The update is appended before the history insert, so the list runs them in that order.
        GP_AppendSQL(FP_SqlUpdateCommon("[ACCOUNT2]") & strSet & " WHERE [ENTRY_NO]=" & intTourokuNo.ToString & ";", tblSQL)
        ' A history row is added only when a field at index 7 to 18 changed, and it records the
        ' new values.
        If blnHistory Then GP_UpdateHistorySQL(intTourokuNo, strTimeStamp, objNew, tblSQL)
    End Sub

    Friend Sub GP_UpdateHistorySQL(ByVal intEntryNo As Integer, ByVal strTimeStamp As String,
                                   ByVal objItem As g_typAccount2, ByRef tblSQL() As String)
        ' Continues the column list begun by g_strSQL_BaseIH: two timestamps, the entry number and
        ' another timestamp, then the four ID type/value pairs, the encoded current password, the
        ' e-mail and the first URL, before closing the statement.
        Dim strSQL As String = g_strSQL_BaseIH & "," & strTimeStamp & "," & strTimeStamp
        strSQL &= "," & intEntryNo.ToString & "," & strTimeStamp
        For i As Integer = 0 To 3
            strSQL &= "," & objItem.AccId(i).AccSyu.ToString & "," & FP_EditSQLString(objItem.AccId(i).AccId)
        Next
        ' Only the current password goes into the history row, encoded the same way as in
        ' ACCOUNT2.
        strSQL &= "," & FP_EditSQLString(FP_GetEncordedString(objItem.Password(0)))
        strSQL &= "," & FP_EditSQLString(objItem.EMail)
        strSQL &= "," & FP_EditSQLString(objItem.Url(0)) & ");"
        GP_AppendSQL(strSQL, tblSQL)
    End Sub

    Friend Function FP_EditInsSQLCommonJ(ByVal strTimeStamp As String) As String
        Return g_strSQL_BaseII & "," & strTimeStamp & "," & strTimeStamp
    End Function

    Friend Function FP_EditUpdSQLCommonJ(ByVal strTimeStamp As String) As String
        ' Sets TOUROKU_KBN to 2 and the update time; callers append the other SET columns and the
        ' WHERE clause.
        Return "UPDATE [IDX_JENRE2] SET [TOUROKU_KBN]=2,[UPD_TIME]=" & strTimeStamp
    End Function

    Friend Sub GP_ShowCautionLabel(ByVal lblCaution As Label, ByVal blnDeleted As Boolean, ByVal objItem As g_typAccount2)
        lblCaution.Visible = blnDeleted
    End Sub

    '------------------------------------------------------------------------------
    '●分類・ＩＤ種別(999999：未登録)
    '------------------------------------------------------------------------------
    Friend Function FP_GetJenreID(ByVal strName As String, ByVal intDefault As Integer) As Integer
        ' An empty name returns the caller's default, and a name with no matching live
        ' classification returns 999999.
        If strName.Length = 0 Then Return intDefault
        For Each typ As g_typJenre In g_tblJenre
            ' Deleted classifications are skipped, so a reused name resolves to the live entry.
            If Not typ.Deleted AndAlso typ.Name = strName Then Return typ.ID
        Next
        Return 999999
    End Function

    Friend Function FP_GetJenreText(ByVal intJenreNo As Integer, ByVal intDefault As Integer) As String
        ' The given number is tried first, then the default; unlike FP_GetJenreID, deleted entries
        ' still match here.
        For Each intID As Integer In {intJenreNo, intDefault}
            For Each typ As g_typJenre In g_tblJenre
                If typ.ID = intID Then Return typ.Name
            Next
        Next
        Return ""
    End Function

    Friend Function FP_IDSyuID(ByVal strName As String) As Integer
        For Each typ As g_typJenre In g_tblIDSyu
            If Not typ.Deleted AndAlso typ.Name = strName Then Return typ.ID
        Next
        ' An empty name gives -1 only when no live ID type has an empty name, because the loop
        ' runs first.
        If strName.Length = 0 Then Return -1
        Return 999999
    End Function

    Friend Function FP_IDsyuText(ByVal intAccSyu As Integer) As String
        For Each typ As g_typJenre In g_tblIDSyu
            ' Deleted ID types are included, so stored type numbers still resolve to their names.
            If typ.ID = intAccSyu Then Return typ.Name
        Next
        Return ""
    End Function

    ''' <summary>「(すべて)」＋削除されていない分類(シークレットは表示設定時のみ)。前回分類を再現する。</summary>
    Friend Sub GP_MakeJenreList(ByVal cboJenre As ToolStripComboBox)
        Dim intSelect As Integer = 0
        With cboJenre.Items
            .Clear()
            ' Index 0 is always the all-items entry, which is also the fallback selection.
            .Add("(すべて)")
            For Each typ As g_typJenre In g_tblJenre
                ' The secret classification (ID 9998) is listed only when g_blnShowSecret is set.
                If typ.Deleted OrElse (typ.ID = 9998 AndAlso Not g_blnShowSecret) Then Continue For
                .Add(typ.Name)
                ' The last classification is preselected only while g_blnFirstJenre is set, and
                ' the secret one also needs g_blnFirstSecret; otherwise the all-items entry stays
                ' selected.
                If g_blnFirstJenre AndAlso typ.ID = g_intLastJenreId AndAlso (typ.ID <> 9998 OrElse g_blnFirstSecret) Then
                    intSelect = .Count - 1
                End If
            Next
        End With
        cboJenre.SelectedIndex = intSelect
    End Sub

    Friend Sub GP_SetLastJenreID(ByVal strJenreName As String)
        ' Both an empty name (default -1) and an unknown name such as the all-items entry (999999)
        ' end up stored as -1.
        g_intLastJenreId = FP_GetJenreID(strJenreName, -1)
        If g_intLastJenreId = 999999 Then g_intLastJenreId = -1
    End Sub

    '------------------------------------------------------------------------------
    '●パスワードの暗号化・復号(Base64：同じ値は常に同じ文字列になる)
    '------------------------------------------------------------------------------
    Friend Function FP_GetEncordedString(ByVal strText As String) As String
        Return g_objBase64.Encode(strText)
    End Function

    Friend Function FP_GetDecordedString(ByVal strText As String) As String
        Return g_objBase64.Decode(strText)
    End Function

    ''' <summary>min～max 桁の、難易度の文字種を全て含むパスワード。記号は strKigou からのみ。</summary>
    Friend Function FP_MAKE_PASSWORD(ByVal intLenMin As Integer, ByVal intLenMax As Integer,
                                     ByVal intDiff As Integer, ByVal strKigou As String) As String
        Dim tblClass As New List(Of String)
        ' Example: difficulty 6 ("aA9#") with symbols "!@" gives four class strings; an empty
        ' symbol string drops the symbol class.
        For Each chrClass As Char In g_tblDiffClass(intDiff)
            Select Case chrClass
                Case "a"c : tblClass.Add("abcdefghijklmnopqrstuvwxyz")
                Case "A"c : tblClass.Add("ABCDEFGHIJKLMNOPQRSTUVWXYZ")
                Case "9"c : tblClass.Add("0123456789")
                Case "#"c : If strKigou.Length <> 0 Then tblClass.Add(strKigou)
            End Select
        Next
        ' An empty class list, as for difficulty 11, returns an empty password.
        If tblClass.Count = 0 Then Return ""
        ' Random.Next excludes its upper bound, hence the +1; for example, min 8 and max 12 give a
        ' length from 8 to 12.
        Dim intLen As Integer = g_objRandom.Next(intLenMin, intLenMax + 1)
        Dim chrPass(intLen - 1) As Char
        For i As Integer = 0 To intLen - 1
            '先頭から各文字種を１文字ずつ、残りは全文字種から
            Dim strClass As String = If(i < tblClass.Count, tblClass(i), String.Concat(tblClass))
            chrPass(i) = strClass(g_objRandom.Next(strClass.Length))
        Next
        '並びを混ぜる
        For i As Integer = intLen - 1 To 1 Step -1
            Dim j As Integer = g_objRandom.Next(i + 1)
            Dim chrWork As Char = chrPass(i) : chrPass(i) = chrPass(j) : chrPass(j) = chrWork
        Next
        Return New String(chrPass)
    End Function

    ''' <summary>記号文字種の検査：記号を使う難易度では必須、英数字・空白・全角は不可。</summary>
    Friend Function FP_CheckMarkStrings(ByVal strMark As String, ByVal intPwDiff As Integer, ByRef strMsg As String) As Boolean
        If strMark.Length = 0 Then
            ' An empty symbol set fails only for difficulties whose class string contains "#" (4,
            ' 5, 6 and 9); out-of-range difficulties pass.
            If intPwDiff >= 0 AndAlso intPwDiff < g_tblDiffClass.Length AndAlso g_tblDiffClass(intPwDiff).Contains("#") Then
                strMsg = "記号を使う難易度では「記号文字種」を指定して下さい。"
                Return False
            End If
            Return True
        End If
        For Each chrMark As Char In strMark
            ' Only code points 33 to 126 that are not letters or digits are allowed, so space,
            ' control and full-width characters fail.
            If AscW(chrMark) <= 32 OrElse AscW(chrMark) >= 127 OrElse Char.IsLetterOrDigit(chrMark) Then
                strMsg = "「記号文字種」には半角の記号のみ指定できます。(" & chrMark & ")"
                Return False
            End If
            ' A duplicate shows as different first and last positions, and the first repeated
            ' character is reported.
            If strMark.IndexOf(chrMark) <> strMark.LastIndexOf(chrMark) Then
                strMsg = "「記号文字種」に同じ記号が重複しています。(" & chrMark & ")"
                Return False
            End If
        Next
        Return True
    End Function

    Friend Function FP_GetPassDiffText(ByVal intPwDiff As Integer) As String
        If intPwDiff < 0 OrElse intPwDiff > g_tblDiffText.GetUpperBound(0) Then Return ""
        Return g_tblDiffText(intPwDiff)
    End Function

    ''' <summary>CBO_UPD_INTERVAL の位置から次回変更日。0(不定期)は Date.MinValue。</summary>
    Friend Function FP_SumNextChgDate(ByVal dteBase As Date, ByVal intInterval As Integer) As Date
        ' A base of Date.MinValue (no change date) always gives no next date.
        If dteBase = Date.MinValue Then Return Date.MinValue
        Select Case intInterval
            Case 1 : Return dteBase.AddDays(7)
            Case 2 : Return dteBase.AddDays(14)
            ' AddMonths clamps to the end of a shorter month when the base day does not exist
            ' there.
            Case 3 : Return dteBase.AddMonths(1)
            Case 4 : Return dteBase.AddMonths(2)
            Case 5 : Return dteBase.AddMonths(3)
            Case 6 : Return dteBase.AddMonths(6)
            Case 7 : Return dteBase.AddYears(1)
            Case 8 : Return dteBase.AddYears(2)
            Case 9 : Return dteBase.AddYears(3)
            Case Else : Return Date.MinValue
        End Select
    End Function

    '------------------------------------------------------------------------------
    '●使い回しパスワード(DUP_PASS_INFO)
    '------------------------------------------------------------------------------
    Private Function FP_GetDupCount(ByVal strPasswordEnc As String, ByRef intCount As Integer,
                                    ByRef blnExists As Boolean, ByRef strMsg As String) As Boolean
        Dim dtbDup As DataTable = Nothing
        If Not FP_ExecuteSQLP("SELECT [DUP_KENSU] FROM [DUP_PASS_INFO] WHERE [PASSWORD_ENC]=?;", dtbDup, strMsg, strPasswordEnc) Then Return False
        ' A missing row gives count 0 and blnExists False, which later chooses an insert rather
        ' than an update.
        blnExists = dtbDup.Rows.Count <> 0
        intCount = If(blnExists, CInt(dtbDup.Rows(0).Item(0)), 0)
        Return True
    End Function

    Private Sub GP_AppendDupPassSQL(ByVal strPasswordEnc As String, ByVal intCount As Integer,
                                    ByVal blnExists As Boolean, ByRef tblSQL() As String)
        If blnExists Then
            GP_AppendSQL(FP_SqlUpdateCommon("[DUP_PASS_INFO]") & ",[DUP_KENSU]=" & intCount.ToString &
                         " WHERE [PASSWORD_ENC]=" & FP_EditSQLString(strPasswordEnc) & ";", tblSQL)
        Else
            Dim strTimeStamp As String = FP_EditSQLDateTime(Now)
            ' A new row continues g_strSQL_BaseIDP with two timestamps, the encoded password and
            ' the count.
            GP_AppendSQL(g_strSQL_BaseIDP & "," & strTimeStamp & "," & strTimeStamp & "," & FP_EditSQLString(strPasswordEnc) & "," & intCount.ToString & ");", tblSQL)
        End If
    End Sub

    ''' <summary>
    ''' 登録区分の前後(0:無し 9:削除)とパスワードの前後から使用件数を更新するSQLを追加し、
    ''' 前(P)と後(C)のパスワードの更新後の件数を返す。変化が無ければSQLは追加しない。
    ''' </summary>
    Friend Function FP_UpdateDupPassInfo(ByVal intKbnBefore As Integer, ByVal intKbnAfter As Integer,
                                         ByVal strPasswordEncP As String, ByVal strPasswordEncC As String,
                                         ByRef intDupCountP As Integer, ByRef intDupCountC As Integer,
                                         ByRef strMsg As String, ByRef tblSQL() As String) As Boolean
        ' The old password counted only if the item existed before (kind not 0) and was not
        ' deleted; the new one counts unless the item is now deleted.
        Dim blnUseP As Boolean = (intKbnBefore <> 0 AndAlso intKbnBefore <> enmDbTourokuKbn.Deleted)
        Dim blnUseC As Boolean = (intKbnAfter <> enmDbTourokuKbn.Deleted)
        Dim blnExistsP As Boolean, blnExistsC As Boolean
        ' Both counts are read before any change, so the returned values start from the stored
        ' numbers.
        If Not FP_GetDupCount(strPasswordEncP, intDupCountP, blnExistsP, strMsg) Then Return False
        If Not FP_GetDupCount(strPasswordEncC, intDupCountC, blnExistsC, strMsg) Then Return False
        ' When both usage flags and both passwords are unchanged, no SQL is added and the stored
        ' counts are returned.
        If blnUseP = blnUseC AndAlso strPasswordEncP = strPasswordEncC Then Return True

        If blnUseP Then
            intDupCountP -= 1
            ' With the same password, reaching here means the item is now deleted, so both
            ' returned counts are the decremented value; for example, 3 gives 2.
            If strPasswordEncP = strPasswordEncC Then intDupCountC = intDupCountP
            GP_AppendDupPassSQL(strPasswordEncP, intDupCountP, blnExistsP, tblSQL)
        End If
        If blnUseC Then
            intDupCountC += 1
            ' With the same password, reaching here means the item did not count before, so both
            ' returned counts are the incremented value; for example, 3 gives 4.
            If strPasswordEncP = strPasswordEncC Then intDupCountP = intDupCountC
            GP_AppendDupPassSQL(strPasswordEncC, intDupCountC, blnExistsC OrElse (blnUseP AndAlso strPasswordEncP = strPasswordEncC), tblSQL)
        End If
        Return True
    End Function

    ''' <summary>ACCOUNT2 から DUP_PASS_INFO を作り直す(一括取込み後)。</summary>
    Friend Function FP_SetDupPassInfo(ByRef strMsg As String) As Boolean
        Dim dtbPass As DataTable = Nothing
        ' Counts the non-deleted accounts (kind other than 9) for each stored password value.
        If Not FP_ExecuteSQLP("SELECT [PASSWORD],COUNT(*) FROM [ACCOUNT2] WHERE [TOUROKU_KBN]<>9 GROUP BY [PASSWORD];", dtbPass, strMsg) Then Return False
        ' The list opens with the statement from FP_SqlDeleteCommon for DUP_PASS_INFO, followed by
        ' one insert per password group, and runs as a single batch.
        Dim tblSQL() As String = New String() {FP_SqlDeleteCommon("[DUP_PASS_INFO]", "", True)}
        For Each row As DataRow In dtbPass.Rows
            ' Passing False forces an insert for every group.
            GP_AppendDupPassSQL(FP_GetTextFromField(row.Item(0)), CInt(row.Item(1)), False, tblSQL)
        Next
        If Not g_objClsOleDbIo.ExecuteSQL2OLE(tblSQL) Then
            strMsg = g_objClsOleDbIo.prpFatalErrMSG
            Return False
        End If
        Return True
    End Function

    ''' <summary>使い回し(3件以上)のパスワード一覧。blnDecode：平文にする　blnExclLocal：ローカルアカウントを数えない</summary>
    Friend Function FP_GetDupPassInfo(ByRef tblDupPass() As g_typDupPassInfo, ByRef strMsg As String,
                                      ByVal blnDecode As Boolean, ByVal blnExclLocal As Boolean) As Boolean
        Dim dtbDup As DataTable = Nothing
        Dim strSQL As String = "SELECT D.[PASSWORD_ENC],COUNT(*) FROM [DUP_PASS_INFO] AS D INNER JOIN [ACCOUNT2] AS A"
        ' DUP_KENSU>=3 filters the stored rows, while COUNT(*) recounts the matching live accounts
        ' when the query runs.
        strSQL &= " ON (A.[PASSWORD]=D.[PASSWORD_ENC]) WHERE D.[TOUROKU_KBN]<>9 AND D.[DUP_KENSU]>=3 AND A.[TOUROKU_KBN]<>9"
        If blnExclLocal Then strSQL &= " AND A.[LOCAL_ACCOUNT]<>1"
        strSQL &= " GROUP BY D.[PASSWORD_ENC] ORDER BY COUNT(*) DESC,D.[PASSWORD_ENC];"
        If Not FP_ExecuteSQLP(strSQL, dtbDup, strMsg) Then Return False
        Dim tbl(-1) As g_typDupPassInfo
        For Each row As DataRow In dtbDup.Rows
            ' Excluding local accounts can drop a count below 3, so it is checked again; for
            ' example, DUP_KENSU 3 with one local account counts 2 and is skipped.
            If CInt(row.Item(1)) < 3 Then Continue For
            ' The array grows by one element per kept row, keeping the query's order: the most
            ' used first, then by encoded value.
            ReDim Preserve tbl(tbl.Length)
            Dim strPass As String = FP_GetTextFromField(row.Item(0))
            tbl(tbl.Length - 1).Password = If(blnDecode, FP_GetDecordedString(strPass), strPass)
            tbl(tbl.Length - 1).CntUse = CInt(row.Item(1))
        Next
        ' An empty result gives a zero-length array, not Nothing.
        tblDupPass = tbl
        Return True
    End Function

    '------------------------------------------------------------------------------
    '●文字列・日付の編集
    '------------------------------------------------------------------------------
    Friend Sub GP_AppendMessage(ByRef strMsg As String, ByVal strAdd As String)
        ' A CRLF is added only before the second and later messages.
        If strMsg.Length <> 0 Then strMsg &= vbCrLf
        strMsg &= strAdd
    End Sub

    Friend Function FP_GetTextFromControl(ByVal objControl As Control) As String
        Return objControl.Text.Trim()
    End Function

    Friend Function FP_GetTextFromField(ByVal objFld As Object) As String
        If objFld Is Nothing OrElse DBNull.Value.Equals(objFld) Then Return ""
        ' Nothing and DBNull become ""; any other value is converted to text and trimmed.
        Return objFld.ToString().Trim()
    End Function

    ''' <summary>日付を yyyy/MM/dd で返す。日付でなければ "" と Date.MinValue。</summary>
    Friend Function FP_GetTextDate(ByVal objDate As Object, ByRef dteOut As Date) As String
        dteOut = Date.MinValue
        If objDate Is Nothing OrElse DBNull.Value.Equals(objDate) Then Return ""
        Dim dteWork As Date
        If TypeOf objDate Is Date Then
            dteWork = CDate(objDate)
        ElseIf Not Date.TryParse(objDate.ToString, dteWork) Then
            Return ""
        End If
        ' Dates on or before the sentinel used for unset dates give "" and leave dteOut as
        ' Date.MinValue.
        If dteWork <= #1/1/1900# Then Return ""
        dteOut = dteWork
        ' Escaped slashes keep "/" whatever the culture's date separator is.
        Return dteWork.ToString("yyyy\/MM\/dd")
    End Function

    Friend Function FP_GetTextTime(ByVal objDate As Object) As String
        Dim dteWork As Date
        If FP_GetTextDate(objDate, dteWork).Length = 0 Then Return ""
        ' Uses the date parsed by FP_GetTextDate, so the same validity rules apply; the colons are
        ' escaped against the culture's time separator.
        Return dteWork.ToString("yyyy\/MM\/dd HH\:mm\:ss")
    End Function

    ''' <summary>テキスト出力の項目表。保存された並び順・選択(My.Settings)を反映して返す。</summary>
    Friend Function FP_MakeInfoTable2(ByVal blnReset As Boolean) As g_typInfoTable2()
        ' Each row holds the caption, the field position in the ACCOUNT2 layout, the value kind,
        ' the password flag and the required flag.
        Dim tblDef(,) As Object = {
            {"№", 3, e_Syubetsu.eSTR, False, True}, {"分類", 4, e_Syubetsu.eID, False, False},
            {"表示順", 5, e_Syubetsu.eSTR, False, False}, {"タイトル", 6, e_Syubetsu.eSTR, False, True},
            {"URL", 7, e_Syubetsu.eSTR, False, False}, {"URL②", 8, e_Syubetsu.eSTR, False, False},
            {"ID①種別", 9, e_Syubetsu.eID, False, False}, {"ID①", 10, e_Syubetsu.eSTR, False, True},
            {"ID②種別", 11, e_Syubetsu.eID, False, False}, {"ID②", 12, e_Syubetsu.eSTR, False, False},
            {"ID③種別", 13, e_Syubetsu.eID, False, False}, {"ID③", 14, e_Syubetsu.eSTR, False, False},
            {"パスワード", 17, e_Syubetsu.eSTR, True, True}, {"メールアドレス", 18, e_Syubetsu.eSTR, False, False},
            {"変更日", 19, e_Syubetsu.eDAT, False, False}, {"前回のパスワード", 20, e_Syubetsu.eSTR, True, False},
            {"前回の変更日", 21, e_Syubetsu.eDAT, False, False}, {"次回変更日", 22, e_Syubetsu.eDAT, False, False},
            {"メモ", 37, e_Syubetsu.eSTR, False, False}}
        Dim intMax As Integer = tblDef.GetUpperBound(0)
        ' The global default table is rebuilt on every call, and tblInfo starts as its clone in
        ' default order.
        ReDim g_tblInfoTable2(intMax)
        For i As Integer = 0 To intMax
            g_tblInfoTable2(i) = New g_typInfoTable2 With {.Index = i, .Name = CStr(tblDef(i, 0)), .Pos = CInt(tblDef(i, 1)),
                .Syubetsu = CType(tblDef(i, 2), e_Syubetsu), .Password = CBool(tblDef(i, 3)),
                .Indispensable = CBool(tblDef(i, 4)), .SelectItem = True}
        Next
        Dim tblInfo() As g_typInfoTable2 = CType(g_tblInfoTable2.Clone(), g_typInfoTable2())
        ' Splitting an empty setting gives one element, so unsaved settings fail the length check
        ' below and the defaults are used.
        Dim tblSeq() As String = My.Settings.TextExportSeq.Split(ControlChars.Tab)
        Dim tblSel() As String = My.Settings.TextExportSel.Split(ControlChars.Tab)
        ' A reset request, or saved strings whose count differs from the table, returns the
        ' default order with every item selected.
        If blnReset OrElse tblSeq.Length <> intMax + 1 OrElse tblSel.Length <> intMax + 1 Then Return tblInfo
        For i As Integer = 0 To intMax
            Dim intRow As Integer
            If Not Integer.TryParse(tblSeq(i), intRow) OrElse intRow < 0 OrElse intRow > intMax Then Return tblInfo
            ' Entry i of the saved sequence is the row where item i goes; for example, a sequence
            ' starting with "2" puts № on row 2.
            tblInfo(intRow) = g_tblInfoTable2(i)
            ' Required items stay selected even if saved as "0"; any other item is selected only
            ' when saved as "1".
            tblInfo(intRow).SelectItem = (tblSel(i) = "1") OrElse g_tblInfoTable2(i).Indispensable
        Next
        Return tblInfo
    End Function

End Module
