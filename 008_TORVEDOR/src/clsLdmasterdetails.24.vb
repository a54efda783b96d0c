' Builds SQL query text for lookups on trading member, zonal, commodity and custodian master
' tables instead of running it. Each function picks one fixed query shape by its tnAngleselection
' number and splices caller values in as quoted literals with single quotes doubled. All four log
' their name and selector through the passed clsconnection first. When gcksinsql is "1" they
' append a random SQL line comment, log the plain text, encrypt it with
' CommonCryptoEngine.EncryptSql and log the result, so the caller must be able to run encrypted
' text in that mode.
Imports Oracle.ManagedDataAccess.Client
Imports CCMService.Common

Partial Public Class clsLdmasterdetails
#Region "Trading_Member_Master"
    ''' <summary>
    ''' Returns webx_trading_member query text; a selector outside 1 to 5 leaves the text empty, so
    ''' an empty string is returned unless the encryption branch runs.
    ''' </summary>
    Public Function getLDTradingMemberMAster(ByVal loclsconnect As clsconnection, ByVal tnAngleselection As Integer, tcTMcode As String, tcFirm As String, tcReplaceclientcode As String, Optional gcksinsql As String = "0") As String
        Try
            Dim lcsql As String = String.Empty
            loclsconnect.WriteLog("Called Function Name  " + System.Reflection.MethodBase.GetCurrentMethod().Name + " with Param tnAngleselection " & tnAngleselection)

            Select Case tnAngleselection

                Case 1
                    lcsql = lcsql + "SELECT *"
                    lcsql = lcsql + " FROM webx_trading_member WITH (NOLOCK)"
                    If tcFirm <> "" Then
                        ' Doubling single quotes keeps a value inside its literal, so O'Hara
                        ' becomes 'O''Hara' rather than ending the string early.
                        lcsql = lcsql + " WHERE member_code='" & Replace(tcFirm, "'", "''") & "'"
                    End If
                    ' The connector depends on whether tcFirm already opened a WHERE: with tcFirm
                    ' "" and code "R1" the tail is " WHERE replace_clientcode='R1' ", and with
                    ' tcFirm "F1" it becomes " WHERE member_code='F1' AND replace_clientcode='R1'
                    ' ". Trim is used only for the test, so the untrimmed value goes into the
                    ' literal, and a Nothing value throws here and lands in the Catch.
                    If tcReplaceclientcode.Trim() <> String.Empty Then
                        lcsql = lcsql + If(tcFirm <> "", " AND", " WHERE") + " replace_clientcode='" & Replace(tcReplaceclientcode, "'", "''") & "' "
                    End If
                Case 2
                    lcsql = "SELECT FIRM_NAME,"
                    lcsql = lcsql + "       CL_STAT,"
                    lcsql = lcsql + "       DEL_OPTN,"
                    lcsql = lcsql + "       PAY_OPTN,"
                    lcsql = lcsql + "       FRZ_PROPRIETARY "
                    lcsql = lcsql + "  FROM webx_TRADING_MEMBER WITH (NOLOCK)"
                    ' The REPL_TM_CD condition is added whatever tcTMcode holds, even when it is
                    ' empty; only the MEMBER_CODE condition depends on tcFirm.
                    lcsql = lcsql + " WHERE REPL_TM_CD='" & Replace(tcTMcode, "'", "''") & "' "
                    If tcFirm <> "" Then
                        lcsql = lcsql + " AND MEMBER_CODE='" & Replace(tcFirm, "'", "''") & "'"
                    End If
                Case 3
                    lcsql = "SELECT TM_CD,"
                    lcsql = lcsql + "       FIRM_NAME,"
                    lcsql = lcsql + "       REPL_TM_CD "
                    lcsql = lcsql + "  FROM webx_TRADING_MEMBER WITH (NOLOCK)"
                Case 4
                    lcsql = "SELECT FIRM_NAME,"
                    lcsql = lcsql + "       CL_STAT,"
                    lcsql = lcsql + "       MARKETABLE,"
                    lcsql = lcsql + "       LIMIT_ALLOWED,"
                    lcsql = lcsql + "       DEL_OPTN,"
                    lcsql = lcsql + "       PAY_OPTN,"
                    lcsql = lcsql + "       CLOSE_OUT,"
                    lcsql = lcsql + "       CASH_PRORATA,"
                    lcsql = lcsql + "       PHONE_OFFICE"
                    lcsql = lcsql + "  FROM webx_TRADING_MEMBER WITH (NOLOCK)"
                    ' Without a non-blank tcTMcode no WHERE is added and the query returns these
                    ' columns for every trading member row.
                    If tcTMcode.Trim() <> String.Empty Then
                        lcsql = lcsql + "  WHERE TM_CD='" & Replace(tcTMcode, "'", "''") & "' "
                    End If
                Case 5
                    lcsql = lcsql + "SELECT FIRM_NAME,"
                    lcsql = lcsql + "       BASE_CURRENCY,"
                    lcsql = lcsql + "       FOREX_SETTLEMENT,"
                    lcsql = lcsql + "       MARGIN_CALC "
                    lcsql = lcsql + "  FROM webx_TRADING_MEMBER WITH (NOLOCK)"

            End Select
            ' The text after "--" is a SQL line comment, so it leaves the query's result unchanged
            ' while its text differs between calls; Rnd gives a Single from 0 up to but not
            ' including 1, producing a tail such as "--0.7055475".
            If gcksinsql = "1" Then
                RandomNum = Rnd()
                lcsql = lcsql & "--" & RandomNum
                ' The readable query is logged before encryption and the encrypted form after it,
                ' so both forms appear in the log for each call.
                Call Logger.WriteLog(LogCategory.Info, "Query summary: " + lcsql)
                lcsql = CommonCryptoEngine.EncryptSql(lcsql, "<sql-encryption-key>")
                Call Logger.WriteLog(LogCategory.Info, "Encrypted Query Summary: " + lcsql)
            End If
            Return lcsql

        Catch ex As Exception
            ' If catchoperation returns normally, control falls to End Function with no Return, so
            ' the caller gets Nothing rather than a string and must check for it.
            loclsconnect.catchoperation(ex)
        End Try

    End Function

