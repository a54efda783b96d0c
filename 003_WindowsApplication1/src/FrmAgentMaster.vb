' Declares the form as a DevExpress XtraForm implementing IMenuDetails, holding per-instance state
' fields its members share.
Imports System.Data
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports System.ServiceModel
Imports CCMService.Entity
Imports CCMService.Common
Imports CCMService.Authentication
Imports TORVEDOR

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class FrmAgentMaster
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

    ''' <summary>
    ''' Class-level Dim fields default to Private in Visual Basic, so only this form's own members
    ''' can reach them.
    ''' </summary>
    Dim mclsToolbar As LDToolBar
    Dim mdtData As DataTable
    Dim mclsCommonFunctions As LDcommonFunctions
    Dim mstrRecord As String
    Dim mbCheckLoadEvent As Boolean

End Class
