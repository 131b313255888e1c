''' <summary>
''' アプリケーション情報(名称・バージョン)を表示する。
''' </summary>
Friend Class dlgShowVersion
    Inherits System.Windows.Forms.Form

    Friend Sub New()
        Dim objInfo = My.Application.Info
        With Me
            .Text = "バージョン情報"
            .Icon = My.Resources.SecurityLock
            .FormBorderStyle = FormBorderStyle.FixedDialog
            .MaximizeBox = False
            .MinimizeBox = False
            .ShowInTaskbar = False
            .StartPosition = FormStartPosition.CenterScreen
            Dim btnClose As New Button With {.Text = "閉じる", .DialogResult = DialogResult.OK}
            Dim pnl As New FlowLayoutPanel With {.FlowDirection = FlowDirection.TopDown, .AutoSize = True, .Location = New Point(16, 16)}
            ' The title label keeps the family of its current font and changes only the size and
            ' style, to 12 points bold.
            pnl.Controls.Add(New Label With {.Text = objInfo.ProductName, .AutoSize = True, .Font = New Font(.Font.FontFamily, 12.0!, FontStyle.Bold)})
            pnl.Controls.Add(New Label With {.Text = "バージョン " & objInfo.Version.ToString, .AutoSize = True})
            pnl.Controls.Add(New Label With {.Text = objInfo.Copyright, .AutoSize = True})
            pnl.Controls.Add(btnClose)
            .Controls.Add(pnl)
            ' The panel is sized only after all four controls are added, so the client size below
            ' fits every line and the button with a 16-pixel margin.
            pnl.Size = pnl.PreferredSize
            .ClientSize = New Size(pnl.Right + 16, pnl.Bottom + 16)
            .AcceptButton = btnClose
            ' Enter and Esc both close the dialog through the same button, which returns OK.
            .CancelButton = btnClose
        End With
    End Sub

End Class
