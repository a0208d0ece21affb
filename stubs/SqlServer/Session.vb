' Stand-in for SQL Server: one client connection speaking TDS 7.4 (PRELOGIN without encryption,
' LOGIN7, SQL batches, RPC sp_executesql, transaction manager requests and attention).
Imports System.IO
Imports System.Net.Sockets
Imports System.Text

Public Class Session
    Private Const Tabular As Byte = 4
    Private ReadOnly Client As TcpClient
    Private ReadOnly Net As NetworkStream
    Private ReadOnly Store As Store
    Private Engine As Engine
    Private PacketSize As Integer = 4096
    Private TransactionId As Long

    Public Sub New(client As TcpClient, store As Store)
        Me.Client = client
        Me.Store = store
        Net = client.GetStream()
    End Sub

    Public Sub Run()
        Try
            Do
                Dim type As Byte
                Dim message = ReadMessage(type)
                If message Is Nothing Then Exit Do
                Select Case type
                    ' The client's PRELOGIN options are never read, and encryption is always
                    ' refused, whereas a real SQL Server can negotiate TLS.
                    Case &H12 : Send(PreloginReply())
                    Case &H10 : Send(Login(message))
                    Case &H1 : Send(Batch(message))
                    Case &H3 : Send(Rpc(message))
                    Case &HE : Send(TransactionRequest(message))
                    ' Attention is only acknowledged, and nothing is cancelled because each
                    ' request has already run to its end; a real server stops the request that is
                    ' running.
                    Case &H6
                        Dim w As New TokenWriter
                        w.Done(&HFD, &H20, 0, 0)
                        Send(w)
                    Case Else
                        Exit Do
                End Select
            Loop
        Catch ex As IOException
        Catch ex As SocketException
        Finally
            Engine?.Dispose()
            Client.Close()
        End Try
    End Sub

    ''' <summary>Reads packets up to the end of one message; Nothing when the client has gone.</summary>
    Private Function ReadMessage(ByRef type As Byte) As Byte()
        Dim body As New MemoryStream
        Do
            Dim header = ReadExactly(8)
            If header Is Nothing Then Return Nothing
            type = header(0)
            Dim length = header(2) * 256 + header(3)
            Dim payload = ReadExactly(length - 8)
            If payload Is Nothing Then Return Nothing
            body.Write(payload, 0, payload.Length)
            ' Only the end-of-message status bit is read, so the reset-connection bits that pooled
            ' clients set reset nothing here, unlike on a real server.
            If (header(1) And 1) = 1 Then Return body.ToArray()
        Loop
    End Function

    Private Function ReadExactly(count As Integer) As Byte()
        Dim buffer(count - 1) As Byte
        Dim done = 0
        While done < count
            Dim n = Net.Read(buffer, done, count - done)
            If n <= 0 Then Return Nothing
            done += n
        End While
        Return buffer
    End Function

    Private Sub Send(w As TokenWriter)
        Dim data = w.ToArray()
        Dim offset = 0
        Dim packet As Byte = 1
        Do
            Dim size = Math.Min(PacketSize - 8, data.Length - offset)
            Dim last = offset + size >= data.Length
            Dim header As Byte() = {Tabular, CByte(If(last, 1, 0)), CByte((size + 8) >> 8), CByte((size + 8) And &HFF), 0, 0, packet, 0}
            Net.Write(header, 0, 8)
            Net.Write(data, offset, size)
            offset += size
            packet = CByte((packet + 1) Mod 256)
            If last Then Exit Do
        Loop
        Net.Flush()
    End Sub

    Private Function PreloginReply() As TokenWriter
        Dim w As New TokenWriter
        ' VERSION, ENCRYPTION (not supported), INSTOPT, THREADID, MARS, then the terminator.
        Dim options As (Token As Byte, Data As Byte())() = {
            (0, New Byte() {16, 0, 7, 208, 0, 0}), (1, New Byte() {2}), (2, New Byte() {0}), (3, New Byte() {0, 0, 0, 0}), (4, New Byte() {0})}
        Dim offset = options.Length * 5 + 1
        For Each o In options
            w.Byte(o.Token)
            w.Byte(CByte(offset >> 8)) : w.Byte(CByte(offset And &HFF))
            w.Byte(0) : w.Byte(CByte(o.Data.Length))
            offset += o.Data.Length
        Next
        w.Byte(&HFF)
        For Each o In options
            w.Bytes(o.Data)
        Next
        Return w
    End Function

    Private Shared Function LoginString(message As Byte(), at As Integer) As String
        Dim offset = BitConverter.ToUInt16(message, at)
        Dim length = BitConverter.ToUInt16(message, at + 2)
        Return Encoding.Unicode.GetString(message, offset, length * 2)
    End Function

    ''' <summary>
    ''' No user name or password is read or checked, so every login succeeds once the database
    ''' opens, whereas a real server rejects bad credentials.
    ''' </summary>
    Private Function Login(message As Byte()) As TokenWriter
        Dim requested = BitConverter.ToInt32(message, 8)
        Dim database = LoginString(message, 68)
        If database = "" Then database = "master"
        Dim w As New TokenWriter
        Try
            Engine = New Engine(Store, database)
        Catch ex As Exception
            w.ErrorToken(4060, "Cannot open database """ & database & """ requested by the login. " & ex.Message)
            w.Done(&HFD, 2, 0, 0)
            Return w
        End Try
        w.EnvChange(1, database, "master")
        w.EnvChangeBytes(7, TokenWriter.Collation, {})
        If requested > 512 Then
            w.EnvChange(4, requested.ToString(), PacketSize.ToString())
        End If
        Dim ack As New TokenWriter
        ack.Byte(1)
        ack.Bytes({&H74, 0, 0, 4})
        ack.BVarChar("Microsoft SQL Server")
        ack.Bytes({16, 0, 7, 208})
        w.Byte(&HAD)
        w.Word(ack.Length)
        w.Bytes(ack.ToArray())
        w.Done(&HFD, 0, 0, 0)
        If requested > 512 Then PacketSize = requested
        Return w
    End Function

    ''' <summary>Skips ALL_HEADERS and returns where the request itself starts.</summary>
    Private Shared Function AfterHeaders(message As Byte()) As Integer
        Return BitConverter.ToInt32(message, 0)
    End Function

    Private Function Batch(message As Byte()) As TokenWriter
        Dim start = AfterHeaders(message)
        Dim sql = Encoding.Unicode.GetString(message, start, message.Length - start)
        Dim w As New TokenWriter
        WriteResults(w, Engine.Run(sql, Nothing), False)
        Return w
    End Function

    Private Function Rpc(message As Byte()) As TokenWriter
        Dim r As New RpcReader(message, AfterHeaders(message))
        Dim w As New TokenWriter
        Dim name = r.ProcName()
        r.Word()
        Dim values As New List(Of (Name As String, Value As Object))
        While Not r.AtEnd
            values.Add(r.Parameter())
        End While
        If r.Unsupplied.Count > 0 Then
            w.ErrorToken(8178, "The parameterized query '(" & CStr(values(1).Value) & ")" & CStr(values(0).Value) & "' expects the parameter '" & r.Unsupplied(0) & "', which was not supplied.")
            w.Done(&HFD, 2, 0, 0)
            Return w
        End If
        ' Only sp_executesql runs; any other procedure, called by name or by id, gets error 2812
        ' even where a real server would run it.
        If name <> "sp_executesql" Then
            w.ErrorToken(2812, "Could not find stored procedure '" & name & "'.")
            w.Done(&HFD, 2, 0, 0)
            Return w
        End If
        Dim parameters As New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase)
        For i = 2 To values.Count - 1
            parameters(values(i).Name.TrimStart("@"c)) = values(i).Value
        Next
        ' Output parameters are never sent back in RETURNVALUE tokens as a real server sends them.
        WriteResults(w, Engine.Run(CStr(values(0).Value), parameters), True)
        Return w
    End Function

    Private Function TransactionRequest(message As Byte()) As TokenWriter
        Dim start = AfterHeaders(message)
        Dim request = BitConverter.ToUInt16(message, start)
        Dim w As New TokenWriter
        Dim descriptor = BitConverter.GetBytes(TransactionId)
        Try
            ' Only begin, commit and rollback act; any other request, such as a save point, gets a
            ' success reply without doing anything.
            Select Case request
                Case 5
                    Engine.Begin()
                    TransactionId += 1
                    w.EnvChangeBytes(8, BitConverter.GetBytes(TransactionId), {})
                Case 7
                    Engine.Commit()
                    w.EnvChangeBytes(9, {}, descriptor)
                Case 8
                    Engine.Rollback()
                    w.EnvChangeBytes(10, {}, descriptor)
            End Select
            w.Done(&HFD, 0, 0, 0)
        Catch ex As Exception
            w.ErrorToken(3902, ex.Message)
            w.Done(&HFD, 2, 0, 0)
        End Try
        Return w
    End Function

    Private Sub WriteResults(w As TokenWriter, results As List(Of Result), inProc As Boolean)
        Dim doneToken As Byte = If(inProc, &HFF, &HFD)
        Dim failed = False
        ' The first error ends the reply and later results are dropped, whereas a real server goes
        ' on with the rest of the batch after most statement errors.
        For Each result In results
            If result.ErrorMessage IsNot Nothing Then
                w.ErrorToken(result.ErrorNumber, result.ErrorMessage)
                w.Done(doneToken, &H2 Or &H1, 0, 0)
                failed = True
                Exit For
            End If
            If result.Columns IsNot Nothing Then
                w.ResultSet(result)
                w.Done(doneToken, &H10 Or &H1, &HC1, result.Rows.Count)
            ElseIf result.RowCount >= 0 Then
                w.Done(doneToken, &H10 Or &H1, &HC3, result.RowCount)
            End If
        Next
        If inProc Then
            w.Byte(&H79) : w.Int(If(failed, -6, 0))
            w.Done(&HFE, If(failed, 2, 0), &HE0, 0)
        Else
            w.Done(&HFD, If(failed, 2, 0), 0, 0)
        End If
    End Sub
