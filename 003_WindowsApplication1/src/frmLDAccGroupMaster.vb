' Account-group master form built on FrmLdBase: the constructor hands the base class the code and
' name editors and the duplicate-check table, then fills the grids and both level lookups, each
' from SQL that lcllsdetails.getLDAccountgroupMast builds from an integer selector. DisplayRecord
' takes a code from the base navigation table moDataTable and reloads that group's rows. It picks
' the row for a requested firm and maps its level flag and parent group onto the two checkboxes
' and lookups. The menu bar drives the IZensatroOperation members: save validates locally, then
' sends the fields to the msp_insertwithactualvalue procedure, whose reply text decides success.
' Find, browse, grid clicks and row focus all end in FindIndex with a quote-escaped where clause.
Option Compare Text

Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.CheckedComboBoxEdit
Imports CCMService.Common
Imports TORVEDOR

Public Class frmLDAccGroupMaster
    Inherits FrmLdBase
    Implements IZensatroOperation, IOperationRole

#Region "Variables declaration"

    ''' <summary>
    ''' Shared query builder; as used below, selector 1 returns group rows, 2 to 5 fill lookups and
    ''' the group grid, 6 the search, 7 to 9 the sub-group cell check, and 10 the navigation list.
    ''' </summary>
    Dim lcllsdetails As New clsLdmasterdetails

#End Region

