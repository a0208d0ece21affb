' Shows a searchable list of SATPLSKOD codes and titles and writes the chosen code into the edit
' control passed to the constructor. The list is loaded at construction and reloaded on every
' change of the search text. A double-click or Enter copies the focused row's code and closes the
' form, and Escape closes it without a choice. The grid layout is read when the form opens and
' saved whenever a column is moved or resized.
Imports System.Data.SqlClient

Public Class DaldefenFrmSaticiList
    Dim btn As Object
    Dim Baglan As New SqlConnection(DaldefenIGeneral.Baglan.ConnectionString)
    Dim Msg As New DaldefenIMesaj
    Dim Grid As New DaldefenIGeneral.GridIslemleri
    Public Sub New(ByVal fbtn As Object)

        InitializeComponent()
        ' The selection is written here only if this object is a ButtonEdit; otherwise TryCast
        ' yields Nothing and the empty Catch drops the selection.
        btn = fbtn

        listele()


        Try


            ' Errors while restoring the saved layout are swallowed, so the form still opens.
            Grid.Oku(Me.Name, GridView1)

        Catch ex As Exception

        End Try
    End Sub

    Sub listele()
        Try
            Dim cmd As New SqlCommand
            ' The form's connection is closed first because every keystroke in txtara reruns
            ' this query.
            If Baglan.State = ConnectionState.Open Then Baglan.Close()
            Baglan.Open()
            cmd.Connection = Baglan
            ' The code and the title are joined with a space before matching, so one search term
            ' can span both.
            cmd.CommandText = "select SATPLSKOD,SATPLSUNVAN from SATPLSKART WITH(NOLOCK) WHERE SATPLSKOD + ' ' + SATPLSUNVAN LIKE '%' + @ara + '%'
order by SATPLSKOD"
            ' Asterisks become SQL wildcards: "A*B" is turned into the pattern '%A%B%'.
            cmd.Parameters.AddWithValue("@ara", txtara.Text.Trim.Replace("*", "%"))
            Dim da As New SqlDataAdapter(cmd)
            Dim dt As New DataTable
            da.Fill(dt)
            GridControl1.DataSource = dt
            If Baglan.State = ConnectionState.Open Then Baglan.Close()
        Catch ex As Exception
            If Baglan.State = ConnectionState.Open Then Baglan.Close()
            Msg.Hata(ex)
        End Try
    End Sub
    Private Sub GridControl1_DoubleClick(sender As Object, e As EventArgs) Handles GridControl1.DoubleClick
        Try

            Dim Edit As DevExpress.XtraEditors.TextEdit = TryCast(btn, DevExpress.XtraEditors.ButtonEdit)
            Edit.Text = GridView1.GetFocusedRowCellValue("SATPLSKOD").ToString.Trim

            Me.Close()


        Catch ex As Exception

        End Try
    End Sub
    Private Sub GridControl1_KeyDown(sender As Object, e As KeyEventArgs) Handles GridControl1.KeyDown, GridControl1.EditorKeyDown
        Try

            If e.KeyCode = Keys.Enter Then

                ' Enter reuses the double-click handler, which receives the KeyEventArgs as plain
                ' EventArgs.
                GridControl1_DoubleClick(sender, e)

            End If

            If e.KeyCode = Keys.Escape Then
                Me.Close()
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub txtara_EditValueChanged(sender As Object, e As EventArgs) Handles txtara.EditValueChanged
        Try
            listele()
        Catch ex As Exception

        End Try
    End Sub


    Private Sub GridView1_ColumnPositionChanged(sender As Object, e As EventArgs) Handles GridView1.ColumnPositionChanged
        Try
            ' The layout is saved under the form name, the same key that New uses to read it.
            Grid.Yaz(Me.Name, sender)
        Catch

        End Try

    End Sub

    Private Sub GridView1_ColumnWidthChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.ColumnEventArgs) Handles GridView1.ColumnWidthChanged
        Try
            Grid.Yaz(Me.Name, sender)
        Catch

        End Try
    End Sub
End Class
