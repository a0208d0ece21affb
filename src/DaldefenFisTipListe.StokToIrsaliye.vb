' Shows the document-type records of one module in a DevExpress form and lets the user pick one.
' The constructor copies the caller's connection string into a connection of its own. It uses the
' module code to choose which single table to query, selects the matching tab and binds the rows
' to that tab's grid. Tab headers are hidden on load, so only that tab is reachable. In grids 1 to
' 6, double-clicking a row or pressing Enter writes the row's number column into the Text of the
' object passed as fbttn and normally closes the form. Escape closes the form without writing
' anything.
Imports System.Data.SqlClient

Partial Public Class DaldefenFisTipListe
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Used only to report errors: each non-empty Catch passes its exception to Msg.Hata.
    ''' </summary>
    Dim Msg As New DaldefenIMesaj
    ''' <summary>
    ''' A separate connection that takes only the connection string from the caller, so opening it
    ''' here leaves the caller's SqlConnection object untouched.
    ''' </summary>
    Dim Baglan As New SqlConnection
    ''' <summary>
    ''' FModul selects which one of the eleven branches below runs. fbttn is typed Object, so its
    ''' Text is set late-bound in the double-click handlers. Bgl is read only for its
    ''' ConnectionString. Any failure during setup is reported through Msg.Hata and not rethrown, so
    ''' the form is still created, possibly with no grid bound.
    ''' </summary>
    Public Sub New(ByVal FModul As Integer, ByVal fbttn As Object, ByVal Bgl As SqlConnection)
        InitializeComponent()
        Try
            Baglan.ConnectionString = Bgl.ConnectionString
            ' Kept in fields so the grid event handlers later know which module is shown and where
            ' to write the chosen number.
            Mdl = FModul
            bttn = fbttn
            ' With ColumnAutoWidth off, each column keeps its own width, and a wide query scrolls
            ' horizontally instead of squeezing every column into the view. The user may then drag
            ' column widths. The same two settings are applied to every view below.
            GridView1.OptionsView.ColumnAutoWidth = False
            GridView1.OptionsCustomization.AllowColumnResizing = True

            GridView2.OptionsView.ColumnAutoWidth = False
            GridView2.OptionsCustomization.AllowColumnResizing = True

            GridView3.OptionsView.ColumnAutoWidth = False
            GridView3.OptionsCustomization.AllowColumnResizing = True

            GridView4.OptionsView.ColumnAutoWidth = False
            GridView4.OptionsCustomization.AllowColumnResizing = True

            GridView5.OptionsView.ColumnAutoWidth = False
            GridView5.OptionsCustomization.AllowColumnResizing = True

            GridView6.OptionsView.ColumnAutoWidth = False
            GridView6.OptionsCustomization.AllowColumnResizing = True

            GridView7.OptionsView.ColumnAutoWidth = False
            GridView7.OptionsCustomization.AllowColumnResizing = True

            GridView9.OptionsView.ColumnAutoWidth = False
            GridView9.OptionsCustomization.AllowColumnResizing = True

            GridView10.OptionsView.ColumnAutoWidth = False
            GridView10.OptionsCustomization.AllowColumnResizing = True

            GridView11.OptionsView.ColumnAutoWidth = False
            GridView11.OptionsCustomization.AllowColumnResizing = True

            GridView13.OptionsView.ColumnAutoWidth = False
            GridView13.OptionsCustomization.AllowColumnResizing = True

            ' SqlConnection.Open throws InvalidOperationException on a connection that is already
            ' open, so it is closed first.
            If Baglan.State = ConnectionState.Open Then Baglan.Close()
            Baglan.Open()

            Dim cmd As New SqlCommand
            cmd.Connection = Baglan

            ' The adapter is bound to cmd now, but it runs whatever CommandText the chosen branch
            ' sets before Fill, so one adapter and one DataTable serve every branch.
            Dim da As New SqlDataAdapter(cmd)
            Dim dt As New DataTable
            ' If Mdl matches no Case, no query runs, the selected tab and the caption stay as
            ' designed, and no grid gets a DataSource.
            Select Case Mdl

                Case IEnum.Moduller.Stok
                    XtraTabControl1.SelectedTabPage = tabStk
                    Text = "Stok Fiş Tip Listesi"

                    ' ISNULL replaces a null module column with a fixed value for this table (1
                    ' here; each table below uses its own). Each cast to bit turns a flag into a
                    ' Boolean DataTable column, which the grid shows as a check box. Rows come in
                    ' ascending STKFTNO order.
                    cmd.CommandText = "SELECT  ISNULL(STKFTMODUL,1) AS STKFTMODUL,STKFTNO,STKFTKOD, STKFTACIKLAMA, cast(STKFTONAY AS bit) AS STKFTONAY, STKFTEVRAKNO,STKFTDIZDOS,STKFTFIYTIP, STKFTMAXSATIR, cast(STKFTOTVFLAG as bit) AS STKFTOTVFLAG, STKFTMUHFTNO, STKFTMUHGRUP" + _
                                      " FROM  STKFISTIP " + _
                                      " ORDER BY STKFTNO ASC"
                    ' The connection is already open, so Fill runs the query on it and leaves it
                    ' open afterwards.
                    da.Fill(dt)
                    GridControl1.DataSource = dt
                Case IEnum.Moduller.Cari
                    XtraTabControl1.SelectedTabPage = tabCari
                    Text = "Cari Fiş Tip Listesi"

                    ' Same pattern as the stock query, with a default module value of 2.
                    cmd.CommandText = "select ISNULL(CARFTMODUL,2) CARFTMODUL, CARFTNO, CARFTKOD, CARFTACIKLAMA, cast(CARFTONAY as bit) CARFTONAY, CARFTEVRAKNO, CARFTDIZDOS, CARFTMUHFTNO, CARFTMUHGRUP, CARFTKARFTNO from  CARFISTIP Order BY CARFTNO"
                    da.Fill(dt)
                    GridControl2.DataSource = dt
                Case IEnum.Moduller.Fatura
                    XtraTabControl1.SelectedTabPage = tabFatura
                    Text = "Fatura Fiş Tip Listesi"

                    ' The widest query: every flag column (KDV included, closed, ÖTV, blockage) is
                    ' cast to bit, so all of them appear as check boxes.
                    cmd.CommandText = "select ISNULL(FATFTMODUL,3) FATFTMODUL, FATFTNO, FATFTKOD, FATFTACIKLAMA, cast(FATFTONAY as bit) FATFTONAY, FATFTEVRAKNO, FATFTDIZDOS, FATFTMUHGRUP, FATFTSTKFTNO, FATFTCARFTNO, FATFTMUHFTNO, FATFTKASFTNO, FATFTBANFTNO, cast(FATFTKDVDAHIL as bit) FATFTKDVDAHIL, cast(FATFTKAPALI as bit) FATFTKAPALI, FATFTTEVNO, FATFTISLGRPNO, FATFTCARMUHGRUP, FATFTMAXSATIR, cast(FATFTOTVFLAG as bit) FATFTOTVFLAG, cast(FATFTKDVOTVBLOKAJ as bit) FATFTKDVOTVBLOKAJ, FATFTEEVRAKNO" + _
                                      " from  FATFISTIP " + _
                                      " ORDER BY FATFTNO"
                    da.Fill(dt)
                    GridControl3.DataSource = dt
                Case IEnum.Moduller.Muhasebe
                    XtraTabControl1.SelectedTabPage = tabMuhasebe
                    Text = "Muhasebe Fiş Tip Listesi"

                    cmd.CommandText = "SELECT ISNULL(MUHFTMODUL,4) MUHFTMODUL,MUHFTNO, MUHFTKOD, MUHFTACIKLAMA, cast(MUHFTONAY as bit) MUHFTONAY, MUHFTEVRAKNO, MUHFTDIZDOS, MUHFTISLGUN" + _
                                      " FROM  MUHFISTIP " + _
                                      " ORDER BY MUHFTNO"
                    da.Fill(dt)
                    GridControl4.DataSource = dt
                Case IEnum.Moduller.CekSenet
                    XtraTabControl1.SelectedTabPage = tabCekSenet
                    Text = "Cek/Senet Fiş Tip Listesi"

                    cmd.CommandText = "select ISNULL(CSNFTMODUL,5) CSNFTMODUL,CSNFTNO, CSNFTKOD, CSNFTACIKLAMA,cast(CSNFTONAY as bit) CSNFTONAY, CSNFTEVRAKNO, CSNFTDIZDOS, CSNFTENTTABLO, CSNFTCARFT, CSNFTMUHFT, CSNFTKASFT, CSNFTBANFT, CSNFTISLGRPNO, CSNFTPOZ, CSNFTCARVIRFT, CSNFTBANVIRFT" + _
                                      " from  CSNFISTIP" + _
                                      " ORDER BY CSNFTNO"
                    da.Fill(dt)
                    GridControl5.DataSource = dt
                Case IEnum.Moduller.Irsaliye
                    XtraTabControl1.SelectedTabPage = tabIrsaliye
                    Text = "İrsaliye Fiş Tip Listesi"

                    cmd.CommandText = "select ISNULL(IRSFTMODUL,6) IRSFTMODUL,IRSFTNO, IRSFTKOD, IRSFTACIKLAMA,cast(IRSFTONAY as bit)  IRSFTONAY, IRSFTEVRAKNO, IRSFTDIZDOS, IRSFTSTKFTNO, IRSFTFATFTNO, cast(IRSFTFATKONT AS bit) IRSFTFATKONT, cast(IRSFTKDVDAHIL as bit) IRSFTKDVDAHIL, cast(IRSFTKAPALI as bit) IRSFTKAPALI, IRSFTTEVNO, IRSFTMAXSATIR, cast(IRSFTOTVFLAG as bit) IRSFTOTVFLAG, cast(IRSFTKDVOTVBLOKAJ as bit) IRSFTKDVOTVBLOKAJ, IRSFTEEVRAKNO " + _
                                      " from  IRSFISTIP " + _
                                      " ORDER BY IRSFTNO"
                    da.Fill(dt)
                    GridControl6.DataSource = dt
                Case IEnum.Moduller.Uretim
                    XtraTabControl1.SelectedTabPage = tabUretim
                    Text = "Üretim Fiş Tip Listesi"

                    cmd.CommandText = "select ISNULL(URTFTMODUL,7) URTFTMODUL,URTFTNO, URTFTKOD, URTFTACIKLAMA, cast(URTFTONAY as bit) URTFTONAY, URTFTEVRAKNO, URTFTDIZDOS, URTFTSTKGIRFTNO, URTFTSTKCIKFTNO, URTFTMUHFTNO, URTFTMUHHESFATGIRFTNO, URTFTMUHHESFATCIKFTNO" + _
                                      " from  URTFISTIP " + _
                                      " Order by URTFTNO"
                    da.Fill(dt)
                    GridControl7.DataSource = dt
                Case IEnum.Moduller.Siparis
                    XtraTabControl1.SelectedTabPage = tabSiparis
                    Text = "Sipariş Fiş Tip Listesi"

                    ' Order types carry the most flags, seven cast to bit, and their module
                    ' default is 17.
                    cmd.CommandText = "select ISNULL(SIPFTMODUL,17) SIPFTMODUL, SIPFTNO, SIPFTKOD, SIPFTACIKLAMA,  cast(SIPFTONAY as bit) SIPFTONAY, SIPFTEVRAKNO, SIPFTDIZDOS, SIPFTIRSFTNO, SIPFTFATFTNO, cast(SIPFTKDVDAHIL as bit) SIPFTKDVDAHIL, SIPFTMAXSATIR, cast(SIPFTOTVFLAG as bit) SIPFTOTVFLAG, cast(SIPFTKDVOTVBLOKAJ as bit) SIPFTKDVOTVBLOKAJ, cast(SIPFTREZERVAYIR as bit) SIPFTREZERVAYIR, cast(SIPFTTESLIMKARSILA as bit) SIPFTTESLIMKARSILA, cast(SIPFTKESINSIP as bit) SIPFTKESINSIP, cast(SIPFTKAPALISIP as bit) SIPFTKAPALISIP, SIPFTEEVRAKNO" + _
                                      " from  SIPFISTIP" + _
                                      " Order by SIPFTNO"
                    da.Fill(dt)
                    GridControl9.DataSource = dt
                Case IEnum.Moduller.Kasa
                    XtraTabControl1.SelectedTabPage = tabKasa
                    Text = "Kasa Fiş Tip Listesi"

                    cmd.CommandText = "select ISNULL(KASFTMODUL,38) KASFTMODUL,KASFTNO, KASFTKOD, KASFTACIKLAMA,cast(KASFTONAY as bit) KASFTONAY, KASFTEVRAKNO, KASFTDIZDOS, KASFTKARFTNO, KASFTCARFTNO, KASFTMUHFTNO, KASFTMUHGRUP " + _
                                      " from  KASFISTIP" + _
                                      " Order by KASFTNO "
                    da.Fill(dt)
                    GridControl10.DataSource = dt
                Case IEnum.Moduller.Banka
                    XtraTabControl1.SelectedTabPage = tabBanka
                    Text = "Banka Fiş Tip Listesi"

                    cmd.CommandText = "select ISNULL(BANFTMODUL,39) BANFTMODUL, BANFTNO, BANFTKOD, BANFTACIKLAMA,cast(BANFTONAY as bit) BANFTONAY, BANFTEVRAKNO, BANFTDIZDOS, BANFTKARFTNO, BANFTCARFTNO, BANFTMUHFTNO, BANFTKASFTNO, BANFTMUHGRUP" + _
                                      " from  BANFISTIP" + _
                                      " Order by BANFTNO"
                    da.Fill(dt)
                    GridControl11.DataSource = dt
                Case IEnum.Moduller.SatinAlma
                    XtraTabControl1.SelectedTabPage = tabSatinAlma
                    Text = "Satın Alma Fiş Tip Listesi"

                    ' Unlike the other queries, this one is a single string literal; it still
                    ' orders by number.
                    cmd.CommandText = "SELECT ISNULL(SATFTMODUL,43) SATFTMODUL,SATFTNO, SATFTKOD, SATFTACIKLAMA,   cast(SATFTONAY as bit) SATFTONAY, SATFTEVRAKNO, SATFTDIZDOS, SATFTIRSFTNO, SATFTFATFTNO, SATFTSIPFTNO, cast(SATFTKDVDAHIL as bit) SATFTKDVDAHIL, SATFTMAXSATIR, cast(SATFTOTVFLAG as bit) SATFTOTVFLAG, cast(SATFTKDVOTVBLOKAJ as bit) SATFTKDVOTVBLOKAJ, cast(SATFTKAPALI as bit) SATFTKAPALI, SATFTEEVRAKNO FROM  SATFISTIP Order by SATFTNO "
                    da.Fill(dt)
                    GridControl13.DataSource = dt
            End Select
        Catch ex As Exception
            ' The exception is only reported; construction continues and the form can still be
            ' shown.
            Msg.Hata(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Toolbar button that closes the form; any exception during Close is swallowed.
    ''' </summary>
    Private Sub BarButtonItem2_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem2.ItemClick
        Try
            Close()
        Catch ex As Exception
        End Try
    End Sub
    Private Sub DaldefenFisTipListe_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        Try

            ' Hiding the headers keeps the user on the tab chosen in the constructor, because the
            ' other tabs' grids were never filled.
            XtraTabControl1.ShowTabHeader = DevExpress.Utils.DefaultBoolean.False
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' One handler is subscribed to ColumnWidthChanged of all eleven views, so a resize in any grid
    ''' reaches the same Select on Mdl.
    ''' </summary>
    Private Sub GridView_ColumnWidthChanged(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.ColumnEventArgs) _
        Handles GridView1.ColumnWidthChanged, GridView2.ColumnWidthChanged, GridView3.ColumnWidthChanged, GridView4.ColumnWidthChanged, GridView5.ColumnWidthChanged, GridView6.ColumnWidthChanged, GridView7.ColumnWidthChanged, GridView9.ColumnWidthChanged, GridView10.ColumnWidthChanged, GridView11.ColumnWidthChanged, GridView13.ColumnWidthChanged
        Try
            Select Case Mdl

                Case IEnum.Moduller.Stok

                Case IEnum.Moduller.Cari

                Case IEnum.Moduller.Fatura

                Case IEnum.Moduller.Muhasebe

                Case IEnum.Moduller.CekSenet

                Case IEnum.Moduller.Irsaliye

                Case IEnum.Moduller.Uretim

                Case IEnum.Moduller.Siparis

                Case IEnum.Moduller.Kasa

                Case IEnum.Moduller.Banka

                Case IEnum.Moduller.SatinAlma

            End Select
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub

    Private Sub GridControl1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles GridControl1.DoubleClick
        Try
            ' A negative handle means no data row is focused, for example a group row or an empty
            ' grid, so nothing is picked.
            If GridView1.FocusedRowHandle >= 0 Then
                Dim kod As String
                ' The cell value is turned into text and trimmed; for example, a stored number 12
                ' becomes "12", and a DBNull cell becomes an empty string.
                kod = GridView1.GetFocusedRowCellValue("STKFTNO").ToString.Trim
                ' Resolved at run time on whatever object was passed as fbttn. Unlike grids 2, 3
                ' and 6, there is no Nothing check here, so a missing target raises an exception,
                ' which is reported through Msg.Hata.
                bttn.Text = kod

                Close()
            End If
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Wired to both EditorKeyDown and KeyDown so the keys work whether an in-place editor or the
    ''' grid itself has focus. Enter reuses the double-click path; KeyEventArgs can be passed
    ''' because it derives from EventArgs.
    ''' </summary>
    Private Sub GridControl1_EditorKeyDown(sender As Object, e As KeyEventArgs) Handles GridControl1.EditorKeyDown, GridControl1.KeyDown
        Try
            If e.KeyCode = Keys.Escape Then Close()
            If e.KeyCode = Keys.Enter Then
                GridControl1_DoubleClick(sender, e)
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Picks CARFTNO. When bttn is Nothing, nothing is written and the form stays open, so the user
    ''' leaves with Escape or the close button.
    ''' </summary>
    Private Sub GridControl2_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles GridControl2.DoubleClick
        Try
            If GridView2.FocusedRowHandle >= 0 Then
                Dim kod As String
                kod = GridView2.GetFocusedRowCellValue("CARFTNO").ToString.Trim
                If bttn Is Nothing Then
                Else
                    bttn.Text = kod
                    Close()
                End If

            End If
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Same key handling as the stock grid: Escape closes, Enter picks the focused row.
    ''' </summary>
    Private Sub GridControl2_EditorKeyDown(sender As Object, e As KeyEventArgs) Handles GridControl2.EditorKeyDown, GridControl2.KeyDown
        Try
            If e.KeyCode = Keys.Escape Then Close()
            If e.KeyCode = Keys.Enter Then
                GridControl2_DoubleClick(sender, e)
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Picks FATFTNO. The form closes whether or not bttn is set; the value is written only when it
    ''' is.
    ''' </summary>
    Private Sub GridControl3_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles GridControl3.DoubleClick
        Try
            If GridView3.FocusedRowHandle >= 0 Then
                Dim kod As String
                kod = GridView3.GetFocusedRowCellValue("FATFTNO").ToString.Trim
                If bttn Is Nothing Then
                    Close()
                Else
                    bttn.Text = kod
                End If
                Close()
            End If
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Same key handling for the invoice grid.
    ''' </summary>
    Private Sub GridControl3_EditorKeyDown(sender As Object, e As KeyEventArgs) Handles GridControl3.EditorKeyDown, GridControl3.KeyDown
        Try
            If e.KeyCode = Keys.Escape Then Close()
            If e.KeyCode = Keys.Enter Then
                GridControl3_DoubleClick(sender, e)
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Picks MUHFTNO and writes it without a Nothing check, like the stock grid.
    ''' </summary>
    Private Sub GridControl4_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles GridControl4.DoubleClick
        Try
            If GridView4.FocusedRowHandle >= 0 Then
                Dim kod As String
                kod = GridView4.GetFocusedRowCellValue("MUHFTNO").ToString.Trim
                bttn.Text = kod

                Close()
            End If
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Same key handling for the accounting grid.
    ''' </summary>
    Private Sub GridControl4_EditorKeyDown(sender As Object, e As KeyEventArgs) Handles GridControl4.EditorKeyDown, GridControl4.KeyDown
        Try
            If e.KeyCode = Keys.Escape Then Close()
            If e.KeyCode = Keys.Enter Then
                GridControl4_DoubleClick(sender, e)
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Picks CSNFTNO with the same flow as the stock grid.
    ''' </summary>
    Private Sub GridControl5_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles GridControl5.DoubleClick
        Try
            If GridView5.FocusedRowHandle >= 0 Then
                Dim kod As String
                kod = GridView5.GetFocusedRowCellValue("CSNFTNO").ToString.Trim
                bttn.Text = kod

                Close()
            End If
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Same key handling for the cheque/note grid.
    ''' </summary>
    Private Sub GridControl5_EditorKeyDown(sender As Object, e As KeyEventArgs) Handles GridControl5.EditorKeyDown, GridControl5.KeyDown
        Try
            If e.KeyCode = Keys.Escape Then Close()
            If e.KeyCode = Keys.Enter Then
                GridControl5_DoubleClick(sender, e)
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Picks IRSFTNO. As in the current-account grid, a missing bttn leaves the form open and
    ''' writes nothing.
    ''' </summary>
    Private Sub GridControl6_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles GridControl6.DoubleClick
        Try
            If GridView6.FocusedRowHandle >= 0 Then
                Dim kod As String
                kod = GridView6.GetFocusedRowCellValue("IRSFTNO").ToString.Trim
                If bttn Is Nothing Then
                Else
                    bttn.Text = kod
                    Close()
                End If
            End If
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Same key handling for the delivery-note grid; Enter goes through the Nothing check above.
    ''' </summary>
    Private Sub GridControl6_EditorKeyDown(sender As Object, e As KeyEventArgs) Handles GridControl6.EditorKeyDown, GridControl6.KeyDown
        Try
            If e.KeyCode = Keys.Escape Then Close()
            If e.KeyCode = Keys.Enter Then
                GridControl6_DoubleClick(sender, e)
            End If
        Catch ex As Exception
        End Try
    End Sub
End Class
