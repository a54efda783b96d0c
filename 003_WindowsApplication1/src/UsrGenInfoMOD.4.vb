' Handles events on a client general-info form and pushes derived values into sibling detail
' controls reached through the shared CommonClass.clsMain.clsMODMain object. PAN validation reads
' the fourth character of a ten-character PAN held in the editor's AccessibleDescription. From
' that character it sets the KRA entity, enables or disables the CDSL and NSDL nominee groups, and
' sets or clears the minor flag, then fills FATCA fields. The fax and state handlers copy or reset
' dependent fields, and each handler passes exceptions to gfNextPrevError. Option Compare Text
' makes every string comparison here case-insensitive, so a lowercase "p" matches "P".
Option Compare Text

Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports CCMService.Common

Partial Public Class UsrGenInfoMOD
    Inherits DevExpress.XtraEditors.XtraUserControl

#Region "//PAN//"
    Friend Sub ctxtGenpan_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles ctxtGenpan.Validated
        ' Does nothing until a node is selected and a PAN is present, so the handler is harmless
        ' when validation fires on an empty form.
        If CommonClass.clsMain.clsMODMain.cdsCurrentNodeText = "" Or CommonClass.clsMain.clsMODMain.loUsrGenInfo.ctxtGenpan.Properties.AccessibleDescription.ToString.Trim = "" Then Exit Sub
        Try
            ' Only a ten-character PAN goes on; any other length reaches the Exit Sub in the Else
            ' branch, which also skips the FATCA copy below.
            If CommonClass.clsMain.clsMODMain.loUsrGenInfo.ctxtGenpan.Properties.AccessibleDescription.Trim.Length = 10 Then

                Dim lcSplitPan As String = ""
                ' Zero-based index 3 is the fourth character, for example "ABCPX1234Y" gives "P".
                lcSplitPan = CommonClass.clsMain.clsMODMain.loUsrGenInfo.ctxtGenpan.Properties.AccessibleDescription.Substring(3, 1)
                ' The default label is set before the type branch so that a "C" PAN can replace it
                ' with the wording that has no "(If any)".
                Me.ctxtcdslfirmnameforld.Enabled = True
                Me.lblcdslfirmnameforld.Text = "CDSL Firm name for Linking (If any)"
                If lcSplitPan = "P" Then
                    CommonClass.clsMain.clsMODMain.loUsrKRADetails.ctxtfhkraentity.Text = "Individual"
                    CommonClass.clsMain.clsMODMain.loUsrCDSLDetails.grpcdslnomineedetails.Enabled = True
                    CommonClass.clsMain.clsMODMain.loUsrNSDLDetails.grpnsdlnomineedetails.Enabled = True
                    CommonClass.clsMain.clsMODMain.loUsrNSDLDetails.PanValidated(sender, e)
                ElseIf lcSplitPan = "F" Or lcSplitPan = "C" Or lcSplitPan = "T" Then
                    ' A checked institution-client box leaves the KRA entity text as it was, while
                    ' the nominee groups are still disabled.
                    If Not Me.chkInstitutionClient.Checked Then CommonClass.clsMain.clsMODMain.loUsrKRADetails.ctxtfhkraentity.Text = "Non Individual"
                    CommonClass.clsMain.clsMODMain.loUsrCDSLDetails.grpcdslnomineedetails.Enabled = False
                    CommonClass.clsMain.clsMODMain.loUsrNSDLDetails.grpnsdlnomineedetails.Enabled = False
                    CommonClass.clsMain.clsMODMain.loUsrKRADetails.grpfhkracostatuscommendet.Enabled = True
                    CommonClass.clsMain.clsMODMain.loUsrNSDLDetails.PanValidated(sender, e)
                    ' Company PANs also get a fixed KRA company status and NSDL category subtype
                    ' "1000" on top of the non-individual settings.
                    If lcSplitPan = "C" Then
                        Me.lblcdslfirmnameforld.Text = "CDSL Firm name for Linking"
                        CommonClass.clsMain.clsMODMain.loUsrKRADetails.lefhkracompanystatus.EditValue = "Company"
                        CommonClass.clsMain.clsMODMain.loUsrNSDLDetails.lensdlcategorysubtype.EditValue = "1000"
                    End If
                End If

                ' Each of the four recognised letters clears the minor flag, and any other fourth
                ' character falls through to the age check.
                If lcSplitPan = "F" Or lcSplitPan = "C" Or lcSplitPan = "P" Or lcSplitPan = "T" Then
                    Me.chkGenclminorflag.CheckState = CheckState.Unchecked
                Else
                    ' The age check runs only when a date of birth has been entered. Otherwise the
                    ' minor flag keeps its current state.
                    If Me.ddpgendob.Text <> "" Then

                        Dim lcQuery As String = ""
                        Dim dtCheckAge As DataTable
                        Dim oWP_ErrorMsg As String = ""
                        lcQuery = ""
                        ' Apostrophes in the date are doubled before it is embedded. The date is
                        ' parsed as dd-Mon-yyyy, and the day difference divided by 365 gives
                        ' approximate years, so 3650 days gives 10.
                        lcQuery = lcQuery & "SELECT ((sysdate-to_date('" & Replace(Me.ddpgendob.Text, "'", "''") & "','dd-Mon-yyyy'))/365) GENDATE FROM DUAL "
                        ' For the HO branch the query gets a random key appended and is passed
                        ' through CommonCryptoEngine.EncryptSql with "WP". It is logged before and
                        ' after that step.
                        If CommonClass.clsMain.lcBranchLoggedON = "HO" Then
                            CommonClass.clsMain.oWP_Key1 = CStr(Rnd())
                            lcQuery = lcQuery & "AND BRANCH_BR_CODE = '" & CommonClass.clsMain.oWP_Key1

                            Logger.WriteLog(LogCategory.Information, "Key 1 : " & lcQuery)
                            lcQuery = CommonCryptoEngine.EncryptSql(lcQuery, "WP")
                            Logger.WriteLog(LogCategory.Information, "Key 1 After Encrypt : " & lcQuery)
                        End If
                        dtCheckAge = ClsCommon.LoadData(lcQuery, CommonClass.clsMain.oConnectionString, CommonClass.clsMain.gOleDBType, CommonClass.clsMain.oDataParams(0), oWP_ErrorMsg, CommonClass.clsMain.lcBranchLoggedON)
                        ' An empty or missing result leaves the minor flag untouched.
                        If Not dtCheckAge Is Nothing Then
                            If dtCheckAge.Rows.Count > 0 Then
                                ' The first row's CURRDATE and GENDATE values are compared as
                                ' dates, and the flag is checked only when CURRDATE is the later
                                ' one.
                                If CType(dtCheckAge.Rows(0).Item("CURRDATE"), Date) > CType(dtCheckAge.Rows(0).Item("GENDATE"), Date) Then
                                    ' The warning shows only when setting 16 is "N" and the
                                    ' account type is 1, 3, 5 or 7. Its result is not used, and
                                    ' the flag is checked in every case.
                                    If CommonClass.clsMain.MF_RECO_COMMON(16) = "N" Then
                                        If CommonClass.clsMain.clsMODMain.lnAccounttype = 1 Or CommonClass.clsMain.clsMODMain.lnAccounttype = 3 Or CommonClass.clsMain.clsMODMain.lnAccounttype = 5 Or CommonClass.clsMain.clsMODMain.lnAccounttype = 7 Then
                                            Dim loButton As DialogResult = XtraMessageBox.Show("PERMANENT ACCOUNT NUMBER ,Not belongs to Individual or according to Age of Client", "ent (PENDENCY)......")
                                        End If
                                    End If
                                    Me.chkGenclminorflag.CheckState = CheckState.Checked
                                End If
                            End If
                        End If
                    End If
                End If
            Else
                Exit Sub
            End If

            ' When cdsCurrentNode1 is "2" the PAN becomes the first FATCA taxpayer ID. Both
            ' EditValue and Text are set for residence India and ID proof PAN.
            If CommonClass.clsMain.cdsCurrentNode1 = "2" Then
                CommonClass.clsMain.clsMODMain.loUsrFATCADet.ctxtFatcaTaxPayID1.Text = CommonClass.clsMain.clsMODMain.loUsrGenInfo.ctxtGenpan.Properties.AccessibleDescription
                CommonClass.clsMain.clsMODMain.loUsrFATCADet.leFatcaTaxResidence1.EditValue = "IN"
                CommonClass.clsMain.clsMODMain.loUsrFATCADet.leFatcaTaxResidence1.Text = "INDIA"
                CommonClass.clsMain.clsMODMain.loUsrFATCADet.leFatcaIDProof1.EditValue = "F"
                CommonClass.clsMain.clsMODMain.loUsrFATCADet.leFatcaIDProof1.Text = "PAN"
            End If

        Catch ex As Exception
            CommonClass.clsMain.gfNextPrevError(ex, Nothing)
        End Try
    End Sub
