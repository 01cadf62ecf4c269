Imports Microsoft.VisualBasic
Imports System
Imports System.ComponentModel
Imports System.Collections
Imports System.Data
Imports System.Data.SqlClient
Imports System.Data.SqlServerCe
Imports System.Text
Imports System.ComponentModel.Design
Imports System.Drawing
Imports System.Windows.Forms

''' <summary>
''' Each ProvideProperty name pairs with a GettmX/SettmX method pair below and shows up in the
''' designer as an extra property on every control. Only the names listed here are exposed that way;
''' the tmUseInWhereOperator pair below is not listed.
''' </summary>
<ProvideProperty("tmDefaultValue", GetType(Control)), _
ProvideProperty("tmGroupBy", GetType(Control)), _
ProvideProperty("tmSelectExpression", GetType(Control)), _
ProvideProperty("tmBindableProperty", GetType(Control)), _
ProvideProperty("tmHaving", GetType(Control)), _
Designer(GetType(TMComponentDesigner)), _
ToolboxBitmap(GetType(TMComponentDesigner), "DataGear.ico"), _
ProvideProperty("tmDataFormatString", GetType(Control)), _
ProvideProperty("tmDataFormatting", GetType(Control)), _
ProvideProperty("tmNullValue", GetType(Control)), _
ProvideProperty("tmUseInUpdate", GetType(Control)), _
ProvideProperty("tmUseInInsert", GetType(Control)), _
ProvideProperty("tmUseInSelect", GetType(Control)), _
ProvideProperty("tmColumnName", GetType(Control))> _
Public Class TransactionManager
    Inherits Component
    Implements IExtenderProvider


#Region "Private variables"
    ''' <summary>
    ''' Stored per control through tmDataFormatting. None is the default and is never kept in the
    ''' hashtable, because the setter removes the entry instead.
    ''' </summary>
    Enum DataFormatting
        None = 0
        [DateTime]
        Numeric
        [Boolean]
        Guid
    End Enum

    ''' <summary>
    ''' Comparison choice stored per control through tmUseInWhereOperator; the getter falls back to
    ''' Where_Equal when a control has no entry.
    ''' </summary>
    Enum WhereOperator
        Where_Equal
        Where_Different
        Where_Less
        Where_Less_OR_Equal
        Where_Greater
        Where_Greater_OR_Equal
        Where_IN
        Where_Like
        Where_LikeX
        Where_XLikeX
        Where_Not_IN
        Where_Not_Like
        Where_Not_LikeX
        Where_Not_XLikeX
    End Enum

    ''' <summary>
    ''' Each hashtable holds one extender property, keyed by the Control instance. A missing key
    ''' means the default: an empty string, False or None, depending on the getter.
    ''' </summary>
    Private hColumnName As New Hashtable
    Private hUseInSelect As New Hashtable
    Private hUseInInsert As New Hashtable
    Private hUseInUpdate As New Hashtable

    Private hSelectExpression As New Hashtable
    Private hGroupBy As New Hashtable
    Private hHaving As New Hashtable
    Private hDataFormatting As New Hashtable
    Private hDataFormatString As New Hashtable
    Private hUseInWhereOperator As New Hashtable
    Private hBindableProperty As New Hashtable
    Private hNullValue As New Hashtable
    Private hDefaultValue As New Hashtable
    Private hDataView As New Hashtable

    ''' <summary>
    ''' Both tables are Nothing until the first DataBind and are rebuilt on every bind. hColumns
    ''' maps control to alias, and DataUnbind uses its Nothing state to know there is nothing to
    ''' unbind.
    ''' </summary>
    Private hControls As Hashtable = Nothing
    Private hColumns As Hashtable = Nothing

    ''' <summary>
    ''' These are WithEvents fields, so when DataBind assigns new adapter instances, the Handles
    ''' clauses at the end of the class move to the new objects. That keeps the empty-string-to-null
    ''' conversion active for whichever provider is in use.
    ''' </summary>
    Private WithEvents _tmDS As New DataSet
    Private WithEvents _tmBS As New BindingSource
    Private WithEvents _tmSQLAD As SqlDataAdapter
    Private WithEvents _tmSQLCEAD As SqlCeDataAdapter
    Private WithEvents _tmORAAD As System.Data.OracleClient.OracleDataAdapter
    Private WithEvents _tmACCAD As System.Data.OleDb.OleDbDataAdapter

    ''' <summary>
    ''' Coarse type category returned by GetBasicType from a bound column's CLR type.
    ''' </summary>
    Private Enum eBasicType
        Number
        [Date]
        [Text]
        [Boolean]
        Guid
    End Enum

    ''' <summary>
    ''' New, Copy, Select and View load and bind a record; Save writes pending changes back.
    ''' </summary>
    Public Enum CommandType
        Command_New
        Command_Copy
        Command_Select
        Command_View
        Command_Save
    End Enum

    ''' <summary>
    ''' Set by Command before DataBind runs. DataBind reads it to choose between a key-based WHERE
    ''' and the empty WHERE 1=2 fetch.
    ''' </summary>
    Private _LastCommand As CommandType

    ''' <summary>
    ''' Designer services obtained through Site; they are only present while the component is hosted
    ''' in a designer.
    ''' </summary>
    Private SelectionService As ISelectionService
    Private MenuCS As IMenuCommandService
    Private SelComponent As IComponent = Nothing
#End Region

#Region "Public Properties"


#Region "Events"

#Region "Data Binding"
    ''' <summary>
    ''' Event arguments that wrap a DataSet. The row-state properties return GetChanges subsets of
    ''' it, and Cancel lets a save handler make Command return -1. Built with the parameterless
    ''' constructor, as the bind events do, every DataSet property returns Nothing.
    ''' </summary>
    Public Class DataSetEventArgs
        Inherits EventArgs

        Private _DataSet As DataSet = Nothing
        Private _Cancel As Boolean = False

        Public Sub New()
        End Sub

        Public Sub New(ByVal DataSet As DataSet)
            _DataSet = DataSet
        End Sub

        ''' <summary>
        ''' DataSet.GetChanges returns Nothing when no row is in the requested state, so callers
        ''' must check each of these properties for Nothing even when a DataSet was supplied.
        ''' </summary>
        Public ReadOnly Property AddedRows() As DataSet
            Get
                If _DataSet Is Nothing Then Return Nothing
                Return _DataSet.GetChanges(DataRowState.Added)
            End Get
        End Property

        Public ReadOnly Property DeletedRows() As DataSet
            Get
                If _DataSet Is Nothing Then Return Nothing
                Return _DataSet.GetChanges(DataRowState.Deleted)
            End Get
        End Property

        Public ReadOnly Property DetachedRows() As DataSet
            Get
                If _DataSet Is Nothing Then Return Nothing
                Return _DataSet.GetChanges(DataRowState.Detached)
            End Get
        End Property

        Public ReadOnly Property ModifiedRows() As DataSet
            Get
                If _DataSet Is Nothing Then Return Nothing
                Return _DataSet.GetChanges(DataRowState.Modified)
            End Get
        End Property

        Public ReadOnly Property UnchangedRows() As DataSet
            Get
                If _DataSet Is Nothing Then Return Nothing
                Return _DataSet.GetChanges(DataRowState.Unchanged)
            End Get
        End Property

        ''' <summary>
        ''' Returns the wrapped DataSet itself rather than a copy, so a handler that edits it
        ''' changes the data Command is about to save or has just saved.
        ''' </summary>
        Public ReadOnly Property CompleteDataset() As DataSet
            Get
                If _DataSet Is Nothing Then Return Nothing
                Return _DataSet
            End Get
        End Property

        ''' <summary>
        ''' Read by Command after TM_Pre_Save, before any edit is ended or written, and again after
        ''' TM_Post_Save. At that second point the Update has already run, so True only changes the
        ''' return value to -1.
        ''' </summary>
        Public Property Cancel() As Boolean
            Get
                Return _Cancel
            End Get
            Set(ByVal Value As Boolean)
                _Cancel = Value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Used as the declared type of the e parameter of the select, insert and delete events below,
    ''' unlike the bind and save events, which take DataSetEventArgs.
    ''' </summary>
    Public Delegate Sub DataSetEventHandler(ByVal sender As Object, ByVal e As DataSetEventArgs)

    ''' <summary>
    ''' Raised by Command around DataBind with empty arguments, so every row property of e is
    ''' Nothing for these two events.
    ''' </summary>
    Public Event TM_Pre_Bind(ByVal source As Object, ByVal e As DataSetEventArgs)
    Public Event TM_Post_Bind(ByVal source As Object, ByVal e As DataSetEventArgs)

    Public Event TM_Pre_Select(ByVal source As Object, ByVal e As DataSetEventHandler)
    Public Event TM_Post_Select(ByVal source As Object, ByVal e As DataSetEventHandler)

    Public Event TM_Pre_Insert(ByVal source As Object, ByVal e As DataSetEventHandler)
    Public Event TM_Post_Insert(ByVal source As Object, ByVal e As DataSetEventHandler)

    Public Event TM_Pre_Delete(ByVal source As Object, ByVal e As DataSetEventHandler)
    Public Event TM_Post_Delete(ByVal source As Object, ByVal e As DataSetEventHandler)

    ''' <summary>
    ''' Raised around the adapter Update during Command_Save, with arguments that wrap the live
    ''' _tmDS.
    ''' </summary>
    Public Event TM_Pre_Save(ByVal source As Object, ByVal e As DataSetEventArgs)
    Public Event TM_Post_Save(ByVal source As Object, ByVal e As DataSetEventArgs)

    Public Delegate Function PKDelegate() As Object

#End Region

#End Region

#Region "Add properties to forms controls"
    ''' <summary>
    ''' Every Control gets the extender properties; any other component does not.
    ''' </summary>
    Public Function CanExtend(ByVal extendee As Object) As Boolean Implements IExtenderProvider.CanExtend
        Return TypeOf extendee Is System.Windows.Forms.Control
    End Function

    ''' <summary>
    ''' Returns an empty string when no name is stored. The setter never stores an empty name, so a
    ''' key in hColumnName always has a non-empty value.
    ''' </summary>
    <DescriptionAttribute("The data table column name."), _
    CategoryAttribute("Database")> _
    Public Function GettmColumnName(ByVal c As Control) As String
        If hColumnName.Item(c) Is Nothing Then
            Return String.Empty
        Else
            Return hColumnName(c).ToString
        End If
    End Function

    Public Sub SettmColumnName(ByVal c As Control, _
                            ByVal Value As String)
        ' In Visual Basic, comparing a String to "" is also True for Nothing, so both clearing the
        ' field and passing Nothing remove the entry.
        If Value = "" Then
            hColumnName.Remove(c)
        Else
            hColumnName(c) = Value
        End If
    End Sub

    <CategoryAttribute("Database"), _
    DescriptionAttribute("If True, the column will be used in select query."), _
        DefaultValue(False)> _
    Public Function GettmUseInSelect(ByVal c As Control) As Boolean
        ' CType(Nothing, Boolean) is False, so an unset control reads as False, matching
        ' DefaultValue(False). The setter stores False as an explicit entry rather than removing
        ' it, so a control once set stays a key here. DataBind and CreateControlsList iterate
        ' these keys, and DataBind exits early only when no key exists at all.
        Return CType(hUseInSelect(c), Boolean)
    End Function

    Public Sub SettmUseInSelect(ByVal c As Control, _
                ByVal Value As Boolean)
        hUseInSelect(c) = Value
    End Sub

    ''' <summary>
    ''' When present, DataBind puts this text in the SELECT list instead of the column name. The
    ''' control still needs a non-empty tmColumnName, because DataBind only walks hColumnName keys.
    ''' </summary>
    <DescriptionAttribute("The data table select expression. Overrides column name definition."), _
    CategoryAttribute("Database")> _
    Public Function GettmSelectExpression(ByVal c As Control) As String
        If hSelectExpression.Item(c) Is Nothing Then
            Return String.Empty
        Else
            Return hSelectExpression(c).ToString
        End If
    End Function

    Public Sub SettmSelectExpression(ByVal c As Control, _
                    ByVal Value As String)
        If Value = "" Then
            hSelectExpression.Remove(c)
        Else
            hSelectExpression(c) = Value
        End If
    End Sub

    <CategoryAttribute("Database"), _
    DescriptionAttribute("The data table group by expression.")> _
    Public Function GettmGroupBy(ByVal c As Control) As String
        If hGroupBy.Item(c) Is Nothing Then
            Return String.Empty
        Else
            Return hGroupBy(c).ToString
        End If
    End Function

    Public Sub SettmGroupBy(ByVal c As Control, _
                    ByVal Value As String)
        If Value = "" Then
            hGroupBy.Remove(c)
        Else
            hGroupBy(c) = Value
        End If
    End Sub


    <CategoryAttribute("Database"), _
    DescriptionAttribute("The data table having expression.")> _
    Public Function GettmHaving(ByVal c As Control) As String
        If hHaving.Item(c) Is Nothing Then
            Return String.Empty
        Else
            Return hHaving(c).ToString
        End If
    End Function

    Public Sub SettmHaving(ByVal c As Control, _
                    ByVal Value As String)
        If Value = "" Then
            hHaving.Remove(c)
        Else
            hHaving(c) = Value
        End If
    End Sub


    <CategoryAttribute("Database"), _
    DescriptionAttribute("If True, the column appears in an INSERT statement."), _
    DefaultValue(False)> _
    Public Function GettmUseInInsert(ByVal c As Control) As Boolean
        ' A control flagged here must also be selected with a column name. Its INSERT parameter
        ' name comes from its alias in hColumns, which only selected controls receive.
        Return CType(hUseInInsert(c), Boolean)
    End Function

    Public Sub SettmUseInInsert(ByVal c As Control, _
                ByVal Value As Boolean)
        hUseInInsert(c) = Value
    End Sub

    <CategoryAttribute("Database"), _
    DescriptionAttribute("If True, the column appears in the set-clause of an UPDATE statement."), _
    DefaultValue(False)> _
    Public Function GettmUseInUpdate(ByVal c As Control) As Boolean
        ' Same alias rule as for insert: the SET clause parameter of each flagged control is named
        ' after its hColumns alias.
        Return CType(hUseInUpdate(c), Boolean)
    End Function

    Public Sub SettmUseInUpdate(ByVal c As Control, _
                ByVal Value As Boolean)
        hUseInUpdate(c) = Value
    End Sub

    <CategoryAttribute("Database"), _
    DescriptionAttribute("Determines special formatting specifications - date/time or numeric."), _
    DefaultValue(DataFormatting.None)> _
    Public Function GettmDataFormatting(ByVal c As Control) As DataFormatting
        If hDataFormatting.Item(c) Is Nothing Then
            Return DataFormatting.None
        Else
            Return CType(hDataFormatting(c), DataFormatting)
        End If
    End Function

    Public Sub SettmDataFormatting(ByVal c As Control, _
                    ByVal Value As DataFormatting)
        ' None is kept out of the table, so hDataFormatting.Count counts only controls with real
        ' formatting.
        If Value = DataFormatting.None Then
            hDataFormatting.Remove(c)
        Else
            hDataFormatting(c) = Value
        End If
    End Sub

    <CategoryAttribute("Database"), _
    DescriptionAttribute("Format pattern for data formatting.")> _
    Public Function GettmDataFormatString(ByVal c As Control) As String
        If hDataFormatString.Item(c) Is Nothing Then
            Return String.Empty
        Else
            Return hDataFormatString(c).ToString
        End If
    End Function

    Public Sub SettmDataFormatString(ByVal c As Control, _
                    ByVal Value As String)
        If Value = "" Then
            hDataFormatString.Remove(c)
        Else
            hDataFormatString(c) = Value
        End If
    End Sub

    <DescriptionAttribute("Operator used to compare this column with its value."), _
    CategoryAttribute("Database")> _
    Public Function GettmUseInWhereOperator(ByVal c As Control) As WhereOperator
        If hUseInWhereOperator.Item(c) Is Nothing Then
            Return WhereOperator.Where_Equal
        Else
            Return CType(hUseInWhereOperator(c), WhereOperator)
        End If
    End Function

    ''' <summary>
    ''' An enum value is never Nothing, so this branch stores every value, Where_Equal included.
    ''' </summary>
    Public Sub SettmUseInWhereOperator(ByVal c As Control, _
                    ByVal Value As WhereOperator)
        If IsNothing(Value) Then
            hUseInWhereOperator.Remove(c)
        Else
            hUseInWhereOperator(c) = Value
        End If
    End Sub

    <CategoryAttribute("Database"), _
    DescriptionAttribute("Define the bindable property.")> _
    Public Function GettmBindableProperty(ByVal c As Control) As String
        If hBindableProperty.Item(c) Is Nothing Then
            Return String.Empty
        Else
            Return CType(hBindableProperty(c), String)
        End If
    End Function

    ''' <summary>
    ''' Only Nothing removes the entry; an empty string is stored. GettmBindableProperty and
    ''' GetBindableProperty treat that empty value the same as unset.
    ''' </summary>
    Public Sub SettmBindableProperty(ByVal c As Control, _
                    ByVal Value As String)
        If IsNothing(Value) Then
            hBindableProperty.Remove(c)
        Else
            hBindableProperty(c) = Value
        End If
    End Sub

    ''' <summary>
    ''' At save time, FillDefaultValues writes this text into added rows whose mapped column is
    ''' still DBNull. Empty text is skipped there.
    ''' </summary>
    <DescriptionAttribute("Define the value for replacing null value."), _
    CategoryAttribute("Database")> _
    Public Function GettmNullValue(ByVal c As Control) As String
        If hNullValue.Item(c) Is Nothing Then
            Return String.Empty
        Else
            Return CType(hNullValue(c), String)
        End If
    End Function

    Public Sub SettmNullValue(ByVal c As Control, _
                    ByVal Value As String)
        If IsNothing(Value) Then
            hNullValue.Remove(c)
        Else
            hNullValue(c) = Value
        End If
    End Sub

    ''' <summary>
    ''' After each fill, DataBind copies this text into DataColumn.DefaultValue of the control's
    ''' alias column, so rows created by AddNew start with it.
    ''' </summary>
    <DescriptionAttribute("Define the initial value when add new occurs."), _
    CategoryAttribute("Database")> _
    Public Function GettmDefaultValue(ByVal c As Control) As String
        If hDefaultValue.Item(c) Is Nothing Then
            Return String.Empty
        Else
            Return CType(hDefaultValue(c), String)
        End If
    End Function

    Public Sub SettmDefaultValue(ByVal c As Control, _
                    ByVal Value As String)
        If IsNothing(Value) Then
            hDefaultValue.Remove(c)
        Else
            hDefaultValue(c) = Value
        End If
    End Sub

    ''' <summary>
    ''' The DateTime is stored as a Date object, and GettmDefaultValue converts it to a string with
    ''' CType when read. IsNothing on a Date is always False, so this overload always stores.
    ''' </summary>
    Public Sub SettmDefaultValue(ByVal c As Control, _
                    ByVal Value As DateTime)
        If IsNothing(Value) Then
            hDefaultValue.Remove(c)
        Else
            hDefaultValue(c) = Value
        End If
    End Sub

#End Region

#Region "Selection sevice"
    ''' <summary>
    ''' Handlers are removed from the previous selection service before the site changes, so
    ''' re-siting the component never subscribes twice. When the site is cleared, the method stops
    ''' after the removal and no service is looked up.
    ''' </summary>
    Public Overrides Property Site() As ISite
        Get
            Return MyBase.Site
        End Get
        Set(ByVal Value As ISite)
            'if the old value is not null, stop listening for the selection change event.
            If Not SelectionService Is Nothing Then
                RemoveHandler SelectionService.SelectionChanged, AddressOf OnSelectionChanged
                RemoveHandler SelectionService.SelectionChanging, AddressOf OnSelectionChanging
            End If

            'Set the base site to the new value
            MyBase.Site = Value
            If MyBase.Site Is Nothing Then
                Return
            End If

            'Listen to see when the selection has changed
            SelectionService = CType(Site.GetService(GetType(ISelectionService)), ISelectionService)
            If Not SelectionService Is Nothing Then
                AddHandler SelectionService.SelectionChanging, AddressOf OnSelectionChanging
                AddHandler SelectionService.SelectionChanged, AddressOf OnSelectionChanged
            End If
        End Set
    End Property

    ''' <summary>
    ''' On every selection change, records the primary selection and adds a "Transaction Manager
    ''' properties..." verb whose handler opens the property form for that component.
    ''' </summary>
    Private Sub OnSelectionChanged(ByVal sender As Object, ByVal args As EventArgs)
        SelComponent = GetSelectedComponent()
        MenuCS = CType(Site.GetService(GetType(IMenuCommandService)), IMenuCommandService)
        If Not MenuCS Is Nothing Then
            Dim verbCollection As DesignerVerbCollection = MenuCS.Verbs
            Dim verb As New DesignerVerb("Transaction Manager properties...", _
                                        AddressOf OpenTransactionManagerProperty)
            verbCollection.Add(verb)
        End If
    End Sub


    Private Sub OnSelectionChanging(ByVal sender As Object, ByVal args As EventArgs)
    End Sub


    ''' <summary>
    ''' The result comes only from PrimarySelection: Nothing when there is no selection, otherwise
    ''' the primary selected object cast to IComponent.
    ''' </summary>
    Private Function GetSelectedComponent() As IComponent
        Dim selComponentName As String = String.Empty
        Dim selComponents() As Object
        selComponents = New Object(SelectionService.GetSelectedComponents.Count - 1) {}
        SelectionService.GetSelectedComponents.CopyTo(selComponents, 0)

        'If the selection service is not null.
        If Not SelectionService Is Nothing AndAlso _
           Not SelectionService.PrimarySelection Is Nothing Then
            Return CType(SelectionService.PrimarySelection, IComponent)
        End If

        Return Nothing
    End Function

