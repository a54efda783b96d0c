' Keeps broker records in cmm155_delbrok, filtered by Firms, gcActCode and mCucat. It fills the
' form from a server reply and checks input before a save. DisplayRecord takes a row of
' moDataTable, fetches that broker's rows through moRdoClass, and loads either the first row or
' the one for a requested firm number into the controls and the firm grid. Checking runs in two
' stages: mValidDataFromControlForMeth tests the controls and the moDelLnkFrm grid, and
' ld_Validations asks the server to count matching rows. Option Compare Text makes =, Mid
' comparisons and Select Case case-insensitive in this file, while String.Equals and Contains stay
' case-sensitive.
Option Compare Text

Imports CCMService.Entity
Imports CCMService.Entity.Common
Imports CCMService.Entity.Accounts
Imports CCMService.Authentication
Imports TORVEDOR
Imports TORVEDOR.clsConstants
Imports DevExpress.LookAndFeel
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid

Partial Public Class frmDisplayDelbrok
    Inherits FrmLdBase
    Implements IZensatroOperation
    Implements IOperationRole

#Region " Windows Form Designer generated code "
    ''' <summary>
    ''' Service object whose getDisplayDelBrok reply supplies the rows DisplayRecord shows.
    ''' </summary>
    Dim moRdoClass As TORVEDOR.clsLdmasterdetails
    ''' <summary>
    ''' Grid helper that gives mValidDataFromControlForMeth its grid checks and gives
    ''' grVwDelbrokslab_Find its key handling.
    ''' </summary>
    Dim moDelLnkFrm As clsDelLnkFrm

#End Region

#Region "ld_Validation"

    ''' <summary>
    ''' Builds a count query from the current field values and sends it through GetValue. It returns
    ''' True only when the reply starts with "True", and puts the text after the first CRLF in
    ''' lcErrStr, so "True"+CRLF+"0" gives "0". For an "ERROR" reply it takes the text after
    ''' "MESSAGE" in the part before the first "~". Any other reply is shown whole. Both failure
    ''' paths show a message box and return False.
    ''' </summary>
    Private Function ld_Validations(ByRef lcErrStr As String) As Boolean

        ' Each fragment opens with the quote that closes the previous string value, so the SQL is
        ' valid only in this order. String values have their single quotes doubled. Numeric values
        ' go in unquoted through Val, so "abc" becomes 0.
        Dim larrTemp As New ArrayList
        larrTemp.Add("Select count(*) From cmm155_delbrok ")
        larrTemp.Add("Where cmm155_t_firm='" & CStr(Firms).Replace("'", "''"))
        larrTemp.Add("' and cmm155_t_actcode='" & CStr(MainModule.gcActCode).Replace("'", "''"))
        larrTemp.Add("' and cmm155_c_cucat='" & CStr(mCucat).Replace("'", "''"))
        larrTemp.Add("' and cmm155_c_delbrok ='" & ctxtBrokCode.Text.ToString.Trim.Replace("'", "''"))

        larrTemp.Add("' and cmm155_t_desc='" & ctxtBrokDesc.Text.ToString.Trim.Replace("'", "''"))
        ' Side effect: the form-level IsDefault takes the checkbox value here, before the query is
        ' sent.
        IsDefault = (chkIsBrokDefault.Checked)
        larrTemp.Add("' and IS_DEFAULT='" & IsDefault)
        larrTemp.Add("' and cmm155_n_minbrok_perOrder=" & Val(dtxtMinBrok.Text))
        larrTemp.Add(" and cmm155_c_firmno='" & CStr(GetSelectedFirmNos()).Replace("'", "''"))
        larrTemp.Add("' and cmm155_t_maker='" & CStr(MainModule.gcUserName).Replace("'", "''"))
        larrTemp.Add("' and cmm155_n_maxOrderBrok=" & Val(dtxtMaxOrderBrok.Text))
        larrTemp.Add(" and cmm155_t_compcode='" & CStr(MainModule.gcCompCode).Replace("'", "''"))


        Dim lnCount As Object = GetValue("cmm155_delbrok", larrTemp, gcCompCode, _
                                gcSessionId, gcDbNames(0), 1)
        ' Under Option Compare Text, Mid matches "True" in any letter case.
        If Mid(lnCount, 1, 4) = "True" Then
            Dim lcSplit() As String = Split(lnCount, vbCrLf, , CompareMethod.Text)
            lcErrStr = lcSplit(1).Trim
        ElseIf lnCount.Contains("ERROR") Then
            Dim lcSplit() As String = lnCount.Split("~")
            lcErrStr = lcSplit(0).Substring(lcSplit(0).IndexOf("MESSAGE") + "MESSAGE".Length)
            ld_MsgBox(lcErrStr, Nothing, MessageBoxButtons.OK, MessageBoxIcon.Information, Me)
            Return False
        Else
            lcErrStr = lnCount
            ld_MsgBox(lcErrStr, Nothing, MessageBoxButtons.OK, MessageBoxIcon.Information, Me)
            Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' Treats a control as empty when its EditValue text is empty or "-1", and then shows errMsg in
    ''' a tooltip beside it. objCtrl is late-bound, so the control must have an EditValue property.
    ''' </summary>
    Private Function mValidDataFromControls(ByVal objCtrl As Object, ByVal errMsg As String) As Boolean

        If objCtrl.EditValue.ToString().Equals(String.Empty) Or objCtrl.EditValue.ToString().Equals("-1") Then
            moCcmTooltip.ShowToolTip(objCtrl, errMsg, SystemIcons.Exclamation.ToBitmap(), DevExpress.Utils.ToolTipLocation.LeftCenter, True)
            Return False
        Else
            Return True
        End If

    End Function

    ''' <summary>
    ''' Runs the checks in a fixed order and stops at the first one that fails; that check's own
    ''' tooltip or message is the only feedback. Every empty branch falls through to Return False.
    ''' </summary>
    Private Function mValidDataFromControlForMeth() As Boolean

        'check the choice of "edit firmno" at first
        If mValidDataFromControls(chkCboEditFirmNo, "Firm number cannot be empty.") = False Then

        Else
            ' If CheckCodeExist returns False, validation ends here and the later checks do not
            ' run.
            If mValidDataFromControls(ctxtBrokCode, "Broker code cannot be empty.") = False Then

            ElseIf CheckCodeExist(Nothing) Then

                ' The grid checks pass 999999999.9999 and 999999999.99 as upper limits for the
                ' minimum amount, then test the firm number and default columns.
                If mValidDataFromControls(ctxtBrokDesc, "Broker name cannot be empty.") = False Then

                ElseIf moDelLnkFrm.ld_ValidateChildData(True, "Minimum broker amount", 999999999.9999) = False Then

                ElseIf moDelLnkFrm.ld_ValidateParentData("Maximum order brok", "Minimum broker amount", "Minimum broker amount",
                                                         True).Equals(False) Then

                ElseIf moDelLnkFrm.ld_ValidateChildValue(True, 999999999.99, "Minimum broker amount") = False Then

                ElseIf moDelLnkFrm.ld_checkStrValue(True, True, "Firm number", "CTXTFIRMNO") = False Then

                ElseIf moDelLnkFrm.ld_checkStrValue(True, True, "Is Default", "newData") = False Then

                Else
                    Return True

                End If

            End If
        End If
        Return False
    End Function

