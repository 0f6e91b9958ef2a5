' Stand-in for DevExpress XtraGrid columns (GridColumn, its collection and OptionsColumn): a view's
' column list; each column names a field of the data source and says how the view shows it.

Namespace DevExpress.XtraGrid.Columns

    ''' <summary>
    ''' Most column setters, and every insert, removal or clear of the collection, call the owning
    ''' view's ColumnsChanged; InsertItem sets View first so Changed and AbsoluteIndex can reach it.
    ''' </summary>
    Public Class OptionsColumn
        Friend Col As GridColumn
        Private _ReadOnly As Boolean
        Public Property [ReadOnly] As Boolean
            Get
                Return _ReadOnly
            End Get
            Set(value As Boolean)
                _ReadOnly = value : Col.Changed()
            End Set
        End Property
    End Class

    Public Class GridColumn
        Private _FieldName As String = ""
        Private _Caption As String = ""
        Private _Visible As Boolean = True
        Private _VisibleIndex As Integer = -1
        Private _ColumnEdit As DevExpress.XtraEditors.Repository.RepositoryItem
        Friend View As DevExpress.XtraGrid.Views.Base.ColumnView
        Friend AutoCreated As Boolean
        Public Property Name As String = ""
        Public ReadOnly Property OptionsColumn As New OptionsColumn With {.Col = Me}

        Friend Sub Changed()
            If View IsNot Nothing Then View.ColumnsChanged()
        End Sub

        Public Property FieldName As String
            Get
                Return _FieldName
            End Get
            Set(value As String)
                _FieldName = If(value, "") : Changed()
            End Set
        End Property
        ''' <summary>The header text; the field name when no caption is set.</summary>
        Public Property Caption As String
            Get
                Return If(_Caption = "", _FieldName, _Caption)
            End Get
            Set(value As String)
                _Caption = If(value, "") : Changed()
            End Set
        End Property
        ''' <summary>
        ''' Visible and VisibleIndex are separate fields here, so a new column is visible with index
        ''' -1; in XtraGrid, a column is visible only when its VisibleIndex is not negative.
        ''' </summary>
        Public Property Visible As Boolean
            Get
                Return _Visible
            End Get
            Set(value As Boolean)
                _Visible = value : Changed()
            End Set
        End Property
        Public Property VisibleIndex As Integer
            Get
                Return _VisibleIndex
            End Get
            Set(value As Integer)
                _VisibleIndex = value : Changed()
            End Set
        End Property
        ''' <summary>The column's position in the view's Columns collection.</summary>
        Public ReadOnly Property AbsoluteIndex As Integer
            Get
                Return If(View Is Nothing, -1, View.Columns.IndexOf(Me))
            End Get
        End Property
        Public Property ColumnEdit As DevExpress.XtraEditors.Repository.RepositoryItem
            Get
                Return _ColumnEdit
            End Get
            Set(value As DevExpress.XtraEditors.Repository.RepositoryItem)
                _ColumnEdit = value : Changed()
            End Set
        End Property
        Friend ReadOnly Property IsReadOnly As Boolean
            Get
                Return OptionsColumn.ReadOnly
            End Get
        End Property
    End Class

    Public Class GridColumnCollection
        Inherits Collection(Of GridColumn)
        Private ReadOnly _View As DevExpress.XtraGrid.Views.Base.ColumnView
        Friend Sub New(view As DevExpress.XtraGrid.Views.Base.ColumnView)
            _View = view
        End Sub
        Public Sub AddRange(columns As GridColumn())
            For Each c In columns
                Add(c)
            Next
        End Sub
        Protected Overrides Sub InsertItem(index As Integer, item As GridColumn)
            item.View = _View
            MyBase.InsertItem(index, item)
            _View.ColumnsChanged()
        End Sub
        Protected Overrides Sub RemoveItem(index As Integer)
            Me(index).View = Nothing
            MyBase.RemoveItem(index)
            _View.ColumnsChanged()
        End Sub
        Protected Overrides Sub ClearItems()
            For Each c In Me
                c.View = Nothing
            Next
            MyBase.ClearItems()
            _View.ColumnsChanged()
        End Sub
    End Class

End Namespace
