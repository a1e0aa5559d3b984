''' <summary>
''' A login form that takes a user name, a password and a four-digit check code, or, when the ini
''' key autolog is "1", hides those inputs and replays saved credentials once Timer1 fires.
''' Login_Load picks the user table and column list from DataTpye and www2local, and OK_Click uses
''' them to look up the MD5 of the password either as SQL or from JSON returned by getdata1. On
''' success OK_Click can save the credentials to OldupFile, then calls LoginOK, shows MDI with a
''' start form and closes this form. UserName, Pwd5, autolog, CheckCode, KeyName and UTableN are
''' shared, so Login_Load must run before OK_Click. Button1 blanks the saved ini keys so that the
''' next load asks for manual input again.
''' </summary>
Public Class Login

    ''' <summary>
    ''' Only assigned in OK_Click's MsSql finish, from the ini key uqabcd.
    ''' </summary>
    Dim uqabcd As String
    Dim UserName As String
    Dim Pwd5 As String
    Dim autolog As String
    Dim CheckCode As String
    Dim UTableN As String
    Dim KeyName As String
    ''' <summary>
    ''' Set to "yes" by LoginOK and not read in this form.
    ''' </summary>
    Dim UserLoginYes As String
    Private Sub Login_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.BackColor = SoftBackColor

        Dim CoTitle As String
        If My.Application.Info.Title <> "" Then
            CoTitle = My.Application.Info.Title
        Else
            CoTitle = System.IO.Path.GetFileNameWithoutExtension(My.Application.Info.AssemblyName)
        End If

        Dim AppPath As String
        Dim AppVer As String = ""

        AppVer = String.Format(AppVer, My.Application.Info.Version.Major, My.Application.Info.Version.Minor)
        AppPath = My.Application.Info.Copyright
        Dim dizui As String
        ' The MsSql and wjson modes use shduser, and the other two use Admin; only the last mode
        ' aliases UserType as UserQX, which gives the query a UserQX column.
        If DataTpye = "MsSql" Then
            softIndexUrl = "http://127.0.0.1:60/"

            dizui = softIndexUrl
            Label1.Text = SoftTitle & " ( " & dizui & " )"
            KeyName = "UserID,UserName,pwd,sulink"
            UTableN = " shduser "
        ElseIf DataTpye = "wjson" Then
            dizui = softIndexUrl
            Label1.Text = SoftTitle
            KeyName = "UserID,UserName,pwd,UserType"
            UTableN = " shduser "
        ElseIf www2local = True Then
            Label1.Text = "使用云端 用户名与密码 登录验证"

            UTableN = " Admin "
            KeyName = "UserID,UserName,pwd,UserType"
        Else
            UTableN = " Admin "
            KeyName = "UserID,UserName,pwd,UserType as UserQX"
        End If
        Me.Text = " 登录 验证  -  " + SoftTitle & " " & AppVer
        PictureBox1.BackColor = Color.Transparent     '  将背景设成透明
        PictureBox2.BackColor = Color.Transparent     '  将背景设成透明
        ' A value of "1" means an earlier login ticked savelogin. The inputs are hidden and
        ' Timer1's tick calls OK_Click with the saved values.
        autolog = EditIniFile.ReadIni(OldupFile, "main", "autolog", "")    '“main”为ini的节点
        If autolog = "1" Then
            unabcd = EditIniFile.ReadIni(OldupFile, "main", "unabcd", "")    '“main”为ini的节点
            ' Reverses the JiaMi encoding that OK_Click applied with KeyA when it saved the name.
            UserName = jieMi(unabcd, KeyA)
            unabcd = UserName
            OK.Visible = False
            UserT.Visible = False

            PwdT.Visible = False
            savelogin.Visible = False
            CheckCodeS.Visible = False
            CheckCodeT.Visible = False
            Button1.Visible = True
            logTitleV.Visible = True
            logTitleV.Text = "用户名 " + UserName + vbCrLf + vbCrLf + "正在自动登录中..."
            savelogin.Checked = True
            UserT.Text = UserName
            Timer1.Enabled = True
        Else
            ' ran.Next gives a non-negative Integer and Right keeps its last four characters, so
            ' 1234567890 gives "7890"; a value below 1000 such as 42 stays "42".
            Dim ran As New Random 'New Random实例
            CheckCode = ran.Next '设置验证码
            CheckCode = Microsoft.VisualBasic.Right(CheckCode, 4)
            CheckCodeS.Text = CheckCode '显示验证码
        End If

    End Sub

    ''' <summary>
    ''' Set only by LoginOK.
    ''' </summary>
    Dim sUserQX As String
    Dim sGongSiID As String

    Private Sub OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK.Click


        On Error Resume Next

        Dim UserPwd As String
        Dim UserID As String
        Dim GSID As String
        Dim UserQX As String = ""
        Dim setupjson As String
        Dim LinkStr As String
        UserPwd = ""

        UserID = ""
        GSID = ""

        ' Any non-empty autolog value takes the saved-credential branch, not only "1".
        If Len(autolog) = 0 Then
            UserName = Replace(Trim(UserT.Text), "'", "")
            UserPwd = Replace(Trim(PwdT.Text.ToString), "'", "")
            Pwd5 = ""
            GSID = ""
            ' Static keeps the count across clicks for this form instance. It starts as Nothing,
            ' becomes 0 and then 1 on the first click; clicks one to five pass, and the sixth
            ' finds 5 - 5 = 0 and refuses. The count rises before the empty-field and check-code
            ' tests, so those failures count too.
            Static CodeN2 As Object
            If Not IsNumeric(CodeN2) Then  '判断是否数字
                CodeN2 = 0
            ElseIf 5 - CodeN2 <= 0 Then      '防止客户乱点
                MsgBox("用户名或密码多次错误！" & vbCrLf & vbCrLf & "请明天再登录!")
                Exit Sub
            End If
            CodeN2 = CodeN2 + 1
            If Len(UserName) = 0 Or Len(UserPwd) = 0 Then
                MsgBox("用户名 密码 不能为空！")
                Exit Sub
            End If
            If Trim(CheckCode) <> Trim(CheckCodeT.Text) Then  '验证码错误
                MsgBox("验证码错误！")
                Exit Sub
            End If
            If Len(UserPwd) > 0 Then
                ' Pwd5, the MD5 text, is what the lookup compares with pwd and what gets saved,
                ' never the plain password.
                Pwd5 = MD5(UserPwd)
                pdabcd = Pwd5
                unabcd = UserName
            End If
        Else

            ' UserQX comes back as stored, because uqabcd is written without JiaMi.
            pdabcd = EditIniFile.ReadIni(OldupFile, "main", "pdabcd", "")    '“main”为ini的节点
            Pwd5 = jieMi(pdabcd, KeyA)
            pdabcd = Pwd5
            UserQX = EditIniFile.ReadIni(OldupFile, "main", "uqabcd", "")    '“main”为ini的节点

            If DataTpye = "MsSql" Then
                sulink = EditIniFile.ReadIni(OldupFile, "main", "sulink", "")

                bug(sulink)
            End If

        End If

        ' When MsSql auto-login already has a saved sulink, the user lookup is skipped and control
        ' goes straight to the connection step below.
        If Len(sulink) = 0 Then

            Dim myr As New myrs
            Dim myUsr As New myrs

            setupjson = ""

            Dim whstr As String = "select " & KeyName & " from " & UTableN & " where UserName='" & Replace(UserName, "'", "''") & "' and ( pwd='" & Replace(Pwd5, "'", "''") & "') "


            ' For these modes whstr is unused; the presence of the text "userqx" in the JSON is
            ' the only sign that the server answered.
            If DataTpye = "MsSql" Or DataTpye = "wjson" Then
                setupjson = getdata1("shdu", "qb", "500", "", "", "", "", "", "", "")
                If InStr(setupjson, "userqx") = 0 Then
                    MsgBox("无法访问服务器")
                    Exit Sub
                End If
                myUsr.opendata(setupjson)
            Else
                myUsr.open(whstr, setupjson, "", 1, 1)
            End If

            ' bof or eof means no row matched the name and hash.
            If myUsr.bof Or myUsr.eof Then
                MsgBox("用户名或密码错误！ ")
                myUsr.close("")
                Exit Sub
            End If
            GSID = myUsr.v("GongSiID")
            Dim OverDate As String = myUsr.v("OverDate")
            Dim UserOK As String = myUsr.v("UserOK")

            UserID = myUsr.v("UserID")
            UserQX = myUsr.v("UserQX")

            ' UserID and UserQX are both required, so a row missing either column fails here.
            If Len(UserID) = 0 Or Len(UserQX) = 0 Then
                MsgBox("用户名或密码错误！ " & UserPwd)
                Exit Sub
            End If
            If Len(UserName) > 0 And Len(Pwd5) > 0 And Len(UserQX) > 0 Then

                If DataTpye = "wjson" Then

                    GongSiName = EditIniFile.ReadIni(seINIFile, "setup", "GongSiName", "")

                    DownTitle = "  |  当前登录 " & GongSiName & " | " & softIndexUrl & " | " & unabcd & "  |  公司ID " & GSID

                ElseIf DataTpye = "MsSql" Then

                    ' The row's sulink is stored still encoded; it is decoded in the MsSql step
                    ' below.
                    sulink = myUsr.v("sulink")
                    If savelogin.Checked = True Then
                        EditIniFile.WriteIni(OldupFile, "main", "sulink", sulink)
                    End If
                ElseIf www2local = True Then

                    DownTitle = ZuSN.SoftStart(UserQX) & "  |  当前登录 " & unabcd & "  |  软件位置 " & AppPath & "  |  " & BckMsg

                Else

                    DownTitle = ZuSN.SoftStart() & "  |  当前登录 " & unabcd & "  |  软件位置 " & AppPath & "  |  " & BckMsg

                End If

                myUsr.close("")

                ' These four keys are what Login_Load and the saved branch read back and what
                ' Button1 blanks.
                If savelogin.Checked = True Then
                    EditIniFile.WriteIni(OldupFile, "main", "autolog", "1")    '“main”为ini的节点
                    EditIniFile.WriteIni(OldupFile, "main", "unabcd", JiaMi(UserName, KeyA))   'ini;  
                    UserPwd = JiaMi(Pwd5, KeyA)
                    EditIniFile.WriteIni(OldupFile, "main", "pdabcd", UserPwd)  'ini Pwd5 ; 
                    EditIniFile.WriteIni(OldupFile, "main", "uqabcd", UserQX)
                End If

            End If
        End If


        ' Both input paths end here, and any success branch above has left Pwd5 and UserQX filled.
        If Len(Pwd5) > 0 And Len(UserQX) > 0 Then
            If DataTpye = "MsSql" And Len(sulink) > 0 Then
                uqabcd = EditIniFile.ReadIni(OldupFile, "main", "uqabcd", "")    '“main”为ini的节点
                UserQX = uqabcd
                ' The key is the last four characters of Pwd5, so a changed password yields a
                ' different key for the same stored sulink.
                LinkStr = jieMi(sulink, myRight(Pwd5, 4))
                sulink = LinkStr
                bug(sulink)
                DownTitle = "MS SQL Server 专业数据库  |  当前登录 " & GongSiName & " | " & softIndexUrl & " | " & unabcd & "  |  "
                ConnOpen()
            End If

            setupjson = ajaxSEdata("")  '取得服务器 Setup 配置文件 
            ' The server text replaces seINIFile only when it contains "[setup]"; otherwise the
            ' local file is kept.
            If InStr(setupjson, "[setup]") > 0 Then  '将服务器 Setup 保存本地
                EditIniFile.SaveTxtFile(seINIFile, setupjson)
            End If

            LoginOK(UserName, Pwd5, UserID, UserQX, GSID)
            MDI.DownTitleV.Items.Add(DownTitle)
            MDI.Visible = True
            MDI.Show()
            ' defStartFrm chooses Start or RepShow, but in www2local mode cHDList is opened
            ' instead and StartShowfrm is not shown.
            If defStartFrm = False Then
                StartShowfrm = New Start
            Else
                StartShowfrm = New RepShow
            End If
            If www2local = True Then
                showMidfrm(New cHDList, "货单列表", "")
            Else
                showMidfrm(StartShowfrm, "欢迎使用", "")
            End If

            Me.Close()
            Exit Sub

        End If

        MsgBox("访问验证不通过")

    End Sub

    ''' <summary>
    ''' Copies the verified values into unabcd, pdabcd and the two form fields; it is called only
    ''' after both lookup paths have succeeded.
    ''' </summary>
    Private Sub LoginOK(ByVal UserNameV As String, ByVal PwdV As String, ByVal UserIDV As String, ByVal UserQXV As String, Optional ByVal GongSiIDV As String = "")

        UserLoginYes = "yes"

        unabcd = UserNameV
        pdabcd = PwdV
        sUserQX = UserQXV

        sGongSiID = GongSiIDV


    End Sub


    Private Sub Cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel.Click

        MDI.Close()
    End Sub

    Private Sub PwdT_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PwdT.TextChanged

    End Sub

    ''' <summary>
    ''' The timer disables itself first, so each enabling leads to just one auto-login attempt.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Timer1.Enabled = False
        OK_Click(sender, e)
    End Sub

    ''' <summary>
    ''' Button1 is shown only during auto-login. It stops Timer1 before it can fire and blanks the
    ''' saved keys, so autolog is no longer "1" on the next load.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Timer1.Enabled = False
        EditIniFile.WriteIni(OldupFile, "main", "autolog", "") 'ini    '“main”为ini的节点
        EditIniFile.WriteIni(OldupFile, "main", "unabcd", "")  'ini;
        EditIniFile.WriteIni(OldupFile, "main", "pdabcd", "")  'ini Pwd5 ;
        EditIniFile.WriteIni(OldupFile, "main", "uqabcd", "")
        MDI.ResSoftB_Click(sender, e)
    End Sub
End Class
