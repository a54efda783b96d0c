''' <summary>
''' Column names (kf) and column values (ks) that RptKsBrokDet splits its brokerage tables by: the
''' transaction account type of the scheme rows, and the client and DP account type of the common rows.
''' </summary>
Public Module VariableDeclarations
    Public Const kfTrxAccType As String = "TrxAccType"
    Public Const kfClient1 As String = "Client1"
    Public Const kfDPAccType As String = "DPAccType"
    Public Const ksAccTypeConTurnoverNode As String = "ConTurnoverNode"
    Public Const ksAccTypeKarvy As String = "Karvy"
    Public Const ksKDCode As String = "KDCode"
    Public Const ksDetTurn As String = "DetTurn"
    Public Const ksFOnl As String = "FOnl"
    Public Const ksStt As String = "Stt"
    Public Const ksDP1 As String = "DP1"
End Module
