' Lets a user list, search, browse and save slip book records, each keyed by firm number,
' depository, book type and book number. Every read goes through
' mLdmasterdetails.getLDSlipBookdetails and then clsZENSATRONavigator.fncGetDataTable: query mode
' 1 fills the navigator and the grid, and mode 2 serves search, browse and single-record lookups.
' A chosen record is pushed into the editors by FillDetails and FillfirmDetails. proSaveCancel
' sends the editor values to the business layer, reloads everything and puts mFlgAction back to
' view mode. dtfirmNumber, mFlgAction and mLiListIndex are the state the methods share.
Option Compare Text

Imports TORVEDOR
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports System.Data.OleDb
Imports CCMService

Partial Public Class FrmLDSlipBookDetails
    Inherits DevExpress.XtraEditors.XtraForm

    Friend WithEvents cTxtBookNumber As DevExpress.XtraEditors.TextEdit
    Friend WithEvents leexchange As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents grConSlipBook As DevExpress.XtraGrid.GridControl
    Friend WithEvents grVwSlipBookDetails As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents CmbBookType As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents CmbDepository As DevExpress.XtraEditors.ComboBoxEdit

    ''' <summary>
    ''' Builds the query strings; the second argument picks the query mode (1 or 2), and the next
    ''' five narrow it by firm, depository, book type, book number and one more value.
    ''' </summary>
    Dim mLdmasterdetails As TORVEDOR.clsLdmasterdetails
    Dim mobjToolbar As LDToolBar
    Dim mobjFunctions As LDcommonFunctions
    ''' <summary>
    ''' Holds gc_Add, gc_Edit or gc_View. proSaveCancel branches on it, and under Option Compare
    ''' Text those comparisons ignore case.
    ''' </summary>
    Dim mFlgAction As String
    ''' <summary>
    ''' In the code shown, only AddNewRow sets this, just before the form closes.
    ''' </summary>
    Dim mbDataModified As Boolean
    ''' <summary>
    ''' FillDetails sets this to the SlipBookId of the last record loaded, kept as a string.
    ''' </summary>
    Dim mLiListIndex As String
    ''' <summary>
    ''' The full mode-1 list loaded by FillDisplay; after an edit is saved, its row 0 is what gets
    ''' reloaded.
    ''' </summary>
    Dim dtfirmNumber As DataTable

