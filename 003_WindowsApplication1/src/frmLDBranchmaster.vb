' Designer-generated partial declaration of a DevExpress form that implements IMenuDetails,
' holding only the component container, class-level working fields and four public events, with no
' logic here.
Imports System
Imports System.ComponentModel
Imports TORVEDOR
Imports UIIGui.QUI
Imports UIMC.UIMC


<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmLDBranchmaster
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Dim at class level makes these fields Private, shared by every part of this partial class.
    ''' </summary>
    Dim clsldbranchdetails As clsLdmasterdetails
    Dim objTBar As LDToolBar
    Dim MyConnection As LDconnection
    Dim MyFn As LDcommonFunctions
    Dim ldaformname_dataset As DataTable
    Dim dtlDetailgrid As DataTable 'DataTable
    Dim intSelectedRow As Integer
    Dim Branchtypeval As String
    Dim blnisDefaultBranch As Boolean

    ''' <summary>
    ''' Only code inside this class can raise these events.
    ''' </summary>
    Public Event BranchEvent6 As BranchEvent6EventHandler
    Public Event BranchEvent7 As BranchEvent7EventHandler
    Public Event BranchEvent8 As BranchEvent8EventHandler
    Public Event BranchEvent9 As BranchEvent9EventHandler

End Class