#Region "Constructor "

    ''' <summary>
    ''' InitializeComponent must run first because SetAppearances reads the designer controls and
    ''' fills them from the database.
    ''' </summary>
    Sub New()
        InitializeComponent()
        SetAppearances()
    End Sub

    ''' <summary>
    ''' Lnstr is the row index in moDataTable and becomes the navigator position at the end;
    ''' pFirmNo, when given, chooses which firm's row of the group to show and which firm grid row
    ''' to focus.
    ''' </summary>
    Public Sub DisplayRecord(Optional ByVal Lnstr As Integer = 0, Optional ByVal pFirmNo As String = Nothing)

        ' An empty navigation table leaves the form untouched; this guard also protects the
        ' Rows(Lnstr) read below.
        If Me.moDataTable.Rows.Count = 0 Then Exit Sub
        Dim lnsSql, lcQry As String

        ' The generic display query is replaced once a row exists, which the guard above ensures,
        ' by the selector-1 query filtered on the current code.
        lnsSql = GetDisplayQuery()
        If Me.moDataTable.Rows.Count > 0 Then

            lcQry = moDataTable.Rows(Lnstr).Item("Code")
            lnsSql = lcllsdetails.getLDAccountgroupMast(gcDatabase, 1, lcQry, "", "", mcDatabase)

        End If

        ' Loaddt holds one row per firm for this group code, carrying Code, Description,
        ' seperator, seperatorVal and Plant_FirmNos.
        Dim Loaddt As DataTable = moLdcommFunc.LD_ReadSqlExec(lnsSql, mcDatabase)

        If Loaddt.Rows.Count = 0 Then
            Exit Sub
        End If
        Try

            ' Controls and the firm checklist are cleared first so values from the previous record
            ' do not linger.
            mnuBarAutomate.moLdcommFunc.LD_ClearControls(Me)
            ClearCheckedListBox(chkCboEditFirmNo)

            ' Defaults to the first row and changes only when pFirmNo matches a row's firm.
            Dim pnRowIndex As Integer = 0

            If pFirmNo IsNot Nothing Then

                ' The = comparison follows Option Compare Text, so letter case in the firm number
                ' is ignored.
                Dim lvetra = From lrow In Loaddt.Rows
                             Where lrow.Item("Plant_FirmNos") = pFirmNo
                             Select lrow

                Dim lBForm_Reset As List(Of Object) = lvetra.ToList
                If lBForm_Reset.Count > 0 Then
                    ' IndexOf maps the first match back to its position, e.g. rows for firms 01,
                    ' 02, 03 and pFirmNo 02 give index 1.
                    pnRowIndex = Loaddt.Rows.IndexOf(lBForm_Reset.Item(0))
                End If

            End If

            ctxtAccGrpCode.Text = moLdcommFunc.LD_IsNull(Of String)(Loaddt.Rows(pnRowIndex)("Code"))
            ctxtAccGrpName.Text = moLdcommFunc.LD_IsNull(Of String)(Loaddt.Rows(pnRowIndex)("Description"))
            ' seperator is the level flag: 1 means main level, 2 second level, anything else
            ' neither; seperatorVal is the parent group placed in the matching lookup.
            Dim lBlnMains = moLdcommFunc.LD_IsNull(Of Integer)(Loaddt.Rows(pnRowIndex)("seperator"))
            Dim lblnSubGrp = moLdcommFunc.LD_IsNull(Of String)(Loaddt.Rows(pnRowIndex)("seperatorVal"))
            leMainLevelGrp.EditValue = Nothing
            leSecondLevelGrp.EditValue = Nothing
            chkMainLevel.Checked = False
            chkSecondLevel.Checked = False

            ' Checked is set before EditValue because ChkMainLevel_CheckedChanged empties and
            ' reloads the lookups; reversing the order would wipe the value just set.
            If lBlnMains.ToString.Equals("1") Then
                chkMainLevel.Checked = True

                leMainLevelGrp.EditValue = lblnSubGrp

            ElseIf lBlnMains.ToString.Equals("2") Then
                chkSecondLevel.Checked = True

                leSecondLevelGrp.EditValue = lblnSubGrp

            Else

                ' With no level flag the value still goes to the main-level lookup although
                ' neither box is ticked.
                leMainLevelGrp.EditValue = lblnSubGrp
            End If
            ' Lookups are read-only while viewing; the checkbox handler and frmAdd enable them
            ' again.
            leMainLevelGrp.Enabled = False
            leSecondLevelGrp.Enabled = False

            ' The trimmed firm number of the chosen row drives the firm checklist and grid, then
            ' SetSelect receives every row of Loaddt.
            FillAndSetFirmDetails(Loaddt.Rows.Item(pnRowIndex)("Plant_FirmNos").ToString.Trim)
            SetSelect(Loaddt, grVwFirmDetails)

            If pFirmNo IsNot Nothing Then

                FocusProperRow(pFirmNo, grVwFirmDetails)

            End If

            ' Keeps the all-data grid focused on the group and firm now shown.
            FocusProperRow_GrvAlldata("ACSEG", ctxtAccGrpCode.Text, pFirmNo, Nothing, Nothing)

            ' Reached only when filling succeeded; an exception skips the navigator update.
            mnuBarAutomate.DNFillDisplay.Position = Lnstr
        Catch ex As Exception
            moLdcommFunc.LD_ShowException(ex, Me)
        Finally

            ' Runs whether or not filling failed, so the table is always released.
            Loaddt.Dispose()
            Loaddt = Nothing

        End Try

    End Sub

#End Region

#Region "Class Level Form Setting"

    ''' <summary>
    ''' Runs from the constructor, so every lookup, grid and the navigation list is filled once when
    ''' the form is created.
    ''' </summary>
    Private Sub SetAppearances()

        mnuBarAutomate.mnuParentFrm = mnuBarAutomate.mnuBarParentForm.mnuAccountGroup
        SetProperties()
        FillDNFillDisplay()
    End Sub

    ''' <summary>
    ''' SetObject and SetDuplicateStruct come first because they set the base-class members that
    ''' later steps and CheckCodeExist rely on.
    ''' </summary>
    Private Sub SetProperties()
        SetObject()
        SetDuplicateStruct()

        LayCtrlSubGroup.StyleController = StyleController

        moLdcommFunc.LD_SetActualName(grVwFirmDetails)

        SetGridFeatures_Base(grVwAccGrpDetails, True, -1, True)

        ' The variable is never assigned, so FillFirmDetails receives Nothing rather than
        ' chkCboEditFirmNo.
        Dim lchkCboEditFirmNo As CheckedComboBoxEdit = Nothing
        FillFirmDetails(lchkCboEditFirmNo, Nothing)

        'For Main Level
        FillgrConAccGrpDetails()
        ' Initial lookup sources; each is reloaded again when its level checkbox is ticked.
        FillGrdRepositoryItemLookUp_MainLevelGrp()
        'For Second  Level
        FillGrdRepositoryItemLookUp_SecondLevelGrp()
        SetOperationRole(Of LdAccountGroupMaster)(Me)
    End Sub

#End Region

#Region "Common Functionalities"

    ''' <summary>
    ''' Binds base-class properties to this form's code, name and select-checkbox editors so shared
    ''' base logic works on them.
    ''' </summary>
    Private Sub SetObject()

        Me.TxtCode = ctxtAccGrpCode
        Me.TxtName = ctxtAccGrpName

        Me.RepChkEdit = RepChkSelect

    End Sub

    ''' <summary>
    ''' Duplicate-code settings: key column Code in table Accountgroup, with Description as the
    ''' display name.
    ''' </summary>
    Private Sub SetDuplicateStruct()
        Me.moCodeExistStruct.CodeColumnName = "Code"

        moCodeExistStruct.TableName = "Accountgroup"
        Me.moCodeExistStruct.NameShown = "Description"
    End Sub

    ''' <summary>
    ''' Called on Load; keeps the firm grid read-only for viewing until frmEdit turns editing on.
    ''' </summary>
    Private Sub SetGridAppearances()

        mnuBarAutomate.moFormLayCtrl = Me.LayCtrlSubGroup
        Me.grVwFirmDetails.OptionsBehavior.Editable = False
    End Sub

