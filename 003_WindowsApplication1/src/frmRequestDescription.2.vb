' Shows every row of tblclrequestdesc in a grid with a Y/N checkbox per row and saves the checkbox
' states back to the database. Load builds the toolbar and fills the grid, and the toolbar click
' handler raises private events handled by this same form. Save reads the bound DataTable, splits
' the request numbers into confirmed and unconfirmed lists, runs one parameterized update for each
' non-empty list, then reloads the grid. Exit asks for confirmation before closing, and every
' close re-enables the menu entry. Option Compare Text makes the "Y", "Save" and "Exit"
' comparisons case-insensitive.
Option Compare Text

Imports WindowsApplication1.generalmodule
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Imports Oracle.ManagedDataAccess.Client


Public Class frmRequestDescription
    ''' <summary>
    ''' SQL buffer shared by the save handler and fillGridData, and rebuilt from empty before each
    ''' use.
    ''' </summary>
    Dim lcsql As String = ""
    ''' <summary>
    ''' Data source of the grid, replaced by every fillGridData call; the save loop reads its
    ''' Confirm and RequestNo columns.
    ''' </summary>
    Dim lodatatable As New DataTable
    Dim moDatatable As New DataTable
    Dim moLDToolBar As New LDToolBar
    ''' <summary>
    ''' Comma-separated request numbers whose Confirm value is Y, rebuilt on each save.
    ''' </summary>
    Dim requestStrY As String = ""
    Dim moLdcommFunc As New LDcommonFunctions
    Dim requestStrN As String = ""
    ''' <summary>
    ''' Check editor for the Confirm column, mapping checked and unchecked to the strings Y and N.
    ''' </summary>
    Dim loRepositoryItemCheckEdit As New RepositoryItemCheckEdit

    Private Sub frmRequestDescription_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Runs on every close path, so the menu entry is re-enabled even when Exit is not used.
        frmMenu.mnuPCRRequestMaster.Enabled = True
    End Sub
