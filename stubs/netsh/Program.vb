' Stand-in for Windows' netsh: only the "interface ip" commands that LanvaVik sends. Each
' connection is found by the Name of its Connection key, and its settings are kept in its
' Tcpip\Parameters\Interfaces\{GUID} key, as Windows keeps them. An unknown name, a malformed
' address or metric, or any other command is refused with exit code 1, and nothing is changed.
Imports System.Globalization
Imports System.Net.NetworkInformation
Imports System.Net.Sockets
Imports Microsoft.Win32

''' <summary>
''' Main passes the arguments to Run and turns a RefusedException into its message on the console
''' and exit code 1, so Run and its helpers can refuse from any depth. Run picks a command by its
''' first four words and a form of it by the count of the remaining arguments. Each change then goes
''' through OpenInterface, which looks the name up in Connections and opens the Tcpip key named by
''' that GUID.
''' </summary>
Module Program
    Private Const NetworkClassKey As String = "System\CurrentControlSet\Control\Network\{4D36E972-E325-11CE-BFC1-08002BE10318}"
    Private Const InterfacesKey As String = "System\CurrentControlSet\Services\Tcpip\Parameters\Interfaces\"

    Private Class RefusedException
        Inherits Exception
        Public Sub New(ByVal message As String)
            MyBase.New(message)
        End Sub
    End Class

    Function Main(ByVal args As String()) As Integer
        Try
            Run(args)
            Return 0
        Catch ex As RefusedException
            Console.WriteLine(ex.Message)
            Return 1
        End Try
    End Function

    Private Sub Run(ByVal args As String())
        ' Only these four words, spelled out in full, pick a command; real netsh also takes
        ' shortened words such as "int" for "interface", which this stub refuses.
        Dim command As String = String.Join(" ", args.Take(4)).ToLowerInvariant()
        Dim rest As String() = args.Skip(4).ToArray()
        Select Case command
            Case "interface ip show config"
                If rest.Length = 0 Then
                    For Each connectionName As String In Connections().Keys
                        ShowConfig(connectionName)
                    Next
                    Return
                ElseIf rest.Length = 1 Then
                    ShowConfig(NameArgument(rest(0)))
                    Return
                End If
            Case "interface ip set address"
                If rest.Length = 2 AndAlso IsSourceDhcp(rest(1)) Then
                    Using settings As RegistryKey = OpenInterface(NameArgument(rest(0)))
                        settings.SetValue("EnableDHCP", 1, RegistryValueKind.DWord)
                        For Each valueName As String In {"IPAddress", "SubnetMask", "DefaultGateway", "DefaultGatewayMetric"}
                            settings.DeleteValue(valueName, False)
                        Next
                    End Using
                    Return
                ElseIf rest.Length = 6 AndAlso IsStatic(rest(1)) Then
                    Dim connectionName As String = NameArgument(rest(0))
                    CheckAddress(rest(2))
                    CheckAddress(rest(3))
                    CheckAddress(rest(4))
                    CheckMetric(rest(5))
                    ' Only these registry values change; unlike real netsh, the adapter's live
                    ' addresses stay as they were, and ShowConfig reads the live ones only while
                    ' DHCP is on.
                    Using settings As RegistryKey = OpenInterface(connectionName)
                        settings.SetValue("EnableDHCP", 0, RegistryValueKind.DWord)
                        settings.SetValue("IPAddress", {rest(2)}, RegistryValueKind.MultiString)
                        settings.SetValue("SubnetMask", {rest(3)}, RegistryValueKind.MultiString)
                        settings.SetValue("DefaultGateway", {rest(4)}, RegistryValueKind.MultiString)
                        settings.SetValue("DefaultGatewayMetric", {rest(5)}, RegistryValueKind.MultiString)
                    End Using
                    Return
                End If
            Case "interface ip set dns"
                If rest.Length = 2 AndAlso IsSourceDhcp(rest(1)) Then
                    SetNameServer(NameArgument(rest(0)), "")
                    Return
                ElseIf rest.Length = 3 AndAlso IsStatic(rest(1)) Then
                    Dim connectionName As String = NameArgument(rest(0))
                    CheckAddress(rest(2))
                    SetNameServer(connectionName, rest(2))
                    Return
                End If
            Case "interface ip set interface"
                If rest.Length = 2 AndAlso rest(1).StartsWith("metric=", StringComparison.OrdinalIgnoreCase) Then
                    Dim metric As String = rest(1).Substring("metric=".Length)
                    CheckMetric(metric)
                    Using settings As RegistryKey = OpenInterface(rest(0))
                        settings.SetValue("InterfaceMetric", Integer.Parse(metric, CultureInfo.InvariantCulture), RegistryValueKind.DWord)
                    End Using
                    Return
                End If
        End Select
        Throw New RefusedException("The following command was not found: " & String.Join(" ", args) & ".")
    End Sub

    Private Function IsSourceDhcp(ByVal argument As String) As Boolean
        Return argument.Equals("source=dhcp", StringComparison.OrdinalIgnoreCase)
    End Function

    Private Function IsStatic(ByVal argument As String) As Boolean
        Return argument.Equals("static", StringComparison.OrdinalIgnoreCase)
    End Function

    Private Function NameArgument(ByVal argument As String) As String
        ' Real netsh also takes the name as a plain argument without the "name=" tag; this stub
        ' refuses that form.
        If Not argument.StartsWith("name=", StringComparison.OrdinalIgnoreCase) Then
            Throw New RefusedException("The interface name is missing: " & argument & ".")
        End If
        Return argument.Substring("name=".Length)
    End Function

    Private Sub CheckAddress(ByVal address As String)
        Dim parts As String() = address.Split("."c)
        Dim part As Byte
        If parts.Length <> 4 OrElse Not parts.All(Function(p) Byte.TryParse(p, NumberStyles.None, CultureInfo.InvariantCulture, part)) Then
            Throw New RefusedException("Invalid address parameter (" & address & "). It should be a valid IPv4 address.")
        End If
    End Sub

    Private Sub CheckMetric(ByVal metric As String)
        Dim value As Integer
        If Not Integer.TryParse(metric, NumberStyles.None, CultureInfo.InvariantCulture, value) Then
            Throw New RefusedException("Invalid metric parameter (" & metric & "). It should be a whole number.")
        End If
    End Sub

    Private Sub SetNameServer(ByVal connectionName As String, ByVal nameServer As String)
        Using settings As RegistryKey = OpenInterface(connectionName)
            settings.SetValue("NameServer", nameServer, RegistryValueKind.String)
        End Using
    End Sub

    ' The connection names with their adapter GUIDs, from the Connection keys.
    Private Function Connections() As Dictionary(Of String, String)
        Dim found As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
        Using networkClass As RegistryKey = Registry.LocalMachine.OpenSubKey(NetworkClassKey)
            If networkClass Is Nothing Then Return found
            For Each adapterGuid As String In networkClass.GetSubKeyNames()
                Using connection As RegistryKey = networkClass.OpenSubKey(adapterGuid & "\Connection")
                    If connection IsNot Nothing AndAlso connection.GetValue("Name") IsNot Nothing Then
                        found(connection.GetValue("Name").ToString()) = adapterGuid
                    End If
                End Using
            Next
        End Using
        Return found
    End Function

    Private Function OpenInterface(ByVal connectionName As String) As RegistryKey
        Dim adapterGuid As String = Nothing
        If Not Connections().TryGetValue(connectionName, adapterGuid) Then
            Throw New RefusedException("The interface """ & connectionName & """ was not found.")
        End If
        Return Registry.LocalMachine.CreateSubKey(InterfacesKey & adapterGuid)
    End Function

    Private Function FirstValue(ByVal settings As RegistryKey, ByVal valueName As String) As String
        Dim value As Object = settings.GetValue(valueName)
        If TypeOf value Is String() Then value = DirectCast(value, String()).FirstOrDefault()
        If value Is Nothing Then Return ""
        Return value.ToString()
    End Function

    Private Sub ShowConfig(ByVal connectionName As String)
        Using settings As RegistryKey = OpenInterface(connectionName)
            Dim dhcp As Boolean = Not 0.Equals(settings.GetValue("EnableDHCP", 1))
            Dim address As String = FirstValue(settings, "IPAddress")
            Dim mask As String = FirstValue(settings, "SubnetMask")
            Dim gateway As String = FirstValue(settings, "DefaultGateway")
            Dim gatewayMetric As String = FirstValue(settings, "DefaultGatewayMetric")
            Dim nameServer As String = FirstValue(settings, "NameServer")
            Dim adapter As NetworkInterface = NetworkInterface.GetAllNetworkInterfaces().FirstOrDefault(Function(n) n.Name = connectionName)
            Dim dhcpServers As New List(Of String)
            If dhcp Then
                address = ""
                gateway = ""
                gatewayMetric = "0"
                If adapter IsNot Nothing Then
                    Dim properties As IPInterfaceProperties = adapter.GetIPProperties()
                    Dim current As UnicastIPAddressInformation = properties.UnicastAddresses.FirstOrDefault(Function(u) u.Address.AddressFamily = AddressFamily.InterNetwork)
                    If current IsNot Nothing Then
                        address = current.Address.ToString()
                        mask = current.IPv4Mask.ToString()
                    End If
                    gateway = String.Join(" ", properties.GatewayAddresses.Where(Function(g) g.Address.AddressFamily = AddressFamily.InterNetwork).Select(Function(g) g.Address.ToString()))
                    dhcpServers.AddRange(properties.DnsAddresses.Where(Function(d) d.AddressFamily = AddressFamily.InterNetwork).Select(Function(d) d.ToString()))
                End If
            End If

            Console.WriteLine()
            Console.WriteLine("Configuration for interface """ & connectionName & """")
            Line("DHCP enabled:", If(dhcp, "Yes", "No"))
            If address <> "" Then
                Line("IP Address:", address)
                Line("Subnet Prefix:", SubnetPrefix(address, mask))
            End If
            If gateway <> "" Then
                Line("Default Gateway:", gateway)
                Line("Gateway Metric:", gatewayMetric)
            End If
            Line("InterfaceMetric:", settings.GetValue("InterfaceMetric", 0).ToString())
            If nameServer <> "" Then
                Line("Statically Configured DNS Servers:", nameServer)
            Else
                Line("DNS servers configured through DHCP:", If(dhcpServers.Count > 0, String.Join(" ", dhcpServers), "None"))
            End If
        End Using
    End Sub

    Private Sub Line(ByVal label As String, ByVal value As String)
        Console.WriteLine("    " & label.PadRight(38) & value)
    End Sub

    ' netsh's "192.168.1.0/24 (mask 255.255.255.0)".
    Private Function SubnetPrefix(ByVal address As String, ByVal mask As String) As String
        Dim addressBytes As Byte() = Net.IPAddress.Parse(address).GetAddressBytes()
        Dim maskBytes As Byte() = Net.IPAddress.Parse(mask).GetAddressBytes()
        Dim network(3) As Byte
        Dim prefixLength As Integer = 0
        For i As Integer = 0 To 3
            network(i) = addressBytes(i) And maskBytes(i)
            prefixLength += Convert.ToString(maskBytes(i), 2).Count(Function(c) c = "1"c)
        Next
        Return New Net.IPAddress(network).ToString() & "/" & prefixLength & " (mask " & mask & ")"
    End Function
End Module
