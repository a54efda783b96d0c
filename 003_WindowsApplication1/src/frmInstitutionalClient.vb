' Declares the fields and public events of a DevExpress XtraForm partial class: image combo box
' repository items, a DataTable, toolbar and helper instances, Boolean flags, string and numeric
' keys, and five events for other code to handle.
Imports TORVEDOR
Imports DevExpress.XtraSplashScreen
Imports DevExpress.XtraLayout
Imports DevExpress.XtraWaitForm

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmInstitutionalClient
    Inherits DevExpress.XtraEditors.XtraForm

    'Required by the Windows Form Designer

    Private repoImgCmb1 As DevExpress.XtraEditors.Repository.RepositoryItemImageComboBox
    Private repoImgCmb2 As DevExpress.XtraEditors.Repository.RepositoryItemImageComboBox
    Private repoImgCmb3 As DevExpress.XtraEditors.Repository.RepositoryItemImageComboBox
    Private mobjValue As Object
    ''' <summary>
    ''' Friend makes these two repository items reachable from the same assembly, while the three
    ''' above stay Private to the form.
    ''' </summary>
    Friend repoImgCmb4 As DevExpress.XtraEditors.Repository.RepositoryItemImageComboBox
    Friend repoImgCmb5 As DevExpress.XtraEditors.Repository.RepositoryItemImageComboBox

    Private dtClientLd As DataTable

    Private ILDToolBar As LDToolBar
    ''' <summary>
    ''' Dim at class level declares a Private field.
    ''' </summary>
    Dim iLDcommonFunctions As LDcommonFunctions
    Private mblnDisableEvents As Boolean
    ''' <summary>
    ''' One As clause covers both names, so both are String.
    ''' </summary>
    Private vbFunction, vbKey As String
    Private vbSlno As Int32
    Private mvar_LdKey, vbCntrlCode As String
    Private mblnAddButtonPressed As Boolean

    Public Event FormEvent1 As FormEvent1EventHandler
    Public Event FormEvent2 As FormEvent2EventHandler
    Public Event FormEvent3 As FormEvent3EventHandler
    Public Event FormEvent4 As FormEvent4EventHandler
    Public Event FormEvent5 As FormEvent5EventHandler

    ''' <summary>
    ''' Starts at zero until assigned.
    ''' </summary>
    Private cintButtonPressed As Integer

End Class
