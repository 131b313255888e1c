''' <summary>
''' Holds a single file path in a TextBox, entered by double-clicking (open or save dialog), by
''' dropping a file from another window, or by code through FileName. Every entry path ends in
''' GP_SetFileName, which stores the path, shows it as a path shortened to g_intDispFileNameBytes or
''' as the bare file name, puts the full path in the tooltip when it is not fully shown, and raises
''' Entried or Deleted when the value changes. g_intEntryStatus records where the value came from (0
''' empty, 1 from FileName, 2 from dialog or drop). Together with g_intEntryMode, g_intUseMode and
''' the delete flag, it decides whether new user input is refused. An optional context menu clears
''' the value; for a value set through FileName, it records the path as deleted and locks further
''' entry until FileName is set again.
''' </summary>
Public Class TXT_FILENAME
    Inherits System.Windows.Forms.TextBox

    '-------------------------------
    '-- パブリック変数
    '-------------------------------
    Private g_intDispMode As Integer = 0
    ''' <summary>
    ''' Only 0 selects OpenFileDialog; GP_OpenFileDialog treats every other value as save, and
    ''' FP_CheckDeleteFile refuses new input for values of 1 or more once the entry came from
    ''' FileName.
    ''' </summary>
    Private g_intUseMode As Integer = 0
    ''' <summary>
    ''' Read before every user entry; the context-menu delete also acts on a FileName-supplied entry
    ''' only while this is below 1.
    ''' </summary>
    Private g_intEntryMode As Integer = 0
    ''' <summary>
    ''' Budget in half-width units for the shortened path; Resize recomputes it from the box width,
    ''' so a value set through DispFileNameBytes lasts only until the next resize.
    ''' </summary>
    Private g_intDispFileNameBytes As Integer = 0
    ''' <summary>
    ''' Used as the caption of warning boxes and in error messages, where FP_GetErrMSG cuts it at
    ''' its last "の".
    ''' </summary>
    Private g_strTitle As String = "ファイル名"
    Private g_strDialogTitle As String = "ファイル名の指定"
    Private g_strFileFilter As String = "全てのファイル (*.*)|*.*"
    ''' <summary>
    ''' Caption of the window reactivated after a drop; when empty, the first drop fills it from the
    ''' top-level control's caption and keeps it.
    ''' </summary>
    Private g_strWindowName As String = ""
    Private g_strDefaultExt As String = ""
    ''' <summary>
    ''' Applied on each Resize; GP_SetFileName then replaces it with the full path or Nothing,
    ''' depending on the display mode.
    ''' </summary>
    Private g_strToolTipText As String = "フォルダウィンドウからドラッグ＆ドロップするか、" & ControlChars.NewLine & "ダブルクリックして下さい。"
    ''' <summary>
    ''' True once the delete menu has been built, so the UseContextMenu setter adds no second item;
    ''' while False, Resize assigns an empty ContextMenuStrip to the box.
    ''' </summary>
    Private g_blnUseContextMenu As Boolean = False
    ''' <summary>
    ''' Read only when UseContextMenu builds the menu, so set ContextMenuText and
    ''' ContextMenuToolTipText before enabling it.
    ''' </summary>
    Private g_strContextMenuText As String = "ファイル消去(&D)"
    Private g_strContextMenuToolTipText As String = "このファイル指定を消去します。"
    ''' <summary>
    ''' Passed only to SaveFileDialog.OverwritePrompt; the open dialog ignores it.
    ''' </summary>
    Private g_blnUseOverwritePrompt As Boolean = True

    '-------------------------------
    '-- プライベート変数
    '-------------------------------
    Private g_strFileName As String = ""
    ''' <summary>
    ''' Set only by the context-menu delete of a status-1 entry; while True, FP_CheckDeleteFile
    ''' rejects drops and double-clicks, and only the FileName setter clears it.
    ''' </summary>
    Private g_blnFlgDelete As Boolean = False
    ''' <summary>
    ''' Path removed by that delete, kept so callers can read it through DeleteFileName after the
    ''' box is empty.
    ''' </summary>
    Private g_strDeleteFileName As String = ""
    ''' <summary>
    ''' 1 is set only by the FileName setter, 2 by a dialog or a drop, and 0 by GP_ClearFileName.
    ''' </summary>
    Private g_intEntryStatus As Integer = 0 '0=no data, 1=readed data, 2=written data

    ''' <summary>UseMode の値：0 ファイルを開く、1 以上 ファイルを保存</summary>
    Public Enum e_UseMode
        ''' <summary>
        ''' The UseMode property takes an Integer, not this enum; the code tests the raw value.
        ''' </summary>
        eOpen = 0
        eSave = 1
    End Enum

    ''' <summary>
    ''' Raised by GP_SetFileName when the path changes to a non-empty one; every shown call passes
    ''' no EventArgs, so e arrives as Nothing.
    ''' </summary>
    Public Event Entried(sender As Object, e As System.EventArgs)
    ''' <summary>
    ''' Raised when a non-empty path is cleared; from the context menu, e is the menu item's click
    ''' arguments, otherwise Nothing.
    ''' </summary>
    Public Event Deleted(sender As Object, e As System.EventArgs)

    ''' <summary>
    ''' Checks entry mode first, then the status lock, which shows a warning before aborting, and
    ''' only then opens the dialog.
    ''' </summary>
    Private Sub TXT_FILENAME_DoubleClick(sender As Object, e As System.EventArgs) Handles Me.DoubleClick
        If g_intEntryMode = 2 Then Exit Sub
        If g_intEntryMode = 1 AndAlso g_intEntryStatus = 1 Then Exit Sub '確定されていた場合
        If FP_CheckDeleteFile() Then Exit Sub
        GP_OpenFileDialog()
    End Sub

    Private Sub TXT_FILENAME_DragDrop(sender As Object, e As System.Windows.Forms.DragEventArgs) Handles Me.DragDrop
        ' Non-file data is ignored without touching entry-mode state or focus.
        If Not e.Data.GetDataPresent(DataFormats.FileDrop) Then Exit Sub
        If g_intEntryMode = 2 Then Exit Sub
        If g_intEntryMode = 1 AndAlso g_intEntryStatus = 1 Then Exit Sub '確定されていた場合
        If FP_CheckDeleteFile() Then Exit Sub
        ' Takes the first dropped item that exists as a file; folders fail File.Exists, so
        ' dropping only folders leaves the value unchanged but still reactivates the window below.
        Dim files As String() = DirectCast(e.Data.GetData(DataFormats.FileDrop), String())
        For Each file As String In files 'ドロップされたすべてのファイルに対して 
            If IO.File.Exists(file) Then
                GP_SetFileName(file)
                ' Status is set after GP_SetFileName, so Entried handlers still see the previous
                ' EntryStatus.
                g_intEntryStatus = 2
                Exit For
            End If
        Next file
        e.Effect = DragDropEffects.Copy
        If g_strWindowName.Length = 0 Then g_strWindowName = Me.TopLevelControl.Text
        Try
            ' Brings the form back to the front after a drop from another window; any failure,
            ' such as no window with that caption, is swallowed.
            AppActivate(g_strWindowName)  '-- フォーカスを戻します
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Only file drops get Copy; other data keeps Effect at None, so no drop is accepted for it.
    ''' </summary>
    Private Sub TXT_FILENAME_DragEnter(sender As Object, e As System.Windows.Forms.DragEventArgs) Handles Me.DragEnter
        '-- ファイルがドロップされた場合は、その操作をコピーとする 
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            e.Effect = DragDropEffects.Copy
        End If

    End Sub

    Private Sub TXT_FILENAME_Resize(sender As Object, e As System.EventArgs) Handles Me.Resize
        g_intDispFileNameBytes = FP_GetLengthShowable(Me)
        If Not g_blnUseContextMenu Then
            Dim wContextMenuStrip As New ContextMenuStrip
            Me.ContextMenuStrip = wContextMenuStrip
        End If
        ToolTip1.SetToolTip(Me, g_strToolTipText)
        ' Non-zero Length converts to True, so an empty path is not redrawn; redisplaying shortens
        ' the path to the new width.
        If g_strFileName.Length Then GP_SetFileName(g_strFileName)
    End Sub

    ''' <summary>
    ''' Status 0 or 2 clears at once. Status 1 asks for confirmation and records the deletion. For
    ''' example, after FileName = "C:\a.txt" and a Yes answer, FlgDelete becomes True,
    ''' DeleteFileName becomes "C:\a.txt", the box empties with status 0, Deleted is raised, and
    ''' later drops are refused.
    ''' </summary>
    Private Sub ContextDelete_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim out As DialogResult
        Select Case g_intEntryStatus
            Case 0, 2 'no data, written data
                GP_ClearFileName(e)
            Case 1 'readed data
                ' With EntryMode 1 or 2, a FileName-supplied entry cannot be removed through the
                ' menu.
                If g_intEntryMode < 1 Then
                    If g_strFileName.Length Then
                        out = MessageBox2.DialogShow(DirectCast(Me.TopLevelControl, Form), g_strTitle & "を削除しますか？", "削除確認", MessageBoxButtons.YesNo, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
                        If out = Windows.Forms.DialogResult.Yes Then
                            g_blnFlgDelete = True
                            g_strDeleteFileName = g_strFileName
                            GP_ClearFileName(e)
                        End If
                    End If
                End If
            Case Else
        End Select
    End Sub

    Private Sub GP_OpenFileDialog()
        Dim wInitialDirectory As String = String.Empty
        Dim wFileName As String = String.Empty
        ' The dialog starts in the current file's folder with its name preselected, but only when
        ' that file still exists; otherwise both stay empty.
        If g_strFileName.Length AndAlso IO.File.Exists(g_strFileName) Then
            Dim objFN As New System.IO.FileInfo(g_strFileName)
            wInitialDirectory = objFN.DirectoryName
            wFileName = objFN.Name
        End If
        If g_intUseMode = 0 Then ' File Open
            Using objFileDialog As New System.Windows.Forms.OpenFileDialog
                With objFileDialog
                    .Title = g_strDialogTitle
                    .Filter = g_strFileFilter
                    .InitialDirectory = wInitialDirectory
                    .RestoreDirectory = True
                    .FileName = wFileName
                    If g_strDefaultExt.Length Then .DefaultExt = g_strDefaultExt
                    .ValidateNames = True
                    .DereferenceLinks = True
                    .CheckPathExists = True
                    ' The open dialog can return only an existing file, matching the File.Exists
                    ' filter used for drops.
                    .CheckFileExists = True
                    .Multiselect = False
                    Dim dgr As DialogResult = .ShowDialog(Me.TopLevelControl)
                    ' Repaints the form under the closed dialog and processes pending messages
                    ' before GP_SetFileName raises Entried.
                    Me.TopLevelControl.Refresh()
                    Application.DoEvents()
                    If dgr = Windows.Forms.DialogResult.OK Then
                        GP_SetFileName(.FileName)
                        g_intEntryStatus = 2
                    End If
                End With
            End Using
        Else ' Save File Dialog
            Using objFileDialog As New System.Windows.Forms.SaveFileDialog
                With objFileDialog
                    .Title = g_strDialogTitle
                    .Filter = g_strFileFilter
                    .InitialDirectory = wInitialDirectory
                    .RestoreDirectory = True
                    .FileName = wFileName
                    If g_strDefaultExt.Length Then .DefaultExt = g_strDefaultExt
                    .ValidateNames = True
                    .DereferenceLinks = True
                    .CheckPathExists = True
                    ' Any non-zero UseMode lands here; CheckFileExists is not set, so a new file
                    ' name is accepted.
                    .OverwritePrompt = g_blnUseOverwritePrompt
                    Dim dgr As DialogResult = .ShowDialog(Me.TopLevelControl)
                    Me.TopLevelControl.Refresh()
                    Application.DoEvents()
                    If dgr = Windows.Forms.DialogResult.OK Then
                        GP_SetFileName(.FileName)
                        g_intEntryStatus = 2
                    End If
                End With
            End Using
        End If
    End Sub

    Private Sub GP_SetFileName(ByVal strFileName As String, Optional ByVal e As EventArgs = Nothing)
        Dim wDispFileName As String
        ' Previous value, compared at the end so that re-setting the same path redraws the box but
        ' raises no event.
        Dim B4FN As String = g_strFileName
        g_strFileName = strFileName
        Select Case g_intDispMode
            Case 1 '-- short
                Me.Text = FP_GetFileName(g_strFileName)
                ToolTip1.SetToolTip(Me, strFileName)
            ' Mode 2 clears the tooltip even though only the file name is visible.
            Case 2
                Me.Text = FP_GetFileName(g_strFileName)
                ToolTip1.SetToolTip(Me, Nothing)
            Case Else '-- pathname(default)
                wDispFileName = FP_GetDispPathName(strFileName, g_intDispFileNameBytes)
                Me.Text = wDispFileName
                ' The tooltip carries the full path only when the display was shortened.
                If wDispFileName <> strFileName Then
                    ToolTip1.SetToolTip(Me, strFileName)
                Else
                    ToolTip1.SetToolTip(Me, Nothing)
                End If
        End Select

        '-- 変更があった場合は、EntriedEvent発行

        If strFileName <> B4FN Then
            ' An empty path raises Deleted instead of Entried; this method never changes
            ' g_intEntryStatus, which each caller sets itself.
            If strFileName.Length Then
                RaiseEvent Entried(Me, e)
            Else
                RaiseEvent Deleted(Me, e)
            End If
        End If
    End Sub

    Private Sub GP_ClearFileName(Optional ByVal e As EventArgs = Nothing)
        Dim B4FN = g_strFileName
        g_strFileName = String.Empty
        Me.Text = String.Empty
        ToolTip1.SetToolTip(Me, Nothing)
        ' Status resets to 0 here, but g_blnFlgDelete is left as it is, so a delete mark survives
        ' the clear.
        g_intEntryStatus = 0
        If B4FN.Length Then
            RaiseEvent Deleted(Me, e)
        End If
    End Sub

    ''' <summary>
    ''' Returns 0 when the file exists, 1 when no path is set, 2 when the file is absent, and 9 when
    ''' the existence check throws.
    ''' </summary>
    Private Function FP_GetErrValue() As Integer
        ' 0 が正常
        If g_strFileName.Length = 0 Then
            Return 1
        End If
        Try
            If IO.File.Exists(g_strFileName) Then
                Return 0
            Else
                Return 2
            End If
        Catch ex As Exception
            Return 9
        End Try
    End Function

    Private Function FP_GetErrMSG() As String
        Dim wTitle As String = g_strTitle
        ' A title such as "入力のファイル名" becomes "入力"; the default title has no "の" and is used whole.
        If g_strTitle.Contains("の") Then
            wTitle = g_strTitle.Substring(0, g_strTitle.LastIndexOf("の"))
        End If

        If g_strFileName.Length = 0 Then
            Return "「" & wTitle & "」が指定されていません。"
        End If
        Try
            If IO.File.Exists(g_strFileName) Then
                ' An empty string means the value is valid, mirroring ErrValue 0.
                Return String.Empty
            Else
                Return "「" & wTitle & "」のファイルが実在しません。" & ControlChars.NewLine & g_strFileName
            End If
        Catch ex As Exception
            Return "「" & wTitle & "」I/Oエラー" & ControlChars.NewLine & ex.Message & ControlChars.NewLine & g_strFileName
        End Try
    End Function

    Private Function FP_CheckDeleteFile() As Boolean
        ' Warns and returns True either when a FileName-supplied entry is present in save mode or
        ' when a delete is pending; callers abort on True.
        If g_intEntryStatus = 1 AndAlso g_intUseMode >= 1 Then
            MessageBox2.DialogShow(DirectCast(Me.TopLevelControl, Form), "既にファイルは登録済みです。", g_strTitle, MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)
            Return True
        ElseIf g_blnFlgDelete Then
            MessageBox2.DialogShow(DirectCast(Me.TopLevelControl, Form), "以前に登録されていたファイルが削除指定であるため" & vbCrLf & "新たなファイルは受け付けられません。", g_strTitle, MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Applies the same EntryMode gates as a double-click but skips FP_CheckDeleteFile, so no lock
    ''' warning is shown; despite its name, it shows the save dialog when UseMode is not 0.
    ''' </summary>
    Public Sub ShowOpenFileDialog()
        If g_intEntryMode = 2 Then Exit Sub
        If g_intEntryMode = 1 AndAlso g_intEntryStatus = 1 Then Exit Sub '確定されていた場合
        GP_OpenFileDialog()
    End Sub

    Public Function GetDispFileName(ByVal FullFileName As String, ByVal DispByteSize As Integer) As String
        Return FP_GetDispPathName(FullFileName, DispByteSize)
    End Function
    Public Function GetFileName(ByVal strFileName As String) As String
        Return FP_GetFileName(strFileName)
    End Function
    Public Function GetPathName(ByVal strFileName As String) As String
        Return FP_GetPathName(strFileName)
    End Function
    Public Function GetFileExtension(ByVal strFileName As String) As String
        Return FP_GetFileExtension(strFileName)
    End Function

    ''' <summary>
    ''' Takes effect at the next GP_SetFileName call, that is, the next resize or entry, not
    ''' immediately.
    ''' </summary>
    Public WriteOnly Property DispMode As Integer
        Set(value As Integer)
            g_intDispMode = value
        End Set
    End Property
    Public WriteOnly Property UseMode As Integer
        Set(value As Integer)
            g_intUseMode = value
        End Set
    End Property
    Public WriteOnly Property EntryMode As Integer
        Set(value As Integer)
            g_intEntryMode = value
            '0=OKで表示されたﾌｫﾙﾀﾞにド゜ロップもできるし、ダブルクリックもOK　1=組み込み時に確定され、再指定できない　2=入力不可
        End Set
    End Property
    ''' <summary>
    ''' A non-empty value marks the entry as status 1, which can lock later user entry. Either
    ''' branch resets the delete flag and name, the only way to lift the delete lock.
    ''' </summary>
    Public Property FileName As String
        Get
            Return g_strFileName
        End Get
        Set(value As String)
            If value.Length Then
                GP_SetFileName(value)
                ' Set after GP_SetFileName, so Entried handlers still see the prior status.
                g_intEntryStatus = 1
            Else
                GP_ClearFileName()
            End If
            g_blnFlgDelete = False
            g_strDeleteFileName = String.Empty
        End Set
    End Property
    Public WriteOnly Property DispFileNameBytes As Integer
        Set(value As Integer)
            g_intDispFileNameBytes = value
        End Set
    End Property
    Public WriteOnly Property Title As String
        Set(value As String)
            g_strTitle = value
        End Set
    End Property
    Public WriteOnly Property DialogTitle As String
        Set(value As String)
            g_strDialogTitle = value
        End Set
    End Property
    Public WriteOnly Property FileFilter As String
        Set(value As String)
            g_strFileFilter = value
        End Set
    End Property
    Public WriteOnly Property WindowName As String
        Set(value As String)
            g_strWindowName = value
        End Set
    End Property
    Public WriteOnly Property DefaultToolTipText As String
        Set(value As String)
            g_strToolTipText = value
        End Set
    End Property
    Public WriteOnly Property DefaultExt As String
        Set(value As String)
            g_strDefaultExt = value
        End Set
    End Property
    Public WriteOnly Property ContextMenuText As String
        Set(value As String)
            g_strContextMenuText = value
        End Set
    End Property
    Public WriteOnly Property ContextMenuToolTipText As String
        Set(value As String)
            g_strContextMenuToolTipText = value
        End Set
    End Property
    ''' <summary>
    ''' Builds the menu at most once, using the current text and tooltip fields. Disabling removes
    ''' the items but keeps the strip; enabling again builds a fresh strip.
    ''' </summary>
    Public WriteOnly Property UseContextMenu As Boolean
        Set(value As Boolean)
            If value Then
                If g_blnUseContextMenu = False Then

                    Dim wContextMenuStrip As New ContextMenuStrip
                    Dim mnuContextDelete As New ToolStripMenuItem
                    Me.ContextMenuStrip = wContextMenuStrip
                    wContextMenuStrip.Items.Add(mnuContextDelete)
                    mnuContextDelete.Text = g_strContextMenuText
                    mnuContextDelete.ToolTipText = g_strContextMenuToolTipText
                    ' The Click handler is attached to this item only; clearing the items later
                    ' removes the item from the menu.
                    AddHandler mnuContextDelete.Click, AddressOf ContextDelete_Click
                    g_blnUseContextMenu = True
                End If
            Else
                If g_blnUseContextMenu Then
                    Try
                        Me.ContextMenuStrip.Items.Clear()
                    Catch ex As Exception

                    End Try
                    g_blnUseContextMenu = False
                End If
            End If
        End Set
    End Property
    Public WriteOnly Property UseOverwritePrompt As Boolean
        Set(value As Boolean)
            g_blnUseOverwritePrompt = value
        End Set
    End Property
    ''' <summary>
    ''' Only the file-name part of the stored path, via FP_GetFileName.
    ''' </summary>
    Public ReadOnly Property FileName2 As String
        Get
            Return FP_GetFileName(g_strFileName)
        End Get
    End Property
    Public ReadOnly Property PathName As String
        Get
            Return FP_GetPathName(g_strFileName)
        End Get
    End Property
    Public ReadOnly Property FileExt As String
        Get
            Return FP_GetFileExtension(g_strFileName)
        End Get
    End Property
    Public ReadOnly Property EntryStatus As Integer
        Get
            Return g_intEntryStatus '0=no data, 1=readed data, 2=written(dialogmode or dragdrop)data
        End Get
    End Property

    ''' <summary>
    ''' Recomputed on every read, so it reflects the disk at that moment rather than at entry time.
    ''' </summary>
    Public ReadOnly Property ErrValue As Integer
        Get
            Return FP_GetErrValue()
        End Get
    End Property
    Public ReadOnly Property ErrMSG As String
        Get
            Return FP_GetErrMSG()
        End Get
    End Property
    ''' <summary>
    ''' True from a confirmed menu delete until FileName is next set; read together with
    ''' DeleteFileName.
    ''' </summary>
    Public ReadOnly Property FlgDelete As Boolean
        Get
            Return g_blnFlgDelete
        End Get
    End Property
    Public ReadOnly Property DeleteFileName As String
        Get
            Return g_strDeleteFileName
        End Get
    End Property

End Class
