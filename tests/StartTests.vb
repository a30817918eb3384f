''' <summary>
''' Covers what the form shows on start and what the profile list does with files in the per-test
''' profile folder. Profiles are written before StartForm so they are there when the form starts;
''' ProfileTests then selects them, rescans, or removes one behind the form's back.
''' </summary>
Public Class StartTests
    Inherits TestWindows

    <Fact>
    Public Sub StartShowsVersionWorkingDirectoryAndOnlyProfileFiles()
        WriteProfile("xns_home.txt", "10.0.0.5", "255.255.255.0", "10.0.0.1", "10.0.0.1")
        WriteProfile("xns_office.txt", "10.1.0.5", "255.255.0.0", "10.1.0.1", "10.1.0.2")
        ' notes.txt lacks the xns_ prefix and xns_old.bak lacks the .txt extension, so neither
        ' should be listed; only files with both are expected.
        WriteProfile("notes.txt", "not a profile")
        WriteProfile("xns_old.bak", "not a profile")

        Dim form = StartForm()

        Assert.Equal("Version: " & GetType(Global.LanvaVik.LanvaVik).Assembly.GetName().Version.ToString(), form.Label_Version.Text)
        Assert.Equal(Environment.GetEnvironmentVariable("AppData") & "\LanreRio Software\LanreRio NetSet\", form.Label_WorkingDirectory.Text)
        ' Sorted first, so the check does not depend on the order the folder is listed in.
        Assert.Equal({"xns_home.txt", "xns_office.txt"}, form.ListBox_Profiles.Items.Cast(Of String)().OrderBy(Function(n) n))
    End Sub
End Class

Public Class ProfileTests
    Inherits TestWindows

    <Fact>
    Public Sub SelectingAProfileFillsTheFourLabels()
        WriteProfile("xns_home.txt", "10.0.0.5", "255.255.255.0", "10.0.0.1", "10.0.0.53")
        Dim form = StartForm()

        form.ListBox_Profiles.SelectedItem = "xns_home.txt"

        Assert.Equal("10.0.0.5", form.Label_Info_IP.Text)
        Assert.Equal("255.255.255.0", form.Label_Info_Subnet.Text)
        Assert.Equal("10.0.0.1", form.Label_Info_Gateway.Text)
        Assert.Equal("10.0.0.53", form.Label_Info_DNS1.Text)
    End Sub

    <Fact>
    Public Sub ReScanListsAProfileAddedSinceAndClearsTheLabels()
        WriteProfile("xns_home.txt", "10.0.0.5", "255.255.255.0", "10.0.0.1", "10.0.0.53")
        Dim form = StartForm()
        form.ListBox_Profiles.SelectedItem = "xns_home.txt"
        ' Written after start, so only the rescan can list it.
        WriteProfile("xns_lab.txt", "10.2.0.5", "255.255.255.0", "10.2.0.1", "10.2.0.53")

        form.Button_ScanFiles.PerformClick()

        Assert.Contains("xns_lab.txt", form.ListBox_Profiles.Items.Cast(Of String)())
        Assert.Equal("", form.Label_Info_IP.Text & form.Label_Info_Subnet.Text & form.Label_Info_Gateway.Text & form.Label_Info_DNS1.Text)
    End Sub

    <Fact>
    Public Sub AProfileRemovedBeforeItIsSelectedIsReported()
        WriteProfile("xns_gone.txt", "10.0.0.5", "255.255.255.0", "10.0.0.1", "10.0.0.53")
        Dim form = StartForm()
        ' The file goes after the list was filled, so the entry stays but reading it fails.
        IO.File.Delete(IO.Path.Combine(ProfileFolder, "xns_gone.txt"))

        form.ListBox_Profiles.SelectedItem = "xns_gone.txt"

        Assert.Contains("Unable to read file xns_gone.txt!", form.TextBox_Output.Text)
    End Sub
End Class
