' Event handlers for a client-modification panel. Three lookup editors fill their lists from
' queries the first time their handles are created. Text boxes and a grid of related persons check
' and fill in values as focus leaves them. The checks read shared state on frmClmastModification
' (mCucat, lcpannumber, CurrentFirmNumber and its data tables), and call its
' ShowAddressContactdetails to load address data while that table is still Nothing. The grid
' handlers and the branch F2 search do nothing while mCucat is empty. Failed checks show an
' XtraMessageBox and push focus back, and handlers wrapped in Try pass exceptions to
' CatchOperations.
Option Compare Text
Imports DevExpress.XtraEditors

Public Class UsrOtherDetails2

    Private Sub lelduccclientcategory_HandleCreated(ByVal sender As Object, ByVal e As System.EventArgs) Handles lelduccclientcategory.HandleCreated
        'Bind data to LookUp control right after its handle is created.
        Dim lcErrMsg As String
        Dim lcSql As String = ""
        lcErrMsg = ""
        Try
            ' Once bound, the list is not queried again for the life of the control, even when the
            ' handle is recreated.
            With CType(Me.lelduccclientcategory, DevExpress.XtraEditors.LookUpEdit)
                If .Properties.DataSource Is Nothing Then
                    ' The category table is read through the CMLDLINK database link. Trimming
                    ' before DISTINCT merges descriptions that differ only in padding into one
                    ' entry.
                    lcSql += "Select distinct trim(cucccategorydesc) AS ""CUCCCLIENTCATEGORY"" from tbllducccategory@CMLDLINK  "

                    .Properties.DataSource = ModDataCall.LD_DataTable(lcSql, gcUserId, gcUserPass, gcDataString(0), lcErrMsg).DefaultView

                    .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("CUCCCLIENTCATEGORY", 10, "UCC Category"))
                    ' Display and value members are the same column, so EditValue holds the
                    ' trimmed description text itself, which lelduccclientcategory_Validating
                    ' compares with Individual and NRI.
                    .Properties.DisplayMember = "CUCCCLIENTCATEGORY"
                    .Properties.ValueMember = "CUCCCLIENTCATEGORY"
                    .Properties.ShowPopupShadow = False
                    .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete

                End If
            End With
        Catch ex As Exception
            CatchOperations(ex)
        End Try

    End Sub
    Private Sub leStockNriCategory_HandleCreated(ByVal sender As Object, ByVal e As System.EventArgs) Handles leStockNriCategory.HandleCreated
        'Bind data to LookUp control right after its handle is created.
        Dim lcErrMsg As String
        Dim lcSql As String = ""
        lcErrMsg = ""

        ' The check below keeps the query and the column from being added again if the handle is
        ' recreated, as in the other two lookups.

        Try
            If leStockNriCategory.Properties.DataSource Is Nothing Then
                ' Each select from dual yields one row, so the list is fixed at NRO, NRE and a
                ' single-space entry that lets the user choose a blank category.
                lcSql += "SELECT 'NRO' as NRICATEGORY from dual union all select 'NRE' as NRICATEGORY from dual  union all select ' ' as NRICATEGORY from dual "


                With CType(Me.leStockNriCategory, DevExpress.XtraEditors.LookUpEdit)
                    .Properties.DataSource = ModDataCall.LD_DataTable(lcSql, gcUserId, gcUserPass, gcDataString(0), lcErrMsg).DefaultView

                    .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("NRICATEGORY", 15, "NRICATEGORY"))
                    .Properties.DisplayMember = "NRICATEGORY"
                    .Properties.ValueMember = "NRICATEGORY"
                    .Properties.ShowPopupShadow = False
                    .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                    ' With the text editor hidden the user cannot type a value and can only pick
                    ' from the popup, which Space opens and closes.
                    .Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
                    .Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)
                End With
            End If
        Catch ex As Exception
            CatchOperations(ex)
        End Try

    End Sub


    Private Sub leldinternetsoftwareprovider_HandleCreated(ByVal sender As Object, ByVal e As System.EventArgs) Handles leldinternetsoftwareprovider.HandleCreated
        'Bind data to LookUp control right after its handle is created.
        Dim lcErrMsg As String
        Dim lcSql As String = ""
        lcErrMsg = ""
        Try
            With CType(Me.leldinternetsoftwareprovider, DevExpress.XtraEditors.LookUpEdit)
                If .Properties.DataSource Is Nothing Then
                    ' For company code 0035 the union below is wrapped in an outer select, and the
                    ' matching If after it closes the parenthesis with a filter. Both conditions
                    ' must stay identical or the SQL is left unbalanced.
                    If gCompanyinfo(16) = "0035" Then
                        lcSql += "   select CINSWCODE , INTSW  from ("
                    End If
                    lcSql += "Select '1' as ""CINSWCODE"",'1-Asian-CERC' as ""INTSW"" from dual union all select '2' as ""CINSWCODE"",'2-FT FrontEnd' as INTSW  from dual union all select '3' as ""CINSWCODE"",'3-Reliable' as INTSW  from dual "
                    lcSql += "union all select '4' as ""CINSWCODE"",'4-Exchange-Next' as ""INTSW"" from dual union all select '5' as ""CINSWCODE"",'5-Omnesys' as INTSW  from dual  "
                    lcSql += "union all select '6' as ""CINSWCODE"",'6-Fasttrade' as ""INTSW"" from dual "
                    lcSql += "union all select '7' as ""CINSWCODE"",'7-Now' as ""INTSW"" from dual union all select '8' as ""CINSWCODE"",'8-Orion' as ""INTSW""  from dual "
                    lcSql += "union all select '9' as ""CINSWCODE"",'9-LD-eQuate' as ""INTSW""  from dual union all select '10' as ""CINSWCODE"",'10-Money Maker' as ""INTSW""  from dual "
                    lcSql += "union all select '11' as ""CINSWCODE"",'11-Bolt On WEB' as ""INTSW""  from dual "
                    lcSql += "union all select '12' as ""CINSWCODE"",'12-Intellect' as ""INTSW""  from dual "
                    lcSql += "union all select '13' as ""CINSWCODE"",'13-Flip' as ""INTSW""  from dual "
                    lcSql += "union all select '14' as ""CINSWCODE"",'14-Rupee Seed' as ""INTSW""  from dual "
                    If gCompanyinfo(16) = "0035" Then
                        ' Example: with that code only the rows whose CINSWCODE is 1 or 2 survive,
                        ' so the popup offers two entries instead of fourteen.
                        lcSql += "  )where CINSWCODE  in ('1','2')"
                    End If
                    .Properties.DataSource = ModDataCall.LD_DataTable(lcSql, gcUserId, gcUserPass, gcDataString(0), lcErrMsg).DefaultView
                    .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("INTSW", 10, "Intswprovider"))

                    .Properties.DisplayMember = "INTSW"
                    ' Only INTSW is listed and shown, while EditValue receives the code string,
                    ' such as 5 for the fifth entry.
                    .Properties.ValueMember = "CINSWCODE"
                    .Properties.ShowPopupShadow = False
                    .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                End If
            End With
        Catch ex As Exception
            CatchOperations(ex)
        End Try
    End Sub


    Private Sub lelduccclientcategory_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles lelduccclientcategory.Validating
        If sender.text.trim = "" Then
            Return
        End If
        ' Option Compare Text makes these comparisons ignore case, so individual also matches.
        ' Individual disables the NRI-category lookup and NRI enables it. Any other non-blank
        ' value is refused.
        If lelduccclientcategory.EditValue = "Individual" Then
            leStockNriCategory.Enabled = False
        ElseIf lelduccclientcategory.EditValue = "NRI" Then
            leStockNriCategory.Enabled = True
        Else
            XtraMessageBox.Show("Client Category " + lelduccclientcategory.EditValue.ToString.Trim + " can not be changed ", "ZENSATRO - Validation")
            sender.focus()
            ' Row 0 of the other-details table holds the category loaded for this client. Both
            ' EditValue and Text are reset to it rather than the event being cancelled.
            lelduccclientcategory.EditValue = frmClmastModification.moOtherdetailsdatatable.Rows(0)("CUCCCLIENTCATEGORY").ToString.Trim
            lelduccclientcategory.Text = frmClmastModification.moOtherdetailsdatatable.Rows(0)("CUCCCLIENTCATEGORY").ToString.Trim
        End If

    End Sub

    Private Sub ctxtldadarnumber_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ctxtldadarnumber.Validating
        Dim lcStartPos As Integer

        ' Properties.AccessibleDescription holds the unmasked number. Nothing is checked or masked
        ' while both it and the box are blank.
        If sender.Properties.AccessibleDescription.trim = "" And sender.Text.trim = "" Then
            Return
        End If
        ' Text without an asterisk is treated as freshly typed. The raw number is saved in
        ' AccessibleDescription and the box then shows getmaskeddata's result, so the checks below
        ' see the real digits while already-masked text is left alone.
        If Me.ctxtldadarnumber.Text.IndexOf("*") < 0 Then
            ctxtldadarnumber.Properties.AccessibleDescription = ctxtldadarnumber.Text
            ctxtldadarnumber.Text = getmaskeddata("AADHAR", ctxtldadarnumber.Properties.AccessibleDescription)
        End If
        ' InStr is 1-based and returns 0 when the space is absent, so any space in the stored
        ' number gives a positive position.
        lcStartPos = InStr(sender.Properties.AccessibleDescription, " ")
        If lcStartPos > 0 Then
            XtraMessageBox.Show("Aadhar no. can not have space", "ZENSATRO -  Aadhar No. Validation")
            sender.focus()
            e.Cancel = True
        ElseIf sender.text.trim().ToString.Length < 12 Then
            XtraMessageBox.Show("Enter 12 digit Aadhar no.     ", "ZENSATRO -  Aadhar no. Validation")
            sender.focus()
            e.Cancel = True
        ElseIf sender.text.trim().ToString.Length = 12 Then
            ' Replace deletes every occurrence of the first character, ignoring case. An empty
            ' result means all twelve characters are the same. Example: 111111111111 becomes empty
            ' and is rejected, while 111111111112 leaves 2 and passes.
            If Replace(sender.Properties.AccessibleDescription, sender.Properties.AccessibleDescription.Substring(0, 1), "", 1, -1, CompareMethod.Text).Trim.Length = 0 Then
                XtraMessageBox.Show("Invalid Aadhar Id", "ZENSATRO -  Aadhar no. Validation")
                sender.focus()
                e.Cancel = True
            End If
        End If

    End Sub


    Private Sub ctxtldinternettradingclient_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ctxtldinternettradingclient.Validating
        If sender.text.trim = "" Then
            Return
        End If
        ' Blank is allowed. Otherwise only Y or N is accepted, and under Option Compare Text
        ' lower-case y and n pass too and are kept as typed.
        If ctxtldinternettradingclient.Text.ToString.Trim <> "Y" And ctxtldinternettradingclient.Text.ToString.Trim <> "N" Then
            XtraMessageBox.Show("Invalid Character", "ZENSATRO - Validation")
            sender.focus()
            e.Cancel = True
            Return
        End If

    End Sub


    ''' <summary>
    ''' Runs after the user leaves a grid cell. The field name of the column just left selects which
    ''' check or lookup runs for the focused row. A failed check shows a message, moves focus back
    ''' to that column and returns, leaving the entered value in the cell.
    ''' </summary>
    Private Sub grvwkradirector_FocusedColumnChanged(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.FocusedColumnChangedEventArgs) Handles grvwkradirector.FocusedColumnChanged
        Try
            Dim lcRetval As String
            Dim lcSqlstring As String
            Dim lcErrMsg As String
            Dim LdDataTable As DataTable
            Dim objclsValidate As clsValidate
            Dim lcrowhandle As Integer
            Dim lcRecvstate As String
            Dim obj1 As LDcommonFunctions
            Dim obj As LDcommonFunctions

            If frmClmastModification.mCucat = "" Then
                Exit Sub
            End If

            lcSqlstring = ""
            lcErrMsg = ""

            LdDataTable = New DataTable
            objclsValidate = New clsValidate

            lcrowhandle = grvwkradirector.FocusedRowHandle
            ' Negative handles, such as the new-item row or group rows, are ignored, as is a
            ' change that has no previous column.
            If lcrowhandle < 0 Or e.PrevFocusedColumn Is Nothing Then
                Exit Sub
            End If

            If e.PrevFocusedColumn.FieldName = "CPEPSTATUSDESC" Then

                ' Doubling single quotes keeps a description that contains an apostrophe from
                ' ending the SQL literal. The GetRecord result is written back without the
                ' emptiness check used by the relationship and state lookups.
                lcSqlstring = "SELECT TBLCCMKRAPEPSTATUS.CPEPSTATUSCODE FROM TBLCCMKRAPEPSTATUS WHERE TBLCCMKRAPEPSTATUS.CPEPSTATUSDESC='" + grvwkradirector.GetRowCellValue(lcrowhandle, "CPEPSTATUSDESC").ToString.Replace("'", "''") + "' "

                lcRetval = objclsValidate.GetRecord(lcSqlstring)
                grvwkradirector.SetRowCellValue(lcrowhandle, "CPEPSTATUSCODE", lcRetval)

            ElseIf e.PrevFocusedColumn.FieldName = "NHOLDER" Then
                grvwkradirector.SetRowCellValue(lcrowhandle, "CUPDATECODE", "01")

            ElseIf e.PrevFocusedColumn.FieldName = "CRELATIONSHIPDESC" Then
                ' Loads the address and contact details on first need, before lcpannumber is read
                ' below.
                If frmClmastModification.moaddressconDataTable Is Nothing Then
                    frmClmastModification.ShowAddressContactdetails()
                End If

                If frmClmastModification.lcpannumber.Length = 10 And grvwkradirector.GetRowCellValue(lcrowhandle, "CRELATIONSHIPDESC").ToString.Trim <> "" Then

                    ' Substring(3, 1) is the fourth PAN character. When it is C, as in ABCCD1234E,
                    ' only Director is accepted as the relationship. The enclosing length test
                    ' keeps Substring from running on a shorter PAN.
                    If frmClmastModification.lcpannumber.Substring(3, 1) = "C" And UCase(grvwkradirector.GetRowCellValue(lcrowhandle, "CRELATIONSHIPDESC").ToString) <> "DIRECTOR" Then
                        XtraMessageBox.Show("Please select Relation as Director for Corporate client", "ZENSATRO -  Error")
                        grvwkradirector.FocusedColumn = e.PrevFocusedColumn
                        Return
                    End If
                End If

                lcSqlstring = "SELECT TBLCCMKRARELATIONSHIP.CRELATIONSHIPCODE FROM TBLCCMKRARELATIONSHIP WHERE " & _
                   " TBLCCMKRARELATIONSHIP.CRELATIONSHIPDESC='" + grvwkradirector.GetRowCellValue(lcrowhandle, "CRELATIONSHIPDESC").ToString.Replace("'", "''") + "' "


                lcRetval = objclsValidate.GetRecord(lcSqlstring)

                ' The code column is only overwritten with a non-empty result.
                If lcRetval <> "" Then
                    grvwkradirector.SetRowCellValue(lcrowhandle, "CRELATIONSHIPCODE", lcRetval)
                End If

                ' AllowEdit is a column setting, so COTHERRELATION becomes editable for every row
                ' when this row says OTHERS and is locked again for any other relationship.
                If UCase(grvwkradirector.GetRowCellValue(lcrowhandle, "CRELATIONSHIPDESC").ToString.Trim) = "OTHERS" Then
                    grvwkradirector.Columns("COTHERRELATION").OptionsColumn.AllowEdit = True
                Else
                    grvwkradirector.Columns("COTHERRELATION").OptionsColumn.AllowEdit = False

                End If

                lcSqlstring = ""

                ' Finds the person in the reference master by the row's additional PAN, a
                ' designation equal to the chosen relationship, and the current firm. The (+)
                ' marks an Oracle outer join on states, so a person whose state has no match still
                ' returns a row with an empty cstatecode.
                lcSqlstring = "select   trim(tblrefmaster.creferredname) as ""Name"", " & _
                "       trim(tblrefmaster.caddress1) as ""Address1"", " & _
                "       trim(tblrefmaster.caddress2) as ""Address2"", " & _
                "       trim(tblrefmaster.caddress3) as ""Address3"", " & _
                "       tblrefmaster.ccity as ""City"", " & _
                "       tblrefmaster.npincode as ""Pincode"", " & _
                "       tblrefmaster.ccountry as ""Country"", " & _
                "       trim(tblrefmaster.cemailid) as ""EmailId"", " & _
                "       tblrefmaster.ctelephone1 as ""Telephone1"", " & _
                "       tblrefmaster.ctelephone2 as ""Telephone2"", " & _
                "       tblrefmaster.cpannumber  as ""PanNo"", " & _
                "       tblrefmaster.cuniqueidentification as ""UniqueID"" ," & _
                "       tblrefmaster.cdirectoridentification  as ""DirectorId"", " & _
                "       tblrefmaster.CGENDER  as CGENDER, " & _
                "       tblrefmaster.CMARITIALSTATUS  as CMARITIALSTATUS, " & _
                "       tblrefmaster.CRESIDENTIALSTATUS  as CRESIDENTIALSTATUS, " & _
                "       tblrefmaster.CNAMEASPERPAN  as CNAMEASPERPAN , " & _
                "       tblccmkrastates.cstatecode as cstatecode " & _
                "  from tblrefmaster@cmldlink,tblccmkrastates where " & _
                "upper(trim(tblrefmaster.cpannumber))='" + UCase(grvwkradirector.GetRowCellValue(lcrowhandle, "CADDITIONALPAN").ToString.Trim).Replace("'", "''") + "'   " & _
                "and  upper(trim(tblrefmaster.cdesignation))='" + UCase(grvwkradirector.GetRowCellValue(lcrowhandle, "CRELATIONSHIPDESC").ToString.Trim).Replace("'", "''") + "'   " & _
                "and upper(trim(tblrefmaster.cstate))=upper(trim(tblccmkrastates.cstatedesc(+))) "
                lcSqlstring = lcSqlstring + " and  upper(trim(tblrefmaster.cFirmNumber))='" + frmClmastModification.CurrentFirmNumber + "' "

                LdDataTable = ModDataCall.LD_DataTable(lcSqlstring, gcUserId, gcUserPass, gcDataString(0), lcErrMsg)

                ' Only the first matching row is used. When nothing matches, the grid row keeps
                ' whatever the user entered.
                If Not LdDataTable Is Nothing Then
                    If LdDataTable.Rows.Count > 0 Then

                        ' DIN/UID comes from DirectorId for directors and from UniqueID otherwise.
                        ' It is only overwritten when that source value is non-blank.
                        If UCase(grvwkradirector.GetRowCellValue(lcrowhandle, "CRELATIONSHIPDESC").ToString.Trim) = "DIRECTOR" Then

                            If LdDataTable.Rows(0)("DirectorId").ToString.Trim <> "" Then
                                grvwkradirector.SetRowCellValue(lcrowhandle, "CDINUID", LdDataTable.Rows(0)("DirectorId").ToString.Trim)
                            End If

                        Else
                            If LdDataTable.Rows(0)("UniqueID").ToString.Trim <> "" Then
                                grvwkradirector.SetRowCellValue(lcrowhandle, "CDINUID", LdDataTable.Rows(0)("UniqueID").ToString.Trim)
                            End If
                        End If
                        grvwkradirector.SetRowCellValue(lcrowhandle, "CADDITIONALNAME", LdDataTable.Rows(0)("Name").ToString.Trim)
                        ' PEP status is forced to Not Applicable/NA for any person found,
                        ' replacing an earlier choice in this row.
                        grvwkradirector.SetRowCellValue(lcrowhandle, "CPEPSTATUSDESC", "Not Applicable")
                        grvwkradirector.SetRowCellValue(lcrowhandle, "CPEPSTATUSCODE", "NA")
                        grvwkradirector.SetRowCellValue(lcrowhandle, "CADDRESS1", LdDataTable.Rows(0)("Address1").ToString.Trim)
                        grvwkradirector.SetRowCellValue(lcrowhandle, "CADDRESS2", LdDataTable.Rows(0)("Address2").ToString.Trim)
                        grvwkradirector.SetRowCellValue(lcrowhandle, "CADDRESS3", LdDataTable.Rows(0)("Address3").ToString.Trim)
                        grvwkradirector.SetRowCellValue(lcrowhandle, "CCITY", LdDataTable.Rows(0)("City").ToString.Trim)
                        grvwkradirector.SetRowCellValue(lcrowhandle, "CPIN", LdDataTable.Rows(0)("Pincode").ToString.Trim)
                        grvwkradirector.SetRowCellValue(lcrowhandle, "CCOUNTRY", LdDataTable.Rows(0)("Country").ToString.Trim)
                        grvwkradirector.SetRowCellValue(lcrowhandle, "CEMAILID", LdDataTable.Rows(0)("EmailId").ToString.Trim)
                        ' The mobile column takes Telephone1. Telephone2 and PanNo are selected
                        ' but not copied.
                        grvwkradirector.SetRowCellValue(lcrowhandle, "CMOBILE", LdDataTable.Rows(0)("Telephone1").ToString.Trim)

                        grvwkradirector.SetRowCellValue(lcrowhandle, "CGENDER", LdDataTable.Rows(0)("CGENDER").ToString.Trim)
                        grvwkradirector.SetRowCellValue(lcrowhandle, "CMARITIALSTATUS", LdDataTable.Rows(0)("CMARITIALSTATUS").ToString.Trim)
                        grvwkradirector.SetRowCellValue(lcrowhandle, "CRESIDENTIALSTATUS", LdDataTable.Rows(0)("CRESIDENTIALSTATUS").ToString.Trim)
                        grvwkradirector.SetRowCellValue(lcrowhandle, "CNAMEASPERPAN", LdDataTable.Rows(0)("CNAMEASPERPAN").ToString.Trim)
                        ' CSTATE receives the state code column, not the description.
                        grvwkradirector.SetRowCellValue(lcrowhandle, "CSTATE", LdDataTable.Rows(0)("CSTATECODE").ToString.Trim)

                    End If
                End If
            ElseIf e.PrevFocusedColumn.FieldName = "CSTATE" Then

                ' Translates the state description into its code. CSTATECODE is only set for a
                ' non-empty result.
                lcSqlstring = "select tblccmkrastates.cstatecode  from tblccmkrastates where cstatedesc='" + grvwkradirector.GetRowCellValue(lcrowhandle, "CSTATE").ToString.Replace("'", "''") + "' "

                lcRecvstate = objclsValidate.GetRecord(lcSqlstring)
                If lcRecvstate <> "" Then
                    grvwkradirector.SetRowCellValue(lcrowhandle, "CSTATECODE", lcRecvstate)
                End If

                ' COTHERSTATE is editable only when the CSTATE cell holds 099, and again the
                ' setting applies to the whole column.
                If UCase(grvwkradirector.GetRowCellValue(lcrowhandle, "CSTATE").ToString.Trim) = "099" Then
                    grvwkradirector.Columns("COTHERSTATE").OptionsColumn.AllowEdit = True
                Else
                    grvwkradirector.Columns("COTHERSTATE").OptionsColumn.AllowEdit = False
                End If

            ElseIf e.PrevFocusedColumn.FieldName = "CADDITIONALPAN" Then


                ' The PAN must be exactly 10 characters after trimming, so 9 and 11 are both
                ' rejected. Its content is not checked here.
                If Len(grvwkradirector.GetRowCellValue(lcrowhandle, "CADDITIONALPAN").ToString.Trim) < 10 Or _
                    Len(grvwkradirector.GetRowCellValue(lcrowhandle, "CADDITIONALPAN").ToString.Trim) > 10 Then
                    XtraMessageBox.Show("Enter 10 digit PAN Number", "ZENSATRO -  Error")
                    grvwkradirector.FocusedColumn = e.PrevFocusedColumn
                    Return
                End If

                If frmClmastModification.moaddressconDataTable Is Nothing Then
                    frmClmastModification.ShowAddressContactdetails()
                End If
                ' For company code 0035 the additional PAN may not equal the client's own PAN held
                ' in lcpannumber.
                If gCompanyinfo(16) = "0035" Then
                    If grvwkradirector.GetRowCellValue(lcrowhandle, "CADDITIONALPAN").ToString.Trim = frmClmastModification.lcpannumber.ToString.Trim Then
                        XtraMessageBox.Show("Non-Individual Client details & Reference PAN Number not same.", "ZENSATRO -  Error")
                        grvwkradirector.FocusedColumn = e.PrevFocusedColumn
                        Return
                    End If
                End If
            ElseIf e.PrevFocusedColumn.FieldName = "CEMAILID" Then
                obj = New LDcommonFunctions
                ' A blank e-mail is accepted. Otherwise LD_EmailCheck decides, and a False result
                ' sends focus back.
                If grvwkradirector.GetRowCellValue(lcrowhandle, "CEMAILID").ToString.Trim <> "" Then

                    If Not obj.LD_EmailCheck(grvwkradirector.GetRowCellValue(lcrowhandle, "CEMAILID").ToString.Trim, True) Then
                        grvwkradirector.FocusedColumn = e.PrevFocusedColumn
                        Return
                    End If
                End If

            ElseIf e.PrevFocusedColumn.FieldName = "CMOBILE" Then

                ' A blank mobile is accepted. A non-blank one must have exactly 10 characters
                ' before LD_MobileCheck is consulted.
                If grvwkradirector.GetRowCellValue(lcrowhandle, "CMOBILE").ToString.Trim <> "" Then
                    If Len(grvwkradirector.GetRowCellValue(lcrowhandle, "CMOBILE").ToString.Trim) < 10 Or _
                        Len(grvwkradirector.GetRowCellValue(lcrowhandle, "CMOBILE").ToString.Trim) > 10 Then
                        XtraMessageBox.Show("Enter 10 digit Mobile Number", "ZENSATRO -  Error")
                        grvwkradirector.FocusedColumn = e.PrevFocusedColumn
                        Return
                    End If

                    obj1 = New LDcommonFunctions

                    If Not obj1.LD_MobileCheck(grvwkradirector.GetRowCellValue(lcrowhandle, "CMOBILE").ToString.Trim) Then
                        grvwkradirector.FocusedColumn = e.PrevFocusedColumn
                        Return

                    End If

                End If
            ElseIf e.PrevFocusedColumn.FieldName = "CDINUID" Then
                If frmClmastModification.moaddressconDataTable Is Nothing Then
                    frmClmastModification.ShowAddressContactdetails()
                End If

                ' The corporate check runs only when the client PAN has 10 characters.
                If frmClmastModification.lcpannumber.Length = 10 AndAlso frmClmastModification.lcpannumber.Substring(3, 1) = "C" And grvwkradirector.GetRowCellValue(lcrowhandle, "CDINUID").ToString.Trim = "" Then
                    ' For a corporate PAN the DIN/UID cell may not be left blank.
                    XtraMessageBox.Show("Please DIN UID for Corporate client", "ZENSATRO -  Error")
                    grvwkradirector.FocusedColumn = e.PrevFocusedColumn
                    Return
                End If
            End If

        Catch ex As Exception
            CatchOperations(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Enter on the NHOLDER column appends a row and numbers it. For an ordinary data row the
    ''' focused handle is below RowCount, so the test passes there.
    ''' </summary>
    Private Sub grvwkradirector_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles grvwkradirector.KeyDown


        If frmClmastModification.mCucat = "" Then

            Exit Sub
        End If


        If e.KeyCode = Keys.Enter Then

            If grvwkradirector.FocusedColumn.FieldName = "NHOLDER" Then

                If grvwkradirector.RowCount <> grvwkradirector.FocusedRowHandle Then
                    grvwkradirector.AddNewRow()
                    ' UpdateCurrentRow commits the new row so it is counted in RowCount and the
                    ' last handle can be focused.
                    grvwkradirector.UpdateCurrentRow()
                    grvwkradirector.FocusedRowHandle = grvwkradirector.RowCount - 1

                    ' NTRANSACTION continues from the row above. Example: 3 there gives 4 in the
                    ' new row.
                    grvwkradirector.SetRowCellValue(grvwkradirector.FocusedRowHandle, "NTRANSACTION", grvwkradirector.GetRowCellValue(grvwkradirector.FocusedRowHandle - 1, "NTRANSACTION") + 1)

                End If
            End If
        End If


    End Sub

    ''' <summary>
    ''' Decides whether a cell may be edited. CDINUID is always editable, and every other cell is
    ''' locked while the cell in Columns(3) of the focused row is blank.
    ''' </summary>
    Private Sub grvwkradirector_ShowingEditor(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles grvwkradirector.ShowingEditor

        If frmClmastModification.mCucat = "" Then

            Exit Sub
        End If

        If grvwkradirector.FocusedColumn.FieldName = "CDINUID" Then

            Exit Sub
        End If

        ' Convert.ToString turns Nothing or DBNull into an empty string, so a missing value also
        ' locks editing.
        If Convert.ToString(grvwkradirector.GetRowCellValue(grvwkradirector.FocusedRowHandle, grvwkradirector.Columns(3))).Trim = "" Then

            If grvwkradirector.GetRowCellValue(grvwkradirector.FocusedRowHandle, grvwkradirector.Columns(3)).ToString.Trim = "" Then
                e.Cancel = True

            End If
            e.Cancel = True

        Else
            ' An explicit False reopens editing once that cell has a value.
            e.Cancel = False

        End If

    End Sub

    Private Sub txtBranchcode_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtBranchcode.KeyDown

        Dim pcSearchRetString As String()
        Dim objSearch As frmCommonSearch

        objSearch = Nothing

        Try
            If frmClmastModification.mCucat = "" Then
                Exit Sub
            End If

            If e.KeyCode = Keys.F2 Then
                ' The search form receives no arguments, so its context is placed in globals
                ' before ShowDialog: the search key, the current firm and the typed text in upper
                ' case. pHelpon is cleared once the dialog closes.
                pHelpon = "LDBranchNew"
                pcLDFirmcode = frmClmastModification.CurrentFirmNumber
                pSqlQuery = UCase(txtBranchcode.Text)
                objSearch = New frmCommonSearch
                objSearch.ShowDialog(Me)
                pHelpon = ""

                If objSearch.pcSearchRetString <> "" Then
                    ' The result is a ¥-separated string, and its second field (index 1) becomes
                    ' the branch code. An empty result leaves the box unchanged.
                    pcSearchRetString = Split(objSearch.pcSearchRetString, "¥")
                    Me.txtBranchcode.Text = pcSearchRetString(1).ToString
                End If
            End If
        Catch ex As Exception
            CatchOperations(ex)
        Finally
            ' A form shown with ShowDialog is not disposed when it closes, so Finally disposes it,
            ' even after an exception.
            If objSearch IsNot Nothing Then
                objSearch.Dispose()
            End If
        End Try
    End Sub

    Private Sub txtBranchcode_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtBranchcode.Validating

        ' Checking data is available in the table or not

        Dim lcSqlstring As String
        Dim lcErrMsg As String
        Dim LdDataTable As DataTable

        Try
            lcSqlstring = ""
            lcErrMsg = ""
            LdDataTable = Nothing
            lcSqlstring = ""

            lcSqlstring += "Select ldbo.branchho.branchcode as ""Branch Code"",ldbo.branchho.branchname as ""Branch Name"" from ldbo.branchho@cmldlink "

            ' Matches the typed code against branches of the current firm, with the code's quotes
            ' doubled. The next line limits the match to active branches.
            lcSqlstring += "where ldbo.branchho.branchcode='" + txtBranchcode.Text.Trim.Replace("'", "''") + "' and ldbo.branchho.firmnumber='" + frmClmastModification.CurrentFirmNumber + "' "
            lcSqlstring += "and ldbo.branchho.active='Y' "

            LdDataTable = ModDataCall.LD_DataTable(lcSqlstring, gcUserId, gcUserPass, gcDataString(0), lcErrMsg)

            If Not LdDataTable Is Nothing Then
                ' A miss shows a message and clears the box rather than cancelling, so focus is
                ' not held. A Nothing table from a failed query shows no message.
                If LdDataTable.Rows.Count = 0 Then
                    XtraMessageBox.Show("Enter Correct Branch Code", "ZENSATRO -  Error")
                    txtBranchcode.Text = ""
                    txtBranchcode.Focus()
                End If
            End If
        Catch ex As Exception
            CatchOperations(ex)
        End Try

    End Sub

    Private Sub ctxtldadarnumber_KeyPress(sender As Object, e As KeyPressEventArgs) Handles ctxtldadarnumber.KeyPress
        Try
            Dim IsValid As Boolean
            Dim objKeyPress As clsValidate.CustomValidationRule
            objKeyPress = New clsValidate.CustomValidationRule
            ' Each keystroke is checked by clsValidate.CustomValidationRule, using the rule text
            ' in Properties.Tag with a pipe appended.
            IsValid = objKeyPress.Validate(sender, e.KeyChar, sender.Properties.Tag & "|", " Validation", False)
            If Not IsValid Then
                ' A rejected key is replaced by Chr(0), so no character is entered.
                e.KeyChar = Chr(0)
            End If
        Catch ex As Exception
            CatchOperations(ex)
        End Try
    End Sub
End Class
