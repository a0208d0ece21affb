' Stand-in for SQL Server: turns one parsed T-SQL statement into SQLite text, token by token, with
' rules for the fragments whose meaning differs (names across databases, table hints, +, TOP,
' ISNULL, DELETE without FROM, ORDER BY in INSERT ... SELECT, SELECT @v = ..., text written to or
' compared with a typed column).
Imports System.Text
Imports Microsoft.SqlServer.TransactSql.ScriptDom

Public Class Translator
    Private Class Rule
        Public First As Integer
        Public Last As Integer
        Public Render As Func(Of String)
    End Class

    Private ReadOnly Tokens As IList(Of TSqlParserToken)
    Private ReadOnly Engine As Engine
    Private ReadOnly Rules As New Dictionary(Of Integer, List(Of Rule))
    Private ReadOnly Active As New HashSet(Of Rule)

    Public Sub New(tokens As IList(Of TSqlParserToken), engine As Engine, statement As TSqlFragment)
        Me.Tokens = tokens
        Me.Engine = engine
        statement.Accept(New RuleFinder(Me))
    End Sub

    Private Sub AddRule(fragment As TSqlFragment, render As Func(Of String))
        Dim list As List(Of Rule) = Nothing
        If Not Rules.TryGetValue(fragment.FirstTokenIndex, list) Then
            list = New List(Of Rule)
            Rules(fragment.FirstTokenIndex) = list
        End If
        list.Add(New Rule With {.First = fragment.FirstTokenIndex, .Last = fragment.LastTokenIndex, .Render = render})
    End Sub

    Public Function Text(fragment As TSqlFragment) As String
        Return Emit(fragment.FirstTokenIndex, fragment.LastTokenIndex)
    End Function

    Private Function Emit(first As Integer, last As Integer) As String
        Dim sb As New StringBuilder
        Dim i = first
        While i <= last
            Dim list As List(Of Rule) = Nothing
            Dim rule As Rule = Nothing
            If Rules.TryGetValue(i, list) Then
                rule = list.Where(Function(r) Not Active.Contains(r) AndAlso r.Last <= last).OrderByDescending(Function(r) r.Last).FirstOrDefault()
            End If
            If rule IsNot Nothing Then
                Active.Add(rule)
                sb.Append(rule.Render())
                Active.Remove(rule)
                i = rule.Last + 1
            Else
                sb.Append(TokenText(Tokens(i)))
                i += 1
            End If
        End While
        Return sb.ToString()
    End Function

    Private Shared Function TokenText(token As TSqlParserToken) As String
        Select Case token.TokenType
            Case TSqlTokenType.QuotedIdentifier
                If token.Text.StartsWith("[") Then Return """" & token.Text.Substring(1, token.Text.Length - 2).Replace("]]", "]").Replace("""", """""") & """"
                Return token.Text
            Case TSqlTokenType.UnicodeStringLiteral
                Return token.Text.Substring(1)
            Case TSqlTokenType.SingleLineComment, TSqlTokenType.MultilineComment
                Return " "
            Case TSqlTokenType.Variable
                Return token.Text.ToUpperInvariant()
            Case TSqlTokenType.Identifier
                ' SQLite's IFNULL does not convert its result to the first argument's type, as
                ' ISNULL does on a real server.
                If String.Equals(token.Text, "ISNULL", StringComparison.OrdinalIgnoreCase) Then Return "IFNULL"
                Return token.Text
            Case Else
                Return token.Text
        End Select
    End Function

    ''' <summary>A table name: "T" in the current database, "DB"."T" in another (attached on first use).</summary>
    Public Function Name(obj As SchemaObjectName) As String
        ' The schema part is dropped, so tables of one name in different schemas are the same
        ' table here, unlike on a real server.
        Return Engine.Prefix(obj.DatabaseIdentifier?.Value) & """" & obj.BaseIdentifier.Value & """"
    End Function

    ''' <summary>
    ''' A value written to the column, or text compared with a number column, goes through
    ''' TSQL_CONVERT, which converts text as SQL Server does or fails with its error.
    ''' </summary>
    Private Sub Convert(value As ScalarExpression, column As ColumnReferenceExpression, Optional numbersOnly As Boolean = False)
        If column Is Nothing OrElse value Is Nothing Then Return
        Dim type = Engine.ColumnType(column.MultiPartIdentifier.Identifiers.Last().Value)
        If type Is Nothing OrElse (numbersOnly AndAlso type = "DATETIME") Then Return
        Dim literal = TryCast(value, StringLiteral)
        Dim variable = TryCast(value, VariableReference)
        Dim source = If(literal IsNot Nothing, If(literal.IsNational, "nvarchar", "varchar"), If(variable IsNot Nothing, Engine.VariableType(variable.Name), "varchar"))
        AddRule(value, Function() "TSQL_CONVERT('" & type & "', " & Text(value) & ", '" & source & "')")
    End Sub

    Private Sub Compare(column As ScalarExpression, value As ScalarExpression)
        If TypeOf value Is StringLiteral OrElse TypeOf value Is VariableReference Then Convert(value, TryCast(column, ColumnReferenceExpression), True)
    End Sub

    Private Function Range(first As Integer, last As Integer) As String
        Return If(first > last, "", Emit(first, last))
    End Function

    Private Class RuleFinder
        Inherits TSqlFragmentVisitor
        Private ReadOnly T As Translator

        Public Sub New(t As Translator)
            Me.T = t
        End Sub

        Public Overrides Sub ExplicitVisit(node As BinaryExpression)
            If node.BinaryExpressionType = BinaryExpressionType.Add Then
                T.AddRule(node, Function() "TSQL_ADD(" & T.Text(node.FirstExpression) & ", " & T.Text(node.SecondExpression) & ")")
            End If
            MyBase.ExplicitVisit(node)
        End Sub

        ''' <summary>The name and alias only: table hints, in either form, are dropped.</summary>
        Public Overrides Sub ExplicitVisit(node As NamedTableReference)
            T.AddRule(node, Function() T.Name(node.SchemaObject) & If(node.Alias Is Nothing, "", " " & TokenText(T.Tokens(node.Alias.FirstTokenIndex))))
            MyBase.ExplicitVisit(node)
        End Sub

        Public Overrides Sub ExplicitVisit(node As QuerySpecification)
            If node.TopRowFilter IsNot Nothing Then
                Dim top = node.TopRowFilter
                ' Only the TOP expression is kept, so TOP with PERCENT or WITH TIES acts as a
                ' plain row count, unlike on a real server.
                T.AddRule(node, Function() T.Range(node.FirstTokenIndex, top.FirstTokenIndex - 1) & T.Range(top.LastTokenIndex + 1, node.LastTokenIndex) & " LIMIT " & T.Text(top.Expression))
            End If
            MyBase.ExplicitVisit(node)
        End Sub

        Public Overrides Sub ExplicitVisit(node As SelectSetVariable)
            T.AddRule(node, Function() T.Text(node.Expression))
            MyBase.ExplicitVisit(node)
        End Sub

        Public Overrides Sub ExplicitVisit(node As InsertSpecification)
            Dim source = TryCast(node.InsertSource, SelectInsertSource)
            Dim order = source?.Select?.OrderByClause
            ' Dropping ORDER BY loses the order in which a real server gives identity values to
            ' the inserted rows.
            If order IsNot Nothing Then T.AddRule(order, Function() "")
            Dim query = TryCast(source?.Select, QuerySpecification)
            Dim values = TryCast(node.InsertSource, ValuesInsertSource)
            For i = 0 To node.Columns.Count - 1
                If query IsNot Nothing AndAlso i < query.SelectElements.Count Then T.Convert(TryCast(query.SelectElements(i), SelectScalarExpression)?.Expression, node.Columns(i))
                For Each row In If(values?.RowValues, New List(Of RowValue))
                    If i < row.ColumnValues.Count Then T.Convert(row.ColumnValues(i), node.Columns(i))
                Next
            Next
            MyBase.ExplicitVisit(node)
        End Sub

        Public Overrides Sub ExplicitVisit(node As AssignmentSetClause)
            T.Convert(node.NewValue, node.Column)
            MyBase.ExplicitVisit(node)
        End Sub

        Public Overrides Sub ExplicitVisit(node As BooleanComparisonExpression)
            T.Compare(node.FirstExpression, node.SecondExpression)
            T.Compare(node.SecondExpression, node.FirstExpression)
            MyBase.ExplicitVisit(node)
        End Sub

        Public Overrides Sub ExplicitVisit(node As DeleteSpecification)
            Dim next_ = node.FirstTokenIndex + 1
            While T.Tokens(next_).TokenType = TSqlTokenType.WhiteSpace
                next_ += 1
            End While
            If T.Tokens(next_).TokenType <> TSqlTokenType.From Then
                T.AddRule(node, Function() "DELETE FROM " & T.Range(node.FirstTokenIndex + 1, node.LastTokenIndex))
            End If
            MyBase.ExplicitVisit(node)
        End Sub
    End Class
End Class
