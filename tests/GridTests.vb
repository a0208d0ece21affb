Imports System.Drawing
Imports System.IO
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Grid

Public Class GridTests
    ''' <summary>A grid and view set up the way the designers do it, over two rows.</summary>
    Friend Shared Function NewGrid(Optional view As GridView = Nothing) As GridControl
        ' Tests may pass their own view so that handlers are attached before data is bound.
        Dim control As New GridControl
        view = If(view, New GridView)
        view.Name = "GridView1"
        ' Without this, the view would stretch columns to fit, and the stored 100-pixel widths
        ' would not hold.
        view.OptionsView.ColumnAutoWidth = False
        view.Columns.AddRange({
            New GridColumn With {.FieldName = "KOD", .Caption = "Kod", .Visible = True, .VisibleIndex = 0, .Width = 100},
            New GridColumn With {.FieldName = "ADI", .Caption = "Adı", .Visible = True, .VisibleIndex = 1, .Width = 100}})
        view.GridControl = control
        control.MainView = view
        Dim table As New DataTable
        table.Columns.Add("KOD", GetType(String))
        table.Columns.Add("ADI", GetType(String))
        ' GIZLI is in the data but has no grid column, so layout code must cope with unmatched
        ' fields.
        table.Columns.Add("GIZLI", GetType(Integer))
        table.Rows.Add("K1", "Şirin Çiçek", 7)
        table.Rows.Add("K2", "Ilgın", 8)
        ' The data source is set last, after the view and columns exist. Handlers on a passed-in
        ' view then see the rows as they bind.
        control.DataSource = table
        Return control
    End Function

    Private Shared Function Folder() As String
        ' A new folder per call keeps saved layouts from leaking between tests.
        Return Path.Combine(Path.GetTempPath(), "lanmeto-" & Guid.NewGuid().ToString("N"))
    End Function

    <Fact>
    Public Sub AMovedAndResizedColumnComesBackForTheSameUserOnly()
        Ui.Run(Sub()
                   Dim dir = Folder()
                   ' This sets the shared user to U1. Layouts are saved and read per user under
                   ' this folder.
                   Dim user1 As New DaldefenIGeneral(dir, "U1")
                   Dim islem As New DaldefenIGeneral.GridIslemleri(dir)
                   Dim first = NewGrid()
                   Dim view = DirectCast(first.MainView, GridView)
                   ' Every width or position change saves the whole layout under the form name
                   ' FrmTest, using the view that raised the event.
                   AddHandler view.ColumnWidthChanged, Sub(s, e) islem.Yaz("FrmTest", s)
                   AddHandler view.ColumnPositionChanged, Sub(s, e) islem.Yaz("FrmTest", s)
                   Ui.Inner(first).Columns("KOD").Width = 180
                   ' Mono's DataGridView keeps a move only when the new index is past the others.
                   Ui.Inner(first).Columns("KOD").DisplayIndex = 2

                   Dim again = NewGrid()
                   ' A fresh grid picks up the saved width and order when Oku reads FrmTest for
                   ' the current user.
                   islem.Oku("FrmTest", again.MainView)
                   Dim restored = DirectCast(again.MainView, GridView)
                   Assert.Equal(180, restored.Columns("KOD").Width)
                   Assert.Equal(0, restored.Columns("ADI").VisibleIndex)
                   ' The restored layout shows both in the view's columns and in the DataGridView
                   ' that is displayed.
                   Assert.Equal(180, Ui.Inner(again).Columns("KOD").Width)
                   Assert.Equal("ADI", Ui.Inner(again).Columns(0).DataPropertyName)

                   ' Only the constructor's side effect matters here: it switches the shared user
                   ' to U2, who has no saved layout.
                   Dim user2 As New DaldefenIGeneral(dir, "U2")
                   Dim other = NewGrid()
                   islem.Oku("FrmTest", other.MainView)
                   ' For U2 the grid keeps NewGrid's defaults: width 100 and KOD first.
                   Assert.Equal(100, DirectCast(other.MainView, GridView).Columns("KOD").Width)
                   Assert.Equal(0, DirectCast(other.MainView, GridView).Columns("KOD").VisibleIndex)
               End Sub)
    End Sub

    <Fact>
    Public Sub AyarMakesTheGridReadOnlyWithFixedHeights()
        Ui.Run(Sub()
                   Dim control = NewGrid()
                   ' Clearing ReadOnly first proves that Ayar itself sets it.
                   Ui.Inner(control).ReadOnly = False
                   ' The color passed in becomes the header text color.
                   Call New DaldefenIGeneral.GridIslemleri(Folder()).Ayar(control.MainView, Color.Red)
                   Dim inner = Ui.Inner(control)
                   Assert.True(inner.ReadOnly)
                   Assert.Equal(30, inner.Rows(0).Height)
                   Assert.Equal(35, inner.ColumnHeadersHeight)
                   Assert.Equal(Color.Red, inner.ColumnHeadersDefaultCellStyle.ForeColor)
               End Sub)
    End Sub

    <Fact>
    Public Sub IndicatorNumbersDataRowsFromOne()
        Ui.Run(Sub()
                   Dim islem As New DaldefenIGeneral.GridIslemleri(Folder())
                   Dim view As New GridView
                   ' The handler is attached before NewGrid binds data, so it numbers rows as they
                   ' are created.
                   AddHandler view.CustomDrawRowIndicator, AddressOf islem.Indicator
                   Dim inner = Ui.Inner(NewGrid(view))
                   ' Row handle 0 is shown as "1", so the number is handle + 1.
                   Assert.Equal("1", inner.Rows(0).HeaderCell.Value)
                   Assert.Equal("2", inner.Rows(1).HeaderCell.Value)
                   ' Negative handles, such as -1 for group rows, get no text.
                   Dim groupRow As New RowIndicatorCustomDrawEventArgs(-1)
                   islem.Indicator(view, groupRow)
                   Assert.Null(groupRow.Info.DisplayText)
               End Sub)
    End Sub
End Class
