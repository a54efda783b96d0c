' Puts an accounts form into add mode. The constructor shows a loading wait form before building
' controls. The add handler checks a role, then resets controls, toolbar and grids with defaults.
' Closing is cancelled while mbFormClose is False.
Option Compare Text

Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Views.Grid

Partial Public Class frmSetupAccounts
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

#Region "DECLARATION"
    Dim moLDToolBar As New LDToolBar
    Dim moDatatable As New DataTable
    Dim mobanktable As New DataTable
    Dim moLdcommFunc As New LDcommonFunctions
    Dim mbcalledbyfirm As Boolean = False
    Dim repoleldbankname As New RepositoryItemLookUpEdit
    Dim repoleldbankactype As New RepositoryItemGridLookUpEdit
    Dim repoleYorN As New RepositoryItemImageComboBox
    Dim repochkld As New RepositoryItemCheckEdit
    Dim mcInternalCode As String = ""
    Dim mcGroupCode As String = ""
    Dim mcBranchCode As String = ""
    Dim mcaccno As String = ""
    Dim mnrecpos As Integer = 0
    Dim lcpanno As String = ""
    Dim lcBranchcode As String = ""
#End Region
#Region "CONTRUCTOR"

    Public Sub New()
        ' The wait form is raised before InitializeComponent, so it is showing while the controls
        ' are built.
        WaitForm.Instance("Loading...", Me) = True
        InitializeComponent()
    End Sub
#End Region
#Region "FUNCTIONS"
    Private Sub frmSetupAccounts_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' SetWorkingSet still runs even when the close is cancelled.
        If mbFormClose = False Then e.Cancel = True
        Call SetWorkingSet()
    End Sub
#End Region

#Region "EVENTS"
    Private Sub frmSetupAccounts_frmAdd() Handles Me.frmAdd
        ' When the role check fails, nothing is cleared or changed.
        If Checkrole("SETUPACCOUNTADD", Text) = False Then
            Exit Sub
        Else

            Try
                moLdcommFunc.LD_ClearControls(Me)
                moLdcommFunc.LD_EnableChange(Me, True)
                mcUact = "I"
                moLDToolBar.LD_EnableDisableToolBar(BrMainMenu, "New")
                'Disable Menu Items
                For Each foitem As Object In BrMainMenu.Items
                    ' Option Compare Text makes this name match ignore case, and because the items
                    ' are typed as Object, name and enabled are resolved at run time.
                    If foitem.name = "Refresh" Or foitem.name = "Exit" Then
                        foitem.enabled = False
                    End If
                Next
                grConFirmDetail.DataSource = Nothing
                DnFillDisplay.Enabled = False
                setGridBank()
                mcBranchCode = "H.O."
                ' This makes the third lookup row the default, and the next line reads
                ' CACCOUNTGROUP from that selected row, so the two must stay in this order.
                leAccountType.ItemIndex = 2
                mcGroupCode = leAccountType.GetColumnValue("CACCOUNTGROUP").ToString.Trim
                grVwldbankdetails.OptionsBehavior.Editable = True
                ccboFirmnumber.Visible = True
                ctxtFirmnumber.Visible = False
                ccboFirmnumber.Focus()

            Catch ex As Exception
                ' A failure here goes to CatchOperations with the form reset only up to the
                ' failing step.
                Call CatchOperations(ex, Me)
            End Try
        End If
    End Sub
#End Region

End Class
