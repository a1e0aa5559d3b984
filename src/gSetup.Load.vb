' Sets up the settings form when it loads, using values saved in the INI file named by
' main.seINIFile. Those values go into form fields such as seMFile, BorderStyle, TiaoMaSetName and
' GSiNameLeft, and then into the combo boxes, check boxes and the table-style option. Groups of
' control names are then passed to main.CopyOKSub with an edition label. Every method here ends by
' calling main.ErrLogSub with its own name and line.
Option Explicit On

Imports System.Windows.Forms
Partial Public Class gSetup
    Inherits System.Windows.Forms.Form

    Private Sub gSetup_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' main.Css runs first, so every value set below is applied after it.
        Call main.Css(Me)

        seMFile = EditIniFile.ReadIni(main.seINIFile, "setup2", "seMFile", "格式1.grf")
        ' The text box changes only when the value read is non-empty, so an empty stored entry
        ' leaves the designer's text in place.
        If Len(seMFile) > 0 Then seMFileBox.Text = seMFile
        BorderStyle = EditIniFile.ReadIni(main.seINIFile, "setup2", "BorderStyle", "实线")
        If Len(BorderStyle) > 0 Then BorderStyleT.Text = BorderStyle


        Dim LoadseINIFile As String = main.AppPath & "\数据备份\" & Me.LoadSeFile
        If Len(Dir(LoadseINIFile)) <= 0 Then
        End If

        Call seStart(0)
        ' The list ends with the separator, so Split yields a last empty element, which the Len
        ' check skips. The same fonts go into all three font combo boxes.
        For Each i As Object In Split("宋体※黑体※微软雅黑※仿宋※楷体※隶书※幼圆※楷体_GB2312※Arial※Tahoma※Verdana※Times New Roman※Helvetica※Comic Sans MS※Lucida Grande※Georgia※", "※")
            If Len(i) > 0 Then
                Me.DanTitleFontT.Items.Add(i)
                Me.NeiRongTitleFontT.Items.Add(i)
                Me.NeiRongFontT.Items.Add(i)
            End If
        Next

        ' main.XianMuSub runs before main.XMuAllS is read. If the stored name is "XianMu" plus an
        ' item, for example "XianMu4" with item "4", that item's XianMuName becomes the selected
        ' text. Every non-empty item adds its name to the list, even when that name is blank.
        Call main.XianMuSub() : TiaoMaSetName = EditIniFile.ReadIni(main.seINIFile, "setup2", "TiaoMaSetName", "shangpintiaoma")
        For Each i As Object In main.XMuAllS
            i = Trim(i)
            If Len(i) > 0 Then
                Dim XianMuName As String = EditIniFile.ReadIni(main.seINIFile, "XianMuShow", "XianMuName" & i, "")
                If TiaoMaSetName = "shangpintiaoma" Then
                    Me.TiaoMaSetNameT.Text = "默认条码"
                ElseIf TiaoMaSetName = "XianMu" & i Then
                    Me.TiaoMaSetNameT.Text = XianMuName
                End If
                Me.TiaoMaSetNameT.Items.Add(XianMuName)
            End If
        Next

        ' A flag counts as set only when its trimmed value is exactly "1". Any other value leaves
        ' the check box as the designer made it.
        If Trim(main.showloginYES) = "1" Then Me.showloginYEST.Checked = True

        GSiNameLeft = EditIniFile.ReadIni(main.seINIFile, "setup2", "GSiNameLeft", "")
        If Trim(GSiNameLeft) = "1" Then Me.GSiNameLeftT.Checked = True

        Me.unabcdV.Text = main.unabcd

        Dim SysStyle As String = EditIniFile.ReadIni(main.seINIFile, "setup", "DanTableStyle", "")
        ' This overwrites the shared main.showNullTR with the INI value.
        main.showNullTR = EditIniFile.ReadIni(main.seINIFile, "setup", "showNullTR", "")
        Dim GongSiNameBackImges As String = EditIniFile.ReadIni(main.seINIFile, "setup", "BackImges", "")
        If Len(GongSiNameBackImges) > 0 Then
        End If
        If Trim(main.showNullTR) = "1" Then
            Me.showNullTRT.Checked = True
        End If
        ' The variable has no declared type, so Checked and BackColor are resolved at run time.
        ' The codes are exact string matches: "62" picks TableStyle62, while an unknown code such
        ' as "9" falls back to TableStyle1.
        Dim tTableStyle_Ctext
        If SysStyle = "4" Then
            tTableStyle_Ctext = TableStyle4
        ElseIf SysStyle = "6" Then
            tTableStyle_Ctext = TableStyle6
        ElseIf SysStyle = "62" Then
            tTableStyle_Ctext = TableStyle62
        ElseIf SysStyle = "3" Then
            tTableStyle_Ctext = TableStyle3
        ElseIf SysStyle = "7" Then
            tTableStyle_Ctext = TableStyle7
        ElseIf SysStyle = "8" Then
            tTableStyle_Ctext = TableStyle8
        ElseIf SysStyle = "2" Then
            tTableStyle_Ctext = TableStyle2
        ElseIf SysStyle = "5" Then
            tTableStyle_Ctext = TableStyle5
        ElseIf SysStyle = "88" Then
            tTableStyle_Ctext = TableStyle88
        Else
            tTableStyle_Ctext = TableStyle1
        End If
        tTableStyle_Ctext.Checked = True
        tTableStyle_Ctext.BackColor = main.TitleVBackColor

        If main.wwwYES Then Me.TabPage5.Text = ""
        Call main.CopyOKSub(Me, title, "个体版√", "GongSiName2T,YiFuKuanTo0T,DanTitleFontT,DanTitleFSizeT,NeiRongFontT,NeiRongFSizeT,NeiRongTitleFontT,NeiRongTitleFSizeT,FontBoldT,PrintLeftBianJuT,PrintTopBianJuT,seMFileBox")
        Call main.CopyOKSub(Me, title, "个体版√", "showTextUP1T,showTextUP2T,ShowDanTypeText2T,HeJiTRT,showTextDown1T,ShowDanTypeTextT,ShowDanTypeText3T,NeiRongTRHeightT")
        Call main.CopyOKSub(Me, title, "个体版√", "showTextRuKuUP1T,showTextRuKuUP2T,ShowDanTypeText2RuKuT,showTextRuKuDown1T,ShowDanTypeTextRuKuT,ShowDanTypeText3RuKuT,XiaoShouBeiShuT,showloginYEST")
        Call main.CopyOKSub(Me, title, "企业版√", "BorderStyleT,DanWeiJiShuT,BackImgesT,ImgB,XiaoShuWST,XiaoShuWS2T,XianMuName4T,XianMuName5T,XianMuName6T,XianMuName7T,XianMuName8T,XianMuName9T,XianMuName10T,TiaoMaSetNameT,ShuLiangJST")

        ' A "show" request value of "help" opens the form on TabPage6.
        If main.request("show", "") = "help" Then Me.SetupTab.SelectedTab = Me.TabPage6

        Call main.ErrLogSub(GetSub.Name, GetSub.Line)
    End Sub

    ''' <summary>
    ''' This handler has no Handles clause here, and it only logs.
    ''' </summary>
    Private Sub TableLayoutPanel1_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs)
        Call main.ErrLogSub(GetSub.Name, GetSub.Line)
    End Sub

    Private Sub FlowLayoutPanel1_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs)
        Call main.ErrLogSub(GetSub.Name, GetSub.Line)
    End Sub
End Class
