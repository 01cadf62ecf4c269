' Date-picking dialog: loading sets the date editor's input pattern, and the save button returns
' OK only once the date field passes the required check.
Imports DevExpress.XtraEditors

Public Class frmDateChoose
    Private Sub pb_spremi_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles pb_spremi.Click
        Try
            ' On a failed check the dialog stays open with no result set.
            If Helpers.CheckRequired(Datum) = False Then Exit Sub
            Me.DialogResult = Windows.Forms.DialogResult.OK
        Catch ex As Exception
            Functions.Message(ex, "")
        End Try
    End Sub

    Private Sub frmDateChoose_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Functions.SetDateEditRegex(Datum)
        Catch ex As Exception
            Functions.Message(ex, "")
        End Try
    End Sub
End Class
