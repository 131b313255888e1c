' Part of the dialog that shows one account record so it can be entered anew, changed or only
' viewed. The caller sets the mode, the registration number and the record through the write
' properties; GP_SetFormList fills the selection lists, then FP_ShowForm copies the record into
' the controls, or GP_ClearForm resets them for a new entry. FP_ShowForm, GP_ClearForm,
' GP_MakeJenreCombo and GP_ShowSelectJenre share the selected-genre array, the main genre and its
' saved copy, and the genre-update flag, and GP_MakeJenreCombo turns the array and main genre into
' the visible genre list. GP_SetMenuVisible sets menus, copy buttons and the status bar from the
' mode and from the deleted flag that FP_ShowForm or GP_ClearForm set, so it depends on one of
' them running first. Results go back to the caller through the read-only properties.
Partial Class dlgEntryPassword
    Inherits System.Windows.Forms.Form

    '           機能名	                機能説明
    'GP_MakeJenreCombo
    '   該当のアカウントが属するジャンルをコンボボックスに列挙
    '入力：なし
    '出力：なし
    'FP_ShowForm
    '   該当のアカウントの情報をフォーム上の各コントロールにセット
    '入力：なし
    '戻値：処理成否 True=成功、False=失敗
    'GP_ClearForm
    '   入力項目をクリアしする
    '入力：なし
    '出力：なし
    'GP_SetMenuVisible
    '   モードによってメニュー表示項目の設定
    '入力：なし
    '出力：なし
    'prpEntryMode	Set	
    '登録モード(値)
    '戻り値：なし
    'prpItem	    Set	
    'セットするアカウント情報(クラス）
    '戻り値：なし
    'prpTourokuNo	Set	
    '登録番号(値)
    '戻り値：なし	
    'GP_SetFormList
    'フォーム上のコントロールに選択リストを設定する
    '戻り値：なし	
    'GP_ShowSelectJenre
    'ジャンル選択フォームを表示する

#Region "クラスフィールド"
    '  クラス内定数

    Private Const g_cnsMODE_ADD As String = "(新規登録モード)"          '   新規登録時のモード表示文字列
    Private Const g_cnsMODE_UPD As String = "(変更登録モード)"          '   登録変更時のモード表示文字列
    Private Const g_cnsMODE_DSP As String = "(参照モード)"             '   参照モード時のモード表示文字列

    ''' <summary>
    ''' Shown in STS_GUIDE only in modes 1 and 2; the view-only branch of GP_SetMenuVisible blanks
    ''' the guide instead.
    ''' </summary>
    Private Const g_cnsDefaultGuide As String = "右下の｢登録｣ボタンでデータベースに登録されます。"
    '   待機時のステータスバーのガイドテキスト

    '  クラス内変数 

#End Region

#Region "コントロール"
#End Region

