Imports System.Net
Imports Xunit
Imports System.Net.Sockets

''' <summary>Shared pieces of the tests: the data service stand-in on a free loopback port, and closing dialogs.</summary>
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Public Module TestHelpers

    ''' <summary>Starts the data service stand-in on a copy of its sample data; returns its URL.</summary>
    Public Function StartDataService(ByRef server As DataServiceStandIn, Optional ByRef dataFolder As String = Nothing) As String
        Dim probe As New TcpListener(IPAddress.Loopback, 0)
        probe.Start()
        Dim port = CType(probe.LocalEndpoint, IPEndPoint).Port
        probe.Stop()
        dataFolder = IO.Path.Combine(IO.Path.GetTempPath(), "ds-" & Guid.NewGuid.ToString)
        My.Computer.FileSystem.CopyDirectory(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "data"), dataFolder)
        server = New DataServiceStandIn(port, dataFolder)
        server.Start()
        Return "http://127.0.0.1:" & port & "/DataService.asmx"
    End Function

    ''' <summary>Answers every dialog that opens while the action runs with the given handler.</summary>
    Public Sub WithDialogs(ByVal handler As Action(Of Form), ByVal action As Action)
        Dim t As New Windows.Forms.Timer With {.Interval = 100}
        Dim handled As New HashSet(Of Form)
        ' Each dialog is answered once, outside the timer's tick, so an answer may open another dialog.
        AddHandler t.Tick, Sub()
                               For Each f In Application.OpenForms.Cast(Of Form).ToList()
                                   If f.Modal AndAlso handled.Add(f) Then f.BeginInvoke(Sub() handler(f))
                               Next
                           End Sub
        t.Start()
        Try
            action()
        Finally
            t.Stop()
        End Try
    End Sub

End Module
