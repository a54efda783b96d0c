' Sends SMS messages for the rows ticked on this form and records each send in a log. The click
' handler first requires a nonzero location id and at least one ticked row in either the client
' grid or the log grid. For each ticked client and each ticked SMS type, it looks up a template
' and fills its "<<" and ">>" markers from the grid row or from the client's contact details. It
' then strips the "[[" markers and line breaks, calls SendSMS and passes the returned text to
' InsSMSLogDetails. Ticked log rows are then resent with their stored text, after which the search
' is rerun. Option Compare Text makes the string "=" and "<>" tests below case-insensitive, while
' IndexOf and Replace still match case exactly.
Option Compare Text

Imports System.Drawing.Printing
Imports DevExpress.XtraEditors
Imports CCMService
Imports DevExpress.XtraReports.UI
Imports DevExpress.Utils.Layout
Imports DevExpress.XtraExport.Xls
Imports System.ServiceModel
Imports TORVEDOR
Imports System.DirectoryServices
Imports DevExpress.XtraSpreadsheet
Imports DevExpress.Office.History
Imports DevExpress.Spreadsheet
Imports System.Net.Mail

Partial Public Class frmSendSMS
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails
    ''' <summary>
    ''' The variables live for the whole click. strMessageTemplate is reset for each SMS type, and
    ''' strFromField and strToField are reset at the start of each type-6 build.
    ''' </summary>
    Private Sub cmdSend_Click() Handles Me.SendClick
        Dim intRow As Integer
        Dim strMessageTemplate As String = ""
        Dim strSageMSG As String
        Dim strPhoneNumber As String
        Dim strMessage As String
        Dim intStart As Integer
        Dim strFirstPart As String = ""
        Dim strMailWordToBeReplaced As String = ""
        Dim strSMSBoxRowNum As Integer
        Dim strWordToBeReplaced As String = ""
        Dim strMultipleClientNumber As String = ""
        Dim strFromField As String = ""
        Dim strToField As String = ""
        Dim dtClientExtra As New DataTable
        Dim dtClientDetail As New DataTable
        Dim IsMultipleClientNumber As Boolean = False
        Dim intRowCount As Integer = 0
        Try
            ' Tab index 2 is shown before any check, so the user lands on that page even when the
            ' send is refused below.
            tbpage.SelectedTabPageIndex = 2
            ' A zero intLOC_INCREMENTID stops the send with resource message FM0002. Otherwise the
            ' same value is written into every log entry made by this click.
            If intLOC_INCREMENTID = 0 Then
                Dim dlg As DialogResult
                dlg = DevExpress.XtraEditors.XtraMessageBox.Show(My.Resources.FormMessages.FM0002, Me.Text, MessageBoxButtons.OK)
                Exit Sub
            End If
            ' CloseEditor commits any cell still being edited, so a checkbox the user has just
            ' clicked is counted by the scans below.
            grvwSMSDetail.CloseEditor()
            grvwViewLog.CloseEditor()
            ' These two scans only decide whether anything is ticked at all. intRowCount becomes 1
            ' on the first ticked row in either grid, and the loop stops early.
            For intChkRow As Integer = 0 To grvwSMSDetail.RowCount - 1
                ' The trimmed cell text is compared with the number 1, so VB converts it to a
                ' number first; text that cannot be converted raises an exception that the Catch
                ' hands to HandleException.
                If grvwSMSDetail.GetRowCellValue(intChkRow, "CHK_CLIENT").ToString.Trim = 1 Then
                    intRowCount = 1
                    Exit For
                End If
            Next
            For intChkRow As Integer = 0 To grvwViewLog.RowCount - 1
                If grvwViewLog.GetRowCellValue(intChkRow, "CHK_SEND").ToString.Trim = 1 Then
                    intRowCount = 1
                    Exit For
                End If
            Next
            ' Neither grid has a ticked row, so nothing is sent and the user is told which
            ' selection is missing.
            If intRowCount = 0 Then
                DevExpress.XtraEditors.XtraMessageBox.Show("No Client Selected", "Selection Missing:" & Me.Text, MessageBoxButtons.OK)
                Exit Sub
            End If
            ' This is the main pass over the client grid; each ticked client can receive one
            ' message per ticked SMS type.
            For intRow = 0 To grvwSMSDetail.RowCount - 1
                If grvwSMSDetail.GetRowCellValue(intRow, "CHK_CLIENT").ToString.Trim = 1 Then
                    ' ClientDetails is keyed by the row's Client_Unique_NO and CONT_NO. Its first
                    ' row supplies the CONT_CELL_* values that are put into the template.
                    dtClientDetail = ClientDetails(grvwSMSDetail.GetRowCellValue(intRow, "Client_Unique_NO").ToString(), grvwSMSDetail.GetRowCellValue(intRow, "CONT_NO").ToString())
                    ' IsMultipleClientNumber is True only when ClientDetails returned at least one
                    ' row. It chooses between filling markers and deleting bracketed segments in
                    ' the loop below.
                    If dtClientDetail Is Nothing Or dtClientDetail.Rows.Count <= 0 Then
                        IsMultipleClientNumber = False
                    Else : IsMultipleClientNumber = True

                    End If
                    ' Unticked SMS types are skipped. The type text of a ticked one, for example
                    ' "2", selects both the generated-message column and the Select Case branch.
                    For intRowNo As Integer = 0 To grvwSMSType.RowCount - 1
                        If grvwSMSType.GetRowCellValue(intRowNo, "CHK_SELECT").ToString.Trim = 1 Then
                            strMailWordToBeReplaced = grvwSMSType.GetRowCellValue(intRowNo, "SMS_TYPE").ToString.Trim
                        Else
                            Continue For
                        End If
                        ' The number sent to is always the row's CLIENT_MOBILE_NO, whatever the
                        ' template substitutes later.
                        strPhoneNumber = grvwSMSDetail.GetRowCellValue(intRow, "CLIENT_MOBILE_NO").ToString.Trim
                        ' The column name is built from the type, so type "2" reads
                        ' GENERATED_MESSAGE2. A blank generated message means this type is skipped
                        ' for the client.
                        strMessage = grvwSMSDetail.GetRowCellValue(intRow, "GENERATED_MESSAGE" & strMailWordToBeReplaced).ToString.Trim
                        If strMessage = "" Then
                            Continue For
                        End If
                        ' With the default-message box ticked, every client and type uses resource
                        ' UG00284 in place of the generated text, but only after the blank check
                        ' above has passed.
                        If chkDefaultMessage.Checked = True Then
                            strMessage = My.Resources.User_Group.UG00284
                        End If
                        ' This is reset for each type so that a template from the previous type
                        ' cannot carry over when no match is found.
                        strMessageTemplate = ""
                        ' The description match decides the template. The loop does not stop on a
                        ' hit, so when several rows share a description the last one wins, and the
                        ' match ignores case.
                        For intRowSMSmsg As Integer = 0 To grvwMessage.RowCount - 1
                            If grvwMessage.GetRowCellValue(intRowSMSmsg, "MS_DESCR").ToString.Trim = strMessage Then
                                strMessageTemplate = grvwMessage.GetRowCellValue(intRowSMSmsg, "MS_ID").ToString.Trim()
                            End If
                        Next

                        ' A missing template ends the whole click, so the remaining clients and
                        ' types, the log resend and the search refresh are all skipped. Messages
                        ' already sent stay sent and logged.
                        If strMessageTemplate = "" Then
                            Dim dlg As DialogResult
                            dlg = DevExpress.XtraEditors.XtraMessageBox.Show("Message template Not Found", Me.Text, MessageBoxButtons.OK)
                            Exit Sub
                        End If
                        ' Type 6 only goes ahead when at least one amount pair differs. Each
                        ' differing pair adds a labelled part to both sides, so AMOUNT_ARREAR
                        ' "100" against BROKEN_AMT "80" gives "Arr amt: 100" and "Arr amt: 80".
                        ' Values are compared as trimmed text, so "80" and "80.00" count as
                        ' different.
                        If strMailWordToBeReplaced = 6 Then
                            strFromField = ""
                            strToField = ""
                            If grvwSMSDetail.GetRowCellValue(intRow, "AMOUNT_ARREAR").ToString.Trim() <> grvwSMSDetail.GetRowCellValue(intRow, "BROKEN_AMT").ToString.Trim() Then
                                strFromField = strFromField & "Arr amt: " + grvwSMSDetail.GetRowCellValue(intRow, "AMOUNT_ARREAR").ToString.Trim()
                                strToField = strToField & "Arr amt: " + grvwSMSDetail.GetRowCellValue(intRow, "BROKEN_AMT").ToString.Trim()
                            End If
                            ' Later pairs are prefixed with two line breaks, so the text can start
                            ' with breaks when the arrear pair matched. All breaks are stripped
                            ' before sending anyway.
                            If grvwSMSDetail.GetRowCellValue(intRow, "AMT_BROKEN_PRIN").ToString.Trim() <> grvwSMSDetail.GetRowCellValue(intRow, "AMT_BROKEN_PR").ToString.Trim() Then
                                strFromField = strFromField & vbNewLine & vbNewLine & "Prin: " + grvwSMSDetail.GetRowCellValue(intRow, "AMT_BROKEN_PRIN").ToString.Trim()
                                strToField = strToField & vbNewLine & vbNewLine & "Prin: " + grvwSMSDetail.GetRowCellValue(intRow, "AMT_BROKEN_PR").ToString.Trim()
                            End If
                            If grvwSMSDetail.GetRowCellValue(intRow, "AMT_BROKEN_INT").ToString.Trim() <> grvwSMSDetail.GetRowCellValue(intRow, "AMT_BROKEN_INTEREST").ToString.Trim() Then
                                strFromField = strFromField & vbNewLine & vbNewLine & "Int: " + grvwSMSDetail.GetRowCellValue(intRow, "AMT_BROKEN_INT").ToString.Trim()
                                strToField = strToField & vbNewLine & vbNewLine & "Int: " + grvwSMSDetail.GetRowCellValue(intRow, "AMT_BROKEN_INTEREST").ToString.Trim()
                            End If
                            If grvwSMSDetail.GetRowCellValue(intRow, "AMT_BROKEN_LPI").ToString.Trim() <> grvwSMSDetail.GetRowCellValue(intRow, "AMT_BROKEN_LA1").ToString.Trim() Then
                                strFromField = strFromField & vbNewLine & vbNewLine & "Lpi: " + grvwSMSDetail.GetRowCellValue(intRow, "AMT_BROKEN_LPI").ToString.Trim()
                                strToField = strToField & vbNewLine & vbNewLine & "Lpi: " + grvwSMSDetail.GetRowCellValue(intRow, "AMT_BROKEN_LA1").ToString.Trim()
                            End If
                            If grvwSMSDetail.GetRowCellValue(intRow, "AMT_BROKEN_SC").ToString.Trim() <> grvwSMSDetail.GetRowCellValue(intRow, "AMT_BROKEN_SER_CHG").ToString.Trim() Then
                                strFromField = strFromField & vbNewLine & vbNewLine & "Sc: " + grvwSMSDetail.GetRowCellValue(intRow, "AMT_BROKEN_SC").ToString.Trim()
                                strToField = strToField & vbNewLine & vbNewLine & "Sc: " + grvwSMSDetail.GetRowCellValue(intRow, "AMT_BROKEN_SER_CHG").ToString.Trim()
                            End If
                            ' Nothing is sent for type 6 when no pair differed or both sides came
                            ' out identical.
                            If strFromField = "" Or strToField = "" Or strFromField = strToField Then
                                Continue For
                            End If
                        End If
                        ' Each pass handles the first "<<". The test is "> 0", so a "<<" at
                        ' position 0 is not seen. The loop ends only once every later "<<" has
                        ' been replaced or removed by one of the branches below.
                        While strMessageTemplate.IndexOf("<<") > 0
                            strSMSBoxRowNum = strMessageTemplate.IndexOf("<<")
                            If IsMultipleClientNumber = False Then
                                ' Without contact details, the bracketed segment is deleted. The
                                ' cut starts at the last "[[" before the "<<" and is (position -
                                ' start + 3) characters long, running through "<<" and one more
                                ' character: with "[[" at 3 and "<<" at 10, it removes positions 3
                                ' to 12. Replace then drops every identical copy. If no "[["
                                ' precedes the "<<", intStart is -1, Substring throws, and control
                                ' ends in HandleException.
                                intStart = strMessageTemplate.Substring(0, strSMSBoxRowNum).LastIndexOf("[[")
                                strWordToBeReplaced = strMessageTemplate.Substring(intStart, strSMSBoxRowNum - intStart + 3)
                                strMessageTemplate = strMessageTemplate.Replace(strWordToBeReplaced, "")
                            Else
                                ' The two characters at the found position are taken as the token
                                ' and compared with the FM resource tokens. The matching token is
                                ' replaced everywhere by the named contact cell from the first
                                ' ClientDetails row.
                                strMultipleClientNumber = strMessageTemplate.Substring(strSMSBoxRowNum, 2)
                                If strMultipleClientNumber = My.Resources.FormMessages.FM4169 Then
                                    strMessageTemplate = strMessageTemplate.Replace(My.Resources.FormMessages.FM4169, dtClientDetail.Rows(0)("CONT_CELL_1").ToString.Trim())
                                ElseIf strMultipleClientNumber = My.Resources.FormMessages.FM4171 Then
                                    strMessageTemplate = strMessageTemplate.Replace(My.Resources.FormMessages.FM4171, dtClientDetail.Rows(0)("CONT_CELL_3").ToString.Trim())
                                ElseIf strMultipleClientNumber = My.Resources.FormMessages.FM16383 Then
                                    ' For these contact cells, a blank value removes the bracketed
                                    ' segment instead of inserting an empty number. The cut is the
                                    ' same one used when there are no details.
                                    If dtClientDetail.Rows(0)("CONT_CELL_3_ALT").ToString.Trim() <> "" Then
                                        strMessageTemplate = strMessageTemplate.Replace(My.Resources.FormMessages.FM16383, dtClientDetail.Rows(0)("CONT_CELL_3_ALT").ToString.Trim())
                                    Else
                                        intStart = strMessageTemplate.Substring(0, strSMSBoxRowNum).LastIndexOf("[[")
                                        strWordToBeReplaced = strMessageTemplate.Substring(intStart, strSMSBoxRowNum - intStart + 3)
                                        strMessageTemplate = strMessageTemplate.Replace(strWordToBeReplaced, "")
                                    End If
                                ElseIf strMultipleClientNumber = My.Resources.FormMessages.FM16387 Then
                                    If dtClientDetail.Rows(0)("CONT_CELL_4").ToString.Trim() <> "" Then
                                        strMessageTemplate = strMessageTemplate.Replace(My.Resources.FormMessages.FM16387, dtClientDetail.Rows(0)("CONT_CELL_4").ToString.Trim())
                                    Else
                                        intStart = strMessageTemplate.Substring(0, strSMSBoxRowNum).LastIndexOf("[[")
                                        strWordToBeReplaced = strMessageTemplate.Substring(intStart, strSMSBoxRowNum - intStart + 3)
                                        strMessageTemplate = strMessageTemplate.Replace(strWordToBeReplaced, "")
                                    End If
                                ElseIf strMultipleClientNumber = My.Resources.FormMessages.FM16391 Then
                                    If dtClientDetail.Rows(0)("CONT_CELL_5").ToString.Trim() <> "" Then
                                        strMessageTemplate = strMessageTemplate.Replace(My.Resources.FormMessages.FM16391, dtClientDetail.Rows(0)("CONT_CELL_5").ToString.Trim())
                                    Else
                                        intStart = strMessageTemplate.Substring(0, strSMSBoxRowNum).LastIndexOf("[[")
                                        strWordToBeReplaced = strMessageTemplate.Substring(intStart, strSMSBoxRowNum - intStart + 3)
                                        strMessageTemplate = strMessageTemplate.Replace(strWordToBeReplaced, "")
                                    End If
                                ElseIf strMultipleClientNumber = My.Resources.FormMessages.FM16313 Then
                                    If dtClientDetail.Rows(0)("CONT_CELL_12").ToString.Trim() <> "" Then
                                        strMessageTemplate = strMessageTemplate.Replace(My.Resources.FormMessages.FM16313, dtClientDetail.Rows(0)("CONT_CELL_12").ToString.Trim())
                                    Else
                                        intStart = strMessageTemplate.Substring(0, strSMSBoxRowNum).LastIndexOf("[[")
                                        strWordToBeReplaced = strMessageTemplate.Substring(intStart, strSMSBoxRowNum - intStart + 3)
                                        strMessageTemplate = strMessageTemplate.Replace(strWordToBeReplaced, "")
                                    End If
                                End If
                                ' After the contact-cell step, the SMS type decides the rest;
                                ' strFirstPart is only assigned here. A type with no Case leaves
                                ' the template unchanged for this pass.
                                Select Case strMailWordToBeReplaced
                                    Case 1
                                        strFirstPart = "CLIENT_MOBILE_NO"
                                        ' When the token no longer occurs after position 0, any
                                        ' remaining copy is removed, which leaves no "<<" for the
                                        ' While test.
                                        If Not (strMessageTemplate.IndexOf(strMultipleClientNumber) > 0) Then
                                            strMessageTemplate = strMessageTemplate.Replace(strMultipleClientNumber, "")
                                        End If
                                    Case 2
                                        strFirstPart = "CLIENT_MOBILE_NO"
                                        If Not (strMessageTemplate.IndexOf(strMultipleClientNumber) > 0) Then
                                            strMessageTemplate = strMessageTemplate.Replace(strMultipleClientNumber, "")
                                        End If
                                        ' Continue For leaves the While loop and moves to the next
                                        ' SMS type, so the message for this type is not sent.
                                        If IsMultipleClientNumber = False Then
                                            Continue For
                                        End If
                                        ' The client's mobile number and Registration_Number must
                                        ' both be present and must differ; otherwise nothing is
                                        ' sent for this type.
                                        If grvwSMSDetail.GetRowCellValue(intRow, "CLIENT_MOBILE_NO").ToString.Trim = "" Then
                                            Continue For
                                        End If
                                        If grvwSMSDetail.GetRowCellValue(intRow, "Registration_Number").ToString.Trim = "" Then
                                            Continue For
                                        End If
                                        If grvwSMSDetail.GetRowCellValue(intRow, "CLIENT_MOBILE_NO").ToString.Trim = grvwSMSDetail.GetRowCellValue(intRow, "Registration_Number").ToString.Trim Then
                                            Continue For
                                        End If
                                        ' "<<" becomes the mobile number, and every ">>" becomes
                                        ' the Registration_Number.
                                        If strMultipleClientNumber = "<<" Then
                                            strMessageTemplate = strMessageTemplate.Replace("<<", grvwSMSDetail.GetRowCellValue(intRow, "CLIENT_MOBILE_NO").ToString.Trim)
                                        End If
                                        strMessageTemplate = strMessageTemplate.Replace(">>", grvwSMSDetail.GetRowCellValue(intRow, "Registration_Number").ToString.Trim)
                                    ' Types 3, 4 and 5 apply the same checks and substitutions as
                                    ' type 2.
                                    Case 3
                                        strFirstPart = "CLIENT_MOBILE_NO"
                                        If Not (strMessageTemplate.IndexOf(strMultipleClientNumber) > 0) Then
                                            strMessageTemplate = strMessageTemplate.Replace(strMultipleClientNumber, "")
                                        End If
                                        If IsMultipleClientNumber = False Then
                                            Continue For
                                        End If
                                        If grvwSMSDetail.GetRowCellValue(intRow, "CLIENT_MOBILE_NO").ToString.Trim = "" Then
                                            Continue For
                                        End If
                                        If grvwSMSDetail.GetRowCellValue(intRow, "Registration_Number").ToString.Trim = "" Then
                                            Continue For
                                        End If
                                        If grvwSMSDetail.GetRowCellValue(intRow, "CLIENT_MOBILE_NO").ToString.Trim = grvwSMSDetail.GetRowCellValue(intRow, "Registration_Number").ToString.Trim Then
                                            Continue For
                                        End If
                                        If strMultipleClientNumber = "<<" Then
                                            strMessageTemplate = strMessageTemplate.Replace("<<", grvwSMSDetail.GetRowCellValue(intRow, "CLIENT_MOBILE_NO").ToString.Trim)
                                        End If
                                        strMessageTemplate = strMessageTemplate.Replace(">>", grvwSMSDetail.GetRowCellValue(intRow, "Registration_Number").ToString.Trim)
                                    Case 4
                                        strFirstPart = "CLIENT_MOBILE_NO"
                                        If Not (strMessageTemplate.IndexOf(strMultipleClientNumber) > 0) Then
                                            strMessageTemplate = strMessageTemplate.Replace(strMultipleClientNumber, "")
                                        End If
                                        If IsMultipleClientNumber = False Then
                                            Continue For
                                        End If
                                        If grvwSMSDetail.GetRowCellValue(intRow, "CLIENT_MOBILE_NO").ToString.Trim = "" Then
                                            Continue For
                                        End If
                                        If grvwSMSDetail.GetRowCellValue(intRow, "Registration_Number").ToString.Trim = "" Then
                                            Continue For
                                        End If
                                        If grvwSMSDetail.GetRowCellValue(intRow, "CLIENT_MOBILE_NO").ToString.Trim = grvwSMSDetail.GetRowCellValue(intRow, "Registration_Number").ToString.Trim Then
                                            Continue For
                                        End If
                                        If strMultipleClientNumber = "<<" Then
                                            strMessageTemplate = strMessageTemplate.Replace("<<", grvwSMSDetail.GetRowCellValue(intRow, "CLIENT_MOBILE_NO").ToString.Trim)
                                        End If
                                        strMessageTemplate = strMessageTemplate.Replace(">>", grvwSMSDetail.GetRowCellValue(intRow, "Registration_Number").ToString.Trim)
                                    Case 5
                                        strFirstPart = "CLIENT_MOBILE_NO"
                                        If Not (strMessageTemplate.IndexOf(strMultipleClientNumber) > 0) Then
                                            strMessageTemplate = strMessageTemplate.Replace(strMultipleClientNumber, "")
                                        End If
                                        If IsMultipleClientNumber = False Then
                                            Continue For
                                        End If
                                        If grvwSMSDetail.GetRowCellValue(intRow, "CLIENT_MOBILE_NO").ToString.Trim = "" Then
                                            Continue For
                                        End If
                                        If grvwSMSDetail.GetRowCellValue(intRow, "Registration_Number").ToString.Trim = "" Then
                                            Continue For
                                        End If
                                        If grvwSMSDetail.GetRowCellValue(intRow, "CLIENT_MOBILE_NO").ToString.Trim = grvwSMSDetail.GetRowCellValue(intRow, "Registration_Number").ToString.Trim Then
                                            Continue For
                                        End If
                                        If strMultipleClientNumber = "<<" Then
                                            strMessageTemplate = strMessageTemplate.Replace("<<", grvwSMSDetail.GetRowCellValue(intRow, "CLIENT_MOBILE_NO").ToString.Trim)
                                        End If
                                        strMessageTemplate = strMessageTemplate.Replace(">>", grvwSMSDetail.GetRowCellValue(intRow, "Registration_Number").ToString.Trim)
                                    ' Type 6 puts the first set of amounts built above in place of
                                    ' "<<" and the second set in place of ">>". It does not check
                                    ' the mobile or registration values.
                                    Case 6
                                        strFirstPart = "CLIENT_MOBILE_NO"
                                        If Not (strMessageTemplate.IndexOf(strMultipleClientNumber) > 0) Then
                                            strMessageTemplate = strMessageTemplate.Replace(strMultipleClientNumber, "")
                                        End If
                                        If IsMultipleClientNumber = False Then
                                            Continue For
                                        End If
                                        If strMultipleClientNumber = "<<" Then
                                            strMessageTemplate = strMessageTemplate.Replace("<<", strFromField)
                                        End If
                                        strMessageTemplate = strMessageTemplate.Replace(">>", strToField)
                                End Select
                            End If
                        End While
                        ' A single Replace drops every "[[". The guard uses LastIndexOf > 0, so a
                        ' lone "[[" at position 0 stays. Any "]]" is left untouched here.
                        While strMessageTemplate.LastIndexOf("[[") > 0
                            strMessageTemplate = strMessageTemplate.Replace("[[", "")
                        End While
                        ' Removing every vbNewLine joins the type-6 parts, so "Arr amt: 100"
                        ' followed by "Prin: 50" is sent as "Arr amt: 100Prin: 50".
                        While strMessageTemplate.LastIndexOf(vbNewLine) > 0
                            strMessageTemplate = strMessageTemplate.Replace(vbNewLine, "")
                        End While
                        ' A template that is empty after substitution is neither sent nor logged.
                        ' SendSMS's return value is stored in the log entry together with today's
                        ' date, formatted by gstrDateFormat, and the current gstrUserCode.
                        If strMessageTemplate <> "" Then
                            strSageMSG = SendSMS(strMessageTemplate, strPhoneNumber)
                            InsSMSLogDetails(grvwSMSDetail.GetRowCellValue(intRow, "Client_Unique_NO").ToString.Trim, grvwSMSDetail.GetRowCellValue(intRow, "CASE_NO").ToString.Trim, grvwSMSDetail.GetRowCellValue(intRow, "CLIENT_MOBILE_NO").ToString.Trim, intLOC_INCREMENTID, grvwSMSDetail.GetRowCellValue(intRow, "USER_UNIQUE_NO").ToString.Trim, 0, strMessageTemplate, 0, Now.Date.ToString(gstrDateFormat), gstrUserCode, strSageMSG, 0)
                        End If
                    Next
                End If
            Next
            ' The second pass resends ticked log rows using their stored MESSAGE_TEXT and
            ' MOBILE_NO unchanged, with no template lookup or marker handling.
            For intRow = 0 To grvwViewLog.RowCount - 1
                If grvwViewLog.GetRowCellValue(intRow, "CHK_SEND").ToString.Trim = 1 Then
                    strMessageTemplate = grvwViewLog.GetRowCellValue(intRow, "MESSAGE_TEXT").ToString.Trim
                    strPhoneNumber = grvwViewLog.GetRowCellValue(intRow, "MOBILE_NO").ToString.Trim
                    strSageMSG = SendSMS(strMessageTemplate, strPhoneNumber)
                    ' Here the first, second and fifth log arguments come from UNIQUE_NO,
                    ' Client_Unique_NO and CONT_CELL_1. The client pass fills those positions from
                    ' Client_Unique_NO, CASE_NO and USER_UNIQUE_NO.
                    InsSMSLogDetails(grvwViewLog.GetRowCellValue(intRow, "UNIQUE_NO").ToString.Trim, grvwViewLog.GetRowCellValue(intRow, "Client_Unique_NO").ToString.Trim, grvwViewLog.GetRowCellValue(intRow, "MOBILE_NO").ToString.Trim, intLOC_INCREMENTID, grvwViewLog.GetRowCellValue(intRow, "CONT_CELL_1").ToString.Trim, 0, strMessageTemplate, 0, Now.Date.ToString(gstrDateFormat), gstrUserCode, strSageMSG, 0)
                End If
            Next
            ' The success message appears whenever both passes finish, including when every type
            ' was skipped and nothing was sent.
            Dim dlg1 As DialogResult
            dlg1 = DevExpress.XtraEditors.XtraMessageBox.Show("SMS Sent Successfully")
            ' Rerunning the search reloads the grids, and tab 2 is selected again afterwards so
            ' the view ends on that page.
            cmdSearch_Click()
            tbpage.SelectedTabPageIndex = 2
        Catch Ex As Exception
            ' Any exception raised in the handler is passed to HandleException with this form.
            ' Messages sent and logged before it are not undone.
            HandleException(Ex, Me)
        End Try
    End Sub
End Class
