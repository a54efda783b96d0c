' A user control that fills six DevExpress lookup editors when it is built, checks the date of
' birth against dates returned by the service, and turns the "other" nationality and occupation
' fields on or off from the chosen values. Each Fill method builds a filter string. When isDebug
' is 1 it adds a token from Rnd, logs the plain text and encrypts it, and the shared zRGKey holds
' that token. It then binds the returned table to one editor. Option Compare Text makes every "="
' on strings here ignore case.
Option Compare Text
Imports CCMService.Common
Imports DevExpress.XtraEditors
Public Class UCKraDetailsRequest

    ''' <summary>
    ''' InitializeControls must run after InitializeComponent, because each fill writes to editors
    ''' that InitializeComponent creates.
    ''' </summary>
    Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        InitializeControls()
    End Sub

    ''' <summary>
    ''' None of the fill methods reads another editor, so their order here does not change any
    ''' result.
    ''' </summary>
    Private Sub InitializeControls()
        FillNationality()
        FillDocSubType()
        FillMaritalStatus()
        FillNationalityOther()
        FillOccupation()
        FillGender()
    End Sub

    ''' <summary>
    ''' The "*" filter has no subgroup code. The editor shows COUNTRYNAME and stores COUNTRYCODE as
    ''' its value.
    ''' </summary>
    Private Sub FillNationality()
        Dim query As String = "*"
        If isDebug = 1 Then
            zRGKey = Rnd()
            ' Rnd gives a different value on each call, so every debug query carries its own
            ' token.
            query = query + "&token=" + zRGKey
            Logger.WriteLog(LogCategory.DEBUG, "query start " + query)
            ' Logging happens before encryption, so the debug log holds the readable query and the
            ' service receives the encrypted one.
            query = CommonCryptoEngine.EncryptSql(query, "YOUR_SQL_ENCRYPTION_KEY")
        End If
        Dim dsCountry As DataTable = GetDataToDataTable(query, isDebug)
        leNationalityCode.Properties.DataSource = dsCountry
        leNationalityCode.Properties.DisplayMember = "COUNTRYNAME"
        leNationalityCode.Properties.ValueMember = "COUNTRYCODE"
        dsCountry.Dispose()
    End Sub

    ''' <summary>
    ''' The three appends give "SUBGRPCODE='2322'&amp;CTLCODE=''", which is an empty CTLCODE
    ''' literal.
    ''' </summary>
    Private Sub FillNationalityOther()
        Dim query As String = "SUBGRPCODE='2322'"
        query = query + "&CTLCODE='"
        query = query + "'"
        If isDebug = 1 Then
            zRGKey = Rnd()
            query = query + "&token=" + zRGKey
            Logger.WriteLog(LogCategory.DEBUG, "query start " + query)
            query = CommonCryptoEngine.EncryptSql(query, "YOUR_SQL_ENCRYPTION_KEY")
        End If

        Dim dNationality As DataTable = GetDataToDataTable(query, isDebug)
        leNationalityother.Properties.DataSource = dNationality
        leNationalityother.Properties.DisplayMember = "SUBDESCRP"
        leNationalityother.Properties.ValueMember = "SUBCODE"
        ' This editor alone has its popup shadow turned off.
        leNationalityother.Properties.ShowPopupShadow = False
        dNationality.Dispose()
    End Sub

    ''' <summary>
    ''' The occupation list uses subgroup 2402 and binds SUBDESCRP for display and SUBCODE as the
    ''' value.
    ''' </summary>
    Private Sub FillOccupation()
        Dim query As String = "SUBGRPCODE='2402'"
        If isDebug = 1 Then
            zRGKey = Rnd()
            query = query + "&token=" + zRGKey
            Logger.WriteLog(LogCategory.DEBUG, "query start " + query)
            query = CommonCryptoEngine.EncryptSql(query, "YOUR_SQL_ENCRYPTION_KEY")
        End If

        Dim dsOccupation As DataTable = GetDataToDataTable(query, isDebug)
        leOccupationCode.Properties.DataSource = dsOccupation
        leOccupationCode.Properties.DisplayMember = "SUBDESCRP"
        leOccupationCode.Properties.ValueMember = "SUBCODE"
        dsOccupation.Dispose()
    End Sub

    ''' <summary>
    ''' Only DataSource is set here, so the editor uses whatever display and value members it
    ''' already has.
    ''' </summary>
    Private Sub FillDocSubType()
        Dim query As String = "SUBGRPCODE='1451'"
        If isDebug = 1 Then
            zRGKey = Rnd()
            query = query + "&token=" + zRGKey
            Logger.WriteLog(LogCategory.DEBUG, "query start " + query)
            query = CommonCryptoEngine.EncryptSql(query, "YOUR_SQL_ENCRYPTION_KEY")
        End If

        Dim dtDocSub As DataTable = GetDataToDataTable(query, isDebug)
        leDocsub.Properties.DataSource = dtDocSub
        dtDocSub.Dispose()
    End Sub

    ''' <summary>
    ''' As with the document sub-type, this editor keeps its existing display and value members.
    ''' </summary>
    Private Sub FillMaritalStatus()
        Dim query As String = "SUBGRPCODE='2202'"
        If isDebug = 1 Then
            zRGKey = Rnd()
            query = query + "&token=" + zRGKey
            Logger.WriteLog(LogCategory.DEBUG, "query start " + query)
            query = CommonCryptoEngine.EncryptSql(query, "YOUR_SQL_ENCRYPTION_KEY")
        End If

        Dim dsMaritalStatus As DataTable = GetDataToDataTable(query, isDebug)
        leMaritalStatus.Properties.DataSource = dsMaritalStatus
        dsMaritalStatus.Dispose()
    End Sub

    ''' <summary>
    ''' The gender list uses subgroup 2321, with the same SUBDESCRP and SUBCODE pairing as
    ''' occupation.
    ''' </summary>
    Private Sub FillGender()
        Dim query As String = "SUBGRPCODE='2321'"
        If isDebug = 1 Then
            zRGKey = Rnd()
            query = query + "&token=" + zRGKey
            Logger.WriteLog(LogCategory.DEBUG, "query start " + query)
            query = CommonCryptoEngine.EncryptSql(query, "YOUR_SQL_ENCRYPTION_KEY")
        End If

        Dim dtGender As DataTable = GetDataToDataTable(query, isDebug)
        leGender.Properties.DataSource = dtGender
        leGender.Properties.DisplayMember = "SUBDESCRP"
        leGender.Properties.ValueMember = "SUBCODE"
        dtGender.Dispose()
    End Sub

    ''' <summary>
    ''' The entered date goes to the service inside the query. Row 0 of the result is read for two
    ''' date columns, VAL and VAL1.
    ''' </summary>
    Private Sub ddpDob_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles ddpDob.Validating
        Dim query As String = ""
        Dim strScheme As String = ""

        ' Doubling quotes keeps the text inside its literal. For example, 01/02/2000 gives
        ' "*&SUBGRPCODE='&PERFCODE='01/02/2000'".
        query = query + "*&SUBGRPCODE='&PERFCODE='" + ddpDob.Text.Replace("'", "''") + "'"
        If isDebug = 1 Then
            zRGKey = Rnd()
            query = query + "&token=" + zRGKey
            Logger.WriteLog(LogCategory.DEBUG, "query start " + query)
            query = CommonCryptoEngine.EncryptSql(query, "YOUR_SQL_ENCRYPTION_KEY")
        End If
        Dim oRes As DataTable = Nothing
        oRes = objService.GetSchemedataSetCombo(query, ConnStringID, strDBName, strDBUser(0), strScheme, isDebug)


        If oRes IsNot Nothing Then
            If oRes.Rows().Count > 0 Then
                ' IsDate is tested first, so CDate never runs on text that is not a date. A date
                ' later than VAL sets e.Cancel and keeps focus, and Exit Sub skips the second
                ' check.
                If IsDate(ddpDob.Text) AndAlso CDate(ddpDob.Text) > CDate(oRes.Rows()(0).Item("VAL")) Then
                    XtraMessageBox.Show("Application to be refused as per 'UC03 Requirements -  Applicant's date of birth cannot be greater than current date ", "Dob")
                    e.Cancel = True
                    ddpDob.Focus()
                    Exit Sub
                End If
            End If
            ' This check reads row 0 only when the table has rows. It only warns when rights(16) is
            ' "True" and does not set e.Cancel, so focus can still leave the editor.
            If oRes.Rows().Count > 0 AndAlso CDate(oRes.Rows()(0).Item("VAL1")) > CDate(oRes.Rows()(0).Item("VAL")) Then

                If CCMClass.rights(16) = "True" Then
                    Dim res = XtraMessageBox.Show("Application to be refused as per 'UC03 Requirements - Future date cannot  be mentioned as applicant's date of birth", "Dob")
                    ddpDob.Focus()
                End If
            End If

        End If

    End Sub

    ''' <summary>
    ''' When occupation is "True", the free-text occupation box is enabled. Otherwise it is cleared
    ''' and disabled, and if nationality is also "True", leNationalityother is cleared as well. Any
    ''' exception is logged instead of being raised.
    ''' </summary>
    Private Sub leOccupationCode_Validated(sender As Object, e As System.EventArgs) Handles leOccupationCode.Validated
        Try
            If leNationalityCode.EditValue = "True" Then
                If leOccupationCode.EditValue = "True" Then
                    ctxtOccupationOther.Enabled = True

                Else
                    ctxtOccupationOther.Text = ""
                    leNationalityother.EditValue = ""
                    ctxtOccupationOther.Enabled = False
                End If

            Else
                If leOccupationCode.EditValue = "True" Then
                    ctxtOccupationOther.Enabled = True
                Else
                    ctxtOccupationOther.Text = ""
                    ctxtOccupationOther.Enabled = False
                End If

            End If

        Catch ex As Exception
            WriteErrorLog(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Option Compare Text makes the UCase call irrelevant here, since "TRUE" already equals
    ''' "True". Non-blank text other than "True" leaves leNationalityother as it is, and e.Cancel is
    ''' never set.
    ''' </summary>
    Private Sub leNationalityCode_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles leNationalityCode.Validating
        If UCase(sender.Text) = "True" Then
            leNationalityother.Enabled = True
        Else
            If UCase(sender.Text) = "" Then
                leNationalityother.EditValue = ""
                leNationalityother.Text = ""
                leNationalityother.Enabled = False
            End If
        End If
    End Sub

End Class
