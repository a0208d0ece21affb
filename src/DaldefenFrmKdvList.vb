''' <summary>
''' A lookup form: on load it fills the grid with each KDVKISIM row's number, description and rate,
''' and on double-click or Enter it writes the focused row's rate (Decimal) or number (Integer),
''' chosen by the constructor flag, into the caller's ButtonEdit and closes.
''' </summary>
Public Class DaldefenFrmKdvList
    ''' <summary>
    ''' Cast to ButtonEdit on selection; any other type makes the cast throw, which the empty Catch
    ''' hides.
    ''' </summary>
    Dim btn
    Dim oran As Boolean = False
    Dim Grid As New DaldefenIGeneral.GridIslemleri
    Dim Msg As New DaldefenIMesaj
    Public Sub New(ByVal fbtn As Object, ByVal OranMi As Boolean)
        ' Bu çağrı Windows Form Tasarımcısı için gereklidir.
        InitializeComponent()
        ' InitializeComponent() çağrısından sonra başlatma kodlarınızı ekleyin.
        btn = fbtn
        oran = OranMi
    End Sub

    Private Sub DaldefenFrmKdvList_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Grid.Doldur(GridControl1, "select KDVKISNO,KDVKISACIKLAMA,KDVKISORAN  from " & DaldefenIGeneral.MasterName & "..KDVKISIM  WITH(NOLOCK) order BY KDVKISNO")
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub

    Private Sub GridControl1_DoubleClick(sender As Object, e As EventArgs) Handles GridControl1.DoubleClick
        Try
            ' With no rows there is nothing to pick, so the form stays open.
            If (GridView1.DataRowCount) = 0 Then Exit Sub
            If oran = True Then
                CType(btn, DevExpress.XtraEditors.ButtonEdit).EditValue = CDec(GridView1.GetFocusedRowCellValue("KDVKISORAN").ToString.Trim)
            Else
                CType(btn, DevExpress.XtraEditors.ButtonEdit).EditValue = CInt(GridView1.GetFocusedRowCellValue("KDVKISNO").ToString.Trim)
            End If
            Me.Close()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub GridControl1_EditorKeyDown(sender As Object, e As KeyEventArgs) Handles GridControl1.EditorKeyDown, GridControl1.KeyDown
        Try
            If e.KeyCode = Keys.Enter Then GridControl1_DoubleClick(sender, e)
            ' Escape closes without writing any value.
            If e.KeyCode = Keys.Escape Then Me.Close()
        Catch ex As Exception

        End Try
    End Sub

End Class
