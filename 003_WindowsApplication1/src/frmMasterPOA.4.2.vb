Option Compare Text

Imports System.Data.OleDb
Imports DevExpress.Xpo.DB.Helpers
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid

Partial Public Class frmMasterPOA
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

    Private Sub frmMasterPOA_frmRefresh() Handles Me.frmRefresh
        Try
            ' Nothing changes unless the user answers Yes. mCucat is set to R, which leaves the
            ' navigator free to move.
            If XtraMessageBox.Show("Clear Form Details", "ZENSATRO - " & Me.Text, MessageBoxButtons.YesNo) = DialogResult.Yes Then
                mCucat = "R"
                moLdcommFunc.LD_ClearControls(Me)
                moLdcommFunc.LD_EnableChange(Me, False)
                ' Every toolbar item except Save is enabled, so the form returns to browse mode,
                ' where saving is not offered.
                For Each loItem In brMainMenu.Items
                    If loItem.name = "Save" Then
                        loItem.enabled = False
                    Else
                        loItem.enabled = True
                    End If
                Next
                FillDNFillDisplay()
                ' With an empty moDataTable the fields stay cleared and the navigator stays in
                ' whatever enabled state it had. Otherwise the first row's column 0 is the key
                ' that DisplayRecords loads.
                If moDataTable.Rows.Count > 0 Then
                    DNFillDisplay.Enabled = True
                    Call DisplayRecords(moDataTable.Rows(0).Item(0).ToString)
                End If
            End If
        Catch oExcep As Exception
            CatchOperations(oExcep, Me)
        End Try
    End Sub

    Private Sub frmMasterPOA_frmSave() Handles Me.frmSave
        Dim lcCode As String = ""
        Dim lcAsname As String = ""
        Dim lcFile As String = ""
        Dim lcSignFl As String = ""
        Dim lcPoacmfile As String = ""
        Dim lcRescan As String = "N"
        Dim lcFileName As String = ""
        ' All three export files share one suffix taken from the clock. At 14:05:09, for example,
        ' the names are asnmes140509.csv, SignFl140509.csv and POACM140509.csv. Two saves within
        ' the same second therefore reuse the same names, and OpenMode.Output truncates the
        ' earlier files.
        Dim lcTime As String = Format(Now, "HHmmss") & ".csv"
        Dim lcFileDirectrory As String = ""
        Dim lcCmFile As String = ""

        Try
            ' A blank email skips validation. An invalid one returns before the wait form is
            ' shown, and Exit Sub still passes through the Finally block.
            If ctxtEmailID.Text.Trim <> "" Then
                If Not moLdcommFunc.LD_EmailCheck(ctxtEmailID.Text, False) Then
                    XtraMessageBox.Show("Enter Correct Email-Id", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
                    ctxtEmailID.Focus()
                    Exit Sub
                End If
            End If
            WaitForm.Instance("Saving...", Me) = True
            ' The three name parts are joined with single spaces, so a blank middle name gives two
            ' spaces, as in "A  B".
            lcAsname = Me.ctxtFirstName.Text & " " & Me.ctxtMiddleName.Text & " " & Me.ctxtLastName.Text
            lcFile = "asnmes" & lcTime
            lcSignFl = "SignFl" & lcTime
            FileOpen(1, gcLocalOutPutFolder & "/" & lcFile, OpenMode.Output)
            FileOpen(2, gcLocalOutPutFolder & "/" & lcSignFl, OpenMode.Output)
            ' Each cell is trimmed, stripped of commas and followed by a comma. A row holding 12
            ' and "A, B" is written as "12,A B,", which keeps embedded commas from adding columns.
            For lnRow = 0 To grVwAuthSign.RowCount - 1
                lcFileName = ""
                For lnColumn = 0 To grVwAuthSign.Columns.Count - 1
                    lcFileName = lcFileName & grVwAuthSign.GetRowCellValue(lnRow, grVwAuthSign.Columns.Item(lnColumn).FieldName).ToString.Trim.Replace(",", "") & ","
                Next
                PrintLine(1, lcFileName)
                lcFileName = ""
            Next
            ' The line of four commas is written after the last row of each comma-separated file.
            PrintLine(1, ",,,,")
            FileClose(1)
            lcFileName = ""
            For lnRow = 0 To grVWNumofSignatures.RowCount - 1
                lcFileName = ""
                For lnColumn = 0 To grVWNumofSignatures.Columns.Count - 1
                    lcFileName = lcFileName & grVWNumofSignatures.GetRowCellValue(lnRow, grVWNumofSignatures.Columns.Item(lnColumn).FieldName).ToString.Trim.Replace(",", "") & ","
                Next
                PrintLine(2, lcFileName)
                lcFileName = ""
            Next
            PrintLine(2, ",,,,")
            FileClose(2)
            ' CloseEditor commits any cell still being edited, so a value the user is typing
            ' reaches the POACM file.
            GrVwPOACMdetails.CloseEditor()
            lcCmFile = "POACM" & lcTime
            FileOpen(4, gcLocalOutPutFolder & "/" & lcCmFile, OpenMode.Output)
            lcFileName = ""
            With GrVwPOACMdetails
                For lnRow = 0 To GrVwPOACMdetails.RowCount - 1
                    lcFileName = ""
                    ' POACM lines have five fields, each followed by a pipe. Only CCMID and
                    ' CUNIFIEDSETTACCOUNT are trimmed, and the file ends with a line of four
                    ' pipes.
                    lcFileName = lcFileName & GrVwPOACMdetails.GetRowCellValue(lnRow, "NEXCHANGEID") & "|"
                    lcFileName = lcFileName & GrVwPOACMdetails.GetRowCellValue(lnRow, "NCLEARINGHOUSEID") & "|"
                    lcFileName = lcFileName & GrVwPOACMdetails.GetRowCellValue(lnRow, "CCMID").ToString.Trim & "|"
                    lcFileName = lcFileName & GrVwPOACMdetails.GetRowCellValue(lnRow, "CUNIFIEDSETTACCOUNT").ToString.Trim & "|"
                    lcFileName = lcFileName & GrVwPOACMdetails.GetRowCellValue(lnRow, "CMAPCMID") & "|"
                    PrintLine(4, lcFileName)
                Next
            End With
            PrintLine(4, "||||")
            FileClose(4)
            ' The files are already written locally at this point, whatever the answer. Only Yes
            ' uploads them and calls the procedure.
            lcCode = (XtraMessageBox.Show("Do You Want To Save", "ZENSATRO - " & Me.Text, MessageBoxButtons.YesNoCancel))
            If lcCode = vbYes Then
                ' The uploads run in order. When one fails the method returns, files uploaded
                ' before it stay uploaded, and the procedure is not called.
                If Not (Ftptransfer(gcLocalOutPutFolder, lcFile)) Then Exit Sub
                If Not (Ftptransfer(gcLocalOutPutFolder, lcSignFl)) Then Exit Sub
                If Not (Ftptransfer(gcLocalOutPutFolder, lcCmFile)) Then Exit Sub
                Dim loDataTable As ArrayList
                loDataTable = New ArrayList
                loDataTable.Add("oresult¥O¥C¥")
                loDataTable.Add("icuact¥I¥C¥" & mCucat)
                loDataTable.Add("indpid¥I¥N¥" & Me.leDP.Text)
                loDataTable.Add("icpoainternalrefid¥I¥C¥" & ctxtUniqueRef.Text)
                loDataTable.Add("icmasterpoaid¥I¥C¥" & ctxtMasterPOAID.Text)
                loDataTable.Add("inbostatuscode¥I¥N¥" & leStatus.EditValue)
                loDataTable.Add("inbosubstatuscode¥I¥N¥" & leSubStatus.EditValue)
                loDataTable.Add("icconfirmationwaived¥I¥C¥" & IIf(chkConfWaived.CheckState = CheckState.Checked, "Y", "N"))
                loDataTable.Add("instatementfrequency¥I¥N¥" & leStatement.EditValue)
                loDataTable.Add("icpannumber¥I¥C¥" & ctxtPANNumber.Text)
                ' A blank signature count is sent as 0 rather than an empty numeric value.
                loDataTable.Add("innoofsigns¥I¥N¥" & IIf(ntxtNoofSignatures.Text.Trim = "", 0, ntxtNoofSignatures.Text))
                loDataTable.Add("icaccountname¥I¥C¥" & lcAsname)
                loDataTable.Add("icaddress1¥I¥C¥" & ctxtAddress1.Text)
                loDataTable.Add("icaddress2¥I¥C¥" & ctxtAddress2.Text)
                loDataTable.Add("icaddress3¥I¥C¥" & ctxtAddress3.Text)
                loDataTable.Add("iccity¥I¥C¥" & ctxtCity.Text)
                loDataTable.Add("icstate¥I¥C¥" & Convert.ToString(leStatename.EditValue).Trim)
                loDataTable.Add("iccountry¥I¥C¥" & ctxtCountry.Text)
                loDataTable.Add("icpin¥I¥C¥" & ctxtPinCode.Text)
                loDataTable.Add("ictelephone¥I¥C¥" & ctxtTeleNumber.Text)
                loDataTable.Add("icfax¥I¥C¥" & ctxtFaxNumber.Text)
                loDataTable.Add("icemail¥I¥C¥" & ctxtEmailID.Text)
                loDataTable.Add("ictitle¥I¥C¥" & leTitle.Text)
                loDataTable.Add("icsuffix¥I¥C¥" & ctxtSuffix.Text)
                loDataTable.Add("icmiddlename¥I¥C¥" & ctxtMiddleName.Text)
                loDataTable.Add("iclastname¥I¥C¥" & ctxtLastName.Text)
                loDataTable.Add("incustomeroccupation¥I¥N¥" & leOccupation.EditValue)
                loDataTable.Add("icuserfield4¥I¥C¥" & ctxtPANExemption.Text)
                loDataTable.Add("inuserfield5¥I¥N¥" & 1)
                loDataTable.Add("icsignfolder¥I¥C¥" & "CDSLPOASIGN")
                loDataTable.Add("icfilename¥I¥C¥" & lcFile)
                loDataTable.Add("icfiledirectory¥I¥C¥" & gcOutputfolder)
                loDataTable.Add("icrescansigns¥I¥C¥" & lcRescan)
                loDataTable.Add("icfilenameforpoasing¥I¥C¥" & lcSignFl)
                ' Only the first character of the POA type text is sent, or a single space when
                ' the text is blank.
                If Me.cmbPOATypeFlag.Text.Trim = "" Then
                    loDataTable.Add("icmasterpoatype¥I¥C¥" & " ")
                Else
                    loDataTable.Add("icmasterpoatype¥I¥C¥" & Me.cmbPOATypeFlag.Text.Substring(0, 1))
                End If
                ' Val of the first character gives the mapping flag, so text starting with "1"
                ' sends 1, and a blank or non-digit first character sends 0.
                If Me.cmbMappingFlag.Text.Trim = "" Then
                    loDataTable.Add("inmappingflag¥I¥N¥" & 0)
                Else
                    loDataTable.Add("inmappingflag¥I¥N¥" & Val(Me.cmbMappingFlag.Text.Substring(0, 1)))
                End If
                loDataTable.Add("icpoacmfile¥I¥C¥" & lcCmFile)
                ' The procedure returns a string. Its first two characters act as a status code,
                ' and the rest is the message shown to the user.
                lcPoacmfile = LD_ExecProcedure("ZENSATRO.PK_POAASSIGNMENT.SP_POAASSIGNMENT", loDataTable, gcUserId, gcUserPass, gcDataString(0), 1)
                WaitForm.Instance("Loading...", Nothing) = False
                ' Any status other than 99 shows the message and leaves the form as it is, still
                ' editable, so the user can correct it and save again.
                If lcPoacmfile.Substring(0, 2) <> "99" Then
                    Call XtraMessageBox.Show(lcPoacmfile.Substring(2), "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
                    Exit Sub
                Else
                    Call XtraMessageBox.Show(lcPoacmfile.Substring(2), "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
                    ' On success the navigator table is reloaded and the saved record is shown by
                    ' its unique reference. The grids are refilled for the DP id and master POA
                    ' id, Save is disabled, and the fields are locked.
                    FillDNFillDisplay()
                    Call DisplayRecords(ctxtUniqueRef.Text)
                    FillGrid(Me.leDP.Text, ctxtMasterPOAID.Text)
                    moLDToolBar.LD_EnableDisableToolBar(brMainMenu, "Save")
                    moLdcommFunc.LD_EnableChange(Me, False)
                    DNFillDisplay.Enabled = True
                    mCucat = "R"
                End If
            ElseIf lcCode = vbNo Then
                ' Answering No keeps the form editable and leaves mCucat unchanged, so the user
                ' can keep editing and save later.
                moLdcommFunc.LD_EnableChange(Me, True)
            ElseIf lcCode = vbCancel Then
                ' Cancel works like Refresh without the confirmation prompt, but it sets mCucat to
                ' C and also refills the grids from the first row. In that row, column 1 is passed
                ' as the DP id and column 0 as the key.
                mCucat = "C"
                moLdcommFunc.LD_EnableChange(Me, False)
                For Each loItem In brMainMenu.Items
                    If loItem.name = "Save" Then
                        loItem.enabled = False
                    Else
                        loItem.enabled = True
                    End If
                Next
                FillDNFillDisplay()
                If moDataTable.Rows.Count > 0 Then
                    Call DisplayRecords(moDataTable.Rows(0).Item(0).ToString)
                    Call FillGrid(moDataTable.Rows(0).Item(1), moDataTable.Rows(0).Item(0).ToString)
                End If
                DNFillDisplay.Enabled = True
            End If
        Catch oExcep As Exception
            CatchOperations(oExcep, Me)
        Finally
            ' The wait form is closed on every exit path, including the early returns after a
            ' failed upload or a non-99 status.
            WaitForm.Instance("Loading...", Nothing) = False
        End Try
    End Sub

    Private Sub frmMasterPOA_frmFind() Handles Me.frmFind
        Dim loSearch As frmCommonSearch
        Dim laSearchData() As String
        Try
            loSearch = New frmCommonSearch
            ' pHelpon is set before the dialog opens so that frmCommonSearch can choose which
            ' search to run.
            pHelpon = "CDSLPOA"
            Call loSearch.ShowDialog(Me)
            ' The search result is split on ¥. When the first field is empty the method returns
            ' without changing the display. Otherwise field 1 is the record key, and pnNetPosition
            ' moves the navigator to match.
            laSearchData = Split(loSearch.pcSearchRetString, "¥")
            If laSearchData(0) = Nothing Then Exit Sub
            Call DisplayRecords(laSearchData(1))
            DNFillDisplay.Position = loSearch.pnNetPosition
        Catch oExcep As Exception
            CatchOperations(oExcep, Me)
        End Try
    End Sub

    Private Sub DNFillDisplay_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.NavigatorButtonClickEventArgs) Handles DNFillDisplay.ButtonClick
        Dim lnCurrentRow As Integer
        Dim lcFlag As String
        Try
            '//If User Pressing Add or Edit Button Request in that condition Cursor Movement is Disable 
            If Not ((mCucat = "I") Or (mCucat = "U")) Then
                lnCurrentRow = DNFillDisplay.Position
                lcFlag = e.Button.ButtonType.ToString
                ' First, Last, Next and Prev compute a target row from the current position. Any
                ' other button leaves the position unchanged, which redisplays the current row.
                Select Case lcFlag
                    Case "First"
                        lnCurrentRow = 0
                    Case "Last"
                        lnCurrentRow = moDataTable.Rows.Count - 1
                    Case "Next"
                        lnCurrentRow = lnCurrentRow + 1
                    Case "Prev"
                        lnCurrentRow = lnCurrentRow - 1
                End Select
                ' An out-of-range target, such as Prev on row 0 giving -1 or Next past the last
                ' row, shows nothing new, but the navigation is still audited.
                If (lnCurrentRow >= 0) And (lnCurrentRow <= moDataTable.Rows.Count - 1) Then
                    Call DisplayRecords(moDataTable.Rows(lnCurrentRow).Item(0).ToString)
                End If
                ActionAudit.Instance.RegisterAction(ActionAudit.UserAction.Navigate, frmMenu.mnulabel)
            End If
        Catch oExcep As Exception
            CatchOperations(oExcep, Me)
        End Try
    End Sub


    ''' <summary>
    ''' Each query fills one lookup editor through LD_FillLookUpCombo. The tables are read over the
    ''' cmcdsllink database link, and an error in any query stops the remaining lookups.
    ''' </summary>
    Private Sub FillComboBox()
        Try
            Dim lcQuery As String
            Dim lcFillCombo As String
            lcQuery = ""
            lcQuery = lcQuery & " Select tblcompanymaster.nDpid as NDPID,tblcompanymaster.nFirmnumber as nFirmnumber "
            lcQuery = lcQuery & " from dpcdsl.tblCompanymaster@cmcdsllink tblcompanymaster order by nDpid "
            lcFillCombo = LD_FillLookUpCombo(leDP, lcQuery, gcUserId, gcUserPass, gcDataString(0), Nothing)
            lcQuery = ""
            lcQuery = lcQuery & " SELECT TBLSTATEMENTFREQUENCYLOOKUP.CSTATEMENTDESCRIPTION AS CSTATEMENTDESCRIPTION, "
            lcQuery = lcQuery & " TBLSTATEMENTFREQUENCYLOOKUP.NSTATEMENTFREQUENCY AS NSTATEMENTFREQUENCY "
            lcQuery = lcQuery & " FROM DPCDSL.TBLSTATEMENTFREQUENCYLOOKUP@CMCDSLLINK TBLSTATEMENTFREQUENCYLOOKUP "
            lcFillCombo = LD_FillLookUpCombo(leStatement, lcQuery, gcUserId, gcUserPass, gcDataString(0), Nothing)
            lcQuery = ""
            lcQuery = lcQuery & " SELECT TBLCUSTOMERSTATUSLOOKUP.CCUSTOMERSTATUS AS CCUSTOMERSTATUS, "
            lcQuery = lcQuery & " TBLCUSTOMERSTATUSLOOKUP.NCUSTOMERSTATUSCODE AS NCUSTOMERSTATUSCODE "
            lcQuery = lcQuery & " FROM DPCDSL.TBLCUSTOMERSTATUSLOOKUP@CMCDSLLINK TBLCUSTOMERSTATUSLOOKUP ORDER BY CCUSTOMERSTATUS "
            lcFillCombo = LD_FillLookUpCombo(leStatus, lcQuery, gcUserId, gcUserPass, gcDataString(0), Nothing)
            lcQuery = ""
            lcQuery = lcQuery & " SELECT TBLCUSTOMEROCCUPATIONLOOKUP.CCUSTOMEROCCUPATIONTYPE AS CCUSTOMEROCCUPATIONTYPE, "
            lcQuery = lcQuery & " TBLCUSTOMEROCCUPATIONLOOKUP.NCUSTOMEROCCUPATION AS NCUSTOMEROCCUPATION "
            lcQuery = lcQuery & " FROM DPCDSL.TBLCUSTOMEROCCUPATIONLOOKUP@CMCDSLLINK ORDER BY CCUSTOMEROCCUPATIONTYPE "
            lcFillCombo = LD_FillLookUpCombo(leOccupation, lcQuery, gcUserId, gcUserPass, gcDataString(0), Nothing)
            lcQuery = ""
            lcQuery = lcQuery & " SELECT TBLGENERALCATEGORY.CCATDESC AS CTITLE FROM DPCDSL.TBLGENERALCATEGORY@CMCDSLLINK TBLGENERALCATEGORY "
            ' Titles are limited to rows whose category code is 4, sorted by description.
            lcQuery = lcQuery & " WHERE TBLGENERALCATEGORY.NCATCD = 4 ORDER BY TBLGENERALCATEGORY.CCATDESC "
            lcFillCombo = LD_FillLookUpCombo(leTitle, lcQuery, gcUserId, gcUserPass, gcDataString(0), Nothing)
            lcQuery = ""
            lcQuery = lcQuery & " Select rtrim(tblStateslookup.cStateName) as CSTATENAME from dpcdsl.tblStateslookup@cmcdsllink tblStateslookup "
            lcQuery = lcQuery & " Order by cStateName "
            lcFillCombo = LD_FillLookUpCombo(leStatename, lcQuery, gcUserId, gcUserPass, gcDataString(0), Nothing)
            lcQuery = ""
            lcQuery = lcQuery & " SELECT TBLCUSTOMERSUBSTATUSLOOKUP.CCUSTOMERSTATUS AS CCUSTOMERSUBSTATUS, "
            lcQuery = lcQuery & " TBLCUSTOMERSUBSTATUSLOOKUP.NCUSTOMERSUBSTATUSCODE AS NCUSTOMERSUBSTATUSCODE "
            lcQuery = lcQuery & " FROM DPCDSL.TBLCUSTOMERSUBSTATUSLOOKUP@CMCDSLLINK "
            lcFillCombo = LD_FillLookUpCombo(leSubStatus, lcQuery, gcUserId, gcUserPass, gcDataString(0), Nothing)
        Catch exp As Exception
            CatchOperations(exp, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Binds two grids. Authorised names are filtered only by DP id, and multiple signatures are
    ''' filtered by DP id and master POA id. moViewGrid ends up holding the signatures table.
    ''' </summary>
    Private Sub FillGrid(ByVal LnDpPid As String, ByVal LcPOAInternalRefid As String)
        Dim lcQuery As String
        Dim lcReturn As String
        Try
            lcReturn = ""
            ' With a blank DP id the names grid keeps its previous data source. The signatures
            ' query still runs with DP id 0, because Val of a blank string is 0.
            If Not (LnDpPid = "") Then
                lcQuery = " "
                lcQuery = lcQuery & " Select tblCDSLpoaasnames.nAsnumber as NASNUMBER,tblCDSLpoaasnames.cAsname as CASNAME "
                ' CLng(Val(...)) turns the DP text into a whole number, so "12345" becomes 12345
                ' and non-numeric text becomes 0.
                lcQuery = lcQuery & " from tblCDSLpoaasnames tblCDSLpoaasnames Where tblCDSLpoaasnames.nDpid = " & CLng(Val(LnDpPid))
                moViewGrid = LD_DataTable(lcQuery, gcUserId, gcUserPass, gcDataString(0), lcReturn)
                Me.grConAuthSign.DataSource = moViewGrid.DefaultView
                Me.grVwAuthSign.OptionsBehavior.Editable = True
            End If
            lcQuery = " "
            lcQuery = lcQuery & " Select tblcdslpoamultiplesigns.cPoainternalrefid as CPOAINTERNALREFID, "
            lcQuery = lcQuery & " tblcdslpoamultiplesigns.cMasterpoaid as CMASTERPOAID, "
            lcQuery = lcQuery & " tblcdslpoamultiplesigns.nSignaturenumber as NSIGNATURENUMBER, "
            lcQuery = lcQuery & " Decode(tblcdslpoamultiplesigns.cStatusflag,'S','Setup','R','Replace','D','Delete') as CSTATUSFLAG, "
            lcQuery = lcQuery & " Decode(tblcdslpoamultiplesigns.cStatusflag,'S','Setup','R','Replace','D','Delete') as CSTATUSFLAG, "
            lcQuery = lcQuery & " 1 as nScan "
            lcQuery = lcQuery & " from tblcdslpoamultiplesigns tblcdslpoamultiplesigns "
            ' The second argument is matched against cMasterpoaid, and single quotes are doubled,
            ' so O'B becomes O''B inside the literal.
            lcQuery = lcQuery & " where nDpid = " & CLng(Val(LnDpPid)) & " and cMasterpoaid = '" & Replace(LcPOAInternalRefid, "'", "''") & "'"
            moViewGrid = LD_DataTable(lcQuery, gcUserId, gcUserPass, gcDataString(0), lcReturn)
            Me.grConNumofSignatures.DataSource = moViewGrid.DefaultView
            Me.grVWNumofSignatures.OptionsBehavior.Editable = True
        Catch exp As Exception
            CatchOperations(exp, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Leaving the unique reference field copies it into the master POA ID, so the two match unless
    ''' the ID is edited afterwards.
    ''' </summary>
    Private Sub ctxtUniqueRef_LostFocus(sender As Object, e As EventArgs) Handles ctxtUniqueRef.LostFocus
        ctxtMasterPOAID.Text = ctxtUniqueRef.Text
    End Sub
End Class
