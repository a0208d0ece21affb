' Holds groups of numeric codes in enums nested inside wrapper classes, plus one lookup that turns
' a dispatch-note code into its member name. The FatFisToplamKonu codes fall in separate bands: 1
' to 5, 101, 1001, and 2000 to 2001. Most IrsFisToplamKonu codes equal 6400 plus the number in
' their Description, for example SevkiyatTarihi 6410 with E-IRSALIYE(10).
Imports System.ComponentModel
Namespace IEnum
Public Class GetFatFisToplam

    Public Enum FatFisToplamKonu
        KalemIskYuz1 = 1
        KalemIskYuz2 = 2
        KalemIskYuz3 = 3
        KalemIskYuz4 = 4
        KalemIskYuz5 = 5
        KdvDegeri = 101
        DovizDegeri = 1001
        TahsilatOn = 2000
        TahsilatDagilimi = 2001
    End Enum

End Class


Public Class GetIrsFisToplam


    Enum IrsFisToplamKonu
        ''' <summary>
        ''' This is the only member outside the 6400-based range, and its Description uses a
        ''' different prefix.
        ''' </summary>
        <Description("FATURA ADRES(1)")> AdresFaturaTipNo = 80

        <Description("E-IRSALIYE(1)")> FaturaId = 6401
        <Description("E-IRSALIYE(2)")> ETTNo = 6402
        <Description("E-IRSALIYE(4)")> Senaryo = 6404
        <Description("E-IRSALIYE(10)")> SevkiyatTarihi = 6410
        <Description("E-IRSALIYE(11)")> SevkiyatSaati = 6411
        <Description("E-IRSALIYE(17)")> TasiyiciUnvani = 6417
        <Description("E-IRSALIYE(18)")> TasiyiciKimlikTipi = 6418
        <Description("E-IRSALIYE(19)")> TasiyiciVerHesNo = 6419
        <Description("E-IRSALIYE(20)")> TasiyiciPlaka = 6420
        <Description("E-IRSALIYE(21)")> SurucuAdi = 6421
        <Description("E-IRSALIYE(22)")> SurucuSoyadi = 6422
        <Description("E-IRSALIYE(23)")> SurucuVerHesNo = 6423
        <Description("E-IRSALIYE(24)")> SurucuPlaka = 6424
        <Description("E-IRSALIYE(353)")> TasiyiciTeslimEden = 6753
        <Description("E-IRSALIYE(354)")> GonderimSekli = 6754
        <Description("E-IRSALIYE(355)")> GonderimEPosta = 6755
        <Description("E-IRSALIYE(356)")> GonderimTelNo = 6756
        <Description("E-IRSALIYE(357)")> TasiyiciKodu = 6757
        <Description("E-IRSALIYE(358)")> SurucuKodu = 6758



    End Enum



    ''' <summary>
    ''' Returns the member name, not the Description text; for example, 6410 gives "SevkiyatTarihi".
    ''' A number that matches no member gives Nothing, not an exception.
    ''' </summary>
    Public Shared Function Baslik(ByVal Konu As IrsFisToplamKonu) As String
        Try
            Return [Enum].GetName(GetType(IrsFisToplamKonu), Konu)
        Catch ex As Exception
            Throw
        End Try
    End Function


End Class

''' <summary>
''' Both enums start at 1, so a stored number only has meaning together with the enum it came from.
''' </summary>
Public Class SirketLog

    Public Enum Konu
        Kart = 1
        Fis = 2
    End Enum

    Public Enum KayitTipi
        KartKodu = 1
        KartKodu2 = 2
        Fis = 3
        Fis2 = 4
    End Enum


End Class

End Namespace
