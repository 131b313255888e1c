' Handles the option dialog's controls and validates its settings before saving them. Each click
' and checkbox handler first asks the shared double-click suppressor and does nothing when it is
' disabled or reports a double click. GP_OK_Click drives the save. It turns off new-row entry in
' both grids and runs FP_CheckForm, which gathers messages from the basic tab, the category grid,
' the ID-type grid and the folder tab into one string. It then asks for confirmation if sync
' changed to bidirectional, calls FP_UpdateParam, sets g_intReturnValue to 1, clears the
' not-updated flag and closes. All four exits from GP_OK_Click turn new-row entry back on.
Option Explicit On

Partial Friend Class dlgOption
    Inherits System.Windows.Forms.Form

#Region "変数"

    '抑止ダブルクリック制御変数
    '未更新時終了
    '初期設定値
    '処理結果
#End Region

#Region "コントロールイベント"

    ''' <summary>
    ''' Runs only when the suppressor is enabled and sees no double click. Both this checkbox and
    ''' the category checkbox call GP_SetFirstSecret, so the secret edit controls are set again
    ''' whichever one changes.
    ''' </summary>
    Private Sub CHK_SHOW_SECRET_CheckedChanged( _
                            ByVal sender As System.Object, _
                            ByVal e As System.EventArgs _
                            ) _
                            Handles CHK_SHOW_SECRET.CheckedChanged
        '["抑止ダブルクリック"証跡あり：単純判定]

        '抑止ダブルクリックが使用不可の場合
        If (g_blnEnabledODC = False) OrElse _
           (g_objOmitDoubleClick.CheckDoubleClick(False) = True) Then
            'ダブルクリックが検出された場合
            GoTo Exit_Sub
        End If

        'シークレットデフォルト設定の時,設定値に応じて,シークレットエディットコントロール制御
        GP_SetFirstSecret()

' Target of the GoTo above, so a suppressed click leaves without touching the secret controls.
Exit_Sub:
    End Sub

    Private Sub CHK_FIRST_JENRE_CheckedChanged( _
                            ByVal sender As System.Object, _
                            ByVal e As System.EventArgs _
                            ) _
                            Handles CHK_FIRST_JENRE.CheckedChanged
        '["抑止ダブルクリック"証跡あり：単純判定]

        '抑止ダブルクリックが使用不可の場合
        If (g_blnEnabledODC = False) OrElse _
           (g_objOmitDoubleClick.CheckDoubleClick(False) = True) Then
            'ダブルクリックが検出された場合
            GoTo Exit_Sub
        End If

        'シークレットデフォルト設定の時,設定値に応じて,シークレットエディットコントロール制御
        GP_SetFirstSecret()

Exit_Sub:
    End Sub

    ''' <summary>
    ''' Wraps the folder path in double quotes before passing it to Process.Start, so a path with
    ''' spaces reaches the shell whole and the folder opens in its default viewer.
    ''' </summary>
    Private Sub CMS_FOLDER_Click( _
                ByVal sender As System.Object, _
                ByVal e As System.EventArgs _
                ) Handles CMS_FOLDER.Click
        '["抑止ダブルクリック"証跡あり：単純判定]

        '抑止ダブルクリックが使用不可の場合
        If (g_blnEnabledODC = False) OrElse _
           (g_objOmitDoubleClick.CheckDoubleClick(False) = True) Then
            'ダブルクリックが検出された場合
            GoTo Exit_Sub
        End If

        'フォルダ表示
        System.Diagnostics.Process.Start("""" & LBL_DATABASE_PATH.Text & """")

Exit_Sub:
    End Sub

    ''' <summary>
    ''' Clicking the grid and clicking the guide label both open the same duplicate-password form.
    ''' </summary>
    Private Sub DGV_DupPassword_Click( _
                    ByVal sender As System.Object, _
                    ByVal e As System.EventArgs _
                    ) _
                    Handles DGV_DupPassword.Click
        '["抑止ダブルクリック"証跡あり：単純判定]

        '抑止ダブルクリックが使用不可の場合
        If (g_blnEnabledODC = False) OrElse _
           (g_objOmitDoubleClick.CheckDoubleClick(False) = True) Then
            'ダブルクリックが検出された場合
            GoTo Exit_Sub
        End If

        '同一パスワード・各サイトパスワード表示
        GP_ShowDupPassForm()

