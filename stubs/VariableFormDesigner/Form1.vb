' Stand-in for VariableFormDesigner.MoveYourControls.Form1: an input form for a snippet's variables.
' Edit mode: a person places labelled input fields for the query's @name/:name variables and moves them
' with the mouse; GetForm/SetForm store and restore the form as an XML string. Test mode: the form asks for
' the values and runs QueryString with them as parameters on the connection, showing the rows. Run mode
' (neither): Enter in a field raises EnterPressed, the Query button raises QueryPressed, both with the values.
Namespace Global.VariableFormDesigner.MoveYourControls

    Public Class VariableValuesEventArgs
        Inherits EventArgs
        ''' <summary>Variable name as written in the query (e.g. "@id") and the text entered for it.</summary>
        Public ReadOnly Property Values As Dictionary(Of String, String)
        Public Sub New(values As Dictionary(Of String, String))
            Me.Values = values
        End Sub
    End Class

    Public Class Form1
        Inherits Form

        Public Event EnterPressed(sender As Object, e As VariableValuesEventArgs)
        Public Event QueryPressed(sender As Object, e As VariableValuesEventArgs)

        Private _isEditMode, _isTestMode As Boolean
        Private _query As String = ""
        Private ReadOnly _tools As New ToolStrip With {.Dock = DockStyle.Top}
        Private ReadOnly _addField As New ToolStripDropDownButton("Add field")
        Private ReadOnly _canvas As New Panel With {.Dock = DockStyle.Fill, .AutoScroll = True, .BackColor = SystemColors.Window}
        Private ReadOnly _bottom As New FlowLayoutPanel With {.Dock = DockStyle.Bottom, .AutoSize = True, .FlowDirection = FlowDirection.RightToLeft}
        Private ReadOnly _queryButton As New Button With {.Text = "Query", .AutoSize = True}
        Private ReadOnly _grid As New DataGridView With {.Dock = DockStyle.Bottom, .Height = 180, .ReadOnly = True, .AllowUserToAddRows = False}
        Private _selected As Panel
        Private _dragOffset As Point

        Public Property ConnectionString As String = ""
        Public Property ConnectionProvider As String = ""

        Public Sub New()
            Text = "Variables" : Size = New Size(460, 360) : KeyPreview = True
            _tools.Items.Add(_addField)
            _tools.Items.Add("Remove field", Nothing, Sub() RemoveSelected())
            _tools.Items.Add("Rename label", Nothing, Sub() If _selected IsNot Nothing Then RenameLabel(_selected))
            AddHandler _addField.DropDownOpening, Sub() FillAddMenu()
            _addField.DropDownItems.Add("(none)")
            AddHandler _queryButton.Click, Sub() OnQuery()
            _bottom.Controls.Add(_queryButton)
            Controls.Add(_canvas) : Controls.Add(_grid) : Controls.Add(_bottom) : Controls.Add(_tools)
            ApplyMode()
        End Sub

        Public Property IsEditMode As Boolean
            Get
                Return _isEditMode
            End Get
            Set(value As Boolean)
                _isEditMode = value : ApplyMode()
            End Set
        End Property

        Public Property IsTestMode As Boolean
            Get
                Return _isTestMode
            End Get
            Set(value As Boolean)
                _isTestMode = value : ApplyMode()
            End Set
        End Property

        ''' <summary>The snippet's SQL; in edit and test mode an empty form gets a field for each variable.</summary>
        Public Property QueryString As String
            Get
                Return _query
            End Get
            Set(value As String)
                _query = If(value, "")
                If (_isEditMode OrElse _isTestMode) AndAlso _canvas.Controls.Count = 0 Then
                    For Each v In Variables(_query) : AddField(v, v.TrimStart("@"c, ":"c), Nothing) : Next
                End If
            End Set
        End Property

        Private Sub ApplyMode()
            _tools.Visible = _isEditMode
            _queryButton.Visible = Not _isEditMode
            _grid.Visible = _isTestMode AndAlso Not _isEditMode
            Text = If(_isEditMode, "Variables - design", If(_isTestMode, "Variables - test", "Variables"))
            For Each f As Control In _canvas.Controls
                Dim tb As TextBox = FieldBox(f)
                tb.ReadOnly = _isEditMode
                tb.Cursor = If(_isEditMode, Cursors.SizeAll, Cursors.IBeam)
                f.Cursor = tb.Cursor
            Next
        End Sub

        ''' <summary>Variables the query takes (@name or :name outside strings and comments, not DECLAREd).</summary>
        Public Shared Function Variables(sql As String) As List(Of String)
            Dim plain As String = Regex.Replace(If(sql, ""), "'([^']|'')*'?|--[^\r\n]*|/\*[\s\S]*?(\*/|$)|\[[^\]]*\]|""[^""]*""", " ")
            Dim declared As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase)
            For Each m As Match In Regex.Matches(plain, "(?i)\bDECLARE\s+(@\w+)")
                declared.Add(m.Groups(1).Value)
            Next
            Dim result As New List(Of String)
            For Each m As Match In Regex.Matches(plain, "(?<![\w@:$#])[@:][A-Za-z_]\w*")
                If Not declared.Contains(m.Value) AndAlso Not result.Exists(Function(x) x.Equals(m.Value, StringComparison.OrdinalIgnoreCase)) Then result.Add(m.Value)
            Next
            Return result
        End Function

        Private Function FieldBox(field As Control) As TextBox
            Return CType(field.Controls(1), TextBox)
        End Function

        Private Function AddField(name As String, caption As String, location As Point?, Optional width As Integer = 300) As Panel
            Dim p As New Panel With {.Tag = name, .Size = New Size(width, 26), .BorderStyle = BorderStyle.None}
            Dim lbl As New Label With {.Text = caption, .Location = New Point(2, 5), .Width = 110, .AutoEllipsis = True}
            Dim tb As New TextBox With {.Location = New Point(114, 2), .Width = width - 118, .Anchor = AnchorStyles.Left Or AnchorStyles.Right Or AnchorStyles.Top}
            p.Controls.Add(lbl) : p.Controls.Add(tb)
            p.Location = If(location, New Point(10, 10 + 32 * _canvas.Controls.Count))
            For Each c As Control In New Control() {p, lbl, tb}
                AddHandler c.MouseDown, Sub(s, e) StartDrag(p, e)
                AddHandler c.MouseMove, Sub(s, e) Drag(p, e)
            Next
            AddHandler lbl.DoubleClick, Sub() If _isEditMode Then RenameLabel(p)
            AddHandler tb.KeyDown, Sub(s, e) If e.KeyCode = Keys.Enter AndAlso Not _isEditMode Then e.SuppressKeyPress = True : OnEnter()
            _canvas.Controls.Add(p)
            ApplyMode()
            Return p
        End Function

        Private Sub StartDrag(field As Panel, e As MouseEventArgs)
            If Not _isEditMode Then Return
            [Select](field)
            _dragOffset = field.PointToClient(Cursor.Position)
        End Sub

        Private Sub Drag(field As Panel, e As MouseEventArgs)
            If Not _isEditMode OrElse e.Button <> MouseButtons.Left Then Return
            Dim pt As Point = _canvas.PointToClient(Cursor.Position)
            field.Location = New Point(Math.Max(0, pt.X - _dragOffset.X), Math.Max(0, pt.Y - _dragOffset.Y))
        End Sub

        Private Overloads Sub [Select](field As Panel)
            If _selected IsNot Nothing Then _selected.BorderStyle = BorderStyle.None
            _selected = field
            If field IsNot Nothing Then field.BorderStyle = BorderStyle.FixedSingle
        End Sub

        Private Sub RenameLabel(field As Panel)
            Dim lbl As Control = field.Controls(0)
            Dim s As String = InputBox("Label for " & CStr(field.Tag), Text, lbl.Text)
            If s <> "" Then lbl.Text = s
        End Sub

        Private Sub RemoveSelected()
            If _selected Is Nothing Then Return
            _canvas.Controls.Remove(_selected) : _selected.Dispose() : _selected = Nothing
        End Sub

        Private Sub FillAddMenu()
            _addField.DropDownItems.Clear()
            Dim placed As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase)
            For Each c As Control In _canvas.Controls : placed.Add(CStr(c.Tag)) : Next
            For Each v In Variables(_query)
                If Not placed.Contains(v) Then
                    Dim name As String = v
                    _addField.DropDownItems.Add(v, Nothing, Sub() [Select](AddField(name, name.TrimStart("@"c, ":"c), Nothing)))
                End If
            Next
            _addField.DropDownItems.Add("Other variable...", Nothing,
                Sub()
                    Dim n As String = InputBox("Variable name (e.g. @id)", Text, "@")
                    If n.Length > 1 Then [Select](AddField(n, n.TrimStart("@"c, ":"c), Nothing))
                End Sub)
        End Sub

        ''' <summary>The form as XML; "" when it has no fields.</summary>
        Public Function GetForm() As String
            If _canvas.Controls.Count = 0 Then Return ""
            Dim x As New XElement("VariableForm", New XAttribute("Width", Width), New XAttribute("Height", Height))
            For Each f As Control In _canvas.Controls
                Dim loc As Point = f.Location + New Size(_canvas.AutoScrollPosition.X * -1, _canvas.AutoScrollPosition.Y * -1)
                x.Add(New XElement("Field", New XAttribute("Name", CStr(f.Tag)), New XAttribute("Caption", f.Controls(0).Text),
                                   New XAttribute("X", loc.X), New XAttribute("Y", loc.Y), New XAttribute("Width", f.Width)))
            Next
            Return x.ToString()
        End Function

        ''' <summary>Replaces the fields with those of a form stored by GetForm.</summary>
        Public Sub SetForm(form As String)
            Dim x As XElement = XElement.Parse(form)
            [Select](Nothing)
            While _canvas.Controls.Count > 0 : _canvas.Controls(0).Dispose() : End While
            If x.Attribute("Width") IsNot Nothing Then Size = New Size(CInt(x.Attribute("Width").Value), CInt(x.Attribute("Height").Value))
            For Each f In x.Elements("Field")
                AddField(f.Attribute("Name").Value, f.Attribute("Caption").Value, New Point(CInt(f.Attribute("X").Value), CInt(f.Attribute("Y").Value)), CInt(f.Attribute("Width").Value))
            Next
        End Sub

        Private Function CurrentValues() As Dictionary(Of String, String)
            Dim d As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
            For Each f As Control In _canvas.Controls : d(CStr(f.Tag)) = FieldBox(f).Text : Next
            Return d
        End Function

        Private Sub OnEnter()
            If _isTestMode Then
                RunQuery()
            Else
                RaiseEvent EnterPressed(Me, New VariableValuesEventArgs(CurrentValues()))
                If Not IsDisposed Then Close()
            End If
        End Sub

        Private Sub OnQuery()
            If _isTestMode Then
                RunQuery()
            Else
                RaiseEvent QueryPressed(Me, New VariableValuesEventArgs(CurrentValues()))
                If Not IsDisposed Then Close()
            End If
        End Sub

        ''' <summary>Runs QueryString on the connection with the entered values as parameters and shows the rows.</summary>
        Private Sub RunQuery()
            Try
                Dim values = CurrentValues()
                Dim provider As String = UCase(Replace(ConnectionProvider, " ", ""))
                Using cn As IDbConnection = NewConnection(provider)
                    cn.Open()
                    Using cmd As IDbCommand = cn.CreateCommand()
                        cmd.CommandText = _query
                        For Each v In Variables(_query)
                            Dim p As IDbDataParameter = cmd.CreateParameter()
                            Dim bare As String = v.TrimStart("@"c, ":"c)
                            p.ParameterName = If(provider = "ORACLE" OrElse provider = "OLEDB", bare, "@" & bare)
                            Dim s As String = Nothing
                            p.Value = If(values.TryGetValue(v, s) AndAlso s <> "", CObj(s), DBNull.Value)
                            cmd.Parameters.Add(p)
                        Next
                        Dim dt As New DataTable
                        Using r As IDataReader = cmd.ExecuteReader()
                            dt.Load(r)
                        End Using
                        _grid.DataSource = dt
                    End Using
                End Using
            Catch ex As Exception
                MessageBox.Show(Me, ex.Message, Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End Sub

        Private Function NewConnection(provider As String) As IDbConnection
            Select Case provider
                Case "ORACLE" : Return New Oracle.DataAccess.Client.OracleConnection(ConnectionString)
                Case "OLEDB" : Return New OleDb.OleDbConnection(ConnectionString)
                Case "MYSQL" : Return New MySql.Data.MySqlClient.MySqlConnection(ConnectionString)
                Case Else : Return New SqlClient.SqlConnection(ConnectionString)
            End Select
        End Function
    End Class
End Namespace
