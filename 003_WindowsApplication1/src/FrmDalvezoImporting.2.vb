' Sets up the importing form by raising the "Loading" WaitForm flag, building the designer
' controls and then applying permissions, and releases the designer's component container when the
' form is disposed.
Imports System.Net.Mail
Imports CCMService.Common
Imports CCMService.Common.Global.PolicyCodeGeneration
Imports CCMService.Entity.CommonEntity.mUserAccessRights
Imports DevExpress.Spreadsheet
Imports DevExpress.Utils.Drawing
Imports DevExpress.XtraCharts
Imports DevExpress.XtraEditors
Imports DevExpress.XtraSpreadsheet.Commands
Imports TORVEDOR.clsClientMaster
Imports TORVEDOR.ConnectionHub
Imports TORVEDOR.Dashboard
Imports TORVEDOR.UserPreference
Imports TORVEDOR.Utility.Notifications
Imports Renci.SshNet
Imports WindowsApplication1.Master_Class
Imports WindowsApplication1.NSEPopupReport
Imports WindowsApplication1.ReportServiceReference
Imports CCMService.Entity.EnumCollection.CommonEnums
Imports CCMService.Entity.CommonEntity

Partial Public Class FrmDalvezoImporting
    Inherits XtraForm
    Implements IMenuDetails

#Region "Forms level"
    Dim pToolTipCtrl As CCMToolTipCtrl = Nothing
    Private oCCMFileTransfer As CCMFileTransfer = Nothing
    Private objFileInfo As IO.FileInfo = Nothing

    Private sEnteredText As String = String.Empty
    Dim sCheckText As String = ""
    Dim clMaster As New TORVEDOR.clsClientMaster
#End Region

    Public Sub New()

        WaitForm.Instance("Loading", Nothing) = True
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Runs after InitializeComponent, so the designer-created controls already exist when
        ' permissions are applied.
        SetPermission()

    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Managed components are released only on an explicit dispose, not during finalization,
        ' and the Nothing check covers a form whose designer created no container.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' Runs in both cases, so the base form's own cleanup always happens.
        MyBase.Dispose(disposing)
    End Sub

End Class
