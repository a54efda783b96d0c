' Builds SQL text for report screens but does not run it: one query lists auto-process records
' within a date range, and the other lists a user's shortcut menu entries. Caller values are
' embedded only after their single quotes are doubled. When the optional flag equals 1, a random
' token is appended and the text is returned encrypted instead of plain. The auto-process query is
' built in two passes, so the date filter from the first pass can be handed to the common-details
' subquery in the second.
Imports System.Data.SqlClient
Imports CCMService.Common
Imports Resources
Partial Public Class clsClientReports
    ''================================================================================================================
    ''This code is used for autoprocess reports
    ''================================================================================================================

    Function getautoprocessreports(ByVal loclsconnect As clsconnection, ByVal tcFirm As String, ByVal tcFromdate As String, ByVal tcTodate As String, ByVal p_cCompanyinfo As String, ByVal tcTrandate As String, Optional ByVal gcKSINSQL As String = Nothing) As String
        Dim lcSQL, lcSubSql, lcUnionSql As String
        Dim lnCount As Integer
        'Declarations
        lcSQL = ""
        lcSubSql = ""
        lcUnionSql = ""
        lnCount = 0


#Region "Union Query  parameters =0,1"
        ' Pass 0 only builds lcUnionSql, which is an opening quote and parenthesis followed by the
        ' date filter. Pass 1 needs that fragment for the CommonFull subquery, so the order of the
        ' passes matters. lcSQL is cleared on each pass, so only the text from pass 1 is returned.
        Do While lnCount <= 1
            lcSQL = ""
            lcSubSql = ""
            'This sub sql is used for storing in rsen table for   (Select VERTICALLOGICAL)
            If lnCount = 0 Then
                lcUnionSql = lcUnionSql & " ,'("
            Else
                ' Only the exact string "Global" selects the single-database form of the common
                ' details subquery; any other value uses the regular form.
                If p_cCompanyinfo = "Global" Then
                    lcSQL = lcSQL & "(" & getcommondetailsquery_forsingledb(False, lcUnionSql, True) & ")  CommonFull "
                Else
                    lcSQL = lcSQL & "(" & getcommondetailsquery(False, lcUnionSql, True) & ")  CommonFull "
                End If

                lcSQL = lcSQL & StringResources.ReadString(1513015)
                lcSQL = lcSQL & StringResources.ReadString(1513145)
                lcSQL = lcSQL & StringResources.ReadString(1513281)
                lcSQL = lcSQL & StringResources.ReadString(1513396)
                lcSQL = lcSQL & StringResources.ReadString(1513582)
                lcSQL = lcSQL & StringResources.ReadString(1513746)
                lcSQL = lcSQL & StringResources.ReadString(1513878)
                lcSQL = lcSQL & StringResources.ReadString(1513979)
                lcSQL = lcSQL & StringResources.ReadString(1514165)
                lcSQL = lcSQL & StringResources.ReadString(1514321)
                lcSQL = lcSQL & StringResources.ReadString(1514469)
                lcSQL = lcSQL & StringResources.ReadString(1514633)
                lcSQL = lcSQL & StringResources.ReadString(1514791)
                lcSQL = lcSQL & StringResources.ReadString(1514925)
                lcSQL = lcSQL & StringResources.ReadString(196142)
                lcSQL = lcSQL & StringResources.ReadString(1514962)
                lcSQL = lcSQL & StringResources.ReadString(1515037)
                lcSQL = lcSQL & StringResources.ReadString(696456)
                lcSQL = lcSQL & StringResources.ReadString(1515209)
            End If

            ' tcTrandate is a String converted to Boolean here, so it must read like "True",
            ' "False" or a number. True filters by trandate and sorts by it, while false filters
            ' by reminderdate.
            If tcTrandate Then
                lcSubSql = StringResources.ReadString(1515359) & EscapeReportSqlLiteral(tcFromdate) & "'"
                lcSubSql = lcSubSql & " and   trandate<=" & "'" & EscapeReportSqlLiteral(tcTodate) & StringResources.ReadString(213781)
                lcSubSql = lcSubSql & " order by trandate "
            Else
                lcSubSql = StringResources.ReadString(1425627) & EscapeReportSqlLiteral(tcFromdate) & "'"
                lcSubSql = lcSubSql & " and   reminderdate<=" & "'" & EscapeReportSqlLiteral(tcTodate) & StringResources.ReadString(1515879)
            End If

            If lnCount = 0 Then
                lcUnionSql = lcUnionSql & lcSubSql
            Else
                lcSQL = lcSQL & lcSubSql
            End If
            lnCount = lnCount + 1
        Loop

#End Region
        ' gcKSINSQL is compared as a number, so "1" matches and the default Nothing does not. A
        ' Rnd value in [0,1) is appended as a gcUuid token before encryption. The plain text is
        ' logged before the encrypted text.
        If gcKSINSQL = 1 Then
            _randomSuffix = Rnd()
            lcSQL = lcSQL & " &gcUuid='" & _randomSuffix
            Logger.WriteLog(LogCategory.Debug, "Normal SQL : " & lcSQL)
            lcSQL = CommonCryptoEngine.EncryptSql(lcSQL, StringResources.ReadString(2184))
            Logger.WriteLog(LogCategory.Debug, "Encrypted SQL : " & lcSQL)
        End If
        getautoprocessreports = lcSQL
    End Function


    ''GETTING THE SHORCUT MEMNU
    Function getshortcutmenu(ByVal loclsconnect As clsconnection, ByVal tccolname As String, ByVal tcuserid As String, Optional ByVal gcKSINSQL As String = Nothing) As String
        'Declarations
        Dim lcSQL As String

        lcSQL = ""

        ' Returns the shortcuts whose function is granted to the user through luserfunction,
        ' limited to one column name.
        lcSQL = lcSQL & " Select mshortcut.mshortcutid,mshortcut.shortcutname,mshortcut.cliid,mshortcut.servicehead,mshortcut.screenname,mshortcut.firmid"
        lcSQL = lcSQL & " from luserfunction inner join mshortcut"
        lcSQL = lcSQL & " on luserfunction.funcid=mshortcut.funcid"
        lcSQL = lcSQL & StringResources.ReadString(1516486)
        lcSQL = lcSQL & " where  mshortcut.Col_Name='" & EscapeReportSqlLiteral(tccolname) & "'"
        lcSQL = lcSQL & StringResources.ReadString(1516652)
        lcSQL = lcSQL & " And luserid='" & EscapeReportSqlLiteral(tcuserid) & "'"

        ' This is the same optional token, logging and encryption step as in
        ' getautoprocessreports.
        If gcKSINSQL = 1 Then
            _randomSuffix = Rnd()
            lcSQL = lcSQL & " &gcUuid='" & _randomSuffix
            Logger.WriteLog(LogCategory.Debug, "Normal SQL : " & lcSQL)
            lcSQL = CommonCryptoEngine.EncryptSql(lcSQL, StringResources.ReadString(2184))
            Logger.WriteLog(LogCategory.Debug, "Encrypted SQL : " & lcSQL)
        End If
        getshortcutmenu = lcSQL

    End Function

    ''' <summary>
    ''' Doubles each single quote so the value stays inside its quoted SQL literal, for example it's
    ''' becomes it''s. Nothing is returned unchanged, and concatenation then adds it as an empty
    ''' string.
    ''' </summary>
    Private Shared Function EscapeReportSqlLiteral(ByVal value As String) As String
        If value Is Nothing Then
            Return value
        End If
        Return value.Replace("'", "''")
    End Function


End Class
