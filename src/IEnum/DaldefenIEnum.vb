' Declares integer codes for program modules, e-document types, a yes/no flag and a purchase/sale
' direction.
Namespace IEnum
''' <summary>
''' Values skip numbers, for example 7 jumps to 15 and 17 to 38, so converting numbers cannot assume
''' a continuous range.
''' </summary>
Public Enum Moduller
    Stok = 1
    Cari = 2
    Fatura = 3
    Muhasebe = 4
    CekSenet = 5
    Irsaliye = 6
    Uretim = 7
    StokII = 15
    Siparis = 17
    Kasa = 38
    Banka = 39
    CariII = 40
    FaturaII = 41
    SatinAlma = 43
End Enum
Public Enum EIrsaliyeTipi
    Normal = 0
    EIrsaliye = 1
    EArsiv = 2
    Diger = 3
End Enum
Public Enum EFaturaTipi
    Normal = 0
    EFatura = 1
    EArsiv = 2
    OKCFisi = 3
    EMustahsil = 4
    Diger = 5
    EArsivPortal = 6
End Enum
Public Enum EtaFlag
    Hayir = 0
    Evet = 1
End Enum
Public Enum EtaGcFlag
    Alis = 1
    Satis = 2
End Enum
End Namespace
