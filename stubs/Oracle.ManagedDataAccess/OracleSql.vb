' Stand-in for Oracle.ManagedDataAccess over Npgsql: the one place where the Oracle SQL the project
' sends is put into PostgreSQL's form (orafce gives Oracle's functions and DUAL). Only what the
' project's SQL needs: ":name" binds, a quoted name in capitals (the unquoted name), "(+)" outer joins, LISTAGG … WITHIN GROUP,
' TABLE(CAST(MULTISET(SELECT LEVEL FROM DUAL CONNECT BY LEVEL <= n) AS type)) (the numbers 1 to n as column_value), PIVOT, a subquery in FROM without a name, '' as a DECODE default, an NVL fallback or a selected column is NULL, a whole number selected as a column is a NUMBER (Decimal, as Oracle gives it), sequence.NEXTVAL/CURRVAL (also over a link), SYSDATE, ROWNUM, database links
' (every link points at this database: table@link names the table in the schema of the link's user, user_db_links) and the names of packaged procedures. String
' literals, other quoted names and comments are left as they are.
Imports System.Text
Imports System.Text.RegularExpressions

Namespace Oracle.ManagedDataAccess.Client
    Friend Module OracleSql
        Private ReadOnly Masked As New Regex(ChrW(1) & "(\d+)" & ChrW(2))
        Private ReadOnly Bind As New Regex("(?<![:\w]):([A-Za-z_][\w$#]*|\d+)")
        ' The first rewrite sends TRIM(x) as btrim(x), which db/120 also gives for a number or a date, as Oracle trims those;
        ' MINUS is PostgreSQL's EXCEPT; a whole number selected as a column is numeric; a number written right before a word ("= 2and") is parted from it, as Oracle reads them apart;
        ' a single literal after IN without brackets ("x in '1,'", which Oracle takes as one value) gets them.
        Private ReadOnly Rewrites As (Pattern As Regex, Replacement As String)() = {
            (New Regex("(?<![\w.$#])TRIM\s*\((?!\s*(LEADING|TRAILING|BOTH)\b)", RegexOptions.IgnoreCase), "btrim("),
            (New Regex("\b([A-Za-z_][\w$#]*(?:\.[A-Za-z_][\w$#]*)?)\.NEXTVAL\b(?:@[A-Za-z_][\w$#]*)?", RegexOptions.IgnoreCase), "nextval('$1')"),
            (New Regex("\b([A-Za-z_][\w$#]*(?:\.[A-Za-z_][\w$#]*)?)\.CURRVAL\b", RegexOptions.IgnoreCase), "currval('$1')"),
            (New Regex("(?<![\w.])SYSDATE\b(?!\s*\()", RegexOptions.IgnoreCase), "oracle.sysdate()"),
            (New Regex("(?<![\w.])ROWNUM\s*>\s*0\b", RegexOptions.IgnoreCase), "1 = 1"),
            (New Regex("(?<![\w.$#])MINUS(?![\w$#])", RegexOptions.IgnoreCase), "EXCEPT"),
            (New Regex("(?<=[\w$#""])@\s*[A-Za-z_][\w$#]*"), ""),
            (New Regex("(?<=(?:\bSELECT(?:\s+DISTINCT)?|,)\s*)(\d+)(?=\s+AS\b)", RegexOptions.IgnoreCase), "$1::numeric"),
            (New Regex("(?<![\w.$#:])(\d+(?:\.\d+)?)(?=(?![eE]\d)[A-Za-z_])"), "$1 "),
            (New Regex("(?<![\w.$#])(IN\s*)(" & ChrW(1) & "\d+" & ChrW(2) & ")", RegexOptions.IgnoreCase), "$1($2)")}
        Private ReadOnly RownumLimit As New Regex("(?<![\w.])ROWNUM\s*(<=|<|=)\s*(\d+)", RegexOptions.IgnoreCase)
        Private ReadOnly Rownum As New Regex("(?<![\w.])ROWNUM\b", RegexOptions.IgnoreCase)
        ''' <summary>An UPDATE's table (with its owner) and alias: Oracle lets a column that SET assigns carry their name,
        ''' PostgreSQL takes the column alone.</summary>
        Private ReadOnly UpdateTarget As New Regex("^\s*UPDATE\s+(?:[\w$#]+\.)?([\w$#]+)(?:\s+(?!SET\b)([\w$#]+))?\s+SET\b", RegexOptions.IgnoreCase)
        ''' <summary>The database's links and the user (schema) each logs in as; OracleConnection reads them once.</summary>
        Friend Links As Dictionary(Of String, String)
        ''' <summary>A name without its owner over a link: it is in the schema of the link's user (Oracle reads a space after
        ''' the @ too).</summary>
        Private ReadOnly LinkedName As New Regex("(?<![\w$#.""])([A-Za-z_][\w$#]*)@\s*([A-Za-z_][\w$#]*)")
        Private ReadOnly ListAggStart As New Regex("(?<![\w.$#])LISTAGG\s*\(", RegexOptions.IgnoreCase)
        Private ReadOnly WithinGroup As New Regex("^\s*WITHIN\s+GROUP\s*(\()\s*ORDER\s+BY\b", RegexOptions.IgnoreCase)
        Private ReadOnly LevelTableStart As New Regex("(?<![\w.$#])TABLE\s*\(", RegexOptions.IgnoreCase)
        Private ReadOnly LevelQuery As New Regex("^TABLE\s*\(\s*CAST\s*\(\s*MULTISET\s*\(\s*SELECT\s+LEVEL\s+FROM\s+DUAL\s+CONNECT\s+BY\s+LEVEL\s*<=\s*([\s\S]*)\)\s*AS\s+[\w$#.]+\s*\)\s*\)$", RegexOptions.IgnoreCase)
        Private ReadOnly PivotStart As New Regex("\)\s*([A-Za-z_][\w$#]*)?\s*\bPIVOT\s*\(", RegexOptions.IgnoreCase)
        Private ReadOnly PivotClause As New Regex("^\s*([\s\S]+?)\s+FOR\s+(\S+)\s+IN\s*\(([\s\S]*)\)\s*$", RegexOptions.IgnoreCase)
        Private ReadOnly SelectWord As New Regex("\bSELECT\b", RegexOptions.IgnoreCase)
        Private ReadOnly LastName As New Regex("([^\s.]+)\s*$")
        Private ReadOnly OuterJoinMark As String = ChrW(3)
        Private ReadOnly OuterMark As New Regex("\(\s*\+\s*\)")
        Private ReadOnly MarkedColumn As New Regex("([A-Za-z_][\w$#]*)\s*\.\s*[A-Za-z_][\w$#]*\s*" & ChrW(3))
        Private ReadOnly Qualifier As New Regex("([A-Za-z_][\w$#]*)\s*\.\s*[A-Za-z_]")
        Private ReadOnly SetOperator As New Regex("\b(UNION(\s+ALL)?|INTERSECT|MINUS)\b", RegexOptions.IgnoreCase)
        Private ReadOnly FromWord As New Regex("\bFROM\b", RegexOptions.IgnoreCase)
        Private ReadOnly WhereWord As New Regex("\bWHERE\b", RegexOptions.IgnoreCase)
        Private ReadOnly WhereEnd As New Regex("\b(GROUP\s+BY|ORDER\s+BY|HAVING|CONNECT\s+BY|START\s+WITH|FOR\s+UPDATE)\b", RegexOptions.IgnoreCase)
        Private ReadOnly JoinWord As New Regex("\bJOIN\b", RegexOptions.IgnoreCase)
        Private ReadOnly OrWord As New Regex("\bOR\b", RegexOptions.IgnoreCase)
        Private ReadOnly AndWord As New Regex("\bAND\b", RegexOptions.IgnoreCase)
        Private ReadOnly BetweenWord As New Regex("\bBETWEEN\b", RegexOptions.IgnoreCase)
        Private ReadOnly Comma As New Regex(",")
        ''' <summary>A subquery right after FROM or JOIN, and what may follow one that has no name.</summary>
        Private ReadOnly SubqueryStart As New Regex("\b(FROM|JOIN)\s*\(\s*SELECT\b", RegexOptions.IgnoreCase)
        Private ReadOnly AfterUnnamed As New Regex("^\s*($|[),;]|(WHERE|GROUP|ORDER|HAVING|UNION|INTERSECT|MINUS|EXCEPT|CONNECT|START|JOIN|LEFT|RIGHT|INNER|CROSS|FULL|ON|FOR)\b)", RegexOptions.IgnoreCase)
        ''' <summary>A literal given as DECODE's default (its last argument), as NVL's fallback, selected as a column
        ''' ('' AS name) or read as a date (TO_DATE('', format)): an empty one is NULL, as Oracle takes ''.</summary>
        Private ReadOnly EmptyValues As Regex() = {
            New Regex("(\b(?:DECODE|NVL)\s*\([^()]*(?:\([^()]*\)[^()]*)*,\s*)" & ChrW(1) & "(\d+)" & ChrW(2) & "(?=\s*\))", RegexOptions.IgnoreCase),
            New Regex("()" & ChrW(1) & "(\d+)" & ChrW(2) & "(?=\s+AS\b)", RegexOptions.IgnoreCase),
            New Regex("(\bTO_DATE\s*\(\s*)" & ChrW(1) & "(\d+)" & ChrW(2) & "(?=\s*,)", RegexOptions.IgnoreCase)}

        ''' <summary>
        ''' A procedure name as PostgreSQL holds it: owner.package.procedure becomes package.procedure
        ''' (the package is a schema); owner.procedure and package.procedure stay as they are.
        ''' </summary>
        Function ProcedureName(name As String) As String
            Dim parts = name.Trim().Split("."c)
            If parts.Length = 3 Then Return parts(1) & "." & parts(2)
            Return name.Trim()
        End Function

        ''' <summary>
        ''' "ROWNUM &lt;= n" (also &lt; and =) becomes "1 = 1" and a LIMIT at the end of its own (sub)query;
        ''' any other ROWNUM, a row number.
        ''' </summary>
        Private Function RownumToLimit(code As String) As String
            Dim m = RownumLimit.Match(code)
            While m.Success
                Dim n = Math.Max(0L, Long.Parse(m.Groups(2).Value) - If(m.Groups(1).Value = "<", 1, 0))
                Dim depth As Integer = 0
                Dim stopAt As Integer = m.Index + m.Length
                While stopAt < code.Length
                    Dim c = code(stopAt)
                    If c = "("c Then depth += 1
                    If c = ")"c Then depth -= 1
                    If depth < 0 OrElse (c = ";"c AndAlso depth = 0) Then Exit While
                    stopAt += 1
                End While
                code = code.Substring(0, stopAt) & " LIMIT " & n & code.Substring(stopAt)
                code = code.Substring(0, m.Index) & "1 = 1" & code.Substring(m.Index + m.Length)
                m = RownumLimit.Match(code)
            End While
            Return Rownum.Replace(code, "row_number() over ()")
        End Function

        ''' <summary>
        ''' The SQL in PostgreSQL's form; each bind ":name" becomes what bindTo gives for its name and its
        ''' position among the binds.
        ''' </summary>
        Function Translate(sql As String, bindTo As Func(Of String, Integer, String)) As String
            Dim literals As New List(Of String)
            Dim code = Mask(If(sql, ""), literals)
            For Each empty In EmptyValues
                code = empty.Replace(code, Function(m) If(literals(CInt(m.Groups(2).Value)) = "''", m.Groups(1).Value & "NULL", m.Value))
            Next
            code = LinkedName.Replace(code, Function(m) If(Links IsNot Nothing AndAlso Links.ContainsKey(m.Groups(2).Value), Links(m.Groups(2).Value) & "." & m.Groups(1).Value, m.Value))
            code = ListAggregates(code)
            code = LevelTables(code)
            code = Pivots(code, literals)
            code = OuterJoins(code)
            code = NameSubqueries(code)
            For Each rw In Rewrites
                code = rw.Pattern.Replace(code, rw.Replacement)
            Next
            code = RownumToLimit(code)
            code = SetColumns(code)
            Dim position As Integer = 0
            code = Bind.Replace(code, Function(m)
                                          position += 1
                                          Return bindTo(m.Groups(1).Value, position - 1)
                                      End Function)
            Return Masked.Replace(code, Function(m) literals(CInt(m.Groups(1).Value)))
        End Function

        ''' <summary>Drops the table's or alias's name before each column an UPDATE's SET assigns.</summary>
        Private Function SetColumns(code As String) As String
            Dim target = UpdateTarget.Match(code)
            If Not target.Success Then Return code
            Dim names = target.Groups(1).Value & If(target.Groups(2).Success, "|" & target.Groups(2).Value, "")
            Dim setEnd = code.Length
            Dim where = TopLevel(code, WhereWord).FirstOrDefault()
            If where IsNot Nothing Then setEnd = where.Index
            Dim assigned As New Regex("(?<=(\bSET|,)\s*)(" & names & ")\s*\.\s*(?=[\w$#]+\s*=)", RegexOptions.IgnoreCase)
            Dim setStart = target.Length - 3
            Return code.Substring(0, setStart) & assigned.Replace(code.Substring(setStart, setEnd - setStart), "") & code.Substring(setEnd)
        End Function

        ''' <summary>The position after the parenthesis that closes the one opened at open.</summary>
        Private Function AfterClose(code As String, open As Integer) As Integer
            Dim depth As Integer = 0, j As Integer = open
            Do
                If code(j) = "("c Then depth += 1
                If code(j) = ")"c Then depth -= 1
                j += 1
            Loop While depth > 0 AndAlso j < code.Length
            Return j
        End Function

        ''' <summary>
        ''' LISTAGG(value, separator) WITHIN GROUP (ORDER BY x) is PostgreSQL's string_agg(value, separator ORDER BY x)
        ''' (without a separator, the values are joined with none).
        ''' </summary>
        Private Function ListAggregates(code As String) As String
            Dim m = ListAggStart.Match(code)
            While m.Success
                Dim open = m.Index + m.Length - 1
                Dim close = AfterClose(code, open)
                Dim within = WithinGroup.Match(code.Substring(close))
                If within.Success Then
                    Dim orderOpen = close + within.Groups(1).Index
                    Dim orderClose = AfterClose(code, orderOpen)
                    Dim args = SplitTopLevel(code.Substring(open + 1, close - open - 2), Comma)
                    Dim separator = If(args.Count > 1, args(1).Trim(), "''")
                    code = code.Substring(0, m.Index) & "string_agg((" & args(0).Trim() & ")::text, " & separator & " ORDER BY " &
                        code.Substring(close + within.Length, orderClose - 1 - close - within.Length) & ")" & code.Substring(orderClose)
                End If
                m = ListAggStart.Match(code, m.Index + 1)
            End While
            Return code
        End Function

        ''' <summary>
        ''' The table of the numbers 1 to n that Oracle makes from CONNECT BY LEVEL (to split a list into its items) is a
        ''' LATERAL subquery of generate_series, which may name the tables before it: its number is column_value.
        ''' </summary>
        Private Function LevelTables(code As String) As String
            Dim m = LevelTableStart.Match(code)
            While m.Success
                Dim close = AfterClose(code, m.Index + m.Length - 1)
                Dim inner = LevelQuery.Match(code.Substring(m.Index, close - m.Index))
                If inner.Success Then
                    code = code.Substring(0, m.Index) & "LATERAL (SELECT generate_series(1, " & inner.Groups(1).Value & ") AS column_value)" & code.Substring(close)
                End If
                m = LevelTableStart.Match(code, m.Index + 1)
            End While
            Return code
        End Function

        ''' <summary>
        ''' (subquery) name PIVOT (aggregate FOR column IN (value name, ...)) is the subquery's rows grouped by its other
        ''' columns (those its first SELECT names), with the aggregate FILTER (WHERE column = value) under each name.
        ''' </summary>
        Private Function Pivots(code As String, literals As List(Of String)) As String
            Dim columnName = Function(item As String) Masked.Replace(LastName.Match(item).Groups(1).Value, Function(k) literals(CInt(k.Groups(1).Value))).Trim(""""c).ToUpperInvariant()
            Dim m = PivotStart.Match(code)
            While m.Success
                Dim open As Integer = m.Index, depth As Integer = 0
                Do
                    If code(open) = ")"c Then depth += 1
                    If code(open) = "("c Then depth -= 1
                    open -= 1
                Loop While depth > 0 AndAlso open >= 0
                Dim clauseOpen = m.Index + m.Length - 1
                Dim clauseClose = AfterClose(code, clauseOpen)
                Dim clause = PivotClause.Match(code.Substring(clauseOpen + 1, clauseClose - clauseOpen - 2))
                Dim inner = code.Substring(open + 2, m.Index - open - 2)
                Dim first = TopLevel(inner, SelectWord).FirstOrDefault()
                Dim from = TopLevel(inner, FromWord).FirstOrDefault()
                If depth = 0 AndAlso clause.Success AndAlso first IsNot Nothing AndAlso from IsNot Nothing Then
                    Dim column = columnName(clause.Groups(2).Value)
                    Dim groups = SplitTopLevel(inner.Substring(first.Index + first.Length, from.Index - first.Index - first.Length), Comma).
                        Select(Function(i) LastName.Match(i).Groups(1).Value).Where(Function(n) columnName(n) <> column).ToList()
                    Dim cells = SplitTopLevel(clause.Groups(3).Value, Comma).Select(Function(v) v.Trim().Split({" "c}, 2)).
                        Select(Function(v) clause.Groups(1).Value & " FILTER (WHERE " & clause.Groups(2).Value & " = " & v(0) & ") " & If(v.Length > 1, v(1), v(0)))
                    Dim name = If(m.Groups(1).Success, m.Groups(1).Value, "pivot1")
                    code = code.Substring(0, open + 1) & "(SELECT " & String.Join(", ", groups.Concat(cells)) & " FROM (" & inner & ") " & name &
                        If(groups.Count > 0, " GROUP BY " & String.Join(", ", groups), "") & ") " & name & code.Substring(clauseClose)
                End If
                m = PivotStart.Match(code, open + 2)
            End While
            Return code
        End Function

        ''' <summary>
        ''' Oracle's outer joins in PostgreSQL's form: in each query (and subquery) whose WHERE names columns of a table
        ''' with "(+)", that table leaves the comma list of FROM and is LEFT JOINed ON those conditions; the other
        ''' tables are CROSS JOINed, so every ON can name any of them. A query it can't take apart keeps its "(+)".
        ''' </summary>
        Private Function OuterJoins(code As String) As String
            If Not OuterMark.IsMatch(code) Then Return code
            Return JoinLevel(OuterMark.Replace(code, OuterJoinMark)).Replace(OuterJoinMark, "(+)")
        End Function

        ''' <summary>The groups in parentheses first (innermost first), then the queries of this level.</summary>
        Private Function JoinLevel(code As String) As String
            Dim sb As New StringBuilder()
            Dim i As Integer = 0
            While i < code.Length
                If code(i) = "("c Then
                    Dim depth As Integer = 0, j As Integer = i
                    Do
                        If code(j) = "("c Then depth += 1
                        If code(j) = ")"c Then depth -= 1
                        j += 1
                    Loop While depth > 0 AndAlso j < code.Length
                    Dim inner = code.Substring(i + 1, Math.Max(0, j - i - 2))
                    sb.Append("("c).Append(JoinLevel(inner)).Append(If(depth = 0, ")", ""))
                    i = j
                Else
                    sb.Append(code(i))
                    i += 1
                End If
            End While
            code = sb.ToString()
            Dim blocks = TopLevel(code, SetOperator)
            If blocks.Count = 0 Then Return JoinQuery(code)
            Dim result As New StringBuilder()
            Dim start As Integer = 0
            For Each m In blocks
                result.Append(JoinQuery(code.Substring(start, m.Index - start))).Append(m.Value)
                start = m.Index + m.Length
            Next
            Return result.Append(JoinQuery(code.Substring(start))).ToString()
        End Function

        ''' <summary>One query of a level: FROM a, b WHERE a.x = b.y(+) becomes FROM a LEFT JOIN b ON a.x = b.y.</summary>
        Private Function JoinQuery(query As String) As String
            If Not query.Contains(OuterJoinMark) Then Return query
            Dim from = TopLevel(query, FromWord).FirstOrDefault()
            If from Is Nothing Then Return query
            Dim where = TopLevel(query, WhereWord).FirstOrDefault(Function(m) m.Index > from.Index)
            If where Is Nothing Then Return query
            Dim tail = TopLevel(query, WhereEnd).FirstOrDefault(Function(m) m.Index > where.Index)
            Dim whereEndsAt = If(tail Is Nothing, query.Length, tail.Index)
            Dim fromList = query.Substring(from.Index + from.Length, where.Index - from.Index - from.Length)
            Dim conditions = query.Substring(where.Index + where.Length, whereEndsAt - where.Index - where.Length)
            If TopLevel(fromList, JoinWord).Count > 0 OrElse TopLevel(conditions, OrWord).Count > 0 Then Return query
            Dim items = SplitTopLevel(fromList, Comma).Select(Function(t) t.Trim()).ToList()
            Dim aliases = items.Select(Function(t) TableAlias(t)).ToList()
            Dim ons As New Dictionary(Of String, List(Of String))(StringComparer.OrdinalIgnoreCase)
            Dim rest As New List(Of String)
            For Each condition In Conjuncts(conditions)
                If Not condition.Contains(OuterJoinMark) Then rest.Add(condition.Trim()) : Continue For
                Dim marked = MarkedColumn.Match(condition)
                If Not marked.Success Then Return query
                Dim optionalAlias = marked.Groups(1).Value
                If Not aliases.Contains(optionalAlias, StringComparer.OrdinalIgnoreCase) Then Return query
                If Not ons.ContainsKey(optionalAlias) Then ons(optionalAlias) = New List(Of String)
                ons(optionalAlias).Add(condition.Replace(OuterJoinMark, "").Trim())
            Next
            Dim required = Enumerable.Range(0, items.Count).Where(Function(k) Not ons.ContainsKey(aliases(k))).ToList()
            If required.Count = 0 Then Return query
            Dim joined As New StringBuilder(String.Join(" CROSS JOIN ", required.Select(Function(k) items(k))))
            Dim done As New HashSet(Of String)(required.Select(Function(k) aliases(k)), StringComparer.OrdinalIgnoreCase)
            Dim pending = Enumerable.Range(0, items.Count).Where(Function(k) ons.ContainsKey(aliases(k))).ToList()
            While pending.Count > 0
                ' a table whose conditions name only tables already joined goes first
                Dim ready = pending.Where(Function(p) ons(aliases(p)).All(Function(c) Qualifier.Matches(c).Cast(Of Match)().
                    All(Function(q) done.Contains(q.Groups(1).Value) OrElse String.Equals(q.Groups(1).Value, aliases(p), StringComparison.OrdinalIgnoreCase) OrElse
                        Not aliases.Contains(q.Groups(1).Value, StringComparer.OrdinalIgnoreCase))))
                Dim k = If(ready.Any(), ready.First(), pending(0))
                joined.Append(" LEFT JOIN ").Append(items(k)).Append(" ON ").Append(String.Join(" AND ", ons(aliases(k))))
                done.Add(aliases(k))
                pending.Remove(k)
            End While
            Return query.Substring(0, from.Index + from.Length) & " " & joined.ToString() & " " & where.Value & " " &
                If(rest.Count = 0, "1 = 1", String.Join(" AND ", rest)) & " " & query.Substring(whereEndsAt)
        End Function

        ''' <summary>
        ''' A subquery in FROM (or after JOIN) that Oracle takes without a name gets one, as PostgreSQL wants:
        ''' "FROM (SELECT ...) WHERE" becomes "FROM (SELECT ...) subquery1 WHERE".
        ''' </summary>
        Private Function NameSubqueries(code As String) As String
            Dim n As Integer = 0
            Dim m = SubqueryStart.Match(code)
            While m.Success
                Dim open = code.IndexOf("("c, m.Index)
                Dim depth As Integer = 0, j As Integer = open
                Do
                    If code(j) = "("c Then depth += 1
                    If code(j) = ")"c Then depth -= 1
                    j += 1
                Loop While depth > 0 AndAlso j < code.Length
                If depth = 0 AndAlso AfterUnnamed.IsMatch(code.Substring(j)) Then
                    n += 1
                    code = code.Substring(0, j) & " subquery" & n & code.Substring(j)
                End If
                m = SubqueryStart.Match(code, open + 1)
            End While
            Return code
        End Function

        ''' <summary>The name a FROM item is known by: its alias (also one written right after a subquery's parenthesis), else its table name without the owner and link.</summary>
        Private Function TableAlias(item As String) As String
            Dim tokens = item.Split({" "c, ControlChars.Tab, ControlChars.Cr, ControlChars.Lf}, StringSplitOptions.RemoveEmptyEntries)
            If tokens.Length >= 2 Then Return tokens(tokens.Length - 1).Substring(tokens(tokens.Length - 1).LastIndexOf(")"c) + 1)
            Return item.Substring(item.LastIndexOf("."c) + 1).Split("@"c)(0)
        End Function

        ''' <summary>The conditions joined by AND at the top level (the AND of a BETWEEN stays with it).</summary>
        Private Function Conjuncts(conditions As String) As List(Of String)
            Dim parts = SplitTopLevel(conditions, AndWord)
            Dim result As New List(Of String)
            For Each part In parts
                If result.Count > 0 AndAlso TopLevel(result(result.Count - 1), BetweenWord).Count > TopLevel(result(result.Count - 1), AndWord).Count Then
                    result(result.Count - 1) &= " AND " & part
                Else
                    result.Add(part)
                End If
            Next
            Return result
        End Function

        ''' <summary>The matches of pattern outside parentheses.</summary>
        Private Function TopLevel(code As String, pattern As Regex) As List(Of Match)
            Dim depth(code.Length) As Integer
            For i = 0 To code.Length - 1
                depth(i + 1) = depth(i) + If(code(i) = "("c, 1, If(code(i) = ")"c, -1, 0))
            Next
            Return pattern.Matches(code).Cast(Of Match)().Where(Function(m) depth(m.Index) = 0).ToList()
        End Function

        Private Function SplitTopLevel(code As String, separator As Regex) As List(Of String)
            Dim parts As New List(Of String)
            Dim start As Integer = 0
            For Each m In TopLevel(code, separator)
                parts.Add(code.Substring(start, m.Index - start))
                start = m.Index + m.Length
            Next
            parts.Add(code.Substring(start))
            Return parts
        End Function

        ''' <summary>Replaces string literals, quoted names (one in capitals in small letters) and comments by numbered marks.</summary>
        Private Function Mask(sql As String, literals As List(Of String)) As String
            Dim sb As New StringBuilder()
            Dim i As Integer = 0
            While i < sql.Length
                Dim c = sql(i)
                Dim endAt As Integer = -1
                If c = "'"c OrElse c = """"c Then
                    endAt = i + 1
                    While endAt < sql.Length
                        If sql(endAt) = c Then
                            If endAt + 1 < sql.Length AndAlso sql(endAt + 1) = c Then
                                endAt += 1
                            Else
                                Exit While
                            End If
                        End If
                        endAt += 1
                    End While
                ElseIf c = "-"c AndAlso i + 1 < sql.Length AndAlso sql(i + 1) = "-"c Then
                    endAt = sql.IndexOf(ControlChars.Lf, i)
                    If endAt < 0 Then endAt = sql.Length - 1 Else endAt -= 1
                ElseIf c = "/"c AndAlso i + 1 < sql.Length AndAlso sql(i + 1) = "*"c Then
                    endAt = sql.IndexOf("*/", i + 2, StringComparison.Ordinal)
                    endAt = If(endAt < 0, sql.Length - 1, endAt + 1)
                End If
                If endAt < 0 Then
                    sb.Append(c)
                    i += 1
                Else
                    endAt = Math.Min(endAt, sql.Length - 1)
                    sb.Append(ChrW(1)).Append(literals.Count).Append(ChrW(2))
                    Dim text = sql.Substring(i, endAt - i + 1)
                    ' A quoted name in capitals is to Oracle the unquoted name, which it folds to capitals and PostgreSQL to small letters.
                    If c = """"c AndAlso text = text.ToUpperInvariant() Then text = text.ToLowerInvariant()
                    literals.Add(text)
                    i = endAt + 1
                End If
            End While
            Return sb.ToString()
        End Function
    End Module
End Namespace