#Region "Delegates"
    ''' <summary>
    ''' Private events let the toolbar handler start the save and exit logic through RaiseEvent.
    ''' </summary>
    Private Delegate Sub frmAddEventHandler()
    Private Event frmAdd As frmAddEventHandler

    Private Delegate Sub frmExitEventHandler()
    Private Event frmExit As frmExitEventHandler
#End Region

    Private Sub frmRequestDescription_frmAdd() Handles Me.frmAdd
        Try
            ' Posting the editor and the focused row sends a checkbox edit still in progress to lodatatable
            ' before the loop reads it.
            grVwRequestDesc.PostEditor()
            grVwRequestDesc.UpdateCurrentRow()
            grVwRequestDesc.FocusedRowHandle = 0
            requestStrY = ""
            requestStrN = ""
            ' Example: rows 101=Y, 102=N, 103=Y give "101,103," and "102,"; any value other than
            ' Y, including null, goes to the N list.
            For j As Integer = 0 To lodatatable.Rows.Count - 1
                If lodatatable.Rows(j)("Confirm").ToString = "Y" Then
                    requestStrY = requestStrY + lodatatable.Rows(j)("RequestNo").ToString + ","
                Else
                    requestStrN = requestStrN + lodatatable.Rows(j)("RequestNo").ToString + ","
                End If

            Next

            requestStrY = Trim(requestStrY)
            If requestStrY <> "" Then
                ' Drops the trailing comma, since Trim only removes spaces; an empty list is
                ' skipped, so Substring never gets a negative length.
                requestStrY = requestStrY.Substring(0, Len(requestStrY) - 1)
            End If

            requestStrN = Trim(requestStrN)
            If requestStrN <> "" Then
                requestStrN = requestStrN.Substring(0, Len(requestStrN) - 1)
            End If

            Dim orcCon As New OracleConnection
            Dim gcConnection As String = "User Id=" + generalmodule.gcUserId + ";Password=" + generalmodule.gcUserPass + _
                                            ";Data Source=" + generalmodule.gcDataString(0) + ";Pooling=FALSE;"
            orcCon = New OracleConnection(gcConnection)
            Try
            orcCon.Open()

            Dim orcCmd As OracleCommand
            Dim lnres As Integer = 0
            If requestStrY <> "" Then
                lcsql = ""
                lcsql = lcsql + "update tblclrequestdesc set CCONFIRM = 'Y' "
                orcCmd = New OracleCommand()
                orcCmd.Connection = orcCon
                ' Each command gets its own parameter collection, so placeholder names restart at
                ' :p0 for both updates.
                lcsql = lcsql + "where nrequestno in (" + AddInParameters(orcCmd, requestStrY) + ")"

                orcCmd.CommandText = lcsql
                Try
                    lnres = orcCmd.ExecuteNonQuery
                Finally
                    orcCmd.Dispose()
                End Try
            End If
            If requestStrN <> "" Then
                lcsql = ""
                lcsql = lcsql + "update tblclrequestdesc set CCONFIRM = 'N' "
                orcCmd = New OracleCommand()
                orcCmd.Connection = orcCon
                lcsql = lcsql + "where nrequestno in (" + AddInParameters(orcCmd, requestStrN) + ")"

                orcCmd.CommandText = lcsql
                Try
                    lnres = orcCmd.ExecuteNonQuery
                Finally
                    orcCmd.Dispose()
                End Try
            End If

            ' lnres holds the row count of whichever update ran last.
            If lnres > 0 Then
                XtraMessageBox.Show("Record Updated Sucessfully", "ZENSATRO - " + Me.Text)
            End If
            ' Reloads the grid so it shows the stored values after the updates.
            fillGridData()
            Finally
                orcCon.Dispose()
            End Try
        Catch ex As Exception
            CatchOperations(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Adds one string bind parameter per comma-separated value and returns the matching
    ''' placeholder list, e.g. "101,103" gives ":p0,:p1" with p0=101 and p1=103.
    ''' </summary>
    Private Function AddInParameters(cmd As OracleCommand, values As String) As String
        Dim names As New List(Of String)
        Dim idx As Integer = 0
        For Each value As String In values.Split(","c)
            names.Add(":p" & idx.ToString)
            cmd.Parameters.Add(New OracleParameter("p" & idx.ToString, value))
            idx += 1
        Next
        Return String.Join(",", names)
    End Function

    Private Sub frmRequestDescription_frmExit() Handles Me.frmExit
        Try
            If XtraMessageBox.Show("Do You Want To Exit", "ZENSATRO - " + Me.Text, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                moLdcommFunc = Nothing
                moLDToolBar = Nothing
                moDatatable = Nothing
                frmMenu.mnuPCRRequestMaster.Enabled = True
                Me.Close()
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try

    End Sub

    Private Sub frmRequestDescription_Load(sender As Object, e As System.EventArgs) Handles Me.Load

        ' With the close button disabled, Exit on the toolbar is the expected way to close.
        moLdcommFunc.LD_DisableCloseButton(Me.Handle)
        Me.Top = 0
        Me.Left = 0
        Try

            'set toolbar and form captions
            Dim mobuttons As New ArrayList
            Dim menuName As String = ""

            'set button names
            With mobuttons
                ' Button specs use the "caption$number" form passed to LD_ToolBar.
                .Add("&Save" & "$" & "3")
                .Add("E&xit" & "$" & "7")
            End With

            moLDToolBar.LD_ToolBar(Me, brMainMenu, Bar1, mobuttons)

            'display records

            fillGridData()

        Catch ex As Exception
            CatchOperations(ex, Nothing)
        End Try

    End Sub

    Private Function fillGridData()

        ' Storing Y and N as strings keeps the Confirm values comparable with "Y" in the save
        ' loop.
        loRepositoryItemCheckEdit.ValueChecked = "Y"
        loRepositoryItemCheckEdit.ValueUnchecked = "N"
        lcsql = ""
        ' to_char makes Confirm a text column so it matches the editor's string check values.
        lcsql = lcsql + " select to_char(cconfirm)  as ""Confirm"","
        lcsql = lcsql + " crequestdesc as ""RequestDesc"","
        lcsql = lcsql + " nrequestno   as ""RequestNo"""
        lcsql = lcsql + " from tblclrequestdesc "
        lodatatable = generalmodule.GetDataTable(lcsql)
        grConRequestDesc.DataSource = lodatatable
        ' The editor is attached after binding because the Confirm column is found by the alias
        ' set in the query.
        grVwRequestDesc.Columns("Confirm").ColumnEdit = loRepositoryItemCheckEdit
    End Function

#Region "Toolbar"
    Private Sub brMainMenu_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles brMainMenu.ItemClick
        Try
            If e.Item.Name = "Save" Then
                RaiseEvent frmAdd()
            End If

            If e.Item.Name = "Exit" Then
                RaiseEvent frmExit()
            End If
        Catch ex As Exception
            CatchOperations(ex, Nothing)
        End Try

    End Sub
#End Region

End Class