#End Region

#Region "//FAX//"
    Private Sub ctxtGenfax_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles ctxtGenfax.Validated
        Try
            If CommonClass.clsMain.clsMODMain.cdsCurrentNodeText = "" Then Exit Sub
            ' Only account types 4, 5, 6 and 7 mirror the trimmed fax into the NSDL fax field.
            If CommonClass.clsMain.clsMODMain.lnAccounttype = 5 Or CommonClass.clsMain.clsMODMain.lnAccounttype = 7 Or CommonClass.clsMain.clsMODMain.lnAccounttype = 4 Or CommonClass.clsMain.clsMODMain.lnAccounttype = 6 Then
                CommonClass.clsMain.clsMODMain.loUsrNSDLDetails.ctxtnsdlfax.Text = Me.ctxtGenfax.Text.Trim
            End If
        Catch ex As Exception
            CommonClass.clsMain.gfNextPrevError(ex, Nothing)
        End Try
    End Sub
#End Region


#Region "//STATE//"
    Private Sub leGenprefix_HandleCreated(ByVal sender As Object, ByVal e As System.EventArgs) Handles leGenprefix.HandleCreated
        Dim lcQuery As String = ""
        Dim oWP_ErrorMsg As String = ""
        Try
            ' sender is typed Object, so Properties is resolved late-bound at run time.
            With sender
                ' The lookup loads only once. A later handle re-creation finds DataSource set and
                ' neither reloads nor adds a second column.
                If .Properties.DataSource Is Nothing Then
                    ' The query text is a view name followed by ORDER BY 2, which LoadData
                    ' receives as given.
                    lcQuery = lcQuery + "vw_mod_state"
                    lcQuery = lcQuery & " ORDER BY 2"
                    If CommonClass.clsMain.lcBranchLoggedON = "HO" Then
                        CommonClass.clsMain.oWP_Key1 = CStr(Rnd())
                        lcQuery = lcQuery & "AND BRANCH_BR_CODE = '" & CommonClass.clsMain.oWP_Key1

                        Logger.WriteLog(LogCategory.Information, "Key 1 : " & lcQuery)
                        lcQuery = CommonCryptoEngine.EncryptSql(lcQuery, "WP")
                        Logger.WriteLog(LogCategory.Information, "Key 1 After Encrypt : " & lcQuery)
                    End If

                    .Properties.DataSource = ClsCommon.LoadData(lcQuery, CommonClass.clsMain.oConnectionString, CommonClass.clsMain.gOleDBType, CommonClass.clsMain.oDataParams(0), oWP_ErrorMsg, CommonClass.clsMain.lcBranchLoggedON).DefaultView
                    ' Display and value members are both NAME, so EditValue holds the state name
                    ' itself.
                    .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("NAME", 10, "State Name"))
                    .Properties.DisplayMember = "NAME"
                    .Properties.ValueMember = "NAME"
                    ' Hiding the text editor, using autocomplete search and disabling the mouse
                    ' wheel means the user selects a value only from the list.
                    .Properties.TextEditStyle = TextEditStyles.HideTextEditor
                    .Properties.AllowMouseWheel = False
                    .Properties.SearchMode = SearchMode.AutoComplete
                End If
            End With
        Catch ex As Exception
            CommonClass.clsMain.gfNextPrevError(ex, Nothing)
        End Try
    End Sub
#End Region

    ''' <summary>
    ''' For Individual and Non-Individual nodes, changing a state that already had a value clears
    ''' the permanent city, so a city entered for the earlier state does not stay.
    ''' </summary>
    Private Sub leGenpermstate_EditValueChanging(ByVal sender As Object, ByVal e As ChangingEventArgs) Handles leGenpermstate.EditValueChanging
        Try
            If CommonClass.clsMain.clsMODMain.cdsCurrentNodeText = "Individual" Or CommonClass.clsMain.clsMODMain.cdsCurrentNodeText = "Non-Individual" Then
                ' DBNull is checked first because comparing DBNull with a string throws.
                If IsDBNull(e.OldValue) = False Then
                    If e.OldValue <> "" Then
                        If Me.leGenpermstate.EditValue <> "" Then
                            Me.ctxtGenpermcity.Text = ""
                        End If
                    End If
                End If
            End If
        Catch ex As Exception
            CommonClass.clsMain.gfNextPrevError(ex, Nothing)
        End Try
    End Sub
End Class
