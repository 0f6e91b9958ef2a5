' Stand-in for DevExpress XtraRichEdit API.Native (Document, SubDocument, DocumentPosition, DocumentRange,
' CharacterProperties, Bookmarks, Shapes with text boxes, Tables, CustomMark): a document model kept over a
' WinForms RichTextBox. Positions are character indexes of the box; bookmarks, shape anchors, table cells,
' images and custom marks follow every edit (API edits exactly, user edits through a text diff).

Namespace DevExpress.XtraRichEdit.API.Native

    Public Enum ShapeRelativeHorizontalPosition
        Page = 0
        Character = 1
        Column = 2
        Margin = 3
    End Enum
    Public Enum ShapeRelativeVerticalPosition
        Page = 0
        Line = 1
        Paragraph = 2
        Margin = 3
    End Enum
    Public Enum TextBoxSizeRule
        Auto = 0
        Exact = 1
        AtLeast = 2
    End Enum

    Public Class DocumentPosition
        Friend Pos As Integer
        Friend Sticky As Boolean ' moves along when text is inserted exactly here
        Friend Sub New(p As Integer, Optional sticky As Boolean = False)
            Pos = p : Me.Sticky = sticky
        End Sub
        Public Function ToInt() As Integer
            Return Pos
        End Function
        Public Overrides Function ToString() As String
            Return Pos.ToString()
        End Function
        Private Shared Function V(p As DocumentPosition) As Integer
            Return If(p Is Nothing, -1, p.Pos)
        End Function
        Public Shared Operator <(a As DocumentPosition, b As DocumentPosition) As Boolean
            Return V(a) < V(b)
        End Operator
        Public Shared Operator >(a As DocumentPosition, b As DocumentPosition) As Boolean
            Return V(a) > V(b)
        End Operator
        Public Shared Operator <=(a As DocumentPosition, b As DocumentPosition) As Boolean
            Return V(a) <= V(b)
        End Operator
        Public Shared Operator >=(a As DocumentPosition, b As DocumentPosition) As Boolean
            Return V(a) >= V(b)
        End Operator
        Public Shared Operator =(a As DocumentPosition, b As DocumentPosition) As Boolean
            Return V(a) = V(b)
        End Operator
        Public Shared Operator <>(a As DocumentPosition, b As DocumentPosition) As Boolean
            Return V(a) <> V(b)
        End Operator
        Public Overrides Function Equals(obj As Object) As Boolean
            Return TypeOf obj Is DocumentPosition AndAlso CType(obj, DocumentPosition).Pos = Pos
        End Function
        Public Overrides Function GetHashCode() As Integer
            Return Pos
        End Function
    End Class

    Public Class DocumentRange
        Friend S, E As DocumentPosition
        Friend OwnerShape As Shape ' set for Shape.Range: deleting this range deletes the shape
        Friend Sub New(s As DocumentPosition, e As DocumentPosition)
            Me.S = s : Me.E = e
        End Sub
        Public ReadOnly Property Start As DocumentPosition
            Get
                Return S
            End Get
        End Property
        Public ReadOnly Property [End] As DocumentPosition
            Get
                Return E
            End Get
        End Property
        Public ReadOnly Property Length As Integer
            Get
                Return Math.Max(0, E.Pos - S.Pos)
            End Get
        End Property
        Public Overrides Function ToString() As String
            Return "Start: " & S.Pos & ", Length: " & Length
        End Function
    End Class

    ''' <summary>Character formatting collected between BeginUpdateCharacters and EndUpdateCharacters;
    ''' only the properties that were set are applied.</summary>
    Public Class CharacterProperties
        Friend Target As DocumentRange
        Public Property FontName As String
        Public Property FontSize As Single?
        Public Property Bold As Boolean?
        Public Property Italic As Boolean?
        ''' <summary>
        ''' Underline and Strikeout are simple Booleans in this stub, unlike DevExpress, where
        ''' CharacterProperties.Underline is an UnderlineType? and Strikeout a StrikeoutType?, so
        ''' only single-line on or off can be expressed here.
        ''' </summary>
        Public Property Underline As Boolean?
        Public Property Strikeout As Boolean?
        Public Property ForeColor As Color?
        Public Property BackColor As Color?
    End Class

    Public Class Bookmark
        Friend _name As String
        Friend _range As DocumentRange
        Friend Seq As Integer
        Public ReadOnly Property Name As String
            Get
                Return _name
            End Get
        End Property
        Public ReadOnly Property Range As DocumentRange
            Get
                Return _range
            End Get
        End Property
    End Class

    Public Class BookmarkCollection
        Implements IEnumerable(Of Bookmark)
        Friend ReadOnly List As New List(Of Bookmark)
        Friend Function Sorted() As List(Of Bookmark)
            Return List.OrderBy(Function(b) b._range.S.Pos).ThenBy(Function(b) b.Seq).ToList()
        End Function
        Public ReadOnly Property Count As Integer
            Get
                Return List.Count
            End Get
        End Property
        ''' <summary>Bookmarks in document order.</summary>
        Default Public ReadOnly Property Item(index As Integer) As Bookmark
            Get
                Return Sorted()(index)
            End Get
        End Property
        ''' <summary>The bookmark of that name, or Nothing.</summary>
        Default Public ReadOnly Property Item(name As String) As Bookmark
            Get
                Return List.FirstOrDefault(Function(b) b._name = name)
            End Get
        End Property
        Public Function GetEnumerator() As IEnumerator(Of Bookmark) Implements IEnumerable(Of Bookmark).GetEnumerator
            Return Sorted().GetEnumerator()
        End Function
        Private Function GetEnumerator1() As IEnumerator Implements IEnumerable.GetEnumerator
            Return GetEnumerator()
        End Function
    End Class

    Public Class ShapeLine
        Friend Owner As Shape
        Private _color As Color = Color.Black, _thick As Single = 1
        Public Property Color As Color
            Get
                Return _color
            End Get
            Set(value As Color)
                _color = value : Owner.Changed()
            End Set
        End Property
        Public Property Thickness As Single
            Get
                Return _thick
            End Get
            Set(value As Single)
                _thick = value : Owner.Changed()
            End Set
        End Property
    End Class

    Public Class TextBox
        Friend Owner As Shape
        Friend _doc As SubDocument
        Private _rule As TextBoxSizeRule = TextBoxSizeRule.Exact
        Public ReadOnly Property Document As SubDocument
            Get
                Return _doc
            End Get
        End Property
        Public Property HeightRule As TextBoxSizeRule
            Get
                Return _rule
            End Get
            Set(value As TextBoxSizeRule)
                _rule = value : Owner.Changed()
            End Set
        End Property
    End Class

    ''' <summary>A floating text box anchored at a position of the main document. Its Range is the
    ''' (empty) anchor range; it has its own sub-document. Size is in documents units (1/300 inch).</summary>
    Public Class Shape
        Friend Owner As Document
        Friend Anchor As DocumentPosition
        Friend Host As Panel ' on-screen frame, made by the RichEditControl
        Private _name As String = ""
        Private _size As New SizeF(900, 600)
        Public ReadOnly Property Line As New ShapeLine
        Public ReadOnly Property TextBox As New TextBox
        Public Property RelativeHorizontalPosition As ShapeRelativeHorizontalPosition
        Public Property RelativeVerticalPosition As ShapeRelativeVerticalPosition
        Friend Sub New(owner As Document, anchor As DocumentPosition, sd As SubDocument)
            Me.Owner = owner : Me.Anchor = anchor
            Line.Owner = Me : TextBox.Owner = Me : TextBox._doc = sd
            sd.ParentShape = Me
        End Sub
        Public Property Name As String
            Get
                Return _name
            End Get
            Set(value As String)
                _name = If(value, "")
            End Set
        End Property
        Public Property Size As SizeF
            Get
                Return _size
            End Get
            Set(value As SizeF)
                _size = value : Changed()
            End Set
        End Property
        Public ReadOnly Property Range As DocumentRange
            Get
                Dim r As New DocumentRange(New DocumentPosition(Anchor.Pos), New DocumentPosition(Anchor.Pos))
                r.OwnerShape = Me
                Return r
            End Get
        End Property
        Friend Sub Changed()
            If Owner IsNot Nothing Then Owner.RaiseLayout()
        End Sub
    End Class

    Public Class ShapeCollection
        Implements IEnumerable(Of Shape)
        Friend ReadOnly List As New List(Of Shape)
        Public ReadOnly Property Count As Integer
            Get
                Return List.Count
            End Get
        End Property
        Default Public ReadOnly Property Item(index As Integer) As Shape
            Get
                Return List(index)
            End Get
        End Property
        ''' <summary>The shape of that name, or Nothing.</summary>
        Default Public ReadOnly Property Item(name As String) As Shape
            Get
                Return List.FirstOrDefault(Function(s) s.Name = name)
            End Get
        End Property
        Public Function GetEnumerator() As IEnumerator(Of Shape) Implements IEnumerable(Of Shape).GetEnumerator
            Return List.GetEnumerator()
        End Function
        Private Function GetEnumerator1() As IEnumerator Implements IEnumerable.GetEnumerator
            Return GetEnumerator()
        End Function
    End Class

    Public Class TableCell
        Friend _range As DocumentRange
        Public ReadOnly Property Range As DocumentRange
            Get
                Return _range
            End Get
        End Property
    End Class

    Public Class TableStyle
        Friend Owner As Table
        Private _font As String
        Public Property FontName As String
            Get
                Return _font
            End Get
            Set(value As String)
                _font = value
                Dim cp As New CharacterProperties With {.FontName = value}
                cp.Target = Owner.Range
                Owner.Doc.EndUpdateCharacters(cp)
            End Set
        End Property
    End Class

    ''' <summary>A table written as text: one line per row, cells separated by tabs.</summary>
    Public Class Table
        Friend Doc As SubDocument
        Friend Cells As TableCell(,)
        Public ReadOnly Property Style As New TableStyle
        Public Function Cell(row As Integer, column As Integer) As TableCell
            Return Cells(row, column)
        End Function
        Public ReadOnly Property Range As DocumentRange
            Get
                Return New DocumentRange(New DocumentPosition(Cells(0, 0)._range.S.Pos), New DocumentPosition(Cells(Cells.GetLength(0) - 1, Cells.GetLength(1) - 1)._range.E.Pos + 1))
            End Get
        End Property
    End Class

    Public Class TableCollection
        Friend ReadOnly List As New List(Of Table)
        Public ReadOnly Property Count As Integer
            Get
                Return List.Count
            End Get
        End Property
        Default Public ReadOnly Property Item(index As Integer) As Table
            Get
                Return List(index)
            End Get
        End Property
    End Class

    Public Class CustomMark
        Friend _pos As DocumentPosition
        Public ReadOnly Property Position As DocumentPosition
            Get
                Return _pos
            End Get
        End Property
        Public Property UserData As Object
    End Class

    Friend Class DocImage
        Public Pos As DocumentPosition
        Public Image As Image
    End Class

    ''' <summary>A text flow (the main document or a text box's document) kept in a RichTextBox.</summary>
    Public Class SubDocument
        Friend ReadOnly Box As RichTextBox
        Friend ReadOnly Tracked As New List(Of DocumentPosition)
        Friend ReadOnly Images As New List(Of DocImage)
        Friend ParentShape As Shape
        Private ReadOnly _tables As New TableCollection
        Private _last As String = ""
        Friend Busy As Integer
        Friend Event ContentChanged As EventHandler

        Friend Sub New(box As RichTextBox)
            Me.Box = box
            _last = box.Text
            AddHandler box.TextChanged, AddressOf OnBoxTextChanged
        End Sub

        Friend ReadOnly Property Length As Integer
            Get
                Return Box.TextLength
            End Get
        End Property
        Friend Function Clamp(p As Integer) As Integer
            Return Math.Max(0, Math.Min(p, Box.TextLength))
        End Function
        Friend Function Track(p As Integer, Optional sticky As Boolean = False) As DocumentPosition
            Dim d As New DocumentPosition(Clamp(p), sticky)
            Tracked.Add(d)
            Return d
        End Function
        Friend Sub Untrack(ParamArray ps As DocumentPosition())
            For Each p In ps
                Tracked.Remove(p)
            Next
        End Sub

        Public ReadOnly Property Range As DocumentRange
            Get
                Return New DocumentRange(New DocumentPosition(0), New DocumentPosition(Box.TextLength))
            End Get
        End Property
        Public ReadOnly Property Tables As TableCollection
            Get
                Return _tables
            End Get
        End Property
        Public Function CreatePosition(start As Integer) As DocumentPosition
            Return New DocumentPosition(Clamp(start))
        End Function
        Public Function CreateRange(start As Integer, length As Integer) As DocumentRange
            Dim s = Clamp(start)
            Return New DocumentRange(New DocumentPosition(s), New DocumentPosition(Clamp(s + Math.Max(0, length))))
        End Function
        Public Function CreateRange(start As DocumentPosition, length As Integer) As DocumentRange
            Return CreateRange(start.Pos, length)
        End Function

        Friend Function Bounds(r As DocumentRange) As Integer()
            Dim s = Clamp(r.S.Pos), e = Clamp(r.E.Pos)
            Return {s, Math.Max(s, e)}
        End Function
        Public Function GetText(range As DocumentRange) As String
            Dim b = Bounds(range)
            Return Box.Text.Substring(b(0), b(1) - b(0))
        End Function
        ''' <summary>
        ''' The RTF from this stub holds only character runs (font, size, bold, italic, underline,
        ''' strikeout and fore colour) in one paragraph block, and no pictures from Images, unlike
        ''' DevExpress, whose RTF export also carries paragraph formatting and inline pictures.
        ''' </summary>
        Public Function GetRtfText(range As DocumentRange) As String
            Dim b = Bounds(range)
            Return WriteRtf(b(0), b(1))
        End Function

        Private Shared ReadOnly VScrollField As Reflection.FieldInfo = GetType(TextBoxBase).GetField("vscroll", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        ''' <summary>Runs work that moves the selection, then puts selection and scroll position back.</summary>
        Friend Sub KeepView(work As Action)
            Dim ss = Box.SelectionStart, sl = Box.SelectionLength
            Dim sb = If(VScrollField Is Nothing, Nothing, TryCast(VScrollField.GetValue(Box), ScrollBar))
            Dim v = If(sb Is Nothing, 0, sb.Value)
            Busy += 1
            Try
                work()
            Finally
                Box.Select(Math.Min(ss, Box.TextLength), sl)
                If sb IsNot Nothing AndAlso v <= sb.Maximum Then sb.Value = v
                Busy -= 1
            End Try
        End Sub

        ''' <summary>RTF of [s, e): fonts, sizes, styles and colours per run; text escaped (\uN for
        ''' non-ASCII). Ends with \par like any RTF document.</summary>
        Friend Function WriteRtf(s As Integer, e As Integer) As String
            Dim fonts As New List(Of String), colors As New List(Of Integer) From {Color.Black.ToArgb()}
            Dim body As New StringBuilder()
            Dim text = Box.Text
            KeepView(Sub()
                         Dim i = s
                         While i < e
                             Box.Select(i, 1)
                             Dim f = If(Box.SelectionFont, Box.Font), c = Box.SelectionColor
                             Dim j = i + 1
                             While j < e
                                 Box.Select(j, 1)
                                 If Not Object.Equals(Box.SelectionFont, f) OrElse Box.SelectionColor <> c Then Exit While
                                 j += 1
                             End While
                             If Not fonts.Contains(f.FontFamily.Name) Then fonts.Add(f.FontFamily.Name)
                             If Not colors.Contains(c.ToArgb()) Then colors.Add(c.ToArgb())
                             body.Append("\f").Append(fonts.IndexOf(f.FontFamily.Name)).Append("\fs").Append(CInt(f.SizeInPoints * 2)).
                                 Append(If(f.Bold, "\b", "\b0")).Append(If(f.Italic, "\i", "\i0")).Append(If(f.Underline, "\ul", "\ulnone")).
                                 Append(If(f.Strikeout, "\strike", "\strike0")).Append("\cf").Append(colors.IndexOf(c.ToArgb())).Append(" ")
                             For k = i To j - 1
                                 Dim ch = text(k)
                                 Select Case ch
                                     Case "\"c, "{"c, "}"c : body.Append("\"c).Append(ch)
                                     Case ControlChars.Lf : body.Append("\par ")
                                     Case ControlChars.Tab : body.Append("\tab ")
                                     Case ControlChars.Cr
                                     Case Else
                                         If AscW(ch) > 126 OrElse AscW(ch) < 32 Then body.Append("\u").Append(CShort(AscW(ch) - If(AscW(ch) > 32767, 65536, 0))).Append("?"c) Else body.Append(ch)
                                 End Select
                             Next
                             i = j
                         End While
                     End Sub)
            If fonts.Count = 0 Then fonts.Add(Box.Font.FontFamily.Name)
            Dim sb As New StringBuilder("{\rtf1\ansi\ansicpg1252\deff0{\fonttbl")
            For k = 0 To fonts.Count - 1
                sb.Append("{\f").Append(k).Append("\fnil\fcharset0 ").Append(fonts(k)).Append(";}")
            Next
            sb.Append("}").Append(vbCrLf).Append("{\colortbl ")
            For Each c In colors.Select(Function(a) Color.FromArgb(a))
                sb.Append("\red").Append(c.R).Append("\green").Append(c.G).Append("\blue").Append(c.B).Append(";")
            Next
            sb.Append("}").Append(vbCrLf).Append("\pard ").Append(body).Append("\par").Append(vbCrLf).Append("}")
            Return sb.ToString()
        End Function

        ''' <summary>Replaces [start, start+removed) by text and moves every tracked position.</summary>
        Friend Sub Edit(start As Integer, removed As Integer, text As String)
            text = If(text, "").Replace(vbCrLf, vbLf).Replace(vbCr, vbLf)
            start = Clamp(start) : removed = Math.Max(0, Math.Min(removed, Box.TextLength - start))
            Busy += 1
            Try
                Box.Select(start, removed)
                Box.SelectedText = text
            Finally
                Busy -= 1
            End Try
            Shift(start, removed, text.Length)
            _last = Box.Text
            RaiseEvent ContentChanged(Me, EventArgs.Empty)
        End Sub

        Friend Overridable Sub Shift(start As Integer, removed As Integer, inserted As Integer)
            Dim delta = inserted - removed
            For Each p In Tracked
                If p.Pos < start Then Continue For
                If p.Pos > start + removed Then
                    p.Pos += delta
                ElseIf removed = 0 Then
                    If p.Sticky Then p.Pos += inserted
                ElseIf p.Pos = start + removed Then
                    p.Pos += delta
                ElseIf p.Pos > start Then
                    p.Pos = If(p.Sticky, start + inserted, start)
                End If
            Next
        End Sub

        ''' <summary>User edits: the change is found by comparing the old and new text.</summary>
        Private Sub OnBoxTextChanged(sender As Object, e As EventArgs)
            If Busy > 0 Then Return
            Dim t = Box.Text
            If t = _last Then Return
            Dim p = 0, n = Math.Min(t.Length, _last.Length)
            While p < n AndAlso t(p) = _last(p) : p += 1 : End While
            Dim s = 0
            While s < n - p AndAlso t(t.Length - 1 - s) = _last(_last.Length - 1 - s) : s += 1 : End While
            Dim removed = _last.Length - p - s
            _last = t
            Shift(p, removed, t.Length - p - s)
            RaiseEvent ContentChanged(Me, EventArgs.Empty)
        End Sub

        Friend Sub ResetModel()
            Tracked.Clear() : Images.Clear() : _tables.List.Clear()
            _last = Box.Text
        End Sub
        Friend Sub SyncText()
            _last = Box.Text
        End Sub

        Public Function InsertText(position As DocumentPosition, text As String) As DocumentRange
            Dim s = Clamp(position.Pos)
            Dim before = Box.TextLength
            Edit(s, 0, text)
            Return New DocumentRange(New DocumentPosition(s), New DocumentPosition(s + Box.TextLength - before))
        End Function

        Public Sub Delete(range As DocumentRange)
            If range.OwnerShape IsNot Nothing AndAlso TypeOf Me Is Document Then
                CType(Me, Document).RemoveShape(range.OwnerShape)
            End If
            Dim b = Bounds(range)
            For Each i In Images.Where(Function(x) x.Pos.Pos >= b(0) AndAlso (x.Pos.Pos < b(1) OrElse b(1) = Length)).ToList()
                Images.Remove(i) : Tracked.Remove(i.Pos)
            Next
            For Each t In _tables.List.Where(Function(x) x.Cells(0, 0)._range.S.Pos >= b(0) AndAlso x.Range.E.Pos <= b(1) + 1).ToList()
                _tables.List.Remove(t)
                For Each c In t.Cells
                    Untrack(c._range.S, c._range.E)
                Next
            Next
            If b(1) > b(0) Then Edit(b(0), b(1) - b(0), "") Else RaiseEvent ContentChanged(Me, EventArgs.Empty)
        End Sub

        Public Sub Replace(range As DocumentRange, text As String)
            Dim b = Bounds(range)
            Edit(b(0), b(1) - b(0), text)
        End Sub

        ''' <summary>Inserts formatted text: the RTF is read into a scratch box and its text and
        ''' character runs (font, colour) are copied in.</summary>
        Public Function InsertRtfText(position As DocumentPosition, rtfText As String) As DocumentRange
            Dim s = Clamp(position.Pos)
            Using tmp As New RichTextBox()
                If If(rtfText, "").TrimStart().StartsWith("{\rtf") Then tmp.Rtf = rtfText Else tmp.Text = If(rtfText, "")
                Dim t = tmp.Text
                If rtfText.TrimStart().StartsWith("{\rtf") AndAlso t.EndsWith(vbLf) Then t = t.Substring(0, t.Length - 1)
                Edit(s, 0, t)
                CopyRuns(tmp, t.Length, s)
                ' A text box's view stayed where the text, still in the box's font, had wrapped.
                If ParentShape IsNot Nothing Then Box.Select(0, 0) : Box.ScrollToCaret()
                Return New DocumentRange(New DocumentPosition(s), New DocumentPosition(s + t.Length))
            End Using
        End Function

        Private Sub CopyRuns(src As RichTextBox, n As Integer, at As Integer)
            If n = 0 OrElse n > 20000 Then Return
            Dim i = 0
            KeepView(Sub()
                While i < n
                    src.Select(i, 1)
                    Dim f = src.SelectionFont, c = src.SelectionColor
                    Dim j = i + 1
                    While j < n
                        src.Select(j, 1)
                        If Not Object.Equals(src.SelectionFont, f) OrElse src.SelectionColor <> c Then Exit While
                        j += 1
                    End While
                    Box.Select(at + i, j - i)
                    If f IsNot Nothing Then Box.SelectionFont = f
                    Box.SelectionColor = c
                    i = j
                End While
                     End Sub)
        End Sub

        ''' <summary>HTML is written as text: tables become aligned columns (monospaced), other
        ''' markup is dropped, block ends become line breaks.</summary>
        Public Function InsertHtmlText(position As DocumentPosition, htmlText As String) As DocumentRange
            Dim s = Clamp(position.Pos)
            Dim html = Regex.Replace(If(htmlText, ""), "<(script|style|head)[^>]*>.*?</\1>", "", RegexOptions.Singleline Or RegexOptions.IgnoreCase)
            Dim sb As New StringBuilder()
            Dim tableSpans As New List(Of Integer())
            Dim last = 0
            For Each m As Match In Regex.Matches(html, "<table[^>]*>.*?</table>", RegexOptions.Singleline Or RegexOptions.IgnoreCase)
                sb.Append(HtmlToText(html.Substring(last, m.Index - last)))
                If sb.Length > 0 AndAlso sb(sb.Length - 1) <> vbLf Then sb.Append(vbLf)
                Dim tStart = sb.Length
                sb.Append(HtmlTable(m.Value))
                tableSpans.Add({tStart, sb.Length})
                last = m.Index + m.Length
            Next
            sb.Append(HtmlToText(html.Substring(last)))
            Dim text = sb.ToString().TrimEnd(ControlChars.Lf)
            Edit(s, 0, text)
            For Each sp In tableSpans
                Dim e = Math.Min(sp(1), text.Length)
                If e > sp(0) Then
                    Dim cp As New CharacterProperties With {.FontName = "Courier New"}
                    cp.Target = CreateRange(s + sp(0), e - sp(0))
                    EndUpdateCharacters(cp)
                End If
            Next
            Return New DocumentRange(New DocumentPosition(s), New DocumentPosition(s + text.Length))
        End Function

        Private Shared Function HtmlToText(h As String) As String
            h = Regex.Replace(h, "\s+", " ")
            h = Regex.Replace(h, "<br\s*/?>|</(p|div|h\d|li|tr|caption)>", vbLf, RegexOptions.IgnoreCase)
            h = Regex.Replace(h, "<[^>]*>", "")
            h = Net.WebUtility.HtmlDecode(h)
            Return String.Join(vbLf, h.Split(ControlChars.Lf).Select(Function(l) l.Trim()).Where(Function(l) l <> ""))
        End Function

        Private Shared Function HtmlTable(h As String) As String
            Dim rows As New List(Of List(Of String))
            Dim caption = Regex.Match(h, "<caption[^>]*>(.*?)</caption>", RegexOptions.Singleline Or RegexOptions.IgnoreCase)
            For Each tr As Match In Regex.Matches(h, "<tr[^>]*>(.*?)</tr>", RegexOptions.Singleline Or RegexOptions.IgnoreCase)
                Dim cells As New List(Of String)
                For Each td As Match In Regex.Matches(tr.Groups(1).Value, "<t[dh][^>]*>(.*?)</t[dh]>", RegexOptions.Singleline Or RegexOptions.IgnoreCase)
                    cells.Add(HtmlToText(td.Groups(1).Value).Replace(vbLf, " "))
                Next
                If cells.Count > 0 Then rows.Add(cells)
            Next
            Dim cols = If(rows.Count = 0, 0, rows.Max(Function(r) r.Count))
            Dim w(Math.Max(0, cols - 1)) As Integer
            For Each r In rows
                For c = 0 To r.Count - 1
                    w(c) = Math.Max(w(c), r(c).Length)
                Next
            Next
            Dim sb As New StringBuilder()
            If caption.Success Then sb.Append(HtmlToText(caption.Groups(1).Value)).Append(vbLf)
            For Each r In rows
                sb.Append(String.Join(" | ", Enumerable.Range(0, cols).Select(Function(c) If(c < r.Count, r(c), "").PadRight(w(c)))).TrimEnd()).Append(vbLf)
            Next
            Return sb.ToString()
        End Function

        ''' <summary>Pictures are kept in the model at a position (a RichTextBox cannot show them);
        ''' the text box frame shows them.</summary>
        Public Function InsertImage(position As DocumentPosition, image As Image) As Object
            ' The picture takes no character in the text here, so positions after it do not move,
            ' unlike DevExpress, where an inline picture occupies one character position and
            ' shifts every later position by one.
            Dim d As New DocImage With {.Pos = Track(position.Pos), .Image = image}
            Images.Add(d)
            RaiseEvent ContentChanged(Me, EventArgs.Empty)
            Return d
        End Function

        Public Function InsertTable(position As DocumentPosition, rowCount As Integer, columnCount As Integer) As Table
            Dim s = Clamp(position.Pos)
            If s > 0 AndAlso Box.Text(s - 1) <> ControlChars.Lf Then Edit(s, 0, vbLf) : s += 1
            Dim sb As New StringBuilder()
            Dim t As New Table With {.Doc = Me}
            ReDim t.Cells(rowCount - 1, columnCount - 1)
            Dim offs(rowCount - 1, columnCount - 1) As Integer
            For r = 0 To rowCount - 1
                For c = 0 To columnCount - 1
                    If c > 0 Then sb.Append(vbTab)
                    offs(r, c) = sb.Length
                Next
                sb.Append(vbLf)
            Next
            Edit(s, 0, sb.ToString())
            For r = 0 To rowCount - 1
                For c = 0 To columnCount - 1
                    t.Cells(r, c) = New TableCell With {._range = New DocumentRange(Track(s + offs(r, c)), Track(s + offs(r, c), True))}
                Next
            Next
            t.Style.Owner = t
            _tables.List.Add(t)
            Return t
        End Function

        Public Function FindAll(regex As Regex) As DocumentRange()
            Return regex.Matches(Box.Text).Cast(Of Match)().Where(Function(m) m.Length > 0).Select(Function(m) CreateRange(m.Index, m.Length)).ToArray()
        End Function

        Public Function BeginUpdateCharacters(range As DocumentRange) As CharacterProperties
            Return New CharacterProperties With {.Target = CreateRange(range.S.Pos, range.Length)}
        End Function

        Public Sub EndUpdateCharacters(properties As CharacterProperties)
            Dim cp = properties
            If cp Is Nothing OrElse cp.Target Is Nothing Then Return
            Dim b = Bounds(cp.Target)
            If b(1) <= b(0) Then Return
            KeepView(Sub()
                Dim full = cp.FontName IsNot Nothing AndAlso cp.FontSize.HasValue AndAlso cp.Bold.HasValue AndAlso cp.Italic.HasValue AndAlso cp.Underline.HasValue AndAlso cp.Strikeout.HasValue
                If full Then
                    Box.Select(b(0), b(1) - b(0))
                    Box.SelectionFont = MakeFont(Box.Font, cp)
                ElseIf cp.FontName IsNot Nothing OrElse cp.FontSize.HasValue OrElse cp.Bold.HasValue OrElse cp.Italic.HasValue OrElse cp.Underline.HasValue OrElse cp.Strikeout.HasValue Then
                    Dim i = b(0)
                    While i < b(1)
                        Box.Select(i, 1)
                        Dim f = If(Box.SelectionFont, Box.Font)
                        Dim j = i + 1
                        While j < b(1)
                            Box.Select(j, 1)
                            If Not Object.Equals(Box.SelectionFont, f) Then Exit While
                            j += 1
                        End While
                        Box.Select(i, j - i)
                        Box.SelectionFont = MakeFont(f, cp)
                        i = j
                    End While
                End If
                Box.Select(b(0), b(1) - b(0))
                If cp.ForeColor.HasValue Then Box.SelectionColor = If(cp.ForeColor.Value.A = 0, Box.ForeColor, cp.ForeColor.Value)
                If cp.BackColor.HasValue Then Box.SelectionBackColor = If(cp.BackColor.Value.A = 0, Box.BackColor, cp.BackColor.Value)
                     End Sub)
        End Sub

        Private Shared Function MakeFont(f As Font, cp As CharacterProperties) As Font
            Dim st = f.Style
            If cp.Bold.HasValue Then st = If(cp.Bold.Value, st Or FontStyle.Bold, st And Not FontStyle.Bold)
            If cp.Italic.HasValue Then st = If(cp.Italic.Value, st Or FontStyle.Italic, st And Not FontStyle.Italic)
            If cp.Underline.HasValue Then st = If(cp.Underline.Value, st Or FontStyle.Underline, st And Not FontStyle.Underline)
            If cp.Strikeout.HasValue Then st = If(cp.Strikeout.Value, st Or FontStyle.Strikeout, st And Not FontStyle.Strikeout)
            Dim size = If(cp.FontSize.HasValue AndAlso cp.FontSize.Value > 0, cp.FontSize.Value, f.SizeInPoints)
            Return New Font(If(cp.FontName, f.FontFamily.Name), size, st, GraphicsUnit.Point)
        End Function

        ''' <summary>The text boxes anchored inside the range (only the main document has any).</summary>
        Public Overridable Function GetShapes(range As DocumentRange) As ShapeCollection
            Return New ShapeCollection()
        End Function
    End Class

    ''' <summary>The main document: adds selection, caret, bookmarks, text boxes and custom marks.</summary>
    Public Class Document
        Inherits SubDocument
        Friend ReadOnly ShapeList As New List(Of Shape)
        Friend ReadOnly Marks As New List(Of CustomMark)
        Private ReadOnly _bookmarks As New BookmarkCollection
        Private _seq As Integer
        Private _selShape As Shape
        Friend Event LayoutNeeded As EventHandler
        Friend Event ShapeRemoved(s As Shape)

        Friend Sub New(box As RichTextBox)
            MyBase.New(box)
            AddHandler ContentChanged, Sub() RaiseLayout()
        End Sub
        Friend Sub RaiseLayout()
            RaiseEvent LayoutNeeded(Me, EventArgs.Empty)
        End Sub

        Public Property Selection As DocumentRange
            Get
                Dim s = Box.SelectionStart, l = Box.SelectionLength
                Dim r As New DocumentRange(New DocumentPosition(s), New DocumentPosition(s + l))
                If l = 0 AndAlso _selShape IsNot Nothing AndAlso ShapeList.Contains(_selShape) AndAlso _selShape.Anchor.Pos = s Then r.OwnerShape = _selShape
                Return r
            End Get
            Set(value As DocumentRange)
                Dim b = Bounds(value)
                Box.Select(b(0), b(1) - b(0))
                _selShape = value.OwnerShape
            End Set
        End Property

        Public Property CaretPosition As DocumentPosition
            Get
                Return New DocumentPosition(Box.SelectionStart + Box.SelectionLength)
            End Get
            Set(value As DocumentPosition)
                Box.Select(Clamp(value.Pos), 0)
                _selShape = Nothing
            End Set
        End Property

        Public ReadOnly Property Bookmarks As BookmarkCollection
            Get
                Return _bookmarks
            End Get
        End Property

        Public Function CreateBookmark(range As DocumentRange, name As String) As Bookmark
            Dim old = _bookmarks(name)
            If old IsNot Nothing Then RemoveBookmark(old)
            Dim b = Bounds(range)
            _seq += 1
            Dim bm As New Bookmark With {._name = name, ._range = New DocumentRange(Track(b(0)), Track(b(1))), .Seq = _seq}
            _bookmarks.List.Add(bm)
            Return bm
        End Function

        Public Sub RemoveBookmark(bookmark As Bookmark)
            If bookmark Is Nothing Then Return
            _bookmarks.List.Remove(bookmark)
            Untrack(bookmark._range.S, bookmark._range.E)
        End Sub

        Public Sub SelectBookmark(bookmark As Bookmark)
            Selection = New DocumentRange(New DocumentPosition(bookmark._range.S.Pos), New DocumentPosition(bookmark._range.E.Pos))
            Box.ScrollToCaret()
        End Sub

        Public Function InsertTextBox(position As DocumentPosition) As Shape
            Dim sb As New RichTextBox With {.BorderStyle = BorderStyle.None, .Font = Box.Font}
            Dim sh As New Shape(Me, Track(position.Pos), New SubDocument(sb))
            ShapeList.Add(sh)
            AddHandler sh.TextBox._doc.ContentChanged, Sub() RaiseLayout()
            RaiseLayout()
            Return sh
        End Function

        Friend Sub RemoveShape(s As Shape)
            If Not ShapeList.Remove(s) Then Return
            Untrack(s.Anchor)
            RaiseEvent ShapeRemoved(s)
            RaiseLayout()
        End Sub

        Public Overrides Function GetShapes(range As DocumentRange) As ShapeCollection
            Dim c As New ShapeCollection()
            Dim b = Bounds(range)
            c.List.AddRange(ShapeList.Where(Function(s) s.Anchor.Pos >= b(0) AndAlso s.Anchor.Pos <= b(1)).OrderBy(Function(s) s.Anchor.Pos))
            Return c
        End Function

        Public Function CreateCustomMark(position As DocumentPosition, userData As Object) As CustomMark
            Dim m As New CustomMark With {._pos = Track(position.Pos), .UserData = userData}
            Marks.Add(m)
            Return m
        End Function

        Public Function GetCustomMarkByVisualInfo(visualInfo As DevExpress.XtraRichEdit.Layout.Export.CustomMarkVisualInfo) As CustomMark
            Return If(visualInfo Is Nothing, Nothing, visualInfo.Mark)
        End Function

        Friend Overrides Sub Shift(start As Integer, removed As Integer, inserted As Integer)
            ' text boxes whose anchor lies strictly inside deleted text go with it
            If removed > 0 Then
                For Each s In ShapeList.Where(Function(x) x.Anchor.Pos > start AndAlso x.Anchor.Pos < start + removed).ToList()
                    ShapeList.Remove(s) : Tracked.Remove(s.Anchor) : RaiseEvent ShapeRemoved(s)
                Next
            End If
            MyBase.Shift(start, removed, inserted)
        End Sub

        ''' <summary>Drops bookmarks, shapes and marks (new or reloaded document).</summary>
        Friend Sub ClearModel()
            For Each s In ShapeList.ToList()
                RaiseEvent ShapeRemoved(s)
            Next
            ShapeList.Clear() : Marks.Clear() : _bookmarks.List.Clear() : _selShape = Nothing
            ResetModel()
            RaiseLayout()
        End Sub

        ' ---- persistence of bookmarks and text boxes inside the RTF, in a {\*\dmodoc ...} group ----
        Private Shared Function B64(s As String) As String
            Return Convert.ToBase64String(Encoding.UTF8.GetBytes(If(s, "")))
        End Function
        Private Shared Function UnB64(s As String) As String
            Return Encoding.UTF8.GetString(Convert.FromBase64String(s))
        End Function

        Friend Function SaveModel() As String
            If _bookmarks.Count = 0 AndAlso ShapeList.Count = 0 Then Return ""
            Dim sb As New StringBuilder()
            sb.Append("L|").Append(Box.TextLength).Append(vbLf)
            For Each b In _bookmarks.Sorted()
                sb.Append("B|").Append(B64(b.Name)).Append("|").Append(b._range.S.Pos).Append("|").Append(b._range.E.Pos).Append(vbLf)
            Next
            For Each s In ShapeList
                Dim d = s.TextBox._doc
                Dim imgs = String.Join(";", d.Images.Select(Function(i) i.Pos.Pos & ":" & ImageB64(i.Image)))
                sb.Append("S|").Append(B64(s.Name)).Append("|").Append(s.Anchor.Pos).Append("|").
                    Append(s.Size.Width.ToString(Globalization.CultureInfo.InvariantCulture)).Append("|").
                    Append(s.Size.Height.ToString(Globalization.CultureInfo.InvariantCulture)).Append("|").
                    Append(s.Line.Color.ToArgb()).Append("|").Append(s.Line.Thickness.ToString(Globalization.CultureInfo.InvariantCulture)).Append("|").
                    Append(CInt(s.TextBox.HeightRule)).Append("|").Append(CInt(s.RelativeHorizontalPosition)).Append("|").
                    Append(CInt(s.RelativeVerticalPosition)).Append("|").Append(d.Length).Append("|").
                    Append(B64(d.WriteRtf(0, d.Length))).Append("|").Append(imgs).Append(vbLf)
            Next
            Dim all = Convert.ToBase64String(Encoding.UTF8.GetBytes(sb.ToString()))
            Return Regex.Replace(all, "(.{100})", "$1" & vbCrLf)
        End Function

        Private Shared Function ImageB64(img As Image) As String
            Using ms As New MemoryStream()
                img.Save(ms, Drawing.Imaging.ImageFormat.Png)
                Return Convert.ToBase64String(ms.ToArray())
            End Using
        End Function

        ''' <summary>Reads the model group of an RTF text (after the text itself was loaded).</summary>
        Friend Sub LoadModel(rtf As String)
            Dim m = Regex.Match(If(rtf, ""), "\{\\\*\\dmodoc\s+([A-Za-z0-9+/=\s]*)\}")
            Dim lines As String() = {}
            If m.Success Then lines = Encoding.UTF8.GetString(Convert.FromBase64String(Regex.Replace(m.Groups(1).Value, "\s", ""))).Split(ControlChars.Lf)
            Dim wanted = -1
            For Each l In lines
                If l.StartsWith("L|") Then wanted = CInt(l.Substring(2))
            Next
            TrimLoaded(Me, wanted)
            Dim inv = Globalization.CultureInfo.InvariantCulture
            For Each l In lines
                Dim f = l.Split("|"c)
                If f(0) = "B" AndAlso f.Length >= 4 Then
                    Dim s = CInt(f(2)), e = CInt(f(3))
                    CreateBookmark(CreateRange(s, e - s), UnB64(f(1)))
                ElseIf f(0) = "S" AndAlso f.Length >= 13 Then
                    Dim sh = InsertTextBox(CreatePosition(CInt(f(2))))
                    sh.Name = UnB64(f(1))
                    sh.Size = New SizeF(Single.Parse(f(3), inv), Single.Parse(f(4), inv))
                    sh.Line.Color = Color.FromArgb(CInt(f(5)))
                    sh.Line.Thickness = Single.Parse(f(6), inv)
                    sh.TextBox.HeightRule = CType(CInt(f(7)), TextBoxSizeRule)
                    sh.RelativeHorizontalPosition = CType(CInt(f(8)), ShapeRelativeHorizontalPosition)
                    sh.RelativeVerticalPosition = CType(CInt(f(9)), ShapeRelativeVerticalPosition)
                    Dim d = sh.TextBox._doc
                    d.Busy += 1
                    d.Box.Rtf = UnB64(f(11))
                    d.Busy -= 1
                    TrimLoaded(d, CInt(f(10)))
                    If f(12) <> "" Then
                        For Each part In f(12).Split(";"c)
                            Dim k = part.IndexOf(":"c)
                            Using ms As New MemoryStream(Convert.FromBase64String(part.Substring(k + 1)))
                                d.InsertImage(d.CreatePosition(CInt(part.Substring(0, k))), New Bitmap(Image.FromStream(ms)))
                            End Using
                        Next
                    End If
                End If
            Next
            RaiseLayout()
        End Sub

        ''' <summary>A RichTextBox reads back one line break more than it wrote: cut it (down to the
        ''' stored length when there is one).</summary>
        Friend Shared Sub TrimLoaded(d As SubDocument, wanted As Integer)
            Dim t = d.Box.Text
            Dim n = t.Length
            If wanted >= 0 Then
                While n > wanted AndAlso n > 0 AndAlso t(n - 1) = ControlChars.Lf : n -= 1 : End While
            ElseIf n > 0 AndAlso t(n - 1) = ControlChars.Lf Then
                n -= 1
            End If
            If n < t.Length Then
                d.Busy += 1
                d.Box.Select(n, t.Length - n) : d.Box.SelectedText = ""
                d.Box.Select(0, 0)
                d.Busy -= 1
            End If
            d.SyncText()
        End Sub
    End Class
End Namespace

Namespace DevExpress.XtraRichEdit.Layout.Export
    ''' <summary>Where a custom mark is shown, handed to CustomMarkDraw.</summary>
    Public Class CustomMarkVisualInfo
        Friend Mark As DevExpress.XtraRichEdit.API.Native.CustomMark
        Public Property Bounds As Rectangle
        Public ReadOnly Property UserData As Object
            Get
                Return Mark.UserData
            End Get
        End Property
    End Class
End Namespace
