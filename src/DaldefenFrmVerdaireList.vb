' Loads every row of VERDAR from the MasterName database, sorted by VERDARADI, into a grid for the
' user to pick one. A double-click or Enter on a data row writes that row's trimmed VERDARADI into
' the constructor's object when it is a ButtonEdit, then closes the form. Three bar buttons pass
' the grid view to Export for Excel, Word and PDF. Grid.Oku runs at construction and Grid.Yaz
' after each column move or resize, both keyed by the form's Name.
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Public Class DaldefenFrmVerdaireList

    Dim btn As Object
    Private Export As New DaldefenIExport
    Private Grid As New DaldefenIGeneral.GridIslemleri
    Private Msg As New DaldefenIMesaj
    Sub New(ByVal fbtn As Object)
        InitializeComponent()
        ' btn is typed Object, so any control can open the form, but only a ButtonEdit ever
        ' receives a value.
        btn = fbtn
        Try
            Grid.Oku(Me.Name, GridView1)
            ' Column filters are cleared after Oku, so the list always opens unfiltered.
            GridView1.ClearColumnsFilter()
        Catch ex As Exception

        End Try

    End Sub
    Private Sub frm_verdairelist_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            ' MasterName is joined with "..", so the table is read from that database's default
            ' schema.
            Grid.Doldur(GridControl1, "select * from " & DaldefenIGeneral.MasterName & "..VERDAR ORDER BY VERDARADI")
        Catch ex As Exception
            Msg.Hata(ex)
        End Try

    End Sub

    Private Sub BarButtonItem1_ItemClick(sender As Object, e As ItemClickEventArgs) Handles BarButtonItem1.ItemClick
        Try
            Export.Excel(GridView1, "Vergi Daireleri")
        Catch ex As Exception

        End Try

    End Sub

    Private Sub BarButtonItem2_ItemClick(sender As Object, e As ItemClickEventArgs) Handles BarButtonItem2.ItemClick
        Try
            Export.Word(GridView1, "Vergi Daireleri")
        Catch ex As Exception

        End Try

    End Sub

    Private Sub BarButtonItem3_ItemClick(sender As Object, e As ItemClickEventArgs) Handles BarButtonItem3.ItemClick
        Try
            Export.Pdf(GridView1, "Vergi Daireleri")
        Catch ex As Exception

        End Try

    End Sub

    Private Sub GridView1_ColumnPositionChanged(sender As Object, e As EventArgs) Handles GridView1.ColumnPositionChanged
        Try
            Grid.Yaz(Me.Name, GridView1)
        Catch ex As Exception

        End Try

    End Sub

    Private Sub GridView1_ColumnWidthChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.ColumnEventArgs) Handles GridView1.ColumnWidthChanged
        Try
            Grid.Yaz(Me.Name, GridView1)
        Catch ex As Exception

        End Try

    End Sub

    Private Sub GridControl1_DoubleClick(sender As Object, e As EventArgs) Handles GridControl1.DoubleClick
        Try
            ' A negative handle means no data row is focused, for example an empty grid, so
            ' nothing happens.
            If GridView1.FocusedRowHandle >= 0 Then
                ' The type check is exact, so a subclass of ButtonEdit gets no text, though the
                ' form still closes.
                If btn.GetType = GetType(ButtonEdit) Then
                    CType(btn, ButtonEdit).Text = GridView1.GetFocusedRowCellValue("VERDARADI").ToString.Trim
                End If
                Me.Close()
            End If
        Catch ex As Exception

        End Try

    End Sub

    Private Sub GridControl1_EditorKeyDown(sender As Object, e As KeyEventArgs) Handles GridControl1.KeyDown, GridControl1.EditorKeyDown
        Try
            If e.KeyCode = Keys.Enter Then
                ' Enter reuses the double-click handler, which ignores its arguments.
                GridControl1_DoubleClick(sender, e)
            End If
            If e.KeyCode = Keys.Escape Then
                Me.Close()
            End If
        Catch ex As Exception

        End Try
    End Sub
End Class
