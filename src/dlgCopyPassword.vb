''' <summary>
''' Shows one stored account entry read-only and lets the user copy its mail address, up to three
''' IDs or its password to the clipboard, either from buttons or from a tray-icon menu. Form_Shown
''' loads the entry for g_intTourokuNo through FP_ShowForm, which fills the controls, builds the
''' title table that parallels the button and text box tables, and decides which copy buttons and
''' menu items are visible. Each copy goes through GP_CopyItem, which starts Timer1; the timer tick,
''' both cancel menus and closing the form all route to GP_CancelCopy, which clears the clipboard
''' and resets the copy state. Callers set prpTourokuNo before showing the form and read
''' prpReturnValue, the duplicate counts and the PasswordEncP/C values afterwards; those are filled
''' only when the update or change-password dialog returns non-zero. Every click and check handler
''' acts only while g_blnEnabledODC is True and clsOmitDoubleClick2.CheckDoubleClick returns False.
''' </summary>
Friend Class dlgCopyPassword

    ''' <summary>
    ''' Status text that FormClosing compares against; any other text means a copy or clear has
    ''' happened and the clipboard is cleared again on close.
    ''' </summary>
    Private Const g_cnsDefaultGuide As String = "アカウント、パスワード、登録メールアドレスは右のボタンをクリックするだけでクリップボードにコピーされます。"
    Private g_objOmitDoubleClick As clsOmitDoubleClick2
    Private g_blnEnabledODC As Boolean = False
    Private g_blnDeleted As Boolean = False
    Private g_tblCopyButton As Button()
    Private g_tblCopyTextBox As TextBox()
    Private g_tblCopyTitle As String()
    Private g_intTourokuNo As Integer
    Private g_intReturnValue As Integer
    ''' <summary>
    ''' Index into the copy tables (0 mail, 1 to 3 IDs, 4 password) of the item currently on the
    ''' clipboard; -1 means nothing is highlighted, and 4 triggers the close-after-password-copy
    ''' option.
    ''' </summary>
    Private g_intCopyItem As Integer = -1
    Private g_intDupCountP As Integer = 0
    Private g_intDupCountC As Integer = 0
    Private g_strPasswordEncP As String = ""
    Private g_strPasswordEncC As String = ""
    Private g_objItem As g_typAccount2 = Nothing

    Friend Sub New()
        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()
        ' InitializeComponent() 呼び出しの後で初期化を追加します。
        If Me.DesignMode Then
        Else
            ' The order here fixes the index used by every copy handler, so it must match
            ' g_tblCopyTextBox, g_tblCopyTitle and each button's and tray item's Tag.
            g_tblCopyButton = New Button() {BTN_COPY_MAIL, BTN_COPY_ID1, BTN_COPY_ID2, BTN_COPY_ID3, BTN_COPY_PASS}
            g_tblCopyTextBox = New TextBox() {TXT_EMAIL, TXT_ACCOUNT_ID1, TXT_ACCOUNT_ID2, TXT_ACCOUNT_ID3, TXT_PASSWORD}
            g_objOmitDoubleClick = New clsOmitDoubleClick2(Me, True, g_blnEnabledODC)
            GP_AdjustFormSizeByDpi(Me)
        End If
    End Sub

    Private Sub Form_Activated(sender As Object, e As EventArgs) Handles MyBase.Activated
        My.Application.TargetForm = Me
    End Sub

    Private Sub Form_FormClosing(sender As System.Object, e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        NotifyIcon1.Visible = False
        ' GP_CopyItem and GP_CancelCopy both replace the status text, so after Form_Shown's own
        ' cancel call this clears the clipboard again whenever the form closes.
        If STS_GUIDE.Text <> g_cnsDefaultGuide Then GP_CancelCopy()
    End Sub

    Private Sub Form_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Panel1.Visible = False
        MNU_UPDATE.Visible = False
        MNU_CHG_PASSWORD.Visible = False
        MNU_CANCEL_COPY.Visible = False
        g_blnDeleted = False
        LBL_DELETED.Visible = g_blnDeleted
    End Sub

    Private Sub Form_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        g_intReturnValue = 0
        g_intCopyItem = -1

        ' Only on the first showing is StartPosition switched to Manual, so later showings keep
        ' the position the form already has.
        If g_objOmitDoubleClick.FirstShown Then
            If Not Me.StartPosition = FormStartPosition.Manual Then Me.StartPosition = FormStartPosition.Manual
            g_objOmitDoubleClick.FirstShown = False
        End If
        ' 画面表示
        If Not FP_ShowForm() Then
            Me.Close()
            Exit Sub
        End If
        GP_CancelCopy()
        Panel1.Visible = True
        MNU_UPDATE.Visible = True
        ' Password change is offered only for entries that are not deleted and that use a
        ' password.
        MNU_CHG_PASSWORD.Visible = Not g_blnDeleted AndAlso Not g_objItem.PwDiff = enmPwDiff.NoUsingPassword
        Me.Activate()
        g_objActiveForm = Me
        g_objOmitDoubleClick.Shown = True
    End Sub

    Private Sub BTN_CANCEL_Click(sender As System.Object, e As System.EventArgs) Handles BTN_CANCEL.Click
        If g_blnEnabledODC AndAlso Not g_objOmitDoubleClick.CheckDoubleClick(True) Then
            g_intCopyItem = 0
            Me.Close() : Exit Sub
        End If
    End Sub

    Private Sub BTN_GO_URL_Click(sender As System.Object, e As System.EventArgs) Handles BTN_GO_URL.Click
        If g_blnEnabledODC AndAlso Not g_objOmitDoubleClick.CheckDoubleClick(False) Then
            Dim strURL As String = LBL_URL.Text.ToString.Trim
            If strURL.Length = 0 Then
                MessageBox2.DialogShow(Me, "URLが登録されていません。", "シンプルなパスワード管理ツール２", MessageBoxButtons.OK, MessageBoxIcon.Asterisk, MessageBoxDefaultButton.Button1)
                Exit Sub
            End If
            If Not strURL.ToLower.StartsWith("http://") AndAlso Not strURL.ToLower.StartsWith("https://") Then
                strURL = "http://" & strURL
            End If
            Try
                System.Diagnostics.Process.Start(strURL)
            Catch exx As Exception
                MessageBox2.DialogShow(Me, exx.Message, "シンプルなパスワード管理ツール２", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
            End Try
        End If
    End Sub

    Private Sub BTN_GO_URL2_Click(sender As System.Object, e As System.EventArgs) Handles BTN_GO_URL2.Click
        If g_blnEnabledODC AndAlso Not g_objOmitDoubleClick.CheckDoubleClick(False) Then
            Dim strURL As String = LBL_URL2.Text.ToString.Trim
            If strURL.Length = 0 Then
                MessageBox2.DialogShow(Me, "URL②が登録されていません。", "シンプルなパスワード管理ツール２", MessageBoxButtons.OK, MessageBoxIcon.Asterisk, MessageBoxDefaultButton.Button1)
                Exit Sub
            End If
            If Not strURL.ToLower.StartsWith("http://") AndAlso Not strURL.ToLower.StartsWith("https://") Then
                strURL = "http://" & strURL
            End If
            Try
                System.Diagnostics.Process.Start(strURL)
            Catch exx As Exception
                MessageBox2.DialogShow(Me, exx.Message, "シンプルなパスワード管理ツール２", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
            End Try
        End If
    End Sub

    Private Sub BTN_COPY_ID_Click(sender As System.Object, e As System.EventArgs) Handles BTN_COPY_ID1.Click, BTN_COPY_ID2.Click, BTN_COPY_ID3.Click, BTN_COPY_MAIL.Click, BTN_COPY_PASS.Click
        If g_blnEnabledODC AndAlso Not g_objOmitDoubleClick.CheckDoubleClick(False) Then
            ' The Tag must hold an integer position in the copy tables; a Tag outside 0 to 4 would
            ' throw an index error in the lookups below.
            Dim intIdx As Integer = CType(CType(sender, Button).Tag, Integer)
            g_intCopyItem = intIdx
            ' The index is stored first so GP_SetButtonBackColor highlights the button just
            ' pressed.
            GP_SetButtonBackColor()
            GP_CopyItem(g_tblCopyTextBox(intIdx), g_tblCopyTitle(intIdx))
        End If
    End Sub

    Private Sub CHK_PASSWORD_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles CHK_PASSWORD.CheckedChanged
        If g_blnEnabledODC AndAlso Not g_objOmitDoubleClick.CheckDoubleClick(False) Then
            If CHK_PASSWORD.Checked Then
                ' An empty value clears the mask character, so the password shows as plain text
                ' while the box is checked.
                TXT_PASSWORD.PasswordChar = ""
            Else
                TXT_PASSWORD.PasswordChar = "●"c
            End If
        End If
    End Sub

    Private Sub CHK_MEMO_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles CHK_MEMO.CheckedChanged
        If g_blnEnabledODC AndAlso Not g_objOmitDoubleClick.CheckDoubleClick(False) Then
            If CHK_MEMO.Checked Then
                TXT_MEMO.PasswordChar = ""
            Else
                TXT_MEMO.PasswordChar = "●"c
            End If
            ' Multiline is tied to the unmasked state, as in FP_ShowForm, so masking and line
            ' breaks stay consistent.
            TXT_MEMO.Multiline = CHK_MEMO.Checked
        End If
    End Sub

    Private Sub MNU_UPDATE_Click(sender As System.Object, e As System.EventArgs) Handles MNU_UPDATE.Click
        If g_blnEnabledODC AndAlso Not g_objOmitDoubleClick.CheckDoubleClick(False) Then
            Try
                ' The shared entry form is reused unless it is missing or disabled; an exception
                ' raised while checking it also falls back to a new instance.
                If g_objEntryForm Is Nothing OrElse Not g_objEntryForm.Enabled Then g_objEntryForm = New dlgEntryPassword()
            Catch ex As Exception
                g_objEntryForm = New dlgEntryPassword()
            End Try
            With g_objEntryForm
                .prpEntryMode = ENM_WinMode.UPDATE_MODE
                .prpTourokuNo = g_intTourokuNo
                .prpItem = g_objItem
                ' This form stays disabled while the modal dialog runs and is re-enabled
                ' afterwards so it cannot be used meanwhile.
                Me.Enabled = False
                .ShowDialog(Me)
                Me.Enabled = True
                g_objActiveForm = Me
                ' Results are copied only when the dialog reports a change; the form closes either
                ' way so its caller can react to prpReturnValue.
                If .prpReturnValue <> 0 Then
                    g_intDupCountP = .prpDupCountP
                    g_intDupCountC = .prpDupCountC
                    g_strPasswordEncP = .prpPasswordEncP
                    g_strPasswordEncC = .prpPasswordEncC
                    g_intReturnValue = .prpReturnValue
                End If
            End With
            ' This runs even when the update was cancelled, which leaves prpReturnValue at 0.
            Me.Close()
        End If
    End Sub

    Private Sub MNU_CHG_PASSWORD_Click(sender As System.Object, e As System.EventArgs) Handles MNU_CHG_PASSWORD.Click
        If g_blnEnabledODC AndAlso Not g_objOmitDoubleClick.CheckDoubleClick(False) Then
            Try
                If g_objChgPWForm Is Nothing OrElse Not g_objChgPWForm.Enabled Then g_objChgPWForm = New dlgChangePassword()
            Catch ex As Exception
                g_objChgPWForm = New dlgChangePassword()
            End Try
            With g_objChgPWForm
                .prpTourokuNo = g_intTourokuNo
                .prpItem = g_objItem
                Me.Enabled = False
                .ShowDialog(Me)
                Me.Enabled = True
                g_objActiveForm = Me
                ' Unlike the update menu, this form stays open when the password change is
                ' cancelled, and a success always yields a return value of 2.
                If .prpReturnValue <> 0 Then
                    g_intDupCountP = .prpDupCountP
                    g_intDupCountC = .prpDupCountC
                    g_strPasswordEncP = .prpPasswordEncP
                    g_strPasswordEncC = .prpPasswordEncC
                    g_intReturnValue = 2
                    Me.Close()
                End If
            End With
        End If
    End Sub

    Private Sub MNU_CANCEL_COPY_Click(sender As System.Object, e As System.EventArgs) Handles MNU_CANCEL_COPY.Click
        ' The index is captured before GP_CancelCopy resets it, so the close check below still
        ' sees whether the password (index 4) was the item copied.
        Dim intCopyItem As Integer = g_intCopyItem
        If g_blnEnabledODC AndAlso Not g_objOmitDoubleClick.CheckDoubleClick(False) Then
            GP_CancelCopy()
            If intCopyItem = 4 AndAlso CHK_CLOSE_PWCOPY.Checked Then Me.Close()
        End If
    End Sub

    Private Sub NotifyMenuID_Click(sender As System.Object, e As System.EventArgs) Handles NotifyMenuID1.Click, NotifyMenuID2.Click, NotifyMenuID3.Click, NotifyMenuMAIL.Click, NotifyMenuPASS.Click
        If g_blnEnabledODC AndAlso Not g_objOmitDoubleClick.CheckDoubleClick(False) Then
            ' Same flow as the button handler; here the tray menu item's Tag supplies the table
            ' index.
            Dim intIdx As Integer = CType(CType(sender, ToolStripMenuItem).Tag, Integer)
            g_intCopyItem = intIdx
            GP_SetButtonBackColor()
            GP_CopyItem(g_tblCopyTextBox(intIdx), g_tblCopyTitle(intIdx))
        End If
    End Sub

    Private Sub NotifyMenuCancel_Click(sender As System.Object, e As System.EventArgs) Handles NotifyMenuCancel.Click
        If g_blnEnabledODC AndAlso Not g_objOmitDoubleClick.CheckDoubleClick(False) Then
            GP_CancelCopy()
        End If
    End Sub

    Private Sub Timer1_Tick(sender As System.Object, e As System.EventArgs) Handles Timer1.Tick
        ' Fires g_intClearCopySec seconds after the last copy; the index is saved first because
        ' GP_CancelCopy resets it before the close check.
        Dim intCopyItem As Integer = g_intCopyItem
        GP_CancelCopy()
        If intCopyItem = 4 AndAlso CHK_CLOSE_PWCOPY.Checked Then Me.Close()
    End Sub

    ''' <summary>
    ''' objItem is late-bound through its Text property; the trimmed text is what reaches the
    ''' clipboard.
    ''' </summary>
    Private Sub GP_CopyItem(ByRef objItem As Object, ByVal strItemTitle As String)
        Dim strClip As String = objItem.Text.ToString.Trim
        ' An empty or whitespace-only field is reported by its title and ends any earlier copy, so
        ' stale clipboard content is not left behind.
        If strClip.Length = 0 Then
            MessageBox2.DialogShow(Me, "「 " & strItemTitle & "」は未登録です。", "シンプルなパスワード管理ツール２", MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)
            GP_CancelCopy()
            Exit Sub
        End If
        System.Windows.Forms.Clipboard.SetText(strClip)
        STS_GUIDE.Text = "「 " & strItemTitle & "」をコピーしました。(" & g_intClearCopySec.ToString & "秒後にクリアされます)"
        ' Stopping before restarting makes each new copy restart the full countdown, for example
        ' 30 seconds becomes an Interval of 30000 ms.
        If Me.Timer1.Enabled Then Me.Timer1.Stop()
        Timer1.Interval = g_intClearCopySec * 1000   ' 秒をミリ秒に変換。
        Timer1.Start()
        MNU_CANCEL_COPY.Visible = True
    End Sub

    Private Sub GP_SetButtonBackColor()
        Dim intIdx As Integer
        ' Only the button whose index equals g_intCopyItem gets the copy colour; with -1 every
        ' button shows the normal colour.
        For intIdx = 0 To g_tblCopyButton.GetUpperBound(0)
            If intIdx = g_intCopyItem Then
                g_tblCopyButton(intIdx).BackColor = g_ColorCoptButtonCopy
            Else
                g_tblCopyButton(intIdx).BackColor = g_ColorCoptButtonNorm
            End If
        Next
    End Sub

    Private Sub GP_CancelCopy()
        If Me.Timer1.Enabled Then Me.Timer1.Stop()
        ' The index becomes -1 only if Clipboard.Clear succeeds. If Clear throws, it stays 0, the
        ' button colours are left alone, the cancel item stays visible and the status text reports
        ' the failure.
        g_intCopyItem = 0
        Try
            System.Windows.Forms.Clipboard.Clear()
            g_intCopyItem = -1
            For Each objButton As Button In g_tblCopyButton
                objButton.BackColor = g_ColorCoptButtonNorm
            Next
            MNU_CANCEL_COPY.Visible = False
            STS_GUIDE.Text = "クリップボードをクリアしました。(コピーモードのキャンセル)"
        Catch ex As Exception
            MNU_CANCEL_COPY.Visible = True
            STS_GUIDE.Text = "クリップボードをクリアできませんでした。(" & ex.Message & ")"
        Finally
            ' Refresh and DoEvents push the new status text to the screen at once, including when
            ' the form is about to close.
            StatusStrip1.Refresh()
            System.Windows.Forms.Application.DoEvents()
        End Try
    End Sub

    Private Function FP_ShowForm() As Boolean
        Dim strErrMSG As String = String.Empty
        ' FP_GetAccountValue fills g_objItem for g_intTourokuNo; on failure its message is shown
        ' and False tells Form_Shown to close.
        If Not FP_GetAccountValue(g_intTourokuNo, strErrMSG, g_objItem) Then
            MessageBox2.DialogShow(Me, strErrMSG, "シンプルなパスワード管理ツール２", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
            Return False
        End If
        ' The deleted flag drives the caution label, hides every copy and URL button and the tray
        ' icon, and hides the change-password menu.
        g_blnDeleted = (g_objItem.TourokuKbn = enmDbTourokuKbn.Deleted)
        LBL_SEQ_ID.Text = g_objItem.EntryNo.ToString
        LBL_TITLE.Text = g_objItem.Title
        LBL_SEQ2.Text = g_objItem.OrderNo.ToString
        ' FP_GetIdxJenreCountText appends a marker when the entry belongs to more than one genre.
        LBL_JENRE.Text = FP_GetJenreText(g_objItem.JenreNo, 9999) & FP_GetIdxJenreCountText()
        LBL_URL.Text = g_objItem.Url(0)
        LBL_URL2.Text = g_objItem.Url(1)
        LBL_AC_JENRE1.Text = FP_IDsyuText(g_objItem.AccId(0).AccSyu)
        TXT_ACCOUNT_ID1.Text = g_objItem.AccId(0).AccId
        LBL_AC_JENRE2.Text = FP_IDsyuText(g_objItem.AccId(1).AccSyu)
        TXT_ACCOUNT_ID2.Text = g_objItem.AccId(1).AccId
        LBL_AC_JENRE3.Text = FP_IDsyuText(g_objItem.AccId(2).AccSyu)
        TXT_ACCOUNT_ID3.Text = g_objItem.AccId(2).AccId
        TXT_PASSWORD.Text = g_objItem.Password(0)
        TXT_EMAIL.Text = g_objItem.EMail
        LBL_CURR_UPD.Text = FP_GetTextDate(g_objItem.ChangeYmd(0), Nothing)
        LBL_LAST_UPD.Text = FP_GetTextDate(g_objItem.ChangeYmd(1), Nothing)
        Dim wkDate As Date = Nothing
        LBL_NEXT_UPD.Text = FP_GetTextDate(g_objItem.NextChange, wkDate)
        ' Dates up to 1900-01-01 count as unset and stay blue; a later date before today turns red
        ' to flag an overdue change.
        If wkDate > #1900/01/01# Then
            If wkDate < Today Then
                LBL_NEXT_UPD.ForeColor = Color.Red
            Else
                LBL_NEXT_UPD.ForeColor = Color.Blue
            End If
        Else
            LBL_NEXT_UPD.ForeColor = Color.Blue
        End If
        ' Tabs in the stored memo become line breaks for display.
        TXT_MEMO.Text = g_objItem.Memo.ToString.Replace(vbTab, ControlChars.NewLine)
        CHK_PASSWORD.Checked = g_blnOmitMaskPass
        If g_blnOmitMaskPass Then
            TXT_PASSWORD.PasswordChar = ""
        Else
            TXT_PASSWORD.PasswordChar = "●"c
        End If
        CHK_MEMO.Checked = g_objItem.NoMaskMemo
        If g_objItem.NoMaskMemo Then
            TXT_MEMO.PasswordChar = ""
        Else
            TXT_MEMO.PasswordChar = "●"c
        End If
        ' The mask shows only on a single-line box; an unmasked memo is shown line by line.
        TXT_MEMO.Multiline = g_objItem.NoMaskMemo
        '--- 削除済みの場合はその旨を表示する
        GP_ShowCautionLabel(LBL_DELETED, g_blnDeleted, g_objItem)
        CHK_CLOSE_PWCOPY.Checked = g_objItem.ClosePwCopy
        '---
        g_tblCopyTitle = {"メールアドレス", LBL_AC_JENRE1.Text, LBL_AC_JENRE2.Text, LBL_AC_JENRE3.Text, "パスワード"}
        BTN_GO_URL.Visible = (g_objItem.Url(0).ToString.Trim.Length <> 0) AndAlso Not g_blnDeleted
        BTN_GO_URL2.Visible = (g_objItem.Url(1).ToString.Trim.Length <> 0) AndAlso Not g_blnDeleted
        ' An ID copy button appears only when its account-ID type is zero or more; a negative type
        ' hides it.
        BTN_COPY_ID1.Visible = (g_objItem.AccId(0).AccSyu >= 0) AndAlso Not g_blnDeleted
        BTN_COPY_ID2.Visible = (g_objItem.AccId(1).AccSyu >= 0) AndAlso Not g_blnDeleted
        BTN_COPY_ID3.Visible = (g_objItem.AccId(2).AccSyu >= 0) AndAlso Not g_blnDeleted
        BTN_COPY_PASS.Visible = (Not g_blnDeleted)
        BTN_COPY_MAIL.Visible = (g_objItem.EMail.ToString.Trim.Length <> 0) AndAlso Not g_blnDeleted

        ' タスクトレイのアイコン
        NotifyMenuTitle.Text = LBL_TITLE.Text
        ' Each tray item mirrors its button's text source and visibility, so the tray menu never
        ' offers a copy the form hides.
        With NotifyMenuID1
            .Text = LBL_AC_JENRE1.Text & " のコピー"
            .Visible = BTN_COPY_ID1.Visible
        End With
        With NotifyMenuID2
            .Text = LBL_AC_JENRE2.Text & " のコピー"
            .Visible = BTN_COPY_ID2.Visible
        End With
        With NotifyMenuID3
            .Text = LBL_AC_JENRE3.Text & " のコピー"
            .Visible = BTN_COPY_ID3.Visible
        End With
        NotifyMenuMAIL.Visible = BTN_COPY_MAIL.Visible
        NotifyMenuPASS.Visible = BTN_COPY_PASS.Visible
        NotifyIconMenu.Refresh()
        ' The tray icon is hidden for deleted entries; FormClosing hides it again when the form
        ' closes.
        NotifyIcon1.Visible = Not g_blnDeleted
        Return True
    End Function

    Private Function FP_GetIdxJenreCountText() As String
        Dim wkSQL As String
        Dim objDT As DataTable = Nothing
        Dim strErrMSG As String = String.Empty
        Dim strIdxJenreCountText As String = String.Empty

        ' Counts the genre index rows for this entry, excluding rows whose TOUROKU_KBN is 9.
        wkSQL = "SELECT [JENRE_NO] FROM [IDX_JENRE2]"
        wkSQL &= " WHERE [TOUROKU_KBN]<>9"
        wkSQL &= " AND [ENTRY_NO]=" & g_intTourokuNo.ToString
        wkSQL &= " ORDER BY [JENRE_NO];"
        If Not g_objClsOleDbIo.GetDataTableOLE(wkSQL, objDT, "GarlaLia_TABLE1") Then
            strErrMSG = g_objClsOleDbIo.prpFatalErrMSG
            MessageBox2.DialogShow(Me, strErrMSG, "シンプルなパスワード管理ツール２", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
            FP_GetIdxJenreCountText = String.Empty
            Exit Function
        End If
        ' Two or more rows give "(※)"; zero or one row gives an empty string.
        If objDT.Rows.Count > 1 Then strIdxJenreCountText = "(※)"
        ' The table is cleared and reset once the count has been read, as it is needed only for
        ' that count.
        objDT.Clear()
        objDT.Reset()
        FP_GetIdxJenreCountText = strIdxJenreCountText
    End Function

    ''' <summary>
    ''' Must be set before the form is shown, because Form_Shown loads the entry from this number.
    ''' </summary>
    Friend WriteOnly Property prpTourokuNo As Integer
        Set(ByVal value As Integer)
            g_intTourokuNo = value
        End Set
    End Property

    Friend ReadOnly Property prpDupCountP As Integer
        Get
            Return g_intDupCountP
        End Get
    End Property

    Friend ReadOnly Property prpDupCountC As Integer
        Get
            Return g_intDupCountC
        End Get
    End Property

    Friend ReadOnly Property prpPasswordEncP As String
        Get
            Return g_strPasswordEncP
        End Get
    End Property

    Friend ReadOnly Property prpPasswordEncC As String
        Get
            Return g_strPasswordEncC
        End Get
    End Property

    ''' <summary>
    ''' 0 after a cancel or no change; the update dialog's own value after an update; 2 after a
    ''' password change.
    ''' </summary>
    Friend ReadOnly Property prpReturnValue As Integer
        Get
            Return g_intReturnValue
        End Get
    End Property

End Class
