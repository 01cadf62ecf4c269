<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmVrstaObracunaStopa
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
        Me.Stopa = New DevExpress.XtraEditors.CalcEdit
        Me.Datum = New DevExpress.XtraEditors.DateEdit
        Me.XSpaceLabel4 = New AlneFen.xSpaceLabel
        Me.XSpaceLabel3 = New AlneFen.xSpaceLabel
        Me.pb_izlaz = New DevExpress.XtraEditors.SimpleButton
        Me.pb_spremi = New DevExpress.XtraEditors.SimpleButton
        Me.GroupControl1 = New DevExpress.XtraEditors.GroupControl
        Me.GroupControl2 = New DevExpress.XtraEditors.GroupControl
        Me.Oznaka = New DevExpress.XtraEditors.RadioGroup
        Me.GroupControl3 = New DevExpress.XtraEditors.GroupControl
        Me.Tip = New DevExpress.XtraEditors.RadioGroup
        CType(Me.Stopa.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Datum.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Datum.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl1.SuspendLayout()
        CType(Me.GroupControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl2.SuspendLayout()
        CType(Me.Oznaka.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GroupControl3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl3.SuspendLayout()
        CType(Me.Tip.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Stopa
        '
        Me.Stopa.EnterMoveNextControl = True
        Me.Stopa.Location = New System.Drawing.Point(110, 59)
        Me.Stopa.Name = "Stopa"
        Me.Stopa.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.Stopa.Properties.DisplayFormat.FormatString = "n4"
        Me.Stopa.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.Stopa.Properties.EditFormat.FormatString = "n4"
        Me.Stopa.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.Stopa.Properties.Mask.EditMask = "n4"
        Me.Stopa.Size = New System.Drawing.Size(100, 20)
        Me.Stopa.TabIndex = 1
        '
        'Datum
        '
        Me.Datum.EditValue = Nothing
        Me.Datum.EnterMoveNextControl = True
        Me.Datum.Location = New System.Drawing.Point(110, 33)
        Me.Datum.Name = "Datum"
        Me.Datum.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.Datum.Properties.VistaTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.Datum.Size = New System.Drawing.Size(100, 20)
        Me.Datum.TabIndex = 0
        '
        'XSpaceLabel4
        '
        Me.XSpaceLabel4.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Vertical
        Me.XSpaceLabel4.Location = New System.Drawing.Point(10, 62)
        Me.XSpaceLabel4.Name = "XSpaceLabel4"
        Me.XSpaceLabel4.Size = New System.Drawing.Size(94, 13)
        Me.XSpaceLabel4.TabIndex = 108
        Me.XSpaceLabel4.Text = "Stopa"
        Me.XSpaceLabel4.xFillEmptySpace = True
        '
        'XSpaceLabel3
        '
        Me.XSpaceLabel3.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Vertical
        Me.XSpaceLabel3.Location = New System.Drawing.Point(10, 36)
        Me.XSpaceLabel3.Name = "XSpaceLabel3"
        Me.XSpaceLabel3.Size = New System.Drawing.Size(94, 13)
        Me.XSpaceLabel3.TabIndex = 109
        Me.XSpaceLabel3.Text = "Datum"
        Me.XSpaceLabel3.xFillEmptySpace = True
        '
        'pb_izlaz
        '
        Me.pb_izlaz.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pb_izlaz.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pb_izlaz.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.pb_izlaz.Image = My.Resources.Resources.undo
        Me.pb_izlaz.Location = New System.Drawing.Point(193, 287)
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
        Me.pb_spremi.Location = New System.Drawing.Point(84, 287)
        Me.pb_spremi.Name = "pb_spremi"
        Me.pb_spremi.Size = New System.Drawing.Size(103, 35)
        Me.pb_spremi.TabIndex = 100
        Me.pb_spremi.Text = "Spremi"
        '
        'GroupControl1
        '
        Me.GroupControl1.Controls.Add(Me.Datum)
        Me.GroupControl1.Controls.Add(Me.Stopa)
        Me.GroupControl1.Controls.Add(Me.XSpaceLabel3)
        Me.GroupControl1.Controls.Add(Me.XSpaceLabel4)
        Me.GroupControl1.Location = New System.Drawing.Point(12, 12)
        Me.GroupControl1.Name = "GroupControl1"
        Me.GroupControl1.Size = New System.Drawing.Size(284, 91)
        Me.GroupControl1.TabIndex = 0
        Me.GroupControl1.Text = "Datum i stopa"
        '
        'GroupControl2
        '
        Me.GroupControl2.Controls.Add(Me.Oznaka)
        Me.GroupControl2.Location = New System.Drawing.Point(12, 109)
        Me.GroupControl2.Name = "GroupControl2"
        Me.GroupControl2.Size = New System.Drawing.Size(284, 59)
        Me.GroupControl2.TabIndex = 10
        Me.GroupControl2.Text = "Oznaka"
        '
        'Oznaka
        '
        Me.Oznaka.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Oznaka.EditValue = "G"
        Me.Oznaka.Location = New System.Drawing.Point(2, 20)
        Me.Oznaka.Name = "Oznaka"
        Me.Oznaka.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.Oznaka.Properties.Appearance.Options.UseBackColor = True
        Me.Oznaka.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.Oznaka.Properties.Columns = 3
        Me.Oznaka.Properties.Items.AddRange(New DevExpress.XtraEditors.Controls.RadioGroupItem() {New DevExpress.XtraEditors.Controls.RadioGroupItem("D", "Dnevna"), New DevExpress.XtraEditors.Controls.RadioGroupItem("M", "Mjesečna"), New DevExpress.XtraEditors.Controls.RadioGroupItem("G", "Godišnja")})
        Me.Oznaka.Size = New System.Drawing.Size(280, 37)
        Me.Oznaka.TabIndex = 11
        '
        'GroupControl3
        '
        Me.GroupControl3.Controls.Add(Me.Tip)
        Me.GroupControl3.Location = New System.Drawing.Point(12, 174)
        Me.GroupControl3.Name = "GroupControl3"
        Me.GroupControl3.Size = New System.Drawing.Size(284, 102)
        Me.GroupControl3.TabIndex = 20
        Me.GroupControl3.Text = "Tip"
        '
        'Tip
        '
        Me.Tip.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Tip.EditValue = "J"
        Me.Tip.Location = New System.Drawing.Point(2, 20)
        Me.Tip.Name = "Tip"
        Me.Tip.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.Tip.Properties.Appearance.Options.UseBackColor = True
        Me.Tip.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.Tip.Properties.Items.AddRange(New DevExpress.XtraEditors.Controls.RadioGroupItem() {New DevExpress.XtraEditors.Controls.RadioGroupItem("J", "Jednostavni kamatni račun"), New DevExpress.XtraEditors.Controls.RadioGroupItem("K", "Komformna metoda"), New DevExpress.XtraEditors.Controls.RadioGroupItem("P", "Prosti obračun")})
        Me.Tip.Size = New System.Drawing.Size(280, 80)
        Me.Tip.TabIndex = 21
        '
        'frmVrstaObracunaStopa
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.pb_izlaz
        Me.ClientSize = New System.Drawing.Size(308, 334)
        Me.ControlBox = False
        Me.Controls.Add(Me.GroupControl3)
        Me.Controls.Add(Me.GroupControl2)
        Me.Controls.Add(Me.GroupControl1)
        Me.Controls.Add(Me.pb_izlaz)
        Me.Controls.Add(Me.pb_spremi)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmVrstaObracunaStopa"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Stopa"
        CType(Me.Stopa.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Datum.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Datum.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl1.ResumeLayout(False)
        CType(Me.GroupControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl2.ResumeLayout(False)
        CType(Me.Oznaka.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GroupControl3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl3.ResumeLayout(False)
        CType(Me.Tip.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Stopa As DevExpress.XtraEditors.CalcEdit
    Friend WithEvents Datum As DevExpress.XtraEditors.DateEdit
    Friend WithEvents XSpaceLabel4 As AlneFen.xSpaceLabel
    Friend WithEvents XSpaceLabel3 As AlneFen.xSpaceLabel
    Friend WithEvents pb_izlaz As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents pb_spremi As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents GroupControl1 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents GroupControl2 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents GroupControl3 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents Tip As DevExpress.XtraEditors.RadioGroup
    Friend WithEvents Oznaka As DevExpress.XtraEditors.RadioGroup
End Class
