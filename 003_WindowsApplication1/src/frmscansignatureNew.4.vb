' Handles selection in a client grid where each row has one check flag per activity: modify
' address, scan authorize, close and transfer, and status post. The tick is kept on the focused
' row only, and that row's client and relationship ids are stored in form fields. Choosing scan
' authorize also loads matching directory users into a second grid, first by relationship id and
' then by the row's scan-authorize value. Validating the account-type editor locks it and enables
' refresh, and a confirmed refresh undoes that and clears the client grid. Option Compare Text
' makes every string "=" below case-insensitive, including the caption and database-type tests.
Option Compare Text

#Region " Imports Statements "
Imports DevExpress.XtraRichEdit
Imports CCMService.Common
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views
Imports System.Data.SqlClient
Imports CCMService.Entity
#End Region

Partial Public Class frmscansignatureNew
    Inherits DevExpress.XtraEditors.XtraForm

#Region " Class level variable "
    ''' <summary>
    ''' Caption of the grid column that was ticked, compared with the AcfString activity names to
    ''' choose a branch in the check handler.
    ''' </summary>
    Private sSelectionSLactivity As String

    ''' <summary>
    ''' RelationshipID of the selected row as an integer, or 0 when no row is selected.
    ''' </summary>
    Private idsettlNuRelIdClient As Integer

    ''' <summary>
    ''' DepositID of the selected row; only the modify-address branch sets it or clears it.
    ''' </summary>
    Private idsettlNuClientWiseRelationship As Integer
    ''' <summary>
    ''' Text of the ScanAuthorize cell, filled only for the scan-authorize activity and empty
    ''' otherwise.
    ''' </summary>
    Private sScanAuthChk As String
    ''' <summary>
    ''' Trimmed DepositClientID of the selected row, or empty when no row is selected.
    ''' </summary>
    Private sClientId As String
    ''' <summary>
    ''' Cleared by a confirmed refresh.
    ''' </summary>
    Private sSignrefNo As String


#End Region


