Imports System.Threading
Imports LogicNP.CryptoLicensing
Imports System.Windows.Forms

Public Class JalnoRoLicense

#Region "Private Fields"

    ''' <summary>
    ''' Key text given to the underlying license object whenever ValidationKey is set; it is held
    ''' here so the getter can return it.
    ''' </summary>
    Private _ValidationKey As String
    ''' <summary>
    ''' Fallback license code that IsValid applies and saves when no stored license loads, or when
    ''' the loaded status matches none of the listed codes; the empty default means no fallback is
    ''' applied.
    ''' </summary>
    Private _EvaluationLicense As String = ""
    Private _StorageMode As LicenseStorageMode
    Private _PurchaseURL As String = "http://www.vendor.example"

    Private _ApplicationImage As Image
    Private _ApplicationName As String
    Private _ApplicationDescription As String
    Private _ApplicationManufacturer As String
    Private _ApplicationStoreID As String
    Private _LicenseServiceURL As String
    Private _LastError As String = ""
    ''' <summary>
    ''' Bare name kept for the getter; the setter builds the full settings path from it.
    ''' </summary>
    Private _LicenseServiceSettingsFilePath As String = ""

#End Region

#Region "Public Properties"

    ''' <summary>
    ''' The setter passes the key straight to the license object, so setting it after construction
    ''' takes effect for the next Load or status read.
    ''' </summary>
    Public Property ValidationKey() As String
        Get
            Return _ValidationKey
        End Get
        Set(ByVal value As String)
            _ValidationKey = value
            License.ValidationKey = _ValidationKey
        End Set
    End Property

    Public Property EvaluationLicense() As String
        Get
            Return _EvaluationLicense
        End Get
        Set(ByVal value As String)
            _EvaluationLicense = value
        End Set
    End Property

    Public Property StorageMode() As LicenseStorageMode
        Get
            Return _StorageMode
        End Get
        Set(ByVal value As LicenseStorageMode)
            _StorageMode = value
        End Set
    End Property

    ''' <summary>
    ''' Read live from the license object on each access, so it reflects any LicenseCode assigned
    ''' since the last read.
    ''' </summary>
    Public ReadOnly Property Status() As LicenseStatus
        Get
            Return License.Status
        End Get
    End Property

    Public ReadOnly Property ID() As Long
        Get
            Return License.ID
        End Get
    End Property

    Public Property PurchaseURL() As String
        Get
            Return _PurchaseURL
        End Get
        Set(ByVal value As String)
            _PurchaseURL = value
        End Set
    End Property

    Public Property ApplicationImage() As Image
        Get
            Return _ApplicationImage
        End Get
        Set(ByVal value As Image)
            _ApplicationImage = value
        End Set
    End Property

    Public Property ApplicationName() As String
        Get
            Return _ApplicationName
        End Get
        Set(ByVal value As String)
            _ApplicationName = value
        End Set
    End Property

    Public Property ApplicationDescription() As String
        Get
            Return _ApplicationDescription
        End Get
        Set(ByVal value As String)
            _ApplicationDescription = value
        End Set
    End Property

    Public Property ApplicationManufacturer() As String
        Get
            Return _ApplicationManufacturer
        End Get
        Set(ByVal value As String)
            _ApplicationManufacturer = value
        End Set
    End Property

    Public Property ApplicationStoreID() As String
        Get
            Return _ApplicationStoreID
        End Get
        Set(ByVal value As String)
            _ApplicationStoreID = value
        End Set
    End Property

    ''' <summary>
    ''' While nothing has been set, the getter returns the built-in service address; the constructor
    ''' relies on this to give the license object a service URL from the start.
    ''' </summary>
    Public Property LicenseServiceURL() As String
        Get
            ' An unset field is Nothing, which VB string comparison treats as equal to "", so the
            ' default branch is taken.
            If _LicenseServiceURL <> "" Then
                Return _LicenseServiceURL
            End If

            Return "http://licenseservice.vendor.example/service.asmx"
        End Get
        Set(ByVal value As String)
            _LicenseServiceURL = value
            License.LicenseServiceURL = _LicenseServiceURL
        End Set
    End Property


    Public ReadOnly Property LastError() As String
        Get
            Return _LastError
        End Get
    End Property

    ''' <summary>
    ''' The getter returns only the bare name, while the license object gets a path under App_Data;
    ''' for a value of "app" the library receives "%AppDomainAppPath%App_Data\app_settings.xml".
    ''' </summary>
    Public Property LicenseServiceSettingsFilePath() As String
        Get
            Return _LicenseServiceSettingsFilePath
        End Get
        Set(ByVal value As String)
            _LicenseServiceSettingsFilePath = value
            License.LicenseServiceSettingsFilePath = "%AppDomainAppPath%App_Data\" & value & "_settings.xml"
        End Set
    End Property

