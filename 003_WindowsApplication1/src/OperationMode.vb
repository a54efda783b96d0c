''' <summary>
''' It is used to determine current status of operations like saving,deleting,browse etc.
''' </summary>
''' <remarks></remarks>
Public Enum OperationMode
    ''' <summary>
    ''' NonEdit is 0, so an unassigned OperationMode variable starts as NonEdit.
    ''' </summary>
    NonEdit
    Edit
    Save
    Excel
    Find
    Browse
    [Exit]
End Enum
