' Copies vouchers from one company database into another by building INSERT … SELECT statements
' that read source tables through "KaynakSirket..table" and write target tables through
' "HedefSirket..table". Rakam and Tarih turn numbers and dates into text SQL Server accepts.
' Inside Eta, Fatura and Irsaliye copy stock lines and headers, and Fatura also writes
' current-account records, all through Eta's Shared properties, so each constructor call
' overwrites the values every nested class reads. Kasa and Banka keep their own command, target
' number and type, read the account from the source voucher, then write a CARFIS header before its
' CARHAR lines. Every statement runs on a SqlCommand the caller supplies, so its connection and
' any transaction on it belong to the caller.
Imports System.Data.SqlClient
Imports LanmeTo.IEnum
''' <summary>
''' The two helpers at the top keep no state; all database work lives in the nested Eta classes.
''' </summary>
Public Class DaldefenICevir
    ''' <summary>
    ''' Turns a number typed with a decimal comma into text SQL Server reads as a numeric literal,
    ''' so "12,50" becomes "12.50". Only commas change; dots, spaces inside the text and other
    ''' characters pass through as they are.
    ''' </summary>
    Public Function Rakam(ByVal Deger As String) As String
        Try
            ' VB's = treats Nothing as equal to "", so both Nothing and an empty string end up as
            ' "0" once the return line's Trim removes the trailing space.
            If Deger = "" Then Deger = "0 "
            Return Replace(Deger, ",", ".").Trim
        Catch ex As Exception
            Throw
        End Try
    End Function
    ''' <summary>
    ''' Renders a date as compact text, "yyyyMMdd" or, with uzuntarih, "yyyyMMdd HH:mm:ss" in
    ''' 24-hour time. Empty input means the current local time. Other input goes through CDate,
    ''' which parses by the current culture, so the same text can give a different day and month
    ''' under another culture, and unparseable text throws InvalidCastException to the caller.
    ''' </summary>
    Public Function Tarih(ByVal Deger As String, ByVal uzuntarih As Boolean) As String
        Try
            ' The long form keeps hours, minutes and seconds; the short form simply leaves the
            ' time part out.
            If uzuntarih = True Then
                If Deger = "" Then
                    Return Now.ToString("yyyyMMdd HH:mm:ss")
                Else
                    ' CDate accepts text with or without a time part; a missing time formats as
                    ' 00:00:00 here.
                    Return CDate(Deger).ToString("yyyyMMdd HH:mm:ss")
                End If
            Else
                If Deger = "" Then
                    Return Now.ToString("yyyyMMdd")
                Else
                    Return CDate(Deger).ToString("yyyyMMdd")
                End If
            End If
        Catch ex As Exception
            Throw
        End Try
    End Function
    ''' <summary>
    ''' Returns the time elapsed from IlkTarih to SonTarih, which is negative when SonTarih is
    ''' earlier: a 10:00 start and a 09:30 end on the same day give -00:30:00.
    ''' </summary>
    Public Function Tarih(ByVal IlkTarih As Date, ByVal SonTarih As Date) As TimeSpan
        Try
            Return SonTarih - IlkTarih
        Catch ex As Exception
        End Try
    End Function
    ''' <summary>
    ''' Its Shared properties hold one set of values for the whole process, not one per object.
    ''' Fatura and Irsaliye constructors write all of them, Kasa, Banka and Siparis write the
    ''' company names and source number, and the methods read them when they build each statement.
    ''' Creating another of these objects before the first one has made its calls changes what the
    ''' first one's next statement uses.
    ''' </summary>
    Public Class Eta
        ''' <summary>
        ''' Command every Fatura and Irsaliye statement runs on; its connection must already be
        ''' open. Kasa, Banka and Siparis use their own Komut field and never set this property.
        ''' </summary>
        Public Shared Property Kmt As SqlCommand
        ''' <summary>
        ''' Database name of the source company, placed before ".." in every FROM clause: a value of
        ''' "SRC" makes the header queries read SRC..FATFIS.
        ''' </summary>
        Public Shared Property KaynakSirket As String
        ''' <summary>
        ''' Reference number of the source voucher; each source query filters on it.
        ''' </summary>
        Public Shared Property KaynakRefNo As Integer
        ''' <summary>
        ''' Database name that every INSERT writes into.
        ''' </summary>
        Public Shared Property HedefSirket As String
        ''' <summary>
        ''' Number the copied rows carry in the target; Fatura and Irsaliye write it exactly as
        ''' given and never look one up.
        ''' </summary>
        Public Shared Property HedefRefNo As Integer
        ''' <summary>
        ''' Voucher type written into the TIPI column of the target rows.
        ''' </summary>
        Public Shared Property HedefFisTipi As Integer
        ''' <summary>
        ''' Module value the stock methods write into the KAYNAK columns; Fatura takes it from its
        ''' caller and Irsaliye sets it itself.
        ''' </summary>
        Public Shared Property Kaynak As Moduller
        ''' <summary>
        ''' Copies one invoice from the source FATFIS and FATHAR tables into the target as stock
        ''' lines, a stock header, and current-account header and lines. Each method is independent
        ''' and the caller chooses which to run and in what order. No method checks whether target
        ''' rows already exist, so calling one twice inserts its rows twice.
        ''' </summary>
        Public Class Fatura
            ''' <summary>
            ''' Stores each argument in Eta's Shared properties; the object itself holds nothing,
            ''' and the values stay in place for later objects until another constructor overwrites
            ''' them.
            ''' </summary>
            Public Sub New(_Kmt As SqlCommand, _KaynakSirket As String, _KaynakRefNo As Integer, _HedefSirket As String, _HedefRefNo As Integer _
                           , _HedefFisTipi As Integer, _Kaynak As IEnum.Moduller)
                Kmt = _Kmt
                KaynakSirket = _KaynakSirket
                KaynakRefNo = _KaynakRefNo
                HedefSirket = _HedefSirket
                HedefRefNo = _HedefRefNo
                HedefFisTipi = _HedefFisTipi
                Kaynak = _Kaynak
            End Sub
            ''' <summary>
            ''' Inserts one STKHAR row for each FATHAR line of the voucher whose FATHARKODTIP is 1,
            ''' in FATHARSIRANO order. Values are matched to columns by position, so adding or
            ''' moving a column means changing both lists at the same place. Target number and type
            ''' go in as literals, STKHARDEPO, STKHAROZELFIS and STKHARREFNO2 as 0, FATHARDEPOKOD
            ''' fills STKHARANADEPO and STKHARKARDEPO gets an empty string. If no line matches,
            ''' nothing is inserted and no error is raised.
            ''' </summary>
            Public Sub StokHareket()
                Try
                    ' Kaynak is placed between single quotes, so the KAYNAK column receives it as
                    ' a quoted literal that the server converts to the column's type.
                    Kmt.CommandText = "INSERT INTO " & HedefSirket & "..STKHAR(STKHARTAR,STKHARREFNO,STKHARTIPI,STKHARGCFLAG,STKHARKAYONC,STKHARDEPO,STKHAROZELFIS," & vbCrLf &
                                      "STKHARIADE,STKHARKAYNAK,STKHARCARKOD,STKHARREFNO2,STKHARANADEPO,STKHARKARDEPO," & vbCrLf &
                                      "STKHARSTKKOD,STKHARSTKCINS,STKHARSTKBRM,STKHARBARKOD,STKHAROZDESKOD,STKHARBENZERKOD," & vbCrLf &
                                      "STKHARMIKTAR,STKHARMIKTAR2,STKHARMIKTAR3,STKHARMIKTAR4,STKHARMIKTAR5,STKHARFIYAT,STKHARTUTAR," & vbCrLf &
                                      "STKHARDOVKOD,STKHARDOVTUR,STKHARDOVTUTAR,STKHAROZKOD,STKHARACIKLAMA,STKHARKDVYUZ," & vbCrLf &
                                      "STKHARISKYUZ1,STKHARISKYUZ2,STKHARISKYUZ3,STKHARISKYUZ4,STKHARISKYUZ5," & vbCrLf &
                                      "STKHARISKYTUT1,STKHARISKYTUT2,STKHARISKYTUT3,STKHARISKYTUT4,STKHARISKYTUT5," & vbCrLf &
                                      "STKHARISKGTUT1,STKHARISKGTUT2,STKHARISKGTUT3,STKHARISKGTUT4,STKHARISKGTUT5," & vbCrLf &
                                      "STKHARDIGERIND,STKHARTOPLAMIND,STKHARKDVMATRAH,STKHARKDVTUTAR,STKHARTOPLAMTUT,STKHARVADETAR," & vbCrLf &
                                      "STKHARACIKLAMA1,STKHARACIKLAMA2,STKHARACIKLAMA3,STKHARPARTINO,STKHARMASMER,STKHARSERINO1,STKHARSERINO2," & vbCrLf &
                                      "STKHARRB1,STKHARRB2,STKHARRB3,STKHARRB4,STKHARRB5,STKHARFIYTIP,STKHARSIRANO,STKHARTOPLAMMAS," & vbCrLf &
                                      "STKHARNETTUTAR,STKHARNETFIYAT,STKHARMALIYET,STKHAROTVMATRAH,STKHAROTVORAN,STKHAROTVFIYAT," & vbCrLf &
                                      "STKHARTOPOTV,STKHAROTVTUTAR,STKHARDOVFIYAT,STKHAREBTEN,STKHAREBTBOY,STKHAREBTYUK,STKHAREBTHCM," & vbCrLf &
                                      "STKHAREBTAGR,STKHAREKCHAR1,STKHAREKCHAR2,STKHAREKINT1,STKHAREKINT2,STKHAREKDATE1,STKHAREKDATE2," & vbCrLf &
                                      "STKHAREKTUT1,STKHAREKTUT2,STKHAREKMIK1,STKHAREKMIK2,STKHAREKDOVTUT1,STKHAREKDOVTUT2,STKHAREKORAN1,STKHAREKORAN2,STKHARDOVKUR,STKHARDISTIP,STKHARDISKOD)" & vbCrLf & vbCrLf &
                                      "SELECT FATHARTAR," & HedefRefNo & " FATHARREFNO," & HedefFisTipi & " FATHARTIPI,FATHARGCFLAG,FATHARKAYONC,0 FATHARDEPO,0 FATHAROZELFIS,FATHARIADE,'" & Kaynak & "' FATHARKAYNAK,FATHARCARKOD,0 FATHARREFNO2,FATHARDEPOKOD,''FATHARKARDEPO," & vbCrLf &
                                      "FATHARSTKKOD,FATHARSTKCINS,FATHARSTKBRM,FATHARBARKOD,FATHAROZDESKOD,FATHARBENZERKOD,FATHARMIKTAR,FATHARMIKTAR2,FATHARMIKTAR3,FATHARMIKTAR4,FATHARMIKTAR5," & vbCrLf &
                                      "FATHARFIYAT,FATHARTUTAR,FATHARDOVKOD,FATHARDOVTUR,FATHARDOVTUTAR,FATHAROZKOD,FATHARACIKLAMA,FATHARKDVYUZ,FATHARISKYUZ1,FATHARISKYUZ2,FATHARISKYUZ3," & vbCrLf &
                                      "FATHARISKYUZ4,FATHARISKYUZ5,FATHARISKYTUT1,FATHARISKYTUT2,FATHARISKYTUT3,FATHARISKYTUT4,FATHARISKYTUT5," & vbCrLf &
                                      "FATHARISKGTUT1,FATHARISKGTUT2,FATHARISKGTUT3,FATHARISKGTUT4,FATHARISKGTUT5,FATHARDIGERIND,FATHARTOPLAMIND,FATHARKDVMATRAH," & vbCrLf &
                                      "FATHARKDVTUTAR,FATHARTOPLAMTUT,FATHARVADETAR,FATHARACIKLAMA1,FATHARACIKLAMA2,FATHARACIKLAMA3,FATHARPARTINO,FATHARMASMER," & vbCrLf &
                                      "FATHARSERINO1,FATHARSERINO2,FATHARRB1,FATHARRB2,FATHARRB3,FATHARRB4,FATHARRB5,FATHARFIYTIP,FATHARSIRANO,FATHARTOPLAMMAS," & vbCrLf &
                                      "FATHARNETTUTAR,FATHARNETFIYAT,FATHARMALIYET,FATHAROTVMATRAH,FATHAROTVORAN,FATHAROTVFIYAT,FATHARTOPOTV,FATHAROTVTUTAR," & vbCrLf &
                                      "FATHARDOVFIYAT,FATHAREBTEN,FATHAREBTBOY,FATHAREBTYUK,FATHAREBTHCM,FATHAREBTAGR,FATHAREKCHAR1,FATHAREKCHAR2,FATHAREKINT1,FATHAREKINT2," & vbCrLf &
                                      "FATHAREKDATE1,FATHAREKDATE2,FATHAREKTUT1,FATHAREKTUT2,FATHAREKMIK1,FATHAREKMIK2,FATHAREKDOVTUT1,FATHAREKDOVTUT2," & vbCrLf &
                                      "FATHAREKORAN1,FATHAREKORAN2,FATHARDOVKUR,FATHARDISTIP,FATHARDISKOD FROM " & KaynakSirket & "..FATHAR WHERE FATHARKODTIP=1 AND FATHARREFNO='" & KaynakRefNo & "' " & vbCrLf &
                                      "ORDER BY FATHARSIRANO"
                    ' Runs under whatever transaction Kmt carries; a failure is rethrown as it is,
                    ' and rows written by earlier calls are not undone here.
                    Kmt.ExecuteNonQuery()
                Catch ex As Exception
                    Throw
                End Try
            End Sub
            ''' <summary>
            ''' Inserts the stock header from the FATFIS row of the source voucher. Totals are
            ''' renamed on the way: FATFISBRUTTOPLAM fills STKFISTOPBTUT, FATFISGENINDTOP fills
            ''' STKFISTOPISK, FATFISKDVMATRAHI fills STKFISTOPNTUT, FATFISKDVTUTARI fills
            ''' STKFISTOPKDV, FATFISMALTOP fills STKFISTOPKTUT and FATFISGENDOVTOP fills
            ''' STKFISDOVTOP. The depot and return values come from FATFISDEPOFLAG and
            ''' FATFISIADEFLAG.
            ''' </summary>
            Public Sub StokFis()
                Try
                    ' HedefRefNo is quoted here but not in StokHareket; with a numeric target
                    ' column the server converts the quoted digits either way.
                    Kmt.CommandText = "INSERT INTO " & HedefSirket & "..STKFIS(STKFISTAR,STKFISREFNO,STKFISTIPI,STKFISGCFLAG,STKFISKAYONC,STKFISDEPO,STKFISOZELFIS,STKFISIADE,STKFISKAYNAK,STKFISCARKOD,STKFISREFNO2,STKFISANADEPO," & vbCrLf &
                                      "STKFISKARDEPO,STKFISOZKOD1,STKFISOZKOD2,STKFISOZKOD3,STKFISACIKLAMA1,STKFISACIKLAMA2,STKFISACIKLAMA3,STKFISEVRAKNO1,STKFISEVRAKNO2,STKFISEVRAKNO3,STKFISDOVTAR," & vbCrLf &
                                      "STKFISPARTIKOD,STKFISMASMER,STKFISTOPBTUT,STKFISTOPISK,STKFISTOPNTUT,STKFISTOPKDV,STKFISTOPKTUT,STKFISSEVNO,STKFISISYKOD,STKFISOTVFLAG,STKFISTOPOTV,STKFISTOPOTUT," & vbCrLf &
                                      "STKFISDOVKOD,STKFISDOVTUR,STKFISDOVKUR,STKFISDOVTOP,STKFISTRNTAR,STKFISTRNREFNO,STKFISTRNTIPI,STKFISDISTIP,STKFISDISKOD,STKFISMUHREFNO)" & vbCrLf & " " & vbCrLf &
                                      " SELECT FATFISTAR,'" & HedefRefNo & "' FATFISREFNO," & HedefFisTipi & " FATFISTIPI,FATFISGCFLAG,FATFISKAYONC,FATFISDEPOFLAG,FATFISOZELFIS,FATFISIADEFLAG,'" & Kaynak & "' FATFISKAYNAK,FATFISCARKOD,0 FATFISREFNO2,FATFISANADEPO," & vbCrLf &
                                      " '' FATFISKARDEPO,FATFISOZKOD1,FATFISOZKOD2,FATFISOZKOD3,FATFISACIKLAMA1,FATFISACIKLAMA2,FATFISACIKLAMA3,FATFISEVRAKNO1,FATFISEVRAKNO2,FATFISEVRAKNO3,FATFISDOVTAR,FATFISPARTIKOD,FATFISMASMER," & vbCrLf &
                                      "FATFISBRUTTOPLAM FATFISTOPBTUT,FATFISGENINDTOP FATFISTOPISK,FATFISKDVMATRAHI FATFISTOPNTUT,FATFISKDVTUTARI FATFISTOPKDV,FATFISMALTOP FATFISTOPKTUT,FATFISSEVNO,FATFISISYKOD,FATFISOTVFLAG,FATFISTOPOTV,FATFISTOPOTUT,FATFISDOVKOD,FATFISDOVTUR,FATFISDOVKUR,FATFISGENDOVTOP," & vbCrLf &
                                      "FATFISTRNTAR,FATFISTRNREFNO,FATFISTRNTIPI,FATFISDISTIP,FATFISDISKOD,FATFISMUHREFNO FROM " & KaynakSirket & "..FATFIS WHERE FATFISREFNO='" & KaynakRefNo & "'"
                    Kmt.ExecuteNonQuery()
                Catch ex As Exception
                    Throw
                End Try
            End Sub
            ''' <summary>
            ''' Writes the invoice's current-account lines: one CARHAR row for the invoice total in
            ''' every case, then at most one payment row each for the FATFISTOPLAM entries with
            ''' FFTKONU 2001 and 2002. OdemeSiraNo numbers them: the invoice row is 1, the first
            ''' payment found is 2 and the next is 3, so when only 2002 exists its row is numbered
            ''' 2. Each reader is closed before the next command runs on Kmt, because a connection
            ''' cannot run a command while a reader is open on it unless multiple active result sets
            ''' are enabled.
            ''' </summary>
            Public Sub CariHareket()
                ' Declared outside the Try so the Catch can reach a reader that a failure left
                ' open.
                Dim Reader As SqlDataReader = Nothing
                Try
                    ' Invoice row: sequence 1, ISTIPNO 1 and ISTIPKOD 'FATURA'. The direction flag
                    ' is flipped (FATFISGCFLAG 1 gives 2, any other value gives 1), CARHARTUTAR
                    ' and CARHARODENEN both take FATFISGENTOPLAM and CARHARKALAN is 0.
                    ' CARHAREVRAKNO and CARHARACIKLAMA both get FATFISEVRAKNO1, and CARHARKAYNAK
                    ' copies the source FATFISKAYNAK, not the Kaynak property.
                    Kmt.CommandText = "INSERT INTO " & HedefSirket & "..CARHAR(CARHARTAR,CARHARREFNO,CARHARTIPI,CARHARKAYONC,CARHAROZELFIS,CARHARKAYNAK,CARHARKARREFNO,CARHARMUHREFNO,CARHARCARKOD,CARHARCARUNVAN," & vbCrLf &
                                      "CARHARCARKARSIKOD,CARHARCARKARSIUNVAN,CARHARSIRANO,CARHARISTIPNO,CARHARISTIPKOD,CARHAREVRAKNO,CARHARACIKLAMA,CARHARGCFLAG,CARHARTUTAR," & vbCrLf &
                                      "CARHARDOVKOD,CARHARDOVTUR,CARHARDOVTUTAR,CARHARVADETAR,CARHARVALORTAR,CARHAROZKOD,CARHARCSKENDI,CARHARODENDI,CARHARACIKLAMA1,CARHARACIKLAMA2,CARHARACIKLAMA3," & vbCrLf &
                                      "CARHARMUHKOD,CARHARMASMER,CARHARIADEFLAG,CARHARKDVVADESI,CARHARKDVTUTAR,CARHARTOPREFNO," & vbCrLf &
                                      "CARHARDOVKUR,CARHARODENEN,CARHARKALAN,CARHARODEREFNO,CARHARODESIRANO,CARHARDISTIP,CARHARDISKOD)" & vbCrLf & vbCrLf &
                                      "SELECT FATFISTAR,'" & HedefRefNo & "' FATFISREFNO,'" & HedefFisTipi & "' FATFISTIPI,FATFISKAYONC,FATFISOZELFIS,FATFISKAYNAK,0 FATFISKARREFNO,0 FATFISMUHREFNO,FATFISCARKOD,FATFISCARUNVAN," & vbCrLf &
                                      "'' FATFISCARKARSIKOD,'' FATFISCARKARSIUNVAN,1 FATFISSIRANO,1 FATFISISTIPNO,'FATURA' FATFISISTIPKOD,FATFISEVRAKNO1,FATFISEVRAKNO1,CASE WHEN FATFISGCFLAG=1 THEN 2 ELSE 1 END FATFISGCFLAG," & vbCrLf &
                                      "FATFISGENTOPLAM FATFISTUTAR," & vbCrLf &
                                      "FATFISDOVKOD,FATFISDOVTUR,FATFISGENDOVTOP FATFISDOVTUTAR,FATFISVADETAR,'' FATFISVALORTAR,'' FATFISOZKOD,0 FATFISCSKENDI,0 FATFISODENDI,FATFISACIKLAMA1,FATFISACIKLAMA2,FATFISACIKLAMA3," & vbCrLf &
                                      "''FATFISMUHKOD,FATFISMASMER,FATFISIADEFLAG,FATFISKDVVADETAR,FATFISKDVTUTARI,0 FATFISTOPREFNO," & vbCrLf &
                                      "FATFISDOVKUR,FATFISGENTOPLAM FATFISODENEN,0 FATFISKALAN,0 FATFISODEREFNO,0 FATFISODESIRANO,FATFISDISTIP,FATFISDISKOD " & vbCrLf &
                                      "FROM " & KaynakSirket & "..FATFIS WHERE FATFISREFNO='" & KaynakRefNo & "'"
                    Kmt.ExecuteNonQuery()

                    ' Starts at 1 for the invoice row; each payment branch adds 1 before building
                    ' its INSERT.
                    Dim OdemeSiraNo As Integer = 1
                    ' TOP 1 carries over a single 2001 entry per invoice; any further 2001 rows in
                    ' FATFISTOPLAM produce no CARHAR row.
                    Kmt.CommandText = "select TOP 1 FFTTUTAR,FFTTAMSAYI2 from " & KaynakSirket & "..FATFISTOPLAM WHERE FFTREFNO='" & KaynakRefNo & "' and FFTKONU=2001"
                    Reader = Kmt.ExecuteReader
                    If Reader.Read Then
                        ' FFTTAMSAYI2 gives the payment type: 6 is written as 8 and other values
                        ' pass through, so 2 stays 2 and 6 becomes 8. A null or non-numeric value
                        ' makes CInt throw, and the Catch then closes the reader.
                        Dim OdemeTuru As Integer = If(CInt(Reader.Item("FFTTAMSAYI2").ToString) = 6, 8, CInt(Reader.Item("FFTTAMSAYI2").ToString))
                        ' Parsed from its string form by the current culture and later written as
                        ' text with commas turned into dots: 150,75 under a comma-decimal culture
                        ' is written as '150.75'.
                        Dim Tutar As Decimal = Reader.Item("FFTTUTAR").ToString
                        ' Closed before the INSERT because the INSERT runs on the same connection.
                        Reader.Close()

                        OdemeSiraNo += 1
                        ' Payment row: the same SELECT over FATFIS as the invoice row, but
                        ' CARHARTUTAR and CARHARODENEN take the payment amount, ISTIPNO takes the
                        ' payment type, and ISTIPKOD is 'NAKİT' for type 2 and 'KREDİ KARTI'
                        ' otherwise. The direction flag is the opposite of the invoice row's
                        ' (FATFISGCFLAG 1 gives 1, other values give 2), while CARHARDOVTUTAR
                        ' still takes the whole FATFISGENDOVTOP.
                        Kmt.CommandText = "INSERT INTO " & HedefSirket & "..CARHAR(CARHARTAR,CARHARREFNO,CARHARTIPI,CARHARKAYONC,CARHAROZELFIS,CARHARKAYNAK,CARHARKARREFNO,CARHARMUHREFNO,CARHARCARKOD,CARHARCARUNVAN," & vbCrLf &
                                          "CARHARCARKARSIKOD,CARHARCARKARSIUNVAN,CARHARSIRANO,CARHARISTIPNO,CARHARISTIPKOD,CARHAREVRAKNO,CARHARACIKLAMA,CARHARGCFLAG,CARHARTUTAR," & vbCrLf &
                                          "CARHARDOVKOD,CARHARDOVTUR,CARHARDOVTUTAR,CARHARVADETAR,CARHARVALORTAR,CARHAROZKOD,CARHARCSKENDI,CARHARODENDI,CARHARACIKLAMA1,CARHARACIKLAMA2,CARHARACIKLAMA3," & vbCrLf &
                                          "CARHARMUHKOD,CARHARMASMER,CARHARIADEFLAG,CARHARKDVVADESI,CARHARKDVTUTAR,CARHARTOPREFNO," & vbCrLf &
                                          "CARHARDOVKUR,CARHARODENEN,CARHARKALAN,CARHARODEREFNO,CARHARODESIRANO,CARHARDISTIP,CARHARDISKOD)" & vbCrLf & vbCrLf &
                                          "SELECT FATFISTAR,'" & HedefRefNo & "' FATFISREFNO,'" & HedefFisTipi & "' FATFISTIPI,FATFISKAYONC,FATFISOZELFIS,FATFISKAYNAK,0 FATFISKARREFNO,0 FATFISMUHREFNO,FATFISCARKOD,FATFISCARUNVAN," & vbCrLf &
                                          "'' FATFISCARKARSIKOD,'' FATFISCARKARSIUNVAN,'" & OdemeSiraNo & "' FATFISSIRANO,'" & OdemeTuru & "' FATFISISTIPNO,'" & If(OdemeTuru = 2, "NAKİT", "KREDİ KARTI") & "' FATFISISTIPKOD,FATFISEVRAKNO1,FATFISEVRAKNO1,CASE WHEN FATFISGCFLAG=1 THEN 1 ELSE 2 END FATFISGCFLAG," & vbCrLf &
                                          "'" & Tutar.ToString.Replace(",", ".") & "' FATFISTUTAR," & vbCrLf &
                                          "FATFISDOVKOD,FATFISDOVTUR,FATFISGENDOVTOP FATFISDOVTUTAR,FATFISVADETAR,'' FATFISVALORTAR,'' FATFISOZKOD,0 FATFISCSKENDI,0 FATFISODENDI,FATFISACIKLAMA1,FATFISACIKLAMA2,FATFISACIKLAMA3," & vbCrLf &
                                          "''FATFISMUHKOD,FATFISMASMER,FATFISIADEFLAG,FATFISKDVVADETAR,FATFISKDVTUTARI,0 FATFISTOPREFNO," & vbCrLf &
                                          "FATFISDOVKUR,'" & Tutar.ToString.Replace(",", ".") & "' FATFISODENEN,0 FATFISKALAN,0 FATFISODEREFNO,0 FATFISODESIRANO,FATFISDISTIP,FATFISDISKOD " & vbCrLf &
                                          "FROM " & KaynakSirket & "..FATFIS WHERE FATFISREFNO='" & KaynakRefNo & "'"
                        ' Reached only when a 2001 entry was read.
                        Kmt.ExecuteNonQuery()
                    Else
                        ' No 2001 entry: the reader is closed so the 2002 query can run, and
                        ' OdemeSiraNo keeps its value.
                        Reader.Close()
                    End If

                    ' Second payment slot, read the same way as the first.
                    Kmt.CommandText = "select TOP 1 FFTTUTAR,FFTTAMSAYI2 from " & KaynakSirket & "..FATFISTOPLAM WHERE FFTREFNO='" & KaynakRefNo & "' and FFTKONU=2002"
                    Reader = Kmt.ExecuteReader
                    If Reader.Read Then
                        ' Unlike the 2001 branch, type 6 is not mapped here; the string is
                        ' converted to Integer implicitly and a null value throws.
                        Dim OdemeTuru As Integer = Reader.Item("FFTTAMSAYI2").ToString
                        Dim Tutar As Decimal = Reader.Item("FFTTUTAR").ToString
                        Reader.Close()

                        OdemeSiraNo += 1
                        ' Same shape as the 2001 payment row, except that the label for every type
                        ' other than 2 is 'KREDİ'.
                        Kmt.CommandText = "INSERT INTO " & HedefSirket & "..CARHAR(CARHARTAR,CARHARREFNO,CARHARTIPI,CARHARKAYONC,CARHAROZELFIS,CARHARKAYNAK,CARHARKARREFNO,CARHARMUHREFNO,CARHARCARKOD,CARHARCARUNVAN," & vbCrLf &
                                          "CARHARCARKARSIKOD,CARHARCARKARSIUNVAN,CARHARSIRANO,CARHARISTIPNO,CARHARISTIPKOD,CARHAREVRAKNO,CARHARACIKLAMA,CARHARGCFLAG,CARHARTUTAR," & vbCrLf &
                                          "CARHARDOVKOD,CARHARDOVTUR,CARHARDOVTUTAR,CARHARVADETAR,CARHARVALORTAR,CARHAROZKOD,CARHARCSKENDI,CARHARODENDI,CARHARACIKLAMA1,CARHARACIKLAMA2,CARHARACIKLAMA3," & vbCrLf &
                                          "CARHARMUHKOD,CARHARMASMER,CARHARIADEFLAG,CARHARKDVVADESI,CARHARKDVTUTAR,CARHARTOPREFNO," & vbCrLf &
                                          "CARHARDOVKUR,CARHARODENEN,CARHARKALAN,CARHARODEREFNO,CARHARODESIRANO,CARHARDISTIP,CARHARDISKOD)" & vbCrLf & vbCrLf &
                                          "SELECT FATFISTAR,'" & HedefRefNo & "' FATFISREFNO,'" & HedefFisTipi & "' FATFISTIPI,FATFISKAYONC,FATFISOZELFIS,FATFISKAYNAK,0 FATFISKARREFNO,0 FATFISMUHREFNO,FATFISCARKOD,FATFISCARUNVAN," & vbCrLf &
                                          "'' FATFISCARKARSIKOD,'' FATFISCARKARSIUNVAN,'" & OdemeSiraNo & "' FATFISSIRANO,'" & OdemeTuru & "' FATFISISTIPNO,'" & If(OdemeTuru = 2, "NAKİT", "KREDİ") & "' FATFISISTIPKOD,FATFISEVRAKNO1,FATFISEVRAKNO1,CASE WHEN FATFISGCFLAG=1 THEN 1 ELSE 2 END FATFISGCFLAG," & vbCrLf &
                                          "'" & Tutar.ToString.Replace(",", ".") & "' FATFISTUTAR," & vbCrLf &
                                          "FATFISDOVKOD,FATFISDOVTUR,FATFISGENDOVTOP FATFISDOVTUTAR,FATFISVADETAR,'' FATFISVALORTAR,'' FATFISOZKOD,0 FATFISCSKENDI,0 FATFISODENDI,FATFISACIKLAMA1,FATFISACIKLAMA2,FATFISACIKLAMA3," & vbCrLf &
                                          "''FATFISMUHKOD,FATFISMASMER,FATFISIADEFLAG,FATFISKDVVADETAR,FATFISKDVTUTARI,0 FATFISTOPREFNO," & vbCrLf &
                                          "FATFISDOVKUR,'" & Tutar.ToString.Replace(",", ".") & "' FATFISODENEN,0 FATFISKALAN,0 FATFISODEREFNO,0 FATFISODESIRANO,FATFISDISTIP,FATFISDISKOD " & vbCrLf &
                                          "FROM " & KaynakSirket & "..FATFIS WHERE FATFISREFNO='" & KaynakRefNo & "'"
                        ' Gets the next sequence number after the 2001 row, or 2 when no 2001 row
                        ' exists.
                        Kmt.ExecuteNonQuery()
                    Else
                        ' Closing here leaves Kmt free for whatever statement the caller runs
                        ' next.
                        Reader.Close()
                    End If
                Catch ex As Exception
                    ' A payment row that fails to convert leaves its reader open; it is closed so
                    ' the connection stays usable. The failing SQL text is appended to the message
                    ' so the statement can be inspected. The new exception carries only that text.
                    If Reader IsNot Nothing Then Reader.Close()
                    Throw New Exception(ex.Message & vbCrLf & Kmt.CommandText)
                End Try
            End Sub
            ''' <summary>
            ''' Inserts the CARFIS header for the invoice. The total is placed by direction:
            ''' FATFISGCFLAG 2 puts FATFISGENTOPLAM in CARFISBORCTOP, 1 puts it in CARFISALACAKTOP,
            ''' and any other value leaves both at 0; the currency totals follow the same rule with
            ''' FATFISGENDOVTOP. For example, flag 1 with a total of 1000 gives BORCTOP 0 and
            ''' ALACAKTOP 1000.
            ''' </summary>
            Public Sub CariFis()
                Try
                    ' The three numbers go into INT variables, so the quoted text is converted
                    ' once and the SELECT filters on a typed value; WITH(NOLOCK) reads FATFIS
                    ' without waiting on locks other sessions hold.
                    Kmt.CommandText = "declare @CARFISTIP INT,@CARREFNO INT,@FATREFNO INT" & vbCrLf &
                                      "set @CARFISTIP='" & HedefFisTipi & "'" & vbCrLf &
                                      "set @CARREFNO='" & HedefRefNo & "'" & vbCrLf &
                                      "set @FATREFNO='" & KaynakRefNo & "'" & vbCrLf &
                                      "INSERT INTO " & HedefSirket & "..CARFIS(CARFISTAR,CARFISREFNO,CARFISTIPI,CARFISKAYONC,CARFISOZELFIS,CARFISKAYNAK,CARFISKARREFNO,CARFISMUHREFNO," & vbCrLf &
                                      "CARFISCARKOD,CARFISCARUNVAN,CARFISCARKARSIKOD,CARFISCARKARSIUNVAN,CARFISOZKOD1,CARFISOZKOD2,CARFISOZKOD3," & vbCrLf &
                                      "CARFISACIKLAMA1,CARFISACIKLAMA2,CARFISACIKLAMA3,CARFISEVRAKNO1,CARFISEVRAKNO2,CARFISEVRAKNO3,CARFISDOVTAR," & vbCrLf &
                                      "CARFISBORCTOP,CARFISALACAKTOP,CARFISDOVBORCTOP,CARFISDOVALACAKTOP,CARFISHAZKOD,CARFISHAZTAR,CARFISHAZNOT,CARFISKONTKOD," & vbCrLf &
                                      "CARFISKONTTAR,CARFISKONTNOT,CARFISONAYKOD,CARFISONAYTAR,CARFISONAYNOT,CARFISMASMER,CARFISTOPREFNO,CARFISSEVNO,CARFISISYKOD," & vbCrLf &
                                      "CARFISDOVKOD,CARFISDOVTUR,CARFISDOVKUR,CARFISKARTDOVTOP,CARFISTRNTAR,CARFISTRNREFNO,CARFISTRNTIPI)" & vbCrLf & vbCrLf &
                                      "SELECT FATFISTAR,@CARREFNO FATFISREFNO,@CARFISTIP FATFISTIPI,FATFISKAYONC,FATFISOZELFIS,FATFISKAYNAK,0 FATFISKARREFNO,FATFISMUHREFNO," & vbCrLf &
                                      "FATFISCARKOD,FATFISCARUNVAN,'' FATFISCARKARSIKOD,'' FATFISCARKARSIUNVAN,FATFISOZKOD1,FATFISOZKOD2,FATFISOZKOD3," & vbCrLf &
                                      "FATFISACIKLAMA1,FATFISACIKLAMA2,FATFISACIKLAMA3,FATFISEVRAKNO1,FATFISEVRAKNO2,FATFISEVRAKNO3,FATFISDOVTAR," & vbCrLf &
                                      "CASE WHEN FATFISGCFLAG=2 THEN FATFISGENTOPLAM ELSE 0 END FATFISBORCTOP,CASE WHEN FATFISGCFLAG=1 THEN FATFISGENTOPLAM ELSE 0 END FATFISALACAKTOP," & vbCrLf &
                                      "CASE WHEN FATFISGCFLAG=2 THEN FATFISGENDOVTOP ELSE 0 END  FATFISDOVBORCTOP,CASE WHEN FATFISGCFLAG=1 THEN FATFISGENDOVTOP ELSE 0 END FATFISDOVALACAKTOP,FATFISHAZKOD,FATFISHAZTAR,FATFISHAZNOT,FATFISKONTKOD," & vbCrLf &
                                      "FATFISKONTTAR,FATFISKONTNOT,FATFISONAYKOD,FATFISONAYTAR,FATFISONAYNOT,FATFISMASMER,0 FATFISTOPREFNO,FATFISSEVNO,FATFISISYKOD," & vbCrLf &
                                      "FATFISDOVKOD,FATFISDOVTUR,FATFISDOVKUR,0 FATFISKARTDOVTOP,FATFISTRNTAR,FATFISTRNREFNO,FATFISTRNTIPI FROM " & KaynakSirket & "..FATFIS WITH(NOLOCK)" & vbCrLf &
                                      "WHERE FATFISREFNO=@FATREFNO"
                    ' One statement batch: the variable declarations and the INSERT run together
                    ' in a single call.
                    Kmt.ExecuteNonQuery()
                Catch ex As Exception
                    Throw
                End Try
            End Sub
        End Class
        ''' <summary>
        ''' Irsaliye sets the Shared Kaynak to Moduller.Irsaliye, so its rows record the delivery-note
        ''' module whatever a Fatura built earlier stored.
        ''' </summary>
        Public Class Irsaliye
            ''' <summary>
            ''' Stores the arguments in Eta's Shared properties as Fatura's constructor does, except
            ''' that the module is not taken from the caller.
            ''' </summary>
            Public Sub New(_Kmt As SqlCommand, _KaynakSirket As String, _KaynakRefNo As Integer, _HedefSirket As String, _HedefRefNo As Integer _
        , _HedefFisTipi As Integer)
                Kmt = _Kmt
                KaynakSirket = _KaynakSirket
                KaynakRefNo = _KaynakRefNo
                HedefSirket = _HedefSirket
                HedefRefNo = _HedefRefNo
                HedefFisTipi = _HedefFisTipi
                Kaynak = Moduller.Irsaliye
            End Sub
            ''' <summary>
            ''' Inserts one STKHAR row for each IRSHAR line with IRSHARKODTIP 1, in IRSHARSIRANO
            ''' order. The column list is ordered differently from Fatura's and the SELECT follows
            ''' this order, with each pair matched by position. IRSHARDEPOKOD fills STKHARANADEPO,
            ''' and STKHARDEPO, STKHAROZELFIS, STKHARREFNO2 and STKHARKARDEPO are left out of the
            ''' list, so they get whatever the table gives omitted columns.
            ''' </summary>
            Public Sub StokHareket()
                Try
                    Kmt.CommandText = "INSERT INTO " & HedefSirket & "..STKHAR(STKHARTAR,STKHARREFNO,STKHARTIPI,STKHARGCFLAG,STKHARKAYONC," & vbCrLf &
                                      "STKHARKAYNAK,STKHARIADE,STKHARCARKOD,STKHARSIRANO,STKHARSTKKOD,STKHARSTKCINS," & vbCrLf &
                                      "STKHARSTKBRM,STKHARANADEPO,STKHARBARKOD,STKHAROZDESKOD,STKHARBENZERKOD,STKHARMIKTAR,STKHARMIKTAR2,STKHARMIKTAR3,STKHARMIKTAR4,STKHARMIKTAR5," & vbCrLf &
                                      "STKHARFIYTIP,STKHARFIYAT,STKHARTUTAR,STKHARDOVKOD,STKHARDOVTUR,STKHARDOVTUTAR,STKHAROZKOD,STKHARACIKLAMA,STKHARKDVYUZ," & vbCrLf &
                                      "STKHARISKYUZ1,STKHARISKYUZ2,STKHARISKYUZ3,STKHARISKYUZ4,STKHARISKYUZ5,STKHARISKYTUT1,STKHARISKYTUT2,STKHARISKYTUT3,STKHARISKYTUT4,STKHARISKYTUT5," & vbCrLf &
                                      "STKHARISKGTUT1,STKHARISKGTUT2,STKHARISKGTUT3,STKHARISKGTUT4,STKHARISKGTUT5,STKHARDIGERIND,STKHARTOPLAMIND,STKHARKDVMATRAH,STKHARKDVTUTAR,STKHARTOPLAMTUT," & vbCrLf &
                                      "STKHARVADETAR,STKHARACIKLAMA1,STKHARACIKLAMA2,STKHARACIKLAMA3,STKHARPARTINO,STKHARMASMER,STKHARSERINO1,STKHARSERINO2,STKHARRB1,STKHARRB2,STKHARRB3,STKHARRB4," & vbCrLf &
                                      "STKHARRB5,STKHARTOPLAMMAS,STKHARNETTUTAR,STKHARNETFIYAT,STKHARMALIYET,STKHAROTVMATRAH,STKHAROTVORAN,STKHAROTVFIYAT,STKHARTOPOTV," & vbCrLf &
                                      "STKHAROTVTUTAR,STKHARDOVFIYAT,STKHAREBTEN,STKHAREBTBOY,STKHAREBTYUK,STKHAREBTHCM,STKHAREBTAGR,STKHAREKCHAR1,STKHAREKCHAR2," & vbCrLf &
                                      "STKHAREKINT1,STKHAREKINT2,STKHAREKDATE1,STKHAREKDATE2,STKHAREKTUT1,STKHAREKTUT2,STKHAREKMIK1,STKHAREKMIK2,STKHAREKDOVTUT1,STKHAREKDOVTUT2,STKHAREKORAN1,STKHAREKORAN2," & vbCrLf &
                                      "STKHARDOVKUR,STKHARDISTIP,STKHARDISKOD)" & vbCrLf &
                                      vbTab & vbCrLf &
                                      "SELECT IRSHARTAR," & HedefRefNo & " IRSHARREFNO," & HedefFisTipi & " IRSHARTIPI,IRSHARGCFLAG,IRSHARKAYONC," & vbCrLf &
                                      "'" & Kaynak & "' IRSHARKAYNAK,IRSHARIADE,IRSHARCARKOD,IRSHARSIRANO,IRSHARSTKKOD,IRSHARSTKCINS," & vbCrLf &
                                      "IRSHARSTKBRM,IRSHARDEPOKOD,IRSHARBARKOD,IRSHAROZDESKOD,IRSHARBENZERKOD,IRSHARMIKTAR,IRSHARMIKTAR2,IRSHARMIKTAR3,IRSHARMIKTAR4,IRSHARMIKTAR5," & vbCrLf &
                                      "IRSHARFIYTIP,IRSHARFIYAT,IRSHARTUTAR,IRSHARDOVKOD,IRSHARDOVTUR,IRSHARDOVTUTAR,IRSHAROZKOD,IRSHARACIKLAMA,IRSHARKDVYUZ," & vbCrLf &
                                      "IRSHARISKYUZ1,IRSHARISKYUZ2,IRSHARISKYUZ3,IRSHARISKYUZ4,IRSHARISKYUZ5,IRSHARISKYTUT1,IRSHARISKYTUT2,IRSHARISKYTUT3,IRSHARISKYTUT4,IRSHARISKYTUT5," & vbCrLf &
                                      "IRSHARISKGTUT1,IRSHARISKGTUT2,IRSHARISKGTUT3,IRSHARISKGTUT4,IRSHARISKGTUT5,IRSHARDIGERIND,IRSHARTOPLAMIND,IRSHARKDVMATRAH,IRSHARKDVTUTAR,IRSHARTOPLAMTUT," & vbCrLf &
                                      "IRSHARVADETAR,IRSHARACIKLAMA1,IRSHARACIKLAMA2,IRSHARACIKLAMA3,IRSHARPARTINO,IRSHARMASMER,IRSHARSERINO1,IRSHARSERINO2,IRSHARRB1,IRSHARRB2,IRSHARRB3,IRSHARRB4," & vbCrLf &
                                      "IRSHARRB5,IRSHARTOPLAMMAS,IRSHARNETTUTAR,IRSHARNETFIYAT,IRSHARMALIYET,IRSHAROTVMATRAH,IRSHAROTVORAN,IRSHAROTVFIYAT,IRSHARTOPOTV," & vbCrLf &
                                      "IRSHAROTVTUTAR,IRSHARDOVFIYAT,IRSHAREBTEN,IRSHAREBTBOY,IRSHAREBTYUK,IRSHAREBTHCM,IRSHAREBTAGR,IRSHAREKCHAR1,IRSHAREKCHAR2," & vbCrLf &
                                      "IRSHAREKINT1,IRSHAREKINT2,IRSHAREKDATE1,IRSHAREKDATE2,IRSHAREKTUT1,IRSHAREKTUT2,IRSHAREKMIK1,IRSHAREKMIK2,IRSHAREKDOVTUT1,IRSHAREKDOVTUT2,IRSHAREKORAN1,IRSHAREKORAN2," & vbCrLf &
                                      "IRSHARDOVKUR,IRSHARDISTIP,IRSHARDISKOD FROM " & KaynakSirket & "..IRSHAR WHERE IRSHARREFNO=" & KaynakRefNo & " AND IRSHARKODTIP=1 ORDER BY IRSHARSIRANO"
                    ' A failure is rethrown as it is; whether rows from earlier calls stay depends
                    ' on the transaction, if any, that Kmt carries.
                    Kmt.ExecuteNonQuery()
                Catch ex As Exception
                    Throw
                End Try
            End Sub
            ''' <summary>
            ''' Inserts the stock header from IRSFIS with the same total renames as Fatura.StokFis,
            ''' including IRSFISGENDOVTOP into STKFISDOVTOP, while STKFISMUHREFNO is set to 0 rather
            ''' than copied.
            ''' </summary>
            Public Sub StokFis()
                Try
                    Kmt.CommandText = "INSERT INTO " & HedefSirket & "..STKFIS(STKFISTAR,STKFISREFNO,STKFISTIPI,STKFISGCFLAG,STKFISKAYONC,STKFISDEPO,STKFISOZELFIS," & vbCrLf &
                                      "STKFISIADE,STKFISKAYNAK,STKFISCARKOD,STKFISREFNO2,STKFISANADEPO,STKFISKARDEPO,STKFISOZKOD1,STKFISOZKOD2,STKFISOZKOD3," & vbCrLf &
                                      "STKFISACIKLAMA1,STKFISACIKLAMA2,STKFISACIKLAMA3,STKFISEVRAKNO1,STKFISEVRAKNO2,STKFISEVRAKNO3,STKFISDOVTAR,STKFISPARTIKOD," & vbCrLf &
                                      "STKFISMASMER,STKFISTOPBTUT,STKFISTOPISK,STKFISTOPNTUT,STKFISTOPKDV,STKFISTOPKTUT,STKFISSEVNO,STKFISISYKOD,STKFISOTVFLAG," & vbCrLf &
                                      "STKFISTOPOTV,STKFISTOPOTUT,STKFISDOVKOD,STKFISDOVTUR,STKFISDOVKUR,STKFISDOVTOP,STKFISTRNTAR,STKFISTRNREFNO,STKFISTRNTIPI,STKFISDISTIP,STKFISDISKOD,STKFISMUHREFNO)" & vbCrLf &
                                      "" & vbCrLf &
                                      "SELECT IRSFISTAR," & HedefRefNo & " IRSFISREFNO," & HedefFisTipi & " IRSFISTIPI,IRSFISGCFLAG,IRSFISKAYONC,IRSFISDEPOFLAG,IRSFISOZELFIS,IRSFISIADEFLAG,'" & Kaynak & "' IRSFISKAYNAK," & vbCrLf &
                                      "IRSFISCARKOD,0 IRSFISREFNO2,IRSFISANADEPO,'' IRSFISKARDEPO,IRSFISOZKOD1,IRSFISOZKOD2,IRSFISOZKOD3," & vbCrLf &
                                      "IRSFISACIKLAMA1,IRSFISACIKLAMA2,IRSFISACIKLAMA3,IRSFISEVRAKNO1,IRSFISEVRAKNO2,IRSFISEVRAKNO3,IRSFISDOVTAR," & vbCrLf &
                                      "IRSFISPARTIKOD,IRSFISMASMER,IRSFISBRUTTOPLAM IRSFISTOPBTUT,IRSFISGENINDTOP IRSFISTOPISK,IRSFISKDVMATRAHI IRSFISTOPNTUT,IRSFISKDVTUTARI IRSFISTOPKDV,IRSFISMALTOP IRSFISTOPKTUT,IRSFISSEVNO," & vbCrLf &
                                      "IRSFISISYKOD,IRSFISOTVFLAG,IRSFISTOPOTV,IRSFISTOPOTUT,IRSFISDOVKOD,IRSFISDOVTUR,IRSFISDOVKUR,IRSFISGENDOVTOP,IRSFISTRNTAR," & vbCrLf &
                                      "IRSFISTRNREFNO,IRSFISTRNTIPI,IRSFISDISTIP,IRSFISDISKOD,0 MUHREF FROM " & KaynakSirket & "..IRSFIS WHERE IRSFISREFNO='" & KaynakRefNo & "'"
                    Kmt.ExecuteNonQuery()
                Catch ex As Exception
                    Throw
                End Try
            End Sub
        End Class
        ''' <summary>
        ''' Posts a cash voucher from KASAFIS and KASAHAR to the target's current-account tables.
        ''' Its own HedefFisTipi and HedefRefNo fields hide Eta's Shared ones inside this class, so
        ''' each Kasa keeps its own target number and type, while KaynakSirket, KaynakRefNo and
        ''' HedefSirket are still the Shared values. Cari is the only public entry point.
        ''' </summary>
        Public Class Kasa
            ''' <summary>
            ''' Not passed in; Cari reads it from KASFISTIP and gets 0 when no type row matches.
            ''' </summary>
            Dim HedefFisTipi As Integer = 0
            ''' <summary>
            ''' 0 makes Cari fetch a new number with GetEtaRefNo; any other value is used as given.
            ''' </summary>
            Dim HedefRefNo As Integer = 0
            ''' <summary>
            ''' Command the caller supplies for every statement of this class, including those run
            ''' by GetEtaRefNo and DaldefenIEtaMizan.Cari.
            ''' </summary>
            Dim Komut As SqlCommand
            ''' <summary>
            ''' Account code and name from the KASAHAR row Cari reads first; CariFis writes them on
            ''' the header.
            ''' </summary>
            Dim CarKod As String = ""
            Dim CarUnvan As String = ""
            ''' <summary>
            ''' When True, Cari writes the target number back onto the source voucher after posting.
            ''' </summary>
            Dim KasFisCarRefYaz As Boolean = False
            ''' <summary>
            ''' When True, Cari also passes the account to DaldefenIEtaMizan.Cari once the rows
            ''' exist.
            ''' </summary>
            Dim KartHareket As Boolean = False
            ''' <summary>
            ''' Keeps the numbers and flags in this object's fields and the company names and source
            ''' number in Eta's Shared properties; Eta's Shared Kmt is not touched.
            ''' </summary>
            Public Sub New(_Kmt As SqlCommand, _KaynakSirket As String, _KaynakRefNo As Integer, _HedefSirket As String, _HedefRefNo As Integer, _KasFisCarRefYaz As Boolean, _KartHareket As Boolean)
                Komut = _Kmt
                KaynakSirket = _KaynakSirket
                KaynakRefNo = _KaynakRefNo
                HedefSirket = _HedefSirket
                HedefRefNo = _HedefRefNo
                KasFisCarRefYaz = _KasFisCarRefYaz
                KartHareket = _KartHareket
            End Sub
            ''' <summary>
            ''' Reads the first KASAHAR line for the account and for the current-account type that
            ''' KASFISTIP maps from KASHARTIPI, 0 when no mapping exists. It then fetches a target
            ''' number if none was given, inserts the header before the lines, optionally marks the
            ''' source and passes the account on, and returns KaynakRefNo rather than the target
            ''' number. A voucher with no KASAHAR row throws before anything is written.
            ''' </summary>
            Public Function Cari() As Integer
                Try
                    ' There is no ORDER BY, so with several lines the row the server returns first
                    ' decides CarKod, CarUnvan and the type.
                    Komut.CommandText = "select KASHARCARKOD,KASHARCARUNVAN," & vbCrLf &
                                        "ISNULL((SELECT KASFTCARFTNO FROM " & KaynakSirket & "..KASFISTIP WITH(NOLOCK) WHERE KASFTNO=KASHARTIPI),0) KASFTCARFTNO from " & KaynakSirket & "..KASAHAR WITH(NOLOCK) " & vbCrLf &
                                        "WHERE KASHARREFNO='" & KaynakRefNo & "'"
                    Dim Reader As SqlDataReader = Komut.ExecuteReader()
                    If Reader.Read Then
                        CarKod = Reader.Item("KASHARCARKOD").ToString.Trim
                        CarUnvan = Reader.Item("KASHARCARUNVAN").ToString.Trim
                        ' The text is converted to Integer implicitly; the ISNULL in the query
                        ' means an absent mapping arrives as 0.
                        HedefFisTipi = Reader.Item("KASFTCARFTNO").ToString.Trim
                        ' Closed before GetEtaRefNo and the inserts, which run their own commands
                        ' on the same connection.
                        Reader.Close()
                        If HedefRefNo = 0 Then HedefRefNo = DaldefenIGeneral.GetEtaRefNo(Moduller.Cari, Komut, HedefSirket)

                        ' Header first, then lines; both take the same HedefRefNo and HedefFisTipi
                        ' set above.
                        CariFis()
                        CariHareket()
                        If KasFisCarRefYaz Then
                            ' Writes the target number back onto the source voucher, header and
                            ' lines, in the source company.
                            Komut.CommandText = "UPDATE " & KaynakSirket & "..KASAFIS SET KASFISTOPCARREFNO='" & HedefRefNo & "' WHERE KASFISREFNO='" & KaynakRefNo & "'" & vbCrLf &
                                                "UPDATE " & KaynakSirket & "..KASAHAR SET KASHARTOPCARREFNO='" & HedefRefNo & "' WHERE KASHARREFNO='" & KaynakRefNo & "'"
                            Komut.ExecuteNonQuery()
                        End If
                        ' Runs last, after the CARFIS and CARHAR rows exist in HedefSirket.
                        If KartHareket Then DaldefenIEtaMizan.Cari(CarKod, Komut, HedefSirket)
                        Return KaynakRefNo
                    Else
                        Reader.Close()
                        ' The reader is closed before throwing so the caller can go on using the
                        ' connection.
                        Throw New Exception("Kasa Fişi Bulunamadı ...")
                    End If
                Catch ex As Exception
                    Throw
                End Try
            End Function
            Private Sub CariHareket()
                Try
                    ' Code and name are written into T-SQL string literals with each single quote
                    ' doubled, so a value containing an apostrophe stays one literal; the numbers
                    ' are set as quoted text and converted by the INT declarations.
                    Komut.CommandText = "DECLARE @CARKOD VARCHAR(40),@CARUNVAN VARCHAR(80),@KASREFNO AS INT,@CARREFNO AS INT,@CARFISTIP INT" & vbCrLf &
                                        "set @CARKOD='" & Replace(CarKod, "'", "''") & "'" & vbCrLf &
                                        "set @CARUNVAN='" & Replace(CarUnvan, "'", "''") & "'" & vbCrLf &
                                        "set @KASREFNO='" & KaynakRefNo & "'" & vbCrLf &
                                        "set @CARREFNO='" & HedefRefNo & "'" & vbCrLf &
                                        "SET @CARFISTIP='" & HedefFisTipi & "'" & vbCrLf & vbCrLf &
                                        "INSERT INTO " & HedefSirket & "..CARHAR(CARHARTAR,CARHARREFNO,CARHARTIPI,CARHARKAYONC,CARHAROZELFIS,CARHARKAYNAK,CARHARKARREFNO,CARHARMUHREFNO,CARHARCARKOD,CARHARCARUNVAN," & vbCrLf &
                                        "CARHARCARKARSIKOD,CARHARCARKARSIUNVAN,CARHARSIRANO,CARHARISTIPNO,CARHARISTIPKOD,CARHAREVRAKNO,CARHARACIKLAMA,CARHARGCFLAG,CARHARTUTAR," & vbCrLf &
                                        "CARHARDOVKOD,CARHARDOVTUR,CARHARDOVTUTAR,CARHARVADETAR,CARHARVALORTAR,CARHAROZKOD,CARHARCSKENDI,CARHARODENDI,CARHARACIKLAMA1,CARHARACIKLAMA2,CARHARACIKLAMA3," & vbCrLf &
                                        "CARHARMUHKOD,CARHARMASMER,CARHARIADEFLAG,CARHARKDVVADESI,CARHARKDVTUTAR,CARHARTOPREFNO," & vbCrLf &
                                        "CARHARDOVKUR,CARHARODENEN,CARHARKALAN,CARHARODEREFNO,CARHARODESIRANO,CARHARDISTIP,CARHARDISKOD)" & vbCrLf & vbCrLf &
                                        "SELECT KASHARTAR,@CARREFNO KASHARREFNO,@CARFISTIP  KASHARTIPI,KASHARKAYONC,KASHAROZELFIS,38 KASHARKAYNAK,0 KASHARKARREFNO,0 KASHARMUHREFNO,KASHARCARKOD,KASHARCARUNVAN," & vbCrLf &
                                        "'' KASHARCARKARSIKOD,'' KASHARCARKARSIUNVAN,1 KASHARSIRANO,KASHARISTIPNO,KASHARISTIPKOD,KASHAREVRAKNO,KASHARACIKLAMA,CASE WHEN KASHARGCFLAG=1 THEN 2 ELSE 1 END KASHARGCFLAG,KASHARTUTAR," & vbCrLf &
                                        "KASHARDOVKOD,KASHARDOVTUR,KASHARDOVTUTAR,KASHARVADETAR,'' KASHARVALORTAR,KASHAROZKOD,0 KASHARCSKENDI,1 KASHARODENDI,KASHARACIKLAMA1,KASHARACIKLAMA2,KASHARACIKLAMA3," & vbCrLf &
                                        "KASHARMUHKOD,KASHARMASMER,0 KASHARIADEFLAG,'' KASHARKDVVADESI,0 KASHARKDVTUTAR,@CARREFNO KASHARTOPREFNO," & vbCrLf &
                                        "KASHARDOVKUR,KASHARTUTAR KASHARODENEN,0 KASHARKALAN,0 KASHARODEREFNO,0 KASHARODESIRANO,KASHARDISTIP,KASHARDISKOD FROM " & KaynakSirket & "..KASAHAR WHERE KASHARREFNO=@KASREFNO AND KASHARCARKOD<>''"
                    Komut.ExecuteNonQuery()

                Catch ex As Exception
                    Throw
                End Try
            End Sub
            Private Sub CariFis()
                Try
                    Komut.CommandText = vbCrLf &
                                        "DECLARE @CARKOD VARCHAR(40),@CARUNVAN VARCHAR(80),@KASREFNO AS INT,@CARREFNO AS INT,@CARFISTIP INT" & vbCrLf &
                                        "set @CARKOD='" & Replace(CarKod, "'", "''") & "'" & vbCrLf &
                                        "set @CARUNVAN='" & Replace(CarUnvan, "'", "''") & "'" & vbCrLf &
                                        "set @KASREFNO='" & KaynakRefNo & "'" & vbCrLf &
                                        "set @CARREFNO='" & HedefRefNo & "'" & vbCrLf &
                                        "SET @CARFISTIP='" & HedefFisTipi & "'" & vbCrLf & vbCrLf &
                                        "INSERT INTO " & HedefSirket & "..CARFIS(CARFISTAR,CARFISREFNO,CARFISTIPI,CARFISKAYONC,CARFISOZELFIS,CARFISKAYNAK,CARFISKARREFNO,CARFISMUHREFNO," & vbCrLf &
                                        "CARFISCARKOD,CARFISCARUNVAN,CARFISCARKARSIKOD,CARFISCARKARSIUNVAN,CARFISOZKOD1,CARFISOZKOD2,CARFISOZKOD3," & vbCrLf &
                                        "CARFISACIKLAMA1,CARFISACIKLAMA2,CARFISACIKLAMA3,CARFISEVRAKNO1,CARFISEVRAKNO2,CARFISEVRAKNO3,CARFISDOVTAR," & vbCrLf &
                                        "CARFISBORCTOP,CARFISALACAKTOP,CARFISDOVBORCTOP,CARFISDOVALACAKTOP,CARFISHAZKOD,CARFISHAZTAR,CARFISHAZNOT,CARFISKONTKOD," & vbCrLf &
                                        "CARFISKONTTAR,CARFISKONTNOT,CARFISONAYKOD,CARFISONAYTAR,CARFISONAYNOT,CARFISMASMER,CARFISTOPREFNO,CARFISSEVNO,CARFISISYKOD," & vbCrLf &
                                        "CARFISDOVKOD,CARFISDOVTUR,CARFISDOVKUR,CARFISKARTDOVTOP,CARFISTRNTAR,CARFISTRNREFNO,CARFISTRNTIPI)" & vbCrLf & vbCrLf &
                                        "SELECT KASFISTAR,@CARREFNO KASFISREFNO,@CARFISTIP KASFISTIPI,KASFISKAYONC,KASFISOZELFIS,KASFISKAYNAK,0 KASFISKARREFNO,0 KASFISMUHREFNO," & vbCrLf &
                                        "@CARKOD KASFISCARKOD,@CARUNVAN KASFISCARUNVAN,'' KASFISCARKARSIKOD,'' KASFISCARKARSIUNVAN,KASFISOZKOD1,KASFISOZKOD2,KASFISOZKOD3," & vbCrLf &
                                        "KASFISACIKLAMA1,KASFISACIKLAMA2,KASFISACIKLAMA3,KASFISEVRAKNO1,KASFISEVRAKNO2,KASFISEVRAKNO3,KASFISDOVTAR," & vbCrLf &
                                        "CASE WHEN KASFISGCFLAG=1 THEN KASFISBORCTOP ELSE 0 END KASFISBORCTOP,CASE WHEN KASFISGCFLAG=2 THEN KASFISALACAKTOP ELSE 0 END KASFISALACAKTOP," & vbCrLf &
                                        "CASE WHEN KASFISGCFLAG=1 THEN KASFISDOVBORCTOP ELSE 0 END KASFISDOVBORCTOP,CASE WHEN KASFISGCFLAG=2 THEN  KASFISDOVALACAKTOP ELSE 0 END KASFISDOVALACAKTOP,KASFISHAZKOD,KASFISHAZTAR,KASFISHAZNOT,KASFISKONTKOD," & vbCrLf &
                                        "KASFISKONTTAR,KASFISKONTNOT,KASFISONAYKOD,KASFISONAYTAR,KASFISONAYNOT,KASFISMASMER,@CARREFNO KASFISTOPREFNO,KASFISSEVNO,KASFISISYKOD," & vbCrLf &
                                        "KASFISDOVKOD,KASFISDOVTUR,KASFISDOVKUR,0 KASFISKARTDOVTOP,0 KASFISTRNTAR,0 KASFISTRNREFNO,0 KASFISTRNTIPI FROM " & KaynakSirket & "..KASAFIS WHERE KASFISREFNO=@KASREFNO " & vbCrLf
                    Komut.ExecuteNonQuery()

                Catch ex As Exception
                    Throw
                End Try
            End Sub
        End Class
        ''' <summary>
        ''' Posts a bank voucher from BANKAFIS and BANKAHAR in the same order as Kasa, with its own
        ''' command, target number and type, but it only considers lines whose BANHARKARTIP is 1 and
        ''' writes at most one CARHAR line.
        ''' </summary>
        Public Class Banka
            ''' <summary>
            ''' Read in Cari from BANFISTIP through the line's BANHARTIPI; 0 when no type row
            ''' matches.
            ''' </summary>
            Dim HedefFisTipi As Integer = 0
            ''' <summary>
            ''' 0 makes Cari fetch a new number through GetEtaRefNo; any other value is kept.
            ''' </summary>
            Dim HedefRefNo As Integer = 0
            Dim Komut As SqlCommand
            Dim CarKod As String = ""
            Dim CarUnvan As String = ""
            ''' <summary>
            ''' When True, Cari writes the target number onto the source BANKAFIS and BANKAHAR rows.
            ''' </summary>
            Dim BanFisCarRefYaz As Boolean = False
            ''' <summary>
            ''' When True, Cari passes the account to DaldefenIEtaMizan.Cari after posting.
            ''' </summary>
            Dim KartHareket As Boolean = False
            ''' <summary>
            ''' Stores the numbers and flags in this object and the company names and source number
            ''' in Eta's Shared properties.
            ''' </summary>
            Public Sub New(_Kmt As SqlCommand, _KaynakSirket As String, _KaynakRefNo As Integer, _HedefSirket As String, _HedefRefNo As Integer, _BanFisCarRefYaz As Boolean, _KartHareket As Boolean)
                Komut = _Kmt
                KaynakSirket = _KaynakSirket
                KaynakRefNo = _KaynakRefNo
                HedefSirket = _HedefSirket
                HedefRefNo = _HedefRefNo
                BanFisCarRefYaz = _BanFisCarRefYaz
                KartHareket = _KartHareket
            End Sub
            ''' <summary>
            ''' Same sequence as Kasa.Cari, except that the lookup keeps only lines with
            ''' BANHARKARTIP 1. A voucher without such a line throws with the query text appended to
            ''' the message so the filter can be read, and a success returns KaynakRefNo.
            ''' </summary>
            Public Function Cari() As Integer
                Try
                    Komut.CommandText = "select BANHARKARTIP,BANHARKARKOD,BANHARKARUNVAN," & vbCrLf &
                                        "ISNULL((SELECT BANFTCARFTNO FROM " & KaynakSirket & "..BANFISTIP WITH(NOLOCK) WHERE BANFTNO=BANHARTIPI),0) BANFTCARFTNO from " & KaynakSirket & "..BANKAHAR WITH(NOLOCK) " & vbCrLf &
                                        "WHERE BANHARKARTIP=1 AND BANHARREFNO='" & KaynakRefNo & "'"
                    Dim Reader As SqlDataReader = Komut.ExecuteReader()
                    If Reader.Read Then
                        CarKod = Reader.Item("BANHARKARKOD").ToString.Trim
                        CarUnvan = Reader.Item("BANHARKARUNVAN").ToString.Trim
                        ' Converted from text to Integer implicitly; ISNULL in the query turns a
                        ' missing mapping into 0.
                        HedefFisTipi = Reader.Item("BANFTCARFTNO").ToString.Trim
                        Reader.Close()
                        If HedefRefNo = 0 Then HedefRefNo = DaldefenIGeneral.GetEtaRefNo(Moduller.Cari, Komut, HedefSirket)

                        CariFis()
                        CariHareket()
                        If BanFisCarRefYaz Then
                            ' Both UPDATEs name the source company, where the voucher is.
                            Komut.CommandText = "UPDATE " & KaynakSirket & "..BANKAFIS SET BANFISTOPCARREFNO='" & HedefRefNo & "' WHERE BANFISREFNO='" & KaynakRefNo & "'" & vbCrLf &
                                                "UPDATE " & KaynakSirket & "..BANKAHAR SET BANHARTOPCARREFNO='" & HedefRefNo & "' WHERE BANHARREFNO='" & KaynakRefNo & "'"
                            Komut.ExecuteNonQuery()
                        End If
                        ' Runs only after the CARFIS and CARHAR rows exist in the target.
                        If KartHareket Then DaldefenIEtaMizan.Cari(CarKod, Komut, HedefSirket)
                        Return KaynakRefNo
                    Else
                        ' Closing first keeps the connection usable for the caller after the
                        ' exception.
                        Reader.Close()
                        Throw New Exception("Banka Fişi Bulunamadı ..." & vbCrLf & Komut.CommandText)
                    End If
                Catch ex As Exception
                    Throw
                End Try
            End Function
            Private Sub CariHareket()
                Try
                    Komut.CommandText = "DECLARE @CARKOD VARCHAR(40),@CARUNVAN VARCHAR(80),@BANREFNO AS INT,@CARREFNO AS INT,@CARFISTIP INT" & vbCrLf &
                                        "set @CARKOD='" & Replace(CarKod, "'", "''") & "'" & vbCrLf &
                                        "set @CARUNVAN='" & Replace(CarUnvan, "'", "''") & "'" & vbCrLf &
                                        "set @BANREFNO='" & KaynakRefNo & "'" & vbCrLf &
                                        "set @CARREFNO='" & HedefRefNo & "'" & vbCrLf &
                                        "SET @CARFISTIP='" & HedefFisTipi & "'" & vbCrLf & vbCrLf &
                                        "INSERT INTO  " & HedefSirket & "..CARHAR(CARHARTAR,CARHARREFNO,CARHARTIPI,CARHARKAYONC,CARHAROZELFIS,CARHARKAYNAK,CARHARKARREFNO,CARHARMUHREFNO,CARHARCARKOD,CARHARCARUNVAN," & vbCrLf &
                                        "CARHARCARKARSIKOD,CARHARCARKARSIUNVAN,CARHARSIRANO,CARHARISTIPNO,CARHARISTIPKOD,CARHAREVRAKNO,CARHARACIKLAMA,CARHARGCFLAG,CARHARTUTAR," & vbCrLf &
                                        "CARHARDOVKOD,CARHARDOVTUR,CARHARDOVTUTAR,CARHARVADETAR,CARHARVALORTAR,CARHAROZKOD,CARHARCSKENDI,CARHARODENDI,CARHARACIKLAMA1,CARHARACIKLAMA2,CARHARACIKLAMA3," & vbCrLf &
                                        "CARHARMUHKOD,CARHARMASMER,CARHARIADEFLAG,CARHARKDVVADESI,CARHARKDVTUTAR,CARHARTOPREFNO," & vbCrLf &
                                        "CARHARDOVKUR,CARHARODENEN,CARHARKALAN,CARHARODEREFNO,CARHARODESIRANO,CARHARDISTIP,CARHARDISKOD)" & vbCrLf & vbCrLf &
                                        "SELECT TOP 1 BANHARTAR,@CARREFNO BANHARREFNO,@CARFISTIP BANHARTIPI,BANHARKAYONC,BANHAROZELFIS,39 BANHARKAYNAK,0 BANHARKARREFNO,0 BANHARMUHREFNO,@CARKOD BANHARCARKOD,@CARUNVAN BANHARCARUNVAN," & vbCrLf &
                                        "'' BANHARCARKARSIKOD,'' BANHARCARKARSIUNVAN,1 BANHARSIRANO,BANHARISTIPNO,BANHARISTIPKOD,BANHAREVRAKNO,BANHARACIKLAMA,CASE WHEN BANHARGCFLAG=1 THEN 2 ELSE 1 END BANHARGCFLAG,BANHARTUTAR," & vbCrLf &
                                        "BANHARDOVKOD,BANHARDOVTUR,BANHARDOVTUTAR,BANHARVADETAR,BANHARVALORTAR,BANHAROZKOD,0 BANHARCSKENDI,1 BANHARODENDI,BANHARACIKLAMA1,BANHARACIKLAMA2,BANHARACIKLAMA3," & vbCrLf &
                                        "'' BANHARMUHKOD,BANHARMASMER,0 BANHARIADEFLAG,0 BANHARKDVVADESI,0 BANHARKDVTUTAR,@CARREFNO BANHARTOPREFNO," & vbCrLf &
                                        "BANHARDOVKUR,BANHARTUTAR BANHARODENEN,0 BANHARKALAN,0 BANHARODEREFNO,0 BANHARODESIRANO,BANHARDISTIP,BANHARDISKOD FROM " & KaynakSirket & "..BANKAHAR WITH(NOLOCK) WHERE BANHARREFNO=@BANREFNO AND BANHARKARTIP=1"
                    Komut.ExecuteNonQuery()
                Catch ex As Exception
                    Throw
                End Try
            End Sub
            ''' <summary>
            ''' Inserts the CARFIS header from BANKAFIS with KAYNAK 39. Unlike Kasa.CariFis,
            ''' BANFISGCFLAG 1 sets BORCTOP to 0 and keeps ALACAKTOP, 2 keeps BORCTOP and sets
            ''' ALACAKTOP to 0, and any other value keeps both. For example, flag 1 with BORCTOP 200
            ''' and ALACAKTOP 500 gives 0 and 500; the currency totals follow the same rule.
            ''' </summary>
            Private Sub CariFis()
                Try
                    Komut.CommandText = "DECLARE @CARKOD VARCHAR(40),@CARUNVAN VARCHAR(80),@BANREFNO AS INT,@CARREFNO AS INT,@CARFISTIP INT" & vbCrLf &
                                        "set @CARKOD='" & Replace(CarKod, "'", "''") & "'" & vbCrLf &
                                        "set @CARUNVAN='" & Replace(CarUnvan, "'", "''") & "'" & vbCrLf &
                                        "set @BANREFNO='" & KaynakRefNo & "'" & vbCrLf &
                                        "set @CARREFNO='" & HedefRefNo & "'" & vbCrLf &
                                        "SET @CARFISTIP='" & HedefFisTipi & "'" & vbCrLf & vbCrLf &
                                        "INSERT INTO " & HedefSirket & "..CARFIS(CARFISTAR,CARFISREFNO,CARFISTIPI,CARFISKAYONC,CARFISOZELFIS,CARFISKAYNAK,CARFISKARREFNO,CARFISMUHREFNO," & vbCrLf &
                                        "CARFISCARKOD,CARFISCARUNVAN,CARFISCARKARSIKOD,CARFISCARKARSIUNVAN,CARFISOZKOD1,CARFISOZKOD2,CARFISOZKOD3," & vbCrLf &
                                        "CARFISACIKLAMA1,CARFISACIKLAMA2,CARFISACIKLAMA3,CARFISEVRAKNO1,CARFISEVRAKNO2,CARFISEVRAKNO3,CARFISDOVTAR," & vbCrLf &
                                        "CARFISBORCTOP,CARFISALACAKTOP,CARFISDOVBORCTOP,CARFISDOVALACAKTOP,CARFISHAZKOD,CARFISHAZTAR,CARFISHAZNOT,CARFISKONTKOD," & vbCrLf &
                                        "CARFISKONTTAR,CARFISKONTNOT,CARFISONAYKOD,CARFISONAYTAR,CARFISONAYNOT,CARFISMASMER,CARFISTOPREFNO,CARFISSEVNO,CARFISISYKOD," & vbCrLf &
                                        "CARFISDOVKOD,CARFISDOVTUR,CARFISDOVKUR,CARFISKARTDOVTOP,CARFISTRNTAR,CARFISTRNREFNO,CARFISTRNTIPI)" & vbCrLf &
                                        "SELECT BANFISTAR,@CARREFNO BANFISREFNO,@CARFISTIP BANFISTIPI,BANFISKAYONC,BANFISOZELFIS,39 BANFISKAYNAK,0 BANFISKARREFNO,0 BANFISMUHREFNO," & vbCrLf &
                                        "@CARKOD BANFISCARKOD,@CARUNVAN BANFISCARUNVAN,'' BANFISCARKARSIKOD,'' BANFISCARKARSIUNVAN,BANFISOZKOD1,BANFISOZKOD2,BANFISOZKOD3," & vbCrLf &
                                        "BANFISACIKLAMA1,BANFISACIKLAMA2,BANFISACIKLAMA3,BANFISEVRAKNO1,BANFISEVRAKNO2,BANFISEVRAKNO3,BANFISDOVTAR," & vbCrLf &
                                        "CASE WHEN BANFISGCFLAG=1 THEN 0 ELSE BANFISBORCTOP END BANFISBORCTOP,CASE WHEN BANFISGCFLAG=2 THEN 0 ELSE BANFISALACAKTOP END BANFISALACAKTOP," & vbCrLf &
                                        "CASE WHEN BANFISGCFLAG=1 THEN 0 ELSE BANFISDOVBORCTOP END BANFISDOVBORCTOP,CASE WHEN BANFISGCFLAG=2 THEN 0 ELSE BANFISDOVALACAKTOP END BANFISDOVALACAKTOP,BANFISHAZKOD,BANFISHAZTAR,BANFISHAZNOT,BANFISKONTKOD," & vbCrLf &
                                        "BANFISKONTTAR,BANFISKONTNOT,BANFISONAYKOD,BANFISONAYTAR,BANFISONAYNOT,BANFISMASMER,@CARREFNO BANFISTOPREFNO,BANFISSEVNO,BANFISISYKOD," & vbCrLf &
                                        "BANFISDOVKOD,BANFISDOVTUR,BANFISDOVKUR,0 BANFISKARTDOVTOP,0 BANFISTRNTAR,0 BANFISTRNREFNO,0 BANFISTRNTIPI FROM " & KaynakSirket & "..BANKAFIS WHERE BANFISREFNO=@BANREFNO"
                    Komut.ExecuteNonQuery()
                Catch ex As Exception
                    Throw
                End Try
            End Sub
        End Class
        ''' <summary>
        ''' Holds the same kinds of values as Kasa through its constructor; no SQL is built inside
        ''' this class.
        ''' </summary>
        Public Class Siparis
            Public Class Fatura

            End Class
            ''' <summary>
            ''' These fields mirror Kasa's and are set only by the constructor below.
            ''' </summary>
            Dim HedefFisTipi As Integer = 0
            Dim HedefRefNo As Integer = 0
            Dim Komut As SqlCommand
            Dim CarKod As String = ""
            Dim CarUnvan As String = ""
            Dim KasFisCarRefYaz As Boolean = False
            Dim KartHareket As Boolean = False
            ''' <summary>
            ''' Like every constructor in Eta, this one overwrites the Shared KaynakSirket,
            ''' KaynakRefNo and HedefSirket that the other nested classes read.
            ''' </summary>
            Public Sub New(_Kmt As SqlCommand, _KaynakSirket As String, _KaynakRefNo As Integer, _HedefSirket As String, _HedefRefNo As Integer, _KasFisCarRefYaz As Boolean, _KartHareket As Boolean)
                Komut = _Kmt
                KaynakSirket = _KaynakSirket
                KaynakRefNo = _KaynakRefNo
                HedefSirket = _HedefSirket
                HedefRefNo = _HedefRefNo
                KasFisCarRefYaz = _KasFisCarRefYaz
                KartHareket = _KartHareket
            End Sub
        End Class
    End Class
End Class
