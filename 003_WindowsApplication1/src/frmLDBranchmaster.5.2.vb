' Handles the branch master form's toolbar events: add, browse, delete, edit, exit, find and save.
' Add, Edit and Delete first check a role, then set the shared mode field mcUact to "I", "U" or
' "D". Save reads that mode later. Delete calls the save handler directly rather than waiting for
' the toolbar. Save confirms with the user, then calls the stored procedure sp_ldbranch once for
' each firm row ticked in the firm grid. It stops at the first response that does not start with
' "99". Option Compare Text makes the string comparisons below case-insensitive, so a menu item
' named "save" also matches "Save".
Option Compare Text

Imports System.Data.OleDb
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Grid


Partial Public Class frmLDBranchmaster
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails


    Private Sub frmLDBranchmaster_frmAdd() Handles Me.frmAdd
        ' If the user lacks the add role, the handler returns before touching any control, so the
        ' form keeps its current mode.
        Dim lcurole As Boolean = Checkrole("LDBRANCHMASTERADD", Text)
        If lcurole = False Then
            Exit Sub
        End If
        Try
            ' Clears the layout before entering insert mode. In Save, any mode other than "D" lets
            ' CheckFirm choose insert or update for each firm, so "I" mainly keeps the delete path
            ' from running.
            moLdcommFunc.LD_ClearControls(LayoutControl1)
            mcUact = "I"
            moLdcommFunc.LD_EnableChange(LayoutControl1, True)
            grvwldfirmname.OptionsBehavior.Editable = True
            grvwldbranchdetails.OptionsBehavior.Editable = False
            moLDToolBar.LD_EnableDisableToolBar(brMainMenu, "New")

            Dim lnRow As Integer
            ' Unticks every firm row. Save only sends rows whose SEL cell equals 1, so a new
            ' branch is saved only for firms the user ticks afresh.
            For lnRow = 0 To grvwldfirmname.RowCount - 1
                grvwldfirmname.SetRowCellValue(lnRow, "SEL", 0)
            Next

            ' Refresh and Exit stay disabled until the entry is saved or cancelled. Save
            ' re-enables them through the toolbar helper or the Cancel branch.
            For Each loMenu In brMainMenu.Items
                If loMenu.name = "Refresh" Or loMenu.name = "Exit" Then
                    loMenu.enabled = False
                End If
            Next

            ' Both Text and EditValue are set so the lookup shows the default and Save, which
            ' reads .Text, sends it.
            leregionalcode.Text = "SELF"
            leregionalcode.EditValue = "SELF"

            leBranchSubType.EditValue = "NONE"
            leBranchSubType.Text = "NONE"

            chkbranchstatusactive.CheckState = CheckState.Unchecked
            chkdefaultbranch.CheckState = CheckState.Unchecked
            ' The navigator and DP ID combo stay locked during entry so moving to another record
            ' cannot overwrite the fields being typed.
            DNFillDisplay.Enabled = False
            ccboDPID.Enabled = False
            ddpbranchopendate.DateTime = Now.Date
            ctxtbranchcode.Focus()
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    Private Sub frmLDBranchmaster_frmBrowse() Handles Me.frmBrowse
        Try
            ' Browsing is only offered when a branch code is already on screen; otherwise a
            ' message is shown and nothing opens.
            If ctxtbranchcode.Text.Trim <> "" Then
                Dim lcBrow As New FrmCommonBrowse
                Dim lcWhere As String = String.Empty
                ' The browse lists every branch row from the linked table, ordered by branch code.
                ' Its first two columns are branch code and firm number.
                lcWhere = " SELECT BRANCHCODE as ""Branch Code"",FirmNumber , BRANCHNAME as ""Branch Name"",DEFAULTCODE as ""Default"",EMAIL as ""Email"", FTPDIR as ""FTP Dir"", AUTHSIGN1 as ""Auth. Sign1"",  AUTHSIGN2 as ""Auth. Sign2"",ADDRESS1 as ""Address1"",ADDRESS2 as ""Address2"",ADDRESS3 as ""Address3"",CTCLBRANCHCODE as ""CTCL Br. Code"",CTCLDEALERCODE as ""CTCL Dealer Code"",  CROCODE as ""RO Code"",CHDFCPRINTLOCATION as ""HDFC CMS"",CUTIPRINTLOCATION as ""UTI CMS"",CCITIPRINTLOCATION as ""CITI CMS"",  ACTIVE as ""Active"",TEL1 as ""Telephone"",BRANCHTYPE as ""Branch Type"",CONTACTPERSON as ""Contact Person"",OPENDATE as ""Opening Dt. "",CLOSEDATE as ""Closing Dt."",CICICIPRINTLOCATION as ""ICICI CMS"",   CSCBPRINTLOCATION as ""SCB CMS"",CIDBIPRINTLOCATION as ""NORBENO CMS"",CMOBILENO as ""Mobile"",CCTCLIPADDRESS as ""IP Address"",  CYESBANKPRINTLOCATION as ""YES Bank Print Location"",CSUBBRANCHTYPE as ""Sub Branch Type"",CSERVICEBRANCH as ""Service Branch"" FROM LDBO.branchho@CMLDLINK order by BRANCHCODE "
                With lcBrow
                    .pcBrowFormCap = "Browse :LD Branch Details"
                    ' Comma-separated widths are applied to the browse grid's columns in order.
                    .pcColWidth = "100,200,150,150,150,100,100,100,100,100,100,100,200,150,150,150,100,100,100,100,100,100,100,100,100,100,100"
                    .pcBrowQuery = lcWhere
                    .pcBrowseInputString = "BRANCHCODE"
                    .mbmultivalue = True
                    .ShowDialog(Me)
                    .Dispose()
                    ' A Nothing return string means the browse was closed without choosing a row,
                    ' so the form is left unchanged.
                    If lcBrow.pcBrowRetString Is Nothing Then Exit Sub
                End With
                Dim Tmp() As String
                ' The result is split on commas, and the first two parts go to DisplayRecords. For
                ' a row "B01,F1,...", it calls DisplayRecords("B01", "F1").
                Tmp = Split(lcBrow.pcBrowRetString, ",")
                DisplayRecords(Tmp(0), Tmp(1))
                ' Moves the navigator to the row picked in the browse so later navigation
                ' continues from there.
                DNFillDisplay.Position = lcBrow.pnNetPosition
            Else
                XtraMessageBox.Show("Data does not Exists", "ZENSATRO - " & Text, MessageBoxButtons.OK)
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    Private Sub frmLDBranchmaster_frmDelete() Handles Me.frmDelete
        Dim lcurole As Boolean = Checkrole("LDBRANCHMASTERDEL", Text)
        If lcurole = False Then
            Exit Sub
        End If
        Try
            ' Delete reuses the save path with mode "D". Save then asks a delete question and
            ' sends "D" for every ticked firm instead of consulting CheckFirm.
            If ctxtbranchcode.Text.Trim <> "" Then
                mcUact = "D"
                frmLDBranchmaster_frmSave()
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    Private Sub frmLDBranchmaster_frmEdit() Handles Me.frmEdit
        Dim lcurole As Boolean = Checkrole("LDBRANCHMASTEREDIT", Text)
        If lcurole = False Then
            Exit Sub
        End If
        Try
            ' Edit only proceeds with a loaded branch code. Otherwise it shows a message and the
            ' mode is not changed.
            If ctxtbranchcode.Text.Trim <> "" Then
                mcUact = "U"
                moLdcommFunc.LD_EnableChange(LayoutControl1, True)
                moLDToolBar.LD_EnableDisableToolBar(brMainMenu, "Edit")
                grvwldfirmname.OptionsBehavior.Editable = True
                grvwldbranchdetails.OptionsBehavior.Editable = False
                '*************Disable Display Panel   
                DNFillDisplay.Enabled = False
                ccboDPID.Enabled = False

                ' Only Save stays enabled, which forces the user to finish through the save
                ' handler and its Yes/No/Cancel prompt.
                For Each loMenu In brMainMenu.Items
                    If loMenu.name = "Save" Then
                        loMenu.enabled = True
                    Else
                        loMenu.enabled = False
                    End If
                Next
            Else
                XtraMessageBox.Show("Data does not Exists for Edit", "ZENSATRO - " & Text, MessageBoxButtons.OK)
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    Private Sub frmLDBranchmaster_frmExit() Handles Me.frmExit
        ' Only a Yes answer exits. Any other answer leaves the form and its helpers as they were.
        If XtraMessageBox.Show("Do You Want To Exit", "ZENSATRO - " & Text, MessageBoxButtons.YesNo) _
        = System.Windows.Forms.DialogResult.Yes Then
            IsExiting = True
            ' Menu entries on the main menu form are re-enabled so the user can reopen this and
            ' related screens.
            With frmMenu
                .mnucompparameter.Enabled = True
                .mnCompany.Enabled = True
                .mnumandatory.Enabled = True
                .mnuResetDisplay.Enabled = True
                .mnuldbranchmaster.Enabled = True
            End With
            ' The helper objects are released before Close, so no handler may use them after this
            ' point.
            moLdcommFunc = Nothing
            moLdconn = Nothing
            moLDToolBar = Nothing
            Me.Close()
            SetWorkingSet()
        End If
    End Sub

    Private Sub frmLDBranchmaster_frmFind() Handles Me.frmFind
        Dim loFrm As New frmCommonSearch
        Try
            ' pHelpon tells the shared search form which search to run. pcLDFirmcode is cleared
            ' after the dialog so no firm filter carries over.
            pHelpon = "LDBranch"
            loFrm.ShowDialog(Me)
            loFrm.Dispose()
            pcLDFirmcode = ""
            If loFrm.pcSearchRetString <> "" Then
                Dim Tmp() As String
                ' The search result is split on "¥", and its second part becomes DisplayRecords'
                ' first argument, with no second argument.
                Tmp = Split(loFrm.pcSearchRetString, "¥")
                DisplayRecords(Tmp(1).ToString, Nothing)
            End If
            Exit Sub
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    Private Sub frmLDBranchmaster_frmSave() Handles Me.frmSave
        Try
            ' CloseEditor commits any cell still being edited, so a just-clicked SEL tick is seen
            ' by the loop below.
            grvwldfirmname.CloseEditor()
            grvwldbranchdetails.CloseEditor()
            ' Saving to CDSL requires a DP ID. The check runs before the confirmation prompt, so
            ' nothing is sent without one.
            If chkSaveToCDSL.CheckState = CheckState.Checked And ccboDPID.Text.ToString.Trim = "" Then
                XtraMessageBox.Show("Please select CDSL DP ID", "ZENSATRO - " & Text)
                ccboDPID.Focus()
                Exit Sub
            End If

            Dim lcresponse, lcuact As String
            Dim lnRow As Integer
            Dim lcMsgRes As String
            lcresponse = ""
            lcMsgRes = ""

            ' The prompt text depends on the mode, and its answer is compared below with vbYes,
            ' vbNo and vbCancel to choose save, revert or cancel.
            If mcUact = "D" Then
                lcMsgRes = CStr(XtraMessageBox.Show("Do You Want To Delete this Record", "ZENSATRO - " & Text, _
                MessageBoxButtons.YesNoCancel))
            Else
                lcMsgRes = CStr(XtraMessageBox.Show("Do You Want To Save", "ZENSATRO - " & Text, _
                MessageBoxButtons.YesNoCancel))
            End If
            lcuact = ""
            If lcMsgRes = vbYes Then
                Dim lcErr As String = ""
                Dim lcctclid As String = ""
                Dim lcfirmnumber As String = ""
                ' One procedure call is made for each ticked firm row, using the same branch
                ' fields every time. A grid with no rows skips all calls.
                If grvwldfirmname.RowCount > 0 Then
                    lcfirmnumber = ""
                    For lnRow = 0 To grvwldfirmname.RowCount - 1
                        If grvwldfirmname.GetRowCellValue(lnRow, "SEL") = 1 Then
                            lcfirmnumber = grvwldfirmname.GetRowCellValue(lnRow, "CUSERFIRMCODE").ToString
                            ' Outside delete mode, CheckFirm picks the action per firm: False
                            ' gives "I" and True gives "U". An edit can therefore insert the
                            ' branch for a newly ticked firm.
                            If mcUact <> "D" Then
                                If CheckFirm(lcfirmnumber) = False Then
                                    lcuact = "I"
                                Else
                                    lcuact = "U"
                                End If
                                ' A True result stops the whole save with a message. Firms handled
                                ' earlier in the loop have already been sent to the procedure.
                                If CheckRegionCode(lcfirmnumber) = True Then
                                    XtraMessageBox.Show("Region code not exists in LD for Firm '" & lcfirmnumber, "ZENSATRO - " & Text)
                                    Exit Sub
                                End If
                            Else
                                lcuact = mcUact
                            End If
                            ' Each entry packs name, direction flag, type flag and value separated
                            ' by "¥". The first entry, Oresult, carries an empty value.
                            Dim larlparam As New ArrayList
                            With larlparam
                                .Add("Oresult¥O¥C¥")
                                .Add("icuact¥I¥C¥" & lcuact)
                                .Add("icfirmnumber¥I¥C¥" & lcfirmnumber)
                                .Add("icbranchcode¥I¥C¥" & ctxtbranchcode.Text.ToString.Trim)
                                .Add("icbranchname¥I¥C¥" & ctxtbranchname.Text.ToString.Trim)
                                ' Blank address lines are sent as a single space rather than an
                                ' empty string.
                                .Add("icbranchaddress1¥I¥C¥" & IIf(ctxtbranchaddress1.Text.Trim = "", " ", ctxtbranchaddress1.Text.Trim))
                                .Add("icbranchaddress2¥I¥C¥" & IIf(ctxtbranchaddress2.Text.Trim = "", " ", ctxtbranchaddress2.Text.Trim))
                                .Add("icbranchaddress3¥I¥C¥" & IIf(ctxtbranchaddress3.Text.Trim = "", " ", ctxtbranchaddress3.Text.Trim))
                                .Add("icdefaultcode¥I¥C¥" & IIf(chkdefaultbranch.CheckState = CheckState.Checked, "Y", "N"))
                                .Add("icemail¥I¥C¥" & ctxtbranchemailaddress.Text)
                                .Add("icftpdir¥I¥C¥" & ctxtftpdiretory.Text)
                                .Add("icauthsign1¥I¥C¥" & IIf(ctxtauthorisedsign1.Text.Trim = "", " ", ctxtauthorisedsign1.Text))
                                .Add("icauthsign2¥I¥C¥" & IIf(ctxtauthorisedsign2.Text.Trim = "", " ", ctxtauthorisedsign2.Text))
                                .Add("icctclbranch¥I¥C¥" & ctxtctclbranch.Text)
                                .Add("icctcldealer¥I¥C¥" & ctxtctcldealercode.Text)
                                .Add("icrocode¥I¥C¥" & leregionalcode.Text)
                                .Add("ichdfcprintlocation¥I¥C¥" & lebranchcmshdfc.Text)
                                .Add("icutiprintlocation¥I¥C¥" & lebranchcmsuti.Text)
                                .Add("icscbprintlocation¥I¥C¥" & lebranchcmsscb.Text)
                                .Add("iccitiprintlocation¥I¥C¥" & lebranchcmsciti.Text)
                                .Add("iciciciprintlocation¥I¥C¥" & lebranchcmsicici.Text)
                                .Add("icidbiprintlocation¥I¥C¥" & lebranchcmsidbi.Text)
                                .Add("icbranchactive¥I¥C¥" & IIf(chkbranchstatusactive.CheckState = CheckState.Checked, "Y", "N"))
                                .Add("ictelephone¥I¥C¥" & ctxttelephoneno.Text)
                                .Add("icbranchtype¥I¥C¥" & lebranchtype.Text)
                                .Add("iccontactperson¥I¥C¥" & ctxtbranchcontactperson.Text)
                                ' Empty dates are sent with no value. Otherwise the first 10
                                ' characters of the displayed text are sent, and a shorter text
                                ' throws into CatchOperations.
                                If IsDBNull(ddpbranchopendate.Text) = True Or ddpbranchopendate.Text.Trim = "" Then
                                    .Add("idopendate¥I¥C¥")
                                Else
                                    .Add("idopendate¥I¥C¥" & ddpbranchopendate.Text.Substring(0, 10))
                                End If
                                If IsDBNull(ddpbranchclosedate.Text) = True Or ddpbranchclosedate.Text.Trim = "" Then
                                    .Add("idclosedate¥I¥C¥")
                                Else
                                    .Add("idclosedate¥I¥C¥" & ddpbranchclosedate.Text.Substring(0, 10))
                                End If
                                .Add("icmobile¥I¥C¥" & ctxtmobileno.Text)
                                .Add("icipaddress¥I¥C¥" & ctxtipaddress.Text)
                                .Add("icsavetocdsl¥I¥C¥" & IIf(chkSaveToCDSL.Checked = True, "Y", "N"))
                                ' A trailing comma is always appended, so a DP ID "X" is sent as
                                ' "X,".
                                .Add("icdpid¥I¥C¥" & ccboDPID.Text.ToString.Trim & ",")
                                .Add("icsavetonsdl¥I¥C¥" & IIf(chkSaveToNSDL.Checked = True, "Y", "N"))
                                .Add("icyesprintlocation¥I¥C¥" & lebranchcmsyes.Text)
                                .Add("icbranchsubtype¥I¥C¥" & leBranchSubType.Text.ToString.Trim)
                                .Add("icservicebranch¥I¥C¥" & ctxtServiceBranch.Text.ToString.Trim)
                                .Add("icFoFrontCode¥I¥C¥" & cTxtCTCLFOCode.Text.ToString)
                                .Add("icCurFrontCode¥I¥C¥" & cTxtCTCLCurr.Text.ToString)
                                .Add("icPrintBranch¥I¥C¥" & cTxtPrintBranch.Text.ToString)
                                .Add("iccommonbranch¥I¥C¥" & IIf(chkCommonbranch.Checked = True, "Y", "N"))

                                ' These two entries use the "N" type flag while the rest use "C".
                                ' Their text is sent unchanged apart from trimming the pincode.
                                .Add("innoofcopies¥I¥N¥" & SpNoOfCopies.Text)
                                .Add("inbranchpincode¥I¥N¥" & ctxtPincode.Text.ToString.Trim)
                                .Add("icbranchcity¥I¥C¥" & leCity.Text.ToString.Trim)
                                .Add("icbranchstate¥I¥C¥" & leState.Text.ToString.Trim)
                                .Add("icbranchcountry¥I¥C¥" & leCountry.Text.ToString.Trim)
                                .Add("icPanno¥I¥C¥" & ctxtPanNo.Text.ToString.Trim)
                                .Add("icApregistrationno¥I¥C¥" & ctxtAPregno.Text.ToString.Trim)

                            End With
                            If mcUact = "D" Then
                                WaitForm.Instance("Deleting...", Me) = True
                            Else
                                WaitForm.Instance("Saving...", Me) = True
                            End If
                            ' Finally hides the wait form even if the procedure call throws, so
                            ' the form is never left behind a busy overlay.
                            Try
                                lcresponse = LD_ExecProcedure("ZENSATRO.sp_ldbranch", larlparam, gcUserId, gcUserPass, gcDataString(0), 1L)
                            Finally
                                WaitForm.Instance("Loading...", Nothing) = False
                            End Try
                            ' The first two characters are a status code, and only "99" counts as
                            ' success. For "01Bad code", "Bad code" is shown and the loop stops,
                            ' so later ticked firms are not sent.
                            If lcresponse.Substring(0, 2) <> "99" Then
                                XtraMessageBox.Show(lcresponse.Substring(2), Me.Text)
                                Exit Sub
                            End If
                        End If
                    Next
                    ' lcfirmnumber is only set from ticked rows, so it is still empty here when no
                    ' firm was selected.
                    If lcfirmnumber = "" Then
                        XtraMessageBox.Show("Please Select Firm", "ZENSATRO - " & Text)
                        Exit Sub
                    End If
                End If
            Else
                If lcMsgRes = vbNo Then
                    ' mcUact is "U" while LD_EnableChange runs and is cleared afterwards. The form
                    ' stays editable, but the mode and the three save-option checkboxes are reset.
                    mcUact = "U"
                    moLdcommFunc.LD_EnableChange(Me, True)
                    mcUact = ""
                    chkSaveToCDSL.CheckState = CheckState.Unchecked
                    chkSaveToNSDL.CheckState = CheckState.Unchecked
                    chkCommonbranch.CheckState = CheckState.Unchecked
                Else
                    If lcMsgRes = vbCancel Then
                        ' Cancel abandons the entry: the mode is cleared, controls are locked,
                        ' every menu item except Save is re-enabled and the navigator is refilled.
                        mcUact = ""
                        chkSaveToCDSL.CheckState = CheckState.Unchecked
                        chkSaveToNSDL.CheckState = CheckState.Unchecked
                        chkCommonbranch.CheckState = CheckState.Unchecked
                        moLdcommFunc.LD_EnableChange(Me, 0)
                        For Each loMenu In brMainMenu.Items
                            If loMenu.name = "Save" Then
                                loMenu.enabled = False
                            Else
                                loMenu.enabled = True
                            End If
                        Next

                        FillDNFillDisplay()
                        DNFillDisplay.Enabled = True
                    End If
                End If
            End If

            ' lcresponse is still empty after No, Cancel, an empty grid or no ticked firm, so
            ' nothing further happens.
            If lcresponse = "" Then Exit Sub
            If lcresponse.Substring(0, 2) <> "99" Then
                XtraMessageBox.Show(lcresponse.Substring(2), "ZENSATRO - " & Text, MessageBoxButtons.OK)
                moLDToolBar.LD_EnableDisableToolBar(brMainMenu, "Save")
                moLdcommFunc.LD_EnableChange(Me, False)
                Exit Sub
            End If
            ' Only the last procedure response is shown, so with several ticked firms the earlier
            ' success messages are not displayed.
            XtraMessageBox.Show(lcresponse.Substring(2), "ZENSATRO - " & Text, MessageBoxButtons.OK)
            ' After a delete the form is cleared, because the branch on screen no longer exists.
            If mcUact = "D" Then
                ClearForm()
            End If
            ' The navigator is refilled and the form locked, then the mode and save-option
            ' checkboxes are reset so the next action starts clean.
            FillDNFillDisplay()
            moLDToolBar.LD_EnableDisableToolBar(brMainMenu, "Save")
            moLdcommFunc.LD_EnableChange(Me, False)
            grvwldfirmname.OptionsBehavior.Editable = False
            grvwldbranchdetails.OptionsBehavior.Editable = False
            DNFillDisplay.Enabled = True
            mcUact = ""
            chkSaveToCDSL.CheckState = CheckState.Unchecked
            chkSaveToNSDL.CheckState = CheckState.Unchecked
            chkCommonbranch.CheckState = CheckState.Unchecked
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

End Class
