' Lets a user view and edit a client's CDSL and NSDL fee periods in two grids.
' DisplayFeesModificationDetailsData loads one client's header fields and stores the
' CDSLAPPLICABLE code in CdslStatus, and that code decides which grid's key handler acts. In an
' enabled grid, pressing Enter on the last row appends a row whose date is the day after the
' focused row's date. Any key on a row whose status cell is True offers to delete it. Both loaders
' build SQL through objclientfeesmodification, may encrypt it, run it through DBQuery, and send
' every error to HandleException.
Option Compare Text

Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.Utils
Imports CCMService.Common

Partial Public Class FrmClientFeesModification
    Inherits DevExpress.XtraEditors.XtraForm

    Implements IMenuDetails

#Region "Variable Name"

    ''' <summary>
    ''' Builds the query text for both loads: FillDisplay passes mode 4, and
    ''' DisplayFeesModificationDetailsData passes mode 5 with a client code.
    ''' </summary>
    Private objclientfeesmodification As TORVEDOR.clsModification
    ''' <summary>
    ''' Holds FillDisplay's result and serves as the data source bound to dnFillDisplay.
    ''' </summary>
    Private dtblclientfeesmodification As DataTable
    ''' <summary>
    ''' While this is empty, the focused-column handler returns at once without touching any cell.
    ''' </summary>
    Private m_Type As String
    ''' <summary>
    ''' Shows the blank-field and wrong-date tooltips beside the offending grid cell.
    ''' </summary>
    Private mToolTipCtrl As CCMToolTipCtrl
    ''' <summary>
    ''' Set to the client code each time DisplayFeesModificationDetailsData runs.
    ''' </summary>
    Private strStyle As String
    ''' <summary>
    ''' Copied from the CDSLAPPLICABLE column. The CDSL handler acts only for 2, 3, 6 or 7 and the
    ''' NSDL handler only for 4, 5, 6 or 7, so 6 and 7 enable both grids.
    ''' </summary>
    Private CdslStatus As Integer
    Private strClientCode As String

#End Region

