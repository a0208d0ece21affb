' Checks a list of order references against their SIPFIS header rows and reports whether all of
' them may be invoiced, reading on a private connection. Orders are checked in list order. The
' first one whose SIPFISAKFLAG is 1, or that already has an invoice or dispatch-note reference,
' shows a message and yields False, and later orders are not read. True comes back when every
' listed order passes or has no row, including when the list is empty. Database and conversion
' errors reach the caller after the private connection is disposed.
Imports System
Imports System.Linq
Imports System.Collections.Generic
Imports System.Data.SqlClient
Imports System.Data
Imports System.Windows.Forms
Public Class DaldefenIFaturalama

    Public Shared Function SiparisFaturalama(ByVal SiparisRefNo As List(Of Integer), ByVal Baglanti As SqlConnection) As Boolean
        Dim Baglanti_ As SqlConnection = Nothing
        Try
            Dim Msg As New DaldefenIMesaj()
            ' Opens its own connection from the caller's connection string, so the caller's
            ' connection state is left untouched. It is closed on every way out.
            Baglanti_ = New SqlConnection(Baglanti.ConnectionString)
            If Baglanti_.State = ConnectionState.Open Then
                Baglanti_.Close()
            End If
            Baglanti_.Open()
            Dim cmd_ As New SqlCommand()
            cmd_.Connection = Baglanti_
            Dim DT As New DataTable
            ' Example: take refs {10, 11}, where 10 has flag 0 and both references 0, and 11 has
            ' SIPFISFATREFNO 500. Order 10 passes, then 11 shows the already-invoiced message and
            ' False is returned.
            For Each SipRefNo As Integer In SiparisRefNo
                cmd_.CommandText = "select * from SIPFIS WITH(NOLOCK) WHERE SIPFISREFNO=@SIPFISREFNO"
                cmd_.Parameters.Clear()
                cmd_.Parameters.AddWithValue("@SIPFISREFNO", SipRefNo.ToString())
                Dim Dr_ = cmd_.ExecuteReader()
                If Dr_.Read() Then
                    ' The trimmed text is converted to Integer implicitly. An empty or non-numeric
                    ' column value throws here, and the Catch below rethrows it.
                    Dim SiparisTipi As Integer = Dr_("SIPFISAKFLAG").ToString().Trim()
                    Dim SiparisFaturaRefNo As Integer = Dr_("SIPFISFATREFNO").ToString().Trim()
                    Dim SiparisIrsRefNo As Integer = Dr_("SIPFISIRSREFNO").ToString().Trim()
                    ' The checks run in a fixed order, so an order that has flag 1 and is also
                    ' invoiced reports only the first message.
                    If SiparisTipi = 1 Then
                        Msg.Mesaj("Faturalama İşlemi Yapılamıyor." & vbCrLf & "Sipariş Tipi Kapama Olmalıdır ...", True)
                        If Baglanti_.State = ConnectionState.Open Then
                            Baglanti_.Close()
                        End If
                        Return False
                    ElseIf SiparisFaturaRefNo <> 0 Then
                        Msg.Mesaj("Faturalanmış Sipariş Tekrar Faturalandırılamaz ...", True)
                        If Baglanti_.State = ConnectionState.Open Then
                            Baglanti_.Close()
                        End If
                        Return False
                    ElseIf SiparisIrsRefNo <> 0 Then
                        Msg.Mesaj("İrsaliyeleşmiş Sipariş Faturalandırılamaz ...", True)
                        If Baglanti_.State = ConnectionState.Open Then
                            Baglanti_.Close()
                        End If
                        Return False
                    Else
                        Dr_.Close()
                    End If

                Else
                    ' A reference with no SIPFIS row is not an error; the loop just moves to the
                    ' next one.
                    Dr_.Close()

                End If


            Next

            Return True


        Catch ex As Exception
            Throw
        Finally
            If Baglanti_ IsNot Nothing Then Baglanti_.Dispose()
        End Try
    End Function

    Public Shared Sub IrsaliyeFaturalama()
        Try


        Catch ex As Exception
        End Try

    End Sub

    Public Shared Sub SatinAlmaFaturalama()
        Try


        Catch ex As Exception
        End Try
    End Sub

End Class
