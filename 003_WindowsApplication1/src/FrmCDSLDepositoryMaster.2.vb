' Shows and maintains depository participant master records on a form whose menu-bar hooks set an
' operation code ("I", "U" or "D") and pass saving, browsing and finding to a helper object. The
' helper is only created when OnInitialize fills the display, so every hook that calls it depends
' on construction having finished. When a grid row is focused, its matching record is located.
' DisplayRecord then fills the text boxes from a detail query keyed on the DP ID and remembers
' that ID. Validation handlers filter keystrokes, check the DP ID against a table reached over a
' database link, and warn about short pin and phone numbers.
Option Compare Text

Imports DevExpress.Utils
Imports Oracle.ManagedDataAccess.Client
Imports CCMDPBase
Imports CCMUpdate
Imports CCMDPBase.DpCmUpdate
Imports LdSchil

Public Class FrmCDSLDepositoryMaster
    Implements IZensatroOperation
    Implements IOperationRole

#Region "Form Variables declaration"
    Private moHelper As ClsCDSLDepositoryMaster_Helper = Nothing
    ''' <summary>
    ''' Holds the ID of the record last shown by DisplayRecord. Edit validation uses it so that
    ''' keeping a record's own ID is not reported as a duplicate. Because of Option Compare Text,
    ''' that comparison ignores case.
    ''' </summary>
    Private mcShownDPId As String = ""
#End Region

#Region "Constructor"
    Public Sub New()
        InitializeComponent()
        OnInitialize()
    End Sub

    Public Sub New(ByVal pCurrentDp As CCMDPBase.DpDetail)
        InitializeComponent()
        ' The DP is assigned before OnInitialize, so it is already in place when the title is
        ' chosen and the display is filled.
        AssignCurrentDp(pCurrentDp)
        OnInitialize()
    End Sub
#End Region

#Region "Form Specific Functions"

    Private Sub frmAdd() Implements IZensatroOperation.frmAdd
        ' The DP ID checks in cTxtDPID_Validating run only while this code is "I" or "U".
        mCucat = "I"
        cTxtDPID.Focus()
    End Sub

    Private Sub frmEdit() Implements IZensatroOperation.frmEdit
        mCucat = "U"
    End Sub

    Private Sub frmDelete() Implements IZensatroOperation.frmDelete
        ' Delete saves straight away through the helper with code "D". It then refills the
        ' navigator display and reloads the grid, so the shown data reflects the delete.
        mCucat = "D"
        moHelper.OnSave()
        moHelper.FillDnFillDisplay_Helper()
        GetAllData()
    End Sub

    Private Sub frmSave() Implements IZensatroOperation.frmSave
        ' The branch follows the menu bar's message-box answer. Yes resets the form and re-enables
        ' the navigator only if OnSave succeeds. No resets without saving. Cancel leaves the form
        ' as it is.
        If (mnuBarAutomate.msgBoxResult = DialogResult.Yes) Then
            If Not moHelper.OnSave() Then Return
            CommonAfterOperation(Nothing)
            mnuBarAutomate.DNFillDisplay.Enabled = True
        ElseIf (mnuBarAutomate.msgBoxResult = DialogResult.No) Then
            CommonAfterOperation(Nothing)
        ElseIf (mnuBarAutomate.msgBoxResult = DialogResult.Cancel) Then
            Return 'no save no cancellation
        End If
    End Sub

    Private Sub frmBrowse() Implements IZensatroOperation.frmBrowse
        moHelper.OnBrowse()
    End Sub

    Private Sub frmExcel() Implements IZensatroOperation.frmExcel
    End Sub

    Private Sub frmFind() Implements IZensatroOperation.frmFind
        moHelper.OnFind()
    End Sub

    Private Sub frmRefresh() Implements IZensatroOperation.frmRefresh
    End Sub

    Private Sub frmExit() Implements IZensatroOperation.frmExit
    End Sub

    Public Overrides Sub FillDNFillDisplay()
        ' A new helper is built on every fill and replaces any earlier one, so helper state does
        ' not survive a refill.
        moHelper = New ClsCDSLDepositoryMaster_Helper(Me)
        moHelper.FillDnFillDisplay_Helper()
    End Sub
    Public Overrides Sub GetAllData()
        MyBase.GetAllData()
        GetDisplayQuery(3)
        Dim mnFC As Integer = 0
        ' After the base load, every grid column is set to width 300.
        For mnFC = 0 To grVWAllData.Columns.Count - 1
            grVWAllData.Columns(mnFC).Width = "300"
        Next
    End Sub

    Private Sub OnInitialize()
        mnuBarAutomate.mnuParentFrm = frmMenu.mnuCDSLDepositoryMaster
        ' GetProperValue picks between the CDSL and NSDL titles.
        Text = GetProperValue(Nothing, "CDSL Depository Master", "NSDL Depository Master")
        FillDNFillDisplay()
    End Sub

#End Region

#Region "Display Record"

    Sub DisplayRecord(Optional ByVal LnStr As Integer = 0, Optional ByVal Firm As String = Nothing)
        ' With an empty list nothing is shown. LnStr indexes moDataTable, so it must lie between 0
        ' and Rows.Count - 1.
        If moDataTable.Rows.Count = 0 Then Exit Sub
        Dim mcQuery As String = GetDisplayQuery(2)
        If moDataTable.Rows.Count > 0 Then
            ' Single quotes are doubled so the ID stays one SQL literal. For example, O'K becomes
            ' 'O''K'.
            mcQuery = mcQuery & " where tblnsdldpmaster.cdpid='" & Replace(moDataTable.Rows(LnStr).Item("DPId").ToString(), "'", "''") & "'"
        End If
        Dim moCdslTable As DataTable = GetDataTable(mcQuery)
        ' Returns early if the detail query finds no row for the selected ID.
        If moCdslTable Is Nothing OrElse moCdslTable.Rows.Count = 0 Then Exit Sub
        cTxtDPID.Text = moCdslTable.Rows(0)("DPID").ToString()
        mcShownDPId = cTxtDPID.Text
        cTxtDPName.Text = moCdslTable.Rows(0)("Dp Name").ToString()
        cTxtAddress1.Text = moCdslTable.Rows(0)("Address1").ToString
        cTxtAddress2.Text = moCdslTable.Rows(0)("Address2").ToString
        cTxtAddress3.Text = moCdslTable.Rows(0)("Address3").ToString
        cTxtAddress4.Text = moCdslTable.Rows(0)("Address4").ToString
        cTxtPinCode.Text = moCdslTable.Rows(0)("Zip Code").ToString
        cTxtPhoneNo.Text = moCdslTable.Rows(0)("Phone").ToString()
        cTxtFax.Text = moCdslTable.Rows(0)("Fax").ToString()
        ' The grid focus and the navigator position are both set from the row in the grid view
        ' that matches the shown DPID.
        grVWAllData.FocusedRowHandle = grVWAllData.LocateByValue("DPID", cTxtDPID.Text)
        mnuBarAutomate.DNFillDisplay.Position = grVWAllData.LocateByValue("DPID", cTxtDPID.Text)
    End Sub


    Public Overrides Function GetDisplayQuery(Optional ByVal lnQuerySeq As Integer = 2) As String
        Return moHelper.GetDisplayRecord_Helper(lnQuerySeq)
    End Function
#End Region

#Region "Locate Row"
    Public Overrides Sub FocusRowChanged(e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs)
        Dim seldpid As String = grVWAllData.GetFocusedRow().Item("DPID").ToString
        ' The focused row's DPID becomes a filter string, and FindIndex uses it to locate and show
        ' the matching record.
        FindIndex(String.Format("DPID='{0}'", seldpid), Nothing, True, True)
    End Sub
#End Region

#Region "Validating"

    Private Sub cTxtDPID_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles cTxtDPID.Validating
        If mCucat = "I" Or mCucat = "U" Then

            If cTxtDPID.Text = "" Then
                moCcmTooltip.ShowToolTip(cTxtDPID, "Dp Id Cannot be left Blank.", SystemIcons.Exclamation.ToBitmap, ToolTipLocation.LeftCenter, True)
                ' Setting e.Cancel on a blank ID keeps focus in the box until an ID is entered.
                e.Cancel = True
            Else
                Dim lcCheckSql As String = ""
                Dim lcldSqlErr As String = ""
                lcCheckSql = " select cdpid from dpcdsl.tblnsdldpmaster@cmcdsllink where tblnsdldpmaster.cdpid='" & Replace(cTxtDPID.Text, "'", "''") & "'"
                Dim lcCheckData As DataTable = New DataTable
                ' LD_DataTable reports its status through lcldSqlErr. The next test treats a
                ' message starting with "99" as success and shows any other message in the
                ' tooltip.
                lcCheckData = LD_DataTable(lcCheckSql, gcUserId, gcUserPass, gcDataString(0), lcldSqlErr)

                If lcCheckData Is Nothing OrElse Not lcldSqlErr.StartsWith("99") Then
                    moCcmTooltip.ShowToolTip(cTxtDPID, lcldSqlErr, SystemIcons.Exclamation.ToBitmap, ToolTipLocation.LeftCenter, True)
                    cTxtDPID.Focus()
                ElseIf lcCheckData.Rows.Count > 0 AndAlso Not (mCucat = "U" AndAlso cTxtDPID.Text = mcShownDPId) Then
                    moCcmTooltip.ShowToolTip(cTxtDPID, "Dp Id Already exist ", SystemIcons.Exclamation.ToBitmap, ToolTipLocation.LeftCenter, True)
                    cTxtDPID.Focus()
                End If
            End If
        End If
    End Sub
    Private Sub cTxtPinCode_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles cTxtPinCode.KeyPress
        Try
            Dim lcValid As clsValidate.CustomValidationRule = New clsValidate.CustomValidationRule()
            Dim llValid As Boolean
            ' Each key is checked by the clsValidate rule named in the box's Tag, reached
            ' late-bound through sender. A rejected key becomes ChrW(0), so it is not entered.
            llValid = lcValid.Validate(Me, e.KeyChar, sender.properties.Tag, "Validation")
            If llValid = False Then
                e.KeyChar = ChrW(0)
            End If

        Catch ex As Exception
            Call CatchOperations(ex, Me)
        End Try
    End Sub

    Private Sub cTxtPhoneNo_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles cTxtPhoneNo.KeyPress
        Try
            Dim lcValid As clsValidate.CustomValidationRule = New clsValidate.CustomValidationRule()
            Dim llValid As Boolean
            ' Same keystroke filter as the pin code box, driven by this box's own Tag.
            llValid = lcValid.Validate(Me, e.KeyChar, sender.properties.Tag, "Validation")
            If llValid = False Then
                e.KeyChar = ChrW(0)
            End If

        Catch ex As Exception
            Call CatchOperations(ex, Me)
        End Try
    End Sub

    Private Sub cTxtFax_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles cTxtFax.KeyPress
        Try
            Dim lcValid As clsValidate.CustomValidationRule = New clsValidate.CustomValidationRule()
            Dim llValid As Boolean
            ' Same filter again, using the fax box's Tag.
            llValid = lcValid.Validate(Me, e.KeyChar, sender.properties.Tag, "Validation")
            If llValid = False Then
                e.KeyChar = ChrW(0)
            End If
        Catch ex As Exception
            Call CatchOperations(ex, Me)
        End Try
    End Sub
    Private Sub cTxtPinCode_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles cTxtPinCode.Validating
        ' Any text shorter than 6 characters, including empty text, only shows a warning. e.Cancel
        ' is not set, so focus can still leave.
        If Len(cTxtPinCode.Text) < 6 Then
            moCcmTooltip.ShowToolTip(cTxtPinCode, "PinCode should be 6 digit long.", SystemIcons.Exclamation.ToBitmap, ToolTipLocation.LeftCenter, True)
        End If
    End Sub

    Private Sub cTxtPhoneNo_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles cTxtPhoneNo.Validating
        ' Same rule with a minimum of 10 characters. It only warns and never blocks leaving the
        ' box.
        If Len(cTxtPhoneNo.Text) < 10 Then
            moCcmTooltip.ShowToolTip(cTxtPhoneNo, "Phone No should be 10 digit long.", SystemIcons.Exclamation.ToBitmap, ToolTipLocation.LeftCenter, True)
        End If
    End Sub

#End Region
    Public Function GetOperationRole() As CCMRole Implements IOperationRole.GetOperationRole
        ' Supplies the add, edit and delete role names that go with this form.
        Return New CCMRole("CDSLDepositoryMasterAdd", "CDSLDepositoryMasterEdit", "CDSLDepositoryMasterDel", Me)
    End Function
End Class
