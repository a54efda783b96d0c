' Form logic for reviewing and authorizing a client's SIP details. The load handler locks the
' form, the edit handler unlocks it for permitted authorization levels, and the save handler
' checks grid rows, writes the grid, then submits a labelled audit list for authorization.
' sSIPrefno and the menu visibility together hold the mode. Edit sets sSIPrefno to the new-button
' marker and shows only CLOSE; a successful or cancelled save clears it, and cancel or Escape
' bring the other items back. Option Compare Text makes the string comparisons below, such as the
' menu and status checks, case-insensitive.
Option Compare Text
#Region "Namespaces"
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraBars
Imports System.Data.SqlClient
Imports System.Windows.Forms
Imports TORVEDOR.ldCCMBAL
Imports System.io
Imports TORVEDOR
Imports System.Data
#End Region

Partial Public Class frmSIPclientDetails
    Inherits DevExpress.XtraEditors.XtraForm

#Region "Variable Declaration"

    Dim dtClientSIPdetails As DataTable

    Dim ToolBar As LDToolBar
    Dim CommonFn As LDcommonFunctions
    ''' <summary>
    ''' Both are set to True when the form is closed through the close handler.
    ''' </summary>
    Dim bIsMouseSelection, bChkEdit As Boolean
    ''' <summary>
    ''' Holds ClsAppLib.NEW_BTN while the form is in edit mode and is cleared after a successful or
    ''' cancelled save; it is also written into the audit list under the "Date:" label.
    ''' </summary>
    Dim sSIPrefno As String
    Dim sSIPstatus As String
#End Region

#Region "Controls"
#End Region

#Region "Forms Events"

    Private Sub frmSIPclientDetails_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        CommonFn.LD_DisableCloseButton(Me.Handle)
        Try
            ' Names of the toolbar buttons handed to LD_ToolBar for this form.
            Dim ArrList As New ArrayList()
            Dim strList As String = ""
            With ArrList
                .Add("btnSIPclientDetails_New")
                .Add("btnSIPclientDetails_Save")
                .Add("btnSIPclientDetails_Close")
                .Add("btnSIPclientDetails_Next")

            End With
            CommonFn.LD_EnableChange(Me, False)
            Dim iItem As Object
            ' Hides every menu item except CLOSE, which keeps its designer setting; items are
            ' late-bound Objects, so Visible is resolved at run time.
            For Each iItem In Me.brMainMenu.Items
                If iItem.ToString = "CLOSE" Then Continue For

                iItem.Visible = False
            Next
            ToolBar.LD_ToolBar(Me, brMainMenu, Bar5, ArrList)
            CType(WaitForm.Instance, WaitForm).ProgressPanel1.Visible = False
            dPeriodfrom.EditValue = Nothing
            dPeriodTo.EditValue = Nothing
            RepoleScripCode.NullText = ClsAppLib.EMPTY_STRING
            RepoleScripName.NullText = ClsAppLib.EMPTY_STRING
            ' The authorizing user is the logged-in user and cannot be edited.
            ctxtAuthoUser.Text = ClsAppLib.glbUsername
            ctxtAuthoUser.Enabled = False
            LD_CmbSIPstatus()


        Catch ex As Exception
            Throw ex
        End Try

    End Sub

    Private Sub frmSIPclientDetails_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Dim sResult As String
        Try
            If e.KeyCode = Keys.Escape Then
                ' sResult is a String, so the DialogResult is compared by its numeric value: 6 is
                ' Yes and 7 is No.
                sResult = XtraMessageBox.Show("", ClsAppLib.GetAppName() + " - " + Text, MessageBoxButtons.YesNo, MessageBoxIcon.Question)
                If sResult = 6 Then
                    CommonFn.LD_ClearControls(Me)
                    CommonFn.LD_EnableChange(Me, False)
                    ' Reverses edit mode: CLOSE is hidden and the other items are shown again.
                    For Each iMenu In Me.brMainMenu.Items
                        If iMenu.ToString = ClsAppLib.CLOSE Then
                            iMenu.Visible = False
                        Else
                            iMenu.Visible = True
                        End If
                    Next
                    grconSIPclientdet.DataSource = Nothing
                ElseIf sResult = 7 Then
                    Exit Sub
                End If
            End If
        Catch ex As Exception
            ClsAppLib.ShowError(ex, Me)
        End Try
    End Sub

#End Region


#Region "Toolbar Click Events"
    Private Sub LD_edit() Handles Me.EditClick
        Try
            ' And binds tighter than Or, so this reads: first-line users may edit only when the
            ' status is AUTHORIZE or CONFIRM, and second-line users may always edit. And/Or do not
            ' short-circuit, so every operand is evaluated.
            If ((ClsAppLib.SECONDLINEAUTHUSER) = ClsAppLib.AuthUserLevel.FirstLine And (cmbSIPstatus.Text = "AUTHORIZE") Or (ClsAppLib.SECONDLINEAUTHUSER) = ClsAppLib.AuthUserLevel.FirstLine And (cmbSIPstatus.Text = "CONFIRM") Or (ClsAppLib.SECONDLINEAUTHUSER) = ClsAppLib.AuthUserLevel.SecondLine) Then
                If Not ClsAppLib.ValidateUserRights("", "") Then Exit Sub
                ' Marks the form as in edit mode; LD_Save clears or keeps this depending on the
                ' answer to its prompt.
                sSIPrefno = ClsAppLib.NEW_BTN
                CommonFn.LD_EnableChange(Me, True)
                ToolBar.LD_EnableDisableToolBar(brMainMenu, ClsAppLib.NEW_BTN)
                For Each iMenu In Me.brMainMenu.Items
                    If iMenu.ToString = ClsAppLib.CLOSE Then
                        iMenu.Visible = True
                    Else
                        iMenu.Visible = False
                    End If
                Next


                ctxtSIPrefno.Enabled = False
                ' Only second-line users may change the status; first-line users keep the loaded
                ' value.
                If ClsAppLib.SECONDLINEAUTHUSER = ClsAppLib.AuthUserLevel.SecondLine Then
                    cmbSIPstatus.Enabled = True
                Else
                    cmbSIPstatus.Enabled = False
                End If

                ' Client identity fields stay read-only even in edit mode.
                ctxtBranchname.Enabled = False
                ctxtUCCcode.Enabled = False
                ctxtClientname.Enabled = False
                ctxtBranchregion.Enabled = False

            End If
        Catch ex As Exception
            ClsAppLib.ShowError(ex, Me)
        End Try
    End Sub

    Private Sub LD_close() Handles Me.CloseClick
        Try
            If (XtraMessageBox.Show(LookupDataAccess.GetErrorMessage("ATCL059", Data_Base.Message_Type), ClsAppLib.GetAppName() + " - " + Text, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes) Then
                ' Re-enabling the main menu entry lets the form be opened again after this
                ' instance closes.
                bIsMouseSelection = True
                bChkEdit = True
                frmMain.mnuSIPclientDetails.Enabled = True
                CommonFn = Nothing
                ToolBar = Nothing
                dtClientSIPdetails = Nothing
                MyBase.Close()
            End If
        Catch ex As Exception
            ClsAppLib.ShowError(ex, Me)
        End Try
    End Sub

    Private Sub LD_Save() Handles Me.SaveClick
        Try
            Dim dr As String
            Dim iRow As Integer
            Dim ErrorMsg As String
            Dim xAryAuthorize As ArrayList

            With grvwSIPclientDet
                For iRow = 0 To .RowCount - 1
                    ' Rows with a blank NSESCRIPCODE are skipped; any other row needs a trigger
                    ' date that is neither blank nor zero. For example, a row with TRIGGER_DATE 0
                    ' stops the save before anything is written. CDbl throws on a non-numeric
                    ' value, which ends in the catch below.
                    If Not ((.GetRowCellValue(iRow, "NSESCRIPCODE")).ToString.Trim = "") Then
                        If ((.GetRowCellValue(iRow, "TRIGGER_DATE")).ToString.Trim = ClsAppLib.EMPTY_STRING OrElse CDbl((.GetRowCellValue(iRow, "TRIGGER_DATE")).ToString.Trim) = 0) Then
                            Dim drTrigger As DialogResult = XtraMessageBox.Show("Enter Trigger Date", ClsAppLib.EMPTY_STRING)
                            Exit Sub
                        End If
                    End If
                Next
            End With
            ' A first-line user's AUTHORIZE is downgraded to CONFIRM before the data is written.
            If (ClsAppLib.SECONDLINEAUTHUSER = ClsAppLib.AuthUserLevel.FirstLine) And (cmbSIPstatus.Text = "AUTHORIZE") Then
                cmbSIPstatus.Text = "CONFIRM"
            End If

            ' Runs before the confirmation prompt, so the grid update happens whichever button is
            ' chosen.
            Call LD_grvwSIPUpdateData()
            dr = XtraMessageBox.Show(LookupDataAccess.GetErrorMessage("ATCL056", Data_Base.Message_Type), ClsAppLib.GetAppName() + " - " + Text, MessageBoxButtons.YesNoCancel)

            ' dr holds the DialogResult as a string: 6 is Yes, 7 is No, 2 is Cancel.
            If dr = 6 Then
                If Not (ClsAppLib.ValidateAuthorization(ClsAppLib.iTrueValue, sSIPstatus)) Then Exit Sub

                ' Labelled audit lines passed to sAuthorizeTrans with code 505; the first entry is
                ' left empty.
                xAryAuthorize = New ArrayList
                With xAryAuthorize
                    .Add(ClsAppLib.EMPTY_STRING)
                    .Add("Date: " + sSIPrefno)
                    .Add("User: " + CStr(ClsAppLib.glbUserID))
                    .Add("SIPref no: " + ctxtSIPrefno.Text.Trim)
                    .Add("Ucc code: " + ctxtUCCcode.Text.Trim)
                    .Add("Status: " + cmbSIPstatus.Text.Trim)
                    .Add("Client name: " + ctxtClientname.Text.Trim)
                    .Add("Branch name: " + ctxtBranchname.Text.Trim)
                    .Add("Branch Region " + ctxtBranchregion.Text.Trim)
                    .Add("From Date: " + dPeriodfrom.Text.ToString.Trim)
                    .Add("To Date: " + dPeriodTo.Text.ToString.Trim)
                    .Add("Trigger Date: " & leTriggerDate.EditValue)
                    .Add("Frequancy: " + ctxtFreqauncy.Text.Trim)
                    .Add("Authorize status: " + ctxtAuthoStatus.Text.Trim)
                    .Add("Authorize User: " + ctxtAuthoUser.Text.Trim)
                    .Add("document no: " & ClsAppLib.iMaxCode)
                    .Add("authorize as: " + sSIPstatus)
                    .Add("Tanure : " + ctxtTenure.Text)
                End With

                'Authorizing the transaction
                ErrorMsg = ErrorAuthorization.sAuthorizeTrans("505", xAryAuthorize, ClsAppLib.glbUsername, ClsAppLib.glbBranchCode, ClsAppLib.glbCompanyCode(0), 1)
                ' The result starts with a two-letter status, where SC means success, and the rest
                ' is the message shown. On failure the method exits with the form still in edit
                ' mode.
                If Not (ErrorMsg.Substring(0, 2) = "SC") Then
                    XtraMessageBox.Show(ErrorMsg.Substring(2), ClsAppLib.GetAppName() + " - " + Text, MessageBoxButtons.OK)
                    Exit Sub
                Else
                    XtraMessageBox.Show(ErrorMsg.Substring(2), ClsAppLib.GetAppName() + " - " + Text, MessageBoxButtons.OK)
                End If

                'Disabling Save & Edit Button and enable all other buttons
                ToolBar.LD_EnableDisableToolBar(brMainMenu, ClsAppLib.CLOSE)
                ' After success the form goes back to read-only, with the toolbar in its close
                ' state.
                CommonFn.LD_EnableChange(Me, False)
                sSIPrefno = ""

            ElseIf dr = 7 Then

                ' No keeps the form in edit mode so the user can go on changing values.
                sSIPrefno = ClsAppLib.NEW_BTN
                CommonFn.LD_EnableChange(Me, True)


            ElseIf (dr = 2) Then
                ' Cancel leaves edit mode without clearing the fields and restores the menu as
                ' Escape does.
                Me.sSIPrefno = ""
                CommonFn.LD_EnableChange(Me, False)
                For Each iMenu In Me.brMainMenu.Items
                    If iMenu.ToString = ClsAppLib.CLOSE Then
                        iMenu.Visible = False
                    Else
                        iMenu.Visible = True
                    End If
                Next
            End If

        Catch ex As Exception
            ClsAppLib.ShowError(ex, Me)

        End Try
    End Sub
#End Region


End Class
