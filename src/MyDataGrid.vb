''' <summary>
''' The grid the list forms use; main.Css recognises it by its type name.
''' </summary>
Public Class MyDataGrid
    Inherits DataGridView
End Class
