' Builds the main ribbon form's layout by creating the controls, suspending layout, and
' configuring the split container that holds the item and payment grids, then continues through
' InitializeComponentPart2 to Part5.
Imports InterestInterface

Imports JalnoRo.Functions
Imports System.Data.SqlClient

Imports DevExpress.XtraPrinting
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views
Imports DevExpress.XtraGrid.Views.Card
Imports DevExpress.XtraGrid.Views.Card.ViewInfo
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.ViewInfo

Imports DevExpress.Utils
Imports DevExpress.LookAndFeel


Partial Public Class frmMainForm
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    ''' <summary>
    ''' WithEvents lets Handles clauses bind to this popup menu's events, and the menu is created
    ''' with the components container.
    ''' </summary>
    Private WithEvents KamataGridPopUp As DevExpress.XtraBars.PopupMenu

    'Required by the Windows Form Designer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.SCC = New DevExpress.XtraEditors.SplitContainerControl()
        Me.PanelUplata = New DevExpress.XtraEditors.GroupControl()
        Me.UplataGrid = New DevExpress.XtraGrid.GridControl()
        Me.UplataView = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridView()
        Me.GridBand6 = New DevExpress.XtraGrid.Views.BandedGrid.GridBand()
        Me.BandedGridColumn10 = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.BandedGridColumn29 = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.RepositoryItemTextEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit()
        Me.BandedGridColumn30 = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.RepositoryItemDateEdit2 = New DevExpress.XtraEditors.Repository.RepositoryItemDateEdit()
        Me.BandedGridColumn31 = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.RepositoryItemCalcEdit2 = New DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit()
        Me.StandaloneBarDockControl3 = New DevExpress.XtraBars.StandaloneBarDockControl()
        Me.PanelControl4 = New DevExpress.XtraEditors.PanelControl()
        Me.PanelGlavnica = New DevExpress.XtraEditors.GroupControl()
        Me.StavkaGrid = New DevExpress.XtraGrid.GridControl()
        Me.StavkaView = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridView()
        Me.GridBand2 = New DevExpress.XtraGrid.Views.BandedGrid.GridBand()
        Me.BandedGridColumn11 = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.BandedGridColumn27 = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.BandedGridColumn6 = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.OpisItemEdit = New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit()
        Me.BandedGridColumn7 = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.DatumItemEdit = New DevExpress.XtraEditors.Repository.RepositoryItemDateEdit()
        Me.BandedGridColumn9 = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.GlavnicaItemEdit = New DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit()
        Me.BandedGridColumn8 = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.BandedGridColumn38 = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.StandaloneBarDockControl2 = New DevExpress.XtraBars.StandaloneBarDockControl()
        Me.PanelControl1 = New DevExpress.XtraEditors.PanelControl()
        Me.PanelControl6 = New DevExpress.XtraEditors.PanelControl()
        Me.PanelControl5 = New DevExpress.XtraEditors.PanelControl()
        Me.PanelSimulacija = New DevExpress.XtraEditors.GroupControl()
        Me.PictureEdit4 = New DevExpress.XtraEditors.PictureEdit()
        Me.PictureEdit3 = New DevExpress.XtraEditors.PictureEdit()
        Me.pb_zatvaranje = New DevExpress.XtraEditors.PopupContainerEdit()
        Me.ZatvaranjeContainer = New DevExpress.XtraEditors.PopupContainerControl()
        Me.LabelControl2 = New DevExpress.XtraEditors.LabelControl()
        Me.pb_zatvaranje_default = New DevExpress.XtraEditors.SimpleButton()
        Me.pb_zatvaranje_down = New DevExpress.XtraEditors.SimpleButton()
        Me.pb_zatvaranje_up = New DevExpress.XtraEditors.SimpleButton()
        Me.ZatvaranjeGrid = New DevExpress.XtraGrid.GridControl()
        Me.ZatvaranjeView = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridView()
        Me.GridBand7 = New DevExpress.XtraGrid.Views.BandedGrid.GridBand()
        Me.BandedGridColumn37 = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.BandedGridColumn39 = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.BandedGridColumn40 = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.AktivnoCheckedEdit = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()
        Me.PictureEdit2 = New DevExpress.XtraEditors.PictureEdit()
        Me.CalcEdit = New DevExpress.XtraEditors.PopupContainerEdit()
        Me.CalcContainer = New DevExpress.XtraEditors.PopupContainerControl()
        Me.pb_calc_kalkuliraj = New DevExpress.XtraEditors.SimpleButton()
        Me.CalcIznosRate = New DevExpress.XtraEditors.CalcEdit()
        Me.CalcBrojRata = New DevExpress.XtraEditors.CalcEdit()
        Me.CalcLblIznosRate = New xSpaceLabel()
        Me.CalcLblBrojRata = New xSpaceLabel()
        Me.chk_calc_broj = New DevExpress.XtraEditors.CheckButton()
        Me.chk_calc_iznos = New DevExpress.XtraEditors.CheckButton()
        Me.PictureEdit1 = New DevExpress.XtraEditors.PictureEdit()
        Me.CalcGrid = New DevExpress.XtraGrid.GridControl()
        Me.CalcView = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridColumn98 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn96 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn94 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RepositoryItemPictureEdit8 = New DevExpress.XtraEditors.Repository.RepositoryItemPictureEdit()
        Me.GridView8 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.PanelControl8 = New DevExpress.XtraEditors.PanelControl()
        Me.CalcLblUkupno = New DevExpress.XtraEditors.LabelControl()
        Me.CalcLblUkupnoTitle = New xSpaceLabel()
        Me.pb_rekalkuliraj = New DevExpress.XtraEditors.SimpleButton()
        Me.datum_obracuna_zakljucan = New DevExpress.XtraEditors.CheckButton()
        Me.simulacija_ostatak_postotak = New DevExpress.XtraEditors.LabelControl()
        Me.simulacija_ostatak = New DevExpress.XtraEditors.LabelControl()
        Me.simulacija_uplata = New DevExpress.XtraEditors.LabelControl()
        Me.simulacija_dug = New DevExpress.XtraEditors.LabelControl()
        Me.simulacija_kamata = New DevExpress.XtraEditors.LabelControl()
        Me.simulacija_glavnica = New DevExpress.XtraEditors.LabelControl()
        Me.XSpaceLabel14 = New xSpaceLabel()
        Me.XSpaceLabel10 = New xSpaceLabel()
        Me.XSpaceLabel11 = New xSpaceLabel()
        Me.simulacija_datum = New DevExpress.XtraEditors.DateEdit()
        Me.XSpaceLabel12 = New xSpaceLabel()
        Me.XSpaceLabel15 = New xSpaceLabel()
        Me.XSpaceLabel13 = New xSpaceLabel()
        Me.PanelControl3 = New DevExpress.XtraEditors.PanelControl()
        Me.PanelDuznik = New DevExpress.XtraEditors.GroupControl()
        Me.DuznikOIB = New DevExpress.XtraEditors.TextEdit()
        Me.XSpaceLabel9 = New xSpaceLabel()
        Me.DuznikMjesto = New DevExpress.XtraEditors.TextEdit()
        Me.XSpaceLabel8 = New xSpaceLabel()
        Me.DuznikAdresa = New DevExpress.XtraEditors.TextEdit()
        Me.XSpaceLabel7 = New xSpaceLabel()
        Me.DuznikNaziv = New DevExpress.XtraEditors.TextEdit()
        Me.XSpaceLabel6 = New xSpaceLabel()
        Me.PanelControl2 = New DevExpress.XtraEditors.PanelControl()
        Me.GroupControl3 = New DevExpress.XtraEditors.GroupControl()
        Me.ObracunDug = New DevExpress.XtraEditors.CalcEdit()
        Me.ObracunKamata = New DevExpress.XtraEditors.CalcEdit()
        Me.ObracunUplata = New DevExpress.XtraEditors.CalcEdit()
        Me.ObracunGlavnica = New DevExpress.XtraEditors.CalcEdit()
        Me.KamataGlava = New DevExpress.XtraEditors.LookUpEdit()
        Me.Datum = New DevExpress.XtraEditors.DateEdit()
        Me.Naziv = New DevExpress.XtraEditors.TextEdit()
        Me.XSpaceLabel3 = New xSpaceLabel()
        Me.XSpaceLabel1 = New xSpaceLabel()
        Me.XSpaceLabel2 = New xSpaceLabel()
        Me.PanelControl7 = New DevExpress.XtraEditors.PanelControl()
        Me.PanelKamata = New DevExpress.XtraEditors.GroupControl()
        Me.ObracunKamataGrid = New DevExpress.XtraGrid.GridControl()
        Me.ObracunKamataView = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridView()
        Me.GridBand3 = New DevExpress.XtraGrid.Views.BandedGrid.GridBand()
        Me.BandedGridColumn13 = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.BandedGridColumn14 = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.BandedGridColumn15 = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.RepositoryItemDateEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemDateEdit()
        Me.BandedGridColumn16 = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.BandedGridColumn19 = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.BandedGridColumn20 = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.BandedGridColumn21 = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.BandedGridColumn22 = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.BandedGridColumn17 = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.RepositoryItemCalcEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit()
        Me.BandedGridColumn18 = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.BandedGridColumn23 = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.SmallImages = New DevExpress.Utils.ImageCollection(Me.components)
        Me.RC = New DevExpress.XtraBars.Ribbon.RibbonControl()
        Me.ApplicationMenu1 = New DevExpress.XtraBars.Ribbon.ApplicationMenu(Me.components)
        Me.pb_jalnoro = New DevExpress.XtraBars.BarButtonItem()
        Me.pb_pomoc = New DevExpress.XtraBars.BarButtonItem()
        Me.pb_about = New DevExpress.XtraBars.BarButtonItem()
        Me.pb_config = New DevExpress.XtraBars.BarButtonItem()
        Me.pb_app_exit = New DevExpress.XtraBars.BarButtonItem()
        Me.main_info_status = New DevExpress.XtraBars.BarStaticItem()
        Me.itemSkins = New DevExpress.XtraBars.RibbonGalleryBarItem()
        Me.pb_jalnoro_autorsko_pravo = New DevExpress.XtraBars.BarButtonItem()
        Me.pb_menu_rekalkuliraj = New DevExpress.XtraBars.BarButtonItem()
        Me.pb_menu_obracun_edit = New DevExpress.XtraBars.BarButtonItem()
        Me.pb_menu_obracun_preview = New DevExpress.XtraBars.BarButtonItem()
        Me.pb_menu_obracun_ispis = New DevExpress.XtraBars.BarButtonItem()
        Me.pb_export_pdf = New DevExpress.XtraBars.BarButtonItem()
        Me.pb_export_excel = New DevExpress.XtraBars.BarButtonItem()
        Me.pb_export_rtf = New DevExpress.XtraBars.BarButtonItem()
        Me.pb_export_html = New DevExpress.XtraBars.BarButtonItem()
        Me.pb_www = New DevExpress.XtraBars.BarButtonItem()
        Me.pb_subscription = New DevExpress.XtraBars.BarButtonItem()
        Me.lblNotification = New DevExpress.XtraBars.BarStaticItem()
        Me.LargeImages = New DevExpress.Utils.ImageCollection(Me.components)
        Me.PageWorkPlace = New DevExpress.XtraBars.Ribbon.RibbonPage()
        Me.WorkPlaceSkinGroup = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.RibbonStatusBar = New DevExpress.XtraBars.Ribbon.RibbonStatusBar()
        Me.BM = New DevExpress.XtraBars.BarManager(Me.components)
        Me.Bar1 = New DevExpress.XtraBars.Bar()
        Me.pb_obracun_novi = New DevExpress.XtraBars.BarButtonItem()
        Me.pb_obracun_otvori = New DevExpress.XtraBars.BarButtonItem()
        Me.pb_obracun_obrisi = New DevExpress.XtraBars.BarButtonItem()
        Me.pb_obracun_spremi = New DevExpress.XtraBars.BarButtonItem()
        Me.pb_obracun_zatvori = New DevExpress.XtraBars.BarButtonItem()
        Me.pb_obracun_preview = New DevExpress.XtraBars.BarButtonItem()
        Me.pb_obracun_ispis = New DevExpress.XtraBars.BarButtonItem()
        Me.ExportPopUpMenu = New DevExpress.XtraBars.PopupMenu(Me.components)
        Me.pb_obracun_rekalkuliraj = New DevExpress.XtraBars.BarButtonItem()
        Me.pb_postavke = New DevExpress.XtraBars.BarButtonItem()
        Me.StandaloneBarDockControl1 = New DevExpress.XtraBars.StandaloneBarDockControl()
        Me.MenuGlavnica = New DevExpress.XtraBars.Bar()
        Me.pb_glavnica_nova = New DevExpress.XtraBars.BarButtonItem()
        Me.pb_glavnica_otvori = New DevExpress.XtraBars.BarButtonItem()
        Me.pb_glavnica_obrisi = New DevExpress.XtraBars.BarButtonItem()
        Me.MenuUplata = New DevExpress.XtraBars.Bar()
        Me.pb_uplata_nova = New DevExpress.XtraBars.BarButtonItem()
        Me.pb_uplata_otvori = New DevExpress.XtraBars.BarButtonItem()
        Me.pb_uplata_obrisi = New DevExpress.XtraBars.BarButtonItem()
        Me.barDockControlTop = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlBottom = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlLeft = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlRight = New DevExpress.XtraBars.BarDockControl()
        Me.RepositoryItemPopupContainerEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemPopupContainerEdit()
        Me.ToolTipController1 = New DevExpress.Utils.ToolTipController(Me.components)
        Me.PanelLista = New DevExpress.XtraEditors.GroupControl()
        Me.KamataGrid = New DevExpress.XtraGrid.GridControl()
        Me.KamataView = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridView()
        Me.GridBand1 = New DevExpress.XtraGrid.Views.BandedGrid.GridBand()
        Me.BandedGridColumn1 = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.BandedGridColumn36 = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.PictureEdit = New DevExpress.XtraEditors.Repository.RepositoryItemPictureEdit()
        Me.BandedGridColumn2 = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.BandedGridColumn12 = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.BandedGridColumn3 = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.GridBand4 = New DevExpress.XtraGrid.Views.BandedGrid.GridBand()
        Me.BandedGridColumn24 = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.BandedGridColumn25 = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.BandedGridColumn26 = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.BandedGridColumn28 = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.GridBand5 = New DevExpress.XtraGrid.Views.BandedGrid.GridBand()
        Me.BandedGridColumn32 = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.BandedGridColumn33 = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.BandedGridColumn4 = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.BandedGridColumn5 = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.BandedGridColumn34 = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.BandedGridColumn35 = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.pb_search = New DevExpress.XtraEditors.SimpleButton()
        Me.text_search = New DevExpress.XtraEditors.TextEdit()
        Me.FormPanel = New DevExpress.XtraEditors.PanelControl()
        Me.XtraTabControl1 = New DevExpress.XtraTab.XtraTabControl()
        Me.XtraTabPage1 = New DevExpress.XtraTab.XtraTabPage()
        Me.XtraTabPage2 = New DevExpress.XtraTab.XtraTabPage()
        Me.PanelObracun = New DevExpress.XtraEditors.PanelControl()
        Me.XtraTabPage3 = New DevExpress.XtraTab.XtraTabPage()
        Me.ContainerPanel = New DevExpress.XtraEditors.PanelControl()
        Me.PanelInfo = New DevExpress.XtraEditors.GroupControl()
        Me.InfoDateFrom = New DevExpress.XtraEditors.LabelControl()
        Me.InfoVersion = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl()
        Me.InfoPicture = New DevExpress.XtraEditors.PictureEdit()
        Me.pb_info_close = New DevExpress.XtraEditors.SimpleButton()
        Me.pb_update_whatsnew = New DevExpress.XtraEditors.SimpleButton()
        Me.pb_update = New DevExpress.XtraEditors.SimpleButton()
        Me.XSpaceLabel5 = New xSpaceLabel()
        Me.XSpaceLabel4 = New xSpaceLabel()
        Me.MDIManager = New DevExpress.XtraTabbedMdi.XtraTabbedMdiManager(Me.components)
        Me.pb_product_type = New DevExpress.XtraBars.BarButtonItem()
        Me.GroupRegistryEquipment = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.KamataGridPopUp = New DevExpress.XtraBars.PopupMenu(Me.components)
        CType(Me.SCC, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SCC.SuspendLayout()
        CType(Me.PanelUplata, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelUplata.SuspendLayout()
        CType(Me.UplataGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UplataView, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemTextEdit1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemDateEdit2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemDateEdit2.VistaTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemCalcEdit2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelControl4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelGlavnica, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelGlavnica.SuspendLayout()
        CType(Me.StavkaGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StavkaView, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.OpisItemEdit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DatumItemEdit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DatumItemEdit.VistaTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GlavnicaItemEdit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl1.SuspendLayout()
        CType(Me.PanelControl6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelControl5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelSimulacija, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelSimulacija.SuspendLayout()
        CType(Me.PictureEdit4.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureEdit3.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pb_zatvaranje.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ZatvaranjeContainer, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ZatvaranjeContainer.SuspendLayout()
        CType(Me.ZatvaranjeGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ZatvaranjeView, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AktivnoCheckedEdit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureEdit2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CalcEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CalcContainer, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.CalcContainer.SuspendLayout()
        CType(Me.CalcIznosRate.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CalcBrojRata.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureEdit1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CalcGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CalcView, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemPictureEdit8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelControl8, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl8.SuspendLayout()
        CType(Me.simulacija_datum.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.simulacija_datum.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelControl3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelDuznik, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelDuznik.SuspendLayout()
        CType(Me.DuznikOIB.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DuznikMjesto.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DuznikAdresa.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DuznikNaziv.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GroupControl3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl3.SuspendLayout()
        CType(Me.ObracunDug.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ObracunKamata.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ObracunUplata.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ObracunGlavnica.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.KamataGlava.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Datum.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Datum.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Naziv.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelControl7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelKamata, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelKamata.SuspendLayout()
        CType(Me.ObracunKamataGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ObracunKamataView, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemDateEdit1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemDateEdit1.VistaTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemCalcEdit1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SmallImages, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ApplicationMenu1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LargeImages, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BM, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ExportPopUpMenu, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemPopupContainerEdit1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelLista, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelLista.SuspendLayout()
        CType(Me.KamataGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.KamataView, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureEdit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.text_search.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FormPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.FormPanel.SuspendLayout()
        CType(Me.XtraTabControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.XtraTabControl1.SuspendLayout()
        Me.XtraTabPage1.SuspendLayout()
        Me.XtraTabPage2.SuspendLayout()
        CType(Me.PanelObracun, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelObracun.SuspendLayout()
        Me.XtraTabPage3.SuspendLayout()
        CType(Me.ContainerPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContainerPanel.SuspendLayout()
        CType(Me.PanelInfo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelInfo.SuspendLayout()
        CType(Me.InfoPicture.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MDIManager, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.KamataGridPopUp, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'SCC
        '
        Me.SCC.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SCC.Horizontal = False
        Me.SCC.Location = New System.Drawing.Point(0, 0)
        Me.SCC.Name = "SCC"
        Me.SCC.Panel1.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.SCC.Panel1.Controls.Add(Me.PanelUplata)
        Me.SCC.Panel1.Controls.Add(Me.PanelControl4)
        Me.SCC.Panel1.Controls.Add(Me.PanelGlavnica)
        Me.SCC.Panel1.Controls.Add(Me.PanelControl1)
        Me.SCC.Panel1.Padding = New System.Windows.Forms.Padding(5, 0, 0, 0)
        Me.SCC.Panel1.Text = "Panel1"
        Me.SCC.Panel2.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.SCC.Panel2.Controls.Add(Me.PanelControl7)
        Me.SCC.Panel2.Controls.Add(Me.PanelKamata)
        Me.SCC.Panel2.Padding = New System.Windows.Forms.Padding(5, 0, 0, 0)
        Me.SCC.Panel2.Text = "Panel2"
        Me.SCC.Size = New System.Drawing.Size(1229, 459)
        Me.SCC.SplitterPosition = 382
        Me.ToolTipController1.SetSuperTip(Me.SCC, Nothing)
        Me.SCC.TabIndex = 6
        Me.SCC.Text = "SplitContainerControl1"
        '
        'PanelUplata
        '
        Me.PanelUplata.Controls.Add(Me.UplataGrid)
        Me.PanelUplata.Controls.Add(Me.StandaloneBarDockControl3)
        Me.PanelUplata.Dock = System.Windows.Forms.DockStyle.Left
        Me.PanelUplata.Location = New System.Drawing.Point(579, 157)
        Me.PanelUplata.Name = "PanelUplata"
        Me.PanelUplata.Size = New System.Drawing.Size(411, 225)
        Me.ToolTipController1.SetSuperTip(Me.PanelUplata, Nothing)
        Me.PanelUplata.TabIndex = 5
        Me.PanelUplata.Text = "Uplate"
        '
        'UplataGrid
        '
        Me.UplataGrid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UplataGrid.EmbeddedNavigator.Name = ""
        Me.UplataGrid.Location = New System.Drawing.Point(2, 63)
        Me.UplataGrid.MainView = Me.UplataView
        Me.UplataGrid.Name = "UplataGrid"
        Me.UplataGrid.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepositoryItemTextEdit1, Me.RepositoryItemDateEdit2, Me.RepositoryItemCalcEdit2})
        Me.UplataGrid.Size = New System.Drawing.Size(407, 160)
        Me.UplataGrid.TabIndex = 8
        Me.UplataGrid.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.UplataView})
        '
        'UplataView
        '
        Me.UplataView.Bands.AddRange(New DevExpress.XtraGrid.Views.BandedGrid.GridBand() {Me.GridBand6})
        Me.UplataView.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.UplataView.Columns.AddRange(New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn() {Me.BandedGridColumn10, Me.BandedGridColumn29, Me.BandedGridColumn30, Me.BandedGridColumn31})
        Me.UplataView.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.UplataView.GridControl = Me.UplataGrid
        Me.UplataView.Name = "UplataView"
        Me.UplataView.NewItemRowText = "Kliknite ovdje za dodavanje novog reda"
        Me.UplataView.OptionsBehavior.Editable = False
        Me.UplataView.OptionsCustomization.AllowFilter = False
        Me.UplataView.OptionsCustomization.AllowGroup = False
        Me.UplataView.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.UplataView.OptionsSelection.EnableAppearanceHideSelection = False
        Me.UplataView.OptionsView.EnableAppearanceEvenRow = True
        Me.UplataView.OptionsView.EnableAppearanceOddRow = True
        Me.UplataView.OptionsView.ShowGroupPanel = False
        Me.UplataView.OptionsView.ShowIndicator = False
        '
        'GridBand6
        '
        Me.GridBand6.AppearanceHeader.Options.UseTextOptions = True
        Me.GridBand6.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridBand6.Caption = "Uplate"
        Me.GridBand6.Columns.Add(Me.BandedGridColumn10)
        Me.GridBand6.Columns.Add(Me.BandedGridColumn29)
        Me.GridBand6.Columns.Add(Me.BandedGridColumn30)
        Me.GridBand6.Columns.Add(Me.BandedGridColumn31)
        Me.GridBand6.Name = "GridBand6"
        Me.GridBand6.Width = 447
        '
        'BandedGridColumn10
        '
        Me.BandedGridColumn10.Caption = "id"
        Me.BandedGridColumn10.FieldName = "id"
        Me.BandedGridColumn10.Name = "BandedGridColumn10"
        Me.BandedGridColumn10.OptionsColumn.AllowEdit = False
        Me.BandedGridColumn10.OptionsColumn.ReadOnly = True
        Me.BandedGridColumn10.OptionsFilter.AllowAutoFilter = False
        Me.BandedGridColumn10.OptionsFilter.AllowFilter = False
        Me.BandedGridColumn10.OptionsFilter.ImmediateUpdateAutoFilter = False
        '
        'BandedGridColumn29
        '
        Me.BandedGridColumn29.Caption = "Opis"
        Me.BandedGridColumn29.ColumnEdit = Me.RepositoryItemTextEdit1
        Me.BandedGridColumn29.FieldName = "opis"
        Me.BandedGridColumn29.Name = "BandedGridColumn29"
        Me.BandedGridColumn29.OptionsColumn.AllowEdit = False
        Me.BandedGridColumn29.OptionsColumn.AllowGroup = DevExpress.Utils.DefaultBoolean.[False]
        Me.BandedGridColumn29.OptionsColumn.AllowMove = False
        Me.BandedGridColumn29.OptionsColumn.ReadOnly = True
        Me.BandedGridColumn29.OptionsFilter.AllowAutoFilter = False
        Me.BandedGridColumn29.OptionsFilter.AllowFilter = False
        Me.BandedGridColumn29.OptionsFilter.ImmediateUpdateAutoFilter = False
        Me.BandedGridColumn29.Visible = True
        Me.BandedGridColumn29.Width = 297
        '
        'RepositoryItemTextEdit1
        '
        Me.RepositoryItemTextEdit1.AutoHeight = False
        Me.RepositoryItemTextEdit1.MaxLength = 250
        Me.RepositoryItemTextEdit1.Name = "RepositoryItemTextEdit1"
        '
        'BandedGridColumn30
        '
        Me.BandedGridColumn30.Caption = "Datum"
        Me.BandedGridColumn30.ColumnEdit = Me.RepositoryItemDateEdit2
        Me.BandedGridColumn30.DisplayFormat.FormatString = "d"
        Me.BandedGridColumn30.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.BandedGridColumn30.FieldName = "datum"
        Me.BandedGridColumn30.Name = "BandedGridColumn30"
        Me.BandedGridColumn30.OptionsColumn.AllowEdit = False
        Me.BandedGridColumn30.OptionsColumn.AllowGroup = DevExpress.Utils.DefaultBoolean.[False]
        Me.BandedGridColumn30.OptionsColumn.AllowMove = False
        Me.BandedGridColumn30.OptionsColumn.ReadOnly = True
        Me.BandedGridColumn30.OptionsFilter.AllowAutoFilter = False
        Me.BandedGridColumn30.OptionsFilter.AllowFilter = False
        Me.BandedGridColumn30.OptionsFilter.ImmediateUpdateAutoFilter = False
        Me.BandedGridColumn30.Visible = True
        '
        'RepositoryItemDateEdit2
        '
        Me.RepositoryItemDateEdit2.AutoHeight = False
        Me.RepositoryItemDateEdit2.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RepositoryItemDateEdit2.Name = "RepositoryItemDateEdit2"
        Me.RepositoryItemDateEdit2.NullDate = ""
        Me.RepositoryItemDateEdit2.VistaTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        '
        'BandedGridColumn31
        '
        Me.BandedGridColumn31.AppearanceCell.Options.UseTextOptions = True
        Me.BandedGridColumn31.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.BandedGridColumn31.AppearanceHeader.Options.UseTextOptions = True
        Me.BandedGridColumn31.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.BandedGridColumn31.Caption = "Iznos"
        Me.BandedGridColumn31.ColumnEdit = Me.RepositoryItemCalcEdit2
        Me.BandedGridColumn31.DisplayFormat.FormatString = "n2"
        Me.BandedGridColumn31.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.BandedGridColumn31.FieldName = "iznos"
        Me.BandedGridColumn31.Name = "BandedGridColumn31"
        Me.BandedGridColumn31.OptionsColumn.AllowEdit = False
        Me.BandedGridColumn31.OptionsColumn.AllowGroup = DevExpress.Utils.DefaultBoolean.[False]
        Me.BandedGridColumn31.OptionsColumn.AllowMove = False
        Me.BandedGridColumn31.OptionsColumn.ReadOnly = True
        Me.BandedGridColumn31.OptionsFilter.AllowAutoFilter = False
        Me.BandedGridColumn31.OptionsFilter.AllowFilter = False
        Me.BandedGridColumn31.OptionsFilter.ImmediateUpdateAutoFilter = False
        Me.BandedGridColumn31.Visible = True
        '
        'RepositoryItemCalcEdit2
        '
        Me.RepositoryItemCalcEdit2.AutoHeight = False
        Me.RepositoryItemCalcEdit2.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RepositoryItemCalcEdit2.DisplayFormat.FormatString = "n2"
        Me.RepositoryItemCalcEdit2.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.RepositoryItemCalcEdit2.EditFormat.FormatString = "n2"
        Me.RepositoryItemCalcEdit2.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.RepositoryItemCalcEdit2.Mask.EditMask = "n2"
        Me.RepositoryItemCalcEdit2.Name = "RepositoryItemCalcEdit2"
        '
        'StandaloneBarDockControl3
        '
        Me.StandaloneBarDockControl3.AutoSize = True
        Me.StandaloneBarDockControl3.AutoSizeInLayoutControl = True
        Me.StandaloneBarDockControl3.Dock = System.Windows.Forms.DockStyle.Top
        Me.StandaloneBarDockControl3.Location = New System.Drawing.Point(2, 20)
        Me.StandaloneBarDockControl3.Name = "StandaloneBarDockControl3"
        Me.StandaloneBarDockControl3.Size = New System.Drawing.Size(407, 43)
        Me.ToolTipController1.SetSuperTip(Me.StandaloneBarDockControl3, Nothing)
        Me.StandaloneBarDockControl3.Text = "StandaloneBarDockControl3"
        '
        'PanelControl4
        '
        Me.PanelControl4.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.PanelControl4.Dock = System.Windows.Forms.DockStyle.Left
        Me.PanelControl4.Location = New System.Drawing.Point(576, 157)
        Me.PanelControl4.Name = "PanelControl4"
        Me.PanelControl4.Size = New System.Drawing.Size(3, 225)
        Me.ToolTipController1.SetSuperTip(Me.PanelControl4, Nothing)
        Me.PanelControl4.TabIndex = 18
        '
        'PanelGlavnica
        '
        Me.PanelGlavnica.Controls.Add(Me.StavkaGrid)
        Me.PanelGlavnica.Controls.Add(Me.StandaloneBarDockControl2)
        Me.PanelGlavnica.Dock = System.Windows.Forms.DockStyle.Left
        Me.PanelGlavnica.Location = New System.Drawing.Point(5, 157)
        Me.PanelGlavnica.Name = "PanelGlavnica"
        Me.PanelGlavnica.Size = New System.Drawing.Size(571, 225)
        Me.ToolTipController1.SetSuperTip(Me.PanelGlavnica, Nothing)
        Me.PanelGlavnica.TabIndex = 3
        Me.PanelGlavnica.Text = "Predmet obračuna"
        '
        'StavkaGrid
        '
        Me.StavkaGrid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.StavkaGrid.EmbeddedNavigator.Name = ""
        Me.StavkaGrid.Location = New System.Drawing.Point(2, 63)
        Me.StavkaGrid.MainView = Me.StavkaView
        Me.StavkaGrid.Name = "StavkaGrid"
        Me.StavkaGrid.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.OpisItemEdit, Me.DatumItemEdit, Me.GlavnicaItemEdit})
        Me.StavkaGrid.Size = New System.Drawing.Size(567, 160)
        Me.StavkaGrid.TabIndex = 8
        Me.StavkaGrid.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.StavkaView})
        '
        'StavkaView
        '
        Me.StavkaView.Bands.AddRange(New DevExpress.XtraGrid.Views.BandedGrid.GridBand() {Me.GridBand2})
        Me.StavkaView.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.StavkaView.Columns.AddRange(New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn() {Me.BandedGridColumn11, Me.BandedGridColumn27, Me.BandedGridColumn6, Me.BandedGridColumn7, Me.BandedGridColumn9, Me.BandedGridColumn8, Me.BandedGridColumn38})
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
        '
        'GridBand2
        '
        Me.GridBand2.AppearanceHeader.Options.UseTextOptions = True
        Me.GridBand2.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridBand2.Caption = "Obračun"
        Me.GridBand2.Columns.Add(Me.BandedGridColumn11)
        Me.GridBand2.Columns.Add(Me.BandedGridColumn27)
        Me.GridBand2.Columns.Add(Me.BandedGridColumn6)
        Me.GridBand2.Columns.Add(Me.BandedGridColumn7)
        Me.GridBand2.Columns.Add(Me.BandedGridColumn9)
        Me.GridBand2.Columns.Add(Me.BandedGridColumn8)
        Me.GridBand2.Columns.Add(Me.BandedGridColumn38)
        Me.GridBand2.Name = "GridBand2"
        Me.GridBand2.Width = 657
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
        'BandedGridColumn27
        '
        Me.BandedGridColumn27.Caption = "Vrsta"
        Me.BandedGridColumn27.FieldName = "vrsta"
        Me.BandedGridColumn27.Name = "BandedGridColumn27"
        Me.BandedGridColumn27.OptionsColumn.AllowEdit = False
        Me.BandedGridColumn27.OptionsColumn.AllowGroup = DevExpress.Utils.DefaultBoolean.[False]
        Me.BandedGridColumn27.OptionsColumn.AllowMove = False
        Me.BandedGridColumn27.OptionsColumn.ReadOnly = True
        Me.BandedGridColumn27.OptionsFilter.AllowAutoFilter = False
        Me.BandedGridColumn27.OptionsFilter.AllowFilter = False
        Me.BandedGridColumn27.OptionsFilter.ImmediateUpdateAutoFilter = False
        Me.BandedGridColumn27.Visible = True
        '
        'BandedGridColumn6
        '
        Me.BandedGridColumn6.Caption = "Opis"
        Me.BandedGridColumn6.ColumnEdit = Me.OpisItemEdit
        Me.BandedGridColumn6.FieldName = "opis"
        Me.BandedGridColumn6.Name = "BandedGridColumn6"
        Me.BandedGridColumn6.OptionsColumn.AllowEdit = False
        Me.BandedGridColumn6.OptionsColumn.AllowGroup = DevExpress.Utils.DefaultBoolean.[False]
        Me.BandedGridColumn6.OptionsColumn.AllowMove = False
        Me.BandedGridColumn6.OptionsColumn.ReadOnly = True
        Me.BandedGridColumn6.OptionsFilter.AllowAutoFilter = False
        Me.BandedGridColumn6.OptionsFilter.AllowFilter = False
        Me.BandedGridColumn6.OptionsFilter.ImmediateUpdateAutoFilter = False
        Me.BandedGridColumn6.Visible = True
        Me.BandedGridColumn6.Width = 297
        '
        'OpisItemEdit
        '
        Me.OpisItemEdit.AutoHeight = False
        Me.OpisItemEdit.MaxLength = 250
        Me.OpisItemEdit.Name = "OpisItemEdit"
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
        Me.BandedGridColumn7.OptionsColumn.AllowGroup = DevExpress.Utils.DefaultBoolean.[False]
        Me.BandedGridColumn7.OptionsColumn.AllowMove = False
        Me.BandedGridColumn7.OptionsColumn.ReadOnly = True
        Me.BandedGridColumn7.OptionsFilter.AllowAutoFilter = False
        Me.BandedGridColumn7.OptionsFilter.AllowFilter = False
        Me.BandedGridColumn7.OptionsFilter.ImmediateUpdateAutoFilter = False
        Me.BandedGridColumn7.Visible = True
        '
        'DatumItemEdit
        '
        Me.DatumItemEdit.AutoHeight = False
        Me.DatumItemEdit.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.DatumItemEdit.Name = "DatumItemEdit"
        Me.DatumItemEdit.NullDate = ""
        Me.DatumItemEdit.VistaTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        '
        'BandedGridColumn9
        '
        Me.BandedGridColumn9.AppearanceCell.Options.UseTextOptions = True
        Me.BandedGridColumn9.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.BandedGridColumn9.AppearanceHeader.Options.UseTextOptions = True
        Me.BandedGridColumn9.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.BandedGridColumn9.Caption = "Duguje"
        Me.BandedGridColumn9.ColumnEdit = Me.GlavnicaItemEdit
        Me.BandedGridColumn9.DisplayFormat.FormatString = "n2"
        Me.BandedGridColumn9.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.BandedGridColumn9.FieldName = "duguje"
        Me.BandedGridColumn9.Name = "BandedGridColumn9"
        Me.BandedGridColumn9.OptionsColumn.AllowEdit = False
        Me.BandedGridColumn9.OptionsColumn.AllowGroup = DevExpress.Utils.DefaultBoolean.[False]
        Me.BandedGridColumn9.OptionsColumn.AllowMove = False
        Me.BandedGridColumn9.OptionsColumn.ReadOnly = True
        Me.BandedGridColumn9.OptionsFilter.AllowAutoFilter = False
        Me.BandedGridColumn9.OptionsFilter.AllowFilter = False
        Me.BandedGridColumn9.OptionsFilter.ImmediateUpdateAutoFilter = False
        Me.BandedGridColumn9.Visible = True
        '
        'GlavnicaItemEdit
        '
        Me.GlavnicaItemEdit.AutoHeight = False
        Me.GlavnicaItemEdit.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.GlavnicaItemEdit.DisplayFormat.FormatString = "n2"
        Me.GlavnicaItemEdit.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.InitializeComponentPart2()
        Me.InitializeComponentPart3()
        Me.InitializeComponentPart4()
        Me.InitializeComponentPart5()
    End Sub
End Class
