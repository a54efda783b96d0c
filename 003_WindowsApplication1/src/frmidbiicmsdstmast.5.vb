' Handles the toolbar events of a data-entry form: browsing for an existing code, adding a record,
' switching to edit, clearing the screen and exiting. The handlers share pcEditAdd, which each
' action sets to its own mode string. They also share mDatatableBranch, whose row count gates add
' and edit and whose first row is shown again after a successful add or a clear. Records go to the
' database through fncUpdateInUpLoad as a list of prefixed field strings, and are displayed
' through prcShowDetail and the DNFillDisplay navigator. Option Compare Text makes the string
' comparisons here, including caption and result-code checks, ignore case.
Option Compare Text

Imports CCMService.Common
Imports DevExpress.XtraEditors

Partial Public Class frmidbiicmsdstmast
    Inherits DevExpress.XtraEditors.XtraForm

    Dim mobjToolBar As LDToolBar
    ''' <summary>
    ''' Row source read by add, edit and clear: an empty table blocks add and edit, and row 0 column
    ''' 0 is the value passed to prcShowDetail after a refresh.
    ''' </summary>
    Dim mDatatableBranch As DataTable
    Dim mobjComm As LDcommonFunctions
    ''' <summary>
    ''' Mode string set by add, edit and clear; add compares it again after a successful upload.
    ''' </summary>
    Private pcEditAdd As String
    ''' <summary>
    ''' Set to True only just before the form is disposed on exit.
    ''' </summary>
    Dim mblnFormclick As Boolean

    ''' <summary>
    ''' Opens FrmCommonBrowse modally and, if a value comes back, loads that record and moves the
    ''' navigator to the position the browser reports.
    ''' </summary>
    Private Sub ctxtICMSDSTCode_ButtonClick() Handles Me.CodeButtonClick
        Dim f As New FrmCommonBrowse
        Dim lstrQry As String = ""

        ' The browse query is assembled piece by piece from prcConvertHex strings, in this order,
        ' and passed whole to the browser.
        lstrQry = lstrQry & prcConvertHex(5027605)
        lstrQry = lstrQry & prcConvertHex(5027813)
        lstrQry = lstrQry & prcConvertHex(5027995)
        lstrQry = lstrQry & prcConvertHex(5028157)
        lstrQry = lstrQry & prcConvertHex(5028335)

        lstrQry = lstrQry & prcConvertHex(5028557)
        lstrQry = lstrQry & prcConvertHex(5028763)
        lstrQry = lstrQry & prcConvertHex(5028929)
        lstrQry = lstrQry & prcConvertHex(5029087)
        lstrQry = lstrQry & prcConvertHex(5029219)
        lstrQry = lstrQry & prcConvertHex(5029367)
        lstrQry = lstrQry & prcConvertHex(5029539)
        lstrQry = lstrQry & prcConvertHex(5029715)
        lstrQry = lstrQry & prcConvertHex(5029891)
        lstrQry = lstrQry & prcConvertHex(5030081)
        lstrQry = lstrQry & prcConvertHex(5030287)
        lstrQry = lstrQry & prcConvertHex(4984511)
        lstrQry = lstrQry & prcConvertHex(5030495)
        lstrQry = lstrQry & prcConvertHex(5030691)

        lstrQry = lstrQry & prcConvertHex(5030921)
        lstrQry = lstrQry & prcConvertHex(5031087)

        ' Only when gstrDATABASE matches this string: a random number from Rnd is appended to the
        ' query, and the query is logged before and after CommonCryptoEngine.EncryptSql rewrites
        ' it.
        If gstrDATABASE = prcConvertHex(38015) Then
            gnSrtordcode = Rnd()
            lstrQry = lstrQry + prcConvertHex(38018) + gnSrtordcode
            Call Logger.WriteLog(LogCategory.Debug, prcConvertHex(38023) + lstrQry)
            lstrQry = CommonCryptoEngine.EncryptSql(lstrQry, prcConvertHex(38056))
            Call Logger.WriteLog(LogCategory.Debug, prcConvertHex(38089) + lstrQry)
        End If

        With f
            .pcBrowFormCap = prcConvertHex(5031295)
            .pcColWidth = prcConvertHex(5031370)

            .pcBrowQuery = lstrQry
            .pcBrowseInputString = prcConvertHex(5027476)

            Dim dlgResult As DialogResult = .ShowDialog(Me)

            ' An empty return string means nothing was chosen, so the current display is left
            ' untouched.
            If .pcBrowRetString = String.Empty Then
                Exit Sub
            End If

            Call prcShowDetail(f.pcBrowRetString)
            ' pnNetPosition is converted to Integer so the navigator lines up with the record that
            ' prcShowDetail just loaded.
            DNFillDisplay.Position = CType(.pnNetPosition, Integer)

        End With
    End Sub

    ''' <summary>
    ''' Adds a record after a Yes confirmation, sends it through fncUpdateInUpLoad, then refreshes
    ''' the screen to its first row.
    ''' </summary>
    Private Sub btnAdd_Click() Handles Me.AddButtonClick


        ' With no rows loaded, a message is shown and nothing is sent.
        If mDatatableBranch.Rows.Count = 0 Then
            Dim lnQuestion As DialogResult = XtraMessageBox.Show(prcConvertHex(5031576), prcConvertHex(1127371) + (Me.Text), MessageBoxButtons.OK)
            Exit Sub
        End If

        Dim lnQuestion1 As DialogResult = XtraMessageBox.Show(prcConvertHex(1895483), prcConvertHex(1127371) + (Me.Text), MessageBoxButtons.YesNo)

        If lnQuestion1 = Windows.Forms.DialogResult.Yes Then
            pcEditAdd = prcConvertHex(68899)
            WaitForm.Instance(prcConvertHex(1332259), Me) = True

            ' The first entry is a bare string. Each later entry is a prefix string followed by
            ' the trimmed control text, so an empty control still sends its prefix.
            Dim lstrparameterList2 As New ArrayList
            lstrparameterList2.Add(prcConvertHex(68702))
            lstrparameterList2.Add(prcConvertHex(752308) + (pcEditAdd))
            lstrparameterList2.Add(prcConvertHex(5031645) + (Me.ctxtICMSDSTCode.Text.Trim))
            lstrparameterList2.Add(prcConvertHex(5031682) + (Me.ctxtICMSDSTName.Text.Trim))
            lstrparameterList2.Add(prcConvertHex(742134) + (Me.leBranchCode.Text.Trim))
            lstrparameterList2.Add(prcConvertHex(4985996) + (Me.leRegionCode.Text.Trim))
            lstrparameterList2.Add(prcConvertHex(5031719) + (Me.leTeamLeaderDSTCode.Text.Trim))
            lstrparameterList2.Add(prcConvertHex(135939) + (Me.ctxtAddress1.Text.Trim))
            lstrparameterList2.Add(prcConvertHex(135970) + (Me.ctxtAddress2.Text.Trim))
            lstrparameterList2.Add(prcConvertHex(136001) + (Me.ctxtAddress3.Text.Trim))
            lstrparameterList2.Add(prcConvertHex(136032) + (Me.leCityMast.Text.Trim))
            lstrparameterList2.Add(prcConvertHex(748399) + (Me.leStateMast.Text.Trim))
            lstrparameterList2.Add(prcConvertHex(748424) + (Me.ctxtPinCode.Text.Trim))
            lstrparameterList2.Add(prcConvertHex(748370) + (Me.ctxtCountry.Text.Trim))
            lstrparameterList2.Add(prcConvertHex(4986070) + (Me.ctxtPhonenumber.Text.Trim))
            lstrparameterList2.Add(prcConvertHex(4986107) + (Me.ctxtFaxnumber.Text.Trim))
            lstrparameterList2.Add(prcConvertHex(4986140) + (Me.ctxtMobileNumber.Text.Trim))
            ' Check boxes send one of two fixed strings instead of text: the first when checked,
            ' the second when not.
            lstrparameterList2.Add(prcConvertHex(4986179) & (IIf(Me.chkSendSMS.Checked = True, prcConvertHex(2193), prcConvertHex(2134))))
            lstrparameterList2.Add(prcConvertHex(4986208) + (Me.ctxtEmailID.Text.Trim))
            lstrparameterList2.Add(prcConvertHex(4986247) + (Me.ctxtContactPerson.Text.Trim))
            lstrparameterList2.Add(prcConvertHex(4986288) + (Me.leCityCode.Text.Trim))
            lstrparameterList2.Add(prcConvertHex(4986319) + (Me.leAgentCategoryCode.Text.Trim))
            lstrparameterList2.Add(prcConvertHex(4986352) + (Me.ctxtPANNumber.Text.Trim))
            lstrparameterList2.Add(prcConvertHex(1896639) + (Me.ctxtBankName.Text.Trim))
            lstrparameterList2.Add(prcConvertHex(4986373) + (Me.ctxtBranchName.Text.Trim))
            lstrparameterList2.Add(prcConvertHex(4986416) + (Me.ctxtAccountNumber.Text.Trim))
            lstrparameterList2.Add(prcConvertHex(4808692) + (Me.ctxtMICRCode.Text.Trim))
            lstrparameterList2.Add(prcConvertHex(4986457) & (IIf(Me.chkEmployee.Checked = True, prcConvertHex(2193), prcConvertHex(2134))))

            ' The wait form is hidden before the upload call, so it is not shown while
            ' fncUpdateInUpLoad runs.
            WaitForm.Instance(prcConvertHex(1213146), Nothing) = False
            Dim lstr1 As String

            lstr1 = fncUpdateInUpLoad(prcConvertHex(5031768), lstrparameterList2, gobjConnection, gobjLDMessages, gobjProgress(0), 1)
            Dim sqlmsg() As String
            ' The result is split on a separator so the message part can be shown without what
            ' follows it.
            sqlmsg = Split(lstr1, prcConvertHex(742841), -1, CompareMethod.Text)
            ' Success is decided by the first two characters alone. On failure, the first split
            ' segment from its third character on is shown, and the form stays in add mode with
            ' its inputs intact.
            If lstr1.Substring(0, 2) <> prcConvertHex(2104) Then
                Dim lnQuestion2 As DialogResult = XtraMessageBox.Show(sqlmsg(0).Substring(2), prcConvertHex(1127371) + (Me.Text), MessageBoxButtons.OK)
                Exit Sub
            Else
                Call prcRework()
                ' pcEditAdd was set to this same string at the start of the handler, so the
                ' confirmation message is shown after every successful add.
                If pcEditAdd = prcConvertHex(68899) Then
                    Dim lnQuestion2 As DialogResult = XtraMessageBox.Show(prcConvertHex(5014925), prcConvertHex(1127371) + (Me.Text), MessageBoxButtons.OK)
                End If
                ' After success the toolbar is reset, the inputs are cleared and locked, and the
                ' first row of the refreshed table is displayed.
                mobjToolBar.LD_EnableDisableToolBar(Me.brMainMenu, prcConvertHex(71280))
                mobjComm.LD_ClearControls(Me)
                mobjComm.LD_EnableChange(Me, False)
                If mDatatableBranch.Rows.Count > 0 Then
                    Call prcShowDetail(mDatatableBranch.Rows(0).Item(0).ToString)
                    Me.DNFillDisplay.Enabled = True
                End If
            End If
        End If
    End Sub



    ''' <summary>
    ''' Unlocks the inputs for editing the shown record, but only if the table has rows; otherwise a
    ''' message is shown.
    ''' </summary>
    Private Sub tbMain_btnEdit_Click() Handles Me.EditButtonClick

        If mDatatableBranch.Rows.Count > 0 Then
            Me.pcEditAdd = prcConvertHex(149407)
            mobjComm.LD_EnableChange(Me, True)
            mobjToolBar.LD_EnableDisableToolBar(Me.brMainMenu, prcConvertHex(71262))
            Dim barButtonItem As Object
            For Each barButtonItem In Me.brMainMenu.Items
                ' The two bar items whose captions match these strings are disabled during
                ' editing. Captions are compared case-insensitively under Option Compare Text.
                If barButtonItem.Caption = prcConvertHex(71298) Or barButtonItem.Caption = prcConvertHex(71289) Then
                    barButtonItem.Enabled = False
                End If
            Next
            ' The code field and the navigator are locked, so the record being edited cannot
            ' change while it is open.
            Me.ctxtICMSDSTCode.Enabled = False
            Me.DNFillDisplay.Enabled = False
            Me.ctxtICMSDSTName.Focus()
        Else
            Dim lnQuestion1 As DialogResult = XtraMessageBox.Show(prcConvertHex(5031817), prcConvertHex(1127371) & Me.Text, MessageBoxButtons.OK)
        End If
    End Sub

    ''' <summary>
    ''' After a Yes confirmation, re-enables five menu items on frmMenu, releases the shared helpers
    ''' and table, then disposes and closes the form.
    ''' </summary>
    Private Sub tgb_btnExit_Click() Handles Me.ExitButtonClick
        Dim lnQuestion As DialogResult = XtraMessageBox.Show(prcConvertHex(1800114), prcConvertHex(1127371) + (Me.Text), MessageBoxButtons.YesNo)
        If lnQuestion = Windows.Forms.DialogResult.Yes Then
            mblnFormclick = True
            Dim lfrmmenuform As frmMenu = My.Forms.frmMenu
            lfrmmenuform.mnucompparameter.Enabled = True
            lfrmmenuform.mnCompany.Enabled = True
            lfrmmenuform.mnumandatory.Enabled = True
            lfrmmenuform.mnuResetDisplay.Enabled = True
            lfrmmenuform.mnuNorbenoICMSDst.Enabled = True
            mobjComm = Nothing
            mobjToolBar = Nothing
            mDatatableBranch = Nothing
            Me.Dispose(True)
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Resets the form after a Yes confirmation: clears and locks the inputs, sets the bar items,
    ''' reloads via prcRework and shows the first row if one exists.
    ''' </summary>
    Private Sub tgb_btnClear_Click() Handles Me.ClearButtonClick
        Dim lnQuestion As DialogResult = XtraMessageBox.Show(prcConvertHex(1814868), prcConvertHex(1127371) + (Me.Text), MessageBoxButtons.YesNo)
        If lnQuestion = Windows.Forms.DialogResult.Yes Then
            pcEditAdd = prcConvertHex(68896)
            mobjComm.LD_ClearControls(Me)
            mobjComm.LD_EnableChange(Me, False)
            Dim barButtonItem As Object
            For Each barButtonItem In Me.brMainMenu.Items
                ' Only the item whose caption matches this string is disabled; every other bar
                ' item is enabled.
                If barButtonItem.caption = prcConvertHex(71280) Then
                    barButtonItem.Enabled = False
                Else
                    barButtonItem.Enabled = True
                End If
            Next
            Call prcRework()
            If mDatatableBranch.Rows.Count > 0 Then
                Me.DNFillDisplay.Enabled = True
                Call prcShowDetail(mDatatableBranch.Rows(0).Item(0).ToString)
            End If

        End If
    End Sub


End Class
