' Maintains relationship records for one or more firms: it checks the entry fields, packs them
' into an ordered parameter list for a stored procedure, and shows the procedure's reply to the
' user. Toolbar actions arrive through the IZensatroOperation members and go to the private add,
' edit, save, delete, browse and find routines. Browse, find, grid focus change and grid row click
' each build a where clause and call FindIndex to load the chosen record. Save and delete both go
' through SaveRecord, and CommonAfterOperation runs only after a successful call. All query text
' comes from getLDRelationshipMaster, chosen by a sequence number.
Option Compare Text
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraLayout.Utils
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraEditors
Partial Public Class frmLDRelationshipMaster
    Inherits FrmLdBase
    Implements IZensatroOperation, IOperationRole
    ''' <summary>
    ''' Supplies every query used here, selected by sequence number: 1 and 3 in GetDisplayQuery, 2
    ''' for the firm list, 3 for browse and find, 4 for team manager codes.
    ''' </summary>
    Dim moRelationshipdet As TORVEDOR.clsLdmasterdetails
    ''' <summary>
    ''' SaveRecord reads city, country and state from this object's text editors, so it has to be
    ''' assigned before a save.
    ''' </summary>
    Dim moLdcommLoc As LocationTrio
    ''' <summary>
    ''' Detail grid view that is read on row click and passed to CommonAfterOperation after save or
    ''' delete.
    ''' </summary>
    Public WithEvents grVwFirmDetails As DevExpress.XtraGrid.Views.Grid.GridView
    Public WithEvents grconFirmDetails As DevExpress.XtraGrid.GridControl
    ''' <summary>
    ''' Firm selector: filled by FillDNFillDisplay, cleared on add, locked on edit, and required to
    ''' be non-empty by checkValues.
    ''' </summary>
    Public WithEvents chkCboEditFirmNo As DevExpress.XtraEditors.CheckedComboBoxEdit
