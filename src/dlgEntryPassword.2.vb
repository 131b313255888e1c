' Drives the account entry/edit dialog: its handlers switch password masking, show the next update
' date, copy field values to the clipboard with a timed clear, and save or flag-delete the
' account. Most handlers first pass through the shared guard of g_blnEnabledODC and
' g_objOmitDoubleClick.CheckDoubleClick, and return early when it rejects the event. Saving runs
' GP_OK_Click, then FP_UpdateAccount, which validates the form, fills an SQL string buffer, adds
' the duplicate-password statements and runs the whole buffer with ExecuteSQL2OLE before
' recounting categories. Deleting follows the same buffer path through GP_DELETE_Click and
' FP_DeleteAccount. Both paths share the form-level encoded passwords, duplicate counts,
' g_intUpdateMode and g_blnUpdateMDB, and clear g_clsNotUpdate.NotUpdate before Close.
Option Explicit On

Partial Class dlgEntryPassword
    Inherits System.Windows.Forms.Form

#Region "変数定義"
    '// 連続ダブルクリック拒否クラス変数

    '// 更新チェッククラス

    '// 履歴画面クラス

    '// もう一つのコピーボタンの配列

    '// 履歴画面表示の確認ダイアログ表示済みか

    '// 画面呼び出し元情報

    '// コピーモード

    '// パスワード検証用変数

    '// 当画面にて選択した分類コード
#End Region

