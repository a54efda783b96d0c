' Checks the local-details fields of a client record as focus leaves them, and fills a service
' lookup the first time its window handle is created. Every check runs only when the client master
' form's KRAEntity is non-blank. A check then warns through an XtraMessageBox when a date or
' number is blank while its companion fields are filled, and moves focus back to the blank
' control. Option Compare Text makes every string comparison here case-insensitive.
Option Compare Text

Imports System.ComponentModel

Partial Public Class UsrLDDetails
    Inherits DevExpress.XtraEditors.XtraUserControl

#Region "Validating Events"

    ''' <summary>
    ''' If the gas bill number or provider has text but the date is blank or only spaces (Trim is
    ''' applied), the user is warned. A blank date with both other fields blank passes.
    ''' </summary>
    Private Sub ddpldgasbilldt_Validating(sender As Object, e As CancelEventArgs) Handles ddpldgasbilldt.Validating
        ' VB string equality treats Nothing as equal to "", so an unset KRAEntity also skips the
        ' check.
        If gfrmClientMaster.KRAEntity = "" Then

        ElseIf sender.Text.Trim = "" Then
            If ctxtldgasbillno.Text.Trim <> "" Or ctxtldgasserviceprovider.Text.Trim <> "" Then
                Dim loResult As DialogResult
                loResult = DevExpress.XtraEditors.XtraMessageBox.Show("Please Enter Gas Bill Details", gsMessageBoxWindowCaption)
                ' Cancelling the Validating event stops the focus change, so the user cannot leave
                ' the date until it is filled or the companion fields are cleared.
                e.Cancel = True
                ' sender is typed Object, so Text and Focus are resolved by late binding at run
                ' time.
                sender.Focus()
                Exit Sub
            End If
        End If
    End Sub
    ''' <summary>
    ''' Warns only when a provider is entered and this bill number box is blank. e is left
    ''' untouched, so only the Focus call pulls the user back.
    ''' </summary>
    Private Sub ctxtldgasbillno_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ctxtldgasbillno.Validating
        If gfrmClientMaster.KRAEntity = "" Then
        Else
            If ctxtldgasserviceprovider.Text.Trim <> "" Then
                If sender.Text.Trim = "" Then
                    Dim loResult As DialogResult
                    loResult = DevExpress.XtraEditors.XtraMessageBox.Show("Please enter gas service provider", gsMessageBoxWindowCaption)
                    sender.Focus()
                    Exit Sub
                Else
                End If
            Else

            End If
        End If

    End Sub
    ''' <summary>
    ''' Same pattern for the society main bill: a blank date is flagged when its bill number or
    ''' society name has text.
    ''' </summary>
    Private Sub ddpldsocietymainbilldt_Validating(sender As Object, e As CancelEventArgs) Handles ddpldsocietymainbilldt.Validating
        If gfrmClientMaster.KRAEntity = "" Then

        ElseIf sender.Text.Trim = "" Then
            If ctxtldsctymainbillno.Text.Trim <> "" Or ctxtldsocietyname.Text.Trim <> "" Then
                Dim loResult As DialogResult
                loResult = DevExpress.XtraEditors.XtraMessageBox.Show("Please Enter Society Main Bill Details", gsMessageBoxWindowCaption)
                sender.Focus()
                Exit Sub
            End If
        End If
    End Sub
    ''' <summary>
    ''' A blank telephone bill date is flagged when the bill number or service provider is filled.
    ''' </summary>
    Private Sub ddpldtelephonebilldt_Validating(sender As Object, e As CancelEventArgs) Handles ddpldtelephonebilldt.Validating
        If gfrmClientMaster.KRAEntity = "" Then

        ElseIf sender.Text.Trim = "" Then
            If ctxtldtelephonebillno.Text.Trim <> "" Or ctxtldteleserviceprovider.Text.Trim <> "" Then
                DevExpress.XtraEditors.XtraMessageBox.Show("Please Enter Telephone Bill Details", gsMessageBoxWindowCaption)
                sender.Focus()
                Exit Sub
            End If
        End If
    End Sub
    ''' <summary>
    ''' A blank premium date is flagged when either the policy number or the company name is filled.
    ''' </summary>
    Private Sub ddpldinsurancepremiumdt_Validating(sender As Object, e As CancelEventArgs) Handles ddpldinsurancepremiumdt.Validating
        If gfrmClientMaster.KRAEntity = "" Then

        ElseIf sender.Text.Trim = "" Then
            If ctxtldinsurancepolicyno.Text.Trim <> "" Or ctxtldinsuranceconame.Text.Trim <> "" Then
                Dim loResult As DialogResult
                loResult = DevExpress.XtraEditors.XtraMessageBox.Show("Please Enter Insurance Premium Details", gsMessageBoxWindowCaption)
                sender.Focus()
                Exit Sub
            End If
        End If
    End Sub
    ''' <summary>
    ''' A blank lease date is flagged when the lease number or place is filled.
    ''' </summary>
    Private Sub ddpldregdleasedt_Validating(sender As Object, e As CancelEventArgs) Handles ddpldregdleasedt.Validating
        If gfrmClientMaster.KRAEntity = "" Then

        ElseIf sender.Text.Trim = "" Then
            If ctxtldregdleaseno.Text.Trim <> "" Or ctxtldregdleaseplace.Text.Trim <> "" Then
                Dim loResult As DialogResult
                loResult = DevExpress.XtraEditors.XtraMessageBox.Show("Please Enter Salable Method Details", gsMessageBoxWindowCaption)
                sender.Focus()
                Exit Sub
            End If
        End If
    End Sub
    ''' <summary>
    ''' A blank sale agreement date is flagged when the agreement number or place is filled.
    ''' </summary>
    Private Sub ddpldsaleagreementdt_Validating(sender As Object, e As CancelEventArgs) Handles ddpldsaleagreementdt.Validating
        If gfrmClientMaster.KRAEntity = "" Then

        ElseIf sender.Text.Trim = "" Then
            If ctxtldsalesagreementno.Text.Trim <> "" Or ctxtldsaleagreementplace.Text.Trim <> "" Then
                Dim loResult As DialogResult
                loResult = DevExpress.XtraEditors.XtraMessageBox.Show("Please Enter Sale Agreement Details", gsMessageBoxWindowCaption)
                sender.Focus()
                Exit Sub
            End If
        End If
    End Sub

    ''' <summary>
    ''' Loads the service lookup lazily, when the editor's window handle is created, rather than
    ''' when the control is constructed.
    ''' </summary>
    Private Sub lelduccservice_HandleCreated(sender As Object, e As EventArgs) Handles lelduccservice.HandleCreated
        Dim lsSql As String = String.Empty
        Dim lsError As String = String.Empty
        Try
            With lelduccservice
                ' The Nothing check makes the load happen once, so re-creating the handle neither
                ' re-queries nor adds a second Service column.
                If .Properties.DataSource Is Nothing Then
                    lsSql = "SELECT SERVICE_NAME FROM UCC_SERVICE_MASTER"
                    lsSql &= " ORDER BY SERVICE_NAME"
                    ' When the global flag equals 1, a random suffix from Rnd is appended after a
                    ' pipe and the plain query is logged. The text is then encrypted before
                    ' GetDataTable receives it, and the same flag is passed along.
                    If gsEncryptQuery = 1 Then
                        ' gsRandomKey is a shared global, so each load overwrites the value left
                        ' by any earlier query.
                        gsRandomKey = CStr(Rnd())
                        lsSql = lsSql & "|" & gsRandomKey
                        CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Info, "Query : " & lsSql)
                        lsSql = CCMService.Common.CommonCryptoEngine.EncryptSql(lsSql, "<sql-encryption-key>")
                    End If
                    ' The table's DefaultView becomes the lookup's data source.
                    .Properties.DataSource = clsDataAccess.GetDataTable(lsSql, gsConnectionString, gsProviderName, gsDatabaseNames(0), lsError, gsEncryptQuery).DefaultView
                    .Properties.ShowPopupShadow = False
                    .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                    ' With the drop-down never shown and AutoComplete search, the user types and
                    ' the editor completes the entry from SERVICE_NAME values.
                    .Properties.ShowDropDown = DevExpress.XtraEditors.Controls.ShowDropDown.Never
                    .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("SERVICE_NAME", 20, "Service"))
                    .Properties.DisplayMember = "SERVICE_NAME"
                    ' Display and value use the same column, so the stored value is the service
                    ' name itself.
                    .Properties.ValueMember = "SERVICE_NAME"
                End If
            End With
        Catch ex As Exception
            ' If the failure comes before the data source is set, it stays Nothing and a later
            ' HandleCreated tries again.
            ShowErrorMessage(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' A blank other-bill date is flagged when the bill number or provider is filled.
    ''' </summary>
    Private Sub ddpldotherbilldate_Validating(sender As Object, e As CancelEventArgs) Handles ddpldotherbilldate.Validating
        If gfrmClientMaster.KRAEntity = "" Then

        ElseIf sender.Text.Trim = "" Then
            If ctxtldotherbillno.Text.Trim <> "" Or ctxtldotherbillprovider.Text.Trim <> "" Then
                Dim loResult As DialogResult
                loResult = DevExpress.XtraEditors.XtraMessageBox.Show("Please Enter Other Bill Details", gsMessageBoxWindowCaption)
                sender.Focus()
                Exit Sub
            End If
        End If

    End Sub
    ''' <summary>
    ''' Warns only when a provider is entered and this bill number box is blank.
    ''' </summary>
    Private Sub ctxtldotherbillno_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ctxtldotherbillno.Validating
        If gfrmClientMaster.KRAEntity = "" Then
        Else
            If ctxtldotherbillprovider.Text.Trim <> "" Then
                If sender.Text.Trim = "" Then
                    Dim loResult As DialogResult
                    loResult = DevExpress.XtraEditors.XtraMessageBox.Show("Please enter other bill provider", gsMessageBoxWindowCaption)
                    sender.Focus()
                    Exit Sub
                Else
                End If
            Else

            End If
        End If
    End Sub
    ''' <summary>
    ''' The code is required in two cases: when the corporate CIN box is checked, or when it is
    ''' unchecked and the entity and category texts match fixed values.
    ''' </summary>
    Private Sub ctxtldcincode_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ctxtldcincode.Validating
        If gfrmClientMaster.KRAEntity = "" Then
        Else
            If chkldcorporatewitncin.CheckState = CheckState.Checked Then
                If sender.Text.Trim = "" Then
                    Dim loResult As DialogResult
                    loResult = DevExpress.XtraEditors.XtraMessageBox.Show("Please Enter Common / Joint Infrastructure", gsMessageBoxWindowCaption)
                    ' Only this branch cancels, so a checked box holds focus in the code box until
                    ' it is filled.
                    e.Cancel = True
                    sender.Focus()
                    Exit Sub
                Else

                End If
            Else
                ' Because of Option Compare Text, an entity text of "kra_entity_code" also
                ' matches. If the category is also "CLIENT_CATEGORY" and the code is blank, the
                ' warning appears.
                If gfrmClientMaster.loUsrKRADetails.ctxtfhkraentity.Text = "KRA_ENTITY_CODE" Then
                    If lelduccclientcategory.Text.Trim = "CLIENT_CATEGORY" Then
                        If sender.Text.Trim = "" Then
                            Dim loResult As DialogResult
                            loResult = DevExpress.XtraEditors.XtraMessageBox.Show("Please Enter Common / Joint Infrastructure", gsMessageBoxWindowCaption)
                            sender.Focus()
                            Exit Sub
                        End If
                    End If
                End If
            End If
        End If

    End Sub
#End Region


End Class
