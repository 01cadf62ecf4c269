Imports System.Net
Imports System.Net.Sockets

Public Class LauncherProcessTests

    ''' <summary>
    ''' Installs the main module into the launcher's data folder, as start.sh does, and starts Interest.exe with
    ''' DATASERVICE pointing at a listener of this test: the first-start screen asks that address for the rate tables.
    ''' </summary>
    <Fact>
    Public Sub LauncherLoadsTheModuleFromTheDataFolderAndHandsOnTheDataService()
        Global.Interest.Functions.LoadSettings()
        Dim data = Global.Interest.Functions.ApplicationDataPath
        ' Four levels up from the test's output folder is the root that holds the AlneFen and
        ' Interest build folders.
        Dim repo = IO.Path.GetFullPath(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "..", "..", "..", ".."))
        IO.Directory.CreateDirectory(data)
        ' The launcher is given the module through the data folder, which MONO_PATH also names
        ' below.
        For Each dll In IO.Directory.GetFiles(IO.Path.Combine(repo, "AlneFen", "bin", "Debug", "net48"), "*.dll")
            IO.File.Copy(dll, IO.Path.Combine(data, IO.Path.GetFileName(dll)), True)
        Next
        Dim db = IO.Path.Combine(data, "AlneFenData.sdf")
        If IO.File.Exists(db) Then IO.File.Move(db, db & ".kept")

        ' Port 0 lets the system choose a free port; the probe is stopped at once so HttpListener
        ' can bind the same port.
        Dim probe As New TcpListener(IPAddress.Loopback, 0)
        probe.Start()
        Dim port = CType(probe.LocalEndpoint, IPEndPoint).Port
        probe.Stop()
        Dim listener As New HttpListener
        listener.Prefixes.Add("http://127.0.0.1:" & port & "/")
        listener.Start()
        ' Waiting starts before the process, so the first request cannot arrive unheard.
        Dim asked = listener.BeginGetContext(Nothing, Nothing)

        Dim start As New ProcessStartInfo("mono", """" & IO.Path.Combine(repo, "Interest", "bin", "Debug", "net48", "Interest.exe") & """ DATASERVICE=http://127.0.0.1:" & port & "/DataService.asmx") With {.UseShellExecute = False}
        ' MONO_IOMAP=all makes Mono resolve file paths without regard to case.
        start.EnvironmentVariables("MONO_IOMAP") = "all"
        start.EnvironmentVariables("MONO_PATH") = data
        Dim launcher = Process.Start(start)
        Try
            ' The module gets up to 90 seconds to reach the first-start screen and call the
            ' service.
            Assert.True(asked.AsyncWaitHandle.WaitOne(TimeSpan.FromSeconds(90)))
            Dim request = listener.EndGetContext(asked).Request
            Assert.Equal("/DataService.asmx", request.Url.AbsolutePath)
            Assert.True(IO.File.Exists(db))
        Finally
            ' Kill only runs if the process is still alive, and the cleanup after it always runs.
            If Not launcher.HasExited Then launcher.Kill()
            listener.Close()
            IO.File.Delete(db)
            If IO.File.Exists(db & ".kept") Then IO.File.Move(db & ".kept", db)
        End Try
    End Sub

End Class
