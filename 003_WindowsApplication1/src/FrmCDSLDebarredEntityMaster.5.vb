' Maintains the debarred entity master on one form for whichever depository is current, CDSL or
' NSDL. The constructors build the controls, then OnInitialize picks that depository's menu entry
' and caption and creates the helper that loads the navigator and serves the display queries.
' Toolbar operations arrive through the IZensatroOperation methods, which set the mode flag mCucat
' (I, U, D or R) and hand saving, finding and browsing to the helper. DisplayRecord copies one row
' of a display query into the editors and moves the grid and navigator to it. Field validators
' enforce blank, length and PAN format rules, and each one skips its checks when mCucat is R.
' Option Compare Text makes the string comparisons here, such as the link check and the blank
' checks, ignore case.
Option Compare Text

Imports CDSLFORMDATA
Imports CDSLCOMMONLIB
Imports System.Math
Imports System.Data.OleDb
Imports System.ComponentModel
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository

Public Class FrmCDSLDebarredEntityMaster
    Inherits FrmCDSLBase
    Implements IZensatroOperation
    Implements IChangeDepository
    Implements IOperationRole

    ''' <summary>
    ''' Stays Nothing until FillDNFillDisplay runs, so GetDisplayQuery, save, find and browse all
    ''' depend on OnInitialize having run first.
    ''' </summary>
    Private moHelper As ClsCDSLDebarredEntity_Helper = Nothing
    ''' <summary>
    ''' Within this class it is set only by DisplayRecord, and only when GetLink returns the NSDL
    ''' link name.
    ''' </summary>
    Public moDebarredCode As String = ""

    ''' <summary>
    ''' Returns one of two link names, chosen the same way as the CDSL/NSDL menu and caption pairs;
    ''' it is appended after @ in the duplicate-name query and gates moDebarredCode in
    ''' DisplayRecord.
    ''' </summary>
    Private Function GetLink() As String
        Return CStr(GetProperValue("", "cmcdsllink", "cmnsdllink"))
    End Function

    Public Sub New()
        MyBase.New()
        InitializeComponent()
        ' InitializeComponent must come first, because OnInitialize assigns the menu parent and
        ' builds the helper, which both need the form's controls.
        OnInitialize()
    End Sub
    Public Sub New(ByVal pCurrentDp As CCMDPBase.DpDetail)
        MyBase.New()
        InitializeComponent()
        ' The depository is assigned before OnInitialize, so the CDSL/NSDL choices made there
        ' match it.
        AssignCurrentDp(pCurrentDp)
        OnInitialize()
    End Sub


    Public Overrides Sub GetAllData()
        ''******************************************''
        ''PURPOSE:TO Get ALL Data FROM DATATABLE to grdview  ''************''
        ''******************************************''
        '********************************************************************************
        MyBase.GetAllData()
        GetDisplayQuery(3)
        For lnIndex As Integer = 0 To grVWAllData.Columns.Count - 1
            ' The string "300" is converted to an integer width of 300 for every column.
            grVWAllData.Columns(lnIndex).Width = "300"
        Next
        ' FirmNumber stays in the data for lookups but is hidden from the list.
        HideGrvwColumn(grVWAllData, "FirmNumber")
    End Sub


    Public Overrides Sub FocusRowChanged(ByVal e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs)
        ' ''******************************************''
        ' ''PURPOSE: If Row is changed in Grid then recordpoiter move to Appropriate Record  ''************''
        ' ''******************************************''
        '********************************************************************************
        Dim dr As DataRow = grVWAllData.GetFocusedDataRow
        Dim drCCMCode As String = dr("EntityName").ToString
        ' Single quotes are doubled for the filter expression, so an entity named A'B Ltd becomes
        ' EntityName='A''B Ltd'.
        FindIndex(String.Format("EntityName='{0}'", drCCMCode.Replace("'", "''")), Nothing, True, True)
    End Sub

    Public Overrides Function GetDisplayQuery(Optional ByVal lnQuerySeq As Integer = 2) As String
        '******************************************''
        'PURPOSE: Getting Qyery for Display ** ''************'
        Return moHelper.GetDisplayQuery_Helper(lnQuerySeq)

    End Function


    Public Overrides Sub FillDNFillDisplay()
        ''******************************************''
        ''PURPOSE: FillDNFillDisplay()
        ''******************************************''
        '********************************************************************************
        moHelper = New ClsCDSLDebarredEntity_Helper(Me)
        moHelper.FillDnFillDisplay_Helper()
    End Sub

    Private Sub OnInitialize()
        ''******************************************''
        ''To Assign  Form with Parent MDI
        ''******************************************''
        mnuBarAutomate.mnuParentFrm = CType(GetProperValue(Nothing, My.Forms.frmMenu.mnuCDSLDebarredEntityMaster, My.Forms.frmMenu.mnuNSDLDebarredMaster), DevExpress.XtraBars.BarButtonItem)
        FillDNFillDisplay()
        Me.Text = CStr(GetProperValue(Nothing, "CDSL Debarred Entity Master", "NSDL Debarred Entity Master"))
    End Sub

    Public Sub DisplayRecord(Optional ByVal LnStr As Integer = 0, Optional ByVal pFirmNo As String = Nothing, Optional ByVal EntityName As String = Nothing)
        ''******************************************''
        ''PURPOSE:Purpose To Display Record;  ''************''
        ''******************************************''
        '********************************************************************************
        If moDataTable.Rows.Count = 0 Then
            Exit Sub
        End If
        Dim pnCode As Integer = 0
        Dim psHoldCode As String = GetDisplayQuery(1)
        Dim moTable As DataTable = GetDataTable(psHoldCode)

        If moTable.Rows.Count = 0 Then
            Exit Sub
        End If

        Dim lnindex As Integer = 0

        If pFirmNo IsNot Nothing Then
            ' The row is matched by FirmNumber, and lnindex falls back to 0 when no row matches.
            Dim sellRow = (From dtrow In moTable.Rows
                 Where dtrow.item("FirmNumber") = pFirmNo
                 Select dtrow).ToList

            If sellRow.Count > 0 Then
                lnindex = moTable.Rows.IndexOf(sellRow(0))
            End If
        End If

        ' Only for this link is the record code kept, from the row shown.
        If GetLink() = "cmnsdllink" Then
            moDebarredCode = moTable.Rows(LnStr)("Code").ToString
        End If

        ' EditValue is cleared and Text set to a space before the real value, so each assignment
        ' differs from the one before it.
        chkCboEditFirmNo.EditValue = ""
        Dim sstr As String = ""
        sstr = moTable.Rows(LnStr)("Dp Id").ToString
        chkCboEditFirmNo.EditValue = sstr
        chkCboEditFirmNo.Text = " "
        chkCboEditFirmNo.Text = sstr
        chkCboEditFirmNo.Text = moTable.Rows(LnStr)("Dp Id").ToString
        cTxtPanNo.Text = moTable.Rows(LnStr)("PanNumber").ToString
        cTxtAddress1.Text = moTable.Rows(LnStr)("Address1").ToString
        cTxtAddress2.Text = moTable.Rows(LnStr)("Address2").ToString
        cTxtAddress3.Text = moTable.Rows(LnStr)("Address3").ToString
        cTxtCity.Text = moTable.Rows(LnStr)("City").ToString
        cTxtPinCode.Text = moTable.Rows(LnStr)("Pincode").ToString
        cTxtTelephoneNO1.Text = moTable.Rows(LnStr)("TelephoneNo1").ToString
        cTxtTelephoneNo2.Text = moTable.Rows(LnStr)("TelephoneNo2").ToString
        ' CDate parses the text form of the column, so an empty StartDate or EndDate throws here.
        DtStartDate.DateTime = CDate(moTable.Rows(LnStr)("StartDate").ToString)
        DtEndDate.DateTime = CDate(moTable.Rows(LnStr)("EndDate").ToString)
        FillAndSetDpDetails(CStr(moTable.Rows(LnStr)("FirmNumber")))
        SetSelect(moTable, grVwFirmDetails)
        grVwFirmDetails.RefreshData()
        FocusProperRow_GrvAlldata("EntityName", cTxtEntityName.Text, pFirmNo, Nothing, Nothing)  ''Details grid Focus !
        ' Moves the shared navigator to the same row index used to read the fields.
        mnuBarAutomate.DNFillDisplay.Position = LnStr

        If moDataTable.Rows.Count > 0 Then
            If pnCode = 1 Then
            Else
                ' A Nothing argument compares equal to "" in VB, so both Nothing and an empty name
                ' take the Else branch and read the name from moDataTable.
                If EntityName <> "" Then
                    cTxtEntityName.Text = EntityName
                    pnCode = 1
                Else
                    cTxtEntityName.Text = moDataTable.Rows(LnStr)("EntityName").ToString
                End If
            End If
        End If
    End Sub

    Public Sub frmBrowse() Implements IZensatroOperation.frmBrowse
        ''******************************************''
        ''PURPOSE: TO BROWSE EACH RECORD FROM THP
        ''ROUTINE Called from clsformholder.vb ''************''
        ''******************************************''
        moHelper.OnBrowse_Helper()
    End Sub
    Public Sub frmAdd() Implements IZensatroOperation.frmAdd
        ''******************************************''
        ''PURPOSE: TO ADD NEW RECORD
        ''ROUTINE Called from clsformholder.vb''************''
        ''******************************************''
        '********************************************************************************
        mCucat = "I"
        chkCboEditFirmNo.Focus()
        ' Opens and closes the firm popup once before input, while the field has focus.
        chkCboEditFirmNo.ShowPopup()
        chkCboEditFirmNo.ClosePopup()
        chkCboEditFirmNo.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.True
        grconFirmDetails.DataSource = Nothing
        ' A new record starts today in dd/MM/yyyy form and ends on 31/12/2999 unless the user
        ' changes it.
        DtStartDate.Text = Date.Now.ToString("dd/MM/yyyy")
        DtEndDate.Text = "31/12/2999"

    End Sub

    Public Sub frmEdit() Implements IZensatroOperation.frmEdit
        ''******************************************''
        ''PURPOSE: Change to screen to Edit Mode
        ''ROUTINE Called from clsformholder.vb''************''
        ''******************************************''
        '********************************************************************************
        mCucat = "U"
        ' The entity name is locked in edit mode because FocusRowChanged and the duplicate check
        ' both look records up by that name.
        cTxtEntityName.Enabled = False
        cTxtPanNo.Focus()

    End Sub

    Private Sub frmDelete() Implements IZensatroOperation.frmDelete
        ''******************************************''
        ''PURPOSE: to Change to screen to Delete Mode
        ''ROUTINE Called from clsformholder.vb''************''
        ''******************************************''
        mCucat = "D"
        moHelper.OnSave_Helper()
        moHelper.FillDnFillDisplay_Helper()
        GetAllData()
    End Sub

    Private Sub frmFind() Implements IZensatroOperation.frmFind
        ''******************************************''
        ''PURPOSE:TO find a Record in THP ''ROUTINE Called from clsformholder.vb''************''
        ''******************************************''
        moHelper.OnFind_Helper()
    End Sub

    Private Sub frmRefresh() Implements IZensatroOperation.frmRefresh
        mCucat = "R"
    End Sub

    Private Sub frmSave() Implements IZensatroOperation.frmSave
        ''******************************************''
        ''PURPOSE: TO SAVE THE NEW RECORD
        ''ROUTINE Called from clsformholder.vb
        ''******************************************''
        '********************************************************************************
        If mnuBarAutomate.msgBoxResult = Windows.Forms.DialogResult.Yes Then

            If chkCboEditFirmNo.Text = "" Then
                moCcmTooltip.ShowToolTip(chkCboEditFirmNo, "Firm Number cannot be left Blank", SystemIcons.Exclamation.ToBitmap, DevExpress.Utils.ToolTipLocation.LeftCenter, True)
                Exit Sub
            End If

            If cTxtEntityName.Text = "" Then
                moCcmTooltip.ShowToolTip(cTxtEntityName, "Entity name cannot be left Blnk", SystemIcons.Exclamation.ToBitmap, DevExpress.Utils.ToolTipLocation.LeftCenter, True)
                Exit Sub
            End If

            ' Saving happens only after both required fields pass; the toolbar then returns to its
            ' post-save state and the editors are locked.
            moHelper.OnSave_Helper()
            mnuBarAutomate.moLDToolBar.LD_EnableDisableToolBar(mnuBarAutomate.brMainMenu, "Save")
            mnuBarAutomate.moLdcommFunc.LD_EnableChange(Me, False)

            ' Redisplays row 0, but the entity name box keeps the name just saved through the
            ' EntityName argument.
            DisplayRecord(0, , cTxtEntityName.Text)
            mnuBarAutomate.DNFillDisplay.Enabled = True

        ElseIf mnuBarAutomate.msgBoxResult = Windows.Forms.DialogResult.No Then
            CommonAfterOperation(Nothing)
        ElseIf mnuBarAutomate.msgBoxResult = Windows.Forms.DialogResult.Cancel Then
            Exit Sub
        End If
    End Sub
    Private Sub frmExcel() Implements IZensatroOperation.frmExcel
        '******************************************''
        'PURPOSE: TO Convert DataTable To Excel Sheet
        '******************************************'
    End Sub

    Private Sub frmExit() Implements IZensatroOperation.frmExit
    End Sub

    Private Sub FrmCDSLDebarredEntityMaster_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

    End Sub

    Private Sub cTxtEntityName_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles cTxtEntityName.Validating
        ' R mode skips validation, so a refresh can leave fields that are blank or invalid.
        If mCucat = "R" Then
            Exit Sub

        End If

        If cTxtEntityName.Text.ToString.Trim = "" Then
            moCcmTooltip.ShowToolTip(Me.cTxtEntityName, "Entity Name cannot be Empty.", SystemIcons.Exclamation.ToBitmap, DevExpress.Utils.ToolTipLocation.LeftCenter, True)
            e.Cancel = True
        Else
            Dim pstr As String = ""
            Dim tbltemp As New DataTable

            Dim lcErrornum As String = ""
            ' The stored name is trimmed and upper-cased in the query, while the typed text is
            ' only trimmed and has its quotes doubled.
            pstr = " select upper(trim(tbldebarredentity.caccountname))  from tbldebarredentity@" + GetLink() + " where upper(trim(tbldebarredentity.caccountname)) = '" + Me.cTxtEntityName.Text.Trim.Replace("'", "''") + "'"
            tbltemp = LD_DataTable(pstr, gcUserId, gcUserPass, gcDataString(0), lcErrornum)
            ' Any returned row means the name already exists; cancelling the event keeps focus in
            ' the box.
            If tbltemp.Rows.Count > 0 Then
                moCcmTooltip.ShowToolTip(cTxtEntityName, "Entity Name Already Exist.", Nothing, DevExpress.Utils.ToolTipLocation.LeftCenter, True)
                e.Cancel = True
            End If
        End If
    End Sub

    Private Sub cTxtPinCode_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles cTxtPinCode.Validating
        If mCucat = "R" Then
            Exit Sub
        End If
        If cTxtPinCode.Text.ToString.Trim = "" Then
            moCcmTooltip.ShowToolTip(Me.cTxtPinCode, "PinCode Cannot be left Blank.", SystemIcons.Exclamation.ToBitmap, DevExpress.Utils.ToolTipLocation.LeftCenter, True)
            e.Cancel = True
        Else
            ' Only the minimum length is checked, so 56001 (5 characters) is rejected while a
            ' 7-character entry passes here.
            If cTxtPinCode.Text.Length < 6 Then
                moCcmTooltip.ShowToolTip(Me.cTxtPinCode, "Pincode Should be 6 digit long ", SystemIcons.Exclamation.ToBitmap, DevExpress.Utils.ToolTipLocation.LeftCenter, True)
                e.Cancel = True
            End If
        End If
    End Sub

    Public Overrides Sub ClearForm(ByVal e As System.Windows.Forms.KeyEventArgs, ByRef grVwFirmDetails As DevExpress.XtraGrid.Views.Grid.GridView)
        MyBase.ClearForm(e, Nothing)
    End Sub

    Private Sub chkCboEditFirmNo_GotFocus(sender As System.Object, e As System.EventArgs)
        chkCboEditFirmNo.EditValue = String.Empty
    End Sub

    Private Sub chkCboEditFirmNo_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)
        If mCucat = "R" Then
            Exit Sub
        End If

        If chkCboEditFirmNo.EditValue = "" Then
            moCcmTooltip.ShowToolTip(chkCboEditFirmNo, "Dp Cannot left blank ", System.Drawing.SystemIcons.Exclamation.ToBitmap, DevExpress.Utils.ToolTipLocation.LeftCenter, True)
            e.Cancel = True
            Exit Sub
        End If
    End Sub

    Private Sub cTxtPanNo_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles cTxtPanNo.Validating
        Try
            If mCucat = "R" Then
                Exit Sub
            End If

            If Me.cTxtPanNo.Text = "" Then
                moCcmTooltip.ShowToolTip(cTxtPanNo, "Please Enter PAN NUMBER", SystemIcons.Exclamation.ToBitmap, DevExpress.Utils.ToolTipLocation.LeftCenter, True)
                e.Cancel = True
                Exit Sub
            End If

            Dim len As Integer = Me.cTxtPanNo.Text.Length
            If len.ToString < 10 Then
                moCcmTooltip.ShowToolTip(Me.cTxtPanNo, "Pan Number should be 10 digit long", SystemIcons.Exclamation.ToBitmap, DevExpress.Utils.ToolTipLocation.LeftCenter, True)
                e.Cancel = True
                Exit Sub
            End If
            Dim pstr As String = cTxtPanNo.Text
            ' The PAN is split by position: characters 1–5, 6–9 and 10, so ABCDE1234F gives ABCDE,
            ' 1234 and F.
            Dim pcstr As String = Mid(pstr, 1, 5)
            Dim pnstr As String = Mid(pstr, 6, 4)
            Dim plstr As String = Mid(pstr, 10, 1)

            If pcstr <> "" Then
                For lnIndex As Integer = 0 To pcstr.Length - 1
                    If Char.IsLetter(pcstr.Chars(lnIndex)) = False Then
                        moCcmTooltip.ShowToolTip(Me.cTxtPanNo, "First 5 Characters should be Alpha in PAN Number", SystemIcons.Exclamation.ToBitmap, DevExpress.Utils.ToolTipLocation.LeftCenter, True)
                        e.Cancel = True
                        ' Only the first bad character is reported; the loop stops once the event
                        ' is cancelled.
                        Exit For
                    End If
                Next
            End If

            If pnstr <> "" Then
                For lnIndex As Integer = 0 To pnstr.Length - 1
                    If Char.IsNumber(pnstr.Chars(lnIndex)) = False Then
                        moCcmTooltip.ShowToolTip(Me.cTxtPanNo, "Next 4 Characters from Sixth Character should be Numeric in PAN Number", SystemIcons.Exclamation.ToBitmap, DevExpress.Utils.ToolTipLocation.LeftCenter, True)
                        e.Cancel = True
                        Exit For
                    End If
                Next
            End If

            ' The tenth character must be a letter; this check, like the two above, shows its own
            ' tooltip.
            If Not Char.IsLetter(CChar(plstr)) Then
                moCcmTooltip.ShowToolTip(Me.cTxtPanNo, "Last Characters should be Alpha in PAN Number", SystemIcons.Exclamation.ToBitmap, DevExpress.Utils.ToolTipLocation.LeftCenter, True)
                e.Cancel = True
                Exit Sub

            End If

        Catch ex As Exception
            ' Any exception during validation is passed to the shared handler instead of reaching
            ' the caller.
            CatchOperations(ex, Me)
        End Try

    End Sub

    Private Sub chkCboEditFirmNo_EditValueChanged(sender As System.Object, e As System.EventArgs)
        cTxtEntityName.Focus()
    End Sub


    Private Sub cTxtEntityName_KeyPress(sender As System.Object, e As System.Windows.Forms.KeyPressEventArgs) Handles cTxtEntityName.KeyPress, cTxtTelephoneNo2.KeyPress, cTxtPinCode.KeyPress, cTxtTelephoneNO1.KeyPress, cTxtCity.KeyPress, cTxtAddress1.KeyPress, cTxtAddress2.KeyPress, cTxtAddress3.KeyPress
        Dim Handler As New clsValidate.CustomValidationRule
        ' The rule applied comes from the Tag of the sender's Properties, so each of these text
        ' boxes can carry its own rule while sharing this handler.
        Dim blValidData As Boolean = Handler.Validate(sender, e.KeyChar, sender.properties.tag, "Validation", True)
        ' A rejected key is replaced by the null character, so it is not typed.
        If blValidData = False Then e.KeyChar = Chr(0)
    End Sub

    Public Sub AssignRequiredDp() Implements IChangeDepository.AssignRequiredDp
        ' DpShown is assigned one detail per depository in turn: LD paired with the
        ' frmLDDebarredEntityMaster type, and CDSL and NSDL with this form.
        DpShown = New CCMDPBase.DpDetail(CCMDPBase.Depository.LD, GetType(frmLDDebarredEntityMaster))
        DpShown = New CCMDPBase.DpDetail(CCMDPBase.Depository.CDSL, Me)
        DpShown = New CCMDPBase.DpDetail(CCMDPBase.Depository.NSDL, Me)
    End Sub

    Public Sub ChangeCurrentDp() Implements IChangeDepository.ChangeCurrentDp
        ' Re-running OnInitialize rebuilds the helper and resets the menu parent and caption for
        ' the new depository.
        OnInitialize()
    End Sub

    Public Function GetOperationRole() As CCMRole Implements IOperationRole.GetOperationRole
        ' Each depository has its own add, edit and delete role names; any other depository gets
        ' Nothing.
        If CurrentDp = CCMDPBase.Depository.CDSL Then
            Return New CCMRole("CDSLDebarredMasterAdd", "CDSLDebarredMasterEdit", "CDSLDebarredMasterDel", Me)
        ElseIf CurrentDp = CCMDPBase.Depository.NSDL Then
            Return New CCMRole("NSDLDebarredMasterAdd", "NSDLDebarredMasterEdit", "NSDLDebarredMasterDel", Me)
        Else
        End If
        Return Nothing
    End Function


    Private Sub chkCboEditFirmNo_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles chkCboEditFirmNo.KeyDown
        ' The space key opens the firm number popup.
        If e.KeyCode = Keys.Space Then
            chkCboEditFirmNo.ShowPopup()
        End If
    End Sub

End Class
