Imports System.Data.SqlClient
Imports DaldefenDataModel.IFatura

''' <summary>
''' Writes whole documents through the caller's command, so every statement stays inside the
''' caller's transaction.
''' </summary>
Public Class DaldefenIEtaInsert
    ''' <summary>
    ''' Every helper call below receives this command and the company key in Sirket. The class
    ''' passes the command on without opening, committing or closing it itself, and the constructor
    ''' fixes all four fields once.
    ''' </summary>
    Private ReadOnly Kmt As SqlCommand
    Private ReadOnly Sirket As String
    Private ReadOnly MasterName As String
    Private ReadOnly KulKod As String

    Public Sub New(ByVal _Kmt As SqlCommand, ByVal _Sirket As String, ByVal _MasterName As String, ByVal _KulKod As String)
        Kmt = _Kmt
        Sirket = _Sirket
        MasterName = _MasterName
        KulKod = _KulKod
    End Sub

    ''' <summary>
    ''' Writes the invoice header and one line per FaturaHareket, numbered from 1, and logs it for
    ''' the user. RefNo 0 draws the next invoice ref no and an empty EvrakNo the next document
    ''' number of the slip type. The header totals are the sums of the lines; header and lines take
    ''' the direction of GcFlag.
    ''' </summary>
    Public Function FaturaFisi(ByVal Fatura As FaturaModel) As FaturaResult
        Try
            ' The ref no is drawn and the next one is stored at once, before any row is written,
            ' so the header and every line share it. If GetEtaRefNo gives 57, this invoice uses 57
            ' and 58 is saved as the next. A RefNo other than 0 is used as given, and nothing is
            ' stored.
            If Fatura.RefNo = 0 Then
                Fatura.RefNo = DaldefenIGeneral.GetEtaRefNo(IEnum.Moduller.Fatura, Kmt, Sirket)
                DaldefenIGeneral.SetEtaRefNo(IEnum.Moduller.Fatura, Kmt, Sirket, Fatura.RefNo + 1)
            End If
            ' VB's = treats Nothing as an empty string, so an EvrakNo of Nothing also draws a
            ' number. The value finally held goes into EVRAKNO1 and into the log.
            If Fatura.EvrakNo = "" Then Fatura.EvrakNo = DaldefenIGeneral.GetEtaEvrakNo(IEnum.Moduller.Fatura, Fatura.FisTipi, Kmt, Sirket)
            ' A missing Hareket list counts as empty. The header is still written with every total
            ' 0, and the loop below writes no lines.
            Dim Satirlar As List(Of FaturaHareket) = If(Fatura.Hareket, New List(Of FaturaHareket))
            ' Example: lines with KdvMatrahi 100 and 50 and KdvTutari 18 and 9 give Matrah 150 and
            ' Kdv 27, so the header's general total is 177. MalToplam fills both the goods total
            ' and the gross total, and Matrah also fills the subtotal.
            Dim MalToplam As Decimal = Satirlar.Sum(Function(h) h.ToplamTutar)
            Dim Indirim As Decimal = Satirlar.Sum(Function(h) h.ToplamInd)
            Dim Matrah As Decimal = Satirlar.Sum(Function(h) h.KdvMatrahi)
            Dim Kdv As Decimal = Satirlar.Sum(Function(h) h.KdvTutari)
            Dim DovToplam As Decimal = Satirlar.Sum(Function(h) h.DovTutar)
            ' The Boolean KdvDahilFlag becomes the EtaFlag Evet or Hayir that the header expects.
            Dim KdvDahil As IEnum.EtaFlag = If(Fatura.KdvDahilFlag, IEnum.EtaFlag.Evet, IEnum.EtaFlag.Hayir)

            ' The header goes first, under the same RefNo the lines use. Links to stock, account,
            ' ledger, cash and bank are written as 0, and the cancel, return, withholding and
            ' excise flags as Hayir. Line-side discounts and surcharges are 0, and the VAT due
            ' date copies VadeTar.
            Call New DaldefenIImport.Fis().Fatura(FATFISTAR:=Fatura.Tarih, FATFISREFNO:=Fatura.RefNo, FATFISTIPI:=Fatura.FisTipi, FATFISGCFLAG:=Fatura.GcFlag,
                FATFISKAYONC:=0, FATFISIPTALFLAG:=IEnum.EtaFlag.Hayir, FATFISKAYNAK:=Fatura.Kaynak, FATFISSTKREFNO:=0, FATFISCARREFNO:=0,
                FATFISMUHREFNO:=0, FATFISKASREFNO:=0, FATFISBANREFNO:=0, FATFISKAPFLAG:=Fatura.KapaliFatura, FATFISBASFLAG:=IEnum.EtaFlag.Hayir,
                FATFISOZELFIS:=IEnum.EtaFlag.Hayir, FATFISDEPOFLAG:=IEnum.EtaFlag.Hayir, FATFISIADEFLAG:=IEnum.EtaFlag.Hayir,
                FATFISKDVDAHILFLAG:=KdvDahil, FATFISTEVKIFATFLAG:=IEnum.EtaFlag.Hayir, FATFISANADEPO:=Fatura.DepoKodu,
                FATFISPARTIKOD:=Fatura.PartiKodu, FATFISODEMEKOD:=Fatura.OdemeKodu, FATFISSATKOD:=Fatura.SaticiKodu, FATFISMASMER:=Fatura.MasMer,
                FATFISCARKOD:=Fatura.CarKod, FATFISCARUNVAN:=Fatura.CarUnvan, FATFISADRESNO:=Fatura.AdresTipi, FATFISADRES1:=Fatura.Adres1,
                FATFISADRES2:=Fatura.Adres2, FATFISADRES3:=Fatura.Adres3, FATFISPOSTAKOD:=Fatura.PostaKodu, FATFISULKE:=Fatura.Ulke,
                FATFISIL:=Fatura.Il, FATFISILCE:=Fatura.Ilce, FATFISVERDAIRE:=Fatura.Verdaire, FATFISVERHESNO:=Fatura.VerHesNo,
                FATFISSAAT:=Fatura.Saat, FATFISVADETAR:=Fatura.VadeTar, FATFISKDVVADETAR:=Fatura.VadeTar, FATFISIRSTAR:=Fatura.IrsaliyeTar,
                FATFISIRSNO:=Fatura.IrsaliyeNo, FATFISEVRAKNO1:=Fatura.EvrakNo, FATFISEVRAKNO2:=Fatura.EvrakNo2, FATFISEVRAKNO3:=Fatura.EvrakNo3,
                FATFISOZKOD1:=Fatura.OzelKod1, FATFISOZKOD2:=Fatura.OzelKod2, FATFISOZKOD3:=Fatura.OzelKod3, FATFISACIKLAMA1:=Fatura.Aciklama1,
                FATFISACIKLAMA2:=Fatura.Aciklama2, FATFISACIKLAMA3:=Fatura.Aciklama3, FATFISHAZKOD:=Fatura.HazKod, FATFISHAZTAR:=Fatura.HazTar,
                FATFISHAZNOT:=Fatura.HazNot, FATFISKONTKOD:=Fatura.KontKod, FATFISKONTTAR:=Fatura.KontTar, FATFISKONTNOT:=Fatura.KontNot,
                FATFISONAYKOD:=Fatura.OnayKod, FATFISONAYTAR:=Fatura.OnayTar, FATFISONAYNOT:=Fatura.OnayNot, FATFISKDVORANI:=Fatura.KdvYuz,
                FATFISMALTOP:=MalToplam, FATFISKALINDYTOP:=0, FATFISKALINDTTOP:=0, FATFISSATINDTOP:=0, FATFISGENINDTOP:=Indirim,
                FATFISSATMASTOP:=0, FATFISGENMASTOP:=0, FATFISBRUTTOPLAM:=MalToplam, FATFISKDVMATRAHI:=Matrah, FATFISKDVTUTARI:=Kdv,
                FATFISARATOPLAM:=Matrah, FATFISKDVALTIINDTOP:=0, FATFISKDVALTIEKTOP:=0, FATFISGENTOPLAM:=Matrah + Kdv, FATFISTEVTUTAR:=0,
                FATFISDOVTAR:=Fatura.DovTar, FATFISDOVKOD:=Fatura.DovKod, FATFISDOVTUR:=Fatura.DovTur, FATFISDOVKUR:=Fatura.DovKur,
                FATFISGENDOVTOP:=DovToplam, FATFISTEVNO:=0, FATFISTEVORAN:=0, FATFISSEVNO:=Fatura.SeviyeNo, FATFISISYKOD:=Fatura.IsyeriKodu,
                FATFISOTVFLAG:=IEnum.EtaFlag.Hayir, FATFISOTVKDVBLOKAJ:=IEnum.EtaFlag.Hayir, FATFISTOPOTV:=0, FATFISTOPOTUT:=0,
                FATFISTCKIMLIKNO:=Fatura.TcKimlikNo, FATFISTRNTAR:=Nothing, FATFISTRNREFNO:=0, FATFISTRNTIPI:=IEnum.EtaFlag.Hayir,
                FATFISEFATFLAG:=Fatura.BelgeTipi, Kmt:=Kmt, Sirket:=Sirket)

            For Sira As Integer = 0 To Satirlar.Count - 1
                Dim h As FaturaHareket = Satirlar(Sira)
                ' For each line, the total written is KdvMatrahi + KdvTutari (100 + 18 gives 118),
                ' the net amount is KdvMatrahi and the net price is Fiyat. The five discount
                ' percents pass through, while their amounts, the serial numbers and the excise
                ' fields are 0 or empty.
                Call New DaldefenIImport.Hareket().Fatura(FATHARTAR:=Fatura.Tarih, FATHARREFNO:=Fatura.RefNo, FATHARTIPI:=Fatura.FisTipi,
                    FATHARGCFLAG:=Fatura.GcFlag, FATHARKAYONC:=0, FATHARIPTALFLAG:=IEnum.EtaFlag.Hayir, FATHARKAYNAK:=Fatura.Kaynak,
                    FATHARIADE:=IEnum.EtaFlag.Hayir, FATHARCARKOD:=Fatura.CarKod, FATHARSIRANO:=Sira + 1, FATHARKODTIP:=h.KodTipi,
                    FATHARSTKKOD:=h.UrunKod, FATHARSTKCINS:=h.UrunCinsi, FATHARSTKBRM:=h.UrunBirim, FATHARDEPOKOD:=h.DepoKod,
                    FATHARBARKOD:=h.BarKod, FATHAROZDESKOD:=h.OzdesKod, FATHARBENZERKOD:=h.BenzerKod, FATHARMIKTAR:=h.Miktar,
                    FATHARMIKTAR2:=h.Miktar2, FATHARMIKTAR3:=h.Miktar3, FATHARMIKTAR4:=h.Miktar4, FATHARMIKTAR5:=h.Miktar5,
                    FATHARFIYTIP:=h.FiyTip, FATHARFIYAT:=h.Fiyat, FATHARTUTAR:=h.ToplamTutar, FATHARDOVKOD:=h.DovKod, FATHARDOVTUR:=h.DovTur,
                    FATHARDOVTUTAR:=h.DovTutar, FATHAROZKOD:=h.OzKod, FATHARACIKLAMA:=h.Aciklama, FATHARKDVYUZ:=h.KdvYuz,
                    FATHARISKYUZ1:=h.IskYuz1, FATHARISKYUZ2:=h.IskYuz2, FATHARISKYUZ3:=h.IskYuz3, FATHARISKYUZ4:=h.IskYuz4, FATHARISKYUZ5:=h.IskYuz5,
                    FATHARISKYTUT1:=0, FATHARISKYTUT2:=0, FATHARISKYTUT3:=0, FATHARISKYTUT4:=0, FATHARISKYTUT5:=0,
                    FATHARISKGTUT1:=0, FATHARISKGTUT2:=0, FATHARISKGTUT3:=0, FATHARISKGTUT4:=0, FATHARISKGTUT5:=0,
                    FATHARDIGERIND:=0, FATHARTOPLAMIND:=h.ToplamInd, FATHARKDVMATRAH:=h.KdvMatrahi, FATHARKDVTUTAR:=h.KdvTutari,
                    FATHARTOPLAMTUT:=h.KdvMatrahi + h.KdvTutari, FATHARVADETAR:=Fatura.VadeTar, FATHARACIKLAMA1:=h.Aciklama1,
                    FATHARACIKLAMA2:=h.Aciklama2, FATHARACIKLAMA3:=h.Aciklama3, FATHARPARTINO:=h.PartiNo, FATHARMASMER:=h.MasMer,
                    FATHARSERINO1:="", FATHARSERINO2:="", FATHARRB1:=0, FATHARRB2:=0, FATHARRB3:=0, FATHARRB4:=0, FATHARRB5:=0,
                    FATHARSATKOD:=Fatura.SaticiKodu, FATHARODEMEKOD:=Fatura.OdemeKodu, FATHARTOPLAMMAS:="", FATHARNETTUTAR:=h.KdvMatrahi,
                    FATHARNETFIYAT:=h.Fiyat, FATHARMALIYET:=0, FATHAROTVMATRAH:=0, FATHAROTVORAN:=0, FATHAROTVFIYAT:=0, FATHARTOPOTV:=0,
                    FATHAROTVTUTAR:=0, FATHARMUHKOD:="", FATHARMUHYANIND:=0, FATHARMUHYANMAS:=0, FATHARDOVFIYAT:=h.DovFiyat,
                    FATHAREBTEN:=h.EbatEn, FATHAREBTBOY:=h.EbatBoy, FATHAREBTYUK:=h.EbatYuk, FATHAREBTHCM:=h.EbatHacim,
                    FATHAREBTAGR:=h.EbatAgirlik, FATHARDOVKUR:=h.DovKur, Kmt:=Kmt, Sirket:=Sirket)
            Next

            ' The log is written only after the header and every line. It is stamped with the
            ' local time of this call and carries the RefNo and EvrakNo finally used.
            DaldefenIGeneral.SetEtaSirketLog(IEnum.Moduller.Fatura, IEnum.SirketLog.Konu.Fis, IEnum.SirketLog.KayitTipi.Fis, Kmt, Sirket, Fatura.RefNo, Fatura.EvrakNo, KulKod, Now)
            ' Returning both numbers lets the caller learn the values drawn when it passed 0 or an
            ' empty EvrakNo.
            Return New FaturaResult With {.RefNo = Fatura.RefNo, .Evrakno = Fatura.EvrakNo}
        Catch ex As Exception
            ' Nothing is undone here: rows written before a failure stay in the caller's
            ' transaction, for the caller to commit or roll back.
            Throw
        End Try
    End Function
End Class
