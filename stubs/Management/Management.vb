' Заглушка WMI (stand-in for System.Management, which throws NotImplementedException under Mono):
' только то, что вызывает RegHardwareInfo - ManagementClass(класс).GetInstances() и свойства
' ManagementObject по имени. Значения - настоящие значения этой машины:
'   Win32_Processor                   - из /proc/cpuinfo (ProcessorId как у WMI: EDX и EAX команды CPUID 1);
'   Win32_NetworkAdapterConfiguration - сетевые адаптеры из System.Net.NetworkInformation.
' Для прочих классов WMI экземпляров нет. Отсутствующее свойство даёт Nothing.
Namespace Global.System.Management

    Public Class ManagementClass

        Private className As String

        Public Sub New(ByVal path As String)
            className = path
        End Sub

        Public Function GetInstances() As ManagementObjectCollection
            Select Case className.ToLowerInvariant()
                Case "win32_processor" : Return New ManagementObjectCollection(Processors())
                Case "win32_networkadapterconfiguration" : Return New ManagementObjectCollection(Adapters())
                ' Every other class name, even one that WMI has, gives an empty collection in this
                ' stub, while real WMI returns the instances of an existing class.
                Case Else : Return New ManagementObjectCollection(New List(Of ManagementObject))
            End Select
        End Function

        ' Один экземпляр на физический процессор (physical id)
        Private Shared Function Processors() As List(Of ManagementObject)
            Dim list As New List(Of ManagementObject)
            Dim seen As New List(Of String)
            If Not IO.File.Exists("/proc/cpuinfo") Then Return list
            For Each block As String In IO.File.ReadAllText("/proc/cpuinfo").Split(New String() {vbLf & vbLf}, StringSplitOptions.RemoveEmptyEntries)
                Dim f As New Dictionary(Of String, String)
                For Each line As String In block.Split(CChar(vbLf))
                    Dim i As Integer = line.IndexOf(":"c)
                    If i > 0 Then f(line.Substring(0, i).Trim()) = line.Substring(i + 1).Trim()
                Next
                Dim physical As String = Field(f, "physical id", "0")
                If seen.Contains(physical) Then Continue For
                seen.Add(physical)

                Dim mo As New ManagementObject
                mo.Values("UniqueId") = Nothing
                mo.Values("ProcessorId") = ProcessorId(f)
                mo.Values("Name") = Field(f, "model name", Field(f, "Processor", Field(f, "Hardware", Nothing)))
                mo.Values("Manufacturer") = Field(f, "vendor_id", Field(f, "CPU implementer", Nothing))
                mo.Values("MaxClockSpeed") = MaxClockSpeed(f)
                list.Add(mo)
            Next
            Return list
        End Function

        Private Shared Function Field(ByVal f As Dictionary(Of String, String), ByVal name As String, ByVal def As String) As String
            If f.ContainsKey(name) AndAlso f(name) <> "" Then Return f(name)
            Return def
        End Function

        ' x86: EDX (флаги) и EAX (сигнатура семейство/модель/степпинг) команды CPUID 1, как ProcessorId у WMI
        Private Shared Function ProcessorId(ByVal f As Dictionary(Of String, String)) As String
            If Not (f.ContainsKey("cpu family") AndAlso f.ContainsKey("model") AndAlso f.ContainsKey("stepping") AndAlso f.ContainsKey("flags")) Then Return Nothing
            Dim family As Integer = CInt(f("cpu family")), model As Integer = CInt(f("model")), stepping As Integer = CInt(f("stepping"))
            Dim eax As Long = stepping Or ((model And &HF) << 4) Or (Math.Min(family, 15) << 8) Or ((model >> 4) << 16) Or (Math.Max(family - 15, 0) << 20)
            Dim bits() As String = {"fpu", "vme", "de", "pse", "tsc", "msr", "pae", "mce", "cx8", "apic", "", "sep", "mtrr", "pge", "mca", "cmov",
                                    "pat", "pse36", "pn", "clflush", "", "dts", "acpi", "mmx", "fxsr", "sse", "sse2", "ss", "ht", "tm", "ia64", "pbe"}
            Dim flags As New List(Of String)(f("flags").Split(" "c))
            Dim edx As Long = 0
            For i As Integer = 0 To 31
                If bits(i) <> "" AndAlso flags.Contains(bits(i)) Then edx = edx Or (1L << i)
            Next
            Return edx.ToString("X8") & eax.ToString("X8")
        End Function

        ' МГц: наибольшая частота из cpufreq, иначе текущая из cpuinfo
        Private Shared Function MaxClockSpeed(ByVal f As Dictionary(Of String, String)) As Object
            Const freq As String = "/sys/devices/system/cpu/cpu0/cpufreq/cpuinfo_max_freq"
            If IO.File.Exists(freq) Then Return CUInt(CLng(IO.File.ReadAllText(freq).Trim()) \ 1000)
            If f.ContainsKey("cpu MHz") Then Return CUInt(Math.Round(Val(f("cpu MHz"))))
            Return Nothing
        End Function

        ' Адаптеры, кроме петлевого; MACAddress как у WMI ("02:FC:00:00:00:01"), IPEnabled - адаптер включён и имеет IP
        Private Shared Function Adapters() As List(Of ManagementObject)
            Dim list As New List(Of ManagementObject)
            For Each nic As Net.NetworkInformation.NetworkInterface In Net.NetworkInformation.NetworkInterface.GetAllNetworkInterfaces()
                If nic.NetworkInterfaceType = Net.NetworkInformation.NetworkInterfaceType.Loopback Then Continue For
                Dim mac() As Byte = nic.GetPhysicalAddress().GetAddressBytes()
                Dim mo As New ManagementObject
                mo.Values("MACAddress") = If(mac.Length = 0, Nothing, String.Join(":", mac.Select(Function(b) b.ToString("X2"))))
                mo.Values("IPEnabled") = nic.OperationalStatus = Net.NetworkInformation.OperationalStatus.Up AndAlso nic.GetIPProperties().UnicastAddresses.Count > 0
                list.Add(mo)
            Next
            Return list
        End Function

    End Class

    Public Class ManagementObjectCollection
        Implements IEnumerable

        Private items As List(Of ManagementObject)

        Friend Sub New(ByVal items As List(Of ManagementObject))
            Me.items = items
        End Sub

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return items.GetEnumerator()
        End Function

    End Class

    Public Class ManagementObject

        Friend Values As New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase)

        Default Public ReadOnly Property Item(ByVal propertyName As String) As Object
            Get
                ' A property name the object lacks gives Nothing here, unlike System.Management,
                ' whose indexer throws a ManagementException for an unknown property.
                If Values.ContainsKey(propertyName) Then Return Values(propertyName)
                Return Nothing
            End Get
        End Property

    End Class

End Namespace
