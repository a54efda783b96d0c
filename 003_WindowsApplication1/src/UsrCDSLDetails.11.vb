' Fills and cross-checks the CDSL address and gender fields on this user control using values held
' on other screens of frmMainScreen. A pin search opens the common search dialog over the pin/city
' table, optionally filtered by the state typed into the calling address box. The picked row is
' then written back into that box and into its paired state and city boxes. Two check-box handlers
' copy permanent or correspondence address lines from the general info control, and a validation
' handler compares gender with the salutation there. Every routine does nothing while
' frmMainScreen.flgPanCardVerified is empty, and Option Compare Text makes each = string test
' below case-insensitive.
Option Compare Text

Imports DevExpress.XtraVerticalGrid
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraVerticalGrid.Rows
Imports DevExpress.XtraVerticalGrid.Events
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports System.Math
Imports System.Data
Imports DevExpress.XtraEditors.Controls

Partial Public Class UsrCDSLDetails
    Inherits DevExpress.XtraEditors.XtraUserControl

    ''' <summary>
    ''' Opens the state/pin/city search for the given address-line control and spreads the picked
    ''' row over that control and its matching state and city boxes. The control's name chooses
    ''' which pair is filled, so a new address block needs its own branch below.
    ''' </summary>
    Public Function getcdslstatecitypin(locontrol) As Object

        Dim strsql As String = ""
        Dim strstr As String = ""
        Dim TDTable As DataTable = Nothing
        Dim countrycode As String = ""
        Dim adcode As String = ""
        Dim countryname As String = ""
        ' The name is read before the dialog opens because it alone decides where the result goes
        ' once the dialog closes.
        Dim addltype As String = locontrol.name
        Try

            Dim frmK As New frmCommonSearch
            Try

                ' Exit Try skips the dialog entirely, and the Finally block still disposes frmK.
                If frmMainScreen.flgPanCardVerified = "" Then
                    Exit Try
                End If
                Dim frmK1 As New frmCommonSearch
                frmK.Dispose()
                strsql = String.Empty
                strsql = strsql & "Select mspincityd.mspincode,mspincityd.mspinstate,mspincityd.mspincity,"
                ' decode is Oracle SQL syntax here: the country column reads INDIA for IND and NOT
                ' AVAILABLE for any other value, including null.
                strsql = strsql & "decode(mspincityd.mspincountry,'IND','INDIA','NOT AVAILABLE') from mspincityd"
                strsql = strsql & " where mspincode is not null"
                ' Whatever text the calling control holds is used as a state filter. Quotes are
                ' doubled so that a value such as O'X stays inside the SQL literal.
                If Trim(locontrol.text) <> "" Then
                    strsql = strsql & " And mspincityd.mspinstate = '" & Replace(CStr(locontrol.text), "'", "''") & "'"
                End If
                frmK = frmK1
                ' This flag is reset on every search, whether or not a row ends up being picked.
                flgStateCityPinBrDetailsModified = ""
                frmK.pcSearchFormCap = "STATE/PIN/CITY SEARCH"
                frmK.StartPosition = FormStartPosition.CenterParent
                frmK.SearchFiledsList = "PIN<c>STATE<c>CITY"
                frmK.SearchSQL = strsql
                frmK.ctxtSreachText.Text.ToUpper()
                Dim prop As DialogResult = frmK.ShowDialog(Me)
                ' An empty return string means the dialog closed without a pick, and then no field
                ' is touched.
                If frmK.pcSearchRetString <> "" Then
                    Dim octrystatetemp() As String
                    ' The row comes back joined with "#". At least three pieces are needed; fewer
                    ' pieces throw on indexing, and the inner Catch shows the error.
                    octrystatetemp = Split(frmK1.pcSearchRetString, "#")
                    countrycode = octrystatetemp(0).Trim
                    countryname = octrystatetemp(1).Trim
                    adcode = octrystatetemp(2).Trim

                    ' Piece 0 overwrites the text the user typed, so the state filter value is
                    ' replaced by the pick.
                    locontrol.text = countrycode

                    ' These name tests ignore case under Option Compare Text. A name with no
                    ' branch here gets only the calling control filled.
                    If addltype = "ctxtcdslshaddress1" Then
                        ctxtcdslshstate.Text = adcode
                        ctxtcdslshcity.Text = countryname
                    ElseIf addltype = "ctxtcdslthaddress1" Then
                        ctxtcdslthstate.Text = adcode
                        ctxtcdslthcity.Text = countryname
                    ElseIf addltype = "ctxtcdslpermanentaddr1" Then
                        ctxtcdslpermanentstate.Text = adcode
                        ctxtcdslpermanentcity.Text = countryname
                    ElseIf addltype = "ctxtcdslforeignaddr1" Then
                        ctxtcdslforeignstate.Text = adcode
                        ctxtcdslforeigncity.Text = countryname
                    ElseIf addltype = "ctxtcdslcorraddr1" Then
                        ctxtcdslcorrstate.Text = adcode
                        ctxtcdslcorrcity.Text = countryname
                    ElseIf addltype = "ctxtcdslnomineeaddr1" Then
                        ctxtcdslnomineestate.Text = adcode
                        ctxtcdslnomineecity.Text = countryname
                    ElseIf addltype = "ctxtcdslnmguardianaddr1" Then
                        ctxtcdslnmguardianstate.Text = adcode
                        ctxtcdslnmguardiancity.Text = countryname
                    ElseIf addltype = "ctxtcdsl2ndnominee1addr1" Then
                        ctxtcdsl2ndnomstate.Text = adcode
                        ctxtcdsl2ndnomcity.Text = countryname
                    ElseIf addltype = "ctxtcdsl2ndnmguardian1addr1" Then
                        ctxtcdsl2ndnmguardianstate.Text = adcode
                        ctxtcdsl2ndnmguarcity.Text = countryname
                    ElseIf addltype = "ctxtcdsl3rdnominee1addr1" Then
                        ctxtcdsl3rdnomstate.Text = adcode
                        ctxtcdsl3rdnomcity.Text = countryname
                    ElseIf addltype = "ctxtcdsl3rdnmguardian1addr1" Then
                        ctxtcdsl3rdnmguardianstate.Text = adcode
                        ctxtcdsl3rdnmguarcity.Text = countryname
                    ElseIf addltype = "ctxtcdslguardianaddr1" Then
                        ctxtcdslguardianstate.Text = adcode
                        ctxtcdslguardiancity.Text = countryname
                    ElseIf addltype = "ctxtcdslnriindianaddr1" Then
                        lecdslnriindianstate.Text = adcode
                        ctxtcdslnriindiancity.Text = countryname
                    End If
                End If

                ' Setting frmK to Nothing keeps the Finally block from disposing it a second time.
                frmK.Dispose()
                frmK = Nothing

            Catch ex As Exception
                MessageBox(ex, Nothing)
            Finally
                If frmK IsNot Nothing Then frmK.Dispose()
            End Try
        Catch ex As Exception
            MessageBox(ex, Nothing)
        End Try


    End Function

    ''' <summary>
    ''' Cancels leaving the gender lookup when it disagrees with the general info salutation. For
    ''' example, Male with "MRS." or "DR." is rejected because Male only accepts MR. or MASTER.
    ''' Female only accepts MRS. or MS. Any other gender text, or a blank gender or salutation,
    ''' passes unchecked.
    ''' </summary>
    Private Sub lecdslsex_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles lecdslsex.Validating
        Try

            If frmMainScreen.flgPanCardVerified = "" Then
                Exit Try
            End If
            If Me.lecdslsex.Text = "" Then
                Exit Try
            End If
            If frmMainScreen.loUsrGenInfo.leGenprefix.Text.Trim = "" Then
                Exit Try
            End If


            If Me.lecdslsex.Text = "Male" Then
                If (frmMainScreen.loUsrGenInfo.leGenprefix.Text.Trim <> "MR." And frmMainScreen.loUsrGenInfo.leGenprefix.Text.Trim <> "MASTER") Then
                    Dim aa2 As DialogResult
                    aa2 = XtraMessageBox.Show("Please check gender with salutation", "Validation Check")
                    ' Setting e.Cancel holds focus in the lookup until the user changes either the
                    ' gender or the salutation.
                    e.Cancel = True
                    Me.lecdslsex.Focus()
                    Exit Try
                End If
            ElseIf Me.lecdslsex.Text = "Female" Then
                If frmMainScreen.loUsrGenInfo.leGenprefix.Text.Trim <> "MRS." And frmMainScreen.loUsrGenInfo.leGenprefix.Text.Trim <> "MS." Then
                    Dim aa2 As DialogResult
                    aa2 = XtraMessageBox.Show("Please check gender with salutation", "Validation Check")
                    e.Cancel = True
                    Me.lecdslsex.Focus()
                    Exit Try
                End If
            End If
        Catch ex As Exception
            MessageBox(ex, Nothing)
        End Try
    End Sub


    ''' <summary>
    ''' Runs only for class codes 2, 3, 6 and 7. When unticked, it copies the general info permanent
    ''' address into the CDSL permanent block; when ticked, it copies the correspondence address
    ''' instead. CLng throws on a non-numeric class code, and the Catch shows that error.
    ''' </summary>
    Friend Sub chksameascorreaddrflag_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chksameascorreaddrflag.CheckedChanged
        Try
            If frmMainScreen.flgPanCardVerified = "" Then
                Exit Try
            End If


            If (CLng(gstrClassCodeOldId) = 2 Or CLng(gstrClassCodeOldId) = 3 Or CLng(gstrClassCodeOldId) = 6 Or CLng(gstrClassCodeOldId) = 7) Then
                If Me.chksameascorreaddrflag.Checked = False Then
                    ctxtcdslpermanentaddr1.Text = frmMainScreen.loUsrGenInfo.ctxtGenpermline1.Text
                    ctxtcdslpermanentaddr2.Text = frmMainScreen.loUsrGenInfo.ctxtGenpermline2.Text
                    ctxtcdslpermanentaddr3.Text = frmMainScreen.loUsrGenInfo.ctxtGenpermline3.Text
                    ctxtcdslpermanentcity.Text = frmMainScreen.loUsrGenInfo.ctxtGenpermcity.Text
                    ' In this branch the country is only right-trimmed, whereas the correspondence
                    ' branch upper-cases it.
                    lecdslpermanentcountry.EditValue = RTrim(frmMainScreen.loUsrGenInfo.ctxtGenpermcountry.Text)
                    lecdslpermanentcountry.Text = RTrim(frmMainScreen.loUsrGenInfo.ctxtGenpermcountry.Text)
                    ctxtcdslpermanentstate.Text = frmMainScreen.loUsrGenInfo.leGenpermstate.Text.Trim
                    ctxtcdslpermanentpin.Text = frmMainScreen.loUsrGenInfo.ctxtGenpermpin.Text

                    ' Only "IND" is pushed to the KRA correspondence country; any other country
                    ' leaves that lookup as it was.
                    If frmMainScreen.loUsrGenInfo.ctxtGenpermcountry.Text.Trim = "IND" Then
                        frmMainScreen.loUsrKRADetails.lefhkracorraddresscountry.EditValue = "IND"
                        frmMainScreen.loUsrKRADetails.lefhkracorraddresscountry.Text = "INDIA"
                    End If
                Else
                    ctxtcdslpermanentaddr1.Text = frmMainScreen.loUsrGenInfo.ctxtGencorreline1.Text
                    ctxtcdslpermanentaddr2.Text = frmMainScreen.loUsrGenInfo.ctxtGencorreline2.Text
                    ctxtcdslpermanentaddr3.Text = frmMainScreen.loUsrGenInfo.ctxtGencorreline3.Text
                    ctxtcdslpermanentcity.Text = frmMainScreen.loUsrGenInfo.ctxtGencorrecity.Text
                    lecdslpermanentcountry.EditValue = frmMainScreen.loUsrGenInfo.ctxtGencorrecountry.Text.ToUpper
                    lecdslpermanentcountry.Text = frmMainScreen.loUsrGenInfo.ctxtGencorrecountry.Text.ToUpper

                    ctxtcdslpermanentstate.Text = frmMainScreen.loUsrGenInfo.leGencorrestate.Text.Trim
                    ctxtcdslpermanentpin.Text = frmMainScreen.loUsrGenInfo.ctxtGencorrepin.Text
                    If frmMainScreen.loUsrGenInfo.ctxtGencorrecountry.Text.Trim = "IND" Then
                        frmMainScreen.loUsrKRADetails.lefhkracorraddresscountry.EditValue = "IND"
                        frmMainScreen.loUsrKRADetails.lefhkracorraddresscountry.Text = "INDIA"
                    End If
                    ' A correspondence state of "OTHER" enables the KRA free-text state box, and
                    ' any other state disables it. Only the ticked branch touches that box.
                    If RTrim(frmMainScreen.loUsrGenInfo.leGencorrestate.Text) = "OTHER" Then
                        frmMainScreen.loUsrKRADetails.ctxtfhkrapfrstateother.Enabled = True
                    Else
                        frmMainScreen.loUsrKRADetails.ctxtfhkrapfrstateother.Enabled = False
                    End If
                End If
                ' The KRA correspondence country is locked for these class codes whichever branch
                ' ran.
                frmMainScreen.loUsrKRADetails.lefhkracorraddresscountry.Enabled = False
            End If


        Catch ex As Exception
            MessageBox(ex, Nothing)
        End Try
    End Sub
    ''' <summary>
    ''' Fills the smart card holder address from the correspondence address when ticked, and blanks
    ''' it when unticked. The guards run outside the Try block; a missing first name shows an alert
    ''' and leaves the check box state unchanged.
    ''' </summary>
    Private Sub chkcdslshaddraspercorre_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkcdslshaddraspercorre.CheckedChanged

        If frmMainScreen.flgPanCardVerified = "" Then
            Exit Sub
        End If
        If Me.ctxtcdslshfirstname.Text.Trim = "" Then
            Dim sAlert As DialogResult
            sAlert = XtraMessageBox.Show("Please enter smart card holder name", "Alert")
            Exit Sub
        End If

        Try

            If Me.chkcdslshaddraspercorre.CheckState = CheckState.Checked Then

                ' Unticks the permanent-address option so that only one address source is selected
                ' at a time.
                chkcdslshaddrasperpermnt.CheckState = CheckState.Unchecked

                ctxtcdslshaddress1.Text = frmMainScreen.loUsrGenInfo.ctxtGencorreline1.Text
                ctxtcdslshaddress2.Text = frmMainScreen.loUsrGenInfo.ctxtGencorreline2.Text
                ctxtcdslshaddress3.Text = frmMainScreen.loUsrGenInfo.ctxtGencorreline3.Text
                ctxtcdslshcity.Text = frmMainScreen.loUsrGenInfo.ctxtGencorrecity.Text
                lecdslshcountry.EditValue = frmMainScreen.loUsrGenInfo.ctxtGencorrecountry.Text
                lecdslshcountry.Text = frmMainScreen.loUsrGenInfo.ctxtGencorrecountry.Text
                ctxtcdslshpincode.Text = frmMainScreen.loUsrGenInfo.ctxtGencorrepin.Text
                ' Only the state is right-trimmed; the other copied fields keep their spacing as
                ' entered.
                ctxtcdslshstate.Text = RTrim(frmMainScreen.loUsrGenInfo.leGencorrestate.Text)

            Else
                ctxtcdslshaddress1.Text = ""
                ctxtcdslshaddress2.Text = ""
                ctxtcdslshaddress3.Text = ""
                ctxtcdslshcity.Text = ""
                ctxtcdslshstate.Text = ""
                ctxtcdslshpincode.Text = ""
                ' Only the Text of the country lookup is cleared here; its EditValue is not reset.
                lecdslshcountry.Text = ""
            End If
        Catch ex As Exception
            MessageBox(ex, Nothing)
        End Try

    End Sub
End Class
