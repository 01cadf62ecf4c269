<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSetup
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSetup))
        Me.pb_izlaz = New DevExpress.XtraEditors.SimpleButton
        Me.pb_spremi = New DevExpress.XtraEditors.SimpleButton
        Me.PanelKamataError = New DevExpress.XtraEditors.PanelControl
        Me.pb_refresh_data = New DevExpress.XtraEditors.SimpleButton
        Me.lblKamataError = New DevExpress.XtraEditors.LabelControl
        Me.PanelKamata = New DevExpress.XtraEditors.PanelControl
        Me.KamL1 = New DevExpress.XtraEditors.CheckedListBoxControl
        Me.KamL2 = New DevExpress.XtraEditors.ListBoxControl
        Me.LabelControl6 = New DevExpress.XtraEditors.LabelControl
        Me.LabelControl7 = New DevExpress.XtraEditors.LabelControl
        Me.Country = New DevExpress.XtraEditors.RadioGroup
        Me.PanelLokalizacija = New DevExpress.XtraEditors.GroupControl
        Me.InfoPicture = New DevExpress.XtraEditors.PictureEdit
        Me.PanelKamatneListe = New DevExpress.XtraEditors.GroupControl
        Me.lblKamataProgress = New DevExpress.XtraEditors.LabelControl
        Me.TC = New DevExpress.XtraTab.XtraTabControl
        Me.PageLokalizacija = New DevExpress.XtraTab.XtraTabPage
        Me.LicCtrl = New JalnoRo.Licensing.LicenseInfoControl
        Me.PagePrint = New DevExpress.XtraTab.XtraTabPage
        Me.GroupControl4 = New DevExpress.XtraEditors.GroupControl
        Me.PictureEdit2 = New DevExpress.XtraEditors.PictureEdit
        Me.MarginBottom = New DevExpress.XtraEditors.CalcEdit
        Me.XSpaceLabel3 = New xSpaceLabel
        Me.MarginTop = New DevExpress.XtraEditors.CalcEdit
        Me.XSpaceLabel2 = New xSpaceLabel
        Me.PageKamate = New DevExpress.XtraTab.XtraTabPage
        Me.VrstaGrid = New DevExpress.XtraGrid.GridControl
        Me.VrstaView = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridView
        Me.GridBand1 = New DevExpress.XtraGrid.Views.BandedGrid.GridBand
        Me.BandedGridColumn3 = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
        Me.PictureEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemPictureEdit
        Me.BandedGridColumn2 = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
        Me.BandedGridColumn1 = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
        Me.StandaloneBarDockControl1 = New DevExpress.XtraBars.StandaloneBarDockControl
        Me.BarDockControl1 = New DevExpress.XtraBars.BarDockControl
        Me.PageZatvaranje = New DevExpress.XtraTab.XtraTabPage
        Me.ZatvaranjeGrid = New DevExpress.XtraGrid.GridControl
        Me.ZatvaranjeView = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridView
        Me.GridBand2 = New DevExpress.XtraGrid.Views.BandedGrid.GridBand
        Me.BandedGridColumn5 = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
        Me.BandedGridColumn4 = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
        Me.BandedGridColumn7 = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
        Me.AktivnoCheckedEdit = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
        Me.BandedGridColumn6 = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
        Me.StandaloneBarDockControl2 = New DevExpress.XtraBars.StandaloneBarDockControl
        Me.BM = New DevExpress.XtraBars.BarManager(Me.components)
        Me.MenuKamata = New DevExpress.XtraBars.Bar
        Me.pb_nova_vrsta = New DevExpress.XtraBars.BarButtonItem
        Me.pb_edit_vrsta = New DevExpress.XtraBars.BarButtonItem
        Me.pb_delete_vrsta = New DevExpress.XtraBars.BarButtonItem
        Me.Bar1 = New DevExpress.XtraBars.Bar
        Me.pb_zatvaranje_up = New DevExpress.XtraBars.BarButtonItem
        Me.pb_zatvaranje_down = New DevExpress.XtraBars.BarButtonItem
        Me.barDockControlTop = New DevExpress.XtraBars.BarDockControl
        Me.barDockControlBottom = New DevExpress.XtraBars.BarDockControl
        Me.barDockControlLeft = New DevExpress.XtraBars.BarDockControl
        Me.barDockControlRight = New DevExpress.XtraBars.BarDockControl
        Me.pb_novi = New DevExpress.XtraBars.BarButtonItem
        Me.pb_izmjeni = New DevExpress.XtraBars.BarButtonItem
        Me.pb_obrisi = New DevExpress.XtraBars.BarButtonItem
        CType(Me.PanelKamataError, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelKamataError.SuspendLayout()
        CType(Me.PanelKamata, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelKamata.SuspendLayout()
        CType(Me.KamL1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.KamL2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Country.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelLokalizacija, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelLokalizacija.SuspendLayout()
        CType(Me.InfoPicture.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelKamatneListe, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelKamatneListe.SuspendLayout()
        CType(Me.TC, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TC.SuspendLayout()
        Me.PageLokalizacija.SuspendLayout()
        Me.PagePrint.SuspendLayout()
        CType(Me.GroupControl4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl4.SuspendLayout()
        CType(Me.PictureEdit2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MarginBottom.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MarginTop.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PageKamate.SuspendLayout()
        CType(Me.VrstaGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.VrstaView, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureEdit1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PageZatvaranje.SuspendLayout()
        CType(Me.ZatvaranjeGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ZatvaranjeView, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AktivnoCheckedEdit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BM, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pb_izlaz
        '
        Me.pb_izlaz.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pb_izlaz.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pb_izlaz.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.pb_izlaz.Image = My.Resources.Resources.undo
        Me.pb_izlaz.Location = New System.Drawing.Point(401, 472)
        Me.pb_izlaz.Name = "pb_izlaz"
        Me.pb_izlaz.Size = New System.Drawing.Size(103, 35)
        Me.pb_izlaz.TabIndex = 103
        Me.pb_izlaz.Text = "Izlaz"
        '
        'pb_spremi
        '
        Me.pb_spremi.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pb_spremi.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pb_spremi.Image = My.Resources.Resources.ok
        Me.pb_spremi.Location = New System.Drawing.Point(292, 472)
        Me.pb_spremi.Name = "pb_spremi"
        Me.pb_spremi.Size = New System.Drawing.Size(103, 35)
        Me.pb_spremi.TabIndex = 102
        Me.pb_spremi.Text = "Spremi"
        '
        'PanelKamataError
        '
        Me.PanelKamataError.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.PanelKamataError.Controls.Add(Me.pb_refresh_data)
        Me.PanelKamataError.Controls.Add(Me.lblKamataError)
        Me.PanelKamataError.Location = New System.Drawing.Point(176, 9)
        Me.PanelKamataError.Name = "PanelKamataError"
        Me.PanelKamataError.Size = New System.Drawing.Size(233, 62)
        Me.PanelKamataError.TabIndex = 8
        Me.PanelKamataError.Visible = False
        '
        'pb_refresh_data
        '
        Me.pb_refresh_data.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pb_refresh_data.Image = My.Resources.Resources.Refresh1
        Me.pb_refresh_data.Location = New System.Drawing.Point(3, 22)
        Me.pb_refresh_data.Name = "pb_refresh_data"
        Me.pb_refresh_data.Size = New System.Drawing.Size(133, 37)
        Me.pb_refresh_data.TabIndex = 8
        Me.pb_refresh_data.Text = "Pokušaj ponovno"
        '
        'lblKamataError
        '
        Me.lblKamataError.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblKamataError.Appearance.ForeColor = System.Drawing.Color.Red
        Me.lblKamataError.Appearance.Options.UseForeColor = True
        Me.lblKamataError.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Vertical
        Me.lblKamataError.Location = New System.Drawing.Point(3, 3)
        Me.lblKamataError.Name = "lblKamataError"
        Me.lblKamataError.Size = New System.Drawing.Size(227, 13)
        Me.lblKamataError.TabIndex = 7
        Me.lblKamataError.Text = "---"
        '
        'PanelKamata
        '
        Me.PanelKamata.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PanelKamata.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.PanelKamata.Controls.Add(Me.KamL1)
        Me.PanelKamata.Controls.Add(Me.KamL2)
        Me.PanelKamata.Controls.Add(Me.LabelControl6)
        Me.PanelKamata.Controls.Add(Me.LabelControl7)
        Me.PanelKamata.Location = New System.Drawing.Point(5, 26)
        Me.PanelKamata.Name = "PanelKamata"
        Me.PanelKamata.Size = New System.Drawing.Size(468, 105)
        Me.PanelKamata.TabIndex = 6
        Me.PanelKamata.Visible = False
        '
        'KamL1
        '
        Me.KamL1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.KamL1.CheckOnClick = True
        Me.KamL1.DisplayMember = "dod_naziv"
        Me.KamL1.Location = New System.Drawing.Point(2, 18)
        Me.KamL1.Name = "KamL1"
        Me.KamL1.Size = New System.Drawing.Size(226, 84)
        Me.KamL1.TabIndex = 3
        Me.KamL1.ValueMember = "guid"
        '
        'KamL2
        '
        Me.KamL2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.KamL2.DisplayMember = "dod_naziv"
        Me.KamL2.Location = New System.Drawing.Point(234, 18)
        Me.KamL2.Name = "KamL2"
        Me.KamL2.Size = New System.Drawing.Size(226, 84)
        Me.KamL2.TabIndex = 5
        Me.KamL2.ValueMember = "guid"
        '
        'LabelControl6
        '
        Me.LabelControl6.Location = New System.Drawing.Point(1, 0)
        Me.LabelControl6.Name = "LabelControl6"
        Me.LabelControl6.Size = New System.Drawing.Size(50, 13)
        Me.LabelControl6.TabIndex = 4
        Me.LabelControl6.Text = "Dostupne:"
        '
        'LabelControl7
        '
        Me.LabelControl7.Location = New System.Drawing.Point(233, 0)
        Me.LabelControl7.Name = "LabelControl7"
        Me.LabelControl7.Size = New System.Drawing.Size(52, 13)
        Me.LabelControl7.TabIndex = 4
        Me.LabelControl7.Text = "Odabrane:"
        '
        'Country
        '
        Me.Country.Dock = System.Windows.Forms.DockStyle.Left
        Me.Country.EditValue = "hr"
        Me.Country.Location = New System.Drawing.Point(2, 20)
        Me.Country.Name = "Country"
        Me.Country.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.Country.Properties.Appearance.Options.UseBackColor = True
        Me.Country.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.Country.Properties.Items.AddRange(New DevExpress.XtraEditors.Controls.RadioGroupItem() {New DevExpress.XtraEditors.Controls.RadioGroupItem("hr", "Hrvatska"), New DevExpress.XtraEditors.Controls.RadioGroupItem("sr", "Srbija"), New DevExpress.XtraEditors.Controls.RadioGroupItem("cg", "Crna Gora")})
        Me.Country.Size = New System.Drawing.Size(357, 105)
        Me.Country.TabIndex = 2
        '
        'PanelLokalizacija
        '
        Me.PanelLokalizacija.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PanelLokalizacija.Controls.Add(Me.InfoPicture)
        Me.PanelLokalizacija.Controls.Add(Me.Country)
        Me.PanelLokalizacija.Location = New System.Drawing.Point(3, 3)
        Me.PanelLokalizacija.Name = "PanelLokalizacija"
        Me.PanelLokalizacija.Size = New System.Drawing.Size(482, 127)
        Me.PanelLokalizacija.TabIndex = 9
        Me.PanelLokalizacija.Text = "Lokalizacija"
        '
        'InfoPicture
        '
        Me.InfoPicture.Dock = System.Windows.Forms.DockStyle.Right
        Me.InfoPicture.EditValue = resources.GetObject("InfoPicture.EditValue")
        Me.InfoPicture.Location = New System.Drawing.Point(365, 20)
        Me.InfoPicture.Name = "InfoPicture"
        Me.InfoPicture.Properties.AllowFocused = False
        Me.InfoPicture.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.InfoPicture.Properties.Appearance.Options.UseBackColor = True
        Me.InfoPicture.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.InfoPicture.Properties.NullText = " "
        Me.InfoPicture.Properties.ReadOnly = True
        Me.InfoPicture.Properties.ShowMenu = False
        Me.InfoPicture.Properties.SizeMode = DevExpress.XtraEditors.Controls.PictureSizeMode.Zoom
        Me.InfoPicture.Size = New System.Drawing.Size(115, 105)
        Me.InfoPicture.TabIndex = 3
        '
        'PanelKamatneListe
        '
        Me.PanelKamatneListe.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PanelKamatneListe.Controls.Add(Me.PanelKamataError)
        Me.PanelKamatneListe.Controls.Add(Me.lblKamataProgress)
        Me.PanelKamatneListe.Controls.Add(Me.PanelKamata)
        Me.PanelKamatneListe.Location = New System.Drawing.Point(3, 136)
        Me.PanelKamatneListe.Name = "PanelKamatneListe"
        Me.PanelKamatneListe.Size = New System.Drawing.Size(482, 136)
        Me.PanelKamatneListe.TabIndex = 9
        Me.PanelKamatneListe.Text = "Kamatne liste"
        '
        'lblKamataProgress
        '
        Me.lblKamataProgress.Location = New System.Drawing.Point(7, 24)
        Me.lblKamataProgress.Name = "lblKamataProgress"
        Me.lblKamataProgress.Size = New System.Drawing.Size(122, 13)
        Me.lblKamataProgress.TabIndex = 4
        Me.lblKamataProgress.Text = "Učitavam kamatne liste..."
        Me.lblKamataProgress.Visible = False
        '
        'TC
        '
        Me.TC.Dock = System.Windows.Forms.DockStyle.Top
        Me.TC.Location = New System.Drawing.Point(5, 5)
        Me.TC.MultiLine = DevExpress.Utils.DefaultBoolean.True
        Me.TC.Name = "TC"
        Me.TC.SelectedTabPage = Me.PageLokalizacija
        Me.TC.Size = New System.Drawing.Size(499, 461)
        Me.TC.TabIndex = 105
        Me.TC.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.PageLokalizacija, Me.PagePrint, Me.PageKamate, Me.PageZatvaranje})
        Me.TC.Text = "XtraTabControl1"
        '
        'PageLokalizacija
        '
        Me.PageLokalizacija.Controls.Add(Me.LicCtrl)
        Me.PageLokalizacija.Controls.Add(Me.PanelKamatneListe)
        Me.PageLokalizacija.Controls.Add(Me.PanelLokalizacija)
        Me.PageLokalizacija.Image = My.Resources.Resources.world
        Me.PageLokalizacija.Name = "PageLokalizacija"
        Me.PageLokalizacija.Size = New System.Drawing.Size(490, 372)
        Me.PageLokalizacija.Text = "Licenciranje i kamatne liste"
        '
        'LicCtrl
        '
        Me.LicCtrl.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LicCtrl.Location = New System.Drawing.Point(3, 278)
        Me.LicCtrl.Name = "LicCtrl"
        Me.LicCtrl.Size = New System.Drawing.Size(482, 93)
        Me.LicCtrl.TabIndex = 10
        '
        'PagePrint
        '
        Me.PagePrint.Controls.Add(Me.GroupControl4)
        Me.PagePrint.Image = My.Resources.Resources.printer
        Me.PagePrint.Name = "PagePrint"
        Me.PagePrint.Size = New System.Drawing.Size(490, 372)
        Me.PagePrint.Text = "Postavke ispisa"
        '
        'GroupControl4
        '
        Me.GroupControl4.Controls.Add(Me.PictureEdit2)
        Me.GroupControl4.Controls.Add(Me.MarginBottom)
        Me.GroupControl4.Controls.Add(Me.XSpaceLabel3)
        Me.GroupControl4.Controls.Add(Me.MarginTop)
        Me.GroupControl4.Controls.Add(Me.XSpaceLabel2)
        Me.GroupControl4.Location = New System.Drawing.Point(3, 3)
        Me.GroupControl4.Name = "GroupControl4"
        Me.GroupControl4.Size = New System.Drawing.Size(498, 120)
        Me.GroupControl4.TabIndex = 1
        Me.GroupControl4.Text = "Margine ispisa (mm)"
        '
        'PictureEdit2
        '
        Me.PictureEdit2.EditValue = resources.GetObject("PictureEdit2.EditValue")
        Me.PictureEdit2.Location = New System.Drawing.Point(372, 23)
        Me.PictureEdit2.Name = "PictureEdit2"
        Me.PictureEdit2.Properties.AllowFocused = False
        Me.PictureEdit2.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.PictureEdit2.Properties.Appearance.Options.UseBackColor = True
        Me.PictureEdit2.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.PictureEdit2.Properties.NullText = " "
        Me.PictureEdit2.Properties.ReadOnly = True
        Me.PictureEdit2.Properties.ShowMenu = False
        Me.PictureEdit2.Size = New System.Drawing.Size(111, 96)
        Me.PictureEdit2.TabIndex = 17
        '
        'MarginBottom
        '
        Me.MarginBottom.EnterMoveNextControl = True
        Me.MarginBottom.Location = New System.Drawing.Point(84, 58)
        Me.MarginBottom.Name = "MarginBottom"
        Me.MarginBottom.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.MarginBottom.Properties.DisplayFormat.FormatString = "d0"
        Me.MarginBottom.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.MarginBottom.Properties.EditFormat.FormatString = "d0"
        Me.MarginBottom.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.MarginBottom.Properties.Mask.EditMask = "d0"
        Me.MarginBottom.Size = New System.Drawing.Size(81, 20)
        Me.MarginBottom.TabIndex = 3
        '
        'XSpaceLabel3
        '
        Me.XSpaceLabel3.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Vertical
        Me.XSpaceLabel3.Location = New System.Drawing.Point(12, 61)
        Me.XSpaceLabel3.Name = "XSpaceLabel3"
        Me.XSpaceLabel3.Size = New System.Drawing.Size(66, 13)
        Me.XSpaceLabel3.TabIndex = 16
        Me.XSpaceLabel3.Text = "Doljnja"
        Me.XSpaceLabel3.xFillEmptySpace = True
        '
        'MarginTop
        '
        Me.MarginTop.EnterMoveNextControl = True
        Me.MarginTop.Location = New System.Drawing.Point(84, 32)
        Me.MarginTop.Name = "MarginTop"
        Me.MarginTop.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.MarginTop.Properties.DisplayFormat.FormatString = "d0"
        Me.MarginTop.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.MarginTop.Properties.EditFormat.FormatString = "d0"
        Me.MarginTop.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.MarginTop.Properties.Mask.EditMask = "d0"
        Me.MarginTop.Size = New System.Drawing.Size(81, 20)
        Me.MarginTop.TabIndex = 2
        '
        'XSpaceLabel2
        '
        Me.XSpaceLabel2.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Vertical
        Me.XSpaceLabel2.Location = New System.Drawing.Point(12, 35)
        Me.XSpaceLabel2.Name = "XSpaceLabel2"
        Me.XSpaceLabel2.Size = New System.Drawing.Size(66, 13)
        Me.XSpaceLabel2.TabIndex = 16
        Me.XSpaceLabel2.Text = "Gornja"
        Me.XSpaceLabel2.xFillEmptySpace = True
        '
        'PageKamate
        '
        Me.PageKamate.Controls.Add(Me.VrstaGrid)
        Me.PageKamate.Controls.Add(Me.StandaloneBarDockControl1)
        Me.PageKamate.Controls.Add(Me.BarDockControl1)
        Me.PageKamate.Image = My.Resources.Resources.Files
        Me.PageKamate.Name = "PageKamate"
        Me.PageKamate.Size = New System.Drawing.Size(490, 372)
        Me.PageKamate.Text = "Instalirane kamatne liste"
        '
        'VrstaGrid
        '
        Me.VrstaGrid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.VrstaGrid.EmbeddedNavigator.Name = ""
        Me.VrstaGrid.Location = New System.Drawing.Point(0, 43)
        Me.VrstaGrid.MainView = Me.VrstaView
        Me.VrstaGrid.Name = "VrstaGrid"
        Me.VrstaGrid.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.PictureEdit1})
        Me.VrstaGrid.Size = New System.Drawing.Size(490, 329)
        Me.VrstaGrid.TabIndex = 10
        Me.VrstaGrid.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.VrstaView})
        '
        'VrstaView
        '
        Me.VrstaView.Bands.AddRange(New DevExpress.XtraGrid.Views.BandedGrid.GridBand() {Me.GridBand1})
        Me.VrstaView.Columns.AddRange(New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn() {Me.BandedGridColumn1, Me.BandedGridColumn3, Me.BandedGridColumn2})
        Me.VrstaView.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.VrstaView.GridControl = Me.VrstaGrid
        Me.VrstaView.GroupPanelText = "Povucite kolonu ovdje da bi grupirali po toj koloni"
        Me.VrstaView.Name = "VrstaView"
        Me.VrstaView.OptionsBehavior.Editable = False
        Me.VrstaView.OptionsCustomization.AllowFilter = False
        Me.VrstaView.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.VrstaView.OptionsSelection.EnableAppearanceHideSelection = False
        Me.VrstaView.OptionsView.EnableAppearanceEvenRow = True
        Me.VrstaView.OptionsView.EnableAppearanceOddRow = True
        Me.VrstaView.OptionsView.ShowGroupPanel = False
        Me.VrstaView.OptionsView.ShowIndicator = False
        '
        'GridBand1
        '
        Me.GridBand1.AppearanceHeader.Options.UseTextOptions = True
        Me.GridBand1.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridBand1.Caption = "Vrsta obračuna"
        Me.GridBand1.Columns.Add(Me.BandedGridColumn3)
        Me.GridBand1.Columns.Add(Me.BandedGridColumn2)
        Me.GridBand1.Name = "GridBand1"
        Me.GridBand1.OptionsBand.AllowMove = False
        Me.GridBand1.OptionsBand.AllowPress = False
        Me.GridBand1.OptionsBand.AllowSize = False
        Me.GridBand1.Width = 409
        '
        'BandedGridColumn3
        '
        Me.BandedGridColumn3.Caption = "image"
        Me.BandedGridColumn3.ColumnEdit = Me.PictureEdit1
        Me.BandedGridColumn3.FieldName = "image"
        Me.BandedGridColumn3.Name = "BandedGridColumn3"
        Me.BandedGridColumn3.OptionsColumn.AllowEdit = False
        Me.BandedGridColumn3.OptionsColumn.AllowMove = False
        Me.BandedGridColumn3.OptionsColumn.AllowSize = False
        Me.BandedGridColumn3.OptionsColumn.ReadOnly = True
        Me.BandedGridColumn3.OptionsColumn.ShowCaption = False
        Me.BandedGridColumn3.OptionsFilter.AllowAutoFilter = False
        Me.BandedGridColumn3.OptionsFilter.AllowFilter = False
        Me.BandedGridColumn3.OptionsFilter.ImmediateUpdateAutoFilter = False
        Me.BandedGridColumn3.Visible = True
        Me.BandedGridColumn3.Width = 30
        '
        'PictureEdit1
        '
        Me.PictureEdit1.AllowFocused = False
        Me.PictureEdit1.Name = "PictureEdit1"
        Me.PictureEdit1.NullText = " "
        Me.PictureEdit1.PictureStoreMode = DevExpress.XtraEditors.Controls.PictureStoreMode.Image
        Me.PictureEdit1.ReadOnly = True
        Me.PictureEdit1.ShowMenu = False
        '
        'BandedGridColumn2
        '
        Me.BandedGridColumn2.Caption = "Naziv"
        Me.BandedGridColumn2.FieldName = "naziv"
        Me.BandedGridColumn2.Name = "BandedGridColumn2"
        Me.BandedGridColumn2.OptionsColumn.AllowEdit = False
        Me.BandedGridColumn2.OptionsColumn.AllowMove = False
        Me.BandedGridColumn2.OptionsColumn.ReadOnly = True
        Me.BandedGridColumn2.OptionsColumn.ShowInCustomizationForm = False
        Me.BandedGridColumn2.OptionsFilter.AllowAutoFilter = False
        Me.BandedGridColumn2.OptionsFilter.AllowFilter = False
        Me.BandedGridColumn2.OptionsFilter.ImmediateUpdateAutoFilter = False
        Me.BandedGridColumn2.Visible = True
        Me.BandedGridColumn2.Width = 379
        '
        'BandedGridColumn1
        '
        Me.BandedGridColumn1.Caption = "id"
        Me.BandedGridColumn1.FieldName = "id"
        Me.BandedGridColumn1.Name = "BandedGridColumn1"
        Me.BandedGridColumn1.OptionsColumn.AllowEdit = False
        Me.BandedGridColumn1.OptionsColumn.ReadOnly = True
        Me.BandedGridColumn1.OptionsFilter.AllowAutoFilter = False
        Me.BandedGridColumn1.OptionsFilter.AllowFilter = False
        Me.BandedGridColumn1.OptionsFilter.ImmediateUpdateAutoFilter = False
        '
        'StandaloneBarDockControl1
        '
        Me.StandaloneBarDockControl1.AutoSize = True
        Me.StandaloneBarDockControl1.AutoSizeInLayoutControl = True
        Me.StandaloneBarDockControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.StandaloneBarDockControl1.Location = New System.Drawing.Point(0, 0)
        Me.StandaloneBarDockControl1.Name = "StandaloneBarDockControl1"
        Me.StandaloneBarDockControl1.Size = New System.Drawing.Size(490, 43)
        Me.StandaloneBarDockControl1.Text = "StandaloneBarDockControl1"
        '
        'PageZatvaranje
        '
        Me.PageZatvaranje.Controls.Add(Me.ZatvaranjeGrid)
        Me.PageZatvaranje.Controls.Add(Me.StandaloneBarDockControl2)
        Me.PageZatvaranje.Image = My.Resources.Resources.chart_up
        Me.PageZatvaranje.Name = "PageZatvaranje"
        Me.PageZatvaranje.Size = New System.Drawing.Size(490, 372)
        Me.PageZatvaranje.Text = "Redosljed zatvaranja"
        '
        'ZatvaranjeGrid
        '
        Me.ZatvaranjeGrid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ZatvaranjeGrid.EmbeddedNavigator.Name = ""
        Me.ZatvaranjeGrid.Location = New System.Drawing.Point(0, 43)
        Me.ZatvaranjeGrid.MainView = Me.ZatvaranjeView
        Me.ZatvaranjeGrid.Name = "ZatvaranjeGrid"
        Me.ZatvaranjeGrid.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.AktivnoCheckedEdit})
        Me.ZatvaranjeGrid.Size = New System.Drawing.Size(490, 329)
        Me.ZatvaranjeGrid.TabIndex = 11
        Me.ZatvaranjeGrid.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.ZatvaranjeView})
        '
        'ZatvaranjeView
        '
        Me.ZatvaranjeView.Bands.AddRange(New DevExpress.XtraGrid.Views.BandedGrid.GridBand() {Me.GridBand2})
        Me.ZatvaranjeView.Columns.AddRange(New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn() {Me.BandedGridColumn6, Me.BandedGridColumn5, Me.BandedGridColumn4, Me.BandedGridColumn7})
        Me.ZatvaranjeView.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.ZatvaranjeView.GridControl = Me.ZatvaranjeGrid
        Me.ZatvaranjeView.GroupPanelText = "Povucite kolonu ovdje da bi grupirali po toj koloni"
        Me.ZatvaranjeView.Name = "ZatvaranjeView"
        Me.ZatvaranjeView.OptionsCustomization.AllowFilter = False
        Me.ZatvaranjeView.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.ZatvaranjeView.OptionsSelection.EnableAppearanceHideSelection = False
        Me.ZatvaranjeView.OptionsView.EnableAppearanceEvenRow = True
        Me.ZatvaranjeView.OptionsView.EnableAppearanceOddRow = True
        Me.ZatvaranjeView.OptionsView.ShowGroupPanel = False
        Me.ZatvaranjeView.OptionsView.ShowIndicator = False
        Me.ZatvaranjeView.SortInfo.AddRange(New DevExpress.XtraGrid.Columns.GridColumnSortInfo() {New DevExpress.XtraGrid.Columns.GridColumnSortInfo(Me.BandedGridColumn4, DevExpress.Data.ColumnSortOrder.Ascending)})
        '
        'GridBand2
        '
        Me.GridBand2.AppearanceHeader.Options.UseTextOptions = True
        Me.GridBand2.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridBand2.Caption = "Zatvaranja"
        Me.GridBand2.Columns.Add(Me.BandedGridColumn5)
        Me.GridBand2.Columns.Add(Me.BandedGridColumn4)
        Me.GridBand2.Columns.Add(Me.BandedGridColumn7)
        Me.GridBand2.Name = "GridBand2"
        Me.GridBand2.OptionsBand.AllowMove = False
        Me.GridBand2.OptionsBand.AllowPress = False
        Me.GridBand2.OptionsBand.AllowSize = False
        Me.GridBand2.Width = 529
        '
        'BandedGridColumn5
        '
        Me.BandedGridColumn5.Caption = "Naziv"
        Me.BandedGridColumn5.FieldName = "naziv"
        Me.BandedGridColumn5.Name = "BandedGridColumn5"
        Me.BandedGridColumn5.OptionsColumn.AllowMove = False
        Me.BandedGridColumn5.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.False
        Me.BandedGridColumn5.OptionsColumn.ShowInCustomizationForm = False
        Me.BandedGridColumn5.OptionsFilter.AllowAutoFilter = False
        Me.BandedGridColumn5.OptionsFilter.AllowFilter = False
        Me.BandedGridColumn5.OptionsFilter.ImmediateUpdateAutoFilter = False
        Me.BandedGridColumn5.Visible = True
        Me.BandedGridColumn5.Width = 379
        '
        'BandedGridColumn4
        '
        Me.BandedGridColumn4.AppearanceCell.Options.UseTextOptions = True
        Me.BandedGridColumn4.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.BandedGridColumn4.AppearanceHeader.Options.UseTextOptions = True
        Me.BandedGridColumn4.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.BandedGridColumn4.Caption = "Pozicija"
        Me.BandedGridColumn4.FieldName = "poz"
        Me.BandedGridColumn4.Name = "BandedGridColumn4"
        Me.BandedGridColumn4.OptionsColumn.AllowEdit = False
        Me.BandedGridColumn4.OptionsColumn.AllowMove = False
        Me.BandedGridColumn4.OptionsColumn.AllowSize = False
        Me.BandedGridColumn4.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.False
        Me.BandedGridColumn4.OptionsColumn.ReadOnly = True
        Me.BandedGridColumn4.OptionsFilter.AllowAutoFilter = False
        Me.BandedGridColumn4.OptionsFilter.AllowFilter = False
        Me.BandedGridColumn4.OptionsFilter.ImmediateUpdateAutoFilter = False
        Me.BandedGridColumn4.Visible = True
        '
        'BandedGridColumn7
        '
        Me.BandedGridColumn7.Caption = "Aktivno"
        Me.BandedGridColumn7.ColumnEdit = Me.AktivnoCheckedEdit
        Me.BandedGridColumn7.FieldName = "active"
        Me.BandedGridColumn7.Name = "BandedGridColumn7"
        Me.BandedGridColumn7.OptionsColumn.AllowMove = False
        Me.BandedGridColumn7.OptionsColumn.AllowSize = False
        Me.BandedGridColumn7.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.False
        Me.BandedGridColumn7.Visible = True
        '
        'AktivnoCheckedEdit
        '
        Me.AktivnoCheckedEdit.AutoHeight = False
        Me.AktivnoCheckedEdit.Name = "AktivnoCheckedEdit"
        '
        'BandedGridColumn6
        '
        Me.BandedGridColumn6.Caption = "id"
        Me.BandedGridColumn6.FieldName = "id"
        Me.BandedGridColumn6.Name = "BandedGridColumn6"
        Me.BandedGridColumn6.OptionsColumn.AllowEdit = False
        Me.BandedGridColumn6.OptionsColumn.AllowMove = False
        Me.BandedGridColumn6.OptionsColumn.ReadOnly = True
        Me.BandedGridColumn6.OptionsColumn.ShowInCustomizationForm = False
        Me.BandedGridColumn6.OptionsFilter.AllowAutoFilter = False
        Me.BandedGridColumn6.OptionsFilter.AllowFilter = False
        Me.BandedGridColumn6.OptionsFilter.ImmediateUpdateAutoFilter = False
        '
        'StandaloneBarDockControl2
        '
        Me.StandaloneBarDockControl2.AutoSize = True
        Me.StandaloneBarDockControl2.AutoSizeInLayoutControl = True
        Me.StandaloneBarDockControl2.Dock = System.Windows.Forms.DockStyle.Top
        Me.StandaloneBarDockControl2.Location = New System.Drawing.Point(0, 0)
        Me.StandaloneBarDockControl2.Name = "StandaloneBarDockControl2"
        Me.StandaloneBarDockControl2.Size = New System.Drawing.Size(490, 43)
        Me.StandaloneBarDockControl2.Text = "StandaloneBarDockControl2"
        '
        'BM
        '
        Me.BM.AllowCustomization = False
        Me.BM.AllowMoveBarOnToolbar = False
        Me.BM.AllowQuickCustomization = False
        Me.BM.AllowShowToolbarsPopup = False
        Me.BM.Bars.AddRange(New DevExpress.XtraBars.Bar() {Me.MenuKamata, Me.Bar1})
        Me.BM.DockControls.Add(Me.barDockControlTop)
        Me.BM.DockControls.Add(Me.barDockControlBottom)
        Me.BM.DockControls.Add(Me.barDockControlLeft)
        Me.BM.DockControls.Add(Me.barDockControlRight)
        Me.BM.DockControls.Add(Me.StandaloneBarDockControl1)
        Me.BM.DockControls.Add(Me.StandaloneBarDockControl2)
        Me.BM.Form = Me
        Me.BM.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.pb_novi, Me.pb_izmjeni, Me.pb_obrisi, Me.pb_nova_vrsta, Me.pb_edit_vrsta, Me.pb_delete_vrsta, Me.pb_zatvaranje_up, Me.pb_zatvaranje_down})
        Me.BM.MaxItemId = 8
        Me.BM.ShowFullMenusAfterDelay = False
        Me.BM.ShowScreenTipsInToolbars = False
        Me.BM.ShowShortcutInScreenTips = False
        Me.BM.UseAltKeyForMenu = False
        Me.BM.UseF10KeyForMenu = False
        '
        'MenuKamata
        '
        Me.MenuKamata.BarName = "MenuKamata"
        Me.MenuKamata.DockCol = 0
        Me.MenuKamata.DockRow = 0
        Me.MenuKamata.DockStyle = DevExpress.XtraBars.BarDockStyle.Standalone
        Me.MenuKamata.FloatLocation = New System.Drawing.Point(79, 205)
        Me.MenuKamata.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.pb_nova_vrsta), New DevExpress.XtraBars.LinkPersistInfo(Me.pb_edit_vrsta), New DevExpress.XtraBars.LinkPersistInfo(Me.pb_delete_vrsta)})
        Me.MenuKamata.OptionsBar.AllowQuickCustomization = False
        Me.MenuKamata.OptionsBar.DisableClose = True
        Me.MenuKamata.OptionsBar.DrawDragBorder = False
        Me.MenuKamata.OptionsBar.UseWholeRow = True
        Me.MenuKamata.StandaloneBarDockControl = Me.StandaloneBarDockControl1
        Me.MenuKamata.Text = "MenuKamata"
        '
        'pb_nova_vrsta
        '
        Me.pb_nova_vrsta.Caption = "Nova vrsta obračuna"
        Me.pb_nova_vrsta.Glyph = My.Resources.Resources.add
        Me.pb_nova_vrsta.Id = 3
        Me.pb_nova_vrsta.Name = "pb_nova_vrsta"
        Me.pb_nova_vrsta.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph
        '
        'pb_edit_vrsta
        '
        Me.pb_edit_vrsta.Caption = "Izmjena vrste"
        Me.pb_edit_vrsta.Glyph = My.Resources.Resources.edit
        Me.pb_edit_vrsta.Id = 4
        Me.pb_edit_vrsta.Name = "pb_edit_vrsta"
        Me.pb_edit_vrsta.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph
        '
        'pb_delete_vrsta
        '
        Me.pb_delete_vrsta.Caption = "Obriši vrstu"
        Me.pb_delete_vrsta.Glyph = My.Resources.Resources.Trash
        Me.pb_delete_vrsta.Id = 5
        Me.pb_delete_vrsta.Name = "pb_delete_vrsta"
        Me.pb_delete_vrsta.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph
        '
        'Bar1
        '
        Me.Bar1.BarName = "Custom 3"
        Me.Bar1.DockCol = 0
        Me.Bar1.DockRow = 0
        Me.Bar1.DockStyle = DevExpress.XtraBars.BarDockStyle.Standalone
        Me.Bar1.FloatLocation = New System.Drawing.Point(100, 232)
        Me.Bar1.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.pb_zatvaranje_up), New DevExpress.XtraBars.LinkPersistInfo(Me.pb_zatvaranje_down)})
        Me.Bar1.OptionsBar.AllowQuickCustomization = False
        Me.Bar1.OptionsBar.DisableClose = True
        Me.Bar1.OptionsBar.DisableCustomization = True
        Me.Bar1.OptionsBar.DrawDragBorder = False
        Me.Bar1.OptionsBar.RotateWhenVertical = False
        Me.Bar1.OptionsBar.UseWholeRow = True
        Me.Bar1.StandaloneBarDockControl = Me.StandaloneBarDockControl2
        Me.Bar1.Text = "Custom 3"
        '
        'pb_zatvaranje_up
        '
        Me.pb_zatvaranje_up.Caption = "Pomakni gore"
        Me.pb_zatvaranje_up.Glyph = My.Resources.Resources.arrow_up
        Me.pb_zatvaranje_up.Id = 6
        Me.pb_zatvaranje_up.Name = "pb_zatvaranje_up"
        Me.pb_zatvaranje_up.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph
        '
        'pb_zatvaranje_down
        '
        Me.pb_zatvaranje_down.Caption = "Pomakni dolje"
        Me.pb_zatvaranje_down.Glyph = My.Resources.Resources.arrow_down
        Me.pb_zatvaranje_down.Id = 7
        Me.pb_zatvaranje_down.Name = "pb_zatvaranje_down"
        Me.pb_zatvaranje_down.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph
        '
        'pb_novi
        '
        Me.pb_novi.Caption = "Nova vrsta obračuna"
        Me.pb_novi.Id = 0
        Me.pb_novi.Name = "pb_novi"
        Me.pb_novi.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph
        '
        'pb_izmjeni
        '
        Me.pb_izmjeni.Caption = "Izmjena vrste obračuna"
        Me.pb_izmjeni.Id = 1
        Me.pb_izmjeni.Name = "pb_izmjeni"
        Me.pb_izmjeni.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph
        '
        'pb_obrisi
        '
        Me.pb_obrisi.Caption = "Obriši vrstu obračuna"
        Me.pb_obrisi.Id = 2
        Me.pb_obrisi.Name = "pb_obrisi"
        Me.pb_obrisi.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph
        '
        'frmSetup
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.pb_izlaz
        Me.ClientSize = New System.Drawing.Size(509, 515)
        Me.ControlBox = False
        Me.Controls.Add(Me.TC)
        Me.Controls.Add(Me.pb_izlaz)
        Me.Controls.Add(Me.pb_spremi)
        Me.Controls.Add(Me.barDockControlLeft)
        Me.Controls.Add(Me.barDockControlRight)
        Me.Controls.Add(Me.barDockControlBottom)
        Me.Controls.Add(Me.barDockControlTop)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmSetup"
        Me.Padding = New System.Windows.Forms.Padding(5)
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Interest konfiguracija"
        CType(Me.PanelKamataError, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelKamataError.ResumeLayout(False)
        CType(Me.PanelKamata, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelKamata.ResumeLayout(False)
        Me.PanelKamata.PerformLayout()
        CType(Me.KamL1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.KamL2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Country.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelLokalizacija, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelLokalizacija.ResumeLayout(False)
        CType(Me.InfoPicture.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelKamatneListe, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelKamatneListe.ResumeLayout(False)
        Me.PanelKamatneListe.PerformLayout()
        CType(Me.TC, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TC.ResumeLayout(False)
        Me.PageLokalizacija.ResumeLayout(False)
        Me.PagePrint.ResumeLayout(False)
        CType(Me.GroupControl4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl4.ResumeLayout(False)
        CType(Me.PictureEdit2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MarginBottom.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MarginTop.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PageKamate.ResumeLayout(False)
        Me.PageKamate.PerformLayout()
        CType(Me.VrstaGrid, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.VrstaView, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureEdit1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PageZatvaranje.ResumeLayout(False)
        Me.PageZatvaranje.PerformLayout()
        CType(Me.ZatvaranjeGrid, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ZatvaranjeView, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AktivnoCheckedEdit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BM, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pb_izlaz As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents pb_spremi As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents Country As DevExpress.XtraEditors.RadioGroup
    Friend WithEvents KamL1 As DevExpress.XtraEditors.CheckedListBoxControl
    Friend WithEvents LabelControl6 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl7 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents KamL2 As DevExpress.XtraEditors.ListBoxControl
    Friend WithEvents PanelKamata As DevExpress.XtraEditors.PanelControl
    Friend WithEvents lblKamataError As DevExpress.XtraEditors.LabelControl
    Friend WithEvents PanelKamataError As DevExpress.XtraEditors.PanelControl
    Friend WithEvents pb_refresh_data As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents PanelKamatneListe As DevExpress.XtraEditors.GroupControl
    Friend WithEvents PanelLokalizacija As DevExpress.XtraEditors.GroupControl
    Friend WithEvents TC As DevExpress.XtraTab.XtraTabControl
    Friend WithEvents PageLokalizacija As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents PagePrint As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents PageKamate As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents GroupControl4 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents MarginBottom As DevExpress.XtraEditors.CalcEdit
    Friend WithEvents XSpaceLabel3 As xSpaceLabel
    Friend WithEvents MarginTop As DevExpress.XtraEditors.CalcEdit
    Friend WithEvents XSpaceLabel2 As xSpaceLabel
    Friend WithEvents BM As DevExpress.XtraBars.BarManager
    Friend WithEvents pb_novi As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents pb_izmjeni As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents pb_obrisi As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents barDockControlTop As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlBottom As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlLeft As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlRight As DevExpress.XtraBars.BarDockControl
    Friend WithEvents VrstaGrid As DevExpress.XtraGrid.GridControl
    Friend WithEvents VrstaView As DevExpress.XtraGrid.Views.BandedGrid.BandedGridView
    Friend WithEvents GridBand1 As DevExpress.XtraGrid.Views.BandedGrid.GridBand
    Friend WithEvents BandedGridColumn2 As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents BandedGridColumn1 As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents BarDockControl1 As DevExpress.XtraBars.BarDockControl
    Friend WithEvents LicCtrl As JalnoRo.Licensing.LicenseInfoControl
    Friend WithEvents BandedGridColumn3 As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents StandaloneBarDockControl1 As DevExpress.XtraBars.StandaloneBarDockControl
    Friend WithEvents PictureEdit1 As DevExpress.XtraEditors.Repository.RepositoryItemPictureEdit
    Friend WithEvents MenuKamata As DevExpress.XtraBars.Bar
    Friend WithEvents pb_nova_vrsta As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents pb_edit_vrsta As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents pb_delete_vrsta As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents lblKamataProgress As DevExpress.XtraEditors.LabelControl
    Friend WithEvents InfoPicture As DevExpress.XtraEditors.PictureEdit
    Friend WithEvents PictureEdit2 As DevExpress.XtraEditors.PictureEdit
    Friend WithEvents PageZatvaranje As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents ZatvaranjeGrid As DevExpress.XtraGrid.GridControl
    Friend WithEvents ZatvaranjeView As DevExpress.XtraGrid.Views.BandedGrid.BandedGridView
    Friend WithEvents GridBand2 As DevExpress.XtraGrid.Views.BandedGrid.GridBand
    Friend WithEvents BandedGridColumn5 As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents BandedGridColumn6 As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents StandaloneBarDockControl2 As DevExpress.XtraBars.StandaloneBarDockControl
    Friend WithEvents Bar1 As DevExpress.XtraBars.Bar
    Friend WithEvents pb_zatvaranje_up As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents pb_zatvaranje_down As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BandedGridColumn4 As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents BandedGridColumn7 As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents AktivnoCheckedEdit As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
End Class
