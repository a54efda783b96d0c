' Fills this form's lookups from database queries, keeps the chosen firm and JV series, and sends
' the toolbar buttons to the save, Excel and JV export routines. Each query goes through the same
' steps: it is built as text and, when gEncryptSQL is "Y", a "|" and a random number are added,
' the text is logged, encrypted and logged again. FetchData then runs it and the DefaultView of
' the result is bound. Choosing a firm refills the JV series list, and choosing a series stores
' its code in tcjvSeriescode. Option Compare Text makes every string comparison here ignore case,
' including the export type matching in btnExport_Click.
Option Compare Text

Imports DevExpress.XtraBars
Imports System.ComponentModel
Imports System.Data.OleDb
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports clientlevel
Imports CCMService
Imports CCMService.Common

Partial Public Class frmJVFileExport
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Holds the result of JVfileStructure. btnCancel_Click clears it.
    ''' </summary>
    Dim dtMainCash As System.Data.DataTable
    Private tbBar As LDToolBar
    Private clsFormFuncs As LDcommonFunctions
    ''' <summary>
    ''' Both flags are set to True only when the user confirms Cancel.
    ''' </summary>
    Private cblnExportForm, IsFormClosed As Boolean
    ''' <summary>
    ''' btnSave_Click shows a prompt and stops while this is Nothing, so saving needs a file name
    ''' first.
    ''' </summary>
    Private strFilename As String

    ''' <summary>
    ''' The check on DataSource being Nothing fills the list only once, even if the control's handle
    ''' is created again.
    ''' </summary>
    Private Sub leFirm_HandleCreated(sender As Object, e As EventArgs) Handles leFirm.HandleCreated
        Dim strFirmSQL As String = ""
        Dim strWhereTeam As String = ""
        Try
            With leFirm
                If .Properties.DataSource Is Nothing Then
                    ' nvl shows a firm with no description as '000-All'. The description is used
                    ' for both display and value, so leFirm.EditValue is that text, and
                    ' leFirm_Validating uses it as v_firmname.
                    strFirmSQL = strFirmSQL & "Select  nvl(V_firmdescription,'000-All') V_firmdescription,n_FirmNo from Firm order by V_firmdescription"
                    If gEncryptSQL = "Y" Then
                        logRnd = Rnd()
                        strFirmSQL = strFirmSQL & "|" & logRnd
                        Logger.WriteLog(LogCategory.Informational, Log.EncryptSQL & " leteamname_handlecreated :" & strFirmSQL)
                        strFirmSQL = CommonCryptoEngine.EncryptSql(strFirmSQL, SQLsecuirityParam)
                        Logger.WriteLog(LogCategory.Informational, Log.EncryptSQL & " leteamname_handlecreated :" & strFirmSQL)
                    End If
                    ' The where argument is passed as an empty string, so the query text alone
                    ' decides the rows.
                    .Properties.DataSource = FetchData(strFirmSQL, gstrSecondDBConnstring, gblnCCMServiceFlg, gstrDBName(0), strWhereTeam, gEncryptSQL).DefaultView
                    .Properties.Columns.Add(New LookUpColumnInfo("V_firmdescription", 10, "Firm"))
                    .Properties.DisplayMember = "V_firmdescription"
                    .Properties.ValueMember = "V_firmdescription"
                    .Properties.ShowPopupShadow = False
                End If
            End With
        Catch ex As Exception
            LogException(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' This runs every time the firm editor validates, with no check on DataSource, so the series
    ''' list is fetched again for the current firm each time.
    ''' </summary>
    Private Sub leFirm_Validating(sender As Object, e As CancelEventArgs) Handles leFirm.Validating
        Dim strJVSeriesSQL As String
        Dim strWhereJvseries As String = ""
        With leJVSeries

            ' Doubling apostrophes keeps a firm name inside the SQL literal. For example, O'Neil
            ' becomes 'O''Neil'.
            strJVSeriesSQL = ("Select * from Coa_Fileimportdetails where v_firmname='" & Replace(Convert.ToString(leFirm.EditValue), "'", "''")) & "'"

            If gEncryptSQL = "Y" Then
                logRnd = Rnd()
                strJVSeriesSQL = strJVSeriesSQL & "|" & logRnd
                Logger.WriteLog(LogCategory.Informational, Log.EncryptSQL & " leJVSeries_Validating :" & strJVSeriesSQL)
                strJVSeriesSQL = CommonCryptoEngine.EncryptSql(strJVSeriesSQL, SQLsecuirityParam)
                Logger.WriteLog(LogCategory.Informational, Log.EncryptSQL & " leJVSeries_Validating :" & strJVSeriesSQL)
            End If
            .Properties.DataSource = FetchData(strJVSeriesSQL, gstrSecondDBConnstring, gblnCCMServiceFlg, gstrDBName(0), strWhereJvseries, gEncryptSQL).DefaultView
            .Properties.DisplayMember = "Jv_seriescode"
            .Properties.ValueMember = "Jv_seriescode"
            .Properties.ShowPopupShadow = False
            ' Selects the first series from the new list by default.
            .ItemIndex = 0
        End With
    End Sub

    ''' <summary>
    ''' A file name is checked first, then the user confirms before SaveFunc runs. rejectDetails
    ''' still runs when boolJVinccm is set, even if the user answered No, and the status tab is
    ''' shown in every case except a missing file name.
    ''' </summary>
    Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click
        If strFilename Is Nothing Then
            Dim dlgResult As Windows.Forms.DialogResult = XtraMessageBox.Show(mstrSelectFile, Me.Text)
            Exit Sub
        End If
        If XtraMessageBox.Show(mstrSave, mstrTitle & Me.Text, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
            SaveFunc()
        End If
        If boolJVinccm Then
            rejectDetails()
        End If
        TabControl.SelectedTabPage = tabFileStatus
    End Sub
    Private Sub btnExcel_Click(sender As Object, e As EventArgs) Handles btnExcel.Click
        If XtraMessageBox.Show(mstrExporttoExcel, mstrTitle & Me.Text, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
            ' Tab index 0 exports the import grid, and any other tab exports the reject grid.
            If TabControl.SelectedTabPageIndex = 0 Then
                Common_Procedures.ExportToExcel(GrVwJVFileimp, Me, True, Nothing, Nothing, False, False, False)
            Else
                Common_Procedures.ExportToExcel(GrVwReject, Me, True, Nothing, Nothing, False, False, False)
            End If
        Else
            Exit Sub
        End If
    End Sub
    Private Sub btnExport_Click(sender As Object, e As EventArgs) Handles btnExport.Click
        If XtraMessageBox.Show(mstrExport, mstrExport & Me.Text, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
            ' Because of Option Compare Text these matches ignore case. Text matching none of the
            ' four types does nothing.
            If cmbJVexporttype.Text = "Other JV files export" Then
                Dim mtrans = JVFileExport()
            ElseIf cmbJVexporttype.Text = "Bank Reconcilation" Then
                Call BankRecoJVFileExport()
            ElseIf cmbJVexporttype.Text = "Cheque Uncleared" Then
                Dim mtrans = ChequeUnclearedJVFileExport()
            ElseIf cmbJVexporttype.Text = "Cheque Bounce" Then
                Dim mtrans = ChequeBounceJVFileExport()
            End If
        Else
            Exit Sub
        End If
    End Sub


    ''' <summary>
    ''' Reads COA_FILEIMPORTDETAILS with no filter and copies only the first row into the text
    ''' boxes. An empty result leaves the boxes unchanged, and a null column becomes an empty string
    ''' after ToString.
    ''' </summary>
    Private Sub JVfileStructure()
        Dim strCMB As String = ""
        Dim strWhereCons As String = ""
        strCMB = strCMB + "select MCD,ODIN,STAMPDUTY,VALUEPAC,PROXYSTAMPDUTY,to_number(SAO,'99,99,999') SAO,OPEN_CHARGE from COA_FILEIMPORTDETAILS"
        If gEncryptSQL = "Y" Then
            logRnd = Rnd()
            strCMB = strCMB + "|" + logRnd
            Logger.WriteLog(LogCategory.Informational, Log.EncryptSQL + " txtname_LostFocus :" + strCMB)
            strCMB = CommonCryptoEngine.EncryptSql(strCMB, SQLsecuirityParam)
            Logger.WriteLog(LogCategory.Informational, Log.EncryptSQL + " txtname_LostFocus :" + strCMB)
        End If
        dtMainCash = FetchData(strCMB, gstrSecondDBConnstring, gblnCCMServiceFlg, gstrDBName(0), strWhereCons, gEncryptSQL)
        If dtMainCash.Rows.Count > 0 Then
            ctxtMarginCheqDet.Text = dtMainCash.Rows(0)("MCD").ToString.Trim
            ctxtODINDetails.Text = dtMainCash.Rows(0)("ODIN").ToString.Trim
            ctxtStampDuty.Text = dtMainCash.Rows(0)("STAMPDUTY").ToString.Trim
            ctxtValuePac.Text = dtMainCash.Rows(0)("VALUEPAC").ToString.Trim
            ctxtProxyStampDuty.Text = dtMainCash.Rows(0)("PROXYSTAMPDUTY").ToString.Trim
            ctxtAccountOpenDet.Text = dtMainCash.Rows(0)("OPEN_CHARGE").ToString.Trim
        End If
    End Sub


    ''' <summary>
    ''' Uses the same build, encrypt and bind steps as leFirm, and fills the list once, with service
    ''' state names from the AREA table.
    ''' </summary>
    Private Sub leServiceState_HandleCreated(sender As Object, e As EventArgs) Handles leServiceState.HandleCreated
        Dim strServiceStateSQL As String = ""
        Dim strWhereTeam As String = ""
        Try
            With leServiceState
                If .Properties.DataSource Is Nothing Then
                    strServiceStateSQL = strServiceStateSQL + "Select AREA_NAME from MAH_MATERIAL.AREA"
                    If gEncryptSQL = "Y" Then
                        logRnd = Rnd()
                        strServiceStateSQL = strServiceStateSQL + "|" + logRnd
                        Logger.WriteLog(LogCategory.Informational, Log.EncryptSQL + " leServiceState_handlecreated :" + strServiceStateSQL)
                        strServiceStateSQL = CommonCryptoEngine.EncryptSql(strServiceStateSQL, SQLsecuirityParam)
                        Logger.WriteLog(LogCategory.Informational, Log.EncryptSQL + " leServiceState_handlecreated :" + strServiceStateSQL)
                    End If
                    .Properties.DataSource = FetchData(strServiceStateSQL, gstrSecondDBConnstring, gblnCCMServiceFlg, gstrDBName(0), strWhereTeam, gEncryptSQL).DefaultView
                    .Properties.Columns.Add(New LookUpColumnInfo("AREA_NAME", 10, "Service State"))
                    .Properties.DisplayMember = "AREA_NAME"
                    .Properties.ValueMember = "AREA_NAME"
                    .Properties.ShowPopupShadow = False
                End If
            End With
        Catch ex As Exception
            LogException(ex, Me)
        End Try
    End Sub


    ''' <summary>
    ''' The row comes from the bound DefaultView, so it is indexed by column name. With no row
    ''' selected, tcjvSeriescode is set to an empty string rather than keeping an old code.
    ''' </summary>
    Private Sub leJVSeries_Validating(sender As Object, e As CancelEventArgs) Handles leJVSeries.Validating
        Dim objSeriesRow As Object = leJVSeries.GetSelectedDataRow()
        If objSeriesRow Is Nothing Then
            tcjvSeriescode = ""
        Else
            tcjvSeriescode = objSeriesRow("Jv_seriescode").ToString.Trim
        End If
    End Sub

    ''' <summary>
    ''' Turns mnuJVfileExport back on, using the default frmMenu instance, so the form can be opened
    ''' again from the menu. It then drops the form's references before closing.
    ''' </summary>
    Private Sub btnCancel_Click(sender As Object, e As EventArgs)
        Try
            If (XtraMessageBox.Show(mstrCancel, mstrTitle & Me.Text, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes) Then
                cblnExportForm = True
                IsFormClosed = True
                Dim frm As frmMenu
                frm = frmMenu
                frm.mnuJVfileExport.Enabled = True
                frm = Nothing
                clsFormFuncs = Nothing
                tbBar = Nothing
                dtMainCash = Nothing
                Call Me.Close()
            End If
        Catch ex As Exception
            LogException(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Writes 1 for checked or 0 for unchecked into the column named by mstrgChecked for every row
    ''' handle from 0 to RowCount - 1.
    ''' </summary>
    Private Sub chkSelectAL_CheckedChanged(sender As Object, e As EventArgs) Handles chkSelectAL.CheckedChanged
        Dim I As Integer
        Try
            If GrVwJVFileimp.RowCount = 0 Then
                Dim dlgResult As Windows.Forms.DialogResult = XtraMessageBox.Show(mstrNoData, mstrExport & Me.Text, MessageBoxButtons.OK)
                ' Setting the box back raises this handler once more. That second call also finds
                ' no rows, and the state is already Unchecked, so it does not repeat again.
                chkSelectAL.CheckState = CheckState.Unchecked
            Else
                If chkSelectAL.CheckState = CheckState.Checked Then
                    ' ShowAfterDelay is on only while the rows are being marked and is turned off
                    ' after either loop.
                    WaitForm.Instance.ShowAfterDelay = True
                    For I = 0 To GrVwJVFileimp.RowCount - 1
                        GrVwJVFileimp.SetRowCellValue(I, mstrgChecked, 1)
                    Next
                Else
                    For I = 0 To GrVwJVFileimp.RowCount - 1
                        GrVwJVFileimp.SetRowCellValue(I, mstrgChecked, 0)
                    Next
                End If
                WaitForm.Instance.ShowAfterDelay = False
            End If
        Catch ex As Exception
            LogException(ex, Me)
        End Try
    End Sub
End Class
