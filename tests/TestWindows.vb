' Runs the main form as the program builds it (its default instance), on a temporary registry
' for the whole run and a temporary AppData for each test, never the user's.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Each test class inherits this, so xUnit builds a new instance for every test and calls Dispose
''' after it, giving each test its own AppData while the registry folder, held in a shared field,
''' lasts the whole run. Parallel runs are off because environment variables and the My.Forms
''' default instances are process-wide.
''' </summary>
Public MustInherit Class TestWindows
    Implements IDisposable

    Private Shared registryFolder As String
    Private ReadOnly appData As String
    Protected ReadOnly ProfileFolder As String

    Protected Sub New()
        ' Set only once, so every test in the run shares one registry; tests that change it put
        ' values back.
        If registryFolder Is Nothing Then
            registryFolder = NewFolder()
            Environment.SetEnvironmentVariable("MONO_REGISTRY_PATH", registryFolder)
        End If
        appData = NewFolder()
        Environment.SetEnvironmentVariable("AppData", appData)
        ProfileFolder = IO.Path.Combine(appData, "LanreRio Software", "LanreRio NetSet")
        IO.Directory.CreateDirectory(ProfileFolder)
    End Sub

    Private Shared Function NewFolder() As String
        Dim folder As String = IO.Path.Combine(IO.Path.GetTempPath(), "LanvaVik.Tests." & Guid.NewGuid().ToString("N"))
        IO.Directory.CreateDirectory(folder)
        Return folder
    End Function

    Protected Sub WriteProfile(ByVal fileName As String, ByVal ParamArray lines As String())
        IO.File.WriteAllLines(IO.Path.Combine(ProfileFolder, fileName), lines)
    End Sub

    Protected Function StartForm() As Global.LanvaVik.LanvaVik
        Dim form As Global.LanvaVik.LanvaVik = Global.LanvaVik.My.MyProject.Forms.LanvaVik
        form.Show()
        Return form
    End Function

    Protected ReadOnly Property Tray As Global.LanvaVik.LanvaVik_Tray
        Get
            Return Global.LanvaVik.My.MyProject.Forms.LanvaVik_Tray
        End Get
    End Property

    ' The Tcpip settings of the connection selected in the form.
    Protected Function SelectedInterfaceKey(ByVal form As Global.LanvaVik.LanvaVik) As Microsoft.Win32.RegistryKey
        Return Microsoft.Win32.Registry.LocalMachine.CreateSubKey("System\CurrentControlSet\Services\Tcpip\Parameters\Interfaces\" & form.Label_NetID.Text)
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Setting a default instance to Nothing disposes that form, so the next read of My.Forms
        ' makes a new one and each test starts with a new form and tray.
        Global.LanvaVik.My.MyProject.Forms.LanvaVik = Nothing
        Global.LanvaVik.My.MyProject.Forms.LanvaVik_Tray = Nothing
        IO.Directory.Delete(appData, True)
    End Sub
End Class
