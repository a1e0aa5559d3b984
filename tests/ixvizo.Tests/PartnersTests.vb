''' <summary>
''' Customers and suppliers (fDanWei), payments (fLaiKuan) and products (eShangPin), opened the way
''' the main window's buttons open them (PostTo and showMidfrm), over a database made from the
''' shipped schema.
''' </summary>
Public Class PartnersTests
    Implements IDisposable
    ''' <summary>
    ''' Each form the tests open is added here so that Dispose closes it; xUnit builds a new
    ''' instance for every test and disposes it afterwards, so no form is carried into the next
    ''' test.
    ''' </summary>
    Private Opened As New List(Of Form)

    Public Sub New()
        ' Every test gets its own folder and database copied from the shipped schema, so rows
        ' saved by one test never show up in another; the main fields below are set only after
        ' ConnOpen has pointed main at the new database.
        TestApp.NewAppFolder()
        ' What MDI_Load sets before the first list opens.
        main.ShowPageSize = 30
        main.LieWidth = 25
        main.XMuAllS = Nothing
        main.XianMuSub()
        ZuSN.SoftStart()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        For Each f In Opened
            f.Close()
        Next
    End Sub

    Private Function OpenPartners(huaType As Integer) As fDanWei
        ' The posted DWHuaType is read by the form it opens: 0 gives the customer list and 1 the
        ' supplier list, as the HuaType column checked in the first test shows.
        main.PostTo("fDanWei", "DWHuaType=" & huaType)
        Return Open(New fDanWei)
    End Function

    ''' <summary>
    ''' showMidfrm, then Load as showing the form raises it: the MDI parent is never shown, so its
    ''' children never become visible here.
    ''' </summary>
    Private Function Open(Of T As Form)(f As T) As T
        main.showMidfrm(f, "管理", "")
        ' Raise pumps messages after OnLoad, so the grid's timer has named the columns before any
        ' caller reads a cell by name.
        Raise(f, "OnLoad")
        Opened.Add(f)
        Return f
    End Function

    Private Sub Raise(c As Control, onEvent As String, Optional e As EventArgs = Nothing)
        If e Is Nothing Then e = EventArgs.Empty
        ' The protected On-method is found on the control's runtime type, and the argument type
        ' picks the overload: EventArgs.Empty looks up OnClick(EventArgs), while a
        ' DataGridViewCellEventArgs looks up OnCellContentClick with that type; a name with no
        ' match makes GetMethod return Nothing and Invoke fail.
        c.GetType.GetMethod(onEvent, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance, Nothing, {e.GetType}, Nothing).Invoke(c, {e})
        Pump()
    End Sub

    ''' <summary>Lets the grid's timer (DGVSQL.readData) name the columns.</summary>
    Private Sub Pump()
        ' Ten rounds of DoEvents with 20 ms sleeps give the WinForms timers about 200 ms of ticks
        ' on this thread.
        For i As Integer = 1 To 10
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        Next
    End Sub

    ''' <summary>Clicks the button and answers its 真的确定吗 question with OK.</summary>
    Private Sub Click(b As Control)
        ' The confirmation box is modal, so OnClick blocks inside its message loop; that loop
        ' still delivers this timer's ticks, and the tick closes the box with OK. The timer stops
        ' after the first box, so only one box per click is answered, and a click that shows none
        ' is stopped after OnClick returns.
        Dim t As New Timer With {.Interval = 100}
        AddHandler t.Tick, Sub()
                               Dim box = Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(f) f.GetType.Name = "MessageBoxForm")
                               If box IsNot Nothing Then t.Stop() : box.DialogResult = DialogResult.OK
                           End Sub
        t.Start()
        Raise(b, "OnClick")
        t.Stop()
    End Sub

    Private Sub SetCells(g As DataGridView, row As Integer, ParamArray cells() As String)
        ' Arguments come in pairs of column base name and value, and "V" is appended to the name:
        ' ("souHuaDanWei", "华东商贸") writes the souHuaDanWeiV cell. An odd count fails when cells(i
        ' + 1) is read.
        For i As Integer = 0 To cells.Length - 1 Step 2
            g.Rows(row).Cells(cells(i) & "V").Value = cells(i + 1)
        Next
    End Sub

    Private Function Names(g As DataGridView) As String
        ' Column 2 holds the partner or product name, as the header check below confirms; an empty
        ' grid gives "".
        Return String.Join(",", g.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells(2).Value)))
    End Function

    <Fact>
    Public Sub CustomersAndSuppliersAreSavedAndFoundByNameAndInitials()
        Dim f = OpenPartners(0)
        Click(f.Add)
        SetCells(f.DGV, 0, "souHuaDanWei", "华东商贸")
        SetCells(f.DGV, 1, "souHuaDanWei", "南方五金")
        ' The initials column is filled as soon as the name cell changes, before anything is
        ' saved.
        Assert.Equal("HDSM", f.DGV.Rows(0).Cells("souHuaDanWeiPYV").Value)
        Click(f.Save)

        Dim s = OpenPartners(1)
        Click(s.Add)
        SetCells(s.DGV, 0, "souHuaDanWei", "宏达纸业")
        Click(s.Save)

        Assert.Equal("华东商贸|HDSM|0,南方五金|NFWJ|0,宏达纸业|HDZY|1", main.Conexe("select group_concat(souHuaDanWei||'|'||souHuaDanWeiPY||'|'||HuaType) from souHuaDanWei"))
        Assert.Equal("华东商贸,南方五金", Names(f.DGV))
        Assert.Equal("单位名称", f.DGV.Columns(2).HeaderText)
        ' Setting the search text filters at once, with no pump; lowercase initials match the
        ' stored "NFWJ", and a supplier's name finds nothing in the customer list because each
        ' list shows only its own HuaType.
        f.SouKeyT.Text = "nfwj"
        Assert.Equal("南方五金", Names(f.DGV))
        f.SouKeyT.Text = "华东"
        Assert.Equal("华东商贸", Names(f.DGV))
        f.SouKeyT.Text = "宏达"
        Assert.Equal("", Names(f.DGV))
        s.SouKeyT.Text = "hdzy"
        Assert.Equal("宏达纸业", Names(s.DGV))
    End Sub

    <Fact>
    Public Sub ASecondPartnerOfATakenNameIsSavedWithATimeSuffix()
        Dim f = OpenPartners(0)
        ' The same name is entered and saved twice, one row per round.
        For Each i In {1, 2}
            Click(f.Add)
            SetCells(f.DGV, 0, "souHuaDanWei", "西城超市")
            Click(f.Save)
        Next
        Dim saved = Split(main.Conexe("select group_concat(souHuaDanWei) from souHuaDanWei"), ",")
        Assert.Equal("西城超市", saved(0))
        ' The first save keeps the name as typed; the second gets eight digits appended, so the
        ' two stored names differ.
        Assert.Matches("^西城超市\d{8}$", saved(1))
    End Sub

    <Fact>
    Public Sub APaymentLowersTheBalanceAndIsLedgered()
        Dim f = OpenPartners(0)
        Click(f.Add)
        SetCells(f.DGV, 0, "souHuaDanWei", "华东商贸", "YuQianKuan", "500")
        Click(f.Save)

        ' 序号 of the customer's row opens the payment form.
        Raise(f.DGV, "OnCellContentClick", New DataGridViewCellEventArgs(0, 0))
        ' The click opens fLaiKuan under the same MDI parent; Single fails unless exactly one is
        ' open. Its Load is raised by hand because the parent is never shown.
        Dim p = f.MdiParent.MdiChildren.OfType(Of fLaiKuan).Single()
        Opened.Add(p)
        Raise(p, "OnLoad")
        Assert.Equal("华东商贸", p.souHuaDanWeiT.Text)
        Assert.Equal("500", p.YuQianKuanOldT.Text)
        p.laikuanshuT.Text = "120"
        ' The new balance is worked out as the amount is typed: 500 − 120 = 380.
        Assert.Equal("380", p.YuQianKuanT.Text)
        Click(p.SaveB)

        ' printf('%g') prints the stored doubles without trailing zeros, so 380 and 120 compare as
        ' plain text.
        Assert.Equal("380|120", main.Conexe("select printf('%g|%g',YuQianKuan,laikuanshu) from souHuaDanWei where souHuaDanWei='华东商贸' and HuaType=0"))
        Assert.Equal("380|120|付款结算|上次结欠500 现付款120", main.Conexe("select printf('%g|%g',YuQianKuan,kuanshu)||'|'||beizhu||'|'||laiKuantype from DanWeiKuan where souHuaDanWei='华东商贸' and acttype=0"))
        ' After saving, the old-balance box takes the new balance, the ledger grid shows the one
        ' payment, and Save is turned off.
        Assert.Equal("380", p.YuQianKuanOldT.Text)
        Assert.Equal(1, p.DGV.RowCount)
        Assert.False(p.SaveB.Enabled)
        ' The list does not refresh by itself; clicking the search button reloads it, so the
        ' balance label and cell show 380.
        Click(f.so)
        Assert.Equal("余欠款 380", f.YuQianKuanV.Text)
        Assert.Equal("380", f.DGV.Rows(0).Cells("YuQianKuanV").Value.ToString)
    End Sub

    <Fact>
    Public Sub ProductsAreSavedFoundAndDeletedWithTheColumnsSeDatNames()
        ' XianMuSub rereads the settings, so the grid's third extra column takes its new header
        ' before the form opens.
        EditIniFile.WriteIni(main.seINIFile, "XianMuShow", "XianMuName3", "颜色")
        main.XianMuSub()
        Dim f = Open(New eShangPin)
        Click(f.Add)
        Assert.Equal("颜色", f.DGV.Columns("XianMu3V").HeaderText)
        ' DanJiaB and DanJiaC are never set and are saved as 0; row 1 sets only a name and a
        ' barcode, so its numbers save as 0 and its empty XianMu3 is read through ifnull.
        SetCells(f.DGV, 0, "ShangPinName", "螺丝钉", "ShangPinTiaoMa", "690001", "ClassName", "五金", "ShangPinKuCun", "100", "ChengBenJia", "0.5", "DanJia", "1", "DanJiaD", "0.7", "souHuaDanWei", "宏达纸业", "XianMu3", "银")
        SetCells(f.DGV, 1, "ShangPinName", "铁锤", "ShangPinTiaoMa", "690002")
        Click(f.Save)

        Assert.Equal("螺丝钉|LSD|690001|五金|100|0.5|1|0|0|0.7|宏达纸业|银,铁锤|TC|690002||0|0|0|0|0|0||", main.Conexe("select group_concat(ShangPinName||'|'||ShangPinNamePY||'|'||ShangPinTiaoMa||'|'||ClassName||printf('|%g|%g|%g|%g|%g|%g|',ShangPinKuCun,ChengBenJia,DanJia,DanJiaB,DanJiaC,DanJiaD)||souHuaDanWei||'|'||ifnull(XianMu3,'')) from ShangPin"))
        f.SouKeyT.Text = "lsd"
        Assert.Equal("螺丝钉", Names(f.DGV))
        f.SouKeyT.Text = "690002"
        Assert.Equal("铁锤", Names(f.DGV))

        ' After the barcode search the grid holds only the second product, so row 0 is that one,
        ' and deleting it leaves the first.
        f.DGV.Rows(0).Cells("selectid").Value = True
        Click(f.delselest)
        Assert.Equal("螺丝钉", main.Conexe("select group_concat(ShangPinName) from ShangPin"))
    End Sub

    <Fact>
    Public Sub AGridScrolledRightIsRebuiltAfterSaving()
        Dim errors As New List(Of Exception)
        ' Exceptions thrown by paint or event code while messages are pumped go to
        ' Application.ThreadException, not to the test, so they are collected here and asserted
        ' on.
        Dim onError As Threading.ThreadExceptionEventHandler = Sub(s, e) errors.Add(e.Exception)
        AddHandler Application.ThreadException, onError
        ' Shown on its own, so that the grid paints.
        Dim f As New eShangPin
        Opened.Add(f)
        ' Opened here with no MDI parent, so the form is really visible and painted at the width
        ' below.
        f.Show()
        f.Width = 700
        Click(f.Add)
        ' Making column 12 current at a width of 700 scrolls the grid to the right before the save
        ' rebuilds it.
        f.DGV.CurrentCell = f.DGV.Rows(0).Cells(12)
        Pump()
        Click(f.Save)
        ' ThreadException is a shared event, so the handler is removed before the assertion can
        ' throw and leave it attached.
        RemoveHandler Application.ThreadException, onError
        Assert.Empty(errors)
    End Sub
End Class