#End Region

#Region "Private Properties"

    ''' <summary>
    ''' Declared WithEvents so the Handles clauses below attach to whichever CryptoLicense instance
    ''' is assigned here; the constructor creates that instance before any property setter can use
    ''' it.
    ''' </summary>
    Private WithEvents License As CryptoLicense = Nothing

#End Region

#Region "Public Methods"

    ''' <summary>
    ''' Creates the license object first, so the property setters that forward values to it have a
    ''' target, then points it at the current or default service URL.
    ''' </summary>
    Public Sub New()
        License = New CryptoLicense()
        License.LicenseServiceURL = LicenseServiceURL

        ' Set current culture for translations
        Functions.CurrentCultureCode = Thread.CurrentThread.CurrentCulture.ToString()
        ' Loaded here so the later Translate calls in IsValid and GetStatusText use the culture
        ' read from the current thread.
        Functions.LoadLanguageStringTable()
    End Sub

    Sub Close()
        Finalize()
    End Sub

    ''' <summary>
    ''' Load and Save are Friend so other code in this assembly, such as the registration form, can
    ''' use the same storage as this class.
    ''' </summary>
    Friend Function Load() As Boolean
        Return License.Load()
    End Function

    Friend Function Save() As Boolean
        Return License.Save()
    End Function

    ''' <summary>
    ''' Returns whether the license is valid and, unless ShowMessage is False, shows a message box
    ''' for any error text in _LastError.
    ''' </summary>
    Public Function IsValid(Optional ByVal ShowMessage As Boolean = True) As Boolean
        ' When no stored license loads, the evaluation code, if one is configured, is assigned and
        ' saved, so a first run starts from that code.
        If Load() = False Then
            If _EvaluationLicense <> "" Then
                License.LicenseCode = _EvaluationLicense
            End If
            Save()
        ElseIf License.Status <> LicenseStatus.Valid Then
            ' The status is compared as a plain integer against fixed codes, and each listed code
            ' maps to one numbered translated message; a status outside this list reaches Case
            ' Else.
            Select Case CInt(License.Status)

                Case 64
                    _LastError = Functions.Translate(8, "")

                Case 8388608
                    _LastError = Functions.Translate(25, "")

                Case 16384
                    _LastError = Functions.Translate(16, "")

                Case 2097152
                    _LastError = Functions.Translate(23, "")

                Case 262144
                    _LastError = Functions.Translate(20, "")

                Case 524288
                    _LastError = Functions.Translate(21, "")

                Case 1048576
                    _LastError = Functions.Translate(22, "")

                Case 26496
                    _LastError = Functions.Translate(28, "")

                Case 1024
                    _LastError = Functions.Translate(12, "")

                Case 512
                    _LastError = Functions.Translate(11, "")

                Case 16
                    _LastError = Functions.Translate(6, "")

                Case 2048
                    _LastError = Functions.Translate(13, "")
                    ' For this status and for the one at 32768, the method returns True at once,
                    ' so no message box is shown and the final status test is skipped.
                    Return True

                Case 65536
                    _LastError = Functions.Translate(18, "")

                Case 4096
                    _LastError = Functions.Translate(14, "")

                Case 33554429
                    _LastError = Functions.Translate(27, "")

                Case 4194304
                    _LastError = Functions.Translate(24, "")

                Case 8
                    _LastError = Functions.Translate(5, "")

                Case 1
                    _LastError = Functions.Translate(2, "")

                Case 16777216
                    _LastError = Functions.Translate(26, "")

                Case 8192
                    _LastError = Functions.Translate(15, "")

                Case 2
                    _LastError = Functions.Translate(3, "")

                Case 32768
                    _LastError = Functions.Translate(17, "")
                    Return True

                Case 4
                    _LastError = Functions.Translate(4, "")

                Case 131072
                    _LastError = Functions.Translate(19, "")

                Case 256
                    _LastError = Functions.Translate(10, "")

                Case 128
                    _LastError = Functions.Translate(9, "")

                Case 32
                    _LastError = Functions.Translate(7, "")

                ' A loaded license whose status is not in the list is replaced by the evaluation
                ' code when one is configured, and the license is saved either way.
                Case Else
                    If _EvaluationLicense <> "" Then
                        License.LicenseCode = _EvaluationLicense
                    End If
                    Save()

            End Select
        End If

        If _LastError <> "" Then
            If ShowMessage = True Then
                MsgBox(_LastError, MsgBoxStyle.Information)
            End If
        End If

        ' Status is read again here, so a LicenseCode assigned in the branches above decides the
        ' result.
        Return Status = LicenseStatus.Valid
    End Function

    Public Function IsEvaluation() As Boolean
        Return License.IsEvaluationLicense()
    End Function

    Public Function IsEvaluationExpired() As Boolean
        Return License.IsEvaluationExpired()
    End Function

    Public Function RemainingUsageDays() As Int16
        Return License.RemainingUsageDays
    End Function

    Public Function MaxUsageDays() As Int16
        Return License.MaxUsageDays
    End Function

    Public Function DateExpires() As Date
        Return License.DateExpires
    End Function

    ''' <summary>
    ''' Counts calendar days from today to the expiry date and clamps the count into the Int16 range
    ''' before CShort converts it. An expiry 10 days ahead gives 10 and a past date gives 0. A
    ''' license with no expiry date returns Int16.MaxValue (32767), so callers see it as never
    ''' running out.
    ''' </summary>
    Public Function DaysToExpiration() As Int16
        If License.HasDateExpires Then
            Dim Days As Integer = CInt(DateDiff(DateInterval.Day, DateAndTime.Now.Date, License.DateExpires))

            If Days < 0 Then
                Return 0
            ElseIf Days > Int16.MaxValue Then
                Return Int16.MaxValue
            Else
                Return CShort(Days)
            End If
        End If

        Return Int16.MaxValue
    End Function

    ''' <summary>
    ''' Maps 1 through 31 to the matching library feature flag; any other number returns False
    ''' without asking the license. ConsiderHigherFeatures is passed through unchanged.
    ''' </summary>
    Public Function IsFeaturePresent(ByVal FeatureNum As Integer, Optional ByVal ConsiderHigherFeatures As Boolean = False) As Boolean
        Dim Feature As LicenseFeatures
        Select Case FeatureNum
            Case 1
                Feature = LicenseFeatures.Feature1
            Case 2
                Feature = LicenseFeatures.Feature2
            Case 3
                Feature = LicenseFeatures.Feature3
            Case 4
                Feature = LicenseFeatures.Feature4
            Case 5
                Feature = LicenseFeatures.Feature5
            Case 6
                Feature = LicenseFeatures.Feature6
            Case 7
                Feature = LicenseFeatures.Feature7
            Case 8
                Feature = LicenseFeatures.Feature8
            Case 9
                Feature = LicenseFeatures.Feature9
            Case 10
                Feature = LicenseFeatures.Feature10
            Case 11
                Feature = LicenseFeatures.Feature11
            Case 12
                Feature = LicenseFeatures.Feature12
            Case 13
                Feature = LicenseFeatures.Feature13
            Case 14
                Feature = LicenseFeatures.Feature14
            Case 15
                Feature = LicenseFeatures.Feature15
            Case 16
                Feature = LicenseFeatures.Feature16
            Case 17
                Feature = LicenseFeatures.Feature17
            Case 18
                Feature = LicenseFeatures.Feature18
            Case 19
                Feature = LicenseFeatures.Feature19
            Case 20
                Feature = LicenseFeatures.Feature20
            Case 21
                Feature = LicenseFeatures.Feature21
            Case 22
                Feature = LicenseFeatures.Feature22
            Case 23
                Feature = LicenseFeatures.Feature23
            Case 24
                Feature = LicenseFeatures.Feature24
            Case 25
                Feature = LicenseFeatures.Feature25
            Case 26
                Feature = LicenseFeatures.Feature26
            Case 27
                Feature = LicenseFeatures.Feature27
            Case 28
                Feature = LicenseFeatures.Feature28
            Case 29
                Feature = LicenseFeatures.Feature29
            Case 30
                Feature = LicenseFeatures.Feature30
            Case 31
                Feature = LicenseFeatures.Feature31
            Case Else
                Return False
        End Select
        Return License.IsFeaturePresent(Feature, ConsiderHigherFeatures)
    End Function

    Public Sub ClearLicence()
        License.Remove()
    End Sub

    ''' <summary>
    ''' Shows the registration form modally, handing it this instance, and reports True only when
    ''' the form closes with DialogResult.OK.
    ''' </summary>
    Public Function Register() As Boolean
        Dim FrmReg As New frmRegister
        FrmReg.License = Me
        If (FrmReg.ShowDialog() <> System.Windows.Forms.DialogResult.OK) Then
            Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' The new code replaces the current one on the license object even when it proves invalid, but
    ''' it is saved only when valid. On failure ValidationError receives the upper-cased status text
    ''' from GetStatusText; on success it is cleared.
    ''' </summary>
    Public Function ValidateNewLicense(ByVal NewLicense As String, Optional ByRef ValidationError As String = "") As Boolean
        License.LicenseCode = NewLicense

        ' The status is read once into a local, so the error text, the save decision and the
        ' return value all use the same reading.
        Dim Status As LicenseStatus = License.Status
        If Status <> LicenseStatus.Valid Then
            ValidationError = GetStatusText(Status).ToUpper()
        Else
            ValidationError = ""
        End If

        If Status = LicenseStatus.Valid Then
            Save()
        End If

        Return Status = LicenseStatus.Valid
    End Function

    ''' <summary>
    ''' First pings the license service. An unreachable service yields False, so the license is
    ''' reported as not disabled when the service cannot be reached.
    ''' </summary>
    Public Function IsLicenseDisabledInService() As Boolean
        Dim Exception As Exception = License.PingLicenseService()

        ' The server is not reachable
        If Exception IsNot Nothing Then
            Return False
        End If

        Return License.IsLicenseDisabledInService()
    End Function

