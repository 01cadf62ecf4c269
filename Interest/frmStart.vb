' Splash form shown while the library loads, with an animated label.
Imports System.Windows.Forms

Public Class frmStart

    Dim iCount As Integer = 0

    Private Sub LoadingTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LoadingTimer.Tick
        On Error Resume Next
        iCount += 1
        If iCount > 20 Then
            iCount = 1
        End If

        ' iCount cycles from 1 to 20, so the label shows one to twenty dots.
        lblLoading.Text = "Loading" & Replace(Space(iCount), " ", ".")
        Me.Refresh()

    End Sub

End Class
