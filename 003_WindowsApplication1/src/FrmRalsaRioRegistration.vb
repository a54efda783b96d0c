' Part of a DevExpress XtraForm that also implements IMenuDetails, holding its instance fields,
' constructor and disposal. The constructor builds the designer controls and then calls
' OnInitialise, while Dispose frees the designer's component container before the base form cleans
' up.
Imports CCMService.Common
Imports DevExpress.CodeParser
Imports DevExpress.Spreadsheet
Imports DevExpress.Tutorials
Imports DevExpress.Utils
Imports DevExpress.Utils.Gesture
Imports DevExpress.Utils.Text
Imports DevExpress.XtraCharts

Partial Public Class FrmRalsaRioRegistration
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

    ''' <summary>
    ''' Required designer variable.
    ''' </summary>
    Private components As System.ComponentModel.IContainer

    Dim mCucat As String = String.Empty

#Region "Variables"

    Dim IsExiting As Boolean = False
    Dim mclstoolbar As LDToolBar = Nothing
    Dim moclsValidate As clsValidate = Nothing
    Dim moCcmTooltip As CCMToolTipCtrl = Nothing
    Dim moRejectLst As RejectionDetailList = Nothing
#End Region
    Dim FileDialog As New OpenFileDialog()
    Dim mcfile As String = String.Empty
#Region "Constructor"
    Public Sub New()
        ' This call is required by the designer.
        InitializeComponent()
        ' This runs only after InitializeComponent, so any controls it uses already exist.
        OnInitialise()

    End Sub
#End Region

    ''' <summary>
    ''' Clean up any resources being used.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The container is disposed only on an explicit Dispose. When called from a finalizer,
        ' disposing is False and managed objects are left alone.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

#Region "Functions"
    ''' <summary>
    ''' This field is Public, so code outside the form can read or replace it. It stays Nothing
    ''' until something assigns it.
    ''' </summary>
    Public dt As DataTable = Nothing
    Dim onimportflag As Boolean = False
    Dim lnnooffiles As Integer = 1
    Dim bool50file As Boolean = False
    Dim booluploadapi As Boolean = False
    Dim boolnofile As Boolean = False
    Dim lodataset As DataSet = New DataSet()
    Dim Token As String = Nothing
    Dim mResponse As String = String.Empty
#End Region
End Class
