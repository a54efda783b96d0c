' Prepares the import form for the import type held in MdiCaptn; because of Option Compare Text,
' every MdiCaptn comparison below ignores case. The Load handler first builds the toolbar from a
' list of order fields and zeroes the progress chart and counters. It then loads the DP lookup
' from a query string returned by f.getImportLookup and shows or hides controls in an If/ElseIf
' chain where the first matching caption wins. Next it sets toolbar item visibility, calls
' DPLookup and createprocesslookdataset, disables a fixed set of frmMenu items and fills the firm
' lookup once. A second caption chain finally adjusts the DP, firm and date controls; any
' exception skips the remaining steps and goes to em_Imp.ShowError.
Option Compare Text

Imports System.Data.OleDb
Imports ZENSATRO.CCMSvc.Common
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraEditors
Imports System.IO
Imports LDToolbarControl
Imports WindowsApplication1.clientlevel.dllclientlevel
Imports DevExpress.Utils
Imports CCMService.Entity.Master
Imports LdSchil.LdSchildll
Imports CCMService.Entity
Imports TORVEDOR
Imports CCMService.Entity.Tran
Imports CCMService.Common
Imports DevExpress.XtraEditors.Controls

Partial Public Class frmImpData
    Inherits DevExpress.XtraEditors.XtraForm

    Private Sub frmImpData_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim AL As New ArrayList
        Dim DT As New Data.DataTable
        Dim sapp, Whrfirm As String
        Dim sCondi As String = ""
        Try
            ' Places the form at the top-left corner of its container before it is brought to the
            ' front.
            Me.Top = 0
            Me.Left = 0
            Me.BringToFront()
            ' The import status tab stays hidden until an import has run.
            tabImportstatus.PageVisible = False
            ' Maps the grid check box to Decimal values: checked stores 1D, while unchecked,
            ' grayed and null all store or show 0D, so a bound column only ever receives 1 or 0.
            With RepositoryItemCheckEdit1
                .ValueChecked = 1D
                .ValueUnchecked = 0D
                .ValueGrayed = 0D
                .NullStyle = StyleIndeterminate.Unchecked
                .NullText = 0D
                .ValueGrayed = 0D
            End With
            ' AL is the list of order fields handed to LD_ToolBar: NSDLImport adds five entries,
            ' NsdlImportFatca adds three (no ClientMasterNSDL or ClientAdd3), and every other
            ' caption adds four.
            If MdiCaptn = InPutType.NSDLImport Then
                With AL
                    .Add(OrderField.ClientMasterNSDL_OrderField)
                    .Add(OrderField.ClientBO1_OrderField)
                    .Add(OrderField.ClientAdd1_OrderField)
                    .Add(OrderField.ClientAdd2_OrderField)
                    .Add(OrderField.ClientAdd3_OrderField)
                End With
            ElseIf MdiCaptn = InPutType.NsdlImportFatca Then
                With AL
                    .Add(OrderField.ClientBO1_OrderField)
                    .Add(OrderField.ClientAdd1_OrderField)
                    .Add(OrderField.ClientAdd2_OrderField)
                End With
            Else
                With AL
                    .Add(OrderField.ClientMasterNSDL_OrderField)
                    .Add(OrderField.ClientBO1_OrderField)
                    .Add(OrderField.ClientAdd1_OrderField)
                    .Add(OrderField.ClientAdd2_OrderField)
                End With
            End If
            Me.ToolBar = New LDToolBar
            ' The toolbar is built on BarManagerImpdata from AL, and the visibility loops further
            ' down rely on the items it creates.
            Me.ToolBar.LD_ToolBar(Me, Me.BarManagerImpdata, Me.Bar, AL)
            Me.picedit.Visible = False
            Me.lblLoading.Visible = False
            ' Zeroes the first three points of series 0; the chart must already hold at least
            ' three points, otherwise the index fails and control jumps to the Catch.
            With Me.ChartBar
                .Visible = True
                .Series(0).Points(0).Values(0) = 0
                .Series(0).Points(1).Values(0) = 0
                .Series(0).Points(2).Values(0) = 0
            End With
            Me.lblTRec.Text = ""
            Me.lblTSRec.Text = ""
            Me.lblTUSRec.Text = ""
            Me.lblTrecno.Text = ""
            Me.lblTSRecno.Text = ""
            Me.lblTUSRecno.Text = ""
            Me.ChartBar.RefreshData()
            ' For example, a caption of "Bulk Account Remark" gives the window title "File Import
            ' - Bulk Account Remark".
            Me.Text = "File Import" + " - " + MdiCaptn
            Me.Grmain.Text = MdiCaptn
            Me.GrImpexp.Text = "Primary Detail's"
            '<---BAL---->
            If MdiCaptn = AddressImport_ClientMaster_NSDL Or MdiCaptn = parentbranchcodeupdateBO Then
                sapp = f.getImportLookup(em_Imp.Application, 1, em_Imp.listValue)
            Else
                sapp = f.getImportLookup(em_Imp.Application, 2, em_Imp.listValue)
            End If

            ' The closure status label and combo are hidden for every caption except
            ' ClosureStatusUpdate; that caption's branch further down shows and enables them.
            If MdiCaptn <> ClosureStatusUpdate Then
                Me.lblclstatus.Visible = False
                Me.cmbclstatus.Visible = False

            End If
            dta_lookup = em_Imp.getDataSet(sapp, em_Imp.listValue)
            ' The DP lookup uses DPName as both its display and value member, so EditValue and
            ' pdpname hold the DP name and not the id; the DPId column is added but hidden.
            With Me.ledpcode
                .Properties.ShowDropDown = ShowDropDown.Never
                .Properties.SearchMode = SearchMode.OnlyInPopup
                .Properties.DataSource = dta_lookup
                .Properties.Columns.Add(New LookUpColumnInfo((DPCol.DPName), 100, DPCol.DPName))
                .Properties.Columns.Add(New LookUpColumnInfo((DPCol.DPId), 100, DPCol.DPId))
                .Properties.Columns(1).Visible = False
                .Properties.DisplayMember = DPCol.DPName
                .Properties.ValueMember = DPCol.DPName
                .Properties.DropDownRows = 3
                ' This selects the first lookup row. If the lookup returns no rows, EditValue is
                ' Nothing and pdpname is set to an empty string.
                .ItemIndex = 0
                pdpname = Convert.ToString(.EditValue)
                ' msub receives the current caption here, before any branch runs.
                msub = MdiCaptn
                ' Only the first matching branch runs, so AddressImport_ClientMaster_CDSL is
                ' handled here and leaves the lookup disabled, even though the caption also
                ' appears in the next condition.
                If MdiCaptn = DormantAccountCDSL Or MdiCaptn = AddressImport_ClientMaster_CDSL Then
                    .Enabled = False
                ElseIf MdiCaptn = UniqueReasoninNSDL Or MdiCaptn = UniqueReasonClientMasterCDSL Or MdiCaptn = AddressImportU1994_MasterNSDL Or MdiCaptn = AddressImportU1994_ClientMasterCDSL Or MdiCaptn = AddressImport_ClientMaster_CDSL Then
                    .Enabled = True
                    ' Only the U1994 CDSL caption shows the check box and batch field and relabels
                    ' the date caption as "Extension".
                    If MdiCaptn = AddressImportU1994_ClientMasterCDSL Then
                        chkCheck.Visible = True
                        Me.lbldate.Text = "Extension"
                        Me.lebatchno.Visible = True
                    End If
                ElseIf MdiCaptn = ClientAdditionMobile Then
                    .Enabled = True
                ElseIf MdiCaptn = ClientAddDpid Then
                    .Enabled = True
                ElseIf MdiCaptn = AddressImport_BOL_MasterNSDL Then
                    .Enabled = True
                ElseIf MdiCaptn = OldAccountClose Then
                    .Enabled = False
                ElseIf MdiCaptn = AccountClosureMandatoryFieldsUpdation Or MdiCaptn = BranchCodeandBankCodeUpdate Then
                    .Visible = False
                    Me.lblDpId.Visible = False
                    .Enabled = False
                ElseIf MdiCaptn = MasterBO_MappingFileImport Then
                    .Visible = False
                    Me.lblDpId.Visible = False
                    .Enabled = False
                    Me.hylnkSampleFile.Visible = True
                ElseIf MdiCaptn = ReadFilefromDirectrory Then
                    .Enabled = True
                    Me.hylnkSampleFile.Visible = True
                ElseIf MdiCaptn = MakerCheckerDataComp Then
                    .Enabled = False
                    Me.lbldate.Visible = True
                    Me.lbldate.Text = "Date"
                ElseIf MdiCaptn = AddressImportU1994 Or MdiCaptn.Trim = AddressImport_ClientMaster_NSDL Then
                    Me.hylnkSampleFile.Visible = True
                ElseIf MdiCaptn = BulkDormantAccountUpdation Then
                    .Enabled = False
                    Me.hylnkSampleFile.Visible = True
                ElseIf MdiCaptn = CloseAcountCDSL Then
                    .Enabled = False
                    Me.hylnkSampleFile.Visible = True
                ElseIf MdiCaptn = StatementNameFile_NSDL Or MdiCaptn = StatementNameFile_CDSL Or MdiCaptn = POAMaster_MasterNSDL Then
                    .Enabled = False
                    Me.hylnkSampleFile.Visible = True
                ElseIf MdiCaptn = Depository_CMIImport_Folder Then
                    .Enabled = True
                ElseIf MdiCaptn = DPID_FromateStructureBODetailsupdate Or MdiCaptn = UpdateClientDetailsFromZip Or MdiCaptn = BOActionCombRemarkUpdation Or MdiCaptn = BulkBOActionCombRemarkUpdation Or MdiCaptn = BulkPANImport Or MdiCaptn = MoveFileFromDirectory Then
                    .Enabled = True
                    .Visible = False
                    Me.cbokraoption.Visible = False
                    Me.lblDpId.Visible = False
                    Me.ledpcode.Enabled = False
                ElseIf MdiCaptn = NsdlDisengageDate Or MdiCaptn = ImpDPErrorLog Or MdiCaptn = DisengagementDate Then
                    .Enabled = True
                    .Visible = False
                    Me.cbokraoption.Visible = False
                    Me.lblDpId.Visible = True
                    Me.ledpcode.Enabled = False
                ElseIf MdiCaptn = UpdateDataCSV Then
                    .Enabled = True
                    .Visible = False
                    Me.cbokraoption.Visible = False
                    Me.lblDpId.Visible = True
                    Me.ledpcode.Enabled = False
                    Me.hylnkSampleFile.Visible = True
                ElseIf MdiCaptn = ImportEmailIDforeMailStatement Then
                    .Enabled = True
                    .Visible = False
                    Me.cbokraoption.Visible = False
                    Me.lblDpId.Visible = True
                    Me.ledpcode.Enabled = False
                    Me.hylnkSampleFile.Visible = True
                ElseIf MdiCaptn = InPutType.NSDLImport Then
                    .Enabled = True
                    .Visible = False
                    Me.cbokraoption.Visible = False
                    Me.lblDpId.Visible = True
                    Me.ledpcode.Enabled = False
                ElseIf MdiCaptn = ImportAADHARCARDdetailfromDPFolder Then
                    .Enabled = True
                    .Visible = False
                    Me.cbokraoption.Visible = False
                    Me.lblDpId.Visible = True
                    Me.ledpcode.Enabled = False
                ElseIf MdiCaptn = ClosureStatusUpdate Then
                    .Enabled = True
                    .Visible = False
                    Me.cbokraoption.Visible = False
                    Me.lblDpId.Visible = True
                    Me.ledpcode.Enabled = True
                    Me.lblclstatus.Visible = True
                    Me.cmbclstatus.Enabled = True
                ElseIf MdiCaptn = parentbranchcodeupdateBO Then
                    Me.ledpcode.Visible = True
                    Me.cmbNSDLCorporatesign.Visible = True
                    Me.lbldate.Visible = True
                    Me.lbldate.Text = "Parent Branch"
                    Me.lblDpId.Visible = True
                    Me.ledpcode.Enabled = True
                ElseIf MdiCaptn = "Bulk Account Remark" Then
                    .Enabled = True
                    .Visible = True
                    Me.cbokraoption.Visible = False
                    Me.lblDpId.Visible = True
                    Me.ledpcode.Enabled = False
                    Me.hylnkSampleFile.Visible = True
                ElseIf MdiCaptn = NSDLCompcodechange Then
                    Me.ledpcode.Visible = True
                    Me.lblDpId.Visible = True
                    Me.ledpcode.Enabled = True
                ElseIf MdiCaptn = UpdateAOFlagBO Then
                    .Enabled = True
                    .Visible = False
                    Me.ledpcode.Visible = True
                    ledpcode.Enabled = False
                    Me.lblDpId.Visible = False
                    Me.GrConImpExp.Visible = False
                    Me.GrImpexp.Visible = False
                End If
            End With

            If MdiCaptn = MakerCheckerDataComp Then
                Me.cmbCallConfirmation.Visible = True
            End If
            ' Toolbar items with a blank LinkName are left unchanged in both loops. For these two
            ' captions every named item is shown; for all others the FindorrecopyFile item is
            ' hidden and the rest are shown. That comparison is made on the untrimmed LinkName,
            ' while the blank check trims it.
            If MdiCaptn = InPutType.NsdlImportFatca Or MdiCaptn = UpdateAOFlagBO Then
                For Each mm In Me.BarManagerImpdata.Items

                    If Not (mm.LinkName.Trim = "") Then
                        mm.Visible = True
                    End If
                Next
            Else
                For Each mm In Me.BarManagerImpdata.Items
                    If Not (mm.LinkName.Trim = "") Then
                        If mm.LinkName = FindorrecopyFile Then
                            mm.Visible = False
                        Else
                            mm.Visible = True
                        End If

                    End If
                Next
            End If

            ' Both helpers run only after the caption-specific layout above has been applied.
            DPLookup()
            createprocesslookdataset()
            ' These frmMenu entries are disabled every time the form loads.
            With frmMenu
                .mnuBank.Enabled = False
                .mnuNsdlImpMaster.Enabled = False
                .mnuPOALink.Enabled = False
                .mnuImoDPE4.Enabled = False
                .mnuImpDPA5.Enabled = False
                .mnuImpdpb9.Enabled = False

                .mnuMasterPOADPE4.Enabled = False
                .mnuMasterPOADPA5.Enabled = False
                .mnuCDSLImpBank.Enabled = False
                .mnuNsdlImpMaster.Enabled = False
                .mnucompparameter.Enabled = False
                .mnCompany.Enabled = False
                .mnumandatory.Enabled = False
                .mnuResetDisplay.Enabled = False
                .mnuCDSLImpPin.Enabled = False
                .mnuImpLDclosure.Enabled = False
                .mnuImportDebarred.Enabled = False
                .MnuCDSLChargesVar.Enabled = False
                .mnuImpNSDlChg.Enabled = False
                .mnuBulkDealerCodeImport.Enabled = False
                .mnuUCCResponseImport.Enabled = False
                .mnuBulkTerminalUp.Enabled = False
                .mnuDPS9ClientImport.Enabled = False
                .mnuimpcdslcd11.Enabled = False
                .mnuNSDLClientImport.Enabled = False
                .mnuFatcaPoaGurImport.Enabled = False
                .mnubulkuserdefinedimport.Enabled = False
                .mnuBulkCallconfirmation.Enabled = False
                .mnuIMPKRA.Enabled = False
                .mnuimpInstaBOID.Enabled = False
                .mnuimputi90fieldsdata.Enabled = False
                .mnuimputiAUMFile.Enabled = False
                .mnuimputicdddata.Enabled = False
                .mnuPANReconciliation.Enabled = False
                .mnuImpUTIBulkDematPOA.Enabled = False
                .mnuImpNACHResponse.Enabled = False
                .mnuDPSchemeDetails.Enabled = False
                .mnuImpStampDutyDetails.Enabled = False
                .mnuKRAstatusUpdate.Enabled = False
                .mnuCombranchchange.Enabled = False
                .mnuBulkComBranchChange.Enabled = False
                .mnuCKYCDataMod.Enabled = False
                .mnuNSDLBOIDimport.Enabled = False
                .mnuMarkUnmarkMinBroke.Enabled = False
                .mnuecsimport.Enabled = False


            End With

            Whrfirm = ""
            ' The firm lookup is populated only while it has no data source, so a second pass does
            ' not add its columns again. Unlike ledpcode, its value member is DPId, so its
            ' EditValue is the firm id while the name is displayed.
            With Me.lefirm
                If .Properties.DataSource Is Nothing Then
                    ' Users whose rights equal GroupAdmin get the firm list built with
                    ' EM_FIRMNUMBER.DPCode; everyone else gets the FirmUnderFundware variant.
                    If em_Imp.Rights(EM_UAR.FirmCode) = GroupAdmin Then
                        Whrfirm = BLs.getALLFirmnumber(em_Imp.Application, EM_FIRMNUMBER.DPCode, em_Imp.listValue)
                    Else
                        Whrfirm = BLs.getALLFirmnumber(em_Imp.Application, EM_FIRMNUMBER.FirmUnderFundware, em_Imp.listValue)
                    End If
                    .Properties.DataSource = em_Imp.getDataSet(Whrfirm, em_Imp.listValue)
                    .Properties.SearchMode = SearchMode.AutoComplete
                    .Properties.ShowDropDown = ShowDropDown.Never
                    .Properties.ShowPopupShadow = False
                    .Properties.Columns.Add(New LookUpColumnInfo(DPCol.DPName, 20, DPCol.DPName))
                    .Properties.Columns.Add(New LookUpColumnInfo(DPCol.DPId, 10, DPCol.DPId))
                    .Properties.DisplayMember = DPCol.DPName
                    .Properties.ValueMember = DPCol.DPId
                    .Properties.Columns(DPCol.DPId).Visible = False
                End If
            End With
            ' Runs after the first caption chain and overrides it. For example, UpdateDataCSV hid
            ' ledpcode earlier but reaches the final Else here, which makes ledpcode visible again
            ' and hides lefirm.
            If MdiCaptn = TradingAcChange Then
                Me.lblDpId.Hide()
                Me.ledpcode.Hide()
                Me.lefirm.Visible = False
            ElseIf MdiCaptn = BulkAccountCallConfirmation Or MdiCaptn = ClosureStatusUpdate Then
                Me.lblDpId.Text = "Firm Code"
                Me.ledpcode.Visible = False
                Me.leexchange.Visible = True
                Me.lbldate.Text = "Date Format"
                Me.lbldate.Visible = True
                Me.DtOldExpDate.Visible = False
                Me.lefirm.Visible = True
            ElseIf MdiCaptn = CDSLAddClientDetails Then
                Me.lblDpId.Text = "Branch Code"
                Me.ledpcode.Visible = False
                ' Only GroupAdmin, VictoriaUser and SuperUser rights get the extra "Existing BO
                ' Non -InActive BO" choice; the KRA option combo is shown for this caption
                ' whatever the rights.
                If (em_Imp.Rights(EM_UAR.FirmCode) = GroupAdmin Or em_Imp.Rights(EM_UAR.FirmCode) = VictoriaUser Or em_Imp.Rights(EM_UAR.FirmCode) = SuperUser) Then
                    Dim i As Integer = cbokraoption.Properties.Items.Add("Existing BO Non -InActive BO")
                    Me.cbokraoption.Visible = True
                End If
                Me.cbokraoption.Visible = True
            ElseIf MdiCaptn = UIDImport Then
                Me.cboUIDOption.Visible = True
            ElseIf MdiCaptn = BulkDataMod Or MdiCaptn = NsdlDisengageDate Or MdiCaptn = ClientMasterRationCard_MasterNSDL Then
                Me.lblDpId.Text = "Firm Code"
                Me.lefirm.Visible = True
            ElseIf MdiCaptn = ClientMasterRationCard_MasterNSDL Then
                Me.lblDpId.Text = "Firm Code"
                Me.lefirm.Visible = True
            ElseIf MdiCaptn = InPutType.NsdlImportFatca Then
                Me.lblDpId.Text = "Firm Code"
                Me.ledpcode.Visible = False
                Me.lefirm.Visible = True
            Else
                Me.lefirm.Visible = False
                Me.ledpcode.Visible = True

            End If

            ' dta_lookup is disposed only when every earlier step succeeded, because an exception
            ' jumps straight to the Catch.
            dta_lookup.Dispose()
            ' Sets the WaitForm entry for this key to False at the end of a successful load.
            WaitForm.Instance("Wfb8gbzEoKHR", Nothing) = False
        Catch ex As Exception
            ' Any failure above stops the remaining setup; the exception and this form are passed
            ' to em_Imp.ShowError instead of being rethrown.
            em_Imp.ShowError(ex, Me)
        End Try
    End Sub
End Class
