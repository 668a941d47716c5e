' Stand-in for WMI (System.Management throws NotImplementedException under Mono):
' Win32_NetworkAdapterConfiguration from the machine's real network interfaces.
Imports System.Net.NetworkInformation

Namespace System.Management
    Public Class ManagementClass
        Private ReadOnly m_path As String
        Public Sub New(ByVal path As String)
            m_path = path
        End Sub

        Public Function GetInstances() As ManagementObjectCollection
            Dim items As New List(Of ManagementObject)
            ' Any class other than Win32_NetworkAdapterConfiguration gives an empty collection in
            ' this stub, unlike WMI, which returns that class's instances.
            If m_path = "Win32_NetworkAdapterConfiguration" Then
                For Each nic As NetworkInterface In NetworkInterface.GetAllNetworkInterfaces()
                    Dim mac As String = String.Join(":", Array.ConvertAll(nic.GetPhysicalAddress().GetAddressBytes(), Function(b) b.ToString("X2")))
                    Dim mo As New ManagementObject
                    mo.Properties("IPEnabled") = nic.OperationalStatus = OperationalStatus.Up AndAlso nic.GetIPProperties().UnicastAddresses.Count > 0 AndAlso mac <> ""
                    mo.Properties("MacAddress") = mac
                    mo.Properties("Description") = nic.Description
                    items.Add(mo)
                Next
            End If
            Return New ManagementObjectCollection(items)
        End Function
    End Class

    Public Class ManagementObject
        Friend ReadOnly Properties As New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase)
        Default Public ReadOnly Property Item(ByVal name As String) As Object
            Get
                ' A property that was never set gives Nothing here, unlike WMI, which throws a
                ' ManagementException (not found).
                Dim v As Object = Nothing
                Properties.TryGetValue(name, v)
                Return v
            End Get
        End Property
    End Class

    Public Class ManagementObjectCollection
        Implements IEnumerable
        Private ReadOnly m_items As List(Of ManagementObject)
        Friend Sub New(ByVal items As List(Of ManagementObject))
            m_items = items
        End Sub
        Public ReadOnly Property Count As Integer
            Get
                Return m_items.Count
            End Get
        End Property
        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return m_items.GetEnumerator()
        End Function
    End Class
End Namespace
