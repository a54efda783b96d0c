' Holds the state of a DevExpress XtraForm that implements IMenuDetails: a toolbar, data tables,
' helper objects, per-record text values and flags, and six public events that callers can
' subscribe to.
Imports System.Data.SqlClient
Imports DevExpress.XtraEditors
Imports TORVEDOR.clsClientMaster
Imports TORVEDOR.clsMasterLookup
Imports TORVEDOR.clsModification

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmNameChangedDetails
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Dim at class level makes these fields private to this form.
    ''' </summary>
    Dim btool As LDToolBar
    Dim dtbclientmaster As DataTable
    Dim dtbLookUp As DataTable
    Dim cfunctions As LDcommonFunctions
    Dim lnvalidate As clsValidate
    Dim rfilter As String
    Dim recPos As Integer
    Dim updateflag As Boolean
    Dim cleardata As Boolean
    Dim lFinyear As String
    Dim lcmYears As String
    Dim lcmfin As String
    Dim lcons As Char

    ''' <summary>
    ''' Each of the six events has its own handler delegate type, so subscribers attach to each
    ''' event separately.
    ''' </summary>
    Public Event NameChangeEvent1 As NameChangeEvent1EventHandler
    Public Event NameChangeEvent2 As NameChangeEvent2EventHandler
    Public Event NameChangeEvent3 As NameChangeEvent3EventHandler
    Public Event NameChangeEvent4 As NameChangeEvent4EventHandler
    Public Event NameChangeEvent5 As NameChangeEvent5EventHandler
    Public Event NameChangeEvent6 As NameChangeEvent6EventHandler

    Dim lcCdslBoId As String
    Dim lcNsdlBoId As String
    Dim lcPanCard As String
    Dim ln_dp As String
    ''' <summary>
    ''' This identifier is a 32-bit integer, while the other identifier fields are strings.
    ''' </summary>
    Dim lcDPID As Int32
    Dim lcOldName As String
    Dim lcNewName As String
    Dim lnHolderNo As Integer
    Dim lcReasonCode As String
    Dim lcClientType As String
    Dim lnameChanged As Boolean
    Dim lnfrmID As Integer
    Dim lssec As String
    Dim ldsec As String
    Dim bankdtb As DataTable
    Dim Federaldtb As DataTable
    ''' <summary>
    ''' Friend lets any code in the same assembly read or set this flag.
    ''' </summary>
    Friend imgrec As Boolean
    Dim toolTip1 As System.Windows.Forms.ToolTip
    ''' <summary>
    ''' Public, so other code can read or set this number directly on a form instance.
    ''' </summary>
    Public mnpcommonclientnumber As Double
    Dim lssiunumber As String
    Dim lchknominee As Boolean

    Dim lnAccountMOdification As TORVEDOR.clsModification
    Dim lnClientMaster As TORVEDOR.clsClientMaster
    Dim lnmasterlookup As TORVEDOR.clsMasterLookup

End Class
