' Drives a depository master form: toolbar handlers switch it between new, new-flag and edit
' modes, a browse dialog picks a depository, and FormFiils reloads that depository's rows and
' ticks the firms linked to it in a checkbox grid. The mode is kept in LD_CallMode, and the firm
' and depository tables are kept in dtCheckboxTable and LD_DbTable, which later handlers rebind.
' Most entry actions first pass FirmCodeLock and then set control and toolbar state. The form can
' only close through DoExitToolBar, because FormClosing cancels every close until LD_Exit is set.
' Option Compare Text makes string comparisons such as the "New Depository" and "CANCELNEW" checks
' case-insensitive.
Option Compare Text

Imports CCMService.Entity
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Grid
Imports TORVEDOR
Imports DevExpress.XtraEditors.Controls

Partial Public Class frmLDDepositoryMaster
    Inherits DevExpress.XtraEditors.XtraForm

    Dim LD_ObjLdMasDet As clsLdmasterdetails
    Dim LD_ObjLdToolBar As LDToolBar
    Dim LD_ObjCommonCls As LDcommonFunctions
    ''' <summary>
    ''' Stays False until the user confirms exit, so FormClosing cancels any other close attempt.
    ''' </summary>
    Dim LD_Exit As Boolean
    ''' <summary>
    ''' Holds the current mode constant (new, new-flag or edit) set by the toolbar handlers.
    ''' </summary>
    Dim LD_CallMode As String
    ''' <summary>
    ''' Full firm list bound to the firm grid, whose Items column drives the checkboxes.
    ''' </summary>
    Dim dtCheckboxTable As DataTable
    ''' <summary>
    ''' Rows of the selected depository, which DoEditToolBar also binds straight to the firm grid.
    ''' </summary>
    Dim LD_DbTable As DataTable
    ''' <summary>
    ''' Remembers the answer from the edit prompt, so a later edit can skip the prompt when it
    ''' equals clsconstant.MsgDba.
    ''' </summary>
    Dim BtnToolBarClick As String

#Region "Declaration"
    ''' <summary>
    ''' Reloads the firm list and, for an existing depository, ticks each firm that appears in its
    ''' rows and shows the first row's firm name; a missing DepositoryCode falls back to
    ''' clsconstant.LDDefaultCode.
    ''' </summary>
    Private Sub FormFiils(ByVal CboDepository As String, Optional ByVal DepositoryCode As String = Nothing)
        Try
            Dim gcQuery As String = ""
            Dim lcBrokerParCod As String = ""
            gcQuery = LD_ObjLdMasDet.getALLFirmnumber(gcConn, 1, gcDebug)

            dtCheckboxTable = DbQryDtTab(gcQuery, gcConnString, gcDbServer, gcSchemaNames(0), lcBrokerParCod, gcDebug)

            If IsNothing(DepositoryCode) Then DepositoryCode = clsconstant.LDDefaultCode
            ' Selecting "New Depository" loads only the firm list, with nothing ticked.
            If Not CboDepository = "New Depository" Then
                Dim lcDepositoryBatch As String = ""
                Dim lcBatchCount As String = ""
                lcDepositoryBatch = LD_ObjLdMasDet.getLDDepositoryMast(gcConn, 4, CboDepository, DepositoryCode, "", gcDebug)
                LD_DbTable = DbQryDtTab(lcDepositoryBatch, gcConnString, gcDbServer, gcSchemaNames(0), lcBatchCount, gcDebug)
                If LD_DbTable.Rows.Count > 0 Then
                    If Not LD_DbTable Is Nothing Then
                        If (LD_DbTable.Rows.Count > 0) Then
                            For i = 0 To LD_DbTable.Rows.Count - 1
                                ' Checkbox values are Decimal, so an Items value of 1 shows as
                                ' checked and 0 or null shows as unchecked.
                                With Me.RepositoryItemCheckEdit1
                                    .ValueChecked = 1D
                                    .ValueUnchecked = 0D
                                    .ValueGrayed = 0D
                                    .NullStyle = StyleIndeterminate.Unchecked
                                    .NullText = 0D
                                End With
                                ' Inner join on the firm row's first column against Firmnumber;
                                ' for example, a firm with 12 in that column and a depository row
                                ' with Firmnumber 12 gets Items = 1.
                                Dim q = From row As DataRow In dtCheckboxTable.Rows
                                        Join detail In LD_DbTable On row.Item(0) Equals detail!Firmnumber
                                        Select row
                                For Each row In q.ToList()
                                    row!Items = 1
                                Next
                                ' Clearing DataSource first forces the grid to rebind to the
                                ' updated table.
                                grConFirmName.DataSource = Nothing
                                grConFirmName.DataSource = dtCheckboxTable
                                grVwFirmName.Columns("Items").ColumnEdit = Me.RepositoryItemCheckEdit1
                            Next
                        End If
                        ' Clearing EditValue and Text before assigning makes the combo show the
                        ' first row's firm name even if it already held a value.
                        CmbFirmName.EditValue = ""
                        CmbFirmName.Text = ""
                        CmbFirmName.Text = LD_DbTable.Rows(0)("FirmName").ToString.Trim()
                    End If
                End If
            End If
        Catch ex As Exception
            DoShowExpception(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Binds the state lookup to query type 3, using the State column for both display and value,
    ''' so the selected value is the state text itself.
    ''' </summary>
    Private Sub DoLoadStateCombo()
        Try
            Dim gcQuery As String = ""
            Dim lcBrokerParCod As String = ""
            gcQuery = LD_ObjLdMasDet.getLDStatecitycountry(gcConn, 3, gcDebug)
            With Me.LeState
                .Properties.DataSource = DbQryDtTab(gcQuery, gcConnString, gcDbServer, gcSchemaNames(0), lcBrokerParCod, gcDebug)
                .Properties.DisplayMember = "State"
                .Properties.ValueMember = "State"
            End With
        Catch ex As Exception
            DoShowExpception(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Same pattern for cities with query type 1, keyed on the city column.
    ''' </summary>
    Private Sub DoLoadCityCombo()
        Try
            Dim gcQuery As String = ""
            Dim lcBrokerParCod As String = ""
            gcQuery = LD_ObjLdMasDet.getLDStatecitycountry(gcConn, 1, gcDebug)
            With Me.LeCity
                .Properties.DataSource = DbQryDtTab(gcQuery, gcConnString, gcDbServer, gcSchemaNames(0), lcBrokerParCod, gcDebug)
                .Properties.DisplayMember = "city"
                .Properties.ValueMember = "city"
            End With
        Catch ex As Exception
            DoShowExpception(ex, Me)
        End Try
    End Sub
