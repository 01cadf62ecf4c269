<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTransactionManagerProperty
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
        Me.txtColumnName = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtSelectExpression = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.txtGroupBy = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.txtHaving = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.pb_spremi = New System.Windows.Forms.Button
        Me.pb_izlaz = New System.Windows.Forms.Button
        Me.lblControl = New System.Windows.Forms.Label
        Me.lblControlType = New System.Windows.Forms.Label
        Me.txtBindableProperty = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.txtDataFormatString = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.txtDataFormatting = New System.Windows.Forms.ComboBox
        Me.txtNullValue = New System.Windows.Forms.TextBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.pb_check_all = New System.Windows.Forms.Button
        Me.txtUseInUpdate = New System.Windows.Forms.CheckBox
        Me.txtUseInSelect = New System.Windows.Forms.CheckBox
        Me.txtUseInInsert = New System.Windows.Forms.CheckBox
        Me.txtDefaultValue = New System.Windows.Forms.TextBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'txtColumnName
        '
        Me.txtColumnName.Location = New System.Drawing.Point(125, 146)
        Me.txtColumnName.Name = "txtColumnName"
        Me.txtColumnName.Size = New System.Drawing.Size(169, 20)
        Me.txtColumnName.TabIndex = 3
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.ActiveBorder
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label1.Location = New System.Drawing.Point(0, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(307, 22)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Transaction Manager Properties"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(10, 149)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(74, 13)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Column name:"
        '
        'txtSelectExpression
        '
        Me.txtSelectExpression.Location = New System.Drawing.Point(125, 172)
        Me.txtSelectExpression.Name = "txtSelectExpression"
        Me.txtSelectExpression.Size = New System.Drawing.Size(169, 20)
        Me.txtSelectExpression.TabIndex = 4
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(10, 175)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(93, 13)
        Me.Label3.TabIndex = 3
        Me.Label3.Text = "Select expression:"
        '
        'txtGroupBy
        '
        Me.txtGroupBy.Location = New System.Drawing.Point(125, 198)
        Me.txtGroupBy.Name = "txtGroupBy"
        Me.txtGroupBy.Size = New System.Drawing.Size(169, 20)
        Me.txtGroupBy.TabIndex = 5
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(10, 201)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(53, 13)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "Group by:"
        '
        'txtHaving
        '
        Me.txtHaving.Location = New System.Drawing.Point(124, 224)
        Me.txtHaving.Name = "txtHaving"
        Me.txtHaving.Size = New System.Drawing.Size(169, 20)
        Me.txtHaving.TabIndex = 6
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(9, 227)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(44, 13)
        Me.Label5.TabIndex = 3
        Me.Label5.Text = "Having:"
        '
        'pb_spremi
        '
        Me.pb_spremi.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pb_spremi.Location = New System.Drawing.Point(138, 377)
        Me.pb_spremi.Name = "pb_spremi"
        Me.pb_spremi.Size = New System.Drawing.Size(75, 23)
        Me.pb_spremi.TabIndex = 100
        Me.pb_spremi.Text = "&Save"
        Me.pb_spremi.UseVisualStyleBackColor = True
        '
        'pb_izlaz
        '
        Me.pb_izlaz.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pb_izlaz.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.pb_izlaz.Location = New System.Drawing.Point(219, 377)
        Me.pb_izlaz.Name = "pb_izlaz"
        Me.pb_izlaz.Size = New System.Drawing.Size(75, 23)
        Me.pb_izlaz.TabIndex = 101
        Me.pb_izlaz.Text = "&Cancel"
        Me.pb_izlaz.UseVisualStyleBackColor = True
        '
        'lblControl
        '
        Me.lblControl.AutoSize = True
        Me.lblControl.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblControl.Location = New System.Drawing.Point(12, 34)
        Me.lblControl.Name = "lblControl"
        Me.lblControl.Size = New System.Drawing.Size(48, 13)
        Me.lblControl.TabIndex = 3
        Me.lblControl.Text = "Control"
        '
        'lblControlType
        '
        Me.lblControlType.AutoSize = True
        Me.lblControlType.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblControlType.Location = New System.Drawing.Point(12, 49)
        Me.lblControlType.Name = "lblControlType"
        Me.lblControlType.Size = New System.Drawing.Size(27, 11)
        Me.lblControlType.TabIndex = 3
        Me.lblControlType.Text = "Type"
        '
        'txtBindableProperty
        '
        Me.txtBindableProperty.Location = New System.Drawing.Point(125, 67)
        Me.txtBindableProperty.Name = "txtBindableProperty"
        Me.txtBindableProperty.Size = New System.Drawing.Size(169, 20)
        Me.txtBindableProperty.TabIndex = 0
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(10, 70)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(92, 13)
        Me.Label6.TabIndex = 3
        Me.Label6.Text = "Bindable property:"
        '
        'txtDataFormatString
        '
        Me.txtDataFormatString.Location = New System.Drawing.Point(125, 93)
        Me.txtDataFormatString.Name = "txtDataFormatString"
        Me.txtDataFormatString.Size = New System.Drawing.Size(169, 20)
        Me.txtDataFormatString.TabIndex = 1
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(10, 96)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(93, 13)
        Me.Label7.TabIndex = 3
        Me.Label7.Text = "Data format string:"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(9, 122)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(82, 13)
        Me.Label8.TabIndex = 3
        Me.Label8.Text = "Data formatting:"
        '
        'txtDataFormatting
        '
        Me.txtDataFormatting.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.txtDataFormatting.FormattingEnabled = True
        Me.txtDataFormatting.Location = New System.Drawing.Point(124, 119)
        Me.txtDataFormatting.Name = "txtDataFormatting"
        Me.txtDataFormatting.Size = New System.Drawing.Size(170, 21)
        Me.txtDataFormatting.TabIndex = 2
        '
        'txtNullValue
        '
        Me.txtNullValue.Location = New System.Drawing.Point(124, 250)
        Me.txtNullValue.Name = "txtNullValue"
        Me.txtNullValue.Size = New System.Drawing.Size(169, 20)
        Me.txtNullValue.TabIndex = 7
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(9, 253)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(57, 13)
        Me.Label9.TabIndex = 3
        Me.Label9.Text = "Null value:"
        '
        'pb_check_all
        '
        Me.pb_check_all.Location = New System.Drawing.Point(13, 314)
        Me.pb_check_all.Name = "pb_check_all"
        Me.pb_check_all.Size = New System.Drawing.Size(75, 23)
        Me.pb_check_all.TabIndex = 10
        Me.pb_check_all.Text = "Check all"
        Me.pb_check_all.UseVisualStyleBackColor = True
        '
        'txtUseInUpdate
        '
        Me.txtUseInUpdate.AutoSize = True
        Me.txtUseInUpdate.Location = New System.Drawing.Point(196, 343)
        Me.txtUseInUpdate.Name = "txtUseInUpdate"
        Me.txtUseInUpdate.Size = New System.Drawing.Size(92, 17)
        Me.txtUseInUpdate.TabIndex = 13
        Me.txtUseInUpdate.Text = "Use in update"
        Me.txtUseInUpdate.UseVisualStyleBackColor = True
        '
        'txtUseInSelect
        '
        Me.txtUseInSelect.AutoSize = True
        Me.txtUseInSelect.Location = New System.Drawing.Point(13, 343)
        Me.txtUseInSelect.Name = "txtUseInSelect"
        Me.txtUseInSelect.Size = New System.Drawing.Size(87, 17)
        Me.txtUseInSelect.TabIndex = 11
        Me.txtUseInSelect.Text = "Use in select"
        Me.txtUseInSelect.UseVisualStyleBackColor = True
        '
        'txtUseInInsert
        '
        Me.txtUseInInsert.AutoSize = True
        Me.txtUseInInsert.Location = New System.Drawing.Point(106, 343)
        Me.txtUseInInsert.Name = "txtUseInInsert"
        Me.txtUseInInsert.Size = New System.Drawing.Size(84, 17)
        Me.txtUseInInsert.TabIndex = 12
        Me.txtUseInInsert.Text = "Use in insert"
        Me.txtUseInInsert.UseVisualStyleBackColor = True
        '
        'txtDefaultValue
        '
        Me.txtDefaultValue.Location = New System.Drawing.Point(124, 276)
        Me.txtDefaultValue.Name = "txtDefaultValue"
        Me.txtDefaultValue.Size = New System.Drawing.Size(169, 20)
        Me.txtDefaultValue.TabIndex = 8
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(9, 279)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(73, 13)
        Me.Label10.TabIndex = 3
        Me.Label10.Text = "Default value:"
        '
        'frmTransactionManagerProperty
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.pb_izlaz
        Me.ClientSize = New System.Drawing.Size(307, 410)
        Me.ControlBox = False
        Me.Controls.Add(Me.pb_check_all)
        Me.Controls.Add(Me.txtUseInUpdate)
        Me.Controls.Add(Me.txtUseInSelect)
        Me.Controls.Add(Me.txtUseInInsert)
        Me.Controls.Add(Me.txtDataFormatting)
        Me.Controls.Add(Me.pb_izlaz)
        Me.Controls.Add(Me.pb_spremi)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.lblControlType)
        Me.Controls.Add(Me.lblControl)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtDefaultValue)
        Me.Controls.Add(Me.txtNullValue)
        Me.Controls.Add(Me.txtHaving)
        Me.Controls.Add(Me.txtGroupBy)
        Me.Controls.Add(Me.txtSelectExpression)
        Me.Controls.Add(Me.txtDataFormatString)
        Me.Controls.Add(Me.txtBindableProperty)
        Me.Controls.Add(Me.txtColumnName)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmTransactionManagerProperty"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtColumnName As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtSelectExpression As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtGroupBy As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtHaving As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents pb_spremi As System.Windows.Forms.Button
    Friend WithEvents pb_izlaz As System.Windows.Forms.Button
    Friend WithEvents lblControl As System.Windows.Forms.Label
    Friend WithEvents lblControlType As System.Windows.Forms.Label
    Friend WithEvents txtBindableProperty As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtDataFormatString As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtDataFormatting As System.Windows.Forms.ComboBox
    Friend WithEvents txtNullValue As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents pb_check_all As System.Windows.Forms.Button
    Friend WithEvents txtUseInUpdate As System.Windows.Forms.CheckBox
    Friend WithEvents txtUseInSelect As System.Windows.Forms.CheckBox
    Friend WithEvents txtUseInInsert As System.Windows.Forms.CheckBox
    Friend WithEvents txtDefaultValue As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
End Class
