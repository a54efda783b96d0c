' Builds a report that compares paired columns field by field, and exports the comparison as dump
' files. On load it sets the date range and an FTP host prefix, and fills a checked combo with 24
' fixed field options. Refresh runs one query per checked option through clscomparequery.getquery
' and builds one tab and grid per result. Each grid's cell drawing marks in yellow a column whose
' value differs from its paired next column. Export runs a stored procedure, then downloads one
' .dmp file per checked option into a chosen folder. The form closes only through the Exit button.
' Option Compare Text makes every = and <> string comparison in this file case-insensitive.
Option Compare Text

Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid
Imports DevExpress.XtraEditors


Public Class FrmDatamismatchReport
    Dim moDataTable As New DataTable
    Dim moLDToolBar As New LDToolBar
    Dim moLdcommFunc As New LDcommonFunctions
    Dim IsExiting As Boolean
    ''' <summary>
    ''' Set only by the Exit button; while False, FormClosing cancels every close attempt, including
    ''' the window's close box.
    ''' </summary>
    Dim mbFormClose As Boolean
    Dim lcfthostname As String = ""
    Dim moForeColorBrush As SolidBrush = Nothing
    Private Sub FrmDatamismatchReport_FormClosing(sender As System.Object, e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        Try
            ' SetWorkingSet still runs when the close is cancelled, so it runs on every close
            ' attempt.
            If mbFormClose = False Then
                e.Cancel = True
            End If
            SetWorkingSet()
        Catch ex As Exception
            CatchOperations(ex, Me) : Exit Sub
        End Try
    End Sub
    Private Sub FrmDatamissmatchReport_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        ' Ctrl+R, Ctrl+X and Ctrl+E reuse the button handlers through PerformClick, so shortcuts
        ' and buttons share one path.
        If e.KeyCode = Keys.R And e.Control = True Then
            btnRefresh.PerformClick()
        ElseIf e.KeyCode = Keys.X And e.Control = True Then
            btnExit.PerformClick()
        ElseIf e.KeyCode = Keys.E And e.Control = True Then
            btnExport.PerformClick()
        Else
        End If
    End Sub

    Private Sub FrmDatamissmatchReport_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        cmbOption.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        ddpFromdate.EnterMoveNextControl = True
        ddpTodate.EnterMoveNextControl = True
        ddpFromdate.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.DateTimeAdvancingCaret
        ddpTodate.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.DateTimeAdvancingCaret
        ' An empty or "0" port means no port is written; the host is used exactly as configured,
        ' after trimming.
        If gcFTPportnumber.Trim = "" Or gcFTPportnumber = "0" Then
            lcfthostname = Trim(gcHostname)
        Else
            ' Any trailing slashes are removed before the port is added, so the result holds
            ' exactly one slash after the port.
            lcfthostname = Trim(gcHostname).TrimEnd("/"c) + ":" + gcFTPportnumber.Trim + "/"
        End If
        ' Both dates default to today, giving a one-day range until the user changes them.
        ddpFromdate.EditValue = Date.Today
        ddpTodate.EditValue = Date.Today
        cmbOption.SelectedIndex = 0
        FillLDOption()
    End Sub

    Private Sub SimpleButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Try
            ' Only a Yes answer sets the close flag; No leaves the form open, and FormClosing
            ' keeps cancelling.
            If XtraMessageBox.Show("Do You Want To Exit", "ZENSATRO -" & Me.Text, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                IsExiting = True
                mbFormClose = True
                With frmMenu
                    ' Re-enables the menu entry for this report so that it can be opened again
                    ' after this instance closes.
                    .mnuDatamissmatchReport.Enabled = True
                End With
                moLdcommFunc = Nothing : moLDToolBar = Nothing : moDataTable = Nothing
                Me.Close()
            End If
        Catch ex As Exception
            CatchOperations(ex, Me) : Exit Sub
        End Try
    End Sub
    Private Sub FillLDOption()
        Dim lcSQl As String = ""
        Dim lcsubcallid As String = ""
        Try

                With chkcmbLDsubtype
                    ' The guard fills the list only once. Later calls, such as the one from
                    ' cmbOption_Validating, leave the existing items and their check states
                    ' untouched.
                    If .Properties.DataSource Is Nothing Then
                        lcSQl = ""

                        ' Each select from dual yields one row, so the union gives 24 rows
                        ' numbered 1 to 24. These numbers are what getquery receives and what
                        ' Exportdata's Select Case maps to file names, so all three must stay in
                        ' step.
                        lcSQl &= "  select  1  as noption ,  'Sebi Authorization' as coptiondesc from dual"
                        lcSQl &= "   union all select  2  as noption ,  'Referredby' as coptiondesc from dual"
                        lcSQl &= "   union all select  3  as noption ,  'Tradingflag' as coptiondesc from dual"
                        lcSQl &= "   union all select  4  as noption ,  'Chargemtmflag' as coptiondesc from dual"
                        lcSQl &= "   union all select  5  as noption ,  'Interestpercent' as coptiondesc from dual"
                        lcSQl &= "   union all select  6  as noption ,  'Dematpayoutstatus' as coptiondesc from dual"
                        lcSQl &= "   union all select  7  as noption ,  'Econfirm' as coptiondesc from dual"
                        lcSQl &= "   union all select  8  as noption ,  'Status' as coptiondesc from dual"
                        lcSQl &= "   union all select  9  as noption ,  'SpanIntereston' as coptiondesc from dual"
                        lcSQl &= "   union all select  10  as noption ,  'Emailaddress' as coptiondesc from dual"
                        lcSQl &= "   union all select  11  as noption ,  'Marginac' as coptiondesc from dual"
                        lcSQl &= "   union all select  12  as noption ,  'Poadate' as coptiondesc from dual"
                        lcSQl &= "   union all select  13  as noption ,  'Userdefinedfields' as coptiondesc from dual"
                        lcSQl &= "   union all select  14  as noption ,  'Segment' as coptiondesc from dual"
                        lcSQl &= "   union all select  15  as noption ,  'Address' as coptiondesc from dual"
                        lcSQl &= "   union all select  16  as noption ,  'Dpid' as coptiondesc from dual"
                        lcSQl &= "   union all select  17  as noption ,  'Functioningparameters' as coptiondesc from dual"
                        lcSQl &= "   union all select  18  as noption ,  'Bankdetails' as coptiondesc from dual"
                        lcSQl &= "   union all select  19  as noption ,  'Uccdetails' as coptiondesc from dual"
                        lcSQl &= "   union all select  20  as noption ,  'Productdetails' as coptiondesc from dual"
                        lcSQl &= "   union all select  21  as noption ,  'Sms' as coptiondesc from dual"
                        lcSQl &= "   union all select  22  as noption ,  'Printsetting' as coptiondesc from dual"
                        lcSQl &= "   union all select  23  as noption ,  'Remisser' as coptiondesc from dual"
                        lcSQl &= "   union all select  24  as noption ,  'Income' as coptiondesc from dual"
                        .Properties.DataSource = GetDataTable(lcSQl)

                        ' Unquoted Oracle aliases come back in upper case, so the display and
                        ' value members are given in capitals.
                        .Properties.DisplayMember = "COPTIONDESC"
                        .Properties.ValueMember = "NOPTION"

                        .Properties.ShowPopupShadow = False
                    End If
                End With

        Catch ex As Exception
            CatchOperations(ex, Nothing)
        End Try
    End Sub

    Private Sub showdetails()
        Dim lcclswrite As New clscomparequery
        Dim lcquery As String
        Dim lods As New DataSet
        Dim lodt As New DataTable
        Try

            lcquery = ""
            ' The pages are copied to a list first because disposing them while enumerating
            ' TabPages would change the collection during the loop. Clear detaches them, then each
            ' old page and its grid is disposed.
            Dim loOldPages As New List(Of DevExpress.XtraTab.XtraTabPage)
            For Each loOldPage As DevExpress.XtraTab.XtraTabPage In tabMismatchdata.TabPages
                loOldPages.Add(loOldPage)
            Next
            tabMismatchdata.TabPages.Clear()
            For Each loOldPage As DevExpress.XtraTab.XtraTabPage In loOldPages
                loOldPage.Dispose()
            Next
            ' Dates are passed as the editors' display text, so getquery receives whatever format
            ' the date editors show.
            For Each loItem As DevExpress.XtraEditors.Controls.CheckedListBoxItem In chkcmbLDsubtype.Properties.Items
                If loItem.CheckState = CheckState.Checked Then
                    lcquery = lcclswrite.getquery(CInt(loItem.Value), 0, ddpFromdate.Text, ddpTodate.Text)
                    lodt = GetDataTable(lcquery)
                    ' The option description becomes both the DataSet table name and the tab
                    ' caption. Every option has a distinct description, so adding tables never
                    ' hits a duplicate-name error.
                    lodt.TableName = loItem.Description
                    lods.Tables.Add(lodt)
                End If
            Next
            Dim lcdatano As String
            Dim lcdatacnt As Integer
            ' Names are numbered from 1, so the third result gets tbpagdata3, grcondata3 and
            ' grvwdata3. Tabs are built only after every query has run, so a failing query reaches
            ' the catch before any new tab exists.
            For lcno As Integer = 0 To lods.Tables.Count - 1
                lcdatacnt = lcno + 1
                lcdatano = lcdatacnt.ToString
                FillDetails("tbpagdata" & lcdatano, "grcondata" & lcdatano, "grvwdata" & lcdatano, lods.Tables(lcno))
            Next
        Catch ex As Exception
            CatchOperations(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Creates a tab page holding a grid bound to one result table, and hooks the highlight drawing
    ''' to the grid's view.
    ''' </summary>
    Private Sub FillDetails(ByVal lctabpage As String, ByVal lcgridcontrol As String, ByVal lcgridview As String, ByVal lodatatable As DataTable)
        Try
            Dim loTabPage As New DevExpress.XtraTab.XtraTabPage
            Dim loGridControl As New DevExpress.XtraGrid.GridControl
            Dim loGridview As New DevExpress.XtraGrid.Views.Grid.GridView
            loTabPage.Name = lctabpage
            loGridControl.Name = lcgridcontrol
            loGridControl.Dock = DockStyle.Fill
            loGridview.Name = lcgridview
            loGridControl.MainView = loGridview
            AddHandler loGridview.CustomDrawCell, AddressOf CustomDrawCell

            loTabPage.Text = lodatatable.TableName
            ' ColumnAutoWidth is turned off after SetGridFeatures, so this setting wins over
            ' whatever that call applies and each column keeps its own width.
            SetGridFeatures(loGridview)
            loGridview.OptionsView.ColumnAutoWidth = False
            tabMismatchdata.TabPages.Add(loTabPage)
            loTabPage.Controls.Add(loGridControl)
            ' The data source is assigned last, after the grid is placed on the tab, so the grid
            ' creates its columns from the data table's columns.
            loGridControl.DataSource = lodatatable
        Catch ex As Exception
            CatchOperations(ex, Nothing)
        End Try
    End Sub

    Private Sub oncustomdrawcell(ByVal gridview As DevExpress.XtraGrid.Views.Grid.GridView, ByVal e As DevExpress.XtraGrid.Views.Base.RowCellCustomDrawEventArgs, Optional ByVal pcField1Replace As String = "Ld", Optional ByVal pcField2Replace As String = "Ccm")
        Dim lnColIndex As Integer
        Try
            ' The absolute index is used as a position in Columns, so the pairing follows the
            ' data-table column order whatever the visible order.
            lnColIndex = e.Column.AbsoluteIndex

            ' The last column has no right-hand partner, so it is never compared.
            If lnColIndex >= gridview.Columns.Count - 1 Then Exit Sub
            ' A column pairs with the next one when its name minus 3 leading characters equals the
            ' next name minus 4. Example: "LD_EMAIL" and "CCM_EMAIL" both give "EMAIL". Only the
            ' left column of a pair is highlighted; the right column is tested against its own
            ' next column. A name shorter than its cut makes Substring throw, and the catch
            ' reports it.
            If gridview.Columns(lnColIndex).FieldName.Substring(3).ToString.Trim = gridview.Columns(lnColIndex + 1).FieldName.Substring(4).ToString.Trim Then
                ' When both values are present, they are compared as trimmed text,
                ' case-insensitively, so " abc" and "ABC" count as equal.
                If Not IsDBNull(gridview.GetRowCellValue(e.RowHandle, gridview.Columns(lnColIndex))) And Not IsDBNull(gridview.GetRowCellValue(e.RowHandle, gridview.Columns(lnColIndex + 1))) Then
                    If gridview.GetRowCellValue(e.RowHandle, gridview.Columns(lnColIndex)).ToString.Trim <> gridview.GetRowCellValue(e.RowHandle, gridview.Columns(lnColIndex + 1)).ToString.Trim Then
                        e.Appearance.BackColor = Color.Yellow

                    End If
                Else
                    ' When exactly one side is null, the cell is marked only if the other side is
                    ' non-blank after trimming. A null beside "  " is therefore no mismatch, and
                    ' two nulls are never marked.
                    If Not IsDBNull(gridview.GetRowCellValue(e.RowHandle, gridview.Columns(lnColIndex))) And IsDBNull(gridview.GetRowCellValue(e.RowHandle, gridview.Columns(lnColIndex + 1))) Then
                        If gridview.GetRowCellValue(e.RowHandle, gridview.Columns(lnColIndex)).ToString.Trim <> "" Then
                            e.Appearance.BackColor = Color.Yellow
                        End If
                    ElseIf IsDBNull(gridview.GetRowCellValue(e.RowHandle, gridview.Columns(lnColIndex))) And Not IsDBNull(gridview.GetRowCellValue(e.RowHandle, gridview.Columns(lnColIndex + 1))) Then
                        If gridview.GetRowCellValue(e.RowHandle, gridview.Columns(lnColIndex + 1)).ToString.Trim <> "" Then
                            e.Appearance.BackColor = Color.Yellow
                        End If
                    End If

                End If
            End If

        Catch ex As Exception
            CatchOperations(ex, Nothing)
        End Try
    End Sub
    Private Sub DrawString(ByVal e As DevExpress.XtraGrid.Views.Base.RowCellCustomDrawEventArgs)
        If IsDBNull(e.DisplayText) Then
            Exit Sub
        End If
        moForeColorBrush = New SolidBrush(e.Appearance.ForeColor)
        e.Graphics.DrawString(e.DisplayText, e.Appearance.Font, moForeColorBrush, e.Bounds)

    End Sub
    Private Sub CustomDrawCell(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.RowCellCustomDrawEventArgs)

        Try
            If Not ValidateOnCustomDrawCell(sender, e) Then Exit Sub
            ' Negative handles belong to non-data rows such as group rows, which have no pair of
            ' values to compare.
            If e.RowHandle > -1 Then

                oncustomdrawcell(CType(sender, DevExpress.XtraGrid.Views.Grid.GridView), e, "LD", "CCM")
            End If

        Catch ex As Exception
            CatchOperations(ex, Nothing)
        End Try
    End Sub
    Private Function ValidateOnCustomDrawCell(ByVal sender As Object, ByVal e As Object) As Boolean
        ' DataSource is read through late binding, so the check works on any sender that exposes
        ' that property.
        If sender.DataSource Is Nothing Then Return False
        Return True
    End Function

    Private Sub btnRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRefresh.Click
        ' The wait form is hidden at the end in both branches. Since showdetails catches its own
        ' errors, the hide call is always reached.
        WaitForm.Instance("Loading...", Me) = True
        ' The checked combo's text is empty when no option is checked.
        If chkcmbLDsubtype.Text = "" Then
            XtraMessageBox.Show("Please select the Field Option", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
            chkcmbLDsubtype.Focus()
        Else
            showdetails()
            chkcmbLDsubtype.Focus()
        End If
        WaitForm.Instance("Loading...", Nothing) = False
    End Sub
    Private Sub SimpleButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExport.Click
        If XtraMessageBox.Show("Do You Want To Export Data", "ZENSATRO -" & Me.Text, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
            Exportdata()
        End If
    End Sub
    Private Sub Exportdata()
        Dim lcParam As ArrayList
        Dim lcFileName As String
        Dim lcMsg As String
        Dim lcerrcode As String
        Try
            lcFileName = ""
            lcFileName = "DataCompare"

            lcParam = New ArrayList
            With lcParam
                ' Each entry packs the procedure parameter name, markers and value, separated by
                ' ¥, in the form LD_ExecProcedure reads.
                .Add("oresult¥O¥C¥")

                .Add("idstartdate¥I¥C¥" & ddpFromdate.Text)
                .Add("idenddate¥I¥C¥" & ddpTodate.Text)
                .Add("icfiledirectory¥I¥C¥" & gcOutputfolder)
                .Add("icSecuritiesFile¥I¥C¥" & lcFileName)
                ' EditValue carries the values of the checked options, so the procedure receives
                ' the same selection that the download loop below uses.
                .Add("icOperationtype¥I¥C¥" & chkcmbLDsubtype.EditValue)
            End With
            lcerrcode = ModDataCall.LD_ExecProcedure("ZENSATRO.sp_Ccmldcompare", lcParam, gcUserId, gcUserPass, gcDataString(0), 1L)
            ' A result starting with "99" means success. Any other code stops the export and shows
            ' the rest of the string as the message.
            If lcerrcode.Substring(0, 2) <> "99" Then
                XtraMessageBox.Show(lcerrcode.Substring(2), "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
                Exit Sub
            End If

            With frmMenu.Cmdlg
                .Title = "Data Compare File Export"
                .InitialDirectory = gcOutputfolder
                .FileName = lcFileName
                .CheckFileExists = False
                .CheckPathExists = True
                ' Cancelling the dialog ends the export quietly, after the procedure has already
                ' run.
                If .ShowDialog() <> Windows.Forms.DialogResult.OK Then Exit Sub
            End With
            If frmMenu.Cmdlg.FileName = "" Then
                Exit Sub
            End If
            ' The chosen name is used as a directory path and created if it does not exist. Every
            ' file is saved inside it.
            Dim lcdirectory As String = frmMenu.Cmdlg.FileName
            If Not (System.IO.Directory.Exists(lcdirectory)) Then
                System.IO.Directory.CreateDirectory(lcdirectory)
            End If
            Dim lcfile As String = ""
            Dim lcftplnamne As String = ""
            Dim lcftplfrmnamne As String = ""
            For Each loItem As DevExpress.XtraEditors.Controls.CheckedListBoxItem In chkcmbLDsubtype.Properties.Items
                If loItem.CheckState = CheckState.Checked Then
                    ' Maps each option number from FillLDOption to its dump file name.
                    Select Case loItem.Value
                        Case 1
                            lcfile = "Sebiclientauthorization.dmp"
                        Case 2
                            lcfile = "Clientreferredby.dmp"
                        Case 3
                            lcfile = "ClientTradingflag.dmp"
                        Case 4
                            lcfile = "Clientchargemtmflag.dmp"
                        Case 5
                            lcfile = "Clientinterestpercent.dmp"
                        Case 6
                            lcfile = "Dematpayoutstatus.dmp"
                        Case 7
                            lcfile = "Clienteconfirm.dmp"
                        Case 8
                            lcfile = "Clientstatus.dmp"
                        Case 9
                            lcfile = "SpanIntereston.dmp"
                        Case 10
                            lcfile = "Clientemailaddress.dmp"
                        Case 11
                            lcfile = "Clientmarginac.dmp"
                        Case 12
                            lcfile = "Clientpoadate.dmp"
                        Case 13
                            lcfile = "Clientuserdefinedfields.dmp"
                        Case 14
                            lcfile = "Clientsegment.dmp"
                        Case 15
                            lcfile = "Clientaddress.dmp"
                        Case 16
                            lcfile = "Clientdpid.dmp"
                        Case 17
                            lcfile = "Clientfunctioningparameters.dmp"
                        Case 18
                            lcfile = "Clientbankdetails.dmp"
                        Case 19
                            lcfile = "Clientuccdetails.dmp"
                        Case 20
                            lcfile = "Clientproductdetails.dmp"
                        Case 21
                            lcfile = "Clientsms.dmp"
                        Case 22
                            lcfile = "Clientprintsetting.dmp"
                        Case 23
                            lcfile = "Clientremisser.dmp"
                        Case 24
                            lcfile = "Clientincome.dmp"
                    End Select
                    ' Remote path is the FTP prefix plus the file name; local path is the chosen
                    ' directory, "/", then the file name.
                    lcftplnamne = lcfthostname & lcfile
                    lcftplfrmnamne = lcdirectory & "/" & lcfile
                    ' If no file name has been set, the export stops without the saved message.
                    If lcfile = "" Then
                        Exit Sub
                    End If
                    ' The download is skipped when the remote and local paths match, ignoring
                    ' case.
                    If UCase(lcftplnamne) <> UCase(lcftplfrmnamne) Then
                        FtpDownloadExpFile(lcftplnamne, lcftplfrmnamne)
                    End If
                End If
            Next
            lcMsg = "Files Saved in Directory " & lcdirectory
            XtraMessageBox.Show(Me, lcMsg, "ZENSATRO - " & Me.Text)
        Catch ex As Exception
            CatchOperations(ex, Nothing)
        End Try
    End Sub

    Private Sub cmbOption_Validating(sender As System.Object, e As System.ComponentModel.CancelEventArgs) Handles cmbOption.Validating
        ' Typing or choosing "LD" in any letter case calls FillLDOption, which fills the list only
        ' if it is still empty.
        If cmbOption.Text = "LD" Then
            FillLDOption()

        End If
    End Sub

End Class
