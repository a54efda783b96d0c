' Handles the toolbar requests of the back-office terminal form (modify, load grid, close, find,
' delete) and loads the firm list into the firm grid and combo. Find and reset both select a
' terminal through the same pair of calls: cTxtTerminalNo_Validated with the terminal number, then
' Set_TerminalParameter, which rebuilds the firm grid and ticks the firms linked to that terminal.
' TerminalActionType records the current mode: conAdd while editing and "reset" after a reset.
' gdtRepCmbFirmNumber is the firm table shared by the grid loaders. Option Compare Text makes
' string comparisons in this file case-insensitive.
Option Compare Text

Imports CCMService.Common
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid

Partial Public Class FrmLdBackOfficeTerminal
    Inherits DevExpress.XtraEditors.XtraForm

    Dim objLdmasterdetails As TORVEDOR.clsLdmasterdetails
    Dim cntrlLDTool As LDToolBar
    Dim objFunCollection As LDcommonFunctions
    ''' <summary>
    ''' Terminal rows read by ResetFunctions; only row 0's "Terminal Number" is used, to reload the
    ''' form.
    ''' </summary>
    Dim Dt_LdBackOfficeTerminal As DataTable
    ''' <summary>
    ''' Mode flag: ButtonEnableDisable sets it to conAdd and ResetFunctions sets it to "reset".
    ''' </summary>
    Dim TerminalActionType As String
    ''' <summary>
    ''' Set to True only after the user confirms in Frmclose, just before Me.Close.
    ''' </summary>
    Dim IsFormClosing As Boolean
    Private mToolTipController As CCMToolTipCtrl
    ''' <summary>
    ''' Firm list bound to GrConFirmNumber; Set_TerminalParameter replaces it on each call and
    ''' writes IsSelected on its rows.
    ''' </summary>
    Dim gdtRepCmbFirmNumber As DataTable
    ''' <summary>
    ''' Firm rows linked to the terminal, from query mode 4; they are joined against
    ''' gdtRepCmbFirmNumber by FirmNumber.
    ''' </summary>
    Dim dtFirmnumber As DataTable
    ''' <summary>
    ''' Passed as the firm-number argument of Set_TerminalParameter when ResetFunctions reloads the
    ''' first terminal.
    ''' </summary>
    Dim FillDisplay_LoadTerminal As String

    ''' <summary>
    ''' Runs only when LDAccessRights passes for the inquiry-access key and view value. It switches
    ''' the form into edit mode and locks Insert, the navigator, firm number, ECC and terminal
    ''' number, so only the non-key fields can change.
    ''' </summary>
    Private Sub ButtonEnableDisable() Handles Me.ModifyRequested
        Dim strViewKey As String
        Dim strViewValue As String
        Dim objtm As Object
        Try
            strViewKey = LDDicReadValue(conInquiryAccess)
            strViewValue = LDDicReadValue(conViewValueConst)
            If LDAccessRights(strViewKey, strViewValue) = True Then

                TerminalActionType = conAdd
                objFunCollection.LD_EnableChange(Me, True)
                cntrlLDTool.LD_EnableDisableToolBar(Me.LDBarManager, LDDictionary_Read("TEMPLATEBOSS"))

                'Disable insert
                For Each objtm In Me.LDBarManager.Items
                    ' objtm is Object, so Tag is compared late-bound; under Option Compare Text a
                    ' tag such as "MNUINSERT" also matches.
                    If objtm.Tag = "mnuInsert" Then
                        objtm.Enabled = False

                    End If
                Next
                ' Disable Navigator
                Me.DnFillDisplay1.Enabled = False
                ' Focus is placed on the first field that stays editable once the key fields below
                ' are disabled.
                Me.cTxtIncludeExcludeCode.Focus()
                'Disable FirmNumber
                Me.CmbFirmNumber.Enabled = False
                'Disabled ECC
                Me.leexchangeCode.Enabled = False

                'Disable Terminal No
                Me.cTxtTerminalNo.Enabled = False

            End If
        Catch ex As Exception
            ExceptionLogging(ex, Me)
        End Try
    End Sub

    Private Sub LoadGridTerminalParam() Handles Me.LoadGridRequested
        Try
            ' Sort and adjust the columns
            LDloadGrid(Me.grVwTerminalParam, Me, True, Nothing, Nothing, False, False, False)

        Catch ex As Exception
            ExceptionLogging(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Choosing No leaves the form and menus untouched. Choosing Yes re-enables the main menu
    ''' entries, including the one that opens this form, sets IsFormClosing and closes.
    ''' </summary>
    Private Sub Frmclose() Handles Me.CloseRequested
        Dim response As DialogResult
        Try
            response = (XtraMessageBox.Show("Are you sure you want to close this form? ", "Application", MessageBoxButtons.YesNo))
            If response = DialogResult.Yes Then
                IsFormClosing = True
                With frmMenu
                    .mnucompparameter.Enabled = True
                    .mnCompany.Enabled = True
                    .mnumandatory.Enabled = True
                    .mnuResetDisplay.Enabled = True
                    .mnuLdBackOfficeTerminal.Enabled = True
                End With
                Me.Close()
            Else
                Exit Sub
            End If
        Catch ex As Exception
            ExceptionLogging(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Builds the list query with mode 9. On the SQL engine the returned text is decrypted with a
    ''' key read from the dictionary, and only the part before the first "~" is kept. The search
    ''' dialog returns a "~"-separated string; element 1 goes in as the terminal number and element
    ''' 0 as the firm-number argument.
    ''' </summary>
    Private Sub openFrmFindBackOfficeTerminal() Handles Me.FindRequested
        Dim FrmFind As frmCommonSearch = Nothing
        Dim strSQLFind As String
        Dim arrSearch() As String

        Try
            FrmFind = New frmCommonSearch

            strSQLFind = ""
            Glb_ActiveCustomerNumber = ""
            strSQLFind = objLdmasterdetails.getLDBackofficeTerminal(Gbl_DBConn, 9, "", "", "", gblDB_EngineType)
            If gblDB_EngineType = "SQL" Then
                strSQLFind = CommonCryptoEngine.DecryptSql(strSQLFind, LDDicReadValue("PJSEGT22"))
                arrSearch = Split(strSQLFind, "~")
                strSQLFind = arrSearch(0)
            End If

            With FrmFind
                .pcSearchFormCap = "Backoffice Terminal List "
                .StartPosition = FormStartPosition.CenterScreen
                .SearchSQL = strSQLFind
                .SearchFiledsList = "Terminal No~Client No"
                .ShowDialog()
            End With

            ' When nothing is chosen the return string is empty, so Split gives a single empty
            ' element. The check below keeps index 1 from being read in that case.
            arrSearch = Split(FrmFind.pcSearchRetString, "~")

            If FrmFind.pcSearchRetString <> "" Then
                cTxtTerminalNo_Validated(arrSearch(1))
                Set_TerminalParameter(arrSearch(1), arrSearch(0))
            End If
        Catch ex As Exception
            ExceptionLogging(ex, Me)
        Finally
            ' The dialog is disposed whether the search succeeded, was cancelled or threw.
            If FrmFind IsNot Nothing Then FrmFind.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' After confirmation the fields are checked in a fixed order. The first empty one gets a
    ''' tooltip and the method stops, so approuval_process runs only when every check passes.
    ''' </summary>
    Private Sub Delete_Terminal() Handles Me.DeleteRequested
        Dim response As DialogResult
        Try
            response = (XtraMessageBox.Show("Are you sure you want to delete this Terminal ?", "Application", MessageBoxButtons.YesNo))
            If response = DialogResult.Yes Then
                If leexchangeCode.Text = "" Then
                    mToolTipController.ShowToolTip(Me.leexchangeCode, "Please Select ECC", SystemIcons.Exclamation.ToBitmap, ToolTipLocation.LeftCenter, True)
                    Exit Sub
                ElseIf cTxtTerminalNo.Text = "" Then
                    mToolTipController.ShowToolTip(Me.cTxtTerminalNo, "Please Enter Terminal Number", SystemIcons.Exclamation.ToBitmap, ToolTipLocation.LeftCenter, True)
                    Exit Sub
                ElseIf cTxtIncludeExcludeCode.Text = "" Then
                    mToolTipController.ShowToolTip(Me.cTxtIncludeExcludeCode, "Please Enter Include Exclude Code", SystemIcons.Exclamation.ToBitmap, ToolTipLocation.LeftCenter, True)
                    Exit Sub
                ElseIf cTxtJobbingClient.Text = "" And Me.cTxtProClient.Text = "" Then
                    mToolTipController.ShowToolTip(Me.cTxtJobbingClient, "Please Enter JobbingClient", SystemIcons.Exclamation.ToBitmap, ToolTipLocation.LeftCenter, True)
                    Exit Sub
                ElseIf cTxtDeliveryCode.Text = "" Then
                    mToolTipController.ShowToolTip(Me.cTxtDeliveryCode, "Please Enter Delivery Code", SystemIcons.Exclamation.ToBitmap, ToolTipLocation.LeftCenter, True)
                    Exit Sub
                ElseIf LeProductCategory.Text = "" Then
                    mToolTipController.ShowToolTip(Me.LeProductCategory, "Please Select Product Category", SystemIcons.Exclamation.ToBitmap, ToolTipLocation.LeftCenter, True)
                    Exit Sub
                ElseIf cTxtdelCharInCode.Text = "" Then
                    mToolTipController.ShowToolTip(Me.cTxtdelCharInCode, "Please Enter del Char InCode", SystemIcons.Exclamation.ToBitmap, ToolTipLocation.LeftCenter, True)
                    Me.cTxtdelCharInCode.Focus()
                    Exit Sub
                Else
                    approuval_process()
                End If
            Else
                Exit Sub
            End If
        Catch ex As Exception
            ExceptionLogging(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' The same firm query is run twice. The first result goes to gdtRepCmbFirmNumber for the grid;
    ''' the second is a separate table for the combo. IsSelected changes made in the grid therefore
    ''' never reach the combo's rows.
    ''' </summary>
    Private Sub Fill_FirmNumber()
        Dim StrFirmNumber As String
        Dim strErrDesc As String

        Try
            StrFirmNumber = ""
            strErrDesc = ""

            StrFirmNumber = (objLdmasterdetails.getALLFirmnumber(Gbl_DBConn, 1, gblDB_EngineType))
            gdtRepCmbFirmNumber = AccessData(StrFirmNumber, gblDB_DBConn, gblDB_DBType, gblDB_Provider(0), strErrDesc, gblDB_EngineType)

            ' Clearing the data source first makes the grid rebind to the new table.
            Me.GrConFirmNumber.DataSource = Nothing
            Me.GrConFirmNumber.DataSource = gdtRepCmbFirmNumber

            With Me.CmbFirmNumber
                .Properties.DataSource = AccessData(StrFirmNumber, gblDB_DBConn, gblDB_DBType, gblDB_Provider(0), strErrDesc, gblDB_EngineType)
                .Properties.DisplayMember = "FirmNumber"
                .Properties.ValueMember = "FirmNumber"
            End With
        Catch ex As Exception
            ExceptionLogging(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' On confirmation this returns to view mode: navigator on, editing off, toolbar refreshed. It
    ''' then reloads the first terminal in Dt_LdBackOfficeTerminal. If that table has no rows, the
    ''' fields keep their current values.
    ''' </summary>
    Private Sub ResetFunctions()
        Dim response As DialogResult

        Try
            response = (XtraMessageBox.Show("Are you sure you want to reset this Terminal ?", "Application", MessageBoxButtons.YesNo))
            If response = DialogResult.Yes Then

                TerminalActionType = "reset"

                Me.DnFillDisplay1.Enabled = True
                objFunCollection.LD_EnableChange(Me, False)
                cntrlLDTool.LD_EnableDisableToolBar(Me.LDBarManager, LDDictionary_Read("TEMPLATEBOSS"))
                If Dt_LdBackOfficeTerminal.Rows.Count > 0 Then
                    cTxtTerminalNo_Validated(Dt_LdBackOfficeTerminal.Rows(0)("Terminal Number").ToString.Trim())
                    Set_TerminalParameter(Dt_LdBackOfficeTerminal.Rows(0)("Terminal Number").ToString.Trim(), FillDisplay_LoadTerminal)
                End If

            End If
        Catch ex As Exception
            ExceptionLogging(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Loads the firm list and ticks the firms linked to the given terminal
    ''' </summary>
    Private Sub Set_TerminalParameter(ByVal strTerminalNo As String, Optional ByVal strFirmNumber As String = Nothing)
        Dim StrFirmList As String
        Dim strErrDesc As String
        Dim strTerminalSQL As String
        Dim strTerminalErrDesc As String
        Dim intRowCount As Integer
        Dim intIndex As Integer
        Dim qryCheckedFirms As IEnumerable(Of DataRow)

        Try
            StrFirmList = ""
            strErrDesc = ""
            ' The firm list is fetched fresh on every call, so IsSelected flags from a previously
            ' shown terminal are dropped along with the old table.
            StrFirmList = objLdmasterdetails.getALLFirmnumber(Gbl_DBConn, 1, gblDB_EngineType)
            gdtRepCmbFirmNumber = AccessData(StrFirmList, gblDB_DBConn, gblDB_DBType, gblDB_Provider(0), strErrDesc, gblDB_EngineType)
            Me.GrConFirmNumber.DataSource = gdtRepCmbFirmNumber

            ' With an empty terminal number the grid shows the fresh list only, and dtFirmnumber
            ' and the combo are left unchanged.
            If strTerminalNo <> String.Empty Then
                strTerminalSQL = ""
                strTerminalErrDesc = ""
                strTerminalSQL = objLdmasterdetails.getLDBackofficeTerminal(Gbl_DBConn, 4, strTerminalNo, strFirmNumber, "", gblDB_EngineType)
                dtFirmnumber = AccessData(strTerminalSQL, gblDB_DBConn, gblDB_DBType, gblDB_Provider(0), strTerminalErrDesc, gblDB_EngineType)

                If Not dtFirmnumber Is Nothing AndAlso dtFirmnumber.Rows.Count > 0 Then
                    intRowCount = dtFirmnumber.Rows.Count
                    ' The loop runs Count + 1 times (0 To Count). Its body never uses intIndex, so
                    ' every pass sets up the same editor and sets the same flags.
                    For intIndex = 0 To intRowCount
                        With RepositoryItemCheckEdit1
                            ' A tick maps to decimal 1 and no tick to 0; grayed and null values
                            ' display as unchecked.
                            .ValueChecked = 1D
                            .ValueUnchecked = 0D
                            .ValueGrayed = 0D
                            .NullStyle = DevExpress.XtraEditors.Controls.StyleIndeterminate.Unchecked
                            .NullText = CStr(0D)
                        End With

                        ' Inner join on FirmNumber, keeping firm-list rows that also appear in the
                        ' terminal's rows. Example: with list A, B, C and terminal rows B, C, only
                        ' B and C are selected. A keeps the IsSelected value the firm query
                        ' returned.
                        qryCheckedFirms = From firmRow As DataRow In gdtRepCmbFirmNumber.Rows _
                                          Join terminalRow In dtFirmnumber.AsEnumerable() _
                                          On firmRow("FirmNumber") Equals terminalRow("FirmNumber") _
                                          Select firmRow

                        ' ToList materialises the join before the rows it reads are written to.
                        For Each drFirm As DataRow In qryCheckedFirms.ToList()
                            drFirm("IsSelected") = 1
                        Next

                        Me.GrConFirmNumber.DataSource = gdtRepCmbFirmNumber
                        Me.GrVwFirmNumber.Columns("IsSelected").ColumnEdit = RepositoryItemCheckEdit1
                    Next

                    ' Clearing first means the next assignment differs from the current text, even
                    ' if the terminal's first firm matches what was shown before.
                    Me.CmbFirmNumber.Text = ""
                    Me.CmbFirmNumber.Text = dtFirmnumber.Rows(0)("FirmNumber").ToString.Trim()
                End If
            End If
        Catch ex As Exception
            ExceptionLogging(ex, Me)
        End Try
    End Sub

End Class
