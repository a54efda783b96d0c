' Maintains derivatives MVM margin records, each keyed by firm, exchange code and scrip code. On
' load it fills the firm, exchange and security-code lookups, then loads every margin row into a
' navigator and a summary grid, and shows the first record's details and its firms. Navigator
' buttons and focus changes in the summary grid both go through DisplayRecord and
' GetFirmNumberGrid, passing the chosen row's firm, exchange and scrip. The module-level mCucat
' mode ("I", "U", "R", "D") decides which filters apply and whether grid navigation may overwrite
' the fields. Option Compare Text makes this file's string comparisons case-insensitive, including
' the toolbar item names and the security-code lookup.
Option Compare Text

Partial Public Class FrmBravaNixsMVMMarginMaster
    Inherits DevExpress.XtraEditors.XtraForm

#Region "Data Declaration"
    ''' <summary>
    ''' The toolbar helper is kept for the form's lifetime so RefreshData can change the enabled
    ''' buttons later.
    ''' </summary>
    Private moLdToolBar As New LDToolBar
    Private moLDCommonFunction As New LDcommonFunctions
    ''' <summary>
    ''' Holds every margin row. The navigator binds to it, and load, refresh and navigation read
    ''' firm, exchange and scrip from it by the column names "cfirmnumber", "Code" and "ScripCode".
    ''' </summary>
    Dim modtDatanavigator As New DataTable
    ''' <summary>
    ''' All firms with a "Select" flag. GetFirmNumberGrid rebuilds it and ticks the firms that hold
    ''' the current record.
    ''' </summary>
    Dim moAllFirm As New DataTable
    ''' <summary>
    ''' Security codes and names cached by getSecurityCode; leSecurityCode_Leave searches it to fill
    ''' the security name.
    ''' </summary>
    Dim modtSecurityCode As New DataTable
    ''' <summary>
    ''' Firms that hold a margin row for the current exchange and scrip. The Delete path rebinds the
    ''' firm grid to this table.
    ''' </summary>
    Dim moDTFirmNumber As New DataTable
#End Region

    ''' <summary>
    ''' The wait form is shown before InitializeComponent. The Load handler hides it on both its
    ''' success and its error paths.
    ''' </summary>
    Public Sub New()

        ' This call is required by the designer.
        WaitForm.Instance("Loading...", Me) = True
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

