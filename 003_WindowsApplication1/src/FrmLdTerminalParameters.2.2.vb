' Handles the toolbar events of a terminal parameter form: add, edit, delete, browse, find, Excel
' export and exit. The handlers share mcuact, which holds the pending action code, and
' GetProcedure is called for a delete only after mcuact is set to "D". Browse and Find each open a
' query dialog over termin@cmldlink and pass the first two returned values to DisplayRecords. Add
' and Edit open the firm-number grid's Select column for editing, and disable the Exit toolbar
' item and the dnFillDisplay navigator while a change is in progress.
Option Compare Text
Imports System.Runtime.InteropServices
Imports System.Data
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports LdSchil
Imports System.IO.File
Imports System.Net.Mail
Imports System.Security.Cryptography
Imports System.IO.StreamReader
Imports DevExpress.Spreadsheet
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Columns

Partial Public Class FrmLdTerminalParameters
    Inherits DevExpress.XtraEditors.XtraForm

    Public Sub New()
        ' The wait indicator is raised before InitializeComponent builds the controls.
        WaitForm.Instance("Loading...", Me) = True
        InitializeComponent()
    End Sub

    Dim moldToolBar As New LDToolBar
    Dim moldCommonFunction As New LDcommonFunctions
    Dim moFirmGrid As New DataTable
    Dim moDtDataNavigator As New DataTable
    ''' <summary>
    ''' Pending action code: "I" from Add, "U" from Edit and "D" from Delete; empty until one of
    ''' those handlers runs.
    ''' </summary>
    Dim mcuact As String = ""
    Private Sub FrmLdTerminalParameters_frmAdd() Handles Me.frmAdd
        Try


            mcuact = "I"
            moldCommonFunction.LD_ClearControls(Me)
            moldCommonFunction.LD_EnableChange(Me, True)
            moldToolBar.LD_EnableDisableToolBar(LDBarManager, "New")

            ' Option Compare Text makes this name match case-insensitive, so an item named "EXIT"
            ' is disabled too.
            For Each litem In LDBarManager.Items
                If litem.name = "Exit" Then

                    litem.enabled = False
                End If
            Next
            dnFillDisplay.Enabled = False
            ' The grid is unbound before GetAllFirmNumber refills the firm list for the new
            ' record.
            GrConFirmNumber.DataSource = Nothing
            GetAllFirmNumber()
            GrVwFirmNumber.OptionsBehavior.Editable = True
            ' Opening only the Select column lets the user tick firms without the other grid
            ' columns being made editable here.
            GrVwFirmNumber.Columns("Select").OptionsColumn.AllowEdit = True
            GrVwFirmNumber.Focus()
            GrVwFirmNumber.Columns("Select").OptionsColumn.AllowFocus = True
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    Private Sub FrmLdTerminalParameters_frmBrowse() Handles Me.frmBrowse
        Try
            Dim lcstr() As String
            Dim lcsqlstring As String
            Dim browseform As FrmCommonBrowse
            browseform = New FrmCommonBrowse
            lcsqlstring = ""
            lcsqlstring = lcsqlstring & " select termin.firmnumber as ""Firm Number"",termin.termin as ""Terminal Code"", termin.exchange as ""Exchange"","
            lcsqlstring = lcsqlstring & " termin.cinternetterminal as ""Internal terminal"", termin.inccode , termin.clientocode, termin.charincode as ""Character"","
            lcsqlstring = lcsqlstring & " termin.charwhere as ""Appearance"", termin.delocode, termin.nproductcode, termin.leftchars as ""Left Characters"", termin.rightchars as ""Rigth Characters"","
            lcsqlstring = lcsqlstring & " termin.blankocode as ""Pro Client Code"" from termin@cmldlink"


            With browseform
                .pcBrowFormCap = " Browse: Terminal Parameter"
                .mbmultivalue = True
                .pcBrowQuery = lcsqlstring
                .ShowDialog()
            End With
            ' A return of "F1,T2" splits into ("F1", "T2"), which are passed as the first two
            ' DisplayRecords arguments.
            lcstr = Split(browseform.pcBrowRetString, ",")
            ' Cancelling leaves an empty string, and this exit prevents lcstr(1) from being read
            ' from the single-element array that Split returns.
            If browseform.pcBrowRetString = "" Then Exit Sub

            DisplayRecords(lcstr(0), lcstr(1))
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    Private Sub FrmLdTerminalParameters_frmDelete() Handles Me.frmDelete
        Try
            ' Nothing changes unless the user answers Yes; the toolbar update and GetProcedure run
            ' only after mcuact is set to "D".
            If DevExpress.XtraEditors.XtraMessageBox.Show("Do You want to Delete this Record", "Delete", Windows.Forms.MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                WaitForm.Instance("Deleting...", Me) = True
                Dim moldToolBarItems As New ArrayList
                Dim lcstr As String = ""
                mcuact = "D"
                moldToolBar.LD_EnableDisableToolBar(LDBarManager, "Delete")
                GetProcedure()
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    Private Sub FrmLdTerminalParameters_frmEdit() Handles Me.frmEdit
        Try
            mcuact = "U"

            moldCommonFunction.LD_EnableChange(Me, True)

            moldToolBar.LD_EnableDisableToolBar(LDBarManager, "Edit")
            For Each litem In LDBarManager.Items
                If litem.name = "Exit" Then

                    litem.enabled = False
                End If
            Next
            ' Unlike Add, Edit keeps the current grid contents and does not call GetAllFirmNumber.
            dnFillDisplay.Enabled = False
            GrVwFirmNumber.OptionsBehavior.Editable = True
            GrVwFirmNumber.Columns("Select").OptionsColumn.AllowEdit = True
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    Private Sub FrmLdTerminalParameters_frmExcel() Handles Me.frmExcel
        ' The time stamp is day, month, two-digit year, hours, minutes and seconds, so exports
        ' made in different seconds get different file names.
        Dim lcFileName As String = "Terminal_Parameter_" & Now.ToString("ddMMyyHHmmss") & ".xls"
        FrmSpreadSheet.ShowDocument(grVwTerminalParam, Me, True, lcFileName, Nothing, False, False, False)
    End Sub

    Private Sub FrmLdTerminalParameters_frmExit() Handles Me.frmExit
        Try
            If DevExpress.XtraEditors.XtraMessageBox.Show("Do You want to Exit", "Exit", Windows.Forms.MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                ' The close flag is set and the menu entries are re-enabled before Me.Close runs,
                ' and only when the user confirms.
                mbFormClose = True
                With frmMenu

                    .mnucompparameter.Enabled = True
                    .mnCompany.Enabled = True
                    .mnumandatory.Enabled = True
                    .mnuResetDisplay.Enabled = True
                    .mnuLdBackOfficeTerminal.Enabled = True
                End With
                Me.Close()
            End If

        Catch ex As Exception
            CatchOperations(ex, Me)

        End Try

    End Sub

    Private Sub FrmLdTerminalParameters_frmFind() Handles Me.frmFind
        Try
            Dim lcFind As frmCommonSearch
            Dim lcstr() As String
            Dim lcsqlstring As String
            lcFind = New frmCommonSearch
            lcsqlstring = ""
            ' The selected columns are exposed under the labels Firm Number, Termin and Exchange,
            ' which SearchFiledsList below refers to.
            lcsqlstring = " select termin.firmnumber as ""Firm Number"",termin.termin as ""Termin"",termin.exchange as ""Exchange"" from termin@cmldlink"
            With lcFind
                .pcSearchFormCap = " Find : Terminal Parameters"
                .StartPosition = FormStartPosition.CenterScreen
                .SearchSQL = lcsqlstring
                ' Each entry is a label and a column joined by "§", and entries are separated by
                ' "¥", giving three searchable fields.
                .SearchFiledsList = "Firm Number" & "§" & "termin.firmnumber¥" & "Exchange" & "§" & "termin.exchange¥" & "Termin" & "§" & "termin.termin"
                .ShowDialog()
            End With
            ' The search result uses "¥" as its separator, unlike the comma used in the browse
            ' handler above.
            lcstr = Split(lcFind.pcSearchRetString, "¥")
            If lcFind.pcSearchRetString = "" Then Exit Sub
            DisplayRecords(lcstr(0), lcstr(1))
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    Private WithEvents moccmToolTip As New CCMToolTipCtrl
    Dim moAllFirm As New DataTable
    Dim moDTFirmNumber As New DataTable

End Class
