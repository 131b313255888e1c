''' <summary>
''' Pops up a bundled HTML resource in a browser control, centred over its owner, and closes as soon
''' as it loses activation. Load caches the text and Shown hands it to the browser.
''' </summary>
Friend Class dlgListColorInfo

    Friend g_strHtmlText As String = ""

    Private Sub Form_Deactivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Deactivate
        Me.Close()
    End Sub

    Private Sub Form_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' HTMLファイルの内容を取得
        Me.g_strHtmlText = My.Resources.HTML_TEXT

        ' Needs an Owner to be set before showing; for example, an owner 800 wide and a dialog 400
        ' wide give an X offset of 200.
        With Me.Owner

            '自分をオーナーの中央に移動
            Me.Location = New Point( _
                                .Location.X + (.Width - Me.Width) \ 2, _
                                .Location.Y + (.Height - Me.Height) \ 2)

        End With

    End Sub

    Private Sub Form_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown

        With Me.WebBrowser1
            ' HTMLファイルの内容を表示
            .DocumentText = g_strHtmlText

            ' 描画を促す
            .Refresh()

        End With

    End Sub
End Class
