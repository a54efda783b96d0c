' Loads beneficiary master data for the form and fills its grids, navigator and edit fields. Each
' loader asks _LD for a request string, chosen by a mode number (1 for firms, 2 for beneficiary
' rows, 3 for navigator rows), then passes it to getAuthentication, which returns the DataTable
' that gets bound. The firm loader depends on navigator data: it marks firms only after
' loadLDBeneficiaryNavigator has filled _dtLDBeneficiarymst. Option Compare Text makes the "False"
' and "YES" checks below case-insensitive.
Option Compare Text

#Region "NameSpace"

Imports TORVEDOR.clsLdmasterdetails
#End Region

Partial Public Class FrmLdBeneficiaryMaster
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

#Region "Declarations"

    Dim _LD As TORVEDOR.clsLdmasterdetails
    Dim _ToolbarFunctions As LDToolBar
    ''' <summary>
    ''' Navigator rows from mode 3; a non-Nothing value here is what lets LoadBeneficiaryFirmNumber
    ''' mark firms.
    ''' </summary>
    Dim _dtLDBeneficiarymst As DataTable
    Dim _dtviewdtl As DataTable
    Dim _FncLib As LDcommonFunctions
    Dim _dtLDBeneficiaryAccDtls As DataTable
    ''' <summary>
    ''' Set to FORMEDIT when the user confirms editing.
    ''' </summary>
    Private _nFlag As String
    ''' <summary>
    ''' LDML_Id of the record most recently shown by BindMasterDetails.
    ''' </summary>
    Private _StrOldUniqueId As String
    ''' <summary>
    ''' Firm list bound to grConFirmNumber; its first column is matched against account details, and
    ''' its Eliminate column is set to flag matches.
    ''' </summary>
    Private _dtFirmname As DataTable
