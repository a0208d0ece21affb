''' <summary>
''' Computes area and volume from lengths given in one unit and returned in another, plus an
''' inclusive count of days between two dates. Each measurement method first rejects non-positive
''' inputs and scales every length to metres. It then multiplies them and scales the metric result
''' up to the requested square or cubic unit.
''' </summary>
Public Class DaldefenICalculation
    Public Enum BirimCinsi
        Metre
        SantiMetre
        MiliMetre
        DesiMetre
    End Enum
    ''' <summary>
    ''' Metrekare Hesaplar
    ''' </summary>
    ''' <param name="En">Eni Giriniz</param>
    ''' <param name="Boy">Boyu giriniz.</param>
    ''' <param name="GirdiBirimi">En-Boy Giriş Birimini Seçiniz</param>
    ''' <param name="DonusBirimi">Dönüş Birimini Seçiniz.</param>
    Public Function m2(ByVal En As Decimal, ByVal Boy As Decimal, ByVal GirdiBirimi As BirimCinsi, ByVal DonusBirimi As BirimCinsi) As Decimal
        ' The Catch only rethrows with a bare Throw, preserving the original stack, so argument
        ' errors and Decimal overflow reach the caller unchanged.
        Try

            If En <= 0 Then Throw New ArgumentException("Geçersiz En Bilgisi ...", "m2")
            If Boy <= 0 Then Throw New ArgumentException("Geçersiz Boy Bilgisi ...", "m2")
            ' Lengths are normalised to metres; the empty Metre case leaves them untouched.
            Select Case GirdiBirimi
                Case BirimCinsi.SantiMetre
                    En /= 100
                    Boy /= 100
                Case BirimCinsi.DesiMetre
                    En /= 10
                    Boy /= 10
                Case BirimCinsi.Metre
                Case BirimCinsi.MiliMetre
                    En /= 1000
                    Boy /= 1000
            End Select
            ' Stays 0 if DonusBirimi holds an integer outside the four defined members.
            Dim Sonuc As Decimal = 0
            ' Factors are squares of the per-metre factors (100²=10000, 10²=100, 1000²=1000000);
            ' for example 250 cm by 40 cm becomes 2.5 m × 0.4 m = 1 m², or 10000 cm².
            Select Case DonusBirimi
                Case BirimCinsi.Metre
                    Sonuc = (En * Boy)
                Case BirimCinsi.SantiMetre
                    Sonuc = (((En * Boy)) * 10000)
                Case BirimCinsi.DesiMetre
                    Sonuc = (((En * Boy)) * 100)
                Case BirimCinsi.MiliMetre
                    Sonuc = (((En * Boy)) * 1000000)
            End Select

            Return (Sonuc)
        Catch ex As Exception
            Throw 
        End Try
    End Function

    ''' <summary>
    ''' Metreküp Hesaplar
    ''' </summary>
    ''' <param name="En">En Bilgisini Giriniz.</param>
    ''' <param name="Boy">Boy bilgisini giriniz.</param>
    ''' <param name="Yukseklik">Yükseklik bilgisini Giriniz.</param>
    ''' <param name="GirdiBirimi">Gireceğiniz bilgilerin birimlerini seçiniz.</param>
    ''' <param name="DonusBirimi">Dönüş Yapacağı Birimi seçiniz.</param>
    Public Function m3(ByVal En As Decimal, ByVal Boy As Decimal, ByVal Yukseklik As Decimal, ByVal GirdiBirimi As BirimCinsi, ByVal DonusBirimi As BirimCinsi) As Decimal
        Try

            If En <= 0 Then Throw New ArgumentException("Geçersiz En Bilgisi ...", "m3")
            If Boy <= 0 Then Throw New ArgumentException("Geçersiz Boy Bilgisi ...", "m3")
            ' All three lengths must be positive; the parameter name reported is the method name
            ' rather than the argument.
            If Yukseklik <= 0 Then Throw New ArgumentException("Geçersiz Kalınlık Bilgisi ...", "m3")
            Select Case GirdiBirimi
                Case BirimCinsi.SantiMetre
                    En /= 100
                    Boy /= 100
                    Yukseklik /= 100
                Case BirimCinsi.DesiMetre
                    En /= 10
                    Boy /= 10
                    Yukseklik /= 10
                Case BirimCinsi.Metre
                Case BirimCinsi.MiliMetre
                    En /= 1000
                    Boy /= 1000
                    Yukseklik /= 1000
            End Select
            Dim Sonuc As Decimal = 0
            ' Factors are cubes of the per-metre factors (100³, 10³, 1000³); for example 100 mm on
            ' every side becomes 0.1 m each, giving 0.001 m³, or 1000000 mm³.
            Select Case DonusBirimi
                Case BirimCinsi.Metre
                    Sonuc = (En * Boy) * Yukseklik
                Case BirimCinsi.SantiMetre
                    Sonuc = (((En * Boy) * Yukseklik) * 1000000)
                Case BirimCinsi.DesiMetre
                    Sonuc = (((En * Boy) * Yukseklik) * 1000)
                Case BirimCinsi.MiliMetre
                    Sonuc = (((En * Boy) * Yukseklik) * 1000000000)
            End Select

            Return (Sonuc)
        Catch ex As Exception
            Throw 
        End Try
    End Function
    Public Function Tarih(ByVal IlkTar As Date, ByVal Sontar As Date) As Integer
        Try
            ' The +1 counts both ends, so equal dates give 1 and dates two days apart give 3; Days
            ' drops any partial day, and an end before the start yields 0 or less.
            Return (Sontar - IlkTar).Days + 1
        Catch ex As Exception
            Throw
        End Try
    End Function
End Class
