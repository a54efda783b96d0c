Imports System.Windows.Forms
Imports DevExpress.XtraEditors
Imports Xunit

' Bulk sub-brokerage variation (frmBulkSubBrokerage) as frmMenu opens it: the firm F01, its branch SB24 and the three
' clients of db/124_client_brokerage.sql (CB2471-CB2473), and the structure IN_SVL keeps for them.
Partial Public Class ClientBrokerageTests

    ''' <summary>
    ''' The screen opens on the authorised customers; a firm brings its branches and exchanges, Refresh lists the branch's
    ''' clients, a client list file ticks its clients, Save with no client ticked or with shares over 100 is refused, and after
    ''' Edit a sub-broker's shares and maximum brokerage code for the ticked exchange are transmitted, kept for each client of the branch; Exit closes it.
    ''' </summary>
    <Fact>
    Public Sub BulkSubBrokerageTransmitsASubBrokersSharesForTheBranchsClients()
        Dim shown As List(Of String) = Nothing
        Dim screen = OpenFromMenu("mnuSubBrokVariation", shown)
        Dim menu = CType(screen.MdiParent, WindowsApplication1.frmMenu)
        Dim list = IO.Path.GetTempFileName()
        Try
            Assert.Equal("frmBulkSubBrokerage", screen.GetType().Name)
            Assert.True(screen.Visible)
            Assert.Empty(shown)
            Dim main = Field(Of DevExpress.XtraGrid.Views.Grid.GridView)(screen, "grVwMain")
            Dim customers = Enumerable.Range(0, main.RowCount).Select(Function(r) CStr(main.GetRowCellValue(r, "CUST_CLIENT_CODE"))).ToList()
            Assert.Contains("CB2471", customers)
            Assert.DoesNotContain("CB2479", customers)

            ' The firm, as the user leaves its box: its branches and its exchanges.
            Dim firm = Field(Of LookUpEdit)(screen, "leldfirmname")
            firm.EditValue = "F01"
            Raise(firm, "OnValidating", New System.ComponentModel.CancelEventArgs())
            Raise(firm, "OnValidated", EventArgs.Empty)
            Dim branch = Field(Of CheckedComboBoxEdit)(screen, "ccboBranch")
            Assert.Equal({"HO", "SB24"}, branch.Properties.Items.Cast(Of Object)().Select(Function(i) CStr(CType(i, DevExpress.XtraEditors.Controls.CheckedListBoxItem).Value)).ToArray())
            Dim exchanges = Field(Of DevExpress.XtraGrid.Views.Grid.GridView)(screen, "grVwExchange")
            Assert.Equal(2, exchanges.RowCount)
            branch.EditValue = "SB24"

            Dim clients = Field(Of DevExpress.XtraGrid.Views.Grid.GridView)(screen, "grVwClientList")
            shown = OtherMastersTests.Doing(Sub() Field(Of SimpleButton)(screen, "cmdRefresh").PerformClick())
            Assert.Empty(shown)
            Assert.Equal({"CB2471", "CB2472", "CB2473"}, Enumerable.Range(0, clients.RowCount).Select(Function(r) CStr(clients.GetRowCellValue(r, "clientcode"))).ToArray())

            Field(Of DateEdit)(screen, "dtxtsubbrokvaliddate").DateTime = Date.Today.AddDays(1)
            shown = OtherMastersTests.Doing(Sub() Field(Of SimpleButton)(screen, "cmdEdit").PerformClick())
            Assert.Empty(shown)
            shown = OtherMastersTests.Doing(Sub() Field(Of SimpleButton)(screen, "cmdsave").PerformClick())
            Assert.Equal({"No Client is Selected for Updation"}, shown)

            IO.File.WriteAllText(list, "CB2472" & Environment.NewLine)
            OtherMastersTests.Doing(Sub() Field(Of SimpleButton)(screen, "cmdImportClientList").PerformClick(), file:=list)
            Assert.Equal({"0", "1", "0"}, Enumerable.Range(0, clients.RowCount).Select(Function(r) CStr(If(clients.GetRowCellValue(r, "Client"), 0))).ToArray())

            ' Sub-broker 1 takes its shares; the other three slots none.
            Dim bse = Enumerable.Range(0, exchanges.RowCount).Single(Function(r) CStr(exchanges.GetRowCellValue(r, "exchange_code")) = "BSE")
            ' The exchange is ticked by a click on its cell, as the user does (its check column has no field in the data).
            Dim rows = Field(Of Control)(screen, "grConExchange").Controls.OfType(Of DataGridView)().Single()
            Dim tick = rows.Columns.Cast(Of DataGridViewColumn)().Single(Function(c) CType(c.Tag, DevExpress.XtraGrid.Columns.GridColumn).FieldName = "Client").Index
            rows.CurrentCell = rows.Rows(bse).Cells(tick)
            GetType(DataGridView).GetMethod("OnCellMouseClick", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(rows, {New DataGridViewCellMouseEventArgs(tick, bse, 1, 1, New MouseEventArgs(MouseButtons.Left, 1, 1, 1, 0))})
            Assert.Equal(1, CInt(exchanges.GetRowCellValue(bse, "Client")))
            Field(Of TextEdit)(screen, "ctxtsubcode1").Text = "SB2401"
            ' Its maximum brokerage: a code of the brokerage master, which the box's check takes as the user leaves it.
            Dim most = Field(Of TextEdit)(screen, "ctxtvolbrokerage1")
            most.Text = "NB2401"
            Dim leaving As New System.ComponentModel.CancelEventArgs()
            Raise(most, "OnValidating", leaving)
            Assert.False(leaving.Cancel)
            For Each share In {"jobbing", "delivery", "futures", "options", "slbm"}
                For slot = 1 To 4
                    Field(Of TextEdit)(screen, "ntxt" & share & slot).Text = If(slot = 1, If(share = "delivery", "30", "40"), "0")
                Next
            Next
            ' The four sub-brokers' shares of a kind add up to 100 at most.
            Field(Of TextEdit)(screen, "ntxtjobbing2").Text = "70"
            shown = OtherMastersTests.Doing(Sub() Field(Of SimpleButton)(screen, "cmdsave").PerformClick())
            Assert.Equal({"Sum of Brokerage percentage fo all four  Sub broker cannot be higher than hundred (100)"}, shown)
            Field(Of TextEdit)(screen, "ntxtjobbing2").Text = "0"
            shown = OtherMastersTests.Doing(Sub() Field(Of SimpleButton)(screen, "cmdsave").PerformClick())
            Assert.Equal({"Confirm to transmit the Sub Brokerage Structure", "Sub brokerage structure transmitted for 3 client(s)"}, shown)
            Dim kept = OtherMastersTests.Rows("select client_code, client_sub_broker, njobbing, ndelivery, cmaxbrokerage from zensatro_t_commission_subbroker_hist where firm_id = 'F01' and exchange_code = 'BSE' and broker_level = 1 and dvalidto is null order by client_code")
            Assert.Equal({"CB2471:SB2401:40:30:NB2401", "CB2472:SB2401:40:30:NB2401", "CB2473:SB2401:40:30:NB2401"}, kept.Rows.Cast(Of DataRow)().Select(Function(r) String.Join(":", r(0), r(1), CDec(r(2)), CDec(r(3)), r(4))).ToArray())
            Assert.True(Field(Of SimpleButton)(screen, "btnTransmitInLD").Enabled)
            ' Exit asks first, then closes the screen.
            Assert.Single(OtherMastersTests.Doing(Sub() Field(Of SimpleButton)(screen, "cmdexit").PerformClick()))
            Assert.False(screen.Visible)
        Finally
            IO.File.Delete(list)
            LoginTests.Answering(Sub()
                                     screen.Dispose()
                                     menu.Dispose()
                                 End Sub)
        End Try
    End Sub

End Class
