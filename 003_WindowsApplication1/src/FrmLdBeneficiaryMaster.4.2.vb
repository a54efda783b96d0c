' Implements a master form that lets a user browse, search, validate and save beneficiary records
' held in remote tables reached over a database link. Load builds the toolbar, fills the grid and
' navigator, shows the first row of moDataTable and locks editing. Toolbar clicks are raised as
' form events, and the Find, Save and Exit handlers here respond to them. The navigator, the
' beneficiary grid and the search all keep the record fields and the firm grid in step by calling
' DisplayRecords and then GetFirmNumberGrid. The shared mode flag mcuact turns on insert-only
' checks when it is "I" and skips the validating checks when it is "R". Because of Option Compare
' Text, every string comparison here ignores case, so mode flags, button types and item names
' match in any case.
Option Compare Text
Imports System.Data.OleDb.OleDbConnection
Imports System.Windows.Forms.Control
Imports System.Data
Imports System.Drawing
Imports System.ComponentModel
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraEditors.Controls
Imports Oracle.ManagedDataAccess.Client
Imports Oracle.ManagedDataAccess.Types
Imports DevExpress.XtraBars
Imports DevExpress.XtraGrid.Views.Base


Partial Public Class FrmLdBeneficiaryMaster
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails
#Region " To Show the Form in Menu.show() "
    Public ReadOnly Property Menu() As DevExpress.XtraBars.BarButtonItem Implements IMenuDetails.Menu
        Get
            ' Returns the menu item tied to this form; the exit handler re-enables this same item
            ' when the form closes.
            Menu = frmMenu.mnuldBenefiaryMaster
        End Get
    End Property
