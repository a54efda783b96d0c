''' <summary>
''' Keeps in private strings the field names of a remissier: identifier, code, label, managing role
''' code, status, and creation and modification dates.
''' </summary>
Public Class CDSLRemissier
    Private cId As String = "ID"

    Private cCodeRemissier As String = "CODE_REMISSIER"
    Private cIntituleRemissier As String = "LIBELLE_REMISSIER"

    Private cCodeAssureurGestionnaire As String = "CODE_ROLE_GESTIONNAIRE"

    Private cStatut As String = "STATUT"
    Private cDate_Creation As String = "DATE_CREATION"
    Private cDateModification As String = "DATE_MODIFICATION"

End Class
