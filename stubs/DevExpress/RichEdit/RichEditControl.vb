' Stand-in for DevExpress XtraRichEdit RichEditControl (with its options, views, DocumentFormat, CustomMarkDraw,
' ExportToPdf, ShowPrintPreview): a WinForms RichTextBox carrying the API.Native document model. Text boxes are
' shown as framed boxes floating at the right edge beside their anchor line. RtfText keeps bookmarks and text
' boxes in a {\*\dmodoc ...} group that a RichTextBox skips; PDF is written with PDFsharp.

Namespace DevExpress.XtraRichEdit

    ''' <summary>
    ''' Only three formats exist here, while the DevExpress enum also has OpenXml, Html and others;
    ''' LoadDocument and SaveDocument treat every value except PlainText as RTF.
    ''' </summary>
    Public Enum DocumentFormat
        Undefined = 0
        PlainText = 1
        Rtf = 2
    End Enum
    Public Enum RichEditViewType
        Simple = 0
        Draft = 1
        PrintLayout = 2
    End Enum
    Public Enum FieldsHighlightMode
        Auto = 0
        Never = 1
        Always = 2
    End Enum

    Public Class FieldOptions
        Public Property HighlightMode As FieldsHighlightMode
        Public Property HighlightColor As Color
    End Class
    Public Class PrintLayoutViewLayoutOptions
        Public Property AllowTablesToExtendIntoMargins As Boolean
    End Class
    Public Class LayoutOptions
        Public ReadOnly Property PrintLayoutView As New PrintLayoutViewLayoutOptions
    End Class
    Public Class MailMergeOptions
        Public Property KeepLastParagraph As Boolean
    End Class
    Public Class HtmlExportOptions
        Public Property EmbedImages As Boolean
    End Class
    Public Class ExportOptions
        Public ReadOnly Property Html As New HtmlExportOptions
    End Class
    ''' <summary>
    ''' These options are only stored, and the control here never reads them; in DevExpress they
    ''' change field highlighting, table layout, mail merge and HTML export.
    ''' </summary>
    Public Class RichEditControlOptions
        Public ReadOnly Property Fields As New FieldOptions
        Public ReadOnly Property Layout As New LayoutOptions
        Public ReadOnly Property MailMerge As New MailMergeOptions
        Public ReadOnly Property Export As New ExportOptions
    End Class
    ''' <summary>
    ''' ZoomFactor and AllowDisplayLineNumbers are kept but never applied to the display, unlike
    ''' DevExpress, where they zoom the view and show line numbers.
    ''' </summary>
    Public Class RichEditView
        Public Property AllowDisplayLineNumbers As Boolean
        Public Property ZoomFactor As Single = 1
    End Class
    Public Class RichEditViewRepository
        Public ReadOnly Property SimpleView As New RichEditView
        Public ReadOnly Property DraftView As New RichEditView
        Public ReadOnly Property PrintLayoutView As New RichEditView
    End Class
    Public Class RichEditAppearance
        Public ReadOnly Property Text As New DevExpress.Utils.AppearanceObject
    End Class

    Public Class RichEditCustomMarkDrawEventArgs
        Inherits EventArgs
        Public ReadOnly Property VisualInfoCollection As New List(Of DevExpress.XtraRichEdit.Layout.Export.CustomMarkVisualInfo)
        Public Property Graphics As Graphics
    End Class
    Public Delegate Sub RichEditCustomMarkDrawEventHandler(sender As Object, e As RichEditCustomMarkDrawEventArgs)

    ''' <summary>
    ''' Unlike the DevExpress control, which does not derive from RichTextBox, this one is a
    ''' WinForms RichTextBox, so Rtf, Select, GetPositionFromCharIndex and similar members come from
    ''' that class.
    ''' </summary>
    Public Class RichEditControl
        Inherits RichTextBox

        Private ReadOnly _doc As Document
        Private _vscroll As Reflection.FieldInfo = GetType(TextBoxBase).GetField("vscroll", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        Public Event DocumentLoaded As EventHandler
        Public Event CustomMarkDraw As RichEditCustomMarkDrawEventHandler

        <DesignerSerializationVisibility(DesignerSerializationVisibility.Content)>
        Public ReadOnly Property Options As New RichEditControlOptions
        Public ReadOnly Property Views As New RichEditViewRepository
        Public ReadOnly Property Appearance As New RichEditAppearance
        Public ReadOnly Property LookAndFeel As New DevExpress.LookAndFeel.UserLookAndFeel
        Public Property MenuManager As Object
        Public Property ActiveViewType As RichEditViewType = RichEditViewType.PrintLayout
        ''' <summary>
        ''' The value is only stored: setting it does not change the drawn border, as it does in
        ''' DevExpress.
        ''' </summary>
        Public Shadows Property BorderStyle As DevExpress.XtraEditors.Controls.BorderStyles

        Public Sub New()
            HideSelection = False
            _doc = New Document(Me)
            AddHandler _doc.LayoutNeeded, Sub() LayoutShapes()
            AddHandler _doc.ShapeRemoved, Sub(s) DropHost(s)
            AddHandler Appearance.Text.Changed, Sub()
                                                     If Appearance.Text.Options.UseFont Then Font = Appearance.Text.Font
                                                 End Sub
        End Sub

        Public ReadOnly Property Document As Document
            Get
                Return _doc
            End Get
        End Property

        Public Overrides Property Text As String
            Get
                Return MyBase.Text
            End Get
            Set(value As String)
                MyBase.Text = If(value, "").Replace(vbCrLf, vbLf).Replace(vbCr, vbLf)
            End Set
        End Property

        ''' <summary>The document as RTF, with its bookmarks and text boxes.</summary>
        <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
        Public Property RtfText As String
            Get
                Dim r As String = _doc.WriteRtf(0, TextLength)
                Dim model = _doc.SaveModel()
                If model = "" Then Return r
                Dim i = r.LastIndexOf("}"c)
                Return r.Substring(0, i) & "{\*\dmodoc " & model & "}" & r.Substring(i)
            End Get
            Set(value As String)
                Dim isRtf = If(value, "").TrimStart().StartsWith("{\rtf")
                _doc.Busy += 1
                Try
                    _doc.ClearModel()
                    If isRtf Then Rtf = value Else MyBase.Text = If(value, "").Replace(vbCrLf, vbLf)
                Finally
                    _doc.Busy -= 1
                End Try
                If isRtf Then _doc.LoadModel(value) Else _doc.SyncText()
                Me.Select(0, 0)
                RaiseEvent DocumentLoaded(Me, EventArgs.Empty)
            End Set
        End Property

        Public Overrides Sub ResetText()
            _doc.Busy += 1
            Try
                MyBase.Text = ""
            Finally
                _doc.Busy -= 1
            End Try
            _doc.ClearModel()
        End Sub

        Public Sub LoadDocument(fileName As String, documentFormat As DocumentFormat)
            Dim content = IO.File.ReadAllText(fileName)
            ' Every format other than PlainText is read as text and handed to RtfText, so an
            ' OpenXml or Html file is not loaded the way DevExpress would load it.
            If documentFormat = DocumentFormat.PlainText Then
                ResetText() : Text = content
                RaiseEvent DocumentLoaded(Me, EventArgs.Empty)
            Else
                RtfText = content
            End If
        End Sub

        ''' <summary>Clipboard data under the Rtf format is pasted as RTF (nothing when it is not RTF),
        ''' other text as text.</summary>
        Public Shadows Sub Paste()
            Dim r = TryCast(Clipboard.GetData(DataFormats.Rtf), String)
            If r Is Nothing OrElse r.TrimStart().StartsWith("{\rtf") Then MyBase.Paste()
        End Sub

        Public Sub SaveDocument(fileName As String, documentFormat As DocumentFormat)
            IO.File.WriteAllText(fileName, If(documentFormat = DocumentFormat.PlainText, Text, RtfText))
        End Sub

        Private ReadOnly Property VBar As ScrollBar
            Get
                Return If(_vscroll Is Nothing, Nothing, TryCast(_vscroll.GetValue(Me), ScrollBar))
            End Get
        End Property

        ''' <summary>Vertical scroll offset in pixels.</summary>
        <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
        Public Property VerticalScrollPosition As Long
            Get
                Dim sb = VBar
                If sb IsNot Nothing Then Return sb.Value
                Return Math.Max(0, -GetPositionFromCharIndex(0).Y)
            End Get
            Set(value As Long)
                Dim sb = VBar
                If sb Is Nothing Then Return
                sb.Value = CInt(Math.Max(sb.Minimum, Math.Min(value, Math.Max(sb.Minimum, sb.Maximum - sb.LargeChange + 1))))
                LayoutShapes()
            End Set
        End Property

        ' ---------------- text boxes on screen ----------------
        Private Sub DropHost(s As Shape)
            If s.Host IsNot Nothing Then
                Controls.Remove(s.Host)
                s.Host.Dispose()
                s.Host = Nothing
            End If
        End Sub

        Private Function MakeHost(s As Shape) As Panel
            Dim p As New Panel()
            Dim box = s.TextBox.Document.Box
            box.Dock = DockStyle.Fill
            p.Controls.Add(box)
            Dim pic As New PictureBox With {.Dock = DockStyle.Top, .SizeMode = PictureBoxSizeMode.Zoom, .Visible = False, .Name = "pic"}
            p.Controls.Add(pic)
            Controls.Add(p)
            Return p
        End Function

        Private _laying As Boolean
        ''' <summary>Places each text box at the right edge, on the line of its anchor; boxes on the
        ''' same lines are stacked.</summary>
        Friend Sub LayoutShapes()
            If _laying OrElse IsDisposed Then Return
            _laying = True
            Try
                Dim placed As New List(Of Rectangle)
                For Each s In _doc.ShapeList.OrderBy(Function(x) x.Anchor.Pos)
                    If s.Host Is Nothing Then s.Host = MakeHost(s)
                    Dim p = s.Host
                    Dim sd = s.TextBox.Document
                    Dim w = Math.Max(60, CInt(s.Size.Width / 300.0F * 96))
                    Dim h = Math.Max(20, CInt(s.Size.Height / 300.0F * 96))
                    Dim pic = CType(p.Controls("pic"), PictureBox)
                    Dim img = sd.Images.Select(Function(i) i.Image).LastOrDefault()
                    pic.Image = img : pic.Visible = img IsNot Nothing
                    If img IsNot Nothing Then pic.Height = Math.Min(img.Height, h)
                    If s.TextBox.HeightRule = TextBoxSizeRule.Auto Then
                        Dim lines = sd.Box.Text.Split(ControlChars.Lf).Length
                        h = Math.Min(800, Math.Max(24, lines * (sd.Box.Font.Height + 1) + 8 + If(img IsNot Nothing, pic.Height, 0)))
                    End If
                    Dim th = Math.Max(1, CInt(s.Line.Thickness))
                    p.Padding = New Padding(th)
                    p.BackColor = If(s.Line.Color.A = 0, BackColor, s.Line.Color)
                    Dim a = Math.Min(s.Anchor.Pos, TextLength)
                    Dim pt = If(TextLength = 0, New Point(0, 0), GetPositionFromCharIndex(Math.Max(0, If(a = TextLength, a - 1, a))))
                    Dim r As New Rectangle(Math.Max(0, ClientSize.Width - w - 20), pt.Y, w, h)
                    For Each q In placed.OrderBy(Function(x) x.Y)
                        If q.IntersectsWith(r) Then r.Y = q.Bottom + 2
                    Next
                    placed.Add(r)
                    p.Bounds = r
                Next
            Catch ex As Exception
            Finally
                _laying = False
            End Try
        End Sub

        Protected Overrides Sub OnVScroll(e As EventArgs)
            MyBase.OnVScroll(e)
            LayoutShapes()
        End Sub
        Protected Overrides Sub OnResize(e As EventArgs)
            MyBase.OnResize(e)
            LayoutShapes()
        End Sub

        ' ---------------- custom marks ----------------
        Protected Overrides Sub WndProc(ByRef m As Message)
            MyBase.WndProc(m)
            If m.Msg = &HF AndAlso CustomMarkDrawEvent IsNot Nothing AndAlso _doc.Marks.Count > 0 AndAlso IsHandleCreated Then
                Try
                    Using g = CreateGraphics()
                        Dim e As New RichEditCustomMarkDrawEventArgs With {.Graphics = g}
                        For Each mk In _doc.Marks
                            Dim pt = GetPositionFromCharIndex(Math.Min(mk.Position.Pos, Math.Max(0, TextLength - 1)))
                            e.VisualInfoCollection.Add(New DevExpress.XtraRichEdit.Layout.Export.CustomMarkVisualInfo With {.Mark = mk, .Bounds = New Rectangle(pt, New Size(2, Font.Height))})
                        Next
                        RaiseEvent CustomMarkDraw(Me, e)
                    End Using
                Catch ex As Exception
                End Try
            End If
        End Sub

        ' ---------------- PDF and printing ----------------
        ''' <summary>The printable content: the text, then each text box (name, text and pictures).</summary>
        Private Iterator Function PrintBlocks() As IEnumerable(Of Object)
            For Each l In Text.Split(ControlChars.Lf)
                Yield l
            Next
            For Each s In _doc.ShapeList.OrderBy(Function(x) x.Anchor.Pos)
                Yield ""
                Yield "[" & s.Name & "]"
                For Each l In s.TextBox.Document.Box.Text.Split(ControlChars.Lf)
                    Yield l
                Next
                For Each i In s.TextBox.Document.Images
                    Yield i.Image
                Next
            Next
        End Function

        Private Shared Function Wrap(line As String, fits As Func(Of String, Boolean)) As List(Of String)
            Dim res As New List(Of String)
            Dim rest = line.Replace(vbTab, "    ")
            While rest.Length > 0 AndAlso Not fits(rest)
                Dim n = rest.Length - 1
                While n > 1 AndAlso Not fits(rest.Substring(0, n)) : n -= 1 : End While
                Dim sp = rest.LastIndexOf(" "c, n - 1)
                If sp > 0 Then n = sp + 1
                res.Add(rest.Substring(0, n).TrimEnd()) : rest = rest.Substring(n)
            End While
            res.Add(rest)
            Return res
        End Function

        ''' <summary>Writes the document as a PDF file (A4 pages, text wrapped, pictures scaled).</summary>
        Public Sub ExportToPdf(fileName As String)
            Using st As New IO.FileStream(fileName, IO.FileMode.Create)
                ExportToPdf(st)
            End Using
        End Sub

        ''' <summary>
        ''' Only the plain text of the document and its text boxes goes into the PDF, in Arial at
        ''' the control's font size clamped to 6–20 pt, plus the text-box pictures; DevExpress
        ''' exports the laid-out document with its formatting.
        ''' </summary>
        Public Sub ExportToPdf(stream As IO.Stream)
            If PdfSharp.Fonts.GlobalFontSettings.FontResolver Is Nothing Then PdfSharp.Fonts.GlobalFontSettings.FontResolver = New PdfSharp.Snippets.Font.FailsafeFontResolver()
            Dim pdf As New PdfSharp.Pdf.PdfDocument()
            Dim xf As New PdfSharp.Drawing.XFont("Arial", Math.Max(6, Math.Min(20, Font.SizeInPoints)))
            Dim margin = 50.0, page As PdfSharp.Pdf.PdfPage = Nothing, gfx As PdfSharp.Drawing.XGraphics = Nothing, y = 0.0
            Dim lineH = xf.GetHeight() * 1.15
            Dim newPage = Sub()
                              If gfx IsNot Nothing Then gfx.Dispose()
                              page = pdf.AddPage() : page.Size = PdfSharp.PageSize.A4
                              gfx = PdfSharp.Drawing.XGraphics.FromPdfPage(page) : y = margin
                          End Sub
            newPage()
            Dim width = page.Width.Point - 2 * margin
            For Each b In PrintBlocks()
                If TypeOf b Is Image Then
                    Dim img = CType(b, Image)
                    Using ms As New IO.MemoryStream()
                        img.Save(ms, Drawing.Imaging.ImageFormat.Png) : ms.Position = 0
                        Dim xi = PdfSharp.Drawing.XImage.FromStream(ms)
                        Dim w = Math.Min(width, img.Width * 0.75), h = w * img.Height / Math.Max(1, img.Width)
                        If y + h > page.Height.Point - margin Then newPage()
                        gfx.DrawImage(xi, margin, y, w, h) : y += h + 4
                    End Using
                Else
                    For Each l In Wrap(CStr(b), Function(t) gfx.MeasureString(t, xf).Width <= width)
                        If y + lineH > page.Height.Point - margin Then newPage()
                        gfx.DrawString(l, xf, PdfSharp.Drawing.XBrushes.Black, New PdfSharp.Drawing.XRect(margin, y, width, lineH), PdfSharp.Drawing.XStringFormats.TopLeft)
                        y += lineH
                    Next
                End If
            Next
            gfx.Dispose()
            pdf.Save(stream, False)
        End Sub

        ''' <summary>Lays the content out on pages: each call draws one page into r and tells
        ''' whether more pages follow.</summary>
        Private Function PageRenderer() As Func(Of Graphics, Rectangle, Boolean)
            Dim items = PrintBlocks().ToList(), idx = 0, pending As New Queue(Of String)
            Return Function(g, r)
                       Dim f = Font, y As Single = r.Top, lh = f.GetHeight(g)
                       While idx < items.Count OrElse pending.Count > 0
                           If pending.Count = 0 Then
                               Dim b = items(idx) : idx += 1
                               If TypeOf b Is Image Then
                                   Dim img = CType(b, Image)
                                   Dim w = Math.Min(r.Width, img.Width), h = CSng(w * img.Height / Math.Max(1, img.Width))
                                   If y + h > r.Bottom AndAlso y > r.Top Then idx -= 1 : Return True
                                   g.DrawImage(img, r.Left, y, w, h) : y += h + 4
                                   Continue While
                               End If
                               For Each l In Wrap(CStr(b), Function(t) g.MeasureString(t, f).Width <= r.Width)
                                   pending.Enqueue(l)
                               Next
                           End If
                           If y + lh > r.Bottom Then Return True
                           g.DrawString(pending.Dequeue(), f, Brushes.Black, r.Left, y) : y += lh
                       End While
                       Return False
                   End Function
        End Function

        ''' <summary>The print document (text and text boxes, wrapped to the page).</summary>
        Friend Function CreatePrintDocument() As PrintDocument
            Dim pd As New PrintDocument()
            Dim render As Func(Of Graphics, Rectangle, Boolean) = Nothing
            AddHandler pd.BeginPrint, Sub() render = PageRenderer()
            AddHandler pd.PrintPage, Sub(sender, e) e.HasMorePages = render(e.Graphics, e.MarginBounds)
            Return pd
        End Function

        ''' <summary>The pages as pictures (A4 at 100 dpi, 1 inch margins).</summary>
        Friend Function RenderPages() As List(Of Bitmap)
            Dim pages As New List(Of Bitmap), render = PageRenderer(), more = True
            While more AndAlso pages.Count < 500
                Dim bmp As New Bitmap(827, 1169)
                Using g = Graphics.FromImage(bmp)
                    g.Clear(Color.White)
                    more = render(g, New Rectangle(100, 100, 627, 969))
                End Using
                pages.Add(bmp)
            End While
            Return pages
        End Function

        ''' <summary>Shows the pages in a preview window; "Print" sends them to a printer.</summary>
        Public Sub ShowPrintPreview()
            ' The preview is a plain form of page bitmaps drawn in the control's font without
            ' character formatting, not the DevExpress print preview.
            Using frm As New Form With {.Text = "Print Preview", .Size = New Size(900, 800), .StartPosition = FormStartPosition.CenterParent}
                Dim flow As New FlowLayoutPanel With {.Dock = DockStyle.Fill, .AutoScroll = True, .BackColor = Color.Gray}
                For Each pg In RenderPages()
                    flow.Controls.Add(New PictureBox With {.Image = pg, .Size = pg.Size, .Margin = New Padding(10)})
                Next
                Dim btn As New Button With {.Text = "Print", .Dock = DockStyle.Top}
                AddHandler btn.Click, Sub()
                                          Try
                                              Using dlg As New PrintDialog With {.Document = CreatePrintDocument()}
                                                  If dlg.ShowDialog(frm) = DialogResult.OK Then dlg.Document.Print()
                                              End Using
                                          Catch ex As Exception
                                              MessageBox.Show(frm, ex.Message, "Print")
                                          End Try
                                      End Sub
                frm.Controls.Add(flow) : frm.Controls.Add(btn)
                frm.ShowDialog(FindForm())
            End Using
        End Sub
    End Class
End Namespace
