''' <summary>
''' フォルダ名を１つ持つテキストボックス(TXT_FILENAME のフォルダ版)。ダブルクリックか
''' ドラッグ＆ドロップ、または ShowFolderBrowserDialog で指定する。
''' </summary>
Public Class TXT_PATHNAME
    Inherits System.Windows.Forms.TextBox

    ''' <summary>
    ''' Title text used in the folder dialog's description and in every ErrMSG message; it is set
    ''' through the write-only Title property.
    ''' </summary>
    Private g_strTitle As String = "フォルダ名"
    ''' <summary>
    ''' Backing value for PathName; whenever it is non-empty it ends with a separator, and it is
    ''' copied into Text.
    ''' </summary>
    Private g_strPathName As String = ""

    Private Sub TXT_PATHNAME_DoubleClick(sender As Object, e As System.EventArgs) Handles Me.DoubleClick
        ShowFolderBrowserDialog()
    End Sub

    Private Sub TXT_PATHNAME_DragEnter(sender As Object, e As System.Windows.Forms.DragEventArgs) Handles Me.DragEnter
        ' Only file-drop data gets the Copy effect, so a drop is accepted only for dropped files
        ' or folders.
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then e.Effect = DragDropEffects.Copy
    End Sub

    Private Sub TXT_PATHNAME_DragDrop(sender As Object, e As System.Windows.Forms.DragEventArgs) Handles Me.DragDrop
        If Not e.Data.GetDataPresent(DataFormats.FileDrop) Then Exit Sub
        ' The first dropped item that is an existing directory wins; plain files are skipped, and
        ' if no item qualifies, PathName is left unchanged.
        For Each strPath As String In DirectCast(e.Data.GetData(DataFormats.FileDrop), String())
            If IO.Directory.Exists(strPath) Then
                PathName = strPath
                Exit For
            End If
        Next
    End Sub

    Public Sub ShowFolderBrowserDialog()
        Using objDialog As New FolderBrowserDialog
            objDialog.Description = g_strTitle & "の指定"
            ' The current folder is preselected only if it still exists, so the dialog never
            ' starts on a missing path.
            If g_strPathName.Length <> 0 AndAlso IO.Directory.Exists(g_strPathName) Then objDialog.SelectedPath = g_strPathName
            ' The dialog is owned by the top-level form; Cancel leaves PathName unchanged.
            If objDialog.ShowDialog(Me.TopLevelControl) = DialogResult.OK Then PathName = objDialog.SelectedPath
        End Using
    End Sub

    ''' <summary>末尾はディレクトリ区切り文字付き(呼び出し側がファイル名を直接つなぐ)。</summary>
    Public Property PathName As String
        Get
            Return g_strPathName
        End Get
        Set(value As String)
            g_strPathName = value
            ' Example: "C:\data" becomes "C:\data\"; an empty value stays empty, so ErrValue can
            ' report it as unspecified.
            If g_strPathName.Length <> 0 AndAlso Not g_strPathName.EndsWith(IO.Path.DirectorySeparatorChar) Then
                g_strPathName &= IO.Path.DirectorySeparatorChar
            End If
            ' Text is overwritten with the stored value, but typing into the box does not update
            ' g_strPathName.
            Me.Text = g_strPathName
        End Set
    End Property

    Public WriteOnly Property Title As String
        Set(value As String)
            g_strTitle = value
        End Set
    End Property

    ''' <summary>0:実在 1:未指定 2:実在しない 9:I/Oエラー</summary>
    Public ReadOnly Property ErrValue As Integer
        Get
            ' The emptiness test comes first, so an empty path reports 1 rather than 2.
            If g_strPathName.Length = 0 Then Return 1
            Try
                ' Any exception raised during the existence check is reported as 9 instead of
                ' being passed to the caller.
                Return If(IO.Directory.Exists(g_strPathName), 0, 2)
            Catch ex As Exception
                Return 9
            End Try
        End Get
    End Property

    Public ReadOnly Property ErrMSG As String
        Get
            ' Reading ErrMSG recomputes ErrValue, so the folder's existence is checked again on
            ' each read.
            Select Case ErrValue
                Case 0 : Return String.Empty
                Case 1 : Return "「" & g_strTitle & "」が指定されていません。"
                Case 2 : Return "「" & g_strTitle & "」が実在しません。" & ControlChars.NewLine & g_strPathName
                Case Else : Return "「" & g_strTitle & "」I/Oエラー" & ControlChars.NewLine & g_strPathName
            End Select
        End Get
    End Property

End Class
