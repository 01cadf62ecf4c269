<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmErrorMessage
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmErrorMessage))
        Me.pb_cancel = New DevExpress.XtraEditors.SimpleButton
        Me.pb_ok = New DevExpress.XtraEditors.SimpleButton
        Me.pb_copy = New DevExpress.XtraEditors.SimpleButton
        Me.ErrorText = New DevExpress.XtraEditors.MemoEdit
        Me.XtraTabControl1 = New DevExpress.XtraTab.XtraTabControl
        Me.ErrorPage = New DevExpress.XtraTab.XtraTabPage
        Me.SourcePage = New DevExpress.XtraTab.XtraTabPage
        Me.SourceText = New DevExpress.XtraEditors.MemoEdit
        Me.pb_email = New DevExpress.XtraEditors.SimpleButton
        CType(Me.ErrorText.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.XtraTabControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.XtraTabControl1.SuspendLayout()
        Me.ErrorPage.SuspendLayout()
        Me.SourcePage.SuspendLayout()
        CType(Me.SourceText.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pb_cancel
        '
        Me.pb_cancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pb_cancel.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pb_cancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.pb_cancel.Image = Global.AlneFen.My.Resources.Resources.undo
        Me.pb_cancel.Location = New System.Drawing.Point(508, 329)
        Me.pb_cancel.Name = "pb_cancel"
        Me.pb_cancel.Size = New System.Drawing.Size(103, 35)
        Me.pb_cancel.TabIndex = 102
        Me.pb_cancel.Text = "Exit"
        '
        'pb_ok
        '
        Me.pb_ok.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pb_ok.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pb_ok.Enabled = False
        Me.pb_ok.Image = Global.AlneFen.My.Resources.Resources.ok
        Me.pb_ok.Location = New System.Drawing.Point(399, 329)
        Me.pb_ok.Name = "pb_ok"
        Me.pb_ok.Size = New System.Drawing.Size(103, 35)
        Me.pb_ok.TabIndex = 101
        Me.pb_ok.Text = "Save"
        '
        'pb_copy
        '
        Me.pb_copy.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.pb_copy.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pb_copy.Image = Global.AlneFen.My.Resources.Resources.copy
        Me.pb_copy.Location = New System.Drawing.Point(12, 329)
        Me.pb_copy.Name = "pb_copy"
        Me.pb_copy.Size = New System.Drawing.Size(137, 35)
        Me.pb_copy.TabIndex = 103
        Me.pb_copy.Text = "Copy to clipboard"
        '
        'ErrorText
        '
        Me.ErrorText.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ErrorText.Location = New System.Drawing.Point(0, 0)
        Me.ErrorText.Name = "ErrorText"
        Me.ErrorText.Properties.ReadOnly = True
        Me.ErrorText.Size = New System.Drawing.Size(590, 289)
        Me.ErrorText.TabIndex = 104
        Me.ErrorText.TabStop = False
        '
        'XtraTabControl1
        '
        Me.XtraTabControl1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.XtraTabControl1.Location = New System.Drawing.Point(12, 3)
        Me.XtraTabControl1.Name = "XtraTabControl1"
        Me.XtraTabControl1.SelectedTabPage = Me.ErrorPage
        Me.XtraTabControl1.Size = New System.Drawing.Size(599, 320)
        Me.XtraTabControl1.TabIndex = 105
        Me.XtraTabControl1.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.ErrorPage, Me.SourcePage})
        Me.XtraTabControl1.Text = "XtraTabControl1"
        '
        'ErrorPage
        '
        Me.ErrorPage.Controls.Add(Me.ErrorText)
        Me.ErrorPage.Name = "ErrorPage"
        Me.ErrorPage.Size = New System.Drawing.Size(590, 289)
        Me.ErrorPage.Text = "Error"
        '
        'SourcePage
        '
        Me.SourcePage.Controls.Add(Me.SourceText)
        Me.SourcePage.Name = "SourcePage"
        Me.SourcePage.Size = New System.Drawing.Size(590, 289)
        Me.SourcePage.Text = "Source"
        '
        'SourceText
        '
        Me.SourceText.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SourceText.Location = New System.Drawing.Point(0, 0)
        Me.SourceText.Name = "SourceText"
        Me.SourceText.Properties.ReadOnly = True
        Me.SourceText.Size = New System.Drawing.Size(590, 289)
        Me.SourceText.TabIndex = 105
        Me.SourceText.TabStop = False
        '
        'pb_email
        '
        Me.pb_email.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.pb_email.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pb_email.Image = Global.AlneFen.My.Resources.Resources.mail_send
        Me.pb_email.Location = New System.Drawing.Point(155, 329)
        Me.pb_email.Name = "pb_email"
        Me.pb_email.Size = New System.Drawing.Size(137, 35)
        Me.pb_email.TabIndex = 103
        Me.pb_email.Text = "Send to support"
        '
        'frmErrorMessage
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.pb_cancel
        Me.ClientSize = New System.Drawing.Size(623, 376)
        Me.Controls.Add(Me.XtraTabControl1)
        Me.Controls.Add(Me.pb_cancel)
        Me.Controls.Add(Me.pb_ok)
        Me.Controls.Add(Me.pb_email)
        Me.Controls.Add(Me.pb_copy)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MinimizeBox = False
        Me.Name = "frmErrorMessage"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Error"
        CType(Me.ErrorText.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.XtraTabControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.XtraTabControl1.ResumeLayout(False)
        Me.ErrorPage.ResumeLayout(False)
        Me.SourcePage.ResumeLayout(False)
        CType(Me.SourceText.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pb_cancel As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents pb_ok As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents pb_copy As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents ErrorText As DevExpress.XtraEditors.MemoEdit
    Friend WithEvents XtraTabControl1 As DevExpress.XtraTab.XtraTabControl
    Friend WithEvents ErrorPage As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents SourcePage As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents SourceText As DevExpress.XtraEditors.MemoEdit
    Friend WithEvents pb_email As DevExpress.XtraEditors.SimpleButton
End Class
