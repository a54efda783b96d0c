''' <summary>
''' Keeps in private strings the field names of a zone: identifier, zonal code, zone label,
''' commercial title, zonal and general status, creation and modification dates, and creator.
''' </summary>
Public Class CDSLZonal
    Private cId As String = "ID"

    Private cCodeZonal As String = "CODE_ZONAL"
    Private cLibelleZone As String = "LIBELLE_ZONE"
    Private cIntituleCommercial As String = "INTITULE_COMMERCIAL"
    Private cStatutZonal As String = "STATUT_ZONAL"
    Private cStatut As String = "STATUT"
    Private cDate_Creation As String = "DATE_CREATION"
    Private cDateModification As String = "DATE_MODIFICATION"
    Private cCreateur As String = "CREATEUR"
End Class
