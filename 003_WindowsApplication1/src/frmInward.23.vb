' Option Compare Text makes every string comparison here case-insensitive, including the Tag
' checks, the "FORM" test and the menu-id tests. This part of the inward form checks the from/to
' date pickers, checks a client code against a chain of lookups, fills the attempt-remarks grid
' and the client contact fields, and opens a browse dialog that loads the chosen record. Every
' lookup builds a query text through clsMaster and runs it through clsValidate.GetRecord or
' CCMCommanDll.GetDataTable, tagged with pcVarMessageTag. The attempt-remark handlers read rows
' from grv, so ViewGridDetailsLoad must have bound the grid first.
Option Compare Text

Imports TORVEDOR
Imports System.Windows.Forms

Imports DevExpress.XtraEditors
Imports DevExpress.Spreadsheet
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Columns.GridColumn

Imports DevExpress.Utils.EditorInfo

Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraTab
Imports DevExpress.XtraPrinting
Imports DevExpress.Utils
Imports DevExpress.XtraEditors.ViewInfo
Imports DevExpress.Data.Helpers.FindSearchParser
Imports DevExpress.XtraSpreadsheet.Commands
Imports DevExpress.XtraSpreadsheet.Internal.Commands
Imports DevExpress.XtraScheduler.Internal
Imports DevExpress.CodeParser

Partial Public Class frmInward
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

