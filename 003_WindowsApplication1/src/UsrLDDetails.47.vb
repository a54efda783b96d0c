' Reacts to events on a DevExpress client-details user control, working through the global client
' master form `gobjFrmClientMaster`. When the `nromirirfstatus` cell of the NRI status grid is set
' to 1, the row's `ldnriistatusdesc` text is added to two grids on that form's `loUsrCDSLDetails`
' control, unless it is already there. When the cell is set to 0, matching rows are removed from
' those grids. The interest-frequency lookup is filled from a database query the first time its
' handle is created. With `Option Compare Text`, string comparisons such as the category checks
' ignore case.
Option Compare Text

Imports CCMService.Common
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Views.BandedGrid
Imports DevExpress.XtraRichEdit
Imports DevExpress.XtraEditors.DXErrorProvider

Partial Public Class UsrLDDetails
    Inherits DevExpress.XtraEditors.XtraUserControl

    ''' <summary>
    ''' Lookup that starts with no data source; `leldinterestfreq_HandleCreated` fills it, with its
    ''' text as both display and value.
    ''' </summary>
    Friend WithEvents leldinterestfreq As DevExpress.XtraEditors.LookUpEdit

    ''' <summary>
    ''' Uses the `ldnriistatusdesc` text of the changed row as the key to find rows in both target
    ''' grids. A value of 1 adds the key where `LocateByValue` misses it, 0 deletes the first match,
    ''' and any other value does nothing.
    ''' </summary>
    Private Sub grVwldnristatus_CellValueChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs) Handles grVwldnristatus.CellValueChanged
        Try
            Dim lsFolio As String = String.Empty
            Dim lnRowHandle As Integer = 0
            Dim lsEmail As String = String.Empty

            ' With no client code loaded, there is nothing to build folio numbers from, so the
            ' handler stops.
            If gobjFrmClientMaster.lsClientCode = "" Then
                Exit Sub
            End If

            ' Negative handles, such as group or new-item rows, have no data row to read from.
            If e.RowHandle < 0 Then Exit Sub
            ' Only these two client category values go on to change the target grids.
            If lelduccclientcategory.EditValue <> "1112883" And lelduccclientcategory.EditValue <> "1642641" Then Exit Sub

            If e.Column.FieldName = "nromirirfstatus" Then

                ' Despite the variable's name, this holds the status description, the value
                ' searched for in both target grids.
                lsEmail = grVwldnristatus.GetRowCellValue(e.RowHandle, "ldnriistatusdesc").ToString()

                If e.Value = 1 Then

                    gobjFrmClientMaster.loUsrCDSLDetails.grvwcdsldividendbankdetails.OptionsBehavior.Editable = True
                    lnRowHandle = gobjFrmClientMaster.loUsrCDSLDetails.grvwcdslmultiplereffornri.FocusedRowHandle
                    ' `LocateByValue` gives a negative handle when no row holds the key, so an
                    ' existing entry is never added twice.
                    Dim lnROW As Integer = gobjFrmClientMaster.loUsrCDSLDetails.grvwcdslmultiplereffornri.LocateByValue("ldnriistatusdesc", lsEmail)
                    If lnROW < 0 Then
                        ' With no focused row, falls back to handle 0 and shows a popup before
                        ' adding.
                        If lnRowHandle < 0 Then
                            lnRowHandle = 0
                            gobjFrmClientMaster.ShowPop("Seleted No/dublicate Joint holder code.....!")
                        End If

                        ' A Nothing first cell at the chosen handle is treated as no usable row,
                        ' so a new row is appended and filled.
                        If gobjFrmClientMaster.loUsrCDSLDetails.grvwcdslmultiplereffornri.GetRowCellValue(lnRowHandle, gobjFrmClientMaster.loUsrCDSLDetails.grvwcdslmultiplereffornri.Columns(0)) Is Nothing Then
                            gobjFrmClientMaster.loUsrCDSLDetails.grvwcdslmultiplereffornri.AddNewRow()
                            ' The folio is the client code, then "00", then handle + 1, taken
                            ' before the new row is focused. For example, code "C123" and handle 0
                            ' give "C123001".
                            lsFolio = gobjFrmClientMaster.ctxtClientCode.Text.Trim & "00" & Val(lnRowHandle + 1)
                            lnRowHandle = gobjFrmClientMaster.loUsrCDSLDetails.grvwcdslmultiplereffornri.FocusedRowHandle
                            ' Columns 0, 1 and 3 get the client code, folio and status text;
                            ' column 2 is not set.
                            gobjFrmClientMaster.loUsrCDSLDetails.grvwcdslmultiplereffornri.SetRowCellValue(lnRowHandle, gobjFrmClientMaster.loUsrCDSLDetails.grvwcdslmultiplereffornri.Columns(0), gobjFrmClientMaster.ctxtClientCode.Text.Trim)
                            gobjFrmClientMaster.loUsrCDSLDetails.grvwcdslmultiplereffornri.SetRowCellValue(lnRowHandle, gobjFrmClientMaster.loUsrCDSLDetails.grvwcdslmultiplereffornri.Columns(1), lsFolio)
                            gobjFrmClientMaster.loUsrCDSLDetails.grvwcdslmultiplereffornri.SetRowCellValue(lnRowHandle, gobjFrmClientMaster.loUsrCDSLDetails.grvwcdslmultiplereffornri.Columns(3), lsEmail)
                        Else
                            ' If the focused row already has a client code, a new row is appended,
                            ' committed and focused as the last row (`RowCount - 1`), so existing
                            ' data is not overwritten.
                            If gobjFrmClientMaster.loUsrCDSLDetails.grvwcdslmultiplereffornri.GetRowCellValue(lnRowHandle, gobjFrmClientMaster.loUsrCDSLDetails.grvwcdslmultiplereffornri.Columns(0)).ToString.Trim <> "" Then
                                gobjFrmClientMaster.loUsrCDSLDetails.grvwcdslmultiplereffornri.AddNewRow()
                                gobjFrmClientMaster.loUsrCDSLDetails.grvwcdslmultiplereffornri.UpdateCurrentRow()
                                gobjFrmClientMaster.loUsrCDSLDetails.grvwcdslmultiplereffornri.FocusedRowHandle = gobjFrmClientMaster.loUsrCDSLDetails.grvwcdslmultiplereffornri.RowCount - 1
                            End If
                            lnRowHandle = gobjFrmClientMaster.loUsrCDSLDetails.grvwcdslmultiplereffornri.FocusedRowHandle
                            gobjFrmClientMaster.loUsrCDSLDetails.grvwcdslmultiplereffornri.OptionsBehavior.Editable = True
                            ' The folio comes from the row that will be written; the third row
                            ' (handle 2) gives "C123003" for code "C123".
                            lsFolio = gobjFrmClientMaster.ctxtClientCode.Text.Trim & "00" & Val(lnRowHandle + 1)
                            gobjFrmClientMaster.loUsrCDSLDetails.grvwcdslmultiplereffornri.SetRowCellValue(gobjFrmClientMaster.loUsrCDSLDetails.grvwcdslmultiplereffornri.FocusedRowHandle, gobjFrmClientMaster.loUsrCDSLDetails.grvwcdslmultiplereffornri.Columns(0), gobjFrmClientMaster.ctxtClientCode.Text.Trim)
                            gobjFrmClientMaster.loUsrCDSLDetails.grvwcdslmultiplereffornri.SetRowCellValue(gobjFrmClientMaster.loUsrCDSLDetails.grvwcdslmultiplereffornri.FocusedRowHandle, gobjFrmClientMaster.loUsrCDSLDetails.grvwcdslmultiplereffornri.Columns(1), lsFolio)
                            gobjFrmClientMaster.loUsrCDSLDetails.grvwcdslmultiplereffornri.SetRowCellValue(gobjFrmClientMaster.loUsrCDSLDetails.grvwcdslmultiplereffornri.FocusedRowHandle, gobjFrmClientMaster.loUsrCDSLDetails.grvwcdslmultiplereffornri.Columns(3), lsEmail)
                        End If
                    End If

                    ' Same add-if-missing steps for the dividend bank grid, which only stores the
                    ' status text.
                    lnROW = gobjFrmClientMaster.loUsrCDSLDetails.grvwcdsldividendbankdetails.LocateByValue("ldnriistatusdesc", lsEmail)
                    lnRowHandle = gobjFrmClientMaster.loUsrCDSLDetails.grvwcdsldividendbankdetails.FocusedRowHandle

                    If lnROW < 0 Then
                        If lnRowHandle < 0 Then
                            lnRowHandle = 0
                            gobjFrmClientMaster.ShowPop("Seleted No/dublicate Analysis code.....!")
                        End If

                        ' An empty first row makes the grid append a row and write the text to the
                        ' new focused row.
                        If gobjFrmClientMaster.loUsrCDSLDetails.grvwcdsldividendbankdetails.GetRowCellValue(lnRowHandle, "ldnriistatusdesc") Is Nothing Then
                            gobjFrmClientMaster.loUsrCDSLDetails.grvwcdsldividendbankdetails.AddNewRow()
                            gobjFrmClientMaster.loUsrCDSLDetails.grvwcdsldividendbankdetails.SetRowCellValue(gobjFrmClientMaster.loUsrCDSLDetails.grvwcdsldividendbankdetails.FocusedRowHandle, "ldnriistatusdesc", lsEmail)
                        Else
                            ' If the row already holds text, a fresh last row is created so that
                            ' text is kept.
                            If gobjFrmClientMaster.loUsrCDSLDetails.grvwcdsldividendbankdetails.GetRowCellValue(lnRowHandle, "ldnriistatusdesc").ToString.Trim <> "" Then
                                gobjFrmClientMaster.loUsrCDSLDetails.grvwcdsldividendbankdetails.AddNewRow()
                                gobjFrmClientMaster.loUsrCDSLDetails.grvwcdsldividendbankdetails.UpdateCurrentRow()
                                gobjFrmClientMaster.loUsrCDSLDetails.grvwcdsldividendbankdetails.FocusedRowHandle = gobjFrmClientMaster.loUsrCDSLDetails.grvwcdsldividendbankdetails.RowCount - 1
                            End If
                            lnRowHandle = gobjFrmClientMaster.loUsrCDSLDetails.grvwcdsldividendbankdetails.FocusedRowHandle
                            gobjFrmClientMaster.loUsrCDSLDetails.grvwcdsldividendbankdetails.SetRowCellValue(lnRowHandle, "ldnriistatusdesc", lsEmail)
                        End If
                    End If
                ElseIf e.Value = 0 Then

                    ' Unchecking removes only the first row matching the key in each grid, then
                    ' refreshes it.
                    Dim lnROW As Integer = gobjFrmClientMaster.loUsrCDSLDetails.grvwcdslmultiplereffornri.LocateByValue("ldnriistatusdesc", lsEmail)
                    If lnROW >= 0 Then
                        gobjFrmClientMaster.loUsrCDSLDetails.grvwcdslmultiplereffornri.DeleteRow(lnROW)
                        gobjFrmClientMaster.loUsrCDSLDetails.grvwcdslmultiplereffornri.RefreshData()
                    End If

                    lnROW = gobjFrmClientMaster.loUsrCDSLDetails.grvwcdsldividendbankdetails.LocateByValue("ldnriistatusdesc", lsEmail)
                    If lnROW >= 0 Then
                        gobjFrmClientMaster.loUsrCDSLDetails.grvwcdsldividendbankdetails.DeleteRow(lnROW)
                        gobjFrmClientMaster.loUsrCDSLDetails.grvwcdsldividendbankdetails.RefreshData()
                    End If
                End If
            End If

        Catch ex As Exception
            ' Errors are logged and not rethrown, so changes already made to either grid stay in
            ' place.
            LogError(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Fires each time the lookup's window handle is created; the `DataSource` check makes the
    ''' query run only while nothing is bound yet.
    ''' </summary>
    Private Sub leldinterestfreq_HandleCreated(sender As Object, e As EventArgs) Handles leldinterestfreq.HandleCreated
        Dim SQLSTR As String = String.Empty
        Dim lShortMsg As String = String.Empty

        Try

            If leldinterestfreq.Properties.DataSource Is Nothing Then
                ' A fixed '0'/'SELECT' row is combined by `union all` with the frequency codes,
                ' and the whole result is sorted on its first column, descending.
                SQLSTR = SQLSTR & " select  '0' ldcommoncodeclientid,  'SELECT' ldcommoncodesdesc FROM dual "
                SQLSTR = SQLSTR & " union all select ldcommoncodeclientid,ldcommoncodesdesc from ldcommoncodes where  ldcommoncodesid='BrokerageRelatedInterestCalculationFrequency'  order by 1 desc"

                ' When `gInhouseExc` is 1, a random number from `Rnd()` is appended after "##" and
                ' kept in the shared `gInhouseExcRandom`. The SQL is logged and then encrypted
                ' before it is sent.
                If gInhouseExc = 1 Then
                    gInhouseExcRandom = Rnd()
                    SQLSTR = SQLSTR & "##" & gInhouseExcRandom

                    ' Logs the SQL with its suffix before encryption, at log level 5.
                    CCMService.Common.Logger.WriteLog(5, "GeneratedSQLRandomNo=" & SQLSTR)
                    SQLSTR = CCMService.Common.CommonCryptoEngine.EncryptSql(SQLSTR, "CCM")

                End If

                ' Binds the `DefaultView` of the returned set, using the first entry of
                ' `gtbConnection`.
                leldinterestfreq.Properties.DataSource = CommonConnection.GetDateSet(SQLSTR, gsConnMode, gsDbType, gtbConnection(0), lShortMsg, gInhouseExc).DefaultView
                leldinterestfreq.Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("ldcommoncodesdesc", 10, "Interest Calculation Freq Text"))
                leldinterestfreq.Properties.DisplayMember = "ldcommoncodesdesc"
                ' The value member is the description, not the code id, so `EditValue` holds the
                ' text.
                leldinterestfreq.Properties.ValueMember = "ldcommoncodesdesc"
                leldinterestfreq.Properties.ShowPopupShadow = False
                ' `AutoComplete` completes typed text from the list's entries.
                leldinterestfreq.Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
            End If

        Catch ex As Exception
            ' Failures are only logged, leaving the lookup without a data source, so the query
            ' runs again the next time the handle is created.
            LogError(ex, Nothing)
        End Try
    End Sub

    Private Sub grVwldsubbrk1and2_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles grVwldsubbrk1and2.KeyDown

    End Sub
End Class
