' Drives an income-export form: loading sets the export folder and toolbar, the firm and
' financial-year lookups fill themselves when their controls get handles, and the client grid is
' loaded on demand. SetDatagrideys needs a year and a firm before it runs the client query, binds
' the grid and refreshes the selection list. ToggleClientSelection flips the "Sel" value of the
' chosen rows and then refreshes the same list. With Option Compare Text, string comparisons with
' = ignore case, so "all" matches "ALL" and a Tag of "miedelete" matches "miEDelete".
Option Compare Text

Imports System.IO
Imports CCMService.Entity.EnumTypes
Imports CCMService.Entity.Client
Imports CCMService.Entity.MasterConverted
Imports CCMService.Entity.Repositories
Imports ZENSATRO.LDToolBar

Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraEditors
Imports DevExpress.Utils

Imports DevExpress.Data.Filtering
Imports ZENSATRO.ZENSATROEnum
Imports ZENSATRO.clsBDLReports
Imports DevExpress.XtraRichEdit.Model.History


Partial Public Class frmExpincome
    Inherits DevExpress.XtraEditors.XtraForm
    Friend WithEvents RepositoryItemCheckEdit713 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents RepositoryItemCheckEdit714 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents RepositoryItemCheckEdit716 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents RepositoryItemCheckEdit717 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents RepositoryItemCheckEdit718 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents RepositoryItemCheckEdit720 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents RepositoryItemCheckEdit721 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents RepositoryItemCheckEdit722 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents RepositoryItemCheckEdit724 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Private Property ArrayList As Object

    Private Property mnselectall As String

    ''' <summary>
    ''' Creates the toolbar helper, validator and tooltip control that later code uses;
    ''' CheckValidation relies on loToolTip being set here. It also resets the selection counter
    ''' label to zero.
    ''' </summary>
    Private Sub initValue()

        loToolBar = New LDToolBar
        lovalidate = New clsValidate
        loToolTip = New CCMToolTipCtrl()

        lblselectedcount1.Text = "Total Select Records: 0"

    End Sub

    Private Property lcStr() As String
    Private Property mcfileClient As String
    Private Property loStreamWriter As StreamWriter
    Private Property strFinalName As StreamWriter

    ''' <summary>
    ''' Reads and writes the lcStoToggleclick field directly, with no conversion.
    ''' </summary>
    Private Property ToggleClick As Object
        Get
            Return lcStoToggleclick
        End Get
        Set(ByVal value As Object)
            lcStoToggleclick = value
        End Set
    End Property

    ''' <summary>
    ''' The setter casts to DataSet, so a value of any other type throws InvalidCastException;
    ''' Nothing passes through unchanged.
    ''' </summary>
    Private Property loDataSet As Object
        Get
            Return lcStoDataSet
        End Get
        Set(ByVal value As Object)
            lcStoDataSet = CType(value, DataSet)
        End Set
    End Property
    Private Property mnTrec() As Double

    ''' <summary>
    ''' Places the form at the top-left, works out the export folder, sets up the toolbar and client
    ''' grid, then calls getFirmfromsolomperiod. Any exception goes to PubShowExp.
    ''' </summary>
    Private Sub frmExpincome_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim laBarName As New ArrayList
        Dim lodefaultClient As New DataTable
        Dim lcClientss As String = ""
        Dim lovalidate As New clsValidate

        Try
            Me.Top = 0
            Me.Left = 0

            ' A blank client or "ALL" uses the trimmed export path as it is. Otherwise trailing
            ' slashes are removed first, so only one separator comes before the client: " C:/exp//
            ' " with client "C1" gives "C:/exp/C1/".
            If gcExportClient.Trim = "" Or gcExportClient = "ALL" Then
                mcExportFolder = Trim(gcExportPath)
            Else
                mcExportFolder = Trim(gcExportPath).TrimEnd("/"c) & "/" & gcExportClient.Trim & "/"

            End If
            Dim lcExclextten As String = ""
            ' These four names are passed to LD_ToolBar with the form and bar manager.
            With laBarName
                .Add("miENew")
                .Add("miEView")
                .Add("miEDelete")
                .Add("miEAssignToMe")
            End With


            ' Only items with a non-empty Tag change: the delete item is disabled and every other
            ' tagged item is enabled. Untagged items keep their state. Tag is read late-bound
            ' through Object.
            For Each BarManagar As Object In BarManagerExpData.Items
                If BarManagar.Tag IsNot Nothing AndAlso Not BarManagar.Tag.ToString = "" Then
                    If BarManagar.Tag = "miEDelete" Then
                        BarManagar.Enabled = False
                    Else
                        BarManagar.Enabled = True
                    End If
                End If

            Next BarManagar

            ' Creates a new LDToolBar, replacing the one initValue may have made.
            loToolBar = New LDToolBar
            loToolBar.LD_ToolBar(Me, BarManagerExpData, Bar1, laBarName)
            FillGridLookUpEdit(grvwclientlst)

            ' The client grid stays read-only until SetDatagrideys finds rows.
            CType(grvwclientlst.OptionsBehavior, DevExpress.XtraGrid.Views.Base.ColumnViewOptionsBehavior).Editable = False
            getFirmfromsolomperiod()

        Catch ex As Exception
            PubShowExp(ex, Me)
        End Try

    End Sub

    ''' <summary>
    ''' Fills the firm lookup when its window handle is created. This runs again if the handle is
    ''' ever recreated.
    ''' </summary>
    Private Sub leFirmname_HandleCreated(sender As Object, e As EventArgs) Handles leFirmname.HandleCreated
        FillGridLookupfirmname()
    End Sub

    Private Sub FillGridLookupfirmname()
        Dim lcStrExp_client As String
        Dim loDTOrder As DataTable = Nothing
        Try
            ' The service returns query text, and ClientConnOpen runs it to produce the table.
            lcStrExp_client = loFirmService.getALLFirmnumber(LogOnCCMDIVSync, 8, LogOnCCMLicenseSync)
            loDTOrder = ClientConnOpen(lcStrExp_client, LogOnCCMLicenseSync)

            leFirmname.Properties.DataSource = loDTOrder

        Catch ex As Exception
            PubShowExp(ex, Me)
        Finally
            If loDTOrder IsNot Nothing Then loDTOrder.Dispose()
            loDTOrder = Nothing
        End Try

    End Sub

    Private Sub leClient_Popup(sender As Object, e As EventArgs) Handles leClient.Popup

        ' Opening the client dropdown first checks that a firm is chosen. If not, CheckValidation
        ' moves focus and shows the tooltip.
        If CheckValidation(sender, "Client Name") = False Then
            Exit Sub
        Else

        End If
        Exit Sub

    End Sub

    Private Function CheckValidation(ByVal sender As Object, ByVal cp_lcFormat As String) As Boolean
        ' Only a missing or empty-string firm value counts as no firm. cp_lcFormat names the dependent field
        ' in the tooltip.
        If leFirmname.EditValue Is Nothing OrElse leFirmname.EditValue.Equals(String.Empty) Then
            ' Focus is called late-bound on whatever control raised the event.
            sender.Focus()
            loToolTip.ShowToolTip(leFirmname, "Please select a firm first. " & cp_lcFormat & " is not empty!!!", Nothing, ToolTipLocation.LeftCenter, True)
            Return False
        Else
            Return True
        End If
    End Function

    ''' <summary>
    ''' With one selected row it uses the focused row handle; with several it walks every selected
    ''' handle. A Sel value of 0 becomes 1 and any other value becomes 0, so 1 becomes 0 and so does
    ''' 2.
    ''' </summary>
    Private Sub ToggleClientSelection()

        Dim lnSelectedRow As Integer

        If grvwclientlst.SelectedRowsCount = 1 Then

            lnSelectedRow = grvwclientlst.FocusedRowHandle
            Dim lvalue As Object


            lvalue = IIf(grvwclientlst.GetRowCellValue(lnSelectedRow, "Sel") = 0D, 1D, 0D)
            grvwclientlst.SetFocusedRowCellValue("Sel", lvalue)

        ElseIf grvwclientlst.SelectedRowsCount > 1 Then
            Dim lnArrayRowId() As Integer
            lnArrayRowId = grvwclientlst.GetSelectedRows

            For i As Integer = 0 To lnArrayRowId.Length - 1

                lnSelectedRow = lnArrayRowId(i)


                Dim lvalue As Object


                lvalue = IIf(grvwclientlst.GetRowCellValue(lnSelectedRow, "Sel") = 0D, 1D, 0D)
                grvwclientlst.SetRowCellValue(lnSelectedRow, "Sel", lvalue)
            Next
        End If

        ' Runs after every call, including when no row is selected.
        Call getfcmlstforClientSelection()

    End Sub

    ''' <summary>
    ''' Query mode 1 is filtered by the firm number taken from the firm lookup's fcfirmno column.
    ''' </summary>
    Private Sub FillGridLookupClient()
        Dim lcStrExp_client As String
        Dim loDTClient As DataTable = Nothing
        Try
            lcStrExp_client = loExpIncomeService.getexpincome(LogOnCCMDIVSync, 1, "", leFirmname("Value", "fcfirmno"), "", False, LogOnCCMLicenseSync)
            loDTClient = ClientConnOpen(lcStrExp_client, LogOnCCMLicenseSync)

            leClient.Properties.DataSource = loDTClient

        Catch ex As Exception
            PubShowExp(ex, Me)
        Finally
            If loDTClient IsNot Nothing Then loDTClient.Dispose()
            loDTClient = Nothing
        End Try

    End Sub

    ''' <summary>
    ''' Query text that contains "WHERE" in any case gets the firm appended: "WHERE x=1" gives
    ''' "WHERE x=1 AND fcfirmno = 'F1'". Text without it gets a prefix: "x=1" gives " WHERE x=1 AND
    ''' fcfirmno = 'F1'". When no firm is chosen, the query is dropped and an empty string is
    ''' returned.
    ''' </summary>
    Private Function GetFirmFilter(ByVal lcQuery As String) As String
        Dim lcFirm As String = leFirmname("Value", "fcfirmno")
        If Not String.IsNullOrEmpty(lcFirm) Then
            If lcQuery.Trim().ToUpper().Contains("WHERE") Then
                Return lcQuery & " AND fcfirmno = '" & lcFirm & "'"
            Else
                Return " WHERE " & lcQuery & " AND fcfirmno = '" & lcFirm & "'"
            End If
        Else
            Return String.Empty
        End If
    End Function

    Private Sub leyear_HandleCreated(sender As Object, e As EventArgs) Handles lefinyear.HandleCreated

        Try
            ' Clears the old source and columns so a second handle creation doesn't stack
            ' duplicate columns.
            lefinyear.Properties.DataSource = Nothing
            lefinyear.Properties.Columns.Clear()

            Dim lcStrExp_client_year As String = ""
            Dim lcErrMsg As String = ""
            With lefinyear.Properties

                lcStrExp_client_year = loExpIncomeService.getexpincome(LogOnCCMDIVSync, 2, "", "", "", False, LogOnCCMLicenseSync)

                .SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                ' Autocomplete with no dropdown means the year is picked by typing, matched
                ' against fcfinyear.
                .ShowDropDown = DevExpress.XtraEditors.Controls.ShowDropDown.Never

                .DataSource = ZENSATRO.clsBDLRelate.FillSSCGridLookUpEdit(lcStrExp_client_year, LogOnCCMServer, LogOnCCMDatabase, LogOnCCMFirmId(0), lcErrMsg, LogOnCCMLicenseSync).DefaultView
                ' The fcfinyear column is added only when none exist. It serves as both display
                ' and value member.
                If .Columns.Count = 0 Then
                    .Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("fcfinyear", 10, "financial year"))
                End If
                .DisplayMember = "fcfinyear"
                .ValueMember = "fcfinyear"

            End With

        Catch ex As Exception
            ' Errors here show in a plain message box instead of going through PubShowExp.
            DevExpress.XtraEditors.XtraMessageBox.Show(ex.Message, "CCM Manager", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub


    ''' <summary>
    ''' Checks the year first and then the firm, stopping with a message and moving focus at the
    ''' first one missing. Then it loads the client grid.
    ''' </summary>
    Private Sub SetDatagrideys()

        Try

            ' Clears lcSoGetconinreportstap on each run, even when validation then stops.
            lcSoGetconinreportstap = ""

            If lefinyear.Text = "" Then
                DevExpress.XtraEditors.XtraMessageBox.Show("Please select the financial year.", "CCM Manager - " & Text)
                lefinyear.Focus()
                Exit Sub
            End If

            If leFirmname.Text.ToString().Trim() = "" Then
                DevExpress.XtraEditors.XtraMessageBox.Show("Please select the firm name.", "CCM Manager - " & Text)
                leFirmname.Focus()
                Exit Sub
            End If

            ' Unbinds the grid before the query so an empty result leaves no old rows on screen.
            grconclientlst.DataSource = Nothing
            tabCtrlGrid.SelectedTabPage = tabpgCIDetail1

            Dim loDTClient As DataTable
            Dim lcQuery As String = GetClientListQuery()
            loDTClient = ClientConnOpen(lcQuery, LogOnCCMLicenseSync)

            If loDTClient IsNot Nothing AndAlso loDTClient.Rows.Count > 0 Then
                grconclientlst.DataSource = loDTClient
                grvwclientlst.OptionsBehavior.Editable = True
                grvwclientlst.Focus()
                ' Checks select-all after binding, then refreshes the selection list from the new
                ' rows.
                chkSelectAll2.Checked = True
                getfcmlstforClientSelection()

                ' The view is editable, but every column is read-only, so users can't edit cells
                ' directly.
                For i As Integer = 0 To grvwclientlst.Columns.Count - 1
                    grvwclientlst.Columns(i).OptionsColumn.ReadOnly = True
                Next
            Else
                grvwclientlst.OptionsBehavior.Editable = False
                ' With no rows, the view is locked and focus returns to the year field.
                grvwclientlst.Columns(0).OptionsColumn.AllowEdit = False
                PubShowMsg("No records found.", Nothing, MessageBoxButtons.OK, MessageBoxIcon.Information, Me)
                lefinyear.Focus()
                Exit Sub
            End If

        Catch ex As Exception
            DevExpress.XtraEditors.XtraMessageBox.Show(ex.Message, "CCM Manager", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

End Class