#Region "Data Members"
    ''' <summary>
    ''' When empty, the client-code check does nothing; the value "1007" turns on the
    ''' reference-number tooltip.
    ''' </summary>
    Dim pcMenuId As String
    ''' <summary>
    ''' Editor for the grid's Remarks column; ViewGridDetailsLoad attaches it and caps input at 50
    ''' characters.
    ''' </summary>
    Dim RepInEmail As RepositoryItemTextEdit
    ''' <summary>
    ''' grControl receives the bound table and grv is the view whose rows the attempt-remark
    ''' handlers read; both must be set before the grid is loaded.
    ''' </summary>
    Dim grControl As GridControl
    Dim grv As GridView
    Dim ttc As CCMToolTipCtrl
    ''' <summary>
    ''' Passed as text as the first filter value of the browse query.
    ''' </summary>
    Dim _dtrowDetailsIdc As Integer
    ''' <summary>
    ''' Builds every query string used here from the company id, a numeric selector and text
    ''' arguments; it must be set before any handler runs.
    ''' </summary>
    Dim clsMaster As clsMasterClientsetting
#End Region

#Region "Controls"
#End Region


#Region "Date Validation"
    ''' <summary>
    ''' Picks the check by masterObj.Tag: "PanNo" checks the from date, "Name" checks the to date,
    ''' and any other tag passes. It returns the first failing message, or "" when all checks pass.
    ''' The incoming vNewValue is cleared and only carries the message. If an exception occurs, the
    ''' function returns Nothing, which VB's = treats as equal to "", so callers show no message.
    ''' </summary>
    Private Function ValidateformDate(ByVal masterObj As Object, ByVal vNewValue As String) As String
        Try
            Dim vMessage As String = ""
            vNewValue = ""
            If (masterObj.Tag = "PanNo") Then
                If IsDBNull(DtOutFromDate.Text) = True Or DtOutFromDate.Text = Nothing Then
                    vNewValue = "Invalid selection form date."
                    Return vNewValue
                ElseIf (Not IsDate(DtOutFromDate.DateTime)) Then
                    vNewValue = "Form date should be a valid date value."
                    Return vNewValue
                ElseIf (dtOutToDate.DateTime < DtOutFromDate.DateTime) Then
                    vNewValue = "From date Should be less then to date."
                    Return vNewValue
                End If
            End If
            If (masterObj.Tag = "Name") Then
                If IsDBNull(dtOutToDate.Text) = True Or dtOutToDate.Text = Nothing Then
                    vNewValue = "Invalid selection To date."
                    Return vNewValue
                ElseIf (Not IsDate(dtOutToDate.DateTime)) Then
                    vNewValue = "To date should be a valid date value."
                    Return vNewValue
                ElseIf (dtOutToDate.DateTime < DtOutFromDate.DateTime) Then
                    vNewValue = "To date Should be Greater then to From date."
                    Return vNewValue
                End If
            End If
            Return ""
        Catch ex As Exception
            HandleException(ex, Me)
        End Try
    End Function


    Private Sub DtOutFromDate_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles DtOutFromDate.Validating
        Dim ErrorString As String = ""
        Dim vValidateMsg As String = ""

        ' The check runs only if this picker's Tag is "PanNo"; ErrorString goes in empty.
        vValidateMsg = ValidateformDate(DtOutFromDate, ErrorString)
        If (vValidateMsg <> "") Then
            ' The message box is owned by the picker. e.Cancel is left alone, so focus can still
            ' leave an invalid date.
            Dim aa = DevExpress.XtraEditors.XtraMessageBox.Show(DtOutFromDate, vValidateMsg)
        End If
    End Sub

    Private Sub dtOutToDate_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles dtOutToDate.Validating
        Dim ErrorString As String = ""
        Dim vValidateMsg As String = ""

        ' Same pattern for the to date, which is checked only when its Tag is "Name".
        vValidateMsg = ValidateformDate(dtOutToDate, ErrorString)
        If (vValidateMsg <> "") Then DevExpress.XtraEditors.XtraMessageBox.Show(dtOutToDate, vValidateMsg)
    End Sub

#End Region

#Region "Tool Bar Button And Menu Detailes"

    Private Sub ButtonRefresh_Click(sender As System.Object, e As System.EventArgs) Handles ButtonRefresh.Click
        Dim vQuery As String = ""

        BtnUpdate.Enabled = True
        ' checkDuplicate's result is held as a String, and the If converts it to Boolean, so a
        ' text of "True" raises the warning and "False" does not.
        vQuery = checkDuplicate()
        If vQuery Then
            Dim DR As DialogResult
            DR = DevExpress.XtraEditors.XtraMessageBox.Show("Duplicate entries for the document type & combination ..", "Warning")
        End If
    End Sub

#End Region

#Region "Account Type"

    Private Sub LeReferenceNo_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles LeReferenceNo.Validating
        ' Only for menu "1007" with an empty reference; it shows a tooltip to the left and does
        ' not cancel validation.
        If LeReferenceNo.Text = "" And pcMenuId = "1007" Then
            ttc.ShowToolTip(LeReferenceNo, "Please Select LeReferenceNo Type ", Nothing, DevExpress.Utils.ToolTipLocation.LeftCenter, True)
        End If
    End Sub

#End Region

#Region "Button Group Save And View"


    Private Sub ctxtOutClientCode_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ctxtOutClientCode.Validating
        Dim vWriteQuery As String
        Dim cls As clsValidate
        Dim vTrue As String
        Dim vtrue2 As String
        Dim vTrue3 As String

        Try
        Catch ex As Exception
        End Try

        ' With no menu id, the client code is accepted without any lookup.
        If pcMenuId = "" Then Exit Sub
            ' A FORM document type only enables the form-details group and skips all client-code
            ' lookups; other types disable that group and run the checks below.
            If leOutDocumentType.Text.ToString = "FORM" Then
                grpformdetails.Enabled = True
            Else
                grpformdetails.Enabled = False

                vWriteQuery = clsMaster.getinwardValidation(pcVarCompanyId, 13, Me.ctxtOutClientCode.Text.Trim, "", "", "", pcVarMessageTag)
                cls = New clsValidate
                vTrue = cls.GetRecord(vWriteQuery, pcVarMessageTag)
                ' A blank code cancels validation and keeps focus in the code box.
                If ctxtOutClientCode.Text.ToString.Trim = "" Then
                    Dim DR As DialogResult
                    DR = DevExpress.XtraEditors.XtraMessageBox.Show("Client Code Blank.", "Warning : " + Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Dim vb = Me.ctxtOutClientCode.Focus()
                    e.Cancel = True
                    Exit Sub
                Else
                    ' The client's account type comes from selector 4, with selector 5 as fallback
                    ' when 4 finds nothing.
                    vWriteQuery = clsMaster.getinwardData(pcVarCompanyId, 4, Me.ctxtOutClientCode.Text.Trim, "", "", "", "", "", "", "", "", pcVarMessageTag)
                    vtrue2 = cls.GetRecord(vWriteQuery, pcVarMessageTag)
                    If vtrue2 = "" Then
                        vWriteQuery = clsMaster.getinwardData(pcVarCompanyId, 5, Me.ctxtOutClientCode.Text.Trim, "", "", "", "", "", "", "", "", pcVarMessageTag)
                        vtrue2 = cls.GetRecord(vWriteQuery, pcVarMessageTag)
                    End If
                    If vtrue2 <> "" Then
                        ' A mismatch against the chosen account type moves focus to that field,
                        ' but the code is not cancelled.
                        If Me.leOutAccountType.EditValue <> vtrue2 Then
                            Dim DR As DialogResult
                            DR = DevExpress.XtraEditors.XtraMessageBox.Show("Invalid Client Code ! Please Enter the Account Type related to Client Code.", "Warning : " + Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Dim vb = Me.leOutAccountType.Focus()
                            Exit Sub
                        End If
                    End If
                    ' Selector 6 decides whether the client already has a FORM entry.
                    vWriteQuery = clsMaster.getinwardData(pcVarCompanyId, 6, Me.ctxtOutClientCode.Text.Trim, "", "", "", "", "", "", "", "", pcVarMessageTag)
                    vTrue3 = cls.GetRecord(vWriteQuery, pcVarMessageTag)


                    ' The DocType column is checked for Nothing first. A DocType of 1 with no
                    ' selector-6 record is rejected outright. CDbl throws if the DocType text is
                    ' not numeric.
                    If leOutDocumentType.GetColumnValue("DocType") IsNot Nothing AndAlso CDbl(leOutDocumentType.GetColumnValue("DocType").ToString.Trim) = 1 And vTrue3 = "" Then
                        XtraMessageBox.Show("Invalid Client Code for FORM ! Please Enter Existing Client Code for FORM or Select other type.", "Warning : " + Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Dim vb = Me.ctxtOutClientCode.Focus()
                        e.Cancel = True
                        Exit Sub
                    Else
                        ' If selector 6 found nothing, selector 13 is tried. If that is also
                        ' empty, validation is cancelled and focus moves to the form-code box.
                        If vTrue3 = "" Then
                            vWriteQuery = clsMaster.getinwardValidation(pcVarCompanyId, 13, Me.ctxtOutClientCode.Text.Trim, "", "", "", pcVarMessageTag)
                            vTrue3 = cls.GetRecord(vWriteQuery, pcVarMessageTag)
                            If vTrue3 = "" Then
                                Dim DR As DialogResult
                                DR = DevExpress.XtraEditors.XtraMessageBox.Show("Invalid Client Code for FORM ! Please Enter Existing Client Code for FORM or Select other type.", "Warning : " + Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                                Dim vb = Me.ctxtOutFormcode.Focus()
                                e.Cancel = True
                                Exit Sub
                            Else
                                ' On success, the window title shows the client code.
                                ShowFormTitle("Inward", ctxtOutClientCode.Text.Trim)
                            End If
                        Else
                            ShowFormTitle("Inward", ctxtOutClientCode.Text.Trim)
                        End If
                    End If


                End If
            End If
    End Sub



#End Region

    ''' <summary>
    ''' Binds selector-7 rows to the remarks grid, then relabels SrNo and Remarks (shown as "Email
    ''' ID"). It locks and narrows SrNo, hides the group panel and turns off sorting. Both columns
    ''' must exist in the result, otherwise the column lookup fails and HandleException takes over.
    ''' </summary>
    Private Sub ViewGridDetailsLoad()
        Dim vWriteQuery As String = ""

        Dim vReadDt As New DataTable

        Try
            System.GC.Collect()

            vWriteQuery = clsMaster.getinwardData(pcVarCompanyId, 7, "", "", "", "", "", "", "", "", "", pcVarMessageTag)
            vReadDt = CCMCommanDll.GetDataTable(vWriteQuery, pcVarMessageTag)
            grControl.DataSource = vReadDt

            If vReadDt.ToString <> "" Then
                With grv
                    .Columns("SrNo").Caption = "Sr.No"
                    .Columns("Remarks").Caption = "Email ID"
                    .Columns("SrNo").OptionsColumn.AllowEdit = False
                    .Columns("SrNo").Width = 50
                    grv.OptionsView.ShowGroupPanel = False

                    grv.OptionsCustomization.AllowSort = False


                    ' Remarks edits go through RepInEmail, so each entry is limited to 50
                    ' characters.
                    grv.Columns("Remarks").ColumnEdit = RepInEmail
                    RepInEmail.MaxLength = 50

                End With

            End If

        Catch ex As Exception
            HandleException(ex, Nothing)
        End Try
    End Sub

