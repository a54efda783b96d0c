' Partial form class whose shown part builds the designer controls on construction and creates a
' grid appearance object tied to an INI file beside the executable.
Imports TORVEDOR

Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraEditors.Repository
Imports System.Text.Json.Serialization
Imports DevExpress.Utils.CommonDialogs.Internal
Imports DevExpress.XtraCharts.Native
Imports System.Net.WebRequestMethods

Imports System.Drawing.Printing
Imports DevExpress.XtraPdfViewer.Bookmarks


Imports DevExpress.CodeParser

Imports System.Runtime.ExceptionServices

Partial Public Class frmRptAccountSummary
    Private Saving As Boolean = False

    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Field initializers run before the constructor body, so this object exists before
    ''' InitializeComponent; the path comes from Application.StartupPath, so MyConfig.ini must sit
    ''' in the executable's folder.
    ''' </summary>
    Dim xActives As DevExpress.XtraGrid.Design.XAppearances = New DevExpress.XtraGrid.Design.XAppearances(Application.StartupPath & "\MyConfig.ini")

End Class
