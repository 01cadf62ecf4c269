<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDateChoose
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmDateChoose))
        Me.Datum = New DevExpress.XtraEditors.DateEdit
        Me.pb_izlaz = New DevExpress.XtraEditors.SimpleButton
        Me.XSpaceLabel2 = New xSpaceLabel
        Me.InfoPicture = New DevExpress.XtraEditors.PictureEdit
        Me.pb_spremi = New DevExpress.XtraEditors.SimpleButton
        CType(Me.Datum.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Datum.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.InfoPicture.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Datum
        '
        Me.Datum.EditValue = Nothing
        Me.Datum.EnterMoveNextControl = True
        Me.Datum.Location = New System.Drawing.Point(293, 12)
        Me.Datum.Name = "Datum"
        Me.Datum.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.Datum.Properties.VistaTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.Datum.Size = New System.Drawing.Size(100, 20)
        Me.Datum.TabIndex = 0
        '
        'pb_izlaz
        '
        Me.pb_izlaz.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pb_izlaz.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pb_izlaz.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.pb_izlaz.Image = My.Resources.Resources.undo
        Me.pb_izlaz.Location = New System.Drawing.Point(293, 53)
        Me.pb_izlaz.Name = "pb_izlaz"
        Me.pb_izlaz.Size = New System.Drawing.Size(103, 35)
        Me.pb_izlaz.TabIndex = 101
        Me.pb_izlaz.Text = "Izlaz"
        '
        'XSpaceLabel2
        '
        Me.XSpaceLabel2.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Horizontal
        Me.XSpaceLabel2.Location = New System.Drawing.Point(179, 15)
        Me.XSpaceLabel2.Name = "XSpaceLabel2"
        Me.XSpaceLabel2.Size = New System.Drawing.Size(105, 13)
        Me.XSpaceLabel2.TabIndex = 103
        Me.XSpaceLabel2.Text = "Datum"
        Me.XSpaceLabel2.xFillEmptySpace = True
        '
        'InfoPicture
        '
        Me.InfoPicture.Dock = System.Windows.Forms.DockStyle.Left
        Me.InfoPicture.EditValue = resources.GetObject("InfoPicture.EditValue")
        Me.InfoPicture.Location = New System.Drawing.Point(0, 0)
        Me.InfoPicture.Name = "InfoPicture"
        Me.InfoPicture.Properties.AllowFocused = False
        Me.InfoPicture.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.InfoPicture.Properties.Appearance.Options.UseBackColor = True
        Me.InfoPicture.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.InfoPicture.Properties.NullText = " "
        Me.InfoPicture.Properties.ReadOnly = True
        Me.InfoPicture.Properties.ShowMenu = False
        Me.InfoPicture.Size = New System.Drawing.Size(111, 100)
        Me.InfoPicture.TabIndex = 104
        '
        'pb_spremi
        '
        Me.pb_spremi.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pb_spremi.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pb_spremi.Image = My.Resources.Resources.ok
        Me.pb_spremi.Location = New System.Drawing.Point(184, 53)
        Me.pb_spremi.Name = "pb_spremi"
        Me.pb_spremi.Size = New System.Drawing.Size(103, 35)
        Me.pb_spremi.TabIndex = 100
        Me.pb_spremi.Text = "Obračunaj"
        '
        'frmDateChoose
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.pb_izlaz
        Me.ClientSize = New System.Drawing.Size(410, 100)
        Me.ControlBox = False
        Me.Controls.Add(Me.InfoPicture)
        Me.Controls.Add(Me.Datum)
        Me.Controls.Add(Me.XSpaceLabel2)
        Me.Controls.Add(Me.pb_izlaz)
        Me.Controls.Add(Me.pb_spremi)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmDateChoose"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Odaberite datum obračuna"
        CType(Me.Datum.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Datum.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.InfoPicture.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Datum As DevExpress.XtraEditors.DateEdit
    Friend WithEvents XSpaceLabel2 As xSpaceLabel
    Friend WithEvents pb_izlaz As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents pb_spremi As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents InfoPicture As DevExpress.XtraEditors.PictureEdit
End Class
