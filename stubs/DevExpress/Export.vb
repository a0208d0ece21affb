' Stand-in for the DevExpress export engines: writes captions and rows as .xls (NPOI), .rtf
' (written here) and .pdf (PdfSharpCore with a DejaVu font).
Imports System.IO
Imports System.Text
Imports NPOI.HSSF.UserModel
Imports PdfSharpCore.Drawing
Imports PdfSharpCore.Pdf

Namespace DevExpress
    Friend Module Exporter
        ''' <summary>The rows of a DataTable or DataView source; Nothing for any other.</summary>
        Function AsView(source As Object) As DataView
            Return If(TryCast(source, DataView), TryCast(source, DataTable)?.DefaultView)
        End Function

        Function FieldsOf(view As DataView) As List(Of String)
            If view Is Nothing Then Return New List(Of String)
            Return view.Table.Columns.Cast(Of DataColumn).Select(Function(c) c.ColumnName).ToList()
        End Function

        ''' <summary>The values of the given fields for every row; a field the rows lack gives "".</summary>
        Function RowsOf(view As DataView, fields As List(Of String)) As List(Of Object())
            Dim rows As New List(Of Object())
            If view Is Nothing Then Return rows
            For Each r As DataRowView In view
                rows.Add(fields.Select(Function(f) If(view.Table.Columns.Contains(f), r(f), CObj(""))).ToArray())
            Next
            Return rows
        End Function

        Private Function Text(value As Object) As String
            Return If(value Is Nothing OrElse TypeOf value Is DBNull, "", value.ToString())
        End Function

        Sub Xls(path As String, captions As List(Of String), rows As List(Of Object()))
            Dim book As New HSSFWorkbook()
            Dim sheet = book.CreateSheet("Sheet1")
            Dim header = sheet.CreateRow(0)
            For i = 0 To captions.Count - 1
                header.CreateCell(i).SetCellValue(captions(i))
            Next
            For r = 0 To rows.Count - 1
                Dim line = sheet.CreateRow(r + 1)
                For i = 0 To rows(r).Length - 1
                    Dim value = rows(r)(i)
                    ' Only these numeric types become number cells, and every other value, dates
                    ' included, is written as its ToString text with no DisplayFormat applied. The
                    ' DevExpress XLS export keeps dates as date cells and uses the column's
                    ' formatting.
                    If TypeOf value Is Integer OrElse TypeOf value Is Long OrElse TypeOf value Is Double OrElse TypeOf value Is Decimal OrElse TypeOf value Is Single OrElse TypeOf value Is Short Then
                        line.CreateCell(i).SetCellValue(CDbl(value))
                    Else
                        line.CreateCell(i).SetCellValue(Text(value))
                    End If
                Next
            Next
            Using stream As New FileStream(path, FileMode.Create, FileAccess.Write)
                book.Write(stream)
            End Using
        End Sub

        Private Function RtfText(value As String) As String
            Dim sb As New StringBuilder
            For Each ch In value
                Select Case ch
                    Case "\"c, "{"c, "}"c : sb.Append("\"c).Append(ch)
                    Case Else
                        If AscW(ch) < 128 Then sb.Append(ch) Else sb.Append("\u").Append(CShort(If(AscW(ch) > 32767, AscW(ch) - 65536, AscW(ch)))).Append("?"c)
                End Select
            Next
            Return sb.ToString()
        End Function

        Sub Rtf(path As String, captions As List(Of String), rows As List(Of Object()))
            Dim sb As New StringBuilder("{\rtf1\ansi\deff0{\fonttbl{\f0 Arial;}}\fs18" & vbCrLf)
            Dim all As New List(Of Object()) From {captions.Cast(Of Object).ToArray()}
            all.AddRange(rows)
            For Each line In all
                sb.Append("\trowd\trgaph60")
                For i = 1 To line.Length
                    ' Every RTF column is a fixed 1800 twips wide, and PDF columns below split the
                    ' page width evenly. DevExpress exports size their columns from the grid's
                    ' column widths.
                    sb.Append("\cellx").Append(i * 1800)
                Next
                For Each value In line
                    sb.Append("\pard\intbl ").Append(RtfText(Text(value))).Append("\cell")
                Next
                sb.Append("\row").Append(vbCrLf)
            Next
            sb.Append("}")
            File.WriteAllText(path, sb.ToString(), Encoding.ASCII)
        End Sub

        Sub Pdf(path As String, captions As List(Of String), rows As List(Of Object()))
            Const Margin As Double = 30, LineHeight As Double = 14
            Dim options As New XPdfFontOptions(PdfFontEncoding.Unicode)
            Dim font As New XFont("DejaVu Sans", 8, XFontStyle.Regular, options)
            Dim bold As New XFont("DejaVu Sans", 8, XFontStyle.Bold, options)
            Dim doc As New PdfDocument()
            Dim gfx As XGraphics = Nothing
            Dim page As PdfPage = Nothing
            Dim y As Double = 0
            Dim columns = Math.Max(1, captions.Count)
            Dim all As New List(Of Object()) From {captions.Cast(Of Object).ToArray()}
            all.AddRange(rows)
            For r = 0 To all.Count - 1
                If page Is Nothing OrElse y + LineHeight > page.Height.Point - Margin Then
                    gfx?.Dispose()
                    page = doc.AddPage()
                    page.Orientation = PdfSharpCore.PageOrientation.Landscape
                    gfx = XGraphics.FromPdfPage(page)
                    y = Margin
                End If
                Dim width = (page.Width.Point - 2 * Margin) / columns
                For i = 0 To all(r).Length - 1
                    gfx.DrawString(Text(all(r)(i)), If(r = 0, bold, font), XBrushes.Black,
                                   New XRect(Margin + i * width, y, width - 4, LineHeight), XStringFormats.TopLeft)
                Next
                y += LineHeight
            Next
            gfx?.Dispose()
            doc.Save(path)
        End Sub
    End Module
End Namespace
