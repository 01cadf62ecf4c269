' STAND-IN for DevExpress.XtraGrid (DevExpress WinForms, which no registry serves): a GridControl is a plain
' DataGridView that shows its DataSource through the visible columns of its MainView; a view's row handles are
' the rows' positions in the grid, and its options and appearances only keep their values.
Imports System.ComponentModel
Imports System.Globalization
Imports DevExpress.Data
Imports DevExpress.Utils
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid

Namespace DevExpress.XtraGrid.Columns

    Public Class OptionsColumn
        Public Property AllowEdit As Boolean = True
        Public Property AllowMove As Boolean = True
        Public Property AllowSize As Boolean = True
        Public Property AllowSort As DefaultBoolean = DefaultBoolean.Default
        Public Property AllowGroup As DefaultBoolean = DefaultBoolean.Default
        Public Property AllowFocus As Boolean = True
        Public Property [ReadOnly] As Boolean
        Public Property FixedWidth As Boolean
        Public Property ShowCaption As Boolean = True
        Public Property ShowInCustomizationForm As Boolean = True
    End Class

    Public Class OptionsColumnFilter
        Public Property AllowAutoFilter As Boolean = True
        Public Property AllowFilter As Boolean = True
        Public Property ImmediateUpdateAutoFilter As Boolean = True
    End Class

    Public Class GridColumn
        Inherits Component

        Friend View As ColumnView
        Private _Visible As Boolean = True
        Private _VisibleIndex As Integer = -1

        Public Property Name As String = ""
        Public Property FieldName As String = ""
        Public Property Caption As String = ""
        Public Property CustomizationCaption As String = ""
        Public Property Width As Integer = 75
        Public Property ColumnEdit As RepositoryItem
        Public Property Tag As Object
        Public ReadOnly Property DisplayFormat As New FormatInfo
        Public ReadOnly Property AppearanceCell As New AppearanceObject
        Public ReadOnly Property AppearanceHeader As New AppearanceObject
        Public ReadOnly Property OptionsColumn As New OptionsColumn
        Public ReadOnly Property OptionsFilter As New OptionsColumnFilter
        Public Property SortOrder As ColumnSortOrder

        Public Property Visible As Boolean
            Get
                Return _Visible
            End Get
            Set(ByVal value As Boolean)
                _Visible = value
                View?.LayoutChanged()
            End Set
        End Property

        Public Property VisibleIndex As Integer
            Get
                Return _VisibleIndex
            End Get
            Set(ByVal value As Integer)
                _VisibleIndex = value
                _Visible = value >= 0
                View?.LayoutChanged()
            End Set
        End Property

        Public Function GetCaption() As String
            Return If(Caption <> "", Caption, FieldName)
        End Function
    End Class

    Public Class GridColumnCollection
        Inherits ObjectModel.Collection(Of GridColumn)

        Private ReadOnly View As ColumnView

        Friend Sub New(ByVal view As ColumnView)
            Me.View = view
        End Sub

        Protected Overrides Sub InsertItem(ByVal index As Integer, ByVal item As GridColumn)
            item.View = View
            MyBase.InsertItem(index, item)
            View.LayoutChanged()
        End Sub

        Public Sub AddRange(ByVal columns As GridColumn())
            For Each c In columns
                If Not Contains(c) Then Add(c)
            Next
        End Sub

        Default Public Overloads ReadOnly Property Item(ByVal fieldName As String) As GridColumn
            Get
                Return Me.FirstOrDefault(Function(c) String.Equals(c.FieldName, fieldName, StringComparison.OrdinalIgnoreCase))
            End Get
        End Property
    End Class

    Public Class GridColumnSortInfo
        Public ReadOnly Property Column As GridColumn
        Public ReadOnly Property SortOrder As ColumnSortOrder
        Public Sub New(ByVal column As GridColumn, ByVal sortOrder As ColumnSortOrder)
            Me.Column = column
            Me.SortOrder = sortOrder
        End Sub
    End Class

    Public Class GridColumnSortInfoCollection
        Inherits ObjectModel.Collection(Of GridColumnSortInfo)

        Private ReadOnly View As ColumnView

        Friend Sub New(ByVal view As ColumnView)
            Me.View = view
        End Sub

        Public Sub AddRange(ByVal infos As GridColumnSortInfo())
            For Each i In infos
                Add(i)
            Next
        End Sub
        Protected Overrides Sub InsertItem(ByVal index As Integer, ByVal item As GridColumnSortInfo)
            MyBase.InsertItem(index, item)
            View.LayoutChanged()
        End Sub

        Protected Overrides Sub ClearItems()
            MyBase.ClearItems()
            View.LayoutChanged()
        End Sub

        ''' <summary>The sort expression of a DataView.</summary>
        Friend Function SortExpression(ByVal table As DataTable) As String
            Return String.Join(",", Me.Where(Function(s) s.SortOrder <> ColumnSortOrder.None AndAlso s.Column IsNot Nothing AndAlso table.Columns.Contains(s.Column.FieldName)).
                               Select(Function(s) "[" & s.Column.FieldName & "]" & If(s.SortOrder = ColumnSortOrder.Descending, " DESC", "")))
        End Function
    End Class
End Namespace

Namespace DevExpress.XtraGrid.Views.Base

    Public Class FocusedRowChangedEventArgs
        Inherits EventArgs
        Public ReadOnly Property PrevFocusedRowHandle As Integer
        Public ReadOnly Property FocusedRowHandle As Integer
        Public Sub New(ByVal prevFocusedRowHandle As Integer, ByVal focusedRowHandle As Integer)
            Me.PrevFocusedRowHandle = prevFocusedRowHandle
            Me.FocusedRowHandle = focusedRowHandle
        End Sub
    End Class

    Public Delegate Sub FocusedRowChangedEventHandler(ByVal sender As Object, ByVal e As FocusedRowChangedEventArgs)

    Public Class FocusedColumnChangedEventArgs
        Inherits EventArgs
        Public ReadOnly Property PrevFocusedColumn As GridColumn
        Public ReadOnly Property FocusedColumn As GridColumn
        Public Sub New(ByVal prevFocusedColumn As GridColumn, ByVal focusedColumn As GridColumn)
            Me.PrevFocusedColumn = prevFocusedColumn
            Me.FocusedColumn = focusedColumn
        End Sub
    End Class

    Public Delegate Sub FocusedColumnChangedEventHandler(ByVal sender As Object, ByVal e As FocusedColumnChangedEventArgs)

    Public Class BaseView
        Inherits Component
        Implements ISupportInitialize

        Public Property Name As String = ""
        Public Property GridControl As GridControl
        Public Property BorderStyle As XtraEditors.Controls.BorderStyles

        Public Event KeyDown As KeyEventHandler
        Public Event MouseDown As MouseEventHandler
        Public Event DoubleClick As EventHandler
        Public Event Click As EventHandler
        Public Event Layout As EventHandler

        Friend Sub RaiseKeyDown(ByVal e As KeyEventArgs)
            RaiseEvent KeyDown(Me, e)
        End Sub
        Friend Sub RaiseMouseDown(ByVal e As MouseEventArgs)
            RaiseEvent MouseDown(Me, e)
        End Sub
        Friend Sub RaiseDoubleClick()
            RaiseEvent DoubleClick(Me, EventArgs.Empty)
        End Sub
        Friend Sub RaiseClick()
            RaiseEvent Click(Me, EventArgs.Empty)
        End Sub
        Protected Sub RaiseLayout()
            RaiseEvent Layout(Me, EventArgs.Empty)
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub

        Public Sub Focus()
            GridControl?.Focus()
        End Sub
    End Class

    ''' <summary>A view of the grid's rows and columns; row handles are positions in the shown rows.</summary>
    Public Class ColumnView
        Inherits BaseView

        Public Const InvalidRowHandle As Integer = Integer.MinValue + 1

        Private _FocusedColumn As GridColumn
        Private _LastFocusedRow As Integer = InvalidRowHandle

        Public Event FocusedRowChanged As FocusedRowChangedEventHandler
        Public Event FocusedColumnChanged As FocusedColumnChangedEventHandler

        Public Sub New()
            Columns = New GridColumnCollection(Me)
            SortInfo = New GridColumnSortInfoCollection(Me)
        End Sub

        Public ReadOnly Property Columns As GridColumnCollection
        Public ReadOnly Property SortInfo As GridColumnSortInfoCollection
        Public Property GroupPanelText As String = ""
        Public Property NewItemRowText As String = ""

        Friend ReadOnly Property Table As DataGridView
            Get
                Return GridControl?.Table
            End Get
        End Property

        ''' <summary>The rows as the grid binds them (sorted); a row handle is a position in it.</summary>
        Private ReadOnly Property Rows As IList
            Get
                Return TryCast(GridControl?.BoundList, IList)
            End Get
        End Property

        Private ReadOnly SelectedHandles As New SortedSet(Of Integer)
        Private _FocusedHandle As Integer = InvalidRowHandle

        Friend Sub OnSelectionChanged()
            SelectedHandles.Clear()
            For Each r As DataGridViewRow In Table.SelectedRows
                SelectedHandles.Add(r.Index)
            Next
        End Sub

        ''' <summary>The grid shows the view again after a change of its columns or sorting.</summary>
        Friend Sub LayoutChanged()
            If GridControl IsNot Nothing AndAlso GridControl.MainView Is Me Then GridControl.ShowData()
            RaiseLayout()
        End Sub

        Public ReadOnly Property RowCount As Integer
            Get
                Return If(Rows Is Nothing, 0, Rows.Count)
            End Get
        End Property

        ''' <summary>
        ''' DataRowCount is the same as RowCount here because this stub has no group rows. In
        ''' DevExpress, RowCount also counts group rows, while DataRowCount counts only data rows.
        ''' </summary>
        Public ReadOnly Property DataRowCount As Integer
            Get
                Return RowCount
            End Get
        End Property

        Public Function IsDataRow(ByVal rowHandle As Integer) As Boolean
            Return rowHandle >= 0 AndAlso rowHandle < RowCount
        End Function
        Public Function GetDataRow(ByVal rowHandle As Integer) As DataRow
            If Not IsDataRow(rowHandle) Then Return Nothing
            Return TryCast(Rows(rowHandle), DataRowView)?.Row
        End Function
        Public Function GetRowCellValue(ByVal rowHandle As Integer, ByVal fieldName As String) As Object
            Dim row = GetDataRow(rowHandle)
            If row Is Nothing OrElse Not row.Table.Columns.Contains(fieldName) Then Return Nothing
            Return row(fieldName)
        End Function

        Public Function GetRowCellValue(ByVal rowHandle As Integer, ByVal column As GridColumn) As Object
            Return GetRowCellValue(rowHandle, column.FieldName)
        End Function
        Public Property FocusedRowHandle As Integer
            Get
                If Table IsNot Nothing AndAlso Table.CurrentRow IsNot Nothing Then Return Table.CurrentRow.Index
                Return If(IsDataRow(_FocusedHandle), _FocusedHandle, If(RowCount > 0, 0, InvalidRowHandle))
            End Get
            Set(ByVal value As Integer)
                If Not IsDataRow(value) Then Return
                _FocusedHandle = value
                Dim col = If(Table.CurrentCell?.ColumnIndex, FirstVisibleColumnIndex())
                If col >= 0 AndAlso value < Table.Rows.Count Then Table.CurrentCell = Table.Rows(value).Cells(col)
                OnFocusedRowMaybeChanged()
            End Set
        End Property

        Private Function FirstVisibleColumnIndex() As Integer
            For Each c As DataGridViewColumn In Table.Columns
                If c.Visible Then Return c.Index
            Next
            Return -1
        End Function

        ''' <summary>Raises FocusedRowChanged when the grid's current row moved.</summary>
        Friend Sub OnFocusedRowMaybeChanged()
            Dim now = FocusedRowHandle
            If now = _LastFocusedRow Then Return
            Dim prev = _LastFocusedRow
            _LastFocusedRow = now
            DoChangeFocusedRow(prev, now, True)
        End Sub

        Protected Overridable Sub DoChangeFocusedRow(ByVal currentRowHandle As Integer, ByVal newRowHandle As Integer, ByVal raiseUpdateCurrentRow As Boolean)
            RaiseEvent FocusedRowChanged(Me, New FocusedRowChangedEventArgs(currentRowHandle, newRowHandle))
        End Sub

        Public Property FocusedColumn As GridColumn
            Get
                Return _FocusedColumn
            End Get
            Set(ByVal value As GridColumn)
                If value Is _FocusedColumn Then Return
                Dim prev = _FocusedColumn
                _FocusedColumn = value
                RaiseEvent FocusedColumnChanged(Me, New FocusedColumnChangedEventArgs(prev, value))
            End Set
        End Property

        Friend Sub OnCurrentCellChanged()
            If Table?.CurrentCell IsNot Nothing Then
                Dim name = Table.Columns(Table.CurrentCell.ColumnIndex).DataPropertyName
                FocusedColumn = Columns.FirstOrDefault(Function(c) c.FieldName = name)
            End If
            OnFocusedRowMaybeChanged()
        End Sub

        Public ReadOnly Property SelectedRowsCount As Integer
            Get
                Return GetSelectedRows().Length
            End Get
        End Property

        ''' <summary>The selected rows, or the focused row when none is selected.</summary>
        Public Function GetSelectedRows() As Integer()
            Dim picked = SelectedHandles.Where(AddressOf IsDataRow).ToList()
            If picked.Count = 0 AndAlso IsDataRow(FocusedRowHandle) Then picked.Add(FocusedRowHandle)
            Return picked.ToArray()
        End Function

        Public Sub ClearSelection()
            Table?.ClearSelection()
            SelectedHandles.Clear()
        End Sub

        Public Sub SelectRow(ByVal rowHandle As Integer)
            If Not IsDataRow(rowHandle) Then Return
            If rowHandle < Table.Rows.Count Then Table.Rows(rowHandle).Selected = True
            SelectedHandles.Add(rowHandle)
        End Sub

        Public Sub MakeRowVisible(ByVal rowHandle As Integer, Optional ByVal invalidate As Boolean = False)
            If rowHandle >= 0 AndAlso rowHandle < Table.Rows.Count AndAlso Table.Rows(rowHandle).Visible Then Table.FirstDisplayedScrollingRowIndex = rowHandle
        End Sub

        Public Sub DeleteRow(ByVal rowHandle As Integer)
            GetDataRow(rowHandle)?.Delete()
        End Sub

        Public Sub DeleteSelectedRows()
            For Each r In GetSelectedRows().Select(Function(h) GetDataRow(h)).ToList()
                r?.Delete()
            Next
        End Sub

        Public Sub RefreshData()
            GridControl?.ShowData()
        End Sub

        Public Sub RefreshRow(ByVal rowHandle As Integer)
            If rowHandle >= 0 AndAlso rowHandle < Table.Rows.Count Then Table.InvalidateRow(rowHandle)
        End Sub

        ''' <summary>
        ''' This stub only ends the cell edit and always returns True. In DevExpress the result is
        ''' False when the row fails validation and is not posted.
        ''' </summary>
        Public Function UpdateCurrentRow() As Boolean
            Table?.EndEdit()
            Return True
        End Function

        ''' <summary>
        ''' Always True here. In DevExpress, CloseEditor returns False when the editor's value fails
        ''' validation, and the editor stays open.
        ''' </summary>
        Public Function CloseEditor() As Boolean
            Table?.EndEdit()
            Return True
        End Function

        ''' <summary>
        ''' EndEdit commits the edited cell value here, whereas DevExpress's HideEditor closes the
        ''' editor and discards the changes made in it.
        ''' </summary>
        Public Sub HideEditor()
            Table?.EndEdit()
        End Sub

        Public Sub ShowEditor()
            Table?.BeginEdit(True)
        End Sub

        ''' <summary>
        ''' This stub has no master-detail rows, so it always returns Nothing. DevExpress returns
        ''' the opened detail view for that row and relation, and Nothing only when that detail is
        ''' not open.
        ''' </summary>
        Public Function GetDetailView(ByVal rowHandle As Integer, ByVal relationIndex As Integer) As BaseView
            Return Nothing
        End Function

        ''' <summary>Writes the columns' field names, captions, visibility, widths and order.</summary>
        Public Sub SaveLayoutToXml(ByVal xmlFile As String)
            ' Only each column's field, visibility, index and width are saved. DevExpress layouts
            ' also keep sorting, grouping and filter settings in a different XML format, so layout
            ' files do not carry across between the two.
            Dim doc As New Xml.XmlDocument
            Dim root = doc.AppendChild(doc.CreateElement("layout"))
            For Each c In Columns
                Dim e = doc.CreateElement("column")
                e.SetAttribute("field", c.FieldName)
                e.SetAttribute("visible", If(c.Visible, "1", "0"))
                e.SetAttribute("index", c.VisibleIndex.ToString(CultureInfo.InvariantCulture))
                e.SetAttribute("width", c.Width.ToString(CultureInfo.InvariantCulture))
                root.AppendChild(e)
            Next
            doc.Save(xmlFile)
        End Sub

        Public Sub RestoreLayoutFromXml(ByVal xmlFile As String)
            Dim doc As New Xml.XmlDocument
            doc.Load(xmlFile)
            For Each e As Xml.XmlElement In doc.SelectNodes("/layout/column")
                Dim c = Columns(e.GetAttribute("field"))
                If c Is Nothing Then Continue For
                c.Width = Integer.Parse(e.GetAttribute("width"), CultureInfo.InvariantCulture)
                c.VisibleIndex = Integer.Parse(e.GetAttribute("index"), CultureInfo.InvariantCulture)
                c.Visible = e.GetAttribute("visible") = "1"
            Next
        End Sub
    End Class
