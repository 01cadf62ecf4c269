Imports System.ComponentModel.Design
Imports System.ComponentModel
Imports System.Drawing
Imports System.Text
Imports System.Data.SqlClient
Imports System.Data.OracleClient

''' <summary>
''' Designer for TransactionManager; its action list casts the designed component to that type.
''' </summary>
Friend Class TMComponentDesigner
    Inherits System.ComponentModel.Design.ComponentDesigner

    Private Shared MainVerb As DesignerVerb

    Private _Verbs As DesignerVerbCollection

    Private lists As DesignerActionListCollection


    Public Overrides ReadOnly Property Verbs() As DesignerVerbCollection
        Get
            Return _Verbs
        End Get
    End Property


    Public Overrides ReadOnly Property ActionLists() As DesignerActionListCollection
        Get
            ' Built on first request and cached, so the designer gets the same action list each
            ' time.
            If lists Is Nothing Then
                lists = New DesignerActionListCollection()
                lists.Add(New TransactionManagerActionList(Me.Component))
            End If
            Return lists
        End Get
    End Property

    Public Overloads Overrides ReadOnly Property AssociatedComponents() As System.Collections.ICollection
        Get
            Return MyBase.AssociatedComponents
        End Get
    End Property

    Protected Overloads Overrides ReadOnly Property InheritanceAttribute() As System.ComponentModel.InheritanceAttribute
        Get
            Return MyBase.InheritanceAttribute
        End Get
    End Property


    Protected Overloads Overrides ReadOnly Property ParentComponent() As System.ComponentModel.IComponent
        Get
            Return MyBase.ParentComponent
        End Get
    End Property

    ''' <summary>
    ''' Show properties window.
    ''' </summary>
    ''' <param name="sender">Component.</param>
    ''' <param name="e">Arguments.</param>
    ''' <remarks></remarks>
    Private Sub OpenTMPropertyWindow(ByVal sender As Object, ByVal e As EventArgs)
        ' ShowDialog blocks the designer until the form is closed.
        Dim f As frmTransactionManagerProperty
        f = New frmTransactionManagerProperty
        f.ShowDialog()
    End Sub

End Class


''' <summary>
''' Smart-tag panel for a TransactionManager; reads go to the component directly, writes go through
''' property descriptors.
''' </summary>
Public Class TransactionManagerActionList
    Inherits System.ComponentModel.Design.DesignerActionList

    Private TM As TransactionManager
    Private designerActionUISvc As DesignerActionUIService = Nothing

    Public Sub New(ByVal component As System.ComponentModel.IComponent)
        ' The component must be a TransactionManager; the cast below throws InvalidCastException
        ' for any other type.
        MyBase.New(component)

        ' This gives a reference to the component being designed (the one with the smart tag
        ' that is open).
        TM = CType(component, TransactionManager)

        ' GetService returns Nothing when no designer host supplies the service.
        designerActionUISvc = GetService(GetType(DesignerActionUIService))

    End Sub

    ''' <summary>
    ''' Gets property of component.
    ''' </summary>
    ''' <param name="propName">Property name.</param>
    ''' <returns>Property descriptor.</returns>
    ''' <remarks></remarks>
    Private Function GetPropertyByName(ByVal propName As String) As PropertyDescriptor
        ' This method uses the TypeDescriptor object to get a reference to the property that
        ' wrote it.

        Dim prop As PropertyDescriptor = TypeDescriptor.GetProperties(TM)(propName)
        ' Names are looked up at run time, so renaming a property on TransactionManager breaks the
        ' matching setter here without a compile error.
        If prop Is Nothing Then
            Throw New ArgumentException("Matching Transaction Manager property not found!", propName)
        Else
            Return prop
        End If
    End Function

    ''' <summary>
    ''' TransactionManager database table/view name property.
    ''' </summary>
    ''' <value>Value for property.</value>
    ''' <returns>Actually value of property.</returns>
    ''' <remarks></remarks>
    Public Property TableViewName() As String
        Get
            ' Use the reference to the component being designed to get to its properties.
            Return TM.TableViewName

            ' Alternatively you could return the value using a PropertyDescriptor, as in the
            ' Set section below. This is required if you want to support multiple selected
            ' components.

        End Get
        Set(ByVal value As String)


            ' Here, you pass in the value to the set the property of the object.

            ' There's a bit more code to this, but objects that are selected in the design
            ' window can change and instead you use a PropertyDescriptor to get to the
            ' property of the object(s) you want to change. If you had more than one component
            ' selected, you can enumerate them and set the same property for each one.

            ' So you get the correct PropertyDescriptor for the object(s) being designed...
            Dim tableViewProperty As PropertyDescriptor
            ' Writing through the descriptor raises the designer's change notifications, so the
            ' new value is serialized and can be undone; assigning TM.TableViewName directly would
            ' skip that.
            tableViewProperty = GetPropertyByName("TableViewName")

            ' And call the PropertyDescriptor's SetValue to save the change to the design
            ' object...
            tableViewProperty.SetValue(TM, value)

        End Set
    End Property

    ''' <summary>
    ''' TransactionManager property TransactionManagerList.
    ''' </summary>
    ''' <value>Value for property.</value>
    ''' <returns>Actually value of property.</returns>
    ''' <remarks></remarks>
    Public Property TransactionManagerList() As TransactionManagerList
        Get
            ' Use the reference to the component being designed to get to its properties.
            Return TM.TransactionManagerList

            ' Alternatively you could return the value using a PropertyDescriptor, as in the
            ' Set section below. This is required if you want to support multiple selected
            ' components.

        End Get
        Set(ByVal value As TransactionManagerList)


            ' Here, you pass in the value to the set the property of the object.

            ' There's a bit more code to this, but objects that are selected in the design
            ' window can change and instead you use a PropertyDescriptor to get to the
            ' property of the object(s) you want to change. If you had more than one component
            ' selected, you can enumerate them and set the same property for each one.

            ' So you get the correct PropertyDescriptor for the object(s) being designed...
            Dim tml As PropertyDescriptor
            ' Goes through the descriptor for the same change-notification reason as
            ' TableViewName.
            tml = GetPropertyByName("TransactionManagerList")

            ' And call the PropertyDescriptor's SetValue to save the change to the design
            ' object...
            tml.SetValue(TM, value)

        End Set
    End Property

    ''' <summary>
    ''' Shared database layer of the component being designed.
    ''' </summary>
    Public Property Common() As DatabaseLayer
        Get
            ' Use the reference to the component being designed to get to its properties.
            Return TM.Common

            ' Alternatively you could return the value using a PropertyDescriptor, as in the
            ' Set section below. This is required if you want to support multiple selected
            ' components.

        End Get
        Set(ByVal value As DatabaseLayer)


            ' Here, you pass in the value to the set the property of the object.

            ' There's a bit more code to this, but objects that are selected in the design
            ' window can change and instead you use a PropertyDescriptor to get to the
            ' property of the object(s) you want to change. If you had more than one component
            ' selected, you can enumerate them and set the same property for each one.

            ' So you get the correct PropertyDescriptor for the object(s) being designed...
            Dim commonProperty As PropertyDescriptor
            ' Goes through the descriptor for the same change-notification reason as
            ' TableViewName.
            commonProperty = GetPropertyByName("Common")

            ' And call the PropertyDescriptor's SetValue to save the change to the design
            ' object...
            commonProperty.SetValue(TM, value)

        End Set
    End Property

    ''' <summary>
    ''' Create 3 headers, Database, Transaction Manager List and Connection manager.
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Overrides Function GetSortedActionItems() As System.ComponentModel.Design.DesignerActionItemCollection
        ' Headers appear in the order they are added, and each property item is grouped under the
        ' header whose text equals its category string exactly.
        Dim items As New DesignerActionItemCollection()
        ' First header
        items.Add(New DesignerActionHeaderItem("Database"))
        ' Second header
        items.Add(New DesignerActionHeaderItem("Transaction Manager List"))
        ' Third header
        items.Add(New DesignerActionHeaderItem("Connection manager"))
        ' Each member name must match a public property of this action list for the panel to bind
        ' it.
        items.Add(New DesignerActionPropertyItem("Connection", "Connection", "Database", "OleDBConnection object."))
        items.Add(New DesignerActionPropertyItem("TableViewName", "TableView name", "Database", "Name of the TableView."))
        items.Add(New DesignerActionPropertyItem("TransactionManagerList", "Transaction Manager List", "Transaction Manager List", "Transaction Manager List component."))
        items.Add(New DesignerActionPropertyItem("ConnectionManager", "Connection manager", "Connection manager", "Connection manager component."))

        Return items
    End Function

