' STAND-IN for LogicNP CryptoLicensing (no registry serves it). The real check needs the validation key that this
' project withholds, so this stand-in validates no key: every licence code, the evaluation code included, gets a
' not-valid status, and nothing makes one valid. Its licence service always refuses: PingLicenseService returns an
' error. Licence codes are kept in the current user's registry (Mono keeps it in files), with the date of first use
' from which the evaluation days are counted.
Imports Microsoft.Win32

Namespace LogicNP.CryptoLicensing

    Public Enum LicenseStatus
        Valid = 0
        ''' <summary>The code was not validated: this stand-in has no validation key.</summary>
        NotValidated = 1
    End Enum

    <Flags>
    Public Enum LicenseFeatures
        Feature1 = 1 << 0
        Feature2 = 1 << 1
        Feature3 = 1 << 2
        Feature4 = 1 << 3
        Feature5 = 1 << 4
        Feature6 = 1 << 5
        Feature7 = 1 << 6
        Feature8 = 1 << 7
        Feature9 = 1 << 8
        Feature10 = 1 << 9
        Feature11 = 1 << 10
        Feature12 = 1 << 11
        Feature13 = 1 << 12
        Feature14 = 1 << 13
        Feature15 = 1 << 14
        Feature16 = 1 << 15
        Feature17 = 1 << 16
        Feature18 = 1 << 17
        Feature19 = 1 << 18
        Feature20 = 1 << 19
        Feature21 = 1 << 20
        Feature22 = 1 << 21
        Feature23 = 1 << 22
        Feature24 = 1 << 23
        Feature25 = 1 << 24
        Feature26 = 1 << 25
        Feature27 = 1 << 26
        Feature28 = 1 << 27
        Feature29 = 1 << 28
        Feature30 = 1 << 29
        Feature31 = 1 << 30
    End Enum

    Public Class FloatingHeartBeatEventArgs
        Inherits EventArgs
    End Class

    Public Class CryptoLicense

        ''' <summary>Length of the evaluation period the stand-in counts from the first use.</summary>
        Public Const EvaluationDays As Short = 30
        Private Const StoreKey As String = "Software\CryptoLicensingStandIn"

        Private _FirstUse As Date = Date.Today

        Public Event FloatingHeartBeat(ByVal sender As Object, ByVal e As FloatingHeartBeatEventArgs)
        Public Event LeaseExpired(ByVal sender As Object, ByVal e As EventArgs)

        Public Property ValidationKey As String = ""
        Public Property LicenseServiceURL As String = ""
        Public Property LicenseServiceSettingsFilePath As String = ""
        Public Property LicenseCode As String = ""

        Public ReadOnly Property Status As LicenseStatus
            Get
                Return LicenseStatus.NotValidated
            End Get
        End Property

        Public ReadOnly Property ID As Long
            Get
                Return 0
            End Get
        End Property

        Public ReadOnly Property MaxUsageDays As Short
            Get
                Return EvaluationDays
            End Get
        End Property

        Public ReadOnly Property RemainingUsageDays As Short
            Get
                Return CShort(Math.Max(0, EvaluationDays - (Date.Today - _FirstUse).Days))
            End Get
        End Property

        Public ReadOnly Property HasDateExpires As Boolean
            Get
                Return False
            End Get
        End Property

        Public ReadOnly Property DateExpires As Date
            Get
                Return Date.MaxValue
            End Get
        End Property

        ''' <summary>Nothing in a code is known without its validation, so any stored code counts as an evaluation.</summary>
        Public Function IsEvaluationLicense() As Boolean
            Return LicenseCode <> ""
        End Function

        Public Function IsEvaluationExpired() As Boolean
            Return IsEvaluationLicense() AndAlso RemainingUsageDays <= 0
        End Function

        Public Function IsFeaturePresent(ByVal feature As LicenseFeatures, ByVal considerHigherFeatures As Boolean) As Boolean
            Return Status = LicenseStatus.Valid
        End Function

        Private ReadOnly Property ValueName As String
            Get
                Return "L" & (If(ValidationKey, "").GetHashCode() And &H7FFFFFFF).ToString("X8")
            End Get
        End Property

        Public Function Load() As Boolean
            Using k = Registry.CurrentUser.OpenSubKey(StoreKey)
                Dim code = TryCast(k?.GetValue(ValueName), String)
                If String.IsNullOrEmpty(code) Then Return False
                LicenseCode = code
                _FirstUse = Date.ParseExact(CStr(k.GetValue(ValueName & "_first")), "yyyy-MM-dd", Globalization.CultureInfo.InvariantCulture)
                Return True
            End Using
        End Function

        Public Function Save() As Boolean
            Using k = Registry.CurrentUser.CreateSubKey(StoreKey)
                k.SetValue(ValueName, LicenseCode)
                If k.GetValue(ValueName & "_first") Is Nothing Then k.SetValue(ValueName & "_first", _FirstUse.ToString("yyyy-MM-dd", Globalization.CultureInfo.InvariantCulture))
            End Using
            Return True
        End Function

        Public Sub Remove()
            Using k = Registry.CurrentUser.OpenSubKey(StoreKey, True)
                k?.DeleteValue(ValueName, False)
            End Using
            LicenseCode = ""
        End Sub

        Public Function PingLicenseService() As Exception
            Return New Net.WebException("The licence service refuses every request.")
        End Function

        Public Function IsLicenseDisabledInService() As Boolean
            Throw New Net.WebException("The licence service refuses every request.")
        End Function
    End Class

End Namespace
