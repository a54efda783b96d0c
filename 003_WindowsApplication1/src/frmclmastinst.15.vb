' Lazily fills two lookup editors when their handles are created, opens an F2 branch search, and
' validates the client code the user enters. Validation depends on pcAutoCode and pcQueryType. It
' rejects codes already stored. When not in query mode it also checks that the code is valid, that
' it is not an investor, and that a hierarchy row exists, and it copies that row's details into
' the form. Once validated, the code is copied to the owner-code, terminal ID and display boxes.
' Option Compare Text makes string tests such as pcAutoCode = "User" case-insensitive.
Option Compare Text

Imports DevExpress.XtraEditors
Imports TORVEDOR

Partial Public Class frmclmastinst
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' When empty, both the F2 search and client validation return at once; "FACTORY" also skips
    ''' validation, and "User" requires a non-empty client code.
    ''' </summary>
    Private pcAutoCode As String
    Private ObjBLvalidate As clsValidate
    ''' <summary>
    ''' When False, and pcQueryType is not "ISBLSUPERCLQRY1", validation runs the validity, investor
    ''' and hierarchy checks.
    ''' </summary>
    Private blnIsqry As Boolean
    Private objMast As clsMasterother 'For BL Masters
    Private objMastLookup As clsMasterLookup 'For BL Masters

    Private Sub lelduccclientcategory_HandleCreated(sender As Object, e As EventArgs) Handles lelduccclientcategory.HandleCreated
        Dim strXml As String = ""
        Dim errMsg As String = ""
        Try
            With lelduccclientcategory
                ' WinForms raises HandleCreated again if the handle is recreated, so this check
                ' keeps the lookup from loading twice and adding a duplicate column.
                If .Properties.DataSource Is Nothing Then
                    ' The returned query text is run by gCon.DataTableReader, and its DefaultView
                    ' is bound. Display and value members are the same column, so the editor
                    ' stores the shown text itself.
                    strXml = objMastLookup.getlduccclientcategory(mLoginId, 1, mConnectStr)
                    .Properties.DataSource = gCon.DataTableReader(strXml, SqlOrOra, mQryString, mArrparam(0), errMsg, mConnectStr).DefaultView
                    .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("lduccclientcategory", 10, "STATUS"))
                    .Properties.DisplayMember = "lduccclientcategory"
                    .Properties.ValueMember = "lduccclientcategory"
                    .Properties.ShowPopupShadow = False
                    .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                End If
            End With
        Catch ex As Exception
            ' Failures are only logged. If the failure happens before DataSource is set, the next
            ' handle creation tries the load again.
            WriteToLog(ex, Nothing)
        End Try
    End Sub

    Private Sub leservicestate_HandleCreated(sender As Object, e As EventArgs) Handles leservicestate.HandleCreated
        Dim strXml As String = ""
        Dim errMsg As String = ""
        Dim SetDefWidth As Integer
        Try
            With leservicestate
                If .Properties.DataSource Is Nothing Then
                    strXml = objMastLookup.getStateLookup(mLoginId, 6, "", mConnectStr)
                    ' The column is added before the data source here, the reverse of the
                    ' client-category lookup; the editor accepts either order.
                    .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Mststname", 40, "State"))
                    .Properties.DataSource = gCon.DataTableReader(strXml, SqlOrOra, mQryString, mArrparam(0), errMsg, mConnectStr).DefaultView
                    .Properties.DisplayMember = "Mststname"
                    .Properties.ValueMember = "Mststname"
                    .Properties.ShowPopupShadow = False
                    SetDefWidth = .Properties.BestFit 'Set the drop down width as per the content entered in the dropdown
                    .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                End If
            End With
        Catch ex As Exception
            WriteToLog(ex, Nothing)
        End Try
    End Sub


    Private Sub ctxtLDBranchcode_KeyDown(sender As Object, e As KeyEventArgs) Handles ctxtLDBranchcode.KeyDown
        Dim frmcomsearch As New frmCommonSearch
        Try
            ' No search is offered until pcAutoCode has been set.
            If pcAutoCode = "" Then
                Exit Sub
            End If
            If e.KeyCode = Keys.F2 Then
                pcSearchCriteria = "BANKBRANCH"
                ' If no firm is selected, EditValue is Nothing and this throws; the Catch logs it
                ' and no dialog is shown.
                pcRefField = leldfirmname.EditValue.ToString
                pcRefField1 = UCase(ctxtLDBranchcode.Text.Trim)
                Dim result As DialogResult = frmcomsearch.ShowDialog(Me)
                ' The shared criteria are cleared right after the dialog closes so later searches
                ' do not reuse "BANKBRANCH".
                pcSearchCriteria = ""
                If frmcomsearch.pcSearchRetString <> "" Then
                    ' The result is '#'-separated, and its second field becomes the branch code:
                    ' "X#B01" gives "B01". A result with no '#' throws on index 1 and is only
                    ' logged.
                    Dim SearchRetStringAr() As String = Split(frmcomsearch.pcSearchRetString, "#")
                    ctxtLDBranchcode.Text = SearchRetStringAr(1).ToString
                End If
            End If
        Catch ex As Exception
            WriteToLog(ex, Nothing)
        Finally
            ' Finally runs even after the early Exit Sub, so the search form is always disposed.
            frmcomsearch.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Runs only when Validating was not cancelled. Because ctxtLDowncode is set first, all four
    ''' boxes end up holding the trimmed client code. Assigning Text in code does not raise
    ''' ctxtLDowncode_Validated, so the display box is set directly.
    ''' </summary>
    Private Sub ctxtClientCode_Validated(sender As Object, e As EventArgs) Handles ctxtClientCode.Validated
        ctxtLDowncode.Text = ctxtClientCode.Text.Trim
        ctxtLDTerminalID.Text = ctxtLDowncode.Text.Trim
        Ctxtdisplayowncode.Text = ctxtClientCode.Text.Trim
        ctxtDisplayTerminalID.Text = ctxtLDowncode.Text.Trim
    End Sub

    ''' <summary>
    ''' Checks run in order: the user-code empty check, then the existing-code check, then either
    ''' the super-client check or the valid, investor and hierarchy checks. Any cancel stops at the
    ''' first failure.
    ''' </summary>
    Private Sub ctxtClientCode_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles ctxtClientCode.Validating

        Try

            If pcAutoCode = "" Or pcAutoCode = "FACTORY" Then
                Exit Sub
            End If
            If pcAutoCode = "User" Then
                If ctxtClientCode.Text.Trim = "" Then
                    Dim result As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show("UserCode can't be empty...", "Validate", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    ctxtClientCode.Focus()
                    ' Cancelling keeps focus in the box until a code is entered.
                    e.Cancel = True
                    Exit Sub
                End If
            End If

            'check if the Client code exists in the system
            Dim strXml As String = ""
            ' The "BLCodeExists" flag asks whether the code is already stored; any non-empty
            ' result from GetRecord counts as found.
            strXml = objMast.getInstitutionalClientMast(mLoginId, 15, ctxtClientCode.Text.Trim, "", "", "", "", "", "", "", "", "", "BLCodeExists", mConnectStr)
            Dim rValue As String = ObjBLvalidate.GetRecord(strXml, mConnectStr)
            If rValue <> "" Then
                DevExpress.XtraEditors.XtraMessageBox.Show("Client Code already exists in the system...", "Validate", MessageBoxButtons.OK, MessageBoxIcon.Error)
                ctxtClientCode.Focus()
                e.Cancel = True
                Exit Sub
            End If
            '----ENDS
            Dim pcerrmsg As String = ""
            Dim pcXml As String = ""
            'To check if given bl client code is a Super Client or not
            If pcQueryType = "ISBLSUPERCLQRY1" Then
                ' Repeats the existence test, using pcQueryType itself as the query flag.
                strXml = objMast.getInstitutionalClientMast(mLoginId, 15, ctxtClientCode.Text.Trim, "", "", "", "", "", "", "", "", "", pcQueryType, mConnectStr)
                rValue = ObjBLvalidate.GetRecord(strXml, mConnectStr)
                If rValue <> "" Then
                    DevExpress.XtraEditors.XtraMessageBox.Show("Client Code already exists in the system...", "Validate", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    ctxtClientCode.Focus()
                    e.Cancel = True
                    Exit Sub
                End If
            Else
                If blnIsqry = False Then
                    'check if the given clien code is valid or not
                    strXml = objMast.getInstitutionalClientMast(mLoginId, 16, ctxtClientCode.Text.Trim, "", "", "", "", "", "", "", "", "", "", mConnectStr)
                    rValue = ObjBLvalidate.GetRecord(strXml, mConnectStr)
                    ' An empty result means the code is invalid. The text is cleared but e.Cancel
                    ' is not set, so focus can leave and Validated then copies the empty code
                    ' onward.
                    If rValue = "" Then
                        Dim result As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show("Please Enter Valid Client Code..", "Validate", MessageBoxButtons.OK, MessageBoxIcon.Hand)
                        ctxtClientCode.Text = ""
                        Exit Sub
                    End If
                    strXml = objMast.getInstitutionalClientMast(mLoginId, 17, ctxtClientCode.Text.Trim, "", "", "", "", "", "", "", "", "", "", mConnectStr)
                    rValue = ObjBLvalidate.GetRecord(strXml, mConnectStr)
                    ' Matches "CODE EXISTS" without regard to case, because of Option Compare
                    ' Text.
                    If rValue = "CODE EXISTS" Then
                        Dim result As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show("Client code is an Investor..., cannot be maintained here...", "Validate", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        ctxtClientCode.Text = ""
                        Exit Sub
                    End If
                    Dim dsbl As DataTable = Nothing
                    'check if the client code entered has already hierarchy defined or not
                    strXml = objMast.getInstitutionalClientMast(mLoginId, 18, ctxtClientCode.Text.Trim, "", "", "", "", "", "", "", "", "", "", mConnectStr)
                    ' pcXml receives any error text from the reader.
                    dsbl = gCon.DataTableReader(strXml, SqlOrOra, mQryString, mArrparam(0), pcXml, mConnectStr)
                    ' If the reader returns Nothing, no message is shown and the code falls
                    ' through to enabling validation.
                    If Not dsbl Is Nothing Then
                        ' Zero rows is treated as an existing hierarchy and blocks the code; a
                        ' returned row supplies the details copied below.
                        If dsbl.Rows.Count = 0 Then
                            DevExpress.XtraEditors.XtraMessageBox.Show("Client code Hierarchy already exists, can not maintain another BL client code...", "Validate", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            ctxtClientCode.Focus()
                            e.Cancel = True
                            Exit Sub
                        Else

                            ctxtGenfirstname.Text = dsbl.Rows(0)("GenFirstName").ToString.Trim
                            ctxtGenmiddlename.Text = dsbl.Rows(0)("GenMiddleName").ToString.Trim
                            ctxtGenlastname.Text = dsbl.Rows(0)("GenLastName").ToString.Trim
                            ctxtGencorreemail.Text = dsbl.Rows(0)("GenCorreEmail").ToString.Trim
                            ctxtGenpan.Text = dsbl.Rows(0)("GenPAN").ToString.Trim
                            ctxttelephone1.Text = dsbl.Rows(0)("GenTelephone1").ToString.Trim
                            ctxtgenmobileno.Text = dsbl.Rows(0)("GenMobileNos1").ToString.Trim
                            ctxttelephone2.Text = dsbl.Rows(0)("Telephone2").ToString.Trim
                            ' These two values are overwritten by ctxtClientCode_Validated, which
                            ' runs next and sets both to the client code.
                            ctxtLDowncode.Text = dsbl.Rows(0)("LDowncode").ToString.Trim
                            ctxtLDTerminalID.Text = dsbl.Rows(0)("LDowncode").ToString.Trim
                            leGenprefix.Focus()

                        End If
                    End If
                End If
            End If
            leGenprefix.Focus()
            ' Reached only when no check exited early, so form-wide validation is switched on only
            ' after the code is accepted.
            DxValidationProvider1.EnableValidation()
        Catch ex As Exception
            WriteToLog(ex, Nothing)
            ' Any error during the lookups keeps focus in the client code box.
            e.Cancel = True
        End Try
    End Sub

    ''' <summary>
    ''' Keeps the display copy in step when the owner code is edited directly.
    ''' </summary>
    Private Sub ctxtLDowncode_Validated(sender As Object, e As EventArgs) Handles ctxtLDowncode.Validated
        Ctxtdisplayowncode.Text = ctxtLDowncode.Text
    End Sub
End Class
