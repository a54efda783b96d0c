' Loads the security configuration for the login form from the database and copies it into shared
' global state. Two query texts are taken from the string table. When the SQL encryption setting
' matches, each query gets a fresh random token appended and is encrypted. Both queries then run
' as one batch. The first row of one named result table fills Globals.SecurityItems, and the first
' row of another fills SecurityOption01 through SecurityOption36 and the disclaimer shown in
' richeditSecurity. The function returns True whenever a DataSet comes back, and False on a
' Nothing result or any exception.
Option Compare Text

Imports CCMService.Common

Partial Public Class frmLogin2
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Working buffer for the query text being built; it is reused for both queries, so each query
    ''' must be added to the list before the buffer is reassigned.
    ''' </summary>
    Private secbody As String

    ''' <summary>
    ''' True means the batch returned a DataSet, even if either expected table is missing or empty;
    ''' False means no DataSet or an exception, in which case any globals assigned before the
    ''' failure keep their new values.
    ''' </summary>
    Private Function LoadSecuritySettings() As Boolean
        Dim list As New ArrayList
        Dim errMsg As String = String.Empty

        Try

            ' First batch statement; when encryption is off, this plain text is sent as is.
            secbody = StringTable.GetText(4671743)

            ' Option Compare Text makes this string comparison case-insensitive, so the setting
            ' matches regardless of letter case.
            If Globals.SqlEncryption = StringTable.GetText(38015) Then
                ' Rnd returns a Single in the range 0 to 1, and it is concatenated into the query
                ' text as a string; the second query overwrites this value, so after the call
                ' Globals.RandomToken holds the second query's token.
                Globals.RandomToken = Rnd()
                secbody += StringTable.GetText(38018) & Globals.RandomToken

                Logger.WriteLog(LogCategory.Default, StringTable.GetText(38023) & secbody)

                ' Encryption happens after the token is appended, so the token is part of the
                ' encrypted text; both queries use the same string-table key argument.
                secbody = CommonCryptoEngine.EncryptSql(secbody, StringTable.GetText(38056))
                Logger.WriteLog(LogCategory.Default, StringTable.GetText(38089) & secbody)

            End If

            ' List order is the batch execution order, but results are later looked up by table
            ' name, not by position.
            list.Add(secbody)

            ' Same steps as the first query; the second query gets its own new token because Rnd
            ' is called again.
            secbody = StringTable.GetText(4672899)
            If Globals.SqlEncryption = StringTable.GetText(38015) Then


                Globals.RandomToken = Rnd()
                secbody += StringTable.GetText(38018) & Globals.RandomToken
                Logger.WriteLog(LogCategory.Default, StringTable.GetText(38023) & secbody)

                secbody = CommonCryptoEngine.EncryptSql(secbody, StringTable.GetText(38056))
                Logger.WriteLog(LogCategory.Default, StringTable.GetText(38089) & secbody)
            End If

            list.Add(secbody)

            ' Both statements go to the database in a single call, and the resulting tables are
            ' read below by name.
            Dim ds As DataSet = DataAccess.ExecuteBatch(list, errMsg)




            ' A Nothing DataSet is the only non-exception path that returns False.
            If Not ds Is Nothing Then
                ' If the table is absent, or present with no rows, SecurityItems gets nothing
                ' added and processing continues with the options table.
                If Not (ds.Tables(StringTable.GetText(1972927))) Is Nothing Then
                    If ds.Tables(StringTable.GetText(1972927)).Rows.Count > 0 Then
                        ' Sixteen entries are added in a fixed order from the first row only, each
                        ' with the column value as text and the other three arguments Nothing;
                        ' later rows are ignored.
                        Globals.SecurityItems.Add(ds.Tables(StringTable.GetText(1972927)).Rows(0)(StringTable.GetText(1972948)).ToString, Nothing, Nothing, Nothing)
                        Globals.SecurityItems.Add(ds.Tables(StringTable.GetText(1972927)).Rows(0)(StringTable.GetText(1444858)).ToString, Nothing, Nothing, Nothing)
                        Globals.SecurityItems.Add(ds.Tables(StringTable.GetText(1972927)).Rows(0)(StringTable.GetText(1444921)).ToString, Nothing, Nothing, Nothing)
                        Globals.SecurityItems.Add(ds.Tables(StringTable.GetText(1972927)).Rows(0)(StringTable.GetText(1444984)).ToString, Nothing, Nothing, Nothing)
                        Globals.SecurityItems.Add(ds.Tables(StringTable.GetText(1972927)).Rows(0)(StringTable.GetText(1445119)).ToString, Nothing, Nothing, Nothing)
                        Globals.SecurityItems.Add(ds.Tables(StringTable.GetText(1972927)).Rows(0)(StringTable.GetText(1445030)).ToString, Nothing, Nothing, Nothing)
                        Globals.SecurityItems.Add(ds.Tables(StringTable.GetText(1972927)).Rows(0)(StringTable.GetText(1445083)).ToString, Nothing, Nothing, Nothing)
                        Globals.SecurityItems.Add(ds.Tables(StringTable.GetText(1972927)).Rows(0)(StringTable.GetText(1972973)).ToString, Nothing, Nothing, Nothing)
                        Globals.SecurityItems.Add(ds.Tables(StringTable.GetText(1972927)).Rows(0)(StringTable.GetText(1972994)).ToString, Nothing, Nothing, Nothing)
                        Globals.SecurityItems.Add(ds.Tables(StringTable.GetText(1972927)).Rows(0)(StringTable.GetText(1973003)).ToString, Nothing, Nothing, Nothing)
                        Globals.SecurityItems.Add(ds.Tables(StringTable.GetText(1972927)).Rows(0)(StringTable.GetText(1973016)).ToString, Nothing, Nothing, Nothing)
                        Globals.SecurityItems.Add(ds.Tables(StringTable.GetText(1972927)).Rows(0)(StringTable.GetText(1973039)).ToString, Nothing, Nothing, Nothing)
                        Globals.SecurityItems.Add(ds.Tables(StringTable.GetText(1972927)).Rows(0)(StringTable.GetText(1973064)).ToString, Nothing, Nothing, Nothing)
                        Globals.SecurityItems.Add(ds.Tables(StringTable.GetText(1972927)).Rows(0)(StringTable.GetText(1973089)).ToString, Nothing, Nothing, Nothing)
                        Globals.SecurityItems.Add(ds.Tables(StringTable.GetText(1972927)).Rows(0)(StringTable.GetText(1973112)).ToString, Nothing, Nothing, Nothing)
                        Globals.SecurityItems.Add(ds.Tables(StringTable.GetText(1972927)).Rows(0)(StringTable.GetText(1973129)).ToString, Nothing, Nothing, Nothing)
                    End If
                End If

                ' The options are likewise read only from the first row of this table.
                If Not (ds.Tables(StringTable.GetText(1973214))) Is Nothing Then
                    If ds.Tables(StringTable.GetText(1973214)).Rows.Count > 0 Then

                        Globals.SecurityOption01 = ds.Tables(StringTable.GetText(1973214)).Rows(0)(StringTable.GetText(1973245)).ToString
                        Globals.SecurityOption02 = ds.Tables(StringTable.GetText(1973214)).Rows(0)(StringTable.GetText(1973278)).ToString
                        Globals.SecurityOption03 = ds.Tables(StringTable.GetText(1973214)).Rows(0)(StringTable.GetText(1973321)).ToString
                        Globals.SecurityOption04 = ds.Tables(StringTable.GetText(1973214)).Rows(0)(StringTable.GetText(1973364)).ToString
                        Globals.SecurityOption05 = ds.Tables(StringTable.GetText(1973214)).Rows(0)(StringTable.GetText(1973415)).ToString
                        Globals.SecurityOption06 = ds.Tables(StringTable.GetText(1973214)).Rows(0)(StringTable.GetText(1973466)).ToString
                        Globals.SecurityOption07 = ds.Tables(StringTable.GetText(1973214)).Rows(0)(StringTable.GetText(1973499)).ToString
                        Globals.SecurityOption08 = ds.Tables(StringTable.GetText(1973214)).Rows(0)(StringTable.GetText(1973522)).ToString
                        Globals.SecurityOption09 = ds.Tables(StringTable.GetText(1973214)).Rows(0)(StringTable.GetText(1973553)).ToString
                        Globals.SecurityOption10 = ds.Tables(StringTable.GetText(1973214)).Rows(0)(StringTable.GetText(1973553)).ToString
                        Globals.SecurityOption11 = ds.Tables(StringTable.GetText(1973214)).Rows(0)(StringTable.GetText(1973576)).ToString
                        Globals.SecurityOption12 = ds.Tables(StringTable.GetText(1973214)).Rows(0)(StringTable.GetText(1973615)).ToString
                        Globals.SecurityOption13 = ds.Tables(StringTable.GetText(1973214)).Rows(0)(StringTable.GetText(1765584)).ToString
                        Globals.SecurityOption14 = ds.Tables(StringTable.GetText(1973214)).Rows(0)(StringTable.GetText(1973634)).ToString
                        Globals.SecurityOption15 = ds.Tables(StringTable.GetText(1973214)).Rows(0)(StringTable.GetText(1973683)).ToString
                        Globals.SecurityOption16 = ds.Tables(StringTable.GetText(1973214)).Rows(0)(StringTable.GetText(1973704)).ToString
                        ' CInt on the text throws if the column is empty or not numeric; the Catch
                        ' then returns False, and the options assigned above it stay set.
                        Globals.SecurityOption17 = CInt(ds.Tables(StringTable.GetText(1973214)).Rows(0)(StringTable.GetText(1973751)).ToString)
                        Globals.SecurityOption18 = ds.Tables(StringTable.GetText(1973214)).Rows(0)(StringTable.GetText(1973794)).ToString
                        Globals.SecurityOption19 = ds.Tables(StringTable.GetText(1973214)).Rows(0)(StringTable.GetText(1973839)).ToString.Trim
                        Globals.SecurityOption20 = ds.Tables(StringTable.GetText(1973214)).Rows(0)(StringTable.GetText(1973870)).ToString
                        Globals.SecurityOption21 = ds.Tables(StringTable.GetText(1973214)).Rows(0)(StringTable.GetText(1944282)).ToString.Trim
                        Globals.SecurityOption22 = ds.Tables(StringTable.GetText(1973214)).Rows(0)(StringTable.GetText(1944301)).ToString.Trim
                        Globals.SecurityOption23 = ds.Tables(StringTable.GetText(1973214)).Rows(0)(StringTable.GetText(1944322)).ToString.Trim
                        Globals.SecurityOption24 = ds.Tables(StringTable.GetText(1973214)).Rows(0)(StringTable.GetText(1944351)).ToString
                        Globals.SecurityOption25 = ds.Tables(StringTable.GetText(1973214)).Rows(0)(StringTable.GetText(1973915)).ToString
                        Globals.SecurityOption26 = ds.Tables(StringTable.GetText(1973214)).Rows(0)(StringTable.GetText(1973938)).ToString
                        ' Val parses the leading numeric part and yields 0 for text with none, so
                        ' "12abc" gives 12 and an empty value gives 0; CInt then rounds, so "2.5"
                        ' becomes 2.
                        Globals.SecurityOption27 = CInt(Val(ds.Tables(StringTable.GetText(1973214)).Rows(0)(StringTable.GetText(1973963)).ToString))
                        ' The trimmed text is compared numerically with 1: " 1 " gives 1, and "0"
                        ' or "2" gives 0. Text that cannot convert to a number throws and ends in
                        ' the Catch.
                        Globals.SecurityOption28 = IIf(Trim(ds.Tables(StringTable.GetText(1973214)).Rows(0)(StringTable.GetText(1973986))) = 1, 1, 0)
                        ' SecurityOption29 through 36 are trimmed with the VB Trim function rather
                        ' than .ToString.Trim.
                        Globals.SecurityOption29 = Trim(ds.Tables(StringTable.GetText(1973214)).Rows(0)(StringTable.GetText(1974017)))
                        Globals.SecurityOption30 = Trim(ds.Tables(StringTable.GetText(1973214)).Rows(0)(StringTable.GetText(1974038)))
                        Globals.SecurityOption31 = Trim(ds.Tables(StringTable.GetText(1973214)).Rows(0)(StringTable.GetText(1974067)))
                        Globals.SecurityOption32 = Trim(ds.Tables(StringTable.GetText(1973214)).Rows(0)(StringTable.GetText(1974100)))
                        Globals.SecurityOption33 = Trim(ds.Tables(StringTable.GetText(1973214)).Rows(0)(StringTable.GetText(1974131)))
                        Globals.SecurityOption34 = Trim(ds.Tables(StringTable.GetText(1973214)).Rows(0)(StringTable.GetText(1974174)))
                        Globals.SecurityOption35 = Trim(ds.Tables(StringTable.GetText(1973214)).Rows(0)(StringTable.GetText(1974215)))
                        Globals.SecurityOption36 = Trim(ds.Tables(StringTable.GetText(1973214)).Rows(0)(StringTable.GetText(1974264)))
                        ' If the column, after NullToValue and trimming, is empty, the
                        ' SecurityDisclaimer1 resource is shown. Otherwise the raw column value is
                        ' used as the HTML. IIf evaluates both branches before choosing.
                        richeditSecurity.HtmlText = IIf(Globals.NullToValue(Of String)(ds.Tables(StringTable.GetText(1973214)).Rows(0)(StringTable.GetText(4676641))).ToString.Trim.Equals(String.Empty), My.Resources.SecurityDisclaimer1, ds.Tables(StringTable.GetText(1973214)).Rows(0)(StringTable.GetText(4676641)))

                    Else
                        ' When the options table exists but has no rows, only options 03, 04 and
                        ' 05 get a fixed value, and all other options keep their earlier values.
                        ' When the table is missing entirely, none are touched.
                        Globals.SecurityOption03 = StringTable.GetText(2134)
                        Globals.SecurityOption04 = StringTable.GetText(2134)
                        Globals.SecurityOption05 = StringTable.GetText(2134)
                    End If
                End If

                ds = Nothing
                ' Reached whether or not either table had data.
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            ' The form is passed as context for error handling, and the method still returns False
            ' afterwards.
            Globals.HandleError(ex, Me)
            Return False
        Finally
            ' The Finally block runs on every return path, including the early Return statements
            ' inside the Try.
            list = Nothing
        End Try
    End Function
End Class
