''' <summary>
''' Runs a one-shot schema upgrade on the configured database and logs each step to the on-screen
''' message box. Loading the form calls StartSub. StartSub copies the database file to a timestamped
''' backup, opens its own ADO connection in conn3, and asks DataTableSub.AddTRiDuan to ensure each
''' column of each table, one by one. It then records the structure number and arms Timer1 to close
''' the form. showAdd is the only path for log text and also drives the progress bar. Clicking the
''' message box stops the auto-close, and Button1 runs the whole sequence again.
''' </summary>
Public Class CheckData
    ''' <summary>
    ''' Number of showAdd calls, capped at 100, from which the progress bar value is derived; it is
    ''' never reset, so a second run through Button1 starts from where the first one stopped.
    ''' </summary>
    Dim couAll As Integer
    ''' <summary>
    ''' Start time of the run, formatted with colons for parsing by DateDiff in Timer2_Tick; it is
    ''' set each time StartSub runs.
    ''' </summary>
    Dim runTimes As String
    ''' <summary>
    ''' Late-bound ADO connection opened by StartSub and used for every AddTRiDuan call and
    ''' recordset; it is assigned only when WdowsFrm is set and DataTpye is MsSql or AccEss.
    ''' </summary>
    Dim conn3 As Object

    ''' <summary>
    ''' Load fires before the form is first displayed, so the explicit Show makes the window and its
    ''' log visible while the long synchronous StartSub runs on the UI thread.
    ''' </summary>
    Private Sub CheckData_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Css(Me)
        dataTitleV.Text = "数据库 " & DataTpye & " 结构升级"
        Me.Show()
        StartSub()
    End Sub

    ''' <summary>
    ''' Steps run in a fixed order: back up the file, open conn3, add columns table by table, write
    ''' the structure number, close conn3, then arm auto-close. The log text and the check marks
    ''' come only from showAdd, and a mark is shown only when AddTRiDuan returns True.
    ''' </summary>
    Sub StartSub()
        Dim newPath As String
        Dim ii As Integer
        Dim i As Integer
        ' With Resume Next, a failed copy, open, column add or recordset call does not stop the
        ' run; the next statement simply executes, so the log may show a column without its check
        ' mark.
        On Error Resume Next
        ' For MySql nothing happens at all: no backup, no connection, no log text, and the timer
        ' and button are left as they were.
        If DataTpye = "MySql" Then
            Exit Sub
        End If
        ' The program's shared connection is closed before the file copy and reopened at the
        ' branch below, so its own connection is not holding the database file while it is
        ' duplicated.
        If WdowsFrm Then ConnClose()
        runTimes = Now.ToString("yyyy-MM-dd HH:mm:ss")
        Dim fso
        fso = CreateObject("Scripting.FileSystemObject")
        ' The backup file name uses a time format with no colons because colons are not allowed in
        ' Windows file names; runTimes above keeps them because it is only parsed, never used as a
        ' path.
        newPath = DBckFolder & "\" & Now.ToString("yyyy-MM-dd HHmmss") & "数据备份.dat"
        ' FileSystemObject.CopyFile copies the live database file DFPath into the backup folder
        ' before any schema change is made.
        fso.copyfile(DFPath, newPath)

        fso = Nothing

        If WdowsFrm Then
            ConnOpen()

            If DataTpye = "MsSql" Then
                '生成新的连接 对象
                conn3 = CreateObject("ADODB.CONNECTION")
                conn3.Open(ConnStr2)
            ElseIf DataTpye = "AccEss" Then
                conn3 = CreateObject("ADODB.Connection")
                conn3.Open(ConnStr2)
            End If
        End If

        ' The database path heads the log so the user can see which file is being upgraded.
        showAdd(DFPath)

        Dim ress111 As Object

        showAdd(vbCrLf & "dataAbout ＞ dataBanBen ")
        ' Each column follows the same pattern of logging the table and column name, calling
        ' AddTRiDuan with a type and size, and appending a check mark on True. Identity-style id
        ' columns pass "1,1" and a final 1, while all other columns pass 0.
        If DataTableSub.AddTRiDuan(conn3, "dataAbout", "dataBanBen", DDanJinShu, "", 0) = True Then showAdd(" √ ")

        showAdd(vbCrLf & "dataAbout ＞ showloginYES ")
        If DataTableSub.AddTRiDuan(conn3, "dataAbout", "showloginYES", DIntShu, "", 0) = True Then showAdd(" √ ")

        ' seFileText uses ntext, a SQL Server type, so it is requested only on MsSql databases.
        If DataTpye = "MsSql" Then
            showAdd(vbCrLf & "dataAbout ＞ seFileText ")
            If DataTableSub.AddTRiDuan(conn3, "dataAbout", "seFileText", "ntext", "", 0) = True Then showAdd(" √ ")
        End If
        showAdd(vbCrLf)

        '●● Admin ＞ id 
        '（UserID），  userName ，  Pwd ， WenTi ， DaAn ， userType  
        showAdd(vbCrLf & "Admin ＞ UserID ")
        ' The arguments given to AddTRiDuan are "Userid", but the log text says "UserID"; the text
        ' passed as the column name is what reaches the database.
        If DataTableSub.AddTRiDuan(conn3, "Admin", "Userid", DIntShu, "1,1", 1) = True Then showAdd(" √ ")
        showAdd("， userName ")
        If DataTableSub.AddTRiDuan(conn3, "Admin", "userName", DCharStr, "50", 0) = True Then showAdd(" √ ")
        showAdd("， Pwd ")
        If DataTableSub.AddTRiDuan(conn3, "Admin", "Pwd", DCharStr, "50", 0) = True Then showAdd(" √ ")
        showAdd("， WenTi ")
        If DataTableSub.AddTRiDuan(conn3, "Admin", "WenTi", DCharStr, "50", 0) = True Then showAdd(" √ ")
        showAdd("， DaAn ")
        If DataTableSub.AddTRiDuan(conn3, "Admin", "DaAn", DCharStr, "50", 0) = True Then showAdd(" √ ")
        showAdd("， shoujihao ")
        If DataTableSub.AddTRiDuan(conn3, "Admin", "shoujihao", DCharStr, "50", 0) = True Then showAdd(" √ ")
        showAdd("， userType ")
        If DataTableSub.AddTRiDuan(conn3, "Admin", "userType", DIntShu, "", 0) = True Then showAdd(" √ ")

        ' One recordset object serves two uses: the category seeding below and the final write of
        ' the structure number, and it must be closed between them.
        ress111 = CreateObject("ADODB.Recordset")

        '●● ShangPinClass ＞ ClassID 
        '（ClassID），  ClassName 
        showAdd(vbCrLf)
        showAdd(vbCrLf & "ShangPinClass ＞ ClassID ")
        If DataTableSub.AddTRiDuan(conn3, "ShangPinClass", "Classid", DIntShu, "1,1", 1) = True Then showAdd(" √ ")
        showAdd("， ClassName ")
        ' The three default categories are inserted only when AddTRiDuan returns True for
        ' ClassName, so a run where that call returns False does not insert them again.
        If DataTableSub.AddTRiDuan(conn3, "ShangPinClass", "ClassName", DCharStr, "50", 0) = True Then
            showAdd(" √ ")
            With ress111
                ' In ADO, cursor type 1 is a keyset cursor and lock type 3 is optimistic locking,
                ' which gives an updatable recordset opened directly on the table name.
                .open("ShangPinClass", conn3, 1, 3)
                ' In ADO, calling AddNew while a new record is still pending saves that record
                ' first, so three AddNew calls followed by a single Update insert three rows.
                .addnew()
                .Fields("ClassName") = "类别1"
                .addnew()
                .Fields("ClassName") = "类别2"
                .addnew()
                .Fields("ClassName") = "类别3"
                .update()
                .close()
            End With
        End If
        '●● DanWeiKuan ＞ id 
        '（id），  kuandate ， souHuaDanWei ， souHuaDanWeiID 
        ', laiKuantype ， beizhu ， acttype ， YuQianKuan 
        showAdd(vbCrLf)
        showAdd(vbCrLf & "DanWeiKuan ＞ id ")
        If DataTableSub.AddTRiDuan(conn3, "DanWeiKuan", "id", DIntShu, "1,1", 1) = True Then showAdd(" √ ")
        showAdd("， kuandate ")
        If DataTableSub.AddTRiDuan(conn3, "DanWeiKuan", "kuandate", DCharStr, "20", 0) = True Then showAdd(" √ ")
        showAdd("， YuQianKuan ")
        If DataTableSub.AddTRiDuan(conn3, "DanWeiKuan", "YuQianKuan", DSuanJinShu, "", 0) = True Then showAdd(" √ ")
        showAdd("， souHuaDanWei ")
        If DataTableSub.AddTRiDuan(conn3, "DanWeiKuan", "souHuaDanWei", DCharStr, "50", 0) = True Then showAdd(" √ ")
        showAdd("， souHuaDanWeiID ")
        If DataTableSub.AddTRiDuan(conn3, "DanWeiKuan", "souHuaDanWeiID", DIntShu, "50", 0) = True Then showAdd(" √ ")
        showAdd("， laiKuantype ")
        If DataTableSub.AddTRiDuan(conn3, "DanWeiKuan", "laiKuantype", DCharStr, "50", 0) = True Then showAdd(" √ ")
        showAdd("， beizhu ")
        If DataTableSub.AddTRiDuan(conn3, "DanWeiKuan", "beizhu", DCharStr, "40", 0) = True Then showAdd(" √ ")
        showAdd("， acttype ")
        If DataTableSub.AddTRiDuan(conn3, "DanWeiKuan", "acttype", DIntShu, "", 0) = True Then showAdd(" √ ")
        showAdd("， kuanshu ")
        If DataTableSub.AddTRiDuan(conn3, "DanWeiKuan", "kuanshu", DSuanJinShu, "", 0) = True Then showAdd(" √ ")

        '●● 客户 ＞ souHuaDanWeiid 
        '（souHuaDanWeiid），  souHuaDanWei ， souHuaDiZi ， souHuaRen 
        ', souHuaTel ， souhuadanweipy ， BackName ， huatype ， BackNumber 
        ', beizhu ， YuQianKuan ，
        showAdd(vbCrLf)
        showAdd(vbCrLf & "souHuaDanWei ＞ souHuaDanWeiID ")
        If DataTableSub.AddTRiDuan(conn3, "souHuaDanWei", "souHuaDanWeiid", DIntShu, "1,1", 1) = True Then showAdd(" √ ")
        showAdd("， souHuaDanWei ")
        If DataTableSub.AddTRiDuan(conn3, "souHuaDanWei", "souHuaDanWei", DCharStr, "50", 0) = True Then showAdd(" √ ")
        showAdd("， souHuaDiZi ")
        If DataTableSub.AddTRiDuan(conn3, "souHuaDanWei", "souHuaDiZi", DCharStr, "50", 0) = True Then showAdd(" √ ")
        showAdd("， souHuaRen ")
        If DataTableSub.AddTRiDuan(conn3, "souHuaDanWei", "souHuaRen", DCharStr, "50", 0) = True Then showAdd(" √ ")
        showAdd("， souHuaTel ")
        If DataTableSub.AddTRiDuan(conn3, "souHuaDanWei", "souHuaTel", DCharStr, "50", 0) = True Then showAdd(" √ ")
        showAdd("， souhuadanweipy ")
        If DataTableSub.AddTRiDuan(conn3, "souHuaDanWei", "souhuadanweipy", DCharStr, "50", 0) = True Then showAdd(" √ ")
        showAdd("， huatype ")
        If DataTableSub.AddTRiDuan(conn3, "souHuaDanWei", "huatype", DIntShu, "", 0) = True Then showAdd(" √ ")
        showAdd("， BackName ")
        If DataTableSub.AddTRiDuan(conn3, "souHuaDanWei", "BackName", DCharStr, "50", 0) = True Then showAdd(" √ ")
        showAdd("， BackNumber ")
        If DataTableSub.AddTRiDuan(conn3, "souHuaDanWei", "BackNumber", DCharStr, "50", 0) = True Then showAdd(" √ ")
        showAdd("， YuQianKuan ")
        If DataTableSub.AddTRiDuan(conn3, "souHuaDanWei", "YuQianKuan", DSuanJinShu, "", 0) = True Then showAdd(" √ ")
        showAdd("， laikuandate ")
        If DataTableSub.AddTRiDuan(conn3, "souHuaDanWei", "laikuandate", DCharStr, "50", 0) = True Then showAdd(" √ ")
        showAdd("， laikuanshu ")
        If DataTableSub.AddTRiDuan(conn3, "souHuaDanWei", "laikuanshu", DSuanJinShu, "", 0) = True Then showAdd(" √ ")
        showAdd("， BeiZhu ")
        If DataTableSub.AddTRiDuan(conn3, "souHuaDanWei", "BeiZhu", DCharStr, "50", 0) = True Then showAdd(" √ ")
        showAdd("， souHuaDanWeiType ")
        If DataTableSub.AddTRiDuan(conn3, "souHuaDanWei", "souHuaDanWeiType", DIntShu, "", 0) = True Then showAdd(" √ ")



        '●● ShangPin ＞ ShangPinID 
        '（ShangPinID），  ShangPinName ▼ , 
        ',DanJia , DanJiaB , DanJiaC , DanJiaD , shangpinnamepy , shangpinkucun , chengbenjia , shangpintiaoma , souHuaDanWei , ShangPinImg , ClassName 
        ', XianMu2 ， XianMu3 ？ XianMu4 ， XianMu5 ？
        showAdd(vbCrLf)
        showAdd(vbCrLf & "ShangPin ＞ ShangPinID ")
        If DataTableSub.AddTRiDuan(conn3, "ShangPin", "ShangPinid", DIntShu, "1,1", 1) = True Then showAdd(" √ ")
        showAdd("， ShangPinName ")
        If DataTableSub.AddTRiDuan(conn3, "ShangPin", "ShangPinName", DCharStr, "50", 0) = True Then showAdd(" √ ")
        showAdd("， DanJia ")
        If DataTableSub.AddTRiDuan(conn3, "ShangPin", "DanJia", DSuanJinShu, "", 0) = True Then showAdd(" √ ")
        showAdd("， DanJiaB ")
        If DataTableSub.AddTRiDuan(conn3, "ShangPin", "DanJiaB", DSuanJinShu, "", 0) = True Then showAdd(" √ ")
        showAdd("， DanJiaC ")
        If DataTableSub.AddTRiDuan(conn3, "ShangPin", "DanJiaC", DSuanJinShu, "", 0) = True Then showAdd(" √ ")
        showAdd("， DanJiaD ")
        If DataTableSub.AddTRiDuan(conn3, "ShangPin", "DanJiaD", DSuanJinShu, "", 0) = True Then showAdd(" √ ")
        showAdd("， shangpinnamepy ")
        If DataTableSub.AddTRiDuan(conn3, "ShangPin", "shangpinnamepy", DCharStr, "50", 0) = True Then showAdd(" √ ")
        showAdd("， shangpinkucun ")
        If DataTableSub.AddTRiDuan(conn3, "ShangPin", "shangpinkucun", DDanJinShu, "", 0) = True Then showAdd(" √ ")
        showAdd("， chengbenjia ")
        If DataTableSub.AddTRiDuan(conn3, "ShangPin", "chengbenjia", DSuanJinShu, "", 0) = True Then showAdd(" √ ")
        showAdd("， shangpintiaoma ")
        If DataTableSub.AddTRiDuan(conn3, "ShangPin", "shangpintiaoma", DCharStr, "30", 0) = True Then showAdd(" √ ")
        showAdd("， souHuaDanWei ")
        If DataTableSub.AddTRiDuan(conn3, "ShangPin", "souHuaDanWei", DCharStr, "50", 0) = True Then showAdd(" √ ")
        showAdd("， ShangPinImg ")
        If DataTableSub.AddTRiDuan(conn3, "ShangPin", "ShangPinImg", DCharStr, "50", 0) = True Then showAdd(" √ ")
        showAdd("， ClassName ")
        If DataTableSub.AddTRiDuan(conn3, "ShangPin", "ClassName", DCharStr, "50", 0) = True Then showAdd(" √ ")
        ' ShangPin always gets XianMu1 through XianMu10, each a 50-character text column.
        For ii = 1 To 10
            showAdd("， XianMu" & ii & " ")
            If DataTableSub.AddTRiDuan(conn3, "ShangPin", "XianMu" & ii, DCharStr, "50", 0) = True Then showAdd(" √ ")
        Next

        '●● HuaDanBiao ＞ ID 
        '（ID），  HuaDanHao ， 
        'souHuaDanWei ， souHuaDiZi ， souHuaTel ， songHuaDate ， HeJiDaXie ， HeJiJinE ，
        'souHuaRen ， zhiDan ， songHuaRen ， KeFuTel ， chengbenjia , huatype , HuaDanHao2 , XianMuAll1, ShuLiangAll, XianMuAll5 
        ', YifuKuan, YuQianKuanOld, shangpinnameAll
        showAdd(vbCrLf)
        showAdd(vbCrLf & "HuaDanBiao ＞ ID ")
        If DataTableSub.AddTRiDuan(conn3, "HuaDanBiao", "id", DIntShu, "1,1", 1) = True Then showAdd(" √ ")
        showAdd("， HuaDanHao ")
        If DataTableSub.AddTRiDuan(conn3, "HuaDanBiao", "HuaDanHao", DCharStr, "50", 0) = True Then showAdd(" √ ")
        showAdd("， souHuaDanWei ")
        If DataTableSub.AddTRiDuan(conn3, "HuaDanBiao", "souHuaDanWei", DCharStr, "50", 0) = True Then showAdd(" √ ")
        showAdd("， souHuaDiZi ")
        If DataTableSub.AddTRiDuan(conn3, "HuaDanBiao", "souHuaDiZi", DCharStr, "50", 0) = True Then showAdd(" √ ")
        showAdd("， souHuaTel ")
        If DataTableSub.AddTRiDuan(conn3, "HuaDanBiao", "souHuaTel", DCharStr, "50", 0) = True Then showAdd(" √ ")
        showAdd("， songHuaDate ")
        If DataTableSub.AddTRiDuan(conn3, "HuaDanBiao", "songHuaDate", DCharStr, "50", 0) = True Then showAdd(" √ ")
        showAdd("， HeJiDaXie ")
        If DataTableSub.AddTRiDuan(conn3, "HuaDanBiao", "HeJiDaXie", DCharStr, "50", 0) = True Then showAdd(" √ ")
        showAdd("， HeJiJinE ")
        If DataTableSub.AddTRiDuan(conn3, "HuaDanBiao", "HeJiJinE", DSuanJinShu, "", 0) = True Then showAdd(" √ ")
        showAdd("， souHuaRen ")
        If DataTableSub.AddTRiDuan(conn3, "HuaDanBiao", "souHuaRen", DCharStr, "50", 0) = True Then showAdd(" √ ")
        showAdd("， zhiDan ")
        If DataTableSub.AddTRiDuan(conn3, "HuaDanBiao", "zhiDan", DCharStr, "50", 0) = True Then showAdd(" √ ")
        showAdd("， songHuaRen ")
        If DataTableSub.AddTRiDuan(conn3, "HuaDanBiao", "songHuaRen", DCharStr, "50", 0) = True Then showAdd(" √ ")
        showAdd("， KeFuTel ")
        If DataTableSub.AddTRiDuan(conn3, "HuaDanBiao", "KeFuTel", DCharStr, "50", 0) = True Then showAdd(" √ ")
        showAdd("， chengbenjiaheji ")
        If DataTableSub.AddTRiDuan(conn3, "HuaDanBiao", "chengbenjiaheji", DSuanJinShu, "", 0) = True Then showAdd(" √ ")
        showAdd("， huatype ")
        If DataTableSub.AddTRiDuan(conn3, "HuaDanBiao", "huatype", DIntShu, "", 0) = True Then showAdd(" √ ")
        showAdd("， HuaDanHao2 ")
        If DataTableSub.AddTRiDuan(conn3, "HuaDanBiao", "HuaDanHao2", DCharStr, "50", 0) = True Then showAdd(" √ ")
        showAdd("， XianMuAll1 ")
        If DataTableSub.AddTRiDuan(conn3, "HuaDanBiao", "XianMuAll1", DSuanJinShu, "", 0) = True Then showAdd(" √ ")
        showAdd("， ShuLiangAll ")
        If DataTableSub.AddTRiDuan(conn3, "HuaDanBiao", "ShuLiangAll", DDanJinShu, "", 0) = True Then showAdd(" √ ")
        showAdd("， XianMuAll5 ")
        If DataTableSub.AddTRiDuan(conn3, "HuaDanBiao", "XianMuAll5", DSuanJinShu, "", 0) = True Then showAdd(" √ ")
        showAdd("， YiFuKuan ")
        If DataTableSub.AddTRiDuan(conn3, "HuaDanBiao", "YiFuKuan", DSuanJinShu, "", 0) = True Then showAdd(" √ ")
        showAdd("， YuQianKuanOld ")
        If DataTableSub.AddTRiDuan(conn3, "HuaDanBiao", "YuQianKuanOld", DSuanJinShu, "", 0) = True Then showAdd(" √ ")
        showAdd("， ShangPinNameAll ")
        If DataTableSub.AddTRiDuan(conn3, "HuaDanBiao", "ShangPinNameAll", DCharStr, "250", 0) = True Then showAdd(" √ ")

        '●● DanNeiRong ＞ DanNeiRongID 
        '（DanNeiRongID），  HuaDanID ， 
        'ShangPinName ， ShangPinTiaoMa ， ShuLiang ， DanJia ，ZongE, BeiZhu 
        ', XianMu2 ， XianMu3 ？ XianMu4 ， XianMu5 ？

        showAdd(vbCrLf)
        showAdd(vbCrLf & "DanNeiRong ＞ DanNeiRongID ")
        If DataTableSub.AddTRiDuan(conn3, "DanNeiRong", "DanNeiRongid", DIntShu, "1,1", 1) = True Then showAdd(" √ ")
        showAdd("， HuaDanID ")
        If DataTableSub.AddTRiDuan(conn3, "DanNeiRong", "HuaDanID", DIntShu, "", 0) = True Then showAdd(" √ ")
        showAdd("， ShangPinName ")
        If DataTableSub.AddTRiDuan(conn3, "DanNeiRong", "ShangPinName", DCharStr, "50", 0) = True Then showAdd(" √ ")
        showAdd("， ShangPinTiaoMa ")
        If DataTableSub.AddTRiDuan(conn3, "DanNeiRong", "ShangPinTiaoMa", DCharStr, "50", 0) = True Then showAdd(" √ ")
        showAdd("， ShuLiang ")
        If DataTableSub.AddTRiDuan(conn3, "DanNeiRong", "ShuLiang", DDanJinShu, "", 0) = True Then showAdd(" √ ")
        showAdd("， DanJia ")
        If DataTableSub.AddTRiDuan(conn3, "DanNeiRong", "DanJia", DSuanJinShu, "", 0) = True Then showAdd(" √ ")
        showAdd("， ZongE ")
        If DataTableSub.AddTRiDuan(conn3, "DanNeiRong", "ZongE", DSuanJinShu, "", 0) = True Then showAdd(" √ ")
        showAdd("， BeiZhu ")
        If DataTableSub.AddTRiDuan(conn3, "DanNeiRong", "BeiZhu", DCharStr, "50", 0) = True Then showAdd(" √ ")

        ' ii is reused here as the column count for DanNeiRong: 20 XianMu columns when
        ' DanTableStyle equals that literal, otherwise 10.
        If DanTableStyle = "847260919" Then
            ii = 20
        Else
            ii = 10
        End If

        ' With DanTableStyle equal to that literal, this loop requests XianMu1 through XianMu20.
        ' Otherwise it stops at XianMu10, the same as ShangPin.
        For i = 1 To ii
            showAdd("， XianMu" & i & " ")
            If DataTableSub.AddTRiDuan(conn3, "DanNeiRong", "XianMu" & i, DCharStr, "50", 0) = True Then showAdd(" √ ")
        Next i

        showAdd(vbCrLf & vbCrLf & " 已完成 数据库 结构 与 数据类型 修复 " & vbCrLf)

        showAdd(vbCrLf & vbCrLf & " 现在数据库 " & DataTpye & " 结构号：" & 23 & " √ 即将返回" & vbCrLf)


        ' The summary is prepended rather than appended, so it appears at the top of the log above
        ' the per-column lines.
        msgshow.Text = vbCrLf & vbCrLf & " 已完成 数据库 升级，当前 结构号 v" & 23 & vbCrLf & msgshow.Text


        ' showAdd can raise the bar to at most 67, because couAll is capped at 100. This
        ' assignment fills the bar once the column work is finished.
        Prss2.Value = 100

        ' "select top 1" is accepted by both Access and SQL Server, and an updatable recordset
        ' lets the version be written back through the field.
        ress111.open("select top 1 dataBanBen from dataAbout", conn3, 1, 3)
        If ress111.eof = False Then
            ' The literal 23 is written into dataBanBen only for non-MsSql databases; on MsSql the
            ' row is opened and then closed without a change.
            If DataTpye = "MsSql" Then
            Else
                ress111.fields("dataBanBen") = Trim(CStr(23))
                ress111.update()
            End If
        End If
        ress111.close()
        ress111 = Nothing
        ' conn3 is closed only for the two types that opened it above. The program's shared
        ' connection, reopened earlier, stays open.
        If DataTpye = "MsSql" Or DataTpye = "AccEss" Then
            conn3.close()
            conn3 = Nothing
        End If

        '如果 显示完毕，则设定定时器...
        Timer1.Enabled = True
        ' Button1 is disabled so it cannot start another run while the close countdown is active;
        ' its caption tells the user how to cancel.
        Button1.Enabled = False
        Button1.Text = "数秒后将自动关闭此页面，取消关闭请点击消息窗"

    End Sub

    ''' <summary>
    ''' This runs the whole sequence again, including a new backup copy. msgshow and couAll are not
    ''' cleared, so the new log is appended after the old one.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        StartSub()
    End Sub
    ''' <summary>
    ''' Every log fragment goes through here. The text is appended to msgshow, and each call also
    ''' advances the progress bar by one step until the cap is reached.
    ''' </summary>
    Private Sub showAdd(ByVal AddStrVar As String)
        ' Capping at 100 keeps the bar below its maximum. For example, with 100 calls, 100 / 150 *
        ' 100 gives 66.67, which converts to 67, so no run of showAdd calls can overflow Prss2.
        If couAll < 100 Then
            couAll = couAll + 1
        End If
        msgshow.Text = msgshow.Text & AddStrVar
        ' As an example, after 30 calls the bar is at 30 / 150 * 100 = 20. The Double result is
        ' rounded when it is converted to the integer Value.
        Prss2.Value = (couAll / 150) * 100
    End Sub

    ''' <summary>
    ''' Timer1 is enabled only at the end of StartSub, so its first tick closes and disposes the
    ''' form unless msgshow was clicked first.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Me.Close()
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Clicking the log turns Timer1 off, so the form stays open; after that it closes only when
    ''' the user closes it.
    ''' </summary>
    Private Sub msgshow_MouseClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles msgshow.MouseClick
        Timer1.Enabled = False
        Button1.Text = "已取消 自动关闭 窗口"
    End Sub

    ''' <summary>
    ''' Timer2 runs from form creation at 1000 ms. DateDiff returns now minus runTimes in whole
    ''' minutes, so the shown value is the elapsed minutes.
    ''' </summary>
    Private Sub Timer2_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer2.Tick
        msgshow2.Text = DateDiff("n", runTimes, Now.ToString("yyyy-MM-dd HH:mm:ss")).ToString
    End Sub
End Class
