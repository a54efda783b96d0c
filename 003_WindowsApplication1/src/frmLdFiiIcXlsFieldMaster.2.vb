' Part of a form class whose constructor builds the designer controls and then applies form
' defaults, and whose Dispose releases the designer component container before the base form
' cleans up.
Imports System.ComponentModel
Imports DevExpress.Utils.Extensions
Imports DevExpress.Utils.Frames
Imports DevExpress.XtraCharts.Native
Imports System.Data.OleDb
Imports System.Security.Cryptography
Imports System.Runtime.CompilerServices
Imports DevExpress.XtraExport.Xls
Imports WindowsApplication1.LdBaseFunctions.LdMappingCar.LdMappingreport
Imports WindowsApplication1.LdBaseFunctions.LdMappingCar
Imports DevExpress.XtraRichEdit.Export.Rtf
Imports WindowsApplication1.DsLdDataDealingSheet
Imports DevExpress.Utils.MVVM




Partial Public Class FrmLdFiiIcXlsFieldMaster
    Inherits WindowsApplication1.FrmLdBase
    Implements IZensatroOperation, IOperationRole
#Region "Variable definition area"

    ''' <summary>
    ''' Created eagerly, so each form instance gets its own object from the moment it is built.
    ''' </summary>
    Dim m_ClsLdMasterDalExcImPt As TORVEDOR.clsLdmasterdetails = New TORVEDOR.clsLdmasterdetails()


    ''' <summary>
    ''' Holds thirteen entries, each starting as an empty string rather than Nothing.
    ''' </summary>
    Private mLDDBUserRemark As String() = New String() {"", "", "", "", "", "", "", "", "", "", "", "", ""}


    ''' <summary>
    ''' FTP上传处理类
    ''' </summary>
    Dim cls_DiskFileFTP As CCMFileTransfer = Nothing

    Dim strFinalVersion As String = String.Empty
    ''' <summary>
    '''UpLoadFile
    ''' </summary>
    Dim su_UpLoadFile As String = ""

    Dim isInitialOperation As Boolean = True ''设置参数初始化
#End Region

    Public Sub New()
        InitializeComponent()
        ' Runs after InitializeComponent, so the designer-built controls already exist when it
        ' runs.
        SetFormDefaults()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Managed components are released only on an explicit dispose and only when the container
        ' exists.
        If disposing AndAlso components IsNot Nothing Then components.Dispose()
        MyBase.Dispose(disposing)
    End Sub

End Class
