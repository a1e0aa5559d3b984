''' <summary>
''' Shows one delivery or inbound note (a HuaDanBiao header row plus its DanNeiRong detail rows) in
''' a Grid++ report viewer, and lets the user print, preview, edit or delete it. The Load handler
''' settles EditID and HuaType and calls ShowStartSub. ShowStartSub builds the header, total and
''' footer texts from INI templates by replacing 【＃…】 placeholders with record values, loads a .grf
''' template, fills its named boxes and parameters, and binds the detail rows by SQL or by JSON
''' text. The template, company-name and hide-amount buttons stop the viewer and call ShowStartSub
''' again. The Report object, EditID, HuaType, seMFile and ShowGSNameV carry over between those
''' calls, while printer settings go to and from the [print] INI section through PSetupSave.
''' </summary>
Public Class RepShow
    ''' <summary>
    ''' One report instance is reused for every redraw; each ShowStartSub call loads a template into
    ''' it again, and its event handlers are attached only once, in RepShow_Load.
    ''' </summary>
    Private Report As gregn6Lib.GridppReport = New gregn6Lib.GridppReport
    ''' <summary>
    ''' Company name shown before the title; ShowStartSub reads it from INI only while it is empty,
    ''' so a name picked with GSNameToB survives later redraws.
    ''' </summary>
    Dim ShowGSNameV As String
    Dim NeiRongTitleFont As String
    Dim NeiRongTitleFSize As String
    ''' <summary>
    ''' Template file name of the current view, passed again to ShowStartSub by the company-name and
    ''' hide-amount buttons.
    ''' </summary>
    Dim seMFile As String
    ''' <summary>
    ''' RepPageOK is set by ShowStartSub and compared with RepPageOK2, the value read at load, so
    ''' that the INI key is written only when they differ.
    ''' </summary>
    Dim RepPageOK As String
    Dim RepPageOK2 As String
    Dim ID2 As String
    Dim ActEdit As Boolean
    ''' <summary>
    ''' 1 selects the inbound (RuKu) texts, placeholders and row count; any other value uses the
    ''' delivery set.
    ''' </summary>
    Dim HuaType As Integer
    ''' <summary>
    ''' Note id; 0 means no id was posted, and ShowStartSub then looks up the latest note of the
    ''' current type.
    ''' </summary>
    Dim EditID As Integer

    Public Sub New()
        InitializeComponent()
        ' RepShow_Load has no Handles clause, so it is attached here.
        AddHandler Me.Load, AddressOf RepShow_Load
    End Sub

    ''' <summary>
    ''' Reads what the caller posted, the default template ([setup2] seMFile) and the last
    ''' RepPageOK, wires the report events and shows the note; the saved printer settings are put
    ''' back afterwards, and empty ones are skipped by On Error Resume Next. A note id without a
    ''' type takes the type from the note itself, as in Form1.
    ''' </summary>
    Private Sub RepShow_Load(ByVal sender As Object, ByVal e As EventArgs)
        ' A failing step, such as an unreachable database, is skipped and loading goes on with the
        ' values gathered so far.
        On Error Resume Next
        EditID = Num(request("EditID"))
        ' True only when the posted value is "true" in any letter case; anything else, including a
        ' missing value, gives False.
        ActEdit = (LCase(request("ActEdit")) = "true")
        ID2 = request("HDhao")
        If EditID = 0 Then
            HuaType = Num(request("HuaType"))
        Else
            Using cn As New OleDb.OleDbConnection(ConnStr2)
                cn.Open()
                ' Parameterized lookup; the type stored on the note wins over any posted HuaType.
                Dim cmd As New OleDb.OleDbCommand("select HuaType from HuaDanBiao where ID=?", cn)
                cmd.Parameters.AddWithValue("@p0", EditID)
                ' Appending "" turns a missing row or a null column into an empty string before
                ' Num converts it.
                HuaType = Num(cmd.ExecuteScalar() & "")
            End Using
        End If
        ' Falls back to 格式1.grf when the key is missing; the same default is used by ShowStartSub
        ' and by the template selector.
        seMFile = EditIniFile.ReadIni(seINIFile, "setup2", "seMFile", "格式1.grf")
        RepPageOK2 = EditIniFile.ReadIni(seINIFile, "setup3", "RepPageOK", "")
        AddHandler Report.Initialize, AddressOf ReportInitialize
        AddHandler Report.ProcessRecord, AddressOf ReportProcessRecord
        AddHandler Report.GroupBegin, AddressOf ReportGroupBegin
        AddHandler Report.SectionFormat, AddressOf ReportSectionFormat
        ShowStartSub(seMFile)
        ' Runs after ShowStartSub, so the restored printer settings are set on the report after
        ' the template has been loaded into it.
        PSetupSave(0)
    End Sub

    Private Sub Form1_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        ' Keeps Panel1's right edge 57 units inside the viewer's right edge whenever the form is
        ' resized.
        Panel1.Left = Me.AxGRPrintViewer1.Width - Panel1.Width - 57
        ' In json mode, minimizing this form also minimizes the MDI parent and makes the settings
        ' button visible.
        If DataTpye = "json" Then
            If Me.WindowState = FormWindowState.Minimized Then '最小化
                MDI.WindowState = FormWindowState.Minimized
                Me.SetupC.Visible = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Initialize, ProcessRecord, GroupBegin and SectionFormat of the report are routed to these
    ''' empty handlers; code added to them runs while the report is generated.
    ''' </summary>
    Private Sub ReportInitialize()
    End Sub

    Private Sub ReportProcessRecord()
    End Sub

    Private Sub ReportGroupBegin(ByVal Group As gregn6Lib.IGRGroup)
    End Sub
    Private Sub ReportSectionFormat(ByVal Section As gregn6Lib.IGRSection)
    End Sub
    ''' <summary>
    ''' Builds and starts the whole view. RopFileVar is the template file name, and a ShowActV of
    ''' "noJinE" hides prices and amounts. Every call repeats all reads, so the INI settings are
    ''' picked up fresh on each redraw.
    ''' </summary>
    Private Sub ShowStartSub(Optional ByVal RopFileVar As String = "", Optional ByVal ShowActV As String = "")
        ' Any failing statement is skipped, so a missing control, key or column leaves that value
        ' empty and the rest still runs.
        On Error Resume Next
        Dim ID As String
        ' Replaces the title of the DinJia column when it is set; inbound notes read DanJiaName2
        ' instead.
        Dim XianMuShowTitle As String = EditIniFile.ReadIni(seINIFile, "XianMuShow", "DanJiaName", "")
        Dim XianMuAll8 As Single, HuaNo, HuaNo2, gongsiName, gongsiDiZhi, gongsiTel, km
        Dim Sqlstr, Sqlstrdata, LaiKuanAll, LaiKuanAllTo, LaiKuanData, shouji
        Dim laikuandate, selectSx, selectSx2, TextUP1, TextUP1V, TextXia1V
        Dim laikuanshu As Single
        Dim UPUP1, UPUP1V, TextXia1, KmTel, KmName, HuaData, DanJuHao, beizhu
        Dim sy
        Dim TableStZon
        Dim fromID, HeJi, sql, HeJiBottomV, HaveNowTextV
        Dim NowLaiKuan As Single

        ' Each template text that is empty is given a default and written back to the INI, so
        ' later runs and the settings form see the same text.
        TextUP1 = EditIniFile.ReadIni(seINIFile, "setup2", "showTextUP1", "")
        If Len(TextUP1) = 0 Then
            TextUP1 = "收货单位：【＃收货名称】"
            EditIniFile.WriteIni(seINIFile, "setup2", "showTextUP1", TextUP1)
        End If
        Dim TextUP2 = EditIniFile.ReadIni(seINIFile, "setup2", "showTextUP2", "")
        If Len(TextUP2) = 0 Then
            TextUP2 = "收货地址：【＃收货地址】 【＃收货人电话】"
            EditIniFile.WriteIni(seINIFile, "setup2", "showTextUP2", TextUP2)
        End If
        HeJiBottomV = EditIniFile.ReadIni(seINIFile, "setup2", "HeJiTR", "")
        If Len(HeJiBottomV) = 0 Then
            ' The 【＃金额字开始】 and 【＃金额字结束】 markers wrap the money part of the total line; noJinESub
            ' removes everything between them, otherwise only the markers are removed.
            HeJiBottomV = "　合计　数量【＃合计数量】　【＃金额字开始】金额(大写)：【＃金额大写】　　￥【＃合计金额】元【＃金额字结束】"
            EditIniFile.WriteIni(seINIFile, "setup2", "HeJiTR", HeJiBottomV)
        End If
        TextXia1 = EditIniFile.ReadIni(seINIFile, "setup2", "showTextDown1", "")
        If Len(TextXia1) = 0 Then
            TextXia1 = "【＃送货人】　　　　　【＃制单】　　　　收货单位及经手人(盖章)：【＃收货人】"
            EditIniFile.WriteIni(seINIFile, "setup2", "showTextDown1", TextXia1)
        End If
        Dim ShowDanTypeText As String = EditIniFile.ReadIni(seINIFile, "setup", "ShowDanTypeText", "")
        Dim ShowDanTypeText2 As String = EditIniFile.ReadIni(seINIFile, "setup", "ShowDanTypeText2", "")
        Dim ShowDanTypeText3 As String = EditIniFile.ReadIni(seINIFile, "setup", "ShowDanTypeText3", "")
        Dim ShowDanRightText2T As String
        ' Right-hand text depends on the note type; the inbound block below reads the same key
        ' again.
        If HuaType = 1 Then
            ShowDanRightText2T = EditIniFile.ReadIni(seINIFile, "setup2", "ShowDanRightText2RuKu", "")
        Else
            ShowDanRightText2T = EditIniFile.ReadIni(seINIFile, "setup", "ShowDanRightText2", "")
        End If

        If Len(ShowGSNameV) = 0 Then
            ' Only reached while no name is held, so the INI name is used on the first draw.
            Dim ShowGSName As String = EditIniFile.ReadIni(seINIFile, "setup", "GongSiName", "451货单打印-大众进销存")
            ShowGSNameV = ShowGSName
        End If
        Dim DanTitleStr As String = EditIniFile.ReadIni(seINIFile, "setup", "DanTitleStr", "送货单")
        Dim ShowDanNameText1 As String = EditIniFile.ReadIni(seINIFile, "setup2", "ShowDanNameText1", "")
        Dim HaveSendV, HaveReceive, NowPaySum, SongHuoDate, huandate, KeFuTel, KeFuTelRuKu, zhiDan, zhiDanRuKu
        Dim NowDebtV As Single
        Dim HeJiJinE, HeJiDaXie, HeJiDaXieTo, FTextUP1V, songHuaRen, songHuaRenRuKu, HuaTypeV
        ' Decimal places come from IniUrl rather than seINIFile. XiaoShuWS formats money and
        ' XiaoShuWS2 formats quantities and column totals.
        Dim XiaoShuWS As String = EditIniFile.ReadIni(IniUrl, "setup2", "XiaoShuWS", 2)
        Dim XiaoShuWS2 As String = EditIniFile.ReadIni(IniUrl, "setup2", "XiaoShuWS2", 0)
        Dim XiaoShuWSF, XiaoShuWSF2, XiaoShuWSF2V
        ' "1" to "4" give that many decimals; anything else gives whole numbers. With XiaoShuWS 2,
        ' an amount of 125.5 prints as 125.50.
        Select Case XiaoShuWS
            Case "1"
                XiaoShuWSF = "0.0"
            Case "2"
                XiaoShuWSF = "0.00"
            Case "3"
                XiaoShuWSF = "0.000"
            Case "4"
                XiaoShuWSF = "0.0000"
            Case Else
                XiaoShuWSF = "0"
        End Select
        Select Case XiaoShuWS2
            Case "1"
                XiaoShuWSF2 = "0.0"
            Case "2"
                XiaoShuWSF2 = "0.00"
            Case "3"
                XiaoShuWSF2 = "0.000"
            Case "4"
                XiaoShuWSF2 = "0.0000"
            Case Else
                XiaoShuWSF2 = "0"
        End Select

        Dim S0602 As String

        '------------------------------------------------入货单数据
        If HuaType = 1 Then
            '入货单与送货单相反
            DanTitleStr = EditIniFile.ReadIni(seINIFile, "setup", "DanTitleStrRuKu", "")
            ' Inbound notes swap every title, text and placeholder set for its RuKu counterpart;
            ' the header and footer texts have inbound defaults but are not written back to the
            ' INI.
            Dim souHuaDanWeiTitleRuKu As String = EditIniFile.ReadIni(seINIFile, "setup", "souHuaDanWeiTitleRuKu", "")
            Dim souHuaDiZiTitleRuKu As String = EditIniFile.ReadIni(seINIFile, "setup", "souHuaDiZiTitleRuKu", "")
            Dim souHuaRenTitleRuKu As String = EditIniFile.ReadIni(seINIFile, "setup", "souHuaRenTitleRuKu", "")
            zhiDanRuKu = EditIniFile.ReadIni(seINIFile, "setup", "zhiDanRuKu", "")
            KeFuTelRuKu = EditIniFile.ReadIni(seINIFile, "setup", "KeFuTelRuKu", "")
            songHuaRenRuKu = EditIniFile.ReadIni(seINIFile, "setup", "songHuaRenRuKu", "")

            ShowDanTypeText = EditIniFile.ReadIni(seINIFile, "setup2", "ShowDanTypeTextRuKu", "")
            ShowDanTypeText2 = EditIniFile.ReadIni(seINIFile, "setup2", "ShowDanTypeText2RuKu", "")
            ShowDanTypeText3 = EditIniFile.ReadIni(seINIFile, "setup2", "ShowDanTypeText3RuKu", "")
            ShowDanRightText2T = EditIniFile.ReadIni(seINIFile, "setup2", "ShowDanRightText2RuKu", "")
            TextUP1 = EditIniFile.ReadIni(seINIFile, "setup2", "showTextRuKuUP1", "供货单位：【＃供货名称】")
            TextUP2 = EditIniFile.ReadIni(seINIFile, "setup2", "showTextRuKuUP2", "供货地址：【＃供货地址】 【＃供货人电话】")
            TextXia1 = EditIniFile.ReadIni(seINIFile, "setup2", "showTextRuKuDown1", "供货单位及经手人(盖章)：【＃供货人】　　　　　【＃制单】　　　　【＃入货人】")

            XianMuShowTitle = EditIniFile.ReadIni(seINIFile, "XianMuShow", "DanJiaName2", "")
        End If
        '------------------------------------------------送货单数据
        Dim ColumnFrom = 1.5 '右边 单号 号数 单位 页号的 中英文混乱
        ' Declared Integer, so each 1.5 added is rounded: 0 + 1.5 is stored as 2, then 2 + 1.5
        ' becomes 4.
        Dim ColumnAllHei As Integer = 0

        ' Start value only; it is overwritten by the customer name read from the note record.
        Dim souHuaDanWei As String = MDI.sovb.Text
        Dim souHuaDiZi, souHuaTel, souHuaRen As String
        Dim ShuLiangAll As Single
        sqlXuan = "*"
        selectSx = ",*"

        ' Puts the table prefix after each comma, so ",XianMu1,XianMu2" becomes
        ' ",DanNeiRong.XianMu1,DanNeiRong.XianMu2" and is appended to the detail column list.
        NeiRongTitleFont = Replace(XianMuSQlAS, ",", ",DanNeiRong.")
        ' Header columns are aliased to the Chinese field names the templates bind to; the
        ' trailing comma joins this list to selectNeiRong.
        selectSx2 = " HuaDanBiao.id,HuaDanBiao.HuaType,HuaDanBiao.souHuaDanWei as [客户名称],HuaDanBiao.souHuaDiZi as [客户地址],HuaDanBiao.souHuaTel as [联系电话],HuaDanBiao.HuaDanHao as [送货单号],HuaDanBiao.HuaDanHao2 as [合同号码],HuaDanBiao.XianMuAll1,HuaDanBiao.XianMuAll5,HuaDanBiao.songHuaDate as [送货日期],HuaDanBiao.HeJiDaXie,HuaDanBiao.HeJiJinE,HuaDanBiao.ShuLiangAll,HuaDanBiao.YiFuKuan,HuaDanBiao.YuQianKuanOld,HuaDanBiao.souHuaRen as [联系人],HuaDanBiao.zhiDan as [制单人],HuaDanBiao.songHuaRen,HuaDanBiao.KeFuTel as [公司电话],HuaDanBiao.ShangPinNameAll, "
        Dim selectNeiRong As String = " DanNeiRong.HuaDanID,DanNeiRong.ShangPinName as [产品名称],DanNeiRong.DanJia as [价格],DanNeiRong.ShuLiang as [数量],DanNeiRong.ZongE as [金额],DanNeiRong.BeiZhu as [明细备注] " & NeiRongTitleFont

        ' ID ends up holding either the note id or a query for the newest note: type 1, type 0 or
        ' null, or any type.
        If EditID > 0 Then
            ID = EditID
        ElseIf HuaType = 1 Then
            ID = "select top 1 ID from HuaDanBiao where HuaType=1 order by id desc"
        ElseIf HuaType = 0 Then
            ID = "select top 1 ID from HuaDanBiao where (HuaType=0 or HuaType is null) order by id desc"
        Else
            ID = "select top 1 ID from HuaDanBiao order by id desc"
        End If

        ' With no posted id in the Windows form mode, the query in ID is run and its result
        ' becomes the note id used in all the SQL below.
        If WdowsFrm And (Not IsNumeric(EditID) Or EditID = 0) Then
            EditID = Num(Conexe(ID))
        End If
        ' Sqlstrdata reads the header through rs, Sqlstr feeds the detail grid in SQL mode, and
        ' sql is the wjson fallback for the rows. The integer id is written into the text
        ' directly.
        Sqlstrdata = "SELECT " & sqlXuan & selectSx & " FROM HuaDanBiao,DanNeiRong where HuaDanBiao.ID=(" & EditID & ") And DanNeiRong.HuaDanID=(" & EditID & ") "
        Sqlstr = "SELECT " & selectSx2 & selectNeiRong & " FROM HuaDanBiao,DanNeiRong where HuaDanBiao.ID=(" & EditID & ") And DanNeiRong.HuaDanID=(" & EditID & ") "
        sql = "SELECT " & selectNeiRong & " FROM DanNeiRong where DanNeiRong.HuaDanID=(" & EditID & ") "
        Dim rs As New myrs
        Dim RepJSON As String = ""
        ' json mode takes all data from json.dat in the application folder, which FormClosing
        ' deletes; maximizing and the edit box are turned off.
        If DataTpye = "json" Then
            Me.MaximizeBox = False
            Me.EditBox1.Visible = False
            HuaData = json.GetData(AppPath & "\json.dat", "")
            HuaData = json.DataToASname(HuaData)
            RepJSON = GetTableData(HuaData, "HuaDanBiao")
        Else
            RepJSON = json.getdata1("hdb", "qb", "1", "", "id", EditID, "", "", "", "")
        End If
        rs.open(Sqlstrdata, RepJSON, "", 1, 1)
        ' No note found: the form title says so, EditID is reset to 0, and the routine ends before
        ' any template is loaded, so the viewer is not started in this run.
        If rs.eof Then
            rs.close("")
            Me.Text = "暂时没有"
            EditID = 0
            Exit Sub
        End If
        ' The id is taken from the record itself, and Me.Tag keeps it for the edit button.
        EditID = Num(rs.v("id"))
        Me.Tag = EditID
        '--------------------------------------------------------------------------------
DanKaiShi:    HuaNo = rs.v("HuaDanHao") '送货单号
        HuaNo2 = rs.v("HuaDanHao2") '合同号码
        souHuaDanWei = rs.v("souHuaDanWei") '客户名称
        souHuaDiZi = rs.v("souHuaDiZi") '客户地址
        souHuaTel = rs.v("souHuaTel") '联系电话
        souHuaRen = rs.v("souHuaRen") '联系人
        SongHuoDate = rs.v("songHuaDate") '送货日期
        songHuaRen = rs.v("songHuaRen")
        zhiDan = rs.v("zhiDan")
        KeFuTel = rs.v("KeFuTel") '公司电话
        ' Money and quantity fields go through Num, so an empty field counts as a number in the
        ' sums below.
        HeJiJinE = Num(rs.v("HeJiJinE")) '合计金额 本单金额
        HeJiDaXie = rs.v("HeJiDaXie")
        HaveSendV = Num(rs.v("YiFuKuan"))
        HaveReceive = Num(rs.v("YuQianKuanOld")) '上次结欠
        ShuLiangAll = Num(rs.v("ShuLiangAll"))
        rs.close("")
        ' Only a parsable date is rewritten in the yyyy年MM月dd日 pattern; otherwise the stored text
        ' is shown as it is.
        If IsDate(SongHuoDate) Then
            SongHuoDate = CDate(SongHuoDate).ToString("yyyy年MM月dd日")
        End If

        '----------------------------------------日期数量函数
        Sqlstrdata = "Select YuQianKuan,laikuandate,laikuanshu,souHuaDanWei from [souHuaDanWei] where HuaType=" & HuaType & " and souHuaDanWei='" & Replace(souHuaDanWei & "", "'", "''") & "'"
        '-----------------------------来款数据
        laikuandate = ""
        If DataTpye = "json" Then
            LaiKuanAll = GetTableData(HuaData, "souHuaDanWei")
        Else
            LaiKuanAll = json.getdata1("shdw", "qb", "1", "", "ht", HuaType, "shdw", souHuaDanWei, "", "")
        End If

        rs.open(Sqlstrdata, LaiKuanAll, "", 1, 1)

        ' An unknown customer leaves the current debt and last payment at 0 and the payment date
        ' empty.
        If rs.eof = False Then
            NowDebtV = Num(rs.v("YuQianKuan"))
            laikuanshu = Num(rs.v("laikuanshu"))
            laikuandate = rs.v("laikuandate")
        End If
        rs.close("")
        ' Amount still owed on this note and the running total. With an amount of 500, 200 paid
        ' and 188 previous debt, this note owes 300 and the combined debt is 488.
        NowLaiKuan = HeJiJinE - HaveSendV
        shouji = HaveReceive + NowLaiKuan
        HaveNowTextV = ""
        ' The last payment is kept only when its date is not after the note date. A payment 3 days
        ' after the note gives DateDiff -3, so its date and amount are cleared; otherwise a
        ' positive amount becomes the payment text.
        If Len(laikuandate) > 0 And IsDate(laikuandate) And IsDate(SongHuoDate) Then '日期大于上次还款日期 来款数量0,上次还款空
            If DateDiff("d", laikuandate, SongHuoDate) < 0 Then
                laikuandate = ""
                laikuanshu = 0
                HaveNowTextV = ""
            ElseIf laikuanshu > 0 Then
                HaveNowTextV = laikuandate & " 付款 " & laikuanshu & " 元　"
            End If
        End If
        '-----------------------------来款数据
        ColumnAllHei = ColumnAllHei + ColumnFrom
        TextUP1V = TextUP1
        TextUP1 = TextUP1V
        ' The second header line is appended on its own line only when it is set; each added block
        ' also raises ColumnAllHei.
        If Len(TextUP2) > 0 Then
            TextUP1V = TextUP1 & vbCrLf & TextUP2 '左边
            ColumnAllHei = ColumnAllHei + ColumnFrom
        End If
        FTextUP1V = TextUP1V
        TextUP1 = FTextUP1V

        ' ReFontStyle runs when the extra header text exists or the session is "lock"; the text is
        ' appended only in the first case.
        If Len(ShowDanTypeText2) > 0 Or Trim(sessShdsk) = "lock" Then
            If Len(ShowDanTypeText2) > 0 Then
                TextUP1 = TextUP1V & vbCrLf & ShowDanTypeText2 '左边
            End If
            FTextUP1V = TextUP1
            TextUP1 = ReFontStyle(FTextUP1V)
            ColumnAllHei = ColumnAllHei + ColumnFrom
        End If
        FTextUP1V = TextUP1
        ' ReXianText replaces up to four placeholder/value pairs per call. Inbound notes use the
        ' 供货 placeholders and their own rows-per-page key, both with a default of 5 rows.
        If HuaType = 1 Then
            DanHangShu = EditIniFile.ReadIni(seINIFile, "setup", "DanHangShuRuKu", "5")
            TextUP1 = ReXianText(FTextUP1V, "【＃供货名称】", souHuaDanWei, "【＃供货地址】", souHuaDiZi, "【＃供货人】", souHuaRen, "【＃供货人电话】", souHuaTel)
        Else
            TextUP1 = ReXianText(FTextUP1V, "【＃收货名称】", souHuaDanWei, "【＃收货地址】", souHuaDiZi, "【＃收货人】", souHuaRen, "【＃收货人电话】", souHuaTel)
            DanHangShu = EditIniFile.ReadIni(seINIFile, "setup", "DanHangShu", "5")
        End If
        ' Custom number, current debt and paid amount are filled in only outside the "lock" and
        ' "yes4" sessions.
        If Trim(sessShdsk) <> "lock" And Trim(sessShdsk) <> "yes4" Then '不是锁定
            FTextUP1V = TextUP1
            TextUP1 = ReXianText(FTextUP1V, "【＃自定编号】", HuaNo2, "【＃现总欠】", NowDebtV, "【＃已付款】", HaveSendV, "", "")
        End If
        ' The account placeholders and the bold markers are filled in the header only under
        ' snkeyYes023; bold becomes <b> and </b>.
        If snkeyYes023 Then
            FTextUP1V = TextUP1
            TextUP1 = ReXianText(FTextUP1V, "【＃上次还款日期】", laikuandate, "【＃上次还款金额】", laikuanshu, "【＃上次结欠】", HaveReceive, "", "")
            FTextUP1V = TextUP1
            TextUP1 = ReXianText(FTextUP1V, "【＃粗体开始】", "<b>", "【＃粗体结束】", "</b>", "【＃结合本单欠】", shouji, "【＃上次还款】", HaveNowTextV)
        End If
        '-----------------------上面
        '--------------------------中间部分
        Dim HeJiNumArr(5) As String
        Dim HeJiNumB As String
        Dim HaveNumTitle
        Dim HaveNumTitleArr(5)
        ' Quantity total counts only rows whose trimmed ShuLiang is numeric. The MsSql form uses
        ' the dbo.trim and dbo.isnumeric functions with a Decimal cast, and json mode keeps the
        ' total from the header.
        HeJiNumB = "SELECT sum(trim(ShuLiang)) FROM DanNeiRong where DanNeiRong.HuaDanID=(" & EditID & ") and isnumeric(trim(ShuLiang)) "
        If DataTpye = "MsSql" Then
            HeJiNumB = "SELECT sum( CAST( dbo.trim(ShuLiang) as Decimal) ) FROM DanNeiRong where HuaDanID=" & EditID & " and dbo.isnumeric( dbo.trim( ShuLiang ) )=1 "
        End If
        If DataTpye <> "json" Then
            ShuLiangAll = Num(Conexe(HeJiNumB))
        End If
        HeJiBottomV = HeJiBottomV
        If Len(HeJiBottomV) > 0 Then
            ' Totals for columns XianMu1 to XianMu5 are queried only when DanTableStyle is not
            ' "1", and only for columns whose 【＃合计栏目N】 placeholder appears in the total line.
            ' Index 0 of the array is not used.
            If DanTableStyle <> "1" Then '第一种格式
                For I As Integer = 1 To 5
                    If InStr(HeJiBottomV, "【＃合计栏目" & I & "】") > 0 Then
                        HeJiNumB = "SELECT sum(trim(XianMu" & I & ")) FROM DanNeiRong where DanNeiRong.HuaDanID=(" & EditID & ") and isnumeric((trim(XianMu" & I & "))) "
                        If DataTpye = "MsSql" Then
                            HeJiNumB = "SELECT sum( CAST( dbo.trim(XianMu" & I & ") as Decimal) ) FROM DanNeiRong where HuaDanID=" & EditID & " and dbo.isnumeric( dbo.trim(XianMu" & I & ") )=1 "
                        End If
                        HeJiNumArr(I) = Conexe(HeJiNumB)
                        HaveNumTitle = HeJiNumArr(I)
                    End If
                Next
                FTextUP1V = HeJiBottomV
                ' Columns 2 to 5 are replaced here; column 1 is replaced with the money total on
                ' the next call, which runs in every table style.
                HeJiBottomV = ReXianText(FTextUP1V, "【＃合计栏目2】", Format(HeJiNumArr(2), XiaoShuWSF2), "【＃合计栏目3】", Format(HeJiNumArr(3), XiaoShuWSF2), "【＃合计栏目4】", Format(HeJiNumArr(4), XiaoShuWSF2), "【＃合计栏目5】", Format(HeJiNumArr(5), XiaoShuWSF2))
            End If
            FTextUP1V = HeJiBottomV
            HeJiBottomV = ReXianText(FTextUP1V, "【＃合计金额】", Format(HeJiJinE, XiaoShuWSF), "【＃金额大写】", HeJiDaXie, "【＃合计数量】", Format(ShuLiangAll, XiaoShuWSF2), "【＃合计栏目1】", Format(HeJiNumArr(1), XiaoShuWSF2))
            ' The money part is cut out before the markers are cleared on the next call; hiding
            ' requires snkeyYes023.
            If snkeyYes023 And ShowActV = "noJinE" Then
                FTextUP1V = HeJiBottomV
                HeJiBottomV = noJinESub(FTextUP1V)
            End If
            FTextUP1V = HeJiBottomV
            HeJiBottomV = ReXianText(FTextUP1V, "【＃粗体开始】", "<b>", "【＃粗体结束】", "</b>", "【＃金额字开始】", "", "【＃金额字结束】", "")

        End If
        '-------------------------中间合计
        '----------下面
        Dim ColumnI = 1
        Dim BZI
        ' In a "lock" session, on even days of the month (the "dd" text converted to a number), a
        ' fixed notice line goes above the footer and ShowDanTypeText below it.
        If Trim(sessShdsk) = "lock" Then
            If Now.ToString("dd") Mod 2 = 0 Then '偶数
                ColumnI = ColumnI + ColumnFrom
                BZI = "== 感谢您使用软件【451货单打印】 www.alteza.com 欢迎介绍宣传 免费下载使用 =="
                TextXia1 = BZI & vbCrLf & TextXia1 & vbCrLf & ShowDanTypeText
            End If
        End If
        ' Each extra footer text goes on a new line and the whole footer is passed through
        ' ReFontStyle again.
        If Len(ShowDanTypeText) > 0 Then
            ColumnI = ColumnI + ColumnFrom
            FTextUP1V = TextXia1
            TextXia1 = FTextUP1V & vbCrLf & ShowDanTypeText
            FTextUP1V = TextXia1
            TextXia1 = ReFontStyle(FTextUP1V)
            ColumnAllHei = ColumnAllHei + ColumnFrom
        End If
        If Len(ShowDanTypeText3) > 0 Then
            ColumnI = ColumnI + ColumnFrom
            FTextUP1V = TextXia1
            TextXia1 = FTextUP1V & vbCrLf & ShowDanTypeText3
            FTextUP1V = TextXia1
            TextXia1 = ReFontStyle(FTextUP1V)
            ColumnAllHei = ColumnAllHei + ColumnFrom
        End If
        FTextUP1V = TextXia1
        ' Footer placeholders follow the note type: 入货人 for inbound and 送货人 for delivery, with the
        ' maker, service phone and customer contact in both.
        If HuaType = 1 Then
            TextXia1 = ReXianText(FTextUP1V, "【＃入货人】", songHuaRen, "【＃制单】", zhiDan, "【＃客服】", KeFuTel, "【＃供货人】", souHuaRen)
        Else
            TextXia1 = ReXianText(FTextUP1V, "【＃送货人】", songHuaRen, "【＃制单】", zhiDan, "【＃客服】", KeFuTel, "【＃收货人】", souHuaRen)
        End If
        If Trim(sessShdsk) <> "lock" And Trim(sessShdsk) <> "yes4" Then '不是锁定
            FTextUP1V = TextXia1
            TextXia1 = ReXianText(FTextUP1V, "【＃自定编号】", HuaNo2, "【＃现总欠】", NowDebtV, "【＃已付款】", HaveSendV, "", "")
        End If
        ' The same account values as in the header, plus 【＃本单欠款】 formatted with the money
        ' decimals.
        If snkeyYes023 Then 'noYes023 顾问合同权限
            '6.9 终于求出固定合作公司有欠多少了 只要扣除上次的货单金额+ 上次结欠就行啦
            FTextUP1V = TextXia1
            TextXia1 = ReXianText(FTextUP1V, "【＃上次还款日期】", laikuandate, "【＃上次还款金额】", laikuanshu, "【＃上次结欠】", HaveReceive, "【＃本单欠款】", Format(NowLaiKuan, XiaoShuWSF))
            FTextUP1V = TextXia1
            TextXia1 = ReXianText(FTextUP1V, "【＃结合本单欠】", shouji, "【＃上次还款】", HaveNowTextV, "", "", "", "")
            ' Here the amounts are hidden on "noJinE" alone, because the outer If already requires
            ' snkeyYes023.
            If ShowActV = "noJinE" Then
                FTextUP1V = TextXia1
                TextXia1 = noJinESub(FTextUP1V)
            End If
            FTextUP1V = TextXia1
            TextXia1 = ReXianText(FTextUP1V, "【＃粗体开始】", "<b>", "【＃粗体结束】", "</b>", "【＃金额字开始】", "", "【＃金额字结束】", "")
        End If
        Dim SavePath As String '纸张
        Dim FilePath As String
        ' Templates are read from 数据备份 under the application folder, and the tooltip on the
        ' selector shows the full path.
        SavePath = AppPath & "\数据备份\"
        bug(SavePath)
        If Len(RopFileVar) > 0 Then
            FilePath = SavePath & RopFileVar
        Else
            FilePath = SavePath & "格式1.grf"
        End If
        title.SetToolTip(RopFileSe, FilePath)
        ' A missing template is copied once from the Rep folder under the same name; if it is
        ' still missing, a message is shown and the view is not built.
        If IO.File.Exists(FilePath) = False Then
            Dim RepPath As String
            RepPath = AppPath & "\Rep\" & IO.Path.GetFileName(FilePath)
            If IO.File.Exists(RepPath) Then
                FileIO.FileSystem.CopyFile(RepPath, FilePath)
            End If
        End If
        If IO.File.Exists(FilePath) = False Then
            MsgBox("模板文件不存在 " & FilePath)
            Exit Sub
        End If

        ' The POS template gets short plain texts. With 5 items and an amount of 125 the total
        ' reads "合计 数量 5 金额 125", the header is the customer name and the footer is the service
        ' phone.
        If RopFileVar = "POS小票.grf" Then
            '	开票日期： 7月21日
            '白糖红糖      5桶      25       125
            '                                --------
            '                   结欠:   188        收到:      0
            '                                --------
            '户主:

            HeJiBottomV = "合计 数量 " & ShuLiangAll & " 金额 " & HeJiJinE
            TextUP1 = souHuaDanWei
            TextXia1 = KeFuTel & ""
        End If

        ' The template is loaded before any control, column or parameter is looked up, because
        ' each lookup searches the loaded template.
        Report.LoadFromFile(FilePath)
        Report.ConnectionString = ConnStr2
        Report.DetailGrid.Recordset.ConnectionString = ConnStr2
        If IsNothing(Report.ColumnByName("DinJia")) = False Then '与列名相同的参数
            If Len(XianMuShowTitle) > 0 Then
                Report.ColumnByName("DinJia").TitleCell.Text = XianMuShowTitle
            End If
            If snkeyYes023 And ShowActV = "noJinE" Then
                Report.ColumnByName("DinJia").TitleCell.Text = ""
                ' With amounts hidden, the price and amount names are changed in the JSON keys or
                ' in the SQL aliases, so template fields bound to 价格 and 金额 receive no data.
                If DataTpye = "wjson" Or DataTpye = "json" Then
                    'hd.dj, dnr.dj, dj, 价格 ,json没有 -------------------------------------------------
                    HuaData = Replace(HuaData, Chr(34) & "价格" & Chr(34), Chr(34) & "不danjia" & Chr(34))
                    HuaData = Replace(HuaData, Chr(34) & "金额" & Chr(34), Chr(34) & "不zonge" & Chr(34))
                Else
                    Sqlstr = Replace(Sqlstr, "[价格]", "[不价格]")
                    Sqlstr = Replace(Sqlstr, "[金额]", "[不金额]")
                End If
                If IsNothing(Report.ColumnByName("金额")) = False Then '隐藏列 隐藏列中文标题
                    Report.ColumnByName("金额").TitleCell.Text = ""
                End If
            End If
        End If
        '-------数据设置完毕
        isMemoBoxSe(Report.ControlByName("GongSiName"), ShowGSNameV & DanTitleStr)
        isMemoBoxSe(Report.ControlByName("ShowDanNameText1"), ShowDanNameText1)
        isMemoBoxSe(Report.ControlByName("DanHaoDateV"), "单号№：" & HuaNo & vbCrLf & "日　期：" & SongHuoDate)
        isMemoBoxSe(Report.ControlByName("ShowDanRightText2T"), ShowDanRightText2T)
        'S=====================统一设置内容=================
        '上面文本和文本
        isMemoBoxSe(Report.ControlByName("FTextUP1V"), TextUP1)
        '合计内容
        isMemoBoxSe(Report.ControlByName("HeJiTR"), HeJiBottomV)
        '下面文本和文本
        isMemoBoxSe(Report.ControlByName("TextDown1V"), TextXia1)
        'E=====================统一设置内容=================
        Report.DetailGrid.ColumnContent.RowsPerPage = DanHangShu + 1
        ' Parameters are set only when the template declares them.
        If IsNothing(Report.ParameterByName("公司名称")) = False Then '与列名相同的参数
            Report.ParameterByName("公司名称").AsString = ShowGSNameV
        End If
        If IsNothing(Report.ParameterByName("公司地址")) = False Then '与列名相同的参数
            Report.ParameterByName("公司地址").AsString = ShowDanNameText1
        End If
        If IsNothing(Report.ParameterByName("公司电话")) = False Then '与列名相同的参数
            Report.ParameterByName("公司电话").AsString = KeFuTel
        End If

        '货单内容  
        Sqlstrdata = "SELECT * FROM DanNeiRong where HuaDanID= " & EditID
        ' wjson fetches the rows by note id and falls back to rs when nothing comes back; json
        ' takes the DanNeiRong part of json.dat. Either way the text is passed to LoadDataFromXML,
        ' and SQL mode uses the aliased query instead.
        If DataTpye = "wjson" Or DataTpye = "json" Then '内容数据
            RepJSON = ""
            If DataTpye = "wjson" Then
                HuaData = json.getdata1("dnr", "qb", "100", "", "hid", EditID, "", "", "", "")
                If Len(HuaData) = 0 Then
                    HuaData = rs.open(sql, HuaData, "", 1, 1)
                End If
                RepJSON = json.DataToASname(HuaData)
            ElseIf DataTpye = "json" Then
                Me.Text = "  货单显示 单号 " & HuaNo & "  "
                RepJSON = GetTableData(HuaData, "DanNeiRong")
            End If
            Report.DetailGrid.Recordset.LoadDataFromXML(RepJSON)
        Else
            Report.DetailGrid.Recordset.QuerySQL = Sqlstr
        End If
        Report.Title = "显示 货单 " & HuaNo
        ' Report.Tag keeps the note number for the edit button's window title and posted values.
        Report.Tag = HuaNo
        AxGRPrintViewer1.Report = Report
        AxGRPrintViewer1.Start()
        ' Printing is left to Timer1, so it happens after the viewer has started and this routine
        ' has returned.
        If AutoPrint Then
            Timer1.Enabled = True
        End If
        ' The INI key is written only when the value differs from the one read at load.
        RepPageOK = 2
        If RepPageOK2 <> RepPageOK Then
            EditIniFile.WriteIni(seINIFile, "setup3", "RepPageOK", RepPageOK)
        End If
        Call ErrLogSub(GetSub.Name, GetSub.Line)
    End Sub
    Private Sub isMemoBoxSe(ByVal ObjVar As Object, Optional ByVal SeVar As String = "")
        If IsNothing(ObjVar) = False Then
            ' Late-bound call: the object is expected to be a report control that exposes
            ' AsMemoBox.
            ObjVar.AsMemoBox.Text = SeVar
        End If
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' Disabled first so the timer prints only once; AutoPrint is cleared so that later redraws
        ' do not start it again.
        Timer1.Enabled = False
        Report.Print(False)
        AutoPrint = False
        If PrintEndClose Then
            Me.Close()
        End If
    End Sub


    Private Sub PViewA_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PViewA.Click
        ' PrintA passes True to Report.Print, while PrintB and the timer pass False.
        Report.PrintPreview(True)
    End Sub


    Private Sub PrintA_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrintA.Click
        Report.Print(True)
    End Sub
    Private Sub EditB_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EditB.Click
        ' The id comes from Me.Tag, which ShowStartSub set from the record actually shown.
        EditID = Me.Tag
        ActEdit = True
        Me.Visible = False
        Me.Dispose()
        ' When a bEdit form is already open, cHDList is closed before the values are posted and a
        ' new bEdit is shown.
        If (My.Application.OpenForms.Item("bEdit") IsNot Nothing) Then
            cHDList.Close()
        End If
        PostTo("bEdit", "ActEdit=true&EditID=" & EditID & "&HuaType=" & HuaType & "&HuaDanHao=" & Report.Tag)
        showMidfrm(New bEdit, "修改 货单 " & Report.Tag, "")
        Call ErrLogSub(GetSub.Name, GetSub.Line)
    End Sub
    Private Sub DelB_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DelB.Click
        Dim SQlstr As String
        ' After confirmation the detail rows are deleted before the header row, then the form
        ' closes.
        If MessageBox.Show("警告：正准备【删除】对象，真的确定吗？", "提示", MessageBoxButtons.OKCancel, MessageBoxIcon.Warning) = System.Windows.Forms.DialogResult.OK Then
            SQlstr = "Delete from DanNeiRong where HuaDanID=" & EditID
            If Len(EditID) > 0 Then
                Conexe(SQlstr)
            End If
            SQlstr = "Delete from huaDanBiao where id=" & EditID
            If Len(EditID) > 0 Then
                Conexe(SQlstr)
            End If
            bug(SQlstr)
            Me.Close()
        End If
        Call ErrLogSub(GetSub.Name, GetSub.Line)
    End Sub
    Private Sub PSetup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PSetup.Click
        ' Changes made here reach the INI only when Button1 saves them.
        Report.Printer.PageSetupDialog()
    End Sub
    ''' <summary>
    ''' Maps the selected item to a template file; an unknown item falls back to 格式1.grf. The viewer
    ''' is stopped before the redraw, and seMFile keeps the choice for the other buttons.
    ''' </summary>
    Private Sub RopFileSe_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RopFileSe.SelectedIndexChanged
        Dim vAL As String = Trim(RopFileSe.SelectedItem)
        Dim grfFN
        Select Case vAL
            Case "格式1"
                grfFN = "格式1.grf"
            Case "格式2"
                grfFN = "格式2.grf"
            Case "格式3"
                grfFN = "格式3.grf"
            Case "格式4"
                grfFN = "格式4.grf"
            Case "POS小票"
                grfFN = "POS小票.grf"
            Case Else
                grfFN = "格式1.grf"
        End Select
        seMFile = grfFN
        AxGRPrintViewer1.Stop()
        ShowStartSub(grfFN)
        Me.Refresh()
    End Sub
    Private Sub PrintB_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrintB.Click
        Report.Print(False)
    End Sub

    Private Sub Panel1_MouseClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Panel1.MouseClick
        Panel1.Visible = False
    End Sub

    Private Sub RepShow_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        ' Application.Exit closes this window again under mono; okclose ends that second pass.
        If DataTpye = "json" And Not okclose Then
            ' Deletes the json.dat file that ShowStartSub read in json mode.
            Dim FilePath As String = AppPath & "\json.dat"
            If IO.File.Exists(FilePath) Then
                IO.File.Delete(FilePath)
            End If
            okclose = True
            Application.Exit()
        End If
    End Sub

    Private Sub GSNameToB_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GSNameToB.Click

        ' Toggles between GongSiName and GongSiName2. Any other current name switches back to
        ' GongSiName, and the report is then rebuilt with the same template.
        Dim gsName As String = EditIniFile.ReadIni(seINIFile, "setup", "GongSiName", "")
        Dim GongSiName2V As String = EditIniFile.ReadIni(seINIFile, "setup2", "GongSiName2", "")
        If ShowGSNameV = gsName Then
            ShowGSNameV = GongSiName2V
        Else
            ShowGSNameV = gsName
        End If
        AxGRPrintViewer1.Stop()
        ShowStartSub(seMFile)
        Me.Refresh()
    End Sub

    Private Sub noJinEB_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles noJinEB.Click
        AxGRPrintViewer1.Stop()
        ' The button caption holds the state: "隐藏金额" redraws without amounts and switches the
        ' caption to "显示金额", and the other caption redraws normally.
        If noJinEB.Text = "隐藏金额" Then
            ShowStartSub(seMFile, "noJinE")
            noJinEB.Text = "显示金额"
        Else
            ShowStartSub(seMFile)
            noJinEB.Text = "隐藏金额"
        End If
        Me.Refresh()
    End Sub
    ''' <summary>
    ''' Removes the text from the start marker through the end marker. "A【＃金额字开始】X【＃金额字结束】B" has the
    ''' start at 2 and the end at 11; the end marker is 8 characters long, so the result is "A" plus
    ''' the text from position 19, which is "AB". If either marker is missing the text is returned
    ''' unchanged, and empty text gives "".
    ''' </summary>
    Private Function noJinESub(ByVal subTextVar As String)
        Dim start, Over, titleV, Back
        If Len(subTextVar) > 0 Then
            titleV = "【＃金额字开始】"
            Back = "【＃金额字结束】"
            Dim TitleLen = Len(Back)
            start = InStr(subTextVar, titleV)
            Over = InStr(subTextVar, Back)
            If start > 0 And Over > 0 Then
                noJinESub = Mid(subTextVar, 1, start - 1) + Mid(subTextVar, Over + TitleLen, Len(subTextVar))
            Else
                noJinESub = subTextVar
            End If
        Else
            noJinESub = ""
        End If
    End Function

    ''' <summary>
    ''' act 1 saves the printer's current paper, margin and printer name to [print]; any other value
    ''' restores them.
    ''' </summary>
    Private Sub PSetupSave(Optional ByVal act As Integer = 0) '纸张 打印机
        Dim PaperSize, PaperName, PaperWidth, PaperLength, PaperOrientation, PaperSource, LeftMargin, RightMargin, TopMargin, BottomMargin, PrinterName As String
        If act = 1 Then
            PaperSize = Report.Printer.PaperSize
            PaperName = Report.Printer.PaperName
            PaperWidth = Report.Printer.PaperWidth
            PaperLength = Report.Printer.PaperLength
            PaperOrientation = Report.Printer.PaperOrientation
            PaperSource = Report.Printer.PaperSource
            LeftMargin = Report.Printer.LeftMargin
            RightMargin = Report.Printer.RightMargin
            TopMargin = Report.Printer.TopMargin
            BottomMargin = Report.Printer.BottomMargin
            PrinterName = Report.Printer.PrinterName
            '-------------保存
            EditIniFile.WriteIni(seINIFile, "print", "PaperSize", PaperSize)
            EditIniFile.WriteIni(seINIFile, "print", "PaperName", PaperName)
            EditIniFile.WriteIni(seINIFile, "print", "PaperWidth", PaperWidth)
            EditIniFile.WriteIni(seINIFile, "print", "PaperLength", PaperLength)
            EditIniFile.WriteIni(seINIFile, "print", "PaperOrientation", PaperOrientation)
            EditIniFile.WriteIni(seINIFile, "print", "PaperSource", PaperSource)
            EditIniFile.WriteIni(seINIFile, "print", "LeftMargin", LeftMargin)
            EditIniFile.WriteIni(seINIFile, "print", "RightMargin", RightMargin)
            EditIniFile.WriteIni(seINIFile, "print", "TopMargin", TopMargin)
            EditIniFile.WriteIni(seINIFile, "print", "BottomMargin", BottomMargin)
            EditIniFile.WriteIni(seINIFile, "print", "PrinterName", PrinterName)
        Else
            ' There is no handler here, so an error on any assignment below returns to
            ' RepShow_Load's On Error Resume Next, which continues after the PSetupSave call, and
            ' the settings after it are not applied.
            PaperSize = EditIniFile.ReadIni(seINIFile, "print", "PaperSize", "")
            PaperName = EditIniFile.ReadIni(seINIFile, "print", "PaperName", "")
            PaperWidth = EditIniFile.ReadIni(seINIFile, "print", "PaperWidth", "")
            PaperLength = EditIniFile.ReadIni(seINIFile, "print", "PaperLength", "")
            PaperOrientation = EditIniFile.ReadIni(seINIFile, "print", "PaperOrientation", "")
            PaperSource = EditIniFile.ReadIni(seINIFile, "print", "PaperSource", "")
            LeftMargin = EditIniFile.ReadIni(seINIFile, "print", "LeftMargin", "")
            RightMargin = EditIniFile.ReadIni(seINIFile, "print", "RightMargin", "")
            TopMargin = EditIniFile.ReadIni(seINIFile, "print", "TopMargin", "")
            BottomMargin = EditIniFile.ReadIni(seINIFile, "print", "BottomMargin", "")
            PrinterName = EditIniFile.ReadIni(seINIFile, "print", "PrinterName", "")
            '-----------恢复
            Report.Printer.PaperSize = PaperSize
            Report.Printer.PaperName = PaperName
            Report.Printer.PaperWidth = PaperWidth
            Report.Printer.PaperLength = PaperLength
            Report.Printer.PaperOrientation = PaperOrientation
            Report.Printer.PaperSource = PaperSource
            Report.Printer.LeftMargin = LeftMargin
            Report.Printer.RightMargin = RightMargin
            '报表全局边距
            Report.Printer.TopMargin = TopMargin
            Report.Printer.BottomMargin = BottomMargin
            Report.Printer.PrinterName = PrinterName
        End If
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        PSetupSave(1)
    End Sub

    ''' <summary>
    ''' Wraps one table's JSON fragment. For "HuaDanBiao" the result starts with
    ''' {"huadanbiao":[{"tablename":"huadanbiao", followed by what GetNameOnStr returns between
    ''' those delimiters, and is closed with "}]}.
    ''' </summary>
    Private Function GetTableData(ByVal DataStr As String, ByVal namevar As String)
        Dim yinhao As String = Chr(34)
        Dim TableNameTo As String
        Dim TableNameBack As String
        TableNameTo = "{" & yinhao & "tablename" & yinhao & ":" & yinhao & LCase(namevar) & yinhao & ","
        TableNameBack = yinhao & "}"
        GetTableData = "{" & yinhao & LCase(namevar) & yinhao & ":" & "[" & TableNameTo & GetNameOnStr(DataStr, TableNameTo, TableNameBack) & TableNameBack & "]" & "}"
    End Function

    Private Sub SetupC_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SetupC.Click
        ' Opens the settings form inside the MDI parent.
        showMidfrm(gSetup, "软件设置", "")
    End Sub
End Class
