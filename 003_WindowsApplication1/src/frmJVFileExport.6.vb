' Prepares and loads the journal-voucher export grid, and builds the next voucher number.
' BtnRefresh_Click checks the firm, JV series, payment series (Payment only) and narration code in
' that order. It then enables export, loads the grid for the chosen export type and switches to
' the client tab. F2 on the narration box opens a search whose pipe-separated result fills the
' code and four narration boxes. GenerateJVnumber reads the next counter value and stores the
' formatted number in strJVNumber. Option Compare Text makes every string "=" test below
' case-insensitive, so "payment" matches "Payment".
Option Compare Text

Imports DevExpress.XtraPrinting
Imports DevExpress.XtraEditors
Imports CCMService.Common
Imports DevExpress.XtraEditors.Controls
Imports Oracle.ManagedDataAccess.Client
Imports clientlevel
Imports CCMService.Authentication
Imports System.Xml.Serialization

Partial Public Class frmJVFileExport
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Formatted voucher number; in this code it is only assigned by GenerateJVnumber, so it holds
    ''' Nothing until that method runs.
    ''' </summary>
    Private strJVNumber As String

    ''' <summary>
    ''' Blanks the caption, fixes the width at 40 and blocks editing for column 1 and columns 9
    ''' through 23 of the grid view, so the view must already hold at least 24 columns when this
    ''' runs.
    ''' </summary>
    Private Sub FormatGridColumns()
        With GrVwJVFileimp
            .Columns(1).Caption = ""
            .Columns(1).Width = 40
            .Columns(1).OptionsColumn.AllowEdit = False
            .Columns(9).Caption = ""
            .Columns(9).Width = 40
            .Columns(9).OptionsColumn.AllowEdit = False
            .Columns(10).Caption = ""
            .Columns(10).Width = 40
            .Columns(10).OptionsColumn.AllowEdit = False
            .Columns(11).Caption = ""
            .Columns(11).Width = 40
            .Columns(11).OptionsColumn.AllowEdit = False
            .Columns(12).Caption = ""
            .Columns(12).Width = 40
            .Columns(12).OptionsColumn.AllowEdit = False
            .Columns(13).Caption = ""
            .Columns(13).Width = 40
            .Columns(13).OptionsColumn.AllowEdit = False
            .Columns(14).Caption = ""
            .Columns(14).Width = 40
            .Columns(14).OptionsColumn.AllowEdit = False
            .Columns(15).Caption = ""
            .Columns(15).Width = 40
            .Columns(15).OptionsColumn.AllowEdit = False
            .Columns(16).Caption = ""
            .Columns(16).Width = 40
            .Columns(16).OptionsColumn.AllowEdit = False
            .Columns(17).Caption = ""
            .Columns(17).Width = 40
            .Columns(17).OptionsColumn.AllowEdit = False
            .Columns(18).Caption = ""
            .Columns(18).Width = 40
            .Columns(18).OptionsColumn.AllowEdit = False
            .Columns(19).Caption = ""
            .Columns(19).Width = 40
            .Columns(19).OptionsColumn.AllowEdit = False
            .Columns(20).Caption = ""
            .Columns(20).Width = 40
            .Columns(20).OptionsColumn.AllowEdit = False
            .Columns(21).Caption = ""
            .Columns(21).Width = 40
            .Columns(21).OptionsColumn.AllowEdit = False
            .Columns(22).Caption = ""
            .Columns(22).Width = 40
            .Columns(22).OptionsColumn.AllowEdit = False
            .Columns(23).Caption = ""
            .Columns(23).Width = 40
            .Columns(23).OptionsColumn.AllowEdit = False
        End With
    End Sub

    ''' <summary>
    ''' Second layout for the same view: columns 0 and 4 through 13 get the same blank, 40-wide,
    ''' read-only treatment, so this needs at least 14 columns.
    ''' </summary>
    Private Sub FormatGridColumnsCompact()
        With GrVwJVFileimp
            .Columns(0).Caption = ""
            .Columns(0).Width = 40
            .Columns(0).OptionsColumn.AllowEdit = False
            .Columns(4).Caption = ""
            .Columns(4).Width = 40
            .Columns(4).OptionsColumn.AllowEdit = False
            .Columns(5).Caption = ""
            .Columns(5).Width = 40
            .Columns(5).OptionsColumn.AllowEdit = False
            .Columns(6).Caption = ""
            .Columns(6).Width = 40
            .Columns(6).OptionsColumn.AllowEdit = False
            .Columns(7).Caption = ""
            .Columns(7).Width = 40
            .Columns(7).OptionsColumn.AllowEdit = False
            .Columns(8).Caption = ""
            .Columns(8).Width = 40
            .Columns(8).OptionsColumn.AllowEdit = False
            .Columns(9).Caption = ""
            .Columns(9).Width = 40
            .Columns(9).OptionsColumn.AllowEdit = False
            .Columns(10).Caption = ""
            .Columns(10).Width = 40
            .Columns(10).OptionsColumn.AllowEdit = False
            .Columns(11).Caption = ""
            .Columns(11).Width = 40
            .Columns(11).OptionsColumn.AllowEdit = False
            .Columns(12).Caption = ""
            .Columns(12).Width = 40
            .Columns(12).OptionsColumn.AllowEdit = False
            .Columns(13).Caption = ""
            .Columns(13).Width = 40
            .Columns(13).OptionsColumn.AllowEdit = False
        End With
    End Sub

    Private Sub BtnRefresh_Click(sender As Object, e As EventArgs) Handles btnRefresh.Click
        Dim i As Integer
        With Me
            ' Clears every row's "chkSelect" cell before revalidating, so a refresh never keeps an
            ' earlier selection; the select-all box is also reset on each pass.
            For i = 0 To GrVwJVFileimp.RowCount - 1
                GrVwJVFileimp.SetRowCellValue(i, "chkSelect", 0)
                chkSelectAL.CheckState = CheckState.Unchecked
            Next i
            ' Checks stop at the first failure and move focus to the offending control, so the
            ' user fixes one field at a time.
            If .leFirm.EditValue = "" Then
                DevExpress.XtraEditors.XtraMessageBox.Show("Please Select Client", cMessage & Text, MessageBoxButtons.OK)
                .leFirm.Focus()
            ElseIf .leJVSeries.EditValue = "" Then
                DevExpress.XtraEditors.XtraMessageBox.Show("Please Select JV Series", cMessage & Text, MessageBoxButtons.OK)
                .leJVSeries.Focus()
            Else
                ' The payment series is only required for Payment exports; Exit Sub skips the
                ' narration check and the load.
                If .cmbJVexporttype.Text = "Payment" Then
                    If .lePaymentSeries.Text = "" Then
                        DevExpress.XtraEditors.XtraMessageBox.Show("Please Select Payment series ", cMessage & Text, MessageBoxButtons.OK)
                        .lePaymentSeries.Focus()
                        Exit Sub
                    End If
                End If
                If .cmbNarrCode.Text = "" Then
                    DevExpress.XtraEditors.XtraMessageBox.Show("Please Select Narration Code ", cMessage & Text, MessageBoxButtons.OK)
                    .cmbNarrCode.Focus()
                Else
                    ' Export is enabled only after all checks pass, and before the loader runs.
                    .btnExport.Enabled = True
                    ' Only these four export types load data; any other text still enables export
                    ' and switches tabs with no new grid data.
                    If cmbJVexporttype.Text = "Purchase" Then
                        ShowDetails()
                    ElseIf cmbJVexporttype.Text = "Sales" Then
                        ShowSalesDetails()
                    ElseIf cmbJVexporttype.Text = "Payment" Then
                        ShowPayment()
                    ElseIf cmbJVexporttype.Text = "Receipt" Then
                        ShowReceipt()
                    End If
                    .TabControl.SelectedTabPage = .tabClientDet
                End If
            End If
        End With
    End Sub

    Private Sub GridULook_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cmbNarrCode.KeyDown
        Try
            Dim strSQL As String = "", strwherecls As String = ""

            Dim dt As New DataTable
            Dim gfrmCommonSearch As New frmCommonSearch

            ' Only F2 opens the lookup; any other key skips the whole block.
            If e.KeyCode = Keys.F2 Then
                strSQL = ""
                ' Column order matters: the search form's return string is split on "|" and fields
                ' 0 to 4 are read in this same order into the code and the four narration boxes.
                strSQL &= "SELECT TO_CHAR(F_NRCOD) ""Narration Code"","
                strSQL &= "TO_CHAR(F_NRCOMT) ""Narration 1"","
                strSQL &= "TO_CHAR(F_NRCOMT1) ""Narration 2"","
                strSQL &= "TO_CHAR(F_NRCOMT2) ""Narration 3"","
                strSQL &= "TO_CHAR(F_NRCOMT3) ""Narration 4"""
                strSQL &= " FROM "
                ' The firm value is concatenated without quotes, so it must be a bare value the
                ' SQL can compare directly.
                strSQL &= "Narration where F_FIRM = " & leFirm.EditValue & ""

                pcSubCode = ""
                ' For the touch-server path, a random suffix is appended and the whole statement
                ' is encrypted with CommonCryptoEngine.EncryptSql before use. Both the plain and
                ' the encrypted text are logged.
                If pcTouchServer = "Y" Then
                    _Retainstr = CStr(Rnd())
                    strSQL &= " AND '" & _Retainstr
                    Logger.WriteLog(LogCategory.Info, "Value of _Retainstr :" & strSQL)
                    strSQL = CommonCryptoEngine.EncryptSql(strSQL, "<sql-encryption-key>")
                    Logger.WriteLog(LogCategory.Info, "Value of  strSQL Encrpt :" & strSQL)
                End If

                With gfrmCommonSearch
                    .pcSearchFormCap = "Narration Search "
                    .Height = 348
                    .SearchSQL = strSQL
                    .OrderBy = "F_NRCOD"
                    .SearchFiledsList = "F_NRCOD"
                    .ShowDialog(Me)
                End With
                dt = ExecSQLRetDT(strSQL, pcServer, pcDBName, gServer(0), strwherecls, pcTouchServer)
                ' An empty return string means the search closed without a choice, so the current
                ' boxes stay unchanged.
                If gfrmCommonSearch.pcSearchRetString <> "" Then
                    Dim dataArray() As String
                    ' A limit of -1 means no limit on the number of pieces. At least five pieces
                    ' are needed, or the indexing below throws into the Catch.
                    dataArray = Split(gfrmCommonSearch.pcSearchRetString, "|", -1, CompareMethod.Text)
                    cmbNarrCode.Text = dataArray(0).ToString
                    ctxtNaration1.Text = dataArray(1).ToString
                    ctxtNaration2.Text = dataArray(2).ToString
                    ctxtNaration3.Text = dataArray(3).ToString
                    ctxtNaration4.Text = dataArray(4).ToString
                End If
            End If
        Catch ex As Exception
            ' Any failure, including a short return string, is passed to HandleException with this
            ' form as owner.
            HandleException(ex, Me)
        End Try
    End Sub


    ''' <summary>
    ''' Builds strJVNumber as "SF", then the series code trimmed and right-padded with spaces to 5
    ''' characters, then JV_NO left-padded with zeros to 7 digits. For example, series " AB " and
    ''' JV_NO 42 give "SFAB   0000042". PadRight does not cut a code longer than 5 characters.
    ''' </summary>
    Public Sub GenerateJVnumber()
        Dim strSQL As String
        strSQL = "SELECT (SELECT GN_NVALUE+1 FROM GENCODE WHERE GN_FIRM = " + leFirm.EditValue + " AND GN_YEAR ='" + pnFinyear + " AND GN_YEAR ='" + leJVSeries.EditValue + ")"
        strSQL &= "AS JV_NO FROM DUAL"
        ' Uses the same suffix-and-encrypt step as the narration lookup when the touch server is
        ' in use.
        If pcTouchServer = "Y" Then
            _Retainstr = CStr(Rnd())
            strSQL &= " AND '" & _Retainstr
            Logger.WriteLog(LogCategory.Info, "Value of _Retainstr :" & strSQL)
            strSQL = CommonCryptoEngine.EncryptSql(strSQL, "<sql-encryption-key>")
            Logger.WriteLog(LogCategory.Info, "Value of  strSQL Encrpt :" & strSQL)
        End If
        Dim dtJVno As DataTable
        Dim strwherecls As String
        dtJVno = ExecSQLRetDT(strSQL, pcServer, pcDBName, gServer(0), strwherecls, pcTouchServer)
        ' Rows(0) assumes the query returns at least one row. An empty table throws here, because
        ' this method has no Try block.
        strJVNumber = "SF" & tcjvSeriescode.Trim.PadRight(5, " ") & dtJVno.Rows(0)("JV_NO").ToString.PadLeft(7, "0").Trim
    End Sub

End Class
