' Stand-in for DevExpress XtraEditors list boxes (ListBoxControl, ImageListBoxControl, CheckedListBoxControl with
' ListBoxDrawItemEventArgs, ImageListBoxItem, CheckedListBoxItem, ItemCheckEventArgs) on an owner-drawn WinForms ListBox.

Namespace DevExpress.XtraEditors
    ''' <summary>
    ''' Owner-draws WinForms list boxes in place of the XtraEditors ones. OnDrawItem builds an
    ''' AppearanceObject from the selection state and raises DrawItem with it. Unless the handler
    ''' sets Handled, it then paints the background, an optional border, a subclass's glyph and the
    ''' item text. ImageListBoxControl and CheckedListBoxControl only supply GlyphWidth and
    ''' DrawGlyph. The checked variant wraps each item in a CheckedListBoxItem, whose CheckState
    ''' setter calls the owner to repaint and raise ItemCheck. A left click in the glyph area, any
    ''' left click when CheckOnClick is set, or Space on the selection toggles between Checked and
    ''' Unchecked.
    ''' </summary>
    Public Delegate Sub ListBoxDrawItemEventHandler(sender As Object, e As ListBoxDrawItemEventArgs)

    ''' <summary>Arguments of DrawItem: the handler may change Appearance (used by the default painting
    ''' that follows) or paint itself and set Handled.</summary>
    Public Class ListBoxDrawItemEventArgs
        Inherits EventArgs
        Public Sub New(g As Graphics, appearance As AppearanceObject, bounds As Rectangle, index As Integer, item As Object, state As DrawItemState)
            Me.Graphics = g : Me.Appearance = appearance : Me.Bounds = bounds : Me.Index = index : Me.Item = item : Me.State = state
        End Sub
        Public ReadOnly Property Graphics As Graphics
        Public ReadOnly Property Appearance As AppearanceObject
        Public ReadOnly Property Bounds As Rectangle
        Public ReadOnly Property Index As Integer
        Public ReadOnly Property Item As Object
        Public ReadOnly Property State As DrawItemState
        Public Property Handled As Boolean
    End Class

    ''' <summary>List box; items may be plain values, ImageListBoxItems or rows of a DataSource.</summary>
    Public Class ListBoxControl
        Inherits ListBox
        Implements ISupportInitialize
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
        Public Shadows Event DrawItem As ListBoxDrawItemEventHandler
        Public Sub New()
            DrawMode = DrawMode.OwnerDrawFixed
            IntegralHeight = False
            ItemHeight = 18
        End Sub
        Public Property StyleController As StyleController

        Public ReadOnly Property ItemCount As Integer
            Get
                Return Items.Count
            End Get
        End Property

        Private Function RawItem(index As Integer) As Object
            Return MyBase.Items(index)
        End Function

        ''' <summary>Value of the item: its ValueMember when bound, the Value of a list box item, else the item.</summary>
        Public Function GetItemValue(index As Integer) As Object
            If index < 0 OrElse index >= ItemCount Then Return Nothing
            Dim it = RawItem(index)
            If DataSource IsNot Nothing AndAlso ValueMember <> "" Then Return FilterItemOnProperty(it, ValueMember)
            Dim li = TryCast(it, ListBoxItem)
            Return If(li Is Nothing, it, li.Value)
        End Function

        Public Function GetDisplayItemValue(index As Integer) As Object
            If index < 0 OrElse index >= ItemCount Then Return Nothing
            Dim it = RawItem(index)
            If DataSource IsNot Nothing AndAlso DisplayMember <> "" Then Return FilterItemOnProperty(it, DisplayMember)
            Return If(TypeOf it Is ListBoxItem, it.ToString(), it)
        End Function

        Public Overloads Function GetItemText(index As Integer) As String
            If index < 0 OrElse index >= ItemCount Then Return ""
            Return MyBase.GetItemText(RawItem(index))
        End Function

        Public Sub SetItemValue(value As Object, index As Integer)
            Dim li = TryCast(RawItem(index), ListBoxItem)
            If li IsNot Nothing Then
                li.Value = value : Invalidate()
            Else
                MyBase.Items(index) = value
            End If
        End Sub

        ''' <summary>
        ''' Read-only in this stub, unlike the DevExpress property, which can also be set to select
        ''' the item holding that value.
        ''' </summary>
        Public Shadows ReadOnly Property SelectedValue As Object
            Get
                If DataSource IsNot Nothing Then Return MyBase.SelectedValue
                Return If(SelectedIndex < 0, Nothing, GetItemValue(SelectedIndex))
            End Get
        End Property

        ''' <summary>Width kept free left of the text (image or check box).</summary>
        Protected Overridable Function GlyphWidth() As Integer
            Return 0
        End Function
        Protected Overridable Sub DrawGlyph(g As Graphics, index As Integer, r As Rectangle)
        End Sub

        Protected Overrides Sub OnFontChanged(e As EventArgs)
            MyBase.OnFontChanged(e)
            ItemHeight = Math.Max(18, Font.Height + 4)
        End Sub

        Protected Overrides Sub OnDrawItem(e As DrawItemEventArgs)
            If e.Index < 0 OrElse e.Index >= ItemCount Then Return
            Dim sel = (e.State And DrawItemState.Selected) = DrawItemState.Selected
            Dim ap As New AppearanceObject
            ap.Font = Font
            ap.ForeColor = If(sel, SystemColors.HighlightText, ForeColor)
            ap.BackColor = If(sel, SystemColors.Highlight, BackColor)
            Dim a As New ListBoxDrawItemEventArgs(e.Graphics, ap, e.Bounds, e.Index, RawItem(e.Index), e.State)
            RaiseEvent DrawItem(Me, a)
            If a.Handled Then Return
            Using b As New SolidBrush(ap.BackColor)
                e.Graphics.FillRectangle(b, e.Bounds)
            End Using
            If ap.Options.UseBorderColor Then
                Using p As New Pen(ap.BorderColor)
                    e.Graphics.DrawRectangle(p, e.Bounds.X, e.Bounds.Y, e.Bounds.Width - 1, e.Bounds.Height - 1)
                End Using
            End If
            Dim gw = GlyphWidth()
            If gw > 0 Then DrawGlyph(e.Graphics, e.Index, New Rectangle(e.Bounds.X + 1, e.Bounds.Y + 1, gw - 2, e.Bounds.Height - 2))
            Dim tr As New Rectangle(e.Bounds.X + gw + 2, e.Bounds.Y, e.Bounds.Width - gw - 2, e.Bounds.Height)
            TextRenderer.DrawText(e.Graphics, GetItemText(e.Index), ap.Font, tr, ap.ForeColor, TextFormatFlags.VerticalCenter Or TextFormatFlags.Left Or TextFormatFlags.EndEllipsis)
            If sel AndAlso (e.State And DrawItemState.Focus) = DrawItemState.Focus Then ControlPaint.DrawFocusRectangle(e.Graphics, e.Bounds)
        End Sub
    End Class

    ''' <summary>List box whose items may show an image of ImageList (an ImageCollection or an ImageList).</summary>
    Public Class ImageListBoxControl
        Inherits ListBoxControl
        Public Property ImageList As Object
        Private Function ImageOf(index As Integer) As Image
            Dim li = TryCast(MyBase.Items(index), ImageListBoxItem)
            If li Is Nothing OrElse li.ImageIndex < 0 Then Return Nothing
            Dim ic = TryCast(ImageList, ImageCollection)
            If ic IsNot Nothing Then Return If(li.ImageIndex < ic.Images.Count, ic.Images(li.ImageIndex), Nothing)
            Dim il = TryCast(ImageList, ImageList)
            If il IsNot Nothing AndAlso li.ImageIndex < il.Images.Count Then Return il.Images(li.ImageIndex)
            Return Nothing
        End Function
        Protected Overrides Function GlyphWidth() As Integer
            Return If(ImageList Is Nothing, 0, ItemHeight)
        End Function
        Protected Overrides Sub DrawGlyph(g As Graphics, index As Integer, r As Rectangle)
            Dim img = ImageOf(index)
            If img IsNot Nothing Then g.DrawImage(img, r.X, r.Y, Math.Min(r.Width, 16), Math.Min(r.Height, 16))
        End Sub
    End Class

    ''' <summary>List box with a check box on each item (Items hold CheckedListBoxItems). ItemCheck is raised
    ''' after an item's CheckState changed, by the user or in code.</summary>
    Public Class CheckedListBoxControl
        Inherits ListBoxControl
        Public Event ItemCheck As Controls.ItemCheckEventHandler
        Public Sub New()
            Items = New CheckedListBoxItemCollection(Me)
        End Sub
        Public Property CheckOnClick As Boolean
        Public Shadows ReadOnly Property Items As CheckedListBoxItemCollection
        Friend ReadOnly Property BaseItems As ObjectCollection
            Get
                Return MyBase.Items
            End Get
        End Property
        Friend Sub OnItemChecked(item As CheckedListBoxItem)
            Dim i = BaseItems.IndexOf(item)
            If i < 0 Then Return
            Invalidate(GetItemRectangle(i))
            RaiseEvent ItemCheck(Me, New Controls.ItemCheckEventArgs(i, item.CheckState))
        End Sub
        Protected Overrides Function GlyphWidth() As Integer
            Return ItemHeight
        End Function
        Protected Overrides Sub DrawGlyph(g As Graphics, index As Integer, r As Rectangle)
            Dim st = Items(index).CheckState
            Dim sz = Math.Min(13, Math.Min(r.Width, r.Height))
            Dim box As New Rectangle(r.X + (r.Width - sz) \ 2, r.Y + (r.Height - sz) \ 2, sz, sz)
            ControlPaint.DrawCheckBox(g, box, If(st = CheckState.Checked, ButtonState.Checked, If(st = CheckState.Indeterminate, ButtonState.Checked Or ButtonState.Inactive, ButtonState.Normal)))
        End Sub
        Private Sub Toggle(i As Integer)
            Dim it = Items(i)
            it.CheckState = If(it.CheckState = CheckState.Checked, CheckState.Unchecked, CheckState.Checked)
        End Sub
        Protected Overrides Sub OnMouseClick(e As MouseEventArgs)
            MyBase.OnMouseClick(e)
            If e.Button <> MouseButtons.Left Then Return
            Dim i = IndexFromPoint(e.Location)
            If i < 0 OrElse i >= ItemCount Then Return
            If CheckOnClick OrElse e.X < GetItemRectangle(i).X + GlyphWidth() Then Toggle(i)
        End Sub
        Protected Overrides Sub OnKeyDown(e As KeyEventArgs)
            MyBase.OnKeyDown(e)
            If e.KeyCode = Keys.Space AndAlso SelectedIndex >= 0 Then Toggle(SelectedIndex) : e.Handled = True
        End Sub
    End Class

    ''' <summary>Items of a CheckedListBoxControl: values added are wrapped in CheckedListBoxItems.</summary>
    Public Class CheckedListBoxItemCollection
        Implements IEnumerable
        Private ReadOnly _owner As CheckedListBoxControl
        Friend Sub New(owner As CheckedListBoxControl)
            _owner = owner
        End Sub
        Private Function Wrap(value As Object) As CheckedListBoxItem
            Dim it = If(TryCast(value, CheckedListBoxItem), New CheckedListBoxItem(value))
            it.Owner = _owner
            Return it
        End Function
        Public Function Add(value As Object) As Integer
            Return _owner.BaseItems.Add(Wrap(value))
        End Function
        Default Public ReadOnly Property Item(index As Integer) As CheckedListBoxItem
            Get
                Return CType(_owner.BaseItems(index), CheckedListBoxItem)
            End Get
        End Property
        Public ReadOnly Property Count As Integer
            Get
                Return _owner.BaseItems.Count
            End Get
        End Property
        ''' <summary>Position of an item, or of the first item whose Value equals the argument.</summary>
        Public Function IndexOf(value As Object) As Integer
            For i = 0 To Count - 1
                If Item(i) Is value OrElse Equals(Item(i).Value, value) Then Return i
            Next
            Return -1
        End Function
        Public Sub Clear()
            _owner.BaseItems.Clear()
        End Sub
        Public Sub RemoveAt(index As Integer)
            _owner.BaseItems.RemoveAt(index)
        End Sub
        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return _owner.BaseItems.Cast(Of Object)().ToList().GetEnumerator()
        End Function
    End Class
