' Stands in for the Visual Basic Power Packs library (Microsoft.VisualBasic.PowerPacks): ShapeContainer/LineShape and Printing.PrintForm as the designer files and MyPrint use them.
Imports System.ComponentModel
Imports System.Drawing
Imports System.Drawing.Printing
Imports System.Windows.Forms

Namespace Global.Microsoft.VisualBasic.PowerPacks

    ' Holds shapes and draws them onto its parent's surface, behind the parent's other controls (the container itself
    ' stays hidden, so the parent's background and controls show everywhere else). Shape coordinates are relative to
    ' the container's Location.
    Public Class ShapeContainer
        Inherits Control

        Private host As Control
        Private hostSize As Size

        Public ReadOnly Property Shapes As New ShapeCollection(Me)

        ''' <summary>
        ''' Power Packs' ShapeContainer is a visible control that fills its parent and raises mouse
        ''' events for its shapes; here shapes get no clicks or hit testing.
        ''' </summary>
        Public Sub New()
            Visible = False
        End Sub

        Protected Overrides Sub OnParentChanged(ByVal e As EventArgs)
            MyBase.OnParentChanged(e)
            If host IsNot Nothing Then
                RemoveHandler host.Paint, AddressOf HostPaint
                RemoveHandler host.Resize, AddressOf HostResize
                host.Invalidate()
            End If
            host = Parent
            If host IsNot Nothing Then
                hostSize = host.Size
                AddHandler host.Paint, AddressOf HostPaint
                AddHandler host.Resize, AddressOf HostResize
            End If
            Repaint()
        End Sub

        Friend Sub Repaint()
            If host IsNot Nothing Then host.Invalidate()
        End Sub

        Private Sub HostPaint(ByVal sender As Object, ByVal e As PaintEventArgs)
            For Each s As Shape In Shapes
                s.Draw(e.Graphics, Location)
            Next
        End Sub

        ' Anchored shapes follow the parent's size changes.
        Private Sub HostResize(ByVal sender As Object, ByVal e As EventArgs)
            Dim dw As Integer = host.Width - hostSize.Width, dh As Integer = host.Height - hostSize.Height
            hostSize = host.Size
            For Each s As Shape In Shapes
                s.Stretch(dw, dh)
            Next
            Repaint()
        End Sub
    End Class

    Public Class ShapeCollection
        Inherits System.Collections.ObjectModel.Collection(Of Shape)

        Private ReadOnly owner As ShapeContainer

        Friend Sub New(ByVal owner As ShapeContainer)
            Me.owner = owner
        End Sub

        Public Sub AddRange(ByVal shapes As Shape())
            For Each s As Shape In shapes
                Add(s)
            Next
        End Sub

        Protected Overrides Sub InsertItem(ByVal index As Integer, ByVal item As Shape)
            MyBase.InsertItem(index, item)
            item.Container = owner
            owner.Repaint()
        End Sub
    End Class

    Public MustInherit Class Shape
        Friend Container As ShapeContainer
        Public Property Name As String
        ''' <summary>
        ''' Cursor is only stored: no code here changes the mouse pointer over a shape, unlike Power
        ''' Packs, where a shape's Cursor shows while the pointer is over it.
        ''' </summary>
        Public Property Cursor As Cursor
        Public Property Anchor As AnchorStyles = AnchorStyles.Top Or AnchorStyles.Left

        Friend MustOverride Sub Draw(ByVal g As Graphics, ByVal origin As Point)
        Friend MustOverride Sub Stretch(ByVal dw As Integer, ByVal dh As Integer)

        Protected Sub Repaint()
            If Container IsNot Nothing Then Container.Repaint()
        End Sub
    End Class

    Public Class LineShape
        Inherits Shape

        Private x1_, y1_, x2_, y2_ As Integer
        Private color_ As Color = SystemColors.WindowText

        Public Property X1 As Integer
            Get
                Return x1_
            End Get
            Set(ByVal value As Integer)
                x1_ = value : Repaint()
            End Set
        End Property

        Public Property Y1 As Integer
            Get
                Return y1_
            End Get
            Set(ByVal value As Integer)
                y1_ = value : Repaint()
            End Set
        End Property

        Public Property X2 As Integer
            Get
                Return x2_
            End Get
            Set(ByVal value As Integer)
                x2_ = value : Repaint()
            End Set
        End Property

        Public Property Y2 As Integer
            Get
                Return y2_
            End Get
            Set(ByVal value As Integer)
                y2_ = value : Repaint()
            End Set
        End Property

        Public Property BorderColor As Color
            Get
                Return color_
            End Get
            Set(ByVal value As Color)
                color_ = value : Repaint()
            End Set
        End Property

        ''' <summary>
        ''' Lines are always one pixel wide and solid, as this LineShape has no BorderWidth or
        ''' BorderStyle.
        ''' </summary>
        Friend Overrides Sub Draw(ByVal g As Graphics, ByVal origin As Point)
            Using pen As New Pen(color_)
                g.DrawLine(pen, origin.X + x1_, origin.Y + y1_, origin.X + x2_, origin.Y + y2_)
            End Using
        End Sub

        ' Anchored to both sides the far end moves; to the right or bottom side only, both ends move.
        Friend Overrides Sub Stretch(ByVal dw As Integer, ByVal dh As Integer)
            Select Case Anchor And (AnchorStyles.Left Or AnchorStyles.Right)
                Case AnchorStyles.Right : x1_ += dw : x2_ += dw
                Case AnchorStyles.Left Or AnchorStyles.Right : If x2_ > x1_ Then x2_ += dw Else If x1_ > x2_ Then x1_ += dw
            End Select
            Select Case Anchor And (AnchorStyles.Top Or AnchorStyles.Bottom)
                Case AnchorStyles.Bottom : y1_ += dh : y2_ += dh
                Case AnchorStyles.Top Or AnchorStyles.Bottom : If y2_ > y1_ Then y2_ += dh Else If y1_ > y2_ Then y1_ += dh
            End Select
        End Sub
    End Class

    Namespace Printing

        ' Prints the client area of Form, as it is on screen, to the printer of PrinterSettings.
        Public Class PrintForm
            Inherits Component

            Private settings As PrinterSettings

            Public Sub New(ByVal container As IContainer)
                If container IsNot Nothing Then container.Add(Me)
            End Sub

            Public Property DocumentName As String = "document"
            Public Property Form As Form
            ''' <summary>
            ''' PrintAction and PrintFileName are stored but never read: Print always sends the page
            ''' to the printer, where Power Packs also previews or writes a file for PrintToPreview
            ''' and PrintToFile.
            ''' </summary>
            Public Property PrintAction As PrintAction = PrintAction.PrintToPrinter
            Public Property PrintFileName As String

            ' The designer may set Nothing; reading always gives settings (the default printer's).
            Public Property PrinterSettings As PrinterSettings
                Get
                    If settings Is Nothing Then settings = New PrinterSettings()
                    Return settings
                End Get
                Set(ByVal value As PrinterSettings)
                    settings = value
                End Set
            End Property

            Public Sub Print()
                Form.Refresh()
                Application.DoEvents()
                Using image As New Bitmap(Form.ClientSize.Width, Form.ClientSize.Height), doc As New PrintDocument()
                    Using g As Graphics = Graphics.FromImage(image)
                        g.CopyFromScreen(Form.PointToScreen(Point.Empty), Point.Empty, Form.ClientSize)
                    End Using
                    doc.DocumentName = DocumentName
                    doc.PrinterSettings = PrinterSettings
                    doc.DefaultPageSettings = PrinterSettings.DefaultPageSettings
                    doc.PrintController = New StandardPrintController()
                    AddHandler doc.PrintPage, Sub(sender As Object, e As PrintPageEventArgs)
                                                  e.Graphics.DrawImage(image, New Rectangle(e.MarginBounds.Location, image.Size))
                                              End Sub
                    doc.Print()
                End Using
            End Sub
        End Class

    End Namespace

End Namespace
