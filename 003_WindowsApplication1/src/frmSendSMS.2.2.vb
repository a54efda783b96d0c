' Holds the state of a form for sending text messages, and its constructor sets a wait indicator
' before building the designer controls; Option Compare Text makes this file's string comparisons
' case-insensitive.
Option Compare Text

Imports LdSchil.SQLServer.Common
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.Utils.Menu
Imports DevExpress.XtraBars
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid

Partial Public Class frmSendSMS
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

    Dim moLdcommFunc As New LDcommonFunctions
    Dim moDataTable As New DataTable
    Dim moLogtable As New DataTable
    Dim moblanktable As New DataTable
    Dim moLDToolBar As New LDToolBar
    Dim repochkclient As New RepositoryItemCheckEdit
    Dim repoMemoExEdit As New RepositoryItemMemoExEdit
    ''' <summary>
    ''' Upper bound 13 gives fourteen slots, indexes 0 through 13.
    ''' </summary>
    Dim moArraySMSSetting(13) As String
    Dim mnsmsprovider As Integer = 0
    Dim mbEditMessage As Boolean = False
    Dim lcfile As String = ""

    Public Sub New()

        ' Set before InitializeComponent so the indicator is in place while the controls are
        ' created.
        WaitForm.Instance("Loading...", Me) = True
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub


End Class
