''' <summary>
''' Contains methods to perform when a new depository is issued
''' </summary>
''' <remarks></remarks>
Interface IChangeDepository
    ''' <summary>
    ''' The interface has no access modifier, so it is Friend and visible only in this assembly.
    ''' </summary>
    Sub AssignRequiredDp()
    Sub ChangeCurrentDp()
End Interface
