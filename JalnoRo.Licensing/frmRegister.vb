''' <summary>
''' Hosts two controls sharing the caller's License object, assigned before either Initialize runs;
''' RegCtrl's close button or a license entry ends the dialog with OK.
''' </summary>
Public Class frmRegister
    Friend License As JalnoRoLicense = Nothing
    Private Sub frmRegister_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            AppCtrl.License = License
            RegCtrl.License = License

            AppCtrl.Initialize()
            RegCtrl.Initialize()


        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub RegCtrl_CloseButton(ByVal sender As Object, ByVal e As System.EventArgs) Handles RegCtrl.CloseButton
        DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub RegCtrl_LicenseEntered(ByVal sender As Object, ByVal e As System.EventArgs) Handles RegCtrl.LicenseEntered
        DialogResult = Windows.Forms.DialogResult.OK
    End Sub
End Class
