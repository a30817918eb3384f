Imports System.Net.NetworkInformation
Imports Microsoft.Win32

''' <summary>
''' Checks that the form's connection list and the tray menu name the adapters in the order
''' NetworkInterface enumerates them, and that selecting an adapter shows its description and a GUID
''' that leads to its Connection key.
''' </summary>
Public Class ConnectionTests
    Inherits TestWindows

    Private Shared ReadOnly AdapterNames As String() = NetworkInterface.GetAllNetworkInterfaces().Select(Function(n) n.Name).ToArray()

    Private Function TrayEntries() As String()
        Return Tray.ContextMenuStrip1.Items.Cast(Of ToolStripItem)().Select(Function(i) i.Text).ToArray()
    End Function

    <Fact>
    Public Sub StartAndReReadListEveryConnectionOnceInTheWindowAndTheTray()
        Dim form = StartForm()
        form.Button_ReReadNetworks.PerformClick()

        Assert.Equal(AdapterNames, form.ListBox_Networks.Items.Cast(Of String)())
        Assert.Equal(AdapterNames.Concat({"Exit Now"}), TrayEntries())
        For Each entry As ToolStripMenuItem In Tray.ContextMenuStrip1.Items.Cast(Of ToolStripMenuItem)().Take(AdapterNames.Length)
            Assert.Equal({"Set to DHCP"}, entry.DropDownItems.Cast(Of ToolStripItem)().Select(Function(i) i.Text))
        Next
    End Sub

    <Fact>
    Public Sub SelectingAConnectionShowsItsDeviceAndTheGuidOfItsConnectionKey()
        Dim form = StartForm()
        Dim adapter = NetworkInterface.GetAllNetworkInterfaces().Last()

        form.ListBox_Networks.SelectedItem = adapter.Name

        Assert.Equal(adapter.Description, form.Label_Device.Text)
        ' If Label_NetID held no known GUID, OpenSubKey would give Nothing and the GetValue call
        ' would throw, so a wrong GUID fails as an error rather than as an unequal name.
        Using connection = Registry.LocalMachine.OpenSubKey("System\CurrentControlSet\Control\Network\{4D36E972-E325-11CE-BFC1-08002BE10318}\" & form.Label_NetID.Text & "\Connection")
            Assert.Equal(adapter.Name, connection.GetValue("Name"))
        End Using
    End Sub
End Class
