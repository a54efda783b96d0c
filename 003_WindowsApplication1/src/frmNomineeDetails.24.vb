' Option Compare Text makes every string comparison in this form case-insensitive, including the
' Tag checks and the "ADD" status test. This part of the nominee details form validates entry
' order for the address and nominee fields, turns guardian entry on or off from the minor flag,
' checks dates of birth, and sends PAN verification requests. It also fills the PAN-wise client
' lookup. The strCode field gates two of these handlers, and fbseriesno feeds the client list
' query.
Option Compare Text

Imports System.ComponentModel
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Imports TORVEDOR

Imports System.Data
Imports System.Data.OleDb


Partial Public Class frmNomineeDetails
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' When this is empty, the guardian address and second-nominee minor flag handlers return at
    ''' once without doing anything.
    ''' </summary>
    Dim strCode As String
    ''' <summary>
    ''' Passed as the fourth argument to getpanwiseclientlist when the PAN-wise client list is
    ''' built.
    ''' </summary>
    Dim fbseriesno As Integer

    Friend WithEvents ddpldshnomdob As DevExpress.XtraEditors.DateEdit

    Private Sub ctxtnsdlnmguardianaddress3_Validated(sender As Object, e As EventArgs) Handles ctxtnsdlnmguardianaddress3.Validated
        Try
            If strCode = "" Then Exit Sub
            If sender.Text.Trim() <> "" Then
                If ctxtnsdlnmguardianaddress2.Text.Trim() = "" Then
                    Dim retval As DialogResult = XtraMessageBox.Show("Address Line 2 Should be Entered First, Please Check", "Nominee Details")
                    ' The text must be copied before sender is cleared, or it is lost.
                    ctxtnsdlnmguardianaddress2.Text = sender.Text
                    sender.Text = ""
                    Dim bl As Boolean = ctxtnsdlnmguardianaddress2.Focus
                End If
            End If
        Catch ex As Exception
            HandleError(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' One handler serves nine PAN verify buttons. Each button's Tag names its PAN textbox; the Tag
    ''' selects which name and date-of-birth fields are sent, and it is also passed as the last
    ''' argument. A Tag that matches no branch makes no call and leaves strResponse empty.
    ''' </summary>
    Private Sub btncdslnmguardianpanveri_Click(sender As Object, e As EventArgs) Handles btncdslnmguardianpanveri.Click, btncdslnomineepanveri.Click, btnldnomineepanverify.Click, btncdsl2ndnompanveri.Click, btncdsl2ndnmguarpanveri.Click, btncdsl3rdnompanveri.Click, btncdsl3rdnmguarpanveri.Click, btnldshnompanverify.Click, btnldthnompanverify.Click
        Dim strGuardianpan As String = ""
        Dim strResponse As String = ""
        Try
            strGuardianpan = sender.Tag

            ' Only the flag value "Y" sends an online request; any other value opens frmgetDetails
            ' instead.
            If CommonModule.strVerification = "Y" Then
                If sender.Tag = "ctxtcdsl2ndnmguarpan" Then
                    ' Guardian checks send an empty date of birth. The name joins trimmed first,
                    ' middle and last parts with single spaces, so a blank middle name gives "RAM
                    ' KUMAR" with two spaces.
                    strResponse = CommonModule.CallPANVERI(sender.Text, ctxtcdsl2ndnmguarfirstname.Text.Trim() & " " & ctxtcdsl2ndnmguarmiddlename.Text.Trim() & " " & ctxtcdsl2ndnmguarlastname.Text.Trim(), "", "", gstrComboID, False, strGuardianpan)
                ElseIf sender.Tag = "ctxtcdsl3rdnmguarpan" Then
                    strResponse = CommonModule.CallPANVERI(sender.Text, ctxtcdsl3rdnmguarfirstname.Text.Trim() & " " & ctxtcdsl3rdnmguarmiddlename.Text.Trim() & " " & ctxtcdsl3rdnmguarlastname.Text.Trim(), "", "", gstrComboID, False, strGuardianpan)
                ElseIf sender.Tag = "ctxtldnomineepan" Then
                    strResponse = CommonModule.CallPANVERI(sender.Text, ctxtldnomineename.Text.Trim(), "", ddpldnomineedob.Text, gstrComboID, False, strGuardianpan)
                ElseIf sender.Tag = "ctxtldshnompan" Then
                    strResponse = CommonModule.CallPANVERI(sender.Text, ctxtldshnomname.Text.Trim(), "", ddpldshnomdob.Text, gstrComboID, False, strGuardianpan)
                ElseIf sender.Tag = "ctxtldthnompan" Then
                    strResponse = CommonModule.CallPANVERI(sender.Text, ctxtldthnomname.Text.Trim(), "", ddpldthnomdob.Text, gstrComboID, False, strGuardianpan)
                ElseIf sender.Tag = "ctxtcdslnomineepan" Then
                    strResponse = CommonModule.CallPANVERI(sender.Text, ctxtcdslnomineefirstname.Text.Trim() & " " & ctxtcdslnomineemiddlename.Text.Trim() & " " & ctxtcdslnomineelastname.Text.Trim(), "", ddpcdslnomineedob.Text, gstrComboID, False, strGuardianpan)
                ElseIf sender.Tag = "ctxtcdsl2ndnompan" Then
                    strResponse = CommonModule.CallPANVERI(sender.Text, ctxtcdsl2ndnomfirstname.Text.Trim() & " " & ctxtcdsl2ndnommiddlename.Text.Trim() & " " & ctxtcdsl2ndnomlastname.Text.Trim(), "", ddpcdsl2ndnomdob.Text, gstrComboID, False, strGuardianpan)
                ElseIf sender.Tag = "ctxtcdsl3rdnompan" Then
                    strResponse = CommonModule.CallPANVERI(sender.Text, ctxtcdsl3rdnomfirstname.Text.Trim() & " " & ctxtcdsl3rdnommiddlename.Text.Trim() & " " & ctxtcdsl3rdnomlastname.Text.Trim(), "", ddpcdsl3rdnomdob.Text, gstrComboID, False, strGuardianpan)
                End If
            Else
                ' The tag and combo ID are set before the form is shown, so it opens with those
                ' values.
                frmgetDetails.SetParam(strGuardianpan, gstrComboID)
                frmgetDetails.Show()
            End If

        Catch ex As Exception
            HandleError(ex, Nothing)
        End Try
    End Sub

    Private Sub chknsdl2ndnomminorflag_CheckedChanged(sender As Object, e As EventArgs) Handles chknsdl2ndnomminorflag.CheckedChanged
        If strCode = "" Then Exit Sub
        ' Only Checked enables the guardian group; both Unchecked and Indeterminate disable it.
        If chknsdl2ndnomminorflag.CheckState = CheckState.Checked Then
            grpnsdl2ndNmguardetails.Enabled = True
        Else
            grpnsdl2ndNmguardetails.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' A second nominee name is only accepted after the first nominee's name; otherwise a message
    ''' is shown and focus returns to the second nominee box.
    ''' </summary>
    Private Sub ctxtnsdl2ndnomname_Validating(sender As Object, e As CancelEventArgs) Handles ctxtnsdl2ndnomname.Validating
        Try

            If ctxtnsdl2ndnomname.Text.Trim() <> "" Then
                If ctxtnsdlnomineename.Text.Trim() = "" Then
                    Dim retval As DialogResult
                    retval = XtraMessageBox.Show("The First Nominee Should be Entered, Please Check", Me.Text)
                    Dim bl As Boolean = ctxtnsdl2ndnomname.Focus
                    Exit Sub
                End If

            End If
        Catch ex As Exception
            HandleError(ex, Nothing)
        End Try
    End Sub

    Private Sub ddpnsdlnomineeDOB_Validating(sender As Object, e As CancelEventArgs) Handles ddpnsdlnomineeDOB.Validating, ddpnsdl2ndminornomdob.Validating, ddpnsdlnmguardianDOB.Validating, ddpnsdl3rdminornomdob.Validating


        ' This blank check sits outside the Try, so empty dates are never parsed.
        If sender.Text.Trim() = "" Then Exit Sub

        Try
            ' The Tag of each of the four date editors is passed along with the date. If CDate
            ' fails to convert EditValue, the error is caught and sent to HandleError.
            Dim bl As Boolean = ValidDOB(CDate(sender.EditValue), sender.Tag)


        Catch ex As Exception
            HandleError(ex, Nothing)
        End Try
    End Sub

    Private Sub chkPANwiseUpdate_CheckStateChanged(sender As Object, e As EventArgs) Handles chkPANwiseUpdate.CheckStateChanged

        ' The lookup stays usable only while the checkbox is ticked.
        lePANClientDetails.Enabled = chkPANwiseUpdate.Checked

    End Sub

    Private Sub getclientdetailsbypan(strPAN As String)
        Try
            ' Runs only while status slot 16 is "ADD"; in any other mode the lookup keeps its
            ' current data source.
            If oporstatus(16) <> "ADD" Then
                Exit Sub
            End If

            ' If this changes the checkbox state, the CheckStateChanged handler also disables the
            ' lookup.
            chkPANwiseUpdate.Checked = False

            Dim ds As New DataTable
            Dim strvewno As String = ""
            strvewno = objclientmaster.getpanwiseclientlist(gint_BizDate,
                                                            1,
                                                            ctxtclientcode.Text.Trim,
                                                            fbseriesno,
                                                            gProdCode)
            ' getpanwiseclientlist returns a query string, built from the business date, client
            ' code, series number and product code, which getDataTable then runs.
            ds = getDataTable(strvewno, gProdCode)
            If Not ds Is Nothing AndAlso ds.Rows.Count > 0 Then
                ' The table is passed to cmreturnSelection with the caption "select PAN No" before
                ' it is bound to the lookup.
                CommonModule.cmreturnSelection(ds, "select PAN No")
                lePANClientDetails.Properties.DataSource = ds
            Else
                ' A missing or empty result clears the lookup, so no rows from an earlier call
                ' remain.
                lePANClientDetails.Properties.DataSource = Nothing
            End If
        Catch ex As Exception
            ' Unlike the other handlers, this one passes the form itself to HandleError.
            HandleError(ex, Me)
        End Try
    End Sub
End Class
