' Stands in for System.Management (WMI; Get() throws NotImplementedException on mono) for the three queries of PCinfo.getPCID in src/DoPrint.vb, answered from /proc and /sys.
Imports System.Collections.Generic
Imports System.IO
Imports System.Linq

Namespace Global.System.Management

    Public Class ManagementObjectSearcher
        Private ReadOnly query As String

        Public Sub New(ByVal queryString As String)
            query = queryString
        End Sub

        ''' <summary>
        ''' Unlike System.Management, which evaluates the WQL and returns a
        ''' ManagementObjectCollection, this returns an array and looks only at which Win32 class
        ''' name the query contains. Any WHERE clause or property list is ignored, so a query for
        ''' boot partitions still gets one row per disk.
        ''' </summary>
        Public Function [Get]() As ManagementObject()
            Dim q As String = query.ToUpperInvariant()
            If q.Contains("WIN32_PROCESSOR") Then Return {New ManagementObject("ProcessorId", ProcessorId())}
            ' WMI would list every network adapter; this gives at most one, the card MacAddress
            ' picks, and none when no card has a usable address.
            If q.Contains("WIN32_NETWORKADAPTER") Then
                Dim mac As String = MacAddress()
                If mac = "" Then Return {}
                Return {New ManagementObject("MACAddress", mac)}
            End If
            Dim disks As String() = Dirs("/sys/block").Where(Function(d) Directory.Exists(d & "/device")).OrderBy(Function(d) d, StringComparer.Ordinal).ToArray()
            Dim boot As Integer = 0
            Try
                boot = Math.Max(0, Array.IndexOf(disks, BootDisk()))
            Catch ' no block device under "/" (container): the first disk
            End Try
            If q.Contains("WIN32_DISKPARTITION") Then
                ' DiskIndex here and Index below are boxed Integer, where WMI reports them as
                ' UInt32, so conversions such as CInt behave the same but DirectCast to UInteger
                ' does not.
                If disks.Length = 0 Then Return {New ManagementObject("BootPartition", True, "DiskIndex", 0)}
                Return Enumerable.Range(0, disks.Length).Select(Function(i) New ManagementObject("BootPartition", i = boot, "DiskIndex", i)).ToArray()
            End If
            If q.Contains("WIN32_DISKDRIVE") Then
                If disks.Length = 0 Then Return {New ManagementObject("Index", 0, "SerialNumber", MachineId())}
                Return Enumerable.Range(0, disks.Length).Select(Function(i) New ManagementObject("Index", i, "SerialNumber", DiskSerial(disks(i)))).ToArray()
            End If
            Throw New NotSupportedException("WMI query not covered by the stand-in: " & query)
        End Function

        Private Shared Function Dirs(ByVal path As String) As String()
            Return If(Directory.Exists(path), Directory.GetDirectories(path), New String() {})
        End Function

        Private Shared Function ReadText(ByVal path As String) As String
            Try
                Return File.ReadAllText(path).Trim()
            Catch
                Return ""
            End Try
        End Function

        Private Shared Function MachineId() As String
            Dim id As String = ReadText("/etc/machine-id")
            Return If(id = "", ReadText("/var/lib/dbus/machine-id"), id).ToUpperInvariant()
        End Function

        ' As the CPUID instruction gives it: feature flags EDX, then signature EAX of leaf 1, rebuilt from /proc/cpuinfo.
        Private Shared Function ProcessorId() As String
            Dim info As New Dictionary(Of String, String)
            For Each line As String In File.ReadAllLines("/proc/cpuinfo")
                Dim c As Integer = line.IndexOf(":"c)
                If c < 0 Then
                    If info.Count > 0 Then Exit For ' first processor only
                    Continue For
                End If
                Dim k As String = line.Substring(0, c).Trim()
                If Not info.ContainsKey(k) Then info(k) = line.Substring(c + 1).Trim()
            Next
            If Not info.ContainsKey("flags") OrElse Not info.ContainsKey("cpu family") Then Return MachineId().PadRight(16, "0"c).Substring(0, 16)
            Dim bits As String() = {"fpu", "vme", "de", "pse", "tsc", "msr", "pae", "mce", "cx8", "apic", "", "sep", "mtrr", "pge", "mca", "cmov",
                                    "pat", "pse36", "pn", "clflush", "", "dts", "acpi", "mmx", "fxsr", "sse", "sse2", "ss", "ht", "tm", "ia64", "pbe"}
            Dim flags As String() = info("flags").Split(" "c)
            Dim edx As UInteger = 0
            For i As Integer = 0 To 31
                If bits(i) <> "" AndAlso flags.Contains(bits(i)) Then edx = edx Or (1UI << i)
            Next
            Dim family As Integer = CInt(info("cpu family")), model As Integer = CInt(info("model")), stepping As Integer = 0
            If info.ContainsKey("stepping") Then Integer.TryParse(info("stepping"), stepping)
            Dim eax As UInteger = CUInt(stepping And &HF) Or CUInt((model And &HF) << 4) Or CUInt((model >> 4) << 16)
            If family >= 15 Then eax = eax Or (15UI << 8) Or CUInt((family - 15) << 20) Else eax = eax Or CUInt(family << 8)
            Return edx.ToString("X8") & eax.ToString("X8")
        End Function

        ' The first network card that is a device (not virtual), else the first non-loopback one; as "00:1A:2B:3C:4D:5E".
        Private Shared Function MacAddress() As String
            Dim cards = Dirs("/sys/class/net").OrderBy(Function(d) d, StringComparer.Ordinal).
                Select(Function(d) New With {.Device = Directory.Exists(d & "/device"), .Mac = ReadText(d & "/address").ToUpperInvariant()}).
                Where(Function(c) c.Mac <> "" AndAlso c.Mac <> "00:00:00:00:00:00").ToList()
            Dim card = If(cards.FirstOrDefault(Function(c) c.Device), cards.FirstOrDefault())
            Return If(card Is Nothing, "", card.Mac)
        End Function

        ' The /sys/block entry of the disk that holds the root file system, or "".
        Private Shared Function BootDisk() As String
            For Each line As String In File.ReadAllLines("/proc/self/mountinfo")
                Dim f As String() = line.Split(" "c)
                If f.Length > 4 AndAlso f(4) = "/" Then
                    For Each u As String In File.ReadAllLines("/sys/dev/block/" & f(2) & "/uevent")
                        If u.StartsWith("DEVNAME=") Then Return DiskOf(u.Substring(8))
                    Next
                End If
            Next
            Return ""
        End Function

        ' A disk itself, the disk a partition lies in, or the disk under a device-mapper/md volume.
        Private Shared Function DiskOf(ByVal name As String) As String
            If Directory.Exists("/sys/block/" & name & "/device") Then Return "/sys/block/" & name
            For Each d As String In Directory.GetDirectories("/sys/block")
                If Directory.Exists(d & "/" & name) Then Return DiskOf(Path.GetFileName(d))
            Next
            If Directory.Exists("/sys/block/" & name & "/slaves") Then
                For Each s As String In Directory.GetFileSystemEntries("/sys/block/" & name & "/slaves")
                    Return DiskOf(Path.GetFileName(s))
                Next
            End If
            Return ""
        End Function

        Private Shared Function DiskSerial(ByVal disk As String) As String
            For Each f As String In {"/device/serial", "/serial"}
                Dim s As String = ReadText(disk & f)
                If s <> "" Then Return s
            Next
            ' SCSI/SATA: VPD page 0x80, the serial after a 4-byte header.
            Try
                Dim b As Byte() = File.ReadAllBytes(disk & "/device/vpd_pg80")
                If b.Length > 4 Then
                    Dim s As String = Text.Encoding.ASCII.GetString(b, 4, Math.Min(b(3), b.Length - 4)).Trim()
                    If s <> "" Then Return s
                End If
            Catch
            End Try
            Return MachineId()
        End Function
    End Class

    Public Class ManagementObject
        Private ReadOnly props As New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase)

        Friend Sub New(ByVal ParamArray nameValues As Object())
            For i As Integer = 0 To nameValues.Length - 2 Step 2
                props(CStr(nameValues(i))) = nameValues(i + 1)
            Next
        End Sub

        ''' <summary>
        ''' An unknown property name throws KeyNotFoundException from the dictionary, not the
        ''' ManagementException WMI raises.
        ''' </summary>
        Default Public ReadOnly Property Item(ByVal propertyName As String) As Object
            Get
                Return props(propertyName)
            End Get
        End Property
    End Class

End Namespace
