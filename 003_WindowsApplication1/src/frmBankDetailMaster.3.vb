' Drives record navigation and shutdown for the bank detail form. Closing is refused unless
' FlagtoCloseForm is set, and the confirmation handler sets it before releasing the helper objects
' and the connection. The browse and search handlers each take a key from a dialog, reload the
' display through CallMainBrow, move DNFillDisplay to the position the dialog reports, and then
' lock the transmit controls. The multi-firm routines fill grConMultifirmDetails from queries
' built by ClsLDVAR.getldFirmdetails; bindmultifirmunselect ticks rows already in the grid, so
' multifirmdetailsbind must run first. The enable/disable handler returns the form to read-only
' display of the current account.
Option Compare Text

#Region " Imports "

Imports System.Data.OleDb
Imports System.Drawing.Printing
Imports System.Data.Common
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.Utils
Imports DevExpress.XtraLayout.Utils
Imports DevExpress.XtraPdfViewer
Imports DevExpress.XtraSpreadsheet
Imports DevExpress.XtraReports
Imports DevExpress.DataAccess.Native.CodeDom
Imports DevExpress.XtraExport.Helpers
Imports System.Drawing
Imports DevExpress.XtraGrid.Localization.GridStringId

#End Region

Partial Public Class frmBankDetailMaster
    Inherits DevExpress.XtraEditors.XtraForm

#Region " Common Declarations "

#End Region
#Region "IMenuDetails "
    ''' <summary>
    ''' Because these events are Private, only code in this class can raise them; the CancelRecord,
    ''' FillHistory and MakeEnableDisable handlers below attach to them through Handles Me.
    ''' </summary>
    Private Event DeleteRecord As DeleteRecordEventHandler
    Private Event MakeEnableDisable As MakeEnableDisableEventHandler
    Private Event SaveRecord As SaveRecordEventHandler
    Private Event CancelRecord As CancelRecordEventHandler
    Private Event ExitForm As ExitFormEventHandler
    Private Event FillHistory As FillHistoryEventHandler