#End Region 'Trading_Member_Master
#Region "Zonal_Master"
    ''' <summary>
    ''' Returns webx_ZONAL_MASTER query text; selectors 1 and 2 add no WHERE, so they list every
    ''' zone or branch row.
    ''' </summary>
    Public Function getLDZonalMaster(ByVal loclsconnect As clsconnection, ByVal tnAngleselection As Integer, ByVal tcZonalcode As String, tcFirm As String, Optional gcksinsql As String = "0") As String
        Try
            Dim lcsql As String = String.Empty
            loclsconnect.WriteLog("Called Function Name  " + System.Reflection.MethodBase.GetCurrentMethod().Name + " with Param tnAngleselection " & tnAngleselection)

            Select Case tnAngleselection
                Case 1

                    lcsql = "SELECT ZONE_CD," &
                            "       DESCRIPTION " &
                            "  FROM webx_ZONAL_MASTER WITH (NOLOCK)"

                Case 2
                    lcsql = "SELECT BR_CD,"
                    lcsql = lcsql + "       BRANCH_NAME,"
                    lcsql = lcsql + "       CONTACT_PERSON,"
                    lcsql = lcsql + "       TERMINAL_CODE,"
                    lcsql = lcsql + "       FX_ENABLED,"
                    lcsql = lcsql + "       FO_ENABLED "
                    lcsql = lcsql + "  FROM webx_ZONAL_MASTER  WITH (NOLOCK)"

                Case 3
                    lcsql = ""
                    lcsql = lcsql + ""
                    lcsql = lcsql + ""
                    lcsql = lcsql + ""

            End Select
            ' Same comment suffix, logging and encryption step as the trading member builder,
            ' applied to whatever text the chosen case produced.
            If gcksinsql = "1" Then
                RandomNum = Rnd()
                lcsql = lcsql & "--" & RandomNum
                Call Logger.WriteLog(LogCategory.Info, "Query summary: " + lcsql)
                lcsql = CommonCryptoEngine.EncryptSql(lcsql, "<sql-encryption-key>")
                Call Logger.WriteLog(LogCategory.Info, "Encrypted Query Summary: " + lcsql)
            End If
            Return lcsql

        Catch ex As Exception
            loclsconnect.catchoperation(ex)
        End Try

    End Function
