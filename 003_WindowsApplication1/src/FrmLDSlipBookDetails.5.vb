' Maintains slip book records held in tblslipbook over a database link: the user can add, edit,
' delete, find, browse and export them. The toolbar handlers set mcuact to "I", "U" or "D", and
' GetProcedure then sends the field values and a comma-separated firm list to a stored procedure.
' After a successful call it reloads the navigator, the summary grid and the shown record, then
' sets mcuact to "R". DisplayRecord and GetFirmNumberGrid both take the same four-part key: book
' type, slip book, book number and exchange code. Option Compare Text makes every string
' comparison here case-insensitive.
Option Compare Text

Imports DevExpress.XtraEditors
Imports WindowsApplication1.generalmodule

Partial Public Class FrmLDSlipBookDetails
    Inherits DevExpress.XtraEditors.XtraForm

    Private moldToolBar As New LDToolBar
    Private moldCommonFunction As New LDcommonFunctions
    ''' <summary>
    ''' Current action code: "I" for add, "U" for edit, "D" for delete, and "R" once a save has
    ''' finished; GetProcedure branches on it.
    ''' </summary>
    Private mcuact As String
    ''' <summary>
    ''' Set to True by OnExit just before the form closes.
    ''' </summary>
    Private mbClose As Boolean
    ''' <summary>
    ''' Firm number from the first row matched by the latest DisplayRecord call.
    ''' </summary>
    Private mcFirm As String
    Dim moAllFirm As New DataTable
    ''' <summary>
    ''' Bound to the firm grid in the second step of the delete flow, where the user ticks the firms
    ''' to delete from.
    ''' </summary>
    Dim moDTFirmNumber As New DataTable
    ''' <summary>
    ''' Key columns of every slip book row; it feeds the navigator and supplies the first record
    ''' shown after a delete.
    ''' </summary>
    Private modtDataNavigtor As New DataTable
    Private moCCmToolTip As New CCMToolTipCtrl
    ''' <summary>
    ''' Holds "7" (DialogResult.No) once the user declines deleting from all firms, so the next
    ''' OnDelete call deletes directly.
    ''' </summary>
    Dim lcDeleteRow As String = ""

    Public Sub New()
        ' The wait form is raised before InitializeComponent so it is visible while the controls
        ' are built.
        WaitForm.Instance("Loading...", Me) = True
        InitializeComponent()
        JoinSlipBookPieces()
    End Sub
#Region "Private Sub GetAllFirmNumber()"
    ''' <summary>
    ''' Each firm row carries a Select column starting at 0; GetProcedure treats a value of 1 as a
    ''' ticked firm. The same query is run twice, once to fill the firm combo and once to fill the
    ''' firm grid.
    ''' </summary>
    Private Sub GetAllFirmNumber()
        Dim lcSQLString, lcErrStr As String
        Try
            lcSQLString = ""
            lcErrStr = ""
            lcSQLString = "select 0 as ""Select"",Firm.cuserfirmcode as ""FirmNumber"" ,firm.cfirmname as ""Firm"" from tblfirmcreation@cmldlink Firm"
            With CmbFirmNumber
                .Properties.DataSource = LD_DataTable(lcSQLString, gcUserId, gcUserPass, gcDataString(0), lcErrStr)
                .Properties.DisplayMember = "Firm"
                .Properties.ValueMember = "FirmNumber"
            End With
            grConFirmNo.DataSource = LD_DataTable(lcSQLString, gcUserId, gcUserPass, gcDataString(0), lcErrStr)

        Catch ex As Exception
            CatchOperations(ex, Nothing)
        End Try
    End Sub
#End Region
#Region "Private Sub GetExchange()"
    ''' <summary>
    ''' Lists distinct exchange codes, limited to the chosen firm when the firm combo has text.
    ''' </summary>
    Private Sub GetExchange()
        Dim lcSQLString, lcErrStr As String
        Try
            lcSQLString = ""
            lcErrStr = ""
            lcSQLString = "select distinct allexch.code as ""Code"" from ldbo.allexch@cmldlink "
            If CmbFirmNumber.Text <> "" Then
                ' Appending "" turns a Nothing EditValue into an empty string, and doubling
                ' apostrophes keeps the value inside its SQL literal.
                lcSQLString = lcSQLString & " where allexch.firmnumber='" & Replace(CmbFirmNumber.EditValue & "", "'", "''") & "'"
            End If
            With leexchange
                .Properties.DataSource = LD_DataTable(lcSQLString, gcUserId, gcUserPass, gcDataString(0), lcErrStr)
                .Properties.DisplayMember = "Code"
                .Properties.ValueMember = "Code"
            End With
        Catch ex As Exception
            CatchOperations(ex, Nothing)
        End Try
    End Sub