#End Region

    '----------------------------------------------------------------------------------------------------------
    Private Sub frmBankDetailMaster_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Try
            ' Any close attempt, including the window's close box, is cancelled unless it comes
            ' through the confirmation path, which sets FlagtoCloseForm first.
            If Not FlagtoCloseForm Then
                e.Cancel = True
                Exit Sub
            End If
            M_WhereCondition_Report = Nothing
            m_Property = Nothing
            objComm = Nothing
            objPropert = Nothing
            Dispose(mainFlag)
            MyBase.Close()
            objConnection.gcConn.Dispose()
        Catch ex As Exception
            ShowErrorMessage(ex, Me)
        End Try

    End Sub

    '----------------------------------------------------------------------------------------------------------
    Private Sub frmBankDetailMaster_CancelRecord() Handles Me.CancelRecord

        Try

            ' Using disposes the browse dialog when the block ends, including on the early Exit
            ' Sub taken when nothing is picked.
            Using Vide As New FrmCommonBrowse
            With Vide
                .pcBrowFormCap = "Display-" & Me.Text
                .pcBrowseoption = " "
                .Width = 500

                .pcBrowseInputString = "CancelRecord"

                Dim Res As DialogResult = .ShowDialog(Me)
            End With

            ' The DialogResult is not checked; an empty pcBrowRetString is the only sign that
            ' nothing was chosen.
            If Vide.pcBrowRetString = String.Empty Then
                Exit Sub
            End If

            CallMainBrow(Vide.pcBrowRetString)

            ' The position is set after CallMainBrow, so it applies to the reloaded data.
            DNFillDisplay.Position = CInt(Vide.pnNetPosition)

            btnTransmitInLD.Enabled = False
            chkTransmittoDP.Enabled = False
            End Using
        Catch ex As Exception
            ShowErrorMessage(ex, Me)
        End Try
    End Sub

    '----------------------------------------------------------------------------------------------------------

    Private Sub frmBankDetailMaster_FillHistory() Handles Me.FillHistory

        Dim Search As New frmCommonSearch

        Try

            mcStatusString = "Search Function"
            Dim Res As DialogResult = Search.ShowDialog(Me)
            If Search.pcSearchRetString <> "" Then

                ' The search result is pipe-delimited with the key first, so "A12|Name" gives
                ' gc_CELEID_CODE = "A12".
                Dim Sarr() As String = Split(Search.pcSearchRetString, "|")

                gc_CELEID_CODE = Sarr(0).ToString

                CallMainBrow(gc_CELEID_CODE.ToString)
                DNFillDisplay.Position = Search.pnNetPosition

                btnTransmitInLD.Enabled = False
                chkTransmittoDP.Enabled = False

            End If


        Catch ex As Exception
            ShowErrorMessage(ex, Nothing)
        Finally
            ' Finally disposes the search dialog whether or not a selection was made or an error
            ' occurred.
            Search.Dispose()
        End Try


    End Sub

    '----------------------------------------------------------------------------------------------------------
    'TO BIND MULTIFIRM DETAILS GRID
    Private Sub multifirmdetailsbind()
        Dim dcmultifirm As New DataTable
        Dim csmultifirmstr As String = ""
        Dim strTemp As String = ""
        ' The grid is cleared first, so a query with no rows leaves it empty instead of showing
        ' the previous client's firms.
        grConMultifirmDetails.DataSource = Nothing
        csmultifirmstr = ClsLDVAR.getldFirmdetails(objConnection, 2, ctxtclientcode.Text, 0, cfeildbankaccnoenter, gb_CCMDB)
        dcmultifirm = Fnar_FillDataTable(csmultifirmstr, gb_CCMDB)
        If dcmultifirm IsNot Nothing Then
            If dcmultifirm.Rows.Count > 0 Then
                grConMultifirmDetails.DataSource = dcmultifirm.DefaultView()
                Me.grVwMultifirmDetails.Columns("SELE").ColumnEdit = Me.repeditldfirmnamechkBOX
                Me.grVwMultifirmDetails.OptionsBehavior.Editable = True
                Me.grVwMultifirmDetails.Columns("SELE").OptionsColumn.AllowEdit = True

                'changeflagissue
                lgenrateinsertmultifirm = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' Searches the bound grid for each returned LD_FIRMNAME in column index 2 and sets SELE to 1
    ''' on every match; names not found in the grid are skipped. After the first match the whole
    ''' view becomes non-editable, and cfunselectdbfirm ends up holding the last matched name.
    ''' </summary>
    Private Sub bindmultifirmunselect(ByVal indexpassing As Integer)
        Dim dcmultifirm As New DataTable
        Dim csmultifirmstr As String = ""
        Dim strTemp As String = ""

        csmultifirmstr = ClsLDVAR.getldFirmdetails(objConnection, 3, ctxtclientcode.Text, indexpassing, cfeildbankaccnoenter, gb_CCMDB)
        dcmultifirm = Fnar_FillDataTable(csmultifirmstr, gb_CCMDB)

        If dcmultifirm IsNot Nothing Then
            If dcmultifirm.Rows.Count > 0 Then
                mcmultifirm = "yes"
                Dim ij As Integer

                For i As Integer = 0 To dcmultifirm.Rows.Count - 1
                    ij = grVwMultifirmDetails.LocateByValue(0, grVwMultifirmDetails.Columns.Item(2), dcmultifirm.Rows(i).Item("LD_FIRMNAME").ToString())
                    If ij >= 0 Then

                        grVwMultifirmDetails.SetRowCellValue(ij, grVwMultifirmDetails.Columns("SELE"), CInt(1))
                        grVwMultifirmDetails.OptionsBehavior.Editable = False

                        cfunselectdbfirm = grVwMultifirmDetails.GetRowCellValue(ij, "LD_FIRMNAME")

                    End If

                Next
            End If
        Else
            ' The flag becomes "no" only when no table comes back; an empty table leaves
            ' mcmultifirm unchanged.
            mcmultifirm = "no"
        End If
    End Sub
    '----------------------------------------------------------------------------------------------------------
    Private Sub frmBankDetailMaster_ExitForm() Handles Me.RaiseCClose
        Try
            ' Only on Yes are the flags set that let FormClosing proceed; on No the form stays
            ' open and nothing changes.
            If XtraMessageBox.Show("Do you want to close this form?", "Close - " & Text, MessageBoxButtons.YesNo) = DialogResult.Yes Then
                exitFlag = True
                FlagtoCloseForm = True
                mainFlag = True
                ' Re-enables entries on the main menu form before this form is disposed.
                With My.Forms.frmMenu
                    .mnucompparameter.Enabled = True
                    .mnCompany.Enabled = True
                    .mnumandatory.Enabled = True
                    .mnuResetDisplay.Enabled = True
                    .mnuldBankModification.Enabled = True
                End With
                m_Property = Nothing
                objComm = Nothing
                objPropert = Nothing
                Dispose(mainFlag)
                MyBase.Close()
                objConnection.gcConn.Dispose()
            End If
        Catch ex As Exception
            ShowErrorMessage(ex, Me)
        End Try
    End Sub

    '----------------------------------------------------------------------------------------------------------

    Private Sub frmBankDetailMaster_MakeEnableDisable() Handles Me.MakeEnableDisable

        Dim rVarMenuItems As Object
        Try
            ' The wait indicator is cleared in Finally, so it does not stay on if the reload
            ' throws.
            WaitForm.Instance("IsLoading", Me) = True
            mcEditBankAccNo = ""

            ' Puts the toolbar and the form's controls back into display mode and clears
            ' mcEditBankAccNo, so no edit account is left pending.
            objComm.LD_EnableDisableToolBar(brMainMenu, "Disable")
            m_Property.LD_EnableChange(Me, False)

            ' Caption is read late-bound from Object: the item captioned "Disable" stays disabled
            ' and every other toolbar item is enabled.
            For Each rVarMenuItems In brMainMenu.Items
                If rVarMenuItems.Caption = "Disable" Then
                    rVarMenuItems.Enabled = False
                Else : rVarMenuItems.Enabled = True
                End If
            Next

            DNFillDisplay.Enabled = True
            ' Reloads the record for mcCurrentBankAccNo so the display shows stored values rather
            ' than any unsaved edits.
            CallMainBrow(mcCurrentBankAccNo)
        Catch ex As Exception
            ShowErrorMessage(ex, Me)
        Finally
            WaitForm.Instance("IsLoading", Nothing) = False
        End Try
    End Sub

    '----------------------------------------------------------------------------------------------------------

End Class
