' These are event handlers for a form that edits a client's CDSL address and contact details. Two
' lookup editors load their choice lists from master lookups the first time each editor's window
' handle is created. A checkbox enables or disables the other-details editors as a group.
' Validating handlers check the entered telephone and e-mail against other clients through
' objClientMaster, passing the client code, mssegment and mdclientID. Option Compare Text makes
' every "=" and "<>" string test in this file ignore case, including the company-name test.
Option Compare Text

Imports System.ComponentModel
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports TORVEDOR

Partial Public Class frmAddressChangeMaster
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

    ''' <summary>
    ''' Current client id, passed with each duplicate lookup so the call knows which client is being
    ''' edited.
    ''' </summary>
    Dim mdclientID As Integer
    Dim mssegment As String
    ''' <summary>
    ''' Used by both Validating handlers, so it must be assigned before either field can be
    ''' validated.
    ''' </summary>
    Dim objClientMaster As clsClientMaster

    ''' <summary>
    ''' Unticking the box raises this event again, but Checked is then False, so the condition fails
    ''' and no second message appears. Example: both phone fields are blank and the user ticks the
    ''' box, so the message shows and the tick is undone.
    ''' </summary>
    Private Sub chkSmartRegIndicator_CheckStateChanged(sender As Object, e As EventArgs) Handles chkSmartRegIndicator.CheckStateChanged
        If ctxtcdslcorrtelephone.Text = "" And ctxtcdslmobile3.Text = "" And chkSmartRegIndicator.Checked = True Then
            XtraMessageBox.Show("Can Not Tick Smart Register As Indicator YES, So Please Fill Up CDSL Correspondence Telephone Or CDSL Mobile NO.3", "CDSL Addres Change")
            chkSmartRegIndicator.Checked = False
        Else

        End If

    End Sub

    ''' <summary>
    ''' getDataTable converts the lookup's string result into a DataTable. Assigning DataSource last
    ''' among the risky steps means that if the lookup or conversion throws, the source stays
    ''' Nothing and the next handle creation tries again.
    ''' </summary>
    Private Sub leCasMode_HandleCreated(sender As Object, e As EventArgs) Handles leCasMode.HandleCreated
        Dim result As String = ""
        Dim dataMemberCamp As String = ""
        Try
            With leCasMode
                If .Properties.DataSource Is Nothing Then 'if the datasource gets loaded already no more db call else db call is made
                    result = objMasterLookup.getcdslcasmode(gstrCompanyID, 1, gstrClientLocation)

                    Dim dt As DataTable = getDataTable(result, gstrClientLocation)
                    .Properties.DataSource = dt.DefaultView
                    .Properties.ShowPopupShadow = False
                    .Properties.SearchMode = SearchMode.AutoComplete
                    .Properties.ShowDropDown = ShowDropDown.Never
                    .Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.Space)
                    ' The columns are added only inside the DataSource guard, so they are never
                    ' added twice. That also keeps Columns(0) pointing at this id column.
                    Dim idx As Integer = .Properties.Columns.Add(New LookUpColumnInfo("casmodeid", 8, "casmodeid"))
                    Dim idx1 As Integer = .Properties.Columns.Add(New LookUpColumnInfo("casmode", 8, "casmode"))
                    .Properties.DisplayMember = "casmode"
                    .Properties.ValueMember = "casmodeid"
                    ' Hiding the id column leaves only the text visible, while ValueMember still
                    ' makes EditValue the id.
                    .Properties.Columns(0).Visible = False
                End If
            End With

        Catch ex As Exception
            handleException(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' This follows the same one-time load pattern as leCasMode, for the annual report type list.
    ''' </summary>
    Private Sub leAnnualReport_HandleCreated(sender As Object, e As EventArgs) Handles leAnnualReport.HandleCreated
        Dim result As String = ""
        Dim dataMemberCamp As String = ""
        Try
            With leAnnualReport
                If .Properties.DataSource Is Nothing Then
                    result = objMasterLookup.getAnnualreportLookup(gstrCompanyID, 1, gstrClientLocation)

                    Dim dt As DataTable = getDataTable(result, gstrClientLocation)
                    .Properties.DataSource = dt.DefaultView
                    .Properties.ShowPopupShadow = False
                    .Properties.SearchMode = SearchMode.AutoComplete
                    .Properties.ShowDropDown = ShowDropDown.Never
                    Dim idx As Integer = .Properties.Columns.Add(New LookUpColumnInfo("ANNUALREPORTTYPEID", 20, "ANNUAL REPORT TYPE DESCRIPTION"))
                    Dim idx1 As Integer = .Properties.Columns.Add(New LookUpColumnInfo("Description", 20, "Description"))
                    .Properties.DisplayMember = "Description"
                    .Properties.ValueMember = "ANNUALREPORTTYPEID"
                    .Properties.Columns(0).Visible = False
                End If
            End With

        Catch ex As Exception
            handleException(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' All five other-detail editors are switched together, so they are either all editable or all
    ''' locked.
    ''' </summary>
    Private Sub chkOtherDetails_CheckedChanged(sender As Object, e As EventArgs) Handles chkOtherDetails.CheckedChanged
        If chkOtherDetails.Checked = True Then
            leCasMode.Enabled = True
            leAnnualReport.Enabled = True
            chkStatementFlag.Enabled = True
            chkRTAEmailFlag.Enabled = True
            leCDSLAnnualIncome.Enabled = True
        Else
            leCasMode.Enabled = False
            leAnnualReport.Enabled = False
            chkStatementFlag.Enabled = False
            chkRTAEmailFlag.Enabled = False
            leCDSLAnnualIncome.Enabled = False
        End If

    End Sub

    ''' <summary>
    ''' The check runs only when gobjCompanyDetails(16) equals "860". e.Cancel is never set here, so
    ''' the field always passes validation; answering No only moves focus to ctxtGenMobileNo.
    ''' </summary>
    Private Sub ctxtcdslcorrtelephone_Validating(sender As Object, e As CancelEventArgs) Handles ctxtcdslcorrtelephone.Validating
        If gobjCompanyDetails(16) = "860" Then
            Dim result As String = ""
            ' This passes the trimmed telephone under the "MOBILE" type. Any returned row counts
            ' as a duplicate.
            result = objClientMaster.getDuplicateEmailMobile(gstrCompanyID, 3, "MOBILE", ctxtcdslcorrtelephone.Text.ToString.Trim, mssegment, ctxtclientcode.Text.Trim, mdclientID, "", gstrClientLocation)
            Dim dt As DataTable = getDataTable(result, gstrClientLocation)
            If IsNothing(dt) = False Then
                If dt.Rows.Count > 0 Then
                    Dim oDiaResult As DialogResult = XtraMessageBox.Show("Same CDSL Corr Telephone Number Found In Other Client Please Check", "CDSL Address Change: " & Me.Text, MessageBoxButtons.OK)
                    ' The grid dialog lists the matching rows, then is disposed before the
                    ' continue prompt appears.
                    Dim FC As New frmdisplaygrid
                    FC.Text = "CDSL Existing Correspondence Telephone Number"
                    FC.grConClient.DataSource = dt
                    FC.StartPosition = FormStartPosition.CenterParent
                    Dim oDiaResult1 As DialogResult = FC.ShowDialog(Me)
                    FC.Dispose()
                    If XtraMessageBox.Show("Would You Like To Continue ...?", "CDSL Address Change: " & Me.Text, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.No Then
                        ctxtGenMobileNo.Focus()
                    Else
                    End If
                Else
                End If
            Else
            End If
        Else

        End If

    End Sub

    ''' <summary>
    ''' This runs in two stages: a duplicate check for the company codes listed below, then a
    ''' reconfirmation step.
    ''' </summary>
    Private Sub ctxtcdslEmailforSMS_Validating(sender As Object, e As CancelEventArgs) Handles ctxtcdslEmailforSMS.Validating
        Dim result As String = ""
        Dim dt As New DataTable
        ' This covers sixteen codes, and Or evaluates every comparison.
        If gobjCompanyDetails(16) = "860" Or gobjCompanyDetails(16) = "1507" Or gobjCompanyDetails(16) = "1514" Or gobjCompanyDetails(16) = "1582" Or gobjCompanyDetails(16) = "1581" Or gobjCompanyDetails(16) = "1584" Or gobjCompanyDetails(16) = "1585" Or gobjCompanyDetails(16) = "1586" Or gobjCompanyDetails(16) = "1587" Or gobjCompanyDetails(16) = "1588" Or gobjCompanyDetails(16) = "1589" Or gobjCompanyDetails(16) = "1590" Or gobjCompanyDetails(16) = "1591" Or gobjCompanyDetails(16) = "1592" Or gobjCompanyDetails(16) = "1593" Or gobjCompanyDetails(16) = "1594" Then
            ' The type argument here is "404", whereas the telephone check uses "MOBILE".
            result = objClientMaster.getDuplicateEmailMobile(gstrCompanyID, 3, "404", ctxtcdslEmailforSMS.Text.ToString.Trim, mssegment, ctxtclientcode.Text.Trim, mdclientID, "", gstrClientLocation)
            dt = getDataTable(result, gstrClientLocation)
            If dt.Rows.Count > 0 Then
                Dim oDiaResult As DialogResult = XtraMessageBox.Show("Same Correspondence Email Id Found In Other Client Please Check", "CDSL Address Change: " & Me.Text, MessageBoxButtons.OK)
                Dim FC As New frmdisplaygrid
                FC.Text = "CDSL Existing Correspondence Email Id"
                FC.grConClient.DataSource = dt
                FC.StartPosition = FormStartPosition.CenterParent
                Dim oDiaResult1 As DialogResult = FC.ShowDialog(Me)
                FC.Dispose()
                If XtraMessageBox.Show("Would You Like To Continue ...?", "CDSL Address Change: " & Me.Text, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.No Then
                    ctxtGencorreemail.Focus()
                    ' Exit Sub skips the reconfirmation step. The field still passes validation,
                    ' because e.Cancel is not set.
                    Exit Sub
                End If
            End If
        End If
        ' This stage runs whether the duplicate check was skipped or the user answered Yes. A
        ' blank e-mail skips it, and the company-name match ignores case.
        If ctxtcdslEmailforSMS.Text.ToString.Trim <> "" And gsCompName = "BRAVODEX" Then
            Dim fc As New frmReconfirmData
            ' This passes the same "404" type used for the duplicate lookup, together with the
            ' trimmed e-mail.
            fc.mcoption = "404"
            fc.mcvalue = ctxtcdslEmailforSMS.Text.ToString.Trim()
            Dim rslt As DialogResult = fc.ShowDialog(Me)
            fc.Dispose()

            ' The dialog's return value is ignored; only pbverified decides. An unverified e-mail
            ' cancels validation and sends focus back here.
            If fc.pbverified = False Then
                ' Cancelling keeps the user in this field, so they cannot move on until the e-mail
                ' is verified or changed to blank.
                e.Cancel = True
                ctxtcdslEmailforSMS.Focus()
            Else

            End If
        Else

        End If
    End Sub

End Class
