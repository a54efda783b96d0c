' Handles saving, finding and stepping through district master records on this form, with every
' path loading a record through FillAllControls keyed by the district code. Saving checks the
' code, the name and an optional email, then sends a mode-tagged list of field values to
' LD_ExecuteCmd and reloads the saved code on success. Finding opens a modal common search over a
' joined query and loads the code that was picked. The navigator moves through dtbIDBIDSTMAST by
' row index. Option Compare Text makes the string comparisons here, such as the pcMode and Tag
' checks, case-insensitive.
Option Compare Text
Imports System.Runtime.InteropServices
Imports System.ServiceModel
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraSpellChecker
Partial Public Class frmidbidstmast
    Inherits DevExpress.XtraEditors.XtraForm

    Dim objLDToolbar As LDToolBar
    ''' <summary>
    ''' Rows the navigator steps through; column 0 of each row is the district code passed to
    ''' FillAllControls, and the Cancel path reloads row 0 when there is at least one row.
    ''' </summary>
    Private dtbIDBIDSTMAST As DataTable
    Private LDFunction As LDcommonFunctions
    ''' <summary>
    ''' Holds "Add" or "Modify"; it is sent as MODE to the procedure, and on a No answer the code
    ''' box stays editable only in "Add" mode.
    ''' </summary>
    Dim pcMode As String

    ''' <summary>
    ''' Yes validates and saves, No returns to editing with edits kept, and Cancel discards the
    ''' edits and reshows the first row.
    ''' </summary>
    Private Sub SaveIDSTMast() Handles Me.RequestSave
        Dim Selection As String
        Dim i As String

        Selection = XtraMessageBox.Show(ll_SysMsg(EMsgLib.ESysMSG_Save, "1"), MsgDisplay & Me.Text, MessageBoxButtons.YesNoCancel)
        If Selection = vbYes Then
            If LD_IsBlank(ctxtDSTCode.Text) Then
                XtraMessageBox.Show("District Code cannot be empty.", MsgDisplay & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                ctxtDSTCode.Focus()
            Else
                ' The trim check guards Substring(0, 1), which would throw on empty text; "9North"
                ' is rejected here while "North9" passes.
                If ctxtDSTName.Text.Trim() <> Nothing Then
                    If IsNumeric(ctxtDSTName.Text.Trim().Substring(0, 1)) = True Then
                        XtraMessageBox.Show(ll_SysMsg(EMsgLib.ESysMsg_StartAlpha, "1"), MsgDisplay & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                        ctxtDSTName.Focus()
                        Exit Sub
                    End If
                End If
                If LD_IsBlank(ctxtDSTName.Text) Then
                    XtraMessageBox.Show("District Name cannot be empty.", MsgDisplay & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    ctxtDSTName.Focus()
                Else
                    ' Email is optional and only a non-blank value must pass LD_EmailCheck;
                    ' because And evaluates both sides, the check still runs for blank text, but
                    ' its result cannot cause a rejection then.
                    If ctxtEmailID.Text.Trim <> "" And LDFunction.LD_EmailCheck(ctxtEmailID.Text(), False) = False Then
                        XtraMessageBox.Show(ll_SysMsg(EMsgLib.ERRORGRIDSALESPRICELIST, "1"), MsgDisplay & Me.Text, MessageBoxButtons.OK)
                        ctxtEmailID.Focus()
                        Exit Sub
                    End If

                    WaitForm.Instance("Saving IDSTMAST", Me) = True

                    ' The first entry names the procedure, and each later entry is a prefix
                    ' constant joined to a trimmed field value, in the order listed.
                    Dim strArrLst = New ArrayList()
                    With strArrLst
                        .Add("CALL SP_I_IDSTMAST")
                        .Add(MODE & pcMode)
                        .Add(TRNDSTCODE & ctxtDSTCode.Text.Trim)
                        .Add(TRNDST & ctxtDSTName.Text.Trim)
                        .Add(TRNBRANCH & leBranchCode.Text.Trim)
                        .Add(TRNREGION & leRegionCode.Text.Trim)
                        .Add(TRNADD1 & ctxtAddress1.Text.Trim)
                        .Add(TRNADD2 & ctxtAddress2.Text.Trim)
                        .Add(TRNADD3 & ctxtAddress3.Text.Trim)
                        .Add(NcTRNCITY & leCityMast.Text.Trim)
                        .Add(NcTRNSTATE & leStateMast.Text.Trim)
                        .Add(TRNPINCODE & ctxtPinCode.Text.Trim)
                        .Add(NcTRNCOUNT & ctxtCountry.Text.Trim)
                        .Add(TRNPHONE & ctxtPhonenumber.Text.Trim)
                        .Add(TRNFAX & ctxtFaxnumber.Text.Trim)
                        .Add(TRNMOBILENO & ctxtMobileNumber.Text.Trim)
                        .Add(TRNSENDSMS & IIf(chkSendSMS.Checked = True, "Y", "N"))
                        .Add(TRNEMAIL1 & ctxtEmailID.Text.Trim)
                        .Add(TRNCONTPERSON & ctxtContactPerson.Text.Trim)
                        ' The LEDGER entry takes its value from leCityCode.
                        .Add(LEDGER & leCityCode.Text.Trim)
                    End With
                    WaitForm.Instance("Saving IDSTMAST", Nothing) = False

                    ' A reply whose first character is "A" means success, and its message is
                    ' everything from the third character on.
                    i = LD_ExecuteCmd(MODULE_ID, strArrLst, gcUserCode, gcSessionID, gcDBConnections(0), 1)
                    Dim MyAryStr() As String
                    MyAryStr = Split(i, MyDelimeter)
                    If i.Substring(0, 1) <> "A" Then
                        ' On failure, only the first MyDelimeter-separated part is shown, without
                        ' its first two characters.
                        XtraMessageBox.Show(MyAryStr(0).Substring(2), MsgDisplay & Me.Text, MessageBoxButtons.OK)
                    Else
                        Dim result As DialogResult = XtraMessageBox.Show(i.Substring(2), MsgDisplay & Me.Text, MessageBoxButtons.OK)
                        strArrLst.Clear()
                        ' Resetting and then reloading the saved code shows the values as stored,
                        ' before the toolbar goes to its "Fill" state and editing is locked.
                        DefaultControl()
                        FillAllControls(ctxtDSTCode.Text)

                        objLDToolbar.LD_EnableDisableToolBar(brMainMenu, "Fill")
                        Call LDFunction.LD_EnableChange(Me, False)
                        DNFillDisplay.Enabled = True
                    End If
                End If
            End If

        ElseIf Selection = vbNo Then
            LDFunction.LD_EnableChange(Me, True)
            ctxtDSTCode.Enabled = IIf(pcMode = "Add", True, False)
            ' Keeps "Add" when adding and otherwise forces "Modify".
            pcMode = IIf(pcMode = "Add", "Add", "Modify")
        ElseIf Selection = vbCancel Then
            pcMode = "Modify"
            LDFunction.LD_ClearControls(Me)
            Call LDFunction.LD_EnableChange(Me, False)
            Dim tb As Object
            ' Toolbar items tagged "Fill" are disabled and every other item is enabled.
            For Each tb In brMainMenu.Items
                If tb.Tag = "Fill" Then
                    tb.Enabled = False
                Else
                    tb.Enabled = True
                End If

            Next

            DefaultControl()
            If dtbIDBIDSTMAST.Rows.Count > 0 Then
                FillAllControls(dtbIDBIDSTMAST.Rows(0).Item(0).ToString)
            End If
            DNFillDisplay.Enabled = True
        End If

    End Sub

    ''' <summary>
    ''' ShowDialog blocks, so the result is split and loaded only after the search window closes.
    ''' </summary>
    Private Sub FindIDSTMast() Handles Me.RequestFind
        Dim dirSplForm As frmCommonSearch = New frmCommonSearch
        dirSplForm.pcSearchFormCap = "Taxes District Master"
        Dim SQL = ""
        SQL = ""
        ' Each row becomes one display string of RPAD fixed-width columns, followed by a separate
        ' DSTCODE column.
        SQL = SQL + " Select 'DISTRICT CODE~RPAD(DSTCODE,12,'' '')||RPAD(DSTNAME,30,'' '')||' REG ~ '~ RPAD(MR_REGMAST.REGCODE,10,'' '')||RPAD(MR_REGMAST.REGNAME,30,'' '')||' BRANCH CODE~ ' ~ RPAD(TR_IDSTMAST.BRANCHCODE,3,'' '')||RPAD(BRNAME,30,'' '')||' LEDGER~ ' ~ RPAD(LEDCODE,6,'' '')||LEDNAME"

        SQL = SQL + ",TR_IDSTMAST.DSTCODE  from  TR_IDSTMAST,GR_BRANCH,MR_REGMAST,HO_LEDMAST"

        ' When DBIP equals this fixed value, a random suffix is added and the query is encrypted;
        ' the next block decrypts it and keeps only the text before MyDelimeter, so the plain
        ' query is what reaches the search form.
        If DBIP = "203.0.113.239" Then
            Dim nonceBytes(3) As Byte
            Using rng As New System.Security.Cryptography.RNGCryptoServiceProvider()
                rng.GetBytes(nonceBytes)
            End Using
            ' Four random bytes read as a UInt32 and divided by 2^32 give a fraction in [0, 1);
            ' for example, 2147483648 gives 0.5.
            SqlNonce = CStr(BitConverter.ToUInt32(nonceBytes, 0) / 4294967296.0R)
            SQL = SQL + MyDelimeter + SqlNonce
            CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.ERROR, "Customer query is:" & SQL)
            SQL = CCMService.Common.CommonCryptoEngine.EncryptSql(SQL, "<SQL_ENCRYPT_KEY>")
            CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.ERROR, "Customer query encrypted is:" & SQL)
        End If
        If DBIP = "203.0.113.239" Then
            SQL = CCMService.Common.CommonCryptoEngine.DecryptSql(SQL, "<SQL_DECRYPT_KEY>")
            Dim MyAryStr() As String
            MyAryStr = Split(SQL, MyDelimeter)
            SQL = "" & MyAryStr(0) & ""
        End If
        FillModuleName = ""
        Dim myArr() As String
        With dirSplForm
            .pcColWidth = "217!L!C~57!L!C~147!L!C"
            .Height = 348
            .SearchSQL = SQL
            .OrderBy = "DSTCODE"
            .SearchFiledsList = "District Code!100!C~District Name!200!C~Region Code!100!C"
            .ShowDialog(Me)

            myArr = Split(dirSplForm.pcSearchRetString, "~")

            ' The first "~"-separated field of the returned string is taken as the district code.
            FillAllControls(myArr(0))
            ' Syncs the navigator with the position reported by the search form.
            DNFillDisplay.Position = .pnNetPosition
        End With
    End Sub
    ''' <summary>
    ''' Works out a target index from the button pressed and loads that row only when it lies
    ''' between 0 and Count-1, so Prev on the first row gives -1 and is ignored.
    ''' </summary>
    Private Sub DNFillDisplay_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.NavigatorButtonClickEventArgs) Handles DNFillDisplay.ButtonClick
        Dim Position As Integer

        Try
            Position = DNFillDisplay.Position
            Select Case e.Button.ButtonType.ToString
                Case "First"
                    Position = 0
                Case "Last"
                    ' On an empty table this gives -1, which the range check skips.
                    Position = dtbIDBIDSTMAST.Rows.Count - 1
                Case "Next"
                    Position = Position + 1
                Case "Prev"
                    Position = Position - 1
            End Select

            If Position >= 0 And Position <= dtbIDBIDSTMAST.Rows.Count - 1 Then
                FillAllControls(dtbIDBIDSTMAST.Rows(Position).Item(0).ToString)
            End If


        Catch ex As Exception
            ' Any exception raised while moving or filling is shown through
            ' LD_ShowExecptionMessage rather than propagated.
            LDFunction.LD_ShowExecptionMessage(ex, Me)
        End Try
    End Sub
End Class