End Class


''' <summary>
''' Extender provider: for each ProvideProperty name X, the designer looks for a matching GetX/SetX
''' pair on this class and shows X on every control that CanExtend accepts. Values are stored per
''' control in the hashtables below.
''' </summary>
<ProvideProperty("tmListValueMember", GetType(System.Windows.Forms.Control)), _
ToolboxBitmap(GetType(JalnoRo.Database.TMLComponentDesigner), "DataTable.ico"), _
ProvideProperty("tmListDisplayMember", GetType(System.Windows.Forms.Control)), _
ProvideProperty("tmListTableName", GetType(System.Windows.Forms.Control)), _
ProvideProperty("tmListWhere", GetType(System.Windows.Forms.Control)), _
ProvideProperty("tmListOrderBy", GetType(System.Windows.Forms.Control)), _
ProvideProperty("tmListAddEmptyRow", GetType(System.Windows.Forms.Control)), _
ProvideProperty("tmListDistinct", GetType(System.Windows.Forms.Control)), _
ProvideProperty("tmListCustomQuery", GetType(System.Windows.Forms.Control)), _
Designer(GetType(JalnoRo.Database.TMLComponentDesigner), GetType(IDesigner))> _
Public Class TransactionManagerList
    Inherits System.ComponentModel.Component
    Implements IExtenderProvider

    Public Sub New()
    End Sub

    ''' <summary>
    ''' Adding to the container sites the component and ties its disposal to the form's components.
    ''' </summary>
    Public Sub New(ByVal container As System.ComponentModel.IContainer)
        If container IsNot Nothing Then
            container.Add(Me)
        End If
    End Sub


