' Members that the client master's load, toolbar and grid pieces (FrmClientMaster_New.7, .8, .69 and .83) call and no
' file declares: the globals, constants and helpers of the program they were written in, each written from its
' callers and handing on to this program's own helper where one does that work. This program sets none of the other
' program's settings, so they keep the values given here.
Imports DevExpress.XtraEditors.Repository

Friend Module ClientMasterFormGlobals
    ' The open client master, which its pieces reach under this name (set as the form makes its tabs).
    Friend gfrmClientMaster As FrmClientMaster_New

    ' The other program's texts for the screen's modes, answers and list entries.
    Friend Const g_str_Nothing As String = ""
    Friend Const g_str_Yes As String = "Yes"
    Friend Const g_str_No As String = "No"
    Friend Const g_str_NoVal As String = "N"
    Friend Const g_str_0 As String = "0"
    Friend Const g_str_New As String = "New"
    Friend Const g_str_mod As String = "Mod"
    Friend Const g_str_Del As String = "Del"
    Friend Const g_str_ClientInfo As String = "Client Info"
    Friend Const g_str_Auth As String = "Authorise"
    Friend Const g_str_GroupMinor As String = "Group Minor"
    Friend Const g_str_BankDef As String = "Bank Default"
    Friend Const g_str_Without As String = "Without"
    Friend Const g_str_With As String = "With"
    Friend Const g_str_MultiEntity As String = "MultiEntity"
    Friend Const g_str_Journal As String = "Journal"
    Friend Const g_str_SubGroup As String = "SubGroup"
    Friend Const g_str_LiquidDef As String = "LiquidDef"
    Friend Const g_str_GuarExist As String = "GuarExist"
    Friend Const g_str_ExistAccount As String = "ExistAccount"
    Friend Const g_str_ChildAccount As String = "ChildAccount"
    Friend Const g_str_FramilAccount As String = "FramilAccount"

    ' The entities (gstrlegal(16)) the load sets the screen up for; this program is none of them.
    Friend Const UAT As String = "UAT"
    Friend Const UAT2 As String = "UAT2"
    Friend Const SYDALIA As String = "SYDALIA"
    Friend Const NS As String = "NS"
    Friend Const NORBENO As String = "NORBENO"
    Friend Const UCC As String = "UCC"
    Friend Const AUDIT As String = "AUDIT"

    ' The other program's settings and session: the menu opens the screen for a new entry.
    Friend gstrlegal As String() = Enumerable.Repeat("", 17).ToArray()
    Friend OraDB_conn As String() = Enumerable.Repeat("", 17).ToArray()
    Friend gstrSCREEN As String = g_str_New
    Friend gblnVerifyFlow As Boolean
    Friend blnDirect As Boolean
    Friend pCalledFromClientverifySYDALIA As Boolean
    Friend gbnmbtran As Boolean
    Friend gstrencryptflag As Integer
    Friend gstrrandomno As String = ""
    Friend gstrclientid As String = ""
    Friend gstrclientidCreate As String = ""
    Friend gstrmultientity As String = ""
    Friend gstrfatcaflag As String = ""
    Friend gstrtranstype As String = ""
    Friend gcForce_id As String = ""
    Friend gaFinYear As String() = {""}
    Friend gloStrConnect As String = ""
    Friend garrconnection As String() = {""}

    ' This program's parameters (TBLPARAMETER's CMOBILEMANDATORY and CEMAILMANDATORY, Y or N, read at login) in the
    ' other program's answers.
    Friend ReadOnly Property gstrmobilemandatory As String
        Get
            Return If(gcmobilemandatory = "Y", g_str_Yes, g_str_No)
        End Get
    End Property
    Friend ReadOnly Property gstremailmandatory As String
        Get
            Return If(gcemailmandatory = "Y", g_str_Yes, g_str_No)
        End Get
    End Property

    ' The signed-in user under the names the pieces pass.
    Friend ReadOnly Property gstrloginid As String
        Get
            Return gcUserId
        End Get
    End Property
    Friend ReadOnly Property gcLoginUser As String
        Get
            Return gcUserId
        End Get
    End Property

    ' The other program's error log: this program's error handler.
    Friend Sub ShowErrorLog(ByVal ex As Exception, ByVal frm As Object)
        CatchOperations(ex, frm)
    End Sub

    ' The other program's alert rules for a changed field: it holds none here, so no message is found ("S*").
    Friend Function getErrLogMsgList(ByVal pcAction As String, ByVal paList As ArrayList, ByVal pcUser As String, ByVal pcCompany As String, ByVal pcFinYear As String, ByVal pnLevel As Integer) As String
        Return "S*"
    End Function

    ' The keyboard piece's (FrmClientMaster_New.89) settings and session: the menu item it was opened from, the mode
    ' it hands the quick search, the signed-in user's kind (no one is the other program's administrator here) and
    ' its query encryption, which this program does not use.
    Friend gstrCurrentMenu As String = ""
    Friend gstrCallerMode As String = ""
    Friend garrSettings As String() = Enumerable.Repeat("", 17).ToArray()
    Friend Enum UserType
        User
        Admin
    End Enum
    Friend gUserType As UserType = UserType.User
    Friend gstrEncrypt As Integer
    Friend gstrRND As String = ""
    Friend gcn_MASTConnection As Object
    Friend gblnMASTConnectionState As Boolean
    Friend garrAcType As String() = {""}

    ' The other program's master-database query: this program's LD_DataTable under the signed-in login.
    Friend Function INI_MASTConnection(ByVal pcSql As String, ByVal poConnection As Object, ByVal pbState As Boolean, ByVal pcAcType As String, ByRef pcError As String, ByVal pnEncrypt As Integer) As DataTable
        Return If(LD_DataTable(pcSql, gcUserId, gcUserPass, gcDataString(0), pcError), New DataTable)
    End Function
    ''' <summary>The first column of the query's first row, or an empty text when there is none.</summary>
    Friend Function GetQueryResult(ByVal pcSql As String, ByVal poForm As Object) As String
        Return clsStockHolding.GetRecord(pcSql, 0)
    End Function

    ''' <summary>Locks (True) or frees (False) a tab's user control, as the A/c change mode does.</summary>
    Friend Sub DisableUserControl(ByVal poControl As Control, ByVal pbLock As Boolean)
        poControl.Enabled = Not pbLock
    End Sub
End Module

''' <summary>The other program's connection settings and query helper that the A/c type look-up (leAcType_HandleCreated,
''' FrmClientMaster_New.AcType.vb) passes: its queries go unencrypted (gInt_ENcryp 0) over this program's own connection,
''' and its errors to this program's error handler.</summary>
Friend Module ClientMasterAcTypeGlobals
    Friend gInt_ENcryp As Integer
    Friend gStr_ADON_SqlQuery As String = ""
    Friend gCon_Create As Object
    Friend gTrn_Trans As Object
    Friend gCint_CommonTimeOut As Integer() = {0}

    ''' <summary>The query's rows through this program's LD_DataTable; a query that fails gives its error in pcError and no rows.</summary>
    Friend Function GetAdapter(ByVal pcSql As String, ByVal poConnection As Object, ByVal poTransaction As Object, ByVal pnTimeOut As Integer, ByRef pcError As String, ByVal pnEncrypt As Integer) As DataTable
        Return clsCore.GetDataTable(pcSql, "", "", "", pcError, pnEncrypt)
    End Function

    Friend Sub dispExcepMsg(ByVal ex As Exception, ByVal frm As Object)
        CatchOperations(ex, frm)
    End Sub
End Module

''' <summary>The other program's menu host, through which the keyboard piece names the menu items that open the
''' client master: this program's menu form.</summary>
Partial Friend NotInheritable Class Globals
    Friend Shared ReadOnly Property MenuHost As Globals = New Globals
    Friend ReadOnly Property MenuGroups As Globals
        Get
            Return Me
        End Get
    End Property
    Friend ReadOnly Property Menus As frmMenu
        Get
            Return My.Forms.frmMenu
        End Get
    End Property
End Class

''' <summary>The other program's connection settings that the depository and link look-ups read.</summary>
Friend NotInheritable Class myPublic
    Friend Shared gsdbmsKey As Integer
    Friend Shared _SQL As Integer = 1
    Friend Shared _UseEncription As Boolean
    Friend Shared _sdbmsKey As String() = {""}
    Friend Shared TrackLog As Single
    Friend Shared CDSLDpId As Long
    Friend Shared CDSLBeneAccType As Integer
End Class

''' <summary>The other program's parameters the grids' rules read.</summary>
Friend NotInheritable Class CommonGlobals
    Friend Shared gobjParameters As String() = Enumerable.Repeat("", 17).ToArray()
    Friend Shared gstrAccountType As String = ""
End Class

''' <summary>The other program's query helper: this program's LD_DataTable under the signed-in login; a query that
''' fails gives its error in pcError and no rows. A query that is a procedure's name (CDSLdpID_Get, NSDLDPID_Get),
''' followed or not by the conditions " AND ..." its callers add for the other program's server, is that procedure,
''' whose cursor gives the rows.</summary>
Friend NotInheritable Class clsSQLHelper
    Friend Shared Function FillTable(ByVal pcSql As String, ByVal pcConnect As String, ByVal pbEncrypt As Boolean, ByVal pcKey As String, ByRef pcError As String, ByVal pnDbms As Integer) As DataTable
        Dim loName = Text.RegularExpressions.Regex.Match(pcSql, "^\s*(\w+)\s*(?:$|\sAND\s)", Text.RegularExpressions.RegexOptions.IgnoreCase)
        If loName.Success Then Return If(TryCast(LD_ExecProcedure(loName.Groups(1).Value, New ArrayList From {"ocursor¥O¥R¥"}, gcUserId, gcUserPass, gcDataString(0), 3), DataTable), New DataTable)
        Return If(LD_DataTable(pcSql, gcUserId, gcUserPass, gcDataString(0), pcError), New DataTable)
    End Function
End Class

''' <summary>The other program's depository and stock holding records, read through this program's LD_DataTable.</summary>
Friend NotInheritable Class clsClientMaster
    Friend Shared Function GetRecord(ByVal pcSql As String, ByVal pcClientId As String, ByVal pcLoginId As String, ByVal pcConnection As String, ByRef pcPosition As String, ByVal pnEncrypt As Integer) As DataTable
        Return LD_DataTable(pcSql, gcUserId, gcUserPass, gcDataString(0), pcPosition)
    End Function
End Class
Friend NotInheritable Class clsStockHolding
    ''' <summary>The first column of the first row, or an empty text when there is none.</summary>
    Friend Shared Function GetRecord(ByVal pcSql As String, ByVal pnEncrypt As Integer) As String
        Dim lcErr As String = ""
        Dim ldt = LD_DataTable(pcSql, gcUserId, gcUserPass, gcDataString(0), lcErr)
        If ldt Is Nothing OrElse ldt.Rows.Count = 0 Then Return ""
        Return CStr(ldt.Rows(0)(0))
    End Function
End Class

' The tabs' fields and handlers the load names and no built piece declares. The fields are those of the waiting pieces
' UsrLDDetails.29 (grvwldjobbingbrokerage), UsrLDDetails.2 (grvwldnmguardian, which FrmClientMaster_New.26 reads) and
' UsrNSDLDetails.2 (the penny-drop layout items), made here so the load can set them. The handlers the load runs at
' once are in no file, and set up nothing here: the controls most of them name (lblCurrencies, leldbanktype, cmbAssetTypeDetails, ccbUsercode, grVwReliGuardianDet) are in no file either, and
' leldmobilefamily_HandleCreated and leldEmailFamily_HandleCreated are UsrLDDetails.74's, which waits with the other
' program's globals it reads: when those pieces come in, these go.
Partial Public Class UsrLDDetails
    ' The brokerage and sub-brokerage views the grids' rules (EnableDisablegrids) name, which no designer declares.
    Friend WithEvents grvwldjobbingbrokerage As New DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents grvwlddeliverybrokerage As New DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents grvwldturnoverbrokerage As New DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents grvwextrabrokerage As New DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents grVwldsubbrk1and2 As New DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents grVwldsubbrk3and4 As New DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents grvwldnmguardian As New DevExpress.XtraGrid.Views.Grid.GridView
    Public Sub lblCurrenciesSetText_Click(sender As Object, e As EventArgs)
    End Sub
    Public Sub grVwldbankdetails_MouseClick(sender As Object, e As EventArgs)
    End Sub
    Public Sub grVwdpdetails_MouseClick(sender As Object, e As EventArgs)
    End Sub
    Public Sub leldbanktype_HandleCreated(sender As Object, e As EventArgs)
    End Sub
    Public Sub leldmobilefamily_HandleCreated(sender As Object, e As EventArgs)
    End Sub
    Public Sub leldEmailFamily_HandleCreated(sender As Object, e As EventArgs)
    End Sub
    Public Sub cmbAssetTypeDetails_Click(sender As Object, e As EventArgs)
    End Sub
    Public Sub ccbUsercode_Click(sender As Object, e As EventArgs)
    End Sub
End Class

Partial Public Class UsrNSDLDetails
    Friend WithEvents LayoutControlItem157 As New DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem159 As New DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem165 As New DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem166 As New DevExpress.XtraLayout.LayoutControlItem
End Class

Partial Public Class UsrKRADetails
    Public Sub grvwkradirector_MouseClick(sender As Object, e As EventArgs)
    End Sub
    Public Sub TextChangeddpname(sender As Object, e As EventArgs)
    End Sub
End Class

Partial Public Class UsrDalveZoDet
    Public Sub grVwReliGuardianDet_MouseClick(sender As Object, e As EventArgs)
    End Sub
End Class

Partial Public Class FrmClientMaster_New
    ' The status bar's panels and the toolbar the load fills; no designer declares them.
    Friend WithEvents BarStaticPrimary As New DevExpress.XtraBars.BarStaticItem
    Friend WithEvents BarStaticUpdate As New DevExpress.XtraBars.BarStaticItem
    Friend WithEvents BarStaticSecondary As New DevExpress.XtraBars.BarStaticItem
    Friend WithEvents BarStaticMod As New DevExpress.XtraBars.BarStaticItem
    Friend WithEvents barstaticenable As New DevExpress.XtraBars.BarStaticItem
    Friend WithEvents barstaticupdat As New DevExpress.XtraBars.BarStaticItem
    Friend WithEvents barstaticmodify As New DevExpress.XtraBars.BarStaticItem
    Friend WithEvents BarStaticGroupCode As New DevExpress.XtraBars.BarStaticItem
    Friend WithEvents BarStaticClientcode As New DevExpress.XtraBars.BarStaticItem
    Friend WithEvents BarStaticName As New DevExpress.XtraBars.BarStaticItem
    Friend WithEvents grouplink1 As New DevExpress.XtraBars.BarStaticItem
    Friend WithEvents BarDeleteMode As New DevExpress.XtraBars.BarStaticItem
    Friend objclientBar As LDToolBar
    Friend mblnNSDL As Boolean

    ' The grids' editors the load gives their lists and empty texts; no designer declares them.
    Friend cmbCDSLMinor As New RepositoryItemImageComboBox
    Friend cmbCDSLMinor2 As New RepositoryItemImageComboBox
    Friend cmbCDSLMinor3 As New RepositoryItemImageComboBox
    Friend cbGroupAccnt As New RepositoryItemImageComboBox
    Friend cbCDSLDefault As New RepositoryItemImageComboBox
    Friend repoCDSLDefault As New RepositoryItemImageComboBox
    Friend clientgrid As New RepositoryItemCheckEdit
    Friend repolecdslsubstatus As New RepositoryItemLookUpEdit
    Friend repolestateidentity As New RepositoryItemLookUpEdit
    Friend repofrequency As New RepositoryItemLookUpEdit
    Friend repocombofholdtype As New RepositoryItemLookUpEdit
    Friend repobutdpcode As New RepositoryItemButtonEdit
    Friend repobutfirstholbank As New RepositoryItemButtonEdit
    Friend repobutcdslaccount As New RepositoryItemButtonEdit
    Friend repobutnsdlaccount As New RepositoryItemButtonEdit
    Friend repobutschudpcode As New RepositoryItemButtonEdit
    Friend repobutdptype As New RepositoryItemButtonEdit
    Friend repobutverify As New RepositoryItemButtonEdit
    Friend repobutverifynsdl As New RepositoryItemButtonEdit
    Friend repoBcode As New RepositoryItemButtonEdit
    Friend repocdslpartinno As New RepositoryItemButtonEdit
    Friend repocdslsubgcode As New RepositoryItemButtonEdit
    Friend repobutverifyalert As New RepositoryItemButtonEdit
    Friend repobutverifyalertnsdl As New RepositoryItemButtonEdit
    Friend repobutNomipan As New RepositoryItemButtonEdit
    Friend repobutNomRelshipCode As New RepositoryItemButtonEdit
    Friend repobutnomCDSLRelationcode As New RepositoryItemButtonEdit
    Friend repobutecs As New RepositoryItemButtonEdit
    Friend repobutNomiName As New RepositoryItemButtonEdit
    Friend repobutnomineeguardian As New RepositoryItemButtonEdit
    Friend repoBTOCRDPTYPE As New RepositoryItemButtonEdit
    Friend repobutexsistingclient As New RepositoryItemButtonEdit
    Friend repobutdpbankcode As New RepositoryItemButtonEdit
    Friend repobutcdslbankcode As New RepositoryItemButtonEdit
    Friend repobutnsdlbankcode As New RepositoryItemButtonEdit
    Friend repobutguardianpan As New RepositoryItemButtonEdit
    Friend repobutguardianname As New RepositoryItemButtonEdit
    Friend repobutschemecode As New RepositoryItemButtonEdit
    Friend repobutbranchcode As New RepositoryItemButtonEdit
    Friend repobutrmcode As New RepositoryItemButtonEdit
    Friend repobutdealercode As New RepositoryItemButtonEdit
    Friend repobutintroducer As New RepositoryItemButtonEdit

    ' The load's steps whose code is in no file (the other program's entity and flow set-up, which this program is
    ' none of): the panels keep the actions their own code gives them.
    Friend Sub AssignActionHandlerToControls(ByVal poPanel As Control, ByVal pbRemove As Boolean)
    End Sub
    Friend Sub CheckVisibility()
    End Sub
    Friend Sub LoadModuleName()
    End Sub
    Friend Sub CalledFromClientverifySYDALIAFun()
    End Sub

    ''' <summary>
    ''' Gives each field of the panel that Set Mandatory Fields marked mandatory (tblcolumns of the panel's program, as
    ''' Reset Mandatory Fields lists them: the CDSL and NSDL panels theirs, the others the L&amp;D fields, as
    ''' setdummydisable applies them) the rule that it may not be blank, as Setmandatory gives it. A panel without a
    ''' validation provider (the JV details) has no such fields.
    ''' </summary>
    Friend Sub AssignMandatoryFields(ByVal poPanel As Object)
        Dim lcProgram As String = "LD"
        Dim lcErr As String = ""
        If TypeOf poPanel Is UsrCDSLDetails Then lcProgram = "CDSL"
        If TypeOf poPanel Is UsrNSDLDetails Then lcProgram = "NSDL"
        Dim loProvider = TryCast(poPanel.GetType().GetProperty("DxValidationProvider1", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.Public Or Reflection.BindingFlags.NonPublic)?.GetValue(poPanel), CCMDXValidationProvider)
        If loProvider Is Nothing Then Exit Sub
        Dim lcSql As String = "Select CCONTROLNAME from tblcolumns where cprogramselected = '" & lcProgram & "' " &
            "and CMANDATORY = 'Y' and ccompcd in ('0000','" & Replace(gCompanyinfo(16) & "", "'", "''") & "')"
        Dim ldtFields As DataTable = LD_DataTable(lcSql, gcUserId, gcUserPass, gcDataString(0), lcErr)
        If ldtFields Is Nothing Then Exit Sub
        For Each ldrField As DataRow In ldtFields.Rows
            For Each loControl As Control In CType(poPanel, Control).Controls.Find(ldrField("CCONTROLNAME").ToString.Trim, True)
                loProvider.SetValidationRule(loControl, New DevExpress.XtraEditors.DXErrorProvider.ConditionValidationRule With {
                    .ConditionOperator = DevExpress.XtraEditors.DXErrorProvider.ConditionOperator.IsNotBlank, .ErrorText = "This value is required"})
            Next
        Next
    End Sub

    ''' <summary>Locks the fields of the general tab's section of this caption (its layout group).</summary>
    Friend Sub SetReadOnly(ByVal pcSection As String)
        For Each loGroup In loUsrGenInfo.LayoutControl1.Items.OfType(Of DevExpress.XtraLayout.LayoutControlGroup)().Where(Function(g) g.Text = pcSection)
            For Each loItem In loGroup.Items.OfType(Of DevExpress.XtraLayout.LayoutControlItem)().Where(Function(i) i.Control IsNot Nothing)
                loItem.Control.Enabled = False
            Next
        Next
    End Sub

    ' The load's lists by name (.60 fills its grids' lists under GridViewColumn names, which these are not).
    Friend Sub SetRepoGridLookupEdit(ByVal pcName As String, ByVal pcFirm As String, ByVal pcFlag As String, ByVal pcOther As String)
    End Sub
End Class
