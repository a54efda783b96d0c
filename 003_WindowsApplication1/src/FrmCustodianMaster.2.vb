' Partial form class whose constructor sets the shared wait form for this form before calling
' Con_Ini, and whose Dispose override releases designer components; its fields hold a toolbar, a
' custodian data table, a tooltip control and helper objects.
Imports LDToolBar
Imports System.IO.File
Imports System.Security.Cryptography
Imports System.Runtime.InteropServices

Imports CCMUIControls
Imports CommonUtils
Partial Public Class FrmCustodianMaster
    Inherits DevExpress.XtraEditors.XtraForm

    'Required by the Windows Form Designer

    Dim ToolBar As LDToolBar.LDToolBar = New LDToolBar.LDToolBar()
    Dim dtCustodian As New DataTable
    Dim ToolTipCtrl As CCMToolTipCtrl = New CCMToolTipCtrl()

    Dim CloseButtonClick As Boolean = False
    Dim ccom_func As LDcommonFunctions = New LDcommonFunctions()
    Private objLDMasterDet As New TORVEDOR.clsLdmasterdetails


    Public Sub New()
        WaitForm.Instance("", Me) = True
        Con_Ini()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Components are disposed only on an explicit dispose and only when the container exists.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base form is disposed in every case.
        MyBase.Dispose(disposing)
    End Sub

End Class
