' Stand-in for DevExpress.XtraEditors.Repository (RepositoryItem and the item classes the designers create,
' RepositoryItemCollection, PersistentRepository) and the editor button/item types of XtraEditors.Controls:
' plain settings holders that bar items and grid columns hand to their WinForms editors.

Namespace DevExpress.XtraEditors.Repository
    ''' <summary>Editor settings shared by the controls that use it.</summary>
    Public Class RepositoryItem
        Inherits Component
        Implements ISupportInitialize
        ''' <summary>
        ''' Nothing here draws or edits: each class only stores values. The collections are
        ''' Collection(Of T) with an AddRange that adds in array order, and RepositoryItemFontEdit
        ''' fills Items with the installed font family names when it is constructed.
        ''' </summary>
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
        ''' <summary>Raised when a setting that a control shows (e.g. Caption) changes.</summary>
        Public Event PropertiesChanged As EventHandler
        Protected Sub OnPropertiesChanged()
            RaiseEvent PropertiesChanged(Me, EventArgs.Empty)
        End Sub
        Public Property Name As String = ""
        Public Property AutoHeight As Boolean = True
    End Class

    Public Class RepositoryItemCollection
        Inherits Collection(Of RepositoryItem)
        Public Sub AddRange(items As RepositoryItem())
            For Each i In items
                Add(i)
            Next
        End Sub
    End Class

    Public Class PersistentRepository
        Inherits Component
        Public Sub New()
        End Sub
        Public Sub New(container As IContainer)
            container?.Add(Me)
        End Sub
        Public ReadOnly Property Items As New RepositoryItemCollection
    End Class

    Public Class RepositoryItemTextEdit
        Inherits RepositoryItem
    End Class

    Public Class RepositoryItemButtonEdit
        Inherits RepositoryItemTextEdit
        Public ReadOnly Property Buttons As New EditorButtonCollection
    End Class

    Public Class RepositoryItemPopupBase
        Inherits RepositoryItemButtonEdit
        Public Property ImmediatePopup As Boolean
    End Class

    Public Class RepositoryItemComboBox
        Inherits RepositoryItemPopupBase
        Public ReadOnly Property Items As New ComboBoxItemCollection
    End Class

    Public Class RepositoryItemImageComboBox
        Inherits RepositoryItemPopupBase
        Public ReadOnly Property Items As New ImageComboBoxItemCollection
    End Class

    Public Class RepositoryItemFontEdit
        Inherits RepositoryItemComboBox
        Public Sub New()
            For Each f In FontFamily.Families
                Items.Add(f.Name)
            Next
        End Sub
    End Class

    Public Class RepositoryItemColorEdit
        Inherits RepositoryItemPopupBase
    End Class

    Public Class RepositoryItemColorPickEdit
        Inherits RepositoryItemColorEdit
    End Class

    Public Class RepositoryItemCheckEdit
        Inherits RepositoryItem
        Private _caption As String = ""
        Public Property Caption As String
            Get
                Return _caption
            End Get
            Set(value As String)
                _caption = value : OnPropertiesChanged()
            End Set
        End Property
        Public Property CheckStyle As CheckStyles
    End Class

    Public Class RepositoryItemRadioGroup
        Inherits RepositoryItem
    End Class
End Namespace

Namespace DevExpress.XtraEditors.Controls
    Public Enum ButtonPredefines
        Glyph = 0
        Close = 1
        Right = 2
        Left = 3
        Up = 4
        Down = 5
        Ellipsis = 6
        Combo = 7
        SpinUp = 8
        SpinDown = 9
        SpinRight = 10
        SpinLeft = 11
        OK = 12
        Delete = 13
        Undo = 14
        Redo = 15
        Plus = 16
        Minus = 17
        Search = 18
        Clear = 19
        DropDown = 20
    End Enum
    Public Enum BorderStyles
        NoBorder = 0
        Simple = 1
        Flat = 2
        HotFlat = 3
        UltraFlat = 4
        Style3D = 5
        Office2003 = 6
        [Default] = 7
    End Enum
    Public Enum CheckStyles
        Standard = 0
        Radio = 1
        Style1 = 2
        Style2 = 3
        Style3 = 4
        Style4 = 5
        Style5 = 6
        Style6 = 7
        Style7 = 8
        Style8 = 9
        Style9 = 10
        Style10 = 11
        Style11 = 12
        Style12 = 13
        Style13 = 14
        Style14 = 15
        Style15 = 16
        Style16 = 17
        UserDefined = 18
    End Enum

    Public Class EditorButton
        Public Sub New()
        End Sub
        Public Sub New(kind As ButtonPredefines)
            Me.Kind = kind
        End Sub
        Public Property Kind As ButtonPredefines
    End Class

    Public Class EditorButtonCollection
        Inherits Collection(Of EditorButton)
        Public Sub AddRange(items As EditorButton())
            For Each i In items
                Add(i)
            Next
        End Sub
    End Class

    Public Class ComboBoxItemCollection
        Inherits Collection(Of Object)
        Public Sub AddRange(items As Object())
            For Each i In items
                Add(i)
            Next
        End Sub
    End Class

    Public Class ImageComboBoxItem
        Public Sub New(description As String, value As Object, imageIndex As Integer)
            Me.Description = description : Me.Value = value : Me.ImageIndex = imageIndex
        End Sub
        Public Property Description As String
        Public Property Value As Object
        Public Property ImageIndex As Integer = -1
        Public Overrides Function ToString() As String
            Return Description
        End Function
    End Class

    Public Class ImageComboBoxItemCollection
        Inherits Collection(Of ImageComboBoxItem)
        Public Sub AddRange(items As ImageComboBoxItem())
            For Each i In items
                Add(i)
            Next
        End Sub
    End Class
End Namespace
