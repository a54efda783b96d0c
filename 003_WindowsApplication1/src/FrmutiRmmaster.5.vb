' Runs the toolbar commands of an employee master form: add, close, refresh and save. The loaded
' record list in mdtActualExecDT and the current mode in gvarOperationFlag are shared by all the
' handlers. Add puts the form into add mode. Save validates the fields and sends the mode as
' "flag=" with the field values to ExecuteDMLQueries, then reloads through DisplayDetails and
' BindCurrentRecord. Toolbar items are switched on and off by matching their captions, and Option
' Compare Text makes those string comparisons case-insensitive.
Option Compare Text
Imports DevExpress.XtraEditors
Imports CCMService.Entity
Imports Oracle.ManagedDataAccess.Client
Imports DevExpress.XtraEditors.Controls
Imports CCMService.Common
Imports TORVEDOR.biz.common
Imports System.Web.Script.Serialization
Imports System.ServiceModel
Partial Public Class FrmutiRmmaster
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

    Private mobjToolbarOper As LDToolBar
    ''' <summary>
    ''' Records loaded by DisplayDetails; the first column of a row is the value handed to
    ''' BindCurrentRecord, and a zero row count blocks Add.
    ''' </summary>
    Private mdtActualExecDT As DataTable
    Private mobjLDcommonFunctions As LDcommonFunctions
    ''' <summary>
    ''' Current mode: set to add or refresh here, cleared when the user answers No on save, and sent
    ''' to the database as the "flag=" entry.
    ''' </summary>
    Private gvarOperationFlag As String
    ''' <summary>
    ''' Receives the employee code after a successful save, except in refresh mode.
    ''' </summary>
    Private gvarEmployeeCode As String
    Private blnCloseStatus As Boolean

    ''' <summary>
    ''' Asks for confirmation, then enters add mode only when at least one record is loaded; with an
    ''' empty list it shows a message and changes nothing.
    ''' </summary>
    Private Sub ToolBar_Add() Handles Me.AddClicked
        Dim strCaption As String = ToolBarEventMessage.msgEventHandleMsgCaption
        Dim strText As String = ToolBarEventMessage.msgEventCheckResetDisplay
        If Not ToolFunction.LD_MessageCheck(strCaption, strText) Then
            Exit Sub
        End If
        If mdtActualExecDT.Rows.Count > 0 Then
            gvarOperationFlag = ToolBarOperationFlag.flgADD
            mobjLDcommonFunctions.LD_EnableChange(Me, True)
            mobjToolbarOper.LD_EnableDisableToolBar(Me.brMainMenu, ToolBarNames.ToolBar_Add)
            ' On top of whatever LD_EnableDisableToolBar set, Delete and Refresh are turned off by
            ' caption so they cannot run in the middle of an add.
            For Each lvar As Object In Me.brMainMenu.Items
                If lvar.Caption = ToolBarNames.ToolBar_Delete Or lvar.Caption = ToolBarNames.ToolBar_Refresh Then
                    lvar.Enabled = False
                End If
            Next
            ' The code box is locked and the navigator disabled so the user cannot move to another
            ' record while the new one is being typed.
            Me.ctxtEmployeeCode.Enabled = False
            Me.DNFillDisplay.Enabled = False
            Me.ctxtEmployeeName.Focus()
        Else
            Dim e = DevExpress.XtraEditors.XtraMessageBox.Show(ToolBarEventMessage.msgEventAddHere, ToolBarEventMessage.msgEventCaption & Me.Text, MessageBoxButtons.OK)
            Exit Sub
        End If
    End Sub

    Private Sub ToolBarClose_Click() Handles Me.CloseClicked
        Dim strCaption As String = ToolBarEventMessage.msgEventCloseMsgCaption
        Dim strText As String = ToolBarEventMessage.msgEventCloseMsg
        If Not (DevExpress.XtraEditors.XtraMessageBox.Show(strText, Me.Text & strCaption, MessageBoxButtons.YesNo) = DialogResult.Yes) Then
            Exit Sub
        End If
        ' The flag is set before the menu entries are re-enabled and the form is disposed and
        ' closed.
        blnCloseStatus = True
        With frmMenu
            .mnucompparameter.Enabled = True
            .mnCompany.Enabled = True
            .mnumandatory.Enabled = True
            .mnuResetDisplay.Enabled = True
            .mnuUTIRMMaster.Enabled = True
        End With
        Me.Dispose(True)
        Me.Close()
    End Sub

    ''' <summary>
    ''' Discards edits: clears and locks the controls, enables every toolbar item except Save,
    ''' reloads the list and shows the first record if there is one.
    ''' </summary>
    Private Sub ToolBar_Refresh() Handles Me.RefreshClicked
        If Not (DevExpress.XtraEditors.XtraMessageBox.Show(ToolBarEventMessage.msgEventRefreshMsg, ToolBarEventMessage.msgEventCaption & Me.Text, MessageBoxButtons.YesNo) = DialogResult.Yes) Then
            Exit Sub
        End If
        gvarOperationFlag = ToolBarOperationFlag.flgREFRESH
        mobjLDcommonFunctions.LD_ClearControls(Me)
        mobjLDcommonFunctions.LD_EnableChange(Me, False)
        For Each lvar As Object In Me.brMainMenu.Items
            If lvar.Caption = ToolBarNames.ToolBar_Save Then
                lvar.Enabled = False
            Else
                lvar.Enabled = True
            End If
        Next
        Call DisplayDetails()
        ' With an empty list the navigator is left as it was and nothing is bound.
        If mdtActualExecDT.Rows.Count > 0 Then
            Me.DNFillDisplay.Enabled = True
            Call BindCurrentRecord(mdtActualExecDT.Rows(0).Item(0).ToString)

        End If

    End Sub

    ''' <summary>
    ''' The Yes/No/Cancel answer is read first and converted to ErrorFlagEnum; only afterwards are
    ''' the required fields checked in a fixed order, and the first empty one gets focus and ends
    ''' the save.
    ''' </summary>
    Private Sub ToolBar_Save() Handles Me.SaveClicked
        Dim strCaption As String = ToolBarEventMessage.msgEventSaveMsgCaption
        Dim strText As String = ToolBarEventMessage.msgEventSaveMsg
        Dim lvarSelect As ErrorFlagEnum = CInt(DevExpress.XtraEditors.XtraMessageBox.Show(strText, Me.Text & strCaption, MessageBoxButtons.YesNoCancel))
        Dim larrSQL As ArrayList
        If Me.ctxtEmployeeType.Text = "" Then
            Dim Message = DevExpress.XtraEditors.XtraMessageBox.Show(ToolBarEventMessage.msgEmptyEmployeeType, Me.Text & ToolBarEventMessage.msgEventCaption, MessageBoxButtons.OK)
            Me.ctxtEmployeeType.Focus()
            Exit Sub
        End If
        If Me.ctxtEmployeeName.Text = "" Then
            DevExpress.XtraEditors.XtraMessageBox.Show(ToolBarEventMessage.msgEmptyEmployeeName, Me.Text & ToolBarEventMessage.msgEventCaption, MessageBoxButtons.OK)
            Me.ctxtEmployeeName.Focus()
            Exit Sub
        End If
        If Me.ctxtPANNumber.Text = "" Then
            DevExpress.XtraEditors.XtraMessageBox.Show(ToolBarEventMessage.msgEmptyPANnO, Me.Text & ToolBarEventMessage.msgEventCaption, MessageBoxButtons.OK)
            Me.ctxtPANNumber.Focus()
            Exit Sub
        End If
        If Me.CbBranchcode.Text = "" Then
            Dim Message = DevExpress.XtraEditors.XtraMessageBox.Show(ToolBarEventMessage.msgEmptyActiveStatus, Me.Text & ToolBarEventMessage.msgEventCaption, MessageBoxButtons.OK)
            Me.CbBranchcode.Focus()
            Exit Sub
        End If
        If Me.CbZone.Text = "" Then
            Dim Message = DevExpress.XtraEditors.XtraMessageBox.Show(ToolBarEventMessage.msgEmptyZone, Me.Text & ToolBarEventMessage.msgEventCaption, MessageBoxButtons.OK)
            Me.CbZone.Focus()
            Exit Sub
        End If
        If Me.ctxtDepartment.Text = "" Then
            Dim Message = DevExpress.XtraEditors.XtraMessageBox.Show(ToolBarEventMessage.msgEmptyDepartment, Me.Text & ToolBarEventMessage.msgEventCaption, MessageBoxButtons.OK)
            Me.ctxtDepartment.Focus()
            Exit Sub
        End If
        If Me.dtxtJoiningDate.Text.Trim = "" Then
            Dim Message = DevExpress.XtraEditors.XtraMessageBox.Show(ToolBarEventMessage.msgEmptyDateofjoing, Me.Text & ToolBarEventMessage.msgEventCaption, MessageBoxButtons.OK)
            Me.dtxtJoiningDate.Focus()
            Exit Sub
        End If
        If Me.dtxtRelievingdate.Text.Trim = "" Then
            Dim Message = DevExpress.XtraEditors.XtraMessageBox.Show(ToolBarEventMessage.msgEmptyDateofrelieving, Me.Text & ToolBarEventMessage.msgEventCaption, MessageBoxButtons.OK)
            Me.dtxtRelievingdate.Focus()
            Exit Sub
        End If

        ' The answer chooses the action: Cancel leaves the form as it is, Yes saves, No stays in
        ' editing, and OK reloads as Refresh does.
        Select Case lvarSelect
            Case ErrorFlagEnum.Cancel
                Exit Sub
            Case ErrorFlagEnum.Yes
                ' Both the code and the name must be new before anything is sent.
                If mobjLDcommonFunctions.LD_CheckDuplicateRecord(Me.ctxtEmployeeCode.Text) Then
                    Dim Message = DevExpress.XtraEditors.XtraMessageBox.Show(ToolBarEventMessage.msgDuplicateEmployeeCode, Me.Text & ToolBarEventMessage.msgEventCaption, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Me.ctxtEmployeeCode.Focus()
                    Exit Sub
                End If
                ' The empty check guards Substring(0, 1): a name of only spaces trims to "" and is
                ' skipped, while a name such as "5Kumar" is rejected because it starts with a
                ' digit.
                If Me.ctxtEmployeeName.Text.Trim <> Nothing Then
                    If IsNumeric(Me.ctxtEmployeeName.Text.Trim.Substring(0, 1)) Then
                        Dim Message = DevExpress.XtraEditors.XtraMessageBox.Show(ToolBarEventMessage.msgEmployeeName, Me.Text & ToolBarEventMessage.msgEventCaption, MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Me.ctxtEmployeeName.Focus()
                        Exit Sub
                    End If
                End If
                If mobjLDcommonFunctions.LD_CheckDuplicateDescription(Me.ctxtEmployeeName.Text) Then
                    Dim Message = DevExpress.XtraEditors.XtraMessageBox.Show(ToolBarEventMessage.msgDuplicateEmployeeName, Me.Text & ToolBarEventMessage.msgEventCaption, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Me.ctxtEmployeeName.Focus()
                    Exit Sub
                End If
                WaitForm.Instance("Saving...") = True
                ' The first entry names the database target, and each later entry is a "key=value"
                ' pair built from one form field.
                larrSQL = New ArrayList
                With larrSQL
                    .Add("zensatro.utlemployee")
                    .Add("flag=" & gvarOperationFlag)
                    ' Val turns the code into a number: "00123" is sent as 123, "12AB" as 12, and
                    ' an empty box as 0.
                    .Add("code=" & Val(Me.ctxtEmployeeCode.Text.ToString.Trim))
                    .Add("name=" & ctxtEmployeeName.Text.Trim)
                    .Add("title=" & ctxtEmployeeType.Text.Trim)
                    .Add("PAN=" & ctxtPANNumber.Text.Trim)
                    .Add("status=" & CbBranchcode.Text.Trim)
                    .Add("zone=" & CbZone.Text.Trim)
                    .Add("department=" & ctxtDepartment.Text.Trim)
                    ' A filled date is sent as four-digit year, two-digit month and two-digit day
                    ' joined by dashes; an empty box sends the key with no value.
                    If (Me.dtxtJoiningDate.Text = "" Or IsDBNull(Me.dtxtJoiningDate.Text)) Then
                        .Add("joiningdate=")
                    Else
                        .Add("joiningdate=" & dtxtJoiningDate.DateTime.ToString("yyyy-MM-dd"))
                    End If
                    If (Me.dtxtRelievingdate.Text = "" Or IsDBNull(Me.dtxtRelievingdate.Text)) Then
                        .Add("relievingdate=")
                    Else
                        .Add("relievingdate=" & dtxtRelievingdate.DateTime.ToString("yyyy-MM-dd"))
                    End If
                End With

                ' The result string starts with a two-character status code and continues with a
                ' message text.
                Dim lintRetVal As String = ExecuteDMLQueries("DRIVER", larrSQL, ToolFunction.g_CurrUserID, ToolFunction.g_CurrUserName, ToolFunction.g_CurrEntityIDs(0), 1)
                WaitForm.Instance("Saving...") = False
                Dim v() As String = Split(lintRetVal, "||")
                ' On failure, only the first "||" segment is shown, without its code: "E1Record
                ' locked||detail" shows "Record locked". On success, all text after the code is
                ' shown.
                If lintRetVal.Substring(0, 2) <> ErrorMessage.SuccessfullCode Then
                    Dim e = DevExpress.XtraEditors.XtraMessageBox.Show(v(0).Substring(2), Me.Text & " " & ToolBarEventMessage.msgEventCaption, MessageBoxButtons.OK)
                    Exit Sub
                Else
                    Dim e = DevExpress.XtraEditors.XtraMessageBox.Show(lintRetVal.Substring(2), Me.Text & ToolBarEventMessage.msgEventCaption, MessageBoxButtons.OK)
                    If gvarOperationFlag <> ToolBarOperationFlag.flgREFRESH Then gvarEmployeeCode = Me.ctxtEmployeeCode.Text
                    larrSQL.Clear()
                    ' The list is reloaded and the saved code is bound again, so the form shows
                    ' the stored values.
                    DisplayDetails()
                    BindCurrentRecord(Me.ctxtEmployeeCode.Text)
                    DNFillDisplay.Position = DNFillDisplay.Position
                    mobjToolbarOper.LD_EnableDisableToolBar(brMainMenu, True)
                    mobjLDcommonFunctions.LD_EnableChange(Me, False)
                    DNFillDisplay.Enabled = True
                End If
            ' Editing stays on. The code box is enabled only when the mode was edit, and IIf reads
            ' the mode before it is cleared; clearing it first would always lock the box.
            Case ErrorFlagEnum.No
                mobjLDcommonFunctions.LD_EnableChange(Me, True)
                ctxtEmployeeCode.Enabled = IIf(gvarOperationFlag = ToolBarOperationFlag.flgEDIT, True, False)
                gvarOperationFlag = vbNullString
                Exit Sub
            ' Same reset as Refresh, except that the record focused in the grid is shown again
            ' instead of the first one.
            Case ErrorFlagEnum.OK

                gvarOperationFlag = ToolBarOperationFlag.flgREFRESH
                mobjLDcommonFunctions.LD_ClearControls(Me)
                mobjLDcommonFunctions.LD_EnableChange(Me, False)
                For Each lvar As Object In Me.brMainMenu.Items
                    If lvar.Caption = ToolBarNames.ToolBar_Save Then
                        lvar.Enabled = False
                    Else
                        lvar.Enabled = True
                    End If
                Next
                Call DisplayDetails()
                If mdtActualExecDT.Rows.Count > 0 Then

                    ' A negative index means no grid row has focus, so the code falls back to row
                    ' 0; the list is known to hold at least one row at this point.
                    Dim CurrentRowIndex As Integer = GrVwRmMaster.GetFocusedDataSourceRowIndex
                    If CurrentRowIndex >= 0 Then
                        DNFillDisplay.Position = GrVwRmMaster.GetFocusedDataSourceRowIndex
                        BindCurrentRecord(mdtActualExecDT.Rows(CurrentRowIndex).Item(0).ToString)

                    Else
                        DNFillDisplay.Position = 0
                        BindCurrentRecord(mdtActualExecDT.Rows(0).Item(0).ToString)


                    End If
                    PADDataBinding()
                End If
                Me.DNFillDisplay.Enabled = True

        End Select
    End Sub


End Class
