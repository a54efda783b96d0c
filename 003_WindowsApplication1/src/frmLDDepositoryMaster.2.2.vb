' Part of the depository master form: the constructor raises a loading wait form before building
' controls, and the init routine loads every firm, ordered by name, into one DataTable that feeds
' both the firm lookup editor and the firm grid.
Option Explicit On
Imports System.Drawing
Imports System.Windows.Forms
Imports System.Data
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports System.Resources
Imports DevExpress.XtraEditors
Imports DevExpress.XtraBars
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraSpreadsheet.Commands
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.Data
Imports System.Net.Mail
Imports clsCCMDatabaseTable
Imports ChilkatDotNet45
Imports DevExpress.XtraGrid.Columns


Imports clsCentralparty

Partial Public Class frmLDDepositoryMaster
    Inherits DevExpress.XtraEditors.XtraForm

    Dim moLdToolBar As New LDToolBar
    Dim moLdCommonFunction As New LDcommonFunctions
    Dim moDataGrid As New DataTable
    Dim moDataTable As New DataTable

    Dim moccmToolTip As New CCMToolTipCtrl
    ''' <summary>
    ''' Holds the firm list from GetAllFirmNumber; the combo and the grid are bound to this same
    ''' instance.
    ''' </summary>
    Dim moFirmAll As New DataTable
    Dim moDTFirmNumber As New DataTable

    Public Sub New()
        WaitForm.Instance("Loading...", Me) = True
        InitializeComponent()
    End Sub

#Region "Init"

    Private Sub GetAllFirmNumber()
        Dim lcQuery As String = ""
        Dim lcErrMsg As String = ""

        ' Each row gets a constant 0 in a Select column, plus the firm code and name.
        lcQuery = "select 0 as ""Select"",tblfirmcreation.cuserfirmcode as ""FirmNumber"" ,tblfirmcreation.cfirmname as ""Firm"" from tblfirmcreation@cmldlink  order by cfirmname"

        moFirmAll = ModDataCall.LD_DataTable(lcQuery, gcUserId, gcUserPass, gcDataString(0), lcErrMsg)

        With CmbFirmName
            .Properties.DataSource = moFirmAll
            .Properties.DisplayMember = "Firm"
            ' The combo shows the firm name, but its selected value is the firm code.
            .Properties.ValueMember = "FirmNumber"
        End With

        grConFirmName.DataSource = moFirmAll
    End Sub

#End Region

End Class
