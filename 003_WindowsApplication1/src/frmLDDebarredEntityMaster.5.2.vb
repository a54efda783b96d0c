' Maintains debarred-entity records: one record is loaded from the linked database into the edit
' controls, and a save or delete is sent back through a stored procedure. The procedure gets a
' ¥-delimited parameter list built from those same controls and from the firm grid. Shared fields
' carry state between the methods: mcUserAction ("I", "U", "D", then "R" after a save),
' moEntityCode from the last load, moAllFirm as the grid source, and moDTFirmNumber as the firms
' already holding the entity. After the procedure runs, GetProcedure reloads the record, refreshes
' the navigator and grid, locks the controls, and rebuilds the firm grid, in that order. Option
' Compare Text makes every = and <> on strings here case-insensitive, so an action "i" also counts
' as "I".
Option Compare Text
Imports DevExpress.XtraEditors
Partial Public Class frmLDDebarredEntityMaster
    Inherits DevExpress.XtraEditors.XtraForm

    Private Delegate Sub frmEditEventHandler()
    Private Delegate Sub frmDeleteEventHandler()
    Private Delegate Sub frmSaveEventHandler()
    Private Delegate Sub frmExcelEventHandler()
    Private Delegate Sub frmFindEventHandler()
    Private Delegate Sub frmExitEventHandler()
    Private Delegate Sub frmAddEventHandler()
    Private Delegate Sub frmBrowseEventHandler()
    Private Delegate Sub frmRefreshEventHandler()
    ''' <summary>
    ''' Loads the first matching debarred row into the controls and remembers its code, name and
    ''' firm in module fields. When EntityName is Nothing or empty, nothing is queried, because VB
    ''' treats Nothing &lt;&gt; "" as False; an empty Firm or DebarredCode only drops that filter.
    ''' </summary>
    Private Sub DisplayRecords(Optional ByVal DebarredCode As String = Nothing, Optional ByVal Firm As String = Nothing, Optional ByVal EntityName As String = Nothing)
        Try
            Dim lcErrorMessage As String
            Dim lcSql As String
            Dim loDa As DataTable
            If EntityName <> "" Then
                lcErrorMessage = ""
                lcSql = ""
                lcSql &= " select caccountname ,CFIRMNUMBER ,CDEBARREDCODE,caddress1 ,caddress2 ,caddress3 "
                lcSql &= " ,ccity ,cdebarredcode,cfirstname ,clastname "
                lcSql &= " ,cpannumber ,creasonfordebarred ,csecondname , ctelephone1 ,ctelephone2 ,denddate "
                lcSql &= " ,dstartdate ,capprovedby,cregistrationnumber,cclientcode,cremarks,"
                lcSql &= " craisedby,ddateofbirth,cbankaccountnumber,cpenalty,npincode,"
                lcSql &= " dorderdate,corderno,cordersource,cdebarredentrybasis,cdebarmentactionby,cOtherdebarmentactionby "
                lcSql &= " from tbldebarredentity@cmldlink "
                ' Each quote is doubled so the value stays inside the SQL literal, e.g. O'Neil
                ' becomes O''Neil.
                lcSql &= " where tbldebarredentity.caccountname='" & EntityName.Replace("'", "''") & "' "
                If Firm <> "" Then
                    lcSql &= " and tbldebarredentity.CFIRMNUMBER='" & Firm.Replace("'", "''") & "' "
                End If
                If DebarredCode <> "" Then
                    lcSql &= " and  tbldebarredentity.CDEBARREDCODE='" & DebarredCode.Replace("'", "''") & "' "
                End If
                loDa = New DataTable
                loDa = LD_DataTable(lcSql, gcUserId, gcUserPass, gcDataString(0), lcErrorMessage)
                If loDa IsNot Nothing Then
                    ' Only row 0 is used, so a name held under several firms with no Firm filter
                    ' shows whichever row the database returns first.
                    If loDa.Rows.Count <> 0 Then
                        ' The code is kept for GetProcedure, which sends it back on update and
                        ' delete.
                        moEntityCode = loDa.Rows(0).Item("CDEBARREDCODE").ToString()
                        cTxtEntityName.Text = ""
                        cTxtEntityName.Text = loDa.Rows(0).Item("CACCOUNTNAME").ToString().Trim
                        moAccountName = loDa.Rows(0).Item("CACCOUNTNAME").ToString().Trim
                        moFirm = loDa.Rows(0).Item("CFIRMNUMBER").ToString().Trim
                        cTxtAddress.Text = loDa.Rows(0).Item("caddress1").ToString().Trim
                        cTxtAddress2.Text = loDa.Rows(0).Item("caddress2").ToString().Trim
                        cTxtAddress3.Text = loDa.Rows(0).Item("caddress3").ToString().Trim
                        ' Both EditValue and Text are set, so the city shows even when it is not
                        ' in the lookup list loaded by GetCity.
                        LeCity.EditValue = loDa.Rows(0).Item("ccity").ToString().Trim
                        LeCity.Text = loDa.Rows(0).Item("ccity").ToString().Trim
                        cTxtFirstName.Text = loDa.Rows(0).Item("cfirstname").ToString().Trim
                        cTxtLastName.Text = loDa.Rows(0).Item("clastname").ToString().Trim
                        cTxtMiddleName.Text = loDa.Rows(0).Item("csecondname").ToString().Trim
                        cTxtPan.Text = loDa.Rows(0).Item("cpannumber").ToString().Trim
                        cTxtPinCode.Text = loDa.Rows(0).Item("npincode").ToString().Trim
                        cTxtReason.Text = loDa.Rows(0).Item("creasonfordebarred").ToString().Trim
                        cTxtMobileNo.Text = loDa.Rows(0).Item("ctelephone1").ToString().Trim
                        cTxtTelephoneNo2.Text = loDa.Rows(0).Item("ctelephone2").ToString().Trim
                        ' CDate of an empty start or end date throws, and the handler below then
                        ' receives it, leaving the later controls unfilled.
                        DtStartDate.DateTime = CDate(loDa.Rows(0).Item("dstartdate").ToString().Trim)
                        DtEndDate.DateTime = CDate(loDa.Rows(0).Item("denddate").ToString().Trim)
                        cmbDebActionBy.Text = loDa.Rows(0).Item("cdebarmentactionby").ToString().Trim
                        cTxtOtherActionBy.Text = loDa.Rows(0).Item("cOtherdebarmentactionby").ToString().Trim
                        cTxtDebEntryBasis.Text = loDa.Rows(0).Item("cdebarredentrybasis").ToString().Trim
                        cTxtOrderSource.Text = loDa.Rows(0).Item("cordersource").ToString().Trim
                        cTxtOrderNo.Text = loDa.Rows(0).Item("corderno").ToString().Trim
                        DtOrderDate.Text = loDa.Rows(0).Item("dorderdate").ToString().Trim
                        cTxtPenalty.Text = loDa.Rows(0).Item("cpenalty").ToString().Trim
                        cTxtBankAcNo.Text = loDa.Rows(0).Item("cbankaccountnumber").ToString().Trim
                        ' An empty date of birth is written as a single space; otherwise the
                        ' untrimmed stored text is used.
                        DtDOB.Text = IIf(loDa.Rows(0).Item("ddateofbirth").ToString().Trim = "", " ", loDa.Rows(0).Item("ddateofbirth").ToString())
                        cTxtRaisedBy.Text = loDa.Rows(0).Item("craisedby").ToString().Trim
                        cTxtRemarks.Text = loDa.Rows(0).Item("cremarks").ToString().Trim
                        cTxtClientcode.Text = loDa.Rows(0).Item("cclientcode").ToString().Trim
                        cTxtRegistrationNo.Text = loDa.Rows(0).Item("cregistrationnumber").ToString().Trim
                        cTxtApprovedBy.Text = loDa.Rows(0).Item("capprovedby").ToString().Trim

                        cTxtPanName.Text = loDa.Rows(0).Item("CACCOUNTNAME").ToString().Trim

                    End If
                End If
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Builds the parameter list for Sp_LDDebardEntity from the current action and controls, runs
    ''' it, reports its message, and on success refreshes the form back to read-only "R" mode.
    ''' </summary>
    Private Sub GetProcedure()
        Try
            ' Every action other than "D" (insert and update) shows the saving message.
            If mcUserAction <> "D" Then
                WaitForm.Instance("Saving...", Me) = True
            Else
                WaitForm.Instance("Deleting...", Me) = True
            End If
            Dim loParam As ArrayList
            Dim lnErrorno As Integer
            Dim lcFirmnumberId As String
            Dim lcErrorMessage As String
            Dim lcErrorString As String
            Dim ln As Integer
            Dim lnFirmnum As String = ""
            loParam = New ArrayList
            lcErrorMessage = ""
            loParam.Clear()
            ' Each entry is name¥direction¥type¥value; the direction letter matches the name's i
            ' or O prefix, the type is C except N for the pincode, and the output result carries
            ' no value.
            loParam.Add("Oresult¥O¥C¥")

            grVwFirmNumber.FocusedRowHandle = grVwFirmNumber.RowCount
            lnFirmnum = ""
            ' Collects the firm number of every ticked grid row into a comma-terminated list, e.g.
            ' rows F1 and F3 ticked give "F1,F3,".
            For ln = 0 To grVwFirmNumber.RowCount - 1
                If grVwFirmNumber.GetRowCellValue(ln, "Select") = 1 Then
                    lnFirmnum &= CType(grVwFirmNumber.GetRowCellValue(ln, "FirmNumber"), String) & ","
                End If
            Next

            If mcUserAction = "I" Then
                ' On insert the firms come from the combo instead, with ", " collapsed and a
                ' trailing comma added, so "F1, F3" becomes "F1,F3," in the same shape as the grid
                ' list.
                loParam.Add("icFirmnumber¥I¥C¥" & CType(Me.CmbFirmNumber.EditValue, String).Replace(", ", ",") & ",")
            Else
                loParam.Add("icFirmnumber¥I¥C¥" & lnFirmnum)
            End If

            If mcUserAction = "I" Then
                ' An insert sends no code; update and delete send the code loaded by
                ' DisplayRecords.
                loParam.Add("icDebarredcode¥I¥C¥")
            Else
                loParam.Add("icDebarredcode¥I¥C¥" & moEntityCode.Trim)
            End If

            loParam.Add("icAccountname¥I¥C¥" & cTxtEntityName.Text.Trim)

            loParam.Add("icAddress1¥I¥C¥" & cTxtAddress.Text.Trim)
            loParam.Add("icAddress2¥I¥C¥" & cTxtAddress2.Text.Trim)
            loParam.Add("icAddress3¥I¥C¥" & cTxtAddress3.Text.Trim)
            loParam.Add("icCity¥I¥C¥" & LeCity.Text.Trim)
            loParam.Add("inPincode¥I¥N¥" & cTxtPinCode.Text.Trim)
            loParam.Add("icTelephone1¥I¥C¥" & cTxtMobileNo.Text.Trim)
            loParam.Add("icTelephone2¥I¥C¥" & cTxtTelephoneNo2.Text.Trim)
            ' Dates go as day, abbreviated month and four-digit year text; the month abbreviation
            ' follows the current culture.
            loParam.Add("idStartdate¥I¥C¥" & DtStartDate.DateTime.ToString("dd-MMM-yyyy").Trim)
            loParam.Add("idEnddate¥I¥C¥" & DtEndDate.DateTime.ToString("dd-MMM-yyyy").Trim)
            ' An empty PAN is sent as a single space; the same is done for other-action-by and
            ' order number below.
            loParam.Add("icPannumber¥I¥C¥" & IIf(cTxtPan.Text.Trim = "", " ", cTxtPan.Text))
            loParam.Add("icFirstname¥I¥C¥" & cTxtFirstName.Text.Trim)
            loParam.Add("icsecondname¥I¥C¥" & cTxtMiddleName.Text.Trim)
            loParam.Add("icLastname¥I¥C¥" & cTxtLastName.Text.Trim)
            loParam.Add("icReason¥I¥C¥" & cTxtReason.Text.Trim)
            loParam.Add("icUserAction¥I¥C¥" & mcUserAction)
            loParam.Add("icDebarmentactionby¥I¥C¥" & cmbDebActionBy.Text)
            loParam.Add("icOtherdebarmentactionby¥I¥C¥" & IIf(cTxtOtherActionBy.Text = "", " ", cTxtOtherActionBy.Text))
            loParam.Add("icDebarredentrybasis¥I¥C¥" & cTxtDebEntryBasis.Text)
            loParam.Add("icOrdersource¥I¥C¥" & cTxtOrderSource.Text)
            loParam.Add("icOrderno¥I¥C¥" & IIf(cTxtOrderNo.Text = "", " ", cTxtOrderNo.Text))
            loParam.Add("idOrderdate¥I¥C¥" & DtOrderDate.DateTime.ToString("dd-MMM-yyyy").Trim)
            loParam.Add("icPenalty¥I¥C¥" & cTxtPenalty.Text)
            loParam.Add("icclientcode¥I¥C¥" & cTxtClientcode.Text)
            loParam.Add("icbankaccountnumber¥I¥C¥" & cTxtBankAcNo.Text)
            loParam.Add("icregistrationnumber¥I¥C¥" & cTxtRegistrationNo.Text)
            loParam.Add("iddateofbirth¥I¥C¥" & DtDOB.DateTime.ToString("dd-MMM-yyyy").Trim)
            loParam.Add("icraisedby¥I¥C¥" & cTxtRaisedBy.Text)
            loParam.Add("icapprovedby¥I¥C¥" & cTxtApprovedBy.Text)
            loParam.Add("icremarks¥I¥C¥" & cTxtRemarks.Text)
            WaitForm.Instance("Loading...", Nothing) = False
            lcErrorString = ""
            lcErrorString = LD_ExecProcedure("ZENSATRO.Sp_LDDebardEntity", loParam, gcUserId, gcUserPass, gcDataString(0), 1)
            ' The first two characters are the status, and only "99" continues; the text from
            ' index 3 is shown either way, so "99|Saved" displays "Saved". A reply shorter than
            ' two characters throws into the handler.
            If Not lcErrorString.Substring(0, 2) = "99" Then
                XtraMessageBox.Show(lcErrorString.Substring(3), "ZENSATRO -Debarred Entity Master", MessageBoxButtons.OK)
                Exit Sub
            Else
                XtraMessageBox.Show(lcErrorString.Substring(3), "ZENSATRO -Debarred Entity Master", MessageBoxButtons.OK)
            End If
            ' After a delete the record is reloaded from row mncount of moDataTable. Update and
            ' insert reload it by entity name, with update restoring the navigator to mncount.
            If mcUserAction = "D" Then
                DisplayRecords(CStr(moDataTable.Rows(mncount).Item("cdebarredcode")), CStr(moDataTable.Rows(mncount).Item("cfirmnumber")), CStr(moDataTable.Rows(mncount).Item("caccountname")))
            ElseIf mcUserAction = "U" Then
                DisplayRecords("", "", Me.cTxtEntityName.Text)
                Me.dnFillDisplay.Position = mncount
            ElseIf mcUserAction = "I" Then
                DisplayRecords("", "", Me.cTxtEntityName.Text)
                ' Uses the first firm name from the previous GetFirmNumberGrid result, since that
                ' table is rebuilt only below.
                Me.CmbFirmNumber.Text = moDTFirmNumber.Rows(0).Item("Firm").ToString
            End If
            Me.FillDnFillDisplay()
            Me.FillGridDetails()
            moLdToolBar.LD_EnableDisableToolBar(LDBarManager, "Save")
            moLDCommonFunction.LD_EnableChange(Me, False)
            Me.dnFillDisplay.Enabled = True
            ' Set only after all refreshes, so the methods above still see the action that was
            ' just saved.
            mcUserAction = "R"
            GetFirmNumberGrid( , cTxtEntityName.Text)
            grVwFirmNumber.OptionsBehavior.Editable = False


        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Binds every firm to the grid with Select 0, then ticks the firms on which the entity is
    ''' recorded, filtered by whichever of code, name and firm are non-empty. With no filters, every
    ''' firm holding any debarred entity is ticked.
    ''' </summary>
    Private Sub GetFirmNumberGrid(Optional ByVal DebarredCode As String = Nothing, Optional ByVal EntityName As String = Nothing, Optional ByVal Firm As String = Nothing)
        Dim lcSql As String
        Dim lcWhere As String
        Dim lcErrormessage As String
        Dim Ln As Integer
        Dim lcFirmnumb As String
        Try
            lcSql = ""
            lcErrormessage = ""
            lcSql = "select 0 as ""Select"",Firm.cuserfirmcode as ""FirmNumber"" ,firm.cfirmname as ""Firm"" from tblfirmcreation@cmldlink Firm"
            moAllFirm = LD_DataTable(lcSql, gcUserId, gcUserPass, gcDataString(0), lcErrormessage)
            grConFirm.DataSource = moAllFirm

            lcWhere = ""
            lcFirmnumb = ""
            lcWhere &= " select distinct  0 as ""Select"" ,tbldebar.CFIRMNUMBER as ""FirmNumber"",tblfirmcreation.cfirmname as ""Firm"""
            lcWhere &= " from tbldebarredentity@cmldlink tbldebar,ldbo.tblfirmcreation@cmldlink"
            lcWhere &= " where tbldebar.CFIRMNUMBER= tblfirmcreation.cuserfirmcode"
            If DebarredCode <> "" Then
                lcWhere &= " and tbldebar.cdebarredcode ='" & DebarredCode.Replace("'", "''") & "'"
            End If
            If EntityName <> "" Then
                lcWhere &= " and tbldebar.caccountname='" & EntityName.Replace("'", "''") & "' "
            End If
            If Firm <> "" Then
                lcWhere &= " and tbldebar.CFIRMNUMBER='" & Firm.Replace("'", "''") & "' "
            End If

            ' Any error text from this query goes into lcFirmnumb instead of lcErrormessage.
            moDTFirmNumber = LD_DataTable(lcWhere, gcUserId, gcUserPass, gcDataString(0), lcFirmnumb)
            If moDTFirmNumber IsNot Nothing Then
                If moDTFirmNumber.Rows.Count > 0 Then
                    For Ln = 0 To moDTFirmNumber.Rows.Count
                        With Me.RepositoryItemCheckEdit1
                            ' The grid check column reads 1 as ticked and 0 as clear, with grayed
                            ' and null shown as 0; GetProcedure tests for exactly 1.
                            .ValueChecked = 1D
                            .ValueUnchecked = 0D
                            .ValueGrayed = 0D
                            .NullStyle = DevExpress.XtraEditors.Controls.StyleIndeterminate.Inactive
                            .NullText = 0D
                        End With

                        ' Joins the full firm list to the entity's firms on FirmNumber and keeps
                        ' the full-list rows, e.g. all firms F1, F2, F3 with the entity only in F2
                        ' ticks just the F2 row.
                        Dim result = (From dt As DataRow In moAllFirm.Rows Join mt In moDTFirmNumber On dt("FirmNumber") Equals mt("FirmNumber") Select dt).AsEnumerable()
                        For Each dr As DataRow In result.ToList
                            ' These rows belong to moAllFirm itself, so the tick shows in the
                            ' bound grid.
                            dr("Select") = 1
                        Next
                        grConFirm.DataSource = moAllFirm
                        grVwFirmNumber.Columns("Select").ColumnEdit = Me.RepositoryItemCheckEdit1
                    Next
                    Me.CmbFirmNumber.Text = ""
                    ' The combo shows the first matched firm's name, which the insert path in
                    ' GetProcedure reads back.
                    Me.CmbFirmNumber.Text = moDTFirmNumber.Rows(0).Item("Firm").ToString.Trim
                End If
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try


    End Sub
    ''' <summary>
    ''' Fills the city lookup, using the city name as both display and value so DisplayRecords can
    ''' set EditValue straight from the stored text.
    ''' </summary>
    Private Sub GetCity()
        Try
            Dim lcsql As String
            Dim lcErrormessage As String

            lcsql = ""
            lcErrormessage = ""
            lcsql = " select tblcitylookup.ccity as ""City"" from ldbo.tblcitylookup@cmldlink"
            With LeCity
                .Properties.DataSource = LD_DataTable(lcsql, gcUserId, gcUserPass, gcDataString(0), lcErrormessage)
                .Properties.DisplayMember = "City"
                .Properties.ValueMember = "City"
            End With
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Opens the common search over the client accounts and puts the chosen own code into the
    ''' client code box.
    ''' </summary>
    Private Sub GetClientCode()
        Try

            Dim laSearchRet() As String
            Dim frm As New frmCommonSearch
            Dim lcSql As String
            Dim loDt As New DataTable

            lcSql = ""
            lcSql &= " select ldfibs.oowncode as ""Own Code"", ldfibs.fibsacct as ""Account Name"" from ldfibs@cmldlink"
            If Me.CmbFirmNumber.EditValue <> "" Then

            End If
            With frm
                .pcSearchFormCap = "Find : Client Code"
                .StartPosition = FormStartPosition.CenterParent
                ' Each search field is caption§column, with fields separated by ¥.
                .SearchFiledsList = "Own Code§ldfibs.oowncode¥Account Name§ldfibs.fibsacct"
                .SearchSQL = lcSql
                .ctxtSreachText.Text.ToUpper()
                .OrderBy = "order by oowncode"
                .ShowDialog()
            End With
            ' The returned string is split on ¥, and element 0 is the own code, the first search
            ' column.
            laSearchRet = Split(frm.pcSearchRetString, "¥")
            ' The navigator position is set before the empty check, so it runs whether or not a
            ' row was chosen.
            Me.dnFillDisplay.Position = frm.pnNetPosition
            If Not frm.pcSearchRetString = "" Then
                cTxtClientcode.Text = laSearchRet(0)
            End If

        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
End Class
