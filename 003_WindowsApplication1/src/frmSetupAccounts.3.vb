' Drives the account setup form's toolbar actions: starting a new record and browsing existing
' ones. Toolbar events raised on the form reach NewSetup and BrowseSetups through their Handles
' clauses, and both send any exception to LD_ShowErrorPage instead of letting it escape. NewSetup
' resets controls, screen mode and toolbar state before input begins. BrowseSetups loads a chosen
' record through pcbrowretstringprocess and moves the DnFillDisplay navigator to it. Option
' Compare Text makes the string comparisons here, such as the toolbar Tag checks,
' case-insensitive.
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
    Private moLdFormToolBar As LDToolBar
    Private moLdCommonFunc As LDcommonFunctions
    Private mbCloseConfirmed As Boolean
    Private mcScreenMode As String
    Private mcSelectedAccountType As String
    Private c90ba9d12c16a6bc830cd383dd065ecae As String
    Dim moMasterQueryBuilder As TORVEDOR.clsLdmasterdetails

#End Region
#Region "Events"
    Private Sub frmSetupAccounts_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Closing is cancelled unless mbCloseConfirmed is True, but
        ' SECUREServerSideTOKEN still runs whether or not the close goes ahead.
        If Not mbCloseConfirmed Then
            e.Cancel = True
        End If
        SECUREServerSideTOKEN()
    End Sub


    Private Sub NewSetup() Handles Me._new
        ' The privilege check runs before the Try, so a refusal leaves the form's current contents
        ' and mode untouched.
        Dim lcMessage = StringSecurity.DecryptString(6381515)
        If Not ClsCommon.LD_CheckPrivileges(lcMessage, Me.Text) Then
            Exit Sub
        End If
        Try
            Call moLdCommonFunc.LD_ClearControls(Me)
            Call moLdCommonFunc.LD_EnableChange(Me, True)

            mcScreenMode = StringSecurity.DecryptString(135876)
            'added toolbar security
            Call moLdFormToolBar.LD_EnableDisableToolBar(BrMainMenu, StringSecurity.DecryptString(1884))
            ' After the general toolbar state is applied, items whose Tag matches either of two
            ' values are switched off one by one, overriding that state for a new record.
            For Each ToolLoop In BrMainMenu.Items
                If ToolLoop.Tag = StringSecurity.DecryptString(71298) Or ToolLoop.Tag = StringSecurity.DecryptString(71289) Then
                    ToolLoop.Enabled = False
                End If
            Next

            ' Clearing the grid source and disabling the navigator stops a previous record's rows
            ' from being shown or navigated during entry.
            grConFirmDetail.DataSource = Nothing
            DnFillDisplay.Enabled = False
            Call ButtonEnadisable()

            c90ba9d12c16a6bc830cd383dd065ecae = StringSecurity.DecryptString(1330456)
            ' Index 2 selects the third row of the lookup, and that row's column value, trimmed,
            ' becomes the remembered account type.
            leAccountType.ItemIndex = 2
            mcSelectedAccountType = leAccountType.GetColumnValue(StringSecurity.DecryptString(6381546)).ToString().Trim()

            grVwldbankdetails.OptionsBehavior.Editable = True
            ccboFirmnumber.Visible = True
            ctxtFirmnumber.Visible = False
            Call ccboFirmnumber.Focus()
        Catch ex As Exception
            Call LD_ShowErrorPage(ex, Me)
        End Try
    End Sub

    Private Sub BrowseSetups() Handles Me._browse
        Try
            Using _lFrmCommonBrowse As New FrmCommonBrowse
            Dim pccommonQuery As String = moMasterQueryBuilder.getLdsetupAccount(SECUREClientID, 1, False, "", "", SECUREClientLevel)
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
                ' An empty return string means nothing was chosen; Exit Sub inside Using still
                ' disposes the browse dialog.
                If .pcBrowRetString = String.Empty Then Exit Sub
                pcbrowretstringprocess(_lFrmCommonBrowse.pcBrowRetString)
                ' The navigator is positioned only after the returned string has been processed.
                DnFillDisplay.Position = .pnNetPosition
            End With
            End Using
        Catch ex As Exception
            Call LD_ShowErrorPage(ex, Me)
        End Try
    End Sub
#End Region
#Region "Toolbar events"
    ''' <summary>
    ''' NewSetup and BrowseSetups attach to _new and _browse through Handles Me._new and Handles
    ''' Me._browse.
    ''' </summary>
    Private Event _close As frmSetupAccounts.ToolbarCloseHandler
    Private Event _new As frmSetupAccounts.ToolbarNewHandler
    Private Event _Save As frmSetupAccounts.ToolbarSaveHandler
    Private Event _delete As frmSetupAccounts.ToolbarDeleteHandler
    Private Event _edit As frmSetupAccounts.ToolbarEditHandler
    Private Event _print As frmSetupAccounts.ToolbarPrintHandler
    Private Event _browse As frmSetupAccounts.ToolbarBrowseHandler
#End Region

End Class
