' Lets a user pick a firm, a date range and several client filters, then loads the matching rows
' into a grid and exports the selected ones to Excel. Option Compare Text makes every string
' comparison in the file case-insensitive, so a parameter value of "true" passes the "True" test
' at load. The load handler works out the XML export folder and builds a four-button toolbar.
' frmrefresh sets which filters are enabled, validates the input, runs the query from
' BuildExportQuery and binds the result. frmexcel copies four columns of the flagged rows into a
' new table for ExportToExcel. Both the Escape handler and frmrefresh reset InsertInTempTable to
' 0.
Option Compare Text

Imports System.IO
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Repository
Imports System.Data.SqlClient
Imports System.Net.Security
Imports System.Security.Cryptography.X509Certificates
Imports System.Text.Json
Imports System.Xml.Serialization
Imports System.Net.Http
Imports System.Net.Http.Headers
Imports CCMService.Entity
Imports CCMService.Common
Imports DevExpress.Utils
Imports Renci.SshNet

Partial Public Class frmFatcaDetailsExport
    Inherits DevExpress.XtraEditors.XtraForm

#Region "Variable Declaration"
    Dim Toolbar As LDToolBar
    Dim ft As Boolean
    Dim commonfuncObj As LDcommonFunctions
    Dim checkedit7 As RepositoryItemCheckEdit
    ''' <summary>
    ''' Export folder, worked out once at load from fatcaexportpath and FinYear.
    ''' </summary>
    Dim Xmlpath As String
    ''' <summary>
    ''' Reset to 0 whenever the grids are cleared by Escape or reloaded by frmrefresh.
    ''' </summary>
    Dim InsertInTempTable As Integer
    ''' <summary>
    ''' Set to True only in frmexit and then passed to Dispose.
    ''' </summary>
    Dim closeformflag As Boolean

#End Region

#Region "Form exit in Escape Key"
    ''' <summary>
    ''' This handler only runs while a child control has focus because load sets KeyPreview to True.
    ''' </summary>
    Private Sub frmFatcaExportDetails_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        Try
            '---- Exit from the form while pressing the escape key ----
            If eventArgs.KeyCode = System.Windows.Forms.Keys.Escape Then
                ' Only a Yes answer resets the form; No leaves every grid and filter as it was.
                If XtraMessageBox.Show(cMirIgnoreException & vbCrLf & ctoExit & " ", "<caption> " & Me.Text, Windows.Forms.MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                    '---- Clear the Text Fields ----
                    grvConFatcaExport.DataSource = Nothing
                    grvConTempTable.DataSource = Nothing
                    chkselectall.Enabled = True
                    chkselectall.Checked = False
                    chkEditEntireDt.Enabled = True
                    chkEditEntireDt.Checked = False
                    lefirm.Enabled = True
                    chkonlyunexpclient.Enabled = True
                    chkonlyunexpclient.Checked = False
                    chkignoreinactiveclient.Enabled = True
                    chkignoreinactiveclient.Checked = False
                    chkmodifieddata.Enabled = True
                    chkmodifieddata.Checked = False
                    dteditEndOpening.Text = ""
                    dteditStartOpening.Text = ""
                    dteditStartOpening.Enabled = True
                    dteditEndOpening.Enabled = True
                    chkselectedclient.Checked = False
                    chkpoagurdian.Enabled = True
                    chkpoagurdian.Checked = False
                    lblcount.Text = "0"

                    ' Exit Try below skips nothing further, because the handler ends after the Try
                    ' block.
                    InsertInTempTable = 0
                    Exit Try
                End If
            End If
        Catch ex As Exception
            WriteAndShowErrMsg(ex, Me)
        End Try
    End Sub
#End Region

#Region "Form Load Event"

    Private Sub frmFatcaExportDetails_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Dim arrToolBar As New ArrayList
        Dim RsForm As New DataTable
        Dim Where, FormCaption As String
        Where = ""
        FormCaption = ""
        Try
            ' Disables the title-bar close button for this window handle.
            commonfuncObj.LD_DisableCloseButton(Me.Handle)
            Me.AutoSize = False
            Me.KeyPreview = True
            Me.Top = 0
            Me.Left = 0
            Me.MaximizeBox = False
            chkselectall.Checked = False
            chkselectedclient.Visible = False
            chkselectedclient.Checked = False
            ' A blank FinYear or "0" keeps the base path. Otherwise trailing "/" characters are
            ' trimmed first, so a base of "X/" becomes "X" followed by the separator, the year and
            ' the suffix, with no doubled separator.
            If FinYear.Trim() = "" Or FinYear = "0" Then
                Xmlpath = Trim(fatcaexportpath)
            Else
                Xmlpath = Trim(fatcaexportpath).TrimEnd("/"c) + NHFS_SEPARATOR + FinYear.Trim() + "<path suffix>"
            End If


            ' The order of these four captions is the order handed to LD_ToolBar for the toolbar
            ' buttons.
            With arrToolBar
                .Add(ctoExit)
                .Add(ctoExport)
                .Add(ctoRefresh)
                .Add(ctoSortingA2Z)
            End With
            Toolbar = New LDToolBar
            Toolbar.LD_ToolBar(Me, BarManagerFatcaExp, Bar1, arrToolBar)
            ' Maps checked to 1 and unchecked, grayed or null to 0. This matches the value 1 that
            ' frmexcel filters on.
            With checkedit7
                .ValueChecked = 1D
                .ValueUnchecked = 0D
                .ValueGrayed = 0D
                .NullStyle = StyleIndeterminate.Unchecked
                .NullText = "0"
                .ValueGrayed = 0D
            End With
            ' A single parameter shows or hides the XML export checkbox and both type groups
            ' together.
            If modifiedparams(16) = "True" Then
                chkFATCAxmlExport.Visible = True
                grpEntityType.Visible = True
                grpReportType.Visible = True
            Else
                chkFATCAxmlExport.Visible = False
                grpEntityType.Visible = False
                grpReportType.Visible = False
            End If

        Catch ex As Exception
            WriteAndShowErrMsg(ex, Me)
        End Try

    End Sub

#End Region

#Region "Refresh"
    Public Sub frmrefresh()
        Try
            lefirm.Enabled = True
            chkEditEntireDt.Enabled = True
            chkignoreinactiveclient.Enabled = True
            chkmodifieddata.Enabled = True
            chkonlyunexpclient.Enabled = True
            chkselectall.Enabled = True
            chkEditEntireDt.Enabled = True
            chkignoreinactiveclient.Enabled = True
            chkmodifieddata.Enabled = True
            chkonlyunexpclient.Enabled = True
            chkselectall.Enabled = True
            chkselectedclient.Checked = False
            chkpoagurdian.Enabled = True
            lblcount.Text = "0"
            ' Unless the POA/guardian option is checked, a date range is required. In VB, Text =
            ' Nothing is also true for an empty string, so blank editors count as missing. Either
            ' entire-date mode or at least one filled date passes this check.
            If Not chkpoagurdian.Checked Then
                If chkEditEntireDt.CheckState = CheckState.Unchecked AndAlso dteditStartOpening.Text = Nothing AndAlso dteditEndOpening.Text = Nothing Then
                    XtraMessageBox.Show("<date range message>", "<caption> " & Me.Text, Windows.Forms.MessageBoxButtons.OK)
                    Exit Sub
                End If
            End If
            ' The POA/guardian option ignores dates entirely. Entire-date mode only locks the two
            ' date editors.
            If chkpoagurdian.Checked Then
                chkEditEntireDt.Enabled = False
                dteditStartOpening.Enabled = False
                dteditEndOpening.Enabled = False
            Else
                If chkEditEntireDt.CheckState = CheckState.Checked Then
                    dteditStartOpening.Enabled = False
                    dteditEndOpening.Enabled = False
                Else
                    dteditStartOpening.Enabled = True
                    dteditEndOpening.Enabled = True
                End If
            End If
            ' A US or non-US FATCA export disables the other client filters and the new-format
            ' option.
            If chkFATCAUSExport.Checked Then
                chkpoagurdian.Enabled = False
                chkonlyunexpclient.Enabled = False
                chkmodifieddata.Enabled = False
                chkignoreinactiveclient.Enabled = False
                chkfatcanewformat.Enabled = False
            End If
            If ChkFATCANonUSExport.Checked Then
                chkpoagurdian.Enabled = False
                chkonlyunexpclient.Enabled = False
                chkmodifieddata.Enabled = False
                chkignoreinactiveclient.Enabled = False
                chkfatcanewformat.Enabled = False
            End If
            ' Validation runs after the enable/disable steps above, so a failure keeps those
            ' control states and leaves the grids untouched.
            If Not ValidateInput() Then Exit Sub
            grvConFatcaExport.DataSource = Nothing
            grvConTempTable.DataSource = Nothing
            ' The wait form is hidden again on every later path: the empty result, the normal
            ' finish and the Catch block.
            WaitForm.Instance("<wait form key>", Nothing) = True
            Dim strQuery As String = BuildExportQuery()
            Dim dtResult As DataTable = GetDataTable(strQuery, ConnectionString)
            ' A null or empty result shows a message and leaves both grids cleared.
            If dtResult IsNot Nothing AndAlso dtResult.Rows.Count > 0 Then
                grvConFatcaExport.DataSource = dtResult
            Else
                WaitForm.Instance("<wait form key>", Nothing) = False
                XtraMessageBox.Show("<no records message>", "<caption> " & Me.Text, Windows.Forms.MessageBoxButtons.OK)
                Exit Sub
            End If
            WaitForm.Instance("<wait form key>", Nothing) = False
            ' Only US and non-US exports show the row count and tick select-all. Other modes show
            ' 0.
            If chkFATCAUSExport.Checked Or ChkFATCANonUSExport.Checked Then
                lblcount.Text = CStr(dtResult.Rows.Count)
                chkselectall.Checked = True
            Else
                lblcount.Text = "0"
            End If
            InsertInTempTable = 0
        Catch ex As Exception
            WaitForm.Instance("<wait form key>", Nothing) = False
            WriteAndShowErrMsg(ex, Me)
        End Try
    End Sub
#End Region

#Region "Export to Excel"
    Public Sub frmexcel()
        Try
            ' Without a chosen firm, nothing is exported.
            If lefirm.EditValue = "" Then
                XtraMessageBox.Show("<select firm message>", "<caption> " & Me.Text, Windows.Forms.MessageBoxButtons.OK)
                Exit Sub
            End If
            If grvwFatcaExport.RowCount > 0 Then
                ' Moving focus off every row lets a pending cell edit reach the data before the
                ' table is read.
                grvwFatcaExport.FocusedRowHandle = -1
                Dim value1, value2, value3, value4 As Object
                ' The grid's DataView is unwrapped to its Table, so rows come in table order,
                ' regardless of any grid sorting or filtering.
                Dim dtSource As DataTable = TryCast(grvwFatcaExport.DataSource, DataView).Table
                Dim dtExport As New DataTable
                ' The literal 1 is appended to the filter text, selecting rows whose selection
                ' flag equals 1.
                Dim selectedRows As DataRow() = dtSource.Select("<selection filter>" & 1)
                dtExport.Columns.Add("<column 1>", GetType(String))
                dtExport.Columns.Add("<column 2>", GetType(String))
                dtExport.Columns.Add("<column 3>", GetType(String))
                dtExport.Columns.Add("<column 4>", GetType(String))
                ' With no flagged rows, an empty table with the four columns is still exported.
                If selectedRows.Length > 0 Then
                    For rowIndex As Integer = 0 To selectedRows.Length - 1
                        value1 = selectedRows(rowIndex)("<column 1>").ToString().Trim()
                        value2 = selectedRows(rowIndex)("<column 2>").ToString().Trim()
                        value3 = selectedRows(rowIndex)("<column 3>").ToString().Trim()
                        value4 = selectedRows(rowIndex)("<column 4>").ToString().Trim()
                        dtExport.Rows.Add(New Object() {value1, value2, value3, value4})
                    Next
                End If
                ExportToExcel(dtExport, Me, True, Nothing, Nothing, False, True, False)
            Else
                XtraMessageBox.Show("<no data message>", "<caption> " & Me.Text, Windows.Forms.MessageBoxButtons.OK)
            End If
        Catch ex As Exception
            WriteAndShowErrMsg(ex, Me)
        End Try
    End Sub
#End Region

#Region "Exit"
    Public Sub frmexit()
        Try
            ' Nothing is closed unless the user answers Yes.
            If XtraMessageBox.Show("<exit message>", "<exit caption> " & Me.Text, Windows.Forms.MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                ft = True
                closeformflag = True
                ' Closes the connection held by objDBConnect before the form goes away.
                objDBConnect.gcConn.Close()
                ' Re-enables the MDI menu entry for this form so it can be opened again.
                My.Forms.frmMDI.mnuFATCAdetailsExp.Enabled = True
                GC.Collect()
                GC.SuppressFinalize(Me)
                MyBase.Close()
                ' closeformflag is True here, so Dispose is called with True after Close.
                Dispose(closeformflag)
            End If
        Catch ex As Exception
            WriteAndShowErrMsg(ex, Me)
        End Try
    End Sub
#End Region
End Class
