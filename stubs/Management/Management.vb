' Stand-in for WMI's System.Management, for the one query the program makes:
' Win32_NetworkAdapterConfiguration WHERE MACAddress is not null. Mono's System.Management throws
' NotImplementedException, so this answers it from this machine's network interfaces
' (System.Net.NetworkInformation): MacAddress as WMI writes it (upper-case hex pairs with colons), and
' DNSHostName, the host name, for an adapter that is up.

Public Class ManagementObjectSearcher
    Private ReadOnly query As String

    Public Sub New(ByVal queryString As String)
        query = queryString
    End Sub

    Public Function [Get]() As ManagementObjectCollection
        If query.IndexOf("FROM Win32_NetworkAdapterConfiguration WHERE MACAddress is not null", StringComparison.OrdinalIgnoreCase) < 0 Then
            Throw New NotSupportedException("The WMI stand-in answers only the network adapter query: " & query)
        End If
        Dim adapters As New List(Of ManagementObject)
        For Each adapter As NetworkInterface In NetworkInterface.GetAllNetworkInterfaces()
            Dim bytes As Byte() = adapter.GetPhysicalAddress().GetAddressBytes()
            If bytes.Length = 0 Then Continue For
            Dim properties As New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase)
            properties("MacAddress") = BitConverter.ToString(bytes).Replace("-", ":")
            properties("DNSHostName") = If(adapter.OperationalStatus = OperationalStatus.Up, Net.Dns.GetHostName(), Nothing)
            adapters.Add(New ManagementObject(properties))
        Next
        Return New ManagementObjectCollection(adapters)
    End Function
End Class

Public Class ManagementObjectCollection
    Implements IEnumerable

    Private ReadOnly objects As List(Of ManagementObject)

    Friend Sub New(ByVal objects As List(Of ManagementObject))
        Me.objects = objects
    End Sub

    Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
        Return objects.GetEnumerator()
    End Function
End Class

Public Class ManagementObject
    Private ReadOnly properties As Dictionary(Of String, Object)

    Friend Sub New(ByVal properties As Dictionary(Of String, Object))
        Me.properties = properties
    End Sub

    Default Public ReadOnly Property Item(ByVal propertyName As String) As Object
        Get
            Return properties(propertyName)
        End Get
    End Property
End Class
