' Stand-in for the DevExpress XtraBars painters: the WinForms controls and menu entries that show bar item links
' (buttons, list drop-downs, static text, hosted editors, button groups) in ribbons, bars, status bars and menus.

Namespace DevExpress.XtraBars
    Friend Module BarViews
        Friend ReadOnly Tips As New ToolTip()
        Friend Const LargeHeight As Integer = 70, SmallHeight As Integer = 22

        Friend Function Scaled(img As Image, size As Integer) As Image
            If img Is Nothing Then Return Nothing
            If img.Width = size AndAlso img.Height = size Then Return img
            Return New Bitmap(img, size, size)
        End Function

        Friend Function IsLarge(item As BarItem, inRibbon As Boolean) As Boolean
            Return inRibbon AndAlso (item.RibbonStyle And RibbonItemStyles.Large) <> 0 AndAlso (item.RibbonStyle <> RibbonItemStyles.All OrElse item.LargeGlyph IsNot Nothing)
        End Function

        ''' <summary>Control that shows one link.</summary>
        Friend Function CreateView(link As BarItemLink, inRibbon As Boolean) As Control
            Dim item = link.Item
            If TypeOf item Is BarStaticItem Then Return New StaticView(link)
            If TypeOf item Is BarEditItem Then Return New EditView(link)
            If TypeOf item Is BarButtonGroup Then Return New GroupView(link)
            Return New ButtonView(link, IsLarge(item, inRibbon))
        End Function

        ''' <summary>Menu entries for the links (nested items become sub menus).</summary>
        Friend Sub FillMenu(target As ToolStripItemCollection, links As IEnumerable(Of BarItemLink))
            Dim first = True
            For Each l In links
                If Not l.Item.IsShown Then Continue For
                If l.BeginGroup AndAlso Not first Then target.Add(New ToolStripSeparator())
                first = False
                Dim bg = TryCast(l.Item, BarButtonGroup)
                If bg IsNot Nothing AndAlso bg.MenuCaption = "" AndAlso bg.Caption = "" Then
                    ' A button group without a caption shows its buttons in place.
                    FillMenu(target, bg.ItemLinks)
                Else
                    target.Add(MenuEntry(l))
                End If
            Next
        End Sub

        Friend Function MenuEntry(link As BarItemLink) As ToolStripItem
            Dim item = link.Item
            If TypeOf item Is BarStaticItem Then Return New ToolStripLabel(item.Caption)
            Dim text = item.Caption
            If TypeOf item Is BarCustomContainerItem AndAlso CType(item, BarCustomContainerItem).MenuCaption <> "" Then text = CType(item, BarCustomContainerItem).MenuCaption
            Dim mi As New ToolStripMenuItem(text, Scaled(If(item.Glyph, item.LargeGlyph), 16)) With {.Enabled = item.Enabled, .ToolTipText = item.Description}
            If TypeOf item Is BarBaseButtonItem Then mi.Checked = CType(item, BarBaseButtonItem).Down
            If TypeOf item Is BarCustomContainerItem Then
                FillMenu(mi.DropDownItems, CType(item, BarCustomContainerItem).ItemLinks)
            ElseIf TypeOf item Is BarListItem Then
                FillList(mi.DropDownItems, CType(item, BarListItem))
            Else
                AddHandler mi.Click, Sub() item.ClickFromView(link)
            End If
            Return mi
        End Function

        ''' <summary>The strings of a BarListItem as menu entries that pick them.</summary>
        Friend Sub FillList(target As ToolStripItemCollection, li As BarListItem)
            For i = 0 To li.Strings.Count - 1
                Dim idx = i, s = li.Strings(i)
                If s = "" Then
                    target.Add(New ToolStripSeparator())
                    Continue For
                End If
                Dim mi As New ToolStripMenuItem(If(li.ShowNumbers, (i + 1) & " " & s, s)) With {.Checked = li.ShowChecks AndAlso i = li.ItemIndex}
                AddHandler mi.Click, Sub() If li.Enabled Then li.PerformListItemClick(idx)
                target.Add(mi)
            Next
        End Sub

        ''' <summary>Shows a menu filled by <paramref name="fill"/> below <paramref name="c"/>.</summary>
        Friend Sub DropMenu(c As Control, fill As Action(Of ToolStripItemCollection))
            Dim m As New ContextMenuStrip()
            fill(m.Items)
            If m.Items.Count = 0 Then m.Items.Add(New ToolStripLabel("(empty)"))
            AddHandler m.Closed, Sub() c.BeginInvoke(New Action(AddressOf m.Dispose))
            m.Show(c, New Point(0, c.Height))
        End Sub
    End Module

    ''' <summary>Base of the link views: follows the item's Changed event while it exists.</summary>
    Friend Interface ILinkView
        ReadOnly Property Link As BarItemLink
        Sub UpdateView()
    End Interface

    Friend Module ViewHooks
        Friend Sub Hook(v As Control, link As BarItemLink)
            Dim h As EventHandler = Sub() If Not v.IsDisposed Then CType(v, ILinkView).UpdateView()
            AddHandler link.Item.Changed, h
            AddHandler v.Disposed, Sub() RemoveHandler link.Item.Changed, h
            CType(v, ILinkView).UpdateView()
        End Sub
        Friend Sub ApplyCommon(v As Control, item As BarItem)
            v.Enabled = item.Enabled
            v.Visible = item.IsShown
            If item.Description <> "" Then Tips.SetToolTip(v, item.Description)
        End Sub
    End Module

    ''' <summary>Push button (pressed while Down); list and container items open their menu.</summary>
    Friend Class ButtonView
        Inherits CheckBox
        Implements ILinkView
        Private ReadOnly _large As Boolean
        Public ReadOnly Property Link As BarItemLink Implements ILinkView.Link
        ''' <summary>Image only (inside a button group) when the item has a glyph.</summary>
        Friend Property Compact As Boolean
        Friend ReadOnly Property Large As Boolean
            Get
                Return _large
            End Get
        End Property
        Public Sub New(link As BarItemLink, large As Boolean)
            Me.Link = link : _large = large
            ' Each link here is a real WinForms CheckBox showing its button face, whereas
            ' DevExpress paints bar item links itself rather than giving each one a child control.
            Appearance = Appearance.Button
            AutoCheck = False
            FlatStyle = FlatStyle.Flat
            FlatAppearance.BorderSize = 0
            FlatAppearance.CheckedBackColor = Color.FromArgb(255, 214, 140)
            Margin = New Padding(1)
            If large Then
                TextImageRelation = TextImageRelation.ImageAboveText
                TextAlign = ContentAlignment.BottomCenter
                ImageAlign = ContentAlignment.TopCenter
            Else
                TextImageRelation = TextImageRelation.ImageBeforeText
                TextAlign = ContentAlignment.MiddleLeft
                ImageAlign = ContentAlignment.MiddleLeft
            End If
            Hook(Me, link)
        End Sub
        Public Sub UpdateView() Implements ILinkView.UpdateView
            Dim item = Link.Item
            Dim caption = item.Caption
            If TypeOf item Is BarListItem OrElse TypeOf item Is BarCustomContainerItem Then caption &= " ▾"
            Dim showText = Not (item.RibbonStyle = RibbonItemStyles.SmallWithoutText) OrElse Image Is Nothing
            Dim img = If(_large, If(item.LargeGlyph, item.Glyph), If(item.Glyph, item.LargeGlyph))
            If Not item.Enabled AndAlso item.GlyphDisabled IsNot Nothing Then img = item.GlyphDisabled
            Image = Scaled(img, If(_large, 32, 16))
            Text = If((Compact OrElse item.RibbonStyle = RibbonItemStyles.SmallWithoutText) AndAlso Image IsNot Nothing, "", caption)
            If TypeOf item Is BarBaseButtonItem Then Checked = CType(item, BarBaseButtonItem).Down
            BackColor = If(Checked, FlatAppearance.CheckedBackColor, Color.Empty)
            ApplyCommon(Me, item)
            If Text = "" AndAlso item.Caption <> "" Then Tips.SetToolTip(Me, item.Caption)
            FitSize()
        End Sub
        Private Sub FitSize()
            Dim w = TextRenderer.MeasureText(Text, Font).Width
            If _large Then
                ' A large caption stays on one line here and the button is capped at 100 pixels
                ' wide, whereas a DevExpress ribbon can split a large item's caption over two
                ' lines.
                Size = New Size(Math.Max(48, Math.Min(w, 90) + 10), LargeHeight)
            Else
                Size = New Size(w + If(Image Is Nothing, 10, 26), SmallHeight)
            End If
        End Sub
        Protected Overrides Sub OnFontChanged(e As EventArgs)
            MyBase.OnFontChanged(e)
            FitSize()
        End Sub
        Private _dropTimer As Timer
        Private _afterDouble As Boolean
        Protected Overrides Sub OnClick(e As EventArgs)
            MyBase.OnClick(e)
            Dim item = Link.Item
            ' The second click of a double-click only raises ItemDoubleClick.
            If _afterDouble Then _afterDouble = False : Return
            If Not item.Enabled Then Return
            Dim drops = TypeOf item Is BarListItem OrElse TypeOf item Is BarCustomContainerItem
            If drops AndAlso item.HasDoubleClickHandlers Then
                ' The list opens once a double-click (ItemDoubleClick) can no longer follow.
                If _dropTimer Is Nothing Then
                    _dropTimer = New Timer With {.Interval = SystemInformation.DoubleClickTime}
                    AddHandler _dropTimer.Tick, Sub()
                                                    _dropTimer.Stop()
                                                    OpenDrop()
                                                End Sub
                End If
                _dropTimer.Start()
            Else
                OpenDrop()
            End If
        End Sub
        Protected Overrides Sub Dispose(disposing As Boolean)
            If disposing AndAlso _dropTimer IsNot Nothing Then _dropTimer.Dispose()
            MyBase.Dispose(disposing)
        End Sub
        Private Sub OpenDrop()
            Dim item = Link.Item
            If TypeOf item Is BarListItem Then
                DropMenu(Me, Sub(items) FillList(items, CType(item, BarListItem)))
            ElseIf TypeOf item Is BarCustomContainerItem Then
                DropMenu(Me, Sub(items) FillMenu(items, CType(item, BarCustomContainerItem).ItemLinks))
            Else
                item.ClickFromView(Link)
            End If
        End Sub
        Protected Overrides Sub OnMouseDown(e As MouseEventArgs)
            MyBase.OnMouseDown(e)
            If e.Button = MouseButtons.Left AndAlso e.Clicks = 2 Then
                _dropTimer?.Stop()
                _afterDouble = True
                Link.Item.DoubleClickFromView(Link)
            End If
        End Sub
    End Class

    Friend Class StaticView
        Inherits Label
        Implements ILinkView
        Public ReadOnly Property Link As BarItemLink Implements ILinkView.Link
        Public Sub New(link As BarItemLink)
            Me.Link = link
            AutoSize = True
            Padding = New Padding(2, 4, 6, 2)
            Hook(Me, link)
        End Sub
        Public Sub UpdateView() Implements ILinkView.UpdateView
            Dim item = Link.Item
            Text = item.Caption
            Image = Scaled(item.Glyph, 16)
            If Image IsNot Nothing Then ImageAlign = ContentAlignment.MiddleLeft : Padding = New Padding(20, 4, 6, 2)
            TextAlign = If(CType(item, BarStaticItem).TextAlignment = StringAlignment.Far, ContentAlignment.MiddleRight, If(CType(item, BarStaticItem).TextAlignment = StringAlignment.Center, ContentAlignment.MiddleCenter, ContentAlignment.MiddleLeft))
            ApplyCommon(Me, item)
        End Sub
        Protected Overrides Sub OnClick(e As EventArgs)
            MyBase.OnClick(e)
            Link.Item.ClickFromView(Link)
        End Sub
        Protected Overrides Sub OnDoubleClick(e As EventArgs)
            MyBase.OnDoubleClick(e)
            Link.Item.DoubleClickFromView(Link)
        End Sub
    End Class

    ''' <summary>Small buttons of a BarButtonGroup side by side.</summary>
    Friend Class GroupView
        Inherits FlowLayoutPanel
        Implements ILinkView
        Public ReadOnly Property Link As BarItemLink Implements ILinkView.Link
        Private _count As Integer = -1
        Public Sub New(link As BarItemLink)
            Me.Link = link
            AutoSize = True
            AutoSizeMode = AutoSizeMode.GrowAndShrink
            WrapContents = False
            Margin = New Padding(1)
            BorderStyle = BorderStyle.FixedSingle
            Hook(Me, link)
        End Sub
        Public Sub UpdateView() Implements ILinkView.UpdateView
            Dim g = CType(Link.Item, BarButtonGroup)
            If _count <> g.ItemLinks.Count Then
                _count = g.ItemLinks.Count
                For Each c As Control In Controls.Cast(Of Control).ToList()
                    c.Dispose()
                Next
                For Each l In g.ItemLinks
                    Dim v = CreateView(l, False)
                    If TypeOf v Is ButtonView Then
                        CType(v, ButtonView).Compact = True
                        CType(v, ILinkView).UpdateView()
                    End If
                    If v IsNot Nothing Then Controls.Add(v)
                Next
            End If
            ApplyCommon(Me, g)
        End Sub
    End Class

    ''' <summary>Caption plus a WinForms editor chosen by the item's repository item.</summary>
    Friend Class EditView
        Inherits FlowLayoutPanel
        Implements ILinkView
        Public ReadOnly Property Link As BarItemLink Implements ILinkView.Link
        Private ReadOnly _caption As New Label With {.AutoSize = True, .Margin = New Padding(2, 5, 2, 0)}
        Private _editor As Control, _edit As RepositoryItem, _updating As Boolean, _made As Boolean
        Public Sub New(link As BarItemLink)
            Me.Link = link
            AutoSize = True
            AutoSizeMode = AutoSizeMode.GrowAndShrink
            WrapContents = False
            Margin = New Padding(1)
            Controls.Add(_caption)
            AddHandler _caption.Click, Sub() Item.ClickFromView(Me.Link)
            Hook(Me, link)
        End Sub
        Private ReadOnly Property Item As BarEditItem
            Get
                Return CType(Link.Item, BarEditItem)
            End Get
        End Property
        Public Sub UpdateView() Implements ILinkView.UpdateView
            _caption.Text = Item.Caption
            If Not _made OrElse _edit IsNot Item.Edit Then MakeEditor()
            ShowValue()
            ApplyCommon(Me, Item)
        End Sub
        Private Sub MakeEditor()
            _made = True
            _edit = Item.Edit
            If _editor IsNot Nothing Then _editor.Dispose()
            ' Editors are fixed at 100 pixels wide whatever the item sets, whereas DevExpress
            ' sizes a bar edit item's editor from the item's width setting.
            Const w = 100
            If TypeOf _edit Is RepositoryItemCheckEdit Then
                Dim cb As New CheckBox With {.AutoSize = True, .Margin = New Padding(2, 4, 2, 0)}
                AddHandler cb.CheckedChanged, Sub() If Not _updating Then Item.EditValue = cb.Checked
                _editor = cb
            ElseIf TypeOf _edit Is RepositoryItemColorEdit Then
                ' A color edit is a flat button that opens the WinForms ColorDialog here, not the
                ' DevExpress drop-down color palette.
                Dim b As New Button With {.Width = 40, .Height = SmallHeight, .FlatStyle = FlatStyle.Flat}
                AddHandler b.Click, Sub()
                                        Using d As New ColorDialog()
                                            If TypeOf Item.EditValue Is Color Then d.Color = CType(Item.EditValue, Color)
                                            If d.ShowDialog(b.FindForm()) = DialogResult.OK Then Item.EditValue = d.Color
                                        End Using
                                    End Sub
                _editor = b
            ElseIf TypeOf _edit Is RepositoryItemComboBox OrElse TypeOf _edit Is RepositoryItemImageComboBox Then
                Dim c As New ComboBox With {.Width = w, .DropDownStyle = ComboBoxStyle.DropDown}
                If TypeOf _edit Is RepositoryItemComboBox Then
                    For Each o In CType(_edit, RepositoryItemComboBox).Items
                        c.Items.Add(o)
                    Next
                Else
                    ' Image combo items are listed as text only here; DevExpress draws each item's
                    ' image beside it.
                    For Each o In CType(_edit, RepositoryItemImageComboBox).Items
                        c.Items.Add(o)
                    Next
                End If
                AddHandler c.SelectionChangeCommitted, Sub() If Not _updating AndAlso c.SelectedItem IsNot Nothing Then Item.EditValue = ValueOf(c.SelectedItem)
                AddHandler c.KeyDown, Sub(s, e) If e.KeyCode = Keys.Enter Then Item.EditValue = c.Text
                _editor = c
            Else
                ' Every repository item that is not a check, color or combo edit falls back to a
                ' plain TextBox here, whereas DevExpress builds the editor its repository item
                ' describes, such as spin, date or track bar editors.
                Dim t As New TextBox With {.Width = w}
                AddHandler t.KeyDown, Sub(s, e) If e.KeyCode = Keys.Enter Then Item.EditValue = t.Text
                AddHandler t.Leave, Sub() If Not _updating AndAlso t.Text <> ShownText(Item.EditValue) Then Item.EditValue = t.Text
                _editor = t
            End If
            AddHandler _editor.Enter, Sub() If Item.RaiseShowingEditor(Link) Then ShowValue()
            _editor.Margin = New Padding(2, 1, 2, 1)
            Controls.Add(_editor)
        End Sub
        Private Shared Function ValueOf(o As Object) As Object
            Dim p = o.GetType().GetProperty("Value")
            Return If(p IsNot Nothing, p.GetValue(o, Nothing), o)
        End Function
        Private Shared Function ShownText(v As Object) As String
            If v Is Nothing Then Return ""
            If TypeOf v Is Font Then Return CType(v, Font).Name
            Return v.ToString()
        End Function
        Private Sub ShowValue()
            _updating = True
            Try
                Dim v = Item.EditValue
                If TypeOf _editor Is CheckBox Then
                    CType(_editor, CheckBox).Checked = (TypeOf v Is Boolean AndAlso CBool(v)) OrElse (TypeOf v Is String AndAlso String.Equals(v, "True", StringComparison.OrdinalIgnoreCase))
                ElseIf TypeOf _editor Is Button Then
                    _editor.BackColor = If(TypeOf v Is Color, CType(v, Color), SystemColors.Control)
                ElseIf TypeOf _editor Is ComboBox Then
                    Dim c = CType(_editor, ComboBox)
                    c.SelectedIndex = -1
                    For i = 0 To c.Items.Count - 1
                        If Object.Equals(ValueOf(c.Items(i)), v) Then c.SelectedIndex = i
                    Next
                    If c.SelectedIndex < 0 Then c.Text = ShownText(v)
                Else
                    _editor.Text = ShownText(v)
                End If
            Finally
                _updating = False
            End Try
        End Sub
    End Class
End Namespace
