' Sets up and resets a FATCA export screen: the form cannot be closed unless the shared IsExiting
' flag is already True, and pressing Escape clears both grids and the filter controls after the
' user confirms. Loading disables the close button, builds the FTP host string from gcHostname and
' gcFTPportnumber, creates a four-button toolbar, and sets the grid checkbox to store decimal
' values. It shows the XML export controls only for one company code. Untyped properties wrap the
' module fields that carry thread messages, a thread DataSet and source and target file names.
Option Compare Text
Imports DevExpress.XtraBars
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraGrid
Imports System.Drawing.Printing
Imports DevExpress.XtraEditors
Imports System.Windows.Forms
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.Utils
Imports System
Imports System.Data
Imports System.Data.SqlClient
Imports DevExpress.Xpo

Partial Public Class frmFatcaDetailsExport
    Inherits DevExpress.XtraEditors.XtraForm

#Region "Form Load"
    ''' <summary>
    ''' The close box is disabled at load, so any close path must first set IsExiting to True, or
    ''' the close is cancelled and the form stays open.
    ''' </summary>
    Private Sub frmFatcaDetailsExport_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Try
            If IsExiting = False Then
                e.Cancel = True
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    Private Sub frmFatcaDetailsExport_keydown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Try
            If e.KeyCode = Keys.Escape Then
                ' On Yes, both grid sources are dropped and every filter check box and date is
                ' cleared and enabled again, so a new export can start from a blank screen.
                If XtraMessageBox.Show("Clear Form Details", "ZENSATRO - " & Text, MessageBoxButtons.YesNo) = DialogResult.Yes Then
                    Me.grvConFatcaExport.DataSource = Nothing
                    Me.grvConTempTable.DataSource = Nothing
                    Me.chkselectall.Enabled = True
                    chkselectall.Checked = False
                    Me.chkEditEntireDt.Enabled = True
                    Me.chkEditEntireDt.Checked = False
                    Me.lefirm.Enabled = True
                    Me.chkonlyunexpclient.Enabled = True
                    chkonlyunexpclient.Checked = False
                    Me.chkignoreinactiveclient.Enabled = True
                    Me.chkignoreinactiveclient.Checked = False
                    Me.chkmodifieddata.Enabled = True
                    Me.chkmodifieddata.Checked = False
                    Me.dteditEndOpening.Text = ""
                    dteditStartOpening.Text = ""
                    Me.dteditStartOpening.Enabled = True
                    Me.dteditEndOpening.Enabled = True
                    Me.chkselectedclient.Checked = False
                    Me.chkpoagurdian.Enabled = True
                    Me.chkpoagurdian.Checked = False
                    ' The label and selectcount are reset together so the shown count and the
                    ' stored count stay equal.
                    lblcount.Text = "0"
                    selectcount = 0
                End If
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    Private Sub frmFatcaDetailsExport_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Dim objarr As New ArrayList
            Dim dt As New DataTable
            Dim dtblmsid As String = ""
            Dim lccurruser As String = ""
            moLdcommFunc.LD_DisableCloseButton(Me.Handle)
            Me.AutoSize = False
            ' KeyPreview lets the form's KeyDown handler see Escape even when a child control has
            ' focus.
            Me.KeyPreview = True
            Me.Top = 0
            Me.Left = 0
            Me.MaximizeBox = False
            chkselectall.Checked = False
            Me.chkselectedclient.Visible = False
            Me.chkselectedclient.Checked = False
            ' A blank or "0" port uses the trimmed host as it is; with host "ftp.example/" and
            ' port "21", trailing slashes are cut and the result is "ftp.example:21/".
            If gcFTPportnumber.Trim = "" Or gcFTPportnumber = "0" Then
                lcfthostname = Trim(gcHostname)
            Else
                lcfthostname = Trim(gcHostname).TrimEnd("/") & ":" & gcFTPportnumber.Trim & "/"
            End If

            ' Each caption marks its access key with & and carries a number after $, and
            ' LD_ToolBar turns them into buttons on Bar1.
            With objarr
                .Add("&Refresh$0")
                .Add("Ex&port$1")
                .Add("Ex&cel$2")
                .Add("C&lose$3")
            End With

            mclstoolbar = New LDToolBar
            mclstoolbar.LD_ToolBar(Me, BarManagerFatcaExp, Bar1, objarr)

            ' Checked is stored as 1, and unchecked, grayed or null as 0, so the grid column only
            ' ever holds decimal 1 or 0.
            With Repchkselect
                .ValueChecked = 1D
                .ValueUnchecked = 0D
                .ValueGrayed = 0D
                .NullStyle = 0
                .NullText = 0D
                .ValueGrayed = 0D
            End With
            ' Only company code "0002" in gCompanyinfo(16) shows the XML export option and the
            ' entity and report type groups.
            If gCompanyinfo(16) = "0002" Then
                Me.chkFATCAxmlExport.Visible = True
                Me.grpEntityType.Visible = True
                Me.grpReportType.Visible = True
            Else
                Me.chkFATCAxmlExport.Visible = False
                Me.grpEntityType.Visible = False
                Me.grpReportType.Visible = False
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try

    End Sub
#End Region

#Region "Multi Thread Variable"
    ''' <summary>
    ''' These properties have no declared type, so they pass Object; the setters convert with CStr
    ''' or CType, so assigning a value that is not a DataSet to pThreadData throws.
    ''' </summary>
    Private Property pcThreadMsg()
        Get
            Return mcThreadMsg
        End Get
        Set(ByVal Value)
            mcThreadMsg = CStr(Value)
        End Set
    End Property
    Private Property pThreadData()
        Get
            Return moThreadData
        End Get
        Set(ByVal Value)
            moThreadData = CType(Value, DataSet)
        End Set
    End Property
    Private Property pcThreadErrmsg()
        Get
            Return mcThreadErrmsg
        End Get
        Set(ByVal Value)
            mcThreadErrmsg = CStr(Value)
        End Set
    End Property
    Private Property pcSourceFile()
        Get
            Return mcSourceFile
        End Get
        Set(ByVal Value)
            mcSourceFile = CStr(Value)
        End Set
    End Property
    Private Property pcTargetFile()
        Get
            Return mcTargetFile
        End Get
        Set(ByVal Value)
            mcTargetFile = CStr(Value)
        End Set
    End Property
#End Region
End Class
