Imports DaldefenIGeneral

''' <summary>
''' Lookup form that lists special-code rows for one module and subject, narrows them as the user
''' types, and writes the chosen code into the caller's ButtonEdit before closing.
''' </summary>
Public Class DaldefenFrmOzkodList
    ''' <summary>
    ''' Modul and konu filter the OZKODMODUL and OZKODKONU columns and also choose the window title
    ''' on load.
    ''' </summary>
    Dim Modul As IEnum.Moduller
    Dim konu As Integer
    ''' <summary>
    ''' When not empty, this names the database that holds the OZELKOD table; otherwise the table is
    ''' read from the connection's own database.
    ''' </summary>
    Dim master As String
    ''' <summary>
    ''' Receives the picked code as its Text when a row is chosen.
    ''' </summary>
    Dim btn As DevExpress.XtraEditors.ButtonEdit

    Dim Msg As New DaldefenIMesaj
    Private Export As New DaldefenIExport
    Dim Grid As New GridIslemleri
    ''' <summary>
    ''' Only stores the arguments; no rows are read until the Load event calls getir.
    ''' </summary>
    Public Sub New(fbtn As DevExpress.XtraEditors.ButtonEdit, fmodul As IEnum.Moduller, fkonu As Integer, fmaster As String)
        InitializeComponent()

        Modul = fmodul
        konu = fkonu
        btn = fbtn
        master = fmaster
    End Sub
    ''' <summary>
    ''' Three separate Try blocks mean a failed title lookup does not stop the rows from loading,
    ''' and a failed load does not stop the layout call.
    ''' </summary>
    Private Sub DaldefenFrmOzkodList_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Try
            XtraTabControl1.ShowTabHeader = DevExpress.Utils.DefaultBoolean.False
            Me.Text = "Özel Kod "
            ' For a module not listed here, the title stays "Özel Kod ". If konu is not defined in
            ' the matching enum, GetName returns Nothing and ToString throws; the empty Catch then
            ' leaves the same default title.
            Select Case Modul
                Case IEnum.Moduller.Stok
                    Me.Text = System.Enum.GetName(GetType(IEnum.GetOzKodKonu.Stok), konu).ToString
                Case IEnum.Moduller.Cari
                    Me.Text = System.Enum.GetName(GetType(IEnum.GetOzKodKonu.Cari), konu).ToString
                Case IEnum.Moduller.Fatura
                    Me.Text = System.Enum.GetName(GetType(IEnum.GetOzKodKonu.Fatura), konu).ToString
                Case IEnum.Moduller.Muhasebe
                    Me.Text = System.Enum.GetName(GetType(IEnum.GetOzKodKonu.Muhasebe), konu).ToString
                Case IEnum.Moduller.CekSenet
                    Me.Text = System.Enum.GetName(GetType(IEnum.GetOzKodKonu.CekSenet), konu).ToString
                Case IEnum.Moduller.FaturaII
                    Me.Text = System.Enum.GetName(GetType(IEnum.GetOzKodKonu.FaturaII), konu).ToString
                Case IEnum.Moduller.Irsaliye
                    Me.Text = System.Enum.GetName(GetType(IEnum.GetOzKodKonu.Irsaliye), konu).ToString
                Case IEnum.Moduller.Kasa
                    Me.Text = System.Enum.GetName(GetType(IEnum.GetOzKodKonu.Kasa), konu).ToString
                Case IEnum.Moduller.Siparis
                    Me.Text = System.Enum.GetName(GetType(IEnum.GetOzKodKonu.Siparis), konu).ToString
                Case IEnum.Moduller.StokII
                    Me.Text = System.Enum.GetName(GetType(IEnum.GetOzKodKonu.StokII), konu).ToString
            End Select

        Catch ex As Exception

        End Try

        Try
            getir()

        Catch ex As Exception

        End Try

        Try
            ' Uses the form name as its key, the same key the column position and width handlers
            ' pass to Grid.Yaz.
            Grid.Oku(Me.Name, GridView1)
        Catch ex As Exception

        End Try


    End Sub


    ''' <summary>
    ''' Reloads the grid from the current search text. The text is trimmed, and single quotes are
    ''' doubled so it stays inside the SQL literal. It is wrapped in % wildcards and matched against
    ''' code and description joined together, so typing "ab" matches code "X1" with description
    ''' "Kabuk", because "X1Kabuk" contains "ab". Empty text gives '%%', which lists every row for
    ''' the module and subject.
    ''' </summary>
    Sub getir()

        Try
            ' Two dots select the default schema of the named database.
            If master <> "" Then
                Grid.Doldur(GridControl1, "Select * From " & master & "..OZELKOD WITH (NOLOCK) " & vbCrLf &
          "where OZKODMODUL='" & Modul & "' AND OZKODKONU ='" & konu & "' " &
          " and (OZKODKODU + OZKODACIKLAMA) LIKE  '%'+ '" & txtara.Text.Trim.Replace("'", "''") & "'  + '%' " &
          " ORDER BY OZKODITEMNO")
            Else

                Grid.Doldur(GridControl1, "Select * From OZELKOD WITH (NOLOCK) " & vbCrLf &
          "where OZKODMODUL='" & Modul & "' AND OZKODKONU ='" & konu & "' " &
          " and (OZKODKODU + OZKODACIKLAMA) LIKE  '%'+ '" & txtara.Text.Trim.Replace("'", "''") & "'  + '%' " &
          " ORDER BY OZKODITEMNO")
            End If

        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Every edit reruns the query. Button 0 shows the Delete kind while the box is empty and the
    ''' Glyph kind once text is typed.
    ''' </summary>
    Private Sub txtara_EditValueChanged(sender As Object, e As EventArgs) Handles txtara.EditValueChanged
        Try
            If txtara.Text.Trim = "" Then
                txtara.Properties.Buttons(0).Kind = DevExpress.XtraEditors.Controls.ButtonPredefines.Delete
            Else
                txtara.Properties.Buttons(0).Kind = DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph
            End If
            getir()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Arrow, page and Tab keys move focus to the first grid row. Enter does the same and then
    ''' picks that row through the double-click handler, so pressing Enter in the search box chooses
    ''' the top match.
    ''' </summary>
    Private Sub txtara_KeyDown(sender As Object, e As KeyEventArgs) Handles txtara.KeyDown
        Try
            If e.KeyCode = Keys.Escape Then
                Me.Close()
            End If
            If e.KeyCode = Keys.Up Or e.KeyCode = Keys.Down Or e.KeyCode = Keys.Next Or e.KeyCode = Keys.Prior Or e.KeyCode = Keys.Tab Then
                GridView1.Focus()
                GridView1.FocusedRowHandle = 0
            End If
            If e.KeyCode = Keys.Enter Then
                GridView1.Focus()
                GridView1.FocusedRowHandle = 0
                GridControl1_DoubleClick(sender, e)
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Clears the box only when it holds text; that change raises EditValueChanged, which reloads
    ''' the full list.
    ''' </summary>
    Private Sub txtara_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtara.ButtonClick
        Try
            If txtara.Text.Trim = "" Then

            Else
                txtara.Text = ""

            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Handles both the grid and its cell editor, so Escape, Tab and Enter behave the same whether
    ''' or not a cell is being edited.
    ''' </summary>
    Private Sub GridControl1_EditorKeyDown(sender As Object, e As KeyEventArgs) Handles GridControl1.EditorKeyDown, GridControl1.KeyDown
        Try
            If e.KeyCode = Keys.Escape Then
                Me.Close()
            End If
            If e.KeyCode = Keys.Tab Then
                txtara.Focus()
            End If
            If e.KeyCode = Keys.Enter Then
                GridControl1_DoubleClick(sender, e)
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub GridControl1_DoubleClick(sender As Object, e As EventArgs) Handles GridControl1.DoubleClick
        Try
            ' A negative handle means no data row is focused, for example when the search found
            ' nothing, so the caller's box is left unchanged.
            If GridView1.FocusedRowHandle < 0 Then
                Exit Sub
            End If
            Dim OzKod As String
            OzKod = GridView1.GetFocusedRowCellValue("OZKODKODU").ToString.Trim
            btn.Text = OzKod

            Me.Close()
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub
    ''' <summary>
    ''' Exports the rows currently shown in the grid, using the window title as the name.
    ''' </summary>
    Private Sub BarButtonItem1_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem1.ItemClick
        Try
            Export.Excel(GridView1, Me.Text)

        Catch ex As Exception

        End Try
    End Sub


    ''' <summary>
    ''' Passes the view itself so its new column order is stored under the form name.
    ''' </summary>
    Private Sub GridView1_ColumnPositionChanged(sender As Object, e As EventArgs) Handles GridView1.ColumnPositionChanged
        Try

            Grid.Yaz(Me.Name, sender)
        Catch ex As Exception

        End Try
    End Sub

    Private Sub GridView1_ColumnWidthChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.ColumnEventArgs) Handles GridView1.ColumnWidthChanged
        Try

            Grid.Yaz(Me.Name, sender)
        Catch ex As Exception

        End Try
    End Sub

End Class
