Imports DevExpress.Utils
Imports DevExpress.Utils.Menu
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid
Imports DevExpress.XtraLayout
Imports CCMService.Entity
Imports System.ServiceModel
Imports CCMService.Common
Imports CCMService.Authentication
Imports Microsoft.VisualBasic.PowerPacks.Printing.Compatibility.VB6
Imports DevExpress.XtraBars
Imports DevExpress.XtraTreeList
Imports DevExpress.XtraTreeList.Nodes
Imports DevExpress.XtraTreeList.Columns
Imports DevExpress.XtraPrinting
Imports DevExpress.Pdf
Imports System.Net.Mail
Imports System.Drawing.Printing
Imports DevExpress.XtraBars.ToolbarForm
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Imports DevExpress.XtraSplashScreen
Imports DevExpress.Data.Extensions
Imports System.Data.SqlClient
Imports TORVEDOR.CompDropDown
Imports TORVEDOR.DropDown
Imports DevExpress.XtraEditors.ButtonsPanelControl

Partial Class UsrNSDLDetailsMOD
    Inherits DevExpress.XtraEditors.XtraUserControl

End Class
