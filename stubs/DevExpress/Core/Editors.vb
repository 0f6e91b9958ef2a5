' Stand-in for DevExpress XtraEditors (TextEdit, CheckEdit, SimpleButton, LabelControl,
' SplitContainerControl, DataNavigator, StyleController, Controls.Localizer): thin subclasses of
' the WinForms TextBox, CheckBox, Button, Label, SplitContainer and BindingNavigator.

Namespace DevExpress.XtraEditors
    Public Enum SplitFixedPanel
        None = 0
        Panel1 = 1
        Panel2 = 2
    End Enum
    Public Enum FilterEditorViewMode
        Visual = 0
        Text = 1
        VisualAndText = 2
        TextAndVisual = 3
    End Enum

    ''' <summary>Shared look (LookAndFeel) of the editors that point at it.</summary>
    Public Class StyleController
        Inherits Component
        Implements ISupportInitialize
        Public Sub New()
        End Sub
        Public Sub New(container As IContainer)
            container?.Add(Me)
        End Sub
        Public ReadOnly Property LookAndFeel As New UserLookAndFeel
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    ''' <summary>Single-line text editor on a TextBox.</summary>
    Public Class TextEdit
        Inherits TextBox
        Public Sub New()
            ' No handler links Properties to the TextBox, so settings made on it do not reach this
            ' box, unlike DevExpress, where a TextEdit follows the settings in its Properties.
            Properties = New RepositoryItemTextEdit
        End Sub
        Public ReadOnly Property Properties As RepositoryItemTextEdit
    End Class

    ''' <summary>Check box; Properties.Caption is its text.</summary>
    Public Class CheckEdit
        Inherits CheckBox
        Public Sub New()
            Properties = New RepositoryItemCheckEdit
            AddHandler Properties.PropertiesChanged, Sub() Text = Properties.Caption
        End Sub
        Public ReadOnly Property Properties As RepositoryItemCheckEdit
        ''' <summary>
        ''' StyleController is only stored here and changes nothing on screen, whereas a DevExpress
        ''' editor takes its appearance from the StyleController assigned to it.
        ''' </summary>
        Public Property StyleController As StyleController
    End Class

    Public Class SimpleButton
        Inherits Button
        ''' <summary>
        ''' This LookAndFeel is only created and never read by the button, so changing it has no
        ''' visible effect, unlike DevExpress, where a SimpleButton's LookAndFeel sets its skin or
        ''' style.
        ''' </summary>
        Public ReadOnly Property LookAndFeel As New UserLookAndFeel
    End Class

    Public Class LabelControl
        Inherits Label
        Public Sub New()
            AutoSize = True
        End Sub
    End Class

    ''' <summary>Two panels with a splitter on a SplitContainer. Horizontal = panels side by side;
    ''' SplitterPosition is the size of the fixed panel (Panel1 unless FixedPanel is Panel2).</summary>
    Public Class SplitContainerControl
        Inherits SplitContainer
        Implements ISupportInitialize
        Private _pos As Integer = -1, _fixed As SplitFixedPanel = SplitFixedPanel.Panel1, _init, _busy As Boolean
        Public Sub New()
            Orientation = Orientation.Vertical
            Panel1MinSize = 0 : Panel2MinSize = 0
            Panel1 = New SplitGroupPanel(Me, 1) : Panel2 = New SplitGroupPanel(Me, 2)
        End Sub
        Public Shadows ReadOnly Property Panel1 As SplitGroupPanel
        Public Shadows ReadOnly Property Panel2 As SplitGroupPanel
        Public Property Horizontal As Boolean
            Get
                Return Orientation = Orientation.Vertical
            End Get
            Set(value As Boolean)
                Orientation = If(value, Orientation.Vertical, Orientation.Horizontal)
                ApplyPosition()
            End Set
        End Property
        Public Shadows Property FixedPanel As SplitFixedPanel
            Get
                Return _fixed
            End Get
            Set(value As SplitFixedPanel)
                _fixed = value
                MyBase.FixedPanel = CType(CInt(value), FixedPanel)
                ApplyPosition()
            End Set
        End Property
        Public Property SplitterPosition As Integer
            Get
                If _pos >= 0 Then Return _pos
                Return If(_fixed = SplitFixedPanel.Panel2, Extent() - SplitterDistance - SplitterWidth, SplitterDistance)
            End Get
            Set(value As Integer)
                _pos = value
                ApplyPosition()
            End Set
        End Property
        Private Function Extent() As Integer
            Return If(Orientation = Orientation.Vertical, Width, Height)
        End Function
        Private Sub ApplyPosition()
            If _init OrElse _pos < 0 Then Return
            Dim d = If(_fixed = SplitFixedPanel.Panel2, Extent() - _pos - SplitterWidth, _pos)
            d = Math.Max(0, Math.Min(d, Extent() - SplitterWidth))
            _busy = True
            Try
                If d <> SplitterDistance Then SplitterDistance = d
            Catch ex As Exception
            End Try
            _busy = False
        End Sub
        Protected Overrides Sub OnSizeChanged(e As EventArgs)
            _busy = True
            MyBase.OnSizeChanged(e)
            _busy = False
            Panel1?.ApplyMin() : Panel2?.ApplyMin()
            ApplyPosition()
        End Sub
        ' Form auto-scaling scales the position and the minimum sizes with the controls.
        Protected Overrides Sub ScaleControl(factor As SizeF, specified As BoundsSpecified)
            Dim k = If(Horizontal, factor.Width, factor.Height)
            If (specified And BoundsSpecified.Location) <> 0 Then ' once per pass (Mono scales location and size apart)
                If _pos > 0 Then _pos = CInt(_pos * k)
                Panel1.Scale(k) : Panel2.Scale(k)
            End If
            MyBase.ScaleControl(factor, specified)
        End Sub
        ' A splitter dragged by the user sets the new position.
        Private Sub Moved(sender As Object, e As SplitterEventArgs) Handles Me.SplitterMoved
            If Not _init AndAlso Not _busy AndAlso _pos >= 0 Then _pos = If(_fixed = SplitFixedPanel.Panel2, Extent() - SplitterDistance - SplitterWidth, SplitterDistance)
        End Sub
        Public Shadows Sub BeginInit() Implements ISupportInitialize.BeginInit
            _init = True
        End Sub
        Public Shadows Sub EndInit() Implements ISupportInitialize.EndInit
            _init = False : ApplyPosition()
        End Sub
    End Class

    ''' <summary>A panel of a SplitContainerControl: fills the SplitContainer's own panel; MinSize is that panel's minimum size.</summary>
    Public Class SplitGroupPanel
        Inherits Panel
        Private ReadOnly _owner As SplitContainer, _n As Integer
        Friend Sub New(owner As SplitContainer, n As Integer)
            _owner = owner : _n = n : Dock = DockStyle.Fill
            If n = 1 Then owner.Panel1.Controls.Add(Me) Else owner.Panel2.Controls.Add(Me)
        End Sub
        Private _min As Integer
        ''' <summary>Kept, and applied once the container is large enough.</summary>
        Public Property MinSize As Integer
            Get
                Return _min
            End Get
            Set(value As Integer)
                _min = value : ApplyMin()
            End Set
        End Property
        Friend Shadows Sub Scale(k As Single)
            _min = CInt(_min * k)
        End Sub
        Friend Sub ApplyMin()
            Try
                If _n = 1 Then _owner.Panel1MinSize = _min Else _owner.Panel2MinSize = _min
            Catch ex As Exception
            End Try
        End Sub
    End Class

    ''' <summary>One button of a DataNavigator (maps to a ToolStrip item).</summary>
    Public Class NavigatorButton
        Private ReadOnly _item As ToolStripItem
        Private _enabled As Boolean = True
        Friend Sub New(item As ToolStripItem)
            _item = item
            AddHandler item.EnabledChanged, Sub() If Not _enabled AndAlso item.Enabled Then item.Enabled = False
        End Sub
        Public Property Enabled As Boolean
            Get
                Return _enabled
            End Get
            Set(value As Boolean)
                _enabled = value : _item.Enabled = value
            End Set
        End Property
        Public Property Visible As Boolean
            Get
                Return _item.Available
            End Get
            Set(value As Boolean)
                _item.Available = value
            End Set
        End Property
        Public Property Hint As String
            Get
                Return _item.ToolTipText
            End Get
            Set(value As String)
                _item.ToolTipText = value
            End Set
        End Property
    End Class

    Public Class NavigatorButtons
        ''' <summary>
        ''' Only six buttons are mapped, onto the BindingNavigator's standard move, add and delete
        ''' items; DevExpress navigators also offer page, end-edit and cancel-edit buttons, which do
        ''' not exist here.
        ''' </summary>
        Friend Sub New(n As BindingNavigator)
            First = New NavigatorButton(n.MoveFirstItem) : Prev = New NavigatorButton(n.MovePreviousItem)
            [Next] = New NavigatorButton(n.MoveNextItem) : Last = New NavigatorButton(n.MoveLastItem)
            Append = New NavigatorButton(n.AddNewItem) : Remove = New NavigatorButton(n.DeleteItem)
        End Sub
        Public ReadOnly Property First As NavigatorButton
        Public ReadOnly Property Prev As NavigatorButton
        Public ReadOnly Property [Next] As NavigatorButton
        Public ReadOnly Property Last As NavigatorButton
        Public ReadOnly Property Append As NavigatorButton
        Public ReadOnly Property Remove As NavigatorButton
    End Class

    ''' <summary>Record navigator for a data source, on a WinForms BindingNavigator.</summary>
    Public Class DataNavigator
        Inherits BindingNavigator
        Private _ds As Object
        Public Sub New()
            MyBase.New(True)
            Buttons = New NavigatorButtons(Me)
            Dim loc = Localizer.Active
            Buttons.First.Hint = loc.GetLocalizedString(StringId.NavigatorFirstButtonHint)
            Buttons.Prev.Hint = loc.GetLocalizedString(StringId.NavigatorPreviousButtonHint)
            Buttons.Next.Hint = loc.GetLocalizedString(StringId.NavigatorNextButtonHint)
            Buttons.Last.Hint = loc.GetLocalizedString(StringId.NavigatorLastButtonHint)
            Buttons.Append.Hint = loc.GetLocalizedString(StringId.NavigatorAppendButtonHint)
            Buttons.Remove.Hint = loc.GetLocalizedString(StringId.NavigatorRemoveButtonHint)
        End Sub
        Public ReadOnly Property Buttons As NavigatorButtons
        ''' <summary>
        ''' ButtonStyle and LookAndFeel are only stored here and change nothing on screen, whereas
        ''' in DevExpress both change how the navigator's buttons are drawn.
        ''' </summary>
        Public Property ButtonStyle As BorderStyles
        Public ReadOnly Property LookAndFeel As New UserLookAndFeel
        Public Property DataSource As Object
            Get
                Return _ds
            End Get
            Set(value As Object)
                _ds = value
                ' A data source that is not already a BindingSource is wrapped in a new
                ' BindingSource, which keeps its own current position. Controls bound directly to
                ' the same list through the form's BindingContext therefore do not follow this
                ' navigator. A DevExpress DataNavigator moves the form's BindingContext position
                ' for the source instead. Passing a shared BindingSource keeps the navigator and
                ' those controls on the same row.
                BindingSource = If(TryCast(value, BindingSource), If(value Is Nothing, Nothing, New BindingSource(value, "")))
            End Set
        End Property
    End Class
End Namespace

Namespace DevExpress.XtraEditors.Controls
    Public Enum StringId
        NavigatorFirstButtonHint
        NavigatorPreviousButtonHint
        NavigatorNextButtonHint
        NavigatorLastButtonHint
        NavigatorAppendButtonHint
        NavigatorRemoveButtonHint
    End Enum

    ''' <summary>Texts of the editors for the current UI culture (German or English).</summary>
    Public Class Localizer
        Private Shared _active As Localizer
        Public Shared Property Active As Localizer
            Get
                If _active Is Nothing Then _active = CreateDefaultLocalizer()
                Return _active
            End Get
            Set(value As Localizer)
                _active = value
            End Set
        End Property
        Public Shared Function CreateDefaultLocalizer() As Localizer
            Return New Localizer(Threading.Thread.CurrentThread.CurrentUICulture.TwoLetterISOLanguageName)
        End Function
        Public ReadOnly Property Language As String
        Public Sub New(language As String)
            Me.Language = language
        End Sub
        Public Overridable Function GetLocalizedString(id As StringId) As String
            Dim de = Language = "de"
            Select Case id
                Case StringId.NavigatorFirstButtonHint : Return If(de, "Erster", "First")
                Case StringId.NavigatorPreviousButtonHint : Return If(de, "Vorheriger", "Previous")
                Case StringId.NavigatorNextButtonHint : Return If(de, "Nächster", "Next")
                Case StringId.NavigatorLastButtonHint : Return If(de, "Letzter", "Last")
                Case StringId.NavigatorAppendButtonHint : Return If(de, "Anfügen", "Append")
                Case Else : Return If(de, "Löschen", "Delete")
            End Select
        End Function
    End Class
End Namespace
