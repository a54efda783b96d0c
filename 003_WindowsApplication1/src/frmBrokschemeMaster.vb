' Declares the fields of a DevExpress form that implements IMenuDetails. The fields include its
' editor controls, grid columns, data tables, helper objects, cell-event hooks and the form's
' state. Class-level Dim fields are Private and start at their defaults: Nothing, False or 0.
Imports TORVEDOR
Imports CCMService.Entity
Imports CCMService.Common
Imports CCMNewAPIClass

Partial Public Class frmBrokschemeMaster
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Friend WithEvents lets the designer's partial code assign these controls and lets methods
    ''' bind to their events with Handles clauses. Reassigning one of these fields moves those
    ''' bindings to the new instance.
    ''' </summary>
    Friend WithEvents grcolextragroupcode As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents grcolextraprodcd As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents DataNavigator1 As DevExpress.XtraEditors.DataNavigator
    Friend WithEvents ddpEndDate As DevExpress.XtraEditors.DateEdit
    Friend WithEvents chkSEBI10000Retain As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents LabelControl6 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ddpStartDate As DevExpress.XtraEditors.DateEdit
    Friend WithEvents LabelControl7 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl8 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ntxtmarginmoneymax As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ntxtmarginmoneymin As DevExpress.XtraEditors.TextEdit
    Friend WithEvents chkReverseBrokSlab As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents ctxtReversalSchemeCode As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl9 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents chkCheckWithDp As DevExpress.XtraEditors.CheckEdit

    ''' <summary>
    ''' These helper references stay Nothing until assigned, so calling a member on one before then
    ''' throws NullReferenceException.
    ''' </summary>
    Dim m_LDToolBar As LDToolBar
    Dim m_CurDataTable As DataTable
    Dim m_IOSchdataTable As DataTable
    Dim m_validator As clsValidate
    Dim m_LDcommonFunctions As LDcommonFunctions
    Dim m_LDconnection As LDconnection
    Dim m_CCMToolTip As CCMToolTipCtrl

    Dim gScheme As String
    Dim gFirm As Integer
    ''' <summary>
    ''' gNew and gpelastedit start as False, so the form begins with both flags off until code sets
    ''' them.
    ''' </summary>
    Dim gNew As Boolean
    Dim gpelastedit As Boolean
    Dim mphysicalExchg As String
    Dim mphysicalBooktype As String
    Dim mVtrDpCode As String
    Dim mKeyChar As Char

    ''' <summary>
    ''' These are private events with parameterless delegates, so only this class can raise them.
    ''' RaiseEvent does nothing when no handler is attached.
    ''' </summary>
    Private Event EVT_CELLGETFOCUS As delegate_CellGetFocus
    Private Event EVT_CELLVALIDATION As delegate_cellvalidation
    Private Event EVT_CELLGOTFOCUSSTYLE As delegate_CellGotFocusStyle
    Private Event EVT_CELLLOSTFOCUSSTYLE As delegate_CellLostFocusStyle
    Private Event EVT_CELLPREPARING As delegate_CellPrepare
    Private Event EVT_CELLLOSTFOCUS As delegate_CellLostFocus
    ''' <summary>
    ''' Declaring the delegates after the events that use them is legal, because Visual Basic
    ''' resolves type names across the whole class.
    ''' </summary>
    Private Delegate Sub delegate_CellGetFocus()
    Private Delegate Sub delegate_cellvalidation()
    Private Delegate Sub delegate_CellGotFocusStyle()
    Private Delegate Sub delegate_CellLostFocusStyle()
    Private Delegate Sub delegate_CellPrepare()
    Private Delegate Sub delegate_CellLostFocus()

    Dim mCallerHist As String
    Dim mShowMessage As Boolean
    Dim mHistRefNo As String
    ''' <summary>
    ''' Both handles start at 0. In a DevExpress grid, row handle 0 is the first data row, so the
    ''' default value does not mean that no row is selected.
    ''' </summary>
    Dim mCurRowHandle As Integer
    Dim mCurColHandle As Integer
    Dim mbeforeEditColVal As String
    Dim mafterEditColVal As String
    Dim mCurFirmCode As Integer
    Dim mLookUpEditVal As String
    Dim mCurrentFirmCode As String
    Dim mCurrentDate As String
    Dim mCurrentTime As String
    Dim mAAssigndummyfordpdetails As String
    Dim mCheckDuplicateScheme As Boolean

    ''' <summary>
    ''' Int32 is the same type as Integer, so these fields compare directly with gFirm and
    ''' mCurFirmCode.
    ''' </summary>
    Dim mFirmcd As Int32
    Dim mExcd As Int32
    Dim mBooktype As Int32
    Dim mirem As String
    Dim mEteam As Boolean
    Dim mOteam As Boolean
    Dim mTeamall As Boolean
    Dim mAssignall As Boolean
    Dim mPrompt As String
    Dim mtrd_id As String
    Dim mtrd_id_name As String
    Dim mhirarchy As String
    Dim mConfirmation As String

    ''' <summary>
    ''' A RepositoryItem acts as a template for in-place editors, and one can be shared by several
    ''' grid columns.
    ''' </summary>
    Dim mAritcleExchg As DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit
    Dim mAritcleBookType As DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit
    Dim mForProdCode As DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit
    Dim mForGroupCode As DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit
    Dim mForAttachRemove As DevExpress.XtraEditors.Repository.RepositoryItemImageComboBox
    Dim mTableInst As DataTable
    Dim gMascodecount As Integer
    Dim mTraderid As String
    Dim mhirdetails As String
    Dim mSelRowHandle As Integer
    Dim mprodcd As String
    Dim mLDMaster As TORVEDOR.clsMasterother
    Dim mClsldmasterdetails As TORVEDOR.clsLdmasterdetails

End Class
