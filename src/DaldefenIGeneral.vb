' Builds T-SQL text against a company database named per call, as "<db>..TABLE", and runs it on a
' caller-supplied SqlCommand for reference numbers, document numbers, lock rows, company log rows,
' code-existence checks and delivery-note total rows. A nested class saves and restores DevExpress
' grid layouts and fills grids from queries. KulKod, MasterName, Sirket2Name, Baglan and
' _GridSaveRestorePath are Shared, so each constructor call overwrites them for every user of the
' class. GridIslemleri reads KulKod and the layout path to build file names, and reads Baglan to
' fill grids, so a constructor or direct assignment must set them first. SQL helpers rethrow
' failures, while the layout and appearance helpers swallow them.
Imports System.Data.SqlClient
Imports DevExpress.XtraEditors

Public Class DaldefenIGeneral
    ''' <summary>
    ''' Written by both constructors and placed at the start of every layout file name in
    ''' GridIslemleri.Oku and Yaz, so layouts are kept per value of this field.
    ''' </summary>
    Public Shared KulKod As String
    Public Shared MasterName As String
    Public Shared Sirket2Name As String
    ''' <summary>
    ''' One connection shared by the whole process. The first constructor copies only the connection
    ''' string into it, so the caller's connection object stays separate. GridIslemleri.Doldur(grid,
    ''' sorgu) opens and closes it.
    ''' </summary>
    Public Shared Baglan As New SqlConnection
    ''' <summary>
    ''' Overwrites every shared field, so the newest instance's values apply to all callers. Bgln
    ''' must not be Nothing because its ConnectionString is read. Assigning ConnectionString while
    ''' Baglan is open throws, so this must not run in the middle of a Doldur(grid, sorgu) call. A
    ''' Nothing EtaSirket2Name is stored as "".
    ''' </summary>
    Public Sub New(ByVal fKulKod As String, ByVal Bgln As SqlClient.SqlConnection, ByVal EtaMasterName As String, ByVal EtaSirket2Name As String, ByVal GridSaveRestorePath As String)
        KulKod = fKulKod
        Baglan.ConnectionString = Bgln.ConnectionString
        MasterName = EtaMasterName
        Sirket2Name = If(IsNothing(EtaSirket2Name), "", EtaSirket2Name)
        _GridSaveRestorePath = GridSaveRestorePath
    End Sub

    ''' <summary>
    ''' Sets only the layout path and KulKod, leaving Baglan, MasterName and Sirket2Name as they
    ''' were.
    ''' </summary>
    Public Sub New(ByVal GridSaveRestorePath As String, ByVal _KulKod As String)
        _GridSaveRestorePath = GridSaveRestorePath
        KulKod = _KulKod
    End Sub

    ''' <summary>
    ''' Directory holding the layout XML files. GridIslemleri's constructor also writes it, and Oku
    ''' and Yaz create the directory when it is missing.
    ''' </summary>
    Public Shared Property _GridSaveRestorePath As String

    Public Shared Function GetEtaRefNo(ByVal Modul As IEnum.Moduller, ByVal Kmt As SqlCommand, ByVal SirketName As String) As Integer
        Try
            ' Without a SirketName, the database comes from the command connection's
            ' InitialCatalog. Only the fis table name uses this fallback; the HARREFNO statements
            ' below concatenate SirketName as passed.
            Dim Sirket As String = If(IsNothing(SirketName), New SqlClient.SqlConnectionStringBuilder(Kmt.Connection.ConnectionString).InitialCatalog, SirketName) & ".."
            Dim AnaAlanAdi As String = ""
            ' Each case appends the module's fis table and picks its ref-number column. A module
            ' with no case leaves Sirket ending in ".." and AnaAlanAdi empty.
            Select Case Modul
                Case IEnum.Moduller.Stok
                    Sirket &= "STKFIS"
                    AnaAlanAdi = "STKFISREFNO"
                Case IEnum.Moduller.Cari
                    Sirket &= "CARFIS"
                    AnaAlanAdi = "CARFISREFNO"
                Case IEnum.Moduller.Fatura
                    Sirket &= "FATFIS"
                    AnaAlanAdi = "FATFISREFNO"
                Case IEnum.Moduller.Muhasebe
                    Sirket &= "MUHFIS"
                    AnaAlanAdi = "MUHFISREFNO"
                Case IEnum.Moduller.CekSenet
                    Sirket &= "CSNFIS"
                    AnaAlanAdi = "CSNFISREFNO"
                Case IEnum.Moduller.Irsaliye
                    Sirket &= "IRSFIS"
                    AnaAlanAdi = "IRSFISREFNO"
                Case IEnum.Moduller.Uretim
                    Sirket &= "URTFIS"
                    AnaAlanAdi = "URTFISREFNO"
                Case IEnum.Moduller.Siparis
                    Sirket &= "SIPFIS"
                    AnaAlanAdi = "SIPFISREFNO"
                Case IEnum.Moduller.Kasa
                    Sirket &= "KASAFIS"
                    AnaAlanAdi = "KASFISREFNO"
                Case IEnum.Moduller.Banka
                    Sirket &= "BANKAFIS"
                    AnaAlanAdi = "BANFISREFNO"
                Case IEnum.Moduller.SatinAlma
                    Sirket &= "SATFIS"
                    AnaAlanAdi = "SATFISREFNO"
            End Select
            ' Modul is concatenated as the enum's numeric value. HARREFKONU=1 is the only subject
            ' this class reads, inserts or deletes.
            Kmt.CommandText = "DECLARE @FISID int,@TBLID int" & vbCrLf &
                              "SET @TBLID=ISNULL((select HARREFDEGER from " & SirketName & "..HARREFNO where HARREFMODUL='" & Modul & "' AND HARREFKONU=1),1)" & vbCrLf &
                              "SET @FISID=ISNULL((SELECT MAX(" & AnaAlanAdi & ") FROM " & Sirket & "),0)+1" & vbCrLf &
                              "SELECT CASE WHEN @FISID>@TBLID THEN @FISID ELSE @TBLID END"
            ' ExecuteScalar returns Object, and the value is converted implicitly to Integer.
            Dim qRet As Integer = Kmt.ExecuteScalar
            ' Runs only after the read succeeds. This keeps at most one row per module with
            ' HARREFKONU=1, and the scalar subquery in the read relies on that.
            Kmt.CommandText = "DELETE FROM  " & SirketName & "..HARREFNO where HARREFMODUL='" & Modul & "' AND HARREFKONU=1"
            Kmt.ExecuteNonQuery()
            Return qRet
        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' Only inserts and never replaces. A second call before GetEtaRefNo leaves two rows for the
    ''' module, and the single-row subquery in GetEtaRefNo needs one.
    ''' </summary>
    Public Shared Sub SetEtaRefNo(ByVal Modul As IEnum.Moduller, ByVal Kmt As SqlCommand, ByVal SirketName As String, ByVal RefNo As Integer)
        Try
            Kmt.CommandText = "INSERT INTO " & SirketName & "..HARREFNO(HARREFMODUL, HARREFKONU, HARREFDEGER)" & vbCrLf &
                              "values('" & Modul & "',1,'" & RefNo & "')"
            Kmt.ExecuteNonQuery()
        Catch ex As Exception
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' A default DateTime (year 1) is replaced with Now. The same user and time fill both the first
    ''' and the last user/date columns. Kod and KullaniciKodu have single quotes doubled. The second
    ''' code is written as '' and the second ref number as 0. Times use the "yyyyMMdd HH:mm:ss"
    ''' pattern.
    ''' </summary>
    Public Shared Sub SetEtaSirketLog(ByVal Modul As IEnum.Moduller, ByVal Konu As IEnum.SirketLog.Konu, ByVal KytTipi As IEnum.SirketLog.KayitTipi, ByVal Kmt As SqlCommand, ByVal SirketName As String, ByVal RefNo As Integer, ByVal Kod As String, ByVal KullaniciKodu As String, ByVal Tarih As DateTime)
        Try
            If Tarih.Year = 1 Then Tarih = Now
            Kmt.CommandText = "INSERT INTO " & SirketName & "..SIRKETLOG" & vbCrLf &
                              "(SIRLOGMODUL,SIRLOGKONU,SIRLOGKYTTIPI,SIRLOGKYTKODU,SIRLOGKYTKODU2,SIRLOGKYTREFNO,SIRLOGKYTREFNO2," & vbCrLf &
                              "SIRLOGILKKULKOD,SIRLOGILKTAR,SIRLOGSONKULKOD,SIRLOGSONTAR)" & vbCrLf &
                              "values('" & Modul & "','" & Konu & "','" & KytTipi & "','" & Replace(Kod, "'", "''") & "','','" & RefNo & "',0,'" & Replace(KullaniciKodu, "'", "''") & "','" & Tarih.ToString("yyyyMMdd HH:mm:ss") & "'," & vbCrLf &
                              "'" & Replace(KullaniciKodu, "'", "''") & "','" & Tarih.ToString("yyyyMMdd HH:mm:ss") & "')"
            Kmt.ExecuteNonQuery()
        Catch ex As Exception
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Finds the EVRAKNO row whose sequence number equals the sequence column of the fis type
    ''' FisTipNo. It returns the prefix plus zero padding to the digit width plus the number, then
    ''' increments EVRNO, so the caller receives the value from before the increment. With prefix
    ''' "A", number 42 and width 5, LEN is 2 and REPLICATE adds three zeros, giving "A00042". When
    ''' no row matches, the variables stay NULL, ISNULL returns "", and the UPDATE changes nothing.
    ''' </summary>
    Public Shared Function GetEtaEvrakNo(ByVal Modul As IEnum.Moduller, ByVal FisTipNo As Integer, ByVal Kmt As SqlCommand, ByVal Sirket As String) As String
        Try
            Dim TabloAdi As String = ""
            Dim SiraNoAlani As String = ""
            Dim FisTipNoAlani As String = ""
            Select Case Modul
                Case IEnum.Moduller.Stok
                    TabloAdi = "STKFISTIP"
                    SiraNoAlani = "STKFTEVRAKNO"
                    FisTipNoAlani = "STKFTNO"
                Case IEnum.Moduller.Cari
                    TabloAdi = "CARFISTIP"
                    SiraNoAlani = "CARFTEVRAKNO"
                    FisTipNoAlani = "CARFTNO"
                Case IEnum.Moduller.Fatura
                    TabloAdi = "FATFISTIP"
                    SiraNoAlani = "FATFTEVRAKNO"
                    FisTipNoAlani = "FATFTNO"
                Case IEnum.Moduller.Muhasebe
                    TabloAdi = "MUHFISTIP"
                    SiraNoAlani = "MUHFTEVRAKNO"
                    FisTipNoAlani = "MUHFTNO"
                Case IEnum.Moduller.Irsaliye
                    TabloAdi = "IRSFISTIP"
                    SiraNoAlani = "IRSFTEVRAKNO"
                    FisTipNoAlani = "IRSFTNO"
                Case IEnum.Moduller.Siparis
                    TabloAdi = "SIPFISTIP"
                    SiraNoAlani = "SIPFTEVRAKNO"
                    FisTipNoAlani = "SIPFTNO"
                ' CekSenet, and any module with no case, leaves the table and both column names
                ' empty.
                Case IEnum.Moduller.CekSenet
            End Select
            ' If the width is smaller than the number's length, REPLICATE gets a negative count
            ' and returns NULL, so the whole expression becomes "" through ISNULL.
            Kmt.CommandText = "DECLARE @ONTAKI VARCHAR(40),@NO INT,@HANEBOY INT" & vbCrLf &
                              "select @ONTAKI=EVRONTAKI,@NO=EVRNO,@HANEBOY=EVRHANEBOY from " & Sirket & "..EVRAKNO" & vbCrLf &
                              "where EVRNOMODUL='" & Modul & "' AND EVRSIRANO=(SELECT " & SiraNoAlani & " FROM " & Sirket & ".." & TabloAdi & " WHERE " & FisTipNoAlani & "='" & FisTipNo & "')" & vbCrLf &
                              "SELECT ISNULL( @ONTAKI + REPLICATE('0',  @HANEBOY- LEN(@NO))+CAST(@NO AS varchar),'')"
            Dim EvrForm As String = Kmt.ExecuteScalar
            Kmt.CommandText = "UPDATE " & Sirket & "..EVRAKNO SET EVRNO=EVRNO+1 WHERE EVRNOMODUL='" & Modul & "' AND " & vbCrLf &
                              "EVRSIRANO=(SELECT " & SiraNoAlani & " FROM " & Sirket & ".." & TabloAdi & " WHERE " & FisTipNoAlani & "='" & FisTipNo & "')"
            Kmt.ExecuteNonQuery()
            Return EvrForm
        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' The SELECT runs through ExecuteNonQuery, so no rows reach the caller. The visible effect is
    ''' that every LOCKTABLE row for the module is deleted.
    ''' </summary>
    Public Shared Sub GetEtaLockTable(ByVal Modul As IEnum.Moduller, ByVal Kmt As SqlCommand, ByVal SirketName As String)
        Try
            Kmt.CommandText = "select * from " & SirketName & "..LOCKTABLE WHERE LOCKMODUL='" & Modul & "'"
            Kmt.ExecuteNonQuery()

            Kmt.CommandText = "DELETE FROM " & SirketName & "..LOCKTABLE WHERE LOCKMODUL='" & Modul & "'"
            Kmt.ExecuteNonQuery()
        Catch ex As Exception
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Only builds and returns the SELECT text, so callers can run it themselves, for example
    ''' through a data adapter.
    ''' </summary>
    Public Shared Function GetEtaLockTable(ByVal Modul As IEnum.Moduller, ByVal SirketName As String) As String
        Try
            Return "select * from " & SirketName & "..LOCKTABLE WHERE LOCKMODUL='" & Modul & "'"
        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' Adds one lock row with LOCKDEGER 0 for the module. GetEtaLockTable(Modul, Kmt, SirketName)
    ''' later removes every row for that module.
    ''' </summary>
    Public Shared Sub SetEtaLockTable(ByVal Modul As IEnum.Moduller, ByVal Kmt As SqlCommand, ByVal SirketName As String)
        Try
            Kmt.CommandText = "INSERT INTO " & SirketName & "..LOCKTABLE(LOCKMODUL,LOCKDEGER)" & vbCrLf &
                              "VALUES('" & Modul & "',0)"

            Kmt.ExecuteNonQuery()
        Catch ex As Exception
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Each check counts rows with the given code in a table of the command's current database,
    ''' with no SirketName prefix. It returns True only for exactly one row, so both no match and
    ''' duplicates give False. Single quotes in Kod are doubled before concatenation.
    ''' </summary>
    Public Class GetEtaKontrol
        Public Shared Function Stok(ByVal Kod As String, ByVal Kmt As SqlCommand) As Boolean
            Try
                Kmt.CommandText = "SELECT count(*) FROM STKKART WIH(NOLOCK) WHERE STKKOD='" & Replace(Kod, "'", "''") & "'"
                Dim Kayit As Integer = Kmt.ExecuteScalar
                Return Kayit = 1
            Catch ex As Exception
                Throw
            End Try
        End Function

        Public Shared Function Hizmet(ByVal Kod As String, ByVal Kmt As SqlCommand) As Boolean
            Try
                Kmt.CommandText = "SELECT count(*) FROM HIZMET WIH(NOLOCK) WHERE HIZKOD='" & Replace(Kod, "'", "''") & "'"
                Dim Kayit As Integer = Kmt.ExecuteScalar
                Return Kayit = 1
            Catch ex As Exception
                Throw
            End Try
        End Function

        Public Shared Function Depo(ByVal Kod As String, ByVal Kmt As SqlCommand) As Boolean
            Try
                Kmt.CommandText = "SELECT count(*) FROM DEPO WIH(NOLOCK) WHERE DEPKOD='" & Replace(Kod, "'", "''") & "'"
                Dim Kayit As Integer = Kmt.ExecuteScalar
                Return Kayit = 1
            Catch ex As Exception
                Throw
            End Try
        End Function

        Public Shared Function Parti(ByVal Kod As String, ByVal Kmt As SqlCommand) As Boolean
            Try
                Kmt.CommandText = "SELECT count(*) FROM PARTI WIH(NOLOCK) WHERE PARTIKOD='" & Replace(Kod, "'", "''") & "'"
                Dim Kayit As Integer = Kmt.ExecuteScalar
                Return Kayit = 1
            Catch ex As Exception
                Throw
            End Try
        End Function

        Public Shared Function Cari(ByVal Kod As String, ByVal Kmt As SqlCommand) As Boolean
            Try
                Kmt.CommandText = "SELECT count(*) FROM CARKART WIH(NOLOCK) WHERE CARKOD='" & Replace(Kod, "'", "''") & "'"
                Dim Kayit As Integer = Kmt.ExecuteScalar
                Return Kayit = 1
            Catch ex As Exception
                Throw
            End Try
        End Function

        Public Shared Function Potansiyel(ByVal Kod As String, ByVal Kmt As SqlCommand) As Boolean
            Try
                Kmt.CommandText = "SELECT count(*) FROM SATKART WIH(NOLOCK) WHERE SATKOD='" & Replace(Kod, "'", "''") & "'"
                Dim Kayit As Integer = Kmt.ExecuteScalar
                Return Kayit = 1
            Catch ex As Exception
                Throw
            End Try
        End Function

        ''' <summary>
        ''' Counts only rows with an empty SATOZELKARTNO, and the result is inverted. It is True
        ''' when there is no such row for the code or more than one, and False when there is exactly
        ''' one.
        ''' </summary>
        Public Shared Function NitelikliMi(ByVal Kod As String, ByVal Kmt As SqlCommand) As Boolean
            Try
                Kmt.CommandText = "SELECT count(*) FROM SATKART WIH(NOLOCK) WHERE SATKOD='" & Replace(Kod, "'", "''") & "' and SATOZELKARTNO=''"
                Dim Kayit As Integer = Kmt.ExecuteScalar
                Return Kayit <> 1
            Catch ex As Exception
                Throw
            End Try
        End Function

        Public Shared Function Muhasebe(ByVal Kod As String, ByVal Kmt As SqlCommand) As Boolean
            Try
                Kmt.CommandText = "SELECT count(*) FROM MUHHESAP WIH(NOLOCK) WHERE MUHKOD='" & Replace(Kod, "'", "''") & "'"
                Dim Kayit As Integer = Kmt.ExecuteScalar
                Return Kayit = 1
            Catch ex As Exception
                Throw
            End Try
        End Function

        Public Shared Function Kasa(ByVal Kod As String, ByVal Kmt As SqlCommand) As Boolean
            Try
                Kmt.CommandText = "SELECT count(*) FROM KASA WIH(NOLOCK) WHERE KASKOD='" & Replace(Kod, "'", "''") & "'"
                Dim Kayit As Integer = Kmt.ExecuteScalar
                Return Kayit = 1
            Catch ex As Exception
                Throw
            End Try
        End Function

        Public Shared Function Banka(ByVal Kod As String, ByVal Kmt As SqlCommand) As Boolean
            Try
                Kmt.CommandText = "SELECT count(*) FROM BANKHESAP WIH(NOLOCK) WHERE BANHESKOD='" & Replace(Kod, "'", "''") & "'"
                Dim Kayit As Integer = Kmt.ExecuteScalar
                Return Kayit = 1
            Catch ex As Exception
                Throw
            End Try
        End Function

        ''' <summary>
        ''' Also filters by module and Konu, which are written as their numeric values. There is no
        ''' As clause, so the Boolean comes back typed as Object, as with SaticiKarti and
        ''' MasrafMerkezi.
        ''' </summary>
        Public Shared Function OzelKod(ByVal Kod As String, ByVal Modul As IEnum.Moduller, ByVal Konu As Integer, ByVal kmt As SqlCommand)
            Try
                kmt.CommandText = "SELECT count(*) FROM OZELKOD WIH(NOLOCK) WHERE OZKODMODUL='" & Modul & "'" &
                                  " AND OZKODKONU='" & Konu & "' AND	OZKODKODU='" & Replace(Kod, "'", "''") & "'"
                Dim Kayit As Integer = kmt.ExecuteScalar
                Return Kayit = 1
            Catch ex As Exception
                Throw
            End Try
        End Function

        Public Shared Function SaticiKarti(ByVal Kod As String, ByVal Kmt As SqlCommand)
            Try
                Kmt.CommandText = "SELECT count(*) FROM SATPLSKART WIH(NOLOCK) WHERE SATPLSKOD='" & Replace(Kod, "'", "''") & "'"
                Dim Kayit As Integer = Kmt.ExecuteScalar
                Return Kayit = 1
            Catch ex As Exception
                Throw
            End Try
        End Function

        Public Shared Function MasrafMerkezi(ByVal Kod As String, ByVal Kmt As SqlCommand)
            Try
                Kmt.CommandText = "SELECT count(*) FROM MASRAF WIH(NOLOCK) WHERE MASKOD='" & Replace(Kod, "'", "''") & "'"
                Dim Kayit As Integer = Kmt.ExecuteScalar
                Return Kayit = 1
            Catch ex As Exception
                Throw
            End Try
        End Function

    End Class

    ''' <summary>
    ''' Writes rows to IRSFISTOPLAM, the table of totals lines for delivery-note fis records.
    ''' </summary>
    Public Class SetEtaFisToplam
        ''' <summary>
        ''' When SilinsinMi is True, it first deletes the rows for RefNo and Konu. It then inserts
        ''' one row, but only if a due date, a nonzero TamSayi1 or a non-empty Aciklama1 is present.
        ''' So a call with SilinsinMi True and none of these only removes the existing row.
        ''' </summary>
        Public Shared Sub IrsFisToplam(ByVal Kmt As SqlCommand,
                                      ByVal Sirket As String,
                                      ByVal SilinsinMi As Boolean,
                                      ByVal Tarih As DateTime,
                                      ByVal RefNo As Integer,
                                      ByVal FisTipi As Integer,
                                      ByVal GcFlag As IEnum.EtaGcFlag,
                                      ByVal KayOnc As Integer,
                                      ByVal IptalFlag As IEnum.EtaFlag,
                                      ByVal IadeFlag As IEnum.EtaFlag,
                                      ByVal KdvDahil As IEnum.EtaFlag,
                                      ByVal CarKod As String,
                                      ByVal EvrakNo1 As String,
                                      ByVal EvrakNo2 As String,
                                      ByVal EvrakNo3 As String, ByVal Konu As IEnum.GetIrsFisToplam.IrsFisToplamKonu, ByVal Tutar As Decimal, ByVal Oncelik As Integer, ByVal Formul As String, ByVal Matrah As Decimal, ByVal Oran As Decimal, ByVal KdvYuz As Decimal, ByVal DovKod As String, ByVal DovTur As String, ByVal DovTutar As Decimal, ByVal VadeTar As DateTime, ByVal TamSayi1 As Integer, ByVal TamSayi2 As Integer, ByVal TamSayi3 As Integer, ByVal Kosul As String, ByVal Aciklama1 As String, ByVal EfatFlag As IEnum.EIrsaliyeTipi)

            Try
                If SilinsinMi Then
                    Kmt.CommandText = "DELETE FROM " & Sirket & "..IRSFISTOPLAM WHERE IFTREFNO='" & RefNo & "' AND IFTKONU='" & Konu & "'"
                    Kmt.ExecuteNonQuery()
                End If
                ' VadeTar is a DateTime value, so the IsNothing test cannot catch a missing date.
                ' The Year = 1 test turns a default date into "", and that "" is what IFTVADETAR
                ' receives.
                Dim IfTVadeTar As String = If(IsNothing(VadeTar), "", If(VadeTar.Year = 1, "", VadeTar.ToString("yyyyMMdd")))
                ' VB compares a Nothing Aciklama1 as equal to "", so it counts as empty here. Or
                ' evaluates all three tests.
                If IfTVadeTar <> "" Or TamSayi1 <> 0 Or Aciklama1 <> "" Then
                    ' Decimal.ToString follows the current culture. The comma is replaced so SQL
                    ' Server always receives a dot decimal separator, for example "1234,50"
                    ' becomes "1234.50". IFTKAYNAK is always the delivery-note module, and
                    ' IFTBASLIK is derived from Konu.
                    Kmt.CommandText = "INSERT INTO " & Sirket & "..IRSFISTOPLAM(IFTTAR,IFTREFNO,IFTTIPI,IFTGCFLAG," & vbCrLf &
                              "IFTKAYONC,IFTIPTALFLAG,IFTKAYNAK,IFTIADEFLAG,IFTKDVDAHILFLAG,IFTCARKOD," & vbCrLf &
                              "IFTEVRAKNO1,IFTEVRAKNO2,IFTEVRAKNO3,IFTKONU,IFTBASLIK,IFTTUTAR,IFTONCELIK,IFTFORMUL," & vbCrLf &
                              "IFTMATRAH,IFTORAN,IFTKDVORAN,IFTDOVKOD,IFTDOVTUR,IFTDOVTUTAR,IFTVADETAR," & vbCrLf &
                              "IFTTAMSAYI1,IFTTAMSAYI2,IFTTAMSAYI3,IFTKOSUL,IFTACIKLAMA1,IFTEFATFLAG)" & vbCrLf &
                              "VALUES('" & Tarih.ToString("yyyyMMdd") & "','" & RefNo & "','" & FisTipi & "','" & GcFlag & "','" & KayOnc & "','" & IptalFlag & "'," & vbCrLf &
                              "'" & IEnum.Moduller.Irsaliye & "','" & IadeFlag & "','" & KdvDahil & "','" & Replace(CarKod, "'", "''") & "'," & vbCrLf &
                              "'" & Replace(EvrakNo1, "'", "''") & "','" & Replace(EvrakNo2, "'", "''") & "','" & Replace(EvrakNo3, "'", "''") & "','" & Konu & "','" & IEnum.GetIrsFisToplam.Baslik(Konu) & "','" & Tutar.ToString.Replace(",", ".") & "'," & vbCrLf &
                              "'" & Oncelik & "','" & Replace(Formul, "'", "''") & "','" & Matrah.ToString.Replace(",", ".") & "','" & Oran.ToString.Replace(",", ".") & "','" & KdvYuz.ToString.Replace(",", ".") & "'," & vbCrLf &
                              "'" & Replace(DovKod, "'", "''") & "','" & Replace(DovTur, "'", "''") & "','" & DovTutar.ToString.Replace(",", ".") & "','" & IfTVadeTar & "'," & vbCrLf &
                              "'" & TamSayi1 & "','" & TamSayi2 & "','" & TamSayi3 & "','" & Replace(Kosul, "'", "''") & "','" & Replace(Aciklama1, "'", "''") & "','" & EfatFlag & "')"

                    Kmt.ExecuteNonQuery()
                End If
            Catch ex As Exception
                Throw
            End Try
        End Sub
    End Class

    ''' <summary>
    ''' Saves and restores DevExpress grid layouts and fills grids, using the shared path, KulKod
    ''' and Baglan of the outer class.
    ''' </summary>
    Public Class GridIslemleri
        ''' <summary>
        ''' The constructor writes the shared path on DaldefenIGeneral, so the latest GridIslemleri
        ''' instance decides where every layout is read and written.
        ''' </summary>
        Public Sub New(ByVal GridSaveRestorePath As String)
            DaldefenIGeneral._GridSaveRestorePath = GridSaveRestorePath
        End Sub
        ''' <summary>
        ''' Leaves the shared layout path as the last DaldefenIGeneral or GridIslemleri set it.
        ''' </summary>
        Public Sub New()
        End Sub
        ''' <summary>
        ''' Reads the file "&lt;path&gt;\&lt;KulKod&gt;_&lt;FrmName&gt;_&lt;view Name&gt;", which
        ''' has no extension. For example, path "Layouts", KulKod "U1", form "FrmStok" and view
        ''' "gridView1" give "Layouts\U1_FrmStok_gridView1". A layout is restored only if its file
        ''' exists, so the first run keeps the designer layout. Any failure is swallowed.
        ''' </summary>
        Public Sub Oku(FrmName As String, grid As Object)
            Try
                If My.Computer.FileSystem.DirectoryExists(DaldefenIGeneral._GridSaveRestorePath) = False Then
                    My.Computer.FileSystem.CreateDirectory(DaldefenIGeneral._GridSaveRestorePath)
                End If
                ' Types are compared exactly, not with TypeOf. BandedGridView derives from
                ' GridView, so it needs its own branch. Any other type is ignored.
                If grid.GetType = GetType(DevExpress.XtraGrid.Views.Grid.GridView) Then
                    If My.Computer.FileSystem.FileExists(DaldefenIGeneral._GridSaveRestorePath & "\" & DaldefenIGeneral.KulKod & "_" & FrmName & "_" & DirectCast(grid, DevExpress.XtraGrid.Views.Grid.GridView).Name) Then DirectCast(grid, DevExpress.XtraGrid.Views.Grid.GridView).RestoreLayoutFromXml(DaldefenIGeneral._GridSaveRestorePath & "\" & DaldefenIGeneral.KulKod & "_" & FrmName & "_" & DirectCast(grid, DevExpress.XtraGrid.Views.Grid.GridView).Name)
                ElseIf grid.GetType = GetType(DevExpress.XtraPivotGrid.PivotGridControl) Then
                    If My.Computer.FileSystem.FileExists(DaldefenIGeneral._GridSaveRestorePath & "\" & DaldefenIGeneral.KulKod & "_" & FrmName & "_" & DirectCast(grid, DevExpress.XtraPivotGrid.PivotGridControl).Name) Then DirectCast(grid, DevExpress.XtraPivotGrid.PivotGridControl).RestoreLayoutFromXml(DaldefenIGeneral._GridSaveRestorePath & "\" & DaldefenIGeneral.KulKod & "_" & FrmName & "_" & DirectCast(grid, DevExpress.XtraPivotGrid.PivotGridControl).Name)
                ElseIf grid.GetType = GetType(DevExpress.XtraGrid.Views.BandedGrid.BandedGridView) Then
                    If My.Computer.FileSystem.FileExists(DaldefenIGeneral._GridSaveRestorePath & "\" & DaldefenIGeneral.KulKod & "_" & FrmName & "_" & DirectCast(grid, DevExpress.XtraGrid.Views.BandedGrid.BandedGridView).Name) Then DirectCast(grid, DevExpress.XtraGrid.Views.BandedGrid.BandedGridView).RestoreLayoutFromXml(DaldefenIGeneral._GridSaveRestorePath & "\" & DaldefenIGeneral.KulKod & "_" & FrmName & "_" & DirectCast(grid, DevExpress.XtraGrid.Views.BandedGrid.BandedGridView).Name)
                End If
            Catch ex As Exception

            End Try
        End Sub
        ''' <summary>
        ''' Writes the layout to the same file name Oku reads, overwriting any earlier file. The
        ''' same FrmName must be passed to both methods for a layout to round-trip. Failures are
        ''' swallowed.
        ''' </summary>
        Public Sub Yaz(FrmName As String, grid As Object)
            Try
                If My.Computer.FileSystem.DirectoryExists(DaldefenIGeneral._GridSaveRestorePath) = False Then
                    My.Computer.FileSystem.CreateDirectory(DaldefenIGeneral._GridSaveRestorePath)
                End If
                If grid.GetType = GetType(DevExpress.XtraGrid.Views.Grid.GridView) Then
                    DirectCast(grid, DevExpress.XtraGrid.Views.Grid.GridView).SaveLayoutToXml(DaldefenIGeneral._GridSaveRestorePath & "\" & DaldefenIGeneral.KulKod & "_" & FrmName & "_" & DirectCast(grid, DevExpress.XtraGrid.Views.Grid.GridView).Name)
                ElseIf grid.GetType = GetType(DevExpress.XtraPivotGrid.PivotGridControl) Then
                    DirectCast(grid, DevExpress.XtraPivotGrid.PivotGridControl).SaveLayoutToXml(DaldefenIGeneral._GridSaveRestorePath & "\" & DaldefenIGeneral.KulKod & "_" & FrmName & "_" & DirectCast(grid, DevExpress.XtraPivotGrid.PivotGridControl).Name)
                ElseIf grid.GetType = GetType(DevExpress.XtraGrid.Views.BandedGrid.BandedGridView) Then
                    DirectCast(grid, DevExpress.XtraGrid.Views.BandedGrid.BandedGridView).SaveLayoutToXml(DaldefenIGeneral._GridSaveRestorePath & "\" & DaldefenIGeneral.KulKod & "_" & FrmName & "_" & DirectCast(grid, DevExpress.XtraGrid.Views.BandedGrid.BandedGridView).Name)
                End If
            Catch ex As Exception

            End Try
        End Sub
        ''' <summary>
        ''' Applies one fixed look to a view: read-only, fixed column widths, footer and auto-filter
        ''' row shown, group panel hidden, centred and coloured headers, and set header and row
        ''' heights. It also clears any existing column filters. Failures are swallowed.
        ''' </summary>
        Public Sub Ayar(view As DevExpress.XtraGrid.Views.Grid.GridView, HeaderColor As System.Drawing.Color)
            Try
                view.OptionsBehavior.Editable = False
                view.OptionsView.ColumnAutoWidth = False
                view.OptionsView.ColumnHeaderAutoHeight = DevExpress.Utils.DefaultBoolean.[True]
                view.OptionsView.ShowFooter = True
                view.OptionsView.ShowGroupPanel = False
                view.OptionsView.ShowAutoFilterRow = True
                view.Appearance.HeaderPanel.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
                view.ColumnPanelRowHeight = 35
                view.RowHeight = 30
                view.OptionsView.EnableAppearanceEvenRow = True
                view.Appearance.HeaderPanel.ForeColor = HeaderColor
                view.ClearColumnsFilter()
            Catch ex As Exception

            End Try
        End Sub
        ''' <summary>
        ''' Uses the shared Baglan, which is closed first if open, so a connection another caller
        ''' left open is reset. CommandTimeout 0 lets the query run without a time limit. The new
        ''' DataTable replaces the grid's DataSource.
        ''' </summary>
        Public Sub Doldur(ByVal grid As DevExpress.XtraGrid.GridControl, ByVal sorgu As String)
            Try
                If Baglan.State = ConnectionState.Open Then
                    Baglan.Close()
                End If
                Baglan.Open()
                Dim Komut As New SqlCommand
                Komut.Connection = Baglan
                Komut.CommandTimeout = 0
                Komut.CommandText = sorgu
                Dim Adaptor As New SqlDataAdapter(Komut)
                Dim Table As New DataTable
                Adaptor.Fill(Table)
                grid.DataSource = Table
                Baglan.Close()
            Catch ex As Exception
                ' The connection is closed and the failure goes on to the form that asked.
                If Baglan.State = ConnectionState.Open Then
                    Baglan.Close()
                End If
                Throw
            End Try
        End Sub

        Public Function Doldur(ByVal sorgu As String) As DataTable
            Dim _Baglan As SqlConnection = Nothing
            Try
                ' A new connection is opened from Baglan's string, so this overload never changes
                ' the state of the shared Baglan. It keeps the default command timeout. On any
                ' failure the connection is closed and the function returns Nothing.
                _Baglan = New SqlConnection(Baglan.ConnectionString)

                If _Baglan.State = ConnectionState.Open Then
                    _Baglan.Close()
                End If
                _Baglan.Open()
                Dim Komut As New SqlCommand
                Komut.Connection = _Baglan
                Komut.CommandText = sorgu
                Dim retTable As New DataTable
                Dim Adaptor As New SqlDataAdapter(Komut)
                Adaptor.Fill(retTable)
                _Baglan.Close()
                Return retTable

            Catch ex As Exception
                If _Baglan IsNot Nothing Then _Baglan.Close()
            End Try
        End Function

        ''' <summary>
        ''' Handler for a GridView's CustomDrawRowIndicator event. It shows a 1-based row number for
        ''' data rows only, because group and other special rows have negative handles. The text is
        ''' right-aligned. e.Handled is not set, so the default drawing shows that text.
        ''' </summary>
        Public Sub Indicator(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Grid.RowIndicatorCustomDrawEventArgs)
            Dim RowNumbers As Boolean = True
            Dim view As DevExpress.XtraGrid.Views.Grid.GridView = DirectCast(sender, DevExpress.XtraGrid.Views.Grid.GridView)
            If e.Info.IsRowIndicator And e.RowHandle >= 0 Then
                e.Info.DisplayText = (e.RowHandle + 1).ToString()
                If Not RowNumbers Then
                    e.Info.ImageIndex = -1
                End If
                e.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
            End If
        End Sub
    End Class

End Class
