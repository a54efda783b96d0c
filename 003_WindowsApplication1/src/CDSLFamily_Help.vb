' Supplies F1 help topics for a form. ClsControlHelperInfo reads these private instance fields by
' reflection, matches each one to the form control with the same name (ignoring case), and passes
' the field's value as the help topic id.
Option Explicit On

Public Class CDSLFamily_Help


#Region "   General Info Control "

    Private mstrCDSLFamilyFatherName As [String] = cda349dbc7c82f72eec74e03f8d61da9b(809646)
    Private mstrCDSLFamilyFromTMNo As [String] = cda349dbc7c82f72eec74e03f8d61da9b(809655)
    Private mstrCDSLFamilyToTMNo As [String] = cda349dbc7c82f72eec74e03f8d61da9b(809664)
    Private mstrCDSLFamilyFromSub40 As [String] = cda349dbc7c82f72eec74e03f8d61da9b(809673)
    ''' <summary>
    ''' This field and the next two call with the same argument, so their three controls share one
    ''' topic argument.
    ''' </summary>
    Private mstrCDSLFamilyToSubTM As [String] = cda349dbc7c82f72eec74e03f8d61da9b(809682)
    Private mstrCDSLFamilyMailingID As [String] = cda349dbc7c82f72eec74e03f8d61da9b(809682)
    Private mstrCDSLFamilyBankName As [String] = cda349dbc7c82f72eec74e03f8d61da9b(809682)
    Private mstrCDSLFamilyBankAccNo As [String] = cda349dbc7c82f72eec74e03f8d61da9b(809691)
    Private mstrCDSLFamilySaveButton As [String] = cda349dbc7c82f72eec74e03f8d61da9b(809700)
    Private mstrCDSLFamilyAddButton As [String] = cda349dbc7c82f72eec74e03f8d61da9b(809709)
    Private mstrCDSLFamilyDeleteButton As [String] = cda349dbc7c82f72eec74e03f8d61da9b(809718)

#End Region

End Class