#Region "TransactionManagerListProperties"


    Public Function CanExtend(ByVal extendee As Object) As Boolean Implements IExtenderProvider.CanExtend
        ' Only ComboBox and ListBox are extended; the fetch later sets ValueMember, DisplayMember
        ' and DataSource, which both types expose.
        If TypeOf extendee Is System.Windows.Forms.ComboBox Or TypeOf extendee Is System.Windows.Forms.ListBox Then
            Return True
        End If
        Return False
    End Function

#Region "TransactionManagerListProperties"


    ''' <summary>
    ''' One table per extended property, keyed by the control instance; a missing key means the
    ''' property is unset for that control.
    ''' </summary>
    Private hListValueMember As New Hashtable
    Private hListDisplayMember As New Hashtable
    Private hListTableName As New Hashtable
    Private hListWhere As New Hashtable
    Private hListOrderBy As New Hashtable
    Private hListAddEmptyRow As New Hashtable
    Private hListDistinct As New Hashtable
    Private hListCustomQuery As New Hashtable

    <CategoryAttribute("Database")> _
    <DescriptionAttribute("The value field in item.")> _
    Public Function GettmListValueMember(ByVal c As System.Windows.Forms.Control) As String
        ' The Hashtable indexer returns Nothing for a missing key, which is reported as an empty
        ' string.
        If hListValueMember(c) Is Nothing Then
            Return String.Empty
        End If
        Return hListValueMember(c).ToString()
    End Function

    Public Sub SettmListValueMember(ByVal c As System.Windows.Forms.Control, ByVal Value As String)
        ' An empty value removes the entry instead of storing it. In VB, Nothing = "" is True, so
        ' passing Nothing also removes it.
        If Value = "" Then
            hListValueMember.Remove(c)
        Else
            hListValueMember(c) = Value
        End If
    End Sub

    <CategoryAttribute("Database")> _
   <DescriptionAttribute("The visible field in list.")> _
    Public Function GettmListDisplayMember(ByVal c As System.Windows.Forms.Control) As String
        If hListDisplayMember(c) Is Nothing Then
            Return String.Empty
        End If
        Return hListDisplayMember(c).ToString()
    End Function

    Public Sub SettmListDisplayMember(ByVal c As System.Windows.Forms.Control, ByVal Value As String)
        If Value = "" Then
            hListDisplayMember.Remove(c)
        Else
            hListDisplayMember(c) = Value
        End If
    End Sub

    <CategoryAttribute("Database")> _
   <DescriptionAttribute("Table name or view name.")> _
    Public Function GettmListTableName(ByVal c As System.Windows.Forms.Control) As String
        If hListTableName(c) Is Nothing Then
            Return String.Empty
        End If
        Return hListTableName(c).ToString()
    End Function

    ''' <summary>
    ''' The keys of this table decide which controls the first fetch loop visits, so clearing the
    ''' table name drops the control from that loop.
    ''' </summary>
    Public Sub SettmListTableName(ByVal c As System.Windows.Forms.Control, ByVal Value As String)
        If Value = "" Then
            hListTableName.Remove(c)
        Else
            hListTableName(c) = Value
        End If
    End Sub

    <CategoryAttribute("Database")> _
   <DescriptionAttribute("Where part of select expression.")> _
    Public Function GettmListWhere(ByVal c As System.Windows.Forms.Control) As String
        If hListWhere(c) Is Nothing Then
            Return String.Empty
        End If
        Return hListWhere(c).ToString()
    End Function

    Public Sub SettmListWhere(ByVal c As System.Windows.Forms.Control, ByVal Value As String)
        If Value = "" Then
            hListWhere.Remove(c)
        Else
            hListWhere(c) = Value
        End If
    End Sub

    <CategoryAttribute("Database")> _
    <DescriptionAttribute("Order by part of the select expression.")> _
    Public Function GettmListOrderBy(ByVal c As System.Windows.Forms.Control) As String
        If hListOrderBy(c) Is Nothing Then
            Return String.Empty
        End If
        Return hListOrderBy(c).ToString()
    End Function

    Public Sub SettmListOrderBy(ByVal c As System.Windows.Forms.Control, ByVal Value As String)
        If Value = "" Then
            hListOrderBy.Remove(c)
        Else
            hListOrderBy(c) = Value
        End If
    End Sub

    ''' <summary>
    ''' When True, the fetch inserts a blank row as the first list item.
    ''' </summary>
    <CategoryAttribute("Database")> _
    <DescriptionAttribute("Is this a primary key in data table.")> _
    Public Function GettmListAddEmptyRow(ByVal c As System.Windows.Forms.Control) As Boolean
        If hListAddEmptyRow(c) Is Nothing Then
            Return False
        End If
        Return CType(hListAddEmptyRow(c), Boolean)
    End Function

    ''' <summary>
    ''' Unlike the string settings, False is stored rather than removed.
    ''' </summary>
    Public Sub SettmListAddEmptyRow(ByVal c As System.Windows.Forms.Control, ByVal Value As Boolean)
        hListAddEmptyRow(c) = Value
    End Sub

    <CategoryAttribute("Database")> _
    <DescriptionAttribute("If true, query fetch distinct values for the list.")> _
    Public Function GettmListDistinct(ByVal c As System.Windows.Forms.Control) As Boolean
        If hListDistinct(c) Is Nothing Then
            Return False
        End If
        Return CType(hListDistinct(c), Boolean)
    End Function

    Public Sub SettmListDistinct(ByVal c As System.Windows.Forms.Control, ByVal Value As Boolean)
        hListDistinct(c) = Value
    End Sub

    <CategoryAttribute("Database")> _
    <DescriptionAttribute("The custom query.")> _
    Public Function GettmListCustomQuery(ByVal c As System.Windows.Forms.Control) As String
        If hListCustomQuery(c) Is Nothing Then
            Return String.Empty
        End If
        Return hListCustomQuery(c).ToString()
    End Function

    ''' <summary>
    ''' The keys of this table decide which controls the second fetch loop visits.
    ''' </summary>
    Public Sub SettmListCustomQuery(ByVal c As System.Windows.Forms.Control, ByVal Value As String)
        If Value = "" Then
            hListCustomQuery.Remove(c)
        Else
            hListCustomQuery(c) = Value
        End If
    End Sub

#End Region

#End Region

    ''' <summary>
    ''' Must be set before ExecuteDataFetch runs for any configured control; the fetch reads its
    ''' DatabaseType and connection without a check.
    ''' </summary>
    Private _Common As DatabaseLayer = Nothing

    Public Property Common() As DatabaseLayer
        Get
            Return _Common
        End Get
        Set(ByVal Value As DatabaseLayer)
            _Common = Value
        End Set
    End Property

    ''' <summary>
    ''' Hidden from the property grid. Each of these returns the live table rather than a copy, so
    ''' changes made through it alter the settings.
    ''' </summary>
    <Browsable(False)> _
    Public ReadOnly Property GetListValueMember() As Hashtable
        Get
            Return hListValueMember
        End Get
    End Property

    <Browsable(False)> _
    Public ReadOnly Property GetListDisplayMember() As Hashtable
        Get
            Return hListDisplayMember
        End Get
    End Property

    <Browsable(False)> _
    Public ReadOnly Property GetListTableName() As Hashtable
        Get
            Return hListTableName
        End Get
    End Property

    <Browsable(False)> _
    Public ReadOnly Property GetListWhere() As Hashtable
        Get
            Return hListWhere
        End Get
    End Property

    <Browsable(False)> _
    Public ReadOnly Property GetListOrderBy() As Hashtable
        Get
            Return hListOrderBy
        End Get
    End Property

    <Browsable(False)> _
    Public ReadOnly Property GetListDistinct() As Hashtable
        Get
            Return hListDistinct
        End Get
    End Property

    <Browsable(False)> _
    Public ReadOnly Property GetListCustomQuery() As Hashtable
        Get
            Return hListCustomQuery
        End Get
    End Property


    ''' <summary>
    ''' Execute data fetch query in current thread.
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub ExecuteDataFetch()

        ' Runs on the caller's thread. Pre_Execute is raised before any query runs; an exception
        ' from Fill propagates out, and then Post_Execute is not raised.
        RaiseEvent Pre_Execute(Me, New System.EventArgs())

        Dim vMember, dMember, tName, wc, order As String
        Dim ds As DataTable
        Dim distinct As Boolean = False
        Dim acmd As SqlClient.SqlDataAdapter = Nothing
        Dim acmd1 As OracleDataAdapter = Nothing

        Dim sqly As String = ""

        ' fill tables
        Dim htmp As Hashtable = Me.GetListTableName
        Dim c As System.Windows.Forms.Control

        ' Hashtable key order is unspecified, so the order in which controls are filled is not
        ' defined.
        For Each c In htmp.Keys
            ' Typed as Object so ValueMember, DisplayMember and DataSource below are resolved at
            ' run time on the ComboBox or ListBox.
            Dim o As Object = CType(c, Object)

            ' A custom query takes precedence; those controls are skipped here even if they have a
            ' table name, and are filled in the second loop.
            If hListCustomQuery(o) Is Nothing OrElse hListCustomQuery(o) = "" Then
                Dim sql As StringBuilder


                ' The getters return "" for unset values, so these strings are never Nothing.
                vMember = CStr(Me.GetListValueMember(c))
                dMember = CStr(Me.GetListDisplayMember(c))
                tName = CStr(Me.GetListTableName(c))
                wc = CStr(Me.GetListWhere(c))
                order = CStr(Me.GetListOrderBy(c))
                distinct = CBool(Me.GetListDistinct(c))


                ' Example: members ID and Name, table Customers, where Active = 1, order Name,
                ' distinct True give, spacing aside, SELECT DISTINCT ID AS sn_expr1, Name AS
                ' sn_expr2 FROM Customers WHERE Active = 1 ORDER BY Name. Each piece is inserted
                ' as typed, so it must be valid SQL for the target database.
                sql = New StringBuilder
                sql.Append("SELECT ")
                If distinct Then
                    sql.Append(" DISTINCT ")
                End If

                ' The fixed alias lets the value member be any expression and still bind by a
                ' known column name.
                If Trim(vMember) <> "" Then
                    ' append key
                    sql.Append(" " & vMember & " AS sn_expr1 ")

                    ' give a name to value member column
                    o.ValueMember = "sn_expr1"
                End If

                ' The comma is added only when both members are present. At least one member must
                ' be set, or the select list is empty.
                If Trim(dMember) <> "" Then
                    If Trim(vMember) <> "" Then
                        sql.Append(",")
                    End If

                    ' append display member
                    sql.Append(" " & dMember & " AS sn_expr2 ")

                    ' give a name to display member column
                    o.DisplayMember = "sn_expr2"
                End If

                ' table
                sql.Append(" FROM " & tName & " ")

                ' where
                If Trim(wc) <> "" Then
                    sql.Append(" WHERE " & wc & " ")
                End If

                ' order clause
                If Trim(order) <> "" Then
                    sql.Append(" ORDER BY " & order & " ")
                End If


                sqly = sql.ToString
                ds = New DataTable
                ' Any type other than SQLSERVER takes the Oracle branch. GetConnection must return
                ' the matching connection class, or the cast throws. Fill opens a closed
                ' connection and closes it again afterwards.
                If Common.DatabaseType = DatabaseLayer.eDatabaseType.SQLSERVER Then
                    acmd = New SqlDataAdapter(sqly, CType(Common.GetConnection, SqlConnection))
                    If Not acmd Is Nothing Then acmd.Fill(ds)
                Else
                    acmd1 = New OracleDataAdapter(sqly, CType(Common.GetConnection, OracleConnection))
                    If Not acmd1 Is Nothing Then acmd1.Fill(ds)
                End If


                ' The blank row is inserted after the fill, so it is always item 0, with every
                ' column DBNull.
                If Not hListAddEmptyRow(c) Is Nothing AndAlso CType(hListAddEmptyRow(c), Boolean) = True Then
                    ds.Rows.InsertAt(ds.NewRow, 0)
                End If

                o.DataSource = ds
            End If
        Next

        ' Second loop: controls with a custom query.
        htmp = Me.GetListCustomQuery

        For Each c In htmp.Keys
            Dim o As Object = CType(c, Object)

            ' Stored entries are never empty because the setter removes empties, so every key here
            ' holds a query.
            If hListCustomQuery(o) <> "" Then

                ' With a custom query, the members are not aliased. They must name columns that
                ' the query itself returns.
                vMember = CStr(Me.GetListValueMember(c))
                dMember = CStr(Me.GetListDisplayMember(c))


                If vMember <> "" Then
                    o.ValueMember = vMember
                End If
                If dMember <> "" Then
                    o.DisplayMember = dMember
                End If

                ' The query runs exactly as typed.
                sqly = hListCustomQuery(o).ToString
                ds = New DataTable
                If Common.DatabaseType = DatabaseLayer.eDatabaseType.SQLSERVER Then
                    acmd = New SqlDataAdapter(sqly, CType(Common.GetConnection, SqlConnection))
                    If Not acmd Is Nothing Then acmd.Fill(ds)
                Else
                    acmd1 = New OracleDataAdapter(sqly, CType(Common.GetConnection, OracleConnection))
                    If Not acmd1 Is Nothing Then acmd1.Fill(ds)
                End If

                ' Same blank first row as in the first loop.
                If Not hListAddEmptyRow(c) Is Nothing AndAlso CType(hListAddEmptyRow(c), Boolean) = True Then
                    ds.Rows.InsertAt(ds.NewRow, 0)
                End If

                o.DataSource = ds
            End If

        Next

        RaiseEvent Post_Execute(Me, New System.EventArgs())
    End Sub  ' ExecuteDataFetch


#Region "Events"
    ''' <summary>
    ''' Both events are raised synchronously on the thread that calls ExecuteDataFetch.
    ''' </summary>
    Public Event Pre_Execute(ByVal source As Object, ByVal e As System.EventArgs)
    Public Event Post_Execute(ByVal source As Object, ByVal e As System.EventArgs)
