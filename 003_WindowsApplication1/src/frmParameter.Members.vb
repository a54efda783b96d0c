' Members of frmParameter (Company Parameter) that its pieces call and no file declares: the column names and flag
' values of the company's parameter row (tblparameter, db/121 adds the columns it lacked), the request of the
' parameter group by its index (CCMWCFService.getParameter), the loaders that run it, and the other program's
' names for this program's globals.
Public Delegate Sub ParameterChangedEventHandler()

''' <summary>The flag values of the parameter row ('Y' on, 'N' off) and the text shown for an empty column.</summary>
Friend Module MainParameterLDCCMvalue
    Public Const SpaceValue As String = ""
    Public Const AllowAll As String = "Y"
    Public Const AutoGenerateCode As String = "Y"
    Public Const CDSLBackOffice As String = "Y"
    Public Const ClientEntrythruInward As String = "Y"
    Public Const CompanySpecific As String = "Y"
    Public Const DirectCDSL As String = "Y"
    Public Const DisplayJVTab As String = "Y"
    Public Const EItemMaker As String = "Y"
    Public Const EgroupSecurityMandatory As String = "Y"
    Public Const EmailMandatory As String = "Y"
    Public Const FrankingVerification As String = "Y"
    Public Const MarginCBTC As String = "Y"
    Public Const MobileMandatory As String = "Y"
    Public Const MultipleFirm As String = "Y"
    Public Const PanCheckinginldforucc As String = "Y"
    Public Const PartnerShipetc As String = "Y"
    Public Const PassWordAtleastOneUpper As String = "Y"
    Public Const PassWordPasswMandatory As String = "Y"
    Public Const PassWordSpecialChar As String = "Y"
    Public Const ReflectBranchFamilyinMF As String = "Y"
    Public Const ReflectCommonBranch As String = "Y"
    Public Const SeperateMappingDeMapping As String = "Y"
    Public Const TRANS_AFTER_KRA As String = "Y"
    Public Const ThirdPartyDPSoftwareCDSL As String = "Y"
    Public Const ThirdPartySoftware As String = "Y"
    Public Const chkDirecttoNSDL As String = "Y"
    Public Const chkLDAPAuth As String = "Y"
    Public Const chkNSDLBackOffice As String = "Y"
    Public Const chkThirdPartyNSDLSoftware As String = "Y"
    Public Const ignoredupdationforMF As String = "Y"
    Public Const nChkPankChecking As String = "Y"
    Public Const nchkAssignDummySetting As String = "Y"
End Module

''' <summary>The value of cgetldclientcode that means the client code is taken from L&amp;D.</summary>
Friend NotInheritable Class IntegrationSetting
    Public Const GetLDClientCode As String = "Y"
End Class

