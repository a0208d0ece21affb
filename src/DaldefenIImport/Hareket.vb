' Writes imported movement rows into per-company SQL Server tables by building literal INSERT
' statements. Each public insert method takes one row's column values, a SqlCommand Kmt and a
' company database name Sirket. It fills Kmt.CommandText with an INSERT into that database's table
' and runs it with ExecuteNonQuery. Text values go through Tirnak and the database name through
' VeritabaniAdi; decimals are rendered with a dot separator and dates as yyyyMMdd. Nothing here
' opens a connection or starts a transaction, so Kmt must already carry an open connection and any
' transaction, and rows reach the server one call at a time, in call order.
Imports System.Data.SqlClient
Imports LanmeTo.IEnum

Namespace DaldefenIImport
''' <summary>
''' The insert methods read only their own arguments and the two shared helpers, so one instance can
''' serve any number of rows and companies. Calls that share one Kmt must not run at the same time,
''' because each sets CommandText and then executes it.
''' </summary>
Public Class Hareket
    Dim Cevir As DaldefenICevir
    ''' <summary>
    ''' Prepares a value for placement between the single quotes the statement builders wrap around
    ''' it, by doubling each embedded quote. For example, A'B becomes A''B, so the literal still
    ''' ends where the builder closes it instead of at the inner quote.
    ''' </summary>
    Private Shared Function Tirnak(Deger As String) As String
        ' Nothing stays Nothing here, and VB's & operator turns Nothing into an empty string. A
        ' missing text argument is therefore stored as '' rather than NULL.
        If Deger Is Nothing Then Return Nothing
        ' Only the single-quote character is rewritten; every other character, line breaks
        ' included, goes into the literal as it is.
        Return Deger.Replace("'", "''")
    End Function
    ''' <summary>
    ''' Produces the database part of the database..table name used by every INSERT. It wraps the
    ''' name in square brackets and doubles any closing bracket inside it, so the delimited
    ''' identifier cannot end early: Sirket ab]c yields [ab]]c].
    ''' </summary>
    Private Shared Function VeritabaniAdi(Ad As String) As String
        ' A null or empty name is returned as is rather than bracketed, so only the two dots are
        ' left in front of the table name in the statement.
        If String.IsNullOrEmpty(Ad) Then Return Ad
        ' Because nothing sits between the two dots, the table is looked up in the default schema
        ' of the connecting login inside that database.
        Return "[" & Ad.Replace("]", "]]") & "]"
    End Function
    ''' <summary>
    ''' Inserts one STKHAR row through the caller's Kmt. The column list and the VALUES list are
    ''' written in the same order. A column added or removed must change both at the same position,
    ''' or values land in the wrong columns or the server rejects the mismatched count. Every value,
    ''' numbers and flags included, is sent as a quoted string literal, which leaves the conversion
    ''' to each column's type to the server.
    ''' </summary>
    Public Sub Stok(STKHARTAR As Date, STKHARREFNO As Integer, STKHARTIPI As Integer, STKHARGCFLAG As EtaGcFlag,
          STKHARKAYONC As Integer, STKHARDEPO As EtaFlag, STKHAROZELFIS As EtaFlag, STKHARIADE As EtaFlag,
          STKHARKAYNAK As Moduller, STKHARCARKOD As String, STKHARREFNO2 As Integer, STKHARANADEPO As String, STKHARKARDEPO As String,
          STKHARSTKKOD As String, STKHARSTKCINS As String, STKHARSTKBRM As String, STKHARBARKOD As String, STKHAROZDESKOD As String,
          STKHARBENZERKOD As String, STKHARMIKTAR As Decimal, STKHARMIKTAR2 As Decimal, STKHARMIKTAR3 As Decimal, STKHARMIKTAR4 As Decimal, STKHARMIKTAR5 As Decimal, STKHARFIYAT As Decimal, STKHARTUTAR As Decimal,
          STKHARDOVKOD As String, STKHARDOVTUR As String, STKHARDOVTUTAR As Decimal, STKHAROZKOD As String, STKHARACIKLAMA As String, STKHARKDVYUZ As Decimal,
          STKHARISKYUZ1 As Decimal, STKHARISKYUZ2 As Decimal, STKHARISKYUZ3 As Decimal, STKHARISKYUZ4 As Decimal, STKHARISKYUZ5 As Decimal,
          STKHARISKYTUT1 As Decimal, STKHARISKYTUT2 As Decimal, STKHARISKYTUT3 As Decimal, STKHARISKYTUT4 As Decimal, STKHARISKYTUT5 As Decimal,
          STKHARISKGTUT1 As Decimal, STKHARISKGTUT2 As Decimal, STKHARISKGTUT3 As Decimal, STKHARISKGTUT4 As Decimal, STKHARISKGTUT5 As Decimal,
          STKHARDIGERIND As Decimal, STKHARTOPLAMIND As Decimal, STKHARKDVMATRAH As Decimal, STKHARKDVTUTAR As Decimal, STKHARTOPLAMTUT As Decimal,
          STKHARVADETAR As Date, STKHARACIKLAMA1 As String, STKHARACIKLAMA2 As String, STKHARACIKLAMA3 As String,
          STKHARPARTINO As String, STKHARMASMER As String, STKHARSERINO1 As String,
          STKHARSERINO2 As String, STKHARRB1 As Integer, STKHARRB2 As Integer, STKHARRB3 As Integer, STKHARRB4 As Integer, STKHARRB5 As Integer,
          STKHARFIYTIP As Integer, STKHARSIRANO As Integer, STKHARTOPLAMMAS As Decimal, STKHARNETTUTAR As Decimal, STKHARNETFIYAT As Decimal,
          STKHARMALIYET As Decimal, STKHAROTVMATRAH As Decimal, STKHAROTVORAN As Decimal, STKHAROTVFIYAT As Decimal,
          STKHARTOPOTV As Decimal, STKHAROTVTUTAR As Decimal, STKHARDOVFIYAT As Decimal, STKHAREBTEN As Decimal,
          STKHAREBTBOY As Decimal, STKHAREBTYUK As Decimal, STKHAREBTHCM As Decimal, STKHAREBTAGR As Decimal, STKHARDOVKUR As Decimal,
          Kmt As SqlCommand, Sirket As String)
        ' The Catch only rethrows, so nothing is rolled back or cleaned up here. After a failed
        ' insert, Kmt and any transaction on it are left exactly as they were for the caller to
        ' handle.
        Try
            ' Each Decimal is written with ToString in the current culture, and any comma is then
            ' swapped for a dot. Under a culture whose decimal separator is a comma, 1234,5
            ' becomes 1234.5, and Decimal's default format adds no group separators, so that comma
            ' can only be the decimal one. Dates use yyyyMMdd, an unseparated form SQL Server
            ' reads the same under any language or DATEFORMAT setting. The Year = 1 test catches
            ' an unset Date, which holds 0001-01-01.
            Kmt.CommandText = "INSERT INTO " & VeritabaniAdi(Sirket) & "..STKHAR(STKHARTAR,STKHARREFNO,STKHARTIPI,STKHARGCFLAG,STKHARKAYONC,STKHARDEPO," & vbNewLine &
                              "STKHAROZELFIS,STKHARIADE,STKHARKAYNAK,STKHARCARKOD,STKHARREFNO2,STKHARANADEPO,STKHARKARDEPO,STKHARSTKKOD,STKHARSTKCINS,STKHARSTKBRM," & vbNewLine &
                              "STKHARBARKOD,STKHAROZDESKOD,STKHARBENZERKOD,STKHARMIKTAR,STKHARMIKTAR2,STKHARMIKTAR3,STKHARMIKTAR4,STKHARMIKTAR5," & vbNewLine &
                              "STKHARFIYAT,STKHARTUTAR,STKHARDOVKOD,STKHARDOVTUR,STKHARDOVTUTAR,STKHAROZKOD,STKHARACIKLAMA,STKHARKDVYUZ,STKHARISKYUZ1,STKHARISKYUZ2,STKHARISKYUZ3," & vbNewLine &
                              "STKHARISKYUZ4,STKHARISKYUZ5,STKHARISKYTUT1,STKHARISKYTUT2,STKHARISKYTUT3,STKHARISKYTUT4,STKHARISKYTUT5," & vbNewLine &
                              "STKHARISKGTUT1,STKHARISKGTUT2,STKHARISKGTUT3,STKHARISKGTUT4,STKHARISKGTUT5,STKHARDIGERIND,STKHARTOPLAMIND," & vbNewLine &
                              "STKHARKDVMATRAH,STKHARKDVTUTAR,STKHARTOPLAMTUT,STKHARVADETAR,STKHARACIKLAMA1,STKHARACIKLAMA2,STKHARACIKLAMA3,STKHARPARTINO," & vbNewLine &
                              "STKHARMASMER,STKHARSERINO1,STKHARSERINO2,STKHARRB1,STKHARRB2,STKHARRB3,STKHARRB4,STKHARRB5," & vbNewLine &
                              "STKHARFIYTIP,STKHARSIRANO,STKHARTOPLAMMAS,STKHARNETTUTAR,STKHARNETFIYAT,STKHARMALIYET,STKHAROTVMATRAH,STKHAROTVORAN," & vbNewLine &
                              "STKHAROTVFIYAT,STKHARTOPOTV,STKHAROTVTUTAR,STKHARDOVFIYAT,STKHAREBTEN,STKHAREBTBOY,STKHAREBTYUK,STKHAREBTHCM,STKHAREBTAGR,STKHARDOVKUR)" & vbNewLine &
                              "VALUES('" & STKHARTAR.ToString("yyyyMMdd") & "','" & STKHARREFNO & "','" & STKHARTIPI & "','" & STKHARGCFLAG & "','" & STKHARKAYONC & "'," & vbNewLine &
                              "'" & STKHARDEPO & "','" & STKHAROZELFIS & "','" & STKHARIADE & "','" & STKHARKAYNAK & "','" & Tirnak(STKHARCARKOD) & "'," & vbNewLine &
                              "'" & STKHARREFNO2 & "','" & Tirnak(STKHARANADEPO) & "','" & Tirnak(STKHARKARDEPO) & "','" & Tirnak(STKHARSTKKOD) & "','" & Tirnak(STKHARSTKCINS) & "'," & vbNewLine &
                              "'" & Tirnak(STKHARSTKBRM) & "','" & Tirnak(STKHARBARKOD) & "','" & Tirnak(STKHAROZDESKOD) & "','" & Tirnak(STKHARBENZERKOD) & "','" & STKHARMIKTAR.ToString.Replace(",", ".") & "'," & vbNewLine &
                              "'" & STKHARMIKTAR2.ToString.Replace(",", ".") & "','" & STKHARMIKTAR3.ToString.Replace(",", ".") & "'," & vbNewLine &
                              "'" & STKHARMIKTAR4.ToString.Replace(",", ".") & "','" & STKHARMIKTAR5.ToString.Replace(",", ".") & "'," & vbNewLine &
                              "'" & STKHARFIYAT.ToString.Replace(",", ".") & "','" & STKHARTUTAR.ToString.Replace(",", ".") & "'," & vbNewLine &
                              "'" & Tirnak(STKHARDOVKOD) & "','" & Tirnak(STKHARDOVTUR) & "','" & STKHARDOVTUTAR.ToString.Replace(",", ".") & "','" & Tirnak(STKHAROZKOD) & "','" & Tirnak(STKHARACIKLAMA) & "'," & vbNewLine &
                              "'" & STKHARKDVYUZ.ToString.Replace(",", ".") & "'," & vbNewLine &
                              "'" & STKHARISKYUZ1.ToString.Replace(",", ".") & "','" & STKHARISKYUZ2.ToString.Replace(",", ".") & "','" & STKHARISKYUZ3.ToString.Replace(",", ".") & "'," & vbNewLine &
                              "'" & STKHARISKYUZ4.ToString.Replace(",", ".") & "','" & STKHARISKYUZ5.ToString.Replace(",", ".") & "'," & vbNewLine &
                              "'" & STKHARISKYTUT1.ToString.Replace(",", ".") & "','" & STKHARISKYTUT2.ToString.Replace(",", ".") & "','" & STKHARISKYTUT3.ToString.Replace(",", ".") & "'," & vbNewLine &
                              "'" & STKHARISKYTUT4.ToString.Replace(",", ".") & "','" & STKHARISKYTUT5.ToString.Replace(",", ".") & "'," & vbNewLine &
                              "'" & STKHARISKGTUT1.ToString.Replace(",", ".") & "','" & STKHARISKGTUT2.ToString.Replace(",", ".") & "','" & STKHARISKGTUT3.ToString.Replace(",", ".") & "'," & vbNewLine &
                              "'" & STKHARISKGTUT4.ToString.Replace(",", ".") & "','" & STKHARISKGTUT5.ToString.Replace(",", ".") & "'," & vbNewLine &
                              "'" & STKHARDIGERIND.ToString.Replace(",", ".") & "','" & STKHARTOPLAMIND.ToString.Replace(",", ".") & "'," & vbNewLine &
                              "'" & STKHARKDVMATRAH.ToString.Replace(",", ".") & "','" & STKHARKDVTUTAR.ToString.Replace(",", ".") & "','" & STKHARTOPLAMTUT.ToString.Replace(",", ".") & "'," & vbNewLine &
                              "'" & If(STKHARVADETAR.Year = 1, "", STKHARVADETAR.ToString("yyyyMMdd")) & "'," & vbNewLine &
                              "'" & Tirnak(STKHARACIKLAMA1) & "','" & Tirnak(STKHARACIKLAMA2) & "','" & Tirnak(STKHARACIKLAMA3) & "'," & vbNewLine &
                              "'" & Tirnak(STKHARPARTINO) & "','" & Tirnak(STKHARMASMER) & "','" & Tirnak(STKHARSERINO1) & "','" & Tirnak(STKHARSERINO2) & "'," & vbNewLine &
                              "'" & STKHARRB1 & "','" & STKHARRB2 & "','" & STKHARRB3 & "','" & STKHARRB4 & "','" & STKHARRB5 & "'," & vbNewLine &
                              "'" & STKHARFIYTIP & "','" & STKHARSIRANO & "'," & vbNewLine &
                              "'" & STKHARTOPLAMMAS.ToString.Replace(",", ".") & "'," & vbNewLine &
                              "'" & STKHARNETTUTAR.ToString.Replace(",", ".") & "'," & vbNewLine &
                              "'" & STKHARNETFIYAT.ToString.Replace(",", ".") & "'," & vbNewLine &
                              "'" & STKHARMALIYET.ToString.Replace(",", ".") & "'," & vbNewLine &
                              "'" & STKHAROTVMATRAH.ToString.Replace(",", ".") & "'," & vbNewLine &
                              "'" & STKHAROTVORAN.ToString.Replace(",", ".") & "'," & vbNewLine &
                              "'" & STKHAROTVFIYAT.ToString.Replace(",", ".") & "'," & vbNewLine &
                              "'" & STKHARTOPOTV.ToString.Replace(",", ".") & "'," & vbNewLine &
                              "'" & STKHAROTVTUTAR.ToString.Replace(",", ".") & "'," & vbNewLine &
                              "'" & STKHARDOVFIYAT.ToString.Replace(",", ".") & "'," & vbNewLine &
                              "'" & STKHAREBTEN.ToString.Replace(",", ".") & "'," & vbNewLine &
                              "'" & STKHAREBTBOY.ToString.Replace(",", ".") & "'," & vbNewLine &
                              "'" & STKHAREBTYUK.ToString.Replace(",", ".") & "'," & vbNewLine &
                              "'" & STKHAREBTHCM.ToString.Replace(",", ".") & "'," & vbNewLine &
                              "'" & STKHAREBTAGR.ToString.Replace(",", ".") & "'," & vbNewLine &
                              "'" & STKHARDOVKUR.ToString.Replace(",", ".") & "')"
            ' Runs the statement on whatever connection and transaction Kmt already has. The
            ' affected-row count it returns is discarded, so the method signals success only by
            ' not throwing.
            Kmt.ExecuteNonQuery()
        Catch ex As Exception
            ' Throw with no argument rethrows ex with its original stack trace, so the caller sees
            ' where inside ExecuteNonQuery the failure arose.
            Throw
        End Try
    End Sub
    ''' <summary>
    ''' Inserts one CARHAR row through the caller's Kmt. As in Stok and Kasa, an unset (year 1)
    ''' CARHARVADETAR or CARHARVALORTAR is sent as an empty string.
    ''' </summary>
    Public Sub Cari(CARHARTAR As Date, CARHARREFNO As Integer, CARHARTIPI As Integer, CARHARKAYONC As Integer,
                     CARHAROZELFIS As EtaFlag, CARHARKAYNAK As Moduller, CARHARKARREFNO As Integer,
                     CARHARMUHREFNO As Integer, CARHARCARKOD As String, CARHARCARUNVAN As String,
                     CARHARCARKARSIKOD As String, CARHARCARKARSIUNVAN As String, CARHARSIRANO As Integer,
                     CARHARISTIPNO As Integer, CARHARISTIPKOD As String, CARHAREVRAKNO As String,
                     CARHARACIKLAMA As String, CARHARGCFLAG As EtaGcFlag, CARHARTUTAR As Decimal,
                     CARHARDOVKOD As String, CARHARDOVTUR As String, CARHARDOVTUTAR As Decimal,
                     CARHARVADETAR As Date, CARHARVALORTAR As Date, CARHAROZKOD As String,
                     CARHARCSKENDI As EtaFlag, CARHARODENDI As EtaFlag, CARHARACIKLAMA1 As String,
                     CARHARACIKLAMA2 As String, CARHARACIKLAMA3 As String, CARHARMUHKOD As String,
                     CARHARMASMER As String, CARHARIADEFLAG As EtaFlag, CARHARKDVTUTAR As Decimal,
                     CARHARTOPREFNO As Integer, CARHARDOVKUR As Decimal, CARHARODENEN As Decimal,
                     CARHARKALAN As Decimal, Kmt As SqlCommand, Sirket As String)
        ' Any server error, such as a failed conversion of one of the quoted values into its
        ' column type, reaches the caller unchanged through the rethrowing Catch.
        Try
            ' CARHARTAR is formatted with no year-1 test, unlike the due and value dates. An unset
            ' CARHARTAR is therefore sent as 00010101 rather than an empty string. Amounts follow
            ' the same dot rule as in Stok: a CARHARTUTAR of 1500,75 under a comma culture is sent
            ' as '1500.75'. The party names and account codes pass through Tirnak, so names with
            ' apostrophes keep them.
            Kmt.CommandText = "INSERT INTO " & VeritabaniAdi(Sirket) & "..CARHAR(CARHARTAR,CARHARREFNO,CARHARTIPI," & vbNewLine &
                               "CARHARKAYONC,CARHAROZELFIS,CARHARKAYNAK,CARHARKARREFNO," & vbNewLine &
                               "CARHARMUHREFNO,CARHARCARKOD,CARHARCARUNVAN," & vbNewLine &
                               "CARHARCARKARSIKOD,CARHARCARKARSIUNVAN," & vbNewLine &
                               "CARHARSIRANO,CARHARISTIPNO,CARHARISTIPKOD," & vbNewLine &
                               "CARHAREVRAKNO,CARHARACIKLAMA,CARHARGCFLAG," & vbNewLine &
                               "CARHARTUTAR,CARHARDOVKOD,CARHARDOVTUR,CARHARDOVTUTAR," & vbNewLine &
                               "CARHARVADETAR,CARHARVALORTAR,CARHAROZKOD,CARHARCSKENDI,CARHARODENDI," & vbNewLine &
                               "CARHARACIKLAMA1,CARHARACIKLAMA2,CARHARACIKLAMA3,CARHARMUHKOD,CARHARMASMER," & vbNewLine &
                               "CARHARIADEFLAG,CARHARKDVTUTAR,CARHARTOPREFNO,CARHARDOVKUR,CARHARODENEN,CARHARKALAN)" & vbNewLine &
                               "VALUES('" & CARHARTAR.ToString("yyyyMMdd") & "','" & CARHARREFNO & "','" & CARHARTIPI & "'," & vbNewLine &
                               "'" & CARHARKAYONC & "','" & CARHAROZELFIS & "','" & CARHARKAYNAK & "','" & CARHARKARREFNO & "'," & vbNewLine &
                               "'" & CARHARMUHREFNO & "','" & Tirnak(CARHARCARKOD) & "','" & Tirnak(CARHARCARUNVAN) & "','" & Tirnak(CARHARCARKARSIKOD) & "'," & vbNewLine &
                               "'" & Tirnak(CARHARCARKARSIUNVAN) & "','" & CARHARSIRANO & "','" & CARHARISTIPNO & "','" & Tirnak(CARHARISTIPKOD) & "'," & vbNewLine &
                               "'" & Tirnak(CARHAREVRAKNO) & "','" & Tirnak(CARHARACIKLAMA) & "','" & CARHARGCFLAG & "','" & CARHARTUTAR.ToString.Replace(",", ".") & "'," & vbNewLine &
                               "'" & Tirnak(CARHARDOVKOD) & "','" & Tirnak(CARHARDOVTUR) & "','" & CARHARDOVTUTAR.ToString.Replace(",", ".") & "'," & vbNewLine &
                               "'" & If(CARHARVADETAR.Year = 1, "", CARHARVADETAR.ToString("yyyyMMdd")) & "','" & If(CARHARVALORTAR.Year = 1, "", CARHARVALORTAR.ToString("yyyyMMdd")) & "','" & Tirnak(CARHAROZKOD) & "'," & vbNewLine &
                               "'" & CARHARCSKENDI & "','" & CARHARODENDI & "','" & Tirnak(CARHARACIKLAMA1) & "','" & Tirnak(CARHARACIKLAMA2) & "','" & Tirnak(CARHARACIKLAMA3) & "'," & vbNewLine &
                               "'" & Tirnak(CARHARMUHKOD) & "','" & Tirnak(CARHARMASMER) & "','" & CARHARIADEFLAG & "','" & CARHARKDVTUTAR.ToString.Replace(",", ".") & "'," & vbNewLine &
                               "'" & CARHARTOPREFNO & "','" & CARHARDOVKUR.ToString.Replace(",", ".") & "','" & CARHARODENEN.ToString.Replace(",", ".") & "'," & vbNewLine &
                               "'" & CARHARKALAN.ToString.Replace(",", ".") & "')"
            ' CommandText is replaced on every call, so a Kmt shared across the insert methods
            ' only ever holds the last statement built. The previous row must already have been
            ' executed before the next method is called.
            Kmt.ExecuteNonQuery()
        Catch ex As Exception
            Throw
        End Try
    End Sub
    ''' <summary>
    ''' Inserts one FATHAR row through the caller's Kmt. An unset (year 1) FATHARVADETAR is sent as
    ''' an empty string. FATHARFIYTIP and FATHARTOPLAMMAS arrive as String here, while Stok takes
    ''' its counterparts as Integer and Decimal.
    ''' </summary>
    Public Sub Fatura(FATHARTAR As Date, FATHARREFNO As Integer, FATHARTIPI As Integer, FATHARGCFLAG As EtaGcFlag,
          FATHARKAYONC As Integer, FATHARIPTALFLAG As EtaFlag, FATHARKAYNAK As Moduller,
          FATHARIADE As EtaFlag, FATHARCARKOD As String, FATHARSIRANO As Integer, FATHARKODTIP As Integer,
          FATHARSTKKOD As String, FATHARSTKCINS As String, FATHARSTKBRM As String, FATHARDEPOKOD As String, FATHARBARKOD As String,
          FATHAROZDESKOD As String, FATHARBENZERKOD As String, FATHARMIKTAR As Decimal, FATHARMIKTAR2 As Decimal,
          FATHARMIKTAR3 As Decimal, FATHARMIKTAR4 As Decimal, FATHARMIKTAR5 As Decimal, FATHARFIYTIP As String,
          FATHARFIYAT As Decimal, FATHARTUTAR As Decimal, FATHARDOVKOD As String, FATHARDOVTUR As String,
          FATHARDOVTUTAR As Decimal, FATHAROZKOD As String, FATHARACIKLAMA As String, FATHARKDVYUZ As Decimal,
          FATHARISKYUZ1 As Decimal, FATHARISKYUZ2 As Decimal, FATHARISKYUZ3 As Decimal,
          FATHARISKYUZ4 As Decimal, FATHARISKYUZ5 As Decimal, FATHARISKYTUT1 As Decimal,
          FATHARISKYTUT2 As Decimal, FATHARISKYTUT3 As Decimal, FATHARISKYTUT4 As Decimal,
          FATHARISKYTUT5 As Decimal, FATHARISKGTUT1 As Decimal, FATHARISKGTUT2 As Decimal,
          FATHARISKGTUT3 As Decimal, FATHARISKGTUT4 As Decimal, FATHARISKGTUT5 As Decimal,
          FATHARDIGERIND As Decimal, FATHARTOPLAMIND As Decimal, FATHARKDVMATRAH As Decimal,
          FATHARKDVTUTAR As Decimal, FATHARTOPLAMTUT As Decimal, FATHARVADETAR As Date, FATHARACIKLAMA1 As String,
          FATHARACIKLAMA2 As String, FATHARACIKLAMA3 As String, FATHARPARTINO As String, FATHARMASMER As String,
          FATHARSERINO1 As String, FATHARSERINO2 As String, FATHARRB1 As Integer, FATHARRB2 As Integer,
          FATHARRB3 As Integer, FATHARRB4 As Integer, FATHARRB5 As Integer, FATHARSATKOD As String,
          FATHARODEMEKOD As String, FATHARTOPLAMMAS As String, FATHARNETTUTAR As Decimal, FATHARNETFIYAT As Decimal,
          FATHARMALIYET As Decimal, FATHAROTVMATRAH As Decimal, FATHAROTVORAN As Decimal, FATHAROTVFIYAT As Decimal, FATHARTOPOTV As Decimal,
          FATHAROTVTUTAR As Decimal, FATHARMUHKOD As String, FATHARMUHYANIND As Decimal,
          FATHARMUHYANMAS As Decimal, FATHARDOVFIYAT As Decimal, FATHAREBTEN As Decimal, FATHAREBTBOY As Decimal,
          FATHAREBTYUK As Decimal, FATHAREBTHCM As Decimal, FATHAREBTAGR As Decimal, FATHARDOVKUR As Decimal, Kmt As SqlCommand, Sirket As String)
        ' As in the other insert methods, exceptions are rethrown as they are, so a caller
        ' inserting several related rows decides itself whether to undo the earlier ones.
        Try
            Kmt.CommandText = "INSERT INTO " & VeritabaniAdi(Sirket) & "..FATHAR(" & vbNewLine &
                              "/*1*/FATHARTAR,FATHARREFNO,FATHARTIPI," & vbNewLine &
                              "FATHARGCFLAG ,FATHARKAYONC," & vbNewLine &
                              "FATHARIPTALFLAG,FATHARKAYNAK,FATHARIADE,FATHARCARKOD,FATHARSIRANO,FATHARKODTIP,FATHARSTKKOD,FATHARSTKCINS,FATHARSTKBRM,FATHARDEPOKOD," & vbNewLine &
                              "FATHARBARKOD,FATHAROZDESKOD ,FATHARBENZERKOD,FATHARMIKTAR,FATHARMIKTAR2,FATHARMIKTAR3,FATHARMIKTAR4,FATHARMIKTAR5," & vbNewLine &
                              "FATHARFIYTIP,FATHARFIYAT,FATHARTUTAR,FATHARDOVKOD,FATHARDOVTUR,FATHARDOVTUTAR,FATHAROZKOD,FATHARACIKLAMA,FATHARKDVYUZ," & vbNewLine &
                              "FATHARISKYUZ1,FATHARISKYUZ2,FATHARISKYUZ3,FATHARISKYUZ4,FATHARISKYUZ5,FATHARISKYTUT1,FATHARISKYTUT2,FATHARISKYTUT3,FATHARISKYTUT4,FATHARISKYTUT5," & vbNewLine &
                              "FATHARISKGTUT1,FATHARISKGTUT2,FATHARISKGTUT3,FATHARISKGTUT4,FATHARISKGTUT5,FATHARDIGERIND,FATHARTOPLAMIND,FATHARKDVMATRAH,FATHARKDVTUTAR,FATHARTOPLAMTUT," & vbNewLine &
                              "FATHARVADETAR,FATHARACIKLAMA1,FATHARACIKLAMA2,FATHARACIKLAMA3,FATHARPARTINO,FATHARMASMER,FATHARSERINO1,FATHARSERINO2,FATHARRB1,FATHARRB2,FATHARRB3,FATHARRB4,FATHARRB5," & vbNewLine &
                              "FATHARSATKOD,FATHARODEMEKOD,FATHARTOPLAMMAS,FATHARNETTUTAR,FATHARNETFIYAT,FATHARMALIYET," & vbNewLine &
                              "FATHAROTVMATRAH,FATHAROTVORAN,FATHAROTVFIYAT,FATHARTOPOTV,FATHAROTVTUTAR,FATHARMUHKOD," & vbNewLine &
                              "FATHARMUHYANIND,FATHARMUHYANMAS,FATHARDOVFIYAT,FATHAREBTEN,FATHAREBTBOY,FATHAREBTYUK," & vbNewLine &
                              "FATHAREBTHCM,FATHAREBTAGR,FATHARDOVKUR)" & vbNewLine &
                              "VALUES('" & FATHARTAR.ToString("yyyyMMdd") & "','" & FATHARREFNO & "','" & FATHARTIPI & "'," & vbNewLine &
                              "'" & FATHARGCFLAG & "','" & FATHARKAYONC & "','" & FATHARIPTALFLAG & "','" & FATHARKAYNAK & "','" & FATHARIADE & "'," & vbNewLine &
                              "'" & Tirnak(FATHARCARKOD) & "','" & FATHARSIRANO & "','" & FATHARKODTIP & "','" & Tirnak(FATHARSTKKOD) & "','" & Tirnak(FATHARSTKCINS) & "'," & vbNewLine &
                              "'" & Tirnak(FATHARSTKBRM) & "','" & Tirnak(FATHARDEPOKOD) & "','" & Tirnak(FATHARBARKOD) & "','" & Tirnak(FATHAROZDESKOD) & "','" & Tirnak(FATHARBENZERKOD) & "'," & vbNewLine &
                              "'" & FATHARMIKTAR.ToString.Replace(",", ".") & "','" & FATHARMIKTAR2.ToString.Replace(",", ".") & "','" & FATHARMIKTAR3.ToString.Replace(",", ".") & "'," & vbNewLine &
                              "'" & FATHARMIKTAR4.ToString.Replace(",", ".") & "','" & FATHARMIKTAR5.ToString.Replace(",", ".") & "','" & Tirnak(FATHARFIYTIP) & "'," & vbNewLine &
                              "'" & FATHARFIYAT.ToString.Replace(",", ".") & "','" & FATHARTUTAR.ToString.Replace(",", ".") & "','" & Tirnak(FATHARDOVKOD) & "','" & Tirnak(FATHARDOVTUR) & "'," & vbNewLine &
                              "'" & FATHARDOVTUTAR.ToString.Replace(",", ".") & "','" & Tirnak(FATHAROZKOD) & "','" & Tirnak(FATHARACIKLAMA) & "','" & FATHARKDVYUZ.ToString.Replace(",", ".") & "'," & vbNewLine &
                              "'" & FATHARISKYUZ1.ToString.Replace(",", ".") & "','" & FATHARISKYUZ2.ToString.Replace(",", ".") & "','" & FATHARISKYUZ3.ToString.Replace(",", ".") & "'," & vbNewLine &
                              "'" & FATHARISKYUZ4.ToString.Replace(",", ".") & "','" & FATHARISKYUZ5.ToString.Replace(",", ".") & "','" & FATHARISKYTUT1.ToString.Replace(",", ".") & "'," & vbNewLine &
                              "'" & FATHARISKYTUT2.ToString.Replace(",", ".") & "','" & FATHARISKYTUT3.ToString.Replace(",", ".") & "','" & FATHARISKYTUT4.ToString.Replace(",", ".") & "'," & vbNewLine &
                              "'" & FATHARISKYTUT5.ToString.Replace(",", ".") & "','" & FATHARISKGTUT1.ToString.Replace(",", ".") & "','" & FATHARISKGTUT2.ToString.Replace(",", ".") & "'," & vbNewLine &
                              "'" & FATHARISKGTUT3.ToString.Replace(",", ".") & "','" & FATHARISKGTUT4.ToString.Replace(",", ".") & "','" & FATHARISKGTUT5.ToString.Replace(",", ".") & "'," & vbNewLine &
                              "'" & FATHARDIGERIND.ToString.Replace(",", ".") & "','" & FATHARTOPLAMIND.ToString.Replace(",", ".") & "','" & FATHARKDVMATRAH.ToString.Replace(",", ".") & "'," & vbNewLine &
                              "'" & FATHARKDVTUTAR.ToString.Replace(",", ".") & "','" & FATHARTOPLAMTUT.ToString.Replace(",", ".") & "','" & If(FATHARVADETAR.Year = 1, "", FATHARVADETAR.ToString("yyyyMMdd")) & "'," & vbNewLine &
                              "'" & Tirnak(FATHARACIKLAMA1) & "','" & Tirnak(FATHARACIKLAMA2) & "','" & Tirnak(FATHARACIKLAMA3) & "','" & Tirnak(FATHARPARTINO) & "','" & Tirnak(FATHARMASMER) & "','" & Tirnak(FATHARSERINO1) & "'," & vbNewLine &
                              "'" & Tirnak(FATHARSERINO2) & "','" & FATHARRB1 & "','" & FATHARRB2 & "','" & FATHARRB3 & "','" & FATHARRB4 & "','" & FATHARRB5 & "','" & Tirnak(FATHARSATKOD) & "'," & vbNewLine &
                              "'" & Tirnak(FATHARODEMEKOD) & "','" & Tirnak(FATHARTOPLAMMAS.ToString.Replace(",", ".")) & "','" & FATHARNETTUTAR.ToString.Replace(",", ".") & "','" & FATHARNETFIYAT.ToString.Replace(",", ".") & "'," & vbNewLine &
                              "'" & FATHARMALIYET.ToString.Replace(",", ".") & "','" & FATHAROTVMATRAH.ToString.Replace(",", ".") & "','" & FATHAROTVORAN.ToString.Replace(",", ".") & "'," & vbNewLine &
                              "'" & FATHAROTVFIYAT.ToString.Replace(",", ".") & "','" & FATHARTOPOTV.ToString.Replace(",", ".") & "','" & FATHAROTVTUTAR.ToString.Replace(",", ".") & "'," & vbNewLine &
                              "'" & Tirnak(FATHARMUHKOD) & "','" & FATHARMUHYANIND.ToString.Replace(",", ".") & "','" & FATHARMUHYANMAS.ToString.Replace(",", ".") & "','" & FATHARDOVFIYAT.ToString.Replace(",", ".") & "'," & vbNewLine &
                              "'" & FATHAREBTEN.ToString.Replace(",", ".") & "','" & FATHAREBTBOY.ToString.Replace(",", ".") & "','" & FATHAREBTYUK.ToString.Replace(",", ".") & "'," & vbNewLine &
                              "'" & FATHAREBTHCM.ToString.Replace(",", ".") & "','" & FATHAREBTAGR.ToString.Replace(",", ".") & "','" & FATHARDOVKUR.ToString.Replace(",", ".") & "')"
            ' Any SqlException raised while the row is written, including a timeout set on Kmt by
            ' the caller, passes through the Catch unchanged.
            Kmt.ExecuteNonQuery()
        Catch ex As Exception
            Throw
        End Try
    End Sub
    Public Sub Muhasebe()
    End Sub
    ''' <summary>
    ''' Inserts one KASAHAR row through the caller's Kmt; the table name is KASAHAR, while its
    ''' columns use the KASHAR prefix. KASHARVADETAR comes last in the parameter list, the column
    ''' list and the VALUES list, and an unset (year 1) value is sent as an empty string. KASHARTAR
    ''' is always formatted, so an unset value goes as 00010101.
    ''' </summary>
    Public Sub Kasa(KASHARTAR As Date, KASHARREFNO As Integer, KASHARTIPI As Integer, KASHARKAYONC As Integer,
                     KASHAROZELFIS As EtaFlag, KASHARKAYNAK As Moduller, KASHARGCFLAG As EtaGcFlag,
                     KASHARKARREFNO As Integer, KASHARMUHREFNO As Integer, KASHARKASKOD As String,
                     KASHARKASADI As String, KASHARKASKARSIKOD As String, KASHARKASKARSIADI As String,
                     KASHARSIRANO As Integer, KASHARISTIPNO As Integer, KASHARISTIPKOD As String,
                     KASHARCARKOD As String, KASHARCARUNVAN As String, KASHARMUHKOD As String,
                     KASHARMUHADI As String, KASHAREVRAKNO As String, KASHARACIKLAMA As String,
                     KASHARTUTAR As Decimal, KASHARDOVKOD As String, KASHARDOVTUR As String,
                     KASHARDOVTUTAR As Decimal, KASHAROZKOD As String,
                     KASHARACIKLAMA1 As String, KASHARACIKLAMA2 As String, KASHARACIKLAMA3 As String,
                     KASHARMASMER As String, KASHARTOPCARREFNO As Integer, KASHARTOPREFNO As Integer,
                     KASHARNETTUTAR As Decimal, KASHARDOVKUR As Decimal, KASHARVADETAR As Date, Kmt As SqlCommand, Sirket As String)
        ' The rethrowing Catch leaves error handling, and any rollback of a transaction on Kmt,
        ' entirely to the caller.
        Try
            ' The lower-case values keyword is equivalent to VALUES, since T-SQL keywords are not
            ' case sensitive. Net amounts and rates use the same culture-then-dot rendering as
            ' Stok, so a KASHARDOVKUR of 32,1 under a comma culture is sent as '32.1'. The integer
            ' reference numbers KASHARTOPCARREFNO and KASHARTOPREFNO are concatenated directly.
            Kmt.CommandText = "INSERT INTO " & VeritabaniAdi(Sirket) & "..KASAHAR(KASHARTAR,KASHARREFNO,KASHARTIPI," & vbNewLine &
                               "KASHARKAYONC,KASHAROZELFIS,KASHARKAYNAK,KASHARGCFLAG,KASHARKARREFNO,KASHARMUHREFNO," & vbNewLine &
                               "KASHARKASKOD,KASHARKASADI,KASHARKASKARSIKOD,KASHARKASKARSIADI,KASHARSIRANO,KASHARISTIPNO," & vbNewLine &
                               "KASHARISTIPKOD,KASHARCARKOD,KASHARCARUNVAN,KASHARMUHKOD,KASHARMUHADI,KASHAREVRAKNO," & vbNewLine &
                               "KASHARACIKLAMA,KASHARTUTAR,KASHARDOVKOD,KASHARDOVTUR,KASHARDOVTUTAR,KASHAROZKOD," & vbNewLine &
                               "KASHARACIKLAMA1,KASHARACIKLAMA2,KASHARACIKLAMA3,KASHARMASMER,KASHARTOPCARREFNO,KASHARTOPREFNO,KASHARNETTUTAR,KASHARDOVKUR,KASHARVADETAR)" & vbNewLine &
                               "values('" & KASHARTAR.ToString("yyyyMMdd") & "','" & KASHARREFNO & "','" & KASHARTIPI & "'," & vbNewLine &
                               "'" & KASHARKAYONC & "','" & KASHAROZELFIS & "','" & KASHARKAYNAK & "','" & KASHARGCFLAG & "'," & vbNewLine &
                               "'" & KASHARKARREFNO & "','" & KASHARMUHREFNO & "','" & Tirnak(KASHARKASKOD) & "','" & Tirnak(KASHARKASADI) & "'," & vbNewLine &
                               "'" & Tirnak(KASHARKASKARSIKOD) & "','" & Tirnak(KASHARKASKARSIADI) & "','" & KASHARSIRANO & "','" & KASHARISTIPNO & "'," & vbNewLine &
                               "'" & Tirnak(KASHARISTIPKOD) & "','" & Tirnak(KASHARCARKOD) & "','" & Tirnak(KASHARCARUNVAN) & "','" & Tirnak(KASHARMUHKOD) & "'," & vbNewLine &
                               "'" & Tirnak(KASHARMUHADI) & "','" & Tirnak(KASHAREVRAKNO) & "','" & Tirnak(KASHARACIKLAMA) & "','" & KASHARTUTAR.ToString.Replace(",", ".") & "'," & vbNewLine &
                               "'" & Tirnak(KASHARDOVKOD) & "','" & Tirnak(KASHARDOVTUR) & "','" & KASHARDOVTUTAR.ToString.Replace(",", ".") & "'," & vbNewLine &
                               "'" & Tirnak(KASHAROZKOD) & "','" & Tirnak(KASHARACIKLAMA1) & "','" & Tirnak(KASHARACIKLAMA2) & "','" & Tirnak(KASHARACIKLAMA3) & "'," & vbNewLine &
                               "'" & Tirnak(KASHARMASMER) & "','" & KASHARTOPCARREFNO & "','" & KASHARTOPREFNO & "','" & KASHARNETTUTAR.ToString.Replace(",", ".") & "'," & vbNewLine &
                               "'" & KASHARDOVKUR.ToString.Replace(",", ".") & "','" & If(KASHARVADETAR.Year = 1, "", KASHARVADETAR.ToString("yyyyMMdd")) & "')"
            ' Writes the single row. If Kmt has a transaction, the row stays pending until the
            ' caller commits it; otherwise it is stored as soon as this returns.
            Kmt.ExecuteNonQuery()
        Catch ex As Exception
            Throw
        End Try
    End Sub
End Class
End Namespace
