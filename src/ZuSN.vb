''' <summary>
''' Registration state. SoftStart works out the binding mark (sessBiaoSi) from the source that
''' se.dat [setup] DiskSNTodate names and sets the edition flags. No registration code can be
''' verified by this build, so the program always runs in its trial state.
''' </summary>
Module ZuSN
    Public Function SoftStart(Optional ByVal UserQXV As String = "") As String
        DiskSNTodate = EditIniFile.ReadIni(seINIFile, "setup", "DiskSNTodate", "")
        Dim BiaoSiYuan As String = ""
        Try
            If DiskSNTodate = "2" Or DiskSNTodate = "1" Then
                BiaoSiYuan = PCinfo.getPCID("")
            ElseIf DiskSNTodate = "cpu" Then
                BiaoSiYuan = PCinfo.getPCID("cpu")
            End If
        Catch ex As Exception
            BiaoSiYuan = ""
        End Try
        If Len(BiaoSiYuan) = 0 Then BiaoSiYuan = EditIniFile.ReadIni(seINIFile, "setup", "GongSiName", "")
        sessBiaoSi = UCase(gMD5(DiskSNTodate & "|" & BiaoSiYuan, "16"))
        ' Trial: the enterprise edition runs on trial, the flagship parts stay off.
        sessShdsk = "no"
        sessKtoD = ""
        ShowCopy = "企业版 试用中"
        snkeyYes023 = True
        snkeyYes356 = False
        Return ShowCopy
    End Function

    ''' <summary>
    ''' Registers with a code. No code is accepted: the answer never starts with "yes".
    ''' </summary>
    Public Function ZhuCe(ByRef snText As String, ByVal sender As Object) As String
        snText = Trim(snText)
        MsgBox("注册码无效，注册失败！" & vbCrLf & "注册绑定标识 【 " & sessBiaoSi & " 】", MsgBoxStyle.Exclamation)
        Return "no"
    End Function
End Module
