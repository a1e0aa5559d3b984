''' <summary>
''' Pinyin initials of Chinese text (the *PY search columns): each first-level GB2312 character
''' becomes the upper-case initial of its reading; every other character stays as it is.
''' </summary>
Module ZhuanPinYin
    ' First GB2312 code of each initial's block (I, U and V start no reading); the blocks end at 55289.
    Private ReadOnly QuMa() As Integer = {45217, 45253, 45761, 46318, 46826, 47010, 47297, 47614, 48119, 49062, 49324, 49896, 50371, 50614, 50622, 50906, 51387, 51446, 52218, 52698, 52980, 53689, 54481, 55290}
    Private Const ShouZiMu As String = "ABCDEFGHJKLMNOPQRSTWXYZ"

    Public Function HanZiShouPinYin(ByVal HanZiV As String) As String
        Dim sb As New System.Text.StringBuilder
        Dim gb As System.Text.Encoding = System.Text.Encoding.GetEncoding("gb2312")
        For Each c As Char In HanZiV & ""
            Dim b() As Byte = gb.GetBytes(c.ToString)
            Dim ch As String = c.ToString
            If b.Length = 2 Then
                Dim code As Integer = CInt(b(0)) * 256 + b(1)
                For i As Integer = 0 To ShouZiMu.Length - 1
                    If code >= QuMa(i) And code < QuMa(i + 1) Then ch = ShouZiMu.Chars(i) : Exit For
                Next
            End If
            sb.Append(ch)
        Next
        Return sb.ToString
    End Function
End Module
