' Stand-in for System.Management (WMI, a Windows service): under Mono ManagementObjectSearcher.Get
' throws NotImplementedException. Answers "SELECT * FROM Win32_Processor" alone, with one
' ManagementObject per processor of this machine, read from /proc/cpuinfo and /sys.
Namespace System.Management
    Public Class ManagementObjectSearcher
        Private ReadOnly Query As String
        Public Sub New(ByVal queryString As String)
            Query = queryString
        End Sub

        Public Function [Get]() As ManagementObject()
            ' Only queries ending in FROM Win32_Processor are answered here; real WMI runs any WQL
            ' query and returns a ManagementObjectCollection, not an array.
            If Not Query.Trim().EndsWith("FROM Win32_Processor", StringComparison.OrdinalIgnoreCase) Then
                Throw New NotSupportedException(Query)
            End If
            ' One entry per physical id (socket), as WMI has one Win32_Processor a socket.
            Dim Found As New Collections.Generic.Dictionary(Of String, ManagementObject)
            Dim Values As New Collections.Generic.Dictionary(Of String, String)
            For Each Line As String In IO.File.ReadAllLines("/proc/cpuinfo").Concat({""})
                Dim Colon As Integer = Line.IndexOf(":"c)
                If Colon > 0 Then
                    Values(Line.Substring(0, Colon).Trim()) = Line.Substring(Colon + 1).Trim()
                ElseIf Values.ContainsKey("processor") Then
                    Dim Socket As String = If(Values.ContainsKey("physical id"), Values("physical id"), Values("processor"))
                    If Not Found.ContainsKey(Socket) Then Found(Socket) = New ManagementObject(Values)
                    Values = New Collections.Generic.Dictionary(Of String, String)
                End If
            Next
            Return Found.Values.ToArray()
        End Function
    End Class

    Public Class ManagementObject
        Private ReadOnly Properties As New Collections.Generic.Dictionary(Of String, Object)
        Friend Sub New(ByVal CpuInfo As Collections.Generic.Dictionary(Of String, String))
            Properties("CreationClassName") = "Win32_Processor"
            Properties("Caption") = If(CpuInfo.ContainsKey("model name"), CpuInfo("model name"), "")
            Dim MaxFreq As String = "/sys/devices/system/cpu/cpu" & CpuInfo("processor") & "/cpufreq/cpuinfo_max_freq"
            If IO.File.Exists(MaxFreq) Then
                Properties("MaxClockSpeed") = CUInt(CLng(IO.File.ReadAllText(MaxFreq).Trim()) \ 1000)
            ElseIf CpuInfo.ContainsKey("cpu MHz") Then
                Properties("MaxClockSpeed") = CUInt(Math.Round(Double.Parse(CpuInfo("cpu MHz"), Globalization.CultureInfo.InvariantCulture)))
            End If
        End Sub

        Default Public ReadOnly Property Item(ByVal propertyName As String) As Object
            Get
                ' An unknown property gives Nothing in this stub, unlike System.Management, which
                ' throws ManagementException.
                Return If(Properties.ContainsKey(propertyName), Properties(propertyName), Nothing)
            End Get
        End Property
    End Class
End Namespace
