' Stand-in for WMI (System.Management): Mono's System.Management throws NotImplementedException.
' Compiled as source into ObraLia and SolviVio (Friend types win over the framework's).
' Win32_Processor, Win32_BIOS, Win32_BaseBoard and win32_OperatingSystem are read from
' /proc/cpuinfo, /sys/class/dmi/id and /etc/os-release.
Imports System.IO

Namespace Global.System.Management

    ''' <summary>
    ''' Each supported class name gives one ManagementObject filled from Linux system files; any
    ''' other name gives an empty collection.
    ''' </summary>
    Friend Class ManagementObject
        Private ReadOnly props As New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase)

        ''' <summary>
        ''' A property that was never set gives Nothing, whereas the real indexer throws a
        ''' ManagementException.
        ''' </summary>
        Default Public Property Item(name As String) As Object
            Get
                If props.ContainsKey(name) Then Return props(name)
                Return Nothing
            End Get
            Set(value As Object)
                props(name) = value
            End Set
        End Property
    End Class

    Friend Class ManagementObjectCollection
        Inherits List(Of ManagementObject)
    End Class

    Friend Class ManagementClass
        Private ReadOnly className As String

        Public Sub New(path As String)
            className = path
        End Sub

        Public Function GetInstances() As ManagementObjectCollection
            Return WmiData.Instances(className)
        End Function
    End Class

    Friend Class WqlObjectQuery
        Public ReadOnly QueryString As String

        Public Sub New(query As String)
            QueryString = query
        End Sub
    End Class

    Friend Class ManagementObjectSearcher
        Private ReadOnly query As WqlObjectQuery

        Public Sub New(query As WqlObjectQuery)
            Me.query = query
        End Sub

        ''' <summary>
        ''' Only the last space-separated word is used as the class name, so a WHERE clause breaks
        ''' the lookup, unlike WMI, which evaluates the whole WQL query.
        ''' </summary>
        Public Function [Get]() As ManagementObjectCollection
            Dim words() As String = query.QueryString.Split(" "c)
            Return WmiData.Instances(words(words.Length - 1))
        End Function
    End Class

    Friend Module WmiData
        Private Function ReadText(path As String) As String
            Try
                If File.Exists(path) Then Return File.ReadAllText(path).Trim()
            Catch ex As Exception
            End Try
            Return ""
        End Function

        Private Function FromPairs(path As String, separator As Char) As Dictionary(Of String, String)
            Dim values As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
            For Each line As String In ReadText(path).Split(ControlChars.Lf)
                Dim at As Integer = line.IndexOf(separator)
                If at > 0 AndAlso Not values.ContainsKey(line.Substring(0, at).Trim()) Then
                    values(line.Substring(0, at).Trim()) = line.Substring(at + 1).Trim().Trim(""""c)
                End If
            Next
            Return values
        End Function

        Private Function Dmi(name As String) As String
            Return ReadText("/sys/class/dmi/id/" & name)
        End Function

        Public Function Instances(className As String) As ManagementObjectCollection
            Dim result As New ManagementObjectCollection
            Dim mo As New ManagementObject
            Select Case className.ToLowerInvariant()
                Case "win32_processor"
                    Dim cpu = FromPairs("/proc/cpuinfo", ":"c)
                    Dim get1 = Function(k As String) If(cpu.ContainsKey(k), cpu(k), "")
                    mo("ProcessorId") = get1("vendor_id") & get1("cpu family") & get1("model") & get1("stepping")
                    mo("Name") = get1("model name")
                    mo("Manufacturer") = get1("vendor_id")
                    mo("MaxClockSpeed") = get1("cpu MHz")
                Case "win32_bios"
                    mo("Manufacturer") = Dmi("bios_vendor")
                    mo("SMBIOSBIOSVersion") = Dmi("bios_version")
                    mo("SerialNumber") = Dmi("product_uuid")
                    mo("ReleaseDate") = Dmi("bios_date")
                    mo("Version") = Dmi("bios_version")
                Case "win32_baseboard"
                    mo("Manufacturer") = Dmi("board_vendor")
                    mo("Name") = Dmi("board_name")
                    mo("SerialNumber") = Dmi("board_serial")
                Case "win32_operatingsystem"
                    Dim os = FromPairs("/etc/os-release", "="c)
                    mo("Name") = If(os.ContainsKey("PRETTY_NAME"), os("PRETTY_NAME"), "Linux") & "|/|"
                Case Else
                    Return result
            End Select
            result.Add(mo)
            Return result
        End Function
    End Module

End Namespace
