' Declares the private state of a DevExpress XtraForm: grid repository editors, DataTables, string
' settings and helper objects, all Nothing (or 0 for the Integer) until assigned.
Imports DevExpress.Utils.Drawing
Imports DevExpress.Utils

Imports DevExpress.XtraPrinting
Imports System.Windows.Forms
Imports System.Drawing.Printing
Imports TORVEDOR.clsLdmasterdetails
Partial Public Class frmProductSchemeMaster
    Inherits DevExpress.XtraEditors.XtraForm

    'Required by the Windows Form Designer

    Private objtableedit0 As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    ''' <summary>
    ''' Repository check editor, usable as an in-place checkbox for grid cells.
    ''' </summary>
    Private objCheckEdit0 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Private entry As DataTable
    Private strfirmtyp As String
    Private stRrDate As String
    Private stTOdATE As String
    Private stRrAccoutntType As String
    Private TRIMODE As String
    Private stRrReversal As String
    Private strRRSubscription As String
    Private sMTM As String
    Private strgrid As String
    ''' <summary>
    ''' Reads as 0 before any assignment, while the String fields read as Nothing.
    ''' </summary>
    Private mysDnum As Integer
    Private myStrDnumGroup As String
    Private tbToolBar As LDToolBar
    ''' <summary>
    ''' Despite the str prefix, this field and the next hold DataTable objects, not strings.
    ''' </summary>
    Private strtooltype As DataTable
    Private strCommand As DataTable
    Private mobj_commonfn As LDcommonFunctions
    Private mobj_masterdetails As TORVEDOR.clsLdmasterdetails
End Class