Exit_Sub:
    End Sub

    Private Sub LBL_GUIDE_Click( _
                    ByVal sender As System.Object, _
                    ByVal e As System.EventArgs _
                    ) Handles LBL_GUIDE.Click
        '["抑止ダブルクリック"証跡あり：単純判定]

        '抑止ダブルクリックが使用不可の場合
        If (g_blnEnabledODC = False) OrElse _
           (g_objOmitDoubleClick.CheckDoubleClick(False) = True) Then
            'ダブルクリックが検出された場合
            GoTo Exit_Sub
        End If

        '同一パスワード・各サイトパスワード表示
        GP_ShowDupPassForm()

Exit_Sub:
    End Sub

    ''' <summary>
    ''' The guard is inverted compared with the other handlers: the Then branch is empty and the
    ''' work sits in Else.
    ''' </summary>
    Private Sub LNK_HELP3_LinkClicked( _
                    ByVal sender As System.Object, _
                    ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs _
                    ) Handles LNK_HELP3.LinkClicked
        If (g_blnEnabledODC = False) OrElse _
           (g_objOmitDoubleClick.CheckDoubleClick(False) = True) Then
            'ダブルクリックが検出された場合
        Else

            ' If the link cannot be launched, the exception message is shown in a warning dialog
            ' and the error does not propagate.
            Try
                System.Diagnostics.Process.Start( _
                        "https://software.example/WinSimplePasswordManager.html")

            Catch ex As Exception
                MessageBox2.DialogShow(Me, ex.Message, "シンプルなパスワード管理ツール２", _
                                        MessageBoxButtons.OK, _
                                        MessageBoxIcon.Exclamation, _
                                        MessageBoxDefaultButton.Button1)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Paints each tab header itself. The selected tab gets dark magenta text on g_backBrushF;
    ''' every other tab gets steel blue text on g_backBrushB.
    ''' </summary>
    Private Sub TabControl1_DrawItem( _
                    ByVal sender As Object, _
                    ByVal e As System.Windows.Forms.DrawItemEventArgs _
                    ) Handles TabControl1.DrawItem
        Dim strTabTxt As String
        Dim objColorF As Brush
        Dim objColorB As Brush

        'フォームのタブテキストを取得する
        strTabTxt = CType(sender, TabControl).TabPages(e.Index).Text

        'カレントのタブとそれ以外とで処理を変える
        If (e.State = DrawItemState.Selected) Then
            ' These are shared system or global brushes, so the method assigns them and never
            ' disposes them.
            objColorF = Brushes.DarkMagenta
            objColorB = g_backBrushF
        Else
            objColorF = Brushes.SteelBlue
            objColorB = g_backBrushB
        End If

        ' Centring on both axes places the label in the middle of the tab rectangle, whatever its
        ' width.
        Dim objBuff As Drawing.StringFormat
        objBuff = New Drawing.StringFormat
        objBuff.Alignment = StringAlignment.Center
        objBuff.LineAlignment = StringAlignment.Center

        '背景の色を指定
        e.Graphics.FillRectangle(objColorB, e.Bounds)
        'エリアを決定
        Dim objArea As New Drawing.RectangleF( _
                                e.Bounds.X, e.Bounds.Y, _
                                e.Bounds.Width, e.Bounds.Height _
                                )
        ' DrawString with a StringFormat needs a RectangleF, so the integer bounds are copied into
        ' objArea first.
        e.Graphics.DrawString( _
                    strTabTxt, _
                    e.Font, _
                    objColorF, _
                    objArea, _
                    objBuff)
    End Sub

#End Region

