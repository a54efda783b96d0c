' Declares the state shared by this DevExpress XtraForm's methods: helper objects, flags, four
' DataTables and client-related strings.
Imports TORVEDOR

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmClientVerifyTransmit
    Inherits DevExpress.XtraEditors.XtraForm

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Fields declared with Dim at class level are Private, and these references stay Nothing until
    ''' the form assigns them.
    ''' </summary>
    Dim objLDcommonFunctions As LDcommonFunctions
    Dim objclsValidate As clsValidate
    Dim mbGenerateExcel As Boolean
    Dim mdtVerifyble As DataTable
    Dim mdtVerifyCDSL As DataTable
    Dim mdtVerifyNSDL As DataTable
    Dim mdtVerifyBOCdsl As DataTable
    Dim cmbStep As String
    ''' <summary>
    ''' These two fields are Public, so code outside the form can read or set them directly.
    ''' </summary>
    Public mncount As Integer
    Public gcVerifyoption As String
    Private cmclientcode As String
    Private cmterminalid As String
    Private cmbranchcode As String
    Private cmfamilycode As String
    Private cccode As String
    Private ccsubcode As String
    ''' <summary>
    ''' Typed Object, so it can hold a value of any type, or Nothing.
    ''' </summary>
    Private BOingdate As Object
    Private ncomclientno As String
    Private cmBoccdslbrnCode As String
    Private cmBoccdslfamilycode As String
    Private mbVerifyRight As Boolean
    Private cmbSstatus As String
    Private cmpan As String
    Private objclsMasterother As clsMasterother

End Class
