' Lists regions from BOLGE that have flag 2 and whose country matches kod, used as a LIKE pattern.
' It loads a saved grid layout keyed by the form name and saves it again whenever a column is
' resized or moved. Picking a row writes its BOLGEADI into the caller's ButtonEdit, or the fixed
' text TÜRKİYE when no country was given, and then closes the form.
Imports DevExpress.XtraEditors

Public Class DaldefenFrmIl
    ''' <summary>
    ''' The caller must set kod before the form loads. Nothing makes Trim throw; the error is shown
    ''' and the grid stays empty.
    ''' </summary>
    Public kod As String
    Dim btn As Object
    Dim Msg As New DaldefenIMesaj
    Sub New(ByVal fbtn As Object)
        InitializeComponent()
        btn = fbtn
    End Sub

    Private Sub frm_il_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            ' A blank kod becomes "%", which matches every country; the double-click handler also
            ' uses "%" to detect this case.
            If kod.Trim = "" Then kod = "%"
            ' Single quotes are doubled so kod stays inside the literal. Because kod is a LIKE
            ' pattern, any % or _ in it acts as a wildcard.
            Grid.Doldur(GridControl1, "SELECT BOLGEALAN,BOLGEADI,BOLGEACIKLAMA FROM " & DaldefenIGeneral.MasterName & "..BOLGE
WHERE BOLGEFLAG=2 and BOLGEULKE LIKE '" & kod.Replace("'", "''") & "'")
            Grid.Oku(Me.Name, GridView1)
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub

    Dim Grid As New DaldefenIGeneral.GridIslemleri

    Private Sub GridView1_ColumnWidthChanged(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.ColumnEventArgs) Handles GridView1.ColumnWidthChanged
        Try
            ' Saves under Me.Name, the same key Oku reads on load.
            Grid.Yaz(Me.Name, sender)
        Catch ex As Exception

        End Try
    End Sub

    Private Sub GridView1_ColumnPositionChanged(sender As Object, e As EventArgs) Handles GridView1.ColumnPositionChanged
        Try
            Grid.Yaz(Me.Name, sender)
        Catch ex As Exception

        End Try
    End Sub

    Private Sub GridControl1_DoubleClick(sender As Object, e As EventArgs) Handles GridControl1.DoubleClick
        Try


            If btn.GetType() = GetType(ButtonEdit) Then
                DirectCast(btn, ButtonEdit).Text = GridView1.GetFocusedRowCellValue("BOLGEADI").ToString().Trim
                ' When no country was given, the picked region name is replaced by the fixed text.
                If kod = "%" Then
                    DirectCast(btn, ButtonEdit).Text = "TÜRKİYE"
                End If
            End If
            ' The form closes even when btn is not a ButtonEdit.
            Me.Close()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Handles both editor and grid key presses, so Enter and Escape work whether or not a cell
    ''' editor is active.
    ''' </summary>
    Private Sub GridControl1_EditorKeyDown(sender As Object, e As KeyEventArgs) Handles GridControl1.EditorKeyDown, GridControl1.KeyDown
        Try
            If e.KeyCode = Keys.Enter Then
                GridControl1_DoubleClick(sender, e)
            End If
            If e.KeyCode = Keys.Escape Then
                Me.Close()
            End If
        Catch ex As Exception

        End Try
    End Sub
End Class