#Region "FetchData"
    ''Purpose: This function shows All firm Number 
    ''Arguments: None
    ''Date:19 sept 2016
    Private Sub GetAllFirmNumber()
        Dim lcQuery, lcErrstr As String
        Try
            lcQuery = ""
            lcErrstr = ""
            ' Every firm starts with Select = 0, so all firms show unchecked in grConFirm until
            ' GetFirmNumberGrid ticks some.
            lcQuery = "select 0 as ""Select"",Firm.cuserfirmcode as ""FirmNumber"" ,firm.cfirmname as ""Firm"" from tblfirmcreation@cmldlink Firm"
            moAllFirm = ModDataCall.LD_DataTable(lcQuery, gcUserId, gcUserPass, gcDataString(0), lcErrstr)
            grConFirm.DataSource = moAllFirm
            With chkCmbFirm
                ' The same query runs a second time, so the checked combo gets its own table.
                ' Ticks in moAllFirm do not touch it. The combo shows firm names, while its
                ' EditValue carries firm numbers.
                .Properties.DataSource = ModDataCall.LD_DataTable(lcQuery, gcUserId, gcUserPass, gcDataString(0), lcErrstr)
                .Properties.DisplayMember = "Firm"
                .Properties.ValueMember = "FirmNumber"
            End With
        Catch ex As Exception
            Call CatchOperations(ex, Me)
        End Try
    End Sub

    ''Purpose: This function shows All exchange Number 
    ''Arguments: None
    ''Date:19 sept 2016
    Private Sub GetExchange()
        Dim lcQuery, lcErrstr As String
        Try
            lcQuery = ""
            lcErrstr = ""
            lcQuery = "select distinct allexch.code as ""Code"" from ldbo.allexch@cmldlink "
            ' With no firm chosen, all exchanges are listed. Otherwise the EditValue is used as
            ' one value, with quotes doubled (O'N becomes O''N).
            If chkCmbFirm.Text <> "" Then
                lcQuery = lcQuery & " where allexch.firmnumber='" & Replace(CStr(chkCmbFirm.EditValue), "'", "''") & "'"
            End If
            With leexchange
                .Properties.DataSource = ModDataCall.LD_DataTable(lcQuery, gcUserId, gcUserPass, gcDataString(0), lcErrstr)
                .Properties.DisplayMember = "Code"
                .Properties.ValueMember = "Code"
            End With
        Catch ex As Exception
            Call CatchOperations(ex, Me)
        End Try
    End Sub

    ''Purpose: This function shows All security code
    ''Arguments: None
    ''Date:19 sept 2016
    Private Sub getSecurityCode()
        Dim lcQuery, lcErrstr As String
        Try
            lcQuery = ""
            lcErrstr = ""
            lcQuery = " select distinct company.oowncode as ""SecurityCode"",company.fibsacct as ""SecurityName"" from company@cmldlink "
            If chkCmbFirm.Text <> "" Then
                ' In insert mode the checked combo may hold several firm numbers, joined by ", ".
                ' For example "F1, F2" becomes ('F1','F2'). In any other mode the filter uses
                ' mcFirm, the firm last loaded by DisplayRecord.
                If mCucat = "I" Then
                    lcQuery = lcQuery & " where company.firmnumber in "
                    lcQuery = lcQuery & String.Format("('{0}')", chkCmbFirm.EditValue.ToString().Replace("'", "''").Replace(", ", "','"))
                Else
                    lcQuery = lcQuery & " where company.firmnumber='" & Replace(mcFirm, "'", "''") & "' "
                End If
            End If

            ' The cached copy feeds the Leave lookup. The editor is bound to a second, separately
            ' fetched table.
            modtSecurityCode = ModDataCall.LD_DataTable(lcQuery, gcUserId, gcUserPass, gcDataString(0), lcErrstr)
            With leSecurityCode
                .Properties.DataSource = ModDataCall.LD_DataTable(lcQuery, gcUserId, gcUserPass, gcDataString(0), lcErrstr)
                .Properties.DisplayMember = "SecurityCode"
                .Properties.ValueMember = "SecurityCode"
            End With
        Catch ex As Exception
            Call CatchOperations(ex, Me)
        End Try
    End Sub

#End Region

#Region "Fill DataNavigator and GRID"
    Private Sub FillDataNavigator()
        Try
            Dim lcQuery As String = ""
            Dim lcErrstr As String = ""
            ' Only the firm column keeps its raw name. Callers depend on the exact keys
            ' "cfirmnumber", "Code" and "ScripCode".
            lcQuery = "select tblderivativesmvmmargin.cfirmnumber,tblderivativesmvmmargin.cexchcode as ""Code"",tblderivativesmvmmargin.cscripcode as ""ScripCode"",tblderivativesmvmmargin.ddtoftran as ""DateOfTran"" from ldbo.tblderivativesmvmmargin@cmldlink"
            modtDatanavigator = ModDataCall.LD_DataTable(lcQuery, gcUserId, gcUserPass, gcDataString(0), lcErrstr)
            dnFillDisplay.DataSource = modtDatanavigator
        Catch ex As Exception
            Call CatchOperations(ex, Me)
        End Try
    End Sub

    Private Sub FillAllDataGrid()
        Try
            Dim lcQuery As String = ""
            Dim lcErrstr As String = ""
            ' The inner join with company on firm and scrip leaves out margin rows that have no
            ' matching company row. Those rows still appear in the navigator, whose query has no
            ' join.
            lcQuery = " select tblderivativesmvmmargin.cfirmnumber as ""Firm"", tblderivativesmvmmargin.cexchcode as ""ExCode"", tblderivativesmvmmargin.cscripcode as ""ScripCode"", company.fibsacct as ""SecurityName"", tblderivativesmvmmargin.ddtoftran as ""DateOfTran"", tblderivativesmvmmargin.nmvmmargin as ""Margin"" from ldbo.tblderivativesmvmmargin@cmldlink,company@cmldlink where tblderivativesmvmmargin.cfirmnumber = company.firmnumber  and tblderivativesmvmmargin.cscripcode=company.oowncode "
            grConAllData.DataSource = ModDataCall.LD_DataTable(lcQuery, gcUserId, gcUserPass, gcDataString(0), lcErrstr)
        Catch ex As Exception
            Call CatchOperations(ex, Me)
        End Try
    End Sub

