Imports System.Data.SqlClient
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid

''' <summary>
''' DaldefenFrmFaturalasma as a calling program opens it: orders or delivery notes of one
''' customer become one invoice inside one transaction.
''' </summary>
Public Class FaturalasmaTests
    ''' <summary>
    ''' This is the default company database. The rollback test uses SIRKET03 instead, so it can
    ''' drop a table without affecting the others.
    ''' </summary>
    Private Const Sirket As String = "SIRKET01"

    ''' <summary>
    ''' Runs before each test, since xUnit builds the class per test. It sets up user U1, which the
    ''' log row checked later records.
    ''' </summary>
    Public Sub New()
        Dim general As New DaldefenIGeneral("U1", New SqlConnection(Db.ConnectionString(Sirket)), "MASTER", Nothing, IO.Path.GetTempPath())
    End Sub

    ''' <summary>
    ''' Empties every table invoicing reads or writes, then seeds it. C1 is a customer with
    ''' e-invoice flag 1 and an identity number, and C2 is a second customer. Invoice 40 already
    ''' exists. Slip type 3 has a numbering row giving prefix FAT, next number 7 and width 4. Sale
    ''' orders 101 and 102 belong to C1 and 103 to C2; 104 is a purchase order (GCFLAG 1), and 105
    ''' names a missing customer C9. Delivery notes 201 and 202 belong to C1.
    ''' </summary>
    Private Shared Sub Seed(Optional database As String = Sirket)
        Db.Clear(database, "CARKART", "KIMLIKLER", "SIPFIS", "SIPHAR", "IRSFIS", "IRSHAR", "FATFIS", "FATHAR", "FATFISTIP", "EVRAKNO", "HARREFNO", "SIRKETLOG")
        Db.Exec("INSERT INTO CARKART(CARKOD,CARUNVAN,CARVERDAIRE,CARVERHESNO,CAREFATFLAG,CARMUAFGUN) VALUES ('C1','Müşteri A.Ş.','KADIKÖY','1234567890',1,30)
INSERT INTO CARKART(CARKOD,CARUNVAN,CAREFATFLAG) VALUES ('C2','Diğer',0)
INSERT INTO KIMLIKLER(KIMKOD,KIMMERNISNO) VALUES ('C1','11111111111')
INSERT INTO FATFIS(FATFISREFNO) VALUES (40)
INSERT INTO FATFISTIP(FATFTNO,FATFTEVRAKNO) VALUES (3,5)
INSERT INTO EVRAKNO(EVRNOMODUL,EVRSIRANO,EVRONTAKI,EVRNO,EVRHANEBOY) VALUES (3,5,'FAT',7,4)
INSERT INTO SIPFIS(SIPFISREFNO,SIPFISCARKOD,SIPFISGCFLAG,SIPFISKARSILAFLAG,SIPFISGENTOPLAM,SIPFISOZKOD1,SIPFISACIKLAMA1,SIPFISKONTTAR,SIPFISONAYTAR) VALUES (101,'C1',2,1,120,'OZ','Sipariş 101','20240301','20240302')
INSERT INTO SIPFIS(SIPFISREFNO,SIPFISCARKOD,SIPFISGCFLAG,SIPFISKARSILAFLAG,SIPFISGENTOPLAM) VALUES (102,'C1',2,1,60)
INSERT INTO SIPFIS(SIPFISREFNO,SIPFISCARKOD,SIPFISGCFLAG,SIPFISKARSILAFLAG,SIPFISGENTOPLAM) VALUES (103,'C2',2,1,10)
INSERT INTO SIPFIS(SIPFISREFNO,SIPFISCARKOD,SIPFISGCFLAG,SIPFISKARSILAFLAG,SIPFISGENTOPLAM) VALUES (104,'C1',1,1,10)
INSERT INTO SIPFIS(SIPFISREFNO,SIPFISCARKOD,SIPFISGCFLAG,SIPFISKARSILAFLAG,SIPFISGENTOPLAM) VALUES (105,'C9',2,1,10)
INSERT INTO SIPHAR(SIPHARREFNO,SIPHARKODTIP,SIPHARSTKKOD,SIPHARMIKTAR,SIPHARFIYAT,SIPHARTUTAR,SIPHARKDVMATRAH,SIPHARKDVTUTAR,SIPHARKDVYUZ) VALUES (101,1,'S1',2,50,100,100,20,20)
INSERT INTO SIPHAR(SIPHARREFNO,SIPHARKODTIP,SIPHARSTKKOD,SIPHARMIKTAR,SIPHARFIYAT,SIPHARTUTAR,SIPHARKDVMATRAH,SIPHARKDVTUTAR,SIPHARKDVYUZ) VALUES (102,1,'S2',1,50,50,50,10,20)
INSERT INTO IRSFIS(IRSFISREFNO,IRSFISCARKOD,IRSFISGCFLAG,IRSFISFATKONT,IRSFISGENTOPLAM,IRSFISADRES1) VALUES (201,'C1',2,1,36,'Moda Cad. 1')
INSERT INTO IRSFIS(IRSFISREFNO,IRSFISCARKOD,IRSFISGCFLAG,IRSFISFATKONT,IRSFISGENTOPLAM) VALUES (202,'C1',2,1,12)
INSERT INTO IRSHAR(IRSHARREFNO,IRSHARSIRANO,IRSHARKODTIP,IRSHARSTKKOD,IRSHARMIKTAR,IRSHARTUTAR,IRSHARKDVMATRAH,IRSHARKDVTUTAR) VALUES (201,1,1,'S3',3,30,30,6)
INSERT INTO IRSHAR(IRSHARREFNO,IRSHARSIRANO,IRSHARKODTIP,IRSHARSTKKOD,IRSHARMIKTAR,IRSHARTUTAR,IRSHARKDVMATRAH,IRSHARKDVTUTAR) VALUES (202,1,1,'S4',1,10,10,2)", database)
    End Sub

    ''' <summary>Everything that invoicing writes, to compare before and after.</summary>
    Private Shared Function Snapshot(Optional database As String = Sirket, Optional tables As String() = Nothing) As String
        ' Each table becomes its rows joined by ';', with cells joined by ',' and tables by '|'.
        ' One string comparison then shows whether any write was left behind, including flags set
        ' on orders and notes.
        Return String.Join("|", If(tables, {"FATFIS", "FATHAR", "HARREFNO", "SIRKETLOG", "EVRAKNO", "SIPFIS", "IRSFIS"}).Select(
            Function(t) String.Join(";", Db.Rows("SELECT * FROM " & t, database).Rows.Cast(Of DataRow).Select(Function(r) String.Join(",", r.ItemArray)))))
    End Function

    ''' <summary>
    ''' Each dialog gets its own new connection to the chosen database. Show and DoEvents let it
    ''' load before the test reads its fields.
    ''' </summary>
    Private Shared Function Open(references As Integer(), modul As DaldefenFrmFaturalasma.FatModul, Optional database As String = Sirket) As DaldefenFrmFaturalasma
        Dim dialog As New DaldefenFrmFaturalasma(references.ToList(), New SqlConnection(Db.ConnectionString(database)), modul, database, 0)
        dialog.Show()
        Application.DoEvents()
        Return dialog
    End Function

    Private Shared Sub Save(dialog As Form)
        Find.Control(Of SimpleButton)(dialog, "SimpleButton1").PerformClick()
    End Sub

    <Fact>
    Public Sub TwoOrdersBecomeOneInvoice()
        Seed()
        Ui.Run(Sub()
                   ' These values come from the seed: C1's title, default slip type 3 for a sale
                   ' order (the purchase test expects 1), and EFatura, matching C1's e-invoice
                   ' flag of 1.
                   Dim dialog = Open({101, 102}, DaldefenFrmFaturalasma.FatModul.Siparis)
                   Assert.Equal("Müşteri A.Ş.", Find.Control(Of TextEdit)(dialog, "txtCarUnvan").Text)
                   Dim slipType = Find.Control(Of ButtonEdit)(dialog, "txtFatFisTip")
                   Assert.Equal("3", slipType.Text)
                   Assert.Equal("EFatura", Find.Control(Of LookUpEdit)(dialog, "txtBelgeTipi").Text)
                   ' A save that fails on a mistyped slip type, then the corrected one.
                   slipType.Text = "x"
                   ' Each save attempt is given two OK answers up front, because its prompts
                   ' appear while PerformClick is still running.
                   Ui.Click("OK")
                   Ui.Click("OK")
                   Save(dialog)
                   slipType.Text = "3"
                   Ui.Click("OK")
                   Ui.Click("OK")
                   Save(dialog)
                   Assert.Equal(DialogResult.OK, dialog.DialogResult)
                   ' 41 follows the existing invoice 40. FAT0007 joins the prefix FAT with the
                   ' number 7, padded to width 4.
                   Assert.Equal("Fat.Ref.No:41" & vbCrLf & vbCrLf & "Fatura No:FAT0007" & vbCrLf & vbCrLf & "Faturalama İşlemi Başarıyla Tamamlandı ...", Ui.Boxes.Last().Text)
               End Sub)
        Dim header = Db.Rows("SELECT * FROM FATFIS WHERE FATFISREFNO=41").Rows.Cast(Of DataRow).Single()
        Assert.Equal("FAT0007", header("FATFISEVRAKNO1"))
        Assert.Equal("C1", header("FATFISCARKOD"))
        Assert.Equal("11111111111", header("FATFISTCKIMLIKNO"))
        ' 180 = 120 + 60, the two order totals. 150 = 100 + 50, the lines' tax bases. Source 17
        ' marks an invoice made from orders, where delivery notes give 6 below.
        Assert.Equal(180.0, header("FATFISGENTOPLAM"))
        Assert.Equal(150.0, header("FATFISKDVMATRAHI"))
        Assert.Equal(2, header("FATFISGCFLAG"))
        Assert.Equal(17, header("FATFISKAYNAK"))
        Assert.Equal(1, header("FATFISEFATFLAG"))
        ' OZ comes from order 101, the only order with a special code.
        Assert.Equal("OZ", header("FATFISOZKOD1"))
        Dim lines = Db.Rows("SELECT * FROM FATHAR WHERE FATHARREFNO=41 ORDER BY FATHARSIRANO").Rows.Cast(Of DataRow).ToList()
        Assert.Equal({"S1", "S2"}, lines.Select(Function(l) CStr(l("FATHARSTKKOD"))).ToArray())
        ' Lines are renumbered 1 and 2 across both orders, in the order the references were given.
        Assert.Equal({1, 2}, lines.Select(Function(l) CInt(l("FATHARSIRANO"))).ToArray())
        Assert.Equal(2.0, lines(0)("FATHARMIKTAR"))
        Dim orders = Db.Rows("SELECT * FROM SIPFIS WHERE SIPFISREFNO IN (101,102)").Rows.Cast(Of DataRow).ToList()
        Assert.All(orders, Sub(o)
                               Assert.Equal(41, o("SIPFISFATREFNO"))
                               Assert.Equal(1, o("SIPFISFATFLAG"))
                               Assert.Equal(Date.Today, o("SIPFISFATTAR"))
                           End Sub)
        ' Order 103, another customer's, keeps invoice ref 0.
        Assert.Equal(0, Db.Scalar("SELECT SIPFISFATREFNO FROM SIPFIS WHERE SIPFISREFNO=103"))
        ' After the save, the module 3 counter reads 42 and the document number reads 8, each one
        ' past the value used.
        Assert.Equal(42, Db.Scalar("SELECT HARREFDEGER FROM HARREFNO WHERE HARREFMODUL=3"))
        Assert.Equal(8, Db.Scalar("SELECT EVRNO FROM EVRAKNO"))
        ' The log row for invoice 41 records the user U1 set in the constructor.
        Assert.Equal("U1", Db.Scalar("SELECT SIRLOGILKKULKOD FROM SIRKETLOG WHERE SIRLOGKYTREFNO=41"))
    End Sub

    <Fact>
    Public Sub TwoDeliveryNotesBecomeOneInvoice()
        Seed()
        Ui.Run(Sub()
                   Dim dialog = Open({201, 202}, DaldefenFrmFaturalasma.FatModul.Irsaliye)
                   Ui.Click("OK")
                   Ui.Click("OK")
                   Save(dialog)
                   Assert.Equal(DialogResult.OK, dialog.DialogResult)
               End Sub)
        Dim header = Db.Rows("SELECT * FROM FATFIS WHERE FATFISREFNO=41").Rows.Cast(Of DataRow).Single()
        ' 48 = 36 + 12 from the two notes. The address comes from note 201, the only note that has
        ' one.
        Assert.Equal(48.0, header("FATFISGENTOPLAM"))
        Assert.Equal(6, header("FATFISKAYNAK"))
        Assert.Equal("Moda Cad. 1", header("FATFISADRES1"))
        Assert.Equal({"S3", "S4"}, Db.Rows("SELECT FATHARSTKKOD FROM FATHAR ORDER BY FATHARSIRANO").Rows.Cast(Of DataRow).Select(Function(r) CStr(r(0))).ToArray())
        Dim notes = Db.Rows("SELECT * FROM IRSFIS").Rows.Cast(Of DataRow).ToList()
        Assert.All(notes, Sub(n)
                              Assert.Equal(41, n("IRSFISFATREFNO"))
                              Assert.Equal(1, n("IRSFISFATFLAG"))
                              Assert.Equal(Date.Today, n("IRSFISFATTAR"))
                          End Sub)
        ' Invoicing delivery notes leaves every order without an invoice reference.
        Assert.Equal(0, Db.Scalar("SELECT COUNT(*) FROM SIPFIS WHERE SIPFISFATREFNO<>0"))
    End Sub

    <Fact>
    Public Sub WhatTheDialogChecksLeavesTheDatabaseUnchanged()
        Seed()
        ' Note 203 is already invoiced (flag 1, invoice 55); it is used by the last check below.
        Db.Exec("INSERT INTO IRSFIS(IRSFISREFNO,IRSFISCARKOD,IRSFISGCFLAG,IRSFISFATKONT,IRSFISFATFLAG,IRSFISFATREFNO) VALUES (203,'C1',2,1,1,55)
INSERT INTO IRSHAR(IRSHARREFNO,IRSHARSIRANO,IRSHARKODTIP,IRSHARSTKKOD,IRSHARMIKTAR) VALUES (203,1,1,'S5',1)")
        Dim before = Snapshot()
        Ui.Run(Sub()
                   ' Each set is refused while the dialog loads, and ShowDialog returns Cancel
                   ' after the message. The sets are a reference that does not exist, customers C1
                   ' and C2 together, purchase 104 with sale 101, and an unknown customer C9.
                   For Each refused In {({999}, "Faturalaşacak Kayıt Bulunamadı ..."), ({101, 103}, "Carileri Farklı Fiş Seçimi Yapılmış ..."),
                                        ({101, 104}, "Alış / Satış Fişleri Toplu Faturalama Yapılamaz ..."), ({105}, "C9 Nolu Cari Kart Bulunamadı ...")}
                       Ui.Click("OK")
                       Using dialog As New DaldefenFrmFaturalasma(refused.Item1.ToList(), New SqlConnection(Db.ConnectionString(Sirket)), DaldefenFrmFaturalasma.FatModul.Siparis, Sirket, 0)
                           Assert.Equal(DialogResult.Cancel, dialog.ShowDialog())
                       End Using
                       Assert.Equal(refused.Item2, Ui.Boxes.Last().Text)
                   Next

                   ' An empty slip type is caught only at save time.
                   Dim noType = Open({101}, DaldefenFrmFaturalasma.FatModul.Siparis)
                   Find.Control(Of ButtonEdit)(noType, "txtFatFisTip").Text = ""
                   Ui.Click("OK")
                   Save(noType)
                   Assert.Equal("Lütfen Fiş Tipi Seçiniz ...", Ui.Boxes.Last().Text)

                   ' Order 102 is invoiced while the dialog is already open, so the save must
                   ' check the orders again rather than rely on what it loaded. The flag is reset
                   ' afterwards for the next step.
                   Dim late = Open({101, 102}, DaldefenFrmFaturalasma.FatModul.Siparis)
                   Db.Exec("UPDATE SIPFIS SET SIPFISFATFLAG=1 WHERE SIPFISREFNO=102")
                   Ui.Click("OK")
                   Save(late)
                   Assert.Equal("Faturalaşmış Sipariş Yeniden Faturalandırılamaz ...", Ui.Boxes.Last().Text)
                   Db.Exec("UPDATE SIPFIS SET SIPFISFATFLAG=0 WHERE SIPFISREFNO=102")

                   ' With the data valid again, answering Cancel to the save's first question
                   ' stops it before anything is written.
                   Ui.Click("Cancel")
                   Save(late)
                   Assert.NotEqual(DialogResult.OK, late.DialogResult)

                   ' Mixing a free note with the already invoiced note 203 is also refused at save
                   ' time.
                   Dim invoiced = Open({201, 203}, DaldefenFrmFaturalasma.FatModul.Irsaliye)
                   Ui.Click("OK")
                   Save(invoiced)
                   Assert.Equal("Faturalaşmış İrsaliye Yeniden Faturalandırılamaz ...", Ui.Boxes.Last().Text)
               End Sub)
        ' None of these refusals wrote anything.
        Assert.Equal(before, Snapshot())
    End Sub

    <Fact>
    Public Sub AFailureInsideTheTransactionRollsEverythingBack()
        ' SIRKET03 gets the same seed but no SIRKETLOG, so a write inside the save fails and the
        ' error names that table. The tables the save would otherwise change must then match their
        ' snapshot, which shows that every write made before the failure was undone.
        Seed("SIRKET03")
        Db.Exec("DROP TABLE SIRKETLOG", "SIRKET03")
        Dim written = {"FATFIS", "FATHAR", "HARREFNO", "EVRAKNO", "SIPFIS"}
        Dim before = Snapshot("SIRKET03", written)
        Ui.Run(Sub()
                   Dim dialog = Open({101, 102}, DaldefenFrmFaturalasma.FatModul.Siparis, "SIRKET03")
                   Ui.Click("OK")
                   Ui.Click("OK")
                   Save(dialog)
                   Assert.Contains("SIRKETLOG", Ui.Boxes.Last().Text)
                   Assert.NotEqual(DialogResult.OK, dialog.DialogResult)
               End Sub)
        Assert.Equal(before, Snapshot("SIRKET03", written))
    End Sub

    <Fact>
    Public Sub TheSlipTypeButtonListsInvoiceSlipTypesAndThePickedOneNumbersTheInvoice()
        Seed()
        ' Slip type 8 uses numbering row 6, with prefix XYZ, next number 20 and width 4, so
        ' picking it should number the invoice XYZ0020.
        Db.Exec("INSERT INTO FATFISTIP(FATFTNO,FATFTEVRAKNO) VALUES (8,6)
INSERT INTO EVRAKNO(EVRNOMODUL,EVRSIRANO,EVRONTAKI,EVRNO,EVRHANEBOY) VALUES (3,6,'XYZ',20,4)")
        Ui.Run(Sub()
                   Dim dialog = Open({101}, DaldefenFrmFaturalasma.FatModul.Siparis)
                   Dim slipType = Find.Control(Of ButtonEdit)(dialog, "txtFatFisTip")
                   ' Ui.Answer handles the list form the button opens. GridControl3 is the invoice
                   ' tab's grid, and row 1 there is slip type 8, after type 3.
                   Ui.Answer(Sub(list)
                                 Assert.Equal("Fatura Fiş Tip Listesi", list.Text)
                                 Dim grid = Find.Control(Of GridControl)(list, "GridControl3")
                                 Find.View(grid).FocusedRowHandle = 1
                                 Ui.Press(grid, Keys.Enter)
                             End Sub)
                   slipType.Controls.OfType(Of Button)().Single().PerformClick()
                   Assert.Equal("8", slipType.Text)
                   Ui.Click("OK")
                   Ui.Click("OK")
                   Save(dialog)
               End Sub)
        Assert.Equal("XYZ0020", Db.Scalar("SELECT FATFISEVRAKNO1 FROM FATFIS WHERE FATFISTIPI=8"))
    End Sub

    <Fact>
    Public Sub APurchaseOrderBecomesAPurchaseInvoice()
        Seed()
        ' Order 104 is a purchase order, and this line gives it an item to invoice. Its default
        ' slip type is 1.
        Db.Exec("INSERT INTO SIPHAR(SIPHARREFNO,SIPHARKODTIP,SIPHARSTKKOD,SIPHARMIKTAR,SIPHARTUTAR) VALUES (104,1,'S6',1,10)")
        Ui.Run(Sub()
                   Dim dialog = Open({104}, DaldefenFrmFaturalasma.FatModul.Siparis)
                   Assert.Equal("1", Find.Control(Of ButtonEdit)(dialog, "txtFatFisTip").Text)
                   Ui.Click("OK")
                   Ui.Click("OK")
                   Save(dialog)
               End Sub)
        ' Both the header and the line carry GCFLAG 1, the purchase side.
        Assert.Equal(1, Db.Scalar("SELECT FATFISGCFLAG FROM FATFIS WHERE FATFISREFNO=41"))
        Assert.Equal(1, Db.Scalar("SELECT FATHARGCFLAG FROM FATHAR WHERE FATHARREFNO=41"))
    End Sub
End Class

''' <summary>
''' Checks SiparisFaturalama, which returns True when the listed orders may be invoiced, and
''' otherwise shows a message and returns False.
''' </summary>
Public Class SiparisFaturalamaTests
    <Fact>
    Public Sub ValidOrdersPassAndEachRuleStopsWithItsMessage()
        Db.Clear("SIRKET01", "SIPFIS")
        ' Order 1 passes every rule. Order 2 has AKFLAG 1, order 3 has an invoice ref, and order 4
        ' has a delivery note ref.
        Db.Exec("INSERT INTO SIPFIS(SIPFISREFNO,SIPFISAKFLAG,SIPFISFATREFNO,SIPFISIRSREFNO) VALUES (1,2,0,0)
INSERT INTO SIPFIS(SIPFISREFNO,SIPFISAKFLAG,SIPFISFATREFNO,SIPFISIRSREFNO) VALUES (2,1,0,0)
INSERT INTO SIPFIS(SIPFISREFNO,SIPFISAKFLAG,SIPFISFATREFNO,SIPFISIRSREFNO) VALUES (3,2,9,0)
INSERT INTO SIPFIS(SIPFISREFNO,SIPFISAKFLAG,SIPFISFATREFNO,SIPFISIRSREFNO) VALUES (4,2,0,9)")
        Ui.Run(Sub()
                   Using connection = Db.Open()
                       ' The unknown reference 999 is passed over without a message, so 1 together
                       ' with 999 passes.
                       Assert.True(DaldefenIFaturalama.SiparisFaturalama(New List(Of Integer) From {1, 999}, connection))
                       Assert.Empty(Ui.Boxes)
                       For Each refused In {(2, "Faturalama İşlemi Yapılamıyor." & vbCrLf & "Sipariş Tipi Kapama Olmalıdır ..."),
                                            (3, "Faturalanmış Sipariş Tekrar Faturalandırılamaz ..."), (4, "İrsaliyeleşmiş Sipariş Faturalandırılamaz ...")}
                           Ui.Click("OK")
                           ' Each refused order is paired with the valid order 1, and the message
                           ' names the rule it broke.
                           Assert.False(DaldefenIFaturalama.SiparisFaturalama(New List(Of Integer) From {1, refused.Item1}, connection))
                           Assert.Equal(refused.Item2, Ui.Boxes.Last().Text)
                       Next
                   End Using
               End Sub)
        ' Each call gives its own connection back, so a pool of one serves every call.
        Db.Exec("INSERT INTO SIPFIS(SIPFISREFNO,SIPFISAKFLAG,SIPFISFATREFNO,SIPFISIRSREFNO) VALUES (5,2,NULL,0)")
        ' With a pool of one and a three-second timeout, a connection left open by any call would
        ' make the next call wait and then fail.
        Dim pooled As New SqlConnectionStringBuilder(Db.ConnectionString()) With {.Pooling = True, .MaxPoolSize = 1, .ConnectTimeout = 3}
        Using connection As New SqlConnection(pooled.ConnectionString)
            Assert.True(DaldefenIFaturalama.SiparisFaturalama(New List(Of Integer) From {1}, connection))
            ' A NULL invoice ref raises InvalidCastException. The next call still gets the single
            ' pooled connection, so even the failing call releases it.
            Assert.ThrowsAny(Of InvalidCastException)(Function() DaldefenIFaturalama.SiparisFaturalama(New List(Of Integer) From {5}, connection))
            Assert.True(DaldefenIFaturalama.SiparisFaturalama(New List(Of Integer) From {1}, connection))
        End Using
    End Sub
End Class
