' Supports an export screen. Three functions turn checkbox states into optional SQL condition
' fragments, each starting with " and " so a caller can append it to an existing WHERE clause. A
' reset routine unchecks and disables the filter options after an export and zeroes the shared
' selection counter. Two lookup editors fill themselves once, when their handles are created, from
' fixed two-row queries. The XML export checkbox turns those lookups on and off. Exceptions are
' passed to CatchOperations.
Imports System.ComponentModel
Imports DevExpress.XtraSpreadsheet
Imports DevExpress.XtraEditors
Partial Public Class frmFatcaDetailsExport
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Puts the filters back to a locked state after an export: all option checkboxes are unchecked
    ''' and disabled, the firm lookup and date range are disabled, and the selected-client option is
    ''' set. The counter label and the selectcount field are both set to zero so they still agree.
    ''' </summary>
    Private Function ClearDataAfterExport()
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
            lblcount.Text = "0"
            selectcount = 0
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Function
    ''' <summary>
    ''' Returns a fragment limiting tblclmast.cclientstatus to 'T' when modified data is checked,
    ''' otherwise an empty string. The caller's query must already join tblclmast for this to apply.
    ''' </summary>
    Private Function GetModifiedDataClient() As String
        Try
            If chkmodifieddata.Checked = True Then
                GetModifiedDataClient = " and tblclmast.cclientstatus = 'T' "
            Else
                GetModifiedDataClient = String.Empty
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Function
    ''' <summary>
    ''' pcColName is placed into the SQL exactly as given, so the caller supplies the qualified
    ''' column. For example, "t.col" with the box checked gives " and t.col ='Y' ".
    ''' </summary>
    Private Function IgnoreInActiveClient(ByVal pcColName As String) As String
        Try
            If chkignoreinactiveclient.Checked = True Then
                IgnoreInActiveClient = " and " & pcColName & " ='Y' "
            Else
                IgnoreInActiveClient = String.Empty

            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Function


    ''' <summary>
    ''' When the box is unchecked this returns a single space rather than an empty string, which
    ''' concatenates harmlessly.
    ''' </summary>
    Private Function OnlyUnExportedClient() As String
        Try
            Dim lcClinetExport As String = " "
            If chkonlyunexpclient.Checked = False Then
                OnlyUnExportedClient = lcClinetExport

            Else
                ' Matches a client if any per-exchange export flag is 'N' or nfatcaexport is 0.
                ' The outer parentheses keep these ORs grouped as one condition after the caller's
                ' preceding ANDs.
                lcClinetExport = " and (tblldcldetails.cbseuccexport='N' or tblldcldetails.cmcxuccexport='N' or  " &
                                    "tblldcldetails.cnseuccexport='N' or tblldcldetails.cncdxuccexport='N'  or  " &
                                    "tblldcldetails.cnsecuruccexport='N' or tblldcldetails.cmcxcuruccexport='N' or  " &
                                    "tblldcldetails.cicexuccexport='N' or tblldcldetails.cmcxspotuccexport='N' or  " &
                                    "tblldcldetails.cmcxcashuccexport='N' or tblclmast.nfatcaexport= 0) "
                OnlyUnExportedClient = lcClinetExport

            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Function
    ''' <summary>
    ''' Only disables the date range when the whole-date option is checked. Unchecking it does not
    ''' enable the dates again here.
    ''' </summary>
    Private Sub chkEditEntireDt_Validating(sender As Object, e As CancelEventArgs) Handles chkEditEntireDt.Validating
        Try

            If chkEditEntireDt.CheckState = CheckState.Checked Then
                dteditStartOpening.Enabled = False
                dteditEndOpening.Enabled = False

            End If

        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub


    ''' <summary>
    ''' sender is used late-bound as the report-type lookup. The DataSource check means the columns
    ''' are added only on the first handle creation, so they are not duplicated if the handle is
    ''' recreated.
    ''' </summary>
    Private Sub leReportType_HandleCreated(sender As Object, e As EventArgs) Handles leReportType.HandleCreated
        Dim lcValSql As String = "" : Dim lcErrMsg As String = ""
        Try
            With sender
                If .Properties.DataSource Is Nothing Then
                    ' The two-row list is built by selecting constants from dual, so no table is
                    ' read. The code '01' or '02' becomes the edit value.
                    lcValSql = "Select '01' as ""CACHOLDERTYPECODE"" , 'US Reportable' as ""CACHOLDERTYPEDESC"" from dual  "
                    lcValSql = lcValSql + " union all select '02' as ""CACHOLDERTYPECODE"" , 'Other Reportable' as ""CACHOLDERTYPEDESC"" from dual"


                    .Properties.DataSource = LD_DataTable(lcValSql, gcUserId, gcUserPass, gcDataString(0), lcErrMsg).DefaultView
                    .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("CACHOLDERTYPECODE", 10, "Report Type"))
                    .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("CACHOLDERTYPEDESC", 10, "Report Type"))
                    .Properties.ValueMember = "CACHOLDERTYPECODE" : .Properties.DisplayMember = "CACHOLDERTYPEDESC"

                    .Properties.ShowPopupShadow = False
                    .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                    ' Hides the code column, so the popup shows only the description.
                    .Properties.Columns(0).Visible = False
                End If
            End With
        Catch ex As Exception
            CatchOperations(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Same one-time fill as the report-type lookup, but the control is named directly. The value
    ''' is 'I' or 'N' and the shown text is Individual or Non-Individual.
    ''' </summary>
    Private Sub leEntityType_HandleCreated(sender As Object, e As EventArgs) Handles leEntityType.HandleCreated
        Dim lcValSql As String = "" : Dim lcErrMsg As String = ""
        Try
            With Me.leEntityType
                If .Properties.DataSource Is Nothing Then

                    lcValSql = "Select 'Individual' as ""CUCCCATEGORY"",'I' as ""CATEGORY"" from dual union all Select 'Non-Individual' as ""CUCCCATEGORY"",'N' as ""CATEGORY"" from dual "

                    .Properties.DataSource = LD_DataTable(lcValSql, gcUserId, gcUserPass, gcDataString(0), lcErrMsg).DefaultView
                    .Properties.ShowPopupShadow = False
                    .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                    ' The dropdown never opens, so a value is chosen by typing with autocomplete.
                    .Properties.ShowDropDown = DevExpress.XtraEditors.Controls.ShowDropDown.Never

                    .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("CUCCCATEGORY", 20, "Entity Type"))
                    .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("CATEGORY", 20, "Entity Type"))
                    .Properties.DisplayMember = "CUCCCATEGORY" : .Properties.ValueMember = "CATEGORY"

                    .Properties.Columns(1).Visible = False 'Dont make it visible.

                End If
            End With
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Both lookups can be edited only while XML export is checked. Unchecking it also clears their
    ''' values, so an earlier choice is not kept for a later export.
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
End Class
