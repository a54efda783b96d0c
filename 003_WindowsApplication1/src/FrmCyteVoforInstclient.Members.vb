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
        grconldjobbingbrokerage.DataSource = BrokerageOf("jobbing", lcFirmnumber, lcClients)
        grconlddeliverybrokerage.DataSource = BrokerageOf("delivery", lcFirmnumber, lcClients)
        grconldturnoverbrokerage.DataSource = BrokerageOf("turnover", lcFirmnumber, lcClients)
        grconldextrabrokerage.DataSource = BrokerageOf("extra", lcFirmnumber, lcClients)
        grconldcarryforwardbrokerage.DataSource = BrokerageOf("ldcarry", lcFirmnumber, lcClients)
    End Sub

    ''' <summary>
    ''' One brokerage kind's rows of the clients under the firm, with the product's description: the cursor of
    ''' sp_instclientbrokerage (db/123_client_modification_inst.sql), the kind named as the Save names its file.
    ''' </summary>
    Private Function BrokerageOf(ByVal lcKind As String, ByVal lcFirmnumber As String, ByVal lcClients As String) As DataTable
        Dim mtArrayList As New ArrayList From {"oresult¥O¥C¥", "icfirmnumber¥I¥C¥" & lcFirmnumber, "icldowncode¥I¥C¥" & lcClients,
            "ickind¥I¥C¥" & lcKind, "ocurbrokerage¥O¥R¥"}
        Return If(TryCast(LD_ExecProcedure("ZENSATRO.sp_instclientbrokerage", mtArrayList, gcUserId, gcUserPass, gcDataString(0), 3), DataTable), New DataTable)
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