End Namespace

Namespace DevExpress.XtraGrid.Views.Grid

    Public Enum DrawFocusRectStyle
        None
        CellFocus
        RowFocus
        RowFullFocus
    End Enum

    Public Class GridOptionsView
        Public Property ShowGroupPanel As Boolean = True
        Public Property ShowIndicator As Boolean = True
        Public Property ColumnAutoWidth As Boolean = True
        Public Property EnableAppearanceEvenRow As Boolean
        Public Property EnableAppearanceOddRow As Boolean
        Public Property ShowFooter As Boolean
    End Class

    Public Class GridOptionsBehavior
        Public Property Editable As Boolean = True
        Public Property [ReadOnly] As Boolean
    End Class

    Public Class GridOptionsSelection
        Public Property MultiSelect As Boolean
        Public Property EnableAppearanceFocusedCell As Boolean = True
        Public Property EnableAppearanceHideSelection As Boolean = True
    End Class

    Public Class GridOptionsCustomization
        Public Property AllowFilter As Boolean = True
        Public Property AllowGroup As Boolean = True
        Public Property AllowSort As Boolean = True
    End Class

    Public Class GridViewAppearances
        Public ReadOnly Property FooterPanel As New AppearanceObject
        Public ReadOnly Property Row As New AppearanceObject
    End Class

    Public Class GridView
        Inherits ColumnView

        Public ReadOnly Property OptionsView As New GridOptionsView
        Public ReadOnly Property OptionsBehavior As New GridOptionsBehavior
        Public ReadOnly Property OptionsSelection As New GridOptionsSelection
        Public ReadOnly Property OptionsCustomization As New GridOptionsCustomization
        Public ReadOnly Property Appearance As New GridViewAppearances
        Public Property FocusRectStyle As DrawFocusRectStyle

        Public Sub New()
        End Sub

        Public Sub New(ByVal grid As GridControl)
            GridControl = grid
        End Sub
    End Class
