Imports Resources

' Named forms of the code's own strings that most files read straight from the string table
' (Resources.StringResources). Each name reads the same table entry that the code beside it reads in the
' other files: 235011/235030 the log prefix and angle label, 2143 the "encrypt the SQL" flag, 2146 the
' text before the random suffix, 2151/2217 the log text before and after encryption, 2184 the SQL key.
' Names with no such entry stay unset (Nothing).

''' <summary>
''' Names that clsClientMaster, clsClientReports, clsImportExport and clsNSDLmasterdetails use unqualified.
''' </summary>
Friend Module TORVEDORConstants
    Friend ReadOnly SQLExecLog As String = StringResources.ReadString(235011)
    Friend ReadOnly CDSINFO As String = StringResources.ReadString(235011)
    Friend ReadOnly CONCATENATE As String = StringResources.ReadString(235030)
    Friend ReadOnly cStrStartUpKey As String = StringResources.ReadString(235011)
    Friend ReadOnly cStrGetDetail As String = StringResources.ReadString(235030)
    Friend ReadOnly cEncryptedYes As String = StringResources.ReadString(2143)
    Friend ReadOnly ksinsql As String = StringResources.ReadString(2143)
    Friend ReadOnly cSUFFIXVAR As String = StringResources.ReadString(2146)
    Friend ReadOnly cgRandomAvoid As String = StringResources.ReadString(2146)
    Friend ReadOnly ginUAT As String = StringResources.ReadString(2184)
    Friend ReadOnly cSecureKey As String = StringResources.ReadString(2184)
    Friend ReadOnly randomkey As String = StringResources.ReadString(2184)
    Friend ReadOnly psr As String = StringResources.ReadString(2184)
    ''' <summary>Default DP id in clsNSDLmasterdetails' preference queries; no table entry known.</summary>
    Friend ReadOnly gcBODp As String
    ''' <summary>Export format names in clsImportExport.getExportEStamping; no table entry known.</summary>
    Friend ReadOnly Expdoc_frmt As String
    Friend ReadOnly Expdoc_frmt_3 As String
End Module

''' <summary>Names in clsLdmasterdetails' court order, introducer and analyst masters.</summary>
Friend NotInheritable Class Textconstants
    Friend Shared ReadOnly strConstMsgStartMethodwithAngle As String = StringResources.ReadString(235011)
    Friend Shared ReadOnly strConstMsgWithAngle As String = StringResources.ReadString(235030)
    Friend Shared ReadOnly cstron As String = StringResources.ReadString(2143)
    Friend Shared ReadOnly LineConstkey As String = StringResources.ReadString(2146)
    Friend Shared ReadOnly OrgQueryLogMessage As String = StringResources.ReadString(2151)
    Friend Shared ReadOnly EncryLogMessage As String = StringResources.ReadString(2217)
    Friend Shared ReadOnly LDCRM As String = StringResources.ReadString(2184)
    ''' <summary>Module name before the log texts and the master tables' names; no table entry known.</summary>
    Friend Shared ReadOnly ModuleforLogs As String
    Friend Shared ReadOnly ConstMstAnry As String
    Friend Shared ReadOnly ConstMstCrtInst As String
    Friend Shared ReadOnly ConstMstAnalyst As String
    Friend Shared ReadOnly ConstMstbrok As String
End Class

''' <summary>Names in clsMasterother.getReqdescription.</summary>
Friend NotInheritable Class ApconstantsCCM
    Friend Shared ReadOnly CCM_ENCRPT As String = StringResources.ReadString(2143)
    Friend Shared ReadOnly RANDOMNUMLOG As String = StringResources.ReadString(2146)
    Friend Shared ReadOnly ENCRYPTIONKEY As String = StringResources.ReadString(2184)
End Class

''' <summary>Names in clsMasterother's log lines.</summary>
Friend NotInheritable Class UtilityGV
    Friend Shared ReadOnly cProc As String = StringResources.ReadString(235011)
    Friend Shared ReadOnly cParam As String = StringResources.ReadString(235030)
End Class

''' <summary>Names in clsMasterother.getECSMandate.</summary>
Friend NotInheritable Class ECSMandateConstants
    Friend Shared ReadOnly hdncKSINSQL As String = StringResources.ReadString(2143)
    Friend Shared ReadOnly BindParamUpdate As String = StringResources.ReadString(2146)
    Friend Shared ReadOnly BindParam As String = StringResources.ReadString(2151)
    Friend Shared ReadOnly EncdecText As String = StringResources.ReadString(2217)
End Class
