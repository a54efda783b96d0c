' Members that the L&D general master screens use and no file holds: their event handler types (none
' carries arguments), the menu item that IMenuDetails gives the toolbar, and the fields their
' designers fill.

Partial Public Class frmLDDebarredEntityMaster
    Public Delegate Sub EntitySavedEventHandler()
    Public Delegate Sub EntityDeletedEventHandler()
    Public Delegate Sub EntityLoadedEventHandler()
    Public Delegate Sub EntityClearedEventHandler()
    Public Delegate Sub EntityVerifiedEventHandler()
    Public Delegate Sub PanVerifiedEventHandler()
    Public Delegate Sub ClientSelectedEventHandler()
    Public Delegate Sub FirmSelectedEventHandler()
    Public Delegate Sub CitySelectedEventHandler()
End Class

Partial Public Class frmLDfamilymaster
    Private Delegate Sub FamilyEvent1EventHandler()
    Private Delegate Sub FamilyEvent2EventHandler()
    Private Delegate Sub FamilyEvent3EventHandler()
    Private Delegate Sub FamilyEvent4EventHandler()
    Private Delegate Sub FamilyEvent5EventHandler()
End Class

Partial Public Class frmLDDebarredEntityMaster
    Public ReadOnly Property Menu() As DevExpress.XtraBars.BarButtonItem Implements IMenuDetails.Menu
        Get
            Return frmMenu.mnuldDebarredEntityMast
        End Get
    End Property
End Class

Partial Public Class frmLDDepositoryMaster
    Private components As System.ComponentModel.IContainer
End Class

Partial Public Class frmLDfamilymaster
    Private components As System.ComponentModel.IContainer
End Class

Partial Public Class FrmLdTradingMemberMaster
    Private components As System.ComponentModel.IContainer
    Friend WithEvents ImageCollectionNew As DevExpress.Utils.ImageCollection
End Class

' The region master hands its firm lookup to frmLDRegionmaster_Helper through this.
Public Interface IFirmExistence
    ReadOnly Property GetFirmExistence() As FirmExistence
End Interface

' The L&D masters that came from another program (region, narration, account group, ...) name this
' program's helpers under that program's names; each name here hands on to ours.
Partial Public Class frmLDJVTransfer
    ' Whether the file that the transfer wrote stands in its folder (the JV transfer's own check; VB's FileCopy
    ' stays what the other screens call).
    Public Function FileCopy(ByVal pcFolder As String, ByVal pcFileName As String) As Boolean
        Return IO.File.Exists(IO.Path.Combine(pcFolder, pcFileName))
    End Function
End Class

