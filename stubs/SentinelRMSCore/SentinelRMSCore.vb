' Stand-in for SentinelRMSCore.dll, the Sentinel RMS SDK's .NET wrapper. It has only the members
' that LicenseRequest calls, and reads the locking criteria from this machine itself. The USB key
' is a device: it counts as attached only when LICENSEREQUEST_USB_KEY gives the key's id.
Public Class RMSDKCore
    Private Const VLS_LOCK_HOSTNAME As UInt32 = 8
    Private Const VLS_LOCK_ETHERNET As UInt32 = 16
    Private Const VLS_LOCK_PORTABLE_SERV As UInt32 = 128
    Private Const VLS_LOCK_CPU_INFO As UInt32 = 4096
    Private Const VLS_LOCK_UUID As UInt32 = 8192

    Public Function VLSinitialize() As Integer
        Return 0
    End Function

    Public Function VLSinitMachineID(ByRef machineID As Structs.VLSmachineID) As Integer
        machineID.values.Clear()
        Return 0
    End Function

    ''' <summary>
    ''' Fills machineID with this machine's value for each criterion of selector that can be read,
    ''' and sets that criterion's bit in found.
    ''' </summary>
    Public Function VLSgetMachineID(selector As UInt32, ByRef machineID As Structs.VLSmachineID, ByRef found As UInt32) As Integer
        found = 0
        For Each criterion As UInt32 In {VLS_LOCK_HOSTNAME, VLS_LOCK_ETHERNET, VLS_LOCK_PORTABLE_SERV, VLS_LOCK_CPU_INFO, VLS_LOCK_UUID}
            If (selector And criterion) = 0 Then Continue For
            Dim value As String = ReadCriterion(criterion)
            If value <> "" Then
                machineID.values(criterion) = value
                found = found Or criterion
            End If
        Next
        Return 0
    End Function

    ''' <summary>
    ''' Appends the lock code of the criteria named in found; a nonzero status when found names none.
    ''' </summary>
    Public Function VLSmachineIDToLockCodeEx(machineID As Structs.VLSmachineID, found As UInt32, lockCode As Text.StringBuilder) As Integer
        Dim values = machineID.values.Where(Function(v) (found And v.Key) <> 0).OrderBy(Function(v) v.Key)
        If Not values.Any() Then Return 1
        Dim joined As String = String.Join(vbLf, values.Select(Function(v) v.Key & "=" & v.Value))
        Using sha As New Security.Cryptography.SHA1Managed
            Dim hash As Byte() = sha.ComputeHash(Text.Encoding.UTF8.GetBytes(joined))
            lockCode.Append(BitConverter.ToString(hash, 0, 6).Replace("-", ""))
        End Using
        Return 0
    End Function

    Private Function ReadCriterion(criterion As UInt32) As String
        Select Case criterion
            Case VLS_LOCK_UUID
                Return If(File.Exists("/etc/machine-id"), File.ReadAllText("/etc/machine-id").Trim(), "")
            Case VLS_LOCK_CPU_INFO
                ' The first processor's identity; its clock speed changes, so it is left out.
                If Not File.Exists("/proc/cpuinfo") Then Return ""
                Dim stable As String() = {"vendor_id", "cpu family", "model", "model name", "stepping"}
                Return String.Join(vbLf, File.ReadLines("/proc/cpuinfo").TakeWhile(Function(l) l.Trim() <> "").
                    Where(Function(l) stable.Contains(l.Split(":"c)(0).Trim())))
            Case VLS_LOCK_ETHERNET
                Return (From nic In Net.NetworkInformation.NetworkInterface.GetAllNetworkInterfaces()
                        Where nic.NetworkInterfaceType = Net.NetworkInformation.NetworkInterfaceType.Ethernet
                        Let mac = nic.GetPhysicalAddress().ToString()
                        Where mac.Trim("0"c) <> ""
                        Order By nic.Name
                        Select mac).FirstOrDefault()
            Case VLS_LOCK_HOSTNAME
                Return Environment.MachineName
            Case Else
                Dim key As String = Environment.GetEnvironmentVariable("LICENSEREQUEST_USB_KEY")
                If String.IsNullOrEmpty(key) Then
                    Throw New RMSException.RMSLicenseCoreException("No USB key is attached.")
                End If
                Return key
        End Select
    End Function
End Class

Namespace Structs
    Public Class VLSmachineID
        Public ip_addr As String
        Friend values As New Collections.Generic.Dictionary(Of UInt32, String)
    End Class
End Namespace

Namespace RMSException
    Public Class RMSLicenseCoreException
        Inherits Exception

        Public Sub New(message As String)
            MyBase.New(message)
        End Sub

        Public Function getErrorMessage() As String
            Return Message
        End Function
    End Class
End Namespace
