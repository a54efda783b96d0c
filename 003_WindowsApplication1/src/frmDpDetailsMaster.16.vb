' Manages the editing behaviour of the depository-details grid grVwdpdetails and a few helper
' actions around it. While strOption is non-empty, a cell click decides whether the view is
' editable. Validating the last row appends a fresh row, and F2 in the dpcode editor fills the
' cell from a search dialog. Mouse-leave resets FIELD_1 and its editability per row through
' checkDpInUse. entryKey ties the duplicate-record query to the signature lookup, and bEditMode
' decides whether checkDuplicateRecord queries at all. Option Compare Text makes every string =
' comparison here case-insensitive.
Option Compare Text

Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.Utils.Menu
Imports DevExpress.XtraBars
Imports DevExpress.XtraVerticalGrid
Imports DevExpress.XtraGrid.Views.Base.ViewInfo
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Imports DevExpress.XtraGrid.Views.BandedGrid
Imports DevExpress.XtraGrid.Views.BandedGrid.ViewInfo
Imports CCMService.Common

Partial Public Class frmDpDetailsMaster
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

    ''' <summary>
    ''' When empty, the click, row-validation and F2 handlers return at once, so the grid is not
    ''' driven by them.
    ''' </summary>
    Private strOption As String
    ''' <summary>
    ''' Serves both as the dpid value in the duplicate query and as the key passed to
    ''' returnsignature.
    ''' </summary>
    Private entryKey As Integer
    ''' <summary>
    ''' When True, checkDuplicateRecord skips the database query and reports no duplicate.
    ''' </summary>
    Friend bEditMode As Boolean

    Private Sub grVwdpdetails_MouseLeave(sender As Object, e As EventArgs) Handles grVwdpdetails.MouseLeave

        If gblAccessRights(16) = "True" Then
            With grVwdpdetails
                ' AllowEdit is a column-wide setting, so after the loop it holds whatever the last
                ' row with FIELD_1 focused decided.
                For i As Integer = 0 To .RowCount - 1
                    If grVwdpdetails.FocusedColumn.FieldName = "FIELD_1" Then
                        If grVwdpdetails.GetRowCellValue(i, "FIELD_2").ToString.Trim() = "VALUE_1" Then
                            If checkDpInUse(grVwdpdetails.GetRowCellValue(i, "dpcode").ToString, grVwdpdetails.GetRowCellValue(i, "lccode").ToString, ctxtLdCode.Text.ToString) Then
                                grVwdpdetails.Columns("FIELD_1").OptionsColumn.AllowEdit = False
                            Else
                                ' Rows whose DP is not in use get FIELD_1 rewritten from FIELD_2:
                                ' VALUE_1 when FIELD_2 is VALUE_1, otherwise VALUE_2.
                                grVwdpdetails.SetRowCellValue(i, grVwdpdetails.Columns("FIELD_1"), "VALUE_1")
                                grVwdpdetails.Columns("FIELD_1").OptionsColumn.AllowEdit = True
                            End If
                        Else
                            If checkDpInUse(grVwdpdetails.GetRowCellValue(i, "dpcode").ToString, grVwdpdetails.GetRowCellValue(i, "lccode").ToString, ctxtLdCode.Text.ToString) Then
                                grVwdpdetails.Columns("FIELD_1").OptionsColumn.AllowEdit = False
                            Else
                                grVwdpdetails.SetRowCellValue(i, grVwdpdetails.Columns("FIELD_1"), "VALUE_2")
                                grVwdpdetails.Columns("FIELD_1").OptionsColumn.AllowEdit = True
                            End If
                        End If
                    End If
                Next
            End With
        End If

    End Sub

    Private Sub grVwdpdetails_RowCellClick(sender As Object, e As RowCellClickEventArgs) Handles grVwdpdetails.RowCellClick
        If strOption = String.Empty Then Exit Sub
        ' Handles above 0 make the whole view editable. Row 0 and negative handles fall to Case
        ' Else, where clicking lcnmcode, lccode or dpcode locks the view (e.g. clicking lccode on
        ' row 0 makes it read-only).
        Select Case e.RowHandle
            Case Is > 0
                grVwdpdetails.OptionsBehavior.Editable = True
            Case Else
                If e.Column.FieldName = "lcnmcode" Or
                   e.Column.FieldName = "lccode" Or
                   e.Column.FieldName = "dpcode" Then
                    grVwdpdetails.OptionsBehavior.Editable = False
                Else
                    grVwdpdetails.OptionsBehavior.Editable = True
                End If
        End Select

    End Sub

    Private Sub grVwdpdetails_ValidateRow(sender As Object, e As DevExpress.XtraGrid.Views.Base.ValidateRowEventArgs) Handles grVwdpdetails.ValidateRow
        Try
            If strOption = String.Empty Then Exit Sub
            ' Acts only on the last row, e.g. with RowCount 3 when FocusedRowHandle is 2.
            If grVwdpdetails.RowCount - 1 = grVwdpdetails.FocusedRowHandle Then

                ' The only branch is Case Else, so the body always runs.
                Select Case grVwdpdetails.FocusedRowHandle
                    Case Else
                        With grVwdpdetails
                            ' A blank lccode adds nothing, so at most one empty trailing row
                            ' builds up.
                            If .GetRowCellValue(grVwdpdetails.FocusedRowHandle, "lccode").ToString.Trim() <> "" Then
                                .AddNewRow()
                                .UpdateCurrentRow()
                                ' Moves focus to the appended row so entry continues there.
                                grVwdpdetails.FocusedRowHandle = .RowCount - 1

                            End If
                        End With
                End Select
            End If
        Catch ex As Exception
            ' Errors are logged and swallowed, so validation never rejects the row from here.
            WriteErrorLog(ex, Nothing)
        End Try

    End Sub

    Private Sub RepositoryItemdpid_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles RepositoryItemdpid.KeyDown
        ' Created before Try so the Finally disposes it even when Exit Sub leaves early.
        Dim frm As New frmCommonSearch
        Try
            Dim rowno As Integer
            ' Captured before the dialog opens, so the result lands in the row that was focused
            ' when F2 was pressed.
            rowno = grVwdpdetails.FocusedRowHandle
            If strOption = String.Empty Then Exit Sub
            If grVwdpdetails.FocusedColumn.FieldName = "dpcode" Then
                If e.KeyCode = Keys.F2 Then
                    ' These globals are set before the dialog opens, and gblFindCode is cleared
                    ' once it closes. The firm selection supplies the filter.
                    gblFindCode = "DPFRMSEARCH"
                    gstrFormName = ""
                    gstrFilterString = CType(leFirm.EditValue, String)
                    frm.ShowDialog(Me)
                    gblFindCode = ""
                    If frm.pcSearchRetString <> "" Then
                        ' The result is tab-separated, and its second field becomes dpcode, e.g.
                        ' "X<tab>Y" gives "Y". With fewer than two fields the index fails and is
                        ' logged.
                        Dim Arr() As String = Split(frm.pcSearchRetString, vbTab, -1, CompareMethod.Text)
                        grVwdpdetails.SetRowCellValue(rowno, "dpcode", Arr(1).ToString())


                    End If
                End If
            End If
            frm.Close()
        Catch ex As Exception
            WriteErrorLog(ex, Nothing)
        Finally
            frm.Dispose()
        End Try
    End Sub

    Private Sub ctxtlduserdefinedremarks_MouseHover(sender As Object, e As EventArgs) Handles ctxtlduserdefinedremarks.MouseHover
        ' Late-bound calls on sender show the editor's full text as its tooltip.
        sender.ShowToolTips = True
        sender.ToolTip = sender.Text
    End Sub

    Private Sub chkDefaultDPChange_CheckStateChanged(sender As System.Object, e As System.EventArgs) Handles chkDefaultDPChange.CheckStateChanged
        If Me.chkDefaultDPChange.CheckState = CheckState.Checked Then
            ' The isdefault column is editable only while the checkbox is checked.
            Me.grVwdpdetails.Columns.Item("isdefault").OptionsColumn.AllowEdit = True
        Else
            Me.grVwdpdetails.Columns.Item("isdefault").OptionsColumn.AllowEdit = False
        End If


    End Sub
    Public ReadOnly Property Menu As DevExpress.XtraBars.BarButtonItem Implements IMenuDetails.Menu
        Get
            Return frmMainMenu.mnudpmodification
        End Get
    End Property
    Private Sub CmdShowSign_Click(sender As Object, e As EventArgs) Handles CmdShowSign.Click


        ' Clears any earlier signature before loading a new one.
        frmshowsign.PictureEdit1.Image = Nothing
        Dim ms As IO.MemoryStream = returnsignature(leAcType.Text, entryKey, gblClientType)
        ' If no stream comes back, no dialog opens. An empty stream opens it with no image.
        If IsNothing(ms) = False Then
            If ms.Length > 0 Then
                frmshowsign.PictureEdit1.Image = Image.FromStream(ms)
            Else
                frmshowsign.PictureEdit1.Image = Nothing
            End If
            frmshowsign.boolsignature = True
            frmshowsign.ShowDialog(Me)
            Exit Sub
        End If


    End Sub
    ''' <summary>
    ''' Returns False only after showing a message for an existing matching row. Every other path,
    ''' including a non-ENTRY option or edit mode, returns True.
    ''' </summary>
    Function checkDuplicateRecord(lcoption As String, str1 As String, str2 As String, str3 As String) As Boolean
        Dim strsqltext As String = ""
        Dim reccount As String = ""
        Dim DpCode As String = ""
        Dim dt As New DataTable
        Dim validate As New clsValidate
        Dim intCnt As Integer = 0
        If lcoption = "ENTRY" Then
            strsqltext = ""
            reccount = ""
            GetFreeCOde(ctxtdpcode.Text, ctxtdpid.Text, leFirm.EditValue)
            If bEditMode = False Then
                ' Single quotes in the passed values are doubled. entryKey supplies dpid.
                strsqltext = "select * from dpdetails where lcnmcode='" + str1.Replace("'", "''") + "' and lccode='" + str2.Replace("'", "''") + "' and dpid='" & entryKey & "' and dpcode='" + str3.Replace("'", "''") + "'"
                ' For client type "L", a firm clause with a Rnd-based value (kept in gstrrndno) is
                ' added. The whole statement is then encrypted, with logs before and after.
                If gblClientType = "L" Then
                    gstrrndno = CType(Rnd(), String)
                    strsqltext = strsqltext & " and firm='" & gstrrndno
                    Logger.WriteLog(LogCategory.Information, "check duplicate Before" & strsqltext)
                    strsqltext = CommonCryptoEngine.EncryptSql(strsqltext, "SQL_ENCRYPTION_KEY")
                    Logger.WriteLog(LogCategory.Information, "check duplicate After" & strsqltext)
                End If
                reccount = validate.GetRecord(strsqltext, CInt(gblClientType))
                ' GetRecord returns the count as text. A non-numeric result throws here and is not
                ' caught in this function.
                intCnt = Convert.ToInt32(reccount)
                If intCnt > 0 Then
                    If gblAccessRights(16) = "True" Then
                        ' With access right 16, the message also names the client code.
                        Dim dr As DialogResult = XtraMessageBox.Show("A/C Name - " + str1 + " ,A/C Code -" + str2 + " ,Client -" + Me.ctxtclientcode.Text, "Message")
                    Else
                        XtraMessageBox.Show("A/C Name - " + str1 + " ,A/C Code -" + str2, "Message")
                    End If
                    checkDuplicateRecord = False
                    Exit Function
                End If
            End If
        End If
        checkDuplicateRecord = True
    End Function

    Private Delegate Sub UiCallback1()
    Private Delegate Sub UiCallback2()
    Private Delegate Sub UiCallback3()
    Private Delegate Sub UiCallback4()
    Private Delegate Sub UiCallback5()
    Private Delegate Sub UiCallback6()
End Class
