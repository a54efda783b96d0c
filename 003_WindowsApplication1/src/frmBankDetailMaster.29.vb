' Verifies a client's bank account by penny drop from a single button handler on a DevExpress
' form. The handler resolves a template ID and its AMC code, initialises a connection through the
' client-level functions object, then either reuses an existing penny-drop record for the account
' number and IFSC or requests a fresh bank response. Results fill the penny flag, date and name
' boxes. Under Option Compare Text, the "VALID" and "YES" checks ignore case.
Option Compare Text

Imports System.ServiceModel
Imports DevExpress.XtraEditors
Imports CCMService.Common

Partial Public Class frmBankDetailMaster
    Inherits XtraForm
    Implements IMenuDetails

    Dim xClient As TORVEDOR.clsClientMaster
    Dim xFunctions As clientlevel.Cliole
    Dim ObjEkycdata As ekyc.ekycdata
    ''' <summary>
    ''' Holds a Boolean flag set by the handler when the bank response has a "status" column; it
    ''' sits beside chkmanulapennydrop, which marks the "bank_account_exists" shape.
    ''' </summary>
    Dim temp As Object
    Dim chkmanulapennydrop As Object

    Private Delegate Sub InvokeCallback1()
    Private Delegate Sub InvokeCallback2()
    Private Delegate Sub InvokeCallback3()
    Private Delegate Sub InvokeCallback4()
    Private Delegate Sub InvokeCallback5()
    Private Delegate Sub InvokeCallback6()

    Private Sub btnsdlverify_Click(sender As Object, e As EventArgs) Handles btnnsdlverify.Click
        Try
            ' The focused row is read first but tested only after the connection succeeds; a
            ' negative handle, meaning no selected row, ends the handler without touching the
            ' fields.
            Dim lcnseclientBnkflag As Integer = grVwldbankdetails.FocusedRowHandle
            Dim templateID As String
            templateID = xClient.getnsdlclientdetails(Companycode, 6, "", "", 1)
            Dim dtamccode As DataTable = UcoBankFun(templateID, gConnectionString)
            ' An empty lookup for the template ID shows the message and leaves through Exit Try,
            ' so no connection or verification is attempted.
            If dtamccode.Rows.Count = 0 Then
                Dim dr As DialogResult
                dr = XtraMessageBox.Show("Please Add this Client in Demat Application Form under Template ID : 650003")
                Exit Try
            End If
            Dim sdlamccode As String = dtamccode.Rows(0)("sdlamccode").ToString.Trim
            Dim connstring As Object = ldconnectionstring()
            Dim Stat As String
            Stat = xFunctions.CCMInitconnection(tcSqlsource, tcSqluser, tcSqlUsercredential)
            ' Only a status beginning with "00" lets verification continue; any other code shows
            ' the support message and exits.
            If Stat.Substring(0, 2) <> "00" Then
                Dim errMessage As String
                errMessage = "Some Problem exists in Connection Function call ,Please Contact Support"
                Dim aa As MsgBoxResult
                aa = MsgBox(errMessage)
                Exit Sub
            End If
            If lcnseclientBnkflag < 0 Then Exit Try
            Dim lcnsdlaccountno As String = ctxtnsdlacno.Text.Trim
            Dim lcnsdlpannybankifsccode As String = ctxtnsdlIFSCCode.Text.Trim
            Dim lcClientname As String = ctxtClientName.Text.Trim
            Dim CheckExist As DataTable
            ' A lookup that returns Nothing or no rows means no earlier penny-drop entry exists
            ' for this account and IFSC, so a new bank request is made.
            CheckExist = ObjEkycdata.getPennydropcount(xFunctions, lcnsdlaccountno, lcnsdlpannybankifsccode, True, "")

            If CheckExist Is Nothing OrElse CheckExist.Rows.Count = 0 Then
                Dim lcBankStatus As String = String.Empty
                Stat = xFunctions.CCMInitconnection(tcSqlsource, tcSqluser, tcSqlUsercredential)
                Dim resultNsdl As DataTable = ObjEkycdata.getbankresponce(xFunctions, lcnsdlaccountno, lcnsdlpannybankifsccode, lcClientname, sdlamccode, lcBankStatus, True, True, Companycode)
                ' Both flags are reset on every request so an earlier click's response shape
                ' cannot decide this one.
                temp = False
                chkmanulapennydrop = False

                If resultNsdl IsNot Nothing Then
                    ' The columns present decide the response shape; if neither "status" nor
                    ' "bank_account_exists" exists, no field is changed.
                    If (resultNsdl IsNot Nothing AndAlso resultNsdl.Rows.Count > 0) And resultNsdl.Columns.Contains("status") Then
                        temp = True
                    ElseIf (resultNsdl IsNot Nothing AndAlso resultNsdl.Rows.Count > 0) And resultNsdl.Columns.Contains("bank_account_exists") Then
                        chkmanulapennydrop = True
                    End If
                ElseIf resultNsdl Is Nothing Then
                    XtraMessageBox.Show("Bank verification Status not found." & vbCrLf & "Please try again", "Passed", MessageBoxButtons.OK, MessageBoxIcon.Hand)
                    Exit Sub
                End If

                If temp = True Then
                    ' For example, a status of "valid" also matches because comparison is textual;
                    ' both branches copy the same three columns from the first row.
                    If resultNsdl IsNot Nothing AndAlso resultNsdl.Rows.Count > 0 AndAlso resultNsdl.Rows(0)("status") = "VALID" Then
                        ctxtnsdlpennyflag.Text = resultNsdl.Rows(0)("account_holder_name")
                        dnsdlpennydate.Text = resultNsdl.Rows(0)("Processed_date")
                        ctxtnsdlpannyname.Text = resultNsdl.Rows(0)("Status_description")
                    End If
                ElseIf chkmanulapennydrop = True Then
                    If resultNsdl IsNot Nothing AndAlso resultNsdl.Rows.Count > 0 AndAlso resultNsdl.Rows(0)("bank_account_exists") = "YES" Then
                        ctxtnsdlpennyflag.Text = resultNsdl.Rows(0)("account_holder_name")
                        dnsdlpennydate.Text = resultNsdl.Rows(0)("Processed_date")
                        ctxtnsdlpannyname.Text = resultNsdl.Rows(0)("Status_description")

                    End If
                End If
            Else
                Dim dr As DialogResult
                ' When an entry already exists, its first row fills the fields instead of calling
                ' the bank service again.
                dr = XtraMessageBox.Show("Success Entry Already Exists", "Passed", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                'getting Bankresponce Data 
                ctxtnsdlpennyflag.Text = CheckExist.Rows(0)("account_holder_name")
                dnsdlpennydate.Text = CheckExist.Rows(0)("Processed_date")
                ctxtnsdlpannyname.Text = CheckExist.Rows(0)("Status_description")
            End If
        Catch ex As Exception
            ' Rethrowing keeps the original stack trace for whatever handles the click's
            ' exception.
            Throw
        End Try
    End Sub
End Class
