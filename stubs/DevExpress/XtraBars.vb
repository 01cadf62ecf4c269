' STAND-IN for DevExpress.XtraBars and DevExpress.XtraBars.Ribbon (DevExpress WinForms, which no registry serves):
' bar items are shown as plain tool strip items (a bar in its StandaloneBarDockControl, a popup menu as a context
' menu, the ribbon as a tab of tool strips above a quick-access strip, the status bar as a status strip). Clicking
' one raises the item's ItemClick; Caption, Glyph, SuperTip, Enabled and Visibility take effect on every link.
Imports System.ComponentModel
Imports DevExpress.Utils
Imports DevExpress.XtraBars.Ribbon

Namespace DevExpress.XtraBars

    Public Enum BarItemVisibility
        Always
        Never
        OnlyInCustomizing
        OnlyInRuntime
    End Enum

    Public Enum BarItemPaintStyle
        Standard
        Caption
        CaptionInMenu
        CaptionGlyph
    End Enum

    Public Enum BarItemLinkAlignment
        [Default]
        Left
        Right
    End Enum

    Public Enum BarButtonStyle
        [Default]
        Check
        DropDown
    End Enum

    Public Enum BarDockStyle
        None
        Left
        Top
        Right
        Bottom
        Standalone
    End Enum

    <Flags>
    Public Enum BarCanDockStyle
        None = 0
        Floating = 1
        Left = 2
        Top = 4
        Right = 8
        Bottom = 16
        Standalone = 32
        All = 63
    End Enum

    Public Enum MenuDrawMode
        [Default]
        SmallImagesText
        LargeImagesText
    End Enum

    Public Class ItemClickEventArgs
        Inherits EventArgs
        Public ReadOnly Property Item As BarItem
        Public ReadOnly Property Link As BarItemLink
        Public Sub New(ByVal item As BarItem, ByVal link As BarItemLink)
            Me.Item = item
            Me.Link = link
        End Sub
    End Class

    Public Delegate Sub ItemClickEventHandler(ByVal sender As Object, ByVal e As ItemClickEventArgs)

    Public Class BarItemLink
        Public ReadOnly Property Item As BarItem
        Public ReadOnly Property BeginGroup As Boolean
        Public Sub New(ByVal item As BarItem, ByVal beginGroup As Boolean)
            Me.Item = item
            Me.BeginGroup = beginGroup
        End Sub
    End Class

    Public Class LinkPersistInfo
        Inherits BarItemLink
        Public Sub New(ByVal item As BarItem)
            MyBase.New(item, False)
        End Sub
        Public Sub New(ByVal item As BarItem, ByVal beginGroup As Boolean)
            MyBase.New(item, beginGroup)
        End Sub
    End Class

    ''' <summary>The links of a bar, menu or ribbon group; the owner shows them again when they change.</summary>
    Public Class BarItemLinkCollection
        Inherits ObjectModel.Collection(Of BarItemLink)

        Friend Event Changed As EventHandler

        Public Overloads Function Add(ByVal item As BarItem) As BarItemLink
            Return Add(item, False)
        End Function

        Public Overloads Function Add(ByVal item As BarItem, ByVal beginGroup As Boolean) As BarItemLink
            Dim link As New BarItemLink(item, beginGroup)
            MyBase.Add(link)
            Return link
        End Function

        Public Sub AddRange(ByVal links As BarItemLink())
            For Each l In links
                MyBase.Add(l)
            Next
        End Sub

        Protected Overrides Sub InsertItem(ByVal index As Integer, ByVal item As BarItemLink)
            MyBase.InsertItem(index, item)
            RaiseEvent Changed(Me, EventArgs.Empty)
        End Sub

        Protected Overrides Sub ClearItems()
            MyBase.ClearItems()
            RaiseEvent Changed(Me, EventArgs.Empty)
        End Sub

        ''' <summary>Fills a tool strip with the links' items.</summary>
        Friend Sub FillStrip(ByVal items As ToolStripItemCollection)
            items.Clear()
            For Each l In Me
                If l.BeginGroup AndAlso items.Count > 0 Then items.Add(New ToolStripSeparator)
                items.Add(l.Item.CreateStripItem(l))
            Next
        End Sub
    End Class

    ''' <summary>A command shown by every link to it; clicking any of them raises ItemClick.</summary>
    Public Class BarItem
        Inherits Component

        Private ReadOnly Shown As New List(Of ToolStripItem)
        Private _Caption As String = ""
        Private _Glyph As Image
        Private _Enabled As Boolean = True
        Private _Visibility As BarItemVisibility = BarItemVisibility.Always
        Private _SuperTip As SuperToolTip

        Public Event ItemClick As ItemClickEventHandler

        Public Property Name As String = ""
        Public Property Id As Integer
        Public Property Manager As BarManager
        Public Property Tag As Object
        Public Property Hint As String = ""
        Public Property GroupIndex As Integer
        Public Property ImageIndex As Integer = -1
        Public Property LargeImageIndex As Integer = -1
        Public Property PaintStyle As BarItemPaintStyle
        Public Property Alignment As BarItemLinkAlignment
        Public Property RibbonStyle As RibbonItemStyles

        Public Property Caption As String
            Get
                Return _Caption
            End Get
            Set(ByVal value As String)
                _Caption = value
                Update()
            End Set
        End Property

        Public Property Glyph As Image
            Get
                Return _Glyph
            End Get
            Set(ByVal value As Image)
                _Glyph = value
                Update()
            End Set
        End Property

        Public Property Enabled As Boolean
            Get
                Return _Enabled
            End Get
            Set(ByVal value As Boolean)
                _Enabled = value
                Update()
            End Set
        End Property

        Public Property Visibility As BarItemVisibility
            Get
                Return _Visibility
            End Get
            Set(ByVal value As BarItemVisibility)
                _Visibility = value
                Update()
            End Set
        End Property

        Public Property SuperTip As SuperToolTip
            Get
                Return _SuperTip
            End Get
            Set(ByVal value As SuperToolTip)
                _SuperTip = value
                Update()
            End Set
        End Property

        Public Sub PerformClick()
            OnClick(Nothing)
        End Sub

        Protected Overridable Sub OnClick(ByVal link As BarItemLink)
            Dim e As New ItemClickEventArgs(Me, link)
            RaiseEvent ItemClick(Me, e)
            Manager?.RaiseItemClick(e)
        End Sub

        Friend Overridable Function CreateStripItem(ByVal link As BarItemLink) As ToolStripItem
            Dim b As New ToolStripButton
            AddHandler b.Click, Sub() OnClick(link)
            Return Track(b)
        End Function

        Protected Function Track(ByVal item As ToolStripItem) As ToolStripItem
            Shown.Add(item)
            Apply(item)
            Return item
        End Function

        Private Sub Update()
            For Each i In Shown
                Apply(i)
            Next
        End Sub

        Private Sub Apply(ByVal i As ToolStripItem)
            i.Text = _Caption
            i.Image = _Glyph
            i.Enabled = _Enabled
            i.Visible = _Visibility = BarItemVisibility.Always OrElse _Visibility = BarItemVisibility.OnlyInRuntime
            i.ToolTipText = If(_SuperTip IsNot Nothing, _SuperTip.ToString, Hint)
            i.Alignment = If(Alignment = BarItemLinkAlignment.Right, ToolStripItemAlignment.Right, ToolStripItemAlignment.Left)
            i.DisplayStyle = If(_Glyph Is Nothing, ToolStripItemDisplayStyle.Text, ToolStripItemDisplayStyle.ImageAndText)
        End Sub
    End Class

    Public Class BarButtonItem
        Inherits BarItem

        Public Property ButtonStyle As BarButtonStyle
        Public Property DropDownControl As PopupMenu

        Public Sub New()
        End Sub

        Public Sub New(ByVal manager As BarManager, ByVal caption As String)
            Me.Manager = manager
            Me.Caption = caption
        End Sub

        Friend Overrides Function CreateStripItem(ByVal link As BarItemLink) As ToolStripItem
            If ButtonStyle <> BarButtonStyle.DropDown OrElse DropDownControl Is Nothing Then Return MyBase.CreateStripItem(link)
            Dim b As New ToolStripSplitButton
            AddHandler b.ButtonClick, Sub() OnClick(link)
            AddHandler b.DropDownOpening, Sub() DropDownControl.ItemLinks.FillStrip(b.DropDownItems)
            b.DropDownItems.Add("")
            Return Track(b)
        End Function
    End Class

    Public Class BarStaticItem
        Inherits BarItem

        Public Property TextAlignment As StringAlignment
        Public Property AutoSize As Integer

        Friend Overrides Function CreateStripItem(ByVal link As BarItemLink) As ToolStripItem
            Return Track(New ToolStripLabel)
        End Function
    End Class

    Public Class BarSubItem
        Inherits BarItem

        Public ReadOnly Property ItemLinks As New BarItemLinkCollection

        Public Sub AddItems(ByVal items As BarItem())
            For Each i In items
                ItemLinks.Add(i)
            Next
        End Sub

        Public Function AddItem(ByVal item As BarItem) As BarItemLink
            Return ItemLinks.Add(item)
        End Function

        Friend Overrides Function CreateStripItem(ByVal link As BarItemLink) As ToolStripItem
            Dim b As New ToolStripDropDownButton
            AddHandler b.DropDownOpening, Sub() ItemLinks.FillStrip(b.DropDownItems)
            b.DropDownItems.Add("")
            Return Track(b)
        End Function
    End Class

    Public Class BarItems
        Inherits List(Of BarItem)
        Private ReadOnly Manager As BarManager
        Friend Sub New(ByVal manager As BarManager)
            Me.Manager = manager
        End Sub
        Public Shadows Sub AddRange(ByVal items As BarItem())
            For Each i In items
                i.Manager = Manager
                Add(i)
            Next
        End Sub
    End Class

    Public Class OptionsBar
        Public Property AllowQuickCustomization As Boolean = True
        Public Property DisableClose As Boolean
        Public Property DisableCustomization As Boolean
        Public Property DrawDragBorder As Boolean = True
        Public Property RotateWhenVertical As Boolean = True
        Public Property UseWholeRow As Boolean
    End Class

    ''' <summary>A tool bar: its links are shown in the StandaloneBarDockControl it is docked in.</summary>
    Public Class Bar
        Private _Dock As StandaloneBarDockControl

        Public Sub New()
            AddHandler LinksPersistInfo.Changed, Sub() _Dock?.ShowBars()
        End Sub

        Public Property BarName As String = ""
        Public Property Text As String = ""
        Public Property DockCol As Integer
        Public Property DockRow As Integer
        Public Property DockStyle As BarDockStyle = BarDockStyle.Top
        Public Property CanDockStyle As BarCanDockStyle = BarCanDockStyle.All
        Public Property FloatLocation As Point
        Public ReadOnly Property OptionsBar As New OptionsBar
        Public ReadOnly Property LinksPersistInfo As New BarItemLinkCollection

        Public ReadOnly Property ItemLinks As BarItemLinkCollection
            Get
                Return LinksPersistInfo
            End Get
        End Property

        Public Property StandaloneBarDockControl As StandaloneBarDockControl
            Get
                Return _Dock
            End Get
            Set(ByVal value As StandaloneBarDockControl)
                _Dock?.Bars.Remove(Me)
                _Dock = value
                If value IsNot Nothing Then
                    value.Bars.Add(Me)
                    value.ShowBars()
                End If
            End Set
        End Property
    End Class

    Public Class Bars
        Inherits List(Of Bar)
        Public Shadows Sub AddRange(ByVal bars As Bar())
            MyBase.AddRange(bars)
        End Sub
    End Class

    Public Class BarDockControl
        Inherits Panel
    End Class

    ''' <summary>Shows the bars docked in it as tool strips.</summary>
    Public Class StandaloneBarDockControl
        Inherits BarDockControl

        Friend ReadOnly Bars As New List(Of Bar)
        Public Property AutoSizeInLayoutControl As Boolean

        Friend Sub ShowBars()
            Controls.Clear()
            For Each b In Bars
                Dim strip As New ToolStrip With {.Dock = DockStyle.Top, .GripStyle = ToolStripGripStyle.Hidden, .Text = b.Text}
                b.LinksPersistInfo.FillStrip(strip.Items)
                Controls.Add(strip)
                If Not AutoSize Then Height = Math.Max(Height, strip.Height)
            Next
        End Sub
    End Class

    Public Class DockControlCollection
        Inherits List(Of BarDockControl)
    End Class

    Public Class BarManager
        Inherits Component
        Implements ISupportInitialize

        Public Event ItemClick As ItemClickEventHandler

        Public Sub New()
            Items = New BarItems(Me)
        End Sub

        Public Sub New(ByVal container As IContainer)
            Me.New()
            container.Add(Me)
        End Sub

        Public ReadOnly Property Items As BarItems
        Public ReadOnly Property Bars As New Bars
        Public ReadOnly Property DockControls As New DockControlCollection
        Public ReadOnly Property RepositoryItems As New XtraEditors.Repository.RepositoryItemCollection
        Public Property Form As Control
        Public Property Images As Object
        Public Property LargeImages As Object
        Public Property MaxItemId As Integer
        Public Property ToolTipController As ToolTipController
        Public Property AllowCustomization As Boolean = True
        Public Property AllowMoveBarOnToolbar As Boolean = True
        Public Property AllowQuickCustomization As Boolean = True
        Public Property AllowShowToolbarsPopup As Boolean = True
        Public Property ShowFullMenusAfterDelay As Boolean
        Public Property ShowScreenTipsInToolbars As Boolean = True
        Public Property ShowShortcutInScreenTips As Boolean = True
        Public Property UseAltKeyForMenu As Boolean = True
        Public Property UseF10KeyForMenu As Boolean = True

        Friend Sub RaiseItemClick(ByVal e As ItemClickEventArgs)
            RaiseEvent ItemClick(Me, e)
        End Sub

        Public Sub ForceInitialize()
            For Each b In Bars
                b.StandaloneBarDockControl?.ShowBars()
            Next
        End Sub

        ''' <summary>Writes which items are shown.</summary>
        Public Sub SaveLayoutToXml(ByVal xmlFile As String)
            Dim doc As New Xml.XmlDocument
            Dim root = doc.AppendChild(doc.CreateElement("bars"))
            For Each i In Items
                Dim e = doc.CreateElement("item")
                e.SetAttribute("name", i.Name)
                e.SetAttribute("visibility", i.Visibility.ToString)
                root.AppendChild(e)
            Next
            doc.Save(xmlFile)
        End Sub

        Public Sub RestoreLayoutFromXml(ByVal xmlFile As String)
            Dim doc As New Xml.XmlDocument
            doc.Load(xmlFile)
            For Each e As Xml.XmlElement In doc.SelectNodes("/bars/item")
                Dim i = Items.FirstOrDefault(Function(x) x.Name = e.GetAttribute("name"))
                If i IsNot Nothing Then i.Visibility = CType([Enum].Parse(GetType(BarItemVisibility), e.GetAttribute("visibility")), BarItemVisibility)
            Next
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            ForceInitialize()
        End Sub
    End Class

    ''' <summary>A context menu of its item links.</summary>
    Public Class PopupMenu
        Inherits Component
        Implements ISupportInitialize
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub

        Public Sub New()
        End Sub

        Public Sub New(ByVal container As IContainer)
            container.Add(Me)
        End Sub

        Public Property Name As String = ""
        Public Property Manager As BarManager
        Public Property Ribbon As RibbonControl
        Public Property MenuCaption As String = ""
        Public Property ShowCaption As Boolean
        Public ReadOnly Property ItemLinks As New BarItemLinkCollection

        Public ReadOnly Property LinksPersistInfo As BarItemLinkCollection
            Get
                Return ItemLinks
            End Get
        End Property

        Public Sub AddItems(ByVal items As BarItem())
            For Each i In items
                ItemLinks.Add(i)
            Next
        End Sub

        Public Sub ShowPopup(ByVal screenPoint As Point)
            Dim menu As New ContextMenuStrip
            ItemLinks.FillStrip(menu.Items)
            menu.Show(screenPoint)
        End Sub
    End Class

    ''' <summary>A gallery of items in groups; the stand-in shows the bar item as a button.</summary>
    Public Class RibbonGalleryBarItem
        Inherits BarItem
        Public ReadOnly Property Gallery As New RibbonGallery
    End Class