#End Region

    Private Sub GetFirmNumberGrid(ByVal ExchangeCode As String, ByVal ScripCode As String, Optional ByVal Firm As String = Nothing)
        Dim lcQuery, lcErrstr As String
        Try
            lcQuery = ""
            lcErrstr = ""
            ' The full firm list is reloaded unchecked on every call, which clears ticks left from
            ' the previous record before the new ones are applied.
            lcQuery = "select 0 as ""Select"",Firm.cuserfirmcode as ""FirmNumber"" ,firm.cfirmname as ""Firm"" from tblfirmcreation@cmldlink Firm"
            moAllFirm = ModDataCall.LD_DataTable(lcQuery, gcUserId, gcUserPass, gcDataString(0), lcErrstr)
            grConFirm.DataSource = moAllFirm
            ' An empty exchange code leaves every firm unchecked and skips the lookup of firms
            ' holding the record.
            If ExchangeCode <> "" Then
                Dim lcString As String = ""
                Dim lcErrStr1 As String = ""
                ' Finds the firms that hold a margin row for this exchange and scrip, with their
                ' names, aliased to the same "Select"/"FirmNumber"/"Firm" shape as moAllFirm.
                lcString = " select distinct 0  as ""Select"", tblderivativesmvmmargin.cfirmnumber  as ""FirmNumber"", tblfirmcreation.cfirmname as ""Firm"" from ldbo.tblderivativesmvmmargin@cmldlink, tblfirmcreation@cmldlink  where tblderivativesmvmmargin.cexchcode= '" & Replace(ExchangeCode, "'", "''") & "' and tblderivativesmvmmargin.cscripcode='" & Replace(ScripCode, "'", "''") & "'  and tblderivativesmvmmargin.CFIRMNUMBER = tblfirmcreation.cuserfirmcode"
                moDTFirmNumber = ModDataCall.LD_DataTable(lcString, gcUserId, gcUserPass, gcDataString(0), lcErrStr1)
                If Not moDTFirmNumber Is Nothing Then
                    If moDTFirmNumber.Rows.Count > 0 Then
                        For lnRow As Integer = 0 To moDTFirmNumber.Rows.Count Step 1
                            ' Maps decimal 1 to checked and 0 to unchecked, and shows null as
                            ' grayed, matching the 0/1 values the queries and the join below put
                            ' in "Select".
                            With RepositoryItemCheckEdit1
                                .ValueChecked = 1D
                                .ValueUnchecked = 0D
                                .ValueGrayed = 0D
                                .NullStyle = DevExpress.XtraEditors.Controls.StyleIndeterminate.Grayed
                                .NullText = 0D
                            End With
                            ' Joins on FirmNumber to find the rows in moAllFirm that belong to
                            ' firms holding the record. For example, with firms F1, F2 and F3 and
                            ' margin rows only for F2, only F2's row gets Select = 1.
                            Dim result = From firm1 As DataRow In moAllFirm.Rows _
                                         Join firm2 In moDTFirmNumber.AsEnumerable() _
                                             On firm1("FirmNumber") Equals firm2("FirmNumber") _
                                         Select firm1
                            For Each r As DataRow In result.ToList()
                                r("Select") = 1
                            Next
                            grConFirm.DataSource = moAllFirm
                            grVwFirm.Columns("Select").ColumnEdit = RepositoryItemCheckEdit1
                        Next
                        ' The combo text is set to the name of the first firm that holds the
                        ' record.
                        chkCmbFirm.Text = moDTFirmNumber.Rows(0)("Firm").ToString.Trim
                    End If
                End If
            End If
        Catch ex As Exception
            Call CatchOperations(ex, Me)
        End Try
    End Sub

