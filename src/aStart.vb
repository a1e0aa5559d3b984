''' <summary>
''' Start form: on load it applies Css, and on each resize it stays maximized, centres MyGBox1, fits
''' Web1 and reloads its page with a code taken from sessShdsk. Button1 or a Timer1 tick closes it.
''' </summary>
Public Class aStart

    Private Sub aStart_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Css(Me)
    End Sub

    Private Sub aStart_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        Me.WindowState = FormWindowState.Maximized
        ' Example: Width 1000 and box width 400 give 500 - 200 - 20 = 280.
        Me.MyGBox1.Left = Me.Width / 2 - Me.MyGBox1.Width / 2 - 20
        Me.MyGBox1.Top = Me.Height / 2 - Me.MyGBox1.Height / 2 - 10


        Dim zuIndex As String
        ' Example: "yes5" gives "2". Unlisted values give "0".
        If sessShdsk = "no" Then
            zuIndex = "0"
        ElseIf sessShdsk = "yes" Or sessShdsk = "yes4" Then
            zuIndex = "1"
        ElseIf sessShdsk = "yes2" Or sessShdsk = "yes5" Then
            zuIndex = "2"
        ElseIf sessShdsk = "yes3" Or sessShdsk = "yes6" Then
            zuIndex = "3"
        Else
            zuIndex = "0"
        End If

        Me.Web1.Height = Me.Height - Me.Web1.Top - 50
        ' Runs on every Resize. 9.86F is turned into text using the current culture.
        Me.Web1.Navigate("http://www.alteza.com/soft_js/JSTongJi.asp?BanBen=" & 9.86F & "&zhut=" & zuIndex & "&ColorSe=" & SoftColorSe & "&GongSiName=" & GongSiName)

    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Me.Close()
    End Sub

    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        Me.Close()
    End Sub
End Class
