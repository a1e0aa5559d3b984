' Sets up the application shell when it loads: it positions controls, records the start path and
' screen size, runs StartMainSub, then sets paging and feature flags in the shared main module
' according to main.DataTpye. In AccEss mode it checks the data version and then either opens
' Login while the shell stays hidden, or signs in as admin and opens two child forms. The
' constructor subscribes to child activation so the window-count caption and status list follow
' the open forms, and Resize keeps GroupBox1 placed from the right edge.
Imports ixvizo.main
Imports Microsoft.VisualBasic.FileIO
Partial Public Class MDI
    Inherits System.Windows.Forms.Form

    Private Sub MDI_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The box sits 150 pixels left of the right edge, e.g. Width 1200 and box width 300 give
        ' Left 750; Resize repeats this formula.
        GroupBox1.Left = Me.Width - GroupBox1.Width - 150
        main.AppPath = Application.StartupPath

        If main.AppPath <> PathOK And main.AppPath <> PathOK2 Then
        End If
        ' From here on any runtime error falls through to the next statement, so a failed query or
        ' form does not stop Load.
        On Error Resume Next
        Me.PageActStr.Visible = False
        Me.PageActStr.Visible = True
        Dim aScreen As Rectangle = Screen.PrimaryScreen.WorkingArea
        ' Leaves room for FlowLayoutPanel1 plus a 20 pixel margin, e.g. a 1920 wide working area
        ' with a 200 wide panel gives 1700.
        main.myScreenW = aScreen.Width - FlowLayoutPanel1.Width - 20
        main.myScreenH = aScreen.Height - 80
        StartMainSub()

        Dim CodeWho As String
        Dim isBuy As Boolean
        '判断客户是否注册，无注册限制功能
        If main.WdowsFrm = True And (main.DataTpye = "MsSql" Or main.DataTpye = "AccEss" Or main.DataTpye = "wjson") Then

            main.ShowPageSize = 30      '每页显示数目30
            main.LieWidth = 25
            '高级版服务管理模块开启
            If main.DataTpye = "MsSql" Then
                main.wwwYES = True
                main.WdowsFrm = True
                main.sessShdsk = "yes3"
                main.snkeyYes023 = True
                main.snkeyYes356 = True '启用高级管理
            ElseIf main.DataTpye = "AccEss" Then
                ' If the stored data version is below 23, CheckData runs modally and finishes
                ' before showloginYES is read.
                Dim ver As Integer = main.Num(main.Conexe("select top 1 dataBanBen from dataAbout"))
                main.bug(ver & "  " & 23)
                If ver < 23 Then
                    Dim frmbEdit As New CheckData
                    frmbEdit.ShowDialog()
                End If
                main.showloginYES = main.Conexe("select top 1 showloginYES from dataAbout")
            End If
            '要求登陆
            If (main.DataTpye = "AccEss" And Trim(main.showloginYES) = "1") Or main.DataTpye = "MsSql" Or main.DataTpye = "wjson" Then
                isBuy = True
            End If

        End If

        If main.WdowsFrm = True And main.DataTpye = "AccEss" Then
            CodeWho = ZuSN.SoftStart()
            '本地的控件信息   
            LocalCopySet()
            If isBuy = True Then
                ' Login is shown modeless, so Load finishes while the shell stays hidden. A main form
                ' is made visible after its Load, so the hiding is posted to run after that.
                Me.BeginInvoke(New MethodInvoker(AddressOf Hide))
                Dim frmLogin As New Login
                frmLogin.Show()
            Else
                ' With no login required, the session becomes admin with user type 1, and the
                ' status text joins CodeWho, user, path and backup message.
                main.CookUType = 1
                main.unabcd = "admin"
                main.DownTitle = CodeWho & "  |  当前登录 " & main.unabcd & "  |  软件位置 " & main.AppPath & "  |  数据备份 " & main.BckMsg
                main.showMidfrm(New Start, "欢迎使用", "")
                main.StartShowfrm = New bEdit
                main.showMidfrm(main.StartShowfrm, "货单显示", "")
                DownTitleV.Items.Add(main.DownTitle)
                Me.Visible = True
                Me.Show()
            End If
        End If
        Button1.FlatAppearance.BorderSize = 0
        Button2.FlatAppearance.BorderSize = 0
        Button3.FlatAppearance.BorderSize = 0
        HDListImg.FlatAppearance.BorderSize = 0
        Button5.FlatAppearance.BorderSize = 0
        Button6.FlatAppearance.BorderSize = 0
        Button7.FlatAppearance.BorderSize = 0
        Me.Text = main.SoftTitle
        main.ErrLogSub(GetSub.Name, GetSub.Line)
    End Sub

    Public Sub New()
        InitializeComponent()
        AddHandler MdiChildActivate, AddressOf MDI_MdiChildActivate
    End Sub

    '多窗口管理相关操作
    Private Sub MDI_MdiChildActivate(ByVal sender As Object, ByVal e As System.EventArgs)
        '得到子窗口数目
        Dim yn As Integer = Application.OpenForms.Count - 1
        ' One is subtracted from the count of all open forms for the shell itself, e.g. shell plus
        ' three children shows "(3)".
        frmAllShow.Text = "(" & yn & ")窗口平铺"
        If Not Me.ActiveMdiChild Is Nothing Then
            If Me.ActiveMdiChild.WindowState = FormWindowState.Maximized Then
                DownTitleV.Items.Clear()
                DownTitleV.Items.Add("  " + Me.Text + "   | ")

            Else '是否是窗口
                DownTitleV.Items.Clear()
                ' The window count is listed only when more than one form besides the shell is
                ' open.
                If yn > 1 Then DownTitleV.Items.Add("共有窗口 ( " & yn & " ) ")
            End If
        End If

    End Sub

    Private Sub MDI_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Resize
        If main.DataTpye = "json" Then
            If Me.WindowState = FormWindowState.Maximized Then
                ' In json mode maximizing the shell also maximizes RepShow when it is
                ' open.
                If My.Application.OpenForms("RepShow") IsNot Nothing Then My.Application.OpenForms("RepShow").WindowState = FormWindowState.Maximized
            End If
        End If
        GroupBox1.Left = Me.Width - GroupBox1.Width - 150
    End Sub

End Class
