''' <summary>
''' The grid the list forms use; main.Css recognises it by its type name.
''' </summary>
Public Class MyDataGrid
    Inherits DataGridView
    Private SeenValues As New Runtime.CompilerServices.ConditionalWeakTable(Of DataGridViewCell, Object)
    ' mono's private field behind the first scrolled column; Nothing on .NET.
    Private Shared ReadOnly FirstCol As Reflection.FieldInfo = GetType(DataGridView).GetField("first_col_index", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
    Private Shared ReadOnly IsMono As Boolean = Type.GetType("Mono.Runtime") IsNot Nothing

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
        If FirstCol IsNot Nothing AndAlso FirstCol.GetValue(Me) > 0 AndAlso FirstCol.GetValue(Me) >= ColumnCount Then
            FirstCol.SetValue(Me, 0)
            HorizontalScrollBar.Value = 0
            HorizontalScrollingOffset = 0
        End If
        MyBase.OnPaint(e)
    End Sub

    ''' <summary>
    ''' mono raises CellValueChanged whenever a cell is given an equal value (True over True, the
    ''' same row number again); .NET raises it only for a changed value. Otherwise the handlers that
    ''' tick their row call themselves without end, and a list filled twice (its page-size box and
    ''' its Load) ticks every row and opens a form per row. The value each cell last raised it with
    ''' is kept to compare.
    ''' </summary>
    Protected Overrides Sub OnCellValueChanged(e As DataGridViewCellEventArgs)
        If e.RowIndex >= 0 AndAlso e.ColumnIndex >= 0 Then
            Dim cell = Rows(e.RowIndex).Cells(e.ColumnIndex), seen As Object = Nothing
            If SeenValues.TryGetValue(cell, seen) AndAlso Equals(seen, cell.Value) Then Exit Sub
            SeenValues.Remove(cell)
            SeenValues.Add(cell, cell.Value)
        End If
        MyBase.OnCellValueChanged(e)
    End Sub

    ''' <summary>
    ''' mono never raises CellContentDoubleClick, so the lists that open a party's notes or a note
    ''' on a double-click did nothing. Under mono a double-click on a cell raises it here.
    ''' </summary>
    Protected Overrides Sub OnCellDoubleClick(e As DataGridViewCellEventArgs)
        MyBase.OnCellDoubleClick(e)
        If IsMono AndAlso e.RowIndex >= 0 AndAlso e.ColumnIndex >= 0 Then OnCellContentDoubleClick(e)
    End Sub
End Class
