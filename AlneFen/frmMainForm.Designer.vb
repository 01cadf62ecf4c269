Partial Public Class frmMainForm
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart2()
        Dim SuperToolTip2 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip
        Dim ToolTipTitleItem4 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem
        Dim ToolTipItem4 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem
        Dim SuperToolTip3 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip
        Dim ToolTipTitleItem5 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem
        Dim ToolTipItem5 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMainForm))
        Dim SuperToolTip6 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip
        Dim ToolTipTitleItem6 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem
        Dim ToolTipItem6 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem
        Dim SuperToolTip7 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip
        Dim ToolTipTitleItem7 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem
        Dim ToolTipItem7 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem
        Dim SuperToolTip8 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip
        Dim ToolTipTitleItem8 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem
        Dim ToolTipItem8 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem
        Me.GlavnicaItemEdit.EditFormat.FormatString = "n2"
        Me.GlavnicaItemEdit.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        CType(Me.GlavnicaItemEdit, DevExpress.XtraEditors.Repository.RepositoryItemTextEdit).Mask.EditMask = "n2"
        Me.GlavnicaItemEdit.Name = "GlavnicaItemEdit"
        Me.BandedGridColumn8.AppearanceCell.Options.UseTextOptions = True
        Me.BandedGridColumn8.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.BandedGridColumn8.AppearanceHeader.Options.UseTextOptions = True
        Me.BandedGridColumn8.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.BandedGridColumn8.Caption = "Potražuje"
        Me.BandedGridColumn8.ColumnEdit = Me.GlavnicaItemEdit
        Me.BandedGridColumn8.FieldName = "potrazuje"
        Me.BandedGridColumn8.Name = "BandedGridColumn8"
        Me.BandedGridColumn8.OptionsColumn.AllowEdit = False
        Me.BandedGridColumn8.OptionsColumn.AllowGroup = DevExpress.Utils.DefaultBoolean.False
        Me.BandedGridColumn8.OptionsColumn.AllowMove = False
        Me.BandedGridColumn8.OptionsColumn.ReadOnly = True
        Me.BandedGridColumn8.OptionsFilter.AllowAutoFilter = False
        Me.BandedGridColumn8.OptionsFilter.AllowFilter = False
        Me.BandedGridColumn8.OptionsFilter.ImmediateUpdateAutoFilter = False
        Me.BandedGridColumn8.Visible = True
        Me.BandedGridColumn38.Caption = "Tip gl."
        Me.BandedGridColumn38.FieldName = "zatvaranje_naziv"
        Me.BandedGridColumn38.Name = "BandedGridColumn38"
        Me.BandedGridColumn38.OptionsColumn.AllowEdit = False
        Me.BandedGridColumn38.OptionsColumn.AllowGroup = DevExpress.Utils.DefaultBoolean.False
        Me.BandedGridColumn38.OptionsColumn.AllowMove = False
        Me.BandedGridColumn38.OptionsColumn.ReadOnly = True
        Me.BandedGridColumn38.OptionsFilter.AllowAutoFilter = False
        Me.BandedGridColumn38.OptionsFilter.AllowFilter = False
        Me.BandedGridColumn38.OptionsFilter.ImmediateUpdateAutoFilter = False
        Me.BandedGridColumn38.Visible = True
        Me.BandedGridColumn38.Width = 60
        'StandaloneBarDockControl2
        '
        Me.StandaloneBarDockControl2.AutoSize = True
        Me.StandaloneBarDockControl2.AutoSizeInLayoutControl = True
        Me.StandaloneBarDockControl2.Dock = System.Windows.Forms.DockStyle.Top
        Me.StandaloneBarDockControl2.Location = New System.Drawing.Point(2, 20)
        Me.StandaloneBarDockControl2.Name = "StandaloneBarDockControl2"
        Me.StandaloneBarDockControl2.Size = New System.Drawing.Size(567, 43)
        Me.ToolTipController1.SetSuperTip(Me.StandaloneBarDockControl2, Nothing)
        Me.StandaloneBarDockControl2.Text = "StandaloneBarDockControl2"
        '
        'PanelControl1
        '
        Me.PanelControl1.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.PanelControl1.Controls.Add(Me.PanelControl6)
        Me.PanelControl1.Controls.Add(Me.PanelControl5)
        Me.PanelControl1.Controls.Add(Me.PanelSimulacija)
        Me.PanelControl1.Controls.Add(Me.PanelControl3)
        Me.PanelControl1.Controls.Add(Me.PanelDuznik)
        Me.PanelControl1.Controls.Add(Me.PanelControl2)
        Me.PanelControl1.Controls.Add(Me.GroupControl3)
        Me.PanelControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelControl1.Location = New System.Drawing.Point(5, 0)
        Me.PanelControl1.Name = "PanelControl1"
        Me.PanelControl1.Padding = New System.Windows.Forms.Padding(0, 5, 5, 5)
        Me.PanelControl1.Size = New System.Drawing.Size(1224, 157)
        Me.ToolTipController1.SetSuperTip(Me.PanelControl1, Nothing)
        Me.PanelControl1.TabIndex = 4
        '
        'PanelControl6
        '
        Me.PanelControl6.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.PanelControl6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelControl6.Location = New System.Drawing.Point(988, 5)
        Me.PanelControl6.Name = "PanelControl6"
        Me.PanelControl6.Size = New System.Drawing.Size(231, 147)
        Me.ToolTipController1.SetSuperTip(Me.PanelControl6, Nothing)
        Me.PanelControl6.TabIndex = 20
        '
        'PanelControl5
        '
        Me.PanelControl5.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.PanelControl5.Dock = System.Windows.Forms.DockStyle.Left
        Me.PanelControl5.Location = New System.Drawing.Point(985, 5)
        Me.PanelControl5.Name = "PanelControl5"
        Me.PanelControl5.Size = New System.Drawing.Size(3, 147)
        Me.ToolTipController1.SetSuperTip(Me.PanelControl5, Nothing)
        Me.PanelControl5.TabIndex = 19
        '
        'PanelSimulacija
        '
        Me.PanelSimulacija.Controls.Add(Me.PictureEdit4)
        Me.PanelSimulacija.Controls.Add(Me.PictureEdit3)
        Me.PanelSimulacija.Controls.Add(Me.pb_zatvaranje)
        Me.PanelSimulacija.Controls.Add(Me.CalcEdit)
        Me.PanelSimulacija.Controls.Add(Me.pb_rekalkuliraj)
        Me.PanelSimulacija.Controls.Add(Me.datum_obracuna_zakljucan)
        Me.PanelSimulacija.Controls.Add(Me.simulacija_ostatak_postotak)
        Me.PanelSimulacija.Controls.Add(Me.simulacija_ostatak)
        Me.PanelSimulacija.Controls.Add(Me.simulacija_uplata)
        Me.PanelSimulacija.Controls.Add(Me.simulacija_dug)
        Me.PanelSimulacija.Controls.Add(Me.simulacija_kamata)
        Me.PanelSimulacija.Controls.Add(Me.simulacija_glavnica)
        Me.PanelSimulacija.Controls.Add(Me.XSpaceLabel14)
        Me.PanelSimulacija.Controls.Add(Me.XSpaceLabel10)
        Me.PanelSimulacija.Controls.Add(Me.XSpaceLabel11)
        Me.PanelSimulacija.Controls.Add(Me.simulacija_datum)
        Me.PanelSimulacija.Controls.Add(Me.XSpaceLabel12)
        Me.PanelSimulacija.Controls.Add(Me.XSpaceLabel15)
        Me.PanelSimulacija.Controls.Add(Me.XSpaceLabel13)
        Me.PanelSimulacija.Dock = System.Windows.Forms.DockStyle.Left
        Me.PanelSimulacija.Location = New System.Drawing.Point(695, 5)
        Me.PanelSimulacija.Name = "PanelSimulacija"
        Me.PanelSimulacija.Size = New System.Drawing.Size(290, 147)
        Me.ToolTipController1.SetSuperTip(Me.PanelSimulacija, Nothing)
        Me.PanelSimulacija.TabIndex = 16
        Me.PanelSimulacija.Text = "Kalkulacija duga"
        '
        'PictureEdit4
        '
        Me.PictureEdit4.EditValue = My.Resources.Resources.Calculator1
        Me.PictureEdit4.Location = New System.Drawing.Point(225, 123)
        Me.PictureEdit4.Name = "PictureEdit4"
        Me.PictureEdit4.Properties.AllowFocused = False
        Me.PictureEdit4.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.PictureEdit4.Properties.Appearance.Options.UseBackColor = True
        Me.PictureEdit4.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.PictureEdit4.Properties.ReadOnly = True
        Me.PictureEdit4.Properties.ShowMenu = False
        Me.PictureEdit4.Size = New System.Drawing.Size(17, 19)
        Me.PictureEdit4.TabIndex = 17
        '
        'PictureEdit3
        '
        Me.PictureEdit3.EditValue = My.Resources.Resources.chart_up1
        Me.PictureEdit3.Location = New System.Drawing.Point(225, 79)
        Me.PictureEdit3.Name = "PictureEdit3"
        Me.PictureEdit3.Properties.AllowFocused = False
        Me.PictureEdit3.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.PictureEdit3.Properties.Appearance.Options.UseBackColor = True
        Me.PictureEdit3.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.PictureEdit3.Properties.ReadOnly = True
        Me.PictureEdit3.Properties.ShowMenu = False
        Me.PictureEdit3.Size = New System.Drawing.Size(17, 19)
        Me.PictureEdit3.TabIndex = 17
        '
        'pb_zatvaranje
        '
        Me.pb_zatvaranje.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pb_zatvaranje.Location = New System.Drawing.Point(246, 78)
        Me.pb_zatvaranje.Name = "pb_zatvaranje"
        Me.pb_zatvaranje.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.pb_zatvaranje.Properties.PopupControl = Me.ZatvaranjeContainer
        Me.pb_zatvaranje.Properties.PopupSizeable = False
        Me.pb_zatvaranje.Properties.ShowPopupCloseButton = False
        Me.pb_zatvaranje.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.pb_zatvaranje.Size = New System.Drawing.Size(29, 20)
        ToolTipTitleItem4.Appearance.Image = My.Resources.Resources.chart_up
        ToolTipTitleItem4.Appearance.Options.UseImage = True
        ToolTipTitleItem4.Image = My.Resources.Resources.chart_up
        ToolTipTitleItem4.Text = "Redosljed zatvaranja"
        ToolTipItem4.LeftIndent = 6
        ToolTipItem4.Text = "Ovom opcijom možete utjecati na redosljed zatvaranja glavnica prema tipu glavnice" & _
            "."
        SuperToolTip2.Items.Add(ToolTipTitleItem4)
        SuperToolTip2.Items.Add(ToolTipItem4)
        Me.pb_zatvaranje.SuperTip = SuperToolTip2
        Me.pb_zatvaranje.TabIndex = 16
        '
        'ZatvaranjeContainer
        '
        Me.ZatvaranjeContainer.Controls.Add(Me.LabelControl2)
        Me.ZatvaranjeContainer.Controls.Add(Me.pb_zatvaranje_default)
        Me.ZatvaranjeContainer.Controls.Add(Me.pb_zatvaranje_down)
        Me.ZatvaranjeContainer.Controls.Add(Me.pb_zatvaranje_up)
        Me.ZatvaranjeContainer.Controls.Add(Me.ZatvaranjeGrid)
        Me.ZatvaranjeContainer.Controls.Add(Me.PictureEdit2)
        Me.ZatvaranjeContainer.Location = New System.Drawing.Point(451, 12)
        Me.ZatvaranjeContainer.Name = "ZatvaranjeContainer"
        Me.ZatvaranjeContainer.Size = New System.Drawing.Size(351, 358)
        Me.ToolTipController1.SetSuperTip(Me.ZatvaranjeContainer, Nothing)
        Me.ZatvaranjeContainer.TabIndex = 3
        '
        'LabelControl2
        '
        Me.LabelControl2.Appearance.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.LabelControl2.Appearance.Options.UseFont = True
        Me.LabelControl2.Location = New System.Drawing.Point(98, 7)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Size = New System.Drawing.Size(138, 16)
        Me.LabelControl2.TabIndex = 139
        Me.LabelControl2.Text = "Redosljed zatvaranja"
        '
        'pb_zatvaranje_default
        '
        Me.pb_zatvaranje_default.AllowFocus = False
        Me.pb_zatvaranje_default.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pb_zatvaranje_default.Image = My.Resources.Resources.Refresh
        Me.pb_zatvaranje_default.Location = New System.Drawing.Point(223, 29)
        Me.pb_zatvaranje_default.Name = "pb_zatvaranje_default"
        Me.pb_zatvaranje_default.Size = New System.Drawing.Size(120, 20)
        ToolTipTitleItem5.Text = "Početni redosljed"
        ToolTipItem5.LeftIndent = 6
        ToolTipItem5.Text = "Kliknite ovdje ako želite učitati redosljed zatvaranja definiran na razini progra" & _
            "ma (konfiguracija programa)."
        SuperToolTip3.Items.Add(ToolTipTitleItem5)
        SuperToolTip3.Items.Add(ToolTipItem5)
        Me.pb_zatvaranje_default.SuperTip = SuperToolTip3
        Me.pb_zatvaranje_default.TabIndex = 138
        Me.pb_zatvaranje_default.Text = "Početni redosljed"
        '
        'pb_zatvaranje_down
        '
        Me.pb_zatvaranje_down.AllowFocus = False
        Me.pb_zatvaranje_down.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pb_zatvaranje_down.Image = My.Resources.Resources.arrow_down
        Me.pb_zatvaranje_down.Location = New System.Drawing.Point(223, 55)
        Me.pb_zatvaranje_down.Name = "pb_zatvaranje_down"
        Me.pb_zatvaranje_down.Size = New System.Drawing.Size(120, 36)
        Me.pb_zatvaranje_down.TabIndex = 137
        Me.pb_zatvaranje_down.Text = "Pomakni dolje"
        '
        'pb_zatvaranje_up
        '
        Me.pb_zatvaranje_up.AllowFocus = False
        Me.pb_zatvaranje_up.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pb_zatvaranje_up.Image = My.Resources.Resources.arrow_up
        Me.pb_zatvaranje_up.Location = New System.Drawing.Point(98, 55)
        Me.pb_zatvaranje_up.Name = "pb_zatvaranje_up"
        Me.pb_zatvaranje_up.Size = New System.Drawing.Size(120, 36)
        Me.pb_zatvaranje_up.TabIndex = 137
        Me.pb_zatvaranje_up.Text = "Pomakni gore"
        '
        'ZatvaranjeGrid
        '
        Me.ZatvaranjeGrid.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ZatvaranjeGrid.EmbeddedNavigator.Name = ""
        Me.ZatvaranjeGrid.Location = New System.Drawing.Point(0, 102)
        Me.ZatvaranjeGrid.MainView = Me.ZatvaranjeView
        Me.ZatvaranjeGrid.Name = "ZatvaranjeGrid"
        Me.ZatvaranjeGrid.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.AktivnoCheckedEdit})
        Me.ZatvaranjeGrid.Size = New System.Drawing.Size(351, 256)
        Me.ZatvaranjeGrid.TabIndex = 136
        Me.ZatvaranjeGrid.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.ZatvaranjeView})
        '
        'ZatvaranjeView
        '
        Me.ZatvaranjeView.Bands.AddRange(New DevExpress.XtraGrid.Views.BandedGrid.GridBand() {Me.GridBand7})
        Me.ZatvaranjeView.Columns.AddRange(New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn() {Me.BandedGridColumn40, Me.BandedGridColumn37, Me.BandedGridColumn39})
        Me.ZatvaranjeView.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.ZatvaranjeView.GridControl = Me.ZatvaranjeGrid
        Me.ZatvaranjeView.GroupPanelText = "Povucite kolonu ovdje da bi grupirali po toj koloni"
        Me.ZatvaranjeView.Name = "ZatvaranjeView"
        Me.ZatvaranjeView.OptionsBehavior.Editable = False
        Me.ZatvaranjeView.OptionsCustomization.AllowFilter = False
        Me.ZatvaranjeView.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.ZatvaranjeView.OptionsSelection.EnableAppearanceHideSelection = False
        Me.ZatvaranjeView.OptionsView.EnableAppearanceEvenRow = True
        Me.ZatvaranjeView.OptionsView.EnableAppearanceOddRow = True
        Me.ZatvaranjeView.OptionsView.ShowGroupPanel = False
        Me.ZatvaranjeView.OptionsView.ShowIndicator = False
        Me.ZatvaranjeView.SortInfo.AddRange(New DevExpress.XtraGrid.Columns.GridColumnSortInfo() {New DevExpress.XtraGrid.Columns.GridColumnSortInfo(Me.BandedGridColumn39, DevExpress.Data.ColumnSortOrder.Ascending)})
        '
        'GridBand7
        '
        Me.GridBand7.AppearanceHeader.Options.UseTextOptions = True
        Me.GridBand7.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridBand7.Caption = "Redosljed zatvaranja"
        Me.GridBand7.Columns.Add(Me.BandedGridColumn37)
        Me.GridBand7.Columns.Add(Me.BandedGridColumn39)
        Me.GridBand7.Name = "GridBand7"
        Me.GridBand7.OptionsBand.AllowMove = False
        Me.GridBand7.OptionsBand.AllowPress = False
        Me.GridBand7.OptionsBand.AllowSize = False
        Me.GridBand7.Width = 454
        '
        'BandedGridColumn37
        '
        Me.BandedGridColumn37.Caption = "Naziv"
        Me.BandedGridColumn37.FieldName = "naziv"
        Me.BandedGridColumn37.Name = "BandedGridColumn37"
        Me.BandedGridColumn37.OptionsColumn.AllowEdit = False
        Me.BandedGridColumn37.OptionsColumn.AllowMove = False
        Me.BandedGridColumn37.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.False
        Me.BandedGridColumn37.OptionsColumn.ReadOnly = True
        Me.BandedGridColumn37.OptionsColumn.ShowInCustomizationForm = False
        Me.BandedGridColumn37.OptionsFilter.AllowAutoFilter = False
        Me.BandedGridColumn37.OptionsFilter.AllowFilter = False
        Me.BandedGridColumn37.OptionsFilter.ImmediateUpdateAutoFilter = False
        Me.BandedGridColumn37.Visible = True
        Me.BandedGridColumn37.Width = 379
        '
        'BandedGridColumn39
        '
        Me.BandedGridColumn39.AppearanceCell.Options.UseTextOptions = True
        Me.BandedGridColumn39.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.BandedGridColumn39.AppearanceHeader.Options.UseTextOptions = True
        Me.BandedGridColumn39.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.BandedGridColumn39.Caption = "Pozicija"
        Me.BandedGridColumn39.FieldName = "poz"
        Me.BandedGridColumn39.Name = "BandedGridColumn39"
        Me.BandedGridColumn39.OptionsColumn.AllowEdit = False
        Me.BandedGridColumn39.OptionsColumn.AllowMove = False
        Me.BandedGridColumn39.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.False
        Me.BandedGridColumn39.OptionsColumn.ReadOnly = True
        Me.BandedGridColumn39.OptionsColumn.ShowInCustomizationForm = False
        Me.BandedGridColumn39.OptionsFilter.AllowAutoFilter = False
        Me.BandedGridColumn39.OptionsFilter.AllowFilter = False
        Me.BandedGridColumn39.OptionsFilter.ImmediateUpdateAutoFilter = False
        Me.BandedGridColumn39.Visible = True
        '
        'BandedGridColumn40
        '
        Me.BandedGridColumn40.Caption = "id"
        Me.BandedGridColumn40.FieldName = "id"
        Me.BandedGridColumn40.Name = "BandedGridColumn40"
        Me.BandedGridColumn40.OptionsColumn.AllowEdit = False
        Me.BandedGridColumn40.OptionsColumn.AllowMove = False
        Me.BandedGridColumn40.OptionsColumn.ReadOnly = True
        Me.BandedGridColumn40.OptionsColumn.ShowInCustomizationForm = False
        Me.BandedGridColumn40.OptionsFilter.AllowAutoFilter = False
        Me.BandedGridColumn40.OptionsFilter.AllowFilter = False
        Me.BandedGridColumn40.OptionsFilter.ImmediateUpdateAutoFilter = False
        '
        'AktivnoCheckedEdit
        '
        Me.AktivnoCheckedEdit.AutoHeight = False
        Me.AktivnoCheckedEdit.Name = "AktivnoCheckedEdit"
        '
        'PictureEdit2
        '
        Me.PictureEdit2.EditValue = CType(resources.GetObject("PictureEdit2.EditValue"), Object)
        Me.PictureEdit2.Location = New System.Drawing.Point(3, 6)
        Me.PictureEdit2.Name = "PictureEdit2"
        Me.PictureEdit2.Properties.AllowFocused = False
        Me.PictureEdit2.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.PictureEdit2.Properties.Appearance.Options.UseBackColor = True
        Me.PictureEdit2.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.PictureEdit2.Properties.NullText = " "
        Me.PictureEdit2.Properties.ReadOnly = True
        Me.PictureEdit2.Properties.ShowMenu = False
        Me.PictureEdit2.Size = New System.Drawing.Size(102, 97)
        Me.PictureEdit2.TabIndex = 135
        '
        'CalcEdit
        '
        Me.CalcEdit.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CalcEdit.Location = New System.Drawing.Point(246, 122)
        Me.CalcEdit.Name = "CalcEdit"
        Me.CalcEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.CalcEdit.Properties.PopupControl = Me.CalcContainer
        Me.CalcEdit.Properties.PopupSizeable = False
        Me.CalcEdit.Properties.ShowPopupCloseButton = False
        Me.CalcEdit.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.CalcEdit.Size = New System.Drawing.Size(29, 20)
        ToolTipTitleItem6.Appearance.Image = My.Resources.Resources.Calculator
        ToolTipTitleItem6.Appearance.Options.UseImage = True
        ToolTipTitleItem6.Image = My.Resources.Resources.Calculator
        ToolTipTitleItem6.Text = "Kalkulator rata"
        ToolTipItem6.LeftIndent = 6
        ToolTipItem6.Text = "Ovom opcijom možete izračunati broj rata ili visinu pojedine rate."
        SuperToolTip6.Items.Add(ToolTipTitleItem6)
        SuperToolTip6.Items.Add(ToolTipItem6)
        Me.CalcEdit.SuperTip = SuperToolTip6
        Me.CalcEdit.TabIndex = 16
        '
        'CalcContainer
        '
        Me.CalcContainer.Controls.Add(Me.pb_calc_kalkuliraj)
        Me.CalcContainer.Controls.Add(Me.CalcIznosRate)
        Me.CalcContainer.Controls.Add(Me.CalcBrojRata)
        Me.CalcContainer.Controls.Add(Me.CalcLblIznosRate)
        Me.CalcContainer.Controls.Add(Me.CalcLblBrojRata)
        Me.CalcContainer.Controls.Add(Me.chk_calc_broj)
        Me.CalcContainer.Controls.Add(Me.chk_calc_iznos)
        Me.CalcContainer.Controls.Add(Me.PictureEdit1)
        Me.CalcContainer.Controls.Add(Me.CalcGrid)
        Me.CalcContainer.Controls.Add(Me.PanelControl8)
        Me.CalcContainer.Location = New System.Drawing.Point(9, 12)
        Me.CalcContainer.Name = "CalcContainer"
        Me.CalcContainer.Size = New System.Drawing.Size(389, 402)
        Me.ToolTipController1.SetSuperTip(Me.CalcContainer, Nothing)
        Me.CalcContainer.TabIndex = 1
        '
        'pb_calc_kalkuliraj
        '
        Me.pb_calc_kalkuliraj.AllowFocus = False
        Me.pb_calc_kalkuliraj.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pb_calc_kalkuliraj.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pb_calc_kalkuliraj.Image = My.Resources.Resources.ok1
        Me.pb_calc_kalkuliraj.Location = New System.Drawing.Point(277, 80)
        Me.pb_calc_kalkuliraj.Name = "pb_calc_kalkuliraj"
        Me.pb_calc_kalkuliraj.Size = New System.Drawing.Size(98, 23)
        Me.pb_calc_kalkuliraj.TabIndex = 139
        Me.pb_calc_kalkuliraj.Text = "Izračunaj"
        '
        'CalcIznosRate
        '
        Me.CalcIznosRate.EnterMoveNextControl = True
        Me.CalcIznosRate.Location = New System.Drawing.Point(277, 58)
        Me.CalcIznosRate.Name = "CalcIznosRate"
        Me.CalcIznosRate.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo, "", -1, True, False, False, DevExpress.XtraEditors.ImageLocation.MiddleCenter, Nothing)})
        Me.CalcIznosRate.Properties.DisplayFormat.FormatString = "n2"
        Me.CalcIznosRate.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.CalcIznosRate.Properties.EditFormat.FormatString = "n2"
        Me.CalcIznosRate.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        CType(Me.CalcIznosRate.Properties, DevExpress.XtraEditors.Repository.RepositoryItemTextEdit).Mask.EditMask = "n2"
        Me.CalcIznosRate.Properties.ShowDropDown = DevExpress.XtraEditors.Controls.ShowDropDown.Never
        Me.CalcIznosRate.Size = New System.Drawing.Size(98, 20)
        ToolTipTitleItem7.Text = "Iznos računa"
        ToolTipItem7.LeftIndent = 6
        ToolTipItem7.Text = "Upišite iznos računa ili troška." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Ovo j" & _
            "e vrijednost na koju se obračunava kamata od unešenog datuma kamate do određeno" & _
            "g datuma u kalkulaciji dugovanja."
        SuperToolTip7.Items.Add(ToolTipTitleItem7)
        SuperToolTip7.Items.Add(ToolTipItem7)
        Me.CalcIznosRate.SuperTip = SuperToolTip7
        Me.CalcIznosRate.TabIndex = 137
        Me.CalcIznosRate.Visible = False
        '
        'CalcBrojRata
        '
        Me.CalcBrojRata.EnterMoveNextControl = True
        Me.CalcBrojRata.Location = New System.Drawing.Point(277, 32)
        Me.CalcBrojRata.Name = "CalcBrojRata"
        Me.CalcBrojRata.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo, "", -1, True, False, False, DevExpress.XtraEditors.ImageLocation.MiddleCenter, Nothing)})
        Me.CalcBrojRata.Properties.DisplayFormat.FormatString = "d0"
        Me.CalcBrojRata.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.CalcBrojRata.Properties.EditFormat.FormatString = "d0"
        Me.CalcBrojRata.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        CType(Me.CalcBrojRata.Properties, DevExpress.XtraEditors.Repository.RepositoryItemTextEdit).Mask.EditMask = "d0"
        Me.CalcBrojRata.Properties.Precision = 0
        Me.CalcBrojRata.Properties.ShowDropDown = DevExpress.XtraEditors.Controls.ShowDropDown.Never
        Me.CalcBrojRata.Size = New System.Drawing.Size(98, 20)
        ToolTipTitleItem8.Text = "Iznos računa"
        ToolTipItem8.LeftIndent = 6
        ToolTipItem8.Text = "Upišite iznos računa ili troška." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Ovo j" & _
            "e vrijednost na koju se obračunava kamata od unešenog datuma kamate do određeno" & _
            "g datuma u kalkulaciji dugovanja."
        SuperToolTip8.Items.Add(ToolTipTitleItem8)
        SuperToolTip8.Items.Add(ToolTipItem8)
        Me.CalcBrojRata.SuperTip = SuperToolTip8
        Me.CalcBrojRata.TabIndex = 137
        Me.CalcBrojRata.Visible = False
        '
        'CalcLblIznosRate
        '
        Me.CalcLblIznosRate.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Vertical
        Me.CalcLblIznosRate.Location = New System.Drawing.Point(115, 61)
        Me.CalcLblIznosRate.Name = "CalcLblIznosRate"
        Me.CalcLblIznosRate.Size = New System.Drawing.Size(156, 13)
        Me.CalcLblIznosRate.TabIndex = 138
        Me.CalcLblIznosRate.Text = "Iznos rate"
        Me.CalcLblIznosRate.Visible = False
        Me.CalcLblIznosRate.xFillEmptySpace = True
        '
        'CalcLblBrojRata
        '
        Me.CalcLblBrojRata.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Vertical
        Me.CalcLblBrojRata.Location = New System.Drawing.Point(114, 35)
        Me.CalcLblBrojRata.Name = "CalcLblBrojRata"
        Me.CalcLblBrojRata.Size = New System.Drawing.Size(157, 13)
        Me.CalcLblBrojRata.TabIndex = 138
        Me.CalcLblBrojRata.Text = "Broj rata"
        Me.CalcLblBrojRata.Visible = False
        Me.CalcLblBrojRata.xFillEmptySpace = True
        '
        'chk_calc_broj
        '
        Me.chk_calc_broj.AllowFocus = False
        Me.chk_calc_broj.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chk_calc_broj.Cursor = System.Windows.Forms.Cursors.Hand
        Me.chk_calc_broj.GroupIndex = 1
        Me.chk_calc_broj.Location = New System.Drawing.Point(248, 6)
        Me.chk_calc_broj.Name = "chk_calc_broj"
        Me.chk_calc_broj.Size = New System.Drawing.Size(127, 23)
        Me.chk_calc_broj.TabIndex = 136
        Me.chk_calc_broj.TabStop = False
        Me.chk_calc_broj.Text = "Izračunaj broj rata"
        '
        'chk_calc_iznos
        '
        Me.chk_calc_iznos.AllowFocus = False
        Me.chk_calc_iznos.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chk_calc_iznos.Checked = True
        Me.chk_calc_iznos.Cursor = System.Windows.Forms.Cursors.Hand
        Me.chk_calc_iznos.GroupIndex = 1
        Me.chk_calc_iznos.Location = New System.Drawing.Point(115, 6)
        Me.chk_calc_iznos.Name = "chk_calc_iznos"
        Me.chk_calc_iznos.Size = New System.Drawing.Size(127, 23)
        Me.chk_calc_iznos.TabIndex = 136
        Me.chk_calc_iznos.Text = "Izračunaj iznos rate"
        '
        'PictureEdit1
        '
        Me.PictureEdit1.EditValue = CType(resources.GetObject("PictureEdit1.EditValue"), Object)
        Me.PictureEdit1.Location = New System.Drawing.Point(6, 6)
        Me.PictureEdit1.Name = "PictureEdit1"
        Me.PictureEdit1.Properties.AllowFocused = False
        Me.PictureEdit1.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.PictureEdit1.Properties.Appearance.Options.UseBackColor = True
        Me.PictureEdit1.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.PictureEdit1.Properties.NullText = " "
        Me.PictureEdit1.Properties.ReadOnly = True
        Me.PictureEdit1.Properties.ShowMenu = False
        Me.PictureEdit1.Size = New System.Drawing.Size(102, 97)
        Me.PictureEdit1.TabIndex = 135
        '
        'CalcGrid
        '
        Me.CalcGrid.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.CalcGrid.EmbeddedNavigator.Name = ""
        Me.CalcGrid.EmbeddedNavigator.TextStringFormat = "Stavka {0} od {1}"
        Me.CalcGrid.Location = New System.Drawing.Point(0, 104)
        Me.CalcGrid.MainView = Me.CalcView
        Me.CalcGrid.Name = "CalcGrid"
        Me.CalcGrid.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepositoryItemPictureEdit8})
        Me.CalcGrid.Size = New System.Drawing.Size(389, 269)
        Me.CalcGrid.TabIndex = 134
        Me.CalcGrid.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.CalcView, Me.GridView8})
        '
        'CalcView
        '
        Me.CalcView.Appearance.FooterPanel.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.CalcView.Appearance.FooterPanel.Options.UseFont = True
        Me.CalcView.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumn98, Me.GridColumn96, Me.GridColumn94})
        Me.CalcView.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.CalcView.GridControl = Me.CalcGrid
        Me.CalcView.GroupPanelText = "Povucite kolonu ovdje da grupirate po toj koloni"
        Me.CalcView.Name = "CalcView"
        Me.CalcView.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.CalcView.OptionsSelection.MultiSelect = True
        Me.CalcView.OptionsView.ColumnAutoWidth = False
        Me.CalcView.OptionsView.EnableAppearanceEvenRow = True
        Me.CalcView.OptionsView.EnableAppearanceOddRow = True
        Me.CalcView.OptionsView.ShowGroupPanel = False
        Me.CalcView.OptionsView.ShowIndicator = False
        Me.CalcView.SortInfo.AddRange(New DevExpress.XtraGrid.Columns.GridColumnSortInfo() {New DevExpress.XtraGrid.Columns.GridColumnSortInfo(Me.GridColumn98, DevExpress.Data.ColumnSortOrder.Ascending)})
        '
        'GridColumn98
        '
        Me.GridColumn98.Caption = "Rata"
        Me.GridColumn98.FieldName = "rata"
        Me.GridColumn98.Name = "GridColumn98"
        Me.GridColumn98.OptionsColumn.AllowEdit = False
        Me.GridColumn98.OptionsColumn.AllowMove = False
        Me.GridColumn98.OptionsColumn.AllowSize = False
        Me.GridColumn98.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.False
        Me.GridColumn98.OptionsColumn.ReadOnly = True
        Me.GridColumn98.OptionsColumn.ShowInCustomizationForm = False
        Me.GridColumn98.OptionsFilter.AllowAutoFilter = False
        Me.GridColumn98.OptionsFilter.AllowFilter = False
        Me.GridColumn98.Visible = True
        Me.GridColumn98.VisibleIndex = 0
        Me.GridColumn98.Width = 80
        '
        'GridColumn96
        '
        Me.GridColumn96.Caption = "Datum"
        Me.GridColumn96.DisplayFormat.FormatString = "dd.MM.yyyy"
        Me.GridColumn96.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.GridColumn96.FieldName = "datum"
        Me.GridColumn96.Name = "GridColumn96"
        Me.GridColumn96.OptionsColumn.AllowEdit = False
        Me.GridColumn96.OptionsColumn.AllowMove = False
        Me.GridColumn96.OptionsColumn.AllowSize = False
        Me.GridColumn96.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.False
        Me.GridColumn96.OptionsColumn.ReadOnly = True
        Me.GridColumn96.OptionsColumn.ShowInCustomizationForm = False
        Me.GridColumn96.OptionsFilter.AllowAutoFilter = False
        Me.GridColumn96.OptionsFilter.AllowFilter = False
        Me.GridColumn96.Visible = True
        Me.GridColumn96.VisibleIndex = 1
        Me.GridColumn96.Width = 100
        '
        'GridColumn94
        '
        Me.GridColumn94.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn94.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.GridColumn94.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn94.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.GridColumn94.Caption = "Iznos"
        Me.GridColumn94.DisplayFormat.FormatString = "n2"
        Me.GridColumn94.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.GridColumn94.FieldName = "iznos"
        Me.GridColumn94.Name = "GridColumn94"
        Me.GridColumn94.OptionsColumn.AllowEdit = False
        Me.GridColumn94.OptionsColumn.AllowMove = False
        Me.GridColumn94.OptionsColumn.AllowSize = False
        Me.GridColumn94.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.False
        Me.GridColumn94.OptionsColumn.ReadOnly = True
        Me.GridColumn94.OptionsColumn.ShowInCustomizationForm = False
        Me.GridColumn94.OptionsFilter.AllowAutoFilter = False
        Me.GridColumn94.OptionsFilter.AllowFilter = False
        Me.GridColumn94.OptionsFilter.ImmediateUpdateAutoFilter = False
        Me.GridColumn94.Visible = True
        Me.GridColumn94.VisibleIndex = 2
        Me.GridColumn94.Width = 138
        '
        'RepositoryItemPictureEdit8
        '
        Me.RepositoryItemPictureEdit8.Name = "RepositoryItemPictureEdit8"
        Me.RepositoryItemPictureEdit8.NullText = " "
        Me.RepositoryItemPictureEdit8.PictureStoreMode = DevExpress.XtraEditors.Controls.PictureStoreMode.ByteArray
        Me.RepositoryItemPictureEdit8.ReadOnly = True
        '
        'GridView8
        '
        Me.GridView8.GridControl = Me.CalcGrid
        Me.GridView8.Name = "GridView8"
        '
        'PanelControl8
        '
        Me.PanelControl8.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.PanelControl8.Controls.Add(Me.CalcLblUkupno)
        Me.PanelControl8.Controls.Add(Me.CalcLblUkupnoTitle)
        Me.PanelControl8.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.PanelControl8.Location = New System.Drawing.Point(0, 373)
        Me.PanelControl8.Name = "PanelControl8"
        Me.PanelControl8.Size = New System.Drawing.Size(389, 29)
        Me.ToolTipController1.SetSuperTip(Me.PanelControl8, Nothing)
        Me.PanelControl8.TabIndex = 140
        '
        'CalcLblUkupno
        '
        Me.CalcLblUkupno.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.CalcLblUkupno.Appearance.Options.UseFont = True
        Me.CalcLblUkupno.Appearance.Options.UseTextOptions = True
        Me.CalcLblUkupno.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.CalcLblUkupno.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Vertical
        Me.CalcLblUkupno.Location = New System.Drawing.Point(265, 6)
        Me.CalcLblUkupno.Name = "CalcLblUkupno"
        Me.CalcLblUkupno.Size = New System.Drawing.Size(110, 13)
        Me.CalcLblUkupno.TabIndex = 139
        Me.CalcLblUkupno.Text = "-"
        '
        'CalcLblUkupnoTitle
        '
        Me.CalcLblUkupnoTitle.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Vertical
        Me.CalcLblUkupnoTitle.Location = New System.Drawing.Point(6, 6)
        Me.CalcLblUkupnoTitle.Name = "CalcLblUkupnoTitle"
        Me.CalcLblUkupnoTitle.Size = New System.Drawing.Size(253, 13)
        Me.CalcLblUkupnoTitle.TabIndex = 138
        Me.CalcLblUkupnoTitle.Text = "Ukupno"
        Me.CalcLblUkupnoTitle.xFillEmptySpace = True
        '
        'pb_rekalkuliraj
        '
        Me.pb_rekalkuliraj.AllowFocus = False
        Me.pb_rekalkuliraj.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pb_rekalkuliraj.Image = My.Resources.Resources.Refresh
        Me.pb_rekalkuliraj.Location = New System.Drawing.Point(211, 21)
    End Sub

End Class
