' Checks that the required fields on the client master screen are filled, and for the first blank
' one it finds it shows a message and returns False. For a named tab or group, a field is required
' when its validation rule carries the blank-value error text. For CDSL, NSDL or LD, a field is
' required when its row in tblcolumns is flagged mandatory for the current company. Every check
' reads the editors on FrmClientMaster_New's user controls directly, so those controls must
' already be loaded and filled. Option Compare Text makes each = comparison of strings here ignore
' case, including the tab names, the error text and the control names.
Option Compare Text
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports Oracle.ManagedDataAccess.Client
Imports Oracle.ManagedDataAccess.Types

Imports System.Security.Cryptography

Partial Module generalmodule
    ''' <summary>
    ''' Takes the name of a tab, group or detail section and returns True when no required field in
    ''' it is blank. A name that matches no branch checks nothing and returns True.
    ''' </summary>
    Public Function checkmandatory_New(ByRef lctabname As String) As Boolean
        ' lo and leftrecord are typed as Object, so members such as items, control, editvalue,
        ' text and focus are resolved at run time through late binding rather than checked when
        ' compiling.
        Dim lo As Object = Nothing, lcsql As String, lcDsUserFieldInfo As String
        Dim leftrecord As Object = Nothing
        ' Holds the mandatory-field rows read in the CDSL, NSDL and LD branch. The other branches
        ' never assign it.
        Dim dsUserFieldInfo1 As DataTable

        lcDsUserFieldInfo = ""

        lcsql = ""
        ' The result starts as True. Every path that finds no blank field therefore returns True,
        ' including an unknown name and an empty or missing query result.
        checkmandatory_New = True

        ' When mcUact holds "D" (in either case, given Option Compare Text), no field is checked
        ' and the result stays True.
        If mcUact = "D" Then
            Exit Function
        End If


        ' "TabGeneralInfo" or any other casing also lands here, because of Option Compare Text.
        If lctabname = "tabgeneralinfo" Then

            ' Walks each layout group found in the tab's Items, then that group's own items. Only
            ' layout items sitting directly in such a group are examined.
            For Each lo In FrmClientMaster_New.loUsrGenInfo.tabgeneralinfo.Items
                If TypeOf lo Is DevExpress.XtraLayout.LayoutControlGroup Then
                    For Each leftrecord In lo.items
                        If TypeOf leftrecord Is DevExpress.XtraLayout.LayoutControlItem Then
                            If TypeOf leftrecord.control Is DevExpress.XtraEditors.TextEdit Or TypeOf leftrecord.control Is DevExpress.XtraEditors.DateEdit Or TypeOf leftrecord.control Is DevExpress.XtraEditors.LookUpEdit Then
                                ' The empty Then lets text and date editors go on to the check,
                                ' while Continue For passes lookups over on this tab.
                                If Not TypeOf leftrecord.control Is DevExpress.XtraEditors.LookUpEdit Then
                                Else
                                    Continue For
                                End If
                                ' Any exception raised while checking one control is swallowed by
                                ' the empty Catch. That control is passed over, and the loop moves
                                ' on to the next item.
                                Try
                                    ' When the provider holds no rule for the control, the call
                                    ' returns Nothing and ToString throws. The Catch below absorbs
                                    ' that, so only controls that carry a rule reach the next
                                    ' test.
                                    If (FrmClientMaster_New.loUsrGenInfo.DxValidationProvider1.GetValidationRule(leftrecord.control)).ToString.Trim <> "Nothing" Or (FrmClientMaster_New.loUsrGenInfo.DxValidationProvider1.GetValidationRule(leftrecord.control)).ToString.Trim <> "" Then
                                        ' A rule counts as mandatory only when its error text is
                                        ' exactly this sentence, compared without regard to case.
                                        ' Rules with any other text are ignored here.
                                        If FrmClientMaster_New.loUsrGenInfo.DxValidationProvider1.GetValidationRule(leftrecord.control).ErrorText.ToString = "This value can not be left blank" Then
                                            ' This tab reads EditValue, and an editor whose
                                            ' EditValue is Nothing counts as blank. The other
                                            ' tabs read Text instead.
                                            If leftrecord.control.editvalue Is Nothing OrElse leftrecord.control.editvalue.ToString.Trim = "" Then
                                                ' The message is built from the layout item's own
                                                ' caption, so it names the field as the user sees it
                                                ' on screen.
                                                DevExpress.XtraEditors.XtraMessageBox.Show(leftrecord.text.trim & " can not be left blank")
                                                ' Moving focus to the empty editor puts the user on
                                                ' the field to fill. Returning False straight away
                                                ' means only the first blank field, in layout order,
                                                ' is reported.
                                                leftrecord.control.focus()
                                                checkmandatory_New = False
                                                Exit Function
                                            End If
                                        End If
                                    End If
                                Catch ex As Exception
                                End Try
                            End If
                        End If
                    Next
                End If
            Next
        ElseIf lctabname = "tabldbasicdetailsI" Then

            ' Same walk as the general info tab, but over the LD basic details tab and its
            ' validation provider. Lookups are again skipped.
            For Each lo In FrmClientMaster_New.loUsrLDDetails.tabldbasicdetailsI.Items
                If TypeOf lo Is DevExpress.XtraLayout.LayoutControlGroup Then
                    For Each leftrecord In lo.items
                        If TypeOf leftrecord Is DevExpress.XtraLayout.LayoutControlItem Then
                            If TypeOf leftrecord.control Is DevExpress.XtraEditors.TextEdit Or TypeOf leftrecord.control Is DevExpress.XtraEditors.DateEdit Or TypeOf leftrecord.control Is DevExpress.XtraEditors.LookUpEdit Then
                                If Not TypeOf leftrecord.control Is DevExpress.XtraEditors.LookUpEdit Then
                                Else
                                    Continue For
                                End If
                                Try
                                    If (FrmClientMaster_New.loUsrLDDetails.DxValidationProvider1.GetValidationRule(leftrecord.control)).ToString.Trim <> "Nothing" Or (FrmClientMaster_New.loUsrLDDetails.DxValidationProvider1.GetValidationRule(leftrecord.control)).ToString.Trim <> "" Then
                                        If FrmClientMaster_New.loUsrLDDetails.DxValidationProvider1.GetValidationRule(leftrecord.control).ErrorText.ToString = "This value can not be left blank" Then
                                            ' Here the blank test reads Text after trimming. A
                                            ' field holding only spaces, such as "   ", trims to
                                            ' "" and is reported as blank.
                                            If leftrecord.control.text.ToString.Trim = "" Then
                                                ' On the first blank field, the message uses the
                                                ' layout item's caption. Focus then moves to the
                                                ' editor and the function returns False, leaving
                                                ' later fields unchecked.
                                                DevExpress.XtraEditors.XtraMessageBox.Show(leftrecord.text.trim & " can not be left blank")
                                                leftrecord.control.focus()
                                                checkmandatory_New = False
                                                Exit Function
                                            End If
                                        End If
                                    End If
                                Catch ex As Exception
                                End Try
                            End If
                        End If
                    Next
                End If
            Next
        ElseIf lctabname = "tabcdslguardianandpoadetails" Then

            ' Guardian and POA tab of the CDSL details: same walk, rule test and Text-based blank
            ' test as the LD basic details tab, using the CDSL provider.
            For Each lo In FrmClientMaster_New.loUsrCDSLDetails.tabcdslguardianandpoadetails.Items
                If TypeOf lo Is DevExpress.XtraLayout.LayoutControlGroup Then
                    For Each leftrecord In lo.items
                        If TypeOf leftrecord Is DevExpress.XtraLayout.LayoutControlItem Then
                            If TypeOf leftrecord.control Is DevExpress.XtraEditors.TextEdit Or TypeOf leftrecord.control Is DevExpress.XtraEditors.DateEdit Or TypeOf leftrecord.control Is DevExpress.XtraEditors.LookUpEdit Then
                                If Not TypeOf leftrecord.control Is DevExpress.XtraEditors.LookUpEdit Then
                                Else
                                    Continue For
                                End If
                                Try
                                    If (FrmClientMaster_New.loUsrCDSLDetails.DxValidationProvider1.GetValidationRule(leftrecord.control)).ToString.Trim <> "Nothing" Or (FrmClientMaster_New.loUsrCDSLDetails.DxValidationProvider1.GetValidationRule(leftrecord.control)).ToString.Trim <> "" Then
                                        If FrmClientMaster_New.loUsrCDSLDetails.DxValidationProvider1.GetValidationRule(leftrecord.control).ErrorText.ToString = "This value can not be left blank" Then
                                            If leftrecord.control.text.ToString.Trim = "" Then
                                                ' As on the other tabs, only the first blank field
                                                ' is reported, after its editor receives focus.
                                                DevExpress.XtraEditors.XtraMessageBox.Show(leftrecord.text.trim & " can not be left blank")
                                                leftrecord.control.focus()
                                                checkmandatory_New = False
                                                Exit Function
                                            End If
                                        End If
                                    End If
                                Catch ex As Exception

                                End Try
                            End If
                        End If
                    Next
                End If
            Next

        ElseIf lctabname = "tabcdslmandatoryinformation" Then

            ' Unlike the tabs above, this branch has no step that skips lookups before the rule
            ' test.
            For Each lo In FrmClientMaster_New.loUsrCDSLDetails.tabcdslmandatoryinformation.Items
                If TypeOf lo Is DevExpress.XtraLayout.LayoutControlGroup Then
                    For Each leftrecord In lo.items
                        If TypeOf leftrecord Is DevExpress.XtraLayout.LayoutControlItem Then
                            If TypeOf leftrecord.control Is DevExpress.XtraEditors.TextEdit Or TypeOf leftrecord.control Is DevExpress.XtraEditors.DateEdit Then
                                Try
                                    ' Same rule and error-text test as the other tabs, against the
                                    ' CDSL provider.
                                    If (FrmClientMaster_New.loUsrCDSLDetails.DxValidationProvider1.GetValidationRule(leftrecord.control)).ToString.Trim <> "Nothing" Or (FrmClientMaster_New.loUsrCDSLDetails.DxValidationProvider1.GetValidationRule(leftrecord.control)).ToString.Trim <> "" Then
                                        If FrmClientMaster_New.loUsrCDSLDetails.DxValidationProvider1.GetValidationRule(leftrecord.control).ErrorText.ToString = "This value can not be left blank" Then
                                            ' A blank or whitespace-only Text marks the field as
                                            ' unfilled.
                                            If leftrecord.control.text.ToString.Trim = "" Then
                                                ' The message names the field, focus moves to it,
                                                ' and False is returned at once.
                                                DevExpress.XtraEditors.XtraMessageBox.Show(leftrecord.text.trim & " can not be left blank")
                                                leftrecord.control.focus()
                                                checkmandatory_New = False
                                                Exit Function
                                            End If
                                        End If
                                    End If
                                Catch ex As Exception
                                End Try
                            ElseIf TypeOf leftrecord.control Is DevExpress.XtraEditors.LookUpEdit Then
                                Try
                                    If (FrmClientMaster_New.loUsrCDSLDetails.DxValidationProvider1.GetValidationRule(leftrecord.control)).ToString.Trim <> "Nothing" Or (FrmClientMaster_New.loUsrCDSLDetails.DxValidationProvider1.GetValidationRule(leftrecord.control)).ToString.Trim <> "" Then
                                        If FrmClientMaster_New.loUsrCDSLDetails.DxValidationProvider1.GetValidationRule(leftrecord.control).ErrorText.ToString = "This value can not be left blank" Then
                                            If leftrecord.control.editvalue.ToString.Trim = "" Then
                                                DevExpress.XtraEditors.XtraMessageBox.Show(leftrecord.text.trim & " can not be left blank")
                                                leftrecord.control.focus()
                                                checkmandatory_New = False
                                                Exit Function
                                            End If
                                        End If
                                    End If
                                Catch ex As Exception
                                End Try
                            End If
                        End If
                    Next
                End If
            Next
        ElseIf lctabname = "grpCDSLPermenantforeigndetails" Then

            ' Here the walk starts from a layout group rather than a tab, so only the groups
            ' inside this group, and their direct items, are searched. Lookups are skipped.
            For Each lo In FrmClientMaster_New.loUsrCDSLDetails.grpCDSLPermenantforeigndetails.Items
                If TypeOf lo Is DevExpress.XtraLayout.LayoutControlGroup Then
                    For Each leftrecord In lo.items
                        If TypeOf leftrecord Is DevExpress.XtraLayout.LayoutControlItem Then
                            If TypeOf leftrecord.control Is DevExpress.XtraEditors.TextEdit Or TypeOf leftrecord.control Is DevExpress.XtraEditors.DateEdit Or TypeOf leftrecord.control Is DevExpress.XtraEditors.LookUpEdit Then
                                If Not TypeOf leftrecord.control Is DevExpress.XtraEditors.LookUpEdit Then
                                Else
                                    Continue For
                                End If
                                Try
                                    If (FrmClientMaster_New.loUsrCDSLDetails.DxValidationProvider1.GetValidationRule(leftrecord.control)).ToString.Trim <> "Nothing" Or (FrmClientMaster_New.loUsrCDSLDetails.DxValidationProvider1.GetValidationRule(leftrecord.control)).ToString.Trim <> "" Then
                                        If FrmClientMaster_New.loUsrCDSLDetails.DxValidationProvider1.GetValidationRule(leftrecord.control).ErrorText.ToString = "This value can not be left blank" Then
                                            ' Text is trimmed before the test, so spaces alone do
                                            ' not count as a value.
                                            If leftrecord.control.text.ToString.Trim = "" Then
                                                DevExpress.XtraEditors.XtraMessageBox.Show(leftrecord.text.trim & " can not be left blank")
                                                leftrecord.control.focus()
                                                checkmandatory_New = False
                                                Exit Function
                                            End If

                                        End If
                                    End If
                                Catch ex As Exception
                                End Try
                            End If
                        End If
                    Next
                End If
            Next
        ElseIf lctabname = "tabnsdlprimarydetails" Then

            ' NSDL primary details tab: checked the same way as the CDSL mandatory information
            ' tab, using the NSDL provider.
            For Each lo In FrmClientMaster_New.loUsrNSDLDetails.tabnsdlprimarydetails.Items
                If TypeOf lo Is DevExpress.XtraLayout.LayoutControlGroup Then
                    For Each leftrecord In lo.items
                        If TypeOf leftrecord Is DevExpress.XtraLayout.LayoutControlItem Then
                            If TypeOf leftrecord.control Is DevExpress.XtraEditors.TextEdit Or TypeOf leftrecord.control Is DevExpress.XtraEditors.DateEdit Then
                                Try
                                    If (FrmClientMaster_New.loUsrNSDLDetails.DxValidationProvider1.GetValidationRule(leftrecord.control)).ToString.Trim <> "Nothing" Or (FrmClientMaster_New.loUsrNSDLDetails.DxValidationProvider1.GetValidationRule(leftrecord.control)).ToString.Trim <> "" Then
                                        If FrmClientMaster_New.loUsrNSDLDetails.DxValidationProvider1.GetValidationRule(leftrecord.control).ErrorText.ToString = "This value can not be left blank" Then
                                            ' A blank Text here reports the field, focuses it and
                                            ' returns False.
                                            If leftrecord.control.text.ToString.Trim = "" Then
                                                DevExpress.XtraEditors.XtraMessageBox.Show(leftrecord.text.trim & " can not be left blank")
                                                leftrecord.control.focus()
                                                checkmandatory_New = False
                                                Exit Function
                                            End If
                                        End If
                                    End If
                                Catch ex As Exception
                                End Try
                            ElseIf TypeOf leftrecord.control Is DevExpress.XtraEditors.LookUpEdit Then
                                Try
                                    If (FrmClientMaster_New.loUsrNSDLDetails.DxValidationProvider1.GetValidationRule(leftrecord.control)).ToString.Trim <> "Nothing" Or (FrmClientMaster_New.loUsrNSDLDetails.DxValidationProvider1.GetValidationRule(leftrecord.control)).ToString.Trim <> "" Then
                                        If FrmClientMaster_New.loUsrNSDLDetails.DxValidationProvider1.GetValidationRule(leftrecord.control).ErrorText.ToString = "This value can not be left blank" Then
                                            If leftrecord.control.editvalue.ToString.Trim = "" Then
                                                DevExpress.XtraEditors.XtraMessageBox.Show(leftrecord.text.trim & " can not be left blank")
                                                leftrecord.control.focus()
                                                checkmandatory_New = False
                                                Exit Function
                                            End If
                                        End If
                                    End If
                                Catch ex As Exception
                                End Try
                            End If
                        End If
                    Next
                End If
            Next

        ElseIf lctabname = "CDSL" Or lctabname = "NSDL" Or lctabname = "LD" Then
            ' The three section names take their required fields from the tblcolumns table instead
            ' of from validation rules on the editors.
            lcsql = ""

            lcsql = lcsql & "Select ccontrolcaption,cprogramselected,CCONTROLNAME,ncolumnindex,CMANDATORY from tblcolumns "
            ' By this point lctabname can only be CDSL, NSDL or LD in some casing, and it is
            ' placed into the SQL text as is.
            lcsql = lcsql & "where cprogramselected = '" & lctabname & "' "
            lcsql = lcsql & "and upper(coperator) = 'ZENSATRO'  "
            ' The company code from gCompanyinfo(16) has each single quote doubled so it stays
            ' inside its literal. The & "" turns a Nothing entry into an empty string first. Rows
            ' under code '0000' are read alongside the current company's own rows.
            lcsql = lcsql & "and CMANDATORY = 'Y'  and ccompcd in ('0000','" & Replace(gCompanyinfo(16) & "", "'", "''") & "')"


            ' The query text goes to LD_DataTable together with gcUserId, gcUserPass and
            ' gcDataString(0). A Nothing or empty table skips all three passes below, leaving the
            ' result True.
            dsUserFieldInfo1 = LD_DataTable(lcsql, gcUserId, gcUserPass, gcDataString(0), lcDsUserFieldInfo)
            If Not dsUserFieldInfo1 Is Nothing Then
                If dsUserFieldInfo1.Rows.Count > 0 Then
                    ' First pass: each mandatory row is looked up among the items of the LD
                    ' layout, before any row is tried against the NSDL or CDSL layouts. With row A
                    ' naming a control in the NSDL layout and row B naming one in the LD layout, B
                    ' is reported first.
                    For lnCntr As Integer = 0 To dsUserFieldInfo1.Rows.Count - 1
                        ' CCONTROLNAME is trimmed so that padding in the stored value does not
                        ' stop it matching the editor's Name.
                        Dim lcFieldName As String = dsUserFieldInfo1.Rows(lnCntr).Item("CCONTROLNAME").ToString.Trim

                        For Each leftrecord In FrmClientMaster_New.loUsrLDDetails.LayoutControl1.Items
                            ' Only items whose typename is "LayoutControlItem" are compared by
                            ' control name. Other entries in the collection are passed over.
                            If leftrecord.typename = "LayoutControlItem" Then
                                ' The name comparison ignores case. Each pass takes every row,
                                ' whichever of CDSL, NSDL or LD was asked for, so a row applies in
                                ' any of the three layouts where a control of that name exists.
                                If leftrecord.control.name = lcFieldName Then
                                    Try
                                        ' Lookups are judged by EditValue and other editors by
                                        ' Text. An EditValue of Nothing counts as blank.
                                        If leftrecord.control.GetType().Name = "LookUpEdit" Then
                                            If leftrecord.control.editvalue Is Nothing OrElse leftrecord.control.editvalue.ToString.Trim = "" Then
                                                ' This message takes its caption from the table row
                                                ' rather than from the layout item and shows a fixed
                                                ' title. Unlike the tab checks, focus is not moved
                                                ' to the field.
                                                DevExpress.XtraEditors.XtraMessageBox.Show(dsUserFieldInfo1.Rows(lnCntr).Item("CCONTROLCAPTION").ToString.Trim & " can not left blank ", "ZENSATRO: Setmandatory")
                                                checkmandatory_New = False
                                                Exit Function
                                            End If
                                        Else
                                            ' Non-lookup editors are judged by trimmed Text, so
                                            ' whitespace alone counts as blank.
                                            If leftrecord.control.Text.ToString.Trim = "" Then
                                                DevExpress.XtraEditors.XtraMessageBox.Show(dsUserFieldInfo1.Rows(lnCntr).Item("CCONTROLCAPTION").ToString.Trim & " can not left blank ", "ZENSATRO: Setmandatory")
                                                checkmandatory_New = False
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


            ' Second pass: the same rows are matched against the NSDL layout, and again the first
            ' blank field ends the check with False.
            If Not dsUserFieldInfo1 Is Nothing Then
                If dsUserFieldInfo1.Rows.Count > 0 Then
                    For lnCntr As Integer = 0 To dsUserFieldInfo1.Rows.Count - 1
                        Dim lcFieldName As String = dsUserFieldInfo1.Rows(lnCntr).Item("CCONTROLNAME").ToString.Trim

                        For Each leftrecord In FrmClientMaster_New.loUsrNSDLDetails.LayoutControl1.Items
                            If leftrecord.typename = "LayoutControlItem" Then
                                If leftrecord.control.name = lcFieldName Then
                                    Try
                                        If leftrecord.control.GetType().Name = "LookUpEdit" Then
                                            ' As in the LD pass, a lookup with no EditValue, or
                                            ' one that trims to "", is blank.
                                            If leftrecord.control.editvalue Is Nothing OrElse leftrecord.control.editvalue.ToString.Trim = "" Then
                                                DevExpress.XtraEditors.XtraMessageBox.Show(dsUserFieldInfo1.Rows(lnCntr).Item("CCONTROLCAPTION").ToString.Trim & " can not left blank ", "ZENSATRO: Setmandatory")
                                                checkmandatory_New = False
                                                Exit Function
                                            End If
                                        Else
                                            ' Other editors in the NSDL layout are judged by their
                                            ' trimmed Text.
                                            If leftrecord.control.Text.ToString.Trim = "" Then
                                                DevExpress.XtraEditors.XtraMessageBox.Show(dsUserFieldInfo1.Rows(lnCntr).Item("CCONTROLCAPTION").ToString.Trim & " can not left blank ", "ZENSATRO: Setmandatory")
                                                checkmandatory_New = False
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


            ' Third pass: the same rows are matched against the CDSL layout. It runs only when
            ' neither earlier pass found a blank field.
            If Not dsUserFieldInfo1 Is Nothing Then
                If dsUserFieldInfo1.Rows.Count > 0 Then
                    For lnCntr As Integer = 0 To dsUserFieldInfo1.Rows.Count - 1
                        Dim lcFieldName As String = dsUserFieldInfo1.Rows(lnCntr).Item("CCONTROLNAME").ToString.Trim

                        For Each leftrecord In FrmClientMaster_New.loUsrCDSLDetails.LayoutControl1.Items
                            If leftrecord.typename = "LayoutControlItem" Then
                                If leftrecord.control.name = lcFieldName Then
                                    Try
                                        If leftrecord.control.GetType().Name = "LookUpEdit" Then
                                            ' A lookup here is reported when its EditValue is
                                            ' Nothing or trims to an empty string.
                                            If leftrecord.control.editvalue Is Nothing OrElse leftrecord.control.editvalue.ToString.Trim = "" Then
                                                DevExpress.XtraEditors.XtraMessageBox.Show(dsUserFieldInfo1.Rows(lnCntr).Item("CCONTROLCAPTION").ToString.Trim & " can not left blank ", "ZENSATRO: Setmandatory")
                                                checkmandatory_New = False
                                                Exit Function
                                            End If
                                        Else
                                            ' A non-lookup editor is reported when its trimmed
                                            ' Text is empty. If no row finds a blank field in any
                                            ' of the three layouts, the result stays True.
                                            If leftrecord.control.Text.ToString.Trim = "" Then
                                                DevExpress.XtraEditors.XtraMessageBox.Show(dsUserFieldInfo1.Rows(lnCntr).Item("CCONTROLCAPTION").ToString.Trim & " can not left blank ", "ZENSATRO: Setmandatory")
                                                checkmandatory_New = False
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

    End Function

End Module
