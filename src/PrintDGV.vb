Imports System.Drawing.Printing
''' <summary>
''' Print preview of a grid: the visible columns as a table, titles on every page.
''' </summary>
Public Class PrintDGV
    Private WithEvents Doc As New PrintDocument
    Private Grid As DataGridView
    ''' <summary>
    ''' Index of the next grid row to print. It carries over between PrintPage calls, so each page
    ''' resumes where the last one stopped.
    ''' </summary>
    Private RowV As Integer

    Public Sub PrintPreview(ByVal GridV As DataGridView)
        Grid = GridV
        Dim pv As New PrintPreviewDialog
        pv.Document = Doc
        pv.WindowState = FormWindowState.Maximized
        pv.ShowDialog()
    End Sub

    Private Sub Doc_BeginPrint(ByVal sender As Object, ByVal e As PrintEventArgs) Handles Doc.BeginPrint
        ' The preview renders once and may print again from its own button, so each run must start
        ' again at the first row.
        RowV = 0
    End Sub

    Private Sub Doc_PrintPage(ByVal sender As Object, ByVal e As PrintPageEventArgs) Handles Doc.PrintPage
        Dim cols = (From c As DataGridViewColumn In Grid.Columns Where c.Visible Order By c.DisplayIndex).ToList
        Dim f As Font = Grid.Font
        Dim h As Integer = CInt(f.GetHeight(e.Graphics)) + 6
        ' At least 1, so a grid with no visible columns cannot divide by zero below.
        Dim allW As Integer = Math.Max(1, cols.Sum(Function(c) c.Width))
        ' Columns only ever shrink to fit, never grow: visible widths summing 1300 against a 650
        ' margin give k 0.5, so a 200-wide column prints 100 wide.
        Dim k As Single = Math.Min(1.0F, CSng(e.MarginBounds.Width / allW))
        Dim y As Integer = e.MarginBounds.Top
        Dim DrawRow = Sub(texts As IEnumerable(Of String), bold As Boolean)
                          Dim x As Single = e.MarginBounds.Left
                          For Each t In texts.Zip(cols, Function(s, c) New With {s, c.Width})
                              Dim r As New RectangleF(x, y, t.Width * k, h)
                              e.Graphics.DrawRectangle(Pens.Black, r.X, r.Y, r.Width, r.Height)
                              e.Graphics.DrawString(t.s, If(bold, New Font(f, FontStyle.Bold), f), Brushes.Black, r)
                              x += r.Width
                          Next
                          y += h
                      End Sub
        DrawRow(cols.Select(Function(c) c.HeaderText), True)
        ' The header is already drawn at the page top; rows stop once the next one would cross the
        ' bottom margin.
        Do While RowV < Grid.Rows.Count AndAlso y + h <= e.MarginBounds.Bottom
            Dim row As DataGridViewRow = Grid.Rows(RowV)
            RowV += 1
            ' The placeholder new row still advances RowV but prints nothing.
            If row.IsNewRow Then Continue Do
            DrawRow(cols.Select(Function(c) CStr(row.Cells(c.Index).FormattedValue)), False)
        Loop
        ' Another page is asked for only while a real row remains; a lone trailing new row ends
        ' the document.
        e.HasMorePages = RowV < Grid.Rows.Count AndAlso Not Grid.Rows(RowV).IsNewRow
    End Sub
End Class
