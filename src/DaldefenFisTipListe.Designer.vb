Partial Class DaldefenFisTipListe
    Inherits DevExpress.XtraEditors.XtraForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(DaldefenFisTipListe))
        Me.XtraTabControl1 = New DevExpress.XtraTab.XtraTabControl()
        Me.tabStk = New DevExpress.XtraTab.XtraTabPage()
        Me.GridControl1 = New DevExpress.XtraGrid.GridControl()
        Me.GridView1 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridColumn1 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn2 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn3 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn5 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn6 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.stkchk = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()
        Me.GridColumn7 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn8 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn9 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn93 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn94 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn95 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn96 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.BarManager1 = New DevExpress.XtraBars.BarManager(Me.components)
        Me.Bar1 = New DevExpress.XtraBars.Bar()
        Me.BarButtonItem2 = New DevExpress.XtraBars.BarButtonItem()
        Me.barDockControlTop = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlBottom = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlLeft = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlRight = New DevExpress.XtraBars.BarDockControl()
        Me.BarButtonItem1 = New DevExpress.XtraBars.BarButtonItem()
        Me.tabCari = New DevExpress.XtraTab.XtraTabPage()
        Me.GridControl2 = New DevExpress.XtraGrid.GridControl()
        Me.GridView2 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridColumn10 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn11 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn12 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn13 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.carchk = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()
        Me.GridColumn14 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn98 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn16 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn97 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn15 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn99 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.tabFatura = New DevExpress.XtraTab.XtraTabPage()
        Me.GridControl3 = New DevExpress.XtraGrid.GridControl()
        Me.GridView3 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridColumn100 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn17 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn18 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn19 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn20 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.fatchk = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()
        Me.GridColumn4 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn21 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn22 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn23 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn24 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn25 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn26 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn27 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn101 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn102 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn103 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn104 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn105 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn106 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn107 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn108 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn109 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.tabMuhasebe = New DevExpress.XtraTab.XtraTabPage()
        Me.GridControl4 = New DevExpress.XtraGrid.GridControl()
        Me.GridView4 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridColumn111 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn28 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn29 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn30 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn31 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.muhchk = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()
        Me.GridColumn32 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn33 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn34 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.tabCekSenet = New DevExpress.XtraTab.XtraTabPage()
        Me.GridControl5 = New DevExpress.XtraGrid.GridControl()
        Me.GridView5 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridColumn112 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn35 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn36 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn37 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn38 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.csnchk = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()
        Me.GridColumn39 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn40 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn41 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn42 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn43 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn44 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn45 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn113 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn114 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn115 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn116 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.tabIrsaliye = New DevExpress.XtraTab.XtraTabPage()
        Me.GridControl6 = New DevExpress.XtraGrid.GridControl()
        Me.GridView6 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridColumn117 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn46 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn47 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn48 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn49 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.irschk = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()
        Me.GridColumn50 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn51 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn52 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn119 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn120 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn121 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn122 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn123 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn124 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn125 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn126 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn127 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.tabUretim = New DevExpress.XtraTab.XtraTabPage()
        Me.GridControl7 = New DevExpress.XtraGrid.GridControl()
        Me.GridView7 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridColumn128 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn53 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn54 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn55 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn56 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.urtchk = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()
        Me.GridColumn58 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn59 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn60 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn129 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn130 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn131 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn132 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.tabSiparis = New DevExpress.XtraTab.XtraTabPage()
        Me.GridControl9 = New DevExpress.XtraGrid.GridControl()
        Me.GridView9 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridColumn133 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn61 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn62 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn63 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn64 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.sipchk = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()
        Me.GridColumn134 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn135 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn136 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn137 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn138 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn139 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn140 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn141 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn142 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn143 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn144 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn145 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn146 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.tabKasa = New DevExpress.XtraTab.XtraTabPage()
        Me.GridControl10 = New DevExpress.XtraGrid.GridControl()
        Me.GridView10 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridColumn147 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn67 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn68 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn69 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn70 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.kaschk = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()
        Me.GridColumn71 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn72 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn75 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn73 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn74 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn76 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.tabBanka = New DevExpress.XtraTab.XtraTabPage()
        Me.GridControl11 = New DevExpress.XtraGrid.GridControl()
        Me.GridView11 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridColumn148 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn77 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn78 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn79 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn80 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.banchk = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()
        Me.GridColumn81 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn82 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn86 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn83 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn84 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn85 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn149 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.tabSatinAlma = New DevExpress.XtraTab.XtraTabPage()
        Me.GridControl13 = New DevExpress.XtraGrid.GridControl()
        Me.GridView13 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridColumn150 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn87 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn88 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn89 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn90 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.satchk = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()
        Me.GridColumn151 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn152 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn153 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn154 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn155 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn156 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn157 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn158 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn159 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn160 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn161 = New DevExpress.XtraGrid.Columns.GridColumn()
        CType(Me.XtraTabControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.XtraTabControl1.SuspendLayout()
        Me.tabStk.SuspendLayout()
        CType(Me.GridControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.stkchk, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BarManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabCari.SuspendLayout()
        CType(Me.GridControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.carchk, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabFatura.SuspendLayout()
        CType(Me.GridControl3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.fatchk, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabMuhasebe.SuspendLayout()
        CType(Me.GridControl4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.muhchk, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabCekSenet.SuspendLayout()
        CType(Me.GridControl5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.csnchk, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabIrsaliye.SuspendLayout()
        CType(Me.GridControl6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.irschk, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabUretim.SuspendLayout()
        CType(Me.GridControl7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.urtchk, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabSiparis.SuspendLayout()
        CType(Me.GridControl9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sipchk, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabKasa.SuspendLayout()
        CType(Me.GridControl10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.kaschk, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabBanka.SuspendLayout()
        CType(Me.GridControl11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.banchk, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabSatinAlma.SuspendLayout()
        CType(Me.GridControl13, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView13, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.satchk, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'XtraTabControl1
        '
        Me.XtraTabControl1.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.XtraTabControl1.BorderStylePage = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.XtraTabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.XtraTabControl1.HeaderLocation = DevExpress.XtraTab.TabHeaderLocation.Left
        Me.XtraTabControl1.HeaderOrientation = DevExpress.XtraTab.TabOrientation.Horizontal
        Me.XtraTabControl1.Location = New System.Drawing.Point(0, 24)
        Me.XtraTabControl1.Name = "XtraTabControl1"
        Me.XtraTabControl1.SelectedTabPage = Me.tabStk
        Me.XtraTabControl1.Size = New System.Drawing.Size(1051, 484)
        Me.XtraTabControl1.TabIndex = 0
        Me.XtraTabControl1.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.tabStk, Me.tabCari, Me.tabFatura, Me.tabMuhasebe, Me.tabCekSenet, Me.tabIrsaliye, Me.tabUretim, Me.tabSiparis, Me.tabKasa, Me.tabBanka, Me.tabSatinAlma})
        '
        'tabStk
        '
        Me.tabStk.Controls.Add(Me.GridControl1)
        Me.tabStk.Name = "tabStk"
        Me.tabStk.Size = New System.Drawing.Size(962, 482)
        Me.tabStk.Text = "01-Stok"
        '
        'GridControl1
        '
        Me.GridControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GridControl1.Location = New System.Drawing.Point(0, 0)
        Me.GridControl1.MainView = Me.GridView1
        Me.GridControl1.MenuManager = Me.BarManager1
        Me.GridControl1.Name = "GridControl1"
        Me.GridControl1.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.stkchk})
        Me.GridControl1.Size = New System.Drawing.Size(962, 482)
        Me.GridControl1.TabIndex = 0
        Me.GridControl1.UseDirectXPaint = DevExpress.Utils.DefaultBoolean.[False]
        Me.GridControl1.UseDisabledStatePainter = False
        Me.GridControl1.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridView1})
        '
        'GridView1
        '
        Me.GridView1.Appearance.HeaderPanel.ForeColor = System.Drawing.Color.Maroon
        Me.GridView1.Appearance.HeaderPanel.Options.UseForeColor = True
        Me.GridView1.Appearance.HeaderPanel.Options.UseTextOptions = True
        Me.GridView1.Appearance.HeaderPanel.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridView1.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumn1, Me.GridColumn2, Me.GridColumn3, Me.GridColumn5, Me.GridColumn6, Me.GridColumn7, Me.GridColumn8, Me.GridColumn9, Me.GridColumn93, Me.GridColumn94, Me.GridColumn95, Me.GridColumn96})
        Me.GridView1.GridControl = Me.GridControl1
        Me.GridView1.Name = "GridView1"
        Me.GridView1.OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.[False]
        Me.GridView1.OptionsBehavior.Editable = False
        Me.GridView1.OptionsLayout.Columns.AddNewColumns = False
        Me.GridView1.OptionsMenu.ShowAddNewSummaryItem = DevExpress.Utils.DefaultBoolean.[False]
        Me.GridView1.OptionsNavigation.EnterMoveNextColumn = True
        Me.GridView1.OptionsView.AllowHtmlDrawGroups = False
        Me.GridView1.OptionsView.AnimationType = DevExpress.XtraGrid.Views.Base.GridAnimationType.AnimateFocusedItem
        Me.GridView1.OptionsView.ColumnHeaderAutoHeight = DevExpress.Utils.DefaultBoolean.[True]
        Me.GridView1.OptionsView.ShowDetailButtons = False
        Me.GridView1.OptionsView.ShowFilterPanelMode = DevExpress.XtraGrid.Views.Base.ShowFilterPanelMode.Never
        Me.GridView1.OptionsView.ShowGroupExpandCollapseButtons = False
        Me.GridView1.OptionsView.ShowGroupPanel = False
        Me.GridView1.OptionsView.ShowIndicator = False
        '
        'GridColumn1
        '
        Me.GridColumn1.Caption = "Modül"
        Me.GridColumn1.DisplayFormat.FormatString = "n0"
        Me.GridColumn1.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.GridColumn1.FieldName = "STKFTMODUL"
        Me.GridColumn1.Name = "GridColumn1"
        Me.GridColumn1.Width = 46
        '
        'GridColumn2
        '
        Me.GridColumn2.Caption = "No"
        Me.GridColumn2.FieldName = "STKFTNO"
        Me.GridColumn2.Name = "GridColumn2"
        Me.GridColumn2.OptionsColumn.AllowEdit = False
        Me.GridColumn2.OptionsColumn.ReadOnly = True
        Me.GridColumn2.Visible = True
        Me.GridColumn2.VisibleIndex = 0
        '
        'GridColumn3
        '
        Me.GridColumn3.Caption = "Fiş Tip Kodu"
        Me.GridColumn3.FieldName = "STKFTKOD"
        Me.GridColumn3.Name = "GridColumn3"
        Me.GridColumn3.OptionsColumn.AllowEdit = False
        Me.GridColumn3.OptionsColumn.ReadOnly = True
        Me.GridColumn3.Visible = True
        Me.GridColumn3.VisibleIndex = 1
        Me.GridColumn3.Width = 76
        '
        'GridColumn5
        '
        Me.GridColumn5.Caption = "Fiş Tip Açıklaması"
        Me.GridColumn5.FieldName = "STKFTACIKLAMA"
        Me.GridColumn5.Name = "GridColumn5"
        Me.GridColumn5.OptionsColumn.AllowEdit = False
        Me.GridColumn5.OptionsColumn.ReadOnly = True
        Me.GridColumn5.Visible = True
        Me.GridColumn5.VisibleIndex = 2
        Me.GridColumn5.Width = 76
        '
        'GridColumn6
        '
        Me.GridColumn6.Caption = "Onay"
        Me.GridColumn6.ColumnEdit = Me.stkchk
        Me.GridColumn6.FieldName = "STKFTONAY"
        Me.GridColumn6.Name = "GridColumn6"
        Me.GridColumn6.Visible = True
        Me.GridColumn6.VisibleIndex = 3
        Me.GridColumn6.Width = 76
        '
        'stkchk
        '
        Me.stkchk.Name = "stkchk"
        Me.stkchk.NullStyle = DevExpress.XtraEditors.Controls.StyleIndeterminate.Grayed
        Me.stkchk.NullText = "0"
        '
        'GridColumn7
        '
        Me.GridColumn7.Caption = "Evrak No"
        Me.GridColumn7.FieldName = "STKFTEVRAKNO"
        Me.GridColumn7.Name = "GridColumn7"
        Me.GridColumn7.Visible = True
        Me.GridColumn7.VisibleIndex = 4
        Me.GridColumn7.Width = 76
        '
        'GridColumn8
        '
        Me.GridColumn8.Caption = "Dizayn Dosya"
        Me.GridColumn8.FieldName = "STKFTDIZDOS"
        Me.GridColumn8.Name = "GridColumn8"
        Me.GridColumn8.Visible = True
        Me.GridColumn8.VisibleIndex = 5
        Me.GridColumn8.Width = 76
        '
        'GridColumn9
        '
        Me.GridColumn9.Caption = "Fiyat Tipi"
        Me.GridColumn9.FieldName = "STKFTFIYTIP"
        Me.GridColumn9.Name = "GridColumn9"
        Me.GridColumn9.Tag = True
        Me.GridColumn9.UnboundType = DevExpress.Data.UnboundColumnType.[Boolean]
        Me.GridColumn9.Visible = True
        Me.GridColumn9.VisibleIndex = 6
        Me.GridColumn9.Width = 80
        '
        'GridColumn93
        '
        Me.GridColumn93.Caption = "Fiş Satır Sayısı"
        Me.GridColumn93.FieldName = "STKFTMAXSATIR"
        Me.GridColumn93.Name = "GridColumn93"
        Me.GridColumn93.Visible = True
        Me.GridColumn93.VisibleIndex = 7
        '
        'GridColumn94
        '
        Me.GridColumn94.Caption = "ÖTV"
        Me.GridColumn94.ColumnEdit = Me.stkchk
        Me.GridColumn94.FieldName = "STKFTOTVFLAG"
        Me.GridColumn94.Name = "GridColumn94"
        Me.GridColumn94.Visible = True
        Me.GridColumn94.VisibleIndex = 8
        '
        'GridColumn95
        '
        Me.GridColumn95.Caption = "Muhasebe Fiş Tipi"
        Me.GridColumn95.FieldName = "STKFTMUHFTNO"
        Me.GridColumn95.Name = "GridColumn95"
        Me.GridColumn95.Visible = True
        Me.GridColumn95.VisibleIndex = 9
        '
        'GridColumn96
        '
        Me.GridColumn96.Caption = "Muhasebe Grup Kodu"
        Me.GridColumn96.FieldName = "STKFTMUHGRUP"
        Me.GridColumn96.Name = "GridColumn96"
        Me.GridColumn96.Visible = True
        Me.GridColumn96.VisibleIndex = 10
        '
        'BarManager1
        '
        Me.BarManager1.Bars.AddRange(New DevExpress.XtraBars.Bar() {Me.Bar1})
        Me.BarManager1.DockControls.Add(Me.barDockControlTop)
        Me.BarManager1.DockControls.Add(Me.barDockControlBottom)
        Me.BarManager1.DockControls.Add(Me.barDockControlLeft)
        Me.BarManager1.DockControls.Add(Me.barDockControlRight)
        Me.BarManager1.Form = Me
        Me.BarManager1.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.BarButtonItem1, Me.BarButtonItem2})
        Me.BarManager1.MaxItemId = 2
        '
        'Bar1
        '
        Me.Bar1.BarName = "Tools"
        Me.Bar1.DockCol = 0
        Me.Bar1.DockRow = 0
        Me.Bar1.DockStyle = DevExpress.XtraBars.BarDockStyle.Top
        Me.Bar1.HideWhenMerging = DevExpress.Utils.DefaultBoolean.[False]
        Me.Bar1.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, Me.BarButtonItem2, "", True, True, True, 0, Nothing, DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph)})
        Me.Bar1.OptionsBar.AllowQuickCustomization = False
        Me.Bar1.OptionsBar.AutoPopupMode = DevExpress.XtraBars.BarAutoPopupMode.OnlyMenu
        Me.Bar1.OptionsBar.DrawBorder = False
        Me.Bar1.OptionsBar.DrawDragBorder = False
        Me.Bar1.OptionsBar.RotateWhenVertical = False
        Me.Bar1.OptionsBar.UseWholeRow = True
        Me.Bar1.Text = "Tools"
        Me.Bar1.Visible = False
        '
        'BarButtonItem2
        '
        Me.BarButtonItem2.Caption = "Kapat"
        Me.BarButtonItem2.Id = 1
        Me.BarButtonItem2.ImageOptions.Image = CType(resources.GetObject("BarButtonItem2.ImageOptions.Image"), System.Drawing.Image)
        Me.BarButtonItem2.ImageOptions.LargeImage = CType(resources.GetObject("BarButtonItem2.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.BarButtonItem2.ItemShortcut = New DevExpress.XtraBars.BarShortcut(System.Windows.Forms.Keys.Escape)
        Me.BarButtonItem2.Name = "BarButtonItem2"
        '
        'barDockControlTop
        '
        Me.barDockControlTop.CausesValidation = False
        Me.barDockControlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.barDockControlTop.Location = New System.Drawing.Point(0, 0)
        Me.barDockControlTop.Manager = Me.BarManager1
        Me.barDockControlTop.Size = New System.Drawing.Size(1051, 24)
        '
        'barDockControlBottom
        '
        Me.barDockControlBottom.CausesValidation = False
        Me.barDockControlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.barDockControlBottom.Location = New System.Drawing.Point(0, 508)
        Me.barDockControlBottom.Manager = Me.BarManager1
        Me.barDockControlBottom.Size = New System.Drawing.Size(1051, 0)
        '
        'barDockControlLeft
        '
        Me.barDockControlLeft.CausesValidation = False
        Me.barDockControlLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.barDockControlLeft.Location = New System.Drawing.Point(0, 24)
        Me.barDockControlLeft.Manager = Me.BarManager1
        Me.barDockControlLeft.Size = New System.Drawing.Size(0, 484)
        '
        'barDockControlRight
        '
        Me.barDockControlRight.CausesValidation = False
        Me.barDockControlRight.Dock = System.Windows.Forms.DockStyle.Right
        Me.barDockControlRight.Location = New System.Drawing.Point(1051, 24)
        Me.barDockControlRight.Manager = Me.BarManager1
        Me.barDockControlRight.Size = New System.Drawing.Size(0, 484)
        '
        'BarButtonItem1
        '
        Me.BarButtonItem1.Caption = "Kaydet"
        Me.BarButtonItem1.Id = 0
        Me.BarButtonItem1.ImageOptions.Image = CType(resources.GetObject("BarButtonItem1.ImageOptions.Image"), System.Drawing.Image)
        Me.BarButtonItem1.ImageOptions.LargeImage = CType(resources.GetObject("BarButtonItem1.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.BarButtonItem1.ItemShortcut = New DevExpress.XtraBars.BarShortcut(System.Windows.Forms.Keys.F2)
        Me.BarButtonItem1.Name = "BarButtonItem1"
        '
        'tabCari
        '
        Me.tabCari.Controls.Add(Me.GridControl2)
        Me.tabCari.Name = "tabCari"
        Me.tabCari.Size = New System.Drawing.Size(962, 482)
        Me.tabCari.Text = "02-Cari"
        '
        'GridControl2
        '
        Me.GridControl2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GridControl2.Location = New System.Drawing.Point(0, 0)
        Me.GridControl2.MainView = Me.GridView2
        Me.GridControl2.MenuManager = Me.BarManager1
        Me.GridControl2.Name = "GridControl2"
        Me.GridControl2.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.carchk})
        Me.GridControl2.Size = New System.Drawing.Size(962, 482)
        Me.GridControl2.TabIndex = 1
        Me.GridControl2.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridView2})
        '
        'GridView2
        '
        Me.GridView2.ActiveFilterEnabled = False
        Me.GridView2.Appearance.HeaderPanel.ForeColor = System.Drawing.Color.Maroon
        Me.GridView2.Appearance.HeaderPanel.Options.UseForeColor = True
        Me.GridView2.Appearance.HeaderPanel.Options.UseTextOptions = True
        Me.GridView2.Appearance.HeaderPanel.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridView2.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumn10, Me.GridColumn11, Me.GridColumn12, Me.GridColumn13, Me.GridColumn14, Me.GridColumn98, Me.GridColumn16, Me.GridColumn97, Me.GridColumn15, Me.GridColumn99})
        Me.GridView2.GridControl = Me.GridControl2
        Me.GridView2.Name = "GridView2"
        Me.GridView2.OptionsBehavior.Editable = False
        Me.GridView2.OptionsLayout.Columns.AddNewColumns = False
        Me.GridView2.OptionsNavigation.AutoMoveRowFocus = False
        Me.GridView2.OptionsNavigation.EnterMoveNextColumn = True
        Me.GridView2.OptionsView.ColumnHeaderAutoHeight = DevExpress.Utils.DefaultBoolean.[True]
        Me.GridView2.OptionsView.ShowFilterPanelMode = DevExpress.XtraGrid.Views.Base.ShowFilterPanelMode.Never
        Me.GridView2.OptionsView.ShowGroupPanel = False
        Me.GridView2.OptionsView.ShowIndicator = False
        '
        'GridColumn10
        '
        Me.GridColumn10.Caption = "No"
        Me.GridColumn10.FieldName = "CARFTNO"
        Me.GridColumn10.Name = "GridColumn10"
        Me.GridColumn10.OptionsColumn.AllowEdit = False
        Me.GridColumn10.OptionsColumn.ReadOnly = True
        Me.GridColumn10.Visible = True
        Me.GridColumn10.VisibleIndex = 0
        '
        'GridColumn11
        '
        Me.GridColumn11.Caption = "Fiş Tip Kodu"
        Me.GridColumn11.FieldName = "CARFTKOD"
        Me.GridColumn11.Name = "GridColumn11"
        Me.GridColumn11.OptionsColumn.AllowEdit = False
        Me.GridColumn11.OptionsColumn.ReadOnly = True
        Me.GridColumn11.Visible = True
        Me.GridColumn11.VisibleIndex = 1
        '
        'GridColumn12
        '
        Me.GridColumn12.Caption = "Fiş Tip Açıklaması"
        Me.GridColumn12.FieldName = "CARFTACIKLAMA"
        Me.GridColumn12.Name = "GridColumn12"
        Me.GridColumn12.OptionsColumn.AllowEdit = False
        Me.GridColumn12.OptionsColumn.ReadOnly = True
        Me.GridColumn12.Visible = True
        Me.GridColumn12.VisibleIndex = 2
        '
        'GridColumn13
        '
        Me.GridColumn13.Caption = "Onay"
        Me.GridColumn13.ColumnEdit = Me.carchk
        Me.GridColumn13.FieldName = "CARFTONAY"
        Me.GridColumn13.Name = "GridColumn13"
        Me.GridColumn13.Visible = True
        Me.GridColumn13.VisibleIndex = 3
        '
        'carchk
        '
        Me.carchk.AutoHeight = False
        Me.carchk.Name = "carchk"
        Me.carchk.NullStyle = DevExpress.XtraEditors.Controls.StyleIndeterminate.Grayed
        '
        'GridColumn14
        '
        Me.GridColumn14.Caption = "Evrak No"
        Me.GridColumn14.FieldName = "CARFTEVRAKNO"
        Me.GridColumn14.Name = "GridColumn14"
        Me.GridColumn14.Visible = True
        Me.GridColumn14.VisibleIndex = 4
        '
        'GridColumn98
        '
        Me.GridColumn98.Caption = "Dizayn Dosyası"
        Me.GridColumn98.FieldName = "CARFTDIZDOS"
        Me.GridColumn98.Name = "GridColumn98"
        Me.GridColumn98.Visible = True
        Me.GridColumn98.VisibleIndex = 5
        '
        'GridColumn16
        '
        Me.GridColumn16.Caption = "Muhasebe Fiş"
        Me.GridColumn16.FieldName = "CARFTMUHFTNO"
        Me.GridColumn16.Name = "GridColumn16"
        Me.GridColumn16.Visible = True
        Me.GridColumn16.VisibleIndex = 6
        '
        'GridColumn97
        '
        Me.GridColumn97.Caption = "Muhasebe Grup Kodu"
        Me.GridColumn97.FieldName = "CARFTMUHGRUP"
        Me.GridColumn97.Name = "GridColumn97"
        Me.GridColumn97.Visible = True
        Me.GridColumn97.VisibleIndex = 7
        '
        'GridColumn15
        '
        Me.GridColumn15.Caption = "Karşı Fiş Tipi"
        Me.GridColumn15.FieldName = "CARFTKARFTNO"
        Me.GridColumn15.Name = "GridColumn15"
        Me.GridColumn15.Visible = True
        Me.GridColumn15.VisibleIndex = 8
        '
        'GridColumn99
        '
        Me.GridColumn99.Caption = "Modul"
        Me.GridColumn99.FieldName = "CARFTMODUL"
        Me.GridColumn99.Name = "GridColumn99"
        '
        'tabFatura
        '
        Me.tabFatura.Controls.Add(Me.GridControl3)
        Me.tabFatura.Name = "tabFatura"
        Me.tabFatura.Size = New System.Drawing.Size(962, 478)
        Me.tabFatura.Text = "03-Fatura"
        '
        'GridControl3
        '
        Me.GridControl3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GridControl3.Location = New System.Drawing.Point(0, 0)
        Me.GridControl3.MainView = Me.GridView3
        Me.GridControl3.MenuManager = Me.BarManager1
        Me.GridControl3.Name = "GridControl3"
        Me.GridControl3.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.fatchk})
        Me.GridControl3.Size = New System.Drawing.Size(962, 478)
        Me.GridControl3.TabIndex = 1
        Me.GridControl3.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridView3})
        '
        'GridView3
        '
        Me.GridView3.Appearance.HeaderPanel.ForeColor = System.Drawing.Color.Maroon
        Me.GridView3.Appearance.HeaderPanel.Options.UseForeColor = True
        Me.GridView3.Appearance.HeaderPanel.Options.UseTextOptions = True
        Me.GridView3.Appearance.HeaderPanel.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridView3.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumn100, Me.GridColumn17, Me.GridColumn18, Me.GridColumn19, Me.GridColumn20, Me.GridColumn4, Me.GridColumn21, Me.GridColumn22, Me.GridColumn23, Me.GridColumn24, Me.GridColumn25, Me.GridColumn26, Me.GridColumn27, Me.GridColumn101, Me.GridColumn102, Me.GridColumn103, Me.GridColumn104, Me.GridColumn105, Me.GridColumn106, Me.GridColumn107, Me.GridColumn108, Me.GridColumn109})
        Me.GridView3.GridControl = Me.GridControl3
        Me.GridView3.Name = "GridView3"
        Me.GridView3.OptionsBehavior.Editable = False
        Me.GridView3.OptionsLayout.Columns.AddNewColumns = False
        Me.GridView3.OptionsNavigation.EnterMoveNextColumn = True
        Me.GridView3.OptionsView.ColumnHeaderAutoHeight = DevExpress.Utils.DefaultBoolean.[True]
        Me.GridView3.OptionsView.ShowGroupPanel = False
        Me.GridView3.OptionsView.ShowIndicator = False
        '
        'GridColumn100
        '
        Me.GridColumn100.Caption = "Modul"
        Me.GridColumn100.FieldName = "FATFTMODUL"
        Me.GridColumn100.Name = "GridColumn100"
        '
        'GridColumn17
        '
        Me.GridColumn17.Caption = "No"
        Me.GridColumn17.FieldName = "FATFTNO"
        Me.GridColumn17.Name = "GridColumn17"
        Me.GridColumn17.OptionsColumn.AllowEdit = False
        Me.GridColumn17.OptionsColumn.ReadOnly = True
        Me.GridColumn17.Visible = True
        Me.GridColumn17.VisibleIndex = 0
        '
        'GridColumn18
        '
        Me.GridColumn18.Caption = "Fiş Tip Kodu"
        Me.GridColumn18.FieldName = "FATFTKOD"
        Me.GridColumn18.Name = "GridColumn18"
        Me.GridColumn18.OptionsColumn.AllowEdit = False
        Me.GridColumn18.OptionsColumn.ReadOnly = True
        Me.GridColumn18.Visible = True
        Me.GridColumn18.VisibleIndex = 1
        '
        'GridColumn19
        '
        Me.GridColumn19.Caption = "Fiş Tip Açıklaması"
        Me.GridColumn19.FieldName = "FATFTACIKLAMA"
        Me.GridColumn19.Name = "GridColumn19"
        Me.GridColumn19.OptionsColumn.AllowEdit = False
        Me.GridColumn19.OptionsColumn.ReadOnly = True
        Me.GridColumn19.Visible = True
        Me.GridColumn19.VisibleIndex = 2
        '
        'GridColumn20
        '
        Me.GridColumn20.Caption = "Onay"
        Me.GridColumn20.ColumnEdit = Me.fatchk
        Me.GridColumn20.FieldName = "FATFTONAY"
        Me.GridColumn20.Name = "GridColumn20"
        Me.GridColumn20.Visible = True
        Me.GridColumn20.VisibleIndex = 3
        '
        'fatchk
        '
        Me.fatchk.AutoHeight = False
        Me.fatchk.Name = "fatchk"
        Me.fatchk.NullStyle = DevExpress.XtraEditors.Controls.StyleIndeterminate.Grayed
        '
        'GridColumn4
        '
        Me.GridColumn4.Caption = "Evrak No"
        Me.GridColumn4.FieldName = "FATFTEVRAKNO"
        Me.GridColumn4.Name = "GridColumn4"
        Me.GridColumn4.Visible = True
        Me.GridColumn4.VisibleIndex = 4
        '
        'GridColumn21
        '
        Me.GridColumn21.Caption = "Dizayn Dosyası"
        Me.GridColumn21.FieldName = "FATFTDIZDOS"
        Me.GridColumn21.Name = "GridColumn21"
        Me.GridColumn21.Visible = True
        Me.GridColumn21.VisibleIndex = 6
        '
        'GridColumn22
        '
        Me.GridColumn22.Caption = "Muhasebe Grubu"
        Me.GridColumn22.FieldName = "FATFTMUHGRUP"
        Me.GridColumn22.Name = "GridColumn22"
        Me.GridColumn22.Visible = True
        Me.GridColumn22.VisibleIndex = 7
        '
        'GridColumn23
        '
        Me.GridColumn23.Caption = "Stok Fişi Tipi"
        Me.GridColumn23.FieldName = "FATFTSTKFTNO"
        Me.GridColumn23.Name = "GridColumn23"
        Me.GridColumn23.Visible = True
        Me.GridColumn23.VisibleIndex = 8
        '
        'GridColumn24
        '
        Me.GridColumn24.Caption = "Cari Fişi Tipi"
        Me.GridColumn24.FieldName = "FATFTCARFTNO"
        Me.GridColumn24.Name = "GridColumn24"
        Me.GridColumn24.Visible = True
        Me.GridColumn24.VisibleIndex = 9
        '
        'GridColumn25
        '
        Me.GridColumn25.Caption = "Muhasebe Fişi Tipi"
        Me.GridColumn25.FieldName = "FATFTMUHFTNO"
        Me.GridColumn25.Name = "GridColumn25"
        Me.GridColumn25.Visible = True
        Me.GridColumn25.VisibleIndex = 10
        '
        'GridColumn26
        '
        Me.GridColumn26.Caption = "Kasa Fişi Tipi"
        Me.GridColumn26.FieldName = "FATFTKASFTNO"
        Me.GridColumn26.Name = "GridColumn26"
        Me.GridColumn26.Visible = True
        Me.GridColumn26.VisibleIndex = 11
        '
        'GridColumn27
        '
        Me.GridColumn27.Caption = "Banka Fişi Tipi"
        Me.GridColumn27.FieldName = "FATFTBANFTNO"
        Me.GridColumn27.Name = "GridColumn27"
        Me.GridColumn27.Visible = True
        Me.GridColumn27.VisibleIndex = 12
        '
        'GridColumn101
        '
        Me.GridColumn101.Caption = "KDV Dahil"
        Me.GridColumn101.ColumnEdit = Me.fatchk
        Me.GridColumn101.FieldName = "FATFTKDVDAHIL"
        Me.GridColumn101.Name = "GridColumn101"
        Me.GridColumn101.Visible = True
        Me.GridColumn101.VisibleIndex = 13
        '
        'GridColumn102
        '
        Me.GridColumn102.Caption = "Kapalı"
        Me.GridColumn102.ColumnEdit = Me.fatchk
        Me.GridColumn102.FieldName = "FATFTKAPALI"
        Me.GridColumn102.Name = "GridColumn102"
        Me.GridColumn102.Visible = True
        Me.GridColumn102.VisibleIndex = 14
        '
        'GridColumn103
        '
        Me.GridColumn103.Caption = "Tevkifat No"
        Me.GridColumn103.FieldName = "FATFTTEVNO"
        Me.GridColumn103.Name = "GridColumn103"
        Me.GridColumn103.Visible = True
        Me.GridColumn103.VisibleIndex = 15
        '
        'GridColumn104
        '
        Me.GridColumn104.Caption = "İşlem Grup Kodu"
        Me.GridColumn104.FieldName = "FATFTISLGRPNO"
        Me.GridColumn104.Name = "GridColumn104"
        Me.GridColumn104.Visible = True
        Me.GridColumn104.VisibleIndex = 16
        '
        'GridColumn105
        '
        Me.GridColumn105.Caption = "Cari Muhasebe Grup Kodu"
        Me.GridColumn105.FieldName = "FATFTCARMUHGRUP"
        Me.GridColumn105.Name = "GridColumn105"
        Me.GridColumn105.Visible = True
        Me.GridColumn105.VisibleIndex = 17
        '
        'GridColumn106
        '
        Me.GridColumn106.Caption = "Fiş Satır Sayısı"
        Me.GridColumn106.FieldName = "FATFTMAXSATIR"
        Me.GridColumn106.Name = "GridColumn106"
        Me.GridColumn106.Visible = True
        Me.GridColumn106.VisibleIndex = 18
        '
        'GridColumn107
        '
        Me.GridColumn107.Caption = "ÖTV"
        Me.GridColumn107.ColumnEdit = Me.fatchk
        Me.GridColumn107.FieldName = "FATFTOTVFLAG"
        Me.GridColumn107.Name = "GridColumn107"
        Me.GridColumn107.Visible = True
        Me.GridColumn107.VisibleIndex = 19
        '
        'GridColumn108
        '
        Me.GridColumn108.Caption = "ÖTV/KDV Blokaj"
        Me.GridColumn108.ColumnEdit = Me.fatchk
        Me.GridColumn108.FieldName = "FATFTKDVOTVBLOKAJ"
        Me.GridColumn108.Name = "GridColumn108"
        Me.GridColumn108.Visible = True
        Me.GridColumn108.VisibleIndex = 20
        '
        'GridColumn109
        '
        Me.GridColumn109.Caption = "E-Fatura Evrak No"
        Me.GridColumn109.FieldName = "FATFTEEVRAKNO"
        Me.GridColumn109.Name = "GridColumn109"
        Me.GridColumn109.Visible = True
        Me.GridColumn109.VisibleIndex = 5
        '
        'tabMuhasebe
        '
        Me.tabMuhasebe.Controls.Add(Me.GridControl4)
        Me.tabMuhasebe.Name = "tabMuhasebe"
        Me.tabMuhasebe.Size = New System.Drawing.Size(962, 478)
        Me.tabMuhasebe.Text = "04-Muhasebe"
        '
        'GridControl4
        '
        Me.GridControl4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GridControl4.Location = New System.Drawing.Point(0, 0)
        Me.GridControl4.MainView = Me.GridView4
        Me.GridControl4.MenuManager = Me.BarManager1
        Me.GridControl4.Name = "GridControl4"
        Me.GridControl4.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.muhchk})
        Me.GridControl4.Size = New System.Drawing.Size(962, 478)
        Me.GridControl4.TabIndex = 1
        Me.GridControl4.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridView4})
        '
        'GridView4
        '
        Me.GridView4.Appearance.HeaderPanel.ForeColor = System.Drawing.Color.Maroon
        Me.GridView4.Appearance.HeaderPanel.Options.UseForeColor = True
        Me.GridView4.Appearance.HeaderPanel.Options.UseTextOptions = True
        Me.GridView4.Appearance.HeaderPanel.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridView4.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumn111, Me.GridColumn28, Me.GridColumn29, Me.GridColumn30, Me.GridColumn31, Me.GridColumn32, Me.GridColumn33, Me.GridColumn34})
        Me.GridView4.GridControl = Me.GridControl4
        Me.GridView4.Name = "GridView4"
        Me.GridView4.OptionsBehavior.Editable = False
        Me.GridView4.OptionsLayout.Columns.AddNewColumns = False
        Me.GridView4.OptionsNavigation.EnterMoveNextColumn = True
        Me.GridView4.OptionsView.ColumnHeaderAutoHeight = DevExpress.Utils.DefaultBoolean.[True]
        Me.GridView4.OptionsView.ShowGroupPanel = False
        Me.GridView4.OptionsView.ShowIndicator = False
        '
        'GridColumn111
        '
        Me.GridColumn111.Caption = "Modul"
        Me.GridColumn111.FieldName = "MUHFTMODUL"
        Me.GridColumn111.Name = "GridColumn111"
        '
        'GridColumn28
        '
        Me.GridColumn28.Caption = "No"
        Me.GridColumn28.FieldName = "MUHFTNO"
        Me.GridColumn28.Name = "GridColumn28"
        Me.GridColumn28.OptionsColumn.AllowEdit = False
        Me.GridColumn28.OptionsColumn.ReadOnly = True
        Me.GridColumn28.Visible = True
        Me.GridColumn28.VisibleIndex = 0
        '
        'GridColumn29
        '
        Me.GridColumn29.Caption = "Fiş Tip Kodu"
        Me.GridColumn29.FieldName = "MUHFTKOD"
        Me.GridColumn29.Name = "GridColumn29"
        Me.GridColumn29.OptionsColumn.AllowEdit = False
        Me.GridColumn29.OptionsColumn.ReadOnly = True
        Me.GridColumn29.Visible = True
        Me.GridColumn29.VisibleIndex = 1
        '
        'GridColumn30
        '
        Me.GridColumn30.Caption = "Fiş Tip Açıklaması"
        Me.GridColumn30.FieldName = "MUHFTACIKLAMA"
        Me.GridColumn30.Name = "GridColumn30"
        Me.GridColumn30.OptionsColumn.AllowEdit = False
        Me.GridColumn30.OptionsColumn.ReadOnly = True
        Me.GridColumn30.Visible = True
        Me.GridColumn30.VisibleIndex = 2
        '
        'GridColumn31
        '
        Me.GridColumn31.Caption = "Onay"
        Me.GridColumn31.ColumnEdit = Me.muhchk
        Me.GridColumn31.FieldName = "MUHFTONAY"
        Me.GridColumn31.Name = "GridColumn31"
        Me.GridColumn31.Visible = True
        Me.GridColumn31.VisibleIndex = 3
        '
        'muhchk
        '
        Me.muhchk.AutoHeight = False
        Me.muhchk.Name = "muhchk"
        Me.muhchk.NullStyle = DevExpress.XtraEditors.Controls.StyleIndeterminate.Grayed
        '
        'GridColumn32
        '
        Me.GridColumn32.Caption = "Evrak No"
        Me.GridColumn32.FieldName = "MUHFTEVRAKNO"
        Me.GridColumn32.Name = "GridColumn32"
        Me.GridColumn32.Visible = True
        Me.GridColumn32.VisibleIndex = 4
        '
        'GridColumn33
        '
        Me.GridColumn33.Caption = "Dizayn Dosyası"
        Me.GridColumn33.FieldName = "MUHFTDIZDOS"
        Me.GridColumn33.Name = "GridColumn33"
        Me.GridColumn33.Visible = True
        Me.GridColumn33.VisibleIndex = 5
        '
        'GridColumn34
        '
        Me.GridColumn34.Caption = "Geçmiş İşlem Gün"
        Me.GridColumn34.FieldName = "MUHFTISLGUN"
        Me.GridColumn34.Name = "GridColumn34"
        Me.GridColumn34.Visible = True
        Me.GridColumn34.VisibleIndex = 6
        '
        'tabCekSenet
        '
        Me.tabCekSenet.Controls.Add(Me.GridControl5)
        Me.tabCekSenet.Name = "tabCekSenet"
        Me.tabCekSenet.Size = New System.Drawing.Size(962, 478)
        Me.tabCekSenet.Text = "05-Çek / Senet"
        '
        'GridControl5
        '
        Me.GridControl5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GridControl5.Location = New System.Drawing.Point(0, 0)
        Me.GridControl5.MainView = Me.GridView5
        Me.GridControl5.MenuManager = Me.BarManager1
        Me.GridControl5.Name = "GridControl5"
        Me.GridControl5.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.csnchk})
        Me.GridControl5.Size = New System.Drawing.Size(962, 478)
        Me.GridControl5.TabIndex = 1
        Me.GridControl5.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridView5})
        '
        'GridView5
        '
        Me.GridView5.Appearance.HeaderPanel.ForeColor = System.Drawing.Color.Maroon
        Me.GridView5.Appearance.HeaderPanel.Options.UseForeColor = True
        Me.GridView5.Appearance.HeaderPanel.Options.UseTextOptions = True
        Me.GridView5.Appearance.HeaderPanel.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridView5.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumn112, Me.GridColumn35, Me.GridColumn36, Me.GridColumn37, Me.GridColumn38, Me.GridColumn39, Me.GridColumn40, Me.GridColumn41, Me.GridColumn42, Me.GridColumn43, Me.GridColumn44, Me.GridColumn45, Me.GridColumn113, Me.GridColumn114, Me.GridColumn115, Me.GridColumn116})
        Me.GridView5.GridControl = Me.GridControl5
        Me.GridView5.Name = "GridView5"
        Me.GridView5.OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.[False]
        Me.GridView5.OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.[False]
        Me.GridView5.OptionsBehavior.Editable = False
        Me.GridView5.OptionsLayout.Columns.AddNewColumns = False
        Me.GridView5.OptionsNavigation.EnterMoveNextColumn = True
        Me.GridView5.OptionsView.ColumnHeaderAutoHeight = DevExpress.Utils.DefaultBoolean.[True]
        Me.GridView5.OptionsView.ShowGroupPanel = False
        Me.GridView5.OptionsView.ShowIndicator = False
        '
        'GridColumn112
        '
        Me.GridColumn112.Caption = "MODUL"
        Me.GridColumn112.FieldName = "CSNFTMODUL"
        Me.GridColumn112.Name = "GridColumn112"
        '
        'GridColumn35
        '
        Me.GridColumn35.Caption = "No"
        Me.GridColumn35.FieldName = "CSNFTNO"
        Me.GridColumn35.Name = "GridColumn35"
        Me.GridColumn35.OptionsColumn.AllowEdit = False
        Me.GridColumn35.OptionsColumn.ReadOnly = True
        Me.GridColumn35.Visible = True
        Me.GridColumn35.VisibleIndex = 0
        '
        'GridColumn36
        '
        Me.GridColumn36.Caption = "Fiş Tip Kodu"
        Me.GridColumn36.FieldName = "CSNFTKOD"
        Me.GridColumn36.Name = "GridColumn36"
        Me.GridColumn36.OptionsColumn.AllowEdit = False
        Me.GridColumn36.OptionsColumn.ReadOnly = True
        Me.GridColumn36.Visible = True
        Me.GridColumn36.VisibleIndex = 1
        '
        'GridColumn37
        '
        Me.GridColumn37.Caption = "Fiş Tip Açıklaması"
        Me.GridColumn37.FieldName = "CSNFTACIKLAMA"
        Me.GridColumn37.Name = "GridColumn37"
        Me.GridColumn37.OptionsColumn.AllowEdit = False
        Me.GridColumn37.OptionsColumn.ReadOnly = True
        Me.GridColumn37.Visible = True
        Me.GridColumn37.VisibleIndex = 2
        '
        'GridColumn38
        '
        Me.GridColumn38.Caption = "Onay"
        Me.GridColumn38.ColumnEdit = Me.csnchk
        Me.GridColumn38.FieldName = "CSNFTONAY"
        Me.GridColumn38.Name = "GridColumn38"
        Me.GridColumn38.Visible = True
        Me.GridColumn38.VisibleIndex = 3
        '
        'csnchk
        '
        Me.csnchk.AutoHeight = False
        Me.csnchk.Name = "csnchk"
        Me.csnchk.NullStyle = DevExpress.XtraEditors.Controls.StyleIndeterminate.Grayed
        '
        'GridColumn39
        '
        Me.GridColumn39.Caption = "Evrak No"
        Me.GridColumn39.FieldName = "CSNFTEVRAKNO"
        Me.GridColumn39.Name = "GridColumn39"
        Me.GridColumn39.Visible = True
        Me.GridColumn39.VisibleIndex = 4
        '
        'GridColumn40
        '
        Me.GridColumn40.Caption = "Dizayn Dosyası"
        Me.GridColumn40.FieldName = "CSNFTDIZDOS"
        Me.GridColumn40.Name = "GridColumn40"
        Me.GridColumn40.Visible = True
        Me.GridColumn40.VisibleIndex = 5
        '
        'GridColumn41
        '
        Me.GridColumn41.Caption = "Entegrasyon "
        Me.GridColumn41.FieldName = "CSNFTENTTABLO"
        Me.GridColumn41.Name = "GridColumn41"
        '
        'GridColumn42
        '
        Me.GridColumn42.Caption = "Cari Fiş Tipi"
        Me.GridColumn42.FieldName = "CSNFTCARFT"
        Me.GridColumn42.Name = "GridColumn42"
        Me.GridColumn42.Visible = True
        Me.GridColumn42.VisibleIndex = 6
        '
        'GridColumn43
        '
        Me.GridColumn43.Caption = "Muhasebe Fiş Tipi"
        Me.GridColumn43.FieldName = "CSNFTMUHFT"
        Me.GridColumn43.Name = "GridColumn43"
        Me.GridColumn43.Visible = True
        Me.GridColumn43.VisibleIndex = 8
        '
        'GridColumn44
        '
        Me.GridColumn44.Caption = "Kasa Fiş Tipi"
        Me.GridColumn44.FieldName = "CSNFTKASFT"
        Me.GridColumn44.Name = "GridColumn44"
        Me.GridColumn44.Visible = True
        Me.GridColumn44.VisibleIndex = 9
        '
        'GridColumn45
        '
        Me.GridColumn45.Caption = "Banka Fiş Tipi"
        Me.GridColumn45.FieldName = "CSNFTBANFT"
        Me.GridColumn45.Name = "GridColumn45"
        Me.GridColumn45.Visible = True
        Me.GridColumn45.VisibleIndex = 10
        '
        'GridColumn113
        '
        Me.GridColumn113.Caption = "İşlem Grup Kodu"
        Me.GridColumn113.FieldName = "CSNFTISLGRPNO"
        Me.GridColumn113.Name = "GridColumn113"
        Me.GridColumn113.Visible = True
        Me.GridColumn113.VisibleIndex = 12
        '
        'GridColumn114
        '
        Me.GridColumn114.Caption = "Pozisyon"
        Me.GridColumn114.FieldName = "CSNFTPOZ"
        Me.GridColumn114.Name = "GridColumn114"
        Me.GridColumn114.Visible = True
        Me.GridColumn114.VisibleIndex = 13
        '
        'GridColumn115
        '
        Me.GridColumn115.Caption = "Cari Virman Fiş Tipi"
        Me.GridColumn115.FieldName = "CSNFTCARVIRFT"
        Me.GridColumn115.Name = "GridColumn115"
        Me.GridColumn115.Visible = True
        Me.GridColumn115.VisibleIndex = 7
        '
        'GridColumn116
        '
        Me.GridColumn116.Caption = "Banka Virman Fiş Tipi"
        Me.GridColumn116.FieldName = "CSNFTBANVIRFT"
        Me.GridColumn116.Name = "GridColumn116"
        Me.GridColumn116.Visible = True
        Me.GridColumn116.VisibleIndex = 11
        '
        'tabIrsaliye
        '
        Me.tabIrsaliye.Controls.Add(Me.GridControl6)
        Me.tabIrsaliye.Name = "tabIrsaliye"
        Me.tabIrsaliye.Size = New System.Drawing.Size(962, 478)
        Me.tabIrsaliye.Text = "06-İrsaliye"
        '
        'GridControl6
        '
        Me.GridControl6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GridControl6.Location = New System.Drawing.Point(0, 0)
        Me.GridControl6.MainView = Me.GridView6
        Me.GridControl6.MenuManager = Me.BarManager1
        Me.GridControl6.Name = "GridControl6"
        Me.GridControl6.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.irschk})
        Me.GridControl6.Size = New System.Drawing.Size(962, 478)
        Me.GridControl6.TabIndex = 1
        Me.GridControl6.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridView6})
        '
        'GridView6
        '
        Me.GridView6.Appearance.HeaderPanel.ForeColor = System.Drawing.Color.Maroon
        Me.GridView6.Appearance.HeaderPanel.Options.UseForeColor = True
        Me.GridView6.Appearance.HeaderPanel.Options.UseTextOptions = True
        Me.GridView6.Appearance.HeaderPanel.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridView6.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumn117, Me.GridColumn46, Me.GridColumn47, Me.GridColumn48, Me.GridColumn49, Me.GridColumn50, Me.GridColumn51, Me.GridColumn52, Me.GridColumn119, Me.GridColumn120, Me.GridColumn121, Me.GridColumn122, Me.GridColumn123, Me.GridColumn124, Me.GridColumn125, Me.GridColumn126, Me.GridColumn127})
        Me.GridView6.GridControl = Me.GridControl6
        Me.GridView6.Name = "GridView6"
        Me.GridView6.OptionsBehavior.Editable = False
        Me.GridView6.OptionsLayout.Columns.AddNewColumns = False
        Me.GridView6.OptionsNavigation.EnterMoveNextColumn = True
        Me.GridView6.OptionsView.ColumnHeaderAutoHeight = DevExpress.Utils.DefaultBoolean.[True]
        Me.GridView6.OptionsView.ShowGroupPanel = False
        Me.GridView6.OptionsView.ShowIndicator = False
        '
        'GridColumn117
        '
        Me.GridColumn117.Caption = "modul"
        Me.GridColumn117.FieldName = "IRSFTMODUL"
        Me.GridColumn117.Name = "GridColumn117"
        '
        'GridColumn46
        '
        Me.GridColumn46.Caption = "No"
        Me.GridColumn46.FieldName = "IRSFTNO"
        Me.GridColumn46.Name = "GridColumn46"
        Me.GridColumn46.OptionsColumn.AllowEdit = False
        Me.GridColumn46.OptionsColumn.ReadOnly = True
        Me.GridColumn46.Visible = True
        Me.GridColumn46.VisibleIndex = 0
        '
        'GridColumn47
        '
        Me.GridColumn47.Caption = "Fiş Tip Kodu"
        Me.GridColumn47.FieldName = "IRSFTKOD"
        Me.GridColumn47.Name = "GridColumn47"
        Me.GridColumn47.OptionsColumn.AllowEdit = False
        Me.GridColumn47.OptionsColumn.ReadOnly = True
        Me.GridColumn47.Visible = True
        Me.GridColumn47.VisibleIndex = 1
        '
        'GridColumn48
        '
        Me.GridColumn48.Caption = "Fiş Tip Açıklaması"
        Me.GridColumn48.FieldName = "IRSFTACIKLAMA"
        Me.GridColumn48.Name = "GridColumn48"
        Me.GridColumn48.OptionsColumn.AllowEdit = False
        Me.GridColumn48.OptionsColumn.ReadOnly = True
        Me.GridColumn48.Visible = True
        Me.GridColumn48.VisibleIndex = 2
        '
        'GridColumn49
        '
        Me.GridColumn49.Caption = "Onay"
        Me.GridColumn49.ColumnEdit = Me.irschk
        Me.GridColumn49.FieldName = "IRSFTONAY"
        Me.GridColumn49.Name = "GridColumn49"
        Me.GridColumn49.Visible = True
        Me.GridColumn49.VisibleIndex = 3
        '
        'irschk
        '
        Me.irschk.AutoHeight = False
        Me.irschk.Name = "irschk"
        Me.irschk.NullStyle = DevExpress.XtraEditors.Controls.StyleIndeterminate.Grayed
        '
        'GridColumn50
        '
        Me.GridColumn50.Caption = "Evrak No"
        Me.GridColumn50.FieldName = "IRSFTEVRAKNO"
        Me.GridColumn50.Name = "GridColumn50"
        Me.GridColumn50.Visible = True
        Me.GridColumn50.VisibleIndex = 4
        '
        'GridColumn51
        '
        Me.GridColumn51.Caption = "Dizayn Dosyası"
        Me.GridColumn51.FieldName = "IRSFTDIZDOS"
        Me.GridColumn51.Name = "GridColumn51"
        Me.GridColumn51.Visible = True
        Me.GridColumn51.VisibleIndex = 5
        '
        'GridColumn52
        '
        Me.GridColumn52.Caption = "Stok Fiş Tipi"
        Me.GridColumn52.FieldName = "IRSFTSTKFT"
        Me.GridColumn52.Name = "GridColumn52"
        Me.GridColumn52.Visible = True
        Me.GridColumn52.VisibleIndex = 6
        '
        'GridColumn119
        '
        Me.GridColumn119.Caption = "Fatura Fiş Tip No"
        Me.GridColumn119.FieldName = "IRSFTFATFTNO"
        Me.GridColumn119.Name = "GridColumn119"
        Me.GridColumn119.Visible = True
        Me.GridColumn119.VisibleIndex = 7
        '
        'GridColumn120
        '
        Me.GridColumn120.Caption = "Fatura Kesilebilirmi"
        Me.GridColumn120.ColumnEdit = Me.irschk
        Me.GridColumn120.FieldName = "IRSFTFATKONT"
        Me.GridColumn120.Name = "GridColumn120"
        Me.GridColumn120.Visible = True
        Me.GridColumn120.VisibleIndex = 8
        '
        'GridColumn121
        '
        Me.GridColumn121.Caption = "KDV Dahil"
        Me.GridColumn121.ColumnEdit = Me.irschk
        Me.GridColumn121.FieldName = "IRSFTKDVDAHIL"
        Me.GridColumn121.Name = "GridColumn121"
        Me.GridColumn121.Visible = True
        Me.GridColumn121.VisibleIndex = 9
        '
        'GridColumn122
        '
        Me.GridColumn122.Caption = "Kapalı İrsaliye"
        Me.GridColumn122.ColumnEdit = Me.irschk
        Me.GridColumn122.FieldName = "IRSFTKAPALI"
        Me.GridColumn122.Name = "GridColumn122"
        Me.GridColumn122.Visible = True
        Me.GridColumn122.VisibleIndex = 10
        '
        'GridColumn123
        '
        Me.GridColumn123.Caption = "Tevkifat No"
        Me.GridColumn123.FieldName = "IRSFTTEVNO"
        Me.GridColumn123.Name = "GridColumn123"
        Me.GridColumn123.Visible = True
        Me.GridColumn123.VisibleIndex = 11
        '
        'GridColumn124
        '
        Me.GridColumn124.Caption = "Fiş Satır Sayısı"
        Me.GridColumn124.FieldName = "IRSFTMAXSATIR"
        Me.GridColumn124.Name = "GridColumn124"
        Me.GridColumn124.Visible = True
        Me.GridColumn124.VisibleIndex = 12
        '
        'GridColumn125
        '
        Me.GridColumn125.Caption = "ÖTV"
        Me.GridColumn125.ColumnEdit = Me.irschk
        Me.GridColumn125.FieldName = "IRSFTOTVFLAG"
        Me.GridColumn125.Name = "GridColumn125"
        Me.GridColumn125.Visible = True
        Me.GridColumn125.VisibleIndex = 13
        '
        'GridColumn126
        '
        Me.GridColumn126.Caption = "ÖTV/KDV Blokaj"
        Me.GridColumn126.ColumnEdit = Me.irschk
        Me.GridColumn126.FieldName = "IRSFTKDVOTVBLOKAJ"
        Me.GridColumn126.Name = "GridColumn126"
        Me.GridColumn126.Visible = True
        Me.GridColumn126.VisibleIndex = 14
        '
        'GridColumn127
        '
        Me.GridColumn127.Caption = "E-Evrak No"
        Me.GridColumn127.FieldName = "IRSFTEEVRAKNO"
        Me.GridColumn127.Name = "GridColumn127"
        Me.GridColumn127.Visible = True
        Me.GridColumn127.VisibleIndex = 15
        '
        'tabUretim
        '
        Me.tabUretim.Controls.Add(Me.GridControl7)
        Me.tabUretim.Name = "tabUretim"
        Me.tabUretim.Size = New System.Drawing.Size(962, 478)
        Me.tabUretim.Text = "07-Üretim"
        '
        'GridControl7
        '
        Me.GridControl7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GridControl7.Location = New System.Drawing.Point(0, 0)
        Me.GridControl7.MainView = Me.GridView7
        Me.GridControl7.MenuManager = Me.BarManager1
        Me.GridControl7.Name = "GridControl7"
        Me.GridControl7.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.urtchk})
        Me.GridControl7.Size = New System.Drawing.Size(962, 478)
        Me.GridControl7.TabIndex = 1
        Me.GridControl7.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridView7})
        '
        'GridView7
        '
        Me.GridView7.Appearance.HeaderPanel.ForeColor = System.Drawing.Color.Maroon
        Me.GridView7.Appearance.HeaderPanel.Options.UseForeColor = True
        Me.GridView7.Appearance.HeaderPanel.Options.UseTextOptions = True
        Me.GridView7.Appearance.HeaderPanel.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridView7.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumn128, Me.GridColumn53, Me.GridColumn54, Me.GridColumn55, Me.GridColumn56, Me.GridColumn58, Me.GridColumn59, Me.GridColumn60, Me.GridColumn129, Me.GridColumn130, Me.GridColumn131, Me.GridColumn132})
        Me.GridView7.GridControl = Me.GridControl7
        Me.GridView7.Name = "GridView7"
        Me.GridView7.OptionsBehavior.Editable = False
        Me.GridView7.OptionsLayout.Columns.AddNewColumns = False
        Me.GridView7.OptionsNavigation.EnterMoveNextColumn = True
        Me.GridView7.OptionsView.ColumnHeaderAutoHeight = DevExpress.Utils.DefaultBoolean.[True]
        Me.GridView7.OptionsView.ShowGroupPanel = False
        Me.GridView7.OptionsView.ShowIndicator = False
        '
        'GridColumn128
        '
        Me.GridColumn128.Caption = "modul"
        Me.GridColumn128.FieldName = "URTFTMODUL"
        Me.GridColumn128.Name = "GridColumn128"
        '
        'GridColumn53
        '
        Me.GridColumn53.Caption = "No"
        Me.GridColumn53.FieldName = "URTFTNO"
        Me.GridColumn53.Name = "GridColumn53"
        Me.GridColumn53.OptionsColumn.AllowEdit = False
        Me.GridColumn53.OptionsColumn.ReadOnly = True
        Me.GridColumn53.Visible = True
        Me.GridColumn53.VisibleIndex = 0
        '
        'GridColumn54
        '
        Me.GridColumn54.Caption = "Fiş Tip Kodu"
        Me.GridColumn54.FieldName = "URTFTKOD"
        Me.GridColumn54.Name = "GridColumn54"
        Me.GridColumn54.OptionsColumn.AllowEdit = False
        Me.GridColumn54.OptionsColumn.ReadOnly = True
        Me.GridColumn54.Visible = True
        Me.GridColumn54.VisibleIndex = 1
        '
        'GridColumn55
        '
        Me.GridColumn55.Caption = "Fiş Tip Açıklaması"
        Me.GridColumn55.FieldName = "URTFTACIKLAMA"
        Me.GridColumn55.Name = "GridColumn55"
        Me.GridColumn55.OptionsColumn.AllowEdit = False
        Me.GridColumn55.OptionsColumn.ReadOnly = True
        Me.GridColumn55.Visible = True
        Me.GridColumn55.VisibleIndex = 2
        '
        'GridColumn56
        '
        Me.GridColumn56.Caption = "Onay"
        Me.GridColumn56.ColumnEdit = Me.urtchk
        Me.GridColumn56.FieldName = "URTFTONAY"
        Me.GridColumn56.Name = "GridColumn56"
        Me.GridColumn56.Visible = True
        Me.GridColumn56.VisibleIndex = 3
        '
        'urtchk
        '
        Me.urtchk.AutoHeight = False
        Me.urtchk.Name = "urtchk"
        Me.urtchk.NullStyle = DevExpress.XtraEditors.Controls.StyleIndeterminate.Grayed
        '
        'GridColumn58
        '
        Me.GridColumn58.Caption = "Stok Giriş Fiş Tipi"
        Me.GridColumn58.FieldName = "URTFTSTKGIRFTNO"
        Me.GridColumn58.Name = "GridColumn58"
        Me.GridColumn58.Visible = True
        Me.GridColumn58.VisibleIndex = 4
        '
        'GridColumn59
        '
        Me.GridColumn59.Caption = "Stok Çıkış Fiş Tipi"
        Me.GridColumn59.FieldName = "URTFTSTKCIKFTNO"
        Me.GridColumn59.Name = "GridColumn59"
        Me.GridColumn59.Visible = True
        Me.GridColumn59.VisibleIndex = 5
        '
        'GridColumn60
        '
        Me.GridColumn60.Caption = "Muhasebe Fiş Tipi"
        Me.GridColumn60.FieldName = "URTFTMUHFTNO"
        Me.GridColumn60.Name = "GridColumn60"
        Me.GridColumn60.Visible = True
        Me.GridColumn60.VisibleIndex = 6
        '
        'GridColumn129
        '
        Me.GridColumn129.Caption = "Evrak No"
        Me.GridColumn129.FieldName = "URTFTEVRAKNO"
        Me.GridColumn129.Name = "GridColumn129"
        Me.GridColumn129.Visible = True
        Me.GridColumn129.VisibleIndex = 7
        '
        'GridColumn130
        '
        Me.GridColumn130.Caption = "Dizayn Dosyası"
        Me.GridColumn130.FieldName = "URTFTDIZDOS"
        Me.GridColumn130.Name = "GridColumn130"
        Me.GridColumn130.Visible = True
        Me.GridColumn130.VisibleIndex = 8
        '
        'GridColumn131
        '
        Me.GridColumn131.Caption = "Muh.Hes.Fat.Giriş Fiş Tipi"
        Me.GridColumn131.FieldName = "URTFTMUHHESFATGIRFTNO"
        Me.GridColumn131.Name = "GridColumn131"
        Me.GridColumn131.Visible = True
        Me.GridColumn131.VisibleIndex = 9
        '
        'GridColumn132
        '
        Me.GridColumn132.Caption = "Muh.Hes.Fat.Çıkış Fiş Tipi"
        Me.GridColumn132.FieldName = "URTFTMUHHESFATCIKFTNO"
        Me.GridColumn132.Name = "GridColumn132"
        Me.GridColumn132.Visible = True
        Me.GridColumn132.VisibleIndex = 10
        '
        'tabSiparis
        '
        Me.tabSiparis.Controls.Add(Me.GridControl9)
        Me.tabSiparis.Name = "tabSiparis"
        Me.tabSiparis.Size = New System.Drawing.Size(962, 478)
        Me.tabSiparis.Text = "17-Sipariş"
        '
        'GridControl9
        '
        Me.GridControl9.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GridControl9.Location = New System.Drawing.Point(0, 0)
        Me.GridControl9.MainView = Me.GridView9
        Me.GridControl9.MenuManager = Me.BarManager1
        Me.GridControl9.Name = "GridControl9"
        Me.GridControl9.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.sipchk})
        Me.GridControl9.Size = New System.Drawing.Size(962, 478)
        Me.GridControl9.TabIndex = 1
        Me.GridControl9.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridView9})
        '
        'GridView9
        '
        Me.GridView9.Appearance.HeaderPanel.ForeColor = System.Drawing.Color.Maroon
        Me.GridView9.Appearance.HeaderPanel.Options.UseForeColor = True
        Me.GridView9.Appearance.HeaderPanel.Options.UseTextOptions = True
        Me.GridView9.Appearance.HeaderPanel.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridView9.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumn133, Me.GridColumn61, Me.GridColumn62, Me.GridColumn63, Me.GridColumn64, Me.GridColumn134, Me.GridColumn135, Me.GridColumn136, Me.GridColumn137, Me.GridColumn138, Me.GridColumn139, Me.GridColumn140, Me.GridColumn141, Me.GridColumn142, Me.GridColumn143, Me.GridColumn144, Me.GridColumn145, Me.GridColumn146})
        Me.GridView9.GridControl = Me.GridControl9
        Me.GridView9.Name = "GridView9"
        Me.GridView9.OptionsBehavior.Editable = False
        Me.GridView9.OptionsLayout.Columns.AddNewColumns = False
        Me.GridView9.OptionsNavigation.EnterMoveNextColumn = True
        Me.GridView9.OptionsView.ColumnHeaderAutoHeight = DevExpress.Utils.DefaultBoolean.[True]
        Me.GridView9.OptionsView.ShowGroupPanel = False
        Me.GridView9.OptionsView.ShowIndicator = False
        '
        'GridColumn133
        '
        Me.GridColumn133.Caption = "Modul"
        Me.GridColumn133.FieldName = "SIPFTMODUL"
        Me.GridColumn133.Name = "GridColumn133"
        '
        'GridColumn61
        '
        Me.GridColumn61.Caption = "No"
        Me.GridColumn61.FieldName = "SIPFTNO"
        Me.GridColumn61.Name = "GridColumn61"
        Me.GridColumn61.OptionsColumn.AllowEdit = False
        Me.GridColumn61.OptionsColumn.ReadOnly = True
        Me.GridColumn61.Visible = True
        Me.GridColumn61.VisibleIndex = 0
        '
        'GridColumn62
        '
        Me.GridColumn62.Caption = "Fiş Tip Kodu"
        Me.GridColumn62.FieldName = "SIPFTKOD"
        Me.GridColumn62.Name = "GridColumn62"
        Me.GridColumn62.OptionsColumn.AllowEdit = False
        Me.GridColumn62.OptionsColumn.ReadOnly = True
        Me.GridColumn62.Visible = True
        Me.GridColumn62.VisibleIndex = 1
        '
        'GridColumn63
        '
        Me.GridColumn63.Caption = "Fiş Tip Açıklaması"
        Me.GridColumn63.FieldName = "SIPFTACIKLAMA"
        Me.GridColumn63.Name = "GridColumn63"
        Me.GridColumn63.OptionsColumn.AllowEdit = False
        Me.GridColumn63.OptionsColumn.ReadOnly = True
        Me.GridColumn63.Visible = True
        Me.GridColumn63.VisibleIndex = 2
        '
        'GridColumn64
        '
        Me.GridColumn64.Caption = "Onay"
        Me.GridColumn64.ColumnEdit = Me.sipchk
        Me.GridColumn64.FieldName = "SIPFTONAY"
        Me.GridColumn64.Name = "GridColumn64"
        Me.GridColumn64.Visible = True
        Me.GridColumn64.VisibleIndex = 3
        '
        'sipchk
        '
        Me.sipchk.AutoHeight = False
        Me.sipchk.Name = "sipchk"
        Me.sipchk.NullStyle = DevExpress.XtraEditors.Controls.StyleIndeterminate.Grayed
        '
        'GridColumn134
        '
        Me.GridColumn134.Caption = "Evrak No"
        Me.GridColumn134.FieldName = "SIPFTEVRAKNO"
        Me.GridColumn134.Name = "GridColumn134"
        Me.GridColumn134.Visible = True
        Me.GridColumn134.VisibleIndex = 4
        '
        'GridColumn135
        '
        Me.GridColumn135.Caption = "Dizayn Dosyası"
        Me.GridColumn135.FieldName = "SIPFTDIZDOS"
        Me.GridColumn135.Name = "GridColumn135"
        Me.GridColumn135.Visible = True
        Me.GridColumn135.VisibleIndex = 5
        '
        'GridColumn136
        '
        Me.GridColumn136.Caption = "İrsaliye Fiş Tipi"
        Me.GridColumn136.FieldName = "SIPFTIRSFTNO"
        Me.GridColumn136.Name = "GridColumn136"
        Me.GridColumn136.Visible = True
        Me.GridColumn136.VisibleIndex = 6
        '
        'GridColumn137
        '
        Me.GridColumn137.Caption = "Fatura Fiş Tipi"
        Me.GridColumn137.FieldName = "SIPFTFATFTNO"
        Me.GridColumn137.Name = "GridColumn137"
        Me.GridColumn137.Visible = True
        Me.GridColumn137.VisibleIndex = 7
        '
        'GridColumn138
        '
        Me.GridColumn138.Caption = "KDV Dahil"
        Me.GridColumn138.ColumnEdit = Me.sipchk
        Me.GridColumn138.FieldName = "SIPFTKDVDAHIL"
        Me.GridColumn138.Name = "GridColumn138"
        Me.GridColumn138.Visible = True
        Me.GridColumn138.VisibleIndex = 8
        '
        'GridColumn139
        '
        Me.GridColumn139.Caption = "Fiş Satır Sayısı"
        Me.GridColumn139.FieldName = "SIPFTMAXSATIR"
        Me.GridColumn139.Name = "GridColumn139"
        Me.GridColumn139.Visible = True
        Me.GridColumn139.VisibleIndex = 10
        '
        'GridColumn140
        '
        Me.GridColumn140.Caption = "ÖTV"
        Me.GridColumn140.ColumnEdit = Me.sipchk
        Me.GridColumn140.FieldName = "SIPFTOTVFLAG"
        Me.GridColumn140.Name = "GridColumn140"
        Me.GridColumn140.Visible = True
        Me.GridColumn140.VisibleIndex = 9
        '
        'GridColumn141
        '
        Me.GridColumn141.Caption = "ÖTV/KDV Blokaj"
        Me.GridColumn141.ColumnEdit = Me.sipchk
        Me.GridColumn141.FieldName = "SIPFTKDVOTVBLOKAJ"
        Me.GridColumn141.Name = "GridColumn141"
        Me.GridColumn141.Visible = True
        Me.GridColumn141.VisibleIndex = 11
        '
        'GridColumn142
        '
        Me.GridColumn142.Caption = "Rezerv Ayırma"
        Me.GridColumn142.ColumnEdit = Me.sipchk
        Me.GridColumn142.FieldName = "SIPFTREZERVAYIR"
        Me.GridColumn142.Name = "GridColumn142"
        Me.GridColumn142.Visible = True
        Me.GridColumn142.VisibleIndex = 12
        '
        'GridColumn143
        '
        Me.GridColumn143.Caption = "Teslimatta Karşıla"
        Me.GridColumn143.ColumnEdit = Me.sipchk
        Me.GridColumn143.FieldName = "SIPFTTESLIMKARSILA"
        Me.GridColumn143.Name = "GridColumn143"
        Me.GridColumn143.Visible = True
        Me.GridColumn143.VisibleIndex = 13
        '
        'GridColumn144
        '
        Me.GridColumn144.Caption = "Kesin Sipariş "
        Me.GridColumn144.ColumnEdit = Me.sipchk
        Me.GridColumn144.FieldName = "SIPFTKESINSIP"
        Me.GridColumn144.Name = "GridColumn144"
        Me.GridColumn144.Visible = True
        Me.GridColumn144.VisibleIndex = 14
        '
        'GridColumn145
        '
        Me.GridColumn145.Caption = "Kapalı Sipariş"
        Me.GridColumn145.FieldName = "SIPFTKAPALISIP"
        Me.GridColumn145.Name = "GridColumn145"
        '
        'GridColumn146
        '
        Me.GridColumn146.Caption = "E-Evrak No"
        Me.GridColumn146.FieldName = "SIPFTEEVRAKNO"
        Me.GridColumn146.Name = "GridColumn146"
        '
        'tabKasa
        '
        Me.tabKasa.Controls.Add(Me.GridControl10)
        Me.tabKasa.Name = "tabKasa"
        Me.tabKasa.Size = New System.Drawing.Size(962, 478)
        Me.tabKasa.Text = "38-Kasa"
        '
        'GridControl10
        '
        Me.GridControl10.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GridControl10.Location = New System.Drawing.Point(0, 0)
        Me.GridControl10.MainView = Me.GridView10
        Me.GridControl10.MenuManager = Me.BarManager1
        Me.GridControl10.Name = "GridControl10"
        Me.GridControl10.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.kaschk})
        Me.GridControl10.Size = New System.Drawing.Size(962, 478)
        Me.GridControl10.TabIndex = 1
        Me.GridControl10.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridView10})
        '
        'GridView10
        '
        Me.GridView10.Appearance.HeaderPanel.ForeColor = System.Drawing.Color.Maroon
        Me.GridView10.Appearance.HeaderPanel.Options.UseForeColor = True
        Me.GridView10.Appearance.HeaderPanel.Options.UseTextOptions = True
        Me.GridView10.Appearance.HeaderPanel.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridView10.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumn147, Me.GridColumn67, Me.GridColumn68, Me.GridColumn69, Me.GridColumn70, Me.GridColumn71, Me.GridColumn72, Me.GridColumn75, Me.GridColumn73, Me.GridColumn74, Me.GridColumn76})
        Me.GridView10.GridControl = Me.GridControl10
        Me.GridView10.Name = "GridView10"
        Me.GridView10.OptionsBehavior.Editable = False
        Me.GridView10.OptionsLayout.Columns.AddNewColumns = False
        Me.GridView10.OptionsNavigation.EnterMoveNextColumn = True
        Me.GridView10.OptionsView.ColumnHeaderAutoHeight = DevExpress.Utils.DefaultBoolean.[True]
        Me.GridView10.OptionsView.ShowGroupPanel = False
        Me.GridView10.OptionsView.ShowIndicator = False
        '
        'GridColumn147
        '
        Me.GridColumn147.Caption = "modul"
        Me.GridColumn147.FieldName = "KASFTMODUL"
        Me.GridColumn147.Name = "GridColumn147"
        '
        'GridColumn67
        '
        Me.GridColumn67.Caption = "No"
        Me.GridColumn67.FieldName = "KASFTNO"
        Me.GridColumn67.Name = "GridColumn67"
        Me.GridColumn67.OptionsColumn.AllowEdit = False
        Me.GridColumn67.OptionsColumn.ReadOnly = True
        Me.GridColumn67.Visible = True
        Me.GridColumn67.VisibleIndex = 0
        '
        'GridColumn68
        '
        Me.GridColumn68.Caption = "Fiş Tip Kodu"
        Me.GridColumn68.FieldName = "KASFTKOD"
        Me.GridColumn68.Name = "GridColumn68"
        Me.GridColumn68.OptionsColumn.AllowEdit = False
        Me.GridColumn68.OptionsColumn.ReadOnly = True
        Me.GridColumn68.Visible = True
        Me.GridColumn68.VisibleIndex = 1
        '
        'GridColumn69
        '
        Me.GridColumn69.Caption = "Fiş Tip Açıklaması"
        Me.GridColumn69.FieldName = "KASFTACIKLAMA"
        Me.GridColumn69.Name = "GridColumn69"
        Me.GridColumn69.OptionsColumn.AllowEdit = False
        Me.GridColumn69.OptionsColumn.ReadOnly = True
        Me.GridColumn69.Visible = True
        Me.GridColumn69.VisibleIndex = 2
        '
        'GridColumn70
        '
        Me.GridColumn70.Caption = "Onay"
        Me.GridColumn70.ColumnEdit = Me.kaschk
        Me.GridColumn70.FieldName = "KASFTONAY"
        Me.GridColumn70.Name = "GridColumn70"
        Me.GridColumn70.Visible = True
        Me.GridColumn70.VisibleIndex = 3
        '
        'kaschk
        '
        Me.kaschk.AutoHeight = False
        Me.kaschk.Name = "kaschk"
        Me.kaschk.NullStyle = DevExpress.XtraEditors.Controls.StyleIndeterminate.Grayed
        '
        'GridColumn71
        '
        Me.GridColumn71.Caption = "Evrak No"
        Me.GridColumn71.FieldName = "KASFTEVRAKNO"
        Me.GridColumn71.Name = "GridColumn71"
        Me.GridColumn71.Visible = True
        Me.GridColumn71.VisibleIndex = 4
        '
        'GridColumn72
        '
        Me.GridColumn72.Caption = "Dizayn Dosyası"
        Me.GridColumn72.FieldName = "KASFTDIZDOS"
        Me.GridColumn72.Name = "GridColumn72"
        Me.GridColumn72.Visible = True
        Me.GridColumn72.VisibleIndex = 5
        '
        'GridColumn75
        '
        Me.GridColumn75.Caption = "Karşı Kasa Fiş Tipi"
        Me.GridColumn75.FieldName = "KASFTKARFTNO"
        Me.GridColumn75.Name = "GridColumn75"
        Me.GridColumn75.Visible = True
        Me.GridColumn75.VisibleIndex = 8
        '
        'GridColumn73
        '
        Me.GridColumn73.Caption = "Cari Fişi Tipi"
        Me.GridColumn73.FieldName = "KASFTCARFTNO"
        Me.GridColumn73.Name = "GridColumn73"
        Me.GridColumn73.Visible = True
        Me.GridColumn73.VisibleIndex = 6
        '
        'GridColumn74
        '
        Me.GridColumn74.Caption = "Muhasebe Fişi Tipi"
        Me.GridColumn74.FieldName = "KASFTMUHFTNO"
        Me.GridColumn74.Name = "GridColumn74"
        Me.GridColumn74.Visible = True
        Me.GridColumn74.VisibleIndex = 7
        '
        'GridColumn76
        '
        Me.GridColumn76.Caption = "Muhasebe Grup Kodu"
        Me.GridColumn76.FieldName = "KASFTMUHGRUP"
        Me.GridColumn76.Name = "GridColumn76"
        Me.GridColumn76.Visible = True
        Me.GridColumn76.VisibleIndex = 9
        '
        'tabBanka
        '
        Me.tabBanka.Controls.Add(Me.GridControl11)
        Me.tabBanka.Name = "tabBanka"
        Me.tabBanka.Size = New System.Drawing.Size(962, 478)
        Me.tabBanka.Text = "39-Banka"
        '
        'GridControl11
        '
        Me.GridControl11.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GridControl11.Location = New System.Drawing.Point(0, 0)
        Me.GridControl11.MainView = Me.GridView11
        Me.GridControl11.MenuManager = Me.BarManager1
        Me.GridControl11.Name = "GridControl11"
        Me.GridControl11.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.banchk})
        Me.GridControl11.Size = New System.Drawing.Size(962, 478)
        Me.GridControl11.TabIndex = 1
        Me.GridControl11.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridView11})
        '
        'GridView11
        '
        Me.GridView11.Appearance.HeaderPanel.ForeColor = System.Drawing.Color.Maroon
        Me.GridView11.Appearance.HeaderPanel.Options.UseForeColor = True
        Me.GridView11.Appearance.HeaderPanel.Options.UseTextOptions = True
        Me.GridView11.Appearance.HeaderPanel.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridView11.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumn148, Me.GridColumn77, Me.GridColumn78, Me.GridColumn79, Me.GridColumn80, Me.GridColumn81, Me.GridColumn82, Me.GridColumn86, Me.GridColumn83, Me.GridColumn84, Me.GridColumn85, Me.GridColumn149})
        Me.GridView11.GridControl = Me.GridControl11
        Me.GridView11.Name = "GridView11"
        Me.GridView11.OptionsBehavior.Editable = False
        Me.GridView11.OptionsLayout.Columns.AddNewColumns = False
        Me.GridView11.OptionsNavigation.EnterMoveNextColumn = True
        Me.GridView11.OptionsView.ColumnHeaderAutoHeight = DevExpress.Utils.DefaultBoolean.[True]
        Me.GridView11.OptionsView.ShowGroupPanel = False
        Me.GridView11.OptionsView.ShowIndicator = False
        '
        'GridColumn148
        '
        Me.GridColumn148.Caption = "modul"
        Me.GridColumn148.FieldName = "BANFTMODUL"
        Me.GridColumn148.Name = "GridColumn148"
        '
        'GridColumn77
        '
        Me.GridColumn77.Caption = "No"
        Me.GridColumn77.FieldName = "BANFTNO"
        Me.GridColumn77.Name = "GridColumn77"
        Me.GridColumn77.OptionsColumn.AllowEdit = False
        Me.GridColumn77.OptionsColumn.ReadOnly = True
        Me.GridColumn77.Visible = True
        Me.GridColumn77.VisibleIndex = 0
        '
        'GridColumn78
        '
        Me.GridColumn78.Caption = "Fiş Tip Kodu"
        Me.GridColumn78.FieldName = "BANFTKOD"
        Me.GridColumn78.Name = "GridColumn78"
        Me.GridColumn78.OptionsColumn.AllowEdit = False
        Me.GridColumn78.OptionsColumn.ReadOnly = True
        Me.GridColumn78.Visible = True
        Me.GridColumn78.VisibleIndex = 1
        '
        'GridColumn79
        '
        Me.GridColumn79.Caption = "Fiş Tip Açıklaması"
        Me.GridColumn79.FieldName = "BANFTACIKLAMA"
        Me.GridColumn79.Name = "GridColumn79"
        Me.GridColumn79.OptionsColumn.AllowEdit = False
        Me.GridColumn79.OptionsColumn.ReadOnly = True
        Me.GridColumn79.Visible = True
        Me.GridColumn79.VisibleIndex = 2
        '
        'GridColumn80
        '
        Me.GridColumn80.Caption = "Onay"
        Me.GridColumn80.ColumnEdit = Me.banchk
        Me.GridColumn80.FieldName = "BANFTONAY"
        Me.GridColumn80.Name = "GridColumn80"
        Me.GridColumn80.Visible = True
        Me.GridColumn80.VisibleIndex = 3
        '
        'banchk
        '
        Me.banchk.AutoHeight = False
        Me.banchk.Name = "banchk"
        Me.banchk.NullStyle = DevExpress.XtraEditors.Controls.StyleIndeterminate.Grayed
        '
        'GridColumn81
        '
        Me.GridColumn81.Caption = "Evrak No"
        Me.GridColumn81.FieldName = "BANFTEVRAKNO"
        Me.GridColumn81.Name = "GridColumn81"
        Me.GridColumn81.Visible = True
        Me.GridColumn81.VisibleIndex = 4
        '
        'GridColumn82
        '
        Me.GridColumn82.Caption = "Dizayn Dosyası"
        Me.GridColumn82.FieldName = "BANFTDIZDOS"
        Me.GridColumn82.Name = "GridColumn82"
        Me.GridColumn82.Visible = True
        Me.GridColumn82.VisibleIndex = 5
        '
        'GridColumn86
        '
        Me.GridColumn86.Caption = "Cari Fiş Tipi"
        Me.GridColumn86.FieldName = "BANFTCARFTNO"
        Me.GridColumn86.Name = "GridColumn86"
        Me.GridColumn86.Visible = True
        Me.GridColumn86.VisibleIndex = 9
        '
        'GridColumn83
        '
        Me.GridColumn83.Caption = "Kasa Karşı Fiş Tipi"
        Me.GridColumn83.FieldName = "BANFTKARFTNO"
        Me.GridColumn83.Name = "GridColumn83"
        Me.GridColumn83.Visible = True
        Me.GridColumn83.VisibleIndex = 6
        '
        'GridColumn84
        '
        Me.GridColumn84.Caption = "Muhasebe Fişi"
        Me.GridColumn84.FieldName = "BANGENFTMUH"
        Me.GridColumn84.Name = "GridColumn84"
        Me.GridColumn84.Visible = True
        Me.GridColumn84.VisibleIndex = 7
        '
        'GridColumn85
        '
        Me.GridColumn85.Caption = "Kasa Fişi"
        Me.GridColumn85.FieldName = "BANGENFTKAS"
        Me.GridColumn85.Name = "GridColumn85"
        Me.GridColumn85.Visible = True
        Me.GridColumn85.VisibleIndex = 8
        '
        'GridColumn149
        '
        Me.GridColumn149.Caption = "Muhasebe Grup Kodu"
        Me.GridColumn149.FieldName = "BANFTMUHGRUP"
        Me.GridColumn149.Name = "GridColumn149"
        Me.GridColumn149.Visible = True
        Me.GridColumn149.VisibleIndex = 10
        '
        'tabSatinAlma
        '
        Me.tabSatinAlma.Controls.Add(Me.GridControl13)
        Me.tabSatinAlma.Name = "tabSatinAlma"
        Me.tabSatinAlma.Size = New System.Drawing.Size(962, 478)
        Me.tabSatinAlma.Text = "43-SatınAlma"
        '
        'GridControl13
        '
        Me.GridControl13.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GridControl13.Location = New System.Drawing.Point(0, 0)
        Me.GridControl13.MainView = Me.GridView13
        Me.GridControl13.MenuManager = Me.BarManager1
        Me.GridControl13.Name = "GridControl13"
        Me.GridControl13.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.satchk})
        Me.GridControl13.Size = New System.Drawing.Size(962, 478)
        Me.GridControl13.TabIndex = 1
        Me.GridControl13.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridView13})
        '
        'GridView13
        '
        Me.GridView13.Appearance.HeaderPanel.ForeColor = System.Drawing.Color.Maroon
        Me.GridView13.Appearance.HeaderPanel.Options.UseForeColor = True
        Me.GridView13.Appearance.HeaderPanel.Options.UseTextOptions = True
        Me.GridView13.Appearance.HeaderPanel.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridView13.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumn150, Me.GridColumn87, Me.GridColumn88, Me.GridColumn89, Me.GridColumn90, Me.GridColumn151, Me.GridColumn152, Me.GridColumn153, Me.GridColumn154, Me.GridColumn155, Me.GridColumn156, Me.GridColumn157, Me.GridColumn158, Me.GridColumn159, Me.GridColumn160, Me.GridColumn161})
        Me.GridView13.GridControl = Me.GridControl13
        Me.GridView13.Name = "GridView13"
        Me.GridView13.OptionsBehavior.Editable = False
        Me.GridView13.OptionsLayout.Columns.AddNewColumns = False
        Me.GridView13.OptionsNavigation.EnterMoveNextColumn = True
        Me.GridView13.OptionsView.ColumnHeaderAutoHeight = DevExpress.Utils.DefaultBoolean.[True]
        Me.GridView13.OptionsView.ShowGroupPanel = False
        Me.GridView13.OptionsView.ShowIndicator = False
        '
        'GridColumn150
        '
        Me.GridColumn150.Caption = "modul"
        Me.GridColumn150.FieldName = "SATFTMODUL"
        Me.GridColumn150.Name = "GridColumn150"
        '
        'GridColumn87
        '
        Me.GridColumn87.Caption = "No"
        Me.GridColumn87.FieldName = "SATFTNO"
        Me.GridColumn87.Name = "GridColumn87"
        Me.GridColumn87.OptionsColumn.AllowEdit = False
        Me.GridColumn87.OptionsColumn.ReadOnly = True
        Me.GridColumn87.Visible = True
        Me.GridColumn87.VisibleIndex = 0
        '
        'GridColumn88
        '
        Me.GridColumn88.Caption = "Fiş Tip Kodu"
        Me.GridColumn88.FieldName = "SATFTKOD"
        Me.GridColumn88.Name = "GridColumn88"
        Me.GridColumn88.OptionsColumn.AllowEdit = False
        Me.GridColumn88.OptionsColumn.ReadOnly = True
        Me.GridColumn88.Visible = True
        Me.GridColumn88.VisibleIndex = 1
        '
        'GridColumn89
        '
        Me.GridColumn89.Caption = "Fiş Tip Açıklaması"
        Me.GridColumn89.FieldName = "SATFTACIKLAMA"
        Me.GridColumn89.Name = "GridColumn89"
        Me.GridColumn89.OptionsColumn.AllowEdit = False
        Me.GridColumn89.OptionsColumn.ReadOnly = True
        Me.GridColumn89.Visible = True
        Me.GridColumn89.VisibleIndex = 2
        '
        'GridColumn90
        '
        Me.GridColumn90.Caption = "Onay"
        Me.GridColumn90.ColumnEdit = Me.satchk
        Me.GridColumn90.FieldName = "SATFTONAY"
        Me.GridColumn90.Name = "GridColumn90"
        Me.GridColumn90.Visible = True
        Me.GridColumn90.VisibleIndex = 3
        '
        'satchk
        '
        Me.satchk.AutoHeight = False
        Me.satchk.Name = "satchk"
        Me.satchk.NullStyle = DevExpress.XtraEditors.Controls.StyleIndeterminate.Grayed
        '
        'GridColumn151
        '
        Me.GridColumn151.Caption = "Evrak No"
        Me.GridColumn151.FieldName = "SATFTEVRAKNO"
        Me.GridColumn151.Name = "GridColumn151"
        Me.GridColumn151.Visible = True
        Me.GridColumn151.VisibleIndex = 4
        '
        'GridColumn152
        '
        Me.GridColumn152.Caption = "Dizayn Dosyası"
        Me.GridColumn152.FieldName = "SATFTDIZDOS"
        Me.GridColumn152.Name = "GridColumn152"
        Me.GridColumn152.Visible = True
        Me.GridColumn152.VisibleIndex = 5
        '
        'GridColumn153
        '
        Me.GridColumn153.Caption = "İrsaliye Fiş Tipi"
        Me.GridColumn153.FieldName = "SATFTIRSFTNO"
        Me.GridColumn153.Name = "GridColumn153"
        Me.GridColumn153.Visible = True
        Me.GridColumn153.VisibleIndex = 6
        '
        'GridColumn154
        '
        Me.GridColumn154.Caption = "Fatura Fiş Tipi"
        Me.GridColumn154.FieldName = "SATFTFATFTNO"
        Me.GridColumn154.Name = "GridColumn154"
        Me.GridColumn154.Visible = True
        Me.GridColumn154.VisibleIndex = 7
        '
        'GridColumn155
        '
        Me.GridColumn155.Caption = "Sipariş Fiş Tipi"
        Me.GridColumn155.FieldName = "SATFTSIPFTNO"
        Me.GridColumn155.Name = "GridColumn155"
        Me.GridColumn155.Visible = True
        Me.GridColumn155.VisibleIndex = 8
        '
        'GridColumn156
        '
        Me.GridColumn156.Caption = "KDV Dahil"
        Me.GridColumn156.ColumnEdit = Me.satchk
        Me.GridColumn156.FieldName = "SATFTKDVDAHIL"
        Me.GridColumn156.Name = "GridColumn156"
        Me.GridColumn156.Visible = True
        Me.GridColumn156.VisibleIndex = 9
        '
        'GridColumn157
        '
        Me.GridColumn157.Caption = "Fiş Satır Sayısı"
        Me.GridColumn157.FieldName = "SATFTMAXSATIR"
        Me.GridColumn157.Name = "GridColumn157"
        Me.GridColumn157.Visible = True
        Me.GridColumn157.VisibleIndex = 11
        '
        'GridColumn158
        '
        Me.GridColumn158.Caption = "ÖTV"
        Me.GridColumn158.ColumnEdit = Me.satchk
        Me.GridColumn158.FieldName = "SATFTOTVFLAG"
        Me.GridColumn158.Name = "GridColumn158"
        Me.GridColumn158.Visible = True
        Me.GridColumn158.VisibleIndex = 10
        '
        'GridColumn159
        '
        Me.GridColumn159.Caption = "ÖTV/KDV Blokajı"
        Me.GridColumn159.ColumnEdit = Me.satchk
        Me.GridColumn159.FieldName = "SATFTKDVOTVBLOKAJ"
        Me.GridColumn159.Name = "GridColumn159"
        Me.GridColumn159.Visible = True
        Me.GridColumn159.VisibleIndex = 12
        '
        'GridColumn160
        '
        Me.GridColumn160.Caption = "Kapalı Flag"
        Me.GridColumn160.ColumnEdit = Me.satchk
        Me.GridColumn160.FieldName = "SATFTKAPALI"
        Me.GridColumn160.Name = "GridColumn160"
        Me.GridColumn160.Visible = True
        Me.GridColumn160.VisibleIndex = 13
        '
        'GridColumn161
        '
        Me.GridColumn161.Caption = "E-Evrak No"
        Me.GridColumn161.FieldName = "SATFTEEVRAKNO"
        Me.GridColumn161.Name = "GridColumn161"
        '
        'FrmFisTipListe
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1051, 508)
        Me.Controls.Add(Me.XtraTabControl1)
        Me.Controls.Add(Me.barDockControlLeft)
        Me.Controls.Add(Me.barDockControlRight)
        Me.Controls.Add(Me.barDockControlBottom)
        Me.Controls.Add(Me.barDockControlTop)
        Me.IconOptions.Icon = CType(resources.GetObject("FrmFisTipListe.IconOptions.Icon"), System.Drawing.Icon)
        Me.Name = "FrmFisTipListe"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Fiş Tip Tanımları"
        CType(Me.XtraTabControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.XtraTabControl1.ResumeLayout(False)
        Me.tabStk.ResumeLayout(False)
        CType(Me.GridControl1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.stkchk, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BarManager1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabCari.ResumeLayout(False)
        CType(Me.GridControl2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.carchk, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabFatura.ResumeLayout(False)
        CType(Me.GridControl3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.fatchk, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabMuhasebe.ResumeLayout(False)
        CType(Me.GridControl4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.muhchk, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabCekSenet.ResumeLayout(False)
        CType(Me.GridControl5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.csnchk, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabIrsaliye.ResumeLayout(False)
        CType(Me.GridControl6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.irschk, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabUretim.ResumeLayout(False)
        CType(Me.GridControl7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.urtchk, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabSiparis.ResumeLayout(False)
        CType(Me.GridControl9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sipchk, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabKasa.ResumeLayout(False)
        CType(Me.GridControl10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.kaschk, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabBanka.ResumeLayout(False)
        CType(Me.GridControl11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.banchk, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabSatinAlma.ResumeLayout(False)
        CType(Me.GridControl13, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView13, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.satchk, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
