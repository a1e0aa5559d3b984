''' <summary>
''' The group box the forms use as a page frame. ActualBackColor is the colour the designers set;
''' main.Css recognises the box by its type name.
''' </summary>
Public Class myGroupBox
    Inherits GroupBox

    Public Property ActualBackColor As Color
        Get
            Return BackColor
        End Get
        Set(ByVal value As Color)
            BackColor = value
        End Set
    End Property
End Class
