<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmUplata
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmUplata))
        Me.Iznos = New DevExpress.XtraEditors.CalcEdit
        Me.Datum = New DevExpress.XtraEditors.DateEdit
        Me.Opis = New DevExpress.XtraEditors.TextEdit
        Me.XSpaceLabel4 = New xSpaceLabel
        Me.XSpaceLabel1 = New xSpaceLabel
        Me.XSpaceLabel2 = New xSpaceLabel
        Me.pb_izlaz = New DevExpress.XtraEditors.SimpleButton
        Me.pb_spremi = New DevExpress.XtraEditors.SimpleButton
        Me.InfoPicture = New DevExpress.XtraEditors.PictureEdit
        CType(Me.Iznos.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Datum.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Datum.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Opis.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.InfoPicture.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Iznos
        '
        Me.Iznos.EnterMoveNextControl = True
        Me.Iznos.Location = New System.Drawing.Point(214, 64)
        Me.Iznos.Name = "Iznos"
        Me.Iznos.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.Iznos.Properties.DisplayFormat.FormatString = "n2"
        Me.Iznos.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.Iznos.Properties.EditFormat.FormatString = "n2"
        Me.Iznos.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.Iznos.Properties.Mask.EditMask = "n2"
        Me.Iznos.Size = New System.Drawing.Size(100, 20)
        Me.Iznos.TabIndex = 2
        '
        'Datum
        '
        Me.Datum.EditValue = Nothing
        Me.Datum.EnterMoveNextControl = True
        Me.Datum.Location = New System.Drawing.Point(214, 38)
        Me.Datum.Name = "Datum"
        Me.Datum.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.Datum.Properties.VistaTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton})
        Me.Datum.Size = New System.Drawing.Size(100, 20)
        Me.Datum.TabIndex = 1
        '
        'Opis
        '
        Me.Opis.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Opis.EnterMoveNextControl = True
        Me.Opis.Location = New System.Drawing.Point(214, 12)
        Me.Opis.Name = "Opis"
        Me.Opis.Properties.MaxLength = 250
        Me.Opis.Size = New System.Drawing.Size(310, 20)
        Me.Opis.TabIndex = 0
        '
        'XSpaceLabel4
        '
        Me.XSpaceLabel4.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Vertical
        Me.XSpaceLabel4.Location = New System.Drawing.Point(114, 67)
        Me.XSpaceLabel4.Name = "XSpaceLabel4"
        Me.XSpaceLabel4.Size = New System.Drawing.Size(94, 13)
        Me.XSpaceLabel4.TabIndex = 108
        Me.XSpaceLabel4.Text = "Iznos"
        Me.XSpaceLabel4.xFillEmptySpace = True
        '
        'XSpaceLabel1
        '
        Me.XSpaceLabel1.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Vertical
        Me.XSpaceLabel1.Location = New System.Drawing.Point(114, 15)
        Me.XSpaceLabel1.Name = "XSpaceLabel1"
        Me.XSpaceLabel1.Size = New System.Drawing.Size(94, 13)
        Me.XSpaceLabel1.TabIndex = 106
        Me.XSpaceLabel1.Text = "Opis"
        Me.XSpaceLabel1.xFillEmptySpace = True
        '
        'XSpaceLabel2
        '
        Me.XSpaceLabel2.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Vertical
        Me.XSpaceLabel2.Location = New System.Drawing.Point(114, 41)
        Me.XSpaceLabel2.Name = "XSpaceLabel2"
        Me.XSpaceLabel2.Size = New System.Drawing.Size(94, 13)
        Me.XSpaceLabel2.TabIndex = 107
        Me.XSpaceLabel2.Text = "Datum"
        Me.XSpaceLabel2.xFillEmptySpace = True
        '
        'pb_izlaz
        '
        Me.pb_izlaz.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pb_izlaz.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pb_izlaz.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.pb_izlaz.Image = My.Resources.Resources.undo
        Me.pb_izlaz.Location = New System.Drawing.Point(421, 130)
        Me.pb_izlaz.Name = "pb_izlaz"
        Me.pb_izlaz.Size = New System.Drawing.Size(103, 35)
        Me.pb_izlaz.TabIndex = 101
        Me.pb_izlaz.Text = "Izlaz"
        '
        'pb_spremi
        '
        Me.pb_spremi.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pb_spremi.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pb_spremi.Image = My.Resources.Resources.ok
        Me.pb_spremi.Location = New System.Drawing.Point(312, 130)
        Me.pb_spremi.Name = "pb_spremi"
        Me.pb_spremi.Size = New System.Drawing.Size(103, 35)
        Me.pb_spremi.TabIndex = 100
        Me.pb_spremi.Text = "Spremi"
        '
        'InfoPicture
        '
        Me.InfoPicture.EditValue = resources.GetObject("InfoPicture.EditValue")
        Me.InfoPicture.Location = New System.Drawing.Point(1, 2)
        Me.InfoPicture.Name = "InfoPicture"
        Me.InfoPicture.Properties.AllowFocused = False
        Me.InfoPicture.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.InfoPicture.Properties.Appearance.Options.UseBackColor = True
        Me.InfoPicture.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.InfoPicture.Properties.NullText = " "
        Me.InfoPicture.Properties.ReadOnly = True
        Me.InfoPicture.Properties.ShowMenu = False
        Me.InfoPicture.Size = New System.Drawing.Size(96, 100)
        Me.InfoPicture.TabIndex = 109
        '
        'frmUplata
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.pb_izlaz
        Me.ClientSize = New System.Drawing.Size(536, 177)
        Me.ControlBox = False
        Me.Controls.Add(Me.InfoPicture)
        Me.Controls.Add(Me.Iznos)
        Me.Controls.Add(Me.Datum)
        Me.Controls.Add(Me.Opis)
        Me.Controls.Add(Me.XSpaceLabel4)
        Me.Controls.Add(Me.XSpaceLabel1)
        Me.Controls.Add(Me.XSpaceLabel2)
        Me.Controls.Add(Me.pb_izlaz)
        Me.Controls.Add(Me.pb_spremi)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmUplata"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Uplata"
        CType(Me.Iznos.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Datum.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Datum.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Opis.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.InfoPicture.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Iznos As DevExpress.XtraEditors.CalcEdit
    Friend WithEvents Datum As DevExpress.XtraEditors.DateEdit
    Friend WithEvents Opis As DevExpress.XtraEditors.TextEdit
    Friend WithEvents XSpaceLabel4 As AlneFen.xSpaceLabel
    Friend WithEvents XSpaceLabel1 As AlneFen.xSpaceLabel
    Friend WithEvents XSpaceLabel2 As AlneFen.xSpaceLabel
    Friend WithEvents pb_izlaz As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents pb_spremi As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents InfoPicture As DevExpress.XtraEditors.PictureEdit
End Class
