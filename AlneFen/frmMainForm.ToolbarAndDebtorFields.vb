Partial Class frmMainForm
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    ''' <summary>
    ''' Each field is declared Friend WithEvents, so every handler in this class whose Handles
    ''' clause names a field is attached when the field is assigned. Assigning a different instance
    ''' moves those handlers to the new object, and setting the field to Nothing detaches them.
    ''' Renaming a field therefore also means updating every Handles clause that names it.
    ''' </summary>
    Friend WithEvents BandedGridColumn13 As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents BandedGridColumn14 As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents BandedGridColumn15 As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents BandedGridColumn16 As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents BandedGridColumn17 As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents BandedGridColumn18 As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents BandedGridColumn19 As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents BandedGridColumn20 As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents BandedGridColumn21 As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents BandedGridColumn22 As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    ''' <summary>
    ''' Repository items are editor templates rather than placed controls, and one instance can
    ''' serve several grid columns at once, so changing a property here changes the editor of every
    ''' column that uses it.
    ''' </summary>
    Friend WithEvents RepositoryItemDateEdit1 As DevExpress.XtraEditors.Repository.RepositoryItemDateEdit
    Friend WithEvents RepositoryItemCalcEdit1 As DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit
    Friend WithEvents BandedGridColumn23 As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents ContainerPanel As DevExpress.XtraEditors.PanelControl
    ''' <summary>
    ''' A DevExpress Bar can be hosted in a StandaloneBarDockControl instead of on a form edge,
    ''' which lets a toolbar sit inside a panel's layout and move with it.
    ''' </summary>
    Friend WithEvents Bar1 As DevExpress.XtraBars.Bar
    Friend WithEvents StandaloneBarDockControl1 As DevExpress.XtraBars.StandaloneBarDockControl
    ''' <summary>
    ''' Bar button items report clicks through ItemClick rather than a control Click event, so
    ''' handlers for these fields are bound to ItemClick.
    ''' </summary>
    Friend WithEvents pb_obracun_novi As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents pb_obracun_otvori As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents pb_obracun_obrisi As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents pb_obracun_ispis As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents pb_obracun_spremi As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents pb_obracun_zatvori As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents PanelControl1 As DevExpress.XtraEditors.PanelControl
    ''' <summary>
    ''' A GroupControl is a panel with a caption, and the controls inside it are laid out and hidden
    ''' together with it.
    ''' </summary>
    Friend WithEvents PanelDuznik As DevExpress.XtraEditors.GroupControl
    Friend WithEvents DuznikMjesto As DevExpress.XtraEditors.TextEdit
    Friend WithEvents XSpaceLabel8 As xSpaceLabel
    Friend WithEvents DuznikAdresa As DevExpress.XtraEditors.TextEdit
    Friend WithEvents XSpaceLabel7 As xSpaceLabel
    Friend WithEvents DuznikNaziv As DevExpress.XtraEditors.TextEdit
    Friend WithEvents XSpaceLabel6 As xSpaceLabel
    Friend WithEvents pb_obracun_rekalkuliraj As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents StandaloneBarDockControl2 As DevExpress.XtraBars.StandaloneBarDockControl
    Friend WithEvents MenuGlavnica As DevExpress.XtraBars.Bar
    Friend WithEvents pb_glavnica_nova As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents pb_glavnica_obrisi As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents pb_glavnica_otvori As DevExpress.XtraBars.BarButtonItem
    ''' <summary>
    ''' Columns added to a banded view appear only when they belong to a band such as GridBand4.
    ''' </summary>
    Friend WithEvents BandedGridColumn24 As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents BandedGridColumn25 As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents BandedGridColumn26 As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents GridBand4 As DevExpress.XtraGrid.Views.BandedGrid.GridBand
    Friend WithEvents pb_obracun_preview As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents pb_about As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents pb_app_exit As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents pb_pomoc As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents pb_config As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents DuznikOIB As DevExpress.XtraEditors.TextEdit
    Friend WithEvents XSpaceLabel9 As xSpaceLabel
    Friend WithEvents pb_postavke As DevExpress.XtraBars.BarButtonItem
    ''' <summary>
    ''' The three xSpaceLabel fields after this group are typed by a class of this program rather
    ''' than by DevExpress, so their members come from that class.
    ''' </summary>
    Friend WithEvents PanelSimulacija As DevExpress.XtraEditors.GroupControl
    Friend WithEvents XSpaceLabel10 As xSpaceLabel
    Friend WithEvents XSpaceLabel11 As xSpaceLabel
    Friend WithEvents XSpaceLabel12 As xSpaceLabel

End Class