End Namespace

Namespace DevExpress.XtraGrid.Views.BandedGrid

    Public Class BandedGridColumn
        Inherits GridColumn
        Public Property OwnerBand As GridBand
    End Class

    Public Class OptionsBand
        Public Property AllowMove As Boolean = True
        Public Property AllowPress As Boolean = True
        Public Property AllowSize As Boolean = True
    End Class

    Public Class GridBand
        Inherits Component
        Public Property Name As String = ""
        Public Property Caption As String = ""
        Public Property Width As Integer
        Public Property Visible As Boolean = True
        Public ReadOnly Property AppearanceHeader As New AppearanceObject
        Public ReadOnly Property OptionsBand As New OptionsBand
        Public ReadOnly Property Columns As New BandedGridColumnCollection(Me)
    End Class

    Public Class BandedGridColumnCollection
        Inherits ObjectModel.Collection(Of BandedGridColumn)
        Private ReadOnly Band As GridBand
        Friend Sub New(ByVal band As GridBand)
            Me.Band = band
        End Sub
        Protected Overrides Sub InsertItem(ByVal index As Integer, ByVal item As BandedGridColumn)
            item.OwnerBand = Band
            MyBase.InsertItem(index, item)
        End Sub
        Public Sub AddRange(ByVal columns As BandedGridColumn())
            For Each c In columns
                Add(c)
            Next
        End Sub
    End Class

    Public Class GridBandCollection
        Inherits ObjectModel.Collection(Of GridBand)
        Public Sub AddRange(ByVal bands As GridBand())
            For Each b In bands
                Add(b)
            Next
        End Sub
    End Class

    Public Class BandedGridView
        Inherits GridView
        Public ReadOnly Property Bands As New GridBandCollection
        Public Sub New()
        End Sub
        Public Sub New(ByVal grid As GridControl)
            MyBase.New(grid)
        End Sub
    End Class

    Public Class AdvBandedGridView
        Inherits BandedGridView

        Protected Overridable Sub OnLoaded()
        End Sub
    End Class
