''' <summary>
''' 画面から行う仕事：ログイン、コピー、削除と取消、履歴、検索、オプション保存、テキスト出力、
''' 一覧とタスクトレイの切替え、クラウド同期、リストア。画面はプログラムと同じ形で開いて操作する。
''' </summary>
Public Class JobTest

    <Fact>
    Public Sub Logon_AcceptsTheSavedPasswordAndRefusesAnother()
        FP_SetupNewDatabase()
        ' Login mode 3 is stored with the encoded password, and FP_GetOption loads both into the
        ' globals that dlgLogon checks.
        Assert.True(g_objClsOleDbIo.ExecuteSQL1OLE("UPDATE [PARAM2] SET [SYS_PW_MODE]=3,[SYS_PASSWORD]='" & FP_GetEncordedString("s3cret") & "';"))
        Assert.True(FP_GetOption(""))
        For Each strPass As String In {"wrong", "s3cret"}
            Using dlg As New dlgLogon
                GP_ShowDialog(Sub() dlg.ShowDialog(),
                              Function()
                                  dlg.TXT_PASS.Text = strPass
                                  dlg.BTN_OK.PerformClick()
                                  Return True
                              End Function,
                              FP_CloseStep(dlg))
                Assert.Equal(strPass = "s3cret", dlg.prpLogined)
                ' A wrong password leaves prpLogined False and shows one message. The right
                ' password logs in and shows none, which also shows that g_lstDialogText starts
                ' empty for each shown dialog.
                Assert.Equal(If(strPass = "s3cret", 0, 1), g_lstDialogText.Count)
            End Using
        Next
        ' These globals outlive the test, so they go back to the no-login values that a new
        ' database loads.
        g_intLoginMode = 0 : g_strLoginPassword = ""
    End Sub

    <Fact>
    Public Sub OptionSaved_ReachesParam2CountsAsUpdateAndListsReusedPasswordsAsTheList()
        FP_SetupNewDatabase()
        Dim objLocal As g_typAccount2 = FP_NewItem(3, "same")
        objLocal.LocalAccount = True
        ' Three entries share 'same', one of them a local account, so the duplicate grid must
        ' count 3.
        GP_AddAccounts(FP_NewItem(1, "same"), FP_NewItem(2, "same"), objLocal)
        g_strBackUpPath = FP_SubFolder("backup")
        ' Genre 0 is marked with state 9 before the options load, and the dialog step below clears
        ' its delete mark.
        Assert.True(g_objClsOleDbIo.ExecuteSQL1OLE("UPDATE [MST_JENRE2] SET [TOUROKU_KBN]=9 WHERE [JENRE_NO]=0;"))
        Assert.True(FP_GetOption(""))
        ' Cleared so that the later assertion shows the save set it.
        g_blnUpdateMDB = False
        Dim strSightNaiyou As String = g_tblSightNaiyou(0)
        Dim blnResetJenre, blnResetList As Boolean
        Dim blnSaved As Boolean
        GP_ShowDialog(Sub() blnSaved = FP_ShowOption(Nothing, False, blnResetJenre, blnResetList),
                      Function()
                          Dim dlg As dlgOption = FP_OpenForm(Of dlgOption)()
                          '一覧が色を付ける使い回し(3件以上、ローカルアカウントも数える)と同じ
                          Assert.Equal(1, dlg.DGV_DupPassword.Rows.Count)
                          Assert.Equal("3", dlg.DGV_DupPassword.Rows(0).Cells(2).Value)
                          dlg.TXT_EMAIL.Text = "new@example.com"
                          dlg.TXT_SIGHT_NAIYOU0.Text = "見出し①"
                          '削除済みの分類の削除を外す
                          dlg.DGV_JENRE.Rows.Cast(Of DataGridViewRow).Single(Function(r) Equals(r.Cells(1).Value, 0)).Cells(0).Value = False
                          dlg.BTN_OK.PerformClick()
                          Return True
                      End Function)
        Assert.True(blnSaved, String.Join(vbLf, g_lstDialogText))
        Assert.True(g_blnUpdateMDB)
        Assert.True(blnResetList)
        g_strMainMailAddr = ""
        ' The address is blanked and the options reloaded, so the checked values come from the
        ' database rather than from memory.
        Assert.True(FP_GetOption(""))
        Assert.Equal("new@example.com", g_strMainMailAddr)
        Assert.Equal("見出し①", g_tblSightNaiyou(0))
        Assert.False(g_tblJenre.Single(Function(j) j.ID = 0).Deleted)
        '新しいデータベースの既定値になるので戻す
        g_strMainMailAddr = "" : g_tblSightNaiyou(0) = strSightNaiyou
    End Sub

    <Fact>
    Public Sub CopyPassword_PutsIdAndPasswordOnTheClipboardAndClearsItLater()
        FP_SetupNewDatabase()
        GP_AddAccounts(FP_NewItem(1, "pw#1"))
        Dim intClearCopySec As Integer = g_intClearCopySec
        ' A one-second clear time lets the timed clipboard clear happen while the dialog is still
        ' open. The saved value is put back afterwards.
        g_intClearCopySec = 1
        Dim lstClip As New List(Of String)
        Dim blnMemoMultiline As Boolean
        Using dlg As New dlgCopyPassword
            dlg.prpTourokuNo = 1
            GP_ShowDialog(Sub() dlg.ShowDialog(),
                          Function()
                              'マスクは1行の欄でだけ効く
                              blnMemoMultiline = dlg.TXT_MEMO.Multiline
                              ' Each copy button's result is read straight from the clipboard:
                              ' first ID①, then the password.
                              dlg.BTN_COPY_ID1.PerformClick()
                              lstClip.Add(Clipboard.GetText())
                              Return True
                          End Function,
                          Function()
                              dlg.BTN_COPY_PASS.PerformClick()
                              lstClip.Add(Clipboard.GetText())
                              Return True
                          End Function,
                          Function() Clipboard.GetText() = "",
                          FP_CloseStep(dlg))
        End Using
        ' The step that returns True only once the clipboard is empty has passed by here, so the
        ' clear has run.
        g_intClearCopySec = intClearCopySec
        Assert.Equal({"bob", "pw#1"}, lstClip)
        Assert.False(blnMemoMultiline)
    End Sub

    ''' <summary>登録画面をアカウント詳細からの変更と同じ形で開き、削除(取消)を選ぶ。</summary>
    Private Sub GP_DeleteFromEntryForm(ByVal intTourokuNo As Integer)
        Dim objItem As g_typAccount2 = Nothing
        Assert.True(FP_GetAccountValue(intTourokuNo, "", objItem))
        Using dlg As New dlgEntryPassword
            ' UPDATE_MODE with the entry number and the item read by FP_GetAccountValue opens the
            ' form as an edit does. MNU_DELETE then toggles the entry between deleted and
            ' restored.
            dlg.prpEntryMode = ENM_WinMode.UPDATE_MODE
            dlg.prpTourokuNo = intTourokuNo
            dlg.prpItem = objItem
            GP_ShowDialog(Sub() dlg.ShowDialog(),
                          FP_Click(dlg.MNU_DELETE))
        End Using
    End Sub

    <Fact>
    Public Sub DeleteAndRestore_SetKbnAndReusedCount()
        FP_SetupNewDatabase()
        GP_AddAccounts(FP_NewItem(1, "same"), FP_NewItem(2, "same"), FP_NewItem(3, "same"))
        ' The implicit join on the encoded password returns entry 2's state and its
        ' shared-password count in one row.
        Dim strSQL As String = "SELECT A.[TOUROKU_KBN],D.[DUP_KENSU] FROM [ACCOUNT2] AS A,[DUP_PASS_INFO] AS D WHERE A.[ENTRY_NO]=2 AND D.[PASSWORD_ENC]=A.[PASSWORD];"
        Dim dtb As DataTable = Nothing
        ' The first call deletes the entry, giving state 9 and lowering the count from 3 to 2. The
        ' second call restores it, giving state 2 and raising the count back to 3.
        For Each tblExpect() As Integer In {({9, 2}), ({2, 3})}
            GP_DeleteFromEntryForm(2)
            Assert.True(g_objClsOleDbIo.GetDataTableOLE(strSQL, dtb), g_objClsOleDbIo.prpFatalErrMSG)
            Assert.Equal(tblExpect, {CInt(dtb.Rows(0).Item(0)), CInt(dtb.Rows(0).Item(1))})
        Next
    End Sub

    <Fact>
    Public Sub EditEntry_ChangingOnlyTheMemoKeepsTheNextChangeDate()
        FP_SetupNewDatabase()
        Dim objItem As g_typAccount2 = FP_NewItem(1, "pw")
        ' Interval code 3 with NextChange one month ahead. Only the memo is edited, and the stored
        ' NextChange must keep that date.
        objItem.PwInterval = 3
        objItem.NextChange = FP_SumNextChgDate(Today, 3)
        GP_AddAccounts(objItem)
        Assert.True(FP_GetAccountValue(1, "", objItem))
        Using dlg As New dlgEntryPassword
            dlg.prpEntryMode = ENM_WinMode.UPDATE_MODE
            dlg.prpTourokuNo = 1
            dlg.prpItem = objItem
            GP_ShowDialog(Sub() dlg.ShowDialog(),
                          Function()
                              dlg.TXT_MEMO.Text = "memo only"
                              dlg.BTN_OK.PerformClick()
                              Return True
                          End Function)
        End Using
        Dim objRead As g_typAccount2 = Nothing
        Assert.True(FP_GetAccountValue(1, "", objRead))
        Assert.Equal("memo only", objRead.Memo)
        Assert.Equal(FP_SumNextChgDate(Today, 3), objRead.NextChange)
    End Sub

    <Fact>
    Public Sub History_ListsEarlierPasswordsDecodedNewestFirst()
        FP_SetupNewDatabase()
        Dim objItem As g_typAccount2 = FP_NewItem(1, "first")
        GP_AddAccounts(objItem)
        Dim tblSQL(-1) As String
        For Each strPass As String In {"second", "third"}
            objItem.Password(0) = strPass
            ' The timestamps are one and two minutes ahead, so each is a distinct key later than
            ' the history row written at insert time. Both statements collect in tblSQL and run as
            ' one batch.
            GP_UpdateHistorySQL(1, "#" & Now.AddMinutes(If(strPass = "second", 1, 2)).ToString("yyyy-MM-dd HH:mm:ss") & "#", objItem, tblSQL)
        Next
        Assert.True(g_objClsOleDbIo.ExecuteSQL2OLE(tblSQL), g_objClsOleDbIo.prpFatalErrMSG)
        Dim lstPass As New List(Of String)
        Using dlg As New dlgShowHistory
            dlg.prpTourokuNo = 1
            GP_ShowDialog(Sub() dlg.ShowDialog(),
                          Function()
                              ' Column 4 holds the decoded password, and the rows come newest
                              ' first, so the inserted 'first' is last.
                              lstPass.AddRange(dlg.DGV_ICHIRAN.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells(4).Value)))
                              dlg.Close()
                              Return True
                          End Function)
        End Using
        Assert.Equal({"third", "second", "first"}, lstPass)
    End Sub

    <Fact>
    Public Sub Search_NarrowsTheListToMatchingTitles()
        FP_SetupNewDatabase()
        Dim tblItem() As g_typAccount2 = {FP_NewItem(1, "a"), FP_NewItem(2, "b"), FP_NewItem(3, "c")}
        tblItem(0).Title = "Alpha" : tblItem(1).Title = "Beta" : tblItem(2).Title = "Alphabet"
        GP_AddAccounts(tblItem)
        Dim lstTitle As New List(Of String)
        Using frm As New frmListForm
            GP_ShowDialog(Sub() frm.ShowDialog(),
                          Function() frm.DGV_ICHIRAN.Rows.Count = 3,
                          FP_Click(frm.MNU_KENSAKU),
                          Function()
                              ' The first step waits for all three rows. MNU_KENSAKU then opens
                              ' dlgSearchForm, which is looked up among the open forms.
                              Dim dlg As dlgSearchForm = FP_OpenForm(Of dlgSearchForm)()
                              ' Item 0 with condition 2 and 'Alp' keeps Alpha and Alphabet and
                              ' drops Beta.
                              dlg.CBO_KOUMOKU.SelectedIndex = 0
                              dlg.CBO_JOKEN.SelectedIndex = 2
                              dlg.TXT_NAIYOU.Text = "Alp"
                              dlg.BTN_OK.PerformClick()
                              Return True
                          End Function,
                          Function()
                              lstTitle.AddRange(frm.DGV_ICHIRAN.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells(1).Value)))
                              frm.Close()
                              Return True
                          End Function)
        End Using
        ' Cleared before the assertion so that a failure does not carry the search flag into later
        ' tests.
        g_blnUseSearch = False
        Assert.Equal({"Alpha", "Alphabet"}, lstTitle)
    End Sub

    <Fact>
    Public Sub TextExport_WritesTheChosenFieldsInTheChosenOrder()
        FP_SetupNewDatabase()
        GP_AddAccounts(FP_NewItem(1, "pw1"), FP_NewItem(2, "pw2"))
        Dim strFile As String = IO.Path.Combine(g_strMDBFolder, "export.txt")
        ' An empty saved sequence starts the field grid in its default order.
        My.Settings.TextExportSeq = ""
        Using dlg As New dlgExportText
            GP_ShowDialog(Sub() dlg.ShowDialog(),
                          Function()
                              dlg.CCN_FILENAME.FileName = strFile
                              dlg.OPT_CHARACTER2.Checked = True
                              '必須(№・タイトル・ID①・パスワード)と分類だけを選び、タイトルを3回上げて先頭へ
                              For Each row As DataGridViewRow In dlg.DGV_KOMOKU.Rows
                                  ' Rows 0 and 1 and every indispensable field are ticked. The
                                  ' expected file shows these to be №, 分類, タイトル, ID① and パスワード.
                                  row.Cells(0).Value = row.Index <= 1 OrElse g_tblInfoTable2(row.Index).Indispensable
                              Next
                              ' Selecting row 3, タイトル, and pressing BTN_UP three times moves it
                              ' from index 3 to 0. The header then reads タイトル, №, 分類, ID①, パスワード.
                              dlg.DGV_KOMOKU.CurrentCell = dlg.DGV_KOMOKU.Rows(3).Cells(1)
                              Return True
                          End Function,
                          FP_Click(dlg.BTN_UP), FP_Click(dlg.BTN_UP), FP_Click(dlg.BTN_UP),
                          FP_Click(dlg.BTN_OK),
                          FP_CloseStep(dlg))
        End Using
        Dim strJenre As String = FP_GetJenreText(4, 9999)
        ' One tab-separated header line comes first, then one line per entry in entry order, with
        ' the genre text from FP_GetJenreText(4, 9999).
        Assert.Equal({"タイトル" & vbTab & "№" & vbTab & "分類" & vbTab & "ID①" & vbTab & "パスワード",
                      "Site1" & vbTab & "1" & vbTab & strJenre & vbTab & "bob" & vbTab & "pw1",
                      "Site2" & vbTab & "2" & vbTab & strJenre & vbTab & "bob" & vbTab & "pw2"}, IO.File.ReadAllLines(strFile))
    End Sub

    <Fact>
    Public Sub ListAndTray_ExitModesSwitchAndTrayCloseStartsInTrayNextTime()
        FP_SetupNewDatabase()
        GP_AddAccounts(FP_NewItem(1, "pw"))
        Using frm As New frmListForm
            GP_ShowDialog(Sub() frm.ShowDialog(),
                          Function() frm.DGV_ICHIRAN.Rows.Count = 1,
                          FP_Click(frm.MNU_TASKTRAY))
            ' The tray menu closes the list with exit mode 2.
            Assert.Equal(2, frm.prpExitMode)
        End Using
        g_blnStartTaskTrayMode = True
        g_blnStartTaskTrayModeSV = False
        ' Returning to normal clears g_blnStartTaskTrayMode and exits with 1. Quitting sets it
        ' again and exits with 9.
        For Each strMenu As String In {"CMS_RETURN_NORMAL", "CMS_QUIT"}
            Using frm As New frmTaskTray
                GP_ShowDialog(Sub() frm.ShowDialog(),
                              FP_Click(frm.ContextMenuStrip1.Items(strMenu)))
                Assert.Equal(If(strMenu = "CMS_QUIT", 9, 1), frm.prpExitMode)
                Assert.Equal(strMenu = "CMS_QUIT", g_blnStartTaskTrayMode)
            End Using
        Next
        ' g_lstDialogText holds only the last pass's texts, so this message comes from quitting
        ' from the tray.
        Assert.Contains(g_lstDialogText, Function(s) s.Contains("次回起動時もタスクトレイモード"))
    End Sub

    <Fact>
    Public Sub CloudFolder_CopiesOutAndANewerCloudCopyComesIn()
        FP_SetupNewDatabase()
        GP_AddAccounts(FP_NewItem(1, "pw"))
        g_strCloudSyncFolder = FP_SubFolder("cloud")
        ' Sync style 3 with a new cloud folder. OutputFromCloud copies the database there under
        ' its own file name.
        g_intCloudSyncStyle = 3
        Dim objSetup As New clsSetupMDB
        Assert.True(objSetup.OutputFromCloud(), objSetup.prpFatalErrMSG)
        Dim strCloud As String = IO.Path.Combine(g_strCloudSyncFolder, "WinSimplePasswordManager2.mdb")
        ' Emptying ACCOUNT2 locally and making the cloud copy a minute newer sets up the case
        ' where Setup brings the cloud copy in.
        Assert.True(g_objClsOleDbIo.ExecuteSQL1OLE("DELETE FROM [ACCOUNT2];"))
        IO.File.SetLastWriteTime(strCloud, Now.AddMinutes(1))
        Using tmr = FP_AnswerDialogs("いいえ")
            ' The prompt is answered 'いいえ'. Entry 1 being readable afterwards shows that the newer
            ' cloud file replaced the emptied local one.
            Assert.True(objSetup.Setup(False), objSetup.prpFatalErrMSG)
        End Using
        g_intCloudSyncStyle = 0
        Dim objRead As g_typAccount2 = Nothing
        Assert.True(FP_GetAccountValue(1, "", objRead))
    End Sub

    <Fact>
    Public Sub Restore_TakesABackupAndRefusesAnotherFile()
        FP_SetupNewDatabase()
        GP_AddAccounts(FP_NewItem(1, "pw1"))
        g_strBackUpPath = FP_SubFolder("backup")
        Using tmr = FP_AnswerDialogs("OK")
            Assert.True(FP_MDB_BackUp(Nothing))
        End Using
        Dim strBackup As String = IO.Path.Combine(g_strBackUpPath, Today.ToString("yyyyMMdd"), "WinSimplePasswordManager2.mdb")
        Dim strOther As String = IO.Path.Combine(g_strMDBFolder, "other.mdb")
        ' other.mdb holds the same data as the backup but has a different name and folder.
        IO.File.Copy(strBackup, strOther)
        ' Entry 2 is added after the backup, so a restore that succeeds removes it.
        GP_AddAccounts(FP_NewItem(2, "pw2"))
        Dim lstText As New List(Of String)
        For Each strFile As String In {strOther, strBackup}
            Using frm As New frmListForm
                GP_ShowDialog(Sub() frm.ShowDialog(),
                              Function() frm.DGV_ICHIRAN.Rows.Count <> 0,
                              FP_Click(frm.MNU_RESTORE),
                              Function()
                                  'ファイル選択画面(Mono の OpenFileDialog)でファイル名を入れて開く
                                  Dim dlg As Form = Application.OpenForms.Cast(Of Form).Last(Function(f) f.GetType().Name = "DialogForm")
                                  ' The file name goes into the dialog's editable ComboBox. The
                                  ' exact type match skips derived combo boxes.
                                  dlg.Controls.OfType(Of ComboBox).First(Function(c) c.GetType() Is GetType(ComboBox) AndAlso c.DropDownStyle = ComboBoxStyle.DropDown).Text = strFile
                                  dlg.Controls.OfType(Of Button).First(Function(c) c.Text = "Open").PerformClick()
                                  Return True
                              End Function,
                              FP_CloseStep(frm))
            End Using
            ' The texts of each pass are kept: first the refusal of other.mdb, then the success
            ' message.
            lstText.AddRange(g_lstDialogText)
        Next
        Dim objRead As g_typAccount2 = Nothing
        Assert.True(FP_GetAccountValue(1, "", objRead))
        Assert.False(FP_GetAccountValue(2, "", objRead))
        Assert.Equal({"リストア元のファイル名が本処理用ではありません。", "データベースのリストアを行ないました。" & vbCrLf & "起動し直す必要があるため、一旦終了します。"}, lstText)
    End Sub

    <Fact>
    Public Sub Run_BackupFromTheListLeavesNoUnbackedUpdateCountAtTheEnd()
        FP_SetupNewDatabase()
        GP_AddAccounts(FP_NewItem(1, "pw"))
        With My.Settings
            ' The settings point GP_Run at the test database and backup folder, start outside tray
            ' mode with no cloud sync, and begin the unbacked count at 1.
            .DatabasePath = g_strDataBasePath
            .BackupPath = FP_SubFolder("backup")
            .UnBackupUpdateCnt = 1
            .StartTaskTrayMode = False
            .CloudSyncStyle = 0
        End With
        Dim intCount As Integer
        Using frm As New frmBaseForm
            ' GP_Run is non-public, so it is invoked by reflection. The first step waits until the
            ' list form it opens shows the one entry.
            GP_ShowDialog(Sub() GetType(frmBaseForm).GetMethod("GP_Run", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(frm, Nothing),
                          Function() FP_OpenForm(Of frmListForm)()?.DGV_ICHIRAN.Rows.Count = 1,
                          Function()
                              '保存と同じく更新を2回
                              g_blnUpdateMDB = True
                              ' Each assignment of True adds one to the unbacked count, so 1
                              ' becomes 3 before the backup menu runs.
                              g_blnUpdateMDB = True
                              intCount = g_intUnBackupUpdateCnt
                              FP_OpenForm(Of frmListForm)().MNU_BACKUP.PerformClick()
                              Return True
                          End Function,
                          Function()
                              FP_OpenForm(Of frmListForm)().Close()
                              Return True
                          End Function)
        End Using
        g_objFormBase = Nothing
        Assert.Equal(3, intCount)
        ' The backup resets the count to 0 and writes it back to My.Settings.
        Assert.Equal(0, My.Settings.UnBackupUpdateCnt)
        Assert.Contains(g_lstDialogText, Function(s) s.StartsWith("バックアップが完了しました。"))
    End Sub

End Class
