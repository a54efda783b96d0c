' Each handler here keeps the correspondence country and PIN in step with other detail controls
' and fills two lookup editors on first use. Country and PIN changes are copied into the CDSL
' detail control when the form code is GC65010 and the account type fits. They are also copied
' into the KRA detail control or checked against the GEN_PINMST table when lcAppFrame(16) is "1".
' The two lookups load their lists from gen_parms joined to Gen_sysobj when their handle is first
' created. Option Compare Text makes every string comparison in the file case-insensitive, so
' "oracle" also matches "ORACLE".
Option Compare Text
Imports CCMService.Common
Imports DevExpress.XtraEditors

Partial Public Class UsrGenInfoMOD
    Inherits DevExpress.XtraEditors.XtraUserControl

#Region " Declarations "

    Private Sub ctxtGencorrecountry_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ctxtGencorrecountry.Validating
        'Correspondance Address
        If loGeneralUI.lsFormCode = GC65010 Then
            ' Account types 2, 3, 6 and 7 copy the country into the CDSL control as trimmed upper
            ' case, with EditValue and Text both set so the lookup and its shown text agree.
            If loGeneralUI.lnAccounttype = 2 Or loGeneralUI.lnAccounttype = 3 Or loGeneralUI.lnAccounttype = 6 Or loGeneralUI.lnAccounttype = 7 Then
                loGeneralUI.loUsrCDSLDetails.lecdslcorrcountry.EditValue = ctxtGencorrecountry.Text.ToString.Trim.ToUpper
                loGeneralUI.loUsrCDSLDetails.lecdslcorrcountry.Text = ctxtGencorrecountry.Text.ToString.Trim.ToUpper
            End If
        End If
        If lcAppFrame(16) = "1" Then
            If sender.text <> "" Then
                ' Account types 1, 3 and 5 copy the untrimmed value into both KRA country fields,
                ' so type 3 updates the CDSL and KRA controls alike.
                If loGeneralUI.lnAccounttype = 1 Or loGeneralUI.lnAccounttype = 3 Or loGeneralUI.lnAccounttype = 5 Then
                    Armd.loUsrKRADetails.leCountryofIncorporation.EditValue = ctxtGencorrecountry.EditValue
                    Armd.loUsrKRADetails.leCountryofIncorporation.Text = ctxtGencorrecountry.Text
                    Armd.loUsrKRADetails.leCountryofResidence.EditValue = ctxtGencorrecountry.EditValue
                    Armd.loUsrKRADetails.leCountryofResidence.Text = ctxtGencorrecountry.Text
                End If
            End If
        End If
    End Sub


    ''' <summary>
    ''' Copies the PIN into the CDSL control, then checks that the PIN exists for the current state.
    ''' A failed check only shows a message: e.Cancel is never set, so focus may still leave the
    ''' field.
    ''' </summary>
    Private Sub ctxtGencorrepin_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ctxtGencorrepin.Validating
        Dim lcQuery As String = ""
        Dim lcReturnvalue As String = ""
        'Correspondance Address
        If loGeneralUI.lsFormCode = GC65010 Then
            If loGeneralUI.lnAccounttype = 2 Or loGeneralUI.lnAccounttype = 3 Or loGeneralUI.lnAccounttype = 6 Or loGeneralUI.lnAccounttype = 7 Then
                loGeneralUI.loUsrCDSLDetails.ctxtcdslcorrpincode.Text = ctxtGencorrepin.Text.ToString.Trim
            End If
        End If
        If lcAppFrame(16) = "1" Then
            lcQuery = "Select City,State,Country from GEN_PINMST Where"
            ' Single quotes are doubled so typed text stays inside the SQL string literals. The
            ' state comes from leGencorrestate, so the check uses whatever state is shown when the
            ' PIN is left.
            lcQuery = lcQuery & " State='" & leGencorrestate.Text.Trim.Replace("'", "''") & "' and PIN='" & ctxtGencorrepin.Text.Trim.Replace("'", "''") & "'"
            ' On Oracle, a ROWNUM condition built from gcSlNo is appended and logged. The query is
            ' then passed through EncryptSql before it is run.
            If gcDBServer = "ORACLE" Then
                gcSlNo = Rnd()
                lcQuery = lcQuery & " AND ROWNUM=" + gcSlNo
                Logger.WriteLog(LogCategory.Detailed, "[ZENSATRO]UsrGenInfoMOD.ctxtGencorrepin_Validating() " & "Debug - lcQuery: " & lcQuery)
                lcQuery = CommonCryptoEngine.EncryptSql(lcQuery, "<sql-encryption-key>")
                Logger.WriteLog(LogCategory.Detailed, "[ZENSATRO]UsrGenInfoMOD.ctxtGencorrepin_Validating() " & "Debug - EncryptedlcQuery: " & lcQuery)
            End If
            lcReturnvalue = loValidate.GetRecord(lcQuery, gcDBServer)
            ' An empty return from GetRecord is treated as no matching state and PIN row.
            If lcReturnvalue = "" Then
                XtraMessageBox.Show("Pin Code Must Be Matched With State Pin Code", "ZENSATRO")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Fills the father/spouse flag lookup once. The DataSource check stops it from loading or
    ''' adding columns again if the handle is recreated.
    ''' </summary>
    Private Sub leFatherSpouseFlag_HandleCreated(sender As Object, e As EventArgs) Handles leFatherSpouseFlag.HandleCreated
        Dim lcQuery As String = ""
        Dim lcReturnvalue As String = ""
        Try
            With sender
                If .Properties.DataSource Is Nothing Then
                    ' For example, Freq_Desc "X" with Freq_Code "Y" yields the description "X -
                    ' (Y)", while Code keeps "Y" alone.
                    lcQuery = "Select Freq_Desc|| ' - (' || Trim(Freq_Code)||')' description,Freq_Code Code,sys_name,sys_objname,sys_datatype from gen_parms INNER JOIN Gen_sysobj on Gen_parms.PM_Parameter = Gen_sysobj.sys_parmname"
                    lcQuery += "  Where PM_Type='" & clstableName.RELTYPE & "' and sys_objname = 'FATHERORSPOUSENAME'"
                    If gcDBServer = "ORACLE" Then
                        gcSlNo = Rnd()
                        lcQuery = lcQuery & " AND ROWNUM=" + gcSlNo
                        Logger.WriteLog(LogCategory.Detailed, "[ZENSATRO]UsrGenInfoMOD.ctxtGencorrepin_Validating() " & "Debug - lcQuery: " & lcQuery)
                        lcQuery = CommonCryptoEngine.EncryptSql(lcQuery, "<sql-encryption-key>")
                        Logger.WriteLog(LogCategory.Detailed, "[ZENSATRO]UsrGenInfoMOD.ctxtGencorrepin_Validating() " & "Debug - EncryptedlcQuery: " & lcQuery)
                    End If

                    .Properties.DataSource = GetData(lcQuery, gcConnectionString, gcProviderName, gcDatabaseNames(0), lcReturnvalue, gcDBServer).DefaultView
                    .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Code", 10, "Code"))
                    .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("description", 10, "Description"))
                    .Properties.ValueMember = "Code"
                    .Properties.DisplayMember = "description"
                    .Properties.ShowHeader = False
                    .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                    ' Code was added first and is hidden, so the list shows only descriptions
                    ' while the stored value is the code.
                    .Properties.Columns(0).Visible = False
                End If
            End With
        Catch ex As Exception
            Call ResetValue(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Fills the father/spouse prefix lookup once, filtered by the TITLE parameter type and a
    ''' case-insensitive object name.
    ''' </summary>
    Private Sub leFatherSpousePrefix_HandleCreated(sender As Object, e As EventArgs) Handles leFatherSpousePrefix.HandleCreated
        Dim lcQuery As String = ""
        Dim lcReturnvalue As String = ""
        Try
            With sender
                If .Properties.DataSource Is Nothing Then
                    lcQuery += "Select Freq_Desc|| '  (' || Trim(Freq_Code)||')' description,Freq_Code Code,sys_name,sys_objname,sys_datatype from gen_parms INNER JOIN Gen_sysobj on Gen_parms.PM_Parameter = Gen_sysobj.sys_parmname"
                    lcQuery += "  Where PM_Type='" & clstableName.TITLE & "' and UPPER(sys_objname) = 'FATHERSPOUSEPREFIX'"
                    If gcDBServer = "ORACLE" Then
                        gcSlNo = Rnd()
                        lcQuery = lcQuery & " AND ROWNUM=" + gcSlNo
                        Logger.WriteLog(LogCategory.Detailed, "[ZENSATRO]UsrGenInfoMOD.ctxtGencorrepin_Validating() " & "Debug - lcQuery: " & lcQuery)
                        lcQuery = CommonCryptoEngine.EncryptSql(lcQuery, "<sql-encryption-key>")
                        Logger.WriteLog(LogCategory.Detailed, "[ZENSATRO]UsrGenInfoMOD.ctxtGencorrepin_Validating() " & "Debug - EncryptedlcQuery: " & lcQuery)
                    End If

                    .Properties.DataSource = GetData(lcQuery, gcConnectionString, gcProviderName, gcDatabaseNames(0), lcReturnvalue, gcDBServer).DefaultView
                    .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("description", 10, "Prefix"))
                    .Properties.DisplayMember = "description"
                    ' Value and display are both the description, so the stored value is the full
                    ' "desc  (code)" text, not the code.
                    .Properties.ValueMember = "description"
                    ' The text box is hidden, so the user must pick an entry from the list rather
                    ' than type one.
                    .Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
                    .Properties.ShowHeader = False
                    .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                End If
            End With
        Catch ex As Exception
            Call ResetValue(ex, Nothing)
        End Try
    End Sub

#End Region

End Class
