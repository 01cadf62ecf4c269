' STAND-IN for DevExpress.XtraEditors (DevExpress WinForms, which no registry serves): each editor is a plain
' Windows Forms control that holds its value in EditValue and raises EditValueChanged; the Properties objects
' keep the settings the project's files give them and the editors read what a plain control can show.
Imports System.ComponentModel
Imports System.Globalization
Imports DevExpress.Utils
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Repository

Namespace DevExpress.XtraEditors.Controls
    ''' <summary>
    ''' Imitates the DevExpress XtraEditors controls with plain Windows Forms controls. Each editor
    ''' derives from BaseEdit, which keeps EditValue. Setting EditValue calls the overridden
    ''' ShowValue while a guard flag makes the inner control's own change events skip
    ''' SetValueFromUser. User edits come back through ParseText and SetValueFromUser. Settings live
    ''' in one RepositoryItem per editor, whose members are shared by all editor kinds, and several
    ''' of them (ReadOnly, MaxLength, Appearance, SizeMode, Caption) are applied only in
    ''' OnCreateControl, so later changes to them are not shown. Many stored settings, such as Mask,
    ''' NullText, LookAndFeel, ToolTip and SuperTip, are never applied here, unlike DevExpress.
    ''' </summary>
    Public Enum BorderStyles
        [Default]
        NoBorder
        Simple
        Flat
        HotFlat
        UltraFlat
        Style3D
        Office2003
    End Enum

    Public Enum TextEditStyles
        Standard
        DisableTextEditor
        HideTextEditor
    End Enum

    Public Enum ShowDropDown
        SingleClick
        DoubleClick
        Never
    End Enum

    Public Enum ButtonPredefines
        Glyph
        Combo
        Ellipsis
        Delete
        Close
        Right
        Left
        Up
        Down
        OK
        Plus
        Minus
        Redo
        Undo
        SpinUp
        SpinDown
        SpinLeft
        SpinRight
        DropDown
    End Enum

    Public Enum PictureSizeMode
        Clip
        Stretch
        Zoom
        Squeeze
    End Enum

    Public Enum PictureStoreMode
        [Default]
        [Object]
        Image
        ByteArray
    End Enum

    Public Class EditorButton
        Public Property Kind As ButtonPredefines
        Public Property Caption As String = ""
        Public Property Visible As Boolean = True
        Public Property Tag As Object
        Public Sub New()
        End Sub
        Public Sub New(ByVal kind As ButtonPredefines)
            Me.Kind = kind
        End Sub
        ''' <summary>
        ''' The width, enabled, isLeft, imageLocation and image arguments are dropped in this stub,
        ''' while DevExpress keeps them on the button.
        ''' </summary>
        Public Sub New(ByVal kind As ButtonPredefines, ByVal caption As String, ByVal width As Integer, ByVal enabled As Boolean, ByVal visible As Boolean, ByVal isLeft As Boolean, ByVal imageLocation As ImageLocation, ByVal image As Image)
            Me.Kind = kind
            Me.Caption = caption
            Me.Visible = visible
        End Sub
    End Class

    Public Class EditorButtonCollection
        Inherits List(Of EditorButton)
    End Class

    Public Class RadioGroupItem
        Public Property Value As Object
        Public Property Description As String = ""
        Public Sub New()
        End Sub
        Public Sub New(ByVal value As Object, ByVal description As String)
            Me.Value = value
            Me.Description = description
        End Sub
    End Class

    Public Class LookUpColumnInfo
        Public Property FieldName As String = ""
        Public Property Caption As String = ""
        Public Property Width As Integer
        Public Property Visible As Boolean = True
        Public Sub New()
        End Sub
        Public Sub New(ByVal fieldName As String, ByVal caption As String)
            Me.FieldName = fieldName
            Me.Caption = caption
        End Sub
        Public Sub New(ByVal fieldName As String, ByVal caption As String, ByVal width As Integer)
            Me.New(fieldName, caption)
            Me.Width = width
        End Sub
        ''' <summary>
        ''' This overload and the next drop formatType, formatString, alignment and sortOrder, which
        ''' DevExpress keeps on the column.
        ''' </summary>
        Public Sub New(ByVal fieldName As String, ByVal caption As String, ByVal width As Integer, ByVal formatType As FormatType, ByVal formatString As String, ByVal visible As Boolean, ByVal alignment As HorzAlignment)
            Me.New(fieldName, caption, width)
            Me.Visible = visible
        End Sub
        Public Sub New(ByVal fieldName As String, ByVal caption As String, ByVal width As Integer, ByVal formatType As FormatType, ByVal formatString As String, ByVal visible As Boolean, ByVal alignment As HorzAlignment, ByVal sortOrder As Data.ColumnSortOrder)
            Me.New(fieldName, caption, width, formatType, formatString, visible, alignment)
        End Sub
    End Class

    Public Class ButtonPressedEventArgs
        Inherits EventArgs
        Public ReadOnly Property Button As EditorButton
        Public Sub New(ByVal button As EditorButton)
            Me.Button = button
        End Sub
    End Class

    Public Delegate Sub ButtonPressedEventHandler(ByVal sender As Object, ByVal e As ButtonPressedEventArgs)

    Public Class ItemCheckEventArgs
        Inherits EventArgs
        Public ReadOnly Property Index As Integer
        Public ReadOnly Property State As CheckState
        Public Sub New(ByVal index As Integer, ByVal state As CheckState)
            Me.Index = index
            Me.State = state
        End Sub
    End Class

    Public Delegate Sub ItemCheckEventHandler(ByVal sender As Object, ByVal e As ItemCheckEventArgs)
