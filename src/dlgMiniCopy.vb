' Shows one stored account in a small dialog whose buttons copy its IDs or its password to the
' clipboard, and can open its URL. The form is built in a set order: the constructor builds the
' button table, Load hides the panel, and Shown loads the account whose number was set through
' prpTourokuNo. If the account cannot be read, Shown closes the form; otherwise it fills the
' buttons and reveals the panel. Each copy starts Timer1, and when the timer fires or the user
' cancels, GP_CancelCopy clears the clipboard. After a password copy, the dialog can also close
' itself at that point if the account asks for it. The button table and the two parallel copy
' tables share one index: 0 to 2 are ID slots and 3 is the password slot.
Option Strict On
Option Explicit On

Imports System.Diagnostics

'==============================================================================
'   クラス  :   dlgMiniCopy
'------------------------------------------------------------------------------
'   機能    :   ミニコピー画面
'   補足    :   
'------------------------------------------------------------------------------
'   機能説明
'       
'   備考
'       
'------------------------------------------------------------------------------
'==============================================================================
Friend Class dlgMiniCopy
#Region "変数宣言"
    ''' <summary>
    ''' Form_FormClosing compares the status bar text with this guide to decide whether the
    ''' clipboard still needs clearing, so the text must match exactly what Form_Shown writes.
    ''' </summary>
    Private Const g_cnsDefaultGuide As String = "ボタンのクリックで対象文字列がコピーされます。"
    ''' <summary>
    ''' Number of ID buttons; the same value is also the index of the password slot in g_tblButton,
    ''' g_tblCopyText and g_tblCopyStatus.
    ''' </summary>
    Private Const g_cnsCopyButtomMax As Integer = 3  ' ビューモードでのボタン数
    Private Const g_cnsCopyButtomMax2 As Integer = 2 ' 編集モードでのボタン数

    ''' <summary>
    ''' Every click handler asks this object to reject repeated clicks, and Form_Shown sets its
    ''' Shown flag once the dialog has finished loading.
    ''' </summary>
    Private g_objOmitDoubleClick As clsOmitDoubleClick2    ' 多重処理阻止クラス
    ''' <summary>
    ''' Each click handler returns at once while this is False; the field is handed to
    ''' clsOmitDoubleClick2 when that object is created.
    ''' </summary>
    Private g_blnEnabledODC As Boolean = False    ' 初期処理完了フラグ

    '------< " 情報設定 " >--------------------------------------------------
    Private g_intTourokuNo As Integer

    '------< " 内部変数 " >--------------------------------------------------
    Private g_tblButton() As Button = Nothing    ' ボタンコントロールテーブル
    ''' <summary>
    ''' Declared with upper bound 3, so it holds four slots: three ID texts and, at index 3, the
    ''' password.
    ''' </summary>
    Private g_tblCopyText(3) As String    ' コピー文字列テーブル
    ''' <summary>
    ''' Slot states: 0 means cleared by GP_ClearForm, 1 means loaded and ready to copy, 2 means
    ''' copied at least once. Cancelling a copy does not reset a slot to 1, so a copied password
    ''' keeps state 2 until the form is refilled.
    ''' </summary>
    Private g_tblCopyStatus(3) As Integer    ' コピー状態テーブル
    ''' <summary>
    ''' Holds the account read by FP_ShowForm; the URL button, the password copy and the auto-close
    ''' check all read from it later.
    ''' </summary>
    Private g_objItem As New g_typAccount2
#End Region


#Region "コンストラクタ"
    '==============================================================================
    '   機能    :   コンストラクタ
    '   備考    :   
    '------------------------------------------------------------------------------
    '   機能説明
    '       
    '------------------------------------------------------------------------------
    '   パラメータ説明
    '     
    '------------------------------------------------------------------------------
    '==============================================================================
    Friend Sub New()
        ' この呼び出しはデザイナーで必要です。
        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化を追加します。
        If Me.DesignMode Then Exit Sub

        ' The order must match the indexes of the copy tables: three ID buttons first, then the
        ' password button at index 3.
        g_tblButton = New Button() {
            BTN_COPY_ID1,
            BTN_COPY_ID2,
            BTN_COPY_ID3,
            BTN_COPY_PW}

        '----< " 重複処理阻止クラス他初期化 " >------------------------------------
        g_objOmitDoubleClick = New clsOmitDoubleClick2(Me, True, g_blnEnabledODC)
        ' Run after the button table and the double-click guard exist, and only outside the
        ' designer.
        Call GP_AdjustFormSizeByDpi(Me) '----< " フォームのサイズをDPI倍率に合わせて調整します " >----
    End Sub
#End Region


#Region "フォーム・イベント処理"
    '==============================================================================
    '   機能    :   フォームアクティブイベント処理
    '   備考    :   
    '------------------------------------------------------------------------------
    '   機能説明
    '       
    '------------------------------------------------------------------------------
    '   パラメータ説明
    '     
    '==============================================================================
    Private Sub Form_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        ' Runs on every activation, so My.Application.TargetForm points to this dialog whenever it
        ' has focus again.
        My.Application.TargetForm = Me
    End Sub

    '==============================================================================
    '   機能    :   フォームクローズイベント処理
    '   備考    :   
    '------------------------------------------------------------------------------
    '   機能説明
    '       
    '------------------------------------------------------------------------------
    '   パラメータ説明
    '       ByVal sender As Object  :
    '       ByVal e As System.Windows.Forms.FormClosingEventArgs    :
    '       
    '------------------------------------------------------------------------------
    '   戻り値
    '       
    '==============================================================================
    Private Sub Form_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' After any copy or cancel, the status text differs from the default guide, so closing the
        ' form clears the clipboard. The same happens when closing while the form is still in its
        ' pre-Shown state.
        If STS_GUIDE.Text <> g_cnsDefaultGuide Then Call GP_CancelCopy() ' クリップボードをクリア
    End Sub

    '==============================================================================
    '   機能    :   フォームロードイベント処理
    '   備考    :   
    '------------------------------------------------------------------------------
    '   機能説明
    '       コントロール等の初期設定を行う
    '------------------------------------------------------------------------------
    '   パラメータ説明
    '     
    '------------------------------------------------------------------------------
    '   戻り値
    '       
    '==============================================================================
    Private Sub Form_Load(sender As Object, e As EventArgs) Handles Me.Load
        '----< " 設定処理 " >------------------------------------------------------

        Panel1.Visible = False
        ' The cancel-copy button appears only while a copy is pending; the copy handler shows it
        ' and GP_CancelCopy hides it again.
        BTN_CANCEL_COPY.Visible = False

        ' Runs before any account is loaded, leaving blank captions and status 0 in every slot.
        Call GP_ClearForm()

    End Sub

    '==============================================================================
    '   機能    :   フォームの Shown イベント処理
    '   備考    :   
    '------------------------------------------------------------------------------
    '   機能説明
    '       フォームが表示された後の処理
    '------------------------------------------------------------------------------
    '   パラメータ説明
    '       ByVal sender As Object  :
    '       ByVal e As System.EventArgs :
    '       
    '------------------------------------------------------------------------------
    '   戻り値
    '       
    '==============================================================================
    Private Sub Form_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' FP_ShowForm runs in Shown rather than in Load, so that its error message box has a
        ' visible owner form.
        If Not FP_ShowForm() Then
            ' 画面を表示しなかった時
            Me.Close()
        Else
            ' 画面を表示した時

            Call GP_CancelCopy() ' コピーモードのキャンセル
            ' Overwrites the clear message that GP_CancelCopy has just written, so FormClosing
            ' will not clear the clipboard again unless a copy happens afterwards.
            STS_GUIDE.Text = g_cnsDefaultGuide  ' ステータスバーメッセージを表示
            ' The panel stays hidden until the account has loaded, so the user never sees
            ' half-filled buttons.
            Panel1.Visible = True    ' フォーム全体を可視にする

            ' Moves focus back to this dialog after any message boxes and the status refresh.
            Activate()

            '----< " 初期処理完了 " >--------------------------------------------------
            g_objActiveForm = Me
            ' Done last, so the double-click guard counts the dialog as ready only once display
            ' has succeeded.
            g_objOmitDoubleClick.Shown = True
        End If
    End Sub


    '==============================================================================
    '   機能    :   キャンセルボタンクリック処理
    '   備考    :   
    '------------------------------------------------------------------------------
    '   機能説明
    '       
    '------------------------------------------------------------------------------
    '   パラメータ説明
    '       ByVal sender As System.Object   :
    '       ByVal e As System.EventArgs :
    '       
    '------------------------------------------------------------------------------
    '   戻り値
    '       
    '==============================================================================
    Private Sub BTN_CANCEL_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BTN_CANCEL.Click
        '----< " 初期処理前の場合は処理を中断する " >--------------------------------
        If Not g_blnEnabledODC Then Return

        ' The cancel button passes True to CheckDoubleClick, while every other handler passes
        ' False.
        Dim blnResult As Boolean = g_objOmitDoubleClick.CheckDoubleClick(True)
        ' A repeated click is ignored, so the form is not closed twice.
        If blnResult = True Then Return

        ' Closing goes through Form_FormClosing, which clears the clipboard if anything was
        ' copied.
        Me.Close()

    End Sub

    '==============================================================================
    '   機能    :   コピーボタンクリック処理
    '   備考    :   
    '------------------------------------------------------------------------------
    '   機能説明
    '       
    '------------------------------------------------------------------------------
    '   パラメータ説明
    '       ByVal sender As System.Object   :
    '       ByVal e As System.EventArgs :
    '       
    '------------------------------------------------------------------------------
    '   戻り値
    '       
    '==============================================================================
    Private Sub BTN_COPY_ID_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTN_COPY_PW.Click, BTN_COPY_ID1.Click, BTN_COPY_ID2.Click, BTN_COPY_ID3.Click
        '----< " 初期処理前の場合は処理を中断する " >--------------------------------
        If Not g_blnEnabledODC Then Return
        ' A rejected repeat click leaves the clipboard and the timer untouched.
        If g_objOmitDoubleClick.CheckDoubleClick(False) = True Then Exit Sub

        ' All four copy buttons share this handler, so the clicked button is found through sender.
        Dim btn As Button = DirectCast(sender, Button)
        ' The slot is taken from TabIndex, so the four copy buttons must have TabIndex 0 to 3 in
        ' the same order as g_tblButton. For example, the password button needs TabIndex 3 to
        ' reach the password slot.
        Dim ix As Integer = btn.TabIndex

        ' Clipboard.SetText throws on an empty string, so an empty slot clears the clipboard
        ' instead of copying.
        If String.IsNullOrEmpty(g_tblCopyText(ix)) Then Clipboard.Clear() Else Clipboard.SetText(g_tblCopyText(ix))
        ' State 2 on slot 3 is what later lets Timer1_Tick or the cancel button close the form.
        g_tblCopyStatus(ix) = 2

        ' Only the clicked button is highlighted; the other three return to the normal colour.
        Call GP_SetButtonBackColor(ix)

        ' For example, a button captioned "パスワードをコピー" gives the status text "パスワードをコピーしました。",
        ' which also differs from the default guide.
        STS_GUIDE.Text = btn.Text & "しました。"
        ' Makes the pending copy cancellable by hand before the timer fires.
        BTN_CANCEL_COPY.Visible = True

        ' Stopping and restarting means each new copy restarts the full countdown, not just the
        ' remainder.
        If Timer1.Enabled = True Then
            '---< " タイマー一旦停止 " >---
            Timer1.Stop()
        End If

        ' The interval is in milliseconds, so a setting of 30 seconds gives 30000. Timer.Interval
        ' rejects values below 1, so g_intClearCopySec must be at least 1.
        Timer1.Interval = g_intClearCopySec * 1000 'タイマー→設定秒数でクリア
        ' Timer1_Tick then clears the clipboard once, because GP_CancelCopy stops the timer.
        Timer1.Start()

    End Sub

    '==============================================================================
    '   機能    :   コピーモード解除ボタンクリック処理
    '   備考    :   
    '------------------------------------------------------------------------------
    '   機能説明
    '       
    '------------------------------------------------------------------------------
    '   パラメータ説明
    '       ByVal sender As System.Object   :
    '       ByVal e As System.EventArgs :
    '       
    '------------------------------------------------------------------------------
    '   戻り値
    '       
    '==============================================================================
    Private Sub BTN_CANCEL_COPY_Click(sender As Object, e As EventArgs) Handles BTN_CANCEL_COPY.Click
        '----< " 初期処理前の場合は処理を中断する " >--------------------------------
        If Not g_blnEnabledODC Then Return
        ' A rejected repeat click does nothing, so the form cannot be closed twice.
        If g_objOmitDoubleClick.CheckDoubleClick(False) = True Then Exit Sub

        ' Clears the clipboard and stops the timer before any close, so nothing copied is left
        ' behind.
        Call GP_CancelCopy()
        ' This close rule is the same one that Timer1_Tick uses.
        If g_objItem.ClosePwCopy AndAlso g_tblCopyStatus(3) = 2 Then
            ' The closing event clears the clipboard once more, because the status text is now the
            ' clear message.
            Me.Close()
        End If
    End Sub

    '==============================================================================
    '   機能    :   URLボタンクリック処理
    '   備考    :   
    '------------------------------------------------------------------------------
    '   機能説明
    '       
    '------------------------------------------------------------------------------
    '   パラメータ説明
    '       ByVal sender As System.Object   :
    '       ByVal e As System.EventArgs :
    '       
    '------------------------------------------------------------------------------
    '   戻り値
    '       
    '==============================================================================
    Private Sub BTN_GO_URL_Click(sender As Object, e As EventArgs) Handles BTN_GO_URL.Click
        '----< " 初期処理前の場合は処理を中断する " >--------------------------------
        If Not g_blnEnabledODC Then Return
        ' Only the first URL of the account is used.
        If g_objOmitDoubleClick.CheckDoubleClick(False) = True Then Exit Sub
        ' Url(0) is read without a Nothing check, so FP_GetAccountValue is expected to fill it
        ' with at least an empty string.
        Dim stURL As String = g_objItem.Url(0)

        '----< " 未登録の場合はエラー " >-------------------------------------------
        If stURL.Length = 0 Then
            ' The URL button is already hidden when Url(0) is empty, so this message guards a
            ' state that should not normally be reached.
            MessageBox2.DialogShow(Me,
                                "URLが登録されていません。" _
                               , "シンプルなパスワード管理ツール２" _
                               , MessageBoxButtons.OK _
                               , MessageBoxIcon.Asterisk _
                               , MessageBoxDefaultButton.Button1 _
                    )
            Exit Sub
        End If

        '----< " "http://" "https"を補完してから起動する " >-----------------------------------
        If Not stURL.ToLower.StartsWith("http://") AndAlso
            Not stURL.ToLower.StartsWith("https://") Then
            ' "http://"を補完
            stURL = "http://" & stURL
        End If

        Try
            ' The URL is started as a process, so the system opens it with its default handler.
            Process.Start(stURL)
        Catch ex As System.Exception
            ' Any launch failure is shown to the user rather than thrown, and the dialog stays
            ' open.
            MessageBox2.DialogShow(Me, ex.Message _
                               , "シンプルなパスワード管理ツール２" _
                               , MessageBoxButtons.OK _
                               , MessageBoxIcon.Stop _
                               , MessageBoxDefaultButton.Button1 _
                               )
        End Try

    End Sub

    '==============================================================================
    '   機能    :   Timer_Tickイベント
    '   備考    :   
    '------------------------------------------------------------------------------
    '   機能説明
    '       
    '------------------------------------------------------------------------------
    '   パラメータ説明
    '       ByVal sender As System.Object   :
    '       ByVal e As System.EventArgs :
    '       
    '------------------------------------------------------------------------------
    '   戻り値
    '       
    '==============================================================================
    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        ' The timer fires once per copy, because GP_CancelCopy stops it.
        Call GP_CancelCopy()
        ' The form closes by itself only if the account has ClosePwCopy set and its password was
        ' the thing copied.
        If g_objItem.ClosePwCopy AndAlso g_tblCopyStatus(3) = 2 Then
            ' Closing here also triggers FormClosing, which clears the clipboard again because the
            ' status text is no longer the default guide.
            Me.Close()
        End If
    End Sub

#End Region

#Region "関数"
    '==============================================================================
    '   機能    :   画面表示処理
    '   備考    :   
    '------------------------------------------------------------------------------
    '   機能説明
    '       
    '------------------------------------------------------------------------------
    '   パラメータ説明
    '       
    '------------------------------------------------------------------------------
    '   戻り値
    '       
    '==============================================================================
    Private Function FP_ShowForm() As Boolean
        ' FP_GetAccountValue fills this with the reason when it cannot read the account.
        Dim strErrmsg As String = String.Empty

        ' Reads the account selected through prpTourokuNo into g_objItem. If the property was
        ' never set, number 0 is used.
        If FP_GetAccountValue(g_intTourokuNo,
                              strErrmsg,
                               g_objItem _
                              ) = False Then

            ' The message box is owned by this form, and the False return makes Form_Shown close
            ' the dialog.
            MessageBox2.DialogShow(Me, strErrmsg _
                           , "シンプルなパスワード管理ツール２" _
                           , MessageBoxButtons.OK _
                           , MessageBoxIcon.Stop _
                           , MessageBoxDefaultButton.Button1 _
                           )


            ' The buttons are left as GP_ClearForm set them during Load.
            Return False
        End If

        ' Clears the text left from Load before refilling the slots.
        Call GP_ClearForm()

        With g_objItem
            LBL_TITLE.Text = .Title

            ' The title tooltip shows the URL only when one exists; setting Nothing removes any
            ' earlier tooltip.
            If .Url(0).Length <> 0 Then
                ToolTip1.SetToolTip(LBL_TITLE, .Url(0)) '----< " ツールチップ  " >-----------
            Else
                ToolTip1.SetToolTip(LBL_TITLE, Nothing) '----< " ツールチップ  " >-----------
            End If


            ' IDボタンへのコピー情報をセット
            Dim intIdButtonIx As Integer = -1
            ' Registered IDs are packed into the first buttons in order. For example, if ID 0 has
            ' AccSyu below 0 and IDs 1 and 2 are registered, buttons 0 and 1 get IDs 1 and 2 and
            ' button 2 is disabled.
            For ix As Integer = 0 To 2
                ' An AccSyu below 0 marks an ID slot with no registration.
                If .AccId(ix).AccSyu >= 0 Then    '登録があれば
                    intIdButtonIx += 1
                    g_tblCopyText(intIdButtonIx) = .AccId(ix).AccId

                    ' The caption adds a mnemonic from the button position, so the first filled
                    ' button gets "(&1)" and can be pressed with Alt+1.
                    g_tblButton(intIdButtonIx).Text = FP_IDsyuText(.AccId(ix).AccSyu) _
                                                     & "をコピー(&" & (intIdButtonIx + 1).ToString & ")"
                    ' GP_ClearForm does not re-enable buttons, so each filled button is enabled
                    ' here.
                    g_tblButton(intIdButtonIx).Enabled = True
                    ToolTip1.SetToolTip(g_tblButton(intIdButtonIx), .AccId(ix).AccId) '----< " ツールチップ  " >-----------
                    g_tblCopyStatus(intIdButtonIx) = 1
                End If
            Next

            ' Disables the ID buttons left unfilled. With no registered IDs, intIdButtonIx stays
            ' -1 and all three ID buttons are disabled.
            For ix As Integer = intIdButtonIx + 1 To g_cnsCopyButtomMax - 1
                g_tblButton(ix).Enabled = False
            Next

            ' PWボタンへのコピー情報をセット
            g_tblCopyText(g_cnsCopyButtomMax) = .Password(0)
            ' The password slot is always marked ready, even if the password is empty; in that
            ' case the copy handler clears the clipboard.
            g_tblCopyStatus(g_cnsCopyButtomMax) = 1

            ' The URL button is shown only when a URL exists, matching the empty-URL check in its
            ' click handler.
            BTN_GO_URL.Visible = (.Url(0).Length <> 0)
        End With

        ' Returning True tells Form_Shown to reveal the panel and mark the dialog ready.
        Return True
    End Function

    '==============================================================================
    '   機能    :   初期設定処理
    '   備考    :   
    '------------------------------------------------------------------------------
    '   機能説明
    '       
    '------------------------------------------------------------------------------
    '==============================================================================
    Private Sub GP_ClearForm()
        ' Resets only the three ID slots; the password button keeps its caption and its text slot.
        For ix As Integer = 0 To g_cnsCopyButtomMax - 1
            g_tblCopyText(ix) = String.Empty
            g_tblButton(ix).Text = String.Empty
            ToolTip1.SetToolTip(g_tblButton(ix), Nothing) '----< " ツールチップ  " >-----------
            g_tblCopyStatus(ix) = 0
        Next

        ' The password slot's status is reset separately, because the loop above stops before
        ' index 3.
        g_tblCopyStatus(g_cnsCopyButtomMax) = 0
    End Sub

    '==============================================================================
    '   機能    :   コピーボタン背景色の設定
    '   備考    :   
    '------------------------------------------------------------------------------
    '   機能説明
    '       
    '------------------------------------------------------------------------------
    '   パラメータ説明
    '       intButtonIx As Integer  :
    '       
    '------------------------------------------------------------------------------
    '   戻り値
    '       
    '==============================================================================
    Private Sub GP_SetButtonBackColor(ByVal intButtonIx As Integer)

        ' Goes through all four buttons, including the password button, so only the most recently
        ' copied one stays highlighted.
        For ix As Integer = 0 To g_tblButton.GetUpperBound(0)
            If ix = intButtonIx Then
                ' When the index matches no button, every button gets the normal colour.
                g_tblButton(ix).BackColor = g_ColorCoptButtonCopy
            Else
                g_tblButton(ix).BackColor = g_ColorCoptButtonNorm
            End If
        Next

    End Sub

    '==============================================================================
    '   機能    :   コピーモードのキャンセル
    '   備考    :   
    '------------------------------------------------------------------------------
    '   機能説明
    '       
    '------------------------------------------------------------------------------
    '   パラメータ説明
    '       
    '------------------------------------------------------------------------------
    '   戻り値
    '       
    '==============================================================================
    Private Sub GP_CancelCopy()
        ' Stops the timer first, so it cannot fire again after a manual cancel.
        If Timer1.Enabled = True Then
            '---< " タイマー一旦停止 " >---
            Timer1.Stop()
        End If
        ' Clipboard.Clear can throw when another process holds the clipboard; the Finally
        ' block still hides the cancel button, and the message tells whether the clear worked.
        Try
            ' Runs on every cancel, including the one in Form_Shown, so opening the dialog also
            ' clears the clipboard.
            Clipboard.Clear() ' クリップボードをクリア
            '----< " ステータスバーのメッセージを設定 " >-----------------------------------
            STS_GUIDE.Text = "クリップボードをクリアしました。(コピーモードのキャンセル)"
            '----< " コピーしたボタンの色を戻す " >-----------------------------------
            For Each btn As Button In g_tblButton
                ' The highlight is removed only when the clear succeeds; if it fails, the last
                ' copied button keeps its colour.
                btn.BackColor = g_ColorCoptButtonNorm
            Next
        Catch ex As Exception
            ' This text also differs from the default guide, so closing the form tries to clear
            ' the clipboard again.
            STS_GUIDE.Text = "クリップボードをクリアできませんでした。(" & ex.Message & ")"
        Finally
            ' Runs whether the clear succeeded or failed, so the cancel button never stays visible
            ' after a cancel.
            BTN_CANCEL_COPY.Visible = False
            '----< " すぐに表示更新するために呼び出し " >-----------------------------------
            StatusStrip1.Refresh() ' ステータスメッセージを既存のメッセージに更新                
            ' Lets the status strip repaint straight away, before Timer1_Tick or the cancel button
            ' may close the form, or before Form_Shown replaces the text.
            Application.DoEvents()
        End Try

    End Sub
#End Region

#Region "プロパティ"
    ''' <summary>
    ''' Must be set before the dialog is shown, because Form_Shown reads the number through
    ''' FP_ShowForm.
    ''' </summary>
    Friend WriteOnly Property prpTourokuNo() As Integer
        Set(value As Integer)
            g_intTourokuNo = value
        End Set
    End Property
#End Region

End Class
