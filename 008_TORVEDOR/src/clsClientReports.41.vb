' Builds Oracle PL/SQL script text for client reports by joining fixed lines, caller filter values
' and fragments read from StringResources, and returns the text without running it. Both functions
' take the same parameter list. Each one quotes the date range and client bounds into SQL
' literals, adds extra text for a few menu indexes or client-selection modes, and can encrypt the
' script before returning it. The encryption step runs only when gcKSINSQL is 1.
Imports Oracle.ManagedDataAccess.Client
Imports CCMService.Common
Imports Resources

Partial Public Class clsClientReports

    ''' <summary>
    ''' Builds a script with two blocks that declare the same variables. Each block counts ccmast
    ''' rows whose cclabel falls in the date range, using a different half of p_cReportcond as the
    ''' extra condition. A menu index of 22 or 23 adds an index-specific fragment to each block; any
    ''' other index adds nothing there.
    ''' </summary>
    Public Function getComRpttracker(ByVal p_cdpid As String,
                             ByVal p_nMenuindex As Integer,
                             ByVal p_cFilename As String,
                             ByVal p_cOutputoption As String,
                             ByVal p_cFromDate As String,
                             ByVal p_cTodate As String,
                             ByVal p_nEntireClient As Integer,
                             ByVal p_cClientSelection As String,
                             ByVal p_cClientFrom As String,
                             ByVal p_cClientTo As String,
                             ByVal p_cUdsstr As String,
                             ByVal p_cUdscond As String,
                             ByVal p_cReportcond As String,
                             ByVal p_cLocalOutput As String,
                             ByVal p_cServeroutput As String,
                             ByVal p_cUserId As String,
                             ByVal p_cUserPassword As String,
                             ByVal p_cDatabaseString As String, Optional gcKSINSQL As String = Nothing) As String
        Dim gcSPLSQL As String = ""
        Dim p_cAddsql As String = ""
        Dim p_Err As Boolean = False

        ' p_cReportcond must be non-null and contain at least one "|", or reading rptconds(1)
        ' throws. For "X|Y", the first block gets X and the second gets Y. Any text after a second
        ' "|" is ignored.
        Dim rptconds As String() = p_cReportcond.Split("|"c)
        rptconds(0) += p_cAddsql
        rptconds(1) += p_cAddsql

        gcSPLSQL = ""
        gcSPLSQL += "--Script for Trackers Revival in ClientReports " + Environment.NewLine
        gcSPLSQL += "SET SERVEROUTPUT ON;" + Environment.NewLine
        gcSPLSQL += "DECLARE" + Environment.NewLine
        gcSPLSQL += "	 V_CDPID varchar2(50);" + Environment.NewLine
        gcSPLSQL += "    V_COMPFROM varchar2(50);" + Environment.NewLine
        gcSPLSQL += "    V_COMPTO varchar2(50);" + Environment.NewLine
        gcSPLSQL += "    N_MENUINDEX number;" + Environment.NewLine
        gcSPLSQL += "    C_FROMDATE char(30);" + Environment.NewLine
        gcSPLSQL += "    C_TODATE char(30);" + Environment.NewLine
        gcSPLSQL += "    V_ALLCL char(1);" + Environment.NewLine
        gcSPLSQL += "    V_CLIENTSELECTION varchar2(150);" + Environment.NewLine
        gcSPLSQL += "    V_REPORTCOND VARCHAR2(1000);" + Environment.NewLine
        gcSPLSQL += "    V_VALID CHAR(2);" + Environment.NewLine
        gcSPLSQL += "    V_GOUTPUTFILE varchar2(150);" + Environment.NewLine
        gcSPLSQL += "    ZCOUNT number;" + Environment.NewLine
        gcSPLSQL += "    N_CHECK NUMBER;" + Environment.NewLine
        ' Single quotes in the dates are doubled so each date stays one SQL literal. For example,
        ' 2024'01 becomes '2024''01'. The block's report condition is appended straight after the
        ' closing quote, so it must begin with its own connector, such as " AND ...".
        gcSPLSQL = gcSPLSQL + "SELECT COUNT(*) INTO N_CHECK FROM ccmast WHERE cclabel BETWEEN '" + Replace(p_cFromDate, "'", "''") + "' AND '" + Replace(p_cTodate, "'", "''") + "'" + rptconds(0)
        gcSPLSQL += StringResources.ReadString(514112)
        If p_nMenuindex = 22 Then
            gcSPLSQL += StringResources.ReadString(1322224)
        ElseIf p_nMenuindex = 23 Then
            gcSPLSQL += StringResources.ReadString(1322295)
        End If
        ' The resource text here ends the first block, so the SET SERVEROUTPUT and DECLARE lines
        ' that follow start the second block.
        gcSPLSQL += StringResources.ReadString(1322366)
        gcSPLSQL += "SET SERVEROUTPUT ON;" + Environment.NewLine
        gcSPLSQL += "DECLARE" + Environment.NewLine
        gcSPLSQL += "	 V_CDPID varchar2(50);" + Environment.NewLine
        gcSPLSQL += "    V_COMPFROM varchar2(50);" + Environment.NewLine
        gcSPLSQL += "    V_COMPTO varchar2(50);" + Environment.NewLine
        gcSPLSQL += "    N_MENUINDEX number;" + Environment.NewLine
        gcSPLSQL += "    C_FROMDATE char(30);" + Environment.NewLine
        gcSPLSQL += "    C_TODATE char(30);" + Environment.NewLine
        gcSPLSQL += "    V_ALLCL char(1);" + Environment.NewLine
        gcSPLSQL += "    V_CLIENTSELECTION varchar2(150);" + Environment.NewLine
        gcSPLSQL += StringResources.ReadString(1322477)
        gcSPLSQL += "    V_VALID CHAR(2);" + Environment.NewLine
        gcSPLSQL += StringResources.ReadString(246060)
        gcSPLSQL = gcSPLSQL + "SELECT COUNT(*) INTO N_CHECK FROM ccmast WHERE cclabel BETWEEN '" + Replace(p_cFromDate, "'", "''") + "' AND '" + Replace(p_cTodate, "'", "''") + "'" + rptconds(1)
        gcSPLSQL += StringResources.ReadString(514112)
        If p_nMenuindex = 22 Then
            gcSPLSQL += StringResources.ReadString(1322224)
        ElseIf p_nMenuindex = 23 Then
            gcSPLSQL += StringResources.ReadString(1322295)
        End If

        ' The comparison converts the string, so "1" matches. Nothing (the default) or any other
        ' value returns the plain script. On a match, a comment line with a Rnd value is added, so
        ' each call's text differs. Both the plain and the encrypted script go to the Report log
        ' before the encrypted text is returned.
        If gcKSINSQL = 1 Then
            _randomSuffix = Rnd()
            gcSPLSQL += "-- " + _randomSuffix

            Logger.WriteLog(LogCategory.Report, "Unencrypted PL/SQL to be executed: " + gcSPLSQL)
            gcSPLSQL = CommonCryptoEngine.EncryptSql(gcSPLSQL, "Getting Encrypted Query from Method")
            Logger.WriteLog(LogCategory.Report, "Encrypted PL/SQL to be executed: " + gcSPLSQL)
        End If
        Return gcSPLSQL


    End Function
    ''' <summary>
    ''' Builds a client filter plus a cclabel date range, then inserts that same filter after each
    ''' of two sequences of resource fragments. Whatever the resources hold must accept the filter
    ''' text where it is placed.
    ''' </summary>
    Public Function getComRptInventory(ByVal p_cdpid As String,
                             ByVal p_nMenuindex As Integer,
                             ByVal p_cFilename As String,
                             ByVal p_cOutputoption As String,
                             ByVal p_cFromDate As String,
                             ByVal p_cTodate As String,
                             ByVal p_nEntireClient As Integer,
                             ByVal p_cClientSelection As String,
                             ByVal p_cClientFrom As String,
                             ByVal p_cClientTo As String,
                             ByVal p_cUdsstr As String,
                             ByVal p_cUdscond As String,
                             ByVal p_cReportcond As String,
                             ByVal p_cLocalOutput As String,
                             ByVal p_cServeroutput As String,
                             ByVal p_cUserId As String,
                             ByVal p_cUserPassword As String,
                             ByVal p_cDatabaseString As String, Optional gcKSINSQL As String = Nothing) As String
        Dim gcSPLSQL As String = ""
        Dim p_cAddsql As String = ""
        Dim p_Err As Boolean = False

        '--Forming condition based on client selection.
        If p_cReportcond IsNot Nothing Then
            ' Strips one resource-defined substring from the report condition before it is reused.
            ' A null condition skips this step and adds nothing at the later concatenation.
            p_cReportcond = p_cReportcond.Replace(StringResources.ReadString(574091), "")
        End If
        Dim p_cAddSql1 As String = ""
        ' A client filter is built only when p_nEntireClient is 0. With any other value, the
        ' filter holds just the report condition and the date range.
        If p_nEntireClient = 0 Then 'Particular Client
            If p_cClientSelection = "C" Then
                If (p_cClientFrom.Trim <> "" And p_cClientTo.Trim <> "") Then
                    ' The "C" and "R" modes add a filter only when both bounds are non-blank after
                    ' trimming; one blank bound drops the filter. p_cClientFrom and p_cClientTo
                    ' must not be Nothing here, because Trim is called on them.
                    p_cAddSql1 = p_cAddSql1 + " and A.cccode Between '" & Replace(p_cClientFrom, "'", "''") & "'   AND "
                    p_cAddSql1 = p_cAddSql1 + "    '" & Replace(p_cClientTo, "'", "''") & "' "
                End If
            ElseIf p_cClientSelection = "R" Then
                If (p_cClientFrom.Trim <> "" And p_cClientTo.Trim <> "") Then
                    ' Compares only the first character of cccode. For example, from "A" and to
                    ' "C" produce " and substr(A.cccode,1,1) Between 'A'   AND     'C' ", which
                    ' matches codes starting with A, B or C.
                    p_cAddSql1 = p_cAddSql1 + " and substr(A.cccode,1,1) Between '" & Replace(p_cClientFrom, "'", "''") & "'   AND "
                    p_cAddSql1 = p_cAddSql1 + "    '" & Replace(p_cClientTo, "'", "''") & "' "
                End If
            ElseIf (p_cClientSelection = "U") Then
                If (p_cUdsstr.Trim <> "") Then
                    ' Picks the operator from p_cUdscond: blank gives " IS null ", exactly "IS
                    ' Null" gives " IS Not null", and anything else gives " In ". Then "(" and the
                    ' trimmed p_cUdsstr are appended in every case. p_cUdsstr therefore has to
                    ' supply the rest of the expression.
                    p_cAddSql1 = p_cAddSql1 & IIf(p_cUdscond.Trim = "", " IS null ", IIf(p_cUdscond.Trim = "IS Null", " IS Not null", " In "))
                    p_cAddSql1 = p_cAddSql1 + "(" + p_cUdsstr.Trim
                End If
            End If
        End If

        ' The report condition goes after the client filter and before the date range. Its text
        ' must therefore begin with its own connector.
        p_cAddSql1 += p_cReportcond

        ' The date range is applied to ccmast.cclabel, with quotes doubled as in the tracker
        ' script.
        p_cAddSql1 = p_cAddSql1 + " AND ccmast.cclabel  Between '" & Replace(p_cFromDate, "'", "''") & "'"
        p_cAddSql1 = p_cAddSql1 + "   AND '" & Replace(p_cTodate, "'", "''") & "'"


        gcSPLSQL = ""
        gcSPLSQL += StringResources.ReadString(1322822)
        gcSPLSQL += StringResources.ReadString(1323092)
        gcSPLSQL += StringResources.ReadString(1323278)
        gcSPLSQL += StringResources.ReadString(1323450)
        gcSPLSQL += StringResources.ReadString(1323535)
        gcSPLSQL += StringResources.ReadString(1323693)
        gcSPLSQL += StringResources.ReadString(1323875)
        gcSPLSQL += StringResources.ReadString(1323970)
        gcSPLSQL += StringResources.ReadString(1324091)
        gcSPLSQL += p_cAddSql1
        gcSPLSQL += StringResources.ReadString(788754)
        gcSPLSQL += StringResources.ReadString(1324172)
        gcSPLSQL += StringResources.ReadString(1323092)
        gcSPLSQL += StringResources.ReadString(1323278)
        gcSPLSQL += StringResources.ReadString(1324440)
        gcSPLSQL += StringResources.ReadString(1323535)
        gcSPLSQL += StringResources.ReadString(1323693)
        gcSPLSQL += StringResources.ReadString(1323875)
        gcSPLSQL += StringResources.ReadString(1323970)
        gcSPLSQL += StringResources.ReadString(127237)
        gcSPLSQL += StringResources.ReadString(1324612)
        gcSPLSQL += StringResources.ReadString(1324719)
        ' The second fragment sequence ends with the same filter, so both parts of the script
        ' select the same clients and dates.
        gcSPLSQL += p_cAddSql1

        ' Uses the same encrypt-and-log path as the tracker builder: only a gcKSINSQL that
        ' converts to 1 gets the Rnd comment and encryption.
        If gcKSINSQL = 1 Then
            _randomSuffix = Rnd()
            gcSPLSQL += "-- " + _randomSuffix

            Logger.WriteLog(LogCategory.Report, "Unencrypted PL/SQL to be executed: " + gcSPLSQL)
            gcSPLSQL = CommonCryptoEngine.EncryptSql(gcSPLSQL, "Getting Encrypted Query from Method")
            Logger.WriteLog(LogCategory.Report, "Encrypted PL/SQL to be executed: " + gcSPLSQL)
        End If


        Return gcSPLSQL


    End Function
End Class
