' Defines, per module, the numbered kinds of special code and definition list, with each member
' carrying a Turkish display label in a DescriptionAttribute. Every enum starts at 1 and most
' members count up implicitly, so the same number means different things in different enums. A
' stored value therefore identifies a kind only together with its enum. Reordering or inserting
' members shifts every implicitly numbered value after them, which changes what previously stored
' numbers refer to.
Namespace IEnum
''' <summary>
''' Has no members of its own, only the nested enums.
''' </summary>
Public Class GetOzKodKonu

    ''' <summary>
    ''' KartOzelKod1 to 5 take 1 to 5, FisOzelKod1 to 3 take 6 to 8, and HareketOzelKod takes 9.
    ''' CariGrup through TahsilatGruplari follow as 10 to 17, all by implicit counting.
    ''' </summary>
    Public Enum Cari
        <System.ComponentModel.Description("Cari Kart Özel Kod 1")> KartOzelKod1 = 1
        <System.ComponentModel.Description("Cari Kart Özel Kod 2")> KartOzelKod2
        <System.ComponentModel.Description("Cari Kart Özel Kod 3")> KartOzelKod3
        <System.ComponentModel.Description("Cari Kart Özel Kod 4")> KartOzelKod4
        <System.ComponentModel.Description("Cari Kart Özel Kod 5")> KartOzelKod5
        <System.ComponentModel.Description("Cari Fiş Özel Kod 1")> FisOzelKod1
        <System.ComponentModel.Description("Cari Fiş Özel Kod 2")> FisOzelKod2
        <System.ComponentModel.Description("Cari Fiş Özel Kod 3")> FisOzelKod3
        <System.ComponentModel.Description("Cari Fiş Kalem Özel Kod")> HareketOzelKod

        <System.ComponentModel.Description("Müşteri/Satıcı Grupları")> CariGrup
        <System.ComponentModel.Description("Sektörler")> Sektorler
        <System.ComponentModel.Description("Bölgeler")> Bolgeler
        <System.ComponentModel.Description("Dereceler")> Dereceler
        <System.ComponentModel.Description("Uyarılar")> Uyarilar
        <System.ComponentModel.Description("Banka Hesap Kodları")> BankaHesapKodlari
        <System.ComponentModel.Description("Kara Liste")> KaraListe
        <System.ComponentModel.Description("Tahsilat Grupları")> TahsilatGruplari

    End Enum

    ''' <summary>
    ''' Uses the same 1 to 9 layout as Cari for the Kart, Fis and Hareket members. DepartmanKodlari,
    ''' ReyonKodlari and RafKodlari continue at 10, 11 and 12.
    ''' </summary>
    Public Enum Stok
        <System.ComponentModel.Description("Stok Kart Özel Kod 1")> KartOzelKod1 = 1
        <System.ComponentModel.Description("Stok Kart Özel Kod 2")> KartOzelKod2
        <System.ComponentModel.Description("Stok Kart Özel Kod 3")> KartOzelKod3
        <System.ComponentModel.Description("Stok Kart Özel Kod 4")> KartOzelKod4
        <System.ComponentModel.Description("Stok Kart Özel Kod 5")> KartOzelKod5
        <System.ComponentModel.Description("Stok Fiş Özel Kod 1")> FisOzelKod1
        <System.ComponentModel.Description("Stok Fiş Özel Kod 2")> FisOzelKod2
        <System.ComponentModel.Description("Stok Fiş Özel Kod 3")> FisOzelKod3
        <System.ComponentModel.Description("Stok Fiş Kalem Özel Kod")> HareketOzelKod
        <System.ComponentModel.Description("Departman Kodları")> DepartmanKodlari
        <System.ComponentModel.Description("Reyon Kodları")> ReyonKodlari
        <System.ComponentModel.Description("Raf Kodları")> RafKodlari


    End Enum

    ''' <summary>
    ''' Only KartOzelKod1 is explicit among the first five, so the Depo members take 1 to 5. The
    ''' Parti and RbBoyut groups are then set explicitly.
    ''' </summary>
    Public Enum StokII
        <System.ComponentModel.Description("Depo Kart Özel Kod 1")> KartOzelKod1 = 1
        <System.ComponentModel.Description("Depo Kart Özel Kod 2")> KartOzelKod2
        <System.ComponentModel.Description("Depo Kart Özel Kod 3")> KartOzelKod3
        <System.ComponentModel.Description("Depo Kart Özel Kod 4")> KartOzelKod4
        <System.ComponentModel.Description("Depo Kart Özel Kod 5")> KartOzelKod5

        <System.ComponentModel.Description("Parti Kart Özel Kod 1")> PartiOzelKod1 = 6
        <System.ComponentModel.Description("Parti Kart Özel Kod 2")> PartiOzelKod2 = 7
        <System.ComponentModel.Description("Parti Kart Özel Kod 3")> PartiOzelKod3 = 8
        <System.ComponentModel.Description("Parti Kart Özel Kod 4")> PartiOzelKod4 = 9
        <System.ComponentModel.Description("Parti Kart Özel Kod 5")> PartiOzelKod5 = 10

        ''' <summary>
        ''' These members share the values 6 to 10 with the Parti members, so for example
        ''' PartiOzelKod1 = RbBoyutOzelKod1 is True. Converting 6 back to a name or label yields
        ''' only one of the two.
        ''' </summary>
        <System.ComponentModel.Description("R/B Boyut Özel Kod 1")> RbBoyutOzelKod1 = 6
        <System.ComponentModel.Description("R/B Boyut Özel Kod 2")> RbBoyutOzelKod2 = 7
        <System.ComponentModel.Description("R/B Boyut Özel Kod 3")> RbBoyutOzelKod3 = 8
        <System.ComponentModel.Description("R/B Boyut Özel Kod 4")> RbBoyutOzelKod4 = 9
        <System.ComponentModel.Description("R/B Boyut Özel Kod 5")> RbBoyutOzelKod5 = 10


    End Enum

    ''' <summary>
    ''' Has nine members: KartOzelKod1 to 5 are 1 to 5, FisOzelKod1 to 3 are 6 to 8, and
    ''' HareketOzelKod is 9.
    ''' </summary>
    Public Enum Kasa
        <System.ComponentModel.Description("Kasa Özel Kod 1")> KartOzelKod1 = 1
        <System.ComponentModel.Description("Kasa Özel Kod 2")> KartOzelKod2
        <System.ComponentModel.Description("Kasa Özel Kod 3")> KartOzelKod3
        <System.ComponentModel.Description("Kasa Özel Kod 4")> KartOzelKod4
        <System.ComponentModel.Description("Kasa Özel Kod 5")> KartOzelKod5
        <System.ComponentModel.Description("Kasa Fiş Özel Kod 1")> FisOzelKod1
        <System.ComponentModel.Description("Kasa Fiş Özel Kod 2")> FisOzelKod2
        <System.ComponentModel.Description("Kasa Fiş Özel Kod 3")> FisOzelKod3
        <System.ComponentModel.Description("Kasa Fiş Kalem Özel Kod")> HareketOzelKod

    End Enum


    ''' <summary>
    ''' Ends at FisOzelKod3 = 8 and has no HareketOzelKod member, unlike Kasa and Banka.
    ''' </summary>
    Public Enum CekSenet
        <System.ComponentModel.Description("Çek/Senet Özel Kod 1")> KartOzelKod1 = 1
        <System.ComponentModel.Description("Çek/Senet Özel Kod 2")> KartOzelKod2
        <System.ComponentModel.Description("Çek/Senet Özel Kod 3")> KartOzelKod3
        <System.ComponentModel.Description("Çek/Senet Özel Kod 4")> KartOzelKod4
        <System.ComponentModel.Description("Çek/Senet Özel Kod 5")> KartOzelKod5
        <System.ComponentModel.Description("Çek/Senet Fiş Özel Kod 1")> FisOzelKod1
        <System.ComponentModel.Description("Çek/Senet Fiş Özel Kod 2")> FisOzelKod2
        <System.ComponentModel.Description("Çek/Senet Fiş Özel Kod 3")> FisOzelKod3
    End Enum


    ''' <summary>
    ''' Uses the same 1 to 9 numbering as Kasa.
    ''' </summary>
    Public Enum Banka

        <System.ComponentModel.Description("Banka Özel Kod 1")> KartOzelKod1 = 1
        <System.ComponentModel.Description("Banka Özel Kod 2")> KartOzelKod2
        <System.ComponentModel.Description("Banka Özel Kod 3")> KartOzelKod3
        <System.ComponentModel.Description("Banka Özel Kod 4")> KartOzelKod4
        <System.ComponentModel.Description("Banka Özel Kod 5")> KartOzelKod5
        <System.ComponentModel.Description("Banka Fiş Özel Kod 1")> FisOzelKod1
        <System.ComponentModel.Description("Banka Fiş Özel Kod 2")> FisOzelKod2
        <System.ComponentModel.Description("Banka Fiş Özel Kod 3")> FisOzelKod3
        <System.ComponentModel.Description("Banka Fiş Kalem Özel Kod")> HareketOzelKod

    End Enum

    ''' <summary>
    ''' Has no Kart members, so FisOzelKod1 is 1 here while the same name is 6 in Cari. Converting
    ''' between these enums by number would pair different members.
    ''' </summary>
    Public Enum Fatura
        <System.ComponentModel.Description("Fatura Özel Kod 1")> FisOzelKod1 = 1
        <System.ComponentModel.Description("Fatura Özel Kod 2")> FisOzelKod2
        <System.ComponentModel.Description("Fatura Özel Kod 3")> FisOzelKod3
        <System.ComponentModel.Description("Fatura Kalem Özel Kod")> HareketOzelKod
    End Enum

    ''' <summary>
    ''' All five values are explicit, 1 to 5, matching the implicit KartOzelKod numbering of the
    ''' other enums.
    ''' </summary>
    Public Enum FaturaII
        <System.ComponentModel.Description("Hizmet Kart Özel Kod 1")> KartOzelKod1 = 1
        <System.ComponentModel.Description("Hizmet Kart Özel Kod 2")> KartOzelKod2 = 2
        <System.ComponentModel.Description("Hizmet Kart Özel Kod 3")> KartOzelKod3 = 3
        <System.ComponentModel.Description("Hizmet Kart Özel Kod 4")> KartOzelKod4 = 4
        <System.ComponentModel.Description("Hizmet Kart Özel Kod 5")> KartOzelKod5 = 5
    End Enum

    ''' <summary>
    ''' Has the same four-member layout as Fatura: FisOzelKod1 to 3 are 1 to 3 and HareketOzelKod is
    ''' 4.
    ''' </summary>
    Public Enum Irsaliye
        <System.ComponentModel.Description("İrsaliye Özel Kod 1")> FisOzelKod1 = 1
        <System.ComponentModel.Description("İrsaliye Özel Kod 2")> FisOzelKod2
        <System.ComponentModel.Description("İrsaliye Özel Kod 3")> FisOzelKod3
        <System.ComponentModel.Description("İrsaliye Kalem Özel Kod")> HareketOzelKod

    End Enum


    ''' <summary>
    ''' Uses the same values as Fatura and Irsaliye.
    ''' </summary>
    Public Enum Siparis
        <System.ComponentModel.Description("Sipariş Özel Kod 1")> FisOzelKod1 = 1
        <System.ComponentModel.Description("Sipariş Özel Kod 2")> FisOzelKod2
        <System.ComponentModel.Description("Sipariş Özel Kod 3")> FisOzelKod3
        <System.ComponentModel.Description("Sipariş Kalem Özel Kod")> HareketOzelKod

    End Enum

    ''' <summary>
    ''' The Kart and Fis members count 1 to 8 implicitly, and the Aciklama members jump to explicit
    ''' 104 to 107, leaving 9 to 103 unassigned.
    ''' </summary>
    Public Enum Muhasebe
        <System.ComponentModel.Description("Muhasebe Hesap Özel Kod 1")> KartOzelKod1 = 1
        <System.ComponentModel.Description("Muhasebe Hesap Özel Kod 2")> KartOzelKod2
        <System.ComponentModel.Description("Muhasebe Hesap Özel Kod 3")> KartOzelKod3
        <System.ComponentModel.Description("Muhasebe Hesap Özel Kod 4")> KartOzelKod4
        <System.ComponentModel.Description("Muhasebe Hesap Özel Kod 5")> KartOzelKod5
        <System.ComponentModel.Description("Muhasebe Fiş Özel Kod 1")> FisOzelKod1
        <System.ComponentModel.Description("Muhasebe Fiş Özel Kod 2")> FisOzelKod2
        <System.ComponentModel.Description("Muhasebe Fiş Özel Kod 3")> FisOzelKod3
        ''' <summary>
        ''' The explicit values restart the count here, so a member added after Aciklama3Tanimlari
        ''' without a value would take 108. One added after FisOzelKod3 would take 9.
        ''' </summary>
        <System.ComponentModel.Description("Muhasebe Fiş Açıklama Tanımları")> AciklamaTanimlari = 104
        <System.ComponentModel.Description("Muhasebe Fiş Açıklama 1 Tanımları")> Aciklama1Tanimlari = 105
        <System.ComponentModel.Description("Muhasebe Fiş Açıklama 2 Tanımları")> Aciklama2Tanimlari = 106
        <System.ComponentModel.Description("Muhasebe Fiş Açıklama 3 Tanımları")> Aciklama3Tanimlari = 107

    End Enum
End Class
End Namespace
