' Displays text in SQLText for the user to copy to the clipboard; OK sets DialogResult, which
' closes the form when it was shown with ShowDialog.
Imports AlneFen.JalnoRo.Functions

Public Class frmTraceMessage

    Private Sub pb_copy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pb_copy.Click
        Try
            Clipboard.SetText("" & SQLText.Text)
        Catch ex As Exception
            Message(ex)
        End Try
    End Sub

    Private Sub pb_ok_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pb_ok.Click
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub
End Class
