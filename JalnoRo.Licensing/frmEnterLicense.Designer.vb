<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEnterLicense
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
        Me.LicenseText = New DevExpress.XtraEditors.MemoEdit
        Me.LicenseInfo = New DevExpress.XtraEditors.LabelControl
        Me.pb_exit = New DevExpress.XtraEditors.SimpleButton
        Me.pb_save = New DevExpress.XtraEditors.SimpleButton
        Me.pb_load = New DevExpress.XtraEditors.SimpleButton
        Me.pb_paste = New DevExpress.XtraEditors.SimpleButton
        Me.PictureEdit1 = New DevExpress.XtraEditors.PictureEdit
        Me.OPF = New System.Windows.Forms.OpenFileDialog
        CType(Me.LicenseText.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureEdit1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'LicenseText
        '
        Me.LicenseText.Location = New System.Drawing.Point(12, 105)
        Me.LicenseText.Name = "LicenseText"
        Me.LicenseText.Size = New System.Drawing.Size(418, 107)
        Me.LicenseText.TabIndex = 0
        '
        'LicenseInfo
        '
        Me.LicenseInfo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LicenseInfo.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Vertical
        Me.LicenseInfo.Location = New System.Drawing.Point(60, 12)
        Me.LicenseInfo.Name = "LicenseInfo"
        Me.LicenseInfo.Size = New System.Drawing.Size(370, 13)
        Me.LicenseInfo.TabIndex = 4
        Me.LicenseInfo.Text = "Unesite licencu za {0} u kućicu ispod."
        '
        'pb_exit
        '
        Me.pb_exit.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pb_exit.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pb_exit.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.pb_exit.Image = Global.JalnoRo.Licensing.My.Resources.Resources.document_out
        Me.pb_exit.Location = New System.Drawing.Point(316, 277)
        Me.pb_exit.Name = "pb_exit"
        Me.pb_exit.Size = New System.Drawing.Size(114, 23)
        Me.pb_exit.TabIndex = 5
        Me.pb_exit.Text = "Izlaz"
        '
        'pb_save
        '
        Me.pb_save.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.pb_save.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pb_save.Enabled = False
        Me.pb_save.Image = Global.JalnoRo.Licensing.My.Resources.Resources.document_ok
        Me.pb_save.Location = New System.Drawing.Point(12, 277)
        Me.pb_save.Name = "pb_save"
        Me.pb_save.Size = New System.Drawing.Size(114, 23)
        Me.pb_save.TabIndex = 5
        Me.pb_save.Text = "Spremi licencu"
        '
        'pb_load
        '
        Me.pb_load.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pb_load.Image = Global.JalnoRo.Licensing.My.Resources.Resources.folder_add
        Me.pb_load.Location = New System.Drawing.Point(258, 76)
        Me.pb_load.Name = "pb_load"
        Me.pb_load.Size = New System.Drawing.Size(172, 23)
        Me.pb_load.TabIndex = 5
        Me.pb_load.Text = "Učitaj iz datoteke..."
        '
        'pb_paste
        '
        Me.pb_paste.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pb_paste.Image = Global.JalnoRo.Licensing.My.Resources.Resources.paste
        Me.pb_paste.Location = New System.Drawing.Point(12, 76)
        Me.pb_paste.Name = "pb_paste"
        Me.pb_paste.Size = New System.Drawing.Size(240, 23)
        Me.pb_paste.TabIndex = 5
        Me.pb_paste.Text = "Zalijepi iz međuspremnika (clipboard)"
        '
        'PictureEdit1
        '
        Me.PictureEdit1.EditValue = Global.JalnoRo.Licensing.My.Resources.Resources.key1
        Me.PictureEdit1.Location = New System.Drawing.Point(12, 12)
        Me.PictureEdit1.Name = "PictureEdit1"
        Me.PictureEdit1.Properties.AllowFocused = False
        Me.PictureEdit1.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.PictureEdit1.Properties.Appearance.Options.UseBackColor = True
        Me.PictureEdit1.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.PictureEdit1.Properties.PictureAlignment = System.Drawing.ContentAlignment.TopCenter
        Me.PictureEdit1.Properties.ReadOnly = True
        Me.PictureEdit1.Properties.ShowMenu = False
        Me.PictureEdit1.Size = New System.Drawing.Size(42, 42)
        Me.PictureEdit1.TabIndex = 3
        '
        'OPF
        '
        Me.OPF.SupportMultiDottedExtensions = True
        '
        'frmEnterLicense
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.pb_exit
        Me.ClientSize = New System.Drawing.Size(442, 312)
        Me.ControlBox = False
        Me.Controls.Add(Me.pb_exit)
        Me.Controls.Add(Me.pb_save)
        Me.Controls.Add(Me.pb_load)
        Me.Controls.Add(Me.pb_paste)
        Me.Controls.Add(Me.LicenseInfo)
        Me.Controls.Add(Me.PictureEdit1)
        Me.Controls.Add(Me.LicenseText)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmEnterLicense"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Unos licence"
        CType(Me.LicenseText.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureEdit1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents LicenseText As DevExpress.XtraEditors.MemoEdit
    Friend WithEvents LicenseInfo As DevExpress.XtraEditors.LabelControl
    Friend WithEvents PictureEdit1 As DevExpress.XtraEditors.PictureEdit
    Friend WithEvents pb_paste As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents pb_load As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents pb_save As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents pb_exit As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents OPF As System.Windows.Forms.OpenFileDialog
End Class