#Region "Display Record"
    Private Sub DisplayRecord(ByVal Firm As String, ByVal ExchCode As String, ByVal ScripCode As String)
        Try
            Dim lcQuery As String = ""
            Dim lcErrstr As String = ""

            ' Filters on all three keys and joins company for the security name, so at most the
            ' matching record's details are read.
            lcQuery = " select tblderivativesmvmmargin.cfirmnumber as ""Firm"", tblderivativesmvmmargin.cexchcode as ""ExCode"", tblderivativesmvmmargin.cscripcode as ""ScripCode"", company.fibsacct as ""SecurityName"", tblderivativesmvmmargin.ddtoftran as ""DateOfTran"", tblderivativesmvmmargin.nmvmmargin as ""Margin"", tblderivativesmvmmargin.nadditionallongmargin as ""AddLong"", tblderivativesmvmmargin.nadditionalshortmargin as ""AddShort"", tblderivativesmvmmargin.nspeciallongmargin as ""SpecialLong"", tblderivativesmvmmargin.nspecialshortmargin as ""SpecialShort"" from ldbo.tblderivativesmvmmargin@cmldlink,company@cmldlink where tblderivativesmvmmargin.cfirmnumber = company.firmnumber  and tblderivativesmvmmargin.cscripcode=company.oowncode  and tblderivativesmvmmargin.cfirmnumber='" & Replace(Firm, "'", "''") & "' and tblderivativesmvmmargin.cexchcode ='" & Replace(ExchCode, "'", "''") & "' and tblderivativesmvmmargin.cscripcode ='" & Replace(ScripCode, "'", "''") & "' "
            Dim lcDt As New DataTable
            lcDt = ModDataCall.LD_DataTable(lcQuery, gcUserId, gcUserPass, gcDataString(0), lcErrstr)
            ' When nothing matches, the fields keep the previous record's values.
            If lcDt.Rows.Count > 0 Then
                ' mcFirm is used later by getSecurityCode when not in insert mode.
                mcFirm = lcDt.Rows(0)("Firm").ToString
                leexchange.Text = lcDt.Rows(0)("ExCode").ToString
                leSecurityCode.Text = lcDt.Rows(0)("ScripCode").ToString
                cTxtSecurityName.Text = lcDt.Rows(0)("SecurityName").ToString
                DtApplication.Text = lcDt.Rows(0)("DateOfTran").ToString.Trim
                cTxtMargin.Text = lcDt.Rows(0)("Margin").ToString
                ctxtAddLong.Text = lcDt.Rows(0)("AddLong").ToString
                ctxtAddShort.Text = lcDt.Rows(0)("AddShort").ToString
                ctxtSpecialLong.Text = lcDt.Rows(0)("SpecialLong").ToString
                ctxtSpecialShort.Text = lcDt.Rows(0)("SpecialShort").ToString
            End If
        Catch ex As Exception
            Call CatchOperations(ex, Me)
        End Try
    End Sub
#End Region

#Region "RefreshData"
    ''' <summary>
    ''' Returns the form to browse mode and reloads from the database. Like load, it reads row 0 of
    ''' the navigator table, so an empty table raises an error that CatchOperations handles.
    ''' </summary>
    Private Sub RefreshData()
        Try
            grVwFirm.Columns("Select").OptionsColumn.AllowEdit = False
            dnFillDisplay.Enabled = True
            moLdToolBar.LD_EnableDisableToolBar(LDBarManager, "Save")
            FillDataNavigator()
            FillAllDataGrid()
            GetFirmNumberGrid(modtDatanavigator.Rows(0)("Code").ToString, modtDatanavigator.Rows(0)("ScripCode").ToString)
            DisplayRecord(modtDatanavigator.Rows(0)("cfirmnumber").ToString, modtDatanavigator.Rows(0)("Code").ToString, modtDatanavigator.Rows(0)("ScripCode").ToString)
            ' The mode is set to "R" after the record is shown, so the summary grid's focus
            ' handler is allowed to change the displayed record again.
            mCucat = "R"
            moLDCommonFunction.LD_EnableChange(Me, False)
            grVwFirm.OptionsBehavior.Editable = False

        Catch ex As Exception
            Call CatchOperations(ex, Me)
        End Try
    End Sub
#End Region

#Region "Form Closing & Escape"
    Private Sub FrmBravaNixsMVMMarginMaster_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Try
            ' The close is cancelled unless mbClose is True when the form tries to close.
            If mbClose = False Then e.Cancel = True
        Catch ex As Exception
            Call CatchOperations(ex, Nothing)
        End Try
    End Sub

    Private Sub FrmBravaNixsMVMMarginMaster_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Try
            ' Only a Yes answer refreshes. No and Cancel leave the form as it is.
            If e.KeyCode = Keys.Escape Then
                If DevExpress.XtraEditors.XtraMessageBox.Show("Do you want to refresh this record?", "ZENSATRO -MVM Margin Master", MessageBoxButtons.YesNoCancel) = Windows.Forms.DialogResult.Yes Then
                    RefreshData()
                End If
            End If
        Catch ex As Exception
            Call CatchOperations(ex, Nothing)
        End Try
    End Sub
#End Region

