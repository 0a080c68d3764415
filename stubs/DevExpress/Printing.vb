' Stands in for DevExpress (XtraPrinting and the grid's exports): writes the grid's visible columns and
' rows as HTML, RTF, XLS and PDF files. Only the members the program uses.

Namespace DevExpress.XtraPrinting
    ''' <summary>The exports always write the cells' display texts.</summary>
    Public Enum TextExportMode
        ''' <summary>
        ''' DevExpress's TextExportMode also has a Value member, which exports the cells' underlying
        ''' values; this stub defines only Text.
        ''' </summary>
        Text
    End Enum

    Public Class HtmlExportOptions
        Public Sub New(characterSet As String, title As String)
            Me.CharacterSet = characterSet : Me.Title = title
        End Sub
        Public ReadOnly Property CharacterSet As String
        Public ReadOnly Property Title As String
    End Class

    Public Class XlsExportOptions
        ''' <summary>
        ''' This stub ignores the text export mode argument, unlike DevExpress, whose
        ''' XlsExportOptions keeps it in its TextExportMode property.
        ''' </summary>
        Public Sub New(textExportMode As TextExportMode, showGridLines As Boolean)
            Me.ShowGridLines = showGridLines
        End Sub
        Public ReadOnly Property ShowGridLines As Boolean
        Public Property SheetName As String = "Sheet"
    End Class

    ''' <summary>The grid's table as captions and display texts, and the writers of each format.</summary>
    Partial Friend Class ExportTable
        Public Captions As String()
        Public Widths As Integer()
        Public Rows As New List(Of String())

        Public Sub New(view As DevExpress.XtraGrid.Views.Grid.GridView)
            Dim cols = view.VisibleColumns()
            Captions = cols.Select(Function(c) c.GetCaption()).ToArray()
            Widths = cols.Select(Function(c) Math.Max(30, c.Width)).ToArray()
            For r = 0 To view.RowCount - 1
                Dim row = r
                Rows.Add(cols.Select(Function(c) view.GetRowCellDisplayText(row, c)).ToArray())
            Next
        End Sub

        Public Sub WriteHtml(path As String, o As HtmlExportOptions)
            Dim enc As Encoding = Encoding.UTF8
            Try
                If Not String.IsNullOrEmpty(o?.CharacterSet) Then enc = Encoding.GetEncoding(o.CharacterSet)
            Catch ex As ArgumentException
            End Try
            Dim esc = Function(s As String) System.Net.WebUtility.HtmlEncode(s)
            Using w As New StreamWriter(path, False, enc)
                w.WriteLine("<!DOCTYPE html>")
                w.WriteLine("<html><head><meta http-equiv=""Content-Type"" content=""text/html; charset=" & enc.WebName & """>")
                w.WriteLine("<title>" & esc(If(o?.Title, "")) & "</title>")
                w.WriteLine("<style>table{border-collapse:collapse}th,td{border:1px solid #a0a0a0;padding:2px 6px;font:9pt Tahoma,sans-serif;text-align:left}th{background:#e0e0e0}</style>")
                w.WriteLine("</head><body><table>")
                w.WriteLine("<tr>" & String.Concat(Captions.Select(Function(c) "<th>" & esc(c) & "</th>")) & "</tr>")
                For Each r In Rows
                    w.WriteLine("<tr>" & String.Concat(r.Select(Function(c) "<td>" & esc(c) & "</td>")) & "</tr>")
                Next
                w.WriteLine("</table></body></html>")
            End Using
        End Sub

        Private Shared Function RtfText(s As String) As String
            Dim b As New StringBuilder
            For Each ch In s
                Select Case ch
                    Case "\"c, "{"c, "}"c : b.Append("\"c).Append(ch)
                    Case ControlChars.Cr
                    Case ControlChars.Lf : b.Append("\line ")
                    Case Else
                        If AscW(ch) < 128 Then b.Append(ch) Else b.Append("\u").Append(CShort(AscW(ch) - If(AscW(ch) > 32767, 65536, 0))).Append("?")
                End Select
            Next
            Return b.ToString()
        End Function

        Public Sub WriteRtf(path As String)
            Dim total = Math.Max(1, Widths.Sum())
            Dim edges As New List(Of Integer)
            Dim x = 0
            For Each wd In Widths
                x += Math.Max(600, wd * 13600 \ total)
                edges.Add(x)
            Next
            Dim cells = String.Concat(edges.Select(Function(e) "\clbrdrt\brdrs\clbrdrl\brdrs\clbrdrb\brdrs\clbrdrr\brdrs\cellx" & e))
            Using w As New StreamWriter(path, False, Encoding.ASCII)
                w.WriteLine("{\rtf1\ansi\ansicpg1252\deff0{\fonttbl{\f0\fswiss Arial;}}\paperw16838\paperh11906\margl567\margr567\landscape\f0\fs18")
                Dim writeRow = Sub(values As String(), bold As Boolean)
                                   w.Write("\trowd\trgaph60" & cells)
                                   For Each v In values
                                       w.Write("\pard\intbl" & If(bold, "\b ", " ") & RtfText(v) & If(bold, "\b0", "") & "\cell")
                                   Next
                                   w.WriteLine("\row")
                               End Sub
                writeRow(Captions, True)
                For Each r In Rows
                    writeRow(r, False)
                Next
                w.WriteLine("\pard\par}")
            End Using
        End Sub
    End Class
End Namespace

Namespace DevExpress.XtraGrid.Views.Grid
    Partial Public Class GridView
        Public Sub ExportToHtml(path As String, options As DevExpress.XtraPrinting.HtmlExportOptions)
            Call New DevExpress.XtraPrinting.ExportTable(Me).WriteHtml(path, options)
        End Sub

        Public Sub ExportToRtf(path As String)
            Call New DevExpress.XtraPrinting.ExportTable(Me).WriteRtf(path)
        End Sub

        Public Sub ExportToXls(path As String, options As DevExpress.XtraPrinting.XlsExportOptions)
            Call New DevExpress.XtraPrinting.ExportTable(Me).WriteXls(path, options)
        End Sub

        Public Sub ExportToPdf(path As String)
            Call New DevExpress.XtraPrinting.ExportTable(Me).WritePdf(path)
        End Sub
    End Class
End Namespace
