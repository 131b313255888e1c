''' <summary>
''' 起動フォーム(表示しない)。設定の読込み、データベースの準備、起動時ログインの後、
''' 一覧画面とタスクトレイモードを終了モードに従って切り替え、終了時に設定を保存する。
''' </summary>
Friend Class frmBaseForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Caption used for this hidden form and for every error box it shows.
    ''' </summary>
    Private Const g_cnsTitle As String = "シンプルなパスワード管理ツール２"

    Public Sub New()
        Me.Text = g_cnsTitle
        Me.ShowInTaskbar = False
    End Sub

    ''' <summary>表示はしない。ハンドルだけ作り、メッセージループ上で処理を始める。</summary>
    Protected Overrides Sub SetVisibleCore(ByVal value As Boolean)
        If Not Me.IsHandleCreated Then
            ' BeginInvoke needs a window handle, so it is created here; the IsHandleCreated check
            ' queues the startup only once however often visibility is set.
            Me.CreateHandle()
            ' Queuing GP_Run makes it start after the message loop is running, rather than during
            ' the form's setup.
            Me.BeginInvoke(New MethodInvoker(Sub()
                                                 Try
                                                     GP_Run()
                                                 Catch ex As Exception
                                                     'Mono の BeginInvoke は例外を捨てるので、エラー報告(UnhandledException)へ渡す
                                                     Application.OnThreadException(ex)
                                                 End Try
                                                 ' The form closes after GP_Run ends, whether
                                                 ' normally or through an exception, which ends the
                                                 ' startup form's message loop.
                                                 Me.Close()
                                             End Sub))
        End If
        ' Always passes False, so this form is never shown whatever value was requested.
        MyBase.SetVisibleCore(False)
    End Sub

    Private Sub GP_Run()
        'エラー報告の画面のオーナー。設定の読込みで起きるエラーより前に設定する
        My.Application.TargetForm = Me
        'My.Settings にのみ保存される値
        With My.Settings
            g_strDataBasePath = .DatabasePath
            g_strBackUpPath = .BackupPath
            g_strCloudSyncFolder = .CloudSyncFolder
            g_intCloudSyncStyle = .CloudSyncStyle
            g_blnStartTaskTrayMode = .StartTaskTrayMode
            g_intLastJenreId = .LastJenreId
            '未実施(1900/01/01)は Mono では空で保存され、Date.MinValue で読み込まれる
            g_dteLastBackupDate = If(.LastBackupDate = Date.MinValue, #1/1/1900#, .LastBackupDate)
            g_intUnBackupUpdateCnt = .UnBackupUpdateCnt
        End With
        ' Keeps the tray-mode setting as it was at startup alongside the working copy.
        g_blnStartTaskTrayModeSV = g_blnStartTaskTrayMode
        g_objFormBase = Me

        Dim blnVerUp As Boolean = False
        ' objSetup is kept for the cloud export after the window loop.
        Dim objSetup As New clsSetupMDB
        ' If setup fails, the fatal message is shown and GP_Run returns without opening any window
        ' or writing settings back.
        If Not objSetup.Setup(blnVerUp) Then
            MessageBox2.DialogShow(Me, objSetup.prpFatalErrMSG, g_cnsTitle, MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
            Exit Sub
        End If
        ' The version is recorded only after the database setup succeeds.
        My.Settings.CurrentVersion = FP_EditVersion()

        '起動時のログイン(タスクトレイモードではミニリストを開く時に行う)
        If (g_intLoginMode = 1 OrElse g_intLoginMode = 3) AndAlso Not g_blnStartTaskTrayMode Then
            Using objLogon As New dlgLogon
                objLogon.ShowDialog(Me)
                ' A logon that does not succeed ends the run before any window opens, and no
                ' settings are written back.
                If Not objLogon.prpLogined Then Exit Sub
            End Using
        End If

        '一覧画面(終了モード 2:タスクトレイへ)とタスクトレイ(1:一覧へ)の切替え。9 で終了
        Dim blnTray As Boolean = g_blnStartTaskTrayMode
        Dim blnFirstShow As Boolean = True
        ' Example: starting in list mode, a list exit code of 2 switches to the tray and a tray
        ' exit code of 1 switches back; any other code ends the loop, and blnFirstShow turns False
        ' once the list has closed with 2.
        Do
            If blnTray Then
                Using frmTray As New frmTaskTray
                    frmTray.prpFirstShow = blnFirstShow
                    frmTray.ShowDialog()
                    If frmTray.prpExitMode <> 1 Then Exit Do
                End Using
            Else
                Using frmList As New frmListForm
                    frmList.prpShowInTaskbar = True
                    frmList.ShowDialog()
                    If frmList.prpExitMode <> 2 Then Exit Do
                End Using
                blnFirstShow = False
            End If
            blnTray = Not blnTray
        Loop

        '更新があった場合はクラウド同期フォルダへ出力する
        If g_blnUpdateMDB Then
            If (g_intCloudSyncStyle = 1 OrElse g_intCloudSyncStyle = 3) AndAlso g_strCloudSyncFolder.Length <> 0 Then
                If Not objSetup.OutputFromCloud() Then
                    MessageBox2.DialogShow(Me, objSetup.prpFatalErrMSG, g_cnsTitle, MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
                End If
            End If
        End If

        ' Only the values that may change at run time are written back; DatabasePath is read above
        ' but not written here.
        With My.Settings
            .BackupPath = g_strBackUpPath
            .CloudSyncFolder = g_strCloudSyncFolder
            .CloudSyncStyle = g_intCloudSyncStyle
            .StartTaskTrayMode = g_blnStartTaskTrayMode
            .LastJenreId = g_intLastJenreId
            .LastBackupDate = g_dteLastBackupDate
            .UnBackupUpdateCnt = g_intUnBackupUpdateCnt
        End With
    End Sub

End Class
