' Declares the state and the construction and disposal for one part of a DevExpress XtraForm.
' Helper objects and four DataTables are created when the form is built, while the string holders
' start empty and the two Boolean flags start False. The constructor then runs
' InitializeComponent, and Dispose releases the components container before handing off to the
' base form.
Imports System.ComponentModel
Imports System.Net.Mail
Imports CCMService.Entity
Imports DevExpress.ClipboardSource.SpreadsheetML
Imports DevExpress.DXperience.Demos
Imports DevExpress.LookAndFeel
Imports DevExpress.Utils
Imports DevExpress.Utils.CommonDialogs.Internal
Imports DevExpress.Utils.Menu
Imports DevExpress.Utils.Svg
Imports DevExpress.Utils.Zip
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.ViewInfo
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraReports.UI
Imports TORVEDOR
Imports LSHelper
Imports LSHelper.GlobalVariables
Partial Public Class frmBoHolderVerifyTransmit
    Inherits DevExpress.XtraEditors.XtraForm

    Private objCommonFunctions As New LDcommonFunctions()
    Private objValidate As New clsValidate()
    Private blnIsLoaded As Boolean = False
    ''' <summary>
    ''' Each DataTable exists from construction, so other members can use it without a null check;
    ''' each starts with no columns or rows.
    ''' </summary>
    Private dtHolder As New System.Data.DataTable()
    Private dtVerify As New System.Data.DataTable()
    Private dtTransmit As New System.Data.DataTable()
    Private dtTemp As New System.Data.DataTable()
    Private strFormTitle As String = ""
    Private strValue1 As String = ""
    Private strValue2 As String = ""
    Private strValue3 As String = ""
    Private strValue4 As String = ""
    Private strValue5 As String = ""
    Private strValue6 As String = ""
    Private blnIsProcessing As Boolean = False
    Private strValue7 As String = ""
    Private strValue8 As String = ""
    Private objMasterOther As New TORVEDOR.clsMasterother()

#Region "frmbOHOLDERVERIFY"

    ''' <summary>
    ''' Field initializers run before InitializeComponent, so the tables and helpers already exist
    ''' when it executes.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The check skips components when Dispose comes from finalization (disposing False) or
        ' when components was never created. MyBase.Dispose still runs in every case.
        If disposing AndAlso components IsNot Nothing Then components.Dispose()
        MyBase.Dispose(disposing)
    End Sub

#End Region
End Class
