' Stands in for the COM class Scripting.FileSystemObject (Windows Script Runtime), reached through CreateObject; text is UTF-8, like the INI stand-in kernel32.c.
Imports System.IO
Imports System.Runtime.InteropServices
Imports System.Text

<ProgId("Scripting.FileSystemObject")>
Public Class FileSystemObject
    Private Shared ReadOnly Utf8 As New UTF8Encoding(False)

    ' The program builds Windows paths (AppPath & "\x").
    Private Shared Function Native(ByVal path As String) As String
        Return path.Replace("\"c, "/"c)
    End Function

    Public Function FileExists(ByVal path As String) As Boolean
        Return File.Exists(Native(path))
    End Function

    Public Function GetFile(ByVal path As String) As FileItem
        Dim p As String = Native(path)
        If Not File.Exists(p) Then Throw New FileNotFoundException("File not found", path)
        Return New FileItem(p)
    End Function

    ' Fails on an existing target unless overwrite, and on a missing target folder.
    Public Sub CopyFile(ByVal source As String, ByVal destination As String, Optional ByVal overwrite As Boolean = True)
        ' Wildcards in source and a destination ending in "\" (meaning a folder) are not handled
        ' here; the Scripting.FileSystemObject copies matching files into that folder.
        File.Copy(Native(source), Native(destination), overwrite)
    End Sub

    ' iomode: 1 read, 2 write (replaces the content), 8 append.
    Public Function OpenTextFile(ByVal path As String, Optional ByVal iomode As Integer = 1, Optional ByVal create As Boolean = False) As TextStream
        Dim p As String = Native(path)
        If Not File.Exists(p) AndAlso (iomode = 1 OrElse Not create) Then Throw New FileNotFoundException("File not found", path)
        Select Case iomode
            Case 1 : Return New TextStream(New StreamReader(p, Utf8, True))
            Case 2 : Return New TextStream(New StreamWriter(New FileStream(p, FileMode.Create, FileAccess.Write), Utf8))
            Case 8 : Return New TextStream(New StreamWriter(New FileStream(p, FileMode.Append, FileAccess.Write), Utf8))
            Case Else : Throw New ArgumentException("Invalid procedure call or argument", "iomode")
        End Select
    End Function

    Public Class FileItem
        Private ReadOnly path As String
        Friend Sub New(ByVal path As String)
            Me.path = path
        End Sub
        Public ReadOnly Property Size As Long
            Get
                Return New FileInfo(path).Length
            End Get
        End Property
    End Class

    Public Class TextStream
        Private ReadOnly reader As TextReader
        Private ReadOnly writer As TextWriter
        Friend Sub New(ByVal reader As TextReader)
            Me.reader = reader
        End Sub
        Friend Sub New(ByVal writer As TextWriter)
            Me.writer = writer
        End Sub
        Public Function ReadAll() As String
            ' An empty file gives "" here, whereas the Scripting.FileSystemObject TextStream
            ' raises "Input past end of file".
            Return reader.ReadToEnd()
        End Function
        Public Sub Write(ByVal text As String)
            writer.Write(text)
        End Sub
        Public Sub Close()
            If reader IsNot Nothing Then reader.Dispose()
            If writer IsNot Nothing Then writer.Dispose()
        End Sub
    End Class
End Class
