''' <summary>
''' Keeps in private strings the field names of an SMS supplier: code and label, physical address,
''' telephone, postal code, city, email, contact person, fax, and creation and modification dates.
''' </summary>
Public Class CDSLSmsProvider
    Private cCodeRemissier As String = "CODE_FOURNISSEUR_SMS"
    Private cIntituleRemissier As String = "LIBELLE_FOURNISSEUR_SMS"
    Private cAdressePhysique As String = "ADRESSE_PHYSIQUE"
    Private cTelephone As String = "TELEPHONE"
    Private cCodePostal As String = "CODE_POSTAL"
    Private cVille As String = "VILLE"
    Private cEmailFS As String = "EMAIL_FOURNISSEUR_SMS"
    Private cPersonneContact As String = "PERSONNE_A_CONTACTER"
    Private cFaxFS As String = "FAX_FOURNISSEUR_SMS"
    Private cDateCreationFS As String = "DATE_CREATION_FS"
    Private cDateModifFS As String = "DATE_Modif_FS"
End Class
