''' <summary>Tells at start that the program runs on an evaluation licence.</summary>
Public Class frmUnregisteredForm
    Inherits DevExpress.XtraEditors.XtraForm

    Public Sub New()
        Text = Variables.APP_NASLOV
        StartPosition = FormStartPosition.CenterParent
        FormBorderStyle = FormBorderStyle.FixedDialog
        MaximizeBox = False : MinimizeBox = False
        ' The size is fixed to fit the label at 12,12 and the OK button near the lower right.
        ClientSize = New Size(380, 110)
        Dim info As New DevExpress.XtraEditors.LabelControl With {.Location = New Point(12, 12), .AutoSize = True,
            .Text = "Program radi s probnom licencom (NEREGISTRIRANA VERZIJA)." & vbLf & "Licencu unesite u postavkama programa."}
        ' When the form is shown modally, this button's DialogResult closes it. AcceptButton below
        ' lets Enter do the same.
        Dim ok As New DevExpress.XtraEditors.SimpleButton With {.Text = "OK", .DialogResult = DialogResult.OK, .Location = New Point(284, 74)}
        Controls.AddRange(New Control() {info, ok})
        AcceptButton = ok
    End Sub

End Class
