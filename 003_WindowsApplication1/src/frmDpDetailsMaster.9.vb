' Handles the depository details part of frmDpDetailsMaster: it fills lookups, moves through a
' hidden navigator list and turns a 16-character ID typed after a client code into two 8-character
' parts and a first grid row. pLD_dpname loads dtfilldnanddisplay, which DNFillDisplay_ButtonClick
' then reads by position. pTag_Data sets gclntcode, gindex and gdptype, and
' ctxtclientcode_Validated must call it before writing gclntcode into the grid. Option Compare
' Text makes every string comparison here ignore case, including the Select Case matches on button
' types and control names.
Option Compare Text

Imports DevExpress.XtraEditors

Partial Public Class frmDpDetailsMaster
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

#Region "Variables"
    ''' <summary>
    ''' Stays Nothing until pLD_dpname gets a table back; the navigator handler reads its row count
    ''' and first column.
    ''' </summary>
    Private dtfilldnanddisplay As DataTable
    Private objClsCommon As LDcommonFunctions
    ''' <summary>
    ''' While this is empty, dpFilltxt_KeyDown1 ignores every key, including F2.
    ''' </summary>
    Private gdpid As String
    ''' <summary>
    ''' Set by pTag_Data to one of two fixed texts, depending on whether its lookup found a row,
    ''' then written into the grid row.
    ''' </summary>
    Private gclntcode As String
    ''' <summary>
    ''' Row index into grVwdpdetails; ctxtclientcode_Validated resets it to 0 before writing, so
    ''' each validation overwrites row 0.
    ''' </summary>
    Private gdinsno As Integer
    ''' <summary>
    ''' Assigned from a string through implicit conversion; a non-numeric value throws inside
    ''' pTag_Data and reaches its handler.
    ''' </summary>
    Private gindex As Integer
    Private gdptype As String
    Private decClientMaster As TORVEDOR.clsClientMaster
    Private objclsLookup As TORVEDOR.clsMasterLookup
#End Region

#Region "Controls"
#End Region


#Region "Functions"

    ''' <summary>
    ''' Runs the lookup query for the given codes and firm. Only the first row is read when several
    ''' come back. An empty or Nothing result sets only gclntcode to the fallback text, so gindex
    ''' and gdptype keep their earlier values.
    ''' </summary>
    Private Sub pTag_Data(ByRef pcDpcode As String, ByRef pcDpid As String, ByRef pcFirmno As String)
        Try
            Dim pcStrSql As String = ""
            Dim pcStrTemp As String = ""
            pcStrSql = objclsLookup.getLDDPmaster(gModeQuery, 1, pcDpid, pcDpcode, pcFirmno, gcCurrentRootConn, Nothing)
            Dim dtTmp As DataTable = getDataTable(pcStrSql, gcCurrentRootConn)
            If dtTmp IsNot Nothing Then
                Select Case dtTmp.Rows.Count
                    Case Is > 0
                        gclntcode = Traceability.getFixText(2193)
                        gindex = dtTmp.Rows(0)(Traceability.getFixText(1530402)).ToString
                        gdptype = dtTmp.Rows(0)(Traceability.getFixText(2170003)).ToString
                    Case Else
                        gclntcode = Traceability.getFixText(2134)
                End Select
            Else
                gclntcode = Traceability.getFixText(2134)
            End If
        Catch ex As Exception
            ' Passes Nothing instead of Me, unlike the form's event handlers.
            getExceptionAction(ex, Nothing)
        End Try
    End Sub


    ''' <summary>
    ''' Loads the list behind DNFillDisplay and binds it only when it has rows.
    ''' </summary>
    Private Sub pLD_dpname()
        Try
            Dim pcStrSql As String = ""
            Dim pcQuery As String = decClientMaster.getfilldnanddisplay(gModeQuery, 1, gcCurrentRootConn)
            dtfilldnanddisplay = getDataTable(pcQuery, gcCurrentRootConn)
            If dtfilldnanddisplay IsNot Nothing Then
                Select Case dtfilldnanddisplay.Rows.Count
                    Case Is > 0
                        DNFillDisplay.DataSource = dtfilldnanddisplay.DefaultView
                End Select
            End If
            ' Hidden whether or not data was bound.
            DNFillDisplay.Visible = False
        Catch ex As Exception
            getExceptionAction(ex, Me)
        End Try
    End Sub
#End Region


#Region "Properties"

#End Region


#Region "Events"

    ''' <summary>
    ''' The DataSource check stops the two columns from being added again if the handle is created a
    ''' second time.
    ''' </summary>
    Private Sub leAcType_HandleCreated(sender As Object, e As EventArgs) Handles leAcType.HandleCreated
        Dim pcStrSql As String = ""
        Dim pcStrTemp As String = ""
        Dim DtTemp As DataTable
        Try
            If leAcType.Properties.DataSource Is Nothing Then
                pcStrSql = objclsLookup.getAccounttype(gModeQuery, 1, gcCurrentRootConn)
                DtTemp = getDataTable(pcStrSql, gcCurrentRootConn)
                With leAcType.Properties
                    ' If the query gives no table, the NullReferenceException here goes to the
                    ' Catch and the lookup stays unconfigured.
                    .DataSource = DtTemp.DefaultView
                    .TextEditStyle = Controls.TextEditStyles.HideTextEditor
                    .SearchMode = Controls.SearchMode.AutoComplete
                    .Columns.Add(New Controls.LookUpColumnInfo(Traceability.getFixText(1813009), 20, Traceability.getFixText(1920957)))
                    .Columns.Add(New Controls.LookUpColumnInfo(Traceability.getFixText(1374546), 10, Traceability.getFixText(1920972)))
                    .DisplayMember = Traceability.getFixText(1813009)
                    .ValueMember = Traceability.getFixText(1374546)
                    ' Hides the value column, so the popup shows only the display column while
                    ' EditValue carries the value member.
                    .Columns(Traceability.getFixText(1374546)).Visible = False
                    .ShowPopupShadow = False
                End With
            End If
        Catch ex As Exception
            getExceptionAction(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Starts from the navigator's Position and moves to first, last, next or previous by matching
    ''' the button type's text; other buttons keep Position. The form is cleared and refilled only
    ''' when the target is a real row, so Next on the last of 5 rows gives 5, fails the check and
    ''' changes nothing.
    ''' </summary>
    Private Sub DNFillDisplay_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.NavigatorButtonClickEventArgs) Handles DNFillDisplay.ButtonClick
        Dim pnIndex As Integer
        Try
            pnIndex = DNFillDisplay.Position
            Select Case e.Button.ButtonType.ToString
                Case Traceability.getFixText(1791585)
                    pnIndex = 0
                Case Traceability.getFixText(1791634)
                    pnIndex = dtfilldnanddisplay.Rows.Count - 1
                Case Traceability.getFixText(1919984)
                    pnIndex = pnIndex + 1
                Case Traceability.getFixText(1919993)
                    pnIndex = pnIndex - 1
            End Select
            ' If dtfilldnanddisplay is Nothing, reading Rows throws and the handler reports it.
            If pnIndex >= 0 And pnIndex <= dtfilldnanddisplay.Rows.Count - 1 Then
                objClsCommon.LD_ClearControls(Me)
                ' The first column of the chosen row is the key handed to pShowdatas.
                pShowdatas(dtfilldnanddisplay.Rows(pnIndex).Item(0).ToString)
            End If
        Catch ex As Exception
            getExceptionAction(ex, Me)
        End Try
    End Sub


    ''' <summary>
    ''' When maximized, four frmMenu controls are sent behind the form; the other window states do
    ''' nothing.
    ''' </summary>
    Private Sub frmDpDetailsMaster_SizeChanged(sender As Object, e As EventArgs) Handles Me.SizeChanged
        Try
            If Me.WindowState = FormWindowState.Maximized Then
                With frmMenu
                    .PicApexLogo.SendToBack()
                    .PnlCntrApexlogo.SendToBack()
                    .lblapexMoto.SendToBack()
                    .PnlApexMoto.SendToBack()
                End With
            ElseIf Me.WindowState = FormWindowState.Minimized Or Me.WindowState = FormWindowState.Normal Then
                With frmMenu

                End With
            End If
        Catch ex As Exception
            getExceptionAction(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Has no Try, so any exception here goes up to the event's caller. An empty client code ends
    ''' it at once.
    ''' </summary>
    Private Sub ctxtclientcode_Validated(sender As Object, e As EventArgs) Handles ctxtclientcode.Validated
        Dim pcStrSql As String = ""
        If ctxtclientcode.Text.ToString.Trim = "" Then Exit Sub
        Dim dtBlank As DataTable
        Dim objLocalCommon As New LDcommonFunctions

        Dim pcdpcode As String = ""

        pChangeBoId(Traceability.getFixText(1388502))

        ' Only an exact 16-character ID goes on; for example "AAAAAAAABBBBBBBB" gives ctxtdpid
        ' "AAAAAAAA" and ctxtdpcode "BBBBBBBB".
        If ctxtCdslBoId.Text.ToString.Trim <> "" And ctxtCdslBoId.Text.ToString.Trim.Length = 16 Then
            Dim pcdpid As String = ctxtCdslBoId.Text.ToString.Trim

            Dim dtTable As New DataTable
            pcStrSql = decClientMaster.getLDBlankgrid(gModeQuery, 3, gcCurrentRootConn)
            dtTable = getDataTable(pcStrSql, gcCurrentRootConn)

            ' Clear drops the rows the query returned and keeps only the schema.
            dtTable.Clear()
            Dim dtRow As DataRow
            dtRow = dtTable.NewRow

            ctxtdpcode.Text = pcdpid.Substring(8, 8)
            ctxtdpid.Text = pcdpid.Substring(0, 8)

            ' Must come before the grid writes, since it sets gclntcode for the cell written
            ' below; leFirm.EditValue is converted to String implicitly for the ByRef parameter.
            pTag_Data(ctxtdpcode.Text.Trim, ctxtdpid.Text.Trim, leFirm.EditValue)

            ' Each part is 8 characters here, but Trim can leave one empty if it was all spaces,
            ' and then no grid row is written.
            If ctxtdpcode.Text.Trim <> "" And ctxtdpid.Text.Trim <> "" Then
                gdinsno = 0
                With grVwdpdetails
                    .SetRowCellValue(gdinsno, Traceability.getFixText(1542136), ctxtdpcode.Text.ToString)
                    .SetRowCellValue(gdinsno, Traceability.getFixText(1542326), ctxtdpid.Text.ToString)
                    .SetRowCellValue(gdinsno, Traceability.getFixText(1542432), ctxtbeneficiaryac.Text.ToString)
                    .SetRowCellValue(gdinsno, Traceability.getFixText(1542531), Traceability.getFixText(1647751))
                    .SetRowCellValue(gdinsno, Traceability.getFixText(1542594), gclntcode)
                    .SetRowCellValue(gdinsno, Traceability.getFixText(1538801), Traceability.getFixText(2134))
                    .SetRowCellValue(gdinsno, Traceability.getFixText(1127259), Traceability.getFixText(2134))
                    .SetRowCellValue(gdinsno, Traceability.getFixText(1530215), Traceability.getFixText(1647760))
                    .SetRowCellValue(gdinsno, Traceability.getFixText(1542747), Traceability.getFixText(2134))
                    .SetRowCellValue(gdinsno, Traceability.getFixText(1542804), 0)
                    .SetRowCellValue(gdinsno, Traceability.getFixText(1130443), 0)
                    .SetRowCellValue(gdinsno, Traceability.getFixText(1542877), Traceability.getFixText(2193))
                    ' Writes 1 as the row number, because gdinsno is 0 at this point.
                    .SetRowCellValue(gdinsno, Traceability.getFixText(1539296), gdinsno + 1)
                    .SetRowCellValue(gdinsno, Traceability.getFixText(2640877), Traceability.getFixText(2134))
                    .SetRowCellValue(gdinsno, Traceability.getFixText(1543042), Traceability.getFixText(2134))
                    .SetRowCellValue(gdinsno, Traceability.getFixText(1543178), "")
                    .SetRowCellValue(gdinsno, Traceability.getFixText(1543314), Traceability.getFixText(2134))
                    .SetRowCellValue(gdinsno, Traceability.getFixText(1543385), Traceability.getFixText(2134))
                    .SetRowCellValue(gdinsno, Traceability.getFixText(1543435), Traceability.getFixText(2134))
                    .SetRowCellValue(gdinsno, Traceability.getFixText(1543500), Traceability.getFixText(2134))
                    .SetRowCellValue(gdinsno, Traceability.getFixText(1543575), Traceability.getFixText(2134))
                    .SetRowCellValue(gdinsno, Traceability.getFixText(1543644), Traceability.getFixText(2134))
                    .SetRowCellValue(gdinsno, Traceability.getFixText(1543707), Traceability.getFixText(2134))
                    .SetRowCellValue(gdinsno, Traceability.getFixText(1543796), Traceability.getFixText(2193))
                    .SetRowCellValue(gdinsno, Traceability.getFixText(1543862), Traceability.getFixText(2134))
                End With
                ' Becomes 1, but the next validation sets it back to 0 before writing.
                gdinsno = gdinsno + 1
            End If


        End If
    End Sub

    ''' <summary>
    ''' Opens the help file at a topic chosen by the control's name, read late-bound through
    ''' CallByName; F1 on a control that matches no case does nothing.
    ''' </summary>
    Private Sub dpFilltxt_KeyDown(sender As Object, e As KeyEventArgs) Handles leAcType.KeyDown, ctxtclientcode.KeyDown, ctxtClientName.KeyDown
        Try
            If e.KeyCode = Keys.F1 Then
                Select Case CallByName(sender, Traceability.getFixText(71271), CallType.Get)
                    Case Traceability.getFixText(1915872)
                        Help.ShowHelp(Me, Application.StartupPath + Traceability.getFixText(809727), HelpNavigator.TopicId, Traceability.getFixText(3709792))
                    Case Traceability.getFixText(1428076)
                        Help.ShowHelp(Me, Application.StartupPath + Traceability.getFixText(809727), HelpNavigator.TopicId, Traceability.getFixText(3709801))
                    Case Traceability.getFixText(1915889)
                        Help.ShowHelp(Me, Application.StartupPath + Traceability.getFixText(809727), HelpNavigator.TopicId, Traceability.getFixText(3709810))
                End Select
            End If
        Catch ex As Exception
            getExceptionAction(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Opens the shared search dialog on F2. gcAppSearch is set only while the dialog is open and
    ''' cleared after it. The Finally disposes the dialog on every path, including the early Exit
    ''' Sub.
    ''' </summary>
    Private Sub dpFilltxt_KeyDown1(sender As Object, e As KeyEventArgs) Handles ctxtdpid.KeyDown
        Dim objfrmsearchhelepr As New frmCommonSearch
        Dim pcReturnSearch As DialogResult
        Try
            If gdpid = "" Then
                Exit Sub
            End If
            If e.KeyCode = Keys.F2 Then
                gcAppSearch = Traceability.getFixText(1163340)
                ' strGlentte is filled from the firm only when the sender's name matches this
                ' text.
                If CallByName(sender, Traceability.getFixText(71271), CallType.Get) = Traceability.getFixText(1411040) Then
                    strGlentte = leFirm.EditValue.ToString
                End If
                pcReturnSearch = objfrmsearchhelepr.ShowDialog(Me)
                gcAppSearch = ""
                If objfrmsearchhelepr.pcSearchRetString <> "" Then
                    ' The result must contain the separator; without it, strArray(1) throws
                    ' IndexOutOfRangeException and the Catch handles it.
                    Dim strArray() As String = Split(objfrmsearchhelepr.pcSearchRetString, Traceability.getFixText(5304))
                    ctxtdpid.Text = strArray(1).ToString
                    ' PadLeft(26) right-aligns the name, so "ABC" gets 23 leading spaces; a name
                    ' of 26 or more characters is unchanged.
                    lbllddepositoryname.Text = strArray(0).ToString.PadLeft(26)
                End If
            End If
        Catch ex As Exception
            getExceptionAction(ex, Nothing)
        Finally
            objfrmsearchhelepr.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Lets letters, digits and control keys such as Backspace through and blocks all other typed
    ''' characters; IsLetterOrDigit also accepts non-Latin letters and digits.
    ''' </summary>
    Private Sub ctxtdpid_KeyPress(sender As Object, e As KeyPressEventArgs) Handles ctxtdpid.KeyPress
        If [Char].IsLetterOrDigit(e.KeyChar) Or [Char].IsControl(e.KeyChar) Then
            e.Handled = False
        Else
            e.Handled = True
        End If
    End Sub

#End Region


End Class
