' Declares the state of a DevExpress XtraForm partial class: data tables, helper objects, seven
' events and several Boolean flags, with no logic of its own.
Imports CCMService.Entity
Imports TORVEDOR


<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmLdFamilysetting
    Inherits DevExpress.XtraEditors.XtraForm

    'Required by the Windows Form Designer

    Dim menutoolbar As LDToolBar
    Dim selquer As DataTable
    Dim ComF As LDcommonFunctions

    Dim dtGetgriddetails As DataTable
    Dim LDfamilysettingID As String

    ''' <summary>
    ''' Each event uses its own delegate type, so a subscriber must match that type's signature.
    ''' </summary>
    Event RaiseErr As RaiseErrEventHandler
    Event RaiseErr2 As RaiseErr2EventHandler
    Event RaiseErr3 As RaiseErr3EventHandler
    Event RaiseErr4 As RaiseErr4EventHandler
    Event RaiseErr5 As RaiseErr5EventHandler
    Event RaiseErr6 As RaiseErr6EventHandler
    Event RaiseErr7 As RaiseErr7EventHandler
    ''' <summary>
    ''' These Boolean fields start as False until code sets them.
    ''' </summary>
    Dim chkldsubbrok As Boolean
    Dim chkldsubrok2 As Boolean
    Dim chkldsubrok3 As Boolean
    Dim chklddetails As Boolean
    Dim chkldfreezedetails As Boolean
    Dim chkRenewApprove As Boolean
    ''' <summary>
    ''' Object fields start as Nothing, so using them before assignment throws
    ''' NullReferenceException.
    ''' </summary>
    Dim objUtility As clsUtility
    Dim objldmasterdetails As clsLdmasterdetails
End Class
