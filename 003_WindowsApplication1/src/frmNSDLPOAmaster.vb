' Maintains NSDL POA master records in a single-record form. A data navigator holds the list of DP
' ID and POA ID keys, and the editors show one record at a time; the user can add, edit, delete,
' browse and export. Toolbar clicks go through pMasterMenuClick, which raises private events that
' this form handles itself. Reads use NSDLPOA query builders passed to CommonClass.UnlockDatabase.
' Writes send a fragmented EXEC of SP_LD_SAVELD_NSDL_POAMASTER whose reply starts with "##" on
' success. Option Compare Text makes every string comparison here case-insensitive, including the
' status, POA ID type and menu-name checks.
Option Compare Text
#Region "Imports"
Imports DevExpress.XtraEditors.Controls.Localizer
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraEditors.DXErrorProvider
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.Utils
Imports DevExpress.XtraTreeList
Imports DevExpress.XtraBars
Imports LdSchil
Imports TORVEDOR
Imports DevExpress.XtraEditors.Controls
#End Region
Public Class frmNSDLPOAmaster

#Region "var    "

    Dim LDcommonFunctionsClass As New LDcommonFunctions
    Dim LDToolBar As New LDToolBar
    Dim bolIsFromFormClosing As Boolean = False
    Dim bolIsFN As Boolean = False
    ''' <summary>
    ''' Keys of the first navigator row, read in pLoad. pcBrowCol holds the id column and goes to
    ''' pFill as the DP ID; pcBrowRow holds BrowColumn and goes as the POA ID. pSave and the Escape
    ''' key reload that record with them.
    ''' </summary>
    Dim pcBrowRow As String
    Dim pcBrowCol As String

#End Region
#Region " Delegate Declaration"

    Private Delegate Sub NewHandler()
    Private Delegate Sub EditHandler()
    Private Delegate Sub CloseHandler()
    Private Delegate Sub DeleteHandler()
    Private Delegate Sub SaveHandler()
    Private Delegate Sub ExportHandler()
    Private Delegate Sub OpenHandler()

    ''' <summary>
    ''' Each event is raised only from pMasterMenuClick and handled by exactly one Sub below through
    ''' its Handles clause.
    ''' </summary>
    Private Event ef As DeleteHandler
    Private Event Eff As NewHandler
    Private Event NSDLPOAEvent As SaveHandler
    Private Event NSDLPOANew As EditHandler
    Private Event NSDLPOACancel As OpenHandler
    Private Event NSDLPOAClose As CloseHandler
    Private Event PrgSave As ExportHandler

#End Region

#Region "Form Fill Paramters"
    ''' <summary>
    ''' Shared query text: every method overwrites it just before use, so its value only matters
    ''' inside the method that set it.
    ''' </summary>
    Dim drfltBrow As String = ""
    Dim pcRet As String = ""
    ''' <summary>
    ''' Current action: pcNew or "Edit" while editing, "Delete" during a delete, pcblank after a
    ''' save. duplicate and the P/N navigation keys depend on it.
    ''' </summary>
    Dim pclicked As String
    ''' <summary>
    ''' dtNSdlpOA is reused by pLoad, pFill, duplicate and pExport; dtfilltrf is the navigator's
    ''' list and sets its bounds in pDNFillDisplay.
    ''' </summary>
    Dim dtNSdlpOA As DataTable
    Dim dtfilltrf As DataTable
    Dim NSDLPOA As New clsNSDLmasterdetails
#End Region

#Region "Sub New"

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

#End Region

#Region "Private Sub"


    ''' <summary>
    ''' Starts a new record after the right check. It unlocks the editors, leaves only Save enabled,
    ''' resets the fields and makes POA ID editable.
    ''' </summary>
    Private Sub pNew() Handles Me.Eff
        Dim pcRight As String = "NSDL POA MASTER NEW"
        Dim pcCheck As String = ""
        If Not LD_CheckEditAllowed(pcRight, pcCheck) Then
            Exit Sub
        End If
        Call LDcommonFunctionsClass.LD_EnableChange(Me, True)
        pclicked = pcNew
        ' While a record is being entered, Save is the only toolbar item that works. pSave and
        ' Escape reverse this.
        For Each Menu As Object In brMainMenu.Items
            If Menu.Name = pcSave Then
                Menu.Enabled = True
            Else
                Menu.Enabled = False
            End If
        Next
        leDPID.Text = String.Empty
        ctxtPOAID.Text = String.Empty
        ctxtDescription.Text = String.Empty
        ctxtShortname.Text = String.Empty
        cmbStatus.Text = String.Empty
        ' Activation date defaults to today and both signatory counts to "0", so they pass the
        ' numeric checks in pSave.
        dactivedate.Text = Date.Today
        dDeactivationdate.Text = String.Empty
        nctxtMinSign.Text = "0"
        nctxtTotalSign.Text = "0"
        ctxtNatureofPOA.Text = String.Empty
        cmbPOAIDtype.Text = String.Empty
        ctxtPOAID.Focus()
        ctxtPOAID.ReadOnly = False
    End Sub

    ''' <summary>
    ''' Reads one record with query mode 1 by DP ID and POA ID and copies row 0 into the editors.
    ''' Text fields are upper-cased; counts and dates are only trimmed.
    ''' </summary>
    Private Sub pFill(ByVal DpID As String, ByVal POAID As String)

        drfltBrow = NSDLPOA.getNSDLPOAMaster(pcCompId, 1, DpID, POAID, GiYr)
        dtNSdlpOA = CommonClass.UnlockDatabase(drfltBrow, pcSysCon, pcLdsidx, pcLdsLen(0), pcRet, GiYr)
        ' Rows(0) throws when no row matches. The Try blocks in pOpen, pSave, pKeyDown and
        ' pDNFillDisplay show that error through ShowMsgBox.
        leDPID.Text = dtNSdlpOA.Rows(0).Item("DPID").ToString.Trim.ToUpper
        ctxtPOAID.Text = dtNSdlpOA.Rows(0).Item("POAID").ToString.Trim.ToUpper
        cmbStatus.Text = dtNSdlpOA.Rows(0).Item("STATUS").ToString.Trim.ToUpper
        ctxtDescription.Text = dtNSdlpOA.Rows(0).Item("DESCRIPTION").ToString.Trim.ToUpper
        ctxtShortname.Text = dtNSdlpOA.Rows(0).Item("SHORTNAME").ToString.Trim.ToUpper
        ' Strings.Left keeps the first 10 characters, the date part of the stored value, and keeps
        ' a shorter text, for example an empty date, whole.
        dactivedate.Text = Strings.Left(dtNSdlpOA.Rows(0).Item("ActivationDate").ToString.Trim, 10)
        dDeactivationdate.Text = Strings.Left(dtNSdlpOA.Rows(0).Item("DEACTIVATIONDATE").ToString.Trim, 10)
        nctxtTotalSign.Text = dtNSdlpOA.Rows(0).Item("TOTALSIGNATORIES").ToString.Trim
        nctxtMinSign.Text = dtNSdlpOA.Rows(0).Item("MINSIGN").ToString.Trim
        ctxtNatureofPOA.Text = dtNSdlpOA.Rows(0).Item("NATUREOFPOA").ToString.Trim.ToUpper
        cmbPOAIDtype.Text = dtNSdlpOA.Rows(0).Item("POAIDTYPE").ToString.Trim.ToUpper
    End Sub

    ''' <summary>
    ''' Opens the common browse dialog on query mode 2 and loads the picked record.
    ''' </summary>
    Private Sub pOpen() Handles Me.NSDLPOACancel

        Try
            Dim fBrow As New FrmCommonBrowse
            drfltBrow = ""
            drfltBrow = NSDLPOA.getNSDLPOAMaster(pcCompId, 2, "", "", GiYr)
            Dim pcBrowRet() As String
            With fBrow
                .pcBrowFormCap = "Browse" & Me.Text
                .pcColWidth = "150,250,150"
                .mbmultivalue = True
                .pcBrowQuery = drfltBrow
                .ShowDialog(Me)
            End With
            ' The returned string holds the chosen values separated by Chr(4): element 0 is the DP
            ' ID, element 1 the POA ID.
            pcBrowRet = Split(fBrow.pcBrowRetString, Chr(4), -1, CompareMethod.Text)
            ' The check is on the raw string, so cancelling the dialog (empty return) skips pFill.
            If fBrow.pcBrowRetString <> "" Then
                Call pFill(pcBrowRet(0), pcBrowRet(1))
            End If
        Catch ex As Exception
            Call ShowMsgBox(ex, Me)
        End Try

    End Sub

    ''' <summary>
    ''' Deletes after the right check and a confirmation. The argument list is the same as pSave's;
    ''' the SAVETRAN entry carries "Delete" as the action.
    ''' </summary>
    Private Sub pDeleteblock() Handles Me.ef
        Dim pcRight As String = "NSDL POA MASTER DELETE"
        Dim pcCheck As String = ""
        If Not LD_CheckEditAllowed(pcRight, pcCheck) Then
            Exit Sub
        End If
        If XtraMessageBox.Show("Are You Sure You want to Delete Record!", "CCMS " & Me.Text, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
            pclicked = "Delete"
            Dim retVouc As String
            Dim pcnewSql As ArrayList = New ArrayList
            With pcnewSql
                ' Each fragment closes the previous quote, so the joined text reads, e.g., EXEC
                ' SP_LD_SAVELD_NSDL_POAMASTER
                ' 'IN300','P1',1,'Desc','Sn','2020-01-01','','2','1','Nature',1. Quotes are
                ' doubled inside values.
                .Add("BEGIN TRAN")
                .Add("SAVETRAN " & pclicked)
                .Add("EXEC SP_LD_SAVELD_NSDL_POAMASTER '" & leDPID.Text.Replace("'", "''"))
                .Add("','" & ctxtPOAID.Text.Replace("'", "''"))
                ' Status is sent unquoted as 1 for ACTIVE and 0 for INACTIVE; POA ID type further
                ' down as 1 or 2. Any other text adds no fragment.
                If cmbStatus.Text = "ACTIVE" Then
                    .Add("',1")
                ElseIf cmbStatus.Text = "INACTIVE" Then
                    .Add("',0")
                End If
                .Add(",'" & ctxtDescription.Text.Replace("'", "''"))
                .Add("','" & ctxtShortname.Text.Replace("'", "''"))
                .Add("','" & dactivedate.Text.Replace("'", "''"))
                .Add("','" & dDeactivationdate.Text.Replace("'", "''"))
                .Add("','" & nctxtTotalSign.Text.Replace("'", "''"))
                .Add("','" & nctxtMinSign.Text.Replace("'", "''"))
                .Add("','" & ctxtNatureofPOA.Text.Replace("'", "''"))
                If cmbPOAIDtype.Text = "DEMAT ACCOUNT NO" Then
                    .Add("',1")
                ElseIf cmbPOAIDtype.Text = "CDSL ID" Then
                    .Add("',2")
                End If
            End With
            retVouc = CommonClass.UnlockDatabase("SP_LD_SAVELD_NSDL_POAMASTER", pcnewSql, pcSysCon, pcLdsidx, pcLdsLen(0), 1)

            WaitForm.Instance("EnableSplashMsg", Nothing) = False

            ' A reply starting with "##" means success; either way the text after those two
            ' characters is shown to the user.
            If (retVouc.Substring(0, 2) <> "##") Then
                Dim DR As DialogResult = XtraMessageBox.Show(retVouc.Substring(2), "CCMS" & Text, MessageBoxButtons.OK)
                Exit Sub
            End If
            XtraMessageBox.Show(retVouc.Substring(2), "CCMS" & Text, MessageBoxButtons.OK)
            pcnewSql.Clear()
            ' The navigator list is reloaded so the deleted key no longer appears.
            FillDisplay()
        End If
    End Sub

    ''' <summary>
    ''' Unlocks the editors for the shown record and leaves only Save enabled. POA ID stays
    ''' read-only, which is why duplicate checks only new records.
    ''' </summary>
    Private Sub pEdit() Handles Me.NSDLPOANew
        Dim pcRight As String = "NSDL POA MASTER EDIT"
        Dim pcCheck As String = ""
        If Not LD_CheckEditAllowed(pcRight, pcCheck) Then
            Exit Sub
        End If
        Call LDcommonFunctionsClass.LD_EnableChange(Me, True)
        pclicked = "Edit"
        ctxtPOAID.ReadOnly = True
        For Each Menu As Object In brMainMenu.Items
            If Menu.Name = pcSave Then
                Menu.Enabled = True
            Else
                Menu.Enabled = False
            End If
        Next
    End Sub

    ''' <summary>
    ''' Exports query mode 1 with empty keys through GetExportTable to Excel. The splash message is
    ''' shown during the fetch and hidden before the export dialog.
    ''' </summary>
    Private Sub pExport() Handles Me.PrgSave
        If XtraMessageBox.Show("Are You Sure You want to Export Record!", "CCMS " & Me.Text, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
            drfltBrow = NSDLPOA.getNSDLPOAMaster(pcCompId, 1, "", "", GiYr)
            dtNSdlpOA = Nothing
            WaitForm.Instance("ShowSplashMsg", Me) = True
            dtNSdlpOA = GetExportTable(drfltBrow, GiYr)
            WaitForm.Instance("EnableSplashMsg", Nothing) = False
            ExportToExcel(dtNSdlpOA, Me, True, "NSDL POA master", Nothing, False, True, False)
        End If
    End Sub

    ''' <summary>
    ''' Closes the form after confirmation. It first re-enables the nsdlpoa item on frmMenu so the
    ''' form can be opened again from there.
    ''' </summary>
    Private Sub pOpen_Form() Handles Me.NSDLPOAClose
        Try
            If DevExpress.XtraEditors.XtraMessageBox.Show("Are You Sure Want to Edit The record ?", "CCMS " & Me.Text, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                bolIsFromFormClosing = True
                bolIsFN = True
                Dim frm As frmMenu = My.Forms.frmMenu
                frm.nsdlpoa.Enabled = True
                frm = Nothing
                GC.Collect()
                GC.SuppressFinalize(Me)
                Dispose(True)
                Me.Close()

            End If
        Catch ex As Exception
            Call ShowMsgBox(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Saves a new or edited record after confirmation. Checks run in this order: both counts
    ''' numeric, nature not blank, status one of the two values, POA ID type one of the two values,
    ''' then duplicate for new records. The first failure focuses its field and stops.
    ''' </summary>
    Private Sub pSave() Handles Me.NSDLPOAEvent
        Dim retVal As String
        Try

            If XtraMessageBox.Show("Are You Sure You want to Save Record!", "CCMS " & Me.Text, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                If Not IsNumeric(nctxtTotalSign.Text) Then
                    XtraMessageBox.Show("Invalid total signatories", "CCMS " & Text, MessageBoxButtons.OK)
                    nctxtTotalSign.Focus()
                    Exit Sub
                End If
                If Not IsNumeric(nctxtMinSign.Text) Then
                    XtraMessageBox.Show("Invalid total signatories", "CCMS " & Text, MessageBoxButtons.OK)
                    nctxtMinSign.Focus()
                    Exit Sub
                End If
                If ctxtNatureofPOA.Text.Trim.Equals(String.Empty) Then
                    Dim DR As DialogResult = XtraMessageBox.Show("Please Enter Valid Nature of POA", "CCMS " & Text, MessageBoxButtons.OK)
                    ctxtNatureofPOA.Focus()
                    Exit Sub
                End If
                If cmbStatus.Text <> "ACTIVE" And cmbStatus.Text <> "INACTIVE" Then
                    XtraMessageBox.Show("Please Select Valid Status", "CCMS " & Text, MessageBoxButtons.OK)
                    cmbStatus.Focus()
                    Exit Sub
                End If
                If cmbPOAIDtype.Text <> "DEMAT ACCOUNT NO" And cmbPOAIDtype.Text <> "CDSL ID" Then
                    XtraMessageBox.Show("Please Select Valid POA ID Type", "CCMS " & Text, MessageBoxButtons.OK)
                    cmbPOAIDtype.Focus()
                    Exit Sub
                End If
                If duplicate() = True Then
                    Exit Sub
                End If
                Dim pcSaveList As ArrayList = New ArrayList
                With pcSaveList
                    ' Same fragment layout as pDeleteblock; the SAVETRAN entry carries pcNew or
                    ' "Edit" from pclicked.
                    .Add("BEGIN TRANSACTION")
                    .Add("SAVETRAN " & pclicked)
                    .Add("EXEC SP_LD_SAVELD_NSDL_POAMASTER '" & leDPID.Text.Replace("'", "''"))
                    .Add("','" & ctxtPOAID.Text.Replace("'", "''"))
                    If cmbStatus.Text = "ACTIVE" Then
                        .Add("',1")
                    ElseIf cmbStatus.Text = "INACTIVE" Then
                        .Add("',0")
                    End If
                    .Add(",'" & ctxtDescription.Text.Replace("'", "''"))
                    .Add("','" & ctxtShortname.Text.Replace("'", "''"))
                    .Add("','" & dactivedate.Text.Replace("'", "''"))
                    .Add("','" & dDeactivationdate.Text.Replace("'", "''"))
                    .Add("','" & nctxtTotalSign.Text.Replace("'", "''"))
                    .Add("','" & nctxtMinSign.Text.Replace("'", "''"))
                    .Add("','" & ctxtNatureofPOA.Text.Replace("'", "''"))
                    If cmbPOAIDtype.Text = "DEMAT ACCOUNT NO" Then
                        .Add("',1")
                    ElseIf cmbPOAIDtype.Text = "CDSL ID" Then
                        .Add("',2")
                    End If
                End With
                retVal = CommonClass.UnlockDatabase("SP_LD_SAVELD_NSDL_POAMASTER", pcSaveList, pcSysCon, pcLdsidx, pcLdsLen(0), 1)
                WaitForm.Instance("EnableSplashMsg", Nothing) = False
                If (retVal.Substring(0, 2) <> "##") Then
                    Dim DR As DialogResult = XtraMessageBox.Show(retVal.Substring(2), "CCMS" & Text, MessageBoxButtons.OK)
                    Exit Sub
                Else
                    Dim DR As DialogResult = XtraMessageBox.Show(retVal.Substring(2), "CCMS" & Text, MessageBoxButtons.OK)
                    pcSaveList.Clear()
                    ' After a successful save every toolbar item except Save is enabled again. On
                    ' failure the menus stay as they were, so the user can correct the fields and
                    ' retry.
                    For Each Menu As Object In brMainMenu.Items
                        If Menu.Name = pcSave Then
                            Menu.Enabled = False
                        Else
                            Menu.Enabled = True
                        End If
                    Next
                End If
            Else
                Exit Sub
            End If

            ' This runs only after a confirmed save. It reloads the first record
            ' found at load time (pcBrowCol as DP ID, pcBrowRow as POA ID), not the record just
            ' saved.
            Call pFill(pcBrowCol, pcBrowRow)

            ' Locks the editors, refreshes the navigator list and clears pclicked, which enables
            ' the P and N keys again.
            LDcommonFunctionsClass.LD_EnableChange(Me, False)
            FillDisplay()
            pclicked = pcblank

        Catch ex As Exception
            Call ShowMsgBox(ex, Me)
        End Try

    End Sub

    ''' <summary>
    ''' Escape, once confirmed, clears the editors, restores the menus and reloads the first record.
    ''' Outside New and Edit, P and N step the navigator back and forward.
    ''' </summary>
    Private Sub pKeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = System.Windows.Forms.Keys.Escape Then
            If XtraMessageBox.Show("Already Pressed Escape Key ?", pcMsgCaption, MessageBoxButtons.OKCancel) = Windows.Forms.DialogResult.OK Then
                ctxtPOAID.Text = String.Empty
                ctxtDescription.Text = String.Empty
                ctxtShortname.Text = String.Empty
                cmbStatus.Text = String.Empty
                dactivedate.Text = Date.Today
                nctxtMinSign.Text = "0"
                nctxtTotalSign.Text = "0"
                ctxtNatureofPOA.Text = String.Empty
                For Each Menu As Object In brMainMenu.Items
                    If Menu.Name = pcSave Then
                        Menu.Enabled = False
                    Else
                        Menu.Enabled = True
                    End If
                Next
                ' pFill and the disable run on Escape only when the prompt returns OK.
                Try
                    Call pFill(pcBrowCol, pcBrowRow)
                Catch ex As Exception
                    Call ShowMsgBox(ex, Me)
                End Try
                LDcommonFunctionsClass.LD_EnableChange(Me, False)
            End If
        End If
        ' P and N are normal typing keys while a record is being entered, so navigation is blocked
        ' in New and Edit.
        If pclicked <> pcNew And pclicked <> "Edit" Then
            If e.KeyCode = Keys.P Then
                Me.DNFillDisplay.Buttons.DoClick(Me.DNFillDisplay.Buttons.Prev)
            ElseIf e.KeyCode = Keys.N Then
                Me.DNFillDisplay.Buttons.DoClick(Me.DNFillDisplay.Buttons.Next)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Places the form at the top-left corner, disables the window close button, builds the
    ''' seven-item toolbar and locks the editors. It then shows the first row of query mode 3 and
    ''' loads the same list into the navigator.
    ''' </summary>
    Private Sub pLoad(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Left = 0
        Me.Top = 0
        LDcommonFunctionsClass.LD_DisableCloseButton(Me.Handle)
        Dim bar2items As ArrayList = New ArrayList
        With bar2items
            .Add("Save")
            .Add("Delete")
            .Add("New")
            .Add("Open")
            .Add("Export")
            .Add("Cancel")
            .Add("Exit")
        End With
        LDToolBar.LD_ToolBar(Me, brMainMenu, Bar1, bar2items)
        Call LDcommonFunctionsClass.LD_EnableChange(Me, False)
        ctxtPOAID.ReadOnly = True
        drfltBrow = NSDLPOA.getNSDLPOAMaster(pcCompId, 3, "", "", GiYr)
        dtNSdlpOA = CommonClass.UnlockDatabase(drfltBrow, pcSysCon, pcLdsidx, pcLdsLen(0), pcRet, GiYr)
        ' With an empty list no record is shown and pcBrowCol/pcBrowRow stay unset.
        If dtNSdlpOA.Rows.Count > 0 Then
            pcBrowCol = dtNSdlpOA.Rows(0).Item("id").ToString.Trim
            pcBrowRow = dtNSdlpOA.Rows(0).Item("BrowColumn").ToString.Trim
            Call pFill(pcBrowCol, pcBrowRow)

        End If
        FillDisplay()
    End Sub

    ''' <summary>
    ''' Maps a toolbar item name to the event of the action; exceptions from handlers without their
    ''' own Try, such as pNew and pEdit, end up in this Catch.
    ''' </summary>
    Private Sub pMasterMenuClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles brMainMenu.ItemClick
        Try

            If e.Item.Name = pcNew Then
                RaiseEvent Eff()
            ElseIf e.Item.Name = pcOpen Then
                ' Menu routing differs from the event names: Open raises NSDLPOANew (pEdit),
                ' Cancel raises NSDLPOACancel (pOpen), Exit raises NSDLPOAClose (pOpen_Form), Delete
                ' raises ef (pDeleteblock), close raises NSDLPOAClose (pOpen_Form). Check the
                ' handler before changing a branch.
                RaiseEvent NSDLPOANew()
            ElseIf e.Item.Name = pcSave Then
                RaiseEvent NSDLPOAEvent()
            ElseIf e.Item.Name = pcCancel Then
                RaiseEvent NSDLPOACancel()
            ElseIf e.Item.Name = pcExit Then
                RaiseEvent NSDLPOAClose()
            ElseIf e.Item.Name = pcDelete Then
                RaiseEvent ef()
            ElseIf e.Item.Name = pcclose Then
                RaiseEvent NSDLPOAClose()

            End If
        Catch ex As Exception
            Call ShowMsgBox(ex, Me)
        End Try
    End Sub


    ''' <summary>
    ''' Fills the DP ID lookup from getNSDLCharges mode 2 when the editor's handle is created. The
    ''' popup never opens by itself, and searching works only inside it.
    ''' </summary>
    Private Sub pLookupDPID(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles leDPID.HandleCreated
        drfltBrow = NSDLPOA.getNSDLCharges(pcCompId, 2, "", False, 0, "", GiYr)
        With leDPID
            .Properties.ShowDropDown = ShowDropDown.Never
            .Properties.SearchMode = SearchMode.OnlyInPopup
            .Properties.DataSource = CommonClass.UnlockDatabase(drfltBrow, pcSysCon, pcLdsidx, pcLdsLen(0), pcRet, GiYr).DefaultView
            .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("DPID", 100, "DPID"))
            .Properties.DisplayMember = "DPID"
            .Properties.ValueMember = "DPID"
            ' Selects the first DP ID so a new record starts with a value; pFill and pNew later
            ' overwrite the text.
            .ItemIndex = 0
            .Enabled = True
        End With
    End Sub

#Region "Validations"

    ''' <summary>
    ''' Shared Validating handler for both count fields. Total is checked before minimum. e.Cancel
    ''' is not set; focus is moved back with Focus instead.
    ''' </summary>
    Private Sub pTotalSignValid(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles nctxtTotalSign.Validating, nctxtMinSign.Validating
        If Not IsNumeric(nctxtTotalSign.Text) Then
            Dim DR As DialogResult = XtraMessageBox.Show("Invalid total signatories", "CCMS " & Text, MessageBoxButtons.OK)
            nctxtTotalSign.Focus()
            Exit Sub
        ElseIf Not IsNumeric(nctxtMinSign.Text) Then
            Dim DR As DialogResult = XtraMessageBox.Show("Invalid total signatories", "CCMS " & Text, MessageBoxButtons.OK)
            nctxtMinSign.Focus()
            Exit Sub
        End If
    End Sub


#End Region

#Region "Fill Display"
    ''' <summary>
    ''' Reloads the navigator list with query mode 3 into dtfilltrf. A reply in pcRet not starting
    ''' with "##" is shown and the old list is kept.
    ''' </summary>
    Private Sub FillDisplay()
        Try
            drfltBrow = ""
            drfltBrow = NSDLPOA.getNSDLPOAMaster(pcCompId, 3, "", "", GiYr)
            dtfilltrf = CommonClass.UnlockDatabase(drfltBrow, pcSysCon, pcLdsidx, pcLdsLen(0), pcRet, GiYr)
            If pcRet.Trim.Substring(0, 2) <> "##" Then
                XtraMessageBox.Show(pcRet.Substring(2).Trim, "CCMS" & Text, MessageBoxButtons.OK)
                Exit Sub
            End If
            ' An empty result leaves the previous DataSource bound.
            If dtfilltrf.Rows.Count > 0 Then
                Me.DNFillDisplay.DataSource = dtfilltrf.DefaultView
            End If
        Catch ex As Exception
            Call ShowMsgBox(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Works out the target row from the navigator's Position and the button pressed, then loads
    ''' that row with pFill. Column 0 is passed as the DP ID and column 1 as the POA ID.
    ''' </summary>
    Private Sub pDNFillDisplay(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.NavigatorButtonClickEventArgs) Handles DNFillDisplay.ButtonClick
        Try
            Dim position As Integer = Me.DNFillDisplay.Position
            Select Case e.Button.ButtonType.ToString
                Case "First"
                    position = 0
                Case "Last"
                    position = dtfilltrf.Rows.Count - 1
                Case "Next"
                    position += 1
                Case "Prev"
                    position -= 1
            End Select
            ' Out-of-range targets are ignored. With 5 rows at position 4, Next gives 5, which is
            ' above 4, so nothing loads; Prev at 0 gives -1, which is likewise skipped.
            If ((position >= 0) And (position <= dtfilltrf.Rows.Count - 1)) Then
                pFill(dtfilltrf.Rows(position)(0).ToString, dtfilltrf.Rows(position)(1).ToString)

            End If
        Catch ex As Exception
            Call ShowMsgBox(ex, Me)
        End Try
    End Sub


#End Region
#End Region
#Region "Functions"

    ''' <summary>
    ''' Only for new records: true, after a message, when query mode 1 finds a row with the same DP
    ''' ID and POA ID. Edits always pass.
    ''' </summary>
    Private Function duplicate() As Boolean
        If pclicked = pcNew Then
            drfltBrow = NSDLPOA.getNSDLPOAMaster(pcCompId, 1, leDPID.Text, ctxtPOAID.Text, GiYr)
            dtNSdlpOA = CommonClass.UnlockDatabase(drfltBrow, pcSysCon, pcLdsidx, pcLdsLen(0), pcRet, GiYr)
            If dtNSdlpOA.Rows.Count <> 0 Then
                XtraMessageBox.Show("poa id already exixt", "CCMS " & Text, MessageBoxButtons.OK)
                ctxtPOAID.Focus()
                Return True
            Else
                Return False
            End If
        Else
            Return False
        End If
    End Function
#End Region

End Class
