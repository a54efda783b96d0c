' Loads CTCL terminal rows and a city list from the database, and saves a terminal record from the
' form's controls. The save flattens the controls into "Key=Value" strings for
' clsGenFunctions.DBOperations, then uses the reply's two-character prefix to decide whether to
' return the form to inquiry state. GlbStrMode is shared state: AddNewRecord sets it to "Add"
' after clearing the controls, and Add and RefillOriginalValues set it to "Change". It decides
' whether firm numbers come from the combo or from the ticked grid rows. Option Compare Text makes
' every "=" string comparison below case-insensitive, including the mode, caption and combo-text
' checks.
Option Compare Text
Imports LdSchil.Global_Sch
Partial Public Class FrmLDCTCLTerminal
    Inherits DevExpress.XtraEditors.XtraForm

    Private Sub BindGrid()
        Try
            Dim strQuery As String = ""
            Dim strFilterCondition As String = ""
            ' Two empty strings and an empty filter condition are passed, so the query is shaped
            ' only by the organization, the constant 1 and the database type.
            strQuery = clsLDCTCLTerminal.getLDCtclTerminal(ModuleLevelOrganization, 1, "", "", GlbStrDBType)
            GlbDtLDCtclTerminal = clsGenFunctions.GetDataFromDB(strQuery, GlbStrConString, GlbStrUsrName, GlbStrUsrPwd(0), strFilterCondition, GlbStrDBType)
            grConCTCLTerminal.DataSource = GlbDtLDCtclTerminal

            Dim strColName As String
            strColName = ""
            strColName &= "1137346||"
            strColName &= "1137588||"
            strColName &= "1137844||"
            strColName &= "1138102||"
            strColName &= "1138390"

            ' The five captions are matched to the columns by position. With 7 columns the warning
            ' appears, and the loop still runs to Min(5, 7) - 1 = 4, so columns 5 and 6 keep their
            ' default captions. With 3 columns only the first three captions are used.
            Dim strArraySplit() As String = Split(strColName, "||")
            If strArraySplit.Count <> GlbDtLDCtclTerminal.Columns.Count Then
                ' The message result is never read, and execution continues into the caption loop.
                Dim DialogResult As System.Windows.Forms.DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show("The column captions do not match the columns returned.")
            End If
            For introw As Integer = 0 To Math.Min(strArraySplit.Count, GlbDtLDCtclTerminal.Columns.Count) - 1
                GlbDtLDCtclTerminal.Columns(introw).Caption = strArraySplit(introw)
            Next

        Catch ex As Exception
            AddToErrorLog(ex, Me)
        End Try
    End Sub

    Private Sub FillLUECity()
        Try
            Dim strQuery As String = ""
            Dim strFilterCondition As String = ""
            strQuery = clsLDCTCLTerminal.getLDStatecitycountry(ModuleLevelOrganization, 1, GlbStrDBType)
            ' DisplayMember and ValueMember are both "City", so the lookup's edit value is the
            ' city text itself.
            Me.LeCity.Properties.DataSource = clsGenFunctions.GetDataFromDB(strQuery, GlbStrConString, GlbStrUsrName, GlbStrUsrPwd(0), strFilterCondition, GlbStrDBType)
            Me.LeCity.Properties.DisplayMember = "City"
            Me.LeCity.Properties.ValueMember = "City"
        Catch ex As Exception
            AddToErrorLog(ex, Me)
        End Try
    End Sub

    Private Sub Add()
        Try
            grVwFirm.FocusedRowHandle = grVwFirm.RowCount
            Dim unum As String = ""
            ' Each grid row whose "Select" cell equals 1 adds its UniqueNumber and a trailing
            ' comma. Ticking the rows with numbers 10 and 12 gives "10,12,".
            For Introw As Integer = 0 To grVwFirm.RowCount - 1
                If grVwFirm.GetRowCellValue(Introw, "Select") = 1 Then
                    unum = unum & grVwFirm.GetRowCellValue(Introw, "UniqueNumber").ToString() & ","
                End If
            Next

            ' The first entry names the record type, and every later entry is a "Key=Value" string
            ' that is passed to DBOperations as a whole.
            Dim AL As New ArrayList()
            With AL
                .Add("LDCTCLTerminal")
                If GlbStrMode = "Add" Then
                    ' Semicolons become commas and a comma is appended, so "F1;F2" is sent as
                    ' "F1,F2,". That is the same trailing-comma form the grid loop produces.
                    .Add("FirmNumber=" & CmbFirmNumber.EditValue.ToString().Trim().Replace(";", ",") & ",")
                Else
                    .Add("FirmNumber=" & unum)
                End If
                .Add("Mode=" & GlbStrMode)
                .Add("Status=N")
                ' Only the first character of the segment text is sent. Empty text makes Substring
                ' throw, the Catch logs it, and nothing is saved.
                .Add("MarketSegmentCode=" & CboMarketSegment.Text.ToString.Substring(0, 1))
                .Add("LeasedLineIDNo=" & cTxtLeasedLineID.Text.ToString.Trim)
                .Add("UserIDNo=" & cTxtUserID.Text.ToString.Trim)
                .Add("Add1=" & cTxtAddress1.Text.ToString.Trim)
                .Add("Add2=" & cTxtAddress2.Text.ToString.Trim)
                .Add("Add3=" & cTxtAddress3.Text.ToString.Trim)
                .Add("City=" & LeCity.Text.ToString.Trim)
                .Add("PinCode=" & cTxtPinCode.Text.ToString.Trim)
                .Add("State=" & LeCTCLState.Text.ToString.Trim)
                .Add("Phone=" & cTxtTelephone.Text.ToString.Trim)
                .Add("Fax=" & cTxtFaxNo.Text.ToString.Trim)
                .Add("EMailId=" & cTxtEmailID.Text.ToString.Trim)
                .Add("ContactPerson=" & cTxtContactPerson.Text.ToString.Trim)
                .Add("Designation=" & cTxtDesignation.Text.ToString.Trim)
                .Add("ConnectionMode=" & CboConnectionMode.Text.ToString.Trim)
                .Add("APSName=" & cTxtAPSName.Text.ToString.Trim)
                .Add("APSFatherName=" & cTxtAPSFatherName.Text.ToString.Trim)
                ' This date is always formatted, even when unset. The OD dates and ValidUpto below
                ' send an empty string for Date.MinValue instead.
                .Add("APSDOF=" & DtAPSDOF.DateTime.ToString("dd-MMM-yyyy").Trim)
                .Add("APSResidentialNo=" & cTxtAPSResidential.Text.ToString.Trim)
                .Add("APSAddress1=" & cTxtAPSAdderess1.Text.ToString.Trim)
                .Add("APSAddress2=" & cTxtAPSAddress2.Text.ToString.Trim)
                .Add("APSCity=" & cTxtAPSCity.Text.ToString.Trim)
                .Add("APSPinCode=" & cTxtAPDPincode.Text.ToString.Trim)
                .Add("APSPermanentAdd1=" & cTxtAPDPermanentAdd1.Text.ToString.Trim)
                .Add("APSPermanentAdd2=" & cTxtPermanentAdd2.Text.ToString.Trim)
                .Add("APSPermanentAdd3=" & cTxtAPDPermanentAdd3.Text.ToString.Trim)
                .Add("APSPermanentCity=" & cTxtAPDPermCity.Text.ToString.Trim)
                .Add("APSPermanentPinCode=" & cTxtAPDPermntPincode.Text.ToString.Trim)

                ' The code sent is the letter before " : " in the combo text. Any text outside
                ' these six choices adds no ODRelationship entry at all.
                If CboODRelationship.Text = "O : Others" Then
                    .Add("ODRelationship=O")
                ElseIf CboODRelationship.Text = "A : NRI/PIO" Then
                    .Add("ODRelationship=A")
                ElseIf CboODRelationship.Text = "B : Owners Spouse" Then
                    .Add("ODRelationship=B")
                ElseIf CboODRelationship.Text = "C : Other Relationship" Then
                    .Add("ODRelationship=C")
                ElseIf CboODRelationship.Text = "D : Minor Son/ Daughter" Then
                    .Add("ODRelationship=D")
                ElseIf CboODRelationship.Text = "E : Major Son/ Daughter" Then
                    .Add("ODRelationship=E")
                End If

                .Add("ODCTCLNo=" & cTxtODCtclNo.Text.ToString.Trim)
                ' An unset date editor reports Date.MinValue, which is sent as an empty value. Any
                ' other date is sent in dd-MMM-yyyy form.
                .Add("ODDateAlloted=" & If(DtODAlloted.DateTime = Date.MinValue, "", DtODAlloted.DateTime.ToString("dd-MMM-yyyy").Trim))
                .Add("ODDateDisabled=" & If(DtODDisable.DateTime = Date.MinValue, "", DtODDisable.DateTime.ToString("dd-MMM-yyyy").Trim))
                .Add("ODPayment=" & cTxtODPayment.Text.ToString.Trim)
                ' Like the market segment, only the first character of the status text is sent,
                ' and empty text throws into the Catch.
                .Add("ODStatus=" & CmbODStatus.Text.ToString.Substring(0, 1).Trim)
                .Add("CTCLSanctionNo=" & cTxtODNcfm.Text.ToString.Trim)
                .Add("ValidUpto=" & If(DtValidUpto.DateTime = Date.MinValue, "", DtValidUpto.DateTime.ToString("dd-MMM-yyyy").Trim))
                .Add("ODPurpose=" & CboODPurpose.Text.ToString.Trim)
                .Add("ODSubBrokerName=" & cTxtODSubBroker.Text.ToString.Trim)
                .Add("ODRegistrationNo=" & cTxtODRegNo.Text.ToString.Trim)
                .Add("ODAuthorisedPerson=" & cTxtODAuthPerson.Text.ToString.Trim)
                .Add("ODMapInspectionDetails=" & cTxtODMApInDet.Text.ToString.Trim)
            End With

            Dim strResult As String = ""
            strResult = CStr(clsGenFunctions.DBOperations("SaveLDCTCLTerminal", AL, GlbStrConString, GlbStrUsrName, GlbStrUsrPwd(0), 1L))

            ' The first two characters of the reply are a status code and the rest is the message.
            ' Any code other than "IN" shows the message and leaves the form in its editing state.
            If strResult.Substring(0, 2) <> "IN" Then
                DevExpress.XtraEditors.XtraMessageBox.Show(strResult.Remove(0, 2), "Message", MessageBoxButtons.OK)
                Exit Sub
            End If
            Dim DialogResult As System.Windows.Forms.DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show(strResult.Remove(0, 2), "Message", MessageBoxButtons.OK)
            LD_EnableDisableToolBar(LDBarManager, "FTInquiry")
            LD_EnableChange(Me, False)
            Me.dnFillDisplay.Enabled = True
            LD_EnableControls()
            ' After a successful save, the firm combo is reset to the first firm in GlbDtLDFirm
            ' when that table has rows.
            If GlbDtLDFirm.Rows.Count > 0 Then
                CmbFirmNumber.Text = GlbDtLDFirm.Rows(0)("FirmNumber").ToString
            End If
            XtraTabControl1.SelectedTabPage = XtraTabPage1
            ' The mode becomes "Change" before the record is redisplayed, so a later save takes
            ' its firm numbers from the ticked grid rows.
            GlbStrMode = "Change"
            ' Only the CTCL number is passed here and the firm argument is Nothing. getStateLog,
            ' by contrast, takes the combo's edit value.
            FillDisplay(cTxtODCtclNo.Text, Nothing)
            getStateLog(CStr(CmbFirmNumber.EditValue), cTxtODCtclNo.Text)
            grVwFirm.OptionsBehavior.Editable = False
        Catch ex As Exception
            AddToErrorLog(ex, Me)
        End Try
    End Sub

    Private Sub RefillOriginalValues()
        Try
            ' Answering No leaves the form, its controls and the mode unchanged.
            If DevExpress.XtraEditors.XtraMessageBox.Show("Do You Want To ReFill The Original Value", "Message", MessageBoxButtons.YesNo) = System.Windows.Forms.DialogResult.Yes Then

                Me.dnFillDisplay.Enabled = True
                LD_EnableChange(Me, False)
                LD_EnableDisableToolBar(LDBarManager, "FTInquiry")

                ' GlbDtAdd must hold at least one row. Otherwise Rows(0) throws and the Catch only
                ' logs it.
                getStateLog(GlbDtAdd.Rows(0)("FirmNumber").ToString.Trim, GlbDtAdd.Rows(0)("CtclNumber").ToString.Trim)

                grVwFirm.OptionsBehavior.Editable = False

                ' FillDisplay takes the CTCL number first and the firm number second, the reverse
                ' of getStateLog's order.
                FillDisplay(GlbDtAdd.Rows(0)("CtclNumber").ToString.Trim, GlbDtAdd.Rows(0)("FirmNumber").ToString.Trim)

                XtraTabControl1.SelectedTabPage = XtraTabPage1
                GlbStrMode = "Change"
            End If

        Catch ex As Exception
            AddToErrorLog(ex, Me)
        End Try
    End Sub

    Private Sub FrmLDCTCLTerminal_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Try
            ' While blnSaved is False every close request is cancelled, so the form can only close
            ' after blnSaved is set to True elsewhere.
            If blnSaved = False Then
                e.Cancel = True
            End If
        Catch ex As Exception
            AddToErrorLog(ex, Me)
        End Try
    End Sub

    Private Sub FrmLDCTCLTerminal_AddNewRecord() Handles Me.AddNewRecord
        Dim PermId As String
        Dim PermName As String

        Dim Entry As Object
        Try
            PermId = "426620"
            PermName = ""
            ' When ValidPermission returns False the handler does nothing, and the form keeps its
            ' current mode and contents.
            If ValidPermission(PermId, PermName) Then
                LD_EnableChange(Me, True)
                LD_ClearControls(Me)
                GlbStrMode = "Add"
                LD_EnableDisableToolBar(LDBarManager, "FTAdd")
                ' Entry is a late-bound Object, and every bar item whose caption matches "New
                ' Firm" in any letter case is hidden.
                For Each Entry In LDBarManager.Items
                    If Entry.Caption = "New Firm" Then
                        Entry.visible = False
                    End If
                Next
                ' Each combo starts on its first item, so Add's Substring reads of the market
                ' segment and status find text whenever those lists have items.
                CboMarketSegment.SelectedIndex = 0
                CboConnectionMode.SelectedIndex = 0
                CboODRelationship.SelectedIndex = 0
                CboODPurpose.SelectedIndex = 0
                CmbODStatus.SelectedIndex = 0
                FillLUEState()

                XtraTabControl1.SelectedTabPage = XtraTabPage1
                CmbFirmNumber.Text = ""
                CmbFirmNumber.Focus()
                ' The firm grid is emptied because in Add mode the firm numbers come from
                ' CmbFirmNumber, not from ticked grid rows.
                grConFirm.DataSource = Nothing
            End If
        Catch ex As Exception
            AddToErrorLog(ex, Me)
        End Try
    End Sub

End Class
