''' <summary>
''' Keeps in private strings the field names of a region: identifier, code, default, French and
''' English labels, country identifier, status, creation and modification dates, and creator.
''' </summary>
Public Class CDSLRegion
    Private cId As String = "ID"

    Private cCodeRegion As String = "CODE_REGION"
    Private cIntituleRegion As String = "LIBELLE_REGION"
    Private cIntituleRegionFr As String = "LIBELLE_REGION_FR"
    Private cIntituleRegionEn As String = "LIBELLE_REGION_EN"


    Private cId_Pays As String = "ID_PAYS"
    Private cStatut As String = "STATUT"
    Private cDate_Creation As String = "DATE_CREATION"
    Private cDateModification As String = "DATE_MODIFICATION"
    Private cCreateur As String = "CREATEUR"

End Class
