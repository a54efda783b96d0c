' Members that the branch and terminal screens use and no file holds: the
' handler types of their events (none carries arguments) and the fields their designers fill.

Partial Public Class frmcipscorebranchmaster
    Private Delegate Sub BranchMasterChangedHandler()
End Class

Partial Public Class FrmLdBackOfficeTerminal
    Private Delegate Sub TerminalEventHandler1()
    Private Delegate Sub TerminalEventHandler2()
    Private Delegate Sub TerminalEventHandler3()
    Private Delegate Sub TerminalEventHandler4()
    Private Delegate Sub TerminalEventHandler5()
    Private Delegate Sub TerminalEventHandler6()
End Class

Partial Public Class frmLDBranchmaster
    Private Delegate Sub BranchEvent1Handler()
    Private Delegate Sub BranchEvent2Handler()
    Private Delegate Sub BranchEvent3Handler()
    Private Delegate Sub BranchEvent4Handler()
    Private Delegate Sub BranchEvent5Handler()
End Class

Partial Public Class FrmLDGCTCLTerminalMast
    Private Delegate Sub FrmAddEventHandler()
    Private Delegate Sub FrmEditEventHandler()
    Private Delegate Sub FrmDeleteEventHandler()
    Private Delegate Sub FrmSaveEventHandler()
    Private Delegate Sub FrmExcelEventHandler()
    Private Delegate Sub FrmFindEventHandler()
    Private Delegate Sub FrmBroswseEventHandler()
    Private Delegate Sub FrmExitEventHandler()
End Class

Partial Public Class FrmLDCTCLTerminal
    Private components As System.ComponentModel.IContainer
    Dim mnCount As Integer
    Dim moFirm As String
    Dim mbclose As Boolean
    Dim lcDeleteRow As String = ""
    Friend WithEvents LabelControl15 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl16 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl17 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl18 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl19 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl20 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl21 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl22 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl23 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl24 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl25 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl30 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl31 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl32 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl33 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl34 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl35 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl36 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl37 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl38 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LayoutControlItem55 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem56 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem57 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem58 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem59 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem60 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem61 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem62 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem63 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem64 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem65 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem66 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem67 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem68 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem69 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem70 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem71 As DevExpress.XtraLayout.LayoutControlItem
End Class

Partial Public Class frmcipscorebranchmaster
    Private components As System.ComponentModel.IContainer
    Private Const vbKeyEscape As Integer = Keys.Escape
    Private Const vbKeyP As Integer = Keys.P
    Private Const vbKeyN As Integer = Keys.N
End Class

Partial Public Class frmCommonBranchmaster
    Private components As System.ComponentModel.IContainer

    Private Shared Function GetProfileDetails() As DataTable
        Return CryptingEngine.GetProfileDetails()
    End Function
End Class

Partial Public Class FrmLDGCTCLTerminalMast
    Private components As System.ComponentModel.IContainer
End Class

Partial Public Class FrmLdBackOfficeTerminal
    Private components As System.ComponentModel.IContainer
End Class

Partial Public Class FrmLdCtclBranch
    Private components As System.ComponentModel.IContainer
End Class

Partial Public Class FrmLdIPMaster
    Private components As System.ComponentModel.IContainer
End Class

Partial Public Class FrmldBranchCtclLimit
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' The toolbar's Delete raises frmdelete, which no file handled; the save routine deletes the shown limit for the
    ''' ticked firms when the action is neither an add nor an edit, after asking.
    ''' </summary>
    Private Sub FrmldBranchCtclLimit_FrmDelete() Handles Me.frmdelete
        mucat = "D"
        FrmldBranchCtclLimit_FrmSave()
    End Sub
End Class

Partial Public Class frmBranchActivation
    Private components As System.ComponentModel.IContainer
End Class

Partial Public Class frmLDBranchmaster
    Private components As System.ComponentModel.IContainer
End Class

Partial Public Class FrmNeatTerminalRegistration
    Private components As System.ComponentModel.IContainer
End Class

' frmLDRelationshipMaster.2.vb names another program's globals and helpers; each is written here with only
' what the screen calls, handing on to this program's own: its SQL comes from 008's builders, which read
' the hidden string table, so the texts and names it would hold stay empty.
Partial Public Class frmLDRelationshipMaster
    Private goConfig As New TORVEDOR.clsconnection
    Private gcAppName As String
    Private gInformix As String
    Private orakey As String
    Private gcLoginUser As String = gcUserId
    Private gcConnectionString As String
    Private gcSchemaName As String
    Private gaDatabaseNames As String() = gcDataString
    Private cFirmNo As String
    Private cRelationCode As String
    Private cDeleted As String
    Private cColDelim As String
    Private cTitleBrowse As String
    Private cWidthBrowAll As Integer
    Private cBrowseClause As String

    ''' <summary>After the designer: the details builder under the name the code reads, the toolbar's menu item, the firms and the records.</summary>
    Private Sub InitializeControls()
        moRelationshipdet = oclsLdmasterdetails
        mnuBarAutomate.mnuParentFrm = frmMenu.mnuldrelation
        FillFirmDetails(Nothing, Nothing)
        FillDNFillDisplay()
    End Sub

    Private Sub SetScreenProperties()
        Me.Top = 0
        Me.Left = 0
    End Sub

    Private Overloads Sub FillDNFillDisplay(ByVal lcSql As String, ByVal colaray() As String, ByRef lcChkFirmCombo As DevExpress.XtraEditors.CheckedComboBoxEdit, ByVal pcAppName As String)
        FillDNFillDisplay(lcSql, colaray, lcChkFirmCombo)
    End Sub

    Private Function ShowMessage(ByVal pcText As String, ByVal pcCaption As String, ByVal pButtons As MessageBoxButtons, ByVal pIcon As MessageBoxIcon, ByVal pOwner As IWin32Window) As DialogResult
        Return DevExpress.XtraEditors.XtraMessageBox.Show(pOwner, pcText, pcCaption, pButtons, pIcon)
    End Function

    Private Function SQLConnect(ByVal pcSql As String, ByVal pcAppName As String) As DataTable
        Dim lcError As String = ""
        Return LD_DataTable(pcSql, gcUserId, gcUserPass, gcDataString(0), lcError)
    End Function

    Private Function ExecuteProcedure(ByVal pcName As String, ByVal paParams As ArrayList, ByVal pcConnection As String, ByVal pcSchema As String, ByVal pcDatabase As String, ByVal pnCalledFrom As Long) As Object
        Return LD_ExecProcedure(pcName, paParams, gcUserId, gcUserPass, pcDatabase, pnCalledFrom)
    End Function

    Private Sub CommonException(ByVal ex As Exception, ByVal pForm As Form)
        CatchOperations(ex, pForm)
    End Sub
End Class
