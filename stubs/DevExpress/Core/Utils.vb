' Stand-in for DevExpress.Utils and DevExpress.LookAndFeel (DefaultBoolean, AppearanceObject, ToolTipController,
' ImageCollection and its resx streamer, UserLookAndFeel): plain classes; hints are shown in a WinForms ToolTip.

Namespace DevExpress.Utils
    ''' <summary>
    ''' Keeps look-and-feel and hint settings without any skinning. AppearanceObject marks a Use
    ''' option for each value it is given and raises Changed. ToolTipController shows hints in one
    ''' WinForms ToolTip on the active form, or else the last open form, moved 20 pixels below the
    ''' cursor for the bottom locations.
    ''' </summary>
    Public Enum DefaultBoolean
        [True] = 0
        [False] = 1
        [Default] = 2
    End Enum
    Public Enum VertAlignment
        [Default] = 0
        Top = 1
        Center = 2
        Bottom = 3
    End Enum
    Public Enum ToolTipType
        [Default] = 0
        Standard = 1
        SuperTip = 2
    End Enum
    Public Enum ToolTipStyle
        [Default] = 0
        WindowsXP = 1
        Windows7 = 2
    End Enum
    Public Enum ToolTipLocation
        [Default] = 0
        BottomLeft = 1
        BottomCenter = 2
        BottomRight = 3
        TopLeft = 4
        TopCenter = 5
        TopRight = 6
    End Enum
    Public Enum GroupElementLocation
        [Default] = 0
        BeforeText = 1
        AfterText = 2
    End Enum

    ''' <summary>Which appearance settings are in force (set by the designers).</summary>
    Public Class AppearanceOptions
        Public Property UseFont As Boolean
        Public Property UseForeColor As Boolean
        Public Property UseBackColor As Boolean
        Public Property UseBorderColor As Boolean
    End Class

    ''' <summary>Colours and font of an element; setting a value marks its Use... option and raises Changed.</summary>
    Public Class AppearanceObject
        Private _font As Font, _fore As Color = Color.Empty, _back As Color = Color.Empty, _border As Color = Color.Empty
        Public ReadOnly Property Options As New AppearanceOptions
        Public Event Changed As EventHandler
        Public Property Font As Font
            Get
                Return If(_font, Control.DefaultFont)
            End Get
            Set(value As Font)
                _font = value : Options.UseFont = value IsNot Nothing : OnChanged()
            End Set
        End Property
        Public Property ForeColor As Color
            Get
                Return _fore
            End Get
            Set(value As Color)
                _fore = value : Options.UseForeColor = Not value.IsEmpty : OnChanged()
            End Set
        End Property
        Public Property BackColor As Color
            Get
                Return _back
            End Get
            Set(value As Color)
                _back = value : Options.UseBackColor = Not value.IsEmpty : OnChanged()
            End Set
        End Property
        Public Property BorderColor As Color
            Get
                Return _border
            End Get
            Set(value As Color)
                _border = value : Options.UseBorderColor = Not value.IsEmpty : OnChanged()
            End Set
        End Property
        ''' <summary>Copies the set values onto a WinForms control.</summary>
        Public Sub ApplyTo(c As Control)
            If _font IsNot Nothing Then c.Font = _font
            If Not _fore.IsEmpty Then c.ForeColor = _fore
            If Not _back.IsEmpty Then c.BackColor = _back
        End Sub
        Protected Sub OnChanged()
            RaiseEvent Changed(Me, EventArgs.Empty)
        End Sub
    End Class

    ''' <summary>Shows hints in a WinForms ToolTip near the mouse.</summary>
    Public Class ToolTipController
        Inherits Component
        Private ReadOnly _tip As New ToolTip
        Public Sub New()
        End Sub
        Public Sub New(container As IContainer)
            container?.Add(Me)
        End Sub
        Public Property ToolTipType As ToolTipType
        Public Property ToolTipStyle As ToolTipStyle
        Public Property ToolTipLocation As ToolTipLocation
        Public Property AutoPopDelay As Integer = 5000
        ''' <summary>Last text shown by ShowHint.</summary>
        Public ReadOnly Property LastHint As String
        ''' <summary>
        ''' ToolTipType and ToolTipStyle have no effect here, unlike DevExpress, where they choose
        ''' the kind and look of the hint; only the three Bottom locations move it, and every other
        ''' value places it at the cursor.
        ''' </summary>
        Public Sub ShowHint(text As String)
            _LastHint = text
            Dim f = Form.ActiveForm
            If f Is Nothing Then
                For Each o As Form In Application.OpenForms
                    f = o
                Next
            End If
            If f Is Nothing Then Return
            Dim p = f.PointToClient(Cursor.Position)
            If ToolTipLocation = ToolTipLocation.BottomCenter OrElse ToolTipLocation = ToolTipLocation.BottomLeft OrElse ToolTipLocation = ToolTipLocation.BottomRight Then p.Offset(0, 20)
            _tip.Show(text, f, p, AutoPopDelay)
        End Sub
        Protected Overrides Sub Dispose(disposing As Boolean)
            If disposing Then _tip.Dispose()
            MyBase.Dispose(disposing)
        End Sub
    End Class

    ''' <summary>Serialised image list as kept in resx files: a list of PNG byte arrays.</summary>
    <Serializable>
    Public Class ImageCollectionStreamer
        Implements ISerializable
        Public ReadOnly Property Images As New List(Of Image)
        Public Sub New()
        End Sub
        Public Sub New(images As IEnumerable(Of Image))
            Me.Images.AddRange(images)
        End Sub
        Protected Sub New(info As SerializationInfo, context As StreamingContext)
            Dim n = info.GetInt32("Count")
            For i = 0 To n - 1
                Dim b = CType(info.GetValue("Image" & i, GetType(Byte())), Byte())
                Images.Add(Image.FromStream(New IO.MemoryStream(b)))
            Next
        End Sub
        Public Sub GetObjectData(info As SerializationInfo, context As StreamingContext) Implements ISerializable.GetObjectData
            info.AddValue("Count", Images.Count)
            For i = 0 To Images.Count - 1
                Using ms As New IO.MemoryStream
                    Images(i).Save(ms, Imaging.ImageFormat.Png)
                    info.AddValue("Image" & i, ms.ToArray())
                End Using
            Next
        End Sub
    End Class

    ''' <summary>A list of images (with a WinForms ImageList for controls that want one).</summary>
    Public Class ImageCollection
        Inherits Component
        Implements ISupportInitialize
        Public ReadOnly Property Images As New List(Of Image)
        Public Sub New()
        End Sub
        Public Sub New(container As IContainer)
            container?.Add(Me)
        End Sub
        Public Property ImageStream As ImageCollectionStreamer
            Get
                Return New ImageCollectionStreamer(Images)
            End Get
            Set(value As ImageCollectionStreamer)
                Images.Clear()
                If value IsNot Nothing Then Images.AddRange(value.Images)
            End Set
        End Property
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class
End Namespace

Namespace DevExpress.LookAndFeel
    ''' <summary>Skin settings the designers set; kept, no visual effect.</summary>
    Public Class UserLookAndFeel
        Public Property SkinName As String = "DevExpress Style"
        Public Property UseDefaultLookAndFeel As Boolean = True
        Public Property UseWindowsXPTheme As Boolean
    End Class
End Namespace
