' Stand-in for the WMI classes of System.Management, which Mono does not implement: only the
' members LanvaVik calls. The query Win32_NetworkAdapter is answered from this machine's
' adapters. Like Windows, the stand-in keeps each adapter's registry keys (the Connection key
' with its Name, the Tcpip interface key, the GUID that joins them, made once and kept) and the
' build number that OS_Check reads.
Imports System.Collections.ObjectModel
Imports System.Net.NetworkInformation
Imports Microsoft.Win32

Namespace System.Management

    Public Class ManagementObjectSearcher
        Private ReadOnly queryText As String

        Public Sub New(ByVal scope As String, ByVal queryString As String)
            queryText = queryString
        End Sub

        Public Function [Get]() As ManagementObjectCollection
            If queryText.IndexOf("Win32_NetworkAdapter", StringComparison.OrdinalIgnoreCase) < 0 Then
                Throw New NotSupportedException("The stand-in answers only Win32_NetworkAdapter: " & queryText)
            End If
            StandInRegistry.KeepBuildNumber()
            Dim adapters As New List(Of ManagementObject)
            For Each nic As NetworkInterface In NetworkInterface.GetAllNetworkInterfaces()
                StandInRegistry.KeepConnection(nic.Name)
                Dim adapter As New ManagementObject
                adapter.Properties("NetConnectionID") = nic.Name
                adapter.Properties("ProductName") = nic.Description
                adapters.Add(adapter)
            Next
            Return New ManagementObjectCollection(adapters)
        End Function
    End Class

    Public Class ManagementObjectCollection
        Inherits ReadOnlyCollection(Of ManagementObject)

        Friend Sub New(ByVal objects As IList(Of ManagementObject))
            MyBase.New(objects)
        End Sub
    End Class

    Public Class ManagementObject
        Friend ReadOnly Properties As New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase)

        Default Public ReadOnly Property Item(ByVal propertyName As String) As Object
            Get
                Dim value As Object = Nothing
                Properties.TryGetValue(propertyName, value)
                Return value
            End Get
        End Property
    End Class

    Friend Module StandInRegistry
        Private Const NetworkClassKey As String = "System\CurrentControlSet\Control\Network\{4D36E972-E325-11CE-BFC1-08002BE10318}"
        Private Const InterfacesKey As String = "System\CurrentControlSet\Services\Tcpip\Parameters\Interfaces"

        ' 7601 sets the metric through netsh; a user may set another build, such as 2600 or 6000.
        Public Sub KeepBuildNumber()
            Using version As RegistryKey = Registry.LocalMachine.CreateSubKey("Software\Microsoft\Windows NT\CurrentVersion")
                If version.GetValue("CurrentBuildNumber") Is Nothing Then version.SetValue("CurrentBuildNumber", "7601")
            End Using
        End Sub

        Public Sub KeepConnection(ByVal connectionName As String)
            Using networkClass As RegistryKey = Registry.LocalMachine.CreateSubKey(NetworkClassKey)
                For Each adapterGuid As String In networkClass.GetSubKeyNames()
                    Using connection As RegistryKey = networkClass.OpenSubKey(adapterGuid & "\Connection")
                        If connection IsNot Nothing AndAlso connectionName.Equals(connection.GetValue("Name")) Then Return
                    End Using
                Next
                Dim newGuid As String = Guid.NewGuid().ToString("B").ToUpperInvariant()
                Using connection As RegistryKey = networkClass.CreateSubKey(newGuid & "\Connection")
                    connection.SetValue("Name", connectionName)
                End Using
                Using tcpip As RegistryKey = Registry.LocalMachine.CreateSubKey(InterfacesKey & "\" & newGuid)
                    tcpip.SetValue("EnableDHCP", 1, RegistryValueKind.DWord)
                End Using
            End Using
        End Sub
    End Module

End Namespace
