' Stands in for DevExpress (XtraPrinting): the XLS and PDF writers of the grid's exports, handed on to
' NPOI (a BIFF .xls workbook) and PdfSharpCore (a PDF table, landscape A4).
Imports NPOI.HSSF.UserModel
Imports NPOI.SS.Util
Imports PdfSharpCore.Drawing
Imports PdfSharpCore.Pdf

Namespace DevExpress.XtraPrinting
    Partial Friend Class ExportTable
        ''' <summary>
        ''' Only SheetName and ShowGridLines are read from the options, and every cell is written as
        ''' a text cell, whereas DevExpress XLS export honours its other options and by default
        ''' (TextExportMode.Value) keeps numbers and dates as values.
        ''' </summary>
        Public Sub WriteXls(path As String, o As XlsExportOptions)
            Dim wb As New HSSFWorkbook()
            Dim bold = wb.CreateCellStyle()
            Dim f = wb.CreateFont()
            f.IsBold = True
            bold.SetFont(f)
            Dim baseName = WorkbookUtil.CreateSafeSheetName(If(String.IsNullOrEmpty(o?.SheetName), "Sheet", o.SheetName))
            Dim sheetRows = 65535
            Dim part = 0
            Do
                ' A BIFF sheet holds 65536 rows: the rest go on further sheets.
                Dim name = If(part = 0, baseName, WorkbookUtil.CreateSafeSheetName(Left(baseName, 25) & " (" & (part + 1) & ")"))
                Dim sh = wb.CreateSheet(name)
                sh.DisplayGridlines = o Is Nothing OrElse o.ShowGridLines
                Dim head = sh.CreateRow(0)
                For c = 0 To Captions.Length - 1
                    Dim cell = head.CreateCell(c)
                    cell.SetCellValue(Captions(c))
                    cell.CellStyle = bold
                    sh.SetColumnWidth(c, Math.Min(255, Widths(c) \ 7 + 2) * 256)
                Next
                Dim first = part * sheetRows
                For r = first To Math.Min(Rows.Count, first + sheetRows) - 1
                    Dim row = sh.CreateRow(r - first + 1)
                    For c = 0 To Captions.Length - 1
                        row.CreateCell(c).SetCellValue(Rows(r)(c))
                    Next
                Next
                part += 1
            Loop While part * sheetRows < Rows.Count
            Using fs As New System.IO.FileStream(path, System.IO.FileMode.Create, System.IO.FileAccess.Write)
                wb.Write(fs)
            End Using
        End Sub

        Private Shared Function PdfFont(size As Double, style As XFontStyle) As XFont
            Try
                Return New XFont("Liberation Sans", size, style)
            Catch ex As Exception
                Return New XFont("DejaVu Sans", size, style)
            End Try
        End Function

        ''' <summary>Cuts a text to fit a width, ending it with "..." when cut.</summary>
        Private Shared Function Fit(g As XGraphics, s As String, font As XFont, width As Double) As String
            If g.MeasureString(s, font).Width <= width Then Return s
            Dim n = s.Length
            Do While n > 0 AndAlso g.MeasureString(s.Substring(0, n) & "...", font).Width > width
                n -= 1
            Loop
            Return s.Substring(0, n) & "..."
        End Function

        Public Sub WritePdf(path As String)
            Dim doc As New PdfDocument()
            Dim font = PdfFont(8, XFontStyle.Regular)
            Dim headFont = PdfFont(8, XFontStyle.Bold)
            Const margin As Double = 30, rowH As Double = 14
            Dim total = Math.Max(1, Widths.Sum())
            Dim page As PdfPage = Nothing
            Dim g As XGraphics = Nothing
            Dim y As Double = 0
            Dim colW As Double() = Nothing
            Dim drawRow = Sub(values As String(), isHead As Boolean)
                              Dim x = margin
                              If isHead Then g.DrawRectangle(XBrushes.LightGray, margin, y, colW.Sum(), rowH)
                              For c = 0 To values.Length - 1
                                  g.DrawRectangle(XPens.Gray, x, y, colW(c), rowH)
                                  Dim fnt = If(isHead, headFont, font)
                                  g.DrawString(Fit(g, values(c), fnt, colW(c) - 4), fnt, XBrushes.Black, New XRect(x + 2, y, colW(c) - 4, rowH), XStringFormats.CenterLeft)
                                  x += colW(c)
                              Next
                              y += rowH
                          End Sub
            Dim newPage = Sub()
                              g?.Dispose()
                              page = doc.AddPage()
                              page.Size = PdfSharpCore.PageSize.A4
                              page.Orientation = PdfSharpCore.PageOrientation.Landscape
                              g = XGraphics.FromPdfPage(page)
                              Dim usable = page.Width.Point - 2 * margin
                              colW = Widths.Select(Function(w) usable * w / total).ToArray()
                              y = margin
                              drawRow(Captions, True)
                          End Sub
            newPage()
            For Each r In Rows
                If y + rowH > page.Height.Point - margin Then newPage()
                drawRow(r, False)
            Next
            g.Dispose()
            doc.Save(path)
        End Sub
    End Class
End Namespace