#Region "Save Record"
    ''' <summary>
    ''' Parameters are positional, so their order must match the procedure: firm list, login user,
    ''' code, name, three address lines, city, pin, country, state, phones, category, two share
    ''' percentages, team manager, salary, two dates and incentive type. Prefixing each value with
    ''' "" &amp; turns Nothing into an empty string. On failure the reply is shown and False is
    ''' returned with pcOutmessage unchanged.
    ''' </summary>
    Private Function SaveRecord(ByRef pcOutmessage As String) As Boolean
        Dim lcFirms As String = String.Empty
        lcFirms = Firms
        Dim laParams As New ArrayList
        Dim loResult As Object
        Dim laResult As String()
        With laParams
            .Add("")
            .Add("" & lcFirms)
            .Add("" & gcLoginUser)
            .Add("" & ctxtRelationCode.Text)
            .Add("" & CtxtRelationName.Text)
            .Add("" & ctxtAdd1.Text)
            .Add("" & ctxtAdd2.Text)
            .Add("" & ctxtAdd3.Text)
            .Add("" & moLdcommLoc.TxtEditCity.Text.Trim())
            .Add("" & ntxtPinCode.Text.Trim())
            .Add("" & moLdcommLoc.TxtEditCountry.Text.Trim())
            .Add("" & moLdcommLoc.TxtEditState.Text.Trim())
            .Add("" & ntxtTelNo.Text.Trim())
            .Add("" & ntxtMobNo.Text.Trim())
            .Add("" & mCucat)
            .Add("" & txtnFsharepercent.Text)
            .Add("" & txtnSsharepercent.Text)
            .Add("" & cmdTeamManagerCode.Text.Trim())
            .Add("" & txtnSalary.Text.Trim())
            .Add("" & dDateofjoining.DateTime.ToString("").Trim())
            .Add("" & dDateofresignation.DateTime.ToString("").Trim())
            .Add("" & cmbIncentivetype.Text.Trim())
        End With
        loResult = ExecuteProcedure("", laParams, gcConnectionString, gcSchemaName, gaDatabaseNames(0), 1L)
        ' The reply is split once here so that the success branch can take its second element as
        ' the message for the caller.
        laResult = Split(CStr(loResult), "", -1, CompareMethod.Text)
        ' A non-empty result from this check counts as failure. The user then sees either the
        ' first element of the reply's lines or the whole reply.
        If CallByName(loResult, "", CallType.Get, 0, 2) <> "" Then
            If loResult.ToString().Contains("") Then
                Dim laLines As Object = CallByName(loResult, "", CallType.Get, "")
                Dim lnmsgBoxResult As DialogResult = ShowMessage(CStr(laLines(0)), Text, MessageBoxButtons.OK, MessageBoxIcon.Information, Me)
                Return False
            Else
                Dim lnmsgBoxResult As DialogResult = ShowMessage(CStr(loResult), Text, MessageBoxButtons.OK, MessageBoxIcon.Information, Me)
                Return False
            End If
        Else
            ' Success needs the split reply to hold at least two elements.
            pcOutmessage = laResult(1).Trim()
            Return True
        End If
    End Function
#End Region
#Region "Check Values"
    ''' <summary>
    ''' Checks run in a fixed order and stop at the first failure, showing a tooltip on the control
    ''' at fault. The order is firm selection, code, code existence, name, address lines and then
    ''' pin code. Returns True only when every check passes.
    ''' </summary>
    Private Function checkValues() As Boolean
        If chkCboEditFirmNo.Text.Trim().Equals(String.Empty) Then
            moCcmTooltip.ShowToolTip(chkCboEditFirmNo, "", SystemIcons.Exclamation.ToBitmap(), DevExpress.Utils.ToolTipLocation.LeftCenter, True)
            Return False
        ElseIf ctxtRelationCode.Text.Trim().Equals(String.Empty) Then
            moCcmTooltip.ShowToolTip(ctxtRelationCode, "", SystemIcons.Exclamation.ToBitmap(), DevExpress.Utils.ToolTipLocation.LeftCenter, True)
            Return False
        ElseIf ctxtRelationCode.Text.StartsWith("") Then
            moCcmTooltip.ShowToolTip(ctxtRelationCode, "", SystemIcons.Exclamation.ToBitmap(), DevExpress.Utils.ToolTipLocation.LeftCenter, True)
            Return False
        ElseIf Not CheckCodeExist(Nothing) Then
            Return False
        ElseIf CtxtRelationName.Text.Trim().Equals(String.Empty) Then
            moCcmTooltip.ShowToolTip(CtxtRelationName, "", SystemIcons.Exclamation.ToBitmap(), DevExpress.Utils.ToolTipLocation.LeftCenter, True)
            Return False
        ElseIf CtxtRelationName.Text.StartsWith("") Then
            moCcmTooltip.ShowToolTip(CtxtRelationName, "", SystemIcons.Exclamation.ToBitmap(), DevExpress.Utils.ToolTipLocation.LeftCenter, True)
            Return False
        Else
            If Not CheckForAddressIndex(ctxtAdd1, ctxtAdd2, ctxtAdd3) Then
                Return False
            ElseIf Not PinCodeValidation(ntxtPinCode) Then
                Return False
            Else
                Return True
            End If
        End If
    End Function
#End Region
#Region "Focus Chage"
    Public Overrides Sub FocusRowChanged(ByVal e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs)
        Dim lcRowvwAllData As DataRow = grVWAllData.GetFocusedDataRow()
        ' No focused row, for example in an empty grid, leaves the form as it is.
        If lcRowvwAllData Is Nothing Then Return
        Dim lcFirms As String = lcRowvwAllData(cFirmNo).ToString()
        Dim lcRelationCode As String = lcRowvwAllData(cRelationCode).ToString()
        ' Single quotes are doubled so the firm number stays inside the SQL literal. For example,
        ' O'Neil becomes O''Neil.
        Dim lcwhere As String = String.Format(" Firm_no= '{0}' ", lcFirms.Replace("'", "''"))
        FindIndex(lcwhere, lcRelationCode, True, True)
    End Sub
