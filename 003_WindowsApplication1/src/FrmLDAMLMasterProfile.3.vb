' Partial form code that runs the toolbar actions for an automatic master profile: add mode, save
' with confirmation, delete, search, browse and exit. SaveRecord checks the text fields and packs
' each value behind a tag constant into an ArrayList. It sends that list to
' clsFinancial.FinSetupVoucherMaster, and a reply starting with "14784" returns the form to
' display mode and reloads its data. pcBlnFormMode is the shared state: SaveandNew sets AddNew,
' Save sets Save, and a successful save sets Dispaly. SaveRecord reads it to pick where the firm
' list comes from and sends it to the service. Option Compare Text makes string comparisons here,
' such as the "Lookup" caption check, case-insensitive.
Option Compare Text
Imports System.IO.TextReader
Imports CCMService
Imports CCMService.Common
Imports TORVEDOR
Imports DevExpress.XtraBars
Imports DevExpress.XtraPdfViewer
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.Skins
Imports DevExpress.LookAndFeel
Imports DevExpress.UserSkins
Imports DevExpress.Utils
Imports DevExpress.Spreadsheet
Imports DevExpress.XtraSpreadsheet
Imports DevExpress.XtraRichEdit
Imports DevExpress.XtraCharts
Partial Public Class FrmLDAMLMasterProfile
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

