' Maps the company-master controls to F1 help topic ids. ClsControlHelperInfo reads each private
' field by reflection and binds it to the control with the same name, ignoring case. The join
' drops any field that has no matching control.
Option Explicit On

Public Class FrmLDCompanyMaster_Help
#Region "   General Info Control "
    Private mstrCompID As [String] = cda349dbc7c82f72eec74e03f8d61da9b(809748)
    ''' <summary>
    ''' The integer literal is converted to text on assignment, so this field holds "2765". The
    ''' values mostly fall by one per field from here.
    ''' </summary>
    Private mstrCompShortName As [String] = 2765
    Private mstrCompFullName As [String] = 2764
    Private mstrFinancialYear As [String] = 2763
    Private mstrCompRegAddress As [String] = 2762
    Private mstrCityCodeofRegAddress As [String] = 2761
    Private mstrCountry As [String] = 2760
    Private mstrCorrespondenceFlag As [String] = 2759
    Private mstrCompCorrAddress As [String] = 2758
    Private mstrcTelePhoneNo As [String] = 2757
    Private mstrcFaxNo As [String] = 2756
    Private mstrCityCodeofCorrAddress As [String] = 2755
    Private mstrcEMailID As [String] = 2754
    Private mstrcWebsiteAddress As [String] = 2753
    Private mstrCompCategory As [String] = 2752
    Private mstrIntermediaryType As [String] = 2751
    Private mstrcPAN As [String] = 2750
    Private mstrContractUpLoadFlag As [String] = 2749
    Private mstrContractUpLoadDate As [String] = 2748
    ''' <summary>
    ''' This field and the next share 2747, and the two DDPI fields share 2746, so each pair of
    ''' controls opens the same topic.
    ''' </summary>
    Private mstrContractEndsOn As [String] = 2747
    Private mstrcImportDEX As [String] = 2747
    Private mstrcImportDDPI_VIRTUAL As [String] = 2746
    Private mstrcImportDDPI_PHYSICAL As [String] = 2746
    Private mstrcCMID As [String] = 2745
    Private mstrRiskCategory As [String] = 2744
    Private mstrImportDRF As [String] = 2743
    Private mstrcImportRSV As [String] = 2742
    Private mstrcDataLoadFlag As [String] = 2741
    Private mstrcEFaxNo As [String] = 2740

#End Region


End Class
