''' <summary>
''' The note form bEdit: a note is opened the way the main window's buttons open it (PostTo and
''' showMidfrm), filled in its rows and saved with 保存继续添加, over a database made from the shipped
''' schema and no se.dat.
''' </summary>
Public Class NotesTests
    Implements IDisposable

    Public Sub New()
        TestApp.NewAppFolder()
        ' What the start (MDI.Startup LocalSe, XianMuSub, ZuSN.SoftStart) sets before the first note opens.
        main.pxShu3 = 4
        main.XiaoShuWS = 2
        main.DanTableStyle = ""
        main.XMuAllS = Nothing
        main.XianMuSub()
        ZuSN.SoftStart()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
            If TypeOf f Is bEdit Then f.Close()
        Next
    End Sub

    Private Function OpenNote(post As String) As bEdit
        main.PostTo("bEdit", post)
        Return CType(main.showMidfrm(New bEdit, "货单", ""), bEdit)
    End Function

    Private Sub SetCells(f As bEdit, row As Integer, ParamArray cells() As String)
        For i As Integer = 0 To cells.Length - 1 Step 2
            f.Table.Controls(cells(i) & "_" & row).Text = cells(i + 1)
        Next
    End Sub

    ''' <summary>
    ''' Raises the button's Click as a mouse click does: PerformClick does nothing here, as the note
    ''' form's MDI parent is never shown.
    ''' </summary>
    Private Sub Click(b As Control)
        GetType(Control).GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(b, {EventArgs.Empty})
    End Sub

    Private Function Cell(f As bEdit, name As String) As String
        Return f.Table.Controls(name).Text
    End Function

    ''' <summary>Saves a new outgoing note 100001 for 新客户甲: 苹果 2 × 10, 梨子 3 × 5, 20 paid.</summary>
    Private Sub SaveFirstNote()
        Dim f = OpenNote("ActEdit=False&HuaType=0&EditID=0")
        f.souHuaDanWeiT.Text = "新客户甲"
        SetCells(f, 1, "SPKey", "苹果", "ShuLiang", "2", "DanJia", "10")
        SetCells(f, 2, "SPKey", "梨子", "ShuLiang", "3", "DanJia", "5")
        Click(f.JiSuan)
        f.YiFuKuanT.Text = "20"
        Click(f.SaveAndAdd)
    End Sub

    <Fact>
    Public Sub NewOutgoingNoteIsSavedAndReopensWithItsRows()
        Dim f = OpenNote("ActEdit=False&HuaType=0&EditID=0")
        Assert.NotNull(f.Table.Controls("SPKey_5"))
        Assert.Equal("100001", f.HuaDanHaoT.Text)
        f.souHuaDanWeiT.Text = "新客户甲"
        SetCells(f, 1, "SPKey", "苹果", "ShuLiang", "2", "DanJia", "10")
        SetCells(f, 2, "SPKey", "梨子", "ShuLiang", "3", "DanJia", "5")
        Click(f.JiSuan)
        Assert.Equal("35", f.HeJiJinET.Text)
        Assert.Equal("叁拾伍元整", f.HeJiDaXieT.Text)
        f.YiFuKuanT.Text = "20"
        Assert.Equal("15", f.YuQianKuanT.Text)
        Click(f.SaveAndAdd)

        Assert.Equal("100001|新客户甲|35|20|叁拾伍元整", main.Conexe("select HuaDanHao||'|'||souHuaDanWei||'|'||printf('%g|%g',HeJiJinE,YiFuKuan)||'|'||HeJiDaXie from HuaDanBiao where id=1"))
        Assert.Equal("2", main.Conexe("select count(*) from DanNeiRong where HuaDanID=1"))
        Assert.Equal("15", main.Conexe("select YuQianKuan from souHuaDanWei where souHuaDanWei='新客户甲' and HuaType=0"))
        Assert.Equal("100001", main.Conexe("select beizhu from DanWeiKuan where souHuaDanWei='新客户甲'"))

        Dim e = OpenNote("ActEdit=true&EditID=1&HuaType=0")
        Assert.Equal("新客户甲", e.souHuaDanWeiT.Text)
        Assert.Equal("苹果|2|10|20", String.Join("|", Cell(e, "SPKey_1"), Cell(e, "ShuLiang_1"), Cell(e, "DanJia_1"), Cell(e, "ZongE_1")))
        Assert.Equal("梨子|3|5|15", String.Join("|", Cell(e, "SPKey_2"), Cell(e, "ShuLiang_2"), Cell(e, "DanJia_2"), Cell(e, "ZongE_2")))
        Assert.Equal("35", e.HeJiJinET.Text)
    End Sub

    <Fact>
    Public Sub StockAndBalanceFollowOutgoingEditedAndIncomingNotes()
        SaveFirstNote()
        ' A new product on an outgoing note starts at the row's quantity and the note takes it out.
        Assert.Equal("0", main.Conexe("select ShangPinKuCun from ShangPin where ShangPinName='苹果'"))

        Dim e = OpenNote("ActEdit=true&EditID=1&HuaType=0")
        SetCells(e, 1, "ShuLiang", "4")
        Click(e.JiSuan)
        Assert.Equal("35", e.YuQianKuanT.Text)
        Click(e.SaveAndAdd)
        Assert.Equal("4", main.Conexe("select ShuLiang from DanNeiRong where HuaDanID=1 and ShangPinName='苹果'"))
        Assert.Equal("-2", main.Conexe("select ShangPinKuCun from ShangPin where ShangPinName='苹果'"))
        Assert.Equal("55|35", main.Conexe("select printf('%g|%g',h.HeJiJinE,d.YuQianKuan) from HuaDanBiao h, souHuaDanWei d where h.id=1 and d.souHuaDanWei='新客户甲'"))
        Assert.Equal("1", main.Conexe("select count(*) from DanWeiKuan"))

        ' An incoming note adds stock; with 更新货品数据 it records the cost price, and the cost total
        ' of a note is cost price times quantity.
        Dim i = OpenNote("ActEdit=False&HuaType=1&EditID=0")
        Assert.Equal("500001", i.HuaDanHaoT.Text)
        i.souHuaDanWeiT.Text = "供货商乙"
        SetCells(i, 1, "SPKey", "苹果", "ShuLiang", "10", "ChengBenJia", "4", "DanJia", "10")
        i.updatePin.Checked = True
        Click(i.JiSuan)
        Assert.Equal("40", i.HeJiJinET.Text)
        Assert.Equal("10", Cell(i, "DanJia_1")) ' a typed sale price stays
        Click(i.SaveAndAdd)
        Assert.Equal("8", main.Conexe("select ShangPinKuCun from ShangPin where ShangPinName='苹果'"))
        Assert.Equal("40", main.Conexe("select ChengBenJiaHeJi from HuaDanBiao where HuaDanHao='500001'"))

        Dim o = OpenNote("ActEdit=False&HuaType=0&EditID=0")
        o.souHuaDanWeiT.Text = "新客户甲"
        SetCells(o, 1, "SPKey", "苹果", "ShuLiang", "3", "DanJia", "10")
        Click(o.JiSuan)
        Click(o.SaveAndAdd)
        Assert.Equal("5", main.Conexe("select ShangPinKuCun from ShangPin where ShangPinName='苹果'"))
        Assert.Equal("12", main.Conexe("select ChengBenJiaHeJi from HuaDanBiao where HuaDanHao='100002'"))

        ' A row with a cost and no sale price gets cost times the multiplier (2 by default).
        Dim n = OpenNote("ActEdit=False&HuaType=1&EditID=0")
        SetCells(n, 1, "SPKey", "梨子", "ShuLiang", "1", "ChengBenJia", "3")
        Click(n.JiSuan)
        Assert.Equal("6", Cell(n, "DanJia_1"))
    End Sub

    <Fact>
    Public Sub PickingACustomerShowsTheBalanceWithItsDecimals()
        main.Conexe("insert into souHuaDanWei (souHuaDanWei,HuaType,YuQianKuan) values ('新客户甲',0,25.5)")
        main.Conexe("insert into HuaDanBiao (id,HuaDanHao,souHuaDanWei,HuaType) values (1,'100001','新客户甲',0)")
        main.Conexe("insert into DanNeiRong (HuaDanID,ShangPinName,ShuLiang,DanJia) values (1,'苹果',2,12)")
        Dim f = OpenNote("ActEdit=False&HuaType=0&EditID=0")
        f.souHuaDanWeiT.Text = "新客户甲"
        f.souHuaDanWeiTypeT.Text = "2" ' a tier-2 customer, as picking it from the list sets
        Click(f.Table.Controls("SPB_1"))
        Assert.Equal("25.5", f.YuQianKuanOldT.Text)
        ' The customer's earlier products are offered at the price they were sold at, whatever its tier.
        Assert.StartsWith("苹果 ┈ 12 ┈", CStr(f.SoPList.Items(0)))
    End Sub

    <Fact>
    Public Sub ATakenNoteNumberIsReplacedOnSave()
        SaveFirstNote()
        ' A taken number is raised by one; a taken one that is not a number takes the next
        ' automatic number, and the payment entry carries the number the note was saved under.
        For Each typed In {"100001", "A1", "A1"}
            Dim f = OpenNote("ActEdit=False&HuaType=0&EditID=0")
            f.souHuaDanWeiT.Text = "新客户甲"
            SetCells(f, 1, "SPKey", "苹果", "ShuLiang", "1", "DanJia", "10")
            f.HuaDanHaoT.Text = typed
            Click(f.SaveAndAdd)
        Next
        Assert.Equal("100001,100002,A1,100003", main.Conexe("select group_concat(HuaDanHao) from (select HuaDanHao from HuaDanBiao order by id)"))
        Assert.Equal("100001,100002,A1,100003", main.Conexe("select group_concat(beizhu) from (select beizhu from DanWeiKuan order by id)"))

        ' Numbers by date: the day's next number follows the last one saved that day.
        EditIniFile.WriteIni(main.seINIFile, "setup", "DateHuaDanHao", "1")
        Dim today = Now.ToString("yyyyMMdd")
        For Each want In {today & "001", today & "002"}
            Dim d = OpenNote("ActEdit=False&HuaType=0&EditID=0")
            Assert.Equal(want, d.HuaDanHaoT.Text)
            d.souHuaDanWeiT.Text = "新客户甲"
            SetCells(d, 1, "SPKey", "苹果", "ShuLiang", "1", "DanJia", "10")
            Click(d.SaveAndAdd)
        Next
    End Sub
End Class
