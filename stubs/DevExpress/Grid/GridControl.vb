' Stand-in for DevExpress XtraGrid GridControl (with its level tree and split container): shows its
' DataSource (DataTable, DataView, BindingSource, a DataSet table with relations) through its MainView
' on plain WinForms controls; child relations of the shown table appear as detail tabs below the rows.
' ExportToHtml writes an HTML table of the shown rows; ShowRibbonPrintPreview previews them as printed
' pages (see PagePreview.vb).

Namespace DevExpress.XtraGrid

    Public Class GridLevelNode
        Public Property RelationName As String
        Public Property LevelTemplate As BaseView
    End Class

    Public Class GridLevelNodeCollection
        Inherits System.Collections.ObjectModel.Collection(Of GridLevelNode)
        Private ReadOnly _Grid As GridControl
        Friend Sub New(grid As GridControl)
            _Grid = grid
        End Sub
        ''' <summary>Uses <paramref name="template"/> for the detail rows of the relation named <paramref name="relationName"/>.</summary>
        Public Overloads Function Add(relationName As String, template As BaseView) As GridLevelNode
            Dim n As New GridLevelNode With {.RelationName = relationName, .LevelTemplate = template}
            Add(n)
            If template.GridControl Is Nothing Then template.GridControl = _Grid
            _Grid.Rebuild()
            Return n
        End Function
    End Class

    Public Class GridLevelTree
        Public ReadOnly Property Nodes As GridLevelNodeCollection
        Friend Sub New(grid As GridControl)
            Nodes = New GridLevelNodeCollection(grid)
        End Sub
    End Class

    ''' <summary>Holds a grid filling its client area (made by GridControl.CreateSplitContainer).</summary>
    Public Class GridSplitContainer
        Inherits Panel
    End Class

    Public Class GridControl
        Inherits Control
        Implements ISupportInitialize
        Private _Init As Integer
        Private _Building As Boolean
        Private _DataSource As Object
        Private _MainView As BaseView
        Private _DefaultView As BaseView
        Private ReadOnly _Containers As New List(Of Control)
        Private ReadOnly _UsedViews As New List(Of BaseView)
        Private ReadOnly _AutoViews As New Dictionary(Of String, GridView)
        Private ReadOnly _Links As New List(Of KeyValuePair(Of GridView, FocusedRowChangedEventHandler))
        Public ReadOnly Property ViewCollection As New List(Of BaseView)
        Public ReadOnly Property LevelTree As GridLevelTree
        Public ReadOnly Property RepositoryItems As New DevExpress.XtraEditors.Repository.RepositoryItemCollection
        Public ReadOnly Property LookAndFeel As New DevExpress.LookAndFeel.UserLookAndFeel
        ''' <summary>
        ''' UseEmbeddedNavigator is only stored and nothing in this stub reads it, so no navigator
        ''' bar appears; DevExpress shows a record navigator at the bottom of the grid when it is
        ''' True.
        ''' </summary>
        Public Property UseEmbeddedNavigator As Boolean

        Public Sub New()
            LevelTree = New GridLevelTree(Me)
            _DefaultView = New GridView(Me)
            ViewCollection.Add(_DefaultView)
            _MainView = _DefaultView
            Size = New Size(400, 200)
        End Sub

        Friend ReadOnly Property Initializing As Boolean
            Get
                Return _Init > 0
            End Get
        End Property

        Public Property DataSource As Object
            Get
                Return _DataSource
            End Get
            Set(value As Object)
                _DataSource = value
                Rebuild()
            End Set
        End Property

        Public Property MainView As BaseView
            Get
                Return _MainView
            End Get
            Set(value As BaseView)
                If _MainView Is _DefaultView AndAlso value IsNot _DefaultView Then ViewCollection.Remove(_DefaultView)
                _MainView = value
                If value IsNot Nothing AndAlso value.GridControl Is Nothing Then value.GridControl = Me
                Rebuild()
            End Set
        End Property

        ''' <summary>Shows the current contents (and columns) of the DataSource again.</summary>
        Public Sub RefreshDataSource()
            Rebuild()
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
            _Init += 1
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
            _Init = Math.Max(0, _Init - 1)
            If _Init = 0 Then Rebuild()
        End Sub

        Friend Sub Rebuild()
            If _Init > 0 OrElse _Building Then Return
            _Building = True
            SuspendLayout()
            Try
                For Each v In _UsedViews
                    v.DisplayControl().Parent = Nothing
                Next
                _UsedViews.Clear()
                For Each l In _Links
                    RemoveHandler l.Key.FocusedRowChanged, l.Value
                Next
                _Links.Clear()
                Controls.Clear()
                For Each c In _Containers
                    c.Dispose()
                Next
                _Containers.Clear()
                If _MainView IsNot Nothing Then
                    Dim c = BuildLevel(_MainView, _DataSource, "", 0)
                    c.Dock = DockStyle.Fill
                    Controls.Add(c)
                End If
            Finally
                ResumeLayout()
                _Building = False
            End Try
        End Sub

        Private Function BuildLevel(view As BaseView, source As Object, member As String, depth As Integer) As Control
            If view.GridControl Is Nothing Then view.GridControl = Me
            view.Bind(source, member)
            _UsedViews.Add(view)
            Dim ctl = view.DisplayControl()
            ctl.Dock = DockStyle.Fill
            Dim t = TableOf(source, member)
            Dim gv = TryCast(view, GridView)
            If depth >= 4 OrElse t Is Nothing OrElse t.ChildRelations.Count = 0 OrElse gv Is Nothing Then Return ctl
            ' Detail levels appear here as tabs under the whole master level, and they follow the
            ' focused master row; DevExpress instead shows detail views inside each expanded
            ' master row.
            Dim host As New Panel With {.Dock = DockStyle.Fill}
            Dim tabs As New TabControl With {.Dock = DockStyle.Bottom, .Height = 120}
            AddHandler host.Resize, Sub() tabs.Height = Math.Max(60, host.Height * 2 \ 5)
            _Containers.Add(host)
            For Each rel As DataRelation In t.ChildRelations
                ' A detail level shows the child rows of the focused master row and follows that focus.
                Dim dv = DetailView(rel.RelationName), r = rel
                Dim page As New TabPage(If(dv.ViewCaption <> "", dv.ViewCaption, rel.RelationName))
                page.Controls.Add(BuildLevel(dv, ChildRows(gv, r), "", depth + 1))
                tabs.TabPages.Add(page)
                Dim h As FocusedRowChangedEventHandler = Sub(s, e) dv.Bind(ChildRows(gv, r), "")
                AddHandler gv.FocusedRowChanged, h
                _Links.Add(New KeyValuePair(Of GridView, FocusedRowChangedEventHandler)(gv, h))
            Next
            host.Controls.Add(ctl)
            host.Controls.Add(New Splitter With {.Dock = DockStyle.Bottom})
            host.Controls.Add(tabs)
            Return host
        End Function

        Private Shared Function ChildRows(parent As ColumnView, rel As DataRelation) As DataView
            Dim drv = TryCast(parent.GetRow(parent.FocusedRowHandle), DataRowView)
            If drv IsNot Nothing AndAlso drv.Row.Table Is rel.ParentTable Then Return drv.CreateChildView(rel)
            Return New DataView(rel.ChildTable) With {.RowFilter = "1 = 0"}
        End Function

        ''' <summary>The level view registered for the relation, else one made for it.</summary>
        Private Function DetailView(relationName As String) As BaseView
            Dim n = LevelTree.Nodes.FirstOrDefault(Function(x) x.RelationName = relationName AndAlso x.LevelTemplate IsNot Nothing)
            If n IsNot Nothing Then Return n.LevelTemplate
            If Not _AutoViews.ContainsKey(relationName) Then _AutoViews(relationName) = New GridView(Me) With {.Name = relationName}
            Return _AutoViews(relationName)
        End Function

        ''' <summary>The DataTable behind source/member (member: table name for a DataSet, then relation names).</summary>
        Friend Shared Function TableOf(source As Object, member As String) As DataTable
            Dim parts = If(member, "").Split("."c).Where(Function(p) p <> "").ToList()
            Dim t As DataTable = Nothing
            If TypeOf source Is DataTable Then
                t = DirectCast(source, DataTable)
            ElseIf TypeOf source Is DataView Then
                t = DirectCast(source, DataView).Table
            ElseIf TypeOf source Is DataSet AndAlso parts.Count > 0 Then
                t = DirectCast(source, DataSet).Tables(parts(0)) : parts.RemoveAt(0)
            ElseIf TypeOf source Is BindingSource Then
                Dim dv = TryCast(DirectCast(source, BindingSource).List, DataView)
                If dv IsNot Nothing Then t = dv.Table
            End If
            For Each p In parts
                If t Is Nothing OrElse Not t.ChildRelations.Contains(p) Then Return Nothing
                t = t.ChildRelations(p).ChildTable
            Next
            Return t
        End Function

        ''' <summary>Field names and types of the rows of source/member.</summary>
        Friend Shared Function FieldsOf(source As Object, member As String) As List(Of KeyValuePair(Of String, Type))
            Dim r As New List(Of KeyValuePair(Of String, Type))
            If source Is Nothing Then Return r
            Dim t = TableOf(source, member)
            If t IsNot Nothing Then
                For Each c As DataColumn In t.Columns
                    r.Add(New KeyValuePair(Of String, Type)(c.ColumnName, c.DataType))
                Next
                Return r
            End If
            Try
                For Each pd As PropertyDescriptor In ListBindingHelper.GetListItemProperties(source, member, Nothing)
                    If Not GetType(IList).IsAssignableFrom(pd.PropertyType) Then r.Add(New KeyValuePair(Of String, Type)(pd.Name, pd.PropertyType))
                Next
            Catch
            End Try
            Return r
        End Function

        ''' <summary>Captions and cell texts of the main view's shown rows (cards: caption/value lines).</summary>
        Private Function ShownTable(ByRef header As String(), ByRef caption As String) As List(Of String())
            Dim v = TryCast(_MainView, ColumnView)
            Dim rows As New List(Of String())
            header = New String() {} : caption = ""
            If v Is Nothing Then Return rows
            Dim cols = v.ShownColumns()
            Dim gv = TryCast(v, GridView)
            If gv IsNot Nothing AndAlso gv.OptionsView.ShowViewCaption Then caption = gv.ViewCaption
            Dim n = v.RowCount
            If gv IsNot Nothing Then
                header = cols.Select(Function(c) c.Caption).ToArray()
                For i = 0 To n - 1
                    Dim k = i
                    rows.Add(cols.Select(Function(c) v.GetRowCellText(k, c)).ToArray())
                Next
            Else
                For i = 0 To n - 1
                    If i > 0 Then rows.Add(New String() {"", ""})
                    For Each c In cols
                        rows.Add(New String() {c.Caption, v.GetRowCellText(i, c)})
                    Next
                Next
            End If
            Return rows
        End Function

        ''' <summary>Writes the shown rows as an HTML table (UTF-8) to the stream and leaves it open.</summary>
        Public Sub ExportToHtml(stream As Stream)
            ' This stub writes only captions and cell texts as a plain bordered table, without the
            ' view's colors or fonts; DevExpress exports through its printing system and keeps the
            ' view's appearance.
            Dim header As String() = Nothing, caption As String = Nothing
            Dim rows = ShownTable(header, caption)
            Dim enc = Function(s As String) System.Net.WebUtility.HtmlEncode(s)
            Dim sb As New System.Text.StringBuilder
            sb.AppendLine("<html><head><meta charset=""utf-8""></head><body>")
            sb.AppendLine("<table border=""1"" cellspacing=""0"" cellpadding=""2"">")
            If caption <> "" Then sb.AppendLine("<caption>" & enc(caption) & "</caption>")
            If header.Length > 0 Then sb.AppendLine("<tr>" & String.Concat(header.Select(Function(h) "<th>" & enc(h) & "</th>")) & "</tr>")
            For Each r In rows
                sb.AppendLine("<tr>" & String.Concat(r.Select(Function(c) "<td>" & enc(c) & "</td>")) & "</tr>")
            Next
            sb.AppendLine("</table></body></html>")
            Dim bytes = New System.Text.UTF8Encoding(False).GetBytes(sb.ToString())
            stream.Write(bytes, 0, bytes.Length)
        End Sub

        ''' <summary>Draws the shown rows from row nextRow on as a table page; True while rows remain.</summary>
        Private Shared Function DrawPage(g As Graphics, m As Rectangle, header As String(), caption As String, rows As List(Of String()), ByRef nextRow As Integer) As Boolean
            Dim ncol = Math.Max(1, If(header.Length > 0, header.Length, If(rows.Count > 0, rows(0).Length, 1)))
            Using f As New Font("Arial", 8), bf As New Font("Arial", 8, FontStyle.Bold), fmt As New StringFormat With {.Trimming = StringTrimming.EllipsisCharacter, .FormatFlags = StringFormatFlags.NoWrap}
                Dim lh = CInt(f.GetHeight(g)) + 4, w = CSng(m.Width / ncol), y = m.Top
                If caption <> "" AndAlso nextRow = 0 Then g.DrawString(caption, bf, Brushes.Black, m.Left, y) : y += lh
                Dim first = True
                Do
                    Dim cells = If(first AndAlso header.Length > 0, header, If(nextRow < rows.Count, rows(nextRow), Nothing))
                    If cells Is Nothing OrElse (Not first AndAlso y + lh > m.Bottom) Then Exit Do
                    Dim blank = cells.All(Function(c) c = "")
                    For i = 0 To cells.Length - 1
                        If Not blank Then g.DrawRectangle(Pens.Gray, m.Left + i * w, y, w, lh)
                        g.DrawString(cells(i), If(first AndAlso header.Length > 0, bf, f), Brushes.Black, New RectangleF(m.Left + i * w + 2, y + 2, w - 4, lh - 2), fmt)
                    Next
                    If Not (first AndAlso header.Length > 0) Then nextRow += 1
                    first = False : y += lh
                Loop
            End Using
            Return nextRow < rows.Count
        End Function

        ''' <summary>Shows a print preview of the main view's rows (card views: caption/value lines per record).</summary>
        Public Sub ShowRibbonPrintPreview()
            Dim header As String() = Nothing, caption As String = Nothing
            Dim rows = ShownTable(header, caption)
            Dim nextRow = 0
            DevExpress.StandIn.PagePreview.Show(Me, If(caption <> "", caption, Name), Function(g, m) DrawPage(g, m, header, caption, rows, nextRow), Sub() nextRow = 0)
        End Sub

        ''' <summary>Puts the grid into a GridSplitContainer that takes the grid's place in its parent.</summary>
        Public Function CreateSplitContainer() As GridSplitContainer
            Dim sc As New GridSplitContainer With {.Dock = Dock, .Bounds = Bounds, .Name = Name & "_Split"}
            Dim p = Parent
            If p IsNot Nothing Then
                Dim i = p.Controls.GetChildIndex(Me)
                p.Controls.Add(sc)
                p.Controls.SetChildIndex(sc, i)
            End If
            sc.Controls.Add(Me)
            Dock = DockStyle.Fill
            Return sc
        End Function

        Protected Overrides Sub Dispose(disposing As Boolean)
            If disposing Then
                For Each c In _Containers
                    c.Dispose()
                Next
                _Containers.Clear()
            End If
            MyBase.Dispose(disposing)
        End Sub
    End Class

End Namespace
