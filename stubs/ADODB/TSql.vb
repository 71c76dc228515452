' Part of the stand-in for ADO (see ADODB.vb): rewrites the Transact-SQL that the program sends to
' SQL Server into what PostgreSQL reads the same way. Only names and syntax are rewritten, and never
' inside string literals: names are brought to their NFKC form (SQL Server's Japanese collation
' does not tell full-width from half-width letters), [name] brackets, db.dbo.table, TOP n, N'...',
' the type names of CAST/CONVERT, DELETE without FROM, UPDATE alias ... FROM table alias INNER
' JOIN (or UPDATE table ... FROM table INNER JOIN), and ADO's ? markers. T-SQL functions and
' operators (GETDATE, LEN, ISNULL, CONVERT's styles, + on text, tsql_convert, ...) are defined by
' the database script, not here.
Imports System.Text

Namespace ADODB

    Friend Module TSql

        Private Enum TokenKind
            Space
            Literal
            Name
            Other
        End Enum

        Private Class Token
            Public Kind As TokenKind
            Public Text As String       ' text sent to PostgreSQL
            Public Word As String       ' identifier in NFKC form, for Name tokens
            Public Written As String    ' identifier as the program wrote it
            Public Bracketed As Boolean

            Public Sub New(ByVal kind As TokenKind, ByVal text As String, Optional ByVal written As String = Nothing, Optional ByVal bracketed As Boolean = False)
                Me.Kind = kind
                Me.Text = text
                Me.Written = written
                If written IsNot Nothing Then Me.Word = written.Normalize(NormalizationForm.FormKC)
                Me.Bracketed = bracketed
            End Sub
        End Class

        ''' <summary>
        ''' With numberMarkers, each ? becomes $1, $2, ... Each name the statement writes is put in
        ''' written under the name PostgreSQL will report for it (an alias after AS first).
        ''' </summary>
        Friend Function Rewrite(ByVal sql As String, ByVal numberMarkers As Boolean, ByVal written As Dictionary(Of String, String)) As String
            Dim tokens As List(Of Token) = Tokenize(sql)
            Dim marker As Integer = 0
            For i As Integer = 0 To tokens.Count - 1
                ' ADO hands ? markers to the provider as they are, but here, when numberMarkers is
                ' set, they are numbered in order of appearance, so "a = ? AND b = ?" is sent as
                ' "a = $1 AND b = $2"; a ? inside a quoted literal is never counted, since each
                ' literal is one token of its own.
                If numberMarkers AndAlso IsMark(tokens, i, "?") Then
                    marker += 1
                    tokens(i).Text = "$" & marker
                ElseIf IsWord(tokens, i, "DELETE") AndAlso Not IsWord(tokens, PreviousSolid(tokens, i), "THEN") Then
                    ' DELETE t WHERE ... is DELETE FROM t WHERE ...
                    Dim target As Integer = NextSolid(tokens, i)
                    ' SQL Server accepts DELETE t WHERE ..., which PostgreSQL rejects; FROM is
                    ' added only when a name follows, and not after THEN, where a MERGE ... THEN
                    ' DELETE names no table.
                    If IsName(tokens, target) AndAlso Not IsWord(tokens, target, "FROM") Then tokens(i).Text &= " FROM"
                ElseIf tokens(i).Kind = TokenKind.Name Then
                    Dim folded As String = Fold(tokens(i).Word)
                    ' PostgreSQL reports an unquoted name folded to lowercase, where SQL Server
                    ' gives it as written, so the map is keyed by the folded form: CustName is
                    ' stored under custname. The first spelling seen is kept unless a later one
                    ' follows AS.
                    If Not written.ContainsKey(folded) OrElse IsWord(tokens, PreviousSolid(tokens, i), "AS") Then written(folded) = tokens(i).Written
                End If
            Next
            JoinQualifiedNames(tokens)
            RewriteTop(tokens)
            RewriteTypes(tokens)
            RewriteUpdateFrom(tokens)
            Dim result As New StringBuilder
            For Each t As Token In tokens
                result.Append(t.Text)
            Next
            Return result.ToString()
        End Function

        ' PostgreSQL folds unquoted names to lowercase (ASCII letters only); the database script
        ' creates every name unquoted, so a quoted name must be folded the same way.
        Private Function Fold(ByVal name As String) As String
            Dim folded As New StringBuilder(name.Length)
            For Each c As Char In name
                folded.Append(If(c >= "A"c AndAlso c <= "Z"c, ChrW(AscW(c) + 32), c))
            Next
            Return folded.ToString()
        End Function

        Private Function QuoteName(ByVal name As String) As String
            Return """" & Fold(name).Replace("""", """""") & """"
        End Function

        Private Function IsWordChar(ByVal c As Char) As Boolean
            Return Char.IsLetterOrDigit(c) OrElse c = "_"c OrElse c = "@"c OrElse c = "#"c OrElse c = "$"c
        End Function

        Private Function Tokenize(ByVal sql As String) As List(Of Token)
            Dim tokens As New List(Of Token)
            Dim i As Integer = 0
            Dim n As Integer = sql.Length
            While i < n
                Dim c As Char = sql(i)
                Dim j As Integer = i + 1
                If Char.IsWhiteSpace(c) Then
                    While j < n AndAlso Char.IsWhiteSpace(sql(j))
                        j += 1
                    End While
                    tokens.Add(New Token(TokenKind.Space, sql.Substring(i, j - i).Normalize(NormalizationForm.FormKC)))
                ElseIf c = "-"c AndAlso j < n AndAlso sql(j) = "-"c Then
                    While j < n AndAlso sql(j) <> vbLf
                        j += 1
                    End While
                    tokens.Add(New Token(TokenKind.Space, sql.Substring(i, j - i)))
                ElseIf c = "/"c AndAlso j < n AndAlso sql(j) = "*"c Then
                    Dim e As Integer = sql.IndexOf("*/", j + 1, StringComparison.Ordinal)
                    j = If(e < 0, n, e + 2)
                    tokens.Add(New Token(TokenKind.Space, sql.Substring(i, j - i)))
                ElseIf c = "'"c OrElse c = """"c OrElse c = "["c Then
                    ' 'text', "name" and [name]; the closing mark is doubled inside them.
                    Dim close As Char = If(c = "["c, "]"c, c)
                    While j < n
                        If sql(j) = close Then
                            If j + 1 < n AndAlso sql(j + 1) = close Then
                                j += 2
                                Continue While
                            End If
                            j += 1
                            Exit While
                        End If
                        j += 1
                    End While
                    Dim text As String = sql.Substring(i, j - i)
                    If c = "'"c Then
                        ' A literal is the one text that stays as it is.
                        tokens.Add(New Token(TokenKind.Literal, text))
                    Else
                        Dim inner As String = text.Substring(1, Math.Max(0, text.Length - 2)).Replace(close & close, close)
                        tokens.Add(New Token(TokenKind.Name, QuoteName(inner.Normalize(NormalizationForm.FormKC)), inner, True))
                    End If
                ElseIf IsWordChar(c) Then
                    While j < n AndAlso IsWordChar(sql(j))
                        j += 1
                    End While
                    Dim word As String = sql.Substring(i, j - i)
                    ' N'...' is a Unicode literal in T-SQL; every literal is Unicode in PostgreSQL.
                    If Not (word.Equals("N", StringComparison.OrdinalIgnoreCase) AndAlso j < n AndAlso sql(j) = "'"c) Then
                        tokens.Add(New Token(TokenKind.Name, word.Normalize(NormalizationForm.FormKC), word))
                    End If
                Else
                    tokens.Add(New Token(TokenKind.Other, c.ToString().Normalize(NormalizationForm.FormKC)))
                End If
                i = j
            End While
            Return tokens
        End Function

        Private Function IsWord(ByVal tokens As List(Of Token), ByVal index As Integer, ByVal word As String) As Boolean
            Return index >= 0 AndAlso index < tokens.Count AndAlso tokens(index).Kind = TokenKind.Name AndAlso
                Not tokens(index).Bracketed AndAlso tokens(index).Word.Equals(word, StringComparison.OrdinalIgnoreCase)
        End Function

        Private Function IsName(ByVal tokens As List(Of Token), ByVal index As Integer) As Boolean
            Return index >= 0 AndAlso index < tokens.Count AndAlso tokens(index).Kind = TokenKind.Name
        End Function

        Private Function IsMark(ByVal tokens As List(Of Token), ByVal index As Integer, ByVal mark As String) As Boolean
            Return index >= 0 AndAlso index < tokens.Count AndAlso tokens(index).Kind = TokenKind.Other AndAlso tokens(index).Text = mark
        End Function

        Private Function NextSolid(ByVal tokens As List(Of Token), ByVal index As Integer) As Integer
            Dim i As Integer = index + 1
            While i < tokens.Count AndAlso tokens(i).Kind = TokenKind.Space
                i += 1
            End While
            Return i
        End Function

        Private Function PreviousSolid(ByVal tokens As List(Of Token), ByVal index As Integer) As Integer
            Dim i As Integer = index - 1
            While i >= 0 AndAlso tokens(i).Kind = TokenKind.Space
                i -= 1
            End While
            Return i
        End Function

        ' Index of the ")" that closes the "(" at index open (tokens.Count when missing).
        Private Function MatchingClose(ByVal tokens As List(Of Token), ByVal open As Integer) As Integer
            Dim depth As Integer = 0
            For i As Integer = open To tokens.Count - 1
                If IsMark(tokens, i, "(") Then
                    depth += 1
                ElseIf IsMark(tokens, i, ")") Then
                    depth -= 1
                    If depth = 0 Then Return i
                End If
            Next
            Return tokens.Count
        End Function

        ' Each SQL Server database is a schema: X.dbo.Y and X..Y become x.Y, dbo.Y becomes Y.
        Private Sub JoinQualifiedNames(ByVal tokens As List(Of Token))
            Dim i As Integer = 0
            While i < tokens.Count
                If IsName(tokens, i) AndAlso IsMark(tokens, i + 1, ".") AndAlso Not IsMark(tokens, i - 1, ".") Then
                    If tokens(i).Word.Equals("dbo", StringComparison.OrdinalIgnoreCase) AndAlso IsName(tokens, i + 2) Then
                        tokens.RemoveRange(i, 2)
                    ElseIf IsMark(tokens, i + 2, ".") AndAlso IsName(tokens, i + 3) Then
                        tokens(i) = New Token(TokenKind.Name, QuoteName(tokens(i).Word), tokens(i).Written, True)
                        tokens.RemoveAt(i + 2)
                    ElseIf IsName(tokens, i + 2) AndAlso tokens(i + 2).Word.Equals("dbo", StringComparison.OrdinalIgnoreCase) AndAlso
                        IsMark(tokens, i + 3, ".") AndAlso IsName(tokens, i + 4) Then
                        tokens(i) = New Token(TokenKind.Name, QuoteName(tokens(i).Word), tokens(i).Written, True)
                        tokens.RemoveRange(i + 1, 2)
                    End If
                End If
                i += 1
            End While
        End Sub

        ' SELECT [DISTINCT] TOP n ... becomes SELECT [DISTINCT] ... LIMIT n, the LIMIT at the end of
        ' that SELECT; before UNION/EXCEPT/INTERSECT the SELECT is put in parentheses.
        Private Sub RewriteTop(ByVal tokens As List(Of Token))
            Dim i As Integer = 0
            While i < tokens.Count
                If IsWord(tokens, i, "TOP") Then
                    Dim selectIndex As Integer = PreviousSolid(tokens, i)
                    If IsWord(tokens, selectIndex, "DISTINCT") OrElse IsWord(tokens, selectIndex, "ALL") Then
                        selectIndex = PreviousSolid(tokens, selectIndex)
                    End If
                    Dim countIndex As Integer = NextSolid(tokens, i)
                    If IsWord(tokens, selectIndex, "SELECT") AndAlso countIndex < tokens.Count Then
                        Dim countEnd As Integer = countIndex
                        If IsMark(tokens, countIndex, "(") Then countEnd = Math.Min(MatchingClose(tokens, countIndex), tokens.Count - 1)
                        Dim count As New StringBuilder
                        For k As Integer = countIndex To countEnd
                            count.Append(tokens(k).Text)
                        Next
                        tokens.RemoveRange(i, countEnd - i + 1)

                        Dim depth As Integer = 0
                        Dim stopIndex As Integer = i
                        Dim setOperator As Boolean = False
                        While stopIndex < tokens.Count
                            If IsMark(tokens, stopIndex, "(") Then
                                depth += 1
                            ElseIf IsMark(tokens, stopIndex, ")") Then
                                If depth = 0 Then Exit While
                                depth -= 1
                            ElseIf depth = 0 AndAlso IsMark(tokens, stopIndex, ";") Then
                                Exit While
                            ElseIf depth = 0 AndAlso (IsWord(tokens, stopIndex, "UNION") OrElse IsWord(tokens, stopIndex, "EXCEPT") OrElse IsWord(tokens, stopIndex, "INTERSECT")) Then
                                setOperator = True
                                Exit While
                            End If
                            stopIndex += 1
                        End While
                        ' Before the spaces and comments that end the SELECT.
                        stopIndex = PreviousSolid(tokens, stopIndex) + 1
                        ' For "SELECT TOP 5 a FROM t UNION SELECT b FROM u" the scan stops at
                        ' UNION, " LIMIT 5)" goes after t and "(" before SELECT, giving "(SELECT a
                        ' FROM t LIMIT 5) UNION SELECT b FROM u". Without the parentheses
                        ' PostgreSQL would apply the LIMIT to the whole union, where SQL Server
                        ' applies TOP to the first SELECT only.
                        tokens.Insert(stopIndex, New Token(TokenKind.Other, " LIMIT " & count.ToString() & If(setOperator, ")", "")))
                        If setOperator Then tokens.Insert(selectIndex, New Token(TokenKind.Other, "("))
                    End If
                End If
                i += 1
            End While
        End Sub

        ' CAST(e AS T) and CONVERT(T, e[, style]) name SQL Server types; CONVERT becomes
        ' tsql_convert(NULL::T, e[, style]), which the database script defines.
        Private Sub RewriteTypes(ByVal tokens As List(Of Token))
            Dim i As Integer = 0
            While i < tokens.Count
                Dim open As Integer = NextSolid(tokens, i)
                If IsWord(tokens, i, "CAST") AndAlso IsMark(tokens, open, "(") Then
                    Dim close As Integer = MatchingClose(tokens, open)
                    Dim depth As Integer = 0
                    Dim asIndex As Integer = -1
                    For k As Integer = open + 1 To close - 1
                        If IsMark(tokens, k, "(") Then
                            depth += 1
                        ElseIf IsMark(tokens, k, ")") Then
                            depth -= 1
                        ElseIf depth = 0 AndAlso IsWord(tokens, k, "AS") Then
                            asIndex = k
                        End If
                    Next
                    If asIndex >= 0 Then
                        Dim typeStart As Integer = NextSolid(tokens, asIndex)
                        Dim typeEnd As Integer = PreviousSolid(tokens, close)
                        ReplaceType(tokens, typeStart, typeEnd, "")
                    End If
                ElseIf IsWord(tokens, i, "CONVERT") AndAlso IsMark(tokens, open, "(") Then
                    Dim typeStart As Integer = NextSolid(tokens, open)
                    Dim typeEnd As Integer = typeStart
                    Dim lengthOpen As Integer = NextSolid(tokens, typeStart)
                    If IsMark(tokens, lengthOpen, "(") Then typeEnd = MatchingClose(tokens, lengthOpen)
                    If IsName(tokens, typeStart) AndAlso IsMark(tokens, NextSolid(tokens, typeEnd), ",") Then
                        tokens(i) = New Token(TokenKind.Other, "tsql_convert")
                        ReplaceType(tokens, typeStart, typeEnd, "NULL::")
                    End If
                End If
                i += 1
            End While
        End Sub

        ' UPDATE a SET ... FROM t [AS] a INNER JOIN s ON c [WHERE w] names its target by the alias
        ' of the FROM, UPDATE t SET ... FROM t INNER JOIN s ... by the table named again; PostgreSQL
        ' reads UPDATE t [AS a] SET ... FROM s WHERE (c) [AND (w)].
        Private Sub RewriteUpdateFrom(ByVal tokens As List(Of Token))
            For i As Integer = 0 To tokens.Count - 1
                Dim aliasIndex As Integer = NextSolid(tokens, i)
                Dim aliasEnd As Integer = aliasIndex
                While IsMark(tokens, aliasEnd + 1, ".") AndAlso IsName(tokens, aliasEnd + 2)
                    aliasEnd += 2
                End While
                Dim setIndex As Integer = NextSolid(tokens, aliasEnd)
                If Not IsWord(tokens, i, "UPDATE") OrElse Not IsName(tokens, aliasIndex) OrElse Not IsWord(tokens, setIndex, "SET") Then Continue For

                Dim fromIndex As Integer = -1
                Dim joinIndex As Integer = -1
                Dim onIndex As Integer = -1
                Dim whereIndex As Integer = -1
                Dim endIndex As Integer = tokens.Count
                Dim joins As Integer = 0
                Dim depth As Integer = 0
                For k As Integer = setIndex + 1 To tokens.Count - 1
                    If IsMark(tokens, k, "(") Then
                        depth += 1
                    ElseIf IsMark(tokens, k, ")") Then
                        depth -= 1
                    ElseIf depth = 0 AndAlso IsMark(tokens, k, ";") Then
                        endIndex = k
                        Exit For
                    ElseIf depth = 0 AndAlso fromIndex < 0 AndAlso IsWord(tokens, k, "FROM") Then
                        fromIndex = k
                    ElseIf depth = 0 AndAlso fromIndex >= 0 AndAlso IsWord(tokens, k, "JOIN") Then
                        joinIndex = k
                        joins += 1
                    ElseIf depth = 0 AndAlso joinIndex >= 0 AndAlso onIndex < 0 AndAlso IsWord(tokens, k, "ON") Then
                        onIndex = k
                    ElseIf depth = 0 AndAlso onIndex >= 0 AndAlso IsWord(tokens, k, "WHERE") Then
                        whereIndex = k
                    End If
                Next
                If joins <> 1 OrElse onIndex < 0 Then Continue For

                Dim joinStart As Integer = PreviousSolid(tokens, joinIndex)
                If Not IsWord(tokens, joinStart, "INNER") Then Continue For
                Dim fromAlias As Integer = PreviousSolid(tokens, joinStart)
                Dim target As String = Join(tokens, aliasIndex, aliasEnd)
                If Not Join(tokens, NextSolid(tokens, fromIndex), fromAlias).Equals(target, StringComparison.OrdinalIgnoreCase) Then
                    ' For "UPDATE a SET x = 1 FROM t a INNER JOIN s ON a.k = s.k WHERE s.y = 2",
                    ' the alias a matches the FROM alias, so the target becomes "t AS a". The
                    ' statement is then sent, spacing aside, as "UPDATE t AS a SET x = 1 FROM s
                    ' WHERE (a.k = s.k) AND (s.y = 2)".
                    If aliasEnd > aliasIndex OrElse Not IsName(tokens, fromAlias) OrElse Not tokens(fromAlias).Word.Equals(tokens(aliasIndex).Word, StringComparison.OrdinalIgnoreCase) Then Continue For
                    Dim tableEnd As Integer = PreviousSolid(tokens, fromAlias)
                    If IsWord(tokens, tableEnd, "AS") Then tableEnd = PreviousSolid(tokens, tableEnd)
                    If tableEnd <= fromIndex Then Continue For
                    target = Join(tokens, NextSolid(tokens, fromIndex), tableEnd) & " AS " & tokens(aliasIndex).Text
                End If

                Dim update As New StringBuilder("UPDATE ")
                update.Append(target).Append(" ")
                update.Append(Join(tokens, setIndex, fromIndex - 1)).Append("FROM ")
                update.Append(Join(tokens, joinIndex + 1, onIndex - 1)).Append("WHERE (")
                If whereIndex < 0 Then
                    update.Append(Join(tokens, onIndex + 1, endIndex - 1)).Append(")")
                Else
                    update.Append(Join(tokens, onIndex + 1, whereIndex - 1)).Append(") AND (")
                    update.Append(Join(tokens, whereIndex + 1, endIndex - 1)).Append(")")
                End If
                tokens.RemoveRange(i, endIndex - i)
                tokens.Insert(i, New Token(TokenKind.Other, update.ToString()))
            Next
        End Sub

        Private Function Join(ByVal tokens As List(Of Token), ByVal first As Integer, ByVal last As Integer) As String
            Dim text As New StringBuilder
            For k As Integer = first To last
                text.Append(tokens(k).Text)
            Next
            Return text.ToString()
        End Function

        Private Sub ReplaceType(ByVal tokens As List(Of Token), ByVal typeStart As Integer, ByVal typeEnd As Integer, ByVal prefix As String)
            If Not IsName(tokens, typeStart) OrElse typeEnd < typeStart OrElse typeEnd >= tokens.Count Then Return
            Dim length As New StringBuilder
            For k As Integer = typeStart + 1 To typeEnd
                length.Append(tokens(k).Text)
            Next
            Dim size As String = length.ToString().Trim()
            Dim mapped As String
            Select Case tokens(typeStart).Word.ToLowerInvariant()
                Case "datetime", "smalldatetime", "datetime2"
                    mapped = "timestamp"
                Case "nvarchar", "varchar"
                    ' PostgreSQL has no nvarchar, datetime, tinyint or money, and its varchar
                    ' takes no (max). So CAST(x AS nvarchar(20)) becomes varchar(20),
                    ' nvarchar(max) becomes text, and any type not listed, such as decimal(10,2),
                    ' passes through with its size as written.
                    mapped = If(size.Replace(" ", "").ToLowerInvariant() = "(max)", "text", "varchar" & size)
                Case "nchar"
                    mapped = "char" & size
                Case "ntext"
                    mapped = "text"
                Case "tinyint"
                    mapped = "smallint"
                Case "money", "smallmoney"
                    mapped = "numeric(19,4)"
                Case Else
                    mapped = tokens(typeStart).Word & size
            End Select
            tokens.RemoveRange(typeStart, typeEnd - typeStart + 1)
            tokens.Insert(typeStart, New Token(TokenKind.Other, prefix & mapped))
        End Sub

    End Module

End Namespace
