''' <summary>
''' The data path the whole program runs on: myrs and the main module's Conexe/MaxIdAdd over a
''' database made from the shipped schema, through the OleDb classes.
''' </summary>
Public Class DataTests
    ''' <summary>
    ''' xUnit builds a new instance for each Fact, so this runs before every test and no test sees
    ''' rows that another inserted.
    ''' </summary>
    Public Sub New()
        TestApp.NewAppFolder()
    End Sub

    <Fact>
    Public Sub ShippedDatabaseStartsAtVersion23WithoutLogin()
        ' Conexe gives the first column of the first row as text, and Num turns it into a Single,
        ' so version 23 is compared as 23.0F.
        Assert.Equal(23.0F, main.Num(main.Conexe("select top 1 dataBanBen from dataAbout")))
        Assert.Equal("0", main.Conexe("select top 1 showloginYES from dataAbout"))
        ' A query on a missing table gives an empty string rather than an exception.
        Assert.Equal("", main.Conexe("select nothing from nowhere"))
    End Sub

    <Fact>
    Public Sub MyrsInsertsUpdatesAndReadsRows()
        ' On the empty table this is 1; after the three inserts below it is 4, one past the
        ' largest ID.
        Assert.Equal(1, main.MaxIdAdd("souHuaDanWei", "souHuaDanWeiID"))
        For Each name In {"甲公司", "乙公司", "丙公司"}
            Dim w As New myrs
            ' An empty key field with 0 opens a new row, and update inserts it; with
            ' souHuaDanWeiID and 2 below, it opens row 2 and update changes only YuQianKuan.
            w.open3("", "souHuaDanWei", "", 0)
            w.s("souHuaDanWei", name)
            w.s("HuaType", "0")
            w.s("YuQianKuan", "12.5")
            w.update()
        Next
        Assert.Equal(4, main.MaxIdAdd("souHuaDanWei", "souHuaDanWeiID"))
        Dim u As New myrs
        u.open3("", "souHuaDanWei", "souHuaDanWeiID", 2)
        u.s("YuQianKuan", "30")
        u.update()

        Dim r As New myrs
        r.open("select souHuaDanWeiID,souHuaDanWei,YuQianKuan from souHuaDanWei order by souHuaDanWeiID")
        ' After two movenext calls the third row is current, and one more passes it, so eof turns
        ' true.
        Assert.Equal(3, r.recordcount)
        Assert.Equal("甲公司", r.v("souHuaDanWei"))
        Assert.Equal("12.5", r.v("YuQianKuan"))
        r.movenext()
        Assert.Equal("30", r.v("YuQianKuan"))
        r.movenext()
        r.movenext()
        Assert.True(r.eof)
    End Sub

    <Fact>
    Public Sub JetTopAndIsNumericRunOnSqlite()
        main.Conexe("insert into HuaDanBiao (HuaDanHao,HuaType) values ('100001',0)")
        main.Conexe("insert into HuaDanBiao (HuaDanHao,HuaType) values ('100002',0)")
        main.Conexe("insert into HuaDanBiao (HuaDanHao,HuaType) values ('abc',0)")
        ' 'abc' fails isnumeric, so top 1 in descending order gives 100002.
        Assert.Equal("100002", main.Conexe("select top 1 HuaDanHao from HuaDanBiao where HuaType=0 and isnumeric(HuaDanHao) order by HuaDanHao desc"))
        Dim r As New myrs
        ' Page 2 of size 2 in HuaDanHao order skips 100001 and 100002, which sort before 'abc' as
        ' text, and leaves one row.
        r.open(main.PageSQL(2, "HuaDanBiao", "id", "", 2, "HuaDanHao", "id"))
        Assert.Equal(1, r.recordcount)
        Assert.Equal("abc", r.v("HuaDanHao"))
    End Sub
End Class