#End Region

#Region "Login Related Function"

#Region "Fill Lookup Controls"

    ''' <summary>
    ''' Selector 2 feeds the repository lookup; DataSource is set to Nothing first so the editor
    ''' rebinds to the new view.
    ''' </summary>
    Private Sub FillLayOutAccountMasterGroup()
        Dim lnsSelDataSql As String = ""

        lnsSelDataSql = lcllsdetails.getLDAccountgroupMast(gcDatabase, 2, "", "", "", mcDatabase)

        repoleFibsType.DataSource = Nothing
        repoleFibsType.DataSource = moLdcommFunc.LD_ReadSqlExec(lnsSelDataSql, mcDatabase).AsDataView

    End Sub

    ''' <summary>
    ''' Fills the repository lookup before binding the selector-3 result to the group grid.
    ''' </summary>
    Private Sub FillgrConAccGrpDetails()
        Dim lnsSelDataSql As String = ""

        lnsSelDataSql = lcllsdetails.getLDAccountgroupMast(gcDatabase, 3, "", "", "", mcDatabase)
        FillLayOutAccountMasterGroup()
        grConAccGrpDetails.DataSource = Nothing
        grConAccGrpDetails.DataSource = moLdcommFunc.LD_ReadSqlExec(lnsSelDataSql, mcDatabase).AsDataView

    End Sub

#End Region

#Region "Fill LookupMAain leveland second level  "
    ''' <summary>
    ''' Reloaded each time the main-level box is ticked, so groups saved since startup appear.
    ''' </summary>
    Private Sub FillGrdRepositoryItemLookUp_MainLevelGrp()
        Dim lnsSelDataSql As String = ""

        lnsSelDataSql = lcllsdetails.getLDAccountgroupMast(gcDatabase, 4, "", "", "", mcDatabase)

        leMainLevelGrp.Properties.DataSource = Nothing
        leMainLevelGrp.Properties.DataSource = moLdcommFunc.LD_ReadSqlExec(lnsSelDataSql, mcDatabase).AsDataView

    End Sub
    ''' <summary>
    ''' Same pattern for the second-level lookup, using selector 5.
    ''' </summary>
    Private Sub FillGrdRepositoryItemLookUp_SecondLevelGrp()
        Dim lnsSelDataSql As String = ""

        lnsSelDataSql = lcllsdetails.getLDAccountgroupMast(gcDatabase, 5, "", "", "", mcDatabase)

        leSecondLevelGrp.Properties.DataSource = Nothing
        leSecondLevelGrp.Properties.DataSource = moLdcommFunc.LD_ReadSqlExec(lnsSelDataSql, mcDatabase).AsDataView

    End Sub
#End Region

    ''' <summary>
    ''' Parameter names and targets differ: plMainlevelGroup and plSecondLevelGrp set the
    ''' checkboxes, while plMainLevel and plSecondLevel set the lookups, so frmAdd's
    ''' (True,True,True,True,True,False,False) enables both boxes but neither lookup.
    ''' </summary>
    Private Sub EnableMainControls(ByVal plCode As Boolean _
                                   , ByVal plName As Boolean _
                                   , ByVal plFirmno As Boolean _
                                   , ByVal plMainlevelGroup As Boolean _
                                   , ByVal plSecondLevelGrp As Boolean _
                                   , ByVal plMainLevel As Boolean _
                                   , ByVal plSecondLevel As Boolean)

        Me.ctxtAccGrpCode.Enabled = plCode
        Me.ctxtAccGrpName.Enabled = plName
        Me.chkCboEditFirmNo.Enabled = plFirmno
        Me.chkMainLevel.Enabled = plMainlevelGroup
        Me.chkSecondLevel.Enabled = plSecondLevelGrp
        Me.leMainLevelGrp.Enabled = plMainLevel
        Me.leSecondLevelGrp.Enabled = plSecondLevel
    End Sub

    ''' <summary>
    ''' Reached from the CellValueChanging handler, so e.Value is the value being typed. Selector 7
    ''' looks up that value; if the result matches the row's current Master_h_code, selectors 8 and
    ''' 9 run for that code and firm, otherwise a tooltip reports a duplicate and the editor closes.
    ''' </summary>
    Private Sub grVwAccGrpDetails_CellValueChanged(ByVal e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs)
        ' Negative handles are group or new-item rows with no data row to read.
        If e.RowHandle < 0 Then Exit Sub

        Dim lsSql As String = String.Empty

        Dim loCurrRow As Object = Me.grVwAccGrpDetails.GetFocusedRow
        Dim lcItemcode As String = loCurrRow("Code")
        Dim lcItemFirmno As String = loCurrRow("FirmNo")
        Dim lcsubItemcode As String = loCurrRow("Master_h_code")
        Dim lsErrMsg As String
        lsSql = lcllsdetails.getLDAccountgroupMast(gcDatabase, 7, "", e.Value, "", mcDatabase)
        lsErrMsg = moCcmValidation.GetRecord(lsSql, mcDatabase)

        Dim lsActualName As String
        ' UCase and Trim on both sides make the match ignore case and outer spaces.
        If UCase(lsErrMsg.Trim).Equals(UCase(lcsubItemcode.Trim)) Then

            lsSql = lcllsdetails.getLDAccountgroupMast(gcDatabase, 8, e.Value, lcItemcode, lcItemFirmno, mcDatabase)
            lsActualName = ExecSqlScalar(lsSql, mcDatabase)

            lsSql = lcllsdetails.getLDAccountgroupMast(gcDatabase, 9, e.Value, lcItemcode, lcItemFirmno, mcDatabase)
            ExecSqlScalar(lsSql, mcDatabase)

        Else

            moCcmTooltip.ShowToolTip("Group Code Already Exist", grVwAccGrpDetails, e.RowHandle, e.Column, Nothing)

            Me.grVwAccGrpDetails.CloseEditor()
        End If

    End Sub

    ''' <summary>
    ''' Value sent as CoCode. With neither box ticked, the main lookup is first set to column 1 of
    ''' its source's first row, which needs at least one row; GetLevelValue then returns that value
    ''' as the default.
    ''' </summary>
    Private Function GetsubgrpSEPVAL() As Object
        If Not Me.chkMainLevel.Checked AndAlso Not Me.chkSecondLevel.Checked Then
            Me.leMainLevelGrp.EditValue = TryCast(Me.leMainLevelGrp.Properties.DataSource, DataView).Table.Rows(0)(1)
        End If
        Return GetLevelValue(Me.leMainLevelGrp.EditValue, Me.leSecondLevelGrp.EditValue, Me.leMainLevelGrp.EditValue)

    End Function
