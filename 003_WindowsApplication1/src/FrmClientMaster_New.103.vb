' Declares eight private Sub delegate types inside the partial form class; because they are
' Private and nested, only code of FrmClientMaster_New, in any of its partial parts, can name
' them.
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid
Imports System.Runtime.Serialization.Formatters.Binary
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraLayout
Imports CCM_ALPHA.FrmProfitResult
Imports Oracle.ManagedDataAccess.Client
Imports Microsoft.VisualBasic.Logging

Imports System.Net.Mail
Imports iTextSharp.text
Imports iTextSharp.text.pdf
Imports ITS = iTextSharp.text
Imports System.Security.Cryptography.X509Certificates
Imports System.Security.Cryptography
Imports System.Net.Http
Imports System.IO.Compression
Imports Renci.SshNet


Imports System.Drawing.Drawing2D

Imports Microsoft.VisualBasic.PowerPacks

Imports LdSchil
Imports DevExpress.XtraEditors.Controls

Imports System.Web.UI.WebControls
Imports DevExpress.XtraEditors
Imports DevExpress.Pdf
Imports DevExpress.XtraReports.UI
Imports System.Web.UI
Imports DevExpress.XtraEditors.ButtonPanel
Imports DevExpress.XtraEditors.ViewInfo
Imports System.Data.SqlClient
Imports DevExpress.XtraSpreadsheet
Imports DevExpress.Spreadsheet
Imports System.ServiceModel.Channels
Imports Chilkat
Imports Oracle.ManagedDataAccess.Types
Imports CCMService
Imports System.Windows
Imports DevExpress.XtraScheduler
Imports System.Security.Cryptography.Pkcs

Partial Public Class FrmClientMaster_New
    Inherits XtraForm
    Implements IMenuDetails

    ''' <summary>
    ''' Every delegate here has the same shape, with no parameters and no return value, so an
    ''' instance of any of them can wrap any parameterless Sub created with AddressOf; the eight
    ''' types differ only by name.
    ''' </summary>
    Private Delegate Sub LoadDataCallback()
    Private Delegate Sub RefreshGridCallback()
    Private Delegate Sub ShowProgressCallback()
    Private Delegate Sub HideProgressCallback()
    Private Delegate Sub EnableControlsCallback()
    Private Delegate Sub DisableControlsCallback()
    Private Delegate Sub BindGridCallback()
    ''' <summary>
    ''' Invoking an instance runs its target synchronously on the calling thread; invoking through a
    ''' variable that holds Nothing throws a NullReferenceException.
    ''' </summary>
    Private Delegate Sub UpdateStatusCallback()

End Class
