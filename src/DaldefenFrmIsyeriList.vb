' A lookup dialog that loads every ISYKART code and title into a grid when it opens and writes the
' chosen ISYKOD into the ButtonEdit passed to the constructor. Double-click or Enter picks the
' focused row and closes the form, while Escape closes it without picking. After loading, the form
' name and view go to Grid.Oku, and to Grid.Yaz whenever a column moves or is resized.
Imports DaldefenDataModel.DaldefenDataModules
Imports DaldefenIGeneral
Imports System.Data.SqlClient

Public Class DaldefenFrmIsyeriList
    Dim btn As Object = New Object
    Dim Msg As New DaldefenIMesaj
    Sub New(ByVal fbtn As Object)
        InitializeComponent()
        btn = fbtn
    End Sub

    Private Sub GridControl1_DoubleClick(sender As Object, e As EventArgs) Handles GridControl1.DoubleClick
        Try
            ' If btn is not a ButtonEdit or no row is focused, the exception is swallowed and the
            ' form stays open.
            TryCast(btn, DevExpress.XtraEditors.ButtonEdit).Text = GridView1.GetFocusedRowCellValue("ISYKOD").ToString.Trim
            Close()
        Catch ex As Exception

        End Try
    End Sub
    Dim Baglan As New SqlClient.SqlConnection(DaldefenIGeneral.Baglan.ConnectionString)
    Private Sub DaldefenFrmIsyeriList_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            ' Open throws on an already open connection, so any leftover open state is cleared
            ' first.
            If Baglan.State = ConnectionState.Open Then Baglan.Close()
            Baglan.Open()
            Dim cmd As New SqlCommand
            cmd.Connection = Baglan
            cmd.CommandText = "select ISYKOD,ISYUNVAN from ISYKART WITH(NOLOCK) order BY ISYKOD"
            Dim adp As New SqlDataAdapter(cmd)
            Dim dt As New DataTable
            adp.Fill(dt)
            GridControl1.DataSource = dt
            If Baglan.State = ConnectionState.Open Then Baglan.Close()
        Catch ex As Exception
            If Baglan.State = ConnectionState.Open Then Baglan.Close()
            Msg.Hata(ex)
        End Try
        ' Kept in its own Try so a grid-layout failure neither reports an error nor affects the
        ' loaded data.
        Try
            Grid.Oku(Name, GridView1)
        Catch ex As Exception
        End Try
    End Sub
    Dim Grid As New GridIslemleri

    Private Sub GridControl1_KeyDown(sender As Object, e As KeyEventArgs) Handles GridControl1.KeyDown
        Try
            ' Enter reuses the double-click path, so both keys select the same way.
            If e.KeyCode = Keys.Enter Then GridControl1_DoubleClick(sender, e)
            If e.KeyCode = Keys.Escape Then Close()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub GridView1_ColumnPositionChanged(sender As Object, e As EventArgs) Handles GridView1.ColumnPositionChanged
        Try
            Grid.Yaz(Name, sender)
        Catch ex As Exception
        End Try
    End Sub

    Private Sub GridView1_ColumnWidthChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.ColumnEventArgs) Handles GridView1.ColumnWidthChanged
        Try
            Grid.Yaz(Name, sender)
        Catch ex As Exception
        End Try
    End Sub

End Class