#End Region

#Region "ld_Methods"
    ''' <summary>
    ''' Shows the broker at row Lnstr of moDataTable, where -1 means the first row. pFirmNo chooses
    ''' which fetched firm row fills the controls; if no row matches, the first one is used.
    ''' </summary>
    Public Sub DisplayRecord(Optional ByVal Lnstr As Integer = (-1), Optional pFirmNo As String = Nothing)

        If moDataTable.Rows.Count = 0 Then
            Exit Sub
        End If

        ' If a caller has set pcDelBrok, a search for that broker replaces the normal display. The
        ' value is cleared before FindIndex, so a later call does not redirect again.
        If gcCallFlg AndAlso Not pcDelBrok.Equals(String.Empty) Then
            Dim pcTempBroker As String = pcDelBrok
            pcDelBrok = String.Empty
            FindIndex(String.Format("select * from cmm155_delbrok where cmm155_c_delbrok='{0}'", pcTempBroker.Replace("'", "''")), Nothing, True, True)
            Exit Sub
        End If

        Dim lcRetStr As String
        If Lnstr.Equals(-1) Then Lnstr = 0
        ' This is always true here, because an empty table has already returned above.
        If moDataTable.Rows.Count > 0 Then
            lcRetStr = moRdoClass.getDisplayDelBrok(gcInstCode, 1, moDataTable.Rows(Lnstr).Item("CMM155_C_DELBROK"), "",
                                                gcUserName, lcQryFldsFromName)
        End If

        ' The controls and the firm list are cleared before the fetched rows are checked, so an
        ' empty reply leaves the form blank.
        mnuBarAutomate.moLdcommFunc.LD_ClearControls(Me)
        ClearCheckedListBox(chkCboEditFirmNo)
        Dim moDs As DataTable = MainModule.getClassDataSet(lcRetStr, lcQryFldsFromName)

        If moDs.Rows.Count = 0 Then
            Exit Sub
        End If

        Try
            Dim nPos = 0
            If pFirmNo IsNot Nothing Then
                ' Equals on the cell object is an exact match, so a firm number that differs in
                ' case or padding is not found and row 0 is used.
                Dim query = From row In moDs.Rows Where CType(row, DataRow).Item("cmm155_c_firmno").Equals(pFirmNo) Select row


                Dim oList As List(Of Object) = query.ToList
                If oList.Count > 0 Then nPos = moDs.Rows.IndexOf(oList(0))

            End If

            ctxtBrokCode.Text = CStr(getCheckedData(Of String)(moDs.Rows(nPos).Item("CMM155_C_DELBROK")))
            ctxtBrokDesc.Text = CStr(getCheckedData(Of String)(moDs.Rows(nPos).Item("CMM155_T_DESC")))
            dtxtMinBrok.Text = CStr(getCheckedData(Of String)(moDs.Rows(nPos).Item("CMM155_N_MINBROK_PERORDER")))
            dtxtMaxOrderBrok.Text = CStr(getCheckedData(Of String)(moDs.Rows(nPos).Item("CMM155_N_MAXORDERBROK")))
            ctxtMaker.Text = CStr(getCheckedData(Of String)(moDs.Rows(nPos).Item("CMM155_T_MAKER")))
            ctxtChecker.Text = CStr(getCheckedData(Of String)(moDs.Rows(nPos).Item("CMM155_T_CHECKER")))
            ctxtStatus.Text = CStr(getCheckedData(Of String)(moDs.Rows(nPos).Item("CMM155_T_STATUS")))
            ' CBool needs this text to be a Boolean word or a number, for example "True" or "1";
            ' other text throws, and the Catch reports it.
            IsDefault = getCheckedData(Of String)(moDs.Rows(nPos).Item("IS_DEFAULT"))
            chkIsBrokDefault.Checked = CBool(IsDefault)
            ' The firm number is read before FillFirmDetails reloads the list, and it is checked
            ' only if the reloaded list contains it.
            Dim pcFirmNo0 As String = moDs.Rows(nPos).Item("CMM155_C_FIRMNO").ToString.Trim()
            FillFirmDetails(Nothing, Nothing)
            chkCboEditFirmNo.RefreshEditValue()


            If ChkContainFirm(pcFirmNo0, chkCboEditFirmNo) Then
                chkCboEditFirmNo.SetEditValue(pcFirmNo0)
            End If


            GetCheckedOrNot(ctxtBrokCode.Text, CStr(chkCboEditFirmNo.EditValue))

            SetSelect(moDs, grVwFirmDetails)

            If pFirmNo IsNot Nothing Then
                FocusProperRow(pFirmNo, grVwFirmDetails)
            End If

            'focus Selected Record
            mnuBarAutomate.DNFillDisplay.Position = Lnstr
        Catch ex As Exception
            ld_Error(ex, Me)
        Finally
            ' Finally disposes the table even when filling the controls fails.
            If moDs IsNot Nothing Then
                moDs.Dispose()
            End If
            moDs = Nothing
        End Try
    End Sub

