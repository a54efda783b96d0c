' Drives the inward form's rejection remarks, client-code validation and outward-entry refresh,
' all through SQL text that clssetting builds for numbered query cases and that fn_RaiseException
' or clsValidate.GetRecord then runs. Check boxes and remark combos work as a chain: a check box
' enables its combo, the combo's Validating handler writes the chosen remark into ctxtInstatus,
' and the telecaller's "Other Reason" hands the status over to the auditor. cAllowAdhoc is shared
' state that gates both the remark combos and the client-code checks. clssetting and tooltip are
' used here but never created, so they must be assigned before these handlers fire.
Option Compare Text

Imports TORVEDOR
Imports System.ServiceModel
Imports DevExpress.XtraEditors
Imports CCMService.Common
Imports CCMService.Common.DataContracts
Imports CCMService.Authentication
Imports CCMService.Entity.DataContract
Imports DevExpress.Utils
Imports DevExpress.Utils.Frames
Imports CCMService.Entity
Imports System.Security.Cryptography
Imports System.Data.SqlClient
Imports System.Console
Partial Public Class frmInward
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

#Region "Declaration"
    ''' <summary>
    ''' Empty skips client-code validation entirely. "TRUE" enables the remark combos and skips the
    ''' client check for DocId 1 and 11. Under Option Compare Text, "TRUE", "True" and "true" all
    ''' match.
    ''' </summary>
    Dim cAllowAdhoc As String
    Dim tooltip As CCMToolTipCtrl
    ''' <summary>
    ''' Passed unchanged as the third argument of getinwardData when outward data is loaded.
    ''' </summary>
    Dim Isdocumentasknumber As Integer
    Dim clssetting As clsMasterClientsetting
#End Region

