' Declares the controls of a DevExpress XtraForm. These are a tab control whose pages carry
' numbered GridControl and GridView pairs, a BarManager with one bar of two buttons docked through
' four edge dock controls, a set of grid columns, and a shared check-box editor. The
' DesignerGenerated attribute marks the class as designer-maintained, so these control fields are
' created and laid out by designer code rather than edited by hand. The last four private fields
' hold form state. Grid and GridCnt are typed so one pair of references can point at any of the
' grids declared here.
Imports System.Data.SqlClient
Imports LanmeTo.IEnum
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class DaldefenFisTipListe
    Inherits DevExpress.XtraEditors.XtraForm

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' The tab pages and controls are declared Friend WithEvents. Methods of this class can bind to
    ''' their events with Handles clauses, and other classes in the same assembly can reach them.
    ''' Assigning a new instance to a field moves those handlers to the new object.
    ''' </summary>
    Friend WithEvents XtraTabControl1 As DevExpress.XtraTab.XtraTabControl
    Friend WithEvents tabStk As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents tabCari As DevExpress.XtraTab.XtraTabPage
    ''' <summary>
    ''' The BarManager owns Bar1 and its button items and places bars into the four dock controls
    ''' that follow, one per form edge.
    ''' </summary>
    Friend WithEvents BarManager1 As DevExpress.XtraBars.BarManager
    Friend WithEvents Bar1 As DevExpress.XtraBars.Bar
    Friend WithEvents barDockControlTop As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlBottom As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlLeft As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlRight As DevExpress.XtraBars.BarDockControl
    Friend WithEvents BarButtonItem1 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItem2 As DevExpress.XtraBars.BarButtonItem
    ''' <summary>
    ''' Each GridControl is paired with the GridView of the same number, which draws its rows. The
    ''' GridColumn fields are columns that can be added to these views.
    ''' </summary>
    Friend WithEvents GridControl1 As DevExpress.XtraGrid.GridControl
    Friend WithEvents GridView1 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents GridColumn1 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn3 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn5 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn6 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn7 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn8 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn9 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridControl2 As DevExpress.XtraGrid.GridControl
    Friend WithEvents GridView2 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents tabFatura As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents GridControl3 As DevExpress.XtraGrid.GridControl
    Friend WithEvents GridView3 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents tabMuhasebe As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents GridControl4 As DevExpress.XtraGrid.GridControl
    Friend WithEvents GridView4 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents tabCekSenet As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents GridControl5 As DevExpress.XtraGrid.GridControl
    Friend WithEvents GridView5 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents tabIrsaliye As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents GridControl6 As DevExpress.XtraGrid.GridControl
    Friend WithEvents GridView6 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents tabUretim As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents GridControl7 As DevExpress.XtraGrid.GridControl
    Friend WithEvents GridView7 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents tabSiparis As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents GridControl9 As DevExpress.XtraGrid.GridControl
    Friend WithEvents GridView9 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents tabKasa As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents GridControl10 As DevExpress.XtraGrid.GridControl
    Friend WithEvents GridView10 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents tabBanka As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents GridColumn146 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn147 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn148 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn149 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn150 As DevExpress.XtraGrid.Columns.GridColumn
    ''' <summary>
    ''' satchk is a repository item: a single check-box editor definition that any number of grid
    ''' columns can share for in-place editing, instead of each column owning its own editor.
    ''' </summary>
    Friend WithEvents satchk As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents GridColumn151 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn152 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn153 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn154 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn155 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn156 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn157 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn158 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn159 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn160 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn161 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn4 As DevExpress.XtraGrid.Columns.GridColumn

    ''' <summary>
    ''' Fields declared with Dim at class level are Private to this class. They are not WithEvents,
    ''' so no Handles clause can bind to their events.
    ''' </summary>
    Dim Mdl As Moduller
    ''' <summary>
    ''' bttn is typed Object, so any member access on it needs either late binding, resolved only at
    ''' run time, or an explicit cast.
    ''' </summary>
    Dim bttn As Object
    ''' <summary>
    ''' Grid and GridCnt start as Nothing, so any use before they are assigned raises a
    ''' NullReferenceException.
    ''' </summary>
    Dim Grid As DevExpress.XtraGrid.Views.Grid.GridView
    Dim GridCnt As DevExpress.XtraGrid.GridControl
End Class