#End Region

#Region "ld_Events"

    ''' <summary>
    ''' Tab, Right and Left set IsPreviewKeyDown whatever the category.
    ''' </summary>
    Private Sub grVwDelbrokslab_Find(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles grVwDelbrokslab.KeyDown
        If e.KeyCode = Keys.Tab Or e.KeyCode = Keys.Right Or e.KeyCode = Keys.Left Then
            IsPreviewKeyDown = True
        End If
        ' Only categories "A" and "C" pass the key on; Equals here is case-sensitive, unlike =
        ' under Option Compare Text.
        If Not mCucat.Equals("A") AndAlso Not mCucat.Equals("C") Then
            Exit Sub
        End If


        grVwDelbrokslab_KeyDown(e)
        moDelLnkFrm.setValueGridKeyDown(e)
    End Sub

    Private Sub grVwDelbrokslab_FocusedColumnChanged(ByVal sender As System.Object, ByVal e As DevExpress.XtraGrid.Views.Base.FocusedColumnChangedEventArgs) Handles grVwDelbrokslab.FocusedColumnChanged
        grVwDelbrokslab_FocusedColumnChanged(e)
    End Sub

    ''' <summary>
    ''' Handles clicks in the firm grid only for categories other than "A" and "C", matched in any
    ''' case. It reloads the current broker, focused on the clicked firm number.
    ''' </summary>
    Private Sub grVwTradeDetails_Click(ByVal sender As System.Object, ByVal e As DevExpress.XtraGrid.Views.Grid.RowClickEventArgs) Handles grVwFirmDetails.RowClick

        If mCucat = "A" Or mCucat = "C" Then
            Exit Sub
        End If

        ' Negative handles are DevExpress group or special rows and are skipped. Rows flagged "D"
        ' are ignored too.
        If e.RowHandle >= 0 Then
            If grVwFirmDetails.GetRowCellValue(e.RowHandle, "FLAG").Equals("D") Then
                Exit Sub
            End If
            Dim pcFirmNo = grVwFirmDetails.GetRowCellValue(e.RowHandle, "CMM155_C_FIRMNO")
            Dim pcBrokCode As String = ctxtBrokCode.Text
            FindIndex(String.Format("select * from cmm155_delbrok where cmm155_c_delbrok='{0}'", pcBrokCode.Replace("'", "''")), CStr(pcFirmNo), False, True)
        End If
    End Sub

    Private Sub frmDisplayDelbrok_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        FinalMe()
    End Sub

    Private Sub frmDisplayDelbrok_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        ' The Finally block is empty, so errors from CCMForm_Load still reach the caller.
        Try
            CCMForm_Load()
        Finally
        End Try
    End Sub

    Private Sub frmBrokerCodes_KeyDown(ByVal Sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.F1 Then
            ' F1 opens the topic from Help.chm in the application's startup folder.
            Help.ShowHelp(Me, Application.StartupPath & "\Help.chm", HelpNavigator.TopicId, "Form_del_brok.htm")
        End If
    End Sub

    ''' <summary>
    ''' Picks the help topic by the sender's name. Option Compare Text lets "CHKCBOEDITFIRMNO" and
    ''' "dtxtminBrok" match whatever the case of the control names. dtxtMaxOrderBrok is not in the
    ''' Handles list.
    ''' </summary>
    Private Sub txtBrokCode_KeyDown(ByVal Sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dtxtMinBrok.KeyDown, chkCboEditFirmNo.KeyDown, ctxtBrokDesc.KeyDown, ctxtBrokCode.KeyDown, chkIsBrokDefault.KeyDown
        If e.KeyCode = Keys.F1 Then
            Select Case Sender.name
                Case "ctxtBrokCode"
                    Help.ShowHelp(Me, Application.StartupPath & "\Help.chm", HelpNavigator.TopicId, "txtBrokCode_del_brok.html")

                Case "ctxtBrokDesc"
                    Help.ShowHelp(Me, Application.StartupPath & "\Help.chm", HelpNavigator.TopicId, "Brok_Description_del_brok.html")

                Case "chkIsBrokDefault"
                    Help.ShowHelp(Me, Application.StartupPath & "\Help.chm", HelpNavigator.TopicId, "IS_DEFAULT_del_brok.html")

                Case "CHKCBOEDITFIRMNO"
                    Help.ShowHelp(Me, Application.StartupPath & "\Help.chm", HelpNavigator.TopicId, "Firmno_del_brok.html")

                Case "dtxtminBrok"
                    Help.ShowHelp(Me, Application.StartupPath & "\Help.chm", HelpNavigator.TopicId, "MinimumBroker_del_brok.html")
            End Select
        End If
    End Sub

#End Region

End Class