#End Region

End Class


''' <summary>
''' Designer attached to TransactionManagerList through its Designer attribute; it caches one action
''' list.
''' </summary>
Friend Class TMLComponentDesigner
    Inherits System.ComponentModel.Design.ComponentDesigner

    Private lists As DesignerActionListCollection

    Public Overrides ReadOnly Property ActionLists() As DesignerActionListCollection
        Get
            If lists Is Nothing Then
                lists = New DesignerActionListCollection()
                lists.Add(New TransactionManagerListActionList(Me.Component))
            End If
            Return lists
        End Get
    End Property

    Public Overloads Overrides ReadOnly Property AssociatedComponents() As System.Collections.ICollection
        Get
            Return MyBase.AssociatedComponents
        End Get
    End Property

    Protected Overloads Overrides ReadOnly Property InheritanceAttribute() As System.ComponentModel.InheritanceAttribute
        Get
            Return MyBase.InheritanceAttribute
        End Get
    End Property


    Protected Overloads Overrides ReadOnly Property ParentComponent() As System.ComponentModel.IComponent
        Get
            Return MyBase.ParentComponent
        End Get
    End Property
End Class


''' <summary>
''' Smart-tag panel for a TransactionManagerList.
''' </summary>
Public Class TransactionManagerListActionList
    Inherits System.ComponentModel.Design.DesignerActionList

    Private TML As TransactionManagerList
    Private designerActionUISvc As DesignerActionUIService = Nothing


    ''' <summary>
    ''' The component must be a TransactionManagerList; the cast below throws for any other type.
    ''' </summary>
    Public Sub New(ByVal component As System.ComponentModel.IComponent)
        MyBase.New(component)

        ' This gives a reference to the component being designed (the one with the smart tag
        ' that is open).
        TML = CType(component, TransactionManagerList)

        designerActionUISvc = GetService(GetType(DesignerActionUIService))

    End Sub

    ''' <summary>
    ''' Return property descriptor for desired property name.
    ''' </summary>
    ''' <param name="propName"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function GetPropertyByName(ByVal propName As String) As PropertyDescriptor
        ' This method uses the TypeDescriptor object to get a reference to the property that
        ' wrote it.

        Dim prop As PropertyDescriptor = TypeDescriptor.GetProperties(TML)(propName)
        ' Names are looked up at run time, so renaming a property on TransactionManagerList breaks
        ' the setter without a compile error.
        If prop Is Nothing Then
            Throw New ArgumentException("Matching Transaction Manager List property not found!", propName)
        Else
            Return prop
        End If
    End Function


