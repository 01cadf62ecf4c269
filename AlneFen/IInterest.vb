' Entry class that a host process drives through the IInterest interface. Initialize sets the
' paths, creates or opens the database, loads language strings and upgrades the schema. It then
' shows a first-run info screen when needed, checks the license and runs the main form's message
' loop until the form closes. The other members let the host push update, subscription and
' notification data into the running form, read back license details, and start an update by
' closing the form.
Imports InterestInterface
Imports JalnoRo.Functions
Imports JalnoRo.Database

''' <summary>
''' Inheriting MarshalByRefObject lets the host call this object by reference across an application
''' domain boundary.
''' </summary>
Public Class IInterest
    Inherits MarshalByRefObject
    Implements InterestInterface.IInterest

    Public Event StartUpdate() Implements InterestInterface.IInterest.StartUpdate
    Public Event ApplicationInitialized() Implements InterestInterface.IInterest.ApplicationInitialized

    Public Sub Initialize(ByVal sApplicationDataPath As String, ByVal sUserDataPath As String) Implements InterestInterface.IInterest.Initialize

        Variables.ApplicationDataPath = sApplicationDataPath
        Variables.UserDataPath = sUserDataPath

        ' File names are appended directly, so each path gets a trailing backslash; for example,
        ' "C:\App" becomes "C:\App\".
        If Right(Variables.ApplicationDataPath, 1) <> "\" Then Variables.ApplicationDataPath = Variables.ApplicationDataPath & "\"
        If Right(Variables.UserDataPath, 1) <> "\" Then Variables.UserDataPath = Variables.UserDataPath & "\"

        Variables.DatabasePath = Variables.ApplicationDataPath & Variables.DatabaseName
        ' Must run before Connect, because on first start this call creates the file that Connect
        ' opens.
        DatabaseUpgrade.CheckDatabase()

        'otvori DB

        Try
            Common = New DatabaseLayer(DatabaseLayer.eDatabaseType.SQLSERVERCE)
            Dim ckp As New DatabaseLayer.SQLClientCEConnectionProperties
            With ckp
                .DataSource = Variables.DatabasePath
            End With

            If Common.Connect(ckp) = False Then Exit Sub

        Catch ex As Exception
            Message(ex, "")
            Exit Sub
        End Try

        LoadLanguageStringTable()


        'napravi upgrade baze
        DatabaseUpgrade.CheckDatabaseUpgrade()

        'pokazi info screen ako je potrebno
        If Common.GetRowCount("Interest_config", "", Nothing) <= 0 OrElse _
                  Not DBNullBool(Common.GetSingleValue("Interest_config", "startup_passed", "", "", "id")) Then
            Dim f As New frmStartInfoScreen
            If f.ShowDialog <> DialogResult.OK Then Exit Sub
        End If

        If CheckLicense() = False Then Exit Sub

        SetCulture()
        AppMainForm = New frmMainForm
        AppMainForm.Initialize()
        AppMainForm.IInterest = Me
        RaiseEvent ApplicationInitialized()

        ' Blocks until the main form closes, which is also how ProceedWithUpdate ends the program;
        ' only then is the connection closed.
        Application.Run(AppMainForm)
        Common.Disconnect()

    End Sub

    Public Sub SetDataService(ByVal DataSrvURL As String) Implements InterestInterface.IInterest.SetDataService
        If Trim(DataSrvURL) = "" Then Exit Sub
        Variables.DataServiceURL = Trim(DataSrvURL)
    End Sub

    Public Sub UpdateAvailable(ByVal Version As String, ByVal DateFrom As String, ByVal Description As String) Implements InterestInterface.IInterest.UpdateAvailable

        With AppMainForm
            .PanelInfo.Visible = True
            .InfoVersion.Text = Version
            .InfoDateFrom.Text = DateFrom
            .UpdateDescription = Description
        End With

    End Sub

    Public Sub GetLicenseAndVersion(ByRef ApplicationID As String, ByRef Version As String, ByRef LicenseID As String) Implements InterestInterface.IInterest.GetLicenseAndVersion
        Dim License As JalnoRo.Licensing.JalnoRoLicense = CreateLicense()
        ' The ByRef outputs are filled only for a valid, non-evaluation license that is not
        ' disabled in the service; otherwise they keep the caller's values.
        If License.IsValid(False) AndAlso _
                            Not License.IsEvaluation AndAlso _
                            Not License.IsLicenseDisabledInService Then

            ApplicationID = Variables.AppID
            LicenseID = License.ID.ToString
            Version = System.Reflection.Assembly.GetExecutingAssembly().GetName().Version.ToString

        End If
    End Sub

    Friend Sub ProceedWithUpdate() Implements InterestInterface.IInterest.ProceedWithUpdate

        If MsgBox("Instalacija nove verzije ugasit će program, te instalirati novi. " & vbLf & vbLf & _
             "Nastaviti sa instalacijom?", MsgBoxStyle.YesNo + MsgBoxStyle.Question) _
             <> MsgBoxResult.Yes Then Exit Sub

        ' The host is told first; closing the form then ends Application.Run in Initialize.
        RaiseEvent StartUpdate()
        AppMainForm.Close()

    End Sub

    Public Sub SetSubscriptionInfo(ByVal IsSubscripted As Boolean, ByVal SubscriptionDate As Date, ByVal SubscriptionDays As Integer) Implements InterestInterface.IInterest.SetSubscriptionInfo
        Functions.SetSubscriptionInfo(IsSubscripted, SubscriptionDate, SubscriptionDays)
    End Sub

    Public Sub SetNotification(ByVal NotificationText As String) Implements InterestInterface.IInterest.SetNotification
        AppMainForm.lblNotification.Caption = NotificationText
    End Sub

End Class
