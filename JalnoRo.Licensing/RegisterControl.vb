''' <summary>
''' Shows a license's evaluation status and lets the user buy a license or enter one. Initialize
''' must run after the License field is set, since it and every handler read that field. Initialize
''' fills the {0}/{1} placeholders in the designer label text and sets up the evaluation progress
''' bar. The host learns of a successfully entered license only through LicenseEntered, and of the
''' close button only through CloseButton.
''' </summary>
Public Class RegisterControl
    Friend License As JalnoRoLicense = Nothing

    Friend Event LicenseEntered(ByVal sender As Object, ByVal e As EventArgs)
    Friend Event CloseButton(ByVal sender As Object, ByVal e As EventArgs)

    Friend Sub Initialize()
        Try
            ' Formatting consumes the placeholders, so a second call finds none left to fill.
            LicenseInfo.Text = String.Format(LicenseInfo.Text, License.ApplicationName)
            PurchaseInfo.Text = String.Format(PurchaseInfo.Text, License.ApplicationName)

            PurchaseButton.Enabled = Not (License.PurchaseURL = "")

            If License.IsEvaluation Then
                EvaluationProgress.Properties.Minimum = 0
                EvaluationProgress.Properties.Maximum = License.MaxUsageDays
                ' Shows the days left out of the full period: for example, 12 remaining of 30
                ' gives 12 on a 0–30 bar.
                EvaluationProgress.EditValue = License.RemainingUsageDays

                If License.IsEvaluationExpired Then
                    EvaluationProgress.EditValue = 0
                    EvaluationInfo.Text = Translate(31, "")
                    EvaluationProgress.Visible = False
                    pb_close.Text = Translate(30, "")
                Else
                    EvaluationInfo.Text = String.Format(EvaluationInfo.Text, License.RemainingUsageDays, License.MaxUsageDays)
                End If
            Else
                EvaluationProgress.Visible = False
                EvaluationInfo.Visible = False
            End If


        Catch ex As Exception
            MsgBox(ex.Message.ToString)
        End Try
    End Sub

    Private Sub PurchaseButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PurchaseButton.Click
        Try
            Dim URL As String = Trim(License.PurchaseURL)
            ' A PurchaseURL of only spaces passes Initialize's check and enables the button, but
            ' it trims to "" here and falls back to this default.
            If URL = "" Then URL = "http://www.vendorshop.example/purchase.aspx"
            System.Diagnostics.Process.Start(URL & "?id=" & License.ApplicationStoreID)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, Nothing)
        End Try
    End Sub

    Private Sub LicenseButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LicenseButton.Click
        Try
            Dim frm As New frmEnterLicense
            frm.License = License
            ' A cancelled or otherwise closed dialog raises no event.
            If frm.ShowDialog(Me) <> DialogResult.OK Then Return
            RaiseEvent LicenseEntered(Me, New EventArgs())
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, Nothing)
        End Try
    End Sub

    Private Sub pb_close_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pb_close.Click
        ' Passes the button itself as sender, not this control.
        RaiseEvent CloseButton(sender, New EventArgs())
    End Sub
End Class
