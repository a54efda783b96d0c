' Partial form class deriving from XtraForm that only declares designer control references and
' form-level state (tables, flags, strings); with no methods here, each field starts at its
' default of Nothing, False or 0.
Imports System.Net.Mail
Imports CCMService.Entity
Imports TORVEDOR.ModGenwin
Imports DevExpress.Spreadsheet

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmBoHolderVerifyTransmit
    Inherits DevExpress.XtraEditors.XtraForm

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets this class's methods handle the control's events through Handles clauses.
    ''' </summary>
    Friend WithEvents btnverifyPAN As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents NMODTRANNUMBER As DevExpress.XtraGrid.Columns.GridColumn

    Dim Lcommfunc As LDcommonFunctions
    Dim clsval As clsValidate
    Dim addflag As Boolean
    Dim ldtHolderTransmit As DataTable
    Dim LdtHolderTransmitBO As DataTable
    Dim ListGrid As DataTable
    Dim ldtClientDetails As DataTable
    Dim isClientTransferFlag As String
    ''' <summary>
    ''' Public, unlike the Dim fields, which default to Private.
    ''' </summary>
    Public mncount As Integer
    Public gcVerifyoption As String
    Dim mscusers As String
    Dim ldtaccdetails As String
    Dim cdclacc As String
    Dim ccdslacc As String
    Dim cnsdlacc As String
    Dim mscreterminalid As String
    ''' <summary>
    ''' Typed Object, so it accepts any value.
    ''' </summary>
    Dim msclientcode As Object
    Dim msbranchcode As String
    Dim msfamilycode As String
    Dim mssubcode As String
    Dim Isverified As Boolean
    Dim msCurr_fromdate As String
    Dim msCurr_Todate As String

#Region "new clsmasterother"
#End Region
End Class
