' Declares the state of a DevExpress XtraForm that implements IMenuDetails: two data tables, a
' toolbar, helper objects and scalar values kept per form instance, plus ten public events that
' other code can subscribe to.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class frmMasterPOA
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

    Private m_ToolBar As LDToolBar
    Private m_dtFirst As DataTable
    Private m_dtSecond As DataTable
    Private m_CommonFunctions As LDcommonFunctions
    Private m_ClientMasterHelper As ClientMaster_Helper
    Private m_Text As String

    ''' <summary>
    ''' Each event's signature comes from its own delegate type, and RaiseEvent on one with no
    ''' attached handler does nothing.
    ''' </summary>
    Public Event FormEvent1 As FormEvent1EventHandler
    Public Event FormEvent2 As FormEvent2EventHandler
    Public Event FormEvent3 As FormEvent3EventHandler
    Public Event FormEvent4 As FormEvent4EventHandler
    Public Event FormEvent5 As FormEvent5EventHandler
    Public Event FormEvent6 As FormEvent6EventHandler
    Public Event FormEvent7 As FormEvent7EventHandler
    Public Event FormEvent8 As FormEvent8EventHandler
    Public Event FormEvent9 As FormEvent9EventHandler
    Public Event FormEvent10 As FormEvent10EventHandler

    ''' <summary>
    ''' Until they are assigned, the Integer field starts at 0, the Boolean at False, and the String
    ''' fields at Nothing.
    ''' </summary>
    Private m_IntValue As Integer
    Private m_StrValue As String
    Private m_Flag As Boolean
    Private m_RepositoryImageCombo As DevExpress.XtraEditors.Repository.RepositoryItemImageComboBox
    Private m_MasterOther As TORVEDOR.clsMasterother

End Class