End Namespace

Namespace DevExpress.XtraEditors.Mask
    Public Enum MaskType
        None
        DateTime
        DateTimeAdvancingCaret
        Numeric
        RegEx
        Regular
        Simple
        Custom
    End Enum

    Public Class MaskProperties
        Public Property EditMask As String = ""
        Public Property MaskType As MaskType
        Public Property PlaceHolder As Char = "_"c
        Public Property ShowPlaceHolders As Boolean = True
    End Class
End Namespace

Namespace DevExpress.XtraEditors.Repository
    ''' <summary>The settings of an editor, shared by every editor kind.</summary>
    Public Class RepositoryItem
        Inherits Component
        Implements ISupportInitialize

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
        Public Property Name As String = ""
        Public Property [ReadOnly] As Boolean
        Public Property BorderStyle As BorderStyles
        Public Property AllowFocused As Boolean = True
        Public Property AutoHeight As Boolean = True
        Public ReadOnly Property Appearance As New AppearanceObject
        Public ReadOnly Property DisplayFormat As New FormatInfo
        Public ReadOnly Property EditFormat As New FormatInfo
        Public ReadOnly Property Mask As New Mask.MaskProperties
        Public Property AllowNullInput As DefaultBoolean = DefaultBoolean.Default

        Public Property EditMask As String
            Get
                Return Mask.EditMask
            End Get
            Set(ByVal value As String)
                Mask.EditMask = value
            End Set
        End Property
        Public Property NullText As String = ""
        Public Property NullDate As Object
        Public Property MaxLength As Integer
        Public Property TextEditStyle As TextEditStyles
        Public Property ShowDropDown As ShowDropDown
        Public Property Precision As Integer = 2
        Public Property PictureAlignment As ContentAlignment = ContentAlignment.MiddleCenter
        Public Property SizeMode As PictureSizeMode
        Public Property PictureStoreMode As PictureStoreMode
        Public Property ShowMenu As Boolean = True
        Public Property ShowPopupCloseButton As Boolean = True
        Public Property PopupSizeable As Boolean = True
        Public Property PopupControl As PopupContainerControl
        Public Property Minimum As Integer
        Public Property Maximum As Integer = 100
        Public Property PercentView As Boolean
        Public Property UseParentBackground As Boolean
        Public Property ShowHeader As Boolean = True
        Public Property ShowFooter As Boolean = True
        Public Property DropDownRows As Integer = 7
        Public Property PopupWidth As Integer
        Public Property DataSource As Object
        Public Property DisplayMember As String = ""
        Public Property ValueMember As String = ""
        Public Property Caption As String = ""
        Public ReadOnly Property Columns As New List(Of LookUpColumnInfo)
        Public ReadOnly Property Buttons As New EditorButtonCollection
        Public ReadOnly Property Items As New List(Of RadioGroupItem)
        Public Property VistaTimeProperties As RepositoryItem
            Get
                If _VistaTime Is Nothing Then _VistaTime = New RepositoryItemTextEdit
                Return _VistaTime
            End Get
            Set(ByVal value As RepositoryItem)
                _VistaTime = value
            End Set
        End Property
        Private _VistaTime As RepositoryItem

        Public Event ButtonClick As ButtonPressedEventHandler
        Public Event ButtonPressed As ButtonPressedEventHandler

        ''' <summary>
        ''' Both events fire here on the click, ButtonClick first; in DevExpress, ButtonPressed is
        ''' raised when the button is pressed down, before ButtonClick.
        ''' </summary>
        Friend Sub RaiseButtonClick(ByVal sender As Object, ByVal button As EditorButton)
            RaiseEvent ButtonClick(sender, New ButtonPressedEventArgs(button))
            RaiseEvent ButtonPressed(sender, New ButtonPressedEventArgs(button))
        End Sub
    End Class

    Public Class RepositoryItemTextEdit
        Inherits RepositoryItem
    End Class

    Public Class RepositoryItemButtonEdit
        Inherits RepositoryItemTextEdit
    End Class

    Public Class RepositoryItemPopupBase
        Inherits RepositoryItemButtonEdit
    End Class

    Public Class RepositoryItemDateEdit
        Inherits RepositoryItemPopupBase
    End Class

    Public Class RepositoryItemCalcEdit
        Inherits RepositoryItemPopupBase
    End Class

    Public Class RepositoryItemLookUpEdit
        Inherits RepositoryItemPopupBase
    End Class

    Public Class RepositoryItemPopupContainerEdit
        Inherits RepositoryItemPopupBase
    End Class

    Public Class RepositoryItemMemoEdit
        Inherits RepositoryItemTextEdit
    End Class

    Public Class RepositoryItemCheckEdit
        Inherits RepositoryItem
    End Class

    Public Class RepositoryItemPictureEdit
        Inherits RepositoryItem
    End Class

    Public Class RepositoryItemProgressBar
        Inherits RepositoryItem
    End Class

    Public Class RepositoryItemRadioGroup
        Inherits RepositoryItem
        ''' <summary>The number of columns the choices are laid out in.</summary>
        Public Shadows Property Columns As Integer
    End Class

    Public Class RepositoryItemCollection
        Inherits List(Of RepositoryItem)
    End Class
