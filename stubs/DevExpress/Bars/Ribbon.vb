' Stand-in for DevExpress XtraBars.Ribbon (RibbonControl, RibbonPage, RibbonPageGroup, RibbonPageCategory,
' RibbonStatusBar, RadialMenu, galleries): a Control docked at the top holding a TabControl of pages; each page
' shows its groups side by side with the item links as buttons, list drop-downs and small editors.

Namespace DevExpress.Utils.Menu
    ''' <summary>Marks a bar manager or ribbon that editors use for their menus (MenuManager).</summary>
    Public Interface IDXMenuManager
    End Interface
End Namespace

Namespace DevExpress.XtraBars.Ribbon
    <Flags>
    Public Enum RibbonItemStyles
        [Default] = 0
        Large = 1
        SmallWithText = 2
        SmallWithoutText = 4
        All = 7
    End Enum
    Public Enum RibbonControlStyle
        [Default] = 0
        Office2007 = 1
        Office2010 = 2
        MacOffice = 3
        Office2013 = 4
    End Enum
    Public Enum RibbonQuickAccessToolbarLocation
        [Default] = 0
        Above = 1
        Below = 2
        Hidden = 3
    End Enum
    Public Enum ShowPageHeadersMode
        [Default] = 0
        Show = 1
        Hide = 2
        ShowOnMultiplePages = 3
    End Enum
    Public Enum RibbonControlColorScheme
        [Default] = 0
        Yellow = 1
        Blue = 2
        Green = 3
        Orange = 4
        Red = 5
        Purple = 6
        DarkBlue = 7
    End Enum

    ''' <summary>Collection that tells its owner about every insertion and removal.</summary>
    Public Class NotifyList(Of T)
        Inherits Collection(Of T)
        Private ReadOnly _added, _removed As Action(Of T)
        Friend Sub New(added As Action(Of T), removed As Action(Of T))
            _added = added : _removed = removed
        End Sub
        Public Sub AddRange(items As T())
            For Each i In items
                Add(i)
            Next
        End Sub
        Protected Overrides Sub InsertItem(index As Integer, item As T)
            MyBase.InsertItem(index, item)
            _added(item)
        End Sub
        Protected Overrides Sub RemoveItem(index As Integer)
            Dim old = Me(index)
            MyBase.RemoveItem(index)
            _removed(old)
        End Sub
        Protected Overrides Sub SetItem(index As Integer, item As T)
            Dim old = Me(index)
            MyBase.SetItem(index, item)
            _removed(old) : _added(item)
        End Sub
        Protected Overrides Sub ClearItems()
            Dim old = Me.ToList()
            MyBase.ClearItems()
            For Each o In old
                _removed(o)
            Next
        End Sub
    End Class

    ''' <summary>A named block of item links on a ribbon page.</summary>
    <DesignTimeVisible(False), ToolboxItem(False)>
    Public Class RibbonPageGroup
        Inherits Component
        Private _text As String = ""
        Friend Event TextChanged As EventHandler
        Public Sub New()
            _ItemLinks = New BarItemLinkCollection()
            AddHandler _ItemLinks.CollectionChanged, Sub() Page?.Changed(True)
        End Sub
        Public Sub New(text As String)
            Me.New()
            _text = text
        End Sub
        Public ReadOnly Property ItemLinks As BarItemLinkCollection
        Public Property Name As String = ""
        Public Property Glyph As Image
        ''' <summary>The page that holds the group.</summary>
        Friend Property Page As RibbonPage
        Public Property Text As String
            Get
                Return _text
            End Get
            Set(value As String)
                _text = If(value, "")
                RaiseEvent TextChanged(Me, EventArgs.Empty)
            End Set
        End Property
    End Class

    Public Class RibbonPageGroupCollection
        Inherits NotifyList(Of RibbonPageGroup)
        Friend Sub New(page As RibbonPage)
            MyBase.New(Sub(g)
                           g.Page = page : page.Changed(True)
                       End Sub,
                       Sub(g)
                           If g.Page Is page Then g.Page = Nothing
                           page.Changed(True)
                       End Sub)
        End Sub
    End Class

    ''' <summary>A tab of the ribbon holding page groups.</summary>
    <DesignTimeVisible(False), ToolboxItem(False)>
    Public Class RibbonPage
        Inherits Component
        Private _text As String = ""
        Private _image As Image
        Public Sub New()
            _Groups = New RibbonPageGroupCollection(Me)
            AddHandler Appearance.Changed, Sub() Changed(False)
        End Sub
        Public Sub New(text As String)
            Me.New()
            _text = text
        End Sub
        Public ReadOnly Property Groups As RibbonPageGroupCollection
        Public ReadOnly Property Appearance As New DevExpress.Utils.AppearanceObject
        Public Property Name As String = ""
        Friend Property Ribbon As RibbonControl
        Public Property Text As String
            Get
                Return _text
            End Get
            Set(value As String)
                _text = If(value, "") : Changed(False)
            End Set
        End Property
        Public Property Image As Image
            Get
                Return _image
            End Get
            Set(value As Image)
                _image = value : Changed(False)
            End Set
        End Property
        ''' <summary>Tells the ribbon to redraw the tab or (structure) to rebuild the page.</summary>
        Friend Sub Changed(isStructure As Boolean)
            Ribbon?.PageChanged(Me, isStructure)
        End Sub
    End Class

    Public Class RibbonPageCollection
        Inherits NotifyList(Of RibbonPage)
        Friend Sub New(attach As Action(Of RibbonPage), detach As Action(Of RibbonPage))
            MyBase.New(attach, detach)
        End Sub
    End Class

    ''' <summary>Contextual pages shown together while the category is visible.</summary>
    <DesignTimeVisible(False), ToolboxItem(False)>
    Public Class RibbonPageCategory
        Inherits Component
        ''' <summary>
        ''' Categories here have no caption or color and draw no header above their tabs, unlike
        ''' DevExpress contextual categories, which show a colored caption over their pages.
        ''' </summary>
        Private _visible As Boolean = True
        Public Sub New()
            _Pages = New RibbonPageCollection(Sub(p)
                                                  p.Ribbon = Ribbon : Ribbon?.MarkDirty()
                                              End Sub, Sub(p) Ribbon?.MarkDirty())
        End Sub
        Public ReadOnly Property Pages As RibbonPageCollection
        Public Property Name As String = ""
        Friend Property Ribbon As RibbonControl
        ''' <summary>The category's pages are shown as tabs only while it is visible.</summary>
        Public Property Visible As Boolean
            Get
                Return _visible
            End Get
            Set(value As Boolean)
                If _visible = value Then Return
                _visible = value : Ribbon?.MarkDirty()
            End Set
        End Property
    End Class

    Public Class RibbonCustomizationFormOptions
        Public Property AllowEditBarItemPopups As Boolean
        Public Property FormIcon As Icon
    End Class

    ''' <summary>The ribbon: page tabs with their groups; Minimized leaves only the tab headers.</summary>
    Public Class RibbonControl
        Inherits Control
        Implements ISupportInitialize, DevExpress.Utils.Menu.IDXMenuManager
        ''' <summary>
        ''' Heights are fixed here, while DevExpress derives the ribbon's height from its skin, font
        ''' and item sizes.
        ''' </summary>
        Friend Const ExpandedHeight As Integer = 122, MinimizedHeight As Integer = 24
        Private ReadOnly _tabs As New TabControl With {.Dock = DockStyle.Fill, .DrawMode = TabDrawMode.OwnerDrawFixed, .ItemSize = New Size(0, 20)}
        Private _initializing, _dirty, _posted, _minimized, _building As Boolean
        Private ReadOnly _menus As New Dictionary(Of Control, PopupMenu)
        Private _hookedForm As Form
        Private _popup As ToolStripDropDown

        Public Event MinimizedChanged As EventHandler

        Public Sub New()
            _Pages = New RibbonPageCollection(Sub(p)
                                                  p.Ribbon = Me : MarkDirty()
                                              End Sub, Sub(p) MarkDirty())
            _PageCategories = New NotifyList(Of RibbonPageCategory)(Sub(c)
                                                                        c.Ribbon = Me
                                                                        For Each p In c.Pages
                                                                            p.Ribbon = Me
                                                                        Next
                                                                        MarkDirty()
                                                                    End Sub, Sub(c) MarkDirty())
            Dock = DockStyle.Top
            Height = ExpandedHeight
            Controls.Add(_tabs)
            AddHandler _tabs.DrawItem, AddressOf DrawTab
            AddHandler _tabs.MouseDoubleClick, Sub() Minimized = Not Minimized
            AddHandler _tabs.MouseUp, Sub(s, e) If _minimized AndAlso e.Button = MouseButtons.Left Then ShowPagePopup()
            AddHandler _tabs.DoubleClick, Sub(s, e) OnDoubleClick(e)
        End Sub

        Public ReadOnly Property Pages As RibbonPageCollection
        Public ReadOnly Property PageCategories As NotifyList(Of RibbonPageCategory)
        Public ReadOnly Property Items As New BarItems
        Public ReadOnly Property RepositoryItems As New RepositoryItemCollection
        Public ReadOnly Property ExpandCollapseItem As New BarButtonItem
        Public ReadOnly Property OptionsCustomizationForm As New RibbonCustomizationFormOptions
        Public Property MaxItemId As Integer
        Public Property ItemsVertAlign As DevExpress.Utils.VertAlignment
        ''' <summary>
        ''' RibbonStyle, ColorScheme, the Show…Button settings, ShowPageHeadersMode,
        ''' ToolbarLocation, AllowCustomization, AutoSaveLayoutToXml and AutoSizeItems are only
        ''' stored in this stub and change nothing. In DevExpress each one changes the ribbon's look
        ''' or behavior. No application button or quick access toolbar is drawn here either.
        ''' </summary>
        Public Property RibbonStyle As RibbonControlStyle
        Public Property ColorScheme As RibbonControlColorScheme
        Public Property ShowApplicationButton As DevExpress.Utils.DefaultBoolean
        Public Property ShowExpandCollapseButton As DevExpress.Utils.DefaultBoolean
        Public Property ShowFullScreenButton As DevExpress.Utils.DefaultBoolean
        Public Property ShowPageHeadersMode As ShowPageHeadersMode
        Public Property ToolbarLocation As RibbonQuickAccessToolbarLocation
        Public Property AllowCustomization As Boolean
        Public Property AutoSaveLayoutToXml As Boolean
        Public Property AutoSizeItems As Boolean
        Public Property StatusBar As RibbonStatusBar

        ''' <summary>Only the page headers are shown; a click on one shows its groups in a drop-down.</summary>
        Public Property Minimized As Boolean
            Get
                Return _minimized
            End Get
            Set(value As Boolean)
                If _minimized = value Then Return
                _minimized = value
                Height = If(value, MinimizedHeight, ExpandedHeight)
                RaiseEvent MinimizedChanged(Me, EventArgs.Empty)
            End Set
        End Property

        ''' <summary>The page whose tab is selected.</summary>
        Private ReadOnly Property SelectedPage As RibbonPage
            Get
                Return If(_tabs.SelectedTab Is Nothing, Nothing, CType(_tabs.SelectedTab.Tag, RibbonPage))
            End Get
        End Property

        ''' <summary>Shows <paramref name="menu"/> when <paramref name="control"/> (or a child of it) is right-clicked.</summary>
        Public Sub SetPopupContextMenu(control As Control, menu As PopupMenu)
            If control Is Nothing Then Return
            Dim hooked = _menus.ContainsKey(control)
            _menus(control) = menu
            If Not hooked Then HookMenu(control, control)
        End Sub
        Private Sub HookMenu(owner As Control, c As Control)
            AddHandler c.MouseUp, Sub(s, e)
                                      Dim m As PopupMenu = Nothing
                                      If e.Button = MouseButtons.Right AndAlso _menus.TryGetValue(owner, m) AndAlso m IsNot Nothing Then m.ShowPopup(c.PointToScreen(e.Location))
                                  End Sub
            AddHandler c.ControlAdded, Sub(s, e) HookMenu(owner, e.Control)
            For Each child As Control In c.Controls
                HookMenu(owner, child)
            Next
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
            _initializing = True
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
            _initializing = False
            Rebuild()
        End Sub

        ''' <summary>Rebuilds the pages when their structure changed since the last build, then redraws.</summary>
        Public Overrides Sub Refresh()
            If _dirty Then Rebuild()
            _tabs.Invalidate()
            MyBase.Refresh()
        End Sub

        Friend Sub MarkDirty()
            _dirty = True
            If _initializing OrElse _posted OrElse Not IsHandleCreated Then Return
            _posted = True
            BeginInvoke(New Action(Sub()
                                       _posted = False
                                       If _dirty Then Rebuild()
                                   End Sub))
        End Sub

        Friend Sub PageChanged(page As RibbonPage, isStructure As Boolean)
            If isStructure Then
                MarkDirty()
            Else
                For Each tp As TabPage In _tabs.TabPages
                    If tp.Tag Is page Then tp.Text = TabText(page)
                Next
                _tabs.Invalidate()
            End If
        End Sub

        Protected Overrides Sub OnHandleCreated(e As EventArgs)
            MyBase.OnHandleCreated(e)
            If _dirty Then Rebuild()
            HookForm()
        End Sub

        Protected Overrides Sub OnParentChanged(e As EventArgs)
            MyBase.OnParentChanged(e)
            HookForm()
        End Sub

        ''' <summary>Item shortcuts (ItemShortcut) act on the form that holds the ribbon.</summary>
        Private Sub HookForm()
            Dim f = FindForm()
            If f Is Nothing OrElse f Is _hookedForm Then Return
            _hookedForm = f
            f.KeyPreview = True
            AddHandler f.KeyDown, Sub(s, e) If BarShortcuts.Run(Items, e.KeyData) Then e.Handled = True
        End Sub

        ''' <summary>Pages shown as tabs: the visible pages, then those of visible categories.</summary>
        Private Function ShownPages() As List(Of RibbonPage)
            ' RibbonPage has no Visible setting here, so every page in Pages becomes a tab,
            ' whereas DevExpress leaves out pages that are hidden.
            Dim l = Pages.ToList()
            For Each c In PageCategories
                If c.Visible Then l.AddRange(c.Pages)
            Next
            Return l
        End Function

        Private Sub Rebuild()
            If _building Then Return
            _building = True
            Try
                _dirty = False
                Dim selected = SelectedPage
                _tabs.SuspendLayout()
                For Each tp As TabPage In _tabs.TabPages.Cast(Of TabPage).ToList()
                    _tabs.TabPages.Remove(tp)
                    tp.Dispose()
                Next
                For Each p In ShownPages()
                    Dim tp As New TabPage(TabText(p)) With {.Tag = p}
                    tp.Controls.Add(BuildPageContent(p))
                    _tabs.TabPages.Add(tp)
                    If p Is selected Then _tabs.SelectedTab = tp
                Next
                _tabs.ResumeLayout()
            Finally
                _building = False
            End Try
        End Sub

        ''' <summary>Tab text wide enough for the page image drawn before the text.</summary>
        Private Shared Function TabText(p As RibbonPage) As String
            Return If(p.Image Is Nothing, p.Text, "      " & p.Text)
        End Function

        Private Function BuildPageContent(p As RibbonPage) As Control
            Dim flow As New PageFlow With {.Dock = DockStyle.Fill, .WrapContents = False, .AutoScroll = True, .Padding = New Padding(0), .BackColor = SystemColors.Window}
            For Each g In p.Groups
                flow.Controls.Add(New GroupPanel(g))
            Next
            Return flow
        End Function

        Private Sub ShowPagePopup()
            Dim p = SelectedPage
            If p Is Nothing Then Return
            _popup?.Close()
            Dim content = BuildPageContent(p)
            content.Dock = DockStyle.None
            content.Font = Font
            content.Size = New Size(Math.Max(Width, 200), ExpandedHeight - MinimizedHeight)
            Dim host As New ToolStripControlHost(content) With {.Margin = Padding.Empty, .Padding = Padding.Empty, .AutoSize = False, .Size = content.Size}
            _popup = New ToolStripDropDown With {.Padding = Padding.Empty, .AutoSize = False, .Size = content.Size}
            _popup.Items.Add(host)
            Dim pop = _popup
            AddHandler pop.Closed, Sub() BeginInvoke(New Action(AddressOf pop.Dispose))
            pop.Show(Me, New Point(0, MinimizedHeight))
        End Sub

        ''' <summary>Page headers with the page image and Appearance.ForeColor.</summary>
        Private Sub DrawTab(sender As Object, e As DrawItemEventArgs)
            If e.Index < 0 OrElse e.Index >= _tabs.TabPages.Count Then Return
            Dim tp = _tabs.TabPages(e.Index)
            Dim p = CType(tp.Tag, RibbonPage)
            Dim r = e.Bounds
            Using b As New SolidBrush(If(e.Index = _tabs.SelectedIndex, SystemColors.Window, SystemColors.Control))
                e.Graphics.FillRectangle(b, r)
            End Using
            Dim x = r.X + 4
            If p.Image IsNot Nothing Then
                e.Graphics.DrawImage(p.Image, New Rectangle(x, r.Y + (r.Height - 16) \ 2, 16, 16))
                x += 18
            End If
            ' Of the page appearance only ForeColor is used here. The header font and back colors
            ' come from the ribbon and system colors, not from the page's Appearance as in
            ' DevExpress.
            Dim fore = If(p.Appearance.ForeColor.IsEmpty, SystemColors.ControlText, p.Appearance.ForeColor)
            TextRenderer.DrawText(e.Graphics, p.Text, Font, New Rectangle(x, r.Y, r.Right - x, r.Height), fore, TextFormatFlags.VerticalCenter Or TextFormatFlags.Left Or TextFormatFlags.EndEllipsis)
        End Sub
    End Class

    ''' <summary>The groups of a page side by side, as high as the page.</summary>
    Friend Class PageFlow
        Inherits FlowLayoutPanel
        Protected Overrides Sub OnLayout(e As LayoutEventArgs)
            Dim wide = Controls.Cast(Of Control).Sum(Function(c) c.Width + c.Margin.Horizontal) > Width
            Dim h = Height - If(wide, SystemInformation.HorizontalScrollBarHeight, 0)
            For Each c As Control In Controls
                c.Height = Math.Max(40, h - c.Margin.Vertical)
            Next
            MyBase.OnLayout(e)
        End Sub
    End Class

    ''' <summary>One page group: large links take a column each, small ones stack three to a column.</summary>
    Friend Class GroupPanel
        Inherits Panel
        Private ReadOnly _caption As New Label With {.Dock = DockStyle.Bottom, .Height = 16, .TextAlign = ContentAlignment.MiddleCenter, .ForeColor = SystemColors.GrayText}
        Private ReadOnly _group As RibbonPageGroup
        Private ReadOnly _onText As EventHandler
        Public Sub New(g As RibbonPageGroup)
            _group = g
            Margin = New Padding(0, 1, 0, 0)
            Height = RibbonControl.ExpandedHeight - RibbonControl.MinimizedHeight - 4
            _caption.Text = g.Text
            Controls.Add(_caption)
            For Each l In g.ItemLinks
                Dim v = CreateView(l, True)
                If v IsNot Nothing Then Controls.Add(v)
            Next
            _onText = Sub() _caption.Text = _group.Text
            AddHandler g.TextChanged, _onText
        End Sub
        Protected Overrides Sub Dispose(disposing As Boolean)
            If disposing Then RemoveHandler _group.TextChanged, _onText
            MyBase.Dispose(disposing)
        End Sub
        Protected Overrides Sub OnLayout(e As LayoutEventArgs)
            MyBase.OnLayout(e)
            Dim top = 2, area = Height - _caption.Height - 2
            Dim x = 3, y = top, colW = 0
            For Each c As Control In Controls
                If c Is _caption Then Continue For
                Dim v = TryCast(c, ILinkView)
                If v IsNot Nothing AndAlso Not v.Link.Item.IsShown Then Continue For
                Dim bv = TryCast(c, ButtonView)
                If bv IsNot Nothing AndAlso bv.Large Then c.Height = area
                If c.Height > area \ 2 Then
                    If y > top Then x += colW + 2 : colW = 0
                    c.Location = New Point(x, top)
                    x += c.Width + 2 : y = top : colW = 0
                Else
                    If y > top AndAlso y + c.Height > top + area Then x += colW + 2 : y = top : colW = 0
                    c.Location = New Point(x, y)
                    y += c.Height + 1
                    colW = Math.Max(colW, c.Width)
                End If
            Next
            If y > top Then x += colW + 2
            Dim w = Math.Max(x + 4, TextRenderer.MeasureText(_caption.Text, _caption.Font).Width + 10)
            If Width <> w Then Width = w
        End Sub
        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            Using p As New Pen(SystemColors.ControlDark)
                e.Graphics.DrawLine(p, Width - 1, 4, Width - 1, Height - 4)
            End Using
        End Sub
    End Class

    ''' <summary>Status line at the bottom of the form; right-aligned links sit at its right end.</summary>
    Public Class RibbonStatusBar
        Inherits Control
        Private ReadOnly _left As New FlowLayoutPanel With {.Dock = DockStyle.Fill, .WrapContents = False}
        Private ReadOnly _right As New FlowLayoutPanel With {.Dock = DockStyle.Right, .WrapContents = False, .AutoSize = True, .AutoSizeMode = AutoSizeMode.GrowAndShrink}
        Public Sub New()
            _ItemLinks = New BarItemLinkCollection()
            AddHandler _ItemLinks.CollectionChanged, Sub() Rebuild()
            Dock = DockStyle.Bottom
            Height = 26
            Controls.Add(_left)
            Controls.Add(_right)
        End Sub
        Public ReadOnly Property ItemLinks As BarItemLinkCollection
        Public Property Ribbon As RibbonControl
        Private Sub Rebuild()
            For Each c As Control In _left.Controls.Cast(Of Control).Concat(_right.Controls.Cast(Of Control)).ToList()
                c.Dispose()
            Next
            For Each l In ItemLinks
                Dim v = CreateView(l, False)
                If v Is Nothing Then Continue For
                If l.Item.Alignment = BarItemLinkAlignment.Right Then _right.Controls.Add(v) Else _left.Controls.Add(v)
            Next
        End Sub
    End Class

    ''' <summary>Round menu of a ribbon: shown as a plain context menu of its links.</summary>
    Public Class RadialMenu
        Inherits PopupMenu
        Public Sub New()
        End Sub
        Public Sub New(container As IContainer)
            MyBase.New(container)
        End Sub
        ''' <summary>
        ''' BorderColor, Glyph, InnerRadius, MenuRadius, MenuColor and SubMenuHoverColor are only
        ''' stored here, since the menu opens as a rectangular popup; DevExpress uses them to draw
        ''' the round menu.
        ''' </summary>
        Public Property BorderColor As Color
        Public Property Glyph As Image
        Public Property InnerRadius As Integer
        Public Property MenuRadius As Integer
        Public Property MenuColor As Color
        Public Property SubMenuHoverColor As Color
    End Class

    ''' <summary>
    ''' Empty in this stub, whereas the DevExpress group holds a caption and its gallery items.
    ''' </summary>
    Public Class GalleryItemGroup
    End Class

    ''' <summary>The items of a gallery bar item, in groups.</summary>
    Public Class RibbonGallery
        ''' <summary>
        ''' ColumnCount, ImageSize and Groups are only stored, and the Groups callbacks do nothing,
        ''' because no gallery is drawn; DevExpress lays the gallery's items out in these columns at
        ''' this image size.
        ''' </summary>
        Public Property ColumnCount As Integer
        Public Property ImageSize As Size
        Public ReadOnly Property Groups As New NotifyList(Of GalleryItemGroup)(Sub(g)
                                                                                  End Sub, Sub(g)
                                                                                           End Sub)
    End Class
End Namespace

Namespace DevExpress.XtraBars
    ''' <summary>Gallery in a ribbon group, shown as a button (ItemClick).</summary>
    Public Class RibbonGalleryBarItem
        Inherits BarItem
        Public ReadOnly Property Gallery As New DevExpress.XtraBars.Ribbon.RibbonGallery
    End Class

    Friend Module BarShortcuts
        ''' <summary>Clicks the first shown, enabled item whose shortcut is <paramref name="keys"/>.</summary>
        Friend Function Run(items As IEnumerable(Of BarItem), keys As Keys) As Boolean
            For Each i In items
                If i IsNot Nothing AndAlso i.ItemShortcut IsNot Nothing AndAlso i.ItemShortcut.Key = keys AndAlso i.Enabled AndAlso i.IsShown Then
                    i.PerformClick()
                    Return True
                End If
            Next
            Return False
        End Function
    End Module
End Namespace
