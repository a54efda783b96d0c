' Shows a grid of request descriptions whose "Description" column is a Y/N checkbox, and saves the
' ticked and unticked rows back to Oracle. Toolbar clicks raise the private frm_Save or frm_Cancel
' event, which SaveDescription or ExitForm handle. The form loads the rows into dtDisc, binds them
' to the grid, and reloads them after each save. Option Compare Text makes the "Y" test in
' SaveDescription case-insensitive.
Option Compare Text

Imports DevExpress.XtraPrinting
Imports Oracle.ManagedDataAccess.Client
 

Public Class frmRequestDescription


    Private Event frm_Save()
    Private Event frm_Cancel()

    Private srquery As String = ""

    ''' <summary>
    ''' Bound rows of the grid; it is replaced on every ShowDescription call, so SaveDescription
    ''' always reads the latest load.
    ''' </summary>
    Private dtDisc As New DataTable
    Private dtNotice As New DataTable
    Private objToolBar As New LDToolBar
    Private srPCR_Desc As String = ""
    Private objCommonFunc As New LDcommonFunctions
    Private srDescription As String = ""

    ''' <summary>
    ''' Shared checkbox editor that maps the column's "Y"/"N" text to checked and unchecked.
    ''' </summary>
    Dim m_rpDesc As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Dim objMasterOther As New TORVEDOR.clsMasterother
 

    ''' <summary>
    ''' Because the close button is disabled on load, closing goes through here or ExitForm, and
    ''' both re-enable the dashboard menu item.
    ''' </summary>
    Private Sub frmRequestDescription_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        frmDashboard.mnuPCRRequestMaster.Enabled = True
    End Sub
 
    Private Sub SaveDescription() Handles Me.frm_Save
        Try
            ' Commits the pending checkbox edit into dtDisc before the loop reads it, so the last
            ' click is not lost.
            grVwRequestDesc.PostEditor()
            grVwRequestDesc.UpdateCurrentRow()
            grVwRequestDesc.FocusedRowHandle = 0
            Dim intReturn As Integer
            srPCR_Desc = ""
            srDescription = ""
            ' Rows with "Y" go to the first ID list and all others to the second. For example, a
            ' single ticked row with ID 5 first gives "5','", and the Substring below trims it to
            ' "5',".
            For n As Integer = 0 To dtDisc.Rows.Count - 1
                If dtDisc.Rows(n).Item("Description").ToString = "Y" Then
                    srPCR_Desc = srPCR_Desc & dtDisc.Rows(n).Item("ID").ToString & "','"
                Else
                    srDescription = srDescription & dtDisc.Rows(n).Item("ID").ToString & "','"
                End If
            Next
            srPCR_Desc = Trim(srPCR_Desc)
            If srPCR_Desc <> "" Then
                srPCR_Desc = srPCR_Desc.Substring(0, Len(srPCR_Desc) - 1)
            End If
            srDescription = Trim(srDescription)
            If srDescription <> "" Then
                srDescription = srDescription.Substring(0, Len(srDescription) - 1)
            End If
            Dim myCon As New Oracle.ManagedDataAccess.Client.OracleConnection()
            Dim cnstring As String = "Data Source=" & oradb & ";User Id=" & username & ";Password=" & password(0) & ";"
            myCon = New Oracle.ManagedDataAccess.Client.OracleConnection(cnstring)

            ' The Finally block disposes the connection even when a statement throws; the outer
            ' Catch then reports the error.
            Try
            myCon.Open()
            intReturn = 0
            ' Mode 1 handles the ticked IDs and mode 2 the unticked ones; each runs only when its
            ' list is non-empty.
            If srPCR_Desc <> "" Then
                srquery = objMasterOther.getReqdescription(CompanyID, 1, srPCR_Desc, 0)
                Using cmd As Oracle.ManagedDataAccess.Client.OracleCommand = New Oracle.ManagedDataAccess.Client.OracleCommand(srquery, myCon)
                intReturn = cmd.ExecuteNonQuery()
                End Using
            End If
            If srDescription <> "" Then
                srquery = objMasterOther.getReqdescription(CompanyID, 2, srDescription, 0)
                Using cmd As Oracle.ManagedDataAccess.Client.OracleCommand = New Oracle.ManagedDataAccess.Client.OracleCommand(srquery, myCon)
                intReturn = cmd.ExecuteNonQuery()
                End Using
            End If
            myCon.Close()
            Finally
                myCon.Dispose()
            End Try
            ' intReturn keeps only the count from the last statement run, so the message depends
            ' on that statement alone.
            If intReturn > 0 Then
                Dim input As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show("Saved Sucessfully.", "CCM" & Me.Text)
            End If
            ' Reloads from the database so the grid shows the stored state.
            ShowDescription()
        Catch ex As Exception
            LD_Msg(ex, Nothing)
        End Try
    End Sub
    Private Sub ExitForm() Handles Me.frm_Cancel
        Try
            If (DevExpress.XtraEditors.XtraMessageBox.Show("Are you sure want to exit ?", "CCM" & Me.Text, MessageBoxButtons.YesNo) = System.Windows.Forms.DialogResult.Yes) Then
                objCommonFunc = Nothing
                objToolBar = Nothing
                dtNotice = Nothing
                frmDashboard.mnuPCRRequestMaster.Enabled = True
                Me.Close()
            End If
        Catch ex As Exception
            LD_Msg(ex, Me)
        End Try
    End Sub
    Private Sub frmRequestDescription_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' With the window's close button disabled, leaving the form goes through the toolbar's
        ' Exit item.
        objCommonFunc.LD_DisableCloseButton(Me.Handle)
        Me.Top = 0
        Me.Left = 0
        Try
            Dim objPermission As New ArrayList
            Dim strNoUpdate As String = ""
            ' These names are passed to LD_ToolBar, which builds the toolbar items.
            With objPermission
                .Add("SAVE")
                .Add("EXIT")
            End With
            objToolBar.LD_ToolBar(Me, brMainMenu, Bar1, objPermission)
            Dim ii = ShowDescription()
        Catch ex As Exception
            LD_Msg(ex, Nothing)
        End Try

    End Sub
    ''' <summary>
    ''' Declared as a Function but returns no value. It re-queries in mode 3, rebinds the grid, and
    ''' reattaches the checkbox editor to the "Description" column.
    ''' </summary>
    Private Function ShowDescription()
        m_rpDesc.ValueChecked = "Y"
        m_rpDesc.ValueUnchecked = "N"
        srquery = objMasterOther.getReqdescription(CompanyID, 3, "", strDBConnection)

        dtDisc = LDExecuteSQL(srquery, strDBConnection)


        grConRequestDesc.DataSource = dtDisc
        grVwRequestDesc.Columns("Description").ColumnEdit = m_rpDesc
    End Function
    Private Sub proc_Btn_Save(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles brMainMenu.ItemClick
        ' Dispatches by item name, so only mnuSave and mnuExit do anything.
        Try : If (e.Item.Name = "mnuSave") Then
                RaiseEvent frm_Save()
            End If
            If (e.Item.Name = "mnuExit") Then
                RaiseEvent frm_Cancel()
            End If
        Catch ex As Exception
            LD_Msg(ex, Nothing)
        End Try

    End Sub
End Class