#End Region 'Zonal_Master
#Region "Commodity_Master"
    ''' <summary>
    ''' Returns webx_Commodity_MASTER query text; only selector 1 builds a query, and any other
    ''' value yields an empty string before the optional encryption.
    ''' </summary>
    Public Function getLDCommoditymaster(ByVal loclsconnect As clsconnection, ByVal tnAngleselection As Integer, ByVal tcExchange As String, ByVal tcCommodityitem As String, Optional gcksinsql As String = "0") As String
        Try
            Dim lcsql As String = String.Empty
            loclsconnect.WriteLog("Called Function Name  " + System.Reflection.MethodBase.GetCurrentMethod().Name + " with Param tnAngleselection " & tnAngleselection)

            Select Case tnAngleselection
                Case 1
                    lcsql = ""
                    ' TOP 1 together with the ORDER BY appended below returns the single row whose
                    ' DESCRIPTION sorts first among the rows that match.
                    lcsql = "SELECT top 1 COMM_ITEM," &
                            "       DESCRIPTION," &
                            "       SNAPPING_POINT "
                    lcsql = lcsql + "  FROM webx_Commodity_MASTER WITH (NOLOCK)"
                    ' The commodity item filter is added only with a non-blank exchange: with
                    ' tcExchange "" there is no WHERE, so the result is the first commodity by
                    ' description across all exchanges regardless of tcCommodityitem.
                    If tcExchange.Trim() <> String.Empty Then
                        lcsql = lcsql + " where EXCH_CD='" & Replace(tcExchange, "'", "''") & "' "
                        lcsql = lcsql + " AND COMM_ITEM='" & Replace(tcCommodityitem, "'", "''") & "' "
                    End If

                    lcsql = lcsql + " ORDER BY DESCRIPTION "
            End Select


            If gcksinsql = "1" Then
                RandomNum = Rnd()
                lcsql = lcsql & "--" & RandomNum
                Call Logger.WriteLog(LogCategory.Info, "Query summary: " + lcsql)
                lcsql = CommonCryptoEngine.EncryptSql(lcsql, "<sql-encryption-key>")
                Call Logger.WriteLog(LogCategory.Info, "Encrypted Query Summary: " + lcsql)
            End If
            Return lcsql

        Catch ex As Exception
            ' As in the other builders, a handled exception makes this function return Nothing.
            loclsconnect.catchoperation(ex)
        End Try

    End Function
