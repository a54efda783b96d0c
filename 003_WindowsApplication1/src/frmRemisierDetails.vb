' Partial designer-generated DevExpress form that declares a component container and private
' fields: helper objects, a data table, a detail ID string and two Boolean flags. None of these
' fields is initialized here.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmRemisierDetails
    Inherits DevExpress.XtraEditors.XtraForm

    Private components As System.ComponentModel.IContainer

    Dim common As LDcommonFunctions
    Dim formloadbool As String
    Dim remisierBol As Boolean
    Dim branchBol As Boolean
    Dim Remisierdetailtable As System.Data.DataTable
    Dim Remisier_Detail_ID_Value As String
    Dim dtvalidation As clsValidate
    Dim Remisierdetailstooltip As CCMToolTipCtrl
    Dim ldformtoolbar As LDToolBar
    Dim lddataFetch As TORVEDOR.clsMasterother
    Dim lddatalookupfetch As TORVEDOR.clsMasterLookup
End Class
