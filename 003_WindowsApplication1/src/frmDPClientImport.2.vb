' Lists depository clients that exist in the remote CDSL or NSDL client master but not in the
' local detail table, and imports the ticked ones through a stored procedure. Refresh fills the
' grid, and the "Select" column holds 1 or 0 for each row. Select-all, import and Excel export all
' read or write that column. The check editor set up on load maps the tick to those numbers.
' Closing only succeeds through the Exit button, and under Option Compare Text every string = test
' in this file ignores case.
Option Compare Text

Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository

Public Class frmDPClientImport
    Public moDataset As New DataSet
    Private moLDViewGrid As DataTable
    Dim mcsort As String = ""
    ''' <summary>
    ''' Only the Exit button sets this, and FormClosing cancels every close while it is False.
    ''' </summary>
    Private IsExiting As Boolean
    ''' <summary>
    ''' One check editor is shared by every refresh and attached to the "Select" column; its values
    ''' are set in Load.
    ''' </summary>
    Private Repchkselect As New RepositoryItemCheckEdit
    Private moLdcommFunc As New LDcommonFunctions
    ''' <summary>
    ''' Shared so the same font object is reused each time the grid gets focus.
    ''' </summary>
    Private Shared ReadOnly moGridFont As New System.Drawing.Font("Bookman Old Style", 7.8!)
    Private Sub btnrefresh_Click_1(sender As Object, e As EventArgs) Handles btnrefresh.Click
        Try
            ' Returns before the wait form is shown, so nothing needs hiding on this path.
            If cmbDPOption.Text = "" Then
                XtraMessageBox.Show("Select Dipository, Refresh Again", "ZENSATRO - " & Text, MessageBoxButtons.OK)
                Return
            ElseIf cmbDPOption.Text.Trim = "CDSL" Then
                WaitForm.Instance("Loading...", Nothing) = True
                Dim csql As String = ""
                Dim cError As String = ""
                csql = ""
                ' MINUS keeps trimmed BO IDs found in the remote master but absent from
                ' tblcdslcldetails, and the join brings back their names; e.g. remote A, B and
                ' local B lists only A, with a constant 0 tick.
                csql += " Select distinct trim(dpcdsltblclientmaster.cclientboid) as ""Client BO ID"","
                csql += " upper(dpcdsltblclientmaster.cclientname) as ""Client Name"","
                csql += " 0 as ""Select"""
                csql += " from "
                csql += " (Select trim(dpcdsltblclientmaster.cclientboid) as cclientboid"
                csql += " from dpcdsl.tblclientmaster@cmcdsllink dpcdsltblclientmaster"
                csql += " minus "
                csql += " Select trim(cclientboid) as cclientboid"
                csql += " from tblcdslcldetails)"
                csql += " tbltemp, dpcdsl.tblclientmaster@cmcdsllink dpcdsltblclientmaster"
                csql += " where dpcdsltblclientmaster.cclientboid = tbltemp.cclientboid"
                moLDViewGrid = ModDataCall.LD_DataTable(csql, gcUserId, gcUserPass, gcDataString(0), cError)
                ' The grid is rebound on every refresh, even when the query returns no rows.
                grvConClientImport.DataSource = moLDViewGrid.DefaultView
                ' The check editor is attached only when rows came back.
                If moLDViewGrid.Rows.Count > 0 Then
                    grvwClientImport.Columns("Select").ColumnEdit = Repchkselect
                End If
                WaitForm.Instance("Loading...", Nothing) = False
            ElseIf cmbDPOption.Text.Trim = "NSDL" Then
                WaitForm.Instance("Loading...", Nothing) = True
                Dim csql As String = ""
                Dim cError As String = ""
                csql = ""
                csql += " Select distinct trim(dpnsdltblclientmaster.cclientboid) as ""Client BO ID"","
                csql += " upper (dpnsdltblclientmaster.cclientname) as ""Client Name"","
                csql += " 0 as ""Select"""
                csql += " from "
                csql += " (Select trim(dpnsdltblclientmaster.cclientboid) as cclientboid"
                csql += " from dpnsdl.tblclientmaster@cmnsdllink dpnsdltblclientmaster"
                csql += " minus "
                csql += " Select trim(cclientboid) as cclientboid"
                csql += " from tblnsdlcldetails)"
                csql += " tbltemp, dpnsdl.tblclientmaster@cmnsdllink dpnsdltblclientmaster"
                csql += " where dpnsdltblclientmaster.cclientboid = tbltemp.cclientboid"
                moLDViewGrid = ModDataCall.LD_DataTable(csql, gcUserId, gcUserPass, gcDataString(0), cError)
                grvConClientImport.DataSource = moLDViewGrid.DefaultView
                If moLDViewGrid.Rows.Count > 0 Then
                    grvwClientImport.Columns("Select").ColumnEdit = Repchkselect
                End If
            End If
            ' Also reached when the option is neither CDSL nor NSDL, in which case the grid is
            ' left untouched.
            WaitForm.Instance("Loading...", Nothing) = False
        Catch ex As Exception
            WaitForm.Instance("Loading...", Nothing) = False
            CatchOperations(ex, Me)
        End Try
    End Sub
    Private Sub btnexit_Click(sender As Object, e As EventArgs) Handles btnexit.Click
        Try
            If XtraMessageBox.Show("Do You Want To Close", "ZENSATRO -" & Text, MessageBoxButtons.YesNo) = DialogResult.Yes Then
                IsExiting = True
                frmMenu.mnudpclientimport.Enabled = True
                Me.Close()
                ActionAudit.Instance.RegisterAction(ActionAudit.UserAction.Exit, frmMenu.mnudpclientimport)
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    Private Sub frmDPClientImport_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        ' Cancels every close request, including ones from the system menu or Alt+F4, unless Exit
        ' set the flag first.
        If IsExiting = False Then e.Cancel = True 'don't close
    End Sub
    Private Sub frmDPClientImport_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Escape Then
            If XtraMessageBox.Show("Clear Form Details", "ZENSATRO - " & Text, MessageBoxButtons.YesNo) = DialogResult.Yes Then
                ' Unbinds the grid without discarding moLDViewGrid, so a refresh is needed to show
                ' rows again.
                grvConClientImport.DataSource = Nothing
                chkselectall.CheckState = CheckState.Unchecked
            End If
        End If
    End Sub
    Private Sub frmDPClientImport_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        AutoSize = True
        moLdcommFunc.LD_DisableCloseButton(Me.Handle)
        Top = 0
        Left = 0
        WaitForm.Instance("Loading...", Nothing) = False
        ' The grid tests ticks with = 1 on import and "Select =1" on export, so checked must store
        ' 1 and unchecked or null must read as 0.
        With Repchkselect
            .ValueChecked = 1D
            .ValueUnchecked = 0D
            .ValueGrayed = 0D
            .NullStyle = DevExpress.XtraEditors.Controls.StyleIndeterminate.Unchecked
            .NullText = 0D
            .ValueGrayed = 0D
        End With
        ' Stays hidden until Validating sees NSDL chosen in the combo.
        btnNSDLCorporateSign.Visible = False
    End Sub
    Private Sub btnimport_Click(sender As Object, e As EventArgs) Handles btnimport.Click
        Try
            If grvwClientImport.RowCount = 0 Then
                XtraMessageBox.Show("No Records Found, Refresh Again", "ZENSATRO - " & Text, MessageBoxButtons.OK)
                Return
            End If
            If XtraMessageBox.Show("Do You Want To Import", "ZENSATRO - " & Text, MessageBoxButtons.YesNo) = DialogResult.Yes Then
                WaitForm.Instance("Loading...", Nothing) = True
                Dim ChkClientBoID As String = String.Empty
                Dim cointcounter As Integer = grvwClientImport.FocusedRowHandle()
                ' Walks row handles 0 to RowCount - 1, so only rows the view currently shows are
                ' collected; ticked rows hidden by a filter are skipped, unlike the export.
                For cointcounter = 0 To grvwClientImport.RowCount() - 1
                    If (grvwClientImport.GetRowCellValue(cointcounter, "Select") = 1) Then
                        ' E.g. ticked rows "A" and "C" give "A~C~", and the trailing "~" is
                        ' removed below to send "A~C".
                        ChkClientBoID = ChkClientBoID & grvwClientImport.GetRowCellValue(cointcounter, "Client BO ID").ToString().Trim() & "~"
                    End If
                Next
                ' This Return still runs Finally, which hides the wait form.
                If ChkClientBoID = "" Then
                    XtraMessageBox.Show("No Records Selected", "ZENSATRO - " & Text, MessageBoxButtons.OK)
                    Return
                End If
                ChkClientBoID = ChkClientBoID.TrimEnd("~"c)
                Dim larrinputarray As ArrayList = New ArrayList
                With larrinputarray
                    ' Each entry is a ¥-separated string led by the parameter name; only the two
                    ' input entries carry values.
                    .Add("oresult¥O¥C¥")
                    .Add("icclientlist¥I¥C¥" & ChkClientBoID)
                    .Add("icoption¥I¥C¥" & cmbDPOption.Text.Trim)
                End With
                Dim cHoldError As String
                ' Both options send the same parameter list and differ only in the procedure
                ' called.
                If cmbDPOption.Text = "CDSL" Then
                    cHoldError = CStr(LD_ExecProcedure("ZENSATRO.SP_DPClientImport", larrinputarray, gcUserId, gcUserPass, gcDataString(0), 1L))
                    ' The first two characters of the result are a status code and the rest is the
                    ' message. E.g. "99Done" shows "Done". A result shorter than two characters
                    ' throws and falls into Catch. The grid is not refreshed after an import.
                    If cHoldError.Substring(0, 2) <> "99" Then
                        XtraMessageBox.Show(Trim(cHoldError.Substring(2)), "ZENSATRO - " & Text, MessageBoxButtons.OK)
                        Return
                    End If
                    XtraMessageBox.Show(Trim(cHoldError.Substring(2)), "ZENSATRO - " & Text, MessageBoxButtons.OK)
                ElseIf cmbDPOption.Text = "NSDL" Then
                    cHoldError = CStr(LD_ExecProcedure("ZENSATRO.SP_NSDLClientImport", larrinputarray, gcUserId, gcUserPass, gcDataString(0), 1L))
                    If cHoldError.Substring(0, 2) <> "99" Then
                        XtraMessageBox.Show(Trim(cHoldError.Substring(2)), "ZENSATRO - " & Text, MessageBoxButtons.OK)
                        Return
                    End If
                    XtraMessageBox.Show(Trim(cHoldError.Substring(2)), "ZENSATRO - " & Text, MessageBoxButtons.OK)
                End If
            Else
                ' The wait form was never shown on this path, and Finally hides it again anyway.
                WaitForm.Instance("Loading...", Nothing) = False
            End If
            Return
        Catch ex As Exception
            CatchOperations(ex, Me)
        Finally
            WaitForm.Instance("Loading...", Nothing) = False
        End Try
    End Sub
    Private Sub btnexcel_Click(sender As Object, e As EventArgs) Handles btnexcel.Click
        Try
            Dim lFocusRowHandle As Integer = grvwClientImport.FocusedRowHandle
            ' Ticks are tested across the underlying table. The export itself takes every ticked row
            ' from the underlying table, including rows hidden by a filter.
            Dim lSourceView As DataView = TryCast(grvwClientImport.DataSource, DataView)
            ' Ticks are counted in the whole table, so "No Records Selected Yet" appears only when
            ' no row at all holds 1.
            If lSourceView Is Nothing OrElse lSourceView.Table.Select("Select =" & 1).Length = 0 Then
                XtraMessageBox.Show("No Records Selected Yet", "ZENSATRO - " & Text, MessageBoxButtons.OK)
                Return
            End If
            ' RowCount counts shown rows, so a filter that hides every row blocks the export even
            ' when ticked rows exist.
            If grvwClientImport.RowCount > 0 Then
                Dim ClientBOID, ClientName As Object
                Dim ModifiedTable As DataTable
                Dim sourceTable As DataTable = TryCast(grvwClientImport.DataSource, DataView).Table
                ' Only the ID and name are copied, trimmed, so the "Select" column is left out of
                ' the spreadsheet.
                ModifiedTable = New DataTable()
                Dim drows() As DataRow = sourceTable.[Select]("Select =" & 1)
                ModifiedTable.Columns.Add("Client BO ID", GetType(String))
                ModifiedTable.Columns.Add("Client Name", GetType(String))
                If drows.Length > 0 Then
                    For i As Integer = 0 To drows.Length - 1
                        ClientBOID = drows(i)("Client BO ID").ToString.Trim
                        ClientName = drows(i)("Client Name").ToString.Trim
                        ModifiedTable.Rows.Add(ClientBOID, ClientName)
                    Next
                End If
                FrmSpreadSheet.ShowDocument(ModifiedTable, Me, True, Nothing, Nothing, False, True, False)
            Else
                XtraMessageBox.Show("No Records Selected Yet", "ZENSATRO - " & Text, MessageBoxButtons.OK)
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    Private Sub chkselectall_CheckedChanged(sender As Object, e As EventArgs) Handles chkselectall.CheckedChanged
        Try
            ' Unchecking here raises CheckedChanged again, which then takes the clearing branch
            ' over zero rows.
            If grvwClientImport.RowCount = 0 AndAlso chkselectall.Checked Then
                XtraMessageBox.Show("No Record Selected", "ZENSATRO - " & Text, MessageBoxButtons.OK)
                chkselectall.Checked = False
                Return
            End If
            If chkselectall.CheckState = CheckState.Checked Then
                WaitForm.Instance("Loading...", Nothing) = True
                ' Sets the tick on each shown row handle; rows hidden by a filter keep their
                ' previous value.
                For i As Integer = 0 To grvwClientImport.RowCount - 1
                    grvwClientImport.SetRowCellValue(i, "Select", 1)
                Next
            Else
                For i As Integer = 0 To grvwClientImport.RowCount - 1
                    grvwClientImport.SetRowCellValue(i, "Select", 0)
                Next
            End If
            ' Runs for both branches, although only the checking branch showed the wait form.
            WaitForm.Instance("Loading...", Nothing) = False
        Catch ex As System.Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    Private Sub cmbimportlist_HandleCreated(sender As Object, e As EventArgs) Handles cmbDPOption.HandleCreated
        ' The items are added each time the combo's handle is created.
        cmbDPOption.Properties.Items.Add("CDSL")
        cmbDPOption.Properties.Items.Add("NSDL")
    End Sub
    Private Sub grvwClientImport_GotFocus(sender As Object, e As EventArgs) Handles grvwClientImport.GotFocus
        ' Sets the process-wide DevExpress default font, so every control using default
        ' appearances is affected, not just this grid.
        DevExpress.Utils.AppearanceObject.DefaultFont = moGridFont
    End Sub
    Private Sub cmbimportlist_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles cmbDPOption.Validating
        ' Going from Checked to Unchecked raises CheckedChanged, which clears the tick on every
        ' shown row when the depository choice is confirmed.
        chkselectall.CheckState = CheckState.Unchecked
        If cmbDPOption.Text = "NSDL" Then
            btnNSDLCorporateSign.Visible = True
        Else
            btnNSDLCorporateSign.Visible = False
        End If
    End Sub
    Private Sub btnNSDLCorporateSign_Click(sender As Object, e As EventArgs) Handles btnNSDLCorporateSign.Click
        Dim larrinputarray As ArrayList = New ArrayList
        Dim cHoldError As String
        With larrinputarray
            .Add("oresult¥O¥C¥")
            ' The client list is sent empty, and the CORPORATESIGN option takes the place of a
            ' depository name.
            .Add("icclientlist¥I¥C¥")
            .Add("icoption¥I¥C¥CORPORATESIGN")
        End With
        cHoldError = CStr(LD_ExecProcedure("ZENSATRO.SP_NSDLClientImport", larrinputarray, gcUserId, gcUserPass, gcDataString(0), 1L))
        ' Reads the status the same way as the import, but this handler has no Try block and shows
        ' no wait form.
        If cHoldError.Substring(0, 2) <> "99" Then
            XtraMessageBox.Show(Trim(cHoldError.Substring(2)), "ZENSATRO - " & Text, MessageBoxButtons.OK)
            Return
        End If
        XtraMessageBox.Show(Trim(cHoldError.Substring(2)), "ZENSATRO - " & Text, MessageBoxButtons.OK)
    End Sub
End Class