#Region "FrmLoad"
    Private Sub FrmBravaNixsMVMMarginMaster_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Dim arr As New ArrayList
            Me.Top = 0
            Me.Left = 0
            ' Eight toolbar entries are registered. ItemClick later matches the item names "Add",
            ' "Edit", "Delete", "Save", "Excel", "Find", "Browse" and "Exit".
            arr.Add("&Add$0")
            arr.Add("&Edit$1")
            arr.Add("&Delete$2")
            arr.Add("&Save$3")
            arr.Add("Ex&cel$4")
            arr.Add("&Find$5")
            arr.Add("&Browse$6")
            arr.Add("E&xit$7")
            moLdToolBar.LD_ToolBar(Me, LDBarManager, MainBar, arr)
            ' The lookups are filled before the navigator data. getSecurityCode runs here with
            ' whatever mode mCucat holds at that moment.
            GetAllFirmNumber()
            GetExchange()
            getSecurityCode()
            FillDataNavigator()
            FillAllDataGrid()
            ' Shows the first margin row. If the table has no rows, the Catch block still hides
            ' the wait form.
            GetFirmNumberGrid(modtDatanavigator.Rows(0)("Code"), modtDatanavigator.Rows(0)("ScripCode"), modtDatanavigator.Rows(0)("cfirmnumber").ToString)
            DisplayRecord(modtDatanavigator.Rows(0)("cfirmnumber").ToString, modtDatanavigator.Rows(0)("Code"), modtDatanavigator.Rows(0)("ScripCode"))
            moLDCommonFunction.LD_EnableChange(Me, False)
            moLdToolBar.LD_EnableDisableToolBar(LDBarManager, "Save")
            chkCmbFirm.Focus()
            WaitForm.Instance("Loading...") = False
        Catch ex As Exception
            WaitForm.Instance("Loading...") = False
            Call CatchOperations(ex, Me)
        End Try
    End Sub

