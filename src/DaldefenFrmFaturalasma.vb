' Builds one sales or purchase invoice from several selected orders or delivery notes, and marks
' those sources as invoiced. The constructor copies the caller's connection and runs Info, which
' loads the source headers, rejects mixed selections and fills the form with defaults. If Info
' refuses, it sets Kapat, and the Load handler closes the form. Otherwise the save button checks
' the sources again, reads their lines into HarTable and turns them into FaturaHareket items. It
' then hands one FaturaModel to DaldefenIEtaInsert and writes the new invoice reference back to
' each source, all inside one transaction on Baglan.
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DaldefenDataModel
Imports DaldefenDataModel.IFatura
Imports DaldefenEnums
Imports DaldefenInterface.ISqlModule
Imports DaldefenInterface.DaldefenIGeneral
Imports DaldefenInterface.DaldefenIMasterEntities
Imports DaldefenInterface.DaldefenIMesaj
Imports DaldefenInterface.DaldefenITable
Imports System.Data.SqlClient

Public Class DaldefenFrmFaturalasma

    ''' <summary>
    ''' These numeric values are stored on the invoice as Master.Kaynak, so they must not be
    ''' renumbered.
    ''' </summary>
    Enum FatModul As Integer
        Siparis = 17
        Irsaliye = 6
        SatinAlma = 43
    End Enum
    ''' <summary>
    ''' Reference numbers of the selected order or delivery-note headers. Info joins them into
    ''' InRef. The save uses References(0) as the header whose address and approval fields go onto
    ''' the invoice.
    ''' </summary>
    Private References As List(Of Integer)
    Private Sirket As String

    ''' <summary>
    ''' A separate connection built from the caller's connection string, so opening and closing it
    ''' here leaves the caller's connection as it was.
    ''' </summary>
    Private Baglan As SqlConnection
    ''' <summary>
    ''' Headers that passed the filter in Info. Only its first row supplies the default special
    ''' codes and descriptions.
    ''' </summary>
    Private FisTable As New DataTable
    ''' <summary>
    ''' Source lines of every reference, filled one reference at a time by successive Fill calls
    ''' during the save.
    ''' </summary>
    Private HarTable As New DataTable
    Private Msg As New DaldefenIMesaj
    ''' <summary>
    ''' A nonzero value overrides the slip type Info would otherwise choose from Tip.
    ''' </summary>
    Private DefaultFisTip As Integer

    Private Modul As FatModul
    ''' <summary>
    ''' In/out flag of the first header. Info requires every header to carry the same value, and the
    ''' invoice takes it as GcFlag.
    ''' </summary>
    Private Tip As IEnum.EtaGcFlag
    ''' <summary>
    ''' Comma-separated reference list for the SQL IN clause. For example, references 12, 15 and 20
    ''' give "12,15,20".
    ''' </summary>
    Private InRef As String = ""
    ''' <summary>
    ''' Set when Info refuses the selection; the form then closes as soon as it is shown.
    ''' </summary>
    Private Kapat As Boolean

    ''' <summary>
    ''' Info runs after InitializeComponent because it writes straight into the editors. It runs
    ''' before the form is shown, so a refusal only takes effect when Load sees Kapat.
    ''' </summary>
    Sub New(_references As List(Of Integer), Connection As SqlConnection, mdl As FatModul, _Sirket As String, _DefaultFisTip As Integer)

        ' Bu çağrı, tasarımcı için gereklidir.
        InitializeComponent()

        ' InitializeComponent() çağrısından sonra başlangıç işlemlerini ekleyin.
        References = _references
        Sirket = _Sirket
        ' Built from the connection string alone, so this form owns the connection's lifetime and
        ' closes it in FormClosed.
        Baglan = New SqlConnection(Connection.ConnectionString)
        Modul = mdl
        DefaultFisTip = _DefaultFisTip
        Info(mdl)
    End Sub

    ''' <summary>
    ''' Loads the selected headers, checks that they can be invoiced together and fills the form
    ''' defaults. Any failure shows a message, and the form closes once it is shown.
    ''' </summary>
    Sub Info(mdl As FatModul)
        Try
            ' Each reference is appended with a trailing comma: 12, 15 gives "12,15,", and the
            ' next line drops the last comma.
            For Each i In References
                InRef = InRef & i.ToString & ","
            Next
            If InRef.EndsWith(",") Then InRef = InRef.Substring(0, InRef.Length - 1)
            Dim FisTbl As String = ""
            Dim HarTbl As String = ""
            Dim FisFlagField As String = ""
            Dim FisRefField As String = ""
            Dim CarField As String = ""
            Dim EFlagField As String = ""
            Dim TopDetay As String = ""
            Dim Ozkod1Field As String = ""
            Dim Ozkod2Field As String = ""
            Dim Ozkod3Field As String = ""
            Dim Acklm1Field As String = ""
            Dim Acklm2Field As String = ""
            Dim Acklm3Field As String = ""
            Dim FatRefField As String = ""

            ' Column and table names differ only by prefix between orders (SIPFIS) and delivery
            ' notes (IRSFIS). The query and row reads below are built from these names.
            Select Case mdl
                Case FatModul.Siparis
                    FisFlagField = "SIPFISKARSILAFLAG"
                    FisTbl = "SIPFIS"
                    FisRefField = "SIPFISREFNO"
                    CarField = "SIPFISCARKOD"
                    EFlagField = "SIPFISGCFLAG"
                    TopDetay = "SIPFISGENTOPLAM"
                    Ozkod1Field = "SIPFISOZKOD1"
                    Ozkod2Field = "SIPFISOZKOD2"
                    Ozkod3Field = "SIPFISOZKOD3"
                    Acklm1Field = "SIPFISACIKLAMA1"
                    Acklm2Field = "SIPFISACIKLAMA2"
                    Acklm3Field = "SIPFISACIKLAMA3"
                    FatRefField = "SIPFISFATREFNO"
                Case FatModul.Irsaliye
                    FisFlagField = "IRSFISFATKONT"
                    FisTbl = "IRSFIS"
                    FisRefField = "IRSFISREFNO"
                    CarField = "IRSFISCARKOD"
                    EFlagField = "IRSFISGCFLAG"
                    TopDetay = "IRSFISGENTOPLAM"
                    Ozkod1Field = "IRSFISOZKOD1"
                    Ozkod2Field = "IRSFISOZKOD2"
                    Ozkod3Field = "IRSFISOZKOD3"
                    Acklm1Field = "IRSFISACIKLAMA1"
                    Acklm2Field = "IRSFISACIKLAMA2"
                    Acklm3Field = "IRSFISACIKLAMA3"
                    FatRefField = "IRSFISFATREFNO"
            End Select

            ' Closed first if open, so that Open always starts from a known state. Open throws on
            ' a connection that is already open.
            If Baglan.State = ConnectionState.Open Then Baglan.Close()
            Baglan.Open()
            Dim cmd As New SqlCommand
            cmd.Connection = Baglan
            Dim dr As SqlDataReader
            Dim da As New SqlDataAdapter(cmd)
            ' Only headers whose flag column is 1 and whose invoice reference is still 0 are
            ' returned. Selected references that fail this filter simply drop out, and none left
            ' means the "no record" message.
            cmd.CommandText = "select * from " & FisTbl & " " & vbCrLf &
                              "WHERE " & FisRefField & " IN (" & InRef & ") AND " & FisFlagField & "=1 AND " & FatRefField & "=0"
            FisTable.Rows.Clear()
            da.Fill(FisTable)
            ' Each refusal sets Kapat and leaves Info, so the form closes at Load without any
            ' write.
            If FisTable.Rows.Count = 0 Then Msg.Mesaj("Faturalaşacak Kayıt Bulunamadı ...", True) : Kapat = True : Exit Sub
            ' The first returned row sets the customer code and in/out flag that every other row
            ' must match.
            Dim CarKod As String = FisTable(0)(CarField)
            Tip = FisTable(0)(EFlagField)
            Dim Toplam As Decimal
            For i = 0 To FisTable.Rows.Count - 1
                ' Codes are compared after trimming, so "C01 " and "C01" count as the same
                ' customer.
                If CarKod.Trim <> FisTable(i)(CarField).ToString.Trim Then
                    Msg.Mesaj("Carileri Farklı Fiş Seçimi Yapılmış ...", True) : Kapat = True : Exit Sub
                End If
                If Tip <> FisTable(i)(EFlagField).ToString.Trim Then
                    Msg.Mesaj("Alış / Satış Fişleri Toplu Faturalama Yapılamaz ...", True) : Kapat = True : Exit Sub
                End If
                Toplam += CDec(FisTable(i)(TopDetay))
            Next
            '----------Fiş Bilgileri---------------
            If DefaultFisTip <> 0 Then
                txtFatFisTip.Text = DefaultFisTip
            Else
                If Tip = IEnum.EtaGcFlag.Satis Then
                    txtFatFisTip.Text = 3
                Else
                    txtFatFisTip.Text = 1
                End If
            End If
            txtTarih.EditValue = Now
            ' Special codes and descriptions come from the first header only; the user can edit
            ' them before saving.
            txtOzKod1.Text = FisTable(0)(Ozkod1Field)
            txtOzKod2.Text = FisTable(0)(Ozkod2Field)
            txtOzKod3.Text = FisTable(0)(Ozkod3Field)
            txtAciklama.Text = FisTable(0)(Acklm1Field)
            txtAciklama2.Text = FisTable(0)(Acklm2Field)
            txtAciklama3.Text = FisTable(0)(Acklm3Field)
            txtCarKod.Text = CarKod


            '--------Cari Bilgileri--------------
            cmd.CommandText = "select * FROM CARKART WHERE CARKOD=@CarKod"
            cmd.Parameters.AddWithValue("@CarKod", CarKod)
            dr = cmd.ExecuteReader
            If dr.Read Then
                txtCarUnvan.Text = dr("CARUNVAN").ToString.Trim
                txtVerDaire.Text = dr("CARVERDAIRE").ToString.Trim
                txtVerHesNo.Text = dr("CARVERHESNO").ToString.Trim
                ' A flag of 1 selects document type 1; anything else selects 2. An empty value
                ' makes CDbl throw, and the Catch closes the form.
                If CDbl(dr("CAREFATFLAG").ToString.Trim) = 1 Then
                    txtBelgeTipi.EditValue = 1
                Else
                    txtBelgeTipi.EditValue = 2
                End If
                txtGonderimSekli.EditValue = 2
                ' The due date is set only when the editor is still empty. It is today plus
                ' CARMUAFGUN days, or plus 105 when that is 0. For example, 30 gives today + 30
                ' days.
                If txtVadeTarihi.EditValue Is Nothing Then
                    Dim gun As Integer = dr("CARMUAFGUN").ToString
                    If gun <> 0 Then
                        txtVadeTarihi.EditValue = Now.AddDays(gun)
                    Else
                        txtVadeTarihi.EditValue = Now.AddDays(105)
                    End If
                End If
                ' The reader must be closed before the next ExecuteReader on the same connection,
                ' because a connection allows only one open reader unless multiple active result
                ' sets are enabled.
                dr.Close()
                cmd.CommandText = "SELECT KIMMERNISNO FROM KIMLIKLER WHERE KIMKOD=@CarKod"
                dr = cmd.ExecuteReader
                ' A missing identity row is not an error; the ID-number box just keeps its current
                ' text.
                If dr.Read Then
                    txtTcKimlikNo.Text = dr("KIMMERNISNO").ToString.Trim
                    dr.Close()
                Else
                    dr.Close()
                End If

            Else
                dr.Close()
                ' The reader is closed before the message, then the form is marked to close
                ' because the customer card is required.
                Msg.Mesaj(CarKod & " Nolu Cari Kart Bulunamadı ...", True) : Kapat = True : Exit Sub
            End If
            ' The lookups are bound after their values are set. The values 1 and 2 set above are
            ' matched against each table's "id" column, and "name" is shown.
            txtBelgeTipi.Properties.DataSource = IEnum.Enums.EFaturaTipiTable
            txtBelgeTipi.Properties.ValueMember = "id"
            txtBelgeTipi.Properties.DisplayMember = "name"
            txtGonderimSekli.Properties.DataSource = IEnum.Enums.GonderiSekliTable
            txtGonderimSekli.Properties.ValueMember = "id"
            txtGonderimSekli.Properties.DisplayMember = "name"
        Catch ex As Exception
            Msg.Hata(ex)
            Kapat = True
        End Try
    End Sub

    ''' <summary>
    ''' Re-checks the orders or delivery notes, asks for confirmation, creates the invoice and marks
    ''' them as invoiced, all in one transaction.
    ''' </summary>
    Private Sub SimpleButton1_Click(sender As Object, e As EventArgs) Handles SimpleButton1.Click
        Try
            ' A slip type is required; with none, nothing is opened or written.
            If txtFatFisTip.Text.Trim = "" Then Msg.Mesaj("Lütfen Fiş Tipi Seçiniz ...", True) : Exit Sub
            If txtTarih.EditValue Is Nothing Then txtTarih.EditValue = Now
            ' Reopened for the same reason as in Info, so the checks and the transaction below run
            ' on a fresh open connection.
            If Baglan.State = ConnectionState.Open Then Baglan.Close()
            Baglan.Open()

            Dim cmd As New SqlCommand
            cmd.Connection = Baglan
            Dim dr As SqlDataReader = Nothing

            ' Orders and delivery notes are checked again because another user may have invoiced
            ' one after this form loaded.
            For Each items In References
                Select Case Modul
                    Case FatModul.SatinAlma
                    Case FatModul.Siparis
                        ' A header with invoice flag "1" stops the whole save before any write.
                        ' Closing the connection here also releases the reader left open.
                        cmd.CommandText = "SELECT SIPFISFATFLAG,SIPFISIRSFLAG FROM SIPFIS WITH(NOLOCK) WHERE SIPFISREFNO='" & items & "'"
                        dr = cmd.ExecuteReader
                        If dr.Read Then
                            If dr("SIPFISFATFLAG").ToString = "1" Then
                                Msg.Mesaj("Faturalaşmış Sipariş Yeniden Faturalandırılamaz ...", True)
                                If Baglan.State = ConnectionState.Open Then Baglan.Close()
                                Exit Sub
                            End If
                            dr.Close()
                        Else
                            dr.Close()
                        End If
                    Case FatModul.Irsaliye
                        cmd.CommandText = "SELECT IRSFISFATFLAG FROM IRSFIS WITH(NOLOCK) WHERE IRSFISREFNO=@IRSFISREFNO"
                        ' Parameters are cleared before and after each check, so each loop pass
                        ' adds @IRSFISREFNO exactly once.
                        cmd.Parameters.Clear()
                        cmd.Parameters.AddWithValue("@IRSFISREFNO", items)
                        dr = cmd.ExecuteReader
                        ' AndAlso keeps the column from being read when the reference no longer
                        ' exists; a missing row passes the check.
                        If dr.Read AndAlso dr("IRSFISFATFLAG").ToString = "1" Then
                            Msg.Mesaj("Faturalaşmış İrsaliye Yeniden Faturalandırılamaz ...", True)
                            If Baglan.State = ConnectionState.Open Then Baglan.Close()
                            Exit Sub
                        End If
                        dr.Close()
                        cmd.Parameters.Clear()
                End Select
            Next
            ' Only an OK answer continues. Any other answer leaves without a transaction or write,
            ' and the connection stays open until the form closes.
            If Msg.Sor("Faturalama İşlemini Başlatmak İstediğinizden Emin misiniz ...", False) = Windows.Forms.DialogResult.OK Then
            Else
                Exit Sub
            End If
            ' Every later command runs through cmd, which now carries this transaction.
            ' DaldefenIEtaInsert is given the same cmd, so the invoice insert and the source
            ' updates commit or roll back together.
            Dim trn As SqlTransaction = Baglan.BeginTransaction
            cmd.Transaction = trn
            Dim da As New SqlDataAdapter
            Try
                Dim efat As New DaldefenIEtaInsert(cmd, Sirket, MasterName, KulKod)
                Dim FaturaHareketler As New List(Of FaturaHareket)
                Dim FaturaResults As New List(Of FaturaResult)
                ' HarTable collects lines from every reference, emptied first so that a save
                ' after a failed one does not repeat them. Lines are grouped per order, so the
                ' same product in two orders stays as two invoice lines.
                HarTable.Rows.Clear()
                For Each i In References
                    ' The adapter reuses cmd, so each Fill runs the CommandText set in this pass,
                    ' inside the transaction.
                    da.SelectCommand = cmd
                    Select Case Modul
                        Case FatModul.SatinAlma
                        Case FatModul.Siparis
                            ' Lines of one order are grouped by code type, product, kind, unit and
                            ' the four descriptions. Quantities and amounts are summed, and the
                            ' other attributes take their MAX. Two lines of the same product with
                            ' quantities 5 and 3 become one line of 8, priced at the higher price.
                            ' OzKod is always returned empty.
                            cmd.CommandText = "select SIPHARKODTIP,SIPHARSTKKOD,SIPHARSTKCINS,SIPHARSTKBRM,
SUM(SIPHARMIKTAR) SIPHARMIKTAR,
SUM(SIPHARMIKTAR2) SIPHARMIKTAR2,
SUM(SIPHARMIKTAR3) SIPHARMIKTAR3,
SUM(SIPHARMIKTAR4) SIPHARMIKTAR4,
SUM(SIPHARMIKTAR5) SIPHARMIKTAR5,
MAX(SIPHARFIYAT) AS SIPHARFIYAT,
SIPHARACIKLAMA,SIPHARACIKLAMA1,SIPHARACIKLAMA2,SIPHARACIKLAMA3,
MAX(SIPHARBARKOD) AS SIPHARBARKOD,
MAX(SIPHARBENZERKOD) AS SIPHARBENZERKOD,
MAX(SIPHAROZDESKOD) AS SIPHAROZDESKOD,'' AS SIPHAROZKOD,
MAX(SIPHARDEPOKOD) AS SIPHARDEPOKOD,
MAX(SIPHARPARTINO) AS SIPHARPARTINO,
MAX(SIPHARDOVKOD) AS SIPHARDOVKOD,
MAX(SIPHARKDVYUZ) AS SIPHARKDVYUZ,
MAX(SIPHARMASMER) AS SIPHARMASMER,
MAX(SIPHARISKYUZ1) AS SIPHARISKYUZ1,
MAX(SIPHARISKYUZ2) AS SIPHARISKYUZ2,
MAX(SIPHARISKYUZ3) AS SIPHARISKYUZ3,
MAX(SIPHARISKYUZ4) AS SIPHARISKYUZ4,
MAX(SIPHARISKYUZ5) AS SIPHARISKYUZ5,
MAX(SIPHARFIYTIP) AS SIPHARFIYTIP,
MAX(SIPHAREBTAGR) AS SIPHAREBTAGR,
MAX(SIPHAREBTBOY) AS SIPHAREBTBOY,
MAX(SIPHAREBTEN) AS SIPHAREBTEN,
MAX(SIPHAREBTHCM) AS SIPHAREBTHCM,
MAX(SIPHAREBTYUK) AS SIPHAREBTYUK,
MAX(SIPHARTERMINTAR)AS SIPHARTERMINTAR,
SUM(SIPHARKDVMATRAH) AS SIPHARKDVMATRAH,
SUM(SIPHARKDVTUTAR) AS SIPHARKDVTUTAR,
SUM(SIPHARTOPLAMIND) AS SIPHARTOPLAMIND,
SUM(SIPHARTUTAR) AS SIPHARTUTAR,
MAX(SIPHARDOVFIYAT) AS SIPHARDOVFIYAT,
MAX(SIPHARDOVKUR) AS SIPHARDOVKUR,
MAX(SIPHARDOVTUR) AS SIPHARDOVTUR,
SUM(SIPHARDOVTUTAR) AS SIPHARDOVTUTAR
FROM SIPHAR WITH(NOLOCK) WHERE SIPHARREFNO='" & i & "' 
group by SIPHARKODTIP,SIPHARSTKKOD,SIPHARSTKCINS,SIPHARSTKBRM,SIPHARACIKLAMA,SIPHARACIKLAMA1,SIPHARACIKLAMA2,SIPHARACIKLAMA3"
                            ' Fill appends to HarTable. Its columns come from the first result,
                            ' and later passes add rows under the same columns.
                            da.Fill(HarTable)
                        Case FatModul.Irsaliye
                            ' Delivery-note lines are copied one to one, in their sequence-number
                            ' order, without grouping.
                            cmd.CommandText = "select * FROM IRSHAR WHERE IRSHARREFNO='" & i & "' order BY IRSHARSIRANO"
                            da.Fill(HarTable)

                    End Select
                Next

                ' Each HarTable row becomes one FaturaHareket. Every column goes through ToString,
                ' so a database null arrives as an empty string.
                For i = 0 To HarTable.Rows.Count - 1
                    Dim HR = HarTable(i)
                    Select Case Modul
                        Case FatModul.Irsaliye
                            Dim IrsHare As New FaturaHareket
                            IrsHare.KodTipi = HR("IRSHARKODTIP").ToString
                            IrsHare.UrunKod = HR("IRSHARSTKKOD").ToString
                            IrsHare.UrunCinsi = HR("IRSHARSTKCINS").ToString
                            IrsHare.UrunBirim = HR("IRSHARSTKBRM").ToString
                            IrsHare.Miktar = HR("IRSHARMIKTAR").ToString
                            IrsHare.Miktar2 = HR("IRSHARMIKTAR2").ToString
                            IrsHare.Miktar3 = HR("IRSHARMIKTAR3").ToString
                            IrsHare.Miktar4 = HR("IRSHARMIKTAR4").ToString
                            IrsHare.Miktar5 = HR("IRSHARMIKTAR5").ToString
                            IrsHare.Fiyat = HR("IRSHARFIYAT").ToString
                            IrsHare.Aciklama = HR("IRSHARACIKLAMA").ToString
                            IrsHare.Aciklama1 = HR("IRSHARACIKLAMA1").ToString
                            IrsHare.Aciklama2 = HR("IRSHARACIKLAMA2").ToString
                            IrsHare.Aciklama3 = HR("IRSHARACIKLAMA3").ToString
                            IrsHare.BarKod = HR("IRSHARBARKOD").ToString
                            IrsHare.BenzerKod = HR("IRSHARBENZERKOD").ToString
                            IrsHare.OzdesKod = HR("IRSHAROZDESKOD").ToString
                            IrsHare.OzKod = HR("IRSHAROZKOD").ToString
                            IrsHare.DepoKod = HR("IRSHARDEPOKOD").ToString
                            IrsHare.PartiNo = HR("IRSHARPARTINO").ToString
                            IrsHare.DovKod = HR("IRSHARDOVKOD").ToString
                            IrsHare.KdvYuz = HR("IRSHARKDVYUZ").ToString
                            IrsHare.MasMer = HR("IRSHARMASMER").ToString
                            IrsHare.IskYuz1 = HR("IRSHARISKYUZ1").ToString
                            IrsHare.IskYuz2 = HR("IRSHARISKYUZ2").ToString
                            IrsHare.IskYuz3 = HR("IRSHARISKYUZ3").ToString
                            IrsHare.IskYuz4 = HR("IRSHARISKYUZ4").ToString
                            IrsHare.IskYuz5 = HR("IRSHARISKYUZ5").ToString
                            IrsHare.FiyTip = HR("IRSHARFIYTIP").ToString
                            IrsHare.EbatAgirlik = HR("IRSHAREBTAGR").ToString
                            IrsHare.EbatBoy = HR("IRSHAREBTBOY").ToString
                            IrsHare.EbatEn = HR("IRSHAREBTEN").ToString
                            IrsHare.EbatHacim = HR("IRSHAREBTHCM").ToString
                            IrsHare.EbatYuk = HR("IRSHAREBTYUK").ToString
                            IrsHare.KdvMatrahi = HR("IRSHARKDVMATRAH").ToString
                            IrsHare.KdvTutari = HR("IRSHARKDVTUTAR").ToString
                            IrsHare.ToplamInd = HR("IRSHARTOPLAMIND").ToString
                            IrsHare.ToplamTutar = HR("IRSHARTUTAR").ToString
                            IrsHare.DovFiyat = HR("IRSHARDOVFIYAT").ToString
                            IrsHare.DovKur = HR("IRSHARDOVKUR").ToString
                            IrsHare.DovTur = HR("IRSHARDOVTUR").ToString
                            IrsHare.DovTutar = HR("IRSHARDOVTUTAR").ToString
                            FaturaHareketler.Add(IrsHare)
                        ' The order mapping matches the delivery-note mapping, plus TerminTar,
                        ' which only order lines carry.
                        Case FatModul.Siparis
                            Dim SipHare As New FaturaHareket
                            SipHare.KodTipi = HR("SIPHARKODTIP").ToString
                            SipHare.UrunKod = HR("SIPHARSTKKOD").ToString
                            SipHare.UrunCinsi = HR("SIPHARSTKCINS").ToString
                            SipHare.UrunBirim = HR("SIPHARSTKBRM").ToString
                            SipHare.Miktar = HR("SIPHARMIKTAR").ToString
                            SipHare.Miktar2 = HR("SIPHARMIKTAR2").ToString
                            SipHare.Miktar3 = HR("SIPHARMIKTAR3").ToString
                            SipHare.Miktar4 = HR("SIPHARMIKTAR4").ToString
                            SipHare.Miktar5 = HR("SIPHARMIKTAR5").ToString
                            SipHare.Fiyat = HR("SIPHARFIYAT").ToString
                            SipHare.Aciklama = HR("SIPHARACIKLAMA").ToString
                            SipHare.Aciklama1 = HR("SIPHARACIKLAMA1").ToString
                            SipHare.Aciklama2 = HR("SIPHARACIKLAMA2").ToString
                            SipHare.Aciklama3 = HR("SIPHARACIKLAMA3").ToString
                            SipHare.BarKod = HR("SIPHARBARKOD").ToString
                            SipHare.BenzerKod = HR("SIPHARBENZERKOD").ToString
                            SipHare.OzdesKod = HR("SIPHAROZDESKOD").ToString
                            SipHare.OzKod = HR("SIPHAROZKOD").ToString
                            SipHare.DepoKod = HR("SIPHARDEPOKOD").ToString
                            SipHare.PartiNo = HR("SIPHARPARTINO").ToString
                            SipHare.DovKod = HR("SIPHARDOVKOD").ToString
                            SipHare.KdvYuz = HR("SIPHARKDVYUZ").ToString
                            SipHare.MasMer = HR("SIPHARMASMER").ToString
                            SipHare.IskYuz1 = HR("SIPHARISKYUZ1").ToString
                            SipHare.IskYuz2 = HR("SIPHARISKYUZ2").ToString
                            SipHare.IskYuz3 = HR("SIPHARISKYUZ3").ToString
                            SipHare.IskYuz4 = HR("SIPHARISKYUZ4").ToString
                            SipHare.IskYuz5 = HR("SIPHARISKYUZ5").ToString
                            SipHare.FiyTip = HR("SIPHARFIYTIP").ToString
                            SipHare.EbatAgirlik = HR("SIPHAREBTAGR").ToString
                            SipHare.EbatBoy = HR("SIPHAREBTBOY").ToString
                            SipHare.EbatEn = HR("SIPHAREBTEN").ToString
                            SipHare.EbatHacim = HR("SIPHAREBTHCM").ToString
                            SipHare.EbatYuk = HR("SIPHAREBTYUK").ToString
                            SipHare.TerminTar = HR("SIPHARTERMINTAR").ToString
                            SipHare.KdvMatrahi = HR("SIPHARKDVMATRAH").ToString
                            SipHare.KdvTutari = HR("SIPHARKDVTUTAR").ToString
                            SipHare.ToplamInd = HR("SIPHARTOPLAMIND").ToString
                            SipHare.ToplamTutar = HR("SIPHARTUTAR").ToString
                            SipHare.DovFiyat = HR("SIPHARDOVFIYAT").ToString
                            SipHare.DovKur = HR("SIPHARDOVKUR").ToString
                            SipHare.DovTur = HR("SIPHARDOVTUR").ToString
                            SipHare.DovTutar = HR("SIPHARDOVTUTAR").ToString
                            FaturaHareketler.Add(SipHare)
                    End Select
                Next

                ' These stay at their empty defaults when the first header's row is not found, and
                ' the invoice is still created with them.
                Dim AdresNo As String = ""
                Dim Adres1 As String = ""
                Dim Adres2 As String = ""
                Dim Adres3 As String = ""
                Dim Il As String = ""
                Dim Ilce As String = ""
                Dim Ulke As String = ""
                Dim IsyeriKodu As String = ""
                Dim AnaDepo As String = ""
                Dim PartiKodu As String = ""
                Dim KdvDahil As Boolean = False
                Dim SevNo As Integer = 0
                Dim MasMer As String = ""
                Dim SatKod As String = ""
                Dim OnayKod As String = ""
                Dim KontKod As String = ""
                Dim HazKod As String = ""
                ' Nothing for a Date is its minimum value, which the invoice keeps if no header
                ' row is read.
                Dim HazTar As Date = Nothing
                Dim OnayTar As Date = Nothing
                Dim KontTar As Date = Nothing
                Dim DovKod As String = ""
                Dim DovTur As String = ""
                Select Case Modul
                    Case FatModul.SatinAlma

                    Case FatModul.Siparis
                        ' Only the first reference in References supplies address, warehouse, VAT
                        ' and approval data, even when several orders are invoiced.
                        cmd.CommandText = "select * from SIPFIS WHERE SIPFISREFNO='" & References(0) & "'"
                        dr = cmd.ExecuteReader
                        If dr.Read Then
                            AdresNo = dr("SIPFISADRESNO").ToString
                            Adres1 = dr("SIPFISADRES1").ToString
                            Adres2 = dr("SIPFISADRES2").ToString
                            Adres3 = dr("SIPFISADRES3").ToString
                            Il = dr("SIPFISIL").ToString
                            Ilce = dr("SIPFISILCE").ToString
                            Ulke = dr("SIPFISULKE").ToString
                            IsyeriKodu = dr("SIPFISISYKOD").ToString
                            AnaDepo = dr("SIPFISANADEPO").ToString
                            ' Any value other than "0" counts as VAT-included. A null flag becomes
                            ' "" and so also yields True.
                            KdvDahil = dr("SIPFISKDVDAHILFLAG").ToString <> "0"
                            PartiKodu = dr("SIPFISPARTIKOD").ToString
                            SevNo = dr("SIPFISSEVNO").ToString
                            MasMer = dr("SIPFISMASMER").ToString
                            SatKod = dr("SIPFISSATKOD").ToString
                            HazKod = dr("SIPFISHAZKOD").ToString
                            OnayKod = dr("SIPFISONAYKOD").ToString
                            KontKod = dr("SIPFISKONTKOD").ToString

                            ' HazTar is converted implicitly from text, while KontTar and OnayTar
                            ' go through CDate. An empty date text throws there, and the whole
                            ' save rolls back.
                            HazTar = dr("SIPFISHAZTAR").ToString
                            KontTar = CDate(dr("SIPFISKONTTAR").ToString)
                            OnayTar = CDate(dr("SIPFISONAYTAR").ToString)

                            DovKod = dr("SIPFISDOVKOD").ToString
                            DovTur = dr("SIPFISDOVTUR").ToString
                            dr.Close()
                        Else
                            dr.Close()
                        End If
                    Case FatModul.Irsaliye
                        ' The same header fields, from the first delivery note.
                        cmd.CommandText = "select * from IRSFIS WHERE IRSFISREFNO=@IRSFISREFNO"
                        ' Cleared first so that no parameter left over from the check or line
                        ' queries clashes with @IRSFISREFNO.
                        cmd.Parameters.Clear()
                        cmd.Parameters.AddWithValue("@IRSFISREFNO", References(0))
                        dr = cmd.ExecuteReader
                        If dr.Read Then
                            AdresNo = dr("IRSFISADRESNO").ToString
                            Adres1 = dr("IRSFISADRES1").ToString
                            Adres2 = dr("IRSFISADRES2").ToString
                            Adres3 = dr("IRSFISADRES3").ToString
                            Il = dr("IRSFISIL").ToString
                            Ilce = dr("IRSFISILCE").ToString
                            Ulke = dr("IRSFISULKE").ToString
                            IsyeriKodu = dr("IRSFISISYKOD").ToString
                            AnaDepo = dr("IRSFISANADEPO").ToString
                            KdvDahil = dr("IRSFISKDVDAHILFLAG").ToString <> "0"
                            PartiKodu = dr("IRSFISPARTIKOD").ToString
                            SevNo = dr("IRSFISSEVNO").ToString
                            MasMer = dr("IRSFISMASMER").ToString
                            SatKod = dr("IRSFISSATKOD").ToString
                            HazKod = dr("IRSFISHAZKOD").ToString
                            OnayKod = dr("IRSFISONAYKOD").ToString
                            KontKod = dr("IRSFISKONTKOD").ToString

                            HazTar = dr("IRSFISHAZTAR").ToString
                            KontTar = CDate(dr("IRSFISKONTTAR").ToString)
                            OnayTar = CDate(dr("IRSFISONAYTAR").ToString)

                            DovKod = dr("IRSFISDOVKOD").ToString
                            DovTur = dr("IRSFISDOVTUR").ToString
                        End If
                        dr.Close()
                        cmd.Parameters.Clear()
                End Select


                ' The header is built from the editors as the user left them, plus the header
                ' fields read above.
                Dim Master As New FaturaModel
                '----Özel Kod----
                Master.Aciklama1 = txtAciklama.Text.Trim
                Master.Aciklama2 = txtAciklama2.Text.Trim
                Master.Aciklama3 = txtAciklama3.Text.Trim
                Master.OzelKod1 = txtOzKod1.Text.Trim
                Master.OzelKod2 = txtOzKod2.Text.Trim
                Master.OzelKod3 = txtOzKod3.Text.Trim
                Master.CarKod = txtCarKod.Text.Trim
                Master.CarUnvan = txtCarUnvan.Text.Trim
                Master.Verdaire = txtVerDaire.Text.Trim
                Master.VerHesNo = txtVerHesNo.Text.Trim
                Master.EvrakNo = txtEvrakNo.Text.Trim
                Master.EvrakNo2 = txtEvrakNo2.Text.Trim
                Master.EvrakNo3 = txtEvrakNo3.Text.Trim
                Master.VadeTar = txtVadeTarihi.EditValue
                Master.Tarih = txtTarih.EditValue
                Master.TcKimlikNo = txtTcKimlikNo.Text.Trim
                Master.FisTipi = txtFatFisTip.Text.Trim
                ' Stores the enum's numeric value, 17 for orders and 6 for delivery notes.
                Master.Kaynak = Modul
                Master.GcFlag = Tip
                Master.Hareket = FaturaHareketler
                Master.Adres1 = Adres1
                Master.Adres2 = Adres2
                Master.Adres3 = Adres3
                Master.Il = Il
                Master.Ilce = Ilce
                Master.Ulke = Ulke
                Master.AdresTipi = AdresNo
                ' ToString throws when no document type is selected, which lands in the Catch and
                ' rolls back.
                Master.BelgeTipi = txtBelgeTipi.EditValue.ToString
                Master.IsyeriKodu = IsyeriKodu
                Master.DepoKodu = AnaDepo
                Master.SeviyeNo = SevNo
                ' RefNo is passed as 0. The reference written to the sources and shown to the user
                ' is the one in FaturaFisi's result.
                Master.RefNo = 0
                Master.PostaKodu = ""
                Master.PartiKodu = PartiKodu
                Master.IrsaliyeNo = ""
                Master.KapaliFatura = IEnum.EtaFlag.Hayir
                Master.KdvDahilFlag = KdvDahil
                ' The header VAT rate is fixed at 20, whatever the line rates are; each line
                ' carries its own KdvYuz.
                Master.KdvYuz = 20
                Master.MasMer = MasMer
                Master.OdemeKodu = ""
                Master.SaticiKodu = SatKod
                Master.IrsaliyeTar = Nothing
                '-----------------------------------------
                Master.HazKod = HazKod
                Master.KontKod = KontKod
                ' Each approval note is filled with the matching code, since no separate note is
                ' read.
                Master.HazNot = HazKod
                Master.HazTar = HazTar
                Master.KontNot = KontKod
                Master.OnayTar = OnayTar
                Master.OnayKod = OnayKod
                Master.KontTar = KontTar
                Master.OnayNot = OnayKod

                '--------------------------
                Master.DovGenToplam = 0
                Master.DovKod = DovKod
                Master.DovTur = DovTur
                Master.DovTar = txtTarih.EditValue.ToString
                Master.DovKur = 0
                Master.GenIndirimTop = 0
                Master.GenToplam = 0
                Master.KdvMatrahi = 0
                Master.KdvTutari = 0
                Master.MalToplam = 0
                ' The time is written as 24-hour hours and minutes, for example "14:05".
                Master.Saat = Now.ToString("HH:mm")
                ' Only one invoice is created, so FaturaResults(0) is its result. Its RefNo is
                ' written to the orders and shown to the user.
                FaturaResults.Add(efat.FaturaFisi(Master))


                ' Each selected order, or delivery note, is marked with the new invoice reference
                ' and date. The date is stored as eight-digit yyyyMMdd text.
                For Each i In References
                    ' Delivery notes are updated with parameters and skip to the next reference,
                    ' so the SIPFIS update below runs only for the other modules.
                    If Modul = FatModul.Irsaliye Then
                        cmd.CommandText = "UPDATE IRSFIS SET IRSFISFATFLAG=1,IRSFISFATREFNO=@FATREFNO,IRSFISFATTAR=@FATTAR WHERE IRSFISREFNO=@IRSFISREFNO"
                        cmd.Parameters.Clear()
                        cmd.Parameters.AddWithValue("@FATREFNO", FaturaResults(0).RefNo)
                        cmd.Parameters.AddWithValue("@FATTAR", CDate(txtTarih.EditValue).ToString("yyyyMMdd"))
                        cmd.Parameters.AddWithValue("@IRSFISREFNO", i)
                        cmd.ExecuteNonQuery()
                        Continue For
                    End If
                    cmd.CommandText = "UPDATE SIPFIS SET SIPFISFATFLAG=1,SIPFISFATREFNO='" & FaturaResults(0).RefNo.ToString & "',
SIPFISFATTAR='" & CDate(txtTarih.EditValue).ToString("yyyyMMdd") & "'
WHERE SIPFISREFNO='" & i & "'"
                    cmd.ExecuteNonQuery()
                Next

                ' Commit comes only after the invoice and every source update have succeeded. Any
                ' exception before this point reaches the Catch and rolls everything back.
                trn.Commit()
                ' Both the invoice reference and the document number come from the single result
                ' in FaturaResults.
                Msg.Mesaj("Fat.Ref.No:" & FaturaResults(0).RefNo.ToString & vbCrLf & vbCrLf & "Fatura No:" & FaturaResults(0).Evrakno.ToString & vbCrLf & vbCrLf & "Faturalama İşlemi Başarıyla Tamamlandı ...", False)
                ' Setting DialogResult closes a modal form and reports success to the caller.
                DialogResult = DialogResult.OK
            Catch ex As Exception
                ' Rollback has its own Try, so a failing rollback does not replace the original
                ' exception that Hata shows.
                Try
                    trn.Rollback()
                Catch exx As Exception
                End Try
                Msg.Hata(ex)
            End Try
        Catch ex As Exception
            ' The outer handler covers the re-checks and the confirmation, which run before any
            ' transaction exists.
            Msg.Hata(ex)
        End Try
    End Sub

    Private Sub SimpleButton2_Click(sender As Object, e As EventArgs) Handles SimpleButton2.Click
        Try
            ' Closing raises FormClosed, which closes Baglan.
            Me.Close()
        Catch ex As Exception
        End Try

    End Sub

    Private Sub txtFatFisTip_ButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles txtFatFisTip.ButtonClick
        Try
            ' The list of invoice slip types receives the fiş type editor itself and the current
            ' connection.
            Dim liste As New DaldefenFisTipListe(IEnum.Moduller.Fatura, sender, Baglan)
            liste.ShowDialog()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub DaldefenFrmFaturalasma_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Closing during Load means a refused selection never stays on screen.
        If Kapat Then Close()
    End Sub

    ''' <summary>
    ''' The connection that Info and the save opened is released with the form; a save shown
    ''' again opens it anew.
    ''' </summary>
    Private Sub DaldefenFrmFaturalasma_FormClosed(sender As Object, e As FormClosedEventArgs) Handles MyBase.FormClosed
        Baglan.Close()
    End Sub


End Class
