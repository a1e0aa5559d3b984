Imports System.IO
Imports System.IO.Compression
Imports Mono.Data.Sqlite

''' <summary>
''' CheckData's upgrade of an older su.dat and DaoRuData's import of an Excel sheet, both working
''' through ADODB objects made by CreateObject.
''' </summary>
Public Class UpgradeImportTests
    ''' <summary>
    ''' The field is set up again for each test instance, so each test gets a new folder.
    ''' </summary>
    Private ReadOnly dir As String = TestApp.NewAppFolder()

    <Fact>
    Public Sub UpgradeAddsWhatIsMissingKeepsTheRowsAndWritesVersion23()
        ' The new su.dat is replaced by a hand-made older database: version 20, a ShangPin table
        ' of three columns, and a YuQianKuan column holding the text " 30 " with spaces.
        File.Delete(Path.Combine(dir, "su.dat"))
        ' Using disposes both the connection and the command, so the file is released before
        ' CheckData opens it.
        Using c As New SqliteConnection("Data Source=" & Path.Combine(dir, "su.dat")), cmd As New SqliteCommand(
            "CREATE TABLE dataAbout (dataBanBen DOUBLE); INSERT INTO dataAbout VALUES (20);" &
            "CREATE TABLE ShangPin (ShangPinID INTEGER PRIMARY KEY, ShangPinName TEXT, DanJia DOUBLE);" &
            "INSERT INTO ShangPin (ShangPinName, DanJia) VALUES ('旧货品', 12.5);" &
            "CREATE TABLE souHuaDanWei (souHuaDanWeiID INTEGER PRIMARY KEY, souHuaDanWei TEXT, YuQianKuan TEXT);" &
            "INSERT INTO souHuaDanWei (souHuaDanWei, YuQianKuan) VALUES ('老客户', ' 30 ')", c)
            c.Open()
            cmd.ExecuteNonQuery()
        End Using
        ' As at start (version below 23), then again as from the menu.
        For run = 1 To 2
            ' Using disposes each form after Show, so Load runs and the form closes on every pass.
            Using f As New CheckData
                f.Show()
            End Using
        Next
        ' After both passes the version is 23, and the older row keeps its price.
        Assert.Equal("23", main.Conexe("select dataBanBen from dataAbout"))
        Assert.Equal("12.5", main.Conexe("select DanJia from ShangPin where ShangPinName='旧货品'"))
        ' count(XianMu10) counts values that are not null, so "0" means the column was added and
        ' left empty for the existing row.
        Assert.Equal("0", main.Conexe("select count(XianMu10) from ShangPin"))
        Assert.Equal("0", main.Conexe("select count(*) from DanNeiRong"))
        ' Categories are seeded once, when ClassName is created.
        Assert.Equal("3", main.Conexe("select count(*) from ShangPinClass where ClassName like '类别_'"))
        ' A text column where a number belongs gets a numeric copy beside it.
        Assert.Equal("30", main.Conexe("select YuQianKuan_new from souHuaDanWei"))
        ' The upgrade leaves a backup copy in the backup folder.
        Assert.NotEmpty(Directory.GetFiles(Path.Combine(dir, "数据备份"), "*数据备份.dat"))
    End Sub

    <Fact>
    Public Sub ImportWritesThePreviewedCustomersToTheirTable()
        main.snkeyYes023 = True   ' the trial state: the import buttons are enterprise-edition ones
        ' A header row and two data rows; the preview counts only the two data rows.
        Dim book = NewSheet1({"名称", "地址"}, {"东方商店", "北京路1号"}, {"西城超市", "西城2号"})
        ' Every 200 ms the timer closes any modal form, so message boxes shown during preview or
        ' import do not block the test.
        Dim closeMsgBox As New Timer With {.Interval = 200, .Enabled = True}
        AddHandler closeMsgBox.Tick, Sub()
                                         For Each m In Application.OpenForms.OfType(Of Form)().Where(Function(w) w.Modal).ToList()
                                             m.Close()
                                         Next
                                     End Sub
        Using f As New DaoRuData
            f.Show()
            ' Setting the path reads the sheet into the preview grid, where initials such as XCCS
            ' are worked out.
            f.FilePathT.Text = book   ' 客户数据表 is the form's first choice
            Assert.Equal("读取到记录数：2", f.idAllV.Text)
            Assert.Equal("XCCS", f.DGV.Rows(1).Cells("NamePYV").Value)
            ' Nothing is written to the table until the import button is pressed.
            Assert.Equal("0", main.Conexe("select count(*) from souHuaDanWei"))
            f.DaoRuBox.Checked = True
            ' The box is checked first, then the import runs from the button.
            f.DaoRuB.PerformClick()
        End Using
        closeMsgBox.Dispose()
        Assert.Equal("2", main.Conexe("select count(*) from souHuaDanWei where HuaType=0"))
        ' Ordered by id in descending order, so the last imported row, with its address and
        ' initials, comes first.
        Assert.Equal("西城超市|西城2号|XCCS", main.Conexe("select souHuaDanWei || '|' || souHuaDiZi || '|' || souHuaDanWeiPY from souHuaDanWei order by souHuaDanWeiID desc"))
    End Sub

    ''' <summary>A workbook whose sheet Sheet1 holds the given rows as text.</summary>
    Private Function NewSheet1(ParamArray rows As String()()) As String
        ' A minimal workbook: workbook.xml lists Sheet1, its relationship file points at
        ' worksheets/sheet1.xml, and each value is an inline string cell. The folder is zipped to
        ' book.xlsx beside it.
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
