' Loads and edits master power-of-attorney records on this form. A Find request opens a browse
' dialog, and the chosen key is passed to FillPowerOfAttorneyDP. That method copies the first
' matching row into the edit controls and binds the related concessional rows to a grid. Toolbar
' clicks are turned into form events, whose handlers prepare a new entry, search, or check a save.
' The handlers share the global mode gCurrProcMode, and every query is built with gCurrScreenID
' and gblnCSDB. Option Compare Text makes every string comparison here case-insensitive, including
' menu names and flag values.
Option Compare Text

Imports System.Data
Imports CCRModule.Common

Partial Public Class frmMasterPOA
    Inherits DevExpress.XtraEditors.XtraForm


#Region "Local Procedure"

    ''' <summary>
    ''' Fills the form from the record whose key is sDP. The key is sent trimmed to getMasterPOA
    ''' with selector 2, and only the first returned row is used. A Nothing or empty key returns at
    ''' once, because VB treats Nothing as equal to "".
    ''' </summary>
    Private Sub FillPowerOfAttorneyDP(ByRef sDP As String)

        Try
            Dim sSql As String = ""
            Dim errstring As String = ""
            Dim dtRead As DataTable
            Dim iRecCnt As Integer

            If sDP = Nothing Then
                Exit Sub
            End If

            sSql = CCMService.GetData.getMasterPOA(gCurrScreenID, 2, sDP.Trim, "", gblnCSDB)
            dtRead = READ_DATA(sSql, gblnCSDB)
            iRecCnt = dtRead.Rows.Count

            ' When no row matches, the method returns before touching any control, so the previous
            ' values stay on screen.
            If CDbl(iRecCnt.ToString) = 0 Then
                Exit Sub
            End If

            If errstring.Trim.Length >= 2 Then
                If errstring.Trim.Substring(0, 2) <> gSqlConectionErr Then
                    DevExpress.XtraEditors.XtraMessageBox.Show(errstring.Substring(2).Trim, gApplicationTitle & Me.Text, MessageBoxButtons.OK)
                End If
            End If


            iRecCnt = dtRead.Rows.Count
            If CDbl(iRecCnt.ToString) = 0 Then
                Exit Sub
            End If


            ' EditValue is set first so the lookup selects the matching item. Text is then set to
            ' show the same value.
            leDP.EditValue = dtRead.Rows(0)("depositoryID").ToString.Trim

            leDP.Text = dtRead.Rows(0)("depositoryID").ToString.Trim
            ctxtUniqueRef.Text = dtRead.Rows(0)("LUniqueReference").ToString.Trim
            ctxtMasterPOAID.Text = dtRead.Rows(0)("MasterPOAID").ToString.Trim

            ' Under Option Compare Text, both "Y" and "y" give 1, which becomes True for Checked.
            ' Any other value, including empty, unchecks the box.
            chkConfWaived.Checked = IIf(dtRead.Rows(0)("ConfirmationWaived").ToString.Trim = "Y", 1, 0)

            leStatement.EditValue = dtRead.Rows(0)("StateOfResidence").ToString.Trim

            leStatement.Text = dtRead.Rows(0)("StateOfResidenceDesc").ToString.Trim

            leOccupation.EditValue = dtRead.Rows(0)("OccupationCode").ToString.Trim

            ctxtPANNumber.Text = dtRead.Rows(0)("PANNumber").ToString.Trim

            leOccupation.Text = dtRead.Rows(0)("OccupationCode").ToString.Trim

            ntxtNoofSignatures.Text = dtRead.Rows(0)("NumberOfSignature").ToString.Trim

            leStatus.Text = dtRead.Rows(0)("StatusDesc").ToString.Trim
            leStatus.EditValue = dtRead.Rows(0)("StatusFlag").ToString.Trim

            leSubStatus.Text = dtRead.Rows(0)("substatusDesc").ToString.Trim
            leSubStatus.EditValue = dtRead.Rows(0)("substatusFlag").ToString.Trim

            ctxtPANExemption.Text = dtRead.Rows(0)("PANExemptedLowValueTransaction").ToString.Trim

            leTitle.Text = dtRead.Rows(0)("TitleSign").ToString.Trim
            ctxtSuffix.Text = dtRead.Rows(0)("SuffixSign").ToString.Trim
            ctxtFirstName.Text = dtRead.Rows(0)("ApplicantName1").ToString.Trim
            ctxtMiddleName.Text = dtRead.Rows(0)("ApplicantName2").ToString.Trim
            ctxtLastName.Text = dtRead.Rows(0)("ApplicantName3").ToString.Trim
            ctxtAddress1.Text = dtRead.Rows(0)("Address1").ToString.Trim
            ctxtAddress2.Text = dtRead.Rows(0)("Address2").ToString.Trim
            ctxtAddress3.Text = dtRead.Rows(0)("Address3").ToString.Trim
            ctxtCity.Text = dtRead.Rows(0)("City").ToString.Trim
            leStatename.EditValue = dtRead.Rows(0)("StateCode").ToString.Trim
            leStatename.Text = dtRead.Rows(0)("StateCode").ToString.Trim
            ctxtPinCode.Text = dtRead.Rows(0)("PostalCode").ToString.Trim
            ctxtCountry.Text = dtRead.Rows(0)("Nationality").ToString.Trim
            ctxtFaxNumber.Text = dtRead.Rows(0)("Fax").ToString.Trim
            ctxtTeleNumber.Text = dtRead.Rows(0)("Phone").ToString.Trim
            ctxtEmailID.Text = dtRead.Rows(0)("Email").ToString.Trim
            cmbPOATypeFlag.Text = dtRead.Rows(0)("POATypeFlag").ToString.Trim
            cmbMappingFlag.Text = dtRead.Rows(0)("MappingFlag").ToString.Trim

            ' Val reads only the leading digits of the DP text. For example, "120" gives 120, and
            ' text that does not start with a digit gives 0.
            getPaddedNumbetString(ctxtMasterPOAID.Text, Val(leDP.Text))

            'fetch the Concessional Related Information

            GrConPOACMdetails.DataSource = Nothing


            ' Selector 3 loads the concessional rows. This call passes sDP untrimmed along with
            ' the DP just shown in leDP.
            sSql = CCMService.GetData.getMasterPOA(gCurrScreenID, 3, sDP, leDP.Text, gblnCSDB)
            Dim dtRese As DataTable
            dtRese = READ_DATA(sSql, gblnCSDB)
            ' The grid was cleared just above, so a Nothing result leaves it empty rather than
            ' showing rows from the previous record.
            If Not dtRese Is Nothing Then
                GrConPOACMdetails.DataSource = dtRese
                'hide the columns
                With GrVwPOACMdetails

                    ' Columns are looked up by name, so the selector 3 query must return every
                    ' column named here. A missing one throws and goes to the handler below.
                    .Columns("POAStatus").Caption = gConDtlsStatus
                    .Columns("POAStatus").OptionsColumn.AllowEdit = False
                    .Columns("POAStatus_Flag").Caption = "POAStatus_Flag"
                    .Columns("POAStatus_Flag").OptionsColumn.AllowEdit = False
                    .Columns("SubStatus_Flag").Caption = "SubStatus_Flag"
                    .Columns("SubStatus_Flag").OptionsColumn.AllowEdit = False
                    .Columns("ConfirmationWaived").Caption = "Confirmation Waived Status"
                    .Columns("ConfirmationWaived").OptionsColumn.AllowEdit = False
                    .Columns("ConfWaived_Flag").Caption = "Conf. Waived"
                    ' The flag column is edited through RepoConfirmationWaived, while the
                    ' descriptive columns above are read-only.
                    .Columns("ConfWaived_Flag").ColumnEdit = RepoConfirmationWaived
                    ' These key columns stay in the data source but are hidden from the user.
                    .Columns("transaction_Abbreviation").Visible = False
                    .Columns("depositoryID").Visible = False
                    .Columns("MasterPOAID").Visible = False

                End With


            End If


        Catch ex As Exception
            ' An exception partway through leaves the controls filled only up to the failing line.
            CCRExceptionHandler(ex, Me)
        End Try



    End Sub

#End Region

#Region "menu Event"

    ''' <summary>
    ''' Turns each toolbar item's name into the matching form event. Names that match no case are
    ''' ignored.
    ''' </summary>
    Private Sub brMainMenu_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles brMainMenu.ItemClick

        Try


            Select Case e.Item.Name
                Case gMenuNew
                    RaiseEvent FireNew()
                Case gMenuEdit
                    RaiseEvent FireEdit()
                Case gMenuSave
                    RaiseEvent FireSave()
                Case gMenuFind
                    RaiseEvent FireFind()
                Case gMenuFirst
                    RaiseEvent FireFirst()
                Case gMenuPrevious
                    RaiseEvent FirePrevious()
                Case gMenuNext
                    RaiseEvent FireNext()
                Case gMenuLast
                    RaiseEvent FireLast()

            End Select

        Catch ex As Exception
            CCRExceptionHandler(ex, Me)
        End Try

    End Sub

#End Region

#Region "Screen Event"

    ''' <summary>
    ''' Prepares the form for a new record. It does so only after ISAuthenticateUser approves the
    ''' "New POA" process.
    ''' </summary>
    Private Sub DrawNew() Handles Me.FireNew

        Dim sProcessName As String
        Dim sModuleName As String

        Try

            sProcessName = "New POA"
            sModuleName = ""
            If ISAuthenticateUser(sProcessName, sModuleName) = False Then
                Exit Sub
            End If

            LD_ClearControls(Me)
            LD_EnableChange(Me, True)
            LD_EnableDisableToolBar(brMainMenu, gModeNew)
            ' This runs after LD_EnableDisableToolBar, so Edit and Delete stay disabled whatever
            ' that call set.
            For Each bmItem In brMainMenu.Items
                If bmItem.Name = gMenuEdit Or bmItem.Name = gMenuDelete Then
                    bmItem.Enabled = False
                End If
            Next

            ' Other handlers can read the global mode to know that a new entry is in progress.
            gCurrProcMode = gModeNew

            ' The navigator and the MasterPOAID box are disabled while the entry is new.
            DNFillDisplay.Enabled = False
            ctxtMasterPOAID.Enabled = False
            ' These defaults are set through Text, not EditValue.
            leStatus.Text = "VALID"

            leStatement.Text = "KA"
            leSubStatus.Text = "NORMAL"
            leOccupation.Text = "SERVICE"
            leStatename.Text = "KARNATAKA"
            leTitle.Text = "Mr."
            chkConfWaived.Checked = False

            ' Focus reports whether leDP took focus, and that result is not used afterwards.
            Dim bln As Boolean = leDP.Focus

        Catch e1 As Exception
            CCRExceptionHandler(e1, Me)
        End Try

    End Sub

    ''' <summary>
    ''' Lets the user pick a record from a browse list and loads it into the form. The list query
    ''' comes from selector 4 with empty keys.
    ''' </summary>
    Private Sub PopulatePOADetails() Handles Me.FireFind
        Try

            Dim searchForm As New FrmCommonBrowse
            Dim sSql As String
            Dim frmdil As Windows.Forms.DialogResult

            sSql = CCMService.GetData.getMasterPOA(gCurrScreenID, 4, "", "", gblnCSDB)

            With searchForm
                .pcBrowFormCap = "Browse List of POA" & Me.Text
                ' The six widths pair by position with the six column names in
                ' pcBrowseInputString.
                .pcColWidth = "20,50,60,50,70,70"
                .pcBrowQuery = sSql
                .pcBrowseInputString = "MasterPOAID,Name,TaxID,STATUT3914,Address1,StatuTS3027"

                .StartPosition = FormStartPosition.Manual
                .Location = New System.Drawing.Point(10, 200)
                frmdil = .ShowDialog(Me)

                ' The form is filled only when the dialog leaves a return string, which is passed
                ' as the key.
                If Not .pcBrowRetString Is Nothing Then

                    FillPowerOfAttorneyDP(searchForm.pcBrowRetString)

                    ' Moves the navigator to the position chosen in the browse dialog, so the
                    ' navigator stays in step with the loaded record.
                    DNFillDisplay.Position = .pnNetPosition ' get the current position of the FrmCommonBrowse form

                End If
            End With

        Catch ex As Exception
            CCRExceptionHandler(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Checks that a save may go ahead. It requires the user to be authenticated for "Save POA" and
    ''' a MasterPOAID to be present, then sets the global mode to save.
    ''' </summary>
    Private Sub SavePowerOfAttorney() Handles Me.FireSave

        Try

            Dim sProcessName As String = "Save POA"
            Dim sModuleName As String = ""

            If ISAuthenticateUser(sProcessName, sModuleName) = False Then
                Exit Sub
            End If

            ' A whitespace-only ID counts as empty because the text is trimmed.
            If ctxtMasterPOAID.Text.Trim = "" Then
                DevExpress.XtraEditors.XtraMessageBox.Show(gNullMasterPOA, gApplicationTitle & Me.Text)
                Exit Sub
            End If


            gCurrProcMode = gModeSave


        Catch exp As Exception
            CCRExceptionHandler(exp, Me)
        End Try

    End Sub

#End Region


End Class
