' Handles the beneficiary master form's toolbar actions: browse, search, new, edit, export and
' exit, plus a helper that focuses grid rows by key values. Browse and search each open a modal
' picker fed by a query from clsLdMaster.getLDBeneficiary (mode 2 for browse, 3 for search). Each
' splits the picker's return string into fields and hands them to PassCreditorDebtorCode and then
' GenerateBenficiaryID, then copies the picker's pnNetPosition into dnFillDisplay. New and Edit
' run only after CheckUserRights passes, and record the chosen mode in ModeToPerform. Option
' Compare Text makes every string "=" here case-insensitive, including the LINQ filters and the
' "Add" and "BarBtnDelete" checks.
Option Compare Text

Imports DevExpress.XtraEditors
Imports CCMService.Common

Partial Public Class FrmLdBeneficiaryMaster
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Switches toolbar button states via LD_EnableDisableToolBar, with "A" when a new record
    ''' starts and "L" when editing starts.
    ''' </summary>
    Dim LDToolBar As LDToolBar
    ''' <summary>
    ''' Set to True only when the user confirms exit.
    ''' </summary>
    Dim blnMenuPos As Boolean
    Dim commonFun As LDcommonFunctions
    ''' <summary>
    ''' Becomes the firm-number grid's data source when the user answers No in the New handler.
    ''' </summary>
    Dim LdAccountsacdetTbl As DataTable
    ''' <summary>
    ''' Holds "Add" or "Edit", set by the New and Edit toolbar handlers.
    ''' </summary>
    Dim ModeToPerform As String
    ''' <summary>
    ''' When it already equals "Add", New skips the save prompt and just clears the controls.
    ''' </summary>
    Dim ModeSelected As String

#Region " Browse Special Codes And Place the Values "

    '----------- Place Values Debtors/Creditors  ----------------

    Private Sub ShowDebtorsCreditors() Handles Me.ToolbarBrowseClicked
        Try
            Dim FrmBrows As New FrmCommonBrowse
            Dim pcSqlStr As String = ""
            Dim pcReturnArr() As String
            ' Mode 2 with empty filters builds the browse query.
            pcSqlStr = clsLdMaster.getLDBeneficiary(gblcommonFuncObj, 2, "", "", "", gcDbType)

            With FrmBrows
                .pcBrowFormCap = LdBenfiaryMaster.cCrdtsdbts
                .mbmultivalue = True
                .pcBrowQuery = pcSqlStr
                .Width = LdBenfiaryMaster.CrdtsdbtsWdth
                .Location = New Point(100, 200)
                .ShowDialog(Me)
            End With
            ' Fields are separated by Chr(136); the check below keeps an empty return from
            ' reaching index 1, since splitting "" yields a single empty element.
            pcReturnArr = Split(FrmBrows.pcBrowRetString, Chr(136))
            If FrmBrows.pcBrowRetString <> "" Then
                ' Focuses the form's grid row whose beneficiary id matches the id in the picker's
                ' focused row.
                grVwBenefiaryAcc.FocusedRowHandle = grVwBenefiaryAcc.LocateByValue(LdBenfiaryMaster.cBeneficiaryid, FrmBrows.grvwBrowse.GetRowCellValue(FrmBrows.grvwBrowse.FocusedRowHandle, LdBenfiaryMaster.cBeneficiaryid))
                PassCreditorDebtorCode(pcReturnArr(0), pcReturnArr(1), FrmBrows.grvwBrowse.GetRowCellValue(FrmBrows.grvwBrowse.FocusedRowHandle, LdBenfiaryMaster.cBeneficiaryid))
                ' The first two fields are passed in reverse order compared with
                ' PassCreditorDebtorCode.
                GenerateBenficiaryID(pcReturnArr(1), pcReturnArr(0))
            End If
            ' Runs even when nothing was picked, so the navigator always takes the picker's
            ' position.
            dnFillDisplay.Position = FrmBrows.pnNetPosition
            FrmBrows.Dispose()
        Catch ex As Exception
            WriteExceptionLog(ex, Me)
        End Try
    End Sub

#End Region

