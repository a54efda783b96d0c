' Sets up the brokerage grids, forwards the main-menu clicks as form events, and loads one
' client's record into the form. GetClientDetail runs a query through oBrokUpdation and GetTable,
' copies the first row into controls and form-level fields, then calls LoadSectionDetails and
' either loads or clears the brokerage grids. PopulateTreeView only sets captions, widths and
' editors on grid views that already hold columns, so it must run after those views have their
' columns. With Option Compare Text, every string comparison in the file ignores case, including
' each Select Case on form ids and menu item names and the status checks.
Option Compare Text

Imports ZENSATRO.OThers

Partial Public Class frmClientBrokUpdation
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' These events carry no arguments and are raised only from funMainMenuItemClick. The form does
    ''' no saving, rejecting or refreshing itself here; that is left to whatever subscribes.
    ''' </summary>
    Public Event fmClientBrokUpdation_tSaveClick As fmClientBrokUpdation_tSaveClickEventHandler
    Public Event fmClientBrokUpdation_tDiscardClick As fmClientBrokUpdation_tDiscardClickEventHandler
    Public Event fmClientBrokUpdation_tRejectClick As fmClientBrokUpdation_tRejectClickEventHandler
    Public Event fmClientBrokUpdation_tInwardClick As fmClientBrokUpdation_tInwardClickEventHandler
    Public Event fmClientBrokUpdation_tRefreshClick As fmClientBrokUpdation_tRefreshClickEventHandler
    Public Event fmClientBrokUpdation_tCancelClick As fmClientBrokUpdation_tCancelClickEventHandler

    ''' <summary>
    ''' Despite its name, this method styles one of four brokerage grid views, chosen by formID.
    ''' Columns are addressed by index 0 to 6, so the target view must already hold at least seven
    ''' columns in that order. A formID that matches no case changes nothing.
    ''' </summary>
    Private Sub PopulateTreeView(ByVal formID As String)
        Dim strSerID As String = ""
        Dim strInvokeReq As String = ""
        Dim dtForm As DataTable = Nothing
        Try
            Select Case formID
                Case CommonConstants.FOID_ClientBrokDeliveryUpdate
                    ' Delivery grid: columns 0, 1 and 4 are read-only, column 3 stays editable,
                    ' and column 2 is edited through cmbrepbroktype. Columns 5 and 6 stay in the
                    ' view but are hidden.
                    With grvwlddeliverybrokerage
                        .Columns(0).Caption = "From Date"
                        .Columns(0).Width = 80
                        .Columns(0).OptionsColumn.AllowEdit = False
                        .Columns(0).AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center

                        .Columns(1).Caption = "Section Code"
                        .Columns(1).Width = 110
                        .Columns(1).OptionsColumn.AllowEdit = False
                        .Columns(1).AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center

                        .Columns(2).Caption = "Brok Type"
                        .Columns(2).Width = 80
                        .Columns(2).AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
                        .Columns(2).ColumnEdit = cmbrepbroktype

                        .Columns(3).Caption = "Value"
                        .Columns(3).Width = 75
                        .Columns(3).AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center

                        .Columns(4).Caption = "Updated Date"
                        .Columns(4).Width = 125
                        .Columns(4).AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
                        .Columns(4).OptionsColumn.AllowEdit = False

                        .Columns(5).Caption = "Instrument"
                        .Columns(5).Visible = False

                        .Columns(6).Caption = "Sett Type"
                        .Columns(6).Visible = False

                        ' With auto width off, the fixed widths above are kept as set instead of
                        ' being stretched or squeezed to fit the grid.
                        .OptionsView.ColumnAutoWidth = False
                    End With
                Case CommonConstants.FOID_ClientBrokExtraUpdate

                    ' This block matches the delivery layout, but column 2 gets no repository
                    ' editor, so Brok Type is edited with the column's default editor. Section
                    ' Code is also 10 pixels narrower.
                    With grvwextrabrokerage
                        .Columns(0).Caption = "From Date"
                        .Columns(0).Width = 80
                        .Columns(0).OptionsColumn.AllowEdit = False
                        .Columns(0).AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center

                        .Columns(1).Caption = "Section Code"
                        .Columns(1).Width = 100
                        .Columns(1).OptionsColumn.AllowEdit = False
                        .Columns(1).AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center

                        .Columns(2).Caption = "Brok Type"
                        .Columns(2).Width = 75
                        .Columns(2).AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center

                        .Columns(3).Caption = "Value"
                        .Columns(3).Width = 75
                        .Columns(3).AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center

                        .Columns(4).Caption = "Updated Date"
                        .Columns(4).Width = 125
                        .Columns(4).AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
                        .Columns(4).OptionsColumn.AllowEdit = False

                        .Columns(5).Caption = "Instrument"
                        .Columns(5).Visible = False

                        .Columns(6).Caption = "Sett Type"
                        .Columns(6).Visible = False

                        .OptionsView.ColumnAutoWidth = False
                    End With

                Case CommonConstants.FOID_ClientBrokJobbingUpdate
                    ' Same layout as the delivery grid, except that Brok Type uses
                    ' cmbrepbroktypefor_JB.
                    With grvwldjobbingbrokerage
                        .Columns(0).Caption = "From Date"
                        .Columns(0).Width = 80
                        .Columns(0).OptionsColumn.AllowEdit = False
                        .Columns(0).AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center

                        .Columns(1).Caption = "Section Code"
                        .Columns(1).Width = 110
                        .Columns(1).OptionsColumn.AllowEdit = False
                        .Columns(1).AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center

                        .Columns(2).Caption = "Brok Type"
                        .Columns(2).Width = 80
                        .Columns(2).AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
                        .Columns(2).ColumnEdit = cmbrepbroktypefor_JB

                        .Columns(3).Caption = "Value"
                        .Columns(3).Width = 75
                        .Columns(3).AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center

                        .Columns(4).Caption = "Updated Date"
                        .Columns(4).Width = 125
                        .Columns(4).AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
                        .Columns(4).OptionsColumn.AllowEdit = False

                        .Columns(5).Caption = "Instrument"
                        .Columns(5).Visible = False

                        .Columns(6).Caption = "Sett Type"
                        .Columns(6).Visible = False

                        .OptionsView.ColumnAutoWidth = False
                    End With

                Case CommonConstants.FOID_ClientBrokTurnoverUpdate
                    ' Same layout as the extra grid, except that Brok Type uses
                    ' cmbrepbroktypefor_TO.
                    With grvwldturnoverbrokerage
                        .Columns(0).Caption = "From Date"
                        .Columns(0).Width = 80
                        .Columns(0).OptionsColumn.AllowEdit = False
                        .Columns(0).AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center

                        .Columns(1).Caption = "Section Code"
                        .Columns(1).Width = 100
                        .Columns(1).OptionsColumn.AllowEdit = False
                        .Columns(1).AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center

                        .Columns(2).Caption = "Brok Type"
                        .Columns(2).Width = 75
                        .Columns(2).AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
                        .Columns(2).ColumnEdit = cmbrepbroktypefor_TO

                        .Columns(3).Caption = "Value"
                        .Columns(3).Width = 75
                        .Columns(3).AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center

                        .Columns(4).Caption = "Updated Date"
                        .Columns(4).Width = 125
                        .Columns(4).AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
                        .Columns(4).OptionsColumn.AllowEdit = False

                        .Columns(5).Caption = "Instrument"
                        .Columns(5).Visible = False

                        .Columns(6).Caption = "Sett Type"
                        .Columns(6).Visible = False

                        .OptionsView.ColumnAutoWidth = False
                    End With
            End Select
        Catch ex As Exception
            ' The error is reported and not rethrown, so a failure partway through can leave a
            ' grid half styled.
            funUnhandledException(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Each click on brMainMenu is mapped to an event by the clicked item's Name. The View item
    ''' raises the refresh event and Exit raises the cancel event. Names that match no case are
    ''' ignored.
    ''' </summary>
    Private Sub funMainMenuItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles brMainMenu.ItemClick
        Try
            Select Case e.Item.Name
                Case CommonConstants.MEID_Save
                    RaiseEvent fmClientBrokUpdation_tSaveClick()
                Case CommonConstants.MEID_Discard
                    RaiseEvent fmClientBrokUpdation_tDiscardClick()
                Case CommonConstants.MEID_Reject
                    RaiseEvent fmClientBrokUpdation_tRejectClick()
                Case CommonConstants.MEID_Inward
                    RaiseEvent fmClientBrokUpdation_tInwardClick()
                Case CommonConstants.MEID_View
                    RaiseEvent fmClientBrokUpdation_tRefreshClick()
                Case CommonConstants.MEID_Exit
                    RaiseEvent fmClientBrokUpdation_tCancelClick()
            End Select
        Catch ex As Exception
            funUnhandledException(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Fills the form for strClientNo from the first row of the query result. If the query returns
    ''' no rows, neither the controls nor the form-level state change.
    ''' </summary>
    Private Sub GetClientDetail(ByVal strClientNo As String)
        Dim strQuery As String = ""
        Dim strError As String = ""
        Dim dtClientDetail As DataTable = New DataTable
        Try
            ' Mode 5 with the client number is the only input that varies. Every other argument is
            ' passed as an empty string or zero.
            strQuery = oBrokUpdation.getClientBrokUpdation(gsCompanyID, 5, strClientNo, "", "", "", 0, "", gsSchemaName)
            dtClientDetail = GetTable(strQuery, oDBEngine, sSelectDSN, gsConnStrings(0), strError, gsSchemaName)
            If dtClientDetail.Rows.Count > 0 Then
                ' These fields hold the loaded client's number, record id, inward count, dates and
                ' statuses, so later actions on the form can use them.
                strUpdateclient_no = strClientNo
                iGetClientDetailID = dtClientDetail.Rows(0).Item(CommonConstants.ClBrkUp).ToString
                ctxtclientcode.Text = dtClientDetail.Rows(0).Item(CommonConstants.SyClientCode).ToString
                ctxtClientName.Text = dtClientDetail.Rows(0).Item(CommonConstants.SyClientName).ToString
                ' The WOWINWARD column feeds both the account-type lookup here and iInwardCount
                ' below, so the account type shown and the grid decision come from the same value.
                leAcType.EditValue = dtClientDetail.Rows(0).Item(CommonConstants.WOWINWARD)
                ' Once a client is loaded, its code, name and account type are locked against
                ' editing.
                ctxtclientcode.Enabled = False
                ctxtClientName.Enabled = False
                leAcType.Enabled = False
                iInwardCount = dtClientDetail.Rows(0).Item(CommonConstants.WOWINWARD)
                lstInwrdDate = dtClientDetail.Rows(0).Item(CommonConstants.LSTINWARDDATE).ToString.Trim
                ' The raw column value is assigned to the caption without ToString or Trim, unlike
                ' the other fields.
                barStaticItemfrmInwardDate.Caption = dtClientDetail.Rows(0).Item(CommonConstants.INWARDDATE)
                strLstStatus = dtClientDetail.Rows(0).Item(CommonConstants.LDSTATUS).ToString.Trim
                lstWOWStatus = dtClientDetail.Rows(0).Item(CommonConstants.WOSTATUS).ToString.Trim
                ctxtLdCode.Text = Trim(dtClientDetail.Rows(0).Item(CommonConstants.LDCLIENTCD).ToString)
                ctxtCdslBoId.Text = Trim(dtClientDetail.Rows(0).Item(CommonConstants.CDSLBOID).ToString)
                ctxtNsdlBoId.Text = Trim(dtClientDetail.Rows(0).Item(CommonConstants.NSDLBOID).ToString)
                cTxtLdStatus.Text = Trim(dtClientDetail.Rows(0).Item(CommonConstants.ACLDSTATUS).ToString)
                cTxtCdslStatus.Text = Trim(dtClientDetail.Rows(0).Item(CommonConstants.ASDSTATUS).ToString)
                cTxtNsdlStatus.Text = Trim(dtClientDetail.Rows(0).Item(CommonConstants.NSDSTATUS).ToString)
                ' Only these three status codes update the status caption. Any other code leaves
                ' the caption at its previous value.
                If lstWOWStatus = CommonConstants.Inactive_W Then
                    stbarstatus.Caption = CommonConstants.Inactive
                ElseIf lstWOWStatus = CommonConstants.InActive_WT Then
                    stbarstatus.Caption = CommonConstants.In_Active
                ElseIf lstWOWStatus = CommonConstants.WActive Then
                    stbarstatus.Caption = CommonConstants.Status_Deletion
                End If

                ' Section details are loaded before the grid decision, whichever branch runs
                ' afterwards.
                LoadSectionDetails()
                ' Inward counts 1, 3, 5, 6 and 7 load grid data, using dblBrokDetailID converted
                ' with CInt; this method never sets that field. Any other count, for example 2 or
                ' 4, unbinds all four brokerage grids.
                If iInwardCount = 1 Or iInwardCount = 3 Or iInwardCount = 5 Or iInwardCount = 6 Or iInwardCount = 7 Then
                    Gridviewdata(CInt(dblBrokDetailID), gsGridTableName)
                Else
                    grconlddeliverybrokerage.DataSource = Nothing
                    grconldextrabrokerage.DataSource = Nothing
                    grconldjobbingbrokerage.DataSource = Nothing
                    grconldturnoverbrokerage.DataSource = Nothing
                End If
            End If
        Catch ex As Exception
            ' An exception partway through leaves any controls and fields already set in place,
            ' and the rest unchanged.
            funUnhandledException(ex, Me)
        End Try
    End Sub


End Class
