' Stand-in for FarPoint Spread (not available here): printing (PrintDocument or a plain image PDF), SaveExcel (tab text) and Open (plain XML).
Imports System.Drawing
Imports System.Drawing.Printing
Imports System.IO
Imports System.Text
Imports System.Windows.Forms
Imports System.Xml.Linq

Namespace FarPoint.Win.Spread

    ''' <summary>Print margins (1/100 inch).</summary>
    Public Class PrintMargin
        Public Property Top As Integer = 50
        Public Property Bottom As Integer = 50
        Public Property Left As Integer = 50
        Public Property Right As Integer = 50
        Public Property Header As Integer
        Public Property Footer As Integer
    End Class

    Public Enum PrintPageOrder
        Auto
        DownThenOver
        OverThenDown
    End Enum

    Public Class NoPrinterPrintInfo
        Public Property Bounds As Rectangle
        Public Property HardMarginX As Single
        Public Property HardMarginY As Single
        Public Property SupportColor As Boolean
    End Class

    Public MustInherit Class SmartPrintRule
        Public Property ResetOption As ResetOption
    End Class

    ''' <summary>Shrinks from StartFactor to EndFactor by Interval until a page fits.</summary>
    Public Class ScaleRule
        Inherits SmartPrintRule
        Public Property StartFactor As Single
        Public Property EndFactor As Single
        Public Property Interval As Single

        Public Sub New(resetOption As ResetOption, startFactor As Single, endFactor As Single, interval As Single)
            Me.ResetOption = resetOption : Me.StartFactor = startFactor : Me.EndFactor = endFactor : Me.Interval = interval
        End Sub
    End Class

    ''' <summary>Fits column widths to their text when printing.</summary>
    Public Class BestFitColumnRule
        Inherits SmartPrintRule

        Public Sub New(resetOption As ResetOption)
            Me.ResetOption = resetOption
        End Sub
    End Class

    Public Class SmartPrintRulesCollection
        Inherits List(Of SmartPrintRule)
    End Class

    ''' <summary>
    ''' PrintSheet, Paginate and RenderPage never read Footer, Centering, PageOrder, ShowShadows,
    ''' UseMax or the margin's Header and Footer values, so this stub prints no footer and always
    ''' lays pages out column band by row band, unlike FarPoint Spread, which applies these
    ''' settings.
    ''' </summary>
    Public Class PrintInfo
        Public Property Header As String = ""
        Public Property Footer As String = ""
        Public Property Orientation As PrintOrientation
        Public Property Margin As New PrintMargin
        Public Property ShowColumnHeader As PrintHeader
        Public Property ShowRowHeader As PrintHeader
        Public Property ShowGrid As Boolean = True
        Public Property ShowBorder As Boolean = True
        Public Property ShowColor As Boolean = True
        Public Property ShowShadows As Boolean
        Public Property Centering As Centering
        Public Property PrintType As PrintType
        Public Property UseSmartPrint As Boolean
        Public Property UseMax As Boolean = True
        Public Property SmartPrintRules As New SmartPrintRulesCollection
        Public Property SmartPrintPagesWide As Integer = 1
        Public Property SmartPrintPagesTall As Integer = 1
        Public Property ZoomFactor As Single = 1
        Public Property Preview As Boolean
        Public Property Printer As String = ""
        Public Property JobName As String = ""
        Public Property PrintToPdf As Boolean
        Public Property PdfFileName As String = ""
        ''' <summary>
        ''' WritePdf never reads PdfSecurity, so PDFs from this stub are written without encryption
        ''' or permissions, unlike FarPoint Spread, which uses this setting to protect the PDF it
        ''' writes.
        ''' </summary>
        Public Property PdfSecurity As Object
        Public Property NoPrinterSetting As NoPrinterPrintInfo
        Public Property PageOrder As PrintPageOrder
        Public Property ShowPrintDialog As Boolean
        Public Property PageStart As Integer = -1
        Public Property PageEnd As Integer = -1
    End Class

    Partial Public Class FpSpread

        ''' <summary>One page: the sheet, the page's rows and columns, the scale.</summary>
        Private Class PrintPage
            Public Sheet As SheetView, Rows As List(Of Integer), Cols As List(Of Integer), Scale As Single, Number As Integer
        End Class

        ''' <summary>Prints a sheet (sheetIndex &lt; 0: every sheet). With PrintInfo.PrintToPdf it writes a PDF to PdfFileName.</summary>
        Public Sub PrintSheet(sheetIndex As Integer)
            StopCellEditing()
            Dim sheets = If(sheetIndex < 0, sheetsObj.ToList(), New List(Of SheetView) From {sheetsObj(sheetIndex)})
            Dim info = sheets(0).PrintInfo
            Dim paper = If(info.Orientation = PrintOrientation.Landscape, New Size(1169, 827), New Size(827, 1169))
            Dim pages As New List(Of PrintPage)
            For Each s In sheets
                pages.AddRange(Paginate(s, paper))
            Next
            For i = 0 To pages.Count - 1
                pages(i).Number = i + 1
            Next
            If info.PageStart > 0 Then pages = pages.Where(Function(p) p.Number >= info.PageStart AndAlso (info.PageEnd <= 0 OrElse p.Number <= info.PageEnd)).ToList()
            If info.PrintToPdf Then
                WritePdf(info.PdfFileName, pages, paper, pages.Count)
                Return
            End If
            Using doc As New PrintDocument
                doc.DocumentName = If(info.JobName = "", sheets(0).SheetName, info.JobName)
                If info.Printer <> "" Then doc.PrinterSettings.PrinterName = info.Printer
                doc.DefaultPageSettings.Landscape = info.Orientation = PrintOrientation.Landscape
                Dim k = 0
                AddHandler doc.PrintPage, Sub(o, e)
                                              ' Mono's printer graphics clips text to an empty area: the page is drawn on a
                                              ' bitmap, as for PDF, and the bitmap is printed.
                                              Using bmp = PageImage(pages(k), paper, pages.Count)
                                                  e.Graphics.DrawImage(bmp, New Rectangle(Point.Empty, paper))
                                              End Using
                                              k += 1
                                              e.HasMorePages = k < pages.Count
                                          End Sub
                If info.ShowPrintDialog Then
                    Using pd As New PrintDialog With {.Document = doc, .UseEXDialog = True}
                        If pd.ShowDialog(FindForm()) <> DialogResult.OK Then Return
                    End Using
                End If
                If info.Preview Then
                    Using dlg As New PrintPreviewDialog With {.Document = doc}
                        dlg.ShowDialog(FindForm())
                    End Using
                ElseIf pages.Count > 0 Then
                    doc.Print()
                End If
            End Using
        End Sub

        Private Shared Function PrintedRows(s As SheetView) As List(Of Integer)
            Dim last = If(s.PrintInfo.PrintType = PrintType.All, s.RowCount - 1, s.GetLastNonEmptyRow(NonEmptyItemFlag.Data))
            Return Enumerable.Range(0, Math.Max(0, last + 1)).Where(Function(r) s.ownRows(r).Visible AndAlso s.ownRows(r).Height > 0).ToList()
        End Function

        Private Shared Function ShowsColHeader(s As SheetView) As Boolean
            Return s.PrintInfo.ShowColumnHeader = PrintHeader.Show OrElse (s.PrintInfo.ShowColumnHeader = PrintHeader.Inherit AndAlso s.ColumnHeader.Visible)
        End Function
        Private Shared Function ShowsRowHeader(s As SheetView) As Boolean
            Return s.PrintInfo.ShowRowHeader = PrintHeader.Show OrElse (s.PrintInfo.ShowRowHeader = PrintHeader.Inherit AndAlso s.RowHeader.Visible)
        End Function

        ''' <summary>Sets the scale (smart print rules) and splits rows and columns into pages.</summary>
        Private Function Paginate(s As SheetView, paper As Size) As List(Of PrintPage)
            Dim info = s.PrintInfo
            If info.UseSmartPrint AndAlso info.SmartPrintRules.OfType(Of BestFitColumnRule).Any() Then
                For c = 0 To s.ColumnCount - 1
                    If s.ownCols(c).Visible Then s.ownCols(c).Width = Math.Max(s.ownCols(c).Width, s.GetPreferredColumnWidth(c))
                Next
            End If
            Dim rows = PrintedRows(s)
            Dim cols = Enumerable.Range(0, s.ColumnCount).Where(Function(c) s.ownCols(c).Visible AndAlso s.ownCols(c).Width > 0).ToList()
            Dim headH = If(ShowsColHeader(s), s.ColumnHeader.ownRows.Where(Function(r) r.Visible).Sum(Function(r) r.Height), 0)
            Dim headW = If(ShowsRowHeader(s), s.RowHeader.ownCols.Where(Function(c) c.Visible).Sum(Function(c) c.Width), 0)
            Dim areaW = paper.Width - info.Margin.Left - info.Margin.Right
            Dim areaH = paper.Height - info.Margin.Top - info.Margin.Bottom - HeaderLines(info.Header, 1, 1).Count * 16
            Dim totalW = headW + cols.Sum(Function(c) s.ownCols(c).Width)
            Dim totalH = headH + rows.Sum(Function(r) s.ownRows(r).Height)
            Dim scale = If(info.ZoomFactor > 0, info.ZoomFactor, 1.0F)
            If info.UseSmartPrint Then
                For Each rule In info.SmartPrintRules.OfType(Of ScaleRule)()
                    scale = rule.StartFactor
                    Do While scale - rule.Interval >= rule.EndFactor AndAlso
                          (totalW * scale > areaW * Math.Max(1, info.SmartPrintPagesWide) OrElse (info.SmartPrintPagesTall > 0 AndAlso totalH * scale > areaH * info.SmartPrintPagesTall))
                        scale -= Math.Max(0.01F, rule.Interval)
                    Loop
                Next
            End If
            Dim rowChunks = Chunk(rows, Function(r) s.ownRows(r).Height * scale, areaH - headH * scale)
            Dim colChunks = Chunk(cols, Function(c) s.ownCols(c).Width * scale, areaW - headW * scale)
            Dim pages As New List(Of PrintPage)
            For Each cc In colChunks
                For Each rc In rowChunks
                    pages.Add(New PrintPage With {.Sheet = s, .Rows = rc, .Cols = cc, .Scale = scale})
                Next
            Next
            Return pages
        End Function

        Private Shared Function Chunk(items As List(Of Integer), size As Func(Of Integer, Single), limit As Single) As List(Of List(Of Integer))
            Dim chunks As New List(Of List(Of Integer)) From {New List(Of Integer)}
            Dim used As Single = 0
            For Each i In items
                If chunks.Last().Count > 0 AndAlso used + size(i) > limit Then chunks.Add(New List(Of Integer)) : used = 0
                chunks.Last().Add(i)
                used += size(i)
            Next
            Return chunks
        End Function

        Private Shared Function ToBands(items As List(Of Integer), size As Func(Of Integer, Single), start As Integer) As List(Of Band)
            Dim list As New List(Of Band)
            Dim p = start
            For Each i In items
                list.Add(New Band With {.Index = i, .Pos = p, .Size = CInt(size(i))})
                p += CInt(size(i))
            Next
            Return list
        End Function

        ''' <summary>Draws one page (coordinates in 1/100 inch).</summary>
        Private Sub RenderPage(g As Graphics, page As PrintPage, pageCount As Integer)
            Dim s = page.Sheet, info = s.PrintInfo
            Dim y As Single = info.Margin.Top
            For Each ln In HeaderLines(info.Header, page.Number, pageCount)
                Dim f = New Font(If(ln.FontName, Font.FontFamily.Name), ln.FontSize, If(ln.Bold, FontStyle.Bold, FontStyle.Regular))
                For Each part In ln.Parts
                    Dim fmt As New StringFormat With {.Alignment = part.Item2}
                    g.DrawString(part.Item1, f, Brushes.Black, New RectangleF(info.Margin.Left, y, g.VisibleClipBounds.Width - info.Margin.Left - info.Margin.Right, f.GetHeight(g) + 2), fmt)
                Next
                y += f.GetHeight(g) + 2
                f.Dispose()
            Next
            Dim headH = If(ShowsColHeader(s), CInt(s.ColumnHeader.ownRows.Where(Function(r) r.Visible).Sum(Function(r) r.Height)), 0)
            Dim headW = If(ShowsRowHeader(s), CInt(s.RowHeader.ownCols.Where(Function(c) c.Visible).Sum(Function(c) c.Width)), 0)
            Dim state = g.Save()
            g.TranslateTransform(info.Margin.Left, y)
            g.ScaleTransform(page.Scale, page.Scale)
            Dim rows = ToBands(page.Rows, Function(r) s.ownRows(r).Height, headH)
            Dim cols = ToBands(page.Cols, Function(c) s.ownCols(c).Width, headW)
            printGrid = info.ShowGrid
            Try
                DrawArea(g, s, rows, cols, False)
                If headH > 0 Then DrawArea(g, s.ColumnHeader, ToBands(Enumerable.Range(0, s.ColumnHeader.RowCount).Where(Function(r) s.ColumnHeader.ownRows(r).Visible).ToList(), Function(r) s.ColumnHeader.ownRows(r).Height, 0), cols, False)
                If headW > 0 Then DrawArea(g, s.RowHeader, rows, ToBands(Enumerable.Range(0, s.RowHeader.ColumnCount).Where(Function(c) s.RowHeader.ownCols(c).Visible).ToList(), Function(c) s.RowHeader.ownCols(c).Width, 0), False)
            Finally
                printGrid = True
                g.Restore(state)
            End Try
        End Sub

        Private Class HeaderLine
            ' The line's text in parts, each at the alignment (/l /c /r) it follows, as the grid places them on one line
            Public Parts As New List(Of Tuple(Of String, StringAlignment)), Align As StringAlignment = StringAlignment.Near, FontName As String, FontSize As Single = 9, Bold As Boolean
        End Class

        ''' <summary>Parses header control codes (/n line, /l /c /r alignment, /fn"font" /fz"size" /fb1 bold, /p page, /pc page count, // is /) into lines.</summary>
        Private Shared Function HeaderLines(header As String, page As Integer, pageCount As Integer) As List(Of HeaderLine)
            Dim lines As New List(Of HeaderLine)
            If String.IsNullOrEmpty(header) Then Return lines
            Dim cur As New HeaderLine
            Dim sb As New StringBuilder
            Dim i = 0
            Dim cut = Sub()
                          If sb.Length > 0 Then cur.Parts.Add(Tuple.Create(sb.ToString(), cur.Align))
                          sb.Clear()
                      End Sub
            Dim quoted = Function() As String
                             If i < header.Length AndAlso header(i) = """"c Then
                                 Dim j = header.IndexOf(""""c, i + 1)
                                 If j < 0 Then j = header.Length
                                 Dim v = header.Substring(i + 1, j - i - 1)
                                 i = j + 1
                                 Return v
                             End If
                             Return ""
                         End Function
            Do While i < header.Length
                Dim ch = header(i)
                If ch <> "/"c OrElse i + 1 >= header.Length Then sb.Append(ch) : i += 1 : Continue Do
                Dim code = header(i + 1)
                i += 2
                Select Case code
                    Case "/"c : sb.Append("/"c)
                    Case "n"c : cut() : lines.Add(cur) : cur = New HeaderLine With {.FontName = cur.FontName, .FontSize = cur.FontSize, .Bold = cur.Bold}
                    Case "l"c : cut() : cur.Align = StringAlignment.Near
                    Case "c"c : cut() : cur.Align = StringAlignment.Center
                    Case "r"c : cut() : cur.Align = StringAlignment.Far
                    Case "p"c
                        If i < header.Length AndAlso header(i) = "c"c Then i += 1 : sb.Append(pageCount) Else sb.Append(page)
                    Case "d"c, "t"c
                        If i < header.Length Then i += 1
                        sb.Append(If(code = "d"c, Date.Today.ToString("yyyy-MM-dd"), Date.Now.ToString("HH:mm")))
                    Case "f"c
                        Dim k = If(i < header.Length, header(i), " "c)
                        i += 1
                        Select Case k
                            Case "n"c : cur.FontName = quoted()
                            Case "z"c
                                Dim sz As Single
                                If Single.TryParse(quoted(), sz) Then cur.FontSize = sz
                            Case "b"c
                                If i < header.Length Then cur.Bold = header(i) = "1"c : i += 1
                            Case "i"c, "u"c, "k"c, "s"c
                                If i < header.Length AndAlso Char.IsDigit(header(i)) Then i += 1
                        End Select
                    Case Else
                        sb.Append("/"c).Append(code)
                End Select
            Loop
            cut()
            If cur.Parts.Any(Function(p) p.Item1.Trim() <> "") Then lines.Add(cur)
            Return lines
        End Function

        ''' <summary>One page drawn on a bitmap at twice the page's resolution.</summary>
        Private Function PageImage(p As PrintPage, paper As Size, pageCount As Integer) As Bitmap
            Dim bmp As New Bitmap(paper.Width * PageDpi, paper.Height * PageDpi)
            Using g = Graphics.FromImage(bmp)
                g.Clear(Color.White)
                g.ScaleTransform(PageDpi, PageDpi)
                RenderPage(g, p, pageCount)
            End Using
            Return bmp
        End Function

        Private Const PageDpi = 2

        ''' <summary>Writes a PDF with one picture (JPEG) per page.</summary>
        Private Sub WritePdf(fileName As String, pages As List(Of PrintPage), paper As Size, pageCount As Integer)
            Dim offsets As New List(Of Long)
            Using fs As New FileStream(fileName, FileMode.Create)
                Dim put = Sub(t As String)
                              Dim b = Encoding.ASCII.GetBytes(t)
                              fs.Write(b, 0, b.Length)
                          End Sub
                Dim obj = Sub(t As String)
                              offsets.Add(fs.Position)
                              put($"{offsets.Count} 0 obj" & vbLf & t & vbLf & "endobj" & vbLf)
                          End Sub
                put("%PDF-1.4" & vbLf)
                Dim w = paper.Width * 72 \ 100, h = paper.Height * 72 \ 100
                obj("<< /Type /Catalog /Pages 2 0 R >>")
                obj($"<< /Type /Pages /Kids [{String.Join(" ", pages.Select(Function(p, i) $"{3 + i * 3} 0 R"))}] /Count {pages.Count} >>")
                ' Each page is written as one JPEG picture of the rendered bitmap, so text in this
                ' stub's PDF can't be selected or searched, unlike FarPoint Spread's PDF output,
                ' which keeps text as text.
                For Each p In pages
                    Dim n = offsets.Count + 1
                    Dim jpg As Byte()
                    Using bmp = PageImage(p, paper, pageCount)
                        Using ms As New MemoryStream
                            bmp.Save(ms, Imaging.ImageFormat.Jpeg)
                            jpg = ms.ToArray()
                        End Using
                    End Using
                    obj($"<< /Type /Page /Parent 2 0 R /MediaBox [0 0 {w} {h}] /Resources << /XObject << /Im{n} {n + 2} 0 R >> >> /Contents {n + 1} 0 R >>")
                    Dim content = $"q {w} 0 0 {h} 0 0 cm /Im{n} Do Q"
                    obj($"<< /Length {content.Length} >>" & vbLf & "stream" & vbLf & content & vbLf & "endstream")
                    offsets.Add(fs.Position)
                    put($"{offsets.Count} 0 obj" & vbLf & $"<< /Type /XObject /Subtype /Image /Width {paper.Width * PageDpi} /Height {paper.Height * PageDpi} /ColorSpace /DeviceRGB /BitsPerComponent 8 /Filter /DCTDecode /Length {jpg.Length} >>" & vbLf & "stream" & vbLf)
                    fs.Write(jpg, 0, jpg.Length)
                    put(vbLf & "endstream" & vbLf & "endobj" & vbLf)
                Next
                Dim xref = fs.Position
                put($"xref" & vbLf & $"0 {offsets.Count + 1}" & vbLf & "0000000000 65535 f " & vbLf)
                For Each o In offsets
                    put(o.ToString("0000000000") & " 00000 n " & vbLf)
                Next
                put($"trailer << /Size {offsets.Count + 1} /Root 1 0 R >>" & vbLf & "startxref" & vbLf & xref & vbLf & "%%EOF" & vbLf)
            End Using
        End Sub

        ' ---- Files ----

        ''' <summary>Writes every sheet as tab-separated text (UTF-8): one line of column headers, then one line per row.</summary>
        Public Function SaveExcel(fileName As String) As Boolean
            Return SaveExcel(fileName, Excel.ExcelSaveFlags.SaveCustomColumnHeaders)
        End Function

        Public Function SaveExcel(fileName As String, headers As Model.IncludeHeaders) As Boolean
            Return SaveExcel(fileName, If(headers = Model.IncludeHeaders.None, Excel.ExcelSaveFlags.NoFlagsSet, Excel.ExcelSaveFlags.SaveCustomColumnHeaders))
        End Function

        ''' <summary>
        ''' This stub writes UTF-8 text with a byte order mark, tab-separated and one line per row,
        ''' whatever the file extension, unlike FarPoint Spread, whose SaveExcel writes an Excel
        ''' workbook; flags other than SaveCustomColumnHeaders are ignored, and formatting, formulas
        ''' and spans are not saved.
        ''' </summary>
        Public Function SaveExcel(fileName As String, flags As Excel.ExcelSaveFlags) As Boolean
            StopCellEditing()
            Dim sb As New StringBuilder
            For Each s In sheetsObj
                If sheetsObj.Count > 1 Then sb.AppendLine(s.SheetName)
                Dim cols = Enumerable.Range(0, s.ColumnCount).Where(Function(c) s.ownCols(c).Visible).ToList()
                If (flags And Excel.ExcelSaveFlags.SaveCustomColumnHeaders) <> 0 Then
                    For hr = 0 To s.ColumnHeader.RowCount - 1
                        Dim h = hr
                        sb.AppendLine(String.Join(vbTab, cols.Select(Function(c) Clean(If(h = s.ColumnHeader.RowCount - 1, s.ownCols(c).Label, s.ColumnHeader.GetText(h, c))))))
                    Next
                End If
                For r = 0 To s.GetLastNonEmptyRow(NonEmptyItemFlag.Data)
                    Dim row = r
                    sb.AppendLine(String.Join(vbTab, cols.Select(Function(c) Clean(s.GetText(row, c)))))
                Next
                If sheetsObj.Count > 1 Then sb.AppendLine()
            Next
            File.WriteAllText(fileName, sb.ToString(), New UTF8Encoding(True))
            Return True
        End Function

        Private Shared Function Clean(t As String) As String
            Return t.Replace(vbTab, " ").Replace(vbCr, " ").Replace(vbLf, " ")
        End Function

        ''' <summary>
        ''' Reads a sheet template file (XML):
        ''' &lt;Spread&gt;&lt;Sheet Name RowCount ColumnCount&gt;&lt;Column Index Width Label/&gt;&lt;Row Index Height/&gt;
        ''' &lt;Cell Row Column Value Tag RowSpan ColumnSpan/&gt;&lt;/Sheet&gt;&lt;/Spread&gt;
        ''' </summary>
        Public Sub Open(fileName As String)
            ' This stub reads only the small schema in the summary and skips any other element or
            ' attribute, unlike FarPoint Spread, whose Open loads the Spread XML format with
            ' styles and other sheet settings.
            Dim doc = XDocument.Load(fileName)
            sheetsObj.Clear()
            For Each xs As XElement In doc.Root.Elements("Sheet")
                Dim s As New SheetView
                s.SheetName = If(CStr(xs.Attribute("Name")), "Sheet" & (sheetsObj.Count + 1))
                s.RowCount = CInt(If(xs.Attribute("RowCount")?.Value, "0"))
                s.ColumnCount = CInt(If(xs.Attribute("ColumnCount")?.Value, "0"))
                For Each xc As XElement In xs.Elements("Column")
                    Dim col = s.Columns(CInt(xc.Attribute("Index").Value))
                    If xc.Attribute("Width") IsNot Nothing Then col.Width = CSng(Val(xc.Attribute("Width").Value))
                    If xc.Attribute("Label") IsNot Nothing Then col.Label = xc.Attribute("Label").Value
                Next
                For Each xr In xs.Elements("Row")
                    If xr.Attribute("Height") IsNot Nothing Then s.Rows(CInt(xr.Attribute("Index").Value)).Height = CSng(Val(xr.Attribute("Height").Value))
                Next
                For Each xc In xs.Elements("Cell")
                    Dim cell = s.Cells(CInt(xc.Attribute("Row").Value), CInt(xc.Attribute("Column").Value))
                    If xc.Attribute("Value") IsNot Nothing Then cell.Value = xc.Attribute("Value").Value
                    If xc.Attribute("Tag") IsNot Nothing Then cell.Tag = xc.Attribute("Tag").Value
                    If xc.Attribute("RowSpan") IsNot Nothing Then cell.RowSpan = CInt(xc.Attribute("RowSpan").Value)
                    If xc.Attribute("ColumnSpan") IsNot Nothing Then cell.ColumnSpan = CInt(xc.Attribute("ColumnSpan").Value)
                Next
                sheetsObj.Add(s)
            Next
            activeIndex = 0
            LayoutChanged()
        End Sub

    End Class

End Namespace