#End Region

#Region "Transactionmanager property window"
    ''' <summary>
    ''' The selected component must be a Control, because the form is constructed with it.
    ''' OnComponentChanging before the dialog and OnComponentChanged after an OK tell the designer
    ''' the extender values changed, so they are serialized. Cancel skips the changed notification.
    ''' </summary>
    Private Sub OpenTransactionManagerProperty(ByVal source As Object, ByVal e As EventArgs)
        Dim TransactionManagerPropertyForm As New frmTransactionManagerProperty(Me, _
                                                        CType(SelComponent, Control))
        Dim cs As IComponentChangeService = CType(GetService(GetType(IComponentChangeService)), IComponentChangeService)

        cs.OnComponentChanging(SelComponent, Nothing)

        ' Invoke the modal property form.
        If TransactionManagerPropertyForm.ShowDialog() = DialogResult.OK Then
            cs.OnComponentChanged(SelComponent, Nothing, Nothing, Nothing)
        End If
        TransactionManagerPropertyForm.Dispose()
    End Sub
#End Region

#Region "General properties"
    ''' <summary>
    ''' Setting the layer also creates the adapter of the matching provider through
    ''' Common.CreateDataAdapter. Any DatabaseType other than SQLSERVER, SQLSERVERCE or ACCESS takes
    ''' the Oracle branch. DataBind later replaces these adapters with ones built from its own
    ''' SELECT.
    ''' </summary>
    Public Property Common() As DatabaseLayer
        Get
            Return _Common
        End Get
        Set(ByVal Value As DatabaseLayer)
            _Common = Value
            If Not _Common Is Nothing Then
                If _Common.DatabaseType = DatabaseLayer.eDatabaseType.SQLSERVER Then
                    _tmSQLAD = CType(Common.CreateDataAdapter, SqlDataAdapter)
                ElseIf _Common.DatabaseType = DatabaseLayer.eDatabaseType.SQLSERVERCE Then
                    _tmSQLCEAD = CType(Common.CreateDataAdapter, SqlCeDataAdapter)
                ElseIf _Common.DatabaseType = DatabaseLayer.eDatabaseType.ACCESS Then
                    _tmACCAD = CType(Common.CreateDataAdapter, OleDb.OleDbDataAdapter)
                Else
                    _tmORAAD = CType(Common.CreateDataAdapter, OracleClient.OracleDataAdapter)
                End If
            End If
        End Set
    End Property
    Private _Common As DatabaseLayer = Nothing

    <Description("Define the query for fetching the data.")> _
    Public Property Query() As String
        Get
            Return _Query
        End Get
        Set(ByVal Value As String)
            _Query = Value
        End Set
    End Property
    Private _Query As String

    ''' <summary>
    ''' Built from _SelectPart (set by BuildSelectQuery) and _WherePart (set by DataBind for Select
    ''' or View). For example, columns code and name with key id 5 give " SELECT  code,name  WHERE
    ''' id = 5 ".
    ''' </summary>
    <Browsable(False)> _
    Public ReadOnly Property DataQuery() As String
        Get
            Dim str As StringBuilder = New StringBuilder

            str.Append(" SELECT ")
            str.Append(" " & _SelectPart & " ")
            If _WherePart <> "" Then
                str.Append(" WHERE " & _WherePart & " ")
            End If

            Return str.ToString
        End Get
    End Property

    ''' <summary>
    ''' When set, Command hands it the same Common and calls ExecuteDataFetch before each load or
    ''' bind command.
    ''' </summary>
    Public Property TransactionManagerList() As TransactionManagerList
        Get
            Return _TransactionManagerList
        End Get
        Set(ByVal Value As TransactionManagerList)
            _TransactionManagerList = Value
        End Set
    End Property
    Private _TransactionManagerList As TransactionManagerList = Nothing

    <Description("Name of the table or view.")> _
    Public Property TableViewName() As String
        Get
            Return _TableViewName
        End Get
        Set(ByVal Value As String)
            _TableViewName = Value
        End Set
    End Property
    Private _TableViewName As String

    Public Property PrimaryKeyFunction() As PKDelegate
        Get
            Return _PrimaryKeyFunction
        End Get
        Set(ByVal Value As PKDelegate)
            _PrimaryKeyFunction = Value
        End Set
    End Property
    Private _PrimaryKeyFunction As PKDelegate

    ''' <summary>
    ''' Keys are real table column names and values are fixed values. DataBind appends every key to
    ''' each INSERT as an extra column with a parameter of the same name. FillDefaultValues also
    ''' writes a value into an added row's column when a control's tmColumnName equals the key
    ''' exactly.
    ''' </summary>
    <System.ComponentModel.Bindable(False)> _
    Public Property DefaultValues() As SortedList
        Get
            Return _DefaultValues
        End Get
        Set(ByVal Value As SortedList)
            _DefaultValues = Value
        End Set
    End Property
    Private _DefaultValues As SortedList = Nothing

    ''' <summary>
    ''' Defaults to "id". Used in the Select and View WHERE, in the UPDATE and DELETE key clauses,
    ''' in the Oracle RETURNING clause, and as the column looked up after fill.
    ''' </summary>
    Public Property PrimaryKey() As String
        Get
            Return _PrimaryKey
        End Get
        Set(ByVal Value As String)
            _PrimaryKey = Value
        End Set
    End Property
    Private _PrimaryKey As String = "id"

    ''' <summary>
    ''' The Select and View WHERE needs a non-empty value, but the UPDATE and DELETE key clauses
    ''' only need it to be not Nothing. Save overwrites it with the generated key after an insert
    ''' from New or Copy.
    ''' </summary>
    Public Property PrimaryKeyValue() As String
        Get
            Return _PrimaryKeyValue
        End Get
        Set(ByVal Value As String)
            _PrimaryKeyValue = Value
        End Set
    End Property
    Private _PrimaryKeyValue As String

    ''' <summary>
    ''' Its numeric value is cast directly to SqlDbType, OleDbType or OracleType for the DELETE key
    ''' parameter, so it is reinterpreted by number in each provider's enum.
    ''' </summary>
    Public Property PrimaryKeyType() As Types.DatabaseLayerDBType
        Get
            Return _PrimaryKeyType
        End Get
        Set(ByVal Value As Types.DatabaseLayerDBType)
            _PrimaryKeyType = Value
        End Set
    End Property
    Private _PrimaryKeyType As Types.DatabaseLayerDBType = Types.DatabaseLayerDBType.VARCHAR

#End Region

#End Region

#Region "Public commands"

    ''' <summary>
    ''' Returns -1 when the connection cannot be opened, when a save handler cancels, or when the
    ''' WHERE guard fails. On every other path it reaches End Function, which returns 0 for an
    ''' Integer function.
    ''' </summary>
    Public Function Command(ByVal tCommand As CommandType) As Integer
        If CheckConnection() = False Then
            MsgBox("Connection is closed or non-existent!")
            Return -1
        End If
        ' Stored before the Select Case because DataBind reads _LastCommand to pick its WHERE
        ' clause.
        _LastCommand = tCommand

        Select Case tCommand
            Case CommandType.Command_New, CommandType.Command_Copy, _
                    CommandType.Command_Select, CommandType.Command_View
                ' Only load commands update FirstCommand, so a later Save knows whether the record
                ' was opened as New or Copy, which means reading back a generated key, or as an
                ' existing record.
                FirstCommand = tCommand

                If Not _TransactionManagerList Is Nothing Then
                    _TransactionManagerList.Common = _Common
                    _TransactionManagerList.ExecuteDataFetch()
                End If

                ' Only refreshes _SelectPart for DataQuery; DataBind builds its own aliased SELECT
                ' independently.
                BuildSelectQuery()

                RaiseEvent TM_Pre_Bind(Me, New DataSetEventArgs)
                DataBind()
                ' New and Copy both fetch with WHERE 1=2, so the table starts empty. For New,
                ' AddNew makes the blank row the only row, and that is row 0 for GetCurrentValue
                ' and SetCurrentValue. Copy adds no row here.
                If tCommand = CommandType.Command_New Then
                    _tmBS.AddNew()
                End If
                RaiseEvent TM_Post_Bind(Me, New DataSetEventArgs)

            Case CommandType.Command_Save
                ' The arguments wrap the live _tmDS, so a handler sees pending changes through the
                ' row-state properties before anything is written.
                Dim ev As New DataSetEventArgs(_tmDS)
                RaiseEvent TM_Pre_Save(Me, ev)
                If ev.Cancel Then Return -1

                ' Commits the edit in progress on the current row, so values typed into bound
                ' controls count in HasChanges and reach the adapter.
                _tmBS.EndEdit()

                If _tmDS.HasChanges Then
                    ' Defaults and null replacements are only applied when something is pending.
                    ' They touch Added rows only.
                    FillDefaultValues(FirstCommand)
                End If

                ' The builder is kept only in a local. Registered on the adapter, it supplies a
                ' command only where DataBind left the adapter's own command as Nothing; existing
                ' insert, update and delete commands stay in use.
                Dim builder As Object
                If Common.DatabaseType = DatabaseLayer.eDatabaseType.SQLSERVER Then
                    builder = New SqlCommandBuilder(_tmSQLAD)
                    ' Only the explicit insert and update commands are attached to the layer's
                    ' current transaction, so those writes commit or roll back with it.
                    If Not _tmSQLAD.UpdateCommand Is Nothing Then
                        _tmSQLAD.UpdateCommand.Transaction = Common.GetTransaction
                    End If
                    If Not _tmSQLAD.InsertCommand Is Nothing Then
                        _tmSQLAD.InsertCommand.Transaction = Common.GetTransaction
                    End If
                ElseIf Common.DatabaseType = DatabaseLayer.eDatabaseType.SQLSERVERCE Then
                    builder = New SqlCeCommandBuilder(_tmSQLCEAD)
                    If Not _tmSQLCEAD.UpdateCommand Is Nothing Then
                        _tmSQLCEAD.UpdateCommand.Transaction = CType(Common.GetTransaction, System.Data.SqlServerCe.SqlCeTransaction)
                    End If
                    If Not _tmSQLCEAD.InsertCommand Is Nothing Then
                        _tmSQLCEAD.InsertCommand.Transaction = CType(Common.GetTransaction, System.Data.SqlServerCe.SqlCeTransaction)
                    End If
                ElseIf Common.DatabaseType = DatabaseLayer.eDatabaseType.ACCESS Then
                    builder = New System.Data.OleDb.OleDbCommandBuilder(_tmACCAD)
                    If Not _tmACCAD.UpdateCommand Is Nothing Then
                        _tmACCAD.UpdateCommand.Transaction = CType(Common.GetTransaction, System.Data.OleDb.OleDbTransaction)
                    End If
                    If Not _tmACCAD.InsertCommand Is Nothing Then
                        _tmACCAD.InsertCommand.Transaction = CType(Common.GetTransaction, System.Data.OleDb.OleDbTransaction)
                    End If
                Else
                    builder = New OracleClient.OracleCommandBuilder(_tmORAAD)
                    If Not _tmORAAD.UpdateCommand Is Nothing Then
                        _tmORAAD.UpdateCommand.Transaction = CType(Common.GetTransaction, OracleClient.OracleTransaction)
                    End If
                    If Not _tmORAAD.InsertCommand Is Nothing Then
                        _tmORAAD.InsertCommand.Transaction = CType(Common.GetTransaction, OracleClient.OracleTransaction)
                    End If
                End If

                Dim _PrevTraceEnabled As Boolean = Common.TraceEnabled

                ' With a key value set, the UPDATE must carry a key WHERE, otherwise it would
                ' touch every row. DataBind sets bWhereExist only when it adds that WHERE. Before
                ' any bind the field starts True, so this check passes.
                If PrimaryKeyValue <> "" AndAlso bWhereExist = False Then
                    MsgBox("WHERE Expression does not exist in query. Update is not allowed.")
                    Return -1
                End If

                If Common.DatabaseType = DatabaseLayer.eDatabaseType.SQLSERVER Then
                    ' Update runs the insert, update or delete command for each row according to
                    ' its RowState, raising RowUpdating before each one.
                    _tmSQLAD.Update(_tmDS)

                    If FirstCommand = CommandType.Command_New OrElse _
                        FirstCommand = CommandType.Command_Copy Then

                        ' The SQL Server INSERT ends with SELECT param_out=SCOPE_IDENTITY(), so
                        ' after Update the output parameter holds the key of the last inserted
                        ' row. For example, prefix "@" reads "@param_out".
                        PrimaryKeyValue = _tmSQLAD.InsertCommand.Parameters.Item(Common.GetParameterPrefix & "param_out").Value.ToString
                    End If
                ElseIf Common.DatabaseType = DatabaseLayer.eDatabaseType.SQLSERVERCE Then
                    _tmSQLCEAD.Update(_tmDS)

                    If FirstCommand = CommandType.Command_New OrElse _
                        FirstCommand = CommandType.Command_Copy Then

                        ' No output parameter exists for this provider, so a separate SELECT
                        ' @@Identity on the layer reads the last identity. The first cell is taken
                        ' as the key. When GetDataTable returns Nothing, PrimaryKeyValue is left
                        ' unchanged.
                        Dim _dt As DataTable = Common.GetDataTable("SELECT @@Identity")
                        If Not _dt Is Nothing Then
                            PrimaryKeyValue = CType(_dt.Rows(0).Item(0), String)
                        End If
                    End If
                ElseIf Common.DatabaseType = DatabaseLayer.eDatabaseType.ACCESS Then
                    _tmACCAD.Update(_tmDS)

                    If FirstCommand = CommandType.Command_New OrElse _
                        FirstCommand = CommandType.Command_Copy Then

                        Dim _dt As DataTable = Common.GetDataTable("SELECT @@Identity")
                        If Not _dt Is Nothing Then
                            PrimaryKeyValue = CType(_dt.Rows(0).Item(0), String)
                        End If
                    End If
                Else
                    _tmORAAD.Update(_tmDS)

                    If FirstCommand = CommandType.Command_New OrElse _
                        FirstCommand = CommandType.Command_Copy Then

                        ' The Oracle INSERT ends with RETURNING <PrimaryKey> INTO param_out, so
                        ' the new key is read from the same output parameter as for SQL Server.
                        PrimaryKeyValue = _tmORAAD.InsertCommand.Parameters.Item(Common.GetParameterPrefix & "param_out").Value.ToString
                    End If
                End If

                ' New arguments wrap the DataSet after Update, so the row states reflect what the
                ' adapter left behind.
                ev = New DataSetEventArgs(_tmDS)
                RaiseEvent TM_Post_Save(Me, ev)
                If ev.Cancel Then Return -1
        End Select
    End Function

