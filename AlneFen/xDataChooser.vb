' Popup editor for choosing a record by integer ID from a lookup table selected by DataType; it
' shows the record's name and hides its own text box. The constructor places a borderless
' ListBoxControl filling a PopupContainerControl and makes that the popup. Opening the popup loads
' the table into the list and preselects the current ID. Clicking an item stores its ID, refreshes
' the caption and closes the popup. Assigning ID from code refreshes the caption through SetText,
' which looks the name up by ID; only ZATVARANJE is mapped to a table.
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.ListBoxControl
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.ImageListBoxControl
Imports DevExpress.XtraEditors.PopupContainerControl

Imports JalnoRo.Functions

Public Class xDataChooser
    Inherits PopupContainerEdit

#Region " Enums "
    ''' <summary>
    ''' NONE means no lookup: the caption stays empty and the popup list is hidden.
    ''' </summary>
    Public Enum eDataType
        NONE = 0
        ZATVARANJE = 1
    End Enum
#End Region

#Region " Variables "

    Private WithEvents PopUpList As ListBoxControl
    Private PopUpContainer As PopupContainerControl
    ''' <summary>
    ''' Nothing means no record is chosen; with a value, SetText shows the matching name.
    ''' </summary>
    Private _ID As System.Nullable(Of Integer) = Nothing
    Private _DataType As eDataType = xDataChooser.eDataType.NONE

#End Region

#Region " Constructor "
    Public Sub New()
        MyBase.New()
        PopUpContainer = New PopupContainerControl
        PopUpList = New ListBoxControl
        PopUpContainer.Controls.Add(PopUpList)

        With PopUpList
            .Dock = DockStyle.Fill
            .BorderStyle = BorderStyles.NoBorder
        End With


        ' Hiding the text editor keeps the user from typing, so a value can only come from the
        ' list or from the ID property; the close button is off because clicking an item closes
        ' the popup.
        With Me.Properties
            .ShowPopupCloseButton = False
            .TextEditStyle = TextEditStyles.HideTextEditor
            .PopupControl = PopUpContainer
            .PopupSizeable = False
        End With
    End Sub
#End Region

#Region " Properties "

    Public Property ID() As System.Nullable(Of Integer)
        Get
            Return _ID
        End Get
        Set(ByVal Value As System.Nullable(Of Integer))
            _ID = Value
            ' The caption follows every assignment, including Nothing, which clears it.
            Call SetText()
        End Set
    End Property

    Public Property DataType() As eDataType
        Get
            Return _DataType
        End Get
        Set(ByVal Value As eDataType)
            ' The setter does not refresh the caption, so assign ID after changing DataType to
            ' show a name from the new table.
            _DataType = Value
        End Set
    End Property

    Public Overrides Property Text() As String
        Get
            Return MyBase.Text
        End Get
        Set(ByVal Value As String)
            MyBase.Text = Value
        End Set
    End Property
#End Region

#Region " Methods "
    Private Sub SetText()
        ' With no ID or no lookup type, the caption is emptied instead of querying.
        If Not _ID.HasValue OrElse _DataType = eDataType.NONE Then
            Me.Text = ""
            Exit Sub
        End If

        Dim vrati As String = "", c_id, c_naziv, sifra_tabela As String
        c_naziv = "naziv"
        c_id = "id"
        sifra_tabela = ""

        ' vrati only flags that the type is mapped; the name comes from GetSingleValue, given the
        ' table, the name column naziv, the ID as text, an empty string and the key column id.
        Select Case _DataType
            Case eDataType.ZATVARANJE
                sifra_tabela = "interest_zatvaranje"
                vrati = "SELECT naziv FROM interest_zatvaranje WHERE id=@id"
        End Select
        If vrati <> "" Then Me.Text = DBNullStr(Variables.Common.GetSingleValue(sifra_tabela, c_naziv, _ID.Value.ToString, "", c_id))
    End Sub

    Private Sub me_QueryPopUp(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.QueryPopUp
        'Get data into popuplist and attach data to container
        Try
            Dim sql, DisplayMember, ValueMember As String
            Dim dt As DataTable
            Dim newrowsifra As DataRow

            sql = ""

            DisplayMember = "naziv"
            ValueMember = "id"

            ' Only active rows are offered, ordered by the poz column; any other type hides the
            ' list and loads no data.
            Select Case _DataType
                Case eDataType.ZATVARANJE
                    sql = "SELECT id, naziv FROM interest_zatvaranje WHERE active=1 ORDER BY poz"
                Case Else
                    Me.PopUpList.Visible = False
                    Exit Sub
            End Select

            dt = Variables.Common.GetDataTable(sql)

            ' A blank first row with a DBNull id lets the user clear the choice; picking it sets
            ' ID to Nothing in ListItemSelected.
            newrowsifra = dt.NewRow
            newrowsifra("id") = DBNull.Value
            newrowsifra("naziv") = ""
            dt.Rows.InsertAt(newrowsifra, 0)

            PopUpList.DisplayMember = DisplayMember
            PopUpList.ValueMember = ValueMember

            PopUpList.DataSource = dt

            PopUpList.Visible = True

            ' Preselects the row whose id equals the current ID; the blank row is skipped because
            ' CInt cannot convert DBNull.
            If _ID.HasValue AndAlso PopUpList.ItemCount > 0 Then
                For i As Integer = 0 To PopUpList.ItemCount - 1
                    If TypeOf PopUpList.GetItemValue(i) Is DBNull Then Continue For
                    If CInt(PopUpList.GetItemValue(i)) = _ID.Value Then
                        PopUpList.SelectedItem = PopUpList.GetItem(i)
                        Exit For
                    End If
                Next
            End If
        Catch ex As Exception
            ' Any failure while loading is handed to Message instead of escaping the popup event.
            Message(ex, "")
        End Try
    End Sub

    Private Sub PopUpList_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PopUpList.Click
        Call ListItemSelected()
    End Sub

    Private Sub ListItemSelected()
        ' _ID is written directly rather than through the ID property, so SetText runs once,
        ' below.
        If TypeOf PopUpList.SelectedValue Is System.DBNull Then
            _ID = Nothing
        Else
            _ID = CInt(PopUpList.SelectedValue)
        End If

        Call SetText()
        ' Closing here means a single click both chooses an item and dismisses the popup.
        Me.ClosePopup()
    End Sub
#End Region

End Class
