Imports System.Data.SqlClient
Imports System.Reflection

''' <summary>DaldefenIImport writes one slip header or line per call, with the values it is given.</summary>
Public Class ImportTests
    ''' <summary>
    ''' Calls an import method with the named values; every other parameter gets its type's empty
    ''' value ("" for text, 2024-03-05 for a date), as a caller filling a form would.
    ''' </summary>
    Private Shared Sub Import(target As Object, method As String, cmd As SqlCommand, ParamArray values As (Name As String, Value As Object)())
        ' GetMethod by name alone needs the method to be the only public instance method with that
        ' name.
        Dim info = target.GetType().GetMethod(method, BindingFlags.Public Or BindingFlags.Instance)
        ' Names match without regard to case, so short names such as RefNo or KasKod still find
        ' their parameters.
        Dim given = values.ToDictionary(Function(v) v.Name, Function(v) v.Value, StringComparer.OrdinalIgnoreCase)
        Dim args = info.GetParameters().Select(Function(p)
                                                   If given.ContainsKey(p.Name) Then Return given(p.Name)
                                                   If p.ParameterType Is GetType(SqlCommand) Then Return cmd
                                                   ' This comparison is case-sensitive, unlike the one
                                                   ' for named values.
                                                   If p.Name = "Sirket" Then Return CObj("SIRKET01")
                                                   If p.ParameterType Is GetType(String) Then Return CObj("")
                                                   If p.ParameterType Is GetType(Date) Then Return CObj(#2024-03-05#)
                                                   ' Any other value type gets its zero value, such as
                                                   ' 0 or a zero enum.
                                                   Return Activator.CreateInstance(p.ParameterType)
                                               End Function).ToArray()
        Try
            info.Invoke(target, args)
        Catch ex As TargetInvocationException
            ' The call's real exception reaches the test instead of the reflection wrapper.
            Throw ex.InnerException
        End Try
    End Sub

    Private Shared Function Row(sql As String) As DataRow
        ' Single fails the test when the query returns no row or more than one.
        Return Db.Rows(sql).Rows.Cast(Of DataRow).Single()
    End Function

    <Fact>
    Public Sub FisStokWritesTheHeaderAndAZeroRefNoDrawsTheNextNumber()
        Db.Clear("SIRKET01", "STKFIS", "HARREFNO")
        Dim cmd = Db.Command()
        ' C'1 checks that an apostrophe survives, and the enums check that members are stored as
        ' numbers (Satis as 2, Fatura as 3).
        Import(New DaldefenIImport.Fis, "Stok", cmd, ("STKFISREFNO", 7), ("STKFISTIPI", 2), ("STKFISGCFLAG", IEnum.EtaGcFlag.Satis),
               ("STKFISCARKOD", "C'1"), ("BrutToplam", 12.5D), ("NetTutar", 140.25D), ("STKFISKAYNAK", IEnum.Moduller.Fatura))
        Dim header = Row("SELECT * FROM STKFIS WHERE STKFISREFNO=7")
        Assert.Equal(2, header("STKFISTIPI"))
        Assert.Equal(2, header("STKFISGCFLAG"))
        Assert.Equal(3, header("STKFISKAYNAK"))
        Assert.Equal("C'1", header("STKFISCARKOD"))
        Assert.Equal(12.5, header("STKFISTOPBTUT"))
        Assert.Equal(140.25, header("STKFISTOPNTUT"))
        ' No date was given, so the helper's default 2024-03-05 is what gets stored.
        Assert.Equal(#2024-03-05#, header("STKFISTAR"))
        ' Reference 0 draws the next number. With 7 stored, it is 7 + 1 = 8.
        Import(New DaldefenIImport.Fis, "Stok", cmd, ("STKFISREFNO", 0), ("STKFISDOVTAR", Nothing), ("STKFISTRNTAR", Nothing))
        Assert.Equal(1, Db.Scalar("SELECT COUNT(*) FROM STKFIS WHERE STKFISREFNO=8"))
        ' After 8 is used, the HARREFNO row for module 1 holds the following number, 9.
        Assert.Equal(9, Db.Scalar("SELECT HARREFDEGER FROM HARREFNO WHERE HARREFMODUL=1"))
    End Sub

    <Fact>
    Public Sub FisCariWritesTheHeader()
        Db.Clear("SIRKET01", "CARFIS", "HARREFNO")
        ' With empty tables, reference 0 becomes 1, and an explicit date is stored as given.
        Import(New DaldefenIImport.Fis, "Cari", Db.Command(), ("CARFISREFNO", 0), ("CARFISCARKOD", "C1"), ("CARFISBORCTOP", 100.25D), ("CARFISHAZTAR", #2024-01-02#))
        Dim header = Row("SELECT * FROM CARFIS")
        Assert.Equal(1, header("CARFISREFNO"))
        Assert.Equal("C1", header("CARFISCARKOD"))
        Assert.Equal(100.25, header("CARFISBORCTOP"))
        Assert.Equal(#2024-01-02#, header("CARFISHAZTAR"))
        Import(New DaldefenIImport.Fis, "Cari", Db.Command(), ("CARFISREFNO", 5), ("CARFISDOVTAR", Nothing), ("CARFISHAZTAR", Nothing),
               ("CARFISKONTTAR", Nothing), ("CARFISONAYTAR", Nothing), ("CARFISTRNTAR", Nothing))
        ' Dates passed as Nothing are written as 1900-01-01.
        Assert.Equal(New Date(1900, 1, 1), Row("SELECT * FROM CARFIS WHERE CARFISREFNO=5")("CARFISONAYTAR"))
    End Sub

    <Fact>
    Public Sub FisFaturaWritesTheHeader()
        Db.Clear("SIRKET01", "FATFIS", "HARREFNO")
        Import(New DaldefenIImport.Fis, "Fatura", Db.Command(), ("FATFISREFNO", 12), ("FATFISTIPI", 3), ("FATFISGCFLAG", IEnum.EtaGcFlag.Satis),
               ("FATFISCARKOD", "C1"), ("FATFISGENTOPLAM", 118D), ("FATFISEVRAKNO1", "FAT000001"), ("FATFISEFATFLAG", IEnum.EFaturaTipi.EArsiv),
               ("FATFISSAAT", "14:05"), ("FATFISVADETAR", #2024-04-30#), ("FATFISTEVORAN", 0.75D))
        Dim header = Row("SELECT * FROM FATFIS")
        Assert.Equal(12, header("FATFISREFNO"))
        Assert.Equal(118.0, header("FATFISGENTOPLAM"))
        Assert.Equal("FAT000001", header("FATFISEVRAKNO1"))
        ' EArsiv is stored as 2, and the time is kept as the text given.
        Assert.Equal(2, header("FATFISEFATFLAG"))
        Assert.Equal("14:05", header("FATFISSAAT"))
        Assert.Equal(#2024-04-30#, header("FATFISVADETAR"))
        Assert.Equal(0.75, header("FATFISTEVORAN"))
    End Sub

    <Fact>
    Public Sub FisKasaWritesTheHeader()
        Db.Clear("SIRKET01", "KASAFIS", "HARREFNO")
        ' A Nothing note is stored as an empty string, and a Nothing date as 1900-01-01.
        Import(New DaldefenIImport.Fis, "Kasa", Db.Command(), ("RefNo", 0), ("KasKod", "K1"), ("GcFlag", IEnum.EtaGcFlag.Alis), ("BorcTop", 300D), ("HazTar", Nothing),
               ("HazNot", Nothing), ("KontNot", Nothing), ("OnayNot", Nothing))
        Dim header = Row("SELECT * FROM KASAFIS")
        Assert.Equal(1, header("KASFISREFNO"))
        Assert.Equal("K1", header("KASFISKASKOD"))
        Assert.Equal(300.0, header("KASFISBORCTOP"))
        Assert.Equal(New Date(1900, 1, 1), header("KASFISHAZTAR"))
        Assert.Equal("", header("KASFISHAZNOT"))
        ' After drawing 1, the counter for module 38 holds 2.
        Assert.Equal(2, Db.Scalar("SELECT HARREFDEGER FROM HARREFNO WHERE HARREFMODUL=38"))
    End Sub

    <Fact>
    Public Sub FisBankaWritesTheHeader()
        Db.Clear("SIRKET01", "BANKAFIS", "HARREFNO")
        Import(New DaldefenIImport.Fis, "Banka", Db.Command(), ("BANFISREFNO", 4), ("BANFISHESKOD", "B1"), ("BANFISALACAKTOP", 75.5D))
        Dim header = Row("SELECT * FROM BANKAFIS")
        Assert.Equal(4, header("BANFISREFNO"))
        Assert.Equal("B1", header("BANFISHESKOD"))
        Assert.Equal(75.5, header("BANFISALACAKTOP"))
    End Sub

    <Fact>
    Public Sub HareketStokWritesTheLine()
        Db.Clear("SIRKET01", "STKHAR")
        Import(New DaldefenIImport.Hareket, "Stok", Db.Command(), ("STKHARREFNO", 7), ("STKHARSTKKOD", "S1"), ("STKHARMIKTAR", 2.5D), ("STKHARSIRANO", 1), ("STKHARGCFLAG", IEnum.EtaGcFlag.Alis))
        Dim line = Row("SELECT * FROM STKHAR")
        Assert.Equal("S1", line("STKHARSTKKOD"))
        Assert.Equal(2.5, line("STKHARMIKTAR"))
        ' Alis is stored as 1 here; Satis is 2 in the other tests.
        Assert.Equal(1, line("STKHARGCFLAG"))
    End Sub

    <Fact>
    Public Sub HareketCariWritesTheLine()
        Db.Clear("SIRKET01", "CARHAR")
        Import(New DaldefenIImport.Hareket, "Cari", Db.Command(), ("CARHARREFNO", 7), ("CARHARCARKOD", "C1"), ("CARHARTUTAR", 40D), ("CARHARKALAN", 40D), ("CARHARGCFLAG", IEnum.EtaGcFlag.Satis),
               ("CARHARVADETAR", Nothing), ("CARHARVALORTAR", Nothing))
        Dim line = Row("SELECT * FROM CARHAR")
        Assert.Equal("C1", line("CARHARCARKOD"))
        Assert.Equal(40.0, line("CARHARKALAN"))
        Assert.Equal(2, line("CARHARGCFLAG"))
    End Sub

    <Fact>
    Public Sub HareketFaturaWritesTheLine()
        Db.Clear("SIRKET01", "FATHAR")
        Import(New DaldefenIImport.Hareket, "Fatura", Db.Command(), ("FATHARREFNO", 12), ("FATHARSIRANO", 2), ("FATHARKODTIP", 1), ("FATHARSTKKOD", "S1"),
               ("FATHARMIKTAR", 3D), ("FATHARFIYAT", 10.5D), ("FATHARKDVYUZ", 20D), ("FATHARVADETAR", Nothing))
        Dim line = Row("SELECT * FROM FATHAR")
        Assert.Equal(2, line("FATHARSIRANO"))
        Assert.Equal("S1", line("FATHARSTKKOD"))
        Assert.Equal(10.5, line("FATHARFIYAT"))
        Assert.Equal(20.0, line("FATHARKDVYUZ"))
    End Sub

    <Fact>
    Public Sub HareketKasaWritesTheLine()
        Db.Clear("SIRKET01", "KASAHAR")
        Import(New DaldefenIImport.Hareket, "Kasa", Db.Command(), ("KASHARREFNO", 5), ("KASHARKASKOD", "K1"), ("KASHARCARKOD", "C1"), ("KASHARTUTAR", 99.9D))
        Dim line = Row("SELECT * FROM KASAHAR")
        Assert.Equal("K1", line("KASHARKASKOD"))
        Assert.Equal("C1", line("KASHARCARKOD"))
        Assert.Equal(99.9, line("KASHARTUTAR"))
    End Sub
End Class
