' Saves an order form's trading partner, its account ledger entry, its products and their stock
' counts to the database. Each save method reads form controls and looks up an existing row by
' name with rs.open. It then reopens the row for writing with open3, either as a new row after
' addnew or by its ID, sets fields with s and commits with update. The shared flags steer every
' write: sessShdsk "lock" blocks new partners, product saves and stock writes, while "yes4" skips
' the ledger and stock writes. DataTpye "AccEss" decides whether IDs are set explicitly and
' whether ledger rows are inserted, and ActEdit separates editing a saved order from creating one.
Partial Public Class bEdit
    Inherits System.Windows.Forms.Form

    Private Sub saveDanWeiData()
        ' With Resume Next, a failing statement is skipped and execution carries on, so a failed
        ' lookup or write does not stop the ledger statements that follow.
        On Error Resume Next
        now1 = Now.ToString("yyyy-MM-dd HH:mm:ss")
        Dim dwv = Trim(souHuaDanWeiT.Text)

        Dim DHn = Trim(HuaDanHaoT.Text)

        ' When editing, this Tag is compared with the current partner name; if they differ, the
        ' old partner's balance and ledger rows are reassigned below.
        Dim UpdateTo = Trim(souHuaDanWeiT.Tag)

        Dim ActShuLiang, LeftKuan, YuQianKuan, YuQianKuanOld, HeJiJin As Double

        ActShuLiang = Num(YiFuKuanT.Text)
        LeftKuan = Num(YuQianKuanT.Text)
        ' Rounds the balance to XiaoShuWS decimals, e.g. 12.3456 with XiaoShuWS = 2 becomes
        ' "12.35" and then 12.35.
        LeftKuan = LeftKuan.ToString("f" & XiaoShuWS)
        YuQianKuanOld = Num(YuQianKuanOldT.Text)

        HeJiJin = Num(HeJiJinET.Text)

        ' An empty partner name ends the save before any database access.
        If Len(souHuaDanWeiT.Text) = 0 Then Exit Sub

        Dim rs As New myrs

        '保存到数据库进客户表中

        Dim jsons, sp1, sqlp As String

        jsons = getdata1("shdw", "qb", 1, "", "ht", HuaType, "shdw", dwv, "", "")


        sqlp = "select souHuaDanWeiID,HuaType,souHuaDanWei,souHuaDanWeiType,souHuaDanWeiPY,souHuaDiZi,souHuaRen,souHuaTel,YuQianKuan,laikuanshu,laikuandate" &
                   " from souHuaDanWei where souHuaDanWei ='" & Replace(dwv, "'", "''") & "' and HuaType=" & HuaType

        rs.open(sqlp, jsons, "", 1, 1)

        Dim sp2 As Integer
        ' No partner with this name and HuaType exists and the session is not locked, so a new row
        ' is added; otherwise the found row is reopened by its ID for editing.
        If rs.eof And Not (Trim(sessShdsk) = "lock") Then
            rs.close()
            rs.open3(sqlp, "souHuaDanWei", "", 0)
            rs.addnew()
            sp2 = Num(MaxIdAdd("souHuaDanWei", "souHuaDanWeiID"))
            ' On Access the ID is not written here; other databases get the next ID from MaxIdAdd.
            If DataTpye <> "AccEss" Then rs.s("souHuaDanWeiID", sp2)
        Else
            sp2 = Num(rs.v("souHuaDanWeiid"))

            rs.close()

            rs.open3(sqlp, "souHuaDanWei", "souHuaDanWeiid", sp2)
        End If

        rs.s("HuaType", HuaType)
        rs.s("souHuaDanWei", dwv)

        rs.s("souHuaDanWeiType", souHuaDanWeiTypeT.Text)

        rs.s("souHuaDanWeiPY", ZhuanPinYin.HanZiShouPinYin(dwv))
        rs.s("souHuaDiZi", souHuaDiZiT.Text)
        rs.s("souHuaRen", souHuaRenT.Text)
        rs.s("souHuaTel", souHuaTelT.Text)
        rs.s("YuQianKuan", LeftKuan)
        ' The payment amount and date are written only when something was paid, so a zero payment
        ' leaves the stored values unchanged.
        If ActShuLiang > 0 Then
            rs.s("laikuanshu", ActShuLiang)
            rs.s("laikuandate", songHuaDateT.Text)
        End If
        rs.update()
        rs.close()
        rs = Nothing

        ' With "yes4" only the partner row is saved and the ledger is left untouched.
        If Not (Trim(sessShdsk) = "yes4") Then
            '保存款项到数据库
            Dim sp1i = MaxIdAdd("DanWeiKuan", "ID")
            ' Encodes total, paid and balance, e.g. total 100, paid 60, balance 40 gives
            ' "J100F60Q40".
            Dim laiKuantype = "J" & Num(HeJiJinET.Text) & "F" & Num(ActShuLiang) & "Q" & Num(YuQianKuanT.Text)
            If ActEdit Then
                '结算后
                If Not (Trim(dwv) = UpdateTo) And Len(UpdateTo) > 0 Then

                    Dim UpdateToNum As Double

                    UpdateToNum = Num(YuQianKuanOldT2.Text)

                    ' Sets the previous partner's balance back to the value shown in
                    ' YuQianKuanOldT2.
                    Conexe("UPDATE souHuaDanWei SET YuQianKuan='" & UpdateToNum & "' where souHuaDanWei='" & Replace(UpdateTo, "'", "''") & "'and huatype=" & HuaType)

                    ' Ledger rows are matched by old partner name, order number (beizhu) and
                    ' HuaType, then moved to the new partner with the new amounts.
                    Conexe("UPDATE DanWeiKuan SET kuandate='" & now1 & "',souHuaDanWei='" & Replace(dwv, "'", "''") & "',yuqiankuan=" & LeftKuan & ",acttype=" & HuaType & ",laiKuantype='" & laiKuantype & "',kuanshu=" & ActShuLiang & ",beizhu='" & Replace(DHn, "'", "''") & "' where souHuaDanWei='" & Replace(UpdateTo, "'", "''") & "' and beizhu='" & Replace(DHn, "'", "''") & "' and acttype=" & HuaType)
                Else

                    Conexe("UPDATE DanWeiKuan SET kuandate='" & now1 & "',souHuaDanWei='" & Replace(dwv, "'", "''") & "',yuqiankuan=" & LeftKuan & ",acttype=" & HuaType & ",laiKuantype='" & laiKuantype & "',kuanshu=" & ActShuLiang & ",beizhu='" & Replace(DHn, "'", "''") & "' where souHuaDanWei='" & Replace(dwv, "'", "''") & "' and beizhu='" & Replace(DHn, "'", "''") & "' and acttype=" & HuaType)
                    If DataTpye = "AccEss" Then
                        ' On Access a second update rewrites kuanshu as the paid amount minus the
                        ' number in YiFuKuanT.Tag, e.g. 60 - 20 = 40.
                        Conexe("UPDATE DanWeiKuan SET kuandate='" & now1 & "',souHuaDanWei='" & Replace(dwv, "'", "''") & "',yuqiankuan=" & LeftKuan & ",acttype=" & HuaType & ",laiKuantype='" & laiKuantype & "',kuanshu=" & Num(ActShuLiang - YiFuKuanT.Tag) & ",beizhu='" & Replace(DHn, "'", "''") & "' where souHuaDanWei='" & Replace(dwv, "'", "''") & "' and beizhu='" & Replace(DHn, "'", "''") & "' and acttype=" & HuaType)
                    End If

                End If

            ElseIf DataTpye = "AccEss" Then


                ' A new order gets a ledger row only on Access, with the ID taken from MaxIdAdd.
                Conexe("INSERT INTO DanWeiKuan (id,kuandate,souHuaDanWei,yuqiankuan,acttype,laiKuantype,kuanshu,beizhu) VALUES (" & sp1i & ",'" & now1 & "','" & Replace(dwv, "'", "''") & "'," & LeftKuan & "," & HuaType & ",'" & laiKuantype & "'," & ActShuLiang & ",'" & Replace(DHn, "'", "''") & "')")
            End If

        End If

        ErrLogSub(GetSub.Name, GetSub.Line)

    End Sub


    ''' <summary>
    ''' Saves the product named in form row TRcou; nothing is saved when that row has no product
    ''' name.
    ''' </summary>
    Private Sub saveShangPinData(TRcou As Integer, ActHuaType As Integer)

        On Error Resume Next
        Dim rs As New myrs
        Dim t1, dwv, jsons, sp1, sp2 As String
        Dim Num4, DefaultDanjia, ChengBenJia1 As Single
        Dim DanjiaField As String
        Dim spnv = GetToObj("SPKey_" & TRcou, "")

        If Len(spnv) = 0 Or (Trim(sessShdsk) = "lock") Then Exit Sub

        Dim kehun = Trim(souHuaDanWeiTypeT.Text)

        ' The price column depends on the order: HuaType 1 on a new order writes the cost price;
        ' otherwise customer type 2, 3 or 4 selects DanJiaB, DanJiaC or DanJiaD, and anything else
        ' selects DanJia.
        If Trim(HuaType) = 1 And Not (ActEdit) Then 'hezi

            DanjiaField = "ChengBenJia"
        ElseIf kehun = "2" Then
            DanjiaField = "DanJiaB"
        ElseIf kehun = "3" Then

            DanjiaField = "DanJiaC"
        ElseIf kehun = "4" Then

            DanjiaField = "DanJiaD"
        Else
            DanjiaField = "DanJia"
        End If

        sp1 = "select ShangPinID,ShangPinName,ShangPinNamePY,ShangPinKuCun,ChengBenJia,souHuaDanWei,DanJia," & DanjiaField & XianMuSQl &
             " from ShangPin where ShangPinName ='" & Replace(spnv, "'", "''") & "'"

        jsons = getdata1("sp", "qb", "1", "", "spn", spnv, "", "", "", "")

        Dim tmpName As Boolean ' 新添加的产品的名称无则为true，有则为false

        rs.open(sp1, jsons, "", 1, 1)

        If rs.eof Then
            rs.close()
            rs.open3(sp1, "ShangPin", "", 0)
            rs.addnew()
            If DataTpye <> "AccEss" Then rs.s("ShangPinID", MaxIdAdd("ShangPin", "ShangPinID"))
            tmpName = True
        Else

            tmpName = False
            Dim spid As Integer = Num(rs.v("ShangPinID"))

            rs.close()

            ' An existing product is overwritten only when updatePin is checked; otherwise the
            ' method returns with nothing written.
            If updatePin.Checked Then
                rs.open3(sp1, "ShangPin", "ShangPinID", spid)
            Else
                Exit Sub
            End If

        End If

        rs.s("ShangPinName", spnv)
        rs.s("ShangPinNamePY", ZhuanPinYin.HanZiShouPinYin(spnv))

        ' With HuaType 0 the row price goes into the chosen price column, and a non-numeric value
        ' becomes 0.
        If Trim(HuaType) = 0 Then
            DefaultDanjia = GetToObj("DanJia_" & TRcou, "")
            If Not IsNumeric(DefaultDanjia) Then DefaultDanjia = 0
            rs.s(DanjiaField, DefaultDanjia)

            Dim kucunAdd As Single = GetToObj("ShuLiang_" & TRcou, "")

            If Not IsNumeric(kucunAdd) Then kucunAdd = 0
            ' Only a newly created product takes the row quantity as its starting stock; existing
            ' stock is changed by ShangPinKuCunSub.
            If tmpName = True Then
                rs.s("ShangPinKuCun", kucunAdd)
            End If

        Else

            DefaultDanjia = GetToObj("DanJia_" & TRcou, "")
            If (IsDBNull(DefaultDanjia)) Then DefaultDanjia = 0

            rs.s("DanJia", DefaultDanjia)
            ' The cost price is taken from the row only on a new order, so editing an order keeps
            ' the stored cost.
            If Not ActEdit Then
                ChengBenJia1 = GetToObj("ChengBenJia_" & TRcou, "")
                If (IsDBNull(ChengBenJia1)) Then ChengBenJia1 = 0
                rs.s("ChengBenJia", ChengBenJia1)
            End If

            If tmpName = True Then

                ' A product created by an order with a nonzero HuaType starts with zero stock.
                rs.s("ShangPinKuCun", 0)

            End If

            rs.s("souHuaDanWei", souHuaDanWeiT.Text)


        End If

        ' Each non-empty XMuAllS entry copies the row's XianMu value into the matching XianMu
        ' column.
        For Each ikv In XMuAllS
            If Len(ikv) > 0 Then

                rs.s("XianMu" & ikv, GetToObj("XianMu" & ikv & "_" & TRcou, ""))

            End If
        Next

        rs.update()
        rs.close()
        rs = Nothing
        ErrLogSub(GetSub.Name, GetSub.Line)
    End Sub

    ''' <summary>
    ''' Returns the cost price (ChengBenJia) of the matching product.
    ''' </summary>
    Private Function getChengBenJia(spnv As String)
        Dim jsons As String
        Dim rs As New myrs

        Dim sql1 As String

        sql1 = "select ShangPinName,ShangPinKuCun,ChengBenJia" &
                    " from ShangPin where ShangPinName ='" & Replace(spnv, "'", "''") & "'"
        jsons = getdata1("sp", "qb", "1", "", "spn", spnv, "", "", "", "")
        rs.open(sql1, jsons, "", 1, 1)

        ' There is no error handler here, so a failing lookup is raised to the caller.
        getChengBenJia = Num(rs.v("ChengBenJia"))
        rs.close()
    End Function


    ''' <summary>
    ''' Changes the stored stock of row TRcou's product by the signed quantity chosen from ActType
    ''' and ActHuaType.
    ''' </summary>
    Private Sub ShangPinKuCunSub(TRcou As Integer, ActType As Integer, ActHuaType As Integer)

        On Error Resume Next
        Dim rs, rs2 As myrs
        Dim t1, t2, t3, ChengBenJia1, jsons, sp1, sp2 As String

        Dim spnv = GetToObj("SPKey_" & TRcou, "")
        ' The tag values hold the row's earlier product name and quantity and are used when
        ' ActType is 0.
        Dim spnvTag = GetToObj("SPKey_" & TRcou, "tag")
        Dim ShuLiang As Single = GetToObj("ShuLiang_" & TRcou, "")
        Dim shuliangTag As Single
        If Len(ShuLiang) = 0 Then ShuLiang = 0
        shuliangTag = GetToObj("ShuLiang_" & TRcou, "tag")
        If Len(shuliangTag) = 0 Then shuliangTag = 0
        Dim spsl As Single '全程数量

        '出货,入货帐
        If Trim(ActType) = 1 And Trim(ActHuaType) = 0 Then

            ' ActHuaType 0 with ActType 1 subtracts the current quantity; ActType 0 adds the
            ' tagged quantity back. ActHuaType 1 reverses both signs. E.g. stock 50 with quantity
            ' 8 becomes 42, and backing out the tagged 8 restores 50.
            spsl = -ShuLiang

        ElseIf Trim(ActType) = 0 And Trim(ActHuaType) = 0 Then

            ' Backing out uses the tagged product name, so a row whose product was changed
            ' restores the earlier product's stock.
            spnv = spnvTag
            spsl = shuliangTag

        ElseIf Trim(ActType) = 1 And Trim(ActHuaType) = 1 Then
            spsl = ShuLiang
        ElseIf Trim(ActType) = 0 And Trim(ActHuaType) = 1 Then
            spnv = spnvTag
            spsl = -shuliangTag
        End If

        ' No product name means no stock change; an unknown product name also changes nothing.
        If Len(spnv) = 0 Then Exit Sub


        ChengBenJia1 = "0"

        Dim kehun, kucunAdd As Integer

        rs = New myrs
        rs2 = New myrs
        Dim sql1 As String

        sql1 = "select ShangPinID,ShangPinName,ShangPinKuCun,ChengBenJia from ShangPin where ShangPinName ='" & Replace(spnv, "'", "''") & "'"
        jsons = getdata1("sp", "qb", "1", "", "spn", spnv, "", "", "", "")
        rs.open(sql1, jsons, "", 1, 1)

        If rs.eof Then

            rs.close()

        Else

            Dim spid As Integer
            Dim kucun1, KuCunV As Single
            spid = Num(rs.v("ShangPinID"))
            ' A non-numeric stored stock is treated as 0 before the quantity is added.
            kucun1 = Trim(rs.v("ShangPinKuCun"))
            If IsNumeric(kucun1) Then
                kucun1 = CDbl(kucun1)
            Else
                kucun1 = 0
            End If

            ChengBenJia1 = Trim(rs.v("ChengBenJia"))
            If IsNumeric(ChengBenJia1) Then
                ChengBenJia1 = CDbl(ChengBenJia1)
            Else
                ChengBenJia1 = 0
            End If
            rs.close()
            KuCunV = kucun1 + spsl


            ' The new stock is written only for a valid ID, and never when the session flag is
            ' "lock" or "yes4".
            If Not spid = 0 And Not (Trim(sessShdsk) = "lock") And Not (Trim(sessShdsk) = "yes4") Then

                rs2.open3(sql1, "ShangPin", "ShangPinID", spid)
                rs2.s("ShangPinKuCun", KuCunV)
                rs2.update()
                rs2.close()
            End If

        End If
        rs = Nothing

    End Sub

End Class
