' Drives a DevExpress grid of scrip rows on an SIP client form, plus the tenure, trigger-date and
' period editors. FillSIPclientGrid loads the grid once and fixes its column settings. The F2
' handler fills code and name from a search dialog, and two grid events append a trailing row; all
' three are gated by pcProcess. Validation handlers chain to set dPeriodfrom and dPeriodTo. Option
' Compare Text makes every = string comparison here case-insensitive.
Option Compare Text

Imports DevExpress.XtraEditors
Imports DevExpress.XtraVerticalGrid
Imports DevExpress.XtraBars
Imports DevExpress.Spreadsheet
Imports DevExpress.XtraSpreadsheet
Imports CCMService.Entity

Imports CCMService.Common

Imports Oracle.ManagedDataAccess
Imports CCMService.Authentication
Imports DevExpress.XtraGrid.Views.Base

Partial Public Class frmSIPclientDetails
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Mode flag tested the same way by the F2 lookup, FocusedColumnChanged and ValidateRow, so
    ''' lookup and row appending switch on and off together.
    ''' </summary>
    Private pcProcess As String

    Private Sub FillSIPclientGrid()
        Try
            Dim pcSQL As String = ""
            Dim oDT As New DataTable
            Dim pcErrMsg As String = ""
            ' Data is fetched only while the grid is empty, so a repeat call keeps rows already
            ' entered and just reapplies the view settings.
            If grvwSIPclientDet.RowCount = 0 Then
                oDT = Nothing
                pcSQL = ""
                pcSQL = ""
                pcSQL += ""
                pcSQL += ""
                ' In this branch a fresh random value is appended to the query, which is logged,
                ' encrypted with CommonCryptoEngine and logged again before sending.
                If CKGENERAL.pcDBEncryptMode = "" Then
                    Dim rndBytes(3) As Byte
                    Using oRng As New System.Security.Cryptography.RNGCryptoServiceProvider
                        oRng.GetBytes(rndBytes)
                    End Using
                    ' Keeps the top 24 bits of a random 32-bit value and divides by 2^24, giving a
                    ' value in [0, 1); e.g. &H80000000 shifts to 8388608, giving 0.5.
                    CKGENERAL.pcRandomNo = CStr(CSng((BitConverter.ToUInt32(rndBytes, 0) >> 8) / 16777216.0))
                    pcSQL = pcSQL & "" & CKGENERAL.pcRandomNo
                    Logger.WriteLog(LogCategory.Debug, "" & pcSQL)
                    pcSQL = CommonCryptoEngine.EncryptSql(pcSQL, "")
                    Logger.WriteLog(LogCategory.Debug, "" & pcSQL)
                End If
                oDT = clsDataAccess.GetDataTable(pcSQL, CKGENERAL.pcServiceURL, CKGENERAL.pcUserId, CKGENERAL.pcDBParams(0), pcErrMsg, CKGENERAL.pcDBEncryptMode)
                grconSIPclientdet.DataSource = oDT
            End If
            ' With filtering, grouping, sorting, column menu and column moving off, rows stay in
            ' loaded and appended order.
            With grvwSIPclientDet
                .OptionsView.ShowGroupPanel = False
                .OptionsCustomization.AllowFilter = False
                .OptionsCustomization.AllowGroup = False
                .OptionsCustomization.AllowSort = False
                .OptionsMenu.EnableColumnMenu = False
                .OptionsCustomization.AllowColumnMoving = False
            End With
            With grvwSIPclientDet
                ' A column name missing from the returned table makes Columns() return Nothing,
                ' and the resulting exception goes to LogError.
                .Columns("SCRIP_CD").Caption = ""
                .Columns("SCRIP_CD").AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
                .Columns("SCRIP_CD").ColumnEdit = RepoleScripCode
                .Columns("NSDL_NAME").Caption = ""
                .Columns("NSDL_NAME").AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
                .Columns("NSDL_NAME").ColumnEdit = RepoleScripName
                .Columns("").Caption = ""
                .Columns("").AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
            End With
        Catch ex As Exception
            CKGENERAL.LogError(ex, Me)
        End Try
    End Sub

    Private Sub RepoleScripCode_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles RepoleScripCode.KeyDown
        Dim pcSQL As String = ""
        Try
            If pcProcess = "" Then
                Exit Sub
            End If

            ' A negative handle means no data row is focused, so there is nowhere to write the
            ' lookup result.
            Dim RN As Integer = grvwSIPclientDet.FocusedRowHandle
            If RN < 0 Then Exit Sub
            Select Case grvwSIPclientDet.FocusedColumn.FieldName
                Case "SCRIP_CD"
                    If e.KeyCode = Keys.F2 Then
                        Dim FrmSearchData As New frmCommonSearch
                        Dim oDT As New DataTable
                        pcSQL += ""
                        pcSQL += ""
                        pcSQL += ""
                        With FrmSearchData
                            .pcSearchFormCap = "LIST OF SCRIPS"

                            .StartPosition = FormStartPosition.CenterParent
                            .SearchFiledsList = "SCRIP_CD, NSDL_NAME"

                            .SearchSQL = pcSQL
                            Dim pcCode As String = .ctxtSreachText.Text.ToUpper
                            '   Select Text field name on which sorting and display 
                            .OrderBy = "7"
                            .ShowDialog()
                        End With

                        ' The dialog returns the SearchFiledsList fields joined by Chr(4), so part
                        ' 0 is SCRIP_CD and part 1 is NSDL_NAME; an empty return leaves the row
                        ' unchanged.
                        If FrmSearchData.pcSearchRetString <> "" Then
                            Dim pcSearchCodeArr() As String = Split(FrmSearchData.pcSearchRetString, Chr(4))
                            grvwSIPclientDet.SetRowCellValue(RN, "SCRIP_CD", pcSearchCodeArr(0).ToString.Trim)
                            grvwSIPclientDet.SetRowCellValue(RN, "NSDL_NAME", pcSearchCodeArr(1).ToString.Trim)

                        End If
                        ' A form shown with ShowDialog is not disposed on close, so it is disposed
                        ' here.
                        FrmSearchData.Dispose()
                    End If
            End Select

        Catch ex As Exception
            CKGENERAL.LogError(ex, Nothing)
        End Try
    End Sub

    Private Sub dPeriodfrom_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles dPeriodfrom.Validating
        Try
            ' End date is start plus tenure minus one months: a start on day 15 with tenure 12
            ' ends on day 15 eleven months later. A non-numeric tenure or unparsable date throws,
            ' is logged, and leaves dPeriodTo unchanged.
            Dim vfromDT As Date = dPeriodfrom.Text
            dPeriodTo.Text = vfromDT.AddMonths(ctxtTenure.Text - 1)
            dPeriodTo.Focus()
        Catch ex As Exception
            CKGENERAL.LogError(ex, Nothing)
        End Try

    End Sub

    Private Sub leTriggerDate_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles leTriggerDate.Validating
        If leTriggerDate.Text.Trim <> "" Then

            ' The trigger is a day of the month: "5" is padded to "05" and joined with the current
            ' month and year as dd-MMM-yyyy.
            Dim vDate As String = leTriggerDate.Text.Trim.PadLeft(2, "0")
            Dim vDash As String = "-"
            Dim vParsedDate As String = vDate & vDash & Now.ToString("MMM-yyyy")
            Dim vOPeningPeriodDTstr As String = String.Empty


            ' If that day has passed this month, the start moves to the same day next month; today
            ' still counts. Trigger 5 on the 20th gives day 05 of next month.
            If Now.Date > CDate(vParsedDate) Then
                vOPeningPeriodDTstr = leTriggerDate.Text.Trim.PadLeft(2, "0") & "-" & Now.AddMonths(1).ToString("MMM-yyyy")

            Else
                vOPeningPeriodDTstr = vParsedDate
            End If
            dPeriodfrom.DateTime = CDate(vOPeningPeriodDTstr)

        End If
    End Sub

    Private Sub grvwSIPclientDet_FocusedColumnChanged(sender As Object, e As FocusedColumnChangedEventArgs) Handles grvwSIPclientDet.FocusedColumnChanged
        If pcProcess = "" Then

        Else
            If grvwSIPclientDet.RowCount = 0 Then Exit Sub
            If grvwSIPclientDet.GetRowCellValue(grvwSIPclientDet.FocusedRowHandle, "SCRIP_CD").ToString.Trim = "" Then Exit Sub
            ' Leaving NSDL_NAME on the last row that has a scrip code adds, commits and focuses a
            ' new row.
            If e.PrevFocusedColumn.FieldName = "NSDL_NAME" Then
                With grvwSIPclientDet
                    If .RowCount - 1 = .FocusedRowHandle Then

                        .AddNewRow()
                        .UpdateCurrentRow()
                        .FocusedRowHandle = .RowCount - 1
                    End If
                End With
            End If
        End If

    End Sub
    Private Sub grvwSIPclientDet_ValidateRow(sender As Object, e As ValidateRowEventArgs) Handles grvwSIPclientDet.ValidateRow
        Try
            If pcProcess = "" Then
                Exit Sub
            End If
            ' Same rule as FocusedColumnChanged, applied when a row is validated.
            If grvwSIPclientDet.RowCount - 1 = grvwSIPclientDet.FocusedRowHandle Then
                Dim rOwM As Integer = grvwSIPclientDet.FocusedRowHandle
                If grvwSIPclientDet.GetRowCellValue(rOwM, "SCRIP_CD").ToString.Trim <> "" Then
                    grvwSIPclientDet.AddNewRow()
                    grvwSIPclientDet.UpdateCurrentRow()
                    grvwSIPclientDet.FocusedRowHandle = grvwSIPclientDet.RowCount - 1
                End If
            End If
        Catch ex As Exception
            CKGENERAL.LogError(ex, Nothing)
        End Try


    End Sub


    Private Sub ctxtTenure_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles ctxtTenure.Validating
        ' A match in any letter case unlocks both period editors and moves focus to dPeriodfrom.
        If ctxtTenure.Text.Trim = "MONTHLY" Or ctxtTenure.Text.Trim = "WEEKLY" Or ctxtTenure.Text.Trim = "DAILY" Then
            dPeriodfrom.Focus()
            dPeriodfrom.Enabled = True
            dPeriodTo.Enabled = True
        Else
            ' e.Cancel is not set, so focus is requested back on ctxtTenure without blocking
            ' validation.
            Dim dr As DialogResult = XtraMessageBox.Show("Invalid Data From Tenure Field")
            Dim vvv As Boolean = ctxtTenure.Focus()
        End If
    End Sub

    Private Delegate Sub UiCallback1()
    Private Delegate Sub UiCallback2()
    Private Delegate Sub UiCallback3()
    Private Delegate Sub UiCallback4()
    Private Delegate Sub UiCallback5()
    Private Delegate Sub UiCallback6()
    Private Delegate Sub UiCallback7()
    Private Delegate Sub UiCallback8()
End Class
