' Members that the L&D other master screens use and no file of their built versions holds: the component
' container their designers fill and the AML screen's close flag, which only the versions left out declare,
' and the handler types of the events their field pieces declare (none carries arguments; nothing raises them).

Partial Public Class frmLDPrefixMast
    Private components As System.ComponentModel.IContainer
    Private Delegate Sub PrefixMasterHandler1()
    Private Delegate Sub PrefixMasterHandler2()
    Private Delegate Sub PrefixMasterHandler3()
    Private Delegate Sub PrefixMasterHandler4()
End Class

Partial Public Class frmLDRiskProfileMast
    Private components As System.ComponentModel.IContainer
    Private Delegate Sub FirstFormEventHandler()
    Private Delegate Sub SecondFormEventHandler()
    Private Delegate Sub ThirdFormEventHandler()
End Class

Partial Public Class FrmLDAMLMasterProfile
    Private mbValue As Boolean
End Class

' The employer master is another program's form: the names it calls and no file holds hand on to this
' program's own (its query builder, connection, data and message helpers).
Partial Public Class FrmLDEmployerMaster
    ' The city, state and country boxes that LDEmployerMasterLoad creates.
    Private moLocationcontrol As LocationTrio
    ' The database the Find window's query is cut for.
    Private mcLdcomDBType As String = "Oracle"

    ' The constructor's set-up: the screen's load routine.
    Private Sub InitSubs()
        LDEmployerMasterLoad()
    End Sub

    ' Save's check: the screen's validations, the duplicate code among them.
    Private Function CheckDuplicate() As Boolean
        Return runValidations()
    End Function

    ' Save and Delete send the employer with the toolbar's mode (mCucat); the reply's message comes back in pcErrMsg.
    Private Function SaveData(ByRef pcErrMsg As String) As Boolean
        Return CheckEmployeName(pcErrMsg)
    End Function

    ' The rows of a query (the database kind, gDBTYPE, is passed along).
    Private Function SelectRecord(ByVal pcSql As String, ByVal pcKsinSql As String) As DataTable
        Return GetDataTable(pcSql, pcKsinSql)
    End Function
End Class

Public Module LdOtherMastersGlobals
    ' The query builders' connection, under the employer master's name.
    Public ReadOnly Property gcoconn As TORVEDOR.clsconnection
        Get
            Return gstrPartyCode
        End Get
    End Property
    ' The tag the L&D queries carry when encrypted.
    Public MNU As Single
    ' The company code whose first four characters the employer's save sends: the financial year, as the category master sends.
    Public ReadOnly Property CompCode As String
        Get
            Return gcFinancialYear.Trim()
        End Get
    End Property
    ' The procedure caller's connection, user and data source.
    Public ReadOnly Property goDbConn As TORVEDOR.clsconnection
        Get
            Return gstrPartyCode
        End Get
    End Property
    Public ReadOnly Property gcDbUser As String
        Get
            Return gcUserId
        End Get
    End Property
    Public ReadOnly Property gaDbInfo As String()
        Get
            Return gcDataString
        End Get
    End Property
    Public ReadOnly gocoMethods As New ProcedureMethods

    Public Function MessageDisplay(ByVal pcMsg As String, Optional ByVal pcCaption As String = Nothing, Optional ByVal poButtons As MessageBoxButtons = MessageBoxButtons.OK,
                                   Optional ByVal poIcon As MessageBoxIcon = MessageBoxIcon.Information, Optional ByVal pFrm As XtraForm = Nothing) As DialogResult
        Return ZensatroShowMessage(pcMsg, pcCaption, poButtons, poIcon, pFrm)
    End Function

    Public Sub ComonErrorHandling(ByVal ex As Exception, Optional ByVal frm As Object = Nothing)
        CatchOperations(ex, frm)
    End Sub
End Module

' The procedure caller of the employer master: the table's procedure (ZENSATRO.SP_<table>) takes the values in
' their order, each as an input named after its position. Its reply ("99" and the message on success, which
' commits) comes back as the caller reads it: "error|message".
Public NotInheritable Class ProcedureMethods
    Public Function GetValFromTab(ByVal pcTable As String, ByVal paValues As ArrayList, ByVal poConn As TORVEDOR.clsconnection, ByVal pcUser As String,
                                  ByVal pcDataString As String, ByVal pnCalledFrom As Long) As String
        Dim laParams As New ArrayList From {"oresult¥O¥C¥"}
        For lnIndex As Integer = 0 To paValues.Count - 1
            laParams.Add("ip" & (lnIndex + 1) & "¥I¥C¥" & paValues(lnIndex))
        Next
        Dim lcReply As String = LD_ExecProcedure("ZENSATRO.SP_" & pcTable, laParams, pcUser, gcUserPass, pcDataString, pnCalledFrom)
        If lcReply.StartsWith("99") Then Return "|" & lcReply.Substring(2)
        Return lcReply & "|"
    End Function
End Class

' The other program's helpers that the employer master calls by its names.
Public Module MiscFunctions
    ' A cell's value with DBNull as the type's empty value.
    Public Function Chk_Number(Of T)(ByVal value As Object) As T
        Return CheckForNull(Of T)(value)
    End Function

    ' The firm grid's features (as the screens' SetGridFeatures_Base gives them).
    Public Sub setaccOperationbars(ByVal grv As DevExpress.XtraGrid.Views.Grid.GridView)
        CType(grv.GridControl.FindForm(), FrmCore).SetGridFeatures_Base(grv)
    End Sub

    ' The employer queries of the L&D query builder.
    Public Function getLDEmployeeMaster(ByVal poConn As TORVEDOR.clsconnection, ByVal pnMode As Integer, ByVal pcCode As String, ByVal pcKsinSql As String) As String
        Return New TORVEDOR.clsLdmasterdetails().getLDEmployeeMaster(poConn, pnMode, pcCode, pcKsinSql)
    End Function
End Module

Public Module CommFunctions
    ' The help texts of the screen's controls.
    Public Sub setFieldLogAccess(Of CtrlInf_o)(ByVal pForm As Object)
        ControlInfo.AssignControlInfo(Of CtrlInf_o)(pForm)
    End Sub
End Module

' The other program's path to the menu form that holds the employer master's menu item.
Public NotInheritable Class LD
    Public NotInheritable Class RootMenu
        Public Shared ReadOnly Property LD_MASTERFORM As frmMenu
            Get
                Return My.Forms.frmMenu
            End Get
        End Property
    End Class
End Class

Partial Public Class CCMDPBase
    ' The flag values the employer master saves and reads back.
    Public NotInheritable Class CCMDPConstant
        Public Const YES As String = "Y"
    End Class
End Class
