' Loads one client's master record and fills an address-change form from it, covering a ledger
' section and two depository sections (CDSL and NSDL). fillclientdetailsandDP reads the basic
' details row and stores the client's numeric status in form fields. From that status it picks
' which sections to clear and which fill routines to run. The two clear routines blank the CDSL
' and NSDL controls so values from a previously loaded client do not linger. Option Compare Text
' makes string comparisons in this file case-insensitive.
Option Compare Text

Imports TORVEDOR
Imports WindowsApplication1.Common.modGlobal

Partial Public Class frmAddressChangeMaster
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

#Region "Variables"

    ''' <summary>
    ''' Table released at the end of cleardatacontrols; the status 2 and 3 branches check that it is
    ''' not Nothing before clearing.
    ''' </summary>
    Dim CDS As DataTable
    Dim clientEntryCode As Integer
    ''' <summary>
    ''' Status read from the basic details row. Its values 1 to 7 act as a sum of flags: ledger 1,
    ''' NSDL demat 2 and CDSL demat 4, as the branch comments below show.
    ''' </summary>
    Dim Data_Base_Master_Status As Integer
    Dim Client_Auto_ID As String
    Dim Client_ID As String
    ''' <summary>
    ''' Ledger firm details, loaded only when the status includes the ledger flag.
    ''' </summary>
    Dim CDS1 As DataTable
    Dim objclsclientmaster As TORVEDOR.clsClientMaster

#End Region

#Region "Form Load Operation Methods"
    ''' <summary>
    ''' Blanks the CDSL-section controls and unchecks both flags, setting both Text and EditValue on
    ''' the lookup editors. It then disposes CDS, so CDS must not be used again after this call
    ''' until it is replaced.
    ''' </summary>
    Private Sub cleardatacontrols()
        ctxtcdslcorraddress1.Text = ""
        ctxtcdslcorraddress2.Text = ""
        ctxtcdslcorraddress3.Text = ""
        ctxtcdslcorrcity.Text = ""
        ctxtcdslcorrstate.Text = ""
        lecdslcorrcountry.EditValue = ""
        lecdslcorrcountry.Text = ""
        ctxtcdslcorrstate.Text = ""
        ctxtcdslcorrpincode.Text = ""
        ctxtcdslcorrtelephone.Text = ""
        ctxtcdslcorrfax.Text = ""
        ctxtcdslcorremail.Text = ""
        ctxtcdslpermanentaddr1.Text = ""
        ctxtcdslpermanentaddr2.Text = ""
        ctxtcdslpermanentaddr3.Text = ""
        ctxtcdslpermanentcity.Text = ""
        lecdslpermanentcountry.Text = ""
        lecdslpermanentcountry.EditValue = ""
        ctxtcdslpermanentstate.Text = ""
        ctxtcdslpermanentpin.Text = ""
        ctxtcdslperfax.Text = ""
        ctxtcdslEmailforSMS.Text = ""
        ctxtcdslforeignaddress1.Text = ""
        ctxtcdslforeignaddress2.Text = ""
        ctxtcdslforeignaddress3.Text = ""
        ctxtcdslforeigncountry.Text = ""
        ctxtcdslforeigncity.Text = ""
        ctxtcdslforeignstate.Text = ""
        ctxtcdslforeignfax.Text = ""
        ctxtcdslforeignphone.Text = ""
        ctxtcdslforeignzip.Text = ""
        ctxtcdslGstNumber.Text = ""
        lecdslservicebranch.EditValue = ""
        leCasMode.EditValue = ""
        leAnnualReport.EditValue = ""
        leCDSLAnnualIncome.Text = ""
        leCDSLAnnualIncome.EditValue = ""
        chkStatementFlag.Checked = False
        chkRTAEmailFlag.Checked = False
        ctxtcdslfatherhusbandname.Text = ""
        CDS.Dispose()
    End Sub
    ''' <summary>
    ''' Same reset for the NSDL section; unlike cleardatacontrols it leaves CDS untouched.
    ''' </summary>
    Private Sub cleardatacontrolsnsdl()
        ctxtnsdladdress1.Text = ""
        ctxtnsdladdress2.Text = ""
        ctxtnsdladdress3.Text = ""
        ctxtnsdlcity.Text = ""
        ctxtnsdlpin.Text = ""
        ctxtnsdltelephone.Text = ""
        ctxtnsdlfax.Text = ""
        ctxtnsdlmobile.Text = ""
        ctxtnsdlemail.Text = ""
        ctxtnsdlfatherhusband.Text = ""
        ctxtnsdlforeignaddress1.Text = ""
        ctxtnsdlforeignaddress2.Text = ""
        ctxtnsdlforeignaddress3.Text = ""
        ctxtnsdlforeigncity.Text = ""
        ctxtnsdlforeignpin.Text = ""
        ctxtnsdlforeignphone.Text = ""
        ctxtnsdlforeignfax.Text = ""
        lensdlforeignpreference.Text = ""
        lensdlforeignpreference.EditValue = ""
        ctxtnsdlGstNumber.Text = ""
        lensdlservicebranch.EditValue = ""
        lensdlstate.EditValue = ""
        lensdlforeignstate.EditValue = ""
        leNSDLAnnualIncome.Text = ""
        leNSDLAnnualIncome.EditValue = ""
    End Sub
    ''' <summary>
    ''' Reads the client's basic details, fills the header fields and status bar labels, then fills
    ''' the address sections that match the client's status. Any exception, including a failed
    ''' conversion below, is shown by ShowErrorMessage instead of propagating.
    ''' </summary>
    Private Sub fillclientdetailsandDP(ByVal ClientID As String)
        Try
            Dim odt As New DataTable
            Dim dt As New DataTable
            Dim CMD_TEXT As String = ""
            Dim CMD_TEXT1 As String = ""

            ' The status bar labels are blanked first, so an empty ID leaves them empty rather
            ' than showing the previous client.
            sblblClstatus.Text = ""
            sblbldtInward.Text = ""
            sblblmaker.Text = ""

            ' A string compared with Nothing using = also matches an empty string, so both end the
            ' method here.
            If ClientID = Nothing Then
                Exit Sub
            End If

            CMD_TEXT = ""
            CMD_TEXT = objclsclientmaster.getclientbasicdetails(EntryCode, 2, "", ClientID, Data_Base_Name)
            odt = GetDataTable(CMD_TEXT, Data_Base_Name)

            If Not odt Is Nothing Then
                If odt.Rows.Count > 0 Then
                    ' ClientID is converted to Integer here, so a non-numeric ID raises an
                    ' exception that the Catch reports.
                    clientEntryCode = ClientID
                    ' The trimmed clientid column converts to the flag sum; for example "5" gives
                    ' 5, meaning ledger (1) plus CDSL (4).
                    Data_Base_Master_Status = Trim(odt.Rows(0)("clientid"))
                    Client_Auto_ID = Trim(odt.Rows(0)("auto_client_id").ToString)
                    Me.ctxtAccountType.Text = Trim(odt.Rows(0)("accounttype").ToString)
                    Me.ctxtclientcode.Text = Trim(odt.Rows(0)("clientcode").ToString)
                    Me.ctxtClientName.Text = Trim(odt.Rows(0)("NAME").ToString)
                    sblblClstatus.Text = Trim(odt.Rows(0)("clientstatus").ToString)
                    ' Keeps the first ten characters of the trimmed datetime value. A value
                    ' shorter than ten characters makes Substring throw, which the Catch reports.
                    sblbldtInward.Text = Trim(odt.Rows(0)("datetime").ToString).Trim().Substring(0, 10)
                    sblblmaker.Text = Trim(odt.Rows(0)("username").ToString)
                    Me.ctxtLdCode.Text = Trim(odt.Rows(0)("LD_CODE").ToString)
                    Me.cTxtLdStatus.Text = Trim(odt.Rows(0)("ACCOUNTSTATUS").ToString)
                    Me.cTxtCdslStatus.Text = Trim(odt.Rows(0)("CDSL_ACC_STATUS").ToString)
                    Me.cTxtNsdlStatus.Text = Trim(odt.Rows(0)("DEMAT_ACC_STATUS").ToString)
                    Me.ctxtCdslBoId.Text = Trim(odt.Rows(0)("CDSL_BO_ID").ToString)
                    Me.ctxtNsdlBoId.Text = Trim(odt.Rows(0)("NSDL_BO_ID").ToString)
                    ctxtgstnumber.Text = odt.Rows(0)("GSTNumber").ToString.Trim
                    leservicebranch.EditValue = odt.Rows(0)("servicebranch").ToString.Trim
                    leservicebranch.Text = odt.Rows(0)("servicebranch").ToString.Trim
                    '----------------CHECK for DP ID available or not---------------------------------
                    If Data_Base_Master_Status = 1 Or Data_Base_Master_Status = 3 Or Data_Base_Master_Status = 5 Or Data_Base_Master_Status = 7 Then
                        CDS1 = Nothing
                        CMD_TEXT = objclsclientmaster.getldFirmdetails(EntryCode, 1, clientEntryCode, ClientID, "", Data_Base_Name)
                        CDS1 = GetDataTable(CMD_TEXT, Data_Base_Name)
                    End If
                    ' The basic details row has been fully read at this point, so the table
                    ' reference is dropped before the fill routines run.
                    odt = Nothing

                    '------------------------------FILL ADDRESS------------------------
                    If Data_Base_Master_Status = 1 Then                 'ONLY LEDGER ID IS PRESENT IN REPOSITORY 
                        cleardatacontrols()
                        cleardatacontrolsnsdl()
                        fillLDDetails(ClientID)

                    ElseIf Data_Base_Master_Status = 2 Then             'ONLY DEMAT ID IS PRESENT IN REPOSITORY 
                        clearLdDetails()
                        ' Guarding on CDS keeps cleardatacontrols, which disposes CDS, from
                        ' running when no table is held.
                        If CDS IsNot Nothing Then cleardatacontrols()
                        cleardatacontrolsnsdl()
                        fillDemataddress(ClientID)

                    ElseIf Data_Base_Master_Status = 3 Then             'LEGER AND DEMAT ID IS PRESENT IN REPOSITORY 
                        cleardatacontrolsnsdl()
                        If CDS IsNot Nothing Then cleardatacontrols()
                        fillLDDetails(ClientID)
                        fillDemataddress(ClientID)

                    ElseIf Data_Base_Master_Status = 4 Then 'ONLY CDSL DEMAT ID IS PRESENT IN REPOSITORY 
                        clearLdDetails()
                        cleardatacontrols()
                        fillCDSLddress(ClientID)

                    ElseIf Data_Base_Master_Status = 5 Then 'LD AND CDSL DEMAT ID IS PRESENT IN REPOSITORY 
                        ' The CDSL section is cleared before refilling. The NSDL fields are
                        ' also reset, since no NSDL record exists in this branch.
                        cleardatacontrols()
                        cleardatacontrolsnsdl()
                        fillLDDetails(ClientID)
                        fillCDSLddress(ClientID)

                    ElseIf Data_Base_Master_Status = 6 Then 'CDSL AND NSDL DEMAT ID IS PRESENT IN REPOSITORY 
                        clearLdDetails()
                        ' The ledger section is cleared because status 6 lacks the ledger flag,
                        ' while the two demat sections are filled without being cleared first.
                        fillDemataddress(ClientID)
                        fillCDSLddress(ClientID)

                    ElseIf Data_Base_Master_Status = 7 Then 'ALL DB ARE PRESENT REPOSOTORY 
                        ' With every flag set, all three sections are filled and none is cleared
                        ' first.
                        fillLDDetails(ClientID)
                        fillDemataddress(ClientID)
                        fillCDSLddress(ClientID)
                    End If
                    '-------------------------------------------------------------------------
                End If
            End If
        Catch ex As Exception
            ' Errors from the lookups, conversions or fill routines end here and are shown against
            ' this form.
            Call ShowErrorMessage(ex, Me)
        End Try
    End Sub
#End Region

End Class