#End Region

#Region "Private methods"

    ''' <summary>
    ''' Two passes over table 0, both limited to Added rows and to controls whose tmUseInInsert is
    ''' True and whose alias column is still DBNull. The first pass writes tmNullValue text; the
    ''' second writes DefaultValues by column name. Because the second pass needs DBNull too, a
    ''' control's tmNullValue wins over a DefaultValues entry for the same column.
    ''' </summary>
    Private Sub FillDefaultValues(ByVal command As CommandType)
        Dim row As DataRow
        Dim ctl As Control

        ' The whole null-value pass is skipped when no control has a tmNullValue entry.
        If hNullValue.Count > 0 Then ' user began using nullvalue property

            For Each row In _tmDS.Tables(0).Rows
                If row.RowState = DataRowState.Added Then
                    For Each ctl In hColumns.Keys

                        ' AndAlso short-circuits, so hUseInInsert.Item(ctl) is only converted to
                        ' Boolean after the Nothing check. The column is addressed by its alias
                        ' from hColumns, not its real name.
                        If (Not hColumns(ctl) Is Nothing AndAlso Not hUseInInsert.Item(ctl) Is Nothing) AndAlso hUseInInsert.Item(ctl) AndAlso _
                            TypeOf row.Item(hColumns(ctl).ToString, DataRowVersion.Current) Is DBNull AndAlso _
                            Not hNullValue(ctl) Is Nothing AndAlso hNullValue(ctl) <> "" Then
                            row.BeginEdit()
                            row.Item(hColumns(ctl).ToString) = hNullValue(ctl).ToString
                            row.EndEdit()
                        End If

                    Next
                End If
            Next

        End If

        If Not _DefaultValues Is Nothing Then
            ' An empty list ends the method here; this is the last pass, so nothing is skipped.
            If _DefaultValues.Count <= 0 Then Return

            For Each row In _tmDS.Tables(0).Rows
                If row.RowState = DataRowState.Added Then
                    For Each ctl In hColumns.Keys

                        ' The lookup key is the control's real column name, while the row column
                        ' is its alias. For example, a control with column "status" and alias
                        ' sn_expr3 gets _DefaultValues("status") written into sn_expr3. SortedList
                        ' matches keys exactly, unlike the case-insensitive GetDefaultValue.
                        If (Not hColumns(ctl) Is Nothing AndAlso Not hUseInInsert.Item(ctl) Is Nothing) AndAlso hUseInInsert.Item(ctl) AndAlso _
                            TypeOf row.Item(hColumns(ctl).ToString, DataRowVersion.Current) Is DBNull AndAlso _
                            Not hColumnName.Item(ctl) Is Nothing AndAlso _
                            Not _DefaultValues.Item(hColumnName.Item(ctl)) Is Nothing Then
                            row.BeginEdit()
                            row.Item(hColumns(ctl).ToString) = _DefaultValues.Item(hColumnName.Item(ctl))
                            row.EndEdit()
                        End If

                    Next
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Opens the layer when it is not already open and reports whether it ended up open. Common
    ''' must be set first.
    ''' </summary>
    Private Function CheckConnection() As Boolean
        If _Common.State = ConnectionState.Open Then
            Return True
        Else
            _Common.Open()
            If _Common.State = ConnectionState.Open Then
                Return True
            End If
        End If
        Return False
    End Function

    ''' <summary>
    ''' Joins each selected control's select expression, or else its column name, with a leading
    ''' comma, then drops the first character. For example, ",code,upper(name)" becomes
    ''' "code,upper(name)". Unlike DataBind, it accepts a control with an expression but no column
    ''' name, and it adds no aliases.
    ''' </summary>
    Private Sub BuildSelectQuery()
        Dim ctl As Control

        _SelectPart = ""

        With hUseInSelect
            For Each ctl In .Keys
                If .Item(ctl) Then
                    If Not hSelectExpression.Item(ctl) Is Nothing AndAlso hSelectExpression.Item(ctl).ToString() <> "" Then
                        _SelectPart &= "," & hSelectExpression.Item(ctl).ToString()
                    ElseIf Not hColumnName.Item(ctl) Is Nothing AndAlso hColumnName.Item(ctl).ToString() <> "" Then
                        _SelectPart &= "," & hColumnName.Item(ctl).ToString()
                    End If
                End If
            Next

            If _SelectPart <> "" Then
                _SelectPart = Mid(_SelectPart, 2)
            End If
        End With
    End Sub

