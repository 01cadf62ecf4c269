<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class LicenseInfoControl
    Inherits DevExpress.XtraEditors.XtraUserControl

    'UserControl overrides dispose to clean up the component list.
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
        Me.LicensePanel = New DevExpress.XtraEditors.GroupControl()
        Me.BrojLicence = New DevExpress.XtraEditors.TextEdit()
        Me.LicenseButton = New DevExpress.XtraEditors.SimpleButton()
        Me.TipLicence = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl2 = New DevExpress.XtraEditors.LabelControl()
        Me.LicenseInfo = New DevExpress.XtraEditors.LabelControl()
        Me.PictureEdit1 = New DevExpress.XtraEditors.PictureEdit()
        CType(Me.LicensePanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LicensePanel.SuspendLayout()
        CType(Me.BrojLicence.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureEdit1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'LicensePanel
        '
        Me.LicensePanel.Controls.Add(Me.BrojLicence)
        Me.LicensePanel.Controls.Add(Me.LicenseButton)
        Me.LicensePanel.Controls.Add(Me.TipLicence)
        Me.LicensePanel.Controls.Add(Me.LabelControl2)
        Me.LicensePanel.Controls.Add(Me.LicenseInfo)
        Me.LicensePanel.Controls.Add(Me.PictureEdit1)
        Me.LicensePanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LicensePanel.Location = New System.Drawing.Point(0, 0)
        Me.LicensePanel.Name = "LicensePanel"
        Me.LicensePanel.Size = New System.Drawing.Size(470, 90)
        Me.LicensePanel.TabIndex = 5
        Me.LicensePanel.Text = "Licenca"
        '
        'BrojLicence
        '
        Me.BrojLicence.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BrojLicence.Location = New System.Drawing.Point(120, 39)
        Me.BrojLicence.Name = "BrojLicence"
        Me.BrojLicence.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.BrojLicence.Properties.Appearance.Options.UseFont = True
        Me.BrojLicence.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.BrojLicence.Properties.ReadOnly = True
        Me.BrojLicence.Size = New System.Drawing.Size(345, 18)
        Me.BrojLicence.TabIndex = 4
        '
        'LicenseButton
        '
        Me.LicenseButton.AllowFocus = False
        Me.LicenseButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.LicenseButton.Location = New System.Drawing.Point(53, 63)
        Me.LicenseButton.Name = "LicenseButton"
        Me.LicenseButton.Size = New System.Drawing.Size(177, 23)
        Me.LicenseButton.TabIndex = 3
        Me.LicenseButton.Text = "Unos licence..."
        '
        'TipLicence
        '
        Me.TipLicence.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TipLicence.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.TipLicence.Appearance.Options.UseFont = True
        Me.TipLicence.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Vertical
        Me.TipLicence.Location = New System.Drawing.Point(120, 23)
        Me.TipLicence.Name = "TipLicence"
        Me.TipLicence.Size = New System.Drawing.Size(345, 13)
        Me.TipLicence.TabIndex = 2
        Me.TipLicence.Text = "-"
        '
        'LabelControl2
        '
        Me.LabelControl2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelControl2.Location = New System.Drawing.Point(53, 42)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Size = New System.Drawing.Size(58, 13)
        Me.LabelControl2.TabIndex = 2
        Me.LabelControl2.Text = "Broj licence:"
        '
        'LicenseInfo
        '
        Me.LicenseInfo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LicenseInfo.Location = New System.Drawing.Point(53, 23)
        Me.LicenseInfo.Name = "LicenseInfo"
        Me.LicenseInfo.Size = New System.Drawing.Size(53, 13)
        Me.LicenseInfo.TabIndex = 2
        Me.LicenseInfo.Text = "Tip licence:"
        '
        'PictureEdit1
        '
        Me.PictureEdit1.EditValue = My.Resources.Resources.key1
        Me.PictureEdit1.Location = New System.Drawing.Point(5, 23)
        Me.PictureEdit1.Name = "PictureEdit1"
        Me.PictureEdit1.Properties.AllowFocused = False
        Me.PictureEdit1.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.PictureEdit1.Properties.Appearance.Options.UseBackColor = True
        Me.PictureEdit1.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.PictureEdit1.Properties.PictureAlignment = System.Drawing.ContentAlignment.TopCenter
        Me.PictureEdit1.Properties.ReadOnly = True
        Me.PictureEdit1.Properties.ShowMenu = False
        Me.PictureEdit1.Size = New System.Drawing.Size(42, 42)
        Me.PictureEdit1.TabIndex = 0
        '
        'LicenseInfoControl
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.LicensePanel)
        Me.Name = "LicenseInfoControl"
        Me.Size = New System.Drawing.Size(470, 90)
        CType(Me.LicensePanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LicensePanel.ResumeLayout(False)
        Me.LicensePanel.PerformLayout()
        CType(Me.BrojLicence.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureEdit1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents LicensePanel As DevExpress.XtraEditors.GroupControl
    Friend WithEvents LicenseButton As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents LicenseInfo As DevExpress.XtraEditors.LabelControl
    Friend WithEvents PictureEdit1 As DevExpress.XtraEditors.PictureEdit
    Friend WithEvents TipLicence As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl2 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents BrojLicence As DevExpress.XtraEditors.TextEdit

End Class
