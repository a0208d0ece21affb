' Lets the user pick a fiche number from one of several DevExpress grids, one grid per module, and
' passes the choice back through bttn.Text before closing the form. A double-click reads the
' trimmed fiche-number column of the focused data row. Pressing Enter takes the same path, and
' Escape closes the form without changing bttn. When the form first appears, the grid that matches
' the module in Mdl takes keyboard focus, so the user can select from the keyboard right away.
' Each grid reads its own column name, so that column must exist in the grid's bound data.
Partial Public Class DaldefenFisTipListe
    Inherits DevExpress.XtraEditors.XtraForm

    Private Sub GridControl7_DoubleClick(sender As Object, e As EventArgs) Handles GridControl7.DoubleClick
        Try
            ' Negative row handles mean a group row or no focused row, so only a real data row
            ' yields a number; otherwise nothing happens and the form stays open.
            If GridView7.FocusedRowHandle >= 0 Then
                Dim fisNo As String
                ' The cell value is turned into text and trimmed of padding; if the value is
                ' Nothing, ToString throws and the Catch reports it through Msg.Hata instead of
                ' closing.
                fisNo = GridView7.GetFocusedRowCellValue("URTFTNO").ToString.Trim
                ' bttn.Text is set before Me.Close, so the chosen number is already in place when
                ' the form is gone.
                bttn.Text = fisNo
                Me.Close()
            End If
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub
    ''' <summary>
    ''' Handles both EditorKeyDown and KeyDown so the keys work whether or not a cell editor has
    ''' focus; any exception here is swallowed without a message.
    ''' </summary>
    Private Sub GridControl7_EditorKeyDown(sender As Object, e As KeyEventArgs) Handles GridControl7.EditorKeyDown, GridControl7.KeyDown
        Try
            If e.KeyCode = Keys.Escape Then Me.Close()
            ' Enter reuses the double-click handler; KeyEventArgs derives from EventArgs, so it
            ' can be passed straight through.
            If e.KeyCode = Keys.Enter Then GridControl7_DoubleClick(sender, e)
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Same selection path as grid 7, but it reads the SIPFTNO column.
    ''' </summary>
    Private Sub GridControl9_DoubleClick(sender As Object, e As EventArgs) Handles GridControl9.DoubleClick
        Try
            If GridView9.FocusedRowHandle >= 0 Then
                Dim fisNo As String
                fisNo = GridView9.GetFocusedRowCellValue("SIPFTNO").ToString.Trim
                bttn.Text = fisNo
                Me.Close()
            End If
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub
    ''' <summary>
    ''' Escape and Enter behave as on grid 7, now routed to grid 9's double-click handler.
    ''' </summary>
    Private Sub GridControl9_EditorKeyDown(sender As Object, e As KeyEventArgs) Handles GridControl9.EditorKeyDown, GridControl9.KeyDown
        Try
            If e.KeyCode = Keys.Escape Then Me.Close()
            If e.KeyCode = Keys.Enter Then GridControl9_DoubleClick(sender, e)
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Same selection path, reading KASFTNO from grid 10.
    ''' </summary>
    Private Sub GridControl10_DoubleClick(sender As Object, e As EventArgs) Handles GridControl10.DoubleClick
        Try
            If GridView10.FocusedRowHandle >= 0 Then
                Dim fisNo As String
                fisNo = GridView10.GetFocusedRowCellValue("KASFTNO").ToString.Trim
                bttn.Text = fisNo
                Me.Close()
            End If
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub
    Private Sub GridControl10_EditorKeyDown(sender As Object, e As KeyEventArgs) Handles GridControl10.EditorKeyDown, GridControl10.KeyDown
        Try
            If e.KeyCode = Keys.Escape Then Me.Close()
            If e.KeyCode = Keys.Enter Then GridControl10_DoubleClick(sender, e)
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Same selection path, reading BANFTNO from grid 11.
    ''' </summary>
    Private Sub GridControl11_DoubleClick(sender As Object, e As EventArgs) Handles GridControl11.DoubleClick
        Try
            If GridView11.FocusedRowHandle >= 0 Then
                Dim fisNo As String
                fisNo = GridView11.GetFocusedRowCellValue("BANFTNO").ToString.Trim
                bttn.Text = fisNo
                Me.Close()
            End If
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub
    Private Sub GridControl11_EditorKeyDown(sender As Object, e As KeyEventArgs) Handles GridControl11.EditorKeyDown, GridControl11.KeyDown
        Try
            If e.KeyCode = Keys.Escape Then Me.Close()
            If e.KeyCode = Keys.Enter Then GridControl11_DoubleClick(sender, e)
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Same selection path, reading SATFTNO from grid 13.
    ''' </summary>
    Private Sub GridControl13_DoubleClick(sender As Object, e As EventArgs) Handles GridControl13.DoubleClick
        Try
            If GridView13.FocusedRowHandle >= 0 Then
                Dim fisNo As String
                fisNo = GridView13.GetFocusedRowCellValue("SATFTNO").ToString.Trim
                bttn.Text = fisNo
                Me.Close()
            End If
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub
    ''' <summary>
    ''' Enter here ends in grid 13's handler, so its row check and Msg.Hata reporting apply.
    ''' </summary>
    Private Sub GridControl13_EditorKeyDown(sender As Object, e As KeyEventArgs) Handles GridControl13.EditorKeyDown, GridControl13.KeyDown
        Try
            If e.KeyCode = Keys.Escape Then Me.Close()
            If e.KeyCode = Keys.Enter Then GridControl13_DoubleClick(sender, e)
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Shown fires after the form is first displayed, when the grids can accept focus; a Mdl value
    ''' not listed leaves focus unchanged, and any error is ignored.
    ''' </summary>
    Private Sub DaldefenFisTipListe_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        Try
            Select Case Mdl
                Case IEnum.Moduller.Stok
                    GridView1.Focus()
                Case IEnum.Moduller.Cari
                    GridView2.Focus()
                Case IEnum.Moduller.Fatura
                    GridView3.Focus()
                Case IEnum.Moduller.Muhasebe
                    GridView4.Focus()
                Case IEnum.Moduller.CekSenet
                    GridView5.Focus()
                Case IEnum.Moduller.Irsaliye
                    GridView6.Focus()
                Case IEnum.Moduller.Uretim
                    GridView7.Focus()
                Case IEnum.Moduller.Siparis
                    GridView9.Focus()
                Case IEnum.Moduller.Kasa
                    GridView10.Focus()
                Case IEnum.Moduller.Banka
                    GridView11.Focus()
                Case IEnum.Moduller.SatinAlma
                    GridView13.Focus()
            End Select
        Catch ex As Exception
        End Try
    End Sub

End Class