#End Region

#Region "Toolbar Functions"
    ''' <summary>
    ''' Cancels every close request until DoExitToolBar sets LD_Exit.
    ''' </summary>
    Private Sub frmLBBrokerMaster_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Try
            If LD_Exit = False Then
                e.Cancel = True
            End If
        Catch ex As Exception
            DoShowExpception(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' After FirmCodeLock allows it, clears and enables the controls, applies the new-mode toolbar
    ''' state, and locks navigation and the depository grid so only the new entry can be edited.
    ''' </summary>
    Private Sub DoNewToolbar() Handles Me.ToolbarNewClicked
        Try
            If FirmCodeLock(clsconstant.LDDepositoryNew, clsconstant.LDDefaultCode) = True Then
                LD_CallMode = clsconstant.LDNewMode
                LD_ObjCommonCls.LD_ClearControls(Me)
                LD_ObjCommonCls.LD_EnableChange(Me, True)
                LD_ObjLdToolBar.LD_EnableDisableToolBar(LDBarManager, clsconstant.LDNewToolBar)
                Me.dnFillDisplay.Enabled = False
                ' Disables every toolbar item tagged CANCELNEW while the new entry is open.
                For Each ObjList In Me.LDBarManager.Items
                    If ObjList.Tag = "CANCELNEW" Then
                        ObjList.Enabled = False
                    End If
                Next
                DoLoadNewDepository()
                Me.CmbFirmName.Focus()
                Me.grConDepository.Enabled = False
            End If

        Catch ex As Exception
            DoShowExpception(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Opens the common browse dialog over query type 1, then loads the chosen depository from the
    ''' first two "~"-separated fields of the returned string.
    ''' </summary>
    Private Sub DoQueryCriteria() Handles Me.ToolbarBrowseClicked
        Try
            Dim FrmLdCommonBrowse As New FrmCommonBrowse
            Dim lcFirstValue As String = ""
            Dim lcBrowQuery As String = ""
            lcBrowQuery = LD_ObjLdMasDet.getLDDepositoryMast(gcConn, 1, "", "", "", gcDebug)
            Dim lcBrowseGridValues() As String
            With FrmLdCommonBrowse
                .pcBrowFormCap = clsconstant.LDDepositoryMst
                .mbmultivalue = True
                .pcBrowQuery = lcBrowQuery
                .Width = CInt(clsconstant.LDBrowseWidth)
                .Location = New System.Drawing.Point(100, 200)
                .pcColWidth = "45~110~90~90~50~50~100~30~100~90~50"
                .ShowDialog(Me)
            End With
            ' When the browse returns an empty string, Split yields one empty element, and the
            ' check below skips loading it.
            lcBrowseGridValues = Split(FrmLdCommonBrowse.pcBrowRetString, "~")
            If FrmLdCommonBrowse.pcBrowRetString <> "" Then
                DoSetDepository(lcBrowseGridValues(0), lcBrowseGridValues(1))
                FormFiils(lcBrowseGridValues(0), lcBrowseGridValues(1))
            End If
            ' Moves the navigator to the position the browse dialog returns, even when nothing was
            ' chosen.
            Me.dnFillDisplay.Position = FrmLdCommonBrowse.pnNetPosition
        Catch ex As Exception
            DoShowExpception(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Enters edit mode behind FirmCodeLock; unless a remembered answer skips it, a Yes/No/Cancel
    ''' prompt picks between a full edit and editing the firm grid only.
    ''' </summary>
    Private Sub DoEditToolBar() Handles Me.c6ed30d9fec5dca5b24b4ad16fcded7f1
        Try
            If FirmCodeLock(clsconstant.LDDepositoryEdit, clsconstant.LDDefaultCode) = True Then
                If BtnToolBarClick = clsconstant.MsgDba Then
                    LD_CallMode = clsconstant.LDEditMode
                    DoFillEditDepository()
                    Exit Sub
                End If

                Dim lcmsgmove As String = (XtraMessageBox.Show(clsconstant.LDDepoFirmMsg & clsconstant.LdFlMsg, clsconstant.LDModifyMst, MessageBoxButtons.YesNoCancel))
                ' The answer is compared as DialogResult numbers: 6 is Yes, 7 is No, 2 is Cancel.
                If lcmsgmove = 6 Then
                    LD_CallMode = clsconstant.LDEditMode
                    LD_ObjLdToolBar.LD_EnableDisableToolBar(LDBarManager, clsconstant.LDEditCheck)
                    DoFillEditDepository()

                ElseIf lcmsgmove = 7 Then
                    BtnToolBarClick = lcmsgmove
                    If XtraMessageBox.Show(clsconstant.LDFirmMsg & clsconstant.LdFlMsg, clsconstant.LDModifyMst, MessageBoxButtons.OK) = DialogResult.OK Then
                        ' The No path makes the firm grid editable and binds it to the depository
                        ' rows rather than the full firm list.
                        Me.grVwFirmName.OptionsBehavior.Editable = True
                        Me.grConFirmName.DataSource = LD_DbTable
                    Else
                        Exit Sub
                    End If
                ElseIf lcmsgmove = 2 Then
                    Exit Sub
                End If
            Else
                Exit Sub
            End If

        Catch ex As Exception
            DoShowExpception(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' New-flag mode keeps the current firm, code and depository fixed and opens only the remaining
    ''' fields, starting at the name box.
    ''' </summary>
    Private Sub DoNewModeToolBar() Handles Me.cd4517a72573d2860fcd0b1fa92f1d3de
        Try
            If FirmCodeLock(clsconstant.LDDepositoryNewMode, clsconstant.LDDefaultCode) = True Then
                LD_CallMode = clsconstant.LDNewFlagMode
                LD_ObjCommonCls.LD_EnableChange(Me, True)
                Me.grVwFirmName.OptionsBehavior.Editable = True
                LD_ObjLdToolBar.LD_EnableDisableToolBar(LDBarManager, clsconstant.LdNewFlag)
                Me.dnFillDisplay.Enabled = False
                Me.CmbFirmName.Enabled = False
                For Each ObjList In Me.LDBarManager.Items
                    If ObjList.Tag = "CANCELNEW" Then
                        ObjList.Enabled = False
                    End If
                Next
                Me.cTxtDpCode.Enabled = False
                Me.cCboDepository.Enabled = False
                Me.cCtxtDpName.Focus()
                Me.grConDepository.Enabled = False
            End If
        Catch ex As Exception
            DoShowExpception(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Passes the detail grid view and a set of flags to the shared GridVwWholeDisplay helper.
    ''' </summary>
    Private Sub DoCancelNewModeToolBar() Handles Me.ccba037e9dbc9c6663ba76c3da3835d59
        Try
            LD_ObjGeneralCommon.GridVwWholeDisplay(Me.grVwDepositoryDetail, Me, True, Nothing, Nothing, False, False, False)
        Catch ex As Exception
            DoShowExpception(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' After the user confirms, sets LD_Exit so FormClosing lets the close through, re-enables the
    ''' menu entries and closes the shared connection.
    ''' </summary>
    Private Sub DoExitToolBar() Handles Me.c987335012d1b5af0fb7369fb67316f35
        Try
            If XtraMessageBox.Show(clsconstant.LD_Exit, clsconstant.LdMsGtxtFun, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                LD_Exit = True
                With frmMenu
                    .mnucompparameter.Enabled = True
                    .mnCompany.Enabled = True
                    .mnumandatory.Enabled = True
                    .mnuResetDisplay.Enabled = True
                    .mnuldDepositoryMast.Enabled = True
                End With
                GC.Collect()
                GC.SuppressFinalize(Me)
                ' LD_Exit is set above, so the closes that follow are not cancelled.
                Me.Dispose(True)
                gcConn.gcConn.Close()
                MyBase.Close()
            End If
        Catch ex As Exception
            DoShowExpception(ex, Me)
        End Try
    End Sub

#End Region

End Class
