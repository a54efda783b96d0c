' Sets up a master form for team leader codes. On load it builds the toolbar, lists every code
' from tblidbiteamleaderdst in the DNFillDisplay grid, and shows the first record with editing
' turned off. The grid query fills the shared moDataTable, which load then reads. Option Compare
' Text makes the string compares here, such as the toolbar item name check, ignore case.
Option Compare Text


Partial Public Class frmidbiteamleaderdstmast
    Inherits DevExpress.XtraEditors.XtraForm

#Region " CONTROLS "

#End Region

#Region " DECLARATIONS "

#End Region

#Region " CLOSING "

    Private Sub frmidbiteamleaderdstmast_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing
        ' Every close request is cancelled while IsExiting is false; with the close button also
        ' disabled at load, only code that sets that flag can close the form.
        If (Not Me.IsExiting) Then
            e.Cancel = True
        End If
    End Sub

#End Region

#Region "FORM EVENTS"

    Private Sub frmidbiteamleaderdstmast_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress

        ' Chr(27) is Escape; mCucat is set to "R" before frmRefresh is raised, so handlers already
        ' see it.
        If e.KeyChar = Chr(27) Then
            mCucat = "R"
            RaiseEvent frmRefresh()
        End If

    End Sub

    Private Sub frmidbiteamleaderdstmast_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        moLdcommFunc.LD_DisableCloseButton(Me.Handle)
        Me.Top = 0
        Me.Left = 0
        Me.leRegionCode.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)
        Me.leCityCode.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)
        Me.leBranchCode.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)
        Me.leAgentCode.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)
        Me.leCityMast.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)
        Me.leStateMast.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)

        Try
            Dim laAlist As New ArrayList

            With laAlist
                ' Each entry is a caption, with & marking its access key, then "$" and an index
                ' from 0 to 7, for LD_ToolBar to build brMainMenu items from.
                .Add("&Add$0")
                .Add("&Edit$1")
                .Add("&Delete$2")
                .Add("&Save$3")
                .Add("Ex&cel$4")
                .Add("&Find$5")
                .Add("&Browse$6")
                .Add("E&xit$7")

            End With
            moLDToolBar.LD_ToolBar(Me, brMainMenu, Bar1, laAlist)
            ' This call must come first, because it fills moDataTable; the first row holds the
            ' lowest cTeamleaderdstcode, since the query sorts on it.
            FillDNFillDisplay()
            FillComboBox()

            If moDataTable.Rows.Count > 0 Then
                DisplayRecords(moDataTable.Rows(0)(0).ToString)
            End If

            moLdcommFunc.LD_EnableChange(Me, False)

            Dim loSave As Object

            ' Save starts disabled and every other item enabled, to match the read-only state set
            ' just above.
            For Each loSave In brMainMenu.Items
                If (loSave.name = "Save") Then
                    loSave.enabled = False
                Else
                    loSave.enabled = True
                End If
            Next


        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try

    End Sub

#End Region

#Region " FILL "

    Private Sub FillDNFillDisplay()
        Try
            Dim lcErrMsg As String = ""
            Dim lcSql As String = ""
            lcSql += " Select tblidbiteamleaderdst.cTeamleaderdstcode As cTeamleaderdstcode "
            lcSql += " From tblidbiteamleaderdst tblidbiteamleaderdst Order by tblidbiteamleaderdst.cTeamleaderdstcode "
            moDataTable = ModDataCall.LD_DataTable(lcSql, gcUserId, gcUserPass, gcDataString(0), lcErrMsg)
            ' A reply starting with "99" means success; otherwise the text after those two
            ' characters is shown, and the grid is left unbound.
            If lcErrMsg.Trim.Substring(0, 2) <> "99" Then
                DevExpress.XtraEditors.XtraMessageBox.Show(lcErrMsg.Substring(2).Trim, "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
                Exit Sub
            End If
            ' With no rows, the grid's DataSource stays as it was.
            If moDataTable.Rows.Count > 0 Then
                DNFillDisplay.DataSource = moDataTable.DefaultView
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

#End Region

End Class
