' Reads and writes rows of the XXCCM_M_CODES and XXCCM_O_EXP_C tables, shows confirmation dialogs
' and checks menu access for the forms of the application. The connection string, user, password
' and mode held in the module fields are shared by every method here. ccINSERT_Exe and the two Get
' functions follow the same path: build SQL text, optionally log and encrypt it, then run it
' through the shared database helpers. Option Compare Text makes every = and Select Case string
' test below case-insensitive, including the checks against g_cstrSqlAddSENT and the report codes.
Option Compare Text

Imports WindowsApplication1
Namespace Global.A
Partial Module modGeneral

    ''' <summary>
    ''' Connection settings read by GetRptStream and GetProdCertific when they call CallDBExecute.
    ''' </summary>
    Public StrConnOra_CCM As String
    Public strUserOra_CCM As String
    ''' <summary>
    ''' Only element 0 is ever read, so the array must hold at least one entry before either Get
    ''' function runs.
    ''' </summary>
    Public strPwdOra_CCM() As String
    ''' <summary>
    ''' When this equals g_cstrSqlAddSENT, ccINSERT_Exe logs and encrypts its statements, and it is
    ''' passed as the mode to GetDataTable and DBExecute.
    ''' </summary>
    Public g_IntOraAuth As String
    ''' <summary>
    ''' Overwritten with a new Rnd value each time a statement is encrypted, so it only holds the
    ''' value from the most recent call.
    ''' </summary>
    Public LogId As String
#Region "Common Methods"

    Private Sub CheckValues(ByVal strName As String)

        Dim strMast As String
        Dim txt As String

        ' The master-check SQL template is filled with strName in placeholder {0}, and the text
        ' GetRecord returns is shown after a leading line break.
        strMast = String.Format(mjrCommon.g_cstrSqlCheckMast, strName)

        Dim valData As New WindowsApplication1.clsValidate
        txt = valData.GetRecord(strMast, g_IntOraAuth)
        DevExpress.XtraEditors.XtraMessageBox.Show(vbCrLf & txt, "Info")

    End Sub

    Private Sub ccINSERT_Exe(strTable As String, dr As DataRow)
        ' Splitting on single spaces makes consecutive spaces produce empty tokens, which shifts
        ' the positions used below.
        Dim pValues() As String = dr("PMASTERVALUE").ToString.Split(" ")
        Dim sSY As String = pValues.ElementAtOrDefault(0)?.Trim
        Dim sS As String = pValues.ElementAtOrDefault(1)?.Trim
        ' For "AB 12 some text", sSY is "AB", sS is "12" and sF is "some text"; a missing token
        ' stays Nothing and ends up as an empty quoted value.
        Dim sF As String = String.Join(" ", pValues.Skip(2)).Trim

        ' The key order here fixes the column order of the INSERT and the SET list of the UPDATE.
        Dim dc As New Dictionary(Of String, String) From {
                {"CCODE", strTable},
                {"CCODEDESC", dr("PCODEDESC").ToString()},
                {"CPARENT", dr("PPARENT").ToString},
                {"CSY", sF},
                {"CSYSTEM", sSY},
                {"CS", sS},
                {"COTHER", dr("PMASTERVALUE").ToString.Trim},
                {"CACTIVE", dr("PACTIVE").ToString.Trim},
                {"CSHOW", dr("PSHOW").ToString.Trim},
                {"SENCODE", dr("PENCODE").ToString}
                }

        Dim strSql As String = "SELECT * FROM XXCCM_M_CODES WHERE CCODE = '" & strTable.Replace("'", "''") & "'"

        ' The random value is appended as a trailing SQL comment, so it changes the logged and
        ' encrypted text without changing what the query does.
        If g_IntOraAuth = g_cstrSqlAddSENT Then
            LogId = Rnd()
            strSql = strSql & " -- " & LogId
            CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.BusinessAccess, g_cstrMsgSentBefEncGetProdCert & strSql)
            strSql = CCMService.Common.CommonCryptoEngine.EncryptSql(strSql, "GetProdCert")
            CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.BusinessAccess, g_cstrMsgSentAftEncGetProdCert & strSql)
        End If

        Dim dt As DataTable = GetDataTable(strSql, g_IntOraAuth)
        ' Works as an upsert keyed on CCODE: an existing row is overwritten in every column listed
        ' in dc, otherwise a new row is inserted.
        If dt.Rows.Count > 0 Then
            strSql = ""
            ' Single quotes in each value are doubled so they stay inside the quoted literal.
            strSql = "UPDATE XXCCM_M_CODES SET " & String.Join(",", dc.Select(Function(p) p.Key & " = '" & Replace(p.Value, "'", "''") & "'")) & " WHERE CCODE = '" & strTable.Replace("'", "''") & "'"
        Else
            strSql = "INSERT INTO XXCCM_M_CODES ( " & String.Join(",", dc.Keys) & " ) VALUES ( " & String.Join(",", dc.Values.Select(Function(p) "'" & Replace(p, "'", "''") & "'")) & " ) "
        End If

        ' The SELECT was encrypted above, but the statement has now been rebuilt, so it must be
        ' logged and encrypted again before it runs.
        If g_IntOraAuth = g_cstrSqlAddSENT Then
            LogId = Rnd()
            strSql = strSql & " -- " & LogId
            CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.BusinessAccess, g_cstrMsgSentBefEncGetProdCert & strSql)
            strSql = CCMService.Common.CommonCryptoEngine.EncryptSql(strSql, "GetProdCert")
            CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.BusinessAccess, g_cstrMsgSentAftEncGetProdCert & strSql)
        End If

        DBExecute(strSql, g_IntOraAuth)
    End Sub

    Private Sub ccUPDATE_Exe(strTable As String, dr As DataRow, frm As DevExpress.XtraEditors.XtraForm, bLog As Boolean)


        ' Only shows the values for confirmation: an OK-only notice first, then a grid dialog
        ' owned by frm; no statement is run here.
        If bLog = False Then
            Dim gvTable As New DataTable
            Dim gvCol1 As DataColumn = gvTable.Columns.Add("Título")
            Dim gvCol2 As DataColumn = gvTable.Columns.Add("Valores")
            Dim gvRow1 As DataRow = gvTable.Rows.Add("Código", strTable)
            Dim gvRow2 As DataRow = gvTable.Rows.Add("Parent", dr("PPARENT").ToString)
            Dim gvRow3 As DataRow = gvTable.Rows.Add("System Code", dr("PMASTERVALUE").ToString)
            Dim gvRow4 As DataRow = gvTable.Rows.Add("Active", dr("PACTIVE").ToString)
            Dim gvRow5 As DataRow = gvTable.Rows.Add("Show", dr("PSHOW").ToString)
            Dim gvRow6 As DataRow = gvTable.Rows.Add("Item Code", dr("PENCODE").ToString)

            If gvTable.Rows.Count > 0 Then
                Dim dlgResult As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show("Confirm what values will be updated? ", "Update Information", MessageBoxButtons.OK)

                Dim ofrmGrid As New WindowsApplication1.frmdisplaygrid
                ofrmGrid.Text = "Confirmation Updated Information"
                ofrmGrid.grConClient.DataSource = gvTable
                ofrmGrid.StartPosition = FormStartPosition.CenterParent
                Dim dlr As DialogResult = ofrmGrid.ShowDialog(frm)
                ofrmGrid.Dispose()

            End If
        End If

    End Sub
    ''' <summary>
    ''' Its signature fits a RemoteCertificateValidationCallback, and it accepts a certificate only
    ''' when SSL validation reported no errors at all.
    ''' </summary>
    Private Function ValidateServerCertificate(sender As Object, certificate As System.Security.Cryptography.X509Certificates.X509Certificate, chain As System.Security.Cryptography.X509Certificates.X509Chain, sslPolicyErrors As System.Net.Security.SslPolicyErrors) As Boolean
        If sslPolicyErrors = System.Net.Security.SslPolicyErrors.None Then Return True Else Return False
    End Function
    Public Function GetRptStream(ByVal strRptCode As String, ByVal intRev As Integer, Optional ByVal pSentece As String = Nothing) As System.IO.MemoryStream
        Dim strErr As String
        Dim o_stream As System.IO.MemoryStream
        Try
            Dim dtTemplate As New DataTable
            Dim varSql As String = ""

            ' The code is trimmed and, under Option Compare Text, matched without regard to case,
            ' so "ld_dc02re2 " selects the status '10' branch.
            Select Case strRptCode.Trim

                Case "LD_DC01", "LD_DC02", "LD_DC01_en", "LD_DC02_en"
                    varSql &= "SELECT COEXP_DOCDATA FROM XXCCM_O_EXP_C WHERE COEXP_TYPE = 'DOCTOEF' AND COEXP_STATUS = '01'"
                    ' For intRev 7 this gives "AND COEXP_IDKEY1 = 7", while the LD_DC05 and
                    ' default branches quote it as '7'.
                    varSql = varSql & " AND COEXP_IDKEY1 = " & intRev
                Case "LD_DC01RE2", "LD_DC02RE2"
                    varSql &= "SELECT COEXP_DOCDATA FROM XXCCM_O_EXP_C WHERE COEXP_TYPE = 'DOCTOEF' AND COEXP_STATUS = '10'"
                    varSql = varSql & " AND COEXP_IDKEY1 = " & intRev
                Case "LD_DC05"
                    varSql &= "SELECT COEXP_DOCDATA FROM XXCCM_O_EXP_C WHERE COEXP_TYPE = 'DOCSMWRTCH' AND COEXP_STATUS = '01'"
                    varSql = varSql & " AND COEXP_IDKEY1 = '" & intRev
                    varSql &= "' "

                Case Else
                    varSql &= "SELECT COEXP_DOCDATA FROM XXCCM_O_EXP_C WHERE COEXP_TYPE = 'DOCCODEMON' AND COEXP_STATUS = '01'"
                    varSql = varSql & " AND COEXP_IDKEY1 = '" & intRev
                    varSql &= "' "
            End Select

            ' The optional pSentece decides encryption here and is also passed on to
            ' CallDBExecute; g_IntOraAuth is not consulted.
            If pSentece = g_cstrSqlAddSENT Then
                LogId = Rnd()
                varSql = varSql & " -- " & LogId
                CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.BusinessAccess, g_cstrMsgSentBefEncGetProdCert & varSql)
                varSql = CCMService.Common.CommonCryptoEngine.EncryptSql(varSql, "GetProdCert")
                CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.BusinessAccess, g_cstrMsgSentAftEncGetProdCert & varSql)
            End If

            ' An empty stream is returned when no row matches or the first column is empty;
            ' Nothing is returned only after an exception.
            o_stream = New System.IO.MemoryStream
            dtTemplate = CallDBExecute(varSql, StrConnOra_CCM, strUserOra_CCM, strPwdOra_CCM(0), strErr, pSentece)
            If dtTemplate.Rows.Count > 0 Then
                ' Only the first row is used, and its document bytes are wrapped directly in the
                ' returned stream.
                If dtTemplate.Rows(0)(0).Length > 0 Then
                    Dim template() As Byte = dtTemplate.Rows(0)("COEXP_DOCDATA")
                    o_stream = New System.IO.MemoryStream(template)

                End If
            End If

            Return o_stream

        Catch ex As Exception
            HppException(ex, Nothing)
            Return Nothing
        End Try
    End Function
    Public Function GetProdCertific(ByVal strProdCode As String, ByVal intRev As Integer, ByVal strType As String, Optional ByVal pSentence As String = Nothing) As Object
        Dim strErr As String
        Try
            Dim dtTemplate As New DataTable
            Dim varSql As String = ""

            ' Starting with WHERE 1 = 1 lets each optional filter begin with AND, whichever
            ' filters apply.
            varSql &= vbCrLf & "SELECT COEXP_STATUS "
            varSql &= vbCrLf & "FROM XXCCM_O_EXP_C "
            varSql &= vbCrLf & "WHERE 1 = 1 "

            ' With an empty code and a revision of 0, no filter is added and the status of
            ' whatever row comes first is used.
            If strProdCode <> "" Then
                varSql = varSql & vbCrLf & "AND COEXP_IDKEY1 = '" & strProdCode.Replace("'", "''") & "' "
            End If

            If intRev <> 0 Then
                varSql &= vbCrLf & " AND COEXP_REV = " & intRev
            End If

            If pSentence = g_cstrSqlAddSENT Then
                LogId = Rnd()
                varSql = varSql & " -- " & LogId
                CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.BusinessAccess, g_cstrMsgSentBefEncGetProdCert & varSql)
                varSql = CCMService.Common.CommonCryptoEngine.EncryptSql(varSql, "GetProdCert")
                CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.BusinessAccess, g_cstrMsgSentAftEncGetProdCert & varSql)
            End If

            dtTemplate = CallDBExecute(varSql, StrConnOra_CCM, strUserOra_CCM, strPwdOra_CCM(0), strErr, pSentence)

            ' Returns False when the first row's status matches g_cstrSqlAddSENT and True
            ' otherwise; an empty result makes Rows(0) throw, and the function returns Nothing.
            If dtTemplate.Rows(0)("COEXP_STATUS").ToString = g_cstrSqlAddSENT Then
                Return False
            Else
                Return True
            End If

        Catch ex As Exception
            HppException(ex, Nothing)
            Return Nothing
        End Try
    End Function
    ''' <summary>
    ''' Access depends only on whether MastInfo is enabled on the main form's default instance; when
    ''' it is disabled, the user sees a message and the result is False.
    ''' </summary>
    Public Function TieneAcceso() As Boolean
        TieneAcceso = True
        If Not My.Forms.frmMain.MastInfo.Enabled Then
            DevExpress.XtraEditors.XtraMessageBox.Show("You do not have access to this option.")
            TieneAcceso = False
        End If

    End Function

#End Region

End Module
End Namespace
