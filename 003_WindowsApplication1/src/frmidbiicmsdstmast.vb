' Partial class holding the designer-side declarations of a DevExpress XtraForm: a toolbar, a
' lookup table, a helper object, a state string, a flag and nine public events.
Imports Devexpress.XtraEditors
Imports System.Math
Imports DevExpress.XtraReports.UI
Imports System.Data.Sql
Imports System.Data.SqlClient
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmidbiicmsdstmast
    Inherits DevExpress.XtraEditors.XtraForm

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Dim objToolBar As LDToolBar
    Dim dtable As System.Data.DataTable 'To Populate Look Up Edit Detail
    Dim ComFun As LDcommonFunctions
    Dim Lp_state_value As String

    ''' <summary>
    ''' Each event uses its own delegate type, so a handler attached to it must match that
    ''' delegate's signature.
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

    Dim blnFlag As Boolean

End Class
