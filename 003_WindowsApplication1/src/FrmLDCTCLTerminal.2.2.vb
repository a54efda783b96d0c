' Shows, adds and saves terminal activation records for firms, reading them from a remote Oracle
' table and writing them through a stored procedure. DisplayRecord copies one row into the form's
' editors, and GetCTCLGrid and GetCity fill the list grid and the city lookup. GetProcedure turns
' the editors back into a parameter list and then reloads the saved record. The form mode is kept
' in mcUserAct: frmAdd sets "I", and both a successful save and Refresh set "R". Option Compare
' Text makes every string "=" here case-insensitive, so a stored "c" or "a" maps the same way as
' "C" or "A".
Option Compare Text

#Region " Imports "

Imports DevExpress.Utils
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports Oracle.ManagedDataAccess.Client
Imports System
Imports System.Data
Imports System.Data.OleDb
Imports System.Collections

#End Region

Partial Public Class FrmLDCTCLTerminal
    Inherits DevExpress.XtraEditors.XtraForm

#Region " Methods/Function "


    ''' <summary>
    ''' Loads the record matching a firm number and a CTCL ID into the form's editors. Only the
    ''' first returned row is used, and if nothing matches, every editor keeps its current value.
    ''' Errors go to CatchOperations, so the caller continues even when the query fails.
    ''' </summary>
    Private Sub DisplayRecord(ByVal FirmNumber As String, ByVal CTCLID As String)
        Try
            Dim lcSelectQuery As String = ""
            Dim dtDisplay As New DataTable
            Dim lcErrStr As String = ""

            lcSelectQuery = ""
            lcSelectQuery = lcSelectQuery & " select tblctclactivation.cfirmnumber,"
            lcSelectQuery = lcSelectQuery & " tblctclactivation.cmarketsegment,"
            lcSelectQuery = lcSelectQuery & " tblctclactivation.cvsatleasedlineid,"
            lcSelectQuery = lcSelectQuery & " tblctclactivation.cuserid,"
            lcSelectQuery = lcSelectQuery & " tblctclactivation.cctcladdress1,"
            lcSelectQuery = lcSelectQuery & " tblctclactivation.cctcladdress2,"
            lcSelectQuery = lcSelectQuery & " tblctclactivation.cctcladdress3,"
            lcSelectQuery = lcSelectQuery & " tblctclactivation.cctclcity,"
            lcSelectQuery = lcSelectQuery & " tblctclactivation.nctclpincode,"
            lcSelectQuery = lcSelectQuery & " tblctclactivation.cstate,"
            lcSelectQuery = lcSelectQuery & " tblctclactivation.ctelephoneno1,"
            lcSelectQuery = lcSelectQuery & " tblctclactivation.cfaxnumber,"
            lcSelectQuery = lcSelectQuery & " tblctclactivation.cemailid,"
            lcSelectQuery = lcSelectQuery & " tblctclactivation.ccontactperson,"
            lcSelectQuery = lcSelectQuery & " tblctclactivation.cdesignation,"
            lcSelectQuery = lcSelectQuery & " tblctclactivation.cconnectivitymode,"
            lcSelectQuery = lcSelectQuery & " tblctclactivation.capprovedpersonusingctcl,"
            lcSelectQuery = lcSelectQuery & " tblctclactivation.cfathername,"
            lcSelectQuery = lcSelectQuery & " tblctclactivation.ddateofbirth,"
            lcSelectQuery = lcSelectQuery & " tblctclactivation.cresidentialaddress1,"
            lcSelectQuery = lcSelectQuery & " tblctclactivation.cresidentialaddress2,"
            lcSelectQuery = lcSelectQuery & " tblctclactivation.cresidentialaddress3,"
            lcSelectQuery = lcSelectQuery & " tblctclactivation.cresidentialaddress4,"
            lcSelectQuery = lcSelectQuery & " tblctclactivation.nresidentialpincode,"
            lcSelectQuery = lcSelectQuery & " tblctclactivation.cpermanentaddress1,"
            lcSelectQuery = lcSelectQuery & " tblctclactivation.cpermanentaddress2,"
            lcSelectQuery = lcSelectQuery & " tblctclactivation.cpermanentaddress3,"
            lcSelectQuery = lcSelectQuery & " tblctclactivation.cpermanentaddress4,"
            lcSelectQuery = lcSelectQuery & " tblctclactivation.npermanentpincode,"
            lcSelectQuery = lcSelectQuery & " tblctclactivation.ctradingmemberrelation,"
            lcSelectQuery = lcSelectQuery & " tblctclactivation.cctclidnoalloted,"
            lcSelectQuery = lcSelectQuery & " tblctclactivation.dctclidallotementdate,"
            lcSelectQuery = lcSelectQuery & " tblctclactivation.cctclidstatus,"
            lcSelectQuery = lcSelectQuery & " tblctclactivation.dctcliddisabledate,"
            lcSelectQuery = lcSelectQuery & " tblctclactivation.cnatureofpayment,"
            lcSelectQuery = lcSelectQuery & " tblctclactivation.cncfmregistration,"
            lcSelectQuery = lcSelectQuery & " tblctclactivation.dncfmvalidupto,"
            lcSelectQuery = lcSelectQuery & " tblctclactivation.cctclidpurpose,"
            lcSelectQuery = lcSelectQuery & " tblctclactivation.cnameofsubbroker,"
            lcSelectQuery = lcSelectQuery & " tblctclactivation.csubbrokersebiregno,"
            lcSelectQuery = lcSelectQuery & " tblctclactivation.cauthorisedpersonname,"
            lcSelectQuery = lcSelectQuery & " tblctclactivation.cmapindetails,"
            lcSelectQuery = lcSelectQuery & " tblctclactivation.csuccessflag"
            ' The "@cmldlink" suffix is Oracle database-link syntax, so the table is read from
            ' another database through that link.
            lcSelectQuery = lcSelectQuery & " from tblctclactivation@cmldlink"

            ' The ID column and the passed ID are both trimmed, so padding on either side does not
            ' stop a match. Single quotes are doubled so that a value containing an apostrophe
            ' stays inside the SQL literal. The firm number below is not trimmed and must match
            ' exactly.
            lcSelectQuery = lcSelectQuery & " where trim(tblctclactivation.cctclidnoalloted)='" & CTCLID.Trim.Replace("'", "''") & "' "
            lcSelectQuery = lcSelectQuery & " and tblctclactivation.cfirmnumber= '" & Replace(FirmNumber, "'", "''") & "' "

            ' Uses the logged-in user's credentials and the first configured connection string,
            ' the same call shape as the other queries in this file.
            dtDisplay = LD_DataTable(lcSelectQuery, gcUserId, gcUserPass, gcDataString(0), lcErrStr)
            If dtDisplay.Rows.Count > 0 Then

                ' Keeps the firm number as stored in the row, which may differ in padding from the
                ' value passed in.
                moFirm = dtDisplay.Rows(0).Item("cfirmnumber").ToString().Trim()

                ' Combo editors are cast to TextEdit so their Text can be set directly. "C" gives
                ' "Capitals". Any other value, including an empty one, gives the second text.
                ' GetProcedure sends the first letter of this text back, so the two map onto each
                ' other.
                CType(CboMarketSegment, DevExpress.XtraEditors.TextEdit).Text = IIf(dtDisplay.Rows(0).Item("cmarketsegment").ToString().Trim = "C", "Capitals", "Futeres and Options")
                cTxtLeasedLineID.Text = dtDisplay.Rows(0).Item("cvsatleasedlineid").ToString().Trim()
                cTxtUserID.Text = dtDisplay.Rows(0).Item("cuserid").ToString().Trim()
                cTxtAddress1.Text = dtDisplay.Rows(0).Item("cctcladdress1").ToString().Trim()
                cTxtAddress2.Text = dtDisplay.Rows(0).Item("cctcladdress2").ToString().Trim()
                cTxtAddress3.Text = dtDisplay.Rows(0).Item("cctcladdress3").ToString().Trim()
                LeCity.Text = dtDisplay.Rows(0).Item("cctclcity").ToString().Trim()
                cTxtPinCode.Text = dtDisplay.Rows(0).Item("nctclpincode").ToString().Trim()
                LeCTCLState.Text = dtDisplay.Rows(0).Item("cstate").ToString().Trim()
                cTxtTelephone.Text = dtDisplay.Rows(0).Item("CTELEPHONENO1").ToString().Trim()
                cTxtFaxNo.Text = dtDisplay.Rows(0).Item("cfaxnumber").ToString().Trim()
                cTxtEmailID.Text = dtDisplay.Rows(0).Item("cemailid").ToString().Trim()
                cTxtContactPerson.Text = dtDisplay.Rows(0).Item("ccontactperson").ToString().Trim()
                cTxtDesignation.Text = dtDisplay.Rows(0).Item("cdesignation").ToString().Trim()
                CType(CboConnectionMode, DevExpress.XtraEditors.TextEdit).Text = dtDisplay.Rows(0).Item("cconnectivitymode").ToString().Trim()
                cTxtAPSName.Text = dtDisplay.Rows(0).Item("capprovedpersonusingctcl").ToString().Trim()
                cTxtAPSFatherName.Text = dtDisplay.Rows(0).Item("cfathername").ToString().Trim()
                ' Date columns are placed in the editors as their ToString text, so the result
                ' depends on the current culture. A null column gives an empty string.
                DtAPSDOF.Text = dtDisplay.Rows(0).Item("ddateofbirth").ToString.Trim
                cTxtAPSResidential.Text = dtDisplay.Rows(0).Item("cresidentialaddress1").ToString().Trim()
                cTxtAPSAdderess1.Text = dtDisplay.Rows(0).Item("cresidentialaddress2").ToString().Trim()
                cTxtAPSAddress2.Text = dtDisplay.Rows(0).Item("cresidentialaddress3").ToString().Trim()
                cTxtAPSCity.Text = dtDisplay.Rows(0).Item("cresidentialaddress4").ToString().Trim()
                cTxtAPDPincode.Text = dtDisplay.Rows(0).Item("nresidentialpincode").ToString().Trim()
                cTxtAPDPermanentAdd1.Text = dtDisplay.Rows(0).Item("cpermanentaddress1").ToString().Trim()
                cTxtPermanentAdd2.Text = dtDisplay.Rows(0).Item("cpermanentaddress2").ToString().Trim()
                cTxtAPDPermanentAdd3.Text = dtDisplay.Rows(0).Item("cpermanentaddress3").ToString().Trim()
                cTxtAPDPermCity.Text = dtDisplay.Rows(0).Item("cpermanentaddress4").ToString().Trim()
                cTxtAPDPermntPincode.Text = dtDisplay.Rows(0).Item("npermanentpincode").ToString().Trim()
                ' Turns the stored relationship code (11, 21 and so on up to 61) into the caption
                ' shown in the combo. For a code outside these six, the combo keeps whatever text
                ' it already had. GetProcedure does the reverse mapping.
                If dtDisplay.Rows(0).Item("ctradingmemberrelation").ToString().Trim() = "11" Then
                    CType(CboODRelationship, DevExpress.XtraEditors.TextEdit).Text = "EMPLOYEE"
                ElseIf dtDisplay.Rows(0).Item("ctradingmemberrelation").ToString().Trim() = "21" Then
                    CType(CboODRelationship, DevExpress.XtraEditors.TextEdit).Text = "REGISTERED SUB-BROKER"
                ElseIf dtDisplay.Rows(0).Item("ctradingmemberrelation").ToString().Trim() = "31" Then
                    CType(CboODRelationship, DevExpress.XtraEditors.TextEdit).Text = "AUTHORISED PERSON"
                ElseIf dtDisplay.Rows(0).Item("ctradingmemberrelation").ToString().Trim() = "41" Then
                    CType(CboODRelationship, DevExpress.XtraEditors.TextEdit).Text = "APPROVED USER"
                ElseIf dtDisplay.Rows(0).Item("ctradingmemberrelation").ToString().Trim() = "51" Then
                    CType(CboODRelationship, DevExpress.XtraEditors.TextEdit).Text = "EMPLOYEE OF REGISTERED SUB-BROKER"
                ElseIf dtDisplay.Rows(0).Item("ctradingmemberrelation").ToString().Trim() = "61" Then
                    CType(CboODRelationship, DevExpress.XtraEditors.TextEdit).Text = "EMPLOYEE OF AUTHORISED PERSON"
                End If
                cTxtODCtclNo.Text = dtDisplay.Rows(0).Item("cctclidnoalloted").ToString().Trim()
                DtODAlloted.Text = dtDisplay.Rows(0).Item("dctclidallotementdate").ToString().Trim()
                ' Only "A" shows as ACTIVE, and every other value shows as DISABLED. GetProcedure
                ' saves the first letter of this text, so the choices round-trip as "A" and "D".
                CType(CmbODStatus, DevExpress.XtraEditors.TextEdit).Text = IIf(dtDisplay.Rows(0).Item("cctclidstatus").ToString().Trim() = "A", "ACTIVE", "DISABLED")
                DtODDisable.Text = dtDisplay.Rows(0).Item("dctcliddisabledate").ToString().Trim()
                cTxtODPayment.Text = dtDisplay.Rows(0).Item("cnatureofpayment").ToString().Trim()
                cTxtODNcfm.Text = dtDisplay.Rows(0).Item("cncfmregistration").ToString().Trim()
                DtValidUpto.Text = dtDisplay.Rows(0).Item("dncfmvalidupto").ToString().Trim()
                CType(CboODPurpose, DevExpress.XtraEditors.TextEdit).Text = dtDisplay.Rows(0).Item("cctclidpurpose").ToString().Trim()
                cTxtODSubBroker.Text = dtDisplay.Rows(0).Item("cnameofsubbroker").ToString().Trim()
                cTxtODRegNo.Text = dtDisplay.Rows(0).Item("csubbrokersebiregno").ToString().Trim()
                cTxtODAuthPerson.Text = dtDisplay.Rows(0).Item("cauthorisedpersonname").ToString().Trim()
                cTxtODMApInDet.Text = dtDisplay.Rows(0).Item("cmapindetails").ToString().Trim()

            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Loads every activation row, with no filter, into moDTGrid and binds it to the list grid. The
    ''' quoted aliases become the grid's column captions, which is why they can contain spaces and
    ''' symbols.
    ''' </summary>
    Private Sub GetCTCLGrid()
        Try
            Dim lcSelectQuery As String = ""
            Dim lcErrStr As String = ""

            lcSelectQuery = ""
            lcSelectQuery = lcSelectQuery & " select tblctclactivation.cfirmnumber as ""Firm Number"","
            lcSelectQuery = lcSelectQuery & " tblctclactivation.cctclidnoalloted as ""CTCL ID No"","
            lcSelectQuery = lcSelectQuery & " tblctclactivation.cmarketsegment as ""Market Segement"","
            lcSelectQuery = lcSelectQuery & " tblctclactivation.cvsatleasedlineid as ""VSAT/Leased Line ID"","
            lcSelectQuery = lcSelectQuery & " tblctclactivation.cuserid as ""User ID"","
            lcSelectQuery = lcSelectQuery & " tblctclactivation.cctcladdress1 as ""Address"","
            lcSelectQuery = lcSelectQuery & " tblctclactivation.cctcladdress2 as ""Address"","
            lcSelectQuery = lcSelectQuery & " tblctclactivation.cctcladdress3 as ""Address"","
            lcSelectQuery = lcSelectQuery & " tblctclactivation.cctclcity as ""City"","
            lcSelectQuery = lcSelectQuery & " tblctclactivation.nctclpincode as ""Pincode"","
            lcSelectQuery = lcSelectQuery & " tblctclactivation.cstate as ""State"","
            lcSelectQuery = lcSelectQuery & " tblctclactivation.ctelephoneno1 as ""Telephone"","
            lcSelectQuery = lcSelectQuery & " tblctclactivation.cfaxnumber as ""Fax Number"","
            lcSelectQuery = lcSelectQuery & " tblctclactivation.cemailid as ""Email ID"","
            lcSelectQuery = lcSelectQuery & " tblctclactivation.ccontactperson as ""Contact Person"","
            lcSelectQuery = lcSelectQuery & " tblctclactivation.cdesignation as ""Designation"","
            lcSelectQuery = lcSelectQuery & " tblctclactivation.cconnectivitymode as ""Connectivity Mode"","
            lcSelectQuery = lcSelectQuery & " tblctclactivation.capprovedpersonusingctcl as ""Approved Person"","
            lcSelectQuery = lcSelectQuery & " tblctclactivation.cfathername as ""Father Name"","
            lcSelectQuery = lcSelectQuery & " tblctclactivation.ddateofbirth as ""Date of Birth"","
            lcSelectQuery = lcSelectQuery & " tblctclactivation.cresidentialaddress1 as ""Residential Address"","
            lcSelectQuery = lcSelectQuery & " tblctclactivation.cresidentialaddress2 as ""Residencial Address"","
            lcSelectQuery = lcSelectQuery & " tblctclactivation.cresidentialaddress3 as ""Residencial Address"","
            lcSelectQuery = lcSelectQuery & " tblctclactivation.cresidentialaddress4 as ""City"","
            lcSelectQuery = lcSelectQuery & " tblctclactivation.nresidentialpincode as ""Pincode"","
            lcSelectQuery = lcSelectQuery & " tblctclactivation.cpermanentaddress1 as ""Pemanent Address"","
            lcSelectQuery = lcSelectQuery & " tblctclactivation.cpermanentaddress2 as ""Permanent Address"","
            lcSelectQuery = lcSelectQuery & " tblctclactivation.cpermanentaddress3 as ""Permanent Address"","
            lcSelectQuery = lcSelectQuery & " tblctclactivation.cpermanentaddress4 as ""City"","
            lcSelectQuery = lcSelectQuery & " tblctclactivation.npermanentpincode as ""Pincode"","
            lcSelectQuery = lcSelectQuery & " tblctclactivation.ctradingmemberrelation as ""Relation"","
            lcSelectQuery = lcSelectQuery & " tblctclactivation.dctclidallotementdate as ""CTCL ID Allotement Date"","
            lcSelectQuery = lcSelectQuery & " tblctclactivation.cctclidstatus as ""ID Status"","
            lcSelectQuery = lcSelectQuery & " tblctclactivation.dctcliddisabledate as ""Disable Date"","
            lcSelectQuery = lcSelectQuery & " tblctclactivation.cnatureofpayment as ""Nature of Payment"","
            lcSelectQuery = lcSelectQuery & " tblctclactivation.cncfmregistration as ""NCFM Reg"","
            lcSelectQuery = lcSelectQuery & " tblctclactivation.dncfmvalidupto as ""Valid Upto"","
            lcSelectQuery = lcSelectQuery & " tblctclactivation.cctclidpurpose as ""Purpose"","
            lcSelectQuery = lcSelectQuery & " tblctclactivation.cnameofsubbroker as ""Name of Sub-Broker"","
            lcSelectQuery = lcSelectQuery & " tblctclactivation.csubbrokersebiregno as ""Sebi Regn #"","
            lcSelectQuery = lcSelectQuery & " tblctclactivation.cauthorisedpersonname as ""Authorised Person"","
            lcSelectQuery = lcSelectQuery & " tblctclactivation.cmapindetails as ""Mapin Details"""
            lcSelectQuery = lcSelectQuery & " from tblctclactivation@cmldlink"


            ' The table is kept in the form field moDTGrid as well as bound, so other code can
            ' reach the same rows the grid shows.
            moDTGrid = LD_DataTable(lcSelectQuery, gcUserId, gcUserPass, gcDataString(0), lcErrStr)

            grConCTCLTerminal.DataSource = moDTGrid

        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub


    ''' <summary>
    ''' Fills the city lookup editor from the remote city table. Because the column is aliased
    ''' "City", the same name must be used for DisplayMember and ValueMember.
    ''' </summary>
    Private Sub GetCity()
        Try
            Dim lcSelectQuery As String = ""
            Dim lcErrStr As String = ""

            lcSelectQuery = ""
            lcSelectQuery = " select tblcitylookup.ccity as ""City"" from tblcitylookup@cmldlink"


            With LeCity

                CType(.Properties, DevExpress.XtraEditors.Repository.RepositoryItemLookUpEditBase).DataSource = LD_DataTable(lcSelectQuery, gcUserId, gcUserPass, gcDataString(0), lcErrStr)
                CType(.Properties, DevExpress.XtraEditors.Repository.RepositoryItemLookUpEditBase).DisplayMember = "City"
                ' The display and value members are the same column, so the value selected equals
                ' the text shown. This lets DisplayRecord set LeCity.Text with a stored city name.
                CType(.Properties, DevExpress.XtraEditors.Repository.RepositoryItemLookUpEditBase).ValueMember = "City"

            End With
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub


    ''' <summary>
    ''' Saves the form through a stored procedure, for both insert and update, depending on
    ''' mcUserAct. On success it shows the message returned by the procedure, locks the form, and
    ''' reloads the record just saved. On failure it shows the message and leaves the form editable
    ''' so the user can correct the input.
    ''' </summary>
    Private Sub GetProcedure()


        Try

            ' Moves the grid focus away from the current row, so an edit still pending in the
            ' Select column is posted before the loop reads the cell values.
            grVwFirm.FocusedRowHandle = grVwFirm.RowCount

            Dim FirmNumber1 As String = ""
            Dim lcStoredProcedure As String
            Dim moParam As ArrayList
            ' Collects the firm numbers of the checked rows into a comma-separated list with a
            ' trailing comma. For example, if rows F1 and F3 are checked, the list is "F1,F3,". If
            ' no row is checked, the string stays empty.
            For i As Integer = 0 To grVwFirm.RowCount - 1
                If (grVwFirm.GetRowCellValue(i, "Select") = 1) Then

                    FirmNumber1 = FirmNumber1 + grVwFirm.GetRowCellValue(i, "FirmNumber").ToString + ","

                End If
            Next
            ' Each entry is one string with four fields separated by "¥": the parameter name, then
            ' O or I, matching the o/i prefix of the name, then C, then the value. The first
            ' entry, "Oresult", carries no value, and the procedure's reply is read from the
            ' return of LD_ExecProcedure.
            moParam = New ArrayList
            With moParam
                .Add("Oresult¥O¥C¥")


                ' In insert mode the firms come from the firm combo rather than the grid. The ", "
                ' separators become "," and a comma is added, so "F1, F2" becomes "F1,F2,", the
                ' same shape as FirmNumber1.
                If mcUserAct = "I" Then
                    .Add("icfirmnumber¥I¥C¥" + CmbFirmNumber.EditValue.ToString().Trim().Replace(", ", ",") + ",")
                Else
                    .Add("icfirmnumber¥I¥C¥" + FirmNumber1)
                End If

                .Add("icuseraction¥I¥C¥" + mcUserAct)
                .Add("icExchcode¥I¥C¥BSE")
                ' Sends only the first letter of the segment text, which is "C" for "Capitals". If
                ' the combo text is empty, Substring throws, and CatchOperations handles it before
                ' anything is saved.
                .Add("icMarketsegment¥I¥C¥" + CboMarketSegment.Text.ToString.Substring(0, 1))
                .Add("icVsatleasedlineid¥I¥C¥" + cTxtLeasedLineID.Text.ToString.Trim())
                .Add("icUserid¥I¥C¥" + cTxtUserID.Text.ToString.Trim())
                .Add("icCtcladdress1¥I¥C¥" + Me.cTxtAddress1.Text.ToString.Trim())
                .Add("icCtcladdress2¥I¥C¥" + Me.cTxtAddress2.Text.ToString.Trim())
                .Add("icCtcladdress3¥I¥C¥" + Me.cTxtAddress3.Text.ToString.Trim())
                .Add("icCtclcity¥I¥C¥" + LeCity.Text.ToString.Trim())
                .Add("inCtclpincode¥I¥C¥" + Me.cTxtPinCode.Text.ToString.Trim())
                .Add("icState¥I¥C¥" + LeCTCLState.Text.ToString.Trim())
                .Add("icTelephoneno1¥I¥C¥" + Me.cTxtTelephone.Text.ToString.Trim())
                .Add("icFaxnumber¥I¥C¥" + Me.cTxtFaxNo.Text.ToString.Trim())
                .Add("icEmailid¥I¥C¥" + Me.cTxtEmailID.Text.ToString.Trim())
                .Add("icContactperson¥I¥C¥" + Me.cTxtContactPerson.Text.ToString.Trim())
                .Add("icDesignation¥I¥C¥" + Me.cTxtDesignation.Text.ToString.Trim())
                .Add("icConnectivitymode¥I¥C¥" + CType(CboConnectionMode, DevExpress.XtraEditors.TextEdit).Text.ToString.Trim())
                .Add("icApprovedpersonusingctcl¥I¥C¥" + Me.cTxtAPSName.Text.ToString.Trim())
                .Add("icFathername¥I¥C¥" + Me.cTxtAPSFatherName.Text.ToString.Trim())
                ' The date of birth is always sent in dd-MMM-yyyy form, whatever the current
                ' culture. Unlike the dates further down, it is sent even when no date is picked.
                .Add("idDateofbirth¥I¥C¥" + DtAPSDOF.DateTime.ToString("dd-MMM-yyyy").Trim)
                .Add("icResidentialaddress1¥I¥C¥" + Me.cTxtAPSResidential.Text.ToString.Trim())
                .Add("icResidentialaddress2¥I¥C¥" + Me.cTxtAPSAdderess1.Text.ToString.Trim())
                .Add("icResidentialaddress3¥I¥C¥" + Me.cTxtAPSAddress2.Text.ToString.Trim())
                .Add("icResidentialaddress4¥I¥C¥" + Me.cTxtAPSCity.Text.ToString.Trim())
                .Add("inResidentialpincode¥I¥C¥" + Me.cTxtAPDPincode.Text.ToString.Trim())
                .Add("icPermanentaddress1¥I¥C¥" + Me.cTxtAPDPermanentAdd1.Text.ToString.Trim())
                .Add("icPermanentaddress2¥I¥C¥" + Me.cTxtPermanentAdd2.Text.ToString.Trim())
                .Add("icPermanentaddress3¥I¥C¥" + Me.cTxtAPDPermanentAdd3.Text.ToString.Trim())
                .Add("icPermanentaddress4¥I¥C¥" + Me.cTxtAPDPermCity.Text.ToString.Trim())
                .Add("inPermanentpincode¥I¥C¥" + Me.cTxtAPDPermntPincode.Text.ToString.Trim())
                ' Reverse of the relationship mapping in DisplayRecord. If the text matches none
                ' of the six captions, no relationship entry is added, and the list is one entry
                ' shorter.
                If CType(CboODRelationship, DevExpress.XtraEditors.TextEdit).Text = "EMPLOYEE" Then
                    .Add("icTradingmemberrelation¥I¥C¥" + "11")
                ElseIf CType(CboODRelationship, DevExpress.XtraEditors.TextEdit).Text = "REGISTERED SUB-BROKER" Then
                    .Add("icTradingmemberrelation¥I¥C¥" + "21")
                ElseIf CType(CboODRelationship, DevExpress.XtraEditors.TextEdit).Text = "AUTHORISED PERSON" Then
                    .Add("icTradingmemberrelation¥I¥C¥" + "31")
                ElseIf CType(CboODRelationship, DevExpress.XtraEditors.TextEdit).Text = "APPROVED USER" Then
                    .Add("icTradingmemberrelation¥I¥C¥" + "41")
                ElseIf CType(CboODRelationship, DevExpress.XtraEditors.TextEdit).Text = "EMPLOYEE OF REGISTERED SUB-BROKER" Then
                    .Add("icTradingmemberrelation¥I¥C¥" + "51")
                ElseIf CType(CboODRelationship, DevExpress.XtraEditors.TextEdit).Text = "EMPLOYEE OF AUTHORISED PERSON" Then
                    .Add("icTradingmemberrelation¥I¥C¥" + "61")
                End If

                .Add("icCtclidnoalloted¥I¥C¥" + Me.cTxtODCtclNo.Text.ToString.Trim())
                ' Date.MinValue is taken to mean that no date was chosen, and an empty value is
                ' sent. Any real date is formatted as dd-MMM-yyyy.
                .Add("idCtclidallotementdate¥I¥C¥" + If(Me.DtODAlloted.DateTime = Date.MinValue, "", Me.DtODAlloted.DateTime.ToString("dd-MMM-yyyy").Trim))
                .Add("idCtcliddisabledate¥I¥C¥" + If(DtODDisable.DateTime = Date.MinValue, "", DtODDisable.DateTime.ToString("dd-MMM-yyyy").Trim))
                .Add("icNatureofpayment¥I¥C¥" + Me.cTxtODPayment.Text.ToString.Trim())
                ' Sends the first letter of the status text, "A" for ACTIVE or "D" for DISABLED.
                ' This matches what DisplayRecord reads back. An empty status text throws here.
                .Add("icCtclidstatus¥I¥C¥" + CType(CmbODStatus, DevExpress.XtraEditors.TextEdit).Text.ToString.Substring(0, 1).Trim)
                .Add("icncfmregistration¥I¥C¥" + Me.cTxtODNcfm.Text.ToString.Trim())
                .Add("idncfmvalidupto¥I¥C¥" + If(Me.DtValidUpto.DateTime = Date.MinValue, "", Me.DtValidUpto.DateTime.ToString("dd-MMM-yyyy").Trim))
                .Add("icctclidpurpose¥I¥C¥" + CType(CboODPurpose, DevExpress.XtraEditors.TextEdit).Text.ToString.Trim())
                .Add("icnameofsubbroker¥I¥C¥" + Me.cTxtODSubBroker.Text.ToString.Trim())
                .Add("icsubbrokersebiregno¥I¥C¥" + Me.cTxtODRegNo.Text.ToString.Trim())
                .Add("icauthorisedpersonname¥I¥C¥" + Me.cTxtODAuthPerson.Text.ToString.Trim())
                .Add("icmapindetails¥I¥C¥" + Me.cTxtODMApInDet.Text.ToString.Trim())

            End With

            lcStoredProcedure = ""
            ' The result string begins with a two-character status code, and the rest is the
            ' message to show the user.
            lcStoredProcedure = LD_ExecProcedure("ZENSATRO.SP_LDCTCLTerminal", moParam, gcUserId, gcUserPass, gcDataString(0), 1)

            ' Only "99" counts as success. Any other code shows the message and exits, leaving the
            ' form and the mode as they were. A result shorter than two characters makes Substring
            ' throw, and CatchOperations handles it.
            If lcStoredProcedure.Substring(0, 2) <> "99" Then
                DevExpress.XtraEditors.XtraMessageBox.Show(lcStoredProcedure.Remove(0, 2), "ZENSATRO - CTCL Activation Details", MessageBoxButtons.OK)
                Exit Sub
            End If

            '-- Show a message after save or update
            DevExpress.XtraEditors.XtraMessageBox.Show(lcStoredProcedure.Remove(0, 2), "ZENSATRO - CTCL Activation Details", MessageBoxButtons.OK)

            ' After a successful save, the toolbar goes back to its browse state and the form
            ' controls are locked. The navigator is then enabled and rebuilt so it includes the
            ' saved record.
            moldTool.LD_EnableDisableToolBar(LDBarManager, "Save")

            'Disable the form controls
            moldCommonFun.LD_EnableChange(Me, False)
            dnFillDisplay.Enabled = True
            GetDataNavigator()


            ' Puts the first loaded firm into the firm combo. DisplayRecord below reads this
            ' combo's EditValue, so this must come first.
            If moDTFirmNumber.Rows.Count > 0 Then
                CmbFirmNumber.Text = moDTFirmNumber.Rows(0)("Firm").ToString
            End If

            XtraTabControl1.SelectedTabPage = XtraTabPage1
            ' Sets the mode back to browse before the firm grid and the record are reloaded. The
            ' CTCL ID still comes from cTxtODCtclNo, because locking the form does not clear it.
            mcUserAct = "R"
            GetFirmNumberGrid(cTxtODCtclNo.Text, Nothing)
            DisplayRecord(CmbFirmNumber.EditValue, cTxtODCtclNo.Text)
            ' The firm grid is made read-only again, so the Select column cannot be changed
            ' outside add or edit mode.
            grVwFirm.OptionsBehavior.Editable = False
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' After a Yes answer, drops any unsaved edits and shows the first navigator row again, locked.
    ''' A No answer leaves everything unchanged. If moDataNavigator has no rows, Rows.Item(0) throws
    ''' and CatchOperations handles it.
    ''' </summary>
    Private Sub Refresh()
        Try
            If DevExpress.XtraEditors.XtraMessageBox.Show("Do you want to Refresh ", "ZENSATRO - CTCL Activation Details", MessageBoxButtons.YesNo) = DialogResult.Yes Then
                dnFillDisplay.Enabled = True

                'Disable the form controls
                moldCommonFun.LD_EnableChange(Me, False)

                'Change the menu in toolbar
                moldTool.LD_EnableDisableToolBar(LDBarManager, "Save")

                ' DisplayRecord takes the firm number first, but GetFirmNumberGrid below takes the
                ' CTCL ID first. Both values are read from the same navigator row.
                DisplayRecord(moDataNavigator.Rows.Item(0).Item("Firm Number").ToString.Trim(), moDataNavigator.Rows.Item(0).Item("CTCL ID").ToString().Trim())
                grVwFirm.OptionsBehavior.Editable = False
                GetFirmNumberGrid(moDataNavigator.Rows.Item(0).Item("CTCL ID").ToString.Trim(), moDataNavigator.Rows.Item(0).Item("Firm Number").ToString().Trim())
                XtraTabControl1.SelectedTabPage = XtraTabPage1
                mcUserAct = "R"
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

#End Region

#Region " Events "

    ''' <summary>
    ''' Cancels every close request unless mbclose is True, so the form can only close after other
    ''' code sets that flag.
    ''' </summary>
    Private Sub FrmLDCTCLTerminal_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Try
            If Not mbclose Then
                e.Cancel = True
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub


    ''' <summary>
    ''' Starts insert mode. If Checkrole refuses the "LdCTCLTerminalAdd" key, nothing on the form
    ''' changes.
    ''' </summary>
    Private Sub FrmLDCTCLTerminal_frmAdd() Handles Me.frmAdd
        Try
            Dim strForm As String
            Dim strMenu As String

            strForm = "LdCTCLTerminalAdd"
            strMenu = ""
            If Checkrole(strForm, strMenu) = False Then Exit Sub
            ' Controls are enabled before they are cleared. The default selections are set further
            ' down, after clearing, so the clear does not wipe them.
            moldCommonFun.LD_EnableChange(Me, True)
            moldCommonFun.LD_ClearControls(Me)
            mcUserAct = "I"


            ' Sets the toolbar to its new-record state and then disables the toolbar item named
            ' "Exit". The loop uses late binding on each item's name and enabled members.
            moldTool.LD_EnableDisableToolBar(LDBarManager, "New")

            For Each menu_loopVariable As Object In LDBarManager.Items
                If menu_loopVariable.name = "Exit" Then
                    menu_loopVariable.enabled = False
                End If
            Next menu_loopVariable


            ' Selects the first entry of each combo as its default. GetProcedure reads the first
            ' letter of the segment and status texts, so they need a value.
            CboMarketSegment.SelectedIndex = 0
            CboConnectionMode.SelectedIndex = 0
            CboODRelationship.SelectedIndex = 0
            CboODPurpose.SelectedIndex = 0
            CmbODStatus.SelectedIndex = 0
            ' Loads the firm choices used for insert mode. GetProcedure reads them from
            ' CmbFirmNumber.EditValue while mcUserAct is "I".
            GetAllFirmNumber()

            XtraTabControl1.SelectedTabPage = XtraTabPage1
            CmbFirmNumber.Text = ""
            CmbFirmNumber.Focus()
            ' Unbinds the firm grid so no firm list from a previously shown record stays visible
            ' during the insert.
            grConFirm.DataSource = Nothing
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub


#End Region

End Class
