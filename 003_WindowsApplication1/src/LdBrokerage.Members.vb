Option Compare Text

Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Grid

' The classes, globals and members that the L&D brokerage screens (group B-LD-brokerage) call and no
' file holds, written from their callers with only the members called. Each points at the program's own
' helper that does the same work: null checks at NullToEmpty, messages at ZensatroShowMessage, errors at
' CatchOperations, queries at GetDataTable (ModDataCall routes them on the login type). The SQL builders
' (TORVEDOR.clsLdmasterdetails) take the session as their first argument: the screens pass it under many
' names, which all give LdSession.

Module LdBrokerageMembers
    ''' <summary>The session the screens hand to TORVEDOR's query builders (they read only the Oracle text).</summary>
    Friend ReadOnly LdSession As New TORVEDOR.clsconnection

    Friend Function CheckNull(Of T)(value As Object) As T
        Return LDcommonFunctions.NullToEmpty(Of T)(value)
    End Function
    Friend Function ChkNullValue(Of T)(value As Object) As T
        Return CheckNull(Of T)(value)
    End Function
    Friend Function getCheckedData(Of T)(value As Object) As T
        Return CheckNull(Of T)(value)
    End Function
    Friend Function nvlVal(Of T)(value As Object) As T
        Return CheckNull(Of T)(value)
    End Function

    Friend Sub ShowError(ex As Exception, frm As Object)
        CatchOperations(ex, frm)
    End Sub
    Friend Sub SFormOralces(ex As Exception, frm As Object)
        CatchOperations(ex, frm)
    End Sub

    Friend Function LDMsgBox(pcMsg As String, pcCaption As String, poButtons As MessageBoxButtons, poIcon As Object, pFrm As XtraForm) As DialogResult
        Return ShowMessage(pcMsg, pcCaption, poButtons, poIcon, pFrm)
    End Function

    Friend Function GetData(pcSql As String, poConnection As Object) As DataTable
        Return GetDataTable(pcSql)
    End Function
End Module

Namespace Helpers
    Public Class OperationParameters
    End Class
End Namespace

Namespace DisplayModuleUI
    Public Class frmDisplayDelbrok_Loader_Bu
    End Class
End Namespace

Namespace CommonFuncLibrary
    ''' <summary>The scrip search and firm check the contract scrip screen calls: FirmExistence's.</summary>
    Friend Class CommonFunction
        Inherits FirmExistence
        Public Sub New(pFormObj As Object)
            MyBase.New(pFormObj)
        End Sub
    End Class
End Namespace

''' <summary>
''' The user-category and firm-list constants of the contract scrip screen: the categories it compares
''' mCucat with are the add ("I") and modify ("U") modes, the broker scheme separates firm numbers by "~".
''' </summary>
Friend Class CCMGLOBALS
    Friend Class CucatConst
        Friend Class Types
            Friend Const DBA As String = "I"
            Friend Const AdminOperations As String = "U"
            Friend Const DisplayUser As String = "I"
            Friend Const AdminUser As String = "U"
        End Class
    End Class
    Friend Class ddlSchemeConst
        Friend Const _Broker As String = "~"
        Friend Const _Security As String = "ldfibs@cmldlink"
    End Class
End Class

Namespace Global.A
    Friend Class clsJobBrokMaster
    End Class
    Friend Class clsObjectDisplay
    End Class
End Namespace

Class clsBLLLdmaster
End Class
Class ClsBLL
End Class
Class BrokSlabDetail
End Class
Class DisplayHelper
End Class
Class clsSlabValidation
End Class
Class clsDelLnkFrm
End Class
Class PartFrmJobBrok
End Class
Class clsBrokerageBL
End Class
Class clsGridValidation
End Class
Class SearchAssignHelper
End Class
Class clsOperationRole
End Class
Class Validator
End Class
Class clsLdTerminal
End Class
Class GridValidator
End Class
Class clsFirmDetsBL
End Class
Class OperationRoleController
End Class
Class CcmOp
End Class
Class frmPopupDeviationBrok
End Class
Class LdamUtilityEntryFifo
End Class
