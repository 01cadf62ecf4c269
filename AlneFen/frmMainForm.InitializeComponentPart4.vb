Partial Class frmMainForm
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart4()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMainForm))
        Dim SuperToolTip3 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip
        Dim ToolTipTitleItem1 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem
        Dim ToolTipItem7 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem
        Dim ToolTipSeparatorItem1 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem
        Dim ToolTipTitleItem2 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem
        Dim SuperToolTip4 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip
        Dim ToolTipTitleItem3 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem
        Dim ToolTipItem8 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem
        Dim SuperToolTip5 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip
        Dim ToolTipTitleItem4 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem
        Dim ToolTipItem9 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem
        Dim GalleryItemGroup1 As DevExpress.XtraBars.Ribbon.GalleryItemGroup = New DevExpress.XtraBars.Ribbon.GalleryItemGroup
        Dim GalleryItemGroup2 As DevExpress.XtraBars.Ribbon.GalleryItemGroup = New DevExpress.XtraBars.Ribbon.GalleryItemGroup
        Dim SuperToolTip6 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip
        Dim ToolTipTitleItem5 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem
        Dim ToolTipItem10 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem
        Dim SuperToolTip7 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip
        Dim ToolTipTitleItem6 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem
        Dim ToolTipItem11 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem
        Me.BandedGridColumn16.DisplayFormat.FormatString = "d"
        Me.BandedGridColumn16.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.BandedGridColumn16.FieldName = "datum_do"
        Me.BandedGridColumn16.Name = "BandedGridColumn16"
        Me.BandedGridColumn16.OptionsColumn.AllowEdit = False
        Me.BandedGridColumn16.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.BandedGridColumn16.OptionsColumn.ReadOnly = True
        Me.BandedGridColumn16.OptionsFilter.AllowAutoFilter = False
        Me.BandedGridColumn16.OptionsFilter.AllowFilter = False
        Me.BandedGridColumn16.OptionsFilter.ImmediateUpdateAutoFilter = False
        Me.BandedGridColumn16.Visible = True
        Me.BandedGridColumn19.AppearanceCell.Options.UseTextOptions = True
        Me.BandedGridColumn19.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.BandedGridColumn19.AppearanceHeader.Options.UseTextOptions = True
        Me.BandedGridColumn19.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.BandedGridColumn19.Caption = "Dana"
        Me.BandedGridColumn19.DisplayFormat.FormatString = "d0"
        Me.BandedGridColumn19.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.BandedGridColumn19.FieldName = "dana"
        Me.BandedGridColumn19.Name = "BandedGridColumn19"
        Me.BandedGridColumn19.OptionsColumn.AllowEdit = False
        Me.BandedGridColumn19.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.BandedGridColumn19.OptionsColumn.ReadOnly = True
        Me.BandedGridColumn19.OptionsFilter.AllowAutoFilter = False
        Me.BandedGridColumn19.OptionsFilter.AllowFilter = False
        Me.BandedGridColumn19.OptionsFilter.ImmediateUpdateAutoFilter = False
        Me.BandedGridColumn19.Visible = True
        Me.BandedGridColumn20.AppearanceCell.Options.UseTextOptions = True
        Me.BandedGridColumn20.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.BandedGridColumn20.AppearanceHeader.Options.UseTextOptions = True
        Me.BandedGridColumn20.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.BandedGridColumn20.Caption = "Stopa %"
        Me.BandedGridColumn20.DisplayFormat.FormatString = "n4"
        Me.BandedGridColumn20.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.BandedGridColumn20.FieldName = "stopa"
        Me.BandedGridColumn20.Name = "BandedGridColumn20"
        Me.BandedGridColumn20.OptionsColumn.AllowEdit = False
        Me.BandedGridColumn20.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.BandedGridColumn20.OptionsColumn.ReadOnly = True
        Me.BandedGridColumn20.OptionsFilter.AllowAutoFilter = False
        Me.BandedGridColumn20.OptionsFilter.AllowFilter = False
        Me.BandedGridColumn20.OptionsFilter.ImmediateUpdateAutoFilter = False
        Me.BandedGridColumn20.Visible = True
        Me.BandedGridColumn20.Width = 59
        Me.BandedGridColumn21.Caption = "Oznaka"
        Me.BandedGridColumn21.FieldName = "oznaka1"
        Me.BandedGridColumn21.Name = "BandedGridColumn21"
        Me.BandedGridColumn21.OptionsColumn.AllowEdit = False
        Me.BandedGridColumn21.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.BandedGridColumn21.OptionsColumn.ReadOnly = True
        Me.BandedGridColumn21.OptionsFilter.AllowAutoFilter = False
        Me.BandedGridColumn21.OptionsFilter.AllowFilter = False
        Me.BandedGridColumn21.OptionsFilter.ImmediateUpdateAutoFilter = False
        Me.BandedGridColumn21.Visible = True
        Me.BandedGridColumn21.Width = 50
        Me.BandedGridColumn22.Caption = "Tip"
        Me.BandedGridColumn22.FieldName = "tip1"
        Me.BandedGridColumn22.Name = "BandedGridColumn22"
        Me.BandedGridColumn22.OptionsColumn.AllowEdit = False
        Me.BandedGridColumn22.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.BandedGridColumn22.OptionsColumn.ReadOnly = True
        Me.BandedGridColumn22.OptionsFilter.AllowAutoFilter = False
        Me.BandedGridColumn22.OptionsFilter.AllowFilter = False
        Me.BandedGridColumn22.OptionsFilter.ImmediateUpdateAutoFilter = False
        Me.BandedGridColumn22.Visible = True
        Me.BandedGridColumn22.Width = 37
        Me.BandedGridColumn17.AppearanceCell.Options.UseTextOptions = True
        Me.BandedGridColumn17.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.BandedGridColumn17.AppearanceHeader.Options.UseTextOptions = True
        Me.BandedGridColumn17.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.BandedGridColumn17.Caption = "Glavnica"
        Me.BandedGridColumn17.ColumnEdit = Me.RepositoryItemCalcEdit1
        Me.BandedGridColumn17.DisplayFormat.FormatString = "n2"
        Me.BandedGridColumn17.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.BandedGridColumn17.FieldName = "glavnica"
        Me.BandedGridColumn17.Name = "BandedGridColumn17"
        Me.BandedGridColumn17.OptionsColumn.AllowEdit = False
        Me.BandedGridColumn17.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.BandedGridColumn17.OptionsColumn.ReadOnly = True
        Me.BandedGridColumn17.OptionsFilter.AllowAutoFilter = False
        Me.BandedGridColumn17.OptionsFilter.AllowFilter = False
        Me.BandedGridColumn17.OptionsFilter.ImmediateUpdateAutoFilter = False
        Me.BandedGridColumn17.Visible = True
        Me.RepositoryItemCalcEdit1.AutoHeight = False
        Me.RepositoryItemCalcEdit1.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RepositoryItemCalcEdit1.DisplayFormat.FormatString = "n2"
        Me.RepositoryItemCalcEdit1.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.RepositoryItemCalcEdit1.EditFormat.FormatString = "n2"
        Me.RepositoryItemCalcEdit1.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.RepositoryItemCalcEdit1.Mask.EditMask = "n2"
        Me.RepositoryItemCalcEdit1.Name = "RepositoryItemCalcEdit1"
        Me.BandedGridColumn18.AppearanceCell.Options.UseTextOptions = True
        Me.BandedGridColumn18.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.BandedGridColumn18.AppearanceHeader.Options.UseTextOptions = True
        Me.BandedGridColumn18.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.BandedGridColumn18.Caption = "Kamata"
        Me.BandedGridColumn18.DisplayFormat.FormatString = "n2"
        Me.BandedGridColumn18.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.BandedGridColumn18.FieldName = "kamata"
        Me.BandedGridColumn18.Name = "BandedGridColumn18"
        Me.BandedGridColumn18.OptionsColumn.AllowEdit = False
        Me.BandedGridColumn18.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.BandedGridColumn18.OptionsColumn.ReadOnly = True
        Me.BandedGridColumn18.OptionsFilter.AllowAutoFilter = False
        Me.BandedGridColumn18.OptionsFilter.AllowFilter = False
        Me.BandedGridColumn18.OptionsFilter.ImmediateUpdateAutoFilter = False
        Me.BandedGridColumn18.Visible = True
        Me.BandedGridColumn23.Caption = "Poz"
        Me.BandedGridColumn23.DisplayFormat.FormatString = "d0"
        Me.BandedGridColumn23.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.BandedGridColumn23.FieldName = "poz"
        Me.BandedGridColumn23.Name = "BandedGridColumn23"
        Me.SmallImages.ImageStream = CType(resources.GetObject("SmallImages.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.RC.ApplicationButtonDropDownControl = Me.ApplicationMenu1
        Me.RC.ApplicationButtonKeyTip = ""
        Me.RC.ApplicationIcon = Global.AlneFen.My.Resources.Resources.Calendar_day
        Me.RC.Images = Me.SmallImages
        Me.RC.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.main_info_status, Me.itemSkins, Me.pb_jalnoro, Me.pb_jalnoro_autorsko_pravo, Me.pb_about, Me.pb_app_exit, Me.pb_pomoc, Me.pb_config, Me.pb_menu_rekalkuliraj, Me.pb_menu_obracun_edit, Me.pb_menu_obracun_preview, Me.pb_menu_obracun_ispis, Me.pb_export_pdf, Me.pb_export_excel, Me.pb_export_rtf, Me.pb_export_html, Me.pb_www, Me.pb_subscription, Me.lblNotification})
        Me.RC.LargeImages = Me.LargeImages
        Me.RC.Location = New System.Drawing.Point(0, 0)
        Me.RC.MaxItemId = 73
        Me.RC.Name = "RC"
        Me.RC.PageHeaderItemLinks.Add(Me.pb_subscription)
        Me.RC.PageHeaderItemLinks.Add(Me.pb_jalnoro)
        Me.RC.PageHeaderItemLinks.Add(Me.pb_pomoc)
        Me.RC.Pages.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPage() {Me.PageWorkPlace})
        Me.RC.ShowToolbarCustomizeItem = False
        Me.RC.Size = New System.Drawing.Size(1238, 48)
        Me.RC.StatusBar = Me.RibbonStatusBar
        Me.RC.Toolbar.ItemLinks.Add(Me.pb_config)
        Me.RC.Toolbar.ItemLinks.Add(Me.pb_jalnoro)
        Me.RC.Toolbar.ItemLinks.Add(Me.pb_pomoc)
        Me.RC.Toolbar.ShowCustomizeItem = False
        Me.ApplicationMenu1.BottomPaneControlContainer = Nothing
        Me.ApplicationMenu1.ItemLinks.Add(Me.pb_jalnoro)
        Me.ApplicationMenu1.ItemLinks.Add(Me.pb_pomoc, True)
        Me.ApplicationMenu1.ItemLinks.Add(Me.pb_about)
        Me.ApplicationMenu1.ItemLinks.Add(Me.pb_config, True)
        Me.ApplicationMenu1.ItemLinks.Add(Me.pb_app_exit, True)
        Me.ApplicationMenu1.MenuAppearance.Menu.Options.UseTextOptions = True
        Me.ApplicationMenu1.MenuAppearance.Menu.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.ApplicationMenu1.MenuAppearance.MenuBar.Options.UseTextOptions = True
        Me.ApplicationMenu1.MenuAppearance.MenuBar.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.ApplicationMenu1.MenuAppearance.SideStrip.Options.UseTextOptions = True
        Me.ApplicationMenu1.MenuAppearance.SideStrip.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.ApplicationMenu1.MenuDrawMode = DevExpress.XtraBars.MenuDrawMode.LargeImagesText
        Me.ApplicationMenu1.Name = "ApplicationMenu1"
        Me.ApplicationMenu1.Ribbon = Me.RC
        Me.ApplicationMenu1.RightPaneControlContainer = Nothing
        Me.ApplicationMenu1.RightPaneWidth = 240
        Me.pb_jalnoro.Caption = "Primjer Informatika"
        Me.pb_jalnoro.Id = 51
        Me.pb_jalnoro.ImageIndex = 2
        Me.pb_jalnoro.LargeImageIndex = 8
        Me.pb_jalnoro.Name = "pb_jalnoro"
        Me.pb_jalnoro.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.Large
        ToolTipTitleItem1.Appearance.Image = Global.AlneFen.My.Resources.Resources.Home
        ToolTipTitleItem1.Appearance.Options.UseImage = True
        ToolTipTitleItem1.Image = Global.AlneFen.My.Resources.Resources.Home
        ToolTipTitleItem1.Text = "Primjer Informatika d.o.o." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        ToolTipItem7.LeftIndent = 6
        ToolTipItem7.Text = "Primjerna ulica 1" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "10000 Grad" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "OIB: 00000000000" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "E-mail: info@primjer-informatika.example"
        ToolTipTitleItem2.LeftIndent = 6
        ToolTipTitleItem2.Text = "www.primjer-informatika.example"
        SuperToolTip3.Items.Add(ToolTipTitleItem1)
        SuperToolTip3.Items.Add(ToolTipItem7)
        SuperToolTip3.Items.Add(ToolTipSeparatorItem1)
        SuperToolTip3.Items.Add(ToolTipTitleItem2)
        Me.pb_jalnoro.SuperTip = SuperToolTip3
        Me.pb_pomoc.Caption = "Pomoć"
        Me.pb_pomoc.Id = 56
        Me.pb_pomoc.ImageIndex = 1
        Me.pb_pomoc.LargeImageIndex = 9
        Me.pb_pomoc.Name = "pb_pomoc"
        Me.pb_pomoc.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.Large
        ToolTipTitleItem3.Appearance.Image = Global.AlneFen.My.Resources.Resources.help1
        ToolTipTitleItem3.Appearance.Options.UseImage = True
        ToolTipTitleItem3.Image = Global.AlneFen.My.Resources.Resources.help1
        ToolTipTitleItem3.Text = "Korisničke upute"
        ToolTipItem8.LeftIndent = 6
        ToolTipItem8.Text = "Detaljne korisničke upute za korištenje programa."
        SuperToolTip4.Items.Add(ToolTipTitleItem3)
        SuperToolTip4.Items.Add(ToolTipItem8)
        Me.pb_pomoc.SuperTip = SuperToolTip4
        Me.pb_about.Caption = "O programu"
        Me.pb_about.Id = 54
        Me.pb_about.Name = "pb_about"
        Me.pb_config.Caption = "Konfiguracija"
        Me.pb_config.Id = 57
        Me.pb_config.ImageIndex = 4
        Me.pb_config.LargeImageIndex = 2
        Me.pb_config.Name = "pb_config"
        Me.pb_config.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.Large
        ToolTipTitleItem4.Appearance.Image = Global.AlneFen.My.Resources.Resources.settings
        ToolTipTitleItem4.Appearance.Options.UseImage = True
        ToolTipTitleItem4.Image = Global.AlneFen.My.Resources.Resources.settings
        ToolTipTitleItem4.Text = "Konfiguracija"
        ToolTipItem9.LeftIndent = 6
        ToolTipItem9.Text = "Opcijom možete promijeniti licenciranje programa, instalirati nove kamatne liste i" & _
            " izmjeniti margine ispisa."
        SuperToolTip5.Items.Add(ToolTipTitleItem4)
        SuperToolTip5.Items.Add(ToolTipItem9)
        Me.pb_config.SuperTip = SuperToolTip5
        Me.pb_app_exit.Caption = "Izlaz"
        Me.pb_app_exit.Id = 55
        Me.pb_app_exit.LargeImageIndex = 10
        Me.pb_app_exit.Name = "pb_app_exit"
        Me.main_info_status.Caption = "..."
        Me.main_info_status.Id = 2
        Me.main_info_status.Name = "main_info_status"
        Me.main_info_status.TextAlignment = System.Drawing.StringAlignment.Near
        Me.itemSkins.Caption = "Skins"
        Me.itemSkins.Gallery.AllowHoverImages = True
        GalleryItemGroup1.Caption = ""
        GalleryItemGroup2.Caption = ""
        Me.itemSkins.Gallery.Groups.AddRange(New DevExpress.XtraBars.Ribbon.GalleryItemGroup() {GalleryItemGroup1, GalleryItemGroup2})
        Me.itemSkins.Id = 3
        Me.itemSkins.Name = "itemSkins"
        Me.pb_jalnoro_autorsko_pravo.Caption = "Autorsko pravo © 2009-2011 Primjer Informatika d.o.o. Sva prava pridržana."
        Me.pb_jalnoro_autorsko_pravo.Id = 53
        Me.pb_jalnoro_autorsko_pravo.Name = "pb_jalnoro_autorsko_pravo"
        Me.pb_menu_rekalkuliraj.Caption = "Ponovi obračun na dan..."
        Me.pb_menu_rekalkuliraj.Id = 58
        Me.pb_menu_rekalkuliraj.ImageIndex = 6
        Me.pb_menu_rekalkuliraj.Name = "pb_menu_rekalkuliraj"
        Me.pb_menu_obracun_edit.Caption = "Izmjena obračuna"
        Me.pb_menu_obracun_edit.Id = 59
        Me.pb_menu_obracun_edit.ImageIndex = 0
        Me.pb_menu_obracun_edit.Name = "pb_menu_obracun_edit"
        Me.pb_menu_obracun_preview.Caption = "Pregled ispisa"
        Me.pb_menu_obracun_preview.Id = 61
        Me.pb_menu_obracun_preview.Name = "pb_menu_obracun_preview"
        Me.pb_menu_obracun_ispis.Caption = "Ispis"
        Me.pb_menu_obracun_ispis.Id = 62
        Me.pb_menu_obracun_ispis.ImageIndex = 5
        Me.pb_menu_obracun_ispis.Name = "pb_menu_obracun_ispis"
        Me.pb_export_pdf.Caption = "PDF"
        Me.pb_export_pdf.Id = 63
        Me.pb_export_pdf.Name = "pb_export_pdf"
        Me.pb_export_excel.Caption = "Excel"
        Me.pb_export_excel.Id = 64
        Me.pb_export_excel.Name = "pb_export_excel"
        Me.pb_export_rtf.Caption = "Rich Text Format"
        Me.pb_export_rtf.Id = 65
        Me.pb_export_rtf.Name = "pb_export_rtf"
        Me.pb_export_html.Caption = "HTML"
        Me.pb_export_html.Id = 66
        Me.pb_export_html.Name = "pb_export_html"
        Me.pb_www.Caption = "www.primjer-informatika.example"
        Me.pb_www.Id = 68
        Me.pb_www.Name = "pb_www"
        Me.pb_subscription.Alignment = DevExpress.XtraBars.BarItemLinkAlignment.Right
        Me.pb_subscription.Caption = "Pretplata"
        Me.pb_subscription.Id = 69
        Me.pb_subscription.Name = "pb_subscription"
        Me.pb_subscription.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        Me.lblNotification.Alignment = DevExpress.XtraBars.BarItemLinkAlignment.Right
        Me.lblNotification.Caption = "..."
        Me.lblNotification.Id = 70
        Me.lblNotification.Name = "lblNotification"
        Me.lblNotification.TextAlignment = System.Drawing.StringAlignment.Near
        Me.LargeImages.ImageSize = New System.Drawing.Size(32, 32)
        Me.LargeImages.ImageStream = CType(resources.GetObject("LargeImages.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.PageWorkPlace.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.WorkPlaceSkinGroup})
        Me.PageWorkPlace.KeyTip = ""
        Me.PageWorkPlace.Name = "PageWorkPlace"
        Me.PageWorkPlace.Text = "Izgled"
        Me.PageWorkPlace.Visible = False
        Me.WorkPlaceSkinGroup.ItemLinks.Add(Me.itemSkins)
        Me.WorkPlaceSkinGroup.KeyTip = ""
        Me.WorkPlaceSkinGroup.Name = "WorkPlaceSkinGroup"
        Me.WorkPlaceSkinGroup.ShowCaptionButton = False
        Me.WorkPlaceSkinGroup.Text = "Skins"
        Me.RibbonStatusBar.ItemLinks.Add(Me.pb_jalnoro_autorsko_pravo)
        Me.RibbonStatusBar.ItemLinks.Add(Me.pb_www, True)
        Me.RibbonStatusBar.ItemLinks.Add(Me.main_info_status, True)
        Me.RibbonStatusBar.ItemLinks.Add(Me.lblNotification)
        Me.RibbonStatusBar.ItemLinks.Add(Me.pb_subscription, True)
        Me.RibbonStatusBar.Location = New System.Drawing.Point(0, 712)
        Me.RibbonStatusBar.Name = "RibbonStatusBar"
        Me.RibbonStatusBar.Ribbon = Me.RC
        Me.RibbonStatusBar.Size = New System.Drawing.Size(1238, 25)
        Me.BM.AllowCustomization = False
        Me.BM.AllowMoveBarOnToolbar = False
        Me.BM.AllowQuickCustomization = False
        Me.BM.AllowShowToolbarsPopup = False
        Me.BM.Bars.AddRange(New DevExpress.XtraBars.Bar() {Me.Bar1, Me.MenuGlavnica, Me.MenuUplata})
        Me.BM.DockControls.Add(Me.barDockControlTop)
        Me.BM.DockControls.Add(Me.barDockControlBottom)
        Me.BM.DockControls.Add(Me.barDockControlLeft)
        Me.BM.DockControls.Add(Me.barDockControlRight)
        Me.BM.DockControls.Add(Me.StandaloneBarDockControl1)
        Me.BM.DockControls.Add(Me.StandaloneBarDockControl2)
        Me.BM.DockControls.Add(Me.StandaloneBarDockControl3)
        Me.BM.Form = Me
        Me.BM.Images = Me.LargeImages
        Me.BM.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.pb_obracun_novi, Me.pb_obracun_otvori, Me.pb_obracun_obrisi, Me.pb_obracun_ispis, Me.pb_obracun_spremi, Me.pb_obracun_zatvori, Me.pb_obracun_rekalkuliraj, Me.pb_glavnica_nova, Me.pb_glavnica_obrisi, Me.pb_glavnica_otvori, Me.pb_obracun_preview, Me.pb_postavke, Me.pb_uplata_nova, Me.pb_uplata_otvori, Me.pb_uplata_obrisi})
        Me.BM.LargeImages = Me.LargeImages
        Me.BM.MaxItemId = 22
        Me.BM.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepositoryItemPopupContainerEdit1})
        Me.BM.ShowFullMenusAfterDelay = False
        Me.BM.ShowScreenTipsInToolbars = False
        Me.BM.ShowShortcutInScreenTips = False
        Me.BM.ToolTipController = Me.ToolTipController1
        Me.BM.UseAltKeyForMenu = False
        Me.BM.UseF10KeyForMenu = False
        Me.Bar1.BarName = "MainMenu"
        Me.Bar1.CanDockStyle = DevExpress.XtraBars.BarCanDockStyle.Standalone
        Me.Bar1.DockCol = 0
        Me.Bar1.DockRow = 0
        Me.Bar1.DockStyle = DevExpress.XtraBars.BarDockStyle.Standalone
        Me.Bar1.FloatLocation = New System.Drawing.Point(219, 316)
        Me.Bar1.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.pb_obracun_novi), New DevExpress.XtraBars.LinkPersistInfo(Me.pb_obracun_otvori), New DevExpress.XtraBars.LinkPersistInfo(Me.pb_obracun_obrisi), New DevExpress.XtraBars.LinkPersistInfo(Me.pb_obracun_spremi), New DevExpress.XtraBars.LinkPersistInfo(Me.pb_obracun_zatvori), New DevExpress.XtraBars.LinkPersistInfo(Me.pb_obracun_preview, True), New DevExpress.XtraBars.LinkPersistInfo(Me.pb_obracun_ispis), New DevExpress.XtraBars.LinkPersistInfo(Me.pb_obracun_rekalkuliraj, True), New DevExpress.XtraBars.LinkPersistInfo(Me.pb_postavke, True)})
        Me.Bar1.OptionsBar.AllowQuickCustomization = False
        Me.Bar1.OptionsBar.DrawDragBorder = False
        Me.Bar1.OptionsBar.UseWholeRow = True
        Me.Bar1.StandaloneBarDockControl = Me.StandaloneBarDockControl1
        Me.Bar1.Text = "MainMenu"
        Me.pb_obracun_novi.Caption = "Novi obračun kamata "
        Me.pb_obracun_novi.Id = 0
        Me.pb_obracun_novi.ImageIndex = 7
        Me.pb_obracun_novi.Name = "pb_obracun_novi"
        Me.pb_obracun_novi.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph
        Me.pb_obracun_otvori.Caption = "#6#Izmjena obračuna kamata"
        Me.pb_obracun_otvori.Id = 1
        Me.pb_obracun_otvori.ImageIndex = 5
        Me.pb_obracun_otvori.Name = "pb_obracun_otvori"
        Me.pb_obracun_otvori.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph
        Me.pb_obracun_obrisi.Caption = "Obriši obračun kamata"
        Me.pb_obracun_obrisi.Id = 2
        Me.pb_obracun_obrisi.ImageIndex = 6
        Me.pb_obracun_obrisi.Name = "pb_obracun_obrisi"
        Me.pb_obracun_obrisi.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph
        Me.pb_obracun_spremi.Caption = "Spremi"
        Me.pb_obracun_spremi.Id = 4
        Me.pb_obracun_spremi.ImageIndex = 4
        Me.pb_obracun_spremi.Name = "pb_obracun_spremi"
        Me.pb_obracun_spremi.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph
        Me.pb_obracun_spremi.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        Me.pb_obracun_zatvori.Caption = "Zatvori"
        Me.pb_obracun_zatvori.Id = 5
        Me.pb_obracun_zatvori.ImageIndex = 3
        Me.pb_obracun_zatvori.Name = "pb_obracun_zatvori"
        Me.pb_obracun_zatvori.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph
        Me.pb_obracun_zatvori.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        Me.pb_obracun_preview.Caption = "#1#Pregled ispisa"
        Me.pb_obracun_preview.Id = 10
        Me.pb_obracun_preview.ImageIndex = 0
        Me.pb_obracun_preview.Name = "pb_obracun_preview"
        Me.pb_obracun_preview.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph
        Me.pb_obracun_ispis.ButtonStyle = DevExpress.XtraBars.BarButtonStyle.DropDown
        Me.pb_obracun_ispis.Caption = "#2#Ispis"
        Me.pb_obracun_ispis.DropDownControl = Me.ExportPopUpMenu
        Me.pb_obracun_ispis.Id = 3
        Me.pb_obracun_ispis.ImageIndex = 0
        Me.pb_obracun_ispis.LargeImageIndex = 3
        Me.pb_obracun_ispis.Name = "pb_obracun_ispis"
        Me.pb_obracun_ispis.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph
        Me.ExportPopUpMenu.ItemLinks.Add(Me.pb_export_pdf)
        Me.ExportPopUpMenu.ItemLinks.Add(Me.pb_export_excel)
        Me.ExportPopUpMenu.ItemLinks.Add(Me.pb_export_rtf)
        Me.ExportPopUpMenu.ItemLinks.Add(Me.pb_export_html)
        Me.ExportPopUpMenu.MenuCaption = "Spremi ispis u datoteku"
        Me.ExportPopUpMenu.Name = "ExportPopUpMenu"
        Me.ExportPopUpMenu.Ribbon = Me.RC
        Me.ExportPopUpMenu.ShowCaption = True
        Me.pb_obracun_rekalkuliraj.Caption = "Rekalkuliraj"
        Me.pb_obracun_rekalkuliraj.Id = 6
        Me.pb_obracun_rekalkuliraj.ImageIndex = 1
        Me.pb_obracun_rekalkuliraj.Name = "pb_obracun_rekalkuliraj"
        Me.pb_obracun_rekalkuliraj.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph
        ToolTipTitleItem5.Appearance.Image = Global.AlneFen.My.Resources.Resources.Refresh1
        ToolTipTitleItem5.Appearance.Options.UseImage = True
        ToolTipTitleItem5.Image = Global.AlneFen.My.Resources.Resources.Refresh1
        ToolTipItem10.LeftIndent = 6
        SuperToolTip6.Items.Add(ToolTipTitleItem5)
        SuperToolTip6.Items.Add(ToolTipItem10)
        Me.pb_obracun_rekalkuliraj.SuperTip = SuperToolTip6
        Me.pb_obracun_rekalkuliraj.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        Me.pb_postavke.Caption = "Konfiguracija"
        Me.pb_postavke.Id = 13
        Me.pb_postavke.ImageIndex = 2
        Me.pb_postavke.LargeImageIndex = 2
        Me.pb_postavke.Name = "pb_postavke"
        Me.pb_postavke.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph
        ToolTipTitleItem6.Appearance.Image = Global.AlneFen.My.Resources.Resources.settings
        ToolTipTitleItem6.Appearance.Options.UseImage = True
        ToolTipTitleItem6.Image = Global.AlneFen.My.Resources.Resources.settings
        ToolTipTitleItem6.Text = "Konfiguracija"
        ToolTipItem11.LeftIndent = 6
        ToolTipItem11.Text = "Opcijom možete promijeniti licenciranje programa, instalirati nove kamatne liste i" & _
            " izmjeniti margine ispisa."
        SuperToolTip7.Items.Add(ToolTipTitleItem6)
        SuperToolTip7.Items.Add(ToolTipItem11)
        Me.pb_postavke.SuperTip = SuperToolTip7
        Me.StandaloneBarDockControl1.AutoSize = True
        Me.StandaloneBarDockControl1.AutoSizeInLayoutControl = True
        Me.StandaloneBarDockControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.StandaloneBarDockControl1.Location = New System.Drawing.Point(0, 48)
        Me.StandaloneBarDockControl1.Name = "StandaloneBarDockControl1"
        Me.StandaloneBarDockControl1.Size = New System.Drawing.Size(1238, 43)
        Me.ToolTipController1.SetSuperTip(Me.StandaloneBarDockControl1, Nothing)
        Me.StandaloneBarDockControl1.Text = "StandaloneBarDockControl1"
        Me.MenuGlavnica.BarName = "MenuGlavnica"
        Me.MenuGlavnica.CanDockStyle = DevExpress.XtraBars.BarCanDockStyle.Standalone
        Me.MenuGlavnica.DockCol = 0
        Me.MenuGlavnica.DockRow = 0
        Me.MenuGlavnica.DockStyle = DevExpress.XtraBars.BarDockStyle.Standalone
        Me.MenuGlavnica.FloatLocation = New System.Drawing.Point(108, 524)
        Me.MenuGlavnica.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.pb_glavnica_nova, True), New DevExpress.XtraBars.LinkPersistInfo(Me.pb_glavnica_otvori), New DevExpress.XtraBars.LinkPersistInfo(Me.pb_glavnica_obrisi)})
        Me.MenuGlavnica.OptionsBar.AllowQuickCustomization = False
        Me.MenuGlavnica.OptionsBar.DrawDragBorder = False
        Me.MenuGlavnica.OptionsBar.RotateWhenVertical = False
        Me.MenuGlavnica.OptionsBar.UseWholeRow = True
        Me.MenuGlavnica.StandaloneBarDockControl = Me.StandaloneBarDockControl2
        Me.MenuGlavnica.Text = "MenuGlavnica"
        Me.pb_glavnica_nova.Caption = "Dodaj glavnicu"
        Me.pb_glavnica_nova.Glyph = CType(resources.GetObject("pb_glavnica_nova.Glyph"), System.Drawing.Image)
        Me.pb_glavnica_nova.Id = 7
        Me.pb_glavnica_nova.Name = "pb_glavnica_nova"
        Me.pb_glavnica_nova.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph
        Me.pb_glavnica_otvori.Caption = "#7#Izmjeni glavnicu"
        Me.pb_glavnica_otvori.Glyph = CType(resources.GetObject("pb_glavnica_otvori.Glyph"), System.Drawing.Image)
        Me.pb_glavnica_otvori.Id = 9
        Me.pb_glavnica_otvori.Name = "pb_glavnica_otvori"
        Me.pb_glavnica_otvori.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph
        Me.pb_glavnica_obrisi.Caption = "Obriši glavnicu"
        Me.pb_glavnica_obrisi.Glyph = CType(resources.GetObject("pb_glavnica_obrisi.Glyph"), System.Drawing.Image)
        Me.pb_glavnica_obrisi.Id = 8
        Me.pb_glavnica_obrisi.Name = "pb_glavnica_obrisi"
        Me.pb_glavnica_obrisi.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph
        Me.MenuUplata.BarName = "MenuUplata"
        Me.MenuUplata.DockCol = 0
        Me.MenuUplata.DockRow = 0
        Me.MenuUplata.DockStyle = DevExpress.XtraBars.BarDockStyle.Standalone
        Me.MenuUplata.FloatLocation = New System.Drawing.Point(821, 557)
        Me.MenuUplata.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.pb_uplata_nova), New DevExpress.XtraBars.LinkPersistInfo(Me.pb_uplata_otvori), New DevExpress.XtraBars.LinkPersistInfo(Me.pb_uplata_obrisi)})
        Me.MenuUplata.OptionsBar.AllowQuickCustomization = False
        Me.MenuUplata.OptionsBar.DisableClose = True
        Me.MenuUplata.OptionsBar.DisableCustomization = True
        Me.MenuUplata.OptionsBar.DrawDragBorder = False
        Me.MenuUplata.OptionsBar.UseWholeRow = True
        Me.MenuUplata.StandaloneBarDockControl = Me.StandaloneBarDockControl3
        Me.MenuUplata.Text = "MenuUplata"
        Me.pb_uplata_nova.Caption = "Dodaj uplatu"
        Me.pb_uplata_nova.Glyph = CType(resources.GetObject("pb_uplata_nova.Glyph"), System.Drawing.Image)
        Me.pb_uplata_nova.Id = 14
        Me.pb_uplata_nova.Name = "pb_uplata_nova"
        Me.pb_uplata_nova.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph
        Me.pb_uplata_otvori.Caption = "#8#Izmjeni uplatu"
        Me.pb_uplata_otvori.Glyph = CType(resources.GetObject("pb_uplata_otvori.Glyph"), System.Drawing.Image)
        Me.pb_uplata_otvori.Id = 18
        Me.pb_uplata_otvori.Name = "pb_uplata_otvori"
        Me.pb_uplata_otvori.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph
        Me.pb_uplata_obrisi.Caption = "Obriši uplatu"
        Me.pb_uplata_obrisi.Glyph = CType(resources.GetObject("pb_uplata_obrisi.Glyph"), System.Drawing.Image)
        Me.pb_uplata_obrisi.Id = 19
        Me.pb_uplata_obrisi.Name = "pb_uplata_obrisi"
        Me.pb_uplata_obrisi.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph
        Me.ToolTipController1.SetSuperTip(Me.barDockControlTop, Nothing)
        Me.ToolTipController1.SetSuperTip(Me.barDockControlBottom, Nothing)
        Me.ToolTipController1.SetSuperTip(Me.barDockControlLeft, Nothing)
        Me.ToolTipController1.SetSuperTip(Me.barDockControlRight, Nothing)
        Me.RepositoryItemPopupContainerEdit1.AutoHeight = False
        Me.RepositoryItemPopupContainerEdit1.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RepositoryItemPopupContainerEdit1.Name = "RepositoryItemPopupContainerEdit1"
        Me.RepositoryItemPopupContainerEdit1.ShowPopupCloseButton = False
        Me.RepositoryItemPopupContainerEdit1.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.PanelLista.Controls.Add(Me.KamataGrid)
        Me.PanelLista.Controls.Add(Me.pb_search)
        Me.PanelLista.Controls.Add(Me.text_search)
        Me.PanelLista.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelLista.Location = New System.Drawing.Point(0, 0)
        Me.PanelLista.Name = "PanelLista"
        Me.PanelLista.Size = New System.Drawing.Size(1229, 459)
        Me.ToolTipController1.SetSuperTip(Me.PanelLista, Nothing)
        Me.PanelLista.TabIndex = 14
        Me.PanelLista.Text = "Obračunske liste"
        Me.KamataGrid.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.KamataGrid.EmbeddedNavigator.Name = ""
        Me.KamataGrid.Location = New System.Drawing.Point(6, 74)
        Me.KamataGrid.MainView = Me.KamataView
        Me.KamataGrid.Name = "KamataGrid"
        Me.KamataGrid.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.PictureEdit})
        Me.KamataGrid.Size = New System.Drawing.Size(1218, 380)
        Me.KamataGrid.TabIndex = 7
        Me.KamataGrid.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.KamataView})
        Me.KamataView.Bands.AddRange(New DevExpress.XtraGrid.Views.BandedGrid.GridBand() {Me.GridBand1, Me.GridBand4, Me.GridBand5})
        Me.KamataView.Columns.AddRange(New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn() {Me.BandedGridColumn1, Me.BandedGridColumn2, Me.BandedGridColumn3, Me.BandedGridColumn4, Me.BandedGridColumn5, Me.BandedGridColumn12, Me.BandedGridColumn24, Me.BandedGridColumn25, Me.BandedGridColumn26, Me.BandedGridColumn28, Me.BandedGridColumn32, Me.BandedGridColumn33, Me.BandedGridColumn34, Me.BandedGridColumn35, Me.BandedGridColumn36})
        Me.KamataView.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.CellFocus
        Me.KamataView.GridControl = Me.KamataGrid
        Me.KamataView.GroupPanelText = "Povucite kolonu ovdje da bi grupirali po toj koloni"
        Me.KamataView.Name = "KamataView"
        Me.KamataView.OptionsBehavior.Editable = False
        Me.KamataView.OptionsCustomization.AllowFilter = False
        Me.KamataView.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.KamataView.OptionsSelection.EnableAppearanceHideSelection = False
        Me.KamataView.OptionsView.EnableAppearanceEvenRow = True
        Me.KamataView.OptionsView.EnableAppearanceOddRow = True
        Me.GridBand1.AppearanceHeader.Options.UseTextOptions = True
        Me.GridBand1.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridBand1.Caption = "Obračuni kamata"
        Me.GridBand1.Columns.Add(Me.BandedGridColumn1)
        Me.GridBand1.Columns.Add(Me.BandedGridColumn36)
        Me.GridBand1.Columns.Add(Me.BandedGridColumn2)
        Me.GridBand1.Columns.Add(Me.BandedGridColumn12)
        Me.GridBand1.Columns.Add(Me.BandedGridColumn3)
        Me.GridBand1.Name = "GridBand1"
        Me.GridBand1.OptionsBand.AllowMove = False
        Me.GridBand1.Width = 463
        Me.BandedGridColumn1.Caption = "id"
        Me.BandedGridColumn1.FieldName = "id"
        Me.BandedGridColumn1.Name = "BandedGridColumn1"
        Me.BandedGridColumn1.OptionsColumn.AllowEdit = False
        Me.BandedGridColumn1.OptionsColumn.ReadOnly = True
        Me.BandedGridColumn1.OptionsColumn.ShowInCustomizationForm = False
        Me.BandedGridColumn1.OptionsFilter.AllowAutoFilter = False
        Me.BandedGridColumn1.OptionsFilter.AllowFilter = False
        Me.BandedGridColumn1.OptionsFilter.ImmediateUpdateAutoFilter = False
        Me.BandedGridColumn36.Caption = "Locked"
        Me.BandedGridColumn36.ColumnEdit = Me.PictureEdit
        Me.BandedGridColumn36.FieldName = "image"
        Me.BandedGridColumn36.Name = "BandedGridColumn36"
        Me.BandedGridColumn36.OptionsColumn.AllowEdit = False
        Me.BandedGridColumn36.OptionsColumn.AllowMove = False
        Me.BandedGridColumn36.OptionsColumn.AllowSize = False
        Me.BandedGridColumn36.OptionsColumn.FixedWidth = True
        Me.BandedGridColumn36.OptionsColumn.ReadOnly = True
        Me.BandedGridColumn36.OptionsColumn.ShowCaption = False
        Me.BandedGridColumn36.OptionsColumn.ShowInCustomizationForm = False
        Me.BandedGridColumn36.OptionsFilter.AllowAutoFilter = False
        Me.BandedGridColumn36.OptionsFilter.AllowFilter = False
        Me.BandedGridColumn36.OptionsFilter.ImmediateUpdateAutoFilter = False
        Me.BandedGridColumn36.Visible = True
        Me.BandedGridColumn36.Width = 30
        Me.PictureEdit.AllowFocused = False
        Me.PictureEdit.Name = "PictureEdit"
        Me.PictureEdit.NullText = " "
        Me.PictureEdit.PictureStoreMode = DevExpress.XtraEditors.Controls.PictureStoreMode.ByteArray
        Me.PictureEdit.ReadOnly = True
        Me.PictureEdit.ShowMenu = False

    End Sub

End Class
