' Runs this pledgee master form's menu dispatch, its save path and the reloads that follow. A menu
' click raises one of nine events, chosen by the clicked item's name. UpdatePledgee packs the edit
' controls into prefixed strings and sends them to DataAccess.Update_And_Authorize; only on a "00"
' result does it call ResetAfterSave. ResetAfterSave clears the form, reloads the navigator and
' grid, and calls DisplayPledgee to show either the saved record or the current navigator row.
' blnSkipFirmDetail is shared with DisplayPledgee and silences the firm detail load for one call.
' Option Compare Text makes every string "=" and "<>" here case-insensitive, including the
' item-name and "Y" checks.
Option Compare Text

#Region "Imports"
Imports System.Runtime.InteropServices
Imports DevExpress.XtraEditors
Imports Oracle.ManagedDataAccess.Client
Imports AppCommon
Imports LdSchil
Imports TORVEDOR

#end region

Partial Public Class frmLDPledgeeMaster
    Inherits DevExpress.XtraEditors.XtraForm

#Region "Methods"
    ''' <summary>
    ''' The first matching item name wins; an item that matches none of the nine names raises no
    ''' event.
    ''' </summary>
    Private Sub brMainMenu_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles brMainMenu.ItemClick
        Try
            If e.Item.Name = GetString(1331807) Then
                RaiseEvent MenuAction1()
            ElseIf e.Item.Name = GetString(71262) Then
                RaiseEvent MenuAction2()
            ElseIf e.Item.Name = GetString(1280714) Then
                RaiseEvent MenuAction3()
            ElseIf e.Item.Name = GetString(71280) Then
                RaiseEvent MenuAction4()
            ElseIf e.Item.Name = GetString(1331838) Then
                RaiseEvent MenuAction5()
            ElseIf e.Item.Name = GetString(1331825) Then
                RaiseEvent MenuAction6()
            ElseIf e.Item.Name = GetString(71289) Then
                RaiseEvent MenuAction7()
            ElseIf e.Item.Name = GetString(1331814) Then
                RaiseEvent MenuAction8()
            ElseIf e.Item.Name = GetString(71298) Then
                RaiseEvent MenuAction9()
            End If
        Catch ex As Exception
            ' Errors are reported through HandleException instead of reaching the bar manager.
            Call HandleException(ex, Me)
        End Try
    End Sub

    Private Sub UpdatePledgee()
        Try

            ' Each entry is a prefix string joined to a control's value, and the entries are sent
            ' in the order they are added.
            Dim lstValues As New ArrayList
            Dim strResult As String
            With lstValues
                .Add(GetString(1891))
                .Add(GetString(748119) & strChangeStatus)
                .Add(GetString(752147) & ccboFirmnumber.Text.ToString.Trim)
                .Add(GetString(4621242) & ctxtPledgeeCode.Text.ToString.Trim)
                .Add(GetString(1935943) & ctxtPledgeeID.Text.ToString.Trim)
                .Add(GetString(5415187) & ctxtPledgeeName.Text.ToString.Trim)
                ' With no product selected, EditValue is Nothing and ToString raises; the Catch
                ' reports it, so nothing is sent.
                .Add(GetString(4808762) & leproductcode.EditValue.ToString)
                ' A blank fund box sends 0.0, which string concatenation turns into "0".
                .Add(GetString(5415224) & IIf(ntxtfundallowed.Text.Trim <> "", ntxtfundallowed.Text.Trim, 0.0))
                ' The month part is an abbreviated name in the current culture, so the text
                ' depends on the machine's locale.
                .Add(GetString(5415267) & dtclosuredate.DateTime.ToString("dd-MMM-yyyy"))

                ' The three check boxes are sent as single-letter flags, "Y" when EditValue is
                ' True and "N" otherwise.
                .Add(GetString(5415304) & IIf(nchkexchangemar.EditValue = True, "Y", "N"))
                .Add(GetString(5415347) & IIf(nchkfundingacc.EditValue = True, "Y", "N"))

                .Add(GetString(5415384) & lecccmcode.Text)

                .Add(GetString(5415415) & IIf(ncheckcuspaccount.EditValue = True, "Y", "N"))

            End With
            strResult = DataAccess.Update_And_Authorize(GetString(5415454), lstValues, UserId, UserPassword, DbServers(0), 1)
            ' The first two characters are a status code. For example, "00Saved" shows "Saved"; on
            ' failure the text from the eighth character on is shown. A result shorter than two
            ' characters raises and is caught.
            If strResult.Substring(0, 2) <> "00" Then
                XtraMessageBox.Show(strResult.Substring(7), GetString(1127371) & Me.Text, MessageBoxButtons.OK)
                ' Leaving here skips ResetAfterSave, so the user's entries stay on the form for
                ' correction.
                Exit Sub
            Else
                XtraMessageBox.Show(strResult.Substring(2), GetString(1127371) & Me.Text, MessageBoxButtons.OK)
            End If

            ' Both fields are blanked first, so when the status equals the looked-up value,
            ' ResetAfterSave falls back to the navigator row.
            Me.strPledgeeId = "" ''pledgee id
            Me.strPledgeeCode = "" ''pledgee code
            ''keep the saved pledgee id and code for display when the change status differs
            If strChangeStatus <> GetString(68899) Then
                Me.strPledgeeId = ctxtPledgeeID.Text.ToString.Trim
                Me.strPledgeeCode = ctxtPledgeeCode.Text.ToString.Trim
            End If
            Call ResetAfterSave()
        Catch ex As Exception
            Call HandleException(ex, Me)
        End Try
    End Sub
    Private Sub ResetAfterSave()
        Try
            strChangeStatus = "" ''setting change_status value to empty string so that it is reset after saving
            ' Clearing and locking the controls ends edit mode before the data is reloaded.
            objControls.LD_ClearControls(Me)
            objControls.LD_EnableChange(Me, False)
            Dim objItem As Object
            ' Every bar item is enabled except the one whose name matches the same lookup that
            ' raises MenuAction4 in the click handler.
            For Each objItem In brMainMenu.Items
                If objItem.Name = GetString(71280) Then
                    objItem.enabled = False
                Else
                    objItem.enabled = True
                End If
            Next
            ' The navigator row index is captured before the reload and put back afterwards, so
            ' the user stays on the same position.
            Me.intPosition = dnFillDisplay.Position
            Call FillNavigator()
            Call FillPledgeeGrid()
            dnFillDisplay.Position = Me.intPosition

            ''call here to enable filldisplay
            dnFillDisplay.Enabled = True

            ''after saving or updating the data will be fetch after that transfer the data so that user do not have to fill display
            ''don't set empty when changestatus is unchecked and has pledgeeid or pledgeecode
            If strPledgeeCode = "" Or strFirmNo = "" Or strPledgeeId = "" Then
                ' This guards against an empty navigator table. Columns 0, 1 and 2 of the current
                ' row are passed as firm, id and code, matching DisplayPledgee's parameter order.
                If dtNavigator.Rows.Count > 0 Then
                    Call DisplayPledgee(dtNavigator.Rows(dnFillDisplay.Position)(0).ToString, dtNavigator.Rows(dnFillDisplay.Position)(1).ToString, dtNavigator.Rows(dnFillDisplay.Position)(2).ToString)

                End If
            Else
                ' strFirmNo is not set in this method, so it keeps whatever value it already held.
                Call DisplayPledgee(strFirmNo, Me.strPledgeeId, Me.strPledgeeCode)

            End If
            ccboFirmnumber.Visible = False
            grvwFirmDetail.OptionsBehavior.Editable = False

        Catch ex As Exception
            Call HandleException(ex, Me)
        End Try
    End Sub
