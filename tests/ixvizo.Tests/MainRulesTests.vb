''' <summary>
''' The main module's own rules: number parsing, lists, paging SQL and the request strings that
''' forms pass to each other.
''' </summary>
Public Class MainRulesTests
    <Fact>
    Public Sub NumbersAreReadAsTheCodeReadsThem()
        ' StrToNum reads the leading number and drops the rest: "12.5元" gives 12.5, " 7-8 " gives
        ' 7, and text with no leading number gives 0.
        Assert.Equal(12.5, main.StrToNum("12.5元"))
        Assert.Equal(-3.0, main.StrToNum("-3kg"))
        Assert.Equal(7.0, main.StrToNum(" 7-8 "))
        Assert.Equal(0.0, main.StrToNum("abc"))
        Assert.Equal(0.0, main.StrToNum(""))
        ' isNum takes only a plain signed decimal: a sign in the middle ("1-2"), exponent form
        ' ("1e5") and empty text all fail.
        Assert.True(main.isNum("-12.5"))
        Assert.False(main.isNum("1-2"))
        Assert.False(main.isNum("1e5"))
        Assert.False(main.isNum(""))
        ' Only the digits are kept, so "2024年05月1日" gives "2024051" and the month's zero stays
        ' while the day is not padded.
        Assert.Equal("2024051", main.inNum("2024年05月1日"))
        Assert.Equal(3.5F, main.Num(" 3.5 "))
        Assert.Equal(0.0F, main.Num("x3"))
    End Sub

    <Fact>
    Public Sub StrNoInMatchesWholeItemsIgnoringCase()
        ' The list is split on ※ and whole items are compared ignoring case, so "Jin" does not
        ' match "jine".
        Assert.True(main.StrNoIn("JinE", "ShuLiang※jine※DanJia"))
        Assert.False(main.StrNoIn("Jin", "ShuLiang※jine"))
        Assert.False(main.StrNoIn("x", ""))
    End Sub

    <Fact>
    Public Sub PageSqlSkipsTheEarlierPages()
        ' With the defaults, page 1 takes 20 rows of all columns and has no subquery.
        Assert.Equal(" select top 20  *  from [ShangPin]  where id <> 0  ", main.PageSQL(1, "ShangPin", "id"))
        Dim p3 As String = main.PageSQL(3, "ShangPin", "id", "a=1", 10, "name", "name")
        ' Page 3 of 10 excludes the first (3-1)×10 = 20 ids under the same filter and order.
        Assert.Equal(" select top 10 name,id  from [ShangPin]  where id <> 0  and a=1 and id not in (select top 20 id from [ShangPin]  where id <> 0  and a=1  order by name )  order by name", p3)
    End Sub

    <Fact>
    Public Sub RequestReadsOneValueOfThePostedString()
        ' Index 0 gives the name in lower case and 1 gives the value; text without "=" gives "".
        Assert.Equal("act", main.GetOnValue("Act=Edit", 0))
        Assert.Equal("Edit", main.GetOnValue("Act=Edit", 1))
        Assert.Equal("", main.GetOnValue("noequals", 1))
        ' request matches names ignoring case and reads only the latest PostTo string, so after
        ' the second call "editid" gives 5.
        main.WdowsFrm = True
        main.PostTo("RepShow", "EditID=12&HuaType=1&ActEdit=True")
        Assert.Equal("1", main.request("huatype"))
        Assert.Equal("12", main.request("EditID"))
        Assert.Equal("", main.request("missing"))
        main.PostTo("RepShow", "EditID=5")
        Assert.Equal("5", main.request("editid"))
    End Sub
End Class
