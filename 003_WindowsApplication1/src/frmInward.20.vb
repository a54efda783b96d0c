' Event handlers for the inward/outward form: tooltips that mirror name boxes, a courier lookup
' filled on demand, grid checkbox toggles, and checks on maker, checker and region codes. Each
' check builds a query with objmastersetting.getinwardValidation, using a numeric lookup type (3,
' 13 or 15), and runs it through clsValidate.GetRecord; an empty string back means "not found". F2
' opens frmCommonSearch and copies part of its pipe-separated result into a box. Option Compare
' Text makes the sender.Tag = UI.Messages(...) comparisons case-insensitive. The handlers call
' objmasterlook and objmastersetting, so both need instances before these events fire.
Option Compare Text
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports TORVEDOR

Partial Public Class frmInward
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

    ''' <summary>
    ''' Gate for the region search and region validation. In VB, Nothing = "" is True, so an
    ''' unassigned value also turns both off.
    ''' </summary>
    Dim strldRegionCode As String
    Dim objmasterlook As clsMasterLookup
    Dim objmastersetting As clsMasterClientsetting

#Region "Common"
    ''' <summary>
    ''' Copies the current text into the tooltip on every hover, so a long name cut off in the box
    ''' can still be read in full.
    ''' </summary>
    Private Sub ctxtOutFirstname_MouseHover(sender As Object, e As EventArgs) Handles ctxtOutFirstname.MouseHover
        Try
            ctxtOutFirstname.ShowToolTips = True
            ctxtOutFirstname.ToolTip = ctxtOutFirstname.Text
        Catch ex As Exception
            ShowError(ex, Me)
        End Try
    End Sub
    Private Sub ctxtOutMiddleName_MouseHover(sender As Object, e As EventArgs) Handles ctxtOutMiddleName.MouseHover
        Try
            ctxtOutMiddleName.ShowToolTips = True
            ctxtOutMiddleName.ToolTip = ctxtOutMiddleName.Text
        Catch ex As Exception
            ShowError(ex, Me)
        End Try
    End Sub
    Private Sub ctxtOutLastName_MouseHover(sender As Object, e As EventArgs) Handles ctxtOutLastName.MouseHover
        Try
            ctxtOutLastName.ShowToolTips = True
            ctxtOutLastName.ToolTip = ctxtOutLastName.Text
        Catch ex As Exception
            ShowError(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Once the grid has been clicked, multi-select stays on for the outward details view; nothing
    ''' here turns it off.
    ''' </summary>
    Private Sub grconOutwardDetails_Click(sender As Object, e As EventArgs) Handles grconOutwardDetails.Click
        grvwOutwardDetails.OptionsSelection.MultiSelect = True
    End Sub

    ''' <summary>
    ''' Blocks editing of the Rejstatus column when the type-13 lookup for the current form code
    ''' returns any record. The message is shown, and e.Cancel stops the editor from opening.
    ''' </summary>
    Private Sub grvwRejectionDetail_ShowingEditor(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles grvwRejectionDetail.ShowingEditor
        Try
            If grvwRejectionDetail.FocusedColumn.FieldName = "Rejstatus" Then
                Dim strReturnSQL As String
                strReturnSQL = objmastersetting.getinwardValidation(gstrCLTUserId, 13, ctxtOutFormcode.Text.Trim(), "", "", "", gstrSecondRef)
                Dim clsaccVal As clsValidate = New clsValidate
                Dim SuGrDefaultValue As String = clsaccVal.GetRecord(strReturnSQL, gstrSecondRef)
                If SuGrDefaultValue <> "" Then
                    Dim msgresult1 As DialogResult = XtraMessageBox.Show(UI.Messages(5138875))
                    e.Cancel = True
                End If
            End If
        Catch ex As Exception
            ShowError(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' HandleCreated can fire again if the handle is recreated. The DataSource Is Nothing check
    ''' keeps the query and the Columns.Add calls from running twice, which would add duplicate
    ''' columns. The name column is shown, while the hidden fincode column is the stored value.
    ''' </summary>
    Private Sub lecourieredit_HandleCreated(sender As Object, e As EventArgs) Handles lecourieredit.HandleCreated
        Try
            Dim Strsql As String
            Dim strcommfilter As String = ""
            Dim rsinward As New DataTable
            If lecourieredit.Properties.DataSource Is Nothing Then
                Strsql = objmasterlook.getcourier(gstrCLTUserId, 1, gstrSecondRef)
                With lecourieredit.Properties
                    .DataSource = getDataTable(Strsql, gstrSecondRef).DefaultView
                    .TextEditStyle = TextEditStyles.HideTextEditor
                    .SearchMode = SearchMode.AutoComplete
                    .Columns.Add(New LookUpColumnInfo("name", 20, UI.Messages(4885808)))
                    .Columns.Add(New LookUpColumnInfo("fincode", 10, UI.Messages(4688199)))
                    .DisplayMember = "name"
                    .ValueMember = "fincode"
                    .Columns("fincode").Visible = False
                    .ShowPopupShadow = False
                End With
            End If
        Catch ex As Exception
            ShowError(ex, Me)
        End Try

    End Sub

#End Region

    ''' <summary>
    ''' An empty grid leaves FocusedRowHandle without a real row, so the handler stops before
    ''' reading cells. The toggle only applies to rows whose RejDate starts with "DBCRDATE" (any
    ''' case). Rejstatus flips between 0 and 1, and the status box gets "UserRejected" or is cleared
    ''' to match.
    ''' </summary>
    Private Sub Repchkedit1_CheckedChanged(sender As Object, e As EventArgs) Handles Repchkedit1.CheckedChanged
        If Me.grvwInRejection.RowCount = 0 Then
            Exit Sub
        End If
        If Me.grvwInRejection.GetRowCellValue(Me.grvwInRejection.FocusedRowHandle, "RejDate").ToString().StartsWith("DBCRDATE", StringComparison.OrdinalIgnoreCase) Then
            If Me.grvwInRejection.GetRowCellValue(Me.grvwInRejection.FocusedRowHandle, "Rejstatus").ToString() = 0 Then
                Me.grvwInRejection.SetRowCellValue(Me.grvwInRejection.FocusedRowHandle, "Rejstatus", 1)
                Me.ctxtInstatus.Text = "UserRejected"
            Else
                Me.grvwInRejection.SetRowCellValue(Me.grvwInRejection.FocusedRowHandle, "Rejstatus", 0)
                Me.ctxtInstatus.Text = ""
            End If
        End If
    End Sub

    ''' <summary>
    ''' Empty input is allowed and skips the check. An unknown maker code (type-3 lookup returns
    ''' nothing) shows a message, clears the box and asks for focus again. e.Cancel is left unset.
    ''' </summary>
    Private Sub ctxtMaker_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles ctxtMaker.Validating
        If ctxtMaker.Text.ToString.Trim = "" Then Exit Sub
        Dim strFinalSQL As String
        strFinalSQL = objmastersetting.getinwardValidation(gstrCLTUserId, 3, ctxtMaker.Text.Trim(), "", "", "", gstrSecondRef)
        Dim clsaccVal As clsValidate = New clsValidate
        Dim SuGrDefaultValue As String = clsaccVal.GetRecord(strFinalSQL, gstrSecondRef)
        If SuGrDefaultValue = "" Then
            Dim msgresult1 As DialogResult = XtraMessageBox.Show(UI.Messages(5138968), Text)
            ctxtMaker.Text = ""
            ctxtMaker.Focus()
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' One handler serves three boxes; sender.Tag decides both the dialog caption and which box
    ''' gets the result. Any tag other than the first two falls through to ctxtChecker2. The query
    ''' is built from the Tag, not the typed text. If the dialog returns "E102|Name|...", element 0
    ''' gives "E102".
    ''' </summary>
    Private Sub ctxtChecker_KeyDown(sender As Object, e As KeyEventArgs) Handles ctxtChecker.KeyDown, ctxtMaker.KeyDown, ctxtChecker2.KeyDown
        Try
            If e.KeyCode = Keys.F2 Then
                Using objSearchrcd As New frmCommonSearch
                Dim strretruncodesql As String = ""
                strretruncodesql = objmastersetting.getinwardValidation(gstrCLTUserId, 3, sender.Tag, "", "", "", gstrSecondRef)
                ' Cleared before the dialog opens. The region search sets this global to a value,
                ' so this reset keeps that value out of this search.
                gstrValidatedgrid = ""
                With objSearchrcd
                    If sender.Tag = UI.Messages(4611709) Then
                        .pcSearchFormCap = UI.Messages(5139009)
                    ElseIf sender.Tag = UI.Messages(1811340) Then
                        .pcSearchFormCap = UI.Messages(1855267)
                    ElseIf sender.Tag = UI.Messages(5129647) Then
                        .pcSearchFormCap = UI.Messages(5139038)
                    End If
                    .StartPosition = FormStartPosition.CenterParent
                    .SearchSQL = strretruncodesql
                    .SearchFiledsList = "user_layerid ,emp_codeid,name,grp_name,formcode,"
                    .OrderBy = "user_layerid desc"
                End With
                objSearchrcd.grvwSearch.OptionsView.ShowAutoFilterRow = True
                Dim msgresult1 As DialogResult
                msgresult1 = objSearchrcd.ShowDialog(Me)
                If objSearchrcd.pcSearchRetString <> "" Then
                    Dim arryaccounts() As String
                    arryaccounts = Split(objSearchrcd.pcSearchRetString, "|", , CompareMethod.Text)
                    If sender.Tag = UI.Messages(4611709) Then
                        ctxtChecker.Text = arryaccounts(0).Trim
                    ElseIf sender.Tag = UI.Messages(1811340) Then
                        ctxtMaker.Text = arryaccounts(0).Trim
                    Else
                        ctxtChecker2.Text = arryaccounts(0).Trim
                    End If
                End If
                End Using
            End If
        Catch ex As Exception
            ShowError(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Shared by both checker boxes through late-bound sender members. It uses the same type-3
    ''' lookup as the maker check, but with its own message.
    ''' </summary>
    Private Sub ctxtChecker_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles ctxtChecker.Validating, ctxtChecker2.Validating
        If sender.text.ToString.Trim = "" Then Exit Sub
        Dim strFinalSQL As String
        strFinalSQL = objmastersetting.getinwardValidation(gstrCLTUserId, 3, sender.Text.Trim(), "", "", "", gstrSecondRef)
        Dim clsaccVal As clsValidate = New clsValidate
        Dim SuGrDefaultValue As String = clsaccVal.GetRecord(strFinalSQL, gstrSecondRef)
        If SuGrDefaultValue = "" Then
            Dim msgresult1 As DialogResult = XtraMessageBox.Show(UI.Messages(5139071), Text)
            sender.text = ""
            sender.focus()
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Does nothing unless strldRegionCode has a value. The typed text is upper-cased into
    ''' gstrasycsearchVal for the dialog.
    ''' </summary>
    Private Sub ctxtldregioncode_KeyDown(sender As Object, e As KeyEventArgs) Handles ctxtldregioncode.KeyDown
        Try
            Using objSearchrcd As New frmCommonSearch
            If strldRegionCode = "" Then Exit Sub
            If e.KeyCode = Keys.F2 Then
                gstrValidatedgrid = UI.Messages(1168683)
                gstrasycsearchVal = UCase(sender.Text)
                Dim msgresult1 As DialogResult
                msgresult1 = objSearchrcd.ShowDialog(Me)
                ' Reset after the dialog closes, so later searches that read this global do not
                ' inherit the region mode.
                gstrValidatedgrid = ""
                If objSearchrcd.pcSearchRetString <> "" Then
                    Dim arryaccounts() As String
                    arryaccounts = Split(objSearchrcd.pcSearchRetString, "|", , CompareMethod.Text)
                    ' Unlike the maker/checker search, this takes element 1. For "X|R01|..." the
                    ' box gets "R01".
                    ctxtldregioncode.Text = arryaccounts(1).ToString
                End If
            End If
            End Using
        Catch ex As Exception
            ShowError(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Type-15 lookup. On failure the bad text is kept and focus is requested back, whereas the
    ''' maker/checker checks clear the box.
    ''' </summary>
    Private Sub ctxtldregioncode_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles ctxtldregioncode.Validating
        Try
            If strldRegionCode = "" Or ctxtldregioncode.Text.ToString.Trim = "" Then Exit Sub
            Dim strFinalSQL As String
            strFinalSQL = objmastersetting.getinwardValidation(gstrCLTUserId, 15, ctxtldregioncode.Text.Trim(), "", "", "", gstrSecondRef)
            Dim clsaccVal As clsValidate = New clsValidate
            Dim SuGrDefaultValue As String = clsaccVal.GetRecord(strFinalSQL, gstrSecondRef)
            If SuGrDefaultValue = "" Then
                Dim msgresult1 As DialogResult = XtraMessageBox.Show(UI.Messages(5139116), Text)
                Me.ctxtldregioncode.Focus()
                Exit Sub
            End If
        Catch ex As Exception
            ShowError(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Lets the keyboard open any of these five lookups with Space; showpopup is called late-bound
    ''' on whichever control raised the event.
    ''' </summary>
    Private Sub leInDocumentType_KeyDown(sender As Object, e As KeyEventArgs) Handles leInDocumentType.KeyDown, leInAccountType.KeyDown, lecourieredit.KeyDown, leOutDocumentType.KeyDown, leOutAccountType.KeyDown
        If e.KeyCode = Keys.Space Then
            sender.showpopup()
        End If
    End Sub
    ''' <summary>
    ''' All update work is delegated to fnupdatedetails.
    ''' </summary>
    Private Sub BtnUpdate_Click(sender As Object, e As EventArgs) Handles BtnUpdate.Click
        fnupdatedetails()
    End Sub

    ''' <summary>
    ''' Keeps SRonline and SROnlineData paired: ticking one while the other reads 0 puts the ticked
    ''' one back to 0. For example, with SRonline = 0, checking SROnlineData resets it to 0. Val of
    ''' an empty cell is 0, so a blank partner also blocks the tick.
    ''' </summary>
    Private Sub RepoChkSR_CheckedChanged(sender As Object, e As EventArgs) Handles RepoChkSR.CheckedChanged
        If Me.GrVwUpdateStatus.FocusedColumn.Name = "SROnlineData" Then
            If (Val(Me.GrVwUpdateStatus.GetRowCellValue(Me.GrVwUpdateStatus.FocusedRowHandle, "SRonline").ToString().Trim) = 0) Then
                Me.GrVwUpdateStatus.SetRowCellValue(Me.GrVwUpdateStatus.FocusedRowHandle.ToString(), "SROnlineData", 0)
            End If
        ElseIf Me.GrVwUpdateStatus.FocusedColumn.Name = "SRonline" Then
            If (Val(Me.GrVwUpdateStatus.GetRowCellValue(Me.GrVwUpdateStatus.FocusedRowHandle, "SROnlineData").ToString().Trim) = 0) Then
                Me.GrVwUpdateStatus.SetRowCellValue(Me.GrVwUpdateStatus.FocusedRowHandle.ToString(), "SRonline", 0)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Gives IMenuDetails the main form's mnuInOutMaster item as this form's menu entry.
    ''' </summary>
    Public ReadOnly Property Menu As DevExpress.XtraBars.BarButtonItem Implements IMenuDetails.Menu
        Get
            Return My.Forms.frmMain.mnuInOutMaster
        End Get
    End Property

End Class
