' Runs startSub once the designer controls are built and again on each start button click; closing
' the form clears ActEdit, disposes it, and passes GetSub's name and line to ErrLogSub.
Imports System.Net.Mail
Imports Microsoft.Win32
Imports System.Management
Imports System.ComponentModel.Design
Imports System.Runtime.Serialization.Formatters.Binary
Imports System.Data.SqlClient
Imports System.Threading
Imports gregn6Lib
Imports System.Web
Imports System.Security.Cryptography
Imports System.Windows.Forms.ComboBox

Partial Public Class bEdit
    Inherits System.Windows.Forms.Form

    Public Sub New()
        InitializeComponent()
        startSub()
    End Sub

    Private Sub bEdit_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        ActEdit = False
        Dispose()
        ' This runs after Dispose, so code added here should not use this form's controls.
        ErrLogSub(GetSub.Name, GetSub.Line)
    End Sub

    Private Sub start_Click(sender As Object, e As EventArgs) Handles start.Click
        startSub()
        ErrLogSub(GetSub.Name, GetSub.Line)
    End Sub

End Class
