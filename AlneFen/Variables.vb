Imports JalnoRo.Database

''' <summary>
''' The main module's globals: the open database, the data paths, the data service, the language texts,
''' the subscription state and the notifications waiting for the status bar.
''' </summary>
Friend Module Variables

    Friend Const APP_NASLOV As String = "Interest"
    Friend Const AppID As String = "INT"
    Friend Const DatabaseName As String = "AlneFenData.sdf"

    Friend Common As DatabaseLayer
    Friend ApplicationDataPath As String = ""
    Friend UserDataPath As String = ""
    Friend DatabasePath As String = ""
    Friend DataServiceURL As String = ""

    Friend LanguageStringTable As DataTable
    Friend AppUICulture As String = "hr-HR"
    Friend AppCultureID As String = "hr"

    Friend UpdateQueue As New List(Of String)
    Friend IsSubscripted As Boolean = False
    Friend SubscriptionDate As Date
    Friend SubscriptionDays As Integer = -1

    ' The error dialog: the support address it mails errors to, and whether it may save them.
    Friend ErrorSupportEmail As String = "podrska@vendor.example"
    Friend ErrorSave As Boolean = True

End Module
