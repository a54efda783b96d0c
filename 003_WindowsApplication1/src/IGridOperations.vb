''' <summary>
''' Contract for adding and deleting grid rows, plus a Boolean validation delegate type.
''' </summary>
Public Interface IGridOperations
    Delegate Function ValidateFunction() As Boolean
    Sub AddRow()
    Sub DeleteRow()
End Interface