#Region "FocusProperRow for Grid "

    ''' <summary>
    ''' Filters the grid's underlying table on one or two field/value pairs, optionally also FIRMNO,
    ''' giving four query shapes. Example: ("BENEFICIARYID", "B01", "2") matches rows with both that
    ''' id and FIRMNO "2". Every match is selected and focused in turn, so the last match ends
    ''' focused.
    ''' </summary>
    Public Sub FocusProperRow_GrvAlldata(pcFieldName As String, pcCode As String, Optional lcFirmNo As String = Nothing, Optional ByVal pcFieldName1 As String = Nothing, Optional ByVal pcCode1 As String = Nothing)
        Try
            ' Nothing to focus while the details grid is hidden.
            If grConBeneficiaryDetails.Visible = False Then
                Return
            End If

            If grVwBenefiaryAcc.DataSource Is Nothing Then Return
            ' The grid must be bound to a DataView; otherwise TryCast gives Nothing and reading
            ' .Table throws into the log below.
            Dim Dt As DataTable = TryCast(grVwBenefiaryAcc.DataSource, DataView).Table
            Dim lcResult
            ' Values are compared through ToString, so a DBNull cell reads as "" and matches an
            ' empty code.
            If lcFirmNo Is Nothing Then
                If pcFieldName1 Is Nothing Then
                    lcResult = From dr In Dt Where dr.Item(pcFieldName).ToString = pcCode
                Else
                    lcResult = From dr As DataRow In Dt.Rows Where dr.Item(pcFieldName).ToString = pcCode AndAlso dr.Item(pcFieldName1).ToString = pcCode1 Select dr
                End If

            Else
                If pcFieldName1 Is Nothing Then
                    lcResult = From dr As DataRow In Dt.Rows Where dr.Item(pcFieldName).ToString = pcCode AndAlso dr.Item("FIRMNO").ToString = lcFirmNo Select dr
                Else
                    lcResult = From dr As DataRow In Dt.Rows Where dr.Item(pcFieldName).ToString = pcCode AndAlso dr.Item(pcFieldName1).ToString = pcCode1 AndAlso dr.Item("FIRMNO").ToString = lcFirmNo Select dr
                End If

            End If
            ' Only the currently focused row is unselected before the matches are selected.
            grVwBenefiaryAcc.UnselectRow(grVwBenefiaryAcc.FocusedRowHandle)
            ' Detached so the loop's focus moves don't run grVwBenefiaryAcc_FocusedRowChanged for
            ' each match; it is reattached after the loop.
            RemoveHandler grVwBenefiaryAcc.FocusedRowChanged, AddressOf grVwBenefiaryAcc_FocusedRowChanged
            For Each dr In lcResult
                ' Turns the row's index in the table into a grid row handle.
                Dim RowHandle As Integer = grVwBenefiaryAcc.GetRowHandle(Dt.Rows.IndexOf(dr))
                grVwBenefiaryAcc.FocusedRowHandle = RowHandle
                grVwBenefiaryAcc.SelectRow(RowHandle)
            Next
            AddHandler grVwBenefiaryAcc.FocusedRowChanged, AddressOf grVwBenefiaryAcc_FocusedRowChanged

            If Not Dt Is Nothing Then Dt.Dispose() : Dt = Nothing
        Catch ex As Exception
            WriteExceptionLog(ex, Me)
        End Try
    End Sub

#End Region

