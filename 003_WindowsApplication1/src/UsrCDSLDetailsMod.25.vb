' Fills relation and residual-flag lookup editors with data the first time their window handles
' are created, and fills the second nominee's address from the general-info screen when one of two
' checkboxes is ticked. Both lookup handlers build a query, optionally salt and encrypt it, load
' it through GetDataTable and bind code/description columns. The two address checkboxes are
' exclusive: ticking one unticks the other, whose own handler then clears the fields before the
' ticked handler copies the new address in.
Option Compare Text

Imports System.Data.OleDb
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors
Imports System.Text.Json
Imports CCMService.Common

Partial Public Class UsrCDSLDetailsMod
    Inherits DevExpress.XtraEditors.XtraUserControl

    ''' <summary>
    ''' One handler serves six relation lookups; the editor arrives as the Object sender e1, so the
    ''' Properties members under With are resolved late-bound at run time.
    ''' </summary>
    Private Sub lecdslnomrelation_HandleCreated(e1 As Object, e2 As EventArgs) Handles lecdslnomrelation.HandleCreated, lecdslshnomrelation.HandleCreated, lecdslthnomrelation.HandleCreated, lecdslgurrelation.HandleCreated, lecdslshgurrelation.HandleCreated, lecdslthgurrelation.HandleCreated
        Dim lcBuildQry As String = ""
        Dim lcBlankItem As String = ""
        Try
            With e1
                ' A handle can be created again for the same editor, so this check keeps the query
                ' from running twice and the two columns from being added a second time.
                If .Properties.DataSource Is Nothing Then
                    lcBuildQry += mdiScreen.CCM_QRY_NOMINEE_RELATION
                    ' A random value from Rnd, between 0 and 1 and stored in the shared
                    ' gcRandomSeed, is appended after the separator so the query text differs on
                    ' each call; the text is logged before encryption.
                    If gcEncryptSql = 1 Then
                        gcRandomSeed = CStr(Rnd())
                        lcBuildQry = lcBuildQry + mdiScreen.CCM_SQL_SEED_SEPARATOR + gcRandomSeed
                        Logger.WriteLog(LogCategory.Debug, mdiScreen.CCM_LOG_SQL_QUERY + lcBuildQry)
                        lcBuildQry = CommonCryptoEngine.EncryptSql(lcBuildQry, mdiScreen.CCM_ENCRYPTION_KEY)
                    End If
                    ' The encryption flag is passed on so GetDataTable can treat the query text to
                    ' match; the lookup binds to the table's DefaultView, using the first
                    ' configured database name.
                    .Properties.DataSource = GetDataTable(lcBuildQry, gcConnectionString, gcDatabaseType, gcDatabaseNames(0), lcBlankItem, gcEncryptSql).DefaultView
                    .Properties.Columns.Add(New LookUpColumnInfo(mdiScreen.CCM_COMMON_CODE, 10, gcCommonCodeCaption))
                    .Properties.Columns.Add(New LookUpColumnInfo(mdiScreen.CCM_COMMON_CODE_DESCRIPTION, 10, gcCommonDescriptionCaption))
                    .Properties.ValueMember = mdiScreen.CCM_COMMON_CODE
                    .Properties.DisplayMember = mdiScreen.CCM_COMMON_CODE_DESCRIPTION
                    .Properties.ShowHeader = False
                    .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                    ' Columns(0) is the code column added above; hiding it leaves only the
                    ' description in the dropdown, while the code stays the ValueMember stored as
                    ' EditValue.
                    .Properties.Columns(0).Visible = False
                End If
            End With
        Catch lcSysExcep As Exception
            ShowError(lcSysExcep, Nothing)
        End Try
    End Sub
    ''' <summary>
    ''' Same loading pattern for six residual-flag lookups, but the flag is tested against the
    ''' CCM_ENCRYPT_SQL_ON constant and the encrypted text is also logged.
    ''' </summary>
    Private Sub lecdslnomresidualflag_HandleCreated(e1 As Object, e2 As EventArgs) Handles lecdslnomresidualflag.HandleCreated, lecdslshnomresidualflag.HandleCreated, lecdslthnomresidualflag.HandleCreated, lecdslgurresidualflag.HandleCreated, lecdslshgurresidualflag.HandleCreated, lecdslthgurresidualflag.HandleCreated

        Dim lcBuildQry As String = ""
        Dim lcBlankItem As String = ""
        Try
            With e1
                If .Properties.DataSource Is Nothing Then
                    lcBuildQry += mdiScreen.CCM_QRY_RESIDUAL_FLAG
                    If gcEncryptSql = mdiScreen.CCM_ENCRYPT_SQL_ON Then
                        gcRandomSeed = CStr(Rnd())
                        lcBuildQry = lcBuildQry + mdiScreen.CCM_SQL_SEED_SEPARATOR + gcRandomSeed
                        Logger.WriteLog(LogCategory.Debug, mdiScreen.CCM_LOG_SQL_QUERY + lcBuildQry)
                        lcBuildQry = CommonCryptoEngine.EncryptSql(lcBuildQry, mdiScreen.CCM_ENCRYPTION_KEY)
                        Logger.WriteLog(LogCategory.Debug, mdiScreen.CCM_LOG_ENCRYPTED_QUERY + lcBuildQry)
                    End If
                    .Properties.DataSource = GetDataTable(lcBuildQry, gcConnectionString, gcDatabaseType, gcDatabaseNames(0), lcBlankItem, gcEncryptSql).DefaultView
                    .Properties.Columns.Add(New LookUpColumnInfo(mdiScreen.CCM_RESIDUAL_CODE, 10, gcResidualCodeCaption))
                    .Properties.Columns.Add(New LookUpColumnInfo(mdiScreen.CCM_RESIDUAL_DESCRIPTION, 10, gcResidualDescriptionCaption))
                    .Properties.ValueMember = mdiScreen.CCM_RESIDUAL_CODE
                    .Properties.DisplayMember = mdiScreen.CCM_RESIDUAL_DESCRIPTION
                    .Properties.ShowHeader = False
                    .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                    .Properties.Columns(0).Visible = False
                End If
            End With
        Catch lcSysExcep As Exception
            ShowError(lcSysExcep, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Copies the general-info correspondence address into the second nominee's address fields, or
    ''' clears them when unticked.
    ''' </summary>
    Private Sub chkcdsl2ndnomcorreadd_CheckedChanged(sender As Object, e As EventArgs) Handles chkcdsl2ndnomcorreadd.CheckedChanged
        Try
            ' With no client code loaded, the change is ignored and no fields are touched.
            If loUsrCDSLDetailsMain.lcClientCode = "" Then
                Exit Sub
            End If
            ' An empty nominee first name shows a message and leaves, but the checkbox keeps its
            ' new state.
            If ctxtcdsl2ndnomfirstname.Text.Trim = "" Then
                Dim lcret As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show(gcCommonSecondFirstcharcacterLoadforvaliations, gcCommonGDPDCustomerCaption)
                Exit Sub
            End If

            If chkcdsl2ndnomcorreadd.CheckState = CheckState.Checked Then
                ' If the permanent box was ticked, this line raises its handler, which sees
                ' Unchecked and clears all address fields; copying afterwards keeps that clearing
                ' from wiping the new values.
                chkcdsl2ndnomperadd.CheckState = CheckState.Unchecked
                ctxtcdsl2ndnomaddress1.Text = loUsrCDSLDetailsMain.loUsrGenInfo.ctxtGencorreline1.Text
                ctxtcdsl2ndnomaddress2.Text = loUsrCDSLDetailsMain.loUsrGenInfo.ctxtGencorreline2.Text
                ctxtcdsl2ndnomaddress3.Text = loUsrCDSLDetailsMain.loUsrGenInfo.ctxtGencorreline3.Text
                ctxtcdsl2ndnomcity.Text = loUsrCDSLDetailsMain.loUsrGenInfo.ctxtGencorrecity.Text
                ctxtcdsl2ndnompin.Text = loUsrCDSLDetailsMain.loUsrGenInfo.ctxtGencorrepin.Text
                ' The country lookup gets the source text both as EditValue and as Text, so it
                ' matches only if that text equals a value-member entry.
                lecdsl2ndnomcountry.EditValue = loUsrCDSLDetailsMain.loUsrGenInfo.ctxtGencorrecountry.Text
                lecdsl2ndnomcountry.Text = loUsrCDSLDetailsMain.loUsrGenInfo.ctxtGencorrecountry.Text

                ' State comes from the general-info lookup's displayed text, trimmed, not from its
                ' value.
                ctxtcdsl2ndnomstate.Text = loUsrCDSLDetailsMain.loUsrGenInfo.leGencorrestate.Text.Trim
            Else
                ' This branch also runs when the other checkbox unticks this one, so switching
                ' address types first empties all eight fields.
                ctxtcdsl2ndnomaddress1.Text = ""
                ctxtcdsl2ndnomaddress2.Text = ""
                ctxtcdsl2ndnomaddress3.Text = ""
                ctxtcdsl2ndnomcity.Text = ""
                ctxtcdsl2ndnompin.Text = ""
                lecdsl2ndnomcountry.Text = ""
                lecdsl2ndnomcountry.EditValue = ""
                ctxtcdsl2ndnomstate.Text = ""
            End If
        Catch lcSysExcep As Exception
            ShowError(lcSysExcep, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Mirror of the correspondence handler, drawing from the general-info permanent-address fields
    ''' with the same guards and order.
    ''' </summary>
    Private Sub chkcdsl2ndnomperadd_CheckedChanged(sender As Object, e As EventArgs) Handles chkcdsl2ndnomperadd.CheckedChanged
        Try
            If loUsrCDSLDetailsMain.lcClientCode = "" Then
                Exit Sub
            End If
            If ctxtcdsl2ndnomfirstname.Text.Trim = "" Then
                Dim lcret As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show(gcCommonSecondFirstcharcacterLoadforvaliations, gcCommonGDPDCustomerCaption)
                Exit Sub
            End If

            If chkcdsl2ndnomperadd.CheckState = CheckState.Checked Then
                ' Unticking the correspondence box first lets its handler clear the fields before
                ' the permanent address is written below.
                chkcdsl2ndnomcorreadd.CheckState = CheckState.Unchecked
                ctxtcdsl2ndnomaddress1.Text = loUsrCDSLDetailsMain.loUsrGenInfo.ctxtGenpermline1.Text
                ctxtcdsl2ndnomaddress2.Text = loUsrCDSLDetailsMain.loUsrGenInfo.ctxtGenpermline2.Text
                ctxtcdsl2ndnomaddress3.Text = loUsrCDSLDetailsMain.loUsrGenInfo.ctxtGenpermline3.Text
                ctxtcdsl2ndnomcity.Text = loUsrCDSLDetailsMain.loUsrGenInfo.ctxtGenpermcity.Text
                ctxtcdsl2ndnompin.Text = loUsrCDSLDetailsMain.loUsrGenInfo.ctxtGenpermpin.Text
                ' As with the correspondence copy, country is set by text for both EditValue and
                ' Text, and state uses the trimmed display text of the permanent-state lookup.
                lecdsl2ndnomcountry.EditValue = loUsrCDSLDetailsMain.loUsrGenInfo.ctxtGenpermcountry.Text
                lecdsl2ndnomcountry.Text = loUsrCDSLDetailsMain.loUsrGenInfo.ctxtGenpermcountry.Text

                ctxtcdsl2ndnomstate.Text = loUsrCDSLDetailsMain.loUsrGenInfo.leGenpermstate.Text.Trim
            Else
                ' Reached on a plain untick or when the correspondence handler unticks this box,
                ' and every nominee address field is emptied.
                ctxtcdsl2ndnomaddress1.Text = ""
                ctxtcdsl2ndnomaddress2.Text = ""
                ctxtcdsl2ndnomaddress3.Text = ""
                ctxtcdsl2ndnomcity.Text = ""
                ctxtcdsl2ndnompin.Text = ""
                lecdsl2ndnomcountry.Text = ""
                lecdsl2ndnomcountry.EditValue = ""
                ctxtcdsl2ndnomstate.Text = ""
            End If
        Catch lcSysExcep As Exception
            ShowError(lcSysExcep, Nothing)
        End Try
    End Sub


End Class
