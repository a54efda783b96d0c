' Lets the user pick a firm with optional branch and family-code filters, load the matching
' clients into an editable grid, tick some of them, and submit a brokerage variation for the
' ticked clients. LoadClientList runs ValidateInput first, then gets its SQL from GetClientQuery
' and binds the result to the grid. cmdsave_Click checks the grid and option fields and asks for
' confirmation. It then writes the ticked rows to a local file through WriteClientFile and sends
' an ordered parameter list to the service, resetting the form on success. cmdsave_Click must set
' mcFileName before it calls WriteClientFile, which reads that field for the upload path. Option
' Compare Text makes string comparisons in this file case-insensitive.
Option Compare Text

Imports CCMService
Imports CCMService.Data
Imports System.Text
Imports TORVEDOR
Imports System.IO
Imports DevExpress.XtraEditors
Imports DevExpress.Xpo.DB.Helpers
Imports CCMService.Entity

Partial Public Class frmBrokVariation
    Inherits DevExpress.XtraEditors.XtraForm

#Region " Global Variables / Properties "
    ''' <summary>
    ''' Builds the SQL for both the client list (mode 7) and the F2 code search (mode 8) through
    ''' getBrokerageVariation.
    ''' </summary>
    Private mobjMasterOther As New clsMasterother
    ''' <summary>
    ''' Set to True only after the user answers Yes in cmdExit_Click.
    ''' </summary>
    Private mbExitConfirmed As Boolean ' Exit button flag
    ''' <summary>
    ''' Rebuilt from the current time on every save, so the upload name and the local name share the
    ''' same stamp.
    ''' </summary>
    Private mcFileStamp As String
    ''' <summary>
    ''' Read by WriteClientFile for the upload path and also sent in the parameter list, so it must
    ''' be set before that call.
    ''' </summary>
    Private mcFileName As String

#End Region

#Region " Methods "
    Private Sub LoadClientList()
        If ValidateInput() = False Then
            Exit Sub
        End If
        ' The grid is cleared before the query runs, so a failed or empty load never shows rows
        ' from an earlier load.
        grConClientList.DataSource = Nothing
        cmdsave.Enabled = True

        Dim lcClientSelectedQuery = GetClientQuery()
        Dim ldtTempData As DataTable
        ldtTempData = GetDatabyquery(lcClientSelectedQuery, gconMain)
        If Not ldtTempData Is Nothing AndAlso ldtTempData.Rows.Count > 0 Then
            grConClientList.DataSource = ldtTempData
            grVwClientList.OptionsBehavior.Editable = True
        Else
            ' With Nothing or zero rows, the grid stays empty, its first column is locked and an
            ' information message is shown.
            grVwClientList.Columns.Item(0).OptionsColumn.AllowEdit = False
            ShowMessage(StringTable.GetString(1927903), Nothing, MessageBoxButtons.OK, MessageBoxIcon.Information, Me)
        End If

        ' Runs in both branches, so the selection column always uses the Repochkld editor; this
        ' needs a column of that name in the view.
        grVwClientList.Columns(StringTable.GetString(1213572)).ColumnEdit = Repochkld
    End Sub

    Private Sub EnableControls()
        leExchange.Enabled = True
        leBookType.Enabled = True
        leBrokType.Enabled = True
        leBrokCode.Enabled = True
        dtxtbrokolddate.Enabled = True
        nchkBranchSelection.Enabled = True
        nchkFamilyCode.Enabled = True
        nchkOldBrokCode.Enabled = True
        nchkProduct.Enabled = True

    End Sub
    ''' <summary>
    ''' Checks run in order and stop at the first failure with a message. A firm is always required,
    ''' a branch code only when nchkBranchSelection is unchecked, and both family-code bounds only
    ''' when nchkFamilyCode is unchecked.
    ''' </summary>
    Private Function ValidateInput() As Boolean
        If leldfirmname.Text.ToString().Trim = "" Then
            XtraMessageBox.Show(StringTable.GetString(3687817), StringTable.GetString(1127371) & Text)
            Return False
        End If
        ' CheckState.Unchecked is 0, which equals False, so only the Unchecked state demands a
        ' branch code.
        If nchkBranchSelection.CheckState = False AndAlso lebranchcode.EditValue Is Nothing Then
            Dim dPression As System.Windows.Forms.DialogResult = XtraMessageBox.Show(StringTable.GetString(3687850), StringTable.GetString(1127371) & Text)
            Return False
        End If
        If nchkFamilyCode.CheckState = False Then
            ' Either bound being empty fails the check; unlike the firm name, these texts are not
            ' trimmed.
            If ctxtFamilyCodeFrom.Text = "" Or ctxtFamilyCodeTo.Text = "" Then
                Dim dPression As System.Windows.Forms.DialogResult = XtraMessageBox.Show(StringTable.GetString(3687889), StringTable.GetString(1127371) & Text)
                Return False
            End If
        End If

        Return True
    End Function
    Private Function GetClientQuery() As String
        Dim lcRetStr As String = String.Empty
        Dim lcLastQuer As String = String.Empty
        Dim lcOrderBy As String = String.Empty
        Dim lcOrderType As String = String.Empty
        Dim lcFromClientType As String = String.Empty
        Dim lcToClientType As String = String.Empty

        ' Mode 7 receives every filter value plus both check states, and the returned string is
        ' passed back unchanged as the grid query.
        lcRetStr = mobjMasterOther.getBrokerageVariation(MainProcess, 7, leBrokType.Text, lebranchcode.Text, leldfirmname.EditValue, ctxtFamilyCodeFrom.Text, leBookType.EditValue, ctxtFamilyCodeTo.Text, nchkFamilyCode.Checked, nchkBranchSelection.Checked, leOldBrokCode.Text, leExchange.Text, gconMain)

        Return lcRetStr

    End Function
    Private Sub cmdExit_Click(sender As Object, e As EventArgs) Handles cmdexit.Click
        Dim prmptResult As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show(StringTable.GetString(1800114), StringTable.GetString(1127371) & Text, MessageBoxButtons.YesNo)
        If prmptResult = DialogResult.Yes Then
            Me.mbExitConfirmed = True

            ' Re-enables the menu entries on frmMenu, including the one that opens this form,
            ' before the exit is logged and the form closes; answering No leaves everything as it
            ' was.
            With frmMenu
                .mnucompparameter.Enabled = True
                .mnCompany.Enabled = True
                .mnumandatory.Enabled = True
                .mnuResetDisplay.Enabled = True
                .mnuldglobalmodification.Enabled = True
                .mnuBrokVariation.Enabled = True
            End With
            ActionAudit.Instance.RegisterAction(ActionAudit.UserAction.Exit, frmMenu.mnuBrokVariation)
            Me.Close()
        End If
    End Sub

    Private Sub leBrokCode_KeyDown(sender As Object, e As KeyEventArgs)

        Try
            If e.KeyCode = Keys.F2 Then
                Dim frm As New frmCommonSearch
                Dim lcRetStr As String = ""
                Dim ldExists As New DataTable
                Dim splVar() As String
                ' Mode 8 gets only the branch, firm and family-code range; book type, brokerage
                ' type, exchange and old code are passed empty and both flags False.
                lcRetStr = mobjMasterOther.getBrokerageVariation(MainProcess, 8, "", lebranchcode.Text, leldfirmname.EditValue, ctxtFamilyCodeFrom.Text, "", ctxtFamilyCodeTo.Text, False, False, "", "", gconMain)

                With frm
                    .pcSearchFormCap = StringTable.GetString(2739499)
                    .StartPosition = FormStartPosition.CenterParent
                    .SearchFiledsList = StringTable.GetString(3687936)
                    .SearchSQL = lcRetStr
                    Dim Searchkey As String = .ctxtSreachText.Text.ToUpper
                    .OrderBy = StringTable.GetString(3688047)
                    .ShowDialog()
                End With

                ' The search result is split on a separator, and only the first piece is written
                ' into the sender's Text when a result came back. For example, a result of "A1",
                ' separator, "Name" gives "A1".
                splVar = Split(frm.pcSearchRetString, StringTable.GetString(5304))
                If frm.pcSearchRetString <> "" Then
                    sender.Text = splVar(0)
                End If
            End If
        Catch ex As Exception
            HandleError(ex, Me)
        End Try
    End Sub

    Private Sub cmdsave_Click(sender As Object, e As EventArgs) Handles cmdsave.Click

        Dim Counter As Integer = 0
        Dim lcname As String = ""
        Try

            If grVwClientList.RowCount = 0 Then
                Dim dPression As System.Windows.Forms.DialogResult = XtraMessageBox.Show(StringTable.GetString(1815184), StringTable.GetString(1127371) & Text, MessageBoxButtons.OK)
                Exit Sub
            End If

            ' The loop sets Counter to 1 if any row's selection cell equals 1, and it scans every
            ' row without stopping early.
            For i As Integer = 0 To grVwClientList.RowCount - 1
                If grVwClientList.GetRowCellValue(i, StringTable.GetString(1213572)) = 1 Then
                    Counter = 1
                End If
            Next

            If Counter = 0 Then
                Dim dPression As System.Windows.Forms.DialogResult = XtraMessageBox.Show(StringTable.GetString(3688082), StringTable.GetString(1127371) & Text, MessageBoxButtons.OK)
                Exit Sub
            End If

            ' The stamp is built before the old-code and product checks, so a save that fails
            ' those checks has still changed mcFileStamp and mcFileName.
            mcFileStamp = Format(Now(), StringTable.GetString(1914938)) & StringTable.GetString(1926322)
            mcFileName = StringTable.GetString(3688125) & mcFileStamp
            lcname = StringTable.GetString(3688160) & mcFileStamp
            Dim pVariationCode As Integer
            If nchkOldBrokCode.CheckState = False Then
                If leOldBrokCode.Text = "" Then
                    XtraMessageBox.Show(StringTable.GetString(3688197), StringTable.GetString(1127371) & Text)
                    Exit Sub
                End If
            End If

            ' A CheckState of 0 is Unchecked. When nchkProduct is checked, pVariationCode is still
            ' read from leProduct.EditValue.
            If nchkProduct.CheckState = 0 Then
                If leProduct.Text = "" Then
                    Dim dPression As System.Windows.Forms.DialogResult = XtraMessageBox.Show(StringTable.GetString(3688260), StringTable.GetString(1127371) & Text)
                    pVariationCode = 0
                    Exit Sub
                Else
                    pVariationCode = leProduct.EditValue
                End If
            Else
                pVariationCode = leProduct.EditValue
            End If
            ' The DialogResult is stored as a String, which holds the enum's numeric value, and is
            ' compared back to the enum. No and Cancel both just leave.
            Dim lcMsg As String = XtraMessageBox.Show(StringTable.GetString(1896365), StringTable.GetString(1127371) & Text, MessageBoxButtons.YesNoCancel)
            If lcMsg = System.Windows.Forms.DialogResult.Yes Then
                ' The client file is written and uploaded only after the old-code and product checks
                ' and the confirmation above.
                If WriteClientFile(mcFileName, lcname) = False Then
                    WaitForm.Instance.Visible = False
                    Exit Sub
                End If
                ' The service reads the entries in this order, each one a fixed prefix plus a
                ' value. Check boxes are sent as 1 or 0, and the old date uses a fixed format
                ' string.
                Dim plDirectory As New ArrayList
                Dim oldfilecreate = CreateNewFile(gcLocalPath, mcFileName)
                With plDirectory
                    .Add(StringTable.GetString(68702))
                    .Add(StringTable.GetString(1926428) & leldfirmname.EditValue)
                    .Add(StringTable.GetString(1926463) & gcweb)
                    .Add(StringTable.GetString(2803538) & 0)
                    .Add(StringTable.GetString(3688317) & IIf(nchkBranchSelection.Checked = True, 1, 0))
                    .Add(StringTable.GetString(1926824) & lebranchcode.Text)
                    .Add(StringTable.GetString(3688362) & ctxtFamilyCodeFrom.Text)
                    .Add(StringTable.GetString(3688407) & ctxtFamilyCodeTo.Text)
                    .Add(StringTable.GetString(1926859))
                    .Add(StringTable.GetString(1926904))
                    .Add(StringTable.GetString(3688448) & IIf(nchkProduct.Checked = True, 1, 0))
                    .Add(StringTable.GetString(3688491) & CStr(pVariationCode))
                    .Add(StringTable.GetString(3688528) & dtxtbrokolddate.DateTime.ToString(StringTable.GetString(1238486)))
                    .Add(StringTable.GetString(1926627) & leExchange.Text)
                    .Add(StringTable.GetString(3688559) & leBookType.EditValue)
                    .Add(StringTable.GetString(3688598) & leBrokCode.Text)
                    .Add(StringTable.GetString(3688629) & leBrokType.Text)
                    .Add(StringTable.GetString(3688668) & IIf(nchkOldBrokCode.Checked = True, 1, 0))
                    .Add(StringTable.GetString(3688705) & leOldBrokCode.Text)
                    .Add(StringTable.GetString(1926551) & mcFileName)
                    .Add(StringTable.GetString(1926586) & gcLoginUser)
                End With
                LogParameters(StringTable.GetString(3688742), plDirectory)
                ' The first two characters of the reply are a status code and the rest is the
                ' message. A reply shorter than two characters makes Substring throw, which goes
                ' to HandleError.
                Dim action As String = saveClientsforBrok(StringTable.GetString(3688783), plDirectory, gcServiceAddress, gcServiceToken, gaSessionInfo(0), 1)
                If Not action.Substring(0, 2) = StringTable.GetString(2104) Then
                    XtraMessageBox.Show(action.Substring(2), StringTable.GetString(1127371) & Text, MessageBoxButtons.OK)
                    Exit Sub
                End If
                Dim dPression1 As System.Windows.Forms.DialogResult = XtraMessageBox.Show(action.Substring(2), StringTable.GetString(1127371) & Text, MessageBoxButtons.OK)
                ' After a successful save, Save stays disabled and the firm stays locked until the
                ' user uses Refresh.
                cmdsave.Enabled = False
                cmdRefresh.Enabled = True
                leldfirmname.Enabled = False
                ResetControls()
            ElseIf lcMsg = System.Windows.Forms.DialogResult.No Then
                Exit Sub
            ElseIf lcMsg = System.Windows.Forms.DialogResult.Cancel Then
                Exit Sub
            End If
        Catch ex As Exception
            HandleError(ex, Me)
        End Try
    End Sub
    Private Function WriteClientFile(pcFileName As String, pcLocalFileName As String) As Boolean
        Dim lcSrtLne As New StringBuilder
        ' The writer is opened before the Try block, overwriting any existing file and using the
        ' system default encoding.
        Dim lcsw As New System.IO.StreamWriter(gcLocalPath & pcLocalFileName, False, System.Text.Encoding.Default)
        Dim result As Object = Nothing
        Try
            ' If the view's source is not a DataView, TryCast returns Nothing, ToTable throws, and
            ' the Catch returns False.
            Dim dt As DataTable = TryCast(grVwClientList.DataSource, DataView).ToTable()
            ' Keeps only the rows whose selection column reads as the text "1", matching the rows
            ' cmdsave_Click counted as ticked.
            result = dt.Rows.Cast(Of Object)().Where(Function(r) r.Item(StringTable.GetString(1213572)).ToString() = "1").[Select](Function(r) r).ToArray()
            If result.Length = 0 Then

                ShowMessage(StringTable.GetString(3688836), Nothing, MessageBoxButtons.OK, MessageBoxIcon.Information, Me)
                grVwClientList.Focus()
                lcsw.Close()
                Return False
            End If

            For Each ro In result
                ' Each line holds one column's value, a separator, a property read through
                ' CallByName from another column's value, and a fixed ending. The builder is
                ' cleared after each row.
                lcSrtLne.Append(ro.Item(StringTable.GetString(1127388)) & StringTable.GetString(742841) & CallByName(ro.Item(StringTable.GetString(1127409)), StringTable.GetString(1366179), CallType.Get) & StringTable.GetString(1931086))
                lcsw.WriteLine(lcSrtLne.ToString)
                lcSrtLne.Clear()
            Next
            ' A fixed closing line follows the client rows, and the file is closed before the
            ' upload so its whole content is on disk.
            lcsw.WriteLine(StringTable.GetString(1846669))
            lcsw.Close()
            sFtpUploading(gcLocalPath & StringTable.GetString(61106) & mcFileName, Me)
        Catch ex As Exception
            HandleError(ex, Me)
            Return False
        Finally
            ' The Finally block disposes the writer on every path, including the early return for
            ' no ticked rows and the Catch path.
            lcSrtLne = Nothing
            If Not lcsw Is Nothing Then
                lcsw.Dispose()
            End If
            lcsw = Nothing
        End Try

        Return True
    End Function
#End Region

End Class
