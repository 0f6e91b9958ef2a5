' Stand-in for DevExpress XtraTab (XtraTabControl, XtraTabPage, TabHeaderLocation) on WinForms TabControl/TabPage.

Namespace DevExpress.XtraTab
    ''' <summary>
    ''' Maps XtraTab onto WinForms tabs: HeaderLocation casts to the like-numbered TabAlignment, and
    ''' a SelectedTabPage not yet in TabPages is held until it is added.
    ''' </summary>
    Public Enum TabHeaderLocation
        Top = 0
        Bottom = 1
        Left = 2
        Right = 3
    End Enum

    Public Class XtraTabPage
        Inherits TabPage
    End Class

    ''' <summary>Tab control; TabPages holds XtraTabPages. A page selected before it is added is selected
    ''' once it arrives (as the designers do).</summary>
    Public Class XtraTabControl
        Inherits TabControl
        Implements ISupportInitialize
        Private _pending As TabPage
        Public ReadOnly Property LookAndFeel As New UserLookAndFeel
        Public Property HeaderLocation As TabHeaderLocation
            Get
                Return CType(CInt(Alignment), TabHeaderLocation)
            End Get
            Set(value As TabHeaderLocation)
                Alignment = CType(CInt(value), TabAlignment)
            End Set
        End Property
        Public Property SelectedTabPage As XtraTabPage
            Get
                Return TryCast(SelectedTab, XtraTabPage)
            End Get
            Set(value As XtraTabPage)
                If value IsNot Nothing AndAlso Not TabPages.Contains(value) Then _pending = value : Return
                SelectedTab = value
            End Set
        End Property
        Public Property SelectedTabPageIndex As Integer
            Get
                Return SelectedIndex
            End Get
            Set(value As Integer)
                SelectedIndex = value
            End Set
        End Property
        Protected Overrides Sub OnControlAdded(e As ControlEventArgs)
            MyBase.OnControlAdded(e)
            If e.Control Is _pending Then _pending = Nothing : SelectedTab = CType(e.Control, TabPage)
        End Sub
        Public Shadows Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Shadows Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class
End Namespace
