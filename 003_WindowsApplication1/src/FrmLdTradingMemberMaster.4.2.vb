' Loads trading member rows over the cmldlink database link into a navigator table and a grid,
' shows one record by joining it to ldfibs, and runs add, edit and delete through the mode flag
' mcuact ("I", "U", "D", "R"). OnAdd, OnEdit and OnDelete set the mode and the control state, and
' OnSave reads the mode to build the parameter list for Sp_LDTradingMemberDetails. After a
' successful save, OnSave reloads both lists, sets the mode back to "R" and redisplays a record.
' Option Compare Text makes the string comparisons here case-insensitive, including the mode
' checks and the "Exit" toolbar item match.
Option Compare Text

Imports DevExpress.Utils
Imports DevExpress.XtraEditors

Partial Public Class FrmLdTradingMemberMaster
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Replaces moDtDataNavigtor, which OnSave and OnRefresh later read for the first row's
    ''' ctmclicode. The navigator is rebound only when rows come back, so an empty result leaves it
    ''' showing its previous source while moDtDataNavigtor is already empty.
    ''' </summary>
    Private Sub GetDNFillDisplay()
        Try

            Dim lcQuery As String
            lcQuery = ""
            Dim lcErrMsg As String
            lcErrMsg = ""

            lcQuery = lcQuery + " select tbltradingmembermaster.cexchcode, "
            lcQuery = lcQuery + " tbltradingmembermaster.ctmcode, "
            lcQuery = lcQuery + " tbltradingmembermaster.ctmclicode "
            lcQuery = lcQuery + " from ldbo.tbltradingmembermaster@cmldlink "

            moDtDataNavigtor = ModDataCall.LD_DataTable(lcQuery, gcUserId, gcUserPass, gcDataString(0), lcErrMsg)

            If moDtDataNavigtor.Rows.Count > 0 Then
                dnFillDisplay.DataSource = moDtDataNavigtor
            End If

        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try

    End Sub

    ''' <summary>
    ''' The aliases are double-quoted so the database keeps their mixed case as the grid's column
    ''' captions. An empty result leaves the grid bound to its earlier table.
    ''' </summary>
    Private Sub GetGridDetail()
        Try

            Dim lcQuery As String
            lcQuery = ""
            Dim lcErrMsg As String
            lcErrMsg = ""
            Dim loDt As New DataTable


            lcQuery = lcQuery + " select tbltrading.cfirmnumber as ""FirmNumber"", "
            lcQuery = lcQuery + " tbltrading.cexchcode as ""ExchangeCode"", "
            lcQuery = lcQuery + " tbltrading.ctmcode as  ""CTMCode"", "
            lcQuery = lcQuery + " tbltrading.ctmclicode as ""CTMClientCode"", "
            lcQuery = lcQuery + " tbltrading.cclientcode as ""ClientCode"""
            lcQuery = lcQuery + " from ldbo.tbltradingmembermaster@cmldlink tbltrading "

            loDt = ModDataCall.LD_DataTable(lcQuery, gcUserId, gcUserPass, gcDataString(0), lcErrMsg)

            If loDt.Rows.Count > 0 Then
                grConTradingMember.DataSource = loDt
            End If

        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try

    End Sub

    ''' <summary>
    ''' Fills the edit controls for one TM client code. The join is an inner join with ldfibs on
    ''' firm number and client code, so a row without a matching ldfibs account returns nothing and
    ''' the controls keep their old values. When several firms share the code, only the first
    ''' returned row is shown.
    ''' </summary>
    Private Sub DisplayRecord(ByVal TMCode As String)
        Try

            Dim lcQuery As String
            lcQuery = ""
            Dim lcErrMsg As String
            lcErrMsg = ""
            Dim loDt As New DataTable

            ' These aliases are unquoted, so the database returns them upper-cased. The lookups
            ' below such as ("FirmNumber") still resolve because DataTable column lookup falls
            ' back to a case-insensitive match.
            lcQuery = lcQuery + " select tbltrading.cfirmnumber as FirmNumber, "
            lcQuery = lcQuery + " tbltrading.cexchcode as ExchangeCode, "
            lcQuery = lcQuery + " tbltrading.ctmcode CTMCode, "
            lcQuery = lcQuery + " tbltrading.ctmclicode as CTMClientCode, "
            lcQuery = lcQuery + " tbltrading.cclientcode as ClientCode,"
            lcQuery = lcQuery + " ldfibs.fibsacct as ClientName"
            lcQuery = lcQuery + " from ldbo.tbltradingmembermaster@cmldlink tbltrading,ldfibs@cmldlink"

            lcQuery = lcQuery + " where tbltrading.cfirmnumber = ldfibs.firmnumber "
            lcQuery = lcQuery + " and tbltrading.cclientcode=ldfibs.oowncode"
            ' Quotes are doubled to keep the literal intact, so O'Neil is sent as 'O''Neil'.
            lcQuery = lcQuery + " and tbltrading.ctmclicode= '" & Replace(TMCode, "'", "''") & "' "

            loDt = ModDataCall.LD_DataTable(lcQuery, gcUserId, gcUserPass, gcDataString(0), lcErrMsg)

            If loDt.Rows.Count > 0 Then
                ' mcFirm is read again by OnSave when it checks the replace client code in insert
                ' mode.
                mcFirm = loDt.Rows(0)("FirmNumber").ToString
                leexchange.Text = loDt.Rows(0)("ExchangeCode").ToString
                cTxtTMClientCode.Text = loDt.Rows(0)("CTMClientCode").ToString
                cTxtTradingMember.Text = loDt.Rows(0)("CTMCode").ToString
                cTxtReplaceClientCode.Text = loDt.Rows(0)("ClientCode").ToString
                cTxtReplaceClientName.Text = loDt.Rows(0)("ClientName").ToString
            End If

        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try

    End Sub

    ''' <summary>
    ''' Asks for confirmation. On Yes, sets mbclose before Me.Close and re-enables the frmMenu items
    ''' before the form goes away.
    ''' </summary>
    Private Sub OnClose()

        Try
            If XtraMessageBox.Show("Do You want to Exit this Form ", "ZENSATRO -Trading Member Master", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                mbclose = True
                With frmMenu
                    .mnucompparameter.Enabled = True
                    .mnCompany.Enabled = True
                    .mnumandatory.Enabled = True
                    .mnuResetDisplay.Enabled = True
                    .mnuTradingMemberDetails.Enabled = True
                End With
                Me.Close()
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)

        End Try

    End Sub
    ''' <summary>
    ''' Requires the LDTradingMemberAdd role. It switches to insert mode, clears and enables every
    ''' control and disables the navigator so the current record cannot change mid-entry. The
    ''' toolbar Exit item stays disabled until OnSave succeeds or OnRefresh runs.
    ''' </summary>
    Private Sub OnAdd()
        Try

            Dim lcFormCaption As String
            lcFormCaption = "LDTradingMemberAdd"
            Dim lcerrormessage As String
            lcerrormessage = ""

            If Checkrole(lcFormCaption, lcerrormessage) = True Then
                ChkCmbFirm.ShowPopup()
                ChkCmbFirm.ClosePopup()

                mcuact = "I"

                moCommonFunction.LD_ClearControls(Me)
                moCommonFunction.LD_EnableChange(Me, True)

                moldToolBar.LD_EnableDisableToolBar(LDBarManager, "New")

                For Each lcBitems In LDBarManager.Items
                    If lcBitems.name = "Exit" Then lcBitems.enabled = False
                Next

                ChkCmbFirm.Focus()
                dnFillDisplay.Enabled = False

            End If

        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Requires the LDTradingMemberEdit role. It makes the firm grid editable so firms can be
    ''' ticked, locks all controls, then re-enables only the replace client code. An update can
    ''' therefore change only that field for the ticked firms.
    ''' </summary>
    Private Sub OnEdit()

        Try

            Dim lcFormCaption As String
            lcFormCaption = "LDTradingMemberEdit"
            Dim lcerrormessage As String
            lcerrormessage = ""

            If Checkrole(lcFormCaption, lcerrormessage) = True Then
                grVwFirm.OptionsBehavior.Editable = True
                mcuact = "U"

                moCommonFunction.LD_EnableChange(Me, False)

                moldToolBar.LD_EnableDisableToolBar(LDBarManager, "Edit")
                For Each lcBitems In LDBarManager.Items
                    If lcBitems.name = "Exit" Then lcBitems.enabled = False
                Next

                dnFillDisplay.Enabled = False
                cTxtReplaceClientCode.Enabled = True

                cTxtReplaceClientCode.Focus()

            End If

        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Requires the LDTradingMemberDel role. The answer to the first prompt is stored as a string
    ''' in lcDeleteRow; DialogResult.No converts to "7". After a No, the next call skips the prompt
    ''' and deletes at once, using the firm rows ticked in the meantime.
    ''' </summary>
    Private Sub OnDelete()
        Try

            Dim lcFormCaption As String
            lcFormCaption = "LDTradingMemberDel"
            Dim lcerrormessage As String
            lcerrormessage = ""

            If Checkrole(lcFormCaption, lcerrormessage) = True Then
                Dim lcConfirmation As String

                If lcDeleteRow = "7" Then
                    mcuact = "D"
                    OnSave("Deleting...")

                    Exit Sub
                End If

                ' In delete mode, OnSave sends the firms ticked in the grid's Select column, the
                ' same as in update mode.
                lcConfirmation = XtraMessageBox.Show("Do You want to Delete this Record from all Firms ?", "ZENSATRO - Trading Member Master", MessageBoxButtons.YesNoCancel)
                If lcConfirmation = vbYes Then
                    mcuact = "D"
                    OnSave("Deleting...")

                ElseIf lcConfirmation = vbNo Then
                    ' Choosing No opens the Select column for editing and rebinds the firm grid to
                    ' moDTFirmNumber. The user ticks firms and presses Delete again, which then
                    ' takes the "7" branch above.
                    lcDeleteRow = lcConfirmation


                    If XtraMessageBox.Show("Select Row From Firm Grid", "ZENSATRO - Trading Member Master", MessageBoxButtons.OK) = DialogResult.OK Then
                        grVwFirm.OptionsBehavior.Editable = True
                        grVwFirm.Columns("Select").OptionsColumn.AllowEdit = True
                        grConFirm.DataSource = moDTFirmNumber
                    Else
                        Exit Sub
                    End If

                ElseIf lcConfirmation = vbCancel Then
                    Exit Sub
                End If

            End If


        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try

    End Sub

    ''' <summary>
    ''' The TM code and TM client code must both be non-blank; otherwise a tooltip is shown and
    ''' nothing is sent. The wait form shown here is hidden on every later return path except an
    ''' exception.
    ''' </summary>
    Private Sub OnSave(ByVal LoadingMsg As String)
        Try

            If cTxtTradingMember.Text = "" Then
                moccmTooltip.ShowToolTip(cTxtTradingMember, "TM Code cannot be left Blank.", SystemIcons.Information.ToBitmap, ToolTipLocation.LeftCenter, True)
                Exit Sub
            End If

            If cTxtTMClientCode.Text = "" Then
                moccmTooltip.ShowToolTip(cTxtTMClientCode, "TM Client Code cannot be left Blank.", SystemIcons.Information.ToBitmap, ToolTipLocation.LeftCenter, True)
                Exit Sub
            End If

            WaitForm.Instance.Visible(LoadingMsg, Me) = True

            Dim loParamArrlst As New ArrayList
            Dim lcNewString As String
            Dim lcPK As String
            Dim lcPrimaryFirm As String = ""

            ' Moving the focused row past the last row takes focus off the row being edited, so a
            ' pending tick in the Select column is posted before the loop reads the cell values.
            grVwFirm.FocusedRowHandle = grVwFirm.RowCount

            ' Builds a comma-terminated list of the ticked firm numbers. For example, ticking
            ' firms 01 and 03 gives "01,03,".
            For i As Integer = 0 To grVwFirm.RowCount - 1
                If grVwFirm.GetRowCellValue(i, "Select") = 1 Then
                    lcPrimaryFirm = lcPrimaryFirm + grVwFirm.GetRowCellValue(i, "FirmNumber").ToString + ","
                End If
            Next

            'Set the New String for replaces client code

            If cTxtReplaceClientCode.Text <> "" Then
                lcNewString = ""
                lcNewString = lcNewString + " select ldfibs.oowncode as ""ClientCode"",ldfibs.fibsacct as ""ClientName"" from ldfibs@cmldlink where ldfibs.oowncode='" + Replace(cTxtReplaceClientCode.Text, "'", "''") + "'"
                If mcuact = "I" Then
                    lcNewString = lcNewString + " and ldfibs.firmnumber in  " + String.Format("('{0}')", mcFirm.ToString().Replace(", ", "','"))
                ElseIf mcuact = "U" Then
                    lcNewString = lcNewString + " and ldfibs.firmnumber in  " + String.Format("('{0}')", lcPrimaryFirm.Substring(0, lcPrimaryFirm.Length - 1))
                End If

                Dim loDt As New DataTable
                Dim lcErrMsg As String
                lcErrMsg = ""

                loDt = ModDataCall.LD_DataTable(lcNewString, gcUserId, gcUserPass, gcDataString(0), lcErrMsg)

                ' Aborts with mcuact unchanged, so the user can correct the code and save again in
                ' the same mode.
                If loDt.Rows.Count = 0 Then
                    WaitForm.Instance.Visible("Loading...") = False
                    XtraMessageBox.Show(" Replace Client Code Does not exist in Selected Firm", "ZENSATRO - Trading Member Master")
                    Exit Sub
                End If
            End If


            ' Each parameter is encoded as name¥direction¥type¥value, where O/I is output/input
            ' and C/N is character/number. oresult receives the procedure's result string.
            With loParamArrlst
                .Add("oresult¥O¥C¥")

                If mcuact = "I" Then
                    ' The firm combo's value "01, 02" becomes "01,02,", the same comma-terminated
                    ' form that lcPrimaryFirm uses for the other modes.
                    .Add("icfirmnumber¥I¥C¥" & ChkCmbFirm.EditValue.ToString().Replace(", ", ",") & ",")
                Else
                    .Add("icfirmnumber¥I¥C¥" & lcPrimaryFirm)
                End If
                .Add("icuact¥I¥C¥" & mcuact)
                ' Only the first four characters of gcFinancialyear are passed, as a numeric
                ' parameter.
                .Add("inFinancialyear¥I¥N¥" + gcFinancialyear.Substring(0, 4))

                .Add("icExchcode¥I¥C¥" & leexchange.EditValue)
                .Add("icTmcode¥I¥C¥" & cTxtTradingMember.Text.ToString().Trim())
                .Add("icTmclicode¥I¥C¥" & cTxtTMClientCode.Text.ToString().Trim())
                .Add("icClientcode¥I¥C¥" & cTxtReplaceClientCode.Text.ToString().Trim())
            End With

            lcPK = ""
            ' The returned string starts with a two-character status followed by the message text.
            ' "99" is treated as success; any other status shows the message and keeps the form in
            ' its current mode.
            lcPK = ModDataCall.LD_ExecProcedure("ZENSATRO.Sp_LDTradingMemberDetails", loParamArrlst, gcUserId, gcUserPass, gcDataString(0), 1)

            WaitForm.Instance.Visible("Loading...") = False

            If lcPK.Substring(0, 2) <> "99" Then
                XtraMessageBox.Show(lcPK.Substring(2), "ZENSATRO -Trading Member Master")
                Exit Sub
            Else

                XtraMessageBox.Show(lcPK.Substring(2), "ZENSATRO -Trading Member Master")

            End If

            ' From here the form returns to read mode: the toolbar is reset, the navigator and
            ' grid are reloaded, and the controls are locked.
            moldToolBar.LD_EnableDisableToolBar(LDBarManager, "Save")
            dnFillDisplay.Enabled = True

            GetDNFillDisplay()
            GetGridDetail()

            moCommonFunction.LD_EnableChange(Me, False)
            grVwFirm.OptionsBehavior.Editable = False
            ' The last action is kept because mcuact is reset before choosing what to redisplay.
            ' After a delete, the saved client code may no longer exist, so the first navigator
            ' row is shown instead.
            Dim lcLastAct As String = mcuact
            mcuact = "R"

            For Each lcBitems In LDBarManager.Items
                If lcBitems.name = "Exit" Then lcBitems.enabled = True
            Next

            If lcLastAct = "D" Then
                If moDtDataNavigtor.Rows.Count > 0 Then DisplayRecord(moDtDataNavigtor.Rows(0)("ctmclicode").ToString())
            Else
                DisplayRecord(cTxtTMClientCode.Text)
            End If

        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try

    End Sub

    ''' <summary>
    ''' Abandons any pending add or edit by returning to read mode. It then redisplays the first
    ''' navigator row and its firm grid, passing Nothing as the firm argument.
    ''' </summary>
    Private Sub OnRefresh()
        Try

            If mcuact = "U" Then grVwFirm.OptionsBehavior.Editable = False
            mcuact = "R"
            moldToolBar.LD_EnableDisableToolBar(LDBarManager, "Save")

            moCommonFunction.LD_EnableChange(Me, False)

            For Each lcBitems In LDBarManager.Items
                If lcBitems.name = "Exit" Then lcBitems.enabled = True
            Next

            If moDtDataNavigtor.Rows.Count > 0 Then
                DisplayRecord(moDtDataNavigtor.Rows(0)("CTMCLICODE").ToString())
                GetFirmNumberGrid(moDtDataNavigtor.Rows(0)("CTMCLICODE").ToString(), Nothing)
            End If

            dnFillDisplay.Enabled = True

        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' The browse dialog receives the query text and runs it itself. Its return string is
    ''' comma-separated in the query's column order.
    ''' </summary>
    Private Sub OnBrowse()
        Try

            Dim lcQuery As String
            lcQuery = ""
            Dim loDt As New DataTable
            Dim lcErrMsg As String
            Dim loBrow As New FrmCommonBrowse
            Dim lcRetString As String()
            lcErrMsg = ""
            lcQuery += " select tbltrading.cfirmnumber as ""FirmNumber"", "
            lcQuery += " tbltrading.ctmclicode as ""CTMClientCode"", "
            lcQuery += " tbltrading.cexchcode as ""ExchangeCode"", "
            lcQuery += " tbltrading.ctmcode as  ""Trading Member Code"", "
            lcQuery += " tbltrading.cclientcode as ""Replace ClientCode"""
            lcQuery += " from ldbo.tbltradingmembermaster@cmldlink tbltrading "
            loDt = ModDataCall.LD_DataTable(lcQuery, gcUserId, gcUserPass, gcDataString(0), lcErrMsg)

            With loBrow
                .pcBrowFormCap = "Browse : Trading Member Master"
                .pcBrowQuery = lcQuery
                .mbmultivalue = True
                .Location = New Point(100, 200)
                .pcColWidth = "100,100,100,100,100"
                .ShowDialog()
            End With
            ' Index 0 is FirmNumber and index 1 is CTMClientCode. For example, "01,TM001,..."
            ' calls DisplayRecord("TM001") and GetFirmNumberGrid("TM001", "01"). An empty return
            ' string skips both calls.
            lcRetString = Split(loBrow.pcBrowRetString, ",", , CompareMethod.Text)
            If loBrow.pcBrowRetString <> "" Then
                DisplayRecord(lcRetString(1))
                GetFirmNumberGrid(lcRetString(1), lcRetString(0))
            End If

        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    Private Sub OnFind()
        Try

            Dim lcQuery As String
            Dim lcRetString() As String
            lcQuery = ""
            Dim lcErrMsg As String
            lcErrMsg = ""
            Dim loDt As New DataTable
            Dim loSrh As New frmCommonSearch

            lcQuery += " select tbltradingmembermaster.cfirmnumber as ""FirmNumber""," + "tbltradingmembermaster.cexchcode as ""ExchangeCode"", "
            lcQuery += " tbltradingmembermaster.ctmclicode as ""TMClientCode"","
            lcQuery += " tbltradingmembermaster.ctmcode  as ""TradingMemberCode"""
            lcQuery += " from ldbo.tbltradingmembermaster@cmldlink "


            loDt = ModDataCall.LD_DataTable(lcQuery, gcUserId, gcUserPass, gcDataString(0), lcErrMsg)

            With loSrh
                .pcSearchFormCap = " Search : Trading Member Master "
                ' Each search field is a caption§column pair, with pairs separated by ¥.
                .SearchFiledsList = "FirmNumber§tbltradingmembermaster.cfirmnumber¥TradingMemberCode§tbltradingmembermaster.ctmcode¥ExchangeCode§tbltradingmembermaster.cexchcode"
                .SearchSQL = lcQuery
                .ShowDialog()
            End With
            ' The result is ¥-separated in the query's column order, so index 2 is TMClientCode
            ' and index 0 is FirmNumber.
            lcRetString = Split(loSrh.pcSearchRetString, "¥", , CompareMethod.Text)

            If loSrh.pcSearchRetString <> "" Then
                DisplayRecord(lcRetString(2))
                GetFirmNumberGrid(lcRetString(2), lcRetString(0))
            End If

        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Hands the trading member grid view to FrmSpreadSheet for export; any failure goes through
    ''' CatchOperations like the other actions.
    ''' </summary>
    Private Sub OnExcel()
        Try
            FrmSpreadSheet.ShowDocument(grVwTradingMember, Me)
        Catch ex As Exception
            CatchOperations(ex, Me)
        Finally

        End Try
    End Sub

End Class
