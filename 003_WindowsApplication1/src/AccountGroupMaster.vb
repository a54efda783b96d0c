''' <summary>
''' Each class here holds only private string fields; ClsControlInfo.SetControlInfo creates one by
''' reflection, joins its non-public instance fields to form controls by field name compared in
''' upper case, and stores the matched field's value as that control's info, so a field name must
''' equal a control name to have any effect.
''' </summary>
Public Class LdAccountGroupMaster

    ''' <summary>
    ''' Values follow the field name minus its ms prefix, in upper case with a trailing underscore.
    ''' </summary>
    Private msazychugiu As String = "AZYCHUGIU_"
    Private msglbacode As String = "GLBACODE_"
    Private msanstatus As String = "ANSTATUS_"
    Private msacctname As String = "ACCTNAME_"
    Private msgroupcode As String = "GROUPCODE_"
    Private msglcdivcod As String = "GLCDIVCOD_"
    Private msopendate As String = "OPENDATE_"
End Class
Public Class LDAMLProfileMaster

    ''' <summary>
    ''' The field name repeats the one in the other classes but its value is "RECNO_", so a control
    ''' named msazychugiu on this form gets that value.
    ''' </summary>
    Private msazychugiu As String = "RECNO_"
    Private msamlcode As String = "AMLCODE_"
    Private msamlvalue As String = "AMLVALUE_"
    Private msglaccnm As String = "GLACCNM_"
    Private mshostcode As String = "HOSTCODE_"
    Private msamltype As String = "AMLTYPE_"
    Private msenddate As String = "ENDDATE_"
    Private msconno As String = "CONNO_"
    Private mschrecno As String = "CHRECNO_"
    Private mscpartyid As String = "CPARTYID_"
    Private msencreason As String = "ENCREASON_"
    Private msthalf As String = "THALF_"
End Class
Public Class LDAutomateEmail

    Private msazychugiu As String = "AZYCHUGIU_"
    Private msajobname As String = "AJOBNAME_"
    Private msauco As String = "AUCO_"
    Private msadate As String = "ADATE_"
End Class

Public Class LDBackOfficeTerminal

    Private msazychugiu As String = "AZYCHUGIU_"
    Private msagroupcd As String = "AGROUPCD_"
    Private msatranc As String = "ATRANC_"
    Private msatranccd As String = "ATRANCCD_"
    Private msaworkflowno As String = "AWORKFLOWNO_"
    Private msaacctno As String = "AACCTNO_"
    Private msantranamount As String = "ANTRANAMOUNT_"
    Private msndefnamount As String = "NDEFNAMOUNT_"
    Private msatrancdesc As String = "ATRANCDESC_"
    Private msardonotes As String = "ARDONOTES_"
    Private mssfullname As String = "SFULLNAME_"
    Private mscdeviceid As String = "CDEVICEID_"
    Private mscdevicename As String = "CDEVICENAME_"
    Private mscdeviceip As String = "CDEVICEIP_"
    Private mscMaKhoiOfficer As String = "CMAKHOIOFFICER_"
    Private mscMaPhongOfficer As String = "CMAPHONGOFFICER_"
    Private msnote As String = "NOTE_"
End Class
