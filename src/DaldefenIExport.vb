' Exports DevExpress grid views, banded grid views, pivot grids and XtraReport reports to XLS, RTF
' or PDF files whose path the user picks. Every public method follows the same path: a save dialog
' preset with the suggested name and a one-extension filter, then the control's own export call to
' the chosen path, then a question through the shared Msg instance whose OK answer opens the file.
' The twelve overloads differ only in control type, export call and filter text. Errors at any
' step are reported through Msg.Hata instead of reaching the caller, so a caller cannot tell
' success, cancel and failure apart.
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid
Imports DevExpress.XtraPivotGrid
Imports DevExpress.Utils.Menu
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraBars
Imports DevExpress.XtraGrid.Views
Imports DevExpress.XtraPrinting
Imports System.Windows.Forms
Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraReports.Parameters
Imports DevExpress.Data.Filtering
Public Class DaldefenIExport
    ''' <summary>
    ''' One instance serves all twelve exports, both for the question after a successful export and
    ''' for reporting caught exceptions. It is a public field, so a caller can replace it before
    ''' exporting.
    ''' </summary>
    Public Msg As New DaldefenIMesaj

    Public Sub New()
        MyBase.New()
    End Sub

    ''' <summary>
    ''' If the dialog is cancelled, nothing is written. Any exception from the dialog, the export or
    ''' opening the file is shown to the user and not rethrown, so the caller returns normally
    ''' either way.
    ''' </summary>
    Public Sub Excel(ByVal grid As Views.Grid.GridView, ByVal FileName As String)
        Try
            Dim SaveFileDialog1 As New SaveFileDialog
            ' The suggested name only seeds the dialog. The user may change it, and from here on
            ' only the path the dialog returns is used.
            SaveFileDialog1.FileName = FileName
            ' The filter lists only *.xls files, matching the XLS format that the export call
            ' below writes.
            SaveFileDialog1.Filter = "Excel dosyaları (*.xls)|*.xls"
            If SaveFileDialog1.ShowDialog() = DialogResult.OK Then
                grid.ExportToXls(SaveFileDialog1.FileName)
                ' The question comes only after the file is fully written. Only an OK result opens
                ' it; any other answer simply returns.
                If Msg.Sor("Dosya Başarıyla Aktarıldı Görüntülemek İster misiz ...", False) = DialogResult.OK Then
                    ' Opens the exported file with the program the system associates with its
                    ' extension. If no program is associated, the call throws, and the Catch
                    ' reports it even though the file was already written.
                    System.Diagnostics.Process.Start(SaveFileDialog1.FileName)
                End If
            End If
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Follows the same flow as the GridView overload above, including the error handling. The
    ''' exported layout is the one of the banded view passed in.
    ''' </summary>
    Public Sub Excel(ByVal grid As Views.BandedGrid.BandedGridView, ByVal FileName As String)
        Try
            Dim SaveFileDialog1 As New SaveFileDialog
            SaveFileDialog1.FileName = FileName
            SaveFileDialog1.Filter = "Excel dosyaları (*.xls)|*.xls"
            If SaveFileDialog1.ShowDialog() = DialogResult.OK Then
                grid.ExportToXls(SaveFileDialog1.FileName)
                If Msg.Sor("Dosya Başarıyla Aktarıldı Görüntülemek İster misiz ...", False) = DialogResult.OK Then
                    System.Diagnostics.Process.Start(SaveFileDialog1.FileName)
                End If
            End If
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub

    ''' <summary>
    ''' In the pivot version, ExportToXls is called on the PivotGridControl itself, not on a view.
    ''' Everything else matches the grid overloads.
    ''' </summary>
    Public Sub Excel(ByVal Grid As PivotGridControl, ByVal FileName As String)
        Try
            Dim SaveFileDialog1 As New SaveFileDialog
            SaveFileDialog1.FileName = FileName
            SaveFileDialog1.Filter = "Excel dosyaları (*.xls)|*.xls"
            If SaveFileDialog1.ShowDialog() = DialogResult.OK Then
                Grid.ExportToXls(SaveFileDialog1.FileName)
                If Msg.Sor("Dosya Başarıyla Aktarıldı Görüntülemek İster misiz ...", False) = DialogResult.OK Then
                    System.Diagnostics.Process.Start(SaveFileDialog1.FileName)
                End If
            End If
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub

    ''' <summary>
    ''' The report version differs from the grid versions only in its export call.
    ''' </summary>
    Public Sub Excel(ByVal Rpr As XtraReport, ByVal FileName As String)
        Try
            Dim SaveFileDialog1 As New SaveFileDialog
            SaveFileDialog1.FileName = FileName
            SaveFileDialog1.Filter = "Excel dosyaları (*.xls)|*.xls"
            If SaveFileDialog1.ShowDialog() = DialogResult.OK Then
                ' Passing Nothing as the options argument leaves the report to use its default XLS
                ' export options.
                Rpr.ExportToXls(SaveFileDialog1.FileName, Nothing)
                If Msg.Sor("Dosya Başarıyla Aktarıldı Görüntülemek İster misiz ...", False) = DialogResult.OK Then
                    System.Diagnostics.Process.Start(SaveFileDialog1.FileName)
                End If
            End If
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub

    ''' <summary>
    ''' The Word exports repeat the Excel flow with a .doc filter and an RTF export.
    ''' </summary>
    Public Sub Word(ByVal grid As Views.Grid.GridView, ByVal FileName As String)
        Try
            Dim SaveFileDialog1 As New SaveFileDialog
            SaveFileDialog1.FileName = FileName
            ' The filter names the file .doc, but the export that follows writes RTF content. The
            ' program associated with .doc then opens that RTF file.
            SaveFileDialog1.Filter = "Word dosyaları (*.doc)|*.doc"
            If SaveFileDialog1.ShowDialog() = DialogResult.OK Then
                ' ExportToRtf writes the view as rich text to the chosen path.
                grid.ExportToRtf(SaveFileDialog1.FileName)
                If Msg.Sor("Dosya Başarıyla Aktarıldı Görüntülemek İster misiz ...", False) = DialogResult.OK Then
                    System.Diagnostics.Process.Start(SaveFileDialog1.FileName)
                End If
            End If
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub

    Public Sub Word(ByVal grid As Views.BandedGrid.BandedGridView, ByVal FileName As String)
        Try
            Dim SaveFileDialog1 As New SaveFileDialog
            SaveFileDialog1.FileName = FileName
            SaveFileDialog1.Filter = "Word dosyaları (*.doc)|*.doc"
            If SaveFileDialog1.ShowDialog() = DialogResult.OK Then
                grid.ExportToRtf(SaveFileDialog1.FileName)
                If Msg.Sor("Dosya Başarıyla Aktarıldı Görüntülemek İster misiz ...", False) = DialogResult.OK Then
                    System.Diagnostics.Process.Start(SaveFileDialog1.FileName)
                End If
            End If
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub

    ''' <summary>
    ''' The pivot grid is exported through the control itself, as in the pivot Excel overload.
    ''' </summary>
    Public Sub Word(ByVal grid As PivotGridControl, ByVal FileName As String)
        Try
            Dim SaveFileDialog1 As New SaveFileDialog
            SaveFileDialog1.FileName = FileName
            SaveFileDialog1.Filter = "Word dosyaları (*.doc)|*.doc"
            If SaveFileDialog1.ShowDialog() = DialogResult.OK Then
                grid.ExportToRtf(SaveFileDialog1.FileName)
                If Msg.Sor("Dosya Başarıyla Aktarıldı Görüntülemek İster misiz ...", False) = DialogResult.OK Then
                    System.Diagnostics.Process.Start(SaveFileDialog1.FileName)
                End If
            End If
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub

    Public Sub Word(ByVal Rpr As XtraReport, ByVal FileName As String)
        Try
            Dim SaveFileDialog1 As New SaveFileDialog
            SaveFileDialog1.FileName = FileName
            SaveFileDialog1.Filter = "Word dosyaları (*.doc)|*.doc"
            If SaveFileDialog1.ShowDialog() = DialogResult.OK Then
                ' Nothing for the options keeps the report's default RTF export settings.
                Rpr.ExportToRtf(SaveFileDialog1.FileName, Nothing)
                If Msg.Sor("Dosya Başarıyla Aktarıldı Görüntülemek İster misiz ...", False) = DialogResult.OK Then
                    System.Diagnostics.Process.Start(SaveFileDialog1.FileName)
                End If
            End If
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub

    ''' <summary>
    ''' The PDF exports mirror the Excel and Word flows, changing only the filter text and the
    ''' export call.
    ''' </summary>
    Public Sub Pdf(ByVal grid As Views.Grid.GridView, ByVal FileName As String)
        Try
            Dim SaveFileDialog1 As New SaveFileDialog
            SaveFileDialog1.FileName = FileName
            SaveFileDialog1.Filter = "Pdf dosyaları (*.pdf)|*.pdf"
            If SaveFileDialog1.ShowDialog() = DialogResult.OK Then
                ' Writes the grid view's output as PDF to the path the dialog returned.
                grid.ExportToPdf(SaveFileDialog1.FileName)
                If Msg.Sor("Dosya Başarıyla Aktarıldı Görüntülemek İster misiz ...", False) = DialogResult.OK Then
                    System.Diagnostics.Process.Start(SaveFileDialog1.FileName)
                End If
            End If
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub

    Public Sub Pdf(ByVal grid As Views.BandedGrid.BandedGridView, ByVal FileName As String)
        Try
            Dim SaveFileDialog1 As New SaveFileDialog
            SaveFileDialog1.FileName = FileName
            SaveFileDialog1.Filter = "Pdf dosyaları (*.pdf)|*.pdf"
            If SaveFileDialog1.ShowDialog() = DialogResult.OK Then
                grid.ExportToPdf(SaveFileDialog1.FileName)
                If Msg.Sor("Dosya Başarıyla Aktarıldı Görüntülemek İster misiz ...", False) = DialogResult.OK Then
                    System.Diagnostics.Process.Start(SaveFileDialog1.FileName)
                End If
            End If
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Pivot PDF export, called on the control rather than on a view.
    ''' </summary>
    Public Sub Pdf(ByVal grid As PivotGridControl, ByVal FileName As String)
        Try
            Dim SaveFileDialog1 As New SaveFileDialog
            SaveFileDialog1.FileName = FileName
            SaveFileDialog1.Filter = "Pdf dosyaları (*.pdf)|*.pdf"
            If SaveFileDialog1.ShowDialog() = DialogResult.OK Then
                grid.ExportToPdf(SaveFileDialog1.FileName)
                If Msg.Sor("Dosya Başarıyla Aktarıldı Görüntülemek İster misiz ...", False) = DialogResult.OK Then
                    System.Diagnostics.Process.Start(SaveFileDialog1.FileName)
                End If
            End If
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub

    Public Sub Pdf(ByVal Rpr As XtraReport, ByVal FileName As String)
        Try
            Dim SaveFileDialog1 As New SaveFileDialog
            SaveFileDialog1.FileName = FileName
            SaveFileDialog1.Filter = "Pdf dosyaları (*.pdf)|*.pdf"
            If SaveFileDialog1.ShowDialog() = DialogResult.OK Then
                ' Nothing for the options keeps the report's default PDF export settings.
                Rpr.ExportToPdf(SaveFileDialog1.FileName, Nothing)
                If Msg.Sor("Dosya Başarıyla Aktarıldı Görüntülemek İster misiz ...", False) = DialogResult.OK Then
                    System.Diagnostics.Process.Start(SaveFileDialog1.FileName)
                End If
            End If
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub

End Class
