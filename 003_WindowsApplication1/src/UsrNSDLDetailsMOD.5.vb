' Event handlers for an NSDL details user control. Address checkboxes copy the permanent or
' correspondence address from frmcdsl.loUsrGenInfo into the tax holder, nominee or guardian
' fields. The Speed-e choices enable or disable each other and an activation date, date-of-birth
' and foreign-address inputs are validated, and a button looks up stored POA signature elements.
' Option Compare Text makes each = string test in this file case-insensitive, so "yes" matches
' "Yes" and "domiciled" matches "Domiciled". Exceptions in the guarded blocks go to
' ShowExceptionDetails.
Option Compare Text

Imports CCMService.Common
Imports DevExpress.XtraEditors

Partial Public Class UsrNSDLDetailsMOD
    Inherits DevExpress.XtraEditors.XtraUserControl

    ''' <summary>
    ''' The whole body runs only while the box is checked, so unchecking leaves the tax holder
    ''' address fields as they are.
    ''' </summary>
    Private Sub chknsdlthaddrsameaspermnt_CheckedChanged(sender As Object, e As EventArgs) Handles chknsdlthaddrsameaspermnt.CheckedChanged
        If chknsdlthaddrsameaspermnt.Checked = True Then
            ' With no tax holder name, the message is shown and nothing is copied, but the box
            ' stays checked.
            If (ctxtnsdlthname.Text.Trim = "") Then
                Dim showmsg As DialogResult
                showmsg = XtraMessageBox.Show("Please Provide Taxholder Name ", "CDSL")
                Exit Sub
            End If

            Try
                If Me.chknsdlthaddrsameaspermnt.CheckState = CheckState.Checked Then
                    ' The correspondence box is cleared before the copy so that the two address
                    ' sources stay mutually exclusive.
                    Me.chknsdlthaddrsameascorre.CheckState = CheckState.Unchecked
                    Me.ctxtnsdlthaddr1.Text = frmcdsl.loUsrGenInfo.ctxtGenpermline1.Text
                    Me.ctxtnsdlthaddr2.Text = frmcdsl.loUsrGenInfo.ctxtGenpermline2.Text
                    Me.ctxtnsdlthaddr3.Text = frmcdsl.loUsrGenInfo.ctxtGenpermline3.Text
                    Me.ctxtnsdlthcity.Text = frmcdsl.loUsrGenInfo.ctxtGenpermcity.Text
                    Me.ctxtnsdlthpin.Text = frmcdsl.loUsrGenInfo.ctxtGenpermpin.Text
                Else
                    Me.ctxtnsdlthaddr1.Text = ""
                    Me.ctxtnsdlthaddr2.Text = ""
                    Me.ctxtnsdlthaddr3.Text = ""
                    Me.ctxtnsdlthcity.Text = ""
                    Me.ctxtnsdlthpin.Text = ""
                End If
            Catch ex As Exception
                ShowExceptionDetails(ex, Nothing)
            End Try

        End If
    End Sub

    ''' <summary>
    ''' Checking copies the correspondence address into the nominee fields, while unchecking blanks
    ''' them without looking at the nominee name.
    ''' </summary>
    Private Sub chknsdlnmaddrascorre_CheckedChanged(sender As Object, e As EventArgs) Handles chknsdlnmaddrascorre.CheckedChanged
        Try
            If Me.chknsdlnmaddrascorre.CheckState = CheckState.Checked Then
                'cdslCheck Mandatory Field
                If True Then
                    If (ctxtnsdlnomineename.Text.Trim = "") Then
                        Dim showmsg As DialogResult
                        showmsg = XtraMessageBox.Show("Please Provide Nominee Name ", "CDSL")
                        Exit Sub
                    End If

                End If
                ' Setting the sibling to Unchecked raises its CheckedChanged, whose Else branch
                ' blanks these same five nominee fields. That is why it comes before the copy:
                ' doing it afterwards would wipe the copied values.
                Me.chknsdlnmaddraspermnt.CheckState = CheckState.Unchecked
                Me.ctxtnsdlnomineeaddress1.Text = frmcdsl.loUsrGenInfo.ctxtGencorreline1.Text
                Me.ctxtnsdlnomineeaddress2.Text = frmcdsl.loUsrGenInfo.ctxtGencorreline2.Text
                Me.ctxtnsdlnomineeaddress3.Text = frmcdsl.loUsrGenInfo.ctxtGencorreline3.Text
                Me.ctxtnsdlnomineecity.Text = frmcdsl.loUsrGenInfo.ctxtGencorrecity.Text
                Me.ctxtnsdlnomineepin.Text = frmcdsl.loUsrGenInfo.ctxtGencorrepin.Text
            Else
                Me.ctxtnsdlnomineeaddress1.Text = ""
                Me.ctxtnsdlnomineeaddress2.Text = ""
                Me.ctxtnsdlnomineeaddress3.Text = ""
                Me.ctxtnsdlnomineecity.Text = ""
                Me.ctxtnsdlnomineepin.Text = ""
            End If
        Catch ex As Exception

            ShowExceptionDetails(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' This mirrors the correspondence handler but copies the permanent address. Each of the two
    ''' unchecks the other first, so the fields hold at most one source.
    ''' </summary>
    Private Sub chknsdlnmaddraspermnt_CheckedChanged(sender As Object, e As EventArgs) Handles chknsdlnmaddraspermnt.CheckedChanged
        Try
            If Me.chknsdlnmaddraspermnt.CheckState = CheckState.Checked Then

                If (ctxtnsdlnomineename.Text.Trim = "") Then
                    Dim showmsg As DialogResult
                    showmsg = XtraMessageBox.Show("Please Provide Nominee Name ", "CDSL")
                    Exit Sub
                End If

                Me.chknsdlnmaddrascorre.CheckState = CheckState.Unchecked
                Me.ctxtnsdlnomineeaddress1.Text = frmcdsl.loUsrGenInfo.ctxtGenpermline1.Text
                Me.ctxtnsdlnomineeaddress2.Text = frmcdsl.loUsrGenInfo.ctxtGenpermline2.Text
                Me.ctxtnsdlnomineeaddress3.Text = frmcdsl.loUsrGenInfo.ctxtGenpermline3.Text
                Me.ctxtnsdlnomineecity.Text = frmcdsl.loUsrGenInfo.ctxtGenpermcity.Text
                Me.ctxtnsdlnomineepin.Text = frmcdsl.loUsrGenInfo.ctxtGenpermpin.Text
            Else
                Me.ctxtnsdlnomineeaddress1.Text = ""
                Me.ctxtnsdlnomineeaddress2.Text = ""
                Me.ctxtnsdlnomineeaddress3.Text = ""
                Me.ctxtnsdlnomineecity.Text = ""
                Me.ctxtnsdlnomineepin.Text = ""
            End If
        Catch ex As Exception
            ShowExceptionDetails(ex, Nothing)
        End Try

    End Sub

    Private Sub chknsdlnmguardaddraspermnt_CheckedChanged(sender As Object, e As EventArgs) Handles chknsdlnmguardaddraspermnt.CheckedChanged
        ' The name check comes before the checked test, so with an empty guardian name even
        ' unchecking shows the message and leaves the guardian fields unchanged.
        If (ctxtnsdlnmguardianname.Text.Trim = "") Then
            Dim showmsg As DialogResult
            showmsg = XtraMessageBox.Show("Please Provide Guardian Name ", "CDSL")
            Exit Sub
        End If

        Try
            If Me.chknsdlnmguardaddraspermnt.CheckState = CheckState.Checked Then
                ' The sibling correspondence box is unchecked before the permanent address is
                ' copied, keeping only one source selected.
                Me.chknsdlnmguardaddrascorre.CheckState = CheckState.Unchecked
                Me.ctxtnsdlnmguardianaddress1.Text = frmcdsl.loUsrGenInfo.ctxtGenpermline1.Text
                Me.ctxtnsdlnmguardianaddress2.Text = frmcdsl.loUsrGenInfo.ctxtGenpermline2.Text
                Me.ctxtnsdlnmguardianaddress3.Text = frmcdsl.loUsrGenInfo.ctxtGenpermline3.Text
                Me.ctxtnsdlnmguardiancity.Text = frmcdsl.loUsrGenInfo.ctxtGenpermcity.Text
                Me.ctxtnsdlnmguardianpin.Text = frmcdsl.loUsrGenInfo.ctxtGenpermpin.Text
            Else
                Me.ctxtnsdlnmguardianaddress1.Text = ""
                Me.ctxtnsdlnmguardianaddress2.Text = ""
                Me.ctxtnsdlnmguardianaddress3.Text = ""
                Me.ctxtnsdlnmguardiancity.Text = ""
                Me.ctxtnsdlnmguardianpin.Text = ""
            End If
        Catch ex As Exception
            ShowExceptionDetails(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' The password and smart card choices exclude each other. For example, password "Yes" with
    ''' smart card "No" disables the smart card box and enables the activation date.
    ''' </summary>
    Private Sub lensdlspeedeuserpsw_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles lensdlspeedeuserpsw.Validating
        Try

            ' While no client is being processed, the handler leaves all three controls untouched.
            If frmcdsl.strProcessComomclno = "" Then Exit Sub

            If lensdlspeedeuserpsw.Text = "Yes" Then
                lensdlspeedesmartcarduser.Enabled = False
            Else
                lensdlspeedesmartcarduser.Enabled = True
            End If

            ' This rule is repeated in the smart card handler so the date follows whichever choice
            ' was last validated. When neither is "Yes", the date is blanked and then disabled.
            If lensdlspeedesmartcarduser.Text = "Yes" Or lensdlspeedeuserpsw.Text = "Yes" Then
                ddpnsdlspeedeactivationdt.Enabled = True
            Else
                ddpnsdlspeedeactivationdt.Text = ""
                ddpnsdlspeedeactivationdt.Enabled = False
            End If
        Catch ex As Exception
            ShowExceptionDetails(ex, Nothing)
        End Try

    End Sub

    ''' <summary>
    ''' This is the counterpart of the password handler: smart card "Yes" disables the password
    ''' choice, and any other value enables it again.
    ''' </summary>
    Private Sub lensdlspeedesmartcarduser_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles lensdlspeedesmartcarduser.Validating
        Try
            If frmcdsl.strProcessComomclno = "" Then Exit Sub

            If lensdlspeedesmartcarduser.Text = "Yes" Then
                lensdlspeedeuserpsw.Enabled = False
            Else
                lensdlspeedeuserpsw.Enabled = True
            End If

            If lensdlspeedesmartcarduser.Text = "Yes" Or lensdlspeedeuserpsw.Text = "Yes" Then
                ddpnsdlspeedeactivationdt.Enabled = True
            Else
                ddpnsdlspeedeactivationdt.Text = ""
                ddpnsdlspeedeactivationdt.Enabled = False
            End If
        Catch ex As Exception
            ShowExceptionDetails(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' A blank date passes. A non-blank one is checked by frmcdsl.ValidDOB, and a False result sets
    ''' e.Cancel, which keeps focus in the date box.
    ''' </summary>
    Private Sub ddpnsdlshdob_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles ddpnsdlshdob.Validating
        Try

            If frmcdsl.strProcessComomclno = "" Then Exit Sub
            If (Not ddpnsdlshdob.Text.ToString.Trim = "") Then
                If frmcdsl.ValidDOB(ddpnsdlshdob.Text, "") = False Then
                    e.Cancel = True
                End If

            End If
        Catch ex As Exception
            ShowExceptionDetails(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' This applies the same date-of-birth check as the holder field, here to the tax holder's
    ''' date.
    ''' </summary>
    Private Sub ddpnsdlthdob_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles ddpnsdlthdob.Validating
        Try

            If frmcdsl.strProcessComomclno = "" Then Exit Sub
            If (Not ddpnsdlthdob.Text.ToString.Trim = "") Then
                If frmcdsl.ValidDOB(ddpnsdlthdob.Text, "") = False Then
                    e.Cancel = True
                End If

            End If
        Catch ex As Exception
            ShowExceptionDetails(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Looks up element 207 for the current client and, if any row comes back, opens GVIEW for that
    ''' client marked "Generated".
    ''' </summary>
    Private Sub Btnnsdlviewpoasign_Click(sender As Object, e As EventArgs) Handles Btnnsdlviewpoasign.Click
        Dim loDataTable As DataTable
        Dim lcSQLString As String = ""
        Dim getpoaReportGenerated As String = ""
        Try
            lcSQLString = ""
            lcSQLString += "select a.comclno,a.elementref,aa.display as refblobtext,a.elementvalue AS refblobbinary,c.cname as AccountHolder , "
            lcSQLString += "'' as imgonline from cminelement    a "
            lcSQLString += "inner join cmine             b on a.comclno=b.comclno "
            lcSQLString += "inner JOIN cdmast c on b.comclno=c.comclno "
            lcSQLString += "inner join UserElementmaster          aa on a.elementref=aa.elementid  "
            lcSQLString += ""
            lcSQLString += ""
            lcSQLString += ""
            lcSQLString += ""
            ' Single quotes in ccomclno are doubled so that the value stays inside the SQL string
            ' literal.
            lcSQLString += "where a.elementref =207 and a.comclno='" & Replace(frmcdsl.ccomclno, "'", "''") & "'"
            lcSQLString += ""
            lcSQLString += ""
            lcSQLString += ""
            lcSQLString += ""
            ' For engine type RD, the statement text is extended with a random suffix and logged
            ' both before and after encryption by CommonCryptoEngine. Only the encrypted form is
            ' then passed on.
            If dbenginetypeuat = "RD" Then
                sqlnonce = CStr(Rnd())
                lcSQLString = lcSQLString + "ADD_MONTHS(CURRENT_DATE, -1)" + sqlnonce
                CCMService.Common.Logger.WriteLog(5, "dbenginetypeuat: " + lcSQLString)
                lcSQLString = CCMService.Common.CommonCryptoEngine.EncryptSql(lcSQLString, "<sql-encryption-key>")
                CCMService.Common.Logger.WriteLog(5, "SQL Encrypted dbenginetypeuat: " + lcSQLString)

            End If

            ' The same engine type goes to NewReturnDatatable, so the plain or encrypted text must
            ' match it.
            loDataTable = clsObj.NewReturnDatatable(lcSQLString, defaultcmine, gcUSERNAME, arrPara(0), getpoaReportGenerated, dbenginetypeuat)

            ' A table with zero rows does nothing at all. The button is disabled and the message
            ' shown only when Nothing comes back.
            If loDataTable IsNot Nothing Then
                If loDataTable.Rows.Count > 0 Then
                    Btnnsdlviewpoasign.Enabled = True
                    GVIEW.setpara(frmcdsl.ccomclno, frmcdsl.ctxtfhname.Text, "Generated")
                    GVIEW.Show()

                End If
            Else
                Btnnsdlviewpoasign.Enabled = False
                Dim showmsg As DialogResult
                showmsg = XtraMessageBox.Show("No Generated Form Exist", "CDSL")
                Exit Sub
            End If

        Catch ex As Exception
            ShowExceptionDetails(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Only a "Domiciled" preference requires the first foreign address line, and any other or
    ''' blank preference passes.
    ''' </summary>
    Private Sub lensdlforeignpreference_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles lensdlforeignpreference.Validating
        Try
            If frmcdsl.strProcessComomclno = "" Then Exit Sub

            If Not lensdlforeignpreference.Text = "" Then
                If lensdlforeignpreference.Text = "Domiciled" Then
                    ' The test is on the untrimmed text, so only an empty string fails and a line
                    ' of spaces counts as filled.
                    If ctxtnsdlforeignaddress1.Text = "" Then
                        XtraMessageBox.Show("Address No-1 cannot be blank", "")
                        ' Cancelling keeps the preference from being accepted, and focus moves to
                        ' the missing address line for the user to fill.
                        e.Cancel = True : ctxtnsdlforeignaddress1.Focus()
                        Exit Sub
                    End If
                End If

            End If
        Catch ex As Exception
            ShowExceptionDetails(ex, Nothing)
        End Try
    End Sub

End Class
