' Shows rows of the DOVHAR table in a grid, filtered by an optional date, code and type given to
' the constructor, and lets the user pick one. The constructor stores the filters and the target
' control. The Load handler calls listele to fill the grid. A double-click or Enter copies the
' row's DOVHARTUT into the target ButtonEdit and closes the form, and Escape closes it without a
' value.
Imports System.Windows.Forms
Imports DevExpress.XtraEditors

Public Class DaldefenFrmDovKur
    Public kod As String
    Public tur As String
    Public tarih As Date
    ''' <summary>
    ''' Receives the picked value only when its exact type is ButtonEdit; any other object is
    ''' ignored on double-click.
    ''' </summary>
    Dim btn As Object

    Sub New(ByVal fbtn As Object, ByVal FKod As String, ByVal FTuru As String, ByVal FTarih As Date)
        InitializeComponent()
        btn = fbtn
        kod = FKod
        tur = FTuru
        tarih = FTarih
    End Sub
    Dim Msg As New DaldefenIMesaj

    Private Sub frmdovkur_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try

            listele()

        Catch ex As Exception

        End Try
    End Sub

    Dim Baglan As New SqlClient.SqlConnection(DaldefenIGeneral.Baglan.ConnectionString)
    Sub listele()
        Try
            Dim tarihSart As String
            ' A year of 1900 means no date filter, so the date condition is left out.
            tarihSart = If(tarih.Year = 1900, "", "and DOVHARTAR=@DOVHARTAR ")
            Dim kodSart As String
            ' An empty or Nothing kod skips this filter; the same rule holds for tur below.
            kodSart = If(kod = "", "", " And DOVHARKOD =@DOVHARKOD ")
            Dim turSart As String
            turSart = If(tur = "", "", " And DOVHARTUR =@DOVHARTUR ")

            ' The connection field is shared by every call to listele, so an open one is closed
            ' before reopening.
            If Baglan.State = ConnectionState.Open Then Baglan.Close()
            Baglan.Open()
            Dim comm As New SqlClient.SqlCommand

            ' The constant 1=1 lets each optional condition start with And. Only the database name
            ' is concatenated; the filter values go in as parameters.
            comm.CommandText = "Select DOVHARTAR, DOVHARKOD,DOVHARTUR,DOVHARTUT from " & DaldefenIGeneral.MasterName & "..DOVHAR With (NOLOCK) WHERE  1=1 " & tarihSart & " " & kodSart & " " & turSart & " "
            ' The date is sent as eight-digit yyyyMMdd text.
            If tarihSart <> "" Then comm.Parameters.AddWithValue("@DOVHARTAR", tarih.ToString("yyyyMMdd"))
            If kodSart <> "" Then comm.Parameters.AddWithValue("@DOVHARKOD", kod)
            If turSart <> "" Then comm.Parameters.AddWithValue("@DOVHARTUR", tur)
            comm.Connection = Baglan

            Dim dataad As New SqlClient.SqlDataAdapter(comm)
            Dim TableAdd As New DataTable
            dataad.Fill(TableAdd)
            GridControl1.DataSource = TableAdd
            If Baglan.State = ConnectionState.Open Then Baglan.Close()

        Catch Exc As Exception
            If Baglan.State = ConnectionState.Open Then Baglan.Close()
            Msg.Hata(Exc)
        End Try

    End Sub

    Private Sub GridControl1_DoubleClick(sender As Object, e As EventArgs) Handles GridControl1.DoubleClick
        Try

            ' An exact type comparison, so a subclass of ButtonEdit does not match.
            If btn.GetType() = GetType(ButtonEdit) Then
                DirectCast(btn, ButtonEdit).Text = GridView1.GetFocusedRowCellValue("DOVHARTUT").ToString().Trim
                Me.Close()
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub GridControl1_EditorKeyDown(sender As Object, e As KeyEventArgs) Handles GridControl1.EditorKeyDown
        Try
            If e.KeyCode = Keys.Enter Then
                ' Enter reuses the double-click handler to pick the focused row.
                GridControl1_DoubleClick(sender, e)
            End If
            If e.KeyCode = Keys.Escape Then
                Me.Close()
            End If
        Catch ex As Exception

        End Try
    End Sub
End Class
