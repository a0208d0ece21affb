' Stand-ins for DevExpress.XtraPivotGrid.PivotGridControl and DevExpress.XtraReports.UI.XtraReport:
' they hold a DataSource; the pivot shows it as a grid and keeps a layout file; both export
' their rows like GridView.
Imports System.Xml.Linq

Namespace DevExpress.XtraPivotGrid
    Public Class PivotGridControl
        Inherits UserControl
        ''' <summary>
        ''' The data source is shown as a flat read-only grid with no row, column or data areas,
        ''' unlike PivotGridControl, which summarizes fields into a cross-tab.
        ''' </summary>
        Private ReadOnly Grid As New DataGridView With {.Dock = DockStyle.Fill, .ReadOnly = True, .AllowUserToAddRows = False, .AllowUserToOrderColumns = True}
        Private _dataSource As Object

        Public Sub New()
            Grid.BindingContext = New BindingContext()
            Controls.Add(Grid)
        End Sub

        Public Property DataSource As Object
            Get
                Return _dataSource
            End Get
            Set(value As Object)
                _dataSource = value
                Grid.DataSource = value
            End Set
        End Property

        ''' <summary>Writes each column's field, position, width and visibility.</summary>
        Public Sub SaveLayoutToXml(path As String)
            Dim layout As New XElement("Layout",
                From c As DataGridViewColumn In Grid.Columns Select New XElement("Column", New XAttribute("FieldName", c.DataPropertyName),
                    New XAttribute("VisibleIndex", c.DisplayIndex), New XAttribute("Width", c.Width), New XAttribute("Visible", c.Visible)))
            layout.Save(path)
        End Sub

        Public Sub RestoreLayoutFromXml(path As String)
            For Each e In XElement.Load(path).Elements("Column")
                Dim col = Grid.Columns.Cast(Of DataGridViewColumn).FirstOrDefault(Function(c) c.DataPropertyName = CStr(e.Attribute("FieldName")))
                If col Is Nothing Then Continue For
                col.DisplayIndex = Math.Min(CInt(e.Attribute("VisibleIndex")), Grid.Columns.Count - 1)
                col.Width = CInt(e.Attribute("Width"))
                col.Visible = CBool(e.Attribute("Visible"))
            Next
        End Sub

        Private Function Fields() As List(Of String)
            Return Exporter.FieldsOf(Exporter.AsView(_dataSource))
        End Function

        Public Sub ExportToXls(path As String)
            Exporter.Xls(path, Fields(), Exporter.RowsOf(Exporter.AsView(_dataSource), Fields()))
        End Sub

        Public Sub ExportToRtf(path As String)
            Exporter.Rtf(path, Fields(), Exporter.RowsOf(Exporter.AsView(_dataSource), Fields()))
        End Sub

        Public Sub ExportToPdf(path As String)
            Exporter.Pdf(path, Fields(), Exporter.RowsOf(Exporter.AsView(_dataSource), Fields()))
        End Sub
    End Class
End Namespace

Namespace DevExpress.XtraReports.UI
    Public Class XtraReport
        Inherits Component
        Public Property DataSource As Object

        Private Function Fields() As List(Of String)
            Return Exporter.FieldsOf(Exporter.AsView(DataSource))
        End Function

        ''' <summary>
        ''' The options argument is ignored in this stub, and the raw DataSource rows are written,
        ''' whereas XtraReport applies the given export options to its rendered document.
        ''' </summary>
        Public Sub ExportToXls(path As String, options As Object)
            Exporter.Xls(path, Fields(), Exporter.RowsOf(Exporter.AsView(DataSource), Fields()))
        End Sub

        Public Sub ExportToRtf(path As String, options As Object)
            Exporter.Rtf(path, Fields(), Exporter.RowsOf(Exporter.AsView(DataSource), Fields()))
        End Sub

        Public Sub ExportToPdf(path As String, options As Object)
            Exporter.Pdf(path, Fields(), Exporter.RowsOf(Exporter.AsView(DataSource), Fields()))
        End Sub
    End Class
End Namespace
