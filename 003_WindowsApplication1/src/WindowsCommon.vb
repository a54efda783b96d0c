''' <summary>
''' Groups a column name, table name and display text, all defaulting to empty strings, and extends
''' key event data with a Friend clear flag.
''' </summary>
Public Class CodeExistStructure
    Public CodeColumnName As String = String.Empty
    Public TableName As String = String.Empty
    Public NameShown As String = String.Empty
End Class

Public Class CcmKeyEventArgs
    Inherits KeyEventArgs
    Friend ClearYes As Boolean = False
    Public Sub New(ByVal poKeyData As Keys)
        MyBase.New(poKeyData)
    End Sub
    ''' <summary>
    ''' Only this overload sets the flag; the key-only constructor leaves it False.
    ''' </summary>
    Public Sub New(ByVal poKeyData As Keys, ByVal pbClearYes As Boolean)
        MyBase.New(poKeyData)
        ClearYes = pbClearYes
    End Sub
End Class