#End Region
#Region "Private Sub OnAdd()"
    ''' <summary>
    ''' Enters add mode. It reloads firms, clears and enables the controls, and turns off the
    ''' navigator and the Exit button so the entry cannot be left half done.
    ''' </summary>
    Private Sub OnAdd()
        Try
            mcuact = "I"
            GetAllFirmNumber()
            moldToolBar.LD_EnableDisableToolBar(LDBarManager, "New")
            moldCommonFunction.LD_ClearControls(Me)
            moldCommonFunction.LD_EnableChange(Me, True)
            CmbFirmNumber.Focus()
            dnFillDisplay.Enabled = False
            For Each item In LDBarManager.Items
                ' The Exit item is found by name; item is late-bound, and the comparison ignores
                ' case.
                If item.name = "Exit" Then
                    item.enabled = False
                End If
            Next
            CmbFirmNumber.Focus()
        Catch ex As Exception
            CatchOperations(ex, Nothing)
        End Try
    End Sub
#End Region
#Region "Private Sub OnEdit()"
    Private Sub OnEdit()
        Try
            ' An editable firm grid lets the user tick which firms the update applies to.
            grVwFirmNo.OptionsBehavior.Editable = True
            mcuact = "U"
            moldToolBar.LD_EnableDisableToolBar(LDBarManager, "Edit")
            dnFillDisplay.Enabled = False
            For Each item In LDBarManager.Items
                If item.name = "Exit" Then
                    item.enabled = False
                End If
            Next
            cTxtStartNumber.Enabled = True
            cTxtEndNumber.Enabled = True
            cTxtEntriesAllowed.Enabled = True
            cTxtSlipBookUsed.Enabled = True

        Catch ex As Exception
            CatchOperations(ex, Nothing)
        End Try
    End Sub
#End Region
#Region "Private Sub OnDelete()"
    ''' <summary>
    ''' Runs in two passes. Answering Yes validates the numbers and deletes. Answering No stores 7,
    ''' shows the firm grid for ticking, and lets the next call delete for the ticked firms.
    ''' </summary>
    Private Sub OnDelete()
        Try
            Dim lcMsgText As String
            If lcDeleteRow = "7" Then
                mcuact = "D"
                GetProcedure()
            Else
                ' The DialogResult is stored as its numeric text, such as "6" for Yes, and then
                ' compared against numbers.
                lcMsgText = XtraMessageBox.Show("Do You want to Delete this Record from all Firms?", "ZENSATRO - Slip Book Details", MessageBoxButtons.YesNo)
                If lcMsgText = vbYes Then

                    ' Worked example: start 100 with 20 used requires an end of at least 120, so
                    ' an end of 110 is rejected.
                    If Val(cTxtEndNumber.Text) < Val(cTxtStartNumber.Text) + Val(cTxtSlipBookUsed.Text) Then
                        XtraMessageBox.Show("End Slip Number should be greater than Start Slipnumber + Used Slips End Slip Number Problem", "ZENSATRO - Slip Book Details ")
                        Exit Sub
                    End If
                    mcuact = "D"
                    GetProcedure()
                ElseIf lcMsgText = 7 Then
                    lcDeleteRow = lcMsgText
                    If XtraMessageBox.Show("Select Row From Firm Grid", "ZENSATRO - Slip Book Details", MessageBoxButtons.OK) = DialogResult.OK Then
                        grVwFirmNo.OptionsBehavior.Editable = True
                        grConFirmNo.DataSource = moDTFirmNumber
                    Else
                        Exit Sub
                    End If
                ElseIf lcMsgText = 2 Then
                    Exit Sub
                End If
            End If

        Catch ex As Exception
            CatchOperations(ex, Nothing)
        End Try
    End Sub
