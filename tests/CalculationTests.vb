''' <summary>
''' Exercises DaldefenICalculation through one shared instance. m2 and m3 take two or three sizes in
''' an input unit and return the area or volume in an output unit, so the unit factor is squared or
''' cubed. Sizes of zero or below throw ArgumentException. Tarih is expected to give 1 for a single
''' day, and Baslik on IEnum.GetIrsFisToplam returns a member's name or Nothing.
''' </summary>
Public Class CalculationTests
    Private ReadOnly Hesap As New DaldefenICalculation

    <Fact>
    Public Sub M2ConvertsInputAndOutputUnits()
        ' 250 cm × 40 cm = 10000 cm², which is 1 m². Likewise 25 dm × 4 dm = 100 dm² and 2500 mm ×
        ' 400 mm = 1000000 mm² are each 1 m².
        Assert.Equal(1D, Hesap.m2(250, 40, DaldefenICalculation.BirimCinsi.SantiMetre, DaldefenICalculation.BirimCinsi.Metre))
        Assert.Equal(1D, Hesap.m2(25, 4, DaldefenICalculation.BirimCinsi.DesiMetre, DaldefenICalculation.BirimCinsi.Metre))
        Assert.Equal(1D, Hesap.m2(2500, 400, DaldefenICalculation.BirimCinsi.MiliMetre, DaldefenICalculation.BirimCinsi.Metre))
        ' In the other direction, 2 m × 1 m = 2 m², which is 20000 cm², 200 dm² or 2000000 mm².
        Assert.Equal(20000D, Hesap.m2(2, 1, DaldefenICalculation.BirimCinsi.Metre, DaldefenICalculation.BirimCinsi.SantiMetre))
        Assert.Equal(200D, Hesap.m2(2, 1, DaldefenICalculation.BirimCinsi.Metre, DaldefenICalculation.BirimCinsi.DesiMetre))
        Assert.Equal(2000000D, Hesap.m2(2, 1, DaldefenICalculation.BirimCinsi.Metre, DaldefenICalculation.BirimCinsi.MiliMetre))
    End Sub

    <Fact>
    Public Sub M3MultipliesThreeSizes()
        ' 200 × 50 × 10 cm = 100000 cm³ = 0.1 m³. Going the other way, 2 m³ comes back as 2000000
        ' cm³, 2000 dm³ or 2000000000 mm³.
        Assert.Equal(0.1D, Hesap.m3(200, 50, 10, DaldefenICalculation.BirimCinsi.SantiMetre, DaldefenICalculation.BirimCinsi.Metre))
        Assert.Equal(0.1D, Hesap.m3(20, 5, 1, DaldefenICalculation.BirimCinsi.DesiMetre, DaldefenICalculation.BirimCinsi.Metre))
        Assert.Equal(0.1D, Hesap.m3(2000, 500, 100, DaldefenICalculation.BirimCinsi.MiliMetre, DaldefenICalculation.BirimCinsi.Metre))
        Assert.Equal(2000000D, Hesap.m3(2, 1, 1, DaldefenICalculation.BirimCinsi.Metre, DaldefenICalculation.BirimCinsi.SantiMetre))
        Assert.Equal(2000D, Hesap.m3(2, 1, 1, DaldefenICalculation.BirimCinsi.Metre, DaldefenICalculation.BirimCinsi.DesiMetre))
        Assert.Equal(2000000000D, Hesap.m3(2, 1, 1, DaldefenICalculation.BirimCinsi.Metre, DaldefenICalculation.BirimCinsi.MiliMetre))
    End Sub

    <Fact>
    Public Sub SizesOfZeroOrLessAreRejected()
        ' Zero and negative sizes are refused alike, whether they are the first, second or third
        ' size.
        Assert.Throws(Of ArgumentException)(Function() Hesap.m2(0, 1, DaldefenICalculation.BirimCinsi.Metre, DaldefenICalculation.BirimCinsi.Metre))
        Assert.Throws(Of ArgumentException)(Function() Hesap.m2(1, -1, DaldefenICalculation.BirimCinsi.Metre, DaldefenICalculation.BirimCinsi.Metre))
        Assert.Throws(Of ArgumentException)(Function() Hesap.m3(1, 1, 0, DaldefenICalculation.BirimCinsi.Metre, DaldefenICalculation.BirimCinsi.Metre))
    End Sub

    <Fact>
    Public Sub TarihCountsBothEnds()
        Assert.Equal(1, Hesap.Tarih(#2024-03-01#, #2024-03-01#))
        Assert.Equal(3, Hesap.Tarih(#2024-03-01#, #2024-03-03#))
        ' Eighteen hours across midnight still counts 1. The expected values follow whole elapsed
        ' days plus one (0 gives 1, 2 gives 3), not the number of dates touched.
        Assert.Equal(1, Hesap.Tarih(#2024-03-01 18:00#, #2024-03-02 06:00#))
    End Sub

    <Fact>
    Public Sub BaslikGivesTheMemberName()
        Assert.Equal("TasiyiciUnvani", IEnum.GetIrsFisToplam.Baslik(6417))
        ' A number that matches no member gives Nothing rather than an exception.
        Assert.Null(IEnum.GetIrsFisToplam.Baslik(9999))
    End Sub
End Class
