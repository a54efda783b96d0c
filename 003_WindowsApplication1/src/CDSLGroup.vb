''' <summary>
''' Keeps in private strings the field names of a group entry: identifier, full label, short and
''' full labels in French and English, benefit nature, loss label, start and end dates, status,
''' creation and modification dates, and creator.
''' </summary>
Public Class CDSLGroup
    Private csId As String = "ID"
    Private csLibelle As String = "LIBELLE"
    Private csLibelleAbregeFR As String = "LIBELLE_ABREGE_FR"
    Private csLibelleAbregeEN As String = "LIBELLE_ABREGE_EN"
    Private csLibelleFr As String = "LIBELLE_FR"
    Private csLibelleEn As String = "LIBELLE_EN"
    Private csNatureBenefice As String = "NATURE_BENEFICE"
    Private csIntitulePerdu As String = "INTITULE_PERTE"
    Private csDateDebut As String = "DATE_DEBUT"
    Private csDateFin As String = "DATE_FIN"
    Private csStatut As String = "STATUT"
    Private csDate_Creation As String = "DATE_CREATION"
    Private csDateModification As String = "DATE_MODIFICATION"
    Private csCreateur As String = "CREATEUR"


End Class
