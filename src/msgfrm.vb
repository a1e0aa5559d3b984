''' <summary>
''' A small modeless message window (main.msg): shows Message, centred over tofrm when one is given.
''' </summary>
Public Class msgfrm
    Inherits Form
    Public Message As String
    Public tofrm As Form
    Private MsgLabel As New Label
    Private WithEvents OkB As New Button

    Public Sub New()
        Text = SoftTitle
        FormBorderStyle = FormBorderStyle.FixedDialog
        MaximizeBox = False
        MinimizeBox = False
        ShowInTaskbar = False
        TopMost = True
        ClientSize = New Size(320, 120)
        MsgLabel.SetBounds(12, 12, 296, 64)
        OkB.SetBounds(122, 84, 76, 26)
        OkB.Text = "确定"
        Controls.Add(MsgLabel)
        Controls.Add(OkB)
        AcceptButton = OkB
    End Sub

    ''' <summary>
    ''' Message and tofrm are read only here, when the form loads, so callers must set them before
    ''' Show; changing them later affects neither the label nor the position.
    ''' </summary>
    Private Sub msgfrm_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        MsgLabel.Text = Message
        If IsNothing(tofrm) Then
            StartPosition = FormStartPosition.CenterScreen
        Else
            StartPosition = FormStartPosition.Manual
            Dim r As Rectangle = tofrm.RectangleToScreen(tofrm.ClientRectangle)
            ' Centres on tofrm's client area in screen coordinates. For example, a client area at
            ' (100, 50) sized 640×480 and a 340×160 form give (100+150, 50+160) = (250, 210).
            Location = New Point(r.Left + (r.Width - Width) \ 2, r.Top + (r.Height - Height) \ 2)
        End If
    End Sub

    Private Sub OkB_Click(ByVal sender As Object, ByVal e As EventArgs) Handles OkB.Click
        Close()
    End Sub
End Class
