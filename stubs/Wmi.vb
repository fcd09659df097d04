' Stand-in for WMI, which Windows reaches by GetObject("winmgmts:") through COM, and Mono can't.
' As a module of the program, its GetObject is found before Microsoft.VisualBasic's. It answers
' InstancesOf(class)(path) with the serial numbers and processor id of this machine, read from
' Linux's /sys and /proc.
Module Wmi
    Function GetObject(ByVal PathName As String) As Object
        Return New WmiService
    End Function
End Module

Public Class WmiService
    Public Function InstancesOf(ByVal className As String) As WmiService
        Return Me
    End Function

    ' path is Class.Key="value", as in Win32_PhysicalMedia.Tag="\\\\.\\PHYSICALDRIVE0".
    Default Public ReadOnly Property Item(ByVal path As String) As WmiInstance
        Get
            Return New WmiInstance(path)
        End Get
    End Property
End Class

Public Class WmiInstance
    Private ReadOnly path As String

    Public Sub New(ByVal path As String)
        Me.path = path
    End Sub

    ' Win32_PhysicalMedia: the serial of disk n of PHYSICALDRIVEn, disks in name order;
    ' Win32_BaseBoard: the board's.
    Public ReadOnly Property SerialNumber As String
        Get
            If Not path.StartsWith("Win32_PhysicalMedia") Then Return IO.File.ReadAllText("/sys/class/dmi/id/board_serial")
            Dim drive = CInt(path.Substring(path.IndexOf("PHYSICALDRIVE") + 13).Trim(""""c))
            Dim disk = IO.Directory.GetDirectories("/sys/block").Where(Function(d) IO.Directory.Exists(d & "/device")).OrderBy(Function(d) d).ElementAt(drive)
            Return IO.File.ReadAllText(If(IO.File.Exists(disk & "/serial"), disk & "/serial", disk & "/device/serial"))
        End Get
    End Property

    ' Win32_Processor: the processor's signature (family, model and stepping) as CPUID gives it.
    Public ReadOnly Property ProcessorId As String
        Get
            Dim cpuinfo = IO.File.ReadAllLines("/proc/cpuinfo")
            Dim field = Function(name As String) CInt(cpuinfo.First(Function(l) l.Split(":"c)(0).Trim() = name).Split(":"c)(1))
            Dim family = field("cpu family"), model = field("model")
            Dim baseFamily = Math.Min(family, 15)
            Return ((family - baseFamily) << 20 Or (model >> 4) << 16 Or baseFamily << 8 Or (model And 15) << 4 Or field("stepping")).ToString("X8")
        End Get
    End Property
End Class
