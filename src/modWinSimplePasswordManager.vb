''' <summary>
''' アプリケーション共通の型・定数・グローバル変数と、オプション設定およびデータベースの
''' ライフサイクル(作成後の読込み、バージョンアップ、バックアップ)を扱うモジュール。
''' </summary>
Partial Friend Module modWinSimplePasswordManager

    '◆アカウントＩＤ(種別とＩＤの組)
    Friend Structure g_typAccId
        Dim AccSyu As Integer           '-1:未使用
        Dim AccId As String
    End Structure

    '◆ACCOUNT2 １レコード分
    Friend Structure g_typAccount2
        Dim TourokuKbn As Integer
        Dim EntryNo As Integer
        Dim JenreNo As Integer
        Dim OrderNo As Integer
        Dim Title As String
        ''' <summary>
        ''' The array fields of this structure start as Nothing, so a caller must size them before
        ''' use; their indexes follow the trailing notes, which pair them with the URL,
        ''' ACC_SYU/ACC_ID, PASSWORD/PASSWORD_P, CHANGE_DATE/CHANGE_DATE_P and ENTRY_NAIYO columns
        ''' of g_tblFld_ACCOUNT2.
        ''' </summary>
        Dim Url() As String             '(0):URL (1):URL2
        Dim AccId() As g_typAccId       '(0)～(3):ACC_SYU1～4/ACC_ID1～4
        Dim Password() As String        '(0):現在 (1):前回　※平文
        Dim EMail As String
        Dim ChangeYmd() As Date         '(0):変更日 (1):前回変更日
        Dim NextChange As Date
        Dim LocalAccount As Boolean
        Dim EntryNaiyo() As Boolean     '(0)～(5):ENTRY_NAIYO1～6
        Dim PwInterval As Integer
        Dim PwKetasuMin As Integer
        Dim PwKetasuMax As Integer
        Dim PwDiff As Integer
        Dim PwKigou As String
        Dim ClosePwCopy As Boolean
        Dim NoMaskMemo As Boolean
        Dim Memo As String
    End Structure

    '◆分類・ＩＤ種別マスタ
    Friend Structure g_typJenre
        ''' <summary>
        ''' One structure serves both masters, g_tblJenre and g_tblIDSyu. FP_GetMaster sets Deleted
        ''' when TOUROKU_KBN equals enmDbTourokuKbn.Deleted and leaves CntUse2 at 0; only
        ''' FP_SetJenreCntUse fills CntUse2, and only for g_tblJenre.
        ''' </summary>
        Dim Deleted As Boolean
        Dim ID As Integer
        Dim Name As String
        Dim SEQ As Integer
        Dim CntUse2 As Integer          '使用しているアカウント数
    End Structure

    '◆テキスト出力項目
    Friend Structure g_typInfoTable2
        Dim Index As Integer
        Dim Name As String
        Dim Pos As Integer              'g_tblFld_ACCOUNT2 の位置
        Dim Syubetsu As e_Syubetsu
        Dim Password As Boolean
        Dim Indispensable As Boolean
        Dim SelectItem As Boolean
    End Structure

    '◆使い回しパスワード
    Friend Structure g_typDupPassInfo
        Dim Password As String
        Dim CntUse As Integer
    End Structure

    Friend Enum enmPwDiff
        NoUsingPassword = 11
    End Enum

    Friend Enum enmDbTourokuKbn
        ''' <summary>
        ''' The SQL in FP_SetJenreCntUse writes this value as the literal 9, so changing it here
        ''' does not change those queries.
        ''' </summary>
        Deleted = 9
    End Enum

    Friend Enum g_enumEntryMode
        mode_new = 1
        mode_update = 2
    End Enum

    Friend Enum ENM_WinMode
        NEW_MODE = 1
        UPDATE_MODE = 2
    End Enum

    Friend Enum e_Syubetsu
        eSTR = 0
        eID = 1
        eDAT = 2
    End Enum

    ''' <summary>難易度(CBO_PASS_DIFF の位置)と同じ値。All は英大小文字＋数字。</summary>
    Friend Enum FLG_CharClassID
        ''' <summary>
        ''' Same value as the default of g_intPassDiff.
        ''' </summary>
        All = 3
    End Enum

    '◆テーブル定義(列の並びは clsMakeNewMdb の作成順)
    '  型 0:文字列 1:数値 5:日付 7:暗号化文字列
    Friend g_tblFld_ACCOUNT2() As String = {"[TOUROKU_KBN]", "[CRE_TIME]", "[UPD_TIME]", "[ENTRY_NO]", "[JENRE_NO]",
        "[ORDER_NO]", "[TITLE]", "[URL]", "[URL2]", "[ACC_SYU1]", "[ACC_ID1]", "[ACC_SYU2]", "[ACC_ID2]", "[ACC_SYU3]",
        "[ACC_ID3]", "[ACC_SYU4]", "[ACC_ID4]", "[PASSWORD]", "[EMAIL]", "[CHANGE_DATE]", "[PASSWORD_P]",
        "[CHANGE_DATE_P]", "[NEXT_CHANGE]", "[LOCAL_ACCOUNT]", "[ENTRY_NAIYO1]", "[ENTRY_NAIYO2]", "[ENTRY_NAIYO3]",
        "[ENTRY_NAIYO4]", "[ENTRY_NAIYO5]", "[ENTRY_NAIYO6]", "[PW_INTERVAL]", "[PW_KETASU]", "[PW_KETASU_M]",
        "[PW_DIFF]", "[PW_KIGOU]", "[CLOSE_PWCOPY]", "[NO_MASK_MEMO]", "[MEMO]"}
    ''' <summary>
    ''' Parallel to g_tblFld_ACCOUNT2: both hold 38 entries, and entry n gives the type of column n.
    ''' For example, index 17 ([PASSWORD]) and index 20 ([PASSWORD_P]) are 7, encrypted text, while
    ''' index 34 ([PW_KIGOU]) is 0, plain text. Adding or moving a column means editing both arrays
    ''' in step.
    ''' </summary>
    Friend g_tblFldTyp_ACCOUNT2() As Integer = {1, 5, 5, 1, 1, 1, 0, 0, 0, 1, 0, 1, 0, 1, 0, 1, 0, 7, 0, 5, 7, 5, 5,
        1, 1, 1, 1, 1, 1, 1, 1, 1, 1, 1, 0, 1, 1, 0}
    ''' <summary>
    ''' FP_GetOption reads the PARAM2 row by position, so this order must match the physical
    ''' columns. Item(4) is SYS_PW_MODE, Item(5) is SYS_PASSWORD, Item(21) to Item(26) are
    ''' ENTRY_NAIYO1 to 6, and Item(28) is FIRST_SECRET.
    ''' </summary>
    Friend g_tblFld_PARAM2() As String = {"[TOUROKU_KBN]", "[CRE_TIME]", "[UPD_TIME]", "[PARAM_NO]", "[SYS_PW_MODE]",
        "[SYS_PASSWORD]", "[SYS_PW_HINT]", "[VERSION]", "[MAIN_EMAIL]", "[USE_PW_MASK]", "[USE_SECRET]",
        "[USE_CLOUD_SEC]", "[NO_MASK_MEMO]", "[SECRET_SEQ_MIN]", "[SECRET_SEQ_MAX]", "[POL_PW_KETASU]",
        "[POL_PW_DIFF]", "[POL_PW_KIGOU]", "[COPY_CLEAR_SEC]", "[CLOSE_PWCOPY]", "[SEQ_COMM]", "[ENTRY_NAIYO1]",
        "[ENTRY_NAIYO2]", "[ENTRY_NAIYO3]", "[ENTRY_NAIYO4]", "[ENTRY_NAIYO5]", "[ENTRY_NAIYO6]", "[FIRST_JENRE]",
        "[FIRST_SECRET]"}
    ''' <summary>
    ''' Index 5 ([SYS_PASSWORD]) is type 7, which is why FP_GetOption passes that field through
    ''' FP_GetDecordedString. Flag columns are numeric and are read as nonzero = True.
    ''' </summary>
    Friend g_tblFldTyp_PARAM2() As Integer = {1, 5, 5, 1, 1, 7, 0, 0, 0, 1, 1, 1, 1, 1, 1, 1, 1, 0, 1, 1, 0, 0, 0, 0,
        0, 0, 0, 1, 1}
    Friend g_tblFld_IDX_JENRE2() As String = {"[TOUROKU_KBN]", "[CRE_TIME]", "[UPD_TIME]", "[ENTRY_NO]", "[JENRE_NO]", "[FLG_MAIN]"}
    Friend g_tblFld_HISTORY2() As String = {"[TOUROKU_KBN]", "[CRE_TIME]", "[UPD_TIME]", "[ENTRY_NO]", "[ENTRY_DATE]",
        "[ACC_SYU1]", "[ACC_ID1]", "[ACC_SYU2]", "[ACC_ID2]", "[ACC_SYU3]", "[ACC_ID3]", "[ACC_SYU4]", "[ACC_ID4]",
        "[PASSWORD]", "[EMAIL]", "[URL]"}
    ''' <summary>
    ''' Both masters share one layout (ID at position 3, name at 4, sequence at 5), so the one
    ''' routine FP_GetMaster can load either table.
    ''' </summary>
    Friend g_tblFld_MST_JENRE2() As String = {"[TOUROKU_KBN]", "[CRE_TIME]", "[UPD_TIME]", "[JENRE_NO]", "[JENRE_NAME]", "[JENRE_SEQ]"}
    Friend g_tblFldTyp_MST_JENRE2() As Integer = {1, 5, 5, 1, 0, 1}
    Friend g_tblFld_MST_ID_SYU2() As String = {"[TOUROKU_KBN]", "[CRE_TIME]", "[UPD_TIME]", "[ACC_SYU]", "[ACC_SYU_NAME]", "[ACC_SYU_SEQ]"}
    Friend g_tblFldTyp_MST_ID_SYU2() As Integer = {1, 5, 5, 1, 0, 1}
    Friend g_tblFld_DUP_PASS_INFO() As String = {"[TOUROKU_KBN]", "[CRE_TIME]", "[UPD_TIME]", "[PASSWORD_ENC]", "[DUP_KENSU]"}

    '◆INSERT文の先頭部分(clsSetupMDB で作成)
    Friend g_strSQL_BaseIA As String = ""
    Friend g_strSQL_BaseIP As String = ""
    Friend g_strSQL_BaseII As String = ""
    Friend g_strSQL_BaseIH As String = ""
    Friend g_strSQL_BaseIMJ As String = ""
    Friend g_strSQL_BaseIMI As String = ""
    Friend g_strSQL_BaseIDP As String = ""

    '◆データベース
    Friend g_objClsOleDbIo As New clsOleDbIo
    Friend g_strDataBasePath As String = ""
    Friend g_strMDBFolder As String = ""
    Friend g_strMDBFileName As String = ""
    Friend g_strMDBVersion As String = ""
    Private m_blnUpdateMDB As Boolean = False
    ''' <summary>データベースを更新した。True にするたびにバックアップ未実施の更新回数を数える。</summary>
    Friend Property g_blnUpdateMDB As Boolean
        Get
            Return m_blnUpdateMDB
        End Get
        Set(value As Boolean)
            ' The counter goes up on every assignment of True, even when the flag is already True,
            ' and never goes down on False. Three updates without a backup leave it at 3; only
            ' FP_MDB_BackUp puts it back to 0.
            If value Then g_intUnBackupUpdateCnt += 1
            m_blnUpdateMDB = value
        End Set
    End Property

    '◆My.Settings にのみ保存される値(frmBaseForm で読込み・保存)
    Friend g_strBackUpPath As String = ""
    Friend g_dteLastBackupDate As Date = #1/1/1900#
    Friend g_intUnBackupUpdateCnt As Integer = 0
    Friend g_strCloudSyncFolder As String = ""
    Friend g_intCloudSyncStyle As Integer = 0
    Friend g_blnStartTaskTrayMode As Boolean = False
    Friend g_blnStartTaskTrayModeSV As Boolean = False
    Friend g_intLastJenreId As Integer = -1

    '◆オプション設定(PARAM2)
    Friend g_blnFirstLogined As Boolean = False
    Friend g_intLoginMode As Integer = 0
    ''' <summary>
    ''' After FP_GetOption, this holds the decoded login password, not the stored encrypted text.
    ''' </summary>
    Friend g_strLoginPassword As String = ""
    Friend g_strLoginPW_Hint As String = ""
    Friend g_strMainMailAddr As String = ""
    Friend g_blnOmitMaskPass As Boolean = False
    Friend g_blnShowSecret As Boolean = False
    Friend g_blnCloudSecret As Boolean = False
    Friend g_blnNoMaskMemo As Boolean = False
    ''' <summary>
    ''' g_intSecretSeqMin and g_intSecretSeqMax bound the ORDER_NO band that FP_SetJenreCntUse
    ''' leaves out when it finds the highest display number.
    ''' </summary>
    Friend g_intSecretSeqMin As Integer = 9900
    Friend g_intSecretSeqMax As Integer = 9999
    Friend g_intPassLength As Integer = 8
    Friend g_intPassDiff As Integer = 3
    Friend g_strPassKigou As String = "#$-=?@[]_"
    Friend g_intClearCopySec As Integer = 7
    Friend g_blnClosePwCopy As Boolean = False
    Friend g_strGuideListSeq As String = "一覧に表示する順番です。小さい番号から順に表示されます。"
    ''' <summary>
    ''' Must keep exactly six slots, because FP_GetOption writes indexes 0 to 5 from ENTRY_NAIYO1 to
    ''' ENTRY_NAIYO6 into this existing array.
    ''' </summary>
    Friend g_tblSightNaiyou() As String = {"クレジットカード番号", "銀行の口座番号", "自宅住所・電話番号等",
        "勤務先会社名", "年収など収入関連情報", "年齢や生年月日など"}
    Friend g_blnFirstJenre As Boolean = False
    Friend g_blnFirstSecret As Boolean = False

    '◆マスタ
    Friend g_tblJenre() As g_typJenre = New g_typJenre() {}
    Friend g_tblIDSyu() As g_typJenre = New g_typJenre() {}
    ''' <summary>
    ''' FP_GetOption rebuilds this list of ID type names with an empty first entry, giving the combo
    ''' lists a blank choice.
    ''' </summary>
    Friend g_tblIDSyu2() As String = New String() {""}
    ''' <summary>
    ''' Highest ORDER_NO among active accounts outside the secret band, or 0 when there are none;
    ''' set by FP_SetJenreCntUse.
    ''' </summary>
    Friend g_intMaxDispNo As Integer = 0

    '◆テキスト出力
    Friend g_tblInfoTable2() As g_typInfoTable2
    Friend g_blnInfoTableUpd As Boolean = False

    '◆検索
    Friend g_blnUseSearch As Boolean = False
    Friend g_intSearchColInfo As Integer = -1
    Friend g_intSearchMode As Integer = -1
    Friend g_strSearchNaiyou As String = ""

    '◆フォーム
    Friend g_objActiveForm As Form = Nothing
    Friend g_objFormBase As Form = Nothing
    Friend g_objFormList As Form = Nothing
    Friend g_objEntryForm As dlgEntryPassword = Nothing
    Friend g_objChgPWForm As dlgChangePassword = Nothing
    Friend g_objFontNomal As Font
    Friend g_objFontBold As Font

    '◆色
    Friend g_ColorCoptButtonCopy As Color = Color.LightPink
    Friend g_ColorCoptButtonNorm As Color = SystemColors.Control
    Friend g_colorDeleted As Color = Color.Silver
    Friend g_colorDupPass As Color = Color.FromArgb(255, 204, 204)
    Friend g_colorDateOver As Color = Color.FromArgb(255, 255, 160)
    Friend ReadOnly g_cnsColorJenreReadOnly As Color = Color.Gainsboro
    Friend g_backBrushF As Brush = New SolidBrush(Color.White)
    Friend g_backBrushB As Brush = New SolidBrush(SystemColors.Control)

    ''' <summary>突合せ処理の終端キー。"0000" 形式のどのキーよりも大きい。</summary>
    Friend Const g_cnsEof As String = "ZZZZ"

    Private Const g_cnsTitle As String = "シンプルなパスワード管理ツール２"
    ''' <summary>
    ''' Fixed file name for the backup copy. The live database path is kept separately in
    ''' g_strMDBFileName.
    ''' </summary>
    Private Const g_cnsMDBName As String = "WinSimplePasswordManager2.mdb"

    '------------------------------------------------------------------------------
    '●SQLの実行(新規のSQLは値を ? で渡す)。SELECT は結果を dtbResult に返し、失敗時は strMsg に理由を返す
    '------------------------------------------------------------------------------
    Private Function FP_ExecuteSQLP(ByVal strSQL As String, ByRef dtbResult As DataTable, ByRef strMsg As String,
                                      ByVal ParamArray tblValue() As Object) As Boolean
        ' Used by every query in this module. OleDb binds "?" placeholders by position, not by
        ' name, so tblValue must be given in the same order as the placeholders appear in strSQL.
        ' If no command can be obtained, the error text of g_objClsOleDbIo is returned and no SQL
        ' runs.
        Dim dbCon As OleDb.OleDbConnection = Nothing
        Dim dbCommand As OleDb.OleDbCommand = Nothing
        If Not g_objClsOleDbIo.GetCommandOLE(dbCon, dbCommand) Then
            strMsg = g_objClsOleDbIo.prpFatalErrMSG
            Return False
        End If
        Try
            For Each objValue As Object In tblValue
                dbCommand.Parameters.AddWithValue("?", objValue)
            Next
            ' A SELECT goes through FP_GetDataTableMDB with the parameters already bound. Any
            ' other statement runs as a non-query and leaves dtbResult as the caller passed it, so
            ' callers can pass Nothing for updates.
            If strSQL.StartsWith(g_cnsSELECT) Then
                dtbResult = FP_GetDataTableMDB(dbCommand, strSQL)
            Else
                dbCommand.CommandText = strSQL
                dbCommand.ExecuteNonQuery()
            End If
            Return True
        Catch ex As Exception
            ' The message includes the SQL text but not the bound values.
            strMsg = "データベースの処理に失敗しました。" & vbCrLf & ex.Message & vbCrLf & strSQL
            Return False
        Finally
            ' Runs on success and failure alike, so each call opens and closes its own connection
            ' and none stays open between calls.
            dbCon.Close()
        End Try
    End Function

    '------------------------------------------------------------------------------
    '●オプション設定・マスタの読込み
    '------------------------------------------------------------------------------
    Friend Function FP_GetOption(ByRef strMsg As String) As Boolean
        ' Only the PARAM2 row with PARAM_NO 0 is used.
        Dim dtbParam As DataTable = Nothing
        If Not FP_ExecuteSQLP("SELECT * FROM [PARAM2] WHERE [PARAM_NO]=0;", dtbParam, strMsg) Then Return False
        ' Without this check, Rows(0) below would throw on an empty table.
        If dtbParam.Rows.Count = 0 Then
            strMsg = "システムパラメータが見つかりません。"
            Return False
        End If
        ' Items 0 to 3 (TOUROKU_KBN, the two timestamps, PARAM_NO) are skipped. Every other read
        ' relies on the column order given in g_tblFld_PARAM2.
        With dtbParam.Rows(0)
            g_intLoginMode = CInt(.Item(4))
            g_strLoginPassword = FP_GetDecordedString(FP_GetTextFromField(.Item(5)))
            g_strLoginPW_Hint = FP_GetTextFromField(.Item(6))
            g_strMDBVersion = FP_GetTextFromField(.Item(7))
            g_strMainMailAddr = FP_GetTextFromField(.Item(8))
            g_blnOmitMaskPass = CInt(.Item(9)) <> 0
            g_blnShowSecret = CInt(.Item(10)) <> 0
            g_blnCloudSecret = CInt(.Item(11)) <> 0
            g_blnNoMaskMemo = CInt(.Item(12)) <> 0
            g_intSecretSeqMin = CInt(.Item(13))
            g_intSecretSeqMax = CInt(.Item(14))
            g_intPassLength = CInt(.Item(15))
            g_intPassDiff = CInt(.Item(16))
            g_strPassKigou = FP_GetTextFromField(.Item(17))
            g_intClearCopySec = CInt(.Item(18))
            g_blnClosePwCopy = CInt(.Item(19)) <> 0
            g_strGuideListSeq = FP_GetTextFromField(.Item(20))
            ' The loop index i plus 21 gives ENTRY_NAIYO1 to 6, that is, Item(21) to Item(26).
            For i As Integer = 0 To 5
                g_tblSightNaiyou(i) = FP_GetTextFromField(.Item(21 + i))
            Next
            g_blnFirstJenre = CInt(.Item(27)) <> 0
            g_blnFirstSecret = CInt(.Item(28)) <> 0
        End With

        ' Masters are loaded after the parameters, ordered by sequence and then ID, so array order
        ' is display order. A failure here returns with the parameter globals already overwritten.
        If Not FP_GetMaster("SELECT * FROM [MST_JENRE2] ORDER BY [JENRE_SEQ],[JENRE_NO];", g_tblJenre, strMsg) Then Return False
        If Not FP_GetMaster("SELECT * FROM [MST_ID_SYU2] ORDER BY [ACC_SYU_SEQ],[ACC_SYU];", g_tblIDSyu, strMsg) Then Return False
        ' Deleted ID types are left out. A blank is inserted at the front unless "" is already at
        ' index 0. For example, {"Mail","Tel"} becomes {"","Mail","Tel"}, while {"","Mail"} stays
        ' as it is. A blank found at any other index still gets a second blank put at the front.
        Dim lstName As New List(Of String)
        For Each typ As g_typJenre In g_tblIDSyu
            If Not typ.Deleted Then lstName.Add(typ.Name)
        Next
        If lstName.IndexOf("") <> 0 Then lstName.Insert(0, "")
        g_tblIDSyu2 = lstName.ToArray()

        ' This must run last, because it needs the g_tblJenre just loaded and the secret band read
        ' above.
        Return FP_SetJenreCntUse(strMsg)
    End Function

    ''' <summary>
    ''' A new array is built and assigned only after every row converts, so a failed query or
    ''' conversion leaves the caller's array as it was.
    ''' </summary>
    Private Function FP_GetMaster(ByVal strSQL As String, ByRef tblMaster() As g_typJenre, ByRef strMsg As String) As Boolean
        Dim dtbMaster As DataTable = Nothing
        If Not FP_ExecuteSQLP(strSQL, dtbMaster, strMsg) Then Return False
        ' With zero rows this declares tbl(-1), an empty array. GetUpperBound is then -1 and later
        ' loops over it do nothing.
        Dim tbl(dtbMaster.Rows.Count - 1) As g_typJenre
        For i As Integer = 0 To dtbMaster.Rows.Count - 1
            With dtbMaster.Rows(i)
                tbl(i).Deleted = (CInt(.Item(0)) = enmDbTourokuKbn.Deleted)
                tbl(i).ID = CInt(.Item(3))
                tbl(i).Name = FP_GetTextFromField(.Item(4))
                tbl(i).SEQ = CInt(.Item(5))
            End With
        Next
        tblMaster = tbl
        Return True
    End Function

    '------------------------------------------------------------------------------
    '●分類の使用件数と表示順の最大値を集計する
    '------------------------------------------------------------------------------
    Friend Function FP_SetJenreCntUse(ByRef strMsg As String) As Boolean
        Dim dtbCnt As DataTable = Nothing
        ' Counts, for each category, the index rows joined to their accounts, where neither the
        ' index row nor the account is marked deleted (9).
        Dim strSQL As String = "SELECT I.[JENRE_NO],COUNT(*) FROM [IDX_JENRE2] AS I INNER JOIN [ACCOUNT2] AS A"
        strSQL &= " ON (A.[ENTRY_NO]=I.[ENTRY_NO]) WHERE I.[TOUROKU_KBN]<>9 AND A.[TOUROKU_KBN]<>9 GROUP BY I.[JENRE_NO];"
        If Not FP_ExecuteSQLP(strSQL, dtbCnt, strMsg) Then Return False
        ' A category missing from the result keeps 0, because the count is reset before the search
        ' over the grouped rows.
        For i As Integer = 0 To g_tblJenre.GetUpperBound(0)
            g_tblJenre(i).CntUse2 = 0
            For Each row As DataRow In dtbCnt.Rows
                If CInt(row.Item(0)) = g_tblJenre(i).ID Then g_tblJenre(i).CntUse2 = CInt(row.Item(1))
            Next
        Next

        '表示順の最大値(シークレットの番号帯は除く)
        strSQL = "SELECT MAX([ORDER_NO]) FROM [ACCOUNT2] WHERE [TOUROKU_KBN]<>9 AND ([ORDER_NO]<? OR [ORDER_NO]>?);"
        ' The parameters go in the order min, max to match the two placeholders. With the default
        ' band 9900 to 9999, an account at 9950 is ignored and one at 120 is counted.
        If Not FP_ExecuteSQLP(strSQL, dtbCnt, strMsg, g_intSecretSeqMin, g_intSecretSeqMax) Then Return False
        ' MAX over no qualifying rows still returns one row holding NULL, which becomes 0 here.
        If DBNull.Value.Equals(dtbCnt.Rows(0).Item(0)) Then
            g_intMaxDispNo = 0
        Else
            g_intMaxDispNo = CInt(dtbCnt.Rows(0).Item(0))
        End If
        Return True
    End Function

    '------------------------------------------------------------------------------
    '●オプション設定画面の表示
    '------------------------------------------------------------------------------
    Friend Function FP_ShowOption(ByVal objOwner As Form, ByVal blnFirst As Boolean,
                                  ByRef blnResetJenre As Boolean, ByRef blnResetList As Boolean) As Boolean
        Dim strMsg As String = ""
        ' On the first run the options are loaded before the dialog opens. A load failure is shown
        ' to the user and nothing else happens.
        If blnFirst AndAlso Not FP_GetOption(strMsg) Then
            MessageBox2.DialogShow(objOwner, strMsg, g_cnsTitle, MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
            Return False
        End If
        Using dlg As New dlgOption(blnFirst)
            dlg.ShowDialog(objOwner)
            ' Any return value other than 1 counts as a cancel. The ByRef flags then keep the
            ' values the caller passed, and no settings are saved.
            If dlg.prpReturnValue <> 1 Then Return False
            blnResetJenre = dlg.prpUpdateJenre
            blnResetList = dlg.prpChangeSightNaiyou
        End Using
        ' Setting this through the property also adds one to the count of updates not yet backed
        ' up.
        g_blnUpdateMDB = True
        '共有の登録画面は次回表示時にコンボボックスを作り直す
        If g_objEntryForm IsNot Nothing Then g_objEntryForm.prpResetComboList = True
        'PARAM2 に持たない設定値は My.Settings に保存する
        With My.Settings
            ' The current values of these three globals are written to My.Settings.
            .BackupPath = g_strBackUpPath
            .CloudSyncFolder = g_strCloudSyncFolder
            .CloudSyncStyle = g_intCloudSyncStyle
            .Save()
        End With
        Return True
    End Function

    '------------------------------------------------------------------------------
    '●バージョン文字列(000.000.000.000 形式：文字列比較で大小が決まる)
    '------------------------------------------------------------------------------
    Friend Function FP_EditVersion() As String
        Return FP_EditVersion2(My.Application.Info.Version.ToString())
    End Function

    Friend Function FP_EditVersion2(ByVal strVersion As String) As String
        Dim tblPart() As String = strVersion.Trim().Split("."c)
        Dim strOut As String = ""
        For i As Integer = 0 To 3
            Dim intPart As Integer = 0
            If i <= tblPart.GetUpperBound(0) Then Integer.TryParse(tblPart(i), intPart)
            If i > 0 Then strOut &= "."
            strOut &= intPart.ToString("000")
        Next
        Return strOut
    End Function

    '------------------------------------------------------------------------------
    '●古いMDBのバージョンアップ
    '------------------------------------------------------------------------------
    Friend Function FP_CheckAfterVerUp(ByVal strMDBVer As String, ByRef blnVerUp As Boolean, ByRef strMsg As String) As Boolean
        ' The user must agree in the dialog before anything is changed. The cancel message below
        ' is compared word for word in FP_CheckMDBVersion, so the two texts must stay identical.
        Dim blnFirstJenre As Boolean, blnFirstSecret As Boolean, blnNoMaskMemo As Boolean, blnClosePwCopy As Boolean
        Using dlg As New dlgConvertMdb
            dlg.ShowDialog(g_objFormBase)
            If Not dlg.prpUpgrade Then
                strMsg = "バージョンアップが中止されました。"
                Return False
            End If
            blnFirstJenre = dlg.prpFirstJenre
            blnFirstSecret = dlg.prpFirstSecret
            blnNoMaskMemo = dlg.prpNoMaskMemo
            blnClosePwCopy = dlg.prpClosePwCopy
        End Using

        'Ver1のファイルしか無い場合は、新しいMDBを作成する(Ver1のデータ移行は行わない)
        If Not IO.File.Exists(g_strMDBFileName) Then
            Dim objMakeMdb As New clsMakeNewMdb
            If Not objMakeMdb.MakeMdb(g_strMDBFolder) Then
                strMsg = objMakeMdb.prpFatalErrMSG
                Return False
            End If
        End If

        ' The five values are bound in placeholder order: version, first-category flag,
        ' first-secret flag, memo-mask flag, close-copy flag. Booleans are stored as 1 or 0,
        ' matching the nonzero test in FP_GetOption.
        Dim strSQL As String = FP_SqlUpdateCommon("[PARAM2]", 2) &
            ",[VERSION]=?,[FIRST_JENRE]=?,[FIRST_SECRET]=?,[NO_MASK_MEMO]=?,[CLOSE_PWCOPY]=? WHERE [PARAM_NO]=0;"
        If Not FP_ExecuteSQLP(strSQL, Nothing, strMsg, FP_EditVersion(), If(blnFirstJenre, 1, 0), If(blnFirstSecret, 1, 0),
                              If(blnNoMaskMemo, 1, 0), If(blnClosePwCopy, 1, 0)) Then Return False

        ' CurrentVersion is saved only after the database update succeeds. The reload that follows
        ' makes g_strMDBVersion equal to the application version.
        My.Settings.CurrentVersion = FP_EditVersion()
        ' The flag is set before the reload, so it stays True even if FP_GetOption then fails and
        ' False is returned.
        blnVerUp = True
        Return FP_GetOption(strMsg)
    End Function

    '------------------------------------------------------------------------------
    '●リストア後のMDBバージョン確認
    '------------------------------------------------------------------------------
    Friend Function FP_CheckMDBVersion(ByRef strMsg As String, ByRef blnCanNotUse As Boolean) As Boolean
        ' Reset first, so it is True only when the user declined the upgrade.
        blnCanNotUse = False
        If Not FP_GetOption(strMsg) Then Return False
        ' This works because both sides are in the padded format of FP_EditVersion2. A newer file
        ' is refused with blnCanNotUse left False, and equal versions fall through to True with
        ' nothing changed.
        If g_strMDBVersion > FP_EditVersion() Then
            strMsg = "このデータファイルは新しいバージョンのアプリケーションで作成されています。"
            Return False
        End If
        If g_strMDBVersion < FP_EditVersion() Then
            Dim blnVerUp As Boolean = False
            If Not FP_CheckAfterVerUp(g_strMDBVersion, blnVerUp, strMsg) Then
                ' The user's decline is told apart from database errors by the exact message text.
                ' Only a decline is shown here; other errors reach the caller through strMsg.
                blnCanNotUse = (strMsg = "バージョンアップが中止されました。")
                If blnCanNotUse Then
                    MessageBox2.DialogShow(g_objFormList, strMsg, g_cnsTitle, MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)
                End If
                Return False
            End If
        End If
        Return True
    End Function

    '------------------------------------------------------------------------------
    '●MDBのバックアップ(バックアップ先\yyyyMMdd\WinSimplePasswordManager2.mdb)
    '------------------------------------------------------------------------------
    Friend Function FP_MDB_BackUp(ByVal objOwner As Form) As Boolean
        ' One subfolder per day. A second backup on the same day overwrites the first, because
        ' File.Copy is called with overwrite True.
        Dim strFolder As String = IO.Path.Combine(g_strBackUpPath, Today.ToString("yyyyMMdd"))
        Try
            ' An empty or missing backup root stops the backup before any folder is created.
            If g_strBackUpPath.Length = 0 OrElse Not IO.Directory.Exists(g_strBackUpPath) Then
                MessageBox2.DialogShow(objOwner, "バックアップ先フォルダが見つかりません。" & vbCrLf & "(" & g_strBackUpPath & ")",
                                       g_cnsTitle, MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
                Return False
            End If
            IO.Directory.CreateDirectory(strFolder)
            ' The live file is copied under the fixed name g_cnsMDBName, whatever the live file
            ' itself is called.
            IO.File.Copy(g_strMDBFileName, IO.Path.Combine(strFolder, g_cnsMDBName), True)
        Catch ex As Exception
            MessageBox2.DialogShow(objOwner, "バックアップに失敗しました。" & vbCrLf & ex.Message & vbCrLf & "(" & strFolder & ")",
                                   g_cnsTitle, MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
            Return False
        End Try
        ' Only a successful copy records today's date and clears the count built up by
        ' g_blnUpdateMDB.
        g_dteLastBackupDate = Today
        g_intUnBackupUpdateCnt = 0
        MessageBox2.DialogShow(objOwner, "バックアップが完了しました。" & vbCrLf & "(" & strFolder & ")",
                               g_cnsTitle, MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
        Return True
    End Function

    Friend Function FP_GET_AppPath() As String
        ' The folder that holds the running application's executable.
        Return My.Application.Info.DirectoryPath
    End Function

End Module
