<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTraceMessage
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
        Me.SQLText = New DevExpress.XtraEditors.MemoEdit
        Me.pb_copy = New DevExpress.XtraEditors.SimpleButton
        Me.pb_cancel = New DevExpress.XtraEditors.SimpleButton
        Me.pb_ok = New DevExpress.XtraEditors.SimpleButton
        CType(Me.SQLText.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'SQLText
        '
        Me.SQLText.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SQLText.Location = New System.Drawing.Point(12, 12)
        Me.SQLText.Name = "SQLText"
        Me.SQLText.Properties.ReadOnly = True
        Me.SQLText.Size = New System.Drawing.Size(518, 276)
        Me.SQLText.TabIndex = 100
        Me.SQLText.TabStop = False
        '
        'pb_copy
        '
        Me.pb_copy.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.pb_copy.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pb_copy.Image = Global.AlneFen.My.Resources.Resources.copy
        Me.pb_copy.Location = New System.Drawing.Point(12, 294)
        Me.pb_copy.Name = "pb_copy"
        Me.pb_copy.Size = New System.Drawing.Size(145, 35)
        Me.pb_copy.TabIndex = 2
        Me.pb_copy.Text = "Copy to clipboard"
        '
        'pb_cancel
        '
        Me.pb_cancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pb_cancel.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pb_cancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.pb_cancel.Image = Global.AlneFen.My.Resources.Resources.undo
        Me.pb_cancel.Location = New System.Drawing.Point(427, 294)
        Me.pb_cancel.Name = "pb_cancel"
        Me.pb_cancel.Size = New System.Drawing.Size(103, 35)
        Me.pb_cancel.TabIndex = 1
        Me.pb_cancel.Text = "Cancel"
        '
        'pb_ok
        '
        Me.pb_ok.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pb_ok.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pb_ok.Image = Global.AlneFen.My.Resources.Resources.ok
        Me.pb_ok.Location = New System.Drawing.Point(318, 294)
        Me.pb_ok.Name = "pb_ok"
        Me.pb_ok.Size = New System.Drawing.Size(103, 35)
        Me.pb_ok.TabIndex = 0
        Me.pb_ok.Text = "Ok"
        '
        'frmTraceMessage
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.pb_cancel
        Me.ClientSize = New System.Drawing.Size(542, 341)
        Me.Controls.Add(Me.pb_cancel)
        Me.Controls.Add(Me.pb_ok)
        Me.Controls.Add(Me.pb_copy)
        Me.Controls.Add(Me.SQLText)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmTraceMessage"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Trace Message"
        CType(Me.SQLText.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents SQLText As DevExpress.XtraEditors.MemoEdit
    Friend WithEvents pb_copy As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents pb_cancel As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents pb_ok As DevExpress.XtraEditors.SimpleButton
End Class
