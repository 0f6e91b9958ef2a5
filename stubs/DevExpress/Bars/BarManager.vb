' Stand-in for DevExpress XtraBars BarManager, Bar, BarDockControl and PopupMenu: the manager lays its bars out
' as rows of small buttons in the dock control of their side; popup menus are WinForms ContextMenuStrips built
' from their item links when shown.

Namespace DevExpress.XtraBars
    ''' <summary>A toolbar: a row of item links docked at a side of the form.</summary>
    <DesignTimeVisible(False), ToolboxItem(False)>
    Public Class Bar
        Inherits Component
        ''' <summary>
        ''' BarManager turns its bars into WinForms controls through LayoutBars. LayoutBars runs
        ''' when a bar is added to Bars, when a dock control is added to DockControls, when a
        ''' managed bar's links change, and at EndInit, and it is skipped between BeginInit and
        ''' EndInit. It disposes the contents of each dock control and refills it with the bars of
        ''' that side, sorted by DockRow and then DockCol. It breaks the flow where the row changes,
        ''' then fits the control's size to the bars. Setting Form to a Form turns on KeyPreview and
        ''' passes its KeyDown to the items' shortcuts. Each ShowPopup closes the previous menu,
        ''' builds a new ContextMenuStrip from the links and disposes it after it closes.
        ''' </summary>
        Public Sub New()
            _ItemLinks = New BarItemLinkCollection()
            _LinksPersistInfo = New LinksInfo(_ItemLinks)
            AddHandler _ItemLinks.CollectionChanged, Sub() Manager?.LayoutBars()
        End Sub
        Public ReadOnly Property ItemLinks As BarItemLinkCollection
        Public ReadOnly Property LinksPersistInfo As LinksInfo
        Friend Property Manager As BarManager
        Public Property BarName As String = ""
        Public Property Text As String = ""
        Public Property DockCol As Integer
        Public Property DockRow As Integer
        Public Property DockStyle As BarDockStyle = BarDockStyle.Top
        Public Property Offset As Integer
        Public Property FloatLocation As Point
    End Class

    ''' <summary>The area at one side of the form that holds the docked bars.</summary>
    <ToolboxItem(False)>
    Public Class BarDockControl
        Inherits Panel
        Friend ReadOnly Flow As New FlowLayoutPanel With {.Dock = DockStyle.Fill, .WrapContents = True}
        Public Sub New()
            Controls.Add(Flow)
        End Sub
        ''' <summary>Height (top/bottom) or width (left/right) follows the bars it holds.</summary>
        Friend Sub FitToBars()
            If Flow.Controls.Count = 0 Then
                If Dock = DockStyle.Left OrElse Dock = DockStyle.Right Then Width = 0 Else Height = 0
                Return
            End If
            If Dock = DockStyle.Left OrElse Dock = DockStyle.Right Then
                Flow.FlowDirection = FlowDirection.TopDown
                Width = Flow.Controls.Cast(Of Control).Max(Function(c) c.Width) + 4
            Else
                Height = Flow.GetPreferredSize(New Size(Math.Max(Width, 100), 0)).Height
            End If
        End Sub
        Protected Overrides Sub OnResize(e As EventArgs)
            MyBase.OnResize(e)
            If (Dock = DockStyle.Top OrElse Dock = DockStyle.Bottom) AndAlso Flow.Controls.Count > 0 Then
                Dim h = Flow.GetPreferredSize(New Size(Math.Max(Width, 100), 0)).Height
                If h <> Height Then Height = h
            End If
        End Sub
    End Class

    Public Class BarDockControls
        Inherits Collection(Of BarDockControl)
        Private ReadOnly _owner As BarManager
        Friend Sub New(owner As BarManager)
            _owner = owner
        End Sub
        Protected Overrides Sub InsertItem(index As Integer, item As BarDockControl)
            MyBase.InsertItem(index, item)
            _owner.LayoutBars()
        End Sub
    End Class

    Public Class Bars
        Inherits Collection(Of Bar)
        Private ReadOnly _owner As BarManager
        Friend Sub New(owner As BarManager)
            _owner = owner
        End Sub
        Public Sub AddRange(items As Bar())
            For Each b In items
                Add(b)
            Next
        End Sub
        Protected Overrides Sub InsertItem(index As Integer, item As Bar)
            MyBase.InsertItem(index, item)
            item.Manager = _owner
            _owner.LayoutBars()
        End Sub
    End Class

    ''' <summary>Owns bars, items and dock controls of a form; item shortcuts act on that form.</summary>
    Public Class BarManager
        Inherits Component
        Implements ISupportInitialize, DevExpress.Utils.Menu.IDXMenuManager
        Private _initializing As Boolean
        Private _form As Control
        Public Sub New()
            _Bars = New Bars(Me)
            _DockControls = New BarDockControls(Me)
        End Sub
        Public Sub New(container As IContainer)
            Me.New()
            container?.Add(Me)
        End Sub
        Public ReadOnly Property Bars As Bars
        Public ReadOnly Property DockControls As BarDockControls
        Public ReadOnly Property Items As New BarItems
        Public ReadOnly Property RepositoryItems As New RepositoryItemCollection
        Public Property MaxItemId As Integer
        Public Property Form As Control
            Get
                Return _form
            End Get
            Set(value As Control)
                _form = value
                Dim f = TryCast(value, Form)
                If f IsNot Nothing Then
                    f.KeyPreview = True
                    AddHandler f.KeyDown, Sub(s, e) If BarShortcuts.Run(Items, e.KeyData) Then e.Handled = True
                End If
            End Set
        End Property

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
            _initializing = True
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
            _initializing = False
            LayoutBars()
        End Sub

        ''' <summary>Puts each visible bar, in DockRow/DockCol order, into the dock control of its side.</summary>
        Friend Sub LayoutBars()
            If _initializing Then Return
            For Each d In DockControls
                For Each c As Control In d.Flow.Controls.Cast(Of Control).ToList()
                    c.Dispose()
                Next
                Dim side = d.Dock
                Dim shown = Bars.Where(Function(b) SideOf(b.DockStyle) = side).OrderBy(Function(b) b.DockRow).ThenBy(Function(b) b.DockCol).ToList()
                For i = 0 To shown.Count - 1
                    Dim v = BarView(shown(i))
                    d.Flow.Controls.Add(v)
                    If i < shown.Count - 1 AndAlso shown(i + 1).DockRow <> shown(i).DockRow Then d.Flow.SetFlowBreak(v, True)
                Next
                d.FitToBars()
            Next
        End Sub

        Private Shared Function SideOf(s As BarDockStyle) As DockStyle
            Select Case s
                Case BarDockStyle.Top : Return DockStyle.Top
                Case BarDockStyle.Bottom : Return DockStyle.Bottom
                Case BarDockStyle.Left : Return DockStyle.Left
                Case BarDockStyle.Right : Return DockStyle.Right
            End Select
            Return DockStyle.None
        End Function

        Private Shared Function BarView(b As Bar) As Control
            Dim p As New FlowLayoutPanel With {.AutoSize = True, .AutoSizeMode = AutoSizeMode.GrowAndShrink, .WrapContents = False, .BorderStyle = BorderStyle.FixedSingle, .Margin = New Padding(2)}
            If b.DockStyle = BarDockStyle.Left OrElse b.DockStyle = BarDockStyle.Right Then p.FlowDirection = FlowDirection.TopDown
            For Each l In b.ItemLinks
                If l.BeginGroup AndAlso p.Controls.Count > 0 Then p.Controls.Add(New Label With {.Width = 2, .Height = SmallHeight, .BorderStyle = BorderStyle.Fixed3D, .Margin = New Padding(2, 1, 2, 1)})
                Dim v = CreateView(l, False)
                If v IsNot Nothing Then p.Controls.Add(v)
            Next
            Return p
        End Function
    End Class

    ''' <summary>Context menu of item links, shown by ShowPopup or by a control it is attached to.</summary>
    <DesignTimeVisible(False), ToolboxItem(False)>
    Public Class PopupMenu
        Inherits Component
        Implements ISupportInitialize
        Private _shown As ContextMenuStrip
        Public Sub New()
            _ItemLinks = New BarItemLinkCollection()
            _LinksPersistInfo = New LinksInfo(_ItemLinks)
        End Sub
        Public Sub New(container As IContainer)
            Me.New()
            container?.Add(Me)
        End Sub
        Public ReadOnly Property ItemLinks As BarItemLinkCollection
        Public ReadOnly Property LinksPersistInfo As LinksInfo
        Public Property Name As String = ""
        Public Property Ribbon As DevExpress.XtraBars.Ribbon.RibbonControl
        ''' <summary>Shows the menu at a screen point.</summary>
        Public Sub ShowPopup(screenPoint As Point)
            _shown?.Close()
            Dim m As New ContextMenuStrip()
            FillMenu(m.Items, ItemLinks)
            AddHandler m.Closed, Sub()
                                     If _shown Is m Then _shown = Nothing
                                     m.BeginInvoke(New Action(AddressOf m.Dispose))
                                 End Sub
            _shown = m
            m.Show(screenPoint)
        End Sub
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class
End Namespace
