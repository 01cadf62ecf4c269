''' <summary>
''' Collects license text by typing, pasting from the clipboard or loading a file, then passes the
''' trimmed text to License for validation, which the caller must set before showing the form.
''' Success closes the dialog with OK; failure shows ErrMsg and keeps the form open.
''' </summary>
Public Class frmEnterLicense
    Friend License As JalnoRoLicense = Nothing
    Private Sub pb_save_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pb_save.Click
        Dim ErrMsg As String = ""
        ' Surrounding whitespace is trimmed first, so pasted or loaded text with trailing newlines
        ' is validated without them.
        If License.ValidateNewLicense(Trim(LicenseText.Text), ErrMsg) Then
            ShowMessage(TranslateWithFormat(29, "", License.ApplicationName), "")
            DialogResult = Windows.Forms.DialogResult.OK
        Else
            ShowMessage(ErrMsg, "")
        End If
    End Sub
    Private Sub pb_paste_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pb_paste.Click
        LicenseText.Text = Clipboard.GetText
    End Sub
    Private Sub LicenseText_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LicenseText.EditValueChanged
        ' Save stays disabled while the box holds only whitespace, matching the trim done on save.
        pb_save.Enabled = (Trim(LicenseText.Text) <> "")
    End Sub

    Private Sub frmEnterLicense_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' The label's designer text serves as a format template, with {0} replaced by the
            ' application name.
            LicenseInfo.Text = String.Format(LicenseInfo.Text, License.ApplicationName)
        Catch ex As Exception
            ShowMessage(ex.Message, "")
        End Try
    End Sub


    Private Sub pb_load_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pb_load.Click
        Try
            With OPF
                .Title = "Odaberite datoteku sa licencom"
                .Filter = "Sve datoteke|*.*"
            End With
            If OPF.ShowDialog(Me) <> Windows.Forms.DialogResult.OK Then Return

            Dim fname As String = OPF.FileName
            Dim l As String = IO.File.ReadAllText(fname)
            LicenseText.Text = l
        Catch ex As Exception
            ShowMessage(ex.Message, "")
        End Try
    End Sub
End Class
