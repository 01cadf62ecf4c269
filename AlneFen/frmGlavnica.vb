' A dialog that collects a description, date, interest date and amount. On save it checks the
' required fields, moves the interest date up to the entry date if it is earlier, and closes with
' OK. In evaluation mode the interest date is also raised to at least 01.01.2011.
Imports JalnoRo.Functions
Public Class frmGlavnica
    ''' <summary>
    ''' Only while this is True does leaving Datum copy its value into an empty interest date.
    ''' </summary>
    Public IsNew As Boolean = True

    Private Sub pb_spremi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pb_spremi.Click
        Try
            If Not Helpers.CheckRequired(Opis, Datum, Datum_kamate, Iznos) Then Exit Sub
            ' For example, Datum 15.03 with Datum_kamate 01.03 sets both to 15.03.
            If Datum.DateTime > Datum_kamate.DateTime Then
                Datum_kamate.DateTime = Datum.DateTime
            End If
            If Functions.EvaluationLicense = True Then
                If Datum_kamate.DateTime.Year < 2011 Then
                    Datum_kamate.DateTime = DateValue("01.01.2011")
                    DevExpress.XtraEditors.XtraMessageBox.Show("U neregistriranoj verziji programa je moguće odrediti kamate glavnice/troška od 01.01.2011.", "Neregistrirana verzija", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
            End If
            ' Any failed check exits earlier, leaving the form open.
            Me.DialogResult = Windows.Forms.DialogResult.OK
        Catch ex As Exception
            Functions.Message(ex, "")
        End Try
    End Sub

    Private Sub Datum_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Datum.LostFocus
        Try
            ' The copy happens only when Datum has a value and Datum_kamate is empty.
            If IsNew AndAlso JalnoRo.Functions.Is_Nothing(Datum_kamate.DateTime) And Not JalnoRo.Functions.Is_Nothing(Datum.DateTime) Then
                Datum_kamate.DateTime = Datum.DateTime
            End If
        Catch ex As Exception
            Functions.Message(ex, "")
        End Try

    End Sub

    Private Sub obracun_kamate_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles obracun_kamate.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter only moves focus to the save button; it does not save.
            pb_spremi.Focus()
        End If
    End Sub

    Private Sub frmGlavnica_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Functions.SetDateEditRegex(Datum)
            Functions.SetDateEditRegex(Datum_kamate)
        Catch ex As Exception
            Functions.Message(ex, "")
        End Try
    End Sub
End Class
