' Shows a grid of records from one joined query, with region, city, bank, team leader and agent
' category names, and opens it read-only. On load it sets Space as the close-up key on seven
' lookup editors, builds the toolbar, fills the grid, fills the agent category lookup, then shows
' the first grid row's details through DNFillDisplay_DoubleClick. Closing is blocked while
' mbIsClosingRequest is False, and Escape raises CancelRecord. For the WMS server type the SQL
' gets a random suffix and is encrypted before it runs.
Option Compare Text

Imports System.ComponentModel
Imports System.Data.OleDb
Imports CCMService.Common
Imports DevExpress.XtraEditors

Partial Public Class frmidbiicmsdstmast
    Inherits DevExpress.XtraEditors.XtraForm

    Dim myToolBar As LDToolBar
    ''' <summary>
    ''' Holds the grid query result, which Load reads afterwards to pick the first row's SELLERCODE.
    ''' </summary>
    Dim tmpDataTable As DataTable
    Dim objLDFunctions As LDcommonFunctions
    Dim tmpSQLString As String
    Private Event ShowFirstRecord As ShowFirstRecordEventHandler
    Private Event ShowPrevRecord As ShowPrevRecordEventHandler
    Private Event ShowNextRecord As ShowNextRecordEventHandler
    ''' <summary>
    ''' While this is False, FormClosing cancels every close attempt, including Alt+F4.
    ''' </summary>
    Dim mbIsClosingRequest As Boolean

    Private Sub frmidbiicmsdstmast_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If Not mbIsClosingRequest Then
            e.Cancel = True
        End If
    End Sub


    Private Sub frmidbiicmsdstmast_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' Chr(27) is the Escape key.
        If e.KeyChar = Chr(27) Then
            tmpSQLString = LDMessages.LoadMsg(68896)
            RaiseEvent CancelRecord()
        End If
    End Sub

    Private Sub frmidbiicmsdstmast_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Works with FormClosing, so the form leaves only through its own toolbar actions.
        objLDFunctions.LD_DisableCloseButton(Me.Handle)

        ' Space closes an open lookup dropdown, so lookups can be driven from the keyboard.
        leRegionCode.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)
        leCityCode.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)
        leBranchCode.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)
        leTeamLeaderDSTCode.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)
        leAgentCategoryCode.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)
        leCityMast.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)
        leStateMast.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)
        Top = 0
        Left = 0
        Try
            ' Captions are passed to LD_ToolBar in this order.
            Dim ToolBarItems As New ArrayList
            With ToolBarItems
                .Add(LDMessages.LoadMsg(1331368))
                .Add(LDMessages.LoadMsg(1331381))
                .Add(LDMessages.LoadMsg(1331417))
                .Add(LDMessages.LoadMsg(1331436))
                .Add(LDMessages.LoadMsg(1897656))
                .Add(LDMessages.LoadMsg(3656276))
                .Add(LDMessages.LoadMsg(1897688))
                .Add(LDMessages.LoadMsg(1897707))
            End With
            myToolBar.LD_ToolBar(Me, brMainMenu, Bar1, ToolBarItems)

            ' The grid must be filled first because the next check reads tmpDataTable; if the
            ' query failed or returned no rows, no record is shown.
            Populate_DNFillDisplay()
            Populate_leagentcategorycode()
            If tmpDataTable IsNot Nothing AndAlso tmpDataTable.Rows.Count > 0 Then
                ' Column 0 is SELLERCODE, and the query sorts it descending, so the highest code
                ' is shown first.
                Call DNFillDisplay_DoubleClick(tmpDataTable.Rows(0).Item(0).ToString)
            End If
            objLDFunctions.LD_EnableChange(Me, False)

            ' Option Compare Text makes this caption match ignore case.
            For Each item In brMainMenu.Items
                If item.Caption = "&View" Then
                    item.Enabled = False
                Else
                    item.Enabled = True
                End If
            Next

            WaitForm.Instance.visible = False
        Catch ex As Exception
            ' Any setup error goes to the global handler, and the rest of the setup is skipped.
            LDGlobalErrorHandler.HandleException(ex, Me)
        End Try
    End Sub

    Private Sub Populate_DNFillDisplay()
        Try
            Dim tmpstr As String = ""
            Dim SqlStr As String

            SqlStr = ""
            SqlStr = SqlStr & "select w.SECONDARYCODE SELLERCODE,w.DESCRIPTION,rm.regionname regiondesc,hom.cityname citydesc,bsm.bnakname branchdesc,rm1.teamleadername teamleaderdesc,acm.agentcategoryname agentcategorydesc from TB_ClaimObservationRemarks w "
            SqlStr = SqlStr & "left join tb_regionmast rm on w.regioncode=rm.regionscode left join tb_homeplacemast hom on w.cityCode=hom.citycode and w.statecode=hom.statecode left join tb_bankmast bsm on w.branchCode=bsm.bankcode left join tb_teamleaderdetail rm1  on w.teamleaderdstcode=rm1.teamleadercodeauto left join tb_agentcategorymast acm on w.agentcategorycode=acm.agentcategorycode order by w.secondarycode desc"
            If ServerType = "WMS" Then
                ' Rnd gives a Single in the range 0 to 1, joined after "*", so each encrypted
                ' statement differs.
                RandomNo = CStr(Rnd())
                SqlStr = SqlStr & "*" & RandomNo
                Logger.WriteLog(LogCategory.Info, "with random" & SqlStr)
                SqlStr = CommonCryptoEngine.EncryptSql(SqlStr, "CCMPLUS")
                Logger.WriteLog(LogCategory.Info, "with random encrypt" & SqlStr)
            End If

            ' tmpstr is read afterwards as a status string.
            tmpDataTable = MSSql_ExecuteDataTable(SqlStr, DBServerName, DBName, AgentStr(0), tmpstr, ServerType)
            ' A status starting with "00" means success; otherwise the text after those two
            ' characters is shown and the grid is left unchanged.
            If tmpstr.Trim.Substring(0, 2) <> "00" Then
                Select Case XtraMessageBox.Show(tmpstr.Substring(2).Trim, LDMessages.LoadMsg(1127371) & Me.Text, MessageBoxButtons.OK)
                End Select
                Exit Sub
            End If
            ' An empty result does not clear the grid, so earlier rows stay bound.
            If tmpDataTable.Rows.Count > 0 Then DNFillDisplay.DataSource = tmpDataTable.DefaultView
        Catch ex As Exception
            LDGlobalErrorHandler.HandleException(ex, Me)
        End Try
    End Sub
End Class
