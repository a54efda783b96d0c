' Option Compare Text makes every string comparison in this file case-insensitive, so the toolbar
' item name check matches "exit" and the DP code check matches "in". The event handlers here drive
' a depository participant master form. Add, Edit and Delete each set mcUserAction to I, U or D
' and unlock the matching controls. Save validates the fields, packs them into a parameter list
' for the stored procedure ZENSATRO.Sp_LDDepositoryMaster, then reloads the navigator and grids
' and sets mcUserAction to R. Browse and Find pick a record through shared dialogs and show it
' with DisplayRecords and GetFirmNumberGrid, keyed by internal code and firm number.
Option Compare Text

Imports DevExpress.XtraEditors

Partial Public Class frmLDDepositoryMaster
    Inherits DevExpress.XtraEditors.XtraForm


    ''' <summary>
    ''' Puts the form into insert mode. All work happens only when Checkrole grants the add right;
    ''' otherwise the click does nothing.
    ''' </summary>
    Private Sub frmLDDepositoryMaster_frmAdd() Handles Me.frmAdd
        Try
            If Checkrole("LdDepositorymasterAdd", " ") = True Then
                mcUserAction = "I"

                moLdCommonFunction.LD_ClearControls(Me)
                moLdCommonFunction.LD_EnableChange(Me, True)
                moLdToolBar.LD_EnableDisableToolBar(LDBarManager, "New")
                dnFillDisplay.Enabled = False

                ' Only the toolbar item named Exit is disabled, so the form cannot be closed from
                ' the toolbar while a new record is being keyed.
                For Each moMenuItem As Object In LDBarManager.Items
                    If moMenuItem.Name = "Exit" Then
                        moMenuItem.enabled = False
                    End If
                Next
                FillDepository()
                GetAllFirmNumber()
                CmbFirmName.Focus()

            End If
        Catch ex As Exception
            Call CatchOperations(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Opens the common browse dialog over every depository row and shows the row the user picks.
    ''' </summary>
    Private Sub frmLDDepositoryMaster_frmBrowse() Handles Me.frmBrowse
        Dim lcSelectQuery As String
        Dim lcColValue As String
        Dim laValue() As String

        Try
            Dim loSearch As New FrmCommonBrowse
            lcSelectQuery = ""

            lcColValue = ""
            ' The first two columns must stay internal code and firm number, because fields 0 and
            ' 1 of the comma-separated return string are used as the record key.
            lcColValue = lcColValue & " select cinternalcode," &
                                      " cfirmnumber as ""FirmNumber"", tbldepositorymaster.cdpcode as ""DP Code"",CDEPOSITORYNAME as ""Depository Name""," &
                                      " CDEPOSITORY as ""Depository""," &
                                      " CCONTACTPERSON1 as ""Contact Person 1""," &
                                      " CCONTACTPERSON2 as ""Contact Person 2""," &
                                      " CADDRESS1 as ""Address 1""," &
                                      " CADDRESS2 as ""Address 2""," &
                                      " CADDRESS3 as ""Address 3""," &
                                      " CCITY as ""City""," &
                                      " CSTATE as ""State""," &
                                      " NPINCODE as ""Pincode""," &
                                      " CFAX as ""Fax""," &
                                      " CMOBILE as ""Mobile""," &
                                      " CPAGER as ""Pager""," &
                                      " COFFICETELEPHONE1 as ""Office Telephone 1""," &
                                      " COFFICETELEPHONE2 as ""Office Telephone 2""," &
                                      " COFFICETELEPHONE3 as ""Office Telephone 3""" &
                                      " from ldbo.tbldepositorymaster@cmldlink order by CDEPOSITORYNAME"

            With loSearch
                .pcBrowFormCap = "Browse : Depository Participant Master"
                .mbmultivalue = True
                .pcBrowQuery = lcColValue
                .Width = "600"
                .Location = New Point(100, 200)
                .pcColWidth = "100,100,100,100,100,100,100,100,100,100,100,100,100,100,100,100,100"
                .ShowDialog(Me)
            End With

            ' When nothing is picked, Split returns a one-element array, so the empty-string check
            ' below is what keeps laValue(1) from being read. For example, a return of "12,01,..."
            ' displays internal code 12 for firm 01.
            laValue = Split(loSearch.pcBrowRetString, ",")
            If loSearch.pcBrowRetString <> "" Then
                DisplayRecords(laValue(0), laValue(1))
                GetFirmNumberGrid(laValue(0), laValue(1))
            End If
            ' The navigator position is taken from the dialog whether or not a row was picked.
            dnFillDisplay.Position = loSearch.pnNetPosition
        Catch ex As Exception
            Call CatchOperations(ex, Me)
        End Try

    End Sub
    ''' <summary>
    ''' Delete works in two passes. Yes deletes the record for every firm at once. No unlocks the
    ''' firm grid so firms can be ticked, and the next Delete click then runs the delete for those
    ''' firms.
    ''' </summary>
    Private Sub frmLDDepositoryMaster_frmDelete() Handles Me.frmDelete
        Dim MyVal As String
        Try
            If Checkrole("LdDepositorymasterDel", " ") = True Then
                ' lcDeleteRow holds "7" only after an earlier No answer. That sends this click
                ' straight to GetProcedure, with no prompt.
                If lcDeleteRow = "7" Then
                    mcUserAction = "D"
                    GetProcedure()
                Else
                    ' The dialog result is stored in a String and compared with 6, 7 and 2, which
                    ' are the DialogResult values for Yes, No and Cancel.
                    MyVal = XtraMessageBox.Show("Do You want to Delete this Record from all Firms", "ZENSATRO - Depository Master", MessageBoxButtons.YesNoCancel)
                    If MyVal = 6 Then
                        mcUserAction = "D"
                        moLdToolBar.LD_EnableDisableToolBar(LDBarManager, "Delete")
                        GetProcedure()
                    ElseIf MyVal = 7 Then
                        ' Storing 7 here turns the next Delete click into the second pass handled
                        ' above.
                        lcDeleteRow = MyVal
                        If XtraMessageBox.Show("Select Firm From FirmGrid", "ZENSATRO - Depository Master", MessageBoxButtons.OK) = DialogResult.OK Then
                            ' Makes the firm grid editable and binds it to the full firm list, so
                            ' the firms to delete from can be ticked.
                            grVwFirmName.OptionsBehavior.Editable = True
                            grConFirmName.DataSource = moDTFirmNumber

                        Else
                            Exit Sub
                        End If
                    ElseIf MyVal = 2 Then
                        Exit Sub
                    End If
                End If
            End If

        Catch ex As Exception
            Call CatchOperations(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Puts the form into update mode, behind the edit role check.
    ''' </summary>
    Private Sub frmLDDepositoryMaster_frmEdit() Handles Me.frmEdit
        Try
            If Checkrole("LdDepositorymasterEdit", " ") = True Then
                mcUserAction = "U"

                moLdCommonFunction.LD_EnableChange(Me, True)
                grVwFirmName.OptionsBehavior.Editable = True

                moLdToolBar.LD_EnableDisableToolBar(LDBarManager, "Edit")
                dnFillDisplay.Enabled = False
                ' The firm combo, DP code and depository are locked during an edit. Only the other
                ' fields and the firm grid ticks can change, and the stored internal code
                ' identifies the row.
                CmbFirmName.Enabled = False

                For Each moMenuItem As Object In LDBarManager.Items
                    If moMenuItem.Name = "Exit" Then
                        moMenuItem.enabled = False
                    End If
                Next

                cTxtDpCode.Enabled = False
                cCboDepository.Enabled = False
                cCtxtDpName.Focus()

            End If
        Catch ex As Exception
            Call CatchOperations(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' The Excel toolbar action has an empty body, so clicking it has no effect.
    ''' </summary>
    Private Sub frmLDDepositoryMaster_frmExcel() Handles Me.frmExcel
        Try

        Catch ex As Exception
            Call CatchOperations(ex, Me)
        End Try

    End Sub

    ''' <summary>
    ''' Closes the form only after the user confirms.
    ''' </summary>
    Private Sub frmLDDepositoryMaster_frmExit() Handles Me.frmExit
        Try
            If XtraMessageBox.Show("Do You Want to Close", "ZENSATRO -Depository Master", MessageBoxButtons.YesNo) = DialogResult.Yes Then
                mbclose = True
                ' Re-enables these frmMenu entries before closing, including the entry that opens
                ' this form.
                With frmMenu
                    .mnucompparameter.Enabled = True
                    .mnCompany.Enabled = True
                    .mnumandatory.Enabled = True
                    .mnuResetDisplay.Enabled = True
                    .mnuldDepositoryMast.Enabled = True
                End With
                Me.Close()
            End If
        Catch ex As Exception
            Call CatchOperations(ex, Me)
        End Try

    End Sub

    ''' <summary>
    ''' Opens the common search dialog over firm number and DP code and shows the matching record.
    ''' </summary>
    Private Sub frmLDDepositoryMaster_frmFind() Handles Me.frmFind
        Dim lcSearchQuery As String
        Dim laValue() As String
        Try
            Dim loSearch As New frmCommonSearch
            lcSearchQuery = ""

            lcSearchQuery = lcSearchQuery & "select cfirmnumber as ""Firm Number"",cdpcode as ""DPCode"",cinternalcode from ldbo.tbldepositorymaster@cmldlink"

            With loSearch
                .StartPosition = FormStartPosition.CenterParent
                ' Each searchable field is a caption§column pair, and pairs are separated by ¥.
                .SearchFiledsList = "Firm Number§tbldepositorymaster.cfirmnumber¥DPCode§tbldepositorymaster.cdpcode"
                .pcSearchFormCap = "Find: Depository Master Details"
                .OrderBy = " order by cdpcode"
                .SearchSQL = lcSearchQuery
                .ctxtSreachText.Text.ToUpper()
                .ShowDialog()
            End With

            ' The return string is split on ¥ in the select's column order, so index 2 is the
            ' internal code and index 0 is the firm number.
            laValue = Split(loSearch.pcSearchRetString, "¥")
            If loSearch.pcSearchRetString <> "" Then
                DisplayRecords(laValue(2), laValue(0))
                GetFirmNumberGrid(laValue(2), laValue(0))
            End If
            dnFillDisplay.Position = loSearch.pnNetPosition
            loSearch.Dispose()
        Catch ex As Exception
            Call CatchOperations(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Saves the current insert, update or delete through the stored procedure, then returns the
    ''' form to read-only browse state.
    ''' </summary>
    Private Sub frmLDDepositoryMaster_frmSave() Handles Me.frmSave

        Dim lcTag As String
        Dim laparam As ArrayList
        Dim lnRowCount As Integer
        Dim lcShownCode As String = ""

        ' The confirmation sits outside the Try, so answering No leaves everything untouched.
        If XtraMessageBox.Show("Do You want to Save this Record ? ", "ZENSATRO -Depository Master", MessageBoxButtons.YesNo) = DialogResult.Yes Then
            Try

                If cCtxtDpName.Text = "" Then
                    XtraMessageBox.Show("Dp Name Cannot be left Blank.", "ZENSATRO -Depository Master")
                    cCtxtDpName.Focus()
                    Exit Sub
                End If


                ' A DP code of just "IN" counts as blank, in either case.
                If cTxtDpCode.Text = "" Or cTxtDpCode.Text = "IN" Then
                    XtraMessageBox.Show("Dp Code Cannot be left Blank.", "ZENSATRO -Depository Master")
                    cTxtDpCode.Focus()
                    Exit Sub
                End If

                ' Only the length is checked. "12345" is rejected, but any text of six or more
                ' characters passes, digits or not.
                If cTxtPinCode.Text.Length < 6 Then
                    XtraMessageBox.Show("PinCode should be 6 digit long.", "ZENSATRO -Depository Master")
                    cTxtPinCode.Focus()
                    Exit Sub
                End If

                ' Builds a comma-terminated list of ticked firms. For example, ticks on firms 01
                ' and 03 give "01,03,".
                Dim lcFirmNumber As String = ""
                grVwFirmName.FocusedRowHandle = grVwFirmName.RowCount
                For lnRowCount = 0 To grVwFirmName.RowCount - 1
                    ' A row counts as selected only when its Select cell equals 1.
                    If grVwFirmName.GetRowCellValue(lnRowCount, "Select") = 1 Then
                        lcFirmNumber = lcFirmNumber + grVwFirmName.GetRowCellValue(lnRowCount, "FirmNumber").ToString + ","
                    End If
                Next


                WaitForm.Instance("Loading...", Me) = True
                laparam = New ArrayList

                Call GetInternalCode()

                laparam.Clear()
                laparam.Add("Oresult" & ChrW(165) & "O" & ChrW(165) & "C" & ChrW(165))
                laparam.Add("icuseraction" & ChrW(165) & "I" & ChrW(165) & "C" & ChrW(165) & mcUserAction)
                If mcUserAction = "I" Then

                    ' On insert, the firm list comes from the combo instead of the grid. ", " is
                    ' turned into "," and a trailing comma is added, so "01, 02" becomes "01,02,",
                    ' the same shape as the grid list.
                    laparam.Add("icfirmnumber" & ChrW(165) & "I" & ChrW(165) & "C" & ChrW(165) & CmbFirmName.EditValue.ToString.Trim.Replace(", ", ",") & ",")

                Else
                    laparam.Add("icfirmnumber" & ChrW(165) & "I" & ChrW(165) & "C" & ChrW(165) & lcFirmNumber)
                End If
                laparam.Add("icfinancialyear" & ChrW(165) & "I" & ChrW(165) & "C" & ChrW(165) & gcFinancialyear)
                If mcUserAction = "I" Then

                    ' An insert passes an empty internal code. Updates and deletes pass
                    ' moInternalCode, which is read after GetInternalCode has run.
                    laparam.Add("icinternalcode" & ChrW(165) & "I" & ChrW(165) & "C" & ChrW(165) & "")
                Else
                    laparam.Add("icinternalcode" & ChrW(165) & "I" & ChrW(165) & "C" & ChrW(165) & moInternalCode)
                End If
                ' Every blank text field is sent as a single space instead of an empty string.
                laparam.Add("icdepositoryname" & ChrW(165) & "I" & ChrW(165) & "C" & ChrW(165) & IIf(cCtxtDpName.Text.ToString.Trim = "", " ", cCtxtDpName.Text.ToString.Trim))
                laparam.Add("icdpcode" & ChrW(165) & "I" & ChrW(165) & "C" & ChrW(165) & IIf(cTxtDpCode.Text = "", " ", cTxtDpCode.Text))
                laparam.Add("iccontactperson1" & ChrW(165) & "I" & ChrW(165) & "C" & ChrW(165) & IIf(cTxtContactPerson1.Text.ToString.Trim = "", " ", cTxtContactPerson1.Text.ToString.Trim))
                laparam.Add("iccontactperson2" & ChrW(165) & "I" & ChrW(165) & "C" & ChrW(165) & IIf(cTxtContactPerson2.Text.ToString.Trim = "", " ", cTxtContactPerson2.Text.ToString.Trim))
                laparam.Add("icaddress1" & ChrW(165) & "I" & ChrW(165) & "C" & ChrW(165) & IIf(cTxtAddress1.Text.ToString.Trim = "", " ", cTxtAddress1.Text.ToString.Trim))
                laparam.Add("icaddress2" & ChrW(165) & "I" & ChrW(165) & "C" & ChrW(165) & IIf(cTxtAddress2.Text.ToString.Trim = "", " ", cTxtAddress2.Text.ToString.Trim))
                laparam.Add("icaddress3" & ChrW(165) & "I" & ChrW(165) & "C" & ChrW(165) & IIf(ctxtAddress3.Text.ToString.Trim = "", " ", ctxtAddress3.Text.ToString.Trim))
                laparam.Add("iccity" & ChrW(165) & "I" & ChrW(165) & "C" & ChrW(165) & IIf(LeCity.Text.ToString.Trim = "", " ", LeCity.Text.ToString.Trim))
                laparam.Add("icstate" & ChrW(165) & "I" & ChrW(165) & "C" & ChrW(165) & IIf(LeState.Text.ToString.Trim = "", " ", LeState.Text.ToString.Trim))
                ' The pin code is sent untrimmed and is the only parameter with type code N.
                laparam.Add("inpincode" & ChrW(165) & "I" & ChrW(165) & "N" & ChrW(165) & IIf(cTxtPinCode.Text = "", " ", cTxtPinCode.Text))
                laparam.Add("icofficetelephone1" & ChrW(165) & "I" & ChrW(165) & "C" & ChrW(165) & IIf(cTxtTelephoneNo1.Text.ToString.Trim = "", " ", cTxtTelephoneNo1.Text.ToString.Trim))
                laparam.Add("icofficetelephone2" & ChrW(165) & "I" & ChrW(165) & "C" & ChrW(165) & IIf(cTxtTelPhoneNo2.Text.ToString.Trim = "", " ", cTxtTelPhoneNo2.Text.ToString.Trim))
                laparam.Add("icofficetelephone3" & ChrW(165) & "I" & ChrW(165) & "C" & ChrW(165) & IIf(cTxtTelPhoneNo3.Text.ToString.Trim = "", " ", cTxtTelPhoneNo3.Text.ToString.Trim))
                laparam.Add("icfax" & ChrW(165) & "I" & ChrW(165) & "C" & ChrW(165) & IIf(cTxtFAX.Text.ToString.Trim = "", " ", cTxtFAX.Text.ToString.Trim))
                laparam.Add("icmobile" & ChrW(165) & "I" & ChrW(165) & "C" & ChrW(165) & IIf(cTxtMobileNo.Text.ToString.Trim = "", " ", cTxtMobileNo.Text.ToString.Trim))
                laparam.Add("icpager" & ChrW(165) & "I" & ChrW(165) & "C" & ChrW(165) & IIf(cTxtPagerNo.Text.ToString.Trim = "", " ", cTxtPagerNo.Text.ToString.Trim))
                laparam.Add("icdepository" & ChrW(165) & "I" & ChrW(165) & "C" & ChrW(165) & IIf(cCboDepository.Text.ToString.Trim = "", " ", cCboDepository.Text.ToString.Trim))

                ' The wait form is hidden before the procedure runs, so it covers only the
                ' parameter building.
                WaitForm.Instance("Loading...", Nothing) = False

                lcTag = ""
                lcTag = LD_ExecProcedure("ZENSATRO.Sp_LDDepositoryMaster", laparam, gcUserId, gcUserPass, gcDataString(0), 1)

                ' The reply's first two characters are a status code, and only "99" is success.
                ' The third character is skipped and the rest is shown as the message. A reply
                ' shorter than two characters throws and ends in CatchOperations.
                If lcTag.Substring(0, 2) <> "99" Then
                    XtraMessageBox.Show(lcTag.Substring(3), "ZENSATRO -Depository Master", MessageBoxButtons.OK)
                    Exit Sub
                End If

                XtraMessageBox.Show(lcTag.Substring(3), "ZENSATRO -Depository Master", MessageBoxButtons.OK)
                ' Reloads the navigator and grid data first, so moDataTable reflects the change
                ' before a row is redisplayed.
                FillDataNavigator()
                FillGridDetails()
                If mcUserAction = "D" Then
                    ' After a delete, the first record is shown. If the delete leaves the table
                    ' empty, no record is shown.
                    If moDataTable.Rows.Count > 0 Then
                        DisplayRecords(moDataTable.Rows(0)("CINTERNALCODE"), moDataTable.Rows(0)("cfirmnumber"))
                        lcShownCode = moDataTable.Rows(0)("CINTERNALCODE").ToString
                    End If
                ElseIf mcUserAction = "U" Then
                    ' After an update, the record at mnCount is shown again and the navigator
                    ' moves back to it. This relies on mnCount still indexing that row in the
                    ' reloaded table.
                    DisplayRecords(moDataTable.Rows(mnCount)("CINTERNALCODE"), moDataTable.Rows(mnCount)("cfirmnumber"))
                    lcShownCode = moDataTable.Rows(mnCount)("CINTERNALCODE").ToString
                    dnFillDisplay.Position = mnCount
                ElseIf mcUserAction = "I" Then
                    ' After an insert, the new record is shown by ctxtInternalCode and the combo's
                    ' firm value. The combo text is then reset to the first firm in
                    ' moDTFirmNumber.
                    DisplayRecords(ctxtInternalCode.Text, CmbFirmName.EditValue)
                    lcShownCode = ctxtInternalCode.Text
                    CmbFirmName.Text = moDTFirmNumber.Rows(0)("Firm").ToString
                End If

                moLdToolBar.LD_EnableDisableToolBar(LDBarManager, "Save")
                moLdCommonFunction.LD_EnableChange(Me, False)
                dnFillDisplay.Enabled = True
                grConDepository.Enabled = True
                ' R marks read-only browse mode, so the next Save must follow a new Add, Edit or
                ' Delete.
                mcUserAction = "R"

                ' The firm grid is reloaded only when a record was shown. A delete that empties
                ' the table leaves it unchanged.
                If lcShownCode <> "" Then
                    GetFirmNumberGrid(lcShownCode, Nothing)
                End If
                grVwFirmName.OptionsBehavior.Editable = False
            Catch ex As Exception
                Call CatchOperations(ex, Me)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Pressing Escape calls Refresh.
    ''' </summary>
    Private Sub frmLDDepositoryMaster_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Try
            If e.KeyCode = Keys.Escape Then
                Refresh()
            End If
        Catch ex As Exception
            Call CatchOperations(ex, Me)
        End Try

    End Sub


    ''' <summary>
    ''' Builds the toolbar and shows the form locked for browsing, with the first record's firm grid
    ''' loaded.
    ''' </summary>
    Private Sub frmLDDepositoryParticipantMaster_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Me.Top = 0
            Me.Left = 0
            Dim loToolbar As New ArrayList

            ' Each entry is a caption with an & mnemonic, then $ and the button's position.
            loToolbar.Add("&Add$0")
            loToolbar.Add("&Edit$1")
            loToolbar.Add("&Delete$2")
            loToolbar.Add("&Save$3")
            loToolbar.Add("Ex&cel$4")
            loToolbar.Add("&Find$5")
            loToolbar.Add("&Browse$6")
            loToolbar.Add("E&xit$7")

            moLdToolBar.LD_ToolBar(Me, Me.LDBarManager, Me.MainBar, loToolbar)
            moLdCommonFunction.LD_EnableChange(Me, False)
            ' The toolbar starts in the same state it has after a save, with only browse-time
            ' actions available.
            moLdToolBar.LD_EnableDisableToolBar(LDBarManager, "Save")
            FillDataNavigator()
            ctxtInternalCode.Dispose()

            ' Clears the firm grid binding before GetAllFirmNumber reloads the firm list.
            grConFirmName.DataSource = Nothing
            GetAllFirmNumber()
            ' Load reads Rows(0) only when at least one depository record exists.
            If moDataTable.Rows.Count > 0 Then
                GetFirmNumberGrid(moDataTable.Rows(0)("CINTERNALCODE"), Nothing)
            End If
            FillGridDetails()
            GetState()

            ' Hides any wait form that is still showing once loading finishes, even when no record
            ' exists.
            WaitForm.Instance("Loading...", Nothing) = False

        Catch ex As Exception
            Call CatchOperations(ex, Me)
        End Try
    End Sub


    End Class
