' Builds the text of a multi-statement Oracle SQL script for a client report and returns it
' without running it. The selection number chooses the script. Selection 1 builds a date header, a
' client filter, a temporary-table definition and two insert blocks. Selection 2 builds a select
' over that temporary table when the output option is "O". Text inputs pass through the quoting
' helper before they are embedded. When the optional flag matches a fixed value, a random suffix
' is appended and the script is logged, encrypted through the common crypto engine and logged
' again.
Imports Oracle.ManagedDataAccess.Client
Imports Oracle.ManagedDataAccess.Types
Imports CCMService.Common

Partial Public Class clsClientReports

    ''' <summary>
    ''' Doubles every single quote so the value can sit inside a quoted SQL literal, and turns
    ''' Nothing into an empty string; for example O'Hara becomes O''Hara. Callers add the
    ''' surrounding quotes themselves.
    ''' </summary>
    Private Shared Function SqlLiteral(ByVal value As String) As String
        Return If(value, "").Replace("'", "''")
    End Function
    ''' <summary>
    ''' Returns the built script as a string. For a selection other than 1 or 2, or for 2 with an
    ''' output option other than "O", the script text stays empty unless the flag branch appends its
    ''' suffix.
    ''' </summary>
    Function getComRptUti11(loclsconnect As clsconnection, ByVal tnAngleselection As Integer, ByVal p_cdpid As String, ByVal p_nMenuindex As Integer, ByVal p_cFilename As String, ByVal p_cOutputoption As String, ByVal p_cFromDate As String, ByVal p_cTodate As String, ByVal p_nEntireClient As Integer, ByVal p_cClientSelection As String, ByVal p_cClientFrom As String, ByVal p_cClientTo As String,
                                                    ByVal p_cUdsstr As String, ByVal p_cUdscond As String, ByVal p_cReportcond As String, ByVal p_cLocalOutput As String, ByVal p_cServeroutput As String, ByVal p_cUserId As String, ByVal p_cUserPassword As String, ByVal p_cDatabaseString As String, Optional ByVal gcKSINSQL As String = Nothing) As String
        Dim lcStrsql As String = ""
        ' lcUdscond collects the client filter built in pass 1; it starts empty, so a run with no
        ' filter adds nothing to the report conditions.
        Dim lcUdscond As String = "", lnKsin As Boolean = False
        ' Holds the report condition split on "|"; pieces 0 and 1 each get the client filter
        ' appended.
        Dim lcapi1_46 As String()
        Dim lcComndtls As String = ""

        Select Case tnAngleselection
            Case 1
                ' Runs exactly two passes. Pass 0 fills lcComndtls with the date header. Pass 1
                ' builds the filter and the script that uses lcComndtls, so the header must
                ' already exist when pass 1 reaches the table definition.
                For lnCnt = 0 To 1
                    If lnCnt = 0 Then
                        lcComndtls = ""
                        lcComndtls += "Select "
                        lcComndtls += "'" & SqlLiteral(p_cFromDate) & "' As DateFrom"
                        lcComndtls += ",'" & SqlLiteral(p_cTodate) & "' As DateTo"
                    Else
                        ' The client filter applies only when p_nEntireClient is 0; any other
                        ' value leaves lcUdscond empty.
                        If p_nEntireClient = 0 Then
                            ' "N" limits the client code to a range, and "A" limits the sequence
                            ' number to a range. Both bounds must be non-blank, or no range is
                            ' added.
                            If p_cClientSelection = "N" Then
                                If p_cClientFrom.Trim <> "" And p_cClientTo.Trim <> "" Then
                                    lcUdscond = lcUdscond + " And CL.Ccode Between  '" + SqlLiteral(p_cClientFrom) + "'"
                                    lcUdscond = lcUdscond + " And '" + SqlLiteral(p_cClientTo) + "'"
                                End If
                            ElseIf p_cClientSelection = "A" Then
                                If p_cClientFrom.Trim <> "" And p_cClientTo.Trim <> "" Then
                                    lcUdscond = lcUdscond + " And cl.CSeqnum Between  '" + SqlLiteral(p_cClientFrom) + "'"
                                    lcUdscond = lcUdscond + " And '" + SqlLiteral(p_cClientTo) + "'"
                                End If
                            ElseIf p_cClientSelection = "U" Then
                                If p_cUdsstr.Trim <> "" Then
                                    ' A blank connector or "And" opens " And (" and later closes
                                    ' it with ")"; any other connector gives " Or " with no
                                    ' parentheses. For example, with connector "Or" and condition
                                    ' "X=1", the result is " Or " + CR + "X=1".
                                    lcUdscond = lcUdscond & IIf(p_cUdscond.Trim = "", " And (", IIf(p_cUdscond.Trim = "And", " And (", " Or "))
                                    ' The user string is a SQL condition fragment, trimmed and
                                    ' placed after a carriage return.
                                    lcUdscond = lcUdscond + Chr(13) & p_cUdsstr.Trim & IIf(p_cUdscond.Trim = "" Or p_cUdscond.Trim = "And", ")", "")
                                End If
                            End If
                        End If
                        ' p_cReportcond must contain at least one "|" so that index 1 exists;
                        ' without it, the access two lines down throws.
                        lcapi1_46 = p_cReportcond.Split("|")
                        lcapi1_46(0) += lcUdscond
                        lcapi1_46(1) += lcUdscond

                        ' Creates the temporary table from the common details query, built from
                        ' the pass-0 header. On Commit Preserve Rows keeps its rows for the rest
                        ' of the session, across commits.
                        lcStrsql = "Create Global Temporary Table [20]Temp20"
                        lcStrsql += " On Commit Preserve Rows As " + getcommondetailsquery(False, lcComndtls, True) + ";"
                        ' First insert: amount and category columns get fixed zero or 'NA'
                        ' placeholders, and the keys and balance come from dbi_mast.
                        lcStrsql += "Insert Into Temp20 Select DISTINCT"
                        lcStrsql += " Value As Propertynumber,"
                        lcStrsql += "'NA' As ReportBasis,"
                        lcStrsql += "'NA' As ScheduleType,"
                        lcStrsql += "'NA' As Billingcategory,"
                        lcStrsql += "0.00 AS MS_BILLING,"
                        lcStrsql += "0.00 AS BILLING_AMT,"
                        lcStrsql += "0.00 AS RENT_CATE_RENT,"
                        lcStrsql += "0.00 AS RENT_CATE_TAXES,"
                        lcStrsql += "0.00 AS THRSLD_CATE_THRES,"
                        lcStrsql += "0.00 AS CAM_CATE_BASERENT,"
                        lcStrsql += "0.00 AS PERCENT_RENT,"
                        lcStrsql += "0.00 AS MS_AMOUNT,"
                        lcStrsql += "0.00 AS NTUCAMCONT,"
                        lcStrsql += "dbiCCode As Ccode,"
                        lcStrsql += "dbiAcctid As Acctid,"
                        lcStrsql += "dbiSeqnum As Invseqnum,"
                        lcStrsql += "Dbname As Dbname,"
                        lcStrsql += "Dbamtbal As Dbamtbal,"
                        lcStrsql += "To_Char(0.00) As RemitAmtToLac,"
                        lcStrsql += "To_Char(0.00) As RemitAmtFromLac,"
                        lcStrsql += "To_Char(0.00) As ManageFee,"
                        lcStrsql += "0.00 As BaseRent,"
                        lcStrsql += "0.00 As CamTax,"
                        lcStrsql += "Dbdate As Billsdate,"
                        lcStrsql += "' ' As Period"
                        lcStrsql += " From dbi_mast"
                        ' Rows with dbible 360 are kept only when dbName is 'Billing'; rows with
                        ' any other dbible are kept.
                        lcStrsql += " Where ((dbible = 360 And dbName = 'Billing') Or dbible <> 360)"
                        lcStrsql += " And dbiAcctid in (Select ACCTID From [20]Temp20)"
                        lcStrsql += " Union All"
                        lcStrsql += " Select "
                        lcStrsql += "Cpcode Ccode,"
                        lcStrsql += "cacctid From [20]Sel_Lsprop"
                        ' The union branch keeps a client code only when Mlpmas_Vw has a row for
                        ' it dated at that code's latest mvmaindt.
                        lcStrsql += " Where EXISTS(Select 1 From Mlpmas_Vw"
                        lcStrsql += " Where CL.Ccode=cpcode"
                        lcStrsql += " And mlpmas_vw.mvmaindt = (SELECT MAX(mvmaindt)"
                        lcStrsql += " From Mlpmas_Vw"
                        lcStrsql += " Where CPCODE=CL.CCODE)) "
                        lcStrsql += " GROUP BY ccode,cacctid"
                        ' Chr(13) separates the statements of the script.
                        lcStrsql += " Order By cacctid;" + Chr(13)
                        ' Date header followed by report condition piece 0, which now carries the
                        ' client filter.
                        lcStrsql += "Select '" + SqlLiteral(p_cFromDate) + "' As dfromDate,'" + SqlLiteral(p_cTodate) + "' As DateTo" + lcapi1_46(0)
                        ' Second insert: dbiBcode, dbiMstyp and the sequence number fill the
                        ' positions that the first insert filled with zero placeholders.
                        lcStrsql += "Insert Into [20]Temp20 Select "
                        lcStrsql += "0 AS Propertynumber,"
                        lcStrsql += "'NA' As ReportBasis,"
                        lcStrsql += "'NA' As ScheduleType,"
                        lcStrsql += "'NA' As Billingcategory,"
                        lcStrsql += " rm.dbiBcode,"
                        lcStrsql += " rm.dbiMstyp,"
                        lcStrsql += "0.00 AS RENT_CATE_RENT,"
                        lcStrsql += "0.00 AS RENT_CATE_TAXES,"
                        lcStrsql += " rm.dbiSeqnum as Voubil_no,"
                        lcStrsql += "0.00 AS PERCENT_RENT,"
                        lcStrsql += "0.00 AS MS_AMOUNT,"
                        lcStrsql += "0.00 AS NTUCAMCONT,"
                        lcStrsql += "dbiCCode As Ccode,"
                        lcStrsql += "dbiAcctid As Acctid,"
                        lcStrsql += "dbiSeqnum As Invseqnum,"
                        lcStrsql += "' ' As Period"
                        lcStrsql += " From dbi_mast"
                        lcStrsql += " Where ((dbible = 360 And dbName = 'Billing') Or dbible <> 360)"
                        lcStrsql += " And dbiAcctid in (Select ACCTID From [20]Temp20)"
                        lcStrsql += " Union All"
                        lcStrsql += " Select "
                        lcStrsql += "Cpcode Ccode,"
                        lcStrsql += "cacctid From [20]Sel_Lsprop"
                        lcStrsql += " Where EXISTS(Select 1 From Mlpmas_Vw"
                        lcStrsql += " Where CL.Ccode=cpcode"
                        lcStrsql += " And mlpmas_vw.mvmaindt = (SELECT MAX(mvmaindt)"
                        lcStrsql += " From Mlpmas_Vw"
                        lcStrsql += " Where CPCODE=CL.CCODE)) "
                        lcStrsql += " GROUP BY ccode,cacctid"
                        lcStrsql += " Order By cacctid;" + Chr(13)
                        lcStrsql += "Select '" + SqlLiteral(p_cFromDate) + "' As dfromDate,'" + SqlLiteral(p_cTodate) + "' As DateTo" + lcapi1_46(0)
                        lcStrsql += " Group by CType;"
                        lcStrsql += "Select Ccode From MCLIENT CL;"
                    End If
                Next
            Case 2
                ' Selection 2 produces output only for option "O"; any other option leaves the
                ' script empty.
                If p_cOutputoption = "O" Then
                    lcStrsql = "Select"
                    lcStrsql += " Cl.Pc_Num As PC_NUM,"
                    lcStrsql += " CL.CCODE As client_code,"
                    lcStrsql += " Cl.Cname As clientname,"
                    lcStrsql += " Cl.Propertynumber As Propertynumber,"
                    lcStrsql += " Cl.LSELVALUE As LSELVALUE,"
                    lcStrsql += " Cl.ReportBasis As ReportBasis,"
                    lcStrsql += " Cl.ScheduleType As ScheduleType,"
                    lcStrsql += " Cl.Billingcategory As Billingcategory,"
                    lcStrsql += " Cl.MS_BILLING As MS_BILLING"
                    lcStrsql += " From [20]Temp20 Cl;"
                End If

        End Select
        ' Exact string comparison, so the default Nothing never matches and the script is returned
        ' unencrypted.
        If (gcKSINSQL = "U|e|r|P") Then
            ' Rnd gives a Single in [0, 1). Its text is stored in the shared _randomSuffix field
            ' and appended with no separator, so the encrypted output differs from call to call.
            _randomSuffix = CStr(VBMath.Rnd())
            lcStrsql += "" + _randomSuffix

            ' Logs the plain script and then the encrypted form at debug level.
            Logger.WriteLog(LogCategory.Debug, "lcStrsql " & lcStrsql)
            lcStrsql = CCMService.Common.CommonCryptoEngine.EncryptSql(lcStrsql, "YOUR_SQL_ENCRYPTION_KEY")
            Logger.WriteLog(LogCategory.Debug, "EncryptSql " & lcStrsql)
        End If

        ' Assigns the return value through the function name.
        getComRptUti11 = lcStrsql
    End Function

End Class
