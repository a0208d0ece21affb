' The calling program's part: it hands LanmeTo a connection and opens each pick-list dialog on a
' ButtonEdit of its own window, and the invoicing dialog for the order ref nos typed in a box.
' Usage: LanmeTo.Example.exe SERVER,PORT COMPANY_DATABASE MASTER_DATABASE
Imports System.Data.SqlClient
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls

Module Program
    ''' <summary>
    ''' One SqlConnection shared by the whole demo; DaldefenFisTipListe copies only its connection
    ''' string and opens a connection of its own.
    ''' </summary>
    Private Connection As SqlConnection
    Private Company As String
    Private Master As String

    <STAThread>
    Sub Main(args As String())
        ' The arguments are read by position with no checks, so starting with fewer than three
        ' throws IndexOutOfRangeException before any window appears.
        Company = args(1)
        Master = args(2)
        ' The company database becomes the initial catalog, while the master database name is
        ' passed separately to the dialogs that take it.
        Connection = New SqlConnection("Data Source=" & args(0) & ";Initial Catalog=" & Company & ";User ID=demo;Password=demo;Pooling=false")
        Dim general As New DaldefenIGeneral("DEMO", Connection, Master, Nothing, IO.Path.Combine(IO.Path.GetTempPath(), "lanmeto-layouts"))
        Application.Run(MainForm())
    End Sub

    Private Function MainForm() As Form
        Dim form As New Form With {.Text = "LanmeTo", .Width = 460, .Height = 460}
        Dim panel As New TableLayoutPanel With {.Dock = DockStyle.Fill, .ColumnCount = 2, .AutoScroll = True}
        form.Controls.Add(panel)
        ' Adds one label and ButtonEdit pair; with two columns the label takes the left cell and
        ' the edit the right. Each ellipsis click builds a fresh dialog through open and hands it
        ' the edit, so the dialog can write the picked value back. The dialog is shown modally,
        ' with the main form as owner.
        Dim pick = Sub(caption As String, open As Func(Of ButtonEdit, Form))
                       Dim edit As New ButtonEdit With {.Width = 260, .Name = caption}
                       edit.Properties.Buttons.Add(New EditorButton(ButtonPredefines.Ellipsis))
                       AddHandler edit.ButtonClick, Sub(s, e) open(edit).ShowDialog(form)
                       panel.Controls.Add(New Label With {.Text = caption, .AutoSize = True})
                       panel.Controls.Add(edit)
                   End Sub
        pick("İl", Function(e) New DaldefenFrmIl(e) With {.kod = "TR"})
        pick("KDV oranı", Function(e) New DaldefenFrmKdvList(e, True))
        pick("Masraf merkezi", Function(e) New DaldefenFrmMasMerList(e))
        pick("Özel kod", Function(e) New DaldefenFrmOzkodList(e, IEnum.Moduller.Stok, 1, Master))
        pick("Personel", Function(e) New DaldefenFrmPersonelList(e))
        pick("Satıcı", Function(e) New DaldefenFrmSaticiList(e))
        pick("Vergi dairesi", Function(e) New DaldefenFrmVerdaireList(e))
        pick("İşyeri", Function(e) New DaldefenFrmIsyeriList(e))
        pick("Döviz kuru", Function(e) New DaldefenFrmDovKur(e, "", "", #1900-01-01#))
        ' Opens only the invoice tab of the document-type list, and a pick there writes the chosen
        ' FATFTNO into this edit's Text.
        pick("Fatura fiş tipi", Function(e) New DaldefenFisTipListe(IEnum.Moduller.Fatura, e, Connection))

        Dim orders As New TextBox With {.Text = "101,102", .Width = 260, .Name = "Siparişler"}
        Dim invoice As New SimpleButton With {.Text = "Faturala", .AutoSize = True}
        AddHandler invoice.Click, Sub()
                                      ' Splits on commas and trims each piece, so "101, 102" gives
                                      ' 101 and 102; an empty or non-numeric piece, as in "101,",
                                      ' makes CInt throw.
                                      Dim refs = orders.Text.Split(","c).Select(Function(r) CInt(r.Trim())).ToList()
                                      Dim dialog As New DaldefenFrmFaturalasma(refs, Connection, DaldefenFrmFaturalasma.FatModul.Siparis, Company, 0)
                                      dialog.ShowDialog(form)
                                  End Sub
        ' The label and text box fill one row, so the button starts the next row in the left
        ' column.
        panel.Controls.Add(New Label With {.Text = "Sipariş ref no", .AutoSize = True})
        panel.Controls.Add(orders)
        panel.Controls.Add(invoice)
        Return form
    End Function
End Module
