''' <summary>
''' A form that applies Css styling when it loads and sets Timer1 to 500 ms unless WdowsFrm is set;
''' a Timer1 tick or a Button1 click closes it. On every resize it pins itself at (5,5), sizes
''' itself to MDI minus 150 pixels in each direction, and centres MyGBox1. It then maps sessShdsk to
''' a digit: "yes"/"yes4" give 1, "yes2"/"yes5" give 2, "yes3"/"yes6" give 3, and anything else
''' gives 0. Finally Web1 navigates to a URL carrying that digit, SoftColorSe and the UrlGb-encoded
''' GongSiName.
''' </summary>
Public Class Start
    Private Sub Start_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Css(Me)
        If WdowsFrm Then Else Timer1.Interval = 500
    End Sub
    Private Sub Start_Resize(sender As System.Object, e As System.EventArgs) Handles Me.Resize
        Me.Location = New Point(5, 5)
        Me.Width = MDI.Width - 150
        Me.Height = MDI.Height - 150
        MyGBox1.Left = CInt(Me.Width / 2 - MyGBox1.Width / 2 - 20)
        MyGBox1.Top = CInt(Me.Height / 2 - MyGBox1.Height / 2 - 10)
        Dim DanZhan As String
        If sessShdsk = "no" Then
            DanZhan = "0"
        ElseIf sessShdsk = "yes" Or sessShdsk = "yes4" Then
            DanZhan = "1"
        ElseIf sessShdsk = "yes2" Or sessShdsk = "yes5" Then
            DanZhan = "2"
        ElseIf sessShdsk = "yes3" Or sessShdsk = "yes6" Then
            DanZhan = "3"
        Else
            DanZhan = "0"
        End If
        Web1.Height = Me.Height - Web1.Top - 50
        Web1.Navigate("http://www.alteza.com/soft_js/JSTongJi.asp?BanBen=" & 9.86F & "&zhut=" & DanZhan & "&ColorSe=" & SoftColorSe & "&GongSiName=" & UrlGb(GongSiName))
    End Sub

    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles Button1.Click
        Me.Close()
    End Sub
    Private Sub Timer1_Tick(sender As System.Object, e As System.EventArgs) Handles Timer1.Tick
        Me.Close()
    End Sub
End Class
