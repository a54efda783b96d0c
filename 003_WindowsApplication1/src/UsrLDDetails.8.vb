' Fills seven DevExpress lookup editors with choice lists read from the s_dunsty table. Each list
' joins two coddom domains and shows each row as "CODE-DESXXX" text. Each editor loads its list in
' its own HandleCreated handler, and only while it has no data source yet. Every handler follows
' the same steps: build the query, and when SessionInfomation.ActiveDBClient is 1, tag it with a
' random trailing comment, log it and encrypt it, then pass it to ADO.AdoProvider.rawsql. The
' random tag is written to the shared SessionInfomation.sqldate, so each handler overwrites the
' value left by the one before, and any error goes to errormessage.
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports CCMService.Common
Imports DevExpress.XtraGrid.Views.Base
Imports System.Configuration.ConfigurationSettings
Imports System.Security.Cryptography

Partial Public Class UsrLDDetails
    Inherits DevExpress.XtraEditors.XtraUserControl

    ''' <summary>
    ''' Runs when the window handle of lejobbing2per is created, which happens before the editor is
    ''' first shown; it offers the union of the ZZTYPESERV and ZZTYPEDELAPP domains.
    ''' </summary>
    Private Sub lejobbing2per_HandleCreated(ByVal sender As Object, ByVal e As EventArgs) Handles lejobbing2per.HandleCreated
        ' okk is passed to rawsql along with the connection details; nothing in this handler reads
        ' it afterwards.
        Dim Sql As String = String.Empty, okk As String = String.Empty
        Try

            With lejobbing2per
                ' A handle can be created more than once, and without this guard a second run
                ' would query again and add a second DESXXX column to the popup.
                If .Properties.DataSource Is Nothing Then

                    ' The || operator concatenates, so a row with CODE A1 and DESXXX Hotel becomes
                    ' "A1-Hotel"; UNION also drops rows that appear in both domains with the same
                    ' text.
                    Sql &= " select (CODE || '-' || DESXXX) DESXXX from s_dunsty where coddom='ZZTYPESERV' " &
                           " union " &
                           " select (CODE || '-' || DESXXX) DESXXX from s_dunsty where coddom='ZZTYPEDELAPP' "
                    If SessionInfomation.ActiveDBClient = 1 Then
                        ' A random number is stored in the shared SessionInfomation.sqldate and
                        ' appended as an SQL comment, so the query text differs on each call while
                        ' its result stays the same, for example "... -- 0.7055475".
                        SessionInfomation.sqldate = CStr(Rnd())
                        Sql &= " -- " & SessionInfomation.sqldate
                        ' The log entry holds the readable query, written before encryption
                        ' replaces it.
                        Logger.WriteLog(LogCategory.SQL, "deobfuscate sql : " & Sql)
                        ' Encryption happens only on this branch; for any other ActiveDBClient
                        ' value the plain query text goes to rawsql.
                        Sql = CommonCryptoEngine.EncryptSql(Sql, "SQL_KEY_PLACEHOLDER")
                    End If
                    ' The DefaultView of the query result becomes the list source; the credentials
                    ' and the first entry of ApplicationDatasource come from the session.
                    .Properties.DataSource = ADO.AdoProvider.rawsql(Sql, SessionInfomation.ApplicationUser, SessionInfomation.ApplicationPassword, SessionInfomation.ApplicationDatasource(0), okk, SessionInfomation.ActiveDBClient).DefaultView
                    .Properties.Columns.Add(New LookUpColumnInfo("DESXXX", 10, "DESXXX"))
                    .Properties.DisplayMember = "DESXXX"
                    ' Value and display use the same column, so the editor's value is the whole
                    ' "CODE-DESXXX" string, not the bare code.
                    .Properties.ValueMember = "DESXXX"
                    CType(.Properties, RepositoryItemPopupBase).ShowPopupShadow = False
                    .Properties.SearchMode = 1
                End If
            End With
        Catch ex As Exception
            ' If the query fails, DataSource stays Nothing, so a later handle creation tries the
            ' load again; a failure after the assignment leaves the list loaded but its setup
            ' unfinished, and the guard then blocks any retry.
            errormessage(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' lejobbing4per combines ZZTYPEUPPER and ZZTYPELOWER, the same pair that ledelivery4per loads.
    ''' </summary>
    Private Sub lejobbing4per_HandleCreated(ByVal sender As Object, ByVal e As EventArgs) Handles lejobbing4per.HandleCreated
        Dim Sql As String = String.Empty, okk As String = String.Empty
        Try

            With lejobbing4per
                If .Properties.DataSource Is Nothing Then

                    Sql &= " select (CODE || '-' || DESXXX) DESXXX from s_dunsty where coddom='ZZTYPEUPPER' " &
                           " union " &
                           " select (CODE || '-' || DESXXX) DESXXX  from s_dunsty where coddom='ZZTYPELOWER' "

                    If SessionInfomation.ActiveDBClient = 1 Then
                        SessionInfomation.sqldate = CStr(Rnd())
                        ' The leading -- makes the random tag an SQL comment, so it has to stay
                        ' last; any clause appended after it would be commented out.
                        Sql &= " -- " & SessionInfomation.sqldate
                        Logger.WriteLog(LogCategory.SQL, "deobfuscate sql : " & Sql)
                        ' EncryptSql receives the finished text, random tag included.
                        Sql = CommonCryptoEngine.EncryptSql(Sql, "SQL_KEY_PLACEHOLDER")
                    End If
                    ' The provider receives the same ActiveDBClient value that decided above
                    ' whether the text was encrypted.
                    .Properties.DataSource = ADO.AdoProvider.rawsql(Sql, SessionInfomation.ApplicationUser, SessionInfomation.ApplicationPassword, SessionInfomation.ApplicationDatasource(0), okk, SessionInfomation.ActiveDBClient).DefaultView
                    .Properties.Columns.Add(New LookUpColumnInfo("DESXXX", 10, "DESXXX"))
                    .Properties.DisplayMember = "DESXXX"
                    .Properties.ValueMember = "DESXXX"
                    ' ShowPopupShadow is declared on RepositoryItemPopupBase, so Properties is
                    ' cast to that base type to set it.
                    CType(.Properties, RepositoryItemPopupBase).ShowPopupShadow = False
                    .Properties.SearchMode = 1
                End If
            End With
        Catch ex As Exception
            errormessage(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' ledelivery1per unites ZZTYPEPROVSER and ZZTYPEEXCLUDSER.
    ''' </summary>
    Private Sub ledelivery1per_HandleCreated(ByVal sender As Object, ByVal e As EventArgs) Handles ledelivery1per.HandleCreated
        Dim Sql As String = String.Empty, okk As String = String.Empty
        Try

            With ledelivery1per
                If .Properties.DataSource Is Nothing Then
                    ' Both SELECTs name their result DESXXX, the field that the LookUpColumnInfo,
                    ' DisplayMember and ValueMember below refer to; renaming the alias means
                    ' changing all three.
                    Sql &= " select (CODE || '-' || DESXXX) DESXXX from s_dunsty where coddom='ZZTYPEPROVSER' " &
                           " union " &
                           " select (CODE || '-' || DESXXX) DESXXX from s_dunsty where coddom='ZZTYPEEXCLUDSER' "
                    If SessionInfomation.ActiveDBClient = 1 Then
                        SessionInfomation.sqldate = CStr(Rnd())
                        Sql &= " -- " & SessionInfomation.sqldate
                        Logger.WriteLog(LogCategory.SQL, "deobfuscate sql : " & Sql)
                        Sql = CommonCryptoEngine.EncryptSql(Sql, "SQL_KEY_PLACEHOLDER")
                    End If
                    .Properties.DataSource = ADO.AdoProvider.rawsql(Sql, SessionInfomation.ApplicationUser, SessionInfomation.ApplicationPassword, SessionInfomation.ApplicationDatasource(0), okk, SessionInfomation.ActiveDBClient).DefaultView
                    ' LookUpColumnInfo takes the field name, a width of 10 and the caption, which
                    ' here is the same DESXXX.
                    .Properties.Columns.Add(New LookUpColumnInfo("DESXXX", 10, "DESXXX"))
                    .Properties.DisplayMember = "DESXXX"
                    .Properties.ValueMember = "DESXXX"
                    CType(.Properties, RepositoryItemPopupBase).ShowPopupShadow = False
                    .Properties.SearchMode = 1
                End If
            End With
        Catch ex As Exception
            errormessage(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' ledelivery2per pairs ZZTYPEDELAPP with ZZTYPELOWER; ZZTYPELOWER also feeds three other
    ''' lookups in this class.
    ''' </summary>
    Private Sub ledelivery2per_HandleCreated(ByVal sender As Object, ByVal e As EventArgs) Handles ledelivery2per.HandleCreated
        Dim Sql As String = String.Empty, okk As String = String.Empty
        Try

            With ledelivery2per
                If .Properties.DataSource Is Nothing Then
                    Sql &= " select (CODE || '-' || DESXXX) DESXXX from s_dunsty where coddom='ZZTYPEDELAPP' " & _
                           " union " & _
                           " select (CODE || '-' || DESXXX) DESXXX  from s_dunsty where coddom='ZZTYPELOWER' "
                    If SessionInfomation.ActiveDBClient = 1 Then
                        SessionInfomation.sqldate = CStr(Rnd())
                        Sql &= " -- " & SessionInfomation.sqldate
                        Logger.WriteLog(LogCategory.SQL, "deobfuscate sql : " & Sql)
                        Sql = CommonCryptoEngine.EncryptSql(Sql, "SQL_KEY_PLACEHOLDER")
                    End If
                    ' DefaultView is read directly from the rawsql result, so if that result is
                    ' Nothing the member access throws and the catch below reports it.
                    .Properties.DataSource = ADO.AdoProvider.rawsql(Sql, SessionInfomation.ApplicationUser, SessionInfomation.ApplicationPassword, SessionInfomation.ApplicationDatasource(0), okk, SessionInfomation.ActiveDBClient).DefaultView

                    .Properties.Columns.Add(New LookUpColumnInfo("DESXXX", 10, "DESXXX"))
                    .Properties.DisplayMember = "DESXXX"
                    .Properties.ValueMember = "DESXXX"
                    CType(.Properties, RepositoryItemPopupBase).ShowPopupShadow = False
                    .Properties.SearchMode = 1
                End If
            End With
        Catch ex As Exception
            ' The exception is consumed here, so the control still appears, only with an empty
            ' list.
            errormessage(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' ledelivery3per offers ZZTYPERECAPP together with ZZTYPELOWER.
    ''' </summary>
    Private Sub ledelivery3per_HandleCreated(ByVal sender As Object, ByVal e As EventArgs) Handles ledelivery3per.HandleCreated
        Dim Sql As String = String.Empty, okk As String = String.Empty
        Try

            With ledelivery3per
                If .Properties.DataSource Is Nothing Then
                    Sql &= " select (CODE || '-' || DESXXX) DESXXX from s_dunsty where coddom='ZZTYPERECAPP' " &
                           " union " &
                           " select (CODE || '-' || DESXXX) DESXXX  from s_dunsty where coddom='ZZTYPELOWER' "
                    If SessionInfomation.ActiveDBClient = 1 Then
                        SessionInfomation.sqldate = CStr(Rnd())
                        Sql &= " -- " & SessionInfomation.sqldate
                        Logger.WriteLog(LogCategory.SQL, "deobfuscate sql : " & Sql)
                        Sql = CommonCryptoEngine.EncryptSql(Sql, "SQL_KEY_PLACEHOLDER")
                    End If
                    .Properties.DataSource = ADO.AdoProvider.rawsql(Sql, SessionInfomation.ApplicationUser, SessionInfomation.ApplicationPassword, SessionInfomation.ApplicationDatasource(0), okk, SessionInfomation.ActiveDBClient).DefaultView
                    .Properties.Columns.Add(New LookUpColumnInfo("DESXXX", 10, "DESXXX"))
                    ' ValueMember is set before DisplayMember here, the reverse of the earlier
                    ' handlers; because both name the same field, the order makes no difference.
                    .Properties.ValueMember = "DESXXX"
                    .Properties.DisplayMember = "DESXXX"
                    CType(.Properties, RepositoryItemPopupBase).ShowPopupShadow = False
                    .Properties.SearchMode = 1
                End If
            End With
        Catch ex As Exception
            errormessage(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' ledelivery4per loads the same ZZTYPEUPPER and ZZTYPELOWER list as lejobbing4per, but runs
    ''' its own query instead of sharing that data source.
    ''' </summary>
    Private Sub ledelivery4per_HandleCreated(ByVal sender As Object, ByVal e As EventArgs) Handles ledelivery4per.HandleCreated
        Dim Sql As String = String.Empty, okk As String = String.Empty
        Try

            With ledelivery4per
                If .Properties.DataSource Is Nothing Then
                    Sql &= " select (CODE || '-' || DESXXX) DESXXX from s_dunsty where coddom='ZZTYPEUPPER' " &
                           " union " &
                           " select (CODE || '-' || DESXXX) DESXXX  from s_dunsty where coddom='ZZTYPELOWER' "
                    If SessionInfomation.ActiveDBClient = 1 Then
                        SessionInfomation.sqldate = CStr(Rnd())
                        Sql &= " -- " & SessionInfomation.sqldate
                        Logger.WriteLog(LogCategory.SQL, "deobfuscate sql : " & Sql)
                        ' The encrypted string replaces Sql, so from here on the variable no
                        ' longer holds readable SQL.
                        Sql = CommonCryptoEngine.EncryptSql(Sql, "SQL_KEY_PLACEHOLDER")
                    End If
                    .Properties.DataSource = ADO.AdoProvider.rawsql(Sql, SessionInfomation.ApplicationUser, SessionInfomation.ApplicationPassword, SessionInfomation.ApplicationDatasource(0), okk, SessionInfomation.ActiveDBClient).DefaultView
                    .Properties.Columns.Add(New LookUpColumnInfo("DESXXX", 10, "DESXXX"))
                    .Properties.ValueMember = "DESXXX"
                    .Properties.DisplayMember = "DESXXX"
                    CType(.Properties, RepositoryItemPopupBase).ShowPopupShadow = False
                    .Properties.SearchMode = 1
                End If
            End With
        Catch ex As Exception
            errormessage(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' lefutures1per merges ZZTCKERTNATUR and ZZPAYMETH entries into one list.
    ''' </summary>
    Private Sub lefutures1per_HandleCreated(ByVal sender As Object, ByVal e As EventArgs) Handles lefutures1per.HandleCreated
        Dim Sql As String = String.Empty, okk As String = String.Empty
        Try

            With lefutures1per
                If .Properties.DataSource Is Nothing Then

                    ' The query has no ORDER BY, so the order in which entries appear in the popup
                    ' is left to the database.
                    Sql &= " select (CODE || '-' || DESXXX) DESXXX from s_dunsty where coddom='ZZTCKERTNATUR' " &
                           " union " &
                           " select (CODE || '-' || DESXXX) DESXXX  from s_dunsty where coddom='ZZPAYMETH' "
                    If SessionInfomation.ActiveDBClient = 1 Then
                        SessionInfomation.sqldate = CStr(Rnd())
                        Sql &= " -- " & SessionInfomation.sqldate
                        Logger.WriteLog(LogCategory.SQL, "deobfuscate sql : " & Sql)
                        Sql = CommonCryptoEngine.EncryptSql(Sql, "SQL_KEY_PLACEHOLDER")
                    End If
                    .Properties.DataSource = ADO.AdoProvider.rawsql(Sql, SessionInfomation.ApplicationUser, SessionInfomation.ApplicationPassword, SessionInfomation.ApplicationDatasource(0), okk, SessionInfomation.ActiveDBClient).DefaultView
                    .Properties.Columns.Add(New LookUpColumnInfo("DESXXX", 10, "DESXXX"))
                    .Properties.DisplayMember = "DESXXX"
                    .Properties.ValueMember = "DESXXX"
                    CType(.Properties, RepositoryItemPopupBase).ShowPopupShadow = False
                    .Properties.SearchMode = 1
                End If
            End With
        Catch ex As Exception
            errormessage(ex, Nothing)
        End Try
    End Sub

End Class