#Region "Form Level Variables Declarations"
    Dim pcLDAoAMLProfMaster As TORVEDOR.clsLdmasterdetails
    Dim pcLDToolbar As LDToolBar
    Dim pcLDcommonFunctions As LDcommonFunctions
    Dim pbClosedsingleton As Boolean
    ''' <summary>
    ''' Holds the current EnumToolBarKey value; SaveRecord reads it to choose the firm-list source
    ''' and passes it as LD_FormMode.
    ''' </summary>
    Dim pcBlnFormMode As String
    ''' <summary>
    ''' Rebound to the firm grid when the user answers No in Save.
    ''' </summary>
    Dim pcDtDtlSetup As System.Data.DataTable
    Dim ToolTip As CCMToolTipCtrl
    ''' <summary>
    ''' Set from the Save prompt's answer; while it equals "2", Save skips the prompt and saves
    ''' directly.
    ''' </summary>
    Dim pcAppMessage As String
    ''' <summary>
    ''' Enters add mode only when LD_Formvalidation returns True. It unlocks the controls and the
    ''' firm grid, and switches the toolbar to its SaveNew state.
    ''' </summary>
    Private Sub SaveandNew()
        Try
            If TORVEDORMod.LD_Formvalidation("14784", "Ins") = True Then
                pcBlnFormMode = EnumToolBarKey.AddNew
                pcLDcommonFunctions.LD_EnableChange(Me, True)
                Me.grVwFirm.OptionsBehavior.Editable = True
                pcLDToolbar.LD_EnableDisableToolBar(LDBarManager, EnumToolBarKey.SaveNew)
                ' Navigation and Lookup stay disabled while a new record is being entered, so no
                ' other profile can be loaded over it.
                Me.dnFillDisplay.Enabled = False

                Dim btn As Object
                ' btn is Object, so Caption is read late-bound; with Option Compare Text, "LOOKUP"
                ' or "lookup" would also match.
                For Each btn In LDBarManager.Items
                    If btn.Caption = "Lookup" Then
                        btn.Enabled = False
                    End If
                Next

                ' Profile code and firm number are locked here; SaveRecord then takes the firm
                ' from CmbFirmNumber rather than the grid.
                Me.cTxtAMCProfileCode.Enabled = False
                Me.CmbFirmNumber.Enabled = False
                Me.cTxtDailyJobbing.Focus()
            End If
        Catch ex As Exception
            TORVEDORMod.LDExceptionHandler(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Yes saves in Save mode. No shows a message, makes the grid editable again and rebinds
    ''' pcDtDtlSetup. Cancel returns with nothing changed.
    ''' </summary>
    Private Sub Save()
        Dim pcUserResponse As String

        Try
            If TORVEDORMod.LD_Formvalidation("14833", "Ins") = True Then
                If pcAppMessage = "2" Then
                    pcBlnFormMode = EnumToolBarKey.Save
                    SaveRecord()
                    Exit Sub
                End If
                pcUserResponse = DevExpress.XtraEditors.XtraMessageBox.Show("Do You want to Save the New Record", "Application Validation", MessageBoxButtons.YesNoCancel)
                If pcUserResponse = DialogResult.Yes Then
                    pcBlnFormMode = EnumToolBarKey.Save
                    SaveRecord()
                ElseIf pcUserResponse = DialogResult.No Then
                    ' Stored so later calls can test pcAppMessage against "2".
                    pcAppMessage = pcUserResponse
                    If DevExpress.XtraEditors.XtraMessageBox.Show("Customer Invoice Edited Successfully", "Application Validation", MessageBoxButtons.OK) = Windows.Forms.DialogResult.OK Then
                        Me.grVwFirm.OptionsBehavior.Editable = True
                        grConFirm.DataSource = pcDtDtlSetup
                        pcAppMessage = pcUserResponse
                    Else
                        Exit Sub
                    End If
                ElseIf pcUserResponse = DialogResult.Cancel Then
                    Return
                End If
            End If
        Catch ex As Exception
            TORVEDORMod.LDExceptionHandler(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' After confirmation, SaveRecord runs with whatever pcBlnFormMode currently holds, and that
    ''' value is what it sends as the form mode.
    ''' </summary>
    Private Sub Delete()
        If DevExpress.XtraEditors.XtraMessageBox.Show("DO YOU WANT TO DELETE CURRENT MASTER ?.", "CallaTo", MessageBoxButtons.YesNo) = DialogResult.Yes Then
            SaveRecord()
        Else
            Return
        End If
    End Sub

    ''' <summary>
    ''' Validates the entry, builds the tagged parameter list and sends it to the service. On
    ''' success it puts the form back into display mode and reloads the profile.
    ''' </summary>
    Private Sub SaveRecord()
        'Call function to save active record
        Dim pcRetValue As String
        Dim pcSqlstr As String


        Dim pcDtlSepNo As String

        Try

            ' An empty profile code shows a tooltip on that box and stops before anything is sent.
            If Me.cTxtAMCProfileCode.Text = "" Then
                ToolTip.ShowToolTip(Me.cTxtAMCProfileCode, "", System.Drawing.SystemIcons.Information.ToBitmap, ToolTipLocation.LeftCenter, True)

                Exit Sub
            End If


            If Me.cTxtTotalReceipt.Text.Trim <> "" AndAlso Me.cTxtDailyReceipt.Text.Trim <> "" AndAlso Convert.ToDouble(Me.cTxtTotalReceipt.Text) < Convert.ToDouble(Me.cTxtDailyReceipt.Text) Then
                Dim dr As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show("Daily Receipt  can not be greater than Total Receipt Amount", "Message", MessageBoxButtons.OK)
                Dim dr1 As Boolean = Me.cTxtDailyReceipt.Focus()
                Exit Sub

            End If

            If Me.cTxtTotalPaymets.Text.Trim <> "" AndAlso Me.cTxtDailyPayment.Text.Trim <> "" AndAlso Convert.ToDouble(Me.cTxtTotalPaymets.Text) < Convert.ToDouble(Me.cTxtDailyPayment.Text) Then
                Dim dr As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show("Daily Payment can not be greater than Total Payment Amount", "Message", MessageBoxButtons.OK)

                Dim dr1 As Boolean = Me.cTxtDailyPayment.Focus()
                Exit Sub

            End If

            Dim dtProduct As New ArrayList
            ' Moves focus off the current row before the loop reads cell values.
            Me.grVwFirm.FocusedRowHandle = Me.grVwFirm.RowCount
            Dim pcCheckVal As String = ""

            ' Builds a comma-terminated list of the checked firms, those whose FirmId cell is 1;
            ' firms 3 and 5 checked give "3,5,".
            For lop As Integer = 0 To grVwFirm.RowCount - 1
                'Check box value converted to string
                If Me.grVwFirm.GetRowCellValue(lop, "FirmId") = 1 Then
                    pcCheckVal = pcCheckVal + (Me.grVwFirm.GetRowCellValue(lop, "FirmNumber")).ToString + ","
                End If

            Next

            ' An empty list is rejected only in Save mode; AddNew takes its firm from the combo
            ' box instead.
            If pcBlnFormMode = EnumToolBarKey.Save And pcCheckVal = "" Then
                DevExpress.XtraEditors.XtraMessageBox.Show("Check atleast one Firm", "Application Validation")
                Exit Sub
            End If
            ' The wait form is hidden again before the service call and also in the Catch, so it
            ' never stays open after a failure.
            WaitForm.Instance.Show(Me)
            ' Each entry is a tag constant joined to its value, and the order of the Add calls is
            ' the order the service receives them in.
            With dtProduct
                .Add(LD_ClientLevel)

                If pcBlnFormMode = EnumToolBarKey.AddNew Then
                    ' Commas are removed from the combo value, so "12," is sent as "12".
                    .Add(LD_FirmList + Me.CmbFirmNumber.EditValue.ToString.Trim.Replace(",", String.Empty) + String.Empty)
                Else
                    .Add(LD_FirmList + pcCheckVal)
                End If

                ' Only the first four characters of the logged financial year are sent.
                .Add(LD_FinYear + pcLoggedFinancialYear.Substring(0, 4))
                .Add(CTXAMCpcProfCode + Me.cTxtAMCProfileCode.Text.ToString.Trim)
                ' A blank box sends DBNull.Value after the tag instead of its text; the same
                ' pattern repeats for each amount field.
                .Add(CTXDAILYJOBBING & IIf(Me.cTxtDailyJobbing.Text.ToString.Trim = "", DBNull.Value, Me.cTxtDailyJobbing.Text.ToString.Trim))
                .Add(CTXTOTALJOBBING & IIf(Me.cTxtTotalJobbing.Text.ToString.Trim = "", DBNull.Value, Me.cTxtTotalJobbing.Text.ToString.Trim))
                .Add(CTXDAILYDELIVERY & IIf(Me.cTxtDailyDelivery.Text.ToString.Trim = "", DBNull.Value, Me.cTxtDailyDelivery.Text.ToString.Trim))
                .Add(CTXDAILYTOTALDELIVERY & IIf(Me.cTxtTotalDelivery.Text.ToString.Trim = "", DBNull.Value, Me.cTxtTotalDelivery.Text.ToString.Trim))
                .Add(CTXDAILYTOTAL & IIf(Me.cTxtDailyTotal.Text.ToString.Trim = "", DBNull.Value, Me.cTxtDailyTotal.Text.ToString.Trim))
                .Add(CTXTILOTOTAL & IIf(Me.cTxtTillDateTotal.Text.ToString.Trim = "", DBNull.Value, Me.cTxtTillDateTotal.Text.ToString.Trim))
                .Add(CTXDAILYRECEIPT & IIf(Me.cTxtDailyReceipt.Text.ToString.Trim = "", DBNull.Value, Me.cTxtDailyReceipt.Text.ToString.Trim))
                .Add(CTXTOTALRECEIPT & IIf(Me.cTxtTotalReceipt.Text.ToString.Trim = "", DBNull.Value, Me.cTxtTotalReceipt.Text.ToString.Trim))
                .Add(CTXDAILYPAYMENT & IIf(Me.cTxtDailyPayment.Text.ToString.Trim = "", DBNull.Value, Me.cTxtDailyPayment.Text.ToString.Trim))
                .Add(CTXTOTALPAYMENT & IIf(Me.cTxtTotalPaymets.Text.ToString.Trim = "", DBNull.Value, Me.cTxtTotalPaymets.Text.ToString.Trim))
                .Add(LD_FormMode + pcBlnFormMode)
            End With
            pcSqlstr = ""
            pcDtlSepNo = ""
            WaitForm.Instance.Visible = False
            pcRetValue = CCMService.Common.clsFinancial.FinSetupVoucherMaster(LD_ClientLevel, dtProduct, CCMService.lw_DB_MasterDB, CCMService.lw_DB_MasterDB_USERNAME, lw_databasekey(0))

            ' A reply beginning with "14784" means success; any other reply is shown as a message
            ' and the form stays in its edit state.
            If Not pcRetValue.StartsWith("14784") Then
                Dim dr As DialogResult
                dr = DevExpress.XtraEditors.XtraMessageBox.Show(pcRetValue.Replace("14784", "").ToString, "Message", MessageBoxButtons.OK)
                Exit Sub
            Else
                Dim dr As DialogResult
                dr = DevExpress.XtraEditors.XtraMessageBox.Show(pcRetValue.Replace("14784", "").ToString, "Message", MessageBoxButtons.OK)
                ' On success the controls are locked, navigation re-enabled and the lookups
                ' cleared. The grids and the saved profile are then reloaded before the mode
                ' becomes Dispaly.
                pcLDToolbar.LD_EnableDisableToolBar(LDBarManager, EnumToolBarKey.Dispaly)
                pcLDcommonFunctions.LD_EnableChange(Me, False)
                Me.dnFillDisplay.Enabled = True
                clearalllkpusercontrol()
                Fill_LkpGriddetails()
                Fill_LkpGriddetailsWithoutLoadingGrid()
                Fill_MonthJobbing(Me.cTxtAMCProfileCode.Text)
                Fill_MonthJobbingUsingGrid(Me.cTxtAMCProfileCode.Text, Nothing)
                Me.grVwFirm.OptionsBehavior.Editable = False
                pcBlnFormMode = EnumToolBarKey.Dispaly

            End If

        Catch ex As Exception
            WaitForm.Instance.Visible = False
            TORVEDORMod.LDExceptionHandler(ex, Me)

        End Try

    End Sub

#End Region

#Region "Lookup Search Functionality"
    ''' <summary>
    ''' Gets the search query with option 5. For MSSQL the query is decrypted with DecryptSql and
    ''' only the part before LD_DBStringSplitByVal is kept.
    ''' </summary>
    Private Sub SearchPopup()

        Try

            Dim lcRetSrchQuery As String = ""
            Dim frmSearchPopup As New frmCommonSearch
            Dim blnShow As DialogResult

            lcRetSrchQuery = pcLDAoAMLProfMaster.getAMLprofileMaster(LD_ClientLevel, 5, "", "", pcDBtypeOLEDB)

            If pcDBtypeOLEDB = DBTypeMSSQL Then

                Dim strarr1() As String
                lcRetSrchQuery = CCMService.Common.CommonCryptoEngine.DecryptSql(lcRetSrchQuery, LD_SampleGenString)

                strarr1 = Split(lcRetSrchQuery, LD_DBStringSplitByVal)

                lcRetSrchQuery = strarr1(0) + ""

            End If

            With frmSearchPopup
                .pcSearchFormCap = "Automatic Master Profile"
                .SearchSQL = lcRetSrchQuery
                .SearchFiledsList = ""
                blnShow = .ShowDialog()
            End With

            ' An empty return string, as when the search is closed without a pick, leaves the form
            ' unchanged.
            If frmSearchPopup.pcSearchRetString <> "" Then
                Dim dispRecords() As String
                ' The first part of the returned string is the profile code, and the first two
                ' parts are passed on to the grid fill.
                dispRecords = Split(frmSearchPopup.pcSearchRetString, DBstringsplit)

                Fill_MonthJobbing(dispRecords(0))
                Fill_MonthJobbingUsingGrid(dispRecords(0), dispRecords(1))
            End If

        Catch ex As Exception
            TORVEDORMod.LDExceptionHandler(ex, Me)
        End Try

    End Sub

#End Region

#Region "Browsing LD GL Master"
    ''' <summary>
    ''' Gets the browse query with option 2 and opens it with multi-value selection. The chosen
    ''' profile is then loaded the same way as in SearchPopup.
    ''' </summary>
    Private Sub BrowseExcecute()

        Try

            Dim lcRetBrwQuery As String = ""
            Dim frmBrowseFrm As New FrmCommonBrowse
            Dim blnShow As DialogResult
            lcRetBrwQuery = pcLDAoAMLProfMaster.getAMLprofileMaster(LD_ClientLevel, 2, "", "", pcDBtypeOLEDB)

            With frmBrowseFrm
                .pcBrowFormCap = "Automatic Master Profile Browse"
                .pcBrowQuery = lcRetBrwQuery
                .mbmultivalue = True
                blnShow = .ShowDialog()
            End With

            Dim dispRec() As String

            ' Split runs before the empty check; on an empty string it returns one element, but
            ' the guard below stops any index from being read.
            dispRec = Split(frmBrowseFrm.pcBrowRetString, ",")

            If frmBrowseFrm.pcBrowRetString <> "" Then
                Fill_MonthJobbing(dispRec(0))
                Fill_MonthJobbingUsingGrid(dispRec(0), dispRec(1))
            End If

        Catch ex As Exception
            TORVEDORMod.LDExceptionHandler(ex, Me)
        End Try

    End Sub

#End Region

#Region "GetFocus"


#End Region

#Region "ReturnFocus"


#End Region

#Region "Interface Implementation"

    ''' <summary>
    ''' On Yes, sets pbClosedsingleton, re-enables the listed frmMenu items and closes the form; on
    ''' No the form stays open.
    ''' </summary>
    Private Sub ExitFormtext()
        Try


            If XtraMessageBox.Show("Do You want to Exit ?.", "Message", MessageBoxButtons.YesNo) = DialogResult.Yes Then
                pbClosedsingleton = True
                With frmMenu
                    .mnucompparameter.Enabled = True
                    .mnCompany.Enabled = True
                    .mnumandatory.Enabled = True
                    .mnuResetDisplay.Enabled = True
                    .mnuAMLMasterProfile.Enabled = True
                End With

                Me.Close()
            Else
                Exit Sub
            End If

        Catch ex As Exception
            TORVEDORMod.LDExceptionHandler(ex, Me)
        End Try

    End Sub
#End Region
End Class
