' Lists clients from client_master joined with entity_master, lets the user tick rows, and sends
' the ticked BO IDs to a server procedure chosen by the import option. The refresh button fills
' the grid, with every Option value starting at 0. The checkbox editor set up in Load is attached
' to that column during refresh, so ticks are stored as 1 or 0. The select-all box, the import and
' the Excel export all work through that Option value. The form can only close through the Exit
' button's confirmation, and Option Compare Text makes every comparison with the option texts
' case-insensitive.
Option Compare Text

Imports LdSchil.ChilkatAPI
Imports Oracle.ManagedDataAccess.Client
Imports CCMService.Common
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository

Public Class frmDPClientImport

    Public moDataset As New DataSet
    ''' <summary>
    ''' Holds the latest refresh result; its DefaultView is the grid's data source, and the export
    ''' reads it back through the view's DataSource as a DataView.
    ''' </summary>
    Private moDataTable As DataTable
    Private msActiveEntity As String = ""

    ''' <summary>
    ''' Stays False until the user confirms in btnexit_Click; dpclientimport_FormClosing cancels
    ''' every close while it is False.
    ''' </summary>
    Private m_canclose As Boolean
    ''' <summary>
    ''' A single checkbox editor shared by the Option column; it is configured in Load and attached
    ''' after each refresh that returns rows.
    ''' </summary>
    Dim rcicheck As New RepositoryItemCheckEdit
    Dim commFun As New LDcommonFunctions
    ''' <summary>
    ''' Shared font that is installed as the global DevExpress default each time the grid gets
    ''' focus.
    ''' </summary>
    Private Shared ReadOnly moGridFont As New Font("Tahoma", 7.8!)

    'Bug Id : 73208 CCM - Cannot select individual Clients on Holding Setup import and Transaction import screens
    ' Addeed new column for checking and unchecking the client information
    Private Sub btnrefresh_Click(sender As Object, e As EventArgs) Handles btnrefresh.Click
        ' An empty option text stops before any query runs. Both option branches send the same
        ' SELECT, so the choice only matters later, in the import.
        Try
            If cmbDPOption.Text = "" Then
                Dim dr As DialogResult = XtraMessageBox.Show("Select the Import Type", "Client Set up Holdings Import" & Me.Text, MessageBoxButtons.OK)
                Exit Sub


            ElseIf cmbDPOption.Text.Trim = "NSDL Mellazo entry" Then
                WaitForm.Instance("SHOW", Nothing) = True
                Dim Message As String = ""
                Dim strErrCode As String = ""
                Message = ""
                Message = Message & "SELECT DISTINCT "
                Message = Message & "'' AS ERROR_MESSAGE, "
                Message = Message & "'' AS ERROR_CODE, "
                Message = Message & "'' AS ERROR_HELP, "
                ' Option comes back as 0, so every row starts unticked. The error columns and
                ' recid come back empty. The block comment opened after recid and closed before
                ' FROM removes the four enc columns from the select list.
                Message = Message & "0 AS ""Option"", a.Client_bo_id AS ""Client BO ID"", b.entity_name AS ""Client Name"", "
                Message = Message & "'' as recid /*, "
                Message = Message & "'' as enckey, "
                Message = Message & "'' as encaeskey, "
                Message = Message & "'' as Encifra, "
                Message = Message & "'' as encraval15 "
                Message = Message & "*/ FROM client_master a, entity_master b WHERE a.entity_id = b.entity_id "

                ' When enccon is "ON", a random number is added as a trailing SQL line comment.
                ' This changes the text on each call without changing the result. The SQL is
                ' logged before and after EncryptSql, and enccon is also passed on to
                ' ExecuteDataSet.
                If enccon = "ON" Then
                    vRand = CStr(Rnd())
                    Message = Message & " -- " & vRand
                    CCMService.Common.Logger.WriteLog(LogCategory.DebugInfo, "btnrefresh_Click()" & vbNewLine & Message)
                    Message = CCMService.Common.CommonCryptoEngine.EncryptSql(Message, "ENCRYPTION_KEY_PLACEHOLDER")
                    CCMService.Common.Logger.WriteLog(LogCategory.DebugInfo, "btnrefresh_Click() encrypted" & vbNewLine & Message)
                End If
                ' Replaces the previous table, so any earlier ticks are lost.
                moDataTable = ExecuteDataSet(Message, _orcldatabase_id, _BuildVersion, _UserInfo(0), strErrCode, enccon)
                ' The grid is rebound on every refresh, even when the query returns no rows.
                grvConClientImport.DataSource = moDataTable.DefaultView
                ' The check editor is attached only when rows came back, so the column shows and
                ' stores 1 or 0.
                If moDataTable.Rows.Count > 0 Then

                    grvwClientImport.Columns.Item("Option").ColumnEdit = rcicheck

                End If
                ' The wait form is hidden here, again after the If block, and in the Catch, so a
                ' failed query does not leave it showing.
                WaitForm.Instance("SHOW", Nothing) = False
            ElseIf cmbDPOption.Text.Trim = "CDSL Mellazo Entry" Then
                WaitForm.Instance("SHOW", Nothing) = True
                Dim Message As String = ""
                Dim strErrCode As String = ""
                Message = ""
                Message = Message & "SELECT DISTINCT "
                Message = Message & "'' AS ERROR_MESSAGE, "
                Message = Message & "'' AS ERROR_CODE, "
                Message = Message & "'' AS ERROR_HELP, "
                Message = Message & "0 AS ""Option"", a.Client_bo_id AS ""Client BO ID"", b.entity_name AS ""Client Name"", "
                Message = Message & "'' as recid /*, "
                Message = Message & "'' as enckey, "
                Message = Message & "'' as encaeskey, "
                Message = Message & "'' as Encifra, "
                Message = Message & "'' as encraval15 "
                Message = Message & "*/ FROM client_master a, entity_master b WHERE a.entity_id = b.entity_id "

                If enccon = "ON" Then
                    vRand = CStr(Rnd())
                    Message = Message & " -- " & vRand
                    CCMService.Common.Logger.WriteLog(LogCategory.DebugInfo, "btnrefresh_Click()" & vbNewLine & Message)
                    Message = CCMService.Common.CommonCryptoEngine.EncryptSql(Message, "ENCRYPTION_KEY_PLACEHOLDER")
                    CCMService.Common.Logger.WriteLog(LogCategory.DebugInfo, "btnrefresh_Click() encrypted" & vbNewLine & Message)
                End If
                moDataTable = ExecuteDataSet(Message, _orcldatabase_id, _BuildVersion, _UserInfo(0), strErrCode, enccon)
                grvConClientImport.DataSource = moDataTable.DefaultView
                If moDataTable.Rows.Count > 0 Then

                    grvwClientImport.Columns.Item("Option").ColumnEdit = rcicheck

                End If


            End If
            WaitForm.Instance("SHOW", Nothing) = False
        Catch ex As Exception
            WaitForm.Instance("SHOW", Nothing) = False
            LogException(ex, Me)

        End Try
    End Sub

    Private Sub btnexit_Click(sender As Object, e As EventArgs) Handles btnexit.Click
        Try

            ' Only a Yes answer sets m_canclose before Close, which lets FormClosing allow it. The
            ' main menu item is re-enabled, and the exit is audited after Close.
            If XtraMessageBox.Show("Do you want to Exit", "Client Set up Holdings Import" & Me.Text, MessageBoxButtons.YesNo) = DialogResult.Yes Then
                m_canclose = True

                My.Forms.frmMain.mnudpclientimport.Enabled = True


                Me.Close()
                ActionAudit.Instance.RegisterAction(ActionAudit.UserAction.[Exit], My.Forms.frmMain.mnudpclientimport)
            End If



        Catch ex As Exception

            LogException(ex, Me)

        End Try

    End Sub
    'Controls the form when close is attempted
    Private Sub dpclientimport_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Any close that does not come through btnexit is cancelled; Load also disables the
        ' window's close button.
        If Not m_canclose Then e.Cancel = True
    End Sub

    Private Sub JVAdjustment_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Escape only clears the grid and the select-all box; the form stays open because
        ' m_canclose is not set. With the grid now empty, unticking select-all runs its handler,
        ' which sees zero rows and exits without a message.
        If e.KeyCode = System.Windows.Forms.Keys.Escape Then
            If XtraMessageBox.Show("Do you want to Close the Form", "Client Set up Holdings Import" & Me.Text, MessageBoxButtons.YesNo) = DialogResult.Yes Then
                grvConClientImport.DataSource = Nothing
                chkselectall.CheckState = CheckState.Unchecked

            Else

            End If
        Else

        End If
    End Sub

    Private Sub frmDPClientImport_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.AutoSize = True
        ' The form is auto-sized, pinned to the top-left corner and cannot be closed from its
        ' title bar.
        commFun.LD_DisableCloseButton(Me.Handle)
        Me.Top = 0
        Me.Left = 0
        WaitForm.Instance("SHOW", Nothing) = False

        'Bug Id : 73208 CCM - Cannot select individual Clients on Holding Setup import and Transaction import screens
        ' Addeed new column for checking and unchecking the client information
        With rcicheck
            ' Checked maps to decimal 1, and unchecked, grayed or null map to 0. This matches the
            ' Option = 1 tests in the import and the export.
            .ValueChecked = 1D
            .ValueUnchecked = 0D
            .ValueGrayed = 0D
            .NullStyle = DevExpress.XtraEditors.Controls.StyleIndeterminate.Unchecked
            .NullText = 0D
            .ValueGrayed = 0D
        End With

        ' The extra button starts hidden; cmbDPOption_Validating shows it only for the CDSL option
        ' text.
        btnNSDLCorporateSign.Visible = False
    End Sub

    Private Sub btnimport_Click(sender As Object, e As EventArgs) Handles btnimport.Click
        Try

            ' A grid with no rows stops with a message. Otherwise, after confirmation, the ticked
            ' rows are gathered into one "~"-separated ID string.
            If grvwClientImport.RowCount = 0 Then

                Dim dr As DialogResult = XtraMessageBox.Show("No data available to import.", "Client Set up Holdings Import" & Me.Text, MessageBoxButtons.OK)

                Exit Sub
            Else
                If XtraMessageBox.Show("Do you want to import the data?", "Client Set up Holdings Import" & Me.Text, MessageBoxButtons.YesNo) = DialogResult.Yes Then
                    WaitForm.Instance("SHOW", Nothing) = True
                    Dim strSelClientbo As String = String.Empty

                    Dim i As Integer = grvwClientImport.FocusedRowHandle

                    ' RowCount and the row handles 0 to RowCount-1 cover the rows the view
                    ' currently shows. The starting value of i from FocusedRowHandle is
                    ' overwritten here.
                    For i = 0 To grvwClientImport.RowCount - 1
                        If grvwClientImport.GetRowCellValue(i, "Option") = 1 Then
                            ' Example: ticking A001 and A003 builds "A001~A003~". The trailing "~"
                            ' is trimmed below, leaving "A001~A003".
                            strSelClientbo = strSelClientbo & grvwClientImport.GetRowCellValue(i, "Client BO ID").ToString().Trim() & "~"
                        End If
                    Next

                    If strSelClientbo = "" Then
                        Dim dr As DialogResult = XtraMessageBox.Show("Kindly select the Clients to populate.", "Client Set up Holdings Import" & Me.Text, MessageBoxButtons.OK)
                        ' Exit Sub inside the Try still runs the Finally, which hides the wait
                        ' form.
                        Exit Sub
                    Else
                        strSelClientbo = strSelClientbo.TrimEnd("~"c)

                        Dim pParam As New ArrayList
                        Dim strMessage As String

                        ' The list starts with "Error___100", followed by name=value strings. The
                        ' same list goes to Check_ClientDetailsImport for the NSDL text and to
                        ' Call_CheckClientJobStatus for the CDSL text.
                        With pParam
                            .Add("Error___100")
                            .Add("_cmClientBoId=" & strSelClientbo)
                            .Add("_cmDPOption=" & cmbDPOption.Text.Trim)
                        End With
                        If cmbDPOption.Text = "NSDL Mellazo entry" Then

                            strMessage = CStr(ExecuteScalar("Check_ClientDetailsImport", pParam, _orcldatabase_id, _BuildVersion, _UserInfo(0), 1L))


                            ' A reply that starts with "OK" means success. Either way, the text
                            ' after the first two characters is shown, so "OKImport done" displays
                            ' "Import done". A reply shorter than two characters makes Substring
                            ' raise, and the Catch logs it.
                            If strMessage.Substring(0, 2) <> "OK" Then
                                Dim dr As DialogResult = XtraMessageBox.Show(Trim(strMessage.Substring(2)), "Client Set up Holdings Import" & Me.Text, MessageBoxButtons.OK)
                                Exit Sub
                            Else
                                'Import completed
                                Dim dr As DialogResult = XtraMessageBox.Show(Trim(strMessage.Substring(2)), "Client Set up Holdings Import" & Me.Text, MessageBoxButtons.OK)
                            End If
                        ElseIf cmbDPOption.Text = "CDSL Mellazo Entry" Then

                            strMessage = CStr(ExecuteScalar("Call_CheckClientJobStatus", pParam, _orcldatabase_id, _BuildVersion, _UserInfo(0), 1L))


                            If strMessage.Substring(0, 2) <> "OK" Then
                                Dim dr As DialogResult = XtraMessageBox.Show(Trim(strMessage.Substring(2)), "Client Set up Holdings Import" & Me.Text, MessageBoxButtons.OK)
                                Exit Sub
                            Else
                                'Import completed
                                Dim dr As DialogResult = XtraMessageBox.Show(Trim(strMessage.Substring(2)), "Client Set up Holdings Import" & Me.Text, MessageBoxButtons.OK)
                            End If


                        End If

                    End If
                    Exit Sub

                Else
                    WaitForm.Instance("SHOW", Nothing) = False
                End If
            End If
        Catch ex As Exception

            LogException(ex, Me)


        Finally
            WaitForm.Instance("SHOW", Nothing) = False
        End Try


    End Sub

    Private Sub btnexcel_Click(sender As Object, e As EventArgs) Handles btnexcel.Click
        Try
            Dim lSourceView As DataView = TryCast(grvwClientImport.DataSource, DataView)
            ' Export needs a DataView source with at least one Option = 1 row. The filter runs
            ' over the whole table, not just the rows the view shows, unlike the loop in the
            ' import.
            If lSourceView Is Nothing OrElse lSourceView.Table.Select("Option = " & 1).Length = 0 Then
                Dim dr As DialogResult = XtraMessageBox.Show("No data available to export.", "Client Set up Holdings Import" & Me.Text, MessageBoxButtons.OK)
                Exit Sub
            End If

            If grvwClientImport.RowCount > 0 Then
                Dim strClientBoId, strClientName As Object
                Dim dtSource As DataTable = TryCast(grvwClientImport.DataSource, DataView).Table
                Dim dtExport As New DataTable
                ' Only ticked rows are copied, as trimmed strings, into a two-column table. The
                ' error and recid columns never reach the spreadsheet.
                Dim drSelected() As DataRow = dtSource.Select("Option = " & 1)
                dtExport.Columns.Add("Client BO ID", GetType(String))
                dtExport.Columns.Add("Client Name", GetType(String))
                If drSelected.Length > 0 Then
                    For iIndex As Integer = 0 To drSelected.Length - 1
                        strClientBoId = drSelected(iIndex)("Client BO ID").ToString().Trim()
                        strClientName = drSelected(iIndex)("Client Name").ToString().Trim()
                        dtExport.Rows.Add(strClientBoId, strClientName)
                    Next
                End If
                ExportGridDataToExcel(dtExport, Me, True, Nothing, Nothing, False, True, False)
            Else
                Dim dr As DialogResult = XtraMessageBox.Show("No data available to export.", "Client Set up Holdings Import" & Me.Text, MessageBoxButtons.OK)
            End If
        Catch ex As Exception

            LogException(ex, Me)

        End Try
    End Sub

    Private Sub grvwClientImport_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles grvwClientImport.GotFocus
        ' Sets the application-wide DevExpress default font, not only this grid's.
        DevExpress.Utils.AppearanceObject.DefaultFont = moGridFont
    End Sub


    'Bug Id : 73208 CCM - Cannot select individual Clients on Holding Setup import and Transaction import screens
    ' Addeed new column for checking and unchecking the client information
    Private Sub chkselectall_CheckedChanged(sender As Object, e As EventArgs) Handles chkselectall.CheckedChanged
        Try
            ' With no rows, ticking shows a message and unticks the box. That change re-enters
            ' this handler with Checked False, which exits silently.
            If grvwClientImport.RowCount = 0 Then
                If chkselectall.Checked Then
                    Dim dr As DialogResult = XtraMessageBox.Show("No data available.", "Client Set up Holdings Import" & Me.Text, MessageBoxButtons.OK)
                    chkselectall.Checked = False
                End If

                Exit Sub
            Else
                ' Writes 1 or 0 into Option on every row the view shows. The wait form is raised
                ' only for the ticking path, and both paths hide it afterwards.
                If chkselectall.CheckState = CheckState.Checked Then

                    WaitForm.Instance("SHOW", Nothing) = True
                    For i As Integer = 0 To grvwClientImport.RowCount - 1

                        grvwClientImport.SetRowCellValue(i, "Option", 1)

                    Next
                Else
                    For i As Integer = 0 To grvwClientImport.RowCount - 1
                        grvwClientImport.SetRowCellValue(i, "Option", 0)

                    Next

                End If
            End If
            WaitForm.Instance("SHOW", Nothing) = False
        Catch ex As Exception

            LogException(ex, Me)


        End Try

    End Sub
    Private Sub cmbType_HandleCreated(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbDPOption.HandleCreated

        ' These two texts are the ones the refresh, import and Validating handlers compare
        ' against.
        Dim index As Integer = cmbDPOption.Properties.Items.Add("NSDL Mellazo entry")
        cmbDPOption.Properties.Items.Add("CDSL Mellazo Entry")

    End Sub

    Private Sub cmbDPOption_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles cmbDPOption.Validating
        ' If select-all was ticked, unticking it runs chkselectall_CheckedChanged, which clears
        ' every Option value before the option change takes effect.
        chkselectall.CheckState = CheckState.Unchecked
        If cmbDPOption.Text = "CDSL Mellazo Entry" Then
            btnNSDLCorporateSign.Visible = True
        Else
            btnNSDLCorporateSign.Visible = False
        End If

    End Sub

    Private Sub btnNSDLCorporateSign_Click(sender As Object, e As EventArgs) Handles btnNSDLCorporateSign.Click
        ' Calls the same procedure as the CDSL import, but with an empty client ID and an activity
        ' mode of "CL" in place of the DP option. The reply is read the same way: a leading "OK"
        ' means success, and the rest is shown.
        Dim pParam As New ArrayList
        With pParam
            .Add("Error___100")
            .Add("_cmClientBoId=")
            .Add("_cmActivity_mode=" & "CL")
        End With
        Dim strMessage As String = CStr(ExecuteScalar("Call_CheckClientJobStatus", pParam, _orcldatabase_id, _BuildVersion, _UserInfo(0), 1L))

        If strMessage.Substring(0, 2) <> "OK" Then
            Dim dr As DialogResult = XtraMessageBox.Show(Trim(strMessage.Substring(2)), "Client Set up Holdings Import" & Me.Text, MessageBoxButtons.OK)
            Exit Sub
        Else
            Dim dr As DialogResult = XtraMessageBox.Show(Trim(strMessage.Substring(2)), "Client Set up Holdings Import" & Me.Text, MessageBoxButtons.OK)
        End If
    End Sub

End Class
