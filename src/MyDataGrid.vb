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