''' <summary>
''' The requests of a parameter group by index, under the other program's name: TORVEDOR's clsUtility.getParameter.
''' </summary>
Friend NotInheritable Class CCMWCFService
    Public Shared Function getParameter(ByVal pcGroup As String, ByVal pnIndex As Integer, ByVal pcValue1 As String, ByVal pcValue2 As String, ByVal pcFormName As String) As String
        Return TORVEDOR.clsUtility.getParameter(pcGroup, pnIndex, pcValue1, pcValue2, pcFormName)
    End Function
End Class

Friend Module ParameterGlobals
    Public Const gConstParameter As String = "PARAMETER"
    Public gstrDataSetName As String = "PARAMETER"
    Public gstrTableName As String = "PARAMETER"
    Public gstrColumnNames As String() = {""}
    ''' <summary>The branches of the company's branch tree, ticked (check_box) where the company has them.</summary>
    Public gdstreebranch As DataTable
    Public gblnPANVerficationFlag As Integer
    ' The editions (Light, Internse, LightPatch) whose tabs the screen shows: no file gives their values.
    Public gTypeLight As String
    Public gTypeInternse As String
    Public gTypeLightPatch As String
    Public gTypeLightPatchBehaviour As String
    Public gInterfaceType As String
    Public Const gInt_passive As String = "P"

    ''' <summary>The company row the login read, under the other program's name.</summary>
    Public ReadOnly Property gRow As Collection
        Get
            Return gCompanyinfo
        End Get
    End Property

    Public ReadOnly Property frmLDmain As frmMenu
        Get
            Return frmMain
        End Get
    End Property

    Public ReadOnly Property gCompanyRealName As String
        Get
            Return gcCompanyName
        End Get
    End Property

    ''' <summary>Runs a request of the parameter group and gives its rows (the data call shows its own errors).</summary>
    Public Function GetCompanyRelatedParameterData(ByVal pcSql As String, ByVal pcFormName As String) As DataTable
        Dim lcError As String = ""
        Return LD_DataTable(pcSql, gcUserId, gcUserPass, gcDataString(0), lcError)
    End Function

    ''' <summary>Runs a request and tells its outcome in pcError: "00" when it ran, else "01" and the error.</summary>
    Public Function LoadCheckTree(ByVal pcSql As String, ByVal pcDataSet As String, ByVal pcTable As String, ByVal pcColumn As String, ByRef pcError As String, ByVal pcFormName As String) As DataTable
        If pcSql = "" Then
            pcError = "01No request of the parameter group " & pcDataSet & " gives this list."
            Return Nothing
        End If
        Dim lcError As String = ""
        Dim ldt As DataTable = LD_DataTable(pcSql, gcUserId, gcUserPass, gcDataString(0), lcError)
        pcError = If(lcError.StartsWith("99"), "00", "01" & lcError.Substring(2))
        Return ldt
    End Function

    ''' <summary>Runs a request of a look-up; a group that gives no request ("") has no rows.</summary>
    Public Function getDataOrView_DataBase(ByVal pcSql As String, ByVal pcProvider As String, ByVal pcKind As String, ByVal pcConnection As String, ByRef pcFieldName As String, ByVal pcType As String) As DataTable
        If pcSql = "" Then Return New DataTable
        Return LD_DataTable(pcSql, gcUserId, gcUserPass, gcDataString(0), pcFieldName)
    End Function

    Public Function FillDataSet(ByVal pcSql As String, ByVal pcUser As String, ByVal pcYear As String, ByVal pcBranch As String, ByRef pcDataSetName As String, ByVal poConnection As Object) As DataTable
        Return getDataOrView_DataBase(pcSql, c_Ole_DB, c_DataView, gcDataString(0), pcDataSetName, c_String)
    End Function

    ' The look-ups' request kinds, and the sub-broker look-up's company, year and branches (this program keeps one).
    Public Const c_Ole_DB As String = "OLEDB"
    Public Const c_DataView As String = "DATAVIEW"
    Public Const c_String As String = "STRING"
    Public Const c_KeyAudit_Parameter_PDFEncrypt As String = "PDFENCRYPT"
    Public gFinYear As String = ""
    Public gBranchCodes As String() = {""}
    Public ReadOnly Property gConnectionString As String()
        Get
            Return gcDataString
        End Get
    End Property
    Public ReadOnly Property gCompCode As String
        Get
            Return gcIniCompanyCode
        End Get
    End Property

    ' The screen's messages, its Edit mode's flag and the key check of the CDSL POS code.
    Public Const c_MSG_CAPTION As String = "ZENSATRO "
    Public Const c_saveAlert As String = "Do you want to save Parameter details ?"
    Public Const c_Must_be_Check As String = "Multiple firm must be checked to ignore DP updation for MF."
    Public Const c_YesFlag As String = "Y"
    Public Const vbPictureBoxNumeric As String = "NUMERIC"

    ' The user's right to edit the company parameters: the role COMPPARAMETEREDIT (db/121), or DBA/ADMIN.
    Public Const FG_MENUID As String = "COMPPARAMETER"
    Public Const FG_Permission As String = "EDIT"
    Public Function checkSecurity(ByVal pcMenuId As String, ByVal pcPermission As String) As Boolean
        Return Checkrole(pcMenuId & pcPermission)
    End Function

    ''' <summary>The folder the save writes its two files to, before they go to the database's import folder.</summary>
    Public ReadOnly Property ApplicationPath As String
        Get
            Return gcLocalOutPutFolder
        End Get
    End Property

    ''' <summary>Sends a file the save wrote to the database's import folder (the FTP host of the parameters).</summary>
    Public Function CheckFile(ByVal pcPath As String, ByVal pcFileName As String) As Boolean
        Return Ftptransfer(pcPath, pcFileName)
    End Function

    ' The FTP hosts that the save gives the program at once, under the other program's names.
    Public Property strFTPHostName As String
        Get
            Return gcHostname
        End Get
        Set(ByVal value As String)
            gcHostname = value
        End Set
    End Property
    Public Property strFTPUserID As String
        Get
            Return gcFTPUserID
        End Get
        Set(ByVal value As String)
            gcFTPUserID = value
        End Set
    End Property
    Public Property strFTPUserPassword As String
        Get
            Return gcFTPUserpassword
        End Get
        Set(ByVal value As String)
            gcFTPUserpassword = value
        End Set
    End Property
    Public Property strDocFTPHostName As String
        Get
            Return gcDocHostname
        End Get
        Set(ByVal value As String)
            gcDocHostname = value
        End Set
    End Property
    Public Property strDocFTPUserID As String
        Get
            Return gcDocFTPUserID
        End Get
        Set(ByVal value As String)
            gcDocFTPUserID = value
        End Set
    End Property
    Public Property strDocFTPUserPassword As String
        Get
            Return gcDocFTPUserpassword
        End Get
        Set(ByVal value As String)
            gcDocFTPUserpassword = value
        End Set
    End Property

    ' The server that takes the save's command: this program's database, as the login reached it, for its user.
    Public ReadOnly Property strServerIP As String
        Get
            Return gcDataString(0)
        End Get
    End Property
    Public Const strServerPort As String = ""
    Public ReadOnly Property strUserInfo As String()
        Get
            Return New String() {gcUserId}
        End Get
    End Property
    ' The other program's settings; its credit pool (16) is not one of this program's.
    Public arrParameters(16) As String

    Public Sub checkException(ByVal ex As Exception, ByVal frm As Object)
        CatchOperations(ex, frm)
    End Sub

    Public Sub CatchHandler(ByVal ex As Exception, ByVal frm As Object)
        CatchOperations(ex, frm)
    End Sub

    Public Sub ErrorLog(ByVal ex As Exception, ByVal frm As Object)
        CatchOperations(ex, frm)
    End Sub

    Public Sub ShowException(ByVal ex As Exception, ByVal frm As Object)
        CatchOperations(ex, frm)
    End Sub

    Public Sub LDshowException(ByVal ex As Exception, ByVal frm As Object)
        CatchOperations(ex, frm)
    End Sub
