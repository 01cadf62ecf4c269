<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmProgress
    Inherits System.Windows.Forms.Form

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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmProgress))
        Me.ApplicationName = New System.Windows.Forms.Label
        Me.ApplicationDescription = New System.Windows.Forms.Label
        Me.ApplicationImage = New System.Windows.Forms.PictureBox
        Me.lblProgress = New System.Windows.Forms.Label
        Me.pb_cancel = New System.Windows.Forms.Button
        Me.PictureBox4 = New System.Windows.Forms.PictureBox
        CType(Me.ApplicationImage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ApplicationName
        '
        Me.ApplicationName.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.ApplicationName.Location = New System.Drawing.Point(90, 12)
        Me.ApplicationName.Name = "ApplicationName"
        Me.ApplicationName.Size = New System.Drawing.Size(371, 23)
        Me.ApplicationName.TabIndex = 1
        Me.ApplicationName.Text = "---"
        '
        'ApplicationDescription
        '
        Me.ApplicationDescription.Location = New System.Drawing.Point(90, 34)
        Me.ApplicationDescription.Name = "ApplicationDescription"
        Me.ApplicationDescription.Size = New System.Drawing.Size(371, 86)
        Me.ApplicationDescription.TabIndex = 1
        Me.ApplicationDescription.Text = "---"
        '
        'ApplicationImage
        '
        Me.ApplicationImage.Location = New System.Drawing.Point(12, 12)
        Me.ApplicationImage.Name = "ApplicationImage"
        Me.ApplicationImage.Size = New System.Drawing.Size(72, 64)
        Me.ApplicationImage.TabIndex = 0
        Me.ApplicationImage.TabStop = False
        '
        'lblProgress
        '
        Me.lblProgress.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblProgress.Location = New System.Drawing.Point(12, 125)
        Me.lblProgress.Name = "lblProgress"
        Me.lblProgress.Size = New System.Drawing.Size(264, 21)
        Me.lblProgress.TabIndex = 1
        Me.lblProgress.Text = "---"
        '
        'pb_cancel
        '
        Me.pb_cancel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pb_cancel.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pb_cancel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.pb_cancel.Location = New System.Drawing.Point(386, 122)
        Me.pb_cancel.Name = "pb_cancel"
        Me.pb_cancel.Size = New System.Drawing.Size(75, 23)
        Me.pb_cancel.TabIndex = 3
        Me.pb_cancel.Text = "Cancel"
        Me.pb_cancel.UseVisualStyleBackColor = True
        '
        'PictureBox4
        '
        Me.PictureBox4.Image = CType(resources.GetObject("PictureBox4.Image"), System.Drawing.Image)
        Me.PictureBox4.Location = New System.Drawing.Point(282, 126)
        Me.PictureBox4.Name = "PictureBox4"
        Me.PictureBox4.Size = New System.Drawing.Size(98, 20)
        Me.PictureBox4.TabIndex = 4
        Me.PictureBox4.TabStop = False
        '
        'frmProgress
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(473, 157)
        Me.ControlBox = False
        Me.Controls.Add(Me.PictureBox4)
        Me.Controls.Add(Me.pb_cancel)
        Me.Controls.Add(Me.ApplicationDescription)
        Me.Controls.Add(Me.lblProgress)
        Me.Controls.Add(Me.ApplicationName)
        Me.Controls.Add(Me.ApplicationImage)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmProgress"
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Updating..."
        CType(Me.ApplicationImage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ApplicationImage As System.Windows.Forms.PictureBox
    Friend WithEvents ApplicationName As System.Windows.Forms.Label
    Friend WithEvents ApplicationDescription As System.Windows.Forms.Label
    Friend WithEvents lblProgress As System.Windows.Forms.Label
    Protected WithEvents pb_cancel As System.Windows.Forms.Button
    Friend WithEvents PictureBox4 As System.Windows.Forms.PictureBox
End Class
