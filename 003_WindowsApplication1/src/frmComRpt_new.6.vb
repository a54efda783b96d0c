' Lets a report window close only after the user confirms, then re-enables the main menu entries
' that were disabled while it was open. It picks the report's own entry from formAction,
' re-enables a fixed set of shared entries, logs an audit action and closes the form. A separate
' helper checks the From and To date pickers and returns an error message or an empty string.
' Option Compare Text makes string comparisons here case-insensitive, so the Type check also
' matches "date" or "DATE".
Option Compare Text

Imports Microsoft.VisualBasic.PowerPacks.Printing.Compatibility.VB6
Imports DevExpress.XtraEditors
Imports DevExpress.XtraBars
Imports Oracle.ManagedDataAccess.Client
Imports System.Data.Common
Imports Microsoft.VisualBasic.Devices
Imports DevExpress
Imports CCMService.Entity
Imports DevExpress.Utils
Imports System.Security.Cryptography
Imports System.Drawing.Text
Imports System.Data.SqlClient
Imports System.Net.NetworkInformation
Imports System.Security.Cryptography.X509Certificates
Imports System.Net.Sockets
Imports DevExpress.XtraEditors.Repository
Imports System.Security.Permissions
Imports DevExpress.Data.Linq.Helpers
Imports System.Data.OleDb
Imports DevExpress.XtraLayout.Customization
Imports DevExpress.Xpo.DB.Helpers
Imports System.ServiceModel
Imports CCMService.Common
Imports CCMService.Authentication

Partial Public Class frmComRpt_new
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Selects which menu item CloseReportForm re-enables; codes with no Case branch, such as 12 to
    ''' 14 or 21 to 25, re-enable only the shared items.
    ''' </summary>
    Private formAction As Integer
    ''' <summary>
    ''' Becomes True only after the user confirms closing.
    ''' </summary>
    Private formClosedOK As Boolean

    ''' <summary>
    ''' Does nothing when the user answers No, so the form stays open and the menus stay as they
    ''' were.
    ''' </summary>
    Private Sub CloseReportForm()
        If (XtraMessageBox.Show("Do you want to close this report?", "Verify " + Text, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes) Then
            Select Case formAction
                Case 1
                    frmMenu.mnurptclient.Enabled = True
                Case 2
                    frmMenu.mnurptverify.Enabled = True
                Case 3
                    frmMenu.mnurptnverify.Enabled = True
                Case 4
                    frmMenu.mnuutireport1.Enabled = True
                Case 5
                    frmMenu.mnuutireport2.Enabled = True
                Case 6
                    frmMenu.mnuutireport3.Enabled = True
                Case 7
                    frmMenu.mnuutirpt12.Enabled = True
                Case 8
                    frmMenu.mnuutireport6.Enabled = True
                Case 9
                    frmMenu.mnuutirpt11.Enabled = True
                Case 10
                    frmMenu.mnuutirpt10.Enabled = True
                Case 15
                    frmMenu.mnuutirpt9.Enabled = True
                Case 16
                    frmMenu.mnuutirpt8.Enabled = True
                Case 17
                    frmMenu.mnuutireport11.Enabled = True
                Case 18
                    frmMenu.mnuutireport13.Enabled = True
                Case 19
                    frmMenu.mnuutirpt7.Enabled = True
                Case 20
                    frmMenu.mnuutireport4.Enabled = True
                Case 11
                    frmMenu.mnuidbiclientdetails.Enabled = True
                Case 26
                    frmMenu.mnuRptInventory.Enabled = True
                Case 27
                    frmMenu.mnurptutipoa.Enabled = True
                Case 28
                    frmMenu.mnurptutisa.Enabled = True
                Case 29
                    frmMenu.mnurptkra.Enabled = True
                Case 30
                    frmMenu.mnurptageing.Enabled = True
                Case 31
                    frmMenu.mnurptutifatca.Enabled = True
                Case 32
                    frmMenu.mnuUserlistReport.Enabled = True
                Case 42
                    frmMenu.mnuRptInOutAudit.Enabled = True
                Case 46
                    frmMenu.mnurptUCCExport.Enabled = True
            End Select
            ' These shared items are re-enabled for every formAction value, including values
            ' without a branch above.
            With frmMenu
                .mnucompparameter.Enabled = True
                .mnCompany.Enabled = True
                .mnumandatory.Enabled = True
                .mnuResetDisplay.Enabled = True
            End With
            ActionAudit.Instance.RegisterAction(ActionAudit.UserAction.Refresh, GetRefreshButton())

            ' Set before Close so it is already True when the form's closing events run, which
            ' Close raises synchronously.
            formClosedOK = True
            Me.Close()
        End If
    End Sub
    '----- This is the common validation function for entire form -----
    Private Function validateddp(ByVal sender As System.Object, ByVal errormsg As String) As Object
        ' The result travels only through the return value: errormsg is ByVal, so assigning it
        ' never changes the caller's variable. An empty string means both dates passed. Nothing is
        ' returned if an exception is shown instead, for example when CDate cannot convert an
        ' EditValue.
        Try
            Dim errmsg As String = ""
            errormsg = ""
            ' sender.Type is late-bound, so any object exposing a Type member is accepted; for any
            ' other Type value both date blocks are skipped and the result is "".
            If sender.Type = "Date" Then
                ' Or does not short-circuit, so both tests run even when the first is True.
                If IsDBNull(ddpFromdate.Text) Or ddpFromdate.Text = Nothing Then
                    errormsg = "Date From should not be empty"
                    validateddp = errormsg : Exit Function
                Else
                    If Not IsDate(ddpFromdate.DateTime) Then
                        errormsg = "Date From should be a Date"
                        validateddp = errormsg : Exit Function
                    End If
                End If
            End If
            If sender.Type = "Date" Then
                If IsDBNull(ddpTodate.Text) Or ddpTodate.Text = Nothing Then
                    errormsg = "Date To should not be empty"
                    validateddp = errormsg : Exit Function
                Else
                    If Not IsDate(ddpTodate.DateTime) Then
                        errormsg = "Date To should be a Date"
                        validateddp = errormsg : Exit Function
                    End If

                    ' Equal dates pass; a To date one day earlier than From fails with this
                    ' message.
                    If CDate(ddpTodate.EditValue) < CDate(ddpFromdate.EditValue) Then
                        errormsg = "Date From should not be greater than Date To"
                        validateddp = errormsg : Exit Function
                    End If
                End If
            End If
            validateddp = ""
        Catch ex As Exception
            ShowErrorMessage(ex, Me)
        End Try
    End Function

End Class
