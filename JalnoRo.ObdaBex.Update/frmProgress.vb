''' <summary>
''' Form whose lblProgress label is cleared on load; pb_cancel clicks only raise CancelUpdate with
''' the form as sender, so any reaction belongs to subscribers.
''' </summary>
Public Class frmProgress
    Public Event CancelUpdate(ByVal sender As Object, ByVal e As System.EventArgs)
#Region "Events Code"
    Private Sub frmProgress_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        lblProgress.Text = ""
    End Sub
    Private Sub pb_cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pb_cancel.Click
        RaiseEvent CancelUpdate(Me, New System.EventArgs)
    End Sub
#End Region
End Class