End Namespace

Namespace DevExpress.XtraBars.Ribbon

    Public Enum RibbonItemStyles
        [Default] = 0
        Large = 1
        SmallWithText = 2
        SmallWithoutText = 4
        All = 7
    End Enum

    Public Class GalleryItem
        Public Property Caption As String = ""
        Public Property Image As Image
        Public Property Tag As Object
    End Class

    Public Class GalleryItemGroup
        Public Property Caption As String = ""
        Public ReadOnly Property Items As New List(Of GalleryItem)
    End Class

    Public Class GalleryItemGroupCollection
        Inherits List(Of GalleryItemGroup)
        Public Shadows Sub AddRange(ByVal groups As GalleryItemGroup())
            MyBase.AddRange(groups)
        End Sub
    End Class

    Public Class RibbonGallery
        Public Property AllowHoverImages As Boolean
        Public Property ImageSize As Size
        Public ReadOnly Property Groups As New GalleryItemGroupCollection
    End Class

    Public Class RibbonPageGroup
        Inherits Component
        Public Property Name As String = ""
        Public Property Text As String = ""
        Public Property KeyTip As String = ""
        Public Property ShowCaptionButton As Boolean = True
        Public ReadOnly Property ItemLinks As New BarItemLinkCollection
    End Class

    Public Class RibbonPage
        Inherits Component
        Public Property Name As String = ""
        Public Property Text As String = ""
        Public Property KeyTip As String = ""
        Public Property Visible As Boolean = True
        Public ReadOnly Property Groups As New List(Of RibbonPageGroup)
    End Class

    Public Class RibbonPageCollection
        Inherits List(Of RibbonPage)
        Public Shadows Sub AddRange(ByVal pages As RibbonPage())
            MyBase.AddRange(pages)
        End Sub
    End Class

    Public Class RibbonQuickAccessToolbar
        Public ReadOnly Property ItemLinks As New BarItemLinkCollection
        Public Property ShowCustomizeItem As Boolean = True
    End Class

    ''' <summary>The application menu the ribbon's application button opens.</summary>
    Public Class ApplicationMenu
        Inherits PopupMenu

        Public Class Appearances
            Public ReadOnly Property Menu As New AppearanceObject
            Public ReadOnly Property MenuBar As New AppearanceObject
            Public ReadOnly Property SideStrip As New AppearanceObject
        End Class

        Public Sub New()
        End Sub

        Public Sub New(ByVal container As IContainer)
            MyBase.New(container)
        End Sub

        Public ReadOnly Property MenuAppearance As New Appearances
        Public Property MenuDrawMode As MenuDrawMode
        Public Property BottomPaneControlContainer As Control
        Public Property RightPaneControlContainer As Control
        Public Property RightPaneWidth As Integer
    End Class

    ''' <summary>The ribbon: the application button and quick-access and page-header items on one strip, the visible pages below as tabs.</summary>
    Public Class RibbonControl
        Inherits UserControl
        Implements ISupportInitialize

        Private ReadOnly TopStrip As New ToolStrip With {.Dock = DockStyle.Top, .GripStyle = ToolStripGripStyle.Hidden}
        Private ReadOnly PageTabs As New TabControl With {.Dock = DockStyle.Fill}

        Public Sub New()
            Dock = DockStyle.Top
            Controls.Add(PageTabs)
            Controls.Add(TopStrip)
            AddHandler Toolbar.ItemLinks.Changed, Sub() ShowRibbon()
            AddHandler PageHeaderItemLinks.Changed, Sub() ShowRibbon()
        End Sub

        Public ReadOnly Property Items As New BarItems(Nothing)
        Public ReadOnly Property Pages As New RibbonPageCollection
        Public ReadOnly Property Toolbar As New RibbonQuickAccessToolbar
        Public ReadOnly Property PageHeaderItemLinks As New BarItemLinkCollection
        Public Property ApplicationButtonDropDownControl As PopupMenu
        Public Property ApplicationButtonKeyTip As String = ""
        Public Property ApplicationIcon As Bitmap
        Public Property Images As Object
        Public Property LargeImages As Object
        Public Property MaxItemId As Integer
        Public Property ShowToolbarCustomizeItem As Boolean = True
        Public Property StatusBar As RibbonStatusBar

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            ShowRibbon()
        End Sub

        Protected Overrides Sub OnCreateControl()
            MyBase.OnCreateControl()
            ShowRibbon()
        End Sub

        Private Sub ShowRibbon()
            TopStrip.Items.Clear()
            If ApplicationButtonDropDownControl IsNot Nothing Then
                Dim app As New ToolStripDropDownButton With {.Image = ApplicationIcon, .DisplayStyle = ToolStripItemDisplayStyle.Image}
                AddHandler app.DropDownOpening, Sub() ApplicationButtonDropDownControl.ItemLinks.FillStrip(app.DropDownItems)
                app.DropDownItems.Add("")
                TopStrip.Items.Add(app)
            End If
            Dim tool As New ToolStrip
            Toolbar.ItemLinks.FillStrip(tool.Items)
            Dim header As New ToolStrip
            PageHeaderItemLinks.FillStrip(header.Items)
            For Each i In tool.Items.Cast(Of ToolStripItem).ToList()
                TopStrip.Items.Add(i)
            Next
            For Each i In header.Items.Cast(Of ToolStripItem).ToList()
                i.Alignment = ToolStripItemAlignment.Right
                TopStrip.Items.Add(i)
            Next
            PageTabs.TabPages.Clear()
            For Each p In Pages.Where(Function(x) x.Visible)
                Dim tab As New TabPage(p.Text)
                Dim strip As New ToolStrip With {.Dock = DockStyle.Fill, .GripStyle = ToolStripGripStyle.Hidden}
                For Each g In p.Groups
                    If strip.Items.Count > 0 Then strip.Items.Add(New ToolStripSeparator)
                    Dim part As New ToolStrip
                    g.ItemLinks.FillStrip(part.Items)
                    For Each i In part.Items.Cast(Of ToolStripItem).ToList()
                        strip.Items.Add(i)
                    Next
                Next
                tab.Controls.Add(strip)
                PageTabs.TabPages.Add(tab)
            Next
            PageTabs.Visible = PageTabs.TabPages.Count > 0
            Height = TopStrip.Height + If(PageTabs.Visible, 60, 0)
        End Sub
    End Class

    ''' <summary>The status bar at the foot of a ribbon form.</summary>
    Public Class RibbonStatusBar
        Inherits UserControl

        Private ReadOnly Strip As New StatusStrip With {.Dock = DockStyle.Fill, .SizingGrip = False}

        Public Sub New()
            Dock = DockStyle.Bottom
            Height = Strip.Height
            Controls.Add(Strip)
            AddHandler ItemLinks.Changed, Sub() ItemLinks.FillStrip(Strip.Items)
        End Sub

        Public Property Ribbon As RibbonControl
        Public ReadOnly Property ItemLinks As New BarItemLinkCollection
    End Class

    Public Class RibbonForm
        Inherits XtraEditors.XtraForm

        Public Property Ribbon As RibbonControl
        Public Property StatusBar As RibbonStatusBar
    End Class

End Namespace
