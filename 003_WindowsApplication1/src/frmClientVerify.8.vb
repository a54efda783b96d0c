' Lets a user tick accounts in the grVwVerifyClient grid as verified, keeping the grid's "Verify
' Checked", "Users", "Template Checked" and "Editor Users" columns in step with the running count
' mncount shown in lblRecordsVerified. For the two test user identities, each tick first looks the
' account up in the FINACLE account and client tables. The table and join depend on the numeric
' account type in leAcctType, and a missing match forces the row back to unchecked. Clicking any
' cell passes the focused row to UpdateToVerification with field names picked by the same account
' type. The form also exports the grid to Excel after an audit entry, and pushes frmMenu's logo
' controls to the back when maximized. Option Compare Text makes the string = checks here, such as
' user name and database type, case-insensitive.
Option Compare Text

Imports DevExpress.Utils.Drawing
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.CalendarControl
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Columns
Imports Microsoft.VisualBasic.ApplicationServices
Imports Microsoft.VisualBasic.FileIO
Imports Renci.SshNet
Imports System.Windows.Forms.VisualStyles.VisualStyleElement
Imports System.Net.WebRequestMethods
Imports System.Windows.Forms.LinkLabel
Imports System.Data.OleDb
Imports DevExpress.CodeParser
Imports Oracle.ManagedDataAccess.Client
Imports DevExpress.XtraGrid.Views.Grid
Imports CCMService
Imports DevExpress.XtraRichEdit
Imports clientlevel.SharedCode

