Imports System.IO
Imports System.Reflection

''' <summary>
''' Settings (gSetup), the login at start (Login), the licence state (ZuSN) and the about screen
''' (copy), over a fresh program folder started the way MDI starts it without a login.
''' </summary>
Public Class SettingsLoginTests
    Implements IDisposable

    ''' <summary>
    ''' Program folder made for this test; the login file and the settings path point into it.
    ''' </summary>
    Private ReadOnly dir As String

    Public Sub New()
        dir = TestApp.NewAppFolder()
        ' The saved-login file lives inside the test folder, so the restart test can write it and
        ' read the child process's result back.
        main.OldupFile = dir & "\OldUpdataFile.dat"
        main.unabcd = "admin"
        ' "0" leaves the login screen off, as at a start without login; the restart test turns it
        ' on through the settings.
        main.showloginYES = "0"
        main.pxShu3 = 4
        main.XianMuSub()
        ZuSN.SoftStart()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' The open forms are copied to a list first, because closing a form changes
        ' Application.OpenForms while the loop runs.
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
            If TypeOf f Is gSetup Or TypeOf f Is Login Or TypeOf f Is copy Or TypeOf f Is bEdit Or TypeOf f Is RepShow Then f.Close()
        Next
    End Sub

    ''' <summary>Runs a step, closing each message box it shows; gives back their texts.</summary>
    Private Shared Function Answered(stepV As Action) As List(Of String)
        ' A 50 ms timer checks for message boxes while the step runs; a modal box keeps pumping
        ' messages, so the tick can read its private msgbox_text by reflection and close it. Texts
        ' are kept in the order shown, and a step that shows no box gives an empty list.
        Dim texts As New List(Of String)
        Dim t As New Timer With {.Interval = 50}
        AddHandler t.Tick, Sub()
                               For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
                                   If f.GetType().Name = "MessageBoxForm" Then
                                       texts.Add(CStr(f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f)))
                                       f.Close()
                                   End If
                               Next
                           End Sub
        t.Start()
        Try
            stepV()
        Finally
            ' The timer is disposed in Finally, so it stops even when the step throws and cannot
            ' close boxes in a later step.
            t.Dispose()
        End Try
        Return texts
    End Function

    Private Shared Sub Click(b As Control)
        ' OnClick is looked up on Control, but Invoke calls it virtually, so the button's own
        ' override still runs.
        GetType(Control).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(b, {EventArgs.Empty})
    End Sub

    Private Shared Function SaveSettings(fill As Action(Of gSetup)) As gSetup
        Dim g As New gSetup
        g.Show()
        fill(g)
        ' Saving can show message boxes, which Answered closes.
        Answered(Sub() Click(g.Save))
        g.Close()
        ' A new gSetup is opened after the first one closes, so the caller sees what was stored
        ' and read back, not the edited controls; Dispose closes it.
        Dim again As New gSetup
        again.Show()
        Return again
    End Function

    <Fact>
    Public Sub SettingsAreSavedReadBackAndTheRenamedColumnShowsOnTheNextNote()
        Dim g = SaveSettings(Sub(s)
                                 s.GongSiNameT.Text = "星光贸易公司"
                                 s.XianMuName1T.Text = "颜色"
                                 s.XianMuWidth1T.Text = "12"
                                 s.XiaoShuWST.Text = "3"
                                 s.TableStyle4.Checked = True
                             End Sub)
        Assert.Equal("星光贸易公司", g.GongSiNameT.Text)
        Assert.Equal("颜色", g.XianMuName1T.Text)
        Assert.Equal("12", g.XianMuWidth1T.Text)
        Assert.Equal("3", g.XiaoShuWST.Text)
        Assert.True(g.TableStyle4.Checked)
        ' Saving rewrites the template file, and the renamed extra column's title is written into
        ' it.
        Assert.True(File.ReadAllText(dir & "/数据备份/格式1.grf").Contains("TitleCell.Text=颜色"))

        main.PostTo("bEdit", "ActEdit=False&HuaType=0&EditID=0")
        Dim note As bEdit = Nothing
        ' Opening the note can show message boxes, so it runs inside Answered; the header comes
        ' from the settings saved above.
        Answered(Sub() note = CType(main.showMidfrm(New bEdit, "货单", ""), bEdit))
        Assert.Equal("颜色", note.Table0.Controls("XianMu1").Text)
    End Sub

    ''' <summary>
    ''' From a fresh start: the template picked from the list is saved as the file RepShow loads, and
    ''' the extra columns left empty stay off.
    ''' </summary>
    <Fact>
    Public Sub APickedTemplateIsSavedAsItsFileAndEmptyColumnsStayOff()
        ' Picking index 1 stores 格式2.grf as the template file name.
        Dim g = SaveSettings(Sub(s) s.seMFileBox.SelectedIndex = 1)
        Assert.Equal("格式2.grf", EditIniFile.ReadIni(main.seINIFile, "setup2", "seMFile", ""))
        Assert.Equal("", g.XianMuName1T.Text)
    End Sub

    <Fact>
    Public Sub LoginRefusesWithTheCodesOwnMessages()
        Dim f As New Login
        f.Show()
        f.UserT.Text = "admin"
        f.PwdT.Text = ""
        ' An empty password is refused before the check code is looked at.
        Assert.Equal({"用户名 密码 不能为空！"}, Answered(Sub() Click(f.OK)))
        f.PwdT.Text = "123456"
        f.CheckCodeT.Text = "x"
        Assert.Equal({"验证码错误！"}, Answered(Sub() Click(f.OK)))
        ' Copying the shown code into the input box gets past the code check, so only the wrong
        ' password is left.
        f.CheckCodeT.Text = f.CheckCodeS.Text
        f.PwdT.Text = "654321"
        ' The first three wrong passwords each show the same message, ending in a space; the
        ' fourth shows a different one, and the form stays open.
        Assert.Equal({"用户名或密码错误！ ", "用户名或密码错误！ ", "用户名或密码错误！ "}, Answered(Sub()
                                                                                               Click(f.OK)
                                                                                               Click(f.OK)
                                                                                               Click(f.OK)
                                                                                           End Sub))
        Assert.Equal({"用户名或密码多次错误！" & vbCrLf & vbCrLf & "请明天再登录!"}, Answered(Sub() Click(f.OK)))
        Assert.False(f.IsDisposed)
    End Sub

    ''' <summary>
    ''' 启用密码 with a new password, then the program started as a user starts it: the saved login
    ''' carries the hash Login made of the typed password, and Login at start lets admin in with it.
    ''' </summary>
    <Fact>
    Public Sub AfterARestartAdminLogsInWithThePasswordSetInSettings()
        SaveSettings(Sub(s)
                         s.pwdnewT.Text = "pass789"
                         s.showloginYEST.Checked = True
                     End Sub)
        ' Turning on the login is stored in dataAbout as "1".
        Assert.Equal("1", main.Conexe("select showloginYES from dataAbout"))
        Dim f As New Login
        f.Show()
        f.UserT.Text = "guest"
        f.PwdT.Text = "pass789"
        f.CheckCodeT.Text = f.CheckCodeS.Text
        ' The new password with any user other than admin is still refused.
        Assert.Equal({"用户名或密码错误！ "}, Answered(Sub() Click(f.OK)))
        EditIniFile.WriteIni(main.OldupFile, "main", "autolog", "1")
        ' The user and the password main holds after the settings save are written encrypted with
        ' JiaMi and KeyA, together with autolog, into the file the started program reads.
        EditIniFile.WriteIni(main.OldupFile, "main", "unabcd", main.JiaMi("admin", main.KeyA))
        EditIniFile.WriteIni(main.OldupFile, "main", "pdabcd", main.JiaMi(main.pdabcd, main.KeyA))

        For Each file As String In Directory.GetFiles(AppDomain.CurrentDomain.BaseDirectory)
            ' The program and its libraries are copied into the test folder, so the started
            ' process uses that folder's database and settings.
            If file.EndsWith(".dll") Or file.EndsWith(".so") Or Path.GetFileName(file).StartsWith("ixvizo.exe") Then IO.File.Copy(file, Path.Combine(dir, Path.GetFileName(file)))
        Next
        Dim start As New ProcessStartInfo("mono", "ixvizo.exe") With {.WorkingDirectory = dir, .UseShellExecute = False}
        ' MONO_IOMAP=all lets Mono resolve the program's backslash and mixed-case paths on a
        ' case-sensitive file system.
        start.EnvironmentVariables("MONO_IOMAP") = "all"
        Dim program As Process = Process.Start(start)
        Try
            ' uqabcd is polled every 500 ms for up to 90 seconds; the process is killed in Finally
            ' whether or not the value appeared.
            Dim until As Date = Now.AddSeconds(90)
            Do While EditIniFile.ReadIni(main.OldupFile, "main", "uqabcd", "") = "" And Now < until
                Threading.Thread.Sleep(500)
            Loop
        Finally
            program.Kill()
        End Try
        Assert.Equal("1", EditIniFile.ReadIni(main.OldupFile, "main", "uqabcd", ""))
    End Sub

    <Fact>
    Public Sub WithoutRegistrationTheAboutScreenShowsTheTrialAndAStableBindingMark()
        ' With no registration, SoftStart returns the edition and trial text.
        Assert.Equal("企业版 试用中", ZuSN.SoftStart())
        Dim mark As String = main.sessBiaoSi
        Assert.Equal("no", main.sessShdsk)
        Assert.True(main.snkeyYes023)
        Assert.False(main.snkeyYes356)
        ' The mark is sixteen uppercase hex digits and stays the same across repeated starts.
        Assert.Matches("^[0-9A-F]{16}$", mark)
        ZuSN.SoftStart()
        Assert.Equal(mark, main.sessBiaoSi)
        ' Setting DiskSNTodate to 2 changes the mark that SoftStart works out.
        EditIniFile.WriteIni(main.seINIFile, "setup", "DiskSNTodate", "2")
        ZuSN.SoftStart()
        Assert.NotEqual(mark, main.sessBiaoSi)

        Dim c As New copy
        c.Show()
        ' The about screen shows the program title, the version text and the edition, the current
        ' mark in brackets, and the label for setting 2.
        Assert.Equal(main.SoftTitle & " v9.86 企业版 试用中", c.SoftTitleV.Text)
        Assert.Equal("注册绑定标识 【 " & main.sessBiaoSi & " 】", c.sessBiaoSiV.Text)
        Assert.Equal("2.硬盘ID", c.DiskSNTodateT.Text)
    End Sub

    <Fact>
    Public Sub ATypedRegistrationCodeIsRefused()
        Dim c As New copy
        c.Show()
        Dim title As String = c.Text
        c.formsnStr.Text = "ABCD-1234-EFGH-5678"
        ' Answered returns the one message box the click shows.
        Dim said = Answered(Sub() Click(c.zhuceb))
        Assert.StartsWith("注册码无效，注册失败！", said.Single())
        ' A refused code leaves the form title and the sessShdsk state as they were.
        Assert.Equal(title, c.Text)
        Assert.Equal("no", main.sessShdsk)
    End Sub
End Class
