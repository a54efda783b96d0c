' Option Compare Text makes every string comparison here case-insensitive, including the "01"
' account-type check and the empty-string guards. These event handlers keep a family checkbox in
' step with one on a sibling control, load the relationship and residual-flag lookup editors the
' first time their handles are created, and fill the second nominee's address from the parent's
' general-info control. Both lookup loaders build a FN_PARSE_LIST query, adjust it when gnCheckSum
' is 1, and bind the returned view. The two address checkboxes exclude each other, and one of them
' may clear fields while the other fills them.
Option Compare Text

Imports CCMService.Common

Partial Public Class UsrCDSLDetails
    Inherits DevExpress.XtraEditors.XtraUserControl

    ''' <summary>
    ''' Mirrors this checkbox onto gparent.loUsrLDDetails.chkldfamily, but only when
    ''' gaGlobalValues(16) is intIndividual or intOthers and the trimmed account type is "01". In
    ''' every other case the sibling checkbox keeps whatever state it had.
    ''' </summary>
    Private Sub chkcdslFamilyFlag_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles chkcdslFamilyFlag.Validating
        If gaGlobalValues(16) = intIndividual Or gaGlobalValues(16) = intOthers Then
            If gparent.leAcType.EditValue.ToString.Trim = "01" Then
                If chkcdslFamilyFlag.Checked Then
                    gparent.loUsrLDDetails.chkldfamily.Checked = True
                Else
                    gparent.loUsrLDDetails.chkldfamily.Checked = False
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' One handler serves seven relationship lookup editors. It reaches sender's Properties through
    ''' late binding, so each control that raises this event must expose the lookup editor's
    ''' Properties members.
    ''' </summary>
    Private Sub lecdslguardianrelationship_HandleCreated(sender As Object, e As System.EventArgs) Handles lecdslguardianrelationship.HandleCreated, lecdslnomrelation.HandleCreated, lecdslshnomrelation.HandleCreated, lecdslthnomrelation.HandleCreated, lecdslgurrelation.HandleCreated, lecdslshgurrelation.HandleCreated, lecdslthgurrelation.HandleCreated
        Dim lsSqlQuery As String = ""
        Dim lsErrorMessage As String = ""
        Try
            With sender
                ' Data is loaded only while DataSource is still empty. This stops a recreated
                ' handle from querying again and adding duplicate columns.
                If .Properties.DataSource Is Nothing Then
                    lsSqlQuery += "Select * from TABLE(FN_PARSE_LIST(" + strCommonInstanceForSQL & "))"
                    ' When gnCheckSum is 1, the text of a Rnd() value in the range [0,1) is
                    ' appended after the where clause. The query is logged in plain form and then
                    ' replaced by its encrypted form under the "GlobalSETValuesCheckSum" key.
                    If gnCheckSum = 1 Then
                        glRandomString = Rnd()
                        lsSqlQuery += "  where '" & glRandomString
                        Logger.WriteLog(LogCategory.Security, "Checksum : " + lsSqlQuery)
                        lsSqlQuery = CommonCryptoEngine.EncryptSql(lsSqlQuery, "GlobalSETValuesCheckSum")
                    End If
                    ' lsErrorMessage is passed in but never read afterwards. If GetDataSet returns
                    ' Nothing, reading DefaultView throws, and HandleException deals with it.
                    .Properties.DataSource = clsExecuteSqlQuery.GetDataSet(lsSqlQuery, gsConnectionString, gsProviderName, gaDatabaseNames(0), lsErrorMessage, gnCheckSum).DefaultView
                    .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("CommonWordForSplit", 10, "Code"))
                    .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("ParsedValues", 10, "Relationship"))
                    .Properties.ValueMember = "CommonWordForSplit"
                    .Properties.DisplayMember = "ParsedValues"
                    .Properties.ShowHeader = False
                    .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                    ' The Code column is hidden, so the list shows only Relationship text. The
                    ' stored value is still CommonWordForSplit.
                    .Properties.Columns(0).Visible = False
                End If
            End With
        Catch ex As Exception
            HandleException(ex, Nothing)
        End Try
    End Sub
    ''' <summary>
    ''' This follows the same load-once pattern over strTrueFalse for six residual-flag editors.
    ''' Both columns and both members use ParsedValues, so the stored value equals the displayed
    ''' text.
    ''' </summary>
    Private Sub lecdslnomresidualflag_HandleCreated(sender As Object, e As System.EventArgs) Handles lecdslnomresidualflag.HandleCreated, lecdslshnomresidualflag.HandleCreated, lecdslthnomresidualflag.HandleCreated, lecdslgurresidualflag.HandleCreated, lecdslshgurresidualflag.HandleCreated, lecdslthgurresidualflag.HandleCreated
        Dim lsSqlQuery As String = ""
        Dim lsErrorMessage As String = ""
        Try
            With sender
                If .Properties.DataSource Is Nothing Then
                    lsSqlQuery += "Select * from TABLE(FN_PARSE_LIST(" + strTrueFalse & "))"
                    If gnCheckSum = 1 Then
                        glRandomString = Rnd()
                        lsSqlQuery += "  where '" & glRandomString
                        Logger.WriteLog(LogCategory.Security, "Checksum : " + lsSqlQuery)
                        lsSqlQuery = CommonCryptoEngine.EncryptSql(lsSqlQuery, "GlobalSETValuesCheckSum")
                    End If
                    .Properties.DataSource = clsExecuteSqlQuery.GetDataSet(lsSqlQuery, gsConnectionString, gsProviderName, gaDatabaseNames(0), lsErrorMessage, gnCheckSum).DefaultView
                    .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("ParsedValues", 10, "Code"))
                    .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("ParsedValues", 10, "Residual Flag"))
                    .Properties.ValueMember = "ParsedValues"
                    .Properties.DisplayMember = "ParsedValues"
                    .Properties.ShowHeader = False
                    .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                    .Properties.Columns(0).Visible = False
                End If
            End With
        Catch ex As Exception
            HandleException(ex, Nothing)
        End Try
    End Sub
    Private Sub chkcdsl2ndnomcorreadd_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkcdsl2ndnomcorreadd.CheckedChanged
        Try
            ' While the parent has no user ID, for example during loading, toggling the checkbox
            ' changes nothing.
            If gparent.lsUserID = "" Then
                Exit Sub
            End If

            ' Without a first name, only a message appears. The checkbox keeps its new state and
            ' no fields change.
            If Me.ctxtcdsl2ndnomfirstname.Text.Trim = "" Then
                DevExpress.XtraEditors.XtraMessageBox.Show("Indicate the first name first to go further.", "Information")
            Else
                If chkcdsl2ndnomcorreadd.CheckState = CheckState.Checked Then

                    ' The other checkbox is unchecked before copying. If it was checked, its
                    ' handler runs now and clears the fields, so the values copied next are not
                    ' wiped.
                    chkcdsl2ndnomperadd.CheckState = CheckState.Unchecked
                    ctxtcdsl2ndnomaddress1.Text = gparent.loUsrGenInfo.ctxtGencorreline1.Text
                    ctxtcdsl2ndnomaddress2.Text = gparent.loUsrGenInfo.ctxtGencorreline2.Text
                    ctxtcdsl2ndnomaddress3.Text = gparent.loUsrGenInfo.ctxtGencorreline3.Text
                    ctxtcdsl2ndnomcity.Text = gparent.loUsrGenInfo.ctxtGencorrecity.Text
                    ctxtcdsl2ndnompin.Text = gparent.loUsrGenInfo.ctxtGencorrepin.Text
                    ' EditValue and Text both take the correspondence country's text. The lookup
                    ' then holds that text even if it matches no row.
                    lecdsl2ndnomcountry.EditValue = gparent.loUsrGenInfo.ctxtGencorrecountry.Text
                    lecdsl2ndnomcountry.Text = gparent.loUsrGenInfo.ctxtGencorrecountry.Text

                    ctxtcdsl2ndnomstate.Text = gparent.loUsrGenInfo.leGencorrestate.Text.Trim

                Else
                    ' Unchecking clears all eight address fields. This also happens when the box
                    ' is unchecked by the permanent-address handler.
                    ctxtcdsl2ndnomaddress1.Text = ""
                    ctxtcdsl2ndnomaddress2.Text = ""
                    ctxtcdsl2ndnomaddress3.Text = ""
                    ctxtcdsl2ndnomcity.Text = ""
                    ctxtcdsl2ndnompin.Text = ""
                    lecdsl2ndnomcountry.Text = ""
                    lecdsl2ndnomcountry.EditValue = ""
                    ctxtcdsl2ndnomstate.Text = ""
                End If
            End If
        Catch ex As Exception
            HandleException(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' This mirrors the correspondence handler but copies the parent's permanent-address fields.
    ''' </summary>
    Private Sub chkcdsl2ndnomperadd_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkcdsl2ndnomperadd.CheckedChanged
        Try
            If gparent.lsUserID = "" Then
                Exit Sub
            End If

            If Me.ctxtcdsl2ndnomfirstname.Text.Trim = "" Then
                DevExpress.XtraEditors.XtraMessageBox.Show("Indicate the first name first to go further.", "Information")
            Else
                If chkcdsl2ndnomperadd.CheckState = CheckState.Checked Then
                    ' The order matters here too: unchecking first lets the other handler clear
                    ' the fields before this one fills them.
                    chkcdsl2ndnomcorreadd.CheckState = CheckState.Unchecked
                    ctxtcdsl2ndnomaddress1.Text = gparent.loUsrGenInfo.ctxtGenpermline1.Text
                    ctxtcdsl2ndnomaddress2.Text = gparent.loUsrGenInfo.ctxtGenpermline2.Text
                    ctxtcdsl2ndnomaddress3.Text = gparent.loUsrGenInfo.ctxtGenpermline3.Text
                    ctxtcdsl2ndnomcity.Text = gparent.loUsrGenInfo.ctxtGenpermcity.Text
                    ctxtcdsl2ndnompin.Text = gparent.loUsrGenInfo.ctxtGenpermpin.Text
                    lecdsl2ndnomcountry.EditValue = gparent.loUsrGenInfo.ctxtGenpermcountry.Text
                    lecdsl2ndnomcountry.Text = gparent.loUsrGenInfo.ctxtGenpermcountry.Text
                    ctxtcdsl2ndnomstate.Text = gparent.loUsrGenInfo.leGenpermstate.Text.Trim

                Else
                    ctxtcdsl2ndnomaddress1.Text = ""
                    ctxtcdsl2ndnomaddress2.Text = ""
                    ctxtcdsl2ndnomaddress3.Text = ""
                    ctxtcdsl2ndnomcity.Text = ""
                    ctxtcdsl2ndnompin.Text = ""
                    lecdsl2ndnomcountry.Text = ""
                    lecdsl2ndnomcountry.EditValue = ""
                    ctxtcdsl2ndnomstate.Text = ""
                End If
            End If
        Catch ex As Exception
            HandleException(ex, Nothing)
        End Try
    End Sub
End Class
