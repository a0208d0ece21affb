' Writes single header rows for stock, current-account, invoice, cash and bank slips into tables
' of a company database, through a SqlCommand supplied by the caller. Stok, Cari, Fatura and Kasa
' first check for a zero reference number; if it is zero, they take one from GetEtaRefNo and pass
' the next value to SetEtaRefNo. Banka skips that step. Each of the five insert methods then
' clears the command's parameters, builds an INSERT whose VALUES list Parametreler fills in column
' order, runs it and clears the parameters again. VeriTabani turns the company name into the
' bracketed database prefix of the table name. The command is shared and reused, so its
' connection, any transaction and the order of the inserts are set by the caller.
Imports System.Data.SqlClient
Imports LanmeTo.IBackgrounWorker
Imports LanmeTo.IEnum

Namespace DaldefenIImport
''' <summary>
''' The insert methods share no instance state; each one gets its command and company name as
''' arguments. One instance can therefore write to several company databases through different
''' commands.
''' </summary>
Public Class Fis
    Private Cevir As DaldefenICevir

    ''' <summary>
    ''' Builds the database part of a three-part table name by putting the company name in square
    ''' brackets. Abc becomes [Abc] and A]b becomes [A]]b], so the identifier ends only at the final
    ''' bracket. Null or empty input returns an empty string, and the table name then starts
    ''' directly with the two dots.
    ''' </summary>
    Private Shared Function VeriTabani(ByVal Sirket As String) As String
        If String.IsNullOrEmpty(Sirket) Then Return ""
        ' Replace runs before the wrapping, so only brackets inside the name are doubled and the
        ' two added ones stay single.
        Return "[" & Sirket.Replace("]", "]]") & "]"
    End Function

    Private Shared Function Parametreler(ByVal Kmt As SqlCommand, ByVal ParamArray Degerler() As String) As String
        ' The array has one slot per value. With zero values its upper bound is -1, the array is
        ' empty and Join returns an empty string.
        Dim Adlar(Degerler.Length - 1) As String
        For i As Integer = 0 To Degerler.Length - 1
            ' Count is read again on each pass, and every AddWithValue raises it by one, so the
            ' names within one call are consecutive as well.
            Dim Ad As String = "@p" & Kmt.Parameters.Count
            ' A Nothing string is replaced by an empty string, so missing text is sent as an empty
            ' value. Every value is a String, so AddWithValue gives each parameter a string type,
            ' and any conversion to a date or decimal column happens on the server.
            Kmt.Parameters.AddWithValue(Ad, If(Degerler(i), ""))
            Adlar(i) = Ad
        Next
        ' Join keeps the values' order, which is what ties each name to the column at the same
        ' position in the INSERT's column list.
        Return String.Join(",", Adlar)
    End Function

#Region "STOK - ORDER"
    ''' <summary>
    ''' Inserts one STKFIS row; the statement names 42 columns and supplies 42 values in the same
    ''' order. Several totals arrive under names that differ from their columns. BrutToplam,
    ''' ToplamIskonto, NetTutar, ToplamKdv and KdvMatrahi fill STKFISTOPBTUT, STKFISTOPISK,
    ''' STKFISTOPNTUT, STKFISTOPKDV and STKFISTOPKTUT. OtvTutari and OtvliFisToplami fill
    ''' STKFISTOPOTV and STKFISTOPOTUT, and DovizKuru fills STKFISDOVKUR. STKFISTAR is always
    ''' formatted, even when its year is 1.
    ''' </summary>
    Public Sub Stok(ByVal STKFISTAR As DateTime, _
                    ByVal STKFISREFNO As Integer, _
                    ByVal STKFISTIPI As Integer, _
                    ByVal STKFISGCFLAG As EtaGcFlag, _
                    ByVal STKFISKAYONC As Integer, _
                    ByVal STKFISDEPO As EtaFlag, _
                    ByVal STKFISOZELFIS As EtaFlag, _
                    ByVal STKFISIADE As EtaFlag, _
                    ByVal STKFISKAYNAK As Moduller, _
                    ByVal STKFISCARKOD As String, _
                    ByVal STKFISREFNO2 As Integer, _
                    ByVal STKFISANADEPO As String, _
                    ByVal STKFISKARDEPO As String, _
                    ByVal STKFISOZKOD1 As String, _
                    ByVal STKFISOZKOD2 As String, _
                    ByVal STKFISOZKOD3 As String, _
                    ByVal STKFISACIKLAMA1 As String, _
                    ByVal STKFISACIKLAMA2 As String, _
                    ByVal STKFISACIKLAMA3 As String, _
                    ByVal STKFISEVRAKNO1 As String, _
                    ByVal STKFISEVRAKNO2 As String, _
                    ByVal STKFISEVRAKNO3 As String, _
                    ByVal STKFISDOVTAR As DateTime, _
                    ByVal STKFISPARTIKOD As String, _
                    ByVal STKFISMASMER As String, _
                    ByVal BrutToplam As Decimal, _
                    ByVal ToplamIskonto As Decimal, _
                    ByVal NetTutar As Decimal, _
                    ByVal ToplamKdv As Decimal, _
                    ByVal KdvMatrahi As Decimal, _
                    ByVal STKFISSEVNO As Integer, _
                    ByVal STKFISISYKOD As String, _
                    ByVal STKFISOTVFLAG As EtaFlag, _
                    ByVal OtvTutari As Decimal, _
                    ByVal OtvliFisToplami As Decimal, _
                    ByVal STKFISDOVKOD As String, _
                    ByVal STKFISDOVTUR As String, _
                    ByVal DovizKuru As Decimal, _
                    ByVal STKFISDOVTOP As Decimal, _
                    ByVal STKFISTRNTAR As DateTime, _
                    ByVal STKFISTRNREFNO As Integer, _
                    ByVal STKFISTRNTIPI As EtaFlag, _
                    ByVal kmt As SqlCommand, _
                    ByVal Sirket As String)
        ' The Try only rethrows, so any exception from the numbering calls or from the insert
        ' reaches the caller unchanged. On failure the Parameters.Clear after ExecuteNonQuery is
        ' skipped, and the parameters stay on kmt until the next insert method clears them.
        Try
            ' Zero means no reference number was supplied. Any other value is written as given,
            ' and GetEtaRefNo and SetEtaRefNo are not called.
            If STKFISREFNO = 0 Then
                ' The number comes from GetEtaRefNo for Moduller.Stok, and SetEtaRefNo then
                ' receives the following one. If GetEtaRefNo returns 57, the row is written with
                ' 57 and SetEtaRefNo gets 58.
                STKFISREFNO = GetEtaRefNo(Moduller.Stok, kmt, Sirket)
                ' Both numbering calls use kmt and run before the INSERT. An insert that later
                ' throws does not by itself undo this SetEtaRefNo call.
                SetEtaRefNo(Moduller.Stok, kmt, Sirket, STKFISREFNO + 1)
            End If
            ' The clear comes after the numbering calls, which receive the same command. It drops
            ' whatever they left, so Parametreler starts naming at @p0 and no extra parameter is
            ' sent with the insert.
            kmt.Parameters.Clear()
            ' Dates are sent as eight digits (year, month, day) with no separators; for a date
            ' column, SQL Server reads this form the same way under any language setting. An unset
            ' currency or transfer date (Year 1) is sent empty. Decimals
            ' are written with the current culture and any comma is turned into a point, so 12,5
            ' is sent as 12.5. CStr on an enum gives its numeric value, so flags and modules are
            ' stored as numbers; calling ToString would store the member name instead.
            kmt.CommandText = "INSERT INTO " & VeriTabani(Sirket) & "..STKFIS(STKFISTAR,STKFISREFNO,STKFISTIPI,STKFISGCFLAG," & vbNewLine & _
                            "STKFISKAYONC,STKFISDEPO,STKFISOZELFIS,STKFISIADE,STKFISKAYNAK,STKFISCARKOD,STKFISREFNO2,STKFISANADEPO,STKFISKARDEPO," & vbNewLine & _
                            "STKFISOZKOD1,STKFISOZKOD2,STKFISOZKOD3,STKFISACIKLAMA1,STKFISACIKLAMA2,STKFISACIKLAMA3,STKFISEVRAKNO1,STKFISEVRAKNO2," & vbNewLine & _
                            "STKFISEVRAKNO3,STKFISDOVTAR,STKFISPARTIKOD,STKFISMASMER,STKFISTOPBTUT,STKFISTOPISK,STKFISTOPNTUT,STKFISTOPKDV,STKFISTOPKTUT," & vbNewLine & _
                            "STKFISSEVNO,STKFISISYKOD,STKFISOTVFLAG,STKFISTOPOTV,STKFISTOPOTUT,STKFISDOVKOD,STKFISDOVTUR,STKFISDOVKUR,STKFISDOVTOP," & vbNewLine & _
                            "STKFISTRNTAR,STKFISTRNREFNO,STKFISTRNTIPI)" & vbNewLine & _
                            "VALUES(" & Parametreler(kmt, STKFISTAR.ToString("yyyyMMdd"), CStr(STKFISREFNO), CStr(STKFISTIPI), CStr(STKFISGCFLAG)) & "," & vbNewLine & _
                            Parametreler(kmt, CStr(STKFISKAYONC), CStr(STKFISDEPO), CStr(STKFISOZELFIS), CStr(STKFISIADE), CStr(STKFISKAYNAK)) & "," & vbNewLine & _
                            Parametreler(kmt, STKFISCARKOD, CStr(STKFISREFNO2), STKFISANADEPO, STKFISKARDEPO) & "," & vbNewLine & _
                            Parametreler(kmt, STKFISOZKOD1, STKFISOZKOD2, STKFISOZKOD3, STKFISACIKLAMA1, STKFISACIKLAMA2, STKFISACIKLAMA3) & "," & vbNewLine & _
                            Parametreler(kmt, STKFISEVRAKNO1, STKFISEVRAKNO2, STKFISEVRAKNO3) & "," & vbNewLine & _
                            Parametreler(kmt, If(STKFISDOVTAR.Year = 1, "", STKFISDOVTAR.ToString("yyyyMMdd")), STKFISPARTIKOD, STKFISMASMER, BrutToplam.ToString.Replace(",", ".")) & "," & vbNewLine & _
                            Parametreler(kmt, ToplamIskonto.ToString.Replace(",", "."), NetTutar.ToString.Replace(",", "."), ToplamKdv.ToString.Replace(",", "."), KdvMatrahi.ToString.Replace(",", ".")) & "," & vbNewLine & _
                            Parametreler(kmt, CStr(STKFISSEVNO), STKFISISYKOD, CStr(STKFISOTVFLAG), OtvTutari.ToString.Replace(",", "."), OtvliFisToplami.ToString.Replace(",", ".")) & "," & vbNewLine & _
                            Parametreler(kmt, STKFISDOVKOD, STKFISDOVTUR, DovizKuru.ToString.Replace(",", "."), STKFISDOVTOP.ToString.Replace(",", ".")) & "," & vbNewLine & _
                            Parametreler(kmt, If(STKFISTRNTAR.Year = 1, "", STKFISTRNTAR.ToString("yyyyMMdd")), CStr(STKFISTRNREFNO), CStr(STKFISTRNTIPI)) & ")"
            ' Runs on kmt's own connection and any transaction set on it by the caller. The
            ' affected-row count is not checked.
            kmt.ExecuteNonQuery()
            ' Leaves the shared command with no parameters for whatever statement the caller runs
            ' next on it.
            kmt.Parameters.Clear()
        Catch ex As Exception
            ' Throw without an argument rethrows the same exception and keeps its original stack
            ' trace.
            Throw
        End Try
    End Sub
#End Region
    ''' <summary>
    ''' Inserts one CARFIS row with the same steps as Stok, using Moduller.Cari for numbering. Its
    ''' 46 columns are matched to 46 values only by position. The values are grouped into
    ''' Parametreler calls differently from the line breaks of the column list, so positions must be
    ''' counted across the whole statement when a column is added or moved. CARFISKAYONC and the
    ''' debit and credit totals come straight from the arguments.
    ''' </summary>
    Public Sub Cari(ByVal CARFISTAR As DateTime, _
                    ByVal CARFISREFNO As Integer, _
                    ByVal CARFISTIPI As Integer, _
                    ByVal CARFISKAYONC As Integer, _
                    ByVal CARFISOZELFIS As EtaFlag, _
                    ByVal CARFISKAYNAK As Moduller, _
                    ByVal CARFISKARREFNO As Integer, _
                    ByVal CARFISMUHREFNO As Integer, _
                    ByVal CARFISCARKOD As String, _
                    ByVal CARFISCARUNVAN As String, _
                    ByVal CARFISCARKARSIKOD As String, _
                    ByVal CARFISCARKARSIUNVAN As String, _
                    ByVal CARFISOZKOD1 As String, _
                    ByVal CARFISOZKOD2 As String, _
                    ByVal CARFISOZKOD3 As String, _
                    ByVal CARFISACIKLAMA1 As String, _
                    ByVal CARFISACIKLAMA2 As String, _
                    ByVal CARFISACIKLAMA3 As String, _
                    ByVal CARFISEVRAKNO1 As String, _
                    ByVal CARFISEVRAKNO2 As String, _
                    ByVal CARFISEVRAKNO3 As String, _
                    ByVal CARFISDOVTAR As DateTime, _
                    ByVal CARFISBORCTOP As Decimal, _
                    ByVal CARFISALACAKTOP As Decimal, _
                    ByVal CARFISDOVBORCTOP As Decimal, _
                    ByVal CARFISDOVALACAKTOP As Decimal, _
                    ByVal CARFISHAZKOD As String, _
                    ByVal CARFISHAZTAR As DateTime, _
                    ByVal CARFISHAZNOT As String, _
                    ByVal CARFISKONTKOD As String, _
                    ByVal CARFISKONTTAR As DateTime, _
                    ByVal CARFISKONTNOT As String, _
                    ByVal CARFISONAYKOD As String, _
                    ByVal CARFISONAYTAR As DateTime, _
                    ByVal CARFISONAYNOT As String, _
                    ByVal CARFISMASMER As String, _
                    ByVal CARFISTOPREFNO As Integer, _
                    ByVal CARFISSEVNO As Integer, _
                    ByVal CARFISISYKOD As String, _
                    ByVal CARFISDOVKOD As String, _
                    ByVal CARFISDOVTUR As String, _
                    ByVal CARFISDOVKUR As Decimal, _
                    ByVal CARFISKARTDOVTOP As Decimal, _
                    ByVal CARFISTRNTAR As DateTime, _
                    ByVal CARFISTRNREFNO As Integer, _
                    ByVal CARFISTRNTIPI As EtaFlag, _
                    ByVal Kmt As SqlCommand, _
                    ByVal Sirket As String)
        ' Errors are passed on unchanged; this method does no cleanup or logging of its own.
        Try
            ' Only a zero CARFISREFNO starts numbering. A number returned as 120 is written into
            ' the row, and 121 is passed to SetEtaRefNo.
            If CARFISREFNO = 0 Then
                CARFISREFNO = GetEtaRefNo(Moduller.Cari, Kmt, Sirket)
                SetEtaRefNo(Moduller.Cari, Kmt, Sirket, CARFISREFNO + 1)
            End If
            ' This has to follow the numbering calls, which share Kmt, so the VALUES list begins
            ' at @p0 and carries only this row's parameters.
            Kmt.Parameters.Clear()
            ' Unset dates (Year 1) are stored empty, except CARFISTAR, which is always formatted.
            Kmt.CommandText = "INSERT INTO " & VeriTabani(Sirket) & "..CARFIS(CARFISTAR,CARFISREFNO,CARFISTIPI,CARFISKAYONC,CARFISOZELFIS," & vbNewLine & _
                                "CARFISKAYNAK,CARFISKARREFNO,CARFISMUHREFNO,CARFISCARKOD,CARFISCARUNVAN,CARFISCARKARSIKOD,CARFISCARKARSIUNVAN,CARFISOZKOD1," & vbNewLine & _
                                "CARFISOZKOD2,CARFISOZKOD3,CARFISACIKLAMA1,CARFISACIKLAMA2,CARFISACIKLAMA3,CARFISEVRAKNO1,CARFISEVRAKNO2,CARFISEVRAKNO3," & vbNewLine & _
                                "CARFISDOVTAR,CARFISBORCTOP,CARFISALACAKTOP,CARFISDOVBORCTOP,CARFISDOVALACAKTOP,CARFISHAZKOD,CARFISHAZTAR,CARFISHAZNOT," & vbNewLine & _
                                "CARFISKONTKOD,CARFISKONTTAR,CARFISKONTNOT,CARFISONAYKOD,CARFISONAYTAR,CARFISONAYNOT,CARFISMASMER,CARFISTOPREFNO," & vbNewLine & _
                                "CARFISSEVNO,CARFISISYKOD,CARFISDOVKOD,CARFISDOVTUR,CARFISDOVKUR,CARFISKARTDOVTOP,CARFISTRNTAR,CARFISTRNREFNO,CARFISTRNTIPI)" & vbNewLine & _
                                "VALUES(" & Parametreler(Kmt, CARFISTAR.ToString("yyyyMMdd"), CStr(CARFISREFNO), CStr(CARFISTIPI), CStr(CARFISKAYONC)) & "," & vbNewLine & _
                                Parametreler(Kmt, CStr(CARFISOZELFIS), CStr(CARFISKAYNAK), CStr(CARFISKARREFNO), CStr(CARFISMUHREFNO), CARFISCARKOD) & "," & vbNewLine & _
                                Parametreler(Kmt, CARFISCARUNVAN, CARFISCARKARSIKOD, CARFISCARKARSIUNVAN, CARFISOZKOD1, CARFISOZKOD2) & "," & vbNewLine & _
                                Parametreler(Kmt, CARFISOZKOD3, CARFISACIKLAMA1, CARFISACIKLAMA2, CARFISACIKLAMA3, CARFISEVRAKNO1) & "," & vbNewLine & _
                                Parametreler(Kmt, CARFISEVRAKNO2, CARFISEVRAKNO3, If(CARFISDOVTAR.Year = 1, "", CARFISDOVTAR.ToString("yyyyMMdd")), CARFISBORCTOP.ToString.Replace(",", ".")) & "," & vbNewLine & _
                                Parametreler(Kmt, CARFISALACAKTOP.ToString.Replace(",", "."), CARFISDOVBORCTOP.ToString.Replace(",", ".")) & "," & vbNewLine & _
                                Parametreler(Kmt, CARFISDOVALACAKTOP.ToString.Replace(",", "."), CARFISHAZKOD, If(CARFISHAZTAR.Year = 1, "", CARFISHAZTAR.ToString("yyyyMMdd"))) & "," & vbNewLine & _
                                Parametreler(Kmt, CARFISHAZNOT, CARFISKONTKOD, If(CARFISKONTTAR.Year = 1, "", CARFISKONTTAR.ToString("yyyyMMdd")), CARFISKONTNOT) & "," & vbNewLine & _
                                Parametreler(Kmt, CARFISONAYKOD, If(CARFISONAYTAR.Year = 1, "", CARFISONAYTAR.ToString("yyyyMMdd")), CARFISONAYNOT, CARFISMASMER) & "," & vbNewLine & _
                                Parametreler(Kmt, CStr(CARFISTOPREFNO), CStr(CARFISSEVNO), CARFISISYKOD, CARFISDOVKOD, CARFISDOVTUR) & "," & vbNewLine & _
                                Parametreler(Kmt, CARFISDOVKUR.ToString.Replace(",", "."), CARFISKARTDOVTOP.ToString.Replace(",", "."), If(CARFISTRNTAR.Year = 1, "", CARFISTRNTAR.ToString("yyyyMMdd"))) & "," & vbNewLine & _
                                Parametreler(Kmt, CStr(CARFISTRNREFNO), CStr(CARFISTRNTIPI)) & ")"
            ' The decimals reach the server as point-separated text, for example 1250,75 becomes
            ' 1250.75, and are converted to the column type there.
            Kmt.ExecuteNonQuery()
            ' Clearing leaves Kmt in the same empty-parameter state that the other insert methods
            ' produce.
            Kmt.Parameters.Clear()
        Catch ex As Exception
            ' Rethrows with the original stack trace; the parameters are still attached to Kmt at
            ' this point.
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Inserts one FATFIS row using Moduller.Fatura for numbering when FATFISREFNO is zero. The
    ''' linked slip numbers FATFISSTKREFNO, FATFISCARREFNO, FATFISMUHREFNO, FATFISKASREFNO and
    ''' FATFISBANREFNO are written exactly as passed; this method neither creates those slips nor
    ''' looks them up. FATFISSAAT is stored as the given text with no formatting. FATFISEFATFLAG, an
    ''' EFaturaTipi, goes in as its numeric value, like the EtaFlag fields.
    ''' </summary>
    Public Sub Fatura(ByVal FATFISTAR As DateTime, _
                   ByVal FATFISREFNO As Integer, _
                   ByVal FATFISTIPI As Integer, _
                   ByVal FATFISGCFLAG As EtaGcFlag, _
                   ByVal FATFISKAYONC As Integer, _
                   ByVal FATFISIPTALFLAG As EtaFlag, _
                   ByVal FATFISKAYNAK As Moduller, _
                   ByVal FATFISSTKREFNO As Integer, _
                   ByVal FATFISCARREFNO As Integer, _
                   ByVal FATFISMUHREFNO As Integer, _
                   ByVal FATFISKASREFNO As Integer, _
                   ByVal FATFISBANREFNO As Integer, _
                   ByVal FATFISKAPFLAG As EtaFlag, _
                   ByVal FATFISBASFLAG As EtaFlag, _
                   ByVal FATFISOZELFIS As EtaFlag, _
                   ByVal FATFISDEPOFLAG As EtaFlag, _
                   ByVal FATFISIADEFLAG As EtaFlag, _
                   ByVal FATFISKDVDAHILFLAG As EtaFlag, _
                   ByVal FATFISTEVKIFATFLAG As EtaFlag, _
                   ByVal FATFISANADEPO As String, _
                   ByVal FATFISPARTIKOD As String, _
                   ByVal FATFISODEMEKOD As String, _
                   ByVal FATFISSATKOD As String, _
                   ByVal FATFISMASMER As String, _
                   ByVal FATFISCARKOD As String, _
                   ByVal FATFISCARUNVAN As String, _
                   ByVal FATFISADRESNO As Integer, _
                   ByVal FATFISADRES1 As String, _
                   ByVal FATFISADRES2 As String, _
                   ByVal FATFISADRES3 As String, _
                   ByVal FATFISPOSTAKOD As String, _
                   ByVal FATFISULKE As String, _
                   ByVal FATFISIL As String, _
                   ByVal FATFISILCE As String, _
                   ByVal FATFISVERDAIRE As String, _
                   ByVal FATFISVERHESNO As String, _
                   ByVal FATFISSAAT As String, _
                   ByVal FATFISVADETAR As DateTime, _
                   ByVal FATFISKDVVADETAR As DateTime, _
                   ByVal FATFISIRSTAR As DateTime, _
                   ByVal FATFISIRSNO As String, _
                   ByVal FATFISEVRAKNO1 As String, _
                   ByVal FATFISEVRAKNO2 As String, _
                   ByVal FATFISEVRAKNO3 As String, _
                   ByVal FATFISOZKOD1 As String, _
                   ByVal FATFISOZKOD2 As String, _
                   ByVal FATFISOZKOD3 As String, _
                   ByVal FATFISACIKLAMA1 As String, _
                   ByVal FATFISACIKLAMA2 As String, _
                   ByVal FATFISACIKLAMA3 As String, _
                   ByVal FATFISHAZKOD As String, _
                   ByVal FATFISHAZTAR As DateTime, _
                   ByVal FATFISHAZNOT As String, _
                   ByVal FATFISKONTKOD As String, _
                   ByVal FATFISKONTTAR As DateTime, _
                   ByVal FATFISKONTNOT As String, _
                   ByVal FATFISONAYKOD As String, _
                   ByVal FATFISONAYTAR As DateTime, _
                   ByVal FATFISONAYNOT As String, _
                   ByVal FATFISKDVORANI As Decimal, _
                   ByVal FATFISMALTOP As Decimal, _
                   ByVal FATFISKALINDYTOP As Decimal, _
                   ByVal FATFISKALINDTTOP As Decimal, _
                   ByVal FATFISSATINDTOP As Decimal, _
                   ByVal FATFISGENINDTOP As Decimal, _
                   ByVal FATFISSATMASTOP As Decimal, _
                   ByVal FATFISGENMASTOP As Decimal, _
                   ByVal FATFISBRUTTOPLAM As Decimal, _
                   ByVal FATFISKDVMATRAHI As Decimal, _
                   ByVal FATFISKDVTUTARI As Decimal, _
                   ByVal FATFISARATOPLAM As Decimal, _
                   ByVal FATFISKDVALTIINDTOP As Decimal, _
                   ByVal FATFISKDVALTIEKTOP As Decimal, _
                   ByVal FATFISGENTOPLAM As Decimal, _
                   ByVal FATFISTEVTUTAR As Decimal, _
                   ByVal FATFISDOVTAR As DateTime, _
                   ByVal FATFISDOVKOD As String, _
                   ByVal FATFISDOVTUR As String, _
                   ByVal FATFISDOVKUR As Decimal, _
                   ByVal FATFISGENDOVTOP As Decimal, _
                   ByVal FATFISTEVNO As Integer, _
                   ByVal FATFISTEVORAN As Decimal, _
                   ByVal FATFISSEVNO As Integer, _
                   ByVal FATFISISYKOD As String, _
                   ByVal FATFISOTVFLAG As EtaFlag, _
                   ByVal FATFISOTVKDVBLOKAJ As EtaFlag, _
                   ByVal FATFISTOPOTV As Decimal, _
                   ByVal FATFISTOPOTUT As Decimal, _
                   ByVal FATFISTCKIMLIKNO As String, _
                   ByVal FATFISTRNTAR As DateTime, _
                   ByVal FATFISTRNREFNO As Integer, _
                   ByVal FATFISTRNTIPI As EtaFlag, _
                   ByVal FATFISEFATFLAG As EFaturaTipi, _
                   ByVal Kmt As SqlCommand, _
                   ByVal Sirket As String)
        ' Any failure, whether from numbering or from the insert, propagates to the caller as is.
        Try
            ' Zero asks for a new number; a non-zero FATFISREFNO is kept and nothing is advanced.
            If FATFISREFNO = 0 Then
                ' With a returned 300, the invoice is written as 300 and SetEtaRefNo receives 301,
                ' before the INSERT is run.
                FATFISREFNO = GetEtaRefNo(Moduller.Fatura, Kmt, Sirket)
                SetEtaRefNo(Moduller.Fatura, Kmt, Sirket, FATFISREFNO + 1)
            End If
            ' The clear comes after numbering on the same Kmt, so parameter names restart at @p0
            ' for this row.
            Kmt.Parameters.Clear()
            ' The statement has 93 columns and 93 values, built by 22 Parametreler calls that
            ' produce @p0 to @p92 in column order. Eight dates besides FATFISTAR are sent empty
            ' when their year is 1: FATFISVADETAR, FATFISKDVVADETAR, FATFISIRSTAR, FATFISHAZTAR,
            ' FATFISKONTTAR, FATFISONAYTAR, FATFISDOVTAR and FATFISTRNTAR. FATFISTAR is always
            ' formatted. Rates such as FATFISKDVORANI and FATFISTEVORAN get the same
            ' comma-to-point handling, so 18,5 is sent as 18.5.
            Kmt.CommandText = "INSERT INTO " & VeriTabani(Sirket) & "..FATFIS(FATFISTAR,FATFISREFNO,FATFISTIPI,FATFISGCFLAG," & vbNewLine & _
                      "FATFISKAYONC,FATFISIPTALFLAG,FATFISKAYNAK,FATFISSTKREFNO,FATFISCARREFNO,FATFISMUHREFNO,FATFISKASREFNO,FATFISBANREFNO," & vbNewLine & _
                      "FATFISKAPFLAG,FATFISBASFLAG,FATFISOZELFIS,FATFISDEPOFLAG,FATFISIADEFLAG,FATFISKDVDAHILFLAG,FATFISTEVKIFATFLAG,FATFISANADEPO," & vbNewLine & _
                      "FATFISPARTIKOD,FATFISODEMEKOD,FATFISSATKOD,FATFISMASMER,FATFISCARKOD,FATFISCARUNVAN,FATFISADRESNO,FATFISADRES1,FATFISADRES2," & vbNewLine & _
                      "FATFISADRES3,FATFISPOSTAKOD,FATFISULKE,FATFISIL,FATFISILCE,FATFISVERDAIRE,FATFISVERHESNO,FATFISSAAT,FATFISVADETAR,FATFISKDVVADETAR," & vbNewLine & _
                      "FATFISIRSTAR,FATFISIRSNO,FATFISEVRAKNO1,FATFISEVRAKNO2,FATFISEVRAKNO3,FATFISOZKOD1,FATFISOZKOD2,FATFISOZKOD3,FATFISACIKLAMA1," & vbNewLine & _
                      "FATFISACIKLAMA2,FATFISACIKLAMA3,FATFISHAZKOD,FATFISHAZTAR,FATFISHAZNOT,FATFISKONTKOD,FATFISKONTTAR,FATFISKONTNOT,FATFISONAYKOD," & vbNewLine & _
                      "FATFISONAYTAR,FATFISONAYNOT,FATFISKDVORANI,FATFISMALTOP,FATFISKALINDYTOP,FATFISKALINDTTOP,FATFISSATINDTOP,FATFISGENINDTOP," & vbNewLine & _
                      "FATFISSATMASTOP,FATFISGENMASTOP,FATFISBRUTTOPLAM,FATFISKDVMATRAHI,FATFISKDVTUTARI,FATFISARATOPLAM,FATFISKDVALTIINDTOP,FATFISKDVALTIEKTOP," & vbNewLine & _
                      "FATFISGENTOPLAM,FATFISTEVTUTAR,FATFISDOVTAR,FATFISDOVKOD,FATFISDOVTUR,FATFISDOVKUR,FATFISGENDOVTOP,FATFISTEVNO,FATFISTEVORAN,FATFISSEVNO," & vbNewLine & _
                      "FATFISISYKOD,FATFISOTVFLAG,FATFISOTVKDVBLOKAJ,FATFISTOPOTV,FATFISTOPOTUT,FATFISTCKIMLIKNO,FATFISTRNTAR,FATFISTRNREFNO,FATFISTRNTIPI,FATFISEFATFLAG)" & vbNewLine & _
                      "VALUES(" & Parametreler(Kmt, FATFISTAR.ToString("yyyyMMdd"), CStr(FATFISREFNO), CStr(FATFISTIPI), CStr(FATFISGCFLAG)) & "," & vbNewLine & _
                      Parametreler(Kmt, CStr(FATFISKAYONC), CStr(FATFISIPTALFLAG), CStr(FATFISKAYNAK), CStr(FATFISSTKREFNO)) & "," & vbNewLine & _
                      Parametreler(Kmt, CStr(FATFISCARREFNO), CStr(FATFISMUHREFNO), CStr(FATFISKASREFNO)) & "," & vbNewLine & _
                      Parametreler(Kmt, CStr(FATFISBANREFNO), CStr(FATFISKAPFLAG), CStr(FATFISBASFLAG), CStr(FATFISOZELFIS)) & "," & vbNewLine & _
                      Parametreler(Kmt, CStr(FATFISDEPOFLAG), CStr(FATFISIADEFLAG), CStr(FATFISKDVDAHILFLAG), CStr(FATFISTEVKIFATFLAG)) & "," & vbNewLine & _
                      Parametreler(Kmt, FATFISANADEPO, FATFISPARTIKOD, FATFISODEMEKOD, FATFISSATKOD) & "," & vbNewLine & _
                      Parametreler(Kmt, FATFISMASMER, FATFISCARKOD, FATFISCARUNVAN, CStr(FATFISADRESNO)) & "," & vbNewLine & _
                      Parametreler(Kmt, FATFISADRES1, FATFISADRES2, FATFISADRES3, FATFISPOSTAKOD) & "," & vbNewLine & _
                      Parametreler(Kmt, FATFISULKE, FATFISIL, FATFISILCE, FATFISVERDAIRE, FATFISVERHESNO) & "," & vbNewLine & _
                      Parametreler(Kmt, FATFISSAAT, If(FATFISVADETAR.Year = 1, "", FATFISVADETAR.ToString("yyyyMMdd")), If(FATFISKDVVADETAR.Year = 1, "", FATFISKDVVADETAR.ToString("yyyyMMdd"))) & "," & vbNewLine & _
                      Parametreler(Kmt, If(FATFISIRSTAR.Year = 1, "", FATFISIRSTAR.ToString("yyyyMMdd")), FATFISIRSNO, FATFISEVRAKNO1, FATFISEVRAKNO2) & "," & vbNewLine & _
                      Parametreler(Kmt, FATFISEVRAKNO3, FATFISOZKOD1, FATFISOZKOD2, FATFISOZKOD3, FATFISACIKLAMA1) & "," & vbNewLine & _
                      Parametreler(Kmt, FATFISACIKLAMA2, FATFISACIKLAMA3, FATFISHAZKOD, If(FATFISHAZTAR.Year = 1, "", FATFISHAZTAR.ToString("yyyyMMdd"))) & "," & vbNewLine & _
                      Parametreler(Kmt, FATFISHAZNOT, FATFISKONTKOD, If(FATFISKONTTAR.Year = 1, "", FATFISKONTTAR.ToString("yyyyMMdd")), FATFISKONTNOT) & "," & vbNewLine & _
                      Parametreler(Kmt, FATFISONAYKOD, If(FATFISONAYTAR.Year = 1, "", FATFISONAYTAR.ToString("yyyyMMdd")), FATFISONAYNOT, FATFISKDVORANI.ToString.Replace(",", ".")) & "," & vbNewLine & _
                      Parametreler(Kmt, FATFISMALTOP.ToString.Replace(",", "."), FATFISKALINDYTOP.ToString.Replace(",", "."), FATFISKALINDTTOP.ToString.Replace(",", "."), FATFISSATINDTOP.ToString.Replace(",", "."), FATFISGENINDTOP.ToString.Replace(",", ".")) & "," & vbNewLine & _
                      Parametreler(Kmt, FATFISSATMASTOP.ToString.Replace(",", "."), FATFISGENMASTOP.ToString.Replace(",", "."), FATFISBRUTTOPLAM.ToString.Replace(",", "."), FATFISKDVMATRAHI.ToString.Replace(",", "."), FATFISKDVTUTARI.ToString.Replace(",", ".")) & "," & vbNewLine & _
                      Parametreler(Kmt, FATFISARATOPLAM.ToString.Replace(",", "."), FATFISKDVALTIINDTOP.ToString.Replace(",", "."), FATFISKDVALTIEKTOP.ToString.Replace(",", "."), FATFISGENTOPLAM.ToString.Replace(",", "."), FATFISTEVTUTAR.ToString.Replace(",", ".")) & "," & vbNewLine & _
                      Parametreler(Kmt, If(FATFISDOVTAR.Year = 1, "", FATFISDOVTAR.ToString("yyyyMMdd")), FATFISDOVKOD, FATFISDOVTUR, FATFISDOVKUR.ToString.Replace(",", "."), FATFISGENDOVTOP.ToString.Replace(",", ".")) & "," & vbNewLine & _
                      Parametreler(Kmt, CStr(FATFISTEVNO), FATFISTEVORAN.ToString.Replace(",", "."), CStr(FATFISSEVNO), FATFISISYKOD, CStr(FATFISOTVFLAG), CStr(FATFISOTVKDVBLOKAJ)) & "," & vbNewLine & _
                      Parametreler(Kmt, FATFISTOPOTV.ToString.Replace(",", "."), FATFISTOPOTUT.ToString.Replace(",", "."), FATFISTCKIMLIKNO, If(FATFISTRNTAR.Year = 1, "", FATFISTRNTAR.ToString("yyyyMMdd")), CStr(FATFISTRNREFNO)) & "," & vbNewLine & _
                      Parametreler(Kmt, CStr(FATFISTRNTIPI), CStr(FATFISEFATFLAG)) & ")"
            ' Sends all 93 parameters in one statement; the row count it returns is not used.
            Kmt.ExecuteNonQuery()
            ' Clears Kmt after success so the next statement on it starts without these
            ' parameters.
            Kmt.Parameters.Clear()
        Catch ex As System.Exception
            ' Rethrows unchanged, keeping the original stack trace.
            Throw
        End Try
    End Sub

    Public Sub Muhasebe()

    End Sub

    ''' <summary>
    ''' Inserts one KASAFIS row from short-named arguments. The signature lists FisTipi before
    ''' RefNo, while the columns put KASFISREFNO before KASFISTIPI, so positional callers must
    ''' follow the signature. TopCarRefNo and TopKasRefNo fill KASFISTOPCARREFNO and KASFISTOPREFNO,
    ''' and Isyeri fills KASFISISYKOD. DovAlacak comes before DovBorc to match KASFISDOVALACAKTOP
    ''' and then KASFISDOVBORCTOP. Unlike the other slips, it has no transfer date, transfer
    ''' reference or transfer type columns.
    ''' </summary>
    Public Sub Kasa(ByVal Tarih As Date, ByVal FisTipi As Integer, ByVal RefNo As Integer, ByVal KarRefNo As Integer, ByVal MuhRefNo As Integer, ByVal TopCarRefNo As Integer, ByVal TopKasRefNo As Integer, ByVal Kaynak As Moduller, ByVal GcFlag As EtaGcFlag, ByVal SevNo As Integer, ByVal KasKod As String, ByVal KasAdi As String, ByVal KarKasKod As String, ByVal KarKasAdi As String, ByVal EvrakNo1 As String, ByVal EvrakNo2 As String, ByVal EvrakNo3 As String, ByVal OzKod1 As String, ByVal OzKod2 As String, ByVal OzKod3 As String, ByVal Aciklama1 As String, ByVal Aciklama2 As String, ByVal Aciklama3 As String, ByVal HazKod As String, ByVal HazTar As Date, ByVal HazNot As String, ByVal KontKod As String, ByVal KontTar As Date, ByVal KontNot As String, ByVal OnayKod As String, ByVal OnayTar As Date, ByVal OnayNot As String, ByVal BorcTop As Decimal, ByVal AlacakTop As Decimal, ByVal MasMer As String, ByVal Isyeri As String, ByVal DovKod As String, ByVal DovTur As String, ByVal DovTar As Date, ByVal DovKur As Decimal, ByVal DovAlacak As Decimal, ByVal DovBorc As Decimal, ByVal Kmt As SqlCommand, ByVal Sirket As String)
        ' Exceptions are only rethrown, so the caller decides how to recover.
        Try
            ' A zero RefNo asks for a number through Moduller.Kasa; any other value is used
            ' directly.
            If RefNo = 0 Then
                ' With a returned 45, the cash slip is written as 45 and SetEtaRefNo receives 46.
                RefNo = GetEtaRefNo(Moduller.Kasa, Kmt, Sirket)
                SetEtaRefNo(Moduller.Kasa, Kmt, Sirket, RefNo + 1)
            End If
            ' This follows the numbering calls on the same Kmt, so the first value of the
            ' statement is named @p0.
            Kmt.Parameters.Clear()
            Kmt.CommandText = "INSERT INTO " & VeriTabani(Sirket) & "..KASAFIS(" & vbNewLine & _
                            "/*1-*/KASFISTAR,KASFISREFNO,KASFISTIPI,KASFISKAYONC,KASFISKAYNAK,KASFISGCFLAG,KASFISKARREFNO," & vbNewLine & _
                            "/*2-*/KASFISMUHREFNO,KASFISKASKOD,KASFISKASADI,KASFISKASKARSIKOD,KASFISKASKARSIADI," & vbNewLine & _
                            "/*3-*/KASFISOZKOD1,KASFISOZKOD2,KASFISOZKOD3,KASFISACIKLAMA1,KASFISACIKLAMA2,KASFISACIKLAMA3," & vbNewLine & _
                            "/*4-*/KASFISEVRAKNO1,KASFISEVRAKNO2,KASFISEVRAKNO3,KASFISBORCTOP,KASFISALACAKTOP," & vbNewLine & _
                            "/*5-*/KASFISDOVALACAKTOP,KASFISDOVBORCTOP,KASFISDOVTAR," & vbNewLine & _
                            "/*6-*/KASFISHAZKOD,KASFISHAZTAR,KASFISHAZNOT," & vbNewLine & _
                            "/*7-*/KASFISKONTKOD,KASFISKONTTAR,KASFISKONTNOT," & vbNewLine & _
                            "/*8-*/KASFISONAYKOD,KASFISONAYTAR,KASFISONAYNOT," & vbNewLine & _
                            "/*9-*/KASFISMASMER,KASFISTOPCARREFNO,KASFISTOPREFNO,KASFISSEVNO,KASFISISYKOD," & vbNewLine & _
                            "/*10-*/KASFISDOVKOD,KASFISDOVTUR,KASFISDOVKUR)" & vbNewLine & _
                            "VALUES(" & vbNewLine & _
                            "/*1-*/" & Parametreler(Kmt, Tarih.ToString("yyyyMMdd"), CStr(RefNo), CStr(FisTipi), "1", CStr(Kaynak), CStr(GcFlag), CStr(KarRefNo)) & "," & vbNewLine & _
                            "/*2-*/" & Parametreler(Kmt, CStr(MuhRefNo), KasKod, KasAdi, KarKasKod, KarKasAdi) & "," & vbNewLine & _
                            "/*3-*/" & Parametreler(Kmt, OzKod1, OzKod2, OzKod3, Aciklama1, Aciklama2, Aciklama3) & "," & vbNewLine & _
                            "/*4-*/" & Parametreler(Kmt, EvrakNo1, EvrakNo2, EvrakNo3, BorcTop.ToString.Replace(",", "."), AlacakTop.ToString.Replace(",", ".")) & "," & vbNewLine & _
                            "/*5-*/" & Parametreler(Kmt, DovAlacak.ToString.Replace(",", "."), DovBorc.ToString.Replace(",", "."), If(DovTar.Year = 1, "", DovTar.ToString("yyyyMMdd"))) & "," & vbNewLine & _
                            "/*6-*/" & Parametreler(Kmt, HazKod, If(HazTar.Year = 1, "", HazTar.ToString("yyyyMMdd")), HazNot) & "," & vbNewLine & _
                            "/*7-*/" & Parametreler(Kmt, KontKod, If(KontTar.Year = 1, "", KontTar.ToString("yyyyMMdd")), KontNot) & "," & vbNewLine & _
                            "/*8-*/" & Parametreler(Kmt, OnayKod, If(OnayTar.Year = 1, "", OnayTar.ToString("yyyyMMdd")), OnayNot) & "," & vbNewLine & _
                            "/*9-*/" & Parametreler(Kmt, MasMer, CStr(TopCarRefNo), CStr(TopKasRefNo), CStr(SevNo), Isyeri) & "," & vbNewLine & _
                            "/*10-*/" & Parametreler(Kmt, DovKod, DovTur, DovKur.ToString.Replace(",", ".")) & ")"
            ' Runs the insert on Kmt's connection and any transaction already set by the caller.
            Kmt.ExecuteNonQuery()
            ' Removes the 43 parameters so Kmt is empty for the next statement.
            Kmt.Parameters.Clear()
        Catch ex As System.Exception
            ' Rethrows the original exception; the parameters stay on Kmt until the next insert
            ' method clears them.
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Inserts one BANKAFIS row. Unlike Stok, Cari, Fatura and Kasa, it never calls GetEtaRefNo.
    ''' BANFISREFNO is written exactly as passed, zero included, so numbering is left to the caller.
    ''' BANFISTOPCARREFNO and BANFISTOPKASREFNO are also stored as given, with no lookup of the
    ''' slips they name.
    ''' </summary>
    Public Sub Banka(ByVal BANFISTAR As DateTime, _
               ByVal BANFISREFNO As Integer, _
               ByVal BANFISTIPI As Integer, _
               ByVal BANFISKAYONC As Integer, _
               ByVal BANFISOZELFIS As EtaFlag, _
               ByVal BANFISKAYNAK As Moduller, _
               ByVal BANFISGCFLAG As EtaGcFlag, _
               ByVal BANFISKARREFNO As Integer, _
               ByVal BANFISMUHREFNO As Integer, _
               ByVal BANFISHESKOD As String, _
               ByVal BANFISHESADI As String, _
               ByVal BANFISHESKARSIKOD As String, _
               ByVal BANFISHESKARSIADI As String, _
               ByVal BANFISOZKOD1 As String, _
               ByVal BANFISOZKOD2 As String, _
               ByVal BANFISOZKOD3 As String, _
               ByVal BANFISACIKLAMA1 As String, _
               ByVal BANFISACIKLAMA2 As String, _
               ByVal BANFISACIKLAMA3 As String, _
               ByVal BANFISEVRAKNO1 As String, _
               ByVal BANFISEVRAKNO2 As String, _
               ByVal BANFISEVRAKNO3 As String, _
               ByVal BANFISDOVTAR As DateTime, _
               ByVal BANFISBORCTOP As Decimal, _
               ByVal BANFISALACAKTOP As Decimal, _
               ByVal BANFISDOVBORCTOP As Decimal, _
               ByVal BANFISDOVALACAKTOP As Decimal, _
               ByVal BANFISHAZKOD As String, _
               ByVal BANFISHAZTAR As DateTime, _
               ByVal BANFISHAZNOT As String, _
               ByVal BANFISKONTKOD As String, _
               ByVal BANFISKONTTAR As DateTime, _
               ByVal BANFISKONTNOT As String, _
               ByVal BANFISONAYKOD As String, _
               ByVal BANFISONAYTAR As DateTime, _
               ByVal BANFISONAYNOT As String, _
               ByVal BANFISMASMER As String, _
               ByVal BANFISTOPCARREFNO As Integer, _
               ByVal BANFISTOPKASREFNO As Integer, _
               ByVal BANFISSEVNO As Integer, _
               ByVal BANFISISYKOD As String, _
               ByVal BANFISDOVKOD As String, _
               ByVal BANFISDOVTUR As String, _
               ByVal BANFISDOVKUR As Decimal, _
               ByVal BANFISKARTDOVTOP As Decimal, _
               ByVal BANFISTRNTAR As DateTime, _
               ByVal BANFISTRNREFNO As Integer, _
               ByVal BANFISTRNTIPI As EtaFlag, _
               ByVal Kmt As SqlCommand, _
               ByVal Sirket As String)

        ' Errors from the insert go to the caller unchanged.
        Try
            ' Clearing is the first step here because no numbering call uses Kmt beforehand; it
            ' still removes anything a previous statement left, so the names start at @p0.
            Kmt.Parameters.Clear()
            ' Forty-eight values are matched to the 48 columns purely by position, so a change to
            ' one list must be made at the same place in the other. Unset dates (Year 1) are
            ' stored empty, except BANFISTAR, which is always formatted.
            Kmt.CommandText = "INSERT INTO " & VeriTabani(Sirket) & "..BANKAFIS(BANFISTAR,BANFISREFNO,BANFISTIPI," & vbNewLine & _
                "BANFISKAYONC,BANFISOZELFIS,BANFISKAYNAK,BANFISGCFLAG," & vbNewLine & _
                "BANFISKARREFNO,BANFISMUHREFNO,BANFISHESKOD,BANFISHESADI," & vbNewLine & _
                "BANFISHESKARSIKOD,BANFISHESKARSIADI,BANFISOZKOD1,BANFISOZKOD2,BANFISOZKOD3," & vbNewLine & _
                "BANFISACIKLAMA1,BANFISACIKLAMA2,BANFISACIKLAMA3," & vbNewLine & _
                "BANFISEVRAKNO1,BANFISEVRAKNO2,BANFISEVRAKNO3," & vbNewLine & _
                "BANFISDOVTAR,BANFISBORCTOP,BANFISALACAKTOP,BANFISDOVBORCTOP,BANFISDOVALACAKTOP," & vbNewLine & _
                "BANFISHAZKOD,BANFISHAZTAR,BANFISHAZNOT," & vbNewLine & _
                "BANFISKONTKOD,BANFISKONTTAR,BANFISKONTNOT," & vbNewLine & _
                "BANFISONAYKOD,BANFISONAYTAR,BANFISONAYNOT," & vbNewLine & _
                "BANFISMASMER,BANFISTOPCARREFNO,BANFISTOPKASREFNO,BANFISSEVNO," & vbNewLine & _
                "BANFISISYKOD,BANFISDOVKOD,BANFISDOVTUR,BANFISDOVKUR,BANFISKARTDOVTOP,BANFISTRNTAR,BANFISTRNREFNO,BANFISTRNTIPI)" & vbNewLine & _
                "VALUES(" & Parametreler(Kmt, BANFISTAR.ToString("yyyyMMdd"), CStr(BANFISREFNO), CStr(BANFISTIPI)) & "," & vbNewLine & _
                Parametreler(Kmt, CStr(BANFISKAYONC), CStr(BANFISOZELFIS), CStr(BANFISKAYNAK), CStr(BANFISGCFLAG)) & "," & vbNewLine & _
                Parametreler(Kmt, CStr(BANFISKARREFNO), CStr(BANFISMUHREFNO), BANFISHESKOD, BANFISHESADI) & "," & vbNewLine & _
                Parametreler(Kmt, BANFISHESKARSIKOD, BANFISHESKARSIADI, BANFISOZKOD1, BANFISOZKOD2) & "," & vbNewLine & _
                Parametreler(Kmt, BANFISOZKOD3, BANFISACIKLAMA1, BANFISACIKLAMA2, BANFISACIKLAMA3) & "," & vbNewLine & _
                Parametreler(Kmt, BANFISEVRAKNO1, BANFISEVRAKNO2, BANFISEVRAKNO3) & "," & vbNewLine & _
                Parametreler(Kmt, If(BANFISDOVTAR.Year = 1, "", BANFISDOVTAR.ToString("yyyyMMdd"))) & "," & vbNewLine & _
                Parametreler(Kmt, BANFISBORCTOP.ToString.Replace(",", "."), BANFISALACAKTOP.ToString.Replace(",", ".")) & "," & vbNewLine & _
                Parametreler(Kmt, BANFISDOVBORCTOP.ToString.Replace(",", "."), BANFISDOVALACAKTOP.ToString.Replace(",", ".")) & "," & vbNewLine & _
                Parametreler(Kmt, BANFISHAZKOD, If(BANFISHAZTAR.Year = 1, "", BANFISHAZTAR.ToString("yyyyMMdd")), BANFISHAZNOT) & "," & vbNewLine & _
                Parametreler(Kmt, BANFISKONTKOD, If(BANFISKONTTAR.Year = 1, "", BANFISKONTTAR.ToString("yyyyMMdd")), BANFISKONTNOT) & "," & vbNewLine & _
                Parametreler(Kmt, BANFISONAYKOD, If(BANFISONAYTAR.Year = 1, "", BANFISONAYTAR.ToString("yyyyMMdd")), BANFISONAYNOT) & "," & vbNewLine & _
                Parametreler(Kmt, BANFISMASMER, CStr(BANFISTOPCARREFNO), CStr(BANFISTOPKASREFNO), CStr(BANFISSEVNO), BANFISISYKOD) & "," & vbNewLine & _
                Parametreler(Kmt, BANFISDOVKOD, BANFISDOVTUR, BANFISDOVKUR.ToString.Replace(",", "."), BANFISKARTDOVTOP.ToString.Replace(",", ".")) & "," & vbNewLine & _
                Parametreler(Kmt, If(BANFISTRNTAR.Year = 1, "", BANFISTRNTAR.ToString("yyyyMMdd")), CStr(BANFISTRNREFNO), CStr(BANFISTRNTIPI)) & ")"
            ' Sends the row with all its parameters; the returned row count is ignored.
            Kmt.ExecuteNonQuery()
            ' Leaves Kmt without parameters, as the other insert methods do after success.
            Kmt.Parameters.Clear()
        Catch ex As System.Exception
            ' Rethrows with the original stack trace; no rollback or cleanup happens in this
            ' method.
            Throw
        End Try
    End Sub


End Class
End Namespace
