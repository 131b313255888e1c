Imports System.Reflection

''' <summary>
''' テスト用の利用者環境：HOME は .ci/run が一時フォルダにする。データベースは
''' frmBaseForm と同じく clsSetupMDB.Setup で作る(2回目の起動と同じ経路なので画面は出ない)。
''' </summary>
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Friend Module TestDb

    Friend Function FP_SetupNewDatabase() As clsSetupMDB
        g_strDataBasePath = "Test" & Guid.NewGuid().ToString("N").Substring(0, 12)
        My.Settings.CurrentVersion = FP_EditVersion()
        Dim objSetup As New clsSetupMDB
        Assert.True(objSetup.Setup(False), objSetup.prpFatalErrMSG)
        Return objSetup
    End Function

    Friend Function FP_NewItem(ByVal intEntryNo As Integer, ByVal strPassword As String) As g_typAccount2
        Dim objItem As g_typAccount2 = Nothing
        GP_InitAccountValue(objItem)
        With objItem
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
        Dim tblSQL(-1) As String
        Using dlg As New dlgEntryPassword
            Dim tblArg() As Object = {objItem, tblSQL}
            GetType(dlgEntryPassword).GetMethod("GP_EditInsertSQLA", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(dlg, tblArg)
            Return CType(tblArg(1), String())
        End Using
    End Function

    ''' <summary>FP_AnswerDialogs が閉じたダイアログの文言</summary>
    Friend g_lstDialogText As New List(Of String)

    ''' <summary>表示されたダイアログを閉じる(ボタンの Text で押すものを選ぶ)。</summary>
    Friend Function FP_AnswerDialogs(ByVal strButtonText As String) As Timer
        Dim tmr As New Timer With {.Interval = 200}
        AddHandler tmr.Tick, Sub()
                                 For Each frm As Form In Application.OpenForms.Cast(Of Form).ToArray()
                                     If Not frm.Modal Then Continue For
                                     g_lstDialogText.Add(String.Join(vbLf, frm.Controls.OfType(Of Label).Select(Function(l) l.Text)))
                                     Dim btn = FP_FindButton(frm, strButtonText)
                                     If btn IsNot Nothing Then btn.PerformClick() Else frm.Close()
                                 Next
                             End Sub
        g_lstDialogText.Clear()
        tmr.Start()
        Return tmr
    End Function

    Private Function FP_FindButton(ByVal ctl As Control, ByVal strText As String) As Button
        For Each c As Control In ctl.Controls
            If TypeOf c Is Button AndAlso c.Text.StartsWith(strText) Then Return DirectCast(c, Button)
            Dim btn = FP_FindButton(c, strText)
            If btn IsNot Nothing Then Return btn
        Next
        Return Nothing
    End Function

End Module
