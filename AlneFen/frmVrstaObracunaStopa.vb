' Dialog where the save button runs a required-field check on Datum and Stopa and closes with OK
' only if it passes; loading applies the date-input pattern to Datum.
Imports System.Data.SqlClient
Imports JalnoRo.Functions
Imports JalnoRo.Interest

Public Class frmVrstaObracunaStopa
    Private Sub pb_spremi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pb_spremi.Click
        Try
            If Not Helpers.CheckRequired( _
                Datum, _
                Stopa _
            ) Then
                ' Returning without a DialogResult keeps the modal dialog open for correction.
                Exit Sub
            End If
            ' Assigning DialogResult closes a modally shown form.
            Me.DialogResult = Windows.Forms.DialogResult.OK
        Catch exc As Exception
            Functions.Message(exc, "")
        End Try
    End Sub

  Private Sub frmVrstaObracunaStopa_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
    Try
      Functions.SetDateEditRegex(Datum)
    Catch exc As Exception
      Functions.Message(exc, "")
    End Try
  End Sub
End Class
