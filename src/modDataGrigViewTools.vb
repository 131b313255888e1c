''' <summary>
''' DataGridView の列定義・初期設定・列幅と並び順の保存/復元・並べ替えの共通処理。
''' </summary>
Friend Module modDataGrigViewTools

    ''' <summary>
    ''' Settings for one column: arrays of these are built by GP_SetColumnInfo, applied by
    ''' GP_InitDataGridView1, and their widths are replaced by GP_AdjustColumnWidth.
    ''' </summary>
    Friend Structure g_typDGVColInfo
        Dim HeaderText As String
        Dim Width As Integer
        Dim Alignment As DataGridViewContentAlignment
        Dim SortMode As DataGridViewColumnSortMode
        Dim ToolTipText As String
        Dim [ReadOnly] As Boolean
    End Structure

    ''' <summary>
    ''' Separator for the saved width and display-index strings, used by both the writing and the
    ''' reading functions.
    ''' </summary>
    Private Const g_cnsSep As Char = ","c

    Friend Sub GP_SetColumnInfo(ByRef tblColInfo() As g_typDGVColInfo, ByVal strHeader As String, ByVal intWidth As Integer,
                                ByVal enmAlign As DataGridViewContentAlignment, ByVal enmSortMode As DataGridViewColumnSortMode,
                                ByVal strToolTip As String, ByVal blnReadOnly As Boolean)
        ' A Nothing array starts at index 0, so the first call creates a one-element array and
        ' each later call appends the next column.
        Dim intIdx As Integer = If(tblColInfo Is Nothing, 0, tblColInfo.Length)
        ReDim Preserve tblColInfo(intIdx)
        tblColInfo(intIdx) = New g_typDGVColInfo With {.HeaderText = strHeader, .Width = intWidth, .Alignment = enmAlign,
            .SortMode = enmSortMode, .ToolTipText = strToolTip, .ReadOnly = blnReadOnly}
    End Sub

    ''' <summary>
    ''' 列を作成してグリッドを設定する。中央揃えで編集可の列はチェックボックス列。
    ''' intFrozen：固定する列(-1 なし)　intRowHeight：行の高さ　colAlternate：交互の行の背景色
    ''' </summary>
    Friend Sub GP_InitDataGridView1(ByVal dgv As DataGridView, ByVal tblColInfo() As g_typDGVColInfo,
                                    ByVal intFrozen As Integer, ByVal intRowHeight As Integer,
                                    ByVal enmSelectionMode As DataGridViewSelectionMode,
                                    ByVal blnReadOnly As Boolean, ByVal blnResizeColumns As Boolean, ByVal blnOrderColumns As Boolean,
                                    ByVal blnAddRows As Boolean, ByVal blnDeleteRows As Boolean,
                                    ByVal colAlternate As Color, ByVal colHeader As Color,
                                    ByVal blnRowHeaders As Boolean, ByVal blnColumnHeaders As Boolean)
        With dgv
            .Columns.Clear()
            For Each typ As g_typDGVColInfo In tblColInfo
                Dim col As DataGridViewColumn
                ' Centered editable columns become checkbox columns; every other column, including
                ' a centered read-only one, becomes a text column.
                If typ.Alignment = DataGridViewContentAlignment.MiddleCenter AndAlso Not typ.ReadOnly Then
                    col = New DataGridViewCheckBoxColumn
                Else
                    col = New DataGridViewTextBoxColumn
                End If
                col.HeaderText = typ.HeaderText
                col.Width = typ.Width
                col.DefaultCellStyle.Alignment = typ.Alignment
                col.SortMode = typ.SortMode
                col.ToolTipText = typ.ToolTipText
                col.ReadOnly = typ.ReadOnly
                .Columns.Add(col)
            Next
            ' An out-of-range value such as -1 freezes nothing; freezing one column also freezes
            ' every column displayed to its left.
            If intFrozen >= 0 AndAlso intFrozen < .Columns.Count Then .Columns(intFrozen).Frozen = True
            .RowTemplate.Height = intRowHeight
            .SelectionMode = enmSelectionMode
            .ReadOnly = blnReadOnly
            .AllowUserToResizeColumns = blnResizeColumns
            .AllowUserToOrderColumns = blnOrderColumns
            .AllowUserToAddRows = blnAddRows
            .AllowUserToDeleteRows = blnDeleteRows
            .AllowUserToResizeRows = False
            ' Color.Empty leaves the grid's default colors untouched.
            If Not colAlternate.IsEmpty Then .AlternatingRowsDefaultCellStyle.BackColor = colAlternate
            If Not colHeader.IsEmpty Then
                ' Header visual styles have to be off, otherwise the themed header ignores the
                ' custom back color.
                .EnableHeadersVisualStyles = False
                .ColumnHeadersDefaultCellStyle.BackColor = colHeader
            End If
            .RowHeadersVisible = blnRowHeaders
            .ColumnHeadersVisible = blnColumnHeaders
        End With
    End Sub

    Friend Function FP_GetDefaultColumnWidth(ByVal tblColInfo() As g_typDGVColInfo) As Integer()
        ' Returns the widths currently in the array, so calling it after GP_AdjustColumnWidth
        ' gives the saved widths rather than the defaults.
        Return tblColInfo.Select(Function(typ) typ.Width).ToArray()
    End Function

    ''' <summary>保存された列幅("," 区切り)を反映する。列数が違えば無視。</summary>
    Friend Sub GP_AdjustColumnWidth(ByRef tblColInfo() As g_typDGVColInfo, ByVal strSaved As String)
        ' Example: "80,120,60" applies to a three-column table; any other count leaves every width
        ' as it is.
        Dim tblWidth() As String = strSaved.Split(g_cnsSep)
        If tblWidth.Length <> tblColInfo.Length Then Exit Sub
        For i As Integer = 0 To tblColInfo.GetUpperBound(0)
            Dim intWidth As Integer
            ' A non-numeric or non-positive entry keeps that column's width, while the other
            ' entries still apply.
            If Integer.TryParse(tblWidth(i), intWidth) AndAlso intWidth > 0 Then tblColInfo(i).Width = intWidth
        Next
    End Sub

    Friend Function FP_GetDGVColumnWidth(ByVal dgv As DataGridView) As String
        ' Widths are listed in column-index order, not display order, which is the order
        ' GP_AdjustColumnWidth reads them.
        Return String.Join(g_cnsSep, dgv.Columns.Cast(Of DataGridViewColumn).Select(Function(col) col.Width.ToString))
    End Function

    Friend Function FP_GetDGVColumnDisplayIndex(ByVal dgv As DataGridView) As String
        ' Entry i is the display position of column i.
        Return String.Join(g_cnsSep, dgv.Columns.Cast(Of DataGridViewColumn).Select(Function(col) col.DisplayIndex.ToString))
    End Function

    Friend Sub GP_AdjustDGVColumnDisplayIndex(ByVal dgv As DataGridView, ByVal strSaved As String)
        Dim tblIndex() As String = strSaved.Split(g_cnsSep)
        ' The whole string is rejected if the count differs or any entry is out of range, so no
        ' partial order is applied.
        If tblIndex.Length <> dgv.Columns.Count Then Exit Sub
        Dim tblValue(tblIndex.GetUpperBound(0)) As Integer
        For i As Integer = 0 To tblIndex.GetUpperBound(0)
            If Not Integer.TryParse(tblIndex(i), tblValue(i)) OrElse tblValue(i) < 0 OrElse tblValue(i) >= tblIndex.Length Then Exit Sub
        Next
        '表示位置の小さい順に設定する
        For Each i As Integer In Enumerable.Range(0, tblValue.Length).OrderBy(Function(n) tblValue(n))
            ' Assigning in ascending target order means each later move never shifts a column
            ' already placed; for example, "2,0,1" sets column 1 to 0, then column 2 to 1, then
            ' column 0 to 2.
            dgv.Columns(i).DisplayIndex = tblValue(i)
        Next
    End Sub

    ''' <summary>列幅と並び順を既定に戻す。blnNoConfirm が False なら確認する。</summary>
    Friend Sub GP_ResetDGVColumnChange(ByVal frm As Form, ByVal dgv As DataGridView, ByVal tblDefaultWidth() As Integer,
                                       ByVal strTitle As String, ByVal blnNoConfirm As Boolean)
        ' Any answer other than Yes cancels; with blnNoConfirm True the reset runs without asking.
        If Not blnNoConfirm AndAlso MessageBox2.DialogShow(frm, "列の幅と並び順を初期状態に戻しますか？", strTitle,
                MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) <> DialogResult.Yes Then Exit Sub
        For i As Integer = 0 To dgv.Columns.Count - 1
            ' The display order follows the column index; a width is reset only for columns
            ' covered by the default-width array.
            dgv.Columns(i).DisplayIndex = i
            If i <= tblDefaultWidth.GetUpperBound(0) Then dgv.Columns(i).Width = tblDefaultWidth(i)
        Next
    End Sub

    Friend Sub ScrollToAddedRow(ByVal dgv As DataGridView, ByVal intRow As Integer)
        ' An out-of-range row, including -1, is ignored.
        If intRow < 0 OrElse intRow >= dgv.Rows.Count Then Exit Sub
        dgv.ClearSelection()
        dgv.Rows(intRow).Selected = True
        ' The selected row becomes the first visible row.
        dgv.FirstDisplayedScrollingRowIndex = intRow
    End Sub

    ''' <summary>Programmatic の列は Tag の列番号(非表示列)の値で並べ替える。</summary>
    Friend Sub DGV_ColumnHeaderMouseClick(ByVal sender As Object, ByVal e As DataGridViewCellMouseEventArgs)
        Dim dgv As DataGridView = DirectCast(sender, DataGridView)
        Dim col As DataGridViewColumn = dgv.Columns(e.ColumnIndex)
        '前に並べ替えた列の印は消す(印は最後に並べ替えた列だけ)
        For Each colOther As DataGridViewColumn In dgv.Columns
            If colOther IsNot col Then colOther.HeaderCell.SortGlyphDirection = SortOrder.None
        Next
        ' Only Programmatic columns whose Tag holds a column index are sorted here.
        If col.SortMode <> DataGridViewColumnSortMode.Programmatic OrElse col.Tag Is Nothing Then Exit Sub
        ' The first click, when the glyph is None, sorts ascending; after that each click toggles
        ' the direction.
        Dim enmOrder As SortOrder = If(col.HeaderCell.SortGlyphDirection = SortOrder.Ascending, SortOrder.Descending, SortOrder.Ascending)
        ' The grid is sorted by the column whose index is in Tag, while the glyph goes on the
        ' clicked column.
        dgv.Sort(dgv.Columns(CInt(col.Tag)), If(enmOrder = SortOrder.Ascending,
                 System.ComponentModel.ListSortDirection.Ascending, System.ComponentModel.ListSortDirection.Descending))
        col.HeaderCell.SortGlyphDirection = enmOrder
    End Sub

    ''' <summary>セルを読取専用にして色で示す。</summary>
    Friend Sub GP_SetLockDataGridViewCell(ByVal objCell As DataGridViewCell)
        objCell.ReadOnly = True
        ' The selection back color matches the normal back color, so a locked cell looks the same
        ' when selected.
        objCell.Style.BackColor = g_cnsColorJenreReadOnly
        objCell.Style.SelectionBackColor = g_cnsColorJenreReadOnly
    End Sub

End Module
