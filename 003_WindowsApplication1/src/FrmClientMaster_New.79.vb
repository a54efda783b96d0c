' Option Compare Text makes every = string test below case-insensitive, so "new" matches "NEW".
' Before a client master record is saved, these checks look for a clash on one client detail
' value. The overloads differ only in whether the value is matched alone or together with a cdpid.
' In "NEW" mode the code counts matching ldclidetails rows for the current common client number.
' In "EDIT" mode it looks for a pending modification that already covers the matching rows. Each
' check shows a message and returns False on a clash, and True otherwise.
Option Compare Text

Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Imports CCMService.Authentication
Imports CCMService.Common

Partial Public Class FrmClientMaster_New
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

    ''' <summary>
    ''' When True, the "NEW" path skips the database count, so only SetDPPoa runs and the result is
    ''' always True.
    ''' </summary>
    Friend llAddMode As Boolean

    ''' <summary>
    ''' str1 is placed into the SQL as a column name exactly as given, and only str2 has its quotes
    ''' escaped. Any lcoption other than "NEW" or "EDIT" returns True without querying.
    ''' </summary>
    Public Function checkDuplicateRecord(ByVal lcoption As String, ByVal str1 As String, ByVal str2 As String) As Boolean
        Dim lsSqlQuery As String = ""
        Dim lsRecNoi As String = ""
        Dim fscFinalCode As String = ""
        Dim ldbDatatable As New DataTable
        Dim lclsValidate As New clsValidate
        Dim lnCount As Integer = 0

        If lcoption = "NEW" Then
            lsSqlQuery = String.Empty
            lsRecNoi = ""
            ' This call comes before the llAddMode test, so it runs even when the count is
            ' skipped.
            SetDPPoa(str1, str2, loUsrLDDetails.leldfirmname.EditValue)
            If llAddMode = False Then
                ' Single quotes in str2 are doubled, so O'Neil becomes 'O''Neil' inside the
                ' literal.
                lsSqlQuery = "select count(*) from ldclidetails where " & str1 & " = '" & Replace(str2, "'", "''") & "' and ncomcode = " & mnpcommonclientnumber & "  "

                If gInt_ENcryp = 1 Then
                    ' A random number is appended after "--" as a trailing SQL comment. The query
                    ' text then differs on each call while its result stays the same. The number
                    ' is also kept in the shared gStr_ADON_SqlQuery. The log line is written
                    ' before encryption, so it holds the plain SQL.
                    gStr_ADON_SqlQuery = CStr(Rnd())
                    lsSqlQuery = lsSqlQuery & "--" & gStr_ADON_SqlQuery
                    Logger.WriteLog(LogCategory.DBEvent, "Check Dup Rec" & lsSqlQuery)
                    lsSqlQuery = CommonCryptoEngine.EncryptSql(lsSqlQuery, "<SQL_QUERY_ENCRYPTION_KEY>")
                End If

                lsRecNoi = lclsValidate.GetRecord(lsSqlQuery, gInt_ENcryp)
                ' GetRecord returns text, and a non-numeric value makes Convert.ToInt32 throw
                ' instead of returning False.
                lnCount = Convert.ToInt32(lsRecNoi)
                If lnCount > 0 Then
                    Dim dr As DialogResult
                    ' The edit open mode adds the client code from ctxtClientCode to the message.
                    ' The answer to the message box never changes the False result.
                    If gArr_UserParams(16) = clsConst.gcOpenModeForEdit Then
                        dr = XtraMessageBox.Show("Already a record exists for " & str1 & " " & str2 & " for Client Code " & ctxtClientCode.Text & "", "Confirmation")
                    Else
                        dr = XtraMessageBox.Show("Already a record exists for " & str1 & " " & str2 & "", "Confirmation")
                    End If
                    Return False
                End If

            End If

        ElseIf lcoption = "EDIT" Then
            lsSqlQuery = String.Empty
            lsRecNoi = ""
            ' The query finds modification masters flagged 'M' whose detail rows point at a pncode
            ' matching str1 = str2. The closing "))" ends both subqueries, so the ncomcode filter
            ' applies to the outer ltmpldcliminimas rows.
            lsSqlQuery = "select cbfstatus from ltmpldcliminimas a where cflag = 'M' and nmodi_no in "
            lsSqlQuery &= "(select nmodi_no from ltmpldcliminidet where pncode in "
            lsSqlQuery = lsSqlQuery & "(select pncode from ldclidetails where " & str1 & " = '" & Replace(str2, "'", "''") & "')) and ncomcode = " & mnpcommonclientnumber & "  "

            If gInt_ENcryp = 1 Then
                gStr_ADON_SqlQuery = CStr(Rnd())
                lsSqlQuery = lsSqlQuery & "--" & gStr_ADON_SqlQuery
                Logger.WriteLog(LogCategory.DBEvent, "Check Dup Rec" & lsSqlQuery)
                lsSqlQuery = CommonCryptoEngine.EncryptSql(lsSqlQuery, "<SQL_QUERY_ENCRYPTION_KEY>")
            End If

            ldbDatatable = GetAdapter(lsSqlQuery, gCon_Create, gTrn_Trans, gCint_CommonTimeOut(0), fscFinalCode, gInt_ENcryp)
            lnCount = ldbDatatable.Rows.Count
            If lnCount > 0 Then
                ' Only the first returned row is tested. A status other than "P" lets the edit
                ' through, and so does an empty result.
                If ldbDatatable.Rows(0)("cbfstatus").ToString.Trim.ToUpper = "P" Then
                    ' Both branches show the same text and return False, so the open mode only
                    ' affects which branch runs.
                    If gArr_UserParams(16) = clsConst.gcOpenModeForEdit Then
                        Dim dr As DialogResult
                        dr = XtraMessageBox.Show("Record already present in modification for the field " & str1 & " " & str2 & "", "Confirmation")
                        ldbDatatable.Dispose()
                        Return False
                    Else
                        XtraMessageBox.Show("Record already present in modification for the field " & str1 & " " & str2 & "", "Confirmation")
                        ldbDatatable.Dispose()
                        Return False
                    End If
                End If
            End If
        End If

        Return True
    End Function
    ''' <summary>
    ''' This overload also requires cdpid to equal str3. Its duplicate message never includes the
    ''' client code, whatever the open mode.
    ''' </summary>
    Public Function checkDuplicateRecord(ByVal lcoption As String, ByVal str1 As String, ByVal str2 As String, ByVal str3 As String) As Boolean
        Dim lsSqlQuery As String = ""
        Dim lsRecNoi As String = ""
        Dim fscFinalCode As String = ""
        Dim ldbDatatable As New DataTable
        Dim lclsValidate As New clsValidate
        Dim lnCount As Integer = 0

        If lcoption = "NEW" Then
            lsSqlQuery = String.Empty
            lsRecNoi = ""

            SetDPPoa(str1, str2, loUsrLDDetails.leldfirmname.EditValue)

            If llAddMode = False Then
                ' str3 is escaped the same way as str2, and the column name in str1 is again used
                ' unchanged.
                lsSqlQuery = "select count(*) from ldclidetails where " & str1 & " = '" & Replace(str2, "'", "''") & "' and cdpid = '" & Replace(str3, "'", "''") & "' and ncomcode = " & mnpcommonclientnumber & "  "

                If gInt_ENcryp = 1 Then
                    gStr_ADON_SqlQuery = CStr(Rnd())
                    lsSqlQuery = lsSqlQuery & "--" & gStr_ADON_SqlQuery
                    Logger.WriteLog(LogCategory.DBEvent, "Check Dup Rec" & lsSqlQuery)
                    lsSqlQuery = CommonCryptoEngine.EncryptSql(lsSqlQuery, "<SQL_QUERY_ENCRYPTION_KEY>")
                End If

                lsRecNoi = lclsValidate.GetRecord(lsSqlQuery, gInt_ENcryp)
                lnCount = Convert.ToInt32(lsRecNoi)
                If lnCount > 0 Then
                    Dim dr As DialogResult
                    dr = XtraMessageBox.Show("Already a record exists for " & str1 & " " & str2 & " " & str3 & "", "Confirmation")
                    Return False
                End If

            End If

        ElseIf lcoption = "EDIT" Then
            lsSqlQuery = String.Empty
            lsRecNoi = ""
            lsSqlQuery = "select cbfstatus from ltmpldcliminimas a where cflag = 'M' and nmodi_no in "
            lsSqlQuery &= "(select nmodi_no from ltmpldcliminidet where pncode in "
            ' The cdpid condition sits inside the innermost subquery, while ncomcode still filters
            ' the outer table.
            lsSqlQuery = lsSqlQuery & "(select pncode from ldclidetails where " & str1 & " = '" & Replace(str2, "'", "''") & "' and cdpid = '" & Replace(str3, "'", "''") & "')) and ncomcode = " & mnpcommonclientnumber & "  "

            If gInt_ENcryp = 1 Then
                gStr_ADON_SqlQuery = CStr(Rnd())
                lsSqlQuery = lsSqlQuery & "--" & gStr_ADON_SqlQuery
                Logger.WriteLog(LogCategory.DBEvent, "Check Dup Rec" & lsSqlQuery)
                lsSqlQuery = CommonCryptoEngine.EncryptSql(lsSqlQuery, "<SQL_QUERY_ENCRYPTION_KEY>")
            End If

            ldbDatatable = GetAdapter(lsSqlQuery, gCon_Create, gTrn_Trans, gCint_CommonTimeOut(0), fscFinalCode, gInt_ENcryp)
            lnCount = ldbDatatable.Rows.Count
            If lnCount > 0 Then
                ' As in the other overload, only the first row's status decides, and "P" is
                ' compared after trimming and upper-casing.
                If ldbDatatable.Rows(0)("cbfstatus").ToString.Trim.ToUpper = "P" Then
                    Dim dr As DialogResult
                    dr = XtraMessageBox.Show("Record already present in modification for the field " & str1 & " " & str2 & " " & str3 & "", "Confirmation")
                    ldbDatatable.Dispose()
                    Return False
                End If
            End If
        End If

        Return True
    End Function



End Class
