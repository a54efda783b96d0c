' Loads the company's firm numbers from the TORVEDOR master-details service into both a grid and a
' checked combo box on the terminal form. LoadFirmsAndNumber fetches the data as a serialized
' string, converts it to a DataTable kept in dtFirmNumber for the grid, then converts the same
' string again for the combo's data source. GenCode must be assigned before that method runs.
Imports DevExpress.XtraScheduler
Imports System.Resources
Imports DevExpress.XtraSpellChecker
Imports System.IO.Compression
Imports Microsoft.VisualBasic.PowerPacks
Imports DevExpress.SpreadsheetSource.Implementation
Imports System.Net.Http
Imports CCMService.Entity
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.DataProcessing.InMemoryDataProcessor
Imports System.Text
Imports DevExpress.XtraEditors.Mask
Imports TORVEDOR
Imports DevExpress.Data.Helpers
Imports DevExpress.Xpo.DB.Helpers
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraEditors.DXErrorProvider

Partial Public Class FrmLDCTCLTerminal
    Inherits DevExpress.XtraEditors.XtraForm

    Friend WithEvents ImageCollection As DevExpress.Utils.ImageCollection
    Friend WithEvents grConFirm As DevExpress.XtraGrid.GridControl
    Friend WithEvents CmbFirmNumber As DevExpress.XtraEditors.CheckedComboBoxEdit
    Friend WithEvents LeCTCLState As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents LeState As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LeCity As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents LayoutControlItem13 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents RepositoryItemCheckEdit2 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents RepositoryItemCheckEdit3 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents ImageCollectionNew As DevExpress.Utils.ImageCollection

    ''' <summary>
    ''' Service object used to fetch firm numbers; if it is still Nothing when LoadFirmsAndNumber
    ''' runs, the resulting exception is caught and shown rather than thrown.
    ''' </summary>
    Dim GenCode As TORVEDOR.clsLdmasterdetails
    ''' <summary>
    ''' Table bound to grConFirm; it is replaced on each load.
    ''' </summary>
    Dim dtFirmNumber As DataTable

    Private Event TerminalEvent1 As TerminalEvent1Handler
    Private Event TerminalEvent2 As TerminalEvent2Handler
    Private Event TerminalEvent3 As TerminalEvent3Handler
    Private Event TerminalEvent4 As TerminalEvent4Handler
    Private Event TerminalEvent5 As TerminalEvent5Handler
    Private Event TerminalEvent6 As TerminalEvent6Handler
    Private Event TerminalEvent7 As TerminalEvent7Handler
    Private Event TerminalEvent8 As TerminalEvent8Handler

    Private Sub LoadFirmsAndNumber()
        Try
            Dim flrmnmbr As String = ""
            Dim msg As String = ""
            ' The second argument is always passed as 1, and the result is a string that
            ' ToDataTable parses using the global data format, version and first table name.
            flrmnmbr = GenCode.getALLFirmnumber(Common.Globals.CompanyId, 1, Common.Globals.SessionId)
            dtFirmNumber = Common.DataHelper.ToDataTable(flrmnmbr, Common.Globals.DataFormat, Common.Globals.DataVersion, Common.Globals.TableNames(0), msg, Common.Globals.SessionId)
            grConFirm.DataSource = dtFirmNumber

            With CmbFirmNumber
                ' Converts the string again instead of reusing dtFirmNumber, so the combo is bound
                ' to its own conversion result.
                .Properties.DataSource = Common.DataHelper.ToDataTable(flrmnmbr, Common.Globals.DataFormat, Common.Globals.DataVersion, Common.Globals.TableNames(0), msg, Common.Globals.SessionId)
                ' Display and value column names come from the string table by id, so they must
                ' name columns in the returned table.
                .Properties.DisplayMember = Common.StringTable.GetString(968118)
                .Properties.ValueMember = Common.StringTable.GetString(140202)
            End With
        Catch ex As Exception
            ' A failure at any step is reported with this form as owner; if it happens after the
            ' grid is bound, that binding stays in place.
            Common.Globals.ShowException(ex, Me)
        End Try
    End Sub
End Class
