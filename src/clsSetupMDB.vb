' Prepares the database file at startup: it picks between first-run creation, an existing folder,
' or an older-format file left beside the current one, then compares versions to start upgrade
' checks, may pull a newer copy from a cloud sync folder, and reads the options again. Setup
' drives the flow, and folder creation sets the shared folder, file name, connection string and
' base insert SQL, so it must run before any option read. Each failure path writes a message into
' g_strFatalErrMSG, exposed through prpFatalErrMSG, and returns False. OutputFromCloud does the
' reverse copy, pushing the local file to the sync folder.
Option Explicit On
Friend Class clsSetupMDB
    ''' <summary>
    ''' Holds the text of the last failure; within this class it is only ever overwritten, never
    ''' reset to empty.
    ''' </summary>
    Private g_strFatalErrMSG As String = ""

    ''' <summary>
    ''' Stops at the first failing step and returns False with the reason left in g_strFatalErrMSG;
    ''' blnVerUp becomes True once an upgrade check passes, and a True value skips the cloud import.
    ''' </summary>
    Friend Function Setup(ByRef blnVerUp As Boolean) As Boolean
        Dim strMsg As String = ""
        Dim strMDBVer As String = My.Settings.CurrentVersion       'データベースバージョン
        Dim strAppVer As String = FP_EditVersion()

        ' An empty database path means first run: a new folder and file are made and every option
        ' gets its default.
        If g_strDataBasePath.Length = 0 Then
            'フォルダがまだ設定されていない場合(初回起動)
            If Not FP_MakeMDB() Then Return False
            '全てのオプション設定を既定値で初期化
            If Not FP_ShowOption(g_objFormBase, True, False, False) Then Return False
        Else
            'フォルダが既に設定されている場合
            'MDBを収容するフォルダを作成
            If Not FP_MakeMDBFolder() Then Return False
            ' FP_MakeMDBFolder has just set g_strMDBFileName, so this tests for the current-format
            ' file in the configured folder.
            If Not IO.File.Exists(g_strMDBFileName) Then
                'MDBファイルがない場合
                If IO.File.Exists(IO.Path.Combine(g_strMDBFolder, "WinSimplePasswordManager.mdb")) Then
                    ' Only the older-format file is present, so the version is forced low and the
                    ' comparison below takes the upgrade branch whenever the application version
                    ' sorts above it.
                    strMDBVer = "000.009.000.000"
                Else
                    If Not FP_MakeMDB() Then Return False
                End If
            Else
                'オプション設定のMDBバージョンを取得
                If Not FP_GetOption(strMsg) Then
                    g_strFatalErrMSG = "設定値の読み出しに失敗しました。" + vbCrLf + strMsg
                    Return False
                End If
                ' Uses the version that FP_GetOption leaves in g_strMDBVersion.
                strMDBVer = g_strMDBVersion
            End If

            '開始時アプリケーションVer＞開始時MDBVer　→　古いMDBファイルを渡してきた可能性がある。
            If strAppVer > strMDBVer Then
                If Not FP_CheckAfterVerUp(strMDBVer, blnVerUp, strMsg) Then
                    g_strFatalErrMSG = strMsg
                    Return False
                Else
                    'バージョンアップ後にMDBファイルを「更新対象」にする
                    blnVerUp = True
                    ' The file is marked for a later update only after the upgrade check has
                    ' passed.
                    g_blnUpdateMDB = True
                End If
            Else
                'オプション設定のMDBバージョンが同じ場合
                If Not IO.File.Exists(g_strMDBFileName) Then
                    ' With no upgrade, the current-format file must exist; e.g. only the older
                    ' file present and an application version not above the forced value ends
                    ' here.
                    g_strFatalErrMSG = "MDB収容フォルダにMDBファイルが見つかりません。" + vbCrLf
                    g_strFatalErrMSG += "(" + g_strMDBFolder + ")"
                    Return False
                End If
            End If
        End If

        'クラウドフォルダへのコピーオプション時処理
        If g_intCloudSyncStyle >= 2 AndAlso g_strCloudSyncFolder.Length <> 0 AndAlso Not blnVerUp Then
            ' The cloud copy is pulled only when there was no upgrade, the sync style is 2 or
            ' higher and a folder is set; it may replace the local file.
            If Not FP_InputFromCloud() Then Return False
        End If

        ' Options are read again because the cloud import may have swapped the file; a stored
        ' version still below the application version runs the upgrade check once more.
        If Not FP_GetOption(strMsg) Then
            g_strFatalErrMSG = "設定値の読み出しに失敗しました。" + vbCrLf + strMsg
            Return False
        ElseIf g_strMDBVersion < strAppVer Then
            If Not FP_CheckAfterVerUp(g_strMDBVersion, blnVerUp, strMsg) Then
                g_strFatalErrMSG = strMsg
                Return False
            End If
        End If

        Return True
    End Function

    ''' <summary>
    ''' Copies the local file over the same-named file in the sync folder; strMsg is changed before
    ''' the copy so a caught exception reports which step failed.
    ''' </summary>
    Friend Function OutputFromCloud() As Boolean
        Dim strMsg As String = "クラウド同期フォルダが参照できません。"
        Dim strDest As String = IO.Path.Combine(g_strCloudSyncFolder, "WinSimplePasswordManager2.mdb")
        Try
            If Not IO.Directory.Exists(g_strCloudSyncFolder) Then
                g_strFatalErrMSG = "クラウド同期フォルダが見つかりません。" + vbCrLf
                g_strFatalErrMSG += "(" + g_strCloudSyncFolder + ")"
                Return False
            End If

            strMsg = "クラウド同期フォルダへのコピーに失敗しました。"
            IO.File.Copy(g_strMDBFileName, strDest, True)

        Catch ex As Exception
            g_strFatalErrMSG = strMsg + vbCrLf + ex.Message + vbCrLf
            g_strFatalErrMSG += "(" + g_strCloudSyncFolder + ")"
            Return False
        End Try
        Return True
    End Function

    ''' <summary>
    ''' Makes sure the folder exists, leaves an existing file untouched, and otherwise has
    ''' clsMakeNewMdb create one, saving the folder name to settings only after creation succeeds.
    ''' </summary>
    Private Function FP_MakeMDB() As Boolean
        Dim strMsg As String = "MDBファイルの作成でエラーが発生しました。"

        If Not FP_MakeMDBFolder() Then Return False

        Try
            If IO.File.Exists(g_strMDBFileName) Then
                Return True
            End If
        Catch ex As Exception
            g_strFatalErrMSG = strMsg + vbCrLf
            g_strFatalErrMSG += g_strMDBFileName + vbCrLf
            g_strFatalErrMSG += ex.Message
            Return False
        End Try

        Dim objMakeMdb As New clsMakeNewMdb
        If objMakeMdb.MakeMdb(g_strMDBFolder) Then
            With My.Settings
                ' Once saved, later starts take the existing-folder branch of Setup.
                .DatabasePath = g_strDataBasePath
                .Save()
            End With
            Return True
        End If
        g_strFatalErrMSG = objMakeMdb.prpFatalErrMSG
        Return False
    End Function

    Private Function FP_MakeMDBFolder() As Boolean
        'MDBを収容するフォルダを作成
        Dim strMsg As String = "サブフォルダの作成でエラーが発生しました。"
        ' The base folder sits under the user's roaming application data.
        Dim strBaseFolder As String = IO.Path.Combine( _
            Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), _
            "WinSimplePasswordManager")
        Try
            If Not IO.Directory.Exists(strBaseFolder) Then
                IO.Directory.CreateDirectory(strBaseFolder)
            End If
        Catch ex As Exception
            g_strFatalErrMSG = strMsg + vbCrLf
            g_strFatalErrMSG += strBaseFolder + vbCrLf
            g_strFatalErrMSG += ex.Message
            Return False
        End Try

        ' When no folder name is stored yet, one is generated with FP_MAKE_PASSWORD; it stays only
        ' in memory until FP_MakeMDB saves it.
        If g_strDataBasePath.Length = 0 Then
            g_strDataBasePath = FP_MAKE_PASSWORD(16, 16, FLG_CharClassID.All, String.Empty)
        End If

        Dim strFolder As String = IO.Path.Combine(strBaseFolder, g_strDataBasePath)
        Try
            If Not IO.Directory.Exists(strFolder) Then
                IO.Directory.CreateDirectory(strFolder)
            End If
            ' The shared folder and file globals are set only after the folder exists, and the
            ' connection string and SQL are then rebuilt for that file.
            g_strMDBFolder = strFolder
            g_strMDBFileName = IO.Path.Combine(g_strMDBFolder, "WinSimplePasswordManager2.mdb")
            GP_GetConnectionString()
            Return True
        Catch ex As Exception
            g_strFatalErrMSG = strMsg + vbCrLf
            g_strFatalErrMSG += strFolder + vbCrLf
            g_strFatalErrMSG += ex.Message
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Replaces the local file with the sync-folder copy only when the copy has a later write time;
    ''' an equal or older copy is left alone and counts as success.
    ''' </summary>
    Private Function FP_InputFromCloud() As Boolean
        Dim strMsg As String = "クラウド同期フォルダが参照できません。"
        Dim strSrc As String = IO.Path.Combine(g_strCloudSyncFolder, "WinSimplePasswordManager2.mdb")
        Try
            If Not IO.Directory.Exists(g_strCloudSyncFolder) Then
                g_strFatalErrMSG = "クラウド同期フォルダが見つかりません。" + vbCrLf
                g_strFatalErrMSG += "(" + g_strCloudSyncFolder + ")"
                Return False
            End If

            If Not IO.File.Exists(strSrc) Then
                g_strFatalErrMSG = "クラウド同期フォルダに対象ファイルが見つかりません。" + vbCrLf
                g_strFatalErrMSG += "　フォルダ：" + g_strCloudSyncFolder + vbCrLf
                g_strFatalErrMSG += "　ファイル：WinSimplePasswordManager2.mdb"
                Return False
            End If

            Dim fiMdb As New IO.FileInfo(g_strMDBFileName)
            Dim fiSrc As New IO.FileInfo(strSrc)

            ' e.g. remote written at 10:05 and local at 10:00 brings up the prompt; remote 10:00
            ' against local 10:05 goes straight to success.
            If fiSrc.LastWriteTime > fiMdb.LastWriteTime Then
                Dim dlgResult As DialogResult
                Dim strMsg2 As String
                strMsg2 = "クラウド同期フォルダに新しいデータファイルが見つかりました。" + vbCrLf
                strMsg2 += "クラウド同期フォルダの「同期」が完了しているか確認して下さい。" + vbCrLf
                strMsg2 += "コピーする前に現在のデータファイルをバックアップしますか？" + vbCrLf + vbCrLf
                strMsg2 += "「はい」を選択すると現在状態をバックアップします。" + vbCrLf
                strMsg2 += "「いいえ」を選択するとバックアップせずにクラウド側から復旧します。" + vbCrLf
                strMsg2 += "キャンセルすると同期は行なわれません。"
                dlgResult = MessageBox2.DialogShow(strMsg2, _
                    "シンプルなパスワード管理ツール２", _
                    MessageBoxButtons.YesNoCancel, MessageBoxIcon.Information, _
                    MessageBoxDefaultButton.Button1)
                ' Yes backs up first and aborts if the backup fails, No falls through to the copy,
                ' and Cancel returns success without copying, so startup goes on with the local
                ' file.
                Select Case dlgResult
                    Case DialogResult.Yes
                        If Not FP_MDB_BackUp(g_objFormBase) Then Return False
                    Case DialogResult.No
                    Case DialogResult.Cancel
                        Return True
                End Select

                strMsg = "クラウド同期フォルダからのコピーに失敗しました。"
                IO.File.Copy(strSrc, g_strMDBFileName, True)
            End If

        Catch ex As Exception
            g_strFatalErrMSG = strMsg + vbCrLf + ex.Message + vbCrLf
            g_strFatalErrMSG += "(" + g_strCloudSyncFolder + ")"
            Return False
        End Try
        Return True
    End Function

    ''' <summary>
    ''' Points the shared OleDb helper at the current file and rebuilds the base insert statement
    ''' for each table, so any change of file name must pass through here before SQL runs.
    ''' </summary>
    Private Sub GP_GetConnectionString()
        g_objClsOleDbIo.EditAdoConnectString(g_strMDBFileName, "DB_PASSWORD_PLACEHOLDER")

        'SQL関数初期化
        g_strSQL_BaseIA = FP_SqlInsertCommon("[ACCOUNT2]", g_tblFld_ACCOUNT2, True, False, False)
        g_strSQL_BaseIP = FP_SqlInsertCommon("[PARAM2]", g_tblFld_PARAM2, True, False, False)
        g_strSQL_BaseII = FP_SqlInsertCommon("[IDX_JENRE2]", g_tblFld_IDX_JENRE2, True, False, False)
        g_strSQL_BaseIH = FP_SqlInsertCommon("[HISTORY2]", g_tblFld_HISTORY2, True, False, False)
        g_strSQL_BaseIMJ = FP_SqlInsertCommon("[MST_JENRE2]", g_tblFld_MST_JENRE2, True, False, False)
        g_strSQL_BaseIMI = FP_SqlInsertCommon("[MST_ID_SYU2]", g_tblFld_MST_ID_SYU2, True, False, False)
        g_strSQL_BaseIDP = FP_SqlInsertCommon("[DUP_PASS_INFO]", _
                                              g_tblFld_DUP_PASS_INFO, True, False, False)
    End Sub

    ''' <summary>
    ''' Gives the caller the message from the last failing call so it can be displayed.
    ''' </summary>
    Friend ReadOnly Property prpFatalErrMSG() As String
        Get
            Return g_strFatalErrMSG
        End Get
    End Property
End Class
