' Shows a lookup grid, lets the user pick one row, and hands the choice back through public
' fields. Before showing the form, the caller sets pcBrowseoption, pcBrowFormCap, pcBrowQuery,
' pcColWidth, pcBrowseInputString and mbmultivalue. Load fetches rows only for the "NonNriclient"
' option; for other options, the letter buttons or All queue a query in pcBrowQueryTemp, and
' ApplyFilter runs it and rebuilds the grid. Enter, double-click or Confirm write the selected
' values into pcBrowRetString, pcBrowRetStringifsc, pcBrowRetStringBank and pnNetPosition, then
' close the form. FrmMain is disabled from Shown until FormClosed, and Option Compare Text makes
' every Select Case and "=" string test here case-insensitive.
Option Compare Text
Imports TORVEDOR
Imports DevExpress.Data
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Public Class FrmCommonBrowse_new
    ''' <summary>
    ''' Base query text. A letter button appends " like 'X%'" to it, so it must end with the
    ''' expression being compared. Its "order by" tail is cut off permanently by the first letter or
    ''' All click. In ORACLE mode it is held encrypted.
    ''' </summary>
    Public pcBrowQuery As String
    ''' <summary>
    ''' Pending query. Non-empty means a fetch is queued. CmdQuery and CmdAll act only while it is
    ''' empty, ApplyFilter empties it after fetching, and Cancel empties it directly.
    ''' </summary>
    Private pcBrowQueryTemp As String
    ''' <summary>
    ''' Main output. Each confirmation overwrites it with the selected value, or with several values
    ''' joined when mbmultivalue is set.
    ''' </summary>
    Public pcBrowRetString As String
    ''' <summary>
    ''' Extra output. It is filled only for the "Script List" caption in multi-value mode and is set
    ''' to "" on every other confirmation.
    ''' </summary>
    Public pcBrowRetStringifsc As String
    ''' <summary>
    ''' Extra output paired with pcBrowRetStringifsc and filled under the same rule.
    ''' </summary>
    Public pcBrowRetStringBank As String
    ''' <summary>
    ''' Caption shown on the form. The same text also decides which columns are hidden and how
    ''' multi-value results are joined, so a caller must use the exact caption strings matched
    ''' below.
    ''' </summary>
    Public pcBrowFormCap As String
    ''' <summary>
    ''' Field name whose cell is returned when pcBrowseoption is "NonNriclient"; every other option
    ''' returns column 0.
    ''' </summary>
    Public pcBrowseInputString As String
    ''' <summary>
    ''' Comma-separated pixel widths applied to the grid columns in order, for example "80,200".
    ''' Empty means each column gets its best-fit width instead.
    ''' </summary>
    Public pcColWidth As String
    ''' <summary>
    ''' Receives the binding position of the confirmed row, stored as text.
    ''' </summary>
    Public pnNetPosition As String
    ''' <summary>
    ''' When True, a confirmation returns several joined columns. It is reset to False after every
    ''' confirmation, so the caller must set it again before each use.
    ''' </summary>
    Public mbmultivalue As Boolean
    ''' <summary>
    ''' Chooses both the data source and the list of visible columns.
    ''' </summary>
    Public pcBrowseoption As String

    Dim lo_comm As New clsClientMaster
    ''' <summary>
    ''' Holds the last fetched result. It starts as an empty table, so options other than
    ''' "NonNriclient" open with an empty grid.
    ''' </summary>
    Dim global_Datatable As New DataTable
    ''' <summary>
    ''' Passed unchanged to gFetchBrowseData on every fetch.
    ''' </summary>
    Dim mcFilter As String = ""
    ''' <summary>
    ''' cmup_ccmCaptions also runs at the end of Load and of ApplyFilter.
    ''' </summary>
    Private Sub FrmCommonBrowse_new_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Call cmup_ccmCaptions()
    End Sub
    Private Sub FrmCommonBrowse_new_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Try
            ' Escape closes the form without touching the return fields. KeyPreview set in Load
            ' lets the form see the key before the grid does.
            If e.KeyCode = Keys.Escape Then
                Me.Close()
            End If
        Catch ex As Exception
            Call GlobalErrorHandler(ex, Me)
        End Try
    End Sub
    Private Sub FrmCommonBrowse_new_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Created outside the Try so that every exit path, including the Catch, can dispose it.
        Dim w As New WaitDialogForm("Common Browse", "Pleas Wait........Loading" + pcBrowFormCap)
        Try
            ' The form stays hidden while the grid is configured and is made visible only once the
            ' grid is ready, or earlier if no table came back.
            Me.Visible = False
            Me.KeyPreview = True
            Me.Text = "ALL"
            Dim nLength As Integer = 0
            Dim lccliRowsJoin As String = ""
            ' Only "NonNriclient" fetches at load. Every other option leaves the empty table in
            ' place, so the row-count test below fails and the form opens blank until a letter or
            ' All is clicked.
            Select Case pcBrowseoption
                Case "NonNriclient"
                    lccliRowsJoin = lo_comm.getclientbasicdetails(gUserName, 3, "", 0, gCustumDBOption)
                    global_Datatable = gFetchDatain_Datatable(lccliRowsJoin, gCustumDBOption)
                Case Else

            End Select
            If global_Datatable Is Nothing Then
                w.Dispose()
                Me.Visible = True
                Exit Sub
            End If
            If global_Datatable.Rows.Count > 0 Then
                ' Binding to the DefaultView lets the grid's filtering and sorting work on a view
                ' over global_Datatable.
                grconBrowse.DataSource = global_Datatable.DefaultView
                ' -999997 is the DevExpress auto-filter row handle, so focus starts in the filter
                ' row. Because that handle is negative, Enter and Confirm do nothing until the
                ' user moves onto a data row.
                grVwBrowse.FocusedRowHandle = -999997
                Dim colshow As String = ""
                ' Builds a comma-separated list of field names for the chosen option. An empty
                ' list skips the GridViewShowColumns call.
                Select Case pcBrowseoption
                    Case "NonNriclient"
                        colshow = "ccliname,ccliid,dcliebdate,ccomname,ncliagcode"
                    Case "NriUsersClient"
                        colshow = "ccliname,ccliid,ccodn,ccman,ccwcode,ccwname,ccbcode,ccbname,cveunam,ccliuser,dentdtft,cpasst"
                    Case "CLIENTPOSITIONLIST"
                        colshow = "cclitype,ccliid,ccliname,nclinotrd,nclinett,nclinetc,nclinetp,nclifobnetqty,nclicpnon,nclicpqty,nclipnon,nclipqty"
                    Case "PRODTYPELIST"
                        colshow = "ccddcd,ccddnm"
                    Case "COMMONCODELIST"
                        colshow = "ccolcd,ccold1"
                    Case "ABCLISTALL"
                        colshow += ","
                        colshow += "ccliid,"
                        colshow += "ccliname,"
                        colshow += "ccuscat,"
                        colshow += "ccuscatname"
                    Case "NEWABCLIST"
                        colshow += ","
                        colshow += "ccliid,"""
                        colshow += "ccliname"""
                    Case "PRODCODELIST"
                        colshow = "ccpdcd,ccpdnm"
                    Case "EXMCODELIST"
                        colshow = "ccdecd,ccdenm"
                    Case "SELECTALL"
                        colshow = ""
                    Case "UPDATEALL"
                        colshow = "ccliuser,ccopash"
                    Case "UPDATEALL2"
                        colshow = "ccliuser,ccopash,ccliid"
                    Case "ADDTRANS"
                        colshow = "ccliid,ccliname,dmaturity,ncliqty,ccoamt,ccboid,ccsbid,ccmobno,ccemail"
                    Case "UPDATETRANS"
                        colshow = "ccliid,ccliname,dmaturity,ncliintr,nclitqty,ccoamt,ccboid,ccsbid,ccmobno,ccemail"
                    Case "UPDATECMOD"
                        colshow = "ccliid,ccliname,dmaturity,ncliintr,nclitqty,ccsbid,ccboid,ccmobno,ccemail"
                    Case "DOCUMENTS"
                        colshow = "nCliDocs,"""",ccliid,ccliname,cdocidproof,cdocadproof,cgocidproof,cgocadproof,cgocidsno,cimid,cbrid"
                    Case "UPDATEBIRTHDATE"
                        colshow = "ccliname,ccliid,dcliebdate,ccomname,ncliagcode"
                    Case "UPDATETELNO"
                        colshow = "ccliname,ccliid,ccliid,ccliadd1,ccliadd2,ccliadd3,ccitnam,ncliintr,nclitqty"
                    Case "UPDATECLIENTAGENT"
                        colshow = "ccliname,ccliid,dcliebdate,ccomname,ncliagcode"
                    Case "WIPSCREENFORGN"
                        colshow = "ccworcd,ccworcd"
                    Case "BRANCHLIST"
                        colshow = "ccbcode,ccbname"
                    Case Else

                End Select
                ' Runs only when the option produced a column list.
                If colshow <> String.Empty Then
                    Dim oRet As Object = GridViewShowColumns(grVwBrowse, colshow)
                End If
                Dim nTotalConWidth As Integer = grVwBrowse.Columns.[Select](Function(col) col.Width).Sum()
                If Me.Text = "ALL" Then
                    Me.Width = nLength - 100
                Else
                End If
                If Me.Text = "" Then Me.Text = pcBrowFormCap

                ' Columns are hidden by index, so this depends on the query's column order. The
                ' "Code List" caption needs at least ten columns, because column 9 is hidden here
                ' and columns 7 and 8 are read again when a row is confirmed.
                If pcBrowFormCap = "Code List" Then
                    grVwBrowse.Columns(0).Visible = False
                    grVwBrowse.Columns(1).Visible = False
                    grVwBrowse.Columns(2).Visible = False
                    grVwBrowse.Columns(9).Visible = False
                ElseIf pcBrowFormCap = "Sub-Branch List" Then
                    grVwBrowse.Columns(0).Visible = False
                    grVwBrowse.Columns(1).Visible = False
                    grVwBrowse.Columns(2).Visible = False
                    grVwBrowse.Columns(3).Visible = False
                End If
                Select Case Me.Text
                    Case "NONDP-Client Master List", "BSE Non-Client List", "BSE Client List"
                        Me.Width = nLength - 100
                    Case Else
                End Select
                Call GridViewEnableAutoFilter(grVwBrowse)
                If grVwBrowse.Columns.Count > 0 Then
                    ' Count summary under the first column. With 1234 rows it shows "1234"; the
                    ' second column's "{0:N0}" format shows the same count with digit grouping.
                    grVwBrowse.Columns(0).SummaryItem.SummaryType = DevExpress.Data.SummaryItemType.Count
                    grVwBrowse.Columns(0).SummaryItem.DisplayFormat = "{0}"
                End If
                If grVwBrowse.Columns.Count > 1 Then
                    grVwBrowse.Columns(1).SummaryItem.SummaryType = DevExpress.Data.SummaryItemType.Count
                    grVwBrowse.Columns(1).SummaryItem.DisplayFormat = "{0:N0}"
                End If
                ' The caption is always replaced with pcBrowFormCap here, whatever text the form
                ' had before.
                Me.Text = pcBrowFormCap

                ' With no width list, every column gets its best-fit width. Otherwise auto width
                ' is turned off so the given widths are not stretched, and each listed column also
                ' gets a smaller font. For "80,200", columns 0 and 1 become 80 and 200 pixels wide
                ' and the rest keep their width. A non-numeric entry makes Convert.ToInt32 throw,
                ' which lands in the Catch.
                If pcColWidth = String.Empty Then
                    For i As Integer = 0 To grVwBrowse.Columns.Count - 1
                        grVwBrowse.Columns(i).Width = grVwBrowse.CalcColumnBestWidth(grVwBrowse.Columns(i))
                    Next
                Else
                    grVwBrowse.OptionsView.ColumnAutoWidth = False
                    Dim arrWidthList = pcColWidth.Split(",")
                    For i As Integer = 0 To arrWidthList.Count() - 1
                        grVwBrowse.Columns(i).Width = Convert.ToInt32(arrWidthList(i))
                        grVwBrowse.Columns(i).AppearanceCell.Font = New Font("Calibri", 7.8, FontStyle.Regular)
                    Next
                End If
            End If
            w.Dispose()
            Call cmup_ccmCaptions()
            Me.Visible = True
        Catch ex As Exception
            ' Closing here raises FormClosed, which re-enables FrmMain before the error is
            ' reported.
            w.Dispose()
            Me.Close()
            Call GlobalErrorHandler(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Double-click follows the same path as Confirm.
    ''' </summary>
    Private Sub grVwBrowse_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles grVwBrowse.DoubleClick
        Call ConfirmSelection()
    End Sub
    Private Sub FrmCommonBrowse_new_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize

    End Sub
    Private Sub grVwBrowse_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles grVwBrowse.KeyDown
        ' Negative handles, such as the auto-filter row or group rows, are ignored, so Enter does
        ' nothing there.
        If grVwBrowse.FocusedRowHandle < 0 Then
            Exit Sub
        End If
        Try
            If e.KeyCode = Keys.Enter Then
                Dim pcRetArray() As String = Split(pcBrowRetString, "@")
                Dim strBrowRetString As String = ""
                Dim strBrowRetStringifsc As String = ""
                Dim strBrowRetStringBank As String = ""
                ' Starts with the single value. The multi-value branch below replaces it when
                ' mbmultivalue is set.
                Select Case pcBrowseoption
                    Case "NonNriclient"
                        strBrowRetString &= grVwBrowse.GetRowCellValue(grVwBrowse.FocusedRowHandle, grVwBrowse.Columns(pcBrowseInputString))
                    Case Else
                        strBrowRetString &= grVwBrowse.GetRowCellValue(grVwBrowse.FocusedRowHandle, grVwBrowse.Columns(0))
                End Select

                ' Join format depends on the caption. For "ABC List" with cells 101, Smith and
                ' Retail the result is "101|Smith|Retail". For "Script List" the three cells go to
                ' three separate fields instead.
                If mbmultivalue = True Then
                    Select Case pcBrowFormCap
                        ' Same list as ConfirmSelection, so Enter, Confirm and double-click
                        ' return three values for these captions.
                        Case "ABC List", "ClientCusCat Master", "Booking Branch Master", "Remote_Mast", "Exception Master"
                            strBrowRetString = grVwBrowse.GetRowCellValue(grVwBrowse.FocusedRowHandle, grVwBrowse.Columns(0)) & "|" & grVwBrowse.GetRowCellValue(grVwBrowse.FocusedRowHandle, grVwBrowse.Columns(1)) & "|" & grVwBrowse.GetRowCellValue(grVwBrowse.FocusedRowHandle, grVwBrowse.Columns(2))
                        Case "Code List"
                            strBrowRetString = grVwBrowse.GetRowCellValue(grVwBrowse.FocusedRowHandle, grVwBrowse.Columns(0)) & "*" & grVwBrowse.GetRowCellValue(grVwBrowse.FocusedRowHandle, grVwBrowse.Columns(1)) & "*" & grVwBrowse.GetRowCellValue(grVwBrowse.FocusedRowHandle, grVwBrowse.Columns(2)) & "*" & grVwBrowse.GetRowCellValue(grVwBrowse.FocusedRowHandle, grVwBrowse.Columns(8)) & "*" & grVwBrowse.GetRowCellValue(grVwBrowse.FocusedRowHandle, grVwBrowse.Columns(7))
                        Case "Sub-Branch List"
                            strBrowRetString = grVwBrowse.GetRowCellValue(grVwBrowse.FocusedRowHandle, grVwBrowse.Columns(0)) & "*" & grVwBrowse.GetRowCellValue(grVwBrowse.FocusedRowHandle, grVwBrowse.Columns(1)) & "*" & grVwBrowse.GetRowCellValue(grVwBrowse.FocusedRowHandle, grVwBrowse.Columns(2))
                        Case "Commodity Scripts"
                            strBrowRetString = grVwBrowse.GetRowCellValue(grVwBrowse.FocusedRowHandle, grVwBrowse.Columns(0)) & "|" & grVwBrowse.GetRowCellValue(grVwBrowse.FocusedRowHandle, grVwBrowse.Columns(1)) & "|" & grVwBrowse.GetRowCellValue(grVwBrowse.FocusedRowHandle, grVwBrowse.Columns(2)) & "|" & grVwBrowse.GetRowCellValue(grVwBrowse.FocusedRowHandle, grVwBrowse.Columns(3))
                        Case "Script List"
                            strBrowRetString = grVwBrowse.GetRowCellValue(grVwBrowse.FocusedRowHandle, grVwBrowse.Columns(0))
                            strBrowRetStringifsc = grVwBrowse.GetRowCellValue(grVwBrowse.FocusedRowHandle, grVwBrowse.Columns(2))
                            strBrowRetStringBank = grVwBrowse.GetRowCellValue(grVwBrowse.FocusedRowHandle, grVwBrowse.Columns(1))
                        Case Else
                            strBrowRetString = grVwBrowse.GetRowCellValue(grVwBrowse.FocusedRowHandle, grVwBrowse.Columns(0)) & "|" & grVwBrowse.GetRowCellValue(grVwBrowse.FocusedRowHandle, grVwBrowse.Columns(1))
                    End Select
                End If
                ' Resetting here means a later confirmation returns a single value unless the
                ' caller sets the flag again.
                mbmultivalue = False
                pcBrowRetString = strBrowRetString
                pcBrowRetStringifsc = strBrowRetStringifsc
                pcBrowRetStringBank = strBrowRetStringBank
                ' Position comes from the form's BindingContext for the grid's data source and
                ' member, converted to text for the String field.
                pnNetPosition = Me.BindingContext(grVwBrowse.GridControl.DataSource, grVwBrowse.GridControl.DataMember).Position
                ' Closing raises FormClosed, which re-enables FrmMain.
                Me.Close()
            End If
        Catch ex As Exception
            Call GlobalErrorHandler(ex, Me)
            Me.Close()
        End Try
    End Sub
    Private Sub FrmCommonBrowse_new_Shown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        ' Disabling FrmMain while the form is shown makes it behave like a modal dialog;
        ' FormClosed undoes this.
        EnableMainform(False)
    End Sub
    Private Sub FrmCommonBrowse_new_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        EnableMainform(True)
    End Sub
    Private Sub EnableMainform(ByVal blnval As Boolean)
        ' Requires an open form named "FrmMain". If none is open, Item returns Nothing and setting
        ' Enabled throws.
        Dim _FrmA As Form = My.Application.OpenForms.Item("FrmMain")
        _FrmA.Enabled = blnval
    End Sub
    Private Sub FrmCommonBrowse_new_Activated(sender As System.Object, e As System.EventArgs)

    End Sub
    Private Sub CmdAll_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmdAll.Click
        ' Runs only when no query is pending. It drops a lowercase "order by" tail, found by
        ' case-sensitive IndexOf, and queues the rest unchanged, so all rows are loaded. For
        ' example, "select a from t order by a" becomes "select a from t ".
        If pcBrowQueryTemp = "" Then
            Dim vchlne As String = ""
            Dim d1 As Integer = pcBrowQuery.IndexOf("order by")
            If Not d1 = -1 Then
                vchlne = pcBrowQuery.Substring(d1)
                pcBrowQuery = pcBrowQuery.Replace(vchlne, "")
            End If
            pcBrowQueryTemp = pcBrowQuery
            Call ApplyFilter()
        End If
    End Sub
    Private Sub CmdLetter_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmdL.Click, CmdM.Click, CmdJ.Click, CmdH.Click, CmdK.Click, CmdE.Click, CmdF.Click, CmdG.Click, CmdI.Click, CmdC.Click, CmdD.Click, CmdA.Click, CmdB.Click, CmdZ.Click, CmdX.Click, CmdV.Click, CmdY.Click, CmdS.Click, CmdT.Click, CmdU.Click, CmdW.Click, CmdQ.Click, CmdR.Click, CmdO.Click, CmdP.Click, CmdN.Click
        ' Each of the 26 letter buttons carries its letter in Tag, and that letter becomes the
        ' prefix in CmdQuery.
        Call CmdQuery(CStr(sender.Tag))
    End Sub
    Private Sub CmdRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdRefresh.Click
        ' Re-runs only a pending query. ApplyFilter clears pcBrowQueryTemp after its fetch, so
        ' Refresh after a completed fetch does nothing.
        If pcBrowQueryTemp <> "" Then
            Call ApplyFilter()
        End If
    End Sub

    Private Sub CmdQuery(ByVal Tm As System.String)
        Dim vchlne, vchlne1 As String
        Dim ardata() As String
        Dim d1 As Integer
        Try
            ' A query is built only when none is pending, so a second letter click before a fetch
            ' finishes is ignored.
            If pcBrowQueryTemp = "" Then
                vchlne = ""
                vchlne1 = ""
                ' Same order-by removal as CmdAll. The removed tail is never added back, so later
                ' fetches carry no ordering.
                d1 = pcBrowQuery.IndexOf("order by")
                If Not d1 = -1 Then
                    vchlne = pcBrowQuery.Substring(d1)
                    pcBrowQuery = pcBrowQuery.Replace(vchlne, "")
                End If
                If gCustumDBOption = "ORACLE" Then
                    vchlne1 = CCMService.Common.CommonCryptoEngine.DecryptSql(pcBrowQuery, "<SQL_CRYPTO_KEY>")
                    ardata = Split(vchlne1, "/*")
                    vchlne1 = ardata(0)
                Else
                    vchlne1 = pcBrowQuery
                End If
                ' With a decrypted base of "select code,name from t where name" and Tag "A", the
                ' result is "... where name like 'A%'". Single quotes are doubled, so O'B becomes
                ' 'O''B%'.
                vchlne1 = vchlne1 & " like '" & Replace(Tm, "'", "''") & "%'"
                If gCustumDBOption = "ORACLE" Then
                    gvn_tempsql = CStr(Rnd())
                    pcBrowQuery &= "/*" & gvn_tempsql
                    ' Re-encrypted so that, in ORACLE mode, ApplyFilter passes encrypted text to
                    ' gFetchBrowseData, the same form the base query is stored in.
                    vchlne1 = CCMService.Common.CommonCryptoEngine.EncryptSql(vchlne1, "<SQL_CRYPTO_KEY>")
                End If
                pcBrowQueryTemp = vchlne1
                Call ApplyFilter()
            End If
        Catch ex As Exception
            ' Unlike the other handlers, this one closes the form before reporting the error.
            Me.Close()
            Call GlobalErrorHandler(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Reloads the grid from the pending query and repeats Load's grid setup, except that the form
    ''' is not hidden while it runs.
    ''' </summary>
    Private Sub ApplyFilter()
        Dim w As New WaitDialogForm("Common Browse", "Pleas Wait........Loading" + pcBrowFormCap)
        Try
            Dim lccliRowsJoin As String = ""
            Me.KeyPreview = True
            Dim nLength As Integer = 0
            Select Case pcBrowseoption
                Case "NonNriclient"
                    lccliRowsJoin = lo_comm.getclientbasicdetails(gUserName, 3, "", 0, gCustumDBOption)
                    global_Datatable = gFetchDatain_Datatable(lccliRowsJoin, gCustumDBOption)
                Case Else
                    ' The queued query is consumed here and pcBrowQueryTemp is cleared, so Refresh
                    ' and the next letter click see no pending query.
                    global_Datatable = gFetchBrowseData(pcBrowQueryTemp, gLoginUser, gPassword, gServerName(0), mcFilter, gCustumDBOption)
                    pcBrowQueryTemp = ""
                    ' A zero-row result unbinds the grid so earlier rows do not stay on screen.
                    ' The setup block below is then skipped.
                    If global_Datatable.Rows.Count = 0 Then grconBrowse.DataSource = Nothing
            End Select
            If global_Datatable Is Nothing Then
                w.Dispose()
                Exit Sub
            End If
            If global_Datatable.Rows.Count > 0 Then
                grconBrowse.DataSource = global_Datatable.DefaultView
                grVwBrowse.FocusedRowHandle = -999997
                Dim colshow As String = ""
                Select Case pcBrowseoption
                    Case "NonNriclient"
                        colshow = "ccliname,ccliid,dcliebdate,ccomname,ncliagcode"
                    Case "NriUsersClient"
                        colshow = "ccliname,ccliid,ccodn,ccman,ccwcode,ccwname,ccbcode,ccbname,cveunam,ccliuser,dentdtft,cpasst"
                    Case "CLIENTPOSITIONLIST"
                        colshow = "cclitype,ccliid,ccliname,nclinotrd,nclinett,nclinetc,nclinetp,nclifobnetqty,nclicpnon,nclicpqty,nclipnon,nclipqty"
                    Case "PRODTYPELIST"
                        colshow = "ccddcd,ccddnm"
                    Case "COMMONCODELIST"
                        colshow = "ccolcd,ccold1"
                    Case "ABCLISTALL"
                        colshow += ","
                        colshow += "ccliid,"
                        colshow += "ccliname,"
                        colshow += "ccuscat,"
                        colshow += "ccuscatname"
                    Case "NEWABCLIST"
                        colshow += ","
                        colshow += "ccliid,"""
                        colshow += "ccliname"""
                    Case "PRODCODELIST"
                        colshow = "ccpdcd,ccpdnm"
                    Case "EXMCODELIST"
                        colshow = "ccdecd,ccdenm"
                    Case "SELECTALL"
                        colshow = ""
                    Case "UPDATEALL"
                        colshow = "ccliuser,ccopash"
                    Case "UPDATEALL2"
                        colshow = "ccliuser,ccopash,ccliid"
                    Case "ADDTRANS"
                        colshow = "ccliid,ccliname,dmaturity,ncliqty,ccoamt,ccboid,ccsbid,ccmobno,ccemail"
                    Case "UPDATETRANS"
                        colshow = "ccliid,ccliname,dmaturity,ncliintr,nclitqty,ccoamt,ccboid,ccsbid,ccmobno,ccemail"
                    Case "UPDATECMOD"
                        colshow = "ccliid,ccliname,dmaturity,ncliintr,nclitqty,ccsbid,ccboid,ccmobno,ccemail"
                    Case "DOCUMENTS"
                        colshow = "nCliDocs,"""",ccliid,ccliname,cdocidproof,cdocadproof,cgocidproof,cgocadproof,cgocidsno,cimid,cbrid"
                    Case "UPDATEBIRTHDATE"
                        colshow = "ccliname,ccliid,dcliebdate,ccomname,ncliagcode"
                    Case "UPDATETELNO"
                        colshow = "ccliname,ccliid,ccliid,ccliadd1,ccliadd2,ccliadd3,ccitnam,ncliintr,nclitqty"
                    Case "UPDATECLIENTAGENT"
                        colshow = "ccliname,ccliid,dcliebdate,ccomname,ncliagcode"
                    Case "WIPSCREENFORGN"
                        colshow = "ccworcd,ccworcd"
                    Case "BRANCHLIST"
                        colshow = "ccbcode,ccbname"
                    Case Else

                End Select
                If colshow <> String.Empty Then
                    Dim oRet As Object = GridViewShowColumns(grVwBrowse, colshow)
                End If
                Dim nTotalConWidth As Integer = grVwBrowse.Columns.[Select](Function(col) col.Width).Sum()
                If Me.Text = "" Then Me.Text = pcBrowFormCap
                ' Same index-based hiding as Load, with the same column-count needs.
                If pcBrowFormCap = "Code List" Then
                    grVwBrowse.Columns(0).Visible = False
                    grVwBrowse.Columns(1).Visible = False
                    grVwBrowse.Columns(2).Visible = False
                    grVwBrowse.Columns(9).Visible = False
                ElseIf pcBrowFormCap = "Sub-Branch List" Then
                    grVwBrowse.Columns(0).Visible = False
                    grVwBrowse.Columns(1).Visible = False
                    grVwBrowse.Columns(2).Visible = False
                    grVwBrowse.Columns(3).Visible = False
                End If
                Select Case Me.Text
                    Case "NONDP-Client Master List", "BSE Non-Client List", "BSE Client List"
                        Me.Width = nLength - 100
                    Case Else
                End Select
                Call GridViewEnableAutoFilter(grVwBrowse)
                If grVwBrowse.Columns.Count > 0 Then
                    grVwBrowse.Columns(0).SummaryItem.SummaryType = DevExpress.Data.SummaryItemType.Count
                    grVwBrowse.Columns(0).SummaryItem.DisplayFormat = "{0}"
                End If
                If grVwBrowse.Columns.Count > 1 Then
                    grVwBrowse.Columns(1).SummaryItem.SummaryType = DevExpress.Data.SummaryItemType.Count
                    grVwBrowse.Columns(1).SummaryItem.DisplayFormat = "{0:N0}"
                End If
                ' As in Load, the caption ends as pcBrowFormCap.
                Me.Text = pcBrowFormCap
                If pcColWidth = String.Empty Then
                    For i As Integer = 0 To grVwBrowse.Columns.Count - 1
                        grVwBrowse.Columns(i).Width = grVwBrowse.CalcColumnBestWidth(grVwBrowse.Columns(i))
                    Next
                Else
                    grVwBrowse.OptionsView.ColumnAutoWidth = False
                    Dim arrWidthList = pcColWidth.Split(",")
                    For i As Integer = 0 To arrWidthList.Count() - 1
                        grVwBrowse.Columns(i).Width = Convert.ToInt32(arrWidthList(i))
                        grVwBrowse.Columns(i).AppearanceCell.Font = New Font("Calibri", 7.8, FontStyle.Regular)
                    Next
                End If
            End If
            w.Dispose()
            Call cmup_ccmCaptions()
        Catch ex As Exception
            ' Same cleanup as Load. The wait dialog is disposed and the form closes, which
            ' re-enables FrmMain.
            w.Dispose()
            Me.Close()
            Call GlobalErrorHandler(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Shared by Confirm and double-click, and built the same way as the Enter branch of
    ''' grVwBrowse_KeyDown, so a change to the join rules must be made in both places.
    ''' </summary>
    Private Sub ConfirmSelection()
        ' No row is chosen while focus is on the filter row or on a group row.
        If grVwBrowse.FocusedRowHandle < 0 Then
            Exit Sub
        End If
        Try
            Dim pcRetArray() As String = Split(pcBrowRetString, "@")
            Dim strBrowRetString As String = ""
            Dim strBrowRetStringifsc As String = ""
            Dim strBrowRetStringBank As String = ""
            Select Case pcBrowseoption
                Case "NonNriclient"
                    ' "NonNriclient" returns the cell of the column named by pcBrowseInputString;
                    ' every other option returns column 0.
                    strBrowRetString &= grVwBrowse.GetRowCellValue(grVwBrowse.FocusedRowHandle, grVwBrowse.Columns(pcBrowseInputString))
                Case Else
                    strBrowRetString &= grVwBrowse.GetRowCellValue(grVwBrowse.FocusedRowHandle, grVwBrowse.Columns(0))
            End Select
            If mbmultivalue = True Then
                Select Case pcBrowFormCap
                    Case "ABC List", "ClientCusCat Master", "Booking Branch Master", "Remote_Mast", "Exception Master"
                        strBrowRetString = grVwBrowse.GetRowCellValue(grVwBrowse.FocusedRowHandle, grVwBrowse.Columns(0)) & "|" & grVwBrowse.GetRowCellValue(grVwBrowse.FocusedRowHandle, grVwBrowse.Columns(1)) & "|" & grVwBrowse.GetRowCellValue(grVwBrowse.FocusedRowHandle, grVwBrowse.Columns(2))
                    Case "Code List"
                        ' Uses "*" as the separator and reads column 8 before column 7. Cells A,
                        ' B, C in columns 0 to 2, with H in column 8 and G in column 7, give
                        ' "A*B*C*H*G".
                        strBrowRetString = grVwBrowse.GetRowCellValue(grVwBrowse.FocusedRowHandle, grVwBrowse.Columns(0)) & "*" & grVwBrowse.GetRowCellValue(grVwBrowse.FocusedRowHandle, grVwBrowse.Columns(1)) & "*" & grVwBrowse.GetRowCellValue(grVwBrowse.FocusedRowHandle, grVwBrowse.Columns(2)) & "*" & grVwBrowse.GetRowCellValue(grVwBrowse.FocusedRowHandle, grVwBrowse.Columns(8)) & "*" & grVwBrowse.GetRowCellValue(grVwBrowse.FocusedRowHandle, grVwBrowse.Columns(7))
                    Case "Sub-Branch List"
                        strBrowRetString = grVwBrowse.GetRowCellValue(grVwBrowse.FocusedRowHandle, grVwBrowse.Columns(0)) & "*" & grVwBrowse.GetRowCellValue(grVwBrowse.FocusedRowHandle, grVwBrowse.Columns(1)) & "*" & grVwBrowse.GetRowCellValue(grVwBrowse.FocusedRowHandle, grVwBrowse.Columns(2))
                    Case "Commodity Scripts"
                        strBrowRetString = grVwBrowse.GetRowCellValue(grVwBrowse.FocusedRowHandle, grVwBrowse.Columns(0)) & "|" & grVwBrowse.GetRowCellValue(grVwBrowse.FocusedRowHandle, grVwBrowse.Columns(1)) & "|" & grVwBrowse.GetRowCellValue(grVwBrowse.FocusedRowHandle, grVwBrowse.Columns(2)) & "|" & grVwBrowse.GetRowCellValue(grVwBrowse.FocusedRowHandle, grVwBrowse.Columns(3))
                    ' The main return gets column 0, pcBrowRetStringBank gets column 1 and
                    ' pcBrowRetStringifsc gets column 2.
                    Case "Script List"
                        strBrowRetString = grVwBrowse.GetRowCellValue(grVwBrowse.FocusedRowHandle, grVwBrowse.Columns(0))
                        strBrowRetStringifsc = grVwBrowse.GetRowCellValue(grVwBrowse.FocusedRowHandle, grVwBrowse.Columns(2))
                        strBrowRetStringBank = grVwBrowse.GetRowCellValue(grVwBrowse.FocusedRowHandle, grVwBrowse.Columns(1))
                    Case Else
                        ' Any other caption returns the first two cells, for example "101|Main".
                        strBrowRetString = grVwBrowse.GetRowCellValue(grVwBrowse.FocusedRowHandle, grVwBrowse.Columns(0)) & "|" & grVwBrowse.GetRowCellValue(grVwBrowse.FocusedRowHandle, grVwBrowse.Columns(1))
                End Select
            End If
            ' The same reset, output assignment and close steps as the Enter path.
            mbmultivalue = False
            pcBrowRetString = strBrowRetString
            pcBrowRetStringifsc = strBrowRetStringifsc
            pcBrowRetStringBank = strBrowRetStringBank
            pnNetPosition = Me.BindingContext(grVwBrowse.GridControl.DataSource, grVwBrowse.GridControl.DataMember).Position
            Me.Close()
        Catch ex As Exception
            Call GlobalErrorHandler(ex, Me)
            Me.Close()
        End Try
    End Sub
    Private Sub CmdConfirm_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdConfirm.Click
        Call ConfirmSelection()
    End Sub
    Private Sub Cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdCancel.Click
        ' Cancel only drops a pending query. It neither closes the form nor changes the return
        ' fields.
        pcBrowQueryTemp = ""
    End Sub
End Class
