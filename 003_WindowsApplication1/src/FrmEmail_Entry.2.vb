' Lists emails recorded in tblsendemail for a chosen type and send-date range, and lets the user
' open or export them. The type lookup is filled from the same table when its handle is created.
' Refresh runs ValidateOnRefresh, then GetRefreshQuery, which builds the SQL, binds the result to
' the grid and hides the Transaction No. and Blob columns. Changing the type or the entire-date
' check clears the grid, so the user must refresh again. Double-clicking a row writes its Blob
' bytes to a PDF under the startup folder and opens it, and the Excel export copies the bound rows
' without the hidden columns.
Option Compare Text
Imports DevExpress.XtraRichEdit
Imports DevExpress.XtraRichEdit.API.Native
Imports System.IO
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Imports DevExpress.Utils
Imports DevExpress.Utils.Drawing
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraVerticalGrid.Events
Imports System.ComponentModel
Imports System.Windows.Forms
Imports CCMService
Imports CCMService.Entity
Imports CCMService.Authentication
Imports CCMService.Service
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports System.Globalization

Public Class FrmEmail_Entry
    ''' <summary>
    ''' Result of the last refresh, checked only to decide whether to show the no-records message.
    ''' </summary>
    Dim lodatatable As DataTable
    Dim IsExiting As Boolean
    Dim moLdcommFunc As New LDcommonFunctions
    Public gcDocFileName As String = ""
    ''' <summary>
    ''' Path of the PDF most recently written by a double-click, reused by every open attempt for
    ''' that row.
    ''' </summary>
    Dim lcfilepath As String = ""
    ''' <summary>
    ''' Replaced with a new viewer each time the in-form fallback is used.
    ''' </summary>
    Dim loPdfViewer As New DevExpress.XtraPdfViewer.PdfViewer
    Dim mclstoolbar As LDToolBar
    ''' <summary>
    ''' Table bound to the grid. The Excel export reads it back through the grid view.
    ''' </summary>
    Dim logriddatatable As DataTable
    Friend moRptHelper As ReportHelper = Nothing

    Private Sub lectype_EditValueChanging(sender As Object, e As ChangingEventArgs) Handles lectype.EditValueChanging
        ' Clears the grid so it never shows rows for a type other than the one being selected.
        grConEmailRecord.DataSource = Nothing
    End Sub

    Private Sub lectype_HandleCreated(sender As Object, e As EventArgs) Handles lectype.HandleCreated
        lectype.Visible = True
        Dim org_qry As String = ""
        Dim strerror As String = ""
        With lectype
            ' Filled only once, so recreating the handle does not query the table again.
            If .Properties.DataSource Is Nothing Then
                org_qry = org_qry & "select distinct CTYPE from tblsendemail"
                .Properties.DataSource = LD_DataTable(org_qry, gcUserId, gcUserPass, gcDataString(0), strerror).DefaultView
                .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                .Properties.ShowDropDown = DevExpress.XtraEditors.Controls.ShowDropDown.Never
                .Properties.ShowPopupShadow = False
                ' Display and value are the same column, so EditValue is the type string that
                ' GetRefreshQuery puts into the query.
                .Properties.DisplayMember = "CTYPE"
                .Properties.ValueMember = "CTYPE"
            End If
        End With
    End Sub

    Private Sub grConEmailRecord_DoubleClick(sender As Object, e As EventArgs) Handles grConEmailRecord.DoubleClick
        Dim loContact As New Archive
        Dim lFile As String = ""

        Try
            WaitForm.Instance.IsBusy = True

            ' The row's Blob bytes are written to the file at this path before opening; the
            ' startup email folder is made if it is missing.
            If Not IsDBNull(grvwEmailRecords.GetRowCellValue(grvwEmailRecords.FocusedRowHandle, "Blob")) Then
                Dim lImage As Byte()
                lImage = grvwEmailRecords.GetRowCellValue(grvwEmailRecords.FocusedRowHandle, "Blob")
                lFile = grvwEmailRecords.GetRowCellValue(grvwEmailRecords.FocusedRowHandle, "File Name")
                If Directory.Exists(Application.StartupPath & "\email") = False Then Directory.CreateDirectory(Application.StartupPath & "\email")
                Me.lcfilepath = System.Windows.Forms.Application.StartupPath & "\email\" + lFile + ".pdf"
                Dim lofile = New FileStream(System.Windows.Forms.Application.StartupPath & "\email\" + lFile + ".pdf", FileMode.Create, FileAccess.ReadWrite)
                lofile.Write(lImage, 0, lImage.Length)
                lofile.Close()
                lofile = Nothing
                If lImage.Length >= 0 Then
                    If My.Computer.FileSystem.FileExists(lcfilepath) Then
                        ' Tries the full Acrobat program, then the Reader program, and only if
                        ' both fail to start shows the bytes in a PdfViewer on a new form.
                        Try
                            Process.Start("acrobat", Me.lcfilepath)
                        Catch ex As Exception
                            Try
                                Process.Start("AcroRd32", Me.lcfilepath)

                            Catch exc As Exception
                                ' The viewer loads from an in-memory copy of the file that was
                                ' just written.
                                Dim stream As New MemoryStream(File.ReadAllBytes(Me.lcfilepath))
                                Dim loViewerForm As New XtraForm
                                loPdfViewer = New DevExpress.XtraPdfViewer.PdfViewer
                                loPdfViewer.Dock = DockStyle.Fill
                                loViewerForm.Controls.Add(loPdfViewer)
                                loPdfViewer.LoadDocument(stream)
                                loViewerForm.Show()
                                WaitForm.Instance.IsBusy = False


                            End Try
                        End Try
                    End If
                End If
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        Finally
            ' Runs on every path, including the viewer fallback, so the busy indicator never stays
            ' on.
            WaitForm.Instance.IsBusy = False
        End Try
    End Sub

    Private Sub FrmEmail_Entry_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Top = 0
        Me.Left = 0
    End Sub
    Private Function ValidateOnRefresh() As Boolean
        lectype.Enabled = True
        ' The type is always required. The date checks below apply only when the entire-date
        ' option is off.
        If lectype.Text.ToString.Trim = ("") Then
            XtraMessageBox.Show("No Email Type Selected", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
            Return False
        End If

        If chkEditEntireDt.CheckState = CheckState.Unchecked Then

            ' DateValue(Now) is today at midnight, so any start day up to today passes and any
            ' later day is rejected.
            If dteditStartOpening.Text.Trim.Equals(String.Empty) Or (dteditStartOpening.DateTime > DateValue(Now)) Then
                XtraMessageBox.Show("Select Start Opening Date ", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
                Return False

            ElseIf dteditEndOpening.Text.Trim.Equals(String.Empty) Then
                XtraMessageBox.Show("Select End Opening Date ", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
                Return False

            ElseIf Not String.IsNullOrEmpty(dteditStartOpening.Text) And Not String.IsNullOrEmpty(dteditEndOpening.Text) And dteditStartOpening.DateTime > dteditEndOpening.DateTime Then

                XtraMessageBox.Show("From Date cannot be greater than To Date", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
                Return False
            End If
        End If

        Return True
    End Function
    Private Sub cmdRefresh_Click(sender As Object, e As EventArgs) Handles cmdRefresh.Click
        If ValidateOnRefresh() = False Then
            Exit Sub
        End If
        ' Cleared first, so a failed or empty query leaves the grid blank rather than showing old
        ' rows.
        grConEmailRecord.DataSource = Nothing
        WaitForm.Instance.IsBusy = True
        lodatatable = GetRefreshQuery()
        ' Each branch turns off the busy indicator before any message box, so the indicator is not
        ' shown behind the dialog.
        If lodatatable Is Nothing OrElse lodatatable.Rows.Count = 0 Then
            WaitForm.Instance.IsBusy = False
            XtraMessageBox.Show("No Records Found", "ZENSATRO -" & Me.Text, MessageBoxButtons.OK)
        Else
            WaitForm.Instance.IsBusy = False
        End If

    End Sub
    Private Function GetRefreshQuery() As DataTable
        Dim org_qry As String = String.Empty

        Dim strerror As String = ""
        ' These aliases are the grid column names that the double-click handler and the Excel
        ' export look up, so renaming one here breaks them.
        org_qry = org_qry & "select a.ncommonclientnumber as ""Common Client No.""" & ", a.cclientcode as ""Client Code"", " _
            & "a.ntrannumber as ""Transaction No."", a.cemailaddress as ""Email ID"", a.cfilename as ""File Name"", " _
                      & "a.cxmlfile as ""Blob"", a.ctype as ""Email Type"", a.cusername as ""User Name"", a.dsenddate as ""Send Date"" "
        ' A quote in the type value is doubled so the value stays inside the SQL string literal.
        org_qry = org_qry & "from tblsendemail a where a.ctype = '" & Convert.ToString(lectype.EditValue).Replace("'", "''") & "'"

        If Not (dteditStartOpening.Text.Trim.Equals(String.Empty) OrElse dteditStartOpening.Text.Trim.Equals(String.Empty)) Then
            ' Formatting the send date to dd/MM/yyyy and parsing it back drops its time of day, so
            ' both bounds compare whole days and include the end day.
            org_qry = org_qry & " and to_date(to_char(a.dsenddate,'dd/MM/yyyy'),'dd/MM/yyyy') >= to_date('" & dteditStartOpening.DateTime.Date.ToString("dd/MM/yyyy", CultureInfo.InvariantCulture) & "','dd/MM/yyyy') "
            org_qry = org_qry & " and to_date(to_char(a.dsenddate,'dd/MM/yyyy'),'dd/MM/yyyy') <= to_date('" & dteditEndOpening.DateTime.Date.ToString("dd/MM/yyyy", CultureInfo.InvariantCulture) & "','dd/MM/yyyy') "
        ElseIf dteditStartOpening.DateTime.Date.Equals(dteditEndOpening.DateTime.Date) Or chkEditEntireDt.CheckState = CheckState.Checked Then
            org_qry = org_qry & GetDateCondn(" a.dsenddate ")
        End If

        logriddatatable = GetDataTable(org_qry)
        If logriddatatable IsNot Nothing Then
            logriddatatable = LD_DataTable(org_qry, gcUserId, gcUserPass, gcDataString(0), strerror)
            grConEmailRecord.DataSource = logriddatatable
            ' Hidden because they are needed only for opening the PDF, not for display.
            grvwEmailRecords.Columns("Transaction No.").Visible = False
            grvwEmailRecords.Columns("Blob").Visible = False
        End If
        Return logriddatatable
    End Function
    Private Function GetDateCondn(pcDateCol As String) As String
        Dim llcond As String = String.Empty
        ' Either blank field means no date filter at all.
        If dteditStartOpening.Text.Trim.Equals(String.Empty) Or dteditEndOpening.Text.Trim.Equals(String.Empty) Then Return llcond
        If dteditStartOpening.DateTime.Date.CompareTo(dteditEndOpening.DateTime.Date).Equals(0) Then
            ' Equal days give an exact match on the start day. Each date is joined into the SQL
            ' using its default string form, not an explicit format.
            llcond = " and " & pcDateCol & " = to_date('" & dteditStartOpening.DateTime.Date & "','dd/MM/yyyy') "
        Else
            ' Different days widen the range by one day on each side. For example, start day 10
            ' and end day 12 become bounds of day 9 and day 13.
            llcond = " and " & pcDateCol & " >= to_date('" & dteditStartOpening.DateTime.Date & "','dd/MM/yyyy')-1 " & " and " & pcDateCol & " <=to_date('" & dteditEndOpening.DateTime.Date & "','dd/MM/yyyy')+1 "
        End If
        Return llcond
    End Function
    Private Sub chkEditEntireDt_CheckedChanged(sender As Object, e As EventArgs) Handles chkEditEntireDt.CheckedChanged
        dteditStartOpening.Enabled = Not chkEditEntireDt.Checked
        dteditEndOpening.Enabled = Not chkEditEntireDt.Checked
        ' Both dates are blanked whichever way the box is toggled, so turning the option off again
        ' starts with empty dates.
        dteditStartOpening.Text = String.Empty
        dteditEndOpening.Text = String.Empty
    End Sub
    Private Sub chkEditEntireDt_EditValueChanging(sender As Object, e As ChangingEventArgs) Handles chkEditEntireDt.EditValueChanging
        grConEmailRecord.DataSource = Nothing
    End Sub
    Private Sub chkEditEntireDt_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles chkEditEntireDt.Validating
        ' Disables the date editors again on validation in case they were re-enabled while the box
        ' stayed checked.
        If chkEditEntireDt.CheckState = CheckState.Checked Then
            dteditStartOpening.Enabled = False
            dteditEndOpening.Enabled = False
        End If
    End Sub
    Private Sub cmdExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExit.Click
        Try
            If (XtraMessageBox.Show("Do You Want To Close", "ZENSATRO -" & Me.Text, System.Windows.Forms.MessageBoxButtons.YesNo) = System.Windows.Forms.DialogResult.Yes) Then
                ' Re-enables the menu entry that opens this form before closing.
                frmMenu.mnuEmailReport.Enabled = True
                IsExiting = True
                Me.Close()
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    Private Sub cmdExcel_Click(sender As Object, e As EventArgs) Handles cmdExcel.Click
        Try
            ' Before any refresh there is no DataView, so the cast gives Nothing and the resulting
            ' exception is passed to CatchOperations.
            Dim dt As DataTable = TryCast(grvwEmailRecords.DataSource, DataView).Table.Copy()
            ' The copy is edited, so the grid's own table keeps these columns for double-click
            ' use.
            dt.Columns.Remove("Blob")
            dt.Columns.Remove("Transaction No.")
            FrmSpreadSheet.ShowDocument(dt, Me, True, Nothing, Nothing, False, True, False)
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
End Class
