' Keeps depository master records: it checks and saves the edited fields through a stored
' procedure, reloads the navigator and summary grid, and fills the edit fields and the firm
' check-list for one record. GetProcedure runs a save for the action code in mcUserAction ("I",
' "U" or "D"), then calls FillDataNavigator, FillGridDetails and DisplayRecords, and also
' GetFirmNumberGrid after a delete. The methods share state through moDataTable (navigator rows),
' moFirmAll and moDTFirmNumber (firm lists), and moFirmNumber and moInternalCode, which
' DisplayRecords sets and the save sends back. Every SQL text here reads tables through the
' cmldlink database link with the global user credentials. Option Compare Text makes string
' comparisons, such as the action codes and the "99" result prefix, case-insensitive.
Option Compare Text

Imports DevExpress.XtraEditors

Partial Public Class frmLDDepositoryMaster
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Saves the current record for the action in mcUserAction. It validates, packs each field into
    ''' a parameter list, runs the procedure, shows its message, then reloads the navigator and
    ''' grid, shows the right record, and locks the form back into view mode.
    ''' </summary>
    Private Sub GetProcedure()
        Try
            Dim cResult As String
            ' Only a short pincode is rejected here: "40001" (length 5) shows the tooltip and
            ' nothing is saved, but a longer or non-digit value passes this check.
            If cTxtPinCode.Text.Length < 6 Then
                moccmToolTip.ShowToolTip(cTxtPinCode, " Pincode Should be 6 digit long .", SystemIcons.Exclamation.ToBitmap, DevExpress.Utils.ToolTipLocation.LeftCenter, True)
                Exit Sub
            End If
            Dim oArrayList As New ArrayList
            oArrayList.Clear()
            ' Each entry is a "¥"-separated string with the value appended after the last
            ' separator; this first entry carries no value.
            oArrayList.Add("Oresult¥O¥C¥")
            oArrayList.Add("icuseraction¥I¥C¥" & mcUserAction)
            ' A comma is appended after the firm number before it is sent.
            oArrayList.Add("icfirmnumber¥I¥C¥" & moFirmNumber + ",")
            oArrayList.Add("icfinancialyear¥I¥C¥" & gcFinancialyear)

            ' On insert the internal code is sent empty; on update or delete the code loaded by
            ' DisplayRecords is sent.
            If mcUserAction = "I" Then
                oArrayList.Add("icinternalcode¥I¥C¥")
            Else
                oArrayList.Add("icinternalcode¥I¥C¥" & moInternalCode)
            End If
            oArrayList.Add("icdepositoryname¥I¥C¥" & cCtxtDpName.Text)
            oArrayList.Add("icdpcode¥I¥C¥" & cTxtDpCode.Text)
            oArrayList.Add("iccontactperson1¥I¥C¥" & cTxtContactPerson1.Text)
            oArrayList.Add("iccontactperson2¥I¥C¥" & cTxtContactPerson2.Text)
            oArrayList.Add("icaddress1¥I¥C¥" & cTxtAddress1.Text)
            oArrayList.Add("icaddress2¥I¥C¥" & cTxtAddress2.Text)
            oArrayList.Add("icaddress3¥I¥C¥" & ctxtAddress3.Text)
            oArrayList.Add("iccity¥I¥C¥" & LeCity.Text.ToString.Trim)
            oArrayList.Add("icstate¥I¥C¥" & LeState.Text.ToString.Trim)
            oArrayList.Add("inpincode¥I¥N¥" & cTxtPinCode.Text)
            ' Empty phone, fax, mobile and pager fields are sent as a single space, while other
            ' empty fields are sent as empty text.
            oArrayList.Add("icofficetelephone1¥I¥C¥" & IIf(cTxtTelephoneNo1.Text.ToString = "", " ", cTxtTelephoneNo1.Text.ToString))
            oArrayList.Add("icofficetelephone2¥I¥C¥" & IIf(cTxtTelPhoneNo2.Text.ToString = "", " ", cTxtTelPhoneNo2.Text.ToString))
            oArrayList.Add("icofficetelephone3¥I¥C¥" & IIf(cTxtTelPhoneNo3.Text.ToString = "", " ", cTxtTelPhoneNo3.Text.ToString))
            oArrayList.Add("icfax¥I¥C¥" & IIf(cTxtFAX.Text.ToString = "", " ", cTxtFAX.Text.ToString))
            oArrayList.Add("icmobile¥I¥C¥" & IIf(cTxtMobileNo.Text.ToString = "", " ", cTxtMobileNo.Text.ToString))
            oArrayList.Add("icpager¥I¥C¥" & IIf(cTxtPagerNo.Text.ToString = "", " ", cTxtPagerNo.Text.ToString))
            oArrayList.Add("icdepository¥I¥C¥" & cCboDepository.Text)

            cResult = ""
            cResult = LD_ExecProcedure("ZENSATRO.Sp_LDDepositoryMaster", oArrayList, gcUserId, gcUserPass, gcDataString(0), 1)
            ' Only a result starting with "99" counts as success; any other text is shown whole
            ' and the form stays in edit mode. A result shorter than two characters makes
            ' Substring throw, which ends in the Catch block.
            If cResult.Substring(0, 2) <> "99" Then
                XtraMessageBox.Show(cResult, "ZENSATRO -Depository Master", MessageBoxButtons.OK)
                Exit Sub
            Else
                ' On success the two-character prefix is stripped before the message is shown.
                XtraMessageBox.Show(cResult.Substring(2), "ZENSATRO -Depository Master", MessageBoxButtons.OK)
            End If

            ' The navigator must be reloaded first, because the branches below read moDataTable.
            FillDataNavigator()
            FillGridDetails()

            If mcUserAction = "D" Then
                ' After a delete, the first navigator row is shown. If no rows are left, no record
                ' is shown.
                If moDataTable.Rows.Count > 0 Then
                    GetFirmNumberGrid(moDataTable.Rows(0).Item("CINTERNALCODE"), moDataTable.Rows(0).Item("cfirmnumber"))
                    DisplayRecords(moDataTable.Rows(0).Item("CINTERNALCODE"), moDataTable.Rows(0).Item("cfirmnumber"))
                End If
            ElseIf mcUserAction = "U" Then
                ' After an update the record at the navigator's current position is shown again
                ' from the reloaded table.
                DisplayRecords(moDataTable.Rows(dnFillDisplay.Position).Item("CINTERNALCODE"), moDataTable.Rows(dnFillDisplay.Position).Item("cfirmnumber"))
            ElseIf mcUserAction = "I" Then
                ' After an insert the record is found by the code in ctxtInternalCode and the firm
                ' chosen in CmbFirmName.
                DisplayRecords(ctxtInternalCode.Text, CmbFirmName.EditValue)
            End If
            ' These steps return the toolbar, fields, navigator and grid to view mode, and run
            ' only after a successful save.
            moLdToolBar.LD_EnableDisableToolBar(LDBarManager, "Save")
            moLdCommonFunction.LD_EnableChange(Me, False)
            Me.dnFillDisplay.Enabled = True
            Me.grConDepository.Enabled = True
        Catch ex As Exception
            Dim oErr As Object = ex
            CatchOperations(oErr, Me)
            ex = oErr
        End Try
    End Sub

    ''' <summary>
    ''' Reloads the summary grid with every depository row, sorted by name; the quoted aliases
    ''' become the grid column captions.
    ''' </summary>
    Private Sub FillGridDetails()
        Try
            Dim cErrormsg As String = ""
            Dim cSQLStr As String = ""
            cSQLStr += " select tbldepositorymaster.cdpcode as ""DP Code"","
            cSQLStr += " CDEPOSITORYNAME as ""Depository Name"", CDEPOSITORY as ""Depository"","
            cSQLStr += " CCONTACTPERSON1 as ""Contact Person 1"","
            cSQLStr += " CCONTACTPERSON2 as ""Contact Person 2"",cfirmnumber as ""Firm Number"","
            cSQLStr += " CADDRESS1 as ""Address 1"","
            cSQLStr += " CADDRESS2 as ""Address 2"","
            cSQLStr += " CADDRESS3 as ""Address 3"","
            cSQLStr += " CCITY as ""City"","
            cSQLStr += " CSTATE as ""State"","
            cSQLStr += " NPINCODE as ""Pincode"","
            cSQLStr += " COFFICETELEPHONE1 as ""Office Telephone 1"","
            cSQLStr += " COFFICETELEPHONE2 as ""Office Telephone 2"","
            cSQLStr += " COFFICETELEPHONE3 as ""Office Telephone 3"","
            cSQLStr += " CFAX as ""Fax"","
            cSQLStr += " CMOBILE as ""Mobile"","
            cSQLStr += " CPAGER as ""Pager"","
            cSQLStr += " cinternalcode"
            cSQLStr += " from ldbo.tbldepositorymaster@cmldlink order by CDEPOSITORYNAME"

            Dim oDataTable As DataTable = New DataTable
            oDataTable = LD_DataTable(cSQLStr, gcUserId, gcUserPass, gcDataString(0), cErrormsg)
            ' The grid is bound to the query result and its columns are then sized to their
            ' content.
            grConDepository.DataSource = LD_DataTable(cSQLStr, gcUserId, gcUserPass, gcDataString(0), cErrormsg)
            SetGridFeatures(grVwDepositoryDetail)
            grVwDepositoryDetail.BestFitColumns()

        Catch ex As Exception
            Dim oErr As Object = ex
            CatchOperations(oErr, Me)
            ex = oErr
        End Try
    End Sub

    ''' <summary>
    ''' Loads one record by internal code and firm number into the edit fields. If either argument
    ''' is empty nothing is queried and the fields keep their old values.
    ''' </summary>
    Private Sub DisplayRecords(ByVal InternalCode As String, ByVal FirmNumber As String)
        Try
            Dim cErrormsg As String = ""
            Dim cSQLStr As String = ""
            If InternalCode <> "" And FirmNumber <> "" Then
                cSQLStr += " select tbldepositorymaster.cdpcode as ""DP Code"",cfirmnumber,"
                cSQLStr += " tbldepositorymaster.CDEPOSITORYNAME as ""Depository Name"","
                cSQLStr += " CCONTACTPERSON1 as ""ContactPerson1"","
                cSQLStr += " CCONTACTPERSON2 as ""ContactPerson2"","
                cSQLStr += " CADDRESS1 as ""Address1"","
                cSQLStr += " CADDRESS2 as ""Address2"","
                cSQLStr += " CADDRESS3 as ""Address3"","
                cSQLStr += " CCITY as ""City"","
                cSQLStr += " CSTATE as ""State"","
                cSQLStr += " NPINCODE as ""Pincode"","
                cSQLStr += " cofficetelephone1 as ""Office Telephone 1"","
                cSQLStr += " cofficetelephone2 as ""Office Telephone 2"","
                cSQLStr += " cofficetelephone3 as ""Office Telephone 3"","
                cSQLStr += " cfax as ""Fax"","
                cSQLStr += " CMOBILE as ""Mobile"","
                cSQLStr += " CPAGER as ""Pager"","
                cSQLStr += " CDEPOSITORY as ""Depository"",cinternalcode"
                cSQLStr += " from ldbo.tbldepositorymaster@cmldlink tbldepositorymaster "
                ' Single quotes are doubled so a value such as O'Brien becomes O''Brien inside the
                ' SQL literal.
                cSQLStr += " where cinternalcode='" & Replace(InternalCode, "'", "''") & "'"
                cSQLStr += " and cfirmnumber= '" & Replace(FirmNumber, "'", "''") & "' "
                cSQLStr += " order by CDEPOSITORYNAME"

                Dim dt As New DataTable
                dt = LD_DataTable(cSQLStr, gcUserId, gcUserPass, gcDataString(0), cErrormsg)
                If Not (dt Is Nothing) Then
                    If dt.Rows.Count > 0 Then
                        ' moFirmNumber and moInternalCode (below) are taken from the loaded row,
                        ' so a later update or delete sends this record's keys.
                        moFirmNumber = dt.Rows(0).Item("cfirmnumber").ToString.Trim
                        ' A null column value is shown as an empty field.
                        cCtxtDpName.Text = dt.Rows(0).Item("Depository Name").ToString.Trim
                        cTxtDpCode.Text = ""
                        cTxtDpCode.Text = dt.Rows(0).Item("DP Code").ToString.Trim
                        cCboDepository.Text = dt.Rows(0).Item("Depository").ToString.Trim
                        cTxtContactPerson1.Text = dt.Rows(0).Item("ContactPerson1").ToString.Trim
                        cTxtContactPerson2.Text = dt.Rows(0).Item("ContactPerson2").ToString.Trim
                        cTxtAddress1.Text = dt.Rows(0).Item("Address1").ToString.Trim
                        cTxtAddress2.Text = dt.Rows(0).Item("Address2").ToString.Trim
                        ctxtAddress3.Text = dt.Rows(0).Item("Address3").ToString.Trim
                        LeCity.Text = dt.Rows(0).Item("City").ToString.Trim
                        ' Unlike the other fields, the pincode is assigned without ToString or
                        ' Trim.
                        cTxtPinCode.Text = dt.Rows(0).Item("Pincode")
                        LeState.Text = dt.Rows(0).Item("State").ToString.Trim
                        cTxtTelephoneNo1.Text = dt.Rows(0).Item("Office Telephone 1").ToString.Trim
                        cTxtTelPhoneNo2.Text = dt.Rows(0).Item("Office Telephone 2").ToString.Trim
                        cTxtTelPhoneNo3.Text = dt.Rows(0).Item("Office Telephone 3").ToString.Trim
                        cTxtFAX.Text = dt.Rows(0).Item("Fax").ToString.Trim
                        cTxtMobileNo.Text = dt.Rows(0).Item("Mobile").ToString.Trim
                        cTxtPagerNo.Text = dt.Rows(0).Item("Pager").ToString.Trim
                        moInternalCode = dt.Rows(0).Item("CINTERNALCODE")
                    End If
                End If
                ' The firm name comes from moDTFirmNumber, which GetFirmNumberGrid fills, so it
                ' reflects that method's last call rather than this query.
                If moDTFirmNumber.Rows.Count <> 0 Then
                    CmbFirmName.Text = moDTFirmNumber.Rows(0).Item("Firm").ToString
                End If
            End If
        Catch ex As Exception
            Dim oErr As Object = ex
            CatchOperations(oErr, Me)
            ex = oErr
        End Try
    End Sub

    ''' <summary>
    ''' Loads the firm number, internal code and DP code of every depository into moDTFirmNumber's
    ''' sibling table moDataTable and binds the navigator to it; GetProcedure and Refresh read rows
    ''' from this table by index.
    ''' </summary>
    Private Sub FillDataNavigator()
        Try
            Dim cSQLStr As String = ""
            Dim cErrormsg As String = ""
            ' No ORDER BY is given, so row 0, used after delete and refresh, is whichever row the
            ' database returns first.
            cSQLStr += "select cfirmnumber,cinternalcode,cdpcode from ldbo.tbldepositorymaster@cmldlink"
            moDataTable = LD_DataTable(cSQLStr, gcUserId, gcUserPass, gcDataString(0), cErrormsg)
            dnFillDisplay.DataSource = moDataTable
        Catch ex As Exception
            Dim oErr As Object = ex
            CatchOperations(oErr, Me)
            ex = oErr
        End Try
    End Sub

    ''' <summary>
    ''' Takes the next value of a database sequence and puts it in ctxtInternalCode, which the
    ''' insert path of GetProcedure later uses to show the new record.
    ''' </summary>
    Private Sub GetInternalCode()
        Try
            Dim cErrormsg As String = ""
            Dim oDT As New DataTable
            Dim cSQLStr As String = ""
            cSQLStr += "  Select  ldbo.Sq_Nsdlcdsldpuniquenumber.Nextval@cmldlink as CINTERNALCODE from Dual "
            oDT = LD_DataTable(cSQLStr, gcUserId, gcUserPass, gcDataString(0), cErrormsg)
            ' If the query fails and returns no rows, Rows(0) throws and the Catch block handles
            ' it.
            ctxtInternalCode.Text = oDT.Rows(0).Item("CINTERNALCODE")
        Catch ex As Exception
            Dim oErr As Object = ex
            CatchOperations(oErr, Me)
            ex = oErr
        End Try
    End Sub

    ''' <summary>
    ''' Fills the depository choice with two fixed entries and selects the first. Each call appends
    ''' both entries again, so a second call would list each twice.
    ''' </summary>
    Private Sub FillDepository()
        Try
            cCboDepository.Properties.Items.Add("NSDL")
            cCboDepository.Properties.Items.Add("CDSL")
            cCboDepository.SelectedIndex = 0
        Catch ex As Exception
            Dim oErr As Object = ex
            CatchOperations(oErr, Nothing)
            ex = oErr
        End Try
    End Sub

    ''' <summary>
    ''' After a Yes answer, drops any pending edit, returns the form to view mode and shows the
    ''' first navigator row.
    ''' </summary>
    Private Sub Refresh()
        Try
            If XtraMessageBox.Show("Do You want to Refresh ", "ZENSATRO -Depository Master", MessageBoxButtons.YesNo) = DialogResult.Yes Then
                ' The firm check-list is made read-only again only when leaving an update.
                If mcUserAction = "U" Then grVwFirmName.OptionsBehavior.Editable = False
                mcUserAction = "R"
                moLdToolBar.LD_EnableDisableToolBar(LDBarManager, "Save")
                moLdCommonFunction.LD_EnableChange(Me, False)
                Me.dnFillDisplay.Enabled = True
                Me.grConDepository.Enabled = True
                ' With an empty navigator table Rows(0) throws and the Catch block handles it.
                DisplayRecords(moDataTable.Rows(0).Item("CINTERNALCODE"), moDataTable.Rows(0).Item("cfirmnumber"))
                GetFirmNumberGrid(moDataTable.Rows(0).Item("CINTERNALCODE"), moDataTable.Rows(0).Item("cfirmnumber"))
                ' Moving the navigator to the first row keeps it in step with the record shown
                ' above.
                dnFillDisplay.Position = 0
            End If
        Catch ex As Exception
            Dim oErr As Object = ex
            CatchOperations(oErr, Me)
            ex = oErr
        End Try
    End Sub

    ''' <summary>
    ''' Loads every firm into moFirmAll with Select = 0, then ticks the firms that share this
    ''' depository's internal code and binds the firm grid. Firm, when given, narrows the match to
    ''' that firm number.
    ''' </summary>
    Private Sub GetFirmNumberGrid(ByVal InternalCode As String, Optional ByVal Firm As String = Nothing)
        Try
            Dim cErrormsg As String = ""
            Dim cSQLStr As String = ""
            cSQLStr = "select 0 as ""Select"",tblfirmcreation.cuserfirmcode as ""FirmNumber"" ,tblfirmcreation.cfirmname as ""Firm"" from tblfirmcreation@cmldlink  order by cfirmname"
            moFirmAll = LD_DataTable(cSQLStr, gcUserId, gcUserPass, gcDataString(0), cErrormsg)

            ' An internal code of "0" loads moFirmAll only; the grid is not rebound and
            ' moDTFirmNumber keeps its previous rows.
            If InternalCode <> "0" Then
                Dim cSQLStr1 As String = ""
                Dim cErrormsg1 As String = ""
                cSQLStr1 += " select distinct  0 as ""Select"",tbldepo.cfirmnumber as ""FirmNumber"" ,tblfirmcreation.cfirmname as ""Firm"""
                cSQLStr1 += " from ldbo.tbldepositorymaster@cmldlink tbldepo,ldbo.tblfirmcreation@cmldlink"
                cSQLStr1 += " where cinternalcode= '" & Replace(InternalCode, "'", "''") & "'"
                cSQLStr1 += " and tbldepo.cfirmnumber = tblfirmcreation.cuserfirmcode"
                ' A Nothing or empty Firm adds no firm filter, so all firms linked to the code are
                ' matched.
                If Not Firm = "" Then
                    cSQLStr1 += " and tbldepo.cfirmnumber = '" & Replace(Firm, "'", "''") & "'"
                End If
                moDTFirmNumber = LD_DataTable(cSQLStr1, gcUserId, gcUserPass, gcDataString(0), cErrormsg1)

                If moDTFirmNumber.Rows.Count > 0 Then

                    If moDTFirmNumber IsNot Nothing Then
                        If moDTFirmNumber.Rows.Count > 0 Then
                            For i As Integer = 0 To moDTFirmNumber.Rows.Count() - 1
                                ' The check editor maps checked to 1 and unchecked, grayed and
                                ' null to 0, matching the numeric Select column.
                                With RepositoryItemCheckEdit1
                                    .ValueChecked = 1D
                                    .ValueUnchecked = 0D
                                    .ValueGrayed = 0D
                                    .NullStyle = DevExpress.XtraEditors.Controls.StyleIndeterminate.Grayed
                                    .NullText = 0D
                                End With
                                ' The join picks the rows of moFirmAll whose FirmNumber appears in
                                ' moDTFirmNumber. With firms A, B and C and a depository linked
                                ' only to B, just B's Select becomes 1.
                                Dim iResult = From Firmcreation As DataRow In moFirmAll.Rows Join Depositorymaster In moDTFirmNumber.AsEnumerable() On Firmcreation.Item("FirmNumber") Equals Depositorymaster.Item("FirmNumber")
                                    Select Firmcreation
                                For Each row As DataRow In iResult.ToList()
                                    row("Select") = 1
                                Next
                                grConFirmName.DataSource = Nothing
                                grConFirmName.DataSource = moFirmAll
                                ' The grid is cleared and rebound so it shows the updated Select
                                ' values, and the check editor is set again on the new Select
                                ' column.
                                grVwFirmName.Columns("Select").ColumnEdit = RepositoryItemCheckEdit1
                            Next
                        End If
                    End If
                    ' The firm combo is cleared and then set to the first matched firm's name,
                    ' which DisplayRecords also reads.
                    CmbFirmName.EditValue = ""
                    CmbFirmName.Text = ""
                    CmbFirmName.Text = moDTFirmNumber.Rows(0).Item("Firm").ToString.Trim
                End If
            End If
        Catch ex As Exception
            Dim oErr As Object = ex
            CatchOperations(oErr, Me)
            ex = oErr
        End Try
    End Sub


    ''' <summary>
    ''' Binds the state lookup to all states; the display and value members are the same column, so
    ''' the edit value equals the name GetProcedure sends.
    ''' </summary>
    Private Sub GetState()
        Try
            Dim cErrormsg As String = ""
            Dim cSQLStr As String = ""
            cSQLStr = ""
            cSQLStr = " select tblstatelookup.cstate as ""State"" from tblstatelookup@cmldlink"
            With LeState
                .Properties.DataSource = LD_DataTable(cSQLStr, gcUserId, gcUserPass, gcDataString(0), cErrormsg)
                .Properties.DisplayMember = "State"
                .Properties.ValueMember = "State"
            End With
        Catch ex As Exception
            Dim oErr As Object = ex
            CatchOperations(oErr, Me)
            ex = oErr
        End Try
    End Sub

    ''' <summary>
    ''' Binds the city lookup the same way as GetState, with the city name as both display text and
    ''' value.
    ''' </summary>
    Private Sub GetCity()
        Try
            Dim cErrormsg As String = ""
            Dim cSQLStr As String = ""
            cSQLStr = ""
            cSQLStr = " select tblcitylookup.ccity as ""City"" from tblcitylookup@cmldlink"
            With LeCity
                .Properties.DataSource = LD_DataTable(cSQLStr, gcUserId, gcUserPass, gcDataString(0), cErrormsg)
                .Properties.DisplayMember = "City"
                .Properties.ValueMember = "City"
            End With
        Catch ex As Exception
            Dim oErr As Object = ex
            CatchOperations(oErr, Me)
            ex = oErr
        End Try
    End Sub

    ''' <summary>
    ''' Closing is cancelled unless mbclose has been set to True.
    ''' </summary>
    Private Sub frmLDDepositoryParticipantMaster_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Try
            If mbclose = False Then e.Cancel = True
        Catch ex As Exception
            Dim oErr As Object = ex
            CatchOperations(oErr, Me)
            ex = oErr
        End Try
    End Sub

End Class