#End Region
#Region "Private Sub OnSave()"
    Private Sub OnSave()
        Try
            ' Keeps whatever mcuact OnAdd or OnEdit set, so the save goes through as an insert or
            ' an update.
            If XtraMessageBox.Show("Do You want to save this record", "ZENSATRO -ISIN Master", MessageBoxButtons.YesNo) = DialogResult.Yes Then
                Dim lcEnddate As String = ""
                ' The sum is stored as text, such as "120", and Val turns it back into a number
                ' for the comparison.
                lcEnddate = Val(cTxtStartNumber.Text) + Val(cTxtSlipBookUsed.Text)
                If Val(cTxtEndNumber.Text) < Val(lcEnddate) Then
                    XtraMessageBox.Show("End Slip Number should be greater than Start Slipnumber + Used Slips End Slip Number Problem", "ZENSATRO - Slip Book Details ")
                    Exit Sub
                End If
                GetProcedure()
            End If
        Catch ex As Exception
            CatchOperations(ex, Nothing)
        End Try
    End Sub
#End Region
#Region "Private Sub GetProcedure()"
    Private Sub GetProcedure()
        Try
            Dim lcArraylist As New ArrayList

            ' Moving focus past the last row closes any cell still being edited, so its Select
            ' tick is in the grid data before the loop reads it.
            grVwFirmNo.FocusedRowHandle = grVwFirmNo.RowCount

            Dim lcFirmNumber As String = ""
            ' For edit and delete, the ticked firms are joined with a trailing comma; ticking 01
            ' and 03 gives "01,03,".
            If mcuact = "U" Or mcuact = "D" Then
                For i = 0 To grVwFirmNo.RowCount - 1
                    If grVwFirmNo.GetRowCellValue(i, "Select") = 1 Then
                            lcFirmNumber = lcFirmNumber + grVwFirmNo.GetRowCellValue(i, "FirmNumber").ToString + ","
                        End If
                Next
            End If

            If mcuact = "I" Then
                WaitForm.Instance("Saving...", Me) = True
            Else
                WaitForm.Instance("Deleting...", Me) = True
            End If
            With lcArraylist
                .Add("oResult¥O¥C¥")
                If mcuact = "I" Then
                    ' The combo value's ", " separators are collapsed and a comma is appended, so
                    ' "01, 03" becomes "01,03,", the same form the grid loop builds.
                    .Add("icfirmnumber¥I¥C¥" + CmbFirmNumber.EditValue.ToString.Replace(", ", ",") + ",")
                Else
                    .Add("icfirmnumber¥I¥C¥" + lcFirmNumber)
                End If
                .Add("icBooktype¥I¥C¥" + CmbDepository.EditValue.ToString)
                .Add("icSlipbook¥I¥C¥" + CmbBookType.EditValue.ToString)
                .Add("inBooknumber¥I¥N¥" + cTxtBookNumber.Text.ToString)
                .Add("inStartslipnumber¥I¥N¥" + cTxtStartNumber.Text.ToString)
                .Add("inEndSlipnumber¥I¥N¥" + cTxtEndNumber.Text.ToString)
                .Add("inEntriesallowed¥I¥N¥" + cTxtEntriesAllowed.Text.ToString)
                .Add("inUsed¥I¥N¥" + cTxtSlipBookUsed.Text.ToString)
                ' Total pages is always sent as 0.
                .Add("inTotalpages¥I¥N¥0")
                .Add("icExchcode¥I¥C¥" + leexchange.EditValue.ToString)
                .Add("icuact¥I¥C¥" + mcuact)
            End With

            ' The wait form is closed before the procedure runs, so none is shown during the call
            ' itself.
            WaitForm.Instance("Loading...", Nothing) = False

            Dim lcAns As String
            lcAns = ""
            lcAns = LD_ExecProcedure("ZENSATRO.Sp_LDSlipBookDetails", lcArraylist, gcUserId, gcUserPass, gcDataString(0), 1)
            ' A reply starting with "99" means success. Any other reply is shown, and the form
            ' stays in edit state. A reply shorter than two characters throws and ends up in
            ' CatchOperations.
            If lcAns.Substring(0, 2) <> "99" Then
                ' Replace removes every "99" in the reply, not only the leading code.
                XtraMessageBox.Show(lcAns.Replace("99", ""), "ZENSATRO - Slip Book Details Master")
                Exit Sub
            End If
            XtraMessageBox.Show(lcAns.Replace("99", ""), "ZENSATRO - Slip Book Details Master")
            dnFillDisplay.Enabled = True

            ' On success, the toolbar returns to its post-save layout and the controls are locked
            ' again.
            moldToolBar.LD_EnableDisableToolBar(LDBarManager, "Save")
            moldCommonFunction.LD_EnableChange(Me, False)
            ' The saved book's keys are read before the grid reloads, as moving to its first row shows that row.
            Dim lcBookType As String = CmbDepository.Text, lcSlipBook As String = CmbBookType.Text, lcBookNumber As String = cTxtBookNumber.Text, lcExchCode As String = leexchange.EditValue
            ' The navigator and summary grid are reloaded so they include the change.
            GetDnFillDisplay()
            GetGridDetails()
            ' A deleted book can no longer be shown, so the first remaining row is shown instead.
            ' If no rows remain, the else branch uses the deleted book's keys.
            If mcuact = "D" AndAlso modtDataNavigtor.Rows.Count > 0 Then
                DisplayRecord(modtDataNavigtor.Rows(0)("cbooktype").ToString, modtDataNavigtor.Rows(0)("cslipbook").ToString, modtDataNavigtor.Rows(0)("nbooknumber").ToString, modtDataNavigtor.Rows(0)("cexchcode").ToString)
                GetFirmNumberGrid(modtDataNavigtor.Rows(0)("cbooktype").ToString, modtDataNavigtor.Rows(0)("cslipbook").ToString, modtDataNavigtor.Rows(0)("nbooknumber").ToString, modtDataNavigtor.Rows(0)("cexchcode").ToString, Nothing)
            Else
                ' Reloads the saved record and its firm list from the keys read above.
                GetFirmNumberGrid(lcBookType, lcSlipBook, lcBookNumber, lcExchCode, Nothing)
                DisplayRecord(lcBookType, lcSlipBook, lcBookNumber, lcExchCode)
            End If
            ' "R" marks that no add, edit or delete is pending.
            mcuact = "R"
            grVwFirmNo.OptionsBehavior.Editable = True
        Catch ex As Exception
            CatchOperations(ex, Nothing)
        End Try
    End Sub
