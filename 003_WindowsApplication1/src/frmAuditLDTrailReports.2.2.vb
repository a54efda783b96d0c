' Code-behind for a DevExpress report form that lets the user pick a report type, a details
' option, a date range and checkbox options. The constructor shows a shared wait form with a
' loading message, and Load sets the control defaults and then hides that wait form.
' FillReportType and FillShowDetails fill the two combo boxes. FormClosing decides whether the
' close is allowed by checking mbFormClose.
Imports System.Data.OleDb
Imports System.Xml.Serialization
Imports System.Xml
Imports System.Web.Mail
Imports CCMService.Authentication
Imports System.ComponentModel
Imports CCMService.Common
Imports DevExpress.XtraReports
Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraPrinting
Imports LdSchil
Imports DevExpress.Spreadsheet

Partial Public Class frmAuditLDTrailReports
    Inherits DevExpress.XtraEditors.XtraForm

#Region "Window level variables"
    Private moLDToolBar As New LDToolBar
    Dim moGridSet As New DataTable
    Dim moLdcommFunc As New LDcommonFunctions
    ''' <summary>
    ''' Grid appearance presets are read from an XML file in the application's startup folder when
    ''' the form is constructed.
    ''' </summary>
    Private moapp As New DevExpress.XtraGrid.Design.XAppearances(Application.StartupPath + "\DevExpress.XtraGrid.Appearances.xml")
#End Region

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        WaitForm.Instance.WaitFormLabel = "Loading..."
        WaitForm.Instance.WaitFormVisibility = True
    End Sub

    Private Sub frmAuditTrailLDReports_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Try
            ' The close is cancelled unless mbFormClose is set, and SetWorkingSet runs whether or
            ' not the close goes ahead.
            If (Not mbFormClose) Then
                e.Cancel = True
            End If
            SetWorkingSet()
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    Private Sub frmAuditTrailLDReports_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        moLdcommFunc.LD_DisableCloseButton(Me.Handle)

        cboStyleFormats.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)
        Me.Top = 0
        Me.Left = 0
        InitStyles()
        FillShowDetails()
        FillReportType()
        ccboShowDetails.SelectedIndex = 0
        ' The details combo holds only the single "LD" entry, so it stays locked on that choice.
        ccboShowDetails.Enabled = False
        nchkReportonAll.Enabled = True
        ' Both date editors start at the current moment, so the default range covers a single day.
        dtxtDatefrom.EditValue = Date.Now
        dtxtDateTo.EditValue = Date.Now
        nchkIgnoreBoth.CheckState = System.Windows.Forms.CheckState.Checked
        nchkReportonAll.CheckState = CheckState.Unchecked
        frmMenu.PicApexLogo.SendToBack()
        ' This hides the wait form shown in the constructor, and it runs only after the combos and
        ' defaults are in place.
        WaitForm.Instance.WaitFormVisibility = False
        Try
            Dim aCol As New System.Collections.ArrayList
            Dim aColWidth As New System.Collections.ArrayList
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    Private Sub ccboShowDetails_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs)
        Try

            ' Refilling the list resets the selection to the first report type.
            FillReportType()

        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    Private Sub FillReportType()
        Try
            ' The list is cleared before adding, so repeated calls do not duplicate the five
            ' report types.
            ccboReportType.Properties.Items.Clear()
            ccboReportType.Properties.Items.Add("CARRY BROKERAGE EDIT")
            ccboReportType.Properties.Items.Add("CLIENT DELIVERY BROKERAGE")
            ccboReportType.Properties.Items.Add("CLIENT EXTRA CHARGES")
            ccboReportType.Properties.Items.Add("CLIENT JOBBING BROKERAGE")
            ccboReportType.Properties.Items.Add("TURNOVER BROKERAGE")
            ccboReportType.SelectedIndex = 0
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    Private Sub FillShowDetails()
        Try
            ccboShowDetails.Properties.Items.Add("LD")
            ccboShowDetails.SelectedIndex = 0
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

End Class
