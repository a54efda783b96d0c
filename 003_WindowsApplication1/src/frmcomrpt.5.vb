' The click handler checks the two date pickers, then takes one of two paths chosen by the output
' selection. For "EMAIL" it opens a frmRptAll child form carrying the dates, the filter text and,
' for menus 5 and 20, a cash-direction label. For any other output it creates a clsReport, calls
' the report method matched to pnMenuIndex and keeps the returned table in ppdtReport. A missing
' or empty table ends with a "No data found." message. Option Compare Text makes string
' comparisons here, such as the "EMAIL" test, ignore case.
Option Compare Text

Imports CCMService.Common
Imports DevExpress.Spreadsheet
Imports DevExpress.XtraSpellChecker.SpellCheckerDialogs
Imports System.Data.SqlClient
Imports DevExpress.XtraSpreadsheet.Commands
Imports iTextSharp.text.pdf
Imports DevExpress.XtraEditors


Partial Public Class frmcomrpt
    Inherits DevExpress.XtraEditors.XtraForm


    ''' <summary>
    ''' The wait message is shown first, and the validation and no-data exits each clear it again
    ''' before leaving.
    ''' </summary>
    Private Sub btnOk_Click(sender As Object, e As EventArgs) Handles btnOk.Click
        WaitForm.Instance.RunMessage(clsMessage.Common.Processing) = True
        Dim pcMsg As String = ""
        Dim pcDir As String = ""
        Dim pcUniqueId As String = ""
        Dim pcClientName As String = "__N/A__"
        Dim pcApplicant As String = "__N/A__"
        Dim pnrowcount As Long = 0
        Dim pnrowcount2 As Long = 0
        Dim pnFirstName As String = String.Empty
        Dim pnMidName As String = String.Empty
        Dim pnlclientname As String = String.Empty
        Dim pnCharge As String = String.Empty
        Dim pnrate As String = String.Empty
        Dim pnExchangeRate As String = String.Empty
        Try
            ' ValidateDate returns a message for the picker, and any non-blank text means the date
            ' is rejected; the picker then shows that text as its error, takes focus and the
            ' handler stops before any report work.
            pcMsg = ValidateDate(ddpFromdate, pcMsg)
            If pcMsg.Trim <> "" Then
                Me.ddpFromdate.ErrorIconAlignment = System.Windows.Forms.ErrorIconAlignment.BottomRight
                Me.ddpFromdate.ErrorText = pcMsg.Trim
                Me.ddpFromdate.Focus()
                WaitForm.Instance.RunMessage(clsMessage.Common.Processing) = False
                Me.Cursor = System.Windows.Forms.Cursors.Arrow
                Exit Sub
            End If

            ' pcMsg is passed back in here, but it can only be blank at this point, since a
            ' non-blank result from the first check has already exited.
            pcMsg = ValidateDate(ddpTodate, pcMsg)


            If pcMsg.Trim <> "" Then
                Me.ddpTodate.ErrorIconAlignment = System.Windows.Forms.ErrorIconAlignment.BottomRight
                Me.ddpTodate.ErrorText = pcMsg.Trim
                Me.ddpTodate.Focus()
                WaitForm.Instance.RunMessage(clsMessage.Common.Processing) = False
                Me.Cursor = System.Windows.Forms.Cursors.Arrow
                Exit Sub
            End If


            ' Because of Option Compare Text, "Email" or "email" would also take this branch.
            If LESendOutput.Text = "EMAIL" Then

                Dim frm As New frmRptAll


                ' The wait message is cleared before the report form opens, since this branch does
                ' no data work of its own.
                WaitForm.Instance.RunMessage(clsMessage.Common.Processing) = False
                Dim frmchild = frm

                ' Making frmRptAll an MDI child of frmMain shows it inside the main window, and it
                ' receives the same menu index as this form.
                frm.MdiParent = frmMain
                frm.pnMenuIndex = Me.pnMenuIndex
                ' A blank filter is passed as "N/A" so the child form always gets a non-blank
                ' condition string.
                If UsrRptComFilter1.pcResultData.Trim <> "" Then
                    frm.pcUsrfiltercond = Me.UsrRptComFilter1.pcResultData
                Else
                    frm.pcUsrfiltercond = "N/A"
                End If
                ' Dates are sent as text in clsFunction.SHORTDATE_FORMAT rather than as DateTime
                ' values.
                frm.pcDatefrom = Me.ddpFromdate.DateTime.ToString(clsFunction.SHORTDATE_FORMAT)
                frm.pcDateto = Me.ddpTodate.DateTime.ToString(clsFunction.SHORTDATE_FORMAT)
                ' Only menus 20 and 5 set pcRdtext, each from its own radio group; selected index
                ' 0 gives "CASH INFLOW RECEIVED" and any other index gives "CASH OUTFLOW PAID".
                ' Other menus leave pcRdtext unset.
                If Me.pnMenuIndex = 20 Then
                    frm.pcRdtext = IIf(Me.rdoption.SelectedIndex = 0, "CASH INFLOW RECEIVED", "CASH OUTFLOW PAID")
                ElseIf Me.pnMenuIndex = 5 Then
                    frm.pcRdtext = IIf(Me.rdoptionInward.SelectedIndex = 0, "CASH INFLOW RECEIVED", "CASH OUTFLOW PAID")
                End If
                frm.Show()
                frmchild = Nothing
                Me.Cursor = System.Windows.Forms.Cursors.Arrow
            Else

                ' A new clsReport is created on each click, and it is kept in the form-level field
                ' crG.
                crG = New clsReport()

                ' This writes "N/A" back onto the filter control itself, so the control keeps
                ' "N/A" after the click rather than a blank.
                If Me.UsrRptComFilter1.pcResultData.Trim = "" Then

                    Me.UsrRptComFilter1.pcResultData = "N/A"

                End If


                ' The wait message is switched back on because the report call that follows can
                ' take time.
                WaitForm.Instance.RunMessage(clsMessage.Common.Processing) = True
                ' Each menu index maps to one clsReport method. There is no Case Else, so for an
                ' index not listed here ppdtReport is not assigned by this block.
                Select Case Me.pnMenuIndex
                    Case 1, 2, 3
                        ' Menus 1, 2 and 3 share ComRpt1 and are told apart only by the menu
                        ' index. The argument order used by most cases is "CRPT", the index, the
                        ' file name, the output value, the date texts, 1, the user, four blanks,
                        ' the filter, the company code twice, the company name twice and the first
                        ' address line.
                        ppdtReport = crG.ComRpt1("CRPT", Me.pnMenuIndex, Me.cTxtFileName.Text, Me.LESendOutput.EditValue, Me.ddpFromdate.Text, Me.ddpTodate.Text, 1, pcLogUser, "", "", "", "", Me.UsrRptComFilter1.pcResultData, pcCompCode, pcCompCode, pcCompName, pcCompName, pcAdd(0))
                    Case 4
                        ppdtReport = crG.ComRptUti1("CRPT", Me.pnMenuIndex, Me.cTxtFileName.Text, Me.LESendOutput.EditValue, Me.ddpFromdate.Text, Me.ddpTodate.Text, 1, pcLogUser, "", "", "", "", Me.UsrRptComFilter1.pcResultData, pcCompCode, pcCompCode, pcCompName, pcCompName, pcAdd(0))

                    Case 5
                        ' Menu 5 adds pcFlag after the dates, taken from rdoptionInward with the
                        ' same index-0 rule as the e-mail branch.
                        pcFlag = IIf(Me.rdoptionInward.SelectedIndex = 0, "CASH INFLOW RECEIVED", "CASH OUTFLOW PAID")
                        ppdtReport = crG.ComRptUti2("CRPT", Me.pnMenuIndex, Me.cTxtFileName.Text, Me.LESendOutput.EditValue, Me.ddpFromdate.Text, Me.ddpTodate.Text, pcFlag, 1, pcLogUser, "", "", "", "", Me.UsrRptComFilter1.pcResultData, pcCompCode, pcCompCode, pcCompName, pcCompName, pcAdd(0))
                    Case 6
                        ppdtReport = crG.ComRptUti3("CRPT", Me.pnMenuIndex, Me.cTxtFileName.Text, Me.LESendOutput.EditValue, Me.ddpFromdate.Text, Me.ddpTodate.Text, 1, pcLogUser, "", "", "", "", Me.UsrRptComFilter1.pcResultData, pcCompCode, pcCompCode, pcCompName, pcCompName, pcAdd(0))
                    Case 7

                        ppdtReport = crG.ComRptUti4("CRPT", Me.pnMenuIndex, Me.cTxtFileName.Text, Me.LESendOutput.EditValue, Me.ddpFromdate.Text, Me.ddpTodate.Text, 1, pcLogUser, "", "", "", "", Me.UsrRptComFilter1.pcResultData, pcCompCode, pcCompCode, pcCompName, pcCompName, pcAdd(0))
                    Case 8

                        ppdtReport = crG.ComRptUti5("CRPT", Me.pnMenuIndex, Me.cTxtFileName.Text, Me.LESendOutput.EditValue, Me.ddpFromdate.Text, Me.ddpTodate.Text, 1, pcLogUser, "", "", "", "", Me.UsrRptComFilter1.pcResultData, pcCompCode, pcCompCode, pcCompName, pcCompName, pcAdd(0))
                    Case 9

                        ppdtReport = crG.ComRptUti6("CRPT", Me.pnMenuIndex, Me.cTxtFileName.Text, Me.LESendOutput.EditValue, Me.ddpFromdate.Text, Me.ddpTodate.Text, 1, pcLogUser, "", "", "", "", Me.UsrRptComFilter1.pcResultData, pcCompCode, pcCompCode, pcCompName, pcCompName, pcAdd(0))
                    Case 10

                        ppdtReport = crG.ComRptUti7("CRPT", Me.pnMenuIndex, Me.cTxtFileName.Text, Me.LESendOutput.EditValue, Me.ddpFromdate.Text, Me.ddpTodate.Text, 1, pcLogUser, "", "", "", "", Me.UsrRptComFilter1.pcResultData, pcCompCode, pcCompCode, pcCompName, pcCompName, pcAdd(0))
                    Case 15
                        ppdtReport = crG.ComRptUti8("CRPT", Me.pnMenuIndex, Me.cTxtFileName.Text, Me.LESendOutput.EditValue, Me.ddpFromdate.Text, Me.ddpTodate.Text, 1, pcLogUser, "", "", "", "", Me.UsrRptComFilter1.pcResultData, pcCompCode, pcCompCode, pcCompName, pcCompName, pcAdd(0))
                    Case 16
                        ppdtReport = crG.ComRptUti9("CRPT", Me.pnMenuIndex, Me.cTxtFileName.Text, Me.LESendOutput.EditValue, Me.ddpFromdate.Text, Me.ddpTodate.Text, 1, pcLogUser, "", "", "", "", Me.UsrRptComFilter1.pcResultData, pcCompCode, pcCompCode, pcCompName, pcCompName, pcAdd(0))
                    Case 17
                        ' ComRptUti10 takes one extra trailing blank argument after the address
                        ' line.
                        ppdtReport = crG.ComRptUti10("CRPT", Me.pnMenuIndex, Me.cTxtFileName.Text, Me.LESendOutput.EditValue, Me.ddpFromdate.Text, Me.ddpTodate.Text, 1, pcLogUser, "", "", "", "", Me.UsrRptComFilter1.pcResultData, pcCompCode, pcCompCode, pcCompName, pcCompName, pcAdd(0), "")

                    Case 18
                        ppdtReport = crG.ComRptUti11("CRPT", Me.pnMenuIndex, Me.cTxtFileName.Text, Me.LESendOutput.EditValue, Me.ddpFromdate.Text, Me.ddpTodate.Text, 1, pcLogUser, "", "", "", "", Me.UsrRptComFilter1.pcResultData, pcCompCode, pcCompCode, pcCompName, pcCompName, pcAdd(0))
                    Case 19
                        ppdtReport = crG.ComRptUti12("CRPT", Me.pnMenuIndex, Me.cTxtFileName.Text, Me.LESendOutput.EditValue, Me.ddpFromdate.Text, Me.ddpTodate.Text, 1, pcLogUser, "", "", "", "", Me.UsrRptComFilter1.pcResultData, pcCompCode, pcCompCode, pcCompName, pcCompName, pcAdd(0))
                    Case 20

                        ' Menu 20 builds pcFlag from rdoption instead of rdoptionInward.
                        pcFlag = IIf(Me.rdoption.SelectedIndex = 0, "CASH INFLOW RECEIVED", "CASH OUTFLOW PAID")
                        ppdtReport = crG.ComRptUti13("CRPT", Me.pnMenuIndex, Me.cTxtFileName.Text, Me.LESendOutput.EditValue, Me.ddpFromdate.Text, Me.ddpTodate.Text, pcFlag, 1, pcLogUser, "", "", "", "", Me.UsrRptComFilter1.pcResultData, pcCompCode, pcCompCode, pcCompName, pcCompName, pcAdd(0))
                    ' Menus 22 and 23 share one tracker report method.
                    Case 22, 23
                        ppdtReport = crG.ComRpttracker("CRPT", Me.pnMenuIndex, Me.cTxtFileName.Text, Me.LESendOutput.EditValue, Me.ddpFromdate.Text, Me.ddpTodate.Text, 1, pcLogUser, "", "", "", "", Me.UsrRptComFilter1.pcResultData, pcCompCode, pcCompCode, pcCompName, pcCompName, pcAdd(0))

                    Case 26 'Inventory Report
                        ppdtReport = crG.ComRptInventory("CRPT", Me.pnMenuIndex, Me.cTxtFileName.Text, Me.LESendOutput.EditValue, Me.ddpFromdate.Text, Me.ddpTodate.Text, 1, pcLogUser, "", "", "", "", Me.UsrRptComFilter1.pcResultData, pcCompCode, pcCompCode, pcCompName, pcCompName, pcAdd(0))

                    Case 27
                        ppdtReport = crG.ComRptutiPOA("CRPT", Me.pnMenuIndex, Me.cTxtFileName.Text, Me.LESendOutput.EditValue, Me.ddpFromdate.Text, Me.ddpTodate.Text, 1, pcLogUser, "", "", "", "", Me.UsrRptComFilter1.pcResultData, pcCompCode, pcCompCode, pcCompName, pcCompName, pcAdd(0))
                    Case 28
                        ppdtReport = crG.ComRptutiSA("CRPT", Me.pnMenuIndex, Me.cTxtFileName.Text, Me.LESendOutput.EditValue, Me.ddpFromdate.Text, Me.ddpTodate.Text, 1, pcLogUser, "", "", "", "", Me.UsrRptComFilter1.pcResultData, pcCompCode, pcCompCode, pcCompName, pcCompName, pcAdd(0))
                    Case 29
                        ' The KRA report also takes the electronic KRA menu text as a final
                        ' argument.
                        ppdtReport = crG.ComRptutiKRA("CRPT", Me.pnMenuIndex, Me.cTxtFileName.Text, Me.LESendOutput.EditValue, Me.ddpFromdate.Text, Me.ddpTodate.Text, 1, pcLogUser, "", "", "", "", Me.UsrRptComFilter1.pcResultData, pcCompCode, pcCompCode, pcCompName, pcCompName, pcAdd(0), clsMessage.MenuText.Electronic_KRA)

                    Case 30
                        ' The ageing call adds a blank argument and then the ageing report name.
                        ppdtReport = crG.ComRptAgeing("CRPT", Me.pnMenuIndex, Me.cTxtFileName.Text, Me.LESendOutput.EditValue, Me.ddpFromdate.Text, Me.ddpTodate.Text, 1, pcLogUser, "", "", "", "", Me.UsrRptComFilter1.pcResultData, pcCompCode, pcCompCode, pcCompName, pcCompName, pcAdd(0), "", clsMessage.RptName.AgeingReport)
                    Case 31
                        ppdtReport = crG.ComRptutiFATCA("CRPT", Me.pnMenuIndex, Me.cTxtFileName.Text, Me.LESendOutput.EditValue, Me.ddpFromdate.Text, Me.ddpTodate.Text, 1, pcLogUser, "", "", "", "", Me.UsrRptComFilter1.pcResultData, pcCompCode, pcCompCode, pcCompName, pcCompName, pcAdd(0))

                    Case 32
                        ' This call inserts two blanks between the company codes and the company
                        ' names.
                        ppdtReport = crG.ComRptutiUSERLIST("CRPT", Me.pnMenuIndex, Me.cTxtFileName.Text, Me.LESendOutput.EditValue, Me.ddpFromdate.Text, Me.ddpTodate.Text, 1, pcLogUser, "", "", "", "", Me.UsrRptComFilter1.pcResultData, pcCompCode, pcCompCode, "", "", pcCompName, pcCompName, pcAdd(0))
                    Case 42
                        ' The audit report takes the output value third and the audit report name
                        ' fourth, in place of the file-name text.
                        ppdtReport = crG.InwardOutAudit("CRPT", Me.pnMenuIndex, Me.LESendOutput.EditValue, clsMessage.RptName.Inward_OutwardAudit, Me.ddpFromdate.Text, Me.ddpTodate.Text, 1, pcLogUser, "", "", "", "", Me.UsrRptComFilter1.pcResultData, pcCompCode, pcCompCode, "", "", pcCompName, pcCompName, pcAdd(0))
                    Case 46

                        ' The empty argument slot skips an optional parameter so that the UCC
                        ' report name is the next argument passed.
                        ppdtReport = crG.UCCExpRpt("CRPT", Me.pnMenuIndex, Me.cTxtFileName.Text, Me.LESendOutput.EditValue, Me.ddpFromdate.Text, Me.ddpTodate.Text, 1, pcLogUser, "", "", "", "", Me.UsrRptComFilter1.pcResultData, pcCompCode, pcCompCode, pcCompName, pcCompName, pcAdd(0), , clsMessage.RptName.UCC)



                End Select


                ' If no data came back, or the data has zero rows, there is nothing to print, so
                ' the handler clears the wait message, says so and ends here.
                If ppdtReport Is Nothing Then
                    ppdtReport = Nothing
                    Me.Cursor = System.Windows.Forms.Cursors.Arrow
                    WaitForm.Instance.RunMessage(clsMessage.Common.Processing) = False
                    XtraMessageBox.Show("No data found.", Me.Text)
                    Exit Sub
                Else
                    If ppdtReport.Rows.Count <= 0 Then
                        ' The empty table is dropped so that ppdtReport holds Nothing after the
                        ' handler exits.
                        ppdtReport = Nothing
                        Me.Cursor = System.Windows.Forms.Cursors.Arrow
                        WaitForm.Instance.RunMessage(clsMessage.Common.Processing) = False
                        XtraMessageBox.Show("No data found.", Me.Text)
                        Exit Sub
                    End If
                End If

                ' Crystal_print runs only when the output value equals True. For any other value
                ' the table is still fetched, and the handler just clears the wait message.
                If Me.LESendOutput.EditValue = True Then
                    Call Crystal_print()


                End If

                WaitForm.Instance.RunMessage(clsMessage.Common.Processing) = False
            End If
        Catch ex As Exception

            ' Any exception from validation, the report calls or opening the child form is passed
            ' to ShowError with this form as its owner.
            Call ShowError(ex, Me)

        End Try

    End Sub


End Class
