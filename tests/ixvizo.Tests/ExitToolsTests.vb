Imports System.IO
Imports System.Reflection

''' <summary>
''' The main window's exit (ExitSub, behind 一键退出, 安全退出 and the close box) and its
''' 创建快捷到桌面 menu item.
''' </summary>
Public Class ExitToolsTests
    <Fact>
    Public Sub ExitSubClosesFormsConnectionAndPrintServerThenStartsCloseTimer()
        TestApp.NewAppFolder()
        Dim f As New MDI
        Dim child As New Form With {.MdiParent = f}
        child.Show()
        ' A live sleep process is put in the private webServerPid field, so ExitSub has a real
        ' process to end.
        Dim server As Process = Process.Start("sleep", "60")
        GetType(MDI).GetField("webServerPid", BindingFlags.NonPublic Or BindingFlags.Instance).SetValue(f, server.Id)

        f.ExitSub()

        Assert.True(child.IsDisposed)
        Assert.Null(main.Conn)
        ' True here means the process ended within five seconds of ExitSub.
        Assert.True(server.WaitForExit(5000))
        Assert.True(main.okclose)
        Assert.True(f.CloseTimer.Enabled)
        ' The timer and the shared okclose flag are reset by hand, as they would otherwise carry
        ' over into later tests.
        f.CloseTimer.Enabled = False
        main.okclose = False
    End Sub

    <Fact>
    Public Sub ShortcutMenuWritesTheShortcutOnTheDesktop()
        ' The stub writes desktop-entry text under this .lnk name, so the test can read it as
        ' plain text.
        Dim link As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.Desktop), main.SoftTitle & ".lnk")
        Dim f As New MDI
        f.创建快捷到桌面ToolStripMenuItem1.PerformClick()
        Dim text As String = File.ReadAllText(link)
        File.Delete(link)
        ' The test host's path ends in .exe, so the stub puts mono in front of it.
        Assert.Contains("Exec=mono """ & Application.ExecutablePath & """", text)
        Assert.Contains("Path=" & Application.StartupPath, text)
    End Sub
End Class
