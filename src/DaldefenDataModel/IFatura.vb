Namespace Global.DaldefenDataModel.IFatura
''' <summary>
''' One invoice as DaldefenFrmFaturalasma fills it for DaldefenIEtaInsert.FaturaFisi. RefNo 0 and
''' an empty EvrakNo ask the writer to draw the next numbers; the header totals come from the lines.
''' </summary>
Public Class FaturaModel
    ''' <summary>
    ''' As an Integer, an unset RefNo also reads 0, so to the writer a new invoice and a forgotten
    ''' assignment look the same.
    ''' </summary>
    Public Property RefNo As Integer
    Public Property FisTipi As Integer
    ''' <summary>
    ''' Typed as the same Moduller enum that DaldefenFisTipListe switches on to choose its list.
    ''' </summary>
    Public Property Kaynak As LanmeTo.IEnum.Moduller
    Public Property GcFlag As LanmeTo.IEnum.EtaGcFlag
    ''' <summary>
    ''' Tarih and every other Date property here are non-nullable, so one never assigned holds
    ''' Date.MinValue, 1 January of year 1, rather than an empty value.
    ''' </summary>
    Public Property Tarih As Date
    ''' <summary>
    ''' Saat is plain text, so this class enforces no time format.
    ''' </summary>
    Public Property Saat As String
    Public Property VadeTar As Date
    ''' <summary>
    ''' An unassigned String property such as EvrakNo is Nothing, which is distinct from an empty
    ''' string.
    ''' </summary>
    Public Property EvrakNo As String
    Public Property EvrakNo2 As String
    Public Property EvrakNo3 As String
    Public Property CarKod As String
    Public Property CarUnvan As String
    Public Property Verdaire As String
    Public Property VerHesNo As String
    Public Property TcKimlikNo As String
    Public Property AdresTipi As Integer
    Public Property Adres1 As String
    Public Property Adres2 As String
    Public Property Adres3 As String
    Public Property PostaKodu As String
    Public Property Il As String
    Public Property Ilce As String
    Public Property Ulke As String
    Public Property BelgeTipi As LanmeTo.IEnum.EFaturaTipi
    Public Property IsyeriKodu As String
    Public Property DepoKodu As String
    Public Property SeviyeNo As Integer
    Public Property PartiKodu As String
    Public Property IrsaliyeNo As String
    Public Property IrsaliyeTar As Date
    Public Property KapaliFatura As LanmeTo.IEnum.EtaFlag
    Public Property KdvDahilFlag As Boolean
    Public Property KdvYuz As Decimal
    Public Property MasMer As String
    Public Property OdemeKodu As String
    Public Property SaticiKodu As String
    Public Property OzelKod1 As String
    Public Property OzelKod2 As String
    Public Property OzelKod3 As String
    Public Property Aciklama1 As String
    Public Property Aciklama2 As String
    Public Property Aciklama3 As String
    ''' <summary>
    ''' The Haz, Kont and Onay groups each come as a code, a date and a note.
    ''' </summary>
    Public Property HazKod As String
    Public Property HazTar As Date
    Public Property HazNot As String
    Public Property KontKod As String
    Public Property KontTar As Date
    Public Property KontNot As String
    Public Property OnayKod As String
    Public Property OnayTar As Date
    Public Property OnayNot As String
    ''' <summary>
    ''' Currency fields exist both here and on each FaturaHareket, so a line can carry its own
    ''' currency and rate apart from the header.
    ''' </summary>
    Public Property DovKod As String
    Public Property DovTur As String
    Public Property DovTar As Date
    Public Property DovKur As Decimal
    Public Property DovGenToplam As Decimal
    ''' <summary>
    ''' The totals are Decimal, which keeps base-ten amounts such as 0.10 exact where Double would
    ''' round them.
    ''' </summary>
    Public Property GenIndirimTop As Decimal
    Public Property GenToplam As Decimal
    Public Property KdvMatrahi As Decimal
    Public Property KdvTutari As Decimal
    Public Property MalToplam As Decimal
    ''' <summary>
    ''' With no initializer, Hareket is Nothing until a list is assigned, and reading its Count
    ''' before then throws NullReferenceException.
    ''' </summary>
    Public Property Hareket As List(Of FaturaHareket)
End Class

''' <summary>One invoice line.</summary>
Public Class FaturaHareket
    ''' <summary>
    ''' A line has no link back to its FaturaModel; it belongs to an invoice only by sitting in that
    ''' invoice's Hareket list.
    ''' </summary>
    Public Property KodTipi As Integer
    Public Property UrunKod As String
    Public Property UrunCinsi As String
    Public Property UrunBirim As String
    Public Property BarKod As String
    Public Property BenzerKod As String
    Public Property OzdesKod As String
    Public Property OzKod As String
    Public Property DepoKod As String
    Public Property PartiNo As String
    Public Property Miktar As Decimal
    Public Property Miktar2 As Decimal
    Public Property Miktar3 As Decimal
    Public Property Miktar4 As Decimal
    Public Property Miktar5 As Decimal
    Public Property FiyTip As Integer
    Public Property Fiyat As Decimal
    Public Property KdvYuz As Decimal
    ''' <summary>
    ''' IskYuz1 to IskYuz5 are five separate Decimal percentages, and this class only stores them;
    ''' nothing here combines them into ToplamInd.
    ''' </summary>
    Public Property IskYuz1 As Decimal
    Public Property IskYuz2 As Decimal
    Public Property IskYuz3 As Decimal
    Public Property IskYuz4 As Decimal
    Public Property IskYuz5 As Decimal
    Public Property ToplamInd As Decimal
    Public Property KdvMatrahi As Decimal
    Public Property KdvTutari As Decimal
    Public Property ToplamTutar As Decimal
    Public Property DovKod As String
    Public Property DovTur As String
    Public Property DovKur As Decimal
    Public Property DovFiyat As Decimal
    Public Property DovTutar As Decimal
    Public Property MasMer As String
    Public Property Aciklama As String
    Public Property Aciklama1 As String
    Public Property Aciklama2 As String
    Public Property Aciklama3 As String
    Public Property EbatEn As Decimal
    Public Property EbatBoy As Decimal
    Public Property EbatYuk As Decimal
    Public Property EbatHacim As Decimal
    Public Property EbatAgirlik As Decimal
    ''' <summary>
    ''' Like the header dates, TerminTar holds Date.MinValue when it is never set.
    ''' </summary>
    Public Property TerminTar As Date
End Class

''' <summary>What FaturaFisi wrote: the invoice's ref no and document number.</summary>
Public Class FaturaResult
    ''' <summary>
    ''' An Integer like FaturaModel.RefNo, so a returned ref no can be put back into a model without
    ''' conversion.
    ''' </summary>
    Public Property RefNo As Integer
    Public Property Evrakno As String
End Class
End Namespace