Public Module LdGeneralMastersGlobals
    ' The connection object that the TORVEDOR query builders take first (each screen's own name for it).
    Public gstrPartyCode As New TORVEDOR.clsconnection
    Public mConn As TORVEDOR.clsconnection = gstrPartyCode
    Public gcDatabase As TORVEDOR.clsconnection = gstrPartyCode
    ' The builders' last argument (gcksinsql): "0" as their default.
    Public gstrNCFL As String = "0"
    Public mCnStr As String = "0"
    Public mcDatabase As String = "0"

    ' The help texts of a screen's controls (ControlInfo), under each screen's name for it.
    Public Sub AssignDefaultFont(Of CtrlInf_o)(ByVal pForm As Object)
        ControlInfo.AssignControlInfo(Of CtrlInf_o)(pForm)
    End Sub
    Public Sub InitBaseForm(Of CtrlInf_o)(ByVal pForm As Object)
        ControlInfo.AssignControlInfo(Of CtrlInf_o)(pForm)
    End Sub
    Public Sub SetOperationRole(Of CtrlInf_o)(ByVal pForm As Object)
        ControlInfo.AssignControlInfo(Of CtrlInf_o)(pForm)
    End Sub

    ' A cell's value, DBNull as the type's empty value (CheckForNull).
    Public Function GetValueFromDRV(Of T)(ByVal value As Object) As Object
        Return CheckForNull(Of T)(value)
    End Function

    ' Errors and messages (CatchOperations, ZensatroShowMessage).
    Public Sub MessageHandler(ByVal ex As Exception, Optional ByVal frm As Object = Nothing)
        CatchOperations(ex, frm)
    End Sub
    <Runtime.CompilerServices.Extension>
    Public Sub HandleException(ByVal ex As Exception, Optional ByVal frm As Object = Nothing)
        CatchOperations(ex, frm)
    End Sub
    Public Function ShowMessageBox(ByVal pcMsg As String, Optional ByVal pcCaption As String = Nothing, Optional ByVal poButtons As MessageBoxButtons = MessageBoxButtons.OK,
                                   Optional ByVal poIcon As MessageBoxIcon = MessageBoxIcon.Information, Optional ByVal pFrm As DevExpress.XtraEditors.XtraForm = Nothing) As DialogResult
        Return ZensatroShowMessage(pcMsg, pcCaption, poButtons, poIcon, pFrm)
    End Function
    Public Function ShowMessage(ByVal pcMsg As String, Optional ByVal pcCaption As String = Nothing, Optional ByVal poButtons As MessageBoxButtons = MessageBoxButtons.OK,
                                Optional ByVal poIcon As MessageBoxIcon = MessageBoxIcon.Information, Optional ByVal pFrm As DevExpress.XtraEditors.XtraForm = Nothing) As DialogResult
        Return ZensatroShowMessage(pcMsg, pcCaption, poButtons, poIcon, pFrm)
    End Function
    Public Function MsgBoxWithUserName(ByVal pcMsg As String, Optional ByVal pcCaption As String = Nothing, Optional ByVal poButtons As MessageBoxButtons = MessageBoxButtons.OK,
                                       Optional ByVal poIcon As MessageBoxIcon = MessageBoxIcon.Information, Optional ByVal pFrm As DevExpress.XtraEditors.XtraForm = Nothing) As DialogResult
        Return ZensatroShowMessage(pcMsg, pcCaption, poButtons, poIcon, pFrm)
    End Function

    ' A grid's look (SetGridFeatures).
    Public Sub SetGridViewDefaults(ByVal grv As DevExpress.XtraGrid.Views.Grid.GridView)
        SetGridFeatures(grv)
    End Sub

    ' The first value of a query, as text; an empty result gives an empty string.
    Public Function ExecSqlScalar(ByVal pcSql As String, Optional ByVal pcKsinSql As String = "0") As String
        Dim lcErr As String = ""
        Dim ldt As DataTable = LD_DataTable(pcSql, gcUserId, gcUserPass, gcDataString(0), lcErr)
        If ldt Is Nothing OrElse ldt.Rows.Count = 0 Then Return String.Empty
        Return Convert.ToString(ldt.Rows(0)(0))
    End Function

    ' A stored procedure of the other program (the account group's save): its entries, a bare key naming the master and
    ' then "NAME=value" fields, are the procedure's inputs in order after its reply; the other program's user, password
    ' and connection names are this program's login. Its procedures reply "OK|message" or "Error: reason.", which this
    ' program's result codes (LD_ExecProcedure's mode 1) don't know: what the procedure did stands (mode 0) and its
    ' reply comes back as it is.
    Public Function ExecProcedure(ByVal pcProcName As String, ByVal paParams As ArrayList, ByVal pcUser As String, ByVal pcPassword As String,
                                  ByVal pcDataString As String, ByVal pnCalledFrom As Long) As String
        Dim laParams As New ArrayList From {"oresult¥O¥C¥"}
        For Each lcEntry As String In paParams
            laParams.Add("i" & laParams.Count & "¥I¥C¥" & lcEntry.Substring(lcEntry.IndexOf("="c) + 1))
        Next
        Return LD_ExecProcedure(pcProcName, laParams, pcUser, pcPassword, pcDataString, 0)
    End Function
    Public ReadOnly Property gcProcDatabase As String
        Get
            Return gcUserId
        End Get
    End Property
    Public ReadOnly Property gcProcUser As String
        Get
            Return gcUserPass
        End Get
    End Property
    Public ReadOnly Property gaProcOptions As String()
        Get
            Return gcDataString
        End Get
    End Property

    ' The application's name (the account group's edit role) and help file.
    Public ReadOnly Property appName As String
        Get
            Return Application.ProductName
        End Get
    End Property
    Public gchelpfilename As String = "\help.chm"

    ' The connection the region master closes when it is done (the builders' connection).
    Public ReadOnly Property gcConn As Oracle.ManagedDataAccess.Client.OracleConnection
        Get
            Return gstrPartyCode.gcConn
        End Get
    End Property

    ' The narration master's save: the operation first, then "NAME=value" fields, handed to the procedure
    ' that pcProcName names; the reply is the procedure's result text.
    Public gstrCCMGlobalSchemaName As String = "ZENSATRO"
    Public conConnectionStringFetchedFromServiceReference As String = ""
    Public gblnEncryptSqlExec() As Boolean = {False}
    Public Function CRFn_Execute_SQL_Queries(ByVal pcProcName As String, ByVal paFields As ArrayList, ByVal pcSchema As String, ByVal pcConnection As String,
                                             ByVal pbEncrypt As Boolean, ByVal pnCalledFrom As Long) As String
        Dim laParams As New ArrayList From {"oresult¥O¥C¥"}
        For Each lcField As String In paFields
            laParams.Add("i" & lcField.Split("="c)(0).ToLower() & "¥I¥C¥" & lcField.Substring(lcField.IndexOf("="c) + 1))
        Next
        Return LD_ExecProcedure(pcSchema & "." & pcProcName, laParams, gcUserId, gcUserPass, gcDataString(0), pnCalledFrom)
    End Function

    ' The journal transfer's payroll data: its queries (encrypted with their salt when ConfigDB is
    ' "oracle"), its procedure call, and the folders its files pass through.
    Public ConfigDB As String = "oracle"
    Public SqlSalt As String = ""
    Public ReadOnly Property ConnServer As String
        Get
            Return gcUserId
        End Get
    End Property
    Public ReadOnly Property ConnDatabase As String
        Get
            Return gcUserPass
        End Get
    End Property
    Public ReadOnly Property ConnParams As String()
        Get
            Return gcDataString
        End Get
    End Property
    Public ReadOnly Property UserCode As String
        Get
            Return gcUserId
        End Get
    End Property
    Public filers As String = IO.Path.GetTempPath()
    Public filersSource As String = IO.Path.GetTempPath()
    Public Function FetchData(ByVal pcSql As String, ByVal pcConfigDB As String) As DataTable
        Dim lcErr As String = ""
        Return GetDataTable(pcSql, gcUserId, gcUserPass, gcDataString(0), lcErr, pcConfigDB)
    End Function
    Public Function CallService(ByVal pcProcName As String, ByVal paParams As ArrayList, ByVal pcUser As String, ByVal pcPassword As String,
                                ByVal pcDataString As String, ByVal pnCalledFrom As Long) As String
        Return LD_ExecProcedure(pcProcName, paParams, pcUser, pcPassword, pcDataString, pnCalledFrom)
    End Function
    Public Function getDirectories(ByVal pcFolder As String, ByVal pcExtension As String, ByVal pcPrefix As String) As ArrayList
        Dim laFiles As New ArrayList
        For Each lcFile As String In IO.Directory.GetFiles(filersSource & pcFolder, pcPrefix & "*" & pcExtension)
            laFiles.Add(IO.Path.GetFileName(lcFile))
        Next
        Return laFiles
    End Function
    Public Sub CopyFileToPath(ByVal pcSource As String, ByVal pcTarget As String)
        IO.File.Copy(pcSource, pcTarget, True)
    End Sub
    Public Sub RemoveFile(ByVal pcPath As String)
        IO.File.Delete(pcPath)
    End Sub
    Public Sub TransferFile(ByVal pcFolder As String, ByVal pcFileName As String)
        IO.File.Copy(IO.Path.Combine(filers, pcFileName), IO.Path.Combine(pcFolder, pcFileName), True)
    End Sub
    ' Closes the windows that the active screen opened.
    Public Sub CloseChildWindow()
        Dim loActive As Form = My.Forms.frmMenu.ActiveMdiChild
        If loActive Is Nothing Then Return
        For Each loOwned As Form In loActive.OwnedForms
            loOwned.Close()
        Next
    End Sub

    ' The product master's connection, flag and schema names (the builders' connection and "0"); its user.
    Public gsLdSchema As TORVEDOR.clsconnection = gstrPartyCode
    Public gsThroughSoftKey As String = "0"
    Public ReadOnly Property gsUsrCode As String
        Get
            Return gcUserId
        End Get
    End Property
    Public gscHelpFile As String = "\help.chm"
    Public gscFirmHelpFile As String = "\help.chm"
    Public gcsHelpPath As String = "\help.chm"
    Public gcTab As String = vbTab
    Public ReadOnly Property mnuMain As frmMenu
        Get
            Return My.Forms.frmMenu
        End Get
    End Property
    Public Sub ShowMsgAndErrLog(ByVal ex As Exception, Optional ByVal frm As Object = Nothing)
        CatchOperations(ex, frm)
    End Sub
    Public Function ShowMsgBox(ByVal pcMsg As String, Optional ByVal pcCaption As String = Nothing, Optional ByVal poButtons As MessageBoxButtons = MessageBoxButtons.OK,
                               Optional ByVal poIcon As MessageBoxIcon = MessageBoxIcon.Information, Optional ByVal pFrm As DevExpress.XtraEditors.XtraForm = Nothing) As DialogResult
        Return ZensatroShowMessage(pcMsg, pcCaption, poButtons, poIcon, pFrm)
    End Function
    Public Function NullToValue(Of T)(ByVal value As Object) As Object
        Return CheckForNull(Of T)(value)
    End Function
    Public Function FillDTDispRecord(ByVal pcSql As String, Optional ByVal pcKsinSql As String = "0") As DataTable
        Return GetDataTable(pcSql, pcKsinSql)
    End Function
    ' The product master's save ("@name=value" fields) hands on to the procedure it names.
    Public moCCMTran As New LdProcedureCall
    Public gscLdCmd As String = ""
    Public goLDCon As String = ""
    Public ReadOnly Property gsDbInfo As String()
        Get
            Return gcDataString
        End Get
    End Property

    ' The team leader master's names: its connection and flag, year, save call and help file.
    Public gConn As TORVEDOR.clsconnection = gstrPartyCode
    Public APPFCL As String = "N"
    Public RNDQRY As String = ""
    Public ReadOnly Property GnFromYear As String
        Get
            Return gcFinancialyear
        End Get
    End Property
    Public gcsEditbrowse As String = "U"
    Public gcsDeletebrowse As String = "D"
    Public LdCommFunc As New LdProcedureCall
    Public Function CheckDBNull(Of T)(ByVal value As Object) As Object
        Return CheckForNull(Of T)(value)
    End Function
    Public Sub FormatGrid(ByVal grv As DevExpress.XtraGrid.Views.Grid.GridView)
        SetGridFeatures(grv)
    End Sub
    Public Sub TooTipperdeveloper(Of CtrlInf_o)(ByVal pForm As Object)
        ControlInfo.AssignControlInfo(Of CtrlInf_o)(pForm)
    End Sub

    ' The bank master's procedure parameters ("name¥I¥C¥value") and search field list ("caption§column¥...").
    Public Const gc_TAB As String = "¥"
    Public Const gc_CHAR As String = "C"
    Public Const gc_NUM As String = "N"
    Public Const gc_FldDelim As String = "¥"
    Public Const gc_FldDelim2 As String = "§"
    Public ReadOnly Property pcDefaultfirm As String
        Get
            Return gcdefaultfirm
        End Get
    End Property

    ' Browse and search return "firm,code" (FrmCommonBrowse) and "firm¥code" (frmCommonSearch).
    Public Const cBrowse As String = "Browse "
    Public Const ccDeli As String = ","
    Public Const ccdot As String = "¥"
End Module

' The toolbar modes that mCucat holds: add and edit.
Public NotInheritable Class cFirTimUse
    Public Const Add As String = "I"
    Public Const EditData As String = "U"
End Class

' Cell values without DBNull (CheckForNull), under the narration master's name.
Public Module ClsLdCommFunc
    Public Function ReplaceSpecialChar(Of T)(ByVal value As Object) As Object
        Return CheckForNull(Of T)(value)
    End Function
End Module

Partial Module generalmodule
    ' A query's rows (LD_DataTable); the builders' gcksinsql flag changes nothing here.
    Public Function GetDataTable(ByVal lcSql As String, ByVal pcKsinSql As String) As DataTable
        Dim lcErr As String = ""
        Return LD_DataTable(lcSql, gcUserId, gcUserPass, gcDataString(0), lcErr)
    End Function
    ' The journal transfer's query: decrypted with its key when it came encrypted for Oracle, its salt cut off.
    Public Function GetDataTable(ByVal pcSql As String, ByVal pcUser As String, ByVal pcPassword As String, ByVal pcDataString As String,
                                 ByRef pcError As String, ByVal pcConfigDB As String) As DataTable
        If pcConfigDB = "oracle" Then
            pcSql = Split(CCMService.Common.CommonCryptoEngine.DecryptSql(pcSql, "SQL_ENCRYPTION_KEY"), "payroll")(0)
        End If
        Return LD_DataTable(pcSql, pcUser, pcPassword, pcDataString, pcError)
    End Function
End Module

Partial Public Class FrmDpBase
    ' The navigator fill with the builders' gcksinsql flag (FrmDpBase.vb's form of it).
    Public Overloads Sub FillDNFillDisplay(ByVal lcSql As String, ByVal colaray() As String, ByRef lcChkFirmCombo As DevExpress.XtraEditors.CheckedComboBoxEdit, ByVal gcKSINSQL As String)
        FillDNFillDisplay(lcSql, colaray, lcChkFirmCombo)
    End Sub
    ' The firm list of a screen whose firm grid stands alone.
    Public Sub FillFirmDetails(ByVal grv As DevExpress.XtraGrid.Views.Grid.GridView)
        FillFirmDetails(CObj(Me).chkCboEditFirmNo, Nothing)
    End Sub
    Public Sub SetFirmsForChkCbo(ByVal grv As DevExpress.XtraGrid.Views.Grid.GridView)
        FillFirmDetails(grv)
    End Sub
End Class

' The clear flag of the toolbar's key event, under the names the L&D masters read it by.
Partial Public Class CcmKeyEventArgs
    Public ReadOnly Property Ctrl3 As Boolean
        Get
            Return mbClearYes
        End Get
    End Property
    Public ReadOnly Property PlCheck As Boolean
        Get
            Return mbClearYes
        End Get
    End Property
    Public ReadOnly Property IsAddButtonClick As Boolean
        Get
            Return mbClearYes
        End Get
    End Property
End Class

Partial Public Class frmLDAccGroupMaster
    Private moLdcommFunc As New LDcommonFunctions
End Class

' The L&D menu that a screen's toolbar re-enables when it closes (frmMenu).
Public NotInheritable Class CcmMenu
    Public NotInheritable Class ParentForms
        Public Shared ReadOnly Property LdForms As frmMenu
            Get
                Return My.Forms.frmMenu
            End Get
        End Property
    End Class
End Class

Partial Public Class UCMenuBar
    ' The automated e-mail master hides the bar's refresh under this name.
    Public Const mnuAllData As String = MenuCaption.Refresh
    ' The dealer master reaches its menu item through the menu bar's parent form.
    Public ReadOnly Property mnuChildMenuItemClick As UCMenuBar
        Get
            Return Me
        End Get
    End Property
    Public ReadOnly Property mnuVwParentForm As frmMenu
        Get
            Return My.Forms.frmMenu
        End Get
    End Property
    ' The menu form that holds the screen's menu item, and the builders' connection the screen disposes of.
    Public ReadOnly Property mnuBarParentForm As frmMenu
        Get
            Return My.Forms.frmMenu
        End Get
    End Property
    Public ReadOnly Property gcConn As Oracle.ManagedDataAccess.Client.OracleConnection
        Get
            Return gstrPartyCode.gcConn
        End Get
    End Property
End Class

Partial Public Class LDcommonFunctions
    Public Sub LD_ShowException(ByVal ex As Exception, Optional ByVal frm As Object = Nothing)
        CatchOperations(ex, frm)
    End Sub
    Public Function LD_IsNull(Of T)(ByVal value As Object) As Object
        Return CheckForNull(Of T)(value)
    End Function
    Public Function LD_ReadSqlExec(ByVal pcSql As String, Optional ByVal pcKsinSql As String = "0") As DataTable
        Return GetDataTable(pcSql, pcKsinSql)
    End Function
    ' The firm grid's columns are captioned by their field names.
    Public Sub LD_SetActualName(ByVal grv As DevExpress.XtraGrid.Views.Grid.GridView)
        For Each loCol As DevExpress.XtraGrid.Columns.GridColumn In grv.Columns
            loCol.Caption = loCol.FieldName
        Next
    End Sub
End Class

' DataTable.AsDataView: Mono's System.Data.DataSetExtensions throws PlatformNotSupportedException for it, so the
' screens' lookups bind a plain DataView of the table instead, which is what the call gives on .NET.
Public Module DataTableViews
    <System.Runtime.CompilerServices.Extension()>
    Public Function AsDataView(ByVal table As DataTable) As DataView
        Return New DataView(table)
    End Function
End Module

' A save through a stored procedure whose fields come as "@name=value" or "name?value": each becomes an input
' parameter of LD_ExecProcedure (a field with no value, "@name" or the first "name?", is the result), and the
' procedure's text is the answer.
Public Class LdProcedureCall
    Public Function execute_SP(ByVal pcProcName As String, ByVal paFields As ArrayList, ByVal pcCommand As String, ByVal pcConnection As String,
                               ByVal pcDataString As String, ByVal pnCalledFrom As Long) As String
        Dim laParams As New ArrayList
        For Each lcField As String In paFields
            Dim lnAt As Integer = lcField.IndexOf("="c)
            If lnAt < 0 Then
                laParams.Add(lcField.Substring(1) & "¥O¥C¥")
            Else
                laParams.Add(lcField.Substring(1, lnAt - 1) & "¥I¥C¥" & lcField.Substring(lnAt + 1))
            End If
        Next
        Return LD_ExecProcedure(pcProcName, laParams, gcUserId, gcUserPass, pcDataString, pnCalledFrom)
    End Function
    Public Function _CallSaveEntity(ByVal pcProcName As String, ByVal paFields As ArrayList, ByVal pcUser As String, ByVal pcPassword As String,
                                    ByVal pcDataString As String, ByVal pnCalledFrom As Long) As String
        Dim laParams As New ArrayList
        For Each lcField As String In paFields
            Dim lnAt As Integer = lcField.IndexOf("?"c)
            Dim lcValue As String = lcField.Substring(lnAt + 1)
            laParams.Add(lcField.Substring(0, lnAt) & IIf(laParams.Count = 0 AndAlso lcValue = "", "¥O¥C¥", "¥I¥C¥").ToString() & lcValue)
        Next
        Return LD_ExecProcedure(pcProcName, laParams, pcUser, pcPassword, pcDataString, pnCalledFrom)
    End Function
End Class

Namespace Global.CCMService
    ' The product master's help texts (ControlInfo), under its name for them.
    Public NotInheritable Class ccmOperator
        Public Shared Sub SetOperator(Of CtrlInf_o)(ByVal pForm As Object)
            WindowsApplication1.ControlInfo.AssignControlInfo(Of CtrlInf_o)(pForm)
        End Sub
    End Class
End Namespace

' Help topics of the product and team leader masters' F1 keys (their help file is not here).
Partial Public Class frmLdProductmaster
    Private Const ProductFirmNo As String = "ProductFirmNo"
    Private Const ProductCodeNo As String = "ProductCodeNo"
    Private Const ProductDesc As String = "ProductDesc"
    Private Const ProductType As String = "ProductType"
    Private Const ProductSuffix As String = "ProductSuffix"
    Private Const ProductSegment As String = "ProductSegment"
    Private Const ProductProfiling As String = "ProductProfiling"
    Private Const ProductAsianSuffix As String = "ProductAsianSuffix"
    Private Const ProductPickPad As String = "ProductPickPad"
    Private Const ProductFrontEndProdCode As String = "ProductFrontEndProdCode"
End Class

Partial Public Class frmLdTeamleader
    ' The user, password and connection its save call is given (this program's login).
    Private ReadOnly Property ParameterType As String
        Get
            Return gcUserId
        End Get
    End Property
    Private ReadOnly Property ParameterDirection As String
        Get
            Return gcUserPass
        End Get
    End Property
    Private ReadOnly Property ParameterSize As String()
        Get
            Return gcDataString
        End Get
    End Property
    Private Const CvChkCboEditFirmNo As String = "CvChkCboEditFirmNo"
    Private Const CvCtxtTeamLeaderCode As String = "CvCtxtTeamLeaderCode"
    Private Const CVCtxtTeamLeaderName As String = "CVCtxtTeamLeaderName"
    Private Const CvCtxtAdd1 As String = "CvCtxtAdd1"
    Private Const CvCtxtAdd2 As String = "CvCtxtAdd2"
    Private Const CvCtxtAdd3 As String = "CvCtxtAdd3"
    Private Const CvCtxtCity As String = "CvCtxtCity"
    Private Const CvntxtPinCode As String = "CvntxtPinCode"
    Private Const CvCtxtCountry As String = "CvCtxtCountry"
    Private Const CvCtxtState As String = "CvCtxtState"
End Class

' The book type setup's constants, its builders' connection and flag, and its save (its look-ups and records come
' from the hidden string table, so the save is never reached here).
Partial Public Class FrmLdBookTypeSetup
    Private Const ZERO_VAL As Integer = 0
    Private Const ONE_VAL As Integer = 1
    Private Const CALL_FAILED As Boolean = False
    Private Const CALL_SUCCESS As Boolean = True
    Private Const DsnSecurity As String = "0"
    Private Const DsnName As String = "ZENSATRO"
    Private Const LEGEND As String = ""
    Private Const LEFTDECRYPT As String = ";"
    Private Const SpaceString As String = "CUSERACTION=I"
    Private Const InsertQuery As String = "I"
    Private Const Active As String = "Y"
    Private Const DNMsgFirmNo As String = "Select at least one firm."
    Private Const CALL_COMMON_TWO_COND_FORMAT_TXT As String = "EXCHANGE='{0}' AND BOOKTYPE='{1}'"
    Private Const CALL_COMMON_COL_WIDTH As String = "EXCHANGE~BOOK TYPE"
    Private Const lcTableLDBookType As String = "SP_LDBOOKTYPESETUP"
    Private Const lcFieldUserCode As String = "CUSERACTION="
    Private Const lcFieldFirmNo As String = "CFIRMNUMBER="
    Private Const lcFieldExchange As String = "CEXCHANGE="
    Private Const lcFieldDemateBookType As String = "CFIRM="
    Private Const lcFieldBookType As String = "CBOOKTYPE="
    Private Const lcFieldDematBookTypeName As String = "CDEMATBOOKTYPENAME="
    Private Const lcFieldDematBook As String = "CDEMATBOOKTYPE"
    Private Const lcFieldCdslBook As String = "CCDSLBOOKTYPE"
    Private Const lcFieldCdslBookTypeName As String = "CCDSLBOOKTYPENAME="
    Private Const lcFieldActive As String = "CACTIVE="
    Private Const lcFieldDateofAdd As String = "DDATEOFADD="
    Private Const lcFieldTimeOfAdd As String = "CTIMEOFADD="
    Private Const lcFieldName As String = "NAME"
    Private ReadOnly Property DateOfAdd As String
        Get
            Return Now.ToString("dd/MM/yyyy")
        End Get
    End Property
    Private ReadOnly Property Timeofadd As String
        Get
            Return Now.ToString("HHmmss")
        End Get
    End Property
    Private ReadOnly Property gobjFirm As TORVEDOR.clsconnection
        Get
            Return gstrPartyCode
        End Get
    End Property
    Private ReadOnly Property MainConn As Oracle.ManagedDataAccess.Client.OracleConnection
        Get
            Return gcConn
        End Get
    End Property
    Private ReadOnly Property HelpManual As String
        Get
            Return gchelpfilename
        End Get
    End Property
    Private ReadOnly Property gaConnections As String()
        Get
            Return gcDataString
        End Get
    End Property
    Private ReadOnly gimplsqlFreefrm As New ProcedureSave
    Private Function GetSQLDataTable(ByVal pcSql As String, ByVal pcKsinSql As String) As DataTable
        Return GetDataTable(pcSql, pcKsinSql)
    End Function
    Private Function ConvertEmptyToNothing(Of T)(ByVal value As Object) As Object
        Return CheckForNull(Of T)(value)
    End Function
    Private Sub SetGridViewProperties(ByVal grv As DevExpress.XtraGrid.Views.Grid.GridView)
        SetGridViewDefaults(grv)
    End Sub
    Private Sub ApplyFormSettings(Of CtrlInf_o)(ByVal pForm As Object)
        ControlInfo.AssignControlInfo(Of CtrlInf_o)(pForm)
    End Sub
    ' The "NAME=value" fields handed to the procedure that the first argument names (CRFn_Execute_SQL_Queries).
    Private NotInheritable Class ProcedureSave
        Public Function ExecuteSQL_With_AlertParm(ByVal pcProcName As String, ByVal paFields As ArrayList, ByVal pcMode As String,
                                                  ByVal pcSchema As String, ByVal pcConnection As String, ByVal pnCalledFrom As Long) As String
            Return CRFn_Execute_SQL_Queries(pcProcName, paFields, pcSchema, pcConnection, False, pnCalledFrom)
        End Function
    End Class
End Class

Namespace My
    Partial Friend Module MyProject
        Partial Friend NotInheritable Class MyForms
            ''' <summary>The L&amp;D screens' name for the main menu window.</summary>
            Public ReadOnly Property FrmLdMain As frmMenu
                Get
                    Return frmMenu
                End Get
            End Property
        End Class
    End Module
End Namespace

Public Module LdStringExtensions
    ' A stored code as the look-up's key (the look-ups' ValueMember holds the code itself).
    <System.Runtime.CompilerServices.Extension>
    Public Function ToEnum(ByVal value As String) As Object
        Return value
    End Function
End Module

Namespace Global.A
    ' The type of the exchange screen's objMasterdetails field, which nothing reads.
    Friend NotInheritable Class cc7d6dbea71a291482d379e528044d237
    End Class
End Namespace

' The exchange master's look-ups: the operation types of LdExchangeCreation_Helper and the exchanges' codes.
Friend Class clsFormInstrumentCSV
    Inherits LdExchangeCreation_Helper
    Public Sub FillLookUpOperationType(ByVal poLookUp As DevExpress.XtraEditors.LookUpEdit)
        AddOperationtype(poLookUp)
    End Sub
    Public Sub FillLookUpCCCMCode(ByVal poLookUp As DevExpress.XtraEditors.LookUpEdit)
        With poLookUp.Properties
            .DataSource = GetDataTable("select code from exchange order by code", "0")
            .ValueMember = "code"
            .DisplayMember = "code"
        End With
    End Sub
End Class

' The exchange master's pieces call its check, save and start under the names of its .2 piece (CheckMaster,
' DoCheck_Dump, SetFormLeft_Edit, GetRecordLayout); its read queries come from the hidden string table.
Partial Public Class FrmLdExchangeCreation
    Private ReadOnly moLdcommFunc As New TORVEDOR.clsconnection
    Private ReadOnly Property gcEnumInstr As TORVEDOR.clsconnection
        Get
            Return moLdcommFunc
        End Get
    End Property
    Private Const gCCompName As String = "0"
    Private Const gcModule As String = "0"
    Private Const gcFillDisp As String = "CODE"
    Private Const gCrInst As String = ""
    Private Const gcRLPFra As String = " "
    ' The save's reply: "99" (this program's procedures' success code), "~", its message.
    Private Const gcFiller As String = "~"
    Private Const L_GetVersion_Str As String = "99"
    Private Const mCtblLDHoliday As String = "ldbo.tblexchangecreation"
    Private moFormInstrumentCSV As clsFormInstrumentCSV
    Private ReadOnly Property frmMasterScreen As frmMenu
        Get
            Return My.Forms.frmMenu
        End Get
    End Property
    Private ReadOnly Property gcMstrConnection As String
        Get
            Return gstrCCMGlobalSchemaName
        End Get
    End Property
    Private ReadOnly Property gcOperator As String
        Get
            Return gcDataString(0)
        End Get
    End Property
    Private ReadOnly Property gcUserInfo As String()
        Get
            Return New String() {gcUserId}
        End Get
    End Property

    ' The builders the .3 piece reads as mcLdMasterdetails are the ones the form makes as objldclsLdmasterdetails.
    Private Sub InitializeFormSettings()
        mcLdMasterdetails = objldclsLdmasterdetails
        SetFormLeft_Edit()
    End Sub
    Private Sub CommonFormLoad()
        GetRecordLayout()
    End Sub
    Private Function FrmCheck() As Boolean
        Return CheckMaster()
    End Function
    Private Function FrmSave(ByRef pcMsg As String) As Boolean
        Return DoCheck_Dump(pcMsg)
    End Function
    Private Function getLDExchangecreation(ByVal poConnection As TORVEDOR.clsconnection, ByVal pnMode As Integer, ByVal pcCode As String, ByVal pcKsinSql As String) As String
        Return mcLdMasterdetails.getLDExchangecreation(poConnection, pnMode, pcCode, pcKsinSql)
    End Function
    Private Function L_CIMStr(Of T)(ByVal value As Object) As String
        Return Convert.ToString(CheckForNull(Of T)(value))
    End Function
    Private Function L_FxGetDataTable(ByVal pcSql As String, ByVal pcKsinSql As String) As DataTable
        Return GetDataTable(pcSql, pcKsinSql)
    End Function
    Private Function L_GetFirmCode() As String
        Return GetFirmNumber(",").PadRight(4)
    End Function
    Private Sub L_ClearCheckedComboBoxEdit(ByVal poGridView As DevExpress.XtraGrid.Views.Grid.GridView)
        poGridView.GridControl.DataSource = Nothing
    End Sub
    Private Sub L_subShowErrorMessage(ByVal ex As Exception, ByVal frm As Object)
        CatchOperations(ex, frm)
    End Sub
    Private Function L_ShowMessageBox(ByVal pcMsg As String, ByVal pcCaption As String, ByVal poButtons As MessageBoxButtons, ByVal poIcon As MessageBoxIcon, ByVal pFrm As DevExpress.XtraEditors.XtraForm) As DialogResult
        Return ZensatroShowMessage(pcMsg, pcCaption, poButtons, poIcon, pFrm)
    End Function
    ' The save: the procedure that CMTP.Add names with the "NAME=value" fields, as the narration master's save.
    Private Function L_funcSpSaveAMTBASE(ByVal pcProcName As String, ByVal paFields As ArrayList, ByVal pcSchema As String, ByVal pcConnection As String,
                                         ByVal pcUser As String, ByVal pnCalledFrom As Long) As String
        Return CRFn_Execute_SQL_Queries(pcProcName, paFields, pcSchema, pcConnection, False, pnCalledFrom)
    End Function

    Private NotInheritable Class CMTP
        Public Const Add As String = "SP_LDEXCHANGECREATION"
    End Class
    Private NotInheritable Class Fill
        Public Const Code As Integer = 1
    End Class
    Private NotInheritable Class OperationRole
        Public Shared Sub SetOperationRole(Of CtrlInf_o)(ByVal pForm As Object)
            ControlInfo.AssignControlInfo(Of CtrlInf_o)(pForm)
        End Sub
    End Class
    ' The record's columns.
    Private NotInheritable Class CmCFI
        Public Const Code As String = "CODE"
        Public Const Firm_No As String = "CUSERACTION=I"
        Public Const FirmID As String = "CFIRMNUMBER="
        Public Const FirmCode As String = "CFIRMCODE="
    End Class
    Private NotInheritable Class CmCMN
        Public Const Name As String = "CEXCHANGENAME"
    End Class
    Private NotInheritable Class CLDHoliday
        Public Const ExchangeCode As String = "CODE"
    End Class
    Private NotInheritable Class ExchangeCreation
        Public Const FirmNo As String = "FIRMNUMBER"
        Public Const OperationType As String = "COPERATIONTYPE"
        Public Const DownLoadCode As String = "CDOWNLOADCODE"
        Public Const WapOption As String = "CWAPOPTION"
        Public Const SegmentPermitted As String = "CSEGMENTPERMITTED"
        Public Const OrderPreference As String = "NORDERPREFERENCE"
        Public Const MarginPreference As String = "NMARGINPREFERENCE"
        Public Const FTExchangeCode As String = "CFTEXCHANGECODE"
        Public Const FTAPIExchangeCode As String = "CFTAPIEXCHANGECODE"
        Public Const CCCMCode As String = "CCCCMCODE"
        Public Const MembershipCode As String = "CMEMBERSHIPCODE"
        Public Const ClearingCode As String = "CCLEARINGCODE"
    End Class
    ' The save's fields, each "NAME=" before its value.
    Private NotInheritable Class ExchangeCreationParam
        Public Const Code As String = "CODE="
        Public Const Name As String = "CEXCHANGENAME="
        Public Const OperationType As String = "COPERATIONTYPE="
        Public Const DownLoadCode As String = "CDOWNLOADCODE="
        Public Const WapOption As String = "CWAPOPTION="
        Public Const SegmentPermitted As String = "CSEGMENTPERMITTED="
        Public Const OrderPreference As String = "NORDERPREFERENCE="
        Public Const MarginPreference As String = "NMARGINPREFERENCE="
        Public Const FTExchangeCode As String = "CFTEXCHANGECODE="
        Public Const Category_FirmNo As String = "CCATEGORY="
        Public Const FTAPIExchangeCode As String = "CFTAPIEXCHANGECODE="
        Public Const CCCMCode As String = "CCCCMCODE="
        Public Const MembershipCode As String = "CMEMBERSHIPCODE="
        Public Const ClearingCode As String = "CCLEARINGCODE="
    End Class
    ' The tooltips of the mandatory fields.
    Private NotInheritable Class Description
        Public Const CheckOneItem As String = "Select at least one firm."
        Public Const CheckCode As String = "Enter the exchange code."
        Public Const CheckCode1 As String = "The value cannot start with a space."
        Public Const CheckName As String = "Enter the exchange name."
        Public Const CheckText As String = "Select the operation type."
        Public Const CheckCCCMCode As String = "Select the CCCM code."
        Public Const CheckMandatoryText As String = "Enter the download code."
        Public Const CheckWapOption As String = "Enter the WAP option."
        Public Const CheckOrderPreference As String = "Enter the order preference."
    End Class
End Class

' The sub-group master's pieces call their start, save and look-up refills under other names; its records, branches
' and interest accounts come from TORVEDOR's getLDSubgroupmaster (the hidden string table).
Partial Public Class frmLdSubgroupmaster
    Private Const APOSTROPHY As String = "'"
    Private Const Equal As String = "="
    Private Const SELECTFIRM As String = "CSELECT=Y"
    Private Const FRMAPOSTROPHYMAS As String = "CFIRMNUMBER="
    Private Const FRMAPOSTROPHYUCAT As String = "CUSERCATEGORY="
    Private Const NEW_ID As String = "CUSERACTION="
    Private Const FirmSavepro As String = "SP_LDSUBGROUPMASTER"
    Private Const ProcedureFlag As String = ""
    Private Const SUCCESSCODE As String = "00"
    Private Const PLSEP As String = "~"
    Private Const gsDataBase As String = "0"
    Private Const CryptoMode As String = "0"
    Private CCMSEEDKEY As Single
    Private ReadOnly outputParam As String() = {""}
    Private ReadOnly Property Procedure As String
        Get
            Return gstrCCMGlobalSchemaName
        End Get
    End Property
    Private ReadOnly Property UserCategory As String
        Get
            Return mCucat
        End Get
    End Property
    Private ReadOnly Property Branch As TORVEDOR.clsconnection
        Get
            Return gstrPartyCode
        End Get
    End Property
    Private ReadOnly Property NumberOfRows As TORVEDOR.clsconnection
        Get
            Return gstrPartyCode
        End Get
    End Property
    Private ReadOnly Property moLdcommFunc As LDcommonFunctions
        Get
            Return mnuBarAutomate.moLdcommFunc
        End Get
    End Property

    ' The form's builders, under the name each piece reads them by.
    Private Sub InitializeForm()
        mobjLdmasterdetails = New TORVEDOR.clsLdmasterdetails
        moLdSubgrpmas = mobjLdmasterdetails
        initSubgroupmasterForm()
    End Sub
    Private Sub LoadFirmDetails()
        btnDisableGrid()
    End Sub
    Private Function WriteSubGroupBalPostFile(ByRef pcResult As String) As Boolean
        Return formSubGrpcode(pcResult)
    End Function
    ' Choosing the firms refills the branches; choosing a branch refills its interest accounts.
    Private Sub leBranch_Enter(ByVal sender As Object, ByVal e As EventArgs)
        fillBranch()
    End Sub
    Private Sub leInterestAc_EditValueChanged(ByVal sender As Object, ByVal e As EventArgs, ByVal pcBranch As String)
        fillInterestAc(Nothing, pcBranch)
    End Sub
    Private Shadows Sub FillFirmDetails(Optional ByRef pChkFirmCombo As DevExpress.XtraEditors.CheckedComboBoxEdit = Nothing, Optional ByVal pDtFirm As DataTable = Nothing)
        MyBase.FillFirmDetails(pChkFirmCombo, pDtFirm)
    End Sub
    Private Function formFirmList() As String
        Return GetFirmNumber("','")
    End Function
    Private Function RetDatasetWithSQL(ByVal pcSql As String, ByVal pcKsinSql As String) As DataTable
        Return GetDataTable(pcSql, pcKsinSql)
    End Function
    Private Function LD_NullCheck(Of T)(ByVal value As Object) As Object
        Return CheckForNull(Of T)(value)
    End Function
    Private Sub InsertErrorExceptions(ByVal ex As Exception, ByVal frm As Object)
        CatchOperations(ex, frm)
    End Sub
    Private Sub SetBandForGrid(ByVal grv As DevExpress.XtraGrid.Views.Grid.GridView)
        SetGridViewDefaults(grv)
    End Sub
    Private Sub BindOnDataTableUpdater(Of CtrlInf_o)(ByVal pForm As Object)
        ControlInfo.AssignControlInfo(Of CtrlInf_o)(pForm)
    End Sub
    Private Function MsgBoxWithCheckBoxEx(ByVal pcMsg As String, ByVal pcCaption As String, ByVal poButtons As MessageBoxButtons, ByVal poIcon As MessageBoxIcon, ByVal pFrm As DevExpress.XtraEditors.XtraForm) As DialogResult
        Return ZensatroShowMessage(pcMsg, pcCaption, poButtons, poIcon, pFrm)
    End Function
    ' The save: the "NAME=value" fields handed to the procedure FirmSavepro names (CRFn_Execute_SQL_Queries).
    Private Function Ldmasterdetailsinsert(ByVal pcProcName As String, ByVal paFields As ArrayList, ByVal pcSchema As String, ByVal pcConnection As String,
                                           ByVal pcOutput As String, ByVal pnCalledFrom As Long) As String
        Return CRFn_Execute_SQL_Queries(pcProcName, paFields, pcSchema, pcConnection, False, pnCalledFrom)
    End Function

    Private NotInheritable Class Crypto
        Public Const ASE As String = "ASE"
    End Class
    Private NotInheritable Class MenuNames
        Public NotInheritable Class LDMenu
            Public NotInheritable Class SetupMenu
                Public Shared ReadOnly Property mnuldsubgrpmaster As DevExpress.XtraBars.BarButtonItem
                    Get
                        Return My.Forms.frmMenu.mnuldsubgrpmaster
                    End Get
                End Property
            End Class
        End Class
    End Class
    Private NotInheritable Class CCMTables
        Public Const LDSubgroupMaster As String = "ldbo.tblsubgroupmaster"
    End Class
    ' The sub-group's columns, which are also the save's field names.
    Private NotInheritable Class CCMColName
        Public Const LdSubgrpcode As String = "CSUBGROUPCODE"
        Public Const Subgroupcode As String = "CSUBGROUPCODE"
        Public Const SubGroupName As String = "CSUBGROUPNAME"
        Public Const BranchCode As String = "CBRANCHCODE"
        Public Const ldsubgrpadd1 As String = "CADDRESS1"
        Public Const ldsubgrpadd2 As String = "CADDRESS2"
        Public Const ldsubgrpadd3 As String = "CADDRESS3"
        Public Const CityName As String = "CCITY"
        Public Const ldsubgrppin As String = "NPINCODE"
        Public Const State As String = "CSTATE"
        Public Const Country As String = "CCOUNTRY"
        Public Const Firms As String = "CINTERESTAC"
        Public Const LdInterestAc As String = "CINTERESTAC"
    End Class
End Class

Namespace Global.A
    ' The sub-group master designer's font and its branch and interest account look-ups' columns.
    Friend Module LdSubgroupDesignerNames
        Public Const FontName As String = "Tahoma"
        Public Const CodeField As String = "CODE"
        Public Const CodeCaption As String = "Code"
        Public Const BranchNameField As String = "BRANCHNAME"
        Public Const AccountNameField As String = "ACCOUNTNAME"
        Public Const AccountNameCaption As String = "Account Name"
    End Module
End Namespace

Partial Public Class clsValidate
    ' A code's key press with no list given: the special characters are refused.
    Public Function ValidateSpecialChars(ByRef e As System.Windows.Forms.KeyPressEventArgs) As Object
        Return ValidateSpecialChars(e, "~`!@#$%^&*()+=[]{}|\;:'"",<>/?", True, False)
    End Function
End Class

' The dealer master's pieces call their start, check and save under other names (InitializeMyVariables,
' CheckVaildate, GetFirmInfo); its records, branches, exchanges and products come from getLDDealerMaster
' (the hidden string table), and its designer takes its font from the hidden table too.
Partial Public Class frmLDDealermaster
    ' Whose exchanges and products the grids show: the dealer's own or its firms'.
    Private Enum enumMasterType
        DealerMaster
        FirmMaster
    End Enum
    Private Enum LoadMode
        Blank
    End Enum
    Private NotInheritable Class enumMasterTable
        Public Shared ReadOnly Property DealerMaster As TORVEDOR.clsconnection
            Get
                Return gstrPartyCode
            End Get
        End Property
    End Class
    ' The builder's query numbers: one dealer, the firms' branches, and the dealer's or firms' products and exchanges.
    Private NotInheritable Class enumQueryType
        Public Const dmGetOneDealer As Integer = 2
        Public Const dmgetBranch As Integer = 3
        Public Const dmRemptoductDetails As Integer = 4
        Public Const dmRemptoductDetail_Firm As Integer = 5
        Public Const dmRemExchnageCashdetails As Integer = 6
        Public Const dmRemExchnageCashdetail_Firm As Integer = 7
    End Class
    Private NotInheritable Class LDcommTypeFunctionality
        Public Const Find As Integer = 2
    End Class
    Private NotInheritable Class ModuleDeclare
        Public Const lefileuser As String = ""
        Public Shared Function ShowMessage(ByVal pcMsg As String, ByVal pcCaption As String, ByVal poButtons As MessageBoxButtons, ByVal poIcon As MessageBoxIcon, ByVal pFrm As DevExpress.XtraEditors.XtraForm) As DialogResult
            Return ZensatroShowMessage(pcMsg, pcCaption, poButtons, poIcon, pFrm)
        End Function
    End Class
    ' The save: the "NAME=value" fields handed to the procedure that the first argument names.
    Private NotInheritable Class ModuleControl
        Public Shared Function Add_Recordnew(ByVal pcProcName As String, ByVal paFields As ArrayList, ByVal pcConnection As String, ByVal pcProvider As String,
                                             ByVal pcDp As String, ByVal pnCalledFrom As Long) As String
            Return CRFn_Execute_SQL_Queries(pcProcName, paFields, gstrCCMGlobalSchemaName, pcConnection, False, pnCalledFrom)
        End Function
    End Class
    Private NotInheritable Class ctccommfun
        Public Shared Sub FillReportsDropDown(Of CtrlInf_o)(ByVal pForm As Object)
            ControlInfo.AssignControlInfo(Of CtrlInf_o)(pForm)
        End Sub
    End Class
    Private Const TM_CCM_LD_AGENT_DETAIL As String = "SP_LDDEALERMASTER"
    Private Const AgentCode As String = "CUSERACTION=I"
    Private Const Sp As String = "CCATEGORY="
    Private Const SrcCode As String = "CFIRMNUMBER="
    Private Const AD_CCM_AGENT_DETAIL_ID As String = "CFINANCIALYEAR="
    Private Const LBLDEALERCODE As String = "Dealer Code"
    Private Const LBLbranchcode As String = "Branch Code"
    Private Const DEALERNAME As String = "Dealer Name"
    Private Const PIN As String = "NPINCODE="
    Private Const AD_CCM_ADDR_1 As String = "CADDRESS1="
    Private Const AD_CCM_ADDR_2 As String = "CADDRESS2="
    Private Const AD_CCM_ADDR_3 As String = "CADDRESS3="
    Private Const AD_CCM_CITY_CODE As String = "CCITY="
    Private Const AD_CCM_COUNTRY_CODE As String = "CCOUNTRY="
    Private Const AD_CCM_STATE_CODE As String = "CSTATE="
    Private Const AD_CCM_CTCL_CASH As String = "CCTCLCASHCODE="
    Private Const AD_CCM_CTCL_FO As String = "CCTCLFOCODE="
    Private Const AD_CCM_CURR_FO As String = "CCURRFOCODE="
    Private Const AD_CCM_PRODUCT As String = "CPRODUCTS="
    Private Const AD_CCM_CASH_PROVIDER As String = "CEXCHANGECASH="
    Private Const AD_CCM_IS_ACTIVE As String = "NDEFAULTDEALER="
    Private Const AD_CCM_EMAIL As String = "CEMAIL="
    Private Const AD_CCM_IP_ADDRESS As String = "CIPADDRESS="
    Private Const AD_CCM_CATEGORY As String = "NCATEGORY="
    Private Const AD_CCM_MAPPING_CODE As String = "NMAPPINGCODE="
    Private Const AD_CCM_SHARE As String = "NFSHAREPERCENT="
    Private Const AD_CCM_SSHARE As String = "NSSHAREPERCENT="
    Private Const AD_CCM_EMAIL_CC As String = "CEMAILCC="
    Private Const AD_CCM_EMAIL_BCC As String = "CEMAILBCC="
    Private Const AD_CCM_MOBILE As String = "CMOBILE="
    Private Const AD_CCM_IS_INACTIVE As String = "NINACTIVE="
    Private Const ROWINDICATOR As String = "1"
    Private Const CucatDealerPrincipal As String = "U"
    Private Const CuCatDealerExtenal As String = "D"
    Private Const gUsrId As String = "0"
    Private Const gDbConnection As String = "0"
    Private Const gProviderName As String = ""
    Private ReadOnly Property gConnectionString As String
        Get
            Return gcDataString(0)
        End Get
    End Property
    Private ReadOnly Property gDpDetail As String()
        Get
            Return gcDataString
        End Get
    End Property
    Private ReadOnly Property gFinYear As String
        Get
            Return Now.Year.ToString()
        End Get
    End Property
    Private ReadOnly Property gUsrGrp As TORVEDOR.clsconnection
        Get
            Return gstrPartyCode
        End Get
    End Property
    Private ReadOnly Property ucCityStateCountry As LocationTrio
        Get
            Return oNewLocationGroup
        End Get
    End Property

    ' The builders under the names each piece reads them by; then the screen's own start.
    Private Sub InitializeDealerMaster()
        clsldMas = New TORVEDOR.clsLdmasterdetails
        oLdDealerMst = clsldMas
        InitializeMyVariables()
    End Sub
    Private Sub SetOnLoadProperty()
        ResetTimeStamp()
    End Sub
    Private Function ProcessError() As Boolean
        Return CheckVaildate()
    End Function
    Private Function SaveData(ByRef pcResult As String) As Boolean
        Return GetFirmInfo(pcResult)
    End Function
    Private Function getLDDealerMaster(ByVal poConnection As TORVEDOR.clsconnection, ByVal pnMode As Integer, ByVal pcCode As String, ByVal pcFirm As String,
                                       ByVal pcBranch As String, ByVal pcKsinSql As String) As String
        Return oLdDealerMst.getLDDealerMaster(poConnection, pnMode, pcCode, pcFirm, pcBranch, pcKsinSql)
    End Function
    Private Function GetNewSelectedFirms() As String
        Return GetFirmNumber(",")
    End Function
    Private Function SetString(Of T)(ByVal value As Object) As Object
        Return CheckForNull(Of T)(value)
    End Function
    ' The entry is cleared for the firms just chosen, which the firm list keeps.
    Private Sub ClearDealerControls(ByVal poControl As Control)
        Dim loFirms As Object = chkCboEditFirmNo.EditValue
        mnuBarAutomate.moLdcommFunc.LD_ClearControls(Me)
        chkCboEditFirmNo.SetEditValue(loFirms)
    End Sub
    Private Sub LoadProductGrid(ByVal pnMode As LoadMode, ByVal pcCode As String)
        grconProduct.DataSource = Nothing
    End Sub
    Private Sub LoadExchCashGrid(ByVal pnMode As LoadMode, ByVal pcCode As String)
        grconExchCash.DataSource = Nothing
    End Sub
    Private Sub EnableLookUpCategory(ByVal pbEnable As Boolean)
        Cbocategory.Enabled = pbEnable
    End Sub
    Private Sub InitGridView(ByVal grv As DevExpress.XtraGrid.Views.Grid.GridView)
        SetGridViewDefaults(grv)
    End Sub
    Private Sub SetupRecordError(ByVal ex As Exception, ByVal frm As Object)
        CatchOperations(ex, frm)
    End Sub
    Private Sub frmBtnError(ByVal ex As Exception, ByVal frm As Object)
        CatchOperations(ex, frm)
    End Sub
    Private Function CcmMessageBox(ByVal pcMsg As String, ByVal pcCaption As String, ByVal poButtons As MessageBoxButtons, ByVal poIcon As MessageBoxIcon, ByVal pFrm As DevExpress.XtraEditors.XtraForm) As DialogResult
        Return ZensatroShowMessage(pcMsg, pcCaption, poButtons, poIcon, pFrm)
    End Function
End Class
' The instrument master is another program's screen: its pieces read the toolbar, common functions, builders and
' tooltip that the form makes under other names, call its display and firm fills under other names, and their
' handlers carry no Handles clause; its records and firms come from getLdInstrumentMaster and getALLFirmnumber
' (the hidden string table).
Partial Public Class FrmLdInstrumentMaster
    Public ReadOnly Property Menu() As DevExpress.XtraBars.BarButtonItem Implements IMenuDetails.Menu
        Get
            Return frmMenu.mnuInstrumentMaster
        End Get
    End Property

    ' Joins the names the pieces read to the objects the form makes, and the pieces' handlers to their events.
    Private Sub JoinInstrumentPieces()
        mbtooles = ldtoolbar
        l_Tool = ldtoolbar
        cmn = objdepository
        l_ComFunctions = objdepository
        objInstrument = oLdMasterdetails
        ob_RSrcTypemasterDetails = oLdMasterdetails
        objInstrumentMaster = oLdMasterdetails
        cToolTipctr = tooltip
        AddHandler LDBarManger.ItemClick, AddressOf ToolbarMasters_ItemClick
        AddHandler dnFillDisplay.ButtonClick, AddressOf dnFillDisplay_ButtonClick
        AddHandler grVwFirm.FocusedRowChanged, AddressOf grVwFirm_FocusedRowChanged
        AddHandler grVwFirm.RowCellClick, AddressOf grVwFirm_RowCellClick
        AddHandler grVwInstrumentDetails.FocusedRowChanged, AddressOf DGLDInstrument_RowEnter
        AddHandler cTxtInstrumentType.Validating, AddressOf TxtInstrumentType_Validating
    End Sub

    Private Const mode As String = "0"
    Private Const UserName As String = "0"
    Private Const DBName As String = "0"
    Private Const strInstrumentMaster As String = "SP_LDINSTRUMENTMASTER"
    Private Const LDExchangeId As Object = Nothing
    Private strRandomKey As String
    Private ReadOnly Property mstrFirmNumber As TORVEDOR.clsconnection
        Get
            Return gstrPartyCode
        End Get
    End Property
    Private ReadOnly Property mstrConfigPath As String
        Get
            Return gcUserId
        End Get
    End Property
    Private ReadOnly Property mstrUserName As String
        Get
            Return gcUserPass
        End Get
    End Property
    Private ReadOnly Property mstrPassWord As String()
        Get
            Return gcDataString
        End Get
    End Property
    Private ReadOnly Property StrConArr(ByVal pnIndex As Integer) As String
        Get
            Return gcDataString(pnIndex)
        End Get
    End Property

    ' The pieces' display and fills under the names the others call them by.
    Private Sub FillCombo(ByVal pcInstrument As String, ByVal pcActive As String)
        FillDisplay(pcInstrument, pcActive)
    End Sub
    Private Sub DisplayData()
        funInstrumentMasterDisplay()
    End Sub
    Private Sub DisplayData(ByVal pcInstrument As String, ByVal pcActive As String)
        FillDisplay(pcInstrument, pcActive)
    End Sub
    Private Sub FillDisplay()
        funInstrumentMasterDisplay()
    End Sub
    Private Sub dnFillDisplay_SelectChanged(ByVal pcInstrument As String, ByVal pcFirm As String)
        fillFirm(pcInstrument, pcFirm)
    End Sub
    Private Sub FillGridDetails(ByVal pcInstrument As String, ByVal pcFirm As String)
        fillFirm(pcInstrument, pcFirm)
    End Sub
    Private Sub LD_ADD()
        AddInstrumentMaster()
    End Sub
    Private Sub LD_Save()
        SaveEvent()
    End Sub
    Private Sub LD_Cancel()
        CancelEvent()
    End Sub
    Private Sub LD_FillDetails()
        Fillgrid()
    End Sub
    Private Sub LD_Delete()
        Cleargrid()
    End Sub
    Private Sub CreateGridColumnMenus()
        SetGridViewDefaults(grVwInstrumentDetails)
    End Sub
    Private Sub ManageHeader()
        FillFirm()
    End Sub
    Private Sub clearData(ByVal grv As DevExpress.XtraGrid.Views.Grid.GridView, ByVal frm As Object, ByVal pbClear As Boolean, ByVal a As Object, ByVal b As Object,
                          ByVal c As Boolean, ByVal d As Boolean, ByVal e As Boolean)
        grv.GridControl.DataSource = Nothing
    End Sub
    ' The user's right on the menu for the action (generalmodule.Checkrole, by the role's code).
    Private Function AccessRights(ByVal pcAccess As String, ByVal pcMenuName As String) As Boolean
        Return Checkrole(pcMenuName & pcAccess)
    End Function
    Private Sub ManageException(ByVal ex As Exception, ByVal frm As Object)
        CatchOperations(ex, frm)
    End Sub
    Private Function ExecuteCommand(ByVal pcProcName As String, ByVal paFields As ArrayList, ByVal pcUser As String, ByVal pcPassword As String,
                                    ByVal pcDataString As String, ByVal pnCalledFrom As Long) As String
        Return CRFn_Execute_SQL_Queries(pcProcName, paFields, gstrCCMGlobalSchemaName, pcDataString, False, pnCalledFrom)
    End Function

    Private NotInheritable Class GLOBALVAR
        Public Const gstrUserID As String = "0"
        Public Const gstrCenterID As String = ""
        Public Shared ReadOnly Property gstrCompID As TORVEDOR.clsconnection
            Get
                Return gstrPartyCode
            End Get
        End Property
        Public Shared ReadOnly Property gstrUserDomainNR As String()
            Get
                Return gcDataString
            End Get
        End Property
        Public Shared Sub ShowErrorMessage(ByVal ex As Exception, ByVal frm As Object)
            CatchOperations(ex, frm)
        End Sub
    End Class
    Private NotInheritable Class SQLGridView
        Public Shared Function GetAppSrvDataview(ByVal pcSql As String, ByVal poConnection As TORVEDOR.clsconnection, ByVal pcCenter As String, ByVal pcDataString As String,
                                                 ByRef pcError As String, ByVal pcKsinSql As String) As DataTable
            Return GetDataTable(pcSql, gcUserId, gcUserPass, pcDataString, pcError, pcKsinSql)
        End Function
    End Class
    Private NotInheritable Class ObjConfi
        Public Shared Function Fill(ByVal pcSql As String, ByVal pcUser As String, ByVal pcPassword As String, ByVal pcDataString As String,
                                    ByRef pcError As String, ByVal pcKsinSql As String) As DataTable
            Return GetDataTable(pcSql, pcUser, pcPassword, pcDataString, pcError, pcKsinSql)
        End Function
    End Class
    Private NotInheritable Class clsMapByName
        Public Shared Function FillDataTable(ByVal pcSql As String, ByVal pcKsinSql As String, ByVal pcType As String, ByVal pcDataString As String,
                                             ByVal pnCalledFrom As Long, ByVal pcMode As String) As DataTable
            Return GetDataTable(pcSql, pcKsinSql)
        End Function
    End Class
    Private NotInheritable Class Db_Connection
        Public Const CCMCommon As Integer = 0
    End Class
    Private NotInheritable Class NSE_Common
        Public Const Conversion_Type As String = ""
    End Class
    ' The toolbar's buttons: LD_ToolBar names each by its caption, which ToolbarMasters_ItemClick compares.
    Private NotInheritable Class ToolstripNameConstants
        Public Const Add As String = "Add"
        Public Const Edit As String = "Edit"
        Public Const Delete As String = "Delete"
        Public Const Save As String = "Save"
        Public Const Search As String = "Find"
        Public Const [Exit] As String = "Exit"
        Public Const Cancel As String = "Cancel"
        Public Const Print As String = "Print"
        Public Const FillDetails As String = "FillDetails"
        Public Const BrowseBtn As String = "Browse"
        Public Const SearchBtn As String = "Find"
    End Class
    Private NotInheritable Class CommonFields
        Public Const cLDInstrument As String = "INSTRUMENT_TYPES"
        Public Const cLDexpDay As String = "EXPIRY_DAY"
        Public Const cLDmasterflag As String = "CheckVal"
    End Class
    Private NotInheritable Class NSE_Fields
        Public Const FIRM As String = "FIRM_NUMBER"
        Public Const NAME As String = "FIRM_NAME"
    End Class
    Private NotInheritable Class LDConst
        Public Const Master As Integer = 1
        Public Const Browse As Integer = 5
        Public Const cInstrumentMaster As String = "Instrument Master"
    End Class
    Private NotInheritable Class ModeConstants
        Public NotInheritable Class Add
            Public Const AddMode As String = "Add"
        End Class
        Public NotInheritable Class Edit
            Public Const EditMode As String = "Edit"
        End Class
    End Class
    Private NotInheritable Class ErrorConstants
        Public Const InstrumentTypeError As String = "Instrument type should not be empty."
        Public Const DuplicateInstrumentTypeError As String = "Instrument type already exists."
    End Class
    Private NotInheritable Class WarningConstants
        Public Const ClosingPrompt As String = "Do you want to close the Instrument Master?"
    End Class
    Private NotInheritable Class QuestionTitleConstants
        Public Const Question As String = "Instrument Master"
    End Class
    Private NotInheritable Class CommonFile
        Public Const StrCallModeAdd As String = "I"
        Public Const StrCallModeEdit As String = "U"
        Public Const StrCallModeCancel As String = "C"
        Public Const StrCallModeFillGrid As String = "IsDataLoaded"
        Public Const strSearch As String = "Find"
        Public Const strCloseMessage As String = "Do you want to save the changes?"
        Public Const strWindowMsgCaption As String = "Instrument Master"
        Public Const Ld_ParaModName As String = "00"
        Public Const Ld_ParaOption As String = "C="
        Public Const Ld_ParaSpCode As String = "CUSERACTION="
    End Class
End Class


' The automated e-mail master's pieces call their start, client fill and save under other names (StartForm,
' ClientVal, ccm33) and read the builders the form makes (ldMaster) as moMasterDetails; its records and clients
' come from getLDAutomateEmail (the hidden string table).
Partial Public Class FrmLdAutomateEmail
    Private Const mcConType As String = "0"
    Private Const gConType As String = "0"
    Private Const gpc As String = ""
    Private Const mcBlueBottleSplitVal As String = "~"
    Private Const _pcOprType As String = "OPRTYPE"
    Private Const _pcEmail As String = "EMAIL"
    Private Const _pcClientCode As String = "MASTERNO"
    Private Const CcmClassName As String = ""
    Private Const CcmFunctionName As String = ""
    Private ReadOnly Property CcmInterface As String()
        Get
            Return gcDataString
        End Get
    End Property
    Private ReadOnly Property goCCMOperations As TORVEDOR.clsconnection
        Get
            Return gstrPartyCode
        End Get
    End Property
    Private ReadOnly Property gobjNawadb As TORVEDOR.clsconnection
        Get
            Return gstrPartyCode
        End Get
    End Property
    Private ReadOnly Property SysDateTime As String
        Get
            Return IO.Path.Combine(IO.Path.GetTempPath(), Now.ToString("yyyyMMddHHmmss") & ".txt")
        End Get
    End Property
    Private ReadOnly Property mnuRpt As frmMenu
        Get
            Return My.Forms.frmMenu
        End Get
    End Property
    Private NotInheritable Class UserTypeConst
        Public Const Marketing As String = "MK"
        Public Const ITSupervisor As String = "IT"
    End Class
    Private NotInheritable Class FeeProcessingType
        Public Const AddNew As String = "A"
    End Class
    Private Shadows NotInheritable Class ConnectionType
        Public Const OraConnect As String = "D"
    End Class

    Private Sub InitializeForm()
        moMasterDetails = ldMaster
        StartForm()
    End Sub
    Private Function getLDAutomateEmail(ByVal poConnection As TORVEDOR.clsconnection, ByVal pnMode As Integer, ByVal pcCode As String, ByVal pcFirm As String, ByVal pcKsinSql As String) As String
        Return moMasterDetails.getLDAutomateEmail(poConnection, pnMode, pcCode, pcFirm, pcKsinSql)
    End Function
    ' The client's report rows (the builder's query 4, by client code).
    Private Function getClientDT(ByVal pcClientCode As String) As String
        Return getLDAutomateEmail(goCCMOperations, 4, pcClientCode, "", mcConType)
    End Function
    Private Function Bind_LDAutomateEmail(ByVal pcSql As String, ByVal pcKsinSql As String) As DataTable
        Return GetDataTable(pcSql, pcKsinSql)
    End Function
    Private Sub FillGridControl(ByVal pcClientCode As String)
        ClientVal(pcClientCode)
    End Sub
    Private Function ClientCheck() As Boolean
        Return PrimaryValidate()
    End Function
    Private Function CCMNullToStr(Of T)(ByVal value As Object) As Object
        Return CheckForNull(Of T)(value)
    End Function
    Private Sub setBlankFormCtrl(ByVal grv As DevExpress.XtraGrid.Views.Grid.GridView)
        grv.GridControl.DataSource = Nothing
    End Sub
    Private Sub RegisterFormClosing(Of CtrlInf_o)(ByVal pForm As Object)
        ControlInfo.AssignControlInfo(Of CtrlInf_o)(pForm)
    End Sub
    Private Sub logErrorInDb(ByVal ex As Exception, ByVal frm As Object)
        CatchOperations(ex, frm)
    End Sub
    ' The save: the "~NAME%~value" fields handed to the procedure the first argument names.
    Private Function CallRPC(ByVal pcProcName As String, ByVal paFields As ArrayList, ByVal pcClass As String, ByVal pcFunction As String,
                             ByVal pcDataString As String, ByVal pnCalledFrom As Long) As Object
        Return LD_ExecProcedure(pcProcName, paFields, gcUserId, gcUserPass, pcDataString, pnCalledFrom)
    End Function
    ' The grid's rows to an Excel file the user picks.
    Private Sub ccm_SetExcel(ByVal grv As DevExpress.XtraGrid.Views.Grid.GridView, ByVal frm As Form, ByVal pbA As Boolean, ByVal poB As Object, ByVal poC As Object,
                             ByVal pbD As Boolean, ByVal pbE As Boolean, ByVal pbF As Boolean)
        Using loDialog As New SaveFileDialog With {.Filter = "Excel (*.xls)|*.xls"}
            If loDialog.ShowDialog(frm) = DialogResult.OK Then grv.ExportToXls(loDialog.FileName)
        End Using
    End Sub
End Class
' The MVM margin master is another program's screen: its pieces read the toolbar, common functions, builders and
' tooltip that the form makes under other names, and call its fills, display and toolbar jobs under other names; its
' records, firms, exchanges and securities come from getBravaNixsMVMMarginMast and getALLFirmnumber (the hidden
' string table).
Partial Public Class FrmBravaNixsMVMMarginMaster
    ' Joins the names the pieces read to the objects the form makes.
    Private Sub JoinMVMMarginPieces()
        objLDToolBar = cLdtoolBar
        oLDCommon = cLdFunction
        objLdmasterdetails = New clsLdmasterdetails
        DLS = objLdmasterdetails
        ctip = ccToolTip
    End Sub

    ' The builders, with the security-wise look-up CheckValidation asks them for by type.
    Private Class clsLdmasterdetails
        Inherits TORVEDOR.clsLdmasterdetails
        Public Enum GetDataType
            SecurityWise = 5
        End Enum
        Public Overloads Function getBravaNixsMVMMarginMast(ByVal pnType As GetDataType, Optional ByVal pcScripCode As String = "",
                                                            Optional ByVal pcExchange As String = "", Optional ByVal pcFilter As String = "") As DataTable
            Dim lcError As String = ""
            Return LD_DataTable(getBravaNixsMVMMarginMast(gstrPartyCode, pnType, pcScripCode, pcExchange, pcFilter), gcUserId, gcUserPass, gcDataString(0), lcError)
        End Function
    End Class

    Private ReadOnly Property LdDalderiaCmn As TORVEDOR.clsLdmasterdetails
        Get
            Return cBravaNixsMVMMarginDet
        End Get
    End Property
    Private ReadOnly Property moLdToolBar As LDToolBar
        Get
            Return cLdtoolBar
        End Get
    End Property
    Private ReadOnly Property moLDCommonFunction As LDcommonFunctions
        Get
            Return cLdFunction
        End Get
    End Property
    Private ReadOnly Property moCCmtooltip As CCMToolTipCtrl
        Get
            Return ccToolTip
        End Get
    End Property
    Private ReadOnly Property DomainCode As TORVEDOR.clsconnection
        Get
            Return gstrPartyCode
        End Get
    End Property
    Private Const SessionIndex As String = "0"
    Private ReadOnly Property SessionID As String
        Get
            Return gcUserId
        End Get
    End Property
    Private ReadOnly Property ProgramID As String
        Get
            Return gcUserPass
        End Get
    End Property
    Private ReadOnly Property ConnectionIndex As String()
        Get
            Return gcDataString
        End Get
    End Property
    Private flg_firmWiseMargin As String = ""
    Private Const constYes As String = "Y"
    ' The firms of the security list's filter, joined as the items of a quoted list.
    Private Const COMMA_SEP As String = "','"
    Private strFG_Number As String = ""
    Private mCucat As String
    Private dtFirm, dtSecurityType, dtDisplay, dtStartDate As DataTable
    ' Closing from Exit: the form closes once its own flag is set.
    Private WriteOnly Property mbClose As Boolean
        Set(ByVal value As Boolean)
            blnTabCloseFlag = value
        End Set
    End Property
    ' The firm grid's tick and firm name columns.
    Private ReadOnly Property colSelect1 As DevExpress.XtraGrid.Columns.GridColumn
        Get
            Return GridColumn1
        End Get
    End Property
    Private ReadOnly Property colFirmname1 As DevExpress.XtraGrid.Columns.GridColumn
        Get
            Return GridColumn3
        End Get
    End Property

    Private NotInheritable Class Common
        Public NotInheritable Class DataAccess
            Public Shared Function GetDataTable(ByVal pcSql As String, ByVal pcUser As String, ByVal pcPassword As String, ByVal pcDataString As String,
                                                ByRef pcError As String, ByVal pcKsinSql As String) As DataTable
                Return LD_DataTable(pcSql, pcUser, pcPassword, pcDataString, pcError)
            End Function
        End Class
    End Class
    Private NotInheritable Class modGeneral
        Public Shared ReadOnly Property gLoginId As TORVEDOR.clsconnection
            Get
                Return gstrPartyCode
            End Get
        End Property
        Public Const gSessionKey As String = "0"
        Public Const gConnectionString As String = ""
        Public Const gDbUser As String = ""
        Public Shared ReadOnly gDbNames() As String = {""}
        Public Shared Sub ShowError(ByVal ex As Exception, ByVal frm As Object)
            CatchOperations(ex, frm)
        End Sub
        ' The user's right on the menu for the action (generalmodule.Checkrole, by the role's code).
        Public Shared Function CheckRights(ByVal pcMenuName As String, ByVal pcAccess As String) As Boolean
            Return Checkrole(pcMenuName & pcAccess)
        End Function
    End Class
    Private NotInheritable Class CCommon
        Public NotInheritable Class Regional
            Public Shared ReadOnly Property ResourceManager As Global.System.Resources.ResourceManager
                Get
                    Return My.Resources.ResourceManager
                End Get
            End Property
        End Class
        Public Shared Function ShowMsg(ByVal pcMessage As String, Optional ByVal pcCaption As String = "ZENSATRO -MVM Margin Master",
                                       Optional ByVal poButtons As MessageBoxButtons = MessageBoxButtons.OK) As DialogResult
            Return DevExpress.XtraEditors.XtraMessageBox.Show(pcMessage, pcCaption, poButtons)
        End Function
    End Class

    Private Sub GetException(ByVal ex As Exception, ByVal frm As Object)
        CatchOperations(ex, frm)
    End Sub
    Private Function CStrED(ByVal poValue As Object) As String
        Return CStr(poValue)
    End Function
    Private Function _ExecProcedure(ByVal pcName As String, ByVal paParams As ArrayList) As String
        Return LD_ExecProcedure(pcName, paParams, gcUserId, gcUserPass, gcDataString(0), 1)
    End Function

    ' The pieces' fills, display and toolbar jobs under the names the others call them by.
    Private Sub LoadExchangeList()
        BindcmbExchange()
    End Sub
    Private Sub GetExchange()
        BindcmbExchange()
    End Sub
    Private Sub LoadSecurityList()
        getBindSecurityCode()
    End Sub
    Private Sub getSecurityCode()
        getBindSecurityCode()
    End Sub
    Private Sub LoadFirmList()
        getInitialData()
    End Sub
    Private Sub GetAllFirmNumber()
        getInitialData()
    End Sub
    Private Sub ShowData(ByVal grv As DevExpress.XtraGrid.Views.Grid.GridView, ByVal frm As Object, ByVal pbShow As Boolean, ByVal a As Object, ByVal b As Object,
                         ByVal c As Boolean, ByVal d As Boolean, ByVal e As Boolean)
        BindGridAllData()
    End Sub
    Private Sub ShowAllData()
        BindFillDisplay()
    End Sub
    Private Sub RefreshData()
        BindGridAllData()
        BindFillDisplay()
    End Sub
    Private Sub RefreshRecords()
        RefreshData()
    End Sub
    Private Sub FillFirmGrid(ByVal pcExchange As String, ByVal pcSecurity As String, ByVal pcFirm As String)
        BindGetData(pcExchange, pcSecurity, pcFirm)
    End Sub
    Private Sub GetFirmNumberGrid(ByVal pcExchange As String, ByVal pcSecurity As String, ByVal pcFirm As String)
        BindGetData(pcExchange, pcSecurity, pcFirm)
    End Sub
    Private Function IsSecurityCodeRow(ByVal row As DataRow) As Boolean
        Return row("IDM_SECURITY_CODE").ToString() = leSecurityCode.Text
    End Function
    Private Function GetSecurityName(ByVal row As DataRow) As Object
        Return row("IDM_SECURITY_NAME")
    End Function
    Private Sub AddRecord()
        OnAdd()
    End Sub
    Private Sub EditRecord()
        OnEdit()
    End Sub
    Private Sub SaveRecord()
        OnSave()
    End Sub
    Private Sub ViewRecords()
        OnBrowse()
    End Sub
    Private Sub ExportRecords()
        Onexcel()
    End Sub
    Private Sub CloseForm()
        OnClose()
    End Sub
    Private Sub exitform()
        OnClose()
    End Sub
End Class

' The setup accounts toolbar's events (raised by its item click, .5.2), which carry no arguments.
Partial Public Class frmSetupAccounts
    Private Delegate Sub frmSaveEventHandler()
    Private Delegate Sub frmAddEventHandler()
    Private Delegate Sub frmEditEventHandler()
    Private Delegate Sub frmDeleteEventHandler()
    Private Delegate Sub frmExitEventHandler()
    Private Delegate Sub frmSearchEventHandler()
    Private Delegate Sub frmBrowseEventHandler()
End Class