#Region "German Inward"
    '**********************************Reject Tab Tele and auditor
    Private Sub chkTelcaller_CheckStateChanged(sender As Object, e As EventArgs) Handles chkTelcaller.CheckStateChanged
        ' The remark combo is usable only when the box is checked and adhoc is on. Its text is
        ' cleared otherwise, so an old remark cannot reach ctxtInstatus through the Validating
        ' handler.
        If chkTelcaller.CheckState = CheckState.Checked And (cAllowAdhoc = "TRUE" Or cAllowAdhoc = "True") Then
            CmbteleRemarks.Enabled = True
        Else
            CmbteleRemarks.Enabled = False
            CmbteleRemarks.Text = ""
        End If
    End Sub

    Private Sub ChkAuditor_CheckStateChanged(sender As Object, e As EventArgs) Handles ChkAuditor.CheckStateChanged
        If ChkAuditor.CheckState = CheckState.Checked And (cAllowAdhoc = "True" Or cAllowAdhoc = "TRUE") Then
            CmbAuditorRemarks.Enabled = True
        Else
            CmbAuditorRemarks.Enabled = False
            CmbAuditorRemarks.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' e.Cancel is never set here, so a missing option only shows a message and refocuses the
    ''' combo. The status update below still runs.
    ''' </summary>
    Private Sub CmbteleRemarks_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles CmbteleRemarks.Validating
        Try
            If chkTelcaller.CheckState = CheckState.Checked Then
                Select Case CmbteleRemarks.Text
                    Case "Select an Option", ""
                        XtraMessageBox.Show("Please Select an Option")
                        CmbteleRemarks.Focus()
                        Exit Sub
                    ' "Other Reason" disables and clears the free-text rejection box; any real
                    ' option other than it enables the box.
                    Case "Other Reason"
                        cTxttelecallerRejection.Enabled = False
                        cTxttelecallerRejection.Text = ""
                    Case Else
                        cTxttelecallerRejection.Enabled = True
                End Select

            End If
            ' Both branches copy the telecaller remark into ctxtInstatus. With "Other Reason" and
            ' no auditor remark yet, the auditor check box is also enabled, so an auditor remark
            ' can replace the status.
            If CmbteleRemarks.Text = "Other Reason" And CmbAuditorRemarks.Text = "" Then
                ctxtInstatus.Text = CmbteleRemarks.Text
                ChkAuditor.Enabled = True
            Else
                ctxtInstatus.Text = CmbteleRemarks.Text
            End If
        Catch ex As Exception
            CatchException(ex, Nothing)
        End Try
    End Sub
    Private Sub CmbAuditorRemarks_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles CmbAuditorRemarks.Validating
        If ChkAuditor.CheckState = CheckState.Checked Then
            If CmbAuditorRemarks.Text = "" Or CmbAuditorRemarks.Text = "Select an Option" Then
                ' Feedback here is a tooltip, not a modal message, and validation is not
                ' cancelled.
                tooltip.ShowToolTip(CmbAuditorRemarks, "Please Select an Option", Nothing, DevExpress.Utils.ToolTipLocation.LeftCenter, True)
            ElseIf CmbAuditorRemarks.Text <> "" And CmbteleRemarks.Text = "Other Reason" Then
                ' The auditor remark overrides the status only when the telecaller chose "Other
                ' Reason".
                ctxtInstatus.Text = CmbAuditorRemarks.Text
            End If
        End If
    End Sub
    Private Sub grvwInRejection_CellValueChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs) Handles grvwInRejection.CellValueChanged
        ' Reads the focused row, not the edited cell's row. Only the "Others" row whose nsno is 1
        ' unlocks the other-reason text box.
        If grvwInRejection.GetFocusedRowCellValue("cDescription").ToString().Trim() = "Others" And grvwInRejection.GetFocusedRowCellValue("nsno") = 1 Then
            ctxtOtherReason.Enabled = True
            ctxtOtherReason.Focus()
        Else
            ctxtOtherReason.Enabled = False
        End If
    End Sub

    Private Sub LeDpScheme_HandleCreated(sender As Object, e As EventArgs) Handles LeDpScheme.HandleCreated
        Dim Strsql As String = ""
        Strsql = clssetting.getinwardValidation(STR_DBName, 4, "", "", "", "", Intranet_ExcuteQuery)

        ' The DataSource check makes the lookup query run once, even if the control's handle is
        ' created again.
        If LeDpScheme.Properties.DataSource Is Nothing Then
            With LeDpScheme
                .Properties.DataSource = fn_RaiseException(Strsql, Intranet_ExcuteQuery).DefaultView
                ' Hiding the text editor makes the lookup pick-only, so only listed DocName values
                ' can be chosen.
                .Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
                .Properties.DisplayMember = "DocName"
                .Properties.ValueMember = "DocName"
            End With
        End If
    End Sub

    Private Sub ctxtInClientCode_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles ctxtInClientCode.Validating
        ' With no adhoc setting the client code is not validated at all, and focus leaves freely.
        If cAllowAdhoc = "" Then
            Exit Sub
        End If
        Dim Strsql As String = ""
        Strsql = clssetting.getinwardValidation(STR_DBName, 13, ctxtInClientCode.Text.Trim(), "", "", "", Intranet_ExcuteQuery)
        Dim validate As New clsValidate
        Dim dtt As String
        ' The query 13 result is fetched before the type check. A non-empty result marks the code
        ' invalid for DocId 1 and 11 when adhoc is not "TRUE".
        dtt = validate.GetRecord(Strsql, Intranet_ExcuteQuery)
        Try
            If ctxtInClientCode.Text.ToString().Trim() = "" And leInDocumentType.Text.Trim() = "Select an option" Then
                XtraMessageBox.Show("Please Select Inward Type", "CCM - " + Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                ctxtInClientCode.Focus()
                e.Cancel = True
                Exit Sub
            End If
            If ctxtInClientCode.Text.ToString().Trim() <> "" Then
                If leInDocumentType.GetColumnValue("DocId").ToString().Trim() = 1 Or leInDocumentType.GetColumnValue("DocId").ToString().Trim() = 11 Then
                    If cAllowAdhoc = "" Then
                        Exit Sub
                    ElseIf cAllowAdhoc = "TRUE" Then
                        Exit Sub
                    Else
                        If dtt <> "" Then
                            XtraMessageBox.Show("Invalid Client Code Entered", "CCM - " + Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                            ctxtInClientCode.Focus()
                            e.Cancel = True
                            Exit Sub
                        Else
                            ' A code that passes query 13 and returns a row from query 5 must also
                            ' return a row from query 6. Otherwise it is rejected as having no
                            ' document.
                            Strsql = clssetting.getinwardValidation(STR_DBName, 5, ctxtInClientCode.Text.Trim(), "", "", "", Intranet_ExcuteQuery)
                            Dim Rc As String = validate.GetRecord(Strsql, Intranet_ExcuteQuery)
                            If Rc <> "" Then
                                Strsql = clssetting.getinwardValidation(STR_DBName, 6, ctxtInClientCode.Text.Trim(), "", "", "", Intranet_ExcuteQuery)
                                Dim RW As String = validate.GetRecord(Strsql, Intranet_ExcuteQuery)
                                If RW = "" Then
                                    Dim Result As DialogResult = XtraMessageBox.Show("No Document Exist for this Client", "CCM - " + Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                                    ctxtInClientCode.Focus()
                                    e.Cancel = True
                                    Exit Sub
                                End If
                            End If
                        End If
                    End If
                Else
                    ' The entry check uses the financial year and a configured "InwardFillDate"
                    ' defaulting to 1990/01/01. An empty result cancels validation; otherwise
                    ' FunctionName loads the client through the search action.
                    Strsql = clssetting.getInwardfill(STR_DBName, 11, ctxtInClientCode.Text.Trim(), STR_FinYear, 1, GetDateValue("InwardFillDate", "1990/01/01"), leInDocumentType.Text.Trim(), Intranet_ExcuteQuery)
                    Dim Rec As String = validate.GetRecord(Strsql, Intranet_ExcuteQuery)
                    If Rec = "" Then
                        XtraMessageBox.Show("No Entry Exist for this Client", "CCM - " + Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                        ctxtInClientCode.Focus()
                        e.Cancel = True
                        Exit Sub
                    End If
                    FunctionName("BTNSEARCH", ctxtInClientCode.Text.Trim())
                End If

                ' The duplicate-document warning is informational only and does not cancel. It is
                ' skipped for the two listed cLoginInfo(16) values.
                If leInDocumentType.Text.Trim() <> "Select an option" And (cLoginInfo(16) <> "1186813" And cLoginInfo(16) <> "1389241") Then
                    Strsql = clssetting.getinwardValidation(STR_DBName, 8, ctxtInClientCode.Text.Trim(), "", "", leInDocumentType.EditValue, Intranet_ExcuteQuery)
                    Dim res As String = validate.GetRecord(Strsql, Intranet_ExcuteQuery)
                    If res <> "" Then
                        Dim dr As DialogResult = XtraMessageBox.Show("Duplicate Document : " + res, Me.Text)
                    End If
                End If

                ' For "Loan Given" under those same two login values, the whole form is disabled
                ' except the client code, account-specific code and lesslmodreqtype controls.
                If leInDocumentType.Text.Trim() = "Loan Given" Then
                    If cLoginInfo(16) = "1186813" Or cLoginInfo(16) = "1389241" Then
                        EnableControls(Me, False)
                        ctxtInClientCode.Enabled = True
                        ctxtInAcSpecificCode.Enabled = True
                        lesslmodreqtype.Enabled = True
                    End If
                End If

                ' Reached only when every check above passed, so focus moves on to the
                ' account-specific code.
                ctxtInAcSpecificCode.Focus()
            End If
        Catch ex As Exception
            CatchException(ex, Nothing)
        End Try
    End Sub

    Private Sub BtnRefresh_Click(sender As Object, e As EventArgs) Handles BtnRefresh.Click
        Dim DtOutBound As DataTable = New DataTable()
        ' ChkPrint chooses the data source. Checked uses getOutRecieveData; unchecked uses the
        ' courier-based loader, which first clears the grid. Dates go as MM/dd/yyyy strings.
        If ChkPrint.CheckState = CheckState.Checked Then
            DtOutBound = getOutRecieveData(DtOutFromDate.DateTime.ToString("MM/dd/yyyy"), dtOutToDate.DateTime.ToString("MM/dd/yyyy"), LeReferenceNo.Text)
        Else
            DtOutBound = getOutRecieveData_New(LeCourierName1.Text, DtOutFromDate.DateTime.ToString("MM/dd/yyyy"), dtOutToDate.DateTime.ToString("MM/dd/yyyy"), LeReferenceNo.Text)
        End If
        ' For example, an empty result in unchecked mode leaves the grid empty, because
        ' getOutRecieveData_New already set its DataSource to Nothing.
        If DtOutBound.Rows.Count = 0 Then
            Dim dr As DialogResult = XtraMessageBox.Show("No Record found")
            Exit Sub
        End If

        GrConOutwardEntry.DataSource = DtOutBound

        ' Only unchecked mode allows editing the given-to and collection-by columns and enables
        ' the update button.
        If ChkPrint.CheckState = CheckState.Unchecked Then
            GrVwOutwardEntry.Columns("cOutGivenTo").OptionsColumn.AllowEdit = True
            GrVwOutwardEntry.Columns("cOutCollectionBy").OptionsColumn.AllowEdit = True
            If cLoginInfo(16) = "1379820" Then
                GrVwOutwardEntry.Columns("cAcPerson").Caption = "GivenTo"
            End If
            BtnOutUpdate.Enabled = True
        End If

    End Sub
#End Region

    Private Function getOutRecieveData_New(ByVal courierName As String, ByVal fromDate As String, ByVal toDate As String, Optional ByVal referenceNo As String = Nothing) As DataTable
        GrConOutwardEntry.DataSource = Nothing
        Dim Strsql As String = ""
        Dim dt As DataTable = New DataTable()
        ' Query case 1 takes Isdocumentasknumber, the financial year, a configured
        ' "InwardDataDate" defaulting to 1990/01/01, the date range and the print state. The
        ' reference number is read straight from LeReferenceNo.
        Strsql = clssetting.getinwardData(STR_DBName, 1, Isdocumentasknumber, STR_FinYear, 1, GetDateValue("InwardDataDate", "1990/01/01"), fromDate, toDate, ChkPrint.CheckState, 1, LeReferenceNo.Text, Intranet_ExcuteQuery)
        dt = fn_RaiseException(Strsql, Intranet_ExcuteQuery)
        Return dt
    End Function

    Private Sub FillCourierName()
        LeCourierName1.Enabled = True
        Dim Strsql_1 As String = ""
        ' cName serves as both display and value, so the courier lookup's EditValue is the courier
        ' name itself.
        Strsql_1 = objMasterLookup.getcourier(STR_DBName, 1, Intranet_ExcuteQuery)

        Dim dt As DataTable = New DataTable()

        dt = fn_RaiseException(Strsql_1, Intranet_ExcuteQuery)

        LeCourierName1.Properties.DataSource = dt
        LeCourierName1.Properties.DisplayMember = "cName"
        LeCourierName1.Properties.ValueMember = "cName"
    End Sub


End Class
