' Collects a payment entry whose description, date and amount must pass CheckRequired before the
' dialog returns OK; loading sets up the date editor.
Imports System.Windows.Forms
Imports JalnoRo.Functions
Public Class frmUplata

    Private Sub pb_spremi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pb_spremi.Click
        Try
            ' When CheckRequired returns False the handler exits without setting DialogResult, so
            ' the form stays open.
            If Not CheckRequired(Me.Opis, Me.Datum, Me.Iznos) Then Exit Sub
            ' On a form shown with ShowDialog, setting DialogResult closes it and hands OK back to
            ' the caller.
            DialogResult = Windows.Forms.DialogResult.OK
        Catch ex As Exception
            Message(ex)
        End Try
    End Sub

    Private Sub frmUplata_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            SetDateEditRegex(Datum)
        Catch ex As Exception
            Message(ex)
        End Try

    End Sub
End Class
