' Loads one or more clients' brokerage rate rows from ACCOUNTS_BROKERAGE for one firm and shows
' them in five grids, one per input type. Option Compare Text makes every = string test in this
' file case-insensitive, so the DBType = "ORACLE" checks also match "oracle". fillbrokerage first
' finds out whether each comma-separated client has rows of its own, then adds one SELECT fragment
' per client to each of five query strings. Each string is then run through CRMClass.FillGridBySP
' and bound to its grid. For Oracle, each finished query gets a random trailing comment, is
' logged, encrypted with CommonCryptoEngine.EncryptSql and logged again before it runs.
Option Compare Text
Imports Microsoft.VisualBasic.PowerPacks
Imports System
Imports TORVEDOR
Imports WindowsApplication1.clientlevel
Imports System.Web.Script.Serialization
Imports System.IO.Compression
Imports System.Security.Cryptography
Imports System.Text.RegularExpressions
Imports DevExpress.XtraEditors


Partial Public Class FrmCyteVoforInstclient
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Builds and runs the five brokerage queries for every client in ccboclient.Text. A client
    ''' with its own ACCOUNTS_BROKERAGE rows gets those rows. Any other client gets the rows stored
    ''' under its slab base code, with the client code put into RRM_CODE as a literal. firmnumber is
    ''' only tested for blank; every query filters on ccboFirmnumber.Text. Results go to the grids
    ''' and to the dtbrokerage field, and errors are shown in a message box rather than thrown.
    ''' </summary>
    Private Sub fillbrokerage(ByRef Extracondition As String, ByRef firmnumber As String)
        Dim dtclientbrokeragecode As DataTable
        Dim strqrylogmsg As String = ""
        Dim qrystr As String = ""
        Dim insertQry As String = ""
        Dim contractnoteqry As String = ""
        Dim deliveryqry As String = ""
        Dim turnoverqry As String = ""
        Dim carryforwardqry As String = ""
        Dim strentityidkey As String = ""
        Dim strbrokslabbase As String = ""
        Dim blnisclientrecorded As Boolean = False
        Dim strproductvalue As String
        ' Holds the line number taken from the stack trace in the Catch block, and stays 0 when no
        ' line number is found.
        Dim stackIndex As New Integer
        Dim Client As String()
        Try
            ' A blank or all-space firm number leaves all grids untouched, including any data they
            ' already show.
            If firmnumber.Trim = "" Then
                Exit Sub
            End If

            ' With no client typed and the first record-selection option chosen, the code in
            ' ctxtldclientcode is used instead, so later steps still have a client to query.
            If ccboclient.Text = "" Then
                If Rdgrprecselection.SelectedIndex = 0 Then
                    ccboclient.Text = ctxtldclientcode.Text
                End If
            End If
            strproductvalue = checkproductvaluechecked(ccboclient.Text)

            ' Splits on commas and trims each part, so "C1, C2" becomes {"C1","C2"}. An empty text
            ' still gives one empty element, which the test below treats as a client without its
            ' own rates.
            Client = Array.ConvertAll(Of String, String)(Split(ccboclient.Text, Chr(44)), Function(s) Trim(s))
            For iClient As Integer = 0 To Client.Length - 1
                If Not ccboclient.Text = "" Then
                    qrystr = ""
                    qrystr += "SELECT * FROM ACCOUNTS_BROKERAGE"
                    ' This lookup alone decides whether the client has its own rates. It matches
                    ' RRM_CLIENT_CODE against the code as split and trimmed.
                    qrystr = qrystr & " WHERE RRM_CLIENT_CODE ='" & EscapeSqlValue(Client(iClient)) & "'"
                    qrystr = qrystr & " AND RRM_FIRMNO='" & EscapeSqlValue(ccboFirmnumber.Text) & "'"
                    ' For Oracle, " --" plus a Rnd value is added as a SQL line comment, so the
                    ' statement still means the same while its text differs on each call. The
                    ' plain text is logged, then the text is encrypted with the fixed key and
                    ' logged again. The same sequence runs before every query in this method.
                    If CommonVariables.DBType = "ORACLE" Then
                        CommonVariables.SqlNonce = CStr(Rnd())
                        qrystr = qrystr & " --" & CommonVariables.SqlNonce
                        CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Query, "Query:" & qrystr)
                        qrystr = CCMService.Common.CommonCryptoEngine.EncryptSql(qrystr, "SQL_KEY_PLACEHOLDER")
                        CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Query, "Entry:" & qrystr)
                    End If
                    ' FillGridBySP may return Nothing, and that is treated the same as zero rows:
                    ' the client counts as having no rates of its own.
                    dtclientbrokeragecode = CRMClass.FillGridBySP(qrystr, CommonVariables.DBConn, CommonVariables.DBProvider, CommonVariables.ServerUrls(0), strentityidkey, CommonVariables.DBType)
                    If Not dtclientbrokeragecode Is Nothing Then
                        If dtclientbrokeragecode.Rows.Count = 0 Then
                            blnisclientrecorded = False
                        Else
                            blnisclientrecorded = True
                        End If
                    Else
                        blnisclientrecorded = False
                    End If
                Else
                    blnisclientrecorded = False
                End If
                ' Clears the first lookup's result so the slab base lookup below starts from an
                ' empty table.
                dtclientbrokeragecode = Nothing
                qrystr = ""
                ' From the second client on, each of the five query strings gets a comma before
                ' the next fragment. For "C1, C2", the C2 fragment is therefore placed after a
                ' comma that follows the C1 fragment.
                If iClient > 0 Then
                    insertQry += ","
                    contractnoteqry += ","
                    turnoverqry += ","
                    deliveryqry += ","
                    carryforwardqry += ","
                End If
                qrystr = ""
                qrystr += " SELECT RRM_BROKSLABBASE FROM ACCOUNTS_BROKERAGE"
                ' Looks the client up by RRM_CODE, not RRM_CLIENT_CODE, to read the slab base code
                ' whose rows act as the fallback rates.
                qrystr = qrystr & " WHERE RRM_CODE='" & EscapeSqlValue(Trim(Client(iClient))) & "'"
                qrystr = qrystr & " AND RRM_FIRMNO='" & EscapeSqlValue(ccboFirmnumber.Text) & "'"
                If CommonVariables.DBType = "ORACLE" Then
                    CommonVariables.SqlNonce = CStr(Rnd())
                    qrystr = qrystr & " --" & CommonVariables.SqlNonce
                    CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Query, "Query:" & qrystr)
                    qrystr = CCMService.Common.CommonCryptoEngine.EncryptSql(qrystr, "SQL_KEY_PLACEHOLDER")
                    CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Query, "Entry:" & qrystr)
                End If
                dtclientbrokeragecode = CRMClass.FillGridBySP(qrystr, CommonVariables.DBConn, CommonVariables.DBProvider, CommonVariables.ServerUrls(0), strentityidkey, CommonVariables.DBType)
                ' If this lookup returns Nothing, strbrokslabbase keeps its value from the
                ' previous client. With zero rows it becomes an empty string, and the fallback
                ' fragments then match RRM_CODE=''.
                If Not dtclientbrokeragecode Is Nothing Then
                    If dtclientbrokeragecode.Rows.Count > 0 Then
                        strbrokslabbase = dtclientbrokeragecode.Rows(0)("RRM_BROKSLABBASE").ToString()
                    Else
                        strbrokslabbase = ""
                    End If
                End If

                ' Jobbing-order rows, shown in grconldjobbingbrokerage. For a client without its
                ' own rates, the slab base rows are selected and relabeled: with client C2 and
                ' slab base S1, rows of S1 come back with RRM_CODE 'C2'. The fallback branch also
                ' requires RRM_BROKSLABBASE to be non-null.
                If blnisclientrecorded = False Then
                    insertQry = insertQry & " SELECT '" & EscapeSqlValue(Client(iClient)) & "' AS RRM_CODE, RRM_ROWTYPE, RRM_ROWNO,"
                    insertQry += " RRM_CATEGORY, RRM_COMPANY_CODE, RRM_EXCHANGECODE,"
                    insertQry += " RRM_BROKSLABBASE, RRM_FIRMNO FROM ACCOUNTS_BROKERAGE"
                    insertQry = insertQry & " WHERE RRM_CODE='" & EscapeSqlValue(strbrokslabbase) & "'"
                    insertQry += " AND RRM_ROWTYPE=1"
                    insertQry += " AND RRM_INPUTTYPE='JOBBING_ORDER'"
                    insertQry += " AND RRM_BROKSLABBASE IS NOT NULL"
                    insertQry = insertQry & " AND RRM_FIRMNO='" & EscapeSqlValue(ccboFirmnumber.Text) & "'"
                    insertQry = insertQry & " AND RRM_FIRMNO='" & EscapeSqlValue(ccboFirmnumber.Text) & "'"
                    insertQry = insertQry & " AND RRM_FIRMNO='" & EscapeSqlValue(ccboFirmnumber.Text) & "'"
                Else
                    ' The client has its own rates, so its own rows with RRM_ROWTYPE=1 are
                    ' selected as they are stored.
                    insertQry += " SELECT RRM_CODE, RRM_ROWTYPE, RRM_ROWNO,"
                    insertQry += " RRM_CATEGORY, RRM_COMPANY_CODE, RRM_EXCHANGECODE,"
                    insertQry += " RRM_BROKSLABBASE, RRM_FIRMNO FROM ACCOUNTS_BROKERAGE"
                    insertQry += " WHERE RRM_ROWTYPE=1"
                    insertQry = insertQry & " AND RRM_CODE='" & EscapeSqlValue(Client(iClient)) & "'"
                    insertQry += " AND RRM_INPUTTYPE='JOBBING_ORDER'"
                    insertQry = insertQry & " AND RRM_FIRMNO='" & EscapeSqlValue(ccboFirmnumber.Text) & "'"
                    insertQry = insertQry & " AND RRM_FIRMNO='" & EscapeSqlValue(ccboFirmnumber.Text) & "'"
                End If
                ' The jobbing query is finished only on the last client, so the nonce, logging and
                ' encryption are applied once to the whole joined string. Encrypting it inside the
                ' loop at an earlier client would garble the fragments added after it.
                If CommonVariables.DBType = "ORACLE" AndAlso iClient = Client.Length - 1 Then
                    CommonVariables.SqlNonce = CStr(Rnd())
                    insertQry = insertQry & " --" & CommonVariables.SqlNonce
                    CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Query, "Query:" & insertQry)
                    insertQry = CCMService.Common.CommonCryptoEngine.EncryptSql(insertQry, "SQL_KEY_PLACEHOLDER")
                    CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Query, "Entry:" & insertQry)
                End If
                qrystr = ""
                ' Rows with input type INST_EXTRA, built the same way and shown later in
                ' grconldextrabrokerage.
                If blnisclientrecorded = False Then
                    carryforwardqry = carryforwardqry & " SELECT '" & EscapeSqlValue(Client(iClient)) & "' AS RRM_CODE, RRM_ROWTYPE, RRM_ROWNO,"
                    carryforwardqry += " RRM_CATEGORY, RRM_COMPANY_CODE, RRM_EXCHANGECODE,"
                    carryforwardqry += " RRM_BROKSLABBASE, RRM_FIRMNO FROM ACCOUNTS_BROKERAGE"
                    carryforwardqry = carryforwardqry & " WHERE RRM_CODE='" & EscapeSqlValue(strbrokslabbase) & "'"
                    carryforwardqry += " AND RRM_ROWTYPE=1"
                    carryforwardqry += " AND RRM_INPUTTYPE='INST_EXTRA'"
                    carryforwardqry += " AND RRM_BROKSLABBASE IS NOT NULL"
                    carryforwardqry = carryforwardqry & " AND RRM_FIRMNO='" & EscapeSqlValue(ccboFirmnumber.Text) & "'"
                    carryforwardqry = carryforwardqry & " AND RRM_FIRMNO='" & EscapeSqlValue(ccboFirmnumber.Text) & "'"
                    carryforwardqry = carryforwardqry & " AND RRM_FIRMNO='" & EscapeSqlValue(ccboFirmnumber.Text) & "'"
                Else
                    carryforwardqry += " SELECT RRM_CODE, RRM_ROWTYPE, RRM_ROWNO,"
                    carryforwardqry += " RRM_CATEGORY, RRM_COMPANY_CODE, RRM_EXCHANGECODE,"
                    carryforwardqry += " RRM_BROKSLABBASE, RRM_FIRMNO FROM ACCOUNTS_BROKERAGE"
                    carryforwardqry += " WHERE RRM_ROWTYPE=1"
                    carryforwardqry = carryforwardqry & " AND RRM_CODE='" & EscapeSqlValue(Client(iClient)) & "'"
                    carryforwardqry += " AND RRM_INPUTTYPE='INST_EXTRA'"
                    carryforwardqry = carryforwardqry & " AND RRM_FIRMNO='" & EscapeSqlValue(ccboFirmnumber.Text) & "'"
                    carryforwardqry = carryforwardqry & " AND RRM_FIRMNO='" & EscapeSqlValue(ccboFirmnumber.Text) & "'"
                End If
                qrystr = ""
                ' Rows with input type INST_DELIVERY, shown later in grconlddeliverybrokerage.
                If blnisclientrecorded = False Then
                    contractnoteqry = contractnoteqry & " SELECT '" & EscapeSqlValue(Client(iClient)) & "' AS RRM_CODE, RRM_ROWTYPE, RRM_ROWNO,"
                    contractnoteqry += " RRM_CATEGORY, RRM_COMPANY_CODE, RRM_EXCHANGECODE,"
                    contractnoteqry += " RRM_BROKSLABBASE, RRM_FIRMNO FROM ACCOUNTS_BROKERAGE"
                    contractnoteqry = contractnoteqry & " WHERE RRM_CODE='" & EscapeSqlValue(strbrokslabbase) & "'"
                    contractnoteqry += " AND RRM_ROWTYPE=1"
                    contractnoteqry += " AND RRM_INPUTTYPE='INST_DELIVERY'"
                    contractnoteqry += " AND RRM_BROKSLABBASE IS NOT NULL"
                    contractnoteqry = contractnoteqry & " AND RRM_FIRMNO='" & EscapeSqlValue(ccboFirmnumber.Text) & "'"
                    contractnoteqry = contractnoteqry & " AND RRM_FIRMNO='" & EscapeSqlValue(ccboFirmnumber.Text) & "'"
                    contractnoteqry = contractnoteqry & " AND RRM_FIRMNO='" & EscapeSqlValue(ccboFirmnumber.Text) & "'"
                Else
                    contractnoteqry += " SELECT RRM_CODE, RRM_ROWTYPE, RRM_ROWNO,"
                    contractnoteqry += " RRM_CATEGORY, RRM_COMPANY_CODE, RRM_EXCHANGECODE,"
                    contractnoteqry += " RRM_BROKSLABBASE, RRM_FIRMNO FROM ACCOUNTS_BROKERAGE"
                    contractnoteqry += " WHERE RRM_ROWTYPE=1"
                    contractnoteqry = contractnoteqry & " AND RRM_CODE='" & EscapeSqlValue(Client(iClient)) & "'"
                    contractnoteqry += " AND RRM_INPUTTYPE='INST_DELIVERY'"
                    contractnoteqry = contractnoteqry & " AND RRM_FIRMNO='" & EscapeSqlValue(ccboFirmnumber.Text) & "'"
                    contractnoteqry = contractnoteqry & " AND RRM_FIRMNO='" & EscapeSqlValue(ccboFirmnumber.Text) & "'"
                End If
                qrystr = ""
                ' Rows with input type INST_TURNOVER, shown later in grconldturnoverbrokerage.
                If blnisclientrecorded = False Then
                    deliveryqry = deliveryqry & " SELECT '" & EscapeSqlValue(Client(iClient)) & "' AS RRM_CODE, RRM_ROWTYPE, RRM_ROWNO,"
                    deliveryqry += " RRM_CATEGORY, RRM_COMPANY_CODE, RRM_EXCHANGECODE,"
                    deliveryqry += " RRM_BROKSLABBASE, RRM_FIRMNO FROM ACCOUNTS_BROKERAGE"
                    deliveryqry = deliveryqry & " WHERE RRM_CODE='" & EscapeSqlValue(strbrokslabbase) & "'"
                    deliveryqry += " AND RRM_ROWTYPE=1"
                    deliveryqry += " AND RRM_INPUTTYPE='INST_TURNOVER'"
                    deliveryqry += " AND RRM_BROKSLABBASE IS NOT NULL"
                    deliveryqry = deliveryqry & " AND RRM_FIRMNO='" & EscapeSqlValue(ccboFirmnumber.Text) & "'"
                    deliveryqry = deliveryqry & " AND RRM_FIRMNO='" & EscapeSqlValue(ccboFirmnumber.Text) & "'"
                    deliveryqry = deliveryqry & " AND RRM_FIRMNO='" & EscapeSqlValue(ccboFirmnumber.Text) & "'"
                Else
                    deliveryqry += " SELECT RRM_CODE, RRM_ROWTYPE, RRM_ROWNO,"
                    deliveryqry += " RRM_CATEGORY, RRM_COMPANY_CODE, RRM_EXCHANGECODE,"
                    deliveryqry += " RRM_BROKSLABBASE, RRM_FIRMNO FROM ACCOUNTS_BROKERAGE"
                    deliveryqry += " WHERE RRM_ROWTYPE=1"
                    deliveryqry = deliveryqry & " AND RRM_CODE='" & EscapeSqlValue(Client(iClient)) & "'"
                    deliveryqry += " AND RRM_INPUTTYPE='INST_TURNOVER'"
                    deliveryqry = deliveryqry & " AND RRM_FIRMNO='" & EscapeSqlValue(ccboFirmnumber.Text) & "'"
                    deliveryqry = deliveryqry & " AND RRM_FIRMNO='" & EscapeSqlValue(ccboFirmnumber.Text) & "'"
                End If
                qrystr = ""
                ' Rows with input type INST_CARRYFORWARD, shown later in
                ' grconldcarryforwardbrokerage. Only this fallback branch uses DISTINCT and also
                ' requires RRM_ROWNO>0 and a non-null RRM_CODE.
                If blnisclientrecorded = False Then
                    turnoverqry = turnoverqry & " SELECT DISTINCT '" & EscapeSqlValue(Client(iClient)) & "' AS RRM_CODE, RRM_ROWTYPE, RRM_ROWNO,"
                    turnoverqry += " RRM_CATEGORY, RRM_COMPANY_CODE, RRM_EXCHANGECODE,"
                    turnoverqry += " RRM_BROKSLABBASE, RRM_FIRMNO FROM ACCOUNTS_BROKERAGE"
                    turnoverqry = turnoverqry & " WHERE RRM_CODE='" & EscapeSqlValue(strbrokslabbase) & "'"
                    turnoverqry += " AND RRM_ROWTYPE=1"
                    turnoverqry += " AND RRM_INPUTTYPE='INST_CARRYFORWARD'"
                    turnoverqry += " AND RRM_BROKSLABBASE IS NOT NULL"
                    turnoverqry = turnoverqry & " AND RRM_FIRMNO='" & EscapeSqlValue(ccboFirmnumber.Text) & "'"
                    turnoverqry = turnoverqry & " AND RRM_FIRMNO='" & EscapeSqlValue(ccboFirmnumber.Text) & "'"
                    turnoverqry = turnoverqry & " AND RRM_FIRMNO='" & EscapeSqlValue(ccboFirmnumber.Text) & "'"
                    turnoverqry = turnoverqry & " AND RRM_FIRMNO='" & EscapeSqlValue(ccboFirmnumber.Text) & "'"
                    turnoverqry += " AND RRM_ROWNO>0"
                    turnoverqry += " AND RRM_CODE IS NOT NULL"
                Else
                    turnoverqry += " SELECT RRM_CODE, RRM_ROWTYPE, RRM_ROWNO,"
                    turnoverqry += " RRM_CATEGORY, RRM_COMPANY_CODE, RRM_EXCHANGECODE,"
                    turnoverqry += " RRM_BROKSLABBASE, RRM_FIRMNO FROM ACCOUNTS_BROKERAGE"
                    turnoverqry += " WHERE RRM_ROWTYPE=1"
                    turnoverqry = turnoverqry & " AND RRM_CODE='" & EscapeSqlValue(Client(iClient)) & "'"
                    turnoverqry += " AND RRM_INPUTTYPE='INST_CARRYFORWARD'"
                    turnoverqry = turnoverqry & " AND RRM_FIRMNO='" & EscapeSqlValue(ccboFirmnumber.Text) & "'"
                    turnoverqry = turnoverqry & " AND RRM_FIRMNO='" & EscapeSqlValue(ccboFirmnumber.Text) & "'"
                End If
            Next

            ' The jobbing result is kept in the dtbrokerage field, unlike the other four, which
            ' use the local table. The grid is cleared after the fetch and rebound only when rows
            ' come back.
            dtbrokerage = CRMClass.FillGridBySP(insertQry, CommonVariables.DBConn, CommonVariables.DBProvider, CommonVariables.ServerUrls(0), strentityidkey, CommonVariables.DBType)
            grconldjobbingbrokerage.DataSource = Nothing
            If Not dtbrokerage Is Nothing Then
                If dtbrokerage.Rows.Count > 0 Then
                    grconldjobbingbrokerage.DataSource = dtbrokerage.DefaultView
                    CommonVariables.FormatGridColumns(grvwldjobbingbrokerage)
                End If

            End If
            dtclientbrokeragecode = Nothing

            ' Unlike the jobbing query, the other four strings are finished after the loop. Each
            ' gets its own nonce, logging and encryption just before it runs.
            If CommonVariables.DBType = "ORACLE" Then
                CommonVariables.SqlNonce = CStr(Rnd())
                carryforwardqry = carryforwardqry & " --" & CommonVariables.SqlNonce
                CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Query, "Query:" & carryforwardqry)
                carryforwardqry = CCMService.Common.CommonCryptoEngine.EncryptSql(carryforwardqry, "SQL_KEY_PLACEHOLDER")
                CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Query, "Entry:" & carryforwardqry)
            End If
            ' Each of the remaining grids is cleared before its query runs. An empty or Nothing
            ' result therefore leaves it blank, not showing the previous client's rows.
            grconldextrabrokerage.DataSource = Nothing
            dtclientbrokeragecode = CRMClass.FillGridBySP(carryforwardqry, CommonVariables.DBConn, CommonVariables.DBProvider, CommonVariables.ServerUrls(0), strentityidkey, CommonVariables.DBType)
            If Not dtclientbrokeragecode Is Nothing Then
                If dtclientbrokeragecode.Rows.Count > 0 Then
                    grconldextrabrokerage.DataSource = dtclientbrokeragecode.DefaultView
                    CommonVariables.FormatGridColumns(grvwextrabrokerage)
                End If

            End If
            dtclientbrokeragecode = Nothing


            ' Finishes the INST_DELIVERY query in the same way for grconlddeliverybrokerage.
            If CommonVariables.DBType = "ORACLE" Then
                CommonVariables.SqlNonce = CStr(Rnd())
                contractnoteqry = contractnoteqry & " --" & CommonVariables.SqlNonce
                CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Query, "Query:" & contractnoteqry)
                contractnoteqry = CCMService.Common.CommonCryptoEngine.EncryptSql(contractnoteqry, "SQL_KEY_PLACEHOLDER")
                CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Query, "Entry:" & contractnoteqry)
            End If
            grconlddeliverybrokerage.DataSource = Nothing
            dtclientbrokeragecode = CRMClass.FillGridBySP(contractnoteqry, CommonVariables.DBConn, CommonVariables.DBProvider, CommonVariables.ServerUrls(0), strentityidkey, CommonVariables.DBType)
            If Not dtclientbrokeragecode Is Nothing Then
                If dtclientbrokeragecode.Rows.Count > 0 Then
                    grconlddeliverybrokerage.DataSource = dtclientbrokeragecode.DefaultView
                    CommonVariables.FormatGridColumns(grvwlddeliverybrokerage)
                End If

            End If
            dtclientbrokeragecode = Nothing

            ' Finishes the INST_TURNOVER query, which is held in deliveryqry, for
            ' grconldturnoverbrokerage.
            If CommonVariables.DBType = "ORACLE" Then
                CommonVariables.SqlNonce = CStr(Rnd())
                deliveryqry = deliveryqry & " --" & CommonVariables.SqlNonce
                CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Query, "Query:" & deliveryqry)
                deliveryqry = CCMService.Common.CommonCryptoEngine.EncryptSql(deliveryqry, "SQL_KEY_PLACEHOLDER")
                CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Query, "Entry:" & deliveryqry)
            End If
            grconldturnoverbrokerage.DataSource = Nothing
            dtclientbrokeragecode = CRMClass.FillGridBySP(deliveryqry, CommonVariables.DBConn, CommonVariables.DBProvider, CommonVariables.ServerUrls(0), strentityidkey, CommonVariables.DBType)
            If Not dtclientbrokeragecode Is Nothing Then
                If dtclientbrokeragecode.Rows.Count > 0 Then
                    grconldturnoverbrokerage.DataSource = dtclientbrokeragecode.DefaultView
                    CommonVariables.FormatGridColumns(grvwldturnoverbrokerage)
                End If

            End If
            dtclientbrokeragecode = Nothing


            ' Finishes the INST_CARRYFORWARD query, which is held in turnoverqry, for
            ' grconldcarryforwardbrokerage.
            If CommonVariables.DBType = "ORACLE" Then
                CommonVariables.SqlNonce = CStr(Rnd())
                turnoverqry = turnoverqry & " --" & CommonVariables.SqlNonce
                CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Query, "Query:" & turnoverqry)
                turnoverqry = CCMService.Common.CommonCryptoEngine.EncryptSql(turnoverqry, "SQL_KEY_PLACEHOLDER")
                CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Query, "Entry:" & turnoverqry)
            End If
            grconldcarryforwardbrokerage.DataSource = Nothing
            ' FormatGridColumns is called only when the grid has rows bound to it, the same as for
            ' the other four grids.
            dtclientbrokeragecode = CRMClass.FillGridBySP(turnoverqry, CommonVariables.DBConn, CommonVariables.DBProvider, CommonVariables.ServerUrls(0), strentityidkey, CommonVariables.DBType)
            If Not dtclientbrokeragecode Is Nothing Then
                If dtclientbrokeragecode.Rows.Count > 0 Then
                    grconldcarryforwardbrokerage.DataSource = dtclientbrokeragecode.DefaultView
                    CommonVariables.FormatGridColumns(grvwldcarryforbrokerage)
                End If

            End If
            dtclientbrokeragecode = Nothing

        Catch ex As Exception
            If Regex.IsMatch(ex.StackTrace, "line\s\d+", RegexOptions.None, TimeSpan.FromSeconds(1)) Then
                If Val(Regex.Match(ex.StackTrace, "line\s\d+", RegexOptions.None, TimeSpan.FromSeconds(1)).Index) > 0 Then
                    stackIndex = CInt(Regex.Match(ex.StackTrace, "line\s\d+", RegexOptions.None, TimeSpan.FromSeconds(1)).Value.Substring(5))
                End If
            End If
            ' Shows the error text, the current method's name and the line number, which is 0 when
            ' none was found. The dialog result is not used, and the method returns normally.
            Dim r As DialogResult = XtraMessageBox.Show(Me, "Error in Inter branch must agree saving" & ex.Message & "in method..MethodName=[" & System.Reflection.MethodBase.GetCurrentMethod().Name & "]...at line no=" & stackIndex, "CRM")
        Finally
        End Try
    End Sub

    ''' <summary>
    ''' Doubles each single quote so the value can sit inside a quoted SQL literal; for example,
    ''' O'Neil becomes O''Neil. Every client code, slab base and firm number put into this method's
    ''' queries passes through it.
    ''' </summary>
    Private Shared Function EscapeSqlValue(ByVal value As String) As String
        Return Replace(value, "'", "''")
    End Function

End Class
