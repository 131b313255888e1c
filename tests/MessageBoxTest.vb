Public Class MessageBoxTest

    <Fact>
    Public Sub DialogShow_AnswersTheButtonAndNeverYesWhenClosed()
        Using tmr = FP_AnswerDialogs("いいえ")
            Assert.Equal(DialogResult.No, MessageBox2.DialogShow(Nothing, "?", "t", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1))
        End Using
        Using tmr = FP_AnswerDialogs("(閉じる)")
            Assert.Equal(DialogResult.No, MessageBox2.DialogShow("?", "t", MessageBoxButtons.YesNo, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1))
        End Using
    End Sub

End Class
