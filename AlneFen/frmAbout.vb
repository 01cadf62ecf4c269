''' <summary>About the program: its name, version and manufacturer.</summary>
Public Class frmAbout
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' The dialog is built entirely in code as a centred, fixed-size box with no maximise or
    ''' minimise buttons. The version shown is read from the executing assembly.
    ''' </summary>
    Public Sub New()
        Text = Variables.APP_NASLOV
        StartPosition = FormStartPosition.CenterParent
        FormBorderStyle = FormBorderStyle.FixedDialog
        MaximizeBox = False : MinimizeBox = False
        ClientSize = New Size(360, 130)
        Dim info As New DevExpress.XtraEditors.LabelControl With {.Location = New Point(12, 12), .AutoSize = True,
            .Text = Variables.APP_NASLOV & vbLf & "Verzija " & System.Reflection.Assembly.GetExecutingAssembly().GetName().Version.ToString & vbLf & "JalnoRo Software"}
        ' Its DialogResult closes the dialog when it is shown modally, and being the AcceptButton
        ' lets Enter do the same.
        Dim ok As New DevExpress.XtraEditors.SimpleButton With {.Text = "OK", .DialogResult = DialogResult.OK, .Location = New Point(264, 92)}
        Controls.AddRange(New Control() {info, ok})
        AcceptButton = ok
    End Sub

End Class
