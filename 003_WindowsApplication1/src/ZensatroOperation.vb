''' <summary>
''' Nine operations, numbered 0 to 8 in declared order; Exit is bracketed as a keyword.
''' </summary>
Public Enum ZensatroOperation
    Add
    Edit
    Delete
    Save
    Browse
    Find
    Refresh
    Excel
    [Exit]
End Enum
