' A DevExpress form class that declares the controls and working fields for producing reports and
' letters, and prepares the "Send Output" lookup that chooses where output goes. The constructor
' shows a wait form and calls setdropdown. It then takes the scheduling query and, when the login
' database type is "SQL", tags it with a random session id and encrypts it before loading it.
' Finally it loads the lookup, sets its columns, and defaults the choice to "Preview". Dispose
' releases the designer component container together with the base form.
Option Compare Text
Imports System.Threading
Imports System.Data.OracleClient
Imports DevExpress.Data.Filtering.Helpers
Imports HDFCBUSS
Imports CCMService.Common
Imports CCMService.Entity
Imports System.ServiceModel

<Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class frmComRptLet
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Holds designer components; it is disposed only when it is not Nothing.
    ''' </summary>
    Private components As System.ComponentModel.IContainer
    Friend WithEvents LESendOutput As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents lblSendOutput As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblStyleController As DevExpress.XtraEditors.StyleController
    Friend WithEvents btncriteria As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents grpDateSelection As DevExpress.XtraEditors.GroupControl
    Friend WithEvents lblDateTo As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ddpFromdate As DevExpress.XtraEditors.DateEdit
    Friend WithEvents ddpTodate As DevExpress.XtraEditors.DateEdit
    Friend WithEvents lbldatefrom As DevExpress.XtraEditors.LabelControl
    Friend WithEvents btnOk As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnEmail As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnExit As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents lblmsg As DevExpress.XtraEditors.LabelControl
    Friend WithEvents PicEdit As DevExpress.XtraEditors.PictureEdit
    Friend WithEvents cmdSetting As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents imgComRptLet As DevExpress.Utils.ImageCollection
    Friend WithEvents ctxtmsg As DevExpress.XtraEditors.MemoExEdit
    Friend WithEvents UsrRptComFilter1 As usrRptComFilter
    Friend WithEvents grpReportDest As DevExpress.XtraEditors.GroupControl
    Friend WithEvents picedit1 As DevExpress.XtraEditors.PictureEdit
    Friend WithEvents GroupControl1 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents PnlHeader1 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents PanelControl1 As DevExpress.XtraEditors.PanelControl
    ''' <summary>
    ''' Created when the field is initialised, so the timer exists before the constructor body runs.
    ''' </summary>
    Private WithEvents lotimernew As System.Windows.Forms.Timer = New System.Windows.Forms.Timer

    Dim ObjDocRpt As clsReport
    Dim ObjDocLetter As clsletter
    Dim lintRptDocId As Integer
    Dim strDocumentMasterName As String = String.Empty
    Dim strAccountSL As String = String.Empty
    Dim dtRptId As DataTable = New DataTable
    Dim strReportCategoryName As String
    Dim strPreviewoutput As String
    Dim strBrowse As String = ""
    Dim strnewBrowse As String = ""
    Dim blnEmail As Boolean = False
    Dim strCCDocument As String
    Dim TReports As Thread
    Dim dsReports As DataSet = New DataSet
    Dim UserTypeid As Integer
    Dim lintPurposeSl As Integer
    Dim intReportCount As Integer
    Dim intLetterCount As Integer
    Dim intEmailCount As Integer
    Dim intSplitCount As Integer
    Dim intGeneratedCount As Integer
    Dim intFailedCount As Integer
    Dim intTotalRecords As Integer
    Dim intCurrentRecord As Integer
    Dim intProgress As Integer
    Dim intRetryCount As Integer
    Dim intPageCount As Integer
    Dim intBatchSize As Integer
    Dim intDocumentSl As Integer
    Dim intTemplateSl As Integer
    Dim intScheduleSl As Integer
    Dim strSpecificDocumentMasterName As String
    Dim TempTableName As String
    Dim strSubDocumentMasterName As String
    Dim lbletterid As String
    Dim strdocname_letterid As String
    Dim strtempPath As String
    Dim lstrPassword As String
    Dim strTableName As String
    Dim strSubSystemName As String
    Dim strOutputPath As String
    Dim dtNexeleftFlag As DataTable = New DataTable
#Region "  * UDT and Global Variables * "
    Dim dtbreak As DataTable = New DataTable
#End Region
    Dim lblnisgenerated As Boolean = False
    Dim alReportIds As ArrayList = New ArrayList
    Dim strEmailIds As String = ""
    Dim lintSchedulingId As Integer
    Dim strLetterReady As String = ""
    Dim strSchedulingName As String = String.Empty

    ''' <summary>
    ''' All setup runs inside one Try, so a failure at any step skips every later step, such as
    ''' adding the lookup columns.
    ''' </summary>
    Public Sub New()
        Try

            ' Shows a "Loading..." wait form owned by this form while the lookup is filled.
            WaitForm.Instance("Loading...", Me) = True
            setdropdown()
            Dim LEcommanQue As String = ""
            LEcommanQue = DBQUERY._FORMSCHEDULING
            ' The popup opens only on an explicit request, not when the editor gets focus or the
            ' user types.
            LESendOutput.Properties.ShowDropDown = DevExpress.XtraEditors.Controls.ShowDropDown.Never
            ' Incremental search works only while the popup is open.
            LESendOutput.Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.OnlyInPopup
            ' Only SQL logins get the session tag and encryption; any other database type passes
            ' the plain query through unchanged.
            If cGlobal._USERLOGINDBT = "SQL" Then
                ' Rnd returns a Single in [0, 1), so CStr gives a value such as "0.7055475", which
                ' is stored globally as the session id.
                cGlobal._SessionId = CStr(Rnd())
                ' The id is added as a SQL line comment, for example "... -- 0.7055475", so the
                ' query text changes for each session while its result stays the same.
                LEcommanQue = LEcommanQue & " -- " & cGlobal._SessionId
                ' This logs the readable query before encryption replaces it, so the log shows the
                ' session tag that matches the later encrypted entry.
                Logger.WriteLog(LogCategory.Information, ":Logging Enabled SQL Query Parameters : Session Id" & LEcommanQue)
                LEcommanQue = CommonCryptoEngine.EncryptSql(LEcommanQue, "<sql-encryption-key>")
                Logger.WriteLog(LogCategory.Information, ":Encrypted SQL Query : " & LEcommanQue)
            End If
            ' The encrypted or plain query is handed over together with the global SQL, ordering,
            ' item-name and database-type settings.
            cGlobal._GetRepositoryItemLookup(LESendOutput, LEcommanQue, cGlobal._UnderlySQL, cGlobal._OrderByDesc, cGlobal._ItemNameEn(0), Nothing, cGlobal._USERLOGINDBT)
            With LESendOutput.Properties
                .Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("DESCRIPTION", 100, "Send Output"))
                .Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("CODE", 100, "CODE"))
                ' CODE is loaded but hidden, so users only see DESCRIPTION.
                .Columns(1).Visible = False
                .DisplayMember = "DESCRIPTION"
                ' Display and value members are both DESCRIPTION, so the selected value is the
                ' description text itself, not the code.
                .ValueMember = "DESCRIPTION"
                .DropDownRows = 3
            End With
            ' Setting Text is matched against DESCRIPTION, which selects the "Preview" row when
            ' the loaded data contains it.
            LESendOutput.Text = "Preview"
        Catch ex As Exception
            ' Errors are reported against this form rather than rethrown, so the form is still
            ' built with a partly set-up lookup.
            cGlobal._ErrMsg(ex, Me)
        End Try

    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Components are released only on an explicit dispose, but the base Dispose is always
        ' called.
        If disposing AndAlso components IsNot Nothing Then components.Dispose()
        MyBase.Dispose(disposing)
    End Sub

End Class
