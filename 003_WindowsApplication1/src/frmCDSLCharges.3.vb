' Maintains depository participant charge records for CDSL and NSDL on a DevExpress form. Toolbar
' clicks reach mnuClick, which raises one of the form's own menu events, and the handlers in this
' file act on them. On load the form builds the toolbar, locks the controls, runs the lookup
' fillers, and shows the dtFill row at the navigator's position through FillControls. strTrnType
' tracks the current mode: Add sets it, and KeyDown reads it to choose between cancelling an entry
' and stepping through records. Option Compare Text makes every string comparison here
' case-insensitive, including the toolbar name and caption checks.
Option Compare Text

Imports CCMService.Common
Imports CCMService.Common.ltChargeCodeMasterPK

Imports System.Security
Imports TORVEDOR
Imports System.Security.Cryptography
Imports System.Drawing.Imaging
Imports DevExpress.Data
Imports DevExpress.Utils.Win.Hook
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Mask
Imports System.IO.Ports
Imports Renci.SshNet
Imports Renci.SshNet.Sftp
Imports Renci.SshNet.Common
Imports LdSchil.dao.Auth
Imports TORVEDOR.Last_Ip_Update


Partial Public Class frmCDSLCharges
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

    ''' <summary>
    ''' Supplies the query strings: mode 1 is the browse list and mode 2 is the next-code lookup
    ''' used in Add.
    ''' </summary>
    Dim clsCDSL As TORVEDOR.clsCDSLMasterdetails
    ''' <summary>
    ''' Holds the records the navigator walks through; Load reads the row at dnFillDisplay.Position
    ''' only when this table has rows.
    ''' </summary>
    Dim dtFill As DataTable
    Dim dtDisplay As DataTable

    Private ldcmnFun As LDcommonFunctions
    ''' <summary>
    ''' Holds the current mode; KeyDown compares it with the Add and Edit modes.
    ''' </summary>
    Dim strTrnType As String

    Dim blnCloseForm As Boolean
    Dim blnForm As Boolean

    ''' <summary>
    ''' Set from the participant lookup when it validates.
    ''' </summary>
    Private intChgCode As Integer
    Private blnDoubleClick As Boolean

#Region " Menu Click Handler"

    Public Event mnuAddClick As mnuAddClickEventHandler
    Public Event mnuEditClick As mnuEditClickEventHandler
    Public Event mnuResetClick As mnuResetClickEventHandler
    Public Event mnuSaveClick As mnuSaveClickEventHandler
    Public Event mnuCancelClick As mnuCancelClickEventHandler
    Public Event mnuCloseClick As mnuCloseClickEventHandler
    Public Event mnuSearchClick As mnuSearchClickEventHandler
    Public Event mnuAmendClick As mnuAmendClickEventHandler
    Public Event mnuRefreshClick As mnuRefreshClickEventHandler
#End Region

#Region "Add"
    Private Sub mnuadd_click() Handles Me.mnuAddClick
        ' The reset, the mode change and the code lookup all run only after the user confirms.
        If ShowConfirmation("", Me.Text) Then
            Try
                ldcmnFun.LD_ClearControls(Me)
                strTrnType = TrnType.AddMode
                ldcmnFun.LD_EnableChange(Me, True)
                ldToolbar.LD_EnableDisableToolBar(BrMainMenu, "")
                ' Turns off Cancel and Refresh after the toolbar has been reset for the new mode.
                For Each mnuitems In BrMainMenu.Items
                    If mnuitems.DisplayString = ToolbarButtons.Cancel Or mnuitems.DisplayString = ToolbarButtons.Refresh Then mnuitems.Enabled = False
                Next

                Dim strSgPaymentQuery As String = ""
                Dim strCondition As String = ""
                Dim dtSgPayment As New DataTable
                ' Mode 2 returns a row with a MaxDPCode column, which seeds the participant field;
                ' Rows(0) throws if no row comes back, and the Catch below reports it.
                strSgPaymentQuery = clsCDSL.getCDSLCharges(UserOrganization, 2, "", "", "", lgDB)
                dtSgPayment = ReturnDatatable(strSgPaymentQuery, lgDB)
                leDP.Text = dtSgPayment.Rows(0).Item("MaxDPCode").ToString().Trim
                ' Stamps the entry with the signed-in user's code and locks that field so it
                ' cannot be edited.
                ctxtOperator.Text = UserCode
                leDP.Enabled = True
                ctxtOperator.Enabled = False
                FillBranchCode()
                ctxtMainCode.Focus()
            Catch Ex As Exception
                ProcessError(Ex, Me)
            End Try
        End If
    End Sub
