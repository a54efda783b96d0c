' Drives a DevExpress form for records of tblidbiicmsdst. Loading builds the toolbar, binds a
' navigation grid to every cIcmsdstcode in ascending order, fills the lookups and displays the
' first code, if any. Afterwards every toolbar item except Save is enabled. The form cannot be
' closed unless IsExiting is True, and Escape sets mCucat to "R" and raises frmRefresh.
Option Compare Text

Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports System.ComponentModel
Imports DevExpress.XtraEditors.DXErrorProvider
Imports DevExpress.XtraEditors.Repository


Partial Public Class frmidbiicmsdstmast
    Inherits DevExpress.XtraEditors.XtraForm

    Private moLDToolBar As New LDToolBar
    Private moDataTable As New DataTable
    Private moLdcommFunc As New LDcommonFunctions

    Public Sub New()

        ' This call is required by the designer.
        WaitForm.Instance("Loading...", Me) = True
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    Private Sub frmidbidealermast_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        If IsExiting = False Then
            ' Cancelling here blocks every close request until IsExiting is set to True.
            e.Cancel = True
        End If
    End Sub

    Private Sub frmidbidealermast_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Me.KeyPress
        If e.KeyChar = ChrW(Keys.Escape) Then
            mCucat = "R"
            RaiseEvent frmRefresh()
        End If
    End Sub

    Private Sub frmidbidealermast_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        moLdcommFunc.LD_DisableCloseButton(Me.Handle)
        ' Space is set as the key that closes each lookup's dropdown.
        leRegionCode.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)
        leCityCode.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)
        leBranchCode.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)
        leTeamLeaderDSTCode.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)
        leAgentCategoryCode.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)
        leCityMast.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)
        leStateMast.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)
        Me.Top = 0
        Me.Left = 0
        Try
            Dim laButton As New ArrayList
            With laButton
                ' Each entry is a caption, with & before its access key, followed by $ and a
                ' number.
                .Add("&Add$0")
                .Add("&Edit$1")
                .Add("&Delete$2")
                .Add("&Save$3")
                .Add("Exce&l$4")
                .Add("Sear&ch$5")
                .Add("&Browse$6")
                .Add("E&xit$7")
            End With

            moLDToolBar.LD_ToolBar(Me, brMainMenu, Bar1, laButton)
            ' The grid must be filled first, because the next steps read moDataTable.
            FillDNFillDisplay()
            FillComboBox()
            If moDataTable.Rows.Count > 0 Then
                ' Column 0 holds cIcmsdstcode, so the lowest code in sort order is displayed.
                DisplayRecords(moDataTable.Rows(0)(0).ToString)
            End If

            moLdcommFunc.LD_EnableChange(Me, False)
            For Each lsCaption In brMainMenu.Items
                ' Only the item named "Save" is disabled, since there is nothing to save until an
                ' edit begins.
                If lsCaption.name = "Save" Then
                    lsCaption.enabled = False
                Else
                    lsCaption.enabled = True
                End If
            Next
            WaitForm.Instance("Loading...") = False
        Catch loException As Exception
            WaitForm.Instance("Loading...") = False
            CatchOperations(loException, Me)
        End Try


    End Sub

    Private Sub FillDNFillDisplay()
        Dim lcErrStr, lcFSQry As String
        Try
            lcErrStr = ""
            lcFSQry = ""

            lcFSQry = lcFSQry + " Select tblidbiicmsdst.cIcmsdstcode as cIcmsdstcode from tblidbiicmsdst tblidbiicmsdst "
            lcFSQry = lcFSQry + " Order By tblidbiicmsdst.cIcmsdstcode "

            ' This replaces moDataTable, which Load then reads.
            moDataTable = ModDataCall.LD_DataTable(lcFSQry, gcUserId, gcUserPass, gcDataString(0), lcErrStr)
            ' The call succeeded only if the error string starts with "99". Otherwise, the text
            ' after the first two characters is shown and the grid is left unbound.
            If lcErrStr.Trim.Substring(0, 2) <> "99" Then
                XtraMessageBox.Show((lcErrStr.Substring(2)).Trim, "ZENSATRO - " & Text, MessageBoxButtons.OK)
                Exit Sub
            End If

            ' With no rows, the grid keeps whatever data source it already had.
            If moDataTable.Rows.Count > 0 Then
                DNFillDisplay.DataSource = moDataTable.DefaultView
            End If
        Catch loException As Exception
            CatchOperations(loException, Me)
        End Try

    End Sub

End Class
