<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class LanvaVik
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(LanvaVik))
        Me.Button_ReReadNetworks = New System.Windows.Forms.Button
        Me.ListBox_Networks = New System.Windows.Forms.ListBox
        Me.Button_Info = New System.Windows.Forms.Button
        Me.TextBox_Output = New System.Windows.Forms.TextBox
        Me.Button_IPConfig = New System.Windows.Forms.Button
        Me.Button_DHCP = New System.Windows.Forms.Button
        Me.Button_LoadProfile = New System.Windows.Forms.Button
        Me.Label_IPAddress = New System.Windows.Forms.Label
        Me.Label_SubnetMask = New System.Windows.Forms.Label
        Me.Label_Gateway = New System.Windows.Forms.Label
        Me.Label_DNS1 = New System.Windows.Forms.Label
        Me.ListBox_Profiles = New System.Windows.Forms.ListBox
        Me.Label_DetectedNetworkConnections = New System.Windows.Forms.Label
        Me.Label_CommandOutput = New System.Windows.Forms.Label
        Me.Button_ScanFiles = New System.Windows.Forms.Button
        Me.Label_Version = New System.Windows.Forms.Label
        Me.LinkLabel_LanreRio = New System.Windows.Forms.LinkLabel
        Me.Label_WorkInfo = New System.Windows.Forms.Label
        Me.Label_Wait = New System.Windows.Forms.Label
        Me.Label_Info_IP = New System.Windows.Forms.Label
        Me.Label_Info_Subnet = New System.Windows.Forms.Label
        Me.Label_Info_Gateway = New System.Windows.Forms.Label
        Me.Label_Info_DNS1 = New System.Windows.Forms.Label
        Me.PictureBox_Donate = New System.Windows.Forms.PictureBox
        Me.Button_EditFile = New System.Windows.Forms.Button
        Me.Label_WorkingDirectory = New System.Windows.Forms.Label
        Me.ComboBox_GatewayMetric = New System.Windows.Forms.ComboBox
        Me.Label_GatewayMetric = New System.Windows.Forms.Label
        Me.Label_MetricInfo = New System.Windows.Forms.Label
        Me.Label_Profiles = New System.Windows.Forms.Label
        Me.GroupBox_Network = New System.Windows.Forms.GroupBox
        Me.LinkLabel_Metric = New System.Windows.Forms.LinkLabel
        Me.Label_MetricNote = New System.Windows.Forms.Label
        Me.Button_InterfaceMetric = New System.Windows.Forms.Button
        Me.Label_InterfaceMetric = New System.Windows.Forms.Label
        Me.Label_InterfaceMetricInfo = New System.Windows.Forms.Label
        Me.ComboBox_InterfaceMetric = New System.Windows.Forms.ComboBox
        Me.Label_NetIDName = New System.Windows.Forms.Label
        Me.Label_NetID = New System.Windows.Forms.Label
        Me.ListBox_Devices = New System.Windows.Forms.ListBox
        Me.Label_DeviceID = New System.Windows.Forms.Label
        Me.Label_Device = New System.Windows.Forms.Label
        CType(Me.PictureBox_Donate, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox_Network.SuspendLayout()
        Me.SuspendLayout()
        '
        'Button_ReReadNetworks
        '
        Me.Button_ReReadNetworks.Location = New System.Drawing.Point(12, 139)
        Me.Button_ReReadNetworks.Name = "Button_ReReadNetworks"
        Me.Button_ReReadNetworks.Size = New System.Drawing.Size(223, 23)
        Me.Button_ReReadNetworks.TabIndex = 1
        Me.Button_ReReadNetworks.Text = "Re-Read Network Connections"
        '
        'ListBox_Networks
        '
        Me.ListBox_Networks.FormattingEnabled = True
        Me.ListBox_Networks.Location = New System.Drawing.Point(12, 25)
        Me.ListBox_Networks.Name = "ListBox_Networks"
        Me.ListBox_Networks.Size = New System.Drawing.Size(223, 108)
        Me.ListBox_Networks.TabIndex = 5
        '
        'Button_Info
        '
        Me.Button_Info.Location = New System.Drawing.Point(113, 168)
        Me.Button_Info.Name = "Button_Info"
        Me.Button_Info.Size = New System.Drawing.Size(122, 25)
        Me.Button_Info.TabIndex = 6
        Me.Button_Info.Text = "Get Connection Info"
        Me.Button_Info.UseVisualStyleBackColor = True
        '
        'TextBox_Output
        '
        Me.TextBox_Output.Location = New System.Drawing.Point(241, 25)
        Me.TextBox_Output.Multiline = True
        Me.TextBox_Output.Name = "TextBox_Output"
        Me.TextBox_Output.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.TextBox_Output.Size = New System.Drawing.Size(327, 168)
        Me.TextBox_Output.TabIndex = 7
        Me.TextBox_Output.WordWrap = False
        '
        'Button_IPConfig
        '
        Me.Button_IPConfig.Location = New System.Drawing.Point(12, 168)
        Me.Button_IPConfig.Name = "Button_IPConfig"
        Me.Button_IPConfig.Size = New System.Drawing.Size(95, 25)
        Me.Button_IPConfig.TabIndex = 8
        Me.Button_IPConfig.Text = "View IPConfig"
        Me.Button_IPConfig.UseVisualStyleBackColor = True
        '
        'Button_DHCP
        '
        Me.Button_DHCP.Location = New System.Drawing.Point(12, 199)
        Me.Button_DHCP.Name = "Button_DHCP"
        Me.Button_DHCP.Size = New System.Drawing.Size(95, 25)
        Me.Button_DHCP.TabIndex = 9
        Me.Button_DHCP.Text = "Set to DHCP"
        Me.Button_DHCP.UseVisualStyleBackColor = True
        '
        'Button_LoadProfile
        '
        Me.Button_LoadProfile.Location = New System.Drawing.Point(113, 199)
        Me.Button_LoadProfile.Name = "Button_LoadProfile"
        Me.Button_LoadProfile.Size = New System.Drawing.Size(122, 25)
        Me.Button_LoadProfile.TabIndex = 10
        Me.Button_LoadProfile.Text = "Load Profile && Metrics"
        Me.Button_LoadProfile.UseVisualStyleBackColor = True
        '
        'Label_IPAddress
        '
        Me.Label_IPAddress.AutoSize = True
        Me.Label_IPAddress.Location = New System.Drawing.Point(31, 37)
        Me.Label_IPAddress.Name = "Label_IPAddress"
        Me.Label_IPAddress.Size = New System.Drawing.Size(63, 13)
        Me.Label_IPAddress.TabIndex = 11
        Me.Label_IPAddress.Text = "IP Address:"
        '
        'Label_SubnetMask
        '
        Me.Label_SubnetMask.AutoSize = True
        Me.Label_SubnetMask.Location = New System.Drawing.Point(22, 57)
        Me.Label_SubnetMask.Name = "Label_SubnetMask"
        Me.Label_SubnetMask.Size = New System.Drawing.Size(72, 13)
        Me.Label_SubnetMask.TabIndex = 12
        Me.Label_SubnetMask.Text = "Subnet Mask:"
        '
        'Label_Gateway
        '
        Me.Label_Gateway.AutoSize = True
        Me.Label_Gateway.Location = New System.Drawing.Point(38, 77)
        Me.Label_Gateway.Name = "Label_Gateway"
        Me.Label_Gateway.Size = New System.Drawing.Size(54, 13)
        Me.Label_Gateway.TabIndex = 13
        Me.Label_Gateway.Text = "Gateway:"
        '
        'Label_DNS1
        '
        Me.Label_DNS1.AutoSize = True
        Me.Label_DNS1.Location = New System.Drawing.Point(52, 97)
        Me.Label_DNS1.Name = "Label_DNS1"
        Me.Label_DNS1.Size = New System.Drawing.Size(40, 13)
        Me.Label_DNS1.TabIndex = 14
        Me.Label_DNS1.Text = "DNS 1:"
        '
        'ListBox_Profiles
        '
        Me.ListBox_Profiles.FormattingEnabled = True
        Me.ListBox_Profiles.Location = New System.Drawing.Point(12, 256)
        Me.ListBox_Profiles.Name = "ListBox_Profiles"
        Me.ListBox_Profiles.ScrollAlwaysVisible = True
        Me.ListBox_Profiles.Size = New System.Drawing.Size(157, 95)
        Me.ListBox_Profiles.TabIndex = 21
        '
        'Label_DetectedNetworkConnections
        '
        Me.Label_DetectedNetworkConnections.AutoSize = True
        Me.Label_DetectedNetworkConnections.Location = New System.Drawing.Point(9, 9)
        Me.Label_DetectedNetworkConnections.Name = "Label_DetectedNetworkConnections"
        Me.Label_DetectedNetworkConnections.Size = New System.Drawing.Size(160, 13)
        Me.Label_DetectedNetworkConnections.TabIndex = 22
        Me.Label_DetectedNetworkConnections.Text = "Detected Network Connections:"
        '
        'Label_CommandOutput
        '
        Me.Label_CommandOutput.AutoSize = True
        Me.Label_CommandOutput.Location = New System.Drawing.Point(238, 9)
        Me.Label_CommandOutput.Name = "Label_CommandOutput"
        Me.Label_CommandOutput.Size = New System.Drawing.Size(95, 13)
        Me.Label_CommandOutput.TabIndex = 23
        Me.Label_CommandOutput.Text = "Command Output:"
        '
        'Button_ScanFiles
        '
        Me.Button_ScanFiles.Location = New System.Drawing.Point(175, 287)
        Me.Button_ScanFiles.Name = "Button_ScanFiles"
        Me.Button_ScanFiles.Size = New System.Drawing.Size(60, 25)
        Me.Button_ScanFiles.TabIndex = 24
        Me.Button_ScanFiles.Text = "Re-Scan"
        Me.Button_ScanFiles.UseVisualStyleBackColor = True
        '
        'Label_Version
        '
        Me.Label_Version.AutoSize = True
        Me.Label_Version.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_Version.Location = New System.Drawing.Point(476, 9)
        Me.Label_Version.Name = "Label_Version"
        Me.Label_Version.Size = New System.Drawing.Size(92, 13)
        Me.Label_Version.TabIndex = 26
        Me.Label_Version.Text = "Version: 0.0.0.0"
        '
        'LinkLabel_LanreRio
        '
        Me.LinkLabel_LanreRio.AutoSize = True
        Me.LinkLabel_LanreRio.Location = New System.Drawing.Point(451, 420)
        Me.LinkLabel_LanreRio.Name = "LinkLabel_LanreRio"
        Me.LinkLabel_LanreRio.Size = New System.Drawing.Size(117, 13)
        Me.LinkLabel_LanreRio.TabIndex = 27
        Me.LinkLabel_LanreRio.TabStop = True
        Me.LinkLabel_LanreRio.Text = "http://www.vendor.example/"
        '
        'Label_WorkInfo
        '
        Me.Label_WorkInfo.AutoSize = True
        Me.Label_WorkInfo.Location = New System.Drawing.Point(12, 382)
        Me.Label_WorkInfo.Name = "Label_WorkInfo"
        Me.Label_WorkInfo.Size = New System.Drawing.Size(96, 13)
        Me.Label_WorkInfo.TabIndex = 28
        Me.Label_WorkInfo.Text = "Working directory:"
        '
        'Label_Wait
        '
        Me.Label_Wait.AutoSize = True
        Me.Label_Wait.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_Wait.Location = New System.Drawing.Point(12, 420)
        Me.Label_Wait.Name = "Label_Wait"
        Me.Label_Wait.Size = New System.Drawing.Size(375, 13)
        Me.Label_Wait.TabIndex = 29
        Me.Label_Wait.Text = "Please wait when changing network settings. It may take a while."
        '
        'Label_Info_IP
        '
        Me.Label_Info_IP.AutoSize = True
        Me.Label_Info_IP.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_Info_IP.Location = New System.Drawing.Point(100, 37)
        Me.Label_Info_IP.Name = "Label_Info_IP"
        Me.Label_Info_IP.Size = New System.Drawing.Size(19, 13)
        Me.Label_Info_IP.TabIndex = 30
        Me.Label_Info_IP.Text = "IP"
        Me.Label_Info_IP.Visible = False
        '
        'Label_Info_Subnet
        '
        Me.Label_Info_Subnet.AutoSize = True
        Me.Label_Info_Subnet.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_Info_Subnet.Location = New System.Drawing.Point(100, 57)
        Me.Label_Info_Subnet.Name = "Label_Info_Subnet"
        Me.Label_Info_Subnet.Size = New System.Drawing.Size(47, 13)
        Me.Label_Info_Subnet.TabIndex = 31
        Me.Label_Info_Subnet.Text = "Subnet"
        Me.Label_Info_Subnet.Visible = False
        '
        'Label_Info_Gateway
        '
        Me.Label_Info_Gateway.AutoSize = True
        Me.Label_Info_Gateway.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_Info_Gateway.Location = New System.Drawing.Point(100, 77)
        Me.Label_Info_Gateway.Name = "Label_Info_Gateway"
        Me.Label_Info_Gateway.Size = New System.Drawing.Size(57, 13)
        Me.Label_Info_Gateway.TabIndex = 32
        Me.Label_Info_Gateway.Text = "Gateway"
        Me.Label_Info_Gateway.Visible = False
        '
        'Label_Info_DNS1
        '
        Me.Label_Info_DNS1.AutoSize = True
        Me.Label_Info_DNS1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_Info_DNS1.Location = New System.Drawing.Point(100, 97)
        Me.Label_Info_DNS1.Name = "Label_Info_DNS1"
        Me.Label_Info_DNS1.Size = New System.Drawing.Size(36, 13)
        Me.Label_Info_DNS1.TabIndex = 33
        Me.Label_Info_DNS1.Text = "DNS1"
        Me.Label_Info_DNS1.Visible = False
        '
        'PictureBox_Donate
        '
        Me.PictureBox_Donate.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox_Donate.Image = CType(resources.GetObject("PictureBox_Donate.Image"), System.Drawing.Image)
        Me.PictureBox_Donate.Location = New System.Drawing.Point(506, 386)
        Me.PictureBox_Donate.Name = "PictureBox_Donate"
        Me.PictureBox_Donate.Size = New System.Drawing.Size(62, 31)
        Me.PictureBox_Donate.TabIndex = 34
        Me.PictureBox_Donate.TabStop = False
        '
        'Button_EditFile
        '
        Me.Button_EditFile.Location = New System.Drawing.Point(175, 256)
        Me.Button_EditFile.Name = "Button_EditFile"
        Me.Button_EditFile.Size = New System.Drawing.Size(60, 25)
        Me.Button_EditFile.TabIndex = 35
        Me.Button_EditFile.Text = "Edit"
        Me.Button_EditFile.UseVisualStyleBackColor = True
        '
        'Label_WorkingDirectory
        '
        Me.Label_WorkingDirectory.AutoSize = True
        Me.Label_WorkingDirectory.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_WorkingDirectory.Location = New System.Drawing.Point(12, 395)
        Me.Label_WorkingDirectory.Name = "Label_WorkingDirectory"
        Me.Label_WorkingDirectory.Size = New System.Drawing.Size(57, 13)
        Me.Label_WorkingDirectory.TabIndex = 36
        Me.Label_WorkingDirectory.Text = "\AppData\"
        '
        'ComboBox_GatewayMetric
        '
        Me.ComboBox_GatewayMetric.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_GatewayMetric.FormattingEnabled = True
        Me.ComboBox_GatewayMetric.Items.AddRange(New Object() {"0", "10", "20", "30", "40", "50", "100", "200", "300", "400", "500", "750", "1000", "1500", "2000", "3000", "5000"})
        Me.ComboBox_GatewayMetric.Location = New System.Drawing.Point(100, 14)
        Me.ComboBox_GatewayMetric.Name = "ComboBox_GatewayMetric"
        Me.ComboBox_GatewayMetric.Size = New System.Drawing.Size(57, 21)
        Me.ComboBox_GatewayMetric.TabIndex = 38
        '
        'Label_GatewayMetric
        '
        Me.Label_GatewayMetric.AutoSize = True
        Me.Label_GatewayMetric.Location = New System.Drawing.Point(6, 17)
        Me.Label_GatewayMetric.Name = "Label_GatewayMetric"
        Me.Label_GatewayMetric.Size = New System.Drawing.Size(86, 13)
        Me.Label_GatewayMetric.TabIndex = 39
        Me.Label_GatewayMetric.Text = "Gateway Metric:"
        '
        'Label_MetricInfo
        '
        Me.Label_MetricInfo.AutoSize = True
        Me.Label_MetricInfo.Location = New System.Drawing.Point(161, 17)
        Me.Label_MetricInfo.Name = "Label_MetricInfo"
        Me.Label_MetricInfo.Size = New System.Drawing.Size(58, 13)
        Me.Label_MetricInfo.TabIndex = 40
        Me.Label_MetricInfo.Text = "(0 = Auto)"
        '
        'Label_Profiles
        '
        Me.Label_Profiles.AutoSize = True
        Me.Label_Profiles.Location = New System.Drawing.Point(9, 236)
        Me.Label_Profiles.Name = "Label_Profiles"
        Me.Label_Profiles.Size = New System.Drawing.Size(93, 13)
        Me.Label_Profiles.TabIndex = 41
        Me.Label_Profiles.Text = "Detected Profiles:"
        '
        'GroupBox_Network
        '
        Me.GroupBox_Network.Controls.Add(Me.LinkLabel_Metric)
        Me.GroupBox_Network.Controls.Add(Me.Label_MetricNote)
        Me.GroupBox_Network.Controls.Add(Me.Button_InterfaceMetric)
        Me.GroupBox_Network.Controls.Add(Me.Label_GatewayMetric)
        Me.GroupBox_Network.Controls.Add(Me.Label_IPAddress)
        Me.GroupBox_Network.Controls.Add(Me.Label_InterfaceMetric)
        Me.GroupBox_Network.Controls.Add(Me.Label_InterfaceMetricInfo)
        Me.GroupBox_Network.Controls.Add(Me.Label_SubnetMask)
        Me.GroupBox_Network.Controls.Add(Me.Label_Gateway)
        Me.GroupBox_Network.Controls.Add(Me.ComboBox_InterfaceMetric)
        Me.GroupBox_Network.Controls.Add(Me.Label_MetricInfo)
        Me.GroupBox_Network.Controls.Add(Me.Label_DNS1)
        Me.GroupBox_Network.Controls.Add(Me.Label_Info_IP)
        Me.GroupBox_Network.Controls.Add(Me.Label_Info_Subnet)
        Me.GroupBox_Network.Controls.Add(Me.Label_Info_Gateway)
        Me.GroupBox_Network.Controls.Add(Me.Label_Info_DNS1)
        Me.GroupBox_Network.Controls.Add(Me.ComboBox_GatewayMetric)
        Me.GroupBox_Network.Location = New System.Drawing.Point(241, 199)
        Me.GroupBox_Network.Name = "GroupBox_Network"
        Me.GroupBox_Network.Size = New System.Drawing.Size(327, 152)
        Me.GroupBox_Network.TabIndex = 44
        Me.GroupBox_Network.TabStop = False
        '
        'LinkLabel_Metric
        '
        Me.LinkLabel_Metric.AutoSize = True
        Me.LinkLabel_Metric.Location = New System.Drawing.Point(262, 89)
        Me.LinkLabel_Metric.Name = "LinkLabel_Metric"
        Me.LinkLabel_Metric.Size = New System.Drawing.Size(59, 13)
        Me.LinkLabel_Metric.TabIndex = 45
        Me.LinkLabel_Metric.TabStop = True
        Me.LinkLabel_Metric.Text = "Metric Info"
        '
        'Label_MetricNote
        '
        Me.Label_MetricNote.Location = New System.Drawing.Point(225, 14)
        Me.Label_MetricNote.Name = "Label_MetricNote"
        Me.Label_MetricNote.Size = New System.Drawing.Size(96, 88)
        Me.Label_MetricNote.TabIndex = 46
        Me.Label_MetricNote.Text = "By default, Windows assigns a higher metric to a slower network interface."
        '
        'Button_InterfaceMetric
        '
        Me.Button_InterfaceMetric.Location = New System.Drawing.Point(238, 110)
        Me.Button_InterfaceMetric.Name = "Button_InterfaceMetric"
        Me.Button_InterfaceMetric.Size = New System.Drawing.Size(83, 25)
        Me.Button_InterfaceMetric.TabIndex = 44
        Me.Button_InterfaceMetric.Text = "Set Metric"
        Me.Button_InterfaceMetric.UseVisualStyleBackColor = True
        Me.Button_InterfaceMetric.Visible = False
        '
        'Label_InterfaceMetric
        '
        Me.Label_InterfaceMetric.AutoSize = True
        Me.Label_InterfaceMetric.Location = New System.Drawing.Point(6, 117)
        Me.Label_InterfaceMetric.Name = "Label_InterfaceMetric"
        Me.Label_InterfaceMetric.Size = New System.Drawing.Size(84, 13)
        Me.Label_InterfaceMetric.TabIndex = 42
        Me.Label_InterfaceMetric.Text = "Interface Metric"
        '
        'Label_InterfaceMetricInfo
        '
        Me.Label_InterfaceMetricInfo.AutoSize = True
        Me.Label_InterfaceMetricInfo.Location = New System.Drawing.Point(161, 117)
        Me.Label_InterfaceMetricInfo.Name = "Label_InterfaceMetricInfo"
        Me.Label_InterfaceMetricInfo.Size = New System.Drawing.Size(58, 13)
        Me.Label_InterfaceMetricInfo.TabIndex = 43
        Me.Label_InterfaceMetricInfo.Text = "(0 = Auto)"
        '
        'ComboBox_InterfaceMetric
        '
        Me.ComboBox_InterfaceMetric.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_InterfaceMetric.FormattingEnabled = True
        Me.ComboBox_InterfaceMetric.Items.AddRange(New Object() {"0", "10", "20", "30", "40", "50", "100", "200", "300", "400", "500", "750", "1000", "1500", "2000", "3000", "5000"})
        Me.ComboBox_InterfaceMetric.Location = New System.Drawing.Point(98, 114)
        Me.ComboBox_InterfaceMetric.Name = "ComboBox_InterfaceMetric"
        Me.ComboBox_InterfaceMetric.Size = New System.Drawing.Size(57, 21)
        Me.ComboBox_InterfaceMetric.TabIndex = 41
        '
        'Label_NetIDName
        '
        Me.Label_NetIDName.AutoSize = True
        Me.Label_NetIDName.Location = New System.Drawing.Point(247, 367)
        Me.Label_NetIDName.Name = "Label_NetIDName"
        Me.Label_NetIDName.Size = New System.Drawing.Size(65, 13)
        Me.Label_NetIDName.TabIndex = 50
        Me.Label_NetIDName.Text = "Network ID:"
        '
        'Label_NetID
        '
        Me.Label_NetID.AutoSize = True
        Me.Label_NetID.Location = New System.Drawing.Point(318, 367)
        Me.Label_NetID.Name = "Label_NetID"
        Me.Label_NetID.Size = New System.Drawing.Size(54, 13)
        Me.Label_NetID.TabIndex = 52
        Me.Label_NetID.Text = "{ Net ID }"
        '
        'ListBox_Devices
        '
        Me.ListBox_Devices.FormattingEnabled = True
        Me.ListBox_Devices.Location = New System.Drawing.Point(12, 460)
        Me.ListBox_Devices.Name = "ListBox_Devices"
        Me.ListBox_Devices.Size = New System.Drawing.Size(203, 56)
        Me.ListBox_Devices.TabIndex = 61
        Me.ListBox_Devices.Visible = False
        '
        'Label_DeviceID
        '
        Me.Label_DeviceID.AutoSize = True
        Me.Label_DeviceID.Location = New System.Drawing.Point(269, 354)
        Me.Label_DeviceID.Name = "Label_DeviceID"
        Me.Label_DeviceID.Size = New System.Drawing.Size(43, 13)
        Me.Label_DeviceID.TabIndex = 66
        Me.Label_DeviceID.Text = "Device:"
        '
        'Label_Device
        '
        Me.Label_Device.AutoSize = True
        Me.Label_Device.Location = New System.Drawing.Point(318, 354)
        Me.Label_Device.Name = "Label_Device"
        Me.Label_Device.Size = New System.Drawing.Size(55, 13)
        Me.Label_Device.TabIndex = 67
        Me.Label_Device.Text = "{ Device }"
        '
        'LanvaVik
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 14)
        Me.AutoSize = True
        Me.ClientSize = New System.Drawing.Size(580, 442)
        Me.Controls.Add(Me.Label_Device)
        Me.Controls.Add(Me.Label_DeviceID)
        Me.Controls.Add(Me.ListBox_Devices)
        Me.Controls.Add(Me.Label_NetID)
        Me.Controls.Add(Me.Label_NetIDName)
        Me.Controls.Add(Me.GroupBox_Network)
        Me.Controls.Add(Me.Label_Profiles)
        Me.Controls.Add(Me.PictureBox_Donate)
        Me.Controls.Add(Me.Label_Wait)
        Me.Controls.Add(Me.Button_ReReadNetworks)
        Me.Controls.Add(Me.Label_WorkingDirectory)
        Me.Controls.Add(Me.Button_EditFile)
        Me.Controls.Add(Me.Label_WorkInfo)
        Me.Controls.Add(Me.LinkLabel_LanreRio)
        Me.Controls.Add(Me.Label_Version)
        Me.Controls.Add(Me.Button_ScanFiles)
        Me.Controls.Add(Me.Label_CommandOutput)
        Me.Controls.Add(Me.Label_DetectedNetworkConnections)
        Me.Controls.Add(Me.ListBox_Profiles)
        Me.Controls.Add(Me.Button_DHCP)
        Me.Controls.Add(Me.Button_LoadProfile)
        Me.Controls.Add(Me.Button_IPConfig)
        Me.Controls.Add(Me.TextBox_Output)
        Me.Controls.Add(Me.Button_Info)
        Me.Controls.Add(Me.ListBox_Networks)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "LanvaVik"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "LanreRio NetSet"
        CType(Me.PictureBox_Donate, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox_Network.ResumeLayout(False)
        Me.GroupBox_Network.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Button_ReReadNetworks As System.Windows.Forms.Button
    Friend WithEvents ListBox_Networks As System.Windows.Forms.ListBox
    Friend WithEvents Button_Info As System.Windows.Forms.Button
    Friend WithEvents TextBox_Output As System.Windows.Forms.TextBox
    Friend WithEvents Button_IPConfig As System.Windows.Forms.Button
    Friend WithEvents Button_DHCP As System.Windows.Forms.Button
    Friend WithEvents Button_LoadProfile As System.Windows.Forms.Button
    Friend WithEvents Label_IPAddress As System.Windows.Forms.Label
    Friend WithEvents Label_SubnetMask As System.Windows.Forms.Label
    Friend WithEvents Label_Gateway As System.Windows.Forms.Label
    Friend WithEvents Label_DNS1 As System.Windows.Forms.Label
    Friend WithEvents ListBox_Profiles As System.Windows.Forms.ListBox
    Friend WithEvents Label_DetectedNetworkConnections As System.Windows.Forms.Label
    Friend WithEvents Label_CommandOutput As System.Windows.Forms.Label
    Friend WithEvents Button_ScanFiles As System.Windows.Forms.Button
    Friend WithEvents Label_Version As System.Windows.Forms.Label
    Friend WithEvents LinkLabel_LanreRio As System.Windows.Forms.LinkLabel
    Friend WithEvents Label_WorkInfo As System.Windows.Forms.Label
    Friend WithEvents Label_Wait As System.Windows.Forms.Label
    Friend WithEvents Label_Info_IP As System.Windows.Forms.Label
    Friend WithEvents Label_Info_Subnet As System.Windows.Forms.Label
    Friend WithEvents Label_Info_Gateway As System.Windows.Forms.Label
    Friend WithEvents Label_Info_DNS1 As System.Windows.Forms.Label
    Friend WithEvents PictureBox_Donate As System.Windows.Forms.PictureBox
    Friend WithEvents Button_EditFile As System.Windows.Forms.Button
    Friend WithEvents Label_WorkingDirectory As System.Windows.Forms.Label
    Friend WithEvents ComboBox_GatewayMetric As System.Windows.Forms.ComboBox
    Friend WithEvents Label_GatewayMetric As System.Windows.Forms.Label
    Friend WithEvents Label_MetricInfo As System.Windows.Forms.Label
    Friend WithEvents Label_Profiles As System.Windows.Forms.Label
    Friend WithEvents GroupBox_Network As System.Windows.Forms.GroupBox
    Friend WithEvents Label_NetIDName As System.Windows.Forms.Label
    Friend WithEvents Label_InterfaceMetric As System.Windows.Forms.Label
    Friend WithEvents Label_InterfaceMetricInfo As System.Windows.Forms.Label
    Friend WithEvents ComboBox_InterfaceMetric As System.Windows.Forms.ComboBox
    Friend WithEvents Label_NetID As System.Windows.Forms.Label
    Friend WithEvents LinkLabel_Metric As System.Windows.Forms.LinkLabel
    Friend WithEvents Label_MetricNote As System.Windows.Forms.Label
    Friend WithEvents ListBox_Devices As System.Windows.Forms.ListBox
    Friend WithEvents Label_DeviceID As System.Windows.Forms.Label
    Friend WithEvents Label_Device As System.Windows.Forms.Label
    Friend WithEvents Button_InterfaceMetric As System.Windows.Forms.Button

End Class
