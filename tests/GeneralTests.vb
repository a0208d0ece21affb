Imports System.Data.SqlClient

Public Class GeneralTests
    ''' <summary>
    ''' xUnit builds a new instance for each test, so this call resets the shared state of
    ''' DaldefenIGeneral before every test: user U1, a fresh connection, master name MASTER, no
    ''' second company name, and the temp folder as the grid layout path. The instance itself is
    ''' thrown away; only the shared fields matter.
    ''' </summary>
    Public Sub New()
        Dim general As New DaldefenIGeneral("U1", New SqlConnection(Db.ConnectionString()), "MASTER", Nothing, IO.Path.GetTempPath())
    End Sub

    <Fact>
    Public Sub TheConstructorsSetTheSharedState()
        ' The five-argument constructor replaces the shared connection. The assertion below reads
        ' the catalog back from Baglan, so the connection string given here is kept as it is.
        Dim full As New DaldefenIGeneral("U9", New SqlConnection(Db.ConnectionString("SIRKET02")), "MASTER2", Nothing, "/tmp/a")
        Assert.Equal("SIRKET02", New SqlConnectionStringBuilder(DaldefenIGeneral.Baglan.ConnectionString).InitialCatalog)
        ' Passing Nothing as the fourth argument leaves Sirket2Name as an empty string, not
        ' Nothing.
        Assert.Equal("", DaldefenIGeneral.Sirket2Name)
        ' The two-argument form takes the layout path first and the user code second. It changes
        ' only those two shared values.
        Dim pathOnly As New DaldefenIGeneral("/tmp/b", "U8")
        Assert.Equal("U8", DaldefenIGeneral.KulKod)
        Assert.Equal("/tmp/b", DaldefenIGeneral._GridSaveRestorePath)
        ' The master name and connection set by the full constructor survive the path-only
        ' constructor. Tests that depend on them must not assume a later constructor resets them.
        Assert.Equal("MASTER2", DaldefenIGeneral.MasterName)
        Assert.Equal("SIRKET02", New SqlConnectionStringBuilder(DaldefenIGeneral.Baglan.ConnectionString).InitialCatalog)
    End Sub

    <Fact>
    Public Sub GetEtaRefNoTakesTheLargerOfMaxPlusOneAndTheStoredFloorOnce()
        Db.Clear("SIRKET01", "FATFIS", "HARREFNO")
        Dim cmd = Db.Command()
        ' With both FATFIS and HARREFNO empty, the maximum is treated as 0, so the result is 0 + 1
        ' = 1.
        Assert.Equal(1, DaldefenIGeneral.GetEtaRefNo(IEnum.Moduller.Fatura, cmd, "SIRKET01"))
        Db.Exec("INSERT INTO FATFIS(FATFISREFNO) VALUES (41)")
        ' The highest FATFISREFNO is 41 and no floor is stored, so the result is 41 + 1 = 42.
        Assert.Equal(42, DaldefenIGeneral.GetEtaRefNo(IEnum.Moduller.Fatura, cmd, "SIRKET01"))
        DaldefenIGeneral.SetEtaRefNo(IEnum.Moduller.Fatura, cmd, "SIRKET01", 45)
        ' The stored floor of 45 beats max + 1 = 42, so 45 is returned.
        Assert.Equal(45, DaldefenIGeneral.GetEtaRefNo(IEnum.Moduller.Fatura, cmd, "SIRKET01"))
        ' The floor is used only once: reading it removes it. Nothing was inserted in between, so
        ' the same 42 comes back again.
        Assert.Equal(42, DaldefenIGeneral.GetEtaRefNo(IEnum.Moduller.Fatura, cmd, "SIRKET01"))
        ' A stored floor below max + 1 loses. Here 10 < 42, so 42 is returned.
        DaldefenIGeneral.SetEtaRefNo(IEnum.Moduller.Fatura, cmd, "SIRKET01", 10)
        Assert.Equal(42, DaldefenIGeneral.GetEtaRefNo(IEnum.Moduller.Fatura, cmd, "SIRKET01"))
        ' Whichever side won, reading leaves no HARREFNO row behind.
        Assert.Equal(0, Db.Scalar("SELECT COUNT(*) FROM HARREFNO"))
    End Sub

    <Fact>
    Public Sub SetEtaSirketLogWritesTheUserAsFirstAndLastEditor()
        Db.Clear("SIRKET01", "SIRKETLOG")
        ' The apostrophe in the record code checks that text values reach the table intact through
        ' the SQL.
        DaldefenIGeneral.SetEtaSirketLog(IEnum.Moduller.Fatura, IEnum.SirketLog.Konu.Fis, IEnum.SirketLog.KayitTipi.Fis, Db.Command(), "SIRKET01", 42, "FAT'01", "U1", New Date(2024, 3, 5, 14, 30, 0))
        Dim row = Db.Rows("SELECT * FROM SIRKETLOG").Rows.Cast(Of DataRow).Single()
        ' The enum arguments are stored as numbers. Fatura arrives as 3, Konu.Fis as 2 and
        ' KayitTipi.Fis as 3.
        Assert.Equal(3, row("SIRLOGMODUL"))
        Assert.Equal(2, row("SIRLOGKONU"))
        Assert.Equal(3, row("SIRLOGKYTTIPI"))
        Assert.Equal("FAT'01", row("SIRLOGKYTKODU"))
        Assert.Equal(42, row("SIRLOGKYTREFNO"))
        Assert.Equal("U1", row("SIRLOGSONKULKOD"))
        ' When a date is given, it is written as the first-edit date unchanged.
        Assert.Equal(New Date(2024, 3, 5, 14, 30, 0), row("SIRLOGILKTAR"))
        DaldefenIGeneral.SetEtaSirketLog(IEnum.Moduller.Stok, IEnum.SirketLog.Konu.Kart, IEnum.SirketLog.KayitTipi.KartKodu, Db.Command(), "SIRKET01", 0, "S1", "U1", Nothing)
        Assert.Equal(Date.Today, CDate(Db.Scalar("SELECT SIRLOGSONTAR FROM SIRKETLOG WHERE SIRLOGMODUL=1")).Date)
    End Sub

    <Fact>
    Public Sub GetEtaEvrakNoPadsTheNumberAndMovesTheCounterOn()
        Db.Clear("SIRKET01", "EVRAKNO", "FATFISTIP")
        Db.Clear("SIRKET02", "FATFISTIP")
        ' In SIRKET01, slip type 1 points to sequence 7 (prefix FAT, next number 42, width 6).
        ' Sequence 8 is there only to prove it is left alone.
        Db.Exec("INSERT INTO FATFISTIP(FATFTNO,FATFTEVRAKNO) VALUES (1,7)" & vbCrLf &
                "INSERT INTO EVRAKNO(EVRNOMODUL,EVRSIRANO,EVRONTAKI,EVRNO,EVRHANEBOY) VALUES (3,7,'FAT',42,6)" & vbCrLf &
                "INSERT INTO EVRAKNO(EVRNOMODUL,EVRSIRANO,EVRONTAKI,EVRNO,EVRHANEBOY) VALUES (3,8,'XYZ',50,4)")
        ' In SIRKET02 the same slip type points to sequence 8. The result proves that the company
        ' argument, not the command's own database, decides which tables are read.
        Db.Exec("INSERT INTO FATFISTIP(FATFTNO,FATFTEVRAKNO) VALUES (1,8)", "SIRKET02")
        Dim cmd = Db.Command("SIRKET02")
        ' The prefix plus the number zero-padded to the width: FAT + 000042.
        Assert.Equal("FAT000042", DaldefenIGeneral.GetEtaEvrakNo(IEnum.Moduller.Fatura, 1, cmd, "SIRKET01"))
        Assert.Equal("FAT000043", DaldefenIGeneral.GetEtaEvrakNo(IEnum.Moduller.Fatura, 1, cmd, "SIRKET01"))
        ' Each call hands out the current number and stores the next one. After 42 and 43 the
        ' counter holds 44.
        Assert.Equal(44, Db.Scalar("SELECT EVRNO FROM EVRAKNO WHERE EVRSIRANO=7"))
        Assert.Equal(50, Db.Scalar("SELECT EVRNO FROM EVRAKNO WHERE EVRSIRANO=8"))
        ' Slip type 2 has no FATFISTIP row, so the result is an empty string rather than an error.
        Assert.Equal("", DaldefenIGeneral.GetEtaEvrakNo(IEnum.Moduller.Fatura, 2, cmd, "SIRKET01"))
    End Sub

    <Fact>
    Public Sub SetEtaLockTableIsReleasedByGetEtaLockTable()
        Db.Clear("SIRKET01", "LOCKTABLE")
        Dim cmd = Db.Command()
        DaldefenIGeneral.SetEtaLockTable(IEnum.Moduller.Siparis, cmd, "SIRKET01")
        DaldefenIGeneral.SetEtaLockTable(IEnum.Moduller.Stok, cmd, "SIRKET01")
        ' This overload returns SQL text rather than running anything. The query finds only the
        ' Siparis lock, stored as module 17.
        Dim locked = Db.Rows(DaldefenIGeneral.GetEtaLockTable(IEnum.Moduller.Siparis, "SIRKET01"))
        Assert.Equal(17, locked.Rows.Cast(Of DataRow).Single()("LOCKMODUL"))
        ' The overload that takes a command deletes that module's lock row. Only the Stok lock
        ' (module 1) remains.
        DaldefenIGeneral.GetEtaLockTable(IEnum.Moduller.Siparis, cmd, "SIRKET01")
        Assert.Equal(1, Db.Scalar("SELECT LOCKMODUL FROM LOCKTABLE"))
    End Sub

    <Fact>
    Public Sub GetEtaKontrolFindsExactlyOneRow()
        Db.Clear("SIRKET01", "STKKART", "SATKART", "OZELKOD")
        Db.Exec("INSERT INTO STKKART(STKKOD) VALUES ('S1')" & vbCrLf & "INSERT INTO STKKART(STKKOD) VALUES ('S2')" & vbCrLf &
                "INSERT INTO STKKART(STKKOD) VALUES ('S2')" & vbCrLf &
                "INSERT INTO SATKART(SATKOD,SATOZELKARTNO) VALUES ('P1','')" & vbCrLf & "INSERT INTO SATKART(SATKOD,SATOZELKARTNO) VALUES ('P2','N1')" & vbCrLf &
                "INSERT INTO OZELKOD(OZKODMODUL,OZKODKONU,OZKODKODU) VALUES (1,2,'OK1')")
        Dim cmd = Db.Command()
        ' The check is true only for exactly one match. S1 has one row, S2 has two and S3 has
        ' none.
        Assert.True(DaldefenIGeneral.GetEtaKontrol.Stok("S1", cmd))
        Assert.False(DaldefenIGeneral.GetEtaKontrol.Stok("S2", cmd))
        Assert.False(DaldefenIGeneral.GetEtaKontrol.Stok("S3", cmd))
        ' A SATKART row counts as nitelikli only when SATOZELKARTNO is not empty.
        Assert.False(DaldefenIGeneral.GetEtaKontrol.NitelikliMi("P1", cmd))
        Assert.True(DaldefenIGeneral.GetEtaKontrol.NitelikliMi("P2", cmd))
        ' The special code must match the code, the module and the topic together. Changing either
        ' the topic or the module gives false.
        Assert.True(DaldefenIGeneral.GetEtaKontrol.OzelKod("OK1", IEnum.Moduller.Stok, 2, cmd))
        Assert.False(DaldefenIGeneral.GetEtaKontrol.OzelKod("OK1", IEnum.Moduller.Stok, 3, cmd))
        Assert.False(DaldefenIGeneral.GetEtaKontrol.OzelKod("OK1", IEnum.Moduller.Cari, 2, cmd))
    End Sub

    Private Shared Sub Toplam(silinsinMi As Boolean, refNo As Integer, vade As Date, tamSayi1 As Integer, aciklama As String)
        ' Every argument is fixed except the delete flag, reference number, due date, integer and
        ' note. The command belongs to SIRKET02 while the company argument says SIRKET01.
        DaldefenIGeneral.SetEtaFisToplam.IrsFisToplam(Db.Command("SIRKET02"), "SIRKET01", silinsinMi, New Date(2024, 3, 5), refNo, 2, IEnum.EtaGcFlag.Satis, 0,
            IEnum.EtaFlag.Hayir, IEnum.EtaFlag.Hayir, IEnum.EtaFlag.Evet, "C1", "E1", "", "", IEnum.GetIrsFisToplam.IrsFisToplamKonu.TasiyiciUnvani,
            12.5D, 1, "", 0, 0, 0, "", "", 0, vade, tamSayi1, 0, 0, "", aciklama, IEnum.EIrsaliyeTipi.EIrsaliye)
    End Sub

    <Fact>
    Public Sub IrsFisToplamReplacesTheTotalAndWritesNothingWithoutDateNumberOrNote()
        Db.Clear("SIRKET01", "IRSFISTOPLAM")
        Toplam(False, 7, Nothing, 0, "Kargo A.Ş.")
        ' With the delete flag set, the existing total for reference 7 is replaced, not added to.
        ' One row remains, holding the newer note.
        Toplam(True, 7, Nothing, 0, "Kargo B")
        Dim row = Db.Rows("SELECT * FROM IRSFISTOPLAM").Rows.Cast(Of DataRow).Single()
        Assert.Equal("Kargo B", row("IFTACIKLAMA1"))
        ' IFTBASLIK stores the enum member's name as text, while IFTKONU and IFTKAYNAK hold
        ' numbers.
        Assert.Equal("TasiyiciUnvani", row("IFTBASLIK"))
        Assert.Equal(6417, row("IFTKONU"))
        Assert.Equal(6, row("IFTKAYNAK"))
        Assert.Equal(12.5, row("IFTTUTAR"))
        ' Deleting with no due date, zero integer and an empty note removes the old row and writes
        ' nothing new.
        Toplam(True, 7, Nothing, 0, "")
        Assert.Equal(0, Db.Scalar("SELECT COUNT(*) FROM IRSFISTOPLAM"))
        ' A due date alone is enough for a row to be written.
        Toplam(False, 8, New Date(2024, 4, 1), 0, "")
        Assert.Equal(New Date(2024, 4, 1), Db.Scalar("SELECT IFTVADETAR FROM IRSFISTOPLAM WHERE IFTREFNO=8"))
    End Sub

    <Fact>
    Public Sub DoldurFillsTheGridOrReturnsTheTable()
        Db.Clear("SIRKET01", "PERSONEL")
        Db.Exec("INSERT INTO PERSONEL(PERKOD,PERADSOYAD) VALUES ('P1','Ayşe')" & vbCrLf & "INSERT INTO PERSONEL(PERKOD,PERADSOYAD) VALUES ('P2','Can')")
        Dim islem As New DaldefenIGeneral.GridIslemleri
        ' Grid work runs on the shared STA thread that owns every form in the run.
        Ui.Run(Sub()
                   Dim grid = GridTests.NewGrid()
                   islem.Doldur(grid, "SELECT PERKOD AS KOD, PERADSOYAD AS ADI FROM PERSONEL ORDER BY PERKOD")
                   Assert.Equal(2, DirectCast(grid.MainView, DevExpress.XtraGrid.Views.Grid.GridView).DataRowCount)
                   ' Cell 1 is the ADI column, as NewGrid lays it out. The query's aliases must
                   ' match the grid's field names for the values to appear.
                   Assert.Equal("Ayşe", Ui.Inner(grid).Rows(0).Cells(1).Value)
               End Sub)
        Assert.Equal("Can", islem.Doldur("SELECT PERADSOYAD FROM PERSONEL WHERE PERKOD='P2'").Rows(0)(0))
        ' A failing query makes the table overload return Nothing instead of throwing.
        Assert.Null(islem.Doldur("SELECT NOSUCHCOLUMN FROM PERSONEL"))
    End Sub
End Class
