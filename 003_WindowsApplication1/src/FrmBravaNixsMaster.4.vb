' Runs the toolbar and key events of the derivatives master form: loading, edit, find, save, Excel
' export and exit. Load builds the toolbar, fills the display grids from the first row of Data and
' binds the export grid to a query text obtained from objAdmin. Edit opens the fields and grids
' for change and enables Save; Save checks the header fields and grid rows before calling
' LDInsertDerivativesDetail, which the firm number handler also reaches after a Yes answer.
' pcDelPrmt is set to "Yes" or "No" before that work, and Exit re-enables main menu entries before
' closing. Option Compare Text makes every string comparison here case-insensitive.
Option Compare Text
Imports DevExpress.XtraEditors
Partial Public Class FrmBravaNixsMaster
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Supplies the SQL text for find and load; the numeric argument selects the query, 5 for the
    ''' search list and 1 for the export grid.
    ''' </summary>
    Dim objAdmin As TORVEDOR.clsLdmasterdetails
    Private objToolbar As LDToolBar
    Private comFun As LDcommonFunctions
    Dim Data As DataTable
    ''' <summary>
    ''' Set to True only after the user confirms the quit prompt, just before the form closes.
    ''' </summary>
    Private pbCloseForm As Boolean
    ''' <summary>
    ''' Holds "Yes" on the firm number change path and "No" once Edit opens the form.
    ''' </summary>
    Private pcDelPrmt As String
    Private cmtBox As CCMToolTipCtrl
    ''' <summary>
    ''' Rebound to the firm number grid when the user answers No to the change prompt.
    ''' </summary>
    Dim AssignToGrid_dt As DataTable
    ''' <summary>
    ''' Compared with "Yes" to skip the change prompt; the No branch below stores the dialog result
    ''' here.
    ''' </summary>
    Private pcFirmConfirmation As String

    Private Sub grConFirmNumber_DoubleClick() Handles Me.FirmNumberChange
        Try
            Dim lcActionType As String = "ADMN_MST_16"
            Dim lcModulename As String = "ADMN_MOD_2"
            ' Both firm number handlers act only when LD_CommonFunActionLog returns True for this
            ' action and module pair.
            If LD_CommonFunActionLog(lcActionType, lcModulename) = True Then
                If pcFirmConfirmation = "Yes" Then
                    pcDelPrmt = "Yes"
                    LDInsertDerivativesDetail()
                    Exit Sub
                End If

                ' The DialogResult is kept as a string, and the tests below convert it back to
                ' numbers: Yes is 6, No is 7 and Cancel is 2.
                Dim lcFirmMsgResult As String = XtraMessageBox.Show("Are you sure want to change the Firmnumber?", "Northwind Markets", MessageBoxButtons.YesNoCancel)
                If lcFirmMsgResult = 6 Then
                    pcDelPrmt = "Yes"
                    LDInsertDerivativesDetail()
                ElseIf lcFirmMsgResult = 7 Then
                    ' Stores "7", the No result as text.
                    pcFirmConfirmation = lcFirmMsgResult
                    If XtraMessageBox.Show("Change the Firmnumber", "Northwind Markets", MessageBoxButtons.OK) = Windows.Forms.DialogResult.OK Then
                        ' Answering No and then OK makes the firm number grid editable, FIRM_MAC
                        ' included, and rebinds it to AssignToGrid_dt.
                        Me.GrVwFirmNumber.OptionsBehavior.Editable = True
                        GrVwFirmNumber.Columns("FIRM_MAC").OptionsColumn.AllowEdit = True
                        Me.grConFirmNumber.DataSource = Me.AssignToGrid_dt
                    Else
                        Exit Sub
                    End If
                ElseIf lcFirmMsgResult = 2 Then
                    Exit Sub
                End If
            End If
        Catch ex As Exception
            ERRHANDLE_Renamed(ex, Me)
        End Try
    End Sub

    Private Sub GrVwFirmNumber_DoubleClick() Handles Me.EditClick
        Dim lcActionType As String
        Dim lcModulename As String
        Try
            lcActionType = "ADMN_MST_16"
            lcModulename = "ADMN_MOD_2"
            If LD_CommonFunActionLog(lcActionType, lcModulename) = True Then
                Me.GrVwFirmNumber.OptionsBehavior.Editable = True
                ' Unlike the No path of the change prompt, Edit leaves FIRM_MAC read-only while
                ' the rest of the firm number grid becomes editable.
                GrVwFirmNumber.Columns("FIRM_MAC").OptionsColumn.AllowEdit = False
                objToolbar.LD_EnableDisableToolBar(LDBarManager, "Save")
                comFun.LD_EnableChange(Me, True)
                pcDelPrmt = "No"
                ' Each bar item named Panel is disabled for the length of the edit.
                For Each abc1 As Object In LDBarManager.Items
                    If abc1.ItemName = "Panel" Then
                        abc1.enabled = False
                    End If
                Next
                FillLookUpEditCasSearch()
                ' The navigator, search code and firm name are disabled, keeping the record being
                ' edited fixed until the edit ends.
                Me.dnFillDisplay.Enabled = False
                Me.ChkCmbFirmName.Focus()
                Me.cTxtSearchCode.Enabled = False
                Me.ChkCmbFirmName.Enabled = False
                grVwDerivativesMast.OptionsBehavior.Editable = True
                AssignTogridFirmDetailForm()
            End If
        Catch ex As Exception
            ERRHANDLE_Renamed(ex, Me)
        End Try

    End Sub

    Private Sub ExportExcelDerivatives() Handles Me.ExcelClick
        Try
            ' Exports GrVwExcelDerivatives, the view whose grid Load binds to the query 1 table,
            ' rather than the visible derivatives grid.
            ExportGridToExcel(GrVwExcelDerivatives, Me, True, Nothing, Nothing, False, False, False)
        Catch ex As Exception
            ERRHANDLE_Renamed(ex, Me)
        End Try
    End Sub

    Private Sub frmldDerities_FormClosing() Handles Me.ExitClick
        Try
            If XtraMessageBox.Show("Do you want to Quit?", "Northwind Markets", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                pbCloseForm = True

                ' Re-enables these main menu entries before the form closes.
                With My.Forms.frmMenu
                    .mnucompparameter.Enabled = True
                    .mnCompany.Enabled = True
                    .mnumandatory.Enabled = True
                    .mnuResetDisplay.Enabled = True
                    .mnubravaNixsMaster.Enabled = True
                End With
                Me.Close()
            End If

        Catch ex As Exception
            ERRHANDLE_Renamed(ex, Me)
        End Try
    End Sub

    Private Sub FindDerivatives() Handles Me.FindClick
        Try
            Dim lcSearchQuery As String = ""
            Dim objSearch As New frmCommonSearch
            ' Query 5 with empty filter arguments returns the SQL behind the search list.
            lcSearchQuery = objAdmin.getBravaNixsMast(gcCompanyCode, 5, "", "", "", strQueryEncryption)
            Dim lcSearchRet() As String
            Dim lcDecryptStr() As String
            ' With the encryption flag "Y" the query text is decrypted, and only the part before
            ' the first "$^6" is used as the SQL.
            If strQueryEncryption = "Y" Then
                lcSearchQuery = CCMService.Common.CommonCryptoEngine.DecryptSql(lcSearchQuery, "<SQL_DECRYPT_KEY>")
                lcDecryptStr = Split(lcSearchQuery, "$^6", -1, CompareMethod.Text)
                lcSearchQuery = lcDecryptStr(0)
            End If
            With objSearch
                .pcSearchFormCap = "Derivatives Master Search"
                .StartPosition = FormStartPosition.CenterScreen
                .SearchSQL = lcSearchQuery
                .SearchFiledsList = "LIDH_CONT_IDS,CAPM_CODE"
                .ShowDialog()
            End With
            ' The returned string is split on "~"; field 2 goes where Load passes capm_code and
            ' field 1 where it passes LIDH_CONT_IDS. An empty return means no row was chosen, and
            ' both grids keep their contents.
            lcSearchRet = Split(objSearch.pcSearchRetString, "~", -1, CompareMethod.Text)
            If objSearch.pcSearchRetString <> "" Then
                SearchfirmDisplayGrid(lcSearchRet(2), lcSearchRet(1))
                SearchDisplayGrid(lcSearchRet(2), lcSearchRet(1))
            End If
            ' The navigator position is copied from the search form even when no row was chosen.
            dnFillDisplay.Position = objSearch.pnNetPosition
        Catch ex As Exception
            ERRHANDLE_Renamed(ex, Me)
        End Try
    End Sub

    Private Sub SaveDerivatives() Handles Me.SaveClick
        Try
            If XtraMessageBox.Show("Do you want to Save?", "Northwind Markets", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                ' The fields are checked in this order, and the first one that fails shows its
                ' tooltip and stops the save.
                If cTxtSearchCode.Text = "" Then
                    cmtBox.ShowToolTip(cTxtSearchCode, "Search Code should not be empty.", SystemIcons.Exclamation.ToBitmap(), DevExpress.Utils.ToolTipLocation.LeftCenter, True)
                    Exit Sub
                End If
                ' Empty text and any value of zero or less are rejected, "0.00" included.
                If cTxtContractMul.Text = "" Or Val(cTxtContractMul.Text) <= 0 Then
                    cmtBox.ShowToolTip(cTxtContractMul, "Contract Multiple Value should not be Zero.", SystemIcons.Exclamation.ToBitmap(), DevExpress.Utils.ToolTipLocation.LeftCenter, True)
                    Exit Sub
                End If
                If DtContractExpiry.Text = "" Then
                    cmtBox.ShowToolTip(DtContractExpiry, "Contract Expiry Date should not be empty.", SystemIcons.Exclamation.ToBitmap(), DevExpress.Utils.ToolTipLocation.LeftCenter, True)
                    Exit Sub
                End If
                If SpContractPeriod.Text = "" Then
                    cmtBox.ShowToolTip(SpContractPeriod, "Contract Period should not be empty.", SystemIcons.Exclamation.ToBitmap(), DevExpress.Utils.ToolTipLocation.LeftCenter, True)
                    Exit Sub
                End If
                If LeCashSearchCode.Text = "" Then
                    cmtBox.ShowToolTip(LeCashSearchCode, "Cash Search Code should not be empty.", SystemIcons.Exclamation.ToBitmap(), DevExpress.Utils.ToolTipLocation.LeftCenter, True)
                    Exit Sub
                End If
                If LeInstrumentType.Text = "" Then
                    cmtBox.ShowToolTip(LeInstrumentType, "Instrument Type should not be empty.", SystemIcons.Exclamation.ToBitmap(), DevExpress.Utils.ToolTipLocation.LeftCenter, True)
                    Exit Sub
                End If
                Dim lcDertCodes As String = ""
                Dim lcFirmCodes As String = ""
                Dim lbCodeMissing As Boolean = False
                ' Codes from every row are joined together, and any row lacking either code is
                ' flagged. For example, firm codes "A" and "" join to "A", but the second row is
                ' flagged. A Nothing cell throws here and is reported through ERRHANDLE_Renamed.
                For lnRow As Integer = 0 To grVwDerivativesMast.RowCount - 1
                    ' Codes from every row are joined together, and any row lacking either code is
                    ' flagged. For example, firm codes "A" and "" join to "A", but the second row
                    ' is flagged. A Nothing cell throws here and is reported through
                    ' ERRHANDLE_Renamed.
                    lcFirmCodes &= grVwDerivativesMast.GetRowCellValue(lnRow.ToString(), "LID_FIRM_CODE").ToString().Trim()
                    lcDertCodes &= grVwDerivativesMast.GetRowCellValue(lnRow.ToString(), "LID_DERT_CODE").ToString().Trim()
                    If grVwDerivativesMast.GetRowCellValue(lnRow.ToString(), "LID_FIRM_CODE").ToString().Trim() = "" Or grVwDerivativesMast.GetRowCellValue(lnRow.ToString(), "LID_DERT_CODE").ToString().Trim() = "" Then
                        lbCodeMissing = True
                    End If
                Next
                ' Only the focused row's instrument type is tested, so the code checks run only
                ' when that row is OPT, lower case included under text comparison.
                If grVwDerivativesMast.GetRowCellValue(grVwDerivativesMast.FocusedRowHandle, "LID_INST_TYPE").ToString().Trim() = "OPT" Then
                    ' Both joined strings empty gets one message; one empty, or any row flagged,
                    ' gets the other.
                    If lcFirmCodes = "" And lcDertCodes = "" Then
                        XtraMessageBox.Show("Please enter the Firm Code and Derivative Code.", "Northwind Markets")
                        Exit Sub
                    End If
                    If lcFirmCodes = "" Or lcDertCodes = "" Or lbCodeMissing Then
                        XtraMessageBox.Show("Please enter both the Firm Code and Derivative Code.", "Northwind Markets")
                        Exit Sub
                    End If
                    ' A focused derivative code longer than 2 characters is rejected, for example
                    ' "ABC" with length 3, and the grid editor opens on that cell for correction.
                    If grVwDerivativesMast.GetRowCellValue(grVwDerivativesMast.FocusedRowHandle, "LID_DERT_CODE").ToString().Trim().Length.ToString() > 2 Then
                        cmtBox.ShowToolTip("Derivative Code should not exceed 2 characters.", grVwDerivativesMast, grVwDerivativesMast.FocusedRowHandle.ToString(), grVwDerivativesMast.Columns("LID_DERT_CODE"), SystemIcons.Exclamation.ToBitmap())
                        grVwDerivativesMast.SelectRow(grVwDerivativesMast.FocusedRowHandle)
                        grVwDerivativesMast.FocusedColumn = grVwDerivativesMast.Columns("LID_DERT_CODE")
                        grVwDerivativesMast.ShowEditor()
                        Exit Sub
                    End If
                End If
                ' Reached only after the Yes answer and all checks above pass.
                LDInsertDerivativesDetail()
            End If
        Catch ex As Exception
            ERRHANDLE_Renamed(ex, Me)
        End Try
    End Sub

    Private Sub grVwDerivativesMast_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        Try
            ' Escape calls the form's closing routine, and F1 opens the help file in the
            ' application's startup folder.
            If e.KeyCode = Keys.Escape Then
                frmBravaNixsMaster_FormClosing()
            End If
            If e.KeyCode = Keys.F1 Then
                Help.ShowHelp(Me, Application.StartupPath & "\NorthwindMarkets.chm", HelpNavigator.TopicId, "")
            End If
        Catch ex As Exception
            ERRHANDLE_Renamed(ex, Me)
        End Try
    End Sub

    Private Sub frmBravaNixsMaster_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Try
            ' The form is placed at the top-left corner of its parent area.
            Me.Left = 0
            Me.Top = 0
            Dim barButtonList As New ArrayList
            barButtonList.Add("New")
            barButtonList.Add("Edit")
            barButtonList.Add("Save")
            barButtonList.Add("History")
            barButtonList.Add("Delete")
            barButtonList.Add("Cancel")
            barButtonList.Add("Find")
            barButtonList.Add("Exit")
            ' Builds the toolbar from these eight buttons, then enables only Exit until a record
            ' action is taken.
            objToolbar.LD_ToolBar(Me, LDBarManager, MainBar, barButtonList)
            objToolbar.LD_EnableDisableToolBar(LDBarManager, "Exit")
            Me.GrVwFirmNumber.OptionsBehavior.Editable = False
            AssignDatatoDisplayGrid()
            ' After AssignDatatoDisplayGrid, the display grids are filled only when Data has rows,
            ' using the first row's capm_code and LIDH_CONT_IDS.
            If Data.Rows.Count > 0 Then
                SearchDisplayGrid(CStr(Data.Rows(0).Item("capm_code")), Nothing)
                CaptionHeadersSearchCode("instr")
                SearchfirmDisplayGrid(CStr(Data.Rows(0).Item("capm_code")), CStr(Data.Rows(0).Item("LIDH_CONT_IDS")))
            End If
            LeInstrumentType.SelectedText = 1
            FillLookUpEditCasSearch()
            ' All editable fields start disabled; the Edit button turns them on.
            comFun.LD_EnableChange(Me, False)
            Dim LDEnterQuery As String = ""
            LDEnterQuery = objAdmin.getBravaNixsMast(gcCompanyCode, 1, "", "", "", strQueryEncryption)
            Dim lddata As New DataTable
            ' The query 1 result feeds the export grid used by the Excel button.
            lddata = CCMDataAccessLayer.DataTable(LDEnterQuery, gcConnectionString, gcDbProvider, gcDatabaseNames(0), , strQueryEncryption)
            GrConExcelDerivatives.DataSource = lddata
            ' Set to False once loading is complete.
            WaitForm.Instance("Please wait", Nothing) = False
        Catch ex As Exception
            ERRHANDLE_Renamed(ex, Me)
        End Try
    End Sub


End Class
