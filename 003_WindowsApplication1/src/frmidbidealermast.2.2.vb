' Sets up a dealer master maintenance form built on a DevExpress form with a custom toolbar. Load
' builds the toolbar, fills the data navigator with every dealer code, fills the lookups and shows
' the first dealer. All editors are then locked and only Save is disabled. moDataTable carries the
' dealer codes from FillDNFillDisplay back to Load. Closing is blocked unless IsExiting is set,
' and Escape raises the refresh event.
Option Compare Text

Imports System.Windows.Forms
Imports DevExpress.XtraEditors
Imports DevExpress.XtraReports.UI
Imports System.Drawing.Printing


Partial Public Class frmidbidealermast
    Inherits DevExpress.XtraEditors.XtraForm

    Dim moLDToolBar As New LDToolBar
    ''' <summary>
    ''' Holds only the cDealercode column, sorted ascending; it is reassigned on each navigator
    ''' fill.
    ''' </summary>
    Dim moDataTable As New DataTable
    Dim moLdcommFunc As New LDcommonFunctions
    ' ''Implementing an event for Toolbar 
    Private Event frmAdd As frmAddEventHandler
    ''' <summary>
    ''' The toolbar actions are exposed as private events; this form raises frmRefresh from the
    ''' Escape key.
    ''' </summary>
    Private Event frmEdit As frmEditEventHandler
    Private Event frmDelete As frmDeleteEventHandler
    Private Event frmRefresh As frmRefreshEventHandler
    Private Event frmSave As frmSaveEventHandler
    Private Event frmBrowse As frmBrowseEventHandler
    Private Event frmFind As frmFindEventHandler
    Private Event frmExcel As frmExcelEventHandler
    Private Event frmExit As frmExitEventHandler
    ' ''End Evet implementation for Toolbar
    Public Sub New()
        ' The wait form is shown before the designer controls are built and is cleared at the end
        ' of Load.
        WaitForm.Instance("Loading...", Me) = True
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    Private Sub frmidbidealermast_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' The window cannot be closed unless IsExiting is already true, for example from the title
        ' bar or Alt+F4.
        If Not Me.IsExiting Then
            e.Cancel = True
        End If
    End Sub

    ''calling Toolbar
    Private Sub frmidbidealermast_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress
        If e.KeyChar = Chr(Keys.Escape) Then
            ' The refresh handler sets mCucat to "R" only after confirmation.
            RaiseEvent frmRefresh()
        End If
    End Sub


    Private Sub frmidbidealermast_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Along with FormClosing, this stops the user from closing the form directly.
        moLdcommFunc.LD_DisableCloseButton(Me.Handle)
        ' Space is made the close-up key for each of the seven lookup editors.
        leRegionCode.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.Space)
        leBranchCode.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.Space)
        leTeamLeaderId.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.Space)
        leFranchiseeID.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.Space)
        leAgentCode.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.Space)
        leCityMast.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.Space)
        leStateMast.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.Space)
        Me.Top = 0
        Me.Left = 0


        Try
            Dim oToolBarList As New ArrayList

            With oToolBarList
                .Add("&Add$0")
                .Add("&Edit$1")
                .Add("&Delete$2")
                .Add("&Save$3")
                .Add("Ex&cel$4")
                .Add("Sear&ch$5")
                .Add("&Browse$6")
                .Add("E&xit$7")
            End With

            'Tool Bar Customisation
            moLDToolBar.LD_ToolBar(Me, brMainMenu, Bar1, oToolBarList)

            ' The navigator must be filled before the first record is chosen below, because both
            ' use moDataTable.
            FillDNFillDisplay()
            FillComboBox()

            ' ''Display First Record
            If moDataTable.Rows.Count > 0 Then
                ' Column 0 is cDealercode, so this shows the lowest code. For example, with codes
                ' "B07" and "A12" it shows "A12".
                DisplayRecords(moDataTable.Rows(0).Item(0).ToString)
            End If

            ' ''Disable All Contronls
            moLdcommFunc.LD_EnableChange(Me, False)

            ' ctlButton has no declared type, so its name and enabled members are resolved
            ' late-bound at run time.
            For Each ctlButton In brMainMenu.Items
                If ctlButton.name = "Save" Then
                    ctlButton.enabled = False
                Else
                    ctlButton.enabled = True
                End If
            Next

            WaitForm.Instance("Loading...") = False
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try

    End Sub

    Private Sub FillDNFillDisplay()
        '=======================================================================================
        ' Purpose       :To fill the data navigator
        '------------------------------------------------------------------------------
        ' Proc/Function : Sub procedure 
        '-----------------------------------------------------------------------------------------
        ' Source File   : frmidbidealermast.vb
        '-----------------------------------------------------------------------------------------

        '======================================================================================
        'Local variable declaration 
        '======================================================================================
        Dim lcErrStr As String
        Dim lcSqlString As String

        Try
            lcErrStr = ""
            lcSqlString = ""

            lcSqlString = lcSqlString & " Select tblidbidealer.cDealercode as cDealercode from tblidbidealer tblidbidealer "
            lcSqlString = lcSqlString & " Order By tblidbidealer.cDealercode "

            moDataTable = ModDataCall.LD_DataTable(lcSqlString, gcUserId, gcUserPass, gcDataString(0), lcErrStr)
            ' Only a result that starts with "99" lets the method go on. Any other result shows
            ' the text after its first two characters and stops. A result shorter than two
            ' characters throws, and the Catch handles it.
            If lcErrStr.Trim.Substring(0, 2) <> "99" Then
                XtraMessageBox.Show(lcErrStr.Substring(2).Trim, "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
                Exit Sub
            End If

            ' An empty result leaves the navigator's data source as it was.
            If moDataTable.Rows.Count > 0 Then
                DNFillDisplay.DataSource = moDataTable.DefaultView
            End If

        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try

    End Sub

End Class
