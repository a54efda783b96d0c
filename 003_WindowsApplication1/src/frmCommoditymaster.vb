' A single commodity master form lets the user view, add and save commodity and exchange pairs,
' with a grid below showing every pair. Toolbar clicks go through brMainMenu_ItemClick, which
' raises the form's private events, and each event is handled by one of the btn* subs. A confirmed
' add or save calls a stored procedure through clscore.Execute_SPF and then btnEdit_Click, which
' locks the form and reloads the record named by oldcommitem and oldexchange. The mode string
' pcBrowseOption and the shared table p_dtgrid are state that these subs set and read in turn.
' Option Compare Text makes every string = and <> in the file case-insensitive, including toolbar
' names and the "OK" status check.
Option Compare Text

Imports DevExpress.XtraEditors

Public Class frmCommoditymaster
    Dim tlbMain As LDToolBar = New LDToolBar
    ''' <summary>
    ''' Only ever set to Nothing, when the form is closed through btnCancel_Click.
    ''' </summary>
    Dim p_dtCommodity As New DataTable
    Dim p_dtCommodityDet As New DataTable
    Dim p_LDcommmonfnt As New LDcommonFunctions
    Dim p_ClientMaster_Helper As ClientMaster_Helper
    Dim objectName As String
    Dim bEditBtnClick As Boolean
    Dim bDeleteButton As Boolean
    ''' <summary>
    ''' Raised only by brMainMenu_ItemClick and handled by the btn* subs of this same class.
    ''' </summary>
    Private Event NewClick()
    Private Event SaveClick()
    Private Event SaveNewClick()
    Private Event BrowseClick()
    Private Event DeleteClick()
    Private Event CancelClick()
    Dim pcBrowQryExchange As String = ""
    Dim pcBrowQryCommodity As String = ""
    Dim lcReturn As String = ""
    ''' <summary>
    ''' Holds gcADDMode after New, gcSaveMode after a confirmed save and "" after btnEdit_Click; the
    ''' Escape handler reads it to decide whether to prompt.
    ''' </summary>
    Dim pcBrowseOption As String
    ''' <summary>
    ''' Shared result table; loading, duplicate checks, loaddata and grddetalse each overwrite it in
    ''' turn.
    ''' </summary>
    Dim p_dtgrid As New DataTable
    ''' <summary>
    ''' oldcommitem and oldexchange hold the key of the displayed record; btnEdit_Click reloads from
    ''' them after a save or an Escape.
    ''' </summary>
    Dim oldcommitem As String
    Dim oldexchange As String
    Dim prvLDCommodity As TORVEDOR.clsLdmasterdetails = New TORVEDOR.clsLdmasterdetails

    ''' <summary>
    ''' Returns silently when Common.checkSysAccess denies access, leaving the form and toolbar
    ''' unchanged.
    ''' </summary>
    Private Sub btnNew_Click() Handles Me.NewClick
        Dim pc_ErrMsg As String = ""
        Dim objcontrol As Object
        Dim bret As Boolean = Common.checkSysAccess("CommodityMaster_New", pc_ErrMsg)
        If bret = False Then
            Return
        End If
        pcBrowseOption = gcADDMode
        p_LDcommmonfnt.LD_ClearControls(Me)
        p_LDcommmonfnt.LD_EnableChange(Me, True)
        tlbMain.LD_EnableDisableToolBar(brMainMenu, gcNEW)
        ' "trash" is wired to CancelClick, so disabling it stops the toolbar from closing the form
        ' while a new entry is open.
        For Each objcontrol In brMainMenu.Items
            If objcontrol.Name = "trash" Then
                objcontrol.Enabled = False
            End If
        Next
        leExchange.Focus()
        ' Selects the first row of the exchange list that leExchange_HandleCreated loaded.
        leExchange.ItemIndex = 0
    End Sub

    Private Sub btnBrowse_Click() Handles Me.BrowseClick
        Dim tmpForm As New FrmCommonBrowse
        Try
            ' Empty exchange and commodity filters give the full list for the browse dialog.
            pcBrowQryExchange = prvLDCommodity.getLDCommoditymaster(Common.gcYEAR, 1, "", "", Common.gcLYCODE)
            With tmpForm
                .pcBrowFormCap = "Browse of " + Me.Text
                .pcColWidth = "Commodity=200,Exchange=100"
                .pcBrowQuery = pcBrowQryExchange
                .pcBrowseInputString = " where Commodity =:p1 or "
                .pcBrowseoption = "old"
                .ShowDialog(Me)
            End With
            ' An empty return string means the dialog closed without a pick, so the current record
            ' stays on screen.
            If tmpForm.pcBrowRetString = "" Then
                Exit Sub
            End If
            p_LDcommmonfnt.LD_ClearControls(Me)
            ' The key is read from the dialog's grid after ShowDialog returns, and both values
            ' become the new stored key for later reloads.
            oldcommitem = tmpForm.grvwBrowse.GetFocusedRowCellValue("Commodity").ToString
            oldexchange = tmpForm.grvwBrowse.GetFocusedRowCellValue("Exchange").ToString
            loaddata(oldcommitem, oldexchange)
            grddetalse()
        Catch ex As Exception
            Common.Err_Handling(ex, Me)
        End Try

    End Sub

    Private Sub btnsave_Click() Handles Me.SaveClick
        Try
            Dim lcAnswer As String
            Dim pc_ErrMsg As String = ""
            Dim bret As Boolean = Common.checkSysAccess("CommodityMaster_Save", pc_ErrMsg)
            If bret = False Then
                Exit Sub
            End If
            ' The mode is set only once the save is confirmed, so No or Cancel leave the current
            ' mode as it was.
            lcAnswer = XtraMessageBox.Show("Do you want to save the changes ?", gcDialogCaption + Text, MessageBoxButtons.YesNoCancel)
            ' Only Yes proceeds. No and Cancel both leave the form untouched.
            If lcAnswer = Windows.Forms.DialogResult.Yes Then
                pcBrowseOption = gcSaveMode
                ' Parameters go to the procedure as "name=value" strings, with Bro_iname left
                ' blank.
                Dim arrcomm As New ArrayList
                With arrcomm
                    .Add("Bro_iname=")
                    .Add("Bro_omode=" + pcBrowseOption)
                    .Add("Relation_cl=" + leExchange.EditValue.ToString.Trim)
                    .Add("Commodity_Cl=" + ctxtCommodityitem.Text.Trim)
                End With
                lcReturn = clscore.Execute_SPF("LD_Commoditymaster", arrcomm, Common.DBCOMMONCLOUD, Common.gcSQLConstr, Common.gcConstr(0), 1)
                ' The first two characters of the reply are the status and the rest is the
                ' message. A reply shorter than two characters throws, and the Catch passes the
                ' exception to Common.Err_Handling.
                If lcReturn.Substring(0, 2) <> "OK" Then
                    Dim result2 As DialogResult = XtraMessageBox.Show(lcReturn.Substring(2), gcDialogCaption + Text, MessageBoxButtons.OK)
                    Exit Sub
                Else
                    Dim result2 As DialogResult = XtraMessageBox.Show(lcReturn.Substring(2), gcDialogCaption + Text, MessageBoxButtons.OK)
                    ' Reloads using oldcommitem and oldexchange, which this method does not
                    ' update, so the record shown afterwards is the one that was loaded before the
                    ' edit.
                    btnEdit_Click()
                End If
            End If
        Catch ex As Exception
            Common.Err_Handling(ex, Me)
        End Try
    End Sub

    Private Sub btnSaveNew_Click() Handles Me.SaveNewClick
        Try
            ' The duplicate check filters on the typed exchange text and commodity; any returned
            ' row blocks the add before the user is asked anything.
            pcBrowQryExchange = prvLDCommodity.getLDCommoditymaster(Common.gcYEAR, 1, leExchange.Text.Trim, ctxtCommodityitem.Text.Trim, Common.gcLYCODE)
            p_dtgrid = clscore.CSCreateDataTable(pcBrowQryExchange, Common.DBCOMMONCLOUD, Common.gcSQLConstr, Common.gcConstr(0), pcBrowQryCommodity, Common.gcLYCODE)
            If p_dtgrid.Rows.Count > 0 Then
                Dim result1 As DialogResult = XtraMessageBox.Show("Commodity already exists.", gcDialogCaption + Text, MessageBoxButtons.OK)
                Exit Sub
            End If
            Dim lcAnswer As String = XtraMessageBox.Show("Do you want to save ?", gcDialogCaption + Text, MessageBoxButtons.YesNoCancel)
            If lcAnswer = Windows.Forms.DialogResult.Yes Then
                Dim arrcomm As New ArrayList
                With arrcomm
                    .Add("Bro_iname=")
                    ' Sends whatever mode is current, which is gcADDMode after New.
                    .Add("Bro_omode=" + pcBrowseOption)
                    .Add("Relation_cl=" + leExchange.EditValue.ToString.Trim)
                    .Add("Commodity_Cl=" + ctxtCommodityitem.Text.Trim)
                End With
                lcReturn = clscore.Execute_SPF("LD_CommoditymasterAdd", arrcomm, Common.DBCOMMONCLOUD, Common.gcSQLConstr, Common.gcConstr(0), 1)
                If lcReturn.Substring(0, 2) <> "OK" Then
                    Dim result2 As DialogResult = XtraMessageBox.Show(lcReturn.Substring(2), gcDialogCaption + Text, MessageBoxButtons.OK)
                    Exit Sub
                End If
                Dim result3 As DialogResult = XtraMessageBox.Show(lcReturn.Substring(2), gcDialogCaption + Text, MessageBoxButtons.OK)
                btnEdit_Click()
            End If
        Catch ex As Exception
            Common.Err_Handling(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Deletion is handed to deleteFromGrid with the grid view, and only after a Yes answer.
    ''' </summary>
    Private Sub btnDelete_Click() Handles Me.DeleteClick
        Dim result As DialogResult = XtraMessageBox.Show("Are you sure you want to Delete ?", gcDialogCaption + Text, MessageBoxButtons.YesNo, MessageBoxIcon.Question)
        If result = Windows.Forms.DialogResult.Yes Then
            deleteFromGrid(grvwldcommoditydet, Me, True, Nothing, Nothing, False, False, False)
        Else
            Exit Sub
        End If
    End Sub

    Private Sub btnCancel_Click() Handles Me.CancelClick
        Try
            Dim result As DialogResult = XtraMessageBox.Show("Are you sure you want to close the Form ?", gcDialogCaption + Text, MessageBoxButtons.YesNo)
            If result = Windows.Forms.DialogResult.Yes Then
                bEditBtnClick = True
                bDeleteButton = True
                ' Re-enables the commodity master entry in frmMenu's menu before the form closes.
                With frmMenu
                    .mnuCommoditymaster.Enabled = True
                End With
                ' These helpers are Nothing from here on, so nothing may use the form after this
                ' point.
                p_LDcommmonfnt = Nothing
                tlbMain = Nothing
                p_dtCommodity = Nothing
                Me.Close()
            End If
        Catch ex As Exception
            Common.Err_Handling(ex, Me)
        End Try
    End Sub

    Private Sub frmCommodity_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            ' Escape does nothing unless the form is in add or edit mode. Yes discards the entry
            ' by reloading the stored record through btnEdit_Click.
            If pcBrowseOption = gcADDMode Or pcBrowseOption = gcEditMode Then

                Dim result As DialogResult = XtraMessageBox.Show("Are you sure you want to  Exit? ", gcDialogCaption + Text, MessageBoxButtons.YesNo)
                If result = Windows.Forms.DialogResult.Yes Then
                    btnEdit_Click()
                End If
            End If
        End If
    End Sub

    Private Sub frmCommodity_Load(ByVal sender As System.Object, _
                ByVal e As System.EventArgs) Handles MyBase.Load
        Dim pcBrowQry As String = ""
        ' The window's close button is disabled, so the form can only be closed through the
        ' toolbar's "trash" item, which raises CancelClick.
        p_LDcommmonfnt.LD_DisableCloseButton(Me.Handle)
        'Set the Top-Left corner of the Form
        Me.Top = 0
        Me.Left = 0
        Try
            Dim arr As New ArrayList
            With arr
                .Add("עןי")
                .Add("Current Row")
                .Add("GetFirstRec")
                .Add("Edit")
                .Add("GetNextRec")
                .Add("GetLastRec")
            End With
            ' The list of names is handed to LD_ToolBar to build the toolbar items.
            tlbMain.LD_ToolBar(Me, brMainMenu, Bar5, arr)
            ' After the build, every item except "save" is enabled, and each item's Tag is set to
            ' its Name.
            For Each item In brMainMenu.Items
                If item.Name = "save" Then
                    item.Enabled = False
                Else
                    item.Enabled = True
                End If
                item.Tag = item.Name
            Next
            ' Both editors start disabled; New enables them through LD_EnableChange.
            leExchange.Enabled = False
            ctxtCommodityitem.Enabled = False
            pcBrowQryExchange = prvLDCommodity.getLDCommoditymaster(Common.gcYEAR, 1, "", "", Common.gcLYCODE)
            p_dtgrid = clscore.CSCreateDataTable(pcBrowQryExchange, Common.DBCOMMONCLOUD, Common.gcSQLConstr, Common.gcConstr(0), pcBrowQry, Common.gcLYCODE)
            ' The first row of the unfiltered list becomes the displayed record. With no rows, the
            ' form and grid stay empty and the stored key stays unset.
            If p_dtgrid.Rows.Count > 0 Then
                oldcommitem = p_dtgrid.Rows(0)("Commodity").ToString.Trim
                oldexchange = p_dtgrid.Rows(0)("Exchange").ToString.Trim
                loaddata(oldcommitem, oldexchange)
                grddetalse()
            End If
        Catch ex As Exception
            Common.Err_Handling(ex, Me)
        End Try
    End Sub

    Private Sub brMainMenu_ItemClick(ByVal sender As System.Object,
                        ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles brMainMenu.ItemClick
        Try
            ' Toolbar names map to events by position, not by their wording: "save" adds, "Current
            ' Row" saves, "trash" closes, "Edit" browses and "GetFirstRec" deletes. Any other name
            ' is ignored.
            If e.Item.Name = "NEW" Then
                RaiseEvent NewClick()
            ElseIf e.Item.Name = "save" Then
                RaiseEvent SaveNewClick()
            ElseIf e.Item.Name = "trash" Then
                RaiseEvent CancelClick()
            ElseIf e.Item.Name = "Current Row" Then
                RaiseEvent SaveClick()
            ElseIf e.Item.Name = "Edit" Then
                RaiseEvent BrowseClick()
            ElseIf e.Item.Name = "GetFirstRec" Then
                RaiseEvent DeleteClick()
            End If
        Catch ex As Exception
            Common.Err_Handling(ex, Me)
        End Try
    End Sub

    Private Sub leExchange_HandleCreated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles leExchange.HandleCreated
        ' Clearing the data source first makes the check below always true, so the exchange list
        ' is re-queried each time the handle is created.
        leExchange.Properties.DataSource = Nothing
        Try
            With leExchange
                If .Properties.DataSource Is Nothing Then
                    pcBrowQryExchange = prvLDCommodity.getldExchange(Common.gcYEAR, 1, "", "", Common.gcLYCODE)
                    ' pcBrowQryCommodity is never assigned in this class and is passed as an empty
                    ' string.
                    .Properties.DataSource = clscore.CSCreateDataTable(pcBrowQryExchange, Common.DBCOMMONCLOUD, Common.gcSQLConstr, Common.gcConstr(0), pcBrowQryCommodity, Common.gcLYCODE).DefaultView
                    ' The column is added only once, even when the list is reloaded.
                    If .Properties.Columns.Count = 0 Then
                        .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("RELATION_CL", 30, "Exchange"))
                    End If
                    ' Display and value members are the same column, so EditValue is the exchange
                    ' code shown, which the save subs send as Relation_cl.
                    .Properties.DisplayMember = "RELATION_CL"
                    .Properties.ValueMember = "RELATION_CL"
                End If
            End With
        Catch ex As Exception
            Common.Err_Handling(ex, Me)
        End Try

    End Sub

    Private Sub loaddata(oldcommem As String, oldexchange As String)
        Dim pcBrowQry As String = ""
        Dim pcBrowQry1 As String = ""
        Try
            ' Exchange is passed before commodity, the reverse of this sub's own parameter order,
            ' matching the order the save subs use.
            pcBrowQry = prvLDCommodity.getLDCommoditymaster(Common.gcYEAR, 1, oldexchange.Trim, oldcommem.Trim, Common.gcLYCODE)
            p_dtgrid = clscore.CSCreateDataTable(pcBrowQry, Common.DBCOMMONCLOUD, Common.gcSQLConstr, Common.gcConstr(0), pcBrowQry1, Common.gcLYCODE)
            ' Only the first matching row is used. With no match, the controls keep whatever the
            ' caller left in them, which is empty after LD_ClearControls.
            If p_dtgrid.Rows.Count > 0 Then
                leExchange.Text = p_dtgrid.Rows(0)("Exchange").ToString.Trim
                ctxtCommodityitem.Text = p_dtgrid.Rows(0)("Commodity")
            End If
        Catch ex As Exception
            Common.Err_Handling(ex, Me)
        End Try
    End Sub

    Private Sub btnEdit_Click()
        Try
            ' Clearing the mode to "" makes the Escape handler ignore the key until New sets add
            ' mode again.
            pcBrowseOption = ""
            p_LDcommmonfnt.LD_ClearControls(Me)
            p_LDcommmonfnt.LD_EnableChange(Me, False)
            Dim objcontrol As Object
            ' Puts the toolbar back in view mode: "save" is disabled and every other item,
            ' including "trash", is enabled.
            For Each objcontrol In brMainMenu.Items
                If objcontrol.Name = "save" Then
                    objcontrol.Enabled = False
                Else
                    objcontrol.Enabled = True
                End If
            Next
            loaddata(oldcommitem, oldexchange)
            grddetalse()
        Catch ex As Exception
            Common.Err_Handling(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Has no Try of its own, so its exceptions reach the Catch of whichever sub called it.
    ''' </summary>
    Private Sub grddetalse()
        pcBrowQryExchange = prvLDCommodity.getLDCommoditymaster(Common.gcYEAR, 1, "", "", Common.gcLYCODE)
        p_dtgrid = clscore.CSCreateDataTable(pcBrowQryExchange, Common.DBCOMMONCLOUD, Common.gcSQLConstr, Common.gcConstr(0), pcBrowQryCommodity, Common.gcLYCODE)
        If Not p_dtgrid Is Nothing Then
            ' An empty result leaves the grid bound to its previous data source.
            If p_dtgrid.Rows.Count > 0 Then
                Me.grconldcommoditydet.DataSource = p_dtgrid.DefaultView
                ' Captions are assigned by position and take the name before "=". For example,
                ' column 0 is captioned "COMMODITY".
                Dim pcColformat As String = "COMMODITY=300,EXCHANGE=120"
                Dim pcOutputSplitArray() As String
                pcOutputSplitArray = Split(pcColformat, ",")
                ' A mismatch only shows a message; the caption loop still runs over the table's
                ' columns.
                If (pcOutputSplitArray.Count <> p_dtgrid.Columns.Count) Then
                    Dim result1 As DialogResult = XtraMessageBox.Show("count of columns and column wide not Tally!!!")
                End If
                Dim pcCtr As Integer
                For pcCtr = 0 To (p_dtgrid.Columns.Count - 1)
                    p_dtgrid.Columns(pcCtr).Caption = Split(pcOutputSplitArray(pcCtr), "=")(0)
                Next
                ' Column widths come from BestFitColumns. The numbers after "=" in pcColformat are
                ' not used.
                grvwldcommoditydet.BestFitColumns()
            End If
        End If
    End Sub

End Class
