''' <summary>
''' Declares only private string fields, each set to a column-style name for branch data such as
''' firm number, branch code and name, zone, address lines, pin, state and country; the class has no
''' methods or properties.
''' </summary>
Public Class CDSLBranch_Help

#Region ":: Declaration of variables to be used in program "

    Private mcFirmNo As String = "nfirm_no"
    Private mcBrCode As String = "cbrch_code"
    Private mcBrName As String = "cbrch_name"
    Private mcZoneCode As String = "nzone_code"
    Private mcRegCode As String = "nzone_code"
    Private mcBrAdd1 As String = "nzone_code"
    Private mcBrAdd2 As String = "cbrch_add2"
    Private mcBrAdd3 As String = "cbrch_add3"
    Private mcBrCity As String = "ccity_code"
    Private mcPinCode As String = "cpin_code"
    Private mcBrState As String = "cstate_code"
    Private mcBrCountry As String = "ccntry_code"
    Private mcBrTelNo As String = ""

#End Region

End Class
