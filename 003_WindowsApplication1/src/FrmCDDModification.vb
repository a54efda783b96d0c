' Lets a user load records for the PAN number typed in cTxtPANNo, change risk and PEP values on
' the rows ticked in GrVwMain, and write the ticked rows to a CSV file that can then be announced
' through the SendMessageRequestCR stored procedure. Every query string comes from
' mycls.getCDDModification, chosen by its second argument, and is run through ldDatabase.LD_Select
' or ldCommon.GridDataSource. Refresh has to run first: it fills the grid, and the save and the
' two lookup validators only act on rows already there. Ticked rows hold the strings "1" and "0"
' in xSelect. Option Compare Text makes the string comparisons here, such as the checks for "Yes"
' and "Nho", ignore case.
Option Compare Text
Imports DevExpress.XtraEditors

Public Class FrmCDDModification
    Dim ldToolbar As New LDToolBar
    Dim ldfrmHandler As New LDcommonFunctions
    Dim Closeform As Boolean
    ''' <summary>
    ''' Holds the rows for the typed PAN after refresh. clsGrid then reuses it for each of its own
    ''' query results, so its contents depend on which method ran last.
    ''' </summary>
    Dim dtStatustable As New DataTable
    ''' <summary>
    ''' Scratch field reused for every query string built by getCDDModification; each method
    ''' overwrites it before use.
    ''' </summary>
    Dim strrowstatus As String = String.Empty
    Dim strUserName As String = String.Empty
    Dim strAllrowstatus As String = String.Empty
    Dim arrstrTransaction As New ArrayList
    Dim dtHeader As New DataTable
    ''' <summary>
    ''' The table bound to the grid. clsGrid clones its schema once per refresh and clears and
    ''' refills it on later passes, so the grid keeps the same columns.
    ''' </summary>
    Dim dtHeadermain As New DataTable
    Dim dtdetails As New DataTable
    Dim strpansearch As String
    ''' <summary>
    ''' True once dtHeadermain has been cloned in the current refresh. After that, clsGrid clears
    ''' the table instead of cloning it again.
    ''' </summary>
    Dim datarowcount As Boolean = False
    ''' <summary>
    ''' Row count of the previous clsGrid query. When a new query returns the same count, clsGrid
    ''' stops repeating; frmrefresh resets it to 0.
    ''' </summary>
    Dim rowcount As Integer = 0
    ''' <summary>
    ''' Set only when clsGrid finds the row count unchanged. It stops the recursion and is reset by
    ''' frmrefresh.
    ''' </summary>
    Dim blndatastatus As Boolean = False
    Dim Imasterdata As Integer = 0
    ''' <summary>
    ''' Check editor for xSelect. frmrefresh maps ticked and unticked to "1" and "0", which matches
    ''' what the select-all box and the row tests use.
    ''' </summary>
    Private riTextEdit As New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    ''' <summary>
    ''' Grid lookup for the AddressType column. It is loaded only on the first refresh that finds it
    ''' empty, and kept for later refreshes.
    ''' </summary>
    Private RepositLeRisktype As New DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit
    Dim mycls As New TORVEDOR.clsModification
    Private Sub frmCDDModification_Load(sender As Object, e As EventArgs) Handles Me.Load
        Try
            ' The window's close button is disabled, so the toolbar's exit item is the way out
            ' that restores the main menu items.
            ldfrmHandler.LD_DisableCloseButton(Handle)
            Dim dDCTransactionNos As New ArrayList
            dDCTransactionNos.Add("PEP_FLAG")
            dDCTransactionNos.Add("RiskType")
            dDCTransactionNos.Add("Address_type")
            dDCTransactionNos.Add("Occupation")
            Dim imasteroutput = ""
            Dim mstrMaster = String.Empty
            ' Both header lookups show and store the same AddressType column. They differ only in
            ' the query argument, 1 or 2.
            mstrMaster = mycls.getCDDModification(ldCommon.strSchemaName, 1, "", "", ldCommon.IsPurchaseModule)
            Me.LeRiskType.Properties.DataSource = ldCommon.GridDataSource(mstrMaster, ldCommon.IsPurchaseModule)
            Me.LeRiskType.Properties.DisplayMember = "AddressType"
            Me.LeRiskType.Properties.ValueMember = "AddressType"
            mstrMaster = mycls.getCDDModification(ldCommon.strSchemaName, 2, "", "", ldCommon.IsPurchaseModule)
            Me.LePEP.Properties.DataSource = ldCommon.GridDataSource(mstrMaster, ldCommon.IsPurchaseModule)
            Me.LePEP.Properties.DisplayMember = "AddressType"
            Me.LePEP.Properties.ValueMember = "AddressType"
            ' The four names in dDCTransactionNos are handed to the toolbar builder together with
            ' the form and its bars.
            ldToolbar.LD_ToolBar(Me, Me.brMainMenu, Me.Bar2, dDCTransactionNos)
        Catch ex As Exception
            ldCommon.ShowErrorMessage(ex, Me)
        End Try
    End Sub

    Private Sub FrmCDDModification_MenuItemClickHandler(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles brMainMenu.ItemClick
        Try

            If e.Item.Name = "btnBarEdit" Then
                ' Edit only enables the grid control; it does not reload data.
                Me.GrConMain.Enabled = True
            ElseIf e.Item.Name = "btnBarSave" Then
                Call frmsave()

            ElseIf e.Item.Name = "btnBarRefresh" Then
                Dim retdtset = frmrefresh()
            ElseIf e.Item.Name = "btnBarexit" Then
                ' On a Yes, the helper objects are released and the frmMenu items are enabled
                ' again before the form closes.
                If XtraMessageBox.Show("Do you want to exit from this form", "CONFIRMATION" + Me.Text, Windows.Forms.MessageBoxButtons.YesNo) = DialogResult.Yes Then
                    Closeform = True
                    ldfrmHandler = Nothing
                    ldToolbar = Nothing
                    dtStatustable = Nothing

                    frmMenu.mnucompparameter.Enabled = True

                    frmMenu.mnCompany.Enabled = True
                    frmMenu.mnumandatory.Enabled = True
                    frmMenu.mnuResetDisplay.Enabled = True
                    frmMenu.mnuAddressMast.Enabled = True

                    Me.Close()
                End If
            End If

        Catch ex As Exception
            ldCommon.ShowErrorMessage(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Reloads the grid for the typed PAN. It resets the clsGrid counters first, so each refresh
    ''' starts a fresh expansion, then sets column visibility, editors and read-only flags. It
    ''' returns no value on any path.
    ''' </summary>
    Public Function frmrefresh()
        ' The grid is cleared before the PAN check, so a blank PAN or a PAN with no rows still
        ' leaves the grid empty.
        Me.GrConMain.DataSource = Nothing
        rowcount = 0
        blndatastatus = False
        datarowcount = False
        If Me.cTxtPANNo.Text.Trim = "" Then
            XtraMessageBox.Show("Pan no cannot be blank", "zensatro")
            Me.cTxtPANNo.Focus()
            Exit Function
        End If
        strrowstatus = mycls.getCDDModification(ldCommon.strSchemaName, 3, Me.cTxtPANNo.Text.Trim, "", ldCommon.IsPurchaseModule)
        dtStatustable = ldDatabase.LD_Select(strrowstatus, cnAdminDb, ldCommon.strProviderName, ldCommon.arrConnectionString(0), strUserName, ldCommon.IsPurchaseModule)
        If dtStatustable.Rows.Count = 0 Then
            XtraMessageBox.Show("No data available for this Pan no", "zensatro")
            Me.cTxtPANNo.Focus()
            Exit Function
        End If
        ' clsGrid widens the lookup from these rows. The table it returns must contain SourceCode,
        ' xFieldName, xSelect and AddressType for the column calls below.
        Dim dtmainmaster As DataTable = clsGrid(dtStatustable)
        Me.GrConMain.DataSource = dtmainmaster
        ' SourceCode and xFieldName are hidden and kept out of the customization form, but frmsave
        ' still writes both to the CSV.
        Me.GrVwMain.Columns("SourceCode").Visible = False
        Me.GrVwMain.Columns("xFieldName").Visible = False
        Me.GrVwMain.Columns("SourceCode").OptionsColumn.ShowInCustomizationForm = False
        Me.GrVwMain.Columns("xFieldName").OptionsColumn.ShowInCustomizationForm = False
        riTextEdit.ValueUnchecked = "0"
        riTextEdit.ValueChecked = "1"
        Me.GrVwMain.Columns("xSelect").ColumnEdit = riTextEdit
        dtHeader = Nothing
        strrowstatus = ""
        If Me.RepositLeRisktype.DataSource Is Nothing Then
            strrowstatus = mycls.getCDDModification(ldCommon.strSchemaName, 4, "", "", ldCommon.IsPurchaseModule)
            Me.RepositLeRisktype.DataSource = ldCommon.GridDataSource(strrowstatus, ldCommon.IsPurchaseModule)
            Me.RepositLeRisktype.DisplayMember = "AddressType"
            Me.RepositLeRisktype.ValueMember = "AddressType"
            Me.RepositLeRisktype.ShowPopupShadow = False
            Me.RepositLeRisktype.NullText = ""
        End If
        Me.GrVwMain.Columns("AddressType").ColumnEdit = Me.RepositLeRisktype
        Dim iColCount As Integer = Me.GrVwMain.Columns.Count - 1
        ' Every column except xSelect becomes read-only. AddressType is then reopened, so only the
        ' tick box and the AddressType lookup can be edited by hand.
        For iTextCol As Integer = 0 To iColCount
            If Me.GrVwMain.Columns(iTextCol).FieldName <> "xSelect" Then
                Me.GrVwMain.Columns(iTextCol).OptionsColumn.ReadOnly = True
            End If
        Next
        Me.GrVwMain.Columns("AddressType").OptionsColumn.ReadOnly = False

    End Function
    ''' <summary>
    ''' Writes each ticked grid row as one comma-separated line to
    ''' CDD_Report_&lt;yyyyMMdd_HHmmss&gt;.csv under ldCommon.strFilePath, adds a blank last line,
    ''' and then asks whether to send the message request. The writer does not append, so two saves
    ''' within the same second overwrite the same file.
    ''' </summary>
    Public Function frmsave()
        Dim page As String = "CDD_Report_"
        Dim filename_CScsv As String = page & Now.ToString("yyyyMMdd_HHmmss") & ".csv"

        Dim linefile As String = String.Empty
        Using streamfile_Makercsv As New System.IO.StreamWriter(ldCommon.strFilePath & "\" & filename_CScsv, False, System.Text.Encoding.Default)
        For imasterdt As Integer = 0 To Me.GrVwMain.RowCount - 1
            ' The column order below is the file's layout: SourceCode, xFieldName, PanNo,
            ' Occupation, Addr1 to Addr4, Pin, CraBranch, AddressType, PermanentAddres, PEPFlag,
            ' RiskType, then a trailing comma. Only Addr1 to Addr4 are quoted, with inner quotes
            ' doubled, so an address such as 12 "A" Rd is written as "12 ""A"" Rd". The other
            ' fields are written as they are.
            If Me.GrVwMain.GetRowCellValue(imasterdt, Me.GrVwMain.Columns("xSelect")) = "1" Then
                linefile = Me.GrVwMain.GetRowCellValue(imasterdt, Me.GrVwMain.Columns("SourceCode")) & "," & Me.GrVwMain.GetRowCellValue(imasterdt, Me.GrVwMain.Columns("xFieldName")) & "," & Me.GrVwMain.GetRowCellValue(imasterdt, Me.GrVwMain.Columns("PanNo")) & "," & Me.GrVwMain.GetRowCellValue(imasterdt, Me.GrVwMain.Columns("Occupation")) & "," & """" & Replace(Me.GrVwMain.GetRowCellValue(imasterdt, Me.GrVwMain.Columns("Addr1")) & "", """", """""") & """" & "," & """" & Replace(Me.GrVwMain.GetRowCellValue(imasterdt, Me.GrVwMain.Columns("Addr2")) & "", """", """""") & """" & "," & """" & Replace(Me.GrVwMain.GetRowCellValue(imasterdt, Me.GrVwMain.Columns("Addr3")) & "", """", """""") & """" & "," & """" & Replace(Me.GrVwMain.GetRowCellValue(imasterdt, Me.GrVwMain.Columns("Addr4")) & "", """", """""") & """" & "," & Me.GrVwMain.GetRowCellValue(imasterdt, Me.GrVwMain.Columns("Pin")) & "," & Me.GrVwMain.GetRowCellValue(imasterdt, Me.GrVwMain.Columns("CraBranch")) & "," & Me.GrVwMain.GetRowCellValue(imasterdt, Me.GrVwMain.Columns("AddressType")) & "," & Me.GrVwMain.GetRowCellValue(imasterdt, Me.GrVwMain.Columns("PermanentAddres")) & "," & Me.GrVwMain.GetRowCellValue(imasterdt, Me.GrVwMain.Columns("PEPFlag")) & "," & Me.GrVwMain.GetRowCellValue(imasterdt, Me.GrVwMain.Columns("RiskType")) & ","

                streamfile_Makercsv.WriteLine(linefile)
            End If
        Next
        streamfile_Makercsv.WriteLine("")
        End Using
        ' The message step runs only if the file is found after the writer is closed. The four
        ' strings in arrstrTransaction are passed in this order to SendMessageRequestCR.
        If ldCommon.LD_FileExists(ldCommon.strFilePath, filename_CScsv) Then
            If XtraMessageBox.Show("CDD file has been saved. Do you want to mail it to maker not for master updation.", "CONFIRMATION" + Me.Text, Windows.Forms.MessageBoxButtons.YesNo) = DialogResult.Yes Then
                arrstrTransaction = New ArrayList
                arrstrTransaction.Add("FILE LOCATION")
                arrstrTransaction.Add(" : Sent To Same File Location")
                arrstrTransaction.Add(" : Upload CDD CSV File " + filename_CScsv)
                arrstrTransaction.Add(" : " + ldCommon.strLoginUser)
                Dim giMessagestring = ldDatabase.LDRunsp("SendMessageRequestCR", arrstrTransaction, cnAdminDb, ldCommon.strProviderName, ldCommon.arrConnectionString(0), 1)

                Dim mystatusMessage() As String = Split(giMessagestring, "!")
                ' The procedure's reply is shown with doubled single quotes and exclamation marks
                ' removed, so a reply like Sent! shows as Sent.
                strAllrowstatus = giMessagestring.ToString.Replace("''", "").Replace("!", "").Trim
                Dim mymessage As DialogResult = ldCommon.ShowInfoMessage(strAllrowstatus, Nothing, MessageBoxButtons.OK, MessageBoxIcon.Information, Me)
                arrstrTransaction.Clear()
            Else
                Return Nothing
            End If
        End If
    End Function
    ''' <summary>
    ''' Widens a row set to every row the query returns for its PAN numbers. It rebuilds the list
    ''' from the result and queries again, recursing until a query returns the same count as the one
    ''' before. Example: 2 PAN rows give 3 rows on the first pass (rowcount 0 to 3); the 3 PANs give
    ''' 3 rows again, so the second pass returns the 3-row table. Only counts are compared, not row
    ''' contents. Empty input returns dtHeadermain as it stands.
    ''' </summary>
    Private Function clsGrid(ByVal distinctdtHead As DataTable) As DataTable
        dtStatustable = distinctdtHead
        If dtStatustable.Rows.Count > 0 Then
            strpansearch = ""

            For istring As Integer = 0 To dtStatustable.Rows.Count - 1
                ' Each PAN is wrapped in doubled single quotes and followed by a comma, e.g.
                ' ''A1'',''B2'',. The last comma is cut off below; duplicate PANs are kept.
                strpansearch = strpansearch + "''" + dtStatustable.Rows(istring)("PanNo").ToString.Trim + "'',"
            Next
            strrowstatus = mycls.getCDDModification(ldCommon.strSchemaName, 5, strpansearch.Substring(0, strpansearch.Length - 1).ToString, "", ldCommon.IsPurchaseModule)
            dtStatustable = ldDatabase.LD_Select(strrowstatus, cnAdminDb, ldCommon.strProviderName, ldCommon.arrConnectionString(0), strUserName, ldCommon.IsPurchaseModule)
            Imasterdata = dtStatustable.Rows.Count
            If rowcount = Imasterdata Then
                blndatastatus = True
                ' On the stopping pass, the table filled by the previous pass is returned without
                ' a new copy. If the first query returns zero rows, this branch returns
                ' dtHeadermain before it has been cloned or filled.
                Return dtHeadermain
            Else
                rowcount = Imasterdata
            End If
            dtdetails = dtStatustable
            If Not datarowcount Then
                dtHeadermain = dtdetails.Clone
                datarowcount = True
            Else
                dtHeadermain.Clear()
            End If
            ' Text columns are trimmed while copying; Pin and CraBranch are copied as they are, so
            ' their original types survive.
            If dtdetails.Rows.Count > 0 Then
                For idetailsrows As Integer = 0 To dtdetails.Rows.Count - 1
                    Dim drow As DataRow = dtHeadermain.NewRow
                    drow("SourceCode") = dtdetails.Rows(idetailsrows)("SourceCode").ToString.Trim
                    drow("xFieldName") = dtdetails.Rows(idetailsrows)("xFieldName").ToString.Trim
                    drow("xSelect") = dtdetails.Rows(idetailsrows)("xSelect").ToString.Trim
                    drow("PanNo") = dtdetails.Rows(idetailsrows)("PanNo").ToString.Trim
                    drow("Occupation") = dtdetails.Rows(idetailsrows)("Occupation").ToString.Trim
                    drow("Addr1") = dtdetails.Rows(idetailsrows)("Addr1").ToString.Trim
                    drow("xFieldValue") = dtdetails.Rows(idetailsrows)("xFieldValue").ToString.Trim
                    drow("Remarks") = dtdetails.Rows(idetailsrows)("Remarks").ToString.Trim
                    drow("Addr2") = dtdetails.Rows(idetailsrows)("Addr2").ToString.Trim
                    drow("Addr3") = dtdetails.Rows(idetailsrows)("Addr3").ToString.Trim
                    drow("Addr4") = dtdetails.Rows(idetailsrows)("Addr4").ToString.Trim
                    drow("Pin") = dtdetails.Rows(idetailsrows)("Pin")
                    drow("CraBranch") = dtdetails.Rows(idetailsrows)("CraBranch")
                    drow("AddressType") = dtdetails.Rows(idetailsrows)("AddressType").ToString.Trim
                    drow("PermanentAddres") = dtdetails.Rows(idetailsrows)("PermanentAddres").ToString.Trim
                    drow("PEPFlag") = dtdetails.Rows(idetailsrows)("PEPFlag").ToString.Trim
                    drow("RiskType") = dtdetails.Rows(idetailsrows)("RiskType").ToString.Trim
                    dtHeadermain.Rows.Add(drow)
                Next
            End If
            If Not blndatastatus Then
                ' Recursing on dtHeadermain makes it both the input and the table that the next
                ' pass clears, so the PAN list is built before the clear.
                dtHeadermain = clsGrid(dtHeadermain)
            End If
        End If
        Return dtHeadermain
    End Function


    ''' <summary>
    ''' Applies the chosen risk value to every ticked row. It never sets e.Cancel, so focus moves on
    ''' even after a warning message or a No answer.
    ''' </summary>
    Private Sub LeRiskType_Validating(sender As Object, e As ComponentModel.CancelEventArgs) Handles LeRiskType.Validating
        Dim rowexit As Boolean = False
        For irows As Integer = 0 To Me.GrVwMain.RowCount - 1
            If Me.GrVwMain.GetRowCellValue(irows, Me.GrVwMain.Columns("xSelect")) = "1" Then
                rowexit = True
            End If
        Next
        If Not rowexit Then
            XtraMessageBox.Show("Atleast select one row", "zensatro")
            Exit Sub
        End If
        dtHeader = Nothing
        If Me.LeRiskType.Text.Trim = "" Then
            XtraMessageBox.Show("Risk Type cannot be blank", "zensatro")
            Me.LeRiskType.Focus()
            Exit Sub
        Else
            strrowstatus = mycls.getCDDModification(ldCommon.strSchemaName, 6, Me.cTxtPANNo.Text.Trim, "", ldCommon.IsPurchaseModule)
            dtHeader = ldDatabase.LD_Select(strrowstatus, cnAdminDb, ldCommon.strProviderName, ldCommon.arrConnectionString(0), strUserName, ldCommon.IsPurchaseModule)

            If dtHeader.Rows.Count > 0 Then
                If Not dtHeader.Rows(0)("AddressType").ToString.Trim = "" Then

                    ' The selected lookup's AddressType is compared with the stored AddressType
                    ' for this PAN. Only a smaller selected value asks for confirmation, and No
                    ' leaves the grid unchanged.
                    If LeRiskType.GetColumnValue(Me.LeRiskType.Properties.Columns("AddressType")) < dtHeader.Rows(0)("AddressType") Then
                        Dim addressdisplay As DialogResult = XtraMessageBox.Show("Already address Risk Type exit in system and risk Type is same or higher risk . Do you want to continue", "CONFIRMATION" + Me.Text, Windows.Forms.MessageBoxButtons.YesNo)
                        If addressdisplay = DialogResult.Yes Then
                        Else
                            Return
                        End If
                    End If
                End If
            End If
            dtHeader = Nothing
            strrowstatus = mycls.getCDDModification(ldCommon.strSchemaName, 7, "", Me.LeRiskType.Text, ldCommon.IsPurchaseModule)
            ' This result must have at least one row with the Risk-NRI-FOR and Risk-DOM month
            ' counts used below.
            dtHeader = ldDatabase.LD_Select(strrowstatus, cnAdminDb, ldCommon.strProviderName, ldCommon.arrConnectionString(0), strUserName, ldCommon.IsPurchaseModule)
            For irow As Integer = 0 To Me.GrVwMain.RowCount - 1
                If Me.GrVwMain.GetRowCellValue(irow, Me.GrVwMain.Columns("xSelect")) = "1" Then
                    ' When the chosen value differs from Addr2, the old Addr2 is kept in RiskType
                    ' and PermanentAddres is marked "Yes" before Addr2 is overwritten. Rows that
                    ' already match only get new dates.
                    If Not (Me.GrVwMain.GetRowCellValue(irow, Me.GrVwMain.Columns("Addr2"))).ToString.Trim = Me.LeRiskType.Text.Trim Then
                        Me.GrVwMain.SetRowCellValue(irow, Me.GrVwMain.Columns("PermanentAddres"), "Yes")
                        Me.GrVwMain.SetRowCellValue(irow, Me.GrVwMain.Columns("RiskType"), Convert.ToString(Me.GrVwMain.GetRowCellValue(irow, Me.GrVwMain.Columns("Addr2"))))
                        Me.GrVwMain.SetRowCellValue(irow, Me.GrVwMain.Columns("PEPFlag"), Me.cTxtPANNo.Text.Trim)
                    End If
                    Me.GrVwMain.SetRowCellValue(irow, Me.GrVwMain.Columns("Addr2"), Me.LeRiskType.Text)
                    ' Pin becomes today and CraBranch becomes today plus a month count. For
                    ' example, a Risk-DOM of 24 on a row whose xFieldName is not "Nho" gives a
                    ' CraBranch two years from today.
                    Me.GrVwMain.SetRowCellValue(irow, Me.GrVwMain.Columns("Pin"), Now.Date)
                    If Me.GrVwMain.GetRowCellValue(irow, Me.GrVwMain.Columns("xFieldName")) = "Nho" Then
                        Me.GrVwMain.SetRowCellValue(irow, Me.GrVwMain.Columns("CraBranch"), DateAdd(DateInterval.Month, dtHeader.Rows(0)("Risk-NRI-FOR"), Now.Date))
                    Else
                        Me.GrVwMain.SetRowCellValue(irow, Me.GrVwMain.Columns("CraBranch"), DateAdd(DateInterval.Month, dtHeader.Rows(0)("Risk-DOM"), Now.Date))
                    End If
                End If
            Next

        End If
    End Sub

    ''' <summary>
    ''' Writes "1" or "0" to xSelect in every row, the same strings the check editor and the row
    ''' tests use.
    ''' </summary>
    Private Sub chkselectall_CheckedChanged(sender As Object, e As EventArgs) Handles chkselectall.CheckedChanged
        Try
            If chkselectall.Checked = True Then
                For idgvrvw As Integer = 0 To Me.GrVwMain.RowCount - 1
                    Me.GrVwMain.SetRowCellValue(idgvrvw, "xSelect", "1")
                Next
            Else
                For idgvrvw As Integer = 0 To Me.GrVwMain.RowCount - 1
                    Me.GrVwMain.SetRowCellValue(idgvrvw, "xSelect", "0")
                Next
            End If
        Catch ex As Exception
            ldCommon.ShowErrorMessage(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Sets Addr3 and Addr4 on every ticked row from the PEP choice. "Yes" marks rows whose PanNo
    ''' matches the typed PAN with "Yes" and the others with "Nho". "No" gives "No" and "NA", and
    ''' "Nho" gives "Nho" for all ticked rows. Any other value changes nothing.
    ''' </summary>
    Private Sub LePEP_Validating(sender As Object, e As ComponentModel.CancelEventArgs) Handles LePEP.Validating
        Dim rowexit As Boolean = False
        For irows As Integer = 0 To Me.GrVwMain.RowCount - 1
            If Me.GrVwMain.GetRowCellValue(irows, Me.GrVwMain.Columns("xSelect")) = "1" Then
                rowexit = True
            End If
        Next
        If Not rowexit Then
            XtraMessageBox.Show("Atleast select one row", "zensatro")
            Exit Sub
        End If
        If Me.LePEP.EditValue = "Yes" Then
            For irows As Integer = 0 To Me.GrVwMain.RowCount - 1
                If Me.GrVwMain.GetRowCellValue(irows, Me.GrVwMain.Columns("xSelect")) = "1" Then
                    If (Me.GrVwMain.GetRowCellValue(irows, Me.GrVwMain.Columns("PanNo"))).ToString.Trim = Me.cTxtPANNo.Text.ToString.Trim Then
                        Me.GrVwMain.SetRowCellValue(irows, Me.GrVwMain.Columns("Addr3"), "Yes")
                        Me.GrVwMain.SetRowCellValue(irows, Me.GrVwMain.Columns("Addr4"), Me.cTxtPANNo.Text.ToString.Trim)
                    Else
                        Me.GrVwMain.SetRowCellValue(irows, Me.GrVwMain.Columns("Addr3"), "Nho")
                        Me.GrVwMain.SetRowCellValue(irows, Me.GrVwMain.Columns("Addr4"), Me.cTxtPANNo.Text.ToString.Trim)
                    End If
                End If
            Next
        ElseIf Me.LePEP.EditValue = "No" Then
            For irows As Integer = 0 To Me.GrVwMain.RowCount - 1
                If Me.GrVwMain.GetRowCellValue(irows, Me.GrVwMain.Columns("xSelect")) = "1" Then
                    Me.GrVwMain.SetRowCellValue(irows, Me.GrVwMain.Columns("Addr3"), "No")
                    Me.GrVwMain.SetRowCellValue(irows, Me.GrVwMain.Columns("Addr4"), "NA")
                End If
            Next
        ElseIf Me.LePEP.EditValue = "Nho" Then

            For irows As Integer = 0 To Me.GrVwMain.RowCount - 1
                If Me.GrVwMain.GetRowCellValue(irows, Me.GrVwMain.Columns("xSelect")) = "1" Then
                    Me.GrVwMain.SetRowCellValue(irows, Me.GrVwMain.Columns("Addr3"), "Nho")
                    Me.GrVwMain.SetRowCellValue(irows, Me.GrVwMain.Columns("Addr4"), Me.cTxtPANNo.Text.ToString.Trim)
                End If
            Next
        End If

    End Sub

    ''' <summary>
    ''' Escape, after confirmation, clears the grid, both lookups and the PAN text. The clsGrid
    ''' counters are left alone, since frmrefresh resets them before reuse.
    ''' </summary>
    Private Sub FrmCDDModification_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            If XtraMessageBox.Show("Do you want to reset this form", "CONFIRMATION", Windows.Forms.MessageBoxButtons.YesNo) = DialogResult.Yes Then
                Me.GrConMain.DataSource = Nothing
                Me.LePEP.EditValue = Nothing
                Me.LeRiskType.EditValue = Nothing
                Me.cTxtPANNo.Text = ""
            End If
        End If
    End Sub
End Class