#Region "Data Binding"
    ''' <summary>
    ''' Reads row 0 of table 0 by the control's alias and returns Nothing when the table has no
    ''' rows. The control must have been mapped by the last DataBind.
    ''' </summary>
    Public Function GetCurrentValue(ByVal c As Control) As Object
        Dim tb As DataTable

        tb = _tmDS.Tables(0)
        If Not tb Is Nothing AndAlso tb.Rows.Count > 0 Then
            Return tb.Rows(0).Item(hColumns.Item(c).ToString)
        End If
        Return Nothing
    End Function

    ''' <summary>
    ''' Writes straight into row 0 by alias, bypassing the control, so the value is part of the
    ''' pending changes the next Save sends.
    ''' </summary>
    Public Sub SetCurrentValue(ByVal c As Control, ByVal value As Object)
        Dim tb As DataTable

        tb = _tmDS.Tables(0)
        If Not tb Is Nothing AndAlso tb.Rows.Count > 0 Then
            tb.Rows(0).Item(hColumns.Item(c).ToString) = value
        End If
    End Sub

    ''' <summary>
    ''' A case-insensitive linear scan with UCase, returning the first match in the list's key
    ''' order, or Nothing when no list or key exists.
    ''' </summary>
    Public Function GetDefaultValue(ByVal FieldName As String) As Object
        Dim i As Integer
        If _DefaultValues Is Nothing Then Return Nothing
        For i = 0 To _DefaultValues.Count - 1
            If UCase(_DefaultValues.GetKey(i).ToString) = UCase(FieldName) Then
                Return _DefaultValues.GetByIndex(i)
            End If
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' Rebuilds everything for the current settings. It unbinds old controls, assigns aliases and
    ''' builds the SELECT, creates and fills the provider adapter, sets column defaults, generates
    ''' INSERT, UPDATE and DELETE with parameters named after aliases, then binds each mapped
    ''' control to the BindingSource.
    ''' </summary>
    Private Sub DataBind()
        DataUnbind()
        ' With no select flags, nothing is rebuilt, and the previous DataSet and adapters are left
        ' as they were.
        If hUseInSelect.Count = 0 Then Exit Sub

        Dim SelectQuery As StringBuilder = New StringBuilder
        Dim HasOne As Integer
        Dim ncolumn As Integer
        Dim cname As String
        Dim InsertQuery As String
        Dim UpdateQuery As String
        Dim DeleteQuery As String

        Dim InsertField As String
        Dim InsertFieldParameters As String
        Dim UpdateField As String

        Dim WhereStringExpr As String
        Dim WhereStringValue As String

        Dim UpdateByCodeThroughWhere As Boolean
        Dim SelectCommand As String
        Dim PrimaryKeyCols() As DataColumn
        Dim ncolKey As Integer
        Dim InsertParam() As DatabaseLayerParameter
        Dim nParameter As Integer
        Dim UpdateParam() As DatabaseLayerParameter
        Dim nUpdateParameter As Integer

        HasOne = 0
        cname = ""
        InsertQuery = ""
        InsertField = ""
        InsertFieldParameters = ""
        UpdateField = ""
        UpdateQuery = ""

        WhereStringExpr = ""
        WhereStringValue = ""

        DeleteQuery = ""

        UpdateByCodeThroughWhere = False
        SelectCommand = ""
        PrimaryKeyCols = Nothing
        ncolKey = -1

        nParameter = -1
        InsertParam = Nothing

        UpdateParam = Nothing
        nUpdateParameter = -1
        ' Reset on every bind so the Save guard only reflects the UPDATE generated here.
        bWhereExist = False

        ' Fresh objects on every bind, so aliases and bindings from a previous bind cannot leak
        ' in.
        _tmDS = New DataSet
        _tmBS = New BindingSource
        hColumns = New Hashtable
        CreateControlsList()

        'SELECT
        For Each cntrl As Control In hColumnName.Keys
            ' A control needs tmUseInSelect True and a non-empty column name. Hashtable key order
            ' is unspecified, so alias numbers may differ between binds but stay consistent within
            ' one. For example, column "code" and expression "upper(name)" give "code AS
            ' sn_expr1,upper(name) AS sn_expr2,".
            If Not hUseInSelect.Item(cntrl) Is Nothing AndAlso hUseInSelect.Item(cntrl) = True AndAlso _
                Trim(CType(hColumnName.Item(cntrl), String)) <> "" Then

                If Not hSelectExpression.Item(cntrl) Is Nothing AndAlso _
                    Trim(CType(hSelectExpression.Item(cntrl), String)) <> "" Then
                    'Use SelectExpression
                    SelectQuery.Append(hSelectExpression.Item(cntrl))
                Else
                    SelectQuery.Append(hColumnName.Item(cntrl))
                End If
                HasOne += 1
                cname = "sn_expr" & CStr(HasOne)
                SelectQuery.Append(" AS " & cname & ",")

                hColumns.Add(cntrl, cname)
            End If
        Next
        ' No selectable column means no query, so the method stops before any adapter is built.
        If HasOne = 0 Then Exit Sub
        SelectCommand = SelectQuery.ToString
        ' Drops the trailing comma left by the loop.
        SelectCommand = Mid(SelectCommand, 1, Len(SelectCommand) - 1)

        Select Case _LastCommand
            Case CommandType.Command_Select, CommandType.Command_View
                ' A numeric key is inlined as is and other keys are quoted with single quotes
                ' doubled: "42" gives id = 42 and "O'Neil" gives id = 'O''Neil'. _WherePart is
                ' only assigned here, so with no key value the previous WHERE stays in effect.
                If PrimaryKey <> "" AndAlso PrimaryKeyValue <> "" Then

                    If IsNumeric(PrimaryKeyValue) Then
                        _WherePart = PrimaryKey & " = " & PrimaryKeyValue
                    Else
                        _WherePart = PrimaryKey & " = '" & Replace(PrimaryKeyValue, "'", "''") & "'"
                    End If

                End If

                SelectCommand = " SELECT " & SelectCommand & " FROM " & TableViewName
                If _WherePart <> "" Then
                    SelectCommand &= " WHERE " & _WherePart
                End If

            Case CommandType.Command_New, CommandType.Command_Copy
                ' WHERE 1=2 returns no rows but still gives the aliased columns, so there is an
                ' empty table to bind controls to and add rows into.
                SelectCommand = " SELECT " & SelectCommand & " FROM " & TableViewName & " WHERE 1=2"
        End Select

        ' Replaces the adapter made in the Common setter with one running this SELECT on the
        ' layer's connection. The WithEvents fields carry the RowUpdating handlers over to it.
        If Common.DatabaseType = DatabaseLayer.eDatabaseType.SQLSERVER Then
            _tmSQLAD = New SqlDataAdapter(SelectCommand, CType(Common.GetConnection, SqlConnection))
            _tmSQLAD.TableMappings.Add(TableViewName, "Table")
        ElseIf Common.DatabaseType = DatabaseLayer.eDatabaseType.SQLSERVERCE Then
            _tmSQLCEAD = New SqlCeDataAdapter(SelectCommand, CType(Common.GetConnection, SqlCeConnection))
            _tmSQLCEAD.TableMappings.Add(TableViewName, "Table")
        ElseIf Common.DatabaseType = DatabaseLayer.eDatabaseType.ACCESS Then
            _tmACCAD = New System.Data.OleDb.OleDbDataAdapter(SelectCommand, CType(Common.GetConnection, System.Data.OleDb.OleDbConnection))
            _tmACCAD.TableMappings.Add(TableViewName, "Table")
        Else
            _tmORAAD = New OracleClient.OracleDataAdapter(SelectCommand, CType(Common.GetConnection, OracleClient.OracleConnection))
            _tmORAAD.TableMappings.Add(TableViewName, "Table")
        End If

        _tmDS = New DataSet
        ' Makes the full schema part of the DataSet's serialized form.
        _tmDS.SchemaSerializationMode = SchemaSerializationMode.IncludeSchema
        If Common.DatabaseType = DatabaseLayer.eDatabaseType.SQLSERVER Then
            _tmSQLAD.Fill(_tmDS)
        ElseIf Common.DatabaseType = DatabaseLayer.eDatabaseType.SQLSERVERCE Then
            _tmSQLCEAD.Fill(_tmDS)
        ElseIf Common.DatabaseType = DatabaseLayer.eDatabaseType.ACCESS Then
            _tmACCAD.Fill(_tmDS)
        Else
            _tmORAAD.Fill(_tmDS)
        End If

        If _PrimaryKey <> "" Then
            'find primary key of the dataset
            ReDim Preserve PrimaryKeyCols(0)
            PrimaryKeyCols(0) = _tmDS.Tables(0).Columns(_PrimaryKey)
        End If

        Dim column As DataColumn
        ' Every column allows DBNull so blank new rows and cleared values are accepted.
        ' tmDefaultValue is matched to a column by comparing alias and column name without regard
        ' to case.
        For Each column In _tmDS.Tables(0).Columns
            column.AllowDBNull = True

            For Each cntrl As Control In hColumns.Keys
                If Not hColumns(cntrl) Is Nothing Then
                    If UCase(hColumns(cntrl)) = UCase(column.ColumnName) AndAlso _
                        GettmDefaultValue(cntrl) <> "" Then
                        column.DefaultValue = GettmDefaultValue(cntrl)
                    End If

                End If
            Next
        Next

        If Common.DatabaseType = DatabaseLayer.eDatabaseType.SQLSERVER Then
            _tmSQLAD.MissingSchemaAction = MissingSchemaAction.AddWithKey
        ElseIf Common.DatabaseType = DatabaseLayer.eDatabaseType.SQLSERVERCE Then
            _tmSQLCEAD.MissingSchemaAction = MissingSchemaAction.AddWithKey
        ElseIf Common.DatabaseType = DatabaseLayer.eDatabaseType.ACCESS Then
            _tmACCAD.MissingSchemaAction = MissingSchemaAction.AddWithKey
        Else
            _tmORAAD.MissingSchemaAction = MissingSchemaAction.AddWithKey
        End If

        'INSERT

        For Each cntrl As Control In hUseInInsert.Keys


            ' The field list uses real column names while parameter names use aliases. For
            ' example, prefix "@", column code and alias sn_expr1 give "(code) VALUES
            ' (@sn_expr1)".
            If hUseInInsert.Item(cntrl) = True AndAlso _
                Not hColumnName.Item(cntrl) Is Nothing AndAlso _
                Trim(CType(hColumnName.Item(cntrl), String)) <> "" Then
                InsertField &= "," & hColumnName.Item(cntrl).ToString
                InsertFieldParameters &= "," & Common.GetParameterPrefix & hColumns.Item(cntrl).ToString
            End If
        Next

        ' Every DefaultValues key becomes an extra insert column whose parameter is named after
        ' the key itself, regardless of any control.
        If Not DefaultValues Is Nothing Then
            For ncolumn = 0 To DefaultValues.Count - 1
                InsertField &= "," & DefaultValues.GetKey(ncolumn).ToString
                InsertFieldParameters &= "," & Common.GetParameterPrefix & DefaultValues.GetKey(ncolumn).ToString
            Next
        End If

        If InsertField <> "" Then
            ' Mid(…, 2) drops the leading comma from both lists. SQL Server gets an appended
            ' SELECT that assigns SCOPE_IDENTITY() to param_out, and Oracle gets a RETURNING
            ' clause. The other two providers read the key after Update instead.
            InsertQuery = "INSERT INTO " & TableViewName & " (" & Mid(InsertField, 2) & ") VALUES (" & Mid(InsertFieldParameters, 2) & ") "
            If Common.DatabaseType = DatabaseLayer.eDatabaseType.SQLSERVER Then
                InsertQuery &= " SELECT " & Common.GetParameterPrefix & "param_out=SCOPE_IDENTITY()"
            ElseIf Common.DatabaseType = DatabaseLayer.eDatabaseType.SQLSERVERCE Then
                'do nothing
            ElseIf Common.DatabaseType = DatabaseLayer.eDatabaseType.ACCESS Then
                'do nothing
            Else
                InsertQuery &= " RETURNING " & _PrimaryKey & " INTO " & Common.GetParameterPrefix & "param_out"
            End If

            If Common.DatabaseType = DatabaseLayer.eDatabaseType.SQLSERVER Then
                _tmSQLAD.InsertCommand = New SqlCommand(InsertQuery, CType(Common.GetConnection, SqlConnection))
                _tmSQLAD.InsertCommand.CommandType = System.Data.CommandType.Text
            ElseIf Common.DatabaseType = DatabaseLayer.eDatabaseType.SQLSERVERCE Then
                _tmSQLCEAD.InsertCommand = New SqlCeCommand(InsertQuery, CType(Common.GetConnection, SqlCeConnection))
                _tmSQLCEAD.InsertCommand.CommandType = System.Data.CommandType.Text
            ElseIf Common.DatabaseType = DatabaseLayer.eDatabaseType.ACCESS Then
                _tmACCAD.InsertCommand = New System.Data.OleDb.OleDbCommand(InsertQuery, CType(Common.GetConnection, System.Data.OleDb.OleDbConnection))
                _tmACCAD.InsertCommand.CommandType = System.Data.CommandType.Text
            Else
                _tmORAAD.InsertCommand = New OracleClient.OracleCommand(InsertQuery, CType(Common.GetConnection, OracleClient.OracleConnection))
                _tmORAAD.InsertCommand.CommandType = System.Data.CommandType.Text
            End If

            ' Repeats the first loop over the same unchanged hashtable, so parameters are added in
            ' the same order as the field list. OleDb binds parameters by position, so that order
            ' matters.
            For Each cntrl As Control In hUseInInsert.Keys
                If hUseInInsert.Item(cntrl) = True AndAlso _
                    Not hColumnName.Item(cntrl) Is Nothing AndAlso _
                    Trim(CType(hColumnName.Item(cntrl), String)) <> "" Then

                    nParameter += 1
                    ReDim Preserve InsertParam(nParameter)
                    ' The type comes from the filled column's CLR type. The size is 32767 and the
                    ' source column is the alias, so the adapter takes each row's value from that
                    ' column.
                    InsertParam(nParameter) = New DatabaseLayerParameter(Common.GetParameterPrefix & hColumns.Item(cntrl).ToString, _
                            GetColumnType(cntrl), _
                            32767, _
                            hColumns.Item(cntrl).ToString)
                End If
            Next

            If Not DefaultValues Is Nothing Then
                For ncolumn = 0 To DefaultValues.Count - 1
                    nParameter += 1
                    ReDim Preserve InsertParam(nParameter)
                    InsertParam(nParameter) = New DatabaseLayerParameter(Common.GetParameterPrefix & DefaultValues.GetKey(ncolumn).ToString, _
                            Types.DatabaseLayerDBType.VARCHAR)
                    ' A default value that IsNumeric accepts is sent as NUMBER, otherwise as
                    ' VARCHAR. The value is fixed on the parameter, so every inserted row gets the
                    ' same value.
                    If IsNumeric(DefaultValues.GetByIndex(ncolumn)) Then
                        InsertParam(nParameter).LayerDBType = Types.DatabaseLayerDBType.NUMBER
                    End If
                    InsertParam(nParameter).Value = DefaultValues.GetByIndex(ncolumn)
                Next
            End If

            ' The output parameter is added only for the providers whose INSERT text assigns
            ' param_out.
            If Common.DatabaseType <> DatabaseLayer.eDatabaseType.ACCESS AndAlso _
                Common.DatabaseType <> DatabaseLayer.eDatabaseType.SQLSERVERCE Then
                nParameter += 1
                ReDim Preserve InsertParam(nParameter)
                InsertParam(nParameter) = New DatabaseLayerParameter(Common.GetParameterPrefix & "param_out", Types.DatabaseLayerDBType.NUMBER)
                InsertParam(nParameter).Direction = ParameterDirection.Output
            End If

            If Common.DatabaseType = DatabaseLayer.eDatabaseType.SQLSERVER Then
                _tmSQLAD.InsertCommand.Parameters.AddRange(Common.ParametersToSQL(InsertParam))
            ElseIf Common.DatabaseType = DatabaseLayer.eDatabaseType.SQLSERVERCE Then
                _tmSQLCEAD.InsertCommand.Parameters.AddRange(Common.ParametersToSQLCE(InsertParam))
            ElseIf Common.DatabaseType = DatabaseLayer.eDatabaseType.ACCESS Then
                _tmACCAD.InsertCommand.Parameters.AddRange(Common.ParametersToACCESS(InsertParam))
            Else
                _tmORAAD.InsertCommand.Parameters.AddRange(Common.ParametersToOracle(InsertParam))
            End If
        End If

        'UPDATE

        For Each cntrl As Control In hUseInUpdate.Keys
            ' Builds "col = prefix+alias ," per flagged control, for example "code = @sn_expr1
            ' ,name = @sn_expr2 ,". The final comma is cut by taking Len - 1 characters.
            If hUseInUpdate.Item(cntrl) = True AndAlso _
                Not hColumnName.Item(cntrl) Is Nothing AndAlso _
                Trim(CType(hColumnName.Item(cntrl), String)) <> "" Then
                UpdateField &= hColumnName.Item(cntrl).ToString & " = " & Common.GetParameterPrefix & hColumns.Item(cntrl).ToString & " ,"
            End If
        Next

        If UpdateField <> "" Then
            UpdateQuery = "UPDATE " & TableViewName & " SET " & Mid(UpdateField, 1, Len(UpdateField) - 1)

            ' An empty but non-Nothing PrimaryKeyValue still adds the key clause. Only this branch
            ' sets bWhereExist, which the Save guard checks.
            If _PrimaryKey <> "" AndAlso Not _PrimaryKeyValue Is Nothing Then
                UpdateByCodeThroughWhere = True
                WhereStringExpr &= " " & _PrimaryKey & " = " & Common.GetParameterPrefix & PrimaryKey
            End If

            If WhereStringExpr <> "" Then
                UpdateQuery &= " WHERE " & WhereStringExpr
                bWhereExist = True
            End If

            If Common.DatabaseType = DatabaseLayer.eDatabaseType.SQLSERVER Then
                _tmSQLAD.UpdateCommand = New SqlCommand(UpdateQuery, CType(Common.GetConnection, SqlConnection))
            ElseIf Common.DatabaseType = DatabaseLayer.eDatabaseType.SQLSERVERCE Then
                _tmSQLCEAD.UpdateCommand = New SqlCeCommand(UpdateQuery, CType(Common.GetConnection, SqlCeConnection))
            ElseIf Common.DatabaseType = DatabaseLayer.eDatabaseType.ACCESS Then
                _tmACCAD.UpdateCommand = New System.Data.OleDb.OleDbCommand(UpdateQuery, CType(Common.GetConnection, System.Data.OleDb.OleDbConnection))
            Else
                _tmORAAD.UpdateCommand = New OracleClient.OracleCommand(UpdateQuery, CType(Common.GetConnection, OracleClient.OracleConnection))
            End If

            nUpdateParameter = -1
            ReDim UpdateParam(-1)
            For Each cntrl As Control In hUseInUpdate.Keys
                If hUseInUpdate.Item(cntrl) = True AndAlso _
                    Not hColumnName.Item(cntrl) Is Nothing AndAlso _
                    Trim(CType(hColumnName.Item(cntrl), String)) <> "" Then
                    nUpdateParameter += 1
                    ReDim Preserve UpdateParam(nUpdateParameter)
                    UpdateParam(nUpdateParameter) = New DatabaseLayerParameter(Common.GetParameterPrefix & hColumns.Item(cntrl).ToString, _
                            GetColumnType(cntrl), _
                            32767, _
                            hColumns.Item(cntrl).ToString)
                End If

            Next

            ' The key parameter carries the current PrimaryKeyValue as a fixed value, so the
            ' UPDATE targets the loaded record whatever the row holds in its key column.
            If _PrimaryKey <> "" AndAlso Not _PrimaryKeyValue Is Nothing Then
                nUpdateParameter += 1
                ReDim Preserve UpdateParam(nUpdateParameter)
                UpdateParam(nUpdateParameter) = New DatabaseLayerParameter(Common.GetParameterPrefix & _PrimaryKey, _PrimaryKeyValue)
            End If

            If Common.DatabaseType = DatabaseLayer.eDatabaseType.SQLSERVER Then
                _tmSQLAD.UpdateCommand.Parameters.AddRange(Common.ParametersToSQL(UpdateParam))
            ElseIf Common.DatabaseType = DatabaseLayer.eDatabaseType.SQLSERVERCE Then
                _tmSQLCEAD.UpdateCommand.Parameters.AddRange(Common.ParametersToSQLCE(UpdateParam))
            ElseIf Common.DatabaseType = DatabaseLayer.eDatabaseType.ACCESS Then
                _tmACCAD.UpdateCommand.Parameters.AddRange(Common.ParametersToACCESS(UpdateParam))
            Else
                _tmORAAD.UpdateCommand.Parameters.AddRange(Common.ParametersToOracle(UpdateParam))
            End If
        End If

        'DELETE
        DeleteQuery = "DELETE FROM " & TableViewName

        ' Built as " id = ? AND" and then shortened by three characters, for example to " id = ?
        ' ", before being appended as the WHERE.
        If _PrimaryKey <> "" AndAlso Not _PrimaryKeyValue Is Nothing Then
            WhereStringValue &= " " & _PrimaryKey & " = ? AND"
        End If

        If WhereStringValue <> "" Then
            WhereStringValue = Mid(WhereStringValue, 1, Len(WhereStringValue) - 3)
            DeleteQuery &= " WHERE " & WhereStringValue
        End If

        If Common.DatabaseType = DatabaseLayer.eDatabaseType.SQLSERVER Then
            _tmSQLAD.DeleteCommand = New SqlCommand(DeleteQuery)
        ElseIf Common.DatabaseType = DatabaseLayer.eDatabaseType.SQLSERVERCE Then
            _tmSQLCEAD.DeleteCommand = New System.Data.SqlServerCe.SqlCeCommand(DeleteQuery)
        ElseIf Common.DatabaseType = DatabaseLayer.eDatabaseType.ACCESS Then
            _tmACCAD.DeleteCommand = New System.Data.OleDb.OleDbCommand(DeleteQuery)
        Else
            _tmORAAD.DeleteCommand = New OracleClient.OracleCommand(DeleteQuery)
        End If

        If _PrimaryKey <> "" AndAlso Not _PrimaryKeyValue Is Nothing Then
            If Common.DatabaseType = DatabaseLayer.eDatabaseType.SQLSERVER Then
                ' The key parameter reads the Original version of the column named by PrimaryKey,
                ' so a changed key still deletes the row as it was loaded.
                _tmSQLAD.DeleteCommand.Parameters.Add(Common.GetParameterPrefix & _PrimaryKey, CType(PrimaryKeyType, SqlDbType), 32767, _PrimaryKey).SourceVersion = DataRowVersion.Original
            ElseIf Common.DatabaseType = DatabaseLayer.eDatabaseType.SQLSERVERCE Then
                _tmSQLCEAD.DeleteCommand.Parameters.Add(Common.GetParameterPrefix & _PrimaryKey, CType(PrimaryKeyType, SqlDbType), 32767, _PrimaryKey).SourceVersion = DataRowVersion.Original
            ElseIf Common.DatabaseType = DatabaseLayer.eDatabaseType.ACCESS Then
                _tmACCAD.DeleteCommand.Parameters.Add(Common.GetParameterPrefix & _PrimaryKey, CType(PrimaryKeyType, OleDb.OleDbType), 32767, _PrimaryKey).SourceVersion = DataRowVersion.Original
            Else
                _tmORAAD.DeleteCommand.Parameters.Add(Common.GetParameterPrefix & _PrimaryKey, CType(PrimaryKeyType, OracleClient.OracleType), 32767, _PrimaryKey).SourceVersion = DataRowVersion.Original
            End If
        End If

        'DONE WITH COMMANDS

        _tmBS.DataSource = _tmDS
        ' The BindingSource now exposes the rows of the single filled table, and its current item
        ' is what the bound controls show.
        _tmBS.DataMember = _tmDS.Tables(0).TableName

        Dim bndngSrcToContrl As Binding
        For Each cntrl As Control In hColumns.Keys
            ' Formatting is enabled, and both directions update on every property change, so a
            ' keystroke reaches the row at once. The data member is the control's alias.
            bndngSrcToContrl = New Binding(GetBindableProperty(cntrl), _tmBS, hColumns(cntrl).ToString, True, DataSourceUpdateMode.OnPropertyChanged)
            bndngSrcToContrl.ControlUpdateMode = ControlUpdateMode.OnPropertyChanged
            cntrl.DataBindings.Add(bndngSrcToContrl)
        Next
    End Sub

    ''' <summary>
    ''' For each control mapped by the previous bind, removes the binding at index 0 before the new
    ''' ones are added.
    ''' </summary>
    Private Sub DataUnbind()
        If hColumns Is Nothing Then Exit Sub

        For Each cntrl As Control In hColumns.Keys
            If Not cntrl.DataBindings Is Nothing Then
                cntrl.DataBindings.RemoveAt(0)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Maps the filled column's CLR type name, compared in upper case, to a layer type. Byte counts
    ''' as NUMBER and Byte[] as BINARY. An unmapped type, or a control without an alias, falls back
    ''' to VARCHAR.
    ''' </summary>
    Private Function GetColumnType(ByVal c As Control) As Types.DatabaseLayerDBType
        If Not hColumns.Item(c) Is Nothing AndAlso hColumns.Item(c).ToString <> "" Then
            Dim type As Type
            Dim st As String

            type = _tmDS.Tables(0).Columns(hColumns.Item(c).ToString).DataType

            st = UCase(type.ToString)
            If st = "SYSTEM.DECIMAL" OrElse _
                st = "SYSTEM.DOUBLE" OrElse _
                st = "SYSTEM.SINGLE" OrElse _
                st = "SYSTEM.SBYTE" OrElse _
                st = "SYSTEM.INT16" OrElse _
                st = "SYSTEM.INT32" OrElse _
                st = "SYSTEM.INT64" OrElse _
                st = "SYSTEM.UINT16" OrElse _
                st = "SYSTEM.UINT32" OrElse _
                st = "SYSTEM.UINT64" Then
                Return Types.DatabaseLayerDBType.NUMBER
            ElseIf st = "SYSTEM.DATETIME" Then
                Return Types.DatabaseLayerDBType.DATETIME

            ElseIf st = "SYSTEM.STRING" Then
                Return Types.DatabaseLayerDBType.VARCHAR

            ElseIf st = "SYSTEM.BYTE" Then
                Return Types.DatabaseLayerDBType.NUMBER

            ElseIf st = "SYSTEM.ARRAY" OrElse st = "SYSTEM.BYTE[]" Then
                Return Types.DatabaseLayerDBType.BINARY

            ElseIf st = "SYSTEM.BOOLEAN" Then
                Return Types.DatabaseLayerDBType.BOOLEAN

            ElseIf st = "SYSTEM.GUID" Then
                Return Types.DatabaseLayerDBType.GUID
            End If
        End If

        Return Types.DatabaseLayerDBType.VARCHAR
    End Function

    ''' <summary>
    ''' Same type-name test as GetColumnType, but reduced to eBasicType. Byte and unmatched types,
    ''' Byte[] included, fall back to Text.
    ''' </summary>
    Private Function GetBasicType(ByVal c As Control) As eBasicType
        If Not hColumns.Item(c) Is Nothing AndAlso hColumns.Item(c).ToString <> "" Then
            Dim type As Type
            Dim st As String

            type = _tmDS.Tables(0).Columns(hColumns.Item(c).ToString).DataType

            st = UCase(type.ToString)
            If st = "SYSTEM.DECIMAL" OrElse _
                st = "SYSTEM.DOUBLE" OrElse _
                st = "SYSTEM.SINGLE" OrElse _
                st = "SYSTEM.SBYTE" OrElse _
                st = "SYSTEM.INT16" OrElse _
                st = "SYSTEM.INT32" OrElse _
                st = "SYSTEM.INT64" OrElse _
                st = "SYSTEM.UINT16" OrElse _
                st = "SYSTEM.UINT32" OrElse _
                st = "SYSTEM.UINT64" Then
                Return eBasicType.Number
            ElseIf st = "SYSTEM.BOOLEAN" Then
                Return eBasicType.Boolean

            ElseIf st = "SYSTEM.DATETIME" Then
                Return eBasicType.Date

            ElseIf st = "SYSTEM.STRING" Then
                Return eBasicType.Text

            ElseIf st = "SYSTEM.ARRAY" OrElse st = "SYSTEM.BYTE" Then
                Return eBasicType.Text

            ElseIf st = "SYSTEM.GUID" Then
                Return eBasicType.Guid
            End If
        End If

        Return eBasicType.Text
    End Function

    ''' <summary>
    ''' Returns the column's MaxLength. Return Nothing in an Integer function yields 0 for a control
    ''' without an alias.
    ''' </summary>
    Private Function GetColumnLength(ByVal c As Control) As Integer
        If Not hColumns.Item(c) Is Nothing AndAlso hColumns.Item(c).ToString <> "" Then
            Return _tmDS.Tables(0).Columns(hColumns.Item(c).ToString).MaxLength
        End If
        Return Nothing
    End Function

    ''' <summary>
    ''' An explicit non-empty tmBindableProperty wins. Otherwise list controls bind SelectedValue,
    ''' check and radio buttons bind Checked, and everything else binds Text.
    ''' </summary>
    Private Function GetBindableProperty(ByVal c As Control) As String
        If Not hBindableProperty.Item(c) Is Nothing AndAlso hBindableProperty(c) <> "" Then
            Return hBindableProperty(c).ToString
        End If

        If (TypeOf c Is ComboBox) Or (TypeOf c Is ListBox) Then
            Return "SelectedValue"
        ElseIf (TypeOf c Is CheckBox) Or (TypeOf c Is RadioButton) Then
            Return "Checked"
        Else
            Return "Text"
        End If
    End Function
#End Region

    Public Function HasChanges() As Boolean
        ' A record opened with New counts as changed until a save fills PrimaryKeyValue with the
        ' generated key.
        If FirstCommand = CommandType.Command_New Then
            If _PrimaryKeyValue = "" Then
                Return True
            Else
                Return False
            End If
        End If

        If _tmDS.Tables(0).Rows.Count <= 0 Then Return False

        Dim i As Integer
        Dim oval As Object
        Dim fval As Object

        ' Compares Original and current values of row 0 column by column. DBNull equals DBNull, so
        ' two nulls count as unchanged, while null against a value counts as changed.
        For i = 0 To _tmDS.Tables(0).Columns.Count - 1
            oval = _tmDS.Tables(0).Rows(0).Item(i, DataRowVersion.Original)
            fval = _tmDS.Tables(0).Rows(0).Item(i)
            If Not oval.Equals(fval) Then
                Return True
            End If
        Next
        Return False
    End Function

    ''' <summary>
    ''' Builds the union of controls keyed in the select, insert and update tables, valued with
    ''' their non-empty column name or "".
    ''' </summary>
    Private Sub CreateControlsList()
        Dim c As Control

        hControls = New Hashtable
        For Each c In hUseInSelect.Keys
            hControls.Add(c, "")
        Next
        For Each c In hUseInInsert.Keys
            If hControls(c) Is Nothing Then
                hControls.Add(c, "")
            End If
        Next
        For Each c In hUseInUpdate.Keys
            If hControls(c) Is Nothing Then
                hControls.Add(c, "")
            End If
        Next
        For Each c In hColumnName.Keys
            If Trim(CType(hColumnName.Item(c), String)) <> "" Then
                hControls(c) = hColumnName.Item(c)
            End If
        Next

    End Sub

#End Region

#Region "Private data"

    ''' <summary>
    ''' Defaults to New, so HasChanges and Save act as for a new record until a load command runs.
    ''' </summary>
    Dim FirstCommand As CommandType = CommandType.Command_New

    ''' <summary>
    ''' Starts True, so the Save guard passes until a DataBind decides whether the UPDATE has a key
    ''' WHERE.
    ''' </summary>
    Private bWhereExist As Boolean = True

    Private _SelectPart As String
    Private _WherePart As String

