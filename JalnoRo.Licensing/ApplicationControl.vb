''' <summary>
''' Shows the application the licence is for: its image, name, description and manufacturer.
''' </summary>
Public Class ApplicationControl
    Inherits DevExpress.XtraEditors.XtraUserControl

    ''' <summary>
    ''' Must be assigned before Initialize runs, because Initialize reads four values from it. If it
    ''' is still Nothing, that call throws a NullReferenceException.
    ''' </summary>
    Friend License As JalnoRoLicense = Nothing

    ''' <summary>
    ''' The image is 64 by 64 at the left. The labels start at x 76 and are stacked at y 6, 30 and
    ''' 50.
    ''' </summary>
    Private ReadOnly AppImage As New DevExpress.XtraEditors.PictureEdit With {.Location = New Point(3, 3), .Size = New Size(64, 64)}
    Private ReadOnly AppName As New DevExpress.XtraEditors.LabelControl With {.Location = New Point(76, 6), .AutoSize = True}
    Private ReadOnly AppDescription As New DevExpress.XtraEditors.LabelControl With {.Location = New Point(76, 30), .AutoSize = True}
    Private ReadOnly AppManufacturer As New DevExpress.XtraEditors.LabelControl With {.Location = New Point(76, 50), .AutoSize = True}

    Public Sub New()
        AppName.Font = New Font(Font.FontFamily, 11, FontStyle.Bold)
        Controls.AddRange(New Control() {AppImage, AppName, AppDescription, AppManufacturer})
    End Sub

    ''' <summary>
    ''' Copies the values once, so later licence changes appear only after Initialize is called
    ''' again.
    ''' </summary>
    Friend Sub Initialize()
        AppImage.Image = License.ApplicationImage
        AppName.Text = License.ApplicationName
        AppDescription.Text = License.ApplicationDescription
        AppManufacturer.Text = License.ApplicationManufacturer
    End Sub

End Class
