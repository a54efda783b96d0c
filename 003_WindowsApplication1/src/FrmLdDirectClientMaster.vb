' Holds the fields and lifecycle code of a DevExpress form: data tables and helper objects created
' with each form instance, a constructor that sets WaitForm.Instance for this form before building
' the controls, and disposal of the designer's component container.
Imports TORVEDOR

<Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class FrmLdDirectClientMaster
    Inherits DevExpress.XtraEditors.XtraForm

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

#Region "DECLARATION"

    Dim GetLd_Masterdetails As New clsLdmasterdetails

    Dim objLDToolbar As New LDToolBar
    Dim DtFirmInform As New DataTable
    Dim DtFirmInformGrid As New DataTable
    Dim DtClientInform As New DataTable

    'Start
    Dim DtFirmInformGrid_AllData As New DataTable
    'End

    Dim Master_DP_Code As String
    Dim DtMain_Clientinform As New DataTable
    Private FirmCodes As Boolean
    Dim LDccommonfunctions As New LDcommonFunctions
    ''' <summary>
    ''' Dpid and Client_master_code_cd start as empty strings, while Master_DP_Code starts as
    ''' Nothing.
    ''' </summary>
    Dim Dpid As String = ""
    Private toolTipCtrl1 As New CCMToolTipCtrl()

    Dim Client_master_code_cd As String = ""

#End Region

    Public Sub New()
        WaitForm.Instance("", Me) = True
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' components stays Nothing when the designer added no components, so this check skips the
        ' call; base disposal still runs either way.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

End Class
