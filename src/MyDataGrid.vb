''' <summary>
''' The grid the list forms use; main.Css recognises it by its type name.
''' </summary>
Public Class MyDataGrid
    Inherits DataGridView
    Private ValueChangedCells As New List(Of Point)

    ''' <summary>
    ''' mono shows a column made from the data source with its Name as header, so the renaming in
    ''' DGVLieSub put field names in the headers; .NET keeps the data source's column name as header.
    ''' </summary>
    Protected Overrides Sub OnColumnAdded(e As DataGridViewColumnEventArgs)
        If e.Column.IsDataBound Then e.Column.HeaderText = e.Column.HeaderText
        MyBase.OnColumnAdded(e)
    End Sub

    ''' <summary>
    ''' mono keeps the index of the first column scrolled into view when the columns are cleared,
    ''' and painting a grid with fewer columns than that fails: rebuilding a grid scrolled to the
    ''' right (DGVSQL.Show after saving) ended the program. The grid goes back to its first column.
    ''' </summary>
    Protected Overrides Sub OnPaint(e As PaintEventArgs)
        Dim FirstCol = GetType(DataGridView).GetField("first_col_index", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        If FirstCol IsNot Nothing AndAlso FirstCol.GetValue(Me) > 0 AndAlso FirstCol.GetValue(Me) >= ColumnCount Then
            FirstCol.SetValue(Me, 0)
            HorizontalScrollBar.Value = 0
            HorizontalScrollingOffset = 0
        End If
        MyBase.OnPaint(e)
    End Sub

    ''' <summary>
    ''' mono raises CellValueChanged again when a handler stores an equal value (True over True) in
    ''' the cell it is handling, and the handlers that tick their row would call themselves without
    ''' end; .NET raises it only for a changed value.
    ''' </summary>
    Protected Overrides Sub OnCellValueChanged(e As DataGridViewCellEventArgs)
        Dim cell As New Point(e.ColumnIndex, e.RowIndex)
        If ValueChangedCells.Contains(cell) Then Exit Sub
        ValueChangedCells.Add(cell)
        Try
            MyBase.OnCellValueChanged(e)
        Finally
            ValueChangedCells.Remove(cell)
        End Try
    End Sub
End Class
