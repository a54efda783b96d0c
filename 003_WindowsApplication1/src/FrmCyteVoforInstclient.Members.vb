Option Compare Text

' Members of the brokerage change for institutional clients (FrmCyteVoforInstclient) that its Refresh, Escape and
' Save call and no piece of the built version holds: the loader of its five brokerage grids and the clearing of the
' form back to its state after Load.
Partial Public Class FrmCyteVoforInstclient

    ''' <summary>
    ''' Loads the jobbing, delivery, turnover, extra-charge and carry-forward brokerage set for the client (or the
    ''' comma-separated clients) under the firm, each grid with the columns its Save writes out.
    ''' </summary>
    Private Sub DisplayRecords(ByVal lcFirmnumber As String, ByVal lcClients As String)
        Dim lcErr As String = ""
        Dim lcInList As String = "'" & String.Join("','", lcClients.Split(","c).Select(Function(c) c.Trim.Replace("'", "''"))) & "'"
        grconldjobbingbrokerage.DataSource = BrokerageOf("tblstcildcljobbingbrok", "cjobbingbrokcode", lcFirmnumber, lcInList)
        grconlddeliverybrokerage.DataSource = BrokerageOf("tblstcildcldeliverybrok", "cdeliverybrokcode", lcFirmnumber, lcInList)
        grconldturnoverbrokerage.DataSource = BrokerageOf("tblstcildclturnover", "cturnoverbrokcode", lcFirmnumber, lcInList)
        grconldextrabrokerage.DataSource = BrokerageOf("tblstcildclextracharges", "cextrachargescode", lcFirmnumber, lcInList)
        grconldcarryforwardbrokerage.DataSource = BrokerageOf("tblstcildclcarrybrok", "ccarrybrokcode", lcFirmnumber, lcInList)
        cmdSave.Enabled = True
        cmdExcel.Enabled = True
    End Sub

    ''' <summary>One brokerage kind's rows of the clients under the firm, with the product's description.</summary>
    Private Function BrokerageOf(ByVal lcTable As String, ByVal lcBrokColumn As String, ByVal lcFirmnumber As String, ByVal lcInList As String) As DataTable
        Dim lcErr As String = ""
        Dim lcSql As String = "SELECT b.cexchcode CEXCHCODE, b.cbooktype CBOOKTYPE, b." & lcBrokColumn & " BROKCODE, b.dvalidupto DVALIDUPTO," &
            " p.cproductdescription CPRODUCTDESCRIPTION, b.cgroupcode CGROUPCODE, b.nprouctcode NPROUCTCODE," &
            " b.nbroktransactionno NBROKTRANSACTIONNO, b.cldowncode CLDOWNCODE FROM zensatro." & lcTable & " b" &
            " LEFT JOIN zensatro.tblproduct p ON p.cfirmnumber = b.cfirmnumber AND p.nproductcode = b.nprouctcode" &
            " WHERE b.cfirmnumber = '" & lcFirmnumber.Replace("'", "''") & "' AND b.cldowncode IN (" & lcInList & ")" &
            " ORDER BY b.cexchcode, b.cbooktype"
        Return If(LD_DataTable(lcSql, gcUserId, gcUserPass, gcDataString(0), lcErr), New DataTable)
    End Function

    ''' <summary>Empties the grids and puts the selectors and buttons back as Load leaves them.</summary>
    Private Sub Clearform()
        grconldcarryforwardbrokerage.DataSource = Nothing
        grconlddeliverybrokerage.DataSource = Nothing
        grconldextrabrokerage.DataSource = Nothing
        grconldjobbingbrokerage.DataSource = Nothing
        grconldturnoverbrokerage.DataSource = Nothing
        mcuact = ""
        lblclientname.Text = ""
        ccboclient.Text = ""
        ctxtldclientcode.Text = ""
        cmdSave.Enabled = False
        cmdExcel.Enabled = False
        ccboFirmnumber.Enabled = True
        ccboFirmnumber.Focus()
    End Sub

End Class
