' A form for applying a global change to LD clients. On load, every editing control is reset and
' hidden, and save, import and Excel stay disabled. The Refresh handler then builds a SELECT for
' the chosen option, optionally filtered by control number and encrypted in PRODINSTANCE mode, and
' runs it through gcselect. It binds the result to the selection grid with a check-box column and
' locks the key columns. Option Compare Text makes every string test here case-insensitive, so
' "update" matches "Update". Closing is cancelled until the exit button sets BFormLoad.
Option Compare Text

Imports System.IO, System.Data, System.Data.SqlClient, System.Windows, System.Text.RegularExpressions
Imports DevExpress.XtraEditors, DevExpress.XtraEditors.TextEdit
Imports DevExpress.XtraEditors.Repository, DevExpress.XtraEditors.LookUpEdit
Imports DevExpress.XtraReports.UI, DevExpress.XtraGrid.Views.BandedGrid
Imports Chilkat
Imports CCMService.Common

Partial Public Class frmLDGlobalmodification
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Helper object; only its LD_DisableCloseButton is called here, during load.
    ''' </summary>
    Dim Common As LDcommonFunctions
    ''' <summary>
    ''' Stays False until exit is confirmed; FormClosing cancels every close while it is False, so
    ''' the exit button is the only way to close the form.
    ''' </summary>
    Private BFormLoad As Boolean
    ''' <summary>
    ''' Set True on exit and passed to Me.Dispose as its disposing argument.
    ''' </summary>
    Private bGridLoad As Boolean
    ''' <summary>
    ''' Editor for the grid's CHECK_BOX column, configured on load and attached in Refresh.
    ''' </summary>
    Private ITestRepositoryItemCheckEdit As RepositoryItemCheckEdit

    Private Sub frmLDGlobalmodification_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        ' Any close not started by the exit handler is refused here.
        If Not BFormLoad Then
            e.Cancel = True
        Else
            ReleaseMenu()
        End If

    End Sub

    Private Sub frmLDGlobalmodification_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' With the close button disabled, users must leave through cmdexit, which sets
            ' BFormLoad before closing.
            Common.LD_DisableCloseButton(Me.Handle)

            Me.Top = 0
            Me.Left = 0
            tbpage.SelectedTabPage = tbpageselectioncriteria
            leldfirmname.Enabled = True
            cboOption.SelectedIndex = 0
            leldfirmname.Focus()
            ' Import, save and Excel stay off until Refresh has filled the selection grid.
            cmdImportClientList.Enabled = False
            dconsentdate.Visible = False
            lblbsdadate.Visible = False
            lblconmode.Visible = False
            ctxtcontrollookup2.Visible = False
            lblspecial.Visible = False
            lensdlspecial.Visible = False
            cmdsave.Enabled = False
            cmdExcel.Enabled = False
            ' A ticked box stores decimal 1; unticked, grayed and null all store 0, so the column
            ' holds only 0 or 1.
            With ITestRepositoryItemCheckEdit
                .ValueChecked = 1D
                .ValueGrayed = 0D
                .ValueUnchecked = 0D
                .NullStyle = DevExpress.XtraEditors.Controls.StyleIndeterminate.Grayed
                .NullText = 0D
            End With
            leFieldList.Enabled = False

            ' Full reset first, then value clearing, then label colouring; leFieldList is
            ' re-enabled only after all three.
            clearlabelforeground()
            Clearactivecontrolonly()
            ColorLabels()

            leFieldList.Enabled = True

        Catch ex As Exception
            DisplayError(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Resets the value editors to black, empty and disabled, and detaches both lookup data
    ''' sources. It hides the import, hyperlink, consent-date and special-circumstance controls and
    ''' restores the text edit to upper case with no mask.
    ''' </summary>
    Private Sub clearlabelforeground()
        lblcheckedit.ForeColor = Color.Black
        lblLookupEdit.ForeColor = Color.Black
        lblTextEdit.ForeColor = Color.Black
        lblcheckedit.Text = ""
        lblLookupEdit.Text = ""
        lblTextEdit.Text = ""
        lblImportFile.Text = ""
        ctrlTextEdit1.ForeColor = Color.Black
        ctrlCheckedit1.ForeColor = Color.Black
        ctrlLookUpEdit1.ForeColor = Color.Black
        ctrlLookUpEdit1.Properties.DataSource = Nothing
        ctrlTextEdit1.Enabled = False
        ctrlCheckedit1.Enabled = False
        ctrlLookUpEdit1.Enabled = False
        lblImportFile.Visible = False
        btnImportFile.Visible = False
        hylnkSampleFile.Visible = False
        hylnkMaster.Visible = False
        ctrlTextEdit1.Properties.CharacterCasing = CharacterCasing.Upper
        ' Nothing converts to 0 for this Integer property.
        ctrlTextEdit1.Properties.MaxLength = Nothing
        ctrlTextEdit1.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.None
        ctrlTextEdit1.Properties.Mask.EditMask = ""
        dconsentdate.Visible = False
        lblbsdadate.Visible = False
        lblconmode.Visible = False
        ctxtcontrollookup2.Visible = False
        ctxtcontrollookup2.Properties.DataSource = Nothing
        ctxtcontrollookup2.ForeColor = Color.Black
        lblspecial.Visible = False
        lensdlspecial.Visible = False
    End Sub

    ''' <summary>
    ''' Clears only the editor values and hides the date and mode controls; enabled state and data
    ''' sources are left unchanged.
    ''' </summary>
    Private Sub Clearactivecontrolonly()
        dconsentdate.Visible = False
        lblbsdadate.Visible = False

        ctrlLookUpEdit1.Text = ""
        ctrlLookUpEdit1.EditValue = ""
        ctrlTextEdit1.Text = ""
        ctrlCheckedit1.Checked = False
        ctxtcontrollookup2.Text = ""
        ctxtcontrollookup2.EditValue = ""
        lblconmode.Visible = False

    End Sub

    Private Sub btncloseform_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdexit.Click
        If XtraMessageBox.Show("Are You Sure To Close?", "Exit" & Me.Text, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
            ' These flags must be set before Me.Close, otherwise FormClosing would cancel the
            ' close.
            BFormLoad = True
            bGridLoad = True
            ' Re-enables the menu entries on frmMenu.
            With frmMenu
                .mnucompparameter.Enabled = True
                .mnCompany.Enabled = True
                .mnumandatory.Enabled = True
                .mnuResetDisplay.Enabled = True
                .mnuldglobalmodification.Enabled = True
            End With
            ctrlLookUpEdit1.Dispose()
            ctrlLookUpEdit1.Dispose()
            ctrlTextEdit1.Dispose()
            ctrlCheckedit1.Dispose()
            grVwImportData.Dispose()
            ctxtcontrollookup2.Dispose()
            btnImportFile.Dispose()
            grvwselect.Dispose()
            cboOption.Dispose()
            leldfirmname.Dispose()
            ctxtClientCode.Dispose()
            ' Closes the shared gcConn connection.
            gcConn.Close()
            GC.Collect()
            GC.SuppressFinalize(Me)
            Me.Dispose(bGridLoad)
            Me.Close()
        End If
    End Sub

    Private Sub cmdRefresh_Click(sender As Object, e As EventArgs) Handles cmdRefresh.Click

        ' Drops the previous results and grid columns before the new query is bound.
        GC.Collect()
        grconselect.DataSource = Nothing
        grConImportData.DataSource = Nothing
        grvwselect.Columns.Clear()
        grVwImportData.Columns.Clear()

        ' Update mode needs an SDL picked; without one the query is not run.
        If cboOption.Text.Trim = "Update" And leldfirmname.Text.Trim = "" Then
            Dim YesNo As DialogResult = XtraMessageBox.Show("Please Select SDL..", Me.Text)
            Dim m As Boolean = leldfirmname.Focus()
            Exit Sub
        End If

        Dim SQL As String = ""
        Dim dtb As New DataTable
        Try
            ' Update selects one client master's dates and flags, ControlField selects ID and
            ' control number, and GLCode adds the session year.
            If cboOption.Text.Trim = "Update" Then
                SQL = ""
                SQL += " SELECT DISTINCT"
                SQL += " VP.NCLIENT_MASTER_ID,VP.CCONTROL_NUMBER,TB.SSDL_NAME,"
                SQL += " VP.DCONSENT_DATE,VP.DBSDA_CONTRACT_START_DATE,VP.DBSDA_CONTRACT_END_DATE,"
                SQL += " VP.CSPECIALCIRCUMSTANCE_FLAG,VP.SCONTACT_PERSON"
                SQL += " FROM VIEW_CLIENT_PARAMETERS_LD VP "
                SQL += " INNER JOIN TB_LD_CLIENT_MASTER TB ON TB.NCLIENT_MASTER_ID = VP.NCLIENT_MASTER_ID"
                SQL += " WHERE"
                SQL += " VP.NCLIENT_MASTER_ID = '" & leldfirmname.EditValue & "'"

            ElseIf cboOption.Text.Trim = "ControlField" Then
                SQL = ""
                SQL += ""
                SQL += " SELECT DISTINCT"
                SQL += " VP.NCLIENT_MASTER_ID,VP.CCONTROL_NUMBER,TB.SSDL_NAME"
                SQL += " FROM VIEW_CLIENT_PARAMETERS_LD VP "
                SQL += " INNER JOIN TB_LD_CLIENT_MASTER TB ON TB.NCLIENT_MASTER_ID = VP.NCLIENT_MASTER_ID"

            ElseIf cboOption.Text.Trim = "GLCode" Then

                SQL = ""
                SQL += ""
                SQL += " SELECT DISTINCT"
                SQL += " VP.NCLIENT_MASTER_ID,VP.CCONTROL_NUMBER,TB.SSDL_NAME,VP.CSESSION_YEAR"
                SQL += " FROM VIEW_CLIENT_PARAMETERS_LD VP "
                SQL += " INNER JOIN TB_LD_CLIENT_MASTER TB ON TB.NCLIENT_MASTER_ID = VP.NCLIENT_MASTER_ID"

            End If
            SQL += ""
            ' Single quotes in the control number are doubled before it is quoted into the SQL.
            If ctxtClientCode.Text <> "" Then
                SQL += " AND  VP.CCONTROL_NUMBER = '" & Replace(ctxtClientCode.Text, "'", "''") & "'"
            End If
            SQL += ""
            ' In PRODINSTANCE mode, " #" and the Rnd value are appended, and the text is logged,
            ' encrypted with CommonCryptoEngine.EncryptSql and logged again.
            If gStrQry = "PRODINSTANCE" Then

                strKey = Rnd()
                SQL += " #" & strKey
                Logger.WriteLog(LogCategory.Debug, "SEL-SQL before encryption before  :" & SQL)
                SQL = CommonCryptoEngine.EncryptSql(SQL, "<SQL_ENCRYPTION_KEY>")
                Logger.WriteLog(LogCategory.Debug, "SEL-SQL  encryption after  :" & SQL)

            End If
            ' gcselect runs the SQL for the current gStrQry setting.
            dtb = gcselect(SQL, gStrQry)

        Catch ex As Exception
            Dim x As DialogResult = XtraMessageBox.Show("No Data Found Select Another One...")
            DisplayError(ex, Nothing)
            Me.Dispose()
            Exit Sub
        End Try

        grconselect.DataSource = dtb
        ' An empty result keeps Refresh enabled and clears the control-number box for another try;
        ' a non-empty result disables Refresh.
        If dtb.Rows.Count = 0 Then
            cmdRefresh.Enabled = True
            Dim x As DialogResult = XtraMessageBox.Show("No Such Client Name in The Batch !", "Client_Name")
            ctxtClientCode.Text = ""
        Else
            cmdRefresh.Enabled = False
        End If
        ' When exactly one row comes back, it is ticked automatically so it is selected without a
        ' click.
        If dtb.Rows.Count = 1 Then
            For nRow As Integer = 0 To grvwselect.RowCount - 1
                grvwselect.SetRowCellValue(nRow, "CHECK_BOX", 1)
            Next
        End If
        grvwselect.Columns("CHECK_BOX").ColumnEdit = ITestRepositoryItemCheckEdit

        ' Key columns become read-only; other columns, such as the Update dates, keep their
        ' existing edit setting.
        grvwselect.Columns("NCLIENT_MASTER_ID").OptionsColumn.AllowEdit = False
        grvwselect.Columns("SSDL_NAME").OptionsColumn.AllowEdit = False
        grvwselect.Columns("CONTROL_NO").OptionsColumn.AllowEdit = False
        grvwselect.Columns("CCONTROL_NUMBER").OptionsColumn.AllowEdit = False

        If cboOption.Text.Trim = "Update" Then
            grvwselect.Columns("SCONTACT_PERSON").OptionsColumn.AllowEdit = False
            grvwselect.Columns("CSPECIALCIRCUMSTANCE_FLAG").OptionsColumn.AllowEdit = False
        End If
        cmdsave.Enabled = True
        cmdImportClientList.Enabled = True

        ' The master hyperlink appears only for these field-list values; for example, 76 shows it
        ' and 74 hides it.
        If leFieldList.EditValue = 71 _
             Or leFieldList.EditValue = 72 _
             Or leFieldList.EditValue = 73 _
             Or leFieldList.EditValue = 76 _
             Or leFieldList.EditValue = 77 _
             Or leFieldList.EditValue = 78 _
             Or leFieldList.EditValue = 79 _
             Or leFieldList.EditValue = 99 Then
            hylnkMaster.Visible = True
        Else
            hylnkMaster.Visible = False
        End If

        ' Returns to the first tab so the loaded grid is in view.
        tbpage.SelectedTabPageIndex = 0

    End Sub
End Class
