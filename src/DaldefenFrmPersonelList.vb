' Shows a pick list of personnel codes, names and roles read from the PERSONEL table, and writes
' the chosen code into the ButtonEdit passed to the constructor before closing. The grid's saved
' layout is restored after the data loads. The layout is stored again, keyed by the form name,
' whenever a column is moved or resized.
Imports DevExpress.XtraEditors

Public Class DaldefenFrmPersonelList
    ''' <summary>
    ''' Kept as Object and cast to ButtonEdit only on selection, so only a ButtonEdit caller
    ''' receives the chosen code.
    ''' </summary>
    Dim btn As Object
    Dim Grid As New DaldefenIGeneral.GridIslemleri
    Dim Msg As New DaldefenIMesaj
    Public Sub New(ByVal fbtn As Object)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        btn = fbtn
    End Sub
    Private Sub Frm_PersonelList_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' Rows come back sorted by PERKOD, and NOLOCK lets the read proceed without waiting on
            ' locks held by other sessions; a failure is reported through Msg.Hata and loading
            ' continues.
            Grid.Doldur(GridControl1, "Select " & _
                        "PERSONEL.PERKOD," & _
                        "PERSONEL.PERADSOYAD," & _
                        "PERSONEL.PERGOREV " & _
                        "From PERSONEL WITH (NOLOCK) order by PERKOD")
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
        Try

            ' Restoring the layout sits in its own Try so any error here is silently ignored and
            ' the form still opens.
            Grid.Oku(Me.Name, GridView1)

        Catch ex As Exception

        End Try
    End Sub
    Private Sub GridView1_ColumnPositionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles GridView1.ColumnPositionChanged
        Try
            Grid.Yaz(Me.Name, sender)
        Catch ex As Exception

        End Try
    End Sub

    Private Sub GridView1_ColumnWidthChanged(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.ColumnEventArgs) Handles GridView1.ColumnWidthChanged
        Try
            Grid.Yaz(Me.Name, sender)
        Catch ex As Exception

        End Try
    End Sub

    Private Sub GridControl1_DoubleClick(sender As Object, e As EventArgs) Handles GridControl1.DoubleClick
        Try
            ' A negative handle means no data row is focused, so nothing is written and the form
            ' stays open.
            If Me.GridView1.FocusedRowHandle >= 0 Then
                TryCast(btn, ButtonEdit).Text = Me.GridView1.GetFocusedRowCellValue("PERKOD").ToString().Trim
                Me.Close()
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub GridControl1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles GridControl1.KeyDown
        Try
            If e.KeyCode = Keys.Enter Then
                ' Enter reuses the double-click path, so keyboard and mouse selection behave
                ' identically.
                GridControl1_DoubleClick(sender, e)
            End If
            If e.KeyCode = Keys.Escape Then
                Me.Close()
            End If
        Catch ex As Exception

        End Try
    End Sub
End Class
