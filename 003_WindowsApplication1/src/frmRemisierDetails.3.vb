Option Compare Text

Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports CCMService.Entity
Imports CCMService.Common
Imports DevExpress.CodeParser
Imports DevExpress.XtraEditors.ViewInfo
Imports DevExpress.Utils
Imports DevExpress.XtraSplashScreen
Imports DevExpress.XtraEditors.Repository
Imports System.DirectoryServices
Imports System.IO.Compression
Imports System.Data.OleDb

Partial Public Class frmRemisierDetails
    Inherits DevExpress.XtraEditors.XtraForm


    'Function to display the data of Particular Code Selected
    Private Sub SearchFunction(ByRef strRemisierCode As String)
        ' Loads one record by code and fills every field from its first row. Any exception is
        ' passed to ClientErrorHandler instead of propagating.
        Dim str As String = ""
        Dim pcError As String = "" '(See ModCCMDll) errors
        Dim dsResult As DataTable = New DataTable

        Try
            str = ccmCCMService.getRemmisierDeails(AdminUser.pfqUserID, 2, strRemisierCode, pcConnection)
            dsResult = ccmTORVEDOR.LD_GetFullDataTable(str, pvgProviderName, pvgDatabaseName, pvgDatabaseHost(0), pcError, pcConnection)
            ' With no matching row, the form is left exactly as it was.
            If dsResult.Rows.Count > 0 Then
                ctxtRemisierCode.Text = strRemisierCode
                leFirm.Text = dsResult.Rows(0)("Firm_Code").ToString
                ctxtBranchhead.Text = dsResult.Rows(0)("Branch_Head").ToString
                ctxtParentBranch.Text = dsResult.Rows(0)("Parent_Branch").ToString
                ctxtRemisierName.Text = dsResult.Rows(0)("Remisier_Name").ToString

                ctxtRemisierAddLine1.Text = dsResult.Rows(0)("Remisier_Address_Line1").ToString
                ctxtRemisierAddLine2.Text = dsResult.Rows(0)("Remisier_Address_Line2").ToString
                ctxtRemisierAddLine3.Text = dsResult.Rows(0)("Remisier_Address_Line3").ToString
                ctxtRemisierPinCode.Text = dsResult.Rows(0)("Remisier_Pincode").ToString

                ctxtRemisierPhone1.Text = dsResult.Rows(0)("Remisier_Phone1").ToString
                ctxtRemisierPhone2.Text = dsResult.Rows(0)("Remisier_Phone2").ToString
                ctxtRemisierMobileNo.Text = dsResult.Rows(0)("Remisier_Mobile").ToString
                ctxtRemisierFaxNo.Text = dsResult.Rows(0)("Remisier_Fax").ToString

                ctxtRemisierEmailId.Text = dsResult.Rows(0)("Remisier_Email").ToString
                ctxtParentAddLine1.Text = dsResult.Rows(0)("Parent_Address_Line1").ToString
                ctxtParentAddLine2.Text = dsResult.Rows(0)("Parent_Address_Line2").ToString
                ctxtParentAddLine3.Text = dsResult.Rows(0)("Parent_Address_Line3").ToString

                ctxtParentPinCode.Text = dsResult.Rows(0)("Parent_Pincode").ToString
                ctxtParentPhone1.Text = dsResult.Rows(0)("Parent_Phone1").ToString
                ctxtParentPhone2.Text = dsResult.Rows(0)("Parent_Phone2").ToString
                ctxtParentMobileNo.Text = dsResult.Rows(0)("Parent_Mobile").ToString
                ctxtParentFaxNo.Text = dsResult.Rows(0)("Parent_Fax").ToString
                ctxtParentEmailId.Text = dsResult.Rows(0)("Parent_Email").ToString
                ' The holiday and state lookups are set through EditValue, so the stored value
                ' must match the lookup's key, not its display text.
                leHoliday1.EditValue = dsResult.Rows(0)("Holiday1").ToString
                leHoliday2.EditValue = dsResult.Rows(0)("Holiday2").ToString
                ' Keeps the first 10 characters of the stored date. A value shorter than 10
                ' characters is kept whole.
                dtStartdate.Text = Microsoft.VisualBasic.Left(dsResult.Rows(0)("Startdate").ToString, 10)
                ctxtRemisierRef1.Text = dsResult.Rows(0)("Remisier_Reference1").ToString
                ctxtRemisierRef2.Text = dsResult.Rows(0)("Remisier_Reference2").ToString
                ctxtBranchRef3.Text = dsResult.Rows(0)("Branch_Reference3").ToString
                cmbBranchStampDuty.Text = dsResult.Rows(0)("Branch_Stamp").ToString
                leStateName.EditValue = dsResult.Rows(0)("State_Code").ToString

                ctxtRemisiernumber.Text = dsResult.Rows(0)("Remisier_Number").ToString

                leBankName.Text = dsResult.Rows(0)("BankName").ToString
                ctxtBankACNo.Text = dsResult.Rows(0)("BankAccountNumber").ToString
                ctxtbankmicrcode.Text = dsResult.Rows(0)("BankMIRCR").ToString
                ctxtifscrtgscd.Text = dsResult.Rows(0)("BankRTGS").ToString


                cmbBranchBackOffice.Text = dsResult.Rows(0)("Branch_Office").ToString
                ctxtBranchZone.Text = dsResult.Rows(0)("Branch_Zone").ToString
                ctxtBranchRegion.Text = dsResult.Rows(0)("Branch_Region").ToString
                cmbOption.Text = dsResult.Rows(0)("IsActive").ToString

            End If

        Catch ex As Exception
            ClientErrorHandler(ex, Me)

        End Try

    End Sub

    'this event call when we click on Enter,Remove and Authorize button
    Private Sub ProcessDetails() Handles Me.Process
        ' The four required fields are checked in this order. The first blank one gets focus and
        ' the save stops without asking for confirmation.
        Dim pcOrderData As String = ""
        Dim pcError As String = "" '(See ModCCMDll) errors
        Dim arlstData As ArrayList

        ' Only an empty box stops here. A value of only spaces passes this check.
        If ctxtRemisierCode.Text = "" Then
            pcOrderData = DevExpress.XtraEditors.XtraMessageBox.Show("Remisier Code Should Not Be Blank.", MsgCaption & Me.Text, MessageBoxButtons.OKCancel)
            ctxtRemisierCode.Focus()
            Exit Sub
        ElseIf ctxtBranchhead.Text = "" Then
            pcOrderData = DevExpress.XtraEditors.XtraMessageBox.Show("BranchHead Should Not Be Blank.", MsgCaption & Me.Text, MessageBoxButtons.OKCancel)
            ctxtBranchhead.Focus()
            Exit Sub
        ElseIf ctxtRemisierMobileNo.Text = "" Then
            pcOrderData = DevExpress.XtraEditors.XtraMessageBox.Show("Remisier Mobile Should Not Be Blank.", MsgCaption & Me.Text, MessageBoxButtons.OKCancel)
            ctxtRemisierMobileNo.Focus()
            Exit Sub
        ElseIf ctxtRemisierEmailId.Text = "" Then
            pcOrderData = DevExpress.XtraEditors.XtraMessageBox.Show("Remisier Email Should Not Be Blank.", MsgCaption & Me.Text, MessageBoxButtons.OKCancel)
            ctxtRemisierEmailId.Focus()
            Exit Sub
        Else
            pcOrderData = DevExpress.XtraEditors.XtraMessageBox.Show("Are You Sure, You want To Proceed?", MsgCaption & Me.Text, MessageBoxButtons.YesNoCancel)
        End If
        ' pcOrderData holds the numeric DialogResult of the confirmation: 6 is Yes, 7 is No, 2 is
        ' Cancel. The blank-field prompts above return 1 or 2, but they always exit first, so they
        ' never reach here.
        If pcOrderData = 6 Then
            'Process Button
            WaitForm.IsLoading = True

            'Paratmeterlistt for selected form
            arlstData = New ArrayList
            With arlstData

                ' The user id goes first with no "Name=" prefix, so its position in the list
                ' matters. Every later entry is sent as "Name=value".
                .Add(AdminUser.pfqUserID)  ': 'Added Param = IN_UA_USER_ID 			VARCHAR2 	DO_INSERT

                'Search/Authorize/Enter 
                .Add("Option=" & cmbOption.Text.Trim) ': 'Where Condition for = IN_OPTION
                ' Field values are added only when Option is "Enter". Any other option sends just
                ' the user id and the option. Option Compare Text makes this match regardless of
                ' case.
                If cmbOption.Text = "Enter" Then
                    'Added Parameter to pass from Here for Next form to open in Edit
                    .Add("Firm_Code=" & leFirm.Text) ': 'Added Param = IN_FIRM_CODE             VARCHAR2		DO_INSERT  
                    .Add("Remisier_Code=" & ctxtRemisierCode.Text.Trim) ': 'Added Param = IN_REMISIER_CODE          VARCHAR2		DO_INSERT  
                    .Add("Branch_Head=" & ctxtBranchhead.Text.Trim) ': 'Added Param = IN_BRANCH_HEAD            VARCHAR2		DO_INSERT  
                    .Add("Parent_Branch=" & ctxtParentBranch.Text.Trim) ': 'Added Param = IN_PARENT_BRANCH          VARCHAR2		DO_INSERT  
                    .Add("Remisier_Name=" & ctxtRemisierName.Text.Trim) ': 'Added Param = IN_REMISIER_NAME          VARCHAR2		DO_INSERT  

                    .Add("Remisier_Address_Line1=" & ctxtRemisierAddLine1.Text.Trim) ': 'Added Param = IN_REMISIER_ADDRESS_LINE1  VARCHAR2		DO_INSERT  
                    .Add("Remisier_Address_Line2=" & ctxtRemisierAddLine2.Text.Trim) ': 'Added Param = IN_REMISIER_ADDRESS_LINE2  VARCHAR2		DO_INSERT  
                    .Add("Remisier_Address_Line3=" & ctxtRemisierAddLine3.Text.Trim) ': 'Added Param = IN_REMISIER_ADDRESS_LINE3  VARCHAR2		DO_INSERT  
                    .Add("Remisier_Pincode=" & ctxtRemisierPinCode.Text.Trim) ': 'Added Param = IN_REMISIER_PINCODE         VARCHAR2		DO_INSERT  

                    .Add("Remisier_Phone1=" & ctxtRemisierPhone1.Text.Trim) ': 'Added Param = IN_REMISIER_PHONE1           VARCHAR2		DO_INSERT  
                    .Add("Remisier_Phone2=" & ctxtRemisierPhone2.Text.Trim) ': 'Added Param = IN_REMISIER_PHONE2           VARCHAR2		DO_INSERT  
                    .Add("Remisier_Mobile=" & ctxtRemisierMobileNo.Text.Trim) ': 'Added Param = IN_REMISIER_MOBILE          VARCHAR2		DO_INSERT  
                    .Add("Remisier_Fax=" & ctxtRemisierFaxNo.Text.Trim) ': 'Added Param = IN_REMISIER_FAX             VARCHAR2		DO_INSERT  

                    .Add("Remisier_Email=" & ctxtRemisierEmailId.Text.Trim) ': 'Added Param = IN_REMISIER_EMAIL           VARCHAR2		DO_INSERT  
                    .Add("Parent_Address_Line1=" & ctxtParentAddLine1.Text.Trim) ': 'Added Param = IN_PARENT_ADDRESS_LINE1    VARCHAR2		DO_INSERT  
                    .Add("Parent_Address_Line2=" & ctxtParentAddLine2.Text.Trim) ': 'Added Param = IN_PARENT_ADDRESS_LINE2    VARCHAR2		DO_INSERT  
                    .Add("Parent_Address_Line3=" & ctxtParentAddLine3.Text.Trim) ': 'Added Param = IN_PARENT_ADDRESS_LINE3    VARCHAR2		DO_INSERT  

                    .Add("Parent_Pincode=" & ctxtParentPinCode.Text.Trim) ': 'Added Param = IN_PARENT_PINCODE           VARCHAR2		DO_INSERT  
                    .Add("Parent_Phone1=" & ctxtParentPhone1.Text.Trim) ': 'Added Param = IN_PARENT_PHONE1             VARCHAR2		DO_INSERT  
                    .Add("Parent_Phone2=" & ctxtParentPhone2.Text.Trim) ': 'Added Param = IN_PARENT_PHONE2             VARCHAR2		DO_INSERT  
                    .Add("Parent_Mobile=" & ctxtParentMobileNo.Text.Trim) ': 'Added Param = IN_PARENT_MOBILE            VARCHAR2		DO_INSERT  
                    .Add("Parent_Fax=" & ctxtParentFaxNo.Text.Trim) ': 'Added Param = IN_PARENT_FAX               VARCHAR2		DO_INSERT  

                    .Add("Parent_Email=" & ctxtParentEmailId.Text.Trim) ': 'Added Param = IN_PARENT_EMAIL             VARCHAR2		DO_INSERT  
                    .Add("Holiday1=" & leHoliday1.Text) ': 'Added Param = IN_HOLIDAY1                  VARCHAR2		DO_INSERT  
                    .Add("Holiday2=" & leHoliday2.Text) ': 'Added Param = IN_HOLIDAY2                  VARCHAR2		DO_INSERT  
                    ' Sends the first 10 characters of the date box. Text shorter than 10
                    ' characters is sent whole.
                    .Add("Startdate=" & Microsoft.VisualBasic.Left(dtStartdate.Text.Trim.ToString, 10)) ': 'Added Param = IN_STARTDATE                 DATETIME 		DO_INSERT  

                    .Add("Remisier_Reference1=" & ctxtRemisierRef1.Text.Trim) ': 'Added Param = IN_REMISIER_REFERENCE1      VARCHAR2		DO_INSERT  
                    .Add("Remisier_Reference2=" & ctxtRemisierRef2.Text.Trim) ': 'Added Param = IN_REMISIER_REFERENCE2      VARCHAR2		DO_INSERT  
                    .Add("Branch_Reference3=" & ctxtBranchRef3.Text.Trim) ': 'Added Param = IN_BRANCH_REFERENCE3        VARCHAR2		DO_INSERT  
                    .Add("Branch_Stamp=" & cmbBranchStampDuty.Text.Trim) ': 'Added Param = IN_BRANCH_STAMP             VARCHAR2		DO_INSERT  
                    ' Sends the lookup's display text, while the load sets this lookup through
                    ' EditValue from State_Code.
                    .Add("State_Name=" & leStateName.Text) ': 'Added Param = IN_STATE_CODE                VARCHAR2		DO_INSERT    
                    .Add("Remisier_Number=" & ctxtRemisiernumber.Text) ': 'Added Param = IN_REMISIER_NUMBER    

                    ' Sends the lookup's key (EditValue), while the load assigns the bank through
                    ' Text.
                    .Add("Bank_Code=" & leBankName.EditValue) ': 'Added Param = IN_BANK_NAME                VARCHAR2		DO_INSERT  
                    .Add("Bank_Account_Number=" & ctxtBankACNo.Text.Trim) ': 'Added Param = IN_BANK_ACC_NUMBER          VARCHAR2		DO_INSERT  
                    .Add("Bank_MIR_CR=" & ctxtbankmicrcode.Text.Trim) ': 'Added Param = IN_BANK_MICR_CODE           VARCHAR2		DO_INSERT  
                    .Add("Bank_RTGS=" & ctxtifscrtgscd.Text.Trim) ': 'Added Param = IN_BANK_RTGS_IFSC            VARCHAR2		DO_INSERT  
                    .Add("Branch_Office=" & cmbBranchBackOffice.Text.Trim) ': 'Added Param = IN_BRANCH_BACKOFFICE        VARCHAR2		DO_INSERT  
                    .Add("Branch_Zone=" & ctxtBranchZone.Text.Trim) ': 'Added Param = IN_BRANCH_ZONE              VARCHAR2		DO_INSERT  
                    .Add("Branch_Region=" & ctxtBranchRegion.Text.Trim) ': 'Added Param = IN_BRANCH_REGION            VARCHAR2		DO_INSERT  
                End If
            End With

            WaitForm.IsLoading = False
            'Execute Query for Selected form
            pcError = ExecuteCCMServiceQuery("AddUpdateRemisier", arlstData, pvgProviderName, pvgDatabaseName, pvgDatabaseHost(0), 1)

            ' The service result is a two-character status code followed by message text. Only the
            ' text after the code is shown to the user, on failure and on success.
            If pcError.Substring(0, 2) <> SUCCESSS Then
                'Error
                pcOrderData = DevExpress.XtraEditors.XtraMessageBox.Show(pcError.Substring(2), MsgCaption & Me.Text, MessageBoxButtons.OK)
                Exit Sub
            End If

            pcOrderData = DevExpress.XtraEditors.XtraMessageBox.Show(pcError.Substring(2), MsgCaption & Me.Text, MessageBoxButtons.OK)
            LD_EnableDisableToolBar(Me.brMainMenu) : '*Context Menu is disabled during Second, Third & nth time
            LD_EnableChange(Me, False)

            ' Reloads using strRemisierCode, not the code in ctxtRemisierCode, so the record shown
            ' after saving is the one held in that field.
            SearchFunction(strRemisierCode)

        ElseIf pcOrderData = 7 Then
            'No Button 
            strRemisierCode = ""
            LD_EnableChange(Me, True)
        ElseIf pcOrderData = 2 Then
            'Cancel Button
            LD_EnableChange(Me, False)
            ' The Cancel path re-enables every toolbar item except the one named LD_MainMenu. The
            ' items are read as Object, so .Name is resolved at run time.
            For Each lsParameters As Object In Me.brMainMenu.Items
                If lsParameters.Name = LD_MainMenu Then
                    'If Parent is on MDI don't EnableDisable, or disable MDI Toolbar from Caller
                    lsParameters.Enabled = False
                Else
                    lsParameters.Enabled = True
                End If
            Next
        End If

    End Sub

    'this event is used to search the remisier
    Private Sub OpenSearchForm() Handles Me.Search
        Try
            ' Opens the common search dialog over the full remisier list and loads the picked
            ' record.
            Using frmSearch As New frmCommonSearch
            Dim pcSearchRet() As String

            Dim str As String = ""

            str = ccmCCMService.getRemmisierDeails(AdminUser.pfqUserID, 1, "", pcConnection)
            ' In "EncDec" mode the SQL text comes back encrypted. Only the part before the first
            ' "where" is kept. Split compares case-sensitively here, so an upper-case "WHERE" is
            ' not cut.
            If pcConnection = "EncDec" Then
                str = CommonCryptoEngine.DecryptSql(str, "<SQL_DECRYPTION_KEY>")

                Dim sarray() As String = Split(str, "where")

                str = sarray(0)
            End If

            'Assign Parameter list 
            With frmSearch
                pcSearchRetString = ""
                .Text = "Remisier Search"
                .StartPosition = FormStartPosition.CenterParent
                ' Fields searchable in the dialog, separated by "~".
                .SearchFiledsList = "Remisier_Code~Remisier_Name~Remisier_Mobile~Remisier_Email"

                .SearchSQL = str

                Dim sStr As String = .ctxtSreachText.Text.ToUpper
                .ShowDialog()

                ' An empty result list means the dialog closed without a pick, so nothing is
                ' loaded.
                If .ResultList.Trim = "" Then
                    Exit Sub
                End If

                ' The dialog's return string is split on ".,", and its first element is taken as
                ' the remisier code. strRemisierCode itself is not updated here.
                pcSearchRet = Split(frmSearch.pcSearchRetString, ".,")
                Dim strSelectedCode As String = pcSearchRet(0).ToString

                SearchFunction(strSelectedCode)
            End With
            End Using


        Catch ex As Exception
            ClientErrorHandler(ex, Me)

        End Try
    End Sub

End Class
