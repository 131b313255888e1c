''' <summary>
''' Password logon dialog: the typed password is compared with
''' modWinSimplePasswordManager.g_strLoginPassword and the outcome is kept in g_blnLogined, which
''' callers read through prpLogined after the dialog closes. Form_Shown resets the attempt state on
''' each show, and both buttons must pass a clsOmitDoubleClick2 check before acting. After too many
''' misses it shows a limit message, optionally followed by the hint, and closes.
''' </summary>
Friend Class dlgLogon

    ' (メッセージボックス関連)
    Private Const g_cnsTitle As String = "ログイン"

    Private g_blnLogined As Boolean = False

    ''' <summary>
    ''' Wrong-entry count, reset to 0 in Form_Shown and raised only by BTN_OK_Click.
    ''' </summary>
    Private g_cntPassErr As Integer = 0

    ''' <summary>
    ''' Created in the constructor with g_blnEnabledODC; its Shown flag gates Form_LocationChanged
    ''' and its CheckDoubleClick filters both button clicks.
    ''' </summary>
    Private g_objOmitDoubleClick As clsOmitDoubleClick2
    ' (クリック二重処理対策)
    Private g_blnEnabledODC As Boolean = False

    Friend Sub New()
        ' この呼び出しは、Windowsフォームデザイナで必要です。
        InitializeComponent()
        ' InitializeComponent() 呼び出しの後で初期化を追加します。

        If Not Me.DesignMode Then

            ' アセンブリ関連共通部品化(アセンブリインフォメーション)
            '    バージョン番号
            Me.STS_GUIDE.Text = _
                "パスワードを入力してログインして下さい。 (" & _
                String.Format("Ver{0}", My.Application.Info.Version.ToString) & _
                ")"

            ' (クリック二重処理対策)=========
            Me.g_objOmitDoubleClick = _
                New clsOmitDoubleClick2(Me, True, Me.g_blnEnabledODC)
            ' (クリック二重処理対策)=========

            modFormDpiMgr1.GP_AdjustFormSizeByDpi(Me)

            ' 共通関数化 (前回位置設定)
            modAdjustLocationSize.GP_FormAdjustLocation1(Me, My.Settings.FormLocation, True, My.Settings.FormSize)

        End If
    End Sub
    Private Sub Form_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        My.Application.TargetForm = Me
    End Sub
    ''' <summary>
    ''' The panel stays hidden until Form_Shown has cleared the password and counters.
    ''' </summary>
    Private Sub Form_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Me.Visible = FALSEではフォームイベントが発生しなくなる？

        Me.Panel1.Visible = False
    End Sub

    Private Sub Form_LocationChanged(sender As Object, e As EventArgs) Handles Me.LocationChanged
        ' Location is adjusted only when the helper is absent or Form_Shown has already set its
        ' Shown flag.
        If Me.g_objOmitDoubleClick Is Nothing _
        OrElse Me.g_objOmitDoubleClick.Shown = True Then

            ' 共通関数化 (位置調節のみ)
            modAdjustLocationSize.GP_FormAdjustLocation3(Me, My.Settings.FormLocation, My.Settings.FormSize)

        End If
    End Sub
    ' (クリック二重処理対策)=========
    '   オーナーフォームでクリック二重処理対策が実行された場合を考慮して、
    '   表示済みでオーナーフォーム上かフォーム位置を判断する
    Private Sub Form_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown

        ' Reset on every show so a reused instance starts with an empty box, logged-out state and
        ' zero errors.
        Me.TXT_PASS.Text = String.Empty

        Me.g_blnLogined = False
        Me.g_cntPassErr = 0
        Me.Panel1.Visible = True
        Me.Activate()
        Me.TXT_PASS.Focus()

        ' (クリック二重処理対策)=========
        Me.g_objOmitDoubleClick.Shown = True

    End Sub
    Private Sub BTN_OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTN_OK.Click
        Dim strPW As String

        ' The click proceeds only when g_blnEnabledODC is True and CheckDoubleClick does not
        ' report a repeat; otherwise the handler returns without doing anything.
        If Me.g_blnEnabledODC = True Then

            ' (クリック二重処理対策)
            If Me.g_objOmitDoubleClick.CheckDoubleClick _
                                      (False) = True Then
                Exit Sub
            End If

        Else
            Exit Sub
        End If

        ' Leading and trailing spaces are dropped, so ' abc ' matches a stored 'abc'.
        strPW = Me.TXT_PASS.Text.ToString.Trim

        ' パスワードが一致するか？
        If strPW = modWinSimplePasswordManager.g_strLoginPassword Then

            ' ログインＯＫ時は自己終了

            Me.g_blnLogined = True

            ' Besides this dialog's own flag, records the success in the shared module flag.
            modWinSimplePasswordManager.g_blnFirstLogined = True

            Me.Close()

        Else
            ' The counter starts at 0 and rises on each of the first three misses, so the fourth
            ' wrong entry lands here and closes the dialog with g_blnLogined still False.
            If Me.g_cntPassErr >= 3 Then
                ' パスワードエラー３回吸収の時の処理

                ' パスワードヒント有無を判定

                If modWinSimplePasswordManager.g_strLoginPW_Hint.Length = 0 Then
                    ' パスワードヒント無しの時

                    modPathFileControl.MessageBox2.DialogShow( _
                        Me, _
                        "パスワードが違います。試行限度になりました。", _
                        g_cnsTitle, _
                        MessageBoxButtons.OK, _
                        MessageBoxIcon.Hand, _
                        MessageBoxDefaultButton.Button1)

                ElseIf modWinSimplePasswordManager.g_strLoginPW_Hint.Length _
                       <> 0 Then
                    ' パスワードヒント有りの時は、
                    '     メッセージ表示後にパスワードヒントを表示

                    If modPathFileControl.MessageBox2.DialogShow( _
                        Me, _
                        "パスワードが違います。試行限度になりました。", _
                        g_cnsTitle, _
                        MessageBoxButtons.YesNo, _
                        MessageBoxIcon.Hand, _
                        MessageBoxDefaultButton.Button1) = DialogResult.Yes Then
                        ' パスワードヒント表示
                        modPathFileControl.MessageBox2.DialogShow( _
                            Me, _
                            modWinSimplePasswordManager.g_strLoginPW_Hint, _
                            g_cnsTitle, _
                            MessageBoxButtons.OK, _
                            MessageBoxIcon.Asterisk, _
                            MessageBoxDefaultButton.Button1)
                    End If

                Else
                    ' パスワードヒント無しの時
                    modPathFileControl.MessageBox2.DialogShow( _
                        Me, _
                        "パスワードが違います。試行限度になりました。", _
                        g_cnsTitle, _
                        MessageBoxButtons.OK, _
                        MessageBoxIcon.Hand, _
                        MessageBoxDefaultButton.Button1)

                End If
                Me.Close()
            Else
                modPathFileControl.MessageBox2.DialogShow( _
                    Me, _
                    "パスワードが違います。", _
                    g_cnsTitle, _
                    MessageBoxButtons.OK, _
                    MessageBoxIcon.Warning, _
                    MessageBoxDefaultButton.Button1)
                Me.g_cntPassErr += 1
            End If
        End If

    End Sub

    ''' <summary>
    ''' Closing here also leaves g_blnLogined False; the same double-click gate as BTN_OK_Click
    ''' applies, but CheckDoubleClick is called with True.
    ''' </summary>
    Private Sub BTN_CANCEL_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTN_CANCEL.Click
        ' キャンセルボタン押下時処理

        If Me.g_blnEnabledODC = True Then

            ' (クリック二重処理対策)
            If Me.g_objOmitDoubleClick.CheckDoubleClick _
                                      (True) = True Then
                Exit Sub
            End If

        Else
            Exit Sub
        End If

        Me.Close()
    End Sub

    ''' <summary>
    ''' Callers read this after the dialog closes to learn whether the password matched.
    ''' </summary>
    Friend ReadOnly Property prpLogined() As Boolean
        Get
            Return Me.g_blnLogined
        End Get
    End Property

End Class