End Module

''' <summary>
''' The other program's server command, sent to this program's database: the command's items, joined by its header,
''' go to the procedure sp_servercommand (db/121), which does the command the first item names (35: save the company
''' parameters) and replies (one reply) with a two-character status ("2B" done) and the text to show.
''' </summary>
Friend NotInheritable Class clsServerComm
    Public Shared Function SendCommand(ByVal pcHeader As String, ByVal paItems As ArrayList, ByVal pcServer As String, ByVal pcPort As String, ByVal pcUser As String, ByVal pnReplies As Integer) As String
        Dim laParams As New ArrayList From {"oresult¥O¥C¥", "icheader¥I¥C¥" & pcHeader, "icitems¥I¥C¥" & String.Join(pcHeader, paItems.ToArray()), "icuser¥I¥C¥" & pcUser}
        ' Called as a print (0): the reply is kept whatever its status, and the work is committed.
        Return LD_ExecProcedure("zensatro.sp_servercommand", laParams, gcUserId, gcUserPass, pcServer, 0)
    End Function
End Class

Partial Public Class frmParameter
    Private Event SaveForm()
    ''' <summary>The KRA image rows that the save writes to its KRA image file: nothing fills them.</summary>
    Dim dtbData As New DataTable
    Dim strParameterValue As String = ""
    Dim nKraPosCode As Integer

    ''' <summary>The save's name for the Edit mode that Edit sets in gEditFlag: "Edit" while it is c_YesFlag.</summary>
    Private Property strAction As String
        Get
            Return If(gEditFlag = c_YesFlag, "Edit", gEditFlag)
        End Get
        Set(ByVal value As String)
            gEditFlag = If(value = "Edit", c_YesFlag, value)
        End Set
    End Property

    ''' <summary>Shows the saved parameters again.</summary>
    Private Sub LoadCtrl()
        GetCompanyDetails()
    End Sub

    ''' <summary>Fills the grid of the list the request reads: the L&amp;D firms (ldfirm) or the branches (cl_branch).</summary>
    Private Sub LDfillGrid(ByVal pcSql As String)
        Dim lcError As String = ""
        Dim ldt As DataTable = LD_DataTable(pcSql, gcUserId, gcUserPass, gcDataString(0), lcError)
        If pcSql.Contains(" ldfirm") Then grConldfirm.DataSource = ldt Else grConLDBranches.DataSource = ldt
    End Sub

    ''' <summary>The firm grid's firm look-up: the L&amp;D firms.</summary>
    Private Sub fillLdfirmDataCombo()
        Dim lcError As String = ""
        Replefirm.DataSource = LD_DataTable("Select ldcode,ldname from ldfirm", gcUserId, gcUserPass, gcDataString(0), lcError)
        Replefirm.ValueMember = "ldcode"
        Replefirm.DisplayMember = "ldname"
    End Sub

    ''' <summary>The JV import account look-up: the firms' overheads, the group's request 4 (none is given).</summary>
    Private Sub FilloverHeadsForAllFirm()
        Dim lcError As String = ""
        Dim ldt As DataTable = LoadCheckTree(CCMWCFService.getParameter(gConstParameter, 4, ctxtDefaultFirm.Text, "", sFormName), gstrDataSetName, gstrTableName, gstrColumnNames(0), lcError, sFormName)
        If ldt IsNot Nothing Then lejvimportac.Properties.DataSource = ldt
    End Sub

    ''' <summary>Saves as the Save button does.</summary>
    Private Sub All_Parameter_Save()
        cmdSave.PerformClick()
    End Sub
    Friend WithEvents ntxtReligPortNumber As DevExpress.XtraEditors.TextEdit
    Dim sFormName As String = "frmParameter"
    Dim dtGetCompanyDetails As DataTable
    Dim dtGetCompanyBranchDetails As DataTable

    Private Function GetMessage(ByVal n As Integer) As MessageFile.Message
        Return MessageFile.GetMessage(n)
    End Function

    ''' <summary>Defines the branch grid's rows: the company's branch tree.</summary>
    Private Sub LD_Datasource()
        grConLDBranches.DataSource = gdstreebranch
    End Sub

    ''' <summary>Fills the screen from the company's parameters.</summary>
    Private Sub LD_Display_DataOnGrid()
        GetCompanyDetails()
    End Sub

    ''' <summary>
    ''' The JV branches of the company's JV details: their request is one of the group's that no file gives, and the
    ''' load stops before it, at the company's branches (index 2).
    ''' </summary>
    Private Sub LoadJVBranchTree(ByVal pdtCompany As DataTable)
    End Sub
