Imports JalnoRo.Database
Imports JalnoRo.Database.Types
Imports JalnoRo.Functions

''' <summary>
''' The data service client of the main module, and the checking that the main form starts: while a
''' subscription is active the imported interest lists are refreshed from the service once a session, and
''' queued notifications are shown on the status bar one after another.
''' </summary>
Friend Module UpdateModule

    Private WithEvents CheckTimer As Timer
    ''' <summary>
    ''' Set before the update runs, so the lists are refreshed at most once per session even when
    ''' the update fails or the service is unreachable. It is only tested while subscribed, so a
    ''' subscription that becomes active later still triggers the check on a later tick.
    ''' </summary>
    Private ListsChecked As Boolean = False

    ''' <summary>A client on Variables.DataServiceURL with this program's header settings.</summary>
    Friend Function InitializeDataService(ByVal ShowErrors As Boolean) As DataService.DataService
        ' Any exception while building the client, including one from CreateLicense, returns
        ' Nothing instead of a client.
        Try
            Dim ds As New DataService.DataService
            ' An empty URL keeps the client's own default address.
            If Variables.DataServiceURL <> "" Then ds.Url = Variables.DataServiceURL
            Dim header As New DataService.HeaderSettings
            header.ApplicationID = Variables.AppID
            header.ApplicatonVersion = System.Reflection.Assembly.GetExecutingAssembly().GetName().Version.ToString
            header.LicenceID = CreateLicense().ID.ToString
            ds.HeaderSettingsValue = header
            Return ds
        Catch ex As Exception
            ' UpdateInterestLists passes False, so its failures here stay silent.
            If ShowErrors Then Message(ex, "")
            Return Nothing
        End Try
    End Function

    Friend Function PingDataService(ByVal Service As DataService.DataService) As Boolean
        Try
            ' AndAlso keeps Ping from being called on Nothing, and an exception from Ping also
            ' becomes False. A missing client and an unreachable service therefore look the same
            ' to callers.
            Return Service IsNot Nothing AndAlso Service.Ping()
        Catch ex As Exception
            Return False
        End Try
    End Function

    Friend Sub BeginUpdateChecking()
        ' Because the timer raises Tick, each tick runs on the UI thread, which the status bar
        ' update relies on. With 5000 ms, three queued notifications appear after 5, 10 and 15
        ' seconds.
        CheckTimer = New Timer With {.Interval = 5000}
        CheckTimer.Start()
    End Sub

    Private Sub CheckTimer_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles CheckTimer.Tick
        If Not ListsChecked AndAlso Variables.IsSubscripted Then
            ListsChecked = True
            Try
                UpdateInterestLists()
            Catch ex As Exception
                ' A failure is queued like a success message, so it reaches the user through the
                ' same status bar field.
                AddNotification(ex.Message)
            End Try
        End If
        ' Only one notification is taken per tick, in queue order, and each one replaces the
        ' previous caption. While there is no main form, messages stay queued.
        If Variables.UpdateQueue.Count > 0 AndAlso AppMainForm IsNot Nothing Then
            AppMainForm.lblNotification.Caption = Variables.UpdateQueue(0)
            Variables.UpdateQueue.RemoveAt(0)
        End If
    End Sub

    ''' <summary>
    ''' Replaces the rates of every imported interest list whose rates on the service differ from the
    ''' stored ones, and queues a notification for each list refreshed.
    ''' </summary>
    Friend Sub UpdateInterestLists()
        Dim ds As DataService.DataService = InitializeDataService(False)
        ' Returning here still leaves ListsChecked set, so there is no retry in this session.
        If Not PingDataService(ds) Then Exit Sub

        Dim served As DataTable = ds.Interest_GetUpdateList()
        Dim imported As DataTable = Variables.Common.GetDataTable("SELECT id, [guid], naziv FROM interest_kamata_glava WHERE imported=1")

        For Each list As DataRow In imported.Rows
            Dim guid As String = DBNullStr(list("guid"))
            ' The match is case-insensitive through UCase. Imported lists the service does not
            ' offer are left unchanged.
            If Not served.Rows.Cast(Of DataRow).Any(Function(r) UCase(DBNullStr(r("g_guid"))) = UCase(guid)) Then Continue For

            Dim rates As DataTable = ds.Interest_GetInterestList(guid)
            Dim idParam() As DatabaseLayerParameter = {New DatabaseLayerParameter("@id", DatabaseLayerDBType.NUMBER) With {.Value = list("id")}}
            Dim stored As DataTable = Variables.Common.GetDataTable("SELECT [guid] FROM interest_kamata_stavka WHERE kamata_glava_id=@id", idParam)
            ' Both rate guid lists are upper-cased and sorted before comparing, so stored {b, A}
            ' and served {a, B} both become A, B and the list is skipped. Only guids are compared,
            ' and duplicates count.
            Dim storedGuids = stored.Rows.Cast(Of DataRow).Select(Function(r) UCase(DBNullStr(r("guid")))).OrderBy(Function(g) g)
            Dim servedGuids = rates.Rows.Cast(Of DataRow).Select(Function(r) UCase(DBNullStr(r("s_guid")))).OrderBy(Function(g) g)
            If storedGuids.SequenceEqual(servedGuids) Then Continue For

            ' The list's rates are deleted and reinserted as one unit. A failure rolls back this
            ' list and rethrows, which ends the loop, while lists committed earlier stay updated.
            Variables.Common.BeginTransaction()
            Try
                Variables.Common.ExecuteSQL("DELETE FROM interest_kamata_stavka WHERE kamata_glava_id=@id", idParam)
                For Each rate As DataRow In rates.Rows
                    Dim p(6) As DatabaseLayerParameter
                    p(0) = New DatabaseLayerParameter("@datum", DatabaseLayerDBType.DATETIME) With {.Value = DBNullDate(rate("s_datum"))}
                    p(1) = New DatabaseLayerParameter("@stopa", DatabaseLayerDBType.NUMBER) With {.Value = DBNullDec(rate("s_stopa"))}
                    p(2) = New DatabaseLayerParameter("@oznaka", DatabaseLayerDBType.VARCHAR) With {.Value = DBNullStr(rate("s_oznaka"))}
                    p(3) = New DatabaseLayerParameter("@tip", DatabaseLayerDBType.VARCHAR) With {.Value = DBNullStr(rate("s_tip"))}
                    ' The flag is stored as 1 or 0.
                    p(4) = New DatabaseLayerParameter("@pripis", DatabaseLayerDBType.NUMBER) With {.Value = If(DBNullBool(rate("s_pripis")), 1, 0)}
                    p(5) = New DatabaseLayerParameter("@kamata_glava_id", DatabaseLayerDBType.NUMBER) With {.Value = list("id")}
                    p(6) = New DatabaseLayerParameter("@guid", DatabaseLayerDBType.VARCHAR) With {.Value = DBNullStr(rate("s_guid"))}
                    Variables.Common.ExecuteSQL("INSERT INTO interest_kamata_stavka (datum, stopa, oznaka, tip, pripis, kamata_glava_id, [guid]) " &
                                                " VALUES (@datum, @stopa, @oznaka, @tip, @pripis, @kamata_glava_id, @guid)", p)
                Next
                Variables.Common.CommitTransaction()
            Catch
                Variables.Common.RollbackTransaction()
                Throw
            End Try
            ' This is queued only after a successful commit.
            AddNotification("Kamatna lista """ & DBNullStr(list("naziv")) & """ je ažurirana.")
        Next
    End Sub

End Module