#Region "Toolbar Events........."

    Private Sub BarBtnNewClickEvent() Handles Me.c6ed30d9fec5dca5b24b4ad16fcded7f1

        Try
            Dim pcMenuName As String = "Beneficiary Master - New"
            Dim pcRights As String = "Master"
            ' Everything below requires the "Master" right for this menu name.
            If CheckUserRights(pcMenuName, pcRights) Then
                If ModeSelected = "Add" Then
                    ModeToPerform = "Add"
                    ClearAllControls()
                    Return
                End If
                Dim pcResult As String = DevExpress.XtraEditors.XtraMessageBox.Show("Data Modified Do you Save The Record ?", "Msg", MessageBoxButtons.YesNoCancel)
                ' Yes starts a new record: Add mode, toolbar state "A", cleared controls.
                If pcResult = DialogResult.Yes Then
                    ModeToPerform = "Add"
                    LDToolBar.LD_EnableDisableToolBar(LDBarManager, "A")
                    ClearAllControls()
                ElseIf pcResult = DialogResult.No Then
                    ModeSelected = pcResult
                    If DevExpress.XtraEditors.XtraMessageBox.Show("Select the firm numbers for the beneficiary", "Msg", MessageBoxButtons.OK) = DialogResult.OK Then
                        grConFirmNumber.DataSource = LdAccountsacdetTbl
                        grVwFirmNumber.Columns("Select").OptionsColumn.AllowEdit = True
                    Else
                        Return
                    End If
                ElseIf pcResult = DialogResult.Cancel Then
                    Return
                End If
            End If

        Catch ex As Exception
            WriteExceptionLog(ex, Me)
        End Try
    End Sub

    Private Sub BarBtnEditClickEvent() Handles Me.cd4517a72573d2860fcd0b1fa92f1d3de
        Dim pcMenuName, pcRights As String
        Try
            pcMenuName = "Beneficiary Master - Edit"
            pcRights = "Master"
            If CheckUserRights(pcMenuName, pcRights) Then
                grVwBenefiaryAcc.OptionsBehavior.Editable = False
                CmbFirmName.Enabled = False
                commonFun.LD_EnableChange(Me, True)
                ' Puts the toolbar into state "L".
                LDToolBar.LD_EnableDisableToolBar(LDBarManager, "L")
                ' lcItem is typed Object, so Name and Enabled are resolved at run time; only the
                ' item named BarBtnDelete is disabled.
                For Each lcItem As Object In LDBarManager.Items
                    If lcItem.Name = "BarBtnDelete" Then
                        lcItem.Enabled = False
                    End If
                Next
                ' The navigator stays disabled so the record being edited can't change.
                dnFillDisplay.Enabled = False
                ModeToPerform = "Edit"
                grVwFirmNumber.Columns("Select").OptionsColumn.AllowEdit = True
                CmbFirmName.Enabled = False
                ' The beneficiary id stays editable while the code field is locked.
                cTxtBeneficiaryId.Enabled = True
                cTxtBenCode.Enabled = False
                cTxtBeneficiaryId.Focus()
                grVwFirmNumber.OptionsBehavior.Editable = True
            End If

        Catch ex As Exception
            WriteExceptionLog(ex, Me)
        End Try
    End Sub

    Private Sub BarBtnExportClickEvent() Handles Me.ccba037e9dbc9c6663ba76c3da3835d59
        Try
            ExportGridView(grVwBenefiaryAcc, Me, True, Nothing, Nothing, False, False, False)
        Catch ex As Exception
            WriteExceptionLog(ex, Me)
        End Try
    End Sub

    Private Sub BarBtnSearchClickEvent() Handles Me.ToolbarSearchClicked
        Try
            Dim frmSearch As New frmCommonSearch
            Dim dtSearch As New DataTable
            Dim pcErrMsg As String = ""
            Dim pcSqlStr As String = ""
            ' Mode 3 builds the search query text.
            pcSqlStr = clsLdMaster.getLDBeneficiary(gblcommonFuncObj, 3, "", "", "", gcDbType)
            dtSearch = GetDataTable(pcSqlStr, gcConnString, gcDbUser, gcDbSchemas(0), pcErrMsg, gcDbType)
            Dim pcReturnArr(), pcSqlArr() As String
            ' For "ORA" the text is decrypted and only the part before the first "|" becomes the
            ' search SQL; other database types use it unchanged.
            If gcDbType = "ORA" Then
                pcSqlStr = CCMService.Common.CommonCryptoEngine.DecryptSql(pcSqlStr, "<sql-decrypt-key>")
                pcSqlArr = Split(pcSqlStr, "|")
                pcSqlStr = pcSqlArr(0)
            End If
            With frmSearch
                .pcSearchFormCap = "Beneficiary Search"
                .StartPosition = FormStartPosition.CenterParent
                .SearchSQL = pcSqlStr
                .OrderBy = "BENEFICIARYID"
                .SearchFiledsList = "BENEFICIARYID,BENEFICIARYNAME"
                .GridColumnNames = "Beneficiary Id,Beneficiary Name"
                .ShowDialog()
            End With
            ' Fields are "~"-separated: the first two go to both calls, reversed for
            ' GenerateBenficiaryID, and the third goes to PassCreditorDebtorCode.
            pcReturnArr = Split(frmSearch.pcSearchRetString, "~")
            If frmSearch.pcSearchRetString <> "" Then
                PassCreditorDebtorCode(pcReturnArr(0), pcReturnArr(1), pcReturnArr(2))
                GenerateBenficiaryID(pcReturnArr(1), pcReturnArr(0))
            End If
            dnFillDisplay.Position = frmSearch.pnNetPosition
            frmSearch.Dispose()
        Catch ex As Exception
            WriteExceptionLog(ex, Me)
        End Try
    End Sub

#End Region

#Region "Save and Exit Events ............."

    Private Sub BarBtnExitClickEvent() Handles Me.c987335012d1b5af0fb7369fb67316f35

        Try
            If DevExpress.XtraEditors.XtraMessageBox.Show("Are You Sure To Exit", "Msg", MessageBoxButtons.YesNo) = DialogResult.Yes Then
                ' Re-enables the main menu items, including the one that opens this form.
                Me.blnMenuPos = True : frmMenu.mnucompparameter.Enabled = True : frmMenu.mnCompany.Enabled = True : frmMenu.mnumandatory.Enabled = True : frmMenu.mnuResetDisplay.Enabled = True : frmMenu.mnuldBenefiaryMaster.Enabled = True
                GC.Collect()
                GC.SuppressFinalize(Me)
                Dispose(True)
                ' Closes the connection held by the global gblcommonFuncObj before the form
                ' closes.
                gblcommonFuncObj.gcConn.Close()
                Me.Close()
            End If

        Catch ex As Exception
            WriteExceptionLog(ex, Me)
        End Try
    End Sub

#End Region

End Class
