''' <summary>
''' Names of the service's appSettings that hold its own database login, encrypted with
''' CommonCryptoEngine (read by the EmailUpdate page): the data source once, user and password twice, as the page
''' decrypts them once and CCMConnection.LD_Connect once more.
''' </summary>
Public Module ConfigKeys
    Public Const Key_ID As String = "DbUserId"
    Public Const Key_DAO As String = "DbName"
    Public Const Key_Pass As String = "DbUserPassword"
End Module