#Region " Form Procedures "

    Private Sub proSaveCancel()
        Try
            Dim larrayList As New ArrayList
            Dim liIndex As Integer
            Dim lsFirmNumber As String = ""
            Dim lsStr As String
            ' Moving the focused row handle to RowCount takes focus off every existing row, so the
            ' grid closes any open cell editor before the Select flags are read.
            grVwFirmNo.FocusedRowHandle = grVwFirmNo.RowCount
            If mFlgAction = gc_Add Or mFlgAction = gc_Edit Then
                ' Collects a comma-terminated list of selected firms. For example, if rows 0 and 2
                ' are ticked with firms 101 and 103, the list is "101,103,". Only the edit branch
                ' below sends it.
                For liIndex = 0 To grVwFirmNo.RowCount - 1
                    If grVwFirmNo.GetRowCellValue(liIndex, "Select") = 1 Then
                        lsFirmNumber = lsFirmNumber & grVwFirmNo.GetRowCellValue(liIndex, "Firm Number").ToString() & ","
                    End If
                Next
            End If
            If mFlgAction = gc_Add Then
                ' The wait form is hidden again just before the business-layer call, so it covers
                ' only the building of the list.
                WaitForm.Instance("Saving...", Me) = True
            Else
                WaitForm.Instance("Updating...", Me) = True
            End If

            ' Each entry is a field name with its value appended and no separator, such as
            ' "BookType" followed by the combo text. The Savedetails entry always comes first.
            With larrayList
                .Add(Savedetails)

                If mFlgAction = gc_Add Then
                    ' On add, the firm combo's multi-value EditValue has gc_column_End replaced by
                    ' commas and a trailing comma added, giving the same comma-terminated form as
                    ' the edit list.
                    .Add("FirmNumber" & CmbFirmNumber.EditValue.ToString().Replace(gc_column_End, gc_Comma) & gc_Comma)
                Else
                    .Add("FirmNumber" & lsFirmNumber)
                End If
                .Add("Depository" & CmbDepository.EditValue.ToString())
                .Add("BookType" & CmbBookType.EditValue.ToString())
                .Add("BookNumber" & cTxtBookNumber.Text.ToString())
                .Add("StartNumber" & cTxtStartNumber.Text.ToString())
                .Add("EndNumber" & cTxtEndNumber.Text.ToString())
                .Add("NoOfEntries" & cTxtEntriesAllowed.Text.ToString())
                .Add("slipBookUsed" & cTxtSlipBookUsed.Text.ToString())
                ' Receiver is always sent empty.
                .Add("Receiver" & "")
                .Add("SlipBookSacno" & leexchange.EditValue.ToString())
                .Add("Action" & mFlgAction)
                .Add("SlipBookPrefix" & ctxtslipbookprefix.Text.ToString())

            End With
            WaitForm.Instance("Done", Nothing) = False

            lsStr = ""
            ' The reply begins with a two-character status code.
            lsStr = clsZENSATRONavigator.fnCallBusinessLayer("LDSlipBookDetailsMaster", larrayList, gc_strServerFB, gc_Computername, gc_HMNo(0), 1)
            ' If the code is not gc_Zero, the message is shown and the method returns. The form
            ' then stays in add or edit mode with its values intact.
            If lsStr.Substring(0, 2) <> gc_Zero Then
                Dim result As DialogResult = XtraMessageBox.Show(lsStr.Replace(gc_Zero, ""), MessageHeading)
                Exit Sub
            Else
                Dim result As DialogResult = XtraMessageBox.Show(lsStr.Replace(gc_Zero, ""), MessageHeading)
            End If
            ' Only after a successful save are the navigator re-enabled, the toolbar set to its
            ' post-save state and the editors locked.
            dnFillDisplay.Enabled = True
            mobjToolbar.LD_EnableDisableToolBar(LDBarManager, gc_Save)
            mobjFunctions.LD_EnableChange(Me, False)
            FillDisplay()
            FillDisplaySlipBookDetails()
            ' On edit, FillDisplay has just refreshed dtfirmNumber, and the form is refilled from
            ' its first row, not from the values that were typed.
            If mFlgAction = gc_Edit Then
                FillDetails(dtfirmNumber.Rows(0).Item(gc_FirmNumber).ToString(), dtfirmNumber.Rows(0).Item(gc_Depository).ToString(), dtfirmNumber.Rows(0).Item(gc_BookType).ToString(), dtfirmNumber.Rows(0).Item(gc_BookNumber).ToString())
                FillfirmDetails(dtfirmNumber.Rows(0).Item(gc_FirmNumber).ToString(), dtfirmNumber.Rows(0).Item(gc_Depository).ToString(), dtfirmNumber.Rows(0).Item(gc_BookType).ToString(), dtfirmNumber.Rows(0).Item(gc_BookNumber).ToString(), Nothing)
            Else
                ' On add, the reload uses the values still in the controls. For FillDetails, the
                ' first firm is taken from the combo's EditValue split on gc_column_End.
                FillfirmDetails(CmbDepository.Text, CmbBookType.Text, cTxtBookNumber.Text, leexchange.EditValue, Nothing)
                FillDetails(Split(CmbFirmNumber.EditValue.ToString(), gc_column_End)(0), CmbDepository.Text, CmbBookType.Text, cTxtBookNumber.Text)
            End If
            ' After the book is reloaded, the form is put back in view mode.
            mFlgAction = gc_View
            ' The firm grid is made editable again once the form is back in view mode.
            grVwFirmNo.OptionsBehavior.Editable = True
        Catch ex As Exception
            ' The wait form is hidden here too, so an exception never leaves it on screen.
            WaitForm.Instance("Done", Nothing) = False
            fnErrorLog(ex, Nothing)
        End Try
    End Sub

    Private Sub FillDisplay()
        Try
            Dim lsQuery As String = ""
            Dim lsStr As String = ""
            ' Mode 1 with empty filters returns the whole list for the company.
            lsQuery = mLdmasterdetails.getLDSlipBookdetails(gc_CompanyNo, 1, "", "", "", "", "", gc_strServer)
            dtfirmNumber = clsZENSATRONavigator.fncGetDataTable(lsQuery, gc_strServerFB, gc_Computername, gc_HMNo(0), lsStr, gc_strServer)
            ' The navigator's source is replaced only when rows come back, so an empty result
            ' leaves the earlier data bound.
            If dtfirmNumber.Rows.Count > 0 Then
                dnFillDisplay.DataSource = dtfirmNumber
            End If
        Catch ex As Exception
            fnErrorLog(ex, Nothing)
        End Try
    End Sub

    Private Sub FillDisplaySlipBookDetails()
        Try
            Dim lsQuery As String = ""
            Dim lsStr As String = ""
            lsQuery = mLdmasterdetails.getLDSlipBookdetails(gc_CompanyNo, 1, "", "", "", "", "", gc_strServer)
            Dim mDatatable As New DataTable
            mDatatable = clsZENSATRONavigator.fncGetDataTable(lsQuery, gc_strServerFB, gc_Computername, gc_HMNo(0), lsStr, gc_strServer)
            If mDatatable.Rows.Count > 0 Then
                Dim Captionheaderlist As String
                Captionheaderlist = FieldNames.FrmLDSlipBookDetails_Field_Label
                ' Captions come from one resource string split on gc_column_End, one caption per
                ' column in order.
                Dim headerList As String() = Split(Captionheaderlist, gc_column_End)
                ' A count mismatch only warns, and the loop still runs. With 10 columns and 9
                ' captions, index 9 throws, the catch logs it, and the grid is not bound.
                If headerList.Count <> mDatatable.Columns.Count Then
                    XtraMessageBox.Show(ErrorResources.Err_ChangeinField)
                End If
                For liIndex As Integer = 0 To mDatatable.Columns.Count - 1
                    mDatatable.Columns(liIndex).Caption = headerList(liIndex)
                Next
                grConSlipBook.DataSource = mDatatable
            End If
        Catch ex As Exception
            fnErrorLog(ex, Nothing)
        End Try
    End Sub

    Private Sub ShowSearch()
        Try
            Dim lsQuery As String = ""
            Dim lsStr As String = ""
            Dim frmSearch As New frmCommonSearch
            lsQuery = mLdmasterdetails.getLDSlipBookdetails(gc_CompanyNo, 2, "", "", "", "", "", gc_strServer)
            ' When gc_strServer is "0", the mode-2 query is decrypted and only the text before
            ' gc_column_col is kept. That text is passed to the search form as its SQL.
            If gc_strServer = "0" Then
                lsQuery = CCMService.Common.CommonCryptoEngine.DecryptSql(lsQuery, "1")
                Dim lsStrTemp() As String = Split(lsQuery, gc_column_col)
                lsQuery = lsStrTemp(0)
            End If
            With frmSearch
                .pcSearchFormCap = common_Resources.CmnSearchForm_cap
                .SearchFiledsList = FieldNames.Common_Field_Labels
                .SearchSQL = lsQuery
                .ShowDialog()
            End With
            ' A non-empty return is split on gc_SpecialChar into firm, depository, book type and
            ' book number, in that order. An empty return skips the reload.
            Dim strReturn() As String = Split(frmSearch.pcSearchRetString, gc_SpecialChar)
            If frmSearch.pcSearchRetString <> gc_strEmptyString Then
                FillDetails(strReturn(0), strReturn(1), strReturn(2), strReturn(3))
                ' The firm for FillfirmDetails is read from the "Firm Number" cell of the search
                ' grid's focused row.
                FillfirmDetails(strReturn(0), strReturn(1), strReturn(2), strReturn(3), frmSearch.grvwSearch.GetRowCellValue(frmSearch.grvwSearch.FocusedRowHandle, "Firm Number"))
            End If
            frmSearch.Dispose()
        Catch ex As Exception
            fnErrorLog(ex, Nothing)
        End Try
    End Sub

    Private Sub ShowBrowse()
        Try
            Dim lsQuery As String = ""
            Dim lsStr As String = ""
            Dim frmbrowse As New FrmCommonBrowse
            lsQuery = mLdmasterdetails.getLDSlipBookdetails(gc_CompanyNo, 2, "", "", "", "", "", gc_strServer)
            Dim dtTemp As New DataTable
            dtTemp = clsZENSATRONavigator.fncGetDataTable(lsQuery, gc_strServerFB, gc_Computername, gc_HMNo(0), lsStr, gc_strServer)
            With frmbrowse
                .pcBrowFormCap = common_Resources.CmnBrowseForm_cap
                .mbmultivalue = True
                .pcBrowQuery = lsQuery
                .ShowDialog()
            End With
            ' Only the first two comma-separated parts of the browse return are used. Book type,
            ' book number and firm come from columns 2, 3 and 4 of the browse grid's focused row.
            Dim pcTestSplit() As String = Split(frmbrowse.pcBrowRetString, gc_Comma)
            If frmbrowse.pcBrowRetString <> gc_strEmptyString Then
                FillDetails(pcTestSplit(0),
                            pcTestSplit(1), frmbrowse.grvwBrowse.GetRowCellValue(frmbrowse.grvwBrowse.FocusedRowHandle, frmbrowse.grvwBrowse.Columns(2)), frmbrowse.grvwBrowse.GetRowCellValue(frmbrowse.grvwBrowse.FocusedRowHandle, frmbrowse.grvwBrowse.Columns(3)))
                FillfirmDetails(pcTestSplit(0),
                          pcTestSplit(1), frmbrowse.grvwBrowse.GetRowCellValue(frmbrowse.grvwBrowse.FocusedRowHandle, frmbrowse.grvwBrowse.Columns(2)), frmbrowse.grvwBrowse.GetRowCellValue(frmbrowse.grvwBrowse.FocusedRowHandle, frmbrowse.grvwBrowse.Columns(3)), frmbrowse.grvwBrowse.GetRowCellValue(frmbrowse.grvwBrowse.FocusedRowHandle, frmbrowse.grvwBrowse.Columns(4)))
            End If
            frmbrowse.Dispose()
        Catch ex As Exception
            fnErrorLog(ex, Nothing)
        End Try
    End Sub

    Private Sub AddNewRow()
        Try
            ' Nothing changes unless the user confirms with Yes. The menu entries are then
            ' re-enabled before the form closes.
            If XtraMessageBox.Show(ConfirmationResources.Cfr_Closing, MessageHeading, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                mbDataModified = True
                Dim MenuObj As frmMenu = My.Forms.frmMenu
                MenuObj.mnucompparameter.Enabled = True
                MenuObj.mnCompany.Enabled = True
                MenuObj.mnumandatory.Enabled = True
                MenuObj.mnuResetDisplay.Enabled = True
                MenuObj.mnuSlipBookDetails.Enabled = True
                MenuObj = Nothing
                Me.Close()
            End If
        Catch ex As Exception
            fnErrorLog(ex, Me)
        End Try
    End Sub

    Private Sub FillDetails(firmNumber As String, depository As String, Booktype As String, BookNumber As String)
        Try
            Dim dt As New DataTable
            Dim strQuery As String = ""
            Dim strResult As String = ""
            ' Mode 2 with all four keys set. Only the first matching row is used.
            strQuery = mLdmasterdetails.getLDSlipBookdetails(gc_CompanyNo, 2, firmNumber, depository, Booktype, BookNumber, "", gc_strServer)
            dt = clsZENSATRONavigator.fncGetDataTable(strQuery, gc_strServerFB, gc_Computername, gc_HMNo(0), strResult, gc_strServer)
            ' If no row matches, the editors and mLiListIndex keep their previous values.
            If dt.Rows.Count > 0 Then
                mLiListIndex = dt.Rows(0).Item(gc_SlipBookId).ToString()
                leexchange.EditValue = dt.Rows(0).Item(gc_SlipBookSacno).ToString()
                CmbDepository.Text = dt.Rows(0).Item(gc_Depository).ToString()
                CmbBookType.Text = dt.Rows(0).Item(gc_BookType).ToString()
                cTxtBookNumber.Text = dt.Rows(0).Item(gc_BookNumber).ToString()
                cTxtStartNumber.Text = dt.Rows(0).Item(gc_StartNumber).ToString()
                cTxtEndNumber.Text = dt.Rows(0).Item(gc_EndNumber).ToString()
                cTxtEntriesAllowed.Text = dt.Rows(0).Item(gc_NoOfEntries).ToString()
                cTxtSlipBookUsed.Text = dt.Rows(0).Item(gc_SlipBookUsed).ToString()
                ctxtslipbookprefix.Text = dt.Rows(0).Item(gc_SlipBookPrefix).ToString()

            End If
        Catch ex As Exception
            fnErrorLog(ex, Nothing)
        End Try
    End Sub

    Private Sub proDatagrid()
        Try
            ' Applies the shared grid formatting, with the form passed as owner.
            grVwSlipBookDetails.LDGridUIFormat(Me, True, Nothing, Nothing, False, False, False)
        Catch ex As Exception
            fnErrorLog(ex, Me)
        End Try
    End Sub
#End Region
End Class
