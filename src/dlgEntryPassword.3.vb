' Validates the account-entry dialog, turns its controls into an account record, and builds the
' SQL statements that store that record and its category links. FP_CheckForm runs first. It
' gathers blocking errors and warnings the user can confirm, and along the way it sets the global
' main category g_intMainJenre, which FP_GetNewItemTable and the category SQL builders later read.
' FP_GetIdxJenre loads the stored category links of entry g_intTourokuNo into g_tblSelectJenre,
' and FP_GetNewTourokuNo picks the number for a new entry. The insert and update builders append
' the statements they build to a caller-supplied array through GP_AppendSQL.
Imports System.Text.RegularExpressions

Partial Friend Class dlgEntryPassword
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Every check runs in turn and appends to one of two buffers: strErrMSG for problems that
    ''' block saving, and strWarnMSG2 for ones the user may accept. Only a database failure stops
    ''' early; it shows the fault and returns False without running the later checks or the cleanup
    ''' of dtbTemp. The display order must lie in the inclusive band g_intSecretSeqMin to
    ''' g_intSecretSeqMax exactly when the category with ID 9998 was picked. With a band of 900 to
    ''' 999, 950 is an error for any other category, and 899 is an error for that one.
    ''' </summary>
    Private Function FP_CheckForm() As Boolean
        '---------------------------------------
        'フォームの入力内容をチェックする
        '在り方は、以下の3つ
        '　1) 項目的に登録を許容できないもの
        '　　  →チェックを中断
        '　2) 項目的に登録を許容できるものの、指定済の項目を変更する場合、念のためユーザーに質問すべきもの
        '　　  →チェックを中断（質問）
        '　3) 項目的に登録を許容できるものの、指定済の項目を変更する場合、ユーザーに警告表示すべきもの
        '　　  →チェックを続行し、警告文を構築
        '
        '<< 入力 >> なし
        '<< 出力 >> Boolean型：中断する場合、False
        '　　　　　　（例：全く入力されていない、文法的に正しくない、服装紛れを起こす）
        '---------------------------------------
        Dim strErrMSG As String = String.Empty          '中断案件エラーメッセージ
        Dim strWarnMSG2 As String = String.Empty        '警告案件エラーメッセージ②
        Dim strWork2 As String = String.Empty           '作業用文字列
        Dim strWork1 As String                          '作業用文字列
        Dim strSQL As String
        Dim blnMajorJenre As Boolean = False            'メイン分類がシークレット分類かどうか？
        Dim dtbTemp As DataTable = Nothing              '一時利用のデータテーブル

        '初期化
        FP_CheckForm = False

        '■タイトル
        strWork1 = FP_GetTextFromControl(Me.TXT_TITLE)
        If strWork1.Length = 0 Then
            GP_AppendMessage(strErrMSG, "「名称」が入力されていません。")
        Else
            '既存アカウント№で重複チェック（変更の場合は、自身以外）
            strSQL = "SELECT [ENTRY_NO] FROM [ACCOUNT2]"
            strSQL &= " WHERE [TOUROKU_KBN]<>9"     '削除状態を無視する
            ' Excludes the entry being edited, so saving an unchanged title is not reported as a
            ' duplicate of itself.
            strSQL &= " AND [ENTRY_NO]<>" & g_intTourokuNo.ToString
            strSQL &= " AND [TITLE]=" & FP_EditSQLString(strWork1) & ";"
            ' A failed query ends the whole check at once with False; nothing collected so far is
            ' shown.
            If Not g_objClsOleDbIo.GetDataTableOLE(strSQL, dtbTemp, "GarlaLia_TABLE1") Then
                MessageBox2.DialogShow(Me, g_objClsOleDbIo.prpFatalErrMSG, "シンプルなパスワード管理ツール２", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
                FP_CheckForm = False
                Exit Function
            End If

            ' Only the first matching entry number is quoted in the message, unlike the URL check
            ' below, which lists all of them.
            If dtbTemp.Rows.Count <> 0 Then
                strWork2 = "「名称」が他と重複しています。(№" & dtbTemp.Rows(0).Item(0).ToString & ")"
                Call GP_AppendMessage(strErrMSG, strWork2)
            End If
        End If

        '■分類
        If Me.CBO_JENRE.SelectedIndex < 0 Then
            Call GP_AppendMessage(strErrMSG, "「分類」が設定されていません。")
        Else
            Dim intLoopCnt As Integer

            ' Linear search for the first category that is not marked deleted and whose Name
            ' equals the combo's text. If none matches, blnMajorJenre stays False and the
            ' main-category globals are left as they were.
            For intLoopCnt = 0 To g_tblJenre.GetUpperBound(0)
                If Not g_tblJenre(intLoopCnt).Deleted AndAlso g_tblJenre(intLoopCnt).Name = Me.CBO_JENRE.Text Then
                    'コントロールの値のテーブルインデックスを (模倣だがインクリメントカウンターで) 特定

                    'メイン分類№を補完更新
                    If g_intMainJenre <> g_tblJenre(intLoopCnt).ID Then
                        '新しい分類がメイン分類として選択された
                        g_blnUpdateJenre = True
                        ' Writing the global here means later steps, such as FP_GetNewItemTable
                        ' and the category SQL builders, use this category as the main one, even
                        ' if validation fails further down.
                        g_intMainJenre = g_tblJenre(intLoopCnt).ID
                    Else
                        ' Even when the pick already equals g_intMainJenre, it is compared with
                        ' the saved g_intMainJenreSV. A match with both leaves g_blnUpdateJenre as
                        ' it was, since it is never cleared here.
                        If g_intMainJenreSV <> g_tblJenre(intLoopCnt).ID Then
                            '新しい分類がメイン分類として選択された
                            g_blnUpdateJenre = True
                        End If
                    End If

                    'シークレット指定分類かを判定
                    blnMajorJenre = (g_tblJenre(intLoopCnt).ID = 9998)

                    ' Stopping at the first match means that, for duplicate names, the lowest
                    ' table index wins.
                    Exit For
                End If
            Next intLoopCnt
        End If

        '■表示順②
        If blnMajorJenre Then
            'メイン分類がシークレット指定分類の場合
            If Me.NUD_SEQ2.Value < g_intSecretSeqMin OrElse Me.NUD_SEQ2.Value > g_intSecretSeqMax Then
                'シークレット表示順№帯域以外が指定された
                Call GP_AppendMessage(strErrMSG, "「表示順」がシークレット指定番号帯ではありません。")
            End If
        Else
            'メイン分類がシークレット指定分類でない場合
            If Me.NUD_SEQ2.Value >= g_intSecretSeqMin AndAlso Me.NUD_SEQ2.Value <= g_intSecretSeqMax Then
                'シークレット表示順№帯域が指定された
                Call GP_AppendMessage(strErrMSG, "「表示順」がシークレット指定番号帯です。")
            End If
        End If

        '■URL
        strWork1 = FP_GetTextFromControl(Me.TXT_URL)
        If strWork1.Length Then
            If Not Regex.IsMatch(strWork1, "^s?https?://[-_.!~*'()A-Z0-9;/?:@&=+$,%#]+$", RegexOptions.IgnoreCase) Then
                Call GP_AppendMessage(strErrMSG, "「URL」が正しくありません。")
            Else
                '既存アカウント№で重複チェック（変更の場合は、自身以外）
                strSQL = "SELECT [ENTRY_NO] FROM [ACCOUNT2]"
                strSQL &= " WHERE [TOUROKU_KBN]<>9"     '削除状態を無視する
                strSQL &= " AND [ENTRY_NO]<>" & g_intTourokuNo.ToString
                ' Unlike the title, a shared URL only produces a warning, so the user can still
                ' save after confirming.
                strSQL &= " AND [URL]=" & FP_EditSQLString(strWork1)
                ' Ordering by ENTRY_NO keeps the numbers in the warning ascending, e.g. "(登録№=3,
                ' 7, 12)".
                strSQL &= " ORDER BY [ENTRY_NO];"
                If Not g_objClsOleDbIo.GetDataTableOLE(strSQL, dtbTemp, "GarlaLia_TABLE1") Then
                    MessageBox2.DialogShow(Me, g_objClsOleDbIo.prpFatalErrMSG, "シンプルなパスワード管理ツール２", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
                    FP_CheckForm = False
                    Exit Function
                End If

                If dtbTemp.Rows.Count <> 0 Then
                    strWork2 = "「URL」が他と重複しています。"
                    strWork2 &= "(登録№=" & dtbTemp.Rows(0).Item(0).ToString
                    ' Starts at 1 because row 0 was written before the loop; each further number
                    ' is prefixed with a comma.
                    For intLoopCnt As Integer = 1 To dtbTemp.Rows.Count - 1
                        strWork2 &= ", " & dtbTemp.Rows(intLoopCnt).Item(0).ToString
                    Next intLoopCnt
                    strWork2 &= ")"
                    Call GP_AppendMessage(strWarnMSG2, strWork2)
                End If
            End If
        End If

        '■URL②
        strWork1 = FP_GetTextFromControl(Me.TXT_URL2)
        If strWork1.Length Then
            ' The second URL gets the same format rule but no duplicate search.
            If Not Regex.IsMatch(strWork1, "^s?https?://[-_.!~*'()A-Z0-9;/?:@&=+$,%#]+$", RegexOptions.IgnoreCase) Then
                Call GP_AppendMessage(strErrMSG, "「URL②」が正しくありません。")
            End If
        End If

        '■アカウントID①
        If Me.CBO_AC_JENRE1.SelectedIndex <= 0 Then
            ' Index 0 counts as "no type chosen", here and in the checks below, so the first combo
            ' entry never satisfies this requirement.
            Call GP_AppendMessage(strErrMSG, "「アカウントID①」の種別が選択されていません。")
        End If
        strWork1 = FP_GetTextFromControl(Me.TXT_ACCOUNT_ID1)
        If strWork1.Length = 0 Then
            Call GP_AppendMessage(strErrMSG, "「アカウントID①」が入力されていません。")
        End If

        '■アカウントID②
        strWork1 = FP_GetTextFromControl(Me.TXT_ACCOUNT_ID2)
        ' Xor reports a mismatch: a type chosen without text, or text without a type. Both set or
        ' both empty passes; for example, type index 2 with an empty ID is an error.
        If (Me.CBO_AC_JENRE2.SelectedIndex >= 1) Xor (strWork1.Length <> 0) Then
            Call GP_AppendMessage(strErrMSG, "「アカウントID②」が不揃いです。")
        End If

        '■アカウントID③
        strWork1 = FP_GetTextFromControl(Me.TXT_ACCOUNT_ID3)
        If (Me.CBO_AC_JENRE3.SelectedIndex >= 1) Xor (strWork1.Length <> 0) Then
            Call GP_AppendMessage(strErrMSG, "「アカウントID③」が不揃いです。")
        End If

        'アカウントID①②③の重複チェック
        If Me.CBO_AC_JENRE1.SelectedIndex >= 1 Then
            ' When the first type is set (index 1 or more), a match with either other combo is a
            ' duplicate. The second and third are compared only when the second is set, so two
            ' unused slots at index 0 are not reported. Example: 2, 0, 0 passes; 2, 0, 2 fails.
            If Me.CBO_AC_JENRE1.SelectedIndex = Me.CBO_AC_JENRE2.SelectedIndex _
        OrElse Me.CBO_AC_JENRE1.SelectedIndex = Me.CBO_AC_JENRE3.SelectedIndex _
        OrElse (Me.CBO_AC_JENRE2.SelectedIndex >= 1 AndAlso Me.CBO_AC_JENRE2.SelectedIndex = Me.CBO_AC_JENRE3.SelectedIndex) Then
                Call GP_AppendMessage(strErrMSG, "「アカウントID」の種別が重複しています。")
            End If
        Else
            ' Without a first type, only the second and third can clash, again ignoring index 0;
            ' for example, 0, 3, 3 fails.
            If Me.CBO_AC_JENRE2.SelectedIndex >= 1 _
        AndAlso Me.CBO_AC_JENRE2.SelectedIndex = Me.CBO_AC_JENRE3.SelectedIndex Then
                Call GP_AppendMessage(strErrMSG, "「アカウントID」の種別が重複しています。")
            End If
        End If

        '■パスワード
        strWork1 = FP_GetTextFromControl(Me.TXT_PASSWORD)
        If strWork1.Length = 0 Then
            Call GP_AppendMessage(strErrMSG, "「パスワード」が入力(生成)されていません。")
        End If

        '■メールアドレス
        strWork1 = FP_GetTextFromControl(Me.TXT_EMAIL)
        If strWork1.Length <> 0 Then
            ' Requires a local part, an "@", a domain, and a final dot followed by at least two
            ' letters; an empty address is allowed.
            If Not Regex.IsMatch(strWork1, "^[A-Z0-9._%+-]+@[A-Z0-9.-]+\.[A-Z]{2,}$", RegexOptions.IgnoreCase) Then
                Call GP_AppendMessage(strErrMSG, "「メールアドレス」が正しくありません。")
            End If
        End If

        'パスワードの桁数指定が逆転している場合、エラーとする
        If Me.NUD_PASS_KETASU_MAX.Value < Me.NUD_PASS_KETASU_MIN.Value Then
            ' Compares only the two limits with each other; the actual password is checked against
            ' them further down, and only when nothing else was found.
            Call GP_AppendMessage(strErrMSG, "「パスワード桁数」が逆転しています。")
        End If

        '■パスワード記号部
        strWork1 = FP_GetTextFromControl(Me.TXT_PW_KIGOU)
        ' FP_CheckMarkStrings checks the symbol text against the chosen difficulty index; on
        ' failure, the message it leaves in strWork2 is added as a blocking error.
        If Not FP_CheckMarkStrings(strWork1, Me.CBO_PASS_DIFF.SelectedIndex, strWork2) Then
            GP_AppendMessage(strErrMSG, strWork2)
        End If

        '■パスワード変更の間隔
        If Me.CBO_UPD_INTERVAL.SelectedIndex < 0 Then
            Call GP_AppendMessage(strErrMSG, "「変更の間隔」の種別が選択されていません。")
        End If

        'パスワード難易度の選択チェック
        If Me.CBO_PASS_DIFF.SelectedIndex < 0 Then
            Call GP_AppendMessage(strErrMSG, "「パスワード難易度」の種別が選択されていません。")
        End If

        'パスワードの桁数指定が、難易度より大きい場合、警告文を追加する
        If strErrMSG.Length = 0 AndAlso strWarnMSG2.Length = 0 Then
            '（中断エラーが存在せず、かつ警告がまだ存在しない場合）
            Select Case Me.CBO_PASS_DIFF.SelectedIndex
                ' These limit warnings are built only when no error and no warning exists yet, so
                ' a duplicate-URL warning suppresses them.
                Case 0
                    '英小文字のみの場合
                    If Me.NUD_PASS_KETASU_MAX.Value > 20 Then
                        GP_AppendMessage(strWarnMSG2, "「パスワード桁数(上限)」が20桁を超えています。(英小文字のみ)")
                    End If
                Case 7
                    '英大文字のみの場合
                    If Me.NUD_PASS_KETASU_MAX.Value > 20 Then
                        GP_AppendMessage(strWarnMSG2, "「パスワード桁数(上限)」が20桁を超えています。(英大文字のみ)")
                    End If
                ' Difficulty indexes other than 0, 7 and 10 raise no limit warning.
                Case 10
                    '数字のみの場合
                    If Me.NUD_PASS_KETASU_MAX.Value > 10 Then
                        GP_AppendMessage(strWarnMSG2, "「パスワード桁数(上限)」が10桁を超えています。(数字のみ)")
                    End If
            End Select
        End If

        ' The limit warnings just above count here too, so after the URL check at most one of the
        ' two warning kinds (limit or actual length) is produced. Example: with a minimum of 8, a
        ' maximum of 16 and a 6-character password, the lower-limit warning is given.
        If strErrMSG.Length = 0 AndAlso strWarnMSG2.Length = 0 Then
            '（中断・警告2エラーが存在しない場合）
            Dim strPassword As String

            strPassword = FP_GetTextFromControl(Me.TXT_PASSWORD)
            If strPassword.Length < Me.NUD_PASS_KETASU_MIN.Value Then
                Call GP_AppendMessage(strWarnMSG2, "「パスワード」が指定桁数(下限)を満たしていません。")
            ElseIf strPassword.Length > Me.NUD_PASS_KETASU_MAX.Value Then
                Call GP_AppendMessage(strWarnMSG2, "「パスワード」が指定桁数(上限)を超えています。")
            End If
        End If

        ' Releases the rows and schema of the last lookup; every path reaches this except the
        ' early database-failure exits.
        If Not dtbTemp Is Nothing Then
            dtbTemp.Clear()
            dtbTemp.Reset()
        End If

        ' Errors take precedence: when any exist, the warnings are never shown and the function
        ' returns False.
        If strErrMSG.Length Then
            Call MessageBox2.DialogShow(Me, strErrMSG, "シンプルなパスワード管理ツール２", MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
            FP_CheckForm = False
        Else
            If strWarnMSG2.Length Then
                ' The first button, Yes, is the default, so the user is asked to confirm every
                ' warning at once; any answer other than Yes returns False.
                If MessageBox2.DialogShow(Me, strWarnMSG2 & vbCrLf & vbCrLf & "このまま登録しますか？", "シンプルなパスワード管理ツール２",
                            MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1) <> DialogResult.Yes Then
                    FP_CheckForm = False
                    Exit Function
                End If
            End If

            FP_CheckForm = True
        End If
    End Function
    ''' <summary>
    ''' Reads the non-deleted category links of entry g_intTourokuNo, ordered by category number,
    ''' into g_tblSelectJenre. On a database failure the message is returned through strErrMSG and
    ''' the globals are left untouched; otherwise the array is rebuilt to exactly the row count.
    ''' </summary>
    Private Function FP_GetIdxJenre(ByRef strErrMSG As String) As Boolean
        '---------------------------------------
        '分類情報を取得する
        '<< 入力 >> strErrMSG：エラーメッセージ
        '<< 出力 >> Boolean型：False＝異常終了
        '---------------------------------------
        Dim dtbJenre As DataTable = Nothing     '一時利用のデータテーブル

        Dim strSQL As String

        'アカウントjオブジェクトの分類№を取得する
        strSQL = "SELECT [JENRE_NO]"
        strSQL &= ",[FLG_MAIN]"
        strSQL &= " FROM [IDX_JENRE2]"
        strSQL &= " WHERE [TOUROKU_KBN]<>9"     '削除状態を無視する
        strSQL &= " AND [ENTRY_NO]=" & g_intTourokuNo.ToString
        strSQL &= " ORDER BY [JENRE_NO];"
        If Not g_objClsOleDbIo.GetDataTableOLE(strSQL, dtbJenre, "GarlaLia_TABLE1") Then
            strErrMSG = g_objClsOleDbIo.prpFatalErrMSG
            FP_GetIdxJenre = False
        Else
            Dim idx As Integer
            Dim idxMax As Integer

            idx = 0
            idxMax = dtbJenre.Rows.Count - 1
            ' With no rows, idxMax is -1, and ReDim to -1 gives an empty array, so later loops
            ' over g_tblSelectJenre run zero times.
            ReDim g_tblSelectJenre(idxMax)

            Do While idx <= idxMax
                g_tblSelectJenre(idx) = dtbJenre.Rows(idx).Item(0)
                ' A row flagged 1 sets g_intMainJenre. If several rows are flagged, the last in
                ' category order wins; if none is, the previous value remains.
                If dtbJenre.Rows(idx).Item(1) = 1 Then
                    'メイン分類がある場合
                    g_intMainJenre = dtbJenre.Rows(idx).Item(0)
                End If
                idx += 1
            Loop
            dtbJenre.Clear()
            dtbJenre.Reset()

            FP_GetIdxJenre = True
        End If
    End Function
    ''' <summary>
    ''' Builds a fresh record from the controls plus global state: the entry number, and the main
    ''' category that FP_CheckForm chose. When editing, it also uses the stored record g_objItem,
    ''' from which the password history and the next change date are carried over.
    ''' </summary>
    Private Function FP_GetNewItemTable() As g_typAccount2
        '---------------------------------------
        '入力されたアイテム項目からテーブル入力に変換する
        '<< 入力 >> なし
        '<< 出力 >> データテーブル
        '---------------------------------------
        'アイテムオブジェクト
        With FP_GetNewItemTable
            .EntryNo = g_intTourokuNo                       '登録№
            .JenreNo = g_intMainJenre                       '分類
            .OrderNo = Me.NUD_SEQ2.Value                    '表示順②
            .Title = FP_GetTextFromControl(Me.TXT_TITLE)    '名称
            ReDim .Url(1)
            .Url(0) = FP_GetTextFromControl(Me.TXT_URL)     'URL
            .Url(1) = FP_GetTextFromControl(Me.TXT_URL2)    'URL②
            '----------------------------------------------------------
            ReDim .AccId(3)
            ' Four ID slots are allocated. The fourth is always written as type -1 with an empty
            ' ID, since only three are entered here.
            .AccId(0).AccSyu = FP_IDSyuID(Me.CBO_AC_JENRE1.Text)            'アカウントID①の種別
            .AccId(0).AccId = FP_GetTextFromControl(Me.TXT_ACCOUNT_ID1)     'アカウントID①
            .AccId(1).AccSyu = FP_IDSyuID(Me.CBO_AC_JENRE2.Text)            'アカウントID②の種別
            .AccId(1).AccId = FP_GetTextFromControl(Me.TXT_ACCOUNT_ID2)     'アカウントID②
            .AccId(2).AccSyu = FP_IDSyuID(Me.CBO_AC_JENRE3.Text)            'アカウントID③の種別
            .AccId(2).AccId = FP_GetTextFromControl(Me.TXT_ACCOUNT_ID3)     'アカウントID③
            .AccId(3).AccSyu = -1                                           'アカウントID④の種別
            .AccId(3).AccId = ""                                            'アカウントID④
            '----------------------------------------------------------
            ReDim .Password(1)
            ' Slot 0 holds the current password and its change date; slot 1 holds the previous
            ' password and its date.
            ReDim .ChangeYmd(1)
            .Password(0) = FP_GetTextFromControl(Me.TXT_PASSWORD)           'パスワード
            .EMail = FP_GetTextFromControl(Me.TXT_EMAIL)                    'メールアドレス
            '\\\上記の項目は代入の順番に制約あり\\\\

            Dim blnUpdate As Boolean                                        'パスワード情報更新要フラグ
            blnUpdate = False
            ' Mode 1 is the new-entry path: today becomes the change date, there is no previous
            ' password, and blnUpdate forces the next change date to be computed.
            If g_intEntryMode = 1 Then
                '新規登録である場合
                .ChangeYmd(0) = Today()                         '変更日（パスワード）
                .Password(1) = ""                               '旧パスワード
                .ChangeYmd(1) = Nothing                         '変更日（旧パスワード）
                blnUpdate = True
            Else
                'パスワードに変更がある場合
                If .Password(0) <> g_objItem.Password(0) Then
                    ' A second change on the same day keeps the older slot 1, which still holds
                    ' the password in use before today. Example: stored A (changed earlier) with
                    ' previous Z; changing to B gives previous A, and changing to C later the same
                    ' day still keeps A. blnUpdate stays False on this path.
                    If g_objItem.ChangeYmd(0) = Today() Then
                        '当日に変更したパスワードの変更は、旧パスワードを更新しない
                        .ChangeYmd(0) = Today()                 '変更日（パスワード）
                        .Password(1) = g_objItem.Password(1)    '旧パスワード
                        .ChangeYmd(1) = g_objItem.ChangeYmd(1)  '変更日（旧パスワード）
                    Else
                        .ChangeYmd(0) = Today()                 '変更日（新しいパスワード）
                        ' The outgoing password and its date move to slot 1, and blnUpdate forces
                        ' a new next change date.
                        .Password(1) = g_objItem.Password(0)    '旧パスワード
                        .ChangeYmd(1) = g_objItem.ChangeYmd(0)  '変更日（旧パスワード）
                        blnUpdate = True
                    End If
                Else
                    .ChangeYmd(0) = g_objItem.ChangeYmd(0)      '変更日（パスワード）
                    .Password(1) = g_objItem.Password(1)        '旧パスワード
                    .ChangeYmd(1) = g_objItem.ChangeYmd(1)      '変更日（旧パスワード）
                End If
            End If

            '----------------------------------------------------------
            '次回更新予定日を設定
            '(1) パスワードが変更された
            '(2) 変更の間隔が変更された
            If blnUpdate OrElse Me.CBO_UPD_INTERVAL.SelectedIndex <> g_objItem.PwInterval Then
                ' FP_SumNextChgDate derives the date from the current change date and the interval
                ' index. For new entries, OrElse short-circuits, so g_objItem.PwInterval is not
                ' read.
                .NextChange = FP_SumNextChgDate(.ChangeYmd(0), Me.CBO_UPD_INTERVAL.SelectedIndex)
            Else
                ' Otherwise the stored date is kept, so edits that touch neither the password nor
                ' the interval do not move it.
                .NextChange = g_objItem.NextChange
            End If
            '----------------------------------------------------------
            .LocalAccount = Me.CHK_LOCAL_ACCOUNT.Checked            'Active Directory無関係のアカウント
            ReDim .EntryNaiyo(5)
            .EntryNaiyo(0) = Me.CHK_ENT_NAIYOU1.Checked             '未使用
            .EntryNaiyo(1) = Me.CHK_ENT_NAIYOU2.Checked             '未使用
            .EntryNaiyo(2) = Me.CHK_ENT_NAIYOU3.Checked             '未使用
            .EntryNaiyo(3) = Me.CHK_ENT_NAIYOU4.Checked             '未使用
            .EntryNaiyo(4) = Me.CHK_ENT_NAIYOU5.Checked             '未使用
            .EntryNaiyo(5) = Me.CHK_ENT_NAIYOU6.Checked             '未使用
            ' The raw selected index is saved, in the same form that is compared with
            ' g_objItem.PwInterval above.
            .PwInterval = Me.CBO_UPD_INTERVAL.SelectedIndex         '変更の間隔
            .PwKetasuMin = Me.NUD_PASS_KETASU_MIN.Value             'パスワード桁数(下限)
            .PwKetasuMax = Me.NUD_PASS_KETASU_MAX.Value             'パスワード桁数(上限)
            .PwDiff = Me.CBO_PASS_DIFF.SelectedIndex                'パスワード難易度
            .PwKigou = FP_GetTextFromControl(Me.TXT_PW_KIGOU)       'パスワード記号部
            .ClosePwCopy = Me.CHK_CLOSE_PWCOPY.Checked              'コピー時にパスワードがあればウィンドウを閉じる
            .NoMaskMemo = Me.CHK_MEMO.Checked                       'メモ欄マスク不要
            .Memo = FP_GetTextFromControl(Me.TXT_MEMO)              'メモ欄
        End With
    End Function
    ''' <summary>
    ''' Picks MAX(ENTRY_NO)+1 across all rows, including deleted ones since there is no TOUROKU_KBN
    ''' filter, so a deleted entry's number is not handed out again. The result goes into
    ''' g_intTourokuNo, which the SQL builders below read.
    ''' </summary>
    Private Function FP_GetNewTourokuNo() As Boolean
        '---------------------------------------
        '新規登録№を設定する
        '<< 入力 >> なし
        '<< 出力 >> Boolean型：False＝異常終了
        '---------------------------------------
        Dim dtbAcNo As DataTable = Nothing      '一時利用のデータテーブル
        Dim strSQL As String

        'アカウント№の最大値を取得する
        strSQL = "SELECT MAX([ENTRY_NO])"
        strSQL &= " FROM [ACCOUNT2];"
        If Not g_objClsOleDbIo.GetDataTableOLE(strSQL, dtbAcNo, "GarlaLia_TABLE1") Then
            Call MessageBox2.DialogShow(Me, g_objClsOleDbIo.prpFatalErrMSG, "シンプルなパスワード管理ツール２", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
            FP_GetNewTourokuNo = False
        Else
            ' MAX over an empty table yields a single NULL row, which becomes number 1; otherwise,
            ' for example, a maximum of 41 gives 42.
            If DBNull.Value.Equals(dtbAcNo.Rows(0).Item(0)) Then
                'アカウント№がない場合（1レコードも存在しない場合）
                g_intTourokuNo = 1
            Else
                g_intTourokuNo = dtbAcNo.Rows(0).Item(0) + 1
            End If
            FP_GetNewTourokuNo = True
        End If
    End Function
    Private Sub GP_EditInsertSQLA(objItemN As g_typAccount2, ByRef tblSQL() As String)
        '---------------------------------------
        'ACCOUNT2 領域にデータを追加するSQL 文を作成する
        '<< 入力 >> objItemN：入力データオブジェクト
        '<< 出力 >> tblSQL()：SQL 文テーブル
        '---------------------------------------
        Dim idx2 As Integer
        Dim dtmNow As Date
        Dim strTimeStamp As String
        Dim Fld_ACCOUNT2() As Object

        'タイムスタンプを作成
        dtmNow = Now()
        ' The "#" delimiters mark a date literal in the SQL text. The same value fills both
        ' timestamp columns and is passed on to the history SQL, so all of them share one instant.
        strTimeStamp = "#" & dtmNow.ToString("yyyy-MM-dd HH:mm:ss") & "#"

        'ADD SQL文の雛型を作成する
        Fld_ACCOUNT2 = FP_GetAccountFldTable(objItemN)

        'INSERT 文基本部分の作成
        Dim strSQLC As String = g_strSQL_BaseIA
        strSQLC &= "," & strTimeStamp       '更新日時
        strSQLC &= "," & strTimeStamp       '登録日時

        ' Columns 0 to 2 are not taken from Fld_ACCOUNT2. The loop walks the rest in the order of
        ' g_tblFld_ACCOUNT2 and formats each by its type code in g_tblFldTyp_ACCOUNT2, so the
        ' values in Fld_ACCOUNT2 must follow that same order.
        For idx2 = 3 To g_tblFld_ACCOUNT2.GetUpperBound(0)
            Select Case g_tblFldTyp_ACCOUNT2(idx2)
                Case 1  '数値
                    strSQLC &= "," & Fld_ACCOUNT2(idx2).ToString
                Case 5  '日付
                    strSQLC &= "," & FP_EditSQLDate(Fld_ACCOUNT2(idx2))
                Case 7  '文字列（※暗号化する）
                    ' Type 7 values pass through FP_GetEncordedString before quoting, so these
                    ' columns are stored encoded rather than as typed.
                    strSQLC &= "," & FP_EditSQLString(FP_GetEncordedString(CStr(Fld_ACCOUNT2(idx2))))
                Case Else  '文字列
                    strSQLC &= "," & FP_EditSQLString(CStr(Fld_ACCOUNT2(idx2)))
            End Select
        Next idx2
        strSQLC &= ");"

        'SQL用配列変数に領域を再設定し、追加後の値を代入する
        Call GP_AppendSQL(strSQLC, tblSQL)

        'アカウント履歴更新のSQLを追記する
        Call GP_UpdateHistorySQL(objItemN.EntryNo, strTimeStamp, objItemN, tblSQL)
    End Sub
    ''' <summary>
    ''' Emits one INSERT for each entry of g_tblSelectJenre for entry g_intTourokuNo, all sharing
    ''' one timestamp; the main category gets flag 1 and the rest get 0. An empty selection adds no
    ''' statement.
    ''' </summary>
    Private Sub GP_EditInsertSQLJ(ByRef tblSQL() As String)
        '---------------------------------------
        'IDX_JENRE2 領域にデータを追加するSQL 文を作成する
        '<< 入力 >> なし
        '<< 出力 >> tblSQL()：SQL 文テーブル
        '---------------------------------------
        Dim dtmNow As Date
        Dim strTimeStamp As String
        Dim strSQLC As String

        'タイムスタンプを作成
        dtmNow = Now()
        strTimeStamp = "#" & dtmNow.ToString("yyyy-MM-dd HH:mm:ss") & "#"

        'INSERT 文基本部分の作成
        strSQLC = FP_EditInsSQLCommonJ(strTimeStamp)

        For idx As Integer = 0 To g_tblSelectJenre.GetUpperBound(0)
            Dim strSQL As String = strSQLC

            strSQL &= "," & g_intTourokuNo.ToString         '登録№
            strSQL &= "," & g_tblSelectJenre(idx).ToString  '分類№

            ' If g_intMainJenre is not among the selection, every row gets 0 and no main flag is
            ' stored.
            If g_tblSelectJenre(idx) = g_intMainJenre Then
                strSQL &= ",1);"    'メイン分類を含む
            Else
                strSQL &= ",0);"    'メイン分類を含まない
            End If

            'SQL用配列変数に領域を再設定し、追加後の値を代入する
            Call GP_AppendSQL(strSQL, tblSQL)
        Next idx
    End Sub
    ''' <summary>
    ''' Brings the stored links of entry g_intTourokuNo in line with the selection by comparing the
    ''' two. Stored categories that are no longer selected are deleted, stored ones whose main flag
    ''' changed are updated, and selected ones with no stored row are inserted. The SELECT has no
    ''' TOUROKU_KBN filter, so a row marked deleted for a reselected category is matched and never
    ''' inserted a second time. Example: stored 3 (main) and 5, selected 5 (main) and 8, gives
    ''' DELETE 3, UPDATE 5 to FLG_MAIN 1, and INSERT 8 with 0.
    ''' </summary>
    Private Function FP_EditUpdateSQLJ(ByRef tblSQL() As String) As Boolean
        '---------------------------------------
        'IDX_JENRE2 領域にデータを追加するSQL 文を作成する
        '<< 入力 >> なし
        '<< 出力 >> tblSQL()：SQL 文テーブル
        '---------------------------------------
        Dim tblJenreDB() As g_typIdxJenre               'テーブルから取得した分類情報
        Dim tblJenreUI() As g_typIdxJenre               'ユーザーコントロールから取得した分類情報

        Dim dtbJenre As DataTable = Nothing             '一時利用のデータテーブル
        Dim idx As Integer
        Dim idxMax As Integer
        Dim strSQL As String

        'アカウントjオブジェクトの分類№を取得する
        strSQL = "SELECT [TOUROKU_KBN]"
        strSQL &= ",[JENRE_NO]"
        strSQL &= ",[FLG_MAIN]"
        strSQL &= " FROM [IDX_JENRE2]"
        strSQL &= " WHERE [ENTRY_NO]=" & g_intTourokuNo.ToString
        strSQL &= " ORDER BY [JENRE_NO];"
        If Not g_objClsOleDbIo.GetDataTableOLE(strSQL, dtbJenre, "GarlaLia_TABLE1") Then
            MessageBox2.DialogShow(Me, g_objClsOleDbIo.prpFatalErrMSG,
                                  "シンプルなパスワード管理ツール２", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
            FP_EditUpdateSQLJ = False
            Exit Function
        End If

        '既存情報をデータテーブルに記録する
        idx = 0
        idxMax = dtbJenre.Rows.Count - 1
        ' With no stored rows this is an empty array, so the matching loop is skipped and every
        ' selected category is inserted.
        ReDim tblJenreDB(idxMax)

        Do Until idx > idxMax
            With tblJenreDB(idx)
                .TourokuKbn = dtbJenre.Rows(idx).Item(0)
                .JenreNo = dtbJenre.Rows(idx).Item(1)
                .FlgMain = dtbJenre.Rows(idx).Item(2)
                .UpdTourokuKbn = 0
            End With
            idx += 1
        Loop
        dtbJenre.Clear()
        dtbJenre.Reset()

        'コントロール情報をデータテーブルに記録する
        '（はじめに昇順に並べておく（選択順ではインデックスを参照できない））
        Array.Sort(g_tblSelectJenre)

        ' Array.Sort reorders the global g_tblSelectJenre in place. tblJenreUI is built in that
        ' same order, so an index found in g_tblSelectJenre addresses the matching tblJenreUI
        ' entry.
        Dim idxMax2 As Integer = g_tblSelectJenre.GetUpperBound(0)
        ReDim tblJenreUI(idxMax2)
        idx = 0
        Do Until idx > idxMax2
            With tblJenreUI(idx)
                .TourokuKbn = 1
                ' 1 marks a selected category that still needs an INSERT; the matching loop clears
                ' it for categories already stored.
                .UpdTourokuKbn = 1
                .JenreNo = g_tblSelectJenre(idx)
                If g_tblSelectJenre(idx) = g_intMainJenre Then
                    .FlgMain = 1    'メイン分類である
                Else
                    .FlgMain = 0    'メイン分類でない
                End If
            End With
            idx += 1
        Loop

        Dim dtmNow As Date = Now()
        Dim strTimeStamp As String = "#" & dtmNow.ToString("yyyy-MM-dd HH:mm:ss") & "#"
        Dim strSQLI As String = FP_EditInsSQLCommonJ(strTimeStamp)
        ' The entry number is appended once here, so each INSERT adds only the category number and
        ' the flag.
        strSQLI &= "," & g_intTourokuNo.ToString    'INSERT 用共通部

        'UPDATE 用共通部
        Dim strSQLU As String = FP_EditUpdSQLCommonJ(strTimeStamp)
        Dim strSQLD As String = "DELETE FROM [IDX_JENRE2]"

        'KEY：ENTRY_NO, JENRE_NO

        idx = 0
        Do Until idx > idxMax
            With tblJenreDB(idx)
                Dim intWork As Integer = tblJenreDB(idx).JenreNo
                ' A result of -1 means the stored category was deselected.
                Dim idx2 As Integer = Array.IndexOf(g_tblSelectJenre, intWork)
                If idx2 < 0 Then
                    '当画面で選択されていない分類は削除する
                    strSQL = strSQLD        'DELETE
                    strSQL &= FP_EditWhereJ(intWork)
                    Call GP_AppendSQL(strSQL, tblSQL)
                Else
                    'もともと登録状態の場合
                    If .FlgMain <> tblJenreUI(idx2).FlgMain Then
                        'メイン分類の指定が変わった場合
                        strSQL = strSQLU
                        strSQL &= ",[FLG_MAIN]=" & tblJenreUI(idx2).FlgMain.ToString
                        ' FP_EditWhereJ keys the statement on both ENTRY_NO and JENRE_NO, so only
                        ' this one link row changes.
                        strSQL &= FP_EditWhereJ(intWork)
                        Call GP_AppendSQL(strSQL, tblSQL)
                    End If

                    '復活用に更新フラグを再設定する
                    tblJenreUI(idx2).UpdTourokuKbn = 0  '未更新
                End If
            End With
            idx += 1
        Loop

        idx = 0
        Do Until idx > idxMax2
            '追加データを作る
            With tblJenreUI(idx)
                ' Only selections never matched to a stored row reach this branch.
                If tblJenreUI(idx).UpdTourokuKbn = 1 Then
                    'アップデートされていない場合
                    strSQL = strSQLI            'INSERT
                    strSQL &= "," & .JenreNo.ToString
                    strSQL &= "," & .FlgMain.ToString
                    strSQL &= ");"
                    Call GP_AppendSQL(strSQL, tblSQL)
                End If
            End With
            idx += 1
        Loop

        FP_EditUpdateSQLJ = True
    End Function
    ''' <summary>
    ''' Shared WHERE clause for the UPDATE and DELETE statements above; it also ends the statement
    ''' with a semicolon.
    ''' </summary>
    Private Function FP_EditWhereJ(intJenreNo As Integer) As String
        '---------------------------------------
        'IDX_JENRE2 更新処理用WHERE 条件式を作成する
        '<< 入力 >> Integer：分類№
        '<< 出力 >> String：WHERE 条件式
        '---------------------------------------
        FP_EditWhereJ = " WHERE [ENTRY_NO]=" & g_intTourokuNo.ToString
        FP_EditWhereJ &= " AND [JENRE_NO]=" & intJenreNo.ToString
        FP_EditWhereJ &= ";"
    End Function
End Class
