' Reconciles the records of a CKYC response file against the client data already held in the
' database, field by field. Import uploads the chosen file over FTP and has a stored procedure
' load it. showCKYC_XmlFileData then pairs each CKYC value with its CCM counterpart for holders 1,
' 2 and 3, hides the pairs that agree, and sorts every disagreement into a consent-Y grid and a
' consent-N grid. Save writes the consent-N rows and the ticked consent-Y rows to a pipe-delimited
' file and hands it to a procedure. Transmit pushes the data to LD and, if chosen, to CDSL and
' NSDL. Import must come first, because it alone sets the lcCKYCfilename that Save and Transmit
' send.
Option Compare Text
Imports System
Imports System.Data
Imports System.Text
Imports System.Drawing.Printing
Imports System.IO
Imports System.Windows.Forms.PaintEventArgs
Imports System.Web.UI
Imports DevExpress.XtraEditors
Imports DevExpress.XtraReports.Parameters
Imports System.Web.UI.WebControls
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraExport.Helpers
Imports DevExpress.Export
Imports DevExpress.XtraPrinting
Imports System.Linq


''' <summary>
''' Keeps its working state in form-level fields that all the handlers share. lcSql and lcResult are
''' rebuilt or reused by every query, moDataTable holds whichever result was loaded last, and
''' lcCKYCfilename carries the imported file's bare name from btnImport_Click to btnSave_Click and
''' btnTransmit_Click. Because of Option Compare Text, every string comparison with = in this class
''' ignores case, including toolbar item names, status prefixes, third-party flags and the
''' CKYC-versus-CCM data check.
''' </summary>
Public Class frmCKYCResponseFile
    Dim moLdcommFunc As New LDcommonFunctions
    Dim moLDToolBar As New LDToolBar
    ''' <summary>
    ''' Set to True, together with mbFormClose, only in btnExit_Click and just before Me.Close, so
    ''' both flags mark a close that went through the confirmed Exit path.
    ''' </summary>
    Dim IsExiting As Boolean
    Dim loFrmBrowse As New FrmCommonBrowse
    Dim mbFormClose As Boolean
    ''' <summary>
    ''' Backing store for pcSourceFile. btnImport_Click fills it with the full path picked in the
    ''' file dialog, and that path is the one handed to Ftp_Transfer.
    ''' </summary>
    Private mcSourceFile As String
    Private mcTargetFile As String
    ''' <summary>
    ''' Bare name, without folder, of the last imported response file. It starts empty and is
    ''' assigned only in btnImport_Click after a file is picked. btnSave_Click passes it as
    ''' icckycfilename, and each transmit procedure receives it as icXmlFileName, so those calls
    ''' refer to whatever file was imported last.
    ''' </summary>
    Dim lcCKYCfilename As String = ""
    ''' <summary>
    ''' Declared as Object so any value can be assigned, but the setter always stores it through
    ''' CStr, so the field underneath stays a String.
    ''' </summary>
    Private Property pcSourceFile() As Object
        Get
            Return mcSourceFile
        End Get
        Set(ByVal value As Object)
            mcSourceFile = CStr(value)
        End Set
    End Property
    ''' <summary>
    ''' Set in btnImport_Click to the local output folder joined with the picked file's bare name,
    ''' using a backslash separator.
    ''' </summary>
    Private Property pcTargetFile() As Object
        Get
            Return mcTargetFile
        End Get
        Set(ByVal value As Object)
            mcTargetFile = CStr(value)
        End Set
    End Property
    ''' <summary>
    ''' Shared SQL buffer. Each query method resets it before building its statement, so leftover
    ''' text from an earlier query never leaks into the next one.
    ''' </summary>
    Dim lcSql As String = ""
    ''' <summary>
    ''' Passed by reference to LD_DataTable on every grid query. The same variable is reused for the
    ''' reconcile query and the consent query.
    ''' </summary>
    Dim lcResult As String = ""
    ''' <summary>
    ''' Holds the last table loaded by LD_DataTable. After an import, showConsentData replaces the
    ''' reconcile result here with the consent list. GrConCKYC stays bound to the table object it
    ''' was given earlier, so code that reads moDataTable after the import sees the consent table,
    ''' not the grid's data.
    ''' </summary>
    Dim moDataTable As DataTable
    ''' <summary>
    ''' Parameter list for the Save procedure call. btnImport_Click declares its own local list of
    ''' the same name, so the import call never touches this field.
    ''' </summary>
    Dim lVarList As ArrayList
    Dim lcQuery As String = ""
    ''' <summary>
    ''' Status string returned by LD_ExecProcedure. btnTransmit_Click writes it as Lnretval, which
    ''' is the same field because Visual Basic identifiers ignore case. The first two characters are
    ''' the status code and the rest is the message shown to the user.
    ''' </summary>
    Private LnRetval As String
    Private Sub frmCKYC_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Try
            ' PerformClick sends each shortcut through the same Click handler as the button, so
            ' the shortcut still shows that handler's confirmation dialog and error handling.
            If e.KeyCode = Keys.X And e.Control = True Then
                btnExit.PerformClick()
            ElseIf e.KeyCode = Keys.S And e.Control = True Then
                btnSave.PerformClick()
            ElseIf e.KeyCode = Keys.I And e.Control = True Then
                btnImport.PerformClick()
            ElseIf e.KeyCode = Keys.T And e.Control = True Then
                btnTransmit.PerformClick()
            ElseIf e.KeyCode = Keys.Escape Then
                ' Escape clears only the main comparison grid, and only after a Yes answer. The
                ' consent-Y and consent-N grids and lcCKYCfilename keep their contents.
                If XtraMessageBox.Show("Clear Form Details", "ZENSATRO - " & Me.Text, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                    GrConCKYC.DataSource = Nothing
                    ' Toolbar items are accessed late-bound through Object, so the name and
                    ' enabled members are resolved at run time. Items with a blank name are left
                    ' alone. Refresh and Save are disabled, and every other named item is enabled,
                    ' which returns the bar to its state before any import.
                    For Each loItem As Object In brMainMenu.Items
                        If Not (loItem.name.trim = "") Then
                            If loItem.name = "Refresh" Or loItem.name = "Save" Then
                                loItem.enabled = False
                            Else
                                loItem.enabled = True
                            End If
                        End If
                    Next
                End If
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try

    End Sub
    ''' <summary>
    ''' Sets up the form when it loads: places it at the top-left of its parent, blocks the window
    ''' close button, opens on the first tab, locks the controls for editing and hides the consent
    ''' tab.
    ''' </summary>
    Private Sub frmCKYC_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Dim laVarList As New ArrayList
            Me.Left = 0
            Me.Top = 0
            ' With the system close button disabled, btnExit_Click is the normal way out, and that
            ' path turns the reconcile menu entry back on.
            moLdcommFunc.LD_DisableCloseButton(Me.Handle)

            TabCKYCDet.SelectedTabPageIndex = 0
            ' LD_EnableChange switches the form's controls to non-editable first. The two transmit
            ' checkboxes are re-enabled only after that call, and reversing the order would leave
            ' them locked.
            moLdcommFunc.LD_EnableChange(Me, False)
            chkTransmittoCDSL.Enabled = True
            chkTransmittoNSDL.Enabled = True
            ' The consent tab is hidden from the start. showConsentData still fills its grid on
            ' every import, so the data is loaded even while the page stays hidden.
            tabConsent.PageVisible = False

        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Builds the reconciliation view. It runs one three-part query pairing each CKYC field with
    ''' its CCM value and binds the result to the main grid. It then walks every row and adjacent
    ''' CKYC/CCM column pair, hiding the pairs that agree and recording each disagreement as a row
    ''' in dtReconcileData. Finally it merges per-field consent flags from tblckycconsent and splits
    ''' the recorded rows into the consent-Y and consent-N grids. Any exception goes to MsgBox
    ''' instead of CatchOperations.
    ''' </summary>
    Private Sub showCKYC_XmlFileData()
        Dim dtReconcileData As New DataTable
        Dim dtConsentNpostdata As DataTable = New DataTable()
        Dim dtCDSLpostdata As DataTable = New DataTable()
        Try
            ' After data is loaded, Import stays available and Refresh is switched off. Item names
            ' are matched case-insensitively because of Option Compare Text.
            For Each loItem As Object In brMainMenu.Items
                If loItem.name = "Import" Then
                    loItem.enabled = True
                End If
                If loItem.name = "Refresh" Then
                    loItem.enabled = False
                End If
            Next
            ' One row per mismatched field per CKYC record. The six string columns are filled by
            ' position in the row loop, so CCCMDATA must stay before CCKYCDATA in this list.
            dtReconcileData.Columns.Add("CCLIENTCODE", GetType(String))
            dtReconcileData.Columns.Add("CCONSTITUTIONTYPE", GetType(String))
            dtReconcileData.Columns.Add("CCKYCREFNO", GetType(String))
            dtReconcileData.Columns.Add("CFIELDNAME", GetType(String))
            dtReconcileData.Columns.Add("CCCMDATA", GetType(String))
            dtReconcileData.Columns.Add("CCKYCDATA", GetType(String))


            ' The clones copy only the six-column schema, because they are taken before the merge
            ' adds CCONSENT. When no row matches a consent filter, these empty clones are what the
            ' consent grids are bound to, and they still have the column order the captions below
            ' rely on.
            dtConsentNpostdata = dtReconcileData.Clone()
            dtCDSLpostdata = dtReconcileData.Clone()
            ' Turns on checkbox row selection in the main comparison grid.
            grvwCKYC.OptionsSelection.MultiSelect = True
            grvwCKYC.OptionsSelection.MultiSelectMode = GridMultiSelectMode.CheckBoxRowSelect
            ' Three SELECTs joined by UNION ALL, one for each holder: nholder 1, 2 and 3. Each
            ' branch returns the same aliased columns in the same order. Every compared field
            ' appears as a CKYC-prefixed column directly followed by its CCM-prefixed partner, and
            ' the row loop below depends on that adjacency to find the pairs.
            lcSql = " "

            ' Holder 1 branch. CCM values come from tblcldetails, tblclmast, tblccmkracldetails
            ' and tblccmclfatcadetails. This is the only branch that fills state, country,
            ' correspondence address, telephone and fax fields with real data.
            lcSql += " select tbltempckycdet.CCLIENTCODE as ""ClientCode"","
            lcSql += "        decode(tbltempckycdet.cConstitutiontype, '01', 'Individual', ' ') as ""ConstitutionType"","
            lcSql += "        tbltempckycdet.nAcCtholdertype as ""A/C HolderType"","
            lcSql += "        tbltempckycdet.nCkycrefno as ""CKYCReferenceNo"","
            lcSql += "        nvl(tbltempckycdet.cApplicantprefix, '') as ""CKYCApplicantPrefix"","
            lcSql += "        nvl(upper(tblcldetails.cprefix), '') as ""CCMApplicantPrefix"","
            lcSql += "        nvl(tbltempckycdet.cApplicantfirstname, '') as ""CKYCApplicantFirstName"","
            lcSql += "        nvl(tblcldetails.cclientfirstname, '') as ""CCMApplicantFirstName"","
            lcSql += "        nvl(tbltempckycdet.cApplicantmiddlename, ' ') as ""CKYCApplicantMiddleName"","
            lcSql += "        nvl(tblcldetails.cclientmiddlename, '') as ""CCMApplicantMiddleName"","
            lcSql += "        nvl(tbltempckycdet.cApplicantlastname, '') as ""CKYCApplicantLastName"","
            lcSql += "        nvl(tblcldetails.cclientlastname, '') as ""CCMApplicantLastName"","
            lcSql += "        nvl(tbltempckycdet.cApplicantname, '') as ""CKYCApplicantName"","
            lcSql += "        nvl(tblclmast.cclientname, '') as ""CCMApplicantName"","
            lcSql += "        nvl(tbltempckycdet.cAppmaidennameprefix, '') as ""CKYCAppMaidenNamePrefix"","
            lcSql += "        tblccmkracldetails.cappmaidenprefix as ""CCMAppMaidenNamePrefix"","
            lcSql += "        nvl(tbltempckycdet.cApplicantmaidenname, '') as ""CKYCApplicantMaidenName"","
            lcSql += "        tblccmkracldetails.cappmaidenname as ""CCMApplicantMaidenName"","
            ' lpad brings single-digit flags to two characters before decoding. For example, '1'
            ' becomes '01' and maps to Father, while '2' becomes '02' and falls to the default
            ' Spouse. A null flag also gets the default Spouse.
            lcSql += "        decode(lpad(tbltempckycdet.cFatherspouseflag, 2, '0'),'01','Father','Spouse') as ""CKYCFatherSpouseFlag"","
            lcSql += "        decode(lpad(tblccmkracldetails.cfatherspouseflag, 2, '0'),'01','Father','Spouse') as ""CCMFatherSpouseFlag"","
            lcSql += "        nvl(tbltempckycdet.cFatherspouseprefix, '') as ""CKYCFatherSpousePrefix"","
            lcSql += "        nvl(tblccmkracldetails.cfatherorspouseprefix, '') as ""CCMFatherSpousePrefix"","
            lcSql += "        nvl(trim(tbltempckycdet.cFatherspousename), '') as ""CKYCFatherSpouseName"","
            lcSql += "        nvl(trim(tblccmkracldetails.cfatherhusbandname), '') as ""CCMFatherSpouseName"","
            lcSql += "        nvl(upper(trim(tbltempckycdet.CMOTHERNAME)), ' ') as ""CKYCMotherName"","
            lcSql += "        nvl(upper(trim(tblccmkracldetails.cmothersmaidenname)), ' ') as ""CCMMotherName"","
            ' decode turns the code on each side into the same label, so the row loop can compare
            ' plain text. Both M codes become Male. A code outside the listed ones decodes to
            ' null, and a pair where only one side is null is never recorded as a mismatch.
            lcSql += "        decode(tbltempckycdet.CGENDER,'M','Male','F','Female','T','Transgender') as ""CKYCGender"","
            lcSql += "        decode(TBLCCMKRACLDETAILS.CGENDERCODE,'M','Male','F','Female','T','Transgender') as ""CCMGender"","
            lcSql += "        decode(tbltempckycdet.CMARITALSTATUS,'01','Married','02','Unmarried','03','Others') as ""CKYCMaritalStatus"","
            lcSql += "        decode(tblccmkracldetails.cmaritalstatuscode,'01','Married','02','Unmarried','03','Others') as ""CCMMaritalStatus"","
            ' The two sources use different nationality codes: the CKYC side uses IN and the CCM
            ' side uses 01. Both map to Indian, and anything else on either side becomes Other, so
            ' two different non-Indian countries still compare as equal.
            lcSql += "        decode(tbltempckycdet.CNATIONALITY, 'IN', 'Indian', 'Other') as ""CKYCNationality"","
            lcSql += "        decode(tblccmkracldetails.cnationalitycode,'01','Indian','Other') as ""CCMNationality"","
            lcSql += "        decode(tbltempckycdet.COCCUPATION,'B-01','Business','O-01','Others–Professional','O-02','Others-Self Employed',"
            lcSql += "               'O-03','Others–Retired','O-04','Others–Housewife','O-05','Others-Student','S-01','Service-Public Sector',"
            lcSql += "               'S-02','Service-Private Sector','S-03','Service-Government Sector','X-01','Not Categorized') as ""CKYCOccupation"","
            lcSql += "        decode(tblccmkracldetails.coccupationcode,'B-01','Business','O-01','Others–Professional','O-02','Others-Self Employed',"
            lcSql += "               'O-03','Others–Retired','O-04','Others–Housewife','O-05','Others-Student','S-01','Service-Public Sector',"
            lcSql += "               'S-02','Service-Private Sector','S-03','Service-Government Sector','X-01','Not Categorized') as ""CCMOccupation"","
            lcSql += "        tbltempckycdet.DDATEOFBIRTH as ""CKYCDateOFBirth"","
            lcSql += "        tblcldetails.ddateofbirth as ""CCMDateOFBirth"","
            ' The CKYC residential status uses numeric codes 01 to 04, while the CCM side below
            ' uses the letters R, N, P and O. Both sides map to the same four labels, so 02 and N
            ' each read Non Resident Indian and count as a match.
            lcSql += "        decode(tbltempckycdet.CRESIDENTIALSTATUS,'01','Resident Individual','02','Non Resident Indian','03','Foreign National',"
            lcSql += "               '04','Person of Indian Origin') as ""CKYCResidentialStatus"","
            lcSql += "        decode(tblccmkracldetails.cresdstatuscode,'R','Resident Individual','N','Non Resident Indian',"
            lcSql += "		 'P','Foreign National','O','Person of Indian Origin') as ""CCMResidentialStatus"","
            lcSql += "        nvl(tbltempckycdet.CTAXIDNUMBER, ' ') as ""CKYCTaxIdNumber"","
            lcSql += "        nvl(tblccmclfatcadetails.ctaxpayidnumber1, ' ') as ""CCMTaxIdNumber"","
            lcSql += "        nvl(tbltempckycdet.CCOUNTRYOFBIRTH, ' ') as ""CKYCCountryOfBirth"","
            lcSql += "        nvl(tblccmclfatcadetails.ccountryofbirth, ' ') as ""CCMCountryOfBirth"","
            lcSql += "        nvl(tbltempckycdet.CPLACEOFBIRTH, ' ') as ""CKYCPlaceOfBirth"","
            lcSql += "        nvl(tblccmclfatcadetails.cplaceofbirth, ' ') as ""CCMPlaceOfBirth"","
            lcSql += "        decode(tbltempckycdet.NPERMANENTADDRESSTYPE,'01','Resident/Business','02','Residential','03','Business',"
            lcSql += "               '04','Registered Office','05','Unspecified') as ""CKYCPermanentAddressType"","
            lcSql += "        decode(tblccmkracldetails.cpermaddresstypeflag,'01','Resident/Business','02','Residential','03','Business',"
            lcSql += "               '04','Registered Office','05','Unspecified') as ""CCMPermanentAddressType"","
            lcSql += "        nvl(tbltempckycdet.CPERMANENTADDRESS1, ' ') as ""CKYCPermanentAddress1"","
            lcSql += "        nvl(tblcldetails.cclientaddress1, ' ') as ""CCMPermanentAddress1"","
            lcSql += "        nvl(tbltempckycdet.CPERMANENTADDRESS2, ' ') as ""CKYCPermanentAddress2"","
            lcSql += "        nvl(tblcldetails.cclientaddress2, ' ') as ""CCMPermanentAddress2"","
            lcSql += "        nvl(tbltempckycdet.CPERMANENTADDRESS3, ' ') as ""CKYCPermanentAddress3"","
            lcSql += "        nvl(tblcldetails.cclientaddress3, ' ') as ""CCMPermanentAddress3"","
            lcSql += "        nvl(tbltempckycdet.CPERMANENTCITY, ' ') as ""CKYCPermanentCity"","
            lcSql += "        nvl(tblcldetails.cclientcity, ' ') as ""CCMPermanentCity"","
            ' The CKYC state and country are stored as central codes. They are resolved to
            ' descriptions through the A and B aliases of the state and country tables,
            ' upper-cased and trimmed, so they can be compared with the upper-cased text held on
            ' the CCM side.
            lcSql += "        nvl(upper(trim(tblccmkrastatesA.Cstatedesc)), ' ') as ""CKYCPermanentState"","
            lcSql += "        nvl(upper(trim(tblcldetails.cclientstate)), ' ') as ""CCMPermanentState"","
            lcSql += "        nvl(upper(trim(tblccmkracountryA.Ccountrydesc)), ' ') as ""CKYCPermanentCountry"","
            lcSql += "        nvl(upper(trim(tblcldetails.cclientcountry)), ' ') as ""CCMPermanentCountry"","
            lcSql += "        nvl(trim(tbltempckycdet.CPERMANENTPIN), ' ') as ""CKYCPermanentPin"","
            lcSql += "        nvl(trim(tblcldetails.cclientpin), ' ') as ""CCMPermanentPin"","
            lcSql += "        nvl(tbltempckycdet.CCORRESPONDENCEADDRESS1, ' ') as ""CKYCCorrespondenceAddress1"","
            lcSql += "        nvl(tblcldetails.ccorrosaddress1, ' ') as ""CCMCorrespondenceAddress1"","
            lcSql += "        nvl(tbltempckycdet.CCORRESPONDENCEADDRESS2, ' ') as ""CKYCCorrespondenceAddress2"","
            lcSql += "        nvl(tblcldetails.ccorrosaddress2, ' ') as ""CCMCorrespondenceAddress2"","
            lcSql += "        nvl(tbltempckycdet.CCORRESPONDENCEADDRESS3, ' ') as ""CKYCCorrespondenceAddress3"","
            lcSql += "        nvl(tblcldetails.ccorrosaddress3, ' ') as ""CCMCorrespondenceAddress3"","
            lcSql += "        nvl(tbltempckycdet.CCORRESPONDENCEADDCITY, ' ') as ""CKYCCorrespondenceAddCity"","
            lcSql += "        nvl(tblcldetails.ccorroscity, ' ') as ""CCMCorrespondenceAddCity"","
            lcSql += "        nvl(upper(trim(tblccmkrastatesB.Cstatedesc)), ' ') as ""CKYCCorrespondenceAddState"","
            lcSql += "        nvl(upper(trim(tblcldetails.ccorrosstate)), ' ') as ""CCMCorrespondenceAddState"","
            lcSql += "        nvl(upper(trim(tblccmkracountryB.Ccountrydesc)), ' ') as ""CKYCCorrespondenceAddCountry"","
            lcSql += "        nvl(upper(trim(tblcldetails.cclientcountry)), ' ') as ""CCMCorrespondenceAddCountry"","
            lcSql += "        nvl(trim(tbltempckycdet.ccorrespondencepincode), ' ') as ""CKYCCorrespondencePincode"","
            lcSql += "        nvl(trim(tblcldetails.ccorrospin), ' ') as ""CCMCorrespondencePincode"","
            ' The CKYC telephone parts are numeric, so they are turned into text with to_char.
            ' That way the pair compares as strings against the CCM character columns in the row
            ' loop.
            lcSql += "        to_char(nvl(tbltempckycdet.NRESTELEPHONESTD, '0')) as ""CKYCResTelephoneSTD"","
            lcSql += "        nvl(tblcldetails.cstdisdcode, '0') as ""CCMResTelephoneSTD"","
            lcSql += "        to_char(nvl(tbltempckycdet.NRESTELEPHONENO, '')) as ""CKYCResTelephoneNo"","
            lcSql += "        nvl(trim(tblcldetails.cresnumber), '') as ""CCMResTelephoneNo"","
            lcSql += "        nvl(to_char(tbltempckycdet.NOFFICETELEPHONESTD), '0') as ""CKYCOfficeTelephoneSTD"","
            lcSql += "        nvl(tblcldetails.cstdisdcode, '0') as ""CCMOfficeTelephoneSTD"","
            lcSql += "        to_char(nvl(tbltempckycdet.NOFFICETELEPHONE, '')) as ""CKYCOfficeTelephone"","
            lcSql += "        nvl(trim(tblcldetails.cofficenumber), '') as ""CCMOfficeTelephone"","
            lcSql += "        nvl(to_char(tbltempckycdet.NMOBILEISD), '0') as ""CKYCMobileISD"","
            lcSql += "        nvl(tblcldetails.cstdisdcode, '0') as ""CCMMobileISD"","
            lcSql += "        nvl(tbltempckycdet.NMOBILE, '') as ""CKYCMobile"","
            lcSql += "        nvl(tblcldetails.cmobilenumber, '') as ""CCMMobile"","
            lcSql += "        nvl(to_char(tbltempckycdet.NFAXSTD), '0') as ""CKYCFaxSTD"","
            lcSql += "        nvl(tblcldetails.cstdisdcode, '0') as ""CCMFaxSTD"","
            lcSql += "        to_char(nvl(tbltempckycdet.NFAXNO, '')) as ""CKYCFaxNo"","
            lcSql += "        nvl(tblcldetails.cfaxnumber, '') as ""CCMFaxNo"","
            lcSql += "        nvl(tbltempckycdet.CEMAILID, ' ') as ""CKYCEmailId"","
            lcSql += "        nvl(tblcldetails.cemailaddress, ' ') as ""CCMEmailId"","
            lcSql += "        nvl(tbltempckycdet.CREMARKS, ' ') as ""CKYCRemarks"","
            lcSql += "        nvl(tbltempckycdet.DDECLARATIONDATE, '') as ""CKYCDeclarationDate"","
            lcSql += "        nvl(tblccmkracldetails.ddeclarationdate, '') as ""CCMDeclarationDate"","
            lcSql += "        nvl(tbltempckycdet.CPLACEOFDECLARATION, ' ') as ""CKYCPlaceOfDeclaration"","
            lcSql += "        nvl(tblccmkracldetails.cdeclarationplace, ' ') as ""CCMPlaceOfDeclaration"","
            lcSql += "        nvl(tbltempckycdet.DDATEOFKYCVERIFICATION, '') as ""CKYCDateOfKycVerification"","
            lcSql += "        nvl(tblccmkracldetails.ddocipvdate, '') as ""CCMDateOfKycVerification"","
            lcSql += "        decode(tbltempckycdet.CTYPEOFDOCUMENT, '01', 'Certified Copies', '') as ""CKYCTypeOfDocument"","
            lcSql += "        decode(nvl(trim(tblccmkracldetails.cdocsubmissioncode), ' '),'S','Certified Copies',' ') as ""CCMTypeOfDocument"","
            lcSql += "        nvl(tbltempckycdet.CIPVNAME, ' ') as ""CKYC IPVName"","
            lcSql += "        nvl(tblccmkracldetails.cnameofpersondoingipv, ' ') as ""CCM IPVName"","
            lcSql += "        nvl(tbltempckycdet.CIPVDESIGNATION, ' ') as ""CKYC IPVDesignation"","
            lcSql += "        nvl(tblccmkracldetails.cipvpersondesignation, ' ') as ""CCM IPVDesignation"","
            lcSql += "        nvl(tbltempckycdet.CIPVBRANCH, ' ') as ""CKYC IPVBranch"","
            lcSql += "        nvl(tblccmkracldetails.cipvbranch, ' ') as ""CCM IPVBranch"","
            lcSql += "        nvl(tbltempckycdet.CIPVEMPCODE, ' ') as ""CKYC IPVEmpCode"","
            lcSql += "        nvl(tblccmkracldetails.cipvempcode, ' ') as ""CCM IPVEmpCode"","
            lcSql += "        nvl(tbltempckycdet.CREQUESTID, '') as ""CKYC RequestId"","
            lcSql += "        nvl(tbltempckycdet.CREQUESTDATE, '') as ""CKYC RequestDate"","
            lcSql += "        nvl(tbltempckycdet.CVERSION, '') as ""CKYC Version"""
            ' Old-style comma joins. In the WHERE clause, a (+) marks the optional side of an
            ' outer join, so a missing guardian, FATCA, state, country, occupation or
            ' address-proof row does not drop the client.
            lcSql += "   from tbltempckycdet,tblclmast,tblcldetails,tblccmkracldetails,tblccmkraclpfradd,tblccmkrastates tblccmkrastatesA,"
            lcSql += "        tblccmkrastates tblccmkrastatesB,tblccmkracountry tblccmkracountryA,tblccmkracountry tblccmkracountryB,"
            lcSql += "        tblparameter,tblccmclfatcadetails,tblldclguardian,tblccmkraoccupation,tblccmkraaddressproof,tblccmkracountry tblccmnationality"
            ' Links each loaded CKYC record to the client whose cckycno holds the same reference
            ' number. The number is compared as text after to_char and trim.
            lcSql += "  where to_char(tbltempckycdet.NCKYCREFNO) = nvl(trim(tblccmkracldetails.cckycno), 0)"
            lcSql += "    and tblclmast.ncommonclientnumber = tblldclguardian.ncommonclientnumber(+)"
            lcSql += "    and tblclmast.ncommonclientnumber = tblccmkracldetails.ncommonclientnumber"
            lcSql += "    and tblclmast.ncommonclientnumber = tblcldetails.ncommonclientnumber"
            lcSql += "    and tblclmast.ncommonclientnumber = tblccmkraclpfradd.ncommonclientnumber"
            lcSql += "    and tblclmast.ncommonclientnumber = tblccmclfatcadetails.ncommonclientnumber(+)"
            lcSql += "    and tblccmkracldetails.nholder = tblccmkraclpfradd.nholder"
            lcSql += "    and upper(trim(tbltempckycdet.cpermanentstate)) = upper(trim(tblccmkrastatesA.Ccentralcode(+)))"
            lcSql += "    and upper(trim(tbltempckycdet.ccorrespondenceaddstate)) = upper(trim(tblccmkrastatesB.Ccentralcode(+)))"
            lcSql += "    and upper(trim(tbltempckycdet.cpermanentcountry)) = upper(trim(tblccmkracountryA.Ccentralcode(+)))"
            lcSql += "    and upper(trim(tbltempckycdet.ccorrespondenceaddcountry)) = upper(trim(tblccmkracountryB.Ccentralcode(+)))"
            lcSql += "    and upper(trim(tblccmkracldetails.coccupationcode)) = upper(trim(tblccmkraoccupation.coccupationcode(+)))"
            lcSql += "    and upper(trim(tblccmkracldetails.coccupationcode)) = upper(trim(tblccmkraaddressproof.caddressproofcode(+)))"
            lcSql += "    and upper(trim(tblccmkracldetails.cnationalityothers)) = upper(trim(tblccmnationality.ccountrycode(+)))"
            ' Restricts this branch to the first holder, so its rows carry only first-holder data.
            lcSql += "    and tblccmkracldetails.nholder = 1"
            ' UNION ALL keeps every row from every branch. All three branches must list the same
            ' number of columns in the same order, because the result columns take the aliases of
            ' the first branch.
            lcSql += " union all"
            lcSql += " select tbltempckycdet.CCLIENTCODE as ""ClientCode"","
            lcSql += "        decode(tbltempckycdet.cConstitutiontype, '01', 'Individual', ' ') as ""ConstitutionType"","
            lcSql += "        tbltempckycdet.nAcCtholdertype as ""A/C HolderType"","
            lcSql += "        tbltempckycdet.nCkycrefno as ""CKYCReferenceNo"","
            lcSql += "        nvl(tbltempckycdet.cApplicantprefix, '') as ""CKYCApplicantPrefix"","
            ' For holders 2 and 3, the CCM value depends on tblclmast.nAccounttype. Types 4 and 5
            ' read the NSDL holder table, types 2 and 3 read the CDSL holder table, and any other
            ' type falls back to the LD second-holder details table, or a blank where that table
            ' has no such field.
            lcSql += "        case"
            lcSql += "          when tblclmast.nAccounttype in (4, 5) then"
            lcSql += "           ' '"
            lcSql += "          when tblclmast.nAccounttype in (2, 3) then"
            lcSql += "           tblCDSLClStHolder.CSHTITLE"
            lcSql += "          else"
            lcSql += "           ' '"
            lcSql += "        end as ""CCMApplicantPrefix"","
            lcSql += "        nvl(tbltempckycdet.cApplicantfirstname, '') as ""CKYCApplicantFirstName"","
            lcSql += "        case"
            lcSql += "          when tblclmast.naccounttype in (4, 5) then"
            lcSql += "           tblnsdlclstholder.cshfirstname"
            lcSql += "          when tblclmast.naccounttype in (2, 3) then"
            lcSql += "           tblcdslclstholder.cshfirstname"
            lcSql += "          else"
            lcSql += "           tblldclshdet.cnameofsh"
            lcSql += "        end as ""CCMApplicantFirstName"","
            lcSql += "        nvl(tbltempckycdet.cApplicantmiddlename, ' ') as ""CKYCApplicantMiddleName"","
            lcSql += "        case"
            lcSql += "          when tblclmast.nAccounttype in (4, 5) then"
            lcSql += "           tblnsdlClStHolder.Cshfathername"
            lcSql += "          when tblclmast.nAccounttype in (2, 3) then"
            lcSql += "           tblCDSLClStHolder.CSHMIDDLENAME"
            lcSql += "          else"
            lcSql += "           ' '"
            lcSql += "        end as ""CCMApplicantMiddleName"","
            lcSql += "        nvl(tbltempckycdet.cApplicantlastname, '') as ""CKYCApplicantLastName"","
            lcSql += "        case"
            lcSql += "          when tblclmast.nAccounttype in (4, 5) then"
            lcSql += "           ' '"
            lcSql += "          when tblclmast.nAccounttype in (2, 3) then"
            lcSql += "           tblCDSLClStHolder.CSHLASTNAME"
            lcSql += "          else"
            lcSql += "           ' '"
            lcSql += "        end as ""CCMApplicantLastName"","
            lcSql += "        nvl(tbltempckycdet.cApplicantname, '') as ""CKYCApplicantName"","
            ' For CDSL accounts, the full name is rebuilt from the trimmed first, middle and last
            ' names joined by single spaces. For example, first A, middle B and last C give "A B
            ' C". For NSDL accounts, only the first-name column is used.
            lcSql += "        case"
            lcSql += "          when tblclmast.nAccounttype in (4, 5) then"
            lcSql += "           tblnsdlclstholder.cshfirstname"
            lcSql += "          when tblclmast.nAccounttype in (2, 3) then"
            lcSql += "           trim(tblcdslclstholder.cshfirstname) || ' ' ||"
            lcSql += "           trim(tblcdslclstholder.cshmiddlename) || ' ' ||"
            lcSql += "           trim(tblcdslclstholder.cshlastname)"
            lcSql += "          else"
            lcSql += "           tblldclshdet.cnameofsh"
            lcSql += "        end as ""CCMApplicantName"","
            lcSql += "        nvl(tbltempckycdet.cAppmaidennameprefix, '') as ""CKYCAppMaidenNamePrefix"","
            lcSql += "        tblccmkracldetails.cappmaidenprefix as ""CCMAppMaidenNamePrefix"","
            lcSql += "        nvl(tbltempckycdet.cApplicantmaidenname, '') as ""CKYCApplicantMaidenName"","
            lcSql += "        tblccmkracldetails.cappmaidenname as ""CCMApplicantMaidenName"","
            lcSql += "        decode(lpad(tbltempckycdet.cFatherspouseflag, 2, '0'),'01','Father','Spouse') as ""CKYCFatherSpouseFlag"","
            lcSql += "        decode(lpad(tblccmkracldetails.cfatherspouseflag, 2, '0'),'01','Father','Spouse') as ""CCMFatherSpouseFlag"","
            lcSql += "        nvl(tbltempckycdet.cFatherspouseprefix, '') as ""CKYCFatherSpousePrefix"","
            lcSql += "        nvl(tblccmkracldetails.cfatherorspouseprefix, '') as ""CCMFatherSpousePrefix"","
            lcSql += "        nvl(trim(tbltempckycdet.cFatherspousename), '') as ""CKYCFatherSpouseName"","
            lcSql += "        nvl(trim(tblccmkracldetails.cfatherhusbandname), '') as ""CCMFatherSpouseName"","
            lcSql += "        nvl(upper(trim(tbltempckycdet.CMOTHERNAME)), ' ') as ""CKYCMotherName"","
            lcSql += "        nvl(upper(trim(tblccmkracldetails.cmothersmaidenname)), ' ') as ""CCMMotherName"","
            lcSql += "        decode(tbltempckycdet.CGENDER,'M','Male','F','Female','T','Transgender') as ""CKYCGender"","
            lcSql += "        decode(TBLCCMKRACLDETAILS.CGENDERCODE,'M','Male','F','Female','T','Transgender') as ""CCMGender"","
            lcSql += "        decode(tbltempckycdet.CMARITALSTATUS,'01','Married','02','Unmarried','03','Others') as ""CKYCMaritalStatus"","
            lcSql += "        decode(tblccmkracldetails.cmaritalstatuscode,'01','Married','02','Unmarried','03','Others') as ""CCMMaritalStatus"","
            lcSql += "        decode(tbltempckycdet.CNATIONALITY, 'IN', 'Indian', 'Other') as ""CKYCNationality"","
            lcSql += "        decode(tblccmkracldetails.cnationalitycode,'01','Indian','Other') as ""CCMNationality"","
            lcSql += "        decode(tbltempckycdet.COCCUPATION,'B-01','Business','O-01','Others–Professional','O-02','Others-Self Employed',"
            lcSql += "		 'O-03','Others–Retired','O-04','Others–Housewife','O-05','Others-Student','S-01','Service-Public Sector',"
            lcSql += "               'S-02','Service-Private Sector','S-03','Service-Government Sector','X-01','Not Categorized') as ""CKYCOccupation"","
            lcSql += "        decode(tblccmkracldetails.coccupationcode,'B-01','Business','O-01','Others–Professional','O-02','Others-Self Employed',"
            lcSql += "               'O-03','Others–Retired','O-04','Others–Housewife','O-05','Others-Student','S-01','Service-Public Sector',"
            lcSql += "               'S-02','Service-Private Sector','S-03','Service-Government Sector','X-01','Not Categorized') as ""CCMOccupation"","
            lcSql += "        tbltempckycdet.DDATEOFBIRTH as ""CKYCDateOFBirth"","
            lcSql += "        case"
            lcSql += "          when tblclmast.nAccounttype in (4, 5) then"
            lcSql += "           tblnsdlclstholder.cshdob"
            lcSql += "          when tblclmast.nAccounttype in (2, 3) then"
            lcSql += "           tblCDSLClStHolder.Dshdob"
            lcSql += "          else"
            lcSql += "           tblldclshdet.ddateofbirth"
            lcSql += "        end as ""CCMDateOFBirth"","
            lcSql += "        decode(tbltempckycdet.CRESIDENTIALSTATUS,'01','Resident Individual','02','Non Resident Indian',"
            lcSql += "               '03','Foreign National','04','Person of Indian Origin') as ""CKYCResidentialStatus"","
            lcSql += "        decode(tblccmkracldetails.cresdstatuscode,'R','Resident Individual','N','Non Resident Indian',"
            lcSql += "               'P','Foreign National','O','Person of Indian Origin') as ""CCMResidentialStatus"","
            lcSql += "        nvl(tbltempckycdet.CTAXIDNUMBER, ' ') as ""CKYCTaxIdNumber"","
            lcSql += "        nvl(tblccmclfatcadetails.ctaxpayidnumber1, ' ') as ""CCMTaxIdNumber"","
            lcSql += "        nvl(tbltempckycdet.CCOUNTRYOFBIRTH, ' ') as ""CKYCCountryOfBirth"","
            lcSql += "        nvl(tblccmclfatcadetails.ccountryofbirth, ' ') as ""CCMCountryOfBirth"","
            lcSql += "        nvl(tbltempckycdet.CPLACEOFBIRTH, ' ') as ""CKYCPlaceOfBirth"","
            lcSql += "        nvl(tblccmclfatcadetails.cplaceofbirth, ' ') as ""CCMPlaceOfBirth"","
            lcSql += "        decode(tbltempckycdet.NPERMANENTADDRESSTYPE,'01','Resident/Business','02','Residential',"
            lcSql += "               '03','Business','04','Registered Office','05','Unspecified') as ""CKYCPermanentAddressType"","
            lcSql += "        decode(tblccmkracldetails.cpermaddresstypeflag,'01','Resident/Business','02','Residential',"
            lcSql += "               '03','Business','04','Registered Office','05','Unspecified') as ""CCMPermanentAddressType"","
            lcSql += "        nvl(tbltempckycdet.CPERMANENTADDRESS1, ' ') as ""CKYCPermanentAddress1"","
            lcSql += "        case"
            lcSql += "          when tblclmast.nAccounttype in (4, 5) then"
            lcSql += "           tblnsdlclstholder.cshaddr1"
            lcSql += "          when tblclmast.nAccounttype in (2, 3) then"
            lcSql += "           tblCDSLClStHolder.Cshaddress1"
            lcSql += "          else"
            lcSql += "           tblldclshdet.caddress1"
            lcSql += "        end as ""CCMPermanentAddress1"","
            lcSql += "        nvl(tbltempckycdet.CPERMANENTADDRESS2, ' ') as ""CKYCPermanentAddress2"","
            lcSql += "        case"
            lcSql += "          when tblclmast.nAccounttype in (4, 5) then"
            lcSql += "           tblnsdlclstholder.cshaddr2"
            lcSql += "          when tblclmast.nAccounttype in (2, 3) then"
            lcSql += "           tblCDSLClStHolder.Cshaddress2"
            lcSql += "          else"
            lcSql += "           tblldclshdet.caddress2"
            lcSql += "        end as ""CCMPermanentAddress2"","
            lcSql += "        nvl(tbltempckycdet.CPERMANENTADDRESS3, ' ') as ""CKYCPermanentAddress3"","
            lcSql += "        case"
            lcSql += "          when tblclmast.nAccounttype in (4, 5) then"
            lcSql += "           tblnsdlclstholder.cshaddr3"
            lcSql += "          when tblclmast.nAccounttype in (2, 3) then"
            lcSql += "           tblCDSLClStHolder.Cshaddress3"
            lcSql += "          else"
            lcSql += "           tblldclshdet.caddress3"
            lcSql += "        end as ""CCMPermanentAddress3"","
            lcSql += "        nvl(tbltempckycdet.CPERMANENTCITY, ' ') as ""CKYCPermanentCity"","
            lcSql += "        case"
            lcSql += "          when tblclmast.nAccounttype in (4, 5) then"
            lcSql += "           tblnsdlclstholder.cshcity"
            lcSql += "          when tblclmast.nAccounttype in (2, 3) then"
            lcSql += "           tblCDSLClStHolder.Cshcity"
            lcSql += "          else"
            lcSql += "           tblldclshdet.ccity"
            lcSql += "        end as ""CCMPermanentCity"","
            ' This branch has no source for these fields, so both sides are set to the same single
            ' space. The pair then always compares equal, and rows from this branch never record a
            ' mismatch for them.
            lcSql += "        ' ' as ""CKYCPermanentState"","
            lcSql += "        ' ' as ""CCMPermanentState"","
            lcSql += "        ' ' as ""CKYCPermanentCountry"","
            lcSql += "        ' ' as ""CCMPermanentCountry"","
            lcSql += "        nvl(trim(tbltempckycdet.CPERMANENTPIN), ' ') as ""CKYCPermanentPin"","
            lcSql += "        case"
            lcSql += "          when tblclmast.nAccounttype in (4, 5) then"
            lcSql += "           tblnsdlclstholder.cshpincode"
            lcSql += "          when tblclmast.nAccounttype in (2, 3) then"
            lcSql += "           tblCDSLClStHolder.Cshpin"
            lcSql += "          else"
            lcSql += "           to_char(trim(tblldclshdet.npincode))"
            lcSql += "        end as ""CCMPermanentPin"","
            lcSql += "        ' ' as ""CKYCCorrespondenceAddress1"","
            lcSql += "        ' ' as ""CCMCorrespondenceAddress1"","
            lcSql += "        ' ' as ""CKYCCorrespondenceAddress2"","
            lcSql += "        ' ' as ""CCMCorrespondenceAddress2"","
            lcSql += "        ' ' as ""CKYCCorrespondenceAddress3"","
            lcSql += "        ' ' as ""CCMCorrespondenceAddress3"","
            lcSql += "        ' ' as ""CKYCCorrespondenceAddCity"","
            lcSql += "        ' ' as ""CCMCorrespondenceAddCity"","
            lcSql += "        ' ' as ""CKYCCorrespondenceAddState"","
            lcSql += "        ' ' as ""CCMCorrespondenceAddState"","
            lcSql += "        ' ' as ""CKYCCorrespondenceAddCountry"","
            lcSql += "        ' ' as ""CCMCorrespondenceAddCountry"","
            lcSql += "        ' ' as ""CKYCCorrespondencePincode"","
            lcSql += "        ' ' as ""CCMCorrespondencePincode"","
            lcSql += "        ' ' as ""CKYCResTelephoneSTD"","
            lcSql += "        ' ' as ""CCMResTelephoneSTD"","
            lcSql += "        ' ' as ""CKYCResTelephoneNo"","
            lcSql += "        ' ' as ""CCMResTelephoneNo"","
            lcSql += "        ' ' as ""CKYCOfficeTelephoneSTD"","
            lcSql += "        ' ' as ""CCMOfficeTelephoneSTD"","
            lcSql += "        ' ' as ""CKYCOfficeTelephone"","
            lcSql += "        ' ' as ""CCMOfficeTelephone"","
            lcSql += "        ' ' as ""CKYCMobileISD"","
            lcSql += "        ' ' as ""CCMMobileISD"","
            ' Here a missing CKYC mobile number becomes 0, whereas the holder 1 branch uses nvl
            ' with an empty string. The same field can therefore come back in a different form
            ' depending on the holder.
            lcSql += "        nvl(tbltempckycdet.NMOBILE, 0) as ""CKYCMobile"","
            lcSql += "        case"
            lcSql += "          when tblclmast.nAccounttype in (4, 5) then"
            lcSql += "           tblnsdlclstholder.cshmobilenumber"
            lcSql += "          when tblclmast.nAccounttype in (2, 3) then"
            lcSql += "           tblCDSLClStHolder.Cshmobilenumber"
            lcSql += "          else"
            lcSql += "           tblldclshdet.cmobile"
            lcSql += "        end as ""CCMMobile"","
            lcSql += "        ' ' as ""CKYCFaxSTD"","
            lcSql += "        ' ' as ""CCMFaxSTD"","
            lcSql += "        ' ' as ""CKYCFaxNo"","
            lcSql += "        ' ' as ""CCMFaxNo"","
            lcSql += "        nvl(tbltempckycdet.CEMAILID, ' ') as ""CKYCEmailId"","
            lcSql += "        case"
            lcSql += "          when tblclmast.nAccounttype in (4, 5) then"
            lcSql += "           tblnsdlclstholder.cshemailaddress"
            lcSql += "          when tblclmast.nAccounttype in (2, 3) then"
            lcSql += "           tblCDSLClStHolder.Cshemailid"
            lcSql += "          else"
            lcSql += "           tblldclshdet.cemail"
            lcSql += "        end as ""CCMEmailId"","
            lcSql += "        nvl(tbltempckycdet.CREMARKS, ' ') as ""CKYCRemarks"","
            lcSql += "        nvl(tbltempckycdet.DDECLARATIONDATE, '') as ""CKYCDeclarationDate"","
            lcSql += "        nvl(tblccmkracldetails.ddeclarationdate, '') as ""CCMDeclarationDate"","
            lcSql += "        nvl(tbltempckycdet.CPLACEOFDECLARATION, ' ') as ""CKYCPlaceOfDeclaration"","
            lcSql += "        nvl(tblccmkracldetails.cdeclarationplace, ' ') as ""CCMPlaceOfDeclaration"","
            lcSql += "        nvl(tbltempckycdet.DDATEOFKYCVERIFICATION, '') as ""CKYCDateOfKycVerification"","
            lcSql += "        nvl(tblccmkracldetails.ddocipvdate, '') as ""CCMDateOfKycVerification"","
            lcSql += "        decode(tbltempckycdet.CTYPEOFDOCUMENT, '01', 'Certified Copies', '') as ""CKYCTypeOfDocument"","
            lcSql += "        decode(nvl(trim(tblccmkracldetails.cdocsubmissioncode), ' '),'S','Certified Copies',' ') as ""CCMTypeOfDocument"","
            lcSql += "        nvl(tbltempckycdet.CIPVNAME, ' ') as ""CKYC IPVName"","
            lcSql += "        nvl(tblccmkracldetails.cnameofpersondoingipv, ' ') as ""CCM IPVName"","
            lcSql += "        nvl(tbltempckycdet.CIPVDESIGNATION, ' ') as ""CKYC IPVDesignation"","
            lcSql += "        nvl(tblccmkracldetails.cipvpersondesignation, ' ') as ""CCM IPVDesignation"","
            lcSql += "        nvl(tbltempckycdet.CIPVBRANCH, ' ') as ""CKYC IPVBranch"","
            lcSql += "        nvl(tblccmkracldetails.cipvbranch, ' ') as ""CCM IPVBranch"","
            lcSql += "        nvl(tbltempckycdet.CIPVEMPCODE, ' ') as ""CKYC IPVEmpCode"","
            lcSql += "        nvl(tblccmkracldetails.cipvempcode, ' ') as ""CCM IPVEmpCode"","
            lcSql += "        nvl(tbltempckycdet.CREQUESTID, '') as ""CKYC RequestId"","
            lcSql += "        nvl(tbltempckycdet.CREQUESTDATE, '') as ""CKYC RequestDate"","
            lcSql += "        nvl(tbltempckycdet.CVERSION, '') as ""CKYC Version"""
            ' The second branch joins the CDSL holder, NSDL holder and LD second-holder tables as
            ' outer joins. The CASE expressions above pick among them according to the account
            ' type.
            lcSql += "   from tbltempckycdet,tblclmast,tblldclshdet,tblcdslclstholder,tblnsdlclstholder,tblccmkracldetails,"
            lcSql += "        tblccmkraclpfradd,tblparameter,tblccmclfatcadetails,tblldclguardian,tblccmkraoccupation,"
            lcSql += "        tblccmkraaddressproof,tblccmkracountry tblccmnationality"
            lcSql += "  where to_char(tbltempckycdet.NCKYCREFNO) = nvl(trim(tblccmkracldetails.cckycno), 0)"
            lcSql += "    and tblclmast.ncommonclientnumber =tblldclguardian.ncommonclientnumber(+)"
            lcSql += "    and tblclmast.ncommonclientnumber =tblccmkracldetails.ncommonclientnumber"
            lcSql += "    and tblclmast.ncommonclientnumber =tblccmkraclpfradd.ncommonclientnumber"
            lcSql += "    and tblclmast.ncommonclientnumber = tblccmclfatcadetails.ncommonclientnumber(+)"
            lcSql += "    and tblclmast.ncommonclientnumber = tblldclshdet.ncommonclientnumber(+)"
            lcSql += "    and tblclmast.ncommonclientnumber = tblcdslclstholder.ncommonclientnumber(+)"
            lcSql += "    and tblclmast.ncommonclientnumber = tblnsdlclstholder.ncommonclientnumber(+)"
            lcSql += "    and tblccmkracldetails.nholder = tblccmkraclpfradd.nholder"
            ' Restricts this branch to the second holder.
            lcSql += "    and tblccmkracldetails.nholder = 2"
            lcSql += "    and upper(trim(tblccmkracldetails.coccupationcode)) = upper(trim(tblccmkraoccupation.coccupationcode(+)))"
            lcSql += "    and upper(trim(tblccmkracldetails.coccupationcode)) = upper(trim(tblccmkraaddressproof.caddressproofcode(+)))"
            lcSql += "    and upper(trim(tblccmkracldetails.cnationalityothers)) = upper(trim(tblccmnationality.ccountrycode(+)))"
            lcSql += " union all"
            ' Holder 3 branch. It mirrors the second branch but reads the third-holder columns
            ' (the th prefix) and takes its non-depository values from tblldclthdet instead of
            ' tblldclshdet.
            lcSql += " select tbltempckycdet.CCLIENTCODE as ""ClientCode"","
            lcSql += "        decode(tbltempckycdet.cConstitutiontype, '01', 'Individual', ' ') as ""ConstitutionType"","
            lcSql += "        tbltempckycdet.nAcCtholdertype as ""A/C HolderType"","
            lcSql += "        tbltempckycdet.nCkycrefno as ""CKYCReferenceNo"","
            lcSql += "        nvl(tbltempckycdet.cApplicantprefix, '') as ""CKYCApplicantPrefix"","
            lcSql += "        case"
            lcSql += "          when tblclmast.nAccounttype in (4, 5) then"
            lcSql += "           ' '"
            lcSql += "          when tblclmast.nAccounttype in (2, 3) then"
            lcSql += "           tblCDSLClStHolder.CthTITLE"
            lcSql += "          else"
            lcSql += "           ' '"
            lcSql += "        end as ""CCMApplicantPrefix"","
            lcSql += "        nvl(tbltempckycdet.cApplicantfirstname, '') as ""CKYCApplicantFirstName"","
            lcSql += "        case"
            lcSql += "          when tblclmast.naccounttype in (4, 5) then"
            lcSql += "           tblnsdlclstholder.cthfirstname"
            lcSql += "          when tblclmast.naccounttype in (2, 3) then"
            lcSql += "           tblcdslclstholder.cthfirstname"
            lcSql += "          else"
            lcSql += "           tblldclthdet.cnameofth"
            lcSql += "        end as ""CCMApplicantFirstName"","
            lcSql += "        nvl(tbltempckycdet.cApplicantmiddlename, ' ') as ""CKYCApplicantMiddleName"","
            lcSql += "        case"
            lcSql += "          when tblclmast.nAccounttype in (4, 5) then"
            lcSql += "           tblnsdlClStHolder.Cthfathername"
            lcSql += "          when tblclmast.nAccounttype in (2, 3) then"
            lcSql += "           tblCDSLClStHolder.CthMIDDLENAME"
            lcSql += "          else"
            lcSql += "           ' '"
            lcSql += "        end as ""CCMApplicantMiddleName"","
            lcSql += "        nvl(tbltempckycdet.cApplicantlastname, '') as ""CKYCApplicantLastName"","
            lcSql += "        case"
            lcSql += "          when tblclmast.nAccounttype in (4, 5) then"
            lcSql += "           ' '"
            lcSql += "          when tblclmast.nAccounttype in (2, 3) then"
            lcSql += "           tblCDSLClStHolder.CthLASTNAME"
            lcSql += "          else"
            lcSql += "           ' '"
            lcSql += "        end as ""CCMApplicantLastName"","
            lcSql += "        nvl(tbltempckycdet.cApplicantname, '') as ""CKYCApplicantName"","
            lcSql += "        case"
            lcSql += "          when tblclmast.nAccounttype in (4, 5) then"
            lcSql += "           tblnsdlclstholder.cthfirstname"
            lcSql += "          when tblclmast.nAccounttype in (2, 3) then"
            lcSql += "           trim(tblcdslclstholder.cthfirstname) || ' ' ||"
            lcSql += "           trim(tblcdslclstholder.cthmiddlename) || ' ' ||"
            lcSql += "           trim(tblcdslclstholder.cthlastname)"
            lcSql += "          else"
            lcSql += "           tblldclthdet.cnameofth"
            lcSql += "        end as ""CCMApplicantName"","
            lcSql += "        nvl(tbltempckycdet.cAppmaidennameprefix, '') as ""CKYCAppMaidenNamePrefix"","
            lcSql += "        tblccmkracldetails.cappmaidenprefix as ""CCMAppMaidenNamePrefix"","
            lcSql += "        nvl(tbltempckycdet.cApplicantmaidenname, '') as ""CKYCApplicantMaidenName"","
            lcSql += "        tblccmkracldetails.cappmaidenname as ""CCMApplicantMaidenName"","
            lcSql += "        decode(lpad(tbltempckycdet.cFatherspouseflag, 2, '0'),'01','Father','Spouse') as ""CKYCFatherSpouseFlag"","
            lcSql += "        decode(lpad(tblccmkracldetails.cfatherspouseflag, 2, '0'),'01','Father','Spouse') as ""CCMFatherSpouseFlag"","
            lcSql += "        nvl(tbltempckycdet.cFatherspouseprefix, '') as ""CKYCFatherSpousePrefix"","
            lcSql += "        nvl(tblccmkracldetails.cfatherorspouseprefix, '') as ""CCMFatherSpousePrefix"","
            lcSql += "        nvl(trim(tbltempckycdet.cFatherspousename), '') as ""CKYCFatherSpouseName"","
            lcSql += "        nvl(trim(tblccmkracldetails.cfatherhusbandname), '') as ""CCMFatherSpouseName"","
            lcSql += "        nvl(upper(trim(tbltempckycdet.CMOTHERNAME)), ' ') as ""CKYCMotherName"","
            lcSql += "        nvl(upper(trim(tblccmkracldetails.cmothersmaidenname)), ' ') as ""CCMMotherName"","
            lcSql += "        decode(tbltempckycdet.CGENDER,'M','Male','F','Female','T','Transgender') as ""CKYCGender"","
            lcSql += "        decode(TBLCCMKRACLDETAILS.CGENDERCODE,'M','Male','F','Female','T','Transgender') as ""CCMGender"","
            lcSql += "        decode(tbltempckycdet.CMARITALSTATUS,'01','Married','02','Unmarried','03','Others') as ""CKYCMaritalStatus"","
            lcSql += "        decode(tblccmkracldetails.cmaritalstatuscode,'01','Married','02','Unmarried','03','Others') as ""CCMMaritalStatus"","
            lcSql += "        decode(tbltempckycdet.CNATIONALITY, 'IN', 'Indian', 'Other') as ""CKYCNationality"","
            lcSql += "        decode(tblccmkracldetails.cnationalitycode,'01','Indian','Other') as ""CCMNationality"","
            lcSql += "        decode(tbltempckycdet.COCCUPATION,'B-01','Business','O-01','Others–Professional','O-02','Others-Self Employed',"
            lcSql += "               'O-03','Others–Retired','O-04','Others–Housewife','O-05','Others-Student','S-01','Service-Public Sector',"
            lcSql += "               'S-02','Service-Private Sector','S-03','Service-Government Sector','X-01','Not Categorized') as ""CKYCOccupation"","
            lcSql += "        decode(tblccmkracldetails.coccupationcode,'B-01','Business','O-01','Others–Professional','O-02','Others-Self Employed',"
            lcSql += "               'O-03','Others–Retired','O-04','Others–Housewife','O-05','Others-Student','S-01','Service-Public Sector',"
            lcSql += "               'S-02','Service-Private Sector','S-03','Service-Government Sector','X-01','Not Categorized') as ""CCMOccupation"","
            lcSql += "        tbltempckycdet.DDATEOFBIRTH as ""CKYCDateOFBirth"","
            lcSql += "        case"
            lcSql += "          when tblclmast.nAccounttype in (4, 5) then"
            lcSql += "           tblnsdlclstholder.cthdob"
            lcSql += "          when tblclmast.nAccounttype in (2, 3) then"
            lcSql += "           tblCDSLClStHolder.Dthdob"
            lcSql += "          else"
            lcSql += "           tblldclthdet.ddateofbirth"
            lcSql += "        end as ""CCMDateOFBirth"","
            lcSql += "        decode(tbltempckycdet.CRESIDENTIALSTATUS,'01','Resident Individual','02','Non Resident Indian',"
            lcSql += "               '03','Foreign National','04','Person of Indian Origin') as ""CKYCResidentialStatus"","
            lcSql += "        decode(tblccmkracldetails.cresdstatuscode,'R','Resident Individual','N','Non Resident Indian',"
            lcSql += "               'P','Foreign National','O','Person of Indian Origin') as ""CCMResidentialStatus"","
            lcSql += "        nvl(tbltempckycdet.CTAXIDNUMBER, ' ') as ""CKYCTaxIdNumber"","
            lcSql += "        nvl(tblccmclfatcadetails.ctaxpayidnumber1, ' ') as ""CCMTaxIdNumber"","
            lcSql += "        nvl(tbltempckycdet.CCOUNTRYOFBIRTH, ' ') as ""CKYCCountryOfBirth"","
            lcSql += "        nvl(tblccmclfatcadetails.ccountryofbirth, ' ') as ""CCMCountryOfBirth"","
            lcSql += "        nvl(tbltempckycdet.CPLACEOFBIRTH, ' ') as ""CKYCPlaceOfBirth"","
            lcSql += "        nvl(tblccmclfatcadetails.cplaceofbirth, ' ') as ""CCMPlaceOfBirth"","
            lcSql += "        decode(tbltempckycdet.NPERMANENTADDRESSTYPE,'01','Resident/Business','02','Residential',"
            lcSql += "               '03','Business','04','Registered Office','05','Unspecified') as ""CKYCPermanentAddressType"","
            lcSql += "        decode(tblccmkracldetails.cpermaddresstypeflag,'01','Resident/Business','02','Residential',"
            lcSql += "               '03','Business','04','Registered Office','05','Unspecified') as ""CCMPermanentAddressType"","
            lcSql += "        nvl(tbltempckycdet.CPERMANENTADDRESS1, ' ') as ""CKYCPermanentAddress1"","
            lcSql += "        case"
            lcSql += "          when tblclmast.nAccounttype in (4, 5) then"
            lcSql += "           tblnsdlclstholder.cthaddr1"
            lcSql += "          when tblclmast.nAccounttype in (2, 3) then"
            lcSql += "           tblCDSLClStHolder.Cthaddress1"
            lcSql += "          else"
            lcSql += "           tblldclthdet.caddress1"
            lcSql += "        end as ""CCMPermanentAddress1"","
            lcSql += "        nvl(tbltempckycdet.CPERMANENTADDRESS2, ' ') as ""CKYCPermanentAddress2"","
            lcSql += "        case"
            lcSql += "          when tblclmast.nAccounttype in (4, 5) then"
            lcSql += "           tblnsdlclstholder.cthaddr2"
            lcSql += "          when tblclmast.nAccounttype in (2, 3) then"
            lcSql += "           tblCDSLClStHolder.Cthaddress2"
            lcSql += "          else"
            lcSql += "           tblldclthdet.caddress2"
            lcSql += "        end as ""CCMPermanentAddress2"","
            lcSql += "        nvl(tbltempckycdet.CPERMANENTADDRESS3, ' ') as ""CKYCPermanentAddress3"","
            lcSql += "        case"
            lcSql += "          when tblclmast.nAccounttype in (4, 5) then"
            lcSql += "           tblnsdlclstholder.cthaddr3"
            lcSql += "          when tblclmast.nAccounttype in (2, 3) then"
            lcSql += "           tblCDSLClStHolder.Cthaddress3"
            lcSql += "          else"
            lcSql += "           tblldclthdet.caddress3"
            lcSql += "        end as ""CCMPermanentAddress3"","
            lcSql += "        nvl(tbltempckycdet.CPERMANENTCITY, ' ') as ""CKYCPermanentCity"","
            lcSql += "        case"
            lcSql += "          when tblclmast.nAccounttype in (4, 5) then"
            lcSql += "           tblnsdlclstholder.cthcity"
            lcSql += "          when tblclmast.nAccounttype in (2, 3) then"
            lcSql += "           tblCDSLClStHolder.Cthcity"
            lcSql += "          else"
            lcSql += "           tblldclthdet.ccity"
            lcSql += "        end as ""CCMPermanentCity"","
            lcSql += "        ' ' as ""CKYCPermanentState"","
            lcSql += "        ' ' as ""CCMPermanentState"","
            lcSql += "        ' ' as ""CKYCPermanentCountry"","
            lcSql += "        ' ' as ""CCMPermanentCountry"","
            lcSql += "        nvl(trim(tbltempckycdet.CPERMANENTPIN), ' ') as ""CKYCPermanentPin"","
            lcSql += "        case"
            lcSql += "          when tblclmast.nAccounttype in (4, 5) then"
            lcSql += "           tblnsdlclstholder.cthpincode"
            lcSql += "          when tblclmast.nAccounttype in (2, 3) then"
            lcSql += "           tblCDSLClStHolder.Cthpin"
            lcSql += "          else"
            ' Unlike the second branch, the PIN number here is converted with to_char without a
            ' trim.
            lcSql += "           to_char(tblldclthdet.npincode)"
            lcSql += "        end as ""CCMPermanentPin"","
            lcSql += "        ' ' as ""CKYCCorrespondenceAddress1"","
            lcSql += "        ' ' as ""CCMCorrespondenceAddress1"","
            lcSql += "        ' ' as ""CKYCCorrespondenceAddress2"","
            lcSql += "        ' ' as ""CCMCorrespondenceAddress2"","
            lcSql += "        ' ' as ""CKYCCorrespondenceAddress3"","
            lcSql += "        ' ' as ""CCMCorrespondenceAddress3"","
            lcSql += "        ' ' as ""CKYCCorrespondenceAddCity"","
            lcSql += "        ' ' as ""CCMCorrespondenceAddCity"","
            lcSql += "        ' ' as ""CKYCCorrespondenceAddState"","
            lcSql += "        ' ' as ""CCMCorrespondenceAddState"","
            lcSql += "        ' ' as ""CKYCCorrespondenceAddCountry"","
            lcSql += "        ' ' as ""CCMCorrespondenceAddCountry"","
            lcSql += "        ' ' as ""CKYCCorrespondencePincode"","
            lcSql += "        ' ' as ""CCMCorrespondencePincode"","
            lcSql += "        ' ' as ""CKYCResTelephoneSTD"","
            lcSql += "        ' ' as ""CCMResTelephoneSTD"","
            lcSql += "        ' ' as ""CKYCResTelephoneNo"","
            lcSql += "        ' ' as ""CCMResTelephoneNo"","
            lcSql += "        ' ' as ""CKYCOfficeTelephoneSTD"","
            lcSql += "        ' ' as ""CCMOfficeTelephoneSTD"","
            lcSql += "        ' ' as ""CKYCOfficeTelephone"","
            lcSql += "        ' ' as ""CCMOfficeTelephone"","
            lcSql += "        ' ' as ""CKYCMobileISD"","
            lcSql += "        ' ' as ""CCMMobileISD"","
            lcSql += "        nvl(tbltempckycdet.NMOBILE, 0) as ""CKYCMobile"","
            lcSql += "        case"
            lcSql += "          when tblclmast.nAccounttype in (4, 5) then"
            lcSql += "           tblnsdlclstholder.cthmobilenumber"
            lcSql += "          when tblclmast.nAccounttype in (2, 3) then"
            lcSql += "           tblCDSLClStHolder.Cthmobilenumber"
            lcSql += "          else"
            lcSql += "           tblldclthdet.cmobile"
            lcSql += "        end as ""CCMMobile"","
            lcSql += "        ' ' as ""CKYCFaxSTD"","
            lcSql += "        ' ' as ""CCMFaxSTD"","
            lcSql += "        ' ' as ""CKYCFaxNo"","
            lcSql += "        ' ' as ""CCMFaxNo"","
            lcSql += "        nvl(tbltempckycdet.CEMAILID, ' ') as ""CKYCEmailId"","
            lcSql += "        case"
            lcSql += "          when tblclmast.nAccounttype in (4, 5) then"
            lcSql += "           tblnsdlclstholder.cthemailaddress"
            lcSql += "          when tblclmast.nAccounttype in (2, 3) then"
            lcSql += "           tblCDSLClStHolder.Cthemailid"
            lcSql += "          else"
            lcSql += "           tblldclthdet.cemail"
            lcSql += "        end as ""CCMEmailId"","
            lcSql += "        nvl(tbltempckycdet.CREMARKS, ' ') as ""CKYCRemarks"","
            lcSql += "        nvl(tbltempckycdet.DDECLARATIONDATE, '') as ""CKYCDeclarationDate"","
            lcSql += "        nvl(tblccmkracldetails.ddeclarationdate, '') as ""CCMDeclarationDate"","
            lcSql += "        nvl(tbltempckycdet.CPLACEOFDECLARATION, ' ') as ""CKYCPlaceOfDeclaration"","
            lcSql += "        nvl(tblccmkracldetails.cdeclarationplace, ' ') as ""CCMPlaceOfDeclaration"","
            lcSql += "        nvl(tbltempckycdet.DDATEOFKYCVERIFICATION, '') as ""CKYCDateOfKycVerification"","
            lcSql += "        nvl(tblccmkracldetails.ddocipvdate, '') as ""CCMDateOfKycVerification"","
            lcSql += "        decode(tbltempckycdet.CTYPEOFDOCUMENT, '01', 'Certified Copies', '') as ""CKYCTypeOfDocument"","
            lcSql += "        decode(nvl(trim(tblccmkracldetails.cdocsubmissioncode), ' '),'S','Certified Copies',' ') as ""CCMTypeOfDocument"","
            lcSql += "        nvl(tbltempckycdet.CIPVNAME, ' ') as ""CKYC IPVName"","
            lcSql += "        nvl(tblccmkracldetails.cnameofpersondoingipv, ' ') as ""CCM IPVName"","
            lcSql += "        nvl(tbltempckycdet.CIPVDESIGNATION, ' ') as ""CKYC IPVDesignation"","
            lcSql += "        nvl(tblccmkracldetails.cipvpersondesignation, ' ') as ""CCM IPVDesignation"","
            lcSql += "        nvl(tbltempckycdet.CIPVBRANCH, ' ') as ""CKYC IPVBranch"","
            lcSql += "        nvl(tblccmkracldetails.cipvbranch, ' ') as ""CCM IPVBranch"","
            lcSql += "        nvl(tbltempckycdet.CIPVEMPCODE, ' ') as ""CKYC IPVEmpCode"","
            lcSql += "        nvl(tblccmkracldetails.cipvempcode, ' ') as ""CCM IPVEmpCode"","
            lcSql += "        nvl(tbltempckycdet.CREQUESTID, '') as ""CKYC RequestId"","
            lcSql += "        nvl(tbltempckycdet.CREQUESTDATE, '') as ""CKYC RequestDate"","
            lcSql += "        nvl(tbltempckycdet.CVERSION, '') as ""CKYC Version"""
            lcSql += "   from tbltempckycdet,tblclmast,tblldclthdet,tblcdslclstholder,tblnsdlclstholder,tblccmkracldetails,"
            lcSql += "        tblccmkraclpfradd,tblparameter,tblccmclfatcadetails,tblldclguardian,tblccmkraoccupation,"
            lcSql += "        tblccmkraaddressproof,tblccmkracountry tblccmnationality"
            lcSql += "  where to_char(tbltempckycdet.NCKYCREFNO) = nvl(trim(tblccmkracldetails.cckycno), 0)"
            lcSql += "    and tblclmast.ncommonclientnumber =tblldclguardian.ncommonclientnumber(+)"
            lcSql += "    and tblclmast.ncommonclientnumber =tblccmkracldetails.ncommonclientnumber"
            lcSql += "    and tblclmast.ncommonclientnumber =tblccmkraclpfradd.ncommonclientnumber"
            lcSql += "    and tblclmast.ncommonclientnumber =tblccmclfatcadetails.ncommonclientnumber(+)"
            lcSql += "    and tblclmast.ncommonclientnumber = tblldclthdet.ncommonclientnumber(+)"
            lcSql += "    and tblclmast.ncommonclientnumber = tblcdslclstholder.ncommonclientnumber(+)"
            lcSql += "    and tblclmast.ncommonclientnumber = tblnsdlclstholder.ncommonclientnumber(+)"
            lcSql += "    and tblccmkracldetails.nholder = tblccmkraclpfradd.nholder"
            lcSql += "    and upper(trim(tblccmkracldetails.coccupationcode)) = upper(trim(tblccmkraoccupation.coccupationcode(+)))"
            lcSql += "    and upper(trim(tblccmkracldetails.coccupationcode)) = upper(trim(tblccmkraaddressproof.caddressproofcode(+)))"
            lcSql += "    and upper(trim(tblccmkracldetails.cnationalityothers)) =upper(trim(tblccmnationality.ccountrycode(+)))"
            ' Restricts this branch to the third holder.
            lcSql += "    and tblccmkracldetails.nholder = 3"

            ' Runs the union query using the session's credentials and the first connection
            ' string, then binds the result straight to the main grid.
            moDataTable = LD_DataTable(lcSql, gcUserId, gcUserPass, gcDataString(0), lcResult)
            GrConCKYC.DataSource = moDataTable
            ' Column widths are fitted before the loop below hides any columns.
            grvwCKYC.BestFitColumns()
            ' An empty result only shows a message. The method carries on, the row loop does
            ' nothing, and the consent grids still end up bound to empty six-column tables.
            If grvwCKYC.RowCount = 0 Then
                XtraMessageBox.Show("No Data found", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
            End If

            Dim colname As String
            Dim ccmdata As String = ""
            Dim ckycdata As String = ""
            Dim ccolumnname As String = ""
            Dim clientcode As String = ""
            Dim constitutiontype As String = ""
            Dim ckycrefno As String = ""
            ' For every grid row, keeps the row's client code, constitution type and reference
            ' number. These three values identify the row in every mismatch record built from it.
            For rowcount As Integer = 0 To grvwCKYC.RowCount - 1 Step 1
                clientcode = grvwCKYC.GetRowCellValue(rowcount, "ClientCode").ToString.Trim
                constitutiontype = grvwCKYC.GetRowCellValue(rowcount, "ConstitutionType").ToString.Trim
                ckycrefno = grvwCKYC.GetRowCellValue(rowcount, "CKYCReferenceNo").ToString.Trim

                ' The loop stops at Count - 2 so that colcount + 1 is always a valid column. It
                ' reads grid columns and table columns at the same index, which assumes the grid's
                ' auto-created columns follow the table's column order.
                For colcount As Integer = 0 To moDataTable.Columns.Count - 2 Step 1

                    ' A pair exists only when a CKYC-prefixed column is directly followed by a
                    ' CCM-prefixed one. For example, CKYCReferenceNo is followed by
                    ' CKYCApplicantPrefix, so that check fails and the reference number is never
                    ' compared. CKYCRemarks is followed by CKYCDeclarationDate, so remarks have no
                    ' partner either.
                    If grvwCKYC.Columns(colcount).FieldName.Substring(0, 4).ToString.Trim = "CKYC" And grvwCKYC.Columns(colcount + 1).FieldName.Substring(0, 3).ToString.Trim = "CCM" Then
                        ' The suffixes must match after trimming. For example, "CKYC IPVName" less
                        ' four characters gives " IPVName", and "CCM IPVName" less three gives the
                        ' same text, so the spaced aliases pair correctly.
                        If grvwCKYC.Columns(colcount).FieldName.Substring(4).ToString.Trim = grvwCKYC.Columns(colcount + 1).FieldName.Substring(3).ToString.Trim Then
                            colname = grvwCKYC.Columns(colcount).FieldName.ToString.Trim
                            ' The upper-cased suffix, such as IPVNAME or GENDER, becomes
                            ' CFIELDNAME. That is the key that matches consent rows in the merge
                            ' and the name written to the Save file.
                            ccolumnname = UCase(grvwCKYC.Columns(colcount).FieldName.Substring(4).ToString.Trim)
                            ' The comparison runs only when both cells hold values. Dates and
                            ' numbers are converted to strings by CType before they are compared.
                            If Not IsDBNull(grvwCKYC.GetRowCellValue(rowcount, grvwCKYC.Columns(colcount))) And Not IsDBNull(grvwCKYC.GetRowCellValue(rowcount, grvwCKYC.Columns(colcount + 1))) Then
                                ckycdata = CType(grvwCKYC.GetRowCellValue(rowcount, moDataTable.Columns(colcount).ToString.Trim), String)
                                ccmdata = CType(grvwCKYC.GetRowCellValue(rowcount, moDataTable.Columns(colcount + 1).ToString.Trim), String)
                                ' Under Option Compare Text this equality ignores case. For
                                ' example, SMITH on one side and Smith on the other count as a
                                ' match and are not recorded.
                                If ckycdata = ccmdata Then
                                    ' A matching pair is hidden only if no earlier row has
                                    ' recorded a mismatch for this field. Once any row differs,
                                    ' the pair stays visible for the whole grid.
                                    If dtReconcileData.Select("CFIELDNAME = '" & ccolumnname & "'").Length = 0 Then
                                        grvwCKYC.Columns(colcount).Visible = False
                                        grvwCKYC.Columns(colcount + 1).Visible = False
                                    End If
                                Else
                                    ' A mismatch in any row makes the pair visible, even if an
                                    ' earlier matching row had hidden it.
                                    grvwCKYC.Columns(colcount).Visible = True
                                    grvwCKYC.Columns(colcount + 1).Visible = True

                                    ' The values are added by position, so the CCM value lands in
                                    ' CCCMDATA and the CKYC value in CCKYCDATA. This is the
                                    ' reverse of the grid's CKYC-then-CCM column order.
                                    dtReconcileData.Rows.Add(clientcode, constitutiontype, ckycrefno, ccolumnname, ccmdata, ckycdata)

                                End If
                            ElseIf IsDBNull(grvwCKYC.GetRowCellValue(rowcount, grvwCKYC.Columns(colcount))) And IsDBNull(grvwCKYC.GetRowCellValue(rowcount, grvwCKYC.Columns(colcount + 1))) Then
                                ' When both sides are null, the pair is treated like a match and
                                ' hidden unless a mismatch is already recorded. When only one side
                                ' is null, neither branch runs: no mismatch is stored and
                                ' visibility is left unchanged.
                                If dtReconcileData.Select("CFIELDNAME = '" & ccolumnname & "'").Length = 0 Then
                                    grvwCKYC.Columns(colcount).Visible = False
                                    grvwCKYC.Columns(colcount + 1).Visible = False
                                End If
                            End If

                        End If
                    End If
                Next
            Next
            ' Loads the consent flag for each field for every CKYC record in tbltempckycdet. The
            ' query has no join condition between the two tables, so each consent row is repeated
            ' once per loaded reference number.
            Dim dtotherdata As New DataTable
            lcSql = ""
            lcSql = "select to_char(tbltempckycdet.nckycrefno) as cckycrefno,ccolumname as CFIELDNAME,cconsent as CCONSENT from tblckycconsent,tbltempckycdet where ncolumnid<>0 order by ncolumnid"
            dtotherdata = GetDataTable(lcSql)
            ' Both tables are keyed on field name plus reference number, so Merge can line up a
            ' consent row with the mismatch row it belongs to. Setting a primary key requires
            ' those pairs to be unique in the rows already present.
            dtotherdata.PrimaryKey = {dtotherdata.Columns("CFIELDNAME"), dtotherdata.Columns("CCKYCREFNO")}
            dtReconcileData.PrimaryKey = {dtReconcileData.Columns("CFIELDNAME"), dtReconcileData.Columns("CCKYCREFNO")}
            ' With preserveChanges set to False and AddWithKey, Merge adds the CCONSENT column and
            ' copies its value into each mismatch row with the same key. Consent rows that have no
            ' matching mismatch are added as new rows with a null client code, and the filters
            ' below drop them again.
            dtReconcileData.Merge(dtotherdata, False, MissingSchemaAction.AddWithKey)

            ' Keeps only real mismatch rows, since added consent-only rows fail the client-code
            ' test. The rows are split by CCONSENT: Y rows go to the table bound to the
            ' WithConcent grid, and N rows go to the WithoutConcent grid. Rows whose consent flag
            ' is neither value appear in neither grid.
            Dim dataconC = dtReconcileData.Select("trim(CCLIENTCODE) is not null and CCONSENT='Y' and CCCMDATA<>CCKYCDATA")
            Dim datacons = dtReconcileData.Select("trim(CCLIENTCODE) is not null and CCONSENT='N' and CCCMDATA<>CCKYCDATA")

            ' CopyToDataTable throws when it is given no rows, so the copy happens only for a
            ' non-empty selection. Otherwise the empty clone made earlier stays in place.
            If dataconC.Count > 0 Then
                dtCDSLpostdata = dataconC.CopyToDataTable()
                ' Dropping CCONSENT brings the copy back to the six columns of the clone, so the
                ' caption code below can address columns 0 to 5 by position in both cases.
                dtCDSLpostdata.Columns.Remove("CCONSENT")
            End If

            If datacons.Count > 0 Then
                dtConsentNpostdata = datacons.CopyToDataTable()
                dtConsentNpostdata.Columns.Remove("CCONSENT")
            End If

            ' The WithoutConcent grid shows consent-N mismatches, and btnSave_Click writes all of
            ' them. The WithConcent grid shows consent-Y mismatches and gets checkbox selection,
            ' because btnSave_Click writes only the rows ticked there.
            GrconDataWithoutConcent.DataSource = dtConsentNpostdata
            GrconDataWithConcent.DataSource = dtCDSLpostdata
            GrvwDataWithConcent.OptionsSelection.MultiSelect = True
            GrvwDataWithConcent.OptionsSelection.MultiSelectMode = GridMultiSelectMode.CheckBoxRowSelect

            GrvwDataWithConcent.BestFitColumns()
            ' Captions are set by index and follow the six-column layout of dtReconcileData, so
            ' column 4 is CCM data and column 5 is CKYC data.
            GrvwDataWithConcent.Columns(0).Caption = "Client Code"
            GrvwDataWithConcent.Columns(1).Caption = "ConstitutionType"
            GrvwDataWithConcent.Columns(2).Caption = "CKYC Reference No"
            GrvwDataWithConcent.Columns(3).Caption = "Field Name"
            GrvwDataWithConcent.Columns(4).Caption = "CCM Data"
            GrvwDataWithConcent.Columns(5).Caption = "CKYC Data"

            GrvwDataWithoutConcent.BestFitColumns()
            GrvwDataWithoutConcent.Columns(0).Caption = "Client Code"
            GrvwDataWithoutConcent.Columns(1).Caption = "ConstitutionType"
            GrvwDataWithoutConcent.Columns(2).Caption = "CKYC Reference No"
            GrvwDataWithoutConcent.Columns(3).Caption = "Field Name"
            GrvwDataWithoutConcent.Columns(4).Caption = "CCM Data"
            GrvwDataWithoutConcent.Columns(5).Caption = "CKYC Data"


        Catch ex As Exception
            ' Unlike the other handlers in this class, failures here are shown only as the
            ' exception text in a plain message box, without CatchOperations.
            MsgBox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Lists the caption of every field in tblckycconsent, in alphabetical order, in the consent
    ''' grid with checkbox selection. The query reassigns moDataTable, which replaces the reconcile
    ''' result that field held just before.
    ''' </summary>
    Private Sub showConsentData()
        Try

            grvwConsent.OptionsSelection.MultiSelect = True
            grvwConsent.OptionsSelection.MultiSelectMode = GridMultiSelectMode.CheckBoxRowSelect

            lcSql = " "

            lcSql += " select tblckycconsent.ccolumncaption as ""Field Name"" from  tblckycconsent order by ccolumncaption asc "

            ' Reuses the form's shared lcSql and lcResult. The main comparison grid keeps its own
            ' earlier data binding.
            moDataTable = LD_DataTable(lcSql, gcUserId, gcUserPass, gcDataString(0), lcResult)
            grconConsent.DataSource = moDataTable


            If grvwConsent.RowCount = 0 Then
                XtraMessageBox.Show("Consent Details not found", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
            End If

        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Builds the reconcile output file and hands it to the database. Each consent-N row is written
    ''' unconditionally, and a consent-Y row is written only when ticked. The file is uploaded with
    ''' Ftptransfer, and sp_readckycdata is then called with the file name, the output folder, the
    ''' CDSL and NSDL checkbox flags and the imported file's name.
    ''' </summary>
    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click


        Try
            If XtraMessageBox.Show("Do You Want To Save", "ZENSATRO -" & Me.Text, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then

                Dim lcdelimitter As String = "|"
                Dim fileline As New StringBuilder
                ' The stamp holds day, month, year, 24-hour hour, minutes and seconds. Because the
                ' writer is opened with False, a second save within the same second overwrites the
                ' earlier file.
                Dim lcCKYCDataFile As String = "CKYC_DataReconcile" & Now.ToString("ddMMyyyyHHmmss") & ".txt"
                ' The file goes to gcLocalOutPutFolder, joined with a forward slash, using the
                ' system's default ANSI encoding. The writer is not wrapped in Using, so it is
                ' closed only when execution reaches w.Close.
                Dim w As New StreamWriter(gcLocalOutPutFolder & "/" & lcCKYCDataFile, False, Encoding.Default)
                Dim ccolumnname As String = ""
                ' Every consent-N row is written, whether or not it is selected. Cells are read by
                ' their data column names, so the captions set in showCKYC_XmlFileData do not
                ' matter here.
                With GrvwDataWithoutConcent
                    For Lnrow As Integer = 0 To GrvwDataWithoutConcent.RowCount - 1 Step 1
                        ' Each row becomes six trimmed values, each followed by a pipe, and then a
                        ' line break. For example, client C1, Individual, reference 123, field
                        ' GENDER, CCM Male and CKYC Female give
                        ' "C1|Individual|123|GENDER|Male|Female|", with a trailing pipe and CCM
                        ' before CKYC.
                        fileline.Append(GrvwDataWithoutConcent.GetRowCellValue(Lnrow, "CCLIENTCODE").ToString.Trim & lcdelimitter)
                        fileline.Append(GrvwDataWithoutConcent.GetRowCellValue(Lnrow, "CCONSTITUTIONTYPE").ToString.Trim & lcdelimitter)
                        fileline.Append(GrvwDataWithoutConcent.GetRowCellValue(Lnrow, "CCKYCREFNO").ToString.Trim & lcdelimitter)
                        fileline.Append(GrvwDataWithoutConcent.GetRowCellValue(Lnrow, "CFIELDNAME").ToString.Trim & lcdelimitter)
                        fileline.Append(GrvwDataWithoutConcent.GetRowCellValue(Lnrow, "CCCMDATA").ToString.Trim & lcdelimitter)
                        fileline.Append(GrvwDataWithoutConcent.GetRowCellValue(Lnrow, "CCKYCDATA").ToString.Trim & lcdelimitter)
                        fileline.Append(vbNewLine)
                    Next
                End With
                With GrvwDataWithConcent
                    For Lnrow As Integer = 0 To GrvwDataWithConcent.RowCount - 1 Step 1
                        ' Only checkbox-selected consent-Y rows are added. With none ticked, the
                        ' file holds just the consent-N rows.
                        If GrvwDataWithConcent.IsRowSelected(Lnrow) Then
                            fileline.Append(GrvwDataWithConcent.GetRowCellValue(Lnrow, "CCLIENTCODE").ToString.Trim & lcdelimitter)
                            fileline.Append(GrvwDataWithConcent.GetRowCellValue(Lnrow, "CCONSTITUTIONTYPE").ToString.Trim & lcdelimitter)
                            fileline.Append(GrvwDataWithConcent.GetRowCellValue(Lnrow, "CCKYCREFNO").ToString.Trim & lcdelimitter)
                            fileline.Append(GrvwDataWithConcent.GetRowCellValue(Lnrow, "CFIELDNAME").ToString.Trim & lcdelimitter)
                            fileline.Append(GrvwDataWithConcent.GetRowCellValue(Lnrow, "CCCMDATA").ToString.Trim & lcdelimitter)
                            fileline.Append(GrvwDataWithConcent.GetRowCellValue(Lnrow, "CCKYCDATA").ToString.Trim & lcdelimitter)
                            fileline.Append(vbNewLine)
                        End If
                    Next
                End With
                ' WriteLine adds one more line break after the last row's own vbNewLine, so the
                ' file ends with an empty line. When both grids contribute nothing, the file holds
                ' only that line break.
                w.WriteLine(fileline)
                w.Close()
                ' If the upload fails, the handler returns quietly. The procedure is not called,
                ' and the local file is left in the output folder.
                If Not Ftptransfer(gcLocalOutPutFolder, lcCKYCDataFile) Then Return

                ' Each entry follows LD_ExecProcedure's ¥-separated layout: a parameter name, a
                ' direction letter, a type letter, then the value. The oresult entry carries no
                ' value.
                lVarList = New ArrayList()
                With lVarList
                    .Add("oresult¥O¥C¥")
                    .Add("icXmlFileName¥I¥C¥" & lcCKYCDataFile)
                    .Add("icXmlDirectory¥I¥C¥" & gcOutputfolder)
                    ' The checkbox states become Y or N flags for the procedure. lcCKYCfilename is
                    ' sent as icckycfilename, so without an earlier import that value is still
                    ' empty.
                    .Add("iccdslupdateflag¥I¥C¥" & IIf(chkTransmittoCDSL.Checked = True, "Y", "N"))
                    .Add("icnsdlupdateflag¥I¥C¥" & IIf(chkTransmittoNSDL.Checked = True, "Y", "N"))
                    .Add("icckycfilename¥I¥C¥" & lcCKYCfilename)
                End With

                ' The status string is kept in the form field LnRetval, which btnTransmit_Click
                ' overwrites later.
                LnRetval = LD_ExecProcedure("zensatro.pk_ckycdatareconcile.sp_readckycdata", lVarList, gcUserId, gcUserPass, gcDataString(0), 1)


                ' The first two characters are the status code, and characters from position 2
                ' onward are shown either way. For example, "99Done" shows "Done". A return
                ' shorter than two characters makes Substring throw, which ends up in
                ' CatchOperations.
                If Not LnRetval.Substring(0, 2) = "99" Then
                    XtraMessageBox.Show(LnRetval.Substring(2), "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
                    Exit Sub
                Else
                    XtraMessageBox.Show(LnRetval.Substring(2), "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)

                End If


            End If

        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try

    End Sub

    ''' <summary>
    ''' After confirmation, lets the user pick a response file and uploads it over FTP to the
    ''' DOCUMENT location. It then calls sp_readckycEODfile to load it. If the status is 99, it
    ''' fills the reconcile and consent grids and returns to the first tab.
    ''' </summary>
    Private Sub btnImport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnImport.Click

        Dim lcxmlfile As String = ""
        Dim lcmsg As String = ""
        Dim lcRetval As String
        Try
            If XtraMessageBox.Show("Do You Want To Import File", "ZENSATRO -" & Me.Text, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                ' Refresh is enabled as soon as the user confirms, before a file is chosen, so it
                ' stays on even if the dialog is then cancelled. showCKYC_XmlFileData later
                ' switches it off again after a successful load.
                For Each loItem As Object In brMainMenu.Items
                    If loItem.name = "Refresh" Then
                        loItem.enabled = True
                    End If
                Next

                ' Uses the shared file dialog on frmMenu. Setting FileName to *.* pre-fills the
                ' name box so all files are listed.
                frmMenu.Cmdlg.Title = " "
                frmMenu.Cmdlg.FileName = "*.*"

                If (frmMenu.Cmdlg.ShowDialog() = DialogResult.OK) Then

                    If frmMenu.Cmdlg.FileName = "" Then
                        Exit Sub
                    End If
                    ' SafeFileName is the name without its folder. That bare name is what the
                    ' import procedure receives, and it is kept in lcCKYCfilename for Save and
                    ' Transmit.
                    Dim lFileName As String = frmMenu.Cmdlg.SafeFileName
                    pcSourceFile = frmMenu.Cmdlg.FileName
                    pcTargetFile = gcLocalOutPutFolder & "\" & lFileName

                    If lFileName = "" Then Exit Sub
                    lcCKYCfilename = lFileName

                    ' The port comes from gcFTPportnumber through Val, so text that does not start
                    ' with a number gives port 0. The full local path is uploaded to the DOCUMENT
                    ' location, and a failed upload shows a message and stops before any database
                    ' call.
                    If Not Ftp_Transfer(pcSourceFile, gcHostname, Nothing, Nothing, CInt(Val(gcFTPportnumber.Trim)), "DOCUMENT") Then
                        ZensatroShowMessage("Unable to transfer file through ftp.", Nothing, MessageBoxButtons.OK, MessageBoxIcon.Asterisk, Me)
                        Exit Sub
                    End If
                    ' This local list shadows the form's lVarList field, so the Save parameter
                    ' list is not disturbed.
                    Dim lVarList = New ArrayList()
                    With lVarList
                        .Add("oresult¥O¥C¥")
                        .Add("icimportfile¥I¥C¥" & lFileName)
                        .Add("icfiledirectory¥I¥C¥DOCUMENT")
                    End With

                    ' The procedure is told the bare file name and the DOCUMENT directory that
                    ' Ftp_Transfer uploaded to.
                    lcRetval = LD_ExecProcedure("zensatro.pk_ckycdatareconcile.sp_readckycEODfile", lVarList, gcUserId, gcUserPass, gcDataString(0), 1)


                    ' Any status other than 99 shows the message and stops, so the grids keep
                    ' their previous contents.
                    If Not lcRetval.Substring(0, 2) = "99" Then
                        XtraMessageBox.Show(lcRetval.Substring(2), "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
                        Exit Sub
                    Else
                        XtraMessageBox.Show(lcRetval.Substring(2), "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)

                    End If

                    ' The reconcile view must be built before showConsentData runs, because
                    ' showConsentData replaces moDataTable after the reconcile query has set it.
                    showCKYC_XmlFileData()
                    showConsentData()
                    TabCKYCDet.SelectedTabPageIndex = 0


                End If
            End If

        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try


    End Sub
    ''' <summary>
    ''' On confirmation, marks the form as exiting, turns the CKYC reconcile menu entry on frmMenu
    ''' back on, and closes the form.
    ''' </summary>
    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Try
            If XtraMessageBox.Show("Do You Want To Exit", "ZENSATRO -" & Me.Text, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                Me.IsExiting = True
                Me.mbFormClose = True
                ' Closing through the window button is blocked in frmCKYC_Load, so this line is
                ' the normal way the menu entry becomes usable again.
                frmMenu.mnuCKYCDataReconcile.Enabled = True
                Me.Close()
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Runs the transmit procedures in a fixed order: LD first, then CDSL, then NSDL. Each receives
    ''' the imported file name, and the first status other than 99 shows its message and stops the
    ''' chain. The handler has no Try block, so an exception from a call is not handled here.
    ''' </summary>
    Private Sub btnTransmit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTransmit.Click

        Dim Lbldata As Boolean = True
        Dim lbisnsdl As Boolean = False
        Dim lbiscdsl As Boolean = False

        ' CDSL runs only when its checkbox is ticked and gcCDSLThirdParty is not Y. Because of
        ' Option Compare Text, a lowercase y also counts as Y. NSDL below follows the same rule
        ' with gcNSDLThirdParty.
        If chkTransmittoCDSL.Checked = True Then
            If gcCDSLThirdParty = "Y" Then
                lbiscdsl = False
            Else
                lbiscdsl = True
            End If
        End If

        If chkTransmittoNSDL.Checked = True Then
            If gcNSDLThirdParty = "Y" Then
                lbisnsdl = False
            Else
                lbisnsdl = True
            End If
        End If

        ' Lbldata is set to True at its declaration and never changed, so the LD procedure runs on
        ' every transmit.
        If Lbldata = True Then
            Dim valuesupdate As ArrayList = New ArrayList
            With valuesupdate
                .Add("oresult¥O¥C¥")
                .Add("icXmlFileName¥I¥C¥" & lcCKYCfilename)
            End With
            ' Each call sets WaitForm.Instance for "Loading..." to False right after it returns,
            ' whether the call succeeded or not.
            Lnretval = LD_ExecProcedure("zensatro.Pk_ckycdatareconcile.sp_TransmitckycdatainLD", valuesupdate, gcUserId, gcUserPass, gcDataString(0), 1)
            WaitForm.Instance("Loading...", Nothing) = False
            ' A failure here skips the CDSL and NSDL steps, and no success message is shown.
            If Not Lnretval.Substring(0, 2) = "99" Then
                XtraMessageBox.Show(Lnretval.Substring(2), "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
                Exit Sub
            End If
        End If
        If lbiscdsl = True Then
            Dim values As ArrayList = New ArrayList
            With values
                .Add("oresult¥O¥C¥")
                .Add("icXmlFileName¥I¥C¥" & lcCKYCfilename)
            End With
            Lnretval = LD_ExecProcedure("zensatro.pk_cdslmodifytransmit.sp_Updateckycdata", values, gcUserId, gcUserPass, gcDataString(0), 1)
            WaitForm.Instance("Loading...", Nothing) = False
            If Not Lnretval.Substring(0, 2) = "99" Then
                XtraMessageBox.Show(Lnretval.Substring(2), "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
                Exit Sub
            End If

        End If

        If lbisnsdl = True Then
            Dim valuenews As ArrayList = New ArrayList
            With valuenews
                .Add("oresult¥O¥C¥")
                .Add("icXmlFileName¥I¥C¥" & lcCKYCfilename)
            End With

            Lnretval = LD_ExecProcedure("zensatro.PK_NSDLMODIFYTRANSMIT.sp_Updateckycdata", valuenews, gcUserId, gcUserPass, gcDataString(0), 1)
            WaitForm.Instance("Loading...", Nothing) = False
            If Not Lnretval.Substring(0, 2) = "99" Then
                XtraMessageBox.Show(Lnretval.Substring(2), "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
                Exit Sub
            End If
        End If
        Dim lcupdatemessage As String = ""
        ' Builds a list of the targets that ran. For example, if LD and CDSL run, the text is "LD
        ' And CDSL"; if all three run, it is "LD And CDSL And NSDL". Since Lbldata is always True,
        ' the text always starts with LD.
        If Lbldata Or lbiscdsl Or lbisnsdl Then
            If Lbldata = True Then
                If lcupdatemessage.Trim = "" Then
                    lcupdatemessage = lcupdatemessage & "LD"
                End If
            End If
            If lbiscdsl = True Then
                If lcupdatemessage.Trim = "" Then
                    lcupdatemessage = lcupdatemessage & " CDSL"
                Else
                    lcupdatemessage = lcupdatemessage & " And CDSL"
                End If
            End If
            If lbisnsdl = True Then
                If lcupdatemessage.Trim = "" Then
                    lcupdatemessage = lcupdatemessage & " NSDL"
                Else
                    lcupdatemessage = lcupdatemessage & " And NSDL"
                End If
            End If
            XtraMessageBox.Show("Updated Sucessfully to " & lcupdatemessage)

        End If

    End Sub

    ''' <summary>
    ''' Opens the detail view for the focused row of the main grid, passing its client code and CKYC
    ''' reference number. The window opens non-modally, so several can be open at the same time.
    ''' </summary>
    Private Sub grvwCKYC_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles grvwCKYC.DoubleClick
        ' A negative handle means the focused row is not a data row, so there is nothing to open.
        If grvwCKYC.FocusedRowHandle < 0 Then Exit Sub
        Dim KycRecCklist As New frmViewCkycReconcileData
        KycRecCklist.KYCClientCode = grvwCKYC.GetRowCellValue(grvwCKYC.FocusedRowHandle, "ClientCode").ToString.Trim
        KycRecCklist.ReferenceNo = grvwCKYC.GetRowCellValue(grvwCKYC.FocusedRowHandle, "CKYCReferenceNo").ToString.Trim

        KycRecCklist.Show()
    End Sub
    ''' <summary>
    ''' Opens the export form already set to Central KYC Export in search mode, with its option
    ''' combo locked so that choice cannot be changed. The form is shown non-modally.
    ''' </summary>
    Private Sub btnSearchExport_Click(sender As Object, e As EventArgs) Handles btnSearchExport.Click

        Dim frmviewexport As New frmexpdata
        frmviewexport.pcImpExpOption = "Central KYC Export"
        frmviewexport.pbcalledforsearchckyc = True
        frmviewexport.cmbckycoption.Enabled = False
        frmviewexport.Show()
    End Sub

End Class
