''' <summary>
''' Holds private fields of topic ids for reflection lookup as T in ClsControlHelperInfo. The fields
''' are typed String but most are assigned integer literals, which convert to their decimal text, so
''' 2765 becomes "2765". The two bonus ratio fields share one id, and so do the two right ratio
''' fields. The form-named field is the only one set from a quoted string.
''' </summary>
Public Class FrmLDCompanyMaster_Help
    Dim FrmLDCompanyMaster As String = "3036"
    Dim leAnalyst As String = 2765
    Dim ctxtNBFCRatio As String = 2764
    Dim cboNBFCEligible As String = 2763
    Dim chkExcludeSTT As String = 2762
    Dim spnValuationFactor As String = 2761
    Dim ctxtHairCut As String = 2760
    Dim cboCompulsaryDemat As String = 2759
    Dim leScripSector As String = 2758
    Dim ntxtFaceValue As String = 2757
    Dim ntxtIssueSize As String = 2756
    Dim ctxtSearchCode As String = 2755
    Dim ntxtMarketLot As String = 2754
    Dim ctxtCompanyName As String = 2753
    Dim chkCboEditFirmNo As String = 2752
    Dim ctxtReuters As String = 2751
    Dim ctxtSeedol As String = 2750
    Dim ctxtCusip As String = 2749
    Dim ctxtBloombergCode As String = 2748
    Dim ntxtBonusRatio1 As String = 2747
    Dim ntxtBonusRatio2 As String = 2747
    Dim ntxtRightRatio1 As String = 2746
    Dim ntxtRightRatio2 As String = 2746
    Dim ctxtPremium As String = 2745
    Dim ctxtRate As String = 2744
    Dim dteCutOffDate As String = 2743
    Dim ctxtDividend As String = 2742
    Dim dteRecordDate As String = 2741
    Dim dteBookClosure As String = 2740
End Class