#End Region

#Region "Form Load"
    Private Sub frmCDSLCharges_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ' The window's close button is turned off, so the form closes only through the Close
        ' toolbar command.
        ldcmnFun.LD_DisableCloseButton(Me.Handle)
        Me.Top = 0
        Me.Left = 0
        ' These frmMenu logo controls are pushed behind so this form is not hidden beneath them.
        frmMenu.PicApexLogo.SendToBack()
        frmMenu.PnlCntrApexlogo.SendToBack()
        frmMenu.lblapexMoto.SendToBack()
        frmMenu.PnlApexMoto.SendToBack()

        Try
            ' This list decides which buttons LD_ToolBar creates; mnuClick matches clicks against
            ' the same names.
            Dim aryTollbarButtons As New ArrayList
            Dim strToolHeadings As String = ""
            With aryTollbarButtons
                .Add(ToolbarButtons.Add)
                .Add(ToolbarButtons.Edit)
                .Add(ToolbarButtons.Delete)
                .Add(ToolbarButtons.Save)
                .Add(ToolbarButtons.Cancel)
                .Add(ToolbarButtons.Refresh)
                .Add(ToolbarButtons.Search)
                .Add(ToolbarButtons.Close)
            End With

            ldToolbar.LD_ToolBar(Me, BrMainMenu, brToolBar, aryTollbarButtons)

            ' The form opens read-only, and every toolbar item is enabled except Amend.
            ldcmnFun.LD_EnableChange(Me, False)
            For Each mnuitems In BrMainMenu.Items
                If mnuitems.DisplayString = "A&mend" Then
                    mnuitems.Enabled = False
                Else
                    mnuitems.Enabled = True
                End If
                mnuitems.DisplayString = mnuitems.DisplayString
            Next

            Me.Text = "CDSL & NSDL Management"

            ' The lookup fillers run before FillControls, which is given the first two columns of
            ' the row at the navigator's current position.
            findmaxcdslchargesid()
            filldprcodemstr()
            fillbranchcode()
            fillDP()
            If dtFill.Rows.Count > 0 Then
                FillControls(dtFill.Rows(dnFillDisplay.Position).Item(0).ToString, dtFill.Rows(dnFillDisplay.Position).Item(1))
            End If
            ldBarButtonEnable()
            WaitForm.Instance.SetProgress(1100, Nothing)
        Catch Ex As Exception
            ProcessError(Ex, Me)
        End Try
    End Sub
