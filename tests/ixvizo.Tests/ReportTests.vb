Imports System.IO

''' <summary>
''' Showing a note: RepShow opened the way its callers open it, over a note saved the way bEdit
''' saves one, and the template files gSetup writes and RepShow loads.
''' </summary>
Public Class ReportTests
    ''' <summary>
    ''' Root of this test's program folder, returned by NewAppFolder.
    ''' </summary>
    Private ReadOnly AppDir As String

    Public Sub New()
        AppDir = TestApp.NewAppFolder()
        ' RepShow loads its templates from the program folder, so the template files in the
        ' build's Rep folder are copied into a Rep folder beside the new database.
        Directory.CreateDirectory(Path.Combine(AppDir, "Rep"))
        For Each f In Directory.GetFiles(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Rep"))
            File.Copy(f, Path.Combine(AppDir, "Rep", Path.GetFileName(f)))
        Next
        ' Automatic printing is turned off before any RepShow opens.
        main.AutoPrint = False
    End Sub

    ''' <summary>Header then rows, with myrs as bEdit.SaveAndRows saveData and bEdit.Calculate saveDanNeiRong do.</summary>
    Private Function SaveNote(ByVal huaType As Integer, ByVal hao As String, ByVal customer As String) As Integer
        ' MaxIdAdd gives the id the header row is expected to get; both detail rows carry it as
        ' HuaDanID, and the tests post it as EditID.
        Dim id As Integer = main.MaxIdAdd("HuaDanBiao", "id")
        Dim h As New myrs
        h.open3("", "HuaDanBiao", "", 0)
        h.s("HuaDanHao", hao)
        h.s("songHuaDate", "2026-12-15")
        h.s("souHuaDanWei", customer)
        h.s("souHuaDiZi", "天河路1号")
        h.s("souHuaRen", "李四")
        h.s("zhiDan", "王五")
        h.s("songHuaRen", "张三")
        h.s("huatype", huaType)
        h.s("HeJiJinE", "125")
        h.s("HeJiDaXie", "壹佰贰拾伍元整")
        h.update()
        ' Each row holds name, quantity, price and amount: 5 × 15 = 75 and 10 × 5 = 50, so
        ' quantities add to 15 and amounts to the 125 written as HeJiJinE.
        For Each row In {({"白糖", "5", "15", "75"}), ({"红糖", "10", "5", "50"})}
            Dim r As New myrs
            r.open3("", "DanNeiRong", "", 0)
            r.s("HuaDanID", id)
            r.s("ShangPinName", row(0))
            r.s("ShuLiang", row(1))
            r.s("DanJia", row(2))
            r.s("ZongE", row(3))
            r.update()
        Next
        Return id
    End Function

    Private Function Shown(ByVal post As String) As gregn6Lib.IGridppReport
        ' RepShow reads the posted query string when it loads, so the post must come before Show.
        main.PostTo("RepShow", post)
        Dim f As New RepShow
        f.Show()
        Dim rep = f.AxGRPrintViewer1.Report
        ' The report object is kept after the form closes, and the tests read their assertions
        ' from it.
        f.Close()
        Return rep
    End Function

    <Fact>
    Public Sub RepShowFillsTheChosenTemplateFromASavedNote()
        EditIniFile.WriteIni(main.seINIFile, "setup", "GongSiName", "华信商贸")
        EditIniFile.WriteIni(main.seINIFile, "setup2", "seMFile", "格式3.grf")
        Dim id As Integer = SaveNote(0, "100001", "远东五金")
        ' ActEdit=False with the note's type and id is what the callers post to view a saved note.
        Dim rep = Shown("ActEdit=False&HuaType=0&EditID=" & id)

        Assert.NotNull(rep.ColumnByName("DinJia")) ' 格式3, copied from Rep into 数据备份
        Assert.True(File.Exists(Path.Combine(AppDir, "数据备份", "格式3.grf")))
        ' The company name from the settings is joined to the title text.
        Assert.Equal("华信商贸送货单", rep.ControlByName("GongSiName").AsMemoBox.Text)
        Assert.Equal("单号№：100001" & vbCrLf & "日　期：2026年12月15日", rep.ControlByName("DanHaoDateV").AsMemoBox.Text)
        Assert.StartsWith("收货单位：远东五金" & vbCrLf & "收货地址：天河路1号", rep.ControlByName("FTextUP1V").AsMemoBox.Text)
        ' The totals box combines the quantity sum 15, the amount written out in words, and the
        ' amount 125 formatted with two decimals.
        Dim total As String = rep.ControlByName("HeJiTR").AsMemoBox.Text
        Assert.Contains("数量15", total)
        Assert.Contains("金额(大写)：壹佰贰拾伍元整", total)
        Assert.Contains("￥125.00元", total)
        Assert.Contains("收货单位及经手人(盖章)：李四", rep.ControlByName("TextDown1V").AsMemoBox.Text)

        ' The detail recordset keeps the saved row order; prices and amounts come out with two
        ' decimals, so row 1's amount 50 reads "50.00".
        Dim rows = rep.DetailGrid.Recordset
        Assert.Equal(2, rows.RowCount)
        Assert.Equal("白糖", rows.Text(0, "产品名称"))
        Assert.Equal("5", rows.Text(0, "数量"))
        Assert.Equal("15.00", rows.Text(0, "价格"))
        Assert.Equal("50.00", rows.Text(1, "金额"))
    End Sub

    <Fact>
    Public Sub ANoteOpenedByIdAloneIsShownAsItsOwnType()
        Dim id As Integer = SaveNote(1, "200001", "远东五金")
        ' With only the id and number posted, the type comes from the saved note itself, so a note
        ' saved with type 1 shows the supplier heading.
        Dim rep = Shown("EditID=" & id & "&HDhao=200001")
        Assert.StartsWith("供货单位：远东五金", rep.ControlByName("FTextUP1V").AsMemoBox.Text)
        Assert.Equal("单号№：200001" & vbCrLf & "日　期：2026年12月15日", rep.ControlByName("DanHaoDateV").AsMemoBox.Text)
    End Sub

    <Fact>
    Public Sub HidingAmountsEmptiesPriceAndAmountOnATemplateMadeBySetup()
        ZuSN.SoftStart()
        main.XianMuSub()
        Dim made As New gregn6Lib.GridppReport()
        ' The template is built the way Setup builds it, then saved as the file the settings name,
        ' so RepShow loads this one and not a copied one.
        GridReport.NoteTemplate.createReport(made, 0.6, 0.5, 0.5)
        made.SaveToFile(Path.Combine(AppDir, "数据备份", "格式1.grf"))
        EditIniFile.WriteIni(main.seINIFile, "setup2", "seMFile", "格式1.grf")
        main.PostTo("RepShow", "ActEdit=False&HuaType=0&EditID=" & SaveNote(0, "100001", "远东五金"))
        Dim f As New RepShow
        f.Show()
        ' The query is rebuilt on each call and reads the viewer's current report, so every
        ' click's result is seen; it looks up each column's DataField and takes row 0's text.
        Dim cells = Function() From c In {"DinJia", "金额"} Let rep = f.AxGRPrintViewer1.Report
                               Select rep.DetailGrid.Recordset.Text(0, rep.ColumnByName(c).ContentCell.DataField)
        ' The first click empties price and amount; the second brings back row 0's values, 15.00
        ' and 75.00 (5 × 15).
        f.noJinEB.PerformClick()
        Assert.Equal({"", ""}, cells())
        f.noJinEB.PerformClick()
        Assert.Equal({"15.00", "75.00"}, cells())
        f.Close()
    End Sub

    <Fact>
    Public Sub TemplateMadeBySetupSurvivesTheFileRoundTrip()
        ' The template is saved, loaded back and saved again under a second name; both files must
        ' be identical, and the named boxes and the amount column must survive the round trip.
        Dim first As String = Path.Combine(AppDir, "数据备份", "格式1.grf")
        EditIniFile.WriteIni(main.seINIFile, "setup", "GongSiName", "华信商贸")
        main.XianMuSub() ' as gSetup's Save_Click does before createReport
        Dim made As New gregn6Lib.GridppReport()
        GridReport.NoteTemplate.createReport(made, 0.6, 0.5, 0.5)
        made.SaveToFile(first)

        Dim loaded As New gregn6Lib.GridppReport()
        Assert.True(loaded.LoadFromFile(first))
        Dim second As String = Path.Combine(AppDir, "again.grf")
        loaded.SaveToFile(second)
        ' Identical text means saving after a load adds or drops nothing the first save wrote.
        Assert.Equal(File.ReadAllText(first), File.ReadAllText(second))
        For Each name In {"GongSiName", "FTextUP1V", "DanHaoDateV", "HeJiTR", "TextDown1V"}
            Assert.NotNull(loaded.ControlByName(name).AsMemoBox)
        Next
        Assert.Equal("金额", loaded.ColumnByName("金额").ContentCell.DataField)
        ' The column count is compared against the object built in memory, not against a file.
        Assert.Equal(made.DetailGrid.Columns.Count, loaded.DetailGrid.Columns.Count)
    End Sub
End Class
