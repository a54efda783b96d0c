' Loads an existing client into the client-master form for viewing or editing, after a chain of
' checks that can each stop the load, some with a message and some without. Each database
' statement is built as text. When clsPL.cint_productTypesingledouble is 1, a fresh random salt is
' appended and the statement is logged and encrypted before it goes to objodbcdatareader or
' objDataReader. Results are kept in form fields such as msDummyStatus, msFetchMode and
' mnpcommonclientnumber and in clsPL globals, and later steps of the same load read them back.
' After the checks, one of three ends is reached: a limited view when llAadharFetch is set, a
' reload through LoadClientDetails when a last change is flagged on the edit menu, or a general
' path that shows the depository tabs for the account type in leAcType and decides which controls
' stay editable. Option Compare Text makes every string = and <> in this file case-insensitive, so
' "YES" also matches "yes".
Option Compare Text

Imports DevExpress.XtraEditors
Imports CCMService.Common

Partial Public Class FrmClientMaster_New
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Runs when ClientEditRequested is raised on this form. The guards before the Try block are
    ''' outside its Catch, so an exception thrown by them, for example inside
    ''' ValidateClientSelection, is not logged by this method. The client code, screen lock, sign-on
    ''' state and selection are checked in that order, all before any rights check or account-master
    ''' lookup, so a locked screen returns without a database call.
    ''' </summary>
    Private Sub LoadClientForEdit() Handles Me.ClientEditRequested
        Dim lsQuery As String = ""
        Dim lsErrorMsg As String = ""
        Dim lodt As New DataTable
        Dim lsSql As String = objconstant.Getstring(ConstantClass.stringconstant.ReadLdClientMaster)
        ' Trim makes a code of only spaces count as blank; such a code stops here with the
        ' ErrorClientId message.
        If ctxtClientCode.Text.Trim = "" Then
            Dim loDiaGRes As DialogResult = MessageBox.Show(objconstant.Getstring(ConstantClass.stringconstant.ErrorClientId), Me.Text)
            Exit Sub
        End If
        ' The lock flag is compared as text, so "YES" in any letter case stops the load with no
        ' message and leaves the form untouched.
        If clsPL.gsScreenLocked = "YES" Then
            Exit Sub
        End If
        Dim ldtmulti As DataTable
        ' On the StockHoldingInv menu with ZENSATRO SSO, this write runs only when a client number is
        ' already set. Its result is not read.
        If clsPL.gMenuDetails(16) = enmMenueId.StockHoldingInv And clsPL.g_is_SSO = clsPL.SSO.ZENSATRO And Not mnpcommonclientnumber = 0 Then
            lsSql = String.Empty
            lsSql = lsSql & clsStrings.GetString(2626011) & mnpcommonclientnumber
            ' Rnd returns a Single in the range [0, 1), so the salt is text such as 0.7055475. It
            ' is kept in the shared clsPL.gsRandomSalt, which each later salted statement in this
            ' method overwrites.
            clsPL.gsRandomSalt = CStr(Rnd())
            ' The salt follows clsStrings entry 38018, so the text passed to EncryptSql differs
            ' between two runs of the same statement.
            lsSql += clsStrings.GetString(38018) & clsPL.gsRandomSalt
            Logger.WriteLog(LogCategory.Information, clsStrings.GetString(38023) & lsSql)
            lsSql = CCMService.Common.CommonCryptoEngine.EncryptSql(lsSql, clsStrings.GetString(38056))
            Dim LsResult As String = objodbcdatareader.ExecuteNonQuery(lsSql, Nothing)
        ElseIf clsPL.gMenuDetails(16) = enmMenueId.StockHoldingInv And clsPL.g_is_SSO = clsPL.SSO.External Then
            lsSql = String.Empty
            lsSql = lsSql & clsStrings.GetString(2626161) & mnpcommonclientnumber
            clsPL.gsRandomSalt = CStr(Rnd())
            lsSql += clsStrings.GetString(38018) & clsPL.gsRandomSalt
            Logger.WriteLog(LogCategory.Information, clsStrings.GetString(38023) & lsSql)
            ' This statement is salted and encrypted whatever the product type. Most later reads
            ' do this only when cint_productTypesingledouble is 1.
            lsSql = CCMService.Common.CommonCryptoEngine.EncryptSql(lsSql, clsStrings.GetString(38056))
            Dim lsStatus As String = objDataReader.GetRecord(lsSql, CInt(clsPL.cint_productTypesingledouble))
            ' The status is trimmed and upper-cased before the comparison, so " abc " and "ABC"
            ' are treated alike. A match with entry 2006847 stops the load with message 2006866.
            If UCase(lsStatus.Trim) = clsStrings.GetString(2006847) Then
                XtraMessageBox.Show(clsStrings.GetString(2006866), objconstant.Getstring(ConstantClass.stringconstant.cnfmsg))
                Me.Cursor = Cursors.Arrow
                Exit Sub
            End If
        End If
        ' ValidateClientSelection receives the trimmed code, the client number converted to
        ' Integer, the firm text from leldfirmname and the product type. A False result stops the
        ' load with the already-selected message.
        If clsPL.ValidateClientSelection(ctxtClientCode.Text.Trim, CInt(mnpcommonclientnumber), CStr(loUsrLDDetails.leldfirmname.EditValue), clsPL.cint_productTypesingledouble) = False Then
            Dim lmDiaG As DialogResult = XtraMessageBox.Show(objconstant.Getstring(ConstantClass.stringconstant.ErrSeldiaCleadySelected), Me.Text)
            Exit Sub
        End If
        Dim lclscommonfunction As New LDcommonFunctions
        Dim lstoolbar As New LDToolBar
        ' llAadharFetch picks the limited view further down. It starts False and becomes True only
        ' through right 2626288 on the bank-specific menu.
        Dim llAadharFetch As Boolean = False
        Try
            ' On the bank-specific menu, right 2626288 sets the flag. Without it, on any menu, the
            ' AadharPanReader right is required, and if it is missing the method returns silently
            ' before the wait cursor is shown.
            If clsPL.gMenuDetails(16) = enmMenueId.UtiBankSpecific Then
                If clsPL.CheckUserRights(clsStrings.GetString(2626288), "") Then
                    llAadharFetch = True
                End If
            End If
            If llAadharFetch = False Then
                If Not clsPL.CheckUserRights(objconstant.Getstring(ConstantClass.stringconstant.AadharPanReader), "") Then
                    Exit Sub
                End If
            End If
            ' The wait cursor covers the database steps, and the Catch restores the arrow if one
            ' of them throws.
            Me.Cursor = Cursors.WaitCursor
            clsPL.gcallingfunname = ""
            If ctxtClientCode.Text = "" Then
                Dim loDiaGRes As DialogResult = XtraMessageBox.Show(objconstant.Getstring(ConstantClass.stringconstant.ErrorClientId), clsStrings.GetString(1127371) & Me.Text)
                Exit Sub
            End If
            lsSql = String.Empty
            ' The code is placed inside quotes with each single quote doubled, so O'NEIL is sent
            ' as 'O''NEIL'. Every client code and user name put into a statement in this method is
            ' doubled the same way.
            lsSql += "select CATM_CLIENTCODE from tbca_account_master where CATM_CLIENTCODE = '" & ctxtClientCode.Text.Trim.Replace("'", "''") & "'"
            ldtmulti = Nothing
            ' Only product type 1 gets the salt, the log line and the encryption. For any other
            ' value the plain statement is sent, and the same product type is passed as the
            ' reader's last argument.
            If clsPL.cint_productTypesingledouble = 1 Then
                clsPL.gsRandomSalt = CStr(Rnd())
                lsSql += clsStrings.GetString(38018) & clsPL.gsRandomSalt
                Logger.WriteLog(LogCategory.Information, clsStrings.GetString(38023) & lsSql)
                lsSql = CCMService.Common.CommonCryptoEngine.EncryptSql(lsSql, clsStrings.GetString(38056))
            End If
            ' GetDataTable receives the user name, the token and the first entry of
            ' gsDatabaseNames from clsPL, and it may return Nothing.
            ldtmulti = objodbcdatareader.GetDataTable(lsSql, clsPL.gsUserName, clsPL.gsUserToken, clsPL.gsDatabaseNames(0), lsErrorMsg, clsPL.cint_productTypesingledouble)

            ' Nothing and an empty table are treated the same way: the code is not in the account
            ' master, so the load stops with LdClcodenotavl.
            If ldtmulti Is Nothing OrElse ldtmulti.Rows.Count = 0 Then
                Dim loDiaG As DialogResult = XtraMessageBox.Show(objconstant.Getstring(ConstantClass.stringconstant.LdClcodenotavl), clsStrings.GetString(1127371) & Me.Text)
                Me.Cursor = Cursors.Arrow
                Exit Sub
            End If
            ' The existence table is released before the variable is reused for the next read.
            ldtmulti.Dispose()
            ' The Readldbankdetails text is followed by the escaped code and then a closing quote,
            ' matching the pattern of the other lookups.
            lsSql = objconstant.Getstring(ConstantClass.stringconstant.Readldbankdetails) & ctxtClientCode.Text.Trim.Replace("'", "''") & "'"
            ldtmulti = Nothing

            If clsPL.cint_productTypesingledouble = 1 Then
                clsPL.gsRandomSalt = CStr(Rnd())
                lsSql += clsStrings.GetString(38018) & clsPL.gsRandomSalt
                Logger.WriteLog(LogCategory.Information, clsStrings.GetString(38023) & lsSql)
                lsSql = CCMService.Common.CommonCryptoEngine.EncryptSql(lsSql, clsStrings.GetString(38056))
            End If
            ' The single value returned is kept in the field msDummyStatus. This method reads it
            ' again near the end to decide the ownership-code, interest and LD bank/DP grid
            ' states.
            msDummyStatus = objDataReader.GetRecord(lsSql, CInt(clsPL.cint_productTypesingledouble))

            ' Two modes (entries 1400955 and 1384340) accept or refuse a record by its dummy
            ' status. Mode 1149475 accepts only status 1142812, which is the very status that
            ' makes the first two modes stop with Dummyno.
            If clsPL.gsMode = clsStrings.GetString(1400955) Or clsPL.gsMode = clsStrings.GetString(1384340) Then
                ' Status 1142779 stops the load with the Detailsbydefault message.
                If msDummyStatus = clsStrings.GetString(1142779) Then
                    XtraMessageBox.Show(objconstant.Getstring(ConstantClass.stringconstant.Detailsbydefault), clsStrings.GetString(1127371) & Me.Text)
                    Me.Cursor = Cursors.Arrow
                    Exit Sub
                End If
                ' Status 68899 needs the rights pair 2626562/2626581. With those rights the record
                ' is marked as a selected dummy: mbDummySelected is set, the mobile number box is
                ' locked, the checkbox is ticked and the grid's find panel is hidden.
                If msDummyStatus = clsStrings.GetString(68899) Then
                    If Not clsPL.CheckUserRights(clsStrings.GetString(2626562), clsStrings.GetString(2626581)) Then
                        Me.Cursor = Cursors.Arrow
                        Exit Sub
                    End If
                    loUsrGenInfo.ctxtGenmobileno.Enabled = False
                    mbDummySelected = True
                    loUsrGenInfo.chkselectdummyrecord.CheckState = CheckState.Checked
                    loUsrGenInfo.grVwDummy.HideFindPanel()
                ElseIf msDummyStatus = clsStrings.GetString(1142812) Then
                    XtraMessageBox.Show(objconstant.Getstring(ConstantClass.stringconstant.Dummyno), clsStrings.GetString(1127371) & Me.Text)
                    Me.Cursor = Cursors.Arrow
                    Exit Sub
                End If
            ElseIf clsPL.gsMode = clsStrings.GetString(1149475) Then
                ' In mode 1149475, any status other than 1142812 stops the load with message
                ' 2626707, so only that status reaches the BO id prompts below.
                If msDummyStatus <> clsStrings.GetString(1142812) Then
                    Dim loDiaG1 As DialogResult = XtraMessageBox.Show(clsStrings.GetString(2626707), clsStrings.GetString(1127371) & Me.Text)
                    Me.Cursor = Cursors.Arrow
                    Exit Sub
                End If
                ' For account types 2 and 3, a row is read for mnpcommonclientnumber. If column
                ' 2627361 of its first row differs from entry 1859366, the load stops and the
                ' message shows that column's value. When the result is Nothing or has no rows,
                ' the load continues.
                If leAcType.EditValue = 2 Or leAcType.EditValue = 3 Then
                    ldtmulti = Nothing
                    lsSql = String.Empty
                    lsSql += clsStrings.GetString(2626806)
                    lsSql += clsStrings.GetString(2626938)
                    lsSql += clsStrings.GetString(2627025)
                    lsSql += clsStrings.GetString(2627195) & mnpcommonclientnumber
                    lsSql += clsStrings.GetString(2627300)
                    If clsPL.cint_productTypesingledouble = 1 Then
                        clsPL.gsRandomSalt = CStr(Rnd())
                        lsSql += clsStrings.GetString(38018) & clsPL.gsRandomSalt
                        Logger.WriteLog(LogCategory.Information, clsStrings.GetString(38023) & lsSql)
                        lsSql = CCMService.Common.CommonCryptoEngine.EncryptSql(lsSql, clsStrings.GetString(38056))
                    End If
                    ldtmulti = objodbcdatareader.GetDataTable(lsSql, clsPL.gsUserName, clsPL.gsUserToken, clsPL.gsDatabaseNames(0), lsErrorMsg, clsPL.cint_productTypesingledouble)
                    If ldtmulti IsNot Nothing Then
                        If ldtmulti.Rows.Count > 0 Then
                            If ldtmulti.Rows(0)(clsStrings.GetString(2627361)) <> clsStrings.GetString(1859366) Then
                                XtraMessageBox.Show(clsStrings.GetString(2627400) & ldtmulti.Rows(0)(clsStrings.GetString(2627361)), clsStrings.GetString(1127371) & Me.Text)
                                Me.Cursor = Cursors.Arrow
                                Exit Sub
                            End If
                            ldtmulti.Dispose()
                        End If
                    End If
                End If
                ' Both flags are cleared on every load in this mode before any prompt, so an
                ' answer given for an earlier client never carries over. Only a Yes below sets one
                ' of them again.
                mbBoidChanged = False
                mbBoidConfirmed = False
                If leAcType.EditValue = 2 Or leAcType.EditValue = 3 Then
                    ' When the BO id text differs from the internal reference, a Yes runs the
                    ' ReadLdClientMaster statement for the client number through ExecuteNonQuery
                    ' and sets mbBoidChanged. When the two match, a Yes only sets mbBoidConfirmed.
                    If Not loUsrCDSLDetails.ctxtcdslboid.Text = loUsrCDSLDetails.ctxtcdslinternalref.Text Then
                        If XtraMessageBox.Show(objconstant.Getstring(ConstantClass.stringconstant.DescBofChanged), objconstant.Getstring(ConstantClass.stringconstant.Changeboid), MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                            lsSql = String.Empty
                            lsSql += objconstant.Getstring(ConstantClass.stringconstant.ReadLdClientMaster) & mnpcommonclientnumber
                            ' This write is salted and encrypted whatever the product type, like
                            ' the one in the types 4 to 7 branch below.
                            clsPL.gsRandomSalt = CStr(Rnd())
                            lsSql += clsStrings.GetString(38018) & clsPL.gsRandomSalt
                            Logger.WriteLog(LogCategory.Information, clsStrings.GetString(38023) & lsSql)
                            lsSql = CCMService.Common.CommonCryptoEngine.EncryptSql(lsSql, clsStrings.GetString(38056))
                            Dim LsResult As String = objodbcdatareader.ExecuteNonQuery(lsSql, Nothing)
                            mbBoidChanged = True
                        End If
                    Else
                        If XtraMessageBox.Show(objconstant.Getstring(ConstantClass.stringconstant.BofChanged), objconstant.Getstring(ConstantClass.stringconstant.Changeboid), MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                            mbBoidConfirmed = True
                        End If
                    End If
                ElseIf leAcType.EditValue = 4 Or leAcType.EditValue = 5 Or leAcType.EditValue = 6 Or leAcType.EditValue = 7 Then
                    If XtraMessageBox.Show(objconstant.Getstring(ConstantClass.stringconstant.DefBOIDChanged), objconstant.Getstring(ConstantClass.stringconstant.Changeboid), MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                        lsSql = String.Empty
                        lsSql += objconstant.Getstring(ConstantClass.stringconstant.ReadLdClientMaster) & mnpcommonclientnumber
                        clsPL.gsRandomSalt = CStr(Rnd())
                        lsSql += clsStrings.GetString(38018) & clsPL.gsRandomSalt
                        Logger.WriteLog(LogCategory.Information, clsStrings.GetString(38023) & lsSql)
                        lsSql = CCMService.Common.CommonCryptoEngine.EncryptSql(lsSql, clsStrings.GetString(38056))
                        Dim LsResult As String = objodbcdatareader.ExecuteNonQuery(lsSql, Nothing)
                    End If
                End If
            End If

            Dim lsstckhold As String
            ' The holding check is skipped for user 131420, for the limited view, and when
            ' gsSkipSbdCheck is "YES". The query matches the upper-cased user name with its quotes
            ' doubled.
            If clsPL.gsUserName <> clsStrings.GetString(131420) And llAadharFetch = False Then
                If Not clsPL.gsSkipSbdCheck = "YES" Then
                    lsSql = String.Empty
                    lsSql = lsSql & objconstant.Getstring(ConstantClass.stringconstant.HoldingCheck) & Replace(UCase(clsPL.gsUserName), "'", "''") & "'"
                    If clsPL.cint_productTypesingledouble = 1 Then
                        clsPL.gsRandomSalt = CStr(Rnd())
                        lsSql += clsStrings.GetString(38018) & clsPL.gsRandomSalt
                        Logger.WriteLog(LogCategory.Information, clsStrings.GetString(38023) & lsSql)
                        lsSql = CCMService.Common.CommonCryptoEngine.EncryptSql(lsSql, clsStrings.GetString(38056))
                    End If
                    lsstckhold = objDataReader.GetRecord(lsSql, CInt(clsPL.cint_productTypesingledouble))
                    ' The result is trimmed and upper-cased before the comparison. Any value other
                    ' than entry 1881345 stops the load with LdEmptySbdStock.
                    If UCase(lsstckhold.Trim) <> clsStrings.GetString(1881345) Then
                        XtraMessageBox.Show(objconstant.Getstring(ConstantClass.stringconstant.LdEmptySbdStock), objconstant.Getstring(ConstantClass.stringconstant.cnfmsg))
                        Me.Cursor = Cursors.Arrow
                        Exit Sub
                    End If
                    If lsstckhold.Trim = "" Then
                        Dim lsreq As DialogResult = XtraMessageBox.Show(objconstant.Getstring(ConstantClass.stringconstant.emptpsstock), objconstant.Getstring(ConstantClass.stringconstant.cnfmsg))
                        Me.Cursor = Cursors.Arrow
                        Exit Sub
                    End If
                End If
            End If
            ' Limited view: the general, KRA and FATCA panels are walked disabled and only the
            ' telecalling inputs are opened. The method then returns, so none of the general setup
            ' below runs.
            If llAadharFetch Then
                EnableDisablegrids(False)
                clsPL.ControlWalker(loUsrGenInfo, False)
                clsPL.ControlWalker(loUsrKRADetails, False)
                clsPL.ControlWalker(loUsrFATCADet, False)
                EnableDisablegrids(False)
                loUsrSpecDetails.leAttempt.Enabled = True
                loUsrSpecDetails.leTelecallingReason.Enabled = True
                loUsrSpecDetails.ctxtTelecallingRemark.Enabled = True
                loUsrSpecDetails.grconTellecallingDet.Enabled = False
                ' A toolbar item stays enabled only when its Tag equals the ReadClientMaster or
                ' EditClientMaster id; every other item is disabled.
                For Each lsItem As Object In barmgrclmast.Items
                    If lsItem.Tag = enmMenueId.ReadClientMaster Or lsItem.Tag = enmMenueId.EditClientMaster Then
                        lsItem.Enabled = True
                    Else
                        lsItem.Enabled = False
                    End If
                Next
                ' If telecalling rows already exist for this client, the inputs are switched off
                ' and the history grid is switched on. With no rows, the inputs stay open and the
                ' grid stays disabled as set above.
                ldtmulti = Nothing
                lsSql = String.Empty
                lsSql += objconstant.Getstring(ConstantClass.stringconstant.ReadLdTeleCallingDetails)
                lsSql += objconstant.Getstring(ConstantClass.stringconstant.WhereLdTeleCallingDetails)
                lsSql = lsSql & objconstant.Getstring(ConstantClass.stringconstant.AndLdTeleCallingClid) & mnpcommonclientnumber & clsStrings.GetString(2628190)
                If clsPL.cint_productTypesingledouble = 1 Then
                    clsPL.gsRandomSalt = CStr(Rnd())
                    lsSql += clsStrings.GetString(38018) & clsPL.gsRandomSalt
                    Logger.WriteLog(LogCategory.Information, clsStrings.GetString(38023) & lsSql)
                    lsSql = CCMService.Common.CommonCryptoEngine.EncryptSql(lsSql, clsStrings.GetString(38056))
                End If
                ldtmulti = objodbcdatareader.GetDataTable(lsSql, clsPL.gsUserName, clsPL.gsUserToken, clsPL.gsDatabaseNames(0), lsErrorMsg, clsPL.cint_productTypesingledouble)
                If Not ldtmulti Is Nothing Then
                    If ldtmulti.Rows.Count > 0 Then
                        loUsrSpecDetails.leAttempt.Enabled = False
                        loUsrSpecDetails.leTelecallingReason.Enabled = False
                        loUsrSpecDetails.ctxtTelecallingRemark.Enabled = False
                        loUsrSpecDetails.grconTellecallingDet.Enabled = True
                    End If
                    ldtmulti.Dispose()
                End If
                ' msFetchMode gets the same marker that the general path sets, so both views leave
                ' it non-empty.
                msFetchMode = clsStrings.GetString(149407)
                Me.Cursor = Cursors.Arrow
                Exit Sub
            End If

            Dim lsSql1 As String = String.Empty
            ' On the EditClientMaster menu, a last-change flag is read for the code. Only a result
            ' of "YES" (any case) switches the load to rebuilding the client from its change
            ' record.
            If clsPL.gMenuDetails(16) = enmMenueId.EditClientMaster Then
                lsSql = objconstant.Getstring(ConstantClass.stringconstant.ReadLastClientMasterChangeUser) & ctxtClientCode.Text.Replace("'", "''") & "'"

                If clsPL.cint_productTypesingledouble = 1 Then
                    clsPL.gsRandomSalt = CStr(Rnd())
                    lsSql += clsStrings.GetString(38018) & clsPL.gsRandomSalt
                    Logger.WriteLog(LogCategory.Information, clsStrings.GetString(38023) & lsSql)
                    lsSql = CCMService.Common.CommonCryptoEngine.EncryptSql(lsSql, clsStrings.GetString(38056))
                End If
                lsSql1 = objDataReader.GetRecord(lsSql, CInt(clsPL.cint_productTypesingledouble))
                If lsSql1 = "YES" Then
                    ' msLastChangeFlag is set before the row is read, so it stays "YES" even when
                    ' no row comes back and the method returns.
                    msLastChangeFlag = "YES"
                    lsSql = String.Empty
                    lsSql += clsStrings.GetString(2628413)
                    lsSql += clsStrings.GetString(2628643)
                    lsSql += clsStrings.GetString(2628827)
                    lsSql += clsStrings.GetString(1996149)
                    lsSql = lsSql & clsStrings.GetString(1762045) & ctxtClientCode.Text.Trim.Replace("'", "''") & "'"
                    If clsPL.cint_productTypesingledouble = 1 Then
                        clsPL.gsRandomSalt = CStr(Rnd())
                        lsSql += clsStrings.GetString(38018) & clsPL.gsRandomSalt
                        Logger.WriteLog(LogCategory.Information, clsStrings.GetString(38023) & lsSql)
                        lsSql = CCMService.Common.CommonCryptoEngine.EncryptSql(lsSql, clsStrings.GetString(38056))
                    End If
                    ldtmulti = objodbcdatareader.GetDataTable(lsSql, clsPL.gsUserName, clsPL.gsUserToken, clsPL.gsDatabaseNames(0), lsErrorMsg, clsPL.cint_productTypesingledouble)
                    ' If the reader returns Nothing, this branch falls through to the general path
                    ' below with msLastChangeFlag still set. An empty table returns quietly with
                    ' the arrow cursor. A row whose column 2006371 equals entry 68896 stops the
                    ' load with message 2628904.
                    If ldtmulti IsNot Nothing Then
                        If ldtmulti.Rows.Count = 0 Then
                            ldtmulti.Dispose()
                            Me.Cursor = Cursors.Arrow
                            Exit Sub
                        End If
                        If ldtmulti.Rows(0)(clsStrings.GetString(2006371)).ToString.Trim = clsStrings.GetString(68896) Then
                            Dim loDiaGraMSg As DialogResult = XtraMessageBox.Show(clsStrings.GetString(2628904), objconstant.Getstring(ConstantClass.stringconstant.cnfmsg))
                            Me.Cursor = Cursors.Arrow
                            ldtmulti.Dispose()
                            Exit Sub
                        End If
                        ' ResetClientScreen runs first. The account type is then taken from
                        ' columns 1374546/1813009 into both clsPL and leAcType, so
                        ' LoadAccountTypeTabs and EnableDisableTab work from the new type.
                        ResetClientScreen()
                        clsPL.gnAccountTypeId = CLng(ldtmulti.Rows(0)(clsStrings.GetString(1374546)))
                        clsPL.gsAccountTypeName = CStr(ldtmulti.Rows(0)(clsStrings.GetString(1813009)))
                        leAcType.EditValue = ldtmulti.Rows(0)(clsStrings.GetString(1374546))
                        leAcType.Text = CStr(ldtmulti.Rows(0)(clsStrings.GetString(1813009)))
                        leAcType.Properties.ImmediatePopup = False
                        LoadAccountTypeTabs()
                        clsPL.cint_selectedclacceptornot = CLng(leAcType.EditValue)
                        EnableDisableTab(CInt(clsPL.cint_selectedclacceptornot))
                        ' This method sets msFetchMode only when a load finishes, so here it is
                        ' non-empty only if it was set before this call. In that case the LD bank
                        ' and DP groups are opened.
                        If msFetchMode <> "" Then
                            loUsrLDDetails.grpldbankdetails.Enabled = True
                            loUsrLDDetails.grpldDPDetails.Enabled = True
                        End If
                        clsPL.gnAccountTypeId = clsPL.cint_selectedclacceptornot
                        clsPL.gsAccountTypeName = leAcType.Text.ToString
                        leAcType.Enabled = False
                        ' POS code by account type: 1, 6 and 7 take the default code when
                        ' gnPosCodeMode is 1 and the branch code otherwise; 2 and 3 always take
                        ' the branch code; 4 and 5 always take the default code. Any other type
                        ' leaves the text unchanged. For example, type 6 with gnPosCodeMode 2 gets
                        ' gsBranchPosCode.
                        Select Case clsPL.cint_selectedclacceptornot
                            Case 1, 6, 7
                                If clsPL.gnPosCodeMode = 1 Then
                                    loUsrKRADetails.ctxtfhkraposcode.Text = clsPL.gsDefaultPosCode
                                Else
                                    loUsrKRADetails.ctxtfhkraposcode.Text = clsPL.gsBranchPosCode
                                End If
                            Case 2, 3
                                loUsrKRADetails.ctxtfhkraposcode.Text = clsPL.gsBranchPosCode
                            Case 4, 5
                                loUsrKRADetails.ctxtfhkraposcode.Text = clsPL.gsDefaultPosCode
                        End Select
                        SetDummyGrid()
                        ctxtClientCode.Enabled = True
                        ' The client code and number are replaced from the row before
                        ' LoadClientDetails, the last step of this branch. On this path the
                        ' general setup below does not run.
                        clsPL.gsClientCode = CStr(ldtmulti.Rows(0)(clsStrings.GetString(1374311)))
                        ctxtClientCode.Text = CStr(ldtmulti.Rows(0)(clsStrings.GetString(1374311)))
                        mnpcommonclientnumber = CDbl(ldtmulti.Rows(0)(clsStrings.GetString(1374463)))
                        LoadClientDetails()
                        Me.Cursor = Cursors.Arrow
                        Exit Sub
                    End If
                End If
            ElseIf clsPL.gMenuDetails(16) = enmMenueId.DalvezoWealth Then
                ' On the menu checked here, a result of "YES" (any case) for the code stops the
                ' load with message 2629377, shown through clsPL.ShowMessage.
                lsSql1 = String.Empty
                lsSql = clsStrings.GetString(2628991) & ctxtClientCode.Text.Replace("'", "''") & "'"
                If clsPL.cint_productTypesingledouble = 1 Then
                    clsPL.gsRandomSalt = CStr(Rnd())
                    lsSql += clsStrings.GetString(38018) & clsPL.gsRandomSalt
                    Logger.WriteLog(LogCategory.Information, clsStrings.GetString(38023) & lsSql)
                    lsSql = CCMService.Common.CommonCryptoEngine.EncryptSql(lsSql, clsStrings.GetString(38056))
                End If
                lsSql1 = objDataReader.GetRecord(lsSql, CInt(clsPL.cint_productTypesingledouble))
                If lsSql1 = "YES" Then
                    Dim loDiaGraMSg As DialogResult = clsPL.ShowMessage(clsStrings.GetString(2629377), Nothing, MessageBoxButtons.OK, MessageBoxIcon.Asterisk, Me)
                    Me.Cursor = Cursors.Arrow
                    Exit Sub
                End If
            End If

            ' General path: grids and panels are opened first and then narrowed by account type,
            ' menu, dummy status, mode and field values. A later line in this path can therefore
            ' override an earlier one.
            EnableDisablegrids(True)

            loUsrMultiFirm.pnlMFBankDet.Enabled = True
            loUsrMultiFirm.pnlMFDPDet.Enabled = True
            loUsrGenInfo.ctxtGenCommonBranch.Enabled = True
            msFetchMode = clsStrings.GetString(149407)
            loUsrGenInfo.chkselectdummyrecord.Enabled = False
            loUsrGenInfo.Btngenepanverify.Enabled = True
            loUsrGenInfo.Btncanceldummyrecord.Enabled = False
            loUsrCDSLDetails.btncdslnmguardianpanveri.Enabled = False
            loUsrCDSLDetails.btncdslnomineepanveri.Enabled = False
            loUsrCDSLDetails.btnGuardianpanverify.Enabled = False
            loUsrNSDLDetails.Btnnsdlshpanverify.Enabled = False
            loUsrNSDLDetails.Btnnsdlthpanverify.Enabled = False
            loUsrCDSLDetails.btnshpanverify.Enabled = True
            loUsrCDSLDetails.btnthpanverify.Enabled = True
            ' The reload-data button is enabled only on the EditClientMaster menu.
            If clsPL.gMenuDetails(16) = enmMenueId.EditClientMaster Then
                loUsrGenInfo.btngenreloaddata.Enabled = True
            Else
                loUsrGenInfo.btngenreloaddata.Enabled = False
            End If
            ' The three panels are walked enabled, and EnableDisablegrids(True) runs again
            ' afterwards. The dummy-record controls are set after the walk, so their final state
            ' here does not depend on what the walker changed.
            clsPL.ControlWalker(loUsrGenInfo, True)
            clsPL.ControlWalker(loUsrKRADetails, True)
            clsPL.ControlWalker(loUsrFATCADet, True)
            EnableDisablegrids(True)
            ' This method only ever turns the HUF page on, never off. If the category is not HUF,
            ' the page keeps whatever state it already had.
            If loUsrNSDLDetails.lensdlcategorytype.Text.Trim = "HUF" Then
                loUsrNSDLDetails.tabpagensdlHUFDetails.Enabled = True
            End If
            loUsrGenInfo.grVwDummy.OptionsBehavior.Editable = False
            loUsrGenInfo.chkselectdummyrecord.Enabled = False
            loUsrGenInfo.chkcreatedummyrecord.Enabled = False
            loUsrGenInfo.Btnconfirmdummyrecord.Enabled = False

            clsPL.enabledisablePersonalChkBox(objconstant.Getstring(ConstantClass.stringconstant.ProdName))
            ' The account type picks the depository tabs: 1 gives LD plus NSDL, 2 gives CDSL only,
            ' 3 gives LD plus CDSL, 4 gives NSDL only, 5 gives LD plus NSDL, 6 gives CDSL plus
            ' NSDL, and 7 or any other value, including an empty EditValue, gives all three. A
            ' user control is added to its page only while the page is empty, so repeated loads
            ' never add it twice.
            If leAcType.EditValue = 1 Then
                tabnsdldetails.PageVisible = False
                tabnsdldetails.PageEnabled = False
                tabcdsldetails.PageVisible = False
                tabcdsldetails.PageEnabled = False
                ' For type 1 the NSDL page is shown again after being hidden, but its controls are
                ' walked with False while the LD controls are walked with True.
                If tabnsdldetails.Controls.Count = 0 Then
                    tabnsdldetails.Controls.Add(loUsrNSDLDetails)
                End If
                tabnsdldetails.PageEnabled = True
                tabnsdldetails.PageVisible = True
                If tablddetails.Controls.Count = 0 Then
                    tablddetails.Controls.Add(loUsrLDDetails)
                End If
                tablddetails.PageEnabled = True
                tablddetails.PageVisible = True
                clsPL.ControlWalker(loUsrLDDetails, True)
                clsPL.ControlWalker(loUsrCDSLDetails, False)
                clsPL.ControlWalker(loUsrNSDLDetails, False)
                clsPL.enabledisablePersonalChkBox(objconstant.Getstring(ConstantClass.stringconstant.PrdtypeLd))     'FOR LD
                loUsrLDDetails.grpldbankdetails.Enabled = True
            ElseIf leAcType.EditValue = 2 Then
                tabnsdldetails.PageVisible = False
                tabnsdldetails.PageEnabled = False
                tablddetails.PageVisible = False
                tablddetails.PageEnabled = False
                If tabcdsldetails.Controls.Count = 0 Then
                    tabcdsldetails.Controls.Add(loUsrCDSLDetails)
                End If
                tabcdsldetails.PageVisible = True
                tabcdsldetails.PageEnabled = True
                clsPL.ControlWalker(loUsrCDSLDetails, True)
                clsPL.ControlWalker(loUsrLDDetails, False)
                clsPL.ControlWalker(loUsrNSDLDetails, False)
                clsPL.enabledisablePersonalChkBox(objconstant.Getstring(ConstantClass.stringconstant.prdtypecdsl))     'FOR CDSL
                clsPL.enabledisablePersonalChkBox(objconstant.Getstring(ConstantClass.stringconstant.PrdtypeCdslGurdianNomionee))     'FOR CDSL NN
                clsPL.enabledisablePersonalChkBox(objconstant.Getstring(ConstantClass.stringconstant.PrdtypeCdslSharehold1))
            ElseIf leAcType.EditValue = 3 Then
                tabnsdldetails.PageVisible = False
                tabnsdldetails.PageEnabled = False
                clsPL.ControlWalker(loUsrNSDLDetails, False)
                If tablddetails.Controls.Count = 0 Then
                    tablddetails.Controls.Add(loUsrLDDetails)
                End If
                tablddetails.PageVisible = True
                tablddetails.PageEnabled = True
                clsPL.ControlWalker(loUsrLDDetails, True)
                If tabcdsldetails.Controls.Count = 0 Then
                    tabcdsldetails.Controls.Add(loUsrCDSLDetails)
                End If
                tabcdsldetails.PageVisible = True
                tabcdsldetails.PageEnabled = True
                clsPL.ControlWalker(loUsrCDSLDetails, True)
                clsPL.enabledisablePersonalChkBox(objconstant.Getstring(ConstantClass.stringconstant.PrdtypeLd))
                clsPL.enabledisablePersonalChkBox(objconstant.Getstring(ConstantClass.stringconstant.prdtypecdsl))     'FOR CDSL
                clsPL.enabledisablePersonalChkBox(objconstant.Getstring(ConstantClass.stringconstant.PrdtypeCdslGurdianNomionee))     'FOR CDSL NN
                clsPL.enabledisablePersonalChkBox(objconstant.Getstring(ConstantClass.stringconstant.PrdtypeCdslSharehold1))
                loUsrLDDetails.grpldbankdetails.Enabled = True
            ElseIf leAcType.EditValue = 4 Then
                tabcdsldetails.PageVisible = False
                tabcdsldetails.PageEnabled = False
                clsPL.ControlWalker(loUsrCDSLDetails, False)
                tablddetails.PageVisible = False
                tablddetails.PageEnabled = False
                clsPL.ControlWalker(loUsrLDDetails, False)
                If tabnsdldetails.Controls.Count = 0 Then
                    tabnsdldetails.Controls.Add(loUsrNSDLDetails)
                End If
                tabnsdldetails.PageVisible = True
                tabnsdldetails.PageEnabled = True
                clsPL.ControlWalker(loUsrNSDLDetails, True)
                clsPL.enabledisablePersonalChkBox(objconstant.Getstring(ConstantClass.stringconstant.PrdtypeNsdlSharehold1))
            ElseIf leAcType.EditValue = 5 Then
                tabcdsldetails.PageVisible = False
                tabcdsldetails.PageEnabled = False
                clsPL.ControlWalker(loUsrCDSLDetails, False)
                If tablddetails.Controls.Count = 0 Then
                    tablddetails.Controls.Add(loUsrLDDetails)
                End If
                tablddetails.PageVisible = True
                tablddetails.PageEnabled = True
                clsPL.ControlWalker(loUsrLDDetails, True)
                If tabnsdldetails.Controls.Count = 0 Then
                    tabnsdldetails.Controls.Add(loUsrNSDLDetails)
                End If
                tabnsdldetails.PageVisible = True
                tabnsdldetails.PageEnabled = True
                clsPL.ControlWalker(loUsrNSDLDetails, True)
                clsPL.enabledisablePersonalChkBox(objconstant.Getstring(ConstantClass.stringconstant.PrdtypeNsdlSharehold1))
                clsPL.enabledisablePersonalChkBox(objconstant.Getstring(ConstantClass.stringconstant.PrdtypeLd))
                loUsrLDDetails.grpldbankdetails.Enabled = True
            ElseIf leAcType.EditValue = 6 Then
                tablddetails.PageVisible = False
                tablddetails.PageEnabled = False
                clsPL.ControlWalker(loUsrLDDetails, False)
                If tabcdsldetails.Controls.Count = 0 Then
                    tabcdsldetails.Controls.Add(loUsrCDSLDetails)
                End If
                tabcdsldetails.PageVisible = True
                tabcdsldetails.PageEnabled = True
                clsPL.ControlWalker(loUsrCDSLDetails, True)
                If tabnsdldetails.Controls.Count = 0 Then
                    tabnsdldetails.Controls.Add(loUsrNSDLDetails)
                End If
                tabnsdldetails.PageVisible = True
                tabnsdldetails.PageEnabled = True
                clsPL.ControlWalker(loUsrNSDLDetails, True)
            Else
                If tablddetails.Controls.Count = 0 Then
                    tablddetails.Controls.Add(loUsrLDDetails)
                End If
                tablddetails.PageVisible = True
                tablddetails.PageEnabled = True
                clsPL.ControlWalker(loUsrLDDetails, True)
                If tabcdsldetails.Controls.Count = 0 Then
                    tabcdsldetails.Controls.Add(loUsrCDSLDetails)
                End If
                tabcdsldetails.PageVisible = True
                tabcdsldetails.PageEnabled = True
                clsPL.ControlWalker(loUsrCDSLDetails, True)
                If tabnsdldetails.Controls.Count = 0 Then
                    tabnsdldetails.Controls.Add(loUsrNSDLDetails)
                End If
                tabnsdldetails.PageVisible = True
                tabnsdldetails.PageEnabled = True
                clsPL.ControlWalker(loUsrNSDLDetails, True)
                loUsrLDDetails.grpldbankdetails.Enabled = True
            End If
            ' At most one of the four menus tested here adds and enables its own extra page.
            If clsPL.gMenuDetails(16) = enmMenueId.Norbeno Then
                setuseridbi(loUsrNORBENODetails, True)
                If tabpageNORBENODetails.Controls.Count = 0 Then
                    tabpageNORBENODetails.Controls.Add(loUsrNORBENODetails)
                End If
                tabpageNORBENODetails.PageVisible = True
                tabpageNORBENODetails.PageEnabled = True
                clsPL.ControlWalker(loUsrNORBENODetails, True)
            ElseIf clsPL.gMenuDetails(16) = enmMenueId.UtiBankSpecific Then
                ' loUsrSpecDetails can belong to only one page at a time. Adding it to this page
                ' or to the Dalvezo page moves it away from wherever it was before.
                If tabpageUTIDetails.Controls.Count = 0 Then
                    tabpageUTIDetails.Controls.Add(loUsrSpecDetails)
                End If
                tabpageUTIDetails.PageVisible = True
                tabpageUTIDetails.PageEnabled = True
                clsPL.ControlWalker(loUsrSpecDetails, True)
            ElseIf clsPL.gMenuDetails(16) = enmMenueId.DalvezoWealth Then
                If tbpagDalvezoSpecific.Controls.Count = 0 Then
                    tbpagDalvezoSpecific.Controls.Add(loUsrSpecDetails)
                End If
                tbpagDalvezoSpecific.PageVisible = True
                tbpagDalvezoSpecific.PageEnabled = True
                clsPL.ControlWalker(loUsrSpecDetails, True)
            ElseIf clsPL.gMenuDetails(16) = enmMenueId.StockHoldingInv Then
                If tbpagStkHoldPg.Controls.Count = 0 Then
                    tbpagStkHoldPg.Controls.Add(loUsrStockHolding)
                End If
                tbpagStkHoldPg.PageVisible = True
                tbpagStkHoldPg.PageEnabled = True
                clsPL.ControlWalker(loUsrStockHolding, True)
                loUsrStockHolding.chkMarginTrading.Enabled = False
            End If
            ' When gsJVFlag is "YES" (any case), setuseridbi also runs for the JV panel.
            If clsPL.gsJVFlag = "YES" Then
                setuseridbi(loUsrJVDetails, True)
            End If
            ' On every load the brokerage flags are set to True and the stored old values are
            ' zeroed, so nothing from a previously loaded client carries into this one.
            mbjobbbrok = True

            mbdelbrok = True
            mbfutbrok = True
            mboptbrok = True
            mbslbmbrok = True
            mbcurfutbrok = True
            mbcuroptbrok = True
            mbcomfutbrok = True
            mbcomoptbrok = True
            mbturnoverbrok = True


            mnOldjob1 = 0
            mnOldjob2 = 0
            mnOldjob3 = 0
            mnOldjob4 = 0
            mnOlddel1 = 0
            mnOlddel2 = 0
            mnOlddel3 = 0
            mnOlddel4 = 0
            mnOldfut1 = 0
            mnOldfut2 = 0
            mnOldfut3 = 0
            mnOldfut4 = 0
            mnOldopt1 = 0
            mnOldopt2 = 0
            mnOldopt3 = 0
            mnOldopt4 = 0
            mnOldSLBM1 = 0
            mnOldSLBM2 = 0
            mnOldSLBM3 = 0
            mnOldSLBM4 = 0
            ' Same toolbar rule as in the limited view: only the read and edit ids stay enabled.
            For Each lsItem As Object In barmgrclmast.Items
                If lsItem.Tag = enmMenueId.ReadClientMaster Or lsItem.Tag = enmMenueId.EditClientMaster Then
                    lsItem.Enabled = True
                Else
                    lsItem.Enabled = False
                End If
            Next
            ' The client code is locked once a client is loaded.
            ctxtClientCode.Enabled = False

            ' The selected type is copied from leAcType before EnableDisableTab runs; an empty
            ' EditValue converts to 0.
            clsPL.cint_selectedclacceptornot = leAcType.EditValue
            EnableDisableTab(clsPL.cint_selectedclacceptornot)
            ' With dummy status 1143016 on ReadClientMaster and no interest rights, the ownership
            ' code and terminal ID are locked. msFetchMode was set to entry 149407 a few steps
            ' above, so that part of the test is always true, and the result depends only on the
            ' menu and gsInterestRights.
            If msDummyStatus = clsStrings.GetString(1143016) Then
                If clsPL.gMenuDetails(16) = enmMenueId.ReadClientMaster And (msFetchMode = clsStrings.GetString(149407) And clsPL.gsInterestRights = "NO") Then
                    loUsrLDDetails.ctxtldowncode.Enabled = False
                    loUsrLDDetails.ctxtldterminalID.Enabled = False
                Else
                    loUsrLDDetails.ctxtldowncode.Enabled = True
                    loUsrLDDetails.ctxtldterminalID.Enabled = True
                End If
                ' The interest fields follow gsInterestRights only on ReadClientMaster; on other
                ' menus they keep their current state.
                If clsPL.gMenuDetails(16) = enmMenueId.ReadClientMaster And clsPL.gsInterestRights = "YES" Then
                    loUsrLDDetails.ntxtinterestrate.Enabled = True
                    loUsrLDDetails.chkldpassonlotbrok.Enabled = True
                ElseIf clsPL.gMenuDetails(16) = enmMenueId.ReadClientMaster And clsPL.gsInterestRights = "NO" Then
                    loUsrLDDetails.ntxtinterestrate.Enabled = False
                    loUsrLDDetails.chkldpassonlotbrok.Enabled = False
                End If
                ' On the bank-specific menu, the KRA application date is set to today's date.
                If clsPL.gMenuDetails(16) = enmMenueId.UtiBankSpecific Then
                    loUsrKRADetails.ddpfhkraappldt.DateTime = Today
                End If
            End If
            ' The director grid is locked when the entity text is entry 135876 and unlocked when
            ' it is "NO"; any other text leaves the grid as it was.
            If loUsrKRADetails.ctxtfhkraentity.Text = clsStrings.GetString(135876) Then
                loUsrKRADetails.grvwkradirector.OptionsBehavior.Editable = False
            ElseIf loUsrKRADetails.ctxtfhkraentity.Text = "NO" Then
                loUsrKRADetails.grvwkradirector.OptionsBehavior.Editable = True
            End If
            ' In mode 1149475 the DP ids, the NSDL BO id and the common branch are locked, plus
            ' the internal references on the edit menu, and the four NSDL change-reason lists are
            ' opened. In every other mode those four lists are closed.
            If clsPL.gsMode = clsStrings.GetString(1149475) Then
                loUsrCDSLDetails.lecdsldpid.Enabled = False
                loUsrNSDLDetails.ctxtnsdldpid.Enabled = False
                If clsPL.gMenuDetails(16) = enmMenueId.EditClientMaster Then
                    loUsrCDSLDetails.ctxtcdslinternalref.Enabled = False
                    loUsrNSDLDetails.ctxtnsdldprefno.Enabled = False
                End If
                loUsrNSDLDetails.ctxtnsdlboid.Enabled = False
                loUsrGenInfo.ctxtGenCommonBranch.Enabled = False
                loUsrNSDLDetails.LeNSDLModifyCloReas.Enabled = True
                loUsrNSDLDetails.LeNSDLBONameChangeRea.Enabled = True
                loUsrNSDLDetails.LeNSDLShNameChRea.Enabled = True
                loUsrNSDLDetails.LeNSDLThNameChRea.Enabled = True
            Else
                loUsrNSDLDetails.LeNSDLModifyCloReas.Enabled = False
                loUsrNSDLDetails.LeNSDLBONameChangeRea.Enabled = False
                loUsrNSDLDetails.LeNSDLShNameChRea.Enabled = False
                loUsrNSDLDetails.LeNSDLThNameChRea.Enabled = False
            End If

            ' The CIN fields are opened for every category except the three listed strings, and an
            ' empty category text opens them too.
            If Not loUsrLDDetails.lelduccclientcategory.Text = clsStrings.GetString(1113112) And Not loUsrLDDetails.lelduccclientcategory.Text = clsStrings.GetString(1113353) And Not loUsrLDDetails.lelduccclientcategory.Text = clsStrings.GetString(1457069) Then
                loUsrLDDetails.chkldcorporatewitncin.Enabled = True
                loUsrLDDetails.ctxtldcincode.Enabled = True
            Else
                loUsrLDDetails.chkldcorporatewitncin.Enabled = False
                loUsrLDDetails.ctxtldcincode.Enabled = False
            End If
            Dim slProduct As String = loUsrCDSLDetails.ntxtcdslproduct.Text.ToString.Trim
            ' The BSDA flag is opened only for the listed products.
            If slProduct = clsStrings.GetString(38015) OrElse slProduct = clsStrings.GetString(1233758) OrElse slProduct = "BPEQF" OrElse slProduct = "BPCUR" OrElse slProduct = "BPCOM" OrElse slProduct = clsStrings.GetString(1546203) OrElse slProduct = clsStrings.GetString(1978057) OrElse (slProduct = clsStrings.GetString(2629452) OrElse slProduct = clsStrings.GetString(2312793)) OrElse slProduct = clsStrings.GetString(2629459) Then
                loUsrCDSLDetails.cmbcdslbsdaflag.Enabled = True
            Else
                loUsrCDSLDetails.cmbcdslbsdaflag.Enabled = False
            End If

            ' This check runs after the product check, so an entity of "NO" opens the BSDA flag
            ' whatever the product. The entity is read through clsPL.gobjClientMaster, not Me, so
            ' the two agree only when that global refers to this form.
            If clsPL.gobjClientMaster.loUsrKRADetails.ctxtfhkraentity.Text = "NO" Then
                loUsrCDSLDetails.cmbcdslbsdaflag.Enabled = True
            End If

            ' For account types 1, 3, 5 and 7 only: the listed products or sub-statuses disable
            ' all six nominee and guardian groups; otherwise all six are opened.
            If leAcType.EditValue = 1 Or leAcType.EditValue = 3 Or leAcType.EditValue = 5 Or leAcType.EditValue = 7 Then
                If (loUsrCDSLDetails.ntxtcdslproduct.Text.Trim = clsStrings.GetString(1233733) Or loUsrCDSLDetails.ntxtcdslproduct.Text.Trim = "HUF" Or loUsrCDSLDetails.ntxtcdslproduct.Text.Trim = clsStrings.GetString(1233532) Or loUsrCDSLDetails.ntxtcdslproduct.Text.Trim = clsStrings.GetString(1383677) Or (loUsrCDSLDetails.lecdslcustsubstatus.Text = clsStrings.GetString(2629468) Or loUsrCDSLDetails.lecdslcustsubstatus.Text = clsStrings.GetString(2629549) Or loUsrCDSLDetails.lecdslcustsubstatus.Text = clsStrings.GetString(2629630))) Then
                    loUsrCDSLDetails.grpcdslnomineedetails.Enabled = False
                    loUsrCDSLDetails.grpcdsl2ndNomineedet.Enabled = False
                    loUsrCDSLDetails.grpcdsl3rdNomineedet.Enabled = False
                    loUsrCDSLDetails.grpcdslnomineeguardian.Enabled = False
                    loUsrCDSLDetails.grpcdsl2ndNmguardiandet.Enabled = False
                    loUsrCDSLDetails.grpcdsl3rdNmguardiandet.Enabled = False
                Else
                    loUsrCDSLDetails.grpcdslnomineedetails.Enabled = True
                    loUsrCDSLDetails.grpcdsl2ndNomineedet.Enabled = True
                    loUsrCDSLDetails.grpcdsl3rdNomineedet.Enabled = True
                    loUsrCDSLDetails.grpcdslnomineeguardian.Enabled = True
                    loUsrCDSLDetails.grpcdsl2ndNmguardiandet.Enabled = True
                    loUsrCDSLDetails.grpcdsl3rdNmguardiandet.Enabled = True
                End If
                ' The clearing-member fields and the BO names grid are opened only for product
                ' "BFSI" or entry 2629703.
                If loUsrCDSLDetails.ntxtcdslproduct.Text.Trim <> "BFSI" AndAlso loUsrCDSLDetails.ntxtcdslproduct.Text.Trim <> clsStrings.GetString(2629703) Then
                    loUsrCDSLDetails.lecdslclearingmemberexchid.Enabled = False
                    loUsrCDSLDetails.ntxtcdslclearingmembercorpid.Enabled = False
                    loUsrCDSLDetails.ntxtcdslclearingmemberid.Enabled = False
                    loUsrCDSLDetails.grvwcdslboasnames.OptionsBehavior.Editable = False
                Else
                    loUsrCDSLDetails.lecdslclearingmemberexchid.Enabled = True
                    loUsrCDSLDetails.ntxtcdslclearingmembercorpid.Enabled = True
                    loUsrCDSLDetails.ntxtcdslclearingmemberid.Enabled = True
                    loUsrCDSLDetails.grvwcdslboasnames.OptionsBehavior.Editable = True
                End If
            End If

            ' Identity fields are locked on every completed general load: account type, firm,
            ' client name, relationship name and the margin-trading group.
            leAcType.Enabled = False
            loUsrLDDetails.leldfirmname.Enabled = False
            ctxtclientname.Enabled = False
            loUsrLDDetails.ctxtldrelationshipname.Enabled = False
            loUsrStockHolding.grpctrlmargintrading.Enabled = False
            ' For an institution client, the KRA entity text is overwritten with entry 68890 and
            ' the date-of-birth control is passed to Resetmandatory. This runs after the entity
            ' checks above, so those checks saw the earlier text.
            If loUsrGenInfo.chkInstitutionClient.Checked Then
                clsPL.gobjClientMaster.loUsrKRADetails.ctxtfhkraentity.Text = clsStrings.GetString(68890)
                clsPL.gobjClientMaster.Resetmandatory(clsStrings.GetString(1428664), loUsrGenInfo.ddpgendob)
            End If
            ' For dummy status 68899 the LD bank grid is always locked. The DP grid is locked only
            ' when gsDpEditAllowed is "NO".
            If msDummyStatus = clsStrings.GetString(68899) Then
                If clsPL.gsDpEditAllowed = "NO" Then
                    loUsrLDDetails.grpldDPDetails.Enabled = False
                    loUsrLDDetails.grVwdpdetails.OptionsBehavior.Editable = False
                End If
                loUsrLDDetails.grpldbankdetails.Enabled = False
                loUsrLDDetails.grVwldbankdetails.OptionsBehavior.Editable = False
            End If
            ' The multi-firm bank panel, opened earlier in this path, is locked again when its
            ' first row has a non-blank Account_number.
            If Not loUsrMultiFirm.grConMFBankDetails.DataSource Is Nothing Then
                If loUsrMultiFirm.grVwMFBankDetails.RowCount > 0 Then
                    If Not loUsrMultiFirm.grVwMFBankDetails.GetRowCellValue(0, "Account_number").ToString.Trim = "" Then
                        loUsrMultiFirm.pnlMFBankDet.Enabled = False
                    End If
                End If
            End If
            ' With the FATCA lock on, each of the twelve remark boxes (four for each of the three
            ' holders) is disabled unless its own reason list shows entry 68902. A box whose
            ' reason matches keeps its current state.
            If clsPL.gsFatcaLock = "YES" Then

                If loUsrFATCADet.leTaxPayReason1.Text.Trim <> clsStrings.GetString(68902) Then
                    loUsrFATCADet.ctxtFatcaTaxpay1remark.Enabled = False
                End If
                If loUsrFATCADet.leTaxPayReason2.Text.Trim <> clsStrings.GetString(68902) Then
                    loUsrFATCADet.ctxtFatcaTaxpay2remark.Enabled = False
                End If
                If loUsrFATCADet.leTaxPayReason3.Text.Trim <> clsStrings.GetString(68902) Then
                    loUsrFATCADet.ctxtFatcaTaxpay3remark.Enabled = False
                End If
                If loUsrFATCADet.leTaxPayReason4.Text.Trim <> clsStrings.GetString(68902) Then
                    loUsrFATCADet.ctxtFatcaTaxpay4remark.Enabled = False
                End If
                ''''' SH
                If loUsrFATCADet.leSHTaxPayReason1.Text.Trim <> clsStrings.GetString(68902) Then
                    loUsrFATCADet.ctxtSHFatcaTaxpay1remark.Enabled = False
                End If
                If loUsrFATCADet.leSHTaxPayReason2.Text.Trim <> clsStrings.GetString(68902) Then
                    loUsrFATCADet.ctxtSHFatcaTaxpay2remark.Enabled = False
                End If
                If loUsrFATCADet.leSHTaxPayReason3.Text.Trim <> clsStrings.GetString(68902) Then
                    loUsrFATCADet.ctxtSHFatcaTaxpay3remark.Enabled = False
                End If
                If loUsrFATCADet.leSHTaxPayReason4.Text.Trim <> clsStrings.GetString(68902) Then
                    loUsrFATCADet.ctxtSHFatcaTaxpay4remark.Enabled = False
                End If

                If loUsrFATCADet.leTHTaxPayReason1.Text.Trim <> clsStrings.GetString(68902) Then
                    loUsrFATCADet.ctxtTHFatcaTaxpay1remark.Enabled = False
                End If
                If loUsrFATCADet.leTHTaxPayReason2.Text.Trim <> clsStrings.GetString(68902) Then
                    loUsrFATCADet.ctxtTHFatcaTaxpay2remark.Enabled = False
                End If
                If loUsrFATCADet.leTHTaxPayReason3.Text.Trim <> clsStrings.GetString(68902) Then
                    loUsrFATCADet.ctxtTHFatcaTaxpay3remark.Enabled = False
                End If
                If loUsrFATCADet.leTHTaxPayReason4.Text.Trim <> clsStrings.GetString(68902) Then
                    loUsrFATCADet.ctxtTHFatcaTaxpay4remark.Enabled = False
                End If
            End If
            ' This runs after the ownership-code branch above, so the terminal ID box ends up
            ' enabled in every case.
            loUsrLDDetails.ctxtldterminalID.Enabled = True
            loUsrGenInfo.ctxtldIVRCode.Enabled = False

            ' The trimmed firm name is passed with "JVUserTAB" and "NO" to SetRepoGridLookupEdit,
            ' and then the firm filter is cleared in both value and text.
            SetRepoGridLookupEdit("JVUserTAB", loUsrLDDetails.leldfirmname.EditValue.ToString.Trim, "NO", "")
            loUsrMultiFirm.leFirmFilter.EditValue = ""
            loUsrMultiFirm.leFirmFilter.Text = String.Empty
            loUsrMultiFirm.ctxtmfdummycode.Enabled = True

            ' The other-occupation text box is opened only for "OTHERS", and the comparison
            ' ignores case.
            If loUsrKRADetails.lefhkraoccupation.Text = "OTHERS" Then
                loUsrKRADetails.ctxtfhkraoccupationother.Enabled = True
            Else
                loUsrKRADetails.ctxtfhkraoccupationother.Enabled = False
            End If
            ' The arrow cursor is restored here; the remaining steps only set control states and
            ' make no database calls.
            Me.Cursor = Cursors.Arrow
            ' With the External sign-on on StockHoldingInv, the four brokerage grids become
            ' non-editable.
            If clsPL.g_is_SSO = clsPL.SSO.External Then
                If clsPL.gMenuDetails(16) = enmMenueId.StockHoldingInv Then
                    loUsrLDDetails.grvwldjobbingbrokerage.OptionsBehavior.Editable = False
                    loUsrLDDetails.grvwlddeliverybrokerage.OptionsBehavior.Editable = False
                    loUsrLDDetails.grvwextrabrokerage.OptionsBehavior.Editable = False
                    loUsrLDDetails.grvwldturnoverbrokerage.OptionsBehavior.Editable = False
                End If
            End If

            ' StockHoldingInv locks further fields; the deposit bank code is made ReadOnly rather
            ' than disabled.
            If clsPL.gMenuDetails(16) = enmMenueId.StockHoldingInv Then
                loUsrGenInfo.chkalbkclient.Enabled = False
                loUsrKRADetails.ctxtIPVEMPCode.Enabled = False
                loUsrKRADetails.ctxtIPVBranch.Enabled = False
                loUsrKRADetails.lefhkraipvflag.Enabled = False
                loUsrLDDetails.ctxtldlabelidentifier28.Enabled = False
                loUsrStockHolding.leStockNriCategory.Enabled = False
                loUsrStockHolding.ctxtDepositBankCode.ReadOnly = True
            End If
            loUsrLDDetails.ctxtdeclarationdate.Enabled = False
            ' The layout item is shown only on the bank-specific menu; other menus leave its
            ' visibility unchanged.
            If clsPL.gMenuDetails(16) = enmMenueId.UtiBankSpecific Then
                loUsrLDDetails.usrcdslde.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
            End If
            ' The three name-as-per-PAN boxes are reached through clsPL.gobjClientMaster, not Me.
            clsPL.gobjClientMaster.loUsrKRADetails.ctxtldnameasperPAN.Enabled = False
            clsPL.gobjClientMaster.loUsrKRADetails.ctxtldshnameasperPAN.Enabled = False
            clsPL.gobjClientMaster.loUsrKRADetails.ctxtldthnameasperPAN.Enabled = False
            loUsrLDDetails.ntxtleinumber.Enabled = False
            If clsPL.gMenuDetails(16) = enmMenueId.DalvezoWealth Then
                loUsrDalveZoDet.chkrgThirdPartyAuth.Enabled = True
            End If

            clsPL.gobjClientMaster.loUsrCDSLDetails.ddpcdsldob.Enabled = False
            clsPL.gobjClientMaster.loUsrNSDLDetails.txtReasonDesc.Enabled = False  'NSDL
            leAcType.Focus()
            loUsrLDDetails.txtRealFamilyName.Enabled = False
            loUsrCDSLDetails.ddpcdslDemiseIntimationDate.Enabled = True
        Catch ex As Exception
            Me.Cursor = Cursors.Arrow
            clsPL.logerror(ex, Nothing)
        End Try
    End Sub

End Class
