' Maps a beneficiary DP ID to an exchange, firm and branch (or to every branch) and saves the
' mapping through a stored procedure. The exchange, firm and branch lookups each load their list
' from a linked-database query when their handle is first created. Choosing a firm reloads the DP
' ID lookup with only that firm's rows, and validating a DP ID fills the DP code box from that
' row's combined key. Save checks the required fields, then sends them with the financial year and
' user credentials to the procedure and shows its reply. Option Compare Text makes the "=" string
' checks below ignore case.
Option Compare Text
Option Explicit On

Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports System.ComponentModel


Public Class FrmbeneficiaryIDmapping
    Private IsExiting As Boolean
    ''' <summary>
    ''' Shared helper used here to clear every control on the form and to disable the window's close
    ''' button.
    ''' </summary>
    Private moLdcommFunc As New LDcommonFunctions
    Private mCucat As String
    Private moDataTable As DataTable = New DataTable

    ''' <summary>
    ''' Escape clears the form after a confirmation. Ctrl+S and Ctrl+X call PerformClick on the
    ''' buttons, so they ask the same questions and run the same checks as a mouse click.
    ''' </summary>
    Private Sub FrmbeneficiaryIDmapping_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            If XtraMessageBox.Show("Do You Want to Clear ?", Me.Text, MessageBoxButtons.YesNo) = System.Windows.Forms.DialogResult.Yes Then
                moLdcommFunc.LD_ClearControls(Me)
                ' Re-ticking the box after the clear fires CheckStateChanged, which disables the
                ' branch lookup and empties it, so the form returns to its "all branches" state.
                chkEntireBranchCode.Checked = True
                leExchange.Focus()
            End If
        ElseIf e.KeyCode = Keys.S And e.Control = True Then
            btnSave.PerformClick()
        ElseIf e.KeyCode = Keys.X And e.Control = True Then
            btnExit.PerformClick()
        End If
    End Sub

    ''' <summary>
    ''' The branch lookup starts disabled to match the ticked entire-branch box. The DP ID value is
    ''' set to an empty string because the save and validating checks compare it with "".
    ''' </summary>
    Private Sub FrmbeneficiaryIDmapping_Load(sender As Object, e As EventArgs) Handles Me.Load
        lebranchcode.Enabled = False
        chkEntireBranchCode.Checked = True
        leExchange.Focus()
        ' Disabling the close button leaves the Exit button, or Ctrl+X, as the way out, and that
        ' path re-enables the menu entry.
        moLdcommFunc.LD_DisableCloseButton(Me.Handle)
        moLdcommFunc.LD_ClearControls(Me)
        leGrDpId.EditValue = ""
    End Sub


    Private Sub btnExit_Click(sender As Object, e As EventArgs) Handles btnExit.Click
        If XtraMessageBox.Show("Do You Want To Exit", "ZENSATRO - " + Me.Text, MessageBoxButtons.YesNo) = System.Windows.Forms.DialogResult.Yes Then
            IsExiting = True
            ' Re-enables the menu entry that opens this form before the form closes.
            With My.Forms.frmMenu
                .mnuBeneficiaryIDMapping.Enabled = True
            End With
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' While the box is ticked, no single branch can be chosen, and any earlier choice is cleared
    ''' so it cannot reach the save.
    ''' </summary>
    Private Sub chkEntireBranchCode_CheckStateChanged(sender As Object, e As EventArgs) Handles chkEntireBranchCode.CheckStateChanged
        If chkEntireBranchCode.CheckState = CheckState.Checked Then
            lebranchcode.Enabled = False
            lebranchcode.EditValue = ""
        Else
            lebranchcode.Enabled = True
        End If
    End Sub
    ''' <summary>
    ''' The save question is asked first and its answer is kept. Validation then runs in order:
    ''' exchange, firm, DP ID, then branch if the entire-branch box is not ticked. The first empty
    ''' field shows a message, takes focus and ends the method, so the procedure is called only when
    ''' every check passes and the answer was Yes.
    ''' </summary>
    Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click
        Dim lsSaveMsg As String = CStr(XtraMessageBox.Show("Do You Want To Save", "ZENSATRO - " + Me.Text, MessageBoxButtons.YesNoCancel))
        If leExchange.EditValue = "" Then
            XtraMessageBox.Show("Please sele Exchange", "ZENSATRO - " + Me.Text, MessageBoxButtons.OK)
            leExchange.Focus()
            Exit Sub
        ElseIf lefirm.EditValue = "" Then
            XtraMessageBox.Show("Please Select Firm", "ZENSATRO - " + Me.Text, MessageBoxButtons.OK)
            lefirm.Focus()
            Exit Sub
        ElseIf leGrDpId.EditValue = "" Then
            XtraMessageBox.Show("Please select Dp ID", "ZENSATRO - " + Me.Text, MessageBoxButtons.OK)
            leGrDpId.Focus()
            Exit Sub
        ElseIf chkEntireBranchCode.Checked = False AndAlso Convert.ToString(lebranchcode.EditValue).Trim = "" Then
            XtraMessageBox.Show("Please Select Branch Code", "ZENSATRO - " + Me.Text, MessageBoxButtons.OK)
            lebranchcode.Focus()
            Exit Sub
        Else
            If lsSaveMsg = MsgBoxResult.Yes Then
                WaitForm.Instance("Loading...", Me) = True
                If lsSaveMsg = MsgBoxResult.Yes Then
                    Dim moDstemp As DataTable = New DataTable
                    Dim lsReturnfrom_Proc As String = ""
                    Dim laList As ArrayList = New ArrayList
                    ' Each entry joins a parameter name and markers with ¥, and the form value
                    ' comes last. The first entry carries no value. With entire-branch ticked, the
                    ' branch value is a single space rather than a code.
                    With laList
                        .Add("oresult¥o¥c¥")
                        .Add("icFirmnumber¥I¥C¥" & lefirm.EditValue.Trim)
                        .Add("icFinancialyear¥I¥C¥" & gcFinancialyear)
                        If chkEntireBranchCode.Checked = True Then
                            .Add("icBrcode¥I¥C¥ ")
                        Else
                            .Add("icBrcode¥I¥C¥" & lebranchcode.EditValue.Trim)
                        End If
                        .Add("icExchcode¥I¥C¥" & leExchange.EditValue.Trim)
                        ' The DP code comes from the text box filled in leGrDpId_Validating. The
                        ' DP ID uses the lookup's display text, not its combined value member.
                        .Add("icDpcode¥I¥C¥" & ctxtDpCode.Text.Trim)
                        .Add("icDpid¥I¥C¥" & leGrDpId.Text.Trim)


                    End With
                    ' The wait form is hidden right after the call returns, before any reply
                    ' message is shown.
                    lsReturnfrom_Proc = CStr(ModDataCall.LD_ExecProcedure("ZENSATRO.sp_benidmappingccm", laList, gcUserId, gcUserPass, gcDataString(0), 1))
                    WaitForm.Instance("Loading...", Nothing) = False
                    ' The first two characters of the reply are a status. If they are not "99",
                    ' the text before the first "~" is shown without those two characters: "01Bad
                    ' firm~x" shows "Bad firm". If they are "99", the whole reply is shown from
                    ' its third character: "99Saved" shows "Saved".
                    Dim laValue() As String = Split(lsReturnfrom_Proc, "~")
                    If lsReturnfrom_Proc.Substring(0, 2) <> "99" Then
                        XtraMessageBox.Show(laValue(0).Substring(2), "ZENSATRO - " + Me.Text, MessageBoxButtons.OK)
                        Exit Sub
                    End If
                    XtraMessageBox.Show(lsReturnfrom_Proc.Substring(2), "ZENSATRO - " + Me.Text, MessageBoxButtons.OK)

                    WaitForm.Instance("Loading...", Nothing) = False

                ElseIf lsSaveMsg = MsgBoxResult.No Then
                    Exit Sub
                End If

            End If
        End If
    End Sub

    ''' <summary>
    ''' Runs when the lookup's handle is created. The DataSource check fills it only once, so a
    ''' re-created handle does not add the Firm Number column a second time.
    ''' </summary>
    Private Sub cmbfirm_HandleCreated(sender As Object, e As EventArgs) Handles lefirm.HandleCreated
        Try
            Dim lsSql As String = ""
            Dim lserrhand As String = ""
            With lefirm
                If .Properties.DataSource Is Nothing Then
                    lsSql = lsSql + "select distinct CFIRMNUMBER from ldbo.tblbeneficiarymaster@cmldlink"
                    .Properties.DataSource = ModDataCall.LD_DataTable(lsSql, gcUserId, gcUserPass, gcDataString(0), lserrhand).DefaultView
                    .Properties.Columns.Add(New LookUpColumnInfo("CFIRMNUMBER", 20, "Firm Number"))
                    .Properties.DisplayMember = "CFIRMNUMBER"
                    .Properties.ValueMember = "CFIRMNUMBER"
                    .Properties.ShowPopupShadow = False
                    .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                    .SelectedText = 0
                End If

            End With
        Catch ex As Exception
            Call CatchOperations(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Runs each time the firm lookup is validated, so the DP ID list always matches the current
    ''' firm. Single quotes in the firm value are doubled before it goes into the SQL text. The
    ''' value member BENDPIDCODE is the trimmed DP ID followed by the trimmed DP code.
    ''' </summary>
    Private Sub lefirm_Validating(sender As Object, e As CancelEventArgs) Handles lefirm.Validating
        Try
            Dim lsSql As String = ""

            Dim lserrhand As String = ""
            With leGrDpId
                lsSql = lsSql + "select CFIRMNUMBER as " + Chr(34) + "Firm Number" + Chr(34) + ",CBENDPID as " + Chr(34) + "Dp ID" + Chr(34) + ",CBENDPCODE as " + Chr(34) + "Dp Code" + Chr(34) + ",trim(CBENDPID)||trim(CBENDPCODE) as " + Chr(34) + "BENDPIDCODE" + Chr(34) + ",CDESCRIPTION as " + Chr(34) + "Description" + Chr(34) + ","
                lsSql = lsSql + "CMARGINACCOUNT as " + Chr(34) + "Margin Account" + Chr(34) + ",CSEGMENT as " + Chr(34) + "Segment" + Chr(34) + ",NPRODUCTCODE as " + Chr(34) + "Product Code" + Chr(34) + ",NNBFCAPPROVEDSCRIPS as " + Chr(34) + "Approved Script" + Chr(34) + ","
                lsSql = lsSql + "CMARGINEXCHANGE as " + Chr(34) + "Exchange" + Chr(34) + ",NPLEDGEACCOUNT as " + Chr(34) + "Pledge Account" + Chr(34) + "  from ldbo.tblbeneficiarymaster@cmldlink"
                lsSql = lsSql + " where CFIRMNUMBER in ('" + Convert.ToString(lefirm.EditValue).Replace("'", "''") + "') order by CFIRMNUMBER"
                .Properties.DataSource = ModDataCall.LD_DataTable(lsSql, gcUserId, gcUserPass, gcDataString(0), lserrhand).DefaultView
                .Properties.DisplayMember = "Dp ID"
                .Properties.ValueMember = "BENDPIDCODE"
                .Properties.ShowPopupShadow = False
                .SelectedText = 0

            End With
        Catch ex As Exception
            Call CatchOperations(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Filled once, like the firm lookup, with the distinct margin exchanges from the beneficiary
    ''' master.
    ''' </summary>
    Private Sub leExchange_HandleCreated(sender As Object, e As EventArgs) Handles leExchange.HandleCreated
        Try
            Dim lsSql As String = ""
            Dim lserrhand As String = ""
            With leExchange
                If .Properties.DataSource Is Nothing Then
                    lsSql = lsSql + "select DISTINCT CMARGINEXCHANGE from ldbo.tblbeneficiarymaster@cmldlink"
                    .Properties.DataSource = ModDataCall.LD_DataTable(lsSql, gcUserId, gcUserPass, gcDataString(0), lserrhand).DefaultView
                    .Properties.Columns.Add(New LookUpColumnInfo("CMARGINEXCHANGE", 20, "Exchange"))
                    .Properties.DisplayMember = "CMARGINEXCHANGE"
                    .Properties.ValueMember = "CMARGINEXCHANGE"
                    .Properties.ShowPopupShadow = False
                    .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                    .SelectedText = 0
                End If

            End With
        Catch ex As Exception
            Call CatchOperations(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' An empty DP ID skips this check, so focus can leave the box before a value is chosen. Save
    ''' still rejects the empty value.
    ''' </summary>
    Private Sub leGrDpId_Validating(sender As Object, e As CancelEventArgs) Handles leGrDpId.Validating
        If leGrDpId.EditValue = "" Then
            Exit Sub
        End If
        Dim lsdr As Object
        lsdr = leGrDpId.GetSelectedDataRow()
        ' BENDPIDCODE is trim(CBENDPID)||trim(CBENDPCODE). Only a 16-character key is split:
        ' Substring(8, 8) takes characters 9 to 16 as the DP code. Any other length shows a
        ' message, clears the DP code and keeps focus in the Dp ID box.
        If lsdr IsNot Nothing AndAlso lsdr("BENDPIDCODE").ToString.Length = 16 Then
            ctxtDpCode.Text = leGrDpId.GetSelectedDataRow()("BENDPIDCODE").ToString.Substring(8, 8)
        Else
            ctxtDpCode.Text = ""
            e.Cancel = True
            XtraMessageBox.Show("Invalid DP Details", Me.Text)
            leGrDpId.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Filled once with the distinct branch codes. The box stays disabled until the entire-branch
    ''' box is unticked.
    ''' </summary>
    Private Sub lebranchcode_HandleCreated(sender As Object, e As EventArgs) Handles lebranchcode.HandleCreated
        Try
            Dim lsSql As String = ""
            Dim lserrhand As String = ""
            With lebranchcode
                If .Properties.DataSource Is Nothing Then
                    lsSql = lsSql + "select DISTINCT BRANCHCODE from ldbo.branchho@cmldlink"
                    .Properties.DataSource = ModDataCall.LD_DataTable(lsSql, gcUserId, gcUserPass, gcDataString(0), lserrhand).DefaultView
                    .Properties.Columns.Add(New LookUpColumnInfo("BRANCHCODE", 20, "Branch Code"))
                    .Properties.DisplayMember = "BRANCHCODE"
                    .Properties.ValueMember = "BRANCHCODE"
                    .Properties.ShowPopupShadow = False
                    .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                    .SelectedText = 0
                End If
            End With
        Catch ex As Exception
            Call CatchOperations(ex, Me)
        End Try
    End Sub

End Class
