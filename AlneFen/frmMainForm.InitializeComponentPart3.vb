Partial Class frmMainForm
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart3()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMainForm))
        Dim SuperToolTip1 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip
        Dim ToolTipTitleItem8 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem
        Dim ToolTipItem7 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem
        Dim SuperToolTip13 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip
        Dim ToolTipTitleItem17 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem
        Dim ToolTipItem13 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem
        Dim SuperToolTip14 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip
        Dim ToolTipTitleItem18 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem
        Dim ToolTipItem14 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem
        Dim SuperToolTip19 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip
        Dim ToolTipTitleItem23 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem
        Dim ToolTipItem19 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem
        Dim SuperToolTip17 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip
        Dim ToolTipTitleItem21 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem
        Dim ToolTipItem17 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem
        Dim SuperToolTip18 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip
        Dim ToolTipTitleItem22 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem
        Dim ToolTipItem18 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem
        Dim SuperToolTip15 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip
        Dim ToolTipTitleItem19 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem
        Dim ToolTipItem15 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem
        Dim SuperToolTip16 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip
        Dim ToolTipTitleItem20 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem
        Dim ToolTipItem16 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem
        Dim SuperToolTip20 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip
        Dim ToolTipTitleItem24 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem
        Dim ToolTipItem20 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem
        Me.pb_rekalkuliraj.Name = "pb_rekalkuliraj"
        With Me.pb_rekalkuliraj
            .Size = New System.Drawing.Size(31, 23)
        End With
        ToolTipTitleItem8.Text = "Osvježavanje kalkulacije"
        ToolTipItem7.LeftIndent = 6
        ToolTipItem7.Text = "Osvježi kalkulaciju dugovanja."
        SuperToolTip1.Items.Add(ToolTipTitleItem8)
        SuperToolTip1.Items.Add(ToolTipItem7)
        Me.pb_rekalkuliraj.SuperTip = SuperToolTip1
        Me.pb_rekalkuliraj.TabIndex = 15
        Me.datum_obracuna_zakljucan.AllowFocus = False
        Me.datum_obracuna_zakljucan.Cursor = System.Windows.Forms.Cursors.Hand
        Me.datum_obracuna_zakljucan.Image = My.Resources.Resources.lock_open
        With Me.datum_obracuna_zakljucan
            .Location = New System.Drawing.Point(244, 21)
            .Name = "datum_obracuna_zakljucan"
            .Size = New System.Drawing.Size(31, 23)
        End With
        ToolTipTitleItem17.Text = "Zaključavanje datuma obračuna"
        ToolTipItem13.LeftIndent = 6
        ToolTipItem13.Text = resources.GetString("ToolTipItem7.Text")
        SuperToolTip13.Items.Add(ToolTipTitleItem17)
        SuperToolTip13.Items.Add(ToolTipItem13)
        Me.datum_obracuna_zakljucan.SuperTip = SuperToolTip13
        Me.datum_obracuna_zakljucan.TabIndex = 14
        Me.simulacija_ostatak_postotak.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.simulacija_ostatak_postotak.Appearance.Options.UseFont = True
        Me.simulacija_ostatak_postotak.Appearance.Options.UseTextOptions = True
        Me.simulacija_ostatak_postotak.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.simulacija_ostatak_postotak.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Vertical
        With Me.simulacija_ostatak_postotak
            .Location = New System.Drawing.Point(213, 106)
            .Name = "simulacija_ostatak_postotak"
            .Size = New System.Drawing.Size(71, 13)
        End With
        Me.simulacija_ostatak_postotak.TabIndex = 13
        Me.simulacija_ostatak_postotak.Text = "-"
        Me.simulacija_ostatak.Appearance.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.simulacija_ostatak.Appearance.Options.UseFont = True
        Me.simulacija_ostatak.Appearance.Options.UseTextOptions = True
        Me.simulacija_ostatak.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.simulacija_ostatak.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Vertical
        With Me.simulacija_ostatak
            .Location = New System.Drawing.Point(107, 123)
            .Name = "simulacija_ostatak"
            .Size = New System.Drawing.Size(100, 19)
        End With
        Me.simulacija_ostatak.TabIndex = 13
        Me.simulacija_ostatak.Text = "-"
        Me.simulacija_uplata.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.simulacija_uplata.Appearance.Options.UseFont = True
        Me.simulacija_uplata.Appearance.Options.UseTextOptions = True
        Me.simulacija_uplata.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.simulacija_uplata.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Vertical
        With Me.simulacija_uplata
            .Location = New System.Drawing.Point(107, 106)
            .Name = "simulacija_uplata"
            .Size = New System.Drawing.Size(100, 13)
        End With
        Me.simulacija_uplata.TabIndex = 13
        Me.simulacija_uplata.Text = "-"
        Me.simulacija_dug.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.simulacija_dug.Appearance.Options.UseFont = True
        Me.simulacija_dug.Appearance.Options.UseTextOptions = True
        Me.simulacija_dug.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.simulacija_dug.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Vertical
        With Me.simulacija_dug
            .Location = New System.Drawing.Point(107, 87)
            .Name = "simulacija_dug"
            .Size = New System.Drawing.Size(100, 13)
        End With
        Me.simulacija_dug.TabIndex = 13
        Me.simulacija_dug.Text = "-"
        Me.simulacija_kamata.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.simulacija_kamata.Appearance.Options.UseFont = True
        Me.simulacija_kamata.Appearance.Options.UseTextOptions = True
        Me.simulacija_kamata.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.simulacija_kamata.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Vertical
        With Me.simulacija_kamata
            .Location = New System.Drawing.Point(107, 68)
            .Name = "simulacija_kamata"
            .Size = New System.Drawing.Size(100, 13)
        End With
        Me.simulacija_kamata.TabIndex = 13
        Me.simulacija_kamata.Text = "-"
        Me.simulacija_glavnica.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.simulacija_glavnica.Appearance.Options.UseFont = True
        Me.simulacija_glavnica.Appearance.Options.UseTextOptions = True
        Me.simulacija_glavnica.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.simulacija_glavnica.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Vertical
        With Me.simulacija_glavnica
            .Location = New System.Drawing.Point(107, 49)
            .Name = "simulacija_glavnica"
            .Size = New System.Drawing.Size(100, 13)
        End With
        Me.simulacija_glavnica.TabIndex = 13
        Me.simulacija_glavnica.Text = "-"
        Me.XSpaceLabel14.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Vertical
        With Me.XSpaceLabel14
            .Location = New System.Drawing.Point(6, 126)
            .Name = "XSpaceLabel14"
            .Size = New System.Drawing.Size(95, 13)
        End With
        Me.XSpaceLabel14.TabIndex = 0
        Me.XSpaceLabel14.Text = "OSTATAK DUGA"
        Me.XSpaceLabel14.xFillEmptySpace = True
        Me.XSpaceLabel10.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Vertical
        With Me.XSpaceLabel10
            .Location = New System.Drawing.Point(6, 104)
            .Name = "XSpaceLabel10"
            .Size = New System.Drawing.Size(95, 13)
        End With
        Me.XSpaceLabel10.TabIndex = 0
        Me.XSpaceLabel10.Text = "Uplaćeno"
        Me.XSpaceLabel10.xFillEmptySpace = True
        Me.XSpaceLabel11.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Vertical
        With Me.XSpaceLabel11
            .Location = New System.Drawing.Point(6, 85)
            .Name = "XSpaceLabel11"
            .Size = New System.Drawing.Size(95, 13)
        End With
        Me.XSpaceLabel11.TabIndex = 0
        Me.XSpaceLabel11.Text = "UKUPAN DUG"
        Me.XSpaceLabel11.xFillEmptySpace = True
        Me.simulacija_datum.EditValue = Nothing
        Me.simulacija_datum.EnterMoveNextControl = True
        With Me.simulacija_datum
            .Location = New System.Drawing.Point(107, 23)
            .Name = "simulacija_datum"
            CType(Me.simulacija_datum.Properties, DevExpress.XtraEditors.Repository.RepositoryItemTextEdit).AllowNullInput = DevExpress.Utils.DefaultBoolean.False
            CType(Me.simulacija_datum.Properties, DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit).Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
            Me.simulacija_datum.Properties.VistaTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton})
            .Size = New System.Drawing.Size(100, 20)
        End With
        Me.simulacija_datum.TabIndex = 12
        Me.XSpaceLabel12.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Vertical
        With Me.XSpaceLabel12
            .Location = New System.Drawing.Point(6, 66)
            .Name = "XSpaceLabel12"
            .Size = New System.Drawing.Size(95, 13)
        End With
        Me.XSpaceLabel12.TabIndex = 0
        Me.XSpaceLabel12.Text = "Kamata"
        Me.XSpaceLabel12.xFillEmptySpace = True
        Me.XSpaceLabel15.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Vertical
        With Me.XSpaceLabel15
            .Location = New System.Drawing.Point(6, 27)
            .Name = "XSpaceLabel15"
            .Size = New System.Drawing.Size(95, 13)
        End With
        Me.XSpaceLabel15.TabIndex = 0
        Me.XSpaceLabel15.Text = "Dug na datum"
        Me.XSpaceLabel15.xFillEmptySpace = True
        Me.XSpaceLabel13.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Vertical
        With Me.XSpaceLabel13
            .Location = New System.Drawing.Point(6, 47)
            .Name = "XSpaceLabel13"
            .Size = New System.Drawing.Size(95, 13)
        End With
        Me.XSpaceLabel13.TabIndex = 0
        Me.XSpaceLabel13.Text = "Glavnica"
        Me.XSpaceLabel13.xFillEmptySpace = True
        Me.PanelControl3.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.PanelControl3.Dock = System.Windows.Forms.DockStyle.Left
        With Me.PanelControl3
            .Location = New System.Drawing.Point(692, 5)
            .Name = "PanelControl3"
            .Size = New System.Drawing.Size(3, 147)
        End With
        Me.ToolTipController1.SetSuperTip(Me.PanelControl3, Nothing)
        Me.PanelControl3.TabIndex = 17
        Me.PanelDuznik.Controls.Add(Me.DuznikOIB)
        Me.PanelDuznik.Controls.Add(Me.XSpaceLabel9)
        Me.PanelDuznik.Controls.Add(Me.DuznikMjesto)
        Me.PanelDuznik.Controls.Add(Me.XSpaceLabel8)
        Me.PanelDuznik.Controls.Add(Me.DuznikAdresa)
        Me.PanelDuznik.Controls.Add(Me.XSpaceLabel7)
        Me.PanelDuznik.Controls.Add(Me.DuznikNaziv)
        Me.PanelDuznik.Controls.Add(Me.XSpaceLabel6)
        Me.PanelDuznik.Dock = System.Windows.Forms.DockStyle.Left
        With Me.PanelDuznik
            .Location = New System.Drawing.Point(371, 5)
            .Name = "PanelDuznik"
            .Size = New System.Drawing.Size(321, 147)
        End With
        Me.ToolTipController1.SetSuperTip(Me.PanelDuznik, Nothing)
        Me.PanelDuznik.TabIndex = 15
        Me.PanelDuznik.Text = "Dužnik"
        Me.DuznikOIB.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DuznikOIB.EnterMoveNextControl = True
        With Me.DuznikOIB
            .Location = New System.Drawing.Point(86, 105)
            .Name = "DuznikOIB"
            .Properties.MaxLength = 30
            .Size = New System.Drawing.Size(219, 20)
        End With
        ToolTipTitleItem18.Text = "Identifikacijski broj"
        ToolTipItem14.LeftIndent = 6
        ToolTipItem14.Text = "Upišite identifikacijski broj."
        SuperToolTip14.Items.Add(ToolTipTitleItem18)
        SuperToolTip14.Items.Add(ToolTipItem14)
        Me.DuznikOIB.SuperTip = SuperToolTip14
        Me.DuznikOIB.TabIndex = 18
        Me.XSpaceLabel9.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Vertical
        With Me.XSpaceLabel9
            .Location = New System.Drawing.Point(10, 108)
            .Name = "XSpaceLabel9"
            .Size = New System.Drawing.Size(70, 13)
        End With
        Me.XSpaceLabel9.TabIndex = 0
        Me.XSpaceLabel9.Text = "OIB#4#"
        Me.XSpaceLabel9.xFillEmptySpace = True
        Me.DuznikMjesto.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DuznikMjesto.EnterMoveNextControl = True
        With Me.DuznikMjesto
            .Location = New System.Drawing.Point(86, 80)
            .Name = "DuznikMjesto"
            .Properties.MaxLength = 200
            .Size = New System.Drawing.Size(219, 20)
        End With
        ToolTipTitleItem23.Text = "Mjesto dužnika"
        ToolTipItem19.LeftIndent = 6
        ToolTipItem19.Text = "Upišite mjesto i poštanski broj dužnika."
        SuperToolTip19.Items.Add(ToolTipTitleItem23)
        SuperToolTip19.Items.Add(ToolTipItem19)
        Me.DuznikMjesto.SuperTip = SuperToolTip19
        Me.DuznikMjesto.TabIndex = 17
        Me.XSpaceLabel8.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Vertical
        With Me.XSpaceLabel8
            .Location = New System.Drawing.Point(10, 83)
            .Name = "XSpaceLabel8"
            .Size = New System.Drawing.Size(70, 13)
        End With
        Me.XSpaceLabel8.TabIndex = 0
        Me.XSpaceLabel8.Text = "Mjesto#5#"
        Me.XSpaceLabel8.xFillEmptySpace = True
        Me.DuznikAdresa.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DuznikAdresa.EnterMoveNextControl = True
        With Me.DuznikAdresa
            .Location = New System.Drawing.Point(86, 54)
            .Name = "DuznikAdresa"
            .Properties.MaxLength = 200
            .Size = New System.Drawing.Size(219, 20)
        End With
        ToolTipTitleItem21.Text = "Adresa dužnika"
        ToolTipItem17.LeftIndent = 6
        ToolTipItem17.Text = "Upišite adresu dužnika."
        SuperToolTip17.Items.Add(ToolTipTitleItem21)
        SuperToolTip17.Items.Add(ToolTipItem17)
        Me.DuznikAdresa.SuperTip = SuperToolTip17
        Me.DuznikAdresa.TabIndex = 16
        Me.XSpaceLabel7.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Vertical
        With Me.XSpaceLabel7
            .Location = New System.Drawing.Point(10, 57)
            .Name = "XSpaceLabel7"
            .Size = New System.Drawing.Size(70, 13)
        End With
        Me.XSpaceLabel7.TabIndex = 0
        Me.XSpaceLabel7.Text = "Adresa"
        Me.XSpaceLabel7.xFillEmptySpace = True
        Me.DuznikNaziv.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DuznikNaziv.EnterMoveNextControl = True
        With Me.DuznikNaziv
            .Location = New System.Drawing.Point(86, 28)
            .Name = "DuznikNaziv"
            .Properties.MaxLength = 200
            .Size = New System.Drawing.Size(219, 20)
        End With
        ToolTipTitleItem22.Text = "Naziv dužnika"
        ToolTipItem18.LeftIndent = 6
        ToolTipItem18.Text = "Upišite naziv dužnika ili ime i prezime ako se radi o fizičkoj osobi."
        SuperToolTip18.Items.Add(ToolTipTitleItem22)
        SuperToolTip18.Items.Add(ToolTipItem18)
        Me.DuznikNaziv.SuperTip = SuperToolTip18
        Me.DuznikNaziv.TabIndex = 15
        Me.XSpaceLabel6.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Vertical
        With Me.XSpaceLabel6
            .Location = New System.Drawing.Point(10, 31)
            .Name = "XSpaceLabel6"
            .Size = New System.Drawing.Size(70, 13)
        End With
        Me.XSpaceLabel6.TabIndex = 0
        Me.XSpaceLabel6.Text = "Naziv"
        Me.XSpaceLabel6.xFillEmptySpace = True
        Me.PanelControl2.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.PanelControl2.Dock = System.Windows.Forms.DockStyle.Left
        With Me.PanelControl2
            .Location = New System.Drawing.Point(368, 5)
            .Name = "PanelControl2"
            .Size = New System.Drawing.Size(3, 147)
        End With
        Me.ToolTipController1.SetSuperTip(Me.PanelControl2, Nothing)
        Me.PanelControl2.TabIndex = 17
        Me.GroupControl3.Controls.Add(Me.ObracunDug)
        Me.GroupControl3.Controls.Add(Me.ObracunKamata)
        Me.GroupControl3.Controls.Add(Me.ObracunUplata)
        Me.GroupControl3.Controls.Add(Me.ObracunGlavnica)
        Me.GroupControl3.Controls.Add(Me.KamataGlava)
        Me.GroupControl3.Controls.Add(Me.Datum)
        Me.GroupControl3.Controls.Add(Me.Naziv)
        Me.GroupControl3.Controls.Add(Me.XSpaceLabel3)
        Me.GroupControl3.Controls.Add(Me.XSpaceLabel1)
        Me.GroupControl3.Controls.Add(Me.XSpaceLabel2)
        Me.GroupControl3.Dock = System.Windows.Forms.DockStyle.Left
        With Me.GroupControl3
            .Location = New System.Drawing.Point(0, 5)
            .Name = "GroupControl3"
            .Size = New System.Drawing.Size(368, 147)
        End With
        Me.ToolTipController1.SetSuperTip(Me.GroupControl3, Nothing)
        Me.GroupControl3.TabIndex = 2
        Me.GroupControl3.Text = "Osnovni podaci obračuna"
        Me.ObracunDug.EnterMoveNextControl = True
        With Me.ObracunDug
            .Location = New System.Drawing.Point(320, 106)
            .Name = "ObracunDug"
            Me.ObracunDug.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo, "", -1, True, False, False, DevExpress.XtraEditors.ImageLocation.MiddleCenter, Nothing)})
            Me.ObracunDug.Properties.DisplayFormat.FormatString = "n2"
            Me.ObracunDug.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
            Me.ObracunDug.Properties.EditFormat.FormatString = "n2"
            Me.ObracunDug.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
            Me.ObracunDug.Properties.Mask.EditMask = "n2"
            Me.ObracunDug.Properties.Precision = 2
            Me.ObracunDug.Properties.ShowDropDown = DevExpress.XtraEditors.Controls.ShowDropDown.Never
            Me.ObracunDug.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
            .Size = New System.Drawing.Size(43, 20)
        End With
        Me.ObracunDug.TabIndex = 14
        Me.ObracunDug.TabStop = False
        Me.ObracunDug.Visible = False
        Me.ObracunKamata.EnterMoveNextControl = True
        With Me.ObracunKamata
            .Location = New System.Drawing.Point(320, 80)
            .Name = "ObracunKamata"
            Me.ObracunKamata.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo, "", -1, True, False, False, DevExpress.XtraEditors.ImageLocation.MiddleCenter, Nothing)})
            Me.ObracunKamata.Properties.DisplayFormat.FormatString = "n2"
            Me.ObracunKamata.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
            Me.ObracunKamata.Properties.EditFormat.FormatString = "n2"
            Me.ObracunKamata.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
            Me.ObracunKamata.Properties.Mask.EditMask = "n2"
            Me.ObracunKamata.Properties.Precision = 2
            Me.ObracunKamata.Properties.ShowDropDown = DevExpress.XtraEditors.Controls.ShowDropDown.Never
            Me.ObracunKamata.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
            .Size = New System.Drawing.Size(48, 20)
        End With
        Me.ObracunKamata.TabIndex = 14
        Me.ObracunKamata.TabStop = False
        Me.ObracunKamata.Visible = False
        Me.ObracunUplata.EnterMoveNextControl = True
        With Me.ObracunUplata
            .Location = New System.Drawing.Point(272, 103)
            .Name = "ObracunUplata"
            Me.ObracunUplata.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo, "", -1, True, False, False, DevExpress.XtraEditors.ImageLocation.MiddleCenter, Nothing)})
            Me.ObracunUplata.Properties.DisplayFormat.FormatString = "n2"
            Me.ObracunUplata.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
            Me.ObracunUplata.Properties.EditFormat.FormatString = "n2"
            Me.ObracunUplata.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
            Me.ObracunUplata.Properties.Mask.EditMask = "n2"
            Me.ObracunUplata.Properties.Precision = 2
            Me.ObracunUplata.Properties.ShowDropDown = DevExpress.XtraEditors.Controls.ShowDropDown.Never
            Me.ObracunUplata.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
            .Size = New System.Drawing.Size(37, 20)
        End With
        Me.ObracunUplata.TabIndex = 13
        Me.ObracunUplata.TabStop = False
        Me.ObracunUplata.Visible = False
        Me.ObracunGlavnica.EnterMoveNextControl = True
        With Me.ObracunGlavnica
            .Location = New System.Drawing.Point(272, 80)
            .Name = "ObracunGlavnica"
            Me.ObracunGlavnica.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo, "", -1, True, False, False, DevExpress.XtraEditors.ImageLocation.MiddleCenter, Nothing)})
            Me.ObracunGlavnica.Properties.DisplayFormat.FormatString = "n2"
            Me.ObracunGlavnica.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
            Me.ObracunGlavnica.Properties.EditFormat.FormatString = "n2"
            Me.ObracunGlavnica.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
            Me.ObracunGlavnica.Properties.Mask.EditMask = "n2"
            Me.ObracunGlavnica.Properties.Precision = 2
            Me.ObracunGlavnica.Properties.ShowDropDown = DevExpress.XtraEditors.Controls.ShowDropDown.Never
            Me.ObracunGlavnica.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
            .Size = New System.Drawing.Size(42, 20)
        End With
        Me.ObracunGlavnica.TabIndex = 13
        Me.ObracunGlavnica.TabStop = False
        Me.ObracunGlavnica.Visible = False
        Me.KamataGlava.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.KamataGlava.EnterMoveNextControl = True
        With Me.KamataGlava
            .Location = New System.Drawing.Point(147, 28)
            .Name = "KamataGlava"
            CType(Me.KamataGlava.Properties, DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit).Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
            Me.KamataGlava.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("naziv", "Naziv", 20, DevExpress.Utils.FormatType.None, "", True, DevExpress.Utils.HorzAlignment.Default, DevExpress.Data.ColumnSortOrder.None), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("id", "id", 20, DevExpress.Utils.FormatType.None, "", False, DevExpress.Utils.HorzAlignment.Default, DevExpress.Data.ColumnSortOrder.None)})
            Me.KamataGlava.Properties.DisplayMember = "naziv"
            Me.KamataGlava.Properties.DropDownRows = 10
            CType(Me.KamataGlava.Properties, DevExpress.XtraEditors.Repository.RepositoryItem).NullText = "<Odaberite vrstu obračuna>"
            Me.KamataGlava.Properties.ShowFooter = False
            Me.KamataGlava.Properties.ShowHeader = False
            Me.KamataGlava.Properties.ValueMember = "id"
            .Size = New System.Drawing.Size(204, 20)
        End With
        ToolTipTitleItem19.Text = "Vrsta obračuna"
        ToolTipItem15.LeftIndent = 6
        ToolTipItem15.Text = "Odaberite vrstu obračuna kamata (zatezne kamate ili proizvoljbi obračun)."
        SuperToolTip15.Items.Add(ToolTipTitleItem19)
        SuperToolTip15.Items.Add(ToolTipItem15)
        Me.KamataGlava.SuperTip = SuperToolTip15
        Me.KamataGlava.TabIndex = 10
        Me.Datum.EditValue = Nothing
        Me.Datum.EnterMoveNextControl = True
        With Me.Datum
            .Location = New System.Drawing.Point(147, 80)
            .Name = "Datum"
            CType(Me.Datum.Properties, DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit).Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
            Me.Datum.Properties.VistaTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton})
            .Size = New System.Drawing.Size(100, 20)
        End With
        ToolTipTitleItem20.Text = "Datum obračuna"
        ToolTipItem16.LeftIndent = 6
        ToolTipItem16.Text = "Odredite datum obračuna (datum koji će se prikazivati na ispisu). Ovaj datum ne u" & _
            "tječe na obračun."
        SuperToolTip16.Items.Add(ToolTipTitleItem20)
        SuperToolTip16.Items.Add(ToolTipItem16)
        Me.Datum.SuperTip = SuperToolTip16
        Me.Datum.TabIndex = 12
        Me.Naziv.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Naziv.EnterMoveNextControl = True
        With Me.Naziv
            .Location = New System.Drawing.Point(147, 54)
            .Name = "Naziv"
            .Size = New System.Drawing.Size(204, 20)
        End With
        ToolTipTitleItem24.Text = "Naziv obračuna"
        ToolTipItem20.LeftIndent = 6
        ToolTipItem20.Text = "Upišite naziv obračuna (naziv dužnika ili vrstu dugovanja)."
        SuperToolTip20.Items.Add(ToolTipTitleItem24)
        SuperToolTip20.Items.Add(ToolTipItem20)
        Me.Naziv.SuperTip = SuperToolTip20
        Me.Naziv.TabIndex = 11
        Me.XSpaceLabel3.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Vertical
        With Me.XSpaceLabel3
            .Location = New System.Drawing.Point(12, 31)
            .Name = "XSpaceLabel3"
            .Size = New System.Drawing.Size(129, 13)
        End With
        Me.XSpaceLabel3.TabIndex = 0
        Me.XSpaceLabel3.Text = "Vrsta obračuna"
        Me.XSpaceLabel3.xFillEmptySpace = True
        Me.XSpaceLabel1.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Vertical
        With Me.XSpaceLabel1
            .Location = New System.Drawing.Point(12, 57)
            .Name = "XSpaceLabel1"
            .Size = New System.Drawing.Size(129, 13)
        End With
        Me.XSpaceLabel1.TabIndex = 0
        Me.XSpaceLabel1.Text = "Naziv obračuna"
        Me.XSpaceLabel1.xFillEmptySpace = True
        Me.XSpaceLabel2.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Vertical
        With Me.XSpaceLabel2
            .Location = New System.Drawing.Point(12, 83)
            .Name = "XSpaceLabel2"
            .Size = New System.Drawing.Size(129, 13)
        End With
        Me.XSpaceLabel2.TabIndex = 0
        Me.XSpaceLabel2.Text = "Datum obračuna"
        Me.XSpaceLabel2.xFillEmptySpace = True
        Me.PanelControl7.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.PanelControl7.Dock = System.Windows.Forms.DockStyle.Fill
        With Me.PanelControl7
            .Location = New System.Drawing.Point(995, 0)
            .Name = "PanelControl7"
            .Size = New System.Drawing.Size(234, 71)
        End With
        Me.ToolTipController1.SetSuperTip(Me.PanelControl7, Nothing)
        Me.PanelControl7.TabIndex = 21
        Me.PanelKamata.Controls.Add(Me.ObracunKamataGrid)
        Me.PanelKamata.Dock = System.Windows.Forms.DockStyle.Left
        With Me.PanelKamata
            .Location = New System.Drawing.Point(5, 0)
            .Name = "PanelKamata"
            .Size = New System.Drawing.Size(990, 71)
        End With
        Me.ToolTipController1.SetSuperTip(Me.PanelKamata, Nothing)
        Me.PanelKamata.TabIndex = 5
        Me.PanelKamata.Text = "Obračunate kamate"
        Me.ObracunKamataGrid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ObracunKamataGrid.EmbeddedNavigator.Name = ""
        With Me.ObracunKamataGrid
            .Location = New System.Drawing.Point(2, 20)
            .MainView = Me.ObracunKamataView
            .Name = "ObracunKamataGrid"
            .Size = New System.Drawing.Size(986, 49)
        End With
        Me.ObracunKamataGrid.TabIndex = 9
        Me.ObracunKamataGrid.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.ObracunKamataView})
        Me.ObracunKamataView.Bands.AddRange(New DevExpress.XtraGrid.Views.BandedGrid.GridBand() {Me.GridBand3})
        Me.ObracunKamataView.Columns.AddRange(New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn() {Me.BandedGridColumn13, Me.BandedGridColumn14, Me.BandedGridColumn15, Me.BandedGridColumn16, Me.BandedGridColumn19, Me.BandedGridColumn20, Me.BandedGridColumn21, Me.BandedGridColumn22, Me.BandedGridColumn17, Me.BandedGridColumn18, Me.BandedGridColumn23})
        Me.ObracunKamataView.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.ObracunKamataView.GridControl = Me.ObracunKamataGrid
        Me.ObracunKamataView.Name = "ObracunKamataView"
        Me.ObracunKamataView.NewItemRowText = "Kliknite ovdje za dodavanje novog reda"
        Me.ObracunKamataView.OptionsBehavior.Editable = False
        Me.ObracunKamataView.OptionsCustomization.AllowFilter = False
        Me.ObracunKamataView.OptionsCustomization.AllowGroup = False
        Me.ObracunKamataView.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.ObracunKamataView.OptionsSelection.EnableAppearanceHideSelection = False
        Me.ObracunKamataView.OptionsSelection.MultiSelect = True
        Me.ObracunKamataView.OptionsView.EnableAppearanceEvenRow = True
        Me.ObracunKamataView.OptionsView.EnableAppearanceOddRow = True
        Me.ObracunKamataView.OptionsView.ShowGroupPanel = False
        Me.ObracunKamataView.OptionsView.ShowIndicator = False
        Me.ObracunKamataView.SortInfo.AddRange(New DevExpress.XtraGrid.Columns.GridColumnSortInfo() {New DevExpress.XtraGrid.Columns.GridColumnSortInfo(Me.BandedGridColumn23, DevExpress.Data.ColumnSortOrder.Ascending)})
        Me.GridBand3.AppearanceHeader.Options.UseTextOptions = True
        Me.GridBand3.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridBand3.Caption = "Kamate"
        Me.GridBand3.Columns.Add(Me.BandedGridColumn13)
        Me.GridBand3.Columns.Add(Me.BandedGridColumn14)
        Me.GridBand3.Columns.Add(Me.BandedGridColumn15)
        Me.GridBand3.Columns.Add(Me.BandedGridColumn16)
        Me.GridBand3.Columns.Add(Me.BandedGridColumn19)
        Me.GridBand3.Columns.Add(Me.BandedGridColumn20)
        Me.GridBand3.Columns.Add(Me.BandedGridColumn21)
        Me.GridBand3.Columns.Add(Me.BandedGridColumn22)
        Me.GridBand3.Columns.Add(Me.BandedGridColumn17)
        Me.GridBand3.Columns.Add(Me.BandedGridColumn18)
        Me.GridBand3.Name = "GridBand3"
        Me.GridBand3.Width = 619
        Me.BandedGridColumn13.Caption = "id"
        Me.BandedGridColumn13.FieldName = "id"
        Me.BandedGridColumn13.Name = "BandedGridColumn13"
        Me.BandedGridColumn13.OptionsColumn.AllowEdit = False
        Me.BandedGridColumn13.OptionsColumn.ReadOnly = True
        Me.BandedGridColumn13.OptionsFilter.AllowAutoFilter = False
        Me.BandedGridColumn13.OptionsFilter.AllowFilter = False
        Me.BandedGridColumn13.OptionsFilter.ImmediateUpdateAutoFilter = False
        Me.BandedGridColumn14.Caption = "Opis"
        Me.BandedGridColumn14.FieldName = "opis"
        Me.BandedGridColumn14.Name = "BandedGridColumn14"
        Me.BandedGridColumn14.OptionsColumn.AllowEdit = False
        Me.BandedGridColumn14.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.False
        Me.BandedGridColumn14.OptionsColumn.ReadOnly = True
        Me.BandedGridColumn14.OptionsFilter.AllowAutoFilter = False
        Me.BandedGridColumn14.OptionsFilter.AllowFilter = False
        Me.BandedGridColumn14.OptionsFilter.ImmediateUpdateAutoFilter = False
        Me.BandedGridColumn14.Visible = True
        Me.BandedGridColumn14.Width = 98
        Me.BandedGridColumn15.Caption = "Od datuma"
        Me.BandedGridColumn15.ColumnEdit = Me.RepositoryItemDateEdit1
        Me.BandedGridColumn15.DisplayFormat.FormatString = "d"
        Me.BandedGridColumn15.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.BandedGridColumn15.FieldName = "datum_od"
        Me.BandedGridColumn15.Name = "BandedGridColumn15"
        Me.BandedGridColumn15.OptionsColumn.AllowEdit = False
        Me.BandedGridColumn15.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.False
        Me.BandedGridColumn15.OptionsColumn.ReadOnly = True
        Me.BandedGridColumn15.OptionsFilter.AllowAutoFilter = False
        Me.BandedGridColumn15.OptionsFilter.AllowFilter = False
        Me.BandedGridColumn15.OptionsFilter.ImmediateUpdateAutoFilter = False
        Me.BandedGridColumn15.Visible = True
        Me.RepositoryItemDateEdit1.AutoHeight = False
        Me.RepositoryItemDateEdit1.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RepositoryItemDateEdit1.Name = "RepositoryItemDateEdit1"
        Me.RepositoryItemDateEdit1.NullDate = ""
        Me.RepositoryItemDateEdit1.VistaTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton})
        Me.BandedGridColumn16.Caption = "Do datuma"
        Me.BandedGridColumn16.ColumnEdit = Me.RepositoryItemDateEdit1
    End Sub

End Class
