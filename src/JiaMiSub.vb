''' <summary>
''' Provides a reversible, key-based character-code encoding (ASCJiaMi) and an MD5 hex digest
''' (gMD5). ASCJiaMi in mode 0 encodes the text, then calls itself in mode 1 on that output. It
''' returns the encoding only when it decodes back to the trimmed input; otherwise it returns an
''' empty string.
''' </summary>
Module JiaMiSub
    '----------ASCJiaMi----字符与ASC相运算后是再相加---2012

    Public Function ASCJiaMi(ByVal OldTextString As String, ByVal PwdKeyString As String, _
                         ByVal JiaMiType As Integer) As String

        ASCJiaMi = ""

        OldTextString = Trim(OldTextString)
        OldTextString = Replace(OldTextString, vbCrLf, "")
        PwdKeyString = Trim(PwdKeyString)

        Dim K1 As Single, L1, j1, i As Integer, Fi As Object, i3
        Dim NewStrings1 As String, NewStrings2 As String, Ms1 As String

        K1 = Asc(Left(PwdKeyString, 1)) '密码处理

        K1 = K1 + 13.8

        If Trim(JiaMiType) = 0 Then
            j1 = Len(OldTextString)
            NewStrings1 = "" : NewStrings2 = ""
            For i = 1 To j1
                Ms1 = Mid(OldTextString, i, 1)

                NewStrings1 = NewStrings2

                ' With key "a", K1 is 97 + 13.8 = 110.8, so "A" (65) at position 1 becomes -44.8
                ' followed by the key, and the key then acts as the separator.
                NewStrings2 = NewStrings1 & Asc(Ms1) + i - K1 & PwdKeyString

            Next

            If Trim(ASCJiaMi(NewStrings2, PwdKeyString, 1)) = OldTextString Then
                ASCJiaMi = NewStrings2
            End If
        ElseIf Trim(JiaMiType) = 1 Then
            i = 0
            Fi = Split(OldTextString, PwdKeyString)
            NewStrings1 = "" : NewStrings2 = ""
            For Each i3 In Fi
                i += 1
                If Len(Trim(i3)) > 0 And IsNumeric(Trim(i3)) Then
                    ' Undoes the shift: -44.8 + 110.8 - 1 = 65, which gives "A"; i counts every
                    ' split piece, so positions stay aligned with the encoding.
                    Ms1 = i3 + K1 - i
                    Ms1 = Chr(Ms1)
                    NewStrings1 = NewStrings2
                    NewStrings2 = NewStrings1 & Ms1
                End If
            Next

            ASCJiaMi = NewStrings2
        End If

    End Function
    ''' <summary>
    ''' MD5 of the text (UTF-8) as lower-case hex: bits "32" gives all 32 digits, "16" the middle 16.
    ''' </summary>
    Public Function gMD5(ByVal TextV As String, ByVal BitsV As String) As String
        Dim HashV() As Byte = System.Security.Cryptography.MD5.Create().ComputeHash(System.Text.Encoding.UTF8.GetBytes(TextV & ""))
        gMD5 = BitConverter.ToString(HashV).Replace("-", "").ToLower()
        ' Mid is 1-based, so this keeps hex characters 9 to 24, which are hash bytes 4 to 11.
        If BitsV = "16" Then gMD5 = Mid(gMD5, 9, 16)
    End Function
End Module
