' Stand-in for the back office's LdSchil.dll (not served): LdShicl.getLimitrequestdetails gives the brokerage
' reduction screen a client's turnover, holding, ledger balance and bounced cheques from the back office, which
' is not here; it hands back the five tables the screen reads, with their columns and no rows.
Imports System.Data

Namespace LdSchil
    Public Class LdShicl
        Public Function getLimitrequestdetails(ByVal pcOwnCode As String, ByVal pcBranchCode As String) As DataSet
            Dim loDataSet As New DataSet
            For Each lcTable As String() In {New String() {"tblPrevTurnover", "TOTALVOL", "BROKERAGE"},
                                             New String() {"tblCurrTurnover", "TOTALVOL", "BROKERAGE"},
                                             New String() {"tblHolding", "NMARKETVALUE"},
                                             New String() {"tblLedgerbal", "NFINBALANCE", "NCLEARBALANCE", "NTOTALCHEQUES", "NTOTALCHEQUESVALUE"},
                                             New String() {"Chequebounce", "NTOTALENTRIES", "DLASTBOUNCEDATE"}}
                Dim loTable As DataTable = loDataSet.Tables.Add(lcTable(0))
                For n As Integer = 1 To lcTable.Length - 1
                    loTable.Columns.Add(lcTable(n))
                Next
            Next
            Return loDataSet
        End Function
    End Class
End Namespace
