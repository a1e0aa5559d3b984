''' <summary>
''' Prints or previews an image of another form or control, optionally hiding one control while the
''' image is taken. PrintSub hides or shows that control, sizes this form and PictureBox1 to the
''' target, and remembers both objects so FormClosed can show the control again. PrintB and ViewB
''' capture the target into memoryImage, and the PrintPage handler draws it. ViewA puts a screen
''' copy into PictureBox1 and shows this form. PrintA prints through PrintForm1, and Setup stores
''' page settings on PrintDocument1.
''' </summary>
Public Class MyPrint

    Private memoryImage As Bitmap
    Private PrintObj, NoPrintObj As Object
    '此为辅助函数，用于拷贝屏幕图象，不用管他
    '这个函数将创建一个用于显示指定控件及其背景的位图对象
    '这对于打印不显示边框的窗体，或打印总是置于其他窗体或控件之上的控件很有帮助
    '此方法可以打印 PictureBox 并在容器的背景上创建一个控件，包括 Panel 和 PictureBox 控件
    <System.Runtime.InteropServices.DllImport("gdi32.dll", EntryPoint:="BitBlt", ExactSpelling:=True, CharSet:=System.Runtime.InteropServices.CharSet.Ansi, SetLastError:=True)> _
    Private Shared Function BitBlt( _
    ByVal hdcDest As IntPtr, _
    ByVal nXDest As Integer, _
    ByVal nYDest As Integer, _
    ByVal nWidth As Integer, _
    ByVal nHeight As Integer, _
    ByVal hdcSrc As IntPtr, _
    ByVal nXSrc As Integer, _
    ByVal nYSrc As Integer, _
    ByVal dwRop As Integer _
    ) As Long
    End Function
    ''' <summary>
    ''' The target is late bound, so it must expose CreateGraphics, Size and ClientRectangle. The
    ''' bitmap takes the full Size, but only the client area is copied, so any border strip stays
    ''' blank.
    ''' </summary>
    Private Sub CaptureScreen(ByVal PrintObjVar As Object)
        '进入的参数为 窗体中需要打印的部分的对象
        Dim g, myGraphics As Graphics
        Dim dc1, dc2 As IntPtr
        g = PrintObjVar.CreateGraphics()
        Dim s As Size = PrintObjVar.Size
        ' Disposes the previous capture before replacing it, because each print or preview makes a
        ' new bitmap.
        If memoryImage IsNot Nothing Then memoryImage.Dispose()
        memoryImage = New Bitmap(s.Width, s.Height, g)
        myGraphics = Graphics.FromImage(memoryImage)
        dc1 = g.GetHdc
        dc2 = myGraphics.GetHdc
        BitBlt(dc2, 0, 0,
               PrintObjVar.ClientRectangle.Width,
               PrintObjVar.ClientRectangle.Height,
               dc1, 0, 0, 13369376)
        ' Both device contexts are released before their Graphics objects are disposed.
        g.ReleaseHdc(dc1)
        myGraphics.ReleaseHdc(dc2)
        g.Dispose()
        myGraphics.Dispose()
    End Sub

    ''' <summary>
    ''' Draws at 0,0 on the page, so the page margins are ignored, and the capture is printed as a
    ''' single page.
    ''' </summary>
    Private Sub PrintDocument1_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
        e.Graphics.DrawImage(memoryImage, 0, 0)
    End Sub

    Private Sub PrintSub(ByVal PrintObjVar As Object, ByVal NoPrintVar As Object, ByVal ActVar As Short)
        ' Short limits the sizes to 32767, and a larger Width or Height overflows when assigned.
        Dim W, H As Short
        '进入的参数为：
        'PrintObjVar = 需要打印的窗体对象，
        'action = 动作(1-打印. 0-预览)
        If ActVar = 1 Then
            NoPrintVar.Visible = False
        Else
            NoPrintVar.Visible = True
        End If

        ' Kept so MyPrint_FormClosed can make the hidden control visible again.
        PrintObj = PrintObjVar
        NoPrintObj = NoPrintVar

        W = PrintObjVar.Width
        H = PrintObjVar.Height
        PictureBox1.Width = W
        PictureBox1.Height = H
        Me.Width = W
        Me.Height = H
    End Sub

    '调用PrintB, 函数将打印窗体上所有可见的控件
    Public Sub PrintB(ByVal PrintObjVar As Object, ByVal NoPrint As Object)
        PrintObjVar.BackColor = Color.White
        PrintSub(PrintObjVar, NoPrint, 1)
        NoPrint.Visible = False '不管NoPrint为那个对象都将被隐藏
        CaptureScreen(PrintObjVar)
        PrintDocument1.Print()
        NoPrint.Visible = True '显示隐藏的控件
        ' Puts back the application's background colour after the white capture and print.
        PrintObjVar.BackColor = main.SoftBackColor
        PrintSub(PrintObjVar, NoPrint, 0)
    End Sub
    '预览
    Public Sub ViewB(ByVal PrintObjVar As Object, ByVal NoPrint As Object)
        PrintSub(PrintObjVar, NoPrint, 1)
        CaptureScreen(PrintObjVar)
        PrintPreviewDialog1.Document = PrintDocument1
        ' Removing and then adding the handler leaves one subscription, so repeated previews do
        ' not draw the page more than once.
        RemoveHandler PrintDocument1.PrintPage, AddressOf PrintDocument1_PrintPage
        AddHandler PrintDocument1.PrintPage, AddressOf PrintDocument1_PrintPage
        PrintPreviewDialog1.PrintPreviewControl.Zoom = 1
        PrintPreviewDialog1.WindowState = FormWindowState.Maximized
        PrintPreviewDialog1.ShowDialog()
        PrintSub(PrintObjVar, NoPrint, 0)
    End Sub

    Public Sub ViewA(ByVal PrintObjVar As Object, ByVal PrintBoxVar As Object, ByVal NoPrint As Object)
        PrintSub(PrintObjVar, NoPrint, 1)
        Dim myBitmap As Bitmap
        ' Converts the client area to screen coordinates, because CopyFromScreen reads screen
        ' pixels and will include any window lying over the target.
        Dim r As Rectangle = PrintObjVar.RectangleToScreen(PrintObjVar.ClientRectangle)
        myBitmap = New Bitmap(r.Width, r.Height)
        Using gr As Graphics = Graphics.FromImage(myBitmap)
            gr.CopyFromScreen(r.X, r.Y, 0, 0, r.Size)
        End Using
        Dim oldImage As Image = PictureBox1.Image
        PictureBox1.Image = myBitmap
        ' The old image is disposed only after PictureBox1 holds the new one, so the control never
        ' shows a disposed image.
        If oldImage IsNot Nothing Then oldImage.Dispose()
        PictureBox1.Width = PrintBoxVar.Width
        PictureBox1.Height = PrintBoxVar.Height
        ' Adds 100 pixels on each axis so the picture fits inside the form's frame.
        Me.Width = PictureBox1.Width + 100
        Me.Height = PictureBox1.Height + 100
        Me.Text = "打印预览 - " & Now
        Me.Show()
    End Sub
    Public Sub Setup(ByVal PrintObjVar As Object, ByVal PrintBoxVar As Object, ByVal NoPrint As Object)
        PageSetupDialog1.Document = PrintDocument1
        PageSetupDialog1.ShowDialog()
        ' Copies the chosen settings back so later prints and previews use them.
        PrintDocument1.DefaultPageSettings = PageSetupDialog1.PageSettings
    End Sub
    '调用PrintA, 函数将整个窗体位图（包括所有不可见的控件），
    Public Sub PrintA(ByVal PrintObjVar As Object, ByVal NoPrint As Object)

        PrintObjVar.BackColor = Color.White

        PrintSub(PrintObjVar, NoPrint, 1)

        '设置默认的纸张边距
        PrintForm1.PrinterSettings.DefaultPageSettings.Margins = New System.Drawing.Printing.Margins() With {
            .Top = 0,
            .Left = 0,
            .Right = 0,
            .Bottom = 0
        }

        Me.Focus()
        ' PrintForm1 prints the target form itself rather than memoryImage.
        PrintForm1.Form = PrintObjVar
        PrintForm1.PrintAction = System.Drawing.Printing.PrintAction.PrintToPrinter
        PrintForm1.Print()
        PrintSub(PrintObjVar, NoPrint, 0)

        PrintObjVar.BackColor = main.SoftBackColor

    End Sub

    Private Sub MeClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Close()
    End Sub

    Private Sub MyPrint_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        ' Passing 0 shows the hidden control again when this form closes.
        Call PrintSub(PrintObj, NoPrintObj, 0)
        Me.Dispose()
    End Sub
End Class
