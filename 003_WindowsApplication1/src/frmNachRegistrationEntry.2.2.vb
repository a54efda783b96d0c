' Drives a DevExpress entry form for NACH registration records, with toolbar events (add, browse,
' edit, exit) raised by the base form and handled here. Add mode clears the controls, tags the
' form with mCucat "I" and fills the utility and sponsor bank codes from the parameter table.
' Browse loads a chosen record through showClientDetails, and edit mode tags "U" and unlocks the
' mandate fields unless the status is "Verify". The form can close only after frmExit sets
' mbFormClose, because FormClosing cancels every other close. With Option Compare Text, string
' comparisons such as "Verify" or "Exit" ignore case.
Option Compare Text
Imports System.ComponentModel
Imports DevExpress.LookAndFeel
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository

Partial Public Class frmNachRegistrationEntry
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Shared toolbar helper; add and edit pass brMainMenu to it, and frmExit sets it to Nothing
    ''' just before the form closes.
    ''' </summary>
    Dim moLDToolBar As LDToolBar = New LDToolBar
    Dim moDataTable As DataTable = New DataTable
    Dim moblanktable As DataTable = New DataTable
    Dim moLdcommFunc As LDcommonFunctions = New LDcommonFunctions
    Dim movalidate As clsValidate = New clsValidate
    ''' <summary>
    ''' Mode flag: set to "I" when a new record is started and to "U" when editing begins.
    ''' </summary>
    Dim mCucat As String = ""

    Sub New()
        ' This call is required by the designer.
        WaitForm.Instance("Loading...", Me) = True '### Loading
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    ''' <summary>
    ''' Any close that does not come through a confirmed frmExit is cancelled here, so the window's
    ''' close button does nothing until mbFormClose is True.
    ''' </summary>
    Private Sub frmNachRegistrationEntry_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing
        Try
            If Not mbFormClose Then ''if exit button not click
                e.Cancel = True

            End If
            ' Runs on every close attempt, cancelled or not.
            SetWorkingSet()
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Lowers the process's max and min working set by one byte each; any failure is swallowed so a
    ''' close attempt is never disturbed.
    ''' </summary>
    Sub SetWorkingSet()
        Try

            'evaluating our current process  
            Dim prInCurrentProcess As Process = Process.GetCurrentProcess()

            'Here the Max and Min working set sizes are decremented by 1 byte 
            'to make sure that Operating system does not forbids it 
            'from decrementing these values on its own 
            prInCurrentProcess.MaxWorkingSet = CType(CInt(prInCurrentProcess.MaxWorkingSet) - 1, IntPtr)
            prInCurrentProcess.MinWorkingSet = CType(CInt(prInCurrentProcess.MinWorkingSet) - 1, IntPtr)
        Catch ex As Exception
        End Try

    End Sub

    Private Sub frmNachRegistrationEntry_frmAdd() Handles Me.frmAdd
        Dim strquery, strbanlist As String
        Dim dT As DataTable
        Try
            strquery = String.Empty
            strbanlist = String.Empty

            ' Clearing runs first, so the defaults and parameter values set below are not wiped.
            moLdcommFunc.LD_ClearControls(Me)
            mCucat = "I"

            LD_ReadOnly_new(Me, False)

            moLDToolBar.LD_EnableDisableToolBar(brMainMenu, "New")

            ' Exit is disabled on top of the "New" toolbar state, so while adding, the form can be
            ' left only once the toolbar is reset.
            For Each oMenu In brMainMenu.Items

                If oMenu.name = "Exit" Then
                    oMenu.enabled = False
                End If

            Next

            'assign default values to the variable
            ddpstartdate.DateTime = Date.Today
            ddpenddate.DateTime = Date.Today
            dModdate.Properties.ReadOnly = True
            ' Shows only the date part of today's date, written in the current culture's short
            ' date format, such as dd/MM/yyyy.
            dModdate.Text = Date.Today().ToShortDateString()
            ctxtUCC.Focus()
            CboStatus.Text = "Active"
            strquery = ""
            strquery = "SELECT CUSERNUMBERFORNACH,CSPONSORBANKCODE FROM TBLPARAMETER"
            ' Only the first row of TBLPARAMETER is used; if the table is empty, both code boxes
            ' stay as cleared above.
            dT = LD_DataTable(strquery, gcUserId, gcUserPass, gcDataString(0), strbanlist)
            If dT.Rows.Count > 0 Then
                ctxtUtilityCode.Text = dT.Rows(0)("CUSERNUMBERFORNACH").ToString.Trim()
                ctxtSponserBankCode.Text = dT.Rows(0)("CSPONSORBANKCODE").ToString.Trim()
            End If

        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    Private Sub frmNachRegistrationEntry_frmBrowse() Handles Me.frmBrowse
        Dim strquery As String
        Dim oform As New FrmCommonBrowse

        strquery = ""

        Dim strbanlist As String = ""
        Try
            strquery = ""
            ' The quoted aliases become the grid headers, and there are seven columns to match the
            ' seven widths in pcColWidth.
            strquery += "select  NCOMMONCLIENTNUMBER as ""Commom Client No"", CUCCCODE as ""UCC Code"", CCLIENTNAME as ""Client Name"", CBANKACHOLDERNAME as ""Bank A/C Holder Name"","
            strquery += " CUMRN as ""UMRN"" , CUTILITYCODE as ""  Utility Code"", CSTATUS as ""Status"" "
            strquery += " from tblnachregentry "
            strquery += " ORDER BY ""CUCCCODE"""

            With oform
                .pcBrowFormCap = "Browse : NACH Details"
                .pcColWidth = "100,200,150,100,100,100,100"
                .pcBrowQuery = strquery
                ' Must match the alias "Commom Client No" exactly, spelling included, because it
                ' names the column whose value comes back in pcBrowRetString.
                .pcBrowseInputString = "Commom Client No"
                .ShowDialog(Me)

            End With

            ' An empty return means nothing was chosen, so the form is left unchanged.
            If oform.pcBrowRetString = "" Then
                Exit Sub
            End If
            dModdate.Properties.ReadOnly = True
            dModdate.Text = Date.Today
            dModdate.Text = Date.Today().ToShortDateString()
            moLdcommFunc.LD_ClearControls(Me)

            ' The selected client number is passed on, and that routine fills the controls.
            showClientDetails(oform.pcBrowRetString)

        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Function to Validate all Input on save 
    ''' </summary>
    ''' <returns></returns>
    Private Function ValidateOnSave() As Boolean
        ' Every failed check leaves this False; only the final Else branch returns True, so the
        ' first failing field is the one reported.
        ValidateOnSave = False

        If ctxtemailid.Text.Trim = "" Then
            XtraMessageBox.Show("Please specify Email Id ", "NACH Mandatory Details")
        ElseIf ctxtphoneno.Text.Trim = "" Then
            XtraMessageBox.Show("Please specify Contact Number ", "NACH Mandatory Details")
        ElseIf leFrequency.Text.Trim = "" Then
            XtraMessageBox.Show("Frequency Can not be Empty")
            leFrequency.Focus()
        ElseIf ctxtAmount.Text.Trim = "" Then
            XtraMessageBox.Show("Amount Can not be Empty")
            ctxtAmount.Focus()
        ElseIf chkUntilcancel.Checked = False And ctxtNoOfinstallments.Text = "0" Then
            XtraMessageBox.Show("0 installments not allowed")
            ctxtNoOfinstallments.Focus()
        ElseIf leDebitType.Text.Trim = "" Then
            XtraMessageBox.Show("Debit Type Can not be Empty")
            leDebitType.Focus()
        ElseIf chkUntilcancel.Checked = False And ctxtNoOfinstallments.Text = "" Then
            XtraMessageBox.Show("No. of installment or Until cancel selection mandatory.")
            chkUntilcancel.Focus()

        Else
            ' Only head-office logins must give a remark when rejecting; Exit Function returns the
            ' False set at the start.
            If gLoginType = LoginType.HO Then
                If CboStatus.Text = "Reject" And ctxtRemark.Text = "" Then
                    XtraMessageBox.Show("Status remark is mandatory when Status is Reject.")
                    ctxtRemark.Focus()
                    Exit Function
                End If
            End If
            Return True
        End If

    End Function


    Private Sub frmNachRegistrationEntry_frmEdit() Handles Me.frmEdit
        Try
            Dim isVerified As Boolean
            mCucat = "U"
            moLdcommFunc.LD_EnableChange(Me, True)
            LD_ReadOnly_new(Me, True)

            ' A verified record stays locked; isVerified skips the field unlocking below.
            If CboStatus.Text = "Verify" Then
                DevExpress.XtraEditors.XtraMessageBox.Show("Record is Already Verified , Can Not Modify")
                For Each ooMenu In brMainMenu.Items
                    If ooMenu.name = "Add" Or ooMenu.name = "Save" Or ooMenu.name = "Find" Or ooMenu.name = "Browse" Or ooMenu.name = "Exit" Then
                        ooMenu.enabled = True
                    End If
                    ' Runs after the enable test in the same pass, so Save ends disabled while
                    ' Add, Find, Browse and Exit end enabled.
                    If ooMenu.name = "Save" Then
                        ooMenu.enabled = False
                    End If
                Next
                isVerified = True
            Else

                For Each oMenuss In brMainMenu.Items
                    ' The mirror case: all these are disabled and Save is then re-enabled, leaving
                    ' Save as the only way forward.
                    If oMenuss.name = "Add" Or oMenuss.name = "Save" Or oMenuss.name = "Find" Or oMenuss.name = "Edit" Or oMenuss.name = "Browse" Or oMenuss.name = "Exit" Then
                        oMenuss.enabled = False
                    End If
                    If oMenuss.name = "Save" Then
                        oMenuss.enabled = True
                    End If
                Next

            End If

            If Not isVerified Then
                ctxtAmount.Properties.ReadOnly = False
                leFrequency.Properties.ReadOnly = False
                ddpstartdate.Properties.ReadOnly = False
                ddpenddate.Properties.ReadOnly = False
                ctxtNoOfinstallments.Properties.ReadOnly = False
                chkUntilcancel.Properties.ReadOnly = False
                leDebitType.Properties.ReadOnly = False
                CboStatus.Properties.ReadOnly = False
                ctxtRemark.Properties.ReadOnly = False
                ' The modification date stays read-only and is set to today, shown as the current
                ' culture's short date.
                dModdate.Properties.ReadOnly = True
                dModdate.DateTime = Date.Today
                dModdate.Text = Date.Today().ToShortDateString()
            End If

            ' Applies in both branches, so branch users can never type a remark.
            If gLoginType = LoginType.Branch Then
                ctxtRemark.Enabled = False
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    Private Sub frmNachRegistrationEntry_frmExit() Handles Me.frmExit
        Try


            If XtraMessageBox.Show("Do You Want To Exit", "ZENSATRO -" & Me.Text, MessageBoxButtons.YesNo) = DialogResult.Yes Then
                IsExiting = True
                ' Setting this before Close lets FormClosing let the close through.
                mbFormClose = True
                ' Re-enables the main menu entries, including the one that opens this form.
                With frmMenu
                    .mnucompparameter.Enabled = True
                    .mnCompany.Enabled = True
                    .mnumandatory.Enabled = True
                    .mnuResetDisplay.Enabled = True
                    .MnuNACHRegEntry.Enabled = True
                End With
                moLdcommFunc = Nothing
                moLDToolBar = Nothing
                moDataTable = Nothing
                Me.Close()
            End If

        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

End Class
