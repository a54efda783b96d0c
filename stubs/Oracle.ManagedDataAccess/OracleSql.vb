' Stand-in for Oracle.ManagedDataAccess over Npgsql: the one place where the Oracle SQL the project
' sends is put into PostgreSQL's form (orafce gives Oracle's functions and DUAL). Only what the
' project's SQL needs: ":name" binds, sequence.NEXTVAL/CURRVAL, SYSDATE, ROWNUM, (+) outer joins, database links
' (table@link names a table of this database) and the names of packaged procedures. String
' literals, quoted names and comments are left as they are.
Imports System.Text
Imports System.Text.RegularExpressions

Namespace Oracle.ManagedDataAccess.Client
    Friend Module OracleSql
        Private ReadOnly Masked As New Regex(ChrW(1) & "(\d+)" & ChrW(2))
        Private ReadOnly Bind As New Regex("(?<![:\w]):([A-Za-z_][\w$#]*|\d+)")
        Private ReadOnly Rewrites As (Pattern As Regex, Replacement As String)() = {
            (New Regex("\b([A-Za-z_][\w$#]*(?:\.[A-Za-z_][\w$#]*)?)\.NEXTVAL\b", RegexOptions.IgnoreCase), "nextval('$1')"),
            (New Regex("\b([A-Za-z_][\w$#]*(?:\.[A-Za-z_][\w$#]*)?)\.CURRVAL\b", RegexOptions.IgnoreCase), "currval('$1')"),
            (New Regex("(?<![\w.])SYSDATE\b(?!\s*\()", RegexOptions.IgnoreCase), "oracle.sysdate()"),
            (New Regex("(?<![\w.])ROWNUM\s*>\s*0\b", RegexOptions.IgnoreCase), "1 = 1"),
            (New Regex("(?<=[\w$#""])@[A-Za-z_][\w$#]*"), "")}
        Private ReadOnly RownumLimit As New Regex("(?<![\w.])ROWNUM\s*(<=|<|=)\s*(\d+)", RegexOptions.IgnoreCase)
        Private ReadOnly Rownum As New Regex("(?<![\w.])ROWNUM\b", RegexOptions.IgnoreCase)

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
            code = OuterJoins(code)
            For Each rw In Rewrites
                code = rw.Pattern.Replace(code, rw.Replacement)
            Next
            code = RownumToLimit(code)
            Dim position As Integer = 0
            code = Bind.Replace(code, Function(m)
                                          position += 1
                                          Return bindTo(m.Groups(1).Value, position - 1)
                                      End Function)
            Return Masked.Replace(code, Function(m) literals(CInt(m.Groups(1).Value)))
        End Function

        Private ReadOnly Keyword As New Regex("\b(SELECT|FROM|WHERE|GROUP\s+BY|ORDER\s+BY|HAVING|UNION|MINUS|INTERSECT|CONNECT\s+BY)\b", RegexOptions.IgnoreCase)
        Private ReadOnly OuterColumn As New Regex("([A-Za-z_][\w$#]*)\s*\.\s*[A-Za-z_][\w$#]*\s*\(\+\)")
        Private ReadOnly OuterMark As New Regex("\s*\(\+\)")
        Private ReadOnly AndWord As New Regex("\bAND\b", RegexOptions.IgnoreCase)

        ''' <summary>
        ''' Oracle's outer joins: in a query whose WHERE marks a table's columns with "(+)", that table leaves the
        ''' FROM list and joins the others as "LEFT JOIN table ON" the conditions that mark it (the other tables
        ''' of the list join by CROSS JOIN, so the conditions may name any of them); the WHERE keeps the rest.
        ''' </summary>
        Private Function OuterJoins(code As String) As String
            For pass As Integer = 1 To 50
                Dim p = code.IndexOf("(+)", StringComparison.Ordinal)
                If p < 0 Then Exit For
                ' The level of each character (open brackets before it) and the query block of the mark.
                Dim depth(code.Length) As Integer
                For i As Integer = 0 To code.Length - 1
                    depth(i + 1) = depth(i) + If(code(i) = "("c, 1, If(code(i) = ")"c, -1, 0))
                Next
                Dim level = depth(p)
                Dim blockStart = p, blockEnd = p
                While blockStart > 0 AndAlso depth(blockStart - 1) >= level
                    blockStart -= 1
                End While
                While blockEnd < code.Length AndAlso depth(blockEnd + 1) >= level
                    blockEnd += 1
                End While
                ' The block with its deeper parts blanked, so only its own keywords, commas and ANDs are found.
                Dim flat As New StringBuilder(code.Length)
                For i As Integer = 0 To code.Length - 1
                    flat.Append(If(i >= blockStart AndAlso i < blockEnd AndAlso depth(i) = level AndAlso depth(i + 1) = level, code(i), " "c))
                Next
                Dim words = Keyword.Matches(flat.ToString()).Cast(Of Match)().ToList()
                Dim fromWord = words.LastOrDefault(Function(w) w.Index < p AndAlso w.Value.ToUpperInvariant() = "FROM")
                Dim whereWord = words.LastOrDefault(Function(w) w.Index < p AndAlso w.Value.ToUpperInvariant() = "WHERE")
                If fromWord Is Nothing OrElse whereWord Is Nothing OrElse whereWord.Index < fromWord.Index Then Exit For
                Dim afterWhere = words.FirstOrDefault(Function(w) w.Index > p)
                Dim whereEnd = If(afterWhere Is Nothing, blockEnd, afterWhere.Index)
                Dim fromStart = fromWord.Index + fromWord.Length
                ' The FROM items and the WHERE conditions, split where the block's own commas and ANDs stand.
                Dim items = SplitAt(code, flat.ToString(), fromStart, whereWord.Index, Function(s) New Regex(",").Matches(s))
                Dim conds = SplitAt(code, flat.ToString(), whereWord.Index + whereWord.Length, whereEnd, Function(s) AndWord.Matches(s))
                Dim joined As New List(Of String), onConds As New Dictionary(Of String, List(Of String))(StringComparer.OrdinalIgnoreCase), rest As New List(Of String)
                For Each c In conds
                    Dim m = OuterColumn.Match(c)
                    If m.Success Then
                        If Not onConds.ContainsKey(m.Groups(1).Value) Then onConds(m.Groups(1).Value) = New List(Of String)
                        onConds(m.Groups(1).Value).Add(OuterMark.Replace(c, ""))
                    Else
                        rest.Add(c)
                    End If
                Next
                Dim base As New List(Of String)
                For Each it In items
                    Dim name = ItemName(it)
                    If onConds.ContainsKey(name) Then
                        joined.Add(" LEFT JOIN " & it & " ON " & String.Join(" AND ", onConds(name)))
                        onConds.Remove(name)
                    Else
                        base.Add(it)
                    End If
                Next
                If onConds.Count > 0 Then Exit For
                Dim newFrom = " " & String.Join(" CROSS JOIN ", base) & String.Join("", joined) & " WHERE " & If(rest.Count = 0, "1 = 1", String.Join(" AND ", rest)) & " "
                code = code.Substring(0, fromStart) & newFrom & code.Substring(whereEnd)
            Next
            Return code
        End Function

        ''' <summary>The parts of code between start and finish, cut where the separators found in flat stand.</summary>
        Private Function SplitAt(code As String, flat As String, start As Integer, finish As Integer, separators As Func(Of String, MatchCollection)) As List(Of String)
            Dim parts As New List(Of String)
            Dim last = start
            For Each m As Match In separators(flat.Substring(start, finish - start))
                parts.Add(code.Substring(last, start + m.Index - last).Trim())
                last = start + m.Index + m.Length
            Next
            parts.Add(code.Substring(last, finish - last).Trim())
            Return parts
        End Function

        ''' <summary>The name a FROM item goes by: its alias, else its table without schema and link.</summary>
        Private Function ItemName(item As String) As String
            Dim words = item.Trim().Split({" "c, ControlChars.Tab, ControlChars.Cr, ControlChars.Lf}, StringSplitOptions.RemoveEmptyEntries)
            Dim name = words(words.Length - 1)
            If name.Contains("@") Then name = name.Substring(0, name.IndexOf("@"c))
            If name.Contains(".") Then name = name.Substring(name.LastIndexOf("."c) + 1)
            Return name
        End Function

        ''' <summary>Replaces string literals, quoted names and comments by numbered marks.</summary>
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
                    literals.Add(sql.Substring(i, endAt - i + 1))
                    i = endAt + 1
                End If
            End While
            Return sb.ToString()
        End Function
    End Module
End Namespace
