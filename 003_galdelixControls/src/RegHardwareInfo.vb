Imports System.Management
Imports System.Net.Sockets
Imports System.Security.Cryptography
Imports System.Security.Cryptography.X509Certificates
Imports System.Math

Friend NotInheritable Class RegHardwareInfo

#Region "fields"

    ''' <summary>
    ''' Stays Nothing after the parameterless constructor, so getHardWareSignature needs the
    ''' two-argument one.
    ''' </summary>
    Private caller As Form = Nothing
    Private HardwareNotifier As Notify

#End Region

#Region "ctor"
    Public Sub New()
    End Sub
    Public Sub New(ByVal caller As Form, ByVal HardwareNotifier1 As Notify)
        Me.caller = caller
        Me.HardwareNotifier = HardwareNotifier1
    End Sub

#End Region


    ''' <summary>
    ''' Builds the same table as GetHWSignature and hands it to HardwareNotifier through
    ''' Form.Invoke, which runs the delegate on the form's UI thread.
    ''' </summary>
    Public Sub getHardWareSignature()
        Dim hashTable As New Hashtable
        hashTable("RegCPU") = cpuId()
        hashTable("RegMAC") = macId()
        caller.Invoke(HardwareNotifier, hashTable)
    End Sub

    ''' <summary>
    ''' Returns the table directly, with no form or delegate required.
    ''' </summary>
    Public Function GetHWSignature() As Hashtable
        Dim hashTable As New Hashtable

        hashTable("RegCPU") = cpuId()
        hashTable("RegMAC") = macId()
        Return hashTable
    End Function

#Region " IDENTIFIER "
    ''' <summary>
    ''' Returns the property of the first instance whose flag property reads as the string "True"
    ''' and whose property read succeeds. The result is an empty string when no instance qualifies.
    ''' The flag read is outside the Try, so an exception there reaches the caller.
    ''' </summary>
    Private Function identifier(ByVal wmiClass As String, ByVal wmiProperty As String, ByVal wmiMustBeTrue As String) As String
        Dim result As String = ""
        Dim mc As New ManagementClass(wmiClass)
        Dim moc As ManagementObjectCollection = mc.GetInstances()
        For Each mo As ManagementObject In moc
            If mo(wmiMustBeTrue).ToString() = "True" Then
                ' Once a value is found, the remaining instances are still enumerated but ignored.
                If result = "" Then
                    Try
                        result = mo(wmiProperty).ToString()
                    Catch
                    End Try
                End If
            End If
        Next
        Return result
    End Function

    ''' <summary>
    ''' Takes the first instance whose property read does not throw and gives a non-empty string.
    ''' Instances whose read fails are skipped silently.
    ''' </summary>
    Private Function identifier(ByVal wmiClass As String, ByVal wmiProperty As String) As String
        Dim result As String = ""
        Dim mc As New ManagementClass(wmiClass)
        Dim moc As ManagementObjectCollection = mc.GetInstances()
        For Each mo As ManagementObject In moc
            If result = "" Then
                Try
                    result = mo(wmiProperty).ToString()
                Catch
                End Try
            End If
        Next
        Return result
    End Function
#End Region

#Region " HARDWARE INFORMATION "

    ''' <summary>
    ''' Tries UniqueId, then ProcessorId, then Name, then Manufacturer, and appends MaxClockSpeed
    ''' only after falling past ProcessorId. For example, with UniqueId and ProcessorId empty, Name
    ''' X and MaxClockSpeed 2400, the result is X2400.
    ''' </summary>
    Private Function cpuId() As String
        'Uses first CPU identifier available in order of preference
        'Don't get all identifiers, as very time consuming
        Dim retVal As String = identifier("Win32_Processor", "UniqueId")
        If retVal = "" Then        'If no UniqueID, use ProcessorID
            retVal = identifier("Win32_Processor", "ProcessorId")
            If retVal = "" Then        'If no ProcessorId, use Name
                retVal = identifier("Win32_Processor", "Name")
                If retVal = "" Then  'If no Name, use Manufacturer
                    retVal = identifier("Win32_Processor", "Manufacturer")
                End If
                'Add clock speed for extra security
                retVal += identifier("Win32_Processor", "MaxClockSpeed")
            End If
        End If
        Return retVal
    End Function

    ''' <summary>
    ''' Concatenates first-instance values with no separator, so an empty property simply
    ''' contributes nothing to the string.
    ''' </summary>
    Private Function biosId() As String
        Return identifier("Win32_BIOS", "Manufacturer") _
        + identifier("Win32_BIOS", "SMBIOSBIOSVersion") _
        + identifier("Win32_BIOS", "IdentificationCode") _
        + identifier("Win32_BIOS", "SerialNumber") _
        + identifier("Win32_BIOS", "ReleaseDate") _
        + identifier("Win32_BIOS", "Version")
    End Function

    Private Function diskId() As String
        Return identifier("Win32_DiskDrive", "Model") _
        + identifier("Win32_DiskDrive", "Manufacturer") _
        + identifier("Win32_DiskDrive", "Signature") _
        + identifier("Win32_DiskDrive", "TotalHeads")
    End Function

    Private Function baseId() As String
        Return identifier("Win32_BaseBoard", "Model") _
        + identifier("Win32_BaseBoard", "Manufacturer") _
        + identifier("Win32_BaseBoard", "Name") _
        + identifier("Win32_BaseBoard", "SerialNumber")
    End Function

    Private Function videoId() As String
        Return identifier("Win32_VideoController", "DriverVersion") _
        + identifier("Win32_VideoController", "Name")
    End Function

    ''' <summary>
    ''' Gives the MAC address of the first adapter reporting IPEnabled as True, or an empty string
    ''' when there is none.
    ''' </summary>
    Private Function macId() As String
        Return identifier("Win32_NetworkAdapterConfiguration", "MACAddress", "IPEnabled")
    End Function

#End Region

End Class
