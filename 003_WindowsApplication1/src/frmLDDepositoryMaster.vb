' Declares the state of a DevExpress form implementing IMenuDetails: data tables for depositories,
' firm names, states and cities, an edit-mode flag with a mode string, toolbar, tooltip and helper
' objects, and parameterless action events.
#Region "Imports"
Imports TORVEDOR
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid
#End Region

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmLDDepositoryMaster
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

#Region "Declaration"
    Dim ObjclsLdMasterDetails As TORVEDOR.clsLdMasterDetails
    Private ObjLDToolBar As LDToolBar
    Private ObjLDcommonFunctions As LDcommonFunctions
    Private dtDepository As DataTable
    Private dtFirmName As DataTable
    Private blnIsEditMode As Boolean
    Private strMode As String
#End Region

#Region "Events"
    ''' <summary>
    ''' These events carry no sender or arguments, so a subscriber cannot tell which form instance
    ''' raised them.
    ''' </summary>
    Event Save()
    Event Cancel()
    ''' <summary>
    ''' New is a Visual Basic keyword, so the brackets are needed to use it as an event name.
    ''' </summary>
    Event [New]()
    Event Edit()
    Event Delete()
    Event Print()
    Event Refresh()
    Event Close()
    Event Mail()
#End Region

    Private ObjToolTip As CCMToolTipCtrl
    Private strDepositoryCode As String
    Private dtState As DataTable
    Private dtCity As DataTable
    Private intRowHandle As Integer
    Dim LeadDataType As String
    Dim Logic As String

End Class
