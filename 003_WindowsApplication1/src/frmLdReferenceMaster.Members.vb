Option Compare Text

' The reference master (frmLdReferenceMaster) is another program's screen: its pieces call the master look-up and
' reference builders, connections, data calls, messages and error handlers of their programs under names no file
' holds. Here those names hand on to this program's own: TORVEDOR's clsMasterLookup, clsLdmasterdetails and
' clsClientMaster (the designer's instances; their queries are the hidden string table's), the builders' connection
' gstrPartyCode, GetDataTable, CatchOperations, ShowMessageBox and the screen's LocationTrio.
Partial Public Class frmLdReferenceMaster

    ' The form's settings: the builders the pieces read under their names, and the help texts of LDReferenceMaster.
    Private Sub ApplyFormSettings()
        objclsdetails = mObjLDMasterdetails
        clsMstLookup = mobjMasterlookup
        obj = mobjMasterlookup
        oMaster = mobjMasterlookup
        objclsMasterLookup = mobjMasterlookup
        clsmaster = mobjMasterlookup
        gclsClsMasterLookup = mobjMasterlookup
        gclsclsLdmasterdetails = mObjLDMasterdetails
    End Sub
    Private Sub LoadNewBlock()
        frmLdReferenceMaster_Load()
        ControlInfo.AssignControlInfo(Of LDReferenceMaster)(Me)
    End Sub
    Private Sub SetDisplayNameField(Of CtrlInf_o)(ByVal pForm As Object)
        ControlInfo.AssignControlInfo(Of CtrlInf_o)(pForm)
    End Sub

    ' The builders' connection and their last argument (gcksinsql) under the pieces' names.
    Private ReadOnly Property LDConnection As TORVEDOR.clsconnection
        Get
            Return gstrPartyCode
        End Get
    End Property
    Private ReadOnly Property SearchApproved As TORVEDOR.clsconnection
        Get
            Return gstrPartyCode
        End Get
    End Property
    Private ReadOnly Property pcDatabase As TORVEDOR.clsconnection
        Get
            Return gstrPartyCode
        End Get
    End Property
    Private ReadOnly Property gblFinYear As TORVEDOR.clsconnection
        Get
            Return gstrPartyCode
        End Get
    End Property
    Private ReadOnly Property gs_LanguageId As TORVEDOR.clsconnection
        Get
            Return gstrPartyCode
        End Get
    End Property
    Private Const Session As String = "0"
    Private Const LDSession As String = "0"
    Private Const pcCCMConnType As String = "0"
    Private Const gblPATH As String = "0"
    Private Const gs_Type As String = "0"
    Private NotInheritable Class gv
        Public Const FormCode As String = ""
        Public Shared ReadOnly Property OrgCode As TORVEDOR.clsconnection
            Get
                Return gstrPartyCode
            End Get
        End Property
        Public Const UserId As String = "0"
        Public Const errPath As String = ""
        Public Const errLogpath As String = ""
        Public Shared ReadOnly ConnString As String() = {""}
        Public Shared Sub CatchErr(ByVal ex As Exception, ByVal frm As Object)
            CatchOperations(ex, frm)
        End Sub
    End Class
    Private NotInheritable Class commonVariables
        Public Shared ReadOnly Property LoggedInBranchCode As TORVEDOR.clsconnection
            Get
                Return gstrPartyCode
            End Get
        End Property
        Public Const Server As String = "0"
        Public Const ConnInServer As String = ""
        Public Const trn As String = ""
        Public Shared ReadOnly cnt As String() = {""}
        ' The client the screen masks identity numbers for (none here).
        Public Shared ReadOnly ClientDetails As String() = New String(16) {}
        Public Shared Function GetDBData(ByVal pcSql As String, ByVal pcKsinSql As String) As DataTable
            Return GetDataTable(pcSql, pcKsinSql)
        End Function
        Public Shared Sub SendErrorToText(ByVal ex As Exception, ByVal frm As Object)
            CatchOperations(ex, frm)
        End Sub
    End Class
    Private NotInheritable Class CCMCommon
        Public NotInheritable Class CCMCommonUT
            Public Shared ReadOnly Property gCompCode As TORVEDOR.clsconnection
                Get
                    Return gstrPartyCode
                End Get
            End Property
            Public Const gUserCode As String = "0"
            Public Const gColumnType As String = ""
            Public Const gColumnFormat As String = ""
            Public Shared ReadOnly gColumnFlags As String() = {""}
            Public Shared Sub ShowError(ByVal ex As Exception, ByVal frm As Object)
                CatchOperations(ex, frm)
            End Sub
        End Class
    End Class

    ' The reference query of the builder the designer makes.
    Private Function getLDReferenceMaster(ByVal poConnection As TORVEDOR.clsconnection, ByVal pnAngle As Integer, ByVal pcCode As String,
                                          ByVal pcFirm As String, ByVal pcKsinSql As String) As String
        Return mObjLDMasterdetails.getLDReferenceMaster(poConnection, pnAngle, pcCode, pcFirm, pcKsinSql)
    End Function
    Private Function getDesignation(ByVal poConnection As TORVEDOR.clsconnection, ByVal pnAngle As Integer, ByVal pcKsinSql As String) As String
        Return mobjMasterlookup.getDesignation(poConnection, pnAngle, pcKsinSql)
    End Function
    Private ReadOnly Property objDBSqlLdSchil As TORVEDOR.clsMasterLookup
        Get
            Return mobjMasterlookup
        End Get
    End Property
    Private ReadOnly Property objDBSqlValidation As TORVEDOR.clsClientMaster
        Get
            Return mobjclientmaster
        End Get
    End Property

    ' A builder's query run, its rows as a table, under each piece's name for it.
    Private NotInheritable Class DataCalls
        Public Shared Function GetDataTable(ByVal pcSql As String, ByVal a As Object, ByVal b As Object, ByVal c As Object, ByVal d As Object, ByVal pcKsinSql As String) As DataTable
            Return generalmodule.GetDataTable(pcSql, pcKsinSql)
        End Function
        Public Shared Function ConvertCaseInsensitive(ByVal pcSql As String, ByVal a As Object, ByVal b As Object, ByVal c As Object, ByRef pcMessage As String, ByVal pcKsinSql As String) As DataTable
            Return generalmodule.GetDataTable(pcSql, pcKsinSql)
        End Function
        Public Shared Function LoadLookUpMessages(ByVal pcSql As String, ByVal a As Object, ByVal b As Object, ByVal c As Object, ByRef pcMessage As String, ByVal pcKsinSql As String) As DataTable
            Return generalmodule.GetDataTable(pcSql, pcKsinSql)
        End Function
        Public Shared Function XmlToDataSet(ByVal pcSql As String, ByVal a As Object, ByVal b As Object, ByVal c As Object, ByRef pcCode As String, ByVal pcKsinSql As String) As DataTable
            Return generalmodule.GetDataTable(pcSql, pcKsinSql)
        End Function
        Public Shared Sub ShowError(ByVal ex As Exception, ByVal frm As Object)
            CatchOperations(ex, frm)
        End Sub
    End Class
    Private NotInheritable Class DBAccess
        Public Shared Function GetDataTable(ByVal pcSql As String, ByVal a As Object, ByVal b As Object, ByVal c As Object, ByVal d As Object, ByVal pcKsinSql As String) As DataTable
            Return DataCalls.GetDataTable(pcSql, a, b, c, d, pcKsinSql)
        End Function
    End Class
    Private NotInheritable Class UtilityM
        Public Shared Function ConvertCaseInsensitive(ByVal pcSql As String, ByVal a As Object, ByVal b As Object, ByVal c As Object, ByRef pcMessage As String, ByVal pcKsinSql As String) As DataTable
            Return DataCalls.ConvertCaseInsensitive(pcSql, a, b, c, pcMessage, pcKsinSql)
        End Function
    End Class
    Private NotInheritable Class clsGeneral
        Public Shared Function LoadLookUpMessages(ByVal pcSql As String, ByVal a As Object, ByVal b As Object, ByVal c As Object, ByRef pcMessage As String, ByVal pcKsinSql As String) As DataTable
            Return DataCalls.LoadLookUpMessages(pcSql, a, b, c, pcMessage, pcKsinSql)
        End Function
    End Class
    Private NotInheritable Class TransactionFacadeObj
        Public Shared Function XmlToDataSet(ByVal pcSql As String, ByVal a As Object, ByVal b As Object, ByVal c As Object, ByRef pcCode As String, ByVal pcKsinSql As String) As DataTable
            Return DataCalls.XmlToDataSet(pcSql, a, b, c, pcCode, pcKsinSql)
        End Function
    End Class
    Private NotInheritable Class clsLDCDC
        Public Shared Sub ShowError(ByVal ex As Exception, ByVal frm As Object)
            CatchOperations(ex, frm)
        End Sub
    End Class
    Private Function GetDBData(ByVal pcSql As String, ByVal a As Object, ByVal b As Object, ByVal c As Object, ByRef pcQuery As String, ByVal pcKsinSql As String) As DataTable
        Return GetDataTable(pcSql, pcKsinSql)
    End Function
    Private Function LDColumnName(ByVal pcSql As String, ByVal a As Object, ByVal b As Object, ByVal c As Object, ByRef pcCaptions As String, ByVal pcKsinSql As String) As DataTable
        Return GetDataTable(pcSql, pcKsinSql)
    End Function
    Private Function GetLookupTable(ByVal pcSql As String, ByVal a As Object, ByVal b As Object, ByVal c As Object, ByRef pcReturn As String, ByVal pcKsinSql As String) As DataTable
        Return GetDataTable(pcSql, pcKsinSql)
    End Function
    Private Function ConvertToDataTable(ByVal pcSql As String, ByVal pcKsinSql As String) As DataTable
        Return GetDataTable(pcSql, pcKsinSql)
    End Function
    Private Const pcConnectionString As String = ""
    Private Const pcProviderName As String = ""
    Private ReadOnly paSchemaName As String() = {""}
    Private Const gblEncKey As String = ""
    Private Const gblEncIV As String = ""
    Private ReadOnly gblEncSalt As String() = {""}
    Private Const LDDbUser As String = ""
    Private Const LDDbHost As String = ""
    Private ReadOnly LDDbList As String() = {""}
    Private Const cValueMember As String = "CODE"
    Private Const cDisplayMember As String = "DESCRIPTION"
    Private Const LOOKUP_CODE As String = "Code"
    Private Const LOOKUP_MESSAGE As String = "Description"
    Private Const Sch_Master As String = ""
    Private Const RefMaster_Code_Ref_No As String = ""
    Private ReadOnly RefMaster_Rsn_Cd_Ref_No As String() = {""}
    Private Const gs_DpType As String = "LD"
    Private Const RefTypeCDSC As String = "CDSC"
    Private ReadOnly Property FontName As String
        Get
            Return Me.Font.Name
        End Get
    End Property

    ' A cell's value without DBNull, as the type asked for.
    Private Function MakeString(Of T)(ByVal value As Object) As T
        Return CType(CheckForNull(Of T)(value), T)
    End Function
    ' The screen's other program's names for its resource texts: the key itself, as no resource file holds them.
    Private Function resCCM(ByVal pcKey As String) As String
        Return pcKey
    End Function
    Private NotInheritable Class LdMessageConstants
        Public Const strUBOcode As String = "UBO Code"
        Public Const strListKYC As String = "OTHERS"
        Public Const strDuplicatePAN As String = "Duplicate PAN"
        Public Const strDuplicatePANExists As String = "This PAN already exists."
    End Class
    Private Const strDefaultNoValue As String = "X"
    Private Const constInsert As String = "I"
    Private Const constDelunder As String = "DF"
    Private ReadOnly Property mCucatDesc As String
        Get
            Return mCucat
        End Get
    End Property
    Private ReadOnly Property mcat As String
        Get
            Return mCucat
        End Get
    End Property
    Private RegMaintain_Click As String = ""
    Private gcDailyEntryMasterFields As Boolean = False
    Private ReadOnly Property gArrSysParameters As String()
        Get
            Return mcLdMain.PreferenceRow
        End Get
    End Property
    Private NotInheritable Class mcLdMain
        ' The L&D preferences the masking reads (16: mask identity numbers), none set here.
        Public Shared ReadOnly PreferenceRow As String() = New String(16) {}
    End Class
    Private ReadOnly Property LoginCompany As String
        Get
            Return gcUserId.PadRight(4)
        End Get
    End Property
    ' An identity number as the screen shows it: masked but for its last four characters when the preference asks.
    Private Function ShowXXX(ByVal pcNumber As String, ByVal pcKind As String) As String
        If gArrSysParameters(16) <> "True" OrElse pcNumber.Length <= 4 Then Return pcNumber
        Return New String("X"c, pcNumber.Length - 4) & pcNumber.Substring(pcNumber.Length - 4)
    End Function
    ' A PAN: five letters, four digits, a letter (an empty one is left to the other checks).
    Private Function CheckPAN_valid(ByVal pcPan As String) As Boolean
        Return pcPan = "" OrElse System.Text.RegularExpressions.Regex.IsMatch(pcPan, "^[A-Za-z]{5}[0-9]{4}[A-Za-z]$")
    End Function

    ' The city and country editors of the screen's LocationTrio under the pieces' names.
    Private ReadOnly Property ucAddressDetails As LocationTrio
        Get
            Return oLocationTrio
        End Get
    End Property
    Private ReadOnly Property TxtEditCity As DevExpress.XtraEditors.TextEdit
        Get
            Return oLocationTrio.TxtEditCity
        End Get
    End Property
    Private ReadOnly Property TxtEditCountry As DevExpress.XtraEditors.TextEdit
        Get
            Return oLocationTrio.TxtEditCountry
        End Get
    End Property
    Private ReadOnly Property ucCityCountry As LocationTrio
        Get
            Return oLocationTrio
        End Get
    End Property

    ' The errors and messages, to this program's handler and message box.
    Private Sub LD_CatchRoutine(ByVal ex As Exception, ByVal frm As Object)
        CatchOperations(ex, frm)
    End Sub
    Private Sub ShowErrors(ByVal ex As Exception, ByVal frm As Object)
        CatchOperations(ex, frm)
    End Sub
    Private Sub OraDBErrHandler(ByVal ex As Exception, ByVal frm As Object)
        CatchOperations(ex, frm)
    End Sub
    Private Function CcmMessageBox(ByVal pcMessage As String, ByVal pcCaption As String, ByVal poButtons As MessageBoxButtons, ByVal poIcon As MessageBoxIcon, ByVal frm As Object) As DialogResult
        Return ShowMessageBox(pcMessage, If(pcCaption, Me.Text), poButtons, poIcon, frm)
    End Function
    ' The save: its fields checked (ValidateControls), then sent for approval (s_GetAuthorizeCharges) through the
    ' procedure call, whose reply is the record's reference or the procedure's message.
    Private Function saveCheck() As Boolean
        Return ValidateControls()
    End Function
    Private Function save(ByRef pcRecordId As String) As Boolean
        Return s_GetAuthorizeCharges(pcRecordId)
    End Function
    Private Function c_FncLdCallAuthorise(ByVal pcProcedure As String, ByVal paParams As ArrayList, ByVal pcUser As String, ByVal pcPassword As String,
                                          ByVal pcDataString As String, ByVal pnCalledFrom As Long) As Object
        Return LD_ExecProcedure(pcProcedure, paParams, pcUser, pcPassword, pcDataString, pnCalledFrom)
    End Function
    Private ReadOnly Property gDbtr As String
        Get
            Return gcUserId
        End Get
    End Property
    Private ReadOnly Property gDbtrPswd As String
        Get
            Return gcUserPass
        End Get
    End Property
    Private ReadOnly Property garrUserIds As String()
        Get
            Return gcDataString
        End Get
    End Property
    Private ReadOnly Property gStrCBU As String
        Get
            Return gcUserId.PadRight(4)
        End Get
    End Property
    Private Const mP_Delimeter As String = "|"
    ' The key that a validation rule always lets through (Escape leaves the field).
    Private ReadOnly ESCAPEKEY As String = Chr(27)
    Private Sub RefreshBillFrequency()
        FillDNFillDisplay()
    End Sub
End Class

' The firm grid's filter row, under the reference master's name for it.
Friend Module ReferenceMasterGridFilter
    <System.Runtime.CompilerServices.Extension()>
    Friend Sub OuterGridFilter(ByVal view As DevExpress.XtraGrid.Views.Grid.GridView)
        view.OptionsView.ShowAutoFilterRow = True
    End Sub
End Module

Namespace My
    Partial Friend Module MyProject
        Partial Friend NotInheritable Class MyForms
            ''' <summary>The reference master's name for the main menu window.</summary>
            Public ReadOnly Property frmMnuBar As frmMenu
                Get
                    Return frmMenu
                End Get
            End Property
        End Class
    End Module
End Namespace
