' Verifies a client's bank account by penny drop, either for the focused row of the bank grid or
' for the account typed into the CDSL account and IFSC boxes. It writes the returned beneficiary
' name and penny-drop values back to the grid and form fields. Both handlers run the same
' sequence: load the client's PAN from the NSDL client details, open the connection through ccmobj
' and require a reply starting with "00", then look up any stored penny-drop record. The bank
' response service is called only when no stored record exists; a stored record is reused with a
' warning instead. Option Compare Text makes the string and late-bound comparisons below
' case-insensitive, so "t" passes the DefaultBank test.
Option Compare Text
Imports System.Data
Imports Oracle.ManagedDataAccess.Client
Imports Oracle.ManagedDataAccess.Types
Imports System.Web
Imports System.Security
Imports System.Text.Json
Imports System
Imports System.IO.Compression
Imports System.Net.Http
Imports System.Xml.Serialization
Imports Renci.SshNet
Imports CCMService
Imports TORVEDOR
Imports clientlevel
Imports LdSchil
Imports ekyc
Imports System.Security.Cryptography
Imports Chilkat
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports System.ServiceModel
Imports CCMService.CCMService
Imports DevExpress.XtraEditors.Controls
Imports System.IO.Ports
Imports DevExpress.XtraBars
Imports System.ComponentModel.Design.ObjectSelectorEditor

