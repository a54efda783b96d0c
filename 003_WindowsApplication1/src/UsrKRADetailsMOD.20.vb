' Handles editing on a KRA details user control: a director grid, a residential-status lookup, the
' correspondence and permanent address proof fields, and the IPV flags and dates. Almost every
' handler first checks middlewarevariables.gblcompinfo.gblcompgroup and does nothing when it is
' empty. Several handlers branch on middlewarevariables.gblloginstatus(16), which decides how
' strictly the Aadhaar reference is checked and which date pickers receive a copy of the IPV date.
' Values move between controls during validation: the correspondence proof is copied to the PFR
' proof, the PFR reference becomes the Aadhaar number, and the first IPV date fills other dates.
' Option Compare Text makes every "=" and "<>" string test here case-insensitive.
Option Compare Text
Imports CCMService.Common
Imports DevExpress.XtraEditors.DXErrorProvider

Partial Public Class UsrKRADetailsMOD
    Inherits DevExpress.XtraEditors.XtraUserControl

#Region "DirectorDetails"
    ''' <summary>
    ''' Pressing Enter while in the DIN_name column appends a numbered director row. Other keys and
    ''' other columns leave the grid unchanged.
    ''' </summary>
    Private Sub grvwkradirector_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles grvwkradirector.KeyDown
        If middlewarevariables.gblcompinfo.gblcompgroup = "" Then
            Exit Sub
        End If
        If e.KeyCode = Windows.Forms.Keys.Enter Then
            If grvwkradirector.FocusedColumn.FieldName = "DIN_name" Then

                ' No row is added when the focused handle equals RowCount. Otherwise the new row
                ' is committed and focus moves to the last row (RowCount - 1). That row's
                ' kradir_Slno becomes the previous row's value plus one, so a serial of 3 above
                ' gives 4.
                If grvwkradirector.RowCount <> grvwkradirector.FocusedRowHandle Then
                    grvwkradirector.AddNewRow()
                    Dim bln_IsSuccessUpdtRow As Boolean = grvwkradirector.UpdateCurrentRow()
                    grvwkradirector.FocusedRowHandle = grvwkradirector.RowCount - 1
                    grvwkradirector.SetRowCellValue(grvwkradirector.FocusedRowHandle, "kradir_Slno", grvwkradirector.GetRowCellValue(grvwkradirector.FocusedRowHandle - 1, "kradir_Slno") + 1)
                End If
            End If
        End If
    End Sub

    Private Sub grvwkradirector_ShowingEditor(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles grvwkradirector.ShowingEditor
        If middlewarevariables.gblcompinfo.gblcompgroup = "" Then
            Exit Sub
        End If
        ' The directorposition column is always editable, because e.Cancel is left as it is. Any
        ' other column is locked while the focused row's fourth column (Columns(3)) is DBNull or
        ' blank, and unlocked once it holds text.
        If grvwkradirector.FocusedColumn.FieldName = "directorposition" Then
        ElseIf IsDBNull(grvwkradirector.GetRowCellValue(grvwkradirector.FocusedRowHandle, grvwkradirector.Columns(3))) OrElse grvwkradirector.GetRowCellValue(grvwkradirector.FocusedRowHandle, grvwkradirector.Columns(3)).ToString.Trim = "" Then
            If grvwkradirector.GetRowCellValue(grvwkradirector.FocusedRowHandle, grvwkradirector.Columns(3)).ToString.Trim = "" Then
                e.Cancel = True
            End If
            e.Cancel = True
        Else
            e.Cancel = False
        End If
    End Sub

    Private Sub grvwkradirector_ValidateRow(sender As Object, e As DevExpress.XtraGrid.Views.Base.ValidateRowEventArgs) Handles grvwkradirector.ValidateRow
        If middlewarevariables.gblcompinfo.gblcompgroup = "" Then
            Exit Sub
        End If
        ' When a row is validated with focus on kradir_Slno, another row is appended and focused.
        ' Unlike the Enter-key path, no serial number is assigned to it.
        If grvwkradirector.FocusedColumn.FieldName = "kradir_Slno" Then
            If grvwkradirector.RowCount <> grvwkradirector.FocusedRowHandle Then
                grvwkradirector.AddNewRow()
                grvwkradirector.UpdateCurrentRow()
                grvwkradirector.FocusedRowHandle = grvwkradirector.RowCount - 1
            End If
        End If
    End Sub
#End Region

    Private Sub lethkraresstatus_HandleCreated(sender As Object, e As System.EventArgs) Handles lethkraresstatus.HandleCreated
        Dim strquery As String = ""
        Dim strkwhere As String = ""
        Try
            ' The lookup is built only when it has no data source yet. A second HandleCreated
            ' therefore does not query again or add duplicate columns. The query joins
            ' krasolutionmaster to kramaster on kracodevalue.
            If lethkraresstatus.Properties.DataSource Is Nothing Then
                strquery = "SELECT a.*,b.codegroup,b.kracodevalue,b.codesubvalue FROM krasolutionmaster a,kramaster b WHERE b.kracodevalue=a.kracodevalue-- and a.APPNAME='BSE StarMF web service'
                                                                        "
                If middlewarevariables.gblappname = "ZENSATRO" Then
                    ' For ZENSATRO, a value from Rnd() is appended to the query, and the query is
                    ' encrypted before it is sent.
                    middlewarevariables.gblsql = Rnd()
                    ' The random value is also kept in middlewarevariables.gblsql. The two log
                    ' lines record the query before and after encryption.
                    strquery = strquery & " and a.sql='" & middlewarevariables.gblsql
                    Logger.WriteLog(LogCategory.Debug, "gblsql " & strquery)
                    strquery = CommonCryptoEngine.EncryptSql(strquery, "<SQL_ENCRYPTION_KEY>")
                    Logger.WriteLog(LogCategory.Debug, "gblemailcont5 " & strquery)
                End If
                ' The lookup is bound to the DefaultView of the returned table. The call passes
                ' the client-level auth code, the user name, the first client-level database, an
                ' empty where string and the application name.
                lethkraresstatus.Properties.DataSource = dbmLocal.GetDataSet(strquery, middlewarevariables.gblcltlvlauthcode, middlewarevariables.gblcltlvluname, middlewarevariables.gblclientleveldb(0), strkwhere, middlewarevariables.gblappname).DefaultView
                lethkraresstatus.Properties.ShowPopupShadow = False
                ' The drop-down is never shown, so values are picked by autocomplete typing. Space
                ' closes the editor.
                lethkraresstatus.Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                lethkraresstatus.Properties.ShowDropDown = DevExpress.XtraEditors.Controls.ShowDropDown.Never
                lethkraresstatus.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(Windows.Forms.Keys.Space)
                lethkraresstatus.Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("cltlstcode", 20, "IPV/KYC Residential status"))
                lethkraresstatus.Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("codesubvalue", 20, "Value"))
                ' The control shows codesubvalue but stores cltlstcode as its EditValue. The
                ' cltlstcode column stays hidden.
                lethkraresstatus.Properties.DisplayMember = "codesubvalue"
                lethkraresstatus.Properties.ValueMember = "cltlstcode"
                lethkraresstatus.Properties.Columns("cltlstcode").Visible = False
                lethkraresstatus.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
            End If
        Catch ie As Exception
            middlewarevariables.ExceptionHandling(ie, Nothing)
        End Try
    End Sub

    Private Sub lefhkracorraddressproof_TextChanged(sender As System.Object, e As System.EventArgs) Handles lefhkracorraddressproof.TextChanged
    End Sub

    ''' <summary>
    ''' One Validated handler serves four controls and branches on the sender's exact runtime type
    ''' name. A sender whose type name matches neither string does nothing.
    ''' </summary>
    Private Sub ctxtfhkracorrrefid_Validated(sender As System.Object, e As System.EventArgs) Handles ctxtfhkracorrrefid.Validated,
        lefhkracorraddressstate.Validated, lefhkracorraddressproof.Validated, ddpfhkracorrproofdt.Validated

        Try

            If middlewarevariables.gblcompinfo.gblcompgroup = "" Then
                Exit Sub
            End If

            ' The reference ID length follows the selected proof type. "Aadhaar Card" allows 12
            ' characters and tags the field "r-READ+". Any other proof allows 100 and tags it
            ' "r-READ-".
            If sender.GetType.FullName = "DevExpress.XtraEditors.LookUpEdit" Then
                If lefhkracorraddressproof.Text.ToString.Trim = "Aadhaar Card" Then
                    ctxtfhkracorrrefid.Properties.Tag = "r-READ+"
                    ctxtfhkracorrrefid.Properties.MaxLength = 12
                Else
                    ctxtfhkracorrrefid.Properties.Tag = "r-READ-"
                    ctxtfhkracorrrefid.Properties.MaxLength = 100
                End If


            ElseIf sender.GetType.FullName = "DevExpress.XtraEditors.TextEdit" Then

                If lefhkracorraddressproof.Text.ToString.Trim = "Aadhaar Card" Then
                    Dim Slngt As Integer
                    ' InStr with CompareMethod.Text finds "Edit" in any letter case. Such text
                    ' triggers a prompt for the Aadhaar number, and focus returns to the sender.
                    Slngt = InStr(sender.Text, "Edit", CompareMethod.Text)

                    If Slngt > 0 Then
                        Dim strana As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show("Enter Adhar No", "Message")
                        ' Validated cannot cancel the focus change, so focus is pulled back
                        ' explicitly and the later checks are skipped.
                        sender.Focus()
                        Exit Sub
                    Else

                        If middlewarevariables.gblloginstatus(16) <> "F" And middlewarevariables.gblloginstatus(16) <> "I" And middlewarevariables.gblloginstatus(16) <> "N" Then
                            If sender.Text.Trim.ToString.Length < 12 Then
                                Dim strana As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show("Please enter proper 12 digit adhar no", "Information")
                                sender.Focus()
                                Exit Sub
                            Else
                                If middlewarevariables.gblloginstatus(16) = "KA" Then
                                    ' Every occurrence of the first character is removed. If
                                    ' nothing remains, the whole entry is one repeated character,
                                    ' such as "111111111111", and the user is prompted.
                                    If Replace(ctxtfhkracorrrefid.Text, ctxtfhkracorrrefid.Text.Substring(0, 1), "").Trim.Length = 0 Then
                                        DevExpress.XtraEditors.XtraMessageBox.Show("Please enter PAN NO", "Information")
                                        ctxtfhkracorrrefid.Focus()
                                        Exit Sub
                                    End If
                                End If

                            End If
                        End If
                    End If
                End If
            End If

        Catch ie As Exception
            middlewarevariables.ExceptionHandling(ie, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' After the blank-value rule is set or cleared, a non-blank correspondence proof is copied to
    ''' the PFR address proof. Both its EditValue and its trimmed text are copied.
    ''' </summary>
    Private Sub lefhkracorraddressproof_Validating(sender As System.Object, e As System.ComponentModel.CancelEventArgs) Handles lefhkracorraddressproof.Validating
        If middlewarevariables.gblcompinfo.gblcompgroup = "" Then
            Exit Sub
        End If

        ' For non-individual entities, the address proof must not be blank. This handler adds that
        ' rule and removes it for individuals.
        If ctxtfhkraentity.Text.Trim <> "Individual" Then
            Dim bd As New ConditionValidationRule
            bd.ConditionOperator = ConditionOperator.IsNotBlank
            bd.ErrorText = "Identity Type is not valid."
            DxValidationProvider1.SetValidationRule(lefhkracorraddressproof, bd)
        Else
            DxValidationProvider1.SetValidationRule(lefhkracorraddressproof, Nothing)
        End If
        If lefhkracorraddressproof.EditValue IsNot Nothing AndAlso lefhkracorraddressproof.EditValue.ToString.Trim <> "" Then
            lefhkraPFRAddproof.EditValue = lefhkracorraddressproof.EditValue
            lefhkraPFRAddproof.Text = lefhkracorraddressproof.Text.ToString.Trim
        End If
    End Sub

    Private Sub ctxtfhkraPFRrefid_Validating(sender As System.Object, e As System.ComponentModel.CancelEventArgs) Handles ctxtfhkraPFRrefid.Validating
        Try
            If middlewarevariables.gblcompinfo.gblcompgroup = "" Then
                Exit Sub
            End If

            ' When the PFR proof type is Aadhaar Card, the PFR reference is also taken as the
            ' Aadhaar number.
            If lefhkraPFRAddproof.Text.ToString.Trim = "Aadhaar Card" Then
                ctxtfhkraadharno.Text = ctxtfhkraPFRrefid.Text
            End If
        Catch ie As Exception
            middlewarevariables.ExceptionHandling(ie, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' One handler serves the first, second and third IPV flag controls. A flag of "N" with an
    ''' empty first IPV date fills all three IPV dates with the formatted current date. This happens
    ''' only when the sender is a LookUpEdit.
    ''' </summary>
    Private Sub lefhkraipvflag_Validated(sender As System.Object, e As System.EventArgs) Handles lefhkraipvflag.Validated, leshkraipvflag.Validated, lethkraipvflag.Validated
        If middlewarevariables.gblcompinfo.gblcompgroup = "" Then
            Exit Sub
        End If

        If sender.Text = "N" Then
            ' Only the first IPV date is checked for emptiness, yet all three date pickers are
            ' overwritten.
            If ddpfhkraipvdate.Text = "" Then
                If sender.GetType.FullName = "DevExpress.XtraEditors.LookUpEdit" Then
                    ddpfhkraipvdate.DateTime = Format(middlewarevariables.gblcurdate2, "dd-MMM-yyyy")
                End If
                If sender.GetType.FullName = "DevExpress.XtraEditors.LookUpEdit" Then
                    ddpshkraipvdate.DateTime = Format(middlewarevariables.gblcurdate2, "dd-MMM-yyyy")
                End If
                If sender.GetType.FullName = "DevExpress.XtraEditors.LookUpEdit" Then
                    ddpthkraipvdt.DateTime = Format(middlewarevariables.gblcurdate2, "dd-MMM-yyyy")
                End If
            End If
        ElseIf sender.Text = "Y" Then
            ' A flag of "Y" clears the first IPV date and the IPV person, designation and
            ' organisation names. The second and third dates are left unchanged.
            ddpfhkraipvdate.Text = ""
            ctxtfhkraIPVPersonname.Text = ""
            ctxtfhkraIPVDesignation.Text = ""
            ctxtfhkraIPVOrgname.Text = ""
        End If
    End Sub

    Private Sub ddpfhkraipvdate_Validating(sender As System.Object, e As System.ComponentModel.CancelEventArgs) Handles ddpfhkraipvdate.Validating
        ' An empty date is accepted without any checks or copies. Otherwise CDate parses the text
        ' and compares it with today's date, ignoring the time.
        If ddpfhkraipvdate.Text.Equals(String.Empty) Then
            Exit Sub
        End If
        If CDate(ddpfhkraipvdate.Text) > Now.Date Then
            Dim obyMsg As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show("IPV date can not be greater than current date.", "Validation Message")
            ' Cancelling keeps focus on the field, and the date copies below are skipped.
            e.Cancel = True
            Exit Sub
        End If
        ' For login status "MF", a valid IPV date also fills the second and third IPV dates and
        ' the KYC declaration date. For "T", it fills only the declaration date.
        If middlewarevariables.gblloginstatus(16) = "MF" Then
            ddpshkraipvdate.DateTime = ddpfhkraipvdate.DateTime
            ddpthkraipvdt.DateTime = ddpfhkraipvdate.DateTime
            ddpkycDeclarationDate.DateTime = ddpfhkraipvdate.DateTime
        End If

        If middlewarevariables.gblloginstatus(16) = "T" Then
            ddpkycDeclarationDate.DateTime = ddpfhkraipvdate.DateTime
        End If

    End Sub
End Class
