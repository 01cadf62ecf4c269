''' <summary>
''' The contract between the launcher (Interest.exe) and the main module (AlneFen.dll, class
''' AlneFen.IInterest), which the launcher loads by reflection from the data folder.
''' </summary>
Public Interface IInterest
    Event StartUpdate()
    Event ApplicationInitialized()

    Sub Initialize(ByVal sApplicationDataPath As String, ByVal sUserDataPath As String)
    Sub SetDataService(ByVal DataSrvURL As String)
    Sub UpdateAvailable(ByVal Version As String, ByVal DateFrom As String, ByVal Description As String)
    Sub GetLicenseAndVersion(ByRef ApplicationID As String, ByRef Version As String, ByRef LicenseID As String)
    Sub ProceedWithUpdate()
    Sub SetSubscriptionInfo(ByVal IsSubscripted As Boolean, ByVal SubscriptionDate As Date, ByVal SubscriptionDays As Integer)
    Sub SetNotification(ByVal NotificationText As String)
End Interface