End Namespace

Namespace DevExpress.XtraEditors

    Public Enum LabelAutoSizeMode
        [Default]
        None
        Horizontal
        Vertical
    End Enum

    Public Enum ImageLocation
        [Default]
        TopCenter
        TopLeft
        TopRight
        MiddleCenter
        MiddleLeft
        MiddleRight
        BottomCenter
        BottomLeft
        BottomRight
    End Enum

    Public Enum SplitPanelVisibility
        Both
        Panel1
        Panel2
    End Enum

    Public Class XtraForm
        Inherits Form
        Public ReadOnly Property LookAndFeel As New LookAndFeel.UserLookAndFeel
        Public ReadOnly Property Appearance As New AppearanceObject
    End Class

    Public Class XtraUserControl
        Inherits UserControl
        Public ReadOnly Property LookAndFeel As New LookAndFeel.UserLookAndFeel
        Public ReadOnly Property Appearance As New AppearanceObject
    End Class

    Public NotInheritable Class XtraMessageBox
        Public Shared Function Show(ByVal text As String) As DialogResult
            Return MessageBox.Show(text)
        End Function
        Public Shared Function Show(ByVal text As String, ByVal caption As String) As DialogResult
            Return MessageBox.Show(text, caption)
        End Function
        Public Shared Function Show(ByVal text As String, ByVal caption As String, ByVal buttons As MessageBoxButtons, ByVal icon As MessageBoxIcon) As DialogResult
            Return MessageBox.Show(text, caption, buttons, icon)
        End Function
    End Class

    Public Class SimpleButton
        Inherits Button
        Public ReadOnly Property Appearance As New AppearanceObject
        Public ReadOnly Property LookAndFeel As New LookAndFeel.UserLookAndFeel
        Public Property ImageLocation As ImageLocation
        Public Property ToolTip As String = ""
        Public Property AllowFocus As Boolean = True
        Public Property SuperTip As SuperToolTip

        Public Sub New()
            TextImageRelation = TextImageRelation.ImageBeforeText
        End Sub
    End Class

    Public Class CheckButton
        Inherits CheckBox
        Public Shadows ReadOnly Property Appearance As New AppearanceObject
        Public Property ImageLocation As ImageLocation
        Public Property AllowFocus As Boolean = True
        Public Property GroupIndex As Integer
        Public Property SuperTip As SuperToolTip

        Public Sub New()
            MyBase.Appearance = Windows.Forms.Appearance.Button
            TextImageRelation = TextImageRelation.ImageBeforeText
        End Sub

        ''' <summary>Buttons of one GroupIndex in a container act as radio buttons.</summary>
        Protected Overrides Sub OnCheckedChanged(ByVal e As EventArgs)
            If Checked AndAlso GroupIndex <> 0 AndAlso Parent IsNot Nothing Then
                For Each other In Parent.Controls.OfType(Of CheckButton)()
                    If other IsNot Me AndAlso other.GroupIndex = GroupIndex Then other.Checked = False
                Next
            End If
            MyBase.OnCheckedChanged(e)
        End Sub
    End Class

    Public Class LabelControl
        Inherits Label
        Public ReadOnly Property Appearance As New AppearanceObject
        Public Property AutoSizeMode As LabelAutoSizeMode
    End Class

    Public Class GroupControl
        Inherits GroupBox
        Implements ISupportInitialize

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
        Public ReadOnly Property Appearance As New AppearanceObject
        Public Property ShowCaption As Boolean = True
        Public Property BorderStyle As BorderStyles
        Public ReadOnly Property LookAndFeel As New LookAndFeel.UserLookAndFeel
    End Class

    Public Class PanelControl
        Inherits Panel
        Implements ISupportInitialize

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
        Public ReadOnly Property Appearance As New AppearanceObject
        Public Shadows Property BorderStyle As BorderStyles
        Public ReadOnly Property LookAndFeel As New LookAndFeel.UserLookAndFeel
    End Class

    Public Class SplitContainerControl
        Inherits SplitContainer
        Public Property PanelVisibility As SplitPanelVisibility
            Get
                Return _Visibility
            End Get
            Set(ByVal value As SplitPanelVisibility)
                _Visibility = value
                Panel1Collapsed = (value = SplitPanelVisibility.Panel2)
                Panel2Collapsed = (value = SplitPanelVisibility.Panel1)
            End Set
        End Property
        Private _Visibility As SplitPanelVisibility

        Public Property Horizontal As Boolean
            Get
                Return Orientation = Orientation.Vertical
            End Get
            Set(ByVal value As Boolean)
                Orientation = If(value, Orientation.Vertical, Orientation.Horizontal)
            End Set
        End Property

        Public Property SplitterPosition As Integer
            Get
                Return SplitterDistance
            End Get
            Set(ByVal value As Integer)
                If value > 0 Then SplitterDistance = value
            End Set
        End Property

        Public Property Text As String
    End Class

    ''' <summary>The base of the editors: one inner control that shows the value.</summary>
    Public Class BaseEdit
        Inherits UserControl
        Implements ISupportInitialize

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub

        Protected ReadOnly _Properties As RepositoryItem
        Private _EditValue As Object
        Private _Setting As Boolean

        Public Event EditValueChanged As EventHandler
        Public Event EditValueChanging As EventHandler

        Public Sub New()
            Me.New(New RepositoryItemTextEdit)
        End Sub

        Protected Sub New(ByVal properties As RepositoryItem)
            _Properties = properties
            Size = New Size(100, 20)
        End Sub

        Public ReadOnly Property Properties As RepositoryItem
            Get
                Return _Properties
            End Get
        End Property

        Public Property EnterMoveNextControl As Boolean
        Public Property SuperTip As SuperToolTip
        Public Property ToolTip As String = ""
        Public ReadOnly Property LookAndFeel As New LookAndFeel.UserLookAndFeel

        <Browsable(False)>
        Public Property EditValue As Object
            Get
                Return _EditValue
            End Get
            Set(ByVal value As Object)
                If Object.Equals(value, _EditValue) Then Return
                ' Handlers get EventArgs.Empty and cannot stop the change, unlike DevExpress,
                ' whose changing event args carry the old and new value and a Cancel flag.
                RaiseEvent EditValueChanging(Me, EventArgs.Empty)
                _EditValue = value
                _Setting = True
                Try
                    ShowValue(value)
                Finally
                    _Setting = False
                End Try
                RaiseEvent EditValueChanged(Me, EventArgs.Empty)
            End Set
        End Property

        ''' <summary>Called by the inner control when the user changed the value.</summary>
        Protected Sub SetValueFromUser(ByVal value As Object)
            If _Setting OrElse Object.Equals(value, _EditValue) Then Return
            RaiseEvent EditValueChanging(Me, EventArgs.Empty)
            _EditValue = value
            RaiseEvent EditValueChanged(Me, EventArgs.Empty)
            OnTextChanged(EventArgs.Empty)
        End Sub

        ''' <summary>Shows a value in the inner control.</summary>
        Protected Overridable Sub ShowValue(ByVal value As Object)
        End Sub

        Public Overridable Sub SelectAll()
        End Sub

        ''' <summary>Called once the editor is created.</summary>
        Protected Overridable Sub OnLoaded()
        End Sub

        Protected Overrides Sub OnCreateControl()
            MyBase.OnCreateControl()
            OnLoaded()
        End Sub

        Public Overridable Sub ShowPopup()
        End Sub

        Public Overridable Sub ClosePopup()
        End Sub
    End Class

    Public Class TextEdit
        Inherits BaseEdit

        Protected ReadOnly Box As New TextBox With {.Dock = DockStyle.Fill}

        Public Sub New()
            Me.New(New RepositoryItemTextEdit)
        End Sub

        Protected Sub New(ByVal properties As RepositoryItem)
            MyBase.New(properties)
            Controls.Add(Box)
            Height = Box.PreferredHeight
            AddHandler Box.TextChanged, Sub() SetValueFromUser(ParseText(Box.Text))
            AddHandler Box.KeyDown, Sub(s, e) OnKeyDown(e)
            AddHandler Box.KeyPress, Sub(s, e) OnKeyPress(e)
            AddHandler Box.Leave, Sub() If Not Box.ReadOnly Then Box.Text = FormatValue(EditValue)
        End Sub

        Protected Overrides Sub OnCreateControl()
            MyBase.OnCreateControl()
            ' Only ReadOnly, TextEditStyle, MaxLength and Appearance reach the text box. Mask,
            ' NullText and EditFormat are kept but neither enforced nor shown, whereas DevExpress
            ' applies the mask while typing and shows NullText for an empty value.
            Box.ReadOnly = _Properties.ReadOnly OrElse _Properties.TextEditStyle <> TextEditStyles.Standard
            If _Properties.MaxLength > 0 Then Box.MaxLength = _Properties.MaxLength
            _Properties.Appearance.ApplyTo(Box)
        End Sub

        <Browsable(True)>
        Public Overrides Property Text As String
            Get
                Return Box.Text
            End Get
            Set(ByVal value As String)
                Box.Text = value
            End Set
        End Property

        Protected Overrides Sub ShowValue(ByVal value As Object)
            Box.Text = FormatValue(value)
        End Sub

        ''' <summary>The value of a text the user typed.</summary>
        Protected Overridable Function ParseText(ByVal text As String) As Object
            Return text
        End Function

        Protected Overridable Function FormatValue(ByVal value As Object) As String
            If value Is Nothing OrElse TypeOf value Is DBNull Then Return ""
            Return _Properties.DisplayFormat.GetDisplayText(value)
        End Function

        Public Overrides Sub SelectAll()
            Box.SelectAll()
        End Sub

        Public Property SelectionStart As Integer
            Get
                Return Box.SelectionStart
            End Get
            Set(ByVal value As Integer)
                Box.SelectionStart = value
            End Set
        End Property
    End Class

    Public Class MemoEdit
        Inherits TextEdit
        Public Sub New()
            MyBase.New(New RepositoryItemMemoEdit)
            Box.Multiline = True
            Box.ScrollBars = ScrollBars.Vertical
        End Sub
    End Class

    Public Class ButtonEdit
        Inherits TextEdit

        Protected ReadOnly DropButton As New Button With {.Dock = DockStyle.Right, .Width = 20, .Text = "▾", .TabStop = False}

        Public Event ButtonClick As ButtonPressedEventHandler

        Public Sub New()
            Me.New(New RepositoryItemButtonEdit)
        End Sub

        Protected Sub New(ByVal properties As RepositoryItem)
            MyBase.New(properties)
            Controls.Add(DropButton)
            AddHandler DropButton.Click, Sub()
                                             ' One button is shown whatever Properties.Buttons
                                             ' holds, and every click reports Buttons(0), or a new
                                             ' Combo button when the list is empty; DevExpress
                                             ' draws a button for each visible entry and reports
                                             ' the one that was clicked.
                                             Dim b = If(_Properties.Buttons.Count > 0, _Properties.Buttons(0), New EditorButton(ButtonPredefines.Combo))
                                             _Properties.RaiseButtonClick(Me, b)
                                             RaiseEvent ButtonClick(Me, New ButtonPressedEventArgs(b))
                                             ShowPopup()
                                         End Sub
        End Sub
    End Class

    Public Class CalcEdit
        Inherits ButtonEdit

        Public Sub New()
            MyBase.New(New RepositoryItemCalcEdit)
            ' This stub has no calculator drop-down, so the value can only be typed, while
            ' DevExpress opens a calculator popup from this button.
            DropButton.Visible = False
            EditValue = 0D
        End Sub

        Public Property Value As Decimal
            Get
                Dim v = EditValue
                If v Is Nothing OrElse TypeOf v Is DBNull Then Return 0D
                Return Convert.ToDecimal(v, CultureInfo.CurrentCulture)
            End Get
            Set(ByVal value As Decimal)
                EditValue = value
            End Set
        End Property

        Protected Overrides Function ParseText(ByVal text As String) As Object
            Dim d As Decimal
            If Decimal.TryParse(text, NumberStyles.Number, CultureInfo.CurrentCulture, d) Then Return d
            Return 0D
        End Function

        Protected Overrides Function FormatValue(ByVal value As Object) As String
            If value Is Nothing OrElse TypeOf value Is DBNull Then Return ""
            If _Properties.DisplayFormat.FormatString <> "" Then Return MyBase.FormatValue(value)
            Return Convert.ToDecimal(value, CultureInfo.CurrentCulture).ToString("N" & _Properties.Precision, CultureInfo.CurrentCulture)
        End Function
    End Class

    Public Class DateEdit
        Inherits ButtonEdit

        Private ReadOnly Calendar As New MonthCalendar With {.MaxSelectionCount = 1}
        Private ReadOnly Drop As New ToolStripDropDown

        Public Sub New()
            MyBase.New(New RepositoryItemDateEdit)
            Drop.Items.Add(New ToolStripControlHost(Calendar))
            AddHandler Calendar.DateSelected, Sub(s, e)
                                                  EditValue = e.Start.Date
                                                  Drop.Close()
                                              End Sub
        End Sub

        Public Overrides Sub ShowPopup()
            If DateTime <> Date.MinValue Then Calendar.SetDate(DateTime)
            Drop.Show(Me, New Point(0, Height))
        End Sub

        Public Overrides Sub ClosePopup()
            Drop.Close()
        End Sub

        ''' <summary>The date, or Date.MinValue when the editor is empty.</summary>
        Public Property DateTime As Date
            Get
                Dim v = EditValue
                If TypeOf v Is Date Then Return CDate(v)
                Return Date.MinValue
            End Get
            Set(ByVal value As Date)
                If value = Date.MinValue Then EditValue = Nothing Else EditValue = value
            End Set
        End Property

        Protected Overrides Function ParseText(ByVal text As String) As Object
            Dim d As Date
            If Date.TryParse(text, CultureInfo.CurrentCulture, DateTimeStyles.None, d) Then Return d
            Return Nothing
        End Function

        Protected Overrides Function FormatValue(ByVal value As Object) As String
            If Not TypeOf value Is Date Then Return ""
            If _Properties.DisplayFormat.FormatString <> "" Then Return MyBase.FormatValue(value)
            Return CDate(value).ToString("d", CultureInfo.CurrentCulture)
        End Function
    End Class

    Public Class LookUpEdit
        Inherits BaseEdit

        ''' <summary>
        ''' The combo shows only DisplayMember, and Columns, ShowHeader, ShowFooter and DropDownRows
        ''' are ignored, unlike DevExpress, whose drop-down lists the given columns as a grid with
        ''' headers.
        ''' </summary>
        Private ReadOnly Combo As New ComboBox With {.Dock = DockStyle.Fill, .DropDownStyle = ComboBoxStyle.DropDownList}
        Private _Bound As Object

        Public Sub New()
            MyBase.New(New RepositoryItemLookUpEdit)
            Controls.Add(Combo)
            Height = Combo.PreferredHeight
            AddHandler Combo.SelectionChangeCommitted, Sub() SetValueFromUser(Combo.SelectedValue)
            AddHandler Combo.DropDown, Sub() Bind()
        End Sub

        ''' <summary>Lists the DataSource given in Properties, showing DisplayMember and returning ValueMember.</summary>
        Private Sub Bind()
            If Object.ReferenceEquals(_Bound, _Properties.DataSource) Then Return
            _Bound = _Properties.DataSource
            Combo.DataSource = Nothing
            Combo.DisplayMember = _Properties.DisplayMember
            Combo.ValueMember = _Properties.ValueMember
            Combo.DataSource = _Properties.DataSource
            ShowValue(EditValue)
        End Sub

        Protected Overrides Sub OnCreateControl()
            MyBase.OnCreateControl()
            Bind()
            Combo.Enabled = Not _Properties.ReadOnly
        End Sub

        Protected Overrides Sub ShowValue(ByVal value As Object)
            Bind()
            If value Is Nothing OrElse TypeOf value Is DBNull OrElse Combo.DataSource Is Nothing Then
                Combo.SelectedIndex = -1
            Else
                Try
                    Combo.SelectedValue = value
                Catch ex As Exception
                    Combo.SelectedIndex = -1
                End Try
            End If
        End Sub

        Public Overrides Property Text As String
            Get
                Return Combo.Text
            End Get
            Set(ByVal value As String)
            End Set
        End Property
    End Class

    Public Class CheckEdit
        Inherits BaseEdit

        Private ReadOnly Box As New CheckBox With {.Dock = DockStyle.Fill}

        Public Event CheckedChanged As EventHandler

        Public Sub New()
            MyBase.New(New RepositoryItemCheckEdit)
            Controls.Add(Box)
            EditValue = False
            AddHandler Box.CheckedChanged, Sub()
                                               SetValueFromUser(Box.Checked)
                                               RaiseEvent CheckedChanged(Me, EventArgs.Empty)
                                           End Sub
        End Sub

        Protected Overrides Sub OnCreateControl()
            MyBase.OnCreateControl()
            Box.Text = _Properties.Caption
            Box.Enabled = Not _Properties.ReadOnly
        End Sub

        Public Property Checked As Boolean
            Get
                Return Box.Checked
            End Get
            Set(ByVal value As Boolean)
                Box.Checked = value
            End Set
        End Property

        Protected Overrides Sub ShowValue(ByVal value As Object)
            Box.Checked = (TypeOf value Is Boolean AndAlso CBool(value))
        End Sub
    End Class

    Public Class PictureEdit
        Inherits BaseEdit

        Private ReadOnly Picture As New PictureBox With {.Dock = DockStyle.Fill, .SizeMode = PictureBoxSizeMode.CenterImage}

        Public Sub New()
            MyBase.New(New RepositoryItemPictureEdit)
            Controls.Add(Picture)
            AddHandler Picture.Click, Sub() OnClick(EventArgs.Empty)
            AddHandler Picture.DoubleClick, Sub() OnDoubleClick(EventArgs.Empty)
        End Sub

        Protected Overrides Sub OnCreateControl()
            MyBase.OnCreateControl()
            If _Properties.SizeMode = PictureSizeMode.Zoom Then Picture.SizeMode = PictureBoxSizeMode.Zoom
            If _Properties.SizeMode = PictureSizeMode.Stretch Then Picture.SizeMode = PictureBoxSizeMode.StretchImage
            If _Properties.Appearance.BackColor <> Color.Empty Then Picture.BackColor = _Properties.Appearance.BackColor
        End Sub

        Public Property Image As Image
            Get
                Return Picture.Image
            End Get
            Set(ByVal value As Image)
                EditValue = value
            End Set
        End Property

        Protected Overrides Sub ShowValue(ByVal value As Object)
            ' Only an Image value is shown; a byte array or any other value gives an empty
            ' picture. PictureStoreMode and ShowMenu are ignored, while DevExpress decodes
            ' byte-array values and offers a context menu.
            Picture.Image = TryCast(value, Image)
        End Sub
    End Class

    Public Class ProgressBarControl
        Inherits BaseEdit

        Private ReadOnly Bar As New ProgressBar With {.Dock = DockStyle.Fill}

        Public Sub New()
            MyBase.New(New RepositoryItemProgressBar)
            Controls.Add(Bar)
        End Sub

        Public Property Position As Integer
            Get
                Return Bar.Value
            End Get
            Set(ByVal value As Integer)
                EditValue = value
            End Set
        End Property

        Protected Overrides Sub ShowValue(ByVal value As Object)
            Bar.Minimum = _Properties.Minimum
            Bar.Maximum = Math.Max(_Properties.Minimum, _Properties.Maximum)
            Dim v = If(value Is Nothing OrElse TypeOf value Is DBNull, 0, Convert.ToInt32(value, CultureInfo.InvariantCulture))
            Bar.Value = Math.Min(Bar.Maximum, Math.Max(Bar.Minimum, v))
        End Sub
    End Class

    Public Class RadioGroup
        Inherits BaseEdit

        ''' <summary>
        ''' The radio buttons flow in one FlowLayoutPanel, so Properties.Columns has no effect here;
        ''' DevExpress lays the items out in that many columns.
        ''' </summary>
        Private ReadOnly Panel As New FlowLayoutPanel With {.Dock = DockStyle.Fill}
        Private _Shown As Integer = -1

        Public Event SelectedIndexChanged As EventHandler

        Public Sub New()
            MyBase.New(New RepositoryItemRadioGroup)
            Controls.Add(Panel)
        End Sub

        Public Shadows ReadOnly Property Properties As RepositoryItemRadioGroup
            Get
                Return CType(_Properties, RepositoryItemRadioGroup)
            End Get
        End Property

        Private Sub BuildButtons()
            If _Shown = _Properties.Items.Count Then Return
            _Shown = _Properties.Items.Count
            Panel.Controls.Clear()
            For Each item In _Properties.Items
                Dim rb As New RadioButton With {.Text = item.Description, .AutoSize = True, .Tag = item}
                AddHandler rb.CheckedChanged, Sub(s, e)
                                                  If CType(s, RadioButton).Checked Then
                                                      SetValueFromUser(CType(CType(s, RadioButton).Tag, RadioGroupItem).Value)
                                                      RaiseEvent SelectedIndexChanged(Me, EventArgs.Empty)
                                                  End If
                                              End Sub
                Panel.Controls.Add(rb)
            Next
            ShowValue(EditValue)
        End Sub

        Protected Overrides Sub OnCreateControl()
            MyBase.OnCreateControl()
            BuildButtons()
        End Sub

        Public Property SelectedIndex As Integer
            Get
                For i = 0 To _Properties.Items.Count - 1
                    If Object.Equals(_Properties.Items(i).Value, EditValue) Then Return i
                Next
                Return -1
            End Get
            Set(ByVal value As Integer)
                EditValue = If(value >= 0 AndAlso value < _Properties.Items.Count, _Properties.Items(value).Value, Nothing)
                RaiseEvent SelectedIndexChanged(Me, EventArgs.Empty)
            End Set
        End Property

        Protected Overrides Sub ShowValue(ByVal value As Object)
            BuildButtons()
            For Each rb As RadioButton In Panel.Controls
                rb.Checked = Object.Equals(CType(rb.Tag, RadioGroupItem).Value, value)
            Next
        End Sub
    End Class

    Public Class PopupContainerControl
        Inherits Panel
        Implements ISupportInitialize
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
        Public Property OwnerEdit As PopupContainerEdit
    End Class

    ''' <summary>A text box whose button opens its PopupContainerControl below it.</summary>
    Public Class PopupContainerEdit
        Inherits ButtonEdit

        Private ReadOnly Drop As New ToolStripDropDown With {.Padding = Padding.Empty}

        Public Event QueryPopUp As CancelEventHandler
        Public Event Closed As EventHandler

        Public Sub New()
            MyBase.New(New RepositoryItemPopupContainerEdit)
            AddHandler Drop.Closed, Sub() RaiseEvent Closed(Me, EventArgs.Empty)
        End Sub

        Public Overrides Sub ShowPopup()
            Dim c = _Properties.PopupControl
            If c Is Nothing Then Return
            Dim e As New CancelEventArgs
            RaiseEvent QueryPopUp(Me, e)
            If e.Cancel Then Return
            c.OwnerEdit = Me
            Drop.Items.Clear()
            c.Visible = True
            Drop.Items.Add(New ToolStripControlHost(c) With {.AutoSize = False, .Size = c.Size})
            Drop.Show(Me, New Point(0, Height))
        End Sub

        Public Overrides Sub ClosePopup()
            Drop.Close()
        End Sub
    End Class

    Public Class BaseListBoxControl
        Inherits ListBox
        Implements ISupportInitialize
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
        Public ReadOnly Property Appearance As New AppearanceObject
        Public Shadows Property BorderStyle As BorderStyles

        Public ReadOnly Property ItemCount As Integer
            Get
                Return Items.Count
            End Get
        End Property

        Public Function GetItem(ByVal index As Integer) As Object
            Return Items(index)
        End Function

        ''' <summary>The ValueMember of a bound item, or the item itself.</summary>
        Public Function GetItemValue(ByVal index As Integer) As Object
            Dim item = Items(index)
            ' Only DataRowView items are read through ValueMember, and any other bound object is
            ' returned whole, while DevExpress reads ValueMember from any bound item.
            If ValueMember <> "" AndAlso TypeOf item Is DataRowView Then Return CType(item, DataRowView)(ValueMember)
            Return item
        End Function
    End Class

    Public Class ListBoxControl
        Inherits BaseListBoxControl
    End Class

    Public Class ImageListBoxControl
        Inherits BaseListBoxControl
    End Class

    ''' <summary>A list whose items carry a check box; ItemCheck tells the new state.</summary>
    Public Class CheckedListBoxControl
        Inherits CheckedListBox
        Implements ISupportInitialize
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub

        Public ReadOnly Property Appearance As New AppearanceObject
        Public Property BorderStyle As BorderStyles
        Public Shadows Event ItemCheck As ItemCheckEventHandler

        Public Sub New()
            CheckOnClick = True
        End Sub

        Protected Overrides Sub OnItemCheck(ByVal ice As Windows.Forms.ItemCheckEventArgs)
            MyBase.OnItemCheck(ice)
            BeginInvokeIfCreated(Sub() RaiseEvent ItemCheck(Me, New Controls.ItemCheckEventArgs(ice.Index, ice.NewValue)))
        End Sub

        Private Sub BeginInvokeIfCreated(ByVal a As Action)
            If IsHandleCreated Then BeginInvoke(a) Else a()
        End Sub
    End Class

End Namespace