#End Region

#Region "Private Methods"

    ''' <summary>
    ''' The handlers for FloatingHeartBeat and LeaseExpired are attached through Handles, but both
    ''' return without acting on the event.
    ''' </summary>
    Private Sub License_FloatingHeartBeat(ByVal sender As Object, ByVal e As FloatingHeartBeatEventArgs) Handles License.FloatingHeartBeat
    End Sub

    Private Sub License_LeaseExpired(ByVal sender As Object, ByVal e As EventArgs) Handles License.LeaseExpired
        Return
    End Sub

    ''' <summary>
    ''' Uses the same status-to-message mapping as IsValid. Any status not listed falls back to the
    ''' enum's own name from ToString, so callers always get non-empty text.
    ''' </summary>
    Private Function GetStatusText(ByVal Status As LicenseStatus) As String
        Select Case CInt(Status)
            Case 64
                Return Functions.Translate(8, "")
            Case 8388608
                Return Functions.Translate(25, "")
            Case 16384
                Return Functions.Translate(16, "")
            Case 2097152
                Return Functions.Translate(23, "")
            Case 262144
                Return Functions.Translate(20, "")
            Case 524288
                Return Functions.Translate(21, "")
            Case 1048576
                Return Functions.Translate(22, "")
            Case 26496
                Return Functions.Translate(28, "")
            Case 1024
                Return Functions.Translate(12, "")
            Case 512
                Return Functions.Translate(11, "")
            Case 16
                Return Functions.Translate(6, "")
            Case 2048
                Return Functions.Translate(13, "")
            Case 65536
                Return Functions.Translate(18, "")
            Case 4096
                Return Functions.Translate(14, "")
            Case 33554429
                Return Functions.Translate(27, "")
            Case 4194304
                Return Functions.Translate(24, "")
            Case 8
                Return Functions.Translate(5, "")
            Case 1
                Return Functions.Translate(2, "")
            Case 16777216
                Return Functions.Translate(26, "")
            Case 8192
                Return Functions.Translate(15, "")
            Case 2
                Return Functions.Translate(3, "")
            Case 32768
                Return Functions.Translate(17, "")
            Case 4
                Return Functions.Translate(4, "")
            Case 131072
                Return Functions.Translate(19, "")
            Case 256
                Return Functions.Translate(10, "")
            Case 128
                Return Functions.Translate(9, "")
            Case 32
                Return Functions.Translate(7, "")
            Case Else
                Return Status.ToString()
        End Select
    End Function

#End Region

#Region "Enumerations"

    ''' <summary>
    ''' Stored as Short; the members take the implicit values 0 to 3 in declaration order.
    ''' </summary>
    Public Enum LicenseStorageMode As Short
        None
        ToFile
        ToRegistry
        FromAssembly
    End Enum

#End Region


End Class
