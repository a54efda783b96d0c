Option Compare Text
Imports DevExpress.Utils

' The CTCL terminal master's form and toolbar handlers: its built version declares the events FrmAdd to FrmExit
' (FrmLDGCTCLTerminalMast.8.vb) and holds the routines they run (FrmLDGCTCLTerminalMast.2.2.vb), but its "Events"
' region is empty and no file of it handles them. Written from those routines and from the sibling CTCL and
' back office terminal screens, which handle the same events the same way.
Partial Public Class FrmLDGCTCLTerminalMast

    Private Sub FrmLDGCTCLTerminalMast_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        Try
            Me.Left = 0
            Me.Top = 0
            Dim laButton As New ArrayList
            laButton.Add("&Add$0")
            laButton.Add("&Edit$1")
            laButton.Add("&Delete$2")
            laButton.Add("&Save$3")
            laButton.Add("Ex&cel$4")
            laButton.Add("&Find$5")
            laButton.Add("&Browse$6")
            laButton.Add("E&xit$7")
            moLdTool.LD_ToolBar(Me, LDBarManager, Bar1, laButton)
            moLdTool.LD_EnableDisableToolBar(LDBarManager, "Save")
            moCommonFunction.LD_EnableChange(Me, False)
            FillExchangeAndProduct()
            GetAllFirmNumber()
            FillDataNavigator()
            GetGridDetails()
            If moDtDataNavigator IsNot Nothing AndAlso moDtDataNavigator.Rows.Count > 0 Then
                GetFirmNumberGrid(moDtDataNavigator.Rows(0)("cterminal").ToString, Nothing)
                DisplayRecords(moDtDataNavigator.Rows(0)("cterminal").ToString)
            End If
            WaitForm.Instance("Loading...", Nothing) = False
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    ''' <summary>The exchanges the firms trade on and the back office's products, which the terminal is saved with.</summary>
    Private Sub FillExchangeAndProduct()
        Dim lcError As String = ""
        With leexchange.Properties
            .DataSource = LD_DataTable(" select distinct compcomb.exchcode as ""Exchange Code"" from compcomb@cmldlink order by compcomb.exchcode", gcUserId, gcUserPass, gcDataString(0), lcError)
            .DisplayMember = "Exchange Code"
            .ValueMember = "Exchange Code"
        End With
        With LeProductProduction.Properties
            .DataSource = LD_DataTable(" select tblpro.nproductcode as ""ProductCode"",tblpro.cproductdescription as ""Description"" from ldbo.tblproductinformation@cmldlink tblpro", gcUserId, gcUserPass, gcDataString(0), lcError)
            .DisplayMember = "Description"
            .ValueMember = "ProductCode"
        End With
    End Sub

    Private Sub LDBarManager_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles LDBarManager.ItemClick
        Try
            If e.Item.Name = "Add" Then
                RaiseEvent FrmAdd()
            ElseIf e.Item.Name = "Edit" Then
                RaiseEvent FrmEdit()
            ElseIf e.Item.Name = "Delete" Then
                RaiseEvent FrmDelete()
            ElseIf e.Item.Name = "Save" Then
                RaiseEvent FrmSave()
            ElseIf e.Item.Name = "Excel" Then
                RaiseEvent FrmExcel()
            ElseIf e.Item.Name = "Find" Then
                RaiseEvent FrmFind()
            ElseIf e.Item.Name = "Browse" Then
                RaiseEvent FrmBroswse()
            ElseIf e.Item.Name = "Exit" Then
                RaiseEvent FrmExit()
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    Private Sub FrmLDGCTCLTerminalMast_FrmAdd() Handles Me.FrmAdd
        Try
            mcuact = "I"
            moCommonFunction.LD_ClearControls(Me)
            moCommonFunction.LD_EnableChange(Me, True)
            moLdTool.LD_EnableDisableToolBar(LDBarManager, "New")
            For Each loItem As Object In LDBarManager.Items
                If loItem.name = "Exit" Then loItem.enabled = False
            Next
            dnFillDisplay.Enabled = False
            GetAllFirmNumber()
            CmboFirmNumber.Focus()
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    Private Sub FrmLDGCTCLTerminalMast_FrmEdit() Handles Me.FrmEdit
        Try
            mcuact = "U"
            moCommonFunction.LD_EnableChange(Me, True)
            moLdTool.LD_EnableDisableToolBar(LDBarManager, "Edit")
            For Each loItem As Object In LDBarManager.Items
                If loItem.name = "Exit" Then loItem.enabled = False
            Next
            grVwFirmNumber.OptionsBehavior.Editable = True
            CmboFirmNumber.Enabled = False
            cTxtTerminal.Enabled = False
            dnFillDisplay.Enabled = False
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    Private Sub FrmLDGCTCLTerminalMast_FrmDelete() Handles Me.FrmDelete
        Try
            If XtraMessageBox.Show("Do You want to Delete this Record", "ZENSATRO - CTCL Terminal Master", MessageBoxButtons.YesNo) = DialogResult.Yes Then
                mcuact = "D"
                GetProcedure()
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    Private Sub FrmLDGCTCLTerminalMast_FrmSave() Handles Me.FrmSave
        Try
            If XtraMessageBox.Show("Do You want to Save", "ZENSATRO - CTCL Terminal Master", MessageBoxButtons.YesNo) = DialogResult.Yes Then
                If cTxtTerminal.Text = "" Then
                    moccmToolTip.ShowToolTip(cTxtTerminal, "Terminal Code cannot be left blank", System.Drawing.SystemIcons.Exclamation.ToBitmap, ToolTipLocation.LeftBottom, True)
                    Exit Sub
                End If
                GetProcedure()
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    Private Sub FrmLDGCTCLTerminalMast_FrmExcel() Handles Me.FrmExcel
        Try
            FrmSpreadSheet.ShowDocument(grVwCTCLTerminal, Me, True, Nothing, Nothing, False, False, False)
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    Private Sub FrmLDGCTCLTerminalMast_FrmFind() Handles Me.FrmFind
        Try
            Dim loSearch As New frmCommonSearch
            With loSearch
                .pcSearchFormCap = "Find : CTCL Terminal Master"
                .StartPosition = FormStartPosition.CenterScreen
                .SearchFiledsList = "Terminal§tblctclterminal.cterminal¥Firm Number§tblctclterminal.cfirmnumber"
                .SearchSQL = " select tblctclterminal.cterminal as ""Terminal"",tblctclterminal.cfirmnumber as ""Firm Number"" from tblctclterminal@cmldlink"
                .ShowDialog()
            End With
            Dim laSearch() As String = Split(loSearch.pcSearchRetString, "¥")
            If loSearch.pcSearchRetString <> "" Then
                GetFirmNumberGrid(laSearch(0), laSearch(1))
                DisplayRecords(laSearch(0))
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    Private Sub FrmLDGCTCLTerminalMast_FrmBroswse() Handles Me.FrmBroswse
        Try
            Dim loBrow As New FrmCommonBrowse
            With loBrow
                .pcBrowFormCap = Me.Text
                .pcBrowQuery = " select tblctclterminal.cterminal as ""Terminal"",tblctclterminal.cfirmnumber as ""Firm Number"",tblctclterminal.cexchange as ""Exchange"" from tblctclterminal@cmldlink"
                .pcBrowseInputString = "cterminal,cfirmnumber"
                .mbmultivalue = True
                .ShowDialog(Me)
            End With
            If loBrow.pcBrowRetString <> "" Then
                Dim laBrow() As String = Split(loBrow.pcBrowRetString, ",")
                GetFirmNumberGrid(laBrow(0), laBrow(1))
                DisplayRecords(laBrow(0))
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    Private Sub FrmLDGCTCLTerminalMast_FrmExit() Handles Me.FrmExit
        Try
            If XtraMessageBox.Show("Do You want to Exit", "ZENSATRO - CTCL Terminal Master", MessageBoxButtons.YesNo) = DialogResult.Yes Then
                mbClose = True
                frmMenu.mnuCTCLTermMast.Enabled = True
                Me.Close()
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
End Class
