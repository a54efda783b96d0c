' Shows a client query screen: on load it fills a branch lookup and a grid of client rows from
' queries, and tick boxes enable the branch and date filters. Option Compare Text makes string
' comparisons here case-insensitive, including the column-name Select Case in ShowingEditor.
' ItmDtsClt is the state the handlers share: Load fills it and binds the grid to its DefaultView.
' The editor and check-box handlers read and reset its Include and estimated_premium cells, so
' they depend on Load having filled the table first. cmdExit confirms, re-enables main-menu
' entries, logs an audit action and tears down the form and the shared connection.
Option Compare Text

Imports DevExpress.XtraEditors
Imports CCMService.Common
Imports CCMService.Entity
Imports DevExpress.Data
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Imports CCMService.Authentication

Partial Public Class frmQueryClient
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Client rows loaded in Load; the grid shows them through DefaultView, and
    ''' CheckEdit1_CheckedChanged writes back into them by row position.
    ''' </summary>
    Private ItmDtsClt As DataTable
    Private gcomFun As LDcommonFunctions
    ''' <summary>
    ''' Set to True only once the user confirms closing in cmdExit_Click.
    ''' </summary>
    Private PSblnExit As Boolean
    ''' <summary>
    ''' Holds the check editor that last raised CheckedChanged.
    ''' </summary>
    Private CurrentChk As DevExpress.XtraEditors.CheckEdit
    ''' <summary>
    ''' Its FormatNames supply the entries after "&lt;None&gt;" in cboStyleFormats.
    ''' </summary>
    Private Styles As DevExpress.XtraGrid.Design.XAppearances

    Private Sub frmQueryClient_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        Try
            ' With the title-bar close button disabled, the shown way out is cmdExit, which
            ' restores the main-menu entries before closing.
            myFunction.LD_DisableCloseButton(Me.Handle)
            Me.leBranch.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)

            Me.cboStyleFormats.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)
            Me.grVwSelect.Columns("estimated_premium").DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
            Me.grVwSelect.Columns("estimated_premium").DisplayFormat.FormatString = "n"


            ' Places the form at the top-left corner.
            Me.Top = 0 : Me.Left = 0
            Dim strTitle, strSql, strErrMsg As String
            ' Pushes the main menu's logo and motto controls behind other controls so this form
            ' can be brought to the front.
            With frmMenu
                .PicApexLogo.SendToBack() : .PnlCntrApexlogo.SendToBack() : .PnlApexMoto.SendToBack() : .lblapexMoto.SendToBack()
            End With
            Me.BringToFront()

            ' All four detail choices start checked, so by default every detail category is
            ' selected.
            Dim CmbMovToLedger As DevExpress.XtraEditors.Repository.RepositoryItemCheckedComboBoxEdit = Me.ChkDetailSelection.Properties
            With CmbMovToLedger
                ' Add items to the combo box.
                Dim indexClientname As Integer = .Items.Add("CLIENT NAME")
                Dim indexClientcode As Integer = .Items.Add("CLIENT CODE")
                Dim indexPolicynumber As Integer = .Items.Add("POLICY NUMBER")
                .Items.Add("CLASS")
                ' Set the initial selection and combo box text.
                .Items.Item("CLIENT NAME").CheckState = CheckState.Checked
                .Items.Item("CLIENT CODE").CheckState = CheckState.Checked
                .Items.Item("POLICY NUMBER").CheckState = CheckState.Checked
                .Items.Item("CLASS").CheckState = CheckState.Checked
            End With

            ' Add the style formats to the combo.
            cboStyleFormatAddItems()
            intialImageSettings()
            ' Branch and date filters stay disabled until their tick boxes enable them.
            Me.leBranch.Enabled = False
            Me.ddpDateFrom.Enabled = False : Me.ddpDateTo.Enabled = False : Me.cmbDateCriteria.Enabled = False
            Me.cmbDateCriteria.Text = ""

            strTitle = ""
            strSql = ""
            strSql &= ""
            ' CDbl throws if the flag is not numeric, and the Catch below reports that error. When
            ' the flag is 1, a random key from Rnd is appended and the query is logged before and
            ' after EncryptSql.
            If CDbl(gstrEncryptFlag) = 1 Then
                gstrRandomKey = CStr(Rnd())
                strSql = strSql & "" & gstrRandomKey
                Logger.WriteLog(LogCategory.Debug, "" & strSql)
                strSql = CommonCryptoEngine.EncryptSql(strSql, "")
                Logger.WriteLog(LogCategory.Debug, "" & strSql)
            End If
            ' Fills the leBranch lookup from the branch query.
            strErrMsg = populatefields(Me.leBranch, strSql, gstrCONAME, gstrCLIENTID, gstrBRANCH(0), Nothing, gstrEncryptFlag)

            strSql = ""
            strSql &= ""
            strSql &= ""
            strSql &= ""
            strSql &= ""
            ' Company parameter 16 is spliced into the query text.
            strSql &= "" & gArrCompanyParams(16) & ""
            strSql &= ""
            strSql &= ""
            strSql &= ""
            strSql &= ""
            strSql &= ""
            strSql &= ""
            strSql &= ""
            strSql &= ""
            strSql &= ""
            strSql &= ""
            strSql &= ""
            strSql &= ""
            strSql &= ""
            strSql &= ""
            strSql &= ""
            strSql &= ""
            strSql &= ""
            strSql &= ""
            strSql &= ""
            strSql &= ""
            strSql &= ""
            strSql &= ""
            strSql &= ""
            strSql &= ""
            strSql &= ""
            strSql &= ""
            strSql &= ""
            strSql &= ""
            strSql &= ""
            strSql &= ""
            strSql &= ""
            strSql &= ""
            strSql &= ""
            strSql &= ""
            strSql &= ""
            strSql &= ""
            strSql &= ""
            strSql &= ""
            strSql &= ""
            strSql &= ""
            strSql &= ""
            strSql &= ""
            strSql &= ""
            strSql &= ""
            strSql &= ""
            strSql &= ""
            strSql &= ""
            strErrMsg = String.Empty
            If CDbl(gstrEncryptFlag) = 1 Then
                gstrRandomKey = CStr(Rnd())
                strSql = strSql & "" & gstrRandomKey
                Logger.WriteLog(LogCategory.Debug, "" & strSql)
                strSql = CommonCryptoEngine.EncryptSql(strSql, "")
                Logger.WriteLog(LogCategory.Debug, "" & strSql)
            End If
            ItmDtsClt = GetDataTable(strSql, gstrCONAME, gstrCLIENTID, gstrBRANCH(0), strErrMsg, gstrEncryptFlag)
            ' The first two characters of the message act as a status prefix. On error, only the
            ' text after them is shown, and Load returns before the grid is bound.
            If strErrMsg.Trim().Substring(0, 2) <> "" Then
                Dim dlgResult As Windows.Forms.DialogResult = XtraMessageBox.Show(strErrMsg.Substring(2).Trim(), gstrMsgTitle & Me.Text, MessageBoxButtons.OK)
                Exit Sub
            End If
            ' Marks the loaded rows as unchanged.
            ItmDtsClt.AcceptChanges()
            TabSpecificResult.PageVisible = False
            ' With zero rows, the grid is left unbound and the column setup below is skipped.
            If ItmDtsClt.Rows.Count > 0 Then
                grConSelect.DataSource = ItmDtsClt.DefaultView
                ' The first grid column is treated as a Boolean check column.
                grVwSelect.Columns(0).UnboundType = DevExpress.Data.UnboundColumnType.Boolean
                SetGridViewProperties(grVwSelect)
            End If

        Catch ex As Exception
            ShowErrorMessage(ex, Me)
        End Try
    End Sub


    ''' <summary>
    ''' Clearing first keeps repeated calls from duplicating entries. "&lt;None&gt;" sits at index
    ''' 0, so index 1 selects the first real style when there is one. Otherwise the selection is
    ''' left unchanged.
    ''' </summary>
    Private Sub cboStyleFormatAddItems()
        Me.cboStyleFormats.Properties.Items.Clear()
        With Me.cboStyleFormats
            Dim index As Integer = .Properties.Items.Add("<None>")
            Me.cboStyleFormats.Properties.Items.AddRange(Styles.FormatNames)
            If .Properties.Items.Count > 1 Then .SelectedIndex = 1
        End With

    End Sub

    ''' <summary>
    ''' Unticking clears the date fields and criteria as well as disabling them, so no stale date
    ''' filter remains.
    ''' </summary>
    Private Sub nchkEntireClient_Click(sender As Object, e As EventArgs) Handles nchkEntireClient.Click
        If Me.nchkEntireClient.Checked = True Then : Me.ddpDateFrom.Enabled = True : Me.ddpDateTo.Enabled = True : Me.cmbDateCriteria.Enabled = True
        Else : Me.ddpDateFrom.Enabled = False : Me.ddpDateTo.Enabled = False : Me.cmbDateCriteria.Enabled = False : Me.ddpDateFrom.Text = "" : Me.ddpDateTo.Text = "" : Me.cmbDateCriteria.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' Unticking clears the chosen branch as well as disabling the lookup.
    ''' </summary>
    Private Sub nchkEntireBranch_Click(sender As Object, e As EventArgs) Handles nchkEntireBranch.Click
        If Me.nchkEntireBranch.Checked = True Then : Me.leBranch.Enabled = True
        Else : Me.leBranch.Enabled = False : Me.leBranch.EditValue = ""
        End If
    End Sub

    Private Sub grVWselectEst_ShowingEditor(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles grVwSelect.ShowingEditor
        Try
            ' The focused row's Include value decides whether its Include and estimated_premium
            ' cells can be edited. Other columns are unaffected.
            Dim pInclude As Boolean = Convert.ToBoolean(grVwSelect.GetRowCellValue(grVwSelect.FocusedRowHandle, "Include"))
            Dim mFIeld As String = grVwSelect.FocusedColumn.FieldName
            Select Case mFIeld
                Case "Include", "estimated_premium"
                    If pInclude = False Then
                        ' Cancelling keeps the in-place editor from opening for this cell.
                        e.Cancel = True
                    Else
                        ' Set the format and format string for the entire column.
                        Me.grVwSelect.Columns("estimated_premium").DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
                        Me.grVwSelect.Columns("estimated_premium").DisplayFormat.FormatString = "n"
                    End If

            End Select
        Catch ex As Exception
            ShowErrorMessage(ex, Me)
        End Try
    End Sub

    Private Sub CheckEdit1_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles RepCheckEdit.CheckedChanged
        Try

            ' Negative row handles are not data rows, so only a focused data row is changed.
            If grVwSelect.FocusedRowHandle >= 0 Then
                CurrentChk = CType(sender, DevExpress.XtraEditors.CheckEdit)
                ' Only unchecking does anything. It resets the row's Include and
                ' estimated_premium, commits the change and redraws the grid. Checking leaves the
                ' table as it is.
                Select Case CurrentChk.CheckState
                    Case CheckState.Unchecked
                        ' The grid row handle is used directly as the index into ItmDtsClt.Rows.
                        ItmDtsClt.Rows(grVwSelect.FocusedRowHandle).Item("Include") = ""
                        ItmDtsClt.Rows(grVwSelect.FocusedRowHandle).Item("estimated_premium") = ""
                        ItmDtsClt.AcceptChanges()
                        grVwSelect.RefreshData()
                End Select
            End If

        Catch ex As Exception
            ShowErrorMessage(ex, Me)
        End Try
    End Sub

    Private Sub cmdExit_Click(sender As System.Object, e As System.EventArgs) Handles cmdExit.Click
        ' Nothing happens unless the user answers Yes.
        If XtraMessageBox.Show("Are you sure you want to Close this Form.", gstrMsgTitle & Me.Text, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
            PSblnExit = True
            With frmMenu
                .mnucompparameter.Enabled = True
                .mnCompany.Enabled = True
                .mnumandatory.Enabled = True
                .mnuResetDisplay.Enabled = True
                .menuclquery.Enabled = True

            End With
            ' Records the exit against the client-query menu entry.
            ActionAudit.Instance.RegisterAction(ActionAudit.UserAction.Exit, frmMenu.menuclquery)
            GC.Collect()
            GC.SuppressFinalize(Me)
            ' The form is disposed before Close is called. The shared connection on gobjDataAccess
            ' is disposed afterwards.
            Me.Dispose(True)
            Me.Close()
            gobjDataAccess.gcConn.Dispose()
        End If
    End Sub


End Class
