' Helper routines for the UCC registration form. They reset the filter controls, toggle the
' IsSelected flag of rows in the client grid and keep the selected/unselected count label current.
' They also turn checkboxes and lookups into SQL condition fragments, and check the filters before
' a refresh. CheckSelectedRow always ends by calling SetSelectedCount, which reads the grid's
' DataSource as a DataTable. Option Compare Text makes every string comparison done with = in this
' file case-insensitive, including the ulogin and CmbBulkUccOption tests.
Option Compare Text
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.Spreadsheet
Imports LdSchil.FileUtils
Imports DevExpress.XtraBars
Imports DevExpress.Utils
Imports System.Net.Http
Imports System.Net.Http.Headers
Imports System.Text.Json
Imports System.Security.Cryptography.X509Certificates

Partial Public Class FrmRalsaRioRegistration
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

#Region "Common Functions"

#Region "Over All"


    ''' <summary>
    ''' Restores the defaults: the entire branch, client, date and selected-client boxes are
    ''' checked, every other option is off, grids and lookups are emptied, and branch, client and
    ''' category are disabled. Any exception goes to clsExceptionHandler.ExceptionMoveNext instead
    ''' of propagating.
    ''' </summary>
    Private Sub ClearForm()
        Try
            mCucat = ""
            moclsValidate.EnableMenu(Me.barMgrUcc, True, "UCC_REGISTRATION", False)
            chkEditEntireBranch.Checked = True
            chkEditEntireClient.Checked = True
            chkEditEntireDt.Checked = True
            chkselectedclient.Checked = True
            chkexportPAN.Checked = False
            chkbkbraddrepla.Checked = False
            chkclearexpclients.Checked = False
            chkignoreinactivecl.Checked = False
            chkmodifieddata.Checked = False
            chkonlyunexpclient.Checked = False
            chkSendCompulBankDetails.Checked = False
            chkSelectAll.Checked = False

            ' With no DataSource, SetSelectedCount leaves the label alone until a new client list
            ' is loaded.
            grconClientList.DataSource = Nothing

            grConRejection.DataSource = Nothing
            grConExportDetail.DataSource = Nothing
            leClient.Enabled = False
            leExchange.clearlookup()

            leBranch.Enabled = False
            leBranch.clearlookup()
            leFirmname.clearlookup()

            ntxtBatchno.Text = String.Empty
            Me.leldatuthoclientstatus.Clear()
            ' Index 0 makes GetDateTypeCodn filter on d_date equal to today.
            Me.cboDtCriteriaType.SelectedIndex = 0
            Me.cmbOption.Text = ""
            chkbkbraddrepla.Checked = False
            ChkSegmentClosoure.Checked = False
            CmbBulkUccOption.Text = ""
            Me.leucccategory.EditValue = Nothing
            Me.leucccategory.Enabled = False
            lblSelectedCount.Text = String.Empty
            Me.leFirmname.Focus()
        Catch ex As Exception

            clsExceptionHandler.ExceptionMoveNext(ex, Me)

        End Try


    End Sub

    ''' <summary>
    ''' Flips IsSelected: a value of 0 becomes 1 and any other value becomes 0. With several rows
    ''' selected, each row flips on its own, so selected rows holding 1 and 0 end up as 0 and 1.
    ''' With no rows selected nothing changes, but the count is still refreshed.
    ''' </summary>
    Private Sub CheckSelectedRow()

        If grvwClientList.SelectedRowsCount = 1 Then
            Dim lnFocRow As Integer = grvwClientList.FocusedRowHandle
            ' IIf evaluates both branches; the comparison is against the decimal 0D.
            Dim lcIsSelected As Object = IIf(grvwClientList.GetRowCellValue(lnFocRow, "IsSelected") = 0D, 1D, 0D)
            grvwClientList.SetFocusedRowCellValue("IsSelected", lcIsSelected)
        ElseIf grvwClientList.SelectedRowsCount > 1 Then
            Dim rows() As Integer = grvwClientList.GetSelectedRows()
            For Each rw As Integer In rows

                Dim lcIsSelected As Object = IIf(grvwClientList.GetRowCellValue(rw, "IsSelected") = 0D, 1D, 0D)
                grvwClientList.SetRowCellValue(rw, "IsSelected", lcIsSelected)

            Next
        End If
        SetSelectedCount()
    End Sub


    ''' <summary>
    ''' A negative focused row handle means no data row is focused, so nothing is copied.
    ''' </summary>
    Private Sub OnRepCopyToLocal_Click()

        If grVwExportDetail.FocusedRowHandle < 0 Then

        Else
            Dim selrow As Object = grVwExportDetail.GetFocusedRow()
            ' The focused row is read as a RejectionDetail so its DumpFileName can be passed to
            ' CopyDumpFileToLocal.
            Dim lcDumpFileName As String = TryCast(selrow, RejectionDetailList.RejectionDetail).DumpFileName
            CopyDumpFileToLocal(lcDumpFileName)
        End If
    End Sub

    ''' <summary>
    ''' The unselected figure is the table's total row count minus SelectedClientCount. For example,
    ''' 50 rows with 12 selected shows "Selected Clients: 12, Unselected Clients: 38". If the
    ''' DataSource is not a DataTable, TryCast yields Nothing and the resulting exception reaches
    ''' the handler.
    ''' </summary>
    Private Sub SetSelectedCount()
        Try
            If Not IsNothing(grconClientList.DataSource) Then
                Dim lnTotalRows As Integer = TryCast(grconClientList.DataSource, DataTable).Rows.Count
                Dim lnSelectedClientCount As Integer = SelectedClientCount()
                Dim lnUnSelectedCount As Integer = lnTotalRows - lnSelectedClientCount
                lblSelectedCount.Text = String.Format("Selected Clients: {0}, Unselected Clients: {1}", lnSelectedClientCount, lnUnSelectedCount)
            End If

        Catch ex As Exception
            clsExceptionHandler.ExceptionMoveNext(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' When the box is checked, returns a fragment that treats NULL as '0' and keeps only rows
    ''' whose column is '0'. For example, "INACTIVE" gives " and NVL(INACTIVE,'0')='0' ". Unchecked
    ''' returns an empty string.
    ''' </summary>
    Private Function IgnoreInActiveClient(ByVal pcColName As String) As String
        If chkignoreinactivecl.Checked = True Then
            If ulogin(16) = "SUSER" And ulogin(16) = "SADMIN" Then
                Return " and NVL(" + pcColName + ",'0')='0' "
            Else
                Return " and NVL(" + pcColName + ",'0')='0' "
            End If
        Else
            Return String.Empty
        End If
    End Function

    ''' <summary>
    ''' Always returns a condition: checked keeps rows whose column is '1', and unchecked keeps rows
    ''' whose column is '0' or NULL.
    ''' </summary>
    Private Function IgnoreSegmentClosoure(ByVal pcColName As String) As String
        If ChkSegmentClosoure.Checked = True Then
            Return " and NVL(" + pcColName + ",'0')='1' "
        Else
            Return " and NVL(" + pcColName + ",'0')='0' "
        End If
    End Function

    Private Function OnlyUnExportedClient() As String
        ' "1=1" is the result when the box is unchecked, so callers always receive non-empty text.
        Dim lcResult As String = "1=1"
        If chkonlyunexpclient.Checked Then
            Dim lcExchageCode As String = "" + leExchange("SDT_CODE", "SVC_DESCRIPTION") + ""

            ' The exchange lookup value is treated as a comma-separated list, so several exchanges
            ' can each contribute.
            Dim lcExc() As String = lcExchageCode.Split(",")
            For Each ch As String In lcExc
                ' Each entry is trimmed and upper-cased before matching. A recognised description
                ' appends its KYC column name followed by "="; unrecognised entries add nothing.
                Select Case ch.Trim().ToUpper()
                    Case "BSE CM"
                        lcResult = lcResult + "CM_KYC_BSE="
                    Case "NSE CASH"
                        lcResult = lcResult + "CM_KYC_NSE="
                    Case "NSE F&O"
                        lcResult = lcResult + "FO_KYC_NSE="
                    Case "MCX COMM"
                        lcResult = lcResult + "COMM_KYC_MCX="
                    Case "NSE SLB"
                        lcResult = lcResult + "SLB_KYC_NSE="
                    Case "NSE CDS"
                        lcResult = lcResult + "CD_KYC_NSE="
                    Case "BSE F&O"
                        lcResult = lcResult + "FO_KYC_BSE="
                    Case "BSE SLB"
                        lcResult = lcResult + "SLB_KYC_BSE="
                    Case "BSE CDS"
                        lcResult = lcResult + "CD_KYC_BSE="
                    Case "MCX F&O"
                        lcResult = lcResult + "FO_KYC_MCX="
                End Select
            Next

            lcResult = lcResult.Trim()
            Return lcResult
        End If
        Return lcResult
    End Function

    ''' <summary>
    ''' If the column text contains AND, the caller has supplied a partial expression that this
    ''' closes. For example, "and trim(firm_cd" with firm "F1" gives "and trim(firm_cd)='F1'". Plain
    ''' "firm_cd" gives " where trim(firm_cd)='F1'". No firm selected returns an empty string.
    ''' </summary>
    Private Function GetFirmCondn(lcWhereColumn As String) As String
        Dim lcWhere = leFirmname("SDT_CODE", "SVC_DESCRIPTION")
        If Not String.IsNullOrEmpty(lcWhere) Then
            If lcWhereColumn.Trim().ToUpper().Contains("AND") Then
                Return lcWhereColumn + ")='" + lcWhere + "'"
            Else
                Return " where trim(" + lcWhereColumn + ")='" + lcWhere + "'"
            End If
        Else
            Return String.Empty
        End If
    End Function
    Private Function GetBranchCondn(lcWhereColumn As String) As String
        ' The entire-branch box overrides any branch chosen in the lookup.
        If chkEditEntireBranch.Checked = True Then
            Return ""
        End If
        Dim lcWhere = leBranch("SDT_CODE", "SVC_DESCRIPTION")
        ' Builds the same closing-parenthesis or WHERE forms as GetFirmCondn, using the branch
        ' lookup value.
        If Not lcWhere.Equals(String.Empty) Then
            If lcWhereColumn.Trim.ToUpper().Contains("AND") Then
                Return lcWhereColumn + ")='" + lcWhere + "'"
            Else
                Return " where trim(" + lcWhereColumn + ")='" + lcWhere + "'"
            End If
        Else
            Return String.Empty
        End If
    End Function
    Private Function GetExchangeCondn(lcWhereColumn As String) As String

        Dim lcExchageCode As String = "" + leExchange("SDT_CODE", "SVC_DESCRIPTION") + ""
        If Not lcExchageCode.Equals(String.Empty) Then
            If lcWhereColumn.Trim().ToUpper().Contains("AND") Then
                ' For column text containing AND, "='" is rewritten into an "is not null" test.
                ' Any SDT_CODE placeholder inside the exchange code is replaced with a similar
                ' rewrite of the column text, inside an NVL concatenation.
                Return lcWhereColumn.Replace("='", " is not null and (") + "''+NVL(" + lcExchageCode.Replace("SDT_CODE", lcWhereColumn.Replace("='", " is not null),'')'+'") + "''+NVL(") + ")"
            Else
                Return " where trim(" + lcWhereColumn + ")='" + lcExchageCode + "'"
            End If
        Else
            Return String.Empty
        End If
    End Function
    Private Function GetModifiedDataClient() As String
        ' Keeps clients that already have an NSDL id on either BSE or NSE.
        If chkmodifieddata.Checked = True Then
            Return ("and (nsdl_id_bse is not null or nsdl_id_nse is not null)")
        Else
            Return String.Empty
        End If
    End Function


    ''' <summary>
    ''' Index 0 filters d_date to today, index 1 adds no date filter, and indexes 2 to 5 all filter
    ''' branch_lst_dt to today. Today's date is written as dd/MMM/yyyy text for Oracle's TO_DATE
    ''' with the DD/MON/YYYY mask.
    ''' </summary>
    Private Function GetDateTypeCodn() As String
        Dim lcreturn As String
        If cboDtCriteriaType.SelectedIndex = 0 Then
            lcreturn = "and d_date=to_date('" + Date.Now.ToString("dd/MMM/yyyy") + "','DD/MON/YYYY')"
        ElseIf cboDtCriteriaType.SelectedIndex = 1 Then
            lcreturn = String.Empty
        ElseIf cboDtCriteriaType.SelectedIndex = 2 Then
            lcreturn = "and branch_lst_dt=to_date('" + Date.Now.ToString("dd/MMM/yyyy") + "','DD/MON/YYYY')"
        ElseIf cboDtCriteriaType.SelectedIndex = 3 Then
            lcreturn = "and branch_lst_dt=to_date('" + Date.Now.ToString("dd/MMM/yyyy") + "','DD/MON/YYYY')"
        ElseIf cboDtCriteriaType.SelectedIndex = 4 Then
            lcreturn = "and branch_lst_dt=to_date('" + Date.Now.ToString("dd/MMM/yyyy") + "','DD/MON/YYYY')"
        ElseIf cboDtCriteriaType.SelectedIndex = 5 Then
            lcreturn = "and branch_lst_dt=to_date('" + Date.Now.ToString("dd/MMM/yyyy") + "','DD/MON/YYYY')"
        End If
        Return lcreturn
    End Function

    ''' <summary>
    ''' Checks run in a fixed order: firm, exchange, branch (only when not entire branch), date
    ''' criteria, dates (only when not entire date), then category. The first failure shows a hint
    ''' on its control and returns False.
    ''' </summary>
    Private Function ValidateOnRefresh() As Boolean

        If leFirmname.Text.ToString().Trim() = "" Then
            moCcmTooltip.ShowToolTip(leFirmname, "Please Select Firm Name", Nothing, ToolTipLocation.LeftCenter, True)
            Return False
        End If
        If leExchange.Text.ToString().Trim() = "" Then
            moCcmTooltip.ShowToolTip(leExchange, "Please Select Exchange", Nothing, ToolTipLocation.LeftCenter, True)
            Return False
        End If
        If chkEditEntireBranch.CheckState = CheckState.Unchecked AndAlso
                String.IsNullOrEmpty(leBranch.Text) Then
            moCcmTooltip.ShowToolTip(leBranch, "Please select Branch", Nothing, ToolTipLocation.LeftCenter, True)
            Return False
        End If
        If cboDtCriteriaType.EditValue = Nothing Then
            moCcmTooltip.ShowToolTip(cboDtCriteriaType, "Please Date Criteria", Nothing, ToolTipLocation.LeftCenter, True)
            Return False
        End If

        If chkEditEntireDt.Checked = False Then
            ' Leaving both dates blank produces one combined message before the individual start
            ' and end checks.
            If dteditStartOpening.Text.Trim.Equals(String.Empty) And dteditEndOpening.Text.Trim.Equals(String.Empty) Then
                moCcmTooltip.ShowToolTip(dteditStartOpening, "Please select Date Range", Nothing, ToolTipLocation.LeftCenter, True)
                Return False
            End If
            If dteditStartOpening.Text.Trim.Equals(String.Empty) Then
                moCcmTooltip.ShowToolTip(dteditStartOpening, "Please select Start Date", Nothing, ToolTipLocation.LeftCenter, True)
                Return False
            ElseIf dteditStartOpening.Text.Trim.Equals(String.Empty) Or CDate(dteditStartOpening.Text) > DateValue(Now) Then
                moCcmTooltip.ShowToolTip(dteditStartOpening, "Please select Start Date", Nothing, ToolTipLocation.LeftCenter, True)
                Return False
            End If
            If dteditEndOpening.Text.Trim.Equals(String.Empty) Then
                moCcmTooltip.ShowToolTip(dteditEndOpening, "Please select End Date", Nothing, ToolTipLocation.LeftCenter, True)
                Return False
            ElseIf dteditEndOpening.Text.Trim.Equals(String.Empty) Or CDate(dteditEndOpening.Text) > DateValue(Now) Then
                moCcmTooltip.ShowToolTip(dteditEndOpening, "Please select End Date", Nothing, ToolTipLocation.LeftCenter, True)
                Return False
            End If
            ' A start date after the end date is rejected by comparing the editors' DateTime
            ' values.
            If Not String.IsNullOrEmpty(dteditStartOpening.Text) And _
                Not String.IsNullOrEmpty(dteditEndOpening.Text) And _
                dteditStartOpening.DateTime > dteditEndOpening.DateTime Then
                moCcmTooltip.ShowToolTip(dteditStartOpening, "Client Start Date Should be less than End Date", SystemIcons.Information.ToBitmap(), ToolTipLocation.LeftCenter, True)
                Return False
            End If
        End If
        ' Only the "Change Client Category" bulk option requires a category. This check uses a
        ' message box and then moves focus to the category lookup.
        If CmbBulkUccOption.Text = "Change Client Category" Then
            If Me.leucccategory.Text = "" Then
                Dim re As DialogResult = XtraMessageBox.Show("Kindly select Category", "Warning " + Me.Text)
                Dim bnDec = Me.leucccategory.Focus()
                Return False
            End If
        End If
        Return True
    End Function

#End Region
#End Region
End Class