#End Region

#Region "Rules / Validation Functions"

    ''' <summary>
    ''' Handles both boxes. Each lookup's enabled state follows its box and both are emptied;
    ''' ticking one box unticks the other, which re-enters this handler with that box unchecked, so
    ''' only the reset runs again before the ticked level's lookup reloads.
    ''' </summary>
    Private Sub ChkMainLevel_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkMainLevel.CheckedChanged, chkSecondLevel.CheckedChanged
        Me.leMainLevelGrp.Enabled = Me.chkMainLevel.Checked
        Me.leMainLevelGrp.EditValue = Nothing

        Me.leSecondLevelGrp.Enabled = Me.chkSecondLevel.Checked
        Me.leSecondLevelGrp.EditValue = Nothing

        ' Unticking a box does not tick the other, so both can end up off, which GetLevelValue
        ' treats as the default case.
        If TryCast(sender, DevExpress.XtraEditors.CheckEdit).Checked Then
            If sender.Equals(Me.chkMainLevel) Then
                Me.chkSecondLevel.Checked = Not Me.chkMainLevel.Checked

                FillGrdRepositoryItemLookUp_MainLevelGrp()
            ElseIf sender.Equals(Me.chkSecondLevel) Then
                Me.chkMainLevel.Checked = Not Me.chkSecondLevel.Checked
                FillGrdRepositoryItemLookUp_SecondLevelGrp()
            End If
        End If

    End Sub

    ''' <summary>
    ''' Master_H_Code is 1 for main level, 2 for second level and 0 when neither box is ticked.
    ''' </summary>
    Private Function GetmainlevelGRP() As Object
        Return GetLevelValue(1, 2, 0)
    End Function

    ''' <summary>
    ''' Main level is tested first, so it wins if both boxes were ever ticked together.
    ''' </summary>
    Private Function GetLevelValue(ByVal pMainLevelValue As Object, ByVal pSecondLevelValue As Object, ByVal pDefaultValue As Object) As Object
        If chkMainLevel.Checked Then
            Return pMainLevelValue
        ElseIf chkSecondLevel.Checked Then
            Return pSecondLevelValue
        Else
            Return pDefaultValue
        End If
    End Function

    ''' <summary>
    ''' Writes data rather than only checking it: the list starts with acsegcode, then Column=value
    ''' pairs go to msp_insertwithactualvalue. Description1 carries the code text, Fcode the name
    ''' text and NmAcsegcode the current mode mCucat, so save and delete share this call.
    ''' </summary>
    Private Function ValidateNewData(ByRef pcDuplicate As String) As Boolean
        Dim lalstrSqlQuery As New ArrayList
        Dim lcresult As Object
        Dim lcArryString() As String
        With lalstrSqlQuery
            .Add("acsegcode")
            .Add("Code=" & Firms)
            .Add("Description1=" & Me.ctxtAccGrpCode.Text)
            .Add("Fcode=" & Me.ctxtAccGrpName.Text)
            .Add("CoCode=" & Me.GetsubgrpSEPVAL())
            .Add("Master_H_Code=" & Me.GetmainlevelGRP())
            .Add("NmAcsegcode=" & mCucat)
        End With

        lcresult = ExecProcedure("msp_insertwithactualvalue", lalstrSqlQuery, gcProcDatabase, gcProcUser, gaProcOptions(0), 1)

        ' A reply such as "OK|text" splits to {"OK","text"}, so pcDuplicate becomes "text" for
        ' frmSave to show.
        If lcresult.Substring(0, 2) = "OK" Then
            lcArryString = Split(lcresult, "|")
            pcDuplicate = lcArryString(1).Trim
        Else
            ' Takes the text after "Error:" up to the first period: "Error: Code exists. more"
            ' gives " Code exists".
            If lcresult.Contains("Error") Then
                lcArryString = lcresult.Split(".")
                pcDuplicate = lcArryString(0).Substring(lcArryString(0).IndexOf("Error:") + 6)
                MsgBoxWithUserName(pcDuplicate, Nothing, MessageBoxButtons.OK, MessageBoxIcon.Information, Me)
                Return False
            End If
            ' Any other reply is shown as it stands and counts as failure.
            pcDuplicate = lcresult
            MsgBoxWithUserName(pcDuplicate, Nothing, MessageBoxButtons.OK, MessageBoxIcon.Information, Me)
            Return False
        End If

        Return True

    End Function

    ''' <summary>
    ''' Checks stop at the first failure and show a tooltip on that control: firm chosen, code
    ''' present, code not already in Accountgroup, code not starting with 0, name present, name not
    ''' starting with 0. StartsWith reads the untrimmed text, so " 0A" passes.
    ''' </summary>
    Private Function ValidateData() As Boolean
        If chkCboEditFirmNo.Text.Trim.Equals(String.Empty) Then
            moCcmTooltip.ShowToolTip(chkCboEditFirmNo, "Firmno must have a value", System.Drawing.SystemIcons.Exclamation.ToBitmap(), DevExpress.Utils.ToolTipLocation.LeftCenter, True)
            Return False
        ElseIf Me.ctxtAccGrpCode.Text.Trim.Equals(String.Empty) Then
            moCcmTooltip.ShowToolTip(Me.ctxtAccGrpCode, "AccGroup code must have a value", System.Drawing.SystemIcons.Exclamation.ToBitmap(), DevExpress.Utils.ToolTipLocation.LeftCenter, True)
            Return False
        ElseIf Not Me.CheckCodeExist(Nothing) Then

            Return False

        ElseIf Me.ctxtAccGrpCode.Text.StartsWith("0") Then
            moCcmTooltip.ShowToolTip(Me.ctxtAccGrpCode, "AccGroup code must  not start with 0", System.Drawing.SystemIcons.Exclamation.ToBitmap(), DevExpress.Utils.ToolTipLocation.LeftCenter, True)
            Return False

        ElseIf Me.ctxtAccGrpName.Text.Trim.Equals(String.Empty) Then
            moCcmTooltip.ShowToolTip(Me.ctxtAccGrpName, "AccGroup name must have a value", System.Drawing.SystemIcons.Exclamation.ToBitmap(), DevExpress.Utils.ToolTipLocation.LeftCenter, True)
            Return False
        ElseIf Me.ctxtAccGrpName.Text.StartsWith("0") Then
            moCcmTooltip.ShowToolTip(Me.ctxtAccGrpName, "AccGroup name must  not start with 0", System.Drawing.SystemIcons.Exclamation.ToBitmap(), DevExpress.Utils.ToolTipLocation.LeftCenter, True)
            Return False
        Else
            Return True
        End If
    End Function

#End Region

#Region "Class Level Events and Validations"

    ''' <summary>
    ''' After the base post-processing the group grid is editable again, undoing the lock set by
    ''' frmAdd and frmEdit; CloseEditor ends any open cell edit.
    ''' </summary>
    Public Overrides Sub CommonAfterOperation(ByRef grVwFirmDetails As DevExpress.XtraGrid.Views.Grid.GridView)
        MyBase.CommonAfterOperation(grVwFirmDetails)
        Me.grVwAccGrpDetails.OptionsBehavior.Editable = True
        Me.grVwAccGrpDetails.CloseEditor()
    End Sub

    ''' <summary>
    ''' Focusing an all-data row reloads the form by code and firm; single quotes are doubled, so
    ''' code O'B builds where code = 'O''B'.
    ''' </summary>
    Public Overrides Sub FocusRowChanged(ByVal e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs)
        Dim cr As DataRow = Me.grVWAllData.GetFocusedDataRow

        Dim pCode As String = cr.Item("Code").ToString
        Dim pFirm As String = cr.Item("Plant_FirmNos").ToString

        FindIndex(String.Format("where code  = '{0}'", pCode.Replace("'", "''")), pFirm, True, True)
    End Sub

    ''' <summary>
    ''' Selector 10 supplies the navigation list, keyed on the Code column.
    ''' </summary>
    Public Overrides Sub FillDNFillDisplay()
        Dim lnsSql As String = ""

        lnsSql = lcllsdetails.getLDAccountgroupMast(gcDatabase, 10, "", "", "", mcDatabase)
        Dim lcFillCtrl As String() = New String() {"Code"}
        FillDNFillDisplay(lnsSql, lcFillCtrl, chkCboEditFirmNo, mcDatabase)

    End Sub

    ''' <summary>
    ''' The extra unlock runs only when PlCheck is set, and e must really be a CcmKeyEventArgs or
    ''' the cast throws.
    ''' </summary>
    Public Overrides Sub ClearForm(ByVal e As System.Windows.Forms.KeyEventArgs, ByRef grVwFirmDetails As DevExpress.XtraGrid.Views.Grid.GridView)
        MyBase.ClearForm(e, grVwFirmDetails)
        If Not CType(CObj(e), CcmKeyEventArgs).PlCheck Then Exit Sub
        Me.grVwAccGrpDetails.OptionsBehavior.Editable = True
        Me.grVwAccGrpDetails.CloseEditor()
    End Sub

    ''' <summary>
    ''' Returns the unfiltered selector-1 query, the same list frmBrowse shows.
    ''' </summary>
    Public Overrides Function GetDisplayQuery(Optional ByVal lnQuerySeq As Integer = 2) As String
        Dim lsSql As String = lcllsdetails.getLDAccountgroupMast(gcDatabase, 1, "", "", "", mcDatabase)
        Return lsSql

    End Function
    ''' <summary>
    ''' frmFind hands this value to the search form's OrderBy.
    ''' </summary>
    Public Overrides Function GetOrderBy() As String
        Return Nothing
    End Function

