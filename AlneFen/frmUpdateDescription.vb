' Opens a fixed product web page through the shell when the picture box is clicked.
Imports JalnoRo.Functions
Public Class frmUpdateDescription

    Private Sub pb_update_whatsnew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pb_update_whatsnew.Click
        Try
            System.Diagnostics.Process.Start("http://www.vendor.example/products/interest")
        Catch ex As Exception
            ' Launch failures are passed to Message instead of propagating out of the click
            ' handler.
            Message(ex)
        End Try
    End Sub


End Class
