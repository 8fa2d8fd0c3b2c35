' Stand-in for the print preview of DevExpress.XtraPrinting (not to be had here), shared by the
' grid, pivot grid and chart stand-ins: the control draws its pages and they are shown in a
' print preview. Where no printer is installed (Mono lays out no PrintDocument then) the pages
' are drawn as images in a preview window of their own.
Namespace DevExpress.XtraPrinting

    Friend Module PrintPreview

        ''' <summary>Shows the pages drawPage draws (into the page's margin bounds; True while pages remain)
        ''' over the form of owner; restart, where given, is called before the first page.</summary>
        Friend Sub Show(ByVal owner As Control, ByVal drawPage As Func(Of Graphics, Rectangle, Boolean), Optional ByVal restart As Action = Nothing)
            Dim title = If(owner.FindForm()?.Text, "")
            restart?.Invoke()
            If New Printing.PrinterSettings().IsValid Then
                Using doc As New Printing.PrintDocument With {.DocumentName = title}, dlg As New PrintPreviewDialog With {.Document = doc}
                    AddHandler doc.BeginPrint, Sub() restart?.Invoke()
                    AddHandler doc.PrintPage, Sub(s, pe) pe.HasMorePages = drawPage(pe.Graphics, pe.MarginBounds)
                    dlg.ShowDialog(owner.FindForm())
                End Using
                Return
            End If
            Using f As New Form With {.Text = "Print preview " & title, .Size = New Size(900, 700), .StartPosition = FormStartPosition.CenterParent}
                Dim pages As New FlowLayoutPanel With {.Dock = DockStyle.Fill, .AutoScroll = True, .FlowDirection = FlowDirection.TopDown, .WrapContents = False, .BackColor = SystemColors.AppWorkspace}
                Dim more As Boolean = True
                While more
                    Dim page As New Bitmap(827, 1169)
                    Using g = Graphics.FromImage(page)
                        g.Clear(Color.White)
                        more = drawPage(g, New Rectangle(60, 60, 707, 1049))
                    End Using
                    pages.Controls.Add(New PictureBox With {.Image = page, .Size = page.Size, .Margin = New Padding(20)})
                End While
                f.Controls.Add(pages)
                f.ShowDialog(owner.FindForm())
            End Using
        End Sub

    End Module

End Namespace
