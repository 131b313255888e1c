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

    ''' <summary>表示されたダイアログを閉じる(ボタンの Text で押すものを選ぶ)。</summary>
    Friend Function FP_AnswerDialogs(ByVal strButtonText As String) As Timer
        Dim tmr As New Timer With {.Interval = 200}
        AddHandler tmr.Tick, Sub()
                                 For Each frm As Form In Application.OpenForms.Cast(Of Form).ToArray()
                                     If Not frm.Modal Then Continue For
                                     Dim btn = FP_FindButton(frm, strButtonText)
                                     If btn IsNot Nothing Then btn.PerformClick() Else frm.Close()
                                 Next
                             End Sub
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
