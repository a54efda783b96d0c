' Builds and shows an export list from the user's filter choices. Filter values from the check
' boxes, lookups and date editors go to objImportExport, which returns a query string.
' dbUtil.dbGetDataTable runs that query, and the resulting table is bound to the grid. The
' report-type and entity-type lookups fill themselves the first time their handles are created.
' Check-box handlers keep the US and non-US export options exclusive and switch the dependent
' filters on or off. Every failure is passed to subHandleExceptionMessage instead of being
' rethrown.
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraSpreadsheet.Commands
Imports ZENSATRO.DAL
Imports TORVEDOR

Partial Public Class frmFatcaDetailsExport
    Inherits DevExpress.XtraEditors.XtraForm
    ''' <summary>
    ''' Holds the most recently loaded result; the grid is bound to its DefaultView, so it is
    ''' replaced on each load.
    ''' </summary>
    Dim tmpFatcaExportData As DataTable
    ''' <summary>
    ''' Editor put on the grid's Action column whenever a load returns rows.
    ''' </summary>
    Dim repAccountHolderType As RepositoryItemCheckEdit
    ''' <summary>
    ''' Set back to zero in subReset at the same time as lblcount is cleared.
    ''' </summary>
    Dim countchip As Integer
    ''' <summary>
    ''' Builds the query strings for the export and the report-type list. It must be assigned before
    ''' the loaders or the report-type lookup run.
    ''' </summary>
    Dim objImportExport As clsImportExport
    Dim objMasterLookup As clsMasterLookup

    ''' <summary>
    ''' Returns the query text it ran. If anything throws, the error is reported and the function
    ''' returns Nothing, which is the Visual Basic default.
    ''' </summary>
    Private Function subLoadFatcaExport() As String
        Try
            Dim strsql, strIn As String
            strsql = String.Empty
            strIn = ""
            ' Mode 2 requests the export rows. Both dates pass through .Date, so the time part is
            ' dropped and only whole days reach the query builder.
            strsql = objImportExport.getexportFatcadetails(gstrUserID, 2, lefirm.EditValue, chkpoagurdian.Checked, chkFATCAxmlExport.Checked, chkonlyunexpclient.Checked, chkmodifieddata.Checked, chkignoreinactiveclient.Checked, chkFATCAUSExport.Checked, ChkFATCANonUSExport.Checked, leReportType.EditValue, leEntityType.EditValue, dteditStartOpening.DateTime.Date, dteditEndOpening.DateTime.Date, chkEditEntireDt.Checked, gstrClientMachineInfo)
            tmpFatcaExportData = dbUtil.dbGetDataTable(strsql, gstrConnectionString, gstrDBName, gstrSchemaNames(0), strIn, gstrClientMachineInfo)

            ' The grid is rebound on every load. With no rows it shows an empty, read-only
            ' result.
            If tmpFatcaExportData.Rows.Count > 0 Then
                grvConFatcaExport.DataSource = tmpFatcaExportData.DefaultView
                grvwFatcaExport.OptionsBehavior.Editable = True
                ' The result must include a column named Action for this editor to attach.
                grvwFatcaExport.Columns("Action").ColumnEdit = repAccountHolderType
            Else
                grvConFatcaExport.DataSource = tmpFatcaExportData.DefaultView
                grvwFatcaExport.OptionsBehavior.Editable = False
            End If

            Return strsql
        Catch ex As Exception
            subHandleExceptionMessage(ex, Me)
        End Try
    End Function

    ''' <summary>
    ''' Puts the filter controls into their default state: every listed check box is cleared and
    ''' disabled, the firm lookup and both date editors are disabled, and only chkselectedclient
    ''' ends up checked.
    ''' </summary>
    Private Function subReset()
        Try
            lefirm.Enabled = False
            chkEditEntireDt.CheckState = CheckState.Unchecked
            chkignoreinactiveclient.CheckState = CheckState.Unchecked
            chkmodifieddata.CheckState = CheckState.Unchecked
            chkonlyunexpclient.CheckState = CheckState.Unchecked
            chkselectall.CheckState = CheckState.Unchecked
            chkpoagurdian.CheckState = CheckState.Unchecked

            chkEditEntireDt.Enabled = False
            chkignoreinactiveclient.Enabled = False
            chkmodifieddata.Enabled = False
            chkonlyunexpclient.Enabled = False
            chkselectall.Enabled = False
            dteditEndOpening.Enabled = False
            dteditStartOpening.Enabled = False
            chkselectedclient.Checked = True
            chkpoagurdian.Enabled = False
            lblcount.Text = ""
            countchip = 0
        Catch ex As Exception
            subHandleExceptionMessage(ex, Me)
        End Try
    End Function

    ''' <summary>
    ''' Returns a fixed SQL fragment for the caller to append when the modified-data box is checked,
    ''' and an empty string otherwise.
    ''' </summary>
    Private Function subSetN() As String
        Try
            If chkmodifieddata.Checked = True Then
                Return " AND 1=1 --AND TRUNC(NVL(CH.KYC_DATE,SYSDATE))<TRUNC(SYSDATE-365) "
            Else
                Return String.Empty
            End If
        Catch ex As Exception
            subHandleExceptionMessage(ex, Me)
        End Try
    End Function

    Private Function subIgnoreInactive(ByVal strFirm As String) As String
        Try
            If chkignoreinactiveclient.Checked = True Then
                ' Any quote in the firm value is doubled before it is embedded, so a firm of A'B
                ' becomes 'A''B' in the SQL text.
                Return " AND CH.FC_STS <> 'INACTIVE' AND CH.FC_FIRM = '" & Replace(strFirm, "'", "''") & "' " & ""
            Else
                Return String.Empty
            End If
        Catch ex As Exception
            subHandleExceptionMessage(ex, Me)
        End Try
    End Function
    Private Function subSetSharp() As String
        Try
            Dim strWhere As String = "ch.first_name IS NOT NULL AND ch.gender IS NOT NULL AND ch.date_of_birth IS  NOT NULL AND ch.email_id IS NOT NULL AND   ch.resident_country IS NOT NULL AND ch.curr_cntry_address IS NOT NULL AND ch.ind_address1 IS NOT NULL AND ch.ind_approver1_id IS NOT NULL "
        Catch ex As Exception
            subHandleExceptionMessage(ex, Me)
        End Try
    End Function


    ''' <summary>
    ''' Disables the date range only when the entire-date box is checked. Unchecking the box does
    ''' not re-enable the dates here.
    ''' </summary>
    Private Sub chkEditEntireDt_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles chkEditEntireDt.Validating
        Try
            If chkEditEntireDt.CheckState = CheckState.Checked Then
                dteditStartOpening.Enabled = False
                dteditEndOpening.Enabled = False
            End If

        Catch ex As Exception
            subHandleExceptionMessage(ex, Me)
        End Try
    End Sub


    ''' <summary>
    ''' The lookup is only filled while it has no data source, so handle re-creation does not query
    ''' the database again.
    ''' </summary>
    Private Sub leReportType_HandleCreated(sender As Object, e As EventArgs) Handles leReportType.HandleCreated
        Dim strsql As String = ""
        Dim strIn As String = ""
        Try
            ' Sender is used late-bound, so these member calls are resolved at run time rather
            ' than checked when compiling.
            With sender
                If IsNothing(.Properties.DataSource) = True Then
                    ' Mode 3 requests the report-type list, so every filter argument is passed as
                    ' an empty string.
                    strsql = objImportExport.getexportFatcadetails(gstrUserID, 3, "", "", "", "", "", "", "", "", "", "", "", "", "", gstrClientMachineInfo)

                    .Properties.DataSource = dbUtil.dbGetDataTable(strsql, gstrConnectionString, gstrDBName, gstrSchemaNames(0), strIn, gstrClientMachineInfo).DefaultView

                    .Properties.Columns.Add(New LookUpColumnInfo("report_name", 10, "A"))
                    .Properties.Columns.Add(New LookUpColumnInfo("report_type", 10, "A"))
                    .Properties.DisplayMember = "report_name"
                    .Properties.ValueMember = "report_type"
                    .Properties.ShowPopupShadow = False
                    .Properties.SearchMode = SearchMode.AutoComplete
                    ' Hides report_name in the popup, which leaves report_type as the visible
                    ' column while report_name stays the text shown in the editor.
                    .Properties.Columns(0).Visible = False
                End If
            End With
            ' Runs on every handle creation, including when the source was already set.
            sender.Properties.NullText = Nothing
        Catch ex As Exception
            subHandleExceptionMessage(ex, Nothing)
        End Try
    End Sub

    Private Sub leEntityType_HandleCreated(sender As Object, e As EventArgs) Handles leEntityType.HandleCreated
        Dim strsql As String = ""
        Dim strIn As String = ""
        Try
            With leEntityType
                If IsNothing(.Properties.DataSource) = True Then
                    ' Fetches the category list that fills the entity-type lookup.
                    strsql = objMasterLookup.getUcccategory(gstrUserID, 1, Nothing)


                    .Properties.DataSource = dbUtil.dbGetDataTable(strsql, gstrConnectionString, gstrDBName, gstrSchemaNames(0), strIn, Nothing).DefaultView

                    .Properties.ShowPopupShadow = False
                    .Properties.SearchMode = SearchMode.AutoComplete
                    ' The popup never opens by itself. Values are picked by typing with
                    ' auto-complete, and ucccategory_desc is what is shown.
                    .Properties.ShowDropDown = ShowDropDown.Never
                    .Properties.Columns.Add(New LookUpColumnInfo("ucccategory_desc", 20, "A"))
                    Dim col As Integer = .Properties.Columns.Add(New LookUpColumnInfo("ucccategory_type", 20, "A"))
                    .Properties.DisplayMember = "ucccategory_desc"
                    .Properties.ValueMember = "ucccategory_type"
                    .Properties.Columns(1).Visible = False

                End If
            End With
        Catch ex As Exception
            subHandleExceptionMessage(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Unchecking clears both lookups, so later loads pass Nothing for report type and entity type.
    ''' </summary>
    Private Sub chkFATCAxmlExport_CheckStateChanged(sender As Object, e As EventArgs) Handles chkFATCAxmlExport.CheckStateChanged

        If chkFATCAxmlExport.CheckState = CheckState.Checked Then
            leEntityType.Enabled = True
            leReportType.Enabled = True
        Else
            leEntityType.Enabled = False
            leReportType.Enabled = False
            leEntityType.EditValue = Nothing
            leReportType.EditValue = Nothing
        End If

    End Sub

    ''' <summary>
    ''' Enablement depends on both export boxes together. Example: if US is checked while non-US is
    ''' already checked, this handler disables the filters and clears non-US. The non-US handler
    ''' then fires, sees US still checked, and leaves the filters disabled.
    ''' </summary>
    Private Sub chkFATCAUSExport_CheckedChanged(sender As Object, e As EventArgs) Handles chkFATCAUSExport.CheckedChanged

        If chkFATCAUSExport.CheckState = CheckState.Checked Or ChkFATCANonUSExport.CheckState = CheckState.Checked Then
            chkpoagurdian.Enabled = False
            chkonlyunexpclient.Enabled = False
            chkmodifieddata.Enabled = False
            chkignoreinactiveclient.Enabled = False
            chkfatcanewformat.Enabled = False

        Else
            chkpoagurdian.Enabled = True
            chkonlyunexpclient.Enabled = True
            chkmodifieddata.Enabled = True
            chkignoreinactiveclient.Enabled = True
            chkfatcanewformat.Enabled = True

        End If

        If chkFATCAUSExport.CheckState = CheckState.Checked Then
            ChkFATCANonUSExport.CheckState = CheckState.Unchecked
        End If

    End Sub


    ''' <summary>
    ''' Mirror of the US handler. Clearing US here fires that handler in turn, which sees this box
    ''' checked and keeps the filters disabled.
    ''' </summary>
    Private Sub ChkFATCANonUSExport_CheckedChanged(sender As Object, e As EventArgs) Handles ChkFATCANonUSExport.CheckedChanged

        If ChkFATCANonUSExport.CheckState = CheckState.Checked Or chkFATCAUSExport.CheckState = CheckState.Checked Then
            chkpoagurdian.Enabled = False
            chkonlyunexpclient.Enabled = False
            chkmodifieddata.Enabled = False
            chkignoreinactiveclient.Enabled = False
            chkfatcanewformat.Enabled = False
        Else
            chkpoagurdian.Enabled = True
            chkonlyunexpclient.Enabled = True
            chkmodifieddata.Enabled = True
            chkignoreinactiveclient.Enabled = True
            chkfatcanewformat.Enabled = True

        End If


        If ChkFATCANonUSExport.CheckState = CheckState.Checked Then chkFATCAUSExport.CheckState = CheckState.Unchecked

    End Sub

End Class
