' Lists F1 help topic values for the extra-charge form's controls. The helper class reads these
' private fields by reflection and attaches an F1 handler to each control whose name matches a
' field, ignoring case.
Option Explicit On

Public Class FrmLanbeDexExtracharge_Help

#Region "   General Info Control "

    Private mstrBrokerage As [String] = ""
    Private mstrSrnTxn As [String] = ""
    Private mstrDPAfterslab As [String] = cda349dbc7c82f72eec74e03f8d61da9b(809421)
    Private mstrRegID As [String] = cda349dbc7c82f72eec74e03f8d61da9b(809430)
    ''' <summary>
    ''' The criteria, OMCr and OMCrB fields share one call argument, and so one topic value, for
    ''' their three controls.
    ''' </summary>
    Private mstrOMCrCriteria As [String] = cda349dbc7c82f72eec74e03f8d61da9b(809439)
    Private mstrOMCr As [String] = cda349dbc7c82f72eec74e03f8d61da9b(809439)
    Private mstrOMCrB As [String] = cda349dbc7c82f72eec74e03f8d61da9b(809439)
    Private mstrOMDrCriteria As [String] = cda349dbc7c82f72eec74e03f8d61da9b(809448)
    Private mstrMinValDPfamily As [String] = cda349dbc7c82f72eec74e03f8d61da9b(809457)
    Private mstrDPfamily As [String] = cda349dbc7c82f72eec74e03f8d61da9b(809466)
    Private mstrDPAfterslabfamily As [String] = cda349dbc7c82f72eec74e03f8d61da9b(809475)
    Private mstrBrockType As [String] = cda349dbc7c82f72eec74e03f8d61da9b(809484)
    Private mstrIntracharge As [String] = cda349dbc7c82f72eec74e03f8d61da9b(809493)
    Private mstrIntraIDTemp As [String] = cda349dbc7c82f72eec74e03f8d61da9b(809502)


#End Region

End Class
