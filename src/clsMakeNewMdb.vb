' Creates a new, empty Access .mdb database through late-bound DAO objects and fills it with this
' program's tables and starter rows. MakeMdb builds the file path and passes it to
' FP_MakeAccountMDB. That method gets a DAO engine, creates the database and sets its password,
' then runs seven table builders and three default-row inserters in a fixed order, stopping at the
' first one that returns False. Each table builder defines its fields with FP_MakeFieldMDB and its
' indexes with FP_MakeIndexMDB before appending the table. The inserters build INSERT text from
' module-level settings such as g_strLoginPassword and g_intLoginMode, so those settings must
' already hold the values to store before MakeMdb is called. Failure paths write a message into
' g_strFatalErrMSG, which callers read through prpFatalErrMSG after MakeMdb returns False.
Imports WinSimplePasswordManager.modMDBIO
Imports WinSimplePasswordManager.modWinSimplePasswordManager

''' <summary>
''' An instance keeps only the last error text, and MakeMdb clears it at the start of each run, so
''' one instance can be used for several runs.
''' </summary>
Friend Class clsMakeNewMdb

    ''' <summary>
    ''' Error text for the latest run; every assignment outside MakeMdb sits on a failure path, so
    ''' the text is empty after a successful run.
    ''' </summary>
    Private g_strFatalErrMSG As String = ""

    ''' <summary>
    ''' Returns whatever FP_MakeAccountMDB returns for a file with a fixed name inside strFolder;
    ''' IO.Path.Combine adds a separator only when strFolder does not already end with one.
    ''' </summary>
    Friend Function MakeMdb(ByVal strFolder As String) As Boolean

        '---------------------------------------------------------------------------
        ' 機能      : Mdbファイルを新規に作成してテーブルを作成する関数
        '
        ' 返り値    : True  - 作成成功
        '             False - エラー
        '
        ' 引数      : ByVal strFolder As String   - (INPUT) 作成先フォルダ
        '
        ' 機能種別  : 汎用  20170103
        '---------------------------------------------------------------------------

        g_strFatalErrMSG = String.Empty

        ' データベースのファイル名
        Dim strMDBFilename As String = IO.Path.Combine(strFolder, "WinSimplePasswordManager2.mdb")
        ' データベースのパスワード
        Dim strPassword As String = "<DATABASE_PASSWORD>"

        ' mdbの作成
        MakeMdb = FP_MakeAccountMDB(strMDBFilename, strPassword)

    End Function

    '-------------------------------------------------
    ' FP_MakeAccountMDB
    '
    ' 口座管理用のmdbファイルを作成する
    ' 呼び出し元 : MakeMdb
    '-------------------------------------------------
    Private Function FP_MakeAccountMDB(ByVal strMDBFilename As String, ByVal strPassword As String) As Boolean

        ' Default result for the early exits below; the Exit Function in the existence check
        ' returns this False.
        FP_MakeAccountMDB = False

        ' 同名のデータベースがあったら作成しない
        If IO.File.Exists(strMDBFilename) = True Then
            ' An existing file is never opened or overwritten; the full path is added to the
            ' message so the caller can show which file blocked creation.
            g_strFatalErrMSG = "このデータベースは作成済みです。" & vbCrLf
            g_strFatalErrMSG &= strMDBFilename
            FP_MakeAccountMDB = False
            Exit Function
        End If

        ' --- DAO用変数
        Dim objDBEngine As Object = Nothing
        ' objDB receives the Database that CreateDatabase returns, and every later step works on
        ' it until it is closed. When FP_GetDaoDBEngine returns False, nothing in this class
        ' writes a message, so a False result can come with an empty prpFatalErrMSG.
        Dim objDB As Object = Nothing

        ' DBエンジンの取得
        If Not FP_GetDaoDBEngine(strMDBFilename, objDBEngine) Then Return False

        ' データベースの作成
        Try
            ' CreateDatabase creates the file on disk and opens it in one call; the Locale
            ' argument sets the collating order stored in the new database, which governs how text
            ' sorts in its indexes.
            objDB = objDBEngine.CreateDatabase(Name:=strMDBFilename,
                                               Locale:=";LANGID=0x0411;CP=932;COUNTRY=0")
        Catch ex As Exception
            ' The engine is released inside the Catch because the normal release further down is
            ' never reached on this path; objDB was never assigned here, so there is nothing else
            ' to release.
            g_strFatalErrMSG = "MDBデータベースが作成できません。" & vbCrLf
            g_strFatalErrMSG &= strMDBFilename & vbCrLf
            g_strFatalErrMSG &= ex.Message
            GP_ReleaseComObject(objDBEngine)
            Return False
        End Try

        ' From here on the engine object is not needed, and all work goes through objDB.
        ' NewPassword below passes an empty old password because a just-created database has none.
        ' An empty strPassword skips that call and leaves the file without a database password.
        FP_MakeAccountMDB = False

        ' アプリケーション作成のDBエンジンオブジェクトの解放
        GP_ReleaseComObject(objDBEngine)

        ' パスワードが指定無しになっていたらパスワードを設定する
        If strPassword.Length <> 0 Then

            ' データベースのパスワード設定
            objDB.NewPassword([String].Empty, strPassword)

        End If

        ' テーブル作成で失敗したら異常終了
        ' デフォルトレコードの作成で失敗したら異常終了
        If FP_MakeTable_ACCOUNT2(objDB) _
        AndAlso FP_MakeTable_IDX_JENRE2(objDB) _
        AndAlso FP_MakeTable_HISTORY2(objDB) _
        AndAlso FP_MakeTable_PARAM2(objDB) _
        AndAlso FP_MakeTable_MST_JENRE2(objDB) _
        AndAlso FP_MakeTable_MST_ID_SYU2(objDB) _
        AndAlso FP_MakeTable_DUP_PASS_INFO(objDB) _
        AndAlso FP_SetParamDefault(objDB) _
        AndAlso FP_SetMstJenreDefault(objDB) _
        AndAlso FP_SetMstIdSyuDefault(objDB) Then
            ' Reached only when all ten calls return True. AndAlso evaluates left to right and
            ' stops at the first False, so each default-row inserter runs only after every table
            ' exists. The message left in g_strFatalErrMSG is the one from the first step that
            ' failed.
            FP_MakeAccountMDB = True
        End If

        ' .mdb自身の終了処理
        objDB.Close()

        ' Close above and this release run on both the success and failure outcomes of the table
        ' steps, so the result only decides the return value.
        GP_ReleaseComObject(objDB)

    End Function

    '-------------------------------------------------
    ' FP_MakeTable_ACCOUNT2
    '
    ' 【口座管理】口座情報テーブルを作成する。
    ' 呼び出し元 : FP_MakeAccountMDB
    '-------------------------------------------------
    Private Function FP_MakeTable_ACCOUNT2(ByRef objMDB As Object) As Boolean

        ' CreateTableDef receives the name returned by FP_RemoveBrackets, while the INSERT
        ' builders further down pass the bracketed form to FP_SqlInsertCommon.
        Dim strTableID As String = FP_RemoveBrackets("[ACCOUNT2]", False)
        ' Every ACCOUNT2 field is created Required except CHANGE_DATE, CHANGE_DATE_P and
        ' NEXT_CHANGE, so only those three dates may be Null. TITLE is Required and does not allow
        ' a zero-length string, so it needs non-empty text. The other text and memo fields accept
        ' an empty string.
        Dim objTBL As Object = Nothing

        Try
            ' CreateTableDef only builds the definition in memory; the table exists in the file
            ' only after TableDefs.Append below succeeds.
            objTBL = objMDB.CreateTableDef(strTableID)
        Catch ex As Exception
            ' Exit Function in this Catch returns False because the function's result was never
            ' assigned.
            g_strFatalErrMSG = "テーブル「" & strTableID & "」が作成できません。"
            g_strFatalErrMSG &= vbCrLf & ex.Message
            Exit Function
        End Try

        ' フィールドの作成

        ' 01 区分番号
        If Not FP_MakeFieldMDB(objTBL, "TOUROKU_KBN", DaoDataTypeEnum.dbInteger, 0, True, False) Then Return False
        ' 02:作成年月日時分秒 
        If Not FP_MakeFieldMDB(objTBL, "CRE_TIME", DaoDataTypeEnum.dbDate, 0, True, False) Then Return False
        ' 03:更新年月日時分秒
        If Not FP_MakeFieldMDB(objTBL, "UPD_TIME", DaoDataTypeEnum.dbDate, 0, True, False) Then Return False
        ' 04 エントリーNo.
        If Not FP_MakeFieldMDB(objTBL, "ENTRY_NO", DaoDataTypeEnum.dbLong, 0, True, False) Then Return False
        ' 05 ジャンル番号
        If Not FP_MakeFieldMDB(objTBL, "JENRE_NO", DaoDataTypeEnum.dbLong, 0, True, False) Then Return False
        ' 06 表示順
        If Not FP_MakeFieldMDB(objTBL, "ORDER_NO", DaoDataTypeEnum.dbLong, 0, True, False) Then Return False
        ' 07 表題
        If Not FP_MakeFieldMDB(objTBL, "TITLE", DaoDataTypeEnum.dbText, 255, True, False) Then Return False
        ' 08 代表URL
        If Not FP_MakeFieldMDB(objTBL, "URL", DaoDataTypeEnum.dbText, 100, True, True) Then Return False
        ' 09 補助URL
        If Not FP_MakeFieldMDB(objTBL, "URL2", DaoDataTypeEnum.dbText, 100, True, True) Then Return False
        ' 10 ID種別１
        If Not FP_MakeFieldMDB(objTBL, "ACC_SYU1", DaoDataTypeEnum.dbInteger, 0, True, False) Then Return False
        ' 11 ID１
        If Not FP_MakeFieldMDB(objTBL, "ACC_ID1", DaoDataTypeEnum.dbText, 100, True, True) Then Return False
        ' 12 ID種別２
        If Not FP_MakeFieldMDB(objTBL, "ACC_SYU2", DaoDataTypeEnum.dbInteger, 0, True, False) Then Return False
        ' 13 ID２
        If Not FP_MakeFieldMDB(objTBL, "ACC_ID2", DaoDataTypeEnum.dbText, 100, True, True) Then Return False
        ' 14 ID種別３
        If Not FP_MakeFieldMDB(objTBL, "ACC_SYU3", DaoDataTypeEnum.dbInteger, 0, True, False) Then Return False
        ' 15 ID３
        If Not FP_MakeFieldMDB(objTBL, "ACC_ID3", DaoDataTypeEnum.dbText, 100, True, True) Then Return False
        ' 16 ID種別４
        If Not FP_MakeFieldMDB(objTBL, "ACC_SYU4", DaoDataTypeEnum.dbInteger, 0, True, False) Then Return False
        ' 17 ID４
        If Not FP_MakeFieldMDB(objTBL, "ACC_ID4", DaoDataTypeEnum.dbText, 100, True, True) Then Return False
        ' 18 パスワード
        If Not FP_MakeFieldMDB(objTBL, "PASSWORD", DaoDataTypeEnum.dbText, 255, True, True) Then Return False
        ' 19 登録メール
        If Not FP_MakeFieldMDB(objTBL, "EMAIL", DaoDataTypeEnum.dbText, 100, True, True) Then Return False
        ' 20 変更年月日 
        If Not FP_MakeFieldMDB(objTBL, "CHANGE_DATE", DaoDataTypeEnum.dbDate, 0, False, False) Then Return False
        ' 21 旧パスワード
        If Not FP_MakeFieldMDB(objTBL, "PASSWORD_P", DaoDataTypeEnum.dbText, 255, True, True) Then Return False
        ' 22 旧変更年月日 
        If Not FP_MakeFieldMDB(objTBL, "CHANGE_DATE_P", DaoDataTypeEnum.dbDate, 0, False, False) Then Return False
        ' 23 次回変更案内 
        If Not FP_MakeFieldMDB(objTBL, "NEXT_CHANGE", DaoDataTypeEnum.dbDate, 0, False, False) Then Return False
        ' 24 ローカル口座 
        If Not FP_MakeFieldMDB(objTBL, "LOCAL_ACCOUNT", DaoDataTypeEnum.dbInteger, 0, True, False) Then Return False
        ' 25 追加内容その１
        If Not FP_MakeFieldMDB(objTBL, "ENTRY_NAIYO1", DaoDataTypeEnum.dbInteger, 0, True, False) Then Return False
        ' 26 追加内容その２
        If Not FP_MakeFieldMDB(objTBL, "ENTRY_NAIYO2", DaoDataTypeEnum.dbInteger, 0, True, False) Then Return False
        ' 27 追加内容その３
        If Not FP_MakeFieldMDB(objTBL, "ENTRY_NAIYO3", DaoDataTypeEnum.dbInteger, 0, True, False) Then Return False
        ' 28 追加内容その４
        If Not FP_MakeFieldMDB(objTBL, "ENTRY_NAIYO4", DaoDataTypeEnum.dbInteger, 0, True, False) Then Return False
        ' 29 追加内容その５
        If Not FP_MakeFieldMDB(objTBL, "ENTRY_NAIYO5", DaoDataTypeEnum.dbInteger, 0, True, False) Then Return False
        ' 30 追加内容その６
        If Not FP_MakeFieldMDB(objTBL, "ENTRY_NAIYO6", DaoDataTypeEnum.dbInteger, 0, True, False) Then Return False
        ' 31 パスワード変更周期
        If Not FP_MakeFieldMDB(objTBL, "PW_INTERVAL", DaoDataTypeEnum.dbInteger, 0, True, False) Then Return False
        ' 32 生成パスワード桁数
        If Not FP_MakeFieldMDB(objTBL, "PW_KETASU", DaoDataTypeEnum.dbInteger, 0, True, False) Then Return False
        ' 33 生成パスワード桁数(記号除く)
        If Not FP_MakeFieldMDB(objTBL, "PW_KETASU_M", DaoDataTypeEnum.dbInteger, 0, True, False) Then Return False
        ' 34 生成パスワード差分数
        If Not FP_MakeFieldMDB(objTBL, "PW_DIFF", DaoDataTypeEnum.dbInteger, 0, True, False) Then Return False
        ' 35 使用する記号
        If Not FP_MakeFieldMDB(objTBL, "PW_KIGOU", DaoDataTypeEnum.dbText, 255, True, True) Then Return False
        ' 36 クリップボードクリア秒
        If Not FP_MakeFieldMDB(objTBL, "CLOSE_PWCOPY", DaoDataTypeEnum.dbInteger, 0, True, False) Then Return False
        ' 37 メモを伏字にしない
        If Not FP_MakeFieldMDB(objTBL, "NO_MASK_MEMO", DaoDataTypeEnum.dbInteger, 0, True, False) Then Return False
        ' 38 メモ内容
        If Not FP_MakeFieldMDB(objTBL, "MEMO", DaoDataTypeEnum.dbMemo, 0, True, True) Then Return False


        ' 01世代管理インデックス作成
        If Not FP_MakeIndexMDB(objTBL, "PriKey", New String() {"ENTRY_NO"}, True) Then Return False
        ' 02  インデックス作成
        If Not FP_MakeIndexMDB(objTBL, "Index1", New String() {"TOUROKU_KBN"}, False) Then Return False
        ' 03  インデックス作成
        If Not FP_MakeIndexMDB(objTBL, "Index2", New String() {"ORDER_NO"}, False) Then Return False

        ' All fields and indexes must be added before this Append, because this is the step that
        ' stores the definition in the file. PriKey on ENTRY_NO allows one row per entry number,
        ' while Index1 and Index2 allow duplicate TOUROKU_KBN and ORDER_NO values.
        Try
            objMDB.TableDefs.Append(objTBL)
        Catch ex As Exception
            g_strFatalErrMSG = "テーブル「" & strTableID & "」が追加できません。"
            g_strFatalErrMSG &= vbCrLf & ex.Message
            GP_ReleaseComObject(objTBL)
            Exit Function
        End Try

        ' The TableDefs collection now holds the table, so the local reference is handed to
        ' GP_ReleaseComObject before the method reports success.
        GP_ReleaseComObject(objTBL)

        Return True

    End Function

    '-------------------------------------------------
    ' FP_MakeTable_IDX_JENRE2
    '
    ' 【ジャンル関連マスタ】ジャンル関連仮テーブルを作成する。
    ' 呼び出し元 : FP_MakeAccountMDB
    '-------------------------------------------------
    Private Function FP_MakeTable_IDX_JENRE2(ByRef objMDB As Object) As Boolean

        ' Every IDX_JENRE2 field is Required, and none of them is text, so no zero-length setting
        ' applies here.
        Dim strTableID As String = FP_RemoveBrackets("[IDX_JENRE2]", False)
        Dim objTBL As Object = Nothing

        Try
            ' A failure here leaves objTBL Nothing and returns False with the table name in the
            ' message.
            objTBL = objMDB.CreateTableDef(strTableID)
        Catch ex As Exception
            g_strFatalErrMSG = "テーブル「" & strTableID & "」が作成できません。"
            g_strFatalErrMSG &= vbCrLf & ex.Message
            Exit Function
        End Try

        ' フィールドの作成

        ' 01 区分番号
        If Not FP_MakeFieldMDB(objTBL, "TOUROKU_KBN", DaoDataTypeEnum.dbInteger, 0, True, False) Then Return False
        ' 02:作成年月日時分秒 
        If Not FP_MakeFieldMDB(objTBL, "CRE_TIME", DaoDataTypeEnum.dbDate, 0, True, False) Then Return False
        ' 03:更新年月日時分秒
        If Not FP_MakeFieldMDB(objTBL, "UPD_TIME", DaoDataTypeEnum.dbDate, 0, True, False) Then Return False
        ' 04  エントリーNO
        If Not FP_MakeFieldMDB(objTBL, "ENTRY_NO", DaoDataTypeEnum.dbLong, 0, True, False) Then Return False
        ' 05  ジャンルNo
        If Not FP_MakeFieldMDB(objTBL, "JENRE_NO", DaoDataTypeEnum.dbLong, 0, True, False) Then Return False
        ' 06  メイン・サブフラグ
        If Not FP_MakeFieldMDB(objTBL, "FLG_MAIN", DaoDataTypeEnum.dbInteger, 0, True, False) Then Return False

        ' 01世代管理インデックス作成
        If Not FP_MakeIndexMDB(objTBL, "PriKey", {"ENTRY_NO", "JENRE_NO"}, True) Then Return False
        ' 02  インデックス作成
        If Not FP_MakeIndexMDB(objTBL, "Index1", {"TOUROKU_KBN"}, False) Then Return False
        ' 03  インデックス作成
        If Not FP_MakeIndexMDB(objTBL, "Index2", {"JENRE_NO", "ENTRY_NO"}, False) Then Return False

        ' The composite PriKey on ENTRY_NO then JENRE_NO lets one entry appear once per genre; for
        ' example, entry 5 can have rows for genre 0 and genre 3 but not two rows for genre 3.
        ' Index2 lists the same two fields in the opposite order, so that index sorts by genre
        ' first.
        Try
            objMDB.TableDefs.Append(objTBL)
        Catch ex As Exception
            g_strFatalErrMSG = "テーブル「" & strTableID & "」が追加できません。"
            g_strFatalErrMSG &= vbCrLf & ex.Message
            GP_ReleaseComObject(objTBL)
            Exit Function
        End Try

        GP_ReleaseComObject(objTBL)

        Return True

    End Function

    '-------------------------------------------------
    ' FP_MakeTable_HISTORY2
    '
    ' 【口座管理】口座変更履歴テーブルを作成する。
    ' 呼び出し元 : FP_MakeAccountMDB
    '-------------------------------------------------
    Private Function FP_MakeTable_HISTORY2(ByRef objMDB As Object) As Boolean

        ' HISTORY2 stores the ID kinds as dbLong and its text fields as 255 characters, while
        ' ACCOUNT2 uses dbInteger and, except for PASSWORD, 100 characters. Values copied from
        ' ACCOUNT2 therefore fit in these columns.
        Dim strTableID As String = FP_RemoveBrackets("[HISTORY2]", False)
        Dim objTBL As Object = Nothing

        Try
            ' CreateTableDef only builds the definition in memory, as in the other table builders.
            objTBL = objMDB.CreateTableDef(strTableID)
        Catch ex As Exception
            g_strFatalErrMSG = "テーブル「" & strTableID & "」が作成できません。"
            g_strFatalErrMSG &= vbCrLf & ex.Message
            Exit Function
        End Try

        ' フィールドの作成

        ' 01 区分番号
        If Not FP_MakeFieldMDB(objTBL, "TOUROKU_KBN", DaoDataTypeEnum.dbInteger, 0, True, False) Then Return False
        ' 02:作成年月日時分秒 
        If Not FP_MakeFieldMDB(objTBL, "CRE_TIME", DaoDataTypeEnum.dbDate, 0, True, False) Then Return False
        ' 03:更新年月日時分秒
        If Not FP_MakeFieldMDB(objTBL, "UPD_TIME", DaoDataTypeEnum.dbDate, 0, True, False) Then Return False
        ' 04  エントリーNO
        If Not FP_MakeFieldMDB(objTBL, "ENTRY_NO", DaoDataTypeEnum.dbLong, 0, True, False) Then Return False
        ' 05  変更日時
        If Not FP_MakeFieldMDB(objTBL, "ENTRY_DATE", DaoDataTypeEnum.dbDate, 0, True, False) Then Return False
        ' 06 ID種別１
        If Not FP_MakeFieldMDB(objTBL, "ACC_SYU1", DaoDataTypeEnum.dbLong, 0, True, False) Then Return False
        ' 07 ID１
        If Not FP_MakeFieldMDB(objTBL, "ACC_ID1", DaoDataTypeEnum.dbText, 255, True, True) Then Return False
        ' 08 ID種別２
        If Not FP_MakeFieldMDB(objTBL, "ACC_SYU2", DaoDataTypeEnum.dbLong, 0, True, False) Then Return False
        ' 09 ID２
        If Not FP_MakeFieldMDB(objTBL, "ACC_ID2", DaoDataTypeEnum.dbText, 255, True, True) Then Return False
        ' 10 ID種別３
        If Not FP_MakeFieldMDB(objTBL, "ACC_SYU3", DaoDataTypeEnum.dbLong, 0, True, False) Then Return False
        ' 11 ID３
        If Not FP_MakeFieldMDB(objTBL, "ACC_ID3", DaoDataTypeEnum.dbText, 255, True, True) Then Return False
        ' 12 ID種別４
        If Not FP_MakeFieldMDB(objTBL, "ACC_SYU4", DaoDataTypeEnum.dbLong, 0, True, False) Then Return False
        ' 13 ID４
        If Not FP_MakeFieldMDB(objTBL, "ACC_ID4", DaoDataTypeEnum.dbText, 255, True, True) Then Return False
        ' 14 パスワード
        If Not FP_MakeFieldMDB(objTBL, "PASSWORD", DaoDataTypeEnum.dbText, 255, True, True) Then Return False
        ' 15 登録メール
        If Not FP_MakeFieldMDB(objTBL, "EMAIL", DaoDataTypeEnum.dbText, 255, True, True) Then Return False
        ' 16 代表URL
        If Not FP_MakeFieldMDB(objTBL, "URL", DaoDataTypeEnum.dbText, 255, True, True) Then Return False

        ' インデックス作成
        If Not FP_MakeIndexMDB(objTBL, "PriKey", New String() {"ENTRY_NO", "ENTRY_DATE"}, True) Then Return False
        ' インデックス作成
        If Not FP_MakeIndexMDB(objTBL, "Index1", New String() {"TOUROKU_KBN"}, False) Then Return False

        ' PriKey on ENTRY_NO then ENTRY_DATE means two history rows for the same entry need
        ' different ENTRY_DATE values; a second row with the same entry and timestamp is rejected
        ' when it is written.
        Try
            objMDB.TableDefs.Append(objTBL)
        Catch ex As Exception
            g_strFatalErrMSG = "テーブル「" & strTableID & "」が追加できません。"
            g_strFatalErrMSG &= vbCrLf & ex.Message
            GP_ReleaseComObject(objTBL)
            Exit Function
        End Try

        GP_ReleaseComObject(objTBL)

        Return True

    End Function

    '-------------------------------------------------
    ' FP_MakeTable_PARAM2
    '
    ' 【パラメータ】パラメータテーブルを作成する。
    ' 呼び出し元 : FP_MakeAccountMDB
    '-------------------------------------------------
    Private Function FP_MakeTable_PARAM2(ByRef objMDB As Object) As Boolean

        ' PARAM2 columns are created in the same order in which FP_SetParamDefault appends its
        ' values, so adding, removing or moving a field here means changing that method too.
        Dim strTableID As String = FP_RemoveBrackets("[PARAM2]", False)
        Dim objTBL As Object = Nothing

        Try
            ' A failure here returns False before any field of PARAM2 is defined.
            objTBL = objMDB.CreateTableDef(strTableID)
        Catch ex As Exception
            g_strFatalErrMSG = "テーブル「" & strTableID & "」が作成できません。"
            g_strFatalErrMSG &= vbCrLf & ex.Message
            Exit Function
        End Try

        ' フィールドの作成

        ' 01 区分番号
        If Not FP_MakeFieldMDB(objTBL, "TOUROKU_KBN", DaoDataTypeEnum.dbInteger, 0, True, False) Then Return False
        ' 02:作成年月日時分秒 
        If Not FP_MakeFieldMDB(objTBL, "CRE_TIME", DaoDataTypeEnum.dbDate, 0, True, False) Then Return False
        ' 03:更新年月日時分秒
        If Not FP_MakeFieldMDB(objTBL, "UPD_TIME", DaoDataTypeEnum.dbDate, 0, True, False) Then Return False
        ' 04  レコードNO
        If Not FP_MakeFieldMDB(objTBL, "PARAM_NO", DaoDataTypeEnum.dbInteger, 0, True, False) Then Return False
        ' 05  システムパスワードモード
        If Not FP_MakeFieldMDB(objTBL, "SYS_PW_MODE", DaoDataTypeEnum.dbInteger, 0, True, False) Then Return False
        ' 06  ログインパスワード
        If Not FP_MakeFieldMDB(objTBL, "SYS_PASSWORD", DaoDataTypeEnum.dbText, 255, True, True) Then Return False
        ' 07  システムパスワードのヒント
        If Not FP_MakeFieldMDB(objTBL, "SYS_PW_HINT", DaoDataTypeEnum.dbText, 100, True, True) Then Return False
        ' 08  最後に起動したバージョン
        If Not FP_MakeFieldMDB(objTBL, "VERSION", DaoDataTypeEnum.dbText, 20, True, True) Then Return False
        ' 09  主連絡先Eメール
        If Not FP_MakeFieldMDB(objTBL, "MAIN_EMAIL", DaoDataTypeEnum.dbText, 100, True, True) Then Return False
        ' 10  パスワード伏せモード
        If Not FP_MakeFieldMDB(objTBL, "USE_PW_MASK", DaoDataTypeEnum.dbInteger, 0, True, False) Then Return False
        ' 11  シークレットを使う
        If Not FP_MakeFieldMDB(objTBL, "USE_SECRET", DaoDataTypeEnum.dbInteger, 0, True, False) Then Return False
        ' 12  共有シークレットを使う
        If Not FP_MakeFieldMDB(objTBL, "USE_CLOUD_SEC", DaoDataTypeEnum.dbInteger, 0, True, False) Then Return False
        ' 13  メモを伏せない
        If Not FP_MakeFieldMDB(objTBL, "NO_MASK_MEMO", DaoDataTypeEnum.dbInteger, 0, True, False) Then Return False
        ' 14  シークレット識別番号(下限)
        If Not FP_MakeFieldMDB(objTBL, "SECRET_SEQ_MIN", DaoDataTypeEnum.dbInteger, 0, True, False) Then Return False
        ' 15  シークレット識別番号(上限)
        If Not FP_MakeFieldMDB(objTBL, "SECRET_SEQ_MAX", DaoDataTypeEnum.dbInteger, 0, True, False) Then Return False
        ' 16  生成パスワード桁数
        If Not FP_MakeFieldMDB(objTBL, "POL_PW_KETASU", DaoDataTypeEnum.dbInteger, 0, True, False) Then Return False
        ' 17  生成パスワード差分数
        If Not FP_MakeFieldMDB(objTBL, "POL_PW_DIFF", DaoDataTypeEnum.dbInteger, 0, True, False) Then Return False
        ' 18  使用する記号
        If Not FP_MakeFieldMDB(objTBL, "POL_PW_KIGOU", DaoDataTypeEnum.dbText, 255, True, True) Then Return False
        ' 19  クリップボードクリア秒
        If Not FP_MakeFieldMDB(objTBL, "COPY_CLEAR_SEC", DaoDataTypeEnum.dbInteger, 0, True, False) Then Return False
        ' 20  メモを伏字にしない
        If Not FP_MakeFieldMDB(objTBL, "CLOSE_PWCOPY", DaoDataTypeEnum.dbInteger, 0, True, False) Then Return False
        ' 21  識別番号
        If Not FP_MakeFieldMDB(objTBL, "SEQ_COMM", DaoDataTypeEnum.dbMemo, 0, True, True) Then Return False
        ' 22  任意入力1
        If Not FP_MakeFieldMDB(objTBL, "ENTRY_NAIYO1", DaoDataTypeEnum.dbText, 100, True, True) Then Return False
        ' 23  任意入力2
        If Not FP_MakeFieldMDB(objTBL, "ENTRY_NAIYO2", DaoDataTypeEnum.dbText, 100, True, True) Then Return False
        ' 24  任意入力3
        If Not FP_MakeFieldMDB(objTBL, "ENTRY_NAIYO3", DaoDataTypeEnum.dbText, 100, True, True) Then Return False
        ' 25  任意入力4
        If Not FP_MakeFieldMDB(objTBL, "ENTRY_NAIYO4", DaoDataTypeEnum.dbText, 100, True, True) Then Return False
        ' 26  任意入力5
        If Not FP_MakeFieldMDB(objTBL, "ENTRY_NAIYO5", DaoDataTypeEnum.dbText, 100, True, True) Then Return False
        ' 27  任意入力6
        If Not FP_MakeFieldMDB(objTBL, "ENTRY_NAIYO6", DaoDataTypeEnum.dbText, 100, True, True) Then Return False
        ' 28  初期表示ジャンル
        If Not FP_MakeFieldMDB(objTBL, "FIRST_JENRE", DaoDataTypeEnum.dbInteger, 0, True, False) Then Return False
        ' 29  初期表示シークレット
        If Not FP_MakeFieldMDB(objTBL, "FIRST_SECRET", DaoDataTypeEnum.dbInteger, 0, True, False) Then Return False

        ' インデックス作成
        If Not FP_MakeIndexMDB(objTBL, "PriKey", New String() {"PARAM_NO"}, True) Then Return False

        ' PriKey on PARAM_NO makes each parameter row number unique; FP_SetParamDefault writes the
        ' row with PARAM_NO 0.
        Try
            objMDB.TableDefs.Append(objTBL)
        Catch ex As Exception
            g_strFatalErrMSG = "テーブル「" & strTableID & "」が追加できません。"
            g_strFatalErrMSG &= vbCrLf & ex.Message
            GP_ReleaseComObject(objTBL)
            Exit Function
        End Try

        GP_ReleaseComObject(objTBL)

        Return True

    End Function

    '-------------------------------------------------
    ' FP_MakeTable_MST_JENRE2
    '
    ' 【口座管理】ﾄﾞﾒｲﾝ分類マスタテーブルを作成する。
    ' 呼び出し元 : FP_MakeAccountMDB
    '-------------------------------------------------
    Private Function FP_MakeTable_MST_JENRE2(ByRef objMDB As Object) As Boolean

        ' MST_JENRE2 holds the genre number, name and display order, and FP_SetMstJenreDefault
        ' fills it after the table is appended.
        Dim strTableID As String = FP_RemoveBrackets("[MST_JENRE2]", False)
        Dim objTBL As Object = Nothing

        Try
            objTBL = objMDB.CreateTableDef(strTableID)
        Catch ex As Exception
            g_strFatalErrMSG = "テーブル「" & strTableID & "」が作成できません。"
            g_strFatalErrMSG &= vbCrLf & ex.Message
            Exit Function
        End Try

        ' フィールドの作成

        ' 01 区分番号
        If Not FP_MakeFieldMDB(objTBL, "TOUROKU_KBN", DaoDataTypeEnum.dbInteger, 0, True, False) Then Return False
        ' 02:作成年月日時分秒 
        If Not FP_MakeFieldMDB(objTBL, "CRE_TIME", DaoDataTypeEnum.dbDate, 0, True, False) Then Return False
        ' 03:更新年月日時分秒
        If Not FP_MakeFieldMDB(objTBL, "UPD_TIME", DaoDataTypeEnum.dbDate, 0, True, False) Then Return False
        ' 04  ジャンルNo
        If Not FP_MakeFieldMDB(objTBL, "JENRE_NO", DaoDataTypeEnum.dbLong, 0, True, False) Then Return False
        ' 05  ジャンル名
        If Not FP_MakeFieldMDB(objTBL, "JENRE_NAME", DaoDataTypeEnum.dbText, 100, True, True) Then Return False
        ' 06  順番
        If Not FP_MakeFieldMDB(objTBL, "JENRE_SEQ", DaoDataTypeEnum.dbLong, 0, True, False) Then Return False

        ' インデックス作成
        If Not FP_MakeIndexMDB(objTBL, "PriKey", New String() {"JENRE_NO"}, True) Then Return False
        ' インデックス作成
        If Not FP_MakeIndexMDB(objTBL, "Index1", {"TOUROKU_KBN"}, False) Then Return False
        ' 03  インデックス作成
        If Not FP_MakeIndexMDB(objTBL, "Index2", {"JENRE_SEQ", "JENRE_NO"}, False) Then Return False

        ' Index2 on JENRE_SEQ then JENRE_NO sorts rows by display order, with the number breaking
        ' ties; PriKey keeps JENRE_NO unique.
        Try
            objMDB.TableDefs.Append(objTBL)
        Catch ex As Exception
            g_strFatalErrMSG = "テーブル「" & strTableID & "」が追加できません。"
            g_strFatalErrMSG &= vbCrLf & ex.Message
            GP_ReleaseComObject(objTBL)
            Exit Function
        End Try

        GP_ReleaseComObject(objTBL)

        Return True

    End Function

    '-------------------------------------------------
    ' FP_MakeTable_MST_ID_SYU2
    '
    ' 【口座管理】ID種別マスタテーブルを作成する。
    ' 呼び出し元 : FP_MakeAccountMDB
    '-------------------------------------------------
    Private Function FP_MakeTable_MST_ID_SYU2(ByRef objMDB As Object) As Boolean

        ' MST_ID_SYU2 has the same shape as MST_JENRE2: a number, a name that may be an empty
        ' string, and a display order.
        Dim strTableID As String = FP_RemoveBrackets("[MST_ID_SYU2]", False)
        Dim objTBL As Object = Nothing

        Try
            objTBL = objMDB.CreateTableDef(strTableID)
        Catch ex As Exception
            g_strFatalErrMSG = "テーブル「" & strTableID & "」が作成できません。"
            g_strFatalErrMSG &= vbCrLf & ex.Message
            Exit Function
        End Try

        ' フィールドの作成

        ' 01 区分番号
        If Not FP_MakeFieldMDB(objTBL, "TOUROKU_KBN", DaoDataTypeEnum.dbInteger, 0, True, False) Then Return False
        ' 02:作成年月日時分秒 
        If Not FP_MakeFieldMDB(objTBL, "CRE_TIME", DaoDataTypeEnum.dbDate, 0, True, False) Then Return False
        ' 03:更新年月日時分秒
        If Not FP_MakeFieldMDB(objTBL, "UPD_TIME", DaoDataTypeEnum.dbDate, 0, True, False) Then Return False
        ' 04  ID種別
        If Not FP_MakeFieldMDB(objTBL, "ACC_SYU", DaoDataTypeEnum.dbLong, 0, True, False) Then Return False
        ' 05  説明
        If Not FP_MakeFieldMDB(objTBL, "ACC_SYU_NAME", DaoDataTypeEnum.dbText, 100, True, True) Then Return False
        ' 06  表示順
        If Not FP_MakeFieldMDB(objTBL, "ACC_SYU_SEQ", DaoDataTypeEnum.dbLong, 0, True, False) Then Return False

        ' 01世代管理インデックス作成
        If Not FP_MakeIndexMDB(objTBL, "PriKey", New String() {"ACC_SYU"}, True) Then Return False
        ' 02  インデックス作成
        If Not FP_MakeIndexMDB(objTBL, "Index1", {"TOUROKU_KBN"}, False) Then Return False
        ' 03  インデックス作成
        If Not FP_MakeIndexMDB(objTBL, "Index2", {"ACC_SYU_SEQ", "ACC_SYU"}, False) Then Return False

        ' Index2 on ACC_SYU_SEQ then ACC_SYU orders rows by display sequence; PriKey rejects a
        ' repeated ACC_SYU.
        Try
            objMDB.TableDefs.Append(objTBL)
        Catch ex As Exception
            g_strFatalErrMSG = "テーブル「" & strTableID & "」が追加できません。"
            g_strFatalErrMSG &= vbCrLf & ex.Message
            GP_ReleaseComObject(objTBL)
            Exit Function
        End Try

        GP_ReleaseComObject(objTBL)

        Return True

    End Function

    '-------------------------------------------------
    ' FP_MakeTable_DUP_PASS_INFO
    '
    ' 【セキュリティチェック】重複パスワードテーブルを作成する。
    ' 呼び出し元 : FP_MakeAccountMDB
    '-------------------------------------------------
    Private Function FP_MakeTable_DUP_PASS_INFO(ByRef objMDB As Object) As Boolean

        ' In DUP_PASS_INFO the primary key is a text field, PASSWORD_ENC, instead of a number.
        Dim strTableID As String = FP_RemoveBrackets("[DUP_PASS_INFO]", False)
        Dim objTBL As Object = Nothing

        Try
            objTBL = objMDB.CreateTableDef(strTableID)
        Catch ex As Exception
            g_strFatalErrMSG = "テーブル「" & strTableID & "」が作成できません。"
            g_strFatalErrMSG &= vbCrLf & ex.Message
            Exit Function
        End Try

        ' フィールドの作成

        ' 01 区分番号
        If Not FP_MakeFieldMDB(objTBL, "TOUROKU_KBN", DaoDataTypeEnum.dbInteger, 0, True, False) Then Return False
        ' 02:作成年月日時分秒 
        If Not FP_MakeFieldMDB(objTBL, "CRE_TIME", DaoDataTypeEnum.dbDate, 0, True, False) Then Return False
        ' 03:更新年月日時分秒
        If Not FP_MakeFieldMDB(objTBL, "UPD_TIME", DaoDataTypeEnum.dbDate, 0, True, False) Then Return False
        ' 04  パスワード（暗号化）　主キー
        If Not FP_MakeFieldMDB(objTBL, "PASSWORD_ENC", DaoDataTypeEnum.dbText, 255, True, True) Then Return False
        ' 05  重複件数
        If Not FP_MakeFieldMDB(objTBL, "DUP_KENSU", DaoDataTypeEnum.dbLong, 0, True, False) Then Return False

        ' インデックス作成
        If Not FP_MakeIndexMDB(objTBL, "PriKey", New String() {"PASSWORD_ENC"}, True) Then Return False
        ' 02  インデックス作成
        If Not FP_MakeIndexMDB(objTBL, "Index1", {"TOUROKU_KBN"}, False) Then Return False
        ' 03  インデックス作成
        If Not FP_MakeIndexMDB(objTBL, "Index2", {"DUP_KENSU"}, False) Then Return False

        ' Because PriKey is on PASSWORD_ENC, each stored value appears only once, and DUP_KENSU
        ' carries its count. Index2 lets rows be ordered by that count.
        Try
            objMDB.TableDefs.Append(objTBL)
        Catch ex As Exception
            g_strFatalErrMSG = "テーブル「" & strTableID & "」が追加できません。"
            g_strFatalErrMSG &= vbCrLf & ex.Message
            GP_ReleaseComObject(objTBL)
            Exit Function
        End Try

        GP_ReleaseComObject(objTBL)

        Return True

    End Function

    '-------------------------------------------------
    ' FP_SetParamDefault
    '
    ' 【パラメータ】パラメータテーブルのレコードを作成する。
    ' 呼び出し元 : FP_MakeAccountMDB
    '-------------------------------------------------
    Private Function FP_SetParamDefault(ByRef objMDB As Object) As Boolean

        ' Builds one INSERT for PARAM2 and runs it through FP_ExecuteSQLbyDAO. The values are
        ' appended in the column order that FP_MakeTable_PARAM2 defines, starting at CRE_TIME.
        Dim strSQL As String

        ' Every value below starts with a comma, so the text returned by FP_SqlInsertCommon must
        ' already end with a value in place. Twenty-eight values follow for the twenty-nine PARAM2
        ' columns.
        strSQL = FP_SqlInsertCommon("[PARAM2]", g_tblFld_PARAM2, True, True, False)
        ' CRE_TIME and UPD_TIME each take their own call to Now, formatted by FP_EditSQLDateTime.
        strSQL = strSQL & "," & FP_EditSQLDateTime(Now, "yyyy-MM-dd HH:mm:ss")
        strSQL = strSQL & "," & FP_EditSQLDateTime(Now, "yyyy-MM-dd HH:mm:ss")
        ' PARAM_NO 0, the primary-key value of the only parameter row written here.
        strSQL = strSQL & ",0"
        strSQL = strSQL & "," & g_intLoginMode.ToString
        ' The login password is stored only after passing through FP_GetEncordedString; the hint
        ' and mail address that follow go through FP_EditSQLString unchanged.
        strSQL = strSQL & "," & FP_EditSQLString(FP_GetEncordedString(g_strLoginPassword))
        strSQL = strSQL & "," & FP_EditSQLString(g_strLoginPW_Hint)
        ' The version text is placed between literal single quotes instead of going through
        ' FP_EditSQLString like the other text values.
        strSQL = strSQL & ",'" & FP_EditVersion() & "'"
        strSQL = strSQL & "," & FP_EditSQLString(g_strMainMailAddr)
        ' These four zeros fill USE_PW_MASK, USE_SECRET, USE_CLOUD_SEC and NO_MASK_MEMO, in that
        ' order.
        strSQL = strSQL & ",0"
        strSQL = strSQL & ",0"
        strSQL = strSQL & ",0"
        strSQL = strSQL & ",0"
        ' SECRET_SEQ_MIN and SECRET_SEQ_MAX come from the current module settings, followed by the
        ' password length and difference values.
        strSQL = strSQL & "," & g_intSecretSeqMin.ToString
        strSQL = strSQL & "," & g_intSecretSeqMax.ToString
        strSQL = strSQL & "," & g_intPassLength.ToString
        strSQL = strSQL & "," & g_intPassDiff.ToString
        ' POL_PW_KIGOU gets this fixed symbol set, while the per-entry PW_KIGOU column in ACCOUNT2
        ' stays empty until rows are added.
        strSQL = strSQL & "," & FP_EditSQLString("#$-=?@[]_")
        strSQL = strSQL & "," & g_intClearCopySec.ToString
        ' This zero fills the CLOSE_PWCOPY column, which follows COPY_CLEAR_SEC.
        strSQL = strSQL & ",0"
        ' g_strGuideListSeq goes into SEQ_COMM, the memo column.
        strSQL = strSQL & "," & FP_EditSQLString(g_strGuideListSeq)
        ' g_tblSightNaiyou indexes 0 to 5 fill ENTRY_NAIYO1 to ENTRY_NAIYO6, so index 0 lands in
        ' column 1.
        strSQL = strSQL & "," & FP_EditSQLString(g_tblSightNaiyou(0))
        strSQL = strSQL & "," & FP_EditSQLString(g_tblSightNaiyou(1))
        strSQL = strSQL & "," & FP_EditSQLString(g_tblSightNaiyou(2))
        strSQL = strSQL & "," & FP_EditSQLString(g_tblSightNaiyou(3))
        strSQL = strSQL & "," & FP_EditSQLString(g_tblSightNaiyou(4))
        strSQL = strSQL & "," & FP_EditSQLString(g_tblSightNaiyou(5))
        ' FIRST_JENRE and FIRST_SECRET both start at 0; 0 is also the JENRE_NO of the first row
        ' written by FP_SetMstJenreDefault.
        strSQL = strSQL & ",0"
        strSQL = strSQL & ",0"
        ' Closes the VALUES list that FP_SqlInsertCommon opened.
        strSQL = strSQL & ");"

        ' The label is used only in the failure message.
        Return FP_ExecuteSQLbyDAO(objMDB, "システムパラメータ", strSQL)

    End Function


    ''' <summary>
    ''' Writes eight genre rows, one INSERT each. Each statement is the shared header plus number,
    ''' name and sequence. The first failed insert returns False, and the rows already written stay
    ''' in the database.
    ''' </summary>
    Private Function FP_SetMstJenreDefault(ByRef objMDB As Object) As Boolean

        'MST_JENREのデフォルトレコードを作成する

        Dim strHeaderSQL As String
        ' strSQL is rebuilt from strHeaderSQL for every row, so one row's values never carry over
        ' into the next statement.
        Dim strSQL As String

        ' The header is built once and reused, because every row inserts into the same table with
        ' the same flags.
        strHeaderSQL = FP_SqlInsertCommon("[MST_JENRE2]", g_tblFld_MST_JENRE2, False, True, False)

        strSQL = String.Empty

        ' (1)金融関係(銀行、保険、証券)
        strSQL = strHeaderSQL
        ' The three values fill JENRE_NO, JENRE_NAME and JENRE_SEQ. In every default row the
        ' sequence equals the number.
        strSQL = strSQL & ",0"
        strSQL = strSQL & ",'金融関係(銀行、保険、証券)'"
        strSQL = strSQL & ",0);"
        ' PriKey on JENRE_NO means a repeated number would make Execute raise, and this check
        ' would then return False.
        If Not FP_ExecuteSQLbyDAO(objMDB, "分類マスタ", strSQL) Then Return False
        ' (2)プロバイダー、通信会社
        strSQL = strHeaderSQL
        strSQL = strSQL & ",1"
        strSQL = strSQL & ",'プロバイダ、通信会社'"
        strSQL = strSQL & ",1);"
        If Not FP_ExecuteSQLbyDAO(objMDB, "分類マスタ", strSQL) Then Return False
        ' (3)コミュニケーションサイト
        strSQL = strHeaderSQL
        strSQL = strSQL & ",2"
        strSQL = strSQL & ",'コミュニケーションサイト'"
        strSQL = strSQL & ",2);"
        If Not FP_ExecuteSQLbyDAO(objMDB, "分類マスタ", strSQL) Then Return False
        ' (4)メディア・情報系サイト
        strSQL = strHeaderSQL
        strSQL = strSQL & ",3"
        strSQL = strSQL & ",'メディア・情報系サイト'"
        strSQL = strSQL & ",3);"
        If Not FP_ExecuteSQLbyDAO(objMDB, "分類マスタ", strSQL) Then Return False
        ' (5)通販サイト
        strSQL = strHeaderSQL
        strSQL = strSQL & ",4"
        strSQL = strSQL & ",'通販サイト'"
        strSQL = strSQL & ",4);"
        If Not FP_ExecuteSQLbyDAO(objMDB, "分類マスタ", strSQL) Then Return False
        ' (6)ダウンロードサイト
        strSQL = strHeaderSQL
        strSQL = strSQL & ",5"
        strSQL = strSQL & ",'ダウンロードサイト'"
        strSQL = strSQL & ",5);"
        If Not FP_ExecuteSQLbyDAO(objMDB, "分類マスタ", strSQL) Then Return False
        ' (7)シークレット
        strSQL = strHeaderSQL
        ' With 9998 here and 9999 for the next row, Index2 on JENRE_SEQ orders the default genres
        ' 0 to 5 first, then this row, then the last one.
        strSQL = strSQL & ",9998"
        strSQL = strSQL & ",'シークレット'"
        strSQL = strSQL & ",9998);"
        If Not FP_ExecuteSQLbyDAO(objMDB, "分類マスタ", strSQL) Then Return False
        ' (8)その他
        strSQL = strHeaderSQL
        strSQL = strSQL & ",9999"
        strSQL = strSQL & ",'(その他)'"
        strSQL = strSQL & ",9999);"
        If Not FP_ExecuteSQLbyDAO(objMDB, "分類マスタ", strSQL) Then Return False

        Return True

    End Function


    ''' <summary>
    ''' Writes seven ID-kind rows in the same way as FP_SetMstJenreDefault, stopping at the first
    ''' insert that fails.
    ''' </summary>
    Private Function FP_SetMstIdSyuDefault(ByRef objMDB As Object) As Boolean

        'MST_ID_SYUのデフォルトレコードを作成する

        Dim strHeaderSQL As String
        Dim strSQL As String

        ' The flags match those used for MST_JENRE2, so the header has the same shape, and three
        ' values per row follow.
        strHeaderSQL = FP_SqlInsertCommon("[MST_ID_SYU2]", g_tblFld_MST_ID_SYU2, False, True, False)

        strSQL = String.Empty

        strSQL = strHeaderSQL
        ' The -1 row has an empty name. ACC_SYU_NAME was created Required but with zero-length
        ' strings allowed, so '' is accepted where Null would be rejected. Its sequence of -1
        ' places it before 0 in Index2.
        strSQL = strSQL & ",-1"
        strSQL = strSQL & ",''"
        strSQL = strSQL & ",-1);"
        If Not FP_ExecuteSQLbyDAO(objMDB, "ID種別マスタ", strSQL) Then Return False
        strSQL = strHeaderSQL
        strSQL = strSQL & ",0"
        strSQL = strSQL & ",'ユーザーID'"
        strSQL = strSQL & ",0);"
        If Not FP_ExecuteSQLbyDAO(objMDB, "ID種別マスタ", strSQL) Then Return False
        strSQL = strHeaderSQL
        strSQL = strSQL & ",1"
        strSQL = strSQL & ",'アカウントID'"
        strSQL = strSQL & ",1);"
        If Not FP_ExecuteSQLbyDAO(objMDB, "ID種別マスタ", strSQL) Then Return False
        strSQL = strHeaderSQL
        strSQL = strSQL & ",2"
        strSQL = strSQL & ",'支店コード'"
        strSQL = strSQL & ",2);"
        If Not FP_ExecuteSQLbyDAO(objMDB, "ID種別マスタ", strSQL) Then Return False
        strSQL = strHeaderSQL
        strSQL = strSQL & ",3"
        strSQL = strSQL & ",'口座番号'"
        strSQL = strSQL & ",3);"
        If Not FP_ExecuteSQLbyDAO(objMDB, "ID種別マスタ", strSQL) Then Return False
        strSQL = strHeaderSQL
        strSQL = strSQL & ",4"
        strSQL = strSQL & ",'メールアドレス'"
        strSQL = strSQL & ",4);"
        If Not FP_ExecuteSQLbyDAO(objMDB, "ID種別マスタ", strSQL) Then Return False
        strSQL = strHeaderSQL
        ' 9999 as both number and sequence keeps this row last in display order.
        strSQL = strSQL & ",9999"
        strSQL = strSQL & ",'(その他)'"
        strSQL = strSQL & ",9999);"
        If Not FP_ExecuteSQLbyDAO(objMDB, "ID種別マスタ", strSQL) Then Return False

        ' Reached only after all seven inserts succeed.
        Return True

    End Function

    '-------------------------------------------------
    ' FP_MakeFieldMDB
    '
    ' mdbファイルにフィールドを作成する関数
    ' 呼び出し元 : FP_MakeTable_ACCOUNT2 他
    '-------------------------------------------------
    Private Function FP_MakeFieldMDB(ByRef objTBL As Object, ByVal FieldID As String, ByVal FieldType As Integer, ByVal FieldSize As Integer, ByVal ValueRequired As Boolean, ByVal ValueAllowZeroLength As Boolean, Optional ByVal AutoNumber As Boolean = False) As Boolean

        ' objField is created by the first Try. The Required, AllowZeroLength and Attributes
        ' settings are then made on it before it is appended to the table.
        Dim objField As Object = Nothing

        FP_MakeFieldMDB = False

        ' テーブルにフィールドを追加する
        Try
            ' Types in this list are created without a size; DAO sizes them itself, and memo has
            ' no declared length. Other types, which in this class means dbText and dbDate,
            ' receive FieldSize. For example, TITLE becomes a 255-character text field, the
            ' largest size dbText accepts.
            If FieldType = DaoDataTypeEnum.dbByte _
            OrElse FieldType = DaoDataTypeEnum.dbInteger _
            OrElse FieldType = DaoDataTypeEnum.dbLong _
            OrElse FieldType = DaoDataTypeEnum.dbSingle _
            OrElse FieldType = DaoDataTypeEnum.dbDouble _
            OrElse FieldType = DaoDataTypeEnum.dbBoolean _
            OrElse FieldType = DaoDataTypeEnum.dbMemo Then

                objField = objTBL.CreateField(FieldID, FieldType)
            Else
                objField = objTBL.CreateField(FieldID, FieldType, FieldSize)
            End If
        Catch ex As Exception
            g_strFatalErrMSG = "フィールド「" & FieldID & "」が作成できません。"
            g_strFatalErrMSG &= vbCrLf & ex.Message
            Exit Function
        End Try

        ' 必須項目設定
        objField.Required = ValueRequired
        ' 0文字を許可　テキスト型とメモ型の時のみ
        If FieldType = DaoDataTypeEnum.dbText _
        OrElse (FieldType = DaoDataTypeEnum.dbMemo) Then
            ' AllowZeroLength applies only to text and memo fields, so ValueAllowZeroLength is
            ' ignored for every other type.
            objField.AllowZeroLength = ValueAllowZeroLength
        End If
        ' オートナンバー指定　ロングの場合のみ
        If AutoNumber Then objField.Attributes = DaoFieldAttributeEnum.dbAutoIncrField

        Try
            ' Appending to objTBL.Fields changes only the in-memory table definition; the file
            ' sees the field when the table itself is appended.
            objTBL.Fields.Append(objField)
        Catch ex As Exception
            g_strFatalErrMSG = "フィールド「" & FieldID & "」が追加できません。"
            g_strFatalErrMSG &= vbCrLf & ex.Message
            GP_ReleaseComObject(objField)
            Exit Function
        End Try

        ' The table's Fields collection now holds the field, so the local reference is no longer
        ' needed.
        GP_ReleaseComObject(objField)

        ' True only after the field has been created and appended; every earlier exit leaves the
        ' result False.
        FP_MakeFieldMDB = True

        Exit Function

    End Function

    '-------------------------------------------------
    ' FP_MakeIndexMDB
    '
    ' mdbファイルにインデックスを作成する関数
    ' 呼び出し元 : FP_MakeTable_ACCOUNT2 他
    '-------------------------------------------------
    Private Function FP_MakeIndexMDB(ByRef objTBL As Object, ByVal IndexID As String, ByVal FieldIDS As String(), ByVal NeedPrimary As Boolean) As Boolean

        Dim objIndex As Object = Nothing
        ' FieldID is declared outside the loop so that the Catch message can name the field that
        ' was being added when the error occurred.
        Dim FieldID As String = String.Empty

        FP_MakeIndexMDB = False

        ' テーブルのインデックスを作成する
        Try
            ' A failure here returns False before any primary setting or field is applied.
            objIndex = objTBL.CreateIndex(IndexID)
        Catch ex As Exception
            g_strFatalErrMSG = "インデックス「" & IndexID & "」が作成できません。"
            g_strFatalErrMSG &= vbCrLf & ex.Message
            Exit Function
        End Try

        ' インデックスの主キー設定
        objIndex.Primary = NeedPrimary

        ' インデックスにフィールドを追加する
        Try
            ' The order of FieldIDS sets the key order. For example, {"JENRE_NO", "ENTRY_NO"}
            ' sorts by genre first and by entry within each genre.
            For Each FieldID In FieldIDS
                objIndex.Fields.Append(objIndex.CreateField(FieldID))
            Next
        Catch ex As Exception
            g_strFatalErrMSG = "インデックス「" & IndexID & "」にフィールド「" & FieldID & "」が追加できません。"
            g_strFatalErrMSG &= vbCrLf & ex.Message
            Exit Function
        End Try

        ' テーブルにインデックスを追加する
        Try
            ' A DAO table can hold only one primary index. Each builder in this class passes True
            ' only for PriKey, and every other index is created non-primary.
            objTBL.Indexes.Append(objIndex)
        Catch ex As Exception
            g_strFatalErrMSG = "インデックス「" & IndexID & "」が追加できません。"
            g_strFatalErrMSG &= vbCrLf & ex.Message
            GP_ReleaseComObject(objIndex)
            Exit Function
        End Try

        GP_ReleaseComObject(objIndex)

        ' True only after the index has been appended to objTBL.Indexes.
        FP_MakeIndexMDB = True

        Exit Function

    End Function

    '-------------------------------------------------
    ' FP_ExecuteSQLbyDAO
    '
    ' スキーマデフォルトレコードを作成する。失敗した場合はFalseを返す
    ' エラーの場合にはエラーメッセージを設定する
    ' 呼び出し元 : FP_SetParamDefault 他
    '-------------------------------------------------
    Private Function FP_ExecuteSQLbyDAO(ByRef objMDB As Object, ByVal strTableName As String, ByVal strSQL As String) As Boolean

        ' Execute runs the action query directly on the open database. Any error it raises, such
        ' as a duplicate primary key or a value in the wrong column, becomes a False result.
        Try
            objMDB.Execute(strSQL)
            Return True
        Catch ex As Exception
            ' strTableName is used only here, to name the master in the message; it plays no part
            ' in the SQL.
            g_strFatalErrMSG = strTableName & "のデフォルト設定に失敗しました。"
            g_strFatalErrMSG &= vbCrLf & ex.Message
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Read after MakeMdb returns False. It is empty after a successful run.
    ''' </summary>
    Friend ReadOnly Property prpFatalErrMSG() As String
        Get
            Return g_strFatalErrMSG
        End Get
    End Property

End Class
