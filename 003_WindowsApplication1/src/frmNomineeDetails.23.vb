' Event handlers for the nominee details form. Check boxes copy the customer's correspondence or
' permanent address from the shared cust_* fields into a guardian's or nominee's address editors,
' and clear those editors when unchecked. Each pair of boxes is kept mutually exclusive: checking
' one unchecks its partner, whose own handler then clears the fields before the new address is
' written. The two ID proof lookups are filled once, when their window handles are created, from a
' getnomineedetail query run through getdataset. Validating handlers check dates of birth. Option
' Compare Text makes the string comparisons in this file case-insensitive.
Option Compare Text

Imports System.ComponentModel
Imports CCM.Core.Entities
Imports CCM.Core.[Shared]
Imports CCMSendSMS
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraRichEdit
Imports TORVEDOR
Imports Oracle.ManagedDataAccess.Client
Imports DevExpress.Tutorials

Partial Public Class frmNomineeDetails
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Both check boxes of this pair are wired to this one handler, and sender tells them apart.
    ''' sender is read late-bound, so it must be an object that exposes CheckState.
    ''' </summary>
    Private Sub chkld3nmguardsameascorres_CheckedChanged(sender As Object, e As EventArgs) Handles chk3ldnmguardsameascorres.CheckedChanged, chkld3nmguardsameaspermanan.CheckedChanged
        Try
            If sender.CheckState = CheckState.Checked Then

                ' With no guardian name the handler returns before copying anything, so the box
                ' keeps the state the user gave it and the address editors are left as they were.
                If ctxtldthguarname.Text.Trim = "" Then
                    XtraMessageBox.Show("Please enter the Nominee Guardian Name", gblMessageCaption)
                    Exit Sub
                End If
                If sender Is chk3ldnmguardsameascorres Then
                    ' The partner is unchecked before any field is written. If the partner was
                    ' checked, this raises this same handler with an unchecked sender, and its
                    ' Else branch clears the editors. Doing this after the copy would wipe the new
                    ' address.
                    chkld3nmguardsameaspermanan.CheckState = CheckState.Unchecked
                    ctxtldthguaradd1.Text = cust_correspondanceadd1
                    ctxtldthguaradd2.Text = cust_correspondanceadd2
                    ctxtldthguaradd3.Text = cust_correspondanceadd3
                    ctxtldthguarcountry.Text = cust_correspondancecountry
                    ' The state lookup is loaded before its value is set. EditValue and Text then
                    ' both get the stored state name.
                    LoadCustomerState(leldthguarstate, e)
                    leldthguarstate.EditValue = cust_correspondancestate
                    leldthguarstate.Text = cust_correspondancestate
                    ' Only this pair trims the city. The other guardian handlers copy it as
                    ' stored.
                    ctxtldthguarcity.Text = cust_correspondancecity.Trim
                    ctxtldthguarpin.Text = cust_correspondancepinCode
                Else
                    chk3ldnmguardsameascorres.CheckState = CheckState.Unchecked
                    ctxtldthguaradd1.Text = cust_permanantadd1
                    ctxtldthguaradd2.Text = cust_permanantadd2
                    ctxtldthguaradd3.Text = cust_permanantadd3
                    ctxtldthguarcountry.Text = cust_permanantcountry
                    LoadCustomerState(leldthguarstate, e)
                    leldthguarstate.EditValue = cust_permanatstate
                    leldthguarstate.Text = cust_permanatstate
                    ctxtldthguarcity.Text = cust_permanatcity.Trim
                    ctxtldthguarpin.Text = cust_permanantpinCode
                End If
            Else
                ' Clearing blanks every editor this handler fills, country and state included, and
                ' sets EditValue to an empty string rather than Nothing.
                ctxtldthguaradd1.Text = ""
                ctxtldthguaradd2.Text = ""
                ctxtldthguaradd3.Text = ""
                ctxtldthguarcountry.Text = ""
                ctxtldthguarcity.Text = ""
                leldthguarstate.EditValue = ""
                leldthguarstate.Text = ""
                ctxtldthguarpin.Text = ""
            End If
        Catch ex As Exception
            ExceptionLog(ex, Nothing)
        End Try
    End Sub
    ''' <summary>
    ''' The data source is only set when none is bound yet. If the handle is created again, the
    ''' query does not rerun and a second NAME column is not added.
    ''' </summary>
    Private Sub leldshnomidproof_HandleCreated(sender As System.Object, e As System.EventArgs) Handles leldshnomidproof.HandleCreated
        Dim sdata As String = ""
        Dim msgerr As String = ""
        Try
            With leldshnomidproof
                If (.Properties.DataSource Is Nothing) Then
                    ' getnomineedetail is called with code 9 and empty strings to build the query
                    ' text, and getdataset runs it. The DefaultView of the returned dataset is
                    ' bound directly.
                    sdata = getnomineedetail(gblconstr, 9, "", "", gblOrgid)
                    .Properties.DataSource = getdataset(sdata, FIELD_1, SECOND_CLIENT, gblParams(0), msgerr, gblOrgid).DefaultView
                    .Properties.ShowPopupShadow = False
                    .Properties.SearchMode = SearchMode.AutoComplete
                    Dim colid As Integer = .Properties.Columns.Add(New LookUpColumnInfo("NAME", 40, "Name"))
                    .Properties.DisplayMember = "NAME"
                    ' NAME serves as both display and value member, so EditValue holds the proof
                    ' name itself rather than an id.
                    .Properties.ValueMember = "NAME"


                End If
            End With
        Catch ex As Exception
            ExceptionLog(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' The setup matches leldshnomidproof: the same code-9 query, the single NAME column, and the
    ''' load-once guard on DataSource. Both lookups therefore list the same proofs.
    ''' </summary>
    Private Sub leldthnomproof_HandleCreated(sender As System.Object, e As System.EventArgs) Handles leldthnomproof.HandleCreated
        Dim sdata As String = ""
        Dim msgerr As String = ""
        Try
            With leldthnomproof
                If (.Properties.DataSource Is Nothing) Then
                    sdata = getnomineedetail(gblconstr, 9, "", "", gblOrgid)
                    .Properties.DataSource = getdataset(sdata, FIELD_1, SECOND_CLIENT, gblParams(0), msgerr, gblOrgid).DefaultView
                    .Properties.ShowPopupShadow = False
                    .Properties.SearchMode = SearchMode.AutoComplete
                    Dim colid As Integer = .Properties.Columns.Add(New LookUpColumnInfo("NAME", 40, "Name"))
                    .Properties.DisplayMember = "NAME"
                    .Properties.ValueMember = "NAME"

                End If
            End With

        Catch ex As Exception
            ExceptionLog(ex, Nothing)
        End Try
    End Sub
    ''' <summary>
    ''' The single-box counterpart of the handler pair above, for the ld guardian editors, using the
    ''' permanent address.
    ''' </summary>
    Private Sub chkldnmguardsameaspermanan_CheckedChanged(sender As Object, e As EventArgs) Handles chkldnmguardsameaspermanan.CheckedChanged
        Try

            ' While strAction is empty this handler returns at once, neither copying nor clearing.
            ' The nsdl nominee handlers further down have no such check.
            If strAction = "" Then Exit Sub
            If chkldnmguardsameaspermanan.CheckState = CheckState.Checked Then

                If ctxtldguardianname.Text.Trim = "" Then
                    Dim dr As DialogResult = XtraMessageBox.Show("Please enter the Nominee Guardian Name", gblMessageCaption)
                    Exit Sub
                End If
                ' The partner is unchecked first because its handler, on going unchecked, clears
                ' these same editors. Writing the address afterwards keeps it.
                chkldnmguardsameascorres.CheckState = CheckState.Unchecked
                ctxtldguardianaddr1.Text = cust_permanantadd1
                ctxtldguardianaddr2.Text = cust_permanantadd2
                ctxtldguardianaddr3.Text = cust_permanantadd3
                ctxtldguardiancountry.Text = cust_permanantcountry
                ' LoadCustomerStateld receives the check box as sender. The guardian pair above
                ' passes the state lookup to LoadCustomerState instead.
                LoadCustomerStateld(sender, e)
                leldguardianstate.EditValue = cust_permanatstate
                leldguardianstate.Text = cust_permanatstate
                ctxtldguardiancity.Text = cust_permanatcity
                ctxtldguardianpin.Text = cust_permanantpinCode
            Else
                ctxtldguardianaddr1.Text = ""
                ctxtldguardianaddr2.Text = ""
                ctxtldguardianaddr3.Text = ""
                ctxtldguardiancountry.Text = ""
                ctxtldguardiancity.Text = ""
                leldguardianstate.EditValue = ""
                leldguardianstate.Text = ""
                ctxtldguardianpin.Text = ""
            End If
        Catch ex As Exception
            ExceptionLog(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Mirror of the permanent-address handler: it copies the correspondence address into the same
    ''' ld guardian editors.
    ''' </summary>
    Private Sub chkldnmguardsameascorres_CheckedChanged(sender As Object, e As EventArgs) Handles chkldnmguardsameascorres.CheckedChanged
        Try

            If strAction = "" Then Exit Sub
            If chkldnmguardsameascorres.CheckState = CheckState.Checked Then

                If ctxtldguardianname.Text.Trim = "" Then
                    Dim dr As DialogResult = XtraMessageBox.Show("Please enter the Nominee Guardian Name", gblMessageCaption)
                    Exit Sub
                End If
                chkldnmguardsameaspermanan.CheckState = CheckState.Unchecked
                ctxtldguardianaddr1.Text = cust_correspondanceadd1
                ctxtldguardianaddr2.Text = cust_correspondanceadd2
                ctxtldguardianaddr3.Text = cust_correspondanceadd3
                ctxtldguardiancountry.Text = cust_correspondancecountry
                LoadCustomerStateld(sender, e)
                leldguardianstate.EditValue = cust_correspondancestate
                leldguardianstate.Text = cust_correspondancestate
                ctxtldguardiancity.Text = cust_correspondancecity
                ctxtldguardianpin.Text = cust_correspondancepinCode
            Else
                ctxtldguardianaddr1.Text = ""
                ctxtldguardianaddr2.Text = ""
                ctxtldguardianaddr3.Text = ""
                ctxtldguardiancountry.Text = ""
                ctxtldguardiancity.Text = ""
                leldguardianstate.EditValue = ""
                leldguardianstate.Text = ""
                ctxtldguardianpin.Text = ""
            End If
        Catch ex As Exception
            ExceptionLog(ex, Nothing)
        End Try
    End Sub
    ''' <summary>
    ''' Nominee address from correspondence. Only the three address lines, city and pin are copied;
    ''' this section has no country or state editors to fill.
    ''' </summary>
    Private Sub chknsdlnmaddrascorre_CheckedChanged(sender As Object, e As EventArgs) Handles chknsdlnmaddrascorre.CheckedChanged
        Try
            If chknsdlnmaddrascorre.CheckState = CheckState.Checked Then

                If ctxtnsdlnomineename.Text.Trim = "" Then
                    Dim dr As DialogResult = XtraMessageBox.Show("Please enter the Nominee Name", gblMessageCaption)
                    Exit Sub
                End If
                ' Unchecking the permanent-address box raises its handler, which clears these
                ' editors while it is unchecked. The correspondence values written next therefore
                ' survive.
                chknsdlnmaddraspermnt.CheckState = CheckState.Unchecked
                ctxtnsdlnomineeaddress1.Text = cust_correspondanceadd1
                ctxtnsdlnomineeaddress2.Text = cust_correspondanceadd2
                ctxtnsdlnomineeaddress3.Text = cust_correspondanceadd3
                ctxtnsdlnomineecity.Text = cust_correspondancecity
                ctxtnsdlnomineepin.Text = cust_correspondancepinCode
            Else
                ctxtnsdlnomineeaddress1.Text = ""
                ctxtnsdlnomineeaddress2.Text = ""
                ctxtnsdlnomineeaddress3.Text = ""
                ctxtnsdlnomineecity.Text = ""
                ctxtnsdlnomineepin.Text = ""
            End If
        Catch ex As Exception
            ExceptionLog(ex, Nothing)
        End Try
    End Sub


    ''' <summary>
    ''' A blank date, or an empty strAction, skips the check. Otherwise ValidDOB gets the date value
    ''' and the editor's name, and a False result sets e.Cancel, so focus stays in the date editor.
    ''' </summary>
    Private Sub ddpnsdlnmguardianDOB_Validating(sender As Object, e As CancelEventArgs) Handles ddpnsdlnmguardianDOB.Validating
        If strAction = "" Then Exit Sub
        If sender.Text.Trim = "" Then Exit Sub
        If ValidDOB(sender.EditValue, sender.Name) = False Then
            e.Cancel = True
        End If

    End Sub
    ''' <summary>
    ''' Same flow as the correspondence handler, filled from the permanent-address fields.
    ''' </summary>
    Private Sub chknsdlnmaddraspermnt_CheckedChanged(sender As Object, e As EventArgs) Handles chknsdlnmaddraspermnt.CheckedChanged
        Try
            If chknsdlnmaddraspermnt.CheckState = CheckState.Checked Then

                If ctxtnsdlnomineename.Text.Trim = "" Then
                    Dim dr As DialogResult = XtraMessageBox.Show("Please enter the Nominee Name", gblMessageCaption)
                    Exit Sub
                End If
                chknsdlnmaddrascorre.CheckState = CheckState.Unchecked
                ctxtnsdlnomineeaddress1.Text = cust_permanantadd1
                ctxtnsdlnomineeaddress2.Text = cust_permanantadd2
                ctxtnsdlnomineeaddress3.Text = cust_permanantadd3
                ctxtnsdlnomineecity.Text = cust_permanatcity
                ctxtnsdlnomineepin.Text = cust_permanantpinCode
            Else
                ctxtnsdlnomineeaddress1.Text = ""
                ctxtnsdlnomineeaddress2.Text = ""
                ctxtnsdlnomineeaddress3.Text = ""
                ctxtnsdlnomineecity.Text = ""
                ctxtnsdlnomineepin.Text = ""
            End If
        Catch ex As Exception
            ExceptionLog(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' The name check sits outside the CheckState test and the Try. With an empty guardian name it
    ''' fires on unchecking as well as checking, so the editors are neither filled nor cleared.
    ''' </summary>
    Private Sub chknsdlnmguardaddrasperm_CheckedChanged(sender As Object, e As EventArgs) Handles chknsdlnmguardaddrasperm.CheckedChanged
        If ctxtnsdlnmguardianname.Text.Trim = "" Then
            Dim dr As DialogResult = XtraMessageBox.Show("Please enter the Nominee Guardian Name", gblMessageCaption)
            Exit Sub
        End If

        Try
            If chknsdlnmguardaddrasperm.CheckState = CheckState.Checked Then
                ' Ordering matters here as in the other pairs. The partner's handler clears the
                ' editors when it goes unchecked, so that must happen before the permanent address
                ' is copied in.
                chknsdlnmguardaddrascorre.CheckState = CheckState.Unchecked
                ctxtnsdlnmguardianaddress1.Text = cust_permanantadd1
                ctxtnsdlnmguardianaddress2.Text = cust_permanantadd2
                ctxtnsdlnmguardianaddress3.Text = cust_permanantadd3
                ctxtnsdlnmguardiancity.Text = cust_permanatcity
                ctxtnsdlnmguardianpin.Text = cust_permanantpinCode
            Else
                ctxtnsdlnmguardianaddress1.Text = ""
                ctxtnsdlnmguardianaddress2.Text = ""
                ctxtnsdlnmguardianaddress3.Text = ""
                ctxtnsdlnmguardiancity.Text = ""
                ctxtnsdlnmguardianpin.Text = ""
            End If
        Catch ex As Exception
            ExceptionLog(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' A blank nominee date clears the minor flag and disables the guardian group. A non-blank date
    ''' is not checked here, and e.Cancel is never set.
    ''' </summary>
    Private Sub ddpnsdlnomineeDOB_Validating(sender As Object, e As CancelEventArgs) Handles ddpnsdlnomineeDOB.Validating
        Try
            If strAction = "" Then Exit Sub
            If sender.Text.Trim = "" Then
                chknsdlnomineeminor.Checked = False
                grpnsdlnmguardiandetails.Enabled = False
                Exit Sub
            End If
        Catch ex As Exception
            ExceptionLog(ex, Nothing)
        End Try

    End Sub

    ''' <summary>
    ''' As with the permanent-address box, the empty-name guard runs before the state test. It
    ''' blocks both filling and clearing.
    ''' </summary>
    Private Sub chknsdlnmguardaddrascorre_CheckedChanged(sender As Object, e As EventArgs) Handles chknsdlnmguardaddrascorre.CheckedChanged
        If ctxtnsdlnmguardianname.Text.Trim = "" Then
            Dim dr As DialogResult = XtraMessageBox.Show("Please enter the Nominee Guardian Name", gblMessageCaption)
            Exit Sub
        End If
        Try
            If chknsdlnmguardaddrascorre.CheckState = CheckState.Checked Then
                ' Unchecking the partner first lets its handler clear the editors before the
                ' correspondence address is written into them.
                chknsdlnmguardaddrasperm.CheckState = CheckState.Unchecked
                ctxtnsdlnmguardianaddress1.Text = cust_correspondanceadd1
                ctxtnsdlnmguardianaddress2.Text = cust_correspondanceadd2
                ctxtnsdlnmguardianaddress3.Text = cust_correspondanceadd3
                ctxtnsdlnmguardiancity.Text = cust_correspondancecity
                ctxtnsdlnmguardianpin.Text = cust_correspondancepinCode
            Else
                ctxtnsdlnmguardianaddress1.Text = ""
                ctxtnsdlnmguardianaddress2.Text = ""
                ctxtnsdlnmguardianaddress3.Text = ""
                ctxtnsdlnmguardiancity.Text = ""
                ctxtnsdlnmguardianpin.Text = ""
            End If
        Catch ex As Exception
            ExceptionLog(ex, Nothing)
        End Try
    End Sub

End Class
