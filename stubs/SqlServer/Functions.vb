' Stand-in for SQL Server: the T-SQL functions and conversions that SQLite lacks (string and
' number +, YEAR, MONTH, LEN, REPLICATE, dates stored as yyyyMMdd[ HH:mm:ss] text, text turned
' into a typed column's value or refused with SQL Server's error).
Imports System.Globalization
Imports Microsoft.Data.Sqlite

Public Module Functions
    Private ReadOnly Invariant As CultureInfo = CultureInfo.InvariantCulture
    Private ReadOnly DateFormats As String() = {"yyyyMMdd", "yyyyMMdd HH:mm:ss", "yyyyMMdd HH:mm", "yyyyMMdd HH:mm:ss.fff",
        "yyyy-MM-dd", "yyyy-MM-dd HH:mm:ss", "yyyy-MM-ddTHH:mm:ss", "yyyy-MM-dd HH:mm:ss.fff", "dd.MM.yyyy", "dd.MM.yyyy HH:mm:ss"}

    Public Sub Register(connection As SqliteConnection)
        ' Text columns are declared COLLATE NOCASE; like SQL Server's default collation, it orders
        ' letters such as Ç and Ş beside C and S and ignores case.
        connection.CreateCollation("NOCASE", Function(a, b) String.Compare(a, b, Invariant, CompareOptions.IgnoreCase))
        connection.CreateFunction(Of Object, Object, Object)("TSQL_ADD", AddressOf Add, True)
        connection.CreateFunction(Of Object, Object)("YEAR", Function(v) If(IsNull(v), Nothing, CObj(CLng(ToDate(v).Year))), True)
        connection.CreateFunction(Of Object, Object)("MONTH", Function(v) If(IsNull(v), Nothing, CObj(CLng(ToDate(v).Month))), True)
        connection.CreateFunction(Of Object, Object)("LEN", Function(v) If(IsNull(v), Nothing, CObj(CLng(ToText(v).TrimEnd(" "c).Length))), True)
        connection.CreateFunction(Of Object, Object, Object)("REPLICATE", AddressOf Replicate, True)
        connection.CreateFunction(Of String, Object, String, Object)("TSQL_CONVERT", AddressOf ConvertTo, True)
    End Sub

    ''' <summary>A conversion that SQL Server refuses, with its error number.</summary>
    Public Class ConversionError
        Inherits Exception
        Public ReadOnly Number As Integer

        Public Sub New(number As Integer, message As String)
            MyBase.New(message)
            Me.Number = number
        End Sub
    End Class

    ''' <summary>The last conversion refused on this thread: SQLite hands on only the message of an error raised in a function.</summary>
    <ThreadStatic> Public LastError As ConversionError

    Private Function Refuse(number As Integer, message As String) As ConversionError
        LastError = New ConversionError(number, message)
        Return LastError
    End Function

    ''' <summary>
    ''' Text written to or compared with a column of this kind ("INT", "FLOAT" or "DATETIME"), as
    ''' SQL Server converts it; source is the text's own type, for the error. Other values pass.
    ''' </summary>
    Private Function ConvertTo(kind As String, v As Object, source As String) As Object
        If Not TypeOf v Is String Then Return v
        Select Case kind
            Case "INT" : Return ToLong(v, source)
            Case "FLOAT" : Return ToDouble(v, source)
            Case Else
                ToDate(v, source)
                Return v
        End Select
    End Function

    Private Function IsNull(v As Object) As Boolean
        Return v Is Nothing OrElse TypeOf v Is DBNull
    End Function

    Private Function IsNumber(v As Object) As Boolean
        Return TypeOf v Is Long OrElse TypeOf v Is Double OrElse TypeOf v Is Integer
    End Function

    ''' <summary>
    ''' T-SQL +: two strings are joined, numbers are added, and a string beside a number is read as a
    ''' number, as SQL Server does by type precedence. NULL on either side gives NULL.
    ''' </summary>
    Private Function Add(a As Object, b As Object) As Object
        If IsNull(a) OrElse IsNull(b) Then Return Nothing
        If Not IsNumber(a) AndAlso Not IsNumber(b) Then Return ToText(a) & ToText(b)
        If TypeOf a Is Long AndAlso TypeOf b Is Long Then Return CLng(a) + CLng(b)
        If Not IsNumber(a) AndAlso TypeOf b Is Long Then Return ToLong(a) + CLng(b)
        If TypeOf a Is Long AndAlso Not IsNumber(b) Then Return CLng(a) + ToLong(b)
        Return ToDouble(a) + ToDouble(b)
    End Function

    Private Function Replicate(text As Object, count As Object) As Object
        If IsNull(text) OrElse IsNull(count) OrElse ToLong(count) < 0 Then Return Nothing
        Return String.Concat(Enumerable.Repeat(ToText(text), CInt(ToLong(count))))
    End Function

    Public Function ToText(v As Object) As String
        If TypeOf v Is Double Then Return CDbl(v).ToString(Invariant)
        Return Convert.ToString(v, Invariant)
    End Function

    ''' <summary>Text as SQL Server reads an int: digits with an optional sign; '' is 0.</summary>
    Public Function ToLong(v As Object, Optional source As String = "varchar") As Long
        If TypeOf v Is String Then
            Dim s = CStr(v).Trim()
            If s = "" Then Return 0
            Dim n As Long
            If Long.TryParse(s, NumberStyles.AllowLeadingSign, Invariant, n) Then Return n
            Throw Refuse(245, "Conversion failed when converting the " & source & " value '" & s & "' to data type int.")
        End If
        Return CLng(Math.Round(Convert.ToDouble(v, Invariant)))
    End Function

    ''' <summary>Text as SQL Server reads a float: a point decimal with no group separator; '' is 0.</summary>
    Public Function ToDouble(v As Object, Optional source As String = "varchar") As Double
        If TypeOf v Is String Then
            Dim s = CStr(v).Trim()
            If s = "" Then Return 0
            Dim n As Double
            If Double.TryParse(s, NumberStyles.Float, Invariant, n) Then Return n
            Throw Refuse(8114, "Error converting data type " & source & " to float.")
        End If
        Return Convert.ToDouble(v, Invariant)
    End Function

    ''' <summary>
    ''' A stored date: yyyyMMdd text or number, with or without time; '' or 0 is 1900-01-01. Text
    ''' for a day before 1753 is refused, as SQL Server's datetime holds none.
    ''' </summary>
    Public Function ToDate(v As Object, Optional source As String = "varchar") As Date
        If TypeOf v Is Long OrElse TypeOf v Is Double Then
            Dim n = Convert.ToDouble(v, Invariant)
            If n >= 17530101 AndAlso n <= 99991231 AndAlso n = Math.Floor(n) Then Return Date.ParseExact(CLng(n).ToString(Invariant), "yyyyMMdd", Invariant)
            Return New Date(1900, 1, 1).AddDays(n)
        End If
        Dim s = ToText(v).Trim()
        If s = "" Then Return New Date(1900, 1, 1)
        Dim d As Date
        Dim number As Double
        If Not Date.TryParseExact(s, DateFormats, Invariant, DateTimeStyles.None, d) Then
            If Double.TryParse(s, NumberStyles.Float, Invariant, number) Then Return ToDate(number)
            If Not Date.TryParse(s, Invariant, DateTimeStyles.None, d) Then Throw Refuse(241, "Conversion failed when converting date and/or time from character string.")
        End If
        If d.Year < 1753 Then Throw Refuse(242, "The conversion of a " & source & " data type to a datetime data type resulted in an out-of-range value.")
        Return d
    End Function

    ''' <summary>A stored value as the .NET value of a result column of that kind; Nothing stays Nothing.</summary>
    Public Function AsKind(v As Object, kind As ColumnKind) As Object
        If IsNull(v) Then Return Nothing
        Select Case kind
            Case ColumnKind.Int, ColumnKind.BigInt, ColumnKind.Bit : Return ToLong(v)
            Case ColumnKind.Float : Return ToDouble(v)
            Case ColumnKind.DateTime : Return ToDate(v)
            Case Else : Return If(TypeOf v Is Byte(), Text.Encoding.UTF8.GetString(DirectCast(v, Byte())), ToText(v))
        End Select
    End Function
End Module
