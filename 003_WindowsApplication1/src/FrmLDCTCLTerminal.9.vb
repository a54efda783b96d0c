' Loads lookup data for a CTCL terminal form from Oracle tables over the cmldlink database link
' and binds it to DevExpress controls. GetAllFirmNumber fills both the firm grid and the firm
' combo. GetFirmNumberGrid reloads the firm list and ticks the rows already activated for a given
' CTCL ID. GetState fills the state lookup, and GetDataNavigator binds the navigator and shows its
' first firm/CTCL pair. All four share the connection globals gcUserId, gcUserPass and
' gcDataString(0), and each hands any exception to CatchOperations instead of rethrowing. With
' Option Compare Text, string comparisons such as CTCLID <> "" ignore case.
Option Compare Text

Imports DevExpress.XtraReports.UI
Imports Oracle.ManagedDataAccess.Client
Imports DevExpress.XtraEditors.Repository

Partial Public Class FrmLDCTCLTerminal
    Inherits DevExpress.XtraEditors.XtraForm

    Friend WithEvents LabelControl29 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl28 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl27 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl26 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LayoutControlItem72 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem73 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem74 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem75 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem76 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem77 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem78 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem79 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem80 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem81 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem82 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem83 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem84 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents GridColumn1 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents RepositoryItemGridLookUpEdit1 As DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit
    Friend WithEvents RepositoryItemGridLookUpEdit1View As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents GridColumn2 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents RepositoryItemCheckEdit1 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents LayoutControlItem1 As DevExpress.XtraLayout.LayoutControlItem

    ''' <summary>
    ''' Toolbar and shared helper objects created once per form instance.
    ''' </summary>
    Private moldTool As LDToolBar = New LDToolBar
    Private moldCommonFun As LDcommonFunctions = New LDcommonFunctions
    ''' <summary>
    ''' Source for dnFillDisplay, filled by GetDataNavigator.
    ''' </summary>
    Private moDataNavigator As DataTable = New DataTable
    Private moDTGrid As DataTable = New DataTable
    Private moCcmToolTip As New CCMToolTipCtrl
    ''' <summary>
    ''' Full firm list with a numeric Select column; both firm-loading methods replace it, and the
    ''' firm grid is bound to it.
    ''' </summary>
    Private moAllFirm As DataTable = New DataTable
    ''' <summary>
    ''' Firms activated for the CTCL ID last passed to GetFirmNumberGrid.
    ''' </summary>
    Private moDTFirmNumber As DataTable = New DataTable
    Public Sub New()
        ' Set before InitializeComponent, so it runs before any designer control exists.
        WaitForm.Instance("Loading...") = True
        ' Add any initialization after the InitializeComponent() call.
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' These events are Private, so only this class can raise them.
    ''' </summary>
    Private Event frmAdd As frmAddEventHandler
    Private Event frmEdit As frmEditEventHandler
    Private Event frmDelete As frmDeleteEventHandler
    Private Event frmSave As frmSaveEventHandler
    Private Event frmExcel As frmExcelEventHandler
    Private Event frmFind As frmFindEventHandler
    Private Event frmBrowse As frmBrowseEventHandler
    Private Event frmExit As frmExitEventHandler

    Private Sub GetAllFirmNumber()
        Try
            Dim lcSQLString As String = ""
            Dim lcErrStr As String = ""
            ' The literal 0 gives every firm an unticked Select value, which the grid's check
            ' column edits.
            lcSQLString = "select 0 as ""Select"",Firm.cuserfirmcode as ""FirmNumber"" ,firm.cfirmname as ""Firm"" from tblfirmcreation@cmldlink Firm"
            moAllFirm = ModDataCall.LD_DataTable(lcSQLString, gcUserId, gcUserPass, gcDataString(0), lcErrStr)
            grConFirm.DataSource = moAllFirm
            With CmbFirmNumber
                ' The combo gets its own table from a second query call, so changes to moAllFirm's
                ' Select column do not reach the combo's data source.
                .Properties.DataSource = ModDataCall.LD_DataTable(lcSQLString, gcUserId, gcUserPass, gcDataString(0), lcErrStr)
                .Properties.DisplayMember = "Firm"
                .Properties.ValueMember = "FirmNumber"
            End With
        Catch ex As Exception

            CatchOperations(ex, Me)

        End Try
    End Sub
    ''' <summary>
    ''' Firm is optional; a Nothing string compares equal to "" in VB, so omitting it skips the firm
    ''' filter.
    ''' </summary>
    Private Sub GetFirmNumberGrid(ByVal CTCLID As String, Optional Firm As String = Nothing)
        Try
            Dim lcSQLString As String = ""
            Dim lcErrStr As String = ""
            lcSQLString = "select 0 as ""Select"",Firm.cuserfirmcode as ""FirmNumber"" ,firm.cfirmname as ""Firm"" from tblfirmcreation@cmldlink Firm"
            moAllFirm = ModDataCall.LD_DataTable(lcSQLString, gcUserId, gcUserPass, gcDataString(0), lcErrStr)
            grConFirm.DataSource = moAllFirm
            ' An empty CTCL ID leaves the grid showing all firms unticked.
            If CTCLID <> "" Then
                lcSQLString = ""
                lcErrStr = ""
                lcSQLString = lcSQLString & " select distinct tblctclactivation.cfirmnumber as ""FirmNumber"",tblfirmcreation.cfirmname as ""Firm"" from tblfirmcreation@cmldlink,tblctclactivation@cmldlink"
                lcSQLString = lcSQLString & " where tblctclactivation.cfirmnumber=tblfirmcreation.cuserfirmcode "
                ' Doubling single quotes keeps the value inside the SQL literal, e.g. AB'1 becomes
                ' AB''1. The stored ID is trimmed before comparison, and the passed value is used
                ' as given.
                lcSQLString = lcSQLString & " and trim(tblctclactivation.cctclidnoalloted)='" & CTCLID.Replace("'", "''") & "'"
                If Firm <> "" Then lcSQLString = lcSQLString & " and trim(tblctclactivation.cfirmnumber)='" & Firm.Replace("'", "''") & "'"
                moDTFirmNumber = ModDataCall.LD_DataTable(lcSQLString, gcUserId, gcUserPass, gcDataString(0), lcErrStr)
                If Not moDTFirmNumber Is Nothing Then
                    If moDTFirmNumber.Rows.Count > 0 Then
                        For i As Integer = 0 To moDTFirmNumber.Rows.Count
                            With RepositoryItemCheckEdit1

                                ' The Select column comes back from Oracle as a decimal, so the
                                ' check states are Decimal 1 and 0 to match it; null also shows as
                                ' unchecked.
                                .ValueChecked = 1D
                                .ValueUnchecked = 0D
                                .ValueGrayed = 0D
                                .NullStyle = DevExpress.XtraEditors.Controls.StyleIndeterminate.Unchecked
                                .NullText = 0D
                            End With
                            ' Picks the rows of moAllFirm whose FirmNumber also appears in the
                            ' activation result. For example, if the activation query returns only
                            ' F02, just the F02 row of the full list is selected.
                            Dim joinOp = From p1 In (From dr As DataRow In moAllFirm.Rows Select dr) Join p2 In moDTFirmNumber
                                    On p1("FirmNumber") Equals p2("FirmNumber")
                                         Select p1


                            For Each dr As DataRow In joinOp.ToList
                                ' Assigning Integer 1 into the decimal column stores 1, which the
                                ' check editor shows as ticked.
                                dr.Item("Select") = 1
                            Next

                            grConFirm.DataSource = moAllFirm
                            grVwFirm.Columns("Select").ColumnEdit = RepositoryItemCheckEdit1
                        Next
                        ' Shows the first activated firm's trimmed name in the combo.
                        CmbFirmNumber.Text = moDTFirmNumber.Rows(0).Item("Firm").ToString.Trim
                    End If
                End If
            End If
        Catch ex As Exception

            CatchOperations(ex, Me)

        End Try
    End Sub
    Private Sub GetState()
        Try
            Dim lcSQLString As String = ""
            Dim dtState As New DataTable
            Dim lcErrStr As String = ""
            ' State is used as both display and value member below, so the lookup's value is the
            ' state text itself.
            lcSQLString = " select tblstatelookup.cstate as ""State"" from tblstatelookup@cmldlink"
            dtState = ModDataCall.LD_DataTable(lcSQLString, gcUserId, gcUserPass, gcDataString(0), lcErrStr)
            With LeCTCLState
                .Properties.DataSource = dtState
                .Properties.DisplayMember = "State"
                .Properties.ValueMember = "State"
            End With
        Catch ex As Exception

            CatchOperations(ex, Me)

        End Try
    End Sub
    Private Sub GetDataNavigator()
        Try
            Dim lcSQLString As String = ""
            Dim lcErrStr As String = ""
            ' Distinct removes duplicate firm/CTCL pairs, so each pair appears once in the
            ' navigator.
            lcSQLString = " select distinct tblctclactivation.cfirmnumber as ""Firm Number"",tblctclactivation.cctclidnoalloted as ""CTCL ID"" from tblctclactivation@cmldlink"
            moDataNavigator = ModDataCall.LD_DataTable(lcSQLString, gcUserId, gcUserPass, gcDataString(0), lcErrStr)
            dnFillDisplay.DataSource = moDataNavigator
            ' With no rows the navigator stays empty and no record is displayed.
            If moDataNavigator.Rows.Count > 0 Then

                DisplayRecord(moDataNavigator.Rows(0).Item("Firm Number").ToString.Trim, moDataNavigator.Rows(0).Item("CTCL ID").ToString.Trim)


            End If
        Catch ex As Exception

            CatchOperations(ex, Me)

        End Try
    End Sub
End Class