#End Region
#Region "Display File Code"
    Public Overrides Sub FillDNFillDisplay()
        ' Sequence 2 yields the firm list, bound by the cFirmNo column into the checked combo.
        Dim lcRelationshipDis As String = moRelationshipdet.getLDRelationshipMaster(goConfig, 2, "", "", gcAppName)
        Dim lcfillinputparam As String() = New String() {cFirmNo}
        FillDNFillDisplay(lcRelationshipDis, lcfillinputparam, chkCboEditFirmNo, gcAppName)
    End Sub
#End Region
#Region "Get All Data"
    Public Overrides Sub GetAllData()
        MyBase.GetAllData()
        ' Column widths are fitted only after the base class has loaded the rows.
        grVWAllData.BestFitColumns()
    End Sub
#End Region
#Region "get display Query"
    Public Overrides Function GetDisplayQuery(Optional ByVal lnQuerySeq As Integer = 2) As String
        Dim lcRelationshipQry As String
        ' Sequence 3 returns the browse query. Any other value, including the default 2, returns
        ' sequence 1.
        If lnQuerySeq.Equals(3) Then
            lcRelationshipQry = moRelationshipdet.getLDRelationshipMaster(goConfig, 3, "", "", gcAppName)
        Else
            lcRelationshipQry = moRelationshipdet.getLDRelationshipMaster(goConfig, 1, "", "", gcAppName)
        End If
        Return lcRelationshipQry
    End Function
#End Region
#Region "Get Order By"
    Public Overrides Function GetOrderBy() As String
        ' Returning Nothing means this form supplies no ordering text of its own.
        Return Nothing
    End Function
