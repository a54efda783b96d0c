' Fills two description lookups, validates a demise intimation date, tracks the focused holder row
' and extends the holder and nominee grids from the keyboard on a CDSL details control. Each query
' follows one pattern: a message-table template plus a parameter, a random number appended and the
' whole string encrypted when gnAppcodeEnabled is 1, then gdsGetDataSet runs it against
' gsServerNames(0). Text comparison makes the string tests in this file case-insensitive,
' including the grid FieldName checks. Every handler does nothing until popupPanLevel.cusNoId is
' set, except the two lookup loaders.
Option Compare Text

Imports CCMService.Common
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraGrid.Views.Base

Partial Public Class UsrCDSLDetails
    Inherits DevExpress.XtraEditors.XtraUserControl

    ''' <summary>
    ''' Row handle of the focused holder-grid row, written by both focus handlers only while a
    ''' customer id is loaded; otherwise it keeps its last value.
    ''' </summary>
    Public mnFocusrowcdslholder As Integer

    ''' <summary>
    ''' HandleCreated can fire again if the handle is recreated, so the DataSource check below lets
    ''' the list load and its column be added only once.
    ''' </summary>
    Private Sub leCDSLBSDAModReason_HandleCreated(sender As Object, e As EventArgs) Handles leCDSLBSDAModReason.HandleCreated
        Dim sSQL As String = ""
        Dim sErrorDescription As String = ""
        Try
            ' sender is used late-bound, so Properties resolves at run time and only works for an
            ' editor that exposes it.
            If sender.Properties.DataSource IsNot Nothing Then Exit Sub
            sSQL = AppMessages.GetMessageString(AppMessages.enApplicationMessages.SELECT_QRY_FOR_DESC) & "2023033"
            If gnAppcodeEnabled = 1 Then
                ' Rnd gives a Single from 0 up to 1 and overwrites the shared gsRndNum on every
                ' query, so its value reflects only the latest call.
                gsRndNum = Rnd()
                sSQL = sSQL & AppMessages.GetMessageString(AppMessages.enApplicationMessages.APP_CODE_QRY_PARAMETER) & gsRndNum
                Logger.WriteLog(LogCategory.Query_Request, "Query with randam number bfr encryption.." & sSQL)
                ' The log above records the plain query; only the encrypted string goes to
                ' gdsGetDataSet.
                sSQL = CommonCryptoEngine.EncryptSql(sSQL, AppMessages.GetMessageString(AppMessages.enApplicationMessages.ENCRYPTION_APP_CODE))
            End If
            With sender
                ' gdsGetDataSet returns a DataTable here, so DefaultView is the lookup's row
                ' source; sErrorDescription is passed by reference for the call to fill.
                .Properties.DataSource = gdsGetDataSet(sSQL, gsDataSourceName, gsDatabaseUser, gsServerNames(0), sErrorDescription, gnAppcodeEnabled).DefaultView
                ' One dropdown column for the serial field with a fixed width of 10, captioned
                ' with the description tag; the header is hidden below.
                .Properties.Columns.Add(New LookUpColumnInfo(AppMessages.GetMessageString(AppMessages.enApplicationMessages.TAG_SERIAL), 10, AppMessages.GetMessageString(AppMessages.enApplicationMessages.TAG_DESCRIPTION)))
                ' The stored value is the serial, while the short description is the text shown in
                ' the closed editor.
                .Properties.ValueMember = AppMessages.GetMessageString(AppMessages.enApplicationMessages.TAG_SERIAL)
                .Properties.DisplayMember = AppMessages.GetMessageString(AppMessages.enApplicationMessages.TAG_SHORT_DESCRIPRTION)
                ' With the text box hidden, the user picks from the list instead of typing free
                ' text.
                .Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
                .Properties.ShowHeader = False
                .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
            End With
        Catch ex As Exception
            ErrorMsg(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Same loader as the one above, differing only in the code appended to the description query.
    ''' </summary>
    Private Sub leCDSLNomineeDetStatement_HandleCreated(sender As Object, e As EventArgs) Handles leCDSLNomineeDetStatement.HandleCreated
        Dim sSQL As String = ""
        Dim sErrorDescription As String = ""
        Try
            If sender.Properties.DataSource IsNot Nothing Then Exit Sub
            sSQL = AppMessages.GetMessageString(AppMessages.enApplicationMessages.SELECT_QRY_FOR_DESC) & "2023034"
            If gnAppcodeEnabled = 1 Then
                gsRndNum = Rnd()
                sSQL = sSQL & AppMessages.GetMessageString(AppMessages.enApplicationMessages.APP_CODE_QRY_PARAMETER) & gsRndNum
                Logger.WriteLog(LogCategory.Query_Request, "Query with randam number bfr encryption.." & sSQL)
                sSQL = CommonCryptoEngine.EncryptSql(sSQL, AppMessages.GetMessageString(AppMessages.enApplicationMessages.ENCRYPTION_APP_CODE))
            End If
            With sender
                .Properties.DataSource = gdsGetDataSet(sSQL, gsDataSourceName, gsDatabaseUser, gsServerNames(0), sErrorDescription, gnAppcodeEnabled).DefaultView
                .Properties.Columns.Add(New LookUpColumnInfo(AppMessages.GetMessageString(AppMessages.enApplicationMessages.TAG_SERIAL), 10, AppMessages.GetMessageString(AppMessages.enApplicationMessages.TAG_DESCRIPTION)))
                .Properties.ValueMember = AppMessages.GetMessageString(AppMessages.enApplicationMessages.TAG_SERIAL)
                .Properties.DisplayMember = AppMessages.GetMessageString(AppMessages.enApplicationMessages.TAG_SHORT_DESCRIPRTION)
                .Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
                .Properties.ShowHeader = False
                .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
            End With
        Catch ex As Exception
            ErrorMsg(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Runs when focus leaves the date editor; an empty value or no loaded customer skips every
    ''' check, so clearing the date always passes.
    ''' </summary>
    Private Sub ddpcdslDemiseIntimationDate_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles ddpcdslDemiseIntimationDate.Validating
        Try
            Dim sSQL As String = String.Empty
            Dim sErrorDescription As String = ""
            If popupPanLevel.cusNoId = "" OrElse sender.EditValue Is Nothing OrElse sender.EditValue.ToString = "" Then Exit Sub

            ' The entered text, with single quotes doubled, is spliced between two template
            ' fragments; the result must have one row holding MAX_OF_DATE and DB_RUN_DATE.
            sSQL = sSQL & AppMessages.GetMessageString(AppMessages.enApplicationMessages.SELCT_FROM) & ddpcdslDemiseIntimationDate.Text.Replace("'", "''") & AppMessages.GetMessageString(AppMessages.enApplicationMessages.LOAF_CDSL_DETLS_7)
            If gnAppcodeEnabled = 1 Then
                gsRndNum = Rnd()
                sSQL = sSQL & AppMessages.GetMessageString(AppMessages.enApplicationMessages.APP_CODE_QRY_PARAMETER) & gsRndNum
                Logger.WriteLog(LogCategory.Query_Request, "Query with randam number bfr encryption.." & sSQL)
                sSQL = CommonCryptoEngine.EncryptSql(sSQL, AppMessages.GetMessageString(AppMessages.enApplicationMessages.ENCRYPTION_APP_CODE))
            End If
            ' If the query returns no rows, Rows(0) throws, ErrorMsg handles it and e.Cancel stays
            ' False, so the date is accepted.
            Dim odt As DataTable = gdsGetDataSet(sSQL, gsDataSourceName, gsDatabaseUser, gsServerNames(0), sErrorDescription, gnAppcodeEnabled)
            ' The checks run in order and only the first failing one shows a message. Example:
            ' MAX_OF_DATE 12-Jan against DB_RUN_DATE 10-Jan fails here before the birth-date check
            ' runs.
            If CDate(odt.Rows(0).Item(AppMessages.GetMessageString(AppMessages.enApplicationMessages.MAX_OF_DATE))) > CDate(odt.Rows(0).Item(AppMessages.GetMessageString(AppMessages.enApplicationMessages.DB_RUN_DATE))) Then
                ' e.Cancel is set, and each failure switches to the CDSL tab and moves focus
                ' back to the field itself.
                e.Cancel = True
                XtraMessageBox.Show(AppMessages.GetMessageString(AppMessages.enApplicationMessages.VALD_CDSL_Demise_INTIM_DATE), AppMessages.GetMessageString(AppMessages.enApplicationMessages.LOAF_CDSL_CAPT_VALID))
                popupPanLevel.TabControl.SelectedTabPage = popupPanLevel.tabcdsldetails
                popupPanLevel.loUsrCDSLDetails.ddpcdslDemiseIntimationDate.Focus()
                Exit Sub
            ElseIf ddpcdsldob.Text <> "" AndAlso CDate(ddpcdsldob.Text) >= CDate(ddpcdslDemiseIntimationDate.Text) Then 'PCT-18
                e.Cancel = True
                XtraMessageBox.Show(AppMessages.GetMessageString(AppMessages.enApplicationMessages.VALD_CDSL_Demise_INTIM_DATE_DOB), AppMessages.GetMessageString(AppMessages.enApplicationMessages.LOAF_CDSL_CAPT_VALID))
                popupPanLevel.TabControl.SelectedTabPage = popupPanLevel.tabcdsldetails
                popupPanLevel.loUsrCDSLDetails.ddpcdslDemiseIntimationDate.Focus()
                Exit Sub
            ElseIf ddpcdslaccountopeningdate.Text <> "" AndAlso CDate(ddpcdslaccountopeningdate.Text) >= CDate(ddpcdslDemiseIntimationDate.Text) Then 'PCT-20
                e.Cancel = True
                XtraMessageBox.Show(AppMessages.GetMessageString(AppMessages.enApplicationMessages.VALD_CDSL_Demise_INTIM_DATE_acc_open), AppMessages.GetMessageString(AppMessages.enApplicationMessages.LOAF_CDSL_CAPT_VALID))
                popupPanLevel.TabControl.SelectedTabPage = popupPanLevel.tabcdsldetails
                popupPanLevel.loUsrCDSLDetails.ddpcdslDemiseIntimationDate.Focus()
                Exit Sub
            End If

        Catch ex As Exception
            ErrorMsg(ex, Nothing)
        End Try
    End Sub


    ''' <summary>
    ''' Column moves and row moves both refresh the stored handle, so it matches the grid whichever
    ''' way focus changed.
    ''' </summary>
    Private Sub grvwcdslholderdt_FocusedColumnChanged(sender As Object, e As FocusedColumnChangedEventArgs) Handles grvwcdslholderdt.FocusedColumnChanged
        Try
            If popupPanLevel.cusNoId = "" Then Exit Sub
            ' FocusedRowHandle can be a negative special handle, such as for the new item row, and
            ' is stored as is.
            mnFocusrowcdslholder = grvwcdslholderdt.FocusedRowHandle
        Catch ex As Exception
            ErrorMsg(ex, Nothing)
        End Try
    End Sub

    Private Sub grvwcdslholderdt_FocusedRowChanged(sender As Object, e As FocusedRowChangedEventArgs) Handles grvwcdslholderdt.FocusedRowChanged
        Try
            If popupPanLevel.cusNoId = "" Then Exit Sub
            mnFocusrowcdslholder = grvwcdslholderdt.FocusedRowHandle
        Catch ex As Exception
            ErrorMsg(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Pressing Enter in the serial column appends a holder row numbered one above the previous
    ''' row. There is no Try, so exceptions from these calls bypass ErrorMsg.
    ''' </summary>
    Private Sub grvwcdslholderdt_KeyDown(sender As Object, e As KeyEventArgs) Handles grvwcdslholderdt.KeyDown
        If popupPanLevel.cusNoId = "" Then Exit Sub
        If e.KeyCode = Keys.Enter Then
            If grvwcdslholderdt.FocusedColumn.FieldName = AppMessages.GetMessageString(AppMessages.enApplicationMessages.TAG_CDSL_HOLDER_SERIAL) Then
                If grvwcdslholderdt.RowCount = grvwcdslholderdt.FocusedRowHandle Then Exit Sub
                ' Adding stops once the grid has more than 7 rows: at 7 rows one more is added,
                ' giving 8, and at 8 nothing happens.
                If grvwcdslholderdt.RowCount > 7 Then Exit Sub
                grvwcdslholderdt.AddNewRow()
                ' Committing the new row first makes RowCount include it, so RowCount - 1 below
                ' points at that row.
                grvwcdslholderdt.UpdateCurrentRow()
                grvwcdslholderdt.FocusedRowHandle = grvwcdslholderdt.RowCount - 1
                ' The serial is the previous row's value plus one through late-bound addition,
                ' e.g. 3 becomes 4; a DBNull there would throw.
                grvwcdslholderdt.SetRowCellValue(grvwcdslholderdt.FocusedRowHandle, AppMessages.GetMessageString(AppMessages.enApplicationMessages.TAG_CDSL_HOLDER_SERIAL), grvwcdslholderdt.GetRowCellValue(grvwcdslholderdt.FocusedRowHandle - 1, AppMessages.GetMessageString(AppMessages.enApplicationMessages.TAG_CDSL_HOLDER_SERIAL)) + 1)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same append logic for the nominee grid, keyed on the nominee serial column and capped at the
    ''' same 8 rows.
    ''' </summary>
    Private Sub grvwcdslnominee_KeyDown(sender As Object, e As KeyEventArgs) Handles grvwcdslnominee.KeyDown
        If popupPanLevel.cusNoId = "" Then Exit Sub
        If e.KeyCode = Keys.Enter Then
            If grvwcdslnominee.FocusedColumn.FieldName = AppMessages.GetMessageString(AppMessages.enApplicationMessages.CDSL_NOMINEE_SERIAL) Then
                If grvwcdslnominee.RowCount = grvwcdslnominee.FocusedRowHandle Then Exit Sub
                If grvwcdslnominee.RowCount > 7 Then Exit Sub
                grvwcdslnominee.AddNewRow()
                Dim bb As Boolean = grvwcdslnominee.UpdateCurrentRow()
                grvwcdslnominee.FocusedRowHandle = grvwcdslnominee.RowCount - 1
                grvwcdslnominee.SetRowCellValue(grvwcdslnominee.FocusedRowHandle, AppMessages.GetMessageString(AppMessages.enApplicationMessages.CDSL_NOMINEE_SERIAL), grvwcdslnominee.GetRowCellValue(grvwcdslnominee.FocusedRowHandle - 1, AppMessages.GetMessageString(AppMessages.enApplicationMessages.CDSL_NOMINEE_SERIAL)) + 1)
            End If
        End If
    End Sub

End Class
