' Builds a DevExpress bar menu that lets the user print or export a grid, and adds helpers that
' read the ids of selected rows and update one field in the grid's bound data. Each menu button
' keeps its grid in Tag. A click handler casts Tag back to the grid and passes it to GridExport
' with a format value. GridExport picks a file extension, shows a save dialog and calls the grid's
' matching export method. Every menu item is attached to AppMainForm.BM, so that manager must
' exist before a menu is built. The update helpers go from the grid to its DataTable, or to the
' first table of a DataSet, and then scan its rows.
Imports DevExpress.XtraGrid
Imports DevExpress.XtraBars
Imports DevExpress.XtraGrid.Views.BandedGrid
Imports JalnoRo.Functions

Public Module GridHelpers

  ''' <summary>
  ''' Wraps the items from CreateGridHelperMenu in one submenu captioned "Funkcije tablice".
  ''' BeginGroup is not read here.
  ''' </summary>
  Public Function CreateGridHelperMenuButton(ByVal Grid As GridControl, Optional ByVal BeginGroup As Boolean = True) As BarSubItem
    Dim bs As New BarSubItem
    With bs
      .Caption = "Funkcije tablice"
      .AddItems(CreateGridHelperMenu(Grid))
    End With
    Return bs
  End Function

  Public Function CreateGridHelperMenu(ByVal Grid As GridControl) As BarItem()
    ' Menu grows one slot at a time through ReDim Preserve, with MenuCounter as its last index. It
    ' ends with two top-level items: the print button at index 0 and the Export submenu at index
    ' 1.
    Dim MyButton As BarButtonItem = Nothing, MySubButton As BarSubItem = Nothing, MenuCounter As Integer = -1, Menu() As BarItem = Nothing
    ' zaglavlje za ispis
    MyButton = New BarButtonItem
    With MyButton
      .Manager = AppMainForm.BM
      .Caption = "Ispis"
      ' Tag carries the grid, so the shared click handlers know which grid to act on; each handler
      ' casts Tag back to GridControl.
      .Tag = Grid
      AddHandler .ItemClick, AddressOf GridHelperPrint
      .GroupIndex = 1
    End With
    MenuCounter += 1
    ReDim Preserve Menu(MenuCounter)
    Menu(MenuCounter) = MyButton

    ' export labela
    MySubButton = New BarSubItem
    With MySubButton
      .Manager = AppMainForm.BM
      .Caption = "Export"
    End With
    MenuCounter += 1
    ReDim Preserve Menu(MenuCounter)
    Menu(MenuCounter) = MySubButton


    MyButton = New BarButtonItem
    With MyButton
      .Manager = AppMainForm.BM
      .Caption = "Excel"
      .Tag = Grid
      AddHandler .ItemClick, AddressOf GridHelperExportExcel
      .GroupIndex = 1
    End With
    ' The format buttons are added to the Export submenu, not to Menu, so they are not in the
    ' returned array.
    MySubButton.AddItem(MyButton)

    MyButton = New BarButtonItem
    With MyButton
      .Manager = AppMainForm.BM
      .Caption = "HTML"
      .Tag = Grid
      AddHandler .ItemClick, AddressOf GridHelperExportHTML
      .GroupIndex = 1
    End With
    MySubButton.AddItem(MyButton)

    MyButton = New BarButtonItem
    With MyButton
      .Manager = AppMainForm.BM
      .Caption = "MHT"
      .Tag = Grid
      AddHandler .ItemClick, AddressOf GridHelperExportMHT
      .GroupIndex = 1
    End With
    MySubButton.AddItem(MyButton)

    MyButton = New BarButtonItem
    With MyButton
      .Manager = AppMainForm.BM
      .Caption = "PDF"
      .Tag = Grid
      AddHandler .ItemClick, AddressOf GridHelperExportPDF
      .GroupIndex = 1
    End With
    MySubButton.AddItem(MyButton)


    MyButton = New BarButtonItem
    With MyButton
      .Manager = AppMainForm.BM
      .Caption = "RTF"
      .Tag = Grid
      AddHandler .ItemClick, AddressOf GridHelperExportRTF
      .GroupIndex = 1
    End With
    MySubButton.AddItem(MyButton)

    MyButton = New BarButtonItem
    With MyButton
      .Manager = AppMainForm.BM
      .Caption = "Text"
      .Tag = Grid
      AddHandler .ItemClick, AddressOf GridHelperExportText
      .GroupIndex = 1
    End With
    MySubButton.AddItem(MyButton)

    Return Menu
  End Function