#Region " Grid Checkbox Select Activity"
    ''' <summary>
    ''' Toggles the focused column's activity flag on the focused row, captures or clears that row's
    ''' ids, and then clears the flags on every other row so only one selection exists at a time.
    ''' </summary>
    Private Sub repCheckSelection_CheckStateChanged(sender As Object, e As EventArgs) Handles repCheckSelection.CheckStateChanged
        Try

            ' Starts each pass with empty selection state, so a pass that matches no activity
            ' leaves nothing from an earlier row.
            sClientId = ""
            idsettlNuRelIdClient = 0
            sScanAuthChk = ""
            sSelectionSLactivity = ""

            Dim dt As New DataTable()
            ' Read once before any cell changes, so the closing loop can tell the focused row from
            ' the others.
            Dim ifocusrowhndle As Integer = grViewClient.FocusedRowHandle

            ' ValueChecked is the value the check editor stores for a ticked box, so this tests
            ' that setting against 1 rather than the new tick state; nothing below runs unless it
            ' equals 1.
            If repCheckSelection.ValueChecked = 1 Then
                sSelectionSLactivity = grViewClient.FocusedColumn.Caption
                If sSelectionSLactivity = AcfString.ModifyAddress Then
                    ' The flag cell works as a toggle: 0 means the row is being selected now, and
                    ' any other value means it is being unselected.
                    If grViewClient.GetRowCellValue(grViewClient.FocusedRowHandle, CCDepositNus.IsModifyAddressSelect) = 0 Then

                        grViewClient.SetRowCellValue(grViewClient.FocusedRowHandle, CCDepositNus.IsModifyAddressSelect, 1)

                        sClientId = grViewClient.GetRowCellValue(grViewClient.FocusedRowHandle, CCDepositNus.DepositClientID).ToString.Trim()
                        ' CInt throws on an empty or non-numeric id, which goes to the Catch and
                        ' shows a message box.
                        idsettlNuRelIdClient = CInt(grViewClient.GetRowCellValue(grViewClient.FocusedRowHandle, CCDepositNus.RelationshipID).ToString.Trim())
                        idsettlNuClientWiseRelationship = CInt(grViewClient.GetRowCellValue(grViewClient.FocusedRowHandle, CCDepositNus.DepositID).ToString.Trim())
                        ' Modify address needs no scan authorisation, so the scan-auth box is
                        ' unticked and locked.
                        chkScanAuth.Checked = False
                        chkScanAuth.Enabled = False
                    Else
                        grViewClient.SetRowCellValue(grViewClient.FocusedRowHandle, CCDepositNus.IsModifyAddressSelect, 0)
                        sClientId = ""
                        idsettlNuRelIdClient = 0
                        idsettlNuClientWiseRelationship = 0
                        sScanAuthChk = ""

                    End If
                ElseIf sSelectionSLactivity = AcfString.ScanAuthorize Then
                    If grViewClient.GetRowCellValue(grViewClient.FocusedRowHandle, CCDepositNus.IsScanAuthorizeSelect) = 0 Then
                        grViewClient.SetRowCellValue(grViewClient.FocusedRowHandle, CCDepositNus.IsScanAuthorizeSelect, 1)
                        sClientId = grViewClient.GetRowCellValue(grViewClient.FocusedRowHandle, CCDepositNus.DepositClientID).ToString.Trim()
                        idsettlNuRelIdClient = CInt(grViewClient.GetRowCellValue(grViewClient.FocusedRowHandle, CCDepositNus.RelationshipID).ToString.Trim())
                        sScanAuthChk = grViewClient.GetRowCellValue(grViewClient.FocusedRowHandle, CCDepositNus.ScanAuthorize).ToString.Trim()
                        chkScanAuth.Enabled = True
                        dt = Nothing
                        Dim query As String = ""

                        ' Gets directory users whose uid, after trimming, matches the SBU user id
                        ' linked to this client; single quotes in the id are doubled so they
                        ' cannot end the literal.
                        query &= " Select ou_new.cn,ou_new.uid,ou_new.physicaldeliveryofficename,ou_new.title,ou_new.telephonenumber,ou_new.departmentnumber,ou_new.ou"
                        query &= " From mzd.ou_new"
                        query &= " Inner Join mzd.cln_clntrnsloc on trim(ou_new.uid)= trim(cln_clntrnsloc.SBU_USERID)"
                        query &= " WHERE cln_clntrnsloc.clientid='" & Convert.ToString(grViewClient.GetRowCellValue(grViewClient.FocusedRowHandle, CCDepositNus.RelationshipID)).Replace("'", "''") & "'"

                        ' For SQL Server, a random salt is stored in the shared
                        ' CommonDbEngine.sQuerySalt and appended after a separator. The whole text
                        ' is then logged and encrypted with EncryptSql before GetDataTable. Other
                        ' database types send the plain query.
                        If CommonDbEngine.sDBType = "sqlserver" Then
                            CommonDbEngine.sQuerySalt = CStr(Rnd())
                            query = query & "<salt-separator>" & CommonDbEngine.sQuerySalt
                            Logger.WriteLog(LogCategory.Debugging, "EncryptQuery :" & query)
                            query = CommonCryptoEngine.EncryptSql(query, "<encryption-key>")
                            Logger.WriteLog(LogCategory.Debugging, "Encr. Query :" & query)
                        End If


                        dt = CommonDbEngine.GetDataTable(query, CommonDbEngine.sDBType)
                        ' Example: if RelationshipID "R1" finds no rows, the lookup runs again
                        ' with the row's ScanAuthorize value and only ISACTIVE=1 links. That
                        ' second result is bound even if it is empty.
                        If dt.Rows.Count > 0 Then
                            grConNSDlAuthSign.DataSource = dt

                        Else

                            query = ""

                            query &= " Select ou_new.cn,ou_new.uid,ou_new.physicaldeliveryofficename,ou_new.title,ou_new.telephonenumber,ou_new.departmentnumber,ou_new.ou From mzd.ou_new Inner Join mzd.cln_clntrnsloc on trim(ou_new.uid)= trim(cln_clntrnsloc.SBU_USERID) WHERE cln_clntrnsloc.clientid='" & Convert.ToString(grViewClient.GetRowCellValue(grViewClient.FocusedRowHandle, CCDepositNus.ScanAuthorize)).Replace("'", "''") & "'"
                            query &= " and cln_clntrnsloc.ISACTIVE=1"

                            If CommonDbEngine.sDBType = "sqlserver" Then
                                CommonDbEngine.sQuerySalt = CStr(Rnd())
                                query = query & "<salt-separator>" & CommonDbEngine.sQuerySalt
                                Logger.WriteLog(LogCategory.Debugging, "EncryptQuery :" & query)
                                query = CommonCryptoEngine.EncryptSql(query, "<encryption-key>")
                                Logger.WriteLog(LogCategory.Debugging, "Encr. Query :" & query)
                            End If

                            dt = CommonDbEngine.GetDataTable(query, CommonDbEngine.sDBType)
                            grConNSDlAuthSign.DataSource = dt

                        End If


                        ' Makes the bound signatory rows editable once a scan-authorize row is
                        ' selected.
                        grViewNSDlAuthSign.OptionsBehavior.Editable = True

                    Else
                        ' Unselecting clears the scan-authorize state and locks the scan-auth box,
                        ' but the signatory grid keeps its last data.
                        grViewClient.SetRowCellValue(grViewClient.FocusedRowHandle, CCDepositNus.IsScanAuthorizeSelect, 0)
                        sClientId = ""
                        idsettlNuRelIdClient = 0
                        sScanAuthChk = ""
                        chkScanAuth.Checked = False
                        chkScanAuth.Enabled = False


                    End If
                ElseIf sSelectionSLactivity = AcfString.CloseAndTransferCC Then
                    If grViewClient.GetRowCellValue(grViewClient.FocusedRowHandle, CCDepositNus.IsCloseAndCCTransSelect) = 0 Then
                        grViewClient.SetRowCellValue(grViewClient.FocusedRowHandle, CCDepositNus.IsCloseAndCCTransSelect, 1)
                        sClientId = grViewClient.GetRowCellValue(grViewClient.FocusedRowHandle, CCDepositNus.DepositClientID).ToString.Trim()
                        idsettlNuRelIdClient = CInt(grViewClient.GetRowCellValue(grViewClient.FocusedRowHandle, CCDepositNus.RelationshipID).ToString.Trim())

                        chkScanAuth.Checked = False
                        chkScanAuth.Enabled = False

                    Else
                        grViewClient.SetRowCellValue(grViewClient.FocusedRowHandle, CCDepositNus.IsCloseAndCCTransSelect, 0)
                        sClientId = ""
                        idsettlNuRelIdClient = 0
                    End If

                End If

                ' Keeps one selection in the grid. Example: with three rows, row 1 focused and
                ' ScanAuthorize chosen, rows 0 and 2 lose all four flags and row 1 keeps only
                ' IsScanAuthorizeSelect. If the caption matches no activity, the focused row is
                ' left as it is.
                For i = 0 To grViewClient.RowCount - 1
                    If i <> ifocusrowhndle Then
                        grViewClient.SetRowCellValue(i, CCDepositNus.IsModifyAddressSelect, 0)
                        grViewClient.SetRowCellValue(i, CCDepositNus.IsScanAuthorizeSelect, 0)
                        grViewClient.SetRowCellValue(i, CCDepositNus.IsCloseAndCCTransSelect, 0)
                        grViewClient.SetRowCellValue(i, CCDepositNus.IsStausPostSelect, 0)

                    Else
                        If sSelectionSLactivity = AcfString.ModifyAddress Then
                            grViewClient.SetRowCellValue(i, CCDepositNus.IsScanAuthorizeSelect, 0)
                            grViewClient.SetRowCellValue(i, CCDepositNus.IsCloseAndCCTransSelect, 0)
                            grViewClient.SetRowCellValue(i, CCDepositNus.IsStausPostSelect, 0)
                        ElseIf sSelectionSLactivity = AcfString.ScanAuthorize Then
                            grViewClient.SetRowCellValue(i, CCDepositNus.IsModifyAddressSelect, 0)
                            grViewClient.SetRowCellValue(i, CCDepositNus.IsCloseAndCCTransSelect, 0)
                            grViewClient.SetRowCellValue(i, CCDepositNus.IsStausPostSelect, 0)

                        ElseIf sSelectionSLactivity = AcfString.CloseAndTransferCC Then
                            grViewClient.SetRowCellValue(i, CCDepositNus.IsModifyAddressSelect, 0)
                            grViewClient.SetRowCellValue(i, CCDepositNus.IsScanAuthorizeSelect, 0)
                            grViewClient.SetRowCellValue(i, CCDepositNus.IsStausPostSelect, 0)
                        End If
                    End If
                Next
            End If
        Catch ex As Exception
            CommonDbEngine.ShowExceptionMessageBox(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Only records the ticked column's caption when the editor's checked value is 1; the state
    ''' reset and row changes happen in the CheckStateChanged handler.
    ''' </summary>
    Private Sub RepCheckSelection_Click(sender As Object, e As EventArgs) Handles repCheckSelection.Click

        Try
            sSelectionSLactivity = ""
            If repCheckSelection.ValueChecked = 1 Then
                sSelectionSLactivity = grViewClient.FocusedColumn.Caption

            End If

        Catch ex As Exception
            CommonDbEngine.ShowExceptionMessageBox(ex, Me)
        End Try


    End Sub

#End Region

    ''' <summary>
    ''' Once an account type passes validation, its editor is locked and Refresh is enabled;
    ''' btnRefresh_Click is what re-enables the editor.
    ''' </summary>
    Private Sub leActype_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles leActype.Validating
        btnRefresh.Enabled = True
        leActype.Enabled = False
    End Sub


    ''' <summary>
    ''' After a Yes confirmation, empties the client grid and focuses the account-type editor again.
    ''' It also disables Refresh and the three scanner buttons, enables Exit and clears sSignrefNo.
    ''' Answering No changes nothing.
    ''' </summary>
    Private Sub btnRefresh_Click()
        If DevExpress.XtraEditors.XtraMessageBox.Show(AcfString.ConfirmRefresh, InfoString.ConfirmCaption & Me.Text, MessageBoxButtons.YesNo) = System.Windows.Forms.DialogResult.Yes Then
            grConClient.DataSource = Nothing
            leActype.Enabled = True
            leActype.Focus()
            btnRefresh.Enabled = False
            btnExit.Enabled = True
            btnResetScanner.Enabled = False
            btnScanSignature.Enabled = False
            btnSelectScanner.Enabled = False
            sSignrefNo = ""
        End If
    End Sub


End Class
