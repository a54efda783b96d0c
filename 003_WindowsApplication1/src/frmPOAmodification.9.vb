' Sets up the columns of two DevExpress grids on a POA modification form and fills the editors
' used inside their cells. PopulateGrid3 takes a selector string and gives each column of either
' the master POA grid or the holder grid its caption, bound field, width, alignment and sometimes
' an in-cell editor. SetRepoGridLookupEdit runs database queries through moModificationQueries and
' gdsetDatasource, loads the results into repository editors and attaches those editors to grid
' columns. Both methods put editors on some of the same columns, so the one called last decides
' which editor a column ends up with. Option Compare Text makes the string Select Case matches in
' both methods ignore letter case.
Option Compare Text

Imports System.ComponentModel
Imports Common.OracleConnection
Imports DevExpress.Data.ODataLinq.Helpers
Imports DevExpress.ClipboardSource.SpreadsheetML
Imports DevExpress.Skins
Imports DevExpress.Utils.Filtering
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.BandedGrid
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Base.ViewInfo
Imports DevExpress.XtraGrid.Views.Card
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraRichEdit.Model
Imports TORVEDOR
Imports ZENSATRO.gignJobPostBack

Partial Public Class frmPOAmodification
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

    ''' <summary>
    ''' Converted to text with CStr and passed as the seventh query argument when the severity list
    ''' is loaded from queries 11 and 12.
    ''' </summary>
    Private c98e99ca44c2b6e07622b7ac335a51005 As Integer


    ''' <summary>
    ''' Addresses columns by position (0 to 11 on the master grid, 0 to 2 on the holder grid), so
    ''' each grid must already have that many columns before this runs. A selector that matches
    ''' neither grid name leaves both grids unchanged.
    ''' </summary>
    Private Sub PopulateGrid3(ByVal grid3 As String)
        Dim sAeID As String = ""
        Dim sAeError As String = ""
        Dim dt As DataTable

        Try
            Select Case grid3
                ' The grid name is matched case-insensitively because of Option Compare Text, so
                ' "POAMASTER" and "poamaster" pick the same branch.
                Case gGridPoaMaster
                    With grvwcdslmasterpoa
                        .Columns(0).Caption = "Select"
                        .Columns(0).Width = 5
                        ' The "chk" field is shown with the severity image combo rather than a
                        ' check box, so the cell holds a value from that combo's item list.
                        .Columns(0).FieldName = "chk"
                        .Columns(0).AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default
                        ' PopulateGrid3 and SetRepoGridLookupEdit both assign editors to master
                        ' columns 0 and 3 and holder column 0. Whichever runs last decides which
                        ' editor a column uses.
                        .Columns(0).ColumnEdit = repoSeverityCombo
                        .Columns(1).Caption = "Client Name"
                        .Columns(1).Width = 15
                        .Columns(1).FieldName = "clientname"
                        .Columns(1).AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default
                        ' repoClientNameLookup has no rows until SetRepoGridLookupEdit runs with
                        ' gClients and the client query returns data.
                        .Columns(1).ColumnEdit = repoClientNameLookup
                        .Columns(2).Caption = "Client Code"
                        .Columns(2).Width = 10
                        .Columns(2).FieldName = "clientcode"
                        .Columns(2).AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default
                        .Columns(3).Caption = "POA Product"
                        .Columns(3).Width = 10
                        .Columns(3).FieldName = "poaprodcode"
                        .Columns(3).AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default
                        ' This editor gets its Space close-up key, read-only text box and "(none)"
                        ' null text at the start of every SetRepoGridLookupEdit call.
                        .Columns(3).ColumnEdit = c698f9921617832deabecd74731a017aa
                        .Columns(4).Caption = "Signatory"
                        .Columns(4).Width = 8
                        .Columns(4).FieldName = "signcode"
                        .Columns(4).AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default
                        .Columns(4).ColumnEdit = repoSignatoryLookup
                        .Columns(5).Caption = "Acknowledgement Date"
                        .Columns(5).Width = 10
                        .Columns(5).FieldName = "signdate"
                        ' Only the format type is set, with no format string, so dates use the
                        ' default DateTime display.
                        .Columns(5).DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
                        .Columns(6).Caption = "POA Date"
                        .Columns(6).Width = 10
                        .Columns(6).FieldName = "poadate"
                        .Columns(6).DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
                        .Columns(6).AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default
                        .Columns(7).Caption = "Expiry POA"
                        .Columns(7).Width = 10
                        .Columns(7).FieldName = "expirydate"
                        .Columns(7).DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
                        .Columns(8).Caption = "Status"
                        .Columns(8).Width = 8
                        .Columns(8).FieldName = "postatus"
                        .Columns(8).AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default
                        .Columns(8).ColumnEdit = repoPoaStatusCombo
                        .Columns(9).Caption = "Remarks"
                        .Columns(9).Width = 30
                        .Columns(9).FieldName = "ptremarks"
                        .Columns(9).AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default
                        .Columns(10).Caption = "GUID"
                        .Columns(10).Width = 30
                        .Columns(10).FieldName = "POA_GUID"
                        .Columns(10).AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default
                        .Columns(11).Caption = "FINAL_POA"
                        .Columns(11).Width = 20
                        .Columns(11).FieldName = "FINAL_POA"
                        .Columns(11).ColumnEdit = repoFinalPoaCheck
                        ' Resizes the master columns to fit their content after the fixed widths
                        ' above have been set.
                        .BestFitColumns()
                    End With
                Case gGridHolder
                    With grvwcdslholder
                        .Columns(0).Caption = "POA Holder"
                        .Columns(0).Width = 25
                        .Columns(0).FieldName = "pcode"
                        .Columns(0).AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default
                        .Columns(1).Caption = "Description"
                        .Columns(1).Width = 100
                        .Columns(1).FieldName = "PDESC"
                        .Columns(1).AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default
                        .Columns(2).Caption = "Client Code"
                        .Columns(2).Width = 100
                        .Columns(2).FieldName = "clientname"
                        ' Column 2 shows the clientname field as read-only, so holder users can
                        ' view it but not edit it.
                        .Columns(2).OptionsColumn.AllowEdit = False
                        .Columns(2).AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default
                    End With

            End Select

        Catch ex As Exception
            ' If a column index is out of range or a property set fails, the settings already
            ' applied stay in place and the error goes to ErrorHandler instead of the caller.
            ErrorHandler(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Runs the query for the named editor and only rebinds when the query returns rows. When a
    ''' query returns Nothing or no rows, the severity combo keeps just "-- Select --" and the
    ''' lookups stay cleared.
    ''' </summary>
    Public Sub SetRepoGridLookupEdit(ByRef Repositoryname As String, ByRef lcfirmcode As String, ByRef lccalledfromMultifirm As String)
        Dim dt As DataTable
        Dim sSQL As String = ""
        Dim sErrorMsg As String = ""
        Dim sAeID As String = ""
        Dim iResult As Integer = 0
        ' These settings run before the Try and for every Repositoryname, so an exception here
        ' reaches the caller instead of ErrorHandler.
        c698f9921617832deabecd74731a017aa.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.Space)
        c698f9921617832deabecd74731a017aa.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        c698f9921617832deabecd74731a017aa.NullText = "(none)"
        Dim repoprovider As DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit = New DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit()
        Dim rtpriority As DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit = New DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit()
        Dim repoprodcode As DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit = New DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit()

        Try
            Select Case Repositoryname
                Case gSeverity
                    With repoSeverityCombo
                        .Items.Clear()
                        ' The list starts with "-- Select --" only, so if both queries below
                        ' return nothing, that is the only choice offered.
                        .Items.AddRange(New Object() {New DevExpress.XtraEditors.Controls.ImageComboBoxItem("-- Select --", "-- Select --", 0)})
                        sSQL = CStr(moModificationQueries.getPOAmodification(gsDBType, 11, "", "", "", "", "", "", CStr(c98e99ca44c2b6e07622b7ac335a51005), False, gsAppUser))
                        dt = gdsetDatasource(sSQL, gsConnUser, gsConnPassword, gsConnServers(0), sErrorMsg, gsAppUser)
                        If Not dt Is Nothing Then
                            ' Only the row count matters here; the items added are fixed text and
                            ' none of the returned values is read.
                            If dt.Rows.Count > 0 Then
                                repoSeverityCombo.Items.Clear()
                                repoSeverityCombo.Items.AddRange(New Object() {New DevExpress.XtraEditors.Controls.ImageComboBoxItem("-- Select --", "-- Select --", 0),
                                                                                               New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Minor", "Minor", 1)
                                                                                   })
                            End If
                        End If

                        ' A non-empty result here replaces the list built from query 11. If query
                        ' 11 has rows and query 12 has none, the list is "-- Select --, Minor". If
                        ' query 12 has rows, the list is "-- Select --, Minor, Critical", whatever
                        ' query 11 returned.
                        sSQL = CStr(moModificationQueries.getPOAmodification(gsDBType, 12, "", "", "", "", "", "", CStr(c98e99ca44c2b6e07622b7ac335a51005), False, gsAppUser))
                        dt = gdsetDatasource(sSQL, gsConnUser, gsConnPassword, gsConnServers(0), sErrorMsg, gsAppUser)
                        If Not dt Is Nothing Then
                            If dt.Rows.Count > 0 Then
                                repoSeverityCombo.Items.Clear()
                                repoSeverityCombo.Items.AddRange(New Object() {New DevExpress.XtraEditors.Controls.ImageComboBoxItem("-- Select --", "-- Select --", 0),
                                                                                               New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Minor", "Minor", 1),
                                                                                               New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Critical", "Critical", 2)
                                                                                   })
                            End If
                        End If

                        .CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.Space)
                        .TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
                    End With
                    ' Both grids' first columns share this combo, so the same severity list
                    ' applies in each.
                    grvwcdslholder.Columns(0).ColumnEdit = repoSeverityCombo
                    grvwcdslmasterpoa.Columns(0).ColumnEdit = repoSeverityCombo
                Case gClients
                    With repoClientNameLookup
                        .NullText = ""
                        ' Clearing the data source first means an empty or failed query leaves the
                        ' lookup with no rows instead of the previous list.
                        .DataSource = Nothing
                        dt = Nothing
                        sSQL = CStr(moModificationQueries.getPOAmodification(gsDBType, 13, CStr(gFirmCode), "", "", "", "", "", "", False, gsAppUser))
                        dt = gdsetDatasource(sSQL, gsConnUser, gsConnPassword, gsConnServers(0), sErrorMsg, gsAppUser)
                        If Not dt Is Nothing Then
                            If dt.Rows.Count > 0 Then
                                With repoClientNameLookup
                                    .DataSource = dt.DefaultView
                                    .DisplayMember = "clientname"
                                    ' The display and value members are both clientname, so the
                                    ' cell stores the client name itself and not a code.
                                    .ValueMember = "clientname"
                                    .CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.Space)
                                    .TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
                                    .NullText = ""
                                End With
                                grvwcdslmasterpoa.Columns(1).ColumnEdit = repoClientNameLookup
                            End If
                        End If
                        dt = Nothing
                    End With
                Case gPOAprod
                    With repoPoaProductLookup
                        .NullText = ""
                        .DataSource = Nothing
                        dt = Nothing
                        ' Query 2 is filtered by gFirmCode, so the product list follows the
                        ' current firm.
                        sSQL = CStr(moModificationQueries.getPOAmodification(gsDBType, 2, CStr(gFirmCode), "", "", "", "", "", "", False, gsAppUser))
                        dt = gdsetDatasource(sSQL, gsConnUser, gsConnPassword, gsConnServers(0), sErrorMsg, gsAppUser)
                        If Not dt Is Nothing Then
                            If dt.Rows.Count > 0 Then
                                With repoPoaProductLookup
                                    .DataSource = dt.DefaultView
                                    .DisplayMember = "XBI_DESC"
                                    ' The cell stores XBI_CODE in poaprodcode but shows the
                                    ' matching XBI_DESC.
                                    .ValueMember = "XBI_CODE"
                                    .CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.Space)
                                    .TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
                                    .NullText = ""
                                End With
                                ' This replaces the editor PopulateGrid3 put on master column 3
                                ' ("POA Product", field poaprodcode). Calling PopulateGrid3 afterwards
                                ' puts the earlier editor back.
                                grvwcdslmasterpoa.Columns(3).ColumnEdit = repoPoaProductLookup
                            End If
                        End If
                        dt = Nothing
                    End With
            End Select

        Catch ex As Exception
            ' Failed queries or binding errors end here, and any editor changes made before the
            ' failure stay applied.
            ErrorHandler(ex, Nothing)
        End Try
    End Sub

End Class
