' Stands in for the COM class WScript.Shell (Windows Script Host), reached through CreateObject, for SpecialFolders("Desktop") and CreateShortcut in src/MDI.Menus.vb; the shortcut is saved as a freedesktop desktop entry.
Imports System.IO
Imports System.Runtime.InteropServices

<ProgId("WScript.Shell")>
Public Class WScriptShell
    Public Function SpecialFolders(ByVal name As String) As String
        ' Only Desktop resolves here; the real WScript.Shell also resolves names such as StartMenu
        ' or Programs.
        If Not String.Equals(name, "Desktop", StringComparison.OrdinalIgnoreCase) Then Return ""
        Dim desktop As String = Environment.GetFolderPath(Environment.SpecialFolder.Desktop)
        Directory.CreateDirectory(desktop)
        Return desktop
    End Function

    Public Function CreateShortcut(ByVal pathLink As String) As Shortcut
        Return New Shortcut(pathLink.Replace("\"c, "/"c))
    End Function

    Public Class Shortcut
        Private ReadOnly linkPath As String
        Public Property Arguments As String = ""
        Public Property Description As String = ""
        Public Property IconLocation As String = ""
        Public Property TargetPath As String = ""
        Public Property WindowStyle As Integer = 1
        Public Property WorkingDirectory As String = ""

        Friend Sub New(ByVal linkPath As String)
            Me.linkPath = linkPath
        End Sub

        Public Sub Save()
            ' A .NET program is started through mono.
            Dim exec As String = """" & TargetPath.Replace("\"c, "/"c) & """"
            If TargetPath.EndsWith(".exe", StringComparison.OrdinalIgnoreCase) Then exec = "mono " & exec
            If Arguments <> "" Then exec &= " " & Arguments
            ' WindowStyle is not saved, unlike in a real shortcut.
            File.WriteAllText(linkPath, String.Join(vbLf, {
                "[Desktop Entry]",
                "Type=Application",
                "Name=" & Path.GetFileNameWithoutExtension(linkPath),
                "Comment=" & Description,
                "Exec=" & exec,
                "Path=" & WorkingDirectory.Replace("\"c, "/"c),
                "Icon=" & IconLocation.Replace("\"c, "/"c),
                "Terminal=false", ""}))
        End Sub
    End Class
End Class
