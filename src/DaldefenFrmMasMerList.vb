' Lists the MASMERKOD and MASMERADI1 columns of the MASRAFMER table in a grid and writes the
' chosen code into the control passed to the constructor. On load the rows are read into a
' DataTable and bound, then Grid.Oku is called with the form name and view. A double-click, or
' Enter, copies the focused row's trimmed code and closes the form, while Escape closes it without
' a choice. Moving or resizing a column calls Grid.Yaz under the same form name.
Imports System.Data.SqlClient
Imports LanmeTo.DaldefenIGeneral
Public Class DaldefenFrmMasMerList
    Dim Baglan As New SqlClient.SqlConnection(DaldefenIGeneral.Baglan.ConnectionString)

    ''' <summary>
    ''' Untyped, and cast to a ButtonEdit only on selection, so any other object makes the selection
    ''' fail silently with the form still open.
    ''' </summary>
    Dim btn
    Dim Grid As New GridIslemleri
    Dim Msg As New DaldefenIMesaj
    Sub New(ByVal fbtn)
        InitializeComponent()
        btn = fbtn
    End Sub

    Private Sub FrmMasMerList_Load(sender As System.Object, e As System.EventArgs) Handles Me.Load
        Try
            ' Closing first avoids the exception Open throws on an already open connection.
            If Baglan.State = ConnectionState.Open Then Baglan.Close()
            Baglan.Open()

            Dim cmd As New SqlClient.SqlCommand
            cmd.Connection = Baglan
            cmd.CommandText = "select MASMERKOD,MASMERADI1 from MASRAFMER WITH(NOLOCK) "
            Dim da As New SqlClient.SqlDataAdapter(cmd)
            Dim dt As New System.Data.DataTable
            da.Fill(dt)
            GridControl1.DataSource = dt

            If Baglan.State = ConnectionState.Open Then Baglan.Close()
        Catch ex As Exception
            If Baglan.State = ConnectionState.Open Then Baglan.Close()
            Msg.Hata(ex)
        End Try
        ' This has its own Try so a failed layout restore leaves the loaded rows in place. A
        ' failed query above shows its error and leaves the grid empty.
        Try
            Grid.Oku(Me.Name, GridView1)
        Catch ex As Exception
        End Try
    End Sub

    Private Sub GridControl1_DoubleClick(sender As Object, e As System.EventArgs) Handles GridControl1.DoubleClick
        Try
            ' A negative handle means no data row is focused, for example in an empty grid, so
            ' nothing is copied and the form stays open.
            If GridView1.FocusedRowHandle < 0 Then Exit Sub
            DirectCast(btn, DevExpress.XtraEditors.ButtonEdit).Text = GridView1.GetFocusedRowCellValue("MASMERKOD").ToString.Trim
            Me.Close()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub GridControl1_EditorKeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles GridControl1.EditorKeyDown, GridControl1.KeyDown
        Try
            ' Bound to both the editor and control KeyDown events, so Enter selects and Escape
            ' closes wherever focus is.
            If e.KeyCode = Keys.Enter Then GridControl1_DoubleClick(sender, e)
            If e.KeyCode = Keys.Escape Then Me.Close()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub GridView1_ColumnPositionChanged(sender As System.Object, e As System.EventArgs) Handles GridView1.ColumnPositionChanged
        Try
            ' The sender here is the GridView itself.
            Grid.Yaz(Me.Name, sender)
        Catch ex As Exception
        End Try
    End Sub

    Private Sub GridView1_ColumnWidthChanged(sender As System.Object, e As DevExpress.XtraGrid.Views.Base.ColumnEventArgs) Handles GridView1.ColumnWidthChanged
        Try
            Grid.Yaz(Me.Name, sender)
        Catch ex As Exception
        End Try
    End Sub

End Class
