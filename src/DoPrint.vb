' Holds three independent helpers: sending a plain-text mail through an SMTP client with SSL on
' port 587, building and checking a short time-stamped key, and reading hardware identifiers
' through WMI queries. The modules share no state. The mail routine reads only its own private
' constants, and the key and ID routines depend only on the current clock and the machine queried.
Imports System.Drawing.Printing
Imports gregn6Lib
Imports System.Management

Module SendEmail
    ''' <summary>
    ''' Returns True once Send completes. Any exception while building or sending is shown in a
    ''' message box and the function returns False, so callers learn of failure only from the
    ''' result.
    ''' </summary>
    Public Function SendMail(ByVal ToMailV As String, ByVal MailTitleV As String, ByVal MailTextV As String)
        Try
            Dim SmtpMail As New System.Net.Mail.SmtpClient
            Dim MailMsg As New System.Net.Mail.MailMessage
            SmtpMail.UseDefaultCredentials = False
            SmtpMail.Credentials = New System.Net.NetworkCredential(MyMailUV, MailPwdV)
            SmtpMail.Port = 587
            SmtpMail.EnableSsl = True
            SmtpMail.Host = MailSmtpV
            MailMsg = New System.Net.Mail.MailMessage
            MailMsg.From = New System.Net.Mail.MailAddress(MyMailV)
            MailMsg.To.Add(ToMailV)
            MailMsg.Subject = MailTitleV
            MailMsg.IsBodyHtml = False
            MailMsg.Body = MailTextV
            SmtpMail.Send(MailMsg)
            Return True
        Catch ex As Exception
            SendMail = False
            MsgBox(ex.ToString)
        End Try
    End Function
    ''' <summary>
    ''' Sender address, login name, password and host read by SendMail.
    ''' </summary>
    Private Const MyMailV As String = "sender@mail.example"
    Private Const MyMailUV As String = "sender"
    Private Const MailPwdV As String = "<MAIL_PASSWORD>"
    Private Const MailSmtpV As String = "smtp.qq.com"
End Module
Module TimeKey
    ''' <summary>
    ''' 密钥参数
    ''' </summary>
    ''' <param name="ChNumberVar">密钥</param>
    ''' <param name="ActType">变换类型:（0为加密，其他为解密与判断时间）</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function TimeKeyOK(ByVal ChNumberVar As String, ByVal ActType As Integer) As String
        Dim JMKeyV As String, JMKeyVN As Object, NowDayV As String
        If ActType = 0 Then
            Randomize()
            ' Rnd gives 0 up to below 1, so the sum lies in 1000..10997. Left keeps four digits,
            ' turning 10500 into 1050.
            JMKeyV = Left(Int(Rnd() * 9998) + 1000, 4)
            If Len(JMKeyV) > 4 Then
                JMKeyV = Left(JMKeyV & 9999, 4)
            End If
            ChNumberVar = Now.ToString("HH") & Now.ToString("mm") & Now.ToString("ss")
            ChNumberVar = Replace(ChNumberVar, " ", "")
            ' The key is two random digits, then HHmmss, then two random digits. For example,
            ' padding 4721 at 09:05:33 gives 4709053321.
            TimeKeyOK = Left(JMKeyV, 2) & ChNumberVar & Right(JMKeyV, 2)
        Else
            ' Results here are Booleans placed in the String return, so callers receive "True" or
            ' "False".
            JMKeyVN = Now.ToString("yyyy-MM-dd") & " "
            If Len(Trim(ChNumberVar)) > 0 Then
                ' The two trims drop the padding at each end, and the colons rebuild the time. So
                ' 4709053321 becomes 090533, then 09:05:33, prefixed with today's date.
                ChNumberVar = Left(ChNumberVar, Len(ChNumberVar) - 2)
                ChNumberVar = Right(ChNumberVar, Len(ChNumberVar) - 2)
                ChNumberVar = Left(ChNumberVar, 2) & ":" & Left(Right(ChNumberVar, 4), 2) & ":" & Right(ChNumberVar, 2)
                ChNumberVar = JMKeyVN & ChNumberVar
                ' A middle part that does not form a valid time yields False.
                If Not IsDate(ChNumberVar) Then
                    TimeKeyOK = False
                    Exit Function
                End If
                NowDayV = Now.ToString("HH:mm:ss")
                NowDayV = Replace(NowDayV, " ", "")
                NowDayV = JMKeyVN & NowDayV
                ' DateDiff gives the key time minus the current time in seconds, and the key
                ' passes when that value is under 5. Both sides carry today's date, so only the
                ' time of day is compared.
                If DateDiff("s", NowDayV, ChNumberVar) < 5 Then
                    TimeKeyOK = True
                Else
                    TimeKeyOK = False
                End If
            Else
                TimeKeyOK = False
            End If
        End If
    End Function
    ''' <summary>
    ''' 取得当前时间的密钥
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function TimeKey2() As String
        ' Day of month, hour and minute: the 14th at 09:05 gives 140905, so the value changes
        ' every minute.
        Dim str As String = Now.ToString("ddHHmm")
        TimeKey2 = str
    End Function
End Module
Module PCinfo
    ''' <summary>
    ''' 获取PCID
    ''' </summary>
    ''' <param name="TypeVar"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function getPCID(ByVal TypeVar As String) As String
        ' "cpu" and "mac" pick those queries, and any other value reads the boot disk serial. Each
        ' loop keeps the last row it sees, so with several processors or adapters the final one
        ' wins, and with no rows the result is empty.
        If TypeVar = "cpu" Then
            Dim openWinmgmts As New ManagementObjectSearcher("SELECT * FROM Win32_Processor")
            Dim cpuid As String = ""
            For Each mo As ManagementObject In openWinmgmts.Get
                cpuid = mo("ProcessorId")
            Next
            openWinmgmts = Nothing
            getPCID = Replace(cpuid, "BFEBFBFF", "GenuineIntel")
        ElseIf TypeVar = "mac" Then
            Dim openWinmgmts As New ManagementObjectSearcher("SELECT * FROM Win32_NetworkAdapter WHERE ((MACAddress Is Not NULL) AND (Manufacturer <> 'Microsoft'))")
            Dim mac As String = ""
            For Each mo As ManagementObject In openWinmgmts.Get
                mac = mo("MACAddress")
            Next
            openWinmgmts = Nothing
            getPCID = mac.ToString
        Else '取得硬盘序列号
            Dim openWinmgmt As New ManagementObjectSearcher("SELECT * FROM Win32_DiskPartition")
            Dim intDeviceIndex As Integer
            For Each mo As ManagementObject In openWinmgmt.Get
                ' If no partition is flagged as boot, intDeviceIndex stays 0 and disk 0's serial
                ' is used.
                If mo("BootPartition") = True Then
                    intDeviceIndex = mo("DiskIndex")
                End If
            Next

            Dim strSerial As String = ""
            Dim openWinmgmtsi As New ManagementObjectSearcher("SELECT * FROM Win32_DiskDrive")
            For Each mo1 As ManagementObject In openWinmgmtsi.Get
                ' If no drive has a matching Index, strSerial stays empty.
                If mo1("Index") = intDeviceIndex Then
                    strSerial = mo1("SerialNumber")
                End If
            Next
            openWinmgmt = Nothing
            openWinmgmtsi = Nothing
            getPCID = strSerial
        End If
    End Function
End Module
