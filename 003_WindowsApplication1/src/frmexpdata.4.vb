' Prepares the export form when it loads, shaping one screen for many export options according to
' the value in Exportto. The load first resets shared state: the root path, the toolbar, the
' chart, the record labels, the client code lookup, the date range, the bar items and the main
' menu entries. A long If/ElseIf chain then shows, hides, enables and moves panels for the chosen
' option. Several independent If blocks after it can override what the chain set. Option Compare
' Text makes every Exportto comparison ignore case, so "mnuexpCDSLMFGClient" and
' "mnuExpCDSLMFGClient" match the same branches.
Option Compare Text
Imports CCMService.Entity
Imports Oracle.ManagedDataAccess.Client
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls

Partial Public Class frmexpdata
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Runs once on load and does all setup inside one Try, so an exception at any step skips every
    ''' later step; the controls keep whatever state they had reached.
    ''' </summary>
    Private Sub frmexpdata_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim AL As New ArrayList
        Dim tempDataTable As New DataTable()
        Dim MstCls As String = ""
        ' Used only by the operator lookup in the IDBI and SSL client-details branches.
        Dim cls As New clsValidate
        Try
            Me.Top = 0
            Me.Left = 0


            ' A blank user level or level "A" uses the root path as given. Any other level gets a
            ' per-level folder; for example root "C:\data/" with level "B" becomes
            ' "C:\data\images\members\B\", because TrimEnd removes only trailing forward slashes.
            If Export.UserLevel.Trim = "" Or Export.UserLevel = "A" Then
                ROOTFILEPATH = Trim(Export.ROOTFILEPATH)
            Else
                ROOTFILEPATH = Trim(Export.ROOTFILEPATH).TrimEnd("/"c) & "\images\members\" & Export.UserLevel.Trim() & "\"
            End If


            ' Stays empty and is passed to every Export_Fillcombo call in this method.
            Dim MaxLen As String = ""
            With AL
                .Add("MapInId")
                .Add("Clienttype")
                If Exportto = "mnuidbiexport" Or Exportto = "mnuExpCDSLMFGClient" Or Exportto = "mnuexpCDSLPOALetter" Or Exportto = "mnucentralKYCexport" Or Exportto = "mnuExpCDSLFront" Then
                    .Add("Clientparent")
                End If
                .Add("Clientid")
                .Add("Clientname")
            End With
            Me.PicEdit.Visible = False

            ' Sets the three chart points to zero and clears the three record labels, so counts
            ' left on the form from earlier are not shown; RefreshData then redraws the bars.
            With Me.ChartBar
                .Visible = True
                .Series(0).Points(0).Values(0) = 0
                .Series(0).Points(1).Values(0) = 0
                .Series(0).Points(2).Values(0) = 0
            End With

            Me.lblTrec.Text = ""
            Me.lblSrec.Text = ""
            Me.lblUrec.Text = ""
            Me.ChartBar.RefreshData()
            ' Both modification checkboxes start unchecked; the "mnuexpnsdlpoaupdate" branch later
            ' checks the POA one again.
            Me.nchksignmodified.CheckState = CheckState.Unchecked
            Me.nchkpoaModified.CheckState = CheckState.Unchecked
            Me.grVwMain.OptionsBehavior.Editable = False


            ' The toolbar helper receives the form, its bar manager, the bar and the name list
            ' built above.
            clsToolbar = New LDToolBar
            clsToolbar.LD_ToolBar(Me, Me.BarManagerExpData, Me.Bar1, AL)

            ' The title pads the word "Export" with spaces and then appends the raw Exportto key.
            Me.Text = "Export" & "                                                                                                                                     " & Exportto
            ' Chooses lookup selector 1 for these three options and 2 for all others; the returned
            ' string is passed to Export_Fillcombo to fill the client code lookup.
            If Exportto = "mnuexpCDSLMFGClient" Or Exportto = "mnucentralKYCexport" Or Exportto = "mnuexpKraModified" Then
                MstCls = cmn.getImportLookup(Export.pnUserLevel, 1, Export.coll)
            Else
                MstCls = cmn.getImportLookup(Export.pnUserLevel, 2, Export.coll)
            End If


            ' The lookup lists and returns Clientpcode, keeps Clientname as a hidden second
            ' column, and selects the first row so that a code is chosen by default.
            With ledpcode
                .Properties.ShowDropDown = DevExpress.XtraEditors.Controls.ShowDropDown.Never
                .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.OnlyInPopup
                .Properties.DataSource = dobj.Export_Fillcombo(MstCls, Export.uCode, Export.uName, Export.strColNames(0), MaxLen, Export.coll).DefaultView
                .Properties.Columns.Add(New LookUpColumnInfo("Clientpcode", 100, "Clientpcode"))
                .Properties.Columns.Add(New LookUpColumnInfo("Clientname", 100, "Clientname"))
                .Properties.Columns(1).Visible = False
                .Properties.DisplayMember = "Clientpcode"
                .Properties.ValueMember = "Clientpcode"
                .Properties.DropDownRows = 3
                .ItemIndex = 0
                .Enabled = True
            End With
            ' Copies the selected code into txtpcode; when no row is selected EditValue is
            ' Nothing, and Convert.ToString turns that into an empty string.
            txtpcode = Convert.ToString(Me.ledpcode.EditValue)
            Me.ddpDateFrom.DateTime = Date.Today
            Me.ddpDateTo.DateTime = Date.Today

            ' Enables every named bar item except BarItemMenu, which is disabled. Items with a
            ' blank name are left as they are. The loop variable is Object, so BarItemName and
            ' Enabled are resolved late.
            For Each ItemColn As Object In BarManagerExpData.Items
                If Not ItemColn.BarItemName.Trim = "" Then
                    If ItemColn.BarItemName = "BarItemMenu" Then
                        ItemColn.Enabled = False
                    Else
                        ItemColn.Enabled = True
                    End If
                End If
            Next

            ' Disables a fixed set of frmMenu entries, among them several of the export options
            ' handled in the branches below.
            With frmMenu
                .mnuutiexport.Enabled = False
                .mnuexpNSDLClientPoaMapping.Enabled = False
                .mnuexpNSDLFront.Enabled = False  'RDF-3004
                .mnuexpCDSLBack.Enabled = False
                .mnuExpCDSLFront.Enabled = False  'RDF-3004
                .mnukraexportincdslformat.Enabled = False
                .mnukraexportinnsdlformat.Enabled = False
                .mnukraexportindotexformat.Enabled = False
                .mnuexpnsdlmodclpoa.Enabled = False
                .mnucompparameter.Enabled = False
                .mnCompany.Enabled = False
                .mnumandatory.Enabled = False
                .mnuResetDisplay.Enabled = False
                .mnuPOAExport.Enabled = False
                .mnuidbiexport.Enabled = False
                .mnuRgClResponse.Enabled = False
                .mnuUtiProductPermission.Enabled = False
                .mnuRgDPModification.Enabled = False
                .mnuTestEmailRecordsList.Enabled = False
                .mnucentralKYCexport.Enabled = False
                .mnuSSLSMSFileExport.Enabled = False
                .mnuSSLClientDetailsExport.Enabled = False
                .mnuEstamping.Enabled = False
            End With

            ' Checked maps to 1D, and both unchecked and grayed map to 0D. A null cell is drawn as
            ' grayed, so null and 0 look the same in the grid.
            With Repositoryitemcheckedit1
                .ValueChecked = 1D
                .ValueUnchecked = 0D
                .ValueGrayed = 0D
                .NullStyle = DevExpress.XtraEditors.Controls.StyleIndeterminate.Grayed
                .NullText = 0D
                .ValueGrayed = 0D
            End With

            ' Only the first matching branch of this chain runs. Options not named here keep the
            ' designer layout until the separate blocks that follow.
            If Exportto = "mnucentralKYCexport" Then        'Added on 04-Apr-2019
                Me.pcMain.Visible = True
                Me.pcMain.Enabled = True
                Me.pcdate.Visible = False
                Me.pnlpoamodification.Visible = False
                Me.lblkramodifed.Visible = True
                Me.chkInstaClient.Visible = True
                Me.lblkramodifed.Text = "For Modify Client"
            ElseIf Exportto = "mnuidbiexport" Then
                'Added on 08-Apr-2019
                Me.pcdate.Visible = False
                Me.pnlpoamodification.Visible = False
                Me.lblkramodifed.Visible = True
                Me.chkInstaClient.Visible = True
                Me.lblkramodifed.Text = "For Modify Client"

                'F39004 24-Jul-2020
                Me.pnlUserID.Visible = True
                ' Lookup selector 4 feeds GetRecord to find the operator ID. If the result is
                ' blank, the user code is used instead, cut to six characters when longer; for
                ' example "ABCDEFGH" becomes "ABCDEF", while "ABCDE" stays whole.
                Dim strfield1 As String = cmn.getImportLookup(Export.pnUserLevel, 4, Export.coll)
                Dim stroperator As String = cls.GetRecord(strfield1, CInt(Export.coll))
                If Trim(stroperator) <> "" Then
                    Me.ctxtOperator.Text = stroperator
                Else
                    If Export.uCode.Trim().Length > 6 Then
                        Me.ctxtOperator.Text = Export.uCode.Substring(0, 6)
                    Else
                        Me.ctxtOperator.Text = Export.uCode
                    End If
                End If

            ElseIf Exportto = "mnuSSLClientDetailsExport" Then
                'Added on 08-Apr-2019
                Me.pcdate.Visible = False
                Me.pnlpoamodification.Visible = False
                Me.lblkramodifed.Visible = True
                Me.chkInstaClient.Visible = True
                Me.lblkramodifed.Text = "For Modify Client"

                'F39004 24-Jul-2020
                Me.pnlUserID.Visible = True
                ' Same operator ID lookup and six-character fallback as the IDBI branch above.
                Dim strfield1 As String = cmn.getImportLookup(Export.pnUserLevel, 4, Export.coll)
                Dim stroperator As String = cls.GetRecord(strfield1, CInt(Export.coll))
                If Trim(stroperator) <> "" Then
                    Me.ctxtOperator.Text = stroperator
                Else
                    If Export.uCode.Trim().Length > 6 Then
                        Me.ctxtOperator.Text = Export.uCode.Substring(0, 6)
                    Else
                        Me.ctxtOperator.Text = Export.uCode
                    End If
                End If

            ElseIf Exportto = "mnukraexportindotexformat" Then        'Added on 04-Apr-2019
                Me.pcMain.Visible = False
                Me.pnlpoamodification.Visible = False
                Me.lblkramodifed.Visible = True
                Me.lblkramodifed.Text = "Only Modify KRA"
                Me.chkkramodified.Visible = True

            ElseIf Exportto = "mnuExpSebiSSLCDSLformat" Or Exportto = "mnuexpnsdlmodclpoa" Or Exportto = "mnuexpSebiSSLNSDLformat" Or Exportto = "mnuExpSebiSSFullFileFormat" Then
                Me.pcMain.Enabled = True
                Me.pnlKRADetails.Visible = False
                Me.pcdate.Enabled = True
                Me.pnlpoamodification.Visible = False
            ElseIf Exportto = "mnukraexportinnsdlformat" Then
                Me.lblkramodifed.Visible = True
                Me.lblkramodifed.Text = "For Frozen Client"
                Me.cmbckycoption.Visible = True
                ' Removing before adding leaves exactly one "All" and one "Frozen" at the end of
                ' the list, even if either was already present.
                Me.cmbckycoption.Properties.Items.Remove("All")
                Me.cmbckycoption.Properties.Items.Remove("Frozen")
                Me.cmbckycoption.Properties.Items.Add("All")
                Me.cmbckycoption.Properties.Items.Add("Frozen")
                Me.cmbckycoption.SelectedText = "All"

                Me.pcMain.Enabled = True
                Me.pnlKRADetails.Visible = False
                Me.pcdate.Enabled = True
                Me.pnlpoamodification.Visible = False
            ElseIf Exportto = "mnuexpnsdlpoaupdate" Then
                ' POA update for NSDL shows the date panel, shows but locks pcMain, and checks the
                ' POA modified box reset earlier in this method.
                Me.pcMain.Visible = True
                Me.pcMain.Enabled = False
                Me.pcdate.Visible = True
                Me.pnlpoamodification.Visible = True
                Me.nchkpoaModified.Checked = True
            ElseIf Exportto = "mnuexpcdslpoaupdate" Then
                Me.pcMain.Visible = True
                Me.pcMain.Enabled = False
                Me.pcdate.Visible = True
                Me.pnlpoamodification.Visible = False
            ElseIf Exportto = "mnuExpCDSLFront" Then
                Me.pcMain.Enabled = True
                Me.pnlKRADetails.Visible = False
                Me.pcdate.Enabled = True
                Me.pnlpoamodification.Visible = False
                Me.chkSelectAll.Visible = True
                Me.chkInstaClient.Visible = True
                Me.chknewformat.Visible = True
                Me.lblkramodifed.Text = "For Modify Client"
                Me.lblkramodifed.Visible = True
            ElseIf Exportto = "mnutranValid" Then
                Me.pcMain.Enabled = True
                Me.pnlKRADetails.Visible = False
                Me.pcdate.Enabled = True
                Me.pnlpoamodification.Visible = False
            ElseIf Exportto = "mnuTestEmailRecordsList" Then
                Me.pcMain.Visible = False
                Me.pcMain.Enabled = False
                Me.pcdate.Visible = True
                Me.pnlpoamodification.Visible = False
                Me.pnlKRADetails.Visible = False
                Me.chkSelectAll.Visible = True
            ElseIf Exportto = "mnuExpNorbenoCDSLSigDate" Or Exportto = "mnuexpCDSLMFGClient" Then
                Me.pcMain.Visible = True
                Me.pcMain.Enabled = True
                Me.pcdate.Visible = True
                Me.pnlpoamodification.Visible = False
            ElseIf Exportto = "mnuExpCDSLBack" Or Exportto = "mnuexpCDSLModifyKRAStatusFile" Or Exportto = "mnuexpNSDLModifyKRAStatusFile" Then
                Me.pcMain.Visible = True
                Me.pcMain.Enabled = False
                Me.pcdate.Visible = True
                Me.pnlpoamodification.Visible = False
                Me.pnlckycEmpCode.Visible = False
                Me.grVwMain.BestFitColumns()
            ElseIf Exportto = "mnuexpCDSLNewKRADetails" Then
                ' Hides the date panel and the employee code picker but shows the trigger date
                ' label. The CKYC combo fill is delegated to export_fillcombo_ckyc.
                Me.pcMain.Visible = True
                Me.pcMain.Enabled = False
                Me.pnlpoamodification.Visible = False
                pnlckycEmpCode.Visible = True
                Me.lblckycempcode.Visible = False
                Me.leckycempcdoe.Visible = False
                Me.lblTriggerDate.Visible = True
                export_fillcombo_ckyc()
                Me.pcdate.Visible = False
            ElseIf Exportto = "mnuExpCdslFront" Then
                Me.pcMain.Visible = True
                Me.pcMain.Enabled = False
                Me.pcdate.Visible = True
                Me.pnlpoamodification.Visible = False
                Me.pnlckycEmpCode.Visible = False
                Me.chkSelectAll.Visible = True
            ElseIf Exportto = "mnucempcodetrack" Then
                Me.pcMain.Visible = True
                Me.pcMain.Enabled = False
                Me.pcdate.Visible = True
                Me.lblkramodifed.Visible = True
                Me.lblkramodifed.Text = "CKYC Option"
                Me.cmbckycoption.Visible = True
                ' Clears the list first, so only these five CKYC stages are offered; index 0
                ' selects "Captured".
                Me.cmbckycoption.Properties.Items.Clear()
                Me.cmbckycoption.Properties.Items.Add("Captured")
                Me.cmbckycoption.Properties.Items.Add("Searched")
                Me.cmbckycoption.Properties.Items.Add("Uploaded")
                Me.cmbckycoption.Properties.Items.Add("Downloaded")
                Me.cmbckycoption.Properties.Items.Add("Rejected")
                Me.cmbckycoption.SelectedIndex = 0
            ElseIf Exportto = "mnuexpnsdlPOAgenOption" Then
                Me.pcMain.Visible = True
                Me.pcMain.Enabled = False
                Me.pcdate.Visible = True
                Me.pnlpoamodification.Visible = False
                Me.PanelControl3.Visible = False
            ElseIf Exportto = "mnuexpNSDLReinstate" Then
                ' With the surrounding panels hidden, the date panel is moved to the top-left
                ' corner at (5, 5) so that it does not sit in empty space.
                Me.PanelControl3.Visible = False
                Me.pcMain.Visible = False
                Me.pnlKRADetails.Visible = False
                Me.pnlckycEmpCode.Visible = False
                Me.pcdate.Enabled = True
                Me.pnlpoamodification.Visible = False
                Me.chkSelectAll.Visible = True
                Me.pcdate.Location = New System.Drawing.Point(5, 5)
            ElseIf Exportto = "mnuexpCDSLReinstate" Then
                Me.PanelControl3.Visible = False
                Me.pcMain.Visible = False
                Me.pnlKRADetails.Visible = False
                Me.pnlckycEmpCode.Visible = False
                Me.pcdate.Enabled = True
                Me.pnlpoamodification.Visible = False
                Me.chkSelectAll.Visible = True
                Me.pcdate.Location = New System.Drawing.Point(5, 5)
            ElseIf Exportto = "mnuexpKraModified" Then
                ' Keeps the KRA status panel, shrunk to 200 by 30, but hides its status,
                ' date-criteria and update-flag controls. It shows the insta-client, PCR and
                ' client-status controls in their place.
                Me.pcMain.Enabled = True
                Me.pnlKRADetails.Visible = False
                Me.pcdate.Enabled = True
                Me.cboclientstatus.Visible = False
                Me.lblkradate.Visible = False
                Me.cmbDateCriteria.Visible = False
                Me.LabelControl8.Visible = False
                Me.lekraupdateFlag.Visible = False
                Me.pnlpoamodification.Visible = False
                Me.pnlkrastatus.Size = New System.Drawing.Size(200, 30)
                Me.pnlkrastatus.Visible = True
                Me.chkInstaClient.Visible = True
                Me.lblkramodifed.Text = "For Modify Client"
                Me.lblkramodifed.Visible = True
                Me.chkpcr.Visible = True
                Me.lblclstatus.Visible = True
                Me.lblclstatus.Text = "Client Status"
            End If

            ' Runs after the chain and overrides it. For "mnuexpCDSLMFGClient" the chain enabled
            ' pcMain, and this block disables it again and shows the KRA details panel. The "from"
            ' date is relabelled as the PAN verification date.
            If Exportto = "mnuExpCDSLMFGClient" Or Exportto = "mnuexpCDSLPOALetter" Or Exportto = "mnuEmailPOA_Aadhar" Or Exportto = "mnuexpNSDLInstaClient" Then
                Me.pcMain.Enabled = False
                Me.pnlKRADetails.Visible = True
                Me.pcdate.Enabled = True
                Me.pnlpoamodification.Visible = False
                Me.chkSelectAll.Visible = True
                Me.lblFromdate.Text = "PAN Verification Date"

                Me.cmdImportPANList.Visible = True    'Added On 28-Jun-2021
                Call export_fillCombo_PANVerificationStatus()
            End If


            ' Firm follow-up reuses the CKYC employee code panel as a firm-number picker, resizing
            ' and moving it and the select-all box.
            If Exportto = "mnuexpcdslDPfollowup" Then
                Me.lblkramodifed.Visible = False
                Me.cmbckycoption.Visible = False
                Me.pcMain.Visible = True
                Me.pcMain.Enabled = False
                Me.pnlpoamodification.Visible = False
                pnlckycEmpCode.Visible = True
                Me.lblckycempcode.Visible = True
                Me.lblckycempcode.Text = "Firm Number"
                Me.chkSelectAll.Visible = True
                Me.leckycempcdoe.Visible = True
                Me.lblTriggerDate.Visible = False
                Me.leckycempcdoe.Size = New System.Drawing.Size(134, 22)
                Me.leckycempcdoe.Location = New System.Drawing.Point(87, 6)
                Me.chkSelectAll.Location = New System.Drawing.Point(909, 0)
                Me.chkSelectAll.Size = New System.Drawing.Size(119, 20)
                Me.ddpDateFrom.Visible = True
                Me.ddpDateTo.Visible = True
                Me.pcdate.Visible = True
                ' Firm numbers come from cmnFirm with selector 7, and Nothing is passed to
                ' Export_Fillcombo where the other fills pass Export.coll.
                MstCls = cmnFirm.getALLFirmnumber(Export.pnUserLevel, 7, Export.coll)
                With Me.leckycempcdoe
                    .Properties.ShowDropDown = DevExpress.XtraEditors.Controls.ShowDropDown.Never
                    .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.OnlyInPopup
                    .Properties.DataSource = dobj.Export_Fillcombo(MstCls, Export.uCode, Export.uName, Export.strColNames(0), MaxLen, Nothing).DefaultView
                    .Properties.Columns.Add(New LookUpColumnInfo("cmbFirm_no", 100, "Firm Number"))
                    .Properties.DisplayMember = "cmbFirm_no"
                    .Properties.ValueMember = "cmbFirm_no"
                    .ItemIndex = 0
                    .Enabled = True
                End With
            End If


            ' For these three options the CKYC combo is cleared and refilled with four filter
            ' choices, and the first one is selected. This also replaces whatever list the earlier
            ' branches set.
            If Exportto = "mnuExpCDSLMFGClient" Or Exportto = "mnuexpCDSLPOALetter" Or Exportto = "mnuEmailPOA_Aadhar" Then
                Me.lblkramodifed.Visible = True
                Me.pnlkrastatus.Visible = True
                Me.chkkramodified.Visible = False
                Me.cmbckycoption.Visible = True
                Me.cmbckycoption.Properties.Items.Clear()
                Me.cmbckycoption.Properties.Items.Add("Aadhar Linked")
                Me.cmbckycoption.Properties.Items.Add("Only Modify KRA")
                Me.cmbckycoption.Properties.Items.Add("Frozen")
                Me.cmbckycoption.Properties.Items.Add("SMSView Not Defined")
                Me.cmbckycoption.SelectedIndex = 0

            ElseIf Exportto = "mnuexpNSDLInstaClient" Then
                Me.lblkramodifed.Visible = True
                Me.lblkramodifed.Text = "CKYC Option"
                Me.chkkramodified.Visible = False
                Me.cmbckycoption.Visible = True
                ' These items are added without clearing the list first. "Backwardpo" is offered
                ' only when ParamValues(16) is "Y".
                Me.cmbckycoption.Properties.Items.Add("Captured")
                Me.cmbckycoption.Properties.Items.Add("Only Modify KRA")
                If Export.ParamValues(16) = "Y" Then
                    Me.cmbckycoption.Properties.Items.Add("Backwardpo")
                End If
                ' When the form was opened for a CKYC search, the second item is selected instead
                ' of the first.
                If Me.pbcalledforsearchckyc = True Then
                    Me.cmbckycoption.SelectedIndex = 1
                Else
                    Me.cmbckycoption.SelectedIndex = 0
                End If

                Me.pcMain.Visible = False
                Me.pnlckycEmpCode.Visible = True
                Me.pnlkrastatus.Visible = True
                Me.cboclientstatus.Enabled = False
                ' Selector 3 fills the employee code picker, which shows and returns EmpCode and
                ' starts on the first row.
                MstCls = cmn.getImportLookup(Export.pnUserLevel, 3, Export.coll)
                With Me.leckycempcdoe
                    .Properties.ShowDropDown = DevExpress.XtraEditors.Controls.ShowDropDown.Never
                    .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.OnlyInPopup
                    .Properties.DataSource = dobj.Export_Fillcombo(MstCls, Export.uCode, Export.uName, Export.strColNames(0), MaxLen, Export.coll).DefaultView
                    .Properties.Columns.Add(New LookUpColumnInfo("EmpCode", 100, "EmpCode"))
                    .Properties.DisplayMember = "EmpCode"
                    .Properties.ValueMember = "EmpCode"
                    .Properties.DropDownRows = 3
                    .ItemIndex = 0
                    .Enabled = True
                End With
            End If

            If Exportto = "mnupoakraCliActivFollowup" Then
                Me.lblkramodifed.Visible = True
                Me.lblkramodifed.Text = "For Frozen Client"
                Me.cmbckycoption.Visible = True
                ' Same remove-then-add handling as the NSDL KRA branch, so "All" and "Frozen" each
                ' appear once at the end of the list.
                Me.cmbckycoption.Properties.Items.Remove("All")
                Me.cmbckycoption.Properties.Items.Remove("Frozen")
                Me.cmbckycoption.Properties.Items.Add("All")
                Me.cmbckycoption.Properties.Items.Add("Frozen")
                Me.cmbckycoption.SelectedText = "All"

                Me.chkSelectAll.Visible = True
            End If


            ' Called for every export option, after all the visibility changes above.
            Call export_FillKRAStatus()

            If Exportto = "mnuExpCDSLMFGClient" Or Exportto = "mnuexpCDSLPOALetter" Or Exportto = "mnuEmailPOA_Aadhar" Then
                ' The bank combo is filled only when BankFlag is "N"; otherwise the bank name is
                ' fixed to "ALL".
                If Export.BankFlag = "N" Then
                    Call export_bank_fillCombo()     'Added for Miscellaneous Enhancement 4 point on 16-Oct-2018
                Else
                    strBankName = "ALL"
                End If
            End If

            If Exportto = "mnuidbiexport" Or Exportto = "mnuExpCDSLMFGClient" Or Exportto = "mnuexpCDSLPOALetter" Then
                Call export_fillCombo_Options()
            End If

            If Export.ParamValues(16) = "PO19003" Or Export.ParamValues(16) = "RDF-3480" Then
                Me.cmbDateCriteria.Text = "Signature Present"
            Else
                Me.cmbDateCriteria.Text = "Date of signature"
            End If


            ' Reached only when no step above threw. It sets the wait form's indexed
            ' ChangeWaitCaption entry to False as the last step of a successful load.
            WaitForm.Instance("ChangeWaitCaption", Nothing) = False
        Catch ex As Exception
            ' Any failure during setup is shown through ErrorPopup with this form as owner, and
            ' the load then ends.
            ErrorPopup(ex, Me)
        End Try
    End Sub

End Class
