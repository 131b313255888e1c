''' <summary>
''' Keeps the application resident as an invisible form with a notification-area icon, where a left
''' click or the context menu opens a modal mini list after a login check. The click and menu
''' handlers share one guard so that no second dialog opens: the double-click suppression object,
''' the enabled flag, and a switch that is set while the mini list is open. On closing, the form
''' records an exit mode that the caller reads through prpExitMode: 9 marks tray mode and 1 returns
''' to the normal screen. After the mini list closes, its own exit mode is adopted. prpFirstShow
''' must be set before the form is shown, because Shown reads it.
''' </summary>
Friend Class frmTaskTray

#Region " メンバー変数 "
    Private g_objMiniList As dlgMiniList = Nothing
    Private g_objOmitDoubleClick As clsOmitDoubleClick2
    Private g_blnEnabledODC As Boolean = False
    Private g_swShowMiniList As Boolean = False
    Private g_intExitMode As Integer = 9                    'MiniListの終了モード {1:タスクトレイモードに戻る / Else:通常画面を表示}
    Private g_blnFirstShow As Boolean = True                'Formが初めて表示される時 True:ミニリストを表示する,False:しない
#End Region

#Region " 初期処理・終了処理 "
    Friend Sub New()
        InitializeComponent()

        If Not Me.DesignMode Then
            ' Created only at run time, so the designer never builds the suppression object;
            ' Form_Shown and every guard dereference it.
            g_objOmitDoubleClick = New clsOmitDoubleClick2(Me, True, g_blnEnabledODC)
        End If
        Return
    End Sub

    Private Sub Form_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        My.Application.TargetForm = Me
        Return
    End Sub

    Private Sub Form_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        If (g_objMiniList Is Nothing) = False Then
            Try
                g_objMiniList.Dispose()
            Catch ex As Exception
                ' If Dispose throws, the reference is dropped so that a later GP_ShowMiniList
                ' builds a fresh dialog.
                g_objMiniList = Nothing
            End Try
        End If
        Return
    End Sub

    Private Sub Form_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Zero size and full transparency keep the form out of sight, so the tray icon is the only
        ' visible part.
        Me.Width = 0
        Me.Height = 0
        Me.Opacity = 0.0!
        Return
    End Sub

    Private Sub Form_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        ' Each showing starts from 9, so a close that sets no other mode is read as tray mode by
        ' prpExitMode.
        g_intExitMode = 9
        NotifyIcon1.Visible = True

        ' Despite the field's comment, the list opens at once only when prpFirstShow was set to
        ' False.
        If g_blnFirstShow = False Then
            Call GP_ShowMiniList()
        End If

        g_objOmitDoubleClick.Shown = True
        Return
    End Sub
#End Region

#Region " タスクトレイ・コンテキストメニュー・イベント "
    Private Sub CMS_OPEN_LIST_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMS_OPEN_LIST.Click
        ' All three conditions must hold, so a click is ignored while suppression is disabled,
        ' while a double click is detected, or while the mini list is already open.
        If (g_blnEnabledODC) AndAlso (g_objOmitDoubleClick.CheckDoubleClick(False) = False) AndAlso (g_swShowMiniList = False) Then
            Call GP_ShowMiniList()
        End If
        Return
    End Sub

    Private Sub CMS_QUIT_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMS_QUIT.Click

        If (g_blnEnabledODC) AndAlso (g_objOmitDoubleClick.CheckDoubleClick(False) = False) AndAlso (g_swShowMiniList = False) Then
            ' The notice is shown only when the saved setting was not already tray mode.
            If (g_blnStartTaskTrayModeSV = False) Then
                Dim sbMessage As String
                sbMessage = "タスクトレイモードで「閉じる」が選択されました。" + vbCrLf
                sbMessage += vbCrLf
                sbMessage += "次回起動時もタスクトレイモードとなり一覧画面は表示されません。" + vbCrLf
                sbMessage += "起動後の操作はタスクトレイの鍵アイコンで行なって下さい。"
                MessageBox2.DialogShow(Me, sbMessage, "シンプルなパスワード管理ツール２", MessageBoxButtons.OK, MessageBoxIcon.Asterisk, MessageBoxDefaultButton.Button1)
            End If
            g_intExitMode = 9
            Me.Close()
            NotifyIcon1.Visible = False
        End If
        Return
    End Sub

    Private Sub CMS_RETURN_NORMAL_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMS_RETURN_NORMAL.Click

        If (g_blnEnabledODC) AndAlso (g_objOmitDoubleClick.CheckDoubleClick(False) = False) AndAlso (g_swShowMiniList = False) Then
            If (FP_Login() = True) Then

                ' Mode 1 tells the caller to show the normal screen, and the tray-start flag is
                ' cleared.
                g_intExitMode = 1
                g_blnStartTaskTrayMode = False
                Me.Close()
                NotifyIcon1.Visible = False

            End If
        End If
        Return
    End Sub

    Private Sub NotifyIcon1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles NotifyIcon1.MouseDown
        If (g_blnEnabledODC) AndAlso (g_objOmitDoubleClick.CheckDoubleClick(False) = False) AndAlso (g_swShowMiniList = False) AndAlso
           (e.Button = System.Windows.Forms.MouseButtons.Left) Then

            Call GP_ShowMiniList()
        End If
        Return
    End Sub

    'Mini画面を表示する
    Private Sub GP_ShowMiniList()

        If FP_Login() = False Then
            Exit Sub
        End If

        Try
            ' The dialog instance is reused across openings and is created only on first use or
            ' after a failed Dispose.
            If (g_objMiniList Is Nothing) Then
                g_objMiniList = New dlgMiniList()
            End If
        Catch ex As Exception
            g_objMiniList = New dlgMiniList()
        End Try

        'Mini画面表示
        g_swShowMiniList = True

        ' The menu is closed, disabled and detached while the modal list runs, so a right click
        ' cannot reach the menu actions.
        ContextMenuStrip1.Close()
        ContextMenuStrip1.Enabled = False

        NotifyIcon1.ContextMenuStrip = Nothing

        With g_objMiniList
            .ShowDialog(Me)
            g_intExitMode = .prpExitMode
        End With

        g_swShowMiniList = False

        ContextMenuStrip1.Enabled = True

        NotifyIcon1.ContextMenuStrip = Me.ContextMenuStrip1

        'Mini画面で起動ボタンを押しても画面が消えないため追加
        Application.DoEvents()

        'Mini画面の終了モードがウィンドウ終了でない場合
        If g_intExitMode <> 2 Then
            If g_intExitMode = 1 Then
                g_blnStartTaskTrayMode = False
            End If
            NotifyIcon1.Visible = False
            Me.Close()
        End If

        Return
    End Sub

    'ログイン処理を行う
    Private Function FP_Login() As Boolean
        Dim blnRet As Boolean = False

        ' A login mode below 1 needs no password, and mode 1 skips the dialog once a first login
        ' has succeeded.
        If g_intLoginMode < 1 Then
            blnRet = True
        Else
            If (g_intLoginMode = 1) AndAlso (g_blnFirstLogined = True) Then      'ファイル起動
                blnRet = True
            Else
                Using frmLogon As New dlgLogon
                    With frmLogon
                        .ShowDialog()
                        blnRet = .prpLogined
                        If blnRet = False Then
                            ' A failed login closes the tray form, keeping whatever exit mode is
                            ' current.
                            Me.Close()
                        End If
                    End With
                End Using
            End If
        End If

        Return blnRet
    End Function
#End Region

#Region " パブリックプロパティ "
    Friend ReadOnly Property prpExitMode() As Integer
        Get
            ' Reading the property has a side effect: mode 9, set by Quit or left over from Shown,
            ' sets the tray-start flag to True.
            If g_intExitMode = 9 Then
                g_blnStartTaskTrayMode = True
            End If
            Return g_intExitMode
        End Get
    End Property

    Friend WriteOnly Property prpFirstShow() As Boolean
        Set(ByVal value As Boolean)
            g_blnFirstShow = value
        End Set
    End Property
#End Region

End Class
