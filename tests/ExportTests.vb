Imports System.IO
Imports DevExpress.XtraGrid.Views.BandedGrid
Imports NPOI.HSSF.UserModel
Imports PdfSharpCore.Pdf.Content
Imports PdfSharpCore.Pdf.Content.Objects
Imports PdfSharpCore.Pdf.IO

''' <summary>Each export asks for a path, writes the file and asks whether to open it (answered Cancel).</summary>
Public Class ExportTests
    ''' <summary>
    ''' A fresh Guid per call gives every export its own temp file, so File.Exists cannot be
    ''' satisfied by a file from an earlier run.
    ''' </summary>
    Private Shared Function Target(extension As String) As String
        Return Path.Combine(Path.GetTempPath(), "lanmeto-" & Guid.NewGuid().ToString("N") & extension)
    End Function

    ''' <summary>
    ''' Returns the same table that backs GridTests.NewGrid, for exporting controls other than a
    ''' grid.
    ''' </summary>
    Private Shared Function Table() As DataTable
        Return DirectCast(GridTests.NewGrid().DataSource, DataTable)
    End Function

    ''' <summary>
    ''' The save path and a Cancel answer to the open-it question are set up before write runs.
    ''' Single requires exactly one message box, the success notice.
    ''' </summary>
    Private Shared Sub Export(written As String, write As Action)
        Ui.SaveAs(written)
        Ui.Click("Cancel")
        write()
        Assert.True(File.Exists(written))
        Assert.Equal("Dosya Başarıyla Aktarıldı Görüntülemek İster misiz ...", Ui.Boxes.Single().Text)
    End Sub

    <Fact>
    Public Sub ExcelOfAGridViewHoldsTheVisibleColumnsAndEveryRow()
        Ui.Run(Sub()
                   Dim file = Target(".xls")
                   Dim grid = GridTests.NewGrid()
                   Export(file, Sub() Call New DaldefenIExport().Excel(DirectCast(grid.MainView, DevExpress.XtraGrid.Views.Grid.GridView), "Liste"))
                   Using stream = IO.File.OpenRead(file)
                       Dim sheet = New HSSFWorkbook(stream).GetSheetAt(0)
                       ' Row 0 holds the captions Kod and Adı. LastRowNum 2 means the header plus
                       ' two data rows. The null third cell shows that the GIZLI column, present
                       ' in the report export below, is left out here.
                       Assert.Equal("Kod", sheet.GetRow(0).GetCell(0).StringCellValue)
                       Assert.Equal("Adı", sheet.GetRow(0).GetCell(1).StringCellValue)
                       Assert.Equal("Şirin Çiçek", sheet.GetRow(1).GetCell(1).StringCellValue)
                       Assert.Equal("K2", sheet.GetRow(2).GetCell(0).StringCellValue)
                       Assert.Equal(2, sheet.LastRowNum)
                       Assert.Null(sheet.GetRow(1).GetCell(2))
                   End Using
               End Sub)
    End Sub

    <Fact>
    Public Sub PdfOfABandedGridViewDrawsEveryCell()
        Ui.Run(Sub()
                   Dim file = Target(".pdf")
                   Dim grid = GridTests.NewGrid(New BandedGridView)
                   Export(file, Sub() Call New DaldefenIExport().Pdf(DirectCast(grid.MainView, BandedGridView), "Liste"))
                   Dim page = PdfReader.Open(file, PdfDocumentOpenMode.ReadOnly).Pages(0)
                   ' Each Tj operator shows one text string, so 3 × 2 is the two columns drawn for
                   ' the header and both data rows.
                   Dim shown = ContentReader.ReadContent(page).OfType(Of COperator)().Count(Function(o) o.OpCode.Name = "Tj")
                   Assert.Equal(3 * 2, shown)
               End Sub)
    End Sub

    <Fact>
    Public Sub WordOfAPivotWritesEveryRowAsRtf()
        Ui.Run(Sub()
                   Dim file = Target(".doc")
                   Dim pivot As New DevExpress.XtraPivotGrid.PivotGridControl With {.DataSource = Table()}
                   Export(file, Sub() Call New DaldefenIExport().Word(pivot, "Liste"))
                   Dim rtf = IO.File.ReadAllText(file)
                   Assert.StartsWith("{\rtf1", rtf)
                   Assert.Equal(3, (rtf.Length - rtf.Replace("\row", "").Length) \ 4)
                   Assert.Contains("\intbl \u350?irin \u199?i\u231?ek\cell", rtf)
                   ' The pivot export writes the GIZLI text that the grid export leaves out.
                   Assert.Contains("\intbl GIZLI\cell", rtf)
               End Sub)
    End Sub

    <Fact>
    Public Sub ExcelOfAReportHoldsItsRows()
        Ui.Run(Sub()
                   Dim file = Target(".xls")
                   Dim report As New DevExpress.XtraReports.UI.XtraReport With {.DataSource = Table()}
                   Export(file, Sub() Call New DaldefenIExport().Excel(report, "Rapor"))
                   Using stream = IO.File.OpenRead(file)
                       Dim sheet = New HSSFWorkbook(stream).GetSheetAt(0)
                       ' The report export keeps the third column: GIZLI in row 0 and the number 8
                       ' in row 2.
                       Assert.Equal("GIZLI", sheet.GetRow(0).GetCell(2).StringCellValue)
                       Assert.Equal(8, sheet.GetRow(2).GetCell(2).NumericCellValue)
                   End Using
               End Sub)
    End Sub

    <Fact>
    Public Sub ACancelledSaveWritesNothing()
        Ui.Run(Sub()
                   ' Answering Cancel to the save prompt writes nothing and shows no notice.
                   Ui.Click("Cancel")
                   Call New DaldefenIExport().Excel(DirectCast(GridTests.NewGrid().MainView, DevExpress.XtraGrid.Views.Grid.GridView), "Liste")
                   Assert.Empty(Ui.Boxes)
               End Sub)
    End Sub
End Class
