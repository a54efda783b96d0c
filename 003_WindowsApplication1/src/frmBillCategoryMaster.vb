Option Compare Text

Imports System.Configuration.ConfigurationSettings
Imports CCMService.Common 'Common classes and function in Managed dll(TORVEDOR)
Imports System.IO.StringReader
Imports System.Text.RegularExpressions
Imports System.Data.Sql
Imports CCMService
Imports DevExpress.XtraEditors

''' <summary>
''' This is the bill category master screen. It lists categories in a grid and navigator, and sends
''' add, edit and delete actions to the backend service through the toolbar.
''' </summary>
Public Class frmBillCategoryMaster

#Region "Variable Declaration"

    Private loToolBar As New LDToolBar
    Dim loConnection As New LDconnection
    ''' <summary>
    ''' This is the full category list behind the grid and navigator. FillBill_Category replaces it
    ''' on every reload.
    ''' </summary>
    Dim ldBillCategory As New DataTable
    Dim loCommon As New LDcommonFunctions
    ''' <summary>
    ''' This holds "View", "Add", "Edit", "Delete", "Search" or "Cancel". The key handlers check it
    ''' for Add/Edit, and it is sent to the service as LeadOption.
    ''' </summary>
    Private pcLeadOption As String
    ''' <summary>
    ''' Only the confirmed Exit action sets this, and FormClosing checks it.
    ''' </summary>
    Dim llCancel As Boolean
    Private objMasterother As New TORVEDOR.clsMasterother
#End Region

#Region "Events"
    ''' <summary>
    ''' These are raised by the toolbar click handler and by key presses, and each one is handled in
    ''' this form.
    ''' </summary>
    Private Event evInsert_ClientClick()
    Private Event evEdit_ClientClick()
    Private Event evDelete_ClientClick()
    Private Event evReFresh_ClientClick()
    Private Event evSave_ClientClick()
    Private Event evView_ClientClick()
    Private Event evSearch_ClientClick()
    Private Event evExit_ClientClick()
    Private Event evDeletelist_ClientClick()
#End Region

    Public Sub New()
        ' The wait form is shown before the controls are built, and the Load handler closes it.
        WaitForm.Instance(TARGET_FORM:=Me) = True
        InitializeComponent()
    End Sub

#Region "FrmLOad"


    '*-------------------------------------------------------------------------------------------------------------------*
    ' Procedure              :   frmBillCategoryMaster_Load
    ' Parameters             :   sender As System.Object, e As System.EventArgs
    ' Purpose                :   To place the form to top and left
    '*-------------------------------------------------------------------------------------------------------------------*

    Private Sub frmBillCategoryMaster_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim lstToolBarItems As ArrayList
        Dim tcbControl As Object
        Dim lnLineNo As Integer
        'to disable the close on the form
        loCommon.LD_DisableCloseButton(Me.Handle)
        'to set the window location to top and left
        Me.Top = 0
        Me.Left = 0
        Try
            lstToolBarItems = New ArrayList
            With lstToolBarItems
                .Add("frmBillCategoryMaster_mnuAdd")
                .Add("frmBillCategoryMaster_mnuEdit")
                .Add("frmBillCategoryMaster_mnuDelete")
                .Add("frmBillCategoryMaster_mnuSearch")
                .Add("frmBillCategoryMaster_mnuReFresh")
                .Add("frmBillCategoryMaster_mnuPrint")
                .Add("frmBillCategoryMaster_Save")
                .Add("frmBillCategoryMaster_DeleteList")
            End With
            ' These toolbar names must match the Case labels in
            ' frmBillCategoryMaster_ToolItem_Click.
            loToolBar.LD_ToolBar(Me, brMainMenu, Bar1, lstToolBarItems)
            ' to fill the Bill_Category grid
            FillBill_Category()
            ' LOad values into the table
            If ldBillCategory.Rows.Count > 0 Then
                ' The first column of the list is taken to be the category code.
                FillControls(ldBillCategory.Rows(0).Item(0).ToString)
                DisplayColumns()
            End If
            ' to disable the control before add, edit, search or refresh
            loCommon.LD_EnableChange(Me, False)
            ' to hide the save item in the toolbar
            For Each tcbControl In brMainMenu.Items
                ' tcbControl is declared as Object, so Name and Visible are resolved at run time.
                If tcbControl.Name = "frmBillCategoryMaster_Save" Then
                    tcbControl.Visible = False
                Else
                    tcbControl.Visible = True
                End If
            Next
            ' The wait form opened in the constructor is closed here, once loading has finished.
            WaitForm.Instance = False
        Catch ex As Exception
            WaitForm.Instance = False
            If Regex.IsMatch(ex.StackTrace, ":line ", RegexOptions.None, TimeSpan.FromSeconds(1)) Then
                If Val(Regex.Match(ex.StackTrace, ":line ", RegexOptions.None, TimeSpan.FromSeconds(1)).Index) > 0 Then
                    Integer.TryParse(Regex.Match(ex.StackTrace, ":line (\d+)", RegexOptions.None, TimeSpan.FromSeconds(1)).Groups(1).Value, lnLineNo)
                End If
            End If
            Dim result = XtraMessageBox.Show(Me, "Error:" & ex.Message & " in " & System.Reflection.MethodBase.GetCurrentMethod().Name & " at " & lnLineNo, "Error")
        End Try
    End Sub

    '*-------------------------------------------------------------------------------------------------------------------*
    ' Procedure              :   frmBillCategoryMaster_FormClosing
    ' Purpose                :   The form can only be closed through the exit item of the toolbar
    '*-------------------------------------------------------------------------------------------------------------------*
    Private Sub frmBillCategoryMaster_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Closing is refused unless llCancel is True, and only the confirmed Exit handler sets it,
        ' so the title bar and Alt+F4 cannot close this form.
        If Not llCancel Then
            e.Cancel = True
        End If
    End Sub

    '*-------------------------------------------------------------------------------------------------------------------*
    ' Procedure              :   frmBillCategoryMaster_KeyPress
    ' Purpose                :   The escape key refreshes the form
    '*-------------------------------------------------------------------------------------------------------------------*
    Private Sub frmBillCategoryMaster_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' Escape asks whether to discard changes in any mode, and the refresh handler shows that
        ' confirmation. While adding or editing, the KeyDown handler raises it instead.
        If e.KeyChar = ChrW(27) AndAlso Not (pcLeadOption = "Add" Or pcLeadOption = "Edit") Then
            pcLeadOption = "View"
            RaiseEvent evReFresh_ClientClick()
        End If
    End Sub

#End Region


#Region "Bar tool Code"

    '*-------------------------------------------------------------------------------------------------------------------*
    ' Procedure              :   FillBill_Category()
    ' Returns                :   
    ' Parameters             :   
    ' Purpose                :   This procedure loads all Bill Categories into the data table and the data navigator
    '*-------------------------------------------------------------------------------------------------------------------*

    Private Sub FillBill_Category()
        Dim pcFrmBillCat As String
        Dim pcExeBillCategory As String = ""
        Try
            pcFrmBillCat = ""
            ' Passing an empty code fetches all categories; FillControls passes a single code to
            ' fetch one record.
            pcFrmBillCat = objMasterother.getBillCategoryMaster(gcCompCode, 1, "", gcLgCat)

            ldBillCategory = SP_FillRecord(pcFrmBillCat, SQLConnections, LD_SoftwareName, gcUsercode(0), pcExeBillCategory, gcLgCat)
            ' The navigator's "No. {0} of {1}" text and its Position follow this view.
            DNFillDisplay.DataSource = ldBillCategory.DefaultView
        Catch ex As Exception
            ' to handle the exception occured when module is not accessible 
            LD_ErrorHandler(ex, Me)
        End Try
    End Sub

    '*-------------------------------------------------------------------------------------------------------------------*
    ' Procedure              :   FillControls
    ' Returns                :   
    ' Parameters             :   ByVal pcBilCatgCode As String
    ' Purpose                :   Populates the Bill Category Code and Name text boxes with the record of the code 
    '                            fetched as parameter
    '*-------------------------------------------------------------------------------------------------------------------*
    Private Sub FillControls(ByVal pcBilCatgCode As String)
        ' This local table hides the form-level ldBillCategory, so loading one record never
        ' replaces the list that drives the grid and the navigator.
        Dim ldBillCategory As DataTable
        Dim pcFrmBillCat As String
        Dim pcMessage As String
        Dim lnLineNo As Integer
        Try
            pcFrmBillCat = ""
            pcMessage = ""
            ' In Visual Basic an empty string also equals Nothing, so a blank code leaves the text
            ' boxes as they are.
            If pcBilCatgCode = Nothing Then Exit Sub
            pcFrmBillCat = ""
            pcFrmBillCat = objMasterother.getBillCategoryMaster(gcCompCode, 1, pcBilCatgCode.Trim, gcLgCat)

            ldBillCategory = SP_FillRecord(pcFrmBillCat, SQLConnections, LD_SoftwareName, gcUsercode(0), pcMessage, gcLgCat)
            ' The first two characters of the returned message are a status code, and "00" means
            ' success. Any other status shows the text after those two characters, but the row is
            ' still displayed if one came back.
            If pcMessage.Trim.Substring(0, 2) <> "00" Then
                XtraMessageBox.Show(pcMessage.Substring(2).Trim, Gprevsyscaption & Text, MessageBoxButtons.OK)
            End If
            If ldBillCategory.Rows.Count > 0 Then
                ' These column names must match the grid FieldNames CBILLCODE and CBILLCATEGORY.
                ctxtBillCatCode.Text = Trim(ldBillCategory.Rows(0).Item("CBILLCODE").ToString)
                ctxtBillCatDesc.Text = Trim(ldBillCategory.Rows(0).Item("CBILLCATEGORY").ToString)
            End If
        Catch ex As Exception
            If Regex.IsMatch(ex.StackTrace, ":line ", RegexOptions.None, TimeSpan.FromSeconds(1)) Then
                If Val(Regex.Match(ex.StackTrace, ":line ", RegexOptions.None, TimeSpan.FromSeconds(1)).Index) > 0 Then
                    Integer.TryParse(Regex.Match(ex.StackTrace, ":line (\d+)", RegexOptions.None, TimeSpan.FromSeconds(1)).Groups(1).Value, lnLineNo)
                End If
            End If
            Dim result = XtraMessageBox.Show(Me, "Error:" & ex.Message & " in " & System.Reflection.MethodBase.GetCurrentMethod().Name & " at " & lnLineNo, "Error")
        End Try

    End Sub


    '*-------------------------------------------------------------------------------------------------------------------*
    ' Procedure              :   frmBillCategoryMaster_ToolItem_Click
    ' Parameters             :   sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs
    ' Purpose                :   This procedure raises the event that belongs to the button clicked in the Toolbar.
    '*-------------------------------------------------------------------------------------------------------------------*
    Private Sub frmBillCategoryMaster_ToolItem_Click(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles brMainMenu.ItemClick
        Dim lnLineNo As Integer
        Try
            Select Case e.Item.Name
                'to enable the controls for a new record
                Case "frmBillCategoryMaster_mnuAdd"
                    RaiseEvent evInsert_ClientClick()
                'to enable the control for editing and saving the record
                Case "frmBillCategoryMaster_mnuEdit"
                    RaiseEvent evEdit_ClientClick()
                'the records are saved into the database only when the save button is pressed
                Case "frmBillCategoryMaster_Save"
                    RaiseEvent evSave_ClientClick()
                'to refresh the grid
                Case "frmBillCategoryMaster_mnuReFresh"
                    RaiseEvent evReFresh_ClientClick()
                Case "frmBillCategoryMaster_mnuExit"
                    RaiseEvent evExit_ClientClick()
                Case "frmBillCategoryMaster_mnuDelete"
                    RaiseEvent evDelete_ClientClick()
                Case "frmBillCategoryMaster_mnuPrint"
                    RaiseEvent evView_ClientClick()
                Case "frmBillCategoryMaster_mnuSearch"
                    RaiseEvent evSearch_ClientClick()
                Case "frmBillCategoryMaster_DeleteList"
                    RaiseEvent evDeletelist_ClientClick()
            End Select
        Catch ex As Exception
            If Regex.IsMatch(ex.StackTrace, ":line ", RegexOptions.None, TimeSpan.FromSeconds(1)) Then
                If Val(Regex.Match(ex.StackTrace, ":line ", RegexOptions.None, TimeSpan.FromSeconds(1)).Index) > 0 Then
                    Integer.TryParse(Regex.Match(ex.StackTrace, ":line (\d+)", RegexOptions.None, TimeSpan.FromSeconds(1)).Groups(1).Value, lnLineNo)
                End If
            End If
            Dim result = XtraMessageBox.Show(Me, "Error:" & ex.Message & " in " & System.Reflection.MethodBase.GetCurrentMethod().Name & " at " & lnLineNo, "Error")
        End Try
    End Sub

#End Region

#Region "Add Button Click"
    '*-------------------------------------------------------------------------------------------------------------------*
    ' Procedure              :   frmBillCategoryMaster_evInsert_ClientClick
    ' Returns                :   
    ' Parameters             :   
    ' Purpose                :   Clears and enables the controls to add a new Bill Category
    '*-------------------------------------------------------------------------------------------------------------------*

    Private Sub frmBillCategoryMaster_evInsert_ClientClick() Handles Me.evInsert_ClientClick
        Dim pcEncryptSql As String = ""
        Dim ps_site As String
        Dim ps_sitemsg As String
        Dim tcbControl As Object
        Dim lnLineNo As Integer
        Try
            ps_site = "mnuAdd"
            ps_sitemsg = "Bill Category"
            ' The add stops here when FrmFlip returns False for this menu site.
            If Not FrmFlip(ps_site, ps_sitemsg) Then
                Exit Sub
            End If
            loCommon.LD_ClearControls(Me)

            pcLeadOption = "Add"
            'to enable the change event when the records are populate in controls
            loCommon.LD_EnableChange(Me, True)
            ' Refresh and Exit are hidden while the new record is pending. All items reappear when
            ' Save's Cancel or a refresh resets the toolbar.
            loToolBar.LD_EnableDisableToolBar(brMainMenu, "frmBillCategoryMaster_mnuAdd")
            For Each tcbControl In brMainMenu.Items
                If tcbControl.Name = "frmBillCategoryMaster_mnuReFresh" Or tcbControl.Name = "frmBillCategoryMaster_mnuExit" Then
                    tcbControl.Visible = False
                End If
            Next
        Catch ex As Exception
            If Regex.IsMatch(ex.StackTrace, ":line ", RegexOptions.None, TimeSpan.FromSeconds(1)) Then
                If Val(Regex.Match(ex.StackTrace, ":line ", RegexOptions.None, TimeSpan.FromSeconds(1)).Index) > 0 Then
                    Integer.TryParse(Regex.Match(ex.StackTrace, ":line (\d+)", RegexOptions.None, TimeSpan.FromSeconds(1)).Groups(1).Value, lnLineNo)
                End If
            End If
            XtraMessageBox.Show(Me, "Error:" & ex.Message & " in " & System.Reflection.MethodBase.GetCurrentMethod().Name & " at " & lnLineNo, "Error")
        End Try
    End Sub
#End Region

#Region "Print Button Click"
    '*-------------------------------------------------------------------------------------------------------------------*
    ' Procedure    :    frmBillCategoryMaster_evView_ClientClick
    ' Parameters   :    
    ' Purpose      :    To browse the Bill Categories and display the selected one
    '*-------------------------------------------------------------------------------------------------------------------*

    Private Sub frmBillCategoryMaster_evView_ClientClick() Handles Me.evView_ClientClick
        Dim poForm As New FrmCommonBrowse
        Dim loDialog As DialogResult
        Dim pcFrmBillCat As String = ""
        pcFrmBillCat = objMasterother.getBillCategoryMaster(gcCompCode, 1, "", gcLgCat)
        poForm.pcBrowFormCap = "Bill Category Master"
        ' Column widths are given as "FIELD#width" pairs separated by "$".
        poForm.pcColWidth = "CBILLCODE#1000$CBILLCATEGORY#4700"
        poForm.pcBrowQuery = pcFrmBillCat
        poForm.pcBrowseInputString = "CBILLCODE"
        poForm.pcBrowseoption = "StartWith"
        loDialog = poForm.ShowDialog(Me)
        ' An empty return string means the browse was closed without a selection.
        If poForm.pcBrowRetString = String.Empty Then
            Exit Sub
        End If
        FillControls(poForm.pcBrowRetString)
        ' The returned position is used both as the navigator position and as the grid row handle.
        DNFillDisplay.Position = poForm.pnNetPosition
        grVwBillCategory.FocusedRowHandle = poForm.pnNetPosition
    End Sub

    '*-------------------------------------------------------------------------------------------------------------------*
    ' Procedure    :    frmBillCategoryMaster_evDeletelist_ClientClick
    ' Parameters   :    
    ' Purpose      :    To print the Bill Category grid
    '*-------------------------------------------------------------------------------------------------------------------*

    Private Sub frmBillCategoryMaster_evDeletelist_ClientClick() Handles Me.evDeletelist_ClientClick
        ' The DeleteList toolbar item prints the grid; it does not delete anything.
        PrintGrid(grVwBillCategory, Me, True, Nothing, Nothing, False, False, False)
    End Sub
#End Region

#Region "Delete Button Click"
    '*-------------------------------------------------------------------------------------------------------------------*
    ' Procedure              :  frmBillCategoryMaster_evDelete_ClientClick
    ' Returns                :   
    ' Parameters             :   
    ' Purpose                :   to undergo the Bill Category record Delete operation
    '*-------------------------------------------------------------------------------------------------------------------*

    Private Sub frmBillCategoryMaster_evDelete_ClientClick() Handles Me.evDelete_ClientClick
        Dim ps_site As String = "mnuDelete"
        Dim ps_sitemsg As String = "Bill Category"
        ' The delete stops here when FrmFlip returns False for this menu site.
        If Not FrmFlip(ps_site, ps_sitemsg) Then
            Exit Sub
        End If
        ' An empty list has nothing to delete, so a message is shown instead.
        If ldBillCategory.Rows.Count = 0 Then
            Dim result = XtraMessageBox.Show("Profile is Empty", Gprevsyscaption & Text, MessageBoxButtons.OK)
            Exit Sub
        End If
        Select Case XtraMessageBox.Show("Do you want to delete the record?", Gprevsyscaption & Text, MessageBoxButtons.YesNo)
            Case Windows.Forms.DialogResult.Yes
                ' The delete request is sent with LeadOption "Delete".
                pcLeadOption = "Delete"
                'Bug-29812 -- Call Cleanup Audit Function  -Start
                WaitForm.Instance("Processing...", Me) = True
                ' The payload is the form name, followed by "name:value" entries with the trimmed
                ' text box values.
                Dim poSaveArrayList As New ArrayList
                poSaveArrayList.Add("frmBillCategoryMaster")
                poSaveArrayList.Add("LeadOption:" & pcLeadOption)
                poSaveArrayList.Add("ctxtBillCatCode:" & ctxtBillCatCode.Text.Trim)
                poSaveArrayList.Add("ctxtBillCatDesc:" & ctxtBillCatDesc.Text.Trim)
                WaitForm.Instance = False
                ' Save and delete go through the same service operation, and the LeadOption entry
                ' tells it which action to take. The reply begins with a two-character status
                ' ("00" means success). Its parts are separated by ServiceSeperator, and the first
                ' part, after the status, is the message shown on failure.
                Dim pcReturnString As String = CStr(CallServiceOperation("CallCleanupAuditservice", poSaveArrayList, SQLConnections, LD_SoftwareName, gcUsercode(0), 1))
                Dim lcStringColumn() As String = Split(pcReturnString, ServiceSeperator)
                If pcReturnString.Substring(0, 2) <> "00" Then
                    Dim loDialog = XtraMessageBox.Show(lcStringColumn(0).Substring(2), Gprevsyscaption & Text, MessageBoxButtons.OK)
                    Exit Sub
                End If
                'Bug-29812 -- Call Cleanup Audit Function  -End
                poSaveArrayList.Clear()
                ' to fill the Bill Category table
                FillBill_Category()
                If pcLeadOption = "Delete" Then
                    Dim loMessage = XtraMessageBox.Show("Record has been deleted", Gprevsyscaption & Text, MessageBoxButtons.OK)
                End If
                loToolBar.LD_EnableDisableToolBar(brMainMenu, "frmBillCategoryMaster_Save")
                ' to disabled the controls after the record is deleted
                loCommon.LD_ClearControls(Me)
                loCommon.LD_EnableChange(Me, False)
                ' After a delete, the first remaining record is shown. If nothing is left, the
                ' grid is unbound.
                If ldBillCategory.Rows.Count <> 0 Then
                    FillControls(ldBillCategory.Rows(0).Item(0).ToString)
                    DisplayColumns()
                    DNFillDisplay.Enabled = True
                Else
                    grConBillCategory.DataSource = Nothing
                End If
        End Select
    End Sub
#End Region

#Region "Save Button Click"

    '*-------------------------------------------------------------------------------------------------------------------*
    ' Procedure              :   frmBillCategoryMaster_evSave_ClientClick
    ' Returns                :   
    ' Parameters             :   
    ' Purpose                :   to save the record, to continue editing or to cancel the changes
    '*-------------------------------------------------------------------------------------------------------------------*

    Private Sub frmBillCategoryMaster_evSave_ClientClick() Handles Me.evSave_ClientClick
        Dim lcMessage As String = XtraMessageBox.Show("Do you want to save the changes?", Gprevsyscaption & Text, MessageBoxButtons.YesNoCancel)
        Dim poSaveArrayList As ArrayList
        Dim pcReturnString As String
        Dim lcStringColumn() As String
        Dim tcbControl As Object
        If lcMessage = Windows.Forms.DialogResult.Yes Then
            'Bug-29812 -- Call Cleanup Audit Function  -Start
            WaitForm.Instance("Processing...", Me) = True
            poSaveArrayList = New ArrayList
            poSaveArrayList.Add("frmBillCategoryMaster")
            poSaveArrayList.Add("LeadOption:" & pcLeadOption)
            poSaveArrayList.Add("ctxtBillCatCode:" & ctxtBillCatCode.Text.Trim)
            poSaveArrayList.Add("ctxtBillCatDesc:" & ctxtBillCatDesc.Text.Trim)
            WaitForm.Instance = False
            pcReturnString = CStr(CallServiceOperation("CallCleanupAuditservice", poSaveArrayList, SQLConnections, LD_SoftwareName, gcUsercode(0), 1))
            lcStringColumn = Split(pcReturnString, ServiceSeperator)
            If pcReturnString.Substring(0, 2) <> "00" Then
                Dim loDialog = XtraMessageBox.Show(lcStringColumn(0).Substring(2), Gprevsyscaption & Text, MessageBoxButtons.OK)
            Else
                'Bug-29812 -- Call Cleanup Audit Function  -End
                XtraMessageBox.Show(pcReturnString.Substring(2), Gprevsyscaption & Text, MessageBoxButtons.OK)
                poSaveArrayList.Clear()
                'to load the grid after clicking save
                FillBill_Category()
                'to select the saved/edited record  
                FillControls(ctxtBillCatCode.Text)
                DisplayColumns()
                ' to disable the save and enable edit , delete button in the toolstrip
                loToolBar.LD_EnableDisableToolBar(brMainMenu, "frmBillCategoryMaster_Save")
                ' to disable the controls  after save or edit  
                loCommon.LD_EnableChange(Me, False)
                DNFillDisplay.Enabled = True
            End If
        ElseIf lcMessage = Windows.Forms.DialogResult.No Then
            loCommon.LD_EnableChange(Me, True)
            ' The code can only be retyped for a new record. When editing, it identifies the
            ' existing category and stays locked.
            ctxtBillCatCode.Enabled = IIf(pcLeadOption = "Add", True, False)
        ElseIf lcMessage = Windows.Forms.DialogResult.Cancel Then
            pcLeadOption = "Cancel"
            loCommon.LD_ClearControls(Me)
            loCommon.LD_EnableChange(Me, False)
            For Each tcbControl In brMainMenu.Items
                If tcbControl.Name = "frmBillCategoryMaster_Save" Then
                    tcbControl.Visible = False
                Else
                    tcbControl.Visible = True
                End If
            Next
            FillBill_Category()
            If ldBillCategory.Rows.Count > 0 Then
                ' GetFocusedDataSourceRowIndex is negative when no data row is focused.
                Dim lnRowNumber As Integer = grVwBillCategory.GetFocusedDataSourceRowIndex()
                If Not lnRowNumber < 0 Then
                    DNFillDisplay.Position = grVwBillCategory.GetFocusedDataSourceRowIndex()
                    FillControls(ldBillCategory.Rows(lnRowNumber).Item(0).ToString)
                Else
                    DNFillDisplay.Position = 0
                    FillControls(ldBillCategory.Rows(0).Item(0).ToString)
                End If
                DisplayColumns()
            End If
            DNFillDisplay.Enabled = True
        End If
    End Sub

#End Region

    '*-------------------------------------------------------------------------------------------------------------------*
    ' Procedure              :   frmBillCategoryMaster_evEdit_ClientClick
    ' Returns                :   
    ' Parameters             :   
    ' Purpose                :   to undergo the Edit/Enable all the controls 
    '*-------------------------------------------------------------------------------------------------------------------*

    Private Sub frmBillCategoryMaster_evEdit_ClientClick() Handles Me.evEdit_ClientClick
        Dim ps_site As String = "mnuEdit"
        Dim ps_sitemsg As String = "Bill Category"
        Dim tcbControl As Object

        ' The edit stops here when FrmFlip returns False for this menu site.
        If Not FrmFlip(ps_site, ps_sitemsg) Then
            Exit Sub
        End If

        'to enable the change event when the records are populate in controls
        If ldBillCategory.Rows.Count > 0 Then
            pcLeadOption = "Edit"
            loCommon.LD_EnableChange(Me, True)
            loToolBar.LD_EnableDisableToolBar(brMainMenu, "frmBillCategoryMaster_mnuEdit")
            For Each tcbControl In brMainMenu.Items
                If tcbControl.Name = "frmBillCategoryMaster_mnuReFresh" Or tcbControl.Name = "frmBillCategoryMaster_mnuExit" Then
                    tcbControl.Visible = False
                End If
            Next
            ' The code is the key of the record being edited, so only the name can be changed.
            ctxtBillCatCode.Enabled = False
            ' The navigator is disabled during an edit so the fields being edited are not
            ' overwritten by another record.
            DNFillDisplay.Enabled = False
            ctxtBillCatDesc.Focus()
        Else
            XtraMessageBox.Show("Profile is Empty", Gprevsyscaption & Text, MessageBoxButtons.OK)
        End If
    End Sub

#Region "Exit Button Click"
    '*-------------------------------------------------------------------------------------------------------------------*
    ' Procedure              :   frmBillCategoryMaster_evExit_ClientClick
    ' Purpose                :   to close the form and enable the menu items of the main menu
    '*-------------------------------------------------------------------------------------------------------------------*

    Private Sub frmBillCategoryMaster_evExit_ClientClick() Handles Me.evExit_ClientClick
        If XtraMessageBox.Show("Do you want to close the form?", Gprevsyscaption & Text, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
            ' Setting llCancel first is what lets the FormClosing handler allow the Close below.
            llCancel = True
            ' The main menu items are enabled again, and the exit is recorded in the action audit
            ' before the form closes.
            With My.Forms.frmMenu
                .mnucompparameter.Enabled = True
                .mnCompany.Enabled = True
                .mnumandatory.Enabled = True
                .mnuResetDisplay.Enabled = True
                .mnuBillCategoryMaster.Enabled = True
                ActionAudit.Instance.RegisterAction(ActionAudit.UserAction.Exit, My.Forms.frmMenu.mnuBillCategoryMaster)
            End With
            Me.Close()
        End If
    End Sub
#End Region

#Region "Refresh Button Click"
    '*-------------------------------------------------------------------------------------------------------------------*
    ' Procedure              :   frmBillCategoryMaster_evReFresh_ClientClick
    ' Returns                :   
    ' Parameters             :   
    ' Purpose                :   Discards the changes and populates the Bill Category table again
    '*-------------------------------------------------------------------------------------------------------------------*

    Private Sub frmBillCategoryMaster_evReFresh_ClientClick() Handles Me.evReFresh_ClientClick
        Dim tcbControl As Object
        ' If the answer is No, the current edit and all controls are left untouched.
        If XtraMessageBox.Show("Do you want to cancel the changes?", Gprevsyscaption & Text, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
            pcLeadOption = "View"
            loCommon.LD_ClearControls(Me)
            loCommon.LD_EnableChange(Me, False)
            For Each tcbControl In brMainMenu.Items
                If tcbControl.Name = "frmBillCategoryMaster_Save" Then
                    tcbControl.Visible = False
                Else
                    tcbControl.Visible = True
                End If
            Next
            FillBill_Category()
            DisplayColumns()
            If ldBillCategory.Rows.Count > 0 Then
                DNFillDisplay.Enabled = True
                FillControls(ldBillCategory.Rows(0).Item(0).ToString)
            End If
        End If
    End Sub
#End Region

#Region "Search Button Click"

    '*-------------------------------------------------------------------------------------------------------------------*
    ' Procedure              :   frmBillCategoryMaster_evSearch_ClientClick
    ' Returns                :   
    ' Parameters             :   
    ' Purpose                :   It tracks the record based on user input query and display that record
    '*-------------------------------------------------------------------------------------------------------------------*

    Private Sub frmBillCategoryMaster_evSearch_ClientClick() Handles Me.evSearch_ClientClick
        Try
            ' Search only opens when the code box has text; otherwise the user is prompted to
            ' enter a code.
            If ctxtBillCatCode.Text.Trim <> "" Then
                Dim open As New frmCommonSearch
                pcLeadOption = "Search"
                Dim ltResult() As String
                Dim pcFrmBillCaterrring As String = ""
                pcFrmBillCaterrring = objMasterother.getBillCategoryMaster(gcCompCode, 1, "", gcLgCat)
                Dim lcStrCrypt() As String
                ' When gcLgCat equals Consts.Encrypt, the query text is decrypted and cut at the
                ' first "from" (any case) surrounded by Consts.space. Only the select list is
                ' passed to the search form. For example, "SELECT A, B from T" becomes "SELECT A,
                ' B".
                If gcLgCat = Consts.Encrypt Then
                    pcFrmBillCaterrring = CCMService.Common.CommonCryptoEngine.DecryptSql(pcFrmBillCaterrring, "CCM")
                    lcStrCrypt = Split(pcFrmBillCaterrring, Consts.space & "from" & Consts.space, -1, CompareMethod.Text)
                    pcFrmBillCaterrring = lcStrCrypt(0)
                End If
                With open
                    ' To Clear the Values
                    gcSearchCondition = ""
                    .Text = "Bill Category Master"
                    .StartPosition = FormStartPosition.CenterParent
                    .SearchFiledsList = "Enter Bill Category Code/ Name"

                    .SearchSQL = pcFrmBillCaterrring
                    Dim ltResultString = .ctxtSreachText.Text.ToUpper()
                    .GridColumnNames = "Bill Category Code|Bill Category Name"

                    'Display search form(Common Search) 
                    Dim lnresult As DialogResult = .ShowDialog()

                    ' An empty ResultList means the search form was closed without choosing a
                    ' record.
                    If .ResultList.Trim = "" Then
                        ' If no value has returned, quit the function
                        Exit Sub
                    End If
                    ' If a value has returned, split the result and fill respective text boxes
                    ltResult = Split(open.pcSearchRetString, "~")
                    FillControls(ltResult(0).ToString)
                    ' The returned position is used both as the navigator position and as the grid
                    ' row handle.
                    DNFillDisplay.Position = open.pnNetPosition
                    grVwBillCategory.FocusedRowHandle = open.pnNetPosition
                End With
            Else
                XtraMessageBox.Show("Please  enter Bill Category Code for search", Gprevsyscaption & Text, MessageBoxButtons.OK)
            End If
        Catch ex As Exception
            ' to handle the exception occured when module is not accessible 
            LD_ErrorHandler(ex, Me)
        End Try
    End Sub
#End Region

#Region "Navigator Button Click"
    '*-------------------------------------------------------------------------------------------------------------------*
    ' Procedure              :   DNFillDisplay_ButtonClick
    ' Returns                :   
    ' Parameters             :   
    ' Purpose                :   Displays the record selected with the data navigator
    '*-------------------------------------------------------------------------------------------------------------------*

    Private Sub DNFillDisplay_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.NavigatorButtonClickEventArgs) Handles DNFillDisplay.ButtonClick
        Dim cur As Integer
        Try
            cur = DNFillDisplay.Position
            ' Matching is on the ButtonType name. Any other button leaves cur at the current
            ' position and just reloads that record.
            Select Case e.Button.ButtonType.ToString
                Case "First"
                    cur = 0
                Case "Last"
                    cur = ldBillCategory.Rows.Count - 1
                Case "Next"
                    cur = cur + 1
                Case "Prev"
                    cur = cur - 1
            End Select
            ' Out-of-range moves are ignored. For example, with 5 rows, Next at position 4 gives 5
            ' and Prev at position 0 gives -1, and neither reloads anything. Last on an empty list
            ' gives -1 and is skipped as well.
            If cur >= 0 And cur <= ldBillCategory.Rows.Count - 1 Then
                FillControls(ldBillCategory.Rows(cur).Item(0).ToString)
                ActionAudit.Instance.RegisterAction(ActionAudit.UserAction.Navigate, My.Forms.frmMenu.mnuBillCategoryMaster)
            End If

        Catch ex As Exception
            ' to handle the exception occured when module is not accessible 
            LD_ErrorHandler(ex, Me)
        End Try
    End Sub

#End Region

#Region "Display for Bill Category Grid"
    '*-------------------------------------------------------------------------------------------------------------------*
    ' Procedure              :   DisplayColumns
    ' Returns                :   
    ' Parameters             :   
    ' Purpose                :   This Procedure displays the Bill Categories in the grid
    '*-------------------------------------------------------------------------------------------------------------------*

    Private Sub DisplayColumns()
        ' FillBill_Category creates a new table each time, so the grid has to be rebound here
        ' after a reload. The navigator is rebound inside FillBill_Category itself.
        grConBillCategory.DataSource = ldBillCategory.DefaultView
        grVwBillCategory.OptionsBehavior.Editable = False
    End Sub
#End Region


    '*-------------------------------------------------------------------------------------------------------------------*
    ' Procedure              :   grConBillCategory_Click
    ' Parameters             :   sender As Object, e As System.EventArgs
    ' Purpose                :   This procedure is to handle the click event in the grConBillCategory grid
    '*-------------------------------------------------------------------------------------------------------------------*
    Private Sub grConBillCategory_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles grConBillCategory.Click
        Dim lnRowNumber As Integer
        lnRowNumber = grVwBillCategory.GetFocusedDataSourceRowIndex()
        ' A click reloads the fields of any data row; focus changes are handled in
        ' grVwBillCategory_FocusedRowChanged.
        If lnRowNumber >= 0 Then
            DNFillDisplay.Position = grVwBillCategory.GetFocusedDataSourceRowIndex()
            FillControls(ldBillCategory.Rows(lnRowNumber).Item(0).ToString)
        End If
    End Sub
    '*-------------------------------------------------------------------------------------------------------------------*
    ' Procedure              :   grVwBillCategory_FocusedRowChanged
    ' Parameters             :   sender As Object, e As FocusedRowChangedEventArgs
    ' Purpose                :   This procedure is to handle the FocusedRowChanged event in the grVwBillCategory grid
    '*-------------------------------------------------------------------------------------------------------------------*
    Private Sub grVwBillCategory_FocusedRowChanged(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles grVwBillCategory.FocusedRowChanged
        Dim lnRowNumber As Integer
        lnRowNumber = grVwBillCategory.GetFocusedDataSourceRowIndex()
        ' This index is a position in ldBillCategory.DefaultView. It is used to index
        ' ldBillCategory.Rows, which is only correct while that view stays unsorted and
        ' unfiltered. A negative value means no data row is focused.
        If Not lnRowNumber < 0 Then
            DNFillDisplay.Position = lnRowNumber
            FillControls(ldBillCategory.Rows(lnRowNumber).Item(0).ToString)
        End If
    End Sub
    '*-------------------------------------------------------------------------------------------------------------------*
    ' Procedure              :   frmBillCategoryMaster_KeyDown
    ' Parameters             :   sender As Object, e As System.Windows.Forms.KeyEventArgs
    ' Purpose                :   This procedure is to handle the KeyDown event of the form.
    '                            When the escape key is pressed while adding or editing, the form is refreshed.
    '                            Otherwise the keys P and N move to the previous and next record.
    '*-------------------------------------------------------------------------------------------------------------------*

    Private Sub frmBillCategoryMaster_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Try
            ' With KeyPreview on, the form sees keys typed into the editors. The Add/Edit case
            ' comes first, so typing P or N in a text box while editing does not move to another
            ' record.
            Select Case True
                Case pcLeadOption = "Add" Or pcLeadOption = "Edit"
                    If e.KeyCode = Keys.Escape Then
                        RaiseEvent evReFresh_ClientClick()
                    End If
                Case e.KeyCode = Keys.P
                    DNFillDisplay.Buttons.DoClick(DNFillDisplay.Buttons.Prev)
                Case e.KeyCode = Keys.N
                    DNFillDisplay.Buttons.DoClick(DNFillDisplay.Buttons.Next)

            End Select
        Catch ex As Exception
            ' to handle the exception occured when module is not accessible 
            LD_ErrorHandler(ex, Me)
        End Try
    End Sub


    '*-------------------------------------------------------------------------------------------------------------------*
    ' Procedure              :   grConBillCategory_KeyDown
    ' Parameters             :   sender As Object, e As System.Windows.Forms.KeyEventArgs
    ' Purpose                :   This procedure is to handle the KeyDown event of the grConBillCategory. 
    '                            The record of the focused row is displayed
    '*-------------------------------------------------------------------------------------------------------------------*

    Private Sub grConBillCategory_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles grConBillCategory.KeyDown
        Dim lnRowNumber As Integer
        Try
            Select Case True
                ' Grid keys are ignored while adding or editing, so moving in the grid does not
                ' replace the fields being entered.
                Case pcLeadOption = "Add" Or pcLeadOption = "Edit"
                    Exit Sub
            End Select
            lnRowNumber = grVwBillCategory.GetFocusedDataSourceRowIndex()
            If lnRowNumber < 0 Then Exit Sub
            FillControls(ldBillCategory.Rows(lnRowNumber).Item(0).ToString)
            DNFillDisplay.Position = lnRowNumber
        Catch ex As Exception
            ' to handle the exception occured when module is not accessible 
            LD_ErrorHandler(ex, Me)
        End Try
    End Sub
End Class
