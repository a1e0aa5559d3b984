Imports System.IO
''' <summary>
''' The note lists (cHDList) as the main window's menus and buttons open them, their finance
''' totals, and the statement (dHDList) a list opens.
''' </summary>
Public Class ListsTests
    Implements IDisposable
    Private ReadOnly Dates As New Dictionary(Of String, String) From {
        {"today", Now.ToString("yyyy-MM-dd")}, {"month", Now.ToString("yyyy-MM-01")},
        {"year", Now.ToString("yyyy-01-01")}, {"last", Now.AddYears(-1).ToString("yyyy-06-30")}}

    Private ReadOnly F As Global.ixvizo.My.MyProject.MyForms = Global.ixvizo.My.MyProject.Forms

    Public Sub New()
        Dim dir = TestApp.NewAppFolder()
        Directory.CreateDirectory(Path.Combine(dir, "sess"))
        main.XianMuSub()
        main.ShowPageSize = 30
        main.LieWidth = 25
        ' The main window shown, as the start leaves it, but without running the start itself.
        If Not F.MDI.Visible Then
            RemoveHandler F.MDI.Load, CType([Delegate].CreateDelegate(GetType(EventHandler), F.MDI, "MDI_Load"), EventHandler)
            F.MDI.Show()
        End If
    End Sub

    ' Closes what the test opened, the main window without its exit question.
    Public Sub Dispose() Implements IDisposable.Dispose
        main.okclose = True
        For Each w In Application.OpenForms.Cast(Of Form)().ToList()
            w.Close()
        Next
        main.okclose = False
    End Sub

    ' A note as bEdit saves it: header, its lines, and the party's balance.
    Private Sub Note(id As Integer, type As Integer, day As String, dw As String, jine As Integer, paid As Integer, cost As Integer, ParamArray lines() As String)
        main.Conexe("insert into HuaDanBiao (id,HuaDanHao,souHuaDanWei,songHuaDate,HeJiJinE,YiFuKuan,ChengBenJiaHeJi,HuaType,zhiDan,ShangPinNameAll) values (" &
                    id & ",'" & (100000 + 400000 * type + id) & "','" & dw & "','" & Dates(day) & "'," & jine & "," & paid & "," & cost & "," & type & ",'小王','')")
        For Each l In lines
            Dim p = Split(l, ",")
            main.Conexe("insert into DanNeiRong (HuaDanID,ShangPinName,ShuLiang,ZongE,BeiZhu) values (" & id & ",'" & p(0) & "'," & p(1) & ",0,'" & p(2) & "')")
        Next
    End Sub

    Private Sub SixNotes()
        Note(1, 0, "today", "张三公司", 130, 100, 80, "螺栓,2,加急", "螺母,3,")
        Note(2, 0, "month", "李四商行", 300, 0, 150, "螺栓,6,")
        Note(3, 0, "year", "李四商行", 400, 100, 250, "螺母,40,")
        Note(4, 0, "last", "张三公司", 500, 500, 300, "垫片,50,加急")
        Note(5, 1, "today", "王五供应", 1000, 600, 0, "螺栓,50,", "螺母,10,")
        Note(6, 1, "month", "王五供应", 800, 800, 0, "螺母,100,")
        Note(7, 1, "year", "赵六材料", 600, 0, 0, "垫片,100,")
        Note(8, 1, "last", "王五供应", 700, 700, 0, "螺栓,35,")
        main.Conexe("insert into souHuaDanWei (souHuaDanWei,HuaType,YuQianKuan) values ('张三公司',0,330)")
    End Sub

    ' The open list's note IDs after its query ran, as the grid shows them.
    Private Function Shown(frm As cHDList) As String
        frm.showDGVsub()
        Return String.Join(",", From r As DataGridViewRow In frm.DGV.Rows Select CStr(r.Tag))
    End Function

    <Fact>
    Public Sub PeriodMenusListTheirNotesOfTheirType()
        SixNotes()
        Dim m = F.MDI
        Dim want = Function(type As Integer, prefix As String) String.Join(",",
            From n In {New With {.id = 8, .t = 1, .d = "last"}, New With {.id = 7, .t = 1, .d = "year"}, New With {.id = 6, .t = 1, .d = "month"}, New With {.id = 5, .t = 1, .d = "today"},
                       New With {.id = 4, .t = 0, .d = "last"}, New With {.id = 3, .t = 0, .d = "year"}, New With {.id = 2, .t = 0, .d = "month"}, New With {.id = 1, .t = 0, .d = "today"}}
            Where n.t = type And Dates(n.d).StartsWith(prefix) Select CStr(n.id))
        For Each c In {New With {.item = m.当天出货ToolStripMenuItem1, .t = 0, .p = Dates("today")},
                       New With {.item = m.本月出货ToolStripMenuItem, .t = 0, .p = Now.ToString("yyyy-MM")},
                       New With {.item = m.今年出货ToolStripMenuItem, .t = 0, .p = Now.ToString("yyyy")},
                       New With {.item = m.全部出货ToolStripMenuItem, .t = 0, .p = ""},
                       New With {.item = m.当天入货ToolStripMenuItem, .t = 1, .p = Dates("today")},
                       New With {.item = m.本月入货ToolStripMenuItem1, .t = 1, .p = Now.ToString("yyyy-MM")},
                       New With {.item = m.今年入货ToolStripMenuItem, .t = 1, .p = Now.ToString("yyyy")},
                       New With {.item = m.全部入货ToolStripMenuItem1, .t = 1, .p = ""}}
            c.item.PerformClick()
            Assert.Equal(want(c.t, c.p), Shown(F.cHDList))
        Next

        ' Search narrows the open list: remarks (on the note lines), customer, number.
        F.cHDList.BeiZhukeyT.Text = "加急"
        F.cHDList.so.PerformClick()
        Assert.Equal("", Shown(F.cHDList))
        F.cHDList.HDLHuaTypeT.Text = "出货单"
        F.cHDList.so.PerformClick()
        Assert.Equal("4,1", Shown(F.cHDList))
        F.cHDList.BeiZhukeyT.Text = ""
        F.cHDList.souHuaDanWeikeyT.Text = "李四"
        F.cHDList.so.PerformClick()
        Assert.Equal("3,2", Shown(F.cHDList))
        F.cHDList.DanhaokeyT.Text = "100003"
        F.cHDList.so.PerformClick()
        Assert.Equal("3", Shown(F.cHDList))
        F.cHDList.Close()
    End Sub

    <Fact>
    Public Sub TotalsOfBothTypesAndOfOneCustomer()
        SixNotes()
        ' Both types, as HDList/DMonth/caiwu list them, here over all dates.
        Dim frm As New cHDList
        main.showMidfrm(frm, "", "")
        frm.so.PerformClick()
        Assert.Equal("8,7,6,5,4,3,2,1", Shown(frm))
        Dim t = frm.CaiWuLab.Text
        Assert.Contains("销售额 1330(", t)
        Assert.Contains("成本额 780(", t)
        Assert.Contains("盈利额 550.0(", t)
        Assert.Contains("入货额 3100(", t)
        Assert.Contains("存货额：2320.0(", t)
        Assert.Contains("欠我款 630(出货单欠款总和)", t)
        Assert.Contains("欠他款 1000(", t)

        ' 本年度 reruns the query on the same grid: the earlier rows go.
        frm.Button3.PerformClick()
        Assert.Equal("7,6,5,3,2,1", Shown(frm))

        ' One customer: its balance, not the sum of the listed notes.
        frm.StartDateT.Text = Dates("today")
        frm.souHuaDanWeikeyT.Text = "张三公司"
        frm.so.PerformClick()
        Assert.Equal("1", Shown(frm))
        Assert.Contains("欠我款 330(张三公司 现在欠款)", frm.CaiWuLab.Text)
        frm.Close()
    End Sub

    <Fact>
    Public Sub StatementListsTheLinesAndTotalsInAndOut()
        SixNotes()
        ' 母 ends another product's name (螺母) and is totalled on its own.
        main.Conexe("insert into DanNeiRong (HuaDanID,ShangPinName,ShuLiang,ZongE,BeiZhu) values (1,'母',4,0,'')")
        Dim frm As New cHDList
        main.showMidfrm(frm, "", "")
        frm.StartDateT.Text = Dates("today")
        frm.ShowZD.Checked = True
        frm.so.PerformClick()
        frm.showDGVsub()
        Dim d = F.dHDList
        d.showDGVsub()
        Assert.Equal(frm.HDListBox.Text, d.DZBox.Text) ' the title of the list that opened it
        Assert.Equal({"5 螺栓 50", "5 螺母 10", "1 螺栓 2", "1 螺母 3", "1 母 4"},
                     From r As DataGridViewRow In d.DZDGV.Rows Select r.Cells("HuaDanIDV").Value & " " & r.Cells("ShangPinNameV").Value & " " & r.Cells("ShuLiangV").Value)
        Assert.Equal({"500005", "500005", "100001", "100001", "100001"}, From r As DataGridViewRow In d.DZDGV.Rows Select CStr(r.Cells("HuaDanHaoV").Value))
        Assert.Equal({"螺栓 2 50", "螺母 3 10", "母 4 "},
                     From r As DataGridViewRow In d.KLDGV.Rows Select r.Cells(0).Value & " " & r.Cells(1).Value & " " & r.Cells(2).Value)
        d.Close()
        frm.Close()
    End Sub

    <Fact>
    Public Sub ChartAddsUpTheNotesOfEachDay()
        SixNotes()
        Dim c As New HDListTu
        main.showMidfrm(c, "统计图表", "")
        c.StartDateT.Text = Dates("today")
        c.OverDateT.Text = Dates("today")
        c.HDLHuaTypeT.Text = "所有货单" ' note 1 out (130) and note 5 in (1000)
        c.so.PerformClick()
        Assert.Equal({"1130"}, From l In c.GrTu.Controls.OfType(Of Label)() Where l.Text <> "" Select l.Text)
        c.Close()
    End Sub

    <Fact>
    Public Sub BatchPrintingEndsWhenItsRowsAreUncheckedMidway()
        SixNotes()
        Dim frm As New cHDList
        main.showMidfrm(frm, "", "")
        frm.so.PerformClick()
        Shown(frm)
        ' One checked note has printed (PrintCou 1) and every row is now unchecked: the next tick ends the run.
        Dim flags = Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance
        GetType(cHDList).GetField("PrintCou", flags).SetValue(frm, 1)
        frm.Timer1.Enabled = True
        GetType(cHDList).GetMethod("Timer1_Tick", flags).Invoke(frm, {frm.Timer1, EventArgs.Empty})
        Assert.False(frm.Timer1.Enabled)
        Assert.Equal("连续打印 完毕", frm.MorePrintB.Text)
        frm.Close()
    End Sub
End Class
