' Event handlers for a grid of client records that a user marks as verified or rejected, then
' saves and optionally uploads. The check handlers keep the fieldverify, returncheck and
' instverifyremarks cells in step and hold the verified count in mncount, which is shown in
' lblRecordsVerified. cmdSave_Click first checks that client codes exist in clientmaster. It then
' writes the marked rows to a "@#$%"-delimited file under gcWriteFilePath and passes that file
' name to a bulk-upload stored procedure. ResetVerification and leAcctType_Validating switch the
' Refresh, Save and Excel buttons off and back on around choosing an account type.
Option Compare Text
Imports System.ComponentModel
Imports System.IO
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports CCMService.Entity
Imports CCMService.Common
Imports DevExpress.Data.Filtering
Imports CCMService.Authentication
Imports System.Text
Imports Oracle.ManagedDataAccess.Client
Imports ccmClass
Partial Public Class frmClientVerify
    Inherits DevExpress.XtraEditors.XtraForm

    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        Dim rowCount As Integer = 0
        Dim mnclientvalid As Boolean = False
        Dim mncnt As Integer = 0

        ' Commits any open cell edit, so a checkbox the user has just ticked is read with its new
        ' value below.
        grVwVerifyClient.CloseEditor()

        If grVwVerifyClient.RowCount = 0 Then
            XtraMessageBox.Show("No record found to Verify....!!!", Me.Text, MessageBoxButtons.OK)
            Exit Sub
        End If

        ' Runs the client master check only when company parameter 16 is "True" and no verify
        ' option is set. Missing codes are gathered into dv as "@#$%A1@#$%B2".
        If gcCompParameter(16) = "True" And gcVerifyoption Is Nothing Then
            Dim dv As String = ""
            For rowCount = 0 To grVwVerifyClient.RowCount - 1

                Dim uss As New clsValidate
                Dim mnsql As String = ""
                Dim mnclientcode As String = ""

                Dim mnoutstr As String = ""

                If grVwVerifyClient.GetRowCellValue(rowCount, "fieldverify") = 1 Then
                    mnclientcode = grVwVerifyClient.GetRowCellValue(rowCount, "clientcode").ToString.Trim
                    ' Doubling single quotes keeps a quote inside a client code within the SQL
                    ' string literal.
                    mnsql = mnsql & "select count(*) from clientmaster where clientcode='" & mnclientcode.Replace("'", "''") & "'"
                    ' For database type "O", the query gets Rnd output appended, is logged, and is
                    ' encrypted with CommonCryptoEngine before it is sent.
                    If gcDbType = "O" Then
                        mnRandom = CStr(Rnd())
                        mnsql = mnsql & mnRandom
                        Logger.WriteLog(LogCategory.Information, mnsql)
                        mnsql = CommonCryptoEngine.EncryptSql(mnsql, "<encryption-key>")
                        Logger.WriteLog(LogCategory.Information, mnsql)

                    End If
                    mnoutstr = uss.GetRecord(mnsql, CInt(gcDbType))
                    ' An empty result from GetRecord counts as the client code not being in
                    ' clientmaster.
                    If mnoutstr = "" Then
                        dv = dv & "@#$%" & mnclientcode

                    End If
                End If

            Next


            If dv <> "" Then
                Dim ReturDr As System.Windows.Forms.DialogResult

                ' Substring(4) drops the leading four-character delimiter and the remaining
                ' delimiters become commas, so "@#$%A1@#$%B2" is shown as "A1, B2". Nothing is
                ' saved if any code is missing.
                ReturDr = XtraMessageBox.Show("Verification can not be done because client code " & dv.Substring(4).Replace("@#$%", ", ") & " are not available in client master ......!!!", Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub

            End If
        End If


        ' Continues only when at least one row is ticked for verify or marked as returned.
        For rowCount = 0 To grVwVerifyClient.RowCount - 1

            If grVwVerifyClient.GetRowCellValue(rowCount, "fieldverify") = 1 Or grVwVerifyClient.GetRowCellValue(rowCount, "returncheck") = 1 Then
                mnclientvalid = True
                Exit For
            End If
        Next
        If mnclientvalid = False Then
            Dim ReturDr As System.Windows.Forms.DialogResult

            ReturDr = XtraMessageBox.Show("No Client is set for Verify / Upload...!!", "Please check field Verify checkbox." & Me.Text)
            Exit Sub

        Else

            ' The transaction code is cleared here, so the upload below sends an empty
            ' vcTransCode.
            mngcTransCode = ""
            ActionAudit.Instance.RegisterAction(ActionAudit.UserAction.Verify, frmMenu.VerifyInfi)


            ' The name is "VERIFYLOG_", a space, the current date as yyyy-MM-dd, a space, then
            ' ".LOG". A second save on the same day overwrites the file, because append is False.
            Dim lstrFileName As String = "VERIFYLOG_" & " " & Now.ToString("yyyy-MM-dd") & " " & ".LOG"

            Dim sw As StreamWriter = New StreamWriter(modCommonModule.gcWriteFilePath & "\" & lstrFileName, False, Encoding.Default)
            Dim strselect As String = ""
            For intCntRows = 0 To grVwVerifyClient.RowCount - 1
                If grVwVerifyClient.GetRowCellValue(intCntRows, "fieldverify") = 1 Or grVwVerifyClient.GetRowCellValue(intCntRows, "returncheck") = 1 Then
                    strselect = ""
                    ' Writes every column except the last one. Each value is trimmed and has
                    ' "@#$%" removed, so the delimiter cannot appear inside a field. For example,
                    ' three columns holding "A", "B" and "C" give the line "A@#$%B@#$%".
                    For ColRowCount = 0 To grVwVerifyClient.Columns.Count - 2
                        strselect = strselect & grVwVerifyClient.GetRowCellValue(intCntRows, grVwVerifyClient.Columns(ColRowCount).FieldName).ToString.Trim.Replace("@#$%", "") & "@#$%"
                    Next
                    sw.WriteLine(strselect)
                    strselect = ""
                End If
            Next


            ' After the data rows, the file always ends with a single "0" line.
            sw.WriteLine("0")

            sw.Close()
            sw.Dispose()

            Dim resultString As String
            ' Only Yes starts the upload. No and Cancel leave the log file on disk without
            ' uploading it.
            resultString = XtraMessageBox.Show("Do you want to upload the client instruction in backoffice ........!!!", Me.Text, MessageBoxButtons.YesNoCancel)

            If resultString = DialogResult.Yes Then

                Try

                    ' If the file is not found, the method returns without a message.
                    If Not FileExists(modCommonModule.gcWriteFilePath, "\" & lstrFileName) Then Return
                    Dim parameters As New ArrayList
                    Dim out As String

                    With parameters
                        ' The list holds an empty first entry, then "name:value" strings for the
                        ' procedure's parameters.
                        .Add("")
                        .Add("vcTransCode:" & mngcTransCode)
                        .Add("vcUserName:" & gcUserName)
                        .Add("vcFileName:" & lstrFileName)
                        .Add("vcPGPFileName:" & gcPGPFileName)
                    End With
                    out = prListing("usp_BulkInsertClientVerificationUpload", parameters, gcUserName, gcUserPassword, gcDbServer(0), 1)
                    ' A reply beginning "@1" counts as success. Either way the text after those
                    ' two characters is shown, and a failure exits before the refresh. A reply
                    ' shorter than two characters throws, and the Catch below logs it.
                    If out.Substring(0, 2) <> "@1" Then
                        XtraMessageBox.Show(out.Substring(2), Me.Text, MessageBoxButtons.OK)
                        Exit Sub
                    Else
                        Dim ReturDr As System.Windows.Forms.DialogResult

                        ReturDr = XtraMessageBox.Show(out.Substring(2), Me.Text, MessageBoxButtons.OK)
                    End If

                    ' Reloads the grid after a successful upload.
                    cmdRefresh_Click(sender, e)

                Catch ex As Exception
                    WriteErrorLog(ex, Me)
                End Try
            End If

        End If


    End Sub

    ''' <summary>
    ''' When the box reads Checked, every row is cleared and the count stays 0. Otherwise every row
    ''' is marked "Verified", not returned, and counted. The table row index is used as the grid row
    ''' handle, so this relies on grid rows matching dttable rows one to one.
    ''' </summary>
    Private Sub nchkVerifyAllRecords_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nchkVerifyAllRecords.Click
        Dim rc As Long

        If grVwVerifyClient.RowCount = 0 Then
            Dim ReturDr As System.Windows.Forms.DialogResult

            ReturDr = XtraMessageBox.Show("No record found to Verify....!!!", Me.Text, MessageBoxButtons.OK)
            nchkVerifyAllRecords.Checked = False
        Else
            mncount = 0
            With grVwVerifyClient
                If nchkVerifyAllRecords.Checked = True Then

                    For rc = 0 To dttable.Rows.Count - 1
                        .SetRowCellValue(rc, "fieldverify", 0)
                        .SetRowCellValue(rc, "instverifyremarks", "")
                        .SetRowCellValue(rc, "returncheck", 0)
                    Next
                Else
                    For rc = 0 To dttable.Rows.Count - 1
                        .SetRowCellValue(rc, "fieldverify", 1)
                        .SetRowCellValue(rc, "instverifyremarks", "Verified")
                        .SetRowCellValue(rc, "returncheck", 0)
                        mncount = mncount + 1
                    Next
                End If
            End With
        End If
        lblRecordsVerified.Text = mncount
        ' Accepts the edits so the rows no longer show as modified in dttable.
        dttable.AcceptChanges()
        grVwVerifyClient.RefreshData()

    End Sub

    ''' <summary>
    ''' On confirmation, re-enables the menu items and the main Verify button, clears the mntemp
    ''' module variables, records the exit in the audit log and closes the form.
    ''' </summary>
    Private Sub cmdExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExit.Click
        If XtraMessageBox.Show("Do you want to Exit From Revert Process ....!!!", Me.Text, MessageBoxButtons.YesNo) = DialogResult.Yes Then
            IsClickedOnVerifyButton = True
            With frmMenu
                .mnucompparameter.Enabled = True
                .mnCompany.Enabled = True
                .mnumandatory.Enabled = True
                .mnuResetDisplay.Enabled = True
                .VerifyInfi.Enabled = True
                .clverifyforretransm.Enabled = True
            End With

            frmVerifyMain.BtnVerify.Enabled = True
            mntempori = Nothing
            mntempnsdl = Nothing
            mntempcdsl = Nothing
            mntempldbo = Nothing
            ActionAudit.Instance.RegisterAction(ActionAudit.UserAction.Exit, frmMenu.VerifyInfi)
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' ItemIndex + 1 works as a bit mask: 1 is back office, 2 is CDSL and 4 is NSDL. For example,
    ''' index 4 gives 5, which enables back office and NSDL. With no selection (index -1) the value
    ''' is 0, no case matches and the tabs stay as they were.
    ''' </summary>
    Private Sub SetAccountTypeTabs()
        Select Case (leAcctType.ItemIndex + 1)
            Case 1
                tabLdBackOffice.PageEnabled = True
                tabCDSL.PageEnabled = False
                tabNSDL.PageEnabled = False
            Case 2
                tabLdBackOffice.PageEnabled = False
                tabCDSL.PageEnabled = True
                tabNSDL.PageEnabled = False
            Case 3
                tabLdBackOffice.PageEnabled = True
                tabCDSL.PageEnabled = True
                tabNSDL.PageEnabled = False
            Case 4
                tabLdBackOffice.PageEnabled = False
                tabCDSL.PageEnabled = False
                tabNSDL.PageEnabled = True
            Case 5
                tabLdBackOffice.PageEnabled = True
                tabCDSL.PageEnabled = False
                tabNSDL.PageEnabled = True
            Case 6
                tabLdBackOffice.PageEnabled = False
                tabCDSL.PageEnabled = True
                tabNSDL.PageEnabled = True
            Case 7
                tabLdBackOffice.PageEnabled = True
                tabCDSL.PageEnabled = True
                tabNSDL.PageEnabled = True
        End Select

    End Sub

    ''' <summary>
    ''' Finds the row by searching the first grid column for the focused row's client code. With
    ''' duplicate codes, the first match is changed.
    ''' </summary>
    Private Sub RepReject_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RepReject.CheckedChanged
        Dim lctext As String
        Dim rc As Integer
        If grVwVerifyClient.FocusedRowHandle < 0 Then
            Exit Sub
        End If
        lctext = grVwVerifyClient.GetRowCellValue(grVwVerifyClient.FocusedRowHandle, "clientcode").ToString
        rc = grVwVerifyClient.LocateByValue(0, grVwVerifyClient.Columns(0), lctext)
        With grVwVerifyClient
            If Not rc < 0 Then
                ' Unchecking reject marks the row verified, and checking it marks the row
                ' returned. The count changes only when fieldverify actually flips, so mncount
                ' stays equal to the number of rows marked verified.
                If CType(sender, CheckEdit).Checked = False Then
                    If .GetRowCellValue(rc, "fieldverify") <> 1 Then mncount = mncount + 1
                    .SetRowCellValue(rc, "fieldverify", 1)
                    .SetRowCellValue(rc, "instverifyremarks", "Verified")
                    .SetRowCellValue(rc, "returncheck", 0)
                Else
                    If .GetRowCellValue(rc, "fieldverify") = 1 Then mncount = mncount - 1
                    .SetRowCellValue(rc, "fieldverify", 0)
                    .SetRowCellValue(rc, "instverifyremarks", "")
                    .SetRowCellValue(rc, "returncheck", 1)
                End If
            End If
        End With

        lblRecordsVerified.Text = mncount

    End Sub

    ''' <summary>
    ''' On confirmation, unbinds all four grids and goes back to account type selection. Refresh,
    ''' Save and Excel stay disabled until leAcctType_Validating enables Refresh again.
    ''' </summary>
    Private Sub ResetVerification()
        If XtraMessageBox.Show("Do you want to Refresh The Instruction For New Date Range ....!!!", Me.Text, MessageBoxButtons.YesNo) = DialogResult.Yes Then
            nchkVerifyAllRecords.Enabled = True
            GrConLDBackOffice.DataSource = Nothing
            GrConLDCDSL.DataSource = Nothing
            GrConLDNSDL.DataSource = Nothing

            grConVerifyClient.DataSource = Nothing

            mngcTransCode = ""
            leAcctType.Enabled = True
            leAcctType.Focus()
            cmdRefresh.Enabled = False
            cmdSave.Enabled = False
            cmdExcel.Enabled = False
            cmdExit.Enabled = True
            lblRecordsVerified.Text = 0
            lblTotalRecordstoVerify.Text = 0
        End If
    End Sub

    ''' <summary>
    ''' Both branches enable Refresh and move focus to it. The record type option group is enabled
    ''' only when a verify option is set, and a Nothing option compares equal to "".
    ''' </summary>
    Private Sub leAcctType_Validating(ByVal sender As System.Object, ByVal e As CancelEventArgs) Handles leAcctType.Validating
        If leAcctType.EditValue Is Nothing Then Exit Sub
        If gcVerifyoption <> "" Then
            cmdRefresh.Enabled = True
            rdgrprecordtype.Enabled = True
            Call cmdRefresh.Focus()
        Else
            cmdRefresh.Enabled = True
            cmdRefresh.Focus()

        End If
    End Sub

    Private Sub grVwVerifyClient_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles grVwVerifyClient.DoubleClick
        If grVwVerifyClient.FocusedRowHandle < 0 Then Exit Sub

        If grVwVerifyClient.GetRowCellValue(grVwVerifyClient.FocusedRowHandle, "clientcode").ToString.Trim = "" Then Exit Sub
        ' In Revert mode, frmcheck opens modally with the client code, the client name and the
        ' form's date range. mnamtdate holds the client name.
        If gcVerifyoption = "Revert" Then
            Dim r As Integer = grVwVerifyClient.FocusedRowHandle
            If r < 0 Then
                Exit Sub
            End If
            Dim mnampcode As String = ""
            Dim mnamtdate As String = ""
            mnampcode = grVwVerifyClient.GetRowCellValue(grVwVerifyClient.FocusedRowHandle, "clientcode").ToString.Trim
            mnamtdate = grVwVerifyClient.GetRowCellValue(r, "clientname").ToString.Trim
            frmcheck.ctxtClientCode.Text = mnampcode
            frmcheck.ctxtClientName.Text = mnamtdate
            frmcheck.lcfromdate = ddpfromdt.Text
            frmcheck.lctodate = ddptodt.Text
            Dim dlgResult As DialogResult = frmcheck.ShowDialog(Me)

        Else

            ' Otherwise the selection is passed through shared variables: the account type text
            ' and value, plus the row's tallyacctno and client code. frmClientVerifyTran is then
            ' shown without blocking this form.
            gbVerifyClicked = True
            mneventcall = ""
            mnForselectedacctname = leAcctType.Text
            mnforselectedacctno = CInt(grVwVerifyClient.GetRowCellValue(grVwVerifyClient.FocusedRowHandle, "tallyacctno"))

            mnForselectedclientcode = CStr(grVwVerifyClient.GetRowCellValue(grVwVerifyClient.FocusedRowHandle, "clientcode"))

            mnForselectedinstype = CLng(leAcctType.EditValue)

            frmClientVerifyTran.Show()

        End If
    End Sub

End Class
