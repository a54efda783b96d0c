' Event handlers for a debarred-entity form: they check each field as focus leaves it, look up
' client data by PAN or client code to prefill the form, and load the firm list, the navigator
' source and the summary grid. All data comes from tables reached through the cmldlink database
' link. Most checks depend on the shared mcUserAction flag ("R" skips them, "I" and "U" enable
' some) and on the text of cmbDebActionBy, which decides which fields are required. A PAN or
' client code entry drives GetClientDetails, which overwrites the name, address, contact, bank and
' birth-date fields from the first matching row. Option Compare Text makes every string = and <>
' comparison here case-insensitive, so "regulatory" matches "Regulatory".
Option Compare Text

Imports System.ComponentModel
Imports DevExpress.Utils

Partial Public Class frmLDDebarredEntityMaster
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Refuses a blank name unless the action is "R", then cancels if the name is already stored.
    ''' Quote doubling turns O'Neil into 'O''Neil' inside the SQL literal, so the apostrophe does
    ''' not end the string early.
    ''' </summary>
    Private Sub cTxtEntityName_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)
        Dim strError As String
        Dim strSQL As String
        Dim dtExist As DataTable
        Try
            e.Cancel = False
            If cTxtEntityName.Text = "" And mcUserAction <> "R" Then
                Call moccmToolTip.ShowToolTip(cTxtEntityName, "Entity Name Cannot be Empty", System.Drawing.SystemIcons.Exclamation.ToBitmap, ToolTipLocation.BottomLeft, True)
                e.Cancel = True
                ' Returning here skips the database lookup when the name is blank.
                Return
            End If

            strError = ""
            strSQL = ""
            strSQL = "select caccountname  from tbldebarredentity@cmldlink where caccountname = '" & Replace(cTxtEntityName.Text, "'", "''") & "'"

            dtExist = ModDataCall.LD_DataTable(strSQL, gcUserId, gcUserPass, gcDataString(0), strError)

            Dim toCount As Integer = dtExist.Rows.Count
            ' Any returned row means the name already exists. With no rows, e.Cancel stays False
            ' and focus may move on.
            If toCount.ToString() > 0 Then
                DevExpress.XtraEditors.XtraMessageBox.Show("Entity Name Already Exist.", "ZENSATRO -Debarred Entity Master", MessageBoxButtons.OK)
                e.Cancel = True
            End If
        Catch ex As Exception
            ' Exceptions, including a failed lookup, go to CatchOperations, and e.Cancel keeps
            ' whatever was set before the failure.
            CatchOperations(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Requires a start date unless the action is "R". When both dates are filled, a start later
    ''' than the end is refused. Equal dates pass because Compare returns 0. Example: start 10/05
    ''' and end 09/05 give Compare &gt; 0, so the tooltip shows and focus stays.
    ''' </summary>
    Private Sub DtStartDate_Validating(sender As Object, e As CancelEventArgs) Handles DtStartDate.Validating

        Try
            If DtStartDate.Text = "" And mcUserAction <> "R" Then
                Call moccmToolTip.ShowToolTip(DtStartDate, "Please Enter Start Date", System.Drawing.SystemIcons.Exclamation.ToBitmap, ToolTipLocation.BottomLeft, True)
                e.Cancel = True
            End If


            If (DtStartDate.Text <> "" And DtEndDate.Text <> "") Then
                If DateTime.Compare(DtStartDate.DateTime, DtEndDate.DateTime) > 0 Then
                    Call moccmToolTip.ShowToolTip(DtStartDate, "Start Date should be less than End date .", System.Drawing.SystemIcons.Exclamation.ToBitmap, ToolTipLocation.BottomLeft, True)
                    e.Cancel = True
                End If
            End If


        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try

    End Sub

    ''' <summary>
    ''' Mirrors the start-date check from the end-date side, so a reversed pair is caught whichever
    ''' date field the user leaves last.
    ''' </summary>
    Private Sub DtEndDate_Validating(sender As Object, e As CancelEventArgs) Handles DtEndDate.Validating
        Try
            If DtEndDate.Text = "" And mcUserAction <> "R" Then
                Call moccmToolTip.ShowToolTip(DtEndDate, "Please Enter End Date", System.Drawing.SystemIcons.Exclamation.ToBitmap, ToolTipLocation.BottomLeft, True)
                e.Cancel = True
            End If

            If (DtStartDate.Text <> "" And DtEndDate.Text <> "") Then
                If DateTime.Compare(DtEndDate.DateTime, DtStartDate.DateTime) < 0 Then
                    Call moccmToolTip.ShowToolTip(DtEndDate, "End date should be greater than End Date", System.Drawing.SystemIcons.Exclamation.ToBitmap, ToolTipLocation.BottomLeft, True)
                    e.Cancel = True
                End If
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Blank names are refused only while inserting ("I") or updating ("U"). The duplicate lookup
    ''' runs only when lbIsSave is True. A match shows a message but does not set e.Cancel, so it
    ''' warns without holding focus.
    ''' </summary>
    Private Sub cTxtEntityName_Validating_1(sender As Object, e As CancelEventArgs) Handles cTxtEntityName.Validating

        If cTxtEntityName.Text = "" And (mcUserAction = "I" Or mcUserAction = "U") Then
            Call moccmToolTip.ShowToolTip(cTxtEntityName, "Entity Name Cannot be left Blank.", System.Drawing.SystemIcons.Exclamation.ToBitmap, ToolTipLocation.BottomLeft, True)
            e.Cancel = True
        End If

        If lbIsSave = True And cTxtEntityName.Text <> "" Then
            Dim strsql As String
            Dim dt As New DataTable

            strsql = ""
            strsql = " select caccountname from tbldebarredentity@cmldlink where caccountname='" & Replace(cTxtEntityName.Text, "'", "''") & "'"
            dt = GetDataTable(strsql)
            ' A Nothing result from GetDataTable is treated as no duplicate and lets focus leave.
            If dt Is Nothing Then
                e.Cancel = False
                Exit Sub
            Else
                If dt.Rows.Count > 0 Then
                    DevExpress.XtraEditors.XtraMessageBox.Show("Entity Name Exist.", "ZENSATRO_Debarred")
                    Return
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' One key filter is shared by four text boxes. Each control's Properties.Tag is passed with
    ''' the typed character to clsValidate.CustomValidationRule.Validate, so the allowed input is
    ''' chosen per control through its tag. The sender is used late-bound, so every attached control
    ''' must expose Properties.Tag.
    ''' </summary>
    Private Sub cTxtPinCode_KeyPress(sender As Object, e As KeyPressEventArgs) Handles cTxtTelephoneNo2.KeyPress, cTxtMobileNo.KeyPress, cTxtPinCode.KeyPress, cTxtFirstName.KeyPress
        Dim flgvalidate As Boolean
        Dim CTXTValidate As New clsValidate.CustomValidationRule


        flgvalidate = CTXTValidate.Validate(sender, e.KeyChar, sender.properties.tag, "Validation", True)

        ' When the rule rejects the key, the event's KeyChar is overwritten so the typed character
        ' is not kept.
        If flgvalidate = False Then
            e.KeyChar = ""
        End If
    End Sub

    ''' <summary>
    ''' Under Internal Risk Assessment a blank PAN holds focus and clears the prefilled client
    ''' fields through GetBlankClDetails. Any non-blank PAN outside action "R" prefills the form in
    ''' two steps: GetClientDetails fills personal, address and bank data, then a second lookup
    ''' fills the client code and PAN name.
    ''' </summary>
    Private Sub cTxtPan_Validating(sender As Object, e As CancelEventArgs) Handles cTxtPan.Validating

        Try
            If cTxtPan.Text = "" And mcUserAction <> "R" And cmbDebActionBy.Text = "Internal Risk Assessment" Then
                Call moccmToolTip.ShowToolTip(cTxtPan, "Please Enter PAN NUMBER", System.Drawing.SystemIcons.Exclamation.ToBitmap, ToolTipLocation.BottomLeft, True)
                e.Cancel = True
                GetBlankClDetails()
            ElseIf (cTxtPan.Text <> "" And mcUserAction <> "R") Then
                ' Passing Nothing as the client code makes GetClientDetails filter by PAN, because
                ' VB treats Nothing as equal to "".
                Call GetClientDetails(cTxtPan.Text.Trim(), Nothing)

                ' Code added to Populate Clientcode and ClientName for validate of pan from screen

                Dim strSqlSel As String = ""
                Dim dt As New DataTable
                ' The optimizer hints ask Oracle for hash joins on the linked tables. Rows must
                ' match on code, firmnumber and oowncode together.
                strSqlSel += "  select /*+ use_hash(ldfibs@cmldlink) ,use_hash(accountaddressdetail@cmldlink) */"
                strSqlSel += "  ldfibs.oowncode, ldfibs.fibsacct"
                strSqlSel += "  from ldfibs@cmldlink,accountaddressdetail@cmldlink"
                strSqlSel += "  where ldfibs.code = accountaddressdetail.code"
                strSqlSel += "  and ldfibs.firmnumber=accountaddressdetail.firmnumber"
                strSqlSel += "  and ldfibs.oowncode=accountaddressdetail.oowncode"
                strSqlSel += "  and accountaddressdetail.pangir = '" & Replace(cTxtPan.Text.Trim(), "'", "''") & "'"
                dt = GetDataTable(strSqlSel)
                ' Only the first row is used. With no row, the client code and PAN name keep
                ' whatever they held before.
                If dt.Rows.Count > 0 Then
                    cTxtClientcode.Text = dt.Rows(0).Item("oowncode").ToString
                    cTxtPanName.Text = dt.Rows(0).Item("fibsacct").ToString
                End If

            End If

        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Clears the fields that GetClientDetails and the PAN lookup fill, but leaves PAN, bank
    ''' account and birth date as they are.
    ''' </summary>
    Private Sub GetBlankClDetails()

        cTxtFirstName.Text = ""
        cTxtMiddleName.Text = ""
        cTxtLastName.Text = ""
        cTxtAddress.Text = ""
        cTxtAddress2.Text = ""
        cTxtAddress3.Text = ""
        LeCity.Text = ""
        ' City is cleared through both Text and EditValue, matching how GetClientDetails sets it.
        LeCity.EditValue = ""
        cTxtPinCode.Text = ""
        cTxtMobileNo.Text = ""
        cTxtTelephoneNo2.Text = ""


        cTxtClientcode.Text = ""
        cTxtPanName.Text = ""


    End Sub
    ''' <summary>
    ''' Prefills the form from the client address, bank and UCC tables, joined on firm and client
    ''' code. The query filters by client code when one is given, otherwise by trimmed PAN. Nothing
    ''' in either parameter counts as empty, since VB's = and &lt;&gt; treat Nothing and "" as
    ''' equal. Only the first matching row is used, and with no row the fields are left unchanged.
    ''' </summary>
    Private Sub GetClientDetails(Optional ByVal PanNumber As String = Nothing, Optional ByVal ClientCode As String = Nothing)
        Dim strPanSql As String = ""
        Dim dtCl As New DataTable

        If IsDBNull(PanNumber) Then
            DevExpress.XtraEditors.XtraMessageBox.Show("Pan Number cannot be left blank")
        Else

            strPanSql += " select accountaddressdetail.oowncode,"
            strPanSql += " accountaddressdetail.address1,"
            strPanSql += " accountaddressdetail.address2,"
            strPanSql += " accountaddressdetail.address3,"
            strPanSql += " accountaddressdetail.city,"
            strPanSql += " accountaddressdetail.pincode,"
            strPanSql += " accountaddressdetail.country,"
            strPanSql += " accountaddressdetail.mobile,"
            strPanSql += " accountaddressdetail.tel1,cfirstname,"
            strPanSql += " csecondname, clastname ,pangir,clientbank.bankaccountnumber,"
            strPanSql += " tblclientuccdetail.ddateofbirth "
            strPanSql += " from accountaddressdetail@cmldlink,clientbank@cmldlink,tblclientuccdetail@cmldlink"
            strPanSql += " where clientbank.firmnumber = accountaddressdetail.firmnumber"
            strPanSql += " and clientbank.oowncode = accountaddressdetail.oowncode"
            strPanSql += " and tblclientuccdetail.cclientcode = accountaddressdetail.oowncode"
            strPanSql += " and tblclientuccdetail.cfirmnumber = accountaddressdetail.firmnumber"

            ' Client code wins when both are passed; for example ("", "C01") filters on oowncode
            ' only. With both empty, no extra filter is added to the joins.
            If ClientCode <> "" Then
                strPanSql += " and accountaddressdetail.oowncode= '" & Replace(ClientCode, "'", "''") & "'"
            ElseIf PanNumber <> "" Then
                strPanSql += " and trim(accountaddressdetail.pangir)='" & Replace(PanNumber, "'", "''") & "'"
            End If


            dtCl = GetDataTable(strPanSql)
            If dtCl.Rows.Count > 0 Then
                cTxtFirstName.Text = dtCl.Rows(0).Item("cfirstname").ToString
                cTxtMiddleName.Text = dtCl.Rows(0).Item("csecondname").ToString
                cTxtLastName.Text = dtCl.Rows(0).Item("clastname").ToString

                cTxtAddress.Text = dtCl.Rows(0).Item("address1").ToString
                cTxtAddress2.Text = dtCl.Rows(0).Item("address2").ToString
                cTxtAddress3.Text = dtCl.Rows(0).Item("address3").ToString

                LeCity.Text = dtCl.Rows(0).Item("city").ToString
                LeCity.EditValue = dtCl.Rows(0).Item("city").ToString

                cTxtPinCode.Text = dtCl.Rows(0).Item("pincode").ToString
                cTxtMobileNo.Text = dtCl.Rows(0).Item("mobile").ToString
                cTxtTelephoneNo2.Text = dtCl.Rows(0).Item("tel1").ToString

                ' PAN is written back only in client-code mode, so a PAN the user typed is not
                ' replaced by the result of its own lookup.
                If ClientCode <> "" Then
                    cTxtPan.Text = dtCl.Rows(0).Item("pangir").ToString
                End If
                cTxtBankAcNo.Text = dtCl.Rows(0).Item("bankaccountnumber").ToString

                ' The birth date is assigned through Text, using the default string form of the
                ' row value.
                DtDOB.Text = dtCl.Rows(0).Item("ddateofbirth").ToString

            End If
        End If

    End Sub
    Private Sub cTxtPinCode_Properties_Validating(sender As Object, e As CancelEventArgs) Handles cTxtPinCode.Validating
    End Sub

    ''' <summary>
    ''' Checks the length of a filled pincode in two cases: whenever gCompanyinfo(16) is not "0022",
    ''' and, when it is "0022", only under Internal Risk Assessment. Example: "40001" (5 characters)
    ''' outside action "R" cancels. Only the length is tested here.
    ''' </summary>
    Private Sub cTxtPinCode_Validating(sender As Object, e As CancelEventArgs) Handles cTxtPinCode.Validating


        If (((cTxtPinCode.Text <> "" And gCompanyinfo(16) <> "0022")) Or ((cTxtPinCode.Text <> "" And cmbDebActionBy.Text = "Internal Risk Assessment" And gCompanyinfo(16) = "0022"))) Then
            If ((cTxtPinCode.Text.Length < 6) And (mcUserAction <> "R")) Then
                Call moccmToolTip.ShowToolTip(cTxtPinCode, "Pincode should be 6 digit long.", System.Drawing.SystemIcons.Exclamation.ToBitmap, ToolTipLocation.BottomLeft, True)
                e.Cancel = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' The firm list is reloaded from the database on every button press of the combo.
    ''' </summary>
    Private Sub CmbFirmNumber_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles CmbFirmNumber.ButtonClick
        GetAllFirmNumber()
    End Sub

    Private Sub CmbFirmNumber_Validating(sender As Object, e As CancelEventArgs) Handles CmbFirmNumber.Validating
        ' Convert.ToString turns a Nothing EditValue into "", so an unset combo and an empty value
        ' are both refused outside action "R".
        If (Convert.ToString(CmbFirmNumber.EditValue) = "" And mcUserAction <> "R") Then
            Call moccmToolTip.ShowToolTip(CmbFirmNumber, "Firm Cannot be left Empty", System.Drawing.SystemIcons.Exclamation.ToBitmap, ToolTipLocation.BottomLeft, True)
            e.Cancel = True
        End If
    End Sub

    Private Sub CmbFirmNumber_KeyDown(sender As Object, e As KeyEventArgs) Handles CmbFirmNumber.KeyDown
        ' Space opens the drop-down so the firm list can be reached from the keyboard.
        If e.KeyCode = Keys.Space Then
            CmbFirmNumber.ShowPopup()
        End If
    End Sub

    Private Sub CmbFirmNumber_EditValueChanged(sender As Object, e As EventArgs) Handles CmbFirmNumber.EditValueChanged
        ' Choosing a firm moves focus straight on to the entity name.
        cTxtEntityName.Focus()
    End Sub

    Private Sub grConDebbaredEntity_Load(sender As Object, e As EventArgs) Handles grConDebbaredEntity.Load
        ' On load the first grid row is selected and the grid takes focus.
        grVwDebarredEntity.SelectRow(0)
        grConDebbaredEntity.Focus()

    End Sub

    Private Sub LeCity_HandleCreated(sender As Object, e As EventArgs) Handles LeCity.HandleCreated
        ' The city list is filled when the lookup's window handle is created.
        GetCity()
    End Sub

    Private Sub LeCity_KeyDown(sender As Object, e As KeyEventArgs) Handles LeCity.KeyDown
        If e.KeyCode = Keys.Space Then
            LeCity.ShowPopup()
        End If
    End Sub

    Private Sub cmbDebActionBy_EditValueChanged(sender As Object, e As EventArgs) Handles cmbDebActionBy.EditValueChanged
        ' Only "Others" enables the free-text action field; any other choice disables it.
        If cmbDebActionBy.Text = "Others" Then
            cTxtOtherActionBy.Enabled = True
            cTxtOtherActionBy.Focus()
        Else
            cTxtOtherActionBy.Enabled = False
            cTxtOtherActionBy.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Under Regulatory or Internal Risk Assessment a blank basis only shows an error tooltip.
    ''' e.Cancel is not set, so focus still leaves, as with the other required-field checks below.
    ''' </summary>
    Private Sub cTxtDebEntryBasis_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles cTxtDebEntryBasis.Validating
        If (cmbDebActionBy.Text) = "Regulatory" Or (cmbDebActionBy.Text) = "Internal Risk Assessment" Then
            If cTxtDebEntryBasis.Text = "" Then
                Call moccmToolTip.ShowToolTip(cTxtDebEntryBasis, "Debarred Entity Basis Cannot be left Blank.", System.Drawing.SystemIcons.Error.ToBitmap, ToolTipLocation.BottomLeft, True)
            End If
        End If
    End Sub

    Private Sub cTxtOrderSource_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles cTxtOrderSource.Validating
        If (cmbDebActionBy.Text) = "Regulatory" Or (cmbDebActionBy.Text) = "Internal Risk Assessment" Then
            If cTxtOrderSource.Text = "" Then
                Call moccmToolTip.ShowToolTip(cTxtOrderSource, "Order Source Cannot be left Blank.", Nothing, ToolTipLocation.BottomLeft, True)
            End If
        End If
    End Sub

    Private Sub cTxtOrderNo_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles cTxtOrderNo.Validating
        ' The order number is required only under Regulatory, and this check also only warns.
        If (cmbDebActionBy.Text = "Regulatory") Then
            If cTxtOrderNo.Text = "" Then
                Call moccmToolTip.ShowToolTip(cTxtOrderNo, "Order Source Cannot be left Blank.", Nothing, ToolTipLocation.BottomLeft, True)
            End If
        End If
    End Sub
    ''' <summary>
    ''' General blank-field helper. For Regulatory or Internal Risk Assessment with an empty value,
    ''' it shows a tooltip and puts focus back on the given control, but only for the control name
    ''' "cTxtDebEntryBasis". Any other name does nothing.
    ''' </summary>
    Private Function GetRegValidation(ByVal ControlName As String, ByVal SenderCon As Object, ByVal senderval As String) As String
        If ((cmbDebActionBy.Text = "Regulatory") Or (cmbDebActionBy.Text = "Internal Risk Assessment")) And senderval = "" Then
            Select Case ControlName
                Case "cTxtDebEntryBasis"
                    Call moccmToolTip.ShowToolTip(SenderCon, "Debarred Entity Basis Cannot be left Blank.", Nothing, ToolTipLocation.BottomLeft, False)
                    TryCast(SenderCon, Control).Focus()
            End Select
        End If
    End Function
    Private Sub DtOrderDate_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles DtOrderDate.Validating
        ' Order date is required for both Regulatory and Internal Risk Assessment; a blank date
        ' only warns.
        If ((cmbDebActionBy.Text = "Regulatory") Or (cmbDebActionBy.Text = "Internal Risk Assessment")) And DtOrderDate.Text = "" Then
            Call moccmToolTip.ShowToolTip(DtOrderDate, "Order Date Cannot be left Blank.", Nothing, ToolTipLocation.BottomLeft, True)
        End If
    End Sub

    Private Sub cTxtReason_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles cTxtReason.Validating
        If ((cmbDebActionBy.Text = "Regulatory") Or (cmbDebActionBy.Text = "Internal Risk Assessment")) And cTxtReason.Text = "" Then
            Call moccmToolTip.ShowToolTip(cTxtReason, "Reason Cannot be left Blank.", Nothing, ToolTipLocation.BottomLeft, True)
        End If
    End Sub

    Private Sub cTxtRaisedBy_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles cTxtRaisedBy.Validating
        ' Raised By, and Approved By below, are required only for Internal Risk Assessment, and a
        ' blank value only warns.
        If (cmbDebActionBy.Text = "Internal Risk Assessment") And cTxtRaisedBy.Text = "" Then
            Call moccmToolTip.ShowToolTip(cTxtRaisedBy, "Raised By cannot be left Blank.", Nothing, ToolTipLocation.BottomLeft, True)
        End If
    End Sub

    Private Sub cTxtApprovedBy_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles cTxtApprovedBy.Validating
        If (cmbDebActionBy.Text = "Internal Risk Assessment") And cTxtApprovedBy.Text = "" Then
            Call moccmToolTip.ShowToolTip(cTxtApprovedBy, "Approved By cannot be left Blank.", Nothing, ToolTipLocation.BottomLeft, True)
        End If
    End Sub

    Private Sub BtnVerify_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnVerify.Click
        ' Opens the shared frmVerifyPAN instance, passing the clicked button's Name (read
        ' late-bound from sender) and this form's name.
        frmVerifyPAN.SetParam(sender.name, "frmLDDebarredEntityMaster")
        frmVerifyPAN.Show()
    End Sub

    Private Sub BtnPanVerify_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnPanVerify.Click
        ' Makes the same call as BtnVerify_Click; only the button name passed differs.
        frmVerifyPAN.SetParam(sender.name, "frmLDDebarredEntityMaster")
        frmVerifyPAN.Show()
    End Sub
    Private Sub cTxtPanName_Validating(sender As Object, e As CancelEventArgs) Handles cTxtPanName.Validating
    End Sub

    Private Sub cTxtReason_KeyDown(sender As Object, e As KeyEventArgs) Handles cTxtReason.KeyDown

        If e.KeyValue = 9 Then
        End If
    End Sub

    Private Sub cTxtTelephoneNo1_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles cTxtMobileNo.Validating
    End Sub

    Private Sub cTxtTelephoneNo2_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles cTxtTelephoneNo2.Validating
    End Sub

    Private Sub cTxtClientcode_KeyDown(sender As Object, e As KeyEventArgs) Handles cTxtClientcode.KeyDown
        ' F2 in the client-code box calls GetClientCode.
        If e.KeyCode = Keys.F2 Then
            GetClientCode()
        End If
    End Sub

    ''' <summary>
    ''' A blank client code is flagged only under Internal Risk Assessment, and only by tooltip. A
    ''' filled code is looked up in ldfibs on trimmed oowncode. An unknown code shows a tooltip
    ''' without cancelling. A known code prefills the form through GetClientDetails in client-code
    ''' mode, which also writes back the PAN.
    ''' </summary>
    Private Sub cTxtClientcode_Validating_1(sender As Object, e As CancelEventArgs) Handles cTxtClientcode.Validating
        If cmbDebActionBy.Text = "Internal Risk Assessment" And cTxtClientcode.Text = "" Then
            Call moccmToolTip.ShowToolTip(cTxtClientcode, "Client Code cannot be left Blank.", Nothing, ToolTipLocation.BottomLeft, True)
        ElseIf cTxtClientcode.Text <> "" Then
            Dim strSqlSel As String = ""
            Dim dt As New DataTable
            strSqlSel += "  select ldfibs.oowncode, ldfibs.fibsacct"
            strSqlSel += "  from ldfibs@cmldlink"
            strSqlSel += "  where trim(oowncode) = '" & Replace(cTxtClientcode.Text.Trim(), "'", "''") & "'"
            dt = GetDataTable(strSqlSel)
            ' A Nothing result skips both the error tooltip and the prefill.
            If dt Is Nothing Then
                Exit Sub
            Else
                If dt.Rows.Count = 0 Then
                    Call moccmToolTip.ShowToolTip(cTxtClientcode, "Client Code does not exist.", Nothing, ToolTipLocation.BottomLeft, True)
                    Exit Sub
                Else
                    GetClientDetails("", cTxtClientcode.Text)
                End If
            End If
        End If

    End Sub

    Private Sub cmbDebActionBy_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles cmbDebActionBy.Validating
        ' Warns on a blank action-by choice without cancelling. The required-field rules of the
        ' other fields all depend on this text.
        If cmbDebActionBy.Text = "" Then
            Call moccmToolTip.ShowToolTip(cmbDebActionBy, "Debarred Action By cannot be left blank", Nothing, ToolTipLocation.BottomLeft, True)
        End If

    End Sub

    ''' <summary>
    ''' Loads firm code and name, plus a constant Select column of 0, into moAllFirm. The same table
    ''' is bound to both the firm grid and the combo.
    ''' </summary>
    Private Sub GetAllFirmNumber()
        Dim strsql, strError As String
        strsql = ""
        strError = ""
        strsql = "select 0 as ""Select"",Firm.cuserfirmcode as ""FirmNumber"" ,firm.cfirmname as ""Firm"" from tblfirmcreation@cmldlink Firm"

        moAllFirm = LD_DataTable(strsql, gcUserId, gcUserPass, gcDataString(0), strError)

        grConFirm.DataSource = moAllFirm
        With CmbFirmNumber
            .Properties.DataSource = moAllFirm
            ' The combo shows the Firm column and stores FirmNumber in EditValue, which
            ' CmbFirmNumber_Validating tests.
            .Properties.DisplayMember = "Firm"
            .Properties.ValueMember = "FirmNumber"
        End With
    End Sub
    ''' <summary>
    ''' Loads the code, name and firm of every debarred entity into moDataTable, which becomes the
    ''' navigator's data source.
    ''' </summary>
    Private Sub FillDnFillDisplay()
        Try
            Dim strError As String = ""
            Dim strSql As String = " select tbldebarredentity.cdebarredcode,tbldebarredentity.caccountname,cfirmnumber from  tbldebarredentity@cmldlink "

            moDataTable = LD_DataTable(strSql, gcUserId, gcUserPass, gcDataString(0), strError)
            dnFillDisplay.DataSource = moDataTable
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub


    ''' <summary>
    ''' Fills the summary grid in debarred-code order, with dates turned into dd/MM/yyyy text by
    ''' Oracle's TO_CHAR. The column lookups below use the quoted aliases from the SQL, so renaming
    ''' an alias makes a width line fail and the exception goes to CatchOperations.
    ''' </summary>
    Private Sub FillGridDetails()
        Try
            Dim strError As String = ""
            Dim StrSql As String = ""
            StrSql += "select cdebarredcode as ""Debarred Code"", caccountname as ""Entity Name"",CFIRMNUMBER as ""Firm Number"" ,"
            StrSql += "cpannumber as ""Pan Number"","
            StrSql += "TO_CHAR(DSTARTDATE,'dd/MM/yyyy') as ""Start Date"" ,TO_CHAR(DENDDATE,'dd/MM/yyyy') as ""End Date"""
            StrSql += " from tbldebarredentity@cmldlink order by CDEBARREDCODE"

            moDataGrid = LD_DataTable(StrSql, gcUserId, gcUserPass, gcDataString(0), strError)
            grConDebbaredEntity.DataSource = moDataGrid
            grVwDebarredEntity.Columns("Entity Name").Width = 320
            grVwDebarredEntity.Columns("Pan Number").Width = 110
            grVwDebarredEntity.Columns("Firm Number").Width = 110

            ' Debarred Code is hidden in the grid but stays in the row data.
            grVwDebarredEntity.Columns("Debarred Code").Visible = False

            SetGridFeatures(grVwDebarredEntity)

        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
End Class
