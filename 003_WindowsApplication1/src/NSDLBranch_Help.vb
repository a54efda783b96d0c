' Lists F1 help topic values for the branch form. The field names repeat those of the extra-charge
' help class but take different arguments. The helper reflects over whichever class the form
' passes as its type parameter.
Option Explicit On

Public Class NSDLBranch_Help

#Region "   General Info Control "

    Private mstrForm As [String] = cda349dbc7c82f72eec74e03f8d61da9b(809757)
    Private mstrDPAfterslab As [String] = cda349dbc7c82f72eec74e03f8d61da9b(809766)
    Private mstrRegID As [String] = cda349dbc7c82f72eec74e03f8d61da9b(809775)
    ''' <summary>
    ''' These three OMCr fields use one shared argument, which gives their controls one topic.
    ''' </summary>
    Private mstrOMCrCriteria As [String] = cda349dbc7c82f72eec74e03f8d61da9b(809784)
    Private mstrOMCr As [String] = cda349dbc7c82f72eec74e03f8d61da9b(809784)
    Private mstrOMCrB As [String] = cda349dbc7c82f72eec74e03f8d61da9b(809784)
    Private mstrOMDrCriteria As [String] = cda349dbc7c82f72eec74e03f8d61da9b(809793)
    Private mstrMinValDPfamily As [String] = cda349dbc7c82f72eec74e03f8d61da9b(809802)
    Private mstrDPfamily As [String] = cda349dbc7c82f72eec74e03f8d61da9b(809811)
    Private mstrDPAfterslabfamily As [String] = cda349dbc7c82f72eec74e03f8d61da9b(809820)
    Private mstrBrockType As [String] = cda349dbc7c82f72eec74e03f8d61da9b(809829)
    Private mstrIntracharge As [String] = cda349dbc7c82f72eec74e03f8d61da9b(809838)
    Private mstrIntraIDTemp As [String] = cda349dbc7c82f72eec74e03f8d61da9b(809847)


#End Region

End Class
