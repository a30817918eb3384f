Imports System.Text.RegularExpressions
Imports Microsoft.Win32

''' <summary>
''' Drives the form's buttons and the tray menu, then reads either the show config text that lands
''' in TextBox_Output or the Tcpip key of the selected connection. Several tests first write a
''' static state into that key, so only the job under test can turn it back.
''' </summary>
Public Class NetshTests
    Inherits TestWindows

    Private Shared Sub AssertShows(ByVal output As String, ByVal label As String, ByVal value As String)
        Assert.Matches(New Regex(Regex.Escape(label) & " +" & Regex.Escape(value) & "\r?$", RegexOptions.Multiline), output)
    End Sub

    <Fact>
    Public Sub JobsAskForAConnectionAndAProfileFirst()
        Dim form = StartForm()

        form.Button_Info.PerformClick()
        Assert.Equal("Please select a network connection.", form.TextBox_Output.Text)
        form.Button_DHCP.PerformClick()
        Assert.Equal("Please select a network connection.", form.TextBox_Output.Text)
        form.ListBox_Networks.SelectedIndex = 0
        ' LoadProfile is called directly, with a connection selected but no profile, to reach the
        ' second message.
        form.LoadProfile()
        Assert.Equal("Please select a network connection and profile.", form.TextBox_Output.Text)
    End Sub

    <Fact>
    Public Sub GetConnectionInfoShowsTheSelectedConnection()
        Dim form = StartForm()
        form.ListBox_Networks.SelectedIndex = 0

        form.Button_Info.PerformClick()

        Assert.Contains("Configuration for interface """ & form.ListBox_Networks.Text & """", form.TextBox_Output.Text)
        Assert.Equal(1, Regex.Matches(form.TextBox_Output.Text, "Configuration for interface").Count)
    End Sub

    <Fact>
    Public Sub ViewIPConfigShowsEveryConnection()
        Dim form = StartForm()

        form.Button_IPConfig.PerformClick()

        For Each connectionName As String In form.ListBox_Networks.Items
            Assert.Contains("Configuration for interface """ & connectionName & """", form.TextBox_Output.Text)
        Next
    End Sub

    <Fact>
    Public Sub LoadProfileAndMetricsSetsTheStaticProfile()
        WriteProfile("xns_office.txt", "10.1.0.5", "255.255.0.0", "10.1.0.1", "10.1.0.53")
        Dim form = StartForm()
        form.ListBox_Networks.SelectedIndex = 0
        form.ListBox_Profiles.SelectedItem = "xns_office.txt"
        form.ComboBox_InterfaceMetric.Text = "20"
        form.ComboBox_GatewayMetric.Text = "10"

        form.Button_LoadProfile.PerformClick()

        Dim output As String = form.TextBox_Output.Text
        AssertShows(output, "DHCP enabled:", "No")
        AssertShows(output, "IP Address:", "10.1.0.5")
        AssertShows(output, "Subnet Prefix:", "10.1.0.0/16 (mask 255.255.0.0)")
        AssertShows(output, "Default Gateway:", "10.1.0.1")
        AssertShows(output, "Gateway Metric:", "10")
        AssertShows(output, "InterfaceMetric:", "20")
        AssertShows(output, "Statically Configured DNS Servers:", "10.1.0.53")
    End Sub

    <Fact>
    Public Sub SetToDhcpTurnsDhcpOnAndTheMetricBackToZero()
        Dim form = StartForm()
        form.ListBox_Networks.SelectedIndex = 0
        ' Static settings are written first, so the DHCP job must undo each one; the NameServer
        ' must be cleared for the DHCP DNS label to appear.
        Using settings = SelectedInterfaceKey(form)
            settings.SetValue("EnableDHCP", 0, RegistryValueKind.DWord)
            settings.SetValue("InterfaceMetric", 20, RegistryValueKind.DWord)
            settings.SetValue("NameServer", "10.1.0.53")
        End Using

        form.Button_DHCP.PerformClick()

        AssertShows(form.TextBox_Output.Text, "DHCP enabled:", "Yes")
        AssertShows(form.TextBox_Output.Text, "InterfaceMetric:", "0")
        Assert.Contains("DNS servers configured through DHCP:", form.TextBox_Output.Text)
    End Sub

    <Fact>
    Public Sub TraySetToDhcpSwitchesItsConnection()
        Dim form = StartForm()
        Dim index As Integer = form.ListBox_Networks.Items.Count - 1
        form.ListBox_Networks.SelectedIndex = index
        Using settings = SelectedInterfaceKey(form)
            settings.SetValue("EnableDHCP", 0, RegistryValueKind.DWord)
        End Using

        ' Tray entries follow the list order, so the entry at the last list index belongs to the
        ' selected connection, and its first item is Set to DHCP.
        DirectCast(Tray.ContextMenuStrip1.Items(index), ToolStripMenuItem).DropDownItems(0).PerformClick()

        Using settings = SelectedInterfaceKey(form)
            Assert.Equal(1, settings.GetValue("EnableDHCP"))
        End Using
    End Sub

    <Fact>
    Public Sub BeforeVistaTheMetricGoesToTheSelectedConnectionsKeyOnly()
        ' The registry is shared by the whole run, so the build number is put back to 7601 in
        ' Finally, or a failure would leave later tests on build 2600.
        Using version = Registry.LocalMachine.CreateSubKey("Software\Microsoft\Windows NT\CurrentVersion")
            version.SetValue("CurrentBuildNumber", "2600")
        End Using
        Try
            Dim form = StartForm()
            form.ListBox_Networks.SelectedIndex = 0
            form.ComboBox_InterfaceMetric.Text = "30"

            form.Button_LoadProfile.PerformClick()

            AssertShows(form.TextBox_Output.Text, "InterfaceMetric:", "30")
            ' The second load, with 40, comes after the reread; the first connection's key must
            ' still hold 30 when it is selected again.
            form.Button_ReReadNetworks.PerformClick()
            form.ComboBox_InterfaceMetric.Text = "40"
            form.Button_LoadProfile.PerformClick()
            form.ListBox_Networks.SelectedIndex = 0
            Using settings = SelectedInterfaceKey(form)
                Assert.Equal(30, settings.GetValue("InterfaceMetric"))
            End Using
        Finally
            Using version = Registry.LocalMachine.CreateSubKey("Software\Microsoft\Windows NT\CurrentVersion")
                version.SetValue("CurrentBuildNumber", "7601")
            End Using
        End Try
    End Sub
End Class
