' Maintains a terminal master record by letting the user tick firms in a grid, pick a replacement
' client code, and save the terminal and its client-code mapping as one batch of SQL statements.
' Add_Click opens an edit session and SaveConfirm_Click gates saving behind a rights check and an
' optional prompt. Save_Click then queues deletes of the existing rows and inserts of fresh ones,
' and cancel_click reloads the display, lookups and grid. The shared field pcNavPos is "Y" in add
' mode, when firm filters come from the combo box, and otherwise they come from pcNavPosValue.
' Option Compare Text makes every string comparison here case-insensitive, so a pcNavPos of "y"
' also counts as add mode.
Option Compare Text

Imports CCMService.Common
Imports DevExpress.XtraEditors

Partial Public Class FrmLDGCTCLTerminalMast
    Inherits DevExpress.XtraEditors.XtraForm

    Dim objToolBar As LDToolBar
    ''' <summary>
    ''' cancel_click reads the Firmsrno of tdtable's first row outside add mode, and
    ''' SaveConfirm_Click rebinds the firm grid to tsttable when the user answers No.
    ''' </summary>
    Dim tdtable, tsttable As DataTable
    Dim objclsCommon As LDcommonFunctions
    ''' <summary>
    ''' FormClosing refuses to close the form while this is False.
    ''' </summary>
    Dim bstartup As Boolean
    Dim pcNavPos As String
    Dim pcNavPosValue As String
    Dim pctrancode As String

    ''' <summary>
    ''' Opens a client search limited to the chosen firms and copies the selected code and name into
    ''' the replacement-client text boxes.
    ''' </summary>
    Private Sub Down_click()
        Try
            Dim strQuery As String = ""
            Dim strtrancode As String = ""

            ' To avoid the last value delete problem 
            grVwFirmNumber.FocusedRowHandle = grVwFirmNumber.RowCount

            Dim iCount As Int32

            For iCount = 0 To grVwFirmNumber.RowCount - 1
                If grVwFirmNumber.GetRowCellValue(iCount, "Display") = 1 Then
                    strtrancode += grVwFirmNumber.GetRowCellValue(iCount, "Firmsrno").ToString()
                End If
            Next iCount

            Dim lFrmFindDialog As frmCommonSearch
            lFrmFindDialog = New frmCommonSearch

            Dim strSearchStr As String = ""
            If pcNavPos = "Y" Then
                ' Strips quotes and normalises each entry with Val, e.g. EditValue "'1','5'"
                ' becomes "1,5" and then "FirmNumber in (1,5)". Any non-numeric entry turns into
                ' 0.
                strSearchStr = String.Format("FirmNumber in ({0})", String.Join(",", Array.ConvertAll(CmboFirmNumber.EditValue.ToString.Replace("'", "").Split(","c), Function(s) CStr(Val(s)))))
            Else
                strSearchStr = String.Format("FirmNumber in ({0})", pcNavPosValue.ToString.Replace("'", ""))
            End If

            strQuery += " SELECT t.ClientCode "
            strQuery += "      , t.ClientShortName "
            strQuery += "   FROM vw_FindSearchMastClientMarBrok t "
            strQuery += "  WHERE " + strSearchStr

            With lFrmFindDialog
                .pcSearchFormCap = "CLIENT MASTER INFORMATION - BROWSE"
                .SearchSQL = strQuery
                .SearchFiledsList = "Client Cd~Client Name"
                Dim ldsresult As DialogResult = .ShowDialog
            End With

            ' The search returns its fields separated by Chr(5), with the code first and the name
            ' second. The empty check matters because splitting "" yields a single element, so
            ' reading index 1 would throw.
            Dim strrowcollect() As String = Split(lFrmFindDialog.pcSearchRetString, Chr(5))
            If lFrmFindDialog.pcSearchRetString <> "" Then
                cTXtReplaceClientCode.Text = strrowcollect(0)
                cTxtReplaceClientName.Text = strrowcollect(1)
            End If

        Catch ex As Exception
            LD_handle_error(ex, Me)
        End Try

    End Sub
    ''' <summary>
    ''' Replaces the terminal and its mapping by queuing the deletes before the inserts in arrQuery,
    ''' so the batch runs in that order.
    ''' </summary>
    Private Sub Save_Click()
        Try
            Dim arrQuery As New ArrayList
            Dim LPstrolddata As String = ""
            Dim strtrancode As String = ""
            ' To avoid the last value delete problem 
            grVwFirmNumber.FocusedRowHandle = grVwFirmNumber.RowCount
            For iCount As Integer = 0 To grVwFirmNumber.RowCount - 1
                If grVwFirmNumber.GetRowCellValue(iCount, "Display") = 1 Then
                    ' Each ticked firm is followed by a tab, e.g. firms 1 and 5 give "1\t5\t".
                    ' That string is also stored as TERMINALSTRING below.
                    strtrancode += grVwFirmNumber.GetRowCellValue(iCount, "Firmsrno").ToString() + Chr(9)
                End If
            Next iCount
            ' TrimEnd drops the trailing tab and the remaining tabs become commas, so "1\t5\t"
            ' turns into the IN list "1,5".
            arrQuery.Add(" delete from CLM_ADMS_TERMINAL_MAPPING  t   where t.terminallid ='" + LDorberenCon.ToString + "' and FIRMSRNO in (" + strtrancode.TrimEnd(Chr(9)).Replace(Chr(9).ToString(), ",") + ")")
            If pcNavPos = "Y" Then
                arrQuery.Add(" delete from MF_TERMINAL_MASTER t where t.terminalstring= '" + CmboFirmNumber.EditValue.ToString().Replace("'", "''") + "'")
            Else
                ' Outside add mode the key is the raw tab-delimited string, which is the same form
                ' the insert below writes.
                arrQuery.Add(" delete from MF_TERMINAL_MASTER t where t.terminalstring= '" + strtrancode + "'")
            End If


            ' ENTEREDONN uses a fixed format with the invariant culture, so the stored text does
            ' not depend on the machine's regional settings.
            arrQuery.Add("insert into MF_TERMINAL_MASTER A(TERMINALSTRING, TERMINALNAME, TERMINALSRNO, ENTEREDBY, ENTEREDONN, TERMINALLID)" + _
                                       " Values ( '" + strtrancode + "'  " + _
                                       ", '" + cTxtTerminal.Text.Trim.Replace("'", "''") + "' " + _
                                        ", '" + leexchange.EditValue + "' " + _
                                        ", '" + UCase(PubUserName) + "' " + _
                                        ", '" + Date.Now().ToString("yyyy-MM-dd HH:mm:ss", System.Globalization.CultureInfo.InvariantCulture) + "' " + _
                                        ", '" + LDorberenCon.ToString + "')")
            arrQuery.Add("insert into CLM_ADMS_TERMINAL_MAPPING(   TERMINALSRNO, CCMSTARTINGCODE" + _
             ", CCMREPLACESTARTINGCODE, FIRMSRNO, ENTEREDBY, ENTEREDONN, TERMINALLID)" + _
                        " VALUES ( '" + leexchange.EditValue + "'  " + _
                        ", '" + cTxtClientCodeBegning.Text.Trim.Replace("'", "''") + "' " + _
                         ", '" + cTXtReplaceClientCode.Text.Trim.Replace("'", "''") + "' " + _
                     ", '" + LeProductProduction.EditValue.ToString.Trim + "' " + _
                         ", '" + UCase(PubUserName) + "' " + _
                            ", '" + Date.Now().ToString("yyyy-MM-dd HH:mm:ss", System.Globalization.CultureInfo.InvariantCulture) + "' " + _
             ", '" + cTxtCTCLTerminalID.Text.Trim.Replace("'", "''") + "')")

            ' The wait form is hidden again both after the call and in the Catch block, so a
            ' failure does not leave it on screen.
            WaitForm.Instance.Label1.Text = "Updating Records !!!"
            WaitForm.Instance.Visible = True


            Dim spstatus As String = LD_ExecuteMultiQuery("SP_UPDATE", arrQuery, PubPassword, PubUserId, PubDataBase(0), 1L)

            WaitForm.Instance.Label1.Text = ""
            WaitForm.Instance.Visible = False

            ' The first two characters of the status are a code, where "00" means success, and the
            ' message starts at index 3. Both outcomes show the message, but only success goes on
            ' to reset the form. A status shorter than two characters throws and ends up in the
            ' Catch block.
            If Not (spstatus.Substring(0, 2).Equals("00")) Then
                Dim d = MessageBox.Show(spstatus.Substring(3),
                                        "ZENSATRO")
                Exit Sub
            End If
            Dim d1 = MessageBox.Show(spstatus.Substring(3),
               "ZENSATRO")

            cancel_click()

        Catch ex As Exception
            WaitForm.Instance.Label1.Text = ""
            WaitForm.Instance.Visible = False
            LD_handle_error(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Returns the form to browse mode by resetting the toolbar, re-enabling the navigator, locking
    ''' the controls and reloading the display, the lookups and the grid for the current terminal
    ''' text.
    ''' </summary>
    Private Sub cancel_click()
        Try
            objToolBar.LD_EnableDisableToolBar(LDBarManager, "Cancel")

            dnFillDisplay.Enabled = True
            objclsCommon.LD_EnableChange(Me, False)
            fill_display()
            fill_ProductLookup()
            fnLoad_Grid(cTxtTerminal.Text, Nothing)
            ' In add mode, or after a save that cleared pcNavPos, the terminal is reloaded by its
            ' text; otherwise it uses the first firm in tdtable. An empty tdtable throws here and
            ' is handled by the Catch.
            If pcNavPos = "Y" Or pcNavPos = "" Then
                Fill_terminal(cTxtTerminal.Text)
            Else
                Fill_terminal(tdtable.Rows(0).Item("Firmsrno").ToString)
            End If
        Catch ex As Exception
            LD_handle_error(ex, Me)
        End Try

    End Sub
    ''' <summary>
    ''' Fills the leexchange lookup from the firm master, optionally narrowed by the same firm
    ''' filter that Down_click builds.
    ''' </summary>
    Private Sub fill_lookup()
        Try
            Dim strClientSubCatQry As String = ""
            Dim strAssgName As String = ""
            Dim strSearchStr As String = ""

            strClientSubCatQry += " Select LEVACNT.FirmSrno, FirmName" + _
                                    " From CLM_GEN_FIRM_MAST LEVACNT" + _
                                   " Where LEVACNT.Firmsrno In (1, 5, 11, 12)"
            If CmboFirmNumber.Text <> "" Then
                If pcNavPos = "Y" Then
                    strSearchStr = String.Format("FirmNumber in ({0})", String.Join(",", Array.ConvertAll(CmboFirmNumber.EditValue.ToString.Replace("'", "").Split(","c), Function(s) CStr(Val(s)))))
                Else
                    strSearchStr = String.Format("FirmNumber in ({0})", pcNavPosValue.ToString.Replace("'", Chr(9)))
                End If
                strClientSubCatQry = strClientSubCatQry + "" + strSearchStr + ""
            End If

            ' When PubEncryptMode is empty, a random salt from Rnd is appended and the query is
            ' encrypted before it is sent. The text is logged before and after encryption, and
            ' PubEncryptMode is passed on so LD_GetDataTable receives the matching mode.
            If PubEncryptMode = "" Then
                PubSqlSalt = CStr(Rnd())
                strClientSubCatQry = strClientSubCatQry + "" + PubSqlSalt
                Logger.WriteLog(LogCategory.Debug, "" + strClientSubCatQry)
                strClientSubCatQry = CommonCryptoEngine.EncryptSql(strClientSubCatQry, "<SQL_ENCRYPTION_KEY>")
                Logger.WriteLog(LogCategory.Debug, "" + strClientSubCatQry)
            End If

            With leexchange
                .Properties.DataSource = LD_GetDataTable(strClientSubCatQry, PubPassword, PubUserId, PubDataBase(0), strAssgName, PubEncryptMode)
                .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                .Properties.ShowDropDown = DevExpress.XtraEditors.Controls.ShowDropDown.Never
                .Properties.ShowPopupShadow = False
                .Properties.DisplayMember = ""
                .Properties.ValueMember = ""
            End With

        Catch ex As Exception
            LD_handle_error(ex, Me)
        End Try
    End Sub
