' Builds and shows a statement grid for the clients the user has ticked in three client grids: the
' ledger, CDSL and NSDL grids. After checking access and a sort-order choice, it merges the
' checked rows of the three grids into quote-delimited lists. It passes those lists, with the date
' range and sort order, to the StmtClientMarginhisSP stored procedure through
' MasterBO.ReturnDataSet. The result goes into GrConAllDetails, which is sized to fit. When the
' output mode is Excel, it first hands an encrypted copy of the command to rptControlnew for
' export.
Imports System.Net.Mail
Imports System.Windows.Forms.VisualStyles.VisualStyleElement

Imports CCMService.Common
Imports CCMService.Common.DateHelper
Imports System.Drawing.Printing
Imports CCMDLL
Imports DevExpress.XtraEditors

Partial Public Class frmComRptClmast
    Inherits DevExpress.XtraEditors.XtraForm

#Region "Implementation of IMenuDetails"
    ''' <summary>
    ''' Clears the grid first, so an early exit below leaves no rows from an earlier run on screen.
    ''' Every exit path hides the wait form, except the ones before it is shown and the exception
    ''' path.
    ''' </summary>
    Private Sub ShowReportPreviewa()
        GrConAllDetails.DataSource = Nothing

        Dim intIndex As Integer = 0
        Dim intLength As Integer = 0
        Dim strMasterAccList As String = ""
        Dim strSummaryAccList As String = ""
        Dim strMasterAccListBreak As String = ""
        Dim strMasterDesc As String = ""
        Dim strOpening As String = ""
        Dim strInward As String = ""
        Dim strClosing As String = ""
        Dim strCommand As String = ""
        Dim strResult As String = ""
        Try
            ' modAccess fills strAcess for the current user. An empty result means no access, so
            ' nothing runs.
            Call modAccess(LoginDtl.CurrentUser.UserID)
            If strAcess = "" Then
                Exit Sub
            End If
            If Trim(leSortOrder.EditValue) = "" Then
                Dim j As DialogResult = XtraMessageBox.Show(ScreenMsg.SortOrder, ScreenHeader.Information & Me.Text)
                leSortOrder.Focus()
                Exit Sub
            End If

            ' These three flags record whether the client picked in leSortOrder is also checked in
            ' the ledger, CDSL or NSDL grid. The match key is the upper-cased, trimmed client
            ' code, a hyphen and the trimmed Trm_Name, compared with leSortOrder's Trm_Name
            ' column. All three grids match on a column named ColTrmName.
            Dim intLedger As Integer = 0
            Dim intCDSL As Integer = 0
            Dim intNSDL As Integer = 0
            If grVwLdBack.RowCount > 0 Then
                For intIndex = 0 To grVwLdBack.RowCount - 1
                    If grVwLdBack.GetRowCellValue(intIndex, ColCheck).ToString() = "True" Then
                        If UCase(grVwLdBack.GetRowCellValue(intIndex, ColClientCode).ToString().Trim) & "-" & grVwLdBack.GetRowCellValue(intIndex, ColTrmName).ToString().Trim = leSortOrder.GetColumnValue("Trm_Name").ToString().Trim Then
                            intLedger = 1
                        End If
                    End If
                Next
            End If

            If grVwCDSL.RowCount > 0 Then
                For intIndex = 0 To grVwCDSL.RowCount - 1
                    If grVwCDSL.GetRowCellValue(intIndex, ColCheck_cdsl).ToString() = "True" Then
                        If UCase(grVwCDSL.GetRowCellValue(intIndex, ColClientCodeC).ToString().Trim) & "-" & grVwCDSL.GetRowCellValue(intIndex, ColTrmName).ToString().Trim = leSortOrder.GetColumnValue("Trm_Name").ToString().Trim() Then
                            intCDSL = 1
                        End If
                    End If
                Next
            End If

            If grVwNSDL.RowCount > 0 Then
                For intIndex = 0 To grVwNSDL.RowCount - 1
                    If grVwNSDL.GetRowCellValue(intIndex, ColCheck_nsdl).ToString() = "True" Then
                        If UCase(grVwNSDL.GetRowCellValue(intIndex, ColClientCodeN).ToString().Trim) & "-" & grVwNSDL.GetRowCellValue(intIndex, ColTrmName).ToString().Trim() = leSortOrder.GetColumnValue("Trm_Name").ToString().Trim() Then
                            intNSDL = 1
                        End If
                    End If
                Next
            End If

            ' The sort-order client must be checked in at least one grid. Otherwise the user is
            ' told to select that client and nothing is sent to the database.
            If intLedger = 0 And intCDSL = 0 And intNSDL = 0 Then
                Dim j As DialogResult = XtraMessageBox.Show(ScreenMsg.Selectclient.ToString & " " & leSortOrder.Text, ScreenHeader.Information & Me.Text)
                Exit Sub
            End If
            WaitForm.Instance.Display = True

            ' Each list is joined with "','" between items and later wrapped in single quotes, so
            ' it reaches the procedure as one string literal. Embedded single quotes are doubled,
            ' so a name such as O'Neil becomes O''Neil.
            If grVwLdBack.RowCount > 0 Then
                For intIndex = 0 To grVwLdBack.RowCount - 1
                    If grVwLdBack.GetRowCellValue(intIndex, ColCheck).ToString() = "True" Then
                        ' The account list is kept free of duplicates across all three grids.
                        ' Wrapping both the list and the candidate in "','" makes InStr match
                        ' whole items only, and InStr returns 0 when there is no match. For
                        ' example, with the list A','B, the search for ','B',' succeeds, but the
                        ' search for ','AB',' fails, so AB would still be added.
                        If InStr("','" & strMasterAccList & "','", "','" & Replace(UCase(grVwLdBack.GetRowCellValue(intIndex, ColClientCode).ToString()), "'", "''") & "','") = 0 Then
                            strMasterAccList = strMasterAccList & IIf(Trim(strMasterAccList) = "", "", "','") & Replace(UCase(UCase(grVwLdBack.GetRowCellValue(intIndex, ColClientCode).ToString())), "'", "''")
                            strMasterAccListBreak = strMasterAccListBreak & IIf(Trim(strMasterAccListBreak) = "", "", "','") & Replace(UCase(UCase(grVwLdBack.GetRowCellValue(intIndex, ColClientCode).ToString())), "'", "''")

                        End If
                        ' Description entries are added once per checked row, without the
                        ' duplicate check that the account lists use. A name longer than 30
                        ' characters after trimming gives code-name*first30chars. Only the
                        ' Substring part is trimmed there, while the untrimmed name is used before
                        ' the asterisk. A name of 30 characters or fewer gives just
                        ' code-trimmedname.
                        If grVwLdBack.GetRowCellValue(intIndex, ColTrmName).ToString().Trim.Length > 30 Then
                            strMasterDesc = strMasterDesc & IIf(Trim(strMasterDesc) = "", "", "','") & Replace(grVwLdBack.GetRowCellValue(intIndex, ColClientCode).ToString() & "-" & grVwLdBack.GetRowCellValue(intIndex, ColTrmName).ToString() & "*" & grVwLdBack.GetRowCellValue(intIndex, ColTrmName).ToString().Trim().Substring(0, 30), "'", "''")
                        Else
                            strMasterDesc = strMasterDesc & IIf(Trim(strMasterDesc) = "", "", "','") & Replace(grVwLdBack.GetRowCellValue(intIndex, ColClientCode).ToString() & "-" & grVwLdBack.GetRowCellValue(intIndex, ColTrmName).ToString().Trim(), "'", "''")
                        End If

                        ' strOpening collects the raw Trm_Name and strInward collects the family
                        ' code. Both get one entry per checked row, so their item order follows
                        ' strMasterDesc, row by row: ledger, then CDSL, then NSDL.
                        strOpening = strOpening & IIf(Trim(strOpening) = "", "", "','") & Replace(grVwLdBack.GetRowCellValue(intIndex, ColTrmName).ToString(), "'", "''")
                        strInward = strInward & IIf(Trim(strInward) = "", "", "','") & Replace(grVwLdBack.GetRowCellValue(intIndex, ColTrmFamilyCode).ToString, "'", "''")

                    End If
                Next
            End If
            'CDSL--
            For intIndex = 0 To grVwCDSL.RowCount - 1
                If grVwCDSL.GetRowCellValue(intIndex, ColCheck_cdsl).ToString() = "True" Then
                    If InStr("','" & strMasterAccList & "','", "','" & Replace(UCase(grVwCDSL.GetRowCellValue(intIndex, ColClientCodeC).ToString()), "'", "''") & "','") = 0 Then
                        strMasterAccList = strMasterAccList & IIf(Trim(strMasterAccList) = "", "", "','") & Replace(UCase(UCase(grVwCDSL.GetRowCellValue(intIndex, ColClientCodeC).ToString())), "'", "''")
                        strMasterAccListBreak = strMasterAccListBreak & IIf(Trim(strMasterAccListBreak) = "", "", "','") & Replace(UCase(UCase(grVwCDSL.GetRowCellValue(intIndex, ColClientCodeC).ToString())), "'", "''")

                    End If
                    If grVwCDSL.GetRowCellValue(intIndex, ColTrmName).ToString().Trim.Length > 30 Then
                        strMasterDesc = strMasterDesc & IIf(Trim(strMasterDesc) = "", "", "','") & Replace(grVwCDSL.GetRowCellValue(intIndex, ColClientCodeC).ToString() & "-" & grVwCDSL.GetRowCellValue(intIndex, ColTrmName).ToString() & "*" & grVwCDSL.GetRowCellValue(intIndex, ColTrmName).ToString().Trim().Substring(0, 30), "'", "''")
                    Else
                        strMasterDesc = strMasterDesc & IIf(Trim(strMasterDesc) = "", "", "','") & Replace(grVwCDSL.GetRowCellValue(intIndex, ColClientCodeC).ToString() & "-" & grVwCDSL.GetRowCellValue(intIndex, ColTrmName).ToString().Trim(), "'", "''")
                    End If
                    strOpening = strOpening & IIf(Trim(strOpening) = "", "", "','") & Replace(grVwCDSL.GetRowCellValue(intIndex, ColTrmName).ToString(), "'", "''")
                    strInward = strInward & IIf(Trim(strInward) = "", "", "','") & Replace(grVwCDSL.GetRowCellValue(intIndex, ColTrmFamilyCodecdsl).ToString(), "'", "''")
                End If
            Next
            'NSDL--
            For intIndex = 0 To grVwNSDL.RowCount - 1
                If grVwNSDL.GetRowCellValue(intIndex, ColCheck_nsdl).ToString() = "True" Then
                    If InStr("','" & strMasterAccList & "','", "','" & Replace(UCase(grVwNSDL.GetRowCellValue(intIndex, ColClientCodeN).ToString()), "'", "''") & "','") = 0 Then
                        strMasterAccList = strMasterAccList & IIf(Trim(strMasterAccList) = "", "", "','") & Replace(UCase(UCase(grVwNSDL.GetRowCellValue(intIndex, ColClientCodeN).ToString())), "'", "''")
                        strMasterAccListBreak = strMasterAccListBreak & IIf(Trim(strMasterAccListBreak) = "", "", "','") & Replace(UCase(UCase(grVwNSDL.GetRowCellValue(intIndex, ColClientCodeN).ToString())), "'", "''")

                    End If
                    If grVwNSDL.GetRowCellValue(intIndex, ColTrmName).ToString().Trim.Length > 30 Then
                        strMasterDesc = strMasterDesc & IIf(Trim(strMasterDesc) = "", "", "','") & Replace(grVwNSDL.GetRowCellValue(intIndex, ColClientCodeN).ToString() & "-" & grVwNSDL.GetRowCellValue(intIndex, ColTrmName).ToString() & "*" & grVwNSDL.GetRowCellValue(intIndex, ColTrmName).ToString().Trim().Substring(0, 30), "'", "''")
                    Else
                        strMasterDesc = strMasterDesc & IIf(Trim(strMasterDesc) = "", "", "','") & Replace(grVwNSDL.GetRowCellValue(intIndex, ColClientCodeN).ToString() & "-" & grVwNSDL.GetRowCellValue(intIndex, ColTrmName).ToString().Trim(), "'", "''")
                    End If

                    strOpening = strOpening & IIf(Trim(strOpening) = "", "", "','") & Replace(grVwNSDL.GetRowCellValue(intIndex, ColTrmName).ToString(), "'", "''")
                    strInward = strInward & IIf(Trim(strInward) = "", "", "','") & Replace(grVwNSDL.GetRowCellValue(intIndex, ColTrmFamilyCodensdl).ToString(), "'", "''")

                End If
            Next
            ' The argument order must match the stored procedure's parameters. The date texts and
            ' the sort-order value are quote-escaped the same way as the lists.
            strCommand = "exec StmtClientMarginhisSP '" & strMasterDesc & "','" & strMasterAccList & "','" & strMasterAccListBreak & "','" & strInward & "','" & strOpening & "','" & strClosing & "','" & Replace(ddpFrom.Text, "'", "''") & "','" & Replace(ddpTo.Text, "'", "''") & "','N','" & Replace(Trim(leSortOrder.EditValue), "'", "''") & "','S'"

            ' In Excel mode the report control gets a title built from the menu name, the dates
            ' and GetFil_Text, plus the command encrypted by CommonCryptoEngine.EncryptSql. The
            ' query is still run below, so the grid is filled in both modes.
            If (rgSlect.Properties.Items(rgSlect.SelectedIndex).Value).ToString() = "Excel" Then
                rptControlnew.MenuText = MnuName & " W.E.F " & ddpFrom.Text & " To " & ddpTo.Text & " # " & GetFil_Text().Trim
                Logger.WriteLog(LogCategory.Trace, "Command Formed to Query Database-ClientLedger")
                Dim exp_str As String = CCMService.Common.CommonCryptoEngine.EncryptSql(strCommand, 5)
                rptControlnew.Report_ExportCommand = exp_str

            End If
            ' strResult carries a status code in its first two characters and a message from index
            ' 3 on. Any code other than RCODE_SUCCESS shows that message and stops.
            dsResult = MasterBO.ReturnDataSet(strCommand, "StmtClientMarginhisSP", strResult)

            If strResult.Substring(0, 2) <> clsConstants.RCODE_SUCCESS Then
                Dim j As DialogResult = XtraMessageBox.Show(Me, strResult.Substring(3), ScreenHeader.Information & Me.Text, MessageBoxButtons.OK)
                WaitForm.Instance.Display = False
                Exit Sub
            End If
            If dsResult.Rows.Count = 0 Then
                Dim j As DialogResult = XtraMessageBox.Show(Me, ScreenMsg.NoRecord.ToString, ScreenHeader.Information & Me.Text, MessageBoxButtons.OK)
                WaitForm.Instance.Display = False
                Exit Sub
            End If
            ' Columns are cleared before rebinding, so the view builds columns from the new
            ' result's schema rather than keeping an earlier layout.
            GrConAllDetails.DataSource = Nothing
            GrVwAllDetails.Columns.Clear()
            GrConAllDetails.DataSource = dsResult.DefaultView

            If dsResult.Rows.Count > 0 Then
                ' Auto width is turned off so that the explicit widths below hold. Columns 0 and 1
                ' get fixed widths of 75 and 200. This assumes the result has at least two
                ' columns.
                GrVwAllDetails.OptionsView.ColumnAutoWidth = False
                Dim i As Integer = 0
                Dim k As Integer = 0
                Dim lngHeight As Integer = 0
                Dim lngMaxLength As String = ""
                GrVwAllDetails.Columns(0).Width = 75
                GrVwAllDetails.Columns(1).Width = 200
                ' Every other column gets 8 pixels per character of whichever is longer: its field
                ' name or its longest trimmed value. For example, with the field name Balance (7
                ' characters) and a longest value of 1234567.89 (10 characters), the width becomes
                ' 80 instead of 56.
                For i = 2 To dsResult.Columns.Count - 1
                    lngMaxLength = ""
                    For k = 0 To dsResult.Rows.Count - 1
                        If lngMaxLength = "" Then
                            lngMaxLength = dsResult.Rows(k).Item(i).ToString().Trim
                        Else
                            If dsResult.Rows(k).Item(i).ToString().Trim.Length > lngMaxLength.Length Then
                                lngMaxLength = dsResult.Rows(k).Item(i).ToString().Trim
                            End If

                        End If
                    Next
                    GrVwAllDetails.Columns(i).Width = GrVwAllDetails.Columns(i).FieldName.Length * 8
                    If lngMaxLength.Length > GrVwAllDetails.Columns(i).FieldName.Length Then
                        GrVwAllDetails.Columns(i).Width = lngMaxLength.Length * 8
                    End If
                    lngHeight = lngHeight + GrVwAllDetails.Columns(i).Width
                Next i
                ' The control width is the sum of the widths of columns 2 onward, since lngHeight
                ' accumulates widths despite its name. The two fixed columns are not included. Tab
                ' page index 3 is then selected so the user sees the result.
                GrConAllDetails.Width = lngHeight
                tabMain.SelectedTabPageIndex = 3

            End If

            WaitForm.Instance.Display = False

        Catch ex As Exception

            ' Any exception in the steps above is shown to the user through ShowError, with this
            ' form as the owner.
            ShowError(ex, Me)
        End Try
    End Sub
#End Region

End Class
