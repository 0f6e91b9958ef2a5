' Stand-in for DevExpress XtraBars bar items (BarItem, BarButtonItem, BarCheckItem, BarListItem, BarStaticItem,
' BarEditItem, BarSubItem, BarButtonGroup, BarLinkContainerItem), their links and event arguments: plain
' components that keep their settings, raise their events when used or by PerformClick and tell the WinForms
' views (BarViews.vb) to redraw when a setting changes.

Namespace DevExpress.XtraBars
    ''' <summary>
    ''' Item settings are plain fields, and the setters of shown settings raise the Friend Changed
    ''' event so the views can redraw. Container items, bars and menus hold BarItemLinkCollection
    ''' lists, and a container item redraws in the same way when its CollectionChanged is raised.
    ''' Views call ClickFromView and DoubleClickFromView, which do nothing while Enabled is False;
    ''' PerformClick skips that check. Every click path goes through the overridable OnClick. There
    ''' a check button toggles Down first, a list item then raises ListItemClick for an ItemIndex in
    ''' range, and an edit item raises ShowingEditor before ItemClick. Adding a LinkPersistInfo to
    ''' LinksPersistInfo also adds a link to the matching ItemLinks.
    ''' </summary>
    Public Enum BarItemVisibility
        Always = 0
        Never = 1
        OnlyInCustomizing = 2
        OnlyInRuntime = 3
    End Enum
    Public Enum BarItemPaintStyle
        Standard = 0
        Caption = 1
        CaptionInMenu = 2
        CaptionGlyph = 3
    End Enum
    Public Enum BarButtonStyle
        [Default] = 0
        Check = 1
        DropDown = 2
        CheckDropDown = 3
    End Enum
    Public Enum BarItemLinkAlignment
        [Default] = 0
        Left = 1
        Right = 2
    End Enum
    Public Enum MenuDrawMode
        [Default] = 0
        LargeImagesText = 1
        LargeImagesTextDescription = 2
        SmallImagesText = 3
    End Enum
    Public Enum BarDockStyle
        None = 0
        Left = 1
        Top = 2
        Right = 3
        Bottom = 4
        Standalone = 5
    End Enum

    Public Delegate Sub ItemClickEventHandler(sender As Object, e As ItemClickEventArgs)
    Public Delegate Sub ItemCancelEventHandler(sender As Object, e As ItemCancelEventArgs)
    Public Delegate Sub ListItemClickEventHandler(sender As Object, e As ListItemClickEventArgs)

    ''' <summary>The item and the link (place in a ribbon group, bar or menu) that was used.</summary>
    Public Class ItemClickEventArgs
        Inherits EventArgs
        Public Sub New(item As BarItem, link As BarItemLink)
            Me.Item = item : Me.Link = link
        End Sub
        Public ReadOnly Property Item As BarItem
        Public ReadOnly Property Link As BarItemLink
    End Class

    Public Class ItemCancelEventArgs
        Inherits ItemClickEventArgs
        Public Sub New(item As BarItem, link As BarItemLink)
            MyBase.New(item, link)
        End Sub
        Public Property Cancel As Boolean
    End Class

    ''' <summary>Index of the string picked in a BarListItem.</summary>
    Public Class ListItemClickEventArgs
        Inherits ItemClickEventArgs
        Public Sub New(item As BarItem, index As Integer)
            MyBase.New(item, Nothing)
            Me.Index = index
        End Sub
        Public ReadOnly Property Index As Integer
    End Class

    ''' <summary>A key combination that clicks the item when its form has the focus.</summary>
    Public Class BarShortcut
        Public Sub New(key As Keys)
            Me.Key = key
        End Sub
        Public ReadOnly Property Key As Keys
    End Class

    ''' <summary>Appearances of an item in its states.</summary>
    Public Class BarItemAppearances
        ''' <summary>
        ''' Only the Hovered appearance is kept here. The DevExpress BarItemAppearances also has
        ''' Normal, Pressed and Disabled.
        ''' </summary>
        Public ReadOnly Property Hovered As New DevExpress.Utils.AppearanceObject
    End Class

    ''' <summary>Base of every bar and ribbon command: caption, glyphs, state and the click events.</summary>
    <DesignTimeVisible(False), ToolboxItem(False)>
    Public Class BarItem
        Inherits Component
        Private _caption As String = "", _description As String = ""
        Private _glyph, _largeGlyph, _glyphDisabled As Image
        Private _enabled As Boolean = True
        Private _visibility As BarItemVisibility = BarItemVisibility.Always
        Private _ribbonStyle As DevExpress.XtraBars.Ribbon.RibbonItemStyles = DevExpress.XtraBars.Ribbon.RibbonItemStyles.All
        Private _paintStyle As BarItemPaintStyle

        ''' <summary>Raised when a shown setting changes, so the views can redraw.</summary>
        Friend Event Changed As EventHandler
        Public Event ItemClick As ItemClickEventHandler
        Public Event ItemDoubleClick As ItemClickEventHandler

        Public Property Id As Integer
        Public Property Name As String = ""
        Public Property Tag As Object
        Public Property ItemShortcut As BarShortcut
        Public Property Alignment As BarItemLinkAlignment
        Public ReadOnly Property ItemAppearance As New BarItemAppearances

        Public Property Caption As String
            Get
                Return _caption
            End Get
            Set(value As String)
                _caption = If(value, "") : OnChanged()
            End Set
        End Property
        Public Property Description As String
            Get
                Return _description
            End Get
            Set(value As String)
                _description = If(value, "") : OnChanged()
            End Set
        End Property
        Public Property Glyph As Image
            Get
                Return _glyph
            End Get
            Set(value As Image)
                _glyph = value : OnChanged()
            End Set
        End Property
        Public Property LargeGlyph As Image
            Get
                Return _largeGlyph
            End Get
            Set(value As Image)
                _largeGlyph = value : OnChanged()
            End Set
        End Property
        Public Property GlyphDisabled As Image
            Get
                Return _glyphDisabled
            End Get
            Set(value As Image)
                _glyphDisabled = value : OnChanged()
            End Set
        End Property
        Public Property Enabled As Boolean
            Get
                Return _enabled
            End Get
            Set(value As Boolean)
                _enabled = value : OnChanged()
            End Set
        End Property
        Public Property Visibility As BarItemVisibility
            Get
                Return _visibility
            End Get
            Set(value As BarItemVisibility)
                _visibility = value : OnChanged()
            End Set
        End Property
        Public Property RibbonStyle As DevExpress.XtraBars.Ribbon.RibbonItemStyles
            Get
                Return _ribbonStyle
            End Get
            Set(value As DevExpress.XtraBars.Ribbon.RibbonItemStyles)
                _ribbonStyle = value : OnChanged()
            End Set
        End Property
        Public Property PaintStyle As BarItemPaintStyle
            Get
                Return _paintStyle
            End Get
            Set(value As BarItemPaintStyle)
                _paintStyle = value : OnChanged()
            End Set
        End Property

        ''' <summary>True unless Visibility hides the item at run time.</summary>
        Friend ReadOnly Property IsShown As Boolean
            Get
                Return _visibility = BarItemVisibility.Always OrElse _visibility = BarItemVisibility.OnlyInRuntime
            End Get
        End Property

        ''' <summary>Redraws every link of the item.</summary>
        Public Sub Refresh()
            OnChanged()
        End Sub

        Protected Overridable Sub OnChanged()
            RaiseEvent Changed(Me, EventArgs.Empty)
        End Sub

        ''' <summary>Does what a click on the item does and raises ItemClick.</summary>
        Public Sub PerformClick()
            OnClick(Nothing)
        End Sub

        ''' <summary>Click of a link: derived items add their own work (toggling Down, showing the editor...).</summary>
        Protected Overridable Sub OnClick(link As BarItemLink)
            RaiseEvent ItemClick(Me, New ItemClickEventArgs(Me, link))
        End Sub
        Protected Overridable Sub OnDoubleClick(link As BarItemLink)
            RaiseEvent ItemDoubleClick(Me, New ItemClickEventArgs(Me, link))
        End Sub
        Friend Sub ClickFromView(link As BarItemLink)
            If Enabled Then OnClick(link)
        End Sub
        Friend Sub DoubleClickFromView(link As BarItemLink)
            If Enabled Then OnDoubleClick(link)
        End Sub
        Friend ReadOnly Property HasDoubleClickHandlers As Boolean
            Get
                Return ItemDoubleClickEvent IsNot Nothing
            End Get
        End Property
    End Class

    ''' <summary>Common part of push buttons: Down state, button style and check groups.</summary>
    Public Class BarBaseButtonItem
        Inherits BarItem
        Private _down As Boolean
        Public Property ButtonStyle As BarButtonStyle
        Public Property ActAsDropDown As Boolean
        Public Property Down As Boolean
            Get
                Return _down
            End Get
            Set(value As Boolean)
                If _down = value Then Return
                _down = value
                OnChanged()
            End Set
        End Property
        ''' <summary>A check button toggles Down before ItemClick is raised.</summary>
        Protected Overrides Sub OnClick(link As BarItemLink)
            If ButtonStyle = BarButtonStyle.Check OrElse ButtonStyle = BarButtonStyle.CheckDropDown Then Down = Not Down
            MyBase.OnClick(link)
        End Sub
    End Class

    Public Class BarButtonItem
        Inherits BarBaseButtonItem
    End Class

    ''' <summary>A toggle button: Checked is its Down state.</summary>
    Public Class BarCheckItem
        Inherits BarBaseButtonItem
        Public Sub New()
            ButtonStyle = BarButtonStyle.Check
        End Sub
        ''' <summary>
        ''' Toggling Checked here only raises Changed, through Down, and ItemClick when clicked. The
        ''' DevExpress BarCheckItem also raises a CheckedChanged event, which this stub does not
        ''' declare.
        ''' </summary>
        Public Property Checked As Boolean
            Get
                Return Down
            End Get
            Set(value As Boolean)
                Down = value
            End Set
        End Property
    End Class

    ''' <summary>Text shown in a bar or the status bar.</summary>
    Public Class BarStaticItem
        Inherits BarItem
        Public Property TextAlignment As StringAlignment = StringAlignment.Near
    End Class

    ''' <summary>Drop-down list of strings; picking one sets ItemIndex and raises ListItemClick.</summary>
    Public Class BarListItem
        Inherits BarItem
        Private _index As Integer = -1
        Public Event ListItemClick As ListItemClickEventHandler
        Public Sub New()
            _Strings = New ListItemStrings(Me)
        End Sub
        Public ReadOnly Property Strings As ListItemStrings
        Public Property ShowChecks As Boolean
        Public Property ShowNumbers As Boolean
        Public Property MenuCaption As String = ""
        Public Property MenuDrawMode As MenuDrawMode
        Public Property ItemIndex As Integer
            Get
                Return _index
            End Get
            Set(value As Integer)
                _index = value : OnChanged()
            End Set
        End Property
        ''' <summary>Picks entry <paramref name="index"/> as a click in the list does.</summary>
        Friend Sub PerformListItemClick(index As Integer)
            If index < 0 OrElse index >= Strings.Count Then Throw New ArgumentOutOfRangeException(NameOf(index))
            ItemIndex = index
            RaiseEvent ListItemClick(Me, New ListItemClickEventArgs(Me, index))
        End Sub
        ''' <summary>ItemClick, then ListItemClick for the current ItemIndex when it names an entry.</summary>
        Protected Overrides Sub OnClick(link As BarItemLink)
            MyBase.OnClick(link)
            If _index >= 0 AndAlso _index < Strings.Count Then PerformListItemClick(_index)
        End Sub
        Friend Sub StringsChanged()
            OnChanged()
        End Sub
    End Class

    Public Class ListItemStrings
        Inherits Collection(Of String)
        Private ReadOnly _owner As BarListItem
        Friend Sub New(owner As BarListItem)
            _owner = owner
        End Sub
        Public Sub AddRange(items As Object())
            For Each o In items
                Add(If(o Is Nothing, "", o.ToString()))
            Next
        End Sub
        Protected Overrides Sub InsertItem(index As Integer, item As String)
            MyBase.InsertItem(index, If(item, ""))
            _owner.StringsChanged()
        End Sub
        Protected Overrides Sub SetItem(index As Integer, item As String)
            MyBase.SetItem(index, If(item, ""))
            _owner.StringsChanged()
        End Sub
        Protected Overrides Sub RemoveItem(index As Integer)
            MyBase.RemoveItem(index)
            _owner.StringsChanged()
        End Sub
        Protected Overrides Sub ClearItems()
            MyBase.ClearItems()
            _owner.StringsChanged()
        End Sub
    End Class

    ''' <summary>An editor (from its repository item) placed in a ribbon group or bar.</summary>
    Public Class BarEditItem
        Inherits BarItem
        Private _value As Object
        Private _edit As RepositoryItem
        Public Event EditValueChanged As EventHandler
        Public Event ShowingEditor As ItemCancelEventHandler
        Public Property Edit As RepositoryItem
            Get
                Return _edit
            End Get
            Set(value As RepositoryItem)
                _edit = value : OnChanged()
            End Set
        End Property
        Public Property EditValue As Object
            Get
                Return _value
            End Get
            Set(value As Object)
                If Object.Equals(_value, value) Then Return
                _value = value
                OnChanged()
                OnEditValueChanged()
            End Set
        End Property
        Protected Overridable Sub OnEditValueChanged()
            RaiseEvent EditValueChanged(Me, EventArgs.Empty)
        End Sub
        ''' <summary>Raises ShowingEditor; False when a handler cancelled it.</summary>
        Friend Function RaiseShowingEditor(link As BarItemLink) As Boolean
            Dim e As New ItemCancelEventArgs(Me, link)
            RaiseEvent ShowingEditor(Me, e)
            Return Not e.Cancel
        End Function
        ''' <summary>A click opens the editor (ShowingEditor) and raises ItemClick.</summary>
        Protected Overrides Sub OnClick(link As BarItemLink)
            RaiseShowingEditor(link)
            MyBase.OnClick(link)
        End Sub
    End Class

    ''' <summary>Item that holds links to other items (sub menus, link containers, button groups).</summary>
    Public Class BarCustomContainerItem
        Inherits BarItem
        Public Sub New()
            _ItemLinks = New BarItemLinkCollection()
            _LinksPersistInfo = New LinksInfo(_ItemLinks)
            AddHandler _ItemLinks.CollectionChanged, Sub() OnChanged()
        End Sub
        Public ReadOnly Property ItemLinks As BarItemLinkCollection
        Public ReadOnly Property LinksPersistInfo As LinksInfo
        Public Property MenuCaption As String = ""
        Public Property ShowMenuCaption As Boolean
    End Class

    Public Class BarSubItem
        Inherits BarCustomContainerItem
    End Class

    Public Class BarLinkContainerItem
        Inherits BarCustomContainerItem
    End Class

    ''' <summary>Small buttons drawn side by side as one block.</summary>
    Public Class BarButtonGroup
        Inherits BarCustomContainerItem
    End Class

    ''' <summary>Place of an item in a ribbon group, bar, status bar or menu.</summary>
    Public Class BarItemLink
        Friend Sub New(item As BarItem, beginGroup As Boolean)
            Me.Item = item : Me.BeginGroup = beginGroup
        End Sub
        Public ReadOnly Property Item As BarItem
        Public Property BeginGroup As Boolean
    End Class

    Public Class BarItemLinkCollection
        Implements IEnumerable(Of BarItemLink)
        Private ReadOnly _links As New List(Of BarItemLink)
        Friend Event CollectionChanged As EventHandler
        Public Function Add(item As BarItem) As BarItemLink
            Return Insert(_links.Count, item, False)
        End Function
        Public Function Add(item As BarItem, beginGroup As Boolean) As BarItemLink
            Return Insert(_links.Count, item, beginGroup)
        End Function
        Public Sub AddRange(items As BarItem())
            For Each i In items
                _links.Add(New BarItemLink(i, False))
            Next
            RaiseEvent CollectionChanged(Me, EventArgs.Empty)
        End Sub
        Private Function Insert(index As Integer, item As BarItem, beginGroup As Boolean) As BarItemLink
            Dim l As New BarItemLink(item, beginGroup)
            _links.Insert(index, l)
            RaiseEvent CollectionChanged(Me, EventArgs.Empty)
            Return l
        End Function
        Public ReadOnly Property Count As Integer
            Get
                Return _links.Count
            End Get
        End Property
        Default Public ReadOnly Property Item(index As Integer) As BarItemLink
            Get
                Return _links(index)
            End Get
        End Property
        Public Function GetEnumerator() As IEnumerator(Of BarItemLink) Implements IEnumerable(Of BarItemLink).GetEnumerator
            Return _links.GetEnumerator()
        End Function
        Private Function GetEnumerator1() As IEnumerator Implements IEnumerable.GetEnumerator
            Return _links.GetEnumerator()
        End Function
    End Class

    ''' <summary>Designer description of a link: adding it to LinksPersistInfo adds the link.</summary>
    Public Class LinkPersistInfo
        Public Sub New(item As BarItem)
            Me.Item = item
        End Sub
        Public ReadOnly Property Item As BarItem
    End Class

    Public Class LinksInfo
        Inherits Collection(Of LinkPersistInfo)
        Private ReadOnly _links As BarItemLinkCollection
        Friend Sub New(links As BarItemLinkCollection)
            _links = links
        End Sub
        Public Sub AddRange(items As LinkPersistInfo())
            For Each i In items
                Add(i)
            Next
        End Sub
        Protected Overrides Sub InsertItem(index As Integer, item As LinkPersistInfo)
            MyBase.InsertItem(index, item)
            _links.Add(item.Item)
        End Sub
    End Class

    ''' <summary>Items owned by a ribbon or bar manager.</summary>
    Public Class BarItems
        Inherits Collection(Of BarItem)
        Public Sub AddRange(items As BarItem())
            For Each i In items
                Add(i)
            Next
        End Sub
    End Class
End Namespace