Partial Public Class frmClientVerify
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Takes a fresh Rnd() value before each MSSQL lookup in repVerify_CheckStateChanged, and that
    ''' value is appended to the query text before encryption.
    ''' </summary>
    Private sqlkey1 As String


    ''' <summary>
    ''' Runs when the verify check box changes on the focused row. It decides whether the row is
    ''' forced unchecked (a lookup found nothing) or simply toggled, then adjusts mncount and the
    ''' label to match.
    ''' </summary>
    Private Sub repVerify_CheckStateChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RepVerify.CheckStateChanged
        Dim strqry As String = ""
        Dim stralert As String = ""
        Dim dtrowcheck As New DataTable
        Dim rowfound As Boolean = False

        ' A negative handle means no data row is focused, so nothing changes and only the empty
        ' table is disposed at the end.
        If grVwVerifyClient.FocusedRowHandle >= 0 Then

            Dim acctno = grVwVerifyClient.GetRowCellValue(grVwVerifyClient.FocusedRowHandle, 
                                                          clsAccountNumberCreate.AcctNumCol).ToString()
            ' The row to edit is the one whose first column matches the focused account number. If
            ' none matches, the handle is negative and the grid and count stay as they are.
            Dim rowHandle As Integer = grVwVerifyClient.LocateByValue(0, grVwVerifyClient.Columns(0), acctno)
            ' Only these two identities trigger a database check. For every other user rowfound
            ' stays False and the row is just toggled.
            If gUserInfo(16) = clsAccountNumberCreate.testTeamUserName Or
                gUserInfo(16) = clsAccountNumberCreate.testLoginId Then

                ' The type 1 check runs only for the test team user. It joins on the primary
                ' client id with system code TT, so for the other test identity type 1 skips the
                ' lookup.
                If gUserInfo(16) = clsAccountNumberCreate.testTeamUserName Then
                    If leAcctType.EditValue = 1 Then
                        strqry = ""
                        strqry = strqry & " Select AC.AHN_ACID, CL.AHN_CLTDAT, CL.AHN_CLTNAM  FROM FINACLE.AHBMS_ACCT AC, FINACLE.AHBMS_CLIENT CL "
                        ' Doubling single quotes keeps an apostrophe in the account number inside
                        ' the SQL string literal.
                        strqry = strqry & " WHERE " & clsAccountNumberCreate.AcctNumCol & "='" & acctno.Replace("'", "''") & "' "
                        strqry = strqry & " AND CL.AHN_CLTNUM = AC.AHN_PRMCLTID  AND AC.AHN_SYSCOD='TT' "
                        ' For MSSQL the query text goes through EncryptSql before
                        ' ExecuteDataTable, so that call gets the encrypted form. Other database
                        ' types get the plain text.
                        If gDatabaseType = "MSSQL" Then
                            sqlkey1 = Rnd()
                            strqry = strqry & "''" & sqlkey1
                            CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Application,
                                                              "qry - sqlkey1 " & strqry)
                            strqry = CCMService.Common.CommonCryptoEngine.EncryptSql(strqry, "s_key")
                            CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Application,
                                                              "qry encrypted " & strqry)
                        End If
                        dtrowcheck = ExecuteDataTable(strqry, gConnectionString, gDatabaseName,
                                                      gDatabaseName, stralert, gDatabaseType)
                        ' Zero rows means the account has no matching client record. The user is
                        ' told to re-verify, and rowfound makes the row reset to unchecked instead
                        ' of toggling.
                        If dtrowcheck.Rows.Count = 0 Then
                            Dim result As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show(
                                "This verify count is Not marked." & vbCrLf & _
                                "Can you please re-verify thid data.." & vbCrLf & _
                                    "Thank You.!", "View B10 - " & Me.Text)
                            rowfound = True
                        End If
                    End If
                End If

                ' This is a separate If, not an ElseIf of the type 1 block, so types 2 to 7 are
                ' checked for both test identities.
                If leAcctType.EditValue = 2 Or leAcctType.EditValue = 3 Then

                    strqry = ""
                    strqry = strqry & " Select AC.AHN_ACID, CL.AHN_CLTDAT, CL.AHN_CLTNAM  FROM FINACLE.AHBMS_ACCT AC, FINACLE.AHBMS_CLIENT CL "
                    strqry = strqry & " WHERE " & clsAccountNumberCreate.AcctNumCol & "='" & acctno.Replace("'", "''") & "' "
                    ' Types 2 and 3 join on the secondary client id and accept only system code
                    ' CF.
                    strqry = strqry & " AND CL.AHN_CLTNUM = AC.AHN_SECCLTID  AND AC.AHN_SYSCOD='CF' "
                    If gDatabaseType = "MSSQL" Then
                        sqlkey1 = Rnd()
                        strqry = strqry & "''" & sqlkey1
                        CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Application,
                                                          "qry - sqlkey1 " & strqry)
                        strqry = CCMService.Common.CommonCryptoEngine.EncryptSql(strqry, "s_key")
                        CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Application,
                                                          "qry encrypted " & strqry)
                    End If
                    dtrowcheck = ExecuteDataTable(strqry, gConnectionString, gDatabaseName,
                                                  gDatabaseName, stralert, gDatabaseType)
                    If dtrowcheck.Rows.Count = 0 Then
                        Dim result As DialogResult =
                                DevExpress.XtraEditors.XtraMessageBox.Show(
                                    "This verify count is Not marked." & vbCrLf & _
                                    "Can you please re-verify thid data.." & vbCrLf & _
                                    "Thank You.!", "View B10 - " & Me.Text)
                        rowfound = True
                    End If
                ElseIf leAcctType.EditValue = 4 Or leAcctType.EditValue = 5 Then
                    strqry = ""
                    ' Types 4 and 5 read AHN_INVCLTDAT and accept only system code LF, again
                    ' through the secondary client id.
                    strqry = strqry & " Select AC.AHN_ACID, CL.AHN_INVCLTDAT, CL.AHN_CLTNAM  FROM FINACLE.AHBMS_ACCT AC, FINACLE.AHBMS_CLIENT CL "
                    strqry = strqry & " WHERE " & clsAccountNumberCreate.AcctNumCol & "='" & acctno.Replace("'", "''") & "' "
                    strqry = strqry & " AND CL.AHN_CLTNUM = AC.AHN_SECCLTID  AND AC.AHN_SYSCOD='LF' "
                    If gDatabaseType = "MSSQL" Then
                        sqlkey1 = Rnd()
                        strqry = strqry & "''" & sqlkey1
                        CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Application,
                                                          "qry - sqlkey1 " & strqry)
                        strqry = CCMService.Common.CommonCryptoEngine.EncryptSql(strqry, "s_key")
                        CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Application,
                                                          "qry encrypted " & strqry)
                    End If
                    dtrowcheck = ExecuteDataTable(strqry, gConnectionString, gDatabaseName,
                                                  gDatabaseName, stralert, gDatabaseType)

                    If dtrowcheck.Rows.Count = 0 Then
                        Dim result As DialogResult =
                                DevExpress.XtraEditors.XtraMessageBox.Show(
                                    "This verify count is Not marked." & vbCrLf & _
                                    "Can you please re-verify thid data.." & vbCrLf & _
                                    "Thank You.!", "View B10 - " & Me.Text)
                        rowfound = True
                    End If
                ElseIf leAcctType.EditValue = 6 Or leAcctType.EditValue = 7 Then
                    strqry = ""
                    strqry = strqry & " Select AC.AHN_ACID, CL.AHN_XDDT, CL.AHN_CLTNAM  FROM FINACLE.AHBMS_ACCT AC, FINACLE.AHBMS_CLIENT CL "
                    strqry = strqry & " WHERE " & clsAccountNumberCreate.AcctNumCol & "='" & acctno.Replace("'", "''") & "' "
                    ' Types 6 and 7 accept either LF or CF. Any other type value runs no query
                    ' here.
                    strqry = strqry & " AND CL.AHN_CLTNUM = AC.AHN_SECCLTID  AND AC.AHN_SYSCOD IN ('LF','CF') "
                    If gDatabaseType = "MSSQL" Then
                        sqlkey1 = Rnd()
                        strqry = strqry & "''" & sqlkey1
                        CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Application,
                                                          "qry - sqlkey1 " & strqry)
                        strqry = CCMService.Common.CommonCryptoEngine.EncryptSql(strqry, "s_key")
                        CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Application,
                                                          "qry encrypted " & strqry)
                    End If
                    dtrowcheck = ExecuteDataTable(strqry, gConnectionString, gDatabaseName,
                                                  gDatabaseName, stralert, gDatabaseType)
                    If dtrowcheck.Rows.Count = 0 Then
                        DevExpress.XtraEditors.XtraMessageBox.Show(
                                    "This verify count is Not marked." & vbCrLf & _
                                    "Can you please re-verify thid data.." & vbCrLf & _
                                    "Thank You.!", "View B10 - " & Me.Text)
                        rowfound = True
                    End If
                End If
            End If

            ' A failed lookup always leaves the row unchecked, whatever its state was. For
            ' example, with mncount 5 and the row checked, the count drops to 4; if the row was
            ' already unchecked, the count stays 5.
            If (rowfound = True) Then
                Dim vw4 = grVwVerifyClient

                If rowHandle >= 0 Then

                    Dim chkboxscroll = vw4.GetRowCellValue(rowHandle, "Verify Checked")

                    ' The count drops only when the row really was checked, so mncount keeps
                    ' matching the number of checked rows.
                    If chkboxscroll = 1 Then mncount = mncount - 1
                    vw4.SetRowCellValue(rowHandle, "Verify Checked", 0)
                    vw4.SetRowCellValue(rowHandle, "Users", "")

                    vw4.SetRowCellValue(rowHandle, "Template Checked", 0)
                    vw4.SetRowCellValue(rowHandle, "Editor Users", "")

                    lblRecordsVerified.Text = mncount

                End If
            Else
                ' Plain toggle. With mncount 5, an unchecked row becomes checked under the current
                ' user and the count goes to 6; a second tick clears it and returns the count to
                ' 5. Both template columns are reset either way.
                Dim vw4 = grVwVerifyClient

                If rowHandle >= 0 Then

                    Dim chkboxscroll = vw4.GetRowCellValue(rowHandle, "Verify Checked")

                    If chkboxscroll = 1 Then
                        vw4.SetRowCellValue(rowHandle, "Verify Checked", 0)
                        vw4.SetRowCellValue(rowHandle, "Users", "")
                        vw4.SetRowCellValue(rowHandle, "Template Checked", 0)
                        vw4.SetRowCellValue(rowHandle, "Editor Users", "")

                        mncount = mncount - 1

                        lblRecordsVerified.Text = mncount
                    Else
                        vw4.SetRowCellValue(rowHandle, "Verify Checked", 1)
                        ' The current user's id is stored as the verifier of the row.
                        vw4.SetRowCellValue(rowHandle, "Users", frmMenu.pUserId)
                        vw4.SetRowCellValue(rowHandle, "Template Checked", 0)
                        vw4.SetRowCellValue(rowHandle, "Editor Users", "")

                        mncount = mncount + 1

                        lblRecordsVerified.Text = mncount
                    End If

                End If
            End If

        End If

        ' Runs on every path. When no lookup ran, this is the empty table created at the start.
        dtrowcheck.Clear()

        dtrowcheck.Dispose()

    End Sub

    ''' <summary>
    ''' Exports the verify grid through frmExcelExport.ExportButtonClick, with this form passed as
    ''' the owner.
    ''' </summary>
    Private Sub cmdExcel_Click(ByVal sender As System.Object,
                               ByVal e As System.EventArgs) Handles cmdExcel.Click
        Try
            ' The audit entry is written before the export, so if registering it throws, the
            ' export is skipped and the error goes to ProcessException.
            ActionAudit.Instance.RegisterAction(
                ActionAudit.UserAction.Excel, frmMenu.VerifyInfi)
            frmExcelExport.ExportButtonClick(grVwVerifyClient, Me, True, Nothing, Nothing, False, True, False)
        Catch ex As Exception
            ProcessException(ex, Me)
        End Try

    End Sub

    Private Sub Me_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.SizeChanged
        ' Only the maximized state matters. Restoring or resizing the form does not bring these
        ' frmMenu controls back to the front.
        If Me.WindowState = FormWindowState.Maximized Then

            With frmMenu
                .PicApexLogo.SendToBack()
                .PnlCntrApexlogo.SendToBack()
                .lblapexMoto.SendToBack()
                .PnlApexMoto.SendToBack()
            End With
        End If
    End Sub

    Private Sub grVwVerifyClient_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles grVwVerifyClient.KeyDown


    End Sub

    ''' <summary>
    ''' Exits when no data row is focused. Otherwise it reads the account number and "id" of the
    ''' focused row, whichever cell was clicked.
    ''' </summary>
    Private Sub grVwVerifyClient_RowCellClick(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Grid.RowCellClickEventArgs) Handles grVwVerifyClient.RowCellClick

        If grVwVerifyClient.FocusedRowHandle < 0 Then
            Exit Sub
        End If
        Dim accountno As String = grVwVerifyClient.GetRowCellValue(grVwVerifyClient.FocusedRowHandle, 
                                                                   clsAccountNumberCreate.AcctNumCol)
        Dim rowno As Integer = grVwVerifyClient.GetRowCellValue(grVwVerifyClient.FocusedRowHandle, "id")
        ' The account type picks which field names are sent, one call per name: two for types 2
        ' and 3, one for 4 and 5, three for 6 and 7, and one for type 1. Any other value sends
        ' nothing. Every call passes the same remaining arguments.
        If leAcctType.EditValue = 2 Or leAcctType.EditValue = 3 Then
            UpdateToVerification(accountno, rowno, "ac_cltnum", "MSSQL", "", 1,
                                 "SMS_CF_ClientVerification")
            UpdateToVerification(accountno, rowno, "sec_cltnum", "MSSQL", "", 1,
                                 "SMS_CF_ClientVerification")
        ElseIf leAcctType.EditValue = 4 Or leAcctType.EditValue = 5 Then
            UpdateToVerification(accountno, rowno, "sec_cltinvdat", "MSSQL", "", 1,
                                 "SMS_CF_ClientVerification")
        ElseIf leAcctType.EditValue = 6 Or leAcctType.EditValue = 7 Then
            UpdateToVerification(accountno, rowno, "ac_cltnum", "MSSQL", "", 1,
                                 "SMS_CF_ClientVerification")
            UpdateToVerification(accountno, rowno, "sec_cltnum", "MSSQL", "", 1,
                                 "SMS_CF_ClientVerification")
            UpdateToVerification(accountno, rowno, "sec_cltinvdat", "MSSQL", "", 1,
                                 "SMS_CF_ClientVerification")
        ElseIf leAcctType.EditValue = 1 Then
            UpdateToVerification(accountno, rowno, "ac_prmcltid", "MSSQL", "", 1,
                                 "SMS_CF_ClientVerification")
        End If
    End Sub

End Class