#End Region

#Region "Constructor"
    Public Sub New()
        MyBase.New()
    End Sub

    ''' <summary>
    ''' Lets designer-generated code add the component to the form's container, so it is disposed
    ''' along with the form.
    ''' </summary>
    Public Sub New(ByVal container As IContainer)
        MyBase.New()
        If Not (container Is Nothing) Then
            container.Add(Me)
        End If
    End Sub
#End Region

#Region "Data Adapter Events"
    ''' <summary>
    ''' Runs before each row's command. A VarChar parameter holding "" becomes DBNull, so a cleared
    ''' text box saves NULL rather than an empty string. Parameters already DBNull are left alone.
    ''' </summary>
    Private Sub _tmSQLAD_RowUpdating(ByVal sender As Object, ByVal e As SqlRowUpdatingEventArgs) Handles _tmSQLAD.RowUpdating
        Dim p As SqlClient.SqlParameter

        For Each p In e.Command.Parameters
            Select Case p.SqlDbType
                Case SqlDbType.VarChar
                    If Not TypeOf p.Value Is DBNull Then
                        If p.Value = "" Then
                            p.Value = DBNull.Value
                        End If
                    End If
            End Select

        Next
    End Sub

    ''' <summary>
    ''' The compact-edition handler also converts NVarChar parameters, where the other providers
    ''' only convert VarChar.
    ''' </summary>
    Private Sub _tmSQLCEAD_RowUpdating(ByVal sender As Object, ByVal e As SqlCeRowUpdatingEventArgs) Handles _tmSQLCEAD.RowUpdating
        Dim p As SqlCeParameter

        For Each p In e.Command.Parameters
            Select Case p.SqlDbType
                Case SqlDbType.VarChar, SqlDbType.NVarChar
                    If Not TypeOf p.Value Is DBNull Then
                        If p.Value = "" Then
                            p.Value = DBNull.Value
                        End If
                    End If
            End Select

        Next
    End Sub

    ''' <summary>
    ''' Same conversion for Oracle VarChar parameters before each row's insert, update or delete.
    ''' </summary>
    Private Sub _tmORAAD_RowUpdating(ByVal sender As Object, ByVal e As OracleClient.OracleRowUpdatingEventArgs) Handles _tmORAAD.RowUpdating
        Dim p As OracleClient.OracleParameter

        For Each p In e.Command.Parameters
            Select Case p.OracleType
                Case OracleClient.OracleType.VarChar
                    If Not TypeOf p.Value Is DBNull Then
                        If p.Value = "" Then
                            p.Value = DBNull.Value
                        End If
                    End If
            End Select

        Next
    End Sub

    ''' <summary>
    ''' Same conversion for OleDb VarChar parameters, applied before each row's command is executed.
    ''' </summary>
    Private Sub _tmACCAD_RowUpdating(ByVal sender As Object, ByVal e As System.Data.OleDb.OleDbRowUpdatingEventArgs) Handles _tmACCAD.RowUpdating
        Dim p As System.Data.OleDb.OleDbParameter

        For Each p In e.Command.Parameters
            Select Case p.OleDbType
                Case Data.OleDb.OleDbType.VarChar
                    If Not TypeOf p.Value Is DBNull Then
                        If p.Value = "" Then
                            p.Value = DBNull.Value
                        End If
                    End If
            End Select

        Next
    End Sub
#End Region

End Class