End Namespace

Namespace DevExpress.XtraEditors.Controls
    ''' <summary>Base of list box items: a value, shown as its text.</summary>
    Public Class ListBoxItem
        Public Sub New(value As Object)
            Me.Value = value
        End Sub
        Public Property Value As Object
        Public Overrides Function ToString() As String
            Return If(Value Is Nothing, "", Value.ToString())
        End Function
    End Class

    Public Class ImageListBoxItem
        Inherits ListBoxItem
        Public Sub New(value As Object, imageIndex As Integer)
            MyBase.New(value)
            Me.ImageIndex = imageIndex
        End Sub
        Public Property ImageIndex As Integer = -1
    End Class

    Public Class CheckedListBoxItem
        Inherits ListBoxItem
        Private _state As CheckState
        Public Sub New(value As Object)
            MyBase.New(value)
        End Sub
        Friend Owner As CheckedListBoxControl
        Public Property CheckState As CheckState
            Get
                Return _state
            End Get
            Set(value As CheckState)
                If value = _state Then Return
                _state = value
                Owner?.OnItemChecked(Me)
            End Set
        End Property
    End Class

    Public Delegate Sub ItemCheckEventHandler(sender As Object, e As ItemCheckEventArgs)
    Public Class ItemCheckEventArgs
        Inherits EventArgs
        Public Sub New(index As Integer, state As CheckState)
            Me.Index = index : Me.State = state
        End Sub
        Public ReadOnly Property Index As Integer
        Public ReadOnly Property State As CheckState
    End Class
End Namespace
