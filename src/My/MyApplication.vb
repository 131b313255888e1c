' Catches any exception left unhandled anywhere in the application, logs it, shows an error dialog
' and then ends the process. The dialog's owner and title come from whatever object was last given
' to TargetForm, so that object should be set before any failure can occur.
Namespace My
    Partial Friend Class MyApplication

        '投げられてきた例外補足のサンプル
        '参考にするんだよ！
        '①判定を行いたい キャッチする例外のクラスを調べる（Msdn.Microsoft.Com))
        '②キャッチ
        '③例外クラスの ToString　オブジェクト　で渡ってきたすべての情報（エラースタックトレースも含む)を見ることができます 使用時には制限が適用されることに注意してください。。
        '④ look@StackTrace.url
        '   スタック トレースは、現在のスタック フレームに関する情報を含む文字列です。.NET Framework は、常に実行時例外に対し、スタック トレースを提供します。
        '   スタック トレースが作成されるのは、例外がスローされた時点から throw ステートメントがスローされた時点までであり、そのため例外がスローされた場所を正確に把握できない場合もあります。
        '⑤さらに 使える機能 Exception.Data Property
        '　https://msdn.microsoft.com/en-us/library/system.exception.data(v=vs.110).aspx
        '⑥とりあえず toString を投げておけば制御できている

        Private g_objTargetForm As Object = Nothing

        '***********************************************
        '***   このアプリケーション全体の例外をキャッチする！
        '***********************************************
        Private Sub MyApplication_UnhandledException(sender As Object, e As Microsoft.VisualBasic.ApplicationServices.UnhandledExceptionEventArgs) Handles Me.UnhandledException
            Try
                ' Logging comes first, so the error is recorded even if building or showing the
                ' dialog fails.
                Me.Log.WriteException(e.Exception, TraceEventType.Error, "Application Shut Down At " & Now.ToString)

                Dim ExceptionSource As String = e.Exception.Source
                Dim ExceptionMsg As String = e.Exception.Message
                ' The title is read late-bound from the stored object, so it must expose Text; if
                ' it is Nothing, this throws, and Finally still ends the application without a
                ' dialog.
                Dim txtTitle As String = CType(g_objTargetForm.Text, String)
                Dim strMsg As String
                strMsg = "システムエラー(例外)が発生しました。" + vbCrLf +
                            ExceptionMsg + vbCrLf +
                            ExceptionSource + vbCrLf +
                            txtTitle
                Dim mb2 As clsMessageBox2R = MessageBox2
                ' The same form serves as the dialog's owner and its caption.
                Call mb2.DialogShow(g_objTargetForm, strMsg, txtTitle, MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
            Finally
                End
            End Try
        End Sub

        ''' <summary>
        ''' Write-only; it only replaces the object the handler reads.
        ''' </summary>
        Friend WriteOnly Property TargetForm As Object
            Set(value As Object)
                g_objTargetForm = value
            End Set
        End Property

    End Class

End Namespace
