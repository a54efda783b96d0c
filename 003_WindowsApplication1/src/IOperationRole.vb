''' <summary>
''' Implementers return their CCMRole value through the single GetOperationRole function.
''' </summary>
Public Interface IOperationRole

    Function GetOperationRole() As CCMRole

End Interface
