' Maintains scheme master records, each a scheme code with its charges, in a DevExpress form. The
' full list is fetched into myDT and shown in a grid and a data navigator, and one record at a
' time is loaded into the two edit boxes by its code. Toolbar clicks go through btnClick to
' private events, each handled by one method. Btnclickstate holds the current mode, which decides
' whether the grid, navigation keys and field checks react. Saves and deletes send key=value lines
' to a generic service, then reload the list and the shown record; Option Compare Text makes the =
' and Select Case string tests here case-insensitive.
Option Compare Text

Imports DevExpress.XtraEditors
Imports DevExpress.XtraBars
Imports DevExpress.Utils
Imports System.Text.RegularExpressions
Imports DevExpress.XtraEditors.DXErrorProvider

Public Class frmVELNEDEXSchemeMaster
    Implements IMenuDetails
    ''' <summary>
    ''' Toolbar helper used in Load to build the bar and later to switch button states after add,
    ''' update, save and delete.
    ''' </summary>
    Dim tcToolBar As New LDToolBar
    Dim tcon As New LDconnection
    ''' <summary>
    ''' Cached list of all records. It is replaced on each GetSchemeMasterData call, and the
    ''' navigator, grid and delete/update checks read its rows by index.
    ''' </summary>
    Dim myDT As New DataTable
    Dim Ldcom As New LDcommonFunctions
    ''' <summary>
    ''' Current mode letter: "A" is set by AddRecord, "U" by UpdateRecord, "S" by DeleteRecord and
    ''' "D" by the cancel paths, and "" after a successful save. It is also sent to the service as
    ''' SESSBTNCLICK.
    ''' </summary>
    Dim Btnclickstate As String
    ''' <summary>
    ''' Stays False until CloseForm confirms, so FormClosing blocks every other close attempt and
    ''' the Leave checks are skipped once closing has begun.
    ''' </summary>
    Dim Cancelclose As Boolean
    ''' <summary>
    ''' Builds the queries for this form; the second argument picks the query, with 1 for the list
    ''' or one record, 2 for browse, search and print, and 3 for the duplicate check.
    ''' </summary>
    Dim lcMasterother As New TORVEDOR.clsMasterother

    Public Sub New()
        ' The wait form shown here is hidden at the end of Load, once the toolbar and first record
        ' are in place.
        WaitForm.Instance("LbNow", Me) = True
        InitializeComponent()
    End Sub

    Private Sub frmVELNEDEXSchemeMaster_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Any close not preceded by CloseForm, including the system close that Load also disables,
        ' is cancelled.
        If Cancelclose <> True Then e.Cancel = True
    End Sub

    Private Sub frmVELNEDEXSchemeMaster_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        If e.KeyChar = Chr(Keys.Escape) Then
            ' Escape goes to the same handler as the Cancel toolbar button.
            RaiseEvent btnCancel()
        End If
    End Sub

    Private Sub frmVELNEDEXSchemeMaster_Load(sender As Object, e As EventArgs) Handles Me.Load
        '''''''''''''''''''  Block { Common } ''''''''''''''''''
        Ldcom.LD_DisableCloseButton(Me.Handle)
        ' Pins the form to the top-left corner of its parent area.
        Me.Top = 0 : Me.Left = 0
        Try
            Dim tcTooItems As New ArrayList
            With tcTooItems
                .Add("btnAdd") : .Add("btnUpdate") : .Add("btnSave")
                .Add("btnBrow") : .Add("btnCanc") : .Add("btnClose")
                .Add("btnPrint") : .Add("btnHelp")
            End With
            ' Only these tags are put on the toolbar; the names must match the Case labels in
            ' btnClick.
            tcToolBar.LD_ToolBar(Me, brMainMenu, Bar1, tcTooItems)
            '''''''''''''''''''  Block }  End ''''''''''''''''''

            GetSchemeMasterData()
            ' With no records the edit boxes and grid stay empty, but the toolbar is still set to
            ' browse mode below.
            If myDT.Rows.Count > 0 Then
                GetSchemeMasterOnCode(myDT.Rows(0).Item(0).ToString)
                LoadGrid()
            End If
            ' Starts in read-only browse mode, with every toolbar item enabled except Save.
            Ldcom.LD_EnableChange(Me, False) '''''''''Block{ Common }

            For Each item In Me.brMainMenu.Items ''''''''''Block{ Common }
                If item.Tag = "btnSave" Then
                    item.Enabled = False
                Else
                    item.Enabled = True
                End If
            Next
            WaitForm.Instance("LbNow", Nothing) = False
        Catch ex As Exception
            Call LDexception(ex, Me)
        End Try
    End Sub
    'Procedure to get the VELNEDEX Scheme values
    Private Sub GetSchemeMasterData() 'Block{}
        Try
            Dim lcErrStr As String = ""

            ' Mode 1 with an empty code fetches the whole list.
            Dim lcQuery As String = lcMasterother.getVELNEDEXSchemeMaster(mycommoncode, 1, "", Accesstoken)
            myDT = LDcommon(lcQuery, Accesstoken)
            If lcErrStr.Trim.Length >= 2 AndAlso lcErrStr.Trim.Substring(0, 2) <> "00" Then
                Dim dr = XtraMessageBox.Show(lcErrStr.Substring(3).Trim(), "Error - " + Me.Text, MessageBoxButtons.OK)
                Exit Sub
            End If
            '''''''''Block{ Common }
            'If DataTable Availabel and first time form open Populate DataTable & first record data
            If myDT.Rows.Count() > 0 Then
                ' The navigator is bound only when rows exist; an empty result leaves its previous
                ' binding in place.
                DNFillDisplay.DataSource = myDT.DefaultView
            End If
        Catch ex As Exception
            Call LDexception(ex, Me)
        End Try
    End Sub
    'Procedure to get record from the primary key values 
    Private Sub GetSchemeMasterOnCode(ByVal ltCode As String) 'Block{}
        Try
            Dim myOracleDR As Oracle.ManagedDataAccess.Client.OracleDataReader
            Dim lcQuery As String = ""
            'Query Pass to Check Record Exist or not in database from where condition value
            If ltCode = Nothing Then Exit Sub
            Dim lcerror As String = ""
            ' Mode 1 with a code fetches that single record.
            lcQuery = lcMasterother.getVELNEDEXSchemeMaster(mycommoncode, 1, ltCode, Accesstoken)
            myOracleDR = tcon.LD_DataReader(lcQuery, ConClient, Ccds.Ccd, lcObjClsEventDTO(0), lcerror, Nothing, Accesstoken)
            If lcerror.Trim.Length >= 2 AndAlso lcerror.Trim.Substring(0, 2) <> "00" Then
                ' Mid from position 4 drops the status prefix, for example "01 Not found" shows
                ' "Not found".
                XtraMessageBox.Show(Mid(lcerror, 4).Trim(), "Error - " + Me.Text, MessageBoxButtons.OK)
                Exit Sub
            End If
            If myOracleDR Is Nothing Then Exit Sub
            'check values exist or not in database
            'this section for one table (no details)
            If Not myOracleDR.HasRows() Then 'Checking values is there or not
                ' When no row matches, the boxes keep whatever they showed before.
                myOracleDR.Close()

            Else
                ' Only the first row is read; the reader is closed in both branches so the
                ' connection is not held open.
                myOracleDR.Read()
                'Binding data from database to control
                ctxtSchemeCode.Text = Trim(myOracleDR("CSCHEME").ToString)
                ntxtSchemeCharges.Text = Trim(myOracleDR("NSCHEMECHARGES").ToString)

                myOracleDR.Close()
            End If
        Catch ex As Exception
            Call LDexception(ex, Me)
        End Try
    End Sub
    ''''''''''Block{ Common }
    'Start  Block { RaiseEvent } 
    Private Event btnAdd()
    Private Event btnUpdate()
    Private Event btnSave()
    Private Event btnBrowse()
    Private Event btnCancel()
    Private Event btnDelete()
    Private Event btnClose()
    Private Event btnPrint()
    Private Event btnHelp()
    ' End  Block { RaiseEvent } 
    'Start  Block { Click Event }
    Private Sub btnClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles brMainMenu.ItemClick
        Try
            ' Item names map to events by hand: "btnBrow" raises btnBrowse and "btnCanc" raises
            ' btnCancel, and each event is handled by the method that names it in its Handles
            ' clause.
            Select Case e.Item.Name
                Case "btnAdd"
                    RaiseEvent btnAdd()
                Case "btnUpdate"
                    RaiseEvent btnUpdate()
                Case "btnSave"
                    RaiseEvent btnSave()
                Case "btnCanc"
                    RaiseEvent btnCancel()
                Case "btnClose"
                    RaiseEvent btnClose()
                Case "btnDelete"
                    RaiseEvent btnDelete()
                Case "btnBrow"
                    RaiseEvent btnBrowse()
                Case "btnHelp"
                    RaiseEvent btnHelp()
                Case "btnPrint"
                    RaiseEvent btnPrint()
            End Select
        Catch ex As Exception
            Call LDexception(ex, Me)
        End Try
    End Sub
    'End  Block { Click Event }

#Region "Toolbar Events"
    Private Sub AddRecord() Handles Me.btnAdd
        ' The permission check runs before any state changes, so a refused add leaves the form as
        ' it was.
        If Not ToolStripOptionEnabled("Add", "VELNEDEX Scheme Master") Then Exit Sub
        Ldcom.LD_ClearControls(Me) '''''''''Block{ Common }
        Btnclickstate = "A"
        Ldcom.LD_EnableChange(Me, True) '''''''''Block{ Common }

        tcToolBar.LD_EnableDisableToolBar(brMainMenu, "btnAdd")
        For Each item In Me.brMainMenu.Items ''''''''''Block{ Common }
            ' Cancel and Close are turned off while adding, so the Save dialog is the toolbar way
            ' out of add mode.
            If item.Tag = "btnCanc" Or item.Tag = "btnClose" Then
                item.Enabled = False
            End If
        Next
        ' The navigator is disabled so that moving it cannot load another record over the new
        ' entry.
        DNFillDisplay.Enabled = False
        ctxtSchemeCode.Text = ""
        ctxtSchemeCode.Focus()
    End Sub
    Private Sub ShowSchemeCodeSearch() Handles Me.btnBrowse
        Dim frm As New FrmCommonBrowse
        Dim lcQuery1 As String = lcMasterother.getVELNEDEXSchemeMaster(mycommoncode, 2, "", Accesstoken)
        ''''Block{ Common }
        With frm
            .pcBrowFormCap = "VELNEDEX Scheme Master"
            .pcColWidth = "PRODUCT"
            ' Mode 2 is the list query shown in the browse dialog.
            .pcBrowQuery = lcQuery1
            .pcBrowseInputString = ""
            Dim dl As System.Windows.Forms.DialogResult = .ShowDialog(Me)
            ''''Block{ Common }
            If .pcBrowRetString = String.Empty Then
                Exit Sub
            End If
            GetSchemeMasterOnCode(frm.pcBrowRetString)
            ' The returned position drives both the navigator and the grid so all three stay on
            ' the same row.
            DNFillDisplay.Position = .pnNetPosition
            grVwSchemeMaster.FocusedRowHandle = .pnNetPosition
        End With
    End Sub
    Private Sub DeleteRecord() Handles Me.btnDelete
        If Not ToolStripOptionEnabled("Delete", "VELNEDEX Scheme Master") Then Exit Sub

        If myDT.Rows.Count = 0 Then
            ' Nothing can be deleted from an empty list.
            XtraMessageBox.Show(CMessage1, "Error - " + Me.Text, MessageBoxButtons.OK)

        Else
            If XtraMessageBox.Show("Are you sure you want to save record.", "Error - " + Me.Text, MessageBoxButtons.YesNo) = DialogResult.Yes Then
                WaitForm.Instance("LbNow", Me) = True
                Btnclickstate = "S"
                Dim tcLstr1 As New ArrayList

                With tcLstr1
                    ' The service reads these key=value lines; SESSBTNCLICK carries the mode
                    ' letter, here "S", set just above.
                    .Add("SESSION0001") : .Add("SESSBTNCLICK=" + Btnclickstate) : .Add("CSCHEME=" + ctxtSchemeCode.Text)
                    .Add("NSCHEMECHARGES=" + ntxtSchemeCharges.Text.Trim)
                End With
                WaitForm.Instance("LbNow", Nothing) = False
                Dim ltButton As String
                ltButton = SAVEUPDATEINSERTDELETEDATA(URLBase + "GenericServices.svc/GenericServicesOp", tcLstr1, ConClient, Ccds.Ccd, lcObjClsEventDTO(0), 1)
                Dim lcstringarray() As String = Split(ltButton, deliStr)
                ' A reply starting "00" is success; otherwise the text of the first
                ' deliStr-separated part after its two-character code is shown, for example "01In
                ' use" shows "In use".
                If ltButton.Substring(0, 2) <> "00" Then
                    Dim dr = XtraMessageBox.Show(lcstringarray(0).Substring(2), "Error - " + Me.Text, MessageBoxButtons.OK)
                    Exit Sub
                End If
                tcLstr1.Clear()
                ' The list is reloaded from the service so the grid and navigator reflect the
                ' change.
                GetSchemeMasterData()
                If Btnclickstate = "S" Then
                    Dim dr = XtraMessageBox.Show(CMessage2, "Error - " + Me.Text, MessageBoxButtons.OK)
                End If
                tcToolBar.LD_EnableDisableToolBar(brMainMenu, "btnSave")
                Ldcom.LD_ClearControls(Me)
                Ldcom.LD_EnableChange(Me, False)
                ' If records remain, the first one is shown; with none, the grid is unbound,
                ' because LoadGrid leaves the old binding when the list is empty.
                If myDT.Rows.Count <> 0 Then
                    GetSchemeMasterOnCode(myDT.Rows(0).Item(0).ToString)
                    'If detail table has record 
                    LoadGrid()
                    DNFillDisplay.Enabled = True
                Else
                    grConSchemeMaster.DataSource = Nothing
                End If
            End If
        End If
    End Sub

    Private Sub UpdateRecord() Handles Me.btnUpdate
        If Not ToolStripOptionEnabled("Edit", "VELNEDEX Scheme Master") Then Exit Sub

        ' Update needs at least one loaded record; otherwise CMessage1 is shown and the mode stays
        ' unchanged.
        If myDT.Rows.Count > 0 Then
            Btnclickstate = "U"
            Ldcom.LD_EnableChange(Me, True)
            tcToolBar.LD_EnableDisableToolBar(brMainMenu, "btnUpdate")
            For Each item In Me.brMainMenu.Items ''''''''''Block{ Common }
                If item.Tag = "btnCanc" Or item.Tag = "btnClose" Then
                    item.Enabled = False
                End If
            Next
            ' The code box is locked because the code identifies the record being changed; only
            ' the charges stay editable.
            ctxtSchemeCode.Enabled = False
            DNFillDisplay.Enabled = False
            ntxtSchemeCharges.Focus()
        Else
            Dim dr = XtraMessageBox.Show(CMessage1, "Error - " + Me.Text, MessageBoxButtons.OK)
            Exit Sub
        End If
    End Sub
    Private Sub CloseForm() Handles Me.btnClose
        If XtraMessageBox.Show("Sure to close this form.", "Error - " + Me.Text, MessageBoxButtons.YesNo) <> DialogResult.Yes Then Exit Sub
        ' Must be set before Close so FormClosing lets the close go through.
        Cancelclose = True
        ' Turns these main menu entries back on before the form goes away.
        With frmMenu
            .mnucompparameter.Enabled = True
            .mnCompany.Enabled = True
            .mnumandatory.Enabled = True
            .mnuResetDisplay.Enabled = True
            .mnujrgschmmaster.Enabled = True
        End With
        Close()
    End Sub
    Private Sub CancelRecord() Handles Me.btnCancel
        If XtraMessageBox.Show(" Sure to delete record.", "Error - " + Me.Text, MessageBoxButtons.YesNo) = DialogResult.Yes Then
            ' Abandons any edit: the boxes are cleared, editing is turned off, the toolbar returns
            ' to browse state, and the first record of a fresh list is shown.
            Btnclickstate = "D"
            Ldcom.LD_ClearControls(Me)
            Ldcom.LD_EnableChange(Me, False)
            For Each item In Me.brMainMenu.Items ''''''''''Block{ Common }
                If item.Tag = "btnSave" Then
                    item.Enabled = False
                Else
                    item.Enabled = True
                End If
            Next
            GetSchemeMasterData()
            If myDT.Rows.Count > 0 Then
                DNFillDisplay.Enabled = True
                GetSchemeMasterOnCode(myDT.Rows(0).Item(0).ToString)
            End If
        End If
    End Sub
    Private Sub SaveRecord() Handles Me.btnSave
        Dim MsgBdus As String
        'Ask for save data before cancel
        MsgBdus = XtraMessageBox.Show("Save data before closing", "Error - " + Me.Text, MessageBoxButtons.YesNoCancel)
        ' Yes validates and sends, No keeps editing, and Cancel discards the edit and goes back to
        ' browsing.
        If MsgBdus = vbYes Then
            If IsInvalidEntry(ctxtSchemeCode.Text) Then
                Dim dr = XtraMessageBox.Show("Please enter scheme code.", "Error - " + Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                ctxtSchemeCode.Focus()
                Exit Sub
            End If
            ' IsNumeric runs first so OrElse skips the numeric comparison for text like "abc";
            ' then "0" or "-5" fail the > 0 test while "12.5" passes.
            If Not IsNumeric(ntxtSchemeCharges.Text) OrElse ntxtSchemeCharges.Text <= 0 Then
                Dim dr = XtraMessageBox.Show("Please enter scheme charges", "Error - " + Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                ntxtSchemeCharges.Focus()
                Exit Sub
            End If
            Dim myalValue As New ArrayList
            WaitForm.Instance("LbNow", Me) = True
            With myalValue
                ' Same line format as the delete, with the current mode letter telling the service
                ' whether this is an add or an update.
                .Add("SESSION0001") : .Add("SESSBTNCLICK=" + Btnclickstate) : .Add("CSCHEME=" + ctxtSchemeCode.Text)
                .Add("NSCHEMECHARGES=" + ntxtSchemeCharges.Text.Trim)
            End With
            WaitForm.Instance("LbNow", Nothing) = False
            Dim ltButton As String
            'For save record it return some value Return= 00 or 01
            '00 = Success 01= Error
            'if return value is error
            ltButton = SAVEUPDATEINSERTDELETEDATA(URLBase + "GenericServices.svc/GenericServicesOp", myalValue, ConClient, Ccds.Ccd, lcObjClsEventDTO(0), 1)
            Dim lcstringarray() As String = Split(ltButton, deliStr)
            If ltButton.Substring(0, 2) <> "00" Then
                XtraMessageBox.Show(lcstringarray(0).Substring(2), "Error - " + Me.Text, MessageBoxButtons.OK)

            Else
                ' On success the reply after its "00" prefix is shown, for example "00Saved" shows
                ' "Saved".
                Dim dr = XtraMessageBox.Show(ltButton.Substring(2), "Error - " + Me.Text, MessageBoxButtons.OK)
                myalValue.Clear()
                GetSchemeMasterData()
                ' Reloads the saved record by the code still in the box, so it stays on screen
                ' after the list refresh.
                GetSchemeMasterOnCode(ctxtSchemeCode.Text)
                LoadGrid()
                tcToolBar.LD_EnableDisableToolBar(brMainMenu, "btnSave")
                Ldcom.LD_EnableChange(Me, False)

                DNFillDisplay.Enabled = True
                ' Clearing the mode turns off the charges key filter and lets the grid and
                ' navigation keys load records again.
                Btnclickstate = ""
            End If
        ElseIf MsgBdus = vbNo Then
            Ldcom.LD_EnableChange(Me, True)     ''''''''''Block{ Common }

            ' Going back to editing re-enables every control, so the code box is locked again
            ' unless this is a new record.
            ctxtSchemeCode.Enabled = IIf(Btnclickstate = "A", True, False)
        ElseIf MsgBdus = vbCancel Then
            Btnclickstate = "D"

            Ldcom.LD_ClearControls(Me)
            Ldcom.LD_EnableChange(Me, False)
            For Each item In Me.brMainMenu.Items ''''''''''Block{ Common }
                If item.Tag = "btnSave" Then
                    item.Enabled = False
                Else
                    item.Enabled = True
                End If
            Next
            GetSchemeMasterData() '''Block{}
            If myDT.Rows.Count > 0 Then
                If myDT.Rows.Count > 0 Then

                    ' A negative index means no grid row is focused, in which case the first
                    ' record is shown.
                    Dim index = grVwSchemeMaster.GetFocusedDataSourceRowIndex()
                    If index >= 0 Then
                        DNFillDisplay.Position = grVwSchemeMaster.GetFocusedDataSourceRowIndex()
                        GetSchemeMasterOnCode(myDT.Rows(index).Item(0).ToString)
                    Else
                        DNFillDisplay.Position = 0
                        GetSchemeMasterOnCode(myDT.Rows(0).Item(0).ToString)
                    End If

                    LoadGrid()
                End If

                DNFillDisplay.Enabled = True
            End If

        End If
    End Sub
    Private Sub SearchSchemeCode() Handles Me.btnHelp
        Dim frm As New frmCommonSearch
        Dim lcQuery1 As String
        Dim lcSrchDisplayLength As Integer = 0
        ''''Block{ Common }
        frm.pcSearchFormCap = "VELNEDEX Scheme Master"
        lcQuery1 = lcMasterother.getVELNEDEXSchemeMaster(mycommoncode, 2, "", Accesstoken)
        ' The shared search input is reset before the dialog opens so an earlier search does not
        ' carry over.
        Search_Form_Inputstring = ""
        With frm
            .pcColWidth = "PRODUCT"
            .Height = 348
            .SearchSQL = lcQuery1
            ' Columns the search form offers; they match the two fields read in
            ' GetSchemeMasterOnCode.
            .SearchFiledsList = "CSCHEME,NSCHEMECHARGES"

            Dim dl As System.Windows.Forms.DialogResult = .ShowDialog(Me)
            ''''Block{ Common }
            If .pcSearchRetString <> "" Then
                'start : Block{}
                Dim myArr = Split(frm.pcSearchRetString, separator1)
                GetSchemeMasterOnCode(myArr(0)) '''Block{}
                DNFillDisplay.Position = .pnNetPosition
                grVwSchemeMaster.FocusedRowHandle = .pnNetPosition
            End If
        End With
    End Sub
    Private Sub NavigatorDetailDisplay_ButtonClick(sender As Object, e As NavigatorButtonClickEventArgs) Handles DNFillDisplay.ButtonClick
        Dim incr As Integer

        Try
            ' Starts from the current position, so button types not listed below leave it
            ' unchanged and reload the current record.
            incr = DNFillDisplay.Position
            Select Case e.Button.ButtonType.ToString
                Case "First"
                    incr = 0
                Case "Last"
                    incr = myDT.Rows.Count - 1
                Case "Next"
                    incr = incr + 1
                Case "Prev"
                    incr = incr - 1
            End Select
            ' Moves past either end are ignored: with 3 rows, Next from position 2 gives 3, which
            ' fails the check, and Prev from 0 gives -1.
            If incr >= 0 And incr <= myDT.Rows.Count - 1 Then
                ' Only moves that succeed are recorded in the audit, against this form's menu
                ' item.
                ActionAudit.Instance.RegisterAction(ActionAudit.UserAction.Navigate, frmMenu.mnujrgschmmaster)
                GetSchemeMasterOnCode(myDT.Rows(incr).Item(0).ToString) '''Block{}
                grVwSchemeMaster.FocusedRowHandle = incr
            End If
        Catch ex As Exception
            Call LDexception(ex, Me)
        End Try
    End Sub

    Private Sub OnKeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ctxtSchemeCode.KeyDown, ntxtSchemeCharges.KeyDown
        Dim lcErrorLine As Integer
        Try
            If e.KeyCode = Keys.F1 Then
                ' Each edit box opens its own help topic on F1.
                Select Case sender.Name ''''Block{ Common => Except Button}
                    Case Is = "ctxtSchemeCode"
                        Help.ShowHelp(Me, Application.StartupPath + CHelpFile, HelpNavigator.TopicId, "1003")
                    Case Is = "ntxtSchemeCharges"
                        Help.ShowHelp(Me, Application.StartupPath + CHelpFile, HelpNavigator.TopicId, "1004")
                End Select
            End If
        Catch e1 As Exception
            If Regex.IsMatch(e1.StackTrace, "line \d+", RegexOptions.None, TimeSpan.FromSeconds(1)) = True Then
                If Val(Regex.Match(e1.StackTrace, "line \d+", RegexOptions.None, TimeSpan.FromSeconds(1)).Index) > 0 Then lcErrorLine = Val(Regex.Match(e1.StackTrace, "line \d+", RegexOptions.None, TimeSpan.FromSeconds(1)).Value.Substring(5))
            End If
            Dim w = XtraMessageBox.Show(Me, "An exception of type " & e1.Message & " occured in " & System.Reflection.MethodBase.GetCurrentMethod().Name & " Error Line No. " & lcErrorLine, CErrorTitle)

        End Try
    End Sub
#End Region
    Private Sub ctxtSchemeCode_Leave(sender As Object, e As System.EventArgs) Handles ctxtSchemeCode.Leave
        If Cancelclose = True Then Exit Sub
        ' The code is checked only for a new record; in update mode the box is locked.
        If Not Btnclickstate = "A" Then Exit Sub
        If ctxtSchemeCode.Text.ToString().Trim() = "" And Btnclickstate = "A" Then
            Dim dr = XtraMessageBox.Show("Code cannot be left blank", "Error - " + Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
            ctxtSchemeCode.Focus()
        ElseIf IsInvalidEntry(ctxtSchemeCode.Text) Then
            Dim dr = XtraMessageBox.Show("Please enter a valid scheme code.", "Error - " + Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
            ctxtSchemeCode.Focus()
        Else
            ' SchemeCodeExist has already shown its message when it returns False; here focus is
            ' only sent back to the box.
            If SchemeCodeExist(ctxtSchemeCode.Text) = False Then
                ctxtSchemeCode.Focus()
            End If
        End If
    End Sub

    Private Sub ntxtSchemeCharges_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles ntxtSchemeCharges.KeyPress
        ' In browse mode every key passes through unchecked.
        If Btnclickstate = "" Then
            Exit Sub
        End If
        Try
            Dim objValidate As New clsValidate.CustomValidationRule
            ' The control's Properties.Tag supplies the rule to check against; a rejected key is
            ' replaced by Chr(0), which drops it.
            Dim lcCreating As Boolean = objValidate.Validate(sender, e.KeyChar, sender.Properties.Tag, String.Empty, False)
            If lcCreating = False Then
                e.KeyChar = Chr(0)
            End If
        Catch ex As Exception
            Call LDexception(ex, Me)
        End Try
    End Sub

    Private Sub ntxtSchemeCharges_Leave(sender As Object, e As System.EventArgs) Handles ntxtSchemeCharges.Leave
        If Cancelclose = True Then Exit Sub
        If Not Btnclickstate = "A" Then Exit Sub
        ' Same charges rule as SaveRecord, but checked on leaving the box only for a new record.
        If (Not IsNumeric(ntxtSchemeCharges.Text) OrElse ntxtSchemeCharges.Text <= 0) And Btnclickstate = "A" Then
            Dim dr = XtraMessageBox.Show("Please enter scheme charges", "Error - " + Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
            ntxtSchemeCharges.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Returns True when no record has this code and False when one already exists, showing a
    ''' message in that case. Mode 3 of getVELNEDEXSchemeMaster is used only here, for the duplicate
    ''' check.
    ''' </summary>
    Public Function SchemeCodeExist(ByVal tcSchemeCode As String) As Boolean
        Dim myOracleDR As Oracle.ManagedDataAccess.Client.OracleDataReader
        Dim lcQuery2 As Object
        Dim lcErrorString As String = ""
        lcQuery2 = lcMasterother.getVELNEDEXSchemeMaster(mycommoncode, 3, tcSchemeCode.Trim, Accesstoken)
        myOracleDR = tcon.LD_DataReader(lcQuery2, ConClient, Ccds.Ccd, lcObjClsEventDTO(0), lcErrorString, Nothing, Accesstoken)
        ' Any row returned by the mode-3 query counts as a clash with the entered code.
        If myOracleDR.HasRows Then
            Dim dr = XtraMessageBox.Show("Scheme Code Already Exist.", "Error - " + Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
            myOracleDR.Close()
            ctxtSchemeCode.Focus()

            Return False
        End If
        myOracleDR.Close()
        Return True
    End Function

    Private Sub LoadGrid()
        ' The grid is bound only when there are rows, and it is made read-only with a search row
        ' added; with an empty list it keeps its previous binding.
        If Not myDT Is Nothing Then
            If myDT.Rows.Count > 0 Then
                grConSchemeMaster.DataSource = myDT.DefaultView
                grVwSchemeMaster.OptionsBehavior.Editable = False
                AddGridSearchRow(grVwSchemeMaster)
                Exit Sub
            End If
        End If
    End Sub

    Private Sub grConSchemeMaster_Click(sender As Object, e As EventArgs) Handles grConSchemeMaster.Click
        ' While adding or updating, clicks are ignored so the boxes being edited are not
        ' overwritten.
        If Btnclickstate = "A" Or Btnclickstate = "U" Then Exit Sub

        ' The data source index is used, not the row handle, because it indexes myDT.Rows, whose
        ' default view the grid is bound to.
        Dim rowIndex = grVwSchemeMaster.GetFocusedDataSourceRowIndex()
        If rowIndex >= 0 Then
            DNFillDisplay.Position = grVwSchemeMaster.GetFocusedDataSourceRowIndex()
            GetSchemeMasterOnCode(myDT.Rows(rowIndex).Item(0).ToString)

        End If
    End Sub

    Private Sub grVwSchemeMaster_FocusedRowChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles grVwSchemeMaster.FocusedRowChanged
        ' Focus changes are ignored in add and update modes for the same reason as the click
        ' handler.
        If Btnclickstate = "A" Or Btnclickstate = "U" Then Exit Sub
        Dim rowIndex = grVwSchemeMaster.GetFocusedDataSourceRowIndex()
        If rowIndex >= 0 Then
            DNFillDisplay.Position = rowIndex
            GetSchemeMasterOnCode(myDT.Rows(rowIndex).Item(0).ToString)
        End If
    End Sub

    Private Sub DisplayData() Handles Me.btnPrint
        '========================Block{}
        Try
            Dim dt As DataTable
            Dim lcQuery As String = ""
            Dim lcErrStr As String = ""
            ' The print list uses the same mode-2 query as browse and search, with no access
            ' token.
            lcQuery = lcMasterother.getVELNEDEXSchemeMaster(mycommoncode, 2, "", Nothing) '''Block{}
            dt = LDcommon(lcQuery, Nothing)

            ' ''''''''''Block{ Common }
            If dt IsNot Nothing Then
                ' With no rows nothing is displayed.
                If dt.Rows.Count > 0 Then
                    '''OnlyDisplayWithSearch params are (mDatatable, mThis, mbSearch, mstrWhereCondition, mstrSearchFieldList, mShowSelect, mParameters, mAutoFit)
                    OnlyDisplayWithSearch(dt, Me, True, Nothing, Nothing, False, True, False)
                End If
            End If
        Catch ex As Exception
            Call LDexception(ex, Me)
        End Try
    End Sub

    Private Sub OnPreviewKeydown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Navigation and help keys work only outside add and update modes.
        If Btnclickstate <> "A" And Btnclickstate <> "U" Then
            If e.KeyCode = Keys.P Then
                ' Simulated navigator clicks go through NavigatorDetailDisplay_ButtonClick, so its
                ' range check and audit apply here too.
                DNFillDisplay.Buttons.DoClick(DNFillDisplay.Buttons.Prev)
            ElseIf e.KeyCode = Keys.N Then
                DNFillDisplay.Buttons.DoClick(DNFillDisplay.Buttons.Next)
            ElseIf e.KeyCode = Keys.F1 Then
                Help.ShowHelp(Me, Application.StartupPath + CHelpFile, HelpNavigator.TopicId, "1010")
            End If
        End If
    End Sub

    Public ReadOnly Property Menu() As DevExpress.XtraBars.BarButtonItem Implements IMenuDetails.Menu
        Get
            ' The same menu item is used as the audit target in navigation.
            Return frmMenu.mnujrgschmmaster
        End Get
    End Property
End Class
