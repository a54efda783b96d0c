''' <summary>
''' Keeps in private strings the field names of a sub-family: identifier, code, default, French and
''' English labels, status, creation and modification dates, and creator.
''' </summary>
Public Class CDSLSubFamily
    Private cId As String = "ID"

    Private cCodeSousFamille As String = "CODE_SOUS_FAMILLE"

    Private cIntituleSousFamille As String = "LIBELLE_SOUS_FAMILLE"
    Private cIntituleSousFamilleFr As String = "LIBELLE_SOUS_FAMILLE_FR"
    Private cIntituleSousFamilleEn As String = "LIBELLE_SOUS_FAMILLE_EN"


    Private cStatut As String = "STATUT"
    Private cDate_Creation As String = "DATE_CREATION"
    Private cDateModification As String = "DATE_MODIFICATION"
    Private cCreateur As String = "CREATEUR"

End Class
