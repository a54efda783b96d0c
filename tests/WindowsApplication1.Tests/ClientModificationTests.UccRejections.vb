Imports Xunit

' The UCC registration's list of rejected records over its exchanges.
Partial Public Class ClientModificationTests
    ''' <summary>An exchange with no rejections before one with a rejected record leaves that record in the
    ''' combined list.</summary>
    <Fact>
    Public Sub RejectedRecordsOfALaterExchangeAreKeptWhenTheFirstHasNone()
        Dim listType = GetType(WindowsApplication1.frmLogin).Assembly.GetType("WindowsApplication1.RejectionDetailList")
        Dim list = Activator.CreateInstance(listType, True)
        Dim rejected As New DataTable
        rejected.Columns.Add("ClientCode")
        rejected.Rows.Add("C0001")
        Dim add = listType.GetMethod("Add", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic, Nothing,
                                     {GetType(String), GetType(String), GetType(String), GetType(DataTable), GetType(Integer)}, Nothing)
        add.Invoke(list, {"NSE", "", "", Nothing, 10})
        add.Invoke(list, {"BSE", "", "", rejected, 10})
        Dim all As DataTable = listType.GetMethod("GetRejDataAllExch", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(list, Nothing)
        Assert.Equal({"C0001"}, all.Rows.Cast(Of DataRow).Select(Function(r) CStr(r("ClientCode"))).ToArray())
    End Sub
End Class