#Region "コントロールイベント時の処理"
    '// 分類がID系の場合、アカウントID欄が未入力ならメールアドレスをコピーする
    Private Sub CBO_AC_JENRE1_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles CBO_AC_JENRE1.SelectedIndexChanged

        '// メールアドレスが未登録の場合
        If TXT_EMAIL.Text.ToString.Trim.Length = 0 Then
            ' This tests the current text of the e-mail box, which is the value copied below.
            Return
        End If

        '// 処理中の分類が以下の場合、以下の処理を行なう
        If CBO_AC_JENRE1.Text = "ユーザーID" OrElse _
            CBO_AC_JENRE1.Text = "アカウントID" OrElse _
            CBO_AC_JENRE1.Text = "メールアドレス" Then
            ' The e-mail text is copied only into a blank ID box, so a value already typed is
            ' never overwritten; for example, with e-mail "a@b" and a blank ID box, choosing
            ' "アカウントID" puts "a@b" in the box.
            If TXT_ACCOUNT_ID1.Text.ToString.Trim.Length = 0 Then
                '// 処理中の分類の登録値が未登録(ヌル文字列)の場合、メールアドレスの値をコピーする
                TXT_ACCOUNT_ID1.Text = TXT_EMAIL.Text
            End If
        End If
    End Sub

    '// パスワード難易度が生成またはオリジナルを選択した場合、生成時記号欄を使用可に設定する
    Private Sub CBO_PASS_DIFF_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles CBO_PASS_DIFF.SelectedIndexChanged
        ' AndAlso binds tighter than OrElse, so this reads as (index 4 to 6) or index 9: index 5
        ' or 9 enables the symbol box, while 3, 7 or -1 (no selection) disable it.
        TXT_PW_KIGOU.Enabled = CBO_PASS_DIFF.SelectedIndex >= 4 _
                AndAlso _
                CBO_PASS_DIFF.SelectedIndex <= 6 _
             OrElse _
            CBO_PASS_DIFF.SelectedIndex = 9
    End Sub

    '// パスワード更新間隔が選択された時の処理
    Private Sub CBO_UPD_INTERVAL_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles CBO_UPD_INTERVAL.SelectedIndexChanged
        ' With no recorded change date there is nothing to add the interval to, so the next-update
        ' label keeps its current text.
        If g_objItem.ChangeYmd(0) = Date.MinValue Then
            Return
        End If

        '// 直前に変更した日付を求める
        Dim dtChangeYmd As Date = Date.MinValue
        ' dtChangeYmd starts at Date.MinValue and is passed to FP_GetTextDate together with the
        ' stored change date; the year-1900 test below blanks the label for any result at or
        ' before that date, including MinValue.
        FP_GetTextDate(g_objItem.ChangeYmd(0), dtChangeYmd)

        '// 次の更新予定日を求める
        Dim dtNextChangeYmd As Date = FP_SumNextChgDate(dtChangeYmd, CInt(CBO_UPD_INTERVAL.SelectedIndex))
        ' Only a result after 1/1/1900 is shown, in yyyy/MM/dd form; anything else leaves the
        ' label empty.
        If dtNextChangeYmd > #1/1/1900# Then
            LBL_NEXT_UPD.Text = dtNextChangeYmd.ToString("yyyy/MM/dd")
        Else
            LBL_NEXT_UPD.Text = ""
        End If
    End Sub

    '// パスワードマスク切換スイッチ
    Private Sub CHK_PASSWORD_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles CHK_PASSWORD.CheckedChanged
        '// 連続ダブルクリック拒否
        If Not g_blnEnabledODC _
            OrElse g_objOmitDoubleClick.CheckDoubleClick(False) Then
            Return
        End If

        ' Checked means show the text: NullChar turns masking off, and "●" masks every character.
        If CHK_PASSWORD.Checked Then
            TXT_PASSWORD.PasswordChar = ControlChars.NullChar
        Else
            TXT_PASSWORD.PasswordChar = "●"c
        End If
    End Sub

    '// パスワードマスク切換スイッチ (履歴/実績のパスワード欄)
    Private Sub CHK_P_PASSWORD_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles CHK_P_PASSWORD.CheckedChanged
        '// 連続ダブルクリック拒否
        If Not g_blnEnabledODC _
            OrElse g_objOmitDoubleClick.CheckDoubleClick(False) Then
            Return
        End If

        ' Same switch as the main password box, applied to the history/previous password box.
        If CHK_P_PASSWORD.Checked Then
            TXT_P_PASSWORD.PasswordChar = ControlChars.NullChar
        Else
            TXT_P_PASSWORD.PasswordChar = "●"c
        End If
    End Sub

    '// パスワードマスク切換スイッチ (メモ欄)
    Private Sub CHK_MEMO_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles CHK_MEMO.CheckedChanged
        '// 連続ダブルクリック拒否
        If Not g_blnEnabledODC _
            OrElse g_objOmitDoubleClick.CheckDoubleClick(False) Then
            Return
        End If

        If CHK_MEMO.Checked Then
            TXT_MEMO.PasswordChar = ControlChars.NullChar
        Else
            TXT_MEMO.PasswordChar = "●"c
        End If
        ' WinForms ignores PasswordChar on a multiline TextBox, so Multiline follows the check
        ' box: the memo is single-line while masked and multiline only while shown.
        TXT_MEMO.Multiline = CHK_MEMO.Checked
    End Sub

    '// 分類ラベル押下処理
    Private Sub LBL_JENRE_Click(sender As System.Object, e As System.EventArgs) Handles LBL_JENRE.Click

        '// 連続ダブルクリック拒否
        If Not g_blnEnabledODC _
            OrElse g_objOmitDoubleClick.CheckDoubleClick(False) Then
            Return
        End If

        ' The label click and the MNU_ADD_JENRE menu item both open the same category selection
        ' through GP_ShowSelectJenre.
        GP_ShowSelectJenre()
    End Sub

    '// コンテキストメニュー表示時の処理 : 分類追加
    Private Sub MNU_ADD_JENRE_Click(sender As System.Object, e As System.EventArgs) Handles MNU_ADD_JENRE.Click
        If Not g_blnEnabledODC _
            OrElse g_objOmitDoubleClick.CheckDoubleClick(False) Then
            Return
        End If

        GP_ShowSelectJenre()
    End Sub

    '// コンテキストメニュー表示時の処理 : 一時削除・削除取消
    Private Sub MNU_DELETE_Click(sender As System.Object, e As System.EventArgs) Handles MNU_DELETE.Click
        If Not g_blnEnabledODC _
            OrElse g_objOmitDoubleClick.CheckDoubleClick(False) Then
            Return
        End If

        GP_DELETE_Click()
    End Sub

    '// コンテキストメニュー表示時の処理 : 履歴
    Private Sub MNU_HISTORY_Click(sender As System.Object, e As System.EventArgs) Handles MNU_HISTORY.Click

        '// 連続ダブルクリック拒否
        If Not g_blnEnabledODC _
            OrElse g_objOmitDoubleClick.CheckDoubleClick(False) Then
            Return
        End If


        ' g_swShowHistory is set only after a history dialog has closed, so the warning keeps
        ' appearing until the user has once answered Yes; any other answer exits before the flag
        ' is set.
        If Not g_swShowHistory Then
            '// 履歴表示の初回使用時

            '// 覗き見の可能性を警告
            Dim strMsg As String = "このアカウントの登録履歴を表示します。"
            strMsg &= ControlChars.NewLine & "履歴表示フォームはパスワード等がマスクされません。"
            strMsg &= ControlChars.NewLine & "(後方からの覗き見等にご注意いただく必要があります)"
            strMsg &= ControlChars.NewLine & ControlChars.NewLine & "よろしいですね？"

            If Not MessageBox2.DialogShow(Me, strMsg, "シンプルなパスワード管理ツール２", MessageBoxButtons.YesNo, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.Yes Then
                '// 「はい」以外の場合は処理を終了する
                Exit Sub
            End If
        End If

        '// この要素もダブルクリックを許容しない
        g_objOmitDoubleClick.OmitDoubleClick = True

        Try
            ' An existing history form is reused unless it is Nothing or disabled; if testing it
            ' throws, a new one is created in its place.
            If g_objHistoryForm Is Nothing _
                OrElse Not g_objHistoryForm.Enabled Then
                g_objHistoryForm = New dlgShowHistory
            End If
        Catch ex As Exception
            g_objHistoryForm = New dlgShowHistory
        End Try

        With g_objHistoryForm
            .prpTourokuNo = g_intTourokuNo

            ' This form is disabled while the modal history dialog runs; ShowDialog blocks until
            ' that dialog closes, and afterwards this form is re-enabled and recorded in
            ' g_objActiveForm.
            Me.Enabled = False

            .ShowDialog(Me)

            Me.Enabled = True
            g_objActiveForm = Me
            g_swShowHistory = True
        End With
    End Sub

    '// コンテキストメニュー表示時の処理 : パスワードを検査して再作成
    Private Sub MNU_CHG_PASSWORD_Click(sender As System.Object, e As System.EventArgs) Handles MNU_CHG_PASSWORD.Click
        If Not g_blnEnabledODC _
            OrElse g_objOmitDoubleClick.CheckDoubleClick(False) Then
            Return
        End If

        Dim strMsg As String = String.Empty

        ' An upper bound below zero means g_tblSelectJenre holds no elements; the function then
        ' warns and stops before reading any password settings.
        If g_tblSelectJenre.GetUpperBound(0) < 0 Then
            strMsg = "分類の登録・変更が行なわれています。" & ControlChars.NewLine
            strMsg &= "本機能は分類情報の登録とは併用できません。" & ControlChars.NewLine
            strMsg &= "先に分類情報の登録を行なってから本画面を再度開いて下さい。"
            MessageBox2.DialogShow(Me, strMsg, "シンプルなパスワード管理ツール２", MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)
            Exit Sub
        End If

        ' All four settings are read up front; the symbol check, the length range and a missing
        ' difficulty are then tested in that order, each stopping with its own warning.
        Dim intLenMin As Integer = CInt(NUD_PASS_KETASU_MIN.Value)
        Dim intLenMax As Integer = CInt(NUD_PASS_KETASU_MAX.Value)
        Dim intDifficult As Integer = CBO_PASS_DIFF.SelectedIndex
        Dim strMark As String = FP_GetTextFromControl(TXT_PW_KIGOU)

        '// 難易度「2」以降が選択されている場合のみ、記号チェックを行なう
        If intDifficult >= 4 Then
            Dim strMsgCode As String = String.Empty
            ' FP_CheckMarkStrings runs only for difficulty index 4 and above and returns its error
            ' text through strMsgCode; index -1 skips it and is caught by the difficulty check
            ' further down.
            If Not FP_CheckMarkStrings(strMark, intDifficult, strMsgCode) Then
                MessageBox2.DialogShow(Me, strMsgCode, "シンプルなパスワード管理ツール２", MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)
                Exit Sub
            End If
        End If

        '// パスワード桁数が範囲外の場合、エラーメッセージを表示する
        If intLenMin < 3 OrElse intLenMax > 50 Then
            ' Only a minimum below 3 or a maximum above 50 is rejected here; a minimum above the
            ' maximum is prevented by the NUD_PASS_KETASU_MIN handler. For example, min 2 is
            ' rejected, while min 8 with max 50 passes.
            MessageBox2.DialogShow(Me, "「パスワード桁数」が範囲外の値です。", "シンプルなパスワード管理ツール２", MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)
            Exit Sub
        End If

        '// パスワードの難易度が設定されていない場合、エラーメッセージを表示する
        If intDifficult < 0 Then
            MessageBox2.DialogShow(Me, "「パスワードの難易度」が設定されていません。", "シンプルなパスワード管理ツール２", MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)
            Exit Sub
        End If

        '// 登録モードの場合、選択された難易度等からパスワードを生成し、
        '// パスワード欄に設定する
        If g_intEntryMode = 1 Then

            ' Entry mode 1 is new registration: the generated password goes only into the text box
            ' and nothing is saved, and a non-blank box is overwritten only after a Yes.
            If Not TXT_PASSWORD.Text.ToString.Trim.Length = 0 Then
                '// パスワード欄が空白ではない場合、パスワードの再生成の可否を尋ねる

                If Not MessageBox2.DialogShow(Me, "既にパスワードが入力されています。" & ControlChars.NewLine &
                                                    "このまま再生成させますか？", "シンプルなパスワード管理ツール２", MessageBoxButtons.YesNo, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.Yes Then
                    Exit Sub
                End If
            End If
            TXT_PASSWORD.Text = FP_MAKE_PASSWORD(intLenMin, intLenMax, intDifficult, strMark)
            Exit Sub
        End If

        '// !!!! 変更モードの場合

        '// パスワード変更占有フォームの作成
        Try
            ' Same reuse-or-create rule as the history form, applied to the password change
            ' dialog.
            If g_objChgPWForm Is Nothing _
                OrElse Not g_objChgPWForm.Enabled Then
                g_objChgPWForm = New dlgChangePassword
            End If
        Catch ex As Exception
            g_objChgPWForm = New dlgChangePassword
        End Try

        With g_objChgPWForm
            '// アカウント情報の設定
            .prpTourokuNo = g_intTourokuNo
            ' The change dialog receives the registration number and the currently loaded item.
            .prpItem = g_objItem

            '// 本画面を使用不能に
            Me.Enabled = False

            '// パスワード更新サブフォームの表示
            .ShowDialog(Me)

            '// 本画面を使用可に
            Me.Enabled = True

            '// 本画面をアクティブに
            g_objActiveForm = Me

            ' A return value of 0 leaves this form open and all its state unchanged.
            If .prpReturnValue = 0 Then
                Exit Sub
            End If

            ' The duplicate counts and both encoded passwords come from the change dialog; update
            ' mode 2 and the cleared NotUpdate flag let Close run without the unsaved-changes
            ' warning.
            g_intDupCountP = .prpDupCountP
            g_intDupCountC = .prpDupCountC
            g_strPasswordEncP = .prpPasswordEncP
            g_strPasswordEncC = .prpPasswordEncC

            g_intUpdateMode = 2
            g_clsNotUpdate.NotUpdate = False
            Me.Close()
        End With
    End Sub

    '// コンテキストメニュー表示時の処理 : コピーモードのキャンセル
    Private Sub MNU_CANCEL_COPY_Click(sender As System.Object, e As System.EventArgs) Handles MNU_CANCEL_COPY.Click
        If Not g_blnEnabledODC _
            OrElse g_objOmitDoubleClick.CheckDoubleClick(False) Then
            Return
        End If

        GP_CancelCopy()
    End Sub

    '// パスワード桁数 最低桁数の変更時の処理
    Private Sub NUD_PASS_KETASU_MIN_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NUD_PASS_KETASU_MIN.ValueChanged
        If Not g_blnEnabledODC _
            OrElse g_objOmitDoubleClick.CheckDoubleClick(False) Then
            Return
        End If

        ' The maximum is raised to match the minimum, so min 12 with max 10 makes max 12; the
        ' minimum is never lowered.
        Dim intMinVal As Integer = CInt(CType(sender, NumericUpDown).Value)
        If intMinVal > NUD_PASS_KETASU_MAX.Value Then
            NUD_PASS_KETASU_MAX.Value = intMinVal
        End If
    End Sub

    '// 数字文字のみを入力可とする
    Private Sub TXT_SEQ2_KeyPress(sender As System.Object, e As System.Windows.Forms.KeyPressEventArgs)
        ' Control keys such as Backspace are let through; other characters outside the digits
        ' 0 to 9 are rejected.
        If (e.KeyChar < "0" OrElse e.KeyChar > "9") AndAlso Not Char.IsControl(e.KeyChar) Then
            '// 半角数字以外の入力は禁止
            e.Handled = True
        End If
    End Sub

    '// コピーモードタイマーの満了処理
    Private Sub Timer1_Tick(sender As System.Object, e As System.EventArgs) Handles Timer1.Tick
        ' Timer expiry ends copy mode the same way as the cancel menu does, including clearing the
        ' clipboard.
        GP_CancelCopy()
    End Sub
#End Region

#Region "共有プロシージャ"
    '// コピーボタンが押されたらコピー処理する
    Private Sub GP_CopyItem(ByRef objItem As Object, ByVal strItemTitle As String)

        ' objItem is read late-bound through its Text property, and the trimmed text is what gets
        ' copied, so leading and trailing spaces are dropped.
        Dim strText As String = objItem.Text.ToString.Trim

        ' A blank field is not copied; GP_CancelCopy ends any running copy mode and clears the
        ' clipboard.
        If strText.Length = 0 Then
            '// 未登録項目のコピーは無効
            MessageBox2.DialogShow(Me, "「 " & strItemTitle & "」は未登録です。", "シンプルなパスワード管理ツール２", MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)

            '// コピーモードをキャンセル
            GP_CancelCopy()
            Exit Sub
        End If

        '// クリップボードにコピーする
        Clipboard.SetText(strText)

        ' The status text states the clear delay taken from g_intClearCopySec.
        STS_GUIDE.Text = "「 " & strItemTitle & "」をコピーしました。(" & g_intClearCopySec.ToString & "秒後にクリアされます)"

        '// タイマーをスタート
        If Timer1.Enabled Then
            ' Stopping before restarting resets the countdown, so the full delay always runs from
            ' the latest copy.
            Timer1.Stop()
        End If

        '// コピーモード解除の制限秒数をset&start
        Timer1.Interval = g_intClearCopySec * 1000
        ' Interval is in milliseconds: a g_intClearCopySec of 30 gives 30000.
        Timer1.Start()

        '// コピーモードキャンセルのメニューを使用可に
        MNU_CANCEL_COPY.Visible = True
    End Sub

    '// コピーボタンの色をコピーモードに応じて変更する
    Private Sub GP_SetButtonBackColor()

        Dim intIdx As Integer            '// ループカウンタ
        ' g_intCopyItem selects the one highlighted button; -1 matches no index, so every button
        ' gets the normal colour.
        Dim intMaxIdx As Integer = g_tblCopyButton.GetUpperBound(0)

        For intIdx = 0 To intMaxIdx
            If intIdx = g_intCopyItem Then
                '// アプリがコピーモード中で、当ボタンがコピーモード対象の場合
                g_tblCopyButton(intIdx).BackColor = g_ColorCoptButtonCopy
            Else
                '// 上記以外
                g_tblCopyButton(intIdx).BackColor = g_ColorCoptButtonNorm
            End If
        Next intIdx
    End Sub

    '// コピーモードを即時解除する
    Private Sub GP_CancelCopy()

        '// タイマーを停止
        If Timer1.Enabled Then
            ' The timer is stopped first so that a cancel from the menu is not followed by a
            ' second, redundant timer cancel.
            Timer1.Stop()
        End If
        '// クリップボードをクリアする (メモ帳に貼り付け済みの場合は貼り付け済みの内容は表示される)
        Dim blnCleared As Boolean = False
        Try
            ' The copy item and button colors are reset first; if clearing the clipboard throws,
            ' the cancel menu stays visible and the status reports that it was not cleared.
            g_intCopyItem = -1
            '// コピーボタンの色を元に戻す

            For Each objControl As Button In g_tblCopyButton
                objControl.BackColor = g_ColorCoptButtonNorm
            Next
            ' Clearing affects only the clipboard, not text already pasted elsewhere.
            Clipboard.Clear()
            blnCleared = True
        Catch ex As System.Exception

        Finally
            '// コピーモードキャンセルのメニューを非表示に
            MNU_CANCEL_COPY.Visible = Not blnCleared

            '// ステータスバーへの応答メッセージ
            If blnCleared Then
                STS_GUIDE.Text = "クリップボードをクリアしました。(コピーモードのキャンセル)"
            Else
                STS_GUIDE.Text = "クリップボードをクリアできませんでした。"
            End If

            '// コントロールの再描画とメッセージループの実行
            StatusStrip1.Refresh()
            ' DoEvents lets the refreshed status bar and pending messages be processed before the
            ' handler returns.
            Application.DoEvents()
        End Try
    End Sub

    '// 「保存」処理
    Private Sub GP_OK_Click()

        '// 登録/変更処理の実行
        If Not FP_UpdateAccount() Then
            ' On failure FP_UpdateAccount has already shown its own message, and the form stays
            ' open with the save flags untouched.
            Exit Sub
        End If

        ' g_blnUpdateMDB is set only after the database update and the category recount have both
        ' succeeded.
        g_blnUpdateMDB = True

        '// 登録・変更モードの引継ぎ
        g_intUpdateMode = g_intEntryMode

        '// 未保存のまま閉じようとすると警告メッセージを表示させる仕組みを解除する
        g_clsNotUpdate.NotUpdate = False

        '// 当画面を閉じる
        Me.Close()
    End Sub

    '// 一時削除・削除取消
    Private Sub GP_DELETE_Click()

        ' The prompt depends on g_blnDeleted, since the same action either deletes the entry or
        ' restores a deleted one.
        Dim strMsg As String = "このアカウント登録"
        If g_blnDeleted Then
            strMsg &= "の削除状態を解除します。"
        Else
            strMsg &= "を削除します。"
        End If
        strMsg &= ControlChars.NewLine & ControlChars.NewLine & "よろしいですね？"

        '// 削除確認メッセージ
        If MessageBox2.DialogShow(Me, strMsg, "シンプルなパスワード管理ツール２", MessageBoxButtons.YesNo, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1) <> Windows.Forms.DialogResult.Yes Then
            Exit Sub
        End If

        '// 連続ダブルクリックを拒否
        g_objOmitDoubleClick.OmitDoubleClick = True

        ' A failed deletion leaves the form open, and NotUpdate stays set.
        If Not FP_DeleteAccount() Then
            Exit Sub
        End If

        '// 未保存警告ダイアログを出さないように設定
        g_clsNotUpdate.NotUpdate = False

        '// 当画面を閉じる
        Me.Close()
    End Sub
#End Region

#Region "関数"
    '// 登録・変更処理
    Private Function FP_UpdateAccount() As Boolean

        ' blnReturn stays False, so every early exit reports failure; only the final statement
        ' returns True.
        Dim blnReturn As Boolean = False

        '// フォーム記入内容のチェック
        If Not FP_CheckForm() Then
            Return blnReturn
        End If

        Dim strSQL() As String = Nothing                '// 更新SQLのバッファ
        Dim strMsgBuff As String = String.Empty         '// メッセージバッファ
        ' ReDim to -1 gives a zero-length array, so the Length test later can tell whether any
        ' statement was appended.
        ReDim strSQL(-1)                                '// SQLの初期化

        '// 画面記入内容をアカウント情報型の利用可な内容に変換
        Dim objNewItem As g_typAccount2 = FP_GetNewItemTable()

        '// 暗号化パスワードの設定
        Dim strPassword As String = objNewItem.Password(0)          '// パスワード
        Dim strPasswordEnc As String = String.Empty                 '// 暗号化パスワード
        ' The encoded C value is the password now on the form, and P is the password stored
        ' before; both go to FP_UpdateDupPassInfo.
        g_strPasswordEncC = FP_GetEncordedString(strPassword)

        If g_intEntryMode = 1 Then
            '// 登録の場合

            strPasswordEnc = String.Empty
            ' A new entry has no previous password, so P is empty and the duplicate update uses
            ' registration classes 0 to 1.
            g_strPasswordEncP = String.Empty

            ' The new number is fetched before the INSERT is built, because objNewItem.EntryNo
            ' must carry it.
            If Not FP_GetNewTourokuNo() Then
                '// 新規登録番号を得る処理
                Return blnReturn
            End If

            '// 新規登録番号を登録情報に反映する
            objNewItem.EntryNo = g_intTourokuNo

            '// データベース登録SQL作成
            GP_EditInsertSQLA(objNewItem, strSQL)

            '// 分類管理用更新SQL作成
            GP_EditInsertSQLJ(strSQL)

            If Not FP_UpdateDupPassInfo(0, 1, g_strPasswordEncP, g_strPasswordEncC, g_intDupCountP, g_intDupCountC, strMsgBuff, strSQL) Then
                MessageBox2.DialogShow(Me, strMsgBuff, "シンプルなパスワード管理ツール２", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
                Return blnReturn
            End If
        Else
            '// 案件の変更・コピー登録の場合

            '// パスワードの暗号化
            strPasswordEnc = g_objItem.Password(0)
            ' For a change, P is the encoding of the stored password in g_objItem, and the
            ' duplicate update goes from its stored TourokuKbn to 2.
            g_strPasswordEncP = FP_GetEncordedString(strPasswordEnc)

            '// データベース変更SQL作成
            GP_EditUpdAccountSQL(g_intTourokuNo, g_objItem, objNewItem, strSQL)

            '// 分類管理機能を使用している場合、分類の変更を更新SQLに追加する
            If g_blnUpdateJenre Then
                '// 分類番号等の更新SQL
                If Not FP_EditUpdateSQLJ(strSQL) Then
                    Return blnReturn
                End If
            End If

            If Not FP_UpdateDupPassInfo(g_objItem.TourokuKbn, 2, g_strPasswordEncP, g_strPasswordEncC, g_intDupCountP, g_intDupCountC, strMsgBuff, strSQL) Then
                '// パスワードの重複登録検査処理
                '// バッファアップデート文が組み立てられる
                MessageBox2.DialogShow(Me, strMsgBuff, "シンプルなパスワード管理ツール２", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
                Return blnReturn
            End If
        End If
        '// 登録もしくは変更SQLが作成された場合のみ通過

        '// 更新実行
        If strSQL.Length <> 0 Then
            '// !!! データベース更新実施

            If Not g_objClsOleDbIo.ExecuteSQL2OLE(strSQL) Then
                ' All buffered statements run in one ExecuteSQL2OLE call; on failure its
                ' prpFatalErrMSG is shown and the function returns False.
                MessageBox2.DialogShow(Me, g_objClsOleDbIo.prpFatalErrMSG, "シンプルなパスワード管理ツール２", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
                Return blnReturn
            End If

            '// 分類件数の更新
            If Not FP_SetJenreCntUse(strMsgBuff) Then
                ' The category counts are recounted only after the account SQL has succeeded.
                MessageBox2.DialogShow(Me, strMsgBuff, "シンプルなパスワード管理ツール２", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
                Return blnReturn
            End If
        Else
            '// 更新対象が無い時
            strMsgBuff = "何も変更されていません。"
            ' An empty buffer means GP_EditUpdAccountSQL found no difference, so the user is told
            ' nothing changed and the form stays open.
            MessageBox2.DialogShow(Me, strMsgBuff, "シンプルなパスワード管理ツール２", MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)

            '// 処理終了
            Return blnReturn
        End If

        Return True
    End Function

    '// 一時削除・削除取消処理
    Private Function FP_DeleteAccount() As Boolean

        ' The timestamp is wrapped in # as a date literal for the SQL dialect sent through OleDb.
        Dim strUpdTime As String = "#" & Now.ToString("yyyy-MM-dd HH:mm:ss") & "#"
        Dim intTourokuKbn As Integer = 0
        Dim strErrMsg As String = String.Empty
        Dim strSQL() As String = Nothing        '// 更新SQLのバッファ
        ReDim strSQL(-1)                        '// SQLバッファをクリア

        '// 暗号化パスワードの設定
        g_strPasswordEncP = FP_GetEncordedString(g_objItem.Password(0))
        ' Deletion does not change the password, so the current encoding equals the previous one.
        g_strPasswordEncC = g_strPasswordEncP

        '// SQL作成
        Dim strUpdLine As String = "UPDATE [ACCOUNT2]"

        ' The same action toggles the class: a deleted entry goes back to 2, and any other entry
        ' becomes 9.
        If g_blnDeleted Then
            '// 一時削除済みの分類を表示している場合、削除取消処理と認識する
            intTourokuKbn = 2
        Else
            '// 通常の分類を表示している場合、一時削除処理と認識する
            intTourokuKbn = 9
        End If

        ' The UPDATE is the first statement in the buffer, and FP_UpdateDupPassInfo appends its
        ' duplicate statements after it.
        GP_AppendSQL(strUpdLine & _
            " SET [TOUROKU_KBN]=" & intTourokuKbn.ToString & _
            ",[UPD_TIME]=" & strUpdTime & _
            " WHERE [ENTRY_NO]=" & g_intTourokuNo.ToString & _
            ";", strSQL)

        '// パスワードの重複登録検査処理
        '// バッファアップデート文が組み立てられる
        If Not FP_UpdateDupPassInfo(g_objItem.TourokuKbn, intTourokuKbn, g_strPasswordEncP, g_strPasswordEncC, g_intDupCountP, g_intDupCountC, strErrMsg, strSQL) Then
            MessageBox2.DialogShow(Me, strErrMsg, "シンプルなパスワード管理ツール２", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
            Return False
        End If

        ' The class change and the duplicate updates are run together in a single ExecuteSQL2OLE
        ' call.
        If Not g_objClsOleDbIo.ExecuteSQL2OLE(strSQL) Then
            MessageBox2.DialogShow(Me, g_objClsOleDbIo.prpFatalErrMSG, "シンプルなパスワード管理ツール２", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
            Return False
        End If

        If Not FP_SetJenreCntUse(strErrMsg) Then
            MessageBox2.DialogShow(Me, strErrMsg, "シンプルなパスワード管理ツール２", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
            Return False
        End If

        ' g_intUpdateMode records the class just written: 2 for a restored entry, 9 for a deleted
        ' one.
        If g_blnDeleted Then
            g_intUpdateMode = 2
        Else
            g_intUpdateMode = 9
        End If

        ' The database-changed flag is set only after the SQL and the category recount have both
        ' succeeded.
        g_blnUpdateMDB = True

        Return True
    End Function
#End Region

End Class
