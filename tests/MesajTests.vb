Imports System.Windows.Forms

Public Class MesajTests
    <Fact>
    Public Sub MesajShowsTheTextUnderTheProgramCaption()
        Ui.Run(Sub()
                   ' The answer is queued before the call, because the modal box blocks until the
                   ' timer clicks OK.
                   Ui.Click("OK")
                   Call New DaldefenIMesaj().Mesaj("Kayıt bulunamadı", True)
                   Assert.Equal("Kayıt bulunamadı", Ui.Boxes.Single().Text)
                   ' The box's caption is the fixed program caption, not a value passed by the
                   ' caller.
                   Assert.Equal("Ornek Yazilim", Ui.Boxes.Single().Caption)
               End Sub)
    End Sub

    <Fact>
    Public Sub GetMsgSavedAndDeletedShowTheDefaultTexts()
        Ui.Run(Sub()
                   ' Setting GetSave does not change the text GetMsgSaved shows.
                   Dim msg As New DaldefenIMesaj With {.GetSave = "değişti"}
                   Ui.Click("OK")
                   msg.GetMsgSaved()
                   Ui.Click("OK")
                   msg.GetMsgDeleted()
                   Assert.Equal({"Kayıt İşlemi Başarıyla Tamamlandı ...", "Kayıt Başarıyla Silindi ..."}, Ui.Boxes.Select(Function(b) b.Text).ToArray())
               End Sub)
    End Sub

    <Fact>
    Public Sub SorReturnsTheAnswer()
        Ui.Run(Sub()
                   Ui.Click("OK")
                   Assert.Equal(DialogResult.OK, New DaldefenIMesaj().Sor("Emin misiniz?", False))
                   Ui.Click("Cancel")
                   Assert.Equal(DialogResult.Cancel, New DaldefenIMesaj().Sor("Emin misiniz?", False))
                   ' Each call to Sor shows exactly one box.
                   Assert.Equal(2, Ui.Boxes.Count)
               End Sub)
    End Sub

    <Fact>
    Public Sub HataShowsTheMessageAndTheStack()
        Ui.Run(Sub()
                   Ui.Click("OK")
                   Try
                       Throw New InvalidOperationException("bağlantı koptu")
                   Catch ex As Exception
                       Call New DaldefenIMesaj().Hata(ex)
                   End Try
                   Assert.StartsWith("bağlantı koptu" & vbCrLf, Ui.Boxes.Single().Text)
                   ' The text is the exception message, a line break, then the stack trace, which
                   ' contains this test's frame.
                   Assert.Contains("at LanmeTo.Tests.MesajTests", Ui.Boxes.Single().Text)
               End Sub)
    End Sub
End Class