#Region "Form Events"

    Private Sub cTxtCdslGridViewKeyDownEvent(sender As Object, e As KeyEventArgs) Handles grVwCDSLFeesDetails.KeyDown
        Try
            ' Any other value, including the default 0 before a client is loaded, makes the key
            ' press do nothing here.
            If CdslStatus = 2 Or CdslStatus = 3 Or CdslStatus = 6 Or CdslStatus = 7 Then
                Dim StartDateValue As DateTime
                If (grVwCDSLFeesDetails.RowCount > 0) Then
                    ' A blank start date on the focused row stops all further handling, so neither
                    ' the add step nor the delete step below can run.
                    If grVwCDSLFeesDetails.GetRowCellValue(grVwCDSLFeesDetails.FocusedRowHandle, "startdate").ToString = "" Then
                        mToolTipCtrl.ShowToolTip("TooltipBlank", grVwCDSLFeesDetails, grVwCDSLFeesDetails.FocusedRowHandle, grVwCDSLFeesDetails.Columns("startdate"), SystemIcons.Exclamation.ToBitmap)
                        Return
                    End If
                    StartDateValue = grVwCDSLFeesDetails.GetRowCellValue(grVwCDSLFeesDetails.FocusedRowHandle, "startdate")

                    ' Under this file's Option Compare Text, the < test against "12/31/9999"
                    ' compares strings, not dates. The row count is converted from text before 1
                    ' is subtracted, so only the last row qualifies.
                    If e.KeyData = Keys.Return And StartDateValue.ToString("") < "12/31/9999" And grVwCDSLFeesDetails.GetRowCellValue(grVwCDSLFeesDetails.FocusedRowHandle, "startdate").ToString <> "" And grVwCDSLFeesDetails.FocusedRowHandle = (grVwCDSLFeesDetails.RowCount.ToString - 1) Then
                        grVwCDSLFeesDetails.AddNewRow()
                        grVwCDSLFeesDetails.FocusedColumn.OptionsColumn.AllowSort = DefaultBoolean.False
                        ' The new row starts the day after the focused row's start date, so 10 Mar
                        ' gives 11 Mar. Its billed date gets the 01-Jan-1900 value that the
                        ' focused-column handler's later-than-1900 test skips.
                        grVwCDSLFeesDetails.SetRowCellValue(grVwCDSLFeesDetails.FocusedRowHandle, "startdate", DateAdd("d", 1, StartDateValue).ToString(""))
                        grVwCDSLFeesDetails.SetRowCellValue(grVwCDSLFeesDetails.FocusedRowHandle, "nsdllastbilled", "01-Jan-1900")

                        grVwCDSLFeesDetails.UpdateCurrentRow()
                    End If

                    ' This check runs for every key, not just Enter. It reads whichever row has
                    ' focus, which is the newly added row when one was just appended.
                    If grVwCDSLFeesDetails.GetRowCellValue(grVwCDSLFeesDetails.FocusedRowHandle, "status") = True Then

                        If XtraMessageBox.Show("Do you want to Delete ? ", "CCM", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then


                            grVwCDSLFeesDetails.DeleteRow(grVwCDSLFeesDetails.FocusedRowHandle)

                        End If

                    End If

                End If
            End If

        Catch ex As Exception
            HandleException(ex, Nothing)
        End Try
    End Sub
    Private Sub cTxtCDSL_FocusedColumnChanged(sender As Object, e As FocusedColumnChangedEventArgs) Handles grVwCDSLFeesDetails.FocusedColumnChanged
        Try
            If m_Type = "" Then Exit Sub
            Dim stDate As Date
            ' pcarryOver is the focused row's handle, and the row just above it supplies the
            ' carried-over date.
            Dim pcarryOver As Integer = grVwCDSLFeesDetails.FocusedRowHandle
            With grVwCDSLFeesDetails
                If Not IsDBNull(.GetRowCellValue(pcarryOver, "applicablelastbilled")) Then
                    If IsDBNull(.GetRowCellValue(pcarryOver, "activity")) Then
                        ' The carry-over needs a previous row whose billed date is later than 1
                        ' Jan 1900. A null there makes CDate throw, and the Catch hands the
                        ' exception to HandleException.
                        If pcarryOver > 0 AndAlso CDate(.GetRowCellValue(pcarryOver - 1, "nsdllastbilled")) > New Date(1900, 1, 1) Then
                            .OptionsBehavior.Editable = True
                            stDate = .GetRowCellValue(pcarryOver - 1, "nsdllastbilled")
                            ' A previous billed date of 31 Mar yields an activity date of 1 Apr,
                            ' so the next period starts the day after the last one was billed.
                            stDate = stDate.AddDays(1)
                            ' Only the date part is kept, with no time of day.
                            .SetRowCellValue(pcarryOver, "activity", stDate.Date)
                        End If

                    End If
                    ' A missing billed date is filled with the same 01-Jan-1900 value that the key
                    ' handlers write into new rows.
                    If IsDBNull(.GetRowCellValue(pcarryOver, "nsdllastbilled")) Then
                        .SetRowCellValue(pcarryOver, "nsdllastbilled", "01-Jan-1900")
                    End If
                    ' Closing and validating the editor commits the values just set before focus
                    ' moves on.
                    .CloseEditor()
                    .ValidateEditor()
                End If
            End With
        Catch ex As Exception
            HandleException(ex, Nothing)
        End Try

    End Sub

    Private Sub cTxtNsdlGridViewKeyDownEvent(sender As Object, e As KeyEventArgs) Handles grVwNSDLFeesDetails.KeyDown
        Try
            If CdslStatus = 4 Or CdslStatus = 5 Or CdslStatus = 6 Or CdslStatus = 7 Then

                ' This is read before the checks below. A null value here cannot convert to
                ' DateTime, so the exception goes to HandleException instead of a tooltip.
                Dim StartDateValue As DateTime = grVwNSDLFeesDetails.GetRowCellValue(grVwNSDLFeesDetails.FocusedRowHandle, "nsdllastbilled")
                If grVwNSDLFeesDetails.GetRowCellValue(grVwNSDLFeesDetails.FocusedRowHandle, "applicablelastbilled").ToString = "" Then
                    mToolTipCtrl.ShowToolTip("TooltipBlank", grVwNSDLFeesDetails, grVwNSDLFeesDetails.FocusedRowHandle, grVwNSDLFeesDetails.Columns("applicablelastbilled"), SystemIcons.Exclamation.ToBitmap)
                    Return

                ElseIf (grVwNSDLFeesDetails.GetRowCellValue(grVwNSDLFeesDetails.FocusedRowHandle, grVwNSDLFeesDetails.Columns("nsdllastbilled")) < grVwNSDLFeesDetails.GetRowCellValue(grVwNSDLFeesDetails.FocusedRowHandle, grVwNSDLFeesDetails.Columns("activity"))) Then
                    mToolTipCtrl.ShowToolTip("TooltipWrongDate", grVwNSDLFeesDetails, grVwNSDLFeesDetails.FocusedRowHandle, grVwNSDLFeesDetails.Columns("nsdllastbilled"), SystemIcons.Exclamation.ToBitmap)
                    Return

                End If


                ' The same append rule as the CDSL grid applies, but keyed on the billed date: a
                ' row billed to 30 Jun gets a successor whose activity date is 1 Jul.
                If e.KeyData = Keys.Return And StartDateValue.ToString("") < "12/31/9999" And grVwNSDLFeesDetails.GetRowCellValue(grVwNSDLFeesDetails.FocusedRowHandle, "applicablelastbilled").ToString <> "" And grVwNSDLFeesDetails.FocusedRowHandle = (grVwNSDLFeesDetails.RowCount.ToString - 1) Then
                    grVwNSDLFeesDetails.AddNewRow()
                    grVwNSDLFeesDetails.FocusedColumn.OptionsColumn.AllowSort = DefaultBoolean.False
                    grVwNSDLFeesDetails.SetRowCellValue(grVwNSDLFeesDetails.FocusedRowHandle, "activity", DateAdd("d", 1, StartDateValue).ToString(""))
                    grVwNSDLFeesDetails.SetRowCellValue(grVwNSDLFeesDetails.FocusedRowHandle, "nsdllastbilled", "01-Jan-1900")
                    grVwNSDLFeesDetails.UpdateCurrentRow()
                End If
                ' As in the CDSL grid, any key reaches this delete prompt once the checks above
                ' pass.
                If grVwNSDLFeesDetails.GetRowCellValue(grVwNSDLFeesDetails.FocusedRowHandle, "status") = True Then

                    If XtraMessageBox.Show("Do you want to Delete ? ", "CCM", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then


                        grVwNSDLFeesDetails.DeleteRow(grVwNSDLFeesDetails.FocusedRowHandle)

                    End If
                End If

            End If
        Catch ex As Exception
            HandleException(ex, Nothing)
        End Try
    End Sub

#End Region

#Region "Methods"

    Private Sub FillDisplay()
        Try

            Dim strQuery As String = ""
            Dim strErr As String = ""

            ' Mode 4 is called with no client code (0), unlike the mode 5 call in
            ' DisplayFeesModificationDetailsData.
            strQuery = objclientfeesmodification.getClientFeesModification(g_strCompanyCode, 4, "", 0, Nothing)

            ' The AWS cursor text is appended only when the server type is AWS.
            If g_ServerType = enumServerType.AWS Then
                strQuery = strQuery + GetOpenCursorAWS("", "")
            End If

            strQuery &= ""
            strQuery &= ""

            ' Only when g_strPassString is empty does the code append a value from Rnd, keep it in
            ' the shared g_strRandomValue, and log the query before and after encryption.
            If g_strPassString = "" Then
                g_strRandomValue = CStr(Rnd())
                strQuery = strQuery & "" & g_strRandomValue
                Logger.WriteLog(LogCategory.Debug, "" & strQuery)
                strQuery = CommonCryptoEngine.EncryptSql(strQuery, "")
                Logger.WriteLog(LogCategory.Debug, "" & strQuery)
            End If

            dtblclientfeesmodification = DBQuery(strQuery, g_OraConnection, g_strConnectionString, g_strDataSources(0), strErr, g_strPassString)

            ' The new table replaces whatever dnFillDisplay was bound to, and the control is then
            ' hidden.
            dnFillDisplay.DataSource = dtblclientfeesmodification
            dnFillDisplay.Visible = False
        Catch ex As Exception
            HandleException(ex, Nothing)

        End Try
    End Sub


    Private Sub DisplayFeesModificationDetailsData(strClientCode As String)
        Try

            strStyle = strClientCode

            Dim strQuery As String = ""
            Dim StrErr As String = ""
            Dim userFeesModification As New DataTable

            ' CInt throws on a non-numeric code, so the query never runs and the Catch takes over.
            strQuery = objclientfeesmodification.getClientFeesModification(g_strCompanyCode, 5, "", CInt(strClientCode), Nothing)

            If g_ServerType = enumServerType.AWS Then
                strQuery = strQuery + GetOpenCursorAWS("", "")
            End If

            If g_strPassString = "" Then
                g_strRandomValue = CStr(Rnd())
                strQuery = strQuery & "" & g_strRandomValue
                Logger.WriteLog(LogCategory.Debug, "" & strQuery)
                strQuery = CommonCryptoEngine.EncryptSql(strQuery, "")
                Logger.WriteLog(LogCategory.Debug, "" & strQuery)
            End If

            userFeesModification = DBQuery(strQuery, g_OraConnection, g_strConnectionString, g_strDataSources(0), StrErr, g_strPassString)
            ' Every field reads row 0, so an empty result throws here and leaves the text boxes
            ' and CdslStatus as they were.
            cTxtClientCode.Text = userFeesModification.Rows(0).Item("BENFID").ToString.Trim
            cTxtClientName.Text = userFeesModification.Rows(0).Item("CLIENT_NAME").ToString.Trim
            cTxtAccountType.Text = userFeesModification.Rows(0).Item("ACCOUNTTYPE").ToString().Trim
            cTxtCdslStatus.Text = Trim(userFeesModification.Rows(0).Item("CDSLACTSTAT").ToString())
            cTxtNsdlStatus.Text = Trim(userFeesModification.Rows(0).Item("NSDLACTSTAT").ToString())


            ' This is set last, so it changes only after all five text boxes are filled. It then
            ' decides which grid's key handler does anything.
            CdslStatus = userFeesModification.Rows(0).Item("CDSLAPPLICABLE")
        Catch ex As Exception
            HandleException(ex, Nothing)
        End Try
    End Sub
#End Region
End Class
