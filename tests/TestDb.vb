' Test helpers that create a fresh database, insert accounts, and drive modal WinForms screens
' with timers. GP_AddAccounts builds each account's SQL through the entry dialog's private
' generator, which FP_EntryInsertSQL reaches by reflection. GP_ShowDialog shows a screen modally,
' and on each 100 ms tick it either answers a visible plain Form from g_queAnswer or posts the
' next step once FP_Ready reports the top screen ready. FP_Click, FP_CloseStep and FP_OpenForm
' help build those steps. g_lstDialogText and g_queAnswer are shared module state cleared per run,
' and the assembly disables test parallelization.
Imports System.Reflection

''' <summary>
''' テスト用の利用者環境：HOME は .ci/run が一時フォルダにする。データベースは
''' frmBaseForm と同じく clsSetupMDB.Setup で作る(2回目の起動と同じ経路なので画面は出ない)。
''' </summary>
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Friend Module TestDb

    Friend Function FP_SetupNewDatabase() As clsSetupMDB
        ' The first 12 hex characters of a new GUID give each call its own database name. The
        ' assert message carries prpFatalErrMSG, so a failed Setup reports its reason.
        g_strDataBasePath = "Test" & Guid.NewGuid().ToString("N").Substring(0, 12)
        My.Settings.CurrentVersion = FP_EditVersion()
        Dim objSetup As New clsSetupMDB
        Assert.True(objSetup.Setup(False), objSetup.prpFatalErrMSG)
        Return objSetup
    End Function

    Friend Function FP_NewItem(ByVal intEntryNo As Integer, ByVal strPassword As String) As g_typAccount2
        Dim objItem As g_typAccount2 = Nothing
        ' Defaults are filled first, so only the fields below differ from an initialized account.
        GP_InitAccountValue(objItem)
        With objItem
            ' EntryNo also drives OrderNo and Title, so entry 3 gives OrderNo 3 and Title "Site3".
            ' Memo holds a CRLF line break.
            .EntryNo = intEntryNo
            .JenreNo = 4
            .OrderNo = intEntryNo
            .Title = "Site" & intEntryNo.ToString
            .AccId(0).AccSyu = 0
            .AccId(0).AccId = "bob"
            .Password(0) = strPassword
            .ChangeYmd(0) = Today
            .Memo = "line1" & vbCrLf & "line2"
        End With
        Return objItem
    End Function

    ''' <summary>登録画面(dlgEntryPassword)が新規登録で作る ACCOUNT2/HISTORY2 の SQL。</summary>
    Friend Function FP_EntryInsertSQL(ByVal objItem As g_typAccount2) As String()
        ' Starts as an empty array that the private generator receives as its second argument.
        Dim tblSQL(-1) As String
        Using dlg As New dlgEntryPassword
            ' The arguments sit in an Object array because Invoke writes ByRef results back into
            ' that array; the generated statements are therefore read from tblArg(1), not from
            ' tblSQL.
            Dim tblArg() As Object = {objItem, tblSQL}
            GetType(dlgEntryPassword).GetMethod("GP_EditInsertSQLA", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(dlg, tblArg)
            Return CType(tblArg(1), String())
        End Using
    End Function

    ''' <summary>FP_AnswerDialogs が閉じたダイアログの文言</summary>
    Friend g_lstDialogText As New List(Of String)

    ''' <summary>表示されたダイアログを閉じる(ボタンの Text で押すものを選ぶ)。</summary>
    Friend Function FP_AnswerDialogs(ByVal strButtonText As String) As Timer
        ' A WinForms timer ticks on the UI thread, so it still runs while a modal loop is active.
        ' It is returned running, and the caller must stop and dispose it.
        Dim tmr As New Timer With {.Interval = 200}
        AddHandler tmr.Tick, Sub()
                                 ' ToArray takes a snapshot, because clicking or closing changes
                                 ' OpenForms during the loop.
                                 For Each frm As Form In Application.OpenForms.Cast(Of Form).ToArray()
                                     If Not frm.Modal Then Continue For
                                     g_lstDialogText.Add(String.Join(vbLf, frm.Controls.OfType(Of Label).Select(Function(l) l.Text)))
                                     Dim btn = FP_FindButton(frm, strButtonText)
                                     ' Falls back to Close when no button Text starts with
                                     ' strButtonText.
                                     If btn IsNot Nothing Then btn.PerformClick() Else frm.Close()
                                 Next
                             End Sub
        g_lstDialogText.Clear()
        tmr.Start()
        Return tmr
    End Function

    ''' <summary>GP_ShowDialog でメッセージ画面に押させるボタン(Text の先頭)。空なら既定のボタン。</summary>
    Friend g_queAnswer As New Queue(Of String)

    ''' <summary>
    ''' 画面をモーダルで表示する objShow の間、タイマーの刻みごとに手順を1つ行う(False を返した手順は次の刻みでやり直す)。
    ''' 手順が別の画面を開いている間は、次の手順はその画面の上で進む。開いたメッセージ画面は
    ''' g_queAnswer のボタン(空なら既定のボタン)で閉じ、文言を g_lstDialogText に残す。
    ''' </summary>
    Friend Sub GP_ShowDialog(ByVal objShow As Action, ParamArray tblStep() As Func(Of Boolean))
        ' intBusyForms = -1 means no step is running, so any visible-form count passes the check
        ' below. The timeout is 400 ticks × 100 ms, about 40 seconds.
        Dim intStep As Integer = 0, intTick As Integer = 0, intBusyForms As Integer = -1
        Dim blnPosted As Boolean = False
        Dim objError As Exception = Nothing
        g_lstDialogText.Clear()
        Using tmr As New Timer With {.Interval = 100}
            '止まったら開いている画面を閉じる(閉じる時の確認にはタイマーが既定のボタンで答える)
            Dim objFail As Action(Of Exception) = Sub(ex)
                                                      If objError Is Nothing Then objError = ex
                                                      For Each f As Form In Application.OpenForms.Cast(Of Form).Reverse().ToArray()
                                                          f.Close()
                                                      Next
                                                  End Sub
            '手順はタイマーの外で行う(手順が開いた画面の上でもタイマーが動くように)
            Dim objRun As Action(Of Integer) = Sub(intForms)
                                                   blnPosted = False
                                                   ' intStep advances before the step runs, so ticks
                                                   ' inside a modal screen the step opens move on to
                                                   ' the next step. A False result rewinds to intNow
                                                   ' for a retry. The Finally restores the outer
                                                   ' intBusyForms.
                                                   Dim intNow As Integer = intStep, intSave As Integer = intBusyForms
                                                   intStep += 1
                                                   ' Example: with one main form visible, step 0 runs
                                                   ' with intBusyForms = 1 and clicks a button that
                                                   ' opens a dialog. The count becomes 2 > 1, so step 1
                                                   ' is posted on that dialog.
                                                   intBusyForms = intForms
                                                   Try
                                                       If Not tblStep(intNow)() Then intStep = intNow
                                                   Catch ex As Exception
                                                       objFail(ex)
                                                   Finally
                                                       intBusyForms = intSave
                                                   End Try
                                               End Sub
            AddHandler tmr.Tick, Sub()
                                     Try
                                         intTick += 1
                                         ' The message gives the stuck step index and the dialog
                                         ' text collected so far. Once an error is stored, no
                                         ' further timeout is thrown while the forms close.
                                         If intTick > 400 AndAlso objError Is Nothing Then Throw New TimeoutException("手順 " & intStep.ToString & " で止まりました。" & String.Join(vbLf, g_lstDialogText))
                                         ' Message screens are matched by exact type Form, not
                                         ' subclasses, and are answered before any step is posted.
                                         Dim frmMsg As Form = Application.OpenForms.Cast(Of Form).LastOrDefault(Function(f) f.GetType() Is GetType(Form) AndAlso f.Visible)
                                         If frmMsg IsNot Nothing Then
                                             g_lstDialogText.Add(String.Join(vbLf, frmMsg.Controls.OfType(Of Label).Select(Function(l) l.Text)))
                                             ' An empty queue presses AcceptButton. If a queued
                                             ' prefix matches no button, FP_FindButton returns
                                             ' Nothing, and the resulting exception goes to
                                             ' objFail.
                                             If g_queAnswer.Count = 0 Then frmMsg.AcceptButton.PerformClick() Else FP_FindButton(frmMsg, g_queAnswer.Dequeue()).PerformClick()
                                         ElseIf objError Is Nothing AndAlso intStep < tblStep.Length AndAlso Not blnPosted AndAlso FP_Ready() Then
                                             '手順の途中では、その手順が新しい画面を開いた後だけ次へ進む
                                             Dim intForms As Integer = Application.OpenForms.Cast(Of Form).Count(Function(f) f.Visible)
                                             If intForms <= intBusyForms Then Exit Sub
                                             blnPosted = True
                                             ' Posting runs the step from the message loop instead
                                             ' of inside Tick, so the timer keeps firing if the
                                             ' step opens a modal screen. blnPosted stops a second
                                             ' post before the first one runs.
                                             Threading.SynchronizationContext.Current.Post(Sub(o) objRun(intForms), Nothing)
                                         End If
                                     Catch ex As Exception
                                         objFail(ex)
                                     End Try
                                 End Sub
            tmr.Start()
            ' Blocks until the modal screen closes. The Using then disposes the timer.
            objShow()
        End Using
        ' The queue is cleared even on success, so leftover answers never reach the next test. A
        ' failure is rethrown with the original exception as InnerException.
        g_queAnswer.Clear()
        If objError IsNot Nothing Then Throw New Exception(objError.Message, objError)
    End Sub

    ''' <summary>最後に開いた画面がクリックを受け付けるか(Shown の処理を終え、前のクリックの後にアイドルを通った)。</summary>
    Private Function FP_Ready() As Boolean
        Dim frm As Form = Application.OpenForms.Cast(Of Form).LastOrDefault(Function(f) f.Visible)
        ' Reads the screen's private field by reflection. A screen without that field, or with
        ' none visible, counts as ready.
        Dim fld As FieldInfo = frm?.GetType().GetField("g_objOmitDoubleClick", BindingFlags.NonPublic Or BindingFlags.Instance)
        Dim objODC As clsOmitDoubleClick2 = fld?.GetValue(frm)
        Return objODC Is Nothing OrElse (objODC.Shown AndAlso Not objODC.OmitDoubleClick)
    End Function

    ''' <summary>データフォルダの下に作ったフォルダ(バックアップ先・クラウド同期フォルダ用)。</summary>
    Friend Function FP_SubFolder(ByVal strName As String) As String
        ' CreateDirectory also returns an existing folder, so repeated calls with one name are
        ' harmless.
        Return IO.Directory.CreateDirectory(IO.Path.Combine(g_strMDBFolder, strName)).FullName
    End Function

    ''' <summary>ボタンやメニューを押す手順。</summary>
    Friend Function FP_Click(ByVal objItem As Object) As Func(Of Boolean)
        Return Function()
                   ' Late-bound call, so any object with PerformClick works, such as a Button or a
                   ' menu item.
                   objItem.PerformClick()
                   Return True
               End Function
    End Function

    ''' <summary>画面がまだ開いていれば閉じる手順。</summary>
    Friend Function FP_CloseStep(ByVal frm As Form) As Func(Of Boolean)
        Return Function()
                   ' The Visible check leaves an already closed screen alone.
                   If frm.Visible Then frm.Close()
                   Return True
               End Function
    End Function

    ''' <summary>開いている画面のうち型 T の最後のもの(無ければ Nothing)。</summary>
    Friend Function FP_OpenForm(Of T As Form)() As T
        Return Application.OpenForms.OfType(Of T).LastOrDefault(Function(f) f.Visible)
    End Function

    ''' <summary>登録画面と同じく ACCOUNT2/HISTORY2、メイン分類の IDX_JENRE2 と使い回し件数を登録する。</summary>
    Friend Sub GP_AddAccounts(ParamArray tblItem() As g_typAccount2)
        For Each objItem As g_typAccount2 In tblItem
            Dim tblSQL() As String = FP_EntryInsertSQL(objItem)
            ' The timestamp is an Access date literal (#yyyy-MM-dd HH:mm:ss#), followed by
            ' EntryNo, JenreNo and 1.
            GP_AppendSQL(FP_EditInsSQLCommonJ("#" & Now.ToString("yyyy-MM-dd HH:mm:ss") & "#") & "," & objItem.EntryNo.ToString & "," & objItem.JenreNo.ToString & ",1);", tblSQL)
            Dim intP, intC As Integer
            ' Only the first password is passed, encoded. The counts returned in intP and intC go
            ' unused, and tblSQL is passed in so anything it adds runs in the same batch.
            Assert.True(FP_UpdateDupPassInfo(0, 1, "", FP_GetEncordedString(objItem.Password(0)), intP, intC, "", tblSQL))
            Assert.True(g_objClsOleDbIo.ExecuteSQL2OLE(tblSQL), g_objClsOleDbIo.prpFatalErrMSG)
        Next
    End Sub

    ''' <summary>
    ''' A depth-first search through nested containers returns the first Button whose Text starts
    ''' with strText. An empty strText matches the first button found.
    ''' </summary>
    Private Function FP_FindButton(ByVal ctl As Control, ByVal strText As String) As Button
        For Each c As Control In ctl.Controls
            If TypeOf c Is Button AndAlso c.Text.StartsWith(strText) Then Return DirectCast(c, Button)
            Dim btn = FP_FindButton(c, strText)
            If btn IsNot Nothing Then Return btn
        Next
        Return Nothing
    End Function

End Module
