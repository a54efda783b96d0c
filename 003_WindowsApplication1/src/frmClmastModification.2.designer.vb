Partial Class frmClmastModification
    Inherits DevExpress.XtraEditors.XtraForm

    'Required by the Windows Form Designer
    Private moToolBar As New LDToolBar
    Private moMainDataTable As New System.Data.DataTable
    Private moDetailDataTable As New System.Data.DataTable
    Private moCommonFunctions As New LDcommonFunctions
    Private moValidate As New clsValidate
    Public mCucat As String = String.Empty
    Dim msValue1 As String = ""
    Dim msValue2 As String = ""
    ' Declare a flag to track whether the data has been changed
    Public boolchangedata As Boolean = False
    Public Shared poaExist As Boolean = False 'Changed - 14.06.2018 - LDSTARTnew
    Public Shared proxyExist As Boolean = False
    Public Shared MarginExist As Boolean = False
    Public Shared moOtherdetailsdatatable As System.Data.DataTable = Nothing 'CB-PROMAXEKYC  -234 - PROMAXEKYC - CHANGED -19.05.2023 -START 
    Public Shared CurrentClientCode As String = String.Empty
    Public Shared CurrentLdCodeNo As String = String.Empty
    Public Shared CurrentLdbackofficeNo As String = String.Empty
    Public Shared CurrentCommonClientNumber As Integer = -1 'FH-777
    Public Shared CurrentFirmNumber As String = String.Empty
    Public Shared CurrentTransNumber As Integer = -1 'Changed-15-7-2019
    Public Shared CurrentSerialNumber As Integer = -1 'Changed-15-7-2019
    Public Shared CurrentBranchCode As String = String.Empty
    Public Shared CurrentAccountType As Integer = 0
    Public Shared CurrentPCRRequestNo As String = String.Empty
    Public Shared CurrentStatus As String = String.Empty
    Public Shared CurrentFormCode As String = String.Empty
    Public Shared CurrentFormType As String = String.Empty
    Public Shared Currentusername As String = String.Empty
    Public oneditclick As Boolean = False
    Public lCUCCCLIENTCATEGORY As String = ""
    Dim msGraceField1 As String = String.Empty 'graceform start
    Dim msGraceField2 As String = String.Empty
    Dim msGraceField3 As String = String.Empty
    Dim msGraceField4 As String = String.Empty
    Dim msGraceField5 As String = String.Empty

    Dim msGraceField6 As String = String.Empty
    Dim msGraceField7 As String = String.Empty
    Dim msGraceField8 As String = String.Empty
    Dim msGraceField9 As String = String.Empty
    Dim msGraceField10 As String = String.Empty
    Public m_clsClmastModification As New TORVEDOR.clsClmastModification 'graceform end
    Dim mbFormLoaded As Boolean = False
    Dim mbDataLoaded As Boolean = False
    Dim mbGraceFlag1 As Boolean = False 'graceform start
    Dim mbGraceFlag2 As Boolean = False
    Dim mbGraceFlag3 As Boolean = False
    Dim mbGraceFlag4 As Boolean = False
    Dim mbGraceFlag5 As Boolean = False
    Dim mbGraceFlag6 As Boolean = False 'graceform end
    Dim mbNewTab1 As Boolean = False 'newtab
    Dim mbNewTab2 As Boolean = False 'newtab
    Dim mbNewTab3 As Boolean = False 'newtab
    Dim mbGraceCheck1 As Boolean = False 'graceform start
    Dim mbGraceCheck2 As Boolean = False
    Dim mbGraceCheck3 As Boolean = False
    Dim mbGraceCheck4 As Boolean = False
    Dim mbGraceCheck5 As Boolean = False
    Dim mbGraceCheck6 As Boolean = False
    Dim mbGraceCheck7 As Boolean = False
    Dim mbGraceCheck8 As Boolean = False
    Dim mbGraceCheck9 As Boolean = False
    Dim mbGraceCheck10 As Boolean = False 'graceform end
    Dim mbAudit As Boolean = False 'audit
    Dim mbAfterBoSave As Boolean = False 'afterbosave
    Dim mbBeforeAddOneSave As Boolean = False 'beforeaddonesave
    Dim mbBeforeBoSave As Boolean = False 'beforebosave
    Dim msGraceValue1 As String = "" 'graceform start
    Dim msGraceValue2 As String = "" 'graceform end
    Public mccassigneddummyrecord As String = String.Empty
    Friend mbModificationFlag As Boolean = False
    Friend mbAllowReasonCapture As Boolean = True 'CB-14200 Do not allow to capture reason and sub-reason for corporate clients.
    Friend msModificationReason As String = "" 'changed-30-09-2021- Clientmodificationnewreasons
    Dim msTempValue1 As String = ""
    Dim msTempValue2 As String = ""
    Dim moPopupContainer As New DevExpress.XtraEditors.PopupContainerControl
    Dim moPdfViewer As New DevExpress.XtraPdfViewer.PdfViewer

    Dim moPictureEdit As New DevExpress.XtraEditors.PictureEdit
    Public mbpicedited As Boolean = False 'reval-276-cms kra pan not auto populated-CB-3353
    Public lcpannumber As String = "" 'reval-276-cms kra pan not auto populated-CB-3353
    Dim msGstValue As String = EncodedStrings.Decode(2134) 'CB-10529 gst changes
    Dim moFurtherIssuesTable1 As System.Data.DataTable = Nothing 'FURTHER ISSUES++
    Dim moFurtherIssuesTable2 As System.Data.DataTable = Nothing 'FURTHER ISSUES++
    Dim moDataTable3 As System.Data.DataTable = Nothing
    Dim moDataTable4 As System.Data.DataTable = Nothing 'CB-12619 & CB-11906
    Dim moDataTable5 As System.Data.DataTable = Nothing 'changed-20-11-2021- CB-9935
    Dim moDataTable6 As System.Data.DataTable = Nothing 'CB-13016
    Dim moDataTable7 As System.Data.DataTable = Nothing 'CB-13016
    Dim moDataTable8 As System.Data.DataTable = Nothing 'CB-13016
    Dim moDataTable9 As System.Data.DataTable = Nothing 'Changed-09-08-2024 CB-224
    Dim msbMessage As New Text.StringBuilder() 'OPAL-379
    Dim msConstValue As String = EncodedStrings.Decode(970285)
    Private WithEvents tabCtrl_DOCForm As New DevExpress.XtraTab.XtraTabControl
    Dim moDccrClientDataSet As New System.Data.DataSet 'MYDCCRCLIENT
    Dim moDccrClientDataTable As New System.Data.DataTable 'MYDCCRCLIENT
    Friend repoCombo1 As New DevExpress.XtraEditors.Repository.RepositoryItemComboBox
    Friend repoCombo2 As New DevExpress.XtraEditors.Repository.RepositoryItemComboBox
    Friend repoGridLookUp1 As New DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit
    Friend repoText1 As New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend repoGridLookUp2 As New DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit
    Friend repoGridLookUp3 As New DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit
    Friend repoGridLookUp4 As New DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit
    Friend repoText2 As New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend repoGridLookUp5 As New DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit
    Friend repoGridLookUp6 As New DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit



End Class
