' Stand-in for DevExpress XtraRichEdit repository items (Design.RepositoryItemRichEditFontSizeEdit/StyleEdit,
' Forms.Design.RepositoryItemBorderLineStyle/Weight, RepositoryItemFloatingObjectOutlineWeight) and
' Model.BorderInfo/BorderLineStyle: combo-box repository items of the XtraEditors stand-in bound to a RichEditControl.

Namespace DevExpress.XtraRichEdit.Design
    Public Class RepositoryItemRichEditFontSizeEdit : Inherits RepositoryItemComboBox
        Public Property Control As RichEditControl
        Public Sub New()
            For Each s In {8, 9, 10, 11, 12, 14, 16, 18, 20, 24, 28, 36, 48, 72}
                Items.Add(s)
            Next
        End Sub
    End Class
    Public Class RepositoryItemRichEditStyleEdit : Inherits RepositoryItemComboBox
        Public Property Control As RichEditControl
    End Class
End Namespace

Namespace DevExpress.XtraRichEdit.Forms.Design
    Public Class RepositoryItemBorderLineStyle : Inherits RepositoryItemComboBox
        Public Property Control As RichEditControl
    End Class
    Public Class RepositoryItemBorderLineWeight : Inherits RepositoryItemComboBox
        Public Property Control As RichEditControl
    End Class
    Public Class RepositoryItemFloatingObjectOutlineWeight : Inherits RepositoryItemComboBox
        Public Property Control As RichEditControl
    End Class
End Namespace

Namespace DevExpress.XtraRichEdit.Model
    ''' <summary>
    ''' Only six line styles are defined here, while the DevExpress enum has many more, such as
    ''' DotDash and Triple.
    ''' </summary>
    Public Enum BorderLineStyle
        None = 0
        [Single] = 1
        Thick = 2
        [Double] = 3
        Dotted = 4
        Dashed = 5
    End Enum
    Public Class BorderInfo
        Public Property Color As Color
        Public Property Frame As Boolean
        Public Property Offset As Integer
        Public Property Shadow As Boolean
        Public Property Style As BorderLineStyle
        Public Property Width As Integer
    End Class
End Namespace
