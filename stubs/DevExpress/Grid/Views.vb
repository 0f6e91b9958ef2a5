' Stand-in for DevExpress XtraGrid views (BaseView/ColumnView, GridView, CardView, LayoutView) and their
' event arguments: a GridView shows the rows in a WinForms DataGridView and raises CellValueChanged,
' FocusedRowChanged and FocusedColumnChanged; card and layout views show the focused record as
' caption/editor pairs bound to the same data (same BindingContext, so they follow the grid's row).

Namespace DevExpress.XtraGrid.Views.Base

    Public Delegate Sub CellValueChangedEventHandler(sender As Object, e As CellValueChangedEventArgs)
    Public Delegate Sub FocusedRowChangedEventHandler(sender As Object, e As FocusedRowChangedEventArgs)
    Public Delegate Sub FocusedColumnChangedEventHandler(sender As Object, e As FocusedColumnChangedEventArgs)

    Public Class CellValueChangedEventArgs
        Inherits EventArgs
        Public Sub New(rowHandle As Integer, column As GridColumn, value As Object)
            Me.RowHandle = rowHandle : Me.Column = column : Me.Value = value
        End Sub
        Public ReadOnly Property RowHandle As Integer
        Public ReadOnly Property Column As GridColumn
        Public ReadOnly Property Value As Object
    End Class

    Public Class FocusedRowChangedEventArgs
        Inherits EventArgs
        Public Sub New(prevFocusedRowHandle As Integer, focusedRowHandle As Integer)
            Me.PrevFocusedRowHandle = prevFocusedRowHandle : Me.FocusedRowHandle = focusedRowHandle
        End Sub
        Public ReadOnly Property PrevFocusedRowHandle As Integer
        Public ReadOnly Property FocusedRowHandle As Integer
    End Class

    Public Class FocusedColumnChangedEventArgs
        Inherits EventArgs
        Public Sub New(prevFocusedColumn As GridColumn, focusedColumn As GridColumn)
            Me.PrevFocusedColumn = prevFocusedColumn : Me.FocusedColumn = focusedColumn
        End Sub
        Public ReadOnly Property PrevFocusedColumn As GridColumn
        Public ReadOnly Property FocusedColumn As GridColumn
    End Class

    Public Enum ShowButtonModeEnum
        [Default]
        ShowAlways
        ShowForFocusedRow
        ShowForFocusedCell
        ShowOnlyInEditor
    End Enum

    Public MustInherit Class BaseView
        Inherits Component
        Implements ISupportInitialize
        Private _Caption As String = ""
        Protected InitCount As Integer
        Public Property GridControl As GridControl
        Public Property Name As String = ""
        Public Property ViewCaption As String
            Get
                Return _Caption
            End Get
            Set(value As String)
                _Caption = If(value, "") : CaptionChanged()
            End Set
        End Property
        Protected Overridable Sub CaptionChanged()
        End Sub
        ''' <summary>The control that shows this view inside the grid.</summary>
        Friend MustOverride Function DisplayControl() As Control
        ''' <summary>Shows the rows of source/member (member may be a relation path).</summary>
        Friend MustOverride Sub Bind(source As Object, member As String)
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
            InitCount += 1
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
            InitCount = Math.Max(0, InitCount - 1)
            If InitCount = 0 Then ColumnsChanged()
        End Sub
        Friend Overridable Sub ColumnsChanged()
        End Sub
    End Class

    Public MustInherit Class ColumnView
        Inherits BaseView
        Protected Source As Object
        Protected Member As String = ""
        Public ReadOnly Property Columns As GridColumnCollection
        Public Event CellValueChanged As CellValueChangedEventHandler
        Public Event FocusedRowChanged As FocusedRowChangedEventHandler
        Public Event FocusedColumnChanged As FocusedColumnChangedEventHandler

        Protected Sub New()
            Columns = New GridColumnCollection(Me)
        End Sub

        Protected Sub OnCellValueChanged(rowHandle As Integer, column As GridColumn, value As Object)
            RaiseEvent CellValueChanged(Me, New CellValueChangedEventArgs(rowHandle, column, value))
        End Sub
        Protected Sub OnFocusedRowChanged(prev As Integer, cur As Integer)
            RaiseEvent FocusedRowChanged(Me, New FocusedRowChangedEventArgs(prev, cur))
        End Sub
        Protected Sub OnFocusedColumnChanged(prev As GridColumn, cur As GridColumn)
            RaiseEvent FocusedColumnChanged(Me, New FocusedColumnChangedEventArgs(prev, cur))
        End Sub

        Protected ReadOnly Property Bound As Boolean
            Get
                Return Source IsNot Nothing AndAlso InitCount = 0 AndAlso (GridControl Is Nothing OrElse Not GridControl.Initializing)
            End Get
        End Property

        ''' <summary>Set when the columns changed since the view last laid them out.</summary>
        Protected ColumnsDirty As Boolean = True
        Friend Overrides Sub ColumnsChanged()
            ColumnsDirty = True
            If Bound AndAlso Not _Populating Then Bind(Source, Member)
        End Sub

        Private _Populating As Boolean
        ''' <summary>Creates a column per field when the view has none (or only columns it made itself).</summary>
        Protected Sub PopulateColumns()
            If Columns.Any(Function(c) Not c.AutoCreated) Then Return
            Dim names = GridControl.FieldsOf(Source, Member)
            If Columns.Select(Function(c) c.FieldName).SequenceEqual(names.Select(Function(f) f.Key)) Then Return
            _Populating = True
            Try
                Columns.Clear()
                For Each f In names
                    Columns.Add(New GridColumn With {.FieldName = f.Key, .Name = "col" & f.Key, .AutoCreated = True})
                Next
            Finally
                _Populating = False
            End Try
        End Sub

        ''' <summary>Visible columns in display order.</summary>
        Friend Function ShownColumns() As List(Of GridColumn)
            Return Columns.Where(Function(c) c.Visible).OrderBy(Function(c) If(c.VisibleIndex < 0, Integer.MaxValue, c.VisibleIndex)).ThenBy(Function(c) c.AbsoluteIndex).ToList()
        End Function

        ''' <summary>The rows as the view sees them (the BindingContext's list when there is one).</summary>
        Friend Function DataList() As IList
            Dim cm = Manager()
            If cm IsNot Nothing Then Return cm.List
            Try
                Return If(Source Is Nothing, New ArrayList, ListBindingHelper.GetList(Source, Member))
            Catch
                Return New ArrayList
            End Try
        End Function

        Friend Function GetRow(rowHandle As Integer) As Object
            Dim l = DataList()
            Return If(l Is Nothing OrElse rowHandle < 0 OrElse rowHandle >= l.Count, Nothing, l(rowHandle))
        End Function

        Friend ReadOnly Property RowCount As Integer
            Get
                Dim l = DataList()
                Return If(l Is Nothing, 0, l.Count)
            End Get
        End Property

        Public Function GetRowCellValue(rowHandle As Integer, fieldName As String) As Object
            Dim l = DataList()
            If l Is Nothing OrElse rowHandle < 0 OrElse rowHandle >= l.Count OrElse fieldName = "" Then Return Nothing
            Dim item = l(rowHandle)
            If TypeOf item Is DataRowView Then
                Dim drv = DirectCast(item, DataRowView)
                Return If(drv.Row.Table.Columns.Contains(fieldName), drv(fieldName), Nothing)
            End If
            Dim pd = ListBindingHelper.GetListItemProperties(l).Find(fieldName, True)
            Return If(pd Is Nothing, Nothing, pd.GetValue(item))
        End Function
        Public Function GetRowCellValue(rowHandle As Integer, column As GridColumn) As Object
            Return If(column Is Nothing, Nothing, GetRowCellValue(rowHandle, column.FieldName))
        End Function
        Friend Function GetRowCellText(rowHandle As Integer, column As GridColumn) As String
            Dim v = GetRowCellValue(rowHandle, column)
            Return If(v Is Nothing OrElse TypeOf v Is DBNull, "", If(TypeOf v Is Byte(), "<binary>", Convert.ToString(v)))
        End Function

        Protected Function Manager() As CurrencyManager
            Try
                Dim ctx = If(GridControl Is Nothing, Nothing, GridControl.BindingContext)
                If ctx IsNot Nothing AndAlso Source IsNot Nothing Then Return TryCast(ctx(Source, Member), CurrencyManager)
            Catch
            End Try
            Return Nothing
        End Function

        ''' <summary>Index of the focused row in the view's row list.</summary>
        Public Overridable Property FocusedRowHandle As Integer
            Get
                ' Handles in this stub are plain positions in the bound list; DevExpress gives
                ' group rows negative handles, which never occur here because nothing is grouped.
                Dim cm = Manager()
                If cm IsNot Nothing Then Return cm.Position
                Return If(RowCount > 0, 0, Integer.MinValue)
            End Get
            Set(value As Integer)
                Dim cm = Manager()
                If cm IsNot Nothing AndAlso value >= 0 AndAlso value < cm.Count Then cm.Position = value
            End Set
        End Property
        Friend Overridable ReadOnly Property FocusedColumn As GridColumn
            Get
                Return ShownColumns().FirstOrDefault()
            End Get
        End Property
        Public Function GetFocusedValue() As Object
            Return GetRowCellValue(FocusedRowHandle, FocusedColumn)
        End Function
    End Class

    ''' <summary>Shows the focused record as caption/editor pairs (used by card and layout views).</summary>
    Public MustInherit Class CardViewBase
        Inherits ColumnView
        Private _Panel As Panel
        Private _Table As TableLayoutPanel
        Protected CardWidthValue As Integer = 400
        Private _Posting As Boolean

        Friend Overrides Function DisplayControl() As Control
            If _Panel Is Nothing Then
                _Panel = New Panel With {.Dock = DockStyle.Fill, .AutoScroll = True}
                _Table = New TableLayoutPanel With {.ColumnCount = 2, .AutoSize = True, .Location = New Point(6, 6), .CellBorderStyle = TableLayoutPanelCellBorderStyle.Single}
                _Panel.Controls.Add(_Table)
                ' Mono activates a binding only when its control finds a BindingContext; when the card
                ' was bound before it was placed (or shown), bind it again once it is.
                Dim recheck As EventHandler = Sub(s, e)
                                                  If Source IsNot Nothing AndAlso _Panel.BindingContext IsNot Nothing AndAlso
                                                     _Table.Controls.Cast(Of Control).Any(Function(c) c.DataBindings.Count > 0 AndAlso c.DataBindings(0).BindingManagerBase Is Nothing) Then Bind(Source, Member)
                                              End Sub
                AddHandler _Panel.ParentChanged, recheck
                AddHandler _Panel.BindingContextChanged, recheck
                AddHandler _Panel.VisibleChanged, recheck
                AddHandler _Panel.HandleCreated, recheck
            End If
            Return _Panel
        End Function

        Friend Overrides Sub Bind(source As Object, member As String)
            Me.Source = source : Me.Member = If(member, "")
            DisplayControl()
            If Not Bound Then Return
            PopulateColumns()
            _Table.SuspendLayout()
            For Each c As Control In _Table.Controls.Cast(Of Control).ToList()
                c.DataBindings.Clear() : c.Dispose()
            Next
            _Table.RowCount = 0
            Dim row = 0
            For Each col In ShownColumns()
                Dim lbl As New Label With {.Text = col.Caption & ":", .AutoSize = True, .Anchor = AnchorStyles.Left}
                Dim ed As Control
                Dim combo = TryCast(col.ColumnEdit, DevExpress.XtraEditors.Repository.RepositoryItemComboBox)
                If combo IsNot Nothing Then
                    Dim cb As New ComboBox With {.DropDownStyle = ComboBoxStyle.DropDown, .Enabled = Not col.IsReadOnly}
                    AddHandler cb.DropDown, Sub()
                                                cb.Items.Clear()
                                                For Each o In combo.Items
                                                    cb.Items.Add(o)
                                                Next
                                            End Sub
                    ed = cb
                Else
                    ed = New TextBox With {.ReadOnly = col.IsReadOnly}
                End If
                ed.Width = Math.Max(80, CardWidthValue - 140)
                _Table.RowCount = row + 1
                _Table.Controls.Add(lbl, 0, row)
                _Table.Controls.Add(ed, 1, row)
                row += 1
                Dim b = ed.DataBindings.Add("Text", source, If(Me.Member = "", col.FieldName, Me.Member & "." & col.FieldName), True, If(col.IsReadOnly, DataSourceUpdateMode.Never, DataSourceUpdateMode.OnValidation), "")
                Dim c0 = col
                AddHandler b.BindingComplete, Sub(s, e)
                                                  If e.BindingCompleteContext = BindingCompleteContext.DataSourceUpdate AndAlso e.BindingCompleteState = BindingCompleteState.Success AndAlso Not _Posting Then
                                                      ' The edited value is posted to the row at once (so a later Update sees it).
                                                      _Posting = True
                                                      Try
                                                          Manager()?.EndCurrentEdit()
                                                      Finally
                                                          _Posting = False
                                                      End Try
                                                      OnCellValueChanged(FocusedRowHandle, c0, GetRowCellValue(FocusedRowHandle, c0))
                                                  End If
                                              End Sub
            Next
            _Table.ResumeLayout()
        End Sub
    End Class

End Namespace

Namespace DevExpress.XtraGrid.Views.Grid

    Public Class GridOptionsCustomization
        Friend View As GridView
        Private _AllowRowSizing As Boolean
        Public Property AllowRowSizing As Boolean
            Get
                Return _AllowRowSizing
            End Get
            Set(value As Boolean)
                _AllowRowSizing = value : View.ApplyOptions()
            End Set
        End Property
    End Class
    Public Class GridOptionsFilter
        ''' <summary>
        ''' DevExpress uses this value to choose the filter editor's view; this stub has no filter
        ''' editor and never reads it.
        ''' </summary>
        Public Property DefaultFilterEditorView As DevExpress.XtraEditors.FilterEditorViewMode
    End Class
    Public Class GridOptionsLayout
        ''' <summary>
        ''' Both values are only stored: DevExpress applies them when it saves and restores a view's
        ''' layout, and this stub offers neither.
        ''' </summary>
        Public Property StoreAllOptions As Boolean
        Public Property StoreAppearance As Boolean
    End Class
    Public Class GridOptionsMenu
        ''' <summary>
        ''' Both values are only stored; DevExpress uses them to add summary items to its menus, and
        ''' this stub shows no such menus.
        ''' </summary>
        Public Property ShowAddNewSummaryItem As DevExpress.Utils.DefaultBoolean
        Public Property ShowGroupSummaryEditorItem As Boolean
    End Class
    Public Class GridOptionsView
        Friend View As GridView
        Private _ShowViewCaption As Boolean
        ''' <summary>
        ''' ShowAutoFilterRow, ShowChildrenInGroupPanel and ShowGroupedColumns are only stored and
        ''' nothing in this stub reads them, so no auto filter row or group panel appears and
        ''' nothing is grouped, unlike DevExpress, which draws these.
        ''' </summary>
        Public Property ShowAutoFilterRow As Boolean
        Public Property ShowChildrenInGroupPanel As Boolean
        Public Property ShowGroupedColumns As Boolean
        ''' <summary>Shows ViewCaption above the rows (and in the HTML export).</summary>
        Public Property ShowViewCaption As Boolean
            Get
                Return _ShowViewCaption
            End Get
            Set(value As Boolean)
                _ShowViewCaption = value : View.ApplyOptions()
            End Set
        End Property
    End Class

    Public Class GridView
        Inherits DevExpress.XtraGrid.Views.Base.ColumnView
        Private _Host As Panel
        Private _Caption As Label
        Private WithEvents Dgv As DataGridView
        Private _PrevRow As Integer = Integer.MinValue
        Private _PrevCol As GridColumn
        Private ReadOnly _DgvCols As New Dictionary(Of DataGridViewColumn, GridColumn)
        Public ReadOnly Property OptionsCustomization As New GridOptionsCustomization With {.View = Me}
        Public ReadOnly Property OptionsFilter As New GridOptionsFilter
        Public ReadOnly Property OptionsLayout As New GridOptionsLayout
        Public ReadOnly Property OptionsMenu As New GridOptionsMenu
        Public ReadOnly Property OptionsView As New GridOptionsView With {.View = Me}
        ''' <summary>
        ''' SynchronizeClones is only stored; DevExpress uses it to keep a detail pattern view and
        ''' its clones in step, while here each relation is shown by the single view object itself
        ''' and no clones are made.
        ''' </summary>
        Public Property SynchronizeClones As Boolean = True

        Public Sub New()
        End Sub
        Public Sub New(ownerGrid As GridControl)
            GridControl = ownerGrid
        End Sub

        Friend Overrides Function DisplayControl() As Control
            If _Host Is Nothing Then
                _Host = New Panel With {.Dock = DockStyle.Fill}
                Dgv = New DataGridView With {.Dock = DockStyle.Fill, .AutoGenerateColumns = False, .AllowUserToAddRows = False,
                    .AllowUserToDeleteRows = False, .BackgroundColor = SystemColors.Window}
                _Caption = New Label With {.Dock = DockStyle.Top, .TextAlign = ContentAlignment.MiddleCenter, .Height = 20, .Font = New Font(SystemFonts.DefaultFont, FontStyle.Bold)}
                _Host.Controls.Add(Dgv)
                _Host.Controls.Add(_Caption)
                ApplyOptions()
            End If
            Return _Host
        End Function

        Protected Overrides Sub CaptionChanged()
            ApplyOptions()
        End Sub
        Friend Sub ApplyOptions()
            If _Host Is Nothing Then Return
            _Caption.Text = ViewCaption
            _Caption.Visible = OptionsView.ShowViewCaption AndAlso ViewCaption <> ""
            Dgv.AllowUserToResizeRows = OptionsCustomization.AllowRowSizing
        End Sub

        Friend Overrides Sub Bind(source As Object, member As String)
            Me.Source = source : Me.Member = If(member, "")
            DisplayControl()
            If Not Bound Then Return
            PopulateColumns()
            Dgv.DataSource = Nothing
            If ColumnsDirty OrElse Dgv.Columns.Count = 0 Then BuildColumns()
            Dgv.DataMember = Me.Member
            Dgv.DataSource = source
        End Sub

        Private Sub BuildColumns()
            ColumnsDirty = False
            Dim types = GridControl.FieldsOf(Source, Member).ToDictionary(Function(f) f.Key, Function(f) f.Value, StringComparer.OrdinalIgnoreCase)
            Dgv.Columns.Clear() : _DgvCols.Clear()
            Dim order = ShownColumns()
            For Each col In Columns
                Dim t As Type = Nothing
                types.TryGetValue(col.FieldName, t)
                Dim dc As DataGridViewColumn = If(t Is GetType(Boolean), New DataGridViewCheckBoxColumn, New DataGridViewTextBoxColumn)
                dc.DataPropertyName = col.FieldName : dc.HeaderText = col.Caption : dc.Name = If(col.Name <> "", col.Name, col.FieldName)
                dc.Visible = col.Visible : dc.ReadOnly = col.IsReadOnly
                _DgvCols(dc) = col
                Dgv.Columns.Add(dc)
            Next
            For Each dc As DataGridViewColumn In Dgv.Columns
                Dim i = order.IndexOf(_DgvCols(dc))
                If i >= 0 Then dc.DisplayIndex = i
            Next
        End Sub

        Private Function ColumnOf(index As Integer) As GridColumn
            If Dgv Is Nothing OrElse index < 0 OrElse index >= Dgv.Columns.Count Then Return Nothing
            Dim c As GridColumn = Nothing
            _DgvCols.TryGetValue(Dgv.Columns(index), c)
            Return c
        End Function

        Public Overrides Property FocusedRowHandle As Integer
            Get
                If Dgv IsNot Nothing AndAlso Dgv.CurrentCell IsNot Nothing Then Return Dgv.CurrentCell.RowIndex
                Return MyBase.FocusedRowHandle
            End Get
            Set(value As Integer)
                If Dgv IsNot Nothing AndAlso value >= 0 AndAlso value < Dgv.Rows.Count Then
                    Dim c = If(Dgv.CurrentCell Is Nothing, Dgv.Columns.Cast(Of DataGridViewColumn).FirstOrDefault(Function(x) x.Visible)?.Index, Dgv.CurrentCell.ColumnIndex)
                    If c.HasValue Then Dgv.CurrentCell = Dgv(c.Value, value)
                Else
                    MyBase.FocusedRowHandle = value
                End If
            End Set
        End Property
        Friend Overrides ReadOnly Property FocusedColumn As GridColumn
            Get
                If Dgv IsNot Nothing AndAlso Dgv.CurrentCell IsNot Nothing Then Return ColumnOf(Dgv.CurrentCell.ColumnIndex)
                Return MyBase.FocusedColumn
            End Get
        End Property

        Private Sub Dgv_CellValueChanged(sender As Object, e As DataGridViewCellEventArgs) Handles Dgv.CellValueChanged
            If e.RowIndex < 0 OrElse e.ColumnIndex < 0 Then Return
            OnCellValueChanged(e.RowIndex, ColumnOf(e.ColumnIndex), Dgv(e.ColumnIndex, e.RowIndex).Value)
        End Sub
        Private Sub Dgv_CurrentCellChanged(sender As Object, e As EventArgs) Handles Dgv.CurrentCellChanged
            If Dgv.CurrentCell Is Nothing Then Return
            Dim r = Dgv.CurrentCell.RowIndex, c = ColumnOf(Dgv.CurrentCell.ColumnIndex)
            Dim pr = _PrevRow, pc = _PrevCol
            _PrevRow = r : _PrevCol = c
            If r <> pr Then OnFocusedRowChanged(pr, r)
            If c IsNot pc Then OnFocusedColumnChanged(pc, c)
        End Sub
        Private Sub Dgv_DataError(sender As Object, e As DataGridViewDataErrorEventArgs) Handles Dgv.DataError
            e.ThrowException = False
        End Sub
        ' Mono's cells draw "&" as a mnemonic prefix; such texts are drawn here as they are.
        Private Sub Dgv_CellPainting(sender As Object, e As DataGridViewCellPaintingEventArgs) Handles Dgv.CellPainting
            Dim s = TryCast(e.FormattedValue, String)
            If e.RowIndex < 0 OrElse s Is Nothing OrElse Not s.Contains("&") Then Return
            e.Paint(e.CellBounds, DataGridViewPaintParts.All And Not DataGridViewPaintParts.ContentForeground)
            Dim sel = (e.State And DataGridViewElementStates.Selected) <> 0
            TextRenderer.DrawText(e.Graphics, s, e.CellStyle.Font, Rectangle.Inflate(e.CellBounds, -2, 0), If(sel, e.CellStyle.SelectionForeColor, e.CellStyle.ForeColor),
                                  TextFormatFlags.NoPrefix Or TextFormatFlags.VerticalCenter Or TextFormatFlags.EndEllipsis)
            e.Handled = True
        End Sub
        Private Sub Dgv_CellFormatting(sender As Object, e As DataGridViewCellFormattingEventArgs) Handles Dgv.CellFormatting
            If TypeOf e.Value Is Byte() Then e.Value = "<binary>" : e.FormattingApplied = True
        End Sub
    End Class

End Namespace

Namespace DevExpress.XtraGrid.Views.Card

    ''' <summary>
    ''' This stub shows only the focused record, as one card of caption/editor rows; DevExpress
    ''' CardView lays out several records as cards. Of this class's own settings, only CardWidth is
    ''' read here, and it sets the editor width; the others are stored and never used.
    ''' </summary>
    Public Class CardView
        Inherits DevExpress.XtraGrid.Views.Base.CardViewBase
        Public Property BorderStyle As DevExpress.XtraEditors.Controls.BorderStyles
        Public Property CardWidth As Integer
            Get
                Return CardWidthValue
            End Get
            Set(value As Integer)
                CardWidthValue = value : ColumnsChanged()
            End Set
        End Property
        Public Property DetailTabHeaderLocation As DevExpress.XtraTab.TabHeaderLocation
        Public Property FocusedCardTopFieldIndex As Integer
        Public Property MaximumCardColumns As Integer = -1
        Public Property MaximumCardRows As Integer = -1
        Public Property PaintStyleName As String = ""
        Public Property ShowButtonMode As DevExpress.XtraGrid.Views.Base.ShowButtonModeEnum
    End Class

End Namespace

Namespace DevExpress.XtraGrid.Views.Layout

    Public Class LayoutViewCard
        Inherits Component
        Implements ISupportInitialize
        Public Property Name As String = ""
        Public Property ExpandButtonLocation As DevExpress.Utils.GroupElementLocation
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    ''' <summary>
    ''' TemplateCard is only stored: fields are listed in a two-column caption/editor table, not
    ''' arranged by the template card as they are in DevExpress LayoutView.
    ''' </summary>
    Public Class LayoutView
        Inherits DevExpress.XtraGrid.Views.Base.CardViewBase
        Public Property TemplateCard As LayoutViewCard
    End Class

End Namespace
