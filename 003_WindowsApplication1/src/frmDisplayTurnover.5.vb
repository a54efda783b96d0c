' Shows one broker's turnover settings on the form and lets the user move through them.
' DisplayRecord takes the broker code from the chosen row of moDataTable and runs the query built
' by oFirm. It fills the fields, the firm checklist, the slab grid and the firm grid, then moves
' the navigator to that row. SetControlsState asks oFirmBL about four access pairs in turn and
' shows a denial message only when all four are refused. Key and click handlers depend on mCucat,
' which decides whether slab-grid keys are handled or firm-grid clicks reload the record. Option
' Compare Text makes the = comparisons and Select Case here ignore case, but String.Equals calls
' still compare exactly.
Option Compare Text

Imports System.Collections.Generic
Imports System.Data
Imports System.Windows.Forms
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports TORVEDOR
Imports Oracle.ManagedDataAccess.Client

Partial Public Class frmDisplayTurnover
    Inherits FrmLdBase

    ''' <summary>
    ''' Supplies the broker-specific display query that DisplayRecord runs.
    ''' </summary>
    Private oFirm As TORVEDOR.clsLdmasterdetails
    ''' <summary>
    ''' Used for access checks, the denial message (through its focused row and active grid view)
    ''' and slab-grid key navigation.
    ''' </summary>
    Private oFirmBL As clsFirmDetsBL

    ''' <summary>
    ''' Returns True as soon as any of the four ValidateAccess calls allows access. Each refusal
    ''' stores its own tab page and control name. Because each refusal overwrites the previous one,
    ''' when all four fail the message refers to the fourth pair.
    ''' </summary>
    Private Function SetControlsState(Optional ByVal pbState As Boolean = False) As Boolean
        Dim pcTabPage As String = String.Empty
        Dim pcControl As String = String.Empty
        Dim lbValid As Boolean = True

        ' pbState goes unchanged to every check, so the caller's mode affects all four in the same
        ' way.
        lbValid = oFirmBL.ValidateAccess(pbState, A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(4817368), A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(4936664), False)
        If lbValid Then
            Return True
        Else
            If lbValid = False Then
                pcTabPage = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(4936990)
                pcControl = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(4817368)
            End If
        End If

        lbValid = oFirmBL.ValidateAccess(pbState, A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(4817312), A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(4936697), False)
        If lbValid Then
            Return True
        Else
            If lbValid = False Then
                pcTabPage = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(4937075)
                pcControl = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(4817312)
            End If
        End If

        lbValid = oFirmBL.ValidateAccess(pbState, A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(4612518), A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(1557786), False)
        If lbValid Then
            Return True
        Else
            If lbValid = False Then
                pcTabPage = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(4937156)
                pcControl = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(4612518)
            End If
        End If

        lbValid = oFirmBL.ValidateAccess(pbState, A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(810532), A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(1586191), False)
        If lbValid Then
            Return True
        Else
            If lbValid = False Then
                pcTabPage = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(4937245)
                pcControl = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(810532)
            End If
        End If

        ' This is reached only after all four checks fail. The message gets the focused row handle
        ' and the grid column named by pcControl, looked up on the active view cast to ColumnView.
        If lbValid = False Then
            oFirmBL.ShowAccessDeniedMessage(pcTabPage, CInt(oFirmBL.FocusedRowArgs.RowHandle), CType(oFirmBL.ActiveGridView, ColumnView).Columns(pcControl), pbState)
        End If
        Return lbValid
    End Function

    ''' <summary>
    ''' Lnstr is a row index into moDataTable, and -1 means the first row. pFirmNo, when given,
    ''' chooses which firm row of the broker's result is shown and focused.
    ''' </summary>
    Public Sub DisplayRecord(Optional ByVal Lnstr As Integer = -1, Optional ByVal pFirmNo As String = Nothing)
        ' With no master rows there is nothing to index, so the form is left untouched.
        If moDataTable.Rows.Count = 0 Then Return
        ' This default query is replaced by the broker-specific query below whenever the master
        ' table has rows.
        Dim lcQuery As String = GetDisplayQuery(2)
        Dim loTable As DataTable
        ' In find mode pcTurnBrok is cleared before FindIndex runs, so the next DisplayRecord call
        ' takes the normal branch instead of searching again. This branch does not fill any fields
        ' itself.
        If gbFindRecord AndAlso Not pcTurnBrok.Equals(String.Empty) Then
            Dim lcTurnBrok As String = pcTurnBrok
            pcTurnBrok = String.Empty
            FindIndex(String.Format(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(5406), lcTurnBrok), Nothing, True, True)
        Else
            If Lnstr.Equals(-1) Then Lnstr = 0
            If moDataTable.Rows.Count > 0 Then
                ' If Lnstr is beyond the master row count, the exception here is raised outside
                ' the Try and goes to the caller.
                Dim lcBrokCode As String = moDataTable.Rows(Lnstr)(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(5725)).ToString()
                lcQuery = oFirm.getDisplayTurnoverBrok(gcCompanyCode, 1, lcBrokCode, pFirmNo, gcFinYear, goConnection)
            End If
            ' Fields and the firm checklist are cleared before the query runs, so an empty result
            ' leaves a blank form and not the previous broker's values.
            mnuBarAutomate.moLdcommFunc.LD_ClearControls(Me)
            ClearCheckedListBox(chkCboEditFirmNo)
            loTable = GetDataTable(lcQuery, goConnection)
            If loTable.Rows.Count = 0 Then Return
            Try
                Dim lnIndex As Integer = 0
                Dim lcFirmNo As String
                Dim loRows As List(Of Object)
                ' Picks the first row whose trimmed firm column equals pFirmNo, ignoring case
                ' under Option Compare Text, so "f01" matches "F01 ". With no match, or with no
                ' pFirmNo, lnIndex stays 0 and the first row is shown.
                If pFirmNo IsNot Nothing Then
                    loRows = (From loRow In loTable.Rows
                              Where loRow(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(140202)).ToString().Trim() = pFirmNo
                              Select loRow).ToList()
                    ' DataRowCollection is not generic, so the query yields Object and the row
                    ' must be cast back to DataRow before IndexOf.
                    If loRows.Count > 0 Then lnIndex = loTable.Rows.IndexOf(CType(loRows(0), DataRow))
                End If
                ctxtBrokCode.Text = CheckNull(Of String)(loTable.Rows(lnIndex)(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(5725)))
                ctxtBrokName.Text = CheckNull(Of String)(loTable.Rows(lnIndex)(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(4613539)))
                dtxtSubscCharge.Text = CheckNull(Of String)(loTable.Rows(lnIndex)(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(4937332)))
                cboSubscInterval.Text = CheckNull(Of String)(loTable.Rows(lnIndex)(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(4937361)))
                ' The Integer values are converted to text implicitly when assigned to Text.
                dtxtFreeDelivery.Text = CheckNull(Of Integer)(loTable.Rows(lnIndex)(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(4937392)))
                dtxtFreeIntraDay.Text = CheckNull(Of Integer)(loTable.Rows(lnIndex)(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(4937417)))
                cboTurnSchType.Text = CheckNull(Of String)(loTable.Rows(lnIndex)(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(4937442)))
                cboTurnInterval.Text = CheckNull(Of String)(loTable.Rows(lnIndex)(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(4937471)))
                dtxtMinBrok.Text = CheckNull(Of Integer)(loTable.Rows(lnIndex)(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(4613556)))
                ntxtCrossBrokApply.Text = CheckNull(Of Integer)(loTable.Rows(lnIndex)(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(4937496)))
                BrokDefaultValue = CheckNull(Of String)(loTable.Rows(lnIndex)(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(4613596)))
                ' CBool accepts "True", "False" or numeric text such as "1" or "0". Any other text
                ' throws, the Catch shows it, and the remaining fields stay empty.
                ChkBrokDefault.Checked = CBool(BrokDefaultValue)
                ctxtMaker.Text = CheckNull(Of String)(loTable.Rows(lnIndex)(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(65469)))
                ctxtChecker.Text = CheckNull(Of String)(loTable.Rows(lnIndex)(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(65480)))
                ctxtStatus.Text = CheckNull(Of String)(loTable.Rows(lnIndex)(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(65495)))
                ' The firm number is kept so it can be checked in the firm checklist after
                ' FillFirmDetails has reloaded it.
                lcFirmNo = loTable.Rows(lnIndex)(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(140202)).ToString().Trim()
                FillFirmDetails(Nothing, Nothing)
                chkCboEditFirmNo.RefreshEditValue()
                ' The edit value is set only when the checklist actually contains the firm. This
                ' order matters: fill, then refresh, then set.
                If ChkContainFirm(lcFirmNo, chkCboEditFirmNo) Then chkCboEditFirmNo.SetEditValue(lcFirmNo)
                ' The slab grid is loaded for the broker code just shown and for whatever edit
                ' value the checklist ends up holding.
                LoadBrokSlab(ctxtBrokCode.Text, CStr(chkCboEditFirmNo.EditValue))
                SetSelect(loTable, grVwFirmDetails)
                If pFirmNo IsNot Nothing Then
                    ' Focuses the requested firm's row in the firm grid, but only when a firm
                    ' number was passed in.
                    FocusProperRow(pFirmNo, grVwFirmDetails)
                End If
                ' The navigator is moved last, to the master index. When -1 was passed this is 0.
                mnuBarAutomate.DNFillDisplay.Position = Lnstr
            Catch ex As Exception
                ShowException(ex, Me)
            Finally
                ' The result table is disposed whether filling succeeded or failed.
                loTable.Dispose()
                loTable = Nothing
            End Try
        End If
    End Sub

    Private Sub grVwTurnbrokslab_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles grVwTurnbrokslab.KeyDown
        ' Tab and the left and right arrows set IsPreviewKeyDown in every mode, before the mode
        ' check below.
        If e.KeyCode = Keys.Tab Or e.KeyCode = Keys.Right Or e.KeyCode = Keys.Left Then
            IsPreviewKeyDown = True
        End If


        ' The rest of the slab-grid key handling runs only for the two mCucat values tested here.
        ' String.Equals compares exactly, so case matters in this check.
        If Not mCucat.Equals(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(135876)) AndAlso Not mCucat.Equals(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(149407)) Then Return

        ' The slab-grid handler runs before oFirmBL moves focus on.
        grVwTurnbrokslabKeyDown(e)
        oFirmBL.gfsubGotoNext(e)
    End Sub

    Private Sub grVwTurnbrokslab_FocusedColumnChanged(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.FocusedColumnChangedEventArgs) Handles grVwTurnbrokslab.FocusedColumnChanged
        grVwTurnbrokFocusedColumnChanged(e)
    End Sub

    ''' <summary>
    ''' Row clicks do the opposite of the slab-grid key check: they return in those same two modes.
    ''' This check uses =, so under Option Compare Text it ignores case.
    ''' </summary>
    Private Sub FindClickedFirm(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Grid.RowClickEventArgs) Handles grVwFirmDetails.RowClick
        If mCucat = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(135876) Or mCucat = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(149407) Then Return

        ' DevExpress uses negative handles for non-data rows such as group rows, and these have no
        ' firm to find.
        If e.RowHandle < 0 Then Return
        ' A row whose cell in this column equals the compared value is ignored.
        If Me.grVwFirmDetails.GetRowCellValue(e.RowHandle, A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(1213572)) _
        .Equals(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(38878)) Then

            Return
        End If
        Dim lnValue As Object = Me.grVwFirmDetails.GetRowCellValue(e.RowHandle, A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(140202))
        Dim lcFilter As String = Me.ctxtBrokCode.Text
        ' Unlike the find-mode call in DisplayRecord, this passes the clicked firm number and
        ' False as the third argument.
        FindIndex(String.Format(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(4612714), lcFilter), CStr(lnValue), False, True)

    End Sub


    Private Sub frmDisplayTurnover_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Finalize()
    End Sub

    Private Sub frmDisplayTurnover_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        InitializeMasterGrid()
    End Sub

    ''' <summary>
    ''' When the firm dropdown closes, focus goes back to the broker code box.
    ''' </summary>
    Private Sub ReturnFocusToBrokerCode(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ClosedEventArgs) Handles chkCboEditFirmNo.Closed
        ctxtBrokCode.Focus()
    End Sub


    Private Sub frmDisplayTurnover_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        If e.KeyCode = Keys.F1 Then

            ' Opens the same help file, under the application's startup folder, at a fixed topic
            ' ID for the form as a whole.
            Help.ShowHelp(Me, Application.StartupPath + A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(809727), HelpNavigator.TopicId, A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(4937525))
        End If
    End Sub
    Private Sub ShowFieldHelp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ctxtBrokName.KeyDown, ctxtBrokCode.KeyDown, ntxtCrossBrokApply.KeyDown, dtxtSubscCharge.KeyDown, chkCboEditFirmNo.KeyDown, dtxtMinBrok.KeyDown, dtxtFreeIntraDay.KeyDown, dtxtFreeDelivery.KeyDown, cboTurnSchType.KeyDown, cboTurnInterval.KeyDown, cboSubscInterval.KeyDown

        If e.KeyCode = Keys.F1 Then
            ' The help topic is chosen by the Tag of the control that raised the event, matched as
            ' text without regard to case. A Tag that matches no case shows no help. Every case
            ' opens the same file and differs only in the topic ID.
            Select Case sender.Tag
                Case A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(758003)
                    Help.ShowHelp(Me, Application.StartupPath + A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(809727), HelpNavigator.TopicId, A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(4937534))

                Case A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(4611625)
                    Help.ShowHelp(Me, Application.StartupPath + A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(809727), HelpNavigator.TopicId, A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(4937543))

                Case A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(4928069)
                    Help.ShowHelp(Me, Application.StartupPath + A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(809727), HelpNavigator.TopicId, A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(4937552))

                Case A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(4937561)
                    Help.ShowHelp(Me, Application.StartupPath + A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(809727), HelpNavigator.TopicId, A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(4937592))

                Case A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(4935284)
                    Help.ShowHelp(Me, Application.StartupPath + A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(809727), HelpNavigator.TopicId, A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(4937601))

                Case A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(4937610)
                    Help.ShowHelp(Me, Application.StartupPath + A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(809727), HelpNavigator.TopicId, A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(4937643))

                Case A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(4937652)
                    Help.ShowHelp(Me, Application.StartupPath + A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(809727), HelpNavigator.TopicId, A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(4937685))

                Case A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(4935071)
                    Help.ShowHelp(Me, Application.StartupPath + A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(809727), HelpNavigator.TopicId, A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(4937694))

                Case A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(4935000)
                    Help.ShowHelp(Me, Application.StartupPath + A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(809727), HelpNavigator.TopicId, A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(4937703))

                Case A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(4934971)
                    Help.ShowHelp(Me, Application.StartupPath + A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(809727), HelpNavigator.TopicId, A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(4937712))

                Case A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(4611650)
                    Help.ShowHelp(Me, Application.StartupPath + A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(809727), HelpNavigator.TopicId, A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(4937721))

                Case A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(4934911)
                    Help.ShowHelp(Me, Application.StartupPath + A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(809727), HelpNavigator.TopicId, A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(4931582))


            End Select

        End If

    End Sub
End Class
