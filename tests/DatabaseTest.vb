''' <summary>
''' 起動(clsSetupMDB)・MDB作成(clsMakeNewMdb)・OLE DB 入出力(clsOleDbIo)・オプション読込みと
''' バージョン・バックアップ(modWinSimplePasswordManager)。
''' </summary>
Public Class DatabaseTest

    <Fact>
    Public Sub Setup_SecondStartFindsTheDatabaseOfTheFirst()
        FP_SetupNewDatabase()
        Dim strFile As String = g_strMDBFileName
        Assert.True(IO.File.Exists(strFile))
        Dim objSetup As New clsSetupMDB
        ' A second Setup must find the file made by FP_SetupNewDatabase and leave g_strMDBVersion
        ' at the program's version string.
        Assert.True(objSetup.Setup(False), objSetup.prpFatalErrMSG)
        Assert.Equal(strFile, g_strMDBFileName)
        Assert.Equal(FP_EditVersion(), g_strMDBVersion)
    End Sub

    <Fact>
    Public Sub MakeMdb_MakesTablesWithDefaultRowsAndRefusesTheSameFolderAgain()
        FP_SetupNewDatabase()
        Dim dtb As DataTable = Nothing
        ' After FP_SetupNewDatabase, the account, index, history and duplicate tables start with
        ' no rows.
        For Each strTable As String In {"ACCOUNT2", "IDX_JENRE2", "HISTORY2", "DUP_PASS_INFO"}
            Assert.True(g_objClsOleDbIo.GetDataTableOLE("SELECT * FROM [" & strTable & "];", dtb), g_objClsOleDbIo.prpFatalErrMSG)
            Assert.Equal(0, dtb.Rows.Count)
        Next
        Assert.True(g_objClsOleDbIo.GetDataTableOLE("SELECT [JENRE_NO],[JENRE_NAME] FROM [MST_JENRE2] ORDER BY [JENRE_NO];", dtb))
        ' The masters are seeded with eight genre rows ordered by JENRE_NO, with '(その他)' last, and
        ' seven ID-type rows. PARAM2 row 0 holds the default symbol set.
        Assert.Equal(8, dtb.Rows.Count)
        Assert.Equal("(その他)", dtb.Rows(7).Item(1))
        Assert.True(g_objClsOleDbIo.GetDataTableOLE("SELECT [ACC_SYU] FROM [MST_ID_SYU2];", dtb))
        Assert.Equal(7, dtb.Rows.Count)
        Assert.True(g_objClsOleDbIo.GetDataTableOLE("SELECT [POL_PW_KIGOU] FROM [PARAM2] WHERE [PARAM_NO]=0;", dtb))
        Assert.Equal("#$-=?@[]_", dtb.Rows(0).Item(0))

        Dim objMake As New clsMakeNewMdb
        ' Making a database in a folder that already holds one fails, with a message containing
        ' '作成済み'.
        Assert.False(objMake.MakeMdb(g_strMDBFolder))
        Assert.Contains("作成済み", objMake.prpFatalErrMSG)
    End Sub

    <Fact>
    Public Sub GetDataTableOLE_ReadsJetJoinsIIfIsNullAndDateLiterals()
        FP_SetupNewDatabase()
        ' The row is written with a doubled quote in its title and with Jet #...# date literals.
        Dim tblSQL() As String = {
            g_strSQL_BaseIA & ",#2020-01-02 03:04:05#,#2020-01-02 03:04:05#,1,4,1,'T''1','','',0,'id',-1,'',-1,'',-1,''," &
            "'cA==','',#2020-01-02#,'',NULL,NULL,0,1,0,0,0,0,0,0,8,8,3,'#$',0,0,'');",
            FP_EditInsSQLCommonJ("#2020-01-02 03:04:05#") & ",1,4,1);"}
        ' The second statement, ending in 1,4,1, supplies the IDX_JENRE2 row that the INNER JOIN
        ' on JENRE_NO=4 needs. Without it the SELECT returns no row.
        Assert.True(g_objClsOleDbIo.ExecuteSQL2OLE(tblSQL), g_objClsOleDbIo.prpFatalErrMSG)
        ' The WHERE clause looks for 't''1' in lower case yet finds 'T'1', so the title comparison
        ' ignores case. The IIf(IsNull) terms replace a missing NEXT_CHANGE with a far date and a
        ' missing DUP_KENSU with 0.
        Dim strSQL As String = "SELECT A.[TITLE],IIf(A.[ENTRY_NAIYO1]=1,'○',''),IIf(IsNull(A.[NEXT_CHANGE]),#2099/12/31#,A.[NEXT_CHANGE])," &
            "A.[CHANGE_DATE],IIf(IsNull(D.[DUP_KENSU]),0,D.[DUP_KENSU]) FROM (([ACCOUNT2] AS A" &
            " LEFT OUTER JOIN [MST_JENRE2] AS J ON (J.[JENRE_NO]=A.[JENRE_NO]))" &
            " LEFT OUTER JOIN [DUP_PASS_INFO] AS D ON (D.[PASSWORD_ENC]=A.[PASSWORD] AND D.[TOUROKU_KBN]<>9))" &
            " INNER JOIN [IDX_JENRE2] AS I ON (I.[ENTRY_NO]=A.[ENTRY_NO] AND I.[JENRE_NO]=4) WHERE A.[TITLE]='t''1';"
        Dim dtb As DataTable = Nothing
        Assert.True(g_objClsOleDbIo.GetDataTableOLE(strSQL, dtb), g_objClsOleDbIo.prpFatalErrMSG)
        Assert.Equal(1, dtb.Rows.Count)
        With dtb.Rows(0)
            Assert.Equal("T'1", .Item(0))
            Assert.Equal("○", .Item(1))
            Assert.False(.Item(2) < Today)
            Assert.Equal(#1/2/2020#, .Item(3))
            ' No DUP_PASS_INFO row matches, so the LEFT JOIN gives null, which the IIf turns into
            ' 0.
            Assert.Equal(0, CInt(.Item(4)))
        End With
    End Sub

    <Fact>
    Public Sub ExecuteSQL2OLE_FailingLastStatementAppliesNone()
        FP_SetupNewDatabase()
        Dim tblSQL() As String = {"UPDATE [PARAM2] SET [MAIN_EMAIL]='x@example.com' WHERE [PARAM_NO]=0;",
                                  "UPDATE [NO_SUCH_TABLE] SET [A]=1;"}
        ' The first UPDATE is valid on its own, but the batch fails on the missing table, and the
        ' message names that table. MAIN_EMAIL still being empty afterwards shows that the whole
        ' batch is undone together.
        Assert.False(g_objClsOleDbIo.ExecuteSQL2OLE(tblSQL))
        Assert.Contains("NO_SUCH_TABLE", g_objClsOleDbIo.prpFatalErrMSG)
        Dim dtb As DataTable = Nothing
        Assert.True(g_objClsOleDbIo.GetDataTableOLE("SELECT [MAIN_EMAIL] FROM [PARAM2];", dtb))
        Assert.Equal("", dtb.Rows(0).Item(0))
    End Sub

    <Fact>
    Public Sub GetOption_ReadsTheDefaultsThatMakeMdbWrote()
        FP_SetupNewDatabase()
        ' The globals are blanked first, so the assertions prove that FP_GetOption reloaded them
        ' from the database.
        g_intPassLength = 0 : g_strPassKigou = "" : g_tblSightNaiyou(5) = ""
        Dim strMsg As String = ""
        Assert.True(FP_GetOption(strMsg), strMsg)
        Assert.Equal(0, g_intLoginMode)
        Assert.Equal("", g_strLoginPassword)
        Assert.Equal(8, g_intPassLength)
        Assert.Equal("#$-=?@[]_", g_strPassKigou)
        Assert.Equal("年齢や生年月日など", g_tblSightNaiyou(5))
        Assert.Equal(8, g_tblJenre.Length)
        ' g_tblIDSyu2 has seven entries, matching the seven MST_ID_SYU2 rows, and the first entry
        ' is empty.
        Assert.Equal({"", "ユーザーID", "アカウントID", "支店コード", "口座番号", "メールアドレス", "(その他)"}, g_tblIDSyu2)
    End Sub

    <Fact>
    Public Sub EditVersion_OrdersVersionsAsTheUpdateCheckCompares()
        Assert.Equal("002.000.000.000", FP_EditVersion())
        Assert.True(FP_EditVersion2("2.0.0.0") = FP_EditVersion())
        Assert.True(FP_EditVersion2("1.10.0.0") < FP_EditVersion())
        Assert.True(FP_EditVersion2("10.0.0.1" & vbCrLf) > FP_EditVersion())
    End Sub

    <Fact>
    Public Sub MdbBackUp_CopiesIntoTodaysFolderThatRestoreLooksFor()
        FP_SetupNewDatabase()
        g_strBackUpPath = IO.Path.Combine(g_strMDBFolder, "backup") & IO.Path.DirectorySeparatorChar
        IO.Directory.CreateDirectory(g_strBackUpPath)
        ' A nonzero count lets the assertion below show that the backup resets it to 0.
        g_intUnBackupUpdateCnt = 3
        Using tmr = FP_AnswerDialogs("OK")
            Assert.True(FP_MDB_BackUp(Nothing))
        End Using
        ' The copy goes into a subfolder named after today's date in yyyyMMdd form, the same path
        ' the restore test opens later.
        Assert.True(IO.File.Exists(IO.Path.Combine(g_strBackUpPath, Today.ToString("yyyyMMdd"), "WinSimplePasswordManager2.mdb")))
        Assert.Equal(0, g_intUnBackupUpdateCnt)
        Assert.Equal(Today, g_dteLastBackupDate)
    End Sub

    <Fact>
    Public Sub CheckAfterVerUp_LeavesTheDatabaseAtTheProgramVersion()
        FP_SetupNewDatabase()
        ' Rewinding VERSION to an older string makes FP_CheckAfterVerUp take the upgrade path. It
        ' is answered with 'アップグレード', and afterwards the database reports the program version.
        Assert.True(g_objClsOleDbIo.ExecuteSQL1OLE("UPDATE [PARAM2] SET [VERSION]='000.009.005.001';"))
        Dim blnVerUp As Boolean = False
        Dim strMsg As String = ""
        Using tmr = FP_AnswerDialogs("アップグレード")
            Assert.True(FP_CheckAfterVerUp("000.009.005.001", blnVerUp, strMsg), strMsg)
        End Using
        Assert.True(blnVerUp)
        Assert.Equal(FP_EditVersion(), g_strMDBVersion)
    End Sub

    <Fact>
    Public Sub Setup_Ver1UpgradeCancelledLeavesNoNewDatabase()
        FP_SetupNewDatabase()
        ' Renaming the database to the older file name leaves only that file, so Setup offers the
        ' version upgrade. Cancelling it fails Setup with the stated message, and no new database
        ' is created.
        IO.File.Move(g_strMDBFileName, IO.Path.Combine(g_strMDBFolder, "WinSimplePasswordManager.mdb"))
        Dim objSetup As New clsSetupMDB
        Using tmr = FP_AnswerDialogs("キャンセル")
            Assert.False(objSetup.Setup(False))
        End Using
        Assert.Equal("バージョンアップが中止されました。", objSetup.prpFatalErrMSG)
        Assert.False(IO.File.Exists(g_strMDBFileName))
    End Sub

End Class
