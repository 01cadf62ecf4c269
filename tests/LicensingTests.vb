Imports System.Globalization
Imports System.Threading
Imports JalnoRo.Licensing

Public Class LicensingTests

    ''' <summary>
    ''' The thread culture is set first because it picks the language of the status texts; the
    ''' random key and ClearLicence make each licence start with nothing stored.
    ''' </summary>
    Private Shared Function NewLicense(ByVal culture As String) As JalnoRoLicense
        Thread.CurrentThread.CurrentCulture = New CultureInfo(culture)
        Dim l As New JalnoRoLicense With {.ValidationKey = "test-" & Guid.NewGuid.ToString, .EvaluationLicense = "EVALUATION-CODE",
                                          .ApplicationName = "Interest", .ApplicationDescription = "Kamate", .ApplicationManufacturer = "JalnoRo Software"}
        l.ClearLicence()
        Return l
    End Function

    <Fact>
    Public Sub FirstCheckStoresTheEvaluationCodeAndNoCodeIsValid()
        Dim l = NewLicense("hr-HR")
        ' The first check fails, yet it stores the evaluation code, so IsEvaluation is true and no
        ' usage days are spent yet.
        Assert.False(l.IsValid(False))
        Assert.True(l.IsEvaluation)
        Assert.Equal(l.MaxUsageDays, l.RemainingUsageDays)
        ' An evaluation licence enables no feature, here feature 1.
        Assert.False(l.IsFeaturePresent(1))
        ' Cleared again so the stored licence does not carry over into other tests.
        l.ClearLicence()
    End Sub

    <Fact>
    Public Sub EnteredKeyIsRefusedWithTheTranslatedStatus()
        Dim err As String = ""
        Assert.False(NewLicense("hr-HR").ValidateNewLicense("ANY-KEY", err))
        ' The status number in brackets is part of the message, and only its wording changes with
        ' the culture.
        Assert.Equal("LICENCA NIJE VALJANA (2).", err)
        NewLicense("en-US").ValidateNewLicense("ANY-KEY", err)
        Assert.Equal("THE LICENCE IS NOT VALID (2).", err)
        ' A language without texts falls back to English.
        NewLicense("de-DE").ValidateNewLicense("ANY-KEY", err)
        Assert.Equal("THE LICENCE IS NOT VALID (2).", err)
    End Sub

    <Fact>
    Public Sub UnreachableLicenceServiceDisablesNothing()
        ' The licence service cannot be reached in tests, and that failure reads as not disabled.
        Assert.False(NewLicense("hr-HR").IsLicenseDisabledInService())
    End Sub

    <Fact>
    Public Sub RegistrationDialogShowsTheEvaluationAndItsCloseButtonReturnsOk()
        Dim l = NewLicense("hr-HR")
        l.IsValid(False)
        Dim seen As String = ""
        ' A Windows Forms timer ticks on the UI thread, so it keeps running inside the message
        ' loop while the dialog that Register shows is open.
        Dim t As New Windows.Forms.Timer With {.Interval = 200}
        AddHandler t.Tick, Sub()
                               For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
                                   If TypeOf f Is frmRegister Then
                                       ' The timer is stopped before the click so a later tick
                                       ' cannot handle the dialog a second time.
                                       t.Stop()
                                       seen = String.Join("|", f.Controls.Find("EvaluationInfo", True).Select(Function(c) c.Text))
                                       CType(f.Controls.Find("pb_close", True)(0), Button).PerformClick()
                                   End If
                               Next
                           End Sub
        t.Start()
        ' Closing the dialog with pb_close makes Register return True.
        Assert.True(l.Register())
        ' The remaining usage days must appear among the EvaluationInfo texts captured from the
        ' dialog.
        Assert.Contains(l.RemainingUsageDays.ToString, seen)
        l.ClearLicence()
    End Sub

End Class
