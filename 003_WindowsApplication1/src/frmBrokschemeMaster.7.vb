' Sets up the brokerage slab grids, loads one scheme into the form and routes menu bar clicks to
' form events. loadGridview captions, sizes and locks the columns of one of four slab grids,
' picked by a mode string. loadDetails fetches a scheme from the CCMClient service and fills the
' header controls from fixed column positions of the first returned row. It then passes the scheme
' code to loadSlabDetails, after storing it in sCurrentScheme. Option Compare Text makes every
' string comparison here ignore case, including the Select Case matches on mode names and menu
' item names.
Option Compare Text

Partial Class frmBrokschemeMaster
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Picks the grid whose enum name matches sMode; a mode matching none of the four cases leaves
    ''' every grid unchanged. Columns are addressed by position, so the bound data must put the same
    ''' seven fields in the same order for the captions to land on the right data. Any exception is
    ''' logged, and the settings after the failing line are skipped.
    ''' </summary>
    Private Sub loadGridview(ByVal sMode As String)
        Dim sResult As String = ""
        Dim ErrorMessage As String = ""
        Dim dt As DataTable = Nothing
        Try
            Select Case sMode
                Case Initialize.eSchemeMode.DeliveryBrok.ToString
                    With grvwlddeliverybrokerage
                        ' Sr.No., Brokerage% and End Qty are locked, which leaves Apply on and
                        ' Start Qty as the only editable visible columns in this grid.
                        .Columns(0).Caption = "Sr.No."
                        .Columns(0).Width = 80
                        .Columns(0).OptionsColumn.AllowEdit = False
                        .Columns(0).AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
                        .Columns(1).Caption = "Brokerage%"
                        .Columns(1).Width = 110
                        .Columns(1).OptionsColumn.AllowEdit = False
                        .Columns(1).AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
                        .Columns(2).Caption = "Apply on"
                        .Columns(2).Width = 80
                        .Columns(2).AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
                        ' Apply on is edited through the rdoApplyOn repository editor instead of
                        ' the grid's default text editor.
                        .Columns(2).ColumnEdit = rdoApplyOn
                        .Columns(3).Caption = "Start Qty"
                        .Columns(3).Width = 75
                        .Columns(3).AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
                        .Columns(4).Caption = "End Qty"
                        .Columns(4).Width = 125
                        .Columns(4).AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
                        .Columns(4).OptionsColumn.AllowEdit = False
                        .Columns(5).Caption = "Interday"
                        ' The Interday and Intraday columns are hidden but kept in the view, so
                        ' their values stay in the bound rows.
                        .Columns(5).Visible = False
                        .Columns(6).Caption = "Intraday"
                        .Columns(6).Visible = False
                        ' With auto width off, the fixed widths set above are used as given rather
                        ' than being stretched or shrunk to fill the grid.
                        .OptionsView.ColumnAutoWidth = False
                    End With
                Case Initialize.eSchemeMode.ExtraBrok.ToString
                    With grvwextrabrokerage
                        .Columns(0).Caption = "Sr.No."
                        .Columns(0).Width = 80
                        .Columns(0).OptionsColumn.AllowEdit = False
                        .Columns(0).AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
                        .Columns(1).Caption = "Brokerage%"
                        .Columns(1).Width = 100
                        .Columns(1).OptionsColumn.AllowEdit = False
                        .Columns(1).AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
                        ' No ColumnEdit is assigned to Apply on in this grid, so it keeps the
                        ' column's default editor, unlike the other three grids.
                        .Columns(2).Caption = "Apply on"
                        .Columns(2).Width = 75
                        .Columns(2).AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
                        .Columns(3).Caption = "Start Qty"
                        .Columns(3).Width = 75
                        .Columns(3).AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
                        .Columns(4).Caption = "End Qty"
                        .Columns(4).Width = 125
                        .Columns(4).AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
                        .Columns(4).OptionsColumn.AllowEdit = False
                        .Columns(5).Caption = "Interday"
                        .Columns(5).Visible = False
                        .Columns(6).Caption = "Intraday"
                        .Columns(6).Visible = False
                        .OptionsView.ColumnAutoWidth = False
                    End With
                Case Initialize.eSchemeMode.JobBrok.ToString
                    With grvwldjobbingbrokerage
                        .Columns(0).Caption = "Sr.No."
                        .Columns(0).Width = 80
                        .Columns(0).OptionsColumn.AllowEdit = False
                        .Columns(0).AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
                        .Columns(1).Caption = "Brokerage%"
                        .Columns(1).Width = 110
                        .Columns(1).OptionsColumn.AllowEdit = False
                        .Columns(1).AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
                        .Columns(2).Caption = "Apply on"
                        .Columns(2).Width = 80
                        .Columns(2).AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
                        ' The jobbing grid uses its own Apply on editor, rdoJobApplyOn.
                        .Columns(2).ColumnEdit = rdoJobApplyOn
                        .Columns(3).Caption = "Start Qty"
                        .Columns(3).Width = 75
                        .Columns(3).AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
                        .Columns(4).Caption = "End Qty"
                        .Columns(4).Width = 125
                        .Columns(4).AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
                        .Columns(4).OptionsColumn.AllowEdit = False
                        .Columns(5).Caption = "Interday"
                        .Columns(5).Visible = False
                        .Columns(6).Caption = "Intraday"
                        .Columns(6).Visible = False
                        .OptionsView.ColumnAutoWidth = False

                    End With
                Case Initialize.eSchemeMode.TurnoverBrok.ToString
                    With grvwldturnoverbrokerage
                        .Columns(0).Caption = "Sr.No."
                        .Columns(0).Width = 80
                        .Columns(0).OptionsColumn.AllowEdit = False
                        .Columns(0).AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
                        .Columns(1).Caption = "Brokerage%"
                        .Columns(1).Width = 100
                        .Columns(1).OptionsColumn.AllowEdit = False
                        .Columns(1).AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
                        .Columns(2).Caption = "Apply on"
                        .Columns(2).Width = 75
                        .Columns(2).AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
                        ' The turnover grid uses rdoTurnoverApplyOn for Apply on.
                        .Columns(2).ColumnEdit = rdoTurnoverApplyOn
                        .Columns(3).Caption = "Start Qty"
                        .Columns(3).Width = 75
                        .Columns(3).AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
                        .Columns(4).Caption = "End Qty"
                        .Columns(4).Width = 125
                        .Columns(4).AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
                        .Columns(4).OptionsColumn.AllowEdit = False
                        .Columns(5).Caption = "Interday"
                        .Columns(5).Visible = False
                        .Columns(6).Caption = "Intraday"
                        .Columns(6).Visible = False
                        .OptionsView.ColumnAutoWidth = False
                    End With
            End Select
        Catch ex As Exception
            ModCommon.LogEvent(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Requests the scheme by code, passing empty strings for the other three filter arguments, and
    ''' reads the XML reply into a DataTable.
    ''' </summary>
    Private Sub loadDetails(ByVal sSchemecode As String)
        Dim sResult As String = ""
        Dim ErrorMessage As String = ""
        Dim dt As New DataTable
        Try
            sResult = CCMClient.getBrokerageschemeMaster(ModCommon.HeaderData, CCMService.ModEnum.Master, sSchemecode, "", "", "", ModCommon.GetClientApp)
            dt = ModXml.DataSetFromXML(sResult, ModCommon.XMLTypeDataset, ModCommon.StatusTypeInfo, ModCommon.TableNames(0), ErrorMessage, ModCommon.GetClientApp)
            ' When no row comes back, the form and sCurrentScheme keep their previous values and
            ' the slab grids are not reloaded.
            If dt.Rows.Count > 0 Then
                ' sCurrentScheme takes the requested code, not the code text shown from column 7,
                ' and is set before loadSlabDetails reads it.
                sCurrentScheme = sSchemecode
                Me.ctxtSchemeCode.Text = dt.Rows(0)(7).ToString.Trim
                ' The firm lookup gets both EditValue and Text from column 1, so the editor shows
                ' that value even when it is not found among the lookup's items.
                Me.leFirm.EditValue = dt.Rows(0)(1).ToString.Trim
                Me.leFirm.Text = dt.Rows(0)(1).ToString.Trim
                Me.ctxtSchemeDesc.Text = dt.Rows(0)(8).ToString.Trim
                ' These three columns are assigned through ToString, so a DBNull shows as empty
                ' text and the remaining controls and slab grids are still loaded.
                Me.ctxtACOPcharges.Text = dt.Rows(0)(30).ToString
                Me.ntxtmarginmoneymin.Text = dt.Rows(0)(55).ToString
                Me.ntxtmarginmoneymax.Text = dt.Rows(0)(56).ToString
                ' IsDate screens out DBNull and unparseable text, so CDate only runs on a value
                ' that converts; otherwise the picker text is cleared.
                If IsDate(dt.Rows(0)(16)) = False Then
                    Me.ddpStartDate.Text = ""
                Else
                    Me.ddpStartDate.DateTime = CDate(dt.Rows(0)(16))
                End If
                If IsDate(dt.Rows(0)(17)) = False Then
                    Me.ddpEndDate.Text = ""
                Else
                    Me.ddpEndDate.DateTime = CDate(dt.Rows(0)(17))
                End If
                ' Only the text "1" checks the box; "0", empty text or a DBNull value all leave it
                ' unchecked. The same rule holds for columns 129 and 131 below.
                If dt.Rows(0)(97).ToString = "1" Then
                    Me.chkSEBI10000Retain.CheckState = CheckState.Checked
                Else
                    Me.chkSEBI10000Retain.CheckState = CheckState.Unchecked
                End If
                If dt.Rows(0)(129).ToString = "1" Then
                    Me.chkReverseBrokSlab.CheckState = CheckState.Checked
                Else
                    Me.chkReverseBrokSlab.CheckState = CheckState.Unchecked
                End If
                Me.ctxtReversalSchemeCode.Text = dt.Rows(0)(130).ToString
                If dt.Rows(0)(131).ToString = "1" Then
                    Me.chkCheckWithDp.CheckState = CheckState.Checked
                Else
                    Me.chkCheckWithDp.CheckState = CheckState.Unchecked
                End If
                ' The slab grids are loaded last, only after the header fields have been filled.
                loadSlabDetails(sCurrentScheme)
            End If
        Catch ex As Exception
            ' A failure in the service call, in parsing, or in reading any column by position is
            ' logged. The fields filled before it keep their new values, and the slab load is
            ' skipped.
            ModCommon.LogEvent(ex, Me)
        End Try
    End Sub

#Region "menubar initialization"

    ''' <summary>
    ''' Matches the clicked item's Name against the eMenubar enum names and raises the matching form
    ''' event; items with any other name are ignored.
    ''' </summary>
    Private Sub brMainMenu_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles brMainMenu.ItemClick
        Try
            Select Case e.Item.Name
                Case Initialize.eMenubar.Master.ToString
                    RaiseEvent Master()
                Case Initialize.eMenubar.Exit.ToString
                    RaiseEvent [Exit]()
                Case Initialize.eMenubar.Print.ToString
                    ' The Print item raises the Brokeragescheme event.
                    RaiseEvent Brokeragescheme()
                Case Initialize.eMenubar.Save.ToString
                    RaiseEvent Save()
                Case Initialize.eMenubar.Delete.ToString
                    RaiseEvent Delete()
                Case Initialize.eMenubar.Report.ToString
                    RaiseEvent Report()
            End Select
        Catch ex As Exception
            ' Handlers of these events run synchronously inside RaiseEvent, so an exception thrown
            ' in a handler is caught and logged here.
            ModCommon.LogEvent(ex, Me)
        End Try
    End Sub

#End Region
End Class