#Region "------------- Grid helper events ---------------"
  Private Sub GridHelperPrint(ByVal sender As Object, ByVal e As ItemClickEventArgs)
    CType(e.Item.Tag, GridControl).ShowPrintPreview()
  End Sub

  Private Sub GridHelperExportExcel(ByVal sender As Object, ByVal e As ItemClickEventArgs)
    GridExport(CType(e.Item.Tag, GridControl), eExportType.XLS)
  End Sub

  Private Sub GridHelperExportHTML(ByVal sender As Object, ByVal e As ItemClickEventArgs)
    GridExport(CType(e.Item.Tag, GridControl), eExportType.HTML)
  End Sub

  Private Sub GridHelperExportMHT(ByVal sender As Object, ByVal e As ItemClickEventArgs)
    GridExport(CType(e.Item.Tag, GridControl), eExportType.MHT)
  End Sub

  Private Sub GridHelperExportPDF(ByVal sender As Object, ByVal e As ItemClickEventArgs)
    GridExport(CType(e.Item.Tag, GridControl), eExportType.PDF)
  End Sub

  Private Sub GridHelperExportRTF(ByVal sender As Object, ByVal e As ItemClickEventArgs)
    GridExport(CType(e.Item.Tag, GridControl), eExportType.RTF)
  End Sub

  Private Sub GridHelperExportText(ByVal sender As Object, ByVal e As ItemClickEventArgs)
    GridExport(CType(e.Item.Tag, GridControl), eExportType.TEXT)
  End Sub

  ''' <summary>
  ''' The two Select Case blocks must stay in step. The first sets the extension and the filter
  ''' label, so PDF gives DefaultExt "pdf" and Filter "PDF|*.pdf". The second calls the matching
  ''' export method. A new format needs a member in eExportType and a case in both blocks.
  ''' </summary>
  Private Sub GridExport(ByVal Grid As GridControl, ByVal ExportType As eExportType)
    Try
      Dim fd As New SaveFileDialog, Ex As String = "", ExName As String = "", FileName As String
      Select Case ExportType
        Case eExportType.XLS
          Ex = "xls"
          ExName = "Excel"
        Case eExportType.HTML
          Ex = "htm"
          ExName = "HTML"
        Case eExportType.PDF
          Ex = "pdf"
          ExName = "PDF"
        Case eExportType.RTF
          Ex = "rtf"
          ExName = "Rich Text Format"
        Case eExportType.TEXT
          Ex = "txt"
          ExName = "Text file"
        Case eExportType.MHT
          Ex = "mht"
          ExName = "MHT"
      End Select
      With fd
        .DefaultExt = Ex
        .Filter = ExName & "|*." & Ex
        .OverwritePrompt = True
      End With
      ' If the user cancels the dialog, no file is written.
      If fd.ShowDialog = Windows.Forms.DialogResult.OK Then
        FileName = fd.FileName
        Select Case ExportType
          Case eExportType.XLS
            Grid.ExportToXls(FileName)
          Case eExportType.HTML
            Grid.ExportToHtml(FileName)
          Case eExportType.PDF
            Grid.ExportToPdf(FileName)
          Case eExportType.RTF
            Grid.ExportToRtf(FileName)
          Case eExportType.TEXT
            Grid.ExportToText(FileName)
          Case eExportType.MHT
            Grid.ExportToMht(FileName)
        End Select
      End If
    Catch exc As Exception
      ' Any exception from the dialog or from the export goes to Message and is not rethrown, so
      ' the clicked menu item never sees the failure.
      Message(exc, "")
    End Try
  End Sub
#End Region

  ''' <summary>
  ''' Returns Nothing when no row is selected. Otherwise it returns FieldName, by default "id", for
  ''' each selected handle that has a DataRow, in the order GetSelectedRows gives. Handles without a
  ''' DataRow are skipped, so if none has one, the result is still Nothing.
  ''' </summary>
  Public Function GetSelectedRowId(ByVal View As BandedGridView, Optional ByVal FieldName As String = "id") As Integer()
    If View.SelectedRowsCount <= 0 Then
      Return Nothing
    End If
    Dim Counter As Integer, Ids() As Integer, Row As DataRow = Nothing
    Counter = 0
    Ids = Nothing
    Dim RowHandle As Integer
    For Each RowHandle In View.GetSelectedRows()
      Row = View.GetDataRow(RowHandle)
      If Row IsNot Nothing Then
        ' The array grows by one for each kept row, so Counter always equals its length. For
        ' example, three selected handles, one without a DataRow, give a two-element array.
        ReDim Preserve Ids(Counter)
        Ids(Counter) = CInt(Row(FieldName))
        Counter += 1
      End If
    Next RowHandle
    Return Ids
  End Function

  ''' <summary>
  ''' Returns silently if the grid or its DataSource is Nothing. A DataTable source is used
  ''' directly; any other source is cast to DataSet and its first table is used.
  ''' </summary>
  Public Sub UpdateGridFieldValue(ByVal Grid As GridControl, ByVal PrimaryFieldName As String, ByVal PrimaryFieldValue As Object, ByVal FieldName As String, ByVal FieldValue As Object)
    If Grid IsNot Nothing Then
      If Grid.DataSource Is Nothing Then
        Return
      End If
      Dim tb As DataTable = Nothing
      If TypeOf Grid.DataSource Is DataTable Then
        tb = CType(Grid.DataSource, DataTable)
      Else
        tb = CType(Grid.DataSource, DataSet).Tables(0)
      End If
      UpdateGridFieldValue(tb, PrimaryFieldName, PrimaryFieldValue, FieldName, FieldValue)
    End If
  End Sub

  ''' <summary>
  ''' Returns silently unless both columns exist. Every non-deleted row whose primary field equals
  ''' PrimaryFieldValue gets FieldValue, so duplicate keys are all updated. Deleted rows are skipped
  ''' because reading their values throws.
  ''' </summary>
  Public Sub UpdateGridFieldValue(ByRef tb As DataTable, ByVal PrimaryFieldName As String, ByVal PrimaryFieldValue As Object, ByVal FieldName As String, ByVal FieldValue As Object)
    Dim row As DataRow
    If tb IsNot Nothing Then
      If tb.Columns(PrimaryFieldName) Is Nothing Then
        Return
      End If
      If tb.Columns(FieldName) Is Nothing Then
        Return
      End If
      For Each row In tb.Rows
        If row.RowState <> DataRowState.Deleted AndAlso row(PrimaryFieldName) = PrimaryFieldValue Then
          row(FieldName) = FieldValue
        End If
      Next row
    End If
  End Sub

  ''' <summary>
  ''' Private, so the export formats can only be chosen from inside this module.
  ''' </summary>
  Private Enum eExportType
    XLS
    HTML
    MHT
    PDF
    RTF
    TEXT
  End Enum

End Module
