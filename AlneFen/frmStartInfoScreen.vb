''' <summary>
''' The first-start screen: the first setup (country, print margins, interest lists from the data service)
''' in the setup form; OK only once it is saved, Cancel ends the start.
''' </summary>
Public Class frmStartInfoScreen
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Setup is embedded rather than opened as its own window. TopLevel False lets a form sit in
    ''' another form's Controls, and FirstSetup is set before it is ever shown.
    ''' </summary>
    Private ReadOnly Setup As New frmSetup With {.FirstSetup = True, .TopLevel = False, .FormBorderStyle = FormBorderStyle.None, .Dock = DockStyle.Fill}
    Private ReadOnly Info As New DevExpress.XtraEditors.LabelControl With {.Dock = DockStyle.Top, .AutoSize = False, .Height = 40, .Text = "Dobrodošli. Odaberite državu, margine ispisa i kamatne liste koje želite preuzeti, te potvrdite s Nastavi."}
    Friend WithEvents pb_ok As New DevExpress.XtraEditors.SimpleButton With {.Text = "Nastavi", .Width = 110}
    Friend WithEvents pb_cancel As New DevExpress.XtraEditors.SimpleButton With {.Text = "Odustani", .Width = 110, .DialogResult = DialogResult.Cancel}

    Public Sub New()
        Text = Variables.APP_NASLOV
        StartPosition = FormStartPosition.CenterScreen
        ' The extra 80 pixels hold the 40-pixel info label and the 36-pixel button bar, with 4 to
        ' spare.
        ClientSize = New Size(Setup.Width, Setup.Height + 80)
        Dim buttons As New FlowLayoutPanel With {.Dock = DockStyle.Bottom, .Height = 36, .FlowDirection = FlowDirection.RightToLeft}
        ' With right-to-left flow, the first control added (pb_cancel) takes the right edge, and
        ' pb_ok sits to its left.
        buttons.Controls.AddRange(New Control() {pb_cancel, pb_ok})
        ' Docked controls are laid out from the last added back to the first. Adding Setup first
        ' lets it fill whatever remains after the bottom and top bars.
        Controls.Add(Setup)
        Controls.Add(Info)
        Controls.Add(buttons)
        CancelButton = pb_cancel
    End Sub

    Private Sub frmStartInfoScreen_Shown(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Shown
        ' This runs on Shown, so the embedded form is shown and activated only once the host is on
        ' screen.
        Setup.Show()
        Setup.FormActivated()
    End Sub

    Private Sub pb_ok_Click(ByVal sender As Object, ByVal e As EventArgs) Handles pb_ok.Click
        ' If Spremi returns False, the dialog stays open. Setting DialogResult closes it only on
        ' success.
        If Setup.Spremi() Then DialogResult = DialogResult.OK
    End Sub

End Class
