''' <summary>
''' A modal dialog for picking categories: it lists every category in g_tblJenre that is not marked
''' deleted as a grid row with a checkbox, pre-checking the IDs passed in through prpSelectJenre.
''' Each time the form is shown the grid is rebuilt. OK validates the checks and collects the
''' checked IDs, then closes. prpSelectJenre must be set before the form is shown, because the fill
''' step searches that array. After closing, the caller reads prpReturnValue, which is True only
''' when OK passed validation, and reads the chosen IDs from prpSelectJenre.
''' </summary>
Friend Class dlgSelectJenre
    Private Const g_conColMax As Integer = 2    'チェックボックス含めると×3

    Private g_objOmitDoubleClick As clsOmitDoubleClick2
    Private g_blnEnabledODC As Boolean = False
    Private g_tblSelectJenre() As Integer
    Private g_blnReturnValue As Boolean = False

    Friend Sub New()
        ' Windows フォーム デザイナーで必要です。
        InitializeComponent()

        ' In the designer the constructor stops here, so the double-click helper and the grid
        ' columns are not set up there.
        If Me.DesignMode = True Then Exit Sub

        With Me
            g_objOmitDoubleClick = New clsOmitDoubleClick2(Me, True, g_blnEnabledODC)

            Dim typDGVColInfo() As modDataGrigViewTools.g_typDGVColInfo = Nothing
            ' There are four columns: the checkbox, the ID, the name, and a hidden index back into
            ' g_tblJenre. The last argument of each call differs only for the checkbox column.
            modDataGrigViewTools.GP_SetColumnInfo(typDGVColInfo, "選択", 42, _
                                                  DataGridViewContentAlignment.MiddleCenter, _
                                                  DataGridViewColumnSortMode.NotSortable, "", False)
            modDataGrigViewTools.GP_SetColumnInfo(typDGVColInfo, "ID", 40, _
                                                  DataGridViewContentAlignment.MiddleRight, _
                                                  DataGridViewColumnSortMode.NotSortable, "", True)
            modDataGrigViewTools.GP_SetColumnInfo(typDGVColInfo, "分類名", 250, _
                                                  DataGridViewContentAlignment.MiddleLeft, _
                                                  DataGridViewColumnSortMode.NotSortable, "", True)
            modDataGrigViewTools.GP_SetColumnInfo(typDGVColInfo, "IDX", 40, _
                                                  DataGridViewContentAlignment.MiddleRight, _
                                                  DataGridViewColumnSortMode.NotSortable, "", True)

            modDataGrigViewTools.GP_InitDataGridView1(DGV_JENRE, typDGVColInfo, -1, 20, _
                                                      DataGridViewSelectionMode.CellSelect, _
                                                      False, False, False, True, False, _
                                                      Nothing, Nothing, False, True)
            With DGV_JENRE
                .EditMode = DataGridViewEditMode.EditOnEnter
                .AllowUserToAddRows = False

                With .DefaultCellStyle
                    .BackColor = Color.White
                    ' The selection colours match the normal colours, so a selected cell looks the
                    ' same as any other cell.
                    .SelectionBackColor = Color.White
                    .ForeColor = Color.Black
                    .SelectionForeColor = Color.Black
                End With
                ' Column 3 holds the row's position in g_tblJenre. FP_CheckForm reads it back, so
                ' hiding it must not remove it.
                .Columns(3).Visible = False
            End With

            Call GP_AdjustFormSizeByDpi(Me)
        End With
    End Sub

    Private Sub Form_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        My.Application.TargetForm = Me
    End Sub

    Private Sub Form_Shown(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Shown
        ' This resets on every show, so a reused dialog reports False unless OK validates again.
        g_blnReturnValue = False

        Call GP_ShowForm()
        g_objActiveForm = Me
        g_objOmitDoubleClick.Shown = True
    End Sub

    Private Sub BTN_CANCEL_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTN_CANCEL.Click
        If g_blnEnabledODC = True Then    ' DoubleClock処理の抑止確認
            ' The double-click check is passed True here for Cancel and False for OK.
            If g_objOmitDoubleClick.CheckDoubleClick(True) = True Then Exit Sub
            Me.Close()
        End If
    End Sub

    Private Sub BTN_OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTN_OK.Click
        If g_blnEnabledODC = True Then    ' DoubleClock処理の抑止確認
            If g_objOmitDoubleClick.CheckDoubleClick(False) = True Then Exit Sub
            Call GP_OK_Click()
        End If
    End Sub

    Private Sub GP_ShowForm()
        With Me
            Dim intFormIdx As Integer = 0
            Dim intIdx As Integer = -1
            With Me.DGV_JENRE
                ' The grid is hidden and its scrollbars are turned off while the rows are cleared
                ' and added, then both are restored after the loop.
                .Visible = False
                If .Rows.Count <> 0 Then .Rows.Clear()  ' 行削除
                .ScrollBars = ScrollBars.None
                Do While intFormIdx <= g_tblJenre.GetUpperBound(0)
                    If g_tblJenre(intFormIdx).Deleted = False Then
                        intIdx += 1
                        .Rows.Add()
                        With .Rows(intIdx)
                            ' Array.IndexOf throws if g_tblSelectJenre is Nothing, so
                            ' prpSelectJenre must be assigned before the form is shown.
                            .Cells(0).Value = Array.IndexOf(g_tblSelectJenre, g_tblJenre(intFormIdx).ID) >= 0
                            .Cells(1).Value = g_tblJenre(intFormIdx).ID
                            .Cells(2).Value = g_tblJenre(intFormIdx).Name
                            ' Deleted entries are skipped, so row numbers and table indexes can
                            ' differ. For example, if entry 1 is deleted, row 1 stores index 2.
                            .Cells(3).Value = intFormIdx
                        End With
                    End If
                    intFormIdx += 1
                Loop
                .Visible = True
                .ScrollBars = ScrollBars.Both
            End With
        End With
    End Sub

    Private Sub GP_OK_Click()
        If FP_CheckForm() = False Then Exit Sub

        g_blnReturnValue = True

        Me.Close()
    End Sub

    Private Function FP_CheckForm() As Boolean
        Dim intFormIdx As Integer = 0
        Dim intSelectIdx As Integer = -1
        Dim intTblIdx As Integer = 0
        Dim strMessage As String = String.Empty
        Dim intNoSecret As Integer = 0      'シークレットがチェックされてない
        Dim intNoOther As Integer = 0      'その他がチェックされてない
        ' ReDim to -1 gives an empty array, which is then rebuilt from the checked rows before any
        ' validation runs.
        ReDim g_tblSelectJenre(intSelectIdx)
        With DGV_JENRE
            Do While intFormIdx < .Rows.Count
                With .Rows(intFormIdx)
                    If .Cells(0).Value = True Then
                        ' intSelectIdx ends as the number of checked rows minus one. For example,
                        ' three checks leave it at 2, and no checks leave it at -1.
                        intSelectIdx += 1                                       ' 上限を加算
                        ReDim Preserve g_tblSelectJenre(intSelectIdx)           ' 配列を再定義(容量変更)
                        intTblIdx = CInt(.Cells(3).Value)                       ' g_typJenr()のインデックスをセット
                        g_tblSelectJenre(intSelectIdx) = g_tblJenre(intTblIdx).ID
                        Select Case g_tblJenre(intTblIdx).ID
                            Case 9998 'シークレット
                                intNoSecret += 1
                            Case 9999 'その他
                                intNoOther += 1
                        End Select
                    End If
                End With
                intFormIdx += 1
            Loop
        End With

        If intSelectIdx < 0 Then
            Call GP_AppendMessage(strMessage, "｢選択｣に１つもチェックがありません。")
        ElseIf intNoSecret = 1 AndAlso intSelectIdx >= 1 Then
            Call GP_AppendMessage(strMessage, "｢シークレット｣は他の分類と併用できません。")
        ElseIf intNoOther = 1 AndAlso intSelectIdx >= 1 Then
            Call GP_AppendMessage(strMessage, "｢(その他)｣は他の分類と併用できません。")
        End If

        If strMessage.Length <> 0 Then
            MessageBox2.DialogShow(Me, strMessage, "シンプルなパスワード管理ツール２", _
                                   MessageBoxButtons.OK, MessageBoxIcon.Exclamation, _
                                   MessageBoxDefaultButton.Button1)
            Return False
        End If

        Return True
    End Function

    Friend WriteOnly Property prpTitle As String
        Set(value As String)
            Text = "分類選択(" & value & ")"
        End Set
    End Property

    Friend Property prpSelectJenre() As Integer()
        Get
            ' The caller gets a copy, so changing the returned array does not change the dialog's
            ' selection. The setter stores the array it is given as is.
            Return CType(g_tblSelectJenre.Clone, Integer())
        End Get
        Set(value As Integer())
            g_tblSelectJenre = value
        End Set
    End Property

    Friend ReadOnly Property prpReturnValue As Boolean
        Get
            Return g_blnReturnValue
        End Get
    End Property

End Class
