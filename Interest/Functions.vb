' Starts the program: it reads command-line switches, builds a shared and a per-user data folder,
' then loads a library from the shared folder, creates its IInterest type and hands control to its
' Initialize call. The loaded assembly, the IInterest instance and the updater sit in module
' fields that the event handlers share. When the library raises ApplicationInitialized, a
' five-second timer reports update and subscription status back to it. When it raises StartUpdate,
' Main runs the updater after Initialize returns and then loads the library again.
Imports System.Reflection
Imports System.Security.Policy
Imports System.Windows.Forms

Public Module Functions
    Private iCounter As Integer = 0

    Private WithEvents IInterest As InterestInterface.IInterest

    Dim ApplicationDomain As AppDomain
    Dim sAppDomainName As String = ""
    Public ApplicationName As String = "Interest"
    Public ApplicationDataPath As String = ""
    Public UserDataPath As String = ""
    Private assembly As System.Reflection.Assembly

    Private bQuit As Boolean = False
    Private CommandUsername As String = ""
    Private CommandPassword As String = ""
    Private CommandDataService As String = ""
    Private TestMode As Boolean = False

    Dim WithEvents Upd As JalnoRo.ObdaBex.Update.Updater
    Dim WithEvents UpdateTimer As Timer
    Private sAppID As String = ""
    Private sAppVersion As String = ""
    Private sAppLicenseID As String = ""

    Private UpdateEnabled As Boolean = False

    Public Sub Main()

        Application.EnableVisualStyles()
        Application.SetCompatibleTextRenderingDefault(False)

        DevExpress.UserSkins.BonusSkins.Register()
        DevExpress.UserSkins.OfficeSkins.Register()

        DevExpress.Skins.SkinManager.EnableFormSkins()
        DevExpress.LookAndFeel.UserLookAndFeel.Default.SkinName = "Office 2007 Blue"

        Dim sval As String
        ' Each argument is split on "=" and its name is trimmed and compared case-insensitively;
        ' with "DataService=abc=def" only the second part is kept, so CommandDataService becomes
        ' "abc", while TESTMODE needs no value.
        For Each sval In My.Application.CommandLineArgs
            Dim sArg() As String = sval.Split("="c)
            Select Case Trim(sArg(0)).ToUpper
                Case "DATASERVICE"
                    If sArg.Length > 1 Then
                        CommandDataService = Trim(sArg(1))
                    End If

                Case "TESTMODE"
                    TestMode = True

            End Select
        Next

        ' Must run before LoadConsole, which builds its load path from ApplicationDataPath.
        LoadSettings()

        ' One pass per run of the hosted library; the loop repeats only when a StartUpdate event
        ' during that run set UpdateEnabled, and clearing it first means a second update needs a
        ' new request.
        Do
            LoadConsole()
            If UpdateEnabled = True Then
                UpdateEnabled = False
                Upd.Update()
            Else
                Exit Do
            End If
        Loop


    End Sub

    Private Sub LoadConsole()

        Dim frmStart As New Interest.frmStart
        frmStart.Show()
        frmStart.Refresh()

        Dim sAppDataPath As String
        Dim s As String
        Dim setup As New AppDomainSetup()
        sAppDataPath = Interest.ApplicationDataPath
        ' Adds the trailing separator so that appending "AlneFen.dll" below yields a file inside
        ' the folder.
        If Right(sAppDataPath, 1) <> "\" Then
            sAppDataPath &= "\"
        End If
        setup.ApplicationBase = sAppDataPath
        Application.DoEvents()

        ' Create an evidence object to give the default zone of execution. 
        Dim myEvidence As Evidence = AppDomain.CurrentDomain.Evidence
        Dim newEvidence As New Evidence(myEvidence)

        Application.DoEvents()
        ' A new GUID gives each pass of Main's loop its own domain name.
        sAppDomainName = "AlneFen" & System.Guid.NewGuid.ToString
        ApplicationDomain = AppDomain.CreateDomain(sAppDomainName)

        ' Removing before adding keeps repeated passes from attaching the resolve handler more
        ' than once.
        RemoveHandler AppDomain.CurrentDomain.AssemblyResolve, AddressOf MyResolveEventHandler
        AddHandler AppDomain.CurrentDomain.AssemblyResolve, AddressOf MyResolveEventHandler

        Application.DoEvents()
        s = sAppDataPath & "AlneFen.dll"
        If Not System.IO.File.Exists(s) Then
            MsgBox("Ne mogu pronaći glavnu datoteku " & s & ". Program završava sa radom.")
            Exit Sub
        End If

        ' Outside test mode the assembly is loaded from a byte array, so the file is not held
        ' open; test mode loads it directly from its path.
        If TestMode = False Then
            Dim bytes As Byte() = System.IO.File.ReadAllBytes(s)
            assembly = System.Reflection.Assembly.Load(bytes)
        Else
            assembly = System.Reflection.Assembly.LoadFile(s)
        End If

        Application.DoEvents()

        Dim myAssemblyName As AssemblyName = assembly.GetName
        ' The type name is the assembly's simple name plus ".IInterest", so an assembly named X
        ' must define X.IInterest.
        Dim t As Type = assembly.GetType(myAssemblyName.Name & ".IInterest")
        Application.DoEvents()
        Dim AssembliesToLoad() As AssemblyName = assembly.GetReferencedAssemblies()

        Dim o As Object = Activator.CreateInstance(t)
        ' Assigning to the WithEvents field connects the ApplicationInitialized and StartUpdate
        ' handlers below.
        IInterest = o
        Application.DoEvents()

        ' The three fields are passed here before the updater receives them in SetParameters.
        IInterest.GetLicenseAndVersion(sAppID, sAppVersion, sAppLicenseID)

        Application.DoEvents()
        Upd = New JalnoRo.ObdaBex.Update.Updater
        With Upd
            .DataServiceURL = CommandDataService
            .SetParameters(sAppID, sAppVersion, sAppLicenseID)
            .ApplicationName = "JalnoRo Software Interest"
            .ApplicationManufacturer = "JalnoRo Software"
            .ApplicationDescription = "Program za izračun kamata i obradu uplata"
            .ApplicationImage = My.Resources.Resources.Calendar_day.ToBitmap
            .InstalationPath = ApplicationDataPath
        End With
        Application.DoEvents()

        IInterest.SetDataService(CommandDataService)
        Application.DoEvents()

        ' The splash form goes away before Initialize, which runs until the hosted application
        ' returns control to Main's loop.
        frmStart.Close()
        frmStart.Dispose()

        IInterest.Initialize(sAppDataPath, UserDataPath)
        ' Clearing the WithEvents field detaches its handlers before the domain is unloaded.
        IInterest = Nothing
        'Unload the application domain and everything in it. 
        System.AppDomain.Unload(ApplicationDomain)
        assembly = Nothing
        t = Nothing
    End Sub

    ''' <summary>
    ''' Answers a failed load only for assemblies the loaded library references, matching on the
    ''' text before the first comma; a request "Foo, Version=..." loads ApplicationDataPath\Foo.dll.
    ''' Other names return Nothing and the load fails as usual.
    ''' </summary>
    Public Function MyResolveEventHandler(ByVal sender As Object, ByVal args As ResolveEventArgs) As [Assembly]

        Dim AssembliesToLoad() As AssemblyName = assembly.GetReferencedAssemblies()
        Dim ass As AssemblyName
        For Each ass In AssembliesToLoad
            If ass.FullName.Substring(0, ass.FullName.IndexOf(",")) = args.Name.Substring(0, args.Name.IndexOf(",")) Then
                Dim file As String = ApplicationDataPath & "\" & args.Name.Substring(0, args.Name.IndexOf(",")) & ".dll"
                Dim dll As Reflection.Assembly = System.Reflection.Assembly.LoadFrom(file)
                Return dll
            End If
        Next
        Return Nothing
    End Function

    Public Sub LoadSettings()

        ' Shared for all users: CommonApplicationData\<CompanyName>\ObdaBex\INT.
        ApplicationDataPath = System.Environment.GetFolderPath(System.Environment.SpecialFolder.CommonApplicationData)
        ApplicationDataPath = System.IO.Path.Combine(ApplicationDataPath, My.Application.Info.CompanyName)
        ApplicationDataPath = System.IO.Path.Combine(ApplicationDataPath, "ObdaBex")
        ApplicationDataPath = System.IO.Path.Combine(ApplicationDataPath, "INT")

        ' The per-user folder mirrors the shared one but uses ApplicationName where the shared
        ' path has a fixed folder name.
        UserDataPath = System.Environment.GetFolderPath(System.Environment.SpecialFolder.ApplicationData)
        UserDataPath = System.IO.Path.Combine(UserDataPath, My.Application.Info.CompanyName)
        UserDataPath = System.IO.Path.Combine(UserDataPath, Interest.ApplicationName)
        UserDataPath = System.IO.Path.Combine(UserDataPath, "INT")

    End Sub

    Private Sub UpdateTimer_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles UpdateTimer.Tick
        Try
            ' Stopping first makes the check run once for each start of the timer.
            UpdateTimer.Stop()

            Dim subinfo As JalnoRo.ObdaBex.Update.Updater.SubscriptionInfo
            Dim UpdAvail As Boolean
            Dim NewVersion As String = ""
            Dim sURL As String = ""
            Dim sMessage As String = ""

            UpdAvail = Upd.IsUpdateAvailable(NewVersion, sURL, sMessage)
            If UpdAvail = True Then
                IInterest.UpdateAvailable(NewVersion, sURL, sMessage)
            End If

            subinfo = Upd.GetSubscriptionInfo
            IInterest.SetSubscriptionInfo(subinfo.IsSubscripted, subinfo.SubscriptionDate, subinfo.SubscriptionEndsInDays)
        Catch ex As Exception
            ' Errors go to the library as a notification instead of a message box.
            IInterest.SetNotification(ex.Message)
        End Try

    End Sub

    Private Sub IInterest_ApplicationInitialized() Handles IInterest.ApplicationInitialized
        Try
            ' The first update check runs five seconds after the library reports it is ready; a
            ' Windows Forms timer raises Tick on the thread running the message loop.
            UpdateTimer = New Timer
            With UpdateTimer
                .Interval = 5000
                .Start()
            End With

        Catch ex As Exception
            ShowMessage(ex)
        End Try
    End Sub

    Private Sub IInterest_StartUpdate() Handles IInterest.StartUpdate
        ' Only marks the request; Main runs the updater once Initialize has returned.
        UpdateEnabled = True
    End Sub

    Private Sub Upd_OnError(ByVal source As Object, ByVal e As System.EventArgs, ByVal ex As System.Exception) Handles Upd.OnError
        ShowMessage(ex)
    End Sub

    Private Sub ShowMessage(ByVal ex As System.Exception)
        MsgBox(ex.Message.ToString())
    End Sub

End Module
