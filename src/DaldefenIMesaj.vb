' Wraps DevExpress XtraMessageBox calls so every dialog shares one caption and the same icon
' choice; preset texts sit in settable properties, GetMsgSaved and GetMsgDeleted pass them to
' Mesaj, Sor asks an OK/Cancel question and Hata shows an exception's message with its stack
' trace.
Imports System.Windows.Forms

Public Class DaldefenIMesaj
    Public Property GetSave As String = "Kayıt İşlemi Başarıyla Tamamlandı ..."
    Public Property GetDelete As String = "Kayıt Başarıyla Silindi ..."
    Public Property GetSaveAsk As String = "Ekrandaki Bilgiyi Kayıt Etmek İstediğinizden Emin misiniz ..."
    Public Property GetDeleteAsk As String = "Ekrandaki Bilgiyi Silmek İstediğinizden Emin misiniz ..."
    Public Property GetCloseAsk As String = "Pencereyi Kapatmak İstediğinizden Emin misiniz ..."
    Public Property GetUnCloseAsk As String = "Ekrandaki Bilgi Kayıt Edilmemiş." & vbCrLf & "Yinede Pencereyi Kapatmak İstediğinizden Emin misiniz ..."
    Public Property GetUnNewAsk As String = "Ekrandaki Bilgi Kayıt Edilmemiş." & vbCrLf & "Yinede Yeni Kayıt Açmak İstediğinizden Emin misiniz ..."
    Public Property GetUnOpenAsk As String = "Ekrandaki Bilgi Kayıt Edilmemiş." & vbCrLf & "Yinede Kaydı Açmak İstediğinizden Emin misiniz ..."
    ''' <summary>
    ''' Reads the text from a new instance, so it shows the default GetSave value rather than one
    ''' assigned to this object; GetMsgDeleted works the same way with GetDelete.
    ''' </summary>
    Public Sub GetMsgSaved()
        Mesaj(New DaldefenIMesaj().GetSave, False)
    End Sub

    Public Sub GetMsgDeleted()
        Mesaj(New DaldefenIMesaj().GetDelete, False)
    End Sub

    ''' <summary>
    ''' The trimmed message is followed by the stack trace on a new line; an exception thrown while
    ''' showing the box is caught here and not passed on.
    ''' </summary>
    Public Sub Hata(mesaj As Exception)
        Try
            DevExpress.XtraEditors.XtraMessageBox.Show(mesaj.Message.Trim & vbCrLf & mesaj.StackTrace, "Ornek Yazilim", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' hatami only picks the icon, True giving Error and False giving Information, with a single OK
    ''' button either way.
    ''' </summary>
    Public Sub Mesaj(metin As String, hatami As Boolean)
        Dim icoTipi As MessageBoxIcon
        If hatami Then icoTipi = MessageBoxIcon.Error Else icoTipi = MessageBoxIcon.Information
        Try
            DevExpress.XtraEditors.XtraMessageBox.Show(metin, "Ornek Yazilim", MessageBoxButtons.OK, icoTipi)
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Returns OK or Cancel from the pressed button; if Show throws, Hata displays the error and
    ''' Throw rethrows it with its original stack trace.
    ''' </summary>
    Public Function Sor(mesaj As String, hatami As Boolean) As DialogResult
        Dim icoTipi As MessageBoxIcon
        If hatami Then icoTipi = MessageBoxIcon.Error Else icoTipi = MessageBoxIcon.Information
        Try
            Sor = DevExpress.XtraEditors.XtraMessageBox.Show(mesaj, "Ornek Yazilim", MessageBoxButtons.OKCancel, icoTipi)
            Return Sor
        Catch ex As Exception
            Hata(ex)
            Throw
        End Try

    End Function
End Class
