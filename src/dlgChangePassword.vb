' Backs a dialog for replacing one account's current password with a newly generated or typed one.
' The caller sets prpTourokuNo and prpItem before showing it, and reads the result properties
' after it closes. When the form is shown, the labels are filled from the account and a fresh
' password is proposed. Copy buttons put either password on the clipboard, and a timer clears the
' clipboard later. OK validates the input, builds the updated account, gathers update and
' duplicate-count SQL into one array and runs it; only a successful run sets prpReturnValue to 2
' and closes the form.
Imports WinSimplePasswordManager.modWinSimplePasswordManager

Friend Class dlgChangePassword
  ''' <summary>
  ''' Status text meaning no copy is pending; FormClosing treats any other text in STS_GUIDE as an
  ''' active copy mode that must be cancelled.
  ''' </summary>
  Private Const g_cnsDefaultGuide As String = "右下の｢登録｣ボタンでデータベースに登録されます。"

  Private g_objOmitDoubleClick As clsOmitDoubleClick2
  ''' <summary>
  ''' Every button and checkbox handler returns at once unless this is True; the field is handed to
  ''' the clsOmitDoubleClick2 constructor.
  ''' </summary>
  Private g_blnEnabledODC As Boolean = False

  Private g_clsNotUpdate As clsCheckNotUpdate3
  ''' <summary>
  ''' These three arrays run in parallel: index 0 is the current password and index 1 the new
  ''' password, matching the order built in New.
  ''' </summary>
  Private g_tblCopyButton() As Button
  Private g_tblCopyTextBox() As TextBox
  Private g_tblCopyTitle() As String
  Private g_intTourokuNo As Integer
  Private g_objItem As g_typAccount2 = Nothing
  Private g_intReturnValue As Integer
  ''' <summary>
  ''' Index of the copy button to highlight; -1 means none is highlighted.
  ''' </summary>
  Private g_intCopyItem As Integer = -1

  '                        登録されている数
  Private g_intDupCountP As Integer = 0
  Private g_intDupCountC As Integer = 0
  ''' <summary>
  ''' Encoded forms of the old and new password, computed during OK and exposed to the caller.
  ''' </summary>
  Private g_strPasswordEncP As String = ""
  Private g_strPasswordEncC As String = ""


  '-----------------------------------------------------------------------------------------------
  ' フォームのアクティブ化
  '-----------------------------------------------------------------------------------------------
  Private Sub Form_Activated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Activated
    ' メインフォームに表示対象のフォームを通知する
    My.Application.TargetForm = Me
  End Sub

  '-----------------------------------------------------------------------------------------------
  ' フォームのクローズ
  '-----------------------------------------------------------------------------------------------
  Private Sub Form_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
    'コピー中のモードを解除
    If STS_GUIDE.Text <> g_cnsDefaultGuide Then
      ' Cancelling here clears the clipboard and resets the copy buttons, so a copied password
      ' does not outlive the dialog.
      GP_CancelCopy()
    End If
  End Sub

  '-----------------------------------------------------------------------------------------------
  ' フォームのロード
  '-----------------------------------------------------------------------------------------------
  Private Sub Form_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
    ' The panel and the regenerate button stay hidden until Form_Shown has filled the controls
    ' from the account.
    Panel1.Visible = False
    BTN_REMAKE_PASSWORD.Visible = False
  End Sub

  '-----------------------------------------------------------------------------------------------
  ' フォーム表示
  '-----------------------------------------------------------------------------------------------
  Private Sub Form_Shown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Shown
    ' Each showing starts from a clean state: no fatal error and a return value of 0, so a
    ' cancelled dialog reports 0 to the caller.
    g_clsNotUpdate.FatalError = False

    g_intReturnValue = 0

    If g_objOmitDoubleClick.FirstShown Then
      ' After the first showing, StartPosition is Manual, so later showings use the form's
      ' Location instead of recomputing the position.
      If Me.StartPosition <> FormStartPosition.Manual Then Me.StartPosition = FormStartPosition.Manual
      g_objOmitDoubleClick.FirstShown = False
    End If

    '********************************************************
    ' フォーム上のコントロールの初期設定
    '********************************************************
    GP_ShowForm()
    BTN_REMAKE_PASSWORD.Visible = True

    '********************************************************
    ' アクティブフォームの設定
    '********************************************************
    g_objActiveForm = Me

    Panel1.Visible = True


    '********************************************************
    ' アクティブコントロールの設定
    '********************************************************
    Activate()


    '********************************************************
    ' 変更は認める
    '********************************************************
    g_clsNotUpdate.NotUpdate = True

    '********************************************************
    ' ボタンのダブルクリックを認める
    '********************************************************
    g_objOmitDoubleClick.Shown = True

  End Sub

  '-----------------------------------------------------------------------------------------------
  ' キャンセルボタン
  '-----------------------------------------------------------------------------------------------
  Private Sub BTN_CANCEL_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTN_CANCEL.Click

    '****************************************************
    ' ボタンのダブルクリックを禁ずる
    '****************************************************
    If Not g_blnEnabledODC Then Exit Sub

    ' Unlike the other handlers, this one passes True to CheckDoubleClick.
    If g_objOmitDoubleClick.CheckDoubleClick(True) Then Exit Sub

    Me.Close()
  End Sub

  '-----------------------------------------------------------------------------------------------
  ' コピーボタン
  '-----------------------------------------------------------------------------------------------
  Private Sub BTN_COPY_ITEM_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTN_COPY_P_PASSWORD.Click, BTN_COPY_PASSWORD.Click

    '****************************************************
    ' ボタンのダブルクリックを禁ずる
    '****************************************************
    If Not g_blnEnabledODC Then Exit Sub

    If g_objOmitDoubleClick.CheckDoubleClick(False) Then Exit Sub

    ' The sender's Tag must convert to 0 or 1, because it indexes the parallel arrays; e.g. a Tag
    ' of 1 copies TXT_PASSWORD under the title LBL_PASSWORD.Text and highlights button 1.
    Dim intCopySeq As Integer = CInt(DirectCast(sender, Button).Tag)
    g_intCopyItem = intCopySeq

    ' The highlight is set before copying, so if the text is empty, GP_CopyItem's call to
    ' GP_CancelCopy resets the colours again.
    GP_SetButtonBackColor()
    GP_CopyItem(g_tblCopyTextBox(intCopySeq), g_tblCopyTitle(intCopySeq))

  End Sub

  '-----------------------------------------------------------------------------------------------
  ' OKボタン
  '-----------------------------------------------------------------------------------------------
  Private Sub BTN_OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTN_OK.Click

    '****************************************************
    ' ボタンのダブルクリックを禁ずる
    '****************************************************
    If Not g_blnEnabledODC Then Exit Sub

    If g_objOmitDoubleClick.CheckDoubleClick(False) Then Exit Sub

    GP_OK_Click()

  End Sub

  '-----------------------------------------------------------------------------------------------
  ' パスワード再作成ボタン
  '-----------------------------------------------------------------------------------------------
  Private Sub BTN_REMAKE_PASSWORD_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTN_REMAKE_PASSWORD.Click

    '****************************************************
    ' ボタンのダブルクリックを禁ずる
    '****************************************************
    If Not g_blnEnabledODC Then Exit Sub

    If g_objOmitDoubleClick.CheckDoubleClick(False) Then Exit Sub

    ' Regenerates with the same length range, difficulty and symbol settings that GP_ShowForm used
    ' for the first proposal.
    TXT_PASSWORD.Text = FP_MAKE_PASSWORD(g_objItem.PwKetasuMin, g_objItem.PwKetasuMax, g_objItem.PwDiff, g_objItem.PwKigou)

  End Sub

  '-----------------------------------------------------------------------------------------------
  ' マスクしないで表示する
  '-----------------------------------------------------------------------------------------------
  Private Sub CHK_PASSWORD_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CHK_PASSWORD.CheckedChanged

    '****************************************************
    ' ボタンのダブルクリックを禁ずる
    '****************************************************
    If Not g_blnEnabledODC Then Exit Sub

    If g_objOmitDoubleClick.CheckDoubleClick(False) Then Exit Sub

    '************************************************************
    ' マスク無しで表示
    '************************************************************
    If CHK_PASSWORD.Checked Then
      ' Setting PasswordChar from an empty string removes the mask so the text shows plainly; both
      ' boxes always switch together.
      TXT_PASSWORD.PasswordChar = ""
      TXT_P_PASSWORD.PasswordChar = ""
    Else
      TXT_PASSWORD.PasswordChar = "●"c
      TXT_P_PASSWORD.PasswordChar = "●"c
    End If

  End Sub

  '-----------------------------------------------------------------------------------------------
  ' タイマー割り込み
  '-----------------------------------------------------------------------------------------------
  Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
    ' Fires once g_intClearCopySec seconds have passed since the last copy or failed clear.
    GP_CancelCopy()
  End Sub

  '-----------------------------------------------------------------------------------------------
  ' コピー
  '-----------------------------------------------------------------------------------------------
  Private Sub GP_CopyItem(ByRef objItem As Object, ByVal strItemTitle As String)

    ' The trimmed text is both what gets copied and what is tested for emptiness; an empty box
    ' produces a warning and cancels any pending copy instead of copying.
    Dim strValue As String = objItem.Text.ToString.Trim
    If strValue.Length = 0 Then
      ' Names the item whose text box is empty and stops the copy.
      MessageBox2.DialogShow(Me, "「 " & strItemTitle & "」は未登録です。", "シンプルなパスワード管理ツール２", MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
      GP_CancelCopy()
      Exit Sub
    End If

    'クリップボードに項目を設定
    Clipboard.SetText(strValue)

    'パスワードの場合はタイマーを作動させる
    STS_GUIDE.Text = "「 " & strItemTitle & "」をコピーしました。(" & g_intClearCopySec.ToString() & "秒後にクリアされます)"

    '起動中なら止める
    If Timer1.Enabled Then Timer1.Stop()
    'タイマーのセット
    Timer1.Interval = g_intClearCopySec * 1000
    'カウントの再スタート
    Timer1.Start()

  End Sub

  '-----------------------------------------------------------------------------------------------
  ' コピーの背景色再設定
  '-----------------------------------------------------------------------------------------------
  Private Sub GP_SetButtonBackColor()

    ' Only the button at g_intCopyItem gets the copy colour; the rest get the normal colour.
    For intCount As Integer = 0 To g_tblCopyButton.GetUpperBound(0)

      If intCount = g_intCopyItem Then
        g_tblCopyButton(intCount).BackColor = g_ColorCoptButtonCopy
      Else
        g_tblCopyButton(intCount).BackColor = g_ColorCoptButtonNorm
      End If

    Next intCount

  End Sub

  '-----------------------------------------------------------------------------------------------
  ' コピーをキャンセルする
  '-----------------------------------------------------------------------------------------------
  Private Sub GP_CancelCopy()

    ' Stopping first keeps the timer from firing again while the clipboard is being cleared; on
    ' failure, the Catch block restarts it with the same interval.
    If Timer1.Enabled Then Timer1.Stop()

    ' Clipboard.Clear can throw while another process holds the clipboard. The status text then
    ' reports the failure and the timer is restarted so the clear is tried again.
    Try
      'クリップボードのクリア
      Clipboard.Clear()
      STS_GUIDE.Text = "クリップボードをクリアしました。(コピーモードのキャンセル)"
    Catch excp As Exception
      STS_GUIDE.Text = "クリップボードをクリアできませんでした。(" & g_intClearCopySec.ToString() & "秒後に再試行します)"
      Timer1.Start()
    Finally
      '背景色、文字色リセット
      For Each btnItem As Button In g_tblCopyButton
        ' All buttons go back to normal whether or not the clear succeeded; g_intCopyItem itself
        ' is left unchanged.
        btnItem.BackColor = g_ColorCoptButtonNorm
      Next
      StatusStrip1.Refresh()
      ' Refresh and DoEvents make the new status text and button colours appear before control
      ' returns.
      Application.DoEvents()
    End Try

  End Sub

  '-----------------------------------------------------------------------------------------------
  ' フォーム表示前のデータ割り当て
  '-----------------------------------------------------------------------------------------------
  Private Sub GP_ShowForm()

    '*********************************
    ' タイトル表示
    '*********************************
    LBL_TITLE.Text = g_objItem.Title
    ' Reads from g_objItem, so prpItem must be set before the form is shown.
    TXT_P_PASSWORD.Text = g_objItem.Password(0)
    LBL_PASS_KETASU_MIN.Text = g_objItem.PwKetasuMin.ToString
    LBL_PASS_KETASU_MAX.Text = g_objItem.PwKetasuMax.ToString
    LBL_PASS_DIFF.Text = FP_GetPassDiffText(g_objItem.PwDiff)
    LBL_PW_KIGOU.Text = g_objItem.PwKigou

  
    ' Proposes a new password at once, within the account's minimum and maximum length.
    TXT_PASSWORD.Text = FP_MAKE_PASSWORD(g_objItem.PwKetasuMin, g_objItem.PwKetasuMax, g_objItem.PwDiff, g_objItem.PwKigou)
    ' Setting Checked raises CheckedChanged, and that handler can return early through the
    ' double-click guard, so the masks are also set directly below.
    CHK_PASSWORD.Checked = g_blnOmitMaskPass

    '************************************************************
    ' マスク無しで表示
    '************************************************************
    If g_blnOmitMaskPass Then
      TXT_PASSWORD.PasswordChar = ""
      TXT_P_PASSWORD.PasswordChar = ""
    Else
      TXT_PASSWORD.PasswordChar = "●"c
      TXT_P_PASSWORD.PasswordChar = "●"c
    End If

  End Sub

  '-----------------------------------------------------------------------------------------------
  ' OKクリック
  '-----------------------------------------------------------------------------------------------
  Private Sub GP_OK_Click()

    '************************
    ' 入力データのチェック
    '************************
    If Not FP_CheckForm() Then Exit Sub

    ' Works on a copy, so g_objItem keeps the original values that GP_EditUpdAccountSQL compares
    ' against and FP_UpdateDupPassInfo encodes.
    Dim objItemNew As New g_typAccount2

    GP_CopyAccountValue(g_objItem, objItemNew)

    Dim dttYmd0 As Date = objItemNew.ChangeYmd(0)

    Dim strMSG As String = String.Empty

    ' History shifts only on the first change in a day: the old password and its date move to slot
    ' 1, and the change date becomes today. A second change on the same day overwrites only slot 0
    ' and keeps the earlier history.
    If dttYmd0 <> Today Then
      objItemNew.Password(1) = objItemNew.Password(0)
      objItemNew.ChangeYmd(1) = objItemNew.ChangeYmd(0)
      objItemNew.ChangeYmd(0) = Today
      ' The next change date is counted from today using the account's change interval.
      objItemNew.NextChange = FP_SumNextChgDate(Today, objItemNew.PwInterval)
    End If

    '最新パスワードの更新
    objItemNew.Password(0) = TXT_PASSWORD.Text.ToString.Trim

    '実際に使うSQL文
    Dim tblSQL() As String = Nothing
    ' Starts as a zero-length array; the two builders below may append statements to it.
    ReDim tblSQL(-1)

    'パスワードの持ち方を変更する場合に対応できるようにする　ここから
    '----------------------------------------------------------------------------------------------------

    '既存の定義から新しいSQL文を作成する
    GP_EditUpdAccountSQL(g_intTourokuNo, g_objItem, objItemNew, tblSQL)

    '重複数を調べるため、現在のパスワードを暗号化する
    g_strPasswordEncP = FP_GetEncordedString(g_objItem.Password(0))

    '重複数を調べるため、新しいパスワードを暗号化する
    g_strPasswordEncC = FP_GetEncordedString(objItemNew.Password(0))

    '重複パスワードの数を調査する・・P:今までの・・C:新しい
    If Not FP_UpdateDupPassInfo(g_objItem.TourokuKbn, 2, g_strPasswordEncP, g_strPasswordEncC, g_intDupCountP, g_intDupCountC, strMSG, tblSQL) Then
      MessageBox2.DialogShow(Me, strMSG, "シンプルなパスワード管理ツール２", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
      Exit Sub
    End If
    '----------------------------------------------------------------------------------------------------
    'パスワードの持ち方を変更する場合に対応できるようにする　ここまで

    If tblSQL.Length Then

      ' All collected statements are executed together; on failure, the error text comes from the
      ' I/O object and the dialog stays open.
      If Not g_objClsOleDbIo.ExecuteSQL2OLE(tblSQL) Then
        strMSG = g_objClsOleDbIo.prpFatalErrMSG
        MessageBox2.DialogShow(Me, strMSG, "シンプルなパスワード管理ツール２", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
        Exit Sub
      Else
        ' Raises the shared flag showing that the database has been changed.
        g_blnUpdateMDB = True
      End If

    Else

      '更新するデータがなかった
      strMSG = "何も変更されていません。"
      MessageBox2.DialogShow(Me, strMSG, "シンプルなパスワード管理ツール２", MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)

      Exit Sub

    End If

    ' Only this path sets 2; every earlier exit leaves the value at 0.
    g_intReturnValue = 2

    ' Marks the data as saved before closing.
    g_clsNotUpdate.NotUpdate = False

    Me.Close()
  End Sub

  '-----------------------------------------------------------------------------------------------
  ' 各項目チェック
  '-----------------------------------------------------------------------------------------------
  Private Function FP_CheckForm() As Boolean

    Dim strMSG As String = String.Empty

    '*****************************************************
    ' 新しいパスワード
    '*****************************************************
    Dim strPasswordNew As String = FP_GetTextFromControl(TXT_PASSWORD)

    ' Starts as False, so the early Exit Function returns False.
    FP_CheckForm = False
    '*****************************************************
    ' 新しいパスワードのチェック
    '*****************************************************

    If strPasswordNew.Length = 0 Then
      GP_AppendMessage(strMSG, "「新しいパスワード」が入力されていません。")
    ElseIf strPasswordNew.Length < g_objItem.PwKetasuMin Then
      GP_AppendMessage(strMSG, "「新しいパスワード」が最小桁数を満たしていません。")
    ElseIf strPasswordNew.Length > g_objItem.PwKetasuMax Then
      GP_AppendMessage(strMSG, "「新しいパスワード」が最大桁数を超えています。")
    ElseIf strPasswordNew = g_objItem.Password(0) Then
      GP_AppendMessage(strMSG, "「新しいパスワード」が「今までのパスワード」と同じです。")
    End If

    ' A nonzero message length converts to True, so any appended message blocks saving.
    If strMSG.Length Then
      MessageBox2.DialogShow(Me, strMSG, "シンプルなパスワード管理ツール２", MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)
      Exit Function
    End If

    FP_CheckForm = True

  End Function

  '-----------------------------------------------------------------------------------------------
  ' プロパティー
  '----------------------------------------------------------------------------------------------
  Friend WriteOnly Property prpTourokuNo() As Integer
    '登録番号(タグ)
    Set(ByVal Value As Integer)
      ' The registration number that GP_OK_Click passes to GP_EditUpdAccountSQL.
      g_intTourokuNo = Value
    End Set
  End Property

  Friend WriteOnly Property prpItem() As g_typAccount2
    '変更元の項目
    Set(ByVal Value As g_typAccount2)
      ' The account being changed; it must be set before the form is shown.
      g_objItem = Value
    End Set
  End Property

  ''' <summary>
  ''' These four read-only properties are valid only after OK has run FP_UpdateDupPassInfo; before
  ''' that they hold 0 or empty strings.
  ''' </summary>
  Friend ReadOnly Property prpDupCountP() As Integer
    Get
      Return g_intDupCountP
    End Get
  End Property
  Friend ReadOnly Property prpDupCountC() As Integer
    Get
      Return g_intDupCountC
    End Get
  End Property

  Friend ReadOnly Property prpPasswordEncP() As String
    Get
      Return g_strPasswordEncP
    End Get
  End Property
  Friend ReadOnly Property prpPasswordEncC() As String
    Get
      Return g_strPasswordEncC
    End Get
  End Property


  ''' <summary>
  ''' 0 when closed without saving, 2 after a successful save.
  ''' </summary>
  Friend ReadOnly Property prpReturnValue() As Integer
    Get
      Return g_intReturnValue
    End Get
  End Property

  ''' <summary>
  ''' Initialisation runs only outside the designer, because it needs the live controls and the
  ''' helpers.
  ''' </summary>
  Friend Sub New()

    ' この呼び出しは、Windows フォーム デザイナで必要です。
    InitializeComponent()

    ' InitializeComponent() 呼び出しの後で初期化を追加します。
    If Not Me.DesignMode Then

      ' The array order fixes the indexes that the copy buttons' Tags must match.
      g_tblCopyButton = New Button() {BTN_COPY_P_PASSWORD, BTN_COPY_PASSWORD}
      g_tblCopyTextBox = New TextBox() {TXT_P_PASSWORD, TXT_PASSWORD}

      ' Titles are taken from the label text at construction, so later label changes do not affect
      ' the copy messages.
      g_tblCopyTitle = New String() {LBL_P_PASSWORD.Text, LBL_PASSWORD.Text}

      'ボタンを２度押し制御対象とする
      g_objOmitDoubleClick = New clsOmitDoubleClick2(Me, True, g_blnEnabledODC)

      '入力後にキャンセルする場合、更新されていない項目があり、
      'それらは更新されているとみなす
      g_clsNotUpdate = New clsCheckNotUpdate3(Me, g_objOmitDoubleClick, New String() {CHK_PASSWORD.Name})

      ' Resizes the form for the current DPI after all controls exist.
      GP_AdjustFormSizeByDpi(Me)

    End If

  End Sub

End Class
