' Loads the guardian rows for a client and shows them in a grid. It builds an XML request that
' names a stored procedure and carries the client code. For one corporate code it encrypts the
' request before sending it. It sends the request through GetdataAppserver, binds any rows
' returned to the guardian grid, and then sets up each guardian column through
' SetGuardianGridColumn. Any exception is logged and not rethrown.
Option Compare Text

Partial Public Class frmcdslholdermove
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Reads the form fields mbmodifyrecord, Corpcode, ccomclno, BrokerAlias and lnsqlversion, so
    ''' these must be set before the call, along with loUsrCDSLDetails.
    ''' </summary>
    Public Sub ShowcdslnmguardianRecord()
        '---28/08/2024-----------------------adding code for guardian details in Xml for cdsl start
        Dim llresult As Integer = 0, lcsql As String = ""
        Dim message As String = String.Empty
        Dim lccommonfunctions As New LDcommonFunctions
        Try
            ' Modify mode and new-record mode build the same request text, so the flag does not
            ' change what is sent.
            If mbmodifyrecord = False Then
                ' Because of Option Compare Text, comparisons of Corpcode ignore case.
                Select Case Corpcode
                    'wml_cdsl_nmguardian
                    Case Else
                        lcsql = ""
                        lcsql &= " <fpgssproc>"
                        lcsql &= " <spname>WML_CDSL_NMGUARDIAN</spname> "
                        lcsql &= " <param> "
                        ' Escape turns &, <, >, quotes and apostrophes into entities so the client
                        ' code cannot break the XML, e.g. "A&B" becomes "A&amp;B".
                        lcsql &= " <NMCLNTCODE>" & System.Security.SecurityElement.Escape(ccomclno) & "</NMCLNTCODE>"
                        lcsql &= " </param>"
                        lcsql &= " <param1 />"
                        lcsql &= " <fpWhere />"
                        lcsql &= " <ORDERBY />"
                        lcsql &= " </fpgssproc>"
                End Select
            Else
                Select Case Corpcode
                    'wml_cdsl_nmguardian
                    Case Else
                        lcsql = ""
                        lcsql &= " <fpgssproc>"
                        lcsql &= " <spname>WML_CDSL_NMGUARDIAN</spname> "
                        lcsql &= " <param> "
                        lcsql &= " <NMCLNTCODE>" & System.Security.SecurityElement.Escape(ccomclno) & "</NMCLNTCODE>"
                        lcsql &= " </param>"
                        lcsql &= " <param1 />"
                        lcsql &= " <fpWhere />"
                        lcsql &= " <ORDERBY />"
                        lcsql &= " </fpgssproc>"
                End Select
            End If

            ' Only the BELDAVEX setup encrypts. The uname element is added after the request is
            ' complete and before encryption, so it is sent inside the encrypted text.
            If Corpcode = "BELDAVEX" Then
                ' The form field EncUserName gets the text of a random Single at or above 0 and
                ' below 1, for example "0.7055475", and keeps that value after this call.
                EncUserName = CStr(Rnd())
                lcsql &= "     <uname>" & EncUserName
                ' The first log line holds the plain request and the second holds the encrypted
                ' text.
                Logger.WriteLog(LogCategory.INF, "Enc SQl-" & lcsql)
                lcsql = CommonCryptoEngine.EncryptSql(lcsql, "SQL_ENCRYPTION_KEY")
                Logger.WriteLog(LogCategory.INF, "Enc SQl-" & lcsql)
            End If

            Dim dtcdslnmguardian As DataTable
            ' The broker alias is passed twice, and only the first entry of lnsqlversion is used.
            dtcdslnmguardian = GetdataAppserver(lcsql, BrokerAlias, BrokerAlias, lnsqlversion(0), message, Corpcode)
            If dtcdslnmguardian IsNot Nothing Then
                ' If no rows come back, the grid keeps whatever DataSource it already had, so rows
                ' from an earlier client stay on screen.
                If dtcdslnmguardian.Rows.Count > 0 Then
                    loUsrCDSLDetails.grconcdslnmguardian.DataSource = dtcdslnmguardian.DefaultView
                End If
            End If
            If dtcdslnmguardian IsNot Nothing Then dtcdslnmguardian.Dispose()
            ' This tests the grid's DataSource, not the new table, so the columns are set up
            ' whenever the grid holds any data, even data from an earlier call.
            If loUsrCDSLDetails.grconcdslnmguardian.DataSource IsNot Nothing Then
                ' Every column call passes the same view name, grvcdslnmguardian, along with one
                ' field name from the result.
                SetGuardianGridColumn("NMGTRNAME", "grvcdslnmguardian")
                SetGuardianGridColumn("NMGTRDTYP", "grvcdslnmguardian")
                SetGuardianGridColumn("NMGTRADR1", "grvcdslnmguardian")
                SetGuardianGridColumn("NMGTRADR2", "grvcdslnmguardian")
                SetGuardianGridColumn("NMGTRADR3", "grvcdslnmguardian")
                SetGuardianGridColumn("NMGTRCITY", "grvcdslnmguardian")
                SetGuardianGridColumn("NMGTRZIPCD", "grvcdslnmguardian")
                SetGuardianGridColumn("NMGTRSTAT", "grvcdslnmguardian")
                SetGuardianGridColumn("NMGTRCONT", "grvcdslnmguardian")
                SetGuardianGridColumn("NMGTRTEL1", "grvcdslnmguardian")
                SetGuardianGridColumn("NMGTRTEL2", "grvcdslnmguardian")
                SetGuardianGridColumn("NMGTRMOBL", "grvcdslnmguardian")
                SetGuardianGridColumn("NMGTRFAXN", "grvcdslnmguardian")
                SetGuardianGridColumn("NMGTREMAL", "grvcdslnmguardian")
                SetGuardianGridColumn("NMGPANNO", "grvcdslnmguardian")
                SetGuardianGridColumn("NMGTRMIDNM", "grvcdslnmguardian")
                SetGuardianGridColumn("NMGTRLSTNM", "grvcdslnmguardian")
                SetGuardianGridColumn("NMGTRSTCD", "grvcdslnmguardian")
                SetGuardianGridColumn("NMGTRCNTCD", "grvcdslnmguardian")
                SetGuardianGridColumn("NMGTRISDCD", "grvcdslnmguardian")
                SetGuardianGridColumn("NMGTRDOB", "grvcdslnmguardian")
                SetGuardianGridColumn("NMGTRUID", "grvcdslnmguardian")
                SetGuardianGridColumn("NMGTRSRNO", "grvcdslnmguardian")
            End If
            '---28/08/2024-----------------------adding code for guardian details in Xml for cdsl start
        Catch ex As Exception
            ' A failure anywhere above is only logged, so the caller gets no sign of it and the
            ' grid stays as it was before the call.
            LogException(ex, Nothing)
        End Try
    End Sub
End Class
