' Print preview used by the grid and chart stand-ins (for DevExpress ShowRibbonPrintPreview). Mono's own
' PrintPreviewDialog fails when no printer is installed, so the pages are drawn to A4 bitmaps and shown
' in a plain WinForms window; its Print button sends the same pages to the default printer when one exists.
' This file is compiled into DevExpress.Grid and (linked) into DevExpress.Charts.

Namespace DevExpress.StandIn

    Friend Module PagePreview
        ''' <summary>Draws every page: draw(graphics, marginBounds) returns True while more pages follow.</summary>
        Friend Function RenderPages(draw As Func(Of Graphics, Rectangle, Boolean), reset As Action) As List(Of Bitmap)
            reset?.Invoke()
            Dim pages As New List(Of Bitmap), more As Boolean
            Do
                Dim bmp As New Bitmap(827, 1169) ' A4 at 100 dpi, 0.79" margins like PrintDocument's default
                Using g = Graphics.FromImage(bmp)
                    g.Clear(Color.White)
                    more = draw(g, New Rectangle(79, 79, 669, 1011))
                End Using
                pages.Add(bmp)
            Loop While more AndAlso pages.Count < 1000
            Return pages
        End Function

        Friend Sub Show(owner As Control, title As String, draw As Func(Of Graphics, Rectangle, Boolean), reset As Action)
            Dim pages = RenderPages(draw, reset)
            Using f As New Form With {.Text = "Print Preview - " & title, .Size = New Size(760, 820), .StartPosition = FormStartPosition.CenterParent}
                Dim view As New FlowLayoutPanel With {.Dock = DockStyle.Fill, .AutoScroll = True, .BackColor = Color.DimGray, .FlowDirection = FlowDirection.TopDown, .WrapContents = False}
                For Each p In pages
                    view.Controls.Add(New PictureBox With {.Image = p, .SizeMode = PictureBoxSizeMode.Zoom, .Size = New Size(680, 961), .Margin = New Padding(16)})
                Next
                Dim bar As New FlowLayoutPanel With {.Dock = DockStyle.Top, .Height = 34}
                Dim print As New Button With {.Text = "Print", .Enabled = New PrinterSettings().IsValid}
                Dim close As New Button With {.Text = "Close", .DialogResult = DialogResult.Cancel}
                AddHandler print.Click,
                    Sub()
                        Using doc As New PrintDocument With {.DocumentName = title}
                            AddHandler doc.BeginPrint, Sub() reset?.Invoke()
                            AddHandler doc.PrintPage, Sub(s, e) e.HasMorePages = draw(e.Graphics, e.MarginBounds)
                            doc.Print()
                        End Using
                    End Sub
                bar.Controls.AddRange({print, close, New Label With {.Text = pages.Count & " page(s)", .AutoSize = True, .Padding = New Padding(0, 8, 0, 0)}})
                f.Controls.Add(view)
                f.Controls.Add(bar)
                f.CancelButton = close
                f.ShowDialog(If(owner Is Nothing, Nothing, owner.FindForm()))
            End Using
            For Each p In pages
                p.Dispose()
            Next
        End Sub
    End Module

End Namespace