End Class

''' <summary>Reads the procedure name and parameters of an RPC request.</summary>
Public Class RpcReader
    Private ReadOnly Data As Byte()
    Private At As Integer

    Public Sub New(data As Byte(), start As Integer)
        Me.Data = data
        At = start
    End Sub

    Public ReadOnly Unsupplied As New List(Of String)

    Public ReadOnly Property AtEnd As Boolean
        Get
            Return At >= Data.Length
        End Get
    End Property

    Public Function [Byte]() As Byte
        At += 1
        Return Data(At - 1)
    End Function

    Public Function Word() As Integer
        At += 2
        Return BitConverter.ToUInt16(Data, At - 2)
    End Function

    Private Function Take(count As Integer) As Byte()
        Dim part(count - 1) As Byte
        Array.Copy(Data, At, part, 0, count)
        At += count
        Return part
    End Function

    Private Function Text(chars As Integer) As String
        Return Encoding.Unicode.GetString(Take(chars * 2))
    End Function

    Public Function ProcName() As String
        Dim length = Word()
        If length = &HFFFF Then
            Return If(Word() = 10, "sp_executesql", "proc")
        End If
        Return Text(length)
    End Function

    ''' <summary>One parameter: its name and its value as a .NET value (dates as yyyyMMdd HH:mm:ss text).</summary>
    Public Function Parameter() As (Name As String, Value As Object)
        Dim name = Text([Byte]())
        ' A parameter flagged "default value" (a .NET Nothing) was not supplied at all.
        If ([Byte]() And 2) = 2 Then Unsupplied.Add(name)
        Dim type = [Byte]()
        Select Case type
            Case &H26, &H68, &H6D, &H6F, &H6E ' INTN, BITN, FLTN, DATETIMN, MONEYN
                [Byte]()
                Dim length = [Byte]()
                If length = 0 Then Return (name, Nothing)
                Return (name, Fixed(type, Take(length)))
            Case &H6A, &H6C ' DECIMALN, NUMERICN
                [Byte]() : [Byte]()
                Dim scale = [Byte]()
                Dim length = [Byte]()
                If length = 0 Then Return (name, Nothing)
                Dim sign = [Byte]()
                Dim magnitude = Take(length - 1)
                Dim value As Decimal = 0
                For i = magnitude.Length - 1 To 0 Step -1
                    value = value * 256 + magnitude(i)
                Next
                value /= CDec(Math.Pow(10, scale))
                ' DECIMAL and NUMERIC values become Double, so digits beyond its precision are
                ' lost, which a real server keeps.
                Return (name, CDbl(If(sign = 1, value, -value)))
            Case &HE7, &HEF, &HA7, &HAF ' NVARCHAR, NCHAR, VARCHAR, CHAR
                Dim maxLength = Word()
                Take(5)
                Dim unicode = type = &HE7 OrElse type = &HEF
                Dim bytes As Byte()
                If maxLength = &HFFFF Then
                    bytes = Plp()
                Else
                    Dim length = Word()
                    bytes = If(length = &HFFFF, Nothing, Take(length))
                End If
                If bytes Is Nothing Then Return (name, Nothing)
                Return (name, If(unicode, Encoding.Unicode.GetString(bytes), Encoding.Latin1.GetString(bytes)))
            Case &H28 ' DATEN
                Dim length = [Byte]()
                If length = 0 Then Return (name, Nothing)
                Dim b = Take(3)
                Return (name, New Date(1, 1, 1).AddDays(b(0) + b(1) * 256 + b(2) * 65536).ToString("yyyyMMdd"))
            Case &H30, &H34, &H38, &H7F, &H32, &H3E, &H3D ' fixed INT1, INT2, INT4, INT8, BIT, FLT8, DATETIME
                Dim size = If(type = &H30 OrElse type = &H32, 1, If(type = &H34, 2, If(type = &H38, 4, 8)))
                Return (name, Fixed(type, Take(size)))
            Case Else
                Throw New NotSupportedException("parameter type 0x" & type.ToString("X2"))
        End Select
    End Function

    Private Function Plp() As Byte()
        Dim total = BitConverter.ToUInt64(Take(8), 0)
        If total = UInt64.MaxValue Then Return Nothing
        Dim body As New MemoryStream
        Do
            Dim chunk = BitConverter.ToInt32(Take(4), 0)
            If chunk = 0 Then Exit Do
            body.Write(Take(chunk), 0, chunk)
        Loop
        Return body.ToArray()
    End Function

    Private Shared Function Fixed(type As Byte, b As Byte()) As Object
        Select Case type
            Case &H6D, &H3E
                Return If(b.Length = 4, CDbl(BitConverter.ToSingle(b, 0)), BitConverter.ToDouble(b, 0))
            Case &H6F, &H3D
                If b.Length = 4 Then Return New Date(1900, 1, 1).AddDays(BitConverter.ToUInt16(b, 0)).AddMinutes(BitConverter.ToUInt16(b, 2)).ToString("yyyyMMdd HH:mm:ss")
                Return New Date(1900, 1, 1).AddDays(BitConverter.ToInt32(b, 0)).AddMilliseconds(BitConverter.ToUInt32(b, 4) * 10 / 3.0).ToString("yyyyMMdd HH:mm:ss")
            Case &H6E
                If b.Length = 4 Then Return BitConverter.ToInt32(b, 0) / 10000.0
                Return ((CLng(BitConverter.ToInt32(b, 0)) << 32) Or BitConverter.ToUInt32(b, 4)) / 10000.0
            Case Else
                Select Case b.Length
                    Case 1 : Return CLng(b(0))
                    Case 2 : Return CLng(BitConverter.ToInt16(b, 0))
                    Case 4 : Return CLng(BitConverter.ToInt32(b, 0))
                    Case Else : Return BitConverter.ToInt64(b, 0)
                End Select
        End Select
    End Function
End Class
