Option Compare Text
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports TORVEDOR
Imports Oracle.ManagedDataAccess.Client
Imports LdSchil.Validation.LdValidation
Imports LdSchil.Common
Imports CCMService.Entity.Schema.MISC
Imports LdSchil.Common.DBClass
Partial Public Class frmSetupAccounts
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

#Region "Declaration"
    Private c1942517ba2fd8aff5e877a645a2404ce As LDToolBar
    Private c60bb6b4d3aa3e0cf716e83a7f009ac4e As LDcommonFunctions
    Private c46e55d9f160b78fd0fc20f3d9b7acc0f As Boolean
    Private cd911d0d40f90f9a33a9fdad5960e9bfd As String
    Private c461873a5406ea8da926a10fe75947cf7 As String
    Private c90ba9d12c16a6bc830cd383dd065ecae As String
    Dim c0906fac1c02c6afd0285c0b5a35382b0 As TORVEDOR.clsLdmasterdetails

#End Region
#Region "Events"
    Private Sub frmSetupAccounts_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Closing is cancelled unless c46e55d9f160b78fd0fc20f3d9b7acc0f is True, but
        ' SECUREServerSideTOKEN still runs whether or not the close goes ahead.
        If Not c46e55d9f160b78fd0fc20f3d9b7acc0f Then
            e.Cancel = True
        End If
        SECUREServerSideTOKEN()
    End Sub


    Private Sub NewSetup() Handles Me._new
        Dim lcMessage = StringSecurity.DecryptString(6381515)
        ' The privilege check runs before anything changes, so a refused user keeps the current
        ' fields and toolbar as they were.
        If Not ClsCommon.LD_CheckPrivileges(lcMessage, Me.Text) Then
            Exit Sub
        End If
        Try
            Call c60bb6b4d3aa3e0cf716e83a7f009ac4e.LD_ClearControls(Me)
            Call c60bb6b4d3aa3e0cf716e83a7f009ac4e.LD_EnableChange(Me, True)

            cd911d0d40f90f9a33a9fdad5960e9bfd = StringSecurity.DecryptString(135876)
            'added toolbar security
            Call c1942517ba2fd8aff5e877a645a2404ce.LD_EnableDisableToolBar(BrMainMenu, StringSecurity.DecryptString(1884))
            ' This loop runs after LD_EnableDisableToolBar so the two tagged items stay disabled
            ' whatever that call set.
            For Each ToolLoop In BrMainMenu.Items
                If ToolLoop.Tag = StringSecurity.DecryptString(71298) Or ToolLoop.Tag = StringSecurity.DecryptString(71289) Then
                    ToolLoop.Enabled = False
                End If
            Next

            ' The detail grid is unbound and the navigator disabled so a new entry starts with no
            ' saved rows showing.
            grConFirmDetail.DataSource = Nothing
            DnFillDisplay.Enabled = False
            Call ButtonEnadisable()

            c90ba9d12c16a6bc830cd383dd065ecae = StringSecurity.DecryptString(1330456)
            ' ItemIndex is zero-based, so this selects the third lookup row; the column value read
            ' next depends on it.
            leAccountType.ItemIndex = 2
            c461873a5406ea8da926a10fe75947cf7 = leAccountType.GetColumnValue(StringSecurity.DecryptString(6381546)).ToString().Trim()

            grVwldbankdetails.OptionsBehavior.Editable = True
            ccboFirmnumber.Visible = True
            ctxtFirmnumber.Visible = False
            Call ccboFirmnumber.Focus()
        Catch ex As Exception
            ' Steps already done are not undone when a later one throws.
            Call LD_ShowErrorPage(ex, Me)
        End Try
    End Sub

    Private Sub BrowseSetups() Handles Me._browse
        Try
            Using _lFrmCommonBrowse As New FrmCommonBrowse
            Dim pccommonQuery As String = c0906fac1c02c6afd0285c0b5a35382b0.getLdsetupAccount(SECUREClientID, 1, False, "", "", SECUREClientLevel)
            With _lFrmCommonBrowse
                .pcBrowFormCap = Me.Text
                .Width = 400
                .grvwBrowse.OptionsView.ColumnAutoWidth = False
                .pcBrowQuery = pccommonQuery
                .pcBrowseInputString = StringSecurity.DecryptString(1890641)
                .grvwBrowse.OptionsView.ShowAutoFilterRow = True
                .StartPosition = FormStartPosition.Manual
                .Location = New Point(10, 200)
                Dim result As DialogResult = .ShowDialog(Me)
                ' An empty return string means nothing was chosen, so no record is loaded and the
                ' navigator is not moved.
                If .pcBrowRetString = String.Empty Then Exit Sub
                pcbrowretstringprocess(_lFrmCommonBrowse.pcBrowRetString)
                ' The position is set only after the chosen setup has been loaded.
                DnFillDisplay.Position = .pnNetPosition
            End With
            End Using
        Catch ex As Exception
            Call LD_ShowErrorPage(ex, Me)
        End Try
    End Sub
#End Region
#Region "Toolbar events"
    Private Event _close As frmSetupAccounts.ca8246bf5e964b3d3f37d191ff6aa9f31
    Private Event _new As frmSetupAccounts.cef1bf37f7cf23dc21f7a12da2fc1dc9d
    Private Event _Save As frmSetupAccounts.c3d5ddc4de9b38f977fbf3f1aa66f1418
    Private Event _delete As frmSetupAccounts.ce6c5db8a14084ae8846a37ea13b66f9a
    Private Event _edit As frmSetupAccounts.c98a2c5663d20f9e3af8e0bc0d04ecfe9
    Private Event _print As frmSetupAccounts.c311a70400032c584be804635ed0b87b7
    Private Event _browse As frmSetupAccounts.cb7be440a3f587e443bd5cbd771060f25
#End Region

End Class
