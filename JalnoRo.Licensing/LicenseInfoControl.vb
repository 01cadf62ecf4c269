''' <summary>
''' Shows the type and number of the License field's license; set License, then call Initialize,
''' which hides LicenseButton when there is none. Invalid or evaluation licenses show text 32 and a
''' dash, plus text 31 if expired; otherwise text 33 and License.ID. A successful Register refreshes
''' this.
''' </summary>
Public Class LicenseInfoControl

    Public License As JalnoRoLicense = Nothing

    Public Sub Initialize()

        If License Is Nothing Then
            LicenseButton.Visible = False
        Else
            If License.IsValid(False) = False OrElse License.IsEvaluation = True Then
                TipLicence.Text = Translate(32).ToUpper
                BrojLicence.Text = "-"
                If License.IsEvaluationExpired = True Then
                    TipLicence.Text = TipLicence.Text & " (" & Translate(31) & ")"
                End If
            Else
                TipLicence.Text = Translate(33).ToUpper
                BrojLicence.Text = License.ID.ToString
            End If
        End If
    End Sub

    Private Sub LicenseButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LicenseButton.Click
        If License.Register = True Then
            Initialize()
        End If
    End Sub

End Class