#Region "パラメータ保存ボタンクリック"
    ''' <summary>
    ''' Turns off AllowUserToAddRows in both grids before checking. Otherwise the blank new-entry
    ''' row would be counted by the row loops and reported as a row with no ID.
    ''' </summary>
    Private Sub GP_OK_Click()
        '全項目共通で扱う

        Dim blnAccNoMaskMemo As Boolean

        'グリッドへの行追加を一時無効にする
        DGV_JENRE.AllowUserToAddRows = False
        DGV_ID_SYU.AllowUserToAddRows = False

        '(リターンキー登録用)ちょっとだけウェイト入れる(メモ内にリターンキー入力防止のため)
        System.Windows.Forms.Application.DoEvents()

        'フォームチェック
        If FP_CheckForm(blnAccNoMaskMemo) = False Then
            'チェックＮＧなら終了

            'グリッドへの行追加を再び有効にする
            DGV_JENRE.AllowUserToAddRows = True
            DGV_ID_SYU.AllowUserToAddRows = True

            ' Leaves the dialog open so the user can correct the reported fields; nothing has been
            ' saved yet.
            Exit Sub
        End If

        'クラウド同期が双方向に切り替わっていないかチェック
        Dim intSyncKBN As Integer = CBO_SCYNCRO.SelectedIndex
        ' g_intCloudSyncStyleSV holds the sync index as it was when the dialog opened. The prompt
        ' appears only when the index changes to 3, so saving again with 3 already stored asks
        ' nothing.
        If intSyncKBN <> g_intCloudSyncStyleSV Then 'クラウド同期情報に変更があった場合
            If intSyncKBN = 3 Then 'クラウド同期：双方向
                Dim strMSG As String

                strMSG = "クラウド同期フォルダの「同期方法」が「双方向」に変更されました。" & vbCrLf
                strMSG &= "念のための確認ですが、" & vbCrLf
                strMSG &= "この方法はタイムスタンプの新しい方のデータファイルが" & vbCrLf
                strMSG &= "古い方のデータファイルに上書きされる結果となります。" & vbCrLf
                strMSG &= vbCrLf
                strMSG &= "登録されているアカウントが追加か変更だけなら問題ないですが、" & vbCrLf
                strMSG &= "例えば自宅でしか使用しない銀行やゲームサイトのアカウントを" & vbCrLf
                strMSG &= "会社で開いて不要だからと削除した場合、" & vbCrLf
                strMSG &= "次に自宅で起動した時に会社で更新したデータファイルが新しいので" & vbCrLf
                strMSG &= "自宅の方にも上書きされる結果となります。" & vbCrLf
                strMSG &= vbCrLf
                strMSG &= "「双方向」のモードに変更してよろしいですか？"

                ' Any answer other than Yes aborts the save and keeps the dialog open.
                If MessageBox2.DialogShow(Me, strMSG, "シンプルなパスワード管理ツール２", _
                                           MessageBoxButtons.YesNo, _
                                           MessageBoxIcon.Information, _
                                           MessageBoxDefaultButton.Button1 _
                                           ) <> Windows.Forms.DialogResult.Yes Then
                    'グリッドへの行追加を再び有効にする
                    DGV_JENRE.AllowUserToAddRows = True
                    DGV_ID_SYU.AllowUserToAddRows = True

                    Exit Sub 'キャンセル
                End If
            End If
        End If

        '更新処理
        If FP_UpdateParam(blnAccNoMaskMemo) = False Then
            'グリッドへの行追加を再び有効にする
            DGV_JENRE.AllowUserToAddRows = True
            DGV_ID_SYU.AllowUserToAddRows = True

            ' A failed update also keeps the dialog open, with the grids editable again.
            Exit Sub 'キャンセル
        End If

        'グリッドへの行追加を再び有効にする
        DGV_JENRE.AllowUserToAddRows = True
        DGV_ID_SYU.AllowUserToAddRows = True

        'リターンコードセット
        g_intReturnValue = 1 '保存

        '未更新時終了フラグおろす
        g_clsNotUpdate.NotUpdate = False

        ' The return code and cleared flag are set before closing, so the caller reads 1 for a
        ' completed save.
        Close()
    End Sub

    ''' <summary>
    ''' Runs the checks in tab order, gathering messages into strErrMSG. Only the grid checks can
    ''' stop early. The category check returns False only after its own error dialog for a failed
    ''' query. blnAccNoMaskMemo is set only when the no-mask-memo checkbox differs from its saved
    ''' value; otherwise the caller's value stays as it is.
    ''' </summary>
    Private Function FP_CheckForm(ByRef blnAccNoMaskMemo As Boolean _
                                    ) As Boolean
        Dim strMSG As String
        Dim strErrMSG As String = ""

        '基本タブ
        GP_CheckTabKihon(strErrMSG)
        'グリッド
        If FP_CheckTabJenre(strErrMSG) = False Then
            Return False 'エラー終了
        End If
        If FP_CheckTabIdSyu(strErrMSG) = False Then
            Return False 'エラー終了
        End If
        '記録・設定ファイルタブ
        GP_CheckTabFolder(strErrMSG)

        'エラーなら終了
        If strErrMSG.Length <> 0 Then
            ' All gathered messages are shown together in one warning, so the user sees every
            ' problem at once.
            MessageBox2.DialogShow(Me, strErrMSG, "シンプルなパスワード管理ツール２", _
                                    MessageBoxButtons.OK, _
                                    MessageBoxIcon.Warning, _
                                    MessageBoxDefaultButton.Button1)
            Return False 'エラー終了
        End If

        ' Asks whether the changed memo-mask setting should also be written to every account
        ' table. Yes and No both continue, and the answer is passed back through blnAccNoMaskMemo.
        If CHK_NO_MASK_MEMO.Checked <> g_blnNoMaskMemoSV Then
            strMSG = "「メモはマスクしない」が変更されました。" & vbCrLf
            strMSG &= "各アカウントテーブルのこの設定値も変更しますか？" & vbCrLf
            strMSG &= vbCrLf
            strMSG &= "「はい」を選択すると全アカウントが一括で更新されます。"

            Select Case MessageBox2.DialogShow(Me, strMSG, "シンプルなパスワード管理ツール２", _
                                                MessageBoxButtons.YesNo, _
                                                MessageBoxIcon.Information, _
                                                MessageBoxDefaultButton.Button1 _
                                                )
                Case Windows.Forms.DialogResult.Yes
                    '全てのアカウントテーブルも更新する
                    blnAccNoMaskMemo = True

                Case Windows.Forms.DialogResult.No
                    '全てのアカウントテーブルは更新しない
                    blnAccNoMaskMemo = False

                ' Any other dialog result counts as a cancel and stops the save.
                Case Else
                    Return False 'キャンセル終了
            End Select
        End If

        Return True 'チェックＯＫ
    End Function

    ''' <summary>
    ''' Adds basic-tab messages to strErrMSG and never clears it. The difficulty and length limits
    ''' at the end run only if nothing has been added by then.
    ''' </summary>
    Private Sub GP_CheckTabKihon(ByRef strErrMSG As String)
        Dim strPW As String
        Dim strPWR As String
        Dim strEmail As String

        'パスワード使用有無
        If CBO_LOGIN_MODE.SelectedIndex < 0 Then
            GP_AppendMessage(strErrMSG, "基本：「パスワード使用」が選択されていません。")
        Else
            ' Index 0 means no password is used. Any higher index needs a non-empty password that
            ' matches its confirmation.
            If CBO_LOGIN_MODE.SelectedIndex >= 1 Then
                'パスワード使用が選択された場合
                strPW = FP_GetTextFromControl(TXT_PASSWORD)
                strPWR = FP_GetTextFromControl(TXT_PASSWORD_R)
                If strPW.Length = 0 Then
                    GP_AppendMessage(strErrMSG, "基本：「パスワード」が入力されていません。")
                Else
                    If strPW <> strPWR Then
                        GP_AppendMessage(strErrMSG, "基本：「パスワード」と「パスワード確認」が一致していません。")
                    End If
                End If
            End If
        End If

        strEmail = FP_GetTextFromControl(TXT_EMAIL)
        If strEmail.Length = 0 Then
            GP_AppendMessage(strErrMSG, "基本：「メールアドレス」が入力されていません。")
        Else
            If System.Text.RegularExpressions.Regex.IsMatch( _
                        strEmail, _
                        "^[A-Z0-9._%+-]+@[A-Z0-9.-]+\.[A-Z]{2,}$", _
                        System.Text.RegularExpressions.RegexOptions.IgnoreCase) = False _
              Then
                GP_AppendMessage(strErrMSG, "基本：「メールアドレス」が正しくありません。")
            End If
        End If

        ' An ErrValue of 0 or 2 is not treated as an error here. Any other value is reported with
        ' the path control's own message.
        If CCN_BACKUP_PATH.ErrValue <> 0 AndAlso CCN_BACKUP_PATH.ErrValue <> 2 Then
            'エラー(入力必須チェックは非同期モードなどに応じて行う)
            GP_AppendMessage(strErrMSG, "基本：" & CCN_BACKUP_PATH.ErrMSG)
        Else
            If CCN_BACKUP_PATH.ErrValue = 1 AndAlso CBO_SCYNCRO.SelectedIndex >= 2 Then '同期モード設定あり
                GP_AppendMessage(strErrMSG, "基本：クラウド同期利用時は「バックアップフォルダ」も設定して下さい。")
            Else
                ' Joins the backup folder with the fixed data file name and compares the result
                ' with g_strMDBFileName. This rejects a backup folder that is the same as the
                ' folder holding the live data file.
                If (CCN_BACKUP_PATH.PathName & "WinSimplePasswordManager2.mdb") = g_strMDBFileName Then
                    GP_AppendMessage(strErrMSG, "基本：「バックアップフォルダ」が運用MDB収容フォルダと同じです。")
                End If
            End If
        End If

        'パスワード桁数
        If (NUD_PASS_KETASU.Value < 3) OrElse (NUD_PASS_KETASU.Value > 50) Then
            ' The allowed length is 3 to 50 inclusive.
            GP_AppendMessage(strErrMSG, "基本：「パスワード桁数」が範囲外の値です。")
        End If

        '難易度設定
        If CBO_PASS_DIFF.SelectedIndex < 0 Then
            GP_AppendMessage(strErrMSG, "基本：「パスワードの難易度」が選択されていません。")
        End If

        'パスワードデフォルト非表示設定
        If CBO_OMIT_MASK.SelectedIndex < 0 Then
            GP_AppendMessage(strErrMSG, "基本：「パスワード表示のデフォルト設定」が選択されていません。")
        End If

        ' The maximum must be strictly greater than the minimum. Values 5 and 5 are rejected just
        ' as 6 and 5 are.
        If NUD_SECRET_MAX.Value <= NUD_SECRET_MIN.Value Then
            GP_AppendMessage(strErrMSG, "基本：「シークレット番号帯」が同値又は逆転しています。")
        End If

        '難易度とパスワード桁数のチェック
        If strErrMSG.Length = 0 Then
            ' Difficulty index 0 (lowercase only) and index 7 (uppercase only) cap the length at
            ' 20, and index 10 (digits only) caps it at 10. For example, digits with length 12
            ' produce a message. Other indices have only the 3 to 50 limit.
            Select Case CBO_PASS_DIFF.SelectedIndex
                Case 0 '英小文字
                    If NUD_PASS_KETASU.Value > 20 Then
                        'パスワード桁数が最大桁数を超えている場合
                        GP_AppendMessage(strErrMSG, "基本：「パスワード桁数」が20桁を超えています。(英小文字のみ)")
                    End If

                Case 7 '英大文字
                    If NUD_PASS_KETASU.Value > 20 Then
                        'パスワード桁数が最大桁数を超えている場合
                        GP_AppendMessage(strErrMSG, "基本：「パスワード桁数」が20桁を超えています。(英大文字のみ)")
                    End If

                Case 10 '数字
                    If NUD_PASS_KETASU.Value > 10 Then
                        'パスワード桁数が最大桁数を超えている場合
                        GP_AppendMessage(strErrMSG, "基本：「パスワード桁数」が10桁を超えています。(数字のみ)")
                    End If
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Walks every category row. Column 0 marks a row for deletion; columns 1 to 3 hold ID, name
    ''' and SEQ. Rows without the mark are validated, and error-free ones go into objJenre for
    ''' duplicate checks. Rows with the mark are looked up in the database to stop deleting a
    ''' category still in use. Validation problems go into strErrMSG and the function still returns
    ''' True; only a failed query returns False.
    ''' </summary>
    Private Function FP_CheckTabJenre(ByRef strErrMSG As String) As Boolean
        Dim JenreRow As DataGridViewRow
        Dim strCellVal As String
        Dim strName As String = ""
        Dim intID As Integer
        Dim intSEQ As Integer
        Dim intDelID As Integer
        Dim intRow As Integer
        Dim intRowAlive As Integer
        Dim strSQLwhere As String

        Dim blnRowErr As Boolean
        Dim strRowHead As String
        Dim strSearch As String

        Dim objDT1 As DataTable = Nothing
        Dim strMSG As String

        Dim objJenre() As g_typJenre
        Dim intIJ As Integer
        Dim intIA As Integer

        intRowAlive = 0

        ' An intIJ of -1 makes ReDim objJenre(-1) an empty array, so the first row's duplicate
        ' loops run zero times.
        intIJ = -1

        'where句ひな形
        strSQLwhere = "SELECT [ENTRY_NO] FROM [IDX_JENRE2]" & _
                        " WHERE [TOUROKU_KBN]<>9" & _
                        " AND [JENRE_NO]="

        'テーブル内容チェック
        FP_CheckTabJenre = True
        ReDim objJenre(intIJ)
        For intRow = 0 To DGV_JENRE.Rows.Count - 1
            JenreRow = DGV_JENRE.Rows(intRow)

            'エラーメッセージ行頭
            strRowHead = "分類：" & (intRow + 1).ToString("00") & "行目、"
            ' Reset for each row, so one bad row does not block later rows from entering objJenre.
            blnRowErr = False

            ' A checked row is one the user wants deleted; every other row counts as live.
            If JenreRow.Cells(0).Value <> True Then 'チェックされていない行なら
                intRowAlive += 1
                'ID入力チェック
                strCellVal = FP_GetTextFromField(JenreRow.Cells(1).Value)
                If strCellVal.Length = 0 Then
                    blnRowErr = True
                    GP_AppendMessage(strErrMSG, strRowHead & "「ID」が入力されていません。")
                Else
                    If Integer.TryParse(strCellVal, intID) = False Then
                        'エラーメッセージ
                        blnRowErr = True
                        GP_AppendMessage(strErrMSG, strRowHead & "「ID」が数字ではありません。")
                    Else
                        'もしマイナス値ならエラー
                        If intID < 0 Then
                            'エラーメッセージ
                            blnRowErr = True
                            GP_AppendMessage(strErrMSG, strRowHead & "「ID」がマイナスです。")
                        Else
                            'ID重複チェック
                            For intIA = 0 To intIJ
                                ' Linear search over rows already accepted. When nothing matches,
                                ' For exits with intIA = intIJ + 1, so intIA <= intIJ means a
                                ' duplicate was found. With IDs 1, 2, 1, the third row matches at
                                ' intIA = 0 and is reported as row 03.
                                If objJenre(intIA).ID = intID Then
                                    Exit For
                                End If
                            Next
                            If intIA <= intIJ Then
                                'エラーメッセージ
                                blnRowErr = True
                                GP_AppendMessage(strErrMSG, strRowHead & "「ID」が他と重複しています。")
                            End If
                        End If
                    End If
                End If
                '分類名入力チェック
                strCellVal = FP_GetTextFromField(JenreRow.Cells(2).Value)
                ' Keeps the name here because strCellVal is reused for the SEQ cell before the row
                ' is stored.
                strName = strCellVal
                If strCellVal.Length = 0 Then
                    blnRowErr = True
                    GP_AppendMessage(strErrMSG, strRowHead & "「分類名」が入力されていません。")
                Else
                    '分類名の重複チェック
                    For intIA = 0 To intIJ
                        If objJenre(intIA).Name = strCellVal Then
                            Exit For
                        End If
                    Next
                    If intIA <= intIJ Then
                        'エラーメッセージ
                        blnRowErr = True
                        GP_AppendMessage(strErrMSG, strRowHead & "「分類名」が他と重複しています。")
                    End If
                End If
                'SEQ入力チェック
                strCellVal = FP_GetTextFromField(JenreRow.Cells(3).Value)
                If strCellVal.Length = 0 Then
                    blnRowErr = True
                    GP_AppendMessage(strErrMSG, strRowHead & "「SEQ」が入力されていません。")
                Else
                    If Integer.TryParse(strCellVal, intSEQ) = False Then
                        'エラーメッセージ
                        blnRowErr = True
                        GP_AppendMessage(strErrMSG, strRowHead & "「SEQ」が数字ではありません。")
                    Else
                        'もしマイナス値ならエラー
                        If intSEQ < 0 Then
                            'エラーメッセージ
                            blnRowErr = True
                            GP_AppendMessage(strErrMSG, strRowHead & "「SEQ」がマイナスです。")
                        Else
                            '同値チェック
                            For intIA = 0 To intIJ
                                If objJenre(intIA).SEQ = intSEQ Then
                                    Exit For
                                End If
                            Next
                            If intIA <= intIJ Then
                                'エラーメッセージ
                                blnRowErr = True
                                GP_AppendMessage(strErrMSG, strRowHead & "「SEQ」が他と重複しています。")
                            End If
                        End If
                    End If
                End If

                'チェックＯＫなら退避
                If blnRowErr = False Then
                    'objJenre()追加
                    intIJ += 1
                    ' Only rows without errors are stored. A later row is therefore compared only
                    ' with valid earlier rows, and a row duplicating an invalid one is not
                    ' flagged.
                    ReDim Preserve objJenre(0 To intIJ)
                    With objJenre(intIJ)
                        .Deleted = False
                        .ID = intID
                        .Name = strName
                        .SEQ = intSEQ
                    End With
                End If
            Else
                '削除済みなら以下のチェック
                If Integer.TryParse(FP_GetTextFromField(JenreRow.Cells(1).Value), intDelID) = True Then
                    ' Formats the ID with the invariant culture so the SQL number has no
                    ' locale-specific digits or separators.
                    strSearch = strSQLwhere & intDelID.ToString(Globalization.CultureInfo.InvariantCulture) & ";"

                    'MDB接続
                    If g_objClsOleDbIo.GetDataTableOLE(strSearch, objDT1, "ExcelDeOshigoto_TABLE1") = False Then
                        ' On a query failure the fatal message is shown at once and checking
                        ' stops, so messages gathered so far are not displayed.
                        strMSG = g_objClsOleDbIo.prpFatalErrMSG
                        MessageBox2.DialogShow(Me, strMSG, "シンプルなパスワード管理ツール２", _
                                                    MessageBoxButtons.OK, _
                                                    MessageBoxIcon.Error, _
                                                    MessageBoxDefaultButton.Button1)
                        Return False 'チェックＮＧ
                    End If

                    'もし件数ある場合、エラー
                    If objDT1.Rows.Count <> 0 Then
                        ' Any matching entry that is not in state 9 means the category is still
                        ' used, so its deletion is reported.
                        GP_AppendMessage(strErrMSG, strRowHead & "「ID(" & FP_GetTextFromField(JenreRow.Cells(1).Value) & ")」が使用中のため削除できません。")
                    End If
                End If
            End If
        Next intRow

        ' Counts rows not marked for deletion whether or not they passed, so marking every row for
        ' deletion gives this message.
        If intRowAlive = 0 Then
            GP_AppendMessage(strErrMSG, "分類：１件も登録されていません。")
        End If

        ' objDT1 stays Nothing when no marked row had a numeric ID. Otherwise the last table
        ' fetched is cleared here.
        If objDT1 IsNot Nothing Then
            '開放
            objDT1.Clear()
            objDT1.Reset()
        End If
    End Function
#End Region

End Class
