''' <summary>
''' Keeps in private strings the field names of a voucher series: identifier, short code, title,
''' voucher module and type, FIXE, series level and its value, and CHAINE_DOC, NO_INC_DOC and
''' MAXNOINC.
''' </summary>
Public Class CDSLVoucherSeries
    Private cId As String = "ID"
    Private cCodeCourt As String = "CODE_COURT"
    Private cIntituleSerie As String = "INTITULE"
    Private cModuleBordereaux As String = "MODULE_BORDX"
    Private cTypeBordereaux As String = "TYPE_BORDX"
    Private cFixe As String = "FIXE"
    Private cNiveauSerie As String = "NIVEAU_SERIE"
    Private cValeurNiveau As String = "VALEUR_NIVEAU"
    Private cChaineDoc As String = "CHAINE_DOC"
    Private cNoIncDoc As String = "NO_INC_DOC"
    Private cMaxnoinc As String = "MAXNOINC"

End Class
