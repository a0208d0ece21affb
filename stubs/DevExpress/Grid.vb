' Stand-in for DevExpress.XtraGrid: a GridControl hosting a DataGridView that shows its GridView's
' visible columns over its DataSource, with focus, events, layout files and exports.
Imports System.Xml.Linq
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid

Namespace DevExpress.XtraGrid
    Public Class GridSummaryItem
    End Class

    Public Class GridColumnSummaryItem
        Inherits GridSummaryItem
        ''' <summary>
        ''' Both constructor arguments are ignored in this stub, so the item carries no summary
        ''' type, field or format and nothing is ever totalled; the DevExpress constructor stores
        ''' all three values.
        ''' </summary>
        Public Sub New(summaryType As Data.SummaryItemType, fieldName As String, displayFormat As String)
        End Sub
    End Class

    Public Class GridControl
        Inherits UserControl
        Implements ISupportInitialize
        Public Const InvalidRowHandle As Integer = Integer.MinValue
        Friend ReadOnly Grid As New DataGridView With {
            .Dock = DockStyle.Fill, .ReadOnly = True, .AllowUserToAddRows = False, .AllowUserToDeleteRows = False,
            .AllowUserToOrderColumns = True, .SelectionMode = DataGridViewSelectionMode.FullRowSelect, .MultiSelect = False,
            .AutoGenerateColumns = False, .EnableHeadersVisualStyles = False}
        Private _mainView As BaseView
        Private _dataSource As Object
        Private _rebuilding As Boolean
        Public ReadOnly Property ViewCollection As New List(Of BaseView)
        Public ReadOnly Property RepositoryItems As New List(Of XtraEditors.Repository.RepositoryItem)
        Public Property MenuManager As Object
        Public Property UseDirectXPaint As Utils.DefaultBoolean
        Public Property UseDisabledStatePainter As Boolean
        Public Event EditorKeyDown As KeyEventHandler

        Public Sub New()
            Grid.BindingContext = New BindingContext()
            Controls.Add(Grid)
            AddHandler Grid.KeyDown, Sub(s, e)
                                         OnKeyDown(e)
                                         RaiseEvent EditorKeyDown(Me, e)
                                     End Sub
            AddHandler Grid.DoubleClick, Sub(s, e) OnDoubleClick(e)
            AddHandler Grid.ColumnWidthChanged, AddressOf GridColumnWidthChanged
            AddHandler Grid.ColumnDisplayIndexChanged, AddressOf GridColumnMoved
            AddHandler Grid.DataBindingComplete, Sub(s, e) DrawIndicators()
        End Sub

        Public Property MainView As BaseView
            Get
                Return _mainView
            End Get
            Set(value As BaseView)
                _mainView = value
                If value IsNot Nothing AndAlso value.GridControl Is Nothing Then value.GridControl = Me
                Rebuild()
            End Set
        End Property

        Public Property DataSource As Object
            Get
                Return _dataSource
            End Get
            Set(value As Object)
                _dataSource = value
                Rebuild()
            End Set
        End Property

        ''' <summary>The bound rows as a DataView, for a DataTable or DataView source.</summary>
        Friend ReadOnly Property Rows As DataView
            Get
                Return Exporter.AsView(_dataSource)
            End Get
        End Property

        Public Shadows Function Focus() As Boolean
            Return Grid.Focus()
        End Function

        ''' <summary>Shows the main view's visible columns, in VisibleIndex order, over the data source.</summary>
        Friend Sub Rebuild()
            Dim view = TryCast(_mainView, GridView)
            _rebuilding = True
            Try
                Grid.DataSource = Nothing
                Grid.Columns.Clear()
                Grid.AutoGenerateColumns = view Is Nothing OrElse view.Columns.Count = 0
                If view IsNot Nothing Then
                    For Each col In view.VisibleColumns()
                        Grid.Columns.Add(New DataGridViewTextBoxColumn With {
                            .Name = col.FieldName, .DataPropertyName = col.FieldName, .HeaderText = col.Caption, .Width = col.Width, .Tag = col})
                    Next
                    view.ApplyToGrid()
                End If
                Grid.DataSource = _dataSource
            Finally
                _rebuilding = False
            End Try
        End Sub

        Friend Sub DrawIndicators()
            Dim view = TryCast(_mainView, GridView)
            If view Is Nothing Then Return
            For Each row As DataGridViewRow In Grid.Rows
                ' The view's CustomDrawRowIndicator handlers run once per row after each data
                ' binding, not on every paint as in DevExpress. Only the DisplayText they set is
                ' used, as the row header value; Appearance, ImageIndex and any drawing they do
                ' are ignored.
                Dim e As New RowIndicatorCustomDrawEventArgs(row.Index)
                view.OnCustomDrawRowIndicator(e)
                If e.Info.DisplayText IsNot Nothing Then row.HeaderCell.Value = e.Info.DisplayText
            Next
        End Sub

        Private Sub GridColumnWidthChanged(sender As Object, e As DataGridViewColumnEventArgs)
            Dim col = TryCast(e.Column.Tag, GridColumn)
            If _rebuilding OrElse col Is Nothing Then Return
            col.Width = e.Column.Width
            TryCast(_mainView, GridView)?.OnColumnWidthChanged(New ColumnEventArgs(col))
        End Sub

        Private Sub GridColumnMoved(sender As Object, e As DataGridViewColumnEventArgs)
            If _rebuilding Then Return
            For Each c As DataGridViewColumn In Grid.Columns
                Dim col = TryCast(c.Tag, GridColumn)
                If col IsNot Nothing Then col.VisibleIndex = c.DisplayIndex
            Next
            TryCast(_mainView, GridView)?.OnColumnPositionChanged(EventArgs.Empty)
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
            Rebuild()
        End Sub
    End Class
End Namespace

Namespace DevExpress.XtraGrid.Columns
    ''' <summary>
    ''' Neither AllowEdit nor ReadOnly is ever read in this stub, so they do not lock a column's
    ''' cells. In DevExpress, either one blocks editing of that column.
    ''' </summary>
    Public Class OptionsColumn
        Public Property AllowEdit As Boolean = True
        Public Property [ReadOnly] As Boolean
    End Class

    Public Class GridColumnSummaryItemCollection
        Inherits List(Of GridSummaryItem)
    End Class

    ''' <summary>
    ''' Changing Caption, Width, Visible or VisibleIndex here does not touch the DataGridView until
    ''' GridControl.Rebuild runs, whereas DevExpress applies each change at once.
    ''' </summary>
    Public Class GridColumn
        Public Property Caption As String = ""
        Public Property FieldName As String = ""
        Public Property Name As String
        ''' <summary>
        ''' Visible and VisibleIndex are independent in this stub, and a column shows only when
        ''' Visible is True and VisibleIndex is at least 0. DevExpress links them: setting Visible
        ''' gives the column an index, and hiding it resets VisibleIndex to -1.
        ''' </summary>
        Public Property Visible As Boolean
        Public Property VisibleIndex As Integer = -1
        Public Property Width As Integer = 75
        Public Property Tag As Object
        Public Property ColumnEdit As XtraEditors.Repository.RepositoryItem
        Public Property UnboundType As Data.UnboundColumnType
        Public ReadOnly Property AppearanceHeader As New Utils.AppearanceObject
        Public ReadOnly Property DisplayFormat As New Utils.FormatInfo
        Public ReadOnly Property OptionsColumn As New OptionsColumn
        Public ReadOnly Property Summary As New GridColumnSummaryItemCollection
    End Class

    Public Class GridColumnCollection
        Inherits ObjectModel.Collection(Of GridColumn)

        Public Sub AddRange(columns As GridColumn())
            For Each c In columns
                Add(c)
            Next
        End Sub

        ''' <summary>The column bound to the field, or Nothing.</summary>
        Default Public Overloads ReadOnly Property Item(fieldName As String) As GridColumn
            Get
                Return Me.FirstOrDefault(Function(c) String.Equals(c.FieldName, fieldName, StringComparison.OrdinalIgnoreCase))
            End Get
        End Property
    End Class
End Namespace

Namespace DevExpress.XtraGrid.Views.Base
    Public Enum GridAnimationType
        [Default]
        NeverAnimate
        AnimateAllContent
        AnimateFocusedItem
    End Enum

    Public Enum ShowFilterPanelMode
        [Default]
        ShowAlways
        Never
    End Enum

    Public Class ColumnEventArgs
        Inherits EventArgs
        Public ReadOnly Property Column As GridColumn
        Public Sub New(column As GridColumn)
            Me.Column = column
        End Sub
    End Class

    Public Delegate Sub ColumnEventHandler(sender As Object, e As ColumnEventArgs)

    Public Class BaseView
        Inherits Component
        Implements ISupportInitialize
        Public Property Name As String
        Public Property GridControl As GridControl
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class
End Namespace

Namespace DevExpress.XtraGrid.Views.Grid
    Public Enum DrawFocusRectStyle
        None
        CellFocus
        RowFocus
        RowFullFocus
    End Enum

    Public Class GridViewAppearances
        Public ReadOnly Property FocusedRow As New Utils.AppearanceObject
        Public ReadOnly Property HeaderPanel As New Utils.AppearanceObject
        Public ReadOnly Property SelectedRow As New Utils.AppearanceObject
    End Class

    Public Class GridOptionsBehavior
        Friend Owner As GridView
        Private _editable As Boolean = True
        Public Property AllowAddRows As Utils.DefaultBoolean
        Public Property AllowDeleteRows As Utils.DefaultBoolean
        Public Property AllowIncrementalSearch As Boolean
        ''' <summary>
        ''' Only Editable reaches the DataGridView in this stub, so setting ReadOnly has no effect.
        ''' In DevExpress, ReadOnly alone stops cell edits.
        ''' </summary>
        Public Property [ReadOnly] As Boolean
        Public Property Editable As Boolean
            Get
                Return _editable
            End Get
            Set(value As Boolean)
                _editable = value
                Owner?.ApplyToGrid()
            End Set
        End Property
    End Class

    ''' <summary>
    ''' None of these options is applied in this stub, so the DataGridView still lets users resize
    ''' and sort columns. DevExpress honours each flag.
    ''' </summary>
    Public Class GridOptionsCustomization
        Public Property AllowColumnResizing As Boolean = True
        Public Property AllowFilter As Boolean = True
        Public Property AllowGroup As Boolean = True
        Public Property AllowSort As Boolean = True
    End Class

    Public Class GridOptionsFind
        Public Property SearchInPreview As Boolean
    End Class

    Public Class GridOptionsLayoutColumns
        Public Property AddNewColumns As Boolean = True
    End Class

    Public Class GridOptionsLayout
        Public ReadOnly Property Columns As New GridOptionsLayoutColumns
    End Class

    Public Class GridOptionsMenu
        Public Property ShowAddNewSummaryItem As Utils.DefaultBoolean
    End Class

    Public Class GridOptionsNavigation
        Public Property AutoMoveRowFocus As Boolean
        Public Property EnterMoveNextColumn As Boolean
    End Class

    Public Class GridOptionsSelection
        Public Property EnableAppearanceFocusedCell As Boolean = True
    End Class

    Public Class GridOptionsView
        Friend Owner As GridView
        Private _columnAutoWidth As Boolean = True
        Private _showIndicator As Boolean = True
        Public Property AllowHtmlDrawGroups As Boolean
        Public Property AnimationType As Base.GridAnimationType
        Public Property ColumnHeaderAutoHeight As Utils.DefaultBoolean
        Public Property EnableAppearanceEvenRow As Boolean
        Public Property ShowAutoFilterRow As Boolean
        Public Property ShowDetailButtons As Boolean
        Public Property ShowFilterPanelMode As Base.ShowFilterPanelMode
        Public Property ShowFooter As Boolean
        Public Property ShowGroupExpandCollapseButtons As Boolean
        Public Property ShowGroupPanel As Boolean = True
        Public Property ShowPreviewRowLines As Utils.DefaultBoolean
        Public Property ShowVerticalLines As Utils.DefaultBoolean
        Public Property ColumnAutoWidth As Boolean
            Get
                Return _columnAutoWidth
            End Get
            Set(value As Boolean)
                _columnAutoWidth = value
                Owner?.ApplyToGrid()
            End Set
        End Property
        Public Property ShowIndicator As Boolean
            Get
                Return _showIndicator
            End Get
            Set(value As Boolean)
                _showIndicator = value
                Owner?.ApplyToGrid()
            End Set
        End Property
    End Class

    Public Class IndicatorInfo
        Public Property IsRowIndicator As Boolean = True
        Public Property DisplayText As String
        Public Property ImageIndex As Integer = -1
    End Class

    Public Class RowIndicatorCustomDrawEventArgs
        Inherits EventArgs
        Public ReadOnly Property RowHandle As Integer
        Public ReadOnly Property Info As New IndicatorInfo
        Public ReadOnly Property Appearance As New Utils.AppearanceObject
        Public Sub New(rowHandle As Integer)
            Me.RowHandle = rowHandle
        End Sub
    End Class

    Public Delegate Sub RowIndicatorCustomDrawEventHandler(sender As Object, e As RowIndicatorCustomDrawEventArgs)

    Public Class GridView
        Inherits Base.BaseView
        Private _rowHeight As Integer = -1
        Private _columnPanelRowHeight As Integer = -1
        Public ReadOnly Property Columns As New GridColumnCollection
        Public ReadOnly Property Appearance As New GridViewAppearances
        Public ReadOnly Property OptionsBehavior As New GridOptionsBehavior With {.Owner = Me}
        Public ReadOnly Property OptionsCustomization As New GridOptionsCustomization
        Public ReadOnly Property OptionsFind As New GridOptionsFind
        Public ReadOnly Property OptionsLayout As New GridOptionsLayout
        Public ReadOnly Property OptionsMenu As New GridOptionsMenu
        Public ReadOnly Property OptionsNavigation As New GridOptionsNavigation
        Public ReadOnly Property OptionsSelection As New GridOptionsSelection
        Public ReadOnly Property OptionsView As New GridOptionsView With {.Owner = Me}
        Public Property FocusRectStyle As DrawFocusRectStyle
        Public Property ActiveFilterEnabled As Boolean = True
        Public Event ColumnWidthChanged As Base.ColumnEventHandler
        Public Event ColumnPositionChanged As EventHandler
        Public Event CustomDrawRowIndicator As RowIndicatorCustomDrawEventHandler

        Public Sub New()
            AddHandler Appearance.HeaderPanel.Changed, Sub(s, e) ApplyToGrid()
        End Sub

        Public Property RowHeight As Integer
            Get
                Return _rowHeight
            End Get
            Set(value As Integer)
                _rowHeight = value
                ApplyToGrid()
            End Set
        End Property

        Public Property ColumnPanelRowHeight As Integer
            Get
                Return _columnPanelRowHeight
            End Get
            Set(value As Integer)
                _columnPanelRowHeight = value
                ApplyToGrid()
            End Set
        End Property

        Private ReadOnly Property Grid As DataGridView
            Get
                Return If(GridControl?.MainView Is Me, GridControl.Grid, Nothing)
            End Get
        End Property

        Friend Function VisibleColumns() As IEnumerable(Of GridColumn)
            Return Columns.Where(Function(c) c.Visible AndAlso c.VisibleIndex >= 0).OrderBy(Function(c) c.VisibleIndex).ToList()
        End Function

        ''' <summary>Puts the options that act on the grid onto the DataGridView.</summary>
        Friend Sub ApplyToGrid()
            Dim g = Grid
            If g Is Nothing Then Return
            g.ReadOnly = Not OptionsBehavior.Editable
            g.AutoSizeColumnsMode = If(OptionsView.ColumnAutoWidth, DataGridViewAutoSizeColumnsMode.Fill, DataGridViewAutoSizeColumnsMode.None)
            g.RowHeadersVisible = OptionsView.ShowIndicator
            If _rowHeight > 0 Then
                g.RowTemplate.Height = _rowHeight
                For Each r As DataGridViewRow In g.Rows
                    r.Height = _rowHeight
                Next
            End If
            If _columnPanelRowHeight > 0 Then
                g.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.DisableResizing
                g.ColumnHeadersHeight = _columnPanelRowHeight
            End If
            If Not Appearance.HeaderPanel.ForeColor.IsEmpty Then g.ColumnHeadersDefaultCellStyle.ForeColor = Appearance.HeaderPanel.ForeColor
        End Sub

        ''' <summary>The index of the focused data row; negative when no data row is focused.</summary>
        Public Property FocusedRowHandle As Integer
            Get
                Dim g = Grid
                If g Is Nothing OrElse g.CurrentRow Is Nothing Then Return GridControl.InvalidRowHandle
                Return g.CurrentRow.Index
            End Get
            Set(value As Integer)
                Dim g = Grid
                If g Is Nothing OrElse value < 0 OrElse value >= g.Rows.Count OrElse g.Columns.Count = 0 Then Return
                Dim first = g.Columns.Cast(Of DataGridViewColumn)().FirstOrDefault(Function(c) c.Visible)
                If first IsNot Nothing Then g.CurrentCell = g.Rows(value).Cells(first.Index)
            End Set
        End Property

        Public ReadOnly Property DataRowCount As Integer
            Get
                Return If(Grid?.Rows.Count, 0)
            End Get
        End Property

        ''' <summary>Any field of the focused data row, shown or not; Nothing when no row is focused.</summary>
        Public Function GetFocusedRowCellValue(fieldName As String) As Object
            Dim row = TryCast(Grid?.CurrentRow?.DataBoundItem, DataRowView)
            If row Is Nothing Then Return Nothing
            Return row(fieldName)
        End Function

        Public Sub Focus()
            GridControl?.Focus()
        End Sub

        ''' <summary>
        ''' This stub empties the RowFilter of the bound DataView, which drops any filter the caller
        ''' put on the data source. DevExpress clears only the view's own column filter and leaves
        ''' the source's filter alone.
        ''' </summary>
        Public Sub ClearColumnsFilter()
            Dim rows = GridControl?.Rows
            If rows IsNot Nothing Then rows.RowFilter = ""
        End Sub

        Friend Sub OnColumnWidthChanged(e As Base.ColumnEventArgs)
            RaiseEvent ColumnWidthChanged(Me, e)
        End Sub

        Friend Sub OnColumnPositionChanged(e As EventArgs)
            RaiseEvent ColumnPositionChanged(Me, e)
        End Sub

        Friend Sub OnCustomDrawRowIndicator(e As RowIndicatorCustomDrawEventArgs)
            RaiseEvent CustomDrawRowIndicator(Me, e)
        End Sub

        ''' <summary>Writes each column's FieldName, VisibleIndex, Width and Visible.</summary>
        Public Sub SaveLayoutToXml(path As String)
            ' The XML written here has a Layout root with one Column element per column. That is
            ' not the DevExpress layout format, so files from either one cannot be restored by the
            ' other.
            Dim layout As New XElement("Layout",
                From c In Columns Select New XElement("Column", New XAttribute("FieldName", c.FieldName),
                    New XAttribute("VisibleIndex", c.VisibleIndex), New XAttribute("Width", c.Width), New XAttribute("Visible", c.Visible)))
            layout.Save(path)
        End Sub

        Public Sub RestoreLayoutFromXml(path As String)
            For Each e In XElement.Load(path).Elements("Column")
                Dim col = Columns(CStr(e.Attribute("FieldName")))
                If col Is Nothing Then Continue For
                col.VisibleIndex = CInt(e.Attribute("VisibleIndex"))
                col.Width = CInt(e.Attribute("Width"))
                col.Visible = CBool(e.Attribute("Visible"))
            Next
            GridControl?.Rebuild()
        End Sub

        Private Function Captions() As List(Of String)
            Return VisibleColumns().Select(Function(c) c.Caption).ToList()
        End Function

        Private Function ExportRows() As List(Of Object())
            Dim fields = VisibleColumns().Select(Function(c) c.FieldName).ToList()
            Return Exporter.RowsOf(GridControl?.Rows, fields)
        End Function

        Public Sub ExportToXls(path As String)
            Exporter.Xls(path, Captions(), ExportRows())
        End Sub

        Public Sub ExportToRtf(path As String)
            Exporter.Rtf(path, Captions(), ExportRows())
        End Sub

        Public Sub ExportToPdf(path As String)
            Exporter.Pdf(path, Captions(), ExportRows())
        End Sub
    End Class
End Namespace

Namespace DevExpress.XtraGrid.Views.BandedGrid
    Public Class BandedGridView
        Inherits Grid.GridView
    End Class
End Namespace
