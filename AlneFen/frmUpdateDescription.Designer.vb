<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmUpdateDescription
    Inherits DevExpress.XtraEditors.XtraForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmUpdateDescription))
        Me.pb_update_whatsnew = New DevExpress.XtraEditors.SimpleButton
        Me.pb_close = New DevExpress.XtraEditors.SimpleButton
        Me.Description = New DevExpress.XtraEditors.LabelControl
        Me.InfoPicture = New DevExpress.XtraEditors.PictureEdit
        CType(Me.InfoPicture.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pb_update_whatsnew
        '
        Me.pb_update_whatsnew.AllowFocus = False
        Me.pb_update_whatsnew.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.pb_update_whatsnew.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pb_update_whatsnew.Image = My.Resources.Resources.help1
        Me.pb_update_whatsnew.Location = New System.Drawing.Point(8, 397)
        Me.pb_update_whatsnew.Name = "pb_update_whatsnew"
        Me.pb_update_whatsnew.Size = New System.Drawing.Size(148, 39)
        Me.pb_update_whatsnew.TabIndex = 2
        Me.pb_update_whatsnew.Text = "Još detaljniji opis..."
        '
        'pb_close
        '
        Me.pb_close.AllowFocus = False
        Me.pb_close.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pb_close.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pb_close.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.pb_close.Image = My.Resources.Resources.undo
        Me.pb_close.Location = New System.Drawing.Point(400, 397)
        Me.pb_close.Name = "pb_close"
        Me.pb_close.Size = New System.Drawing.Size(119, 39)
        Me.pb_close.TabIndex = 2
        Me.pb_close.Text = "Zatvori"
        '
        'Description
        '
        Me.Description.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Vertical
        Me.Description.Location = New System.Drawing.Point(124, 8)
        Me.Description.Name = "Description"
        Me.Description.Size = New System.Drawing.Size(387, 13)
        Me.Description.TabIndex = 4
        Me.Description.Text = "-"
        '
        'InfoPicture
        '
        Me.InfoPicture.EditValue = resources.GetObject("InfoPicture.EditValue")
        Me.InfoPicture.Location = New System.Drawing.Point(8, 8)
        Me.InfoPicture.Name = "InfoPicture"
        Me.InfoPicture.Properties.AllowFocused = False
        Me.InfoPicture.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.InfoPicture.Properties.Appearance.Options.UseBackColor = True
        Me.InfoPicture.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.InfoPicture.Properties.NullText = " "
        Me.InfoPicture.Properties.ReadOnly = True
        Me.InfoPicture.Properties.ShowMenu = False
        Me.InfoPicture.Size = New System.Drawing.Size(96, 102)
        Me.InfoPicture.TabIndex = 5
        '
        'frmUpdateDescription
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.pb_close
        Me.ClientSize = New System.Drawing.Size(527, 444)
        Me.Controls.Add(Me.InfoPicture)
        Me.Controls.Add(Me.pb_close)
        Me.Controls.Add(Me.pb_update_whatsnew)
        Me.Controls.Add(Me.Description)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmUpdateDescription"
        Me.Padding = New System.Windows.Forms.Padding(5)
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Što je novo?"
        CType(Me.InfoPicture.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pb_update_whatsnew As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents pb_close As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents Description As DevExpress.XtraEditors.LabelControl
    Friend WithEvents InfoPicture As DevExpress.XtraEditors.PictureEdit
End Class
