Option Compare Text

' The ISIN master is another program's screen: its pieces (.2, .3, .4) read the builders, toolbar, common functions
' and tooltip the form makes under other names, call globals, messages and routines of their programs that no file
' holds, and their handlers carry no Handles clause. Here those names hand on to this program's own: the query
' builder's getLdISINMaster and getALLFirmnumber (its ISIN queries are the hidden string table's), GetDataTable,
' LD_ExecProcedure, CatchOperations, FrmSpreadSheet and the pieces' own routines.
Partial Public Class FrmLDISINMaster
    ' Joins the names the pieces read to the objects the form makes, and the pieces' handlers to their events.
    Private Sub JoinISINPieces()
        oLdmaster = objLdmasterdetails
        clsLdISINmasterdetails = objLdmasterdetails
        ObjclsLDSIN = objLdmasterdetails
        LDToolBarclass = objToolBar
        cmnFunctions = objLDcommonFunctions
        mOBJLDcommonFunctions = objLDcommonFunctions
        toollip = objCcmTooltipCtrl
        myToolTip = objCcmTooltipCtrl
        mdtCheckList = objDT_ISINMaster
        AddHandler Me.Load, AddressOf FrmLDISINMaster_Load
        AddHandler Me.KeyDown, AddressOf FrmLDISIN_KeyDown
        AddHandler Me.FormClosing, AddressOf FrmLDISINMaster_FormClosing
        AddHandler LDBarManager.ItemClick, AddressOf tlbISINMaster_ItemClick
        AddHandler dnFillDisplay.ButtonClick, AddressOf dnFillDisplay_ButtonClick
        AddHandler grVwFirm.FocusedRowChanged, AddressOf grVwFirm_FocusedRowChanged
        AddHandler grVwISINMaster.FocusedRowChanged, AddressOf grVwISINMaster_FocusedRowChanged
        AddHandler cTxtSecurityCode.Validating, AddressOf SecurityCode_Validating
        AddHandler cTxtISINCode.Validating, AddressOf ISINCODE_Validating
        AddHandler CmbFirmNumber.Validating, AddressOf CmbFirmNumber_Validating
        AddHandler CmbFirmNumber.KeyDown, AddressOf CmbFirmNumber_KeyDown
    End Sub

    ' The toolbar the dispatch of tlbISINMaster_ItemClick names, the firms, the ISIN list and the first record.
    Private Sub FrmLDISINMaster_Load(ByVal sender As Object, ByVal e As EventArgs)
        Try
            Dim laItems As New ArrayList From {cNewFlg, cEdit, cSave, cView, cReport, cRefresh, cClose}
            objToolBar.LD_ToolBar(Me, LDBarManager, Bar1, laItems)
            RefreshDisplay()
        Catch ex As Exception
            WriteToErrorLogFile(ex, Me)
        End Try
    End Sub

    ' The form closes only through its toolbar's Close, which sets ActionF12 (as the other L&D masters close only through
    ' their Exit).
    Private Sub FrmLDISINMaster_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs)
        If Not ActionF12 Then e.Cancel = True
    End Sub

    ' The toolbar's actions, under the names the dispatch calls them by.
    Private Sub ResetDisplayModeNew()
        Userchoice = Const_AddMode
        mode = Const_Add
        AddNewRecord()
    End Sub
    Private Sub ResetDisplayModeEdit()
        Userchoice = Const_Edit
        mode = Const_Edit
        EditRecord()
    End Sub
    Private Sub ResetDisplayModeView()
        CommonSearch()
    End Sub
    Private Sub ResetDisplayModeDelete()
    End Sub
    Private Sub validation()
        AddToNewISIN()
    End Sub
    Private Sub ViewReportFromTool()
        ExportGrid()
    End Sub
    Private Sub RefreshDisplay()
        BindCmbData()
        getISINmasterData()
        GetdataLoadtoCmb()
        mode = Const_View
        objLDcommonFunctions.LD_EnableChange(Me, False)
    End Sub
    Private Sub CloseForm()
        exitWindow()
    End Sub
    Private Sub ShowISINHelp()
        SpecialSearch()
    End Sub
    Private Sub LoadFirmGrid()
        FillFirmDetails("")
    End Sub

    ' A record and its firms, by its ISIN (the builder's queries 3 and 5).
    Private Sub fillEdit(ByVal pcISIN As String, ByVal pcFirm As String)
        FillISINDetails(pcISIN)
    End Sub
    Private Sub bindtoCmb(ByVal pcISIN As String, ByVal pcFirm As String)
        FillFirmDetails(pcISIN, pcFirm)
    End Sub
    Private Sub ShowValueInControls(ByVal pcISIN As String, ByVal pcFirm As String)
        FillISINDetails(pcISIN)
    End Sub
    Private Sub EnabledControls(ByVal pcISIN As String, ByVal pcFirm As String)
        FillFirmDetails(pcISIN, pcFirm)
    End Sub
    Private Sub sourceMasterGroup()
        getISINmasterData()
    End Sub
    Private Sub fillgroupmaster()
        GetdataLoadtoCmb()
    End Sub
    ' The ISIN's rows (the builder's query 2) into mdtCheckList; the save goes on whether or not it holds one.
    Private Function FunCheckDuplicate(ByVal pcColumn As String, ByVal pcGroup As String) As Boolean
        Dim lcError As String = ""
        mdtCheckList = GetDataTable(ObjclsLDSIN.getLdISINMaster(GlobalCRUDRead, 2, "", cTxtISINCode.Text, "", GlobalDbType), GlobalGetConStrCCM, GlobalGetConStrLD, GlobalConStrings(0), lcError, GlobalDbType)
        MdtISINInfo = mdtCheckList
        Return True
    End Function
    ' The save: the values of the "NAME=value" fields handed to the table's procedure (ZENSATRO.SP_<table>) by position,
    ' as the employer master's procedure caller sends them; its reply comes back as is.
    Private Function SaveToDatabase(ByVal pcTable As String, ByVal paFields As ArrayList, ByVal pcUser As String, ByVal pcPassword As String,
                                    ByVal pcDataString As String, ByVal pnCalledFrom As Long) As String
        Dim laParams As New ArrayList From {"oresult¥O¥C¥"}
        For lnIndex As Integer = 0 To paFields.Count - 1
            Dim lcField As String = CStr(paFields(lnIndex))
            laParams.Add("ip" & (lnIndex + 1) & "¥I¥C¥" & lcField.Substring(lcField.IndexOf("=") + 1))
        Next
        Return CStr(LD_ExecProcedure("ZENSATRO.SP_" & pcTable, laParams, pcUser, pcPassword, pcDataString, pnCalledFrom))
    End Function

    Private Sub WriteToErrorLogFile(ByVal ex As Exception, ByVal frm As Object)
        CatchOperations(ex, frm)
    End Sub
    Private Sub ManageException(ByVal ex As Exception, ByVal frm As Object)
        CatchOperations(ex, frm)
    End Sub
    ' The builder's query run, its rows as a table.
    Private Function ConvertStringToDatatable(ByVal pcSql As String, ByVal pcColSep As String, ByVal pcRowSep As String, ByVal pcDataString As String,
                                              ByRef pcError As String, ByVal pcKsinSql As String) As DataTable
        Return GetDataTable(pcSql, gcUserId, gcUserPass, pcDataString, pcError, pcKsinSql)
    End Function
    Private Sub AutoFilterRowGridView(ByVal grv As DevExpress.XtraGrid.Views.Grid.GridView)
        grv.OptionsView.ShowAutoFilterRow = True
    End Sub

    ' The builders' connection, user, password, data string and query flag under the pieces' names.
    Private ReadOnly Property CCMUserLevel As TORVEDOR.clsconnection
        Get
            Return gstrPartyCode
        End Get
    End Property
    Private ReadOnly Property GlobalCRUDRead As TORVEDOR.clsconnection
        Get
            Return gstrPartyCode
        End Get
    End Property
    Private Const CCMPassword As String = "0"
    Private Const GlobalDbType As String = "0"
    Private Const Const_DBType_CCM As String = "oracle"
    Private ReadOnly Property GlobalGetConStrCCM As String
        Get
            Return gcUserId
        End Get
    End Property
    Private ReadOnly Property GlobalGetConStrLD As String
        Get
            Return gcUserPass
        End Get
    End Property
    Private ReadOnly Property GlobalConStrings As String()
        Get
            Return gcDataString
        End Get
    End Property
    Private ReadOnly Property ID_LdApplication As String()
        Get
            Return gcDataString
        End Get
    End Property
    Private Const COLSEPARATORBYT As String = "|"
    Private Const ROWSEPARATORBYT As String = "~"

    Private NotInheritable Class modGlobal
        Public Const gstrDBType As String = "0"
        Public Shared ReadOnly Property gstrUserCode As TORVEDOR.clsconnection
            Get
                Return gstrPartyCode
            End Get
        End Property
        Public Shared ReadOnly Property gstrConnectionString As String
            Get
                Return gcUserId
            End Get
        End Property
        Public Shared ReadOnly Property gstrDataSource As String
            Get
                Return gcUserPass
            End Get
        End Property
        Public Shared ReadOnly Property garrServerNames As String()
            Get
                Return gcDataString
            End Get
        End Property
        Public Shared Sub LD_ShowError(ByVal ex As Exception, ByVal frm As Object)
            CatchOperations(ex, frm)
        End Sub
        ' The pieces' confirmation, answered Yes or No.
        Public Shared Function LD_ConfirmMessage(ByVal pcMessage As String, ByVal pcTitle As String) As Boolean
            Return ZensatroShowMessage(pcMessage, pcTitle, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes
        End Function
    End Class
    Private NotInheritable Class modDataAccess
        Public Shared Function LD_GetDataTable(ByVal pcSql As String, ByVal pcUser As String, ByVal pcPassword As String, ByVal pcDataString As String,
                                               ByRef pcError As String, ByVal pcKsinSql As String) As DataTable
            Return GetDataTable(pcSql, pcUser, pcPassword, pcDataString, pcError, pcKsinSql)
        End Function
    End Class
    Private NotInheritable Class modGridFunctions
        Public Shared Sub LD_ExportGrid(ByVal grv As DevExpress.XtraGrid.Views.Grid.GridView, ByVal frm As DevExpress.XtraEditors.XtraForm, ByVal pbCompanyHeader As Boolean, ByVal poFileName As Object,
                                        ByVal poFormName As Object, ByVal pbExportToPdf As Boolean, ByVal pbChangeCaption As Boolean, ByVal pbHideExport As Boolean)
            FrmSpreadSheet.ShowDocument(grv, frm, pbCompanyHeader, poFileName, poFormName, pbExportToPdf, pbChangeCaption, pbHideExport)
        End Sub
    End Class

    ' The toolbar's buttons: LD_ToolBar names each by its caption, which tlbISINMaster_ItemClick compares.
    Private Const cNewFlg As String = "New"
    Private Const cSave As String = "Save"
    Private Const cEdit As String = "Edit"
    Private Const cView As String = "View"
    Private Const cDelete As String = "Delete"
    Private Const cReport As String = "Report"
    Private Const cRefresh As String = "Refresh"
    Private Const cClose As String = "Close"
    ' The firm list's columns (getALLFirmnumber) and the firm grid's check column.
    Private Const cFIRMNUMBER As String = "ACPRCODE"
    Private Const cFirmName As String = "ACPRNAME"
    Private Const cIsSel As String = "Select"
    Private Const Const_Col_Selection As String = "Select"
    Private Const Const_Col_Select_FirmNumber As String = "ACPRCODE"
    Private Const Const_COL_ID As String = "ISINCODE"
    Private Const Const_ColumnName As String = "ISINCODE"
    Private Const Const_GroupCode As String = ""
    ' The firms as an IN list: "a, b" becomes 'a','b'.
    Private Const gCmbString As String = "'{0}'"
    Private Const gSingleQuot As String = ", "
    Private Const gSingleNotQuot As String = "','"
    Private Const cPipe As String = "|"
    Private Const Const_Colon As String = "~"
    Private Const Const_Comma As String = ", "
    Private Const Const_SegmentInClause As String = "'{0}'"
    Private Const Const_SearchDelimiter As String = "|"
    Private Const Const_AsText As String = ""
    ' The modes.
    Private Const Const_Add As String = "A"
    Private Const Const_AddMode As String = "A"
    Private Const Const_Edit As String = "E"
    Private Const Const_Update As String = "U"
    Private Const Const_View As String = "V"
    ' The save's table and its fields, each "NAME=value".
    Private Const Const_Table_Name As String = "LDISINMASTER"
    Private Const Const_CruedSelectStmt As String = "OPRTYPE=I"
    Private Const Const_FirmNumber As String = "FIRMNUMBER="
    Private Const Const_StrMode As String = "MODE="
    Private Const Const_StrSecurityCode As String = "SECURITYCODE="
    Private Const Const_StrISINCode As String = "ISINCODE="
    Private Const Const_StrIsinType As String = "ISINTYPE="
    Private Const Const_StrIsinDescription As String = "ISINDESCRIPTION="
    Private Const Const_DefaultISIN As String = "DEFAULTISIN="
    Private Const Const_InstrumentType As String = "INSTRUMENTTYPE="
    Private Const Const_AppChar_Y As String = "Y"
    Private Const Const_AppChar_N As String = "N"
    ' A procedure's reply on success starts with "99".
    Private Const Const_AppDesignChar_DB As String = "99"
    Private Const CONST_ModuleSecurityMaster As String = "Save"
    ' The screen's messages.
    Private Const Const_ApplicationName As String = "ISIN Master"
    Private Const cRequired As String = "This field is required."
    Private Const cDuplicate As String = "This ISIN code already exists."
    Private Const cSecuritycode As String = "The security code is not found for the selected firms."
    Private Const cError As String = "ISIN Master"
    Private Const Const_CommMsg12 As String = "This ISIN already exists. Do you want to add it?"
    Private Const Const_CommMsg13 As String = "Select the firms to update."
    Private Const Const_CommMsg14 As String = "Do you want to save the changes?"
    Private Const Const_CommMsg16 As String = "The security code is not found for the selected firms."
    Private Const Const_CommMsg17 As String = "ISIN Master"
    Private Const Const_CommMsg34 As String = "Do you want to close the ISIN Master?"
    Private Const Const_CommMsg107 As String = "Select a firm."
    Private Const Const_CommMsg108 As String = "Enter the security name."
    Private Const Const_CommMsg109 As String = "Enter the ISIN type."
    Private Const Const_CommMsg110 As String = "Enter the security code."
    Private Const Const_CommMsg187 As String = "ISIN Search"
    Private Const Const_CommMsg188 As String = "SECURITYCODE,ISINCODE"
    Private Const Const_CommMsg189 As String = "Security Code,ISIN Code"
    Private Const Const_CommMsg_SpecialSecurityMaster As String = "Security Master"
End Class
