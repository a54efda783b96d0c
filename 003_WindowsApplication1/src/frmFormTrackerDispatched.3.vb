' Case-insensitive string comparison for the whole file, so the Select Case on menu item names
' ignores letter case. Each loader calls the service's getFormTrackerDispatched with a numeric
' mode and a few string arguments, turns the returned XML into a DataTable through XmlToDataTable
' with gKey and gIV, and binds the result to a DevExpress grid or to the form's edit controls. The
' menu handler only raises events and leaves the handling of each screen to the form's
' subscribers. State is shared through form-level fields: dtSelectedCourier, dtCourierDetails, the
' blnDetailsLoaded flag, and the branch tables that GetBranchData must fill before
' LoadDispatchRecord reads them.
Option Compare Text

Imports CCMService.Entity
Imports System.ServiceModel

Partial Public Class frmFormTrackerDispatched
    ''' <summary>
    ''' Maps the clicked bar item's Name to the matching RaiseEvent; any exception from a subscriber
    ''' is caught here and passed to errorhandler.
    ''' </summary>
    Private Sub brmainmenu_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles brmainmenu.ItemClick
        Try
            ' An item whose name matches no Case falls through and nothing is raised.
            Select Case e.Item.Name
                Case "簿冊受取"
                    RaiseEvent open话緒冊受取()
                Case "変換済申請書仮配布"
                    RaiseEvent open変換申請書仮配布()
                Case "返送前申請書正式配布"
                    RaiseEvent open返送前申請書正式配布()
                Case "変換可能判定一覧"
                    RaiseEvent open変換可能判定一覧()
                Case "承認印イメージ"
                    RaiseEvent open承認印イメージ()
                Case "支払決議書必要枚数"
                    RaiseEvent open支払決議書必要枚数()
                Case "申請時点の法人情報"
                    RaiseEvent open申請時点の法人情報()
                Case "申請書取集"
                    RaiseEvent open申請書取集()
                Case "処理中KV管理表"
                    RaiseEvent open処理中KV管理表()
            End Select
        Catch ex As Exception
            errorhandler(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Fills the courier lookup editor from the master service (mode 1) through FillLookUpEdit; any
    ''' failure goes to errorhandler and the editor keeps its previous contents.
    ''' </summary>
    Private Sub FillCourier()
        Try
            Dim strXml As String = objMasterService.getcourier(gConString, 1, gLoginUser)
            Dim strResult As String = FillLookUpEdit(lecourieredit, strXml, gKey, gIV, gDataSetNames(0), Nothing, gLoginUser)
        Catch ex As Exception
            errorhandler(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Loads mode 1 of the dispatch service into dtSelectedCourier and configures the
    ''' selected-courier grid as read-only with fixed widths, hidden columns and checkbox editors.
    ''' </summary>
    Private Sub LoadSelectedCourier()
        Try
            GC.Collect()
            dtSelectedCourier = Nothing
            Dim strError As String = ""
            Dim strXml As String = objService.getFormTrackerDispatched(gConString, 1, "", "", "", "", gLoginUser)
            dtSelectedCourier = XmlToDataTable(strXml, gKey, gIV, gDataSetNames(0), strError, gLoginUser)
            ' The grid is not cleared beforehand, so an empty result leaves the previous
            ' DataSource bound; a Nothing table makes Rows.Count throw, and the Catch reports it.
            If dtSelectedCourier.Rows.Count > 0 Then
                grConSelectedCourier.DataSource = dtSelectedCourier.DefaultView
                With grvwSelectedCourier
                    .OptionsBehavior.Editable = False
                    .OptionsView.ColumnAutoWidth = True
                    .Columns("").Width = 40
                    .Columns("").Width = 65
                    .Columns("").Width = 180
                    .Columns("").Width = 120
                    .Columns("").Width = 90
                    .Columns("").Visible = False
                    .Columns("").Visible = True
                    .Columns("").Visible = False
                    .Columns("").Visible = False
                    .Columns("").Visible = False
                    .Columns("").Visible = False
                    .Columns("").Visible = False
                    .Columns("").Visible = False
                    ' Both of these columns show the shared repChkSelect checkbox repository item.
                    .Columns("").ColumnEdit = repChkSelect
                    .Columns("").ColumnEdit = repChkSelect
                End With
            End If
        Catch ex As Exception
            errorhandler(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Loads mode 2 for the given date into dtCourierDetails, rebuilding the details grid's columns
    ''' from scratch, then pads the grid with blank rows.
    ''' </summary>
    Private Sub LoadCourierDetails(dtDate As DateTime)
        Try
            GC.Collect()
            grConCourierDetails.DataSource = Nothing
            grvwcourierDetails.Columns.Clear()
            dtCourierDetails = Nothing
            Dim strError As String = ""
            ' blnDetailsLoaded is passed before it is set True at the end, so the first call sends
            ' False and every later successful call sends True.
            Dim strXml As String = objService.getFormTrackerDispatched(gConString, 2, "", "", CStr(blnDetailsLoaded), dtDate.ToString(""), gLoginUser)
            dtCourierDetails = XmlToDataTable(strXml, gKey, gIV, gDataSetNames(0), strError, gLoginUser)
            If dtCourierDetails.Rows.Count > 0 Then
                grConCourierDetails.DataSource = dtCourierDetails.DefaultView
                With grvwcourierDetails
                    .OptionsView.ColumnAutoWidth = True
                    .OptionsBehavior.Editable = False
                    .Columns("").Visible = True
                    .Columns("").Visible = False
                    .Columns("").Width = 75
                    .Columns("").Width = 50
                    .Columns("").Width = 150
                End With
                gcdetails.Text = ""
            End If
            ' Pads the grid up to 21 rows: with 5 data rows the loop runs from 5 to 20 and adds 16
            ' blank rows; with more than 20 rows nothing is added.
            Dim intRowCount As Integer = dtCourierDetails.Rows.Count
            For intRow As Integer = intRowCount To 20
                grvwcourierDetails.AddNewRow()
                ' Focus is reset to the first row after each added row, so the view does not stay
                ' on a new blank row.
                grvwcourierDetails.FocusedRowHandle = 0
            Next
            ' The flag is set only if no exception occurred above, so a failed load leaves it
            ' unchanged.
            blnDetailsLoaded = True
        Catch ex As Exception
            errorhandler(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Mode 3 with only an id rebinds the selected-courier grid to that result, styled through
    ''' SetGridStyle and made read-only.
    ''' </summary>
    Private Sub LoadCourierById(strId As String)
        Try
            GC.Collect()
            Dim dtResult As New DataTable
            dtResult = Nothing
            Dim strError As String = ""
            Dim strXml As String = ""
            strXml = objService.getFormTrackerDispatched(gConString, 3, strId, "", "", "", gLoginUser)
            dtResult = XmlToDataTable(strXml, gKey, gIV, gDataSetNames(0), strError, gLoginUser)
            ' A missing table leaves the grid untouched; an empty one does the same through the
            ' Count check.
            If dtResult Is Nothing Then Exit Sub
            If dtResult.Rows.Count > 0 Then
                grConSelectedCourier.DataSource = dtResult.DefaultView
                SetGridStyle(grvwSelectedCourier)
                grvwSelectedCourier.OptionsView.ColumnAutoWidth = True
                grvwSelectedCourier.OptionsBehavior.Editable = False
            End If
        Catch ex As Exception
            errorhandler(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Fills the entry fields from one dispatch record (mode 3 with id and sub-id), using only the
    ''' first returned row; an id of 0 does nothing.
    ''' </summary>
    Private Sub LoadDispatchRecord(intId As Integer, intSubId As Integer)
        Try
            GC.Collect()
            Dim dtRecord As DataTable
            Dim dtInfo As New DataTable
            Dim strXml As String = ""
            Dim strResultXml As String = ""
            Dim strError As String = ""
            If intId = 0 Then
                Exit Sub
            End If
            strXml = objService.getFormTrackerDispatched(gConString, 3, CStr(intId), CStr(intSubId), "", "", gLoginUser)
            dtRecord = XmlToDataTable(strXml, gKey, gIV, gDataSetNames(0), strError, gLoginUser)
            If dtRecord Is Nothing Then Exit Sub
            If dtRecord.Rows.Count = 0 Then Exit Sub
            ' CDate throws on a value that is not a date, and the Catch stops the remaining fields
            ' from being filled.
            dtRecgivDate.DateTime = CDate(dtRecord.AsEnumerable()(0)(""))
            strResultXml = objService.getInstitutionalClientMast(gConString, 23, "", Trim(dtRecord.AsEnumerable()(0)("").ToString()), "", "", "", "", "", "", "", "", "", gLoginUser)
            dtInfo = XmlToDataTable(strResultXml, gKey, gIV, gDataSetNames(0), strError, gLoginUser)
            ' This lookup result only gates the rest of the method: if it is Nothing the branch
            ' and later fields are left as they were.
            If dtInfo Is Nothing Then Exit Sub
            ctxtBranch.Text = Trim(dtRecord.AsEnumerable()(0)("").ToString())
            ' GetBranchData is expected to refresh dtClient and the three branch tables from
            ' ctxtBranch, so the text must be set first.
            GetBranchData()
            If dtClient Is Nothing Or dtBranchA Is Nothing Or dtBranchB Is Nothing Or dtBranchC Is Nothing Then Exit Sub
            ' The branch label comes from the first non-empty table, in the order A, then B, then
            ' C.
            If dtBranchA.Rows.Count > 0 Or dtBranchB.Rows.Count > 0 Or dtBranchC.Rows.Count > 0 Then
                If dtBranchA.Rows.Count > 0 Then
                    lblBranchName.Text = dtBranchA.Rows(0)("").ToString().Trim()
                ElseIf dtBranchB.Rows.Count > 0 Then
                    lblBranchName.Text = dtBranchB.Rows(0)("").ToString().Trim()
                ElseIf dtBranchC.Rows.Count > 0 Then
                    lblBranchName.Text = dtBranchC.Rows(0)("").ToString().Trim()
                End If
            End If
            ctxtOperator.Text = Trim(dtRecord.AsEnumerable()(0)("").ToString())
            ' Mode 6 resolves the courier for this record; if nothing comes back, the lookup
            ' editor keeps its current value.
            strResultXml = objService.getFormTrackerDispatched(gConString, 6, dtRecord.AsEnumerable()(0)("").ToString().Trim(), "", "", "", gLoginUser)
            dtInfo = XmlToDataTable(strResultXml, gKey, gIV, gDataSetNames(0), strError, gLoginUser)
            If dtInfo IsNot Nothing Then
                If dtInfo.Rows.Count > 0 Then
                    lecourieredit.EditValue = dtInfo.Rows(0)("").ToString()
                    lecourieredit.Text = dtInfo.Rows(0)("").ToString()
                End If
            End If
            ctxtrefcode.Text = Trim(dtRecord.AsEnumerable()(0)("").ToString())
            cmbIOFlag.Text = Trim(dtRecord.AsEnumerable()(0)("").ToString())
            ntxtQuantity.Text = Trim(dtRecord.AsEnumerable()(0)("").ToString())
            ctxtDocType.Text = ""
        Catch ex As Exception
            errorhandler(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Binds mode 7 of the dispatch service to the date grid as read-only, then pads it with blank
    ''' rows the same way as the details grid.
    ''' </summary>
    Private Sub LoadDateList()
        Try
            GC.Collect()
            Dim dtDates As New DataTable
            grConDate.DataSource = Nothing
            grvwDate.Columns.Clear()
            dtDates = Nothing
            Dim strError As String = ""
            Dim strXml As String = objService.getFormTrackerDispatched(gConString, 7, "", "", "", "", gLoginUser)
            dtDates = XmlToDataTable(strXml, gKey, gIV, gDataSetNames(0), strError, gLoginUser)
            If dtDates.Rows.Count > 0 Then
                grConDate.DataSource = dtDates.DefaultView
                grvwDate.OptionsView.ColumnAutoWidth = True
                grvwDate.OptionsBehavior.Editable = False
            End If
            Dim intRowCount As Integer = dtDates.Rows.Count
            ' Reaches 21 rows when fewer than 21 came back; for example, 0 rows gives 21 blank
            ' rows, unlike the details grid, focus is not moved.
            For intRow As Integer = intRowCount To 20
                grvwDate.AddNewRow()
            Next
        Catch ex As Exception
            errorhandler(ex, Me)
        End Try
    End Sub
End Class
