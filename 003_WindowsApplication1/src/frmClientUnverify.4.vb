' Lets the user tick rows in the unverified-client grid, writes the ticked rows to a
' pipe-delimited file in the downloads folder, then sends a request naming that file to the server
' through Addcall and reloads the grid. The select-all checkbox sets the ColShow and ColCheck
' cells of every row and keeps the mncount total shown in the label. Exit re-enables the menu
' entries on frmMenu and drops the cached tables, while ClearForm resets the controls after the
' user confirms. Option Compare Text makes string comparisons in this file case-insensitive.
Option Compare Text

Imports DevExpress.XtraEditors
Imports DevExpress.Utils
Imports CCMService.Entity
Imports CCMService.Authentication
Imports CCMService.Common
Imports TORVEDOR
Imports TORVEDOR.LDcommonFunctions
Imports System.IO
Imports DevExpress.Utils.Printing
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Base
Imports System.ComponentModel

Partial Public Class frmClientUnverify
    Inherits DevExpress.XtraEditors.XtraForm

    Private objFunctions As LDcommonFunctions
    ''' <summary>
    ''' The select-all handler loops over this table's row count, so its rows are taken to match the
    ''' grid's row handles one for one.
    ''' </summary>
    Private dtbAllAcctType As DataTable
    Private dtbBackOffice As DataTable
    Private dtbCDSL As DataTable
    Private dtbNSDL As DataTable
    Private CurrentMode As Boolean
    ''' <summary>
    ''' Set to the function name when saving and sent to the server as the funcid entry.
    ''' </summary>
    Private flDisplay As String

    ''' <summary>
    ''' Trims the value and removes every pipe, so a field cannot add columns to the exported line;
    ''' for example " A|B " becomes "AB".
    ''' </summary>
    Private Function RestructureVersion(sg As Object) As String
        Return sg.ToString().Trim().Replace("|", "")
    End Function

    Private Sub cmdSave_Click(sender As System.Object, e As System.EventArgs) Handles cmdSave.Click
        Dim funcId As String = ""
        Dim intCheck As Integer = 0
        If grVwUnVerifyClient.RowCount = 0 Then
            Dim rpt_result1 As Windows.Forms.DialogResult = XtraMessageBox.Show("No data present.", "Client Master" + Me.Text, MessageBoxButtons.OK)
            Exit Sub
        End If
        ' Stops at the first row whose ColCheck is 1, because one ticked row is enough to allow
        ' saving.
        For i = 0 To grVwUnVerifyClient.RowCount - 1
            If grVwUnVerifyClient.GetRowCellValue(i, "ColCheck") = 1 Then
                intCheck = 1
                Exit For
            End If
        Next
        If intCheck = 0 Then
            Dim rpt_result1 As Windows.Forms.DialogResult = XtraMessageBox.Show("No data Selected to Save", "Client Master" + Me.Text, MessageBoxButtons.OK)
            Exit Sub
        End If
        Dim flName As String
        flName = "ClientUnverifyList.csv"
        flDisplay = "CLIENT UNVERIFIED LIST"

        Dim intResult As String
        ' The DialogResult is stored as its numeric text, for example "6" for Yes, so CDbl turns
        ' it back into a number to compare with MsgBoxResult. A No answer matches neither branch
        ' and ends the handler.
        intResult = XtraMessageBox.Show("Do you want to Save this data?", "Client Master" + Me.Text, MessageBoxButtons.YesNoCancel)

        If CDbl(intResult) = MsgBoxResult.Yes Then
            ActionAudit.Instance.RegisterAction(ActionAudit.UserAction.UnVerify, frmMenu.mnuClientUnverify)
            ' Append is False, so each save overwrites the previous file and uses the system
            ' default code page.
            Using objGCH As New StreamWriter(PCDriveLetter & "\BKOffice\Downloads\" & flName, False, System.Text.Encoding.Default)
            Dim RowViews As DataView = grVwUnVerifyClient.DataSource
            ' Keeps only the rows whose first column compares equal to True, using late-bound
            ' indexing on each row view.
            Dim filteredRowViews = From item In RowViews.Cast(Of Object)() Where item(0) = True
            Dim colSelectedRows = From rw In filteredRowViews Select rw
            Dim sbstr As System.Text.StringBuilder = New System.Text.StringBuilder
            For Each drSelectedRecords In colSelectedRows
                ' Each line holds the first five columns, each followed by a pipe, for example
                ' "C1|NAME|X|Y|Z|".
                sbstr.AppendLine(RestructureVersion(drSelectedRecords(0)) + "|" + RestructureVersion(drSelectedRecords(1)) + "|" + RestructureVersion(drSelectedRecords(2)) + "|" + RestructureVersion(drSelectedRecords(3)) + "|" + RestructureVersion(drSelectedRecords(4)) + "|")
            Next
            objGCH.Write(sbstr.ToString())
            ' The "|END|" trailer line follows the last record.
            objGCH.WriteLine("|END|")
            objGCH.Close()
            End Using
            ' Without the written file no request is sent, and the handler ends without a message.
            If Not FileExist(PCDriveLetter, "\BKOffice\Downloads\" & flName) Then
                Exit Sub
            End If
            Try
                Dim strResult As String
                Dim tmpListVer As New ArrayList
                ' tmpList only aliases tmpListVer, so setting it to Nothing later still leaves the
                ' filled list for Addcall.
                Dim tmpList As ArrayList = tmpListVer
                tmpList.Add("user_function_rqst_")
                tmpList.Add("funcid|" + flDisplay)
                tmpList.Add("file|" + flName)
                tmpList.Add("Username|" + strUserId)
                ' VERIFY is sent only when the form's purpose is VerifyToUnverify; any other
                ' purpose sends UNVERIFY.
                tmpList.Add("Type|" & IIf(Form_Purpose.Equals(FormPurpose.VerifyToUnverify), "VERIFY", "UNVERIFY"))
                tmpList = Nothing
                strResult = Addcall("ClientUnverify", tmpListVer, SHARED_PATH, strServerPath, ServerAddresses(0), 1)

                ' The first two characters are a status code, and "00" means success; the rest of
                ' the string is shown to the user in both cases.
                If strResult.Substring(0, 2) <> "00" Then
                    Dim rpt_result1 As Windows.Forms.DialogResult = XtraMessageBox.Show(strResult.Substring(2), "Client Master" + Me.Text, MessageBoxButtons.OK)
                    Exit Sub
                Else
                    Dim rpt_result1 As Windows.Forms.DialogResult = XtraMessageBox.Show(strResult.Substring(2), "Client Master" + Me.Text, MessageBoxButtons.OK)
                End If


                ' Only a successful request reaches this reload.
                cmdRefresh_Click(sender, e)

            Catch ex As Exception
                ExceptionHandler(ex, Me)
                Exit Sub
            End Try
        ElseIf CDbl(intResult) = MsgBoxResult.Cancel Then
            Exit Sub
        End If
    End Sub

    Private Sub chkUnVerifyAllRecords_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkUnVerifyAllRecords.Click
        If grVwUnVerifyClient.RowCount = 0 Then
            Dim rpt_result1 As Windows.Forms.DialogResult = XtraMessageBox.Show("No data present.", "Client Master" + Me.Text, MessageBoxButtons.OK)
            chkUnVerifyAllRecords.Checked = False
        Else
            ' Reset here so that it counts only the rows the branch below sets to 1; checking the
            ' box leaves it at 0.
            mncount = 0
            If chkUnVerifyAllRecords.Checked = True Then
                For irow As Long = 0 To dtbAllAcctType.Rows.Count - 1
                    grVwUnVerifyClient.SetRowCellValue(irow, "ColShow", 0)
                    grVwUnVerifyClient.SetRowCellValue(irow, "ColCheck", 0)

                Next
            Else
                For irow As Long = 0 To dtbAllAcctType.Rows.Count - 1
                    grVwUnVerifyClient.SetRowCellValue(irow, "ColShow", 1)
                    grVwUnVerifyClient.SetRowCellValue(irow, "ColCheck", 1)
                    mncount += 1

                Next
            End If
        End If
        lblRecordsUnVerified.Text = "Records To Be (Un)Verified: " + CStr(mncount)
        ' Commits the cell edits so the table's rows return to the unchanged state before the grid
        ' is redrawn.
        dtbAllAcctType.AcceptChanges()
        grVwUnVerifyClient.RefreshData()
    End Sub

    Private Sub cmdExit_Click(sender As System.Object, e As System.EventArgs) Handles cmdExit.Click
        Dim rpt_result As Windows.Forms.DialogResult = XtraMessageBox.Show("Do you want to exit?", "Client Master" + Me.Text, MessageBoxButtons.YesNo)
        If rpt_result = System.Windows.Forms.DialogResult.Yes Then
            ' Marked before the menus are re-enabled and the form closes.
            CurrentMode = True

            With frmMenu
                .mnucompparameter.Enabled = True
                .mnCompany.Enabled = True
                .mnumandatory.Enabled = True
                .mnuResetDisplay.Enabled = True
                .mnuClientUnverify.Enabled = True
                .mnuClientUnverifyRetransmit.Enabled = True
            End With
            ssstest.BtnUnverify.Enabled = True
            ActionAudit.Instance.RegisterAction(ActionAudit.UserAction.Exit, frmMenu.mnuClientUnverify)

            dtbBackOffice = Nothing
            dtbCDSL = Nothing
            dtbNSDL = Nothing
            objFunctions = Nothing
            Me.Close()
        End If

    End Sub

    ''' <summary>
    ''' Clears every grid and disables the action buttons, so a new account type must be chosen
    ''' before refresh is possible again.
    ''' </summary>
    Private Sub ClearForm()
        Dim Rrt_result As Windows.Forms.DialogResult = XtraMessageBox.Show("Do you want to Refresh?", "Client Master" + Me.Text, MessageBoxButtons.YesNo)

        If Rrt_result = System.Windows.Forms.DialogResult.Yes Then
            chkUnVerifyAllRecords.Enabled = True
            chkUnVerifyAllRecords.CheckState = CheckState.Unchecked
            GrConLdBackOffice.DataSource = Nothing
            GrConLdCDSL.DataSource = Nothing
            GrConLdNSDL.DataSource = Nothing
            grConUnVerifyClient.DataSource = Nothing
            flDisplay = ""
            leAcctType.Enabled = True
            leAcctType.Focus()
            cmdRefresh.Enabled = False
            cmdSave.Enabled = False
            cmdExcel.Enabled = False
            cmdExit.Enabled = True
            ' The integer 0 is converted implicitly to the text "0".
            lblRecordsUnVerified.Text = 0
            lblRecordsUnVerified.Text = 0
        End If
    End Sub

#Region " leAcctType "

    ''' <summary>
    ''' Never sets e.Cancel, so leaving the lookup always succeeds and hands focus to the enabled
    ''' refresh button.
    ''' </summary>
    Private Sub leAcctType_Validating(sender As Object, e As CancelEventArgs) Handles leAcctType.Validating
        cmdRefresh.Enabled = True
        cmdRefresh.Focus()
    End Sub

#End Region

End Class
