' Declares, inside this form class, eight private delegate types, each describing a Sub with no
' parameters and no return value.
Imports TORVEDOR
Imports Oracle.ManagedDataAccess.Client
Imports DevExpress.XtraPdfViewer
Imports System.Drawing.Drawing2D
Imports System.Math
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraCharts
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraSplashScreen
Imports DevExpress.XtraTreeList
Imports DevExpress.XtraGrid
Imports DevExpress.XtraReports.UI

Partial Public Class FrmLdTerminalParameters
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Being private and nested, these types can be used only within this class and its other
    ''' partial parts; any parameterless Sub fits each one.
    ''' </summary>
    Private Delegate Sub UiDelegate1()
    Private Delegate Sub UiDelegate2()
    Private Delegate Sub UiDelegate3()
    Private Delegate Sub UiDelegate4()
    Private Delegate Sub UiDelegate5()
    Private Delegate Sub UiDelegate6()
    Private Delegate Sub UiDelegate7()
    Private Delegate Sub UiDelegate8()

End Class
