Imports System.Data.SqlClient
Imports System.IO
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid

''' <summary>
''' Each pick-list dialog as a calling program opens it: over rows put into the SQL stand-in, the
''' second row is focused and Enter writes its code into the caller's editor and closes the dialog.
''' </summary>
Public Class DialogTests
    ''' <summary>
    ''' xUnit creates a new instance for every test. Each test therefore gets its own layout folder,
    ''' named with a fresh Guid under the temp path, and layouts saved in one test are never read in
    ''' another.
    ''' </summary>
    Private ReadOnly Layouts As String = Path.Combine(Path.GetTempPath(), "lanmeto-layout-" & Guid.NewGuid().ToString("N"))

    ''' <summary>
    ''' Runs before every test body, since xUnit constructs the class once per test. Each test
    ''' starts with user U1, a connection to the default SIRKET01 database, MASTER and its own
    ''' Layouts folder.
    ''' </summary>
    Public Sub New()
        Dim general As New DaldefenIGeneral("U1", New SqlConnection(Db.ConnectionString()), "MASTER", Nothing, Layouts)
    End Sub

    ''' <summary>Shows the dialog, focuses the row and presses Enter in the grid.</summary>
    Private Shared Sub Pick(dialog As Form, row As Integer, Optional gridName As String = "GridControl1")
        ' Showing the form and pumping messages lets it load its rows before the grid is searched.
        ' Pumping again after Enter lets the messages queued by the key run before the caller
        ' asserts.
        dialog.Show()
        Application.DoEvents()
        Dim grid = Find.Control(Of GridControl)(dialog, gridName)
        ' FocusedRowHandle is a view row handle, so 1 means the second row in the grid's current
        ' order, not the second row inserted.
        Find.View(grid).FocusedRowHandle = row
        Ui.Press(grid, Keys.Enter)
        Application.DoEvents()
    End Sub

    <Fact>
    Public Sub IlListsTheCountrysProvinces()
        Db.Clear("MASTER", "BOLGE")
        Db.Exec("INSERT INTO BOLGE(BOLGEADI,BOLGEFLAG,BOLGEULKE) VALUES ('ANKARA',2,'TR')
INSERT INTO BOLGE(BOLGEADI,BOLGEFLAG,BOLGEULKE) VALUES ('İSTANBUL',2,'TR')
INSERT INTO BOLGE(BOLGEADI,BOLGEFLAG,BOLGEULKE) VALUES ('BERLIN',2,'DE')
INSERT INTO BOLGE(BOLGEADI,BOLGEFLAG,BOLGEULKE) VALUES ('MARMARA',1,'TR')", "MASTER")
        Ui.Run(Sub()
                   Dim target As New ButtonEdit
                   ' With kod TR the second row is İSTANBUL. Enter writes the region name itself
                   ' into the ButtonEdit and disposes the dialog.
                   Dim dialog As New DaldefenFrmIl(target) With {.kod = "TR"}
                   Pick(dialog, 1)
                   Assert.Equal("İSTANBUL", target.Text)
                   Assert.True(dialog.IsDisposed)
                   ' An empty kod gives a different list: three rows, the third of which writes
                   ' TÜRKİYE, a value that none of the seeded BOLGE rows holds.
                   Dim all As New DaldefenFrmIl(target) With {.kod = ""}
                   all.Show()
                   Assert.Equal(3, Find.View(Find.Control(Of GridControl)(all, "GridControl1")).DataRowCount)
                   Pick(all, 2)
                   Assert.Equal("TÜRKİYE", target.Text)
                   ' A width of 211, set on one dialog and kept through Close, shows up on a new
                   ' dialog of the same kind. The column layout is therefore stored when the
                   ' dialog closes and read back when it shows.
                   Dim first As New DaldefenFrmIl(target) With {.kod = "TR"}
                   first.Show()
                   Ui.Inner(Find.Control(Of GridControl)(first, "GridControl1")).Columns("BOLGEADI").Width = 211
                   first.Close()
                   Dim again As New DaldefenFrmIl(target) With {.kod = "TR"}
                   again.Show()
                   Assert.Equal(211, Ui.Inner(Find.Control(Of GridControl)(again, "GridControl1")).Columns("BOLGEADI").Width)
                   again.Close()
               End Sub)
    End Sub

    <Fact>
    Public Sub KdvListWritesTheRateOrTheNumber()
        ' The second constructor argument chooses what is written. True gives the rate of row 1
        ' (1.5 from KDVKISORAN), and False gives its number (2 from KDVKISNO). Both are checked as
        ' EditValue, not as text.
        Db.Clear("MASTER", "KDVKISIM")
        Db.Exec("INSERT INTO KDVKISIM(KDVKISNO,KDVKISACIKLAMA,KDVKISORAN) VALUES (1,'Genel',20)
INSERT INTO KDVKISIM(KDVKISNO,KDVKISACIKLAMA,KDVKISORAN) VALUES (2,'İndirimli',1.5)", "MASTER")
        Ui.Run(Sub()
                   Dim target As New ButtonEdit
                   Pick(New DaldefenFrmKdvList(target, True), 1)
                   Assert.Equal(1.5D, target.EditValue)
                   Pick(New DaldefenFrmKdvList(target, False), 1)
                   Assert.Equal(2, target.EditValue)
               End Sub)
    End Sub

    <Fact>
    Public Sub KdvListOnAnEmptyListPicksNothingAndEscapeCloses()
        ' With KDVKISIM empty there is no row to pick. Enter leaves the earlier text and keeps the
        ' dialog open, and only Escape closes it, still without writing.
        Db.Clear("MASTER", "KDVKISIM")
        Ui.Run(Sub()
                   Dim target As New ButtonEdit With {.Text = "önceki"}
                   Dim dialog As New DaldefenFrmKdvList(target, True)
                   Pick(dialog, 0)
                   Assert.Equal("önceki", target.Text)
                   Assert.False(dialog.IsDisposed)
                   Ui.Press(Find.Control(Of GridControl)(dialog, "GridControl1"), Keys.Escape)
                   Assert.True(dialog.IsDisposed)
                   Assert.Equal("önceki", target.Text)
               End Sub)
    End Sub

    <Fact>
    Public Sub MasMerListWritesTheCostCentre()
        Db.Clear("SIRKET01", "MASRAFMER")
        Db.Exec("INSERT INTO MASRAFMER(MASMERKOD,MASMERADI1) VALUES ('M1','Üretim')
INSERT INTO MASRAFMER(MASMERKOD,MASMERADI1) VALUES ('M2','Satış')")
        Ui.Run(Sub()
                   Dim target As New ButtonEdit
                   ' Row 1 is the second cost centre, and its code M2, not its name, is written.
                   Pick(New DaldefenFrmMasMerList(target), 1)
                   Assert.Equal("M2", target.Text)
               End Sub)
    End Sub

    <Fact>
    Public Sub MasMerListKeepsAResizedColumnForTheSameUser()
        Db.Clear("SIRKET01", "MASRAFMER")
        Db.Exec("INSERT INTO MASRAFMER(MASMERKOD,MASMERADI1) VALUES ('M1','Üretim')")
        Ui.Run(Sub()
                   ' This is the same width round trip as for the province list, here on the
                   ' MASMERKOD column. Both dialogs run under the user U1 set in the constructor.
                   Dim first As New DaldefenFrmMasMerList(New ButtonEdit)
                   first.Show()
                   Ui.Inner(Find.Control(Of GridControl)(first, "GridControl1")).Columns("MASMERKOD").Width = 211
                   first.Close()
                   Dim again As New DaldefenFrmMasMerList(New ButtonEdit)
                   again.Show()
                   Assert.Equal(211, Ui.Inner(Find.Control(Of GridControl)(again, "GridControl1")).Columns("MASMERKOD").Width)
                   again.Close()
               End Sub)
    End Sub

    <Fact>
    Public Sub OzkodListFiltersByModuleTopicAndSearchAndExports()
        Db.Clear("MASTER", "OZELKOD")
        Db.Exec("INSERT INTO OZELKOD(OZKODMODUL,OZKODKONU,OZKODKODU,OZKODACIKLAMA,OZKODITEMNO) VALUES (1,2,'A1','Alfa',1)
INSERT INTO OZELKOD(OZKODMODUL,OZKODKONU,OZKODKODU,OZKODACIKLAMA,OZKODITEMNO) VALUES (1,2,'B2','Beta',2)
INSERT INTO OZELKOD(OZKODMODUL,OZKODKONU,OZKODKODU,OZKODACIKLAMA,OZKODITEMNO) VALUES (1,3,'C3','Gama',3)
INSERT INTO OZELKOD(OZKODMODUL,OZKODKONU,OZKODKODU,OZKODACIKLAMA,OZKODITEMNO) VALUES (2,2,'D4','Delta',4)", "MASTER")
        Ui.Run(Sub()
                   Dim target As New ButtonEdit
                   ' Two rows survive the Stok, topic 2 filter. Only A1 and B2 have module 1 and
                   ' topic 2, while C3 differs in topic and D4 in module, so Stok selects module 1
                   ' here. The title KartOzelKod2 carries the topic number.
                   Dim dialog As New DaldefenFrmOzkodList(target, IEnum.Moduller.Stok, 2, "MASTER")
                   dialog.Show()
                   Application.DoEvents()
                   Assert.Equal("KartOzelKod2", dialog.Text)
                   Dim grid = Find.Control(Of GridControl)(dialog, "GridControl1")
                   Assert.Equal(2, Find.View(grid).DataRowCount)

                   ' The save path and the Cancel answer are arranged before the click, because
                   ' the export shows its prompts while PerformClick is still running. Cancel
                   ' declines opening the written file.
                   Dim file = Path.Combine(Path.GetTempPath(), "lanmeto-" & Guid.NewGuid().ToString("N") & ".xls")
                   Ui.SaveAs(file)
                   Ui.Click("Cancel")
                   Find.ToolButton(dialog, "Dışa Ver").PerformClick()
                   Assert.True(IO.File.Exists(file))

                   Dim search = Find.Control(Of ButtonEdit)(dialog, "txtara")
                   ' Setting the text filters the grid at once, without Enter. "bet" matches only
                   ' Beta, ignoring case, which leaves one row.
                   search.Text = "bet"
                   Assert.Equal(1, Find.View(grid).DataRowCount)
                   ' Enter in the search box, rather than in the grid, picks the single remaining
                   ' row. It writes B2 and closes the dialog.
                   search.Focus()
                   SendKeyTo(search, Keys.Enter)
                   Assert.Equal("B2", target.Text)
                   Assert.True(dialog.IsDisposed)
               End Sub)
    End Sub

    ''' <summary>A key pressed in an editor, as its text box receives it.</summary>
    Private Shared Sub SendKeyTo(edit As TextEdit, key As Keys)
        ' The editor hosts a WinForms TextBox. OnKeyDown is protected on Control, so it is invoked
        ' by reflection, which raises KeyDown on that box with the given key as typing would.
        Dim box = edit.Controls.OfType(Of TextBox)().First()
        GetType(Control).GetMethod("OnKeyDown", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(box, {New KeyEventArgs(key)})
    End Sub

    <Fact>
    Public Sub PersonelListWritesTheStaffCode()
        Db.Clear("SIRKET01", "PERSONEL")
        ' P2 is inserted first, yet row 1 must be P2, so the list is not in insert order. Ordering
        ' either by code or by name puts P1 first.
        Db.Exec("INSERT INTO PERSONEL(PERKOD,PERADSOYAD) VALUES ('P2','Can')
INSERT INTO PERSONEL(PERKOD,PERADSOYAD) VALUES ('P1','Ayşe')")
        Ui.Run(Sub()
                   Dim target As New ButtonEdit
                   Pick(New DaldefenFrmPersonelList(target), 1)
                   Assert.Equal("P2", target.Text)
               End Sub)
    End Sub

    <Fact>
    Public Sub SaticiListSearchesWithAWildcard()
        Db.Clear("SIRKET01", "SATPLSKART")
        Db.Exec("INSERT INTO SATPLSKART(SATPLSKOD,SATPLSUNVAN) VALUES ('S1','Ahmet Kaya')
INSERT INTO SATPLSKART(SATPLSKOD,SATPLSUNVAN) VALUES ('S2','Veli Kara')
INSERT INTO SATPLSKART(SATPLSKOD,SATPLSUNVAN) VALUES ('S3','Mehmet')")
        Ui.Run(Sub()
                   Dim target As New ButtonEdit
                   Dim dialog As New DaldefenFrmSaticiList(target)
                   dialog.Show()
                   Dim grid = Find.Control(Of GridControl)(dialog, "GridControl1")
                   Assert.Equal(3, Find.View(grid).DataRowCount)
                   ' The asterisk stands for any run of characters, and the match ignores case.
                   ' "ka*a" fits Kaya in Ahmet Kaya and Kara in Veli Kara but not Mehmet, which
                   ' leaves S1 and S2, so row 1 writes S2.
                   Find.Control(Of TextEdit)(dialog, "txtara").Text = "ka*a"
                   Assert.Equal(2, Find.View(grid).DataRowCount)
                   Pick(dialog, 1)
                   Assert.Equal("S2", target.Text)
               End Sub)
    End Sub

    <Fact>
    Public Sub VerdaireListPicksAndExportsToThreeFormats()
        Db.Clear("MASTER", "VERDAR")
        Db.Exec("INSERT INTO VERDAR(VERDARKODU,VERDARADI,VERDARIL) VALUES ('034','KADIKÖY','İSTANBUL')
INSERT INTO VERDAR(VERDARKODU,VERDARADI,VERDARIL) VALUES ('006','ÇANKAYA','ANKARA')", "MASTER")
        Ui.Run(Sub()
                   Dim target As New ButtonEdit
                   Dim dialog As New DaldefenFrmVerdaireList(target)
                   dialog.Show()
                   Application.DoEvents()
                   ' Each toolbar button gets its own save path with the matching extension. The
                   ' resulting file must exist and be non-empty.
                   For Each export In {("Excel'e Ver", ".xls"), ("Word'e Ver", ".doc"), ("Pdf'e Ver", ".pdf")}
                       Dim file = Path.Combine(Path.GetTempPath(), "lanmeto-" & Guid.NewGuid().ToString("N") & export.Item2)
                       Ui.SaveAs(file)
                       Ui.Click("Cancel")
                       Find.ToolButton(dialog, export.Item1).PerformClick()
                       Assert.True(IO.File.Exists(file), export.Item1)
                       Assert.True(New FileInfo(file).Length > 0)
                   Next
                   ' Row 1 writes the office name KADIKÖY rather than its code 034. ÇANKAYA (code
                   ' 006, ANKARA) therefore comes first.
                   Pick(dialog, 1)
                   Assert.Equal("KADIKÖY", target.Text)
               End Sub)
    End Sub

    <Fact>
    Public Sub IsyeriListWritesTheWorkplaceCode()
        Db.Clear("SIRKET01", "ISYKART")
        Db.Exec("INSERT INTO ISYKART(ISYKOD,ISYUNVAN) VALUES ('I1','Merkez')
INSERT INTO ISYKART(ISYKOD,ISYUNVAN) VALUES ('I2','Şube')")
        Ui.Run(Sub()
                   Dim target As New ButtonEdit
                   Pick(New DaldefenFrmIsyeriList(target), 1)
                   Assert.Equal("I2", target.Text)
               End Sub)
    End Sub

    <Fact>
    Public Sub DovKurFiltersByDateCodeAndType()
        Db.Clear("MASTER", "DOVHAR")
        ' Three rates are seeded: USD and EUR of type A on 2024-03-01, and USD of type S on
        ' 2024-03-02.
        Db.Exec("INSERT INTO DOVHAR(DOVHARTAR,DOVHARKOD,DOVHARTUR,DOVHARTUT) VALUES ('20240301','USD','A',30.5)
INSERT INTO DOVHAR(DOVHARTAR,DOVHARKOD,DOVHARTUR,DOVHARTUT) VALUES ('20240301','EUR','A',33.25)
INSERT INTO DOVHAR(DOVHARTAR,DOVHARKOD,DOVHARTUR,DOVHARTUT) VALUES ('20240302','USD','S',31)", "MASTER")
        Ui.Run(Sub()
                   Dim target As New ButtonEdit
                   ' Shows, counts and closes each dialog, so counting leaves none open. Only the
                   ' final pick acts on a dialog.
                   Dim count = Function(dialog As Form)
                                   dialog.Show()
                                   Dim rows = Find.View(Find.Control(Of GridControl)(dialog, "GridControl1")).DataRowCount
                                   dialog.Close()
                                   Return rows
                               End Function
                   ' The date alone keeps the two 2024-03-01 rows. With 1900-01-01 no date filter
                   ' applies, so USD keeps 2, USD with S keeps 1, and no filter at all keeps 3.
                   Assert.Equal(2, count(New DaldefenFrmDovKur(target, "", "", #2024-03-01#)))
                   Assert.Equal(2, count(New DaldefenFrmDovKur(target, "USD", "", #1900-01-01#)))
                   Assert.Equal(1, count(New DaldefenFrmDovKur(target, "USD", "S", #1900-01-01#)))
                   Assert.Equal(3, count(New DaldefenFrmDovKur(target, "", "", #1900-01-01#)))
                   ' Type A on 2024-03-01 leaves USD 30.5 and EUR 33.25. Row 1 is the EUR rate,
                   ' which arrives in the editor as text with a comma as decimal separator.
                   Pick(New DaldefenFrmDovKur(target, "", "A", #2024-03-01#), 1)
                   Assert.Equal("33,25", target.Text)
               End Sub)
    End Sub

    <Fact>
    Public Sub FisTipListeOpensEachModulesTabAndWritesItsNumber()
        ' Each tuple is the table, its number column, the module, the expected tab name and the
        ' grid number. Grid numbers skip 8 and 12, so they follow the form's own control names,
        ' not a count.
        Dim modules = {("STKFISTIP", "STKFTNO", IEnum.Moduller.Stok, "tabStk", 1), ("CARFISTIP", "CARFTNO", IEnum.Moduller.Cari, "tabCari", 2),
                       ("FATFISTIP", "FATFTNO", IEnum.Moduller.Fatura, "tabFatura", 3), ("MUHFISTIP", "MUHFTNO", IEnum.Moduller.Muhasebe, "tabMuhasebe", 4),
                       ("CSNFISTIP", "CSNFTNO", IEnum.Moduller.CekSenet, "tabCekSenet", 5), ("IRSFISTIP", "IRSFTNO", IEnum.Moduller.Irsaliye, "tabIrsaliye", 6),
                       ("URTFISTIP", "URTFTNO", IEnum.Moduller.Uretim, "tabUretim", 7), ("SIPFISTIP", "SIPFTNO", IEnum.Moduller.Siparis, "tabSiparis", 9),
                       ("KASFISTIP", "KASFTNO", IEnum.Moduller.Kasa, "tabKasa", 10), ("BANFISTIP", "BANFTNO", IEnum.Moduller.Banka, "tabBanka", 11),
                       ("SATFISTIP", "SATFTNO", IEnum.Moduller.SatinAlma, "tabSatinAlma", 13)}
        For Each m In modules
            Db.Clear("SIRKET01", m.Item1)
            ' Seeds two slip types per module, n×10 and n×10+1 (for example 100 and 101 for Kasa),
            ' so picking the second row writes n×10+1.
            Db.Exec("INSERT INTO " & m.Item1 & "(" & m.Item2 & ") VALUES (" & m.Item5 * 10 & ")" & vbCrLf &
                    "INSERT INTO " & m.Item1 & "(" & m.Item2 & ") VALUES (" & m.Item5 * 10 + 1 & ")")
        Next
        Ui.Run(Sub()
                   ' All eleven dialogs share one open connection handed in by the caller.
                   Using connection = Db.Open()
                       For Each m In modules
                           Dim target As New TextBox
                           Dim dialog As New DaldefenFisTipListe(m.Item3, target, connection)
                           ' The module's tab is already selected after construction, before the
                           ' form is shown.
                           Assert.Equal(m.Item4, Find.Control(Of TabControl)(dialog, "XtraTabControl1").SelectedTab.Name)
                           Pick(dialog, 1, "GridControl" & m.Item5)
                           Assert.Equal((m.Item5 * 10 + 1).ToString(), target.Text)
                           ' The table name is the assertion message, so a failure names the
                           ' module whose dialog stayed open.
                           Assert.True(dialog.IsDisposed, m.Item1)
                       Next
                   End Using
               End Sub)
    End Sub
End Class