End Namespace

Namespace DevExpress.XtraGrid

    Public Class ViewCollection
        Inherits List(Of BaseView)
        Public Shadows Sub AddRange(ByVal views As BaseView())
            MyBase.AddRange(views)
        End Sub
    End Class

    Public Class ControlNavigator
        Public Property Name As String = ""
        Public Property Visible As Boolean
        Public Property TextStringFormat As String = ""
    End Class

    ''' <summary>Shows its DataSource in a DataGridView through the visible columns of its MainView.</summary>
    Public Class GridControl
        Inherits UserControl
        Implements ISupportInitialize

        Friend ReadOnly Table As New DataGridView With {
            .Dock = DockStyle.Fill, .AutoGenerateColumns = False, .AllowUserToAddRows = False, .AllowUserToDeleteRows = False,
            .SelectionMode = DataGridViewSelectionMode.FullRowSelect, .RowHeadersWidth = 24, .BackgroundColor = SystemColors.Window}
        Private _DataSource As Object
        Private _MainView As BaseView

        Friend BoundList As Object
        Public ReadOnly Property ViewCollection As New ViewCollection
        Public ReadOnly Property RepositoryItems As New RepositoryItemCollection
        Public ReadOnly Property EmbeddedNavigator As New ControlNavigator
        Public Property DataMember As String = ""

        Public Sub New()
            Controls.Add(Table)
            AddHandler Table.CurrentCellChanged, Sub() TryCast(_MainView, ColumnView)?.OnCurrentCellChanged()
            AddHandler Table.KeyDown, Sub(s, e) _MainView?.RaiseKeyDown(e)
            AddHandler Table.MouseDown, Sub(s, e) _MainView?.RaiseMouseDown(e)
            AddHandler Table.DoubleClick, Sub() _MainView?.RaiseDoubleClick()
            AddHandler Table.Click, Sub() _MainView?.RaiseClick()
            AddHandler Table.DataError, Sub(s, e) e.ThrowException = False
            AddHandler Table.SelectionChanged, Sub() TryCast(_MainView, ColumnView)?.OnSelectionChanged()
            AddHandler Table.CellFormatting, AddressOf FormatPicture
        End Sub

        ''' <summary>A picture column shows an image stored as bytes; anything else in it shows empty.</summary>
        Private Sub FormatPicture(ByVal sender As Object, ByVal e As DataGridViewCellFormattingEventArgs)
            If Not TypeOf Table.Columns(e.ColumnIndex) Is DataGridViewImageColumn Then Return
            If TypeOf e.Value Is Byte() Then
                e.Value = Image.FromStream(New IO.MemoryStream(CType(e.Value, Byte())))
            ElseIf Not TypeOf e.Value Is Image Then
                e.Value = Nothing
            End If
            e.FormattingApplied = True
        End Sub

        Public ReadOnly Property Views As ViewCollection
            Get
                Return ViewCollection
            End Get
        End Property

        Public ReadOnly Property DefaultView As BaseView
            Get
                Return _MainView
            End Get
        End Property

        Public Property MainView As BaseView
            Get
                Return _MainView
            End Get
            Set(ByVal value As BaseView)
                _MainView = value
                If value IsNot Nothing Then value.GridControl = Me
                ShowData()
            End Set
        End Property

        Public Property DataSource As Object
            Get
                Return _DataSource
            End Get
            Set(ByVal value As Object)
                _DataSource = value
                ShowData()
            End Set
        End Property
        Public Sub ForceInitialize()
            ShowData()
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            ShowData()
        End Sub

        ''' <summary>Builds the grid's columns from the view and binds the rows, sorted as the view says.</summary>
        Friend Sub ShowData()
            Dim view = TryCast(_MainView, ColumnView)
            Dim gv = TryCast(_MainView, GridView)
            Table.SuspendLayout()
            Table.DataSource = Nothing
            Table.Columns.Clear()
            If view IsNot Nothing Then
                For Each c In view.Columns.Where(Function(x) x.Visible).OrderBy(Function(x) If(x.VisibleIndex < 0, Integer.MaxValue, x.VisibleIndex)).ToList()
                    Dim col As DataGridViewColumn
                    If TypeOf c.ColumnEdit Is RepositoryItemCheckEdit Then
                        col = New DataGridViewCheckBoxColumn
                    ElseIf TypeOf c.ColumnEdit Is RepositoryItemPictureEdit Then
                        col = New DataGridViewImageColumn With {.DefaultCellStyle = New DataGridViewCellStyle With {.NullValue = Nothing}}
                    Else
                        col = New DataGridViewTextBoxColumn
                    End If
                    col.Name = If(c.Name <> "", c.Name, c.FieldName)
                    col.DataPropertyName = c.FieldName
                    col.HeaderText = c.GetCaption()
                    col.Width = Math.Max(20, c.Width)
                    col.ReadOnly = c.OptionsColumn.ReadOnly OrElse Not c.OptionsColumn.AllowEdit OrElse (gv IsNot Nothing AndAlso Not gv.OptionsBehavior.Editable)
                    If c.DisplayFormat.FormatString <> "" Then col.DefaultCellStyle.Format = FormatInfo.NetFormat(c.DisplayFormat.FormatString)
                    If c.DisplayFormat.FormatType = FormatType.Numeric AndAlso c.DisplayFormat.FormatString = "" Then col.DefaultCellStyle.Format = "N2"
                    If c.DisplayFormat.FormatType = FormatType.DateTime AndAlso c.DisplayFormat.FormatString = "" Then col.DefaultCellStyle.Format = "d"
                    Table.Columns.Add(col)
                Next
                If gv IsNot Nothing Then
                    Table.MultiSelect = gv.OptionsSelection.MultiSelect
                    Table.RowHeadersVisible = gv.OptionsView.ShowIndicator
                    Table.ReadOnly = Not gv.OptionsBehavior.Editable
                End If
            End If
            Dim source = _DataSource
            If TypeOf source Is DataSet AndAlso CType(source, DataSet).Tables.Count > 0 Then
                source = If(DataMember <> "", CType(source, DataSet).Tables(DataMember), CType(source, DataSet).Tables(0))
            End If
            If TypeOf source Is DataTable Then
                Dim dv As New DataView(CType(source, DataTable))
                If view IsNot Nothing Then dv.Sort = view.SortInfo.SortExpression(dv.Table)
                BoundList = dv
            Else
                BoundList = source
            End If
            Table.DataSource = BoundList
            Table.ResumeLayout()
            view?.OnFocusedRowMaybeChanged()
        End Sub

        ''' <summary>The shown rows as text: the column captions, then one line a row, cells separated by the separator.</summary>
        Private Function RowsAsText(ByVal separator As String) As List(Of String())
            Dim lines As New List(Of String())
            Dim cols = Table.Columns.Cast(Of DataGridViewColumn).Where(Function(c) c.Visible).ToList()
            lines.Add(cols.Select(Function(c) c.HeaderText).ToArray())
            For Each r As DataGridViewRow In Table.Rows
                lines.Add(cols.Select(Function(c) Convert.ToString(r.Cells(c.Index).FormattedValue, CultureInfo.CurrentCulture)).ToArray())
            Next
            Return lines
        End Function

        Public Sub ExportToText(ByVal fileName As String)
            IO.File.WriteAllLines(fileName, RowsAsText(vbTab).Select(Function(l) String.Join(vbTab, l)))
        End Sub

        ''' <summary>
        ''' This writes semicolon-separated UTF-8 text, with every cell quoted and inner quotes
        ''' doubled. DevExpress writes an Excel workbook here.
        ''' </summary>
        Public Sub ExportToXls(ByVal fileName As String)
            IO.File.WriteAllLines(fileName, RowsAsText(";").Select(Function(l) String.Join(";", l.Select(Function(c) """" & c.Replace("""", """""") & """"))), Global.System.Text.Encoding.UTF8)
        End Sub

        Public Sub ExportToHtml(ByVal fileName As String)
            IO.File.WriteAllText(fileName, Printing.SimpleDocument.Html(RowsAsText("")), Global.System.Text.Encoding.UTF8)
        End Sub

        ''' <summary>
        ''' The file holds plain HTML. DevExpress writes a MIME web archive (MHT).
        ''' </summary>
        Public Sub ExportToMht(ByVal fileName As String)
            ExportToHtml(fileName)
        End Sub

        Public Sub ExportToRtf(ByVal fileName As String)
            IO.File.WriteAllText(fileName, Printing.SimpleDocument.Rtf(RowsAsText("")), Global.System.Text.Encoding.ASCII)
        End Sub

        Public Sub ExportToPdf(ByVal fileName As String)
            IO.File.WriteAllBytes(fileName, Printing.SimpleDocument.Pdf(RowsAsText("")))
        End Sub

        Public Sub ShowPrintPreview()
            Printing.SimpleDocument.Preview(Text, RowsAsText(""))
        End Sub
    End Class
End Namespace