#Region "ReadWrite object methods for smart tag"

    Public Property Common() As DatabaseLayer
        Get
            ' Use the reference to the component being designed to get to its properties.
            Return TML.Common

            ' Alternatively you could return the value using a PropertyDescriptor, as in the
            ' Set section below. This is required if you want to support multiple selected
            ' components.

        End Get
        Set(ByVal value As DatabaseLayer)


            ' Here, you pass in the value to the set the property of the object.

            ' There's a bit more code to this, but objects that are selected in the design
            ' window can change and instead you use a PropertyDescriptor to get to the
            ' property of the object(s) you want to change. If you had more than one component
            ' selected, you can enumerate them and set the same property for each one.

            ' So you get the correct PropertyDescriptor for the object(s) being designed...
            Dim commonProperty As PropertyDescriptor
            ' Writing through the descriptor raises the designer's change notifications, so the
            ' value is serialized and can be undone.
            commonProperty = GetPropertyByName("Common")

            ' And call the PropertyDescriptor's SetValue to save the change to the design
            ' object...
            commonProperty.SetValue(TML, value)

        End Set
    End Property

#End Region

    ''' <summary>
    ''' Create 2 headers, Database and Connection manager.
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Overrides Function GetSortedActionItems() As System.ComponentModel.Design.DesignerActionItemCollection
        ' Items are grouped under the header whose text equals their category string.
        Dim items As New DesignerActionItemCollection()

        ' First header
        items.Add(New DesignerActionHeaderItem("Database"))

        ' Second header
        items.Add(New DesignerActionHeaderItem("Connection manager"))
        ' Each member name must match a public property of this action list for the panel to bind
        ' it.
        items.Add(New DesignerActionPropertyItem("Connection", "Connection", "Database", "OleDBConnection object."))
        items.Add(New DesignerActionPropertyItem("ConnectionManager", "Connection manager", "Connection manager", "Connection manager component."))

        Return items
    End Function

End Class