#End Region

    Private Sub leSecurityCode_Leave(sender As Object, e As EventArgs) Handles leSecurityCode.Leave
        Try
            ' Under Option Compare Text the match ignores case, so "abc" finds the code "ABC".
            Dim query = From SecurityCode As DataRow In modtSecurityCode
                        Where SecurityCode.Field(Of String)("SecurityCode") = leSecurityCode.Text
                        Select SecurityCode.Item("SecurityName")
            ' The security name is overwritten only when the typed code is found. Focus then moves
            ' to the date field in either case.
            If query.FirstOrDefault() <> Nothing Then
                cTxtSecurityName.Text = query.FirstOrDefault()
            End If
            DtApplication.Focus()
        Catch ex As Exception
            Call CatchOperations(ex, Me)
        End Try
    End Sub

    Private moCCmtooltip As New CCMToolTipCtrl
    ''' <summary>
    ''' Dispatches on the clicked item's name. Delete, Save and Exit go through extra checks or
    ''' prompts. The other items call their handlers directly.
    ''' </summary>
    Private Sub LDBarManager_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles LDBarManager.ItemClick
        Dim lcMessage As String
        Try
            If e.Item.Name = "Add" Then
                Call OnAdd()
            ElseIf e.Item.Name = "Edit" Then
                Call OnEdit()
            ElseIf e.Item.Name = "Delete" Then
                Dim tstring = "BravaNixsMVMMarginDel"
                Dim mystring = " "
                Dim lbRoleCheck As Boolean
                ' Delete goes ahead only when Checkrole allows the "BravaNixsMVMMarginDel" key.
                lbRoleCheck = Checkrole(tstring, mystring)
                If lbRoleCheck = True Then
                    ' lcDeleteRow equals "7" only after an earlier No answer was stored below.
                    ' DialogResult.No is 7, and it becomes the string "7". The next Delete click
                    ' then deletes without asking again.
                    If lcDeleteRow = "7" Then
                        mCucat = "D"
                        Call OnSave()
                        Exit Sub
                    Else
                        lcMessage = DevExpress.XtraEditors.XtraMessageBox.Show("Do You want to Delete this Record", "ZENSATRO - MVM Margin Master", MessageBoxButtons.YesNoCancel)
                        If lcMessage = DialogResult.Yes Then
                            mCucat = "D"
                            Call OnSave()
                        ElseIf lcMessage = DialogResult.No Then
                            ' A No answer lets the user choose firms instead. The answer is
                            ' stored, the firm grid becomes editable and is bound to only the
                            ' firms holding this record.
                            lcDeleteRow = lcMessage
                            If DevExpress.XtraEditors.XtraMessageBox.Show("Select Row From Firm Grid", "ZENSATRO - MVM Margin Master", MessageBoxButtons.OK) = DialogResult.OK Then
                                grVwFirm.OptionsBehavior.Editable = True
                                grVwFirm.Columns("Select").OptionsColumn.AllowEdit = True
                                grConFirm.DataSource = moDTFirmNumber
                            Else
                                Exit Sub
                            End If
                        ElseIf lcMessage = DialogResult.Cancel Then
                            Exit Sub
                        End If
                    End If
                End If
            ElseIf (e.Item.Name = "Save") Then
                ' Save runs only after a Yes confirmation. The current mCucat mode goes with it
                ' into OnSave.
                If DevExpress.XtraEditors.XtraMessageBox.Show("Do You want to save this Record", "ZENSATRO -MVM Margin Master", MessageBoxButtons.YesNoCancel) = DialogResult.Yes Then
                    Call OnSave()
                End If
            ElseIf e.Item.Name = "Excel" Then
                Call Onexcel()
            ElseIf e.Item.Name = "Browse" Then
                Call OnBrowse()
            ElseIf e.Item.Name = "Find" Then
                Call OnFind()
            ElseIf e.Item.Name = "Exit" Then
                Call OnClose()
            End If
        Catch ex As Exception
            Call CatchOperations(ex, Me)
        End Try
    End Sub

    Private Sub dnFillDisplay_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.NavigatorButtonClickEventArgs) Handles dnFillDisplay.ButtonClick
        Dim lnDocPosition As Integer
        Try
            ' The target row is worked out from the button type, starting at the navigator's
            ' current position, rather than read after the move.
            lnDocPosition = dnFillDisplay.Position
            If e.Button.ButtonType = DevExpress.XtraEditors.NavigatorButtonType.First Then
                lnDocPosition = 0
            ElseIf e.Button.ButtonType = DevExpress.XtraEditors.NavigatorButtonType.Last Then
                lnDocPosition = modtDatanavigator.Rows.Count - 1
            ElseIf e.Button.ButtonType = DevExpress.XtraEditors.NavigatorButtonType.Next Then
                lnDocPosition = lnDocPosition + 1
            ElseIf e.Button.ButtonType = DevExpress.XtraEditors.NavigatorButtonType.Prev Then
                lnDocPosition = lnDocPosition - 1
            End If
            ' Out-of-range targets are ignored. For example, Prev at row 0 gives -1, and Next at
            ' the last row gives Rows.Count, so no record is loaded.
            If lnDocPosition >= 0 And lnDocPosition < modtDatanavigator.Rows.Count Then
                DisplayRecord(modtDatanavigator.Rows(lnDocPosition)("cfirmnumber").ToString, modtDatanavigator.Rows(lnDocPosition)("Code"), modtDatanavigator.Rows(lnDocPosition)("ScripCode"))
                GetFirmNumberGrid(modtDatanavigator.Rows(lnDocPosition)("Code"), modtDatanavigator.Rows(lnDocPosition)("ScripCode"), modtDatanavigator.Rows(lnDocPosition)("cfirmnumber").ToString)

            End If
        Catch ex As Exception
            Call CatchOperations(ex, Me)
        End Try
    End Sub

    Private Sub grVwAllData_FocusedRowChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles grVwAllData.FocusedRowChanged
        Dim lnDocPosition As Integer
        Try
            ' Skipped in insert ("I") and update ("U") modes, so moving through the grid cannot
            ' overwrite fields that are being edited.
            If mCucat <> "I" And mCucat <> "U" Then
                lnDocPosition = grVwAllData.FocusedRowHandle
                ' Negative row handles are skipped, such as when the grid has no focused data row.
                If grVwAllData.FocusedRowHandle >= 0 Then
                    DisplayRecord(grVwAllData.GetFocusedRowCellValue("Firm").ToString(), grVwAllData.GetFocusedRowCellValue("ExCode").ToString(), grVwAllData.GetFocusedRowCellValue("ScripCode").ToString())
                    GetFirmNumberGrid(grVwAllData.GetFocusedRowCellValue("ExCode").ToString(), grVwAllData.GetFocusedRowCellValue("ScripCode").ToString(), grVwAllData.GetFocusedRowCellValue("Firm").ToString())
                End If
            End If
        Catch ex As Exception
            Call CatchOperations(ex, Me)
        End Try
    End Sub


End Class
