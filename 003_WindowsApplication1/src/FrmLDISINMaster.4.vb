' Option Compare Text makes every string comparison here, such as mode against Const_Edit,
' case-insensitive. AddNewISIN checks the entry controls, and in edit or update mode it first
' confirms that the security exists for the chosen firms. It then builds a list of prefixed field
' strings, saves it through SaveToDatabase, reloads the grids and puts the form back into view
' mode. The two search routines open a lookup dialog using a query from ObjclsLDSIN and pass the
' picked code to ShowValueInControls and then EnabledControls. The shared mode string picks the
' save branch and is reset to Const_View only after a successful save.
Option Compare Text

Imports CCMService.Common
Imports DevExpress.Utils
Imports DevExpress.XtraEditors

Partial Public Class FrmLDISINMaster
    Inherits DevExpress.XtraEditors.XtraForm

#Region "Declarations"
    Dim mOBJLDcommonFunctions As LDcommonFunctions
    ''' <summary>
    ''' MdtISINInfo is rebound to the firm grid when the user answers No in AddToNewISIN. After an
    ''' add, the code to redisplay comes from row 0 of mdtCheckList.
    ''' </summary>
    Private MdtISINInfo, mdtCheckList As DataTable

    ''' <summary>
    ''' Holds Const_Add, Const_Edit, Const_Update or Const_View. AddNewISIN chooses its query, firm
    ''' list and ISIN source from it and sets it to Const_View once a save succeeds.
    ''' </summary>
    Dim mode As String
    ''' <summary>
    ''' exitWindow sets this to True just before it closes the form.
    ''' </summary>
    Dim ActionF12 As Boolean
    Private myToolTip As CCMToolTipCtrl
    ''' <summary>
    ''' When this equals Const_AddMode, a duplicate goes straight to an add with no prompt.
    ''' Otherwise the user is asked first.
    ''' </summary>
    Private Userchoice As String

    Dim ObjclsLDSIN As TORVEDOR.clsLdmasterdetails
#End Region

#Region "Save New Details"
    'Save the new change to previous ISIN
    Private Sub AddToNewISIN()
        Try
            Dim colname As String = Const_COL_ID
            Dim mstrGroupID As String = Const_GroupCode
            Dim test As String
            ' Nothing happens when FunCheckDuplicate returns False. Every branch below runs only
            ' when a duplicate is reported.
            If FunCheckDuplicate(colname, mstrGroupID) Then
                If Userchoice = Const_AddMode Then
                    mode = Const_Add
                    AddNewISIN()
                    Exit Sub
                Else
                    ' The three-way answer decides the outcome: Yes adds as a new ISIN, No unlocks
                    ' the firm grid so the user can change firms, and Cancel leaves everything as
                    ' it is.
                    test = XtraMessageBox.Show(Const_CommMsg12, Const_ApplicationName, MessageBoxButtons.YesNoCancel)
                    If test = DialogResult.Yes Then
                        mode = Const_Add
                        AddNewISIN()
                        Exit Sub
                    ElseIf test = DialogResult.No Then
                        ' The No answer is kept in Userchoice so later calls to this method see
                        ' it.
                        Userchoice = test
                        If XtraMessageBox.Show(Const_CommMsg13, Const_ApplicationName, MessageBoxButtons.OK) = Windows.Forms.DialogResult.OK Then
                            grVwFirm.OptionsBehavior.Editable = True
                            grConFirm.DataSource = MdtISINInfo
                        Else
                            Exit Sub
                        End If
                    ElseIf test = DialogResult.Cancel Then
                        Exit Sub
                    End If
                End If
            End If
        Catch ex As Exception
            ManageException(ex, Me)
        End Try
    End Sub
#End Region
    ''' <summary>
    ''' Asks for confirmation and leaves mode unchanged, so AddNewISIN runs whichever branch the
    ''' current mode selects.
    ''' </summary>
    Private Sub CentralizedSaveToPreviousISIN()
        If XtraMessageBox.Show(Const_CommMsg14, Const_ApplicationName, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
            AddNewISIN()
        End If
    End Sub
#Region "Add new ISIN"
    Private Sub AddNewISIN()
        Try
            'Added on 18-Oct-2011-Validation pointing
            If (CmbFirmNumber.Text = "") Then
                myToolTip.ShowToolTip(CmbFirmNumber, Const_CommMsg107, System.Drawing.SystemIcons.Information.ToBitmap, ToolTipLocation.LeftCenter, True)
                Exit Sub
            ElseIf (cTxtSecurityName.Text = "") Then
                myToolTip.ShowToolTip(cTxtSecurityName, Const_CommMsg108, System.Drawing.SystemIcons.Information.ToBitmap, ToolTipLocation.LeftCenter, True)
                Exit Sub
            ElseIf (cTxtISINType.Text = "") Then
                myToolTip.ShowToolTip(cTxtISINType, Const_CommMsg109, System.Drawing.SystemIcons.Information.ToBitmap, ToolTipLocation.LeftCenter, True)
                Exit Sub
            Else
                grVwFirm.FocusedRowHandle = grVwFirm.RowCount
            End If

            Dim strfirmlist, strfirmnumber As String
            Dim slist As ArrayList
            Dim StrSegmentValue As String
            StrSegmentValue = ""
            ' Collects each checked firm number, marked by a Selection cell of 1, and puts a
            ' separator after each one. For example, with firms 10 and 20 checked the result is
            ' "10" & Const_Colon & "20" & Const_Colon.
            For i As Integer = 0 To grVwFirm.RowCount - 1
                If grVwFirm.GetRowCellValue(i, Const_Col_Selection) = 1 Then
                    StrSegmentValue = StrSegmentValue + grVwFirm.GetRowCellValue(i, Const_Col_Select_FirmNumber).ToString + Const_Colon
                End If
            Next

            ' The security code is checked only after the firm list is built, but still before any
            ' database access.
            If cTxtSecurityCode.Text = "" Then
                myToolTip.ShowToolTip(cTxtSecurityCode, Const_CommMsg110, System.Drawing.SystemIcons.Information.ToBitmap, ToolTipLocation.LeftCenter, True)
                Exit Sub
            End If
            ' In edit or update mode the security must already exist. The query starts with no
            ' firm filter and is replaced by a firm-filtered one when the firm combo has a value.
            ' If it returns zero rows, a message is shown and nothing is saved.
            If mode = Const_Edit Or mode = Const_Update Then
                Dim strSql As String = ""
                Dim dt As New DataTable
                strSql = ObjclsLDSIN.getLdISINMaster(GlobalCRUDRead, 1, cTxtSecurityCode.Text, "", "", GlobalDbType)

                If CmbFirmNumber.EditValue <> "" Then
                    If mode = Const_Edit Then
                        ' Edit mode filters by the combo's own values, with Const_Comma swapped
                        ' for a plain comma inside the IN clause format.
                        strfirmlist = String.Format(Const_SegmentInClause, CmbFirmNumber.EditValue.ToString.Replace(Const_Comma, ","))
                        strSql = ObjclsLDSIN.getLdISINMaster(GlobalCRUDRead, 1, cTxtSecurityCode.Text, "", strfirmlist, GlobalDbType)
                    Else
                        ' Update mode filters by the grid's checked firms after dropping the
                        ' trailing separator. With no checked rows the string is empty, so
                        ' Substring raises an exception and the Catch passes it to ManageException
                        ' without saving.
                        StrSegmentValue = StrSegmentValue.Substring(0, StrSegmentValue.Length - 1)
                        strfirmnumber = String.Format(Const_SegmentInClause, StrSegmentValue.Replace(Const_Colon, ","))
                        strSql = ObjclsLDSIN.getLdISINMaster(GlobalCRUDRead, 1, cTxtSecurityCode.Text, "", strfirmnumber, GlobalDbType)
                    End If
                End If
                dt = GetDataTable(strSql, GlobalGetConStrCCM, GlobalGetConStrLD, GlobalConStrings(0), 1, GlobalDbType)
                If dt.Rows.Count = 0 Then
                    Dim dr As DialogResult
                    dr = XtraMessageBox.Show(Const_CommMsg16, Const_CommMsg17)
                    Exit Sub
                End If

            End If
            ' SaveToDatabase receives a statement marker followed by one prefix-plus-value string
            ' per field, in this order.
            slist = New ArrayList
            With slist

                .Add(Const_CruedSelectStmt)
                If mode = Const_Edit Then
                    ' Edit mode converts the combo's comma list to the colon format with a
                    ' trailing colon, matching the grid-built list. Other modes send
                    ' StrSegmentValue as it stands, which in update mode has already lost its last
                    ' separator.
                    .Add(Const_FirmNumber & CmbFirmNumber.EditValue.ToString.Replace(Const_Comma, Const_Colon) & Const_Colon)
                Else
                    .Add(Const_FirmNumber & StrSegmentValue)
                End If
                .Add(Const_StrMode & mode)
                .Add(Const_StrSecurityCode & cTxtSecurityCode.Text)
                If mode = Const_Update Then
                    ' Update mode sends the ISIN from cTxtISINTag, while edit and add send
                    ' cTxtISINCode.
                    .Add(Const_StrISINCode & cTxtISINTag.Text.ToString.Trim)
                Else
                    .Add(Const_StrISINCode & cTxtISINCode.Text.ToString.Trim)
                End If
                .Add(Const_StrIsinType & cTxtISINType.Text.ToString.Trim)
                ' The description field is filled from the same ISIN type text box as the type
                ' field.
                .Add(Const_StrIsinDescription & cTxtISINType.Text.ToString.Trim)
                ' Only a Checked state gives Const_AppChar_Y. Unchecked and Indeterminate both
                ' give Const_AppChar_N.
                .Add(Const_DefaultISIN & IIf(ChkDefaultISIN.CheckState = CheckState.Checked, Const_AppChar_Y, Const_AppChar_N))
                .Add(Const_InstrumentType & comInstrumentType.Text.ToString.Trim)
                Dim strmessage As String = ""
                strmessage = SaveToDatabase(Const_Table_Name, slist, GlobalGetConStrCCM, GlobalGetConStrLD, GlobalConStrings(0), 1)
                ' If the reply starts with the Const_AppDesignChar_DB marker, the message is shown
                ' without the marker and the refresh continues. Any other reply is shown and the
                ' method stops, so mode and the editable state stay as they were.
                If strmessage.Substring(0, 2) = Const_AppDesignChar_DB Then
                    Dim dr As DialogResult
                    dr = XtraMessageBox.Show(strmessage.Replace(Const_AppDesignChar_DB, ""), Const_ApplicationName)
                Else
                    Dim dr As DialogResult
                    dr = XtraMessageBox.Show(strmessage.Replace(Const_AppDesignChar_DB, ""), Const_ApplicationName)
                    Exit Sub
                End If
                ' After a successful save the grids are reloaded and the saved record is shown
                ' again. Update looks it up by the tag, edit by the code, and add by
                ' mdtCheckList's first row. The form is then locked into view mode and the toolbar
                ' is refreshed for that state.
                sourceMasterGroup()
                fillgroupmaster()
                If mode = Const_Update Then
                    ShowValueInControls(cTxtISINTag.Text, Nothing)
                ElseIf mode = Const_Edit Then
                    ShowValueInControls(cTxtISINCode.Text, Nothing)
                ElseIf mode = Const_Add Then
                    ShowValueInControls(mdtCheckList.Rows(0)(Const_ColumnName).ToString.Trim, Nothing)
                End If
                mode = Const_View
                dnFillDisplay.Enabled = True
                grVwFirm.OptionsBehavior.Editable = False
                mOBJLDcommonFunctions.LD_EnableChange(Me, False)
                EnabledControls(cTxtISINCode.Text, Nothing)
                objToolBar.LD_EnableDisableToolBar(Me.LDBarManager, CONST_ModuleSecurityMaster)
            End With
        Catch ex As Exception
            ManageException(ex, Me)
        End Try
    End Sub
#End Region

#Region "Search Criteria"
#Region "Common Search form"
    ''' <summary>
    ''' Opens the common search dialog with query type 4. The code is taken as the second element of
    ''' the returned string when it is split on Const_SearchDelimiter.
    ''' </summary>
    Private Sub CommonSearch()
        Try
            Dim mListHinNoQuery As String = ""
            Dim mHinNoErrorMessage As String = ""
            Dim mFrmSearchForm As New frmCommonSearch
            mListHinNoQuery = ObjclsLDSIN.getLdISINMaster(GlobalCRUDRead, 4, "", "", "", GlobalDbType)
            ' For the CCM database type the query text is decrypted and split at a double colon.
            ' Only the first part is kept, with Const_AsText appended.
            If GlobalDbType = Const_DBType_CCM Then
                mListHinNoQuery = CommonCryptoEngine.DecryptSql(mListHinNoQuery, "SQL_DECRYPTION_KEY_PLACEHOLDER")
                Dim arrQuery() As String
                arrQuery = Split(mListHinNoQuery, Const_Colon & Const_Colon)
                mListHinNoQuery = arrQuery(0) & Const_AsText
            End If
            With mFrmSearchForm
                .pcSearchFormCap = Const_CommMsg187
                .SearchFiledsList = Const_CommMsg188
                .GridColumnNames = Const_CommMsg189
                .SearchSQL = mListHinNoQuery
                .ShowDialog()
            End With
            Dim arrString() As String
            arrString = Split(mFrmSearchForm.pcSearchRetString, Const_SearchDelimiter)
            ' An empty return, meaning nothing was picked, leaves the controls untouched. A
            ' non-empty return with no delimiter makes arrString(1) raise an exception, which ends
            ' up in ManageException.
            If mFrmSearchForm.pcSearchRetString <> "" Then
                ShowValueInControls(arrString(1), Nothing)
                EnabledControls(arrString(1), Nothing)
            End If
        Catch ex As Exception
            ManageException(ex, Me)
        End Try
    End Sub
#End Region
#Region "Special Search form"
    ''' <summary>
    ''' Like CommonSearch, but it uses query type 6 and the multi-value browse form. The returned
    ''' string is split on Const_Colon and element 1 is loaded as the code.
    ''' </summary>
    Private Sub SpecialSearch()
        Try
            Dim mListHinNoQuery As String = ""
            Dim mHinNoErrorMessage As String = ""
            Dim mFrmSearchForm As New FrmCommonBrowse
            mListHinNoQuery = ObjclsLDSIN.getLdISINMaster(GlobalCRUDRead, 6, "", "", "", GlobalDbType)
            Dim dt As New DataTable
            dt = GetDataTable(mListHinNoQuery, GlobalGetConStrCCM, GlobalGetConStrLD, GlobalConStrings(0), mHinNoErrorMessage, GlobalDbType)
            With mFrmSearchForm
                .pcBrowFormCap = Const_CommMsg_SpecialSecurityMaster
                .mbmultivalue = True
                .pcBrowQuery = mListHinNoQuery
                .ShowDialog()
            End With
            Dim arrString() As String
            arrString = Split(mFrmSearchForm.pcBrowRetString, Const_Colon)
            If mFrmSearchForm.pcBrowRetString <> "" Then
                ShowValueInControls(arrString(1), Nothing)
                EnabledControls(arrString(1), Nothing)
            End If
        Catch ex As Exception
            ManageException(ex, Me)
        End Try
    End Sub
#End Region
#End Region

#Region "Exit Window"
    ''' <summary>
    ''' After a Yes answer, ActionF12 is set and the main menu entries, including this screen's own
    ''' entry, are re-enabled before the form closes. A No answer leaves the form open.
    ''' </summary>
    Private Sub exitWindow()
        Try
            If XtraMessageBox.Show(Const_CommMsg34, Const_ApplicationName, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                ActionF12 = True
                With frmMenu
                    .mnucompparameter.Enabled = True
                    .mnCompany.Enabled = True
                    .mnumandatory.Enabled = True
                    .mnuResetDisplay.Enabled = True
                    .mnuLDISINMaster.Enabled = True
                End With
                Me.Close()
            End If
        Catch ex As Exception
            ManageException(ex, Me)
        End Try
    End Sub
#End Region

End Class
