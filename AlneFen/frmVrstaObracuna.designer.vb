<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmVrstaObracuna
    Inherits DevExpress.XtraEditors.XtraForm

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
        Me.components = New System.ComponentModel.Container
        Me.Naziv = New DevExpress.XtraEditors.TextEdit
        Me.XSpaceLabel6 = New AlneFen.xSpaceLabel
        Me.StavkaGrid = New DevExpress.XtraGrid.GridControl
        Me.StavkaView = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridView
        Me.GridBand2 = New DevExpress.XtraGrid.Views.BandedGrid.GridBand
        Me.BandedGridColumn11 = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
        Me.BandedGridColumn7 = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
        Me.DatumItemEdit = New DevExpress.XtraEditors.Repository.RepositoryItemDateEdit
        Me.BandedGridColumn1 = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
        Me.BandedGridColumn2 = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
        Me.BandedGridColumn3 = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
        Me.OpisItemEdit = New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
        Me.GlavnicaItemEdit = New DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit
        Me.barDockControlTop = New DevExpress.XtraBars.BarDockControl
        Me.barDockControlBottom = New DevExpress.XtraBars.BarDockControl
        Me.barDockControlLeft = New DevExpress.XtraBars.BarDockControl
        Me.barDockControlRight = New DevExpress.XtraBars.BarDockControl
        Me.StandaloneBarDockControl1 = New DevExpress.XtraBars.StandaloneBarDockControl
        Me.GroupControl1 = New DevExpress.XtraEditors.GroupControl
        Me.pb_izlaz = New DevExpress.XtraEditors.SimpleButton
        Me.pb_save = New DevExpress.XtraEditors.SimpleButton
        Me.BM = New DevExpress.XtraBars.BarManager(Me.components)
        Me.Bar1 = New DevExpress.XtraBars.Bar
        Me.pb_dodaj = New DevExpress.XtraBars.BarButtonItem
        Me.pb_izmjeni = New DevExpress.XtraBars.BarButtonItem
        Me.pb_obrisi = New DevExpress.XtraBars.BarButtonItem
        Me.LockLabel = New DevExpress.XtraEditors.LabelControl
        Me.LockPicture = New DevExpress.XtraEditors.PictureEdit
        CType(Me.Naziv.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StavkaGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StavkaView, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DatumItemEdit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DatumItemEdit.VistaTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.OpisItemEdit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GlavnicaItemEdit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl1.SuspendLayout()
        CType(Me.BM, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LockPicture.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Naziv
        '
        Me.Naziv.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Naziv.EnterMoveNextControl = True
        Me.Naziv.Location = New System.Drawing.Point(82, 33)
        Me.Naziv.Name = "Naziv"
        Me.Naziv.Properties.MaxLength = 200
        Me.Naziv.Size = New System.Drawing.Size(425, 20)
        Me.Naziv.TabIndex = 17
        '
        'XSpaceLabel6
        '
        Me.XSpaceLabel6.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Vertical
        Me.XSpaceLabel6.Location = New System.Drawing.Point(6, 36)
        Me.XSpaceLabel6.Name = "XSpaceLabel6"
        Me.XSpaceLabel6.Size = New System.Drawing.Size(70, 13)
        Me.XSpaceLabel6.TabIndex = 16
        Me.XSpaceLabel6.Text = "Naziv"
        Me.XSpaceLabel6.xFillEmptySpace = True
        '
        'StavkaGrid
        '
        Me.StavkaGrid.Dock = System.Windows.Forms.DockStyle.Top
        '
        '
        '
        Me.StavkaGrid.EmbeddedNavigator.Name = ""
        Me.StavkaGrid.Location = New System.Drawing.Point(10, 123)
        Me.StavkaGrid.MainView = Me.StavkaView
        Me.StavkaGrid.Name = "StavkaGrid"
        Me.StavkaGrid.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.OpisItemEdit, Me.DatumItemEdit, Me.GlavnicaItemEdit})
        Me.StavkaGrid.Size = New System.Drawing.Size(519, 309)
        Me.StavkaGrid.TabIndex = 18
        Me.StavkaGrid.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.StavkaView})
        '
        'StavkaView
        '
        Me.StavkaView.Bands.AddRange(New DevExpress.XtraGrid.Views.BandedGrid.GridBand() {Me.GridBand2})
        Me.StavkaView.Columns.AddRange(New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn() {Me.BandedGridColumn11, Me.BandedGridColumn7, Me.BandedGridColumn1, Me.BandedGridColumn2, Me.BandedGridColumn3})
        Me.StavkaView.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.StavkaView.GridControl = Me.StavkaGrid
        Me.StavkaView.Name = "StavkaView"
        Me.StavkaView.NewItemRowText = "Kliknite ovdje za dodavanje novog reda"
        Me.StavkaView.OptionsBehavior.Editable = False
        Me.StavkaView.OptionsCustomization.AllowFilter = False
        Me.StavkaView.OptionsCustomization.AllowGroup = False
        Me.StavkaView.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.StavkaView.OptionsSelection.EnableAppearanceHideSelection = False
        Me.StavkaView.OptionsView.EnableAppearanceEvenRow = True
        Me.StavkaView.OptionsView.EnableAppearanceOddRow = True
        Me.StavkaView.OptionsView.ShowGroupPanel = False
        Me.StavkaView.OptionsView.ShowIndicator = False
        Me.StavkaView.SortInfo.AddRange(New DevExpress.XtraGrid.Columns.GridColumnSortInfo() {New DevExpress.XtraGrid.Columns.GridColumnSortInfo(Me.BandedGridColumn7, DevExpress.Data.ColumnSortOrder.Ascending)})
        '
        'GridBand2
        '
        Me.GridBand2.AppearanceHeader.Options.UseTextOptions = True
        Me.GridBand2.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridBand2.Caption = "Stope"
        Me.GridBand2.Columns.Add(Me.BandedGridColumn11)
        Me.GridBand2.Columns.Add(Me.BandedGridColumn7)
        Me.GridBand2.Columns.Add(Me.BandedGridColumn1)
        Me.GridBand2.Columns.Add(Me.BandedGridColumn2)
        Me.GridBand2.Columns.Add(Me.BandedGridColumn3)
        Me.GridBand2.Name = "GridBand2"
        Me.GridBand2.Width = 300
        '
        'BandedGridColumn11
        '
        Me.BandedGridColumn11.Caption = "id"
        Me.BandedGridColumn11.FieldName = "id"
        Me.BandedGridColumn11.Name = "BandedGridColumn11"
        Me.BandedGridColumn11.OptionsColumn.AllowEdit = False
        Me.BandedGridColumn11.OptionsColumn.ReadOnly = True
        Me.BandedGridColumn11.OptionsFilter.AllowAutoFilter = False
        Me.BandedGridColumn11.OptionsFilter.AllowFilter = False
        Me.BandedGridColumn11.OptionsFilter.ImmediateUpdateAutoFilter = False
        '
        'BandedGridColumn7
        '
        Me.BandedGridColumn7.Caption = "Datum"
        Me.BandedGridColumn7.ColumnEdit = Me.DatumItemEdit
        Me.BandedGridColumn7.DisplayFormat.FormatString = "d"
        Me.BandedGridColumn7.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.BandedGridColumn7.FieldName = "datum"
        Me.BandedGridColumn7.Name = "BandedGridColumn7"
        Me.BandedGridColumn7.OptionsColumn.AllowEdit = False
        Me.BandedGridColumn7.OptionsColumn.AllowMove = False
        Me.BandedGridColumn7.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.BandedGridColumn7.OptionsColumn.ReadOnly = True
        Me.BandedGridColumn7.OptionsFilter.AllowAutoFilter = False
        Me.BandedGridColumn7.OptionsFilter.AllowFilter = False
        Me.BandedGridColumn7.OptionsFilter.ImmediateUpdateAutoFilter = False
        Me.BandedGridColumn7.Visible = True
        '
        'DatumItemEdit
        '
        Me.DatumItemEdit.AutoHeight = False
        Me.DatumItemEdit.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Delete)})
        Me.DatumItemEdit.Name = "DatumItemEdit"
        Me.DatumItemEdit.NullDate = ""
        Me.DatumItemEdit.VistaTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        '
        'BandedGridColumn1
        '
        Me.BandedGridColumn1.Caption = "Oznaka"
        Me.BandedGridColumn1.FieldName = "oznaka"
        Me.BandedGridColumn1.Name = "BandedGridColumn1"
        Me.BandedGridColumn1.OptionsColumn.AllowEdit = False
        Me.BandedGridColumn1.OptionsColumn.AllowMove = False
        Me.BandedGridColumn1.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.BandedGridColumn1.OptionsColumn.ReadOnly = True
        Me.BandedGridColumn1.OptionsFilter.AllowAutoFilter = False
        Me.BandedGridColumn1.OptionsFilter.AllowFilter = False
        Me.BandedGridColumn1.OptionsFilter.ImmediateUpdateAutoFilter = False
        Me.BandedGridColumn1.Visible = True
        '
        'BandedGridColumn2
        '
        Me.BandedGridColumn2.Caption = "Tip"
        Me.BandedGridColumn2.FieldName = "tip"
        Me.BandedGridColumn2.Name = "BandedGridColumn2"
        Me.BandedGridColumn2.OptionsColumn.AllowEdit = False
        Me.BandedGridColumn2.OptionsColumn.AllowMove = False
        Me.BandedGridColumn2.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.BandedGridColumn2.OptionsColumn.ReadOnly = True
        Me.BandedGridColumn2.OptionsFilter.AllowAutoFilter = False
        Me.BandedGridColumn2.OptionsFilter.AllowFilter = False
        Me.BandedGridColumn2.OptionsFilter.ImmediateUpdateAutoFilter = False
        Me.BandedGridColumn2.Visible = True
        '
        'BandedGridColumn3
        '
        Me.BandedGridColumn3.AppearanceCell.Options.UseTextOptions = True
        Me.BandedGridColumn3.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.BandedGridColumn3.AppearanceHeader.Options.UseTextOptions = True
        Me.BandedGridColumn3.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.BandedGridColumn3.Caption = "Stopa %"
        Me.BandedGridColumn3.DisplayFormat.FormatString = "n4"
        Me.BandedGridColumn3.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.BandedGridColumn3.FieldName = "stopa"
        Me.BandedGridColumn3.Name = "BandedGridColumn3"
        Me.BandedGridColumn3.OptionsColumn.AllowEdit = False
        Me.BandedGridColumn3.OptionsColumn.AllowMove = False
        Me.BandedGridColumn3.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.BandedGridColumn3.OptionsColumn.ReadOnly = True
        Me.BandedGridColumn3.OptionsFilter.AllowAutoFilter = False
        Me.BandedGridColumn3.OptionsFilter.AllowFilter = False
        Me.BandedGridColumn3.OptionsFilter.ImmediateUpdateAutoFilter = False
        Me.BandedGridColumn3.Visible = True
        '
        'OpisItemEdit
        '
        Me.OpisItemEdit.AutoHeight = False
        Me.OpisItemEdit.MaxLength = 250
        Me.OpisItemEdit.Name = "OpisItemEdit"
        '
        'GlavnicaItemEdit
        '
        Me.GlavnicaItemEdit.AutoHeight = False
        Me.GlavnicaItemEdit.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Delete)})
        Me.GlavnicaItemEdit.DisplayFormat.FormatString = "n2"
        Me.GlavnicaItemEdit.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.GlavnicaItemEdit.EditFormat.FormatString = "n2"
        Me.GlavnicaItemEdit.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.GlavnicaItemEdit.Mask.EditMask = "n2"
        Me.GlavnicaItemEdit.Name = "GlavnicaItemEdit"
        '
        'StandaloneBarDockControl1
        '
        Me.StandaloneBarDockControl1.AutoSize = True
        Me.StandaloneBarDockControl1.AutoSizeInLayoutControl = True
        Me.StandaloneBarDockControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.StandaloneBarDockControl1.Location = New System.Drawing.Point(10, 80)
        Me.StandaloneBarDockControl1.Name = "StandaloneBarDockControl1"
        Me.StandaloneBarDockControl1.Size = New System.Drawing.Size(519, 43)
        Me.StandaloneBarDockControl1.Text = "StandaloneBarDockControl1"
        '
        'GroupControl1
        '
        Me.GroupControl1.Controls.Add(Me.Naziv)
        Me.GroupControl1.Controls.Add(Me.XSpaceLabel6)
        Me.GroupControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupControl1.Location = New System.Drawing.Point(10, 10)
        Me.GroupControl1.Name = "GroupControl1"
        Me.GroupControl1.Size = New System.Drawing.Size(519, 70)
        Me.GroupControl1.TabIndex = 0
        Me.GroupControl1.Text = "Vrsta obračuna"
        '
        'pb_izlaz
        '
        Me.pb_izlaz.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pb_izlaz.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pb_izlaz.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.pb_izlaz.Image = My.Resources.Resources.undo
        Me.pb_izlaz.Location = New System.Drawing.Point(427, 444)
        Me.pb_izlaz.Name = "pb_izlaz"
        Me.pb_izlaz.Size = New System.Drawing.Size(103, 35)
        Me.pb_izlaz.TabIndex = 101
        Me.pb_izlaz.Text = "Zatvori"
        '
        'pb_save
        '
        Me.pb_save.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pb_save.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pb_save.Image = My.Resources.Resources.ok
        Me.pb_save.Location = New System.Drawing.Point(318, 444)
        Me.pb_save.Name = "pb_save"
        Me.pb_save.Size = New System.Drawing.Size(103, 35)
        Me.pb_save.TabIndex = 100
        Me.pb_save.Text = "Spremi"
        '
        'BM
        '
        Me.BM.Bars.AddRange(New DevExpress.XtraBars.Bar() {Me.Bar1})
        Me.BM.DockControls.Add(Me.barDockControlTop)
        Me.BM.DockControls.Add(Me.barDockControlBottom)
        Me.BM.DockControls.Add(Me.barDockControlLeft)
        Me.BM.DockControls.Add(Me.barDockControlRight)
        Me.BM.DockControls.Add(Me.StandaloneBarDockControl1)
        Me.BM.Form = Me
        Me.BM.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.pb_dodaj, Me.pb_izmjeni, Me.pb_obrisi})
        Me.BM.MaxItemId = 3
        '
        'Bar1
        '
        Me.Bar1.BarName = "Custom 2"
        Me.Bar1.DockCol = 0
        Me.Bar1.DockRow = 0
        Me.Bar1.DockStyle = DevExpress.XtraBars.BarDockStyle.Standalone
        Me.Bar1.FloatLocation = New System.Drawing.Point(89, 246)
        Me.Bar1.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.pb_dodaj), New DevExpress.XtraBars.LinkPersistInfo(Me.pb_izmjeni), New DevExpress.XtraBars.LinkPersistInfo(Me.pb_obrisi, True)})
        Me.Bar1.OptionsBar.AllowQuickCustomization = False
        Me.Bar1.OptionsBar.DisableClose = True
        Me.Bar1.OptionsBar.DisableCustomization = True
        Me.Bar1.OptionsBar.DrawDragBorder = False
        Me.Bar1.OptionsBar.RotateWhenVertical = False
        Me.Bar1.OptionsBar.UseWholeRow = True
        Me.Bar1.StandaloneBarDockControl = Me.StandaloneBarDockControl1
        Me.Bar1.Text = "Custom 2"
        '
        'pb_dodaj
        '
        Me.pb_dodaj.Caption = "Dodaj stopu"
        Me.pb_dodaj.Glyph = My.Resources.Resources.note_add1
        Me.pb_dodaj.Id = 0
        Me.pb_dodaj.Name = "pb_dodaj"
        Me.pb_dodaj.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph
        '
        'pb_izmjeni
        '
        Me.pb_izmjeni.Caption = "Izmjeni stopu"
        Me.pb_izmjeni.Glyph = My.Resources.Resources.note_edit1
        Me.pb_izmjeni.Id = 1
        Me.pb_izmjeni.Name = "pb_izmjeni"
        Me.pb_izmjeni.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph
        '
        'pb_obrisi
        '
        Me.pb_obrisi.Caption = "Obriši stopu"
        Me.pb_obrisi.Glyph = My.Resources.Resources.note_delete1
        Me.pb_obrisi.Id = 2
        Me.pb_obrisi.Name = "pb_obrisi"
        Me.pb_obrisi.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph
        '
        'LockLabel
        '
        Me.LockLabel.Location = New System.Drawing.Point(51, 461)
        Me.LockLabel.Name = "LockLabel"
        Me.LockLabel.Size = New System.Drawing.Size(104, 13)
        Me.LockLabel.TabIndex = 103
        Me.LockLabel.Text = "Obračun je zaključan."
        Me.LockLabel.Visible = False
        '
        'LockPicture
        '
        Me.LockPicture.EditValue = My.Resources.Resources.lock1
        Me.LockPicture.Location = New System.Drawing.Point(10, 447)
        Me.LockPicture.Name = "LockPicture"
        Me.LockPicture.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.LockPicture.Properties.Appearance.Options.UseBackColor = True
        Me.LockPicture.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.LockPicture.Properties.ReadOnly = True
        Me.LockPicture.Properties.ShowMenu = False
        Me.LockPicture.Size = New System.Drawing.Size(35, 36)
        Me.LockPicture.TabIndex = 104
        Me.LockPicture.Visible = False
        '
        'frmVrstaObracuna
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.pb_izlaz
        Me.ClientSize = New System.Drawing.Size(539, 489)
        Me.ControlBox = False
        Me.Controls.Add(Me.LockPicture)
        Me.Controls.Add(Me.LockLabel)
        Me.Controls.Add(Me.pb_izlaz)
        Me.Controls.Add(Me.pb_save)
        Me.Controls.Add(Me.StavkaGrid)
        Me.Controls.Add(Me.StandaloneBarDockControl1)
        Me.Controls.Add(Me.GroupControl1)
        Me.Controls.Add(Me.barDockControlLeft)
        Me.Controls.Add(Me.barDockControlRight)
        Me.Controls.Add(Me.barDockControlBottom)
        Me.Controls.Add(Me.barDockControlTop)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmVrstaObracuna"
        Me.Padding = New System.Windows.Forms.Padding(10)
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Vrsta obračuna"
        CType(Me.Naziv.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StavkaGrid, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StavkaView, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DatumItemEdit.VistaTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DatumItemEdit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.OpisItemEdit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GlavnicaItemEdit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl1.ResumeLayout(False)
        CType(Me.BM, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LockPicture.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Naziv As DevExpress.XtraEditors.TextEdit
    Friend WithEvents XSpaceLabel6 As AlneFen.xSpaceLabel
    Friend WithEvents StavkaGrid As DevExpress.XtraGrid.GridControl
    Friend WithEvents StavkaView As DevExpress.XtraGrid.Views.BandedGrid.BandedGridView
    Friend WithEvents GridBand2 As DevExpress.XtraGrid.Views.BandedGrid.GridBand
    Friend WithEvents BandedGridColumn11 As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents OpisItemEdit As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents BandedGridColumn7 As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents DatumItemEdit As DevExpress.XtraEditors.Repository.RepositoryItemDateEdit
    Friend WithEvents GlavnicaItemEdit As DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit
    Friend WithEvents BM As DevExpress.XtraBars.BarManager
    Friend WithEvents Bar1 As DevExpress.XtraBars.Bar
    Friend WithEvents pb_dodaj As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents pb_izmjeni As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents pb_obrisi As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents StandaloneBarDockControl1 As DevExpress.XtraBars.StandaloneBarDockControl
    Friend WithEvents barDockControlTop As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlBottom As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlLeft As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlRight As DevExpress.XtraBars.BarDockControl
    Friend WithEvents GroupControl1 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents pb_izlaz As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents pb_save As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents BandedGridColumn1 As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents BandedGridColumn2 As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents BandedGridColumn3 As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents LockPicture As DevExpress.XtraEditors.PictureEdit
    Friend WithEvents LockLabel As DevExpress.XtraEditors.LabelControl
End Class
