' Option Compare Text makes every = and <> string comparison here case-insensitive, including the
' toolbar item names and the two-character status codes. The code drives a record-maintenance
' form. One toolbar handler turns item clicks into the form's own events. The find handler opens a
' browse dialog and passes the chosen key to FillZoneData, which reads one row from Oracle into
' the controls. The clear and delete handlers share pcMode, dtDisplayData and the DNFillDisplay
' navigator; delete sends every field to a stored procedure and then reloads the first remaining
' row.
Option Compare Text

Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports Oracle.ManagedDataAccess.Client
Imports System.Reflection
Imports System.Text.RegularExpressions

Partial Public Class frmidbisourcebrmast
    Inherits XtraForm

    ''' <summary>
    ''' Despite its name, this handles every brMainMenu item click. It compares the clicked item's
    ''' Name with names fetched through LD_GetQueryMaster and re-raises the matching form event, so
    ''' the real work lives in the Handles Me.* methods. An item matching no name does nothing.
    ''' </summary>
    Private Sub btnFirst_Click(sender As Object, e As ItemClickEventArgs) Handles brMainMenu.ItemClick


        Try
            If e.Item.Name = LD_GetQueryMaster(1331807) Then
                RaiseEvent btnFirst_ItemClick()
            ElseIf e.Item.Name = LD_GetQueryMaster(71262) Then
                RaiseEvent btnPrev_ItemClick()
            ElseIf e.Item.Name = LD_GetQueryMaster(71280) Then
                RaiseEvent btnNext_ItemClick()
            ElseIf e.Item.Name = LD_GetQueryMaster(71298) Then
                RaiseEvent btnLast_ItemClick()
            ElseIf e.Item.Name = LD_GetQueryMaster(71289) Then
                RaiseEvent btnFind_ItemClick()
            ElseIf e.Item.Name = LD_GetQueryMaster(1280714) Then
                RaiseEvent btnnew_ItemClick()
            ElseIf e.Item.Name = LD_GetQueryMaster(1331825) Then
                RaiseEvent btnedit_ItemClick()
            ElseIf e.Item.Name = LD_GetQueryMaster(1331838) Then
                RaiseEvent btndelete_ItemClick()
            ElseIf e.Item.Name = LD_GetQueryMaster(1331814) Then
                RaiseEvent btnclear_ItemClick()
            End If
        Catch ex As Exception
            ' A pattern fetched through LD_GetQueryMaster is searched for in the stack trace. Only
            ' a match at an index above zero counts. The code then skips six characters past the
            ' match start and takes the first run of digits as the line number; otherwise 0 is
            ' reported.
            Dim intProcCallLineNo As Integer = 0
            If Regex.IsMatch(ex.StackTrace, LD_GetQueryMaster(68461)) Then
                If Val(Regex.Match(ex.StackTrace, LD_GetQueryMaster(68461)).Index) > 0 Then
                    intProcCallLineNo = Val(Regex.Match(ex.StackTrace.Substring(Regex.Match(ex.StackTrace, LD_GetQueryMaster(68461)).Index + 6), "\d+").Value)
                End If
            End If
            ' The message joins fetched text fragments with the exception message, the method name
            ' and the extracted line number. The dialog result is not used.
            Dim dlgResult = XtraMessageBox.Show(Me, LD_GetQueryMaster(67298) & ex.Message & LD_GetQueryMaster(1099061) & MethodBase.GetCurrentMethod().Name & LD_GetQueryMaster(67344) & intProcCallLineNo, LD_GetQueryMaster(3656295))
        Finally

        End Try
    End Sub

    ''' <summary>
    ''' Loads the record whose key is vcConcatValue into the form's controls. Because VB's = treats
    ''' Nothing as an empty string, a Nothing or empty key exits before any query runs.
    ''' </summary>
    Private Sub FillZoneData(ByVal vcConcatValue As String)
        Dim drZoneData As OracleDataReader
        Dim strDataTobeFetched As String
        Dim vcErrMsg As String
        Dim intProcCallLineNo As Integer
        Try
            strDataTobeFetched = ""
            If vcConcatValue = Nothing Then Exit Sub
            vcErrMsg = ""
            strDataTobeFetched = ""

            strDataTobeFetched = strDataTobeFetched + LD_GetQueryMaster(5045005)
            strDataTobeFetched = strDataTobeFetched + LD_GetQueryMaster(5045175)
            strDataTobeFetched = strDataTobeFetched + LD_GetQueryMaster(5045351)
            strDataTobeFetched = strDataTobeFetched + LD_GetQueryMaster(5045507)
            strDataTobeFetched = strDataTobeFetched + LD_GetQueryMaster(5045671)
            strDataTobeFetched = strDataTobeFetched + LD_GetQueryMaster(5045831)
            strDataTobeFetched = strDataTobeFetched + LD_GetQueryMaster(5046025)
            strDataTobeFetched = strDataTobeFetched + LD_GetQueryMaster(5046205)
            strDataTobeFetched = strDataTobeFetched + LD_GetQueryMaster(5046383)
            ' The key is trimmed and each single quote is doubled so it sits inside a SQL string
            ' literal; for example ab'c becomes ab''c.
            strDataTobeFetched = strDataTobeFetched & LD_GetQueryMaster(5046623) & vcConcatValue.Trim.Replace("'", "''") & LD_GetQueryMaster(14452)

            ' The reader is assigned before any status check, so the Finally block can close it
            ' whatever path follows.
            drZoneData = LD_DataReader(strDataTobeFetched, gc_strAppId, gc_strBrCode, intPkLanguageCode(0), vcErrMsg, Nothing, LD_GetQueryMaster(38878))


            ' The first two characters of vcErrMsg act as a status code. Any other code is shown
            ' without its prefix, and execution still goes on to the HasRows check. A status
            ' shorter than two characters makes Substring throw, which lands in the Catch block.
            If vcErrMsg.Trim.Substring(0, 2) <> LD_GetQueryMaster(2104) Then
                Dim result = XtraMessageBox.Show(vcErrMsg.Substring(2).Trim, LD_GetQueryMaster(1127371) & Text, MessageBoxButtons.OK)

            End If
            ' With no rows the reader is closed and the controls keep their previous values.
            If Not drZoneData.HasRows() Then drZoneData.Close() : Exit Sub

            ' Only the first row is read; any further rows are ignored.
            drZoneData.Read()
            ' Columns are looked up by fetched names. The name, region code and city code are
            ' assigned untrimmed, while the other fields are trimmed.
            ctxtSbrCode.Text = Trim(drZoneData(LD_GetQueryMaster(5046805)).ToString)
            ctxtSbrname.Text = (drZoneData(LD_GetQueryMaster(5046822)).ToString)
            leRegionCode.Text = (drZoneData(LD_GetQueryMaster(4977481)).ToString)
            leCityCode.Text = (drZoneData(LD_GetQueryMaster(4976461)).ToString)
            ctxtRegionName.Text = Trim(drZoneData(LD_GetQueryMaster(4993910)).ToString)
            ctxtCityName.Text = Trim((drZoneData(LD_GetQueryMaster(4993891)).ToString))

            ctxtAddress1.Text = Trim(drZoneData(LD_GetQueryMaster(4889842)).ToString)
            ctxtAddress2.Text = Trim(drZoneData(LD_GetQueryMaster(4889861)).ToString)
            ctxtAddress3.Text = Trim(drZoneData(LD_GetQueryMaster(4889880)).ToString)
            ctxtPinCode.Text = Trim(drZoneData(LD_GetQueryMaster(4889910)).ToString)
            leCityMast.Text = Trim(drZoneData(LD_GetQueryMaster(4889899)).ToString)
            leStateMast.Text = Trim(drZoneData(LD_GetQueryMaster(4889919)).ToString)
            ctxtCountry.Text = Trim(drZoneData(LD_GetQueryMaster(4981475)).ToString)
            ctxtPhonenumber.Text = Trim(drZoneData(LD_GetQueryMaster(4981492)).ToString)
            ctxtFaxnumber.Text = Trim(drZoneData(LD_GetQueryMaster(4981517)).ToString)
            ctxtContactPerson.Text = Trim(drZoneData(LD_GetQueryMaster(5007608)).ToString)
            drZoneData.Close()


        Catch exp As Exception
            If Regex.IsMatch(exp.StackTrace, LD_GetQueryMaster(68461)) Then
                If Val(Regex.Match(exp.StackTrace, LD_GetQueryMaster(68461)).Index) > 0 Then
                    intProcCallLineNo = Val(Regex.Match(exp.StackTrace.Substring(Regex.Match(exp.StackTrace, LD_GetQueryMaster(68461)).Index + 6), "\d+").Value)
                End If
            End If
            Dim result = XtraMessageBox.Show(Me, LD_GetQueryMaster(67298) & exp.Message & LD_GetQueryMaster(1099061) & MethodBase.GetCurrentMethod().Name & LD_GetQueryMaster(67344) & intProcCallLineNo, LD_GetQueryMaster(3656295))

        Finally
            ' This covers an exception thrown before the explicit Close. The IsClosed test skips
            ' readers already closed on the normal and no-rows paths, and the Nothing test covers
            ' an exit before the reader was assigned.
            If drZoneData IsNot Nothing AndAlso Not drZoneData.IsClosed Then drZoneData.Close()

        End Try
    End Sub

    ''' <summary>
    ''' The browse query is built from fetched fragments, and the caption, column widths and input
    ''' string come from the same source. FrmCommonBrowse is then shown modally.
    ''' </summary>
    Private Sub frmidbisourcebrmast_btnFind_ItemClick() Handles Me.btnFind_ItemClick

        Dim wfBrowse As New FrmCommonBrowse
        Dim result As DialogResult
        Dim strBindquery As String
        strBindquery = ""
        strBindquery = strBindquery & LD_GetQueryMaster(5046839)
        strBindquery = strBindquery & LD_GetQueryMaster(5047041)
        strBindquery = strBindquery & LD_GetQueryMaster(5047221)
        strBindquery = strBindquery & LD_GetQueryMaster(5047393)
        strBindquery = strBindquery & LD_GetQueryMaster(5047559)
        strBindquery = strBindquery & LD_GetQueryMaster(5047771)
        strBindquery = strBindquery & LD_GetQueryMaster(5047953)
        strBindquery = strBindquery & LD_GetQueryMaster(5044934)
        With wfBrowse
            .pcBrowFormCap = LD_GetQueryMaster(5048133)
            .pcColWidth = LD_GetQueryMaster(5048218)


            .pcBrowQuery = strBindquery
            .pcBrowseInputString = LD_GetQueryMaster(5048321)
            result = .ShowDialog(Me)
            ' Only pcBrowRetString decides what happens next; an empty return leaves the form
            ' untouched.
            If .pcBrowRetString = String.Empty Then Exit Sub
            FillZoneData(wfBrowse.pcBrowRetString)
            ' The navigator is moved to the dialog's reported position only after the controls are
            ' filled.
            DNFillDisplay.Position = .pnNetPosition
        End With
    End Sub

    ''' <summary>
    ''' LD_ClearControls empties the form and pcMode switches to a new mode. Editing is enabled and
    ''' the toolbar is set to a fetched state.
    ''' </summary>
    Private Sub frmidbisourcebrmast_btnclear_ItemClick() Handles Me.btnclear_ItemClick

        LD_ClearControls(Me)
        pcMode = LD_GetQueryMaster(135876)
        LD_EnableChange(Me, True)
        LD_EnableDisableToolBar(brMainMenu, LD_GetQueryMaster(1884))
        ' Items are late-bound through CallByName. An item whose fetched-name property equals
        ' either the last-event or find-event name from the click router has another property set
        ' to False.
        For Each brItem In brMainMenu.Items
            If CallByName(brItem, LD_GetQueryMaster(71271), CallType.Get) = LD_GetQueryMaster(71298) Or CallByName(brItem, LD_GetQueryMaster(71271), CallType.Get) = LD_GetQueryMaster(71289) Then
                CallByName(brItem, LD_GetQueryMaster(67266), CallType.Let, False)
            End If
        Next

        ' The navigator and both looked-up name boxes are disabled in this mode. The key box is
        ' emptied and focused for fresh input.
        DNFillDisplay.Enabled = False
        ctxtRegionName.Enabled = False
        ctxtCityName.Enabled = False
        ctxtSbrCode.Text = ""
        ctxtSbrCode.Focus()
    End Sub

    ''' <summary>
    ''' With an empty dtDisplayData only a message is shown. Otherwise nothing happens unless the
    ''' user answers Yes.
    ''' </summary>
    Private Sub frmidbisourcebrmast_btndelete_ItemClick() Handles Me.btndelete_ItemClick
        If dtDisplayData.Rows.Count = 0 Then
            Dim result = XtraMessageBox.Show(LD_GetQueryMaster(5048338), LD_GetQueryMaster(1127371) & Text, MessageBoxButtons.OK)
        Else
            If XtraMessageBox.Show(LD_GetQueryMaster(1895483), LD_GetQueryMaster(1127371) & Text, MessageBoxButtons.YesNo) = DialogResult.Yes Then
                ' pcMode must be set first because it is sent as a procedure parameter and is
                ' tested again after the refresh.
                pcMode = LD_GetQueryMaster(68899)
                ' The wait form is shown only for the duration of the procedure call and is hidden
                ' before the result is checked.
                WaitForm.Instance(LD_GetQueryMaster(1332259), Me) = True
                ' Each parameter is a fetched prefix joined to a trimmed control value. The list
                ' order is the order passed to LD_ExecuteProcedure.
                Dim alParams As New ArrayList
                Dim strResult As String
                Dim strResultParts() As String
                With alParams
                    .Add(LD_GetQueryMaster(68702))
                    .Add(LD_GetQueryMaster(752308) & pcMode)
                    .Add(LD_GetQueryMaster(5048413) & ctxtSbrCode.Text.Trim)
                    .Add(LD_GetQueryMaster(5048442) & ctxtSbrname.Text.Trim)
                    .Add(LD_GetQueryMaster(4985996) & leRegionCode.Text.Trim)
                    .Add(LD_GetQueryMaster(135939) & ctxtAddress1.Text.Trim)
                    .Add(LD_GetQueryMaster(135970) & ctxtAddress2.Text.Trim)
                    .Add(LD_GetQueryMaster(136001) & ctxtAddress3.Text.Trim)
                    .Add(LD_GetQueryMaster(136032) & leCityMast.Text.Trim)
                    .Add(LD_GetQueryMaster(748399) & leStateMast.Text.Trim)
                    .Add(LD_GetQueryMaster(748424) & ctxtPinCode.Text.Trim)
                    .Add(LD_GetQueryMaster(748370) & ctxtCountry.Text.Trim)
                    .Add(LD_GetQueryMaster(4986070) & ctxtPhonenumber.Text.Trim)
                    .Add(LD_GetQueryMaster(4986107) & ctxtFaxnumber.Text.Trim)
                    .Add(LD_GetQueryMaster(4986247) & ctxtContactPerson.Text.Trim)
                    .Add(LD_GetQueryMaster(4986288) & leCityCode.Text.Trim)
                End With
                strResult = CStr(LD_ExecuteProcedure(LD_GetQueryMaster(5048471), alParams, gc_strAppId, gc_strBrCode, intPkLanguageCode(0), 1))
                WaitForm.Instance(LD_GetQueryMaster(1213146), Nothing) = False
                ' The result is split on a fetched separator, with case-insensitive matching.
                strResultParts = Split(strResult, LD_GetQueryMaster(742841), -1, CompareMethod.Text)
                ' The same success code as in FillZoneData is checked. On failure the first part
                ' is shown without its two-character prefix, and the form and pcMode stay as they
                ' were.
                If strResult.Substring(0, 2) <> LD_GetQueryMaster(2104) Then
                    XtraMessageBox.Show(strResultParts(0).Substring(2), LD_GetQueryMaster(1127371) & Text, MessageBoxButtons.OK)
                    Exit Sub
                End If
                ' After a refresh, pcMode is compared with the value set before the call to pick
                ' the confirmation message. The toolbar is reset and the controls are cleared and
                ' locked.
                RefreshDisplayData()
                If pcMode = LD_GetQueryMaster(68899) Then
                    Dim result = XtraMessageBox.Show(LD_GetQueryMaster(1923654), LD_GetQueryMaster(1127371) & Text, MessageBoxButtons.OK)
                End If
                LD_EnableDisableToolBar(brMainMenu, LD_GetQueryMaster(71280))
                LD_ClearControls(Me)
                LD_EnableChange(Me, False)
                ' If rows remain, the first column of the first row is used as the key to reload,
                ' and the navigator is re-enabled. Otherwise the form stays blank and the
                ' navigator keeps its current state.
                If dtDisplayData.Rows.Count > 0 Then
                    FillZoneData(dtDisplayData.Rows(0)(0).ToString)
                    DNFillDisplay.Enabled = True
                End If
            End If
        End If
    End Sub

End Class
