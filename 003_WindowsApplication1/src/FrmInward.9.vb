' Part of the inward form: it loads the lookup editors, binds the inward data to the inward or
' outward grid, routes menu clicks to form events, and writes error rows from the status grid to a
' daily log that can then be sent to a terminal. The repository editors set up in LoadLookups
' (bank name, amount mask) are attached to grid columns by LoadGrid. Option Compare Text makes
' every string comparison below case-insensitive, including the "Error", "OK" and menu-name
' checks.
Option Compare Text

Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraEditors.Controls
Imports CCMService
Imports CCMService.Utility.DataUtility
Imports CCMService.Utility.UIUtility
Imports clientlevel
Imports TORVEDOR.Char_Deduction
Imports TORVEDOR

Partial Public Class frmInward

#Region "Methods"

    Private Sub ShowUpdateStatusLog()

        ' An empty status grid only shows a message, so no log file is created or overwritten.
        If GrVwUpdateStatus.RowCount = 0 Then
            Dim vdResult As DialogResult
            vdResult = XtraMessageBox.Show("There are no Inward Details.", "Inward")
            Return
        Else
            Dim Date1 As String
            ' The name has a fixed prefix plus the current date as two-digit day, abbreviated
            ' month name and four-digit year, so there is one log file per day.
            Date1 = "LDC_LOG_" & Format(Now, "dd-MMM-yyyy") & ".txt"
            FileName = AppPath & "\Logs\" & Date1
            ' Append is False, so each run replaces the log written earlier the same day. The file
            ' uses the system default encoding.
            Dim objwriter As New System.IO.StreamWriter(FileName, False, System.Text.Encoding.Default)
            'Writing for Updated Status
            Dim E_user As String = ""
            For i As Integer = 0 To GrVwUpdateStatus.RowCount - 1
                ' Only rows where STATUS or ACK_STATUS is "Error" are logged. When both are
                ' "Error", the STATUS branch wins.
                If ((GrVwUpdateStatus.GetRowCellValue(i, "STATUS").ToString = "Error") Or (GrVwUpdateStatus.GetRowCellValue(i, "ACK_STATUS").ToString = "Error")) Then
                    If (GrVwUpdateStatus.GetRowCellValue(i, "STATUS").ToString = "Error") Then
                        ' In the STATUS branch the description is followed by two tabs; in the
                        ' ACK_STATUS branch, by three. The tabs then indent the link number on the
                        ' next line.
                        E_user = E_user & GrVwUpdateStatus.GetRowCellValue(i, "ACK_ERR_DESC").ToString & vbCrLf
                        E_user &= vbTab & vbTab
                    ElseIf (Convert.ToString(GrVwUpdateStatus.GetRowCellValue(i, "ACK_STATUS")) = "Error") Then
                        E_user = E_user & Convert.ToString(GrVwUpdateStatus.GetRowCellValue(i, "ACK_ERR_DESC")) & vbCrLf
                        E_user &= vbTab & vbTab & vbTab
                    End If
                    ' Each record runs: description, tabs and link number, trimmed customer
                    ' number, task name, then a tab and received date. WriteLine adds one more
                    ' line break, so records are separated by a blank line.
                    E_user = E_user & cAppLinkNo & vbCrLf
                    E_user = E_user & Convert.ToString(GrVwUpdateStatus.GetRowCellValue(i, "CUSTOMER_NO")).Trim & vbCrLf
                    E_user = E_user & Convert.ToString(GrVwUpdateStatus.GetRowCellValue(i, "TASK_NAME")) & vbCrLf
                    E_user &= vbTab
                    E_user = E_user & Convert.ToString(GrVwUpdateStatus.GetRowCellValue(i, "RECEIVED_DATE")) & vbCrLf
                    objwriter.WriteLine(E_user)
                    ' The buffer is reset so the next error row does not repeat this row's text.
                    E_user = ""
                End If
            Next
            objwriter.WriteLine("------------------------------------------------------------")
            ' Closing flushes the buffered text to disk before the log file is offered for
            ' display.
            objwriter.Close()
            objwriter.Dispose()
            If xtraMsgBox(AppPath, Date1) = True Then

                If XtraMessageBox.Show("Do you want to display the log file?", "ZENSATRO", MessageBoxButtons.YesNo) = DialogResult.Yes Then
                    Dim cmdline As New ArrayList
                    cmdline.Add("Clear")
                    ' The commands go to the terminal in order: clear, show the link number, then
                    ' the log file name and the current user name.
                    cmdline.Add("sh cat " & cAppLinkNo)
                    cmdline.Add("cmd: " & Date1)
                    cmdline.Add("cmd: " & CurrentUserName)
                    Dim lstrResponse As String = CStr(KTerminal.SendToTerminal("", cmdline, ServerName, LoginId, LoginKeys(0), 1))
                    ' A reply of exactly "Connected" ends the method after a message.
                    If lstrResponse = "Connected" Then
                        Dim vmsg As DialogResult = XtraMessageBox.Show("CSV file is invalid", "Log File")
                        Return
                    ElseIf Microsoft.VisualBasic.Left(lstrResponse, 2) <> "OK" Then
                        Dim lresult As DialogResult = MessageBox.Show(lstrResponse, "Terminal")
                    Else
                        ' A reply starting with "OK" is shown as the 21 characters after the first
                        ' three, so it must be at least 24 characters long. Input processing runs
                        ' only in this case.
                        Dim lresult As DialogResult = XtraMessageBox.Show(lstrResponse.Substring(3, 21), "ZENSATRO")
                        CollInputProcessing()
                    End If
                    cmdline.Clear()
                End If
            End If
        End If
        Return
    End Sub
    Private Sub LoadLookups()
        Try
            Dim strHolidaysAccountType As String
            Dim ldtHolidaysAccountType As New DataTable

            ' Both account-type lookups are filled from the same query string.
            strHolidaysAccountType = axn.getAccounttype(UserProfile, 1, gcnStringName)
            Dim lstrResult As String = loadcomboboxutility(leInAccountType, strHolidaysAccountType, ServerName, LoginId, LoginKeys(0), Nothing, gcnStringName)
            ' The first column is hidden so the dropdown shows only the remaining columns.
            leInAccountType.Properties.Columns(0).Visible = False
            lstrResult = loadcomboboxutility(leOutAccountType, strHolidaysAccountType, ServerName, LoginId, LoginKeys(0), Nothing, gcnStringName)
            leOutAccountType.Properties.Columns(0).Visible = False
            strHolidaysAccountType = axn.getCDSLbanklookup(UserProfile, 3, "", gcnStringName)
            ldtHolidaysAccountType = GetDataTable(strHolidaysAccountType, gcnStringName)
            repBankLookUpEdit.DataSource = ldtHolidaysAccountType.DefaultView
            ' The display and value members are both Bank_Name, so a grid cell stores the bank's
            ' name, not a key.
            repBankLookUpEdit.DisplayMember = "Bank_Name"
            repBankLookUpEdit.ValueMember = "Bank_Name"
            repBankLookUpEdit.NullText = String.Empty
            ' Search is limited to the open popup, not typing in the cell.
            repBankLookUpEdit.SearchMode = SearchMode.OnlyInPopup
            repAccountAmount.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.Numeric
            repAccountAmount.Mask.EditMask = "n"
            ' The numeric "n" mask is also used for display, so amounts look the same whether or
            ' not they are being edited.
            repAccountAmount.Mask.UseMaskAsDisplayFormat = True
            If Callgen.cfgCust(16) = "106" Or Callgen.cfgCust(16) = "113" Then
                ' The base-branch lookup is loaded only for these two configured values.
                LoadBaseBracnhForModule()
            End If
        Catch ex As Exception
            ManageErrors(ex, Me)
        End Try
    End Sub

    Private Sub brMainMenu_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles brMainMenu.ItemClick
        Try
            ' Matching on the item name is case-insensitive. Names not listed are ignored.
            Select Case e.Item.Name
                Case "Cut"
                    RaiseEvent MenuCut()
                Case "Paste"
                    RaiseEvent MenuPaste()
                Case "Copy"
                    RaiseEvent MenuCopy()
                Case "Delete"
                    RaiseEvent MenuDelete()
                Case "Print"
                    RaiseEvent MenuPrint()
                Case "ExportExcel"
                    RaiseEvent MenuExportExcel()
                Case "Attachment"
                    RaiseEvent MenuAttachment()
                Case "SnapShot"
                    RaiseEvent MenuSnapShot()
                Case "Search"
                    RaiseEvent MenuSearch()
                Case "Filter"
                    RaiseEvent MenuFilter()
            End Select
        Catch ex As Exception
            ManageErrors(ex, Me)
        End Try
    End Sub
    Private Sub ctxtInFirstName_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ctxtInFirstName.Click
        Try
            ' The placeholder text is cleared on the first click so the user can type. The trimmed
            ' comparison also matches it with spaces or in a different case.
            If (ctxtInFirstName.Text.Trim() = "NAME_CASE") Then
                ctxtInFirstName.Text = String.Empty
            End If
        Catch ex As Exception
            ManageErrors(ex, Me)
        End Try
    End Sub

    Private Sub LoadGrid()
        Try
            isFromUI = True
            Dim strInwardsDetails As String
            Dim lstrContractCode As String = ""

            ' The same mode-7 query feeds whichever sub-tab is active.
            strInwardsDetails = axnInward.getInward(UserProfile, 7, "", "", "", "", gcnStringName)
            ldatInwardDetails = GetDataTable(strInwardsDetails, gcnStringName)

            If ldatInwardDetails.ToString <> "" Then
                ' Select Case True with a single case works like an If. When there are no rows,
                ' both grids keep their previous data.
                Select Case True
                    Case ldatInwardDetails.Rows.Count > 0
                        If _mIntInwardsSubTabType = IntInwardsSubTabType.Inward Then
                            ' Clearing the data source and columns first makes the grid regenerate
                            ' its columns from the new table. Otherwise the old column settings
                            ' would remain.
                            grConInwardDetails.DataSource = Nothing
                            grvwInwardDetails.Columns.Clear()
                            grConInwardDetails.DataSource = ldatInwardDetails.DefaultView
                            grvwInwardDetails.OptionsBehavior.Editable = True
                            grvwInwardDetails.OptionsView.ColumnAutoWidth = True
                            grvwInwardDetails.OptionsView.ShowAutoFilterRow = False
                            grpInwardDetails.Text = "Inward Details"

                            'Set the column edit for lookup column code
                            grvwInwardDetails.Columns("Bank_Name").ColumnEdit = repBankLookUpEdit

                            grvwInwardDetails.Columns("Ifsc_Code").ColumnEdit = Reptexteditifsccode

                            'Set the column edit for lookup column amount
                            grvwInwardDetails.Columns("Amount").ColumnEdit = repAccountAmount

                            'Set the column edit for lookup column AccountType
                            grvwInwardDetails.Columns("Account_Type").ColumnEdit = repInAccountType

                            ' The grid is editable, but Update_Status stays read-only so users
                            ' cannot change the status shown for a row.
                            grvwInwardDetails.Columns("Update_Status").OptionsColumn.ReadOnly = True

                            'Set the column edit for lookup column PRINC_CUST_ID
                            grvwInwardDetails.Columns("PRINC_CUST_ID").ColumnEdit = reptxtInPrinciCustID

                            grvwInwardDetails.Columns("Base_Branch").ColumnEdit = repBaseBranchLookUpEdit
                        ElseIf _mIntInwardsSubTabType = IntInwardsSubTabType.Outward Then
                            grconOutwardDetails.DataSource = Nothing
                            grvwOutwardDetails.Columns.Clear()
                            grconOutwardDetails.DataSource = ldatInwardDetails.DefaultView
                            grvwOutwardDetails.OptionsBehavior.Editable = True
                            grvwOutwardDetails.OptionsView.ColumnAutoWidth = True
                            grvwOutwardDetails.OptionsView.ShowAutoFilterRow = False
                            grpOutwardDetail.Text = "Inward Details"

                            'Set the column edit for lookup column code
                            grvwOutwardDetails.Columns("Bank_Name").ColumnEdit = repBankLookUpEdit

                            'Set the column edit for lookup column amount
                            grvwOutwardDetails.Columns("Amount").ColumnEdit = repAccountAmount

                            'Set the column edit for lookup column AccountType
                            grvwOutwardDetails.Columns("Account_Type").ColumnEdit = repInAccountType

                            grvwOutwardDetails.Columns("Update_Status").OptionsColumn.ReadOnly = True
                        End If

                End Select
            End If
        Catch ex As Exception
            ManageErrors(ex, Me)
        End Try
    End Sub

    Private Sub ccboModificationType_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ccboModificationType.TextChanged
        ' The edit value is refreshed on every text change so it stays in step with what is typed.
        Me.ccboModificationType.RefreshEditValue()
    End Sub

#End Region

End Class
