' Lets the user pick a network connection and switch it between DHCP and a static address by
' running netsh and ipconfig and by reading and writing machine registry keys. ReadWMINetwork
' fills two parallel list boxes, with connection names and device names at the same index, and
' builds matching tray menu items. Selecting a connection triggers ReadNetwork, which walks the
' network registry tree and stores the matching key ID in Label_NetID; SetInterfaceMetric needs
' that ID. Profile files matching xns_*.txt in the working directory fill the IP, subnet, gateway
' and DNS labels, and LoadProfile passes them to netsh. The button handlers that run commands or
' rescans bracket their work between ButtonsDisable and ButtonsEnable.
Imports Microsoft.Win32
Imports System.IO


Public Class LanvaVik

    ''' <summary>
    ''' Intercepts one message and parameter pair (Msg 274 with WParam 61536) and hides the form
    ''' instead of passing the message on, so the window stays alive but invisible. Every other
    ''' message falls through to MyBase.WndProc.
    ''' </summary>
    Protected Overrides Sub WndProc(ByRef m As System.Windows.Forms.Message)
        Try
            If m.Msg = 274 And m.WParam.ToInt32 = 61536 Then
                Me.Visible = False
                Exit Sub
            End If
        Catch ex As Exception
        End Try
        MyBase.WndProc(m)
    End Sub

    ''' <summary>
    ''' Resets the labels and metric combos, fills the connection lists while the buttons are
    ''' disabled, and then lists the profile files from the working directory.
    ''' </summary>
    Private Sub LanvaVik_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Label_Version.Text = String.Format("Version: {0}", My.Application.Info.Version.ToString)
        Label_NetID.Text = ""
        Label_Device.Text = ""
        Label_WorkingDirectory.Text = GetWorkingDirectory()
        ComboBox_InterfaceMetric.Text = "0"
        ComboBox_GatewayMetric.Text = "0"

        ClearIPText()
        Label_Info_IP.Visible = True
        Label_Info_Subnet.Visible = True
        Label_Info_Gateway.Visible = True
        Label_Info_DNS1.Visible = True

        ButtonsDisable()
        ReadWMINetwork()
        ButtonsEnable()
        ReadFiles()
    End Sub

    ''' <summary>
    ''' ButtonsDisable and ButtonsEnable must name the same eight buttons, or a button left out of
    ''' one stays disabled after a command. The result is always Nothing, and callers ignore it.
    ''' </summary>
    Public Function ButtonsDisable()
        Button_ReReadNetworks.Enabled = False
        Button_Info.Enabled = False
        Button_LoadProfile.Enabled = False
        Button_IPConfig.Enabled = False
        Button_DHCP.Enabled = False
        Button_InterfaceMetric.Enabled = False
        Button_EditFile.Enabled = False
        Button_ScanFiles.Enabled = False
        Return Nothing
    End Function

    Public Function ButtonsEnable()
        Button_ReReadNetworks.Enabled = True
        Button_Info.Enabled = True
        Button_LoadProfile.Enabled = True
        Button_IPConfig.Enabled = True
        Button_DHCP.Enabled = True
        Button_InterfaceMetric.Enabled = True
        Button_EditFile.Enabled = True
        Button_ScanFiles.Enabled = True
        Return Nothing
    End Function

    ''' <summary>
    ''' Reads CurrentBuildNumber from the machine's CurrentVersion key, and the implicit assignment
    ''' converts the value to Integer. On failure it shows a message and calls Application.Exit,
    ''' then still returns the 0 it started with. Callers comparing against 6000 therefore take
    ''' their lower branch.
    ''' </summary>
    Public Function OS_Check()
        Dim OSBuild As Integer = 0
        Dim regKey As Microsoft.Win32.RegistryKey
        Try
            regKey = Registry.LocalMachine.OpenSubKey("Software\Microsoft\Windows NT\CurrentVersion")
            OSBuild = regKey.GetValue("CurrentBuildNumber")
        Catch ex As Exception
            MessageBox.Show("Unable to read the Windows NT Build Number!", "LanreRio NetSet", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Application.Exit()
        End Try
        Return OSBuild
    End Function

    ''' <summary>
    ''' The trailing backslash lets LoadFile and Button_Edit_Click append a bare file name from
    ''' ListBox_Profiles directly.
    ''' </summary>
    Public Function GetWorkingDirectory()
        Return Environ("AppData") & "\LanreRio Software\LanreRio NetSet\"
    End Function

    ''' <summary>
    ''' Only the side effect on Label_NetID is used; the text listing that GetMyStrings returns is
    ''' thrown away.
    ''' </summary>
    Private Function ReadNetwork()
        Dim BaseKey As String = "System\CurrentControlSet\Control\Network"
        ' A connection whose key is not found leaves no ID, so no metric goes to the previous one.
        Label_NetID.Text = ""
        GetMyStrings(BaseKey)
        Return Nothing
    End Function

    ''' <summary>
    ''' Also resets both metric combos to "0". Any caller that later runs SetInterfaceMetric
    ''' therefore applies metric 0.
    ''' </summary>
    Private Function ClearIPText()
        ComboBox_GatewayMetric.Text = "0"
        ComboBox_InterfaceMetric.Text = "0"
        Label_Info_IP.Text = ""
        Label_Info_Subnet.Text = ""
        Label_Info_Gateway.Text = ""
        Label_Info_DNS1.Text = ""
        Return Nothing
    End Function

    Private Sub Button_ReReadNetworks_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_ReReadNetworks.Click
        ButtonsDisable()
        ReadWMINetwork()
        ButtonsEnable()
    End Sub

    ''' <summary>
    ''' Recursively collects every subkey path below keyLocation, together with each key's value
    ''' names from GetMyKeys, as newline-separated text. While walking, each subkey that passes the
    ''' Connection filter is opened and its Name value is read. When that name equals the selected
    ''' connection, an ID cut from the key path goes into Label_NetID. The walk continues after a
    ''' match, so a later matching key would overwrite the label.
    ''' </summary>
    Private Function GetMyStrings(ByVal keyLocation As String) As String
        Dim allStrings As String = keyLocation & vbNewLine
        Dim myString As String = ""
        Dim subKeys As String()
        Dim MyIndex As Integer
        Dim connKey As RegistryKey
        Dim rootKey As RegistryKey = Registry.LocalMachine.OpenSubKey(keyLocation)
        ' Subkey names are copied into an array before the key is closed, so the loop and the
        ' recursion work from that array.
        subKeys = rootKey.GetSubKeyNames()
        rootKey.Close()
        allStrings = allStrings & GetMyKeys(keyLocation)
        For MyIndex = 0 To subKeys.Length - 1 'loop through each subkey within BaseKey
            myString = keyLocation & "\" & subKeys(MyIndex)

            ' Matches subkey paths containing "Connection" but skips "Connections" and
            ' "SharedAccessConnection", so only per-connection keys are opened and compared by
            ' name. Registry names ignore case, so these tests do too.
            If myString.IndexOf("Connection", StringComparison.OrdinalIgnoreCase) >= 0 And (Not myString.IndexOf("Connections", StringComparison.OrdinalIgnoreCase) >= 0) And (Not myString.IndexOf("SharedAccessConnection", StringComparison.OrdinalIgnoreCase) >= 0) Then
                connKey = Nothing

                Try
                    ' A missing key gives Nothing here without an exception. The name read below
                    ' then fails and shows message (20) instead.
                    connKey = Registry.LocalMachine.OpenSubKey(myString)
                Catch ex As Exception
                    MessageBox.Show("Cannot open connection key! (10)")
                End Try

                Dim strNetConnName As String = Nothing

                Try
                    strNetConnName = connKey.GetValue("Name").ToString
                Catch ex As Exception
                    MessageBox.Show("Cannot get connection name! (20)")
                End Try

                ' ListBox_Networks holds NetConnectionID strings from WMI, so the registry Name
                ' value must be the same text for a match.
                If strNetConnName = ListBox_Networks.SelectedItem Then
                    Try
                        ' connKey.ToString gives the full path beginning with HKEY_LOCAL_MACHINE.
                        ' Remove(0, 99) drops the first 99 characters, and Remove(38, 11) then
                        ' keeps the next 38 and cuts 11 more. For a 148-character path, 49
                        ' characters remain after the first step and 38 after the second. A path
                        ' shorter than 99 characters throws and shows the error message.
                        Dim keyName As String = connKey.ToString
                        keyName = keyName.Remove(0, 99)
                        keyName = keyName.Remove(38, 11)
                        Label_NetID.Text = keyName
                    Catch ex As Exception
                        MessageBox.Show("Error reading ID")
                    End Try
                End If
                Try
                    ' Runs on both the match and no-match paths; the empty Catch absorbs the
                    ' failure when connKey is Nothing.
                    connKey.Close()
                Catch ex As Exception

                End Try
            End If


            ' Each path is written before its descendants, so the text lists parents ahead of
            ' children.
            allStrings = allStrings & myString & vbNewLine 'write out all same-level subkey names

            'network regkey DIGs deeper using recursive call to itself 
            Dim subKey As RegistryKey = Registry.LocalMachine.OpenSubKey(myString)
            Dim subKeyCount As Integer = subKey.SubKeyCount
            subKey.Close()
            ' Recursion happens only for subkeys that have children of their own.
            If subKeyCount > 0 Then
                allStrings = allStrings & GetMyStrings(myString)
            End If
        Next
        Return allStrings 'Return all the subkey names found within 
    End Function

    ''' <summary>
    ''' Handles each tray menu's Set to DHCP entry. OwnerItem is the connection item added by
    ''' ReadWMINetwork, and its text is the connection name passed to SetDHCP.
    ''' </summary>
    Private Sub ToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs)
        Dim menuItem As ToolStripMenuItem = TryCast(sender, ToolStripMenuItem)

        If Not menuItem Is Nothing Then
            SetDHCP(menuItem.OwnerItem.Text)
        End If
    End Sub

    ''' <summary>
    ''' Returns only value names, not data, one per line with a trailing newline. A key with no
    ''' values yields an empty string, because the loop from 0 to -1 never runs.
    ''' </summary>
    Private Function GetMyKeys(ByVal keyLocation As String) As String
        Dim myKeys As String = ""
        Dim subKeys As String()
        Dim MyIndex As Integer

        'open current key 
        Dim baseKey As RegistryKey = Nothing
        Try
            baseKey = Registry.LocalMachine.OpenSubKey(keyLocation)
        Catch ex As Exception
            MessageBox.Show("Cannot read " & keyLocation & "!")
        End Try


        'get value names in current key
        subKeys = Nothing
        Try
            subKeys = baseKey.GetValueNames
        Catch ex As Exception
            MessageBox.Show("Cannot read key names! (01)")
        End Try

        For MyIndex = 0 To subKeys.Length - 1 'loop thru each value within key
            myKeys = myKeys & subKeys(MyIndex) & vbNewLine 'write out value names
        Next

        'close current key
        Try
            baseKey.Close()
        Catch ex As Exception

        End Try

        Return myKeys 'Return all the value names found within  current key 
    End Function

    Private Sub Button_Info_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Info.Click
        ButtonsDisable()
        GetConnectionInfo()
        ButtonsEnable()
    End Sub

    ''' <summary>
    ''' Runs netsh interface ip show config for the selected connection and shows its standard
    ''' output. ReadToEnd runs before WaitForExit, so the child cannot stall on a full output pipe
    ''' while the form waits.
    ''' </summary>
    Private Function GetConnectionInfo()
        If ListBox_Networks.Text <> "" Then
            TextBox_Output.Clear()
            Dim SysPath As String = Environ("SystemRoot")

            Dim WorkDir As String
            Dim Filename As String
            Dim Arguments As String
            Dim Output As String

            WorkDir = SysPath & "\System32"
            Filename = "netsh.exe"
            ' Quotes are stripped so the name cannot close the quoted argument early. For a
            ' connection named LAN, the arguments become: interface ip show config name="LAN".
            Arguments = "interface ip show config" & " name=""" & Replace(ListBox_Networks.Text, """", "") & """"

            Dim p As New Process
            p.StartInfo.FileName = Filename
            p.StartInfo.WorkingDirectory = WorkDir
            p.StartInfo.Arguments = Arguments
            p.StartInfo.UseShellExecute = False
            p.StartInfo.RedirectStandardOutput = True
            p.StartInfo.CreateNoWindow = True
            p.Start()
            Output = p.StandardOutput.ReadToEnd
            p.WaitForExit()
            p.Dispose()
            TextBox_Output.Text = Output
        Else
            TextBox_Output.Clear()
            TextBox_Output.Text = "Please select a network connection."
        End If

        Return Nothing
    End Function

    ''' <summary>
    ''' Runs ipconfig with no arguments and shows its output; unlike the other commands, it needs no
    ''' selected connection.
    ''' </summary>
    Private Sub Button_IPConfig_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_IPConfig.Click
        ButtonsDisable()
        TextBox_Output.Clear()

        Dim SysPath As String = Environ("SystemRoot")

        Dim WorkDir As String
        Dim Filename As String
        Dim Arguments As String
        Dim Output As String

        WorkDir = SysPath & "\System32"
        Filename = "ipconfig"
        Arguments = ""

        Dim p As New Process
        p.StartInfo.FileName = Filename
        p.StartInfo.WorkingDirectory = WorkDir
        p.StartInfo.Arguments = Arguments
        p.StartInfo.UseShellExecute = False
        p.StartInfo.RedirectStandardOutput = True
        p.StartInfo.CreateNoWindow = True
        p.Start()
        Output = p.StandardOutput.ReadToEnd
        p.WaitForExit()
        p.Dispose()
        TextBox_Output.Text = Output
        ButtonsEnable()
    End Sub

    Private Sub Button_DHCP_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_DHCP.Click
        ButtonsDisable()
        If ListBox_Networks.Text <> "" Then

            ' ClearIPText has already reset the metric combos to "0", so SetInterfaceMetric
            ' applies metric 0 before the address is switched to DHCP. GetConnectionInfo then
            ' shows the resulting configuration.
            ClearIPText()
            ReadFiles()
            SetInterfaceMetric()

            ComboBox_GatewayMetric.Text = "0"
            ComboBox_InterfaceMetric.Text = "0"

            SetDHCP(ListBox_Networks.Text)

            GetConnectionInfo()
        Else
            TextBox_Output.Clear()
            TextBox_Output.Text = "Please select a network connection."
        End If
        ButtonsEnable()
    End Sub

    ''' <summary>
    ''' Switches both the address and DNS of the named connection to DHCP with two netsh runs. Both
    ''' runs use one Process object, reused by changing Arguments and calling Start again. Only the
    ''' first run's output is read, and that text is not displayed. The function ends with a
    ''' one-second pause before returning to callers such as Button_DHCP_Click.
    ''' </summary>
    Public Function SetDHCP(ByVal connectionName As String)

        TextBox_Output.Clear()

        If connectionName <> "" Then
            connectionName = Replace(connectionName, """", "")

            ' Tests equality with 6000, while SetInterfaceMetric tests >= 6000. At exactly 6000,
            ' the same two commands are also started through Shell without waiting, before the
            ' Process runs.
            If OS_Check() = 6000 Then
                Dim IPProcessArguments As String = ""
                Dim DNSProcessArguments As String = ""
                IPProcessArguments = "netsh interface ip set address name=""" & connectionName & """ source=dhcp"
                DNSProcessArguments = "netsh interface ip set dns name=""" & connectionName & """ source=dhcp"
                Shell(IPProcessArguments, AppWinStyle.Hide)
                Shell(DNSProcessArguments, AppWinStyle.Hide)
            End If

            Dim WorkDir As String
            Dim Filename As String
            Dim IPArguments As String
            Dim DNSArguments As String
            Dim Output As String

            WorkDir = Environ("SystemRoot")

            WorkDir = WorkDir & "\System32"
            Filename = "netsh.exe"

            IPArguments = "interface ip set address name=""" & connectionName & """ source=dhcp"
            DNSArguments = "interface ip set dns name=""" & connectionName & """ source=dhcp"


            Dim p As New Process
            p.StartInfo.FileName = Filename
            p.StartInfo.WorkingDirectory = WorkDir
            p.StartInfo.UseShellExecute = False
            p.StartInfo.RedirectStandardOutput = True
            p.StartInfo.CreateNoWindow = True
            p.StartInfo.Arguments = IPArguments
            p.Start()

            Output = p.StandardOutput.ReadToEnd
            p.WaitForExit()
            ' StartInfo is changed only after the first run has exited, then Start launches a
            ' second netsh with the DNS arguments.
            p.StartInfo.Arguments = DNSArguments
            p.Start()
            p.WaitForExit()
            p.Dispose()
            System.Threading.Thread.Sleep(1000)
        Else
            TextBox_Output.Clear()
            TextBox_Output.Text = "Please select a network connection."
        End If

        Return Nothing
    End Function

    ''' <summary>
    ''' Applies the interface metric first, then the static profile, and then shows the new
    ''' configuration.
    ''' </summary>
    Private Sub Button_LoadProfile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_LoadProfile.Click

        TextBox_Output.Clear()

        ButtonsDisable()

        SetInterfaceMetric()
        LoadProfile()
        GetConnectionInfo()

        ButtonsEnable()
    End Sub

    Public Function LoadProfile()
        ' Both a connection and a profile must be selected; otherwise only a prompt is written to
        ' the output box.
        If (ListBox_Networks.Text <> "") And (ListBox_Profiles.Text <> "") Then
            TextBox_Output.Clear()

            Dim WorkDir As String
            Dim Filename As String
            Dim IPArguments As String
            Dim DNSArguments As String
            Dim Output As String

            WorkDir = Environ("SystemRoot")

            WorkDir = WorkDir & "\System32"
            Filename = "netsh.exe"

            IPArguments = "interface ip set address name=""" & Replace(ListBox_Networks.Text, """", "") & """ static " & Label_Info_IP.Text & " " & Label_Info_Subnet.Text & " " & Label_Info_Gateway.Text & " " & ComboBox_GatewayMetric.Text
            DNSArguments = "interface ip set dns name=""" & Replace(ListBox_Networks.Text, """", "") & """ static " & Label_Info_DNS1.Text

            Dim p As New Process
            p.StartInfo.FileName = Filename
            p.StartInfo.WorkingDirectory = WorkDir
            p.StartInfo.UseShellExecute = False
            p.StartInfo.RedirectStandardOutput = True
            p.StartInfo.CreateNoWindow = True
            p.StartInfo.Arguments = IPArguments
            p.Start()

            Output = p.StandardOutput.ReadToEnd
            p.WaitForExit()
            p.StartInfo.Arguments = DNSArguments
            p.Start()
            p.WaitForExit()
            p.Dispose()
        Else
            TextBox_Output.Clear()
            TextBox_Output.Text = "Please select a network connection and profile."
        End If
        Return Nothing
    End Function

    ''' <summary>
    ''' Lists bare file names matching xns_*.txt, and callers rebuild full paths by prefixing
    ''' GetWorkingDirectory. The list is cleared first, so a missing directory is reported and
    ''' leaves the list empty.
    ''' </summary>
    Private Function ReadFiles()
        ListBox_Profiles.Items.Clear()
        Dim FullFileDirectory As String = GetWorkingDirectory()
        Dim SearchFiles As IO.FileInfo()
        Dim DirInfo As IO.DirectoryInfo

        Try
            DirInfo = New DirectoryInfo(FullFileDirectory)
            SearchFiles = DirInfo.GetFiles("xns_*.txt")
            For Each file As IO.FileInfo In SearchFiles
                ListBox_Profiles.Items.Add(file.Name)
            Next
        Catch ex As Exception
            MessageBox.Show("Unable to read profile directory!" & vbNewLine & "Please make sure this directory exists:" & vbNewLine & FullFileDirectory)
        End Try
        Return Nothing
    End Function

    Private Sub Button_ScanFiles_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_ScanFiles.Click
        ButtonsDisable()
        ClearIPText()
        ReadFiles()
        ButtonsEnable()
    End Sub

    ''' <summary>
    ''' Reads the first four lines of the selected profile as IP, subnet, gateway and DNS, in that
    ''' order. A file with fewer lines gives Nothing for the rest, which shows as empty labels. Read
    ''' failures are appended to the output box instead of shown in a dialog.
    ''' </summary>
    Private Function LoadFile()
        If (ListBox_Profiles.Text = "") Then
        Else
            Dim FullFileDirectory As String = GetWorkingDirectory()
            Dim FullFilePath As String
            FullFilePath = FullFileDirectory & ListBox_Profiles.Text

            Dim sr As IO.StreamReader = Nothing
            Try
                sr = IO.File.OpenText(FullFilePath)
                Label_Info_IP.Text = sr.ReadLine
                Label_Info_Subnet.Text = sr.ReadLine
                Label_Info_Gateway.Text = sr.ReadLine
                Label_Info_DNS1.Text = sr.ReadLine
                sr.Close()
            Catch ex As Exception
                TextBox_Output.Text &= "Unable to read file " & ListBox_Profiles.Text & "!" & vbNewLine
            End Try
        End If
        Return Nothing
    End Function

    ''' <summary>
    ''' Selecting a profile loads it into the labels at once, so LoadProfile sends whichever profile
    ''' was selected last.
    ''' </summary>
    Private Sub ListBox_Profiles_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListBox_Profiles.SelectedIndexChanged
        LoadFile()
    End Sub

    Private Sub LinkLabel_LanreRio_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel_LanreRio.LinkClicked
        Try
            System.Diagnostics.Process.Start("http://www.vendor.example/")
        Catch ex As Exception

        End Try
    End Sub

    Private Sub PictureBox_Donate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox_Donate.Click
        Try
            System.Diagnostics.Process.Start("https://www.paypal.com/cgi-bin/webscr?cmd=_xclick&business=donations%40vendor%2eexample&no_shipping=2&no_note=1&tax=0&currency_code=USD&lc=US&bn=PP%2dDonationsBF&charset=UTF%2d8")
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Starts the profile file by path through the shell, so it opens in the program associated
    ''' with its type; any failure is ignored.
    ''' </summary>
    Private Sub Button_Edit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_EditFile.Click
        If ListBox_Profiles.Text <> "" Then
            Dim FullFileDirectory As String = GetWorkingDirectory()
            Dim processPath
            processPath = FullFileDirectory & ListBox_Profiles.Text
            Try
                Process.Start(processPath)
            Catch ex As Exception
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Keeps the device list on the same row, since ReadWMINetwork adds to both lists in the same
    ''' order. ReadNetwork then recomputes Label_NetID for the new connection.
    ''' </summary>
    Private Sub ListBox_Networks_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListBox_Networks.SelectedIndexChanged

        ListBox_Devices.SelectedIndex = ListBox_Networks.SelectedIndex

        ReadNetwork()

        Try

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Applies the metric, then shows the connection's configuration so the result is visible.
    ''' </summary>
    Private Sub Button_InterfaceMetric_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_InterfaceMetric.Click
        ButtonsDisable()
        SetInterfaceMetric()
        GetConnectionInfo()
        ButtonsEnable()
    End Sub
    ''' <summary>
    ''' Needs Label_NetID, which ReadNetwork sets only when the selected connection's registry key
    ''' was found. At build 6000 and above, it starts netsh through Shell without waiting. Below
    ''' that, it writes InterfaceMetric as a DWord under the Tcpip interface key named by the ID.
    ''' Both branches end with a two-second pause.
    ''' </summary>
    Private Function SetInterfaceMetric()
        If Label_NetID.Text <> "" Then

            If OS_Check() >= 6000 Then
                Dim CommandLine As String
                Dim connectionName As String

                connectionName = ListBox_Networks.SelectedItem
                Dim MetricValue As String = ComboBox_InterfaceMetric.Text

                ' Example: for connection LAN and metric 10, the command is: netsh interface ip
                ' set interface "LAN" metric=10.
                CommandLine = "netsh interface ip set interface """ & Replace(connectionName, """", "") & """ metric=" & MetricValue

                Shell(CommandLine, AppWinStyle.Hide)
            Else
                Dim BaseKey As String
                ' The ID taken from the registry path in GetMyStrings becomes the last segment of
                ' this key path.
                BaseKey = "System\CurrentControlSet\Services\Tcpip\Parameters\Interfaces\" & Label_NetID.Text
                Dim regKey As Microsoft.Win32.RegistryKey = Nothing
                Dim MetricName As String = "InterfaceMetric"
                Dim MetricValue As String
                MetricValue = ComboBox_InterfaceMetric.Text
                Try
                    regKey = Registry.LocalMachine.OpenSubKey(BaseKey, True)
                Catch ex As Exception
                    MessageBox.Show("Can't OPEN Interface Metric registry key!")
                End Try
                Try
                    ' The combo text is passed as a string; SetValue must convert it for the DWord
                    ' kind, so non-numeric text ends in the SET message.
                    regKey.SetValue(MetricName, MetricValue, Microsoft.Win32.RegistryValueKind.DWord)
                    regKey.Close()
                Catch ex As Exception
                    MessageBox.Show("Can't SET Interface Metric registry key!")
                End Try
            End If
            System.Threading.Thread.Sleep(2000)
        Else
            TextBox_Output.Clear()
            TextBox_Output.Text = "Please select a network connection."
        End If
        Return Nothing

    End Function

    Private Sub LinkLabel_Metric_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel_Metric.LinkClicked
        Try
            System.Diagnostics.Process.Start("http://support.microsoft.com/kb/299540/")
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Queries WMI Win32_NetworkAdapter and keeps only adapters with a nonempty NetConnectionID.
    ''' Each kept adapter adds its ID and ProductName at the same index in the two lists, plus a
    ''' tray menu item with a Set to DHCP entry. The tray menu is rebuilt from scratch each time,
    ''' and the exit item is appended after the Try, so it ends the menu even if the query throws.
    ''' </summary>
    Public Function ReadWMINetwork()

        ListBox_Networks.Items.Clear()
        ListBox_Devices.Items.Clear()
        Label_NetID.Text = ""
        LanvaVik_Tray.ContextMenuStrip1.Items.Clear()

        Try
            Dim searcher As New System.Management.ManagementObjectSearcher("\root\cimv2", "SELECT * FROM Win32_NetworkAdapter")
            Dim queryCollection As System.Management.ManagementObjectCollection = searcher.Get
            Dim m As System.Management.ManagementObject
            For Each m In queryCollection
                ' An adapter whose NetConnectionID is Nothing compares as an empty string, fails
                ' this test and is skipped.
                If m("NetConnectionID") > "" Then
                    ListBox_Networks.Items.Add(m("NetConnectionID"))
                    ListBox_Devices.Items.Add(m("ProductName"))
                    Dim menu As ToolStripMenuItem
                    menu = LanvaVik_Tray.ContextMenuStrip1.Items.Add(m("NetConnectionID"))
                    menu.DropDownItems.Add("Set to DHCP", Nothing, AddressOf ToolStripMenuItem_Click)
                End If
            Next
        Catch ex As Exception
        End Try
        LanvaVik_Tray.ContextMenuStrip1.Items.AddRange(New ToolStripItem() {LanvaVik_Tray.ExitNowToolStripMenuItem})
        Return Nothing
    End Function

    Private Sub ListBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ListBox_Devices.SelectedIndex = ListBox_Networks.SelectedIndex
    End Sub

    ''' <summary>
    ''' SelectedItem is the ProductName stored at that index, and the same index is copied back to
    ''' the connection list. Any error during this sync is ignored.
    ''' </summary>
    Private Sub ListBox_Devices_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListBox_Devices.SelectedIndexChanged
        Try
            Label_Device.Text = ListBox_Devices.SelectedItem
            ListBox_Networks.SelectedIndex = ListBox_Devices.SelectedIndex
        Catch ex As Exception

        End Try

    End Sub


End Class
