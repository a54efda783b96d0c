Option Compare Text

' Members that frmDpDetailsMaster's load (FrmDpDetailsMaster.7), its toolbar and client display (.8), its refresh and
' save (.5) and its grid look-ups (.14) call and no file declares: the other programs' globals, each with only what
' those pieces use, handed on to this program's own helpers (LD_ToolBar, GetDataTable, CRFn_Execute_SQL_Queries,
' CatchOperations, the TORVEDOR builders under the signed-in connection).

Partial Public Class LDToolBar
    ''' <summary>The toolbar items the screen's load asks LD_ToolBar for: each button is named and captioned by its
    ''' item, as the load (which hides the one captioned "Edit") and ItemClick (.8) read them.</summary>
    Public NotInheritable Class enumToolbarItems
        Public Const new_ As String = "New"
        Public Const edit As String = "Edit"
        Public Const save As String = "Save"
        Public Const cancel As String = "Cancel"
        Public Const preview As String = "Preview"
        Public Const ldhistory As String = "History"
        Public Const exitform As String = "Exit"
    End Class
End Class

Partial Public Class frmDpDetailsMaster
    ''' <summary>The other program's screen settings the load reads: no layout is the authorisation layout here, the
    ''' builders get an empty encryption flag (morder), and the maker shown is the signed-in user.</summary>
    Private NotInheritable Class ENUM_MessageDetails
        Friend Shared ReadOnly mclayoutdetails As Integer() = New Integer(16) {}
        Friend Const morder As String = ""
        Friend Const madd As String = "A"
        Friend Const medit As String = "E"
        Friend Const mcclientcodesearch As String = "ClientCode"
        Friend Const mctitle As String = "DP Details Modification"
        Friend Const mcquestion As String = "Cancel the changes ?"
        Friend Shared ReadOnly Property msubmitby As String
            Get
                Return gcUserId
            End Get
        End Property
    End Class

    Private Enum ENUM_LAYOUTID
        AUTHLAYOUT = 1
    End Enum

    ''' <summary>The builders' connection (the signed-in one) and the firm look-up's value field.</summary>
    Private NotInheritable Class ENUM_DBFields
        Friend Const firm_id As String = "firm_id"
        Friend Shared ReadOnly Property ldpnum As TORVEDOR.clsconnection
            Get
                Return gstrPartyCode
            End Get
        End Property
    End Class

    ''' <summary>The DP grid's columns that MouseDownMethod1 gives their editors, by position.</summary>
    Private Enum Except
        dpDetails
        beneficiaryac
        dppurpose
        reasoncode
        reasondetails
        cmflag2
        lndpid
        lddate
        ldmessage
        staticdata1
        gcmvalue2
        lnacctstatus
        deactivationdate
        lnenddate
        instdate
        depositorycode
        ldacctstatus
        backofficeaccid
        primarykeyno
        userdefinedremarks
        isCDSLToNSDL
    End Enum

    ''' <summary>The other program's save settings (.5): the procedure call goes through this program's
    ''' CRFn_Execute_SQL_Queries in the ZENSATRO schema, whose success status is "99"; each toolbar action is already
    ''' audited by ActionAudit, so the save's own audit entry has nothing more to write.</summary>
    Private NotInheritable Class GlobalVariables
        Friend Const GBLCON_COMPONENTS As String = ""
        Friend Const GBLCON_EDIT As String = "Edit"
        Friend Const GBLCON_LDINSERT As String = "I"
        Friend Const GBLCON_PREFIX As String = ""
        Friend Const GBLCON_SUCCESS As String = "99"
        Friend Const GBLCallerRuntime_DLL As String = ""
        Friend Shared ReadOnly Property GBLCON_LDCCMDB As String
            Get
                Return gstrCCMGlobalSchemaName
            End Get
        End Property
        Friend Shared ReadOnly GBLN_OracleTransaction As Object() = {Nothing}
        Friend Shared ReadOnly Property GBLS_LoginUser As String
            Get
                Return gcUserId
            End Get
        End Property
        Friend Shared ReadOnly Property GBLS_UserCode As String
            Get
                Return gcUserId
            End Get
        End Property
        Friend Shared Function UpdateChangeAudit(ByVal pcUser As String, ByVal pcPurpose As String) As Boolean
            Return True
        End Function
        Friend Shared Sub FormatErrorMessage(ByVal ex As Exception, ByVal frm As Object)
            CatchOperations(ex, frm)
        End Sub
    End Class

    ' The toolbar's buttons as ItemClick (.8) matches them: LD_ToolBar names each button by its caption.
    Private ReadOnly stbbbtnRefresh As New DevExpress.XtraBars.BarButtonItem With {.Name = "Refresh"}
    Private ReadOnly stBbtnSave As New DevExpress.XtraBars.BarButtonItem With {.Name = "Save"}
    Private ReadOnly stbbtnUndoChanges As New DevExpress.XtraBars.BarButtonItem With {.Name = "Cancel"}
    Private ReadOnly BbtnUndoAllChanges As New DevExpress.XtraBars.BarButtonItem With {.Name = "Undo All"}
    Private ReadOnly barbtndpDetailsHistory As New DevExpress.XtraBars.BarButtonItem With {.Name = "History"}
    Private ReadOnly stbbtnSaveAssign As New DevExpress.XtraBars.BarButtonItem With {.Name = "Save Assign"}

    ' The DP grid's editors MouseDownMethod1 sets.
    Private ReadOnly cmbbeneficiaryNumber As New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Private ReadOnly cmbeleinstructionno As New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Private ReadOnly cmbeleclientflag As New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Private ReadOnly cmbelegcmvalue2 As New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Private ReadOnly cmbeledate As New DevExpress.XtraEditors.Repository.RepositoryItemDateEdit

    ' The client shown (frmDpDetailsMasterRowclick) and the settings its display reads.
    Private selectedclientcode As String = ""
    Private selectedLdid As String = ""
    Private selectedaccounttype As Integer
    Private selectedInwarddate As String = ""
    Private clientstatus As String = ""
    Private accountstatussatus As String = ""
    Private ReadOnly CONFIG As String() = Enumerable.Repeat("", 17).ToArray()

    ' The builders of the client's and depository's queries (TORVEDOR), under the signed-in connection, with an
    ' empty encryption flag.
    Private ReadOnly LdMasterQuery As New TORVEDOR.clsMasterLookup
    Private Const Exchange As String = ""
    Private ReadOnly Property LdQuery As TORVEDOR.clsClientMaster
        Get
            Return objclsclientmaster
        End Get
    End Property
    Private ReadOnly Property LdId As TORVEDOR.clsconnection
        Get
            Return gstrPartyCode
        End Get
    End Property
    ' .14's names for the same.
    Private ReadOnly Property gstrCompCode As TORVEDOR.clsconnection
        Get
            Return gstrPartyCode
        End Get
    End Property
    Private Const gstrusercode As String = ""

    Private Function getResult(ByVal pcSql As String, ByVal pcExchange As String) As DataTable
        Return GetDataTable(pcSql)
    End Function
    Private Function getaccessdata(ByVal pcSql As String, ByVal pcOrder As String) As DataTable
        Return GetDataTable(pcSql)
    End Function
    Private Function loadDataTable(ByVal pcSql As String, ByVal pcUser As String) As DataTable
        Return GetDataTable(pcSql)
    End Function
    Private Sub ShowMyMessageBox(ByVal ex As Exception, ByVal frm As Object)
        CatchOperations(ex, frm)
    End Sub
    Private Sub ExceptionLog(ByVal ex As Exception, ByVal frm As Object)
        CatchOperations(ex, frm)
    End Sub

    ''' <summary>Shows a client picked on the screen (its first client, or F10's pick): its details, then its DP rows
    ''' under the firm chosen.</summary>
    Private Sub add_client_select(ByVal pcClientCode As String)
        frmDpDetailsMasterRowclick(pcClientCode)
        If selectedclientcode = pcClientCode AndAlso leFirm.EditValue IsNot Nothing Then
            frmDpDetailsMasterload(CInt(Val(selectedLdid)), leFirm.EditValue.ToString)
        End If
    End Sub
    ''' <summary>Refresh: the shown client's DP rows under the firm chosen.</summary>
    Private Sub filllegritems(ByVal pnSegment As Integer, ByVal pcFirm As String)
        If selectedclientcode <> "" Then frmDpDetailsMasterload(CInt(Val(selectedLdid)), pcFirm)
    End Sub
    ''' <summary>Escape confirmed: the entry is dropped and the screen waits for a client again, as its load leaves it.</summary>
    Private Sub mccancelform()
        mcflag = ""
        objcommfun.LD_ClearControls(Me)
        objcommfun.LD_EnableChange(Me, False)
        ctxtclientcode.Enabled = True
    End Sub
    ''' <summary>Once a client is shown, every toolbar item may be used.</summary>
    Private Sub setMenuItems()
        For Each loItem As DevExpress.XtraBars.BarItem In brMainMenu.Items
            loItem.Enabled = True
        Next
    End Sub
    ''' <summary>A blank row under the client's DP rows for a new one.</summary>
    Private Sub CreateEmptyRow()
        If grConDpDetails.DataSource IsNot Nothing Then grVwdpdetails.AddNewRow()
    End Sub
    Private Sub ShowGridPreview(ByVal poView As DevExpress.XtraGrid.Views.Grid.GridView)
        poView.RefreshData()
    End Sub
    ' The other program's layout, dealer links and temporary files: this program keeps none for the screen.
    Private Sub initializelayout()
    End Sub
    Private Sub linkdealers(ByVal pcScreen As String)
    End Sub
    Private Sub VerifyAndDisposeTempFile()
    End Sub

    ''' <summary>Refresh's view mode (.5): the client code may be given again.</summary>
    Private Sub EnableERDControls()
        ctxtclientcode.Enabled = True
    End Sub
    ''' <summary>Shows the client shown before again (after Refresh and after a save).</summary>
    Private Sub ProcFillDisplay(ByVal pcNavMode As String)
        If selectedclientcode <> "" Then add_client_select(selectedclientcode)
    End Sub
    Private Sub LoadSAL()
        ProcFillDisplay(cNavMode)
    End Sub
    ''' <summary>The grid's ticks are taken into its rows before the save reads them.</summary>
    Private Sub CheckBoxesAreChecked()
        grVwdpdetails.UpdateCurrentRow()
    End Sub
    ''' <summary>The save's procedure call (.5): the procedure pcSql names, with the "name=value" fields, through
    ''' this program's CRFn_Execute_SQL_Queries; the reply is the procedure's status and text.</summary>
    Private Function DAL_SQLCall(ByVal pcSql As String, ByVal paFields As ArrayList, ByVal pcCaller As String, ByVal pcSchema As String,
                                 ByVal poTransaction As Object, ByVal pnCalledFrom As Integer) As String
        Return CRFn_Execute_SQL_Queries(pcSql, paFields, pcSchema, "", False, pnCalledFrom)
    End Function
End Class
