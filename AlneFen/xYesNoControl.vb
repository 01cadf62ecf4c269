' A lookup editor that offers a fixed list of one-letter codes with labels, chosen by
' xDropDownType. At runtime OnLoaded builds the list through GetDataTable, binds it and stores the
' selected code as the value while showing the label. GetDataTable reads xDropDownType and
' xAddEmptyRow only during that load, so both must be set before the control loads. In design mode
' only the null text is blanked and no list is bound.
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraEditors.Controls
Imports JalnoRo.Functions
Public Class xYesNoControl
    Inherits DevExpress.XtraEditors.LookUpEdit

#Region " Controls Init "
    Public Enum eDropDownType As Integer
        YESNO = 0
        COUNTER = 1
        DEVICE_LOCATOR_MODE = 2
        REPORT_TYPE = 3
        PAPER_ORIENTATION = 4
        UNIT_TYPE = 5
    End Enum
#End Region

    ''' <summary>
    ''' Read only by GetDataTable; changing either after load does not rebuild the list.
    ''' </summary>
    Private _DropDownType As eDropDownType = eDropDownType.YESNO
    Private _xAddEmptyRow As Boolean = False

    Protected Overrides Sub OnLoaded()
        MyBase.OnLoaded()

        If Not Me.DesignMode Then

            Dim dt As DataTable
            With Properties
                .DisplayMember = "name"
                .ValueMember = "id"
                .NullText = ""
                ' Placeholder value, replaced below by the actual row count once the table exists.
                .DropDownRows = 2
                .PopupWidth = 20
                .ShowFooter = False
                .ShowHeader = False
                .Columns.Clear()
                ' The "id" column is hidden (visible False) while "name" is shown, so the user
                ' sees labels and EditValue holds the code.
                .Columns.Add(New LookUpColumnInfo("id", "id", 1, DevExpress.Utils.FormatType.None, "", False, DevExpress.Utils.HorzAlignment.Default))
                .Columns.Add(New LookUpColumnInfo("name", "name", 20, DevExpress.Utils.FormatType.None, "", True, DevExpress.Utils.HorzAlignment.Default))
                dt = GetDataTable()
                .DataSource = dt
                ' For YESNO with xAddEmptyRow True the table holds a blank row, Y and N, so the
                ' popup shows 3 rows without scrolling.
                .DropDownRows = dt.Rows.Count
            End With

            ' Enter moves focus to the next control instead of staying in the editor.
            Me.EnterMoveNextControl = True
        Else
            Properties.NullText = ""
        End If
    End Sub

    Protected Overrides Sub OnCreateControl()
        MyBase.OnCreateControl()
        If Me.DesignMode Then
            ' Blanks the null text when the designer creates the control, since OnLoaded binds no
            ' data there.
            Properties.NullText = ""
        End If
    End Sub

#Region " Properties "
    Public Property xDropDownType() As eDropDownType
        Get
            Return _DropDownType
        End Get
        Set(ByVal value As eDropDownType)
            _DropDownType = value
        End Set
    End Property

    Public Property xAddEmptyRow() As Boolean
        Get
            Return _xAddEmptyRow
        End Get
        Set(ByVal value As Boolean)
            _xAddEmptyRow = value
        End Set
    End Property
#End Region

    ''' <summary>
    ''' Types without a Case branch leave the table with its two columns and no rows.
    ''' </summary>
    Private Function GetDataTable() As DataTable
        Dim dt As New DataTable
        dt.Columns.Add("id")
        dt.Columns.Add("name")
        Dim row() As Object
        Select Case _DropDownType
            Case eDropDownType.YESNO
                row = New Object() {"Y", "Da"}
                AddDataRow(dt, row)
                row = New Object() {"N", "Ne"}
                AddDataRow(dt, row)

            Case eDropDownType.COUNTER
                row = New Object() {"U", "Korisnik"}
                AddDataRow(dt, row)
                row = New Object() {"C", "Proizvoljno"}
                AddDataRow(dt, row)
                row = New Object() {"N", "Nedefinirano"}
                AddDataRow(dt, row)

            Case eDropDownType.REPORT_TYPE

                row = New Object() {"G", "Grafički"}
                AddDataRow(dt, row)
                row = New Object() {"T", "Text/Matrix"}
                AddDataRow(dt, row)

            Case eDropDownType.PAPER_ORIENTATION

                row = New Object() {"P", "Portret"}
                AddDataRow(dt, row)
                row = New Object() {"L", "Landscape"}
                AddDataRow(dt, row)

        End Select

        ' The inserted row has null id and name, so it sits first and displays as empty through
        ' NullText.
        If _xAddEmptyRow Then dt.Rows.InsertAt(dt.NewRow, 0)

        Return dt
    End Function

End Class
