Partial Class frmMainForm
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart5()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMainForm))
        Dim SuperToolTip7 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip
        Dim ToolTipTitleItem13 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem
        Dim ToolTipItem13 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem
        Dim SuperToolTip8 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip
        Dim ToolTipTitleItem14 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem
        Dim ToolTipItem14 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem
        '
        'BandedGridColumn2
        '
        Me.BandedGridColumn2.Caption = "Naziv obračuna"
        Me.BandedGridColumn2.FieldName = "naziv"
        Me.BandedGridColumn2.Name = "BandedGridColumn2"
        Me.BandedGridColumn2.OptionsColumn.AllowEdit = False
        Me.BandedGridColumn2.OptionsColumn.ReadOnly = True
        Me.BandedGridColumn2.OptionsFilter.AllowAutoFilter = False
        Me.BandedGridColumn2.OptionsFilter.AllowFilter = False
        Me.BandedGridColumn2.OptionsFilter.ImmediateUpdateAutoFilter = False
        Me.BandedGridColumn2.Visible = True
        Me.BandedGridColumn2.Width = 242
        '
        'BandedGridColumn12
        '
        Me.BandedGridColumn12.Caption = "Vrsta obračuna"
        Me.BandedGridColumn12.FieldName = "kamata_glava_naziv"
        Me.BandedGridColumn12.Name = "BandedGridColumn12"
        Me.BandedGridColumn12.OptionsColumn.AllowEdit = False
        Me.BandedGridColumn12.OptionsColumn.ReadOnly = True
        Me.BandedGridColumn12.OptionsFilter.AllowAutoFilter = False
        Me.BandedGridColumn12.OptionsFilter.AllowFilter = False
        Me.BandedGridColumn12.OptionsFilter.ImmediateUpdateAutoFilter = False
        Me.BandedGridColumn12.Visible = True
        Me.BandedGridColumn12.Width = 116
        '
        'BandedGridColumn3
        '
        Me.BandedGridColumn3.Caption = "Datum"
        Me.BandedGridColumn3.DisplayFormat.FormatString = "d"
        Me.BandedGridColumn3.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.BandedGridColumn3.FieldName = "datum"
        Me.BandedGridColumn3.Name = "BandedGridColumn3"
        Me.BandedGridColumn3.OptionsColumn.AllowEdit = False
        Me.BandedGridColumn3.OptionsColumn.ReadOnly = True
        Me.BandedGridColumn3.OptionsFilter.AllowAutoFilter = False
        Me.BandedGridColumn3.OptionsFilter.AllowFilter = False
        Me.BandedGridColumn3.OptionsFilter.ImmediateUpdateAutoFilter = False
        Me.BandedGridColumn3.Visible = True
        '
        'GridBand4
        '
        Me.GridBand4.AppearanceHeader.Options.UseTextOptions = True
        Me.GridBand4.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridBand4.Caption = "Dužnik"
        Me.GridBand4.Columns.Add(Me.BandedGridColumn24)
        Me.GridBand4.Columns.Add(Me.BandedGridColumn25)
        Me.GridBand4.Columns.Add(Me.BandedGridColumn26)
        Me.GridBand4.Columns.Add(Me.BandedGridColumn28)
        Me.GridBand4.Name = "GridBand4"
        Me.GridBand4.OptionsBand.AllowMove = False
        Me.GridBand4.Width = 300
        '
        'BandedGridColumn24
        '
        Me.BandedGridColumn24.Caption = "Naziv"
        Me.BandedGridColumn24.FieldName = "duznik_naziv"
        Me.BandedGridColumn24.Name = "BandedGridColumn24"
        Me.BandedGridColumn24.OptionsColumn.AllowEdit = False
        Me.BandedGridColumn24.OptionsColumn.ReadOnly = True
        Me.BandedGridColumn24.OptionsFilter.AllowAutoFilter = False
        Me.BandedGridColumn24.OptionsFilter.AllowFilter = False
        Me.BandedGridColumn24.OptionsFilter.ImmediateUpdateAutoFilter = False
        Me.BandedGridColumn24.Visible = True
        '
        'BandedGridColumn25
        '
        Me.BandedGridColumn25.Caption = "Adresa"
        Me.BandedGridColumn25.FieldName = "duznik_adresa"
        Me.BandedGridColumn25.Name = "BandedGridColumn25"
        Me.BandedGridColumn25.OptionsColumn.AllowEdit = False
        Me.BandedGridColumn25.OptionsColumn.ReadOnly = True
        Me.BandedGridColumn25.OptionsFilter.AllowAutoFilter = False
        Me.BandedGridColumn25.OptionsFilter.AllowFilter = False
        Me.BandedGridColumn25.OptionsFilter.ImmediateUpdateAutoFilter = False
        Me.BandedGridColumn25.Visible = True
        '
        'BandedGridColumn26
        '
        Me.BandedGridColumn26.Caption = "#5#Mjesto"
        Me.BandedGridColumn26.FieldName = "duznik_mjesto"
        Me.BandedGridColumn26.Name = "BandedGridColumn26"
        Me.BandedGridColumn26.OptionsColumn.AllowEdit = False
        Me.BandedGridColumn26.OptionsColumn.ReadOnly = True
        Me.BandedGridColumn26.OptionsFilter.AllowAutoFilter = False
        Me.BandedGridColumn26.OptionsFilter.AllowFilter = False
        Me.BandedGridColumn26.OptionsFilter.ImmediateUpdateAutoFilter = False
        Me.BandedGridColumn26.Visible = True
        '
        'BandedGridColumn28
        '
        Me.BandedGridColumn28.Caption = "#4#OIB"
        Me.BandedGridColumn28.FieldName = "duznik_oib"
        Me.BandedGridColumn28.Name = "BandedGridColumn28"
        Me.BandedGridColumn28.OptionsColumn.AllowEdit = False
        Me.BandedGridColumn28.OptionsColumn.ReadOnly = True
        Me.BandedGridColumn28.OptionsFilter.AllowAutoFilter = False
        Me.BandedGridColumn28.OptionsFilter.AllowFilter = False
        Me.BandedGridColumn28.OptionsFilter.ImmediateUpdateAutoFilter = False
        Me.BandedGridColumn28.Visible = True
        '
        'GridBand5
        '
        Me.GridBand5.AppearanceHeader.Options.UseTextOptions = True
        Me.GridBand5.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridBand5.Caption = "Obračun"
        Me.GridBand5.Columns.Add(Me.BandedGridColumn32)
        Me.GridBand5.Columns.Add(Me.BandedGridColumn33)
        Me.GridBand5.Columns.Add(Me.BandedGridColumn4)
        Me.GridBand5.Columns.Add(Me.BandedGridColumn5)
        Me.GridBand5.Columns.Add(Me.BandedGridColumn34)
        Me.GridBand5.Columns.Add(Me.BandedGridColumn35)
        Me.GridBand5.Name = "GridBand5"
        Me.GridBand5.OptionsBand.AllowMove = False
        Me.GridBand5.Width = 375
        '
        'BandedGridColumn32
        '
        Me.BandedGridColumn32.Caption = "Datum"
        Me.BandedGridColumn32.CustomizationCaption = "Datum obračuna"
        Me.BandedGridColumn32.DisplayFormat.FormatString = "d"
        Me.BandedGridColumn32.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.BandedGridColumn32.FieldName = "datum_obracuna"
        Me.BandedGridColumn32.Name = "BandedGridColumn32"
        Me.BandedGridColumn32.OptionsColumn.AllowEdit = False
        Me.BandedGridColumn32.OptionsColumn.ReadOnly = True
        Me.BandedGridColumn32.OptionsFilter.AllowAutoFilter = False
        Me.BandedGridColumn32.OptionsFilter.AllowFilter = False
        Me.BandedGridColumn32.OptionsFilter.ImmediateUpdateAutoFilter = False
        Me.BandedGridColumn32.Visible = True
        '
        'BandedGridColumn33
        '
        Me.BandedGridColumn33.Caption = "Zaključan"
        Me.BandedGridColumn33.FieldName = "datum_obracuna_zakljucan"
        Me.BandedGridColumn33.Name = "BandedGridColumn33"
        Me.BandedGridColumn33.OptionsColumn.AllowEdit = False
        Me.BandedGridColumn33.OptionsColumn.ReadOnly = True
        Me.BandedGridColumn33.OptionsColumn.ShowInCustomizationForm = False
        Me.BandedGridColumn33.OptionsFilter.AllowAutoFilter = False
        Me.BandedGridColumn33.OptionsFilter.AllowFilter = False
        Me.BandedGridColumn33.OptionsFilter.ImmediateUpdateAutoFilter = False
        Me.BandedGridColumn33.Width = 56
        '
        'BandedGridColumn4
        '
        Me.BandedGridColumn4.AppearanceCell.Options.UseTextOptions = True
        Me.BandedGridColumn4.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.BandedGridColumn4.AppearanceHeader.Options.UseTextOptions = True
        Me.BandedGridColumn4.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.BandedGridColumn4.Caption = "Glavnica"
        Me.BandedGridColumn4.DisplayFormat.FormatString = "n2"
        Me.BandedGridColumn4.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.BandedGridColumn4.FieldName = "glavnica"
        Me.BandedGridColumn4.Name = "BandedGridColumn4"
        Me.BandedGridColumn4.OptionsColumn.AllowEdit = False
        Me.BandedGridColumn4.OptionsColumn.ReadOnly = True
        Me.BandedGridColumn4.OptionsFilter.AllowAutoFilter = False
        Me.BandedGridColumn4.OptionsFilter.AllowFilter = False
        Me.BandedGridColumn4.OptionsFilter.ImmediateUpdateAutoFilter = False
        Me.BandedGridColumn4.Visible = True
        '
        'BandedGridColumn5
        '
        Me.BandedGridColumn5.AppearanceCell.Options.UseTextOptions = True
        Me.BandedGridColumn5.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.BandedGridColumn5.AppearanceHeader.Options.UseTextOptions = True
        Me.BandedGridColumn5.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.BandedGridColumn5.Caption = "Kamata"
        Me.BandedGridColumn5.DisplayFormat.FormatString = "n2"
        Me.BandedGridColumn5.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.BandedGridColumn5.FieldName = "kamata"
        Me.BandedGridColumn5.Name = "BandedGridColumn5"
        Me.BandedGridColumn5.OptionsColumn.AllowEdit = False
        Me.BandedGridColumn5.OptionsColumn.ReadOnly = True
        Me.BandedGridColumn5.OptionsFilter.AllowAutoFilter = False
        Me.BandedGridColumn5.OptionsFilter.AllowFilter = False
        Me.BandedGridColumn5.OptionsFilter.ImmediateUpdateAutoFilter = False
        Me.BandedGridColumn5.Visible = True
        '
        'BandedGridColumn34
        '
        Me.BandedGridColumn34.AppearanceCell.Options.UseTextOptions = True
        Me.BandedGridColumn34.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.BandedGridColumn34.AppearanceHeader.Options.UseTextOptions = True
        Me.BandedGridColumn34.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.BandedGridColumn34.Caption = "Uplata"
        Me.BandedGridColumn34.DisplayFormat.FormatString = "n2"
        Me.BandedGridColumn34.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.BandedGridColumn34.FieldName = "uplata"
        Me.BandedGridColumn34.Name = "BandedGridColumn34"
        Me.BandedGridColumn34.OptionsColumn.AllowEdit = False
        Me.BandedGridColumn34.OptionsColumn.ReadOnly = True
        Me.BandedGridColumn34.OptionsFilter.AllowAutoFilter = False
        Me.BandedGridColumn34.OptionsFilter.AllowFilter = False
        Me.BandedGridColumn34.OptionsFilter.ImmediateUpdateAutoFilter = False
        Me.BandedGridColumn34.Visible = True
        '
        'BandedGridColumn35
        '
        Me.BandedGridColumn35.AppearanceCell.Options.UseTextOptions = True
        Me.BandedGridColumn35.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.BandedGridColumn35.AppearanceHeader.Options.UseTextOptions = True
        Me.BandedGridColumn35.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.BandedGridColumn35.Caption = "Dug"
        Me.BandedGridColumn35.DisplayFormat.FormatString = "n2"
        Me.BandedGridColumn35.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.BandedGridColumn35.FieldName = "dug"
        Me.BandedGridColumn35.Name = "BandedGridColumn35"
        Me.BandedGridColumn35.OptionsColumn.AllowEdit = False
        Me.BandedGridColumn35.OptionsColumn.ReadOnly = True
        Me.BandedGridColumn35.OptionsFilter.AllowAutoFilter = False
        Me.BandedGridColumn35.OptionsFilter.AllowFilter = False
        Me.BandedGridColumn35.OptionsFilter.ImmediateUpdateAutoFilter = False
        Me.BandedGridColumn35.Visible = True
        '
        'pb_search
        '
        Me.pb_search.AllowFocus = False
        Me.pb_search.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pb_search.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pb_search.Image = My.Resources.Resources.search
        Me.pb_search.Location = New System.Drawing.Point(1090, 23)
        Me.pb_search.Name = "pb_search"
        Me.pb_search.Size = New System.Drawing.Size(134, 45)
        Me.pb_search.TabIndex = 0
        Me.pb_search.Text = "Traži obračun"
        '
        'text_search
        '
        Me.text_search.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.text_search.Location = New System.Drawing.Point(6, 35)
        Me.text_search.Name = "text_search"
        Me.text_search.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.text_search.Properties.Appearance.Options.UseFont = True
        Me.text_search.Properties.NullText = "Traži ..."
        Me.text_search.Size = New System.Drawing.Size(1078, 22)
        Me.text_search.TabIndex = 1
        '
        'FormPanel
        '
        Me.FormPanel.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.FormPanel.Controls.Add(Me.XtraTabControl1)
        Me.FormPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FormPanel.Location = New System.Drawing.Point(0, 0)
        Me.FormPanel.Name = "FormPanel"
        Me.FormPanel.Size = New System.Drawing.Size(1238, 490)
        ToolTipController1.SetSuperTip(Me.FormPanel, Nothing)
        Me.FormPanel.TabIndex = 17
        '
        'XtraTabControl1
        '
        Me.XtraTabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.XtraTabControl1.Location = New System.Drawing.Point(0, 0)
        Me.XtraTabControl1.Name = "XtraTabControl1"
        Me.XtraTabControl1.SelectedTabPage = Me.XtraTabPage1
        Me.XtraTabControl1.Size = New System.Drawing.Size(1238, 490)
        Me.XtraTabControl1.TabIndex = 15
        Me.XtraTabControl1.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.XtraTabPage1, Me.XtraTabPage2, Me.XtraTabPage3})
        Me.XtraTabControl1.Text = "XtraTabControl1"
        Me.XtraTabControl1.Visible = False
        '
        'XtraTabPage1
        '
        Me.XtraTabPage1.Controls.Add(Me.PanelLista)
        Me.XtraTabPage1.Name = "XtraTabPage1"
        Me.XtraTabPage1.Size = New System.Drawing.Size(1229, 459)
        Me.XtraTabPage1.Text = "Lista"
        '
        'XtraTabPage2
        '
        Me.XtraTabPage2.Controls.Add(Me.PanelObracun)
        Me.XtraTabPage2.Name = "XtraTabPage2"
        Me.XtraTabPage2.Size = New System.Drawing.Size(1229, 459)
        Me.XtraTabPage2.Text = "Obracun"
        '
        'PanelObracun
        '
        Me.PanelObracun.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.PanelObracun.Controls.Add(Me.SCC)
        Me.PanelObracun.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelObracun.Location = New System.Drawing.Point(0, 0)
        Me.PanelObracun.Name = "PanelObracun"
        Me.PanelObracun.Size = New System.Drawing.Size(1229, 459)
        ToolTipController1.SetSuperTip(Me.PanelObracun, Nothing)
        Me.PanelObracun.TabIndex = 0
        '
        'XtraTabPage3
        '
        Me.XtraTabPage3.Controls.Add(Me.ZatvaranjeContainer)
        Me.XtraTabPage3.Controls.Add(Me.CalcContainer)
        Me.XtraTabPage3.Name = "XtraTabPage3"
        Me.XtraTabPage3.PageVisible = False
        Me.XtraTabPage3.Size = New System.Drawing.Size(1229, 459)
        Me.XtraTabPage3.Text = "Containers"
        '
        'ContainerPanel
        '
        Me.ContainerPanel.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.ContainerPanel.Controls.Add(Me.FormPanel)
        Me.ContainerPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ContainerPanel.Location = New System.Drawing.Point(0, 91)
        Me.ContainerPanel.Name = "ContainerPanel"
        Me.ContainerPanel.Size = New System.Drawing.Size(1238, 490)
        ToolTipController1.SetSuperTip(Me.ContainerPanel, Nothing)
        Me.ContainerPanel.TabIndex = 20
        '
        'PanelInfo
        '
        Me.PanelInfo.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.PanelInfo.Appearance.Options.UseBackColor = True
        Me.PanelInfo.Controls.Add(Me.InfoDateFrom)
        Me.PanelInfo.Controls.Add(Me.InfoVersion)
        Me.PanelInfo.Controls.Add(Me.LabelControl1)
        Me.PanelInfo.Controls.Add(Me.InfoPicture)
        Me.PanelInfo.Controls.Add(Me.pb_info_close)
        Me.PanelInfo.Controls.Add(Me.pb_update_whatsnew)
        Me.PanelInfo.Controls.Add(Me.pb_update)
        Me.PanelInfo.Controls.Add(Me.XSpaceLabel5)
        Me.PanelInfo.Controls.Add(Me.XSpaceLabel4)
        Me.PanelInfo.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.PanelInfo.Location = New System.Drawing.Point(0, 581)
        Me.PanelInfo.Name = "PanelInfo"
        Me.PanelInfo.Size = New System.Drawing.Size(1238, 131)
        ToolTipController1.SetSuperTip(Me.PanelInfo, Nothing)
        Me.PanelInfo.TabIndex = 24
        Me.PanelInfo.Text = "Informacije"
        Me.PanelInfo.Visible = False
        '
        'InfoDateFrom
        '
        Me.InfoDateFrom.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.InfoDateFrom.Appearance.Options.UseFont = True
        Me.InfoDateFrom.Location = New System.Drawing.Point(242, 78)
        Me.InfoDateFrom.Name = "InfoDateFrom"
        Me.InfoDateFrom.Size = New System.Drawing.Size(5, 13)
        Me.InfoDateFrom.TabIndex = 4
        Me.InfoDateFrom.Text = "-"
        '
        'InfoVersion
        '
        Me.InfoVersion.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.InfoVersion.Appearance.Options.UseFont = True
        Me.InfoVersion.Location = New System.Drawing.Point(242, 59)
        Me.InfoVersion.Name = "InfoVersion"
        Me.InfoVersion.Size = New System.Drawing.Size(5, 13)
        Me.InfoVersion.TabIndex = 4
        Me.InfoVersion.Text = "-"
        '
        'LabelControl1
        '
        Me.LabelControl1.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.LabelControl1.Appearance.Options.UseFont = True
        Me.LabelControl1.Location = New System.Drawing.Point(127, 40)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(199, 13)
        Me.LabelControl1.TabIndex = 2
        Me.LabelControl1.Text = "#9#Postoji nova inačica programa."
        '
        'InfoPicture
        '
        Me.InfoPicture.EditValue = CType(resources.GetObject("InfoPicture.EditValue"), Object)
        Me.InfoPicture.Location = New System.Drawing.Point(3, 23)
        Me.InfoPicture.Name = "InfoPicture"
        Me.InfoPicture.Properties.AllowFocused = False
        Me.InfoPicture.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.InfoPicture.Properties.Appearance.Options.UseBackColor = True
        Me.InfoPicture.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.InfoPicture.Properties.NullText = " "
        Me.InfoPicture.Properties.ReadOnly = True
        Me.InfoPicture.Properties.ShowMenu = False
        Me.InfoPicture.Size = New System.Drawing.Size(111, 107)
        Me.InfoPicture.TabIndex = 1
        '
        'pb_info_close
        '
        Me.pb_info_close.AllowFocus = False
        Me.pb_info_close.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pb_info_close.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pb_info_close.Location = New System.Drawing.Point(1204, 23)
        Me.pb_info_close.Name = "pb_info_close"
        Me.pb_info_close.Size = New System.Drawing.Size(29, 23)
        Me.pb_info_close.TabIndex = 0
        Me.pb_info_close.Text = "X"
        Me.pb_info_close.ToolTip = "Zatvori prozor sa informacijama."
        '
        'pb_update_whatsnew
        '
        Me.pb_update_whatsnew.AllowFocus = False
        Me.pb_update_whatsnew.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pb_update_whatsnew.Image = CType(resources.GetObject("pb_update_whatsnew.Image"), System.Drawing.Image)
        Me.pb_update_whatsnew.Location = New System.Drawing.Point(468, 24)
        Me.pb_update_whatsnew.Name = "pb_update_whatsnew"
        Me.pb_update_whatsnew.Size = New System.Drawing.Size(106, 102)
        ToolTipTitleItem13.Text = "Što je novo?"
        ToolTipItem13.LeftIndent = 6
        ToolTipItem13.Text = "Kliknite na opciju za pregled opcija koje se nalaze u novoj inačici programa."
        SuperToolTip7.Items.Add(ToolTipTitleItem13)
        SuperToolTip7.Items.Add(ToolTipItem13)
        Me.pb_update_whatsnew.SuperTip = SuperToolTip7
        Me.pb_update_whatsnew.TabIndex = 0
        '
        'pb_update
        '
        Me.pb_update.AllowFocus = False
        Me.pb_update.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pb_update.Image = CType(resources.GetObject("pb_update.Image"), System.Drawing.Image)
        Me.pb_update.Location = New System.Drawing.Point(356, 23)
        Me.pb_update.Name = "pb_update"
        Me.pb_update.Size = New System.Drawing.Size(106, 103)
        ToolTipTitleItem14.Text = "Instalacija nove inačice programa"
        ToolTipItem14.LeftIndent = 6
        ToolTipItem14.Text = "Klknite na opciju za instalaciju nove inačice programa."
        SuperToolTip8.Items.Add(ToolTipTitleItem14)
        SuperToolTip8.Items.Add(ToolTipItem14)
        Me.pb_update.SuperTip = SuperToolTip8
        Me.pb_update.TabIndex = 0
        '
        'XSpaceLabel5
        '
        Me.XSpaceLabel5.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Vertical
        Me.XSpaceLabel5.Location = New System.Drawing.Point(127, 78)
        Me.XSpaceLabel5.Name = "XSpaceLabel5"
        Me.XSpaceLabel5.Size = New System.Drawing.Size(109, 13)
        Me.XSpaceLabel5.TabIndex = 0
        Me.XSpaceLabel5.Text = "Datum izdavanja"
        Me.XSpaceLabel5.xFillEmptySpace = True
        '
        'XSpaceLabel4
        '
        Me.XSpaceLabel4.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Vertical
        Me.XSpaceLabel4.Location = New System.Drawing.Point(127, 59)
        Me.XSpaceLabel4.Name = "XSpaceLabel4"
        Me.XSpaceLabel4.Size = New System.Drawing.Size(109, 13)
        Me.XSpaceLabel4.TabIndex = 0
        Me.XSpaceLabel4.Text = "Verzija"
        Me.XSpaceLabel4.xFillEmptySpace = True
        '
        'MDIManager
        '
        Me.MDIManager.ClosePageButtonShowMode = DevExpress.XtraTab.ClosePageButtonShowMode.InAllTabPageHeaders
        Me.MDIManager.MdiParent = Me
        '
        'pb_product_type
        '
        Me.pb_product_type.Caption = "Vrste proizvoda"
        Me.pb_product_type.Id = 19
        Me.pb_product_type.ImageIndex = 0
        Me.pb_product_type.LargeImageIndex = 0
        Me.pb_product_type.Name = "pb_product_type"
        Me.pb_product_type.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.SmallWithText
        '
        'GroupRegistryEquipment
        '
        Me.GroupRegistryEquipment.KeyTip = ""
        Me.GroupRegistryEquipment.Name = "GroupRegistryEquipment"
        Me.GroupRegistryEquipment.ShowCaptionButton = False
        Me.GroupRegistryEquipment.Text = "Oprema"
        '
        'KamataGridPopUp
        '
        Me.KamataGridPopUp.ItemLinks.Add(Me.pb_menu_rekalkuliraj)
        Me.KamataGridPopUp.ItemLinks.Add(Me.pb_menu_obracun_edit)
        Me.KamataGridPopUp.ItemLinks.Add(Me.pb_menu_obracun_preview, True)
        Me.KamataGridPopUp.ItemLinks.Add(Me.pb_menu_obracun_ispis)
        Me.KamataGridPopUp.Name = "KamataGridPopUp"
        Me.KamataGridPopUp.Ribbon = Me.RC
        '
        'frmMainForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1238, 737)
        Me.Controls.Add(Me.ContainerPanel)
        Me.Controls.Add(Me.PanelInfo)
        Me.Controls.Add(Me.StandaloneBarDockControl1)
        Me.Controls.Add(Me.RibbonStatusBar)
        Me.Controls.Add(Me.RC)
        Me.Controls.Add(Me.barDockControlLeft)
        Me.Controls.Add(Me.barDockControlRight)
        Me.Controls.Add(Me.barDockControlBottom)
        Me.Controls.Add(Me.barDockControlTop)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.IsMdiContainer = True
        Me.Name = "frmMainForm"
        Me.Ribbon = Me.RC
        Me.StatusBar = Me.RibbonStatusBar
        ToolTipController1.SetSuperTip(Me, Nothing)
        Me.Text = "JalnoRo Software - Interest"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.SCC, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SCC.ResumeLayout(False)
        CType(Me.PanelUplata, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelUplata.ResumeLayout(False)
        Me.PanelUplata.PerformLayout()
        CType(Me.UplataGrid, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UplataView, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemTextEdit1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemDateEdit2.VistaTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemDateEdit2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemCalcEdit2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelControl4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelGlavnica, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelGlavnica.ResumeLayout(False)
        Me.PanelGlavnica.PerformLayout()
        CType(Me.StavkaGrid, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StavkaView, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.OpisItemEdit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DatumItemEdit.VistaTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DatumItemEdit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GlavnicaItemEdit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl1.ResumeLayout(False)
        CType(Me.PanelControl6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelControl5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelSimulacija, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelSimulacija.ResumeLayout(False)
        CType(Me.PictureEdit4.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureEdit3.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pb_zatvaranje.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ZatvaranjeContainer, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ZatvaranjeContainer.ResumeLayout(False)
        Me.ZatvaranjeContainer.PerformLayout()
        CType(Me.ZatvaranjeGrid, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ZatvaranjeView, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AktivnoCheckedEdit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureEdit2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CalcEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CalcContainer, System.ComponentModel.ISupportInitialize).EndInit()
        Me.CalcContainer.ResumeLayout(False)
        CType(Me.CalcIznosRate.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CalcBrojRata.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureEdit1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CalcGrid, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CalcView, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemPictureEdit8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelControl8, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl8.ResumeLayout(False)
        CType(Me.simulacija_datum.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.simulacija_datum.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelControl3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelDuznik, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelDuznik.ResumeLayout(False)
        CType(Me.DuznikOIB.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DuznikMjesto.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DuznikAdresa.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DuznikNaziv.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelControl2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GroupControl3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl3.ResumeLayout(False)
        CType(Me.ObracunDug.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ObracunKamata.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ObracunUplata.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ObracunGlavnica.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.KamataGlava.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Datum.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Datum.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Naziv.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelControl7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelKamata, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelKamata.ResumeLayout(False)
        CType(Me.ObracunKamataGrid, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ObracunKamataView, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemDateEdit1.VistaTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemDateEdit1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemCalcEdit1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SmallImages, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ApplicationMenu1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LargeImages, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BM, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ExportPopUpMenu, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemPopupContainerEdit1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelLista, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelLista.ResumeLayout(False)
        CType(Me.KamataGrid, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.KamataView, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureEdit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.text_search.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FormPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.FormPanel.ResumeLayout(False)
        CType(Me.XtraTabControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.XtraTabControl1.ResumeLayout(False)
        Me.XtraTabPage1.ResumeLayout(False)
        Me.XtraTabPage2.ResumeLayout(False)
        CType(Me.PanelObracun, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelObracun.ResumeLayout(False)
        Me.XtraTabPage3.ResumeLayout(False)
        CType(Me.ContainerPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContainerPanel.ResumeLayout(False)
        CType(Me.PanelInfo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelInfo.ResumeLayout(False)
        Me.PanelInfo.PerformLayout()
        CType(Me.InfoPicture.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MDIManager, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.KamataGridPopUp, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub
End Class