Partial Public Class frmBankDetailMaster
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails
    ''' <summary>
    ''' Form mode. Only the values 3 and 5 matter here: they decide whether a confirmed grid result
    ''' also fills the CDSL fields (3) or the NSDL fields (5).
    ''' </summary>
    Dim iMode As Integer
    Dim obj As clsClientMaster
    Dim ccmobj As Cliole
    Dim cekycdata As ekycdata
    ''' <summary>
    ''' Declared with no type, so both are Object. Each handler resets them to False before
    ''' classifying a bank response, and at most one becomes True, depending on which status column
    ''' the response carries.
    ''' </summary>
    Dim bverifystatus, bnsdlvverifystatus

    ''' <summary>
    ''' Runs when the verify button in a grid row is pressed, and works on the focused row's account
    ''' number and IFSC.
    ''' </summary>
    Private Sub repoleldbankverbut_ButtonPressed(sender As Object, e As ButtonPressedEventArgs) Handles repoleldbankverbut.ButtonPressed
        Dim result As String
        Try
            ' Captured before any service call. A negative handle, meaning no data row is focused,
            ' skips everything after the connection check.
            Dim indexn As Integer = grVwldbankdetails.FocusedRowHandle
            Dim ccmmsgg As String
            ' Fetches the client's NSDL details as delimited text and binds them to a table. The
            ' PAN is taken from its first row, and an empty table stops the handler with a
            ' message.
            Dim ccmnsdlmsg As String = obj.getnsdlclientdetails(gstrClientID, 6, "", "", 1)
            Dim ccmnsdlds As System.Data.DataTable = myModule.bindnsdlclientdetails(ccmnsdlmsg, gstrnsdlDelimiter)
            If (ccmnsdlds.Rows.Count = 0) Then
                Dim mm = DevExpress.XtraEditors.XtraMessageBox.Show(CCMMessage1)
                Exit Sub
            Else

            End If
            Dim cpanno As String
            cpanno = ccmnsdlds.Rows(0)("PAN").ToString.Trim

            Dim conaops As Object = ldconnectionstring()
            ' Only the first two characters of the reply are checked, and "00" means the
            ' connection opened. A reply shorter than two characters makes Substring throw, and
            ' the Catch rethrows that exception.
            ccmmsgg = ccmobj.CCMInitconnection(tcSqlsource, tcSqluser, tcSqlUsercredential)

            If ccmmsgg.Substring(0, 2) <> "00" Then
                MsgBox(ccmc18008_common, MsgBoxStyle.OkOnly)
                Exit Sub
            End If
            If (indexn >= 0) Then
                Dim ccmbankaccountnos As String = grVwldbankdetails.GetRowCellValue(indexn, "bankaccountnos").ToString.Trim
                Dim ccmbankifsccode As String = grVwldbankdetails.GetRowCellValue(indexn, "bankifsccode").ToString.Trim
                Dim ClientName As String = ctxtClientName.Text.Trim
                Dim dsNSDLresult As DataTable
                ' Looks up an already stored penny-drop record for this account and IFSC. The bank
                ' service is called only when this lookup returns Nothing or no rows.
                dsNSDLresult = cekycdata.getPennydropcount(ccmobj, ccmbankaccountnos, ccmbankifsccode, True, "")

                If (dsNSDLresult Is Nothing) OrElse (dsNSDLresult.Rows.Count = 0) Then
                    Dim ccmbankresponcestatus As String = String.Empty
                    ' The connection is reinitialised before each cekycdata call, but its reply is
                    ' not checked again here.
                    ccmmsgg = ccmobj.CCMInitconnection(tcSqlsource, tcSqluser, tcSqlUsercredential)
                    ' ccmbankresponcestatus is passed in empty. The columns of the returned table
                    ' decide how the result is read below.
                    Dim ccmresult As DataTable = cekycdata.getbankresponce(ccmobj, ccmbankaccountnos, ccmbankifsccode, ClientName, cpanno, ccmbankresponcestatus, True, True, ccmsource256)

                    bverifystatus = False
                    bnsdlvverifystatus = False
                    ' The response shape picks the branch: a VerificationStatus column sets
                    ' bverifystatus, otherwise an AuthenticationbankresponseSource column sets
                    ' bnsdlvverifystatus. A non-null table with no rows, or with neither column,
                    ' leaves both False, and the handler ends without any message or change.
                    If (ccmresult IsNot Nothing) Then
                        If (ccmresult IsNot Nothing AndAlso ccmresult.Rows.Count > 0) And (ccmresult.Columns.Contains("VerificationStatus")) Then
                            bverifystatus = True
                        ElseIf (ccmresult IsNot Nothing AndAlso ccmresult.Rows.Count > 0) And (ccmresult.Columns.Contains("AuthenticationbankresponseSource")) Then
                            bnsdlvverifystatus = True
                        End If
                    ElseIf (ccmresult Is Nothing) Then
                        Dim m = DevExpress.XtraEditors.XtraMessageBox.Show(ccmc18009_bank, Contextstr59, MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End If

                    If bverifystatus = True Then

                        ' Only a status equal to ccmverifystatus updates anything. On a match the
                        ' stored record is read again and its row 0 is used without a row check,
                        ' so that lookup must return a row once the response reports verified.
                        If (ccmresult IsNot Nothing AndAlso ccmresult.Rows.Count > 0) AndAlso (ccmresult.Rows(0)("VerificationStatus") = ccmverifystatus) Then
                            ccmmsgg = ccmobj.CCMInitconnection(tcSqlsource, tcSqluser, tcSqlUsercredential)
                            dsNSDLresult = cekycdata.getPennydropcount(ccmobj, ccmbankaccountnos, ccmbankifsccode, True, "")
                            grVwldbankdetails.SetRowCellValue(indexn, "ppennydropcall", dsNSDLresult.Rows(0)("datepennydrop"))
                            grVwldbankdetails.SetRowCellValue(indexn, "bankpennydropdate", dsNSDLresult.Rows(0)("pennydropname"))
                            grVwldbankdetails.SetRowCellValue(indexn, "ppennydropbankname", dsNSDLresult.Rows(0)("BenificiaryName"))
                            ' The default-bank test reads grid row 0, not the focused row. It asks
                            ' for confirmation before copying the values into the CDSL penny-drop
                            ' fields.
                            If (iMode = 3 And (grVwldbankdetails.GetRowCellValue(0, "DefaultBank")).ToString.Trim = "T") Then
                                result = DevExpress.XtraEditors.XtraMessageBox.Show(ccmc193_CB, "ConfirmMessage", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
                                If (result = vbYes) Then
                                    ctxtcdslpennyname.Text = dsNSDLresult.Rows(0)("BenificiaryName")
                                    ctxtpennydrop.Text = dsNSDLresult.Rows(0)("datepennydrop")
                                    ddatepennydrop.Text = dsNSDLresult.Rows(0)("pennydropname")
                                End If
                            End If
                        ' Works like the mode 3 case, but after confirmation it fills the NSDL
                        ' penny-drop fields.
                        If (iMode = 5 And (grVwldbankdetails.GetRowCellValue(0, "DefaultBank")).ToString.Trim = "T") Then
                            result = DevExpress.XtraEditors.XtraMessageBox.Show(ccmc193_CB, "ConfirmMessage", MessageBoxButtons.YesNo, MessageBoxIcon.Question)

                            If (result = vbYes) Then

                                ctxtnsdlpennyflag.Text = dsNSDLresult.Rows(0)("datepennydrop")

                                dnsdlpennydate.Text = dsNSDLresult.Rows(0)("pennydropname")

                                ctxtnsdlpannyname.Text = dsNSDLresult.Rows(0)("BenificiaryName")

                            End If
                        End If
                        End If

                    ElseIf bnsdlvverifystatus = True Then

                        ' Mirrors the VerificationStatus branch with the other status column.
                        ' Rows(0) is reachable despite the non-short-circuit And, because this
                        ' flag is only set when the table has rows.
                        If (ccmresult.Rows.Count > 0) And (ccmresult.Rows(0)("AuthenticationbankresponseSource") = ccmverifystatus) Then
                            ccmmsgg = ccmobj.CCMInitconnection(tcSqlsource, tcSqluser, tcSqlUsercredential)
                            dsNSDLresult = cekycdata.getPennydropcount(ccmobj, ccmbankaccountnos, ccmbankifsccode, True, "")
                            grVwldbankdetails.SetRowCellValue(indexn, "ppennydropcall", dsNSDLresult.Rows(0)("datepennydrop"))
                            grVwldbankdetails.SetRowCellValue(indexn, "bankpennydropdate", dsNSDLresult.Rows(0)("pennydropname"))
                            grVwldbankdetails.SetRowCellValue(indexn, "ppennydropbankname", dsNSDLresult.Rows(0)("BenificiaryName"))
                            If (iMode = 3 And (grVwldbankdetails.GetRowCellValue(0, "DefaultBank")).ToString.Trim = "T") Then
                                result = DevExpress.XtraEditors.XtraMessageBox.Show(ccmc193_CB, "ConfirmMessage", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
                                If (result = vbYes) Then
                                    ctxtcdslpennyname.Text = dsNSDLresult.Rows(0)("BenificiaryName")
                                    ctxtpennydrop.Text = dsNSDLresult.Rows(0)("datepennydrop")
                                    ddatepennydrop.Text = dsNSDLresult.Rows(0)("pennydropname")
                                End If
                            End If
                            If (iMode = 5 And (grVwldbankdetails.GetRowCellValue(0, "DefaultBank")).ToString.Trim = "T") Then
                                result = DevExpress.XtraEditors.XtraMessageBox.Show(ccmc193_CB, "ConfirmMessage", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
                                If (result = vbYes) Then
                                    ctxtnsdlpennyflag.Text = dsNSDLresult.Rows(0)("datepennydrop")
                                    dnsdlpennydate.Text = dsNSDLresult.Rows(0)("pennydropname")
                                    ctxtnsdlpannyname.Text = dsNSDLresult.Rows(0)("BenificiaryName")
                                End If
                            End If
                        End If
                    End If
                Else
                    ' A stored record exists, so no bank call is made. The user is warned, and the
                    ' grid row gets the stored values, with DBNull fields left as they were.
                    Dim qk As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show(ccmc19454_common, Contextstr59, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    With dsNSDLresult.Rows(0)
                        If Not IsDBNull(.Item("datepennydrop")) Then
                            grVwldbankdetails.SetRowCellValue(indexn, "ppennydropcall", .Item("datepennydrop"))
                        End If
                        If Not IsDBNull(.Item("pennydropname")) Then
                            grVwldbankdetails.SetRowCellValue(indexn, "bankpennydropdate", .Item("pennydropname"))
                        End If
                        If Not IsDBNull(.Item("BenificiaryName")) Then
                            grVwldbankdetails.SetRowCellValue(indexn, "ppennydropbankname", .Item("BenificiaryName"))
                        End If
                    End With
                End If

            End If
        Catch ex As Exception
            ' Throw without an argument rethrows the original exception with its stack trace, so
            ' failures propagate out of this event handler.
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Verifies the account typed into the CDSL account and IFSC boxes, using the same checks as
    ''' the grid handler. It writes only to the CDSL penny-drop fields and never asks for
    ''' confirmation or looks at iMode.
    ''' </summary>
    Private Sub btncdslverify_Click(sender As Object, e As System.EventArgs) Handles btncdslverify.Click
        Try
            Dim ccmmsgg As String
            Dim ccmnsdlmsg As String = obj.getnsdlclientdetails(gstrClientID, 6, "", "", 1)
            Dim ccmnsdlds As System.Data.DataTable = myModule.bindnsdlclientdetails(ccmnsdlmsg, gstrnsdlDelimiter)
            If (ccmnsdlds.Rows.Count = 0) Then
                Dim m = DevExpress.XtraEditors.XtraMessageBox.Show(CCMMessage1)
                Exit Sub
            Else

            End If
            Dim cpanno As String
            cpanno = ccmnsdlds.Rows(0)("PAN").ToString.Trim

            Dim conaops As Object = ldconnectionstring()
            ccmmsgg = ccmobj.CCMInitconnection(tcSqlsource, tcSqluser, tcSqlUsercredential)

            If ccmmsgg.Substring(0, 2) <> "00" Then
                MsgBox(ccmc18008_common, MsgBoxStyle.OkOnly)
                Exit Sub
            End If
            ' Values come from the text boxes, so there is no focused-row check. Empty boxes are
            ' passed on as empty strings.
            Dim ccmbankaccountnos As String = ctxtcdslacno.Text.Trim
            Dim ccmbankifsccode As String = ctxtcdslIFSC.Text.Trim
            Dim ClientName As String = ctxtClientName.Text.Trim
            Dim dsNSDLresult As DataTable
            dsNSDLresult = cekycdata.getPennydropcount(ccmobj, ccmbankaccountnos, ccmbankifsccode, True, "")

            ' With no stored record, the bank service is called. Any value found in the response
            ' is written straight from the response's own row, without the second lookup the grid
            ' handler does.
            If (dsNSDLresult Is Nothing) OrElse (dsNSDLresult.Rows.Count = 0) Then
                Dim ccmbankresponcestatus As String = String.Empty
                ccmmsgg = ccmobj.CCMInitconnection(tcSqlsource, tcSqluser, tcSqlUsercredential)
                Dim ccmresult As DataTable = cekycdata.getbankresponce(ccmobj, ccmbankaccountnos, ccmbankifsccode, ClientName, cpanno, ccmbankresponcestatus, True, True, ccmsource256)

                bverifystatus = False
                bnsdlvverifystatus = False
                If (ccmresult IsNot Nothing) Then
                    If (ccmresult IsNot Nothing AndAlso ccmresult.Rows.Count > 0) And (ccmresult.Columns.Contains("VerificationStatus")) Then
                        bverifystatus = True
                    ElseIf (ccmresult IsNot Nothing AndAlso ccmresult.Rows.Count > 0) And (ccmresult.Columns.Contains("AuthenticationbankresponseSource")) Then
                        bnsdlvverifystatus = True
                    End If
                ElseIf (ccmresult Is Nothing) Then
                    Dim m = DevExpress.XtraEditors.XtraMessageBox.Show(ccmc18009_bank, Contextstr59, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End If

                ' As in the grid handler, a status other than ccmverifystatus, or a response with
                ' neither status column, leaves the fields unchanged.
                If bverifystatus = True Then

                    If (ccmresult IsNot Nothing AndAlso ccmresult.Rows.Count > 0) AndAlso (ccmresult.Rows(0)("VerificationStatus") = ccmverifystatus) Then
                        ctxtpennydrop.Text = ccmresult.Rows(0)("datepennydrop")
                        ddatepennydrop.Text = ccmresult.Rows(0)("pennydropname")
                        ctxtcdslpennyname.Text = ccmresult.Rows(0)("BenificiaryName")


                    End If

                ElseIf bnsdlvverifystatus = True Then

                    ' Reads the same columns as the VerificationStatus branch; only the status
                    ' column being compared differs.
                    If (ccmresult IsNot Nothing AndAlso ccmresult.Rows.Count > 0) And (ccmresult.Rows(0)("AuthenticationbankresponseSource") = ccmverifystatus) Then
                        ctxtpennydrop.Text = ccmresult.Rows(0)("datepennydrop")
                        ddatepennydrop.Text = ccmresult.Rows(0)("pennydropname")
                        ctxtcdslpennyname.Text = ccmresult.Rows(0)("BenificiaryName")


                    End If
                End If
            Else
                DevExpress.XtraEditors.XtraMessageBox.Show(ccmc19454_common, Contextstr59, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                ' Stored values holding DBNull are skipped, as in the grid handler's
                ' reuse path.
                If Not IsDBNull(dsNSDLresult.Rows(0)("datepennydrop")) Then ctxtpennydrop.Text = dsNSDLresult.Rows(0)("datepennydrop")
                If Not IsDBNull(dsNSDLresult.Rows(0)("pennydropname")) Then ddatepennydrop.Text = dsNSDLresult.Rows(0)("pennydropname")
                If Not IsDBNull(dsNSDLresult.Rows(0)("BenificiaryName")) Then ctxtcdslpennyname.Text = dsNSDLresult.Rows(0)("BenificiaryName")

            End If
        Catch ex As Exception
            ' Rethrows with the original stack trace, so no failure is handled here.
            Throw
        End Try
    End Sub

End Class
