' These handlers drive the card's two form events. The refresh handler switches the form back to
' browse state and reloads the display for the current navigation mode. The save handler removes
' grid rows with no segment code and asks the user to confirm. On Yes it writes the card through
' DAL_SQLCall and, when requested, makes a second call listing the checked transaction codes, then
' reloads through LoadSAL. The fields below are shared by both handlers: the refresh clears the
' altered id that the save later sends. Option Compare Text makes every string comparison here
' case-insensitive.
Option Compare Text

Imports DevExpress.Utils
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.Utils.Menu
Imports System.Data.OleDb

Partial Public Class frmDpDetailsMaster
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

    'Common functions object
    Dim objLdCommonFunctions As LDcommonFunctions

    ''' <summary>
    ''' Cleared on every refresh and sent as the second item of the insert list; concatenating with
    ''' "" turns Nothing into an empty string.
    ''' </summary>
    Dim cMasterAlteredId As String
    ''' <summary>
    ''' Sent as the dpid_nbr key in both the insert call and the fee call.
    ''' </summary>
    Dim dpflapweeknbr As Integer
    ''' <summary>
    ''' Passed to the change audit and included in the insert list.
    ''' </summary>
    Dim cPurpose As String
    ''' <summary>
    ''' Passed to ProcFillDisplay so a refresh reloads in the same navigation mode.
    ''' </summary>
    Dim cNavMode As String

#Region "updatechanged state"

    ''' <summary>
    ''' Runs on RefreshDpDetails to make the form read-only, reset the menu and redisplay the data.
    ''' </summary>
    Private Sub frmDpDetailsMaster_ERDM() Handles Me.RefreshDpDetails

        Try

            ' The wait form is closed on both the success path and the error path, so it never
            ' stays on screen after a failure.
            WaitForm.Instance(GlobalVariables.GBLCON_COMPONENTS, Me) = True

            cMasterAlteredId = ""

            objLdCommonFunctions.LD_EnableChange(Me, False)

            ' Only the Edit item is disabled and every other menu item is enabled; under Option
            ' Compare Text the caption match ignores case.
            For Each e As Object In brMainMenu.Items
                If e.Caption = GlobalVariables.GBLCON_EDIT Then
                    e.Enabled = False
                Else
                    e.Enabled = True
                End If
            Next

            EnableERDControls()

            DNFillDisplay.Enabled = True

            ProcFillDisplay(cNavMode)

            WaitForm.Instance("", Nothing) = False

        Catch exp As Exception

            WaitForm.Instance("", Nothing) = False

            GlobalVariables.FormatErrorMessage(exp, Me)

        End Try

    End Sub

#End Region

