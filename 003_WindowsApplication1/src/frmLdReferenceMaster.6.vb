' Holds part of the reference master form: the checks a record must pass before it is saved, the
' query strings for the display grid and the firm picker, and the handlers that move to a record
' when the user focuses or clicks a grid row. ValidateControls reads the editors from top to
' bottom and stops at the first failure. Grid navigation passes a row filter plus a reference code
' to FindIndex, from both the all-data grid and the firm details grid. Option Compare Text makes
' every String comparison done with = or <> in this file case-insensitive, while
' .Equals(String.Empty) and StartsWith stay case-sensitive.
Option Compare Text
Imports System.Transactions
Imports TORVEDOR.LD
Imports DevExpress.XtraEditors
Imports DevExpress.XtraBars
Imports DevExpress.XtraRichEdit.Commands
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraEditors.Repository
Imports static_data
Imports WindowsApplication1.LDDBCommon
Imports TORVEDOR
Partial Public Class frmLdReferenceMaster
    Inherits FrmLdBase
    Implements IZensatroOperation, IOperationRole

#Region " Functions / Sub-routines "
    ''' <summary>
    ''' Checks run in a fixed order and stop at the first failure. Most failures show a tooltip
    ''' beside the offending control and return False. The FATCA and permanent-address blocks use a
    ''' message box and Exit Function, which also returns False, the default for a Boolean function.
    ''' CheckCodeExist can also return False with no tooltip raised here.
    ''' </summary>
    Private Function ValidateControls() As Boolean
        If chkCboEditFirmNo.Text.Trim.Equals(String.Empty) Then
            moCcmTooltip.ShowToolTip(chkCboEditFirmNo, "Firm Code field is mandatory", SystemIcons.Exclamation.ToBitmap, DevExpress.Utils.ToolTipLocation.LeftCenter, True)
            Return False
        End If

        If ctxtReferenceCode.Text.Trim.Equals(String.Empty) Then
            moCcmTooltip.ShowToolTip(ctxtReferenceCode, "Reference Code field is mandatory", SystemIcons.Exclamation.ToBitmap, DevExpress.Utils.ToolTipLocation.LeftCenter, True)
            Return False
        ElseIf ctxtReferenceCode.Text.StartsWith(" ") Then
            moCcmTooltip.ShowToolTip(ctxtReferenceCode, "First Char in Text can not be Blank..", SystemIcons.Exclamation.ToBitmap, DevExpress.Utils.ToolTipLocation.LeftCenter, True)
            Return False
        ElseIf Not CheckCodeExist(Nothing) Then
            Return False
        ElseIf ctxtReferenceName.Text.Trim.Equals(String.Empty) Then
            moCcmTooltip.ShowToolTip(ctxtReferenceName, "Reference Name field is mandatory", SystemIcons.Exclamation.ToBitmap, DevExpress.Utils.ToolTipLocation.LeftCenter, True)
            Return False
        ElseIf ctxtReferenceName.Text.StartsWith(" ") Then
            moCcmTooltip.ShowToolTip(ctxtReferenceName, "First Char in Text can not be Blank..", SystemIcons.Exclamation.ToBitmap, DevExpress.Utils.ToolTipLocation.LeftCenter, True)
            Return False
        ElseIf Not CheckPAN_valid(ctxtpanNo.Text.Trim()) Then
            moCcmTooltip.ShowToolTip(ctxtpanNo, "Invalid PAN Number.", Nothing, DevExpress.Utils.ToolTipLocation.LeftCenter, True)
            Return False
        End If
        ' Non-foreign records must have a PAN, and foreign nationals must have a Reference ID
        ' instead. Because of Option Compare Text, a status of "Foreign National" in any casing
        ' matches.
        If Not leResidentialStatus.Text = "FOREIGN NATIONAL" Then
            If ctxtpanNo.Text.Trim.Equals(String.Empty) Then
                moCcmTooltip.ShowToolTip(ctxtpanNo, "PAN field is mandatory", SystemIcons.Exclamation.ToBitmap, DevExpress.Utils.ToolTipLocation.LeftCenter, True)
                Return False
            End If
        End If
        If leResidentialStatus.Text = "FOREIGN NATIONAL" Then
            If ctxtReferenceID.Text.Trim.Equals(String.Empty) Then
                moCcmTooltip.ShowToolTip(ctxtReferenceID, "Reference ID field is mandatory", SystemIcons.Exclamation.ToBitmap, DevExpress.Utils.ToolTipLocation.LeftCenter, True)
                Return False
            End If
        End If
        ' When the PAN equals this literal value, the address proof, age proof, occupation, email
        ' and permanent-address checks below are all skipped.
        If Not ctxtpanNo.Text.Trim = "BKIPD0876D" Then
            If leAddressProof.Text.Trim.Equals(String.Empty) Then
                moCcmTooltip.ShowToolTip(leAddressProof, "Address Proof field is mandatory", SystemIcons.Exclamation.ToBitmap, DevExpress.Utils.ToolTipLocation.LeftCenter, True)
                Return False
            ElseIf ctxtAgeProof.Text.Trim.Equals(String.Empty) Then
                moCcmTooltip.ShowToolTip(ctxtAgeProof, "Age Proof field is mandatory", SystemIcons.Exclamation.ToBitmap, DevExpress.Utils.ToolTipLocation.LeftCenter, True)
                Return False
            ElseIf leOccupation.Text.Trim.Equals(String.Empty) Then
                moCcmTooltip.ShowToolTip(leOccupation, "Occupation field is mandatory", SystemIcons.Exclamation.ToBitmap, DevExpress.Utils.ToolTipLocation.LeftCenter, True)
                Return False
            End If
        End If
        ' When the gcDailyEntryMasterFields flag is True, a Director ID must be present.
        If gcDailyEntryMasterFields = True Then
            If ctxtDirectorId.Text.Trim.Equals(String.Empty) Then
                moCcmTooltip.ShowToolTip(ctxtDirectorId, "Director ID field is mandatory", SystemIcons.Exclamation.ToBitmap, DevExpress.Utils.ToolTipLocation.LeftCenter, True)
                Return False
            End If
        End If
        If Not CheckForAddressIndex(ctxtAdd1, ctxtAdd2, ctxtAdd3) Then
            Return False
        End If

        Dim obj As New LDcommonFunctions
        ' The same PAN literal skips the email check. Otherwise an address that LD_EmailCheck
        ' rejects blocks the save.
        If Not ctxtpanNo.Text.Trim = "BKIPD0876D" Then
            If Not obj.LD_EmailCheck(ctxtEmailId.Text.Trim(), False) Then
                moCcmTooltip.ShowToolTip(ctxtEmailId, "Enter proper Email id", Nothing, DevExpress.Utils.ToolTipLocation.LeftCenter, True)
                Return False
            End If
        End If
        'If Address is blank then there is no need to validate pincode
        If ctxtAdd1.Text.Trim <> "" And ctxtAdd2.Text.Trim <> "" Then
            If Not PinCodeValidation(ntxtPinCode) Then Return False
        End If

        ' There are five FATCA tax residence slots, and a filled residence needs either a taxpayer
        ' ID or a reason. Because this is one ElseIf chain, only the first failing slot is
        ' reported. For example, if residence 2 is filled but ID 2 and reason 2 are blank, the
        ' message shows and the function returns False. The "Reason2" remark checks are reached
        ' only after all five slots pass.
        If leFatcaTaxResidence1.Text.Trim <> "" And ctxtFatcaTaxPayID1.Text.Trim = "" And leTaxPayReason1.Text.Trim = "" Then
            Dim result As DialogResult = XtraMessageBox.Show("Atleast Any one of the Tax Payer Id and Payer ID not available reason should present as mandatory", "Validation Error")
            Exit Function

        ElseIf leFatcaTaxResidence2.Text.Trim <> "" And ctxtFatcaTaxPayID2.Text.Trim = "" And leTaxPayReason2.Text.Trim = "" Then
            Dim result As DialogResult = XtraMessageBox.Show("Atleast Any one of the Tax Payer Id and Payer ID not available reason should present as mandatory", "Validation Error")
            Exit Function
        ElseIf leFatcaTaxResidence3.Text.Trim <> "" And ctxtFatcaTaxPayID3.Text.Trim = "" And leTaxPayReason3.Text.Trim = "" Then
            Dim result As DialogResult = XtraMessageBox.Show("Atleast Any one of the Tax Payer Id and Payer ID not available reason should present as mandatory", "Validation Error")
            Exit Function
        ElseIf leFatcaTaxResidence4.Text.Trim <> "" And ctxtFatcaTaxPayID4.Text.Trim = "" And leTaxPayReason4.Text.Trim = "" Then
            XtraMessageBox.Show("Atleast Any one of the Tax Payer Id and Payer ID not available reason should present as mandatory", "Validation Error")
            Exit Function
        ElseIf leFatcaTaxResidence5.Text.Trim <> "" And ctxtFatcaTaxPayID5.Text.Trim = "" And leTaxPayReason5.Text.Trim = "" Then
            Dim result As DialogResult = XtraMessageBox.Show("Atleast Any one of the Tax Payer Id and Payer ID not available reason should present as mandatory", "Validation Error")
            Exit Function
        ElseIf leTaxPayReason1.Text.Trim = "Reason2" And ctxtFatcaTaxpay1remark.Text.Trim = "" Then
            Dim result As DialogResult = XtraMessageBox.Show("If Tax Payer Reason is reason 2 then Tax Payer re mark is mendatory", "Validation Error")
            Exit Function
        ElseIf leTaxPayReason2.Text.Trim = "Reason2" And ctxtFatcaTaxpay2remark.Text.Trim = "" Then
            Dim result As DialogResult = XtraMessageBox.Show("If Tax Payer Reason is reason 2 then Tax Payer re mark is mendatory", "Validation Error")
            Exit Function
        ElseIf leTaxPayReason3.Text.Trim = "Reason2" And ctxtFatcaTaxpay3remark.Text.Trim = "" Then
            Dim result As DialogResult = XtraMessageBox.Show("If Tax Payer Reason is reason 2 then Tax Payer re mark is mendatory", "Validation Error")
            Exit Function
        ElseIf leTaxPayReason4.Text.Trim = "Reason2" And ctxtFatcaTaxpay4remark.Text.Trim = "" Then
            Dim result As DialogResult = XtraMessageBox.Show("If Tax Payer Reason is reason 2 then Tax Payer re mark is mendatory", "Validation Error")
            Exit Function
        ElseIf leTaxPayReason5.Text.Trim = "Reason2" And ctxtFatcaTaxpay5remark.Text.Trim = "" Then
            Dim result As DialogResult = XtraMessageBox.Show("If Tax Payer Reason is reason 2 then Tax Payer re mark is mendatory", "Validation Error")
            Exit Function
        End If

        'Pop up message if permanent address is blank for newly created client
        Dim bool As DialogResult
        ' All five permanent-address fields must be filled, including a state selected in
        ' lePerState. Any single blank stops the save.
        If Not ctxtpanNo.Text.Trim = "BKIPD0876D" Then
            If ctxtPerAdd1.Text = "" Or ctxtPerCity.Text = "" Or ctxtPerCountry.Text = "" Or ntxtPerPinCode.Text = "" Or lePerState.EditValue = Nothing Then
                XtraMessageBox.Show("Permanent Address is madatory fields for NEW Client Please do you Account Opening Form", "Attention")
                Exit Function
            End If
        End If
        ' Today is formatted and parsed back, giving today's date at midnight. A birth date after
        ' that, such as tomorrow, asks for confirmation. Since this is the last check, OK gives
        ' the same result as falling through, and Cancel rejects the save.
        If dtxtDateOfBirth.DateTime > CDate(Format(Today, "dd/MMM/yyyy")) Then
            bool = XtraMessageBox.Show("Date of Birth is Greator than Todays Date. You SURE WANT TO CONTINUE", " PLEASE CONFIRM FOR " & Me.Text, MessageBoxButtons.OKCancel)
            If bool = Windows.Forms.DialogResult.OK Then
                Return True
            Else
                Return False
            End If
        End If

        Return True
    End Function
    ''' <summary>
    ''' Query mode 3 maps to getLDReferenceMaster mode 4. Every other value maps to mode 1,
    ''' including the default of 2.
    ''' </summary>
    Public Overrides Function GetDisplayQuery(Optional ByVal lnQuerySeq As Integer = 2) As String
        If lnQuerySeq.Equals(3) Then
            GetDisplayQuery = getLDReferenceMaster(LDConnection, 4, "", "", LDSession)
        Else
            GetDisplayQuery = getLDReferenceMaster(LDConnection, 1, "", "", LDSession)
        End If
    End Function
    ''' <summary>
    ''' The body is empty, so the function returns Nothing.
    ''' </summary>
    Public Overrides Function GetOrderBy() As String
    End Function
    ''' <summary>
    ''' The base class loads the grid first, and then the column widths are fitted to the loaded
    ''' data.
    ''' </summary>
    Public Overrides Sub GetAllData()
        MyBase.GetAllData()
        grVWAllData.BestFitColumns()
    End Sub
    ''' <summary>
    ''' Relies on a data row being focused. The firm number becomes a row filter, and the row's
    ''' reference code is passed alongside it.
    ''' </summary>
    Public Overrides Sub FocusRowChanged(ByVal e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs)
        Dim ldrFocus As DataRow = grVWAllData.GetFocusedDataRow()
        Dim lcCompany As String
        lcCompany = LoginCompany.Substring(0, 4)
        Dim lcValue As String = ldrFocus("firm_no").ToString
        Dim lcValue1 As String = ldrFocus("reference_code").ToString
        FindIndex(String.Format("firm_no = '{0}'", lcValue), lcValue1, True, True)

    End Sub
    ''' <summary>
    ''' Mode 3 of getLDReferenceMaster supplies the firm list for the checked combo, with firm_no as
    ''' the checked column.
    ''' </summary>
    Public Overrides Sub FillDNFillDisplay()
        Dim dt As String
        dt = getLDReferenceMaster(LDConnection, 3, "", "", LDSession)
        Dim mcCheckedItems As String() = {"firm_no"}
        FillDNFillDisplay(dt, mcCheckedItems, chkCboEditFirmNo, LDSession)
    End Sub
    ''' <summary>
    ''' Keystrokes in the reference code box are screened by moCcmValidation.ValidateSpecialChars
    ''' before they reach the editor.
    ''' </summary>
    Private Sub ctxtReferenceCode_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles ctxtReferenceCode.KeyPress
        moCcmValidation.ValidateSpecialChars(e, , True, False)
    End Sub
    ''' <summary>
    ''' Runs after the form closes. It finalizes and disposes the form, then closes the connection
    ''' held in LDConnection.gcConn last.
    ''' </summary>
    Private Sub frmLdBillingData_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Me.Finalize()
        GC.Collect()
        GC.SuppressFinalize(Me)
        Me.Dispose(True)
        LDConnection.gcConn.Close()
    End Sub
    Private Sub frmLdReferenceMaster_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call LoadNewBlock()
    End Sub

    ''' <summary>
    ''' Negative row handles are ignored, which in the DevExpress grid covers group and new-item
    ''' rows. Rows with a null reference code are ignored, and so are clicks while the form is in
    ''' insert or delete-under mode.
    ''' </summary>
    Private Sub grVwFirmDetails_RowClick(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Grid.RowClickEventArgs) Handles grVwFirmDetails.RowClick
        If e.RowHandle < 0 Then
            Exit Sub
        End If
        If grVwFirmDetails.GetRowCellValue(e.RowHandle, "reference_code").Equals(System.DBNull.Value) Then
            Exit Sub
        End If
        If mCucat = constInsert Or mCucat = constDelunder Then Exit Sub

        Dim lcValue = grVwFirmDetails.GetRowCellValue(e.RowHandle, "reference_code")
        Dim lcValue1 As String = ctxtReferenceCode.Text
        ' This is the reverse of FocusRowChanged. The filter is built from the code currently in
        ' the text box, and the clicked row's code is passed as the second argument.
        FindIndex(String.Format("reference_code = '{0}'", lcValue1), lcValue, False, True)
    End Sub
    Private Sub ctxtEmailId_InvalidValue(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.InvalidValueExceptionEventArgs) Handles ctxtEmailId.InvalidValue
        ' Setting Ignore suppresses the editor's own error handling so that the tooltip below is
        ' shown instead.
        e.ExceptionMode = DevExpress.XtraEditors.Controls.ExceptionMode.Ignore
        If sender.Equals(ctxtEmailId) Then moCcmTooltip.ShowToolTip(ctxtEmailId, "Provide proper Email Address", Nothing, DevExpress.Utils.ToolTipLocation.LeftCenter, False)
    End Sub
    Private Sub leDesignation_HandleCreated(ByVal sender As Object, ByVal e As System.EventArgs) Handles leDesignation.HandleCreated
        Dim mlColumn As String = ""
        Dim mlreturn As String = ""
        Try
            ' The lookup is loaded only while it has no data source. If the handle is created
            ' again, this guard stops a second query and a duplicate Designation column.
            If leDesignation.Properties.DataSource Is Nothing Then
                mlColumn = getDesignation(LDConnection, 1, LDSession)
                With leDesignation
                    ' Designation serves as both the display member and the value member, so the
                    ' stored value is the designation text itself.
                    .Properties.DataSource = GetLookupTable(mlColumn, LDDbUser, LDDbHost, LDDbList(0), mlreturn, LDSession).DefaultView
                    .Properties.ShowPopupShadow = False
                    .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                    ' The popup never opens. Entry works by auto-complete typing, and Space is the
                    ' close-up key.
                    .Properties.ShowDropDown = DevExpress.XtraEditors.Controls.ShowDropDown.Never
                    .Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)
                    .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Designation", 40, "Designation"))
                    .Properties.DisplayMember = "Designation"
                    .Properties.ValueMember = "Designation"
                    .Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
                End With
            End If
        Catch ex As Exception
            ' Any failure while loading goes to OraDBErrHandler and leaves the lookup without
            ' data.
            OraDBErrHandler(ex, Nothing)
        End Try
    End Sub
    ''' <summary>
    ''' This handler is shared by the Unique ID and Director ID boxes. A key is kept if either
    ''' ValidateCharacter or ValidateNumber accepts it, and otherwise it is swallowed by setting
    ''' Handled.
    ''' </summary>
    Private Sub ctxtDirectorId_KeyPress_1(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles ctxtUniqueId.KeyPress, ctxtDirectorId.KeyPress
        If Not moCcmValidation.ValidateCharacter(e, False, True) Then
            If Not moCcmValidation.ValidateNumber(e, False, True) Then
                e.Handled = True
            End If
        End If
    End Sub
#End Region


#Region " Button Toolbar event "
    ''' <summary>
    ''' This method has no Handles clause, so it runs only if it is attached with AddHandler. It
    ''' refreshes the billing frequency.
    ''' </summary>
    Private Sub leBillFreq_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        RefreshBillFrequency()
    End Sub
#End Region


End Class
