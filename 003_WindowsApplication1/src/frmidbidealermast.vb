' Designer-generated part of a DevExpress XtraForm that holds a components container and private
' fields for a toolbar, a DataTable, a table name and a Boolean flag.
Imports DevExpress.XtraBars
Imports DevExpress.Utils
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmidbidealermast
    Inherits DevExpress.XtraEditors.XtraForm

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Private LDB1 As LDToolBar
    Private dt As DataTable
    Private objLD As LDcommonFunctions
    Private gstrTableName As String
    Private mbooleanIsNew As Boolean
End Class