#Region "Attempt Remark"

    Private Sub cmbAttempt_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles cmbAttempt.Validating
        Try
            ' Attempt number N reads row handle N-1, so attempt 3 shows the Remarks of row 2. Val
            ' gives 0 for non-numeric text, so nothing is read.
            If Val(cmbAttempt.Text) > 0 Then PopupAttemptRemark.Text = grv.GetRowCellValue(CInt(Val(cmbAttempt.Text) - 1), "Remarks").ToString
        Catch ex As Exception
            HandleException(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Stops the popup from closing while any row above the focused one has a blank Remarks. For a
    ''' focused handle of 3, rows 0 to 2 are checked, and a single blank keeps it open.
    ''' </summary>
    Private Sub PopupAttemptRemark_QueryCloseUp(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)
        Try
            Dim vRowHandle As Integer = grv.FocusedRowHandle
            For i As Integer = 0 To vRowHandle - 1
                If grv.GetRowCellValue(i, "Remarks").ToString.Trim = "" Then e.Cancel = True
            Next
        Catch ex As Exception
            HandleException(ex, Nothing)
        End Try
    End Sub

    Private Sub PopupAttemptRemark_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        Try
            ' Enter and Escape both close the popup the same way; neither discards input.
            If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Escape Then PopupAttemptRemark.ClosePopup()
        Catch ex As Exception
            HandleException(ex, Nothing)
        End Try
    End Sub

#End Region

#Region "Client Details"

    ''' <summary>
    ''' Selector 8 returns the client's name, RM, SM, phones and email. Only the first row is used,
    ''' and a Nothing or empty result leaves the fields as they were.
    ''' </summary>
    Private Sub DisplayClientDetails(ByVal vClientCode As String)
        Try
            Dim vReadDt As New DataTable
            Dim vReadData As String = ""
            Dim vWriteQuery As String = ""
            vWriteQuery = clsMaster.getinwardData(pcVarCompanyId, 8, vClientCode.Trim, "", "", "", "", "", "", "", "", pcVarMessageTag)
            vReadDt = CCMCommanDll.GetDataTable(vWriteQuery, pcVarMessageTag)
            If vReadDt Is Nothing Then Exit Sub
            If vReadDt.Rows.Count > 0 Then
                ctxtInFirstName.Text = vReadDt.Rows(0)("FirstName").ToString.Trim
                ctxtInMiddleName.Text = vReadDt.Rows(0)("MiddleName").ToString.Trim
                ctxtInLastName.Text = vReadDt.Rows(0)("LastName").ToString.Trim
                ctxtInRM.Text = vReadDt.Rows(0)("RM").ToString.Trim
                ctxtInSM.Text = vReadDt.Rows(0)("SM").ToString.Trim
                ctxtInresnumber.Text = vReadDt.Rows(0)("ResPhone").ToString.Trim
                ctxtInMobileno.Text = vReadDt.Rows(0)("MobileNo").ToString.Trim
                ctxtInOfficeno.Text = vReadDt.Rows(0)("OfficePhone").ToString.Trim
                ctxtInEmailID.Text = vReadDt.Rows(0)("EmailID").ToString.Trim
                ' The tooltip repeats the email so the full address can be read on hover.
                ctxtInEmailID.ToolTip = vReadDt.Rows(0)("EmailID").ToString.Trim
            End If
        Catch ex As Exception
            HandleException(ex, Nothing)
        End Try
    End Sub

#End Region

#Region "Browse"

    Private Sub BrowseRecords() Handles Me.BrowseClick
        Try
            System.GC.Collect()
            ' Tab 3 and tab 0 never open the browse dialog; only tabs 1 and 2 do.
            If TabMain.SelectedTabPageIndex = 3 Then Exit Sub
            If TabMain.SelectedTabPageIndex <> 0 Then
                Using frmBrowse As New FrmCommonBrowse
                ' Selector 9 filters by the current row id, the user type, a fixed 1 and the
                ' INWARD/BROWSE parameter.
                Dim vWriteQuery As String = clsMaster.getinwardData(pcVarCompanyId, 9, CStr(_dtrowDetailsIdc), CStr(pcVarUserType), CStr(1), GetParameterValue("INWARD", "BROWSE"), "", "", "", "", "", pcVarMessageTag)
                frmBrowse.pcBrowFormCap = "Browse " + Text
                frmBrowse.Width = 500
                frmBrowse.grvwBrowse.OptionsView.ColumnAutoWidth = False
                frmBrowse.grvwBrowse.BestFitColumns()
                frmBrowse.pcBrowQuery = vWriteQuery
                ' The dialog returns the value of the ClientCode column of the chosen row.
                frmBrowse.pcBrowseInputString = "ClientCode"
                Dim DR As DialogResult = frmBrowse.ShowDialog(Me)
                ' An empty return means nothing was picked. The Using block still disposes the
                ' dialog on this early exit.
                If frmBrowse.pcBrowRetString = String.Empty Then Exit Sub
                Dim vRetString As String = frmBrowse.pcBrowRetString.Trim
                ' Tab 1 shows the inward record and tab 2 the outward record; LoadRecordDetails
                ' then runs for either.
                If TabMain.SelectedTabPageIndex = 1 Then
                    DisplayInwardRecords(vRetString)
                ElseIf TabMain.SelectedTabPageIndex = 2 Then
                    DisplayOutwardRecords(vRetString)
                End If
                LoadRecordDetails(vRetString)
                End Using
            End If
        Catch ex As Exception
            HandleException(ex, Me)
        End Try
    End Sub

#End Region


End Class
