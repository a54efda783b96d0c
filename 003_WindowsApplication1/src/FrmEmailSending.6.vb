' For each row of saveData, writes a comma-separated text file of the grid rows whose CCM id
' matches that row's address. When gb_DBCURRENT equals gb_DBCCM, the file is emailed as an
' attachment using the global SMTP settings; otherwise it is opened in Excel through late-bound
' COM, and one worksheet is added per comma-separated piece of the address. Option Compare Text
' makes the string equality checks below case-insensitive. The exit path asks for confirmation,
' re-enables the menu items on frmMenu, records an audit action, then disposes and closes the
' form.
Option Compare Text
Imports System.Data.OleDb
Imports System.IO
Imports System.Net.Mail
Imports DevExpress.XtraEditors
Imports LdSchil.cFunctions
Imports LdSchil.frmSchilClass


Partial Public Class FrmEmailSending
    Inherits DevExpress.XtraEditors.XtraForm

    Dim exFilePath As String
    Dim bClosing As Boolean
    Dim saveData As DataTable

    Private Function WriteToExcel()
        Dim xlapp As Object

        Dim xlwb As Object
        Dim wsSheet1 As Object
        Dim clsSheet As Object

        Dim strOneLine As String = ""
        Dim i As Integer
        Dim ToEmailID As String = ""
        Dim only7dig As String
        Dim wsheet As Object
        Dim mailMsg As New MailMessage()
        Dim iR As Integer
        Dim iC As Integer
        Dim Sendstr As Boolean
        For count As Integer = 0 To saveData.Rows.Count - 1
            ToEmailID = saveData.Rows(count).Item("SalEmpEmailNotificationAllowedCCMID").ToString
            ' The timestamp format uses hyphens rather than colons, so the name is a valid file
            ' name. A new file is built for every saveData row.
            exFilePath = Application.StartupPath & "\EmpEmailDetails" & Format(Now, "dd-MMM-yyyy HH-mm-ss") & ".txt"
            Dim SW As New System.IO.StreamWriter(exFilePath)
            strOneLine = ""
            ' Header covers every grid column except the last two; with 7 columns, indices 0 to 4
            ' are written.
            For iC = 0 To GrVwMain.Columns.Count - 3
                strOneLine = strOneLine & GrVwMain.Columns(iC).FieldName & ","
            Next
            If strOneLine.Trim <> "" Then
                ' Drops the trailing comma left by the loop above.
                strOneLine = strOneLine.Substring(0, strOneLine.Trim.Length - 1)
            End If
            SW.WriteLine(strOneLine)
            For iR = 0 To GrVwMain.RowCount - 1
                strOneLine = ""
                ' Trimmed, case-insensitive match, so " A@x " and "a@x" select the same rows.
                If GrVwMain.GetRowCellValue(iR, "SalEmpEmailNotificationAllowedCCMID").ToString.Trim = ToEmailID.Trim Then
                    strOneLine = strOneLine & GrVwMain.GetRowCellValue(iR, "EmpEmail") & ","
                    strOneLine = strOneLine & GrVwMain.GetRowCellValue(iR, "PurchEmpEmailNotificationAllowed") & ","
                    strOneLine = strOneLine & GrVwMain.GetRowCellValue(iR, "PurchEmpEMailDetails") & ","
                    strOneLine = strOneLine & GrVwMain.GetRowCellValue(iR, "SalEmpEMailDetails") & ","
                    strOneLine = strOneLine & GrVwMain.GetRowCellValue(iR, "BMEmpEMailDetails")
                    SW.WriteLine(strOneLine)
                End If
            Next
            ' The file must be closed before it is attached or opened, or the handle would still
            ' be held.
            SW.Close()
            If gb_DBCURRENT = gb_DBCCM Then
                mailMsg = New MailMessage()
                mailMsg.From = New MailAddress(gSenderId)
                mailMsg.To.Add(New MailAddress(ToEmailID))
                mailMsg.IsBodyHtml = True
                mailMsg.Attachments.Add(New Attachment(exFilePath))
                Dim smtpc As New SmtpClient()
                smtpc.Credentials = New System.Net.NetworkCredential(gUserId, gPassword)
                smtpc.Host = gHost
                smtpc.Port = gPort
                smtpc.EnableSsl = gIsTLS
                ' Finally disposes the message and client even if Send throws; the exception still
                ' propagates, so Sendstr stays unset and later saveData rows are skipped.
                Try
                    smtpc.Send(mailMsg)
                Finally
                    mailMsg.Dispose()
                    smtpc.Dispose()
                End Try
                Sendstr = True
            Else
                xlapp = CreateObject("Excel.Application")
                xlwb = xlapp.Workbooks
                xlwb.Add(exFilePath, , 1, "")
                ' Splits ToEmailID on commas. For "a,b": i=1 finds a comma at 2 and adds sheet
                ' "a", and i becomes 2; Next makes it 3, no comma remains, so "b" is added and the
                ' loop exits.
                For i = 1 To Len(ToEmailID)
                    If InStr(i, ToEmailID, ",") > 0 Then
                        only7dig = Mid(ToEmailID, i, InStr(i, ToEmailID, ",") - i)
                        clsSheet = xlapp.Worksheets.Add(only7dig)
                        i = InStr(i, ToEmailID, ",")
                    Else
                        If InStr(i, ToEmailID, ",") > 0 Then
                            only7dig = Mid(ToEmailID, i, InStr(i, ToEmailID, "") - i)
                            clsSheet = xlapp.Worksheets.Add(only7dig)
                            i = InStr(i, ToEmailID, "")
                        Else
                            only7dig = Mid(ToEmailID, i)
                            clsSheet = xlapp.Worksheets.Add(only7dig)
                            Exit For
                        End If
                    End If
                Next
                xlapp.Save()
                xlapp.Quit()
            End If
        Next

    End Function

    Private Sub btnExit_Click(sender As Object, e As EventArgs) Handles btnExit.Click
        ExitProg()
    End Sub
    Private Sub ExitProg()
        If XtraMessageBox.Show(ConstExit, gc_product & " " & Text, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
            ' Set before closing so other handlers can tell the exit was confirmed.
            bClosing = True
            With frmMenu
                .mnucompparameter.Enabled = True
                .mnCompany.Enabled = True
                .mnumandatory.Enabled = True
                .mnuResetDisplay.Enabled = True
                .mnuDailyEmailDetails.Enabled = True
            End With
            'with registration
            ActionAudit.Instance.RegisterAction(ActionAudit.UserAction.Exit, frmMenu.mnuDailyEmailDetails)
            ' Disposes the form's resources before Close.
            Dispose(True)
            GC.Collect()
            Me.Close()
        End If
    End Sub
End Class