#Region "Navigator Functions"


    Private Sub FrmLDGCTCLTerminalMast_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        If Not bstartup Then e.Cancel = True

    End Sub

    ''' <summary>
    ''' Starts an entry session only when LD_CheckRights succeeds, setting add mode so the firm
    ''' filters come from CmboFirmNumber.
    ''' </summary>
    Private Sub Add_Click() Handles Me.AddClick
        Dim strreadaccess As String
        Dim strwriteaccess As String
        Try
            strreadaccess = ""
            strwriteaccess = ""
            If LD_CheckRights(strreadaccess, strwriteaccess) Then
                pcNavPos = "Y"
                fill_grid()
                objToolBar.LD_EnableDisableToolBar(LDBarManager, "")
                dnFillDisplay.Enabled = False
                ' CallByName reads and sets a property late-bound, so the bar items need not share
                ' a common type.
                For Each barItem As Object In LDBarManager.Items
                    If CallByName(barItem, "", CallType.Get) = "" Then
                        CallByName(barItem, "", CallType.Let, False)
                    End If
                Next
                objclsCommon.LD_EnableChange(Me, True)
                CmboFirmNumber.Focus()
                ' Clearing runs after the controls are enabled, and then the firm combo and the
                ' product lookup are reset explicitly to empty.
                objclsCommon.LD_ClearControls(Me)
                CmboFirmNumber.EditValue = ""
                LeProductProduction.EditValue = ""
                LeProductProduction.Text = ""
            End If
        Catch ex As Exception
            LD_handle_error(ex, Me)
        End Try
    End Sub

    Private Sub Find_Click() Handles Me.FindClick
        Try
            Dim lFrmBrowse As New FrmCommonBrowse
            Dim strQuery As String = ""
            strQuery = ""
            strQuery += ""
            strQuery += ""
            strQuery += ""
            strQuery += ""
            strQuery += ""
            strQuery += ""
            strQuery += ""
            strQuery += ""
            strQuery += ""
            If PubEncryptMode = "" Then
                PubSqlSalt = CStr(Rnd())
                strQuery = strQuery + "" + PubSqlSalt
                Logger.WriteLog(LogCategory.Debug, "" + strQuery)
                strQuery = CommonCryptoEngine.EncryptSql(strQuery, "<SQL_ENCRYPTION_KEY>")
                Logger.WriteLog(LogCategory.Debug, "" + strQuery)
            End If
            Dim strrowcollect() As String
            ' The browse allows several values, and its return string is split on tabs: column 1
            ' names the terminal to load and column 0 is passed to fnLoad_Grid as the second
            ' argument.
            With lFrmBrowse
                .pcBrowFormCap = ""
                .pcBrowQuery = strQuery
                .mbmultivalue = True
                .ShowDialog(Me)
            End With
            strrowcollect = Split(lFrmBrowse.pcBrowRetString, Chr(9))
            If lFrmBrowse.pcBrowRetString <> "" Then
                Fill_terminal(strrowcollect(1))
                fnLoad_Grid(strrowcollect(1), strrowcollect(0))
            End If
        Catch ex As Exception
            LD_handle_error(ex, Me)
        End Try
    End Sub

    Private Sub SaveConfirm_Click() Handles Me.SaveClick
        Try
            Dim strreadaccess As String = ""
            Dim strwriteaccess As String = ""
            If LD_CheckRights(strreadaccess, strwriteaccess) Then
                ' With no pending pctrancode the save runs at once without a prompt, and clearing
                ' pcNavPos first makes Save_Click use the non-add delete.
                If pctrancode = "" Then
                    pcNavPos = ""
                    Save_Click()
                    Exit Sub
                End If
                ' CStr turns the DialogResult into its numeric text, and VB converts it back to a
                ' number when comparing with the enum, so the matches work by value.
                Dim strResult As String = CStr(XtraMessageBox.Show("", "ZENSATRO", MessageBoxButtons.YesNoCancel))
                If strResult = DialogResult.Yes Then
                    pcNavPos = ""
                    Save_Click()
                ElseIf strResult = DialogResult.No Then
                    ' Storing "No" makes pctrancode non-empty, so the next save asks again.
                    ' Meanwhile the grid becomes editable and is bound to tsttable so the firm
                    ' selection can be revised.
                    pctrancode = strResult
                    If XtraMessageBox.Show("", "ZENSATRO", MessageBoxButtons.OK) = DialogResult.OK Then
                        grVwFirmNumber.OptionsBehavior.Editable = True
                        grConFirmNumber.DataSource = tsttable
                    Else
                        Exit Sub
                    End If
                ElseIf strResult = DialogResult.Cancel Then
                    Exit Sub
                End If
            End If
        Catch ex As Exception
            LD_handle_error(ex, Me)
        End Try
    End Sub

#End Region
End Class
