Imports System.IO
Imports System.IO.Compression

''' <summary>
''' Customers imported from a sheet laid out as 导入数据 shows its columns, then listed in the
''' customer screen (客户 管理) as the main window's button opens it.
''' </summary>
Public Class ImportedCustomersTests
    <Fact>
    Public Sub ASheetWithEveryShownColumnImportsAndItsRowsAreListed()
        Dim dir = TestApp.NewAppFolder()
        main.snkeyYes023 = True   ' the trial state: the import buttons are enterprise-edition ones
        main.ShowPageSize = 30
        main.LieWidth = 25
        Dim closeMsgBox As New Timer With {.Interval = 200, .Enabled = True}
        AddHandler closeMsgBox.Tick, Sub() Application.OpenForms.OfType(Of Form)().Where(Function(w) w.Modal).ToList().ForEach(Sub(m) m.Close())
        Using d As New DaoRuData
            d.Show()
            ' 客户数据表: 名称* ┈ 地址 ┈ 电话 ┈ 联系人 ┈ 拼音首写
            d.FilePathT.Text = Sheet1(dir, {"名称", "地址", "电话", "联系人", "拼音首写"}, {"东方商店", "北京路1号", "010-1234567", "张三", ""}, {"西城超市", "西城2号", "010-7654321", "李四", ""})
            d.DaoRuBox.Checked = True
            d.DaoRuB.PerformClick()
        End Using
        closeMsgBox.Dispose()

        main.PostTo("fDanWei", "DWHuaType=0")
        Dim f As New fDanWei
        main.showMidfrm(f, "客户 管理", "")
        ' Its page-size box (in InitializeComponent) and its Load each fill the grid on a timer.
        f.GetType.GetMethod("OnLoad", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(f, {EventArgs.Empty})
        For i As Integer = 1 To 10
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        Next
        Dim rows = f.DGV.Rows.Cast(Of DataGridViewRow).Select(Function(r) r.Cells(2).Value & "|" & r.Cells("souHuaDanWeiPYV").Value & If(r.Cells("selectid").Value, "√", "")).ToList()
        Dim payments = f.MdiParent.MdiChildren.OfType(Of fLaiKuan).ToList()
        payments.ForEach(Sub(p) p.Close())
        f.Close()
        ' Nothing was clicked: no row ticked, no payment form opened.
        Assert.Equal("东方商店|DFSD,西城超市|XCCS", String.Join(",", rows))
        Assert.Empty(payments)
    End Sub

    ''' <summary>A workbook whose sheet Sheet1 holds the given rows as text.</summary>
    Private Function Sheet1(dir As String, ParamArray rows As String()()) As String
        Dim x = Path.Combine(dir, "book")
        Directory.CreateDirectory(Path.Combine(x, "xl", "_rels"))
        Directory.CreateDirectory(Path.Combine(x, "xl", "worksheets"))
        File.WriteAllText(Path.Combine(x, "xl", "workbook.xml"), "<workbook xmlns=""http://schemas.openxmlformats.org/spreadsheetml/2006/main"" xmlns:r=""http://schemas.openxmlformats.org/officeDocument/2006/relationships""><sheets><sheet name=""Sheet1"" sheetId=""1"" r:id=""rId1""/></sheets></workbook>")
        File.WriteAllText(Path.Combine(x, "xl", "_rels", "workbook.xml.rels"), "<Relationships xmlns=""http://schemas.openxmlformats.org/package/2006/relationships""><Relationship Id=""rId1"" Type=""http://schemas.openxmlformats.org/officeDocument/2006/relationships/worksheet"" Target=""worksheets/sheet1.xml""/></Relationships>")
        File.WriteAllText(Path.Combine(x, "xl", "worksheets", "sheet1.xml"), "<worksheet xmlns=""http://schemas.openxmlformats.org/spreadsheetml/2006/main""><sheetData>" &
            String.Concat(rows.Select(Function(r) "<row>" & String.Concat(r.Select(Function(v) "<c t=""inlineStr""><is><t>" & v & "</t></is></c>")) & "</row>")) & "</sheetData></worksheet>")
        ZipFile.CreateFromDirectory(x, x & ".xlsx")
        Return x & ".xlsx"
    End Function
End Class
