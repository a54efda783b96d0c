' Handles the OK click of a report and letter form by checking the two date pickers and then
' calling one clsletter method, chosen by pnReportIndex, with the dates, the output choice, the
' filter result and the connection settings. The result goes into the dtResult or dstResult field,
' and several branches copy a DataSet's first table into dtResult. When the output choice is
' "True" and the result has rows, Crystal_print runs, which reads these fields. The wait form and
' the cursor are reset by hand on each exit path because there is no Finally block. Text compare
' makes the string tests here case-insensitive.
Option Compare Text
Imports DevExpress.XtraEditors.TextEdit
Imports DevExpress.XtraEditors.ImageComboBoxEdit
Imports System.Data.OleDb
Imports TORVEDOR
Imports CLAWS
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Columns

Imports System.Data.SqlClient

Imports CCMService.Entity
Imports CCMService.Common
Imports Cryptlib
Imports System.DirectoryServices
Imports System.Security

Partial Public Class frmComRptLet
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Created on each OK click before the branch is chosen; it is not used further in this
    ''' handler.
    ''' </summary>
    Private lo_Rpt As clsReport
    ''' <summary>
    ''' A new instance is created in each handled branch, so no letter object carries over from one
    ''' click to the next.
    ''' </summary>
    Private lo_letter As clsletter
    ''' <summary>
    ''' Selects the letter branch; only values 12 to 24 produce a call, and any other value leaves
    ''' the result fields as they were from the previous click.
    ''' </summary>
    Private pnReportIndex As Integer
    ''' <summary>
    ''' Single-table result that is checked for rows before printing, and is filled directly or from
    ''' the first table of dstResult.
    ''' </summary>
    Private dtResult As DataTable
    ''' <summary>
    ''' Multi-table result from the branches whose letter methods return a DataSet; it is not
    ''' cleared between clicks.
    ''' </summary>
    Private dstResult As DataSet

    ''' <summary>
    ''' Runs in a fixed order: clear errors, check the from date, check the to date, get the report
    ''' number, fetch the data, then print if the output choice is "True".
    ''' </summary>
    Private Sub btnOk_Click(sender As Object, e As EventArgs) Handles btnOk.Click
        ' Shown before any work so the user sees progress during the database calls, and hidden
        ' again on every path below.
        WaitForm.Instance.Visible = True
        Dim lcFromDate As String = ""
        Dim lcToDate As String = ""
        Dim lcStatus As String = ""
        Dim lnFrom As Long = 0
        Dim lnTo As Long = 0
        Dim lcSch As String = ""
        Dim lcSubSch As String = ""
        Dim lcSelectType As String = ""
        Dim field As String = String.Empty

        Me.Cursor = Cursors.WaitCursor
        Try
            ' Clears old error text so that only this click's validation messages stay visible.
            msClearErrorMessage()
            ' f_validate returns a message, and an empty or blank result means the date is valid;
            ' otherwise the message is shown as the editor's error text and the handler stops.
            lcFromDate = f_validate(ddpFromdate, lcFromDate)
            If Not lcFromDate.Trim = "" Then
                CType(ddpFromdate, DevExpress.XtraEditors.BaseEdit).ErrorIconAlignment = ErrorIconAlignment.BottomRight
                CType(ddpFromdate, DevExpress.XtraEditors.BaseEdit).ErrorText = lcFromDate.Trim()
                ddpFromdate.Focus()
                WaitForm.Instance.Visible = False
                Me.Cursor = Cursors.Arrow
                Exit Sub
            End If
            ' The same message variable holds the to-date check's result; it is blank at this
            ' point because the from-date check passed.
            lcFromDate = f_validate(ddpTodate, lcFromDate)
            If Not lcFromDate.Trim = "" Then
                CType(ddpTodate, DevExpress.XtraEditors.BaseEdit).ErrorIconAlignment = ErrorIconAlignment.BottomRight
                CType(ddpTodate, DevExpress.XtraEditors.BaseEdit).ErrorText = lcFromDate.Trim()
                ddpTodate.Focus()
                WaitForm.Instance.Visible = False
                Me.Cursor = Cursors.Arrow
                Exit Sub
            End If
            ' Runs before any letter is fetched, after both dates have passed validation.
            GetRepNoForReporting()

            lo_Rpt = New clsReport
            ' Every branch passes the same argument list: the raw date texts, the output choice
            ' and the filter control's pcResultData. Branches 22 to 24 also pass the company type
            ' a second time.
            Select Case pnReportIndex
                Case 12
                    lo_letter = New clsletter
                    dtResult = lo_letter.Norbeno_rpt(M_COMP_TYPE, pnMenuIndex, gCompID, LESendOutput.EditValue, ddpFromdate.Text, ddpTodate.Text, 1, gQueryWhere, gCMPID, gDPID, M_COMPLOGIN_ID, M_COMP_LOGIN, UsrRptComFilter1.pcResultData, M_DPConStr, M_DPConStr, M_OLDDPConStr, conIPNRDPCMP, M_IPCos_PASSWORD(0))
                Case 13
                    lo_letter = New clsletter
                    dtResult = lo_letter.Norbeno_rpt(M_COMP_TYPE, pnMenuIndex, gCompID, LESendOutput.EditValue, ddpFromdate.Text, ddpTodate.Text, 1, gQueryWhere, gCMPID, gDPID, M_COMPLOGIN_ID, M_COMP_LOGIN, UsrRptComFilter1.pcResultData, M_DPConStr, M_DPConStr, M_OLDDPConStr, conIPNRDPCMP, M_IPCos_PASSWORD(0))
                Case 14
                    lo_letter = New clsletter
                    dstResult = lo_letter.EvlaLia_Wellet(M_COMP_TYPE, pnMenuIndex, gCompID, LESendOutput.EditValue, ddpFromdate.Text, ddpTodate.Text, 1, gQueryWhere, gCMPID, gDPID, M_COMPLOGIN_ID, M_COMP_LOGIN, UsrRptComFilter1.pcResultData, M_DPConStr, M_DPConStr, M_OLDDPConStr, conIPNRDPCMP, M_IPCos_PASSWORD(0))
                    ' A Nothing DataSet ends the click quietly with no message.
                    If dstResult Is Nothing Then
                        WaitForm.Instance.Visible = False
                        Me.Cursor = Cursors.Arrow
                        Exit Sub
                    End If
                    ' OrElse skips the Tables(0) lookup when there are no tables, so an empty
                    ' DataSet also ends the click without raising an error.
                    If dstResult.Tables.Count = 0 OrElse dstResult.Tables(0) Is Nothing Then
                        dtResult = Nothing
                        WaitForm.Instance.Visible = False
                        Me.Cursor = Cursors.Arrow
                        Exit Sub
                    Else
                        ' Copies the first table into dtResult so this letter is held in the same
                        ' field as the single-table branches.
                        dtResult = dstResult.Tables(0)
                    End If
                Case 15
                    lo_letter = New clsletter
                    dtResult = lo_letter.Modification_Bank(M_COMP_TYPE, pnMenuIndex, gCompID, LESendOutput.EditValue, ddpFromdate.Text, ddpTodate.Text, 1, gQueryWhere, gCMPID, gDPID, M_COMPLOGIN_ID, M_COMP_LOGIN, UsrRptComFilter1.pcResultData, M_DPConStr, M_DPConStr, M_OLDDPConStr, conIPNRDPCMP, M_IPCos_PASSWORD(0))
                Case 16
                    lo_letter = New clsletter
                    dtResult = lo_letter.Modification_Address(M_COMP_TYPE, pnMenuIndex, gCompID, LESendOutput.EditValue, ddpFromdate.Text, ddpTodate.Text, 1, gQueryWhere, gCMPID, gDPID, M_COMPLOGIN_ID, M_COMP_LOGIN, UsrRptComFilter1.pcResultData, M_DPConStr, M_DPConStr, M_OLDDPConStr, conIPNRDPCMP, M_IPCos_PASSWORD(0))
                Case 17
                    lo_letter = New clsletter
                    dtResult = lo_letter.RENRIZA_Letter(M_COMP_TYPE, pnMenuIndex, gCompID, LESendOutput.EditValue, ddpFromdate.Text, ddpTodate.Text, 1, gQueryWhere, gCMPID, gDPID, M_COMPLOGIN_ID, M_COMP_LOGIN, UsrRptComFilter1.pcResultData, M_DPConStr, M_DPConStr, M_OLDDPConStr, conIPNRDPCMP, M_IPCos_PASSWORD(0))
                Case 18
                    lo_letter = New clsletter
                    dtResult = lo_letter.LDClosure_Letter(M_COMP_TYPE, pnMenuIndex, gCompID, LESendOutput.EditValue, ddpFromdate.Text, ddpTodate.Text, 1, gQueryWhere, gCMPID, gDPID, M_COMPLOGIN_ID, M_COMP_LOGIN, UsrRptComFilter1.pcResultData, M_DPConStr, M_DPConStr, M_OLDDPConStr, conIPNRDPCMP, M_IPCos_PASSWORD(0))
                Case 19
                    lo_letter = New clsletter
                    dtResult = lo_letter.DPClosure_Letter(M_COMP_TYPE, pnMenuIndex, gCompID, LESendOutput.EditValue, ddpFromdate.Text, ddpTodate.Text, 1, gQueryWhere, gCMPID, gDPID, M_COMPLOGIN_ID, M_COMP_LOGIN, UsrRptComFilter1.pcResultData, M_DPConStr, M_DPConStr, M_OLDDPConStr, conIPNRDPCMP, M_IPCos_PASSWORD(0))
                Case 20
                    lo_letter = New clsletter
                    dstResult = lo_letter.LDSegment_Letter(M_COMP_TYPE, pnMenuIndex, gCompID, LESendOutput.EditValue, ddpFromdate.Text, ddpTodate.Text, 1, gQueryWhere, gCMPID, gDPID, M_COMPLOGIN_ID, M_COMP_LOGIN, UsrRptComFilter1.pcResultData, M_DPConStr, M_DPConStr, M_OLDDPConStr, conIPNRDPCMP, M_IPCos_PASSWORD(0))
                Case 21
                    lo_letter = New clsletter
                    dtResult = lo_letter.NSDLClosure_Letter(M_COMP_TYPE, pnMenuIndex, gCompID, LESendOutput.EditValue, ddpFromdate.Text, ddpTodate.Text, 1, gQueryWhere, gCMPID, gDPID, M_COMPLOGIN_ID, M_COMP_LOGIN, UsrRptComFilter1.pcResultData, M_DPConStr, M_DPConStr, M_OLDDPConStr, conIPNRDPCMP, M_IPCos_PASSWORD(0))
                Case 22
                    lo_letter = New clsletter
                    dstResult = lo_letter.DalvezoPCR_ModifyLet(M_COMP_TYPE, pnMenuIndex, gCompID, LESendOutput.EditValue, ddpFromdate.Text, ddpTodate.Text, 1, gQueryWhere, gCMPID, gDPID, M_COMPLOGIN_ID, M_COMP_LOGIN, UsrRptComFilter1.pcResultData, M_DPConStr, M_DPConStr, M_OLDDPConStr, conIPNRDPCMP, M_IPCos_PASSWORD(0), M_COMP_TYPE)
                Case 23
                    lo_letter = New clsletter
                    dstResult = lo_letter.DalvezoPCR_ModifyLet(M_COMP_TYPE, pnMenuIndex, gCompID, LESendOutput.EditValue, ddpFromdate.Text, ddpTodate.Text, 1, gQueryWhere, gCMPID, gDPID, M_COMPLOGIN_ID, M_COMP_LOGIN, UsrRptComFilter1.pcResultData, M_DPConStr, M_DPConStr, M_OLDDPConStr, conIPNRDPCMP, M_IPCos_PASSWORD(0), M_COMP_TYPE)
                    If dstResult Is Nothing Then
                        WaitForm.Instance.Visible = False
                        Me.Cursor = Cursors.Arrow
                        Exit Sub
                    End If
                    If dstResult.Tables.Count = 0 OrElse dstResult.Tables(0) Is Nothing Then
                        dtResult = Nothing
                        WaitForm.Instance.Visible = False
                        Me.Cursor = Cursors.Arrow
                        Exit Sub
                    Else
                        dtResult = dstResult.Tables(0)
                    End If

                Case 24
                    lo_letter = New clsletter
                    ' Index 24 keeps only the DataSet, and the row check before printing reads
                    ' that DataSet.
                    dstResult = lo_letter.Stock_ClmastModifyLet(M_COMP_TYPE, pnMenuIndex, gCompID, LESendOutput.EditValue, ddpFromdate.Text, ddpTodate.Text, 1, gQueryWhere, gCMPID, gDPID, M_COMPLOGIN_ID, M_COMP_LOGIN, UsrRptComFilter1.pcResultData, M_DPConStr, M_DPConStr, M_OLDDPConStr, conIPNRDPCMP, M_IPCos_PASSWORD(0), M_COMP_TYPE)
                    If dstResult Is Nothing Then
                        WaitForm.Instance.Visible = False
                        Me.Cursor = Cursors.Arrow
                        Exit Sub
                    End If
            End Select
            ' Hidden before printing, so the wait form does not stay up while the print step runs.
            WaitForm.Instance.Visible = False
            ' EditValue is an Object, so this comparison is late-bound; with text compare, a value
            ' of "true" in any case also matches.
            If LESendOutput.EditValue = "True" Then
                Select Case pnReportIndex

                    ' For DataSet branches, printing needs at least one table whose first table
                    ' has rows. For example, a DataSet holding one empty table ends the click here
                    ' without printing.
                    Case 14, 20, 22, 23, 24
                        If dstResult Is Nothing OrElse dstResult.Tables.Count = 0 Then
                            Me.Cursor = Cursors.Arrow
                            Exit Sub
                        Else
                            If dstResult.Tables(0).Rows.Count = 0 Then
                                Me.Cursor = Cursors.Arrow
                                Exit Sub
                            End If
                        End If
                    ' For DataTable branches, a Nothing or empty dtResult ends the click without
                    ' printing.
                    Case 15, 16, 17, 18, 19, 21
                        If dtResult Is Nothing OrElse dtResult.Rows.Count = 0 Then
                            Me.Cursor = Cursors.Arrow
                            Exit Sub
                        End If
                End Select

                ' Indices 12 and 13 have no row check above, so they reach printing whatever their
                ' result holds.
                Crystal_print()
            End If
            Me.Cursor = Cursors.Arrow
        Catch ex As Exception
            ' Any exception from validation, data fetch or printing hides the wait form, restores
            ' the cursor, and passes the error to msSetErrorMessage with this form.
            WaitForm.Instance.Visible = False
            Me.Cursor = Cursors.Arrow
            msSetErrorMessage(ex, Me)
        End Try
    End Sub

End Class