#End Region
#Region "Form key press"

    Private Sub frmLDRelationshipMaster_KeyPress(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs)
        ' The result is discarded, so any effect comes only through what the validator does to
        ' eventArgs.
        Dim lbFlag As Object = moCcmValidation.ValidateSpecialChars(eventArgs, "*[]=$:\|^<>`~,;'?@", True, False)
    End Sub
    Private Sub frmLDRelationshipMaster_FormClosed(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Finalize()
        GC.Collect()
        GC.SuppressFinalize(Me)
        Dispose(True)
        Me.Close()
        ' The connection held in goConfig is closed as the last step of clean-up after the form
        ' has closed.
        goConfig.gcConn.Close()
    End Sub
    Private Sub frmLDRelationshipMaster_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        SetScreenProperties()
    End Sub
    Private Sub CtxtRelationCode_KeyPress(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs)
        ' Limits relation code keystrokes through ValidateNumber. The return value is not used.
        Dim lbFlag As Boolean = moCcmValidation.ValidateNumber(eventArgs, True, True)
    End Sub
#End Region
#Region "Grid Row Click"
    Private Sub GridView1_RowClick(ByVal eventSender As Object, ByVal eventArgs As DevExpress.XtraGrid.Views.Grid.RowClickEventArgs)
        ' Negative handles belong to rows that are not data rows, such as group rows, and are
        ' ignored.
        If eventArgs.RowHandle < 0 Then Return
        If grVwFirmDetails.GetRowCellValue(eventArgs.RowHandle, cDeleted).Equals(cDeleted) Then
            Return
        End If
        ' Option Compare Text makes these category comparisons case-insensitive, so
        ' "ldbrwoutstanding" also matches.
        If mCucat = "LDBRWOutstanding" Or mCucat = "PaymentReservation" Then
            Return
        End If
        Dim lcRelationCode As Object = grVwFirmDetails.GetRowCellValue(eventArgs.RowHandle, cRelationCode)
        Dim lcwhere As String = ctxtRelationCode.Text
        ' The where clause uses the code typed in the text box, while the key passed is the
        ' clicked row's relation code.
        FindIndex(String.Format(" relation_code='{0}' ", lcwhere.Replace("'", "''")), lcRelationCode, False, True)

    End Sub
#End Region
#Region "Save"
    Private Sub frmSaveNotify()
        ' Yes validates and saves. No discards the edits through CommonAfterOperation without
        ' saving. Cancel leaves the form untouched. A failed check or save exits before
        ' CommonAfterOperation, so the entered data stays on screen for correction.
        If mnuBarAutomate.msgBoxResult = Windows.Forms.DialogResult.Yes Then

            If checkValues() = False Then
                Exit Sub
            End If
            Dim lcOutmessage As String = String.Empty
            If Not SaveRecord(lcOutmessage) Then Return
            Dim lnmsgBoxResult As DialogResult = ShowMessage(lcOutmessage, Nothing, MessageBoxButtons.OK, MessageBoxIcon.Information, Me)
            CommonAfterOperation(grVwFirmDetails)
        ElseIf mnuBarAutomate.msgBoxResult = Windows.Forms.DialogResult.No Then
            CommonAfterOperation(grVwFirmDetails)
        ElseIf mnuBarAutomate.msgBoxResult = Windows.Forms.DialogResult.Cancel Then
            Exit Sub
        End If
    End Sub
#End Region
#Region "Add"
    ''' <summary>
    ''' Unlocks the code field and clears the firm grid and selector. Focus goes to the firm
    ''' selector because checkValues tests it first.
    ''' </summary>
    Private Sub frmAdd()
        mnuBarAutomate.moLdcommFunc.LD_EnableChange(Me, True)
        ctxtRelationCode.Enabled = True
        'Enable the controls 
        grconFirmDetails.DataSource = Nothing
        chkCboEditFirmNo.Enabled = True
        ClearCheckedListBox(chkCboEditFirmNo)
        chkCboEditFirmNo.Focus()
    End Sub
#End Region
#Region "Browse"
    Private Sub frmBrowse()
        'Show the Browse Screen with Records to select for Edit/delete
        Dim lcqry As String = moRelationshipdet.getLDRelationshipMaster(goConfig, 3, "", "", gcAppName)
        Dim loBrw As New FrmCommonBrowse
        With loBrw
            .pcBrowFormCap = cTitleBrowse & Me.Text
            .pcColWidth = cWidthBrowAll
            .pcBrowQuery = lcqry
            .pcBrowseInputString = cBrowseClause
            ' Multi-value mode returns several columns joined by cColDelim.
            .mbmultivalue = True
        End With

        Dim ldResult As DialogResult = loBrw.ShowDialog(Me)
        ' Closing the browse without a choice leaves pcBrowRetString as Nothing, and the dialog is
        ' disposed before leaving.
        If IsNothing(loBrw.pcBrowRetString) Then
            loBrw.Dispose()
            Exit Sub
        End If
        Dim lapcBrowseArr As String()
        With loBrw
            lapcBrowseArr = Split(loBrw.pcBrowRetString, cColDelim, -1, CompareMethod.Text)
            loBrw.Dispose()
            loBrw = Nothing
        End With
        ' Element 0 is the relation code and element 1 is the firm number. A reply with fewer than
        ' two elements loads nothing.
        If lapcBrowseArr.Count > 1 Then
            Dim lcWhere = " Firm_no = '" & lapcBrowseArr(1).Replace("'", "''") & "' "
            FindIndex(lcWhere, lapcBrowseArr(0), True, False)
        End If
    End Sub
#End Region
#Region "Find"
    Private Sub frmFind()
        Dim lcqry As String = moRelationshipdet.getLDRelationshipMaster(goConfig, 3, "", "", gcAppName)
        ' For Informix the query is decrypted with orakey, and only the text before the @MERGE@
        ' marker is kept for the search.
        If gcAppName = gInformix Then
            lcqry = CCMService.Common.CommonCryptoEngine.DecryptSql(lcqry, orakey)
            Dim larrline() As String = Split(lcqry, "@MERGE@", -1, CompareMethod.Text)
            lcqry = larrline(0)
        End If
        Dim loSearch As New frmCommonSearch
        loSearch.pcSearchFormCap = "Relationship Master Search"
        With loSearch
            .pcColWidth = cWidthBrowAll
            .Height = 348
            .Width = 850
            .SearchSQL = lcqry
            .OrderBy = "relation_code"
            .SearchFiledsList = "vCompany Name,Relation Name,Address1,Address2,Address3,Country,State,city,Pin Code,Mobile,Tel,Firm Name Code,Firm No,Company Name"
            .ShowDialog(Me)
        End With
        Dim lcWherestr() As String = Split(loSearch.pcSearchRetString, cColDelim, -1, CompareMethod.Text)
        loSearch.Dispose()
        ' The search reply is read the same way as browse: code first, then the firm number for
        ' the where clause.
        If lcWherestr.Count > 1 Then
            Dim lcWhere = " Firm_no = '" & lcWherestr(1).Replace("'", "''") & "' "
            FindIndex(lcWhere, lcWherestr(0), True, False)
        End If
    End Sub
#End Region
#Region "Delete"
    Private Sub frmDelete()
        Dim lcOutmessage As String = String.Empty
        ' Delete uses the same parameter list as save. On failure SaveRecord has already shown its
        ' own message and left lcOutmessage empty, so no second message appears.
        If SaveRecord(lcOutmessage) Then
            CommonAfterOperation(grVwFirmDetails)
        End If
        If Not lcOutmessage.Equals(String.Empty) Then
            Dim lnmsgBoxResult As DialogResult = ShowMessage(lcOutmessage, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Information, Me)
        End If
    End Sub
#End Region
#Region "Edit"
    Private Sub frmEdit()
        ' Code and firm identify the record, so they are locked during an edit, while the detail
        ' grid becomes editable.
        ctxtRelationCode.Enabled = False
        grVwFirmDetails.OptionsBehavior.Editable = True
        chkCboEditFirmNo.Enabled = False
        CtxtRelationName.Focus()
    End Sub

#End Region
#Region "ILDCommonOperation"
    ''' <summary>
    ''' Each interface member forwards to its private routine. Save goes through frmSaveNotify so
    ''' that the user's Yes, No or Cancel answer is applied.
    ''' </summary>
    Private Sub IZensatroOperation_Delete() Implements IZensatroOperation.frmDelete
        frmDelete()
    End Sub
    Private Sub IZensatroOperation_Add() Implements IZensatroOperation.frmAdd
        frmAdd()
    End Sub
    Private Sub IZensatroOperation_Browse() Implements IZensatroOperation.frmBrowse
        frmBrowse()
    End Sub
    Private Sub IZensatroOperation_Edit() Implements IZensatroOperation.frmEdit
        frmEdit()
    End Sub
    Private Sub IZensatroOperation_Find() Implements IZensatroOperation.frmFind
        frmFind()
    End Sub
    Private Sub IZensatroOperation_Excel() Implements IZensatroOperation.frmExcel

    End Sub
    Private Sub IZensatroOperation_Refresh() Implements IZensatroOperation.frmRefresh

    End Sub
    Private Sub IZensatroOperation_Exit() Implements IZensatroOperation.frmExit

    End Sub
    Private Sub IZensatroOperation_Save() Implements IZensatroOperation.frmSave
        frmSaveNotify()
    End Sub

#End Region
#Region "Role"
    Public Function GetOperationRole() As CCMRole Implements IOperationRole.GetOperationRole
        ' Names the screen, module and group for role checks, with this form as the target.
        Return New CCMRole("Relationship Master", "Credit Control Module", "CCM Firm", Me)
    End Function
#End Region
#Region "Commion"
    Private Sub FilteTeamManagerCode()
        Dim ldt As DataTable = Nothing
        Try
            ' Sequence 4 returns the team manager codes, and the first column of each row becomes
            ' a combo item.
            Dim lcsql As String = moRelationshipdet.getLDRelationshipMaster(goConfig, 4, "", "", gcAppName)
            ldt = SQLConnect(lcsql, gcAppName)
            Dim ln As Integer
            For ln = 0 To ldt.Rows.Count - 1
                ' Items are appended without clearing, so running this twice lists each code
                ' twice.
                cmdTeamManagerCode.Properties.Items.Add(ldt.Rows(ln)(0).ToString)
            Next

        Catch ex As Exception
            ' Any failure, including a query error, is passed to CommonException instead of being
            ' raised further.
            CommonException(ex, Me)
        End Try
    End Sub
#End Region
End Class
