Option Compare Text

' Members that FrmFatcaModification's pieces (FATCA Details Modification) call and no file declares: each with
' only what its callers use. The pieces were written in other programs; the names of their session, connections,
' readers, error handlers and settings hand on to this program's own (the signed-in login, gstrPartyCode for the
' TORVEDOR builders, LD_DataTable, LD_ExecProcedure, CatchOperations, Checkrole, Branchfilter).
Partial Public Class FrmFatcaModification
    ' The screen's events carry no values: their handlers and RaiseEvent calls take no arguments.
    Public Delegate Sub FillDetailsEventHandler()
    Public Delegate Sub ClearDetailsEventHandler()
    Public Delegate Sub SaveDetailsEventHandler()
    Public Delegate Sub ValidateDetailsEventHandler()
    Public Delegate Sub LoadDetailsEventHandler()
    Public Delegate Sub TransmitDetailsEventHandler()
    Public Delegate Sub FunSaveEventHandler()
    Public Delegate Sub FunOkEventHandler()
    Public Delegate Sub FunNextEventHandler()
    Public Delegate Sub FunCancelEventHandler()
    Public Delegate Sub FunPreviousEventHandler()
    Private Delegate Sub SendEnableForReject()
    Private Delegate Sub SendEnableForAuthorise()
    Private Delegate Sub sendDisableModified()
    Private Delegate Sub SendDisableForModified()
    Private Delegate Sub SendDisableForTransmit()
    Private Delegate Sub SendDisableForTransmitAll()
    Private Event FunSearch()
    Private Event FunBrowse()
    Private Event SaveClicked()
    Private Event ExitClicked()
    Private Event cd4517a72573d2860fcd0b1fa92f1d3de()

    ''' <summary>The client master the constructor makes, for the code that reads it later.</summary>
    Private NotInheritable Class GlobalModule
        Friend Shared objFrmClientMaster As FrmClientMaster_New
    End Class

    ' Every reader of the pieces runs its SQL on the signed-in connection; their connection, key and mode arguments
    ' name this program's login. The builders' last argument (gcksinsql) is never "Y": their SQL stays plain.
    Private Shared Function FatcaTable(ByVal pcSql As String, Optional ByRef pcError As String = "") As DataTable
        Return LD_DataTable(pcSql, gcUserId, gcUserPass, gcDataString(0), pcError)
    End Function
    Private Shared ReadOnly Property gblIntConnection As TORVEDOR.clsconnection
        Get
            Return gstrPartyCode
        End Get
    End Property
    Private Shared ReadOnly Property GblCountryCode As TORVEDOR.clsconnection
        Get
            Return gstrPartyCode
        End Get
    End Property
    Private PbAppId As Object = gstrPartyCode
    Private ReadOnly fasMaster As New TORVEDOR.clsModification
    Private Const gstrConString As String = ""
    Private Const CL_Token As String = ""
    Private Const GblLanguage As String = ""
    Private Const GblLangAllCountry As String = ""
    Private Const GblLangDefault As String = ""
    Private ReadOnly GblCountryCodes As String() = {""}
    Private ReadOnly Property PbFinYear As String
        Get
            Return gcFinancialyear
        End Get
    End Property
    Private ReadOnly Property CL_Encrypt_Key As String
        Get
            Return gcUserId
        End Get
    End Property
    Private ReadOnly Property gIm_Region_Code As String
        Get
            Return gcUserPass
        End Get
    End Property
    Private ReadOnly Property CL_CommMode As String()
        Get
            Return gcDataString
        End Get
    End Property
    Private ReadOnly Property PbConn As String
        Get
            Return gcUserId
        End Get
    End Property
    Private ReadOnly Property gblDbParamDC As String
        Get
            Return gcUserPass
        End Get
    End Property
    Private ReadOnly Property gblDbParamV As String()
        Get
            Return gcDataString
        End Get
    End Property
    Private NotInheritable Class cl_Constant
        Friend Shared ReadOnly Property Fetch_Case_Mark As TORVEDOR.clsconnection
            Get
                Return gstrPartyCode
            End Get
        End Property
    End Class
    Private NotInheritable Class userInfo
        Friend Shared ReadOnly Property unitNo As TORVEDOR.clsconnection
            Get
                Return gstrPartyCode
            End Get
        End Property
        Friend Const companyNo As String = ""
        Friend Shared ReadOnly Property appPath As String
            Get
                Return gcUserId
            End Get
        End Property
        Friend Shared ReadOnly Property userID As String
            Get
                Return gcUserPass
            End Get
        End Property
        Friend Shared ReadOnly Property userGroup As String()
            Get
                Return gcDataString
            End Get
        End Property
    End Class

    ' The navigator's list: the page asked for.
    Private Enum gblSearchExactPageIndicator
        FirstPage = 1
    End Enum
    Private Const gintMachineLicenseID As Integer = 0
    Private Const PbBranchId As String = ""
    Private Function gblFuncClientAccessType(ByVal pcModule As String, ByVal pcLevel As String) As String
        Return Branchfilter("TBLCLMAST.Ccommonbranchcode", "CCOMMONBRANCHCODE")
    End Function
    Private Function LD_GetLinkCondition(ByVal pcField As String, ByVal pcValue As String) As String
        Return Branchfilter("TBLCLMAST.Ccommonbranchcode", "CCOMMONBRANCHCODE")
    End Function
    Private Const gintMaxRecord As Integer = 0
    Private Const gintMultiplier As Integer = 0
    Private ReadOnly garrSearchCriteria As String() = {""}
    Private Const gReader_Cl_Unique As String = ""
    Private PbCommonSearchString As String = ""
    ' The user's access levels by slot (16: PAN-wise modify); this program gives the screen none of them.
    Private ReadOnly garrMenuAccess As String() = New String(16) {}
    ' The other program's menu bookkeeping; frmMenu keeps its items itself.
    Private Sub gblFuncAllocateMenuID()
    End Sub

    Private Function GetFormattedDate(ByVal pcDate As String, ByVal pcFormat As String) As String
        If Not IsDate(pcDate) Then Return ""
        Return Format(CDate(pcDate), pcFormat)
    End Function

    Private Function gdsDataSet(ByVal pcSql As String, ByVal pnMax As Integer, ByVal pnMultiplier As Integer, ByVal pcCriteria As String, ByRef pcError As String, ByVal pcConString As String) As DataTable
        Return FatcaTable(pcSql, pcError)
    End Function
    Private Function XmlToDatatable(ByVal pcSql As String, ByVal pcPath As String, ByVal pcUser As String, ByVal pcGroup As String, ByRef pcError As String, ByVal pcCompany As String) As DataTable
        Return FatcaTable(pcSql, pcError)
    End Function
    Private Function LD_CreateDataTable(ByVal pcSql As String, ByVal pcConn As String, ByVal pcParam As String, ByVal pcDataString As String, ByRef pcError As String, ByVal pcYear As String) As DataTable
        Return FatcaTable(pcSql, pcError)
    End Function
    Private NotInheritable Class oCommonFeature
        Friend Shared Function GetLookUpList(ByVal pcSql As String, ByVal pcA As String, ByVal pcB As String, ByVal pcC As String, ByRef pcError As String, ByVal pcLanguage As String) As DataTable
            Return FatcaTable(pcSql, pcError)
        End Function
    End Class
    ' The identity-proof list's columns: the builder's entity code (case 3) is both shown and kept.
    Private Const LangCode As String = "ENTITYCODE"
    Private Const LangDescri As String = "Entity Code"
    Private Const LangSubCode As String = "ENTITYCODE"

    Private Const gFlagYesChar As String = "Y"
    Private Const DATA_SEPERATOR As String = "|"
    Private out1 As String = ""
    Private tDateRun As String = ""
    Private Rpath As String = ""
    Private ReadOnly Property FILE_PATH_FATCA As String
        Get
            Return gcOutputfolder
        End Get
    End Property

    ' The transmit's rights: the screen's own role, as its menu item checks it.
    Private Const ExecuteFunction As String = "FATCADETAILUPDATION"
    Private Const ExecuteFunctionSetApproved As String = ""
    Private Function CheckFunctionApproved(ByVal pcOperation As String, ByVal pcFunction As String) As Boolean
        Return Checkrole(pcFunction)
    End Function
    Private Const wFW As String = ""
    Private Const Addmode As String = "A"

    Private Sub gblFuncPME(ByVal ex As Exception, ByVal frm As Object)
        CatchOperations(ex, frm)
    End Sub
    Private Sub LW_FatalErrors(ByVal ex As Exception, ByVal frm As Object)
        CatchOperations(ex, frm)
    End Sub
    Private Sub SetError(ByVal ex As Exception, ByVal frm As Object)
        CatchOperations(ex, frm)
    End Sub
    Private Sub ShowMsgERR(ByVal ex As Exception, ByVal frm As Object)
        CatchOperations(ex, frm)
    End Sub
    Private NotInheritable Class DXcommon
        Friend Shared Sub ShowExceptionMessage(ByVal ex As Exception, ByVal frm As Object)
            CatchOperations(ex, frm)
        End Sub
    End Class

    ''' <summary>The save and transmit pieces' session and helpers under the other program's names.</summary>
    Private NotInheritable Class dfModule
        Friend Shared ReadOnly Property gcCompanyCode As TORVEDOR.clsconnection
            Get
                Return gstrPartyCode
            End Get
        End Property
        Friend Const gcDataSource As String = ""
        Friend Shared ReadOnly Property gcHostName As String
            Get
                Return Environment.MachineName
            End Get
        End Property
        Friend Shared ReadOnly Property gcServerName As String
            Get
                Return gcUserId
            End Get
        End Property
        Friend Shared ReadOnly Property gcUserName As String
            Get
                Return gcUserPass
            End Get
        End Property
        Friend Shared ReadOnly Property garrLoginInfo As String()
            Get
                Return gcDataString
            End Get
        End Property
        Friend Shared ReadOnly Property gcExportPath As String
            Get
                Return gcOutputfolder
            End Get
        End Property
        Friend Shared ReadOnly garrUserRights As String() = New String(16) {}
        Friend Shared Function GetDataTable(ByVal pcSql As String, ByVal pcDataSource As String) As DataTable
            Return FatcaTable(pcSql)
        End Function
        Friend Shared Function CheckFileExists(ByVal pcPath As String, ByVal pcFile As String) As Boolean
            Return IO.File.Exists(pcPath & pcFile)
        End Function
        Friend Shared Sub HandleError(ByVal ex As Exception, ByVal frm As Object)
            CatchOperations(ex, frm)
        End Sub
    End Class
    Private NotInheritable Class dbModule
        Friend Shared Function FetchData(ByVal pcSql As String, ByVal pcServer As String, ByVal pcUser As String, ByVal pcLogin As String, ByRef pcError As String, ByVal pcDataSource As String) As DataTable
            Return FatcaTable(pcSql, pcError)
        End Function
        ''' <summary>Runs the operation the list names first as a procedure: its result, then each "key~value" as an
        ''' input of that name.</summary>
        Friend Shared Function CallService(ByVal pcUrl As String, ByVal paList As ArrayList, ByVal pcUser As String, ByVal pcPassword As String, ByVal pcDataString As String, ByVal pnCalledFrom As Integer) As String
            Dim laParams As New ArrayList From {"oresult¥O¥C¥"}
            For i = 1 To paList.Count - 1
                Dim laPair As String() = Split(CStr(paList(i)) & "~", "~", 2)
                laParams.Add(laPair(0) & "¥I¥C¥" & laPair(1).Substring(0, laPair(1).Length - 1))
            Next
            Return CStr(LD_ExecProcedure(CStr(paList(0)), laParams, pcUser, pcPassword, pcDataString, pnCalledFrom))
        End Function
    End Class

    ''' <summary>Shows one FATCA record by its key: the account (FillMaRKDetail), then its FATCA details.</summary>
    Private Sub DisplayRecord(ByVal pcKey As String)
        FillMaRKDetail(pcKey)
        FillFatcaModification(pcKey)
    End Sub
    ''' <summary>Shows the record at the navigator's position, as its buttons do.</summary>
    Private Sub DnFillDisplay_PositionChanged()
        If dttable Is Nothing Then Exit Sub
        If DnFillDisplay.Position >= 0 And DnFillDisplay.Position <= dttable.Rows.Count - 1 Then
            DisplayRecord(dttable.Rows(DnFillDisplay.Position)(0).ToString())
        End If
    End Sub
End Class

' The detail control's lists that the FATCA record's load fills before setting their values: the non-account
' holder subtypes by holder type ("F" takes the first) and the FCP subtype list. No file of this program holds
' their SQL or lists, so each leaves its editor's list empty.
Partial Public Class UsrFATCADet
    Friend Sub FillFatcaNonNonACCHOLDERTYPE()
    End Sub
    Friend Sub FillFatcaNonACCHOLDERTYPE()
    End Sub
    Friend Sub FillFatcaFCPSubtype()
    End Sub
End Class
