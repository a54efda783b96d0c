' Stand-in for Oracle.ManagedDataAccess over Npgsql: the one place where the Oracle SQL the project
' sends is put into PostgreSQL's form (orafce gives Oracle's functions and DUAL). Only what the
' project's SQL needs: ":name" binds, sequence.NEXTVAL/CURRVAL (also over a link), SYSDATE, ROWNUM, database links
' (table@link names a table of this database) and the names of packaged procedures. String
' literals, quoted names and comments are left as they are.
Imports System.Text
Imports System.Text.RegularExpressions

Namespace Oracle.ManagedDataAccess.Client
    Friend Module OracleSql
        Private ReadOnly Masked As New Regex(ChrW(1) & "(\d+)" & ChrW(2))
        Private ReadOnly Bind As New Regex("(?<![:\w]):([A-Za-z_][\w$#]*|\d+)")
        Private ReadOnly Rewrites As (Pattern As Regex, Replacement As String)() = {
            (New Regex("\b([A-Za-z_][\w$#]*(?:\.[A-Za-z_][\w$#]*)?)\.NEXTVAL\b(?:@[A-Za-z_][\w$#]*)?", RegexOptions.IgnoreCase), "nextval('$1')"),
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
