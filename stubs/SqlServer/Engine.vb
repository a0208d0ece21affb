' Stand-in for SQL Server: runs T-SQL batches on SQLite with SQL Server's meaning (variables,
' cross-database names, UPDATE ... FROM, string +, transactions), one file per database.
Imports System.IO
Imports System.Text.RegularExpressions
Imports Microsoft.Data.Sqlite
Imports Microsoft.SqlServer.TransactSql.ScriptDom

Public Enum ColumnKind
    Int
    BigInt
    Float
    Text
    DateTime
    Bit
End Enum

Public Class Column
    Public Name As String
    Public Kind As ColumnKind
End Class

''' <summary>One statement's outcome: a result set, a row count, or an error.</summary>
Public Class Result
    Public Columns As List(Of Column)
    Public Rows As New List(Of Object())
    Public RowCount As Long = -1
    Public ErrorMessage As String
    ''' <summary>
    ''' Every error that no conversion function refused keeps 50000, where SQL Server reports its
    ''' own number for each error (208 for an unknown object, for instance).
    ''' </summary>
    Public ErrorNumber As Integer = 50000
End Class

''' <summary>The data folder: one SQLite file per database name, made from schema.sql on first use.</summary>
Public Class Store
    Public ReadOnly Folder As String
    Private ReadOnly Schema As String
    ''' <summary>The type of every INT, FLOAT and DATETIME column by name; names are unique to their type.</summary>
    Public ReadOnly ColumnTypes As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)

    Public Sub New(folder As String, schemaPath As String)
        Me.Folder = folder
        Directory.CreateDirectory(folder)
        Schema = File.ReadAllText(schemaPath)
        For Each m As Match In Regex.Matches(Schema, "(\w+)\s+(INT|FLOAT|DATETIME)\b", RegexOptions.IgnoreCase)
            ColumnTypes(m.Groups(1).Value) = m.Groups(2).Value.ToUpperInvariant()
        Next
    End Sub

    Public Function PathOf(database As String) As String
        SyncLock Me
            Dim file = Path.Combine(Folder, database.ToUpperInvariant() & ".db")
            If Not IO.File.Exists(file) Then
                Dim temp = file & ".new"
                Using c As New SqliteConnection("Data Source=" & temp & ";Pooling=False")
                    c.Open()
                    Using cmd = c.CreateCommand()
                        cmd.CommandText = "PRAGMA journal_mode=WAL;" & Schema
                        cmd.ExecuteNonQuery()
                    End Using
                End Using
                IO.File.Move(temp, file)
            End If
            Return file
        End SyncLock
    End Function

    Public Function Existing() As IEnumerable(Of String)
        Return Directory.GetFiles(Folder, "*.db").Select(Function(f) Path.GetFileNameWithoutExtension(f))
    End Function
End Class

Public Class Engine
    Implements IDisposable

    Private Class Variable
        Public Type As String = ""
        Public Length As Integer = -1
        Public Value As Object
    End Class

    Private ReadOnly Store As Store
    Private Connection As SqliteConnection
    Private Transaction As SqliteTransaction
    Private ReadOnly Attached As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase)
    Private Variables As New Dictionary(Of String, Variable)(StringComparer.OrdinalIgnoreCase)
    Public Database As String

    Public Sub New(store As Store, database As String)
        Me.Store = store
        Open(database)
    End Sub

    Private Sub Open(database As String)
        ' Disposing an uncommitted transaction rolls it back, so a USE inside a transaction drops
        ' its work and ends it, whereas SQL Server's USE leaves the transaction open.
        Transaction?.Dispose()
        Transaction = Nothing
        Connection?.Dispose()
        Attached.Clear()
        Me.Database = database
        Connection = New SqliteConnection("Data Source=" & Store.PathOf(database) & ";Pooling=False;Default Timeout=30")
        Connection.Open()
        Functions.Register(Connection)
        Exec("PRAGMA busy_timeout=30000")
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Transaction?.Dispose()
        Connection?.Dispose()
    End Sub

    ''' <summary>"INT", "FLOAT" or "DATETIME" for a column of that type, else Nothing.</summary>
    Public Function ColumnType(name As String) As String
        Dim type As String = Nothing
        Return If(Store.ColumnTypes.TryGetValue(name, type), type, Nothing)
    End Function

    ''' <summary>A variable's declared type, lower case; a parameter from the client is nvarchar.</summary>
    Public Function VariableType(name As String) As String
        Dim v As Variable = Nothing
        If Not Variables.TryGetValue(name.TrimStart("@"c), v) OrElse v.Type = "" Then Return "nvarchar"
        Return v.Type.ToLowerInvariant()
    End Function

    Private Function Command(sql As String) As SqliteCommand
        Dim cmd = Connection.CreateCommand()
        cmd.CommandText = sql
        cmd.Transaction = Transaction
        For Each v In Variables
            cmd.Parameters.AddWithValue("@" & v.Key.ToUpperInvariant(), If(v.Value.Value, DBNull.Value))
        Next
        Return cmd
    End Function

    Private Sub Exec(sql As String)
        Using cmd = Command(sql)
            cmd.ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>
    ''' The SQLite prefix for a database name: "main." for the current one, else "NAME." once
    ''' attached. A name always gets a prefix: SQLite would look for a bare table name in the
    ''' attached databases too, where SQL Server looks only in the current one.
    ''' </summary>
    Public Function Prefix(database As String) As String
        If String.IsNullOrEmpty(database) OrElse String.Equals(database, Me.Database, StringComparison.OrdinalIgnoreCase) Then Return """main""."
        Dim name = database.ToUpperInvariant()
        ' Attaching goes through Store.PathOf, which makes a database file from the schema if none
        ' exists, as USE does through Open; SQL Server instead refuses a database that does not
        ' exist.
        If Not Attached.Contains(name) Then Attach(name)
        Return """" & name & """."
    End Function

    Private Sub Attach(name As String)
        If Transaction IsNot Nothing Then Throw New InvalidOperationException("Database '" & name & "' cannot be opened inside a transaction.")
        Using cmd = Connection.CreateCommand()
            cmd.CommandText = "ATTACH DATABASE @file AS """ & name & """"
            cmd.Parameters.AddWithValue("@file", Store.PathOf(name))
            cmd.ExecuteNonQuery()
        End Using
        Attached.Add(name)
    End Sub

    ''' <summary>Every database that exists is attached first, since SQLite attaches none inside a transaction.</summary>
    Public Sub Begin()
        ' A nested BEGIN TRANSACTION is ignored, so the first COMMIT commits everything; SQL
        ' Server counts nesting in @@TRANCOUNT and commits only at the outermost COMMIT.
        If Transaction IsNot Nothing Then Return
        For Each name In Store.Existing()
            Prefix(name)
        Next
        Transaction = Connection.BeginTransaction()
    End Sub

    Public Sub Commit()
        ' COMMIT or ROLLBACK with no open transaction does nothing here, whereas SQL Server raises
        ' an error saying it has no corresponding BEGIN TRANSACTION.
        Transaction?.Commit()
        Transaction = Nothing
    End Sub

    Public Sub Rollback()
        Transaction?.Rollback()
        Transaction = Nothing
    End Sub

    ''' <summary>Runs a script whose batches are split by GO lines.</summary>
    Public Function RunScript(script As String) As List(Of Result)
        Dim results As New List(Of Result)
        For Each batch In Regex.Split(script, "^\s*GO\s*$", RegexOptions.Multiline Or RegexOptions.IgnoreCase)
            results.AddRange(Run(batch, Nothing))
        Next
        Return results
    End Function

    ''' <summary>Runs one batch; the results stop at the first error.</summary>
    Public Function Run(sql As String, parameters As Dictionary(Of String, Object)) As List(Of Result)
        Dim results As New List(Of Result)
        Variables = New Dictionary(Of String, Variable)(StringComparer.OrdinalIgnoreCase)
        If parameters IsNot Nothing Then
            For Each p In parameters
                Variables(p.Key) = New Variable With {.Value = p.Value}
            Next
        End If
        Dim errors As IList(Of ParseError) = Nothing
        Dim script = New TSql160Parser(True).Parse(New StringReader(sql), errors)
        If errors.Count > 0 Then
            ' A syntax error gets number 50000 and the parser's message, where SQL Server reports
            ' error 102 with its own wording.
            results.Add(New Result With {.ErrorMessage = "Incorrect syntax near line " & errors(0).Line & ": " & errors(0).Message})
            Return results
        End If
        Dim tokens = script.ScriptTokenStream
        For Each batch In DirectCast(script, TSqlScript).Batches
            For Each statement In batch.Statements
                Try
                    Functions.LastError = Nothing
                    Dim result = Execute(statement, tokens)
                    If result IsNot Nothing Then results.Add(result)
                Catch ex As Exception
                    Dim refused = Functions.LastError
                    results.Add(New Result With {.ErrorMessage = If(refused?.Message, ex.Message), .ErrorNumber = If(refused?.Number, 50000)})
                    ' Every error ends the batch here; SQL Server goes on to the next statement
                    ' after many statement-level errors, such as a constraint violation.
                    Return results
                End Try
            Next
        Next
        Return results
    End Function

    Private Function Execute(statement As TSqlStatement, tokens As IList(Of TSqlParserToken)) As Result
        Dim t As New Translator(tokens, Me, statement)
        Select Case True
            Case TypeOf statement Is DeclareVariableStatement
                For Each d In DirectCast(statement, DeclareVariableStatement).Declarations
                    Dim v As New Variable
                    Dim type = TryCast(d.DataType, SqlDataTypeReference)
                    If type IsNot Nothing Then
                        v.Type = type.SqlDataTypeOption.ToString().ToUpperInvariant()
                        If type.Parameters.Count > 0 AndAlso type.Parameters(0).Value <> "max" Then v.Length = CInt(type.Parameters(0).Value)
                        If v.Length < 0 AndAlso v.Type.Contains("CHAR") Then v.Length = 1
                    End If
                    Variables(d.VariableName.Value.TrimStart("@"c)) = v
                    If d.Value IsNot Nothing Then Assign(d.VariableName.Value, Scalar("SELECT " & t.Text(d.Value)))
                Next
                Return Nothing
            Case TypeOf statement Is SetVariableStatement
                Dim s = DirectCast(statement, SetVariableStatement)
                Assign(s.Variable.Name, Scalar("SELECT " & t.Text(s.Expression)))
                Return Nothing
            Case TypeOf statement Is SelectStatement
                Dim spec = TryCast(DirectCast(statement, SelectStatement).QueryExpression, QuerySpecification)
                If spec IsNot Nothing AndAlso spec.SelectElements.OfType(Of SelectSetVariable)().Any() Then
                    Dim result = Query(t.Text(statement))
                    If result.Rows.Count > 0 Then
                        Dim last = result.Rows.Last()
                        Dim setters = spec.SelectElements.OfType(Of SelectSetVariable)().ToList()
                        For i = 0 To setters.Count - 1
                            Assign(setters(i).Variable.Name, last(i))
                        Next
                    End If
                    Return Nothing
                End If
                Return Query(t.Text(statement), Unnamed(DirectCast(statement, SelectStatement).QueryExpression))
            Case TypeOf statement Is UpdateStatement AndAlso DirectCast(statement, UpdateStatement).UpdateSpecification.FromClause IsNot Nothing
                Return UpdateFrom(DirectCast(statement, UpdateStatement).UpdateSpecification, t)
            Case TypeOf statement Is BeginTransactionStatement
                Begin()
                Return Nothing
            Case TypeOf statement Is CommitTransactionStatement
                Commit()
                Return Nothing
            Case TypeOf statement Is RollbackTransactionStatement
                Rollback()
                Return Nothing
            Case TypeOf statement Is UseStatement
                Open(DirectCast(statement, UseStatement).DatabaseName.Value)
                Return Nothing
            ' SET options and isolation levels are accepted and have no effect, unlike SQL Server,
            ' where they change how later statements run.
            Case TypeOf statement Is PredicateSetStatement, TypeOf statement Is SetTransactionIsolationLevelStatement, TypeOf statement Is SetOnOffStatement
                Return Nothing
            Case Else
                Return Query(t.Text(statement))
        End Select
    End Function

    Private Sub Assign(name As String, value As Object)
        Dim v As Variable = Nothing
        If Not Variables.TryGetValue(name.TrimStart("@"c), v) Then Throw New InvalidOperationException("Must declare the scalar variable """ & name & """.")
        If value Is Nothing OrElse TypeOf value Is DBNull Then
            v.Value = Nothing
        ElseIf v.Type.Contains("INT") OrElse v.Type = "BIT" Then
            ' ToLong rounds a number to the nearest whole (2.7 gives 3), where SQL Server
            ' truncates when converting float to int (2.7 gives 2); a BIT keeps any value, such as
            ' 5, where SQL Server stores 1 for every nonzero value.
            v.Value = Functions.ToLong(value)
        ElseIf v.Type.Contains("CHAR") Then
            Dim s = Functions.ToText(value)
            v.Value = If(v.Length >= 0 AndAlso s.Length > v.Length, s.Substring(0, v.Length), s)
        ElseIf v.Type = "FLOAT" OrElse v.Type = "DECIMAL" OrElse v.Type = "NUMERIC" OrElse v.Type = "MONEY" Then
            ' Decimal, numeric and money values become doubles, so they lose the exact decimal
            ' precision SQL Server keeps for them.
            v.Value = Functions.ToDouble(value)
        Else
            v.Value = value
        End If
    End Sub

    Private Function Scalar(sql As String) As Object
        Using cmd = Command(sql)
            Return cmd.ExecuteScalar()
        End Using
    End Function

    ''' <summary>The result columns that SQL Server leaves unnamed: expressions with no alias.</summary>
    Private Shared Function Unnamed(query As QueryExpression) As HashSet(Of Integer)
        Dim columns As New HashSet(Of Integer)
        While TypeOf query Is BinaryQueryExpression OrElse TypeOf query Is QueryParenthesisExpression
            query = If(TryCast(query, BinaryQueryExpression)?.FirstQueryExpression, TryCast(query, QueryParenthesisExpression)?.QueryExpression)
        End While
        Dim spec = TryCast(query, QuerySpecification)
        If spec Is Nothing OrElse spec.SelectElements.Any(Function(e) TypeOf e Is SelectStarExpression) Then Return columns
        For i = 0 To spec.SelectElements.Count - 1
            Dim element = TryCast(spec.SelectElements(i), SelectScalarExpression)
            If element IsNot Nothing AndAlso element.ColumnName Is Nothing AndAlso Not TypeOf element.Expression Is ColumnReferenceExpression Then columns.Add(i)
        Next
        Return columns
    End Function

    Private Function Query(sql As String, Optional unnamed As HashSet(Of Integer) = Nothing) As Result
        Using cmd = Command(sql)
            Using reader = cmd.ExecuteReader()
                Dim result As New Result
                If reader.FieldCount = 0 Then
                    result.RowCount = reader.RecordsAffected
                    Return result
                End If
                Dim declared(reader.FieldCount - 1) As String
                Dim first = True
                While reader.Read()
                    Dim row(reader.FieldCount - 1) As Object
                    For i = 0 To reader.FieldCount - 1
                        If first Then declared(i) = DeclaredType(reader, i)
                        row(i) = If(reader.IsDBNull(i), Nothing, reader.GetValue(i))
                    Next
                    first = False
                    result.Rows.Add(row)
                End While
                If first Then
                    For i = 0 To reader.FieldCount - 1
                        declared(i) = DeclaredType(reader, i)
                    Next
                End If
                result.Columns = New List(Of Column)
                For i = 0 To reader.FieldCount - 1
                    Dim column As New Column With {.Name = If(unnamed IsNot Nothing AndAlso unnamed.Contains(i), "", reader.GetName(i)), .Kind = KindOf(declared(i), reader.GetName(i), result.Rows, i)}
                    result.Columns.Add(column)
                    For Each row In result.Rows
                        row(i) = Functions.AsKind(row(i), column.Kind)
                    Next
                Next
                Return result
            End Using
        End Using
    End Function

    Private Shared Function DeclaredType(reader As SqliteDataReader, i As Integer) As String
        Try
            Dim name = reader.GetDataTypeName(i).ToUpperInvariant()
            Return If(name = "INTEGER" OrElse name = "REAL" OrElse name = "TEXT" OrElse name = "BLOB", "", name)
        Catch ex As Exception
            Return ""
        End Try
    End Function

    ''' <summary>The SQL Server type of a result column: its declared type, else its name or values.</summary>
    Private Function KindOf(declared As String, name As String, rows As List(Of Object()), i As Integer) As ColumnKind
        If declared.Contains("CHAR") OrElse declared.Contains("TEXT") Then Return ColumnKind.Text
        If declared.Contains("DATE") Then Return ColumnKind.DateTime
        If declared = "BIT" Then Return ColumnKind.Bit
        If declared = "BIGINT" Then Return ColumnKind.BigInt
        If declared.Contains("INT") Then Return ColumnKind.Int
        If declared <> "" Then Return ColumnKind.Float
        If ColumnType(name) = "DATETIME" Then Return ColumnKind.DateTime
        Dim values = rows.Select(Function(r) r(i)).Where(Function(v) v IsNot Nothing).ToList()
        If values.Any(Function(v) TypeOf v Is String OrElse TypeOf v Is Byte()) Then Return ColumnKind.Text
        If values.Any(Function(v) TypeOf v Is Double) Then Return ColumnKind.Float
        If values.Any(Function(v) CLng(v) > Integer.MaxValue OrElse CLng(v) < Integer.MinValue) Then Return ColumnKind.BigInt
        Return ColumnKind.Int
    End Function

    ''' <summary>
    ''' UPDATE ... SET ... FROM with SQL Server's meaning: each row of the target, as it stands in
    ''' the FROM clause, takes the values of its first joined row.
    ''' </summary>
    Private Function UpdateFrom(spec As UpdateSpecification, t As Translator) As Result
        Dim target = DirectCast(spec.Target, NamedTableReference)
        Dim targetName = target.SchemaObject.BaseIdentifier.Value
        Dim source = FindTable(spec.FromClause.TableReferences, targetName)
        If source Is Nothing Then Throw New InvalidOperationException("The target '" & targetName & "' is not in the FROM clause.")
        Dim exposed = If(source.Alias?.Value, source.SchemaObject.BaseIdentifier.Value)
        Dim sets = spec.SetClauses.Cast(Of AssignmentSetClause)().ToList()
        Dim sql = "SELECT """ & exposed & """.rowid" & String.Concat(sets.Select(Function(s) ", " & t.Text(s.NewValue))) & " " &
                  t.Text(spec.FromClause) & If(spec.WhereClause Is Nothing, "", " " & t.Text(spec.WhereClause))
        Dim rows = Query(sql).Rows
        Dim update = "UPDATE " & t.Name(source.SchemaObject) & " SET " &
                     String.Join(", ", sets.Select(Function(s, i) """" & s.Column.MultiPartIdentifier.Identifiers.Last().Value & """ = @__V" & i)) &
                     " WHERE rowid = @__ROWID"
        Dim done As New HashSet(Of Long)
        For Each row In rows
            If Not done.Add(CLng(row(0))) Then Continue For
            Using cmd = Command(update)
                cmd.Parameters.AddWithValue("@__ROWID", row(0))
                For i = 0 To sets.Count - 1
                    cmd.Parameters.AddWithValue("@__V" & i, If(row(i + 1), DBNull.Value))
                Next
                cmd.ExecuteNonQuery()
            End Using
        Next
        Return New Result With {.RowCount = done.Count}
    End Function

    Private Shared Function FindTable(references As IList(Of TableReference), name As String) As NamedTableReference
        For Each reference In references
            Dim named = TryCast(reference, NamedTableReference)
            If named IsNot Nothing AndAlso (String.Equals(named.SchemaObject.BaseIdentifier.Value, name, StringComparison.OrdinalIgnoreCase) OrElse
                                            String.Equals(named.Alias?.Value, name, StringComparison.OrdinalIgnoreCase)) Then Return named
            Dim join = TryCast(reference, JoinTableReference)
            If join IsNot Nothing Then
                Dim found = FindTable({join.FirstTableReference, join.SecondTableReference}, name)
                If found IsNot Nothing Then Return found
            End If
        Next
        Return Nothing
    End Function
End Class
