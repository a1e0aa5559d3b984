''' <summary>
''' An amount in Chinese capital numerals as printed on notes, e.g. 1203.5 gives 壹仟贰佰零叁元伍角整.
''' </summary>
Module ZhuanDaXie
    Private Const ShuZi As String = "零壹贰叁肆伍陆柒捌玖"
    Private ReadOnly WeiMing() As String = {"", "拾", "佰", "仟"}
    Private ReadOnly DuanMing() As String = {"", "万", "亿", "万"}

    Public Function ConvertToCapsString(ByVal JinEV As String) As String
        Dim v As Decimal
        If Not Decimal.TryParse(Trim(JinEV & ""), Globalization.NumberStyles.Any, Globalization.CultureInfo.InvariantCulture, v) Then Return ""
        Dim fu As String = ""
        If v < 0 Then fu = "负" : v = -v
        ' Rounds to whole fen, half away from zero: 1203.5 gives 120350, so yuan 1203, jiao 5, fen
        ' 0.
        Dim fen As Long = CLng(Math.Round(v * 100, MidpointRounding.AwayFromZero))
        Dim yuan As Long = fen \ 100
        Dim jiao As Integer = CInt((fen \ 10) Mod 10)
        fen = fen Mod 10
        Dim s As String = ""
        If yuan > 0 Then s = ZhengShu(yuan) & "元"
        If jiao > 0 Then
            s &= ShuZi.Chars(jiao) & "角"
        ElseIf fen > 0 And yuan > 0 Then
            s &= "零"
        End If
        If fen > 0 Then s &= ShuZi.Chars(CInt(fen)) & "分"
        ' Amounts that round to nothing, including small negatives, give 零元整 without 负.
        If s = "" Then Return "零元整"
        If fen = 0 Then s &= "整"
        Return fu & s
    End Function

    ' Groups of four digits, each with its unit (万, 亿), zeros read once.
    Private Function ZhengShu(ByVal n As Long) As String
        Dim s As String = ""
        Dim duan As Integer = 0
        ' Set when the group just handled lacks its thousands digit, or when it is zero with lower
        ' digits already written. The next higher group then ends with 零: 10005 gives 壹万零伍.
        Dim lingQian As Boolean = False
        Do While n > 0
            Dim g As Integer = CInt(n Mod 10000)
            Dim t As String = ""
            If g > 0 Then
                Dim ling As Boolean = False
                For w As Integer = 3 To 0 Step -1
                    Dim d As Integer = (g \ CInt(10 ^ w)) Mod 10
                    If d = 0 Then
                        ' 零 is marked only after a digit has been written and is emitted only
                        ' before a later digit, so 1005 gives 壹仟零伍 and 1500 gives 壹仟伍佰.
                        If t <> "" Then ling = True
                    Else
                        If ling Then t &= "零" : ling = False
                        t &= ShuZi.Chars(d) & WeiMing(w)
                    End If
                Next
                t &= DuanMing(duan)
                If lingQian Then t &= "零"
                lingQian = g < 1000
            Else
                lingQian = s <> ""
            End If
            s = t & s
            n \= 10000
            duan += 1
        Loop
        Return s
    End Function
End Module
