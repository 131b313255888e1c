''' <summary>
''' MessageBox の代わりに、オーナーの上に出すモーダルのメッセージ画面。
''' 選択せずに閉じた場合は Cancel(YesNo では No)を返す。
''' </summary>
Friend Class clsMessageBox2R

    ''' <summary>
    ''' Builds a temporary form with an icon, wrapped text and one button per result, shows it
    ''' modally, and maps any close without a button press to the last entry of the result table.
    ''' </summary>
    Friend Function DialogShow(ByVal objOwner As Object, ByVal strText As String, ByVal strCaption As String,
                               ByVal enmButtons As MessageBoxButtons, ByVal enmIcon As MessageBoxIcon,
                               ByVal enmDefaultButton As MessageBoxDefaultButton) As DialogResult
        Using frm As New Form
            Dim tblResult() As DialogResult
            ' The order in this table sets the button order, the default-button index and the
            ' fallback result: YesNo falls back to No, YesNoCancel and OKCancel to Cancel, and OK
            ' to OK.
            Select Case enmButtons
                Case MessageBoxButtons.YesNo : tblResult = {DialogResult.Yes, DialogResult.No}
                Case MessageBoxButtons.YesNoCancel : tblResult = {DialogResult.Yes, DialogResult.No, DialogResult.Cancel}
                Case MessageBoxButtons.OKCancel : tblResult = {DialogResult.OK, DialogResult.Cancel}
                ' Every other button set, AbortRetryIgnore for example, gets a single OK button.
                Case Else : tblResult = {DialogResult.OK}
            End Select
            ' Button captions are keyed by result; only these four results can appear in
            ' tblResult, so every lookup finds a caption.
            Dim tblText As New Dictionary(Of DialogResult, String) From {
                {DialogResult.Yes, "はい(&Y)"}, {DialogResult.No, "いいえ(&N)"},
                {DialogResult.Cancel, "キャンセル"}, {DialogResult.OK, "OK"}}

            Dim objIcon As Image
            Select Case enmIcon
                Case MessageBoxIcon.Error : objIcon = My.Resources.IconError
                Case MessageBoxIcon.Exclamation : objIcon = My.Resources.IconExclamation
                Case MessageBoxIcon.Question : objIcon = My.Resources.IconQuestion
                Case MessageBoxIcon.Information : objIcon = My.Resources.IconInformation
                ' With no icon the picture box has zero size, so its Right is 12 and the text
                ' starts at x = 24.
                Case Else : objIcon = Nothing
            End Select

            With frm
                .Text = strCaption
                .Icon = My.Resources.SecurityLock
                .FormBorderStyle = FormBorderStyle.FixedDialog
                .MinimizeBox = False
                .MaximizeBox = False
                .ShowInTaskbar = False
                ' TopMost keeps the box above other windows even when it has no visible owner.
                .TopMost = True
                '見えないオーナー(タスクトレイ用の大きさ0のフォーム等)の場合は画面の中央
                Dim frmOwner As Form = TryCast(objOwner, Form)
                .StartPosition = If(frmOwner IsNot Nothing AndAlso frmOwner.Visible AndAlso frmOwner.Width > 0,
                                    FormStartPosition.CenterParent, FormStartPosition.CenterScreen)
                ' リソースの画像はそのままでは Mono で描画されないので複製して使う
                Dim picIcon As New PictureBox With {.Image = If(objIcon Is Nothing, Nothing, New Bitmap(objIcon)), .Location = New Point(12, 12),
                                                    .Size = If(objIcon Is Nothing, Size.Empty, objIcon.Size)}
                ' A MaximumSize width of 600 with height 0 makes AutoSize wrap lines at 600 pixels
                ' while the height grows freely.
                Dim lblText As New Label With {.Text = strText, .AutoSize = True, .MaximumSize = New Size(600, 0),
                                               .Location = New Point(picIcon.Right + 12, 12)}
                Dim pnlButton As New FlowLayoutPanel With {.AutoSize = True}
                For i As Integer = 0 To tblResult.GetUpperBound(0)
                    Dim btn As New Button With {.Text = tblText(tblResult(i)), .DialogResult = tblResult(i)}
                    pnlButton.Controls.Add(btn)
                    ' MessageBoxDefaultButton values are 0, &H100 and &H200, so dividing by &H100
                    ' gives button index 0, 1 or 2; Button3 on a two-button box sets no
                    ' AcceptButton.
                    If i = CInt(enmDefaultButton) \ &H100 Then .AcceptButton = btn
                Next
                .Controls.AddRange(New Control() {picIcon, lblText, pnlButton})
                '区切りの無い長い文字列(パス等)の折返しは Mono の自動サイズでは高さが足りないので測り直す
                Dim szText As Size = TextRenderer.MeasureText(strText, lblText.Font, lblText.MaximumSize, TextFormatFlags.WordBreak)
                lblText.AutoSize = False
                ' Taking the larger of the AutoSize size and the measured size means neither
                ' underestimate can clip the text.
                lblText.Size = New Size(Math.Max(lblText.Width, szText.Width), Math.Max(lblText.Height, szText.Height))
                pnlButton.Size = pnlButton.PreferredSize
                ' The buttons are right-aligned under the text but never left of the 12-pixel
                ' margin, and they sit 12 pixels below whichever of the text or the icon ends
                ' lower.
                pnlButton.Location = New Point(Math.Max(lblText.Right - pnlButton.Width, 12),
                                               Math.Max(lblText.Bottom, picIcon.Bottom) + 12)
                ' The client area extends 12 pixels past the rightmost of the label and the button
                ' panel, and 12 pixels below the buttons.
                .ClientSize = New Size(Math.Max(lblText.Right, pnlButton.Right) + 12, pnlButton.Bottom + 12)
            End With

            ' Mono：表示前の例外で終わったモーダル画面は、破棄の時に終了メッセージを残す。
            ' 先に処理しておかないと、このモーダルループがすぐに終わってしまう。
            Application.DoEvents()
            ' An owner that does not implement IWin32Window becomes Nothing here.
            Dim enmResult As DialogResult = frm.ShowDialog(TryCast(objOwner, IWin32Window))
            ' Closing with the title-bar button yields Cancel, which is not in the YesNo table, so
            ' that case returns No.
            If Array.IndexOf(tblResult, enmResult) < 0 Then
                '選択せずに閉じた場合
                enmResult = tblResult(tblResult.GetUpperBound(0))
            End If
            Return enmResult
        End Using
    End Function

    Friend Function DialogShow(ByVal strText As String, ByVal strCaption As String,
                               ByVal enmButtons As MessageBoxButtons, ByVal enmIcon As MessageBoxIcon,
                               ByVal enmDefaultButton As MessageBoxDefaultButton) As DialogResult
        ' This overload has no owner, so StartPosition always becomes CenterScreen.
        Return DialogShow(Nothing, strText, strCaption, enmButtons, enmIcon, enmDefaultButton)
    End Function

End Class
