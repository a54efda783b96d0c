' Checks that the required editors on one client-entry tab are filled in before the caller goes
' on, and returns False at the first empty one it finds. For most tab codes it walks the layout
' groups of one panel on frmClientEntry. It asks that panel's DxValidationProvider1 whether each
' editor has a rule whose error text marks it as mandatory. For the TR, QR and VR codes it instead
' fetches a list of required fields from the database, then looks for matching controls on three
' panels in turn. It shows a message only for the first empty field, and the text comparisons
' below are case-insensitive because of Option Compare Text.
Option Compare Text
Imports WindowsApplication1
Imports DevExpress.XtraEditors
Imports CCMService
Namespace Global.A
Partial Module c7f04194d4a9fa2e68032f4981205acf0
    ''' <summary>
    ''' The result starts as True and turns False only just before an Exit Function, so the caller
    ''' gets False exactly when a message has been shown. psTabCode is only read here, never
    ''' assigned, and it picks one branch of the If/ElseIf chain. For example, "gi" selects the GI
    ''' branch as well as "GI" does, while an unknown code such as "XX" matches no branch and
    ''' returns True.
    ''' </summary>
    Public Function ValidateMandatoryFields(ByRef psTabCode As String) As Boolean

        ' Both loop variables are Object, so every member used on them (Items, Control,
        ' Properties, Name, EditValue, Tag) is resolved late at run time. A member missing from
        ' the actual object throws at that point.
        Dim leEnumControls As Object
        Dim ldFoundControl As Object
        ' Holds the required-field rows for the TR, QR and VR branch, and is reused by all three
        ' panel passes in that branch.
        Dim loDatatable As DataTable
        ' Built up piece by piece in the TR, QR and VR branch, and encrypted in place when
        ' liSaveClientLevel is 1 before it is passed to sGFetch_ResultSet.
        Dim lsDynVolsql As String = ""
        ' Only handed to sGFetch_ResultSet, and not read afterwards in this method.
        Dim lsMsgOut As String = ""
        ' Setting the default to True means every path that finishes without an Exit Function
        ' reports the tab as valid.
        ValidateMandatoryFields = True
        ' When gs_Entry_Mode is empty, no tab is checked and the function returns True at once.
        If gs_Entry_Mode <> "" Then
            ' With Option Compare Text, this comparison and every other string comparison in this
            ' method ignore case.
            If psTabCode = "GI" Then

                ' Only top-level items that are LayoutControlGroups are opened. The inner loop
                ' looks only at their direct LayoutControlItems, so an editor inside a group
                ' nested in another group is not visited.
                For Each ldFoundControl In frmClientEntry.loUsrGenInfo.tabgeneralinfo.Items
                    If TypeOf (ldFoundControl) Is DevExpress.XtraLayout.LayoutControlGroup Then
                        For Each leEnumControls In ldFoundControl.Items
                            If TypeOf (leEnumControls) Is DevExpress.XtraLayout.LayoutControlItem Then
                                ' Only TextEdit, DateEdit and LookUpEdit controls go on to the
                                ' rule check. Any other editor in the group is ignored.
                                If TypeOf (leEnumControls.Control) Is DevExpress.XtraEditors.TextEdit Or TypeOf (leEnumControls.Control) Is DevExpress.XtraEditors.DateEdit Or TypeOf (leEnumControls.Control) Is DevExpress.XtraEditors.LookUpEdit Then

                                    ' On this tab a LookUpEdit lands in an empty branch, so
                                    ' lookups are never tested for a value here.
                                    If TypeOf (leEnumControls.Control) Is DevExpress.XtraEditors.LookUpEdit Then

                                    Else
                                        ' Any exception while reading the rule or the value is
                                        ' swallowed, and the control is passed over as if filled.
                                        ' This covers a control with no rule in
                                        ' DxValidationProvider1.
                                        Try

                                            If frmClientEntry.loUsrGenInfo.DxValidationProvider1.GetValidationRule(leEnumControls.Control).ToString.Trim <> "System.Windows.Forms.RequiredFieldValidationRule" Or frmClientEntry.loUsrGenInfo.DxValidationProvider1.GetValidationRule(leEnumControls.Control).ToString.Trim <> "" Then
                                                ' A control counts as mandatory only when its rule's
                                                ' error text matches this phrase, compared without
                                                ' regard to case. A rule with any other wording is
                                                ' not enforced by this method.
                                                If frmClientEntry.loUsrGenInfo.DxValidationProvider1.GetValidationRule(leEnumControls.Control).ErrorText.ToString = "This value is mandatory" Then
                                                    ' Convert.ToString turns Nothing into an empty
                                                    ' string. So an EditValue of Nothing, "" or "   "
                                                    ' all trim to "" and are reported as missing, while
                                                    ' a value of 0 becomes "0" and passes.
                                                    If Convert.ToString(leEnumControls.Control.EditValue).Trim = "" Then
                                                        ' The message names the field by the layout item's
                                                        ' customization text, not by the control's name.
                                                        XtraMessageBox.Show(leEnumControls.Properties.CustomizationFormText & " is Mandatory")
                                                        ' Focus goes to the empty editor before the method
                                                        ' exits, so the user lands on the field to fill.
                                                        ' Only this first empty field is reported, and later
                                                        ' ones stay unchecked until the next call.
                                                        leEnumControls.Control.Focus()
                                                        ValidateMandatoryFields = False
                                                        Exit Function
                                                    End If

                                                End If
                                            End If
                                        Catch ex As Exception

                                        End Try

                                    End If

                                End If
                            End If
                        Next

                    End If

                Next

            ElseIf psTabCode = "LD" Then
                ' Runs the same scan as the GI branch, over the LD panel's tab and with that
                ' panel's own DxValidationProvider1. A rule set on a different panel's provider is
                ' not seen here.
                For Each ldFoundControl In frmClientEntry.loUsrLDDetails.tabldbasicdetailsI.Items
                    If TypeOf (ldFoundControl) Is DevExpress.XtraLayout.LayoutControlGroup Then
                        For Each leEnumControls In ldFoundControl.Items
                            If TypeOf (leEnumControls) Is DevExpress.XtraLayout.LayoutControlItem Then
                                If TypeOf (leEnumControls.Control) Is DevExpress.XtraEditors.TextEdit Or TypeOf (leEnumControls.Control) Is DevExpress.XtraEditors.DateEdit Or TypeOf (leEnumControls.Control) Is DevExpress.XtraEditors.LookUpEdit Then

                                    ' LookUpEdits on this tab are skipped in the same way as in
                                    ' the GI branch.
                                    If TypeOf (leEnumControls.Control) Is DevExpress.XtraEditors.LookUpEdit Then

                                    Else
                                        ' Exceptions are swallowed in the same way as in the GI
                                        ' branch, so a control without a rule is treated as
                                        ' filled.
                                        Try

                                            If frmClientEntry.loUsrLDDetails.DxValidationProvider1.GetValidationRule(leEnumControls.Control).ToString.Trim <> "System.Windows.Forms.RequiredFieldValidationRule" Or frmClientEntry.loUsrLDDetails.DxValidationProvider1.GetValidationRule(leEnumControls.Control).ToString.Trim <> "" Then
                                                If frmClientEntry.loUsrLDDetails.DxValidationProvider1.GetValidationRule(leEnumControls.Control).ErrorText.ToString = "This value is mandatory" Then
                                                    If Convert.ToString(leEnumControls.Control.EditValue).Trim = "" Then
                                                        XtraMessageBox.Show(leEnumControls.Properties.CustomizationFormText & " is Mandatory")
                                                        leEnumControls.Control.Focus()
                                                        ValidateMandatoryFields = False
                                                        Exit Function
                                                    End If

                                                End If
                                            End If
                                        Catch ex As Exception

                                        End Try

                                    End If

                                End If
                            End If
                        Next

                    End If

                Next

            ElseIf psTabCode = "DL" Then
                ' Scans the CDSL panel's guardian and POA tab, with the same type filter and
                ' lookup skip as the GI branch.
                For Each ldFoundControl In frmClientEntry.loUsrCDSLDetails.tabcdslguardianandpoadetails.Items
                    If TypeOf (ldFoundControl) Is DevExpress.XtraLayout.LayoutControlGroup Then
                        For Each leEnumControls In ldFoundControl.Items
                            If TypeOf (leEnumControls) Is DevExpress.XtraLayout.LayoutControlItem Then
                                If TypeOf (leEnumControls.Control) Is DevExpress.XtraEditors.TextEdit Or TypeOf (leEnumControls.Control) Is DevExpress.XtraEditors.DateEdit Or TypeOf (leEnumControls.Control) Is DevExpress.XtraEditors.LookUpEdit Then

                                    If TypeOf (leEnumControls.Control) Is DevExpress.XtraEditors.LookUpEdit Then

                                    Else
                                        Try

                                            ' The CDSL panel's provider is asked for the rule. The
                                            ' DL, MI and FD branches all share this one provider.
                                            If frmClientEntry.loUsrCDSLDetails.DxValidationProvider1.GetValidationRule(leEnumControls.Control).ToString.Trim <> "System.Windows.Forms.RequiredFieldValidationRule" Or frmClientEntry.loUsrCDSLDetails.DxValidationProvider1.GetValidationRule(leEnumControls.Control).ToString.Trim <> "" Then
                                                If frmClientEntry.loUsrCDSLDetails.DxValidationProvider1.GetValidationRule(leEnumControls.Control).ErrorText.ToString = "This value is mandatory" Then
                                                    If Convert.ToString(leEnumControls.Control.EditValue).Trim = "" Then
                                                        XtraMessageBox.Show(leEnumControls.Properties.CustomizationFormText & " is Mandatory")
                                                        leEnumControls.Control.Focus()
                                                        ValidateMandatoryFields = False
                                                        Exit Function
                                                    End If

                                                End If
                                            End If
                                        Catch ex As Exception

                                        End Try

                                    End If

                                End If
                            End If
                        Next

                    End If

                Next

            ElseIf psTabCode = "MI" Then
                ' This CDSL tab differs from the ones above: LookUpEdits are tested too, through
                ' the Else branch below instead of being skipped.
                For Each ldFoundControl In frmClientEntry.loUsrCDSLDetails.tabcdslmandatoryinformation.Items
                    If TypeOf (ldFoundControl) Is DevExpress.XtraLayout.LayoutControlGroup Then
                        For Each leEnumControls In ldFoundControl.Items
                            If TypeOf (leEnumControls) Is DevExpress.XtraLayout.LayoutControlItem Then
                                ' TextEdit and DateEdit values are read through Convert.ToString,
                                ' so Nothing counts as empty, just as in the GI branch.
                                If TypeOf (leEnumControls.Control) Is DevExpress.XtraEditors.TextEdit Or TypeOf (leEnumControls.Control) Is DevExpress.XtraEditors.DateEdit Then

                                    Try

                                        If frmClientEntry.loUsrCDSLDetails.DxValidationProvider1.GetValidationRule(leEnumControls.Control).ToString.Trim <> "System.Windows.Forms.RequiredFieldValidationRule" Or frmClientEntry.loUsrCDSLDetails.DxValidationProvider1.GetValidationRule(leEnumControls.Control).ToString.Trim <> "" Then
                                            If frmClientEntry.loUsrCDSLDetails.DxValidationProvider1.GetValidationRule(leEnumControls.Control).ErrorText.ToString = "This value is mandatory" Then
                                                If Convert.ToString(leEnumControls.Control.EditValue).Trim = "" Then
                                                    XtraMessageBox.Show(leEnumControls.Properties.CustomizationFormText & " is Mandatory")
                                                    leEnumControls.Control.Focus()
                                                    ValidateMandatoryFields = False
                                                    Exit Function
                                                End If

                                            End If
                                        End If
                                    Catch ex As Exception

                                    End Try

                                Else
                                    ' The Else branch is reached only by controls that did not
                                    ' pass the TextEdit/DateEdit test. Of those, only a LookUpEdit
                                    ' is checked for a rule.
                                    If TypeOf (leEnumControls.Control) Is DevExpress.XtraEditors.LookUpEdit Then
                                        Try
                                            If frmClientEntry.loUsrCDSLDetails.DxValidationProvider1.GetValidationRule(leEnumControls.Control).ToString.Trim <> "System.Windows.Forms.RequiredFieldValidationRule" Or frmClientEntry.loUsrCDSLDetails.DxValidationProvider1.GetValidationRule(leEnumControls.Control).ToString.Trim <> "" Then
                                                If frmClientEntry.loUsrCDSLDetails.DxValidationProvider1.GetValidationRule(leEnumControls.Control).ErrorText.ToString = "This value is mandatory" Then
                                                    ' EditValue.ToString is called directly. A control
                                                    ' with EditValue Nothing reaching this line throws,
                                                    ' the Catch below swallows it, and the control is
                                                    ' passed over as filled rather than reported.
                                                    If leEnumControls.Control.EditValue.ToString.Trim = "" Then
                                                        ' The message, focus move and False result work the
                                                        ' same way as for text editors, so the user is taken
                                                        ' to the empty lookup.
                                                        XtraMessageBox.Show(leEnumControls.Properties.CustomizationFormText & " is Mandatory")
                                                        leEnumControls.Control.Focus()
                                                        ValidateMandatoryFields = False
                                                        Exit Function
                                                    End If

                                                End If
                                            End If
                                        Catch ex As Exception

                                        End Try

                                    End If
                                End If
                            End If
                        Next

                    End If

                Next

            ElseIf psTabCode = "FD" Then
                ' The target here is a single layout group on the CDSL panel, not a tab page. Its
                ' child groups are walked in the same way, and LookUpEdits are skipped as in the
                ' GI branch.
                For Each ldFoundControl In frmClientEntry.loUsrCDSLDetails.grpCDSLPermenantforeigndetails.Items
                    If TypeOf (ldFoundControl) Is DevExpress.XtraLayout.LayoutControlGroup Then
                        For Each leEnumControls In ldFoundControl.Items
                            If TypeOf (leEnumControls) Is DevExpress.XtraLayout.LayoutControlItem Then
                                If TypeOf (leEnumControls.Control) Is DevExpress.XtraEditors.TextEdit Or TypeOf (leEnumControls.Control) Is DevExpress.XtraEditors.DateEdit Or TypeOf (leEnumControls.Control) Is DevExpress.XtraEditors.LookUpEdit Then

                                    If TypeOf (leEnumControls.Control) Is DevExpress.XtraEditors.LookUpEdit Then

                                    Else
                                        Try

                                            ' The rule comes from the CDSL panel's provider again,
                                            ' because this group sits on that panel.
                                            If frmClientEntry.loUsrCDSLDetails.DxValidationProvider1.GetValidationRule(leEnumControls.Control).ToString.Trim <> "System.Windows.Forms.RequiredFieldValidationRule" Or frmClientEntry.loUsrCDSLDetails.DxValidationProvider1.GetValidationRule(leEnumControls.Control).ToString.Trim <> "" Then
                                                If frmClientEntry.loUsrCDSLDetails.DxValidationProvider1.GetValidationRule(leEnumControls.Control).ErrorText.ToString = "This value is mandatory" Then
                                                    If Convert.ToString(leEnumControls.Control.EditValue).Trim = "" Then
                                                        XtraMessageBox.Show(leEnumControls.Properties.CustomizationFormText & " is Mandatory")
                                                        leEnumControls.Control.Focus()
                                                        ValidateMandatoryFields = False
                                                        Exit Function
                                                    End If

                                                End If
                                            End If
                                        Catch ex As Exception

                                        End Try

                                    End If

                                End If
                            End If
                        Next

                    End If

                Next

            ElseIf psTabCode = "NP" Then
                ' Scans the NSDL panel's primary tab using that panel's provider. As in MI,
                ' TextEdit and DateEdit go through Convert.ToString and LookUpEdit goes through
                ' the Else branch.
                For Each ldFoundControl In frmClientEntry.loUsrNSDLDetails.tabnsdlprimarydetails.Items
                    If TypeOf (ldFoundControl) Is DevExpress.XtraLayout.LayoutControlGroup Then
                        For Each leEnumControls In ldFoundControl.Items
                            If TypeOf (leEnumControls) Is DevExpress.XtraLayout.LayoutControlItem Then
                                If TypeOf (leEnumControls.Control) Is DevExpress.XtraEditors.TextEdit Or TypeOf (leEnumControls.Control) Is DevExpress.XtraEditors.DateEdit Then

                                    Try

                                        If frmClientEntry.loUsrNSDLDetails.DxValidationProvider1.GetValidationRule(leEnumControls.Control).ToString.Trim <> "System.Windows.Forms.RequiredFieldValidationRule" Or frmClientEntry.loUsrNSDLDetails.DxValidationProvider1.GetValidationRule(leEnumControls.Control).ToString.Trim <> "" Then
                                            If frmClientEntry.loUsrNSDLDetails.DxValidationProvider1.GetValidationRule(leEnumControls.Control).ErrorText.ToString = "This value is mandatory" Then
                                                If Convert.ToString(leEnumControls.Control.EditValue).Trim = "" Then
                                                    XtraMessageBox.Show(leEnumControls.Properties.CustomizationFormText & " is Mandatory")
                                                    leEnumControls.Control.Focus()
                                                    ValidateMandatoryFields = False
                                                    Exit Function
                                                End If

                                            End If
                                        End If
                                    Catch ex As Exception

                                    End Try

                                Else
                                    ' A control that is neither a TextEdit, a DateEdit nor a
                                    ' LookUpEdit gets no check at all.
                                    If TypeOf (leEnumControls.Control) Is DevExpress.XtraEditors.LookUpEdit Then
                                        Try
                                            If frmClientEntry.loUsrNSDLDetails.DxValidationProvider1.GetValidationRule(leEnumControls.Control).ToString.Trim <> "System.Windows.Forms.RequiredFieldValidationRule" Or frmClientEntry.loUsrNSDLDetails.DxValidationProvider1.GetValidationRule(leEnumControls.Control).ToString.Trim <> "" Then
                                                If frmClientEntry.loUsrNSDLDetails.DxValidationProvider1.GetValidationRule(leEnumControls.Control).ErrorText.ToString = "This value is mandatory" Then
                                                    ' As in MI, a Nothing EditValue makes ToString throw
                                                    ' here, and the control is then passed over.
                                                    If leEnumControls.Control.EditValue.ToString.Trim = "" Then
                                                        XtraMessageBox.Show(leEnumControls.Properties.CustomizationFormText & " is Mandatory")
                                                        leEnumControls.Control.Focus()
                                                        ValidateMandatoryFields = False
                                                        Exit Function
                                                    End If

                                                End If
                                            End If
                                        Catch ex As Exception

                                        End Try

                                    End If
                                End If
                            End If
                        Next

                    End If

                Next

            ElseIf psTabCode = "TR" Or psTabCode = "QR" Or psTabCode = "VR" Then
                ' These three codes do not use validation rules. The required fields are listed by
                ' the rows that sGFetch_ResultSet returns for the command text built below.
                lsDynVolsql = ""
                lsDynVolsql = lsDynVolsql & "F"
                ' The tab code itself goes into the command text, so TR, QR and VR each ask for
                ' their own field list.
                lsDynVolsql = lsDynVolsql & ";ConnectionID=&h" & psTabCode & ";Name="
                lsDynVolsql = lsDynVolsql & ";Vol="
                ' Element 16 of ga_user_details is appended to the text. The empty strings on each
                ' side only force string concatenation.
                lsDynVolsql = lsDynVolsql & ("" & ga_user_details(16) & "")
                ' Only at client level 1 does the text get a random value, get logged and get
                ' encrypted. Any other level sends the text as built.
                If liSaveClientLevel = 1 Then
                    ' Rnd returns a value from 0 up to but not including 1. It is kept in the
                    ' shared gs_TradingReportIsran as well as being appended to the text.
                    gs_TradingReportIsran = Rnd()
                    lsDynVolsql = lsDynVolsql & ";Randval=" & gs_TradingReportIsran
                    ' The log entry is written before encryption, so it records the readable form
                    ' of the text.
                    CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.MasterEntry, "Trading and Surveilance --" & lsDynVolsql)
                    ' Encryption replaces lsDynVolsql with its encrypted form, keyed to the
                    ' client-level data type constant. This is the form passed to the fetch.
                    lsDynVolsql = CCMService.Common.CommonCryptoEngine.EncryptSql(lsDynVolsql, Constants.gs_TypeClientLevelData)
                End If

                ' The same liSaveClientLevel is passed on to sGFetch_ResultSet, along with both
                ' connections and the first entry of giInfoDatabase_Type.
                loDatatable = sGFetch_ResultSet(lsDynVolsql, gs_client_infoDBConnection, gs_LOGINUserConnection, giInfoDatabase_Type(0), lsMsgOut, liSaveClientLevel)

                ' A result of Nothing or a table with no rows skips this pass. If all three passes
                ' are skipped, the method returns True.
                If loDatatable IsNot Nothing Then
                    If loDatatable.Rows.Count > 0 Then
                        ' Rows are handled in table order, and each row scans the whole panel. So
                        ' when several fields are empty, the first row's field is reported first.
                        For lincnt As Integer = 0 To loDatatable.Rows.Count - 1

                            ' Column 1 of the row is the value that a control's Tag must equal for
                            ' that control to be checked against this row.
                            Dim lsParentName1 As String = loDatatable.Rows(lincnt).Item(1).ToString.Trim
                            ' The first pass covers the LD panel's LayoutControl1. The NSDL panel
                            ' and then the CDSL panel follow with the same rows.
                            For Each leEnumControls In frmClientEntry.loUsrLDDetails.LayoutControl1.Items
                                ' Only layout items named "D" (or "d", under Option Compare Text)
                                ' are considered. The Name and Tag reads sit outside the Try, so
                                ' an exception from them is not caught here.
                                If leEnumControls.Name = "D" Then
                                    ' The Tag is compared with the trimmed column 1 text, without
                                    ' regard to case.
                                    If leEnumControls.Control.Tag = lsParentName1 Then
                                        Try
                                            ' Controls whose run-time type name equals
                                            ' Constants.NLabel are tested through EditValue. Every
                                            ' other control is tested through EditValue converted
                                            ' with Convert.ToString. Unlike
                                            ' the tab checks, these branches show a message but do
                                            ' not move focus.
                                            If leEnumControls.Control.GetType.Name = Constants.NLabel Then
                                                If leEnumControls.Control.EditValue.ToString.Trim = "" Then
                                                    ' The field name shown comes from column 3 of the
                                                    ' row, and the dialog is captioned "Required".
                                                    XtraMessageBox.Show(loDatatable.Rows(lincnt).Item(3).ToString.Trim & " is Mandatory", "Required")
                                                    ValidateMandatoryFields = False
                                                    Exit Function
                                                End If
                                            Else
                                                ' Convert.ToString makes a Nothing EditValue count
                                                ' as empty, just as it does in the tab checks.
                                                If Convert.ToString(leEnumControls.Control.EditValue).Trim = "" Then
                                                    Dim ulbTest1 As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show(loDatatable.Rows(lincnt).Item(3).ToString.Trim & " is Mandatory", "Required")
                                                    ValidateMandatoryFields = False
                                                    Exit Function
                                                End If

                                            End If
                                        Catch ex As Exception

                                        End Try
                                    End If
                                End If
                            Next
                        Next

                    End If
                End If


                ' Second pass over the same rows, this time on the NSDL panel. It runs only if no
                ' empty field was found on the LD panel.
                If loDatatable IsNot Nothing Then
                    If loDatatable.Rows.Count > 0 Then
                        For lincnt As Integer = 0 To loDatatable.Rows.Count - 1

                            Dim lsParentName1 As String = loDatatable.Rows(lincnt).Item(1).ToString.Trim

                            ' Each row is matched again here, so a Tag value that appears on more
                            ' than one panel is checked on each of them.
                            For Each leEnumControls In frmClientEntry.loUsrNSDLDetails.LayoutControl1.Items
                                If leEnumControls.Name = "D" Then
                                    If leEnumControls.Control.Tag = lsParentName1 Then
                                        Try
                                            If leEnumControls.Control.GetType.Name = Constants.NLabel Then
                                                If leEnumControls.Control.EditValue.ToString.Trim = "" Then
                                                    ' The message wording matches the LD pass, and focus
                                                    ' is again left where it was.
                                                    XtraMessageBox.Show(loDatatable.Rows(lincnt).Item(3).ToString.Trim & " is Mandatory", "Required")
                                                    ValidateMandatoryFields = False
                                                    Exit Function
                                                End If
                                            Else
                                                If Convert.ToString(leEnumControls.Control.EditValue).Trim = "" Then
                                                    DevExpress.XtraEditors.XtraMessageBox.Show(loDatatable.Rows(lincnt).Item(3).ToString.Trim & " is Mandatory", "Required")
                                                    ValidateMandatoryFields = False
                                                    Exit Function
                                                End If

                                            End If
                                        Catch ex As Exception

                                        End Try
                                    End If
                                End If
                            Next
                        Next

                    End If
                End If

                ' Third and last pass, on the CDSL panel. Reaching the end without a match leaves
                ' the result True.
                If loDatatable IsNot Nothing Then
                    If loDatatable.Rows.Count > 0 Then
                        For lincnt As Integer = 0 To loDatatable.Rows.Count - 1

                            Dim lsParentName1 As String = loDatatable.Rows(lincnt).Item(1).ToString.Trim

                            For Each leEnumControls In frmClientEntry.loUsrCDSLDetails.LayoutControl1.Items
                                If leEnumControls.Name = "D" Then
                                    ' Controls whose Tag matches no row on any of the three panels
                                    ' are never checked in this branch.
                                    If leEnumControls.Control.Tag = lsParentName1 Then
                                        Try
                                            If leEnumControls.Control.GetType.Name = Constants.NLabel Then
                                                If leEnumControls.Control.EditValue.ToString.Trim = "" Then
                                                    Dim ulbTest1 As DialogResult = XtraMessageBox.Show(loDatatable.Rows(lincnt).Item(3).ToString.Trim & " is Mandatory", "Required")
                                                    ValidateMandatoryFields = False
                                                    Exit Function
                                                End If
                                            Else
                                                ' A blank or Nothing value ends the method with
                                                ' False after the message. The returned DialogResult
                                                ' does not change the outcome.
                                                If Convert.ToString(leEnumControls.Control.EditValue).Trim = "" Then
                                                    Dim ulbTest1 As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show(loDatatable.Rows(lincnt).Item(3).ToString.Trim & " is Mandatory", "Required")
                                                    ValidateMandatoryFields = False
                                                    Exit Function
                                                End If

                                            End If
                                        Catch ex As Exception

                                        End Try
                                    End If
                                End If
                            Next
                        Next

                    End If
                End If
            End If
        End If

    End Function
End Module
End Namespace