End Class
''' <summary>The columns of the company parameter row (tblparameter) under the names frmParameter reads them by.</summary>
Friend Module MainParameterZENSATRO
    Public Const AllowAll As String = "callbenid"
    Public Const AutoCodeGenID As String = "cacforjvimport"
    Public Const AutoGenerateCode As String = "cautogenerateldcode"
    Public Const AutoUpdateUNCPath As String = "cautoupdatepath"
    Public Const BRANCH_CODE As String = "BRANCH_CODE"
    Public Const CDSLBSEBENID As String = "cdslbsebenid"
    Public Const CDSLBackOffice As String = "cbackofficecdsl"
    Public Const CDSLNSDLBSEBENID As String = "cdslnsdlbsebenid"
    Public Const CDSLNSDLBSEDPID As String = "cdslnsdlbsedpid"
    Public Const CDSLNSDLNSEBENID As String = "cdslnsdlnsebenid"
    Public Const CDSLNSDLNSEDPID As String = "cdslnsdlnsedpid"
    Public Const CDSLNSDLNSEFBENID As String = "cdslnsdlnsefbenid"
    Public Const CDSLNSDLNSEFDPID As String = "cdslnsdlnsefdpid"
    Public Const CDSLNSEBENID As String = "cdslnsebenid"
    Public Const CDSLNSEDPID As String = "cdslnsedpid"
    Public Const CDSLNSEFBENID As String = "cdslnsefbenid"
    Public Const CDSLNSEFDPID As String = "cdslnsefdpid"
    Public Const CDSLPOSCODE As String = "cdslposcode"
    Public Const ClientEntrythruInward As String = "ccliententrythruinward"
    Public Const CompanySpecific As String = "ccompanyspecific"
    Public Const DefaultFirm As String = "cdefaultfirm"
    Public Const DirectCDSL As String = "cdirectcdsl"
    Public Const DisplayJVTab As String = "cjvdetails"
    Public Const DummyValue As String = "dummyvalue"
    Public Const EItemMaker As String = "cbrokslabcheckermaker"
    Public Const EgroupSecurityMandatory As String = "egroupsecuritymandatory"
    Public Const EmailMandatory As String = "cemailmandatory"
    Public Const FrankingVerification As String = "cfrankingbeforeverify"
    Public Const FromToYear As String = "cfinancialyear"
    Public Const FtpIP As String = "chostname"
    Public Const FtpPassword As String = "cloginpassword"
    Public Const FtpPort As String = "nportnumber"
    Public Const FtpUID As String = "cloginuser"
    Public Const IdleTime As String = "nidletimeforreconnect"
    Public Const IntegrationSetting As String = "cgetldclientcode"
    Public Const LDStartWith As String = "nexclddigit"
    Public Const MarginCBTC As String = "margincbtc"
    Public Const Marginalacprefixsuffix As String = "marginalacprefixsuffix"
    Public Const MobileMandatory As String = "cmobilemandatory"
    Public Const MultipleFirm As String = "cmultifirm"
    Public Const NCDEXPartyCode As String = "ncdexpartycode"
    Public Const NSDLPOSCODE As String = "cnsdlposcode"
    Public Const PDFPassword As String = "pdfpassword"
    Public Const PanCheckinginldforucc As String = "cpancheckinginldforucc"
    Public Const PartnerShipetc As String = "partnershipetc"
    Public Const PassWordAtleastOneUpper As String = "passwordatleastoneupper"
    Public Const PassWordPasswMandatory As String = "passwordpasswmandatory"
    Public Const PassWordSpecialChar As String = "passwordspecialchar"
    Public Const ReflectBranchFamilyinMF As String = "creflectbranchfamilyinmf"
    Public Const ReflectCommonBranch As String = "creflectcommonbrcode"
    Public Const SecurityDisclaimer As String = "csecuritydisclaimer"
    Public Const SeperateMappingDeMapping As String = "cconfirmmobile"
    Public Const ThirdPartyDPSoftwareCDSL As String = "cthirdpartydpcdslsoftware"
    Public Const ThirdPartySoftware As String = "cthirdpartyldsoftware"
    Public Const check_box As String = "check_box"
    Public Const chkDirecttoNSDL As String = "cdirectnsdl"
    Public Const chkLDAPAuth As String = "chkldapauth"
    Public Const chkNSDLBackOffice As String = "cbackofficensdl"
    Public Const chkThirdPartyNSDLSoftware As String = "cthirdpartydpnsdlsoftware"
    Public Const ctxtLDAPDomain As String = "ctxtldapdomain"
    Public Const ctxtLDAPPath As String = "ctxtldappath"
    Public Const detailsPanchecking As String = "detailspanchecking"
    Public Const ignoredupdationforMF As String = "ignoredupdationformf"
    Public Const nChkPankChecking As String = "cpancheckinginallldfirm"
    Public Const nchkAssignDummySetting As String = "cassigndummyfordpdetails"
End Module

Partial Public Class CryptingEngine
    ''' <summary>Decrypts with the program's own key; the caller's key (clientlevel's) is not had.</summary>
    Public Shared Function Decrypt(ByVal toDecrypt As String, ByVal pcKey As String) As String
        Return Decrypt(toDecrypt)
    End Function
End Class

Partial Public Class WaitForm
    ''' <summary>Set while a screen initialises; the Company Parameter screen clears it when its Load is done.</summary>
    Public Property g_Init As Boolean
End Class
