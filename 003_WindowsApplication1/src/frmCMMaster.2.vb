' Maintains document master records in the MCODMST table through a form. A browse dialog returns a
' row number, pbRowClicked fetches that row and fills the entry controls, and the toolbar handlers
' put the form into add or delete mode. The methods share state through fields: pcNewFlag holds
' the current mode, pnFocusRow the last row loaded, and pdataSet supplies the sync number before a
' delete and the first row after a refresh. unSavedData starts False, so every close is cancelled
' until pbCloseForm confirms and sets it True. Option Compare Text makes string comparisons here,
' such as the "REFRESH" caption check, ignore case.
Option Compare Text

Imports TORVEDOR
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraEditors
Imports System.ComponentModel

Partial Public Class frmCmMaster
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

    Private pcToolBarClass As LDToolBar
    Dim pdataSet As DataTable
    Dim pComFunc As LDcommonFunctions
    Dim pcNewFlag As String
    ''' <summary>
    ''' Gates closing: while False, pbFormClosing cancels the close, so a close from the title bar
    ''' is refused until pbCloseForm sets it True.
    ''' </summary>
    Dim unSavedData As Boolean
    Dim pnFocusRow As Integer
    Dim clsMasterother As TORVEDOR.clsMasterother

    Private Event pbeFormClosing As pbeFormClosingEventHandler
    Private Event pbeCellFocussed As pbeCellFocussedEventHandler
    Private Event pbeLoaded As pbeLoadedEventHandler

    Private Sub pbFormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        Try

            ' A close passes only after the flag has been raised, which makes the confirmation in
            ' pbCloseForm the single way out.
            If Not unSavedData Then
                e.Cancel = True
            End If

        Catch ex As Exception
            pcExceptionHandler(ex, Me)
        End Try

    End Sub

    ''' <summary>
    ''' Runs on pbeCellFocussed. The browse dialog opens only when the document code box has text,
    ''' and its query comes from getDocumentMaster mode 1.
    ''' </summary>
    Private Sub pbDocumentload() Handles Me.pbeCellFocussed

        Try

            If Not ctxtDocumentCode.Text.Trim = "" Then

                Dim frmBrow As New FrmCommonBrowse
                Dim pcBrowSqlqry As String = clsMasterother.getDocumentMaster(pcUserName, 1, "", 0, "", "", pcPassword)

                With frmBrow
                    .pcBrowFormCap = "Document Details"
                    .pcColWidth = "80,200"
                    .pcBrowQuery = pcBrowSqlqry
                    .grvwBrowse.OptionsView.ColumnAutoWidth = False
                    .pcBrowseInputString = "Select "
                    Dim ldrsult As System.Windows.Forms.DialogResult

                    ldrsult = .ShowDialog(Me)

                    ' An empty return string means nothing was picked, so the controls and grid
                    ' position stay as they were.
                    If .pcBrowRetString = String.Empty Then Exit Sub

                    ' The returned string is parsed as the row number; non-numeric text would
                    ' throw and be reported by the Catch block.
                    pbRowClicked(CInt(frmBrow.pcBrowRetString))
                    ' The navigator and the grid are both moved to the same pnNetPosition so they
                    ' point at the same record.
                    dnFillDisplay.Position = CInt(.pnNetPosition)
                    grvwCmMaster.FocusedRowHandle = CInt(.pnNetPosition)
                End With
            Else
                Dim L_DiaRes As DialogResult
                L_DiaRes = DevExpress.XtraEditors.XtraMessageBox.Show("Key in the LookUp field to Select", "Check  " & Me.Text, MessageBoxButtons.OK)
            End If


        Catch ex As Exception
            pcExceptionHandler(ex, Me)
        Finally

        End Try

    End Sub
    ''' <summary>
    ''' Loads one document by row number with getDocumentMaster mode 2 and copies four columns into
    ''' the controls. A row number of 0 loads nothing.
    ''' </summary>
    Private Sub pbRowClicked(ByVal pnRowNumber As Integer)

        Try

            System.GC.Collect()
            Dim l_Result As String = ""
            Dim pcSqlStatement As String


            If pnRowNumber = 0 Then
                pnRowNumber = 0

            Else
                pcSqlStatement = clsMasterother.getDocumentMaster(pcUserName, 2, "", pnRowNumber, "", "", pcPassword)
                Dim ldDataTable As DataTable
                ldDataTable = LDGetDataTable(pcSqlStatement, pcDbUserName, pcDbPassword, pcSistrDatabaseName(0), l_Result, pcPassword)

                ' A null or empty result exits early, leaving both the controls and pnFocusRow
                ' unchanged.
                If ldDataTable Is Nothing Then Exit Sub
                If ldDataTable.Rows.Count = 0 Then
                    Exit Sub
                End If

                ' Recorded only after a row was actually found.
                pnFocusRow = pnRowNumber

                leDocumenttype.Text = Trim(ldDataTable(0).Item("DOC_CODE").ToString)
                ctxtProofDescription.Text = Trim(ldDataTable(0).Item("DOC_PRFS_DESP").ToString)
                ctxtDocumentCode.Text = Trim(ldDataTable(0).Item("DOC_PRFS_NO").ToString)
                ctxtDocumentDescription.Text = Trim(ldDataTable(0).Item("DOC_DESP").ToString)

            End If
        Catch ex As Exception
            pcExceptionHandler(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Mode 3 builds the query that fills the leDocumenttype lookup list.
    ''' </summary>
    Private Sub pbLookupLayout()

        Dim pcSqlStatement As String
        pcSqlStatement = clsMasterother.getDocumentMaster(pcUserName, 3, "", 0, "", "", pcPassword)
        pbLoadLookUp(leDocumenttype, pcSqlStatement, pcDbUserName, pcDbPassword, pcSistrDatabaseName(0), Nothing, pcPassword)
    End Sub
    Private Sub pbdocumentcode(sender As Object, e As EventArgs) Handles leDocumenttype.LostFocus

        ' Copies the proof description from the selected lookup row's DOC_PRFS_DESP column, then
        ' locks the box so it cannot be typed over.
        ctxtProofDescription.Text = CStr(leDocumenttype.GetColumnValue("DOC_PRFS_DESP"))
        ctxtProofDescription.Enabled = False

    End Sub
    Private Sub pbedocumentcode(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles leDocumenttype.Validating
        e.Cancel = False

        ' An empty document type keeps focus in the lookup by cancelling validation, except in
        ' edit mode, where leaving it empty is allowed.
        If Not pcNewFlag = pcEditConstant Then
            If Trim(leDocumenttype.Text) = "" Then

                Dim L_DiaRes As DialogResult
                L_DiaRes = DevExpress.XtraEditors.XtraMessageBox.Show("Pls Select a Value", "Check  " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                e.Cancel = True
            End If
        End If


    End Sub
    Private Sub pbDelete() Handles Me.pbeDelete

        Dim L_DiaRes As DialogResult

        ' The user-rights check runs before any prompt or database work.
        If Not (pbCheckUserRigths("Delete", "frmCmMaster")) Then Exit Sub
        Try
            If leDocumenttype.Text.ToString <> "" Then
                If DevExpress.XtraEditors.XtraMessageBox.Show("Delete the data?", "Check ", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                    ' The delete constant is stored as the mode and also used as the MDOC_TYPE
                    ' value in the WHERE clause.
                    pcNewFlag = pcDeleteConstant
                    Dim TmpString As String
                    Dim plrec As New ArrayList
                    ' pbGetUniquevalue is expected to fill pdataSet with the sync number in row 0,
                    ' column 0; with no rows, Rows(0) throws and the Catch reports it.
                    pbGetUniquevalue()
                    Dim UniqueNo As Integer

                    UniqueNo = CInt(pdataSet.Rows(0).Item(0))

                    ' The statement is assembled in pieces, each one closing the previous value's
                    ' quote. Text values have single quotes doubled, so O'Neil becomes O''Neil.
                    plrec.Add("Delete From MCODMST")
                    plrec.Add(" Where MDOC_TYPE = '" & pcNewFlag)
                    plrec.Add("' AND DOC_CODE = '" & leDocumenttype.Text.ToString.Replace("'", "''"))
                    plrec.Add("' AND DOC_PRFS_NO = '" & ctxtDocumentCode.Text.ToString.Replace("'", "''"))
                    plrec.Add("' AND DOC_DESP = '" & ctxtDocumentDescription.Text.ToString.Replace("'", "''"))
                    plrec.Add("' AND mSync_No = " & CStr(UniqueNo))


                    TmpString = CStr(LDdbfileUpdate("MCODMST", plrec, pcDbUserName, pcDbPassword, pcSistrDatabaseName(0), 1))
                    ' A result starting "1^" means success, and the text after the first two
                    ' characters is the message. For example "1^Deleted" shows "Deleted".
                    If TmpString.Substring(0, 2) <> "1^" Then
                        L_DiaRes = DevExpress.XtraEditors.XtraMessageBox.Show(Trim(TmpString.Substring(2)), "Check  " & Me.Text, MessageBoxButtons.OK)
                        Exit Sub
                    End If
                    DevExpress.XtraEditors.XtraMessageBox.Show(Trim(TmpString.Substring(2)), "Check  " & Me.Text, MessageBoxButtons.OK)
                    plrec.Clear()
                    ' After the grid is refilled, the controls are cleared and locked, then the
                    ' first remaining row is reloaded if there is one.
                    pbFillGrid()
                    pbEnableDisableMenu()
                    pcToolBarClass.LD_EnableDisableToolBar(brMainMenu, "REFRESH")
                    pComFunc.LD_ClearControls(Me)
                    pComFunc.LD_EnableChange(Me, False)

                    If pdataSet.Rows.Count <> 0 Then
                        pbRowClicked(CInt(pdataSet.Rows(0).Item(0)))
                    End If
                    dnFillDisplay.Enabled = True
                End If
            Else
                L_DiaRes = DevExpress.XtraEditors.XtraMessageBox.Show("Pls Select a Data to Delete", "Check  " & Me.Text, MessageBoxButtons.OK)
            End If
        Catch ex As Exception
            pcExceptionHandler(ex, Me)
        End Try

    End Sub

    Private Sub pbDocumentAdd() Handles Me.pbeAdd

        If Not (pbCheckUserRigths("Add", "frmCmMaster")) Then Exit Sub
        Try
            System.GC.Collect()
            ' Add mode needs a document type already chosen. The type, proof description and code
            ' are locked so only the other fields can be edited.
            If leDocumenttype.Text.Trim <> "" Then
                pcNewFlag = pcAddConstant
                pComFunc.LD_EnableChange(Me, True)
                pcToolBarClass.LD_EnableDisableToolBar(brMainMenu, "ADD")
                leDocumenttype.Enabled = False
                ctxtProofDescription.Enabled = False
                ctxtDocumentCode.Enabled = False
                dnFillDisplay.Enabled = True

                Dim mnuMenus As Object
                ' Late-bound loop over the bar items. Because of Option Compare Text, "refresh" in
                ' any case matches, and it is the only item left enabled.
                For Each mnuMenus In brMainMenu.Items
                    If mnuMenus.Caption = "REFRESH" Then
                        mnuMenus.Enabled = True
                    Else
                        mnuMenus.Enabled = False
                    End If
                Next
            Else
                Dim L_DiaRes As DialogResult
                L_DiaRes = DevExpress.XtraEditors.XtraMessageBox.Show("Pls Select a Document", "Check  " & Me.Text, MessageBoxButtons.OK)
            End If

            ' The load button and pcDocument are disabled on both paths, including when the
            ' "select a document" message is shown.
            btnLoadDoc.Enabled = False
            pcDocument.Enabled = False

        Catch ex As Exception
            pcExceptionHandler(ex, Me)
        End Try

    End Sub

    Private Sub pbCloseForm() Handles Me.pbeClose
        Try
            If DevExpress.XtraEditors.XtraMessageBox.Show("Close The Application", "Check  " & Me.Text, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                ' Raised before Close so that pbFormClosing lets this close through.
                unSavedData = True
                System.GC.Collect()
                System.GC.WaitForPendingFinalizers()
                System.GC.Collect()
                System.GC.WaitForPendingFinalizers()
                ' Turns the main menu entries back on so the user can open other screens from the
                ' menu.
                With frmMenu
                    .mnucompparameter.Enabled = True
                    .mnCompany.Enabled = True
                    .mnumandatory.Enabled = True
                    .mnuResetDisplay.Enabled = True
                    .mnudocmaster.Enabled = True
                End With
                pComFunc = Nothing
                pcToolBarClass = Nothing
                ' The grid and the form are disposed before Close is called, and Exit Sub follows
                ' so nothing else runs after the form is gone.
                grCMMasterDetails.Dispose()
                Me.Dispose(True)
                Me.Close()

                Exit Sub
            End If

        Catch ex As Exception
            pcExceptionHandler(ex, Me)
        End Try
    End Sub

End Class