#End Region
#Region "Custodian code master"

    ''' <summary>
    ''' Returns query text on webx_TERMINAL_CONTROL, webx_CUSTODIAN_MASTER and webx_insti_IN_master;
    ''' the selector decides which of the parameters are read.
    ''' </summary>
    Public Function getLDCustodianMaster(ByVal loclsconnect As clsconnection, ByVal tnAngleselection As Integer, ByVal tcTerminalCode As String, ByVal Firm As String, ByVal tcExchange As String, ByVal tcParticipantcode As String, ByVal tcInstitution As String, Optional gcksinsql As String = "0") As String
        Try
            Dim lcsql As String = String.Empty
            loclsconnect.WriteLog("Called Function Name  " + System.Reflection.MethodBase.GetCurrentMethod().Name + " with Param tnAngleselection " & tnAngleselection)

            Select Case tnAngleselection
                Case 1
                    lcsql = ""
                    lcsql = lcsql + "SELECT member_code,CP_CODE "
                    lcsql = lcsql + "  FROM webx_TERMINAL_CONTROL WITH (NOLOCK)"
                    ' Both terminal code and member code are always filtered here, so a lookup for
                    ' a terminal needs the firm as well.
                    lcsql = lcsql + " WHERE terminal_code='" & Replace(tcTerminalCode, "'", "''") & "' AND MEMBER_CODE='" & Replace(Firm, "'", "''") & "'"
                Case 2
                    lcsql = lcsql + "SELECT "
                Case 3
                    lcsql = ""
                    lcsql = lcsql + ("SELECT CP_CODE, " &
                                     "       CP_NAME ")
                    lcsql = lcsql + "  FROM webx_CUSTODIAN_MASTER WITH (NOLOCK)"

                Case 4
                    lcsql = ""
                    lcsql = lcsql + ("SELECT CC.CP_CODE," &
                                     "       CP.CP_NAME," &
                                     "       CC.terminal_code," &
                                     "       CC.Member_Code,")
                    lcsql = lcsql + ("       CP.SETTLOR," &
                                     "       CP.CLM_COMP_NAME,")
                    lcsql = lcsql + ("       CP.ADDR1," &
                                     "       CP.ADDR2," &
                                     "       CP.ADDR3,")
                    lcsql = lcsql + ("       CP.PHONE1," &
                                     "       CP.PHONE2,")
                    lcsql = lcsql + ("       CP.FAX1," &
                                     "       CP.FAX2")
                    ' The join is written as a comma list matched by the CP_CODE equality in the
                    ' WHERE below, so terminal rows whose CP_CODE has no custodian master row are
                    ' left out.
                    lcsql = lcsql + "  FROM webx_CUSTODIAN_MASTER CP WITH (NOLOCK), webx_TERMINAL_CONTROL CC"
                    lcsql = lcsql + " WHERE CP.CP_CODE=CC.CP_CODE AND CC.terminal_code='" & Replace(tcTerminalCode, "'", "''") & "' "
                    ' Only Nothing skips the member filter; an empty Firm still adds
                    ' Member_Code='' and so narrows the result to rows with an empty member code.
                    If Firm IsNot Nothing Then
                        lcsql = lcsql + "   AND CC.Member_Code='" & Replace(Firm, "'", "''") & "' "
                    End If
                Case 5
                    lcsql = ""
                    lcsql = lcsql + "SELECT POBO, "
                    lcsql = lcsql + "       CP_CODE,"
                    If Firm.Trim <> String.Empty Then

                        lcsql = lcsql + "       TM_CP_ACCT='" & Firm.Replace("'", "''") & "' "
                        lcsql = lcsql + " ,EXCH_CD='" & Replace(tcExchange, "'", "''") & "' "
                        lcsql = lcsql + " ,PARTICIPANT_CODE='" & Replace(tcParticipantcode, "'", "''") & "' "
                    End If
                Case 6
                    ' POOLING is a constant 'True' column and CP_NAME is renamed INSTITUTION_NAME,
                    ' so callers read these two columns under those names.
                    lcsql = "SELECT " &
                            " CP_CODE," &
                            " 'True' as POOLING,CP_NAME as INSTITUTION_NAME" &
                            " FROM webx_insti_IN_master WITH (NOLOCK)" &
                            " WHERE CP_CODE='" & Replace(tcParticipantcode, "'", "''") & "'  AND CP_CODE='" & Replace(tcInstitution, "'", "''") & "' "

            End Select


            ' The random comment is appended before encryption, so the encrypted text also differs
            ' from call to call for the same query.
            If gcksinsql = "1" Then
                RandomNum = Rnd()
                lcsql = lcsql & "--" & RandomNum
                Call Logger.WriteLog(LogCategory.Info, "Query summary: " + lcsql)
                lcsql = CommonCryptoEngine.EncryptSql(lcsql, "<sql-encryption-key>")
                Call Logger.WriteLog(LogCategory.Info, "Encrypted Query Summary: " + lcsql)
            End If
            Return lcsql

        Catch ex As Exception
            loclsconnect.catchoperation(ex)
        End Try

    End Function

#End Region ' Custodian code master
End Class