#End Region
#Region "Private Sub GetDnFillDisplay()"
    ''' <summary>
    ''' Replaces modtDataNavigtor on every call, but rebinds the navigator only when rows were
    ''' returned.
    ''' </summary>
    Private Sub GetDnFillDisplay()
        Try
            Dim lcSQLString, lcErrStr As String
            lcSQLString = ""
            lcErrStr = ""
            lcSQLString = lcSQLString & " select tblslipbook.cexchcode,"
            lcSQLString = lcSQLString & " tblslipbook.cbooktype,"
            lcSQLString = lcSQLString & " tblslipbook.cslipbook,"
            lcSQLString = lcSQLString & " tblslipbook.nbooknumber"
            lcSQLString = lcSQLString & " from tblslipbook@cmldlink"
            modtDataNavigtor = LD_DataTable(lcSQLString, gcUserId, gcUserPass, gcDataString(0), lcErrStr)
            If modtDataNavigtor.Rows.Count > 0 Then
                dnFillDisplay.DataSource = modtDataNavigtor
            End If
        Catch ex As Exception
            CatchOperations(ex, Nothing)
        End Try
    End Sub
#End Region
#Region "Private Sub GetGridDetails()"
    ''' <summary>
    ''' If the query returns no rows, the summary grid keeps its previous data source.
    ''' </summary>
    Private Sub GetGridDetails()
        Try
            Dim lcSQLString, lcErrStr As String
            lcSQLString = ""
            lcErrStr = ""
            lcSQLString = lcSQLString & " select tblslipbook.cfirmnumber as ""Firm Number"","
            lcSQLString = lcSQLString & " tblslipbook.cbooktype as ""Book Type"","
            lcSQLString = lcSQLString & " tblslipbook.cslipbook as ""Slip Book"","
            lcSQLString = lcSQLString & " tblslipbook.nbooknumber as ""Book Number"","
            lcSQLString = lcSQLString & " tblslipbook.cexchcode as ""Exchange"""
            lcSQLString = lcSQLString & " from tblslipbook@cmldlink"
            Dim tblGetDetails As New DataTable
            tblGetDetails = LD_DataTable(lcSQLString, gcUserId, gcUserPass, gcDataString(0), lcErrStr)
            If tblGetDetails.Rows.Count > 0 Then
                grConSlipBook.DataSource = tblGetDetails
            End If
        Catch ex As Exception
            CatchOperations(ex, Nothing)
        End Try
    End Sub
#End Region
#Region "Private Sub OnFind()"
    ''' <summary>
    ''' Opens the shared search dialog. The chosen row comes back as ¥-separated values in query
    ''' column order: exchange, book type, slip book, book number.
    ''' </summary>
    Private Sub OnFind()
        Try
            Dim lcSQLString As String
            Dim lcErrStr As String
            lcSQLString = ""
            lcErrStr = ""
            Dim frmSearch As New frmCommonSearch
            lcSQLString = lcSQLString & " select tblslipbook.cexchcode as ""Exchange"","
            lcSQLString = lcSQLString & " tblslipbook.cbooktype as ""BookType"","
            lcSQLString = lcSQLString & " tblslipbook.cslipbook as ""SlipBook"","
            lcSQLString = lcSQLString & " tblslipbook.nbooknumber as ""BookNumber"","
            lcSQLString = lcSQLString & " tblslipbook.cfirmnumber as ""FirmNumber"""
            lcSQLString = lcSQLString & " from tblslipbook@cmldlink"
            With frmSearch
                .pcSearchFormCap = " Find : Slip Book Details Master "
                ' Search fields are caption§column pairs separated by ¥.
                .SearchFiledsList = "Exchange§tblslipbook.cexchcode¥BookType§tblslipbook.cbooktype¥SlipBook§tblslipbook.cslipbook¥BookNumber§tblslipbook.nbooknumber"
                .SearchSQL = lcSQLString
                .ShowDialog()
            End With
            ' Split runs before the empty check; the check keeps a cancelled search from indexing
            ' missing elements.
            Dim pcNewArray() As String = Split(frmSearch.pcSearchRetString, "¥")
            If Not frmSearch.pcSearchRetString = "" Then
                ' Indexes 1, 2, 3 and 0 reorder the returned values into the book type, slip book,
                ' book number, exchange order DisplayRecord expects. The firm number is read from
                ' the search grid's focused row.
                DisplayRecord(pcNewArray(1), pcNewArray(2), pcNewArray(3), pcNewArray(0))
                GetFirmNumberGrid(pcNewArray(1), pcNewArray(2), pcNewArray(3), pcNewArray(0), frmSearch.grvwSearch.GetRowCellValue(frmSearch.grvwSearch.FocusedRowHandle, "FirmNumber"))
            End If
        Catch ex As Exception
            CatchOperations(ex, Nothing)
        End Try
    End Sub
#End Region
#Region "Private Sub OnBrowse()"
    ''' <summary>
    ''' Opens the shared browse dialog on the full slip book query; dtBrowse is loaded here but the
    ''' dialog receives only the query text.
    ''' </summary>
    Private Sub OnBrowse()
        Try
            Dim lcSQLString As String
            Dim lcErrStr As String
            lcSQLString = ""
            lcErrStr = ""
            Dim frmBrowse As New FrmCommonBrowse
            lcSQLString = lcSQLString & " select "
            lcSQLString = lcSQLString & " tblslipbook.cbooktype as ""Book Type"","
            lcSQLString = lcSQLString & " tblslipbook.cslipbook as ""Slip Book"","
            lcSQLString = lcSQLString & " tblslipbook.nbooknumber as ""Book Number"","
            lcSQLString = lcSQLString & " tblslipbook.cexchcode as ""Exchange"","
            lcSQLString = lcSQLString & " tblslipbook.cfirmnumber as ""Firm Number"","
            lcSQLString = lcSQLString & " tblslipbook.nstartslipnumber as ""Start Slip Number"","
            lcSQLString = lcSQLString & " tblslipbook.nendslipnumber as ""End Slip Number"","
            lcSQLString = lcSQLString & " tblslipbook.nentriesallowed as ""Entries Allowed"","
            lcSQLString = lcSQLString & " tblslipbook.nused as ""Used"","
            lcSQLString = lcSQLString & " tblslipbook.ntotalpages as ""Total Pages"""
            lcSQLString = lcSQLString & " from tblslipbook@cmldlink"
            Dim dtBrowse As New DataTable
            dtBrowse = LD_DataTable(lcSQLString, gcUserId, gcUserPass, gcDataString(0), lcErrStr)
            With frmBrowse
                .pcBrowFormCap = "Browse : Slip Book Details Master"
                .mbmultivalue = True
                .pcBrowQuery = lcSQLString
                .ShowDialog()
            End With
            ' The comma-split return gives book type and slip book. Book number, exchange and firm
            ' number are read from grid columns 2, 3 and 4, which match the query's column order.
            Dim pcNewArray() As String = Split(frmBrowse.pcBrowRetString, ",")
            If Not frmBrowse.pcBrowRetString = "" Then
                DisplayRecord(pcNewArray(0), pcNewArray(1), frmBrowse.grvwBrowse.GetRowCellValue(frmBrowse.grvwBrowse.FocusedRowHandle, frmBrowse.grvwBrowse.Columns(2)), frmBrowse.grvwBrowse.GetRowCellValue(frmBrowse.grvwBrowse.FocusedRowHandle, frmBrowse.grvwBrowse.Columns(3)))
                GetFirmNumberGrid(pcNewArray(0), pcNewArray(1), frmBrowse.grvwBrowse.GetRowCellValue(frmBrowse.grvwBrowse.FocusedRowHandle, frmBrowse.grvwBrowse.Columns(2)), frmBrowse.grvwBrowse.GetRowCellValue(frmBrowse.grvwBrowse.FocusedRowHandle, frmBrowse.grvwBrowse.Columns(3)), frmBrowse.grvwBrowse.GetRowCellValue(frmBrowse.grvwBrowse.FocusedRowHandle, frmBrowse.grvwBrowse.Columns(4)))
            End If
        Catch ex As Exception
            CatchOperations(ex, Nothing)
        End Try
    End Sub
#End Region

#Region "Private Sub OnExit()"
    ''' <summary>
    ''' On confirmation, re-enables the listed menu entries on frmMenu, sets mbClose and closes the
    ''' form; declining leaves everything unchanged.
    ''' </summary>
    Private Sub OnExit()
        Try
            If XtraMessageBox.Show("Do You want to exit this form ?", "ZENSATRO -Slip Book Master", MessageBoxButtons.YesNo) = DialogResult.Yes Then
                mbClose = True
                With frmMenu
                    .mnucompparameter.Enabled = True
                    .mnCompany.Enabled = True
                    .mnumandatory.Enabled = True
                    .mnuResetDisplay.Enabled = True
                    .mnuSlipBookDetails.Enabled = True
                End With
                Me.Close()
            End If
        Catch ex As Exception
            ' Unlike most handlers here, this one passes the form itself to CatchOperations.
            CatchOperations(ex, Me)
        End Try
    End Sub
#End Region
#Region "Private Sub DisplayRecord(ByVal BookType As String, ByVal SlipBook As String, ByVal BookNumber As String, ByVal ExchCode As String)"
    ''' <summary>
    ''' Looks up the book by its four-part key and fills the edit controls from the first matching
    ''' row. Several firms can share one key, and mcFirm takes only the first row's firm.
    ''' Apostrophes in each key are doubled, and the book number is compared as a quoted literal.
    ''' </summary>
    Private Sub DisplayRecord(ByVal BookType As String, ByVal SlipBook As String, ByVal BookNumber As String, ByVal ExchCode As String)
        Try
            Dim lcSQLString, lcErrStr As String
            Dim dtFillDisplay As New DataTable
            lcSQLString = ""
            lcErrStr = ""
            lcSQLString = lcSQLString & " select tblslipbook.cfirmnumber as ""Firm Number"","
            lcSQLString = lcSQLString & " tblslipbook.cbooktype as ""Book Type"","
            lcSQLString = lcSQLString & " tblslipbook.cslipbook as ""Slip Book"","
            lcSQLString = lcSQLString & " tblslipbook.nbooknumber as ""Book Number"","
            lcSQLString = lcSQLString & " tblslipbook.nstartslipnumber as ""Start Slip Number"","
            lcSQLString = lcSQLString & " tblslipbook.nendslipnumber as ""End Slip Number"","
            lcSQLString = lcSQLString & " tblslipbook.nentriesallowed as ""Entries Allowed"","
            lcSQLString = lcSQLString & " tblslipbook.nused as ""Used"","
            lcSQLString = lcSQLString & " tblslipbook.cexchcode as ""Exchange"""
            lcSQLString = lcSQLString & " from tblslipbook@cmldlink"
            lcSQLString = lcSQLString + " where tblslipbook.cbooktype='" + Replace(BookType, "'", "''") + "'"
            lcSQLString = lcSQLString + " and tblslipbook.cslipbook ='" + Replace(SlipBook, "'", "''") + "'"
            lcSQLString = lcSQLString + " and tblslipbook.nbooknumber='" + Replace(BookNumber, "'", "''") + "'"
            lcSQLString = lcSQLString + " and tblslipbook.cexchcode='" + Replace(ExchCode, "'", "''") + "'"
            dtFillDisplay = LD_DataTable(lcSQLString, gcUserId, gcUserPass, gcDataString(0), lcErrStr)
            ' When nothing matches, the controls keep their previous values.
            If dtFillDisplay.Rows.Count > 0 Then
                mcFirm = dtFillDisplay.Rows(0)("Firm Number").ToString
                leexchange.Text = dtFillDisplay.Rows(0)("Exchange").ToString
                CmbDepository.Text = dtFillDisplay.Rows(0)("Book Type").ToString
                CmbBookType.Text = dtFillDisplay.Rows(0)("Slip Book").ToString
                cTxtBookNumber.Text = dtFillDisplay.Rows(0)("Book Number").ToString
                cTxtStartNumber.Text = dtFillDisplay.Rows(0)("Start Slip Number").ToString
                cTxtEndNumber.Text = dtFillDisplay.Rows(0)("End Slip Number").ToString
                cTxtEntriesAllowed.Text = dtFillDisplay.Rows(0)("Entries Allowed").ToString
                cTxtSlipBookUsed.Text = dtFillDisplay.Rows(0)("Used").ToString
            End If
        Catch ex As Exception
            CatchOperations(ex, Nothing)
        End Try
    End Sub
#End Region
#Region "Private Sub OnExcel()"
    ''' <summary>
    ''' Sends the summary grid view to the spreadsheet form for export.
    ''' </summary>
    Private Sub OnExcel()
        Try
            FrmSpreadSheet.ShowDocument(Me.grVwSlipBookDetails, Me, True, Nothing, Nothing, False, False, False)
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub


#End Region


End Class
