' Stand-in for SQL Server: writes the TDS tokens of a reply (ENVCHANGE, LOGINACK, COLMETADATA, ROW,
' DONE, ERROR).
Imports System.IO
Imports System.Text

Public Class TokenWriter
    ''' <summary>Latin1_General_CI_AS.</summary>
    Public Shared ReadOnly Collation As Byte() = {&H9, &H4, &HD0, &H0, &H34}
    Private ReadOnly Buffer As New MemoryStream

    Public ReadOnly Property Length As Integer
        Get
            Return CInt(Buffer.Length)
        End Get
    End Property

    Public Function ToArray() As Byte()
        Return Buffer.ToArray()
    End Function

    Public Sub [Byte](value As Byte)
        Buffer.WriteByte(value)
    End Sub

    Public Sub Bytes(value As Byte())
        Buffer.Write(value, 0, value.Length)
    End Sub

    Public Sub Word(value As Integer)
        Bytes(BitConverter.GetBytes(CUShort(value)))
    End Sub

    Public Sub Int(value As Integer)
        Bytes(BitConverter.GetBytes(value))
    End Sub

    Public Sub [Long](value As Long)
        Bytes(BitConverter.GetBytes(value))
    End Sub

    Public Sub BVarChar(value As String)
        [Byte](CByte(value.Length))
        Bytes(Encoding.Unicode.GetBytes(value))
    End Sub

    Public Sub USVarChar(value As String)
        Word(value.Length)
        Bytes(Encoding.Unicode.GetBytes(value))
    End Sub

    Public Sub EnvChange(type As Byte, newValue As String, oldValue As String)
        [Byte](&HE3)
        Word(3 + 2 * (newValue.Length + oldValue.Length))
        [Byte](type)
        BVarChar(newValue)
        BVarChar(oldValue)
    End Sub

    Public Sub EnvChangeBytes(type As Byte, newValue As Byte(), oldValue As Byte())
        [Byte](&HE3)
        Word(3 + newValue.Length + oldValue.Length)
        [Byte](type)
        [Byte](CByte(newValue.Length)) : Bytes(newValue)
        [Byte](CByte(oldValue.Length)) : Bytes(oldValue)
    End Sub

    Public Sub Done(token As Byte, status As Integer, command As Integer, count As Long)
        [Byte](token)
        Word(status)
        Word(command)
        [Long](count)
    End Sub

    ''' <summary>
    ''' Severity is always 16 and state and line are 1, with no procedure name, where a real server
    ''' sends the error's own values.
    ''' </summary>
    Public Sub ErrorToken(number As Integer, message As String)
        Dim body As New TokenWriter
        body.Int(number)
        body.Byte(1)
        body.Byte(16)
        body.USVarChar(message)
        body.BVarChar("LANMETO")
        body.BVarChar("")
        body.Int(1)
        [Byte](&HAA)
        Word(body.Length)
        Bytes(body.ToArray())
    End Sub

    Public Sub ResultSet(result As Result)
        [Byte](&H81)
        Word(result.Columns.Count)
        ' Text longer than 4000 characters goes as NVARCHAR(MAX), in PLP chunks.
        Dim isLong(result.Columns.Count - 1) As Boolean
        For i = 0 To result.Columns.Count - 1
            Dim column = result.Columns(i)
            Dim index = i
            isLong(i) = column.Kind = ColumnKind.Text AndAlso result.Rows.Any(Function(r) r(index) IsNot Nothing AndAlso CStr(r(index)).Length > 4000)
            Int(0)
            ' Every column is reported nullable with user type 0, without the identity or
            ' updatable flags a real server sets.
            Word(1)
            Select Case column.Kind
                Case ColumnKind.Int : [Byte](&H26) : [Byte](4)
                Case ColumnKind.BigInt : [Byte](&H26) : [Byte](8)
                Case ColumnKind.Float : [Byte](&H6D) : [Byte](8)
                Case ColumnKind.Bit : [Byte](&H68) : [Byte](1)
                Case ColumnKind.DateTime : [Byte](&H6F) : [Byte](8)
                Case Else
                    [Byte](&HE7)
                    Word(If(isLong(i), &HFFFF, 8000))
                    Bytes(Collation)
            End Select
            BVarChar(column.Name)
        Next
        For Each row In result.Rows
            [Byte](&HD1)
            For i = 0 To result.Columns.Count - 1
                Value(result.Columns(i).Kind, row(i), isLong(i))
            Next
        Next
    End Sub

    Private Sub Value(kind As ColumnKind, value As Object, isLong As Boolean)
        If value Is Nothing Then
            If kind <> ColumnKind.Text Then
                [Byte](0)
            ElseIf isLong Then
                [Long](-1)
            Else
                Word(&HFFFF)
            End If
            Return
        End If
        Select Case kind
            Case ColumnKind.Int : [Byte](4) : Int(CInt(value))
            Case ColumnKind.BigInt : [Byte](8) : [Long](CLng(value))
            Case ColumnKind.Float : [Byte](8) : Bytes(BitConverter.GetBytes(CDbl(value)))
            Case ColumnKind.Bit : [Byte](1) : [Byte](CByte(If(CDbl(value) <> 0, 1, 0)))
            Case ColumnKind.DateTime
                Dim d = CDate(value)
                Dim days = CInt((d.Date - New Date(1900, 1, 1)).TotalDays)
                [Byte](8) : Int(days) : Int(CInt(Math.Round(d.TimeOfDay.TotalMilliseconds * 3 / 10)))
            Case Else
                Dim bytes = Encoding.Unicode.GetBytes(CStr(value))
                If isLong Then
                    [Long](bytes.Length)
                    If bytes.Length > 0 Then Int(bytes.Length) : Me.Bytes(bytes)
                    Int(0)
                Else
                    Word(bytes.Length)
                    Me.Bytes(bytes)
                End If
        End Select
    End Sub
End Class
