' STAND-IN for DevExpress.Utils, DevExpress.LookAndFeel, DevExpress.Skins and DevExpress.UserSkins (DevExpress
' WinForms, which no registry serves). Look-and-feel and skin calls only keep their values: the stand-in draws
' with plain Windows Forms.
Imports System.ComponentModel

Namespace DevExpress.Utils

    Public Enum DefaultBoolean
        [True]
        [False]
        [Default]
    End Enum

    Public Enum HorzAlignment
        [Default]
        Near
        Center
        Far
    End Enum

    Public Enum VertAlignment
        [Default]
        Top
        Center
        Bottom
    End Enum

    Public Enum WordWrap
        [Default]
        Wrap
        NoWrap
    End Enum

    Public Enum FormatType
        None
        Numeric
        DateTime
        Custom
    End Enum

    Public Class FormatInfo
        Public Property FormatType As FormatType
        Public Property FormatString As String = ""

        ''' <summary>Formats a value as the format type and string say.</summary>
        Public Function GetDisplayText(ByVal value As Object) As String
            If value Is Nothing OrElse TypeOf value Is DBNull Then Return ""
            If FormatString <> "" AndAlso TypeOf value Is IFormattable Then
                Dim f = NetFormat(FormatString)
                ' An integer format ("d0") shows a decimal value rounded to a whole number.
                If f.StartsWith("d", StringComparison.OrdinalIgnoreCase) AndAlso f.Length <= 3 AndAlso (TypeOf value Is Decimal OrElse TypeOf value Is Double) Then
                    value = Convert.ToInt64(value)
                End If
                Return CType(value, IFormattable).ToString(f, Nothing)
            End If
            Return value.ToString
        End Function

        ''' <summary>A format string as ToString takes it: "{0:n2}" gives "n2".</summary>
        Friend Shared Function NetFormat(ByVal format As String) As String
            Dim m = Text.RegularExpressions.Regex.Match(format, "^\{0:(.*)\}$")
            Return If(m.Success, m.Groups(1).Value, format)
        End Function
    End Class

    Public Class TextOptions
        Public Property HAlignment As HorzAlignment
        Public Property VAlignment As VertAlignment
        Public Property WordWrap As WordWrap
    End Class

    Public Class AppearanceOptions
        Public Property UseBackColor As Boolean
        Public Property UseForeColor As Boolean
        Public Property UseFont As Boolean
        Public Property UseTextOptions As Boolean
        Public Property UseImage As Boolean
    End Class

    ''' <summary>Colours and font of an element; the owner applies them where a plain control can.</summary>
    Public Class AppearanceObject
        Public Property BackColor As Color = Color.Empty
        Public Property ForeColor As Color = Color.Empty
        Public Property Font As Font
        Public Property Image As Image
        Public ReadOnly Property Options As New AppearanceOptions
        Public ReadOnly Property TextOptions As New TextOptions

        Friend Sub ApplyTo(ByVal c As Control)
            If BackColor <> Color.Empty Then c.BackColor = BackColor
            If ForeColor <> Color.Empty Then c.ForeColor = ForeColor
            If Font IsNot Nothing Then c.Font = Font
        End Sub
    End Class

    Public Class ToolTipItem
        Public Property Text As String = ""
        Public Property Image As Image
        Public ReadOnly Property Appearance As New AppearanceObject
        Public Property LeftIndent As Integer
    End Class

    Public Class ToolTipTitleItem
        Inherits ToolTipItem
    End Class

    Public Class ToolTipSeparatorItem
        Inherits ToolTipItem
    End Class

    Public Class SuperToolTipSetupArgs
        Public ReadOnly Property Title As New ToolTipTitleItem
        Public ReadOnly Property Contents As New ToolTipItem
    End Class

    Public Class SuperToolTip
        Public ReadOnly Property Items As New List(Of ToolTipItem)

        ''' <summary>The tool tip of a title and its contents.</summary>
        Public Sub Setup(ByVal args As SuperToolTipSetupArgs)
            Items.Clear()
            Items.Add(args.Title)
            Items.Add(args.Contents)
        End Sub

        ''' <summary>The tool tip as plain text: its items one a line.</summary>
        Public Overrides Function ToString() As String
            Return String.Join(Environment.NewLine, Items.Where(Function(i) i.Text <> "").Select(Function(i) i.Text))
        End Function
    End Class

    Public Class ToolTipController
        Inherits Component
        Private ReadOnly Tips As New ToolTip
        Public Sub New()
        End Sub
        Public Sub SetSuperTip(ByVal control As Control, ByVal tip As SuperToolTip)
            Tips.SetToolTip(control, If(tip Is Nothing, Nothing, tip.ToString))
        End Sub
        Public Sub New(ByVal container As IContainer)
            container.Add(Me)
        End Sub
    End Class

    ''' <summary>A list of images shown by index.</summary>
    Public Class ImageCollection
        Inherits Component
        Implements ISupportInitialize
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
        Public ReadOnly Property Images As New List(Of Image)
        Public Property ImageSize As New Size(16, 16)
        Public Property ImageStream As ImageCollectionStreamer
        Public Sub New()
        End Sub
        Public Sub New(ByVal container As IContainer)
            container.Add(Me)
        End Sub
    End Class

    Public Class ImageCollectionStreamer
    End Class

End Namespace

Namespace DevExpress.LookAndFeel
    Public Enum LookAndFeelStyle
        Flat
        UltraFlat
        Style3D
        Office2003
        Skin
    End Enum

    Public Class UserLookAndFeel
        Public Shared ReadOnly Property [Default] As New UserLookAndFeel
        Public Property SkinName As String = ""
        Public Property Style As LookAndFeelStyle = LookAndFeelStyle.Skin
    End Class

End Namespace

Namespace DevExpress.Skins
    Public NotInheritable Class SkinManager
        Public Shared Property FormSkinsEnabled As Boolean
        Public Shared Sub EnableFormSkins()
            FormSkinsEnabled = True
        End Sub
    End Class
End Namespace

Namespace DevExpress.UserSkins
    Public NotInheritable Class BonusSkins
        Public Shared Property Registered As Boolean
        Public Shared Sub Register()
            Registered = True
        End Sub
    End Class

    Public NotInheritable Class OfficeSkins
        Public Shared Property Registered As Boolean
        Public Shared Sub Register()
            Registered = True
        End Sub
    End Class
End Namespace

Namespace DevExpress.Data
    Public Enum ColumnSortOrder
        None
        Ascending
        Descending
    End Enum
End Namespace
