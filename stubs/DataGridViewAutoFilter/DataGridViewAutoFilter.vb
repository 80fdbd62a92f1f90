' Stand-in for the outside DataGridViewAutoFilter column library, which can't be had here. It holds
' only what the viewer calls: a text column whose header has a drop-down button listing "(All)" and
' the distinct values of that column, and RemoveFilter.

''' <summary>
''' A text box column whose header cell filters the grid's BindingSource on this column.
''' </summary>
Public Class DataGridViewAutoFilterTextBoxColumn
    Inherits DataGridViewTextBoxColumn

    Public Sub New()
        HeaderCell = New DataGridViewAutoFilterColumnHeaderCell()
        ' The header cell sorts on a click outside its button.
        SortMode = DataGridViewColumnSortMode.Programmatic
    End Sub

    ''' <summary>How many lines the drop-down list shows before it scrolls.</summary>
    Public Property DropDownListBoxMaxLines As Integer = 20
End Class

Public Class DataGridViewAutoFilterColumnHeaderCell
    Inherits DataGridViewColumnHeaderCell

    Private Const AllText As String = "(All)"
    Private Const ButtonSize As Integer = 14
    Private WithEvents dropDown As ListBox

    ''' <summary>Clears the filter of the grid's BindingSource when it has one.</summary>
    Public Shared Sub RemoveFilter(grid As DataGridView)
        Dim source = TryCast(grid.DataSource, BindingSource)
        If source IsNot Nothing AndAlso Not String.IsNullOrEmpty(source.Filter) Then source.RemoveFilter()
    End Sub

    Private Function ButtonBounds(cellBounds As Rectangle) As Rectangle
        Return New Rectangle(cellBounds.Right - ButtonSize - 2, cellBounds.Top + (cellBounds.Height - ButtonSize) \ 2, ButtonSize, ButtonSize)
    End Function

    Protected Overrides Sub Paint(graphics As Graphics, clipBounds As Rectangle, cellBounds As Rectangle, rowIndex As Integer,
                                  dataGridViewElementState As DataGridViewElementStates, value As Object, formattedValue As Object,
                                  errorText As String, cellStyle As DataGridViewCellStyle, advancedBorderStyle As DataGridViewAdvancedBorderStyle,
                                  paintParts As DataGridViewPaintParts)
        MyBase.Paint(graphics, clipBounds, cellBounds, rowIndex, dataGridViewElementState, value, formattedValue, errorText, cellStyle, advancedBorderStyle, paintParts)
        ControlPaint.DrawComboButton(graphics, ButtonBounds(cellBounds), ButtonState.Flat)
    End Sub

    Private WithEvents grid As DataGridView

    ' The grid's header click event is used rather than the cell's OnMouseClick, which Mono's grid
    ' does not call.
    Protected Overrides Sub OnDataGridViewChanged()
        MyBase.OnDataGridViewChanged()
        grid = DataGridView
    End Sub

    Private Sub grid_ColumnHeaderMouseClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles grid.ColumnHeaderMouseClick
        If e.ColumnIndex <> ColumnIndex OrElse e.Button <> MouseButtons.Left OrElse OwningColumn Is Nothing Then Exit Sub
        Dim cellBounds = grid.GetCellDisplayRectangle(ColumnIndex, -1, False)
        If ButtonBounds(New Rectangle(0, 0, cellBounds.Width, cellBounds.Height)).Contains(e.X, e.Y) Then
            ShowDropDown(cellBounds)
        ElseIf grid.DataSource IsNot Nothing Then
            Dim direction = If(SortGlyphDirection = SortOrder.Ascending, ComponentModel.ListSortDirection.Descending, ComponentModel.ListSortDirection.Ascending)
            grid.Sort(OwningColumn, direction)
        End If
    End Sub

    ''' <summary>The distinct values of this column in the table that the BindingSource binds.</summary>
    Private Function ColumnValues(source As BindingSource) As List(Of String)
        Dim values As New SortedSet(Of String)
        Dim view = TryCast(source.List, DataView)
        If view Is Nothing Then Return values.ToList()
        For Each row As DataRow In view.Table.Rows
            If row.RowState <> DataRowState.Deleted Then values.Add(row(OwningColumn.DataPropertyName).ToString)
        Next
        Return values.ToList()
    End Function

    Private Sub ShowDropDown(cellBounds As Rectangle)
        Dim source = TryCast(DataGridView.DataSource, BindingSource)
        If source Is Nothing Then Exit Sub
        HideDropDown()
        dropDown = New ListBox With {.IntegralHeight = True}
        dropDown.Items.Add(AllText)
        dropDown.Items.AddRange(ColumnValues(source).ToArray())
        Dim maxLines = CType(OwningColumn, DataGridViewAutoFilterTextBoxColumn).DropDownListBoxMaxLines
        dropDown.Height = Math.Min(dropDown.Items.Count, Math.Max(maxLines, 1)) * dropDown.ItemHeight + 4
        dropDown.Width = Math.Max(cellBounds.Width, 120)
        dropDown.Location = New Point(Math.Min(cellBounds.Left, Math.Max(0, DataGridView.ClientSize.Width - dropDown.Width)), cellBounds.Bottom)
        DataGridView.Controls.Add(dropDown)
        dropDown.BringToFront()
        dropDown.Focus()
    End Sub

    Private Sub HideDropDown()
        If dropDown Is Nothing Then Exit Sub
        Dim list = dropDown
        dropDown = Nothing
        If list.Parent IsNot Nothing Then list.Parent.Controls.Remove(list)
        list.Dispose()
    End Sub

    ''' <summary>Sets the filter to this column equal to the chosen value; "(All)" clears it.</summary>
    Private Sub ApplyChoice()
        If dropDown Is Nothing OrElse dropDown.SelectedItem Is Nothing Then Exit Sub
        Dim choice = dropDown.SelectedItem.ToString()
        Dim source = TryCast(DataGridView.DataSource, BindingSource)
        HideDropDown()
        If source Is Nothing Then Exit Sub
        If choice = AllText Then
            source.RemoveFilter()
        Else
            source.Filter = "[" & OwningColumn.DataPropertyName & "] = '" & choice.Replace("'", "''") & "'"
        End If
    End Sub

    Private Sub dropDown_MouseClick(sender As Object, e As MouseEventArgs) Handles dropDown.MouseClick
        ApplyChoice()
    End Sub

    Private Sub dropDown_KeyDown(sender As Object, e As KeyEventArgs) Handles dropDown.KeyDown
        If e.KeyCode = Keys.Enter Then ApplyChoice()
        If e.KeyCode = Keys.Escape Then HideDropDown()
    End Sub

    Private Sub dropDown_LostFocus(sender As Object, e As EventArgs) Handles dropDown.LostFocus
        HideDropDown()
    End Sub
End Class