#End Region

    ''' <summary>
    ''' Rebinds the full firm list, then sets Eliminate to 1 on each firm linked to the given
    ''' beneficiary, and shows that beneficiary's Firm_No in CmbFirmName.
    ''' </summary>
    Private Sub LoadBeneficiaryFirmNumber(ByVal StrFirmnumber As String, Optional ByVal StrUniqueID As String = Nothing)
        Try
            Dim _dtFirmnumber As DataTable
            Dim _StrGetValuesFirmnumber As String = ""

            Dim _LDAuthentication As String = ""
            Dim _dtLDAuthentication As DataTable

            ' Mode 1 returns the request for the full firm list.
            _StrGetValuesFirmnumber = _LD.getALLFirmnumber(UserLoginDetails.CompanyCode, 1, UserLoginDetails.UserId)
            _dtFirmname = getAuthentication(_StrGetValuesFirmnumber, UserLoginDetails.ServerName, UserLoginDetails.DatabaseName, UserLoginDetails.ModuleConnections(0), _LDAuthentication, UserLoginDetails.UserId)
            grConFirmNumber.DataSource = _dtFirmname

            If StrFirmnumber <> "" Then
                Dim ldbeneficairyvalues As String = ""
                Dim firmnumbervalue As String = ""
                Dim i As Integer

                ' Skips marking until the navigator data has been loaded.
                If _dtLDBeneficiarymst IsNot Nothing Then
                    ldbeneficairyvalues = _LD.getLDBeneficiary(UserLoginDetails.CompanyCode, 1, StrFirmnumber, "", StrUniqueID, UserLoginDetails.UserId)
                    _dtLDBeneficiaryAccDtls = getAuthentication(ldbeneficairyvalues, UserLoginDetails.ServerName, UserLoginDetails.DatabaseName, UserLoginDetails.ModuleConnections(0), firmnumbervalue, UserLoginDetails.UserId)
                    If _dtLDBeneficiaryAccDtls IsNot Nothing Then
                        If _dtLDBeneficiaryAccDtls.Rows.Count <> 0 Then
                            Dim intcount As Integer = _dtLDBeneficiaryAccDtls.Rows.Count
                            For i = 0 To intcount
                                ' Eliminate stores decimals: checked is 1, unchecked is 0, and a
                                ' null cell is drawn grayed.
                                With RepositoryItemCheckEdit2
                                    .ValueChecked = 1D
                                    .ValueUnchecked = 0D
                                    .ValueGrayed = 0D
                                    .NullStyle = DevExpress.XtraEditors.Controls.StyleIndeterminate.Grayed
                                    .NullText = 0D
                                End With
                                ' Inner join of firm rows to detail rows, matching column 0 with
                                ' FNO_10, keeping the firm row. Example: a firm whose first cell
                                ' is "F01" and a detail row whose FNO_10 is "F01" give that firm
                                ' row once. The keys are Objects, so both sides must hold values
                                ' of the same type to be equal.
                                Dim firmnumberhashcode = (From t As DataRow In _dtFirmname.Rows Select t).Join(_dtLDBeneficiaryAccDtls.AsEnumerable(), Function(r) r(0), Function(j) j("FNO_10"), Function(r, j) r)

                                For Each row In firmnumberhashcode.ToList()
                                    ' Firms with no matching detail row keep their existing
                                    ' Eliminate value.
                                    row("Eliminate") = 1
                                Next

                                grConFirmNumber.DataSource = _dtFirmname

                                grVwFirmNumber.Columns("Eliminate").ColumnEdit = RepositoryItemCheckEdit2
                            Next

                            ' Clearing the text first means the next assignment always changes it,
                            ' even when the firm is the same.
                            CmbFirmName.Text = ""
                            CmbFirmName.Text = _dtLDBeneficiaryAccDtls.Rows(0)("Firm_No").ToString.Trim
                        End If
                    End If
                End If
            End If
        Catch ex As Exception
            HandleException(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Mode 2 with empty filters loads every beneficiary row for the details grid.
    ''' </summary>
    Private Sub LoadBeneficiaryMaster()
        Try
            Dim ldBeneficiaryMasterData As String = ""
            Dim _dtLDAuthentication As DataTable
            Dim _LDAuthentication As String = ""
            ldBeneficiaryMasterData = _LD.getLDBeneficiary(UserLoginDetails.CompanyCode, 2, "", "", "", UserLoginDetails.UserId)
            _dtviewdtl = getAuthentication(ldBeneficiaryMasterData, UserLoginDetails.ServerName, UserLoginDetails.DatabaseName, UserLoginDetails.ModuleConnections(0), _LDAuthentication, UserLoginDetails.UserId)
            If _dtviewdtl IsNot Nothing Then
                grConBeneficiaryDetails.DataSource = _dtviewdtl
                FocusedRowIndicator(grVwBenefiaryAcc)
            End If

        Catch ex As Exception
            HandleException(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Mode 3 fills the navigator and the table that LoadBeneficiaryFirmNumber depends on.
    ''' </summary>
    Private Sub loadLDBeneficiaryNavigator()
        Try
            Dim LDBeneficiaryNavigatordata As String = ""
            Dim _dtLDAuthentication As DataTable
            Dim _LDAuthentication As String = ""

            LDBeneficiaryNavigatordata = _LD.getLDBeneficiary(UserLoginDetails.CompanyCode, 3, "", "", "", UserLoginDetails.UserId)
            _dtLDBeneficiarymst = getAuthentication(LDBeneficiaryNavigatordata, UserLoginDetails.ServerName, UserLoginDetails.DatabaseName, UserLoginDetails.ModuleConnections(0), _LDAuthentication, UserLoginDetails.UserId)
            dnFillDisplay.DataSource = _dtLDBeneficiarymst

        Catch ex As Exception
            HandleException(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Loads one beneficiary with mode 2, filtered by firm number, segment and description, and
    ''' copies its first row into the edit fields.
    ''' </summary>
    Private Sub BindMasterDetails(ByVal StrAccountDesc As String, ByVal Strfirmnumber As String, ByVal strsegment As String)
        Try
            Dim ldBeneficiaryDisplayData As String = ""
            Dim _dtLDAuthentication As DataTable
            Dim _LDAuthentication As String = ""
            Dim strProductCategory As String = ""


            ldBeneficiaryDisplayData = _LD.getLDBeneficiary(UserLoginDetails.CompanyCode, 2, Strfirmnumber, strsegment, StrAccountDesc, UserLoginDetails.UserId)
            Dim dtacc As New DataTable
            dtacc = getAuthentication(ldBeneficiaryDisplayData, UserLoginDetails.ServerName, UserLoginDetails.DatabaseName, UserLoginDetails.ModuleConnections(0), _LDAuthentication, UserLoginDetails.UserId)
            ' Only the first returned row is used. If there are no rows, the fields keep their
            ' current values.
            If dtacc.Rows.Count > 0 Then
                _StrOldUniqueId = dtacc.Rows(0)("LDML_Id").ToString.Trim
                cTxtBeneficiaryId.Text = dtacc.Rows(0)("LDML_Ben_Code").ToString.Trim
                cTxtBenCode.Text = dtacc.Rows(0)("LDML_LLI_Code").ToString.Trim
                cTxtAccDescription.Text = dtacc.Rows(0)("LDML_Description").ToString.Trim
                CmbSegmentSelection.Text = dtacc.Rows(0)("LDML_Segment").ToString.Trim
                strProductCategory = dtacc.Rows(0)("product_category").ToString.Trim
                LeProductCategory.Text = strProductCategory
                LeMarginExchange.Text = dtacc.Rows(0)("LDML_MarginExchangeQuoted").ToString.Trim
                ' The checkbox gets the control's CanSelect value, or its negation when the stored
                ' flag reads "False".
                ChkMarginAcc.EditValue = IIf(dtacc.Rows(0)("LDML_MarginAbleAccount").ToString.Trim = "False", Not ChkMarginAcc.CanSelect(), ChkMarginAcc.CanSelect())
                ' A blank NBFC value leaves the checkbox as it was.
                If dtacc.Rows(0)("LDML_NBFC_Approved").ToString.Trim <> "" Then
                    ChkNBFCApproved.Checked = IIf(dtacc.Rows(0)("LDML_NBFC_Approved").ToString.Trim = "YES", CheckState.Checked, CheckState.Unchecked)
                End If
                ' Any value other than "YES" (in any case) clears the box, including blank.
                ChkPledgeAccount.Checked = IIf(dtacc.Rows(0)("LDML_PledgeAccount").ToString = "YES", CheckState.Checked, CheckState.Unchecked)
                chkCMaccount.Checked = IIf(dtacc.Rows(0)("Ldml_CMA").ToString = "YES", CheckState.Checked, CheckState.Unchecked)

            End If
        Catch ex As Exception
            HandleException(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' After the user confirms, switches the form to edit mode and loads the first navigator record
    ''' into the fields and the firm grid.
    ''' </summary>
    Private Sub FnEditLDBeneficirySetup()
        Try
            If DevExpress.XtraEditors.XtraMessageBox.Show("Do you want to change the firm number?", "Edit Control", MessageBoxButtons.YesNo) = DialogResult.Yes Then

                ' While editing, the firm marks stay read-only.
                grVwFirmNumber.Columns("Eliminate").OptionsColumn.AllowEdit = False
                _nFlag = FORMEDIT
                dnFillDisplay.Enabled = True
                grConBeneficiaryDetails.Enabled = True
                _FncLib.LD_EnableChange(Me, False)
                ' If the navigator is empty, the fields are not loaded, but the toolbar still
                ' switches to edit.
                If _dtLDBeneficiarymst.Rows.Count > 0 Then
                    ' LDML_Ben_Code is passed in the firm-number position and LDML_Description in
                    ' the description position.
                    BindMasterDetails(CStr(_dtLDBeneficiarymst.Rows(0)("LDML_Description")), CStr(_dtLDBeneficiarymst.Rows(0)("LDML_Ben_Code")), CStr(_dtLDBeneficiarymst.Rows(0)("LDML_Segment")))
                    ' The description is passed as the unique ID filter for the account-detail
                    ' lookup.
                    LoadBeneficiaryFirmNumber(CStr(_dtLDBeneficiarymst.Rows(0)("LDML_Ben_Code")), CStr(_dtLDBeneficiarymst.Rows(0)("LDML_Description")))
                End If
                _ToolbarFunctions.LD_EnableDisableToolBar(LDBarManager, CMDLDEDIT)
            End If
        Catch ex As Exception
            HandleException(ex, Me)
        End Try
    End Sub
End Class
