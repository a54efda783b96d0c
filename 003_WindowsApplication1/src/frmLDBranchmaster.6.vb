' Handles the branch master form's toolbar menu events: add, find, find by code, modify, delete
' and exit. Add, Modify and Delete first check the user's menu rights for this form. Add and
' Modify then put the layout into edit state, set which grids can be edited and switch toolbar
' items on or off by their ID. Both find handlers show a modal dialog and pass fields of its
' "|"-separated result to FillValue. The mode field records add, modify or delete for the steps
' that follow.
Option Compare Text
Imports TORVEDOR
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraPrinting
Imports DevExpress.Utils
Imports System.DirectoryServices
Partial Public Class frmLDBranchmaster
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails
    Private mobjclsLDBRmasterdetails As clsLdmasterdetails
    Private mobjlDToolbar As LDToolBar
    Private mobjclsLDconnection As LDconnection
    Private mobjcomcls As LDcommonFunctions
    ''' <summary>
    ''' Holds "Add", "Modify" or the delete-mode constant, set by the handler that starts each
    ''' operation.
    ''' </summary>
    Private mstraddeditmode As String
    ''' <summary>
    ''' Set to True only after the user confirms exit, just before the form closes.
    ''' </summary>
    Private mblncloseForm As Boolean

    Private Sub subBranchMaster() Handles Me.MenuAdd
        If CheckMenuRights("MENU_RIGHT_ADD", Me.Text) Then
            Try
                Dim strSQLQuery As String = String.Empty
                Dim lcError As String = String.Empty
                Dim dtItem As DataTable

                ' Clears the controls before enabling them, so a new branch starts from empty
                ' fields.
                mobjcomcls.LD_ClearControls(LayoutControl1)
                mstraddeditmode = "Add"
                mobjcomcls.LD_EnableChange(LayoutControl1, True)

                grvwldfirmname.OptionsBehavior.Editable = True
                grvwldbranchdetails.OptionsBehavior.Editable = False

                mobjlDToolbar.LD_EnableDisableToolBar(Me.brMainMenu, "ADD")
                ' Sets the "What" cell to 0 on every row the firm grid already holds, before the
                ' firm list is reloaded.
                For intLoop = 0 To grvwldfirmname.RowCount - 1
                    grvwldfirmname.SetRowCellValue(intLoop, "What", 0)
                Next
                Dim temp As Object
                ' Items are late-bound, so ID is read at run time; this keeps SAVE and DELETE
                ' disabled whatever the toolbar helper set for "ADD".
                For Each temp In brMainMenu.Items()
                    If temp.ID = "SAVE" Or temp.ID = "DELETE" Then
                        temp.Enabled = False
                    End If
                Next
                ' Query option 2 lists firms for the current user; the grid is rebound only when
                ' rows come back, and the Repochk editor is then put on the first column.
                strSQLQuery = mobjclsLDBRmasterdetails.getALLFirmnumber(gnLngUserId, 2, gccnumberSymbol)
                dtItem = LocalDBBaseModule.dbFillGrid(strSQLQuery, gccblLocalConnection, gstrLocalSchema, garrConnectionInfo(0), lcError, gccnumberSymbol)

                If dtItem IsNot Nothing Then
                    If dtItem.Rows.Count > 0 Then
                        grconldfirmname.DataSource = dtItem.DefaultView
                        grvwldfirmname.Columns(0).ColumnEdit = Repochk
                    End If
                End If
                ' Text and EditValue are both set, so the editor shows "Individual" and also holds
                ' it as its value.
                leregionalcode.Text = "Individual"
                leregionalcode.EditValue = "Individual"

                leBranchSubType.EditValue = "Individual"
                leBranchSubType.Text = "Individual"

                chkbranchstatusactive.CheckState = CheckState.Unchecked
                chkdefaultbranch.CheckState = CheckState.Unchecked
                Me.DNFillDisplay.Enabled = False
                Me.ccboDPID.Enabled = False
                ' New branches default to today's open date with no close date.
                ddpbranchopendate.DateTime = Now.Date
                ddpbranchclosedate.Text = String.Empty
                ctxtbranchcode.Focus()
                lcError = ""
                strSQLQuery = ""
                Dim dtgrid As DataTable
                ' Query option 8 in add mode loads segment rows; the grid is rebound only when the
                ' table has rows.
                strSQLQuery = mobjclsLDBRmasterdetails.getLDBranchMaster(gnLngUserId, 8, "", "", gccAddMode, "", gccnumberSymbol)
                dtgrid = LocalDBBaseModule.dbFillGrid(strSQLQuery, gccblLocalConnection, gstrLocalSchema, garrConnectionInfo(0), lcError, gccnumberSymbol)
                If dtgrid.Rows.Count > 0 Then
                    grconldsegmentinformation.DataSource = dtgrid.DefaultView
                End If
                grVwldsegmentinformation.OptionsBehavior.Editable = True
            Catch ex As Exception
                MessageException(ex, Me)
            End Try
        End If
    End Sub

    Private Sub subFindBranch() Handles Me.MenuFind
        Dim frm As New FrmCommonBrowse
        Try
            Dim strSql As String = String.Empty
            ' Query option 5 feeds the browse dialog, which allows several values to be chosen.
            strSql = mobjclsLDBRmasterdetails.getLDBranchMaster(gnLngUserId, 5, "", "", "", "", gccnumberSymbol)
            With frm
                .pcBrowFormCap = "Find Branch"
                .pcBrowseoption = "FindbranchCode"
                .pcColWidth = "100,100"
                .pcBrowQuery = strSql
                .pcBrowseInputString = "Find Branch Code"
                .mbmultivalue = True
                .ShowDialog(Me)
                ' A Nothing result means nothing was chosen; Exit Sub still runs the Finally
                ' block, so the dialog is disposed.
                If frm.pcBrowRetString Is Nothing Then
                    Exit Sub
                End If
            End With

            ' Fields 0 and 1 go to FillValue, so a result "A|B" calls FillValue("A", "B"); the
            ' navigator then moves to the dialog's returned position.
            Dim strarray() As String = Split(frm.pcBrowRetString, "|")
            Call FillValue(strarray(0), strarray(1))
            Me.DNFillDisplay.Position = frm.pnNetPosition
            grVwldsegmentinformation.OptionsBehavior.Editable = False

        Catch ex As Exception
            MessageException(ex, Me)
        Finally
            frm.Dispose()
        End Try
    End Sub

    Private Sub MnuDeleteBranch() Handles Me.MenuDelete
        If CheckMenuRights("MENU_RIGHT_DELETE", Me.Text) Then
            Try
                ' Delete runs only when a branch code is shown, and the mode is set before
                ' subDeleteBranchDetails is called.
                If ctxtbranchcode.Text.Trim <> "" Then
                    mstraddeditmode = gccDeleteMode
                    subDeleteBranchDetails()
                End If
            Catch ex As Exception
                MessageException(ex, Me)
            End Try
        End If
    End Sub

    Private Sub MnuModifyBranch() Handles Me.MenuModify
        If CheckMenuRights("MENU_RIGHT_MODIFY", Me.Text) Then
            Try
                If ctxtbranchcode.Text.Trim <> "" Then
                    mstraddeditmode = "Modify"
                    mobjcomcls.LD_EnableChange(LayoutControl1, True)
                    ' After the toolbar helper runs, this loop enables SAVE and disables every
                    ' other item, so the only way out of modify is to save.
                    mobjlDToolbar.LD_EnableDisableToolBar(Me.brMainMenu, "DELETE")
                    grvwldfirmname.OptionsBehavior.Editable = True
                    grvwldbranchdetails.OptionsBehavior.Editable = False
                    grVwldsegmentinformation.OptionsBehavior.Editable = True
                    Me.DNFillDisplay.Enabled = False
                    ccboDPID.Enabled = False
                    Dim baritemmodify As Object
                    For Each baritemmodify In brMainMenu.Items()
                        If baritemmodify.ID = "SAVE" Then
                            baritemmodify.Enabled = True
                        Else
                            baritemmodify.Enabled = False
                        End If
                    Next
                Else
                    DevExpress.XtraEditors.XtraMessageBox.Show("No Branch Name Displayed", mccCaption + Me.Text, MessageBoxButtons.OK)
                End If
            Catch ex As Exception
                MessageException(ex, Me)
            End Try
        End If
    End Sub

    Private Sub MnuExitBranch() Handles Me.MenuExit
        ' Only a Yes answer re-enables the main menu items, releases the helper objects and closes
        ' the form.
        If DevExpress.XtraEditors.XtraMessageBox.Show("Confirm to exit", mccCaption + Me.Text, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
            mblncloseForm = True
            With My.Forms.frmMenu
                .mnucompparameter.Enabled = True
                .mnCompany.Enabled = True
                .mnumandatory.Enabled = True
                .mnuResetDisplay.Enabled = True
                .mnuldbranchmaster.Enabled = True
            End With
            mobjcomcls = Nothing
            mobjclsLDconnection = Nothing
            mobjlDToolbar = Nothing
            Me.Close()
            CloseForm()
        End If
    End Sub

    Private Sub subFindBranchCode() Handles Me.MenuFindCode
        Dim frm As New frmCommonSearch
        Try
            ' The global search option is set before the dialog opens; unlike the browse result,
            ' fields 1 and 2 are passed to FillValue.
            gcsearchForAllSelect = "FindbranchCode"
            frm.ShowDialog(Me)
            gstrPopertyValue = ""
            If frm.pcSearchRetString <> "" Then
                Dim strarray() As String = Split(frm.pcSearchRetString, "|")
                Call FillValue(strarray(1).ToString, strarray(2).ToString)
            End If
        Catch ex As Exception
            MessageException(ex, Me)
        Finally
            frm.Dispose()
        End Try
    End Sub
End Class
