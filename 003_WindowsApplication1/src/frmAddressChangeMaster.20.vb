' Fills and cross-copies address, contact and lookup fields on the address change form. Checkbox
' handlers copy the general correspondence or permanent address into the cdsl, nsdl and nsdl
' foreign blocks. The two cdsl address handlers copy one source or the other on both states, while
' the nsdl handlers clear their block when unchecked and uncheck their paired box when checked.
' Lookup editors fetch their rows through a query builder and getdatatable, then bind the
' resulting DefaultView. Every handler passes exceptions to catchmess, and Option Compare Text
' makes string tests such as the cfseriesdetails(16) check case-insensitive.
Option Compare Text
Imports WindowsApplication1.CollectionFun
Imports DevExpress
Imports System.Web.Script.Serialization
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Grid
Imports WindowsApplication1.frmCafChild
Partial Public Class frmAddressChangeMaster
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' One handler serves both the mobile and the email family lookups. Because sender is typed
    ''' Object, the With block is late-bound, so the Properties members are resolved at run time on
    ''' whichever editor raised the event.
    ''' </summary>
    Private Sub leldFamily_HandleCreated(ByVal sender As Object, ByVal e As System.EventArgs) Handles leldmobilefamily.HandleCreated, leldEmailFamily.HandleCreated
        Dim csqlstring As String = ""
        Dim cstrmerno As String = ""
        Try
            With sender
                ' Binding happens only while the editor has no data source. A later HandleCreated
                ' on an already bound editor skips the block, so its column is not added a second
                ' time.
                If .Properties.datasource Is Nothing Then
                    ' The same query, built with the flag value 1, feeds both editors. Each editor
                    ' gets its own table from getdatatable.
                    csqlstring = getEmailMobileFamily(cloginid, 1, cgenentrydate)
                    Dim cdt = getdatatable(csqlstring, cgenentrydate)

                    .Properties.datasource = cdt.DefaultView
                    ' With AutoComplete search and the drop-down set to Never, the user types and
                    ' the text completes from the list. Space is set as the key that closes the
                    ' popup.
                    .Properties.searchmode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                    .Properties.showdropdown = DevExpress.XtraEditors.Controls.ShowDropDown.Never
                    .Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)
                    ' The single column e_nbcusd serves as the shown column, the display member
                    ' and the value member. EditValue therefore equals the visible text.
                    .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo(e_nbcusd, 30, e_nbcusd))
                    .Properties.displaymember = e_nbcusd
                    .Properties.valuemember = e_nbcusd
                End If
            End With
        Catch ex As Exception
            catchmess(ex, Nothing)
        End Try
    End Sub
    ''' <summary>
    ''' When checked, the general permanent address becomes a copy of the general correspondence
    ''' address. When unchecked, every permanent field, state included, is blanked.
    ''' </summary>
    Private Sub chkGenSameasCorresp_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkGenSameasCorresp.CheckedChanged
        Try
            ' While cformmode is empty, toggling the box leaves all fields untouched. The same
            ' guard opens every checkbox handler below.
            If cformmode = "" Then Exit Sub
            If chkGenSameasCorresp.Checked Then
                ctxtGenpermline1.Text = ctxtGencorreline1.Text
                ctxtGenpermline2.Text = ctxtGencorreline2.Text
                ctxtGenpermline3.Text = ctxtGencorreline3.Text
                ' The state is capped at 25 characters. A 30-character state keeps its first 25
                ' characters untrimmed, while a shorter one is only trimmed.
                If leGencorrestate.Text.Length > 25 Then
                    leGenpermstate.Text = leGencorrestate.Text.Substring(0, 25)
                Else
                    leGenpermstate.Text = leGencorrestate.Text.Trim
                End If
                ctxtGenpermcity.Text = ctxtGencorrecity.Text
                ' RTrim drops trailing spaces from the country but keeps any leading ones.
                ctxtGenpermcountry.Text = RTrim(ctxtGencorrecountry.Text)
                ctxtGenpermpin.Text = ctxtGencorrepin.Text
            Else
                ctxtGenpermline1.Text = ""
                ctxtGenpermline2.Text = ""
                ctxtGenpermline3.Text = ""
                ctxtGenpermcity.Text = ""
                ctxtGenpermcountry.Text = ""
                ctxtGenpermpin.Text = ""
                leGenpermstate.Text = ""
            End If
        Catch ex As Exception
            catchmess(ex, Nothing)
        End Try

    End Sub
    ''' <summary>
    ''' Fills the cdsl correspondence block from one of the two general addresses. Both checkbox
    ''' states copy something, and nothing is ever cleared here.
    ''' </summary>
    Private Sub chksameascorreaddrflagcdsl_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chksameascorreaddrflagcdsl.CheckedChanged
        Try
            If cformmode = "" Then Exit Sub
            ' Only coptionproduct values 2, 3, 6 and 7 touch the cdsl fields. Any other value
            ' makes the toggle a no-op.
            If coptionproduct = 2 Or coptionproduct = 3 Or coptionproduct = 6 Or coptionproduct = 7 Then

                ' Checked is compared with 0, so the unchecked state copies the general permanent
                ' address. The checked state copies the correspondence address.
                If chksameascorreaddrflagcdsl.Checked = 0 Then
                    '----CDSL CORRESPONSDANCE ADDRESS
                    ctxtcdslcorraddress1.Text = ctxtGenpermline1.Text
                    ctxtcdslcorraddress2.Text = ctxtGenpermline2.Text
                    ctxtcdslcorraddress3.Text = ctxtGenpermline3.Text
                    ctxtcdslcorrcity.Text = ctxtGenpermcity.Text
                    lecdslcorrcountry.Text = RTrim(ctxtGenpermcountry.Text)
                    ' The state is written to both EditValue and Text, each trimmed, so the
                    ' editor's value and its shown text match.
                    ctxtcdslcorrstate.EditValue = leGenpermstate.Text.Trim
                    ctxtcdslcorrstate.Text = leGenpermstate.Text.Trim
                    ctxtcdslcorrpincode.Text = ctxtGenpermpin.Text
                Else
                    ' The checked branch copies the correspondence country as is, without the
                    ' RTrim used in the unchecked branch.
                    ctxtcdslcorraddress1.Text = ctxtGencorreline1.Text
                    ctxtcdslcorraddress2.Text = ctxtGencorreline2.Text
                    ctxtcdslcorraddress3.Text = ctxtGencorreline3.Text
                    ctxtcdslcorrcity.Text = ctxtGencorrecity.Text
                    lecdslcorrcountry.Text = ctxtGencorrecountry.Text
                    ctxtcdslcorrstate.EditValue = leGencorrestate.Text.Trim
                    ctxtcdslcorrstate.Text = leGencorrestate.Text.Trim
                    ctxtcdslcorrpincode.Text = ctxtGencorrepin.Text
                End If
            End If
        Catch ex As Exception
            catchmess(ex, Nothing)
        End Try

    End Sub
    ''' <summary>
    ''' Mirrors the cdsl correspondence handler for the cdsl permanent block, using the same product
    ''' gate and the same test for unchecked against 0.
    ''' </summary>
    Private Sub chksameascorreaddrflag_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chksameascorreaddrflag.CheckedChanged
        Try
            If cformmode = "" Then Exit Sub
            If coptionproduct = 2 Or coptionproduct = 3 Or coptionproduct = 6 Or coptionproduct = 7 Then
                If chksameascorreaddrflag.Checked = 0 Then
                    ctxtcdslpermanentaddr1.Text = ctxtGenpermline1.Text
                    ctxtcdslpermanentaddr2.Text = ctxtGenpermline2.Text
                    ctxtcdslpermanentaddr3.Text = ctxtGenpermline3.Text
                    ctxtcdslpermanentcity.Text = ctxtGenpermcity.Text
                    lecdslpermanentcountry.Text = RTrim(ctxtGenpermcountry.Text)
                    ctxtcdslpermanentstate.EditValue = leGenpermstate.Text.Trim
                    ctxtcdslpermanentstate.Text = leGenpermstate.Text.Trim
                    ctxtcdslpermanentpin.Text = ctxtGenpermpin.Text
                Else
                    '-----CDSL PERMANENT ADDRESS
                    ctxtcdslpermanentaddr1.Text = ctxtGencorreline1.Text
                    ctxtcdslpermanentaddr2.Text = ctxtGencorreline2.Text
                    ctxtcdslpermanentaddr3.Text = ctxtGencorreline3.Text
                    ctxtcdslpermanentcity.Text = ctxtGencorrecity.Text
                    lecdslpermanentcountry.Text = ctxtGencorrecountry.Text
                    ctxtcdslpermanentstate.EditValue = leGencorrestate.Text.Trim
                    ctxtcdslpermanentstate.Text = leGencorrestate.Text.Trim
                    ctxtcdslpermanentpin.Text = ctxtGencorrepin.Text
                End If
            End If
        Catch ex As Exception
            catchmess(ex, Nothing)
        End Try
    End Sub
    ''' <summary>
    ''' Fills the nsdl address from the general correspondence address, including fax. When
    ''' unchecked, it blanks the address and sets the pin to "NA".
    ''' </summary>
    Private Sub chknsdladdresssameascorre_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chknsdladdresssameascorre.CheckedChanged
        Try
            If cformmode = "" Then Exit Sub
            If chknsdladdresssameascorre.CheckState = CheckState.Checked Then
                ' The paired "same as permanent" box is unchecked before copying. If that uncheck
                ' raises its own handler, the handler's clearing branch runs first, and the copy
                ' below then overwrites the cleared fields.
                chknsdladdresssameaspermanent.CheckState = CheckState.Unchecked
                ctxtnsdladdress1.Text = ctxtGencorreline1.Text
                ctxtnsdladdress2.Text = ctxtGencorreline2.Text
                ctxtnsdladdress3.Text = ctxtGencorreline3.Text
                ctxtnsdlcity.Text = ctxtGencorrecity.Text
                ctxtnsdlpin.Text = ctxtGencorrepin.Text
                ctxtnsdlfax.Text = ctxtGenFax.Text
            Else
                ctxtnsdladdress1.Text = ""
                ctxtnsdladdress2.Text = ""
                ctxtnsdladdress3.Text = ""
                ctxtnsdlcity.Text = ""
                ' Unlike the other cleared fields, the pin is reset to the literal "NA" rather
                ' than to empty.
                ctxtnsdlpin.Text = "NA"
                ctxtnsdlfax.Text = ""
            End If

            ' The telephone step runs on both check and uncheck. Because comparison is by text,
            ' "CLSI" also skips it.
            If cfseriesdetails(16) <> "clsi" Then
                ' The office number wins when it has any non-blank text. Otherwise the residence
                ' number is copied, even when it is blank.
                If ctxtGenOfficeno.Text.Trim <> "" Then
                    ctxtnsdltelephone.Text = ctxtGenOfficeno.Text
                Else
                    ctxtnsdltelephone.Text = ctxtGenResno.Text
                End If
            End If
        Catch ex As Exception
            catchmess(ex, Nothing)
        End Try

    End Sub
    ''' <summary>
    ''' Same pattern as the correspondence variant, but it sources from the general permanent
    ''' address. The fax field is neither copied nor cleared here.
    ''' </summary>
    Private Sub chknsdladdresssameaspermanent_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chknsdladdresssameaspermanent.CheckedChanged
        Try
            If cformmode = "" Then Exit Sub
            If chknsdladdresssameaspermanent.CheckState = CheckState.Checked Then
                chknsdladdresssameascorre.CheckState = CheckState.Unchecked
                ctxtnsdladdress1.Text = ctxtGenpermline1.Text
                ctxtnsdladdress2.Text = ctxtGenpermline2.Text
                ctxtnsdladdress3.Text = ctxtGenpermline3.Text
                ctxtnsdlcity.Text = ctxtGenpermcity.Text
                ctxtnsdlpin.Text = ctxtGenpermpin.Text
            Else
                ctxtnsdladdress1.Text = ""
                ctxtnsdladdress2.Text = ""
                ctxtnsdladdress3.Text = ""
                ctxtnsdlcity.Text = ""
                ctxtnsdlpin.Text = "NA"
            End If
            If cfseriesdetails(16) <> "clsi" Then
                If ctxtGenOfficeno.Text.Trim <> "" Then
                    ctxtnsdltelephone.Text = ctxtGenOfficeno.Text
                Else
                    ctxtnsdltelephone.Text = ctxtGenResno.Text
                End If
            End If
        Catch ex As Exception
            catchmess(ex, Nothing)
        End Try
    End Sub
    ''' <summary>
    ''' The nsdl foreign address block uses the same paired-box rule as the nsdl address. Here,
    ''' though, unchecking clears the pin to empty instead of "NA", and no telephone is set.
    ''' </summary>
    Private Sub chknsdlforcorrsameascorre_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chknsdlforcorrsameascorre.CheckedChanged
        Try
            If cformmode = "" Then Exit Sub
            If chknsdlforcorrsameascorre.CheckState = CheckState.Checked Then
                chknsdlforcorrsameasperm.CheckState = CheckState.Unchecked
                ctxtnsdlforeignaddress1.Text = ctxtGencorreline1.Text
                ctxtnsdlforeignaddress2.Text = ctxtGencorreline2.Text
                ctxtnsdlforeignaddress3.Text = ctxtGencorreline3.Text
                ctxtnsdlforeigncity.Text = ctxtGencorrecity.Text
                ctxtnsdlforeignpin.Text = ctxtGencorrepin.Text
            Else
                ctxtnsdlforeignaddress1.Text = ""
                ctxtnsdlforeignaddress2.Text = ""
                ctxtnsdlforeignaddress3.Text = ""
                ctxtnsdlforeigncity.Text = ""
                ctxtnsdlforeignpin.Text = ""
            End If
        Catch ex As Exception
            catchmess(ex, Nothing)
        End Try
    End Sub
    ''' <summary>
    ''' Permanent-address counterpart of the foreign correspondence handler. It unchecks the other
    ''' box first for the same ordering reason.
    ''' </summary>
    Private Sub chknsdlforcorrsameasperm_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chknsdlforcorrsameasperm.CheckedChanged
        Try
            If cformmode = "" Then Exit Sub
            If chknsdlforcorrsameasperm.CheckState = CheckState.Checked Then
                chknsdlforcorrsameascorre.CheckState = CheckState.Unchecked
                ctxtnsdlforeignaddress1.Text = ctxtGenpermline1.Text
                ctxtnsdlforeignaddress2.Text = ctxtGenpermline2.Text
                ctxtnsdlforeignaddress3.Text = ctxtGenpermline3.Text
                ctxtnsdlforeigncity.Text = ctxtGenpermcity.Text
                ctxtnsdlforeignpin.Text = ctxtGenpermpin.Text
            Else
                ctxtnsdlforeignaddress1.Text = ""
                ctxtnsdlforeignaddress2.Text = ""
                ctxtnsdlforeignaddress3.Text = ""
                ctxtnsdlforeigncity.Text = ""
                ctxtnsdlforeignpin.Text = ""
            End If
        Catch ex As Exception
            catchmess(ex, Nothing)
        End Try
    End Sub
    ''' <summary>
    ''' Copies the general mobile number into the cdsl correspondence telephone and the general
    ''' correspondence email into the cdsl email. Unchecking blanks both.
    ''' </summary>
    Private Sub chkcdslsameasldcontact_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkcdslsameasldcontact.CheckedChanged
        Try
            If cformmode = "" Then Exit Sub
            If chkcdslsameasldcontact.CheckState = CheckState.Checked Then
                ctxtcdslcorrtelephone.Text = ctxtGenMobileNo.Text
                ctxtcdslcorremail.Text = ctxtGencorreemail.Text
            Else
                ctxtcdslcorrtelephone.Text = ""
                ctxtcdslcorremail.Text = ""
            End If
        Catch ex As Exception
            catchmess(ex, Nothing)
        End Try
    End Sub
    ''' <summary>
    ''' Binds the annual income lookup so that its label column shows while a hidden id column
    ''' supplies the value.
    ''' </summary>
    Private Sub lefhkraAnnualIncome_HandleCreated(ByVal sender As Object, ByVal e As System.EventArgs) Handles lefhkraAnnualIncome.HandleCreated
        Dim csqlstring As String = ""
        Dim cstrmerno As String = ""
        ' Clearing the data source makes the Is Nothing test below always pass. Each HandleCreated
        ' therefore rebuilds the binding.
        lefhkraAnnualIncome.Properties.datasource = Nothing
        Try
            If lefhkraAnnualIncome.Properties.datasource Is Nothing Then
                csqlstring = getAnnualincome(cloginid, 1, cgenentrydate)
                Dim cdt = getdatatable(csqlstring, cgenentrydate)
                With lefhkraAnnualIncome
                    .Properties.datasource = cdt.DefaultView
                    .Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)
                    ' Columns are cleared before adding, since the rebuild on every handle
                    ' creation would otherwise stack duplicate columns.
                    .Properties.Columns.Clear()
                    .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo(e_nbcauvalue, 20, e_nbcauvalue))

                    .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo(e_nbcauid, 20, e_nbcauid))
                    ' The display member is e_nbcauvalue but the value member is e_nbcauid.
                    ' EditValue holds the id while the user sees the value text.
                    .Properties.DisplayMember = e_nbcauvalue
                    .Properties.ValueMember = e_nbcauid
                    ' The id column stays in the column list so it can be the value member, but it
                    ' is hidden from the popup.
                    .Properties.Columns(e_nbcauid).Visible = False
                    .Properties.ShowPopupShadow = False
                    .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                    .Properties.ShowDropDown = DevExpress.XtraEditors.Controls.ShowDropDown.Never
                    ' DisableTextEditor blocks typing into the box, so an entry can only be chosen
                    ' from the list.
                    .Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
                End With
            End If

        Catch ex As Exception
            catchmess(ex, Nothing)
        End Try
    End Sub
End Class