#Region "プロパティ"
    ''' <summary>
    ''' GP_SetMenuVisible checks only for 1 and 2, so 4 or any other value gives the view-only
    ''' layout with the OK button hidden.
    ''' </summary>
    Friend WriteOnly Property prpEntryMode() As Integer     ' 　呼び出しモード(値)	(1:新规 2:更新 4:表示)
        Set(ByVal value As Integer)
            g_intEntryMode = value
        End Set
    End Property

    ''' <summary>
    ''' FP_ShowForm shows this value in LBL_SEQ_ID.
    ''' </summary>
    Friend Property prpTourokuNo() As Integer       '　登録番号（値）（呼び出し時指定用）(-1:新規登録時)
        Get
            Return g_intTourokuNo
        End Get
        Set(ByVal value As Integer)
            g_intTourokuNo = value
        End Set
    End Property

    ''' <summary>
    ''' Must be set before FP_ShowForm runs, since that method reads every displayed field from this
    ''' record.
    ''' </summary>
    Friend WriteOnly Property prpItem() As g_typAccount2    '　セットするアカウント情報(クラス）
        Set(ByVal value As g_typAccount2)
            g_objItem = value
        End Set
    End Property

    Friend ReadOnly Property prpDupCountP() As Integer
        '  取得対象：(Get)パスワードの２重入力回数
        '     引  数：なし                                                      
        '     戻り値：入力回数                                             
        Get
            Return g_intDupCountP
        End Get
    End Property

    Friend ReadOnly Property prpDupCountC() As Integer
        '  取得対象：(Get)アカウントパスワードの２重入力回数
        '     引  数：なし                                                      
        '     戻り値：入力回数                                             
        Get
            Return g_intDupCountC
        End Get
    End Property

    Friend ReadOnly Property prpPasswordEncP() As String
        '  取得対象：(Get)入力したパスワードのエンコード後の文字列
        '     引  数：なし                                                      
        '     戻り値：エンコード後の文字列   
        Get

            Return g_strPasswordEncP
        End Get

    End Property

    Friend ReadOnly Property prpPasswordEncC() As String
        '  取得対象：(Get)入力したアカウントパスワードのエンコード後の文字列
        '     引  数：なし                                                      
        '     戻り値：エンコード後の文字列   
        Get

            Return g_strPasswordEncC
        End Get

    End Property

    Friend ReadOnly Property prpReturnValue() As Integer    '	更新状態（値）	(1:更新 2:取り消し)
        Get
            Return g_intUpdateMode
        End Get
    End Property

    Friend WriteOnly Property prpResetComboList() As Boolean    '   コンボボックス再設定の必要有無
        Set(ByVal value As Boolean)
            g_blnResetComboList = value
        End Set
    End Property

#End Region


#Region "クラス内ローカルプロシージャ"
    ''' <summary>
    ''' Fills the controls from the record in g_objItem and sets the deleted flag. It returns False,
    ''' after showing the message filled in by FP_GetIdxJenre, when FP_GetIdxJenre fails, and in
    ''' that case the genre combo is not built.
    ''' </summary>
    Private Function FP_ShowForm() As Boolean
        'Function   :対象のレコードの情報をフォームのコントロールにセット
        '
        '     Inputs：なし
        '
        '    Outputs：なし
        '
        '     Return：処理成否 True=成功、False=失敗
        '
        '------------------------------------------------------------------
        Dim strMsg As String = String.Empty

        ' ReDim to -1 leaves a zero-length array, so the selection starts empty and the
        ' genre-update flag is cleared until the user picks genres again.
        ReDim g_tblSelectJenre(-1)
        g_blnUpdateJenre = False

        '   削除済みチェック
        g_blnDeleted = g_objItem.TourokuKbn = enmDbTourokuKbn.Deleted

        '   画面上項目表示
        TXT_TITLE.Text = g_objItem.Title                    '   タイトル
        ' A NumericUpDown throws ArgumentOutOfRangeException when given a value outside its
        ' Minimum and Maximum, so the stored order number has to fit that range; the same holds
        ' for the two password-length boxes below.
        NUD_SEQ2.Value = CType(g_objItem.OrderNo, Decimal)  ' 表示順No(値)
        g_intMainJenre = g_objItem.JenreNo                  '   ｼﾞｬﾝﾙNo(値)
        g_intMainJenreSV = g_intMainJenre                   '   保存用
        TXT_URL.Text = g_objItem.Url(0)                     '   ホームページアドレス
        TXT_URL2.Text = g_objItem.Url(1)                    '   ログインURL
        CHK_ENT_NAIYOU1.Checked = g_objItem.EntryNaiyo(0)   '    内容(ID)
        CHK_ENT_NAIYOU2.Checked = g_objItem.EntryNaiyo(1)   '   内容(メールアドレス)
        CHK_ENT_NAIYOU3.Checked = g_objItem.EntryNaiyo(2)       '   内容（パスワード)

        CHK_ENT_NAIYOU4.Checked = g_objItem.EntryNaiyo(3)       '   内容(第２パスワード)
        CHK_ENT_NAIYOU5.Checked = g_objItem.EntryNaiyo(4)       '   内容(PIN）
        CHK_ENT_NAIYOU6.Checked = g_objItem.EntryNaiyo(5)       '   内容(追記事項)

        ' Each of the three account slots is handled alike: a negative type means the slot is
        ' unused, so the type combo goes back to its first entry and the ID box is emptied;
        ' otherwise the type text comes from FP_IDsyuText.
        If g_objItem.AccId(0).AccSyu < 0 Then       '   アカウント種別 1
            CBO_AC_JENRE1.SelectedIndex = 0
            TXT_ACCOUNT_ID1.Text = ""

        Else
            CBO_AC_JENRE1.Text = FP_IDsyuText(g_objItem.AccId(0).AccSyu)   '   アカウント種別 1
            TXT_ACCOUNT_ID1.Text = g_objItem.AccId(0).AccId     ' アカウント値 1
        End If

        If g_objItem.AccId(1).AccSyu < 0 Then       '   アカウント種別 2
            CBO_AC_JENRE2.SelectedIndex = 0
            TXT_ACCOUNT_ID2.Text = ""
        Else
            CBO_AC_JENRE2.Text = FP_IDsyuText(g_objItem.AccId(1).AccSyu)   '   アカウント種別 2
            TXT_ACCOUNT_ID2.Text = g_objItem.AccId(1).AccId     ' アカウント値 2
        End If

        If g_objItem.AccId(2).AccSyu < 0 Then       '   アカウント種別 3
            CBO_AC_JENRE3.SelectedIndex = 0
            TXT_ACCOUNT_ID3.Text = ""
        Else
            CBO_AC_JENRE3.Text = FP_IDsyuText(g_objItem.AccId(2).AccSyu)   '   アカウント種別 3
            TXT_ACCOUNT_ID3.Text = g_objItem.AccId(2).AccId     ' アカウント値 3
        End If

        TXT_PASSWORD.Text = g_objItem.Password(0)           '   パスワード
        TXT_P_PASSWORD.Text = g_objItem.Password(1)         '   第２パスワード
        TXT_EMAIL.Text = g_objItem.EMail                    '   メールアドレス
        CHK_LOCAL_ACCOUNT.Checked = g_objItem.LocalAccount  '   ローカルアカウントフラグ
        LBL_CURR_UPD.Text = FP_GetTextDate(g_objItem.ChangeYmd(0), Nothing)  '   最終変更日表示
        LBL_LAST_UPD.Text = FP_GetTextDate(g_objItem.ChangeYmd(1), Nothing)  '    前回最終変更日表示
        ' DateTime's Nothing is its minimum value, so unless the call below stores a date here,
        ' the check after it sees a date before 1900 and chooses blue.
        Dim NextChange As DateTime = Nothing
        LBL_NEXT_UPD.Text = FP_GetTextDate(g_objItem.NextChange, NextChange)       '   次回変更予定日表示

        ' Red only for a real due date that has already passed; for example yesterday gives red,
        ' while today fails the strict "< Today" test and stays blue, as does any date up to
        ' 1900-01-01.
        If NextChange > #1/1/1900# _
            AndAlso NextChange < Today _
            Then
            LBL_NEXT_UPD.ForeColor = Color.Red
        Else
            LBL_NEXT_UPD.ForeColor = Color.Blue
        End If

        ' The stored interval and difficulty are used directly as list positions, so they must lie
        ' within the item counts of these combos.
        CBO_UPD_INTERVAL.SelectedIndex = g_objItem.PwInterval           '   パスワード変更間隔
        NUD_PASS_KETASU_MIN.Value = g_objItem.PwKetasuMin               '   変更パスワード桁数 最少
        NUD_PASS_KETASU_MAX.Value = g_objItem.PwKetasuMax               '   変更パスワード桁数　最大
        CBO_PASS_DIFF.SelectedIndex = g_objItem.PwDiff                  '   変更パスワード難易度

        ' A record with an empty symbol set shows the global default set g_strPassKigou instead.
        If g_objItem.PwKigou.Length <> 0 Then
            TXT_PW_KIGOU.Text = g_objItem.PwKigou           '   変更パスワード記号
        Else
            TXT_PW_KIGOU.Text = g_strPassKigou              '   変更パスワード記号
        End If

        ' Tabs in the stored memo are shown as line breaks in the text box.
        TXT_MEMO.Text = g_objItem.Memo.Replace(vbTab, vbNewLine)                          '   自由記入欄
        LBL_SEQ_ID.Text = g_intTourokuNo.ToString          '   SEQ(ID3)表示
        ' Both password boxes take the global unmask setting rather than a value from the record,
        ' while the memo mask comes from the record.
        CHK_PASSWORD.Checked = g_blnOmitMaskPass           '    ﾊﾟｽﾜｰﾄﾞﾏｽｸなし指定
        CHK_P_PASSWORD.Checked = g_blnOmitMaskPass         ' 第2ﾊﾟｽﾜｰﾄﾞﾏｽｸなし指定
        CHK_MEMO.Checked = g_objItem.NoMaskMemo                 '　自由記入らんのマスク

        CHK_CLOSE_PWCOPY.Checked = g_objItem.ClosePwCopy        ' パスワードコピー後に閉じるチェックボックス

        '   削除している場合は削除表示を行う
        GP_ShowCautionLabel(LBL_DELETED, g_blnDeleted, g_objItem)

        ' The genre combo is built only on success, from the selection array emptied at the top of
        ' this method and whatever has been placed in it since.
        If FP_GetIdxJenre(strMsg) = True Then

            '   ジャンルコンボボックスを設定する
            GP_MakeJenreCombo()

            Return True

        Else
            MessageBox2.DialogShow(Me, strMsg, "シンプルなパスワード管理ツール２", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
            Return False

        End If

    End Function

    ''' <summary>
    ''' Resets every input for a new entry, filling in global defaults where they exist: main mail
    ''' address, close-after-copy, password length, difficulty and memo mask.
    ''' </summary>
    Private Sub GP_ClearForm()
        'Function   :入力項目をクリアしする
        '
        '     Inputs：なし
        '
        '    Outputs：なし
        '
        '     Return：なし
        '
        '------------------------------------------------------------------

        g_blnDeleted = False        '   削除状態フラグクリア
        ' The genre state goes back to "none", so main genre -1 matches no genre ID until one is
        ' chosen.
        ReDim g_tblSelectJenre(-1)  '     選択ジャンル情報のクリア
        g_intMainJenre = -1         '   ｼﾞｬﾝﾙ選択情報クリア
        g_intMainJenreSV = -1
        g_blnUpdateJenre = False

        TXT_TITLE.Text = ""

        '-------------------------------------------------
        '   最大表示順№は、0から始まる為、1加算し、マニュアル入力のデフォルト値とする
        NUD_SEQ2.Value = g_intMaxDispNo + 1

        '-------------------------------------------------
        '   ジャンルコンボボックスを一たんすべて削除する


        With CBO_JENRE.Items
            If .Count <> 0 Then
                .Clear()
            End If
        End With

        LBL_JENRE.Text = ""                     '   ジャンルラベルをクリア
        LBL_JENRE.Visible = True                '   ジャンルラベルを表示
        CBO_JENRE.Visible = False               '   ～コンボボックスを非表示

        TXT_URL.Text = ""                       '   ホームページ
        TXT_URL2.Text = ""                      '  ログインURL

        CHK_LOCAL_ACCOUNT.Checked = False       '   ローカルログインは解除

        CHK_ENT_NAIYOU1.Checked = False       ' 内容(ID)チェックに初期チェックは、つけない
        CHK_ENT_NAIYOU2.Checked = False       ' メールアドレスチェックに初期チェックは、つけない
        CHK_ENT_NAIYOU3.Checked = False       ' パスワードチェックに初期チェックは、つけない
        CHK_ENT_NAIYOU4.Checked = False       ' 第２パスワードチェックに初期チェックは、つけない
        CHK_ENT_NAIYOU5.Checked = False       ' PINチェックに初期チェックは、つけない
        CHK_ENT_NAIYOU6.Checked = False       ' その他チェックに初期チェックは、つけない

        ' Account slot 1 starts at list position 1 and the others at 0; GP_SetFormList must
        ' already have filled these lists, because an index past the item count throws.
        CBO_AC_JENRE1.SelectedIndex = 1             ' アカウント１：　デフォルトのMAIL
        TXT_ACCOUNT_ID1.Text = ""                   '   アカウント1

        CBO_AC_JENRE2.SelectedIndex = 0             ' アカウント２：　デフォルトのNOTHING
        TXT_ACCOUNT_ID2.Text = ""                   '   アカウント２

        CBO_AC_JENRE3.SelectedIndex = 0             ' アカウント３：　デフォルトのNOTHING
        TXT_ACCOUNT_ID3.Text = ""                   '   アカウント３

        TXT_PASSWORD.Text = ""                      '   パスワード
        TXT_P_PASSWORD.Text = ""                    '   第2パスワード

        ' アカウント情報のメールアドレスに始めに登録するメールアドレスの入力
        TXT_EMAIL.Text = g_strMainMailAddr              '   デフォルトメールアドレス

        ' CopyPasswordした後にフォームを閉じるチェックボックス
        CHK_CLOSE_PWCOPY.Checked = g_blnClosePwCopy

        CHK_LOCAL_ACCOUNT.Checked = False       '   ローカルログインは解除

        LBL_CURR_UPD.Text = ""                      '   最終変更日
        LBL_LAST_UPD.Text = ""                      '  前回最終変更日
        LBL_NEXT_UPD.Text = ""                      '   次回変更予定日


        '   パスワード有効間隔
        CBO_UPD_INTERVAL.SelectedIndex = 0          '   初期値

        'パスワード桁数
        NUD_PASS_KETASU_MIN.Value = g_intPassLength
        ' Minimum and maximum length both start at the same global length, so the default range is
        ' a single value.
        NUD_PASS_KETASU_MAX.Value = g_intPassLength

        '   難易度
        CBO_PASS_DIFF.SelectedIndex = g_intPassDiff

        TXT_PW_KIGOU.Text = "#$-=?@[]_"

        '   自由記入欄
        CHK_MEMO.Checked = g_blnNoMaskMemo
        TXT_MEMO.Text = ""
        LBL_SEQ_ID.Text = ""

        ' g_blnDeleted was set to False at the top, so the deleted label is always hidden after a
        ' clear.
        LBL_DELETED.Visible = g_blnDeleted  '   削除済み表示

    End Sub

    ''' <summary>
    ''' Lists the names of the genres in g_tblSelectJenre, in the order of the master table
    ''' g_tblJenre and leaving out deleted ones, then selects the main genre. With a single genre it
    ''' shows a label instead of the combo.
    ''' </summary>
    Private Sub GP_MakeJenreCombo()
        '  機能概要  : ジャンルコンボボックスを選択されたジャンルのみ表示し作成する
        '  機能説明  :
        '  備考      :
        '------------------------------------------------------------------
        '  入力      : 
        '  出力      :
        '
        '
        '  戻り値    :なし
        '------------------------------------------------------------------

        Dim intJenreCount As Integer = 0        '   コレクション中の要素を表すオブジェクトのインデックス(0～)
        ' Starts at -1 so that the first match raises it to 0; in the end it is the last used
        ' index, one less than the number of names.
        Dim intStrCount As Integer = -1         '   選択候補ジャンル数（０～）＝－１発生の為intの-1
        Dim intSelectJenre As Integer = -1      '   主ｼﾞｬﾝﾙの位置(0～:正常  -1:なし)

        'ジャンルのコンボ要素数(0～）＝－１発生の為intの-1
        Dim strJenre(intStrCount) As String

        Dim objCboItems As System.Windows.Forms.ComboBox.ObjectCollection


        ' Scans the whole master table so that the listed order follows g_tblJenre, not the order
        ' of the selection array.
        For intJenreCount = 0 To g_tblJenre.GetUpperBound(0)

            If g_tblJenre(intJenreCount).Deleted = False Then
                ' 変数に選択されたジャンルとなっている

                If Array.IndexOf(g_tblSelectJenre, g_tblJenre(intJenreCount).ID) >= 0 Then
                    ' 選択ジャンルの数を加算
                    intStrCount += 1

                    '   文字列配列をRedimする
                    ReDim Preserve strJenre(intStrCount)
                    ' コンボボックスに追加する文字列を作成
                    strJenre(intStrCount) = g_tblJenre(intJenreCount).Name
                    ' Remembers where the main genre lands in the list; if it is not among the
                    ' listed genres this stays -1, and setting SelectedIndex to -1 leaves nothing
                    ' selected.
                    If g_tblJenre(intJenreCount).ID = g_intMainJenre Then intSelectJenre = intStrCount

                End If  '   End Of     If Array.IndexOf(g_tblSelectJenre, g_tblJenre(intJenreCount).ID) >= 0 Then

            End If  '   End Of   If g_tblJenre(intJenreCount).Deleted = False Then

        Next intJenreCount

        With CBO_JENRE
            '   コントロール上の項目を一括削除
            objCboItems = .Items

            ' Clearing before AddRange keeps repeated calls (each genre pick calls this again)
            ' from piling up duplicate items.
            If objCboItems.Count <> 0 Then
                objCboItems.Clear()
            End If

            '   配列化した文字列をコントロールに一括追加
            objCboItems.AddRange(strJenre)
            objCboItems = Nothing
            '   デフォルトのｼﾞｬﾝﾙをコンボ上で選択する
            .SelectedIndex = intSelectJenre

        End With


        LBL_JENRE.Text = CBO_JENRE.Text
        ' For example, with selected IDs {3, 7} and main genre 7 the list is [name3, name7],
        ' intStrCount is 1 and the combo is shown with index 1 selected; with one genre
        ' intStrCount is 0, so the label shows that genre's name and the combo is hidden.
        LBL_JENRE.Visible = If(intStrCount < 1, True, False)
        CBO_JENRE.Visible = If(intStrCount < 1, False, True)

    End Sub

    ''' <summary>
    ''' Sets menus, copy buttons and status text from g_intEntryMode and g_blnDeleted, so it must
    ''' run after the deleted flag has been set for the current record.
    ''' </summary>
    Private Sub GP_SetMenuVisible()
        'Function   :モードによってメニュー表示項目の設定
        '
        '     Inputs：なし
        '
        '    Outputs：なし
        '
        '     Return：なし
        '
        '------------------------------------------------------------------
        '　削除している場合は閲覧でも利用（コピー）を許さないよう
        BTN_COPY_ID1.Visible = If(g_blnDeleted = True, False, True)
        BTN_COPY_ID2.Visible = If(g_blnDeleted = True, False, True)
        BTN_COPY_ID3.Visible = If(g_blnDeleted = True, False, True)
        BTN_COPY_PASSWORD.Visible = If(g_blnDeleted = True, False, True)
        BTN_COPY_P_PASSWORD.Visible = If(g_blnDeleted = True, False, True)
        BTN_COPY_MAIL.Visible = If(g_blnDeleted = True, False, True)

        ' 1 is new entry, 2 is change, and anything else is view-only.
        Select Case g_intEntryMode

            Case 1              '   新規登録モード

                MNU_DELETE.Visible = False          '   ★削除
                MNU_HISTORY.Visible = False         '   ★履歴
                MNU_CHG_PASSWORD.Visible = True     ' ★パスワードを変更する

                BTN_OK.Visible = True               '   OKボタンは、表示(ｸﾘｯｸ可能)

                STS_MODE.Text = g_cnsMODE_ADD
                STS_GUIDE.Text = g_cnsDefaultGuide


            Case 2      '   変更登録モード

                ' In change mode the same menu item either deletes the record or undoes a
                ' deletion, depending on the current deleted flag.
                With MNU_DELETE     ' ★削除
                    If g_blnDeleted = True Then
                        '   削除していた場合
                        .Text = "削除解除"
                        .ToolTipText = "このアカウント情報の削除状態を解除します。"
                    Else
                        '   表示中の場合
                        .Text = "削除"
                        .ToolTipText = "このアカウント情報を削除します。"

                    End If      '   End Of      If g_blnDeleted = True Then
                    .Visible = True                     '   ★削除
                End With

                MNU_HISTORY.Visible = True          '   ★履歴

                ' Password change is hidden for a deleted record and also when the record's
                ' difficulty value is exactly 11.
                MNU_CHG_PASSWORD.Visible = If(g_blnDeleted = True, False, If(g_objItem.PwDiff = 11, False, True))   '   パスワードを変更する

                BTN_OK.Visible = True               '   OKボタンは、表示(ｸﾘｯｸ可能)

                STS_MODE.Text = g_cnsMODE_UPD
                STS_GUIDE.Text = g_cnsDefaultGuide

            ' View-only: history stays open but delete, password change and OK are hidden, so
            ' nothing can be saved from here.
            Case Else

                MNU_DELETE.Visible = False          '   ★削除
                MNU_HISTORY.Visible = True         '   ★履歴
                MNU_CHG_PASSWORD.Visible = False    ' ★パスワードを変更する

                BTN_OK.Visible = False              '   OKボタンは、非表示(ｸﾘｯｸ不可)

                STS_MODE.Text = g_cnsMODE_DSP          '   参照モードを表示
                STS_GUIDE.Text = String.Empty          '   ガイドテキストを消去
        End Select

    End Sub

    ''' <summary>
    ''' Fills the three account-type combos with the same g_tblIDSyu2 entries and takes the six
    ''' content checkbox captions from g_tblSightNaiyou, which therefore needs at least six entries.
    ''' </summary>
    Private Sub GP_SetFormList()
        'Function   :フォーム上のコントロールに選択リストを設定する
        '
        '     Inputs：なし
        '
        '    Outputs：なし
        '
        '     Return：なし
        '
        '------------------------------------------------------------------

        With CBO_AC_JENRE1.Items
            '   コントロール上の項目を一括削除
            If .Count <> 0 Then
                .Clear()
            End If
            '   配列化した文字列をコントロールに一括追加
            .AddRange(g_tblIDSyu2)
        End With

        With CBO_AC_JENRE2.Items
            '   コントロール上の項目を一括削除
            If .Count <> 0 Then
                .Clear()
            End If
            '   配列化した文字列をコントロールに一括追加
            .AddRange(g_tblIDSyu2)
        End With

        With CBO_AC_JENRE3.Items
            '   コントロール上の項目を一括削除
            If .Count <> 0 Then
                .Clear()
            End If

            '   配列化した文字列をコントロールに一括追加
            .AddRange(g_tblIDSyu2)
        End With

        ' Captions are matched by position: entries 0 to 5 go to checkboxes 1 to 6 in order.
        CHK_ENT_NAIYOU1.Text = g_tblSightNaiyou(0)  '   内容(ID)シート名称の設定
        CHK_ENT_NAIYOU2.Text = g_tblSightNaiyou(1)  '   内容(メールアドレス)シート名称の設定


        CHK_ENT_NAIYOU3.Text = g_tblSightNaiyou(2)  '   内容（パスワード)シート名称の設定

        CHK_ENT_NAIYOU4.Text = g_tblSightNaiyou(3)  '   内容(第２パスワード)シート名称の設定
        CHK_ENT_NAIYOU5.Text = g_tblSightNaiyou(4)  '   内容(PIN)シート名称の設定
        CHK_ENT_NAIYOU6.Text = g_tblSightNaiyou(5)  '   内容(その他)シート名称の設定

    End Sub

    ''' <summary>
    ''' Opens the genre selection dialog modally with the current title and selection; only when the
    ''' user confirms does it take back the new selection, set the update flag, fix the main genre
    ''' and rebuild the genre combo.
    ''' </summary>
    Private Sub GP_ShowSelectJenre()
        'Function   :ジャンル選択フォームを表示する
        '
        '     Inputs：なし
        '
        '    Outputs：なし
        '
        '     Return：なし
        '
        '------------------------------------------------------------------

        Try
            ' One dialog instance is kept and reused; a new one is created when there is none,
            ' when it is disabled, or when checking it throws.
            If g_objSelJenreForm Is Nothing OrElse _
                g_objSelJenreForm.Enabled = False Then
                g_objSelJenreForm = New dlgSelectJenre()
            End If
        Catch ex As Exception
            g_objSelJenreForm = New dlgSelectJenre()
        End Try


        With g_objSelJenreForm

            .prpTitle = TXT_TITLE.Text.ToString.Trim()                    '   アカウントのタイトル
            ' The dialog gets a clone, so edits made there do not touch this form's array unless
            ' the user confirms.
            .prpSelectJenre = CType(g_tblSelectJenre.Clone(), Integer())   ' 選択されたジャンル(配列)
            .ShowDialog(Me)                         '   ジャンル選択フォーム を表示

            ' 戻り値判定：確定されていた場合
            If .prpReturnValue = True Then
                ' The confirmed array replaces the current selection wholesale.
                g_tblSelectJenre = .prpSelectJenre  '   選択されたジャンル(配列)

                g_blnUpdateJenre = True             '   更新されたフラグを立てる

                ' Keeps the main genre inside the selection: with selection {2, 5} and main genre
                ' 9, the main genre becomes 2. This relies on the returned array having at least
                ' one element.
                If Array.IndexOf(g_tblSelectJenre, g_intMainJenre) < 0 Then
                    g_intMainJenre = g_tblSelectJenre(0)    '   主ジャンルが選択されていない場合は、先頭を主ジャンルとする
                End If

                ' The combo is rebuilt from the new selection and main genre, so a single genre
                ' switches the display back to the label.
                GP_MakeJenreCombo()         '   ジャンルコンボを再作成する

                ' 入力値が変更されたことにする
                g_clsNotUpdate.NotUpdate = True

            End If

        End With

    End Sub


#End Region

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes sure the base form is disposed even if disposing the components
        ' container throws.
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class    '     End Of  Class   dlgEntryPassword    
