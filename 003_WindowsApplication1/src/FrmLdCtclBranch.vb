' Keeps the list of firms assigned to each contractor branch. The branch grid (grvwCtclBranch)
' shows the rows of llDatatable. Choosing a branch from that grid, the browse list or the search
' fills the branch code and admin group code boxes and ticks that branch's firms (CHARONPA) in the
' firm grid. Toolbar clicks are routed in brMainMenu_ItemClick to private events, each handled by
' one method below. Save and delete both call the stored procedure LD_SP_SAVECTCLBNASSIG once per
' ticked firm, and the NEWFLAG value held in pcflag tells them apart. Option Compare Text makes
' every string "=" here case-insensitive, including the toolbar name and tag checks.
Option Compare Text
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid
Imports System.Drawing.Imaging
Imports TORVEDOR
Imports CCMService.Common
Imports CCMService.Entity
Public Class FrmLdCtclBranch
    Dim lodtoolbar As New LDToolBar
    Dim ds As LDconnection = New LDconnection
    ''' <summary>
    ''' Holds the full branch list from FillCtclBranchGrid and is the branch grid's data source. Its
    ''' rows supply a code and a name to LD_ReplaceBindingArray: row 0 after each reload, or the
    ''' focused data-source index when the user picks a row.
    ''' </summary>
    Dim llDatatable As New DataTable
    Dim objLDCF As LDcommonFunctions = New LDcommonFunctions()
    Dim LDclosecheck As Boolean
    ''' <summary>
    ''' Sent as PU_STR_NEWFLAG to LD_SP_SAVECTCLBNASSIG. Only mnuNew_ItemClick sets it to "N" and
    ''' only delete sets it to an empty string, so later saves keep sending whatever it last held.
    ''' </summary>
    Dim pcflag As String

    Dim objclsLdmasterdetails As New clsLdmasterdetails
    ''' <summary>
    ''' These events are raised only from brMainMenu_ItemClick, and each is handled by one method
    ''' below through its Handles clause.
    ''' </summary>
    Private Event mnuNew()
    Private Event CtrlQ()
    Private Event CtrlS()
    Private Event mnudelete()
    Private Event CtrlH()
    Private Event CtrlW()
    Private Event CtrlF()

    ''' <summary>
    ''' The wait form turned on here is turned off at the end of the Load handler, LD_DatabaseLogic.
    ''' </summary>
    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        WaitForm.Instance(, Me) = True
    End Sub

    ''' <summary>
    ''' Opens the common browse list over the same query that fills the branch grid, then loads the
    ''' chosen branch through LD_ReplaceBindingArray. An empty return string means nothing was
    ''' chosen. The mnuReset toolbar item reaches this method.
    ''' </summary>
    Private Sub findGetLdContractorBranch() Handles Me.CtrlH
        Dim objBrowseNew As New FrmCommonBrowse
        Dim pcSQL As String = ""
        pcSQL = objclsLdmasterdetails.getLDCtclBranch(clsAppVariables.GlComNum, gCintONe,
                                                        "", "", gstrdatabasename)


        With objBrowseNew
            .pcBrowseInputString = "Contractor Branch Code,Contractor Branch Name"
            .pcBrowFormCap = Me.Text
            .Width = 400
            .pcBrowseoption = "2B"
            .grvwBrowse.OptionsView.ColumnAutoWidth = False
            .pcBrowQuery = pcSQL
            .grvwBrowse.OptionsView.ShowAutoFilterRow = True
            .StartPosition = FormStartPosition.Manual
            .Location = New System.Drawing.Point(200, 200)
            .mbmultivalue = True
            Dim findResult As DialogResult = .ShowDialog(Me)
            If .pcBrowRetString = String.Empty Then
                Exit Sub
            End If
            ' The return string is split on "|": part 0 is the branch code and part 1 is its name.
            Dim resArr() As String = Split(objBrowseNew.pcBrowRetString, "|")

            If (resArr.Count > 0) Then
                LD_ReplaceBindingArray(resArr(0), resArr(1))
            End If

        End With

    End Sub
    ''' <summary>
    ''' Runs the common search over the branch query and loads the chosen branch. The mnuSearch
    ''' toolbar item reaches this method.
    ''' </summary>
    Private Sub findSearch() Handles Me.CtrlF
        Dim localSearch As New frmCommonSearch
        Dim pcSQL As String = ""
        pcSQL = ""

        pcSQL = objclsLdmasterdetails.getLDCtclBranch(clsAppVariables.GlComNum, gCintONe,
                                                        "", "", gstrdatabasename)


        clsAppVariables.gstrWhereString = ""
        Dim resArr() As String

        ' For Oracle, the query text is decrypted with DBConstants.Delimeter and only the text
        ' before the first DBTypes.fromstmt marker is kept. Other databases pass the query on as
        ' returned.
        If (clsAppVariables.gstrdatabasename = DBTypes.ORACLE) Then
            pcSQL = CommonCryptoEngine.DecryptSql(pcSQL, DBConstants.Delimeter)
            resArr = Split(pcSQL, DBTypes.fromstmt)

            pcSQL = resArr(0)

        End If
        With localSearch

            .pcSearchFormCap = gProjectName & "  -  " & Me.Text
            .StartPosition = FormStartPosition.CenterParent

            .SearchSQL = pcSQL
            .OrderBy = "2B"
            .SearchFiledsList = "Contractor Branch Code,Contractor Branch Name,Admin Group Code"
            .GridColumnNames = "CTCLBCODE,CTCLBDESC,ADMGRCODE"

        End With


        localSearch.grvwSearch.OptionsView.ShowAutoFilterRow = True
        localSearch.ShowDialog(Me)
        If localSearch.pcSearchRetString = "" Then
            Exit Sub
        End If

        Dim retArr() As String
        ' The search result's fields are separated by "|". The first two, trimmed, are the branch
        ' code and the branch name.
        retArr = Split(localSearch.pcSearchRetString, "|", -1, CompareMethod.Text)
        LD_ReplaceBindingArray(retArr(0).Trim, retArr(1).Trim)
    End Sub
    ''' <summary>
    ''' Sets up the toolbar, loads the branch list and shows its first branch. It then leaves the
    ''' controls read-only in display mode.
    ''' </summary>
    Private Sub LD_DatabaseLogic() Handles Me.Load
        Try
            Me.Top = 0
            Me.Left = 0

            Call objLDCF.LD_DisableCloseButton(Me.Handle)

            Dim lcWhereClause As String = ""
            Dim larrToolBarColl As New ArrayList
            ' The same strings are compared with e.Item.Name in brMainMenu_ItemClick.
            larrToolBarColl.Add("mnuNew")
            larrToolBarColl.Add("mnuSearch")
            larrToolBarColl.Add("mnuReset")
            larrToolBarColl.Add("mnuSave")
            larrToolBarColl.Add("mnudelete")
            larrToolBarColl.Add("mnugrftrd")
            larrToolBarColl.Add("mnuHelp")
            lodtoolbar.LD_ToolBar(Me, Me.brMainMenu, Me.Bar1, larrToolBarColl)

            FillCtclBranchGrid()

            ' With no branches, both the first-row load and the grid binding are skipped, so the
            ' branch grid stays unbound.
            If llDatatable.Rows.Count > 0 Then
                LD_ReplaceBindingArray(llDatatable.Rows(0).Item(0).ToString, llDatatable.Rows(0).Item(1).ToString)
                DisplayCtclBranchDetail()
            End If
            objLDCF.LD_EnableChange(Me, False)
            ' Items tagged with the display-mode value are disabled and all others are enabled.
            ' Each item's hint is set to its tag.
            For Each Item In brMainMenu.Items

                If Item.Tag = mnumode.DisplayMode Then
                    Item.Enabled = False
                Else
                    Item.Enabled = True
                End If

                Item.Hint = Item.Tag

            Next
            ' Add the Custom Values of the Items 
            With RepositoryItemCheckEdit1
                ' The firm tick box stores 1 when ticked and 0 when unticked or grayed, and save
                ' and delete test for exactly 1. A null cell shows as grayed.
                .ValueChecked = 1D
                .ValueUnchecked = 0D
                .ValueGrayed = 0D
                .NullStyle = StyleIndeterminate.Grayed
                .NullText = 0D
                .CheckStyle = CheckStyles.Standard
            End With


            WaitForm.Instance() = False
        Catch ex As Exception
            Call clsError.Handler(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Enters add mode only when LD_FunctionCheck allows it, given an empty table name and key
    ''' field. It clears and unlocks the controls and unticks every firm, so the user starts with no
    ''' assignments.
    ''' </summary>
    Private Sub mnuNew_ItemClick() Handles Me.mnuNew
        'Declare variables
        Dim lcTableName As String
        Dim lcKeyField As String


        Try
            lcTableName = ""
            lcKeyField = ""

            If Not LD_FunctionCheck(lcTableName, lcKeyField) Then
                Exit Sub
            End If

            Call objLDCF.LD_ClearControls(Me)
            Call objLDCF.LD_EnableChange(Me, True)
            Call lodtoolbar.LD_EnableDisableToolBar(Me.brMainMenu, mnumode.AddMode)
            grvwFirmDetails.OptionsBehavior.Editable = True
            ' Writes 0 to CHARONPA in each row; a firm grid of 3 rows gets 3 writes and ends with
            ' no firm ticked.
            For i As Integer = 0 To grvwFirmDetails.RowCount - 1
                grvwFirmDetails.SetRowCellValue(i, "CHARONPA", 0)
            Next

            ' Items tagged mnudelete are disabled while in add mode.
            For Each Item In brMainMenu.Items
                If Item.Tag = "mnudelete" Then
                    Item.Enabled = False
                End If


            Next

            ' Marks the following saves as new; see pcflag.
            pcflag = "N"

            ctxtctclbranch.Focus()
        Catch ex As Exception
            Call clsError.Handler(ex, Me)
        End Try

    End Sub
    ''' <summary>
    ''' Requires a branch code and at least one ticked firm, then asks for confirmation. It calls
    ''' LD_SP_SAVECTCLBNASSIG for each ticked firm and stops at the first status that does not start
    ''' with gCintTwo.
    ''' </summary>
    Private Sub mnuSave_ItemClick() Handles Me.CtrlS
        Try
            If ctxtctclbranch.Text = "" Then
                XtraMessageBox.Show("Contractor Branch is mandatory.", MsgBoxHeader & Me.Text)
                ctxtctclbranch.Focus()
                Exit Sub
            End If

            ' Closing and validating the active editor writes a pending tick into its row, so the
            ' CHARONPA reads below see the user's last click.
            grvwFirmDetails.CloseEditor()
            grvwFirmDetails.ValidateEditor()
            Dim bydocstatus As Integer = 0
            Dim lcNewCode As String
            Dim lcResponse As String
            If grvwFirmDetails.RowCount > 0 Then
                For index = 0 To grvwFirmDetails.RowCount - 1
                    ' Only the presence of one ticked row matters, so the loop stops at the first
                    ' one it finds.
                    If grvwFirmDetails.GetRowCellValue(index, "CHARONPA") = 1 Then
                        bydocstatus = 1
                        Exit For
                    End If
                Next

            End If
            If bydocstatus = 0 Then
                Dim result As DialogResult = XtraMessageBox.Show("Firm is mandatory.", Me.Text)
                Exit Sub
            End If
            lcNewCode = ""
            ' CStr of the DialogResult gives its number, and the comparison with MsgBoxResult.Yes
            ' is numeric; both Yes values are 6.
            lcResponse = CStr(XtraMessageBox.Show(clsMessage.MSG_SAVE_QUES, MsgBoxHeader & Me.Text, System.Windows.Forms.MessageBoxButtons.YesNo))
            If lcResponse = MsgBoxResult.Yes Then
                Me.Cursor = Cursors.WaitCursor
                Dim firmslect As String = ""
                Dim lcSaveStatus As String = ""
                Dim arrResStatus() As String
                If grvwFirmDetails.RowCount > 0 Then
                    For intdetails = 0 To grvwFirmDetails.RowCount - 1

                        If grvwFirmDetails.GetRowCellValue(intdetails, "CHARONPA") = 1 Then
                            ' The CVORNM of the ticked row is the firm code sent as
                            ' PU_STR_CONTIGCODE.
                            firmslect = grvwFirmDetails.GetRowCellValue(intdetails, "CVORNM").ToString
                            'insert firm wise
                            Dim llCollection As New ArrayList
                            With llCollection
                                ' The first entry goes ahead of the named parameters; the entries
                                ' after it pair a parameter name with its value.
                                .Add("LD_SP_nsIODML;1")
                                .Add("PU_STR_NEWFLAG" & gCstampa & pcflag)
                                .Add("PU_STR_CONTIGCODE" & gCstampa & firmslect)
                                .Add("PU_STR_CTCLBCODE" & gCstampa & ctxtctclbranch.Text)
                                .Add("PU_STR_ADMGRCODE|" & ctxtAdminGroupCode.Text)
                            End With
                            ' Makes one call per ticked firm. With firms A and B ticked, if A's
                            ' status does not start with gCintTwo, B is never sent.
                            lcSaveStatus = LDPUCCNVCA("LD_SP_SAVECTCLBNASSIG", llCollection, clsAppVariables.gStrConnString, gCstrnew, gstrConnDetails(0), 1)
                            If Not lcSaveStatus.Substring(0, 2) = gCintTwo Then Exit For
                        End If
                    Next
                    ' The loop stops at the first failed firm, so this check sees that failure or
                    ' else the last call's result. Its first two characters are the status code compared
                    ' with gCintTwo, and the message starts at index 2.
                    arrResStatus = Split(lcSaveStatus, gCstampb)
                    If Not lcSaveStatus.Substring(0, 2) = gCintTwo Then
                        Dim AX As DialogResult = XtraMessageBox.Show(arrResStatus(0).Substring(2), MsgBoxHeader & Me.Text, MessageBoxButtons.OK)
                        Me.Cursor = Cursors.Arrow
                        Exit Sub
                    Else
                        Dim Ax As DialogResult = XtraMessageBox.Show(lcSaveStatus.Substring(2), MsgBoxHeader & Me.Text, MessageBoxButtons.OK)
                        ' After success, the list is re-read and its first branch is shown, not
                        ' necessarily the branch just saved.
                        FillCtclBranchGrid()
                        LD_ReplaceBindingArray(llDatatable.Rows(0).Item(0).ToString, llDatatable.Rows(0).Item(1).ToString)
                        DisplayCtclBranchDetail()
                        Me.Cursor = Cursors.Arrow
                        ' Returns the toolbar to display mode, locks the controls and makes both
                        ' grids read-only.
                        Call lodtoolbar.LD_EnableDisableToolBar(Me.brMainMenu, mnumode.DisplayMode)
                        Call objLDCF.LD_EnableChange(Me, False)
                        grvwFirmDetails.OptionsBehavior.Editable = False
                        grvwCtclBranch.OptionsBehavior.Editable = False
                    End If
                End If
            End If

        Catch ex As Exception
            Call clsError.Handler(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Removes the shown branch's assignment to each ticked firm through the same stored procedure
    ''' as save, sending an empty NEWFLAG and no admin group parameter. LD_FunctionCheck gets the
    ''' table and key-field constants first and can stop the delete.
    ''' </summary>
    Private Sub mndelete_ItemClick() Handles Me.mnudelete
        Try
            Dim firmslect As String = ""
            Dim lcTable_name As String = gCstrldcttablename
            Dim lcKey_Field As String = gCstrldcfirmnum
            Dim lcNewCode As String
            If Not LD_FunctionCheck(lcTable_name, lcKey_Field) Then
                Exit Sub
            End If

            lcNewCode = ""
            Dim lcResponse As String = CStr(XtraMessageBox.Show(clsMessage.MSG_DEL_QUES, MsgBoxHeader & Me.Text, System.Windows.Forms.MessageBoxButtons.YesNo))

            If lcResponse = MsgBoxResult.Yes Then
                Me.Cursor = Cursors.WaitCursor
                Dim lcSaveStatus As String = ""
                ' An empty pcflag marks these calls as deletes, and it stays empty until New sets
                ' it to "N" again.
                pcflag = ""
                If grvwFirmDetails.RowCount > 0 Then
                    For intdetails = 0 To grvwFirmDetails.RowCount - 1
                        If grvwFirmDetails.GetRowCellValue(intdetails, "CHARONPA") = 1 Then
                            firmslect = grvwFirmDetails.GetRowCellValue(intdetails, "CVORNM").ToString
                            'insert firm wise
                            Dim llCollection As New ArrayList
                            With llCollection
                                .Add("LD_SP_nsIODML;1")
                                .Add("PU_STR_NEWFLAG" & gCstampa & pcflag)
                                .Add("PU_STR_CONTIGCODE" & gCstampa & firmslect)
                                .Add("PU_STR_CTCLBCODE" & gCstampa & ctxtctclbranch.Text)
                            End With
                            lcSaveStatus = LDPUCCNVCA("LD_SP_SAVECTCLBNASSIG", llCollection, clsAppVariables.gStrConnString, gCstrnew, gstrConnDetails(0), 1)
                            If Not lcSaveStatus.Substring(0, 2) = gCintTwo Then Exit For
                        End If
                    Next

                    ' With no ticked firm no call is made and lcSaveStatus stays empty, so the
                    ' cursor is restored and the delete stops before the status is read.
                    If lcSaveStatus = "" Then
                        Me.Cursor = Cursors.Arrow
                        Exit Sub
                    End If
                    Dim arrResStatus() As String
                    arrResStatus = Split(lcSaveStatus, gCstampb)
                    If Not lcSaveStatus.Substring(0, 2) = gCintTwo Then
                        Dim AX As DialogResult = XtraMessageBox.Show(arrResStatus(0).Substring(2), MsgBoxHeader & Me.Text, MessageBoxButtons.OK)
                        Me.Cursor = Cursors.Arrow
                        Exit Sub
                    Else
                        Dim Ax As DialogResult = XtraMessageBox.Show(lcSaveStatus.Substring(2), MsgBoxHeader & Me.Text, MessageBoxButtons.OK)
                        FillCtclBranchGrid()

                        ' Unlike save, the first-row reload is skipped when the re-read list comes
                        ' back empty.
                        If llDatatable.Rows.Count > 0 Then
                            LD_ReplaceBindingArray(llDatatable.Rows(0).Item(0).ToString, llDatatable.Rows(0).Item(1).ToString)
                            DisplayCtclBranchDetail()
                        End If
                        Me.Cursor = Cursors.Arrow
                        Call lodtoolbar.LD_EnableDisableToolBar(Me.brMainMenu, mnumode.DisplayMode)
                        Call objLDCF.LD_EnableChange(Me, False)
                        grvwFirmDetails.OptionsBehavior.Editable = False
                        grvwCtclBranch.OptionsBehavior.Editable = False
                    End If
                Else
                    ' When the firm grid has no rows at all, only the cursor is restored.
                    Me.Cursor = Cursors.Arrow
                End If
            Else
                Exit Sub
            End If
        Catch ex As Exception
            Call clsError.Handler(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Routes clicks by item name. mnuNew raises mnuNew (new), mnugrftrd raises mnudelete (delete),
    ''' mnudelete raises CtrlQ (close), mnuSearch raises CtrlF (search), mnuReset raises CtrlH
    ''' (browse) and mnuHelp raises CtrlW (column chooser). An item whose name equals the
    ''' mnumode.DisplayMode value raises CtrlS (save), and any other name does nothing.
    ''' </summary>
    Private Sub brMainMenu_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles brMainMenu.ItemClick
        Try
            If e.Item.Name = "mnuNew" Then

                RaiseEvent mnuNew()

            ElseIf e.Item.Name = mnumode.DisplayMode Then

                RaiseEvent CtrlS()

            ElseIf e.Item.Name = "mnugrftrd" Then

                RaiseEvent mnudelete()

            ElseIf e.Item.Name = "mnudelete" Then

                RaiseEvent CtrlQ()

            ElseIf e.Item.Name = "mnuSearch" Then

                RaiseEvent CtrlF()

            ElseIf e.Item.Name = "mnuReset" Then

                RaiseEvent CtrlH()

            ElseIf e.Item.Name = "mnuHelp" Then

                RaiseEvent CtrlW()

            End If

        Catch ex As Exception
            Call clsError.Handler(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Re-reads the full branch list into llDatatable. The status from LD_DataTable means success
    ''' when its trimmed first two characters equal gCintTwo; otherwise the text from index 2 on is
    ''' shown. This method does not rebind the grid; DisplayCtclBranchDetail does that.
    ''' </summary>
    Private Sub FillCtclBranchGrid()
        Try

            Dim pcSqlString As String = ""
            Dim lcErrMsg As String = ""
            Dim strQuery1 As String = ""

            pcSqlString = ""

            pcSqlString = objclsLdmasterdetails.getLDCtclBranch(clsAppVariables.GlComNum, gCintONe,
                                                        "", "", gstrdatabasename)


            llDatatable = ds.LD_DataTable(pcSqlString, clsAppVariables.gStrConnString, gCstrnew, gstrConnDetails(0), lcErrMsg, Nothing, gstrdatabasename)

            If Not lcErrMsg.Trim.Substring(0, 2) = gCintTwo Then
                Dim result As DialogResult = XtraMessageBox.Show(lcErrMsg.Substring(2), MsgBoxHeader & Me.Text, MessageBoxButtons.OK)
                Exit Sub
            End If


        Catch ex As Exception
            Call clsError.Handler(ex, Me)

        End Try

    End Sub
    ''' <summary>
    ''' Loads one branch from its code and name. It fills the code and admin group boxes from the
    ''' first matching row, rebinds the firm grid to the full firm list, then ticks every firm named
    ''' in the CVORNM column of the branch rows.
    ''' </summary>
    Private Sub LD_ReplaceBindingArray(ByVal pcparamtercode As String, ByVal pcparamterdesc As String)
        Try
            Dim dtbtype As New DataTable
            Dim pcSQLString As String = ""
            Dim pcErrorStatus As String = ""
            ' The code box is cleared first, so it stays empty when no row matches.
            ctxtctclbranch.Text = ""
            pcSQLString = ""
            pcSQLString = objclsLdmasterdetails.getLDCtclBranch(clsAppVariables.GlComNum, gCintONe,
                                                        pcparamtercode, pcparamterdesc, gstrdatabasename)

            dtbtype = LD_DataProvider(pcSQLString, clsAppVariables.gstrdatabasename)
            If Not dtbtype Is Nothing Then
                If dtbtype.Rows.Count > 0 Then
                    ctxtctclbranch.Text = dtbtype.Rows(0)("CTCLBCODE").ToString.Trim
                    ctxtAdminGroupCode.Text = dtbtype.Rows(0)("ADMGRCODE").ToString.Trim
                End If
            End If
            ''Firm Details
            Dim dtbFirm As New DataTable
            pcSQLString = ""
            pcSQLString = objclsLdmasterdetails.getALLFirmnumber(clsAppVariables.GlComNum, gCintThree, gstrdatabasename)
            dtbFirm = LD_DataProvider(pcSQLString, clsAppVariables.gstrdatabasename)
            If Not dtbFirm Is Nothing Then
                If dtbFirm.Rows.Count > 0 Then
                    ' Rebinding to a newly queried firm table drops any ticks that were not saved.
                    grConFirm.DataSource = dtbFirm.DefaultView
                    ' Column 0 is shown through the tick box editor that uses the 1 and 0 values
                    ' set on load.
                    grvwFirmDetails.Columns(0).ColumnEdit = RepositoryItemCheckEdit1
                    If Not (pcparamterdesc Is Nothing) And ctxtctclbranch.Text = "" Then

                        For index = 0 To dtbtype.Rows.Count - 1
                            Dim existingRow As Integer = grvwFirmDetails.LocateByValue(0, grvwFirmDetails.Columns(1), dtbtype.Rows(index)("CVORNM").ToString)
                            If existingRow >= 0 Then
                                With grvwFirmDetails
                                    .OptionsBehavior.Editable = True
                                    .SetRowCellValue(existingRow, grvwFirmDetails.Columns("CHARONPA"), 1)
                                    .SetRowCellValue(existingRow, grvwFirmDetails.Columns("CHARPRIM"), "0")
                                    .OptionsBehavior.Editable = False
                                End With

                            End If
                        Next
                    End If

                    ' Each branch row names one firm in CVORNM, which is looked up in firm grid
                    ' column 1. If the rows carry F1 and F2 but only F1 is in the firm list, only
                    ' F1's row gets CHARONPA 1 and CHARPRIM "0"; LocateByValue returns a negative
                    ' handle when nothing matches.
                    For index = 0 To dtbtype.Rows.Count - 1
                        Dim existingRow As Integer = grvwFirmDetails.LocateByValue(0, grvwFirmDetails.Columns(1), dtbtype.Rows(index)("CVORNM").ToString)
                        If existingRow >= 0 Then
                            With grvwFirmDetails
                                ' Editing is switched on for the two writes and switched off right
                                ' after, whatever it was before.
                                .OptionsBehavior.Editable = True
                                .SetRowCellValue(existingRow, grvwFirmDetails.Columns("CHARONPA"), 1)
                                .SetRowCellValue(existingRow, grvwFirmDetails.Columns("CHARPRIM"), "0")
                                .OptionsBehavior.Editable = False
                            End With

                        End If
                    Next
                End If
            End If
        Catch ex As Exception
            Call clsError.Handler(ex, Me)
        End Try


    End Sub
    ''' <summary>
    ''' Binds the default view of llDatatable to the branch grid and sets the captions and widths of
    ''' its first two columns. It needs FillCtclBranchGrid to have run and the query to return at
    ''' least two columns.
    ''' </summary>
    Private Sub DisplayCtclBranchDetail()
        Try
            grConCtclBranch.DataSource = llDatatable.DefaultView
            With grvwCtclBranch
                .ColumnPanelRowHeight = 30
                .Columns(1).Caption = "Firm Name"
                .Columns(1).Width = 179
                .Columns(0).Caption = "Branch Code"
                .Columns(0).Width = 95
            End With
        Catch ex As Exception
            Call clsError.Handler(ex, Me)
        End Try
    End Sub


    ''' <summary>
    ''' GetFocusedDataSourceRowIndex gives the position in the bound DefaultView, not the grid's row
    ''' handle. Sorting the grid therefore still maps to the right llDatatable row as long as the
    ''' view itself has no sort or filter. A negative value means no data row is focused.
    ''' </summary>
    Private Sub grvwCtclBranch_FocusedRowChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles grvwCtclBranch.FocusedRowChanged
        Try
            Dim idx As Integer = grvwCtclBranch.GetFocusedDataSourceRowIndex
            If idx >= 0 Then
                LD_ReplaceBindingArray(llDatatable.Rows(idx).Item(0).ToString, llDatatable.Rows(idx).Item(1).ToString)
            End If
        Catch ex As Exception
            Call clsError.Handler(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Each typed character is checked against the rule named in the control's Properties.Tag. A
    ''' rejected key is replaced with Chr(0), so nothing is typed.
    ''' </summary>
    Private Sub ctxtctclbranch_KeyPress(sender As System.Object, e As System.Windows.Forms.KeyPressEventArgs) Handles ctxtctclbranch.KeyPress
        Try
            Dim objValidate As New clsValidate.CustomValidationRule
            Dim valid As Boolean = objValidate.Validate(sender, e.KeyChar, sender.Properties.Tag, "", False)

            If Not valid Then
                e.KeyChar = Chr(0)
            End If
        Catch ex As Exception
            Call clsError.Handler(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' After confirmation, re-enables five items on the main menu form, releases the helper
    ''' objects, closes this form and calls openForm. Answering No leaves the form as it is.
    ''' </summary>
    Private Sub findClose() Handles Me.CtrlQ
        Try
            If XtraMessageBox.Show(clsMessage.MSG_CLOSE_MSG, MsgBoxHeader & Me.Text, System.Windows.Forms.MessageBoxButtons.YesNo) = System.Windows.Forms.DialogResult.Yes Then

                LDclosecheck = True
                With frmMenu
                    .mnucompparameter.Enabled = True
                    .mnCompany.Enabled = True
                    .mnumandatory.Enabled = True
                    .mnuResetDisplay.Enabled = True
                    .mnuctclbranchcode.Enabled = True
                End With

                objLDCF = Nothing
                ds = Nothing
                lodtoolbar = Nothing
                Me.Close()
                openForm()
            End If
        Catch ex As Exception
            Call clsError.Handler(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Returns the form to display mode as the Load handler does: it clears and locks the controls,
    ''' re-enables the toolbar items except those tagged for display mode, reloads the list and
    ''' shows the first branch. pcflag is left unchanged.
    ''' </summary>
    Private Sub ctxtctclbranch_Reset()
        Try
            Call objLDCF.LD_ClearControls(Me)
            Call objLDCF.LD_EnableChange(Me, False)

            For Each Item In brMainMenu.Items

                If Item.Tag = mnumode.DisplayMode Then
                    Item.Enabled = False
                Else
                    Item.Enabled = True
                End If


            Next

            FillCtclBranchGrid()

            If llDatatable.Rows.Count > 0 Then
                LD_ReplaceBindingArray(llDatatable.Rows(0).Item(0).ToString, llDatatable.Rows(0).Item(1).ToString)
                DisplayCtclBranchDetail()
            End If
            grvwCtclBranch.OptionsBehavior.Editable = False


            Me.Cursor = Cursors.Arrow
        Catch ex As Exception
            Call clsError.Handler(ex, Me)
        End Try
    End Sub

    Private Sub FrmLdCtclBranch_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Try
            ' Escape asks for confirmation before discarding the current work and resetting; F1
            ' opens this form's help topic.
            If e.KeyCode = Keys.Escape Then
                If XtraMessageBox.Show(clsMessage.MSG_CNCLCRNTTRNSCTION, MsgBoxHeader & Me.Text, System.Windows.Forms.MessageBoxButtons.YesNo) = System.Windows.Forms.DialogResult.Yes Then
                    ctxtctclbranch_Reset()
                End If
            End If
            If e.KeyCode = Keys.F1 Then
                Help.ShowHelp(Me, Application.StartupPath & HelpLocation, HelpNavigator.TopicId, "FrmLdCtclBranch")
            End If
        Catch ex As Exception
            Call clsError.Handler(ex, Me)
        End Try
    End Sub

    Private Sub ctxtctclbranch_KeyDown(sender As Object, e As KeyEventArgs) Handles ctxtctclbranch.KeyDown
        ' F1 pressed in the branch box opens the same help topic as the form.
        If e.KeyCode = Keys.F1 Then
            Help.ShowHelp(Me, Application.StartupPath & HelpLocation, HelpNavigator.TopicId, "FrmLdCtclBranch")
        End If
    End Sub

    ''' <summary>
    ''' Opens the column chooser for the branch grid; the mnuHelp toolbar item reaches it through
    ''' CtrlW.
    ''' </summary>
    Private Sub findfirm() Handles Me.CtrlW
        LD_ColumnChooser(grvwCtclBranch, Me, True, Nothing, Nothing, False, False, False)
    End Sub
End Class