#Region "Savechanges"

    ''' <summary>
    ''' Runs on SaveDpDetails to validate, confirm and persist the card.
    ''' </summary>
    Private Sub frmDpDetailsMaster_SaveChanges() Handles Me.SaveDpDetails

        Dim ceoddiagnosticmsg As String
        Dim x As Integer
        Dim y As Integer
        Dim rowString As String
        Dim cSQLCaller As String

        Try

            ' Commit the value in the active cell editor to its row before the grid is read.
            grVwdpdetails.CloseEditor()

            With grVwdpdetails

                ' Rows are walked from last to first because deleting a row shifts the rows after
                ' it. For example, with three rows where rows 1 and 2 are blank, x=2 deletes row
                ' 2, x=1 deletes row 1, and row 0 is kept.
                For x = .RowCount - 1 To 0 Step -1

                    '-Get the string from field coloumn, and delete the row when it is empty

                    rowString = grVwdpdetails.GetRowCellValue(x, "SegmentCode").ToString

                    If rowString = "" Then

                        grVwdpdetails.DeleteRow(x)

                    End If

                Next

            End With

            For y = 0 To grVwdpdetails.RowCount - 1
                If grVwdpdetails.GetRowCellValue(y, grVwdpdetails.Columns("")).ToString.Trim = "" And grVwdpdetails.GetRowCellValue(y, grVwdpdetails.Columns("")).ToString.Trim = "" Then
                    XtraMessageBox.Show("")
                    Exit Sub
                End If
            Next

            CheckBoxesAreChecked()

            ' The reply is stored as a string and compared with the VB constants. Yes saves, No
            ' leaves without reloading, and Cancel only calls LoadSAL.
            ceoddiagnosticmsg = XtraMessageBox.Show("Save changes made to this card ?", "NORTHWIND " & Text, MessageBoxButtons.YesNoCancel)

            If ceoddiagnosticmsg = vbYes Then 'Save

                ' If the audit fails, the save stops before any database call.
                If GlobalVariables.UpdateChangeAudit(GlobalVariables.GBLS_LoginUser, cPurpose) = False Then
                    Exit Sub
                End If

                Dim arrlstDpDetailsInsert As New ArrayList

                With arrlstDpDetailsInsert
                    .Add(GlobalVariables.GBLCON_LDINSERT)
                    .Add("" & cMasterAlteredId)
                    .Add(GlobalVariables.GBLCON_PREFIX & "clientcode=" & ctxtclientcode.Text.ToString.Trim)
                    .Add(GlobalVariables.GBLCON_PREFIX & "dpid_nbr=" & CStr(dpflapweeknbr))
                    .Add(GlobalVariables.GBLCON_PREFIX & "sb_firmcode=" & leFirm.EditValue.ToString)
                    .Add("" & cPurpose)
                    .Add("" & GlobalVariables.GBLS_UserCode)
                    .Add("" & ctxtdpcode.Text.ToString.Trim)
                    .Add("" & ctxtdpid.Text.ToString.Trim)
                    .Add("" & ctxtbeneficiaryac.Text.ToString.Trim)
                    .Add("" & ctxtlduserdefinedremarks.Text.ToString.Trim)
                End With

                ' The insert list holds the command constant, the altered id, three prefixed
                ' key=value pairs, the purpose, the user code and four trimmed text boxes.
                cSQLCaller = DAL_SQLCall("", arrlstDpDetailsInsert, GlobalVariables.GBLCallerRuntime_DLL, GlobalVariables.GBLCON_LDCCMDB, GlobalVariables.GBLN_OracleTransaction(0), 1)

                ' The first two characters of the result are the status code and the rest is the
                ' message. A result shorter than two characters makes Substring throw, and the
                ' catch block reports it.
                If cSQLCaller.Substring(0, 2) <> GlobalVariables.GBLCON_SUCCESS Then

                    XtraMessageBox.Show(cSQLCaller.Substring(2), "NORTHWIND " & Text, MessageBoxButtons.OK)

                    Exit Sub

                End If

                XtraMessageBox.Show(cSQLCaller.Substring(2), "NORTHWIND " & Text, MessageBoxButtons.OK)

                ' The second call is made only when the default DP change box is checked.
                If chkDefaultDPChange.CheckState = CheckState.Checked Then

                    Dim arrlstDpFees As New ArrayList
                    Dim CFamount As String = ""
                    Dim iFocused As Integer

                    '-- If multiple go through rows and collect documents

                    iFocused = grVwdpdetails.LocateByValue("ItemChecked", 1D)

                    If iFocused < 0 Then
                        Dim Dr As DialogResult
                        Dr = XtraMessageBox.Show("You must Select at least ONE Collection", Text)
                        Exit Sub
                    End If

                    If grVwdpdetails.GetRowCellValue(iFocused, "ItemChecked") = 1 Then
                        With grVwdpdetails
                            ' The loop reuses iFocused as its counter and builds a
                            ' comma-terminated list. For example, checked rows with codes A and C
                            ' give "A,C,".
                            For iFocused = 0 To .RowCount - 1
                                If .GetRowCellValue(iFocused, "ItemChecked") = 1 Then
                                    CFamount = CFamount & (.GetRowCellValue(iFocused, "transactioncode").ToString) + ","
                                End If
                            Next
                        End With
                    End If

                    With arrlstDpFees
                        .Add("")
                        .Add(GlobalVariables.GBLCON_PREFIX & "dpid_nbr=" & CStr(dpflapweeknbr))
                        .Add(GlobalVariables.GBLCON_PREFIX & "transactioncode=" & CStr(CFamount))
                        .Add(GlobalVariables.GBLCON_PREFIX & "sb_firmcode=" & leFirm.EditValue.ToString)
                    End With

                    ' This call uses the same transaction entry as the insert.
                    cSQLCaller = DAL_SQLCall("", arrlstDpFees, GlobalVariables.GBLCallerRuntime_DLL, GlobalVariables.GBLCON_LDCCMDB, GlobalVariables.GBLN_OracleTransaction(0), 1)

                    If cSQLCaller.Substring(0, 2) <> GlobalVariables.GBLCON_SUCCESS Then

                        XtraMessageBox.Show(cSQLCaller.Substring(2), "NORTHWIND " & Text, MessageBoxButtons.OK)

                        Exit Sub

                    End If

                    XtraMessageBox.Show(cSQLCaller.Substring(2), "NORTHWIND " & Text, MessageBoxButtons.OK)

                    arrlstDpFees.Clear()

                End If

                ' The list is cleared and the display reloaded only after the insert, and any fee
                ' call, succeeds.
                arrlstDpDetailsInsert.Clear()

                LoadSAL()

            ElseIf ceoddiagnosticmsg = vbNo Then

                Exit Sub

            ElseIf ceoddiagnosticmsg = vbCancel Then 'Cancel

                LoadSAL()

            End If

        Catch exp As Exception

            ' Any error is shown through the shared formatter; this handler never opens a wait
            ' form, so there is none to close.
            GlobalVariables.FormatErrorMessage(exp, Me)

        End Try

    End Sub

#End Region

End Class
