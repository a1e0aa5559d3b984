''' <summary>
''' Passes text between a hosted web page and local files through the page's hidden element
''' "mytovbstr". towebid is the single access point: it writes a value into an element, or reads the
''' value and then clicks the element. towebGet and towebSub2 wrap it for reading and writing.
''' TempfileSub keeps a file at temppath in step with that page text, and uses the module field
''' MText2 to remember what it last saved. saveHDfile copies the page text into a file the user
''' chooses. OpenDanFileSub turns an .hdt or .xls file into text, writes it to temppath, and opens a
''' form at a URL that carries the row and column counts.
''' </summary>
Module HDTextFile
    Private webhtml As String
    Dim MText2 As String
    ''' <summary>
    ''' The id is matched against the raw markup text, ignoring case, before the element is looked
    ''' up. A non-empty MTextV makes this a write, and the function then returns "". An empty MTextV
    ''' makes it a read followed by a click. A missing id or an exception is passed to bug, and the
    ''' result is "".
    ''' </summary>
    Public Function towebid(webDoc As Object, webidv As String, Optional MTextV As String = "")
        towebid = ""
        Try

            If InStr(LCase(webDoc.body.innerHTML), LCase(webidv)) > 0 Then

                If Len(MTextV) > 0 Then
                    webDoc.GetElementById(webidv).SetAttribute("value", MTextV)
                Else
                    ' The value is read before the click, so the returned text comes from before
                    ' any click handler on the page runs.
                    towebid = webDoc.getElementById(webidv).GetAttribute("value")
                    webDoc.GetElementById(webidv).InvokeMember("click")
                End If
            Else
                bug("找不到 " & webidv)
            End If

        Catch ex As Exception
            bug("towebid " & webidv & ex.Message)
        End Try
    End Function
    Public Function webReadid(webDoc As Object, webidv As String)

        If InStr(LCase(webDoc.body.innerHTML), LCase(webidv)) > 0 Then

            webReadid = webDoc.getElementById(webidv).GetAttribute("value")
        Else
            bug("找不到 " & webidv)
            webReadid = ""
        End If

    End Function
    ''' <summary>
    ''' The page's SaveToFile element is clicked before the text is read. Saving goes ahead only
    ''' when the text contains "ShangPinName"; otherwise a failure message is shown.
    ''' </summary>
    Public Sub saveHDfile(webDoc, frmObjv)
        On Error Resume Next
        towebid(webDoc, "SaveToFile")
        Dim str As String

        str = towebGet(webDoc)
        If Len(str) > 0 And InStr(str, "ShangPinName") > 0 Then
            Dim HuaDanHao As String, souHuaDanWei As String
            Dim fs1 As String
            HuaDanHao = GetMoreOnValue(str, "HuaDanHao")
            souHuaDanWei = GetMoreOnValue(str, "souHuaDanWei0")

            With New System.Windows.Forms.SaveFileDialog
                ' The suggested file name joins the two page values with an underscore. For
                ' example, "A1" and "B" give "A1_B".
                .FileName = HuaDanHao & "_" & souHuaDanWei
                .Title = "另保存为 货单专用文件  ( 全能版√ )"
                .Filter = "货单专用文件(HDT)|*.HDT|货单表格文件(xls)|*.xls|所有文件(*.*)|*.*"
                .FilterIndex = 1
                If .ShowDialog() = System.Windows.Forms.DialogResult.OK Then '打开文件选择对话框
                    fs1 = .FileName
                End If
            End With

            ' If the dialog is cancelled, fs1 stays Nothing. VB string comparison treats Nothing
            ' as "", so no file is written.
            If fs1 <> "" Then
                If EditIniFile.SaveTxtFile(fs1, str) Then
                    frmObjv.text = "另保存文件成功 " & EditIniFile.GetFileName2(fs1)
                Else
                    MsgBox(" 保存失败 " & fs1)
                End If
            End If
        Else

            MsgBox(" 保存失败,可能 系统剪粘板 文件组件 不能使用")
        End If
    End Sub
    ''' <summary>
    ''' ActTypeV 1 loads temppath into the page. ActTypeV 2 saves MTextV to temppath and pushes it
    ''' to the page. Any other value copies the page text to temppath.
    ''' </summary>
    Public Sub TempfileSub(webDoc As Object, ActTypeV As Integer, Optional MTextV As String = "")
        On Error Resume Next
        Dim textTmp As String
        If ActTypeV = 1 Then '载入
            textTmp = EditIniFile.GetTxtFile(temppath, 0)
            towebSub2(textTmp, webDoc)
        ElseIf ActTypeV = 2 Then '保存
            EditIniFile.SaveTxtFile(temppath, MTextV)
            towebSub2(MTextV, webDoc)
        Else
            textTmp = towebGet(webDoc)
            If Len(textTmp) = 0 Then Exit Sub
            '限制覆盖的速度
            If Len(MText2) = Len(textTmp) Then
                If MText2 <> textTmp Then EditIniFile.SaveTxtFile(temppath, textTmp)
            Else
                EditIniFile.SaveTxtFile(temppath, textTmp)
            End If
            MText2 = textTmp

        End If
    End Sub
    Public Sub towebsub(strv As String, Optional webDoc As Object = Nothing)
        On Error Resume Next

        TempfileSub(webDoc, 2, strv)
    End Sub
    ''' <summary>
    ''' Reading goes through towebid, so every read also clicks the "mytovbstr" element.
    ''' </summary>
    Public Function towebGet(webDoc)
        On Error Resume Next

        webhtml = webDoc.body.innerHTML

        towebGet = towebid(webDoc, "mytovbstr")
    End Function
    Public Sub towebSub2(strv As String, Optional webDoc As Object = Nothing)
        On Error Resume Next

        webhtml = webDoc.body.innerHTML

        towebid(webDoc, "mytovbstr", strv)
    End Sub
    ''' <summary>
    ''' dtVar selects the page path. Values 2 to 4 set can2v to 2, and the file type may then
    ''' override it. A path of two characters or fewer does nothing.
    ''' </summary>
    Public Sub OpenDanFileSub(ByVal myFilePath1 As String, Optional ByRef dtVar As Integer = 1, Optional ByRef DataTdAllV As String = "", Optional ByRef openTypeV As Integer = 1)
        On Error Resume Next
        Dim can2v As Integer
        Dim myHtml1 As String, myComeFrom As String
        If dtVar = 1 Then
            myHtml1 = "edit.asp?a=b"
        ElseIf dtVar = 2 Then
            myHtml1 = "showShangPin_admin.asp?addact=yes"
            can2v = 2
        ElseIf dtVar = 3 Then
            myHtml1 = "showSouHuaDanWei_admin.asp?addact=yes&HuaType=0"
            can2v = 2
        ElseIf dtVar = 4 Then
            myHtml1 = "showSouHuaDanWei_admin.asp?addact=yes&HuaType=1"
            can2v = 2
        Else
            myHtml1 = ""
        End If

        If Len(myFilePath1) > 2 Then

            Dim myCeng As Integer, ConntV As Object
            Dim recoi As Object, i As Integer, mm1 As Object, j2 As Integer, couTR As Integer, couTD As Integer
            Dim FilePath1 As String, myFilePath2 As String, myFilePath3 As String, myFilePath4 As String
            Dim FirstPinYin As String, myFieldName As String
            myFilePath4 = ""
            myFilePath2 = ""
            FirstPinYin = ""
            FilePath1 = EditIniFile.GetFileName(myFilePath1)
            If LCase(Microsoft.VisualBasic.Right(myFilePath1, 4)) = ".hdt" Then

                can2v = 1
                myFilePath2 = EditIniFile.GetTxtFile(myFilePath1, 0)
                couTR = GetMoreOnValue(myFilePath2, "CouTR")
                couTD = GetMoreOnValue(myFilePath2, "CouTD")
            ElseIf LCase(Microsoft.VisualBasic.Right(myFilePath1, 4)) = ".xls" Then
                can2v = 2
                ' The default list ends with a separator, so Split returns seven names plus an
                ' empty last entry, and j2 is 7.
                If Len(DataTdAllV) = 0 Then DataTdAllV = "ShangPinName -※- ShuLiang -※- DanJia -※- XianMu1_ -※- XianMu2_ -※- XianMu3_ -※- XianMu4_ -※- "
                mm1 = Split(DataTdAllV, " -※- ")
                j2 = UBound(mm1)
                If Not IsObjInstalled("ADODB.Connection") Then ErrLogSub("", "ADODB.Connection")
                ConntV = CreateObject("ADODB.Connection")
                ConntV.Open("driver={microsoft excel driver (*.xls)};uid= ;pwd= ;dbq=" & myFilePath1)
                If Not IsObjInstalled("ADODB.Recordset") Then ErrLogSub("", "ADODB.Recordset")
                recoi = CreateObject("ADODB.Recordset")
                Dim sqlv As String
                sqlv = "Select * From [Sheet1$] "
                recoi.Open(sqlv, ConntV, 1, 1)

                If recoi.EOF And recoi.BOF Then
                    MsgBox("没有找到数据!!")
                Else

                    myCeng = Int(recoi.Fields.count)
                    ' couTD is the sheet's column count capped at j2. For example, 10 columns give
                    ' 7, and 5 columns give 5. Under the cap, the empty last name is never used.
                    If Trim(myCeng) - Trim(j2) > 0 Then
                        couTD = j2
                    Else
                        couTD = myCeng
                    End If
                    couTR = 0
                    myFilePath4 = ""
                    Do While Not recoi.EOF
                        ' A row is skipped only when both of its first two columns are null. Each
                        ' kept row adds one line per field, such as "ShuLiang3=12", with the value
                        ' cut to 100 characters. It also adds a NamePY line built from the first
                        ' column.
                        If Not (IsDBNull(recoi.Fields.Item(0).Value) And IsDBNull(recoi.Fields.Item(1).Value)) Then
                            couTR = couTR + 1
                            For i = 0 To couTD - 1
                                myFieldName = mm1(i)
                                myFilePath3 = ""
                                myFilePath3 = Left(recoi.Fields.Item(i).Value, 100)
                                myFilePath4 = myFilePath4 & myFieldName & couTR & "=" & myFilePath3 & vbNewLine
                                If i = 0 Then
                                    FirstPinYin = ZhuanPinYin.HanZiShouPinYin(myFilePath3)
                                End If
                            Next
                            myFilePath4 = myFilePath4 & "NamePY" & couTR & "=" & FirstPinYin & vbNewLine
                        End If
                        recoi.MoveNext() '转到下一个记录
                    Loop
                End If
                '关闭数据库的连接
                recoi.Close()
                ConntV.Close()

                recoi = Nothing
                ConntV = Nothing
                myFilePath2 = myFilePath4
            Else '不支持
            End If

            ' For any other extension the text stays empty and couTR and couTD stay 0, yet the
            ' file is still written and the form is still opened.
            myFilePath2 = webSaStr(myFilePath2)
            EditIniFile.SaveTxtFile(temppath, myFilePath2)
            myComeFrom = softIndexUrl & myHtml1 & "&FromTxt=" & can2v & "&CouTR=" & couTR & "&CouTD=" & couTD & "&souHuaDanWei=" & UrlGb(FilePath1)

            showMidfrm(New showForm1, "打开 载入 文件 " & myFilePath1 & "  ( 全能版√ )", myComeFrom)
        End If

    End Sub

End Module
