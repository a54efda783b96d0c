' Loads reference and client rows into the grids on the client master form's tabs, one section at
' a time, chosen by the section name passed to Fill_Common_Grid. For each section the method
' builds a SELECT string. When strEncryptFlag is 1 it appends a random SQL comment, logs the plain
' text and encrypts it, and then GetDataTable runs it with the form's shared connection fields.
' The returned table's DefaultView is bound to a grid on one of the form's user controls, followed
' by column editors, blank rows or section-specific setup. Many sections load only while their
' grid has no rows, so repeat calls keep what the user has already typed. Option Compare Text
' makes every string comparison here case-insensitive, including the Select Case on the section
' name and the firm-code and setting checks.
Option Compare Text

Imports System.Data.SqlClient
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraEditors
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraRichEdit
Imports DevExpress.XtraEditors.Repository
Imports CCMService.Common

Partial Public Class FrmClientMaster_New
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails


    ''' <summary>
    ''' Fills the grid or grids that belong to the section named by strname, using the form-level
    ''' connection, encryption and client fields. strname is only read by the Select Case and never
    ''' reassigned, so ByRef has no effect on the caller. A name that matches no case loads nothing,
    ''' but the grids are still unlocked at entry and the Finally block still runs. Errors are
    ''' logged and swallowed, so the caller gets no signal that a section failed to load.
    ''' </summary>
    Friend Sub Fill_Common_Grid(ByRef strname As String)
        ' Loop counter for the blank-row loops, reset to 0 before each one because several
        ' sections reuse it.
        Dim ira As Integer = 0
        ' Holds each fetched table in turn. Some sections reset it to Nothing before fetching so
        ' that a failed fetch cannot leave an earlier table behind.
        Dim idt As New DataTable
        Dim strSQLQueryString As String = ""
        ' Passed to every GetDataTable call. Nothing in this method reads it afterwards.
        Dim strMessageDesc As String = ""

        Try

            ' These five calls run on every call, whatever the section, so the LD bank and DP
            ' grids are unlocked before any loading. The Finally block locks the two views again
            ' when no user-specific firm code is set.
            loUsrLDDetails.grVwldbankdetails.OptionsBehavior.Editable = True
            loUsrLDDetails.grpldbankdetails.Enabled = True
            loUsrLDDetails.grConldbankdetails.Enabled = True
            loUsrLDDetails.grVwdpdetails.OptionsBehavior.Editable = True
            loUsrLDDetails.grConDpDetails.Enabled = True
            ' Because of Option Compare Text, a section name that differs only in letter case
            ' still selects the same branch.
            Select Case strname
                ' The same query is also run by the "UTI SA Details1" section, which binds it to a
                ' different grid.
                Case "UTI Bank Details"

                    strSQLQueryString = String.Empty
                    strSQLQueryString = strSQLQueryString & " Select 'False' as SlNoUTIBankDetails, A.CLB_BPID as BankDpId, "
                    strSQLQueryString = strSQLQueryString & " A.CLB_BP_AC as BankAccountnumber, A.CLB_SHORTNAME as BankName,A.CLB_BRANCH as BankBranch"
                    ' The fixed literals 'False' and 'Cheque Attached' fill the check column and
                    ' the document column of every returned row, so those two columns start with
                    ' the same value in every row.
                    strSQLQueryString = strSQLQueryString & " ,'Cheque Attached' As OtherDocument From CLIENT_NSDL_BANKDETAILS A"

                    ' CDbl throws InvalidCastException on a non-numeric flag. That exception goes
                    ' to the Catch block, and the section loads nothing.
                    If CDbl(strEncryptFlag) = 1 Then
                        ' Rnd returns a Single from 0 up to but not including 1. The text after "
                        ' --" is a SQL line comment, so it changes the query text on each call
                        ' without changing the rows returned. It has to be appended last, because
                        ' anything added after it would be commented out.
                        strQueryNonce = CStr(Rnd())
                        strSQLQueryString = strSQLQueryString & " --" & strQueryNonce
                        ' Logging happens before EncryptSql, so the log receives the readable
                        ' query and nonce, not the encrypted text.
                        Logger.WriteLog(LogCategory.Query, "Query: " & strSQLQueryString)
                        strSQLQueryString = CommonCryptoEngine.EncryptSql(strSQLQueryString, "SQL_ENCRYPTION_KEY")
                    End If
                    ' The flag is passed as well, alongside a text that has been encrypted only
                    ' when the flag is 1.
                    idt = GetDataTable(strSQLQueryString, strConString, strDbType, strDbServers(0), strMessageDesc, strEncryptFlag)

                    ' Binding depends on the value of setting 16. If GetDataTable returned
                    ' Nothing, reading DefaultView raises NullReferenceException and the rest of
                    ' the section is skipped through the Catch block.
                    If arrClientSettings(16) = "Firm A" Then
                        loUsrSpecDetails.grConUtiBankDetails.DataSource = idt.DefaultView
                        loUsrSpecDetails.grvwUTIBankdetails.OptionsBehavior.Editable = True
                        ira = 0
                        ' The body runs for ira = 0 through 5, which is six passes, so six blank
                        ' rows are added to the grid after the fetched rows are bound.
                        Do
                            loUsrSpecDetails.grvwUTIBankdetails.AddNewRow()
                            ira += 1
                        Loop While ira <= 5
                    End If
                    ' This check is independent of the setting check above. When both hold, both
                    ' grids are bound to the same DefaultView object, each followed by its own six
                    ' blank rows.
                    If strJVEnabled = "Y" Then
                        loUsrJVDetails.grConJrgbankdetails.DataSource = idt.DefaultView
                        loUsrJVDetails.grVwVelnedexBankDetails.OptionsBehavior.Editable = True
                        ira = 0
                        Do
                            loUsrJVDetails.grVwVelnedexBankDetails.AddNewRow()
                            ira += 1
                        Loop While ira <= 5
                    End If

                Case "Stock Holding Details"
                    strSQLQueryString = String.Empty
                    strSQLQueryString = strSQLQueryString & " SELECT 'False' as BankCharges, CLB_BPID as BaneficiaryID, CLB_BPNAME as Name,CLB_SHORTNAME as ShortName,CLB_BP_AC as AccountNo"
                    ' The CASE maps account type S to SB, C to CURRENT and H to HUF. Any other
                    ' code, including NULL, falls back to SB, so the ACCTYPE column is never
                    ' empty.
                    strSQLQueryString = strSQLQueryString & ",CLB_BRANCH as Branch,CLB_CITY as City,CLB_STATE as State,CLB_MICR as MICR,CLB_IFSC as IFSC,CASE WHEN CLB_ACCTYPE='S' THEN 'SB' WHEN CLB_ACCTYPE = 'C' THEN 'CURRENT' WHEN CLB_ACCTYPE = 'H' THEN 'HUF' ELSE 'SB' END AS ACCTYPE ,CLB_id SlnoClientBankChgDtls"
                    strSQLQueryString = strSQLQueryString & " from CLIENT_NSDL_BANKDETAILS"

                    If CDbl(strEncryptFlag) = 1 Then
                        strQueryNonce = CStr(Rnd())
                        strSQLQueryString = strSQLQueryString & " --" & strQueryNonce
                        Logger.WriteLog(LogCategory.Query, "Query: " & strSQLQueryString)
                        strSQLQueryString = CommonCryptoEngine.EncryptSql(strSQLQueryString, "SQL_ENCRYPTION_KEY")
                    End If
                    idt = GetDataTable(strSQLQueryString, strConString, strDbType, strDbServers(0), strMessageDesc, strEncryptFlag)

                    ' Only for this value of setting 16 is the stock-holding bank grid bound and
                    ' given editors. Otherwise the fetched table is left unused.
                    If arrClientSettings(16) = "Firm B" Then
                        loUsrStockHolding.GrconBankChgDet.DataSource = idt.DefaultView
                        loUsrStockHolding.GrVwBankChgDet.OptionsBehavior.Editable = True
                        With loUsrStockHolding.GrVwBankChgDet
                            ' The column names given here must match the aliases in the SELECT
                            ' above (ACCTYPE, BaneficiaryID with its spelling, State), or
                            ' Columns() will not find them.
                            .Columns("ACCTYPE").ColumnEdit = lorepoAccType
                            .Columns("BaneficiaryID").ColumnEdit = lorepoBeneficiaryId
                            .Columns("State").ColumnEdit = lorepoState
                        End With
                        ira = 0
                        ' Six passes (ira = 0 to 5) add six blank rows, the same pattern as the
                        ' UTI bank grid.
                        Do
                            loUsrStockHolding.GrVwBankChgDet.AddNewRow()
                            ira += 1
                        Loop While ira <= 5
                        ira = 0
                        ' This loop makes seven passes (ira = 0 to 6), but only the pass where ira
                        ' = 6 calls DeleteRow, so the row at handle 6 is the one removed, once.
                        Do
                            If ira = 6 Then
                                Me.loUsrStockHolding.GrVwBankChgDet.DeleteRow(ira)
                            End If
                            ira += 1
                        Loop While ira <= 6
                    End If

                Case "UTI Proof of Address"
                    strSQLQueryString = String.Empty
                    ' DISTINCT collapses repeated document-type rows from the view. Exceptions
                    ' uses isnull so that a missing description shows as an empty string rather
                    ' than NULL.
                    strSQLQueryString = strSQLQueryString & " Select Distinct 'False' as SlNoProofOfAddress,AID_DocType as DocumentType,isnull(AID_desc,'') as Exceptions ,AId_SID SlnoClientUTIProofofaddDtls,AID_TOffset SlnoClientUTIProofofadd from VW_ACCOUNTVERIFY_PROOFOFADD_DETAILS"

                    If CDbl(strEncryptFlag) = 1 Then
                        strQueryNonce = CStr(Rnd())
                        strSQLQueryString = strSQLQueryString & " --" & strQueryNonce
                        Logger.WriteLog(LogCategory.Query, "Query: " & strSQLQueryString)
                        strSQLQueryString = CommonCryptoEngine.EncryptSql(strSQLQueryString, "SQL_ENCRYPTION_KEY")
                    End If
                    idt = GetDataTable(strSQLQueryString, strConString, strDbType, strDbServers(0), strMessageDesc, strEncryptFlag)

                    ' Bound without a null check, so a Nothing table ends the section in the Catch
                    ' block.
                    loUsrSpecDetails.grConUTIProof.DataSource = idt.DefaultView

                Case "UTI Rejection Reason"
                    ' Cleared so that the emptiness check below tests only the result of this
                    ' fetch.
                    idt = Nothing
                    strSQLQueryString = String.Empty
                    ' Two lookups are loaded in turn: reason codes from the reason master, then
                    ' reason details from the detail master. Each goes into its own grid.
                    strSQLQueryString = strSQLQueryString & "Select ARD_ID as rejectid,ARD_sID as ReasonCode, ARD_DESC as Rejectiondesc "
                    strSQLQueryString = strSQLQueryString & " from VW_ACCOUNTVERIFY_REASON_MASTER"

                    If CDbl(strEncryptFlag) = 1 Then
                        strQueryNonce = CStr(Rnd())
                        strSQLQueryString = strSQLQueryString & " --" & strQueryNonce
                        Logger.WriteLog(LogCategory.Query, "Query: " & strSQLQueryString)
                        strSQLQueryString = CommonCryptoEngine.EncryptSql(strSQLQueryString, "SQL_ENCRYPTION_KEY")
                    End If
                    idt = GetDataTable(strSQLQueryString, strConString, strDbType, strDbServers(0), strMessageDesc, strEncryptFlag)

                    ' The ternary If evaluates only one branch, so Rows is never read on a Nothing
                    ' table. An empty result leaves the grid's existing DataSource as it was.
                    If If(idt Is Nothing, False, idt.Rows.Count > 0) Then
                        loUsrSpecDetails.grConRejectionReason.DataSource = idt.DefaultView
                    End If
                    ' Reset between the two fetches so that a failed second fetch cannot rebind
                    ' the first table to the detail grid.
                    idt = Nothing
                    strSQLQueryString = String.Empty
                    strSQLQueryString = strSQLQueryString & "Select ARD_ID as rejectdetailid,ARD_SID as Reason, ARD_DESC as RejectionDetail  from VW_ACCOUNTVERIFY_REASON_DETAIL_MASTER"

                    If CDbl(strEncryptFlag) = 1 Then
                        strQueryNonce = CStr(Rnd())
                        strSQLQueryString = strSQLQueryString & " --" & strQueryNonce
                        Logger.WriteLog(LogCategory.Query, "Query: " & strSQLQueryString)
                        strSQLQueryString = CommonCryptoEngine.EncryptSql(strSQLQueryString, "SQL_ENCRYPTION_KEY")
                    End If
                    idt = GetDataTable(strSQLQueryString, strConString, strDbType, strDbServers(0), strMessageDesc, strEncryptFlag)

                    If If(idt Is Nothing, False, idt.Rows.Count > 0) Then
                        loUsrSpecDetails.grConRejectionDetails.DataSource = idt.DefaultView
                        ' Sorting is turned off only after a successful bind, which keeps the
                        ' detail rows in the order the query returned them.
                        loUsrSpecDetails.grVwRejectionDetails.OptionsCustomization.AllowSort = False
                    End If

                Case "MultiFirm - DP Details"
                    ' The grid is loaded only while it is empty, so switching back to this section
                    ' keeps the user's ticks and edits.
                    If loUsrMultiFirm.grVwMFDpDetails.RowCount = 0 Then
                        ' Clearing the DataSource before the query means the grid stays empty if
                        ' the fetch then fails.
                        Me.loUsrMultiFirm.grConMFDpDetails.DataSource = Nothing
                        strSQLQueryString = String.Empty
                        strSQLQueryString = strSQLQueryString & " Select 'False' as slnomfdpdetails,drpfirmcode as MFDPID,DRPCDSLNUMBER as MFClientBPID,drpdpintdpid as MFNseDPID"
                        strSQLQueryString = strSQLQueryString & " from LDDPDETAILS,client_details"
                        strSQLQueryString = strSQLQueryString & " Where DRPMARKED is Null"
                        ' The client code goes into a quoted literal with each single quote
                        ' doubled, so for example O'Neil becomes O''Neil. This subquery drops firm
                        ' codes that are already this client's CDSL_DPID, so only the other firms
                        ' are offered.
                        strSQLQueryString = strSQLQueryString & " AND drpfirmcode NOT IN (Select CDSL_DPID from client_Details Where CL_CODE = '" & Replace(strClientCode, "'", "''") & "')"
                        ' The join ties the detail rows to client_details through DRPCLICODE =
                        ' CL_CODE and the firm code, and keeps only rows whose CDSL_DPMAPFLAG is
                        ' '0'.
                        strSQLQueryString = strSQLQueryString & " and DRPCLICODE = CL_CODE And drpfirmcode = CDSL_DPID And CDSL_DPMAPFLAG = '0'"
                        ' Firm codes of staff DPs of type CDSL are excluded too. GROUP BY on the
                        ' three selected columns removes duplicate rows produced by the join.
                        strSQLQueryString = strSQLQueryString & " AND drpfirmcode NOT IN (SELECT DP_ID FROM DP_MSTR WHERE DP_STAFF = 'Y' AND DP_TYPE = 'CDSL')"
                        strSQLQueryString = strSQLQueryString & " group by DRPFIRMCODE,DRPCDSLNUMBER,drpdpintdpid"
                        strSQLQueryString = strSQLQueryString & " Order by 1"

                        If CDbl(strEncryptFlag) = 1 Then
                            strQueryNonce = CStr(Rnd())
                            strSQLQueryString = strSQLQueryString & " --" & strQueryNonce
                            Logger.WriteLog(LogCategory.Query, "Query: " & strSQLQueryString)
                            strSQLQueryString = CommonCryptoEngine.EncryptSql(strSQLQueryString, "SQL_ENCRYPTION_KEY")
                        End If
                        idt = GetDataTable(strSQLQueryString, strConString, strDbType, strDbServers(0), strMessageDesc, strEncryptFlag)

                        ' Bound without a null check. The editor assignments that follow need the
                        ' grid's columns to exist, so they come after binding.
                        loUsrMultiFirm.grConMFDpDetails.DataSource = idt.DefaultView
                        loUsrMultiFirm.grVwMFDpDetails.Columns("MFDPID").ColumnEdit = lorepoauditFirmCode
                        ' The check column is made editable so that the user can tick the firms to
                        ' be linked.
                        loUsrMultiFirm.grVwMFDpDetails.Columns("slnomfdpdetails").OptionsColumn.AllowEdit = True
                        loUsrMultiFirm.grVwMFDpDetails.BestFitColumns()
                        SetRepoGridLookupEdit("select drpfirmcode,DRPFIRMCODE from lddpdetails where drpmarked is null", lorepogrdlFirmCode)
                        ' The check column gets the lorepochk editor. The remaining columns get
                        ' the shared repository editors through Columns(name), so each name here
                        ' has to match a grid column.
                        loUsrMultiFirm.grVwMFDpDetails.Columns("slnomfdpdetails").ColumnEdit = lorepochk
                        loUsrMultiFirm.grVwMFDpDetails.Columns("MFClientBPID").ColumnEdit = lorepoauditFirmCode
                        loUsrMultiFirm.grVwMFDpDetails.Columns("MFNseDPID").ColumnEdit = lorepocontlsubbrk1and2
                        loUsrMultiFirm.grVwMFDpDetails.Columns("Active Pledge Instruction").ColumnEdit = lorepocontlsubbrk1and2
                        loUsrMultiFirm.grVwMFDpDetails.Columns("Receipt Instruction").ColumnEdit = lorepocontlsubbrk1and2
                        loUsrMultiFirm.grVwMFDpDetails.Columns("Sub Broker 1 & 2 Instruction").ColumnEdit = lorepocontlsubbrk1and2
                        loUsrMultiFirm.grVwMFDpDetails.Columns("Sub Broker 3 & 4 Instruction").ColumnEdit = lorepocontlsubbrk1and2
                        loUsrMultiFirm.grVwMFDpDetails.Columns("Delivery Instruction").ColumnEdit = lorepocontlsubbrk1and2
                        loUsrMultiFirm.grVwMFDpDetails.Columns("Pledge Instruction").ColumnEdit = lorepocontlsubbrk1and2
                        loUsrMultiFirm.grVwMFDpDetails.Columns("Unpledge Instruction").ColumnEdit = lorepocontlsubbrk1and2
                    End If

                Case "MultiFirm - Bank details"
                    ' As with the DP grid, the query runs only while the bank grid has no rows.
                    If loUsrMultiFirm.grVwMFBankDetails.RowCount = 0 Then
                        idt = Nothing
                        strSQLQueryString = String.Empty
                        strSQLQueryString = strSQLQueryString & " Select 'False' as Slnobankdetails, drpfirmcode as MFDPID "
                        strSQLQueryString = strSQLQueryString & " , DRPCDSLBPID MFBankAccountnumber,CCI_SHORTNAME as MFBankName,CCI_BRANCH as MFBankBranch "
                        ' DRPISACTIVE values 1, 2 and 3 map to a document description. Any other
                        ' value has no ELSE branch, so OtherDocument comes back NULL.
                        strSQLQueryString = strSQLQueryString & ",Case When A.DRPISACTIVE='1' then 'Photocopy Attached' When A.DRPISACTIVE='2' then 'Cheque Attached' When A.DRPISACTIVE='3' then 'Bank Letter Attached' End AS OtherDocument"
                        strSQLQueryString = strSQLQueryString & " From  LDDPDETAILS A , CLIENT_CITRUS_INTERFACE B"
                        ' Either way the rows are limited to this client and to bank id 'JSBL',
                        ' with the client code quote-doubled as above.
                        If arrClientSettings(16) = "NSDL" Then
                            strSQLQueryString = strSQLQueryString & " Where DRPCLICODE = '" & Replace(strClientCode, "'", "''") & "' And CCI_BANKID = 'JSBL'"
                        Else
                            strSQLQueryString = strSQLQueryString & " Where DRPCLICODE = '" & Replace(strClientCode, "'", "''") & "' And CCI_BANKID = 'JSBL'"
                        End If
                        ' Joins the detail rows to active interface rows, where CCI_ACTIVE is '1',
                        ' on bank id and branch, and keeps only unmarked rows.
                        strSQLQueryString = strSQLQueryString & " And DRPFIRMCODE = B.CCI_BANKID And DRPCDSLBPID = B.CCI_BANKBRANCH and B.CCI_ACTIVE='1'"
                        strSQLQueryString = strSQLQueryString & " And DRPMARKED is Null"

                        If CDbl(strEncryptFlag) = 1 Then
                            strQueryNonce = CStr(Rnd())
                            strSQLQueryString = strSQLQueryString & " --" & strQueryNonce
                            Logger.WriteLog(LogCategory.Query, "Query: " & strSQLQueryString)
                            strSQLQueryString = CommonCryptoEngine.EncryptSql(strSQLQueryString, "SQL_ENCRYPTION_KEY")
                        End If
                        idt = GetDataTable(strSQLQueryString, strConString, strDbType, strDbServers(0), strMessageDesc, strEncryptFlag)

                        Me.loUsrMultiFirm.grConMFBankDetails.DataSource = idt.DefaultView
                        loUsrMultiFirm.grVwMFBankDetails.Columns("MFDPID").ColumnEdit = lorepoauditFirmCode
                        loUsrMultiFirm.grVwMFBankDetails.Columns("Slnobankdetails").OptionsColumn.AllowEdit = True
                        SetRepoGridLookupEdit("select drpfirmcode,DRPFIRMCODE from lddpdetails where drpmarked is null", lorepogrdlFirmCode)
                        loUsrMultiFirm.grVwMFBankDetails.Columns("Slnobankdetails").ColumnEdit = lorepochk
                        ' VisibleIndex 0 places the check column first, whatever order the SELECT
                        ' returned.
                        loUsrMultiFirm.grVwMFBankDetails.Columns("Slnobankdetails").VisibleIndex = 0
                        loUsrMultiFirm.grVwMFBankDetails.Columns("MFBankAccountnumber").ColumnEdit = lorepoauditFirmCode
                        loUsrMultiFirm.grVwMFBankDetails.Columns("OtherDocument").ColumnEdit = lorepoauditActionType
                        loUsrMultiFirm.grVwMFBankDetails.Columns("MFBankBranch").ColumnEdit = lorepocontlsubbrk1and2
                        loUsrMultiFirm.grVwMFBankDetails.Columns("MFBankName").ColumnEdit = lorepogrid

                    End If


                Case "CDSL ADDITIONAL BANK DETAILS FOR NRI"
                    ' Loaded once, while the NRI dividend bank grid is empty. The query has no
                    ' WHERE clause, so it returns every row of client_cdbp_details.
                    If Me.loUsrCDSLDetails.grvwcdsldividendbankdetails.RowCount = 0 Then
                        idt = Nothing
                        strSQLQueryString = String.Empty
                        strSQLQueryString = strSQLQueryString & " Select 'False' as slnocdslbankdetailsfornri, CDPB_ACTIVE as DPID"
                        strSQLQueryString = strSQLQueryString & " ,CDPB_BANKBRANCH as BankAccountnumber,CDPB_BANKNAME as BankName"
                        ' The literal gives every returned row the same default document value.
                        strSQLQueryString = strSQLQueryString & " ,CDPB_BRANCH as BranchName,'Photocopy Attached' OtherDocument"
                        strSQLQueryString = strSQLQueryString & " from client_cdbp_details"

                        If CDbl(strEncryptFlag) = 1 Then
                            strQueryNonce = CStr(Rnd())
                            strSQLQueryString = strSQLQueryString & " --" & strQueryNonce
                            Logger.WriteLog(LogCategory.Query, "Query: " & strSQLQueryString)
                            strSQLQueryString = CommonCryptoEngine.EncryptSql(strSQLQueryString, "SQL_ENCRYPTION_KEY")
                        End If
                        idt = GetDataTable(strSQLQueryString, strConString, strDbType, strDbServers(0), strMessageDesc, strEncryptFlag)

                        Me.loUsrCDSLDetails.grConcdsldividendbankdetails.DataSource = idt.DefaultView
                    End If

                Case "CDSL MULTIPLE REFERENCES FOR NRI"

                    ' Same once-only pattern. Every reference row gets 'Photocopy Attached' as its
                    ' default document.
                    If Me.loUsrCDSLDetails.grvwcdslmultiplereffornri.RowCount = 0 Then
                        idt = Nothing
                        strSQLQueryString = String.Empty
                        strSQLQueryString = strSQLQueryString & " Select 'False' as SlNoCDSLMulReferences,BPA_ID as SlNoRef,BPA_REF_LETTER ReferenceColumn,BPA_REF_DETAIL ReferenceDescr"
                        strSQLQueryString = strSQLQueryString & ",'Photocopy Attached' as OtherDocument"
                        strSQLQueryString = strSQLQueryString & " from CDSL_CLIENT_REF_DTLS"

                        If CDbl(strEncryptFlag) = 1 Then
                            strQueryNonce = CStr(Rnd())
                            strSQLQueryString = strSQLQueryString & " --" & strQueryNonce
                            Logger.WriteLog(LogCategory.Query, "Query: " & strSQLQueryString)
                            strSQLQueryString = CommonCryptoEngine.EncryptSql(strSQLQueryString, "SQL_ENCRYPTION_KEY")
                        End If
                        idt = GetDataTable(strSQLQueryString, strConString, strDbType, strDbServers(0), strMessageDesc, strEncryptFlag)

                        Me.loUsrCDSLDetails.grConcdslmultiplereffornri.DataSource = idt.DefaultView
                    End If


                Case "Debit Sub Broker 1 & 2"

                    ' Both sub-broker grids are handled in this section, each loaded only while
                    ' empty, with the same query filtered by the firm picked in leldfirmname.
                    If loUsrLDDetails.grVwldsubbrk1and2.RowCount = 0 Then

                        strSQLQueryString = String.Empty
                        strSQLQueryString = strSQLQueryString & "Select Distinct A.Trans_Ref as TransRef, A.SB_FIRM_CODE as AccountingFirmCode"
                        ' A firm-name code of '001' gives a fixed firm name. Any other code is
                        ' looked up in Branch_Master as a branch name.
                        strSQLQueryString = strSQLQueryString & ",Case when A.SB_NAME = '001' Then 'Contoso Securities'"
                        strSQLQueryString = strSQLQueryString & "Else (Select Distinct Branch_Name From Branch_Master WHERE Branch_Code = SB_NAME) End as AccountingFirmName,A.Sub_Broker_Code as SubBrokerCode"
                        strSQLQueryString = strSQLQueryString & ",Case when sub_broker_name is null Then 'Self' else sub_broker_name End as SubBrokerName"
                        strSQLQueryString = strSQLQueryString & ", A.MINCERT_NO as SubBrokerMinCertNo"
                        ' Branch code 'HOE' takes its label from the criteria row with ID '001'. A
                        ' missing branch name or a 'Self' MINCERT_NO gives 'Client', and any other
                        ' row shows its branch name.
                        strSQLQueryString = strSQLQueryString & ",Case When A.BRANCH_CODE = 'HOE' THEN (select Criteria_Desc from Broker_Criteria_Details where Criteria_Type = 'CRITERIA' and Criteria_Category = 'USERRESTRICT' and Criteria_ID = '001') "
                        strSQLQueryString = strSQLQueryString & "When Branch_Name is Null OR A.MINCERT_NO = 'Self' Then 'Client' ELSE Branch_Name End as SubBrokerBranchCode"
                        strSQLQueryString = strSQLQueryString & ",A.MINCERT_NO as SubBrokerBranchMinCertNo"
                        strSQLQueryString = strSQLQueryString & " From Customer_Branch_Details A left join Branch_Master B on A.BRANCH_CODE = B.Branch_Code left join sub_broker_master on mnem_id = sub_broker_code "
                        ' Only rows without a review-by-date flag and with CHILDBR_ENABLE starting
                        ' with M are kept. sup_parent_code Like '%' matches every non-NULL value.
                        strSQLQueryString = strSQLQueryString & " Where A.EXPSBREVIEWBYDT_FLAG is NULL And sup_parent_code Like '%' And A.CHILDBR_ENABLE Like 'M%'"
                        ' Convert.ToString turns a Nothing EditValue into an empty string, so with
                        ' no firm selected the filter becomes SB_FIRM_CODE = ''.
                        strSQLQueryString = strSQLQueryString & (" and A.SB_FIRM_CODE = '" & Replace(Convert.ToString(loUsrLDDetails.leldfirmname.EditValue), "'", "''") & "'")

                        If CDbl(strEncryptFlag) = 1 Then
                            strQueryNonce = CStr(Rnd())
                            strSQLQueryString = strSQLQueryString & " --" & strQueryNonce
                            Logger.WriteLog(LogCategory.Query, "Query: " & strSQLQueryString)
                            strSQLQueryString = CommonCryptoEngine.EncryptSql(strSQLQueryString, "SQL_ENCRYPTION_KEY")
                        End If
                        idt = GetDataTable(strSQLQueryString, strConString, strDbType, strDbServers(0), strMessageDesc, strEncryptFlag)

                        ' Only a non-empty table is bound, so an empty result leaves the grid
                        ' empty and the next call queries again. The table is disposed whether or
                        ' not it was bound.
                        If idt IsNot Nothing Then
                            If idt.Rows.Count > 0 Then
                                loUsrLDDetails.grconldsubbrk1and2.DataSource = idt.DefaultView
                                loUsrLDDetails.grVwldsubbrk1and2.BestFitColumns()
                            End If
                            idt.Dispose()
                        End If
                        idt = Nothing

                    End If
                    ' The 3 & 4 grid gets the identical query and filter, checked for emptiness on
                    ' its own.
                    If loUsrLDDetails.grVwldsubbrk3and4.RowCount = 0 Then
                        strSQLQueryString = String.Empty
                        strSQLQueryString = strSQLQueryString & "Select Distinct A.Trans_Ref as TransRef, A.SB_FIRM_CODE as AccountingFirmCode"
                        strSQLQueryString = strSQLQueryString & ",Case when A.SB_NAME = '001' Then 'Contoso Securities'"
                        strSQLQueryString = strSQLQueryString & "Else (Select Distinct Branch_Name From Branch_Master WHERE Branch_Code = SB_NAME) End as AccountingFirmName,A.Sub_Broker_Code as SubBrokerCode"
                        strSQLQueryString = strSQLQueryString & ",Case when sub_broker_name is null Then 'Self' else sub_broker_name End as SubBrokerName"
                        strSQLQueryString = strSQLQueryString & ", A.MINCERT_NO as SubBrokerMinCertNo"
                        strSQLQueryString = strSQLQueryString & ",Case When A.BRANCH_CODE = 'HOE' THEN (select Criteria_Desc from Broker_Criteria_Details where Criteria_Type = 'CRITERIA' and Criteria_Category = 'USERRESTRICT' and Criteria_ID = '001') "
                        strSQLQueryString = strSQLQueryString & "When Branch_Name is Null OR A.MINCERT_NO = 'Self' Then 'Client' ELSE Branch_Name End as SubBrokerBranchCode"
                        strSQLQueryString = strSQLQueryString & ",A.MINCERT_NO as SubBrokerBranchMinCertNo"
                        strSQLQueryString = strSQLQueryString & " From Customer_Branch_Details A left join Branch_Master B on A.BRANCH_CODE = B.Branch_Code left join sub_broker_master on mnem_id = sub_broker_code "
                        strSQLQueryString = strSQLQueryString & " Where A.EXPSBREVIEWBYDT_FLAG is NULL And sup_parent_code Like '%' And A.CHILDBR_ENABLE Like 'M%'"
                        strSQLQueryString = strSQLQueryString & (" and A.SB_FIRM_CODE = '" & Replace(Convert.ToString(loUsrLDDetails.leldfirmname.EditValue), "'", "''") & "'")

                        If CDbl(strEncryptFlag) = 1 Then
                            strQueryNonce = CStr(Rnd())
                            strSQLQueryString = strSQLQueryString & " --" & strQueryNonce
                            Logger.WriteLog(LogCategory.Query, "Query: " & strSQLQueryString)
                            strSQLQueryString = CommonCryptoEngine.EncryptSql(strSQLQueryString, "SQL_ENCRYPTION_KEY")
                        End If
                        idt = GetDataTable(strSQLQueryString, strConString, strDbType, strDbServers(0), strMessageDesc, strEncryptFlag)

                        If idt IsNot Nothing Then
                            If idt.Rows.Count > 0 Then
                                loUsrLDDetails.grConldsubbrk3and4.DataSource = idt.DefaultView
                                loUsrLDDetails.grVwldsubbrk3and4.BestFitColumns()
                            End If
                            idt.Dispose()
                        End If
                        idt = Nothing

                    End If

                Case "Credit Sub Broker 1 & 2"
                    If strMultiFirmEnabled = "Y" Then
                        ' Editing on both multi-firm sub-broker grids is enabled before loading.
                        ' The check after the 3 & 4 block may turn it back off.
                        loUsrMultiFirm.grVwMFSubbrk1and2.OptionsBehavior.Editable = True
                        loUsrMultiFirm.grVwMFSubbrk3and4.OptionsBehavior.Editable = True
                        ' Filtered by client code instead of firm. The same condition appears
                        ' twice in the WHERE clause, which returns the same rows as one would.
                        If loUsrMultiFirm.grVwMFSubbrk1and2.RowCount = 0 Then
                            strSQLQueryString = String.Empty
                            strSQLQueryString = strSQLQueryString & "Select Distinct A.Trans_Ref as TransRef,A.SB_FIRM_CODE as MFFirmCode"
                            strSQLQueryString = strSQLQueryString & ",Case when A.SB_NAME = '001' Then 'Contoso Securities'"
                            strSQLQueryString = strSQLQueryString & "Else (Select Distinct Branch_Name From Branch_Master WHERE Branch_Code = SB_NAME) End as MFFirmName,A.Sub_Broker_Code as MFSubBrokerCode"
                            ' The sub-broker name shows 'Self' when the client code equals
                            ' MINCERT_NO, and the sub-broker master's name otherwise.
                            strSQLQueryString = strSQLQueryString & ",Case When A.CL_CODE = A.MINCERT_NO then 'Self' ELSE sub_Broker_name End as MFSubBrokerName"
                            strSQLQueryString = strSQLQueryString & ",A.MINCERT_NO as MFSubBrokerMinCertNo"
                            strSQLQueryString = strSQLQueryString & ",A.BRANCH_CODE as MFSubBrokerBranchCode"
                            strSQLQueryString = strSQLQueryString & ",A.MINCERT_NO as MFSubBrokerBranchMinCertNo"
                            strSQLQueryString = strSQLQueryString & " From Customer_Branch_Details A left join Branch_Master B on A.BRANCH_CODE = B.Branch_Code left join sub_broker_master on mnem_id = sub_broker_code"
                            strSQLQueryString = strSQLQueryString & " Where A.CL_CODE ='" & Replace(strClientCode, "'", "''") & "'"
                            strSQLQueryString = strSQLQueryString & "     AND A.CL_CODE = '" & Replace(strClientCode, "'", "''") & "'"

                            If CDbl(strEncryptFlag) = 1 Then
                                strQueryNonce = CStr(Rnd())
                                strSQLQueryString = strSQLQueryString & " --" & strQueryNonce
                                Logger.WriteLog(LogCategory.Query, "Query: " & strSQLQueryString)
                                strSQLQueryString = CommonCryptoEngine.EncryptSql(strSQLQueryString, "SQL_ENCRYPTION_KEY")
                            End If
                            idt = GetDataTable(strSQLQueryString, strConString, strDbType, strDbServers(0), strMessageDesc, strEncryptFlag)

                            ' Bound only when rows came back. Disposal and clearing follow in
                            ' every case, as in the debit section.
                            If idt IsNot Nothing Then
                                If idt.Rows.Count > 0 Then
                                    Me.loUsrMultiFirm.grconmfSubbrk1and2.DataSource = idt.DefaultView
                                End If
                                idt.Dispose()
                            End If
                            idt = Nothing
                        End If
                        ' The 3 & 4 grid repeats the same query for the same client, loaded only
                        ' while that grid is empty.
                        If loUsrMultiFirm.grVwMFSubbrk3and4.RowCount = 0 Then
                            strSQLQueryString = String.Empty
                            strSQLQueryString = strSQLQueryString & "Select Distinct A.Trans_Ref as TransRef,A.SB_FIRM_CODE as MFFirmCode"
                            strSQLQueryString = strSQLQueryString & ",Case when A.SB_NAME = '001' Then 'Contoso Securities'"
                            strSQLQueryString = strSQLQueryString & "Else (Select Distinct Branch_Name From Branch_Master WHERE Branch_Code = SB_NAME) End as MFFirmName,A.Sub_Broker_Code as MFSubBrokerCode"
                            strSQLQueryString = strSQLQueryString & ",Case When A.CL_CODE = A.MINCERT_NO then 'Self' ELSE sub_Broker_name End as MFSubBrokerName"
                            strSQLQueryString = strSQLQueryString & ",A.MINCERT_NO as MFSubBrokerMinCertNo"
                            strSQLQueryString = strSQLQueryString & ",A.BRANCH_CODE as MFSubBrokerBranchCode"
                            strSQLQueryString = strSQLQueryString & ",A.MINCERT_NO as MFSubBrokerBranchMinCertNo"
                            strSQLQueryString = strSQLQueryString & " From Customer_Branch_Details A left join Branch_Master B on A.BRANCH_CODE = B.Branch_Code left join sub_broker_master on mnem_id = sub_broker_code"
                            strSQLQueryString = strSQLQueryString & " Where A.CL_CODE ='" & Replace(strClientCode, "'", "''") & "'"
                            strSQLQueryString = strSQLQueryString & "     AND A.CL_CODE = '" & Replace(strClientCode, "'", "''") & "'"

                            If CDbl(strEncryptFlag) = 1 Then
                                strQueryNonce = CStr(Rnd())
                                strSQLQueryString = strSQLQueryString & " --" & strQueryNonce
                                Logger.WriteLog(LogCategory.Query, "Query: " & strSQLQueryString)
                                strSQLQueryString = CommonCryptoEngine.EncryptSql(strSQLQueryString, "SQL_ENCRYPTION_KEY")
                            End If
                            idt = GetDataTable(strSQLQueryString, strConString, strDbType, strDbServers(0), strMessageDesc, strEncryptFlag)

                            If idt IsNot Nothing Then
                                If idt.Rows.Count > 0 Then
                                    Me.loUsrMultiFirm.grconMFSubbrk3and4.DataSource = idt.DefaultView
                                End If
                                idt.Dispose()
                            End If
                            idt = Nothing
                        End If
                        ' This lock sits after both load blocks, so it runs on every call to
                        ' this section.
                        If strUserSpecificFirmCode = "" Then
                            loUsrMultiFirm.grVwMFSubbrk1and2.OptionsBehavior.Editable = False
                            loUsrMultiFirm.grVwMFSubbrk3and4.OptionsBehavior.Editable = False
                        End If
                    End If

                Case "UTI DP PO and SA Details"
                    ' Cleared so that the null check below reflects only this fetch.
                    idt = Nothing
                    strSQLQueryString = String.Empty
                    strSQLQueryString = strSQLQueryString & "Select Distinct AID_DocType as ProofType, AID_desc as ProofDescription"
                    strSQLQueryString = strSQLQueryString & " ,AID_DocName as ProofName, AID_DocDate as ProofDate"
                    strSQLQueryString = strSQLQueryString & " , AID_ExpiryDate as ProofExpiryDate, AID_Priority as ProofRank, AID_VerifiedBrCode As ProofVerifiedBy ,"
                    ' The verifier name falls back to the verifying branch name when
                    ' AID_VerifiedBy is NULL. DocumentView carries the literal 'View' in every
                    ' row.
                    strSQLQueryString = strSQLQueryString & "Case when AID_VerifiedBy is null Then AID_VerifiedBrName Else AID_VerifiedBy End AS ProofVerifiedbyName,AID_VerifiedDate as ProofVerifiedOn"
                    strSQLQueryString = strSQLQueryString & ",AID_Document as DocumentPath,AID_Remarks as ProofRemarks,'View' AS DocumentView"
                    strSQLQueryString = strSQLQueryString & ",AId_SID SlnoClientUTIProofdpsadetails"
                    strSQLQueryString = strSQLQueryString & ",AID_TOffset SlnoClientUTIProofdpsa from VW_ACCOUNTVERIFY_PROOFOF_DPOSA_DETAILS"

                    If CDbl(strEncryptFlag) = 1 Then
                        strQueryNonce = CStr(Rnd())
                        strSQLQueryString = strSQLQueryString & " --" & strQueryNonce
                        Logger.WriteLog(LogCategory.Query, "Query: " & strSQLQueryString)
                        strSQLQueryString = CommonCryptoEngine.EncryptSql(strSQLQueryString, "SQL_ENCRYPTION_KEY")
                    End If
                    idt = GetDataTable(strSQLQueryString, strConString, strDbType, strDbServers(0), strMessageDesc, strEncryptFlag)

                    ' The lookup editors and setSpecificGrid run only after a non-empty bind. An
                    ' empty result skips all grid setup for this section.
                    If idt IsNot Nothing Then
                        If idt.Rows.Count > 0 Then
                            Me.loUsrSpecDetails.grconutidppoadetails.DataSource = idt.DefaultView
                            SetRepoGridLookupEdit("Select codeid,codedesc from rbi_mcc_code_master where activeflg = '1'", "codeid", "N", "")
                            SetRepoGridLookupEdit("Select codeid,codedesc from rbi_mcc_code_master where activeflg = '1'", "codeid", "N", "")
                            SetRepoGridLookupEdit("Select codeid,codedesc from rbi_mcc_code_master where activeflg = '1'", "codeid", "N", "")
                            SetRepoGridLookupEdit("Select codeid,codedesc from rbi_mcc_code_master where activeflg = '1'", "codeid", "N", "")
                            SetRepoGridLookupEdit("Select codeid,codedesc from rbi_mcc_code_master where activeflg = '1'", "codeid", "N", "")
                            SetRepoGridLookupEdit("Select codeid,codedesc from rbi_mcc_code_master where activeflg = '1'", "codeid", "N", "")
                            SetRepoGridLookupEdit("Select Branch_code, Branch_Name from Branch_Master where activeflg = '1'", "codeid", "N", "")
                            setSpecificGrid("UTI DP PO and SA Details")
                        End If
                        idt.Dispose()
                    End If

                Case "CDSL Tele Calling"
                    idt = Nothing
                    strSQLQueryString = String.Empty
                    ' The branch code typed in the LD tab goes into every row as a literal column,
                    ' with quotes doubled, so each row carries the branch code currently in the
                    ' text box.
                    strSQLQueryString = strSQLQueryString & "Select Distinct '" & Replace(loUsrLDDetails.ctxtldbranchcode.Text.ToString.Trim, "'", "''") & "' as Branchcode,A.use_code as tcfirmcode,A.use_name UserName, A.use_mobile_1 UserMob, A.use_loginid as UserLoginName,"
                    strSQLQueryString = strSQLQueryString & "   A.use_email_1 as UserEmail, A.use_imei_nmbr as UserIMEI,left(A.use_imei_nmbr,16) as IMEInum, A.use_mobistak as Mobistack,"
                    ' use_activeflg = 1 becomes the text 'True' for TagToLocation. Missing
                    ' attendance counts become 0 through Isnull.
                    strSQLQueryString = strSQLQueryString & "   case when A.use_activeflg = 1 then 'True' else 'False' end as TagToLocation, Isnull(B.Days_Present_MV,0) as MVdays, Isnull(B.Days_Present_DLD,0) as DLDdays,"
                    strSQLQueryString = strSQLQueryString & "   'Check' as Setdevice"
                    strSQLQueryString = strSQLQueryString & " from User_location_master  A left join Tele_Calling_Total_MV_dld B on A.use_code = B.use_code"
                    ' Only active users with an IMEI number and no deactivation flag are returned
                    ' for this code.
                    strSQLQueryString = strSQLQueryString & " where A.use_code = '" & Replace(CStr(mnpcommonclientnumber), "'", "''") & "'"
                    strSQLQueryString = strSQLQueryString & " and A.use_activeflg = '1' and A.use_imei_nmbr is not null and A.use_deactivate_flg is Null"

                    If CDbl(strEncryptFlag) = 1 Then
                        strQueryNonce = CStr(Rnd())
                        strSQLQueryString = strSQLQueryString & " --" & strQueryNonce
                        Logger.WriteLog(LogCategory.Query, "Query: " & strSQLQueryString)
                        strSQLQueryString = CommonCryptoEngine.EncryptSql(strSQLQueryString, "SQL_ENCRYPTION_KEY")
                    End If
                    idt = GetDataTable(strSQLQueryString, strConString, strDbType, strDbServers(0), strMessageDesc, strEncryptFlag)

                    If idt IsNot Nothing Then
                        If idt.Rows.Count > 0 Then
                            loUsrSpecDetails.grConUTISAdetails.DataSource = idt.DefaultView
                            ' These cells are set on row 0 only. Substring(6, 4) takes the
                            ' characters at indexes 6 to 9, so a value such as "ABCDEFGHIJ" gives
                            ' "GHIJ". A value shorter than 10 characters throws, and the rest of
                            ' the section is skipped through the Catch block.
                            loUsrSpecDetails.grVwUTISAdetails.SetRowCellValue(0, "Proof Type", lstrproofcode.ToString.Substring(6, 4))
                            ' IIf evaluates both arguments, but reading the property has no side
                            ' effects. A Nothing description stores an empty string instead.
                            loUsrSpecDetails.grVwUTISAdetails.SetRowCellValue(0, "NatureofBusiness", IIf(loUsrGenInfo.ctxtGenpan.Properties.AccessibleDescription = Nothing, "", loUsrGenInfo.ctxtGenpan.Properties.AccessibleDescription))
                            loUsrSpecDetails.grVwUTISAdetails.SetRowCellValue(0, "ClientCode", ctxtclientcode.Text.ToString.Trim)
                            ' Under Option Compare Text, a firm code of "cdsl" or "Cdsl" also
                            ' passes this check.
                            If strUserSpecificFirmCode = "CDSL" Then
                                loUsrSpecDetails.grVwUTISAdetails.SetRowCellValue(0, "Branchcode", loUsrLDDetails.ctxtldbranchcode.Text.ToString.Trim)
                            End If
                            setSpecificGrid("CDSL Tele Calling")
                            ' Age and the senior flag are filled only when a birth date is
                            ' present. Date.Parse uses the current culture and throws on text it
                            ' cannot read, which goes to the Catch block.
                            If Not loUsrGenInfo.ddpgendob.Text.ToString.Trim = "" Then
                                Dim dtx As Date = Date.Parse(loUsrGenInfo.ddpgendob.Text)
                                buyears = 0
                                ' The yyyy/MM/dd round trip drops the time of day. DateDiff with
                                ' Month counts calendar-month boundaries crossed. One month is taken
                                ' off while the day of month of the birth has not yet been reached.
                                buyears = DateDiff(DateInterval.Month, dtx, Date.Parse(Now.ToString("yyyy/MM/dd")))
                                If Date.Today.Day < dtx.Day Then buyears -= 1
                                ' Example: if 790 month boundaries lie between birth and today and
                                ' today's day of month is before the birth day, 789 remains. 789 /
                                ' 12 is about 65.75, which marks the rows as senior. 770 months
                                ' gives about 64.2, which marks them not senior.
                                buyears = buyears / 12
                                ' Unlike the row-0 values above, Age and Senior are written to
                                ' every row of the grid.
                                For i As Integer = 0 To loUsrSpecDetails.grVwUTISAdetails.RowCount - 1
                                    loUsrSpecDetails.grVwUTISAdetails.SetRowCellValue(i, "Age", Math.Round(buyears, 1))
                                    ' The threshold is inclusive: a quotient of 65 or more gives
                                    ' "Y", anything lower gives "N".
                                    If buyears >= 65 Then
                                        loUsrSpecDetails.grVwUTISAdetails.SetRowCellValue(i, "Senior", "Y")
                                    Else
                                        loUsrSpecDetails.grVwUTISAdetails.SetRowCellValue(i, "Senior", "N")
                                    End If
                                Next
                            End If
                        End If
                    End If

                Case "UTI SA Details1"

                    ' Runs the same bank query as the "UTI Bank Details" section, but binds it to
                    ' the grid on loUsrDalveZoDet.
                    strSQLQueryString = String.Empty
                    strSQLQueryString = strSQLQueryString & " Select 'False' as SlNoUTIBankDetails, A.CLB_BPID as BankDpId, "
                    strSQLQueryString = strSQLQueryString & " A.CLB_BP_AC as BankAccountnumber, A.CLB_SHORTNAME as BankName,A.CLB_BRANCH as BankBranch"
                    strSQLQueryString = strSQLQueryString & " ,'Cheque Attached' As OtherDocument From CLIENT_NSDL_BANKDETAILS A"

                    If CDbl(strEncryptFlag) = 1 Then
                        strQueryNonce = CStr(Rnd())
                        strSQLQueryString = strSQLQueryString & " --" & strQueryNonce
                        Logger.WriteLog(LogCategory.Query, "Query: " & strSQLQueryString)
                        strSQLQueryString = CommonCryptoEngine.EncryptSql(strSQLQueryString, "SQL_ENCRYPTION_KEY")
                    End If
                    idt = GetDataTable(strSQLQueryString, strConString, strDbType, strDbServers(0), strMessageDesc, strEncryptFlag)

                    ' Bound only for this value of setting 16, then given six blank rows (ira = 0
                    ' to 5), as in the other bank grids.
                    If arrClientSettings(16) = "Firm C" Then
                        Me.loUsrDalveZoDet.grconRgrBankDetails.DataSource = idt.DefaultView
                        loUsrDalveZoDet.grvwRgrBankDetails.OptionsBehavior.Editable = True
                        ira = 0
                        Do
                            loUsrDalveZoDet.grvwRgrBankDetails.AddNewRow()
                            ira += 1
                        Loop While ira <= 5
                    End If

                Case "Confirm DP Details"
                    idt = Nothing
                    strSQLQueryString = String.Empty
                    ' Authorized and NRELimit come back as empty-string columns, so the grid has
                    ' those columns for the user to fill in. DocumentView and CheckBox are fixed
                    ' literals in every row.
                    strSQLQueryString = strSQLQueryString & "Select CDDS_FIRMCODE as cddfirmcode,CDDS_VACC as dmatid,CDDS_HOLDSTAT HoldingStatus"
                    strSQLQueryString = strSQLQueryString & ",CDDS_CDID ConfirmDPid,CDDS_CDSVACC CDSLID"
                    strSQLQueryString = strSQLQueryString & ",'' as Authorized ,'' as NRELimit"
                    strSQLQueryString = strSQLQueryString & ",CDDS_SID Slnocdddetails"
                    strSQLQueryString = strSQLQueryString & ",'View' AS DocumentView,'False' AS CheckBox"
                    strSQLQueryString = strSQLQueryString & " from confirmdp_details_cdds"

                    If CDbl(strEncryptFlag) = 1 Then
                        strQueryNonce = CStr(Rnd())
                        strSQLQueryString = strSQLQueryString & " --" & strQueryNonce
                        Logger.WriteLog(LogCategory.Query, "Query: " & strSQLQueryString)
                        strSQLQueryString = CommonCryptoEngine.EncryptSql(strSQLQueryString, "SQL_ENCRYPTION_KEY")
                    End If
                    idt = GetDataTable(strSQLQueryString, strConString, strDbType, strDbServers(0), strMessageDesc, strEncryptFlag)

                    If If(idt Is Nothing, False, idt.Rows.Count > 0) Then
                        Me.loUsrSpecDetails.grconcdd.DataSource = idt.DefaultView
                    End If

                ' Identical query to "Confirm DP Details". Only the target grid differs, so
                ' changes to the columns have to be made in both sections.
                Case "Confirm DP Details Other"
                    idt = Nothing
                    strSQLQueryString = String.Empty
                    strSQLQueryString = strSQLQueryString & "Select CDDS_FIRMCODE as cddfirmcode,CDDS_VACC as dmatid,CDDS_HOLDSTAT HoldingStatus"
                    strSQLQueryString = strSQLQueryString & ",CDDS_CDID ConfirmDPid,CDDS_CDSVACC CDSLID"
                    strSQLQueryString = strSQLQueryString & ",'' as Authorized ,'' as NRELimit"
                    strSQLQueryString = strSQLQueryString & ",CDDS_SID Slnocdddetails"
                    strSQLQueryString = strSQLQueryString & ",'View' AS DocumentView,'False' AS CheckBox"
                    strSQLQueryString = strSQLQueryString & " from confirmdp_details_cdds"

                    If CDbl(strEncryptFlag) = 1 Then
                        strQueryNonce = CStr(Rnd())
                        strSQLQueryString = strSQLQueryString & " --" & strQueryNonce
                        Logger.WriteLog(LogCategory.Query, "Query: " & strSQLQueryString)
                        strSQLQueryString = CommonCryptoEngine.EncryptSql(strSQLQueryString, "SQL_ENCRYPTION_KEY")
                    End If
                    idt = GetDataTable(strSQLQueryString, strConString, strDbType, strDbServers(0), strMessageDesc, strEncryptFlag)

                    If If(idt Is Nothing, False, idt.Rows.Count > 0) Then
                        Me.loUsrSpecDetails.grconcddother.DataSource = idt.DefaultView
                    End If

                Case "Specimen Signature Details"
                    idt = Nothing
                    strSQLQueryString = String.Empty
                    ' specrank and SpecHOLDrid are fixed '0' literals, so every row starts with
                    ' rank 0 and holder id 0.
                    strSQLQueryString = strSQLQueryString & "Select Distinct AID_DocType as SpecType, AID_desc as SpecDescription,AID_DocName SpecName,AID_DocDate SpecDate,'0' as specrank,AID_verifiedby as VerifiedBy,AID_verifiedDate as Verifiedon"
                    strSQLQueryString = strSQLQueryString & ",AID_Document as SpecUploadDocum,AID_Remarks as specremark,AID_SharePercentage sharepercent,'0' as SpecHOLDrid from VW_ACCOUNTVERIFY_POAID_DETAILS"

                    If CDbl(strEncryptFlag) = 1 Then
                        strQueryNonce = CStr(Rnd())
                        strSQLQueryString = strSQLQueryString & " --" & strQueryNonce
                        Logger.WriteLog(LogCategory.Query, "Query: " & strSQLQueryString)
                        strSQLQueryString = CommonCryptoEngine.EncryptSql(strSQLQueryString, "SQL_ENCRYPTION_KEY")
                    End If
                    idt = GetDataTable(strSQLQueryString, strConString, strDbType, strDbServers(0), strMessageDesc, strEncryptFlag)

                    If idt IsNot Nothing Then
                        If idt.Rows.Count > 0 Then
                            ' setSpecificGrid runs only after a non-empty bind, and the table is
                            ' disposed whether or not it was bound.
                            Me.loUsrSpecDetails.grconTellecallingDet.DataSource = idt.DefaultView
                            setSpecificGrid("Specimen Signature Details")
                        End If
                        idt.Dispose()
                    End If

            End Select
        Catch ex As Exception
            ' Every exception ends here, from parsing, casting or data access, and is only logged.
            ' Any bindings made before the failure stay in place, and no error reaches the caller.
            logErr(ex, Nothing)
        Finally
            ' In VB, a Nothing string compares equal to "", so an unset firm code also locks these
            ' grids, after an exception too.
            If strUserSpecificFirmCode = "" Then
                ' Only the Editable flags of these two views are reset. The group box and grid
                ' controls enabled at the start stay enabled.
                loUsrLDDetails.grVwldbankdetails.OptionsBehavior.Editable = False
                loUsrLDDetails.grVwdpdetails.OptionsBehavior.Editable = False

            End If
        End Try
    End Sub


End Class