#End Region
    Private Sub FrmLdBeneficiaryMaster_frmExit() Handles Me.frmExit
        Try
            ' Only a Yes answer changes anything; on No the form stays open and the menu items
            ' keep their current state.
            If XtraMessageBox.Show("Do You want to Exit", "ZENSATRO -Beneficiary Master", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                ' mbClose is set and the menu items are re-enabled before Me.Close runs, so they
                ' are already in place when the form goes away.
                mbClose = True
                With frmMenu
                    .mnucompparameter.Enabled = True
                    .mnCompany.Enabled = True
                    .mnumandatory.Enabled = True
                    .mnuResetDisplay.Enabled = True
                    .mnuldBenefiaryMaster.Enabled = True
                End With
                Me.Close()
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    Private Sub FrmLdBeneficiaryMaster_frmFind() Handles Me.frmFind
        Dim loSearch As frmCommonSearch
        Dim lcQry As String
        Dim lcSrch() As String
        Try
            loSearch = New frmCommonSearch
            lcQry = ""
            ' The column aliases matter: the focused row's "BeneficiaryId" alias is read back from
            ' the search grid below, so renaming it breaks the lookup.
            lcQry &= " select tblben.Cfirmnumber as ""Firm Number"","
            lcQry &= " tblben.cbendpcode          as ""Beneficiary Dp Code"",tblben.cbendpid as ""BeneficiaryId"","
            lcQry &= " tblben.cdescription        as ""Account Description"""
            lcQry &= " from ldbo.tblbeneficiarymaster@cmldlink tblben"
            With loSearch
                .pcSearchFormCap = "Find : Beneficiary Master"
                .StartPosition = FormStartPosition.CenterParent
                .SearchSQL = lcQry
                .OrderBy = " order by tblben.cbendpcode"
                ' Each entry pairs a caption and a column with §, and entries are separated by ¥,
                ' the same separator used to split the returned string.
                .SearchFiledsList = "Firm Number§tblben.Cfirmnumber¥Beneficuiary Id§tblben.cbendpid¥Benefiary Code§tblben.cbendpcode¥Description§tblben.cdescription"
                .ShowDialog()
            End With
            ' The split runs even when nothing was chosen; an empty string then gives a
            ' one-element array that the check below keeps unused.
            lcSrch = Split(loSearch.pcSearchRetString, "¥")
            If loSearch.pcSearchRetString <> "" Then
                ' The beneficiary grid is searched by its "Beneficiary Id" column. Moving the
                ' focus can raise grVwBenefiaryAcc_FocusedRowChanged1, and the explicit calls that
                ' follow then show the values taken from the search.
                grVwBenefiaryAcc.FocusedRowHandle = grVwBenefiaryAcc.LocateByValue("Beneficiary Id", loSearch.grvwSearch.GetRowCellValue(loSearch.grvwSearch.FocusedRowHandle, "BeneficiaryId"))
                ' The first returned field is passed as the firm number and the second as the
                ' beneficiary code. The id comes from the focused row of the search grid.
                DisplayRecords(lcSrch(0), lcSrch(1), loSearch.grvwSearch.GetRowCellValue(loSearch.grvwSearch.FocusedRowHandle, "BeneficiaryId"))
                GetFirmNumberGrid(lcSrch(1), lcSrch(0))
            End If
            ' The navigator position is taken from the search form even when the search returned
            ' nothing.
            dnFillDisplay.Position = loSearch.pnNetPosition
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    Private Sub FrmLdBeneficiaryMaster_frmSave() Handles Me.frmSave
        Dim lcFirmArr() As String
        Dim lcQuery As String
        Dim lnIndex As Integer
        Dim lcFirmchecked As String
        Dim lcValue As String
        Dim loDt As DataTable
        Dim lcErr As String
        Try
            If XtraMessageBox.Show("Do you want to Save", "ZENSATRO -Beneficiary Master", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                ' The Beneficiary Id and depository checks apply only when inserting. In every
                ' mode, the code and description must be filled before the save goes ahead.
                If mcuact = "I" Then
                    If cTxtBeneficiaryId.Text = "" Then
                        moCcmToolTip.ShowToolTip(cTxtBeneficiaryId, "Beneficiary Id cannot be Blank.", SystemIcons.Exclamation.ToBitmap, DevExpress.Utils.ToolTipLocation.LeftCenter, True)
                        cTxtBeneficiaryId.Focus()
                        Exit Sub
                    End If
                    lcQuery = ""
                    lcFirmchecked = ""
                    ' Grid row lnIndex is paired with moAllFirm.Rows(lnIndex), so the firm grid's
                    ' rows must stay in the same order as moAllFirm.
                    For lnIndex = 0 To grVwFirmNumber.RowCount - 1
                        If grVwFirmNumber.GetRowCellValue(lnIndex, "Select") = 1 Then
                            ' Each ticked firm is followed by a comma, so "A" and "B" give "A,B,".
                            ' Splitting that yields "A", "B" and a trailing empty string, which
                            ' the check below skips.
                            lcFirmchecked &= moAllFirm.Rows(lnIndex).Item("FirmNumber").ToString & ","
                        End If
                    Next
                    lcFirmArr = lcFirmchecked.Split(",")
                    For Each lcValue In lcFirmArr
                        loDt = New DataTable
                        lcErr = ""
                        If lcValue <> "" Then
                            ' Each ticked firm must have a depository row whose cdpcode equals the
                            ' Beneficiary Id. The first firm without one stops the save with a
                            ' message naming that firm.
                            lcQuery = " select tbldepo.cdpcode as ""DP Id"" from ldbo.TBLDEPOSITORYMASTER@cmldlink tbldepo where tbldepo.cfirmnumber = '" & lcValue & "' and  tbldepo.cdpcode='" & cTxtBeneficiaryId.Text.Replace("'", "''") & "'"
                            loDt = LD_DataTable(lcQuery, gcUserId, gcUserPass, gcDataString(0), lcErr)
                            If loDt Is Nothing Or loDt.Rows.Count = 0 Then
                                XtraMessageBox.Show("Depository Code does not exsist for Firm '" & lcValue & "' ", "ZENSATRO -Beneficiary Master")
                                Exit Sub
                            End If
                        End If
                    Next
                End If
                ' ElseIf means only one missing field is reported at a time, with the code checked
                ' before the description.
                If cTxtBenCode.Text = "" Then
                    moCcmToolTip.ShowToolTip(cTxtBenCode, "Beneficiary Code cannot be Blank.", SystemIcons.Exclamation.ToBitmap, DevExpress.Utils.ToolTipLocation.LeftCenter, True)
                    cTxtBenCode.Focus()
                    Exit Sub
                ElseIf cTxtAccDescription.Text = "" Then
                    moCcmToolTip.ShowToolTip(cTxtAccDescription, "Acc Description cannot be left Blank.", SystemIcons.Exclamation.ToBitmap, DevExpress.Utils.ToolTipLocation.LeftCenter, True)
                    cTxtAccDescription.Focus()
                    Exit Sub
                End If
                ' GetProcedure is reached only after every check above has passed. Any failed
                ' check exits without saving.
                GetProcedure()
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    Private Sub FrmLdBeneficiaryMaster_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Try
            If (e.KeyCode = Keys.Escape) Then Refresh()
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    Private Sub FrmLdBeneficiaryMaster_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try

            Dim loToolTip As ArrayList = New ArrayList
            Me.Left = 0
            Me.Top = 0
            ' Each entry is a caption, with & marking its access key, followed by a number after
            ' $. All of them are handed to LD_ToolBar, which builds the bar.
            loToolTip.Add("&Add$0")
            loToolTip.Add("&Edit$1")
            loToolTip.Add("&Delete$2")
            loToolTip.Add("&Save$3")
            loToolTip.Add("Ex&cel$4")
            loToolTip.Add("&Find$5")
            loToolTip.Add("&Browse$6")
            loToolTip.Add("E&xit$7")

            'calling toolbar function
            moLdToolBar.LD_ToolBar(Me, LDBarManager, Bar1, loToolTip)
            FillGrid()
            FillDataNavigator()
            GetProductCategory()
            ' This needs moDataTable to hold at least one row after the fills above. With none,
            ' Rows(0) throws and the rest of Load is skipped into CatchOperations.
            DisplayRecords(moDataTable.Rows(0).Item("Cfirmnumber"), moDataTable.Rows(0).Item("Cbendpcode"), moDataTable.Rows(0).Item("Cbendpid"))
            ' Editing is turned off and Save disabled, so the form opens in browse state until an
            ' Add or Edit action changes it.
            moldCommonFunction.LD_EnableChange(Me, False)
            moLdToolBar.LD_EnableDisableToolBar(LDBarManager, "Save")
            GetFirmNumberGrid(moDataTable.Rows(0).Item("Cbendpcode"), moDataTable.Rows(0).Item("Cfirmnumber"))
            grVwFirmNumber.OptionsBehavior.Editable = False
            WaitForm.Instance.SetCaption("Loading...")
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    Private Sub LDBarManager_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles LDBarManager.ItemClick
        Try
            ' Only these eight names raise an event; a click on any other item does nothing.
            If e.Item.Name = "Add" Then
                RaiseEvent frmAdd()
            ElseIf e.Item.Name = "Edit" Then
                RaiseEvent frmEdit()
            ElseIf e.Item.Name = "Delete" Then
                RaiseEvent frmDelete()
            ElseIf e.Item.Name = "Save" Then
                RaiseEvent frmSave()
            ElseIf e.Item.Name = "Excel" Then
                RaiseEvent frmExcel()
            ElseIf e.Item.Name = "Find" Then
                RaiseEvent frmFind()
            ElseIf e.Item.Name = "Browse" Then
                RaiseEvent frmBrowse()
            ElseIf e.Item.Name = "Exit" Then
                RaiseEvent frmExit()
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    Private Sub LeProductCategory_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles LeProductCategory.GotFocus
        ' The product category list is reloaded each time the editor gains focus, so it reflects
        ' the current data rather than a copy from load time.
        GetProductCategory()
    End Sub
    Private Sub LeMarginExchange_HandleCreated(ByVal sender As Object, ByVal e As System.EventArgs) Handles LeMarginExchange.HandleCreated
        ' The margin exchange list is filled as soon as the editor's window handle exists, before
        ' the user opens it.
        GetMarginExchange()
    End Sub

    Private Sub dnFillDisplay_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.NavigatorButtonClickEventArgs) Handles dnFillDisplay.ButtonClick
        Dim lnRecPos As Integer, lcButType As String
        Try
            lnRecPos = dnFillDisplay.Position
            lcButType = e.Button.ButtonType.ToString
            ' The target position is worked out from the current one. A button type not listed
            ' here keeps the position and redisplays the current row.
            If lcButType = "Next" Then
                lnRecPos = lnRecPos + 1
            ElseIf lcButType = "Previous" Then
                lnRecPos = lnRecPos - 1
            ElseIf lcButType = "First" Then
                lnRecPos = 0
            ElseIf lcButType = "Last" Then
                ' For example, with 5 rows Last gives position 4.
                lnRecPos = moDataTable.Rows.Count - 1
            End If
            ' Moves past either end are ignored, such as Previous at position 0, which gives -1.
            ' The audit entry is recorded only for a move that is in range.
            If lnRecPos >= 0 And lnRecPos <= moDataTable.Rows.Count - 1 Then
                ActionAudit.Instance.RegisterAction(ActionAudit.UserAction.Navigate, frmMenu.mnuldBenefiaryMaster)
                DisplayRecords(moDataTable.Rows(lnRecPos).Item("Cfirmnumber"), moDataTable.Rows(lnRecPos).Item("Cbendpcode"), moDataTable.Rows(lnRecPos).Item("Cbendpid"))
                GetFirmNumberGrid(moDataTable.Rows(lnRecPos).Item("Cbendpcode"), moDataTable.Rows(lnRecPos).Item("Cfirmnumber"))
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    Private Sub grVwFirmNumber_FocusedRowChanged(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles grVwFirmNumber.FocusedRowChanged
        Try
            ' Negative handles are excluded, so only real firm rows refresh the display.
            If grVwFirmNumber.FocusedRowHandle >= 0 Then
                ' The current beneficiary code and id are shown again under the firm of the
                ' focused row.
                DisplayRecords(grVwFirmNumber.GetFocusedRowCellValue("FirmNumber"), cTxtBenCode.Text, cTxtBenefID.Text)
                ' The firm name box is filled only when the focused firm row is ticked; unticked
                ' rows leave it unchanged.
                If grVwFirmNumber.GetRowCellValue(grVwFirmNumber.FocusedRowHandle, "Select") = 1 Then
                    CmbFirmName.Text = grVwFirmNumber.GetRowCellValue(grVwFirmNumber.FocusedRowHandle, "Firm").ToString
                End If
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    Private Sub grVwBenefiaryAcc_FocusedRowChanged1(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles grVwBenefiaryAcc.FocusedRowChanged
        Try

            If grVwBenefiaryAcc.FocusedRowHandle >= 0 Then
                ' The grid row handle is used both as the navigator position and as a row index
                ' into moDtFillgrid. The grid's rows must therefore stay in the same order as
                ' those tables.
                dnFillDisplay.Position = grVwBenefiaryAcc.FocusedRowHandle
                DisplayRecords(grVwBenefiaryAcc.GetRowCellValue(grVwBenefiaryAcc.FocusedRowHandle, "Firm Number"), grVwBenefiaryAcc.GetRowCellValue(grVwBenefiaryAcc.FocusedRowHandle, "Beneficiary Code"), grVwBenefiaryAcc.GetRowCellValue(grVwBenefiaryAcc.FocusedRowHandle, "Beneficiary Id"))
                GetFirmNumberGrid(moDtFillgrid.Rows(grVwBenefiaryAcc.FocusedRowHandle)("Beneficiary Code").ToString.Trim(), moDtFillgrid.Rows(grVwBenefiaryAcc.FocusedRowHandle)("Firm Number").ToString.Trim())
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    Private Sub cTxtBeneficiaryId_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cTxtBeneficiaryId.KeyDown
        Dim loBrowse As FrmCommonBrowse
        Dim lcQuery As String
        Dim lcValue As String
        Dim lcFirmList As String
        Dim lnCount As Integer
        Try
            If e.KeyCode = Keys.F2 Then
                loBrowse = New FrmCommonBrowse
                lcQuery = ""
                lcValue = ""
                lcFirmList = ""
                lnCount = 0
                ' When inserting, the firms come from the firm name box; otherwise they come from
                ' moFirmNumber.
                If mcuact = "I" Then
                    lcFirmList = CmbFirmName.EditValue & ","
                Else
                    lcFirmList = moFirmNumber & ","
                End If
                ' A trailing comma is added and then counted. For example, "A, B," splits into
                ' "A", " B" and "", giving 3 - 1 = 2, while "A," gives 1.
                lnCount = lcFirmList.Split(",").Length - 1
                lcQuery &= " select trim(tbldepo.cdpcode) as ""DP Id"" from ldbo.TBLDEPOSITORYMASTER@cmldlink tbldepo where tbldepo.cfirmnumber in "
                If lnCount > 1 Then
                    ' For several firms, the trailing comma is cut and each ", " becomes "','", so
                    ' "A, B" becomes ('A','B'). The list must therefore be separated by a comma
                    ' and a space.
                    lcQuery &= String.Format("('{0}')", Replace(lcFirmList.Substring(0, lcFirmList.Length - 1), ", ", "','"))
                Else
                    ' A single firm is wrapped as is, so "A," becomes ('A').
                    lcQuery &= String.Format("('{0}')", lcFirmList.Substring(0, lcFirmList.Length - 1))
                End If
                lcQuery &= " order by tbldepo.cdpcode"
                With loBrowse
                    .pcBrowFormCap = "Search : DP ID"
                    .StartPosition = FormStartPosition.CenterParent
                    .pcBrowQuery = lcQuery
                    .pcColWidth = 500
                    .ShowDialog()
                End With
                lcValue = loBrowse.pcBrowRetString
                ' Whatever the browse form returns replaces the text, even if that is empty.
                cTxtBeneficiaryId.Text = lcValue
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try

    End Sub

    Private Sub cTxtBeneficiaryId_Validating(ByVal sender As Object, ByVal e As CancelEventArgs) Handles cTxtBeneficiaryId.Validating
        Dim loDt As DataTable
        Dim lcErrorMess As String
        Dim lcQuery As String
        Try
            ' In "R" mode no check runs and the field can be left freely.
            If mcuact <> "R" Then
                If cTxtBeneficiaryId.Text = "" Then
                    moCcmToolTip.ShowToolTip(cTxtBeneficiaryId, "Benificiry Id can not be Blank .", SystemIcons.Exclamation.ToBitmap, DevExpress.Utils.ToolTipLocation.LeftCenter, True)
                    ' Cancelling keeps the focus in the box until an id is entered.
                    e.Cancel = True
                Else
                    loDt = New DataTable
                    lcQuery = ""
                    lcErrorMess = ""
                    lcQuery &= "select tbldepo.cdpcode from ldbo.tbldepositorymaster@cmldlink tbldepo where cdpcode='" & cTxtBeneficiaryId.Text.Trim.Replace("'", "''") & "' "
                    ' The firm filter is added only when the firm name box holds a value. Outside
                    ' insert mode, the filter then uses moFirmNumber rather than the box.
                    If CmbFirmName.EditValue <> "" Then
                        If mcuact = "I" Then
                            lcQuery &= " and Cfirmnumber in " & String.Format("('{0}')", Replace(CmbFirmName.EditValue, ", ", "','"))
                        Else
                            lcQuery &= " and Cfirmnumber in " & String.Format("('{0}')", Replace(moFirmNumber, ", ", "','"))
                        End If
                    End If
                    loDt = LD_DataTable(lcQuery, gcUserId, gcUserPass, gcDataString(0), lcErrorMess)
                    ' An unknown id only brings up a message. e.Cancel is not set, so focus can
                    ' still leave the box.
                    If loDt.Rows.Count = 0 Or loDt Is Nothing Then
                        XtraMessageBox.Show("DP Id Does not exist for Selected Firm Number.", "ZENSATRO - Beneficiary Master")
                    End If
                End If
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    Private Sub cTxtBenCode_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles cTxtBenCode.Validating
        Dim loDt As DataTable
        Dim lcErrorMess As String
        Dim lcQuery As String
        Try
            If mcuact <> "R" Then
                If cTxtBenCode.Text = "" Then
                    moCcmToolTip.ShowToolTip(cTxtBenCode, "Benificiary Code cannot be Blank.", SystemIcons.Exclamation.ToBitmap, DevExpress.Utils.ToolTipLocation.LeftCenter, True)
                    e.Cancel = True
                Else
                    lcQuery = ""
                    lcErrorMess = ""
                    lcQuery = " select distinct tblbeneficiarymaster.cbendpcode from ldbo.tblbeneficiarymaster@cmldlink where tblbeneficiarymaster.cbendpcode='" & cTxtBenCode.Text.Replace("'", "''") & "'"
                    ' A code is taken only within the firms chosen, as the save's procedure refuses it.
                    If CmbFirmName.EditValue <> "" Then
                        lcQuery &= " and tblbeneficiarymaster.cfirmnumber in " & String.Format("('{0}')", Replace(Replace(CmbFirmName.EditValue, "'", "''"), ", ", "','"))
                    End If
                    loDt = New DataTable
                    loDt = LD_DataTable(lcQuery, gcUserId, gcUserPass, gcDataString(0), lcErrorMess)
                    ' An empty result means the code is not taken yet, so validation passes with
                    ' nothing to do. Any matching row cancels and keeps the focus in the box.
                    If loDt Is Nothing Or loDt.Rows.Count = 0 Then
                    Else
                        moCcmToolTip.ShowToolTip(cTxtBenCode, "Beneficiary Id Already exist.", SystemIcons.Exclamation.ToBitmap, DevExpress.Utils.ToolTipLocation.LeftCenter, True)
                        e.Cancel = True
                    End If
                End If
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub


    ''' <summary>
    ''' One handler serves all three text boxes. The rule is taken, late bound, from each editor's
    ''' Properties.Tag.
    ''' </summary>
    Private Sub cTxtBeneficiaryId_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cTxtAccDescription.KeyPress, cTxtBeneficiaryId.KeyPress, cTxtBenCode.KeyPress
        Try
            Dim llFlg As Boolean
            Dim loValid As clsValidate.CustomValidationRule = New clsValidate.CustomValidationRule()
            llFlg = loValid.Validate(Me, e.KeyChar, sender.properties.Tag, "Validation", False)
            ' A rejected key has its character replaced by ChrW(0), so nothing is typed.
            If llFlg = False Then e.KeyChar = ChrW(0)
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    Private Sub CmbFirmName_ButtonClick(ByVal sender As Object, ByVal e As ButtonPressedEventArgs) Handles CmbFirmName.ButtonClick
        ' The firm list is reloaded each time the editor's button is pressed.
        GetAllFirmNumber()
    End Sub
    Private Sub CmbFirmName_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CmbFirmName.KeyDown
        ' The space key opens the list instead of typing a space; the same pattern is used for the
        ' three editors below.
        If e.KeyCode = Keys.Space Then
            CmbFirmName.ShowPopup()
        End If
    End Sub
    Private Sub CmbFirmName_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbFirmName.EditValueChanged
        ' Picking firms moves the focus to the id box. The id box's validation, which filters by
        ' those firms, runs when it is left.
        cTxtBeneficiaryId.Focus()
    End Sub

    Private Sub CmbSegmentSelection_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CmbSegmentSelection.KeyDown
        If e.KeyCode = Keys.Space Then
            CmbSegmentSelection.ShowPopup()
        End If
    End Sub

    Private Sub LeProductCategory_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles LeProductCategory.KeyDown
        If e.KeyCode = Keys.Space Then
            LeProductCategory.ShowPopup()
        End If
    End Sub

    Private Sub LeMarginExchange_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles LeMarginExchange.KeyDown
        If e.KeyCode = Keys.Space Then
            LeMarginExchange.ShowPopup()
        End If
    End Sub

    Private Sub LeProductCategory_ButtonClick(ByVal sender As Object, ByVal e As ButtonPressedEventArgs) Handles LeProductCategory.ButtonClick
        ' Pressing the editor's button reloads the product category list.
        GetProductCategory()
    End Sub

    Private Sub LeMarginExchange_ButtonClick(ByVal sender As Object, ByVal e As ButtonPressedEventArgs) Handles LeMarginExchange.ButtonClick
        ' Pressing the editor's button reloads the margin exchange list.
        GetMarginExchange()
    End Sub

    Private Sub grConBeneficiaryDetails_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles grConBeneficiaryDetails.Load
        ' When the grid control loads, its first row is selected and the grid takes the focus.
        grVwBenefiaryAcc.SelectRow(0)
        grConBeneficiaryDetails.Focus()
    End Sub

End Class
