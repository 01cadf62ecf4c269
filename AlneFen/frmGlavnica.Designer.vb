<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmGlavnica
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmGlavnica))
        Dim SuperToolTip1 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip
        Dim ToolTipTitleItem1 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem
        Dim ToolTipItem6 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem
        Dim SuperToolTip2 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip
        Dim ToolTipTitleItem2 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem
        Dim ToolTipItem1 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem
        Dim SuperToolTip3 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip
        Dim ToolTipTitleItem3 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem
        Dim ToolTipItem2 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem
        Dim SuperToolTip4 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip
        Dim ToolTipTitleItem4 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem
        Dim ToolTipItem3 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem
        Dim SuperToolTip5 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip
        Dim ToolTipTitleItem5 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem
        Dim ToolTipItem4 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem
        Dim SuperToolTip6 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip
        Dim ToolTipTitleItem6 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem
        Dim ToolTipItem5 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem
        Me.Datum = New DevExpress.XtraEditors.DateEdit
        Me.Opis = New DevExpress.XtraEditors.TextEdit
        Me.Datum_kamate = New DevExpress.XtraEditors.DateEdit
        Me.Iznos = New DevExpress.XtraEditors.CalcEdit
        Me.obracun_kamate = New DevExpress.XtraEditors.CheckEdit
        Me.pb_izlaz = New DevExpress.XtraEditors.SimpleButton
        Me.InfoPicture = New DevExpress.XtraEditors.PictureEdit
        Me.pb_spremi = New DevExpress.XtraEditors.SimpleButton
        Me.ZatvaranjeID = New AlneFen.xDataChooser
        Me.XSpaceLabel4 = New AlneFen.xSpaceLabel
        Me.XSpaceLabel3 = New AlneFen.xSpaceLabel
        Me.XSpaceLabel1 = New AlneFen.xSpaceLabel
        Me.XSpaceLabel2 = New AlneFen.xSpaceLabel
        Me.XSpaceLabel5 = New AlneFen.xSpaceLabel
        CType(Me.Datum.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Datum.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Opis.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Datum_kamate.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Datum_kamate.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Iznos.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.obracun_kamate.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.InfoPicture.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ZatvaranjeID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Datum
        '
        Me.Datum.EditValue = Nothing
        Me.Datum.EnterMoveNextControl = True
        Me.Datum.Location = New System.Drawing.Point(330, 38)
        Me.Datum.Name = "Datum"
        Me.Datum.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.Datum.Properties.VistaTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton})
        Me.Datum.Size = New System.Drawing.Size(100, 20)
        ToolTipTitleItem1.Text = "Opis glavnice"
        ToolTipItem6.LeftIndent = 6
        ToolTipItem6.Text = "Upišite proizvoljan opis glavnice. Ovdje možete upisati i broj računa za koji obr" & _
            "ačunavate kamatu, naziv duga, naziv troška, itd."
        SuperToolTip1.Items.Add(ToolTipTitleItem1)
        SuperToolTip1.Items.Add(ToolTipItem6)
        Me.Datum.SuperTip = SuperToolTip1
        Me.Datum.TabIndex = 1
        '
        'Opis
        '
        Me.Opis.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Opis.EnterMoveNextControl = True
        Me.Opis.Location = New System.Drawing.Point(330, 12)
        Me.Opis.Name = "Opis"
        Me.Opis.Properties.MaxLength = 250
        Me.Opis.Size = New System.Drawing.Size(251, 20)
        ToolTipTitleItem2.Text = "Datum kamate"
        ToolTipItem1.LeftIndent = 6
        ToolTipItem1.Text = "Upišite datum od kojega će se obračunavati kamata. " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Najče" & _
            "šće, kamata se obračunava od datuma dospijeća računa + 1 dan."
        SuperToolTip2.Items.Add(ToolTipTitleItem2)
        SuperToolTip2.Items.Add(ToolTipItem1)
        Me.Opis.SuperTip = SuperToolTip2
        Me.Opis.TabIndex = 0
        '
        'Datum_kamate
        '
        Me.Datum_kamate.EditValue = Nothing
        Me.Datum_kamate.EnterMoveNextControl = True
        Me.Datum_kamate.Location = New System.Drawing.Point(330, 64)
        Me.Datum_kamate.Name = "Datum_kamate"
        Me.Datum_kamate.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.Datum_kamate.Properties.VistaTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton})
        Me.Datum_kamate.Size = New System.Drawing.Size(100, 20)
        ToolTipTitleItem3.Text = "Iznos računa"
        ToolTipItem2.LeftIndent = 6
        ToolTipItem2.Text = "Upišite iznos računa ili troška." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Ovo je vrijedno" & _
            "st na koju se obračunava kamata od unešenog datuma kamate do određenog datuma u" & _
            " kalkulaciji dugovanja."
        SuperToolTip3.Items.Add(ToolTipTitleItem3)
        SuperToolTip3.Items.Add(ToolTipItem2)
        Me.Datum_kamate.SuperTip = SuperToolTip3
        Me.Datum_kamate.TabIndex = 2
        '
        'Iznos
        '
        Me.Iznos.EnterMoveNextControl = True
        Me.Iznos.Location = New System.Drawing.Point(330, 90)
        Me.Iznos.Name = "Iznos"
        Me.Iznos.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.Iznos.Properties.DisplayFormat.FormatString = "n2"
        Me.Iznos.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.Iznos.Properties.EditFormat.FormatString = "n2"
        Me.Iznos.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.Iznos.Properties.Mask.EditMask = "n2"
        Me.Iznos.Size = New System.Drawing.Size(100, 20)
        ToolTipTitleItem4.Text = "Obračunavanje kamate"
        ToolTipItem3.LeftIndent = 6
        ToolTipItem3.Text = resources.GetString("ToolTipItem3.Text")
        SuperToolTip4.Items.Add(ToolTipTitleItem4)
        SuperToolTip4.Items.Add(ToolTipItem3)
        Me.Iznos.SuperTip = SuperToolTip4
        Me.Iznos.TabIndex = 3
        '
        'obracun_kamate
        '
        Me.obracun_kamate.EditValue = True
        Me.obracun_kamate.Location = New System.Drawing.Point(115, 142)
        Me.obracun_kamate.Name = "obracun_kamate"
        Me.obracun_kamate.Properties.Caption = "Obračunavaj kamatu na glavnicu"
        Me.obracun_kamate.Size = New System.Drawing.Size(209, 19)
        ToolTipTitleItem5.Text = "Obračunavaj kamatau na glavnicu"
        ToolTipItem4.LeftIndent = 6
        ToolTipItem4.Text = "Označite ovu kućicu ako želite obračunavati kamatau na unešenu glavnicu. " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Ukoliko ne želi" & _
            "te obračunavati kamatu, već samo zadužiti glavnicu, maknite oznaku sa ove kućice." & _
            ""
        SuperToolTip5.Items.Add(ToolTipTitleItem5)
        SuperToolTip5.Items.Add(ToolTipItem4)
        Me.obracun_kamate.SuperTip = SuperToolTip5
        Me.obracun_kamate.TabIndex = 5
        '
        'pb_izlaz
        '
        Me.pb_izlaz.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pb_izlaz.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pb_izlaz.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.pb_izlaz.Image = My.Resources.Resources.undo
        Me.pb_izlaz.Location = New System.Drawing.Point(478, 178)
        Me.pb_izlaz.Name = "pb_izlaz"
        Me.pb_izlaz.Size = New System.Drawing.Size(103, 35)
        Me.pb_izlaz.TabIndex = 101
        Me.pb_izlaz.Text = "Izlaz"
        '
        'InfoPicture
        '
        Me.InfoPicture.EditValue = resources.GetObject("InfoPicture.EditValue")
        Me.InfoPicture.Location = New System.Drawing.Point(1, 4)
        Me.InfoPicture.Name = "InfoPicture"
        Me.InfoPicture.Properties.AllowFocused = False
        Me.InfoPicture.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.InfoPicture.Properties.Appearance.Options.UseBackColor = True
        Me.InfoPicture.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.InfoPicture.Properties.NullText = " "
        Me.InfoPicture.Properties.ReadOnly = True
        Me.InfoPicture.Properties.ShowMenu = False
        Me.InfoPicture.Size = New System.Drawing.Size(96, 100)
        Me.InfoPicture.TabIndex = 110
        '
        'pb_spremi
        '
        Me.pb_spremi.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pb_spremi.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pb_spremi.Image = My.Resources.Resources.ok
        Me.pb_spremi.Location = New System.Drawing.Point(369, 178)
        Me.pb_spremi.Name = "pb_spremi"
        Me.pb_spremi.Size = New System.Drawing.Size(103, 35)
        Me.pb_spremi.TabIndex = 100
        Me.pb_spremi.Text = "Spremi"
        '
        'ZatvaranjeID
        '
        Me.ZatvaranjeID.DataType = AlneFen.xDataChooser.eDataType.ZATVARANJE
        Me.ZatvaranjeID.EditValue = ""
        Me.ZatvaranjeID.EnterMoveNextControl = True
        Me.ZatvaranjeID.ID = Nothing
        Me.ZatvaranjeID.Location = New System.Drawing.Point(330, 116)
        Me.ZatvaranjeID.Name = "ZatvaranjeID"
        Me.ZatvaranjeID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ZatvaranjeID.Properties.PopupSizeable = False
        Me.ZatvaranjeID.Properties.ShowPopupCloseButton = False
        Me.ZatvaranjeID.Size = New System.Drawing.Size(251, 20)
        ToolTipTitleItem6.Text = "Tip glavnice"
        ToolTipItem5.LeftIndent = 6
        ToolTipItem5.Text = "Odaberite tip glavnice ukoliko želite koristiti redosljed zatvaranja drugačiji od " & _
            "datumskog."
        SuperToolTip6.Items.Add(ToolTipTitleItem6)
        SuperToolTip6.Items.Add(ToolTipItem5)
        Me.ZatvaranjeID.SuperTip = SuperToolTip6
        Me.ZatvaranjeID.TabIndex = 4
        '
        'XSpaceLabel4
        '
        Me.XSpaceLabel4.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Vertical
        Me.XSpaceLabel4.Location = New System.Drawing.Point(117, 93)
        Me.XSpaceLabel4.Name = "XSpaceLabel4"
        Me.XSpaceLabel4.Size = New System.Drawing.Size(207, 13)
        Me.XSpaceLabel4.TabIndex = 14
        Me.XSpaceLabel4.Text = "Iznos"
        Me.XSpaceLabel4.xFillEmptySpace = True
        '
        'XSpaceLabel3
        '
        Me.XSpaceLabel3.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Vertical
        Me.XSpaceLabel3.Location = New System.Drawing.Point(117, 67)
        Me.XSpaceLabel3.Name = "XSpaceLabel3"
        Me.XSpaceLabel3.Size = New System.Drawing.Size(207, 13)
        Me.XSpaceLabel3.TabIndex = 14
        Me.XSpaceLabel3.Text = "Obračunavaj kamatu od datuma"
        Me.XSpaceLabel3.xFillEmptySpace = True
        '
        'XSpaceLabel1
        '
        Me.XSpaceLabel1.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Vertical
        Me.XSpaceLabel1.Location = New System.Drawing.Point(117, 15)
        Me.XSpaceLabel1.Name = "XSpaceLabel1"
        Me.XSpaceLabel1.Size = New System.Drawing.Size(207, 13)
        Me.XSpaceLabel1.TabIndex = 13
        Me.XSpaceLabel1.Text = "Opis (broj računa, naziv troška, itd)"
        Me.XSpaceLabel1.xFillEmptySpace = True
        '
        'XSpaceLabel2
        '
        Me.XSpaceLabel2.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Vertical
        Me.XSpaceLabel2.Location = New System.Drawing.Point(117, 41)
        Me.XSpaceLabel2.Name = "XSpaceLabel2"
        Me.XSpaceLabel2.Size = New System.Drawing.Size(207, 13)
        Me.XSpaceLabel2.TabIndex = 14
        Me.XSpaceLabel2.Text = "Datum računa / troška"
        Me.XSpaceLabel2.xFillEmptySpace = True
        '
        'XSpaceLabel5
        '
        Me.XSpaceLabel5.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Vertical
        Me.XSpaceLabel5.Location = New System.Drawing.Point(117, 119)
        Me.XSpaceLabel5.Name = "XSpaceLabel5"
        Me.XSpaceLabel5.Size = New System.Drawing.Size(207, 13)
        Me.XSpaceLabel5.TabIndex = 14
        Me.XSpaceLabel5.Text = "Tip glavnice (redosljed zatvaranja)"
        Me.XSpaceLabel5.xFillEmptySpace = True
        '
        'frmGlavnica
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.pb_izlaz
        Me.ClientSize = New System.Drawing.Size(593, 225)
        Me.ControlBox = False
        Me.Controls.Add(Me.ZatvaranjeID)
        Me.Controls.Add(Me.InfoPicture)
        Me.Controls.Add(Me.obracun_kamate)
        Me.Controls.Add(Me.Iznos)
        Me.Controls.Add(Me.Datum_kamate)
        Me.Controls.Add(Me.Datum)
        Me.Controls.Add(Me.Opis)
        Me.Controls.Add(Me.XSpaceLabel5)
        Me.Controls.Add(Me.XSpaceLabel4)
        Me.Controls.Add(Me.XSpaceLabel3)
        Me.Controls.Add(Me.XSpaceLabel1)
        Me.Controls.Add(Me.XSpaceLabel2)
        Me.Controls.Add(Me.pb_izlaz)
        Me.Controls.Add(Me.pb_spremi)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmGlavnica"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Unos glavnice"
        CType(Me.Datum.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Datum.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Opis.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Datum_kamate.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Datum_kamate.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Iznos.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.obracun_kamate.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.InfoPicture.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ZatvaranjeID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pb_spremi As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents pb_izlaz As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents Datum As DevExpress.XtraEditors.DateEdit
    Friend WithEvents Opis As DevExpress.XtraEditors.TextEdit
    Friend WithEvents XSpaceLabel1 As AlneFen.xSpaceLabel
    Friend WithEvents XSpaceLabel2 As AlneFen.xSpaceLabel
    Friend WithEvents XSpaceLabel3 As AlneFen.xSpaceLabel
    Friend WithEvents Datum_kamate As DevExpress.XtraEditors.DateEdit
    Friend WithEvents Iznos As DevExpress.XtraEditors.CalcEdit
    Friend WithEvents XSpaceLabel4 As AlneFen.xSpaceLabel
    Friend WithEvents obracun_kamate As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents InfoPicture As DevExpress.XtraEditors.PictureEdit
    Friend WithEvents ZatvaranjeID As AlneFen.xDataChooser
    Friend WithEvents XSpaceLabel5 As AlneFen.xSpaceLabel
End Class