#End Region

#Region "Control Level Events and Validations"

#Region "Grid Events"

    ''' <summary>
    ''' Runs the duplicate check on every change while typing, not only once the value is committed.
    ''' </summary>
    Private Sub grVwAccGrpDetails_CellValueChanging(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs) Handles grVwAccGrpDetails.CellValueChanging
        grVwAccGrpDetails_CellValueChanged(e)
    End Sub

    ''' <summary>
    ''' Only the ColAccSubGrp column may open an editor; every other column stays read-only.
    ''' </summary>
    Private Sub grVwAccGrpDetails_ShowingEditor(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles grVwAccGrpDetails.ShowingEditor
        e.Cancel = Not Me.grVwAccGrpDetails.FocusedColumn.Equals(Me.ColAccSubGrp)
    End Sub

#End Region

#Region "Form Events"

    ''' <summary>
    ''' On close, the form and the menu bar's shared connection gcConn are disposed.
    ''' </summary>
    Private Sub FrmHOLDToPick_FormClosed(ByVal sender As Object, ByVal e As FormClosedEventArgs) Handles Me.FormClosed
        MyBase.Finalize()
        System.GC.Collect()
        System.GC.SuppressFinalize(Me)

        Me.Dispose(True)
        mnuBarAutomate.gcConn.Dispose()

        Me.Close()
    End Sub

    ''' <summary>
    ''' Grid appearances are applied on Load, after the constructor has already filled the data.
    ''' </summary>
    Private Sub FrmHOLDToPick_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try

            SetGridAppearances()

        Finally

        End Try

    End Sub

    ''' <summary>
    ''' Clicking a selected firm row reloads the same group for that firm; rows marked N and clicks
    ''' in add or edit mode are ignored so the form being filled in is not replaced.
    ''' </summary>
    Private Sub grVwFirmDetails_RowClick(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Grid.RowClickEventArgs) Handles grVwFirmDetails.RowClick
        If e.RowHandle < 0 Then Exit Sub
        If Me.grVwFirmDetails.GetRowCellValue(e.RowHandle, "Select").Equals("N") Then
            Exit Sub
        End If
        If mCucat = cFirTimUse.Add Or mCucat = cFirTimUse.EditData Then Exit Sub

        Dim lsFirm As Object = Me.grVwFirmDetails.GetRowCellValue(e.RowHandle, "Plant_FirmNos")
        Dim lsAccgroup As String = ctxtAccGrpCode.Text
        Me.FindIndex(String.Format("where code  = '{0}'", lsAccgroup.Replace("'", "''")), lsFirm, False, True)
    End Sub

    ''' <summary>
    ''' F1 on the form opens its help topic from the help file under the startup path.
    ''' </summary>
    Private Sub FrmThumbnail_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.F1 Then
            Help.ShowHelp(Me, Application.StartupPath & gchelpfilename, HelpNavigator.TopicId, ChZennorio.ChZENNORIO2160)

        End If
    End Sub

#End Region

#End Region

    ''' <summary>
    ''' F1 on an editor picks the help topic by the control's Name string, so renaming a control
    ''' drops its help topic without any error.
    ''' </summary>
    Private Sub SetOrderOnKeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles chkCboEditFirmNo.KeyDown, ctxtAccGrpCode.KeyDown, ctxtAccGrpName.KeyDown, leMainLevelGrp.KeyDown, leSecondLevelGrp.KeyDown
        If e.KeyCode = Keys.F1 Then
            Select Case sender.Name
                Case "chkCboEditFirmNo"
                    Help.ShowHelp(Me, Application.StartupPath & gchelpfilename, HelpNavigator.TopicId, ChZennorio.ChZENNORIO12102)
                Case "ctxtAccGrpCode"
                    Help.ShowHelp(Me, Application.StartupPath & gchelpfilename, HelpNavigator.TopicId, ChZennorio.ChZENNORIO21120)
                Case "ctxtAccGrpName"
                    Help.ShowHelp(Me, Application.StartupPath & gchelpfilename, HelpNavigator.TopicId, ChZennorio.ChZENNORIO21121)
                Case "chkMainLevel"
                    Help.ShowHelp(Me, Application.StartupPath & gchelpfilename, HelpNavigator.TopicId, ChZennorio.ChZENNORIO1484)
                Case "leMainLevelGrp"
                    Help.ShowHelp(Me, Application.StartupPath & gchelpfilename, HelpNavigator.TopicId, ChZennorio.ChZENNORIO1484)
                Case "chkSecondLevel"
                    Help.ShowHelp(Me, Application.StartupPath & gchelpfilename, HelpNavigator.TopicId, ChZennorio.ChZENNORIO1483)
                Case "leSecondLevelGrp"
                    Help.ShowHelp(Me, Application.StartupPath & gchelpfilename, HelpNavigator.TopicId, ChZennorio.ChZENNORIO1483)
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Builds a new CCMRole for this form on each call.
    ''' </summary>
    Public Function GetOperationRole() As CCMRole Implements IOperationRole.GetOperationRole
        Return New CCMRole(ChZennorio.ChZENNORIO1485, appName, ChZennorio.ChZENNORIO1486, Me)
    End Function

#Region "IZensatroOperation"

    ''' <summary>
    ''' Acts on the answer stored in mnuBarAutomate.msgBoxResult: Yes runs ValidateData, then writes
    ''' through ValidateNewData and shows the procedure's message; No resets the form without
    ''' saving; Cancel leaves the form as it is.
    ''' </summary>
    Private Sub frmSave() Implements IZensatroOperation.frmSave

        If mnuBarAutomate.msgBoxResult = DialogResult.Yes Then
            If Not mnuBarAutomate.ValidForSave Then Exit Sub

            If Not ValidateData() Then
                Exit Sub
            End If
            Dim substrerr As String = String.Empty

            If Not ValidateNewData(substrerr) Then

                Exit Sub
            End If
            MsgBoxWithUserName(substrerr, Nothing, MessageBoxButtons.OK, MessageBoxIcon.Information, Me)

            Me.CommonAfterOperation(grVwFirmDetails)

        ElseIf mnuBarAutomate.msgBoxResult = DialogResult.No Then

            Me.CommonAfterOperation(grVwFirmDetails)
        ElseIf mnuBarAutomate.msgBoxResult = DialogResult.Cancel Then

        End If
    End Sub

    ''' <summary>
    ''' Enables input, clears the firm grid and starts at main level. The handler is called directly
    ''' because setting Checked to a value it already has raises no event, and the handler is what
    ''' enables and reloads the main lookup.
    ''' </summary>
    Private Sub frmAdd() Implements IZensatroOperation.frmAdd
        mnuBarAutomate.moLdcommFunc.LD_EnableChange(Me, True)
        grconFirmDetails.DataSource = Nothing

        EnableMainControls(True, True, True, True, True, False, False)

        Me.chkMainLevel.Checked = True
        ChkMainLevel_CheckedChanged(chkMainLevel, New System.EventArgs)

        Me.grVwAccGrpDetails.OptionsBehavior.Editable = False
        ClearCheckedListBox(chkCboEditFirmNo)
        Me.chkCboEditFirmNo.Focus()

    End Sub

    ''' <summary>
    ''' The browse result is joined by ccDeli; element 0 goes to FindIndex as the firm and element 1
    ''' as the escaped code. Closing without a choice leaves the result Nothing, and Using disposes
    ''' the dialog on every exit.
    ''' </summary>
    Private Sub frmBrowse() Implements IZensatroOperation.frmBrowse
        Dim lcQry As String = ""
        lcQry = lcllsdetails.getLDAccountgroupMast(gcDatabase, 1, "", "", "", mcDatabase)

        Using lcBrowse As New FrmCommonBrowse
        Dim lcArryString() As String

        With lcBrowse

            .pcBrowFormCap = cBrowse & Me.Text
            .pcColWidth = "1-100"
            .pcBrowQuery = lcQry

            .pcBrowseInputString = "Group Code|Description"
            .mbmultivalue = True
            Dim breturn As DialogResult = .ShowDialog(Me)
            If .pcBrowRetString Is Nothing Then Exit Sub
        End With

        lcArryString = Split(lcBrowse.pcBrowRetString, ccDeli)
        If lcArryString.Count > 1 Then
            Dim lsSql As String = " where code  = '" & lcArryString(1).Replace("'", "''") & "'"
            FindIndex(lsSql, lcArryString(0), True, False)
        End If
        End Using
    End Sub

    ''' <summary>
    ''' Delete reuses the procedure call from save, with the current mode mCucat sent as
    ''' NmAcsegcode; on success the form resets and any reply text is shown.
    ''' </summary>
    Private Sub frmDelete() Implements IZensatroOperation.frmDelete
        Dim lsMsg As String = String.Empty

        If ValidateNewData(lsMsg) Then
            Me.CommonAfterOperation(grVwFirmDetails)

            If Not lsMsg.Equals(String.Empty) Then
                MsgBoxWithUserName(lsMsg, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Information, Me)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Only the name stays editable; code, firm, level boxes and lookups are disabled, the firm
    ''' grid opens for editing and the group grid stays locked until CommonAfterOperation.
    ''' </summary>
    Private Sub frmEdit() Implements IZensatroOperation.frmEdit
        EnableMainControls(False, True, False, False, False, False, False)

        Me.grVwFirmDetails.OptionsBehavior.Editable = True
        Me.grVwAccGrpDetails.OptionsBehavior.Editable = False
        Me.ctxtAccGrpName.Focus()
    End Sub

    Private Sub frmFind() Implements IZensatroOperation.frmFind
        Dim lcQry As String = ""
        lcQry = lcllsdetails.getLDAccountgroupMast(gcDatabase, 6, "", "", "", mcDatabase)

        Dim lsfrmSearch As frmCommonSearch
        Dim lcArryString(), lcSplitQry() As String

        ' When mcDatabase is "1" the selector-6 text is decrypted and only the part before the
        ' first ~ is kept as the search SQL.
        If mcDatabase = "1" Then
            lcQry = CCMService.Common.CommonCryptoEngine.DecryptSql(lcQry, "<SqlDecryptKey>")
            lcSplitQry = Split(lcQry, "~")
            lcQry = String.Concat(New String() {lcSplitQry(0)})
        End If

        lsfrmSearch = New frmCommonSearch
        lsfrmSearch.pcSearchFormCap = "Search - " & Me.Text
        With lsfrmSearch
            .pcColWidth = "1-100"
            .Height = 348
            .SearchSQL = lcQry
            .OrderBy = GetOrderBy()
            .SearchFiledsList = "Code|Description"
            .ShowDialog(Me)
        End With

        ' The search result is split on ccdot: element 0 is the firm and element 1 the code, and
        ' the dialog is disposed before they are used.
        lcArryString = Split(lsfrmSearch.pcSearchRetString, ccdot)
        lsfrmSearch.Dispose()
        If lcArryString.Count > 1 Then
            Dim lsSql As String = " where code  = '" & lcArryString(1).Replace("'", "''") & "'"
            FindIndex(lsSql, lcArryString(0), True, False)

        End If
    End Sub

    ''' <summary>
    ''' Excel, refresh and exit requests have no effect on this form.
    ''' </summary>
    Private Sub frmExcel() Implements IZensatroOperation.frmExcel

    End Sub

    Private Sub frmRefresh() Implements IZensatroOperation.frmRefresh

    End Sub

    Private Sub frmExit() Implements IZensatroOperation.frmExit
    End Sub

#End Region

End Class