#end region

#Region "Functions"
    Private Sub FillPledgeeGrid()
        Try
            Dim strSql As String = ""
            Dim dtPledgee As DataTable
            Dim strError As String = ""
            strSql = ""
            ' Mode 1 with empty id, code and firm returns the full list for the grid.
            strSql = objQuery.getLDPledgeeMaster(DbSchema, 1, "", "", "", ConnectionName)
            dtPledgee = FillDataTable(strSql, ConnectionName)
            grConPledgeeDetails.DataSource = Nothing
            If dtPledgee IsNot Nothing Then
                If dtPledgee.Rows.Count > 0 Then
                    Dim strCaptions As String = GetString(1139708)
                    Dim arrCaptions() As String = Split(strCaptions, GetString(970285))
                    ' A mismatch only warns. If there are fewer captions than columns, the loop
                    ' below raises on the missing index, the Catch reports it, and the grid stays
                    ' unbound because DataSource was cleared above.
                    If Not arrCaptions.Count = dtPledgee.Columns.Count Then
                        XtraMessageBox.Show(GetString(3808545))
                    End If
                    For intColumn As Integer = 0 To dtPledgee.Columns.Count - 1
                        dtPledgee.Columns(intColumn).Caption = arrCaptions(intColumn)
                    Next
                    grConPledgeeDetails.DataSource = dtPledgee
                    grvwPledgeeDetails.OptionsBehavior.Editable = False
                    Call ApplyGridStyle(grvwPledgeeDetails)
                    Call ApplyGridLayout(grvwPledgeeDetails)
                End If
            End If
        Catch ex As Exception
            Call HandleException(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' There is no Try here, so errors propagate to the caller; ResetAfterSave catches them inside
    ''' its own Try.
    ''' </summary>
    Private Sub DisplayPledgee(ByVal strFirm As String, ByVal strId As String, ByVal strCode As String)
        Dim strSql As String = ""
        Dim dtPledgee As DataTable
        Dim strError As String = ""
        strSql = ""
        strSql = objQuery.getLDPledgeeMaster(DbSchema, 1, strId, strCode, strFirm, ConnectionName)
        dtPledgee = FillDataTable(strSql, ConnectionName)
        If dtPledgee IsNot Nothing Then
            If dtPledgee.Rows.Count > 0 Then
                ccboFirmnumber.Text = dtPledgee.Rows(0)(GetString(4259)).ToString.Trim
                ctxtPledgeeCode.Text = dtPledgee.Rows(0)(GetString(1542136)).ToString.Trim
                ctxtPledgeeID.Text = dtPledgee.Rows(0)(GetString(1542326)).ToString.Trim
                ctxtPledgeeName.Text = dtPledgee.Rows(0)(GetString(5415029)).ToString.Trim
                leproductcode.EditValue = dtPledgee.Rows(0)(GetString(1530402))
                leproductcode.Text = CStr(dtPledgee.Rows(0)(GetString(1530402)))
                nchkexchangemar.Checked = IIf(dtPledgee.Rows(0)(GetString(5415054)).ToString = "Y", CheckState.Checked, CheckState.Unchecked)
                ntxtfundallowed.Text = CStr(dtPledgee.Rows(0)(GetString(5415085)))
                ' An empty closure date shows a fixed looked-up text instead of a date.
                If dtPledgee.Rows(0)(GetString(1535848)).ToString = "" Then
                    dtclosuredate.Text = GetString(1692631)
                Else
                    dtclosuredate.Text = CStr(dtPledgee.Rows(0)(GetString(1535848)))
                End If
                nchkfundingacc.Checked = IIf(dtPledgee.Rows(0)(GetString(5415116)).ToString = "Y", CheckState.Checked, CheckState.Unchecked)
                lecccmcode.Text = dtPledgee.Rows(0)(GetString(5415141)).ToString.Trim
                ncheckcuspaccount.Checked = IIf(dtPledgee.Rows(0)(GetString(5415160)).ToString = "Y", CheckState.Checked, CheckState.Unchecked)
            End If
        End If
        dtPledgee = Nothing
        ' The firm grid is unbound before the query, so rows from the previous pledgee do not
        ' remain when the new query returns nothing.
        If Not blnSkipFirmDetail Then
            grConFirmDetail.DataSource = dtPledgee
            strSql = ""
            ' Mode 2 is filtered by id and code only; the firm argument is passed empty.
            strSql = objQuery.getLDPledgeeMaster(DbSchema, 2, strId, strCode, "", ConnectionName)
            dtPledgee = DataAccess.GetDataTable(strSql, UserId, UserPassword, DbServers(0), strError, ConnectionName)
            If dtPledgee IsNot Nothing Then
                If dtPledgee.Rows.Count > 0 Then
                    grConFirmDetail.DataSource = dtPledgee
                    grvwFirmDetail.OptionsBehavior.Editable = False
                End If
            End If
        End If
        ' The flag is cleared on every call, so a skip requested by a caller lasts for a single
        ' display.
        blnSkipFirmDetail = False
        dtPledgee = Nothing
    End Sub

    Public Sub FillFirmnumber()
        Try
            ccboFirmnumber.Properties.Items.Clear()
            Dim rdrFirm As OracleDataReader
            Dim strError As String = ""
            Dim strSql As String = ""
            strSql = ""
            strSql = objQuery.getALLFirmnumber(DbSchema, 5, Nothing)
            rdrFirm = objDb.LD_DataReader(strSql, UserId, UserPassword, DbServers(0), strError, Nothing, GetString(38878))
            ' The combo was already cleared above, so with no rows it stays empty and the reader
            ' is closed before leaving.
            If Not rdrFirm.HasRows Then
                rdrFirm.Close()
                Exit Sub
            End If

            With rdrFirm
                While .Read
                    ' A null firm number becomes an empty entry rather than being skipped.
                    ccboFirmnumber.Properties.Items.Add(IIf(IsDBNull(rdrFirm(GetString(4259))), "", rdrFirm(GetString(4259))))
                End While
            End With
            rdrFirm.Close()
            ' The font is applied only when the reader returned rows, because the early exit above
            ' skips this line.
            ccboFirmnumber.Properties.Appearance.Font = New System.Drawing.Font(GetString(131162), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Catch ex As Exception
            Call HandleException(ex, Me)
        End Try
    End Sub
#end region

End Class
