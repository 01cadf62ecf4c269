Public Class frmTransactionManagerProperty
    ''' <summary>
    ''' Both fields are set only by the two-argument constructor. With the parameterless constructor
    ''' they stay Nothing, and Load then disables editing.
    ''' </summary>
    Private _TM As TransactionManager = Nothing, _Control As System.Windows.Forms.Control = Nothing
    '
    Private Sub frmTransactionManagerProperty_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' This builds the lookup rows for the formatting combo. Save casts the chosen id to
        ' TransactionManager.DataFormatting, so ids 0 to 4 are read as that enum's numeric values.
        Dim list As New DataTable, cnt(1) As Object
        list.Columns.Add("id", GetType(System.Int16))
        list.Columns.Add("naziv", GetType(System.String))
        cnt(0) = 0 : cnt(1) = "None"
        list.Rows.Add(cnt)
        cnt(0) = 1 : cnt(1) = "DateTime"
        list.Rows.Add(cnt)
        cnt(0) = 2 : cnt(1) = "Numeric"
        list.Rows.Add(cnt)
        cnt(0) = 3 : cnt(1) = "Boolean"
        list.Rows.Add(cnt)
        cnt(0) = 4 : cnt(1) = "Guid"
        list.Rows.Add(cnt)
        With Me.txtDataFormatting
            .ValueMember = "id"
            .DisplayMember = "naziv"
            .DataSource = list
            ' The combo defaults to the "None" row. When a control is given, its stored formatting
            ' replaces this further down.
            .SelectedIndex = 0
        End With
        ' With no target control, every control except pb_izlaz is disabled, so the form can only
        ' be closed.
        If _Control Is Nothing Then
            For Each ctl As Control In Me.Controls
                If Not (ctl Is pb_izlaz) Then
                    ctl.Enabled = False
                End If
            Next
        Else
            Me.lblControl.Text = _Control.Name
            Me.lblControlType.Text = _Control.GetType.ToString
            ' Each stored setting for _Control is copied from _TM into its editor. pb_spremi_Click
            ' writes the same set back in the same order.
            With _TM
                Me.txtBindableProperty.Text = .GettmBindableProperty(_Control)
                Me.txtDataFormatString.Text = .GettmDataFormatString(_Control)
                ' Assigning SelectedValue selects the row whose id equals the stored value; for
                ' example, a stored 2 shows "Numeric".
                Me.txtDataFormatting.SelectedValue = .GettmDataFormatting(_Control)
                Me.txtSelectExpression.Text = .GettmSelectExpression(_Control)
                Me.txtGroupBy.Text = .GettmGroupBy(_Control)
                Me.txtHaving.Text = .GettmHaving(_Control)
                Me.txtColumnName.Text = .GettmColumnName(_Control)
                Me.txtNullValue.Text = .GettmNullValue(_Control)
                Me.txtDefaultValue.Text = .GettmDefaultValue(_Control)
                Me.txtUseInInsert.Checked = .GettmUseInInsert(_Control)
                Me.txtUseInSelect.Checked = .GettmUseInSelect(_Control)
                Me.txtUseInUpdate.Checked = .GettmUseInUpdate(_Control)
            End With
        End If
    End Sub
    '
    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub
    '
    Public Sub New(ByVal TM As TransactionManager, ByVal C As System.Windows.Forms.Control)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        _TM = TM : _Control = C
    End Sub
    '
    Private Sub pb_spremi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pb_spremi.Click
        ' Every editor's current value is written back to _TM for _Control, whether or not it was
        ' changed.
        With _TM
            .SettmBindableProperty(_Control, Me.txtBindableProperty.Text)
            .SettmDataFormatString(_Control, Me.txtDataFormatString.Text)
            ' SelectedValue holds the Int16 "id" of the chosen row, which is cast to the enum.
            .SettmDataFormatting(_Control, CType(Me.txtDataFormatting.SelectedValue, TransactionManager.DataFormatting))
            .SettmSelectExpression(_Control, Me.txtSelectExpression.Text)
            .SettmGroupBy(_Control, Me.txtGroupBy.Text)
            .SettmHaving(_Control, Me.txtHaving.Text)
            .SettmColumnName(_Control, Me.txtColumnName.Text)
            .SettmNullValue(_Control, Me.txtNullValue.Text)
            .SettmDefaultValue(_Control, Me.txtDefaultValue.Text)
            .SettmUseInInsert(_Control, Me.txtUseInInsert.Checked)
            .SettmUseInSelect(_Control, Me.txtUseInSelect.Checked)
            .SettmUseInUpdate(_Control, Me.txtUseInUpdate.Checked)
        End With
        ' On a modal form, setting DialogResult closes it and reports OK to the caller.
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub
    '
    Private Sub pb_check_all_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pb_check_all.Click
        ' This only ticks the three boxes. Nothing reaches _TM until pb_spremi is clicked.
        Me.txtUseInSelect.Checked = True
        Me.txtUseInUpdate.Checked = True
        Me.txtUseInInsert.Checked = True
    End Sub
End Class