#End Region
#Region "Close Form"
    Private Sub mnuclose_click() Handles Me.mnuCloseClick
        Try
            ' On Yes, the frmMenu entries that start this screen and its related screens are
            ' enabled again before the form closes.
            If (XtraMessageBox.Show(oMsg.AskExit, oMsg.ApplicationTitle & Me.Text, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes) Then
                blnCloseForm = True
                blnForm = True
                With frmMenu
                    .mnucompparameter.Enabled = True
                    .mnCompany.Enabled = True
                    .mnumandatory.Enabled = True
                    .mnuResetDisplay.Enabled = True
                    .mnuCDSLCharges.Enabled = True
                End With
                ' The helper, the toolbar and the data table are released before Me.Close, so no
                ' later step here can use them.
                ldcmnFun = Nothing
                ldToolbar = Nothing
                dtFill = Nothing
                Me.Close()
                CloseApp()

            End If
        Catch Ex As Exception
            ProcessError(Ex, Me)
        End Try
    End Sub
#End Region

#Region "Cancel"
    Private Sub mnucancel_click() Handles Me.mnuCancelClick
        Try
            ' Errors raised while cancelling are reported through ProcessError and do not escape
            ' the handler.
            CancelTransaction()
        Catch Ex As Exception
            ProcessError(Ex, Me)
        End Try
    End Sub
#End Region

#Region "Amend"
    Private Sub mnuamend_click() Handles Me.mnuAmendClick
    End Sub
#End Region

#Region "Search"
    Private Sub mnusearch_click() Handles Me.mnuSearchClick
        Try
            Dim frmBrowse As New FrmCommonBrowse
            ' The browse dialog runs the mode 1 query and returns the chosen record's key in
            ' pcBrowRetString.
            Dim strBrowseQuery As String = clsCDSL.getCDSLCharges(UserOrganization, 1, "", "", "", lgDB)
            With frmBrowse
                .pcBrowFormCap = "" & Me.Text
                .Width = Me.Width
                .pcBrowQuery = strBrowseQuery
                .pcBrowseInputString = ""
                .ShowDialog(Me)
            End With
            ' An empty return string means nothing was chosen, so the displayed record stays as it
            ' is.
            If frmBrowse.pcBrowRetString = String.Empty Then
                Exit Sub
            End If
            ' The flag is set before FillControls so that the fill can see the record came from
            ' the browse dialog.
            blnDoubleClick = True
            FillControls(frmBrowse.pcBrowRetString, 1)
            ldBarButtonEnable()
        Catch Ex As Exception
            ProcessError(Ex, Me)
        End Try
    End Sub
#End Region

#Region "Display Navigation"
    Private Sub frmCDSLCharges_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Try
            ' In Add or Edit mode only Escape is handled, and it cancels only after a Yes. In
            ' other modes P and N click the navigator's Prev and Next buttons.
            If strTrnType = TrnType.AddMode Or strTrnType = TrnType.EditMode Then
                If (e.KeyCode = Keys.Escape) Then
                    If (XtraMessageBox.Show("", oMsg.ApplicationTitle & Me.Text, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes) Then
                        mnucancel_click()
                    End If

                End If
            Else
                If (e.KeyCode = Keys.P) Then
                    dnFillDisplay.Buttons.DoClick(dnFillDisplay.Buttons.Prev)
                ElseIf (e.KeyCode = Keys.N) Then
                    dnFillDisplay.Buttons.DoClick(dnFillDisplay.Buttons.Next)
                End If

            End If
        Catch Ex As Exception
            ProcessError(Ex, Me)
        End Try
    End Sub
#End Region

#Region " Menu Click Event"
    Private Sub mnuClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BrMainMenu.ItemClick

        Try
            ' Compares the clicked item's name with the ToolbarButtons names and raises the
            ' matching event. Delete is routed to mnuResetClick, and a name with no match does
            ' nothing.
            If e.Item.Name = ToolbarButtons.Add Then
                RaiseEvent mnuAddClick()
            ElseIf e.Item.Name = ToolbarButtons.Edit Then
                RaiseEvent mnuEditClick()
            ElseIf e.Item.Name = ToolbarButtons.Delete Then
                RaiseEvent mnuResetClick()
            ElseIf e.Item.Name = ToolbarButtons.Save Then
                RaiseEvent mnuSaveClick()
            ElseIf e.Item.Name = ToolbarButtons.Cancel Then
                RaiseEvent mnuCancelClick()
            ElseIf e.Item.Name = ToolbarButtons.Close Then
                RaiseEvent mnuCloseClick()

            ElseIf e.Item.Name = ToolbarButtons.Search Then
                RaiseEvent mnuSearchClick()
            ElseIf e.Item.Name = ToolbarButtons.Amend Then
                RaiseEvent mnuAmendClick()
            ElseIf e.Item.Name = ToolbarButtons.Refresh Then
                RaiseEvent mnuRefreshClick()

            End If

        Catch Ex As Exception
            ProcessError(Ex, Me)
        End Try
    End Sub
#End Region

    Private Sub leDP_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles leDP.Validating
        Try
            ' Reads the DepositoryParticipantCode column of the selected row and converts the
            ' trimmed text to Integer. A value that is not numeric throws, and ProcessError
            ' reports it.
            intChgCode = leDP.GetColumnValue("DepositoryParticipantCode").ToString.Trim
        Catch Ex As Exception
            ProcessError(Ex, Me)
        End Try
    End Sub
    Private Sub ctxtDesc_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles ctxtDesc.KeyPress
        Try
            Dim cstmvr As New clsValidate.CustomValidationRule
            Dim blnValidate As Boolean

            ' Each keystroke is passed to the custom validation rule with the sender's Validator
            ' setting as the rule name, and the key is replaced when the rule returns False.
            blnValidate = cstmvr.Validate(Me, e.KeyChar, sender.Validator.ToString, "", False)

            If blnValidate = False Then
                e.KeyChar = ""
            End If
        Catch Ex As Exception
            ProcessError(Ex, Me)
        End Try

    End Sub
End Class
