' Loads team leader records into a grid form and shows the first record's details. On load, the
' form builds the toolbar and fills DtFillGrid through fillgrid. It then binds DtFillGrid to
' DNFillDisplay and passes the first row's key to corrosponding, so fillgrid must run before that
' row is read. FormClosing blocks closing unless Modify is True. Option Compare Text makes string
' comparisons, such as the toolbar caption check, case-insensitive.
Option Compare Text

Partial Public Class frmidbiteamleaderdstmast
    Inherits DevExpress.XtraEditors.XtraForm

    Dim objToolBar As LDToolBar
    Dim DtFillGrid As DataTable
    Dim objFunction As LDcommonFunctions
    Dim msg As String
    Private Event SaveSendOtpSuccess As SaveSendOtpSuccessEventHandler
    ''' <summary>
    ''' While this is False, FormClosing cancels every close request, so the form closes only after
    ''' something sets it True.
    ''' </summary>
    Dim Modify As Boolean

    Private Sub frmidbiteamleaderdstmast_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If Modify = False Then
            e.Cancel = True
        End If
    End Sub
    Private Sub frmidbiteamleaderdstmast_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        If e.KeyChar = ChrW(Keys.Escape) Then
            ' msg carries the prompt text that is set just before SaveSuccess is raised.
            msg = "Do you want to close"
            RaiseEvent SaveSuccess()
        End If
    End Sub
    Private Sub frmidbiteamleaderdstmast_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        objFunction.LD_DisableCloseButton(Me.Handle)
        Me.Top = 0
        Me.Left = 0
        ' Space closes the open lookup dropdown on each of these editors.
        leRegionCode.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)
        leCityCode.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)
        leBranchCode.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)
        leAgentCode.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)
        leCityMast.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)
        leStateMast.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)

        Try
            Dim strTBButtons As New ArrayList
            With strTBButtons
                .Add("New")
                .Add("Edit")
                .Add("Save")
                .Add("Cancel")
                .Add("Delete")
                .Add("Close")
                .Add("Print")
                .Add("")
            End With
            objToolBar.LD_ToolBar(Me, brMainMenu, Bar1, strTBButtons)
            fillgrid()
            Display()
            ' The row-count guard keeps an empty result from indexing row 0; the first column of
            ' the first row is the key passed on.
            If DtFillGrid.Rows.Count > 0 Then Call corrosponding(DtFillGrid.Rows.Item(0).Item(0).ToString)
            objFunction.LD_EnableChange(Me, False)
            ' Under Option Compare Text the caption match ignores case; New is disabled and every
            ' other toolbar item is enabled.
            For Each btnItem As Object In brMainMenu.Items
                If btnItem.Caption = "New" Then
                    btnItem.enabled = False
                Else
                    btnItem.enabled = True
                End If
            Next
        Catch ex As Exception
            LD_HandleError(ex, Me)
        End Try
    End Sub

    Private Sub fillgrid()
        Try
            Dim strselect As String
            Dim StrErr As String = ""
            strselect = ""
            strselect += "SELECT Ttlmstcode,ttltlmstcode,MAX(ttlformdate) as ttlformdate  "
            ' The subquery keeps only rows carrying the latest ttlformdate across the whole table.
            strselect += "from dstteamleaderalceCM WHERE cCL_TRDCD1='10440' and ttlformdate = (SELECT max(ttlformdate)  FROM DstTeamleaderALceCM)"

            ' For this gangcdc value, the query gets a random logid filter, is logged before and
            ' after encryption, and is passed encrypted to Display.
            If (gangcdc = "00030") Then
                LgRndText = Rnd()
                strselect = strselect & " and logid = " & LgRndText
                CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Debug, " Update Query : " & strselect)
                strselect = CCMService.Common.CommonCryptoEngine.EncryptSql(strselect, "1")
                CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Debug, " Update Query Encr : " & strselect)
            End If
            DtFillGrid = dtlayerobj.Display(strselect, Oradb, gCompName, gLoginId(0), StrErr, gangcdc)
            ' Display signals success with an error string starting "0,"; anything else shows the
            ' text after the first two characters and stops. A string shorter than two characters
            ' throws, and the Catch hands that exception to LD_HandleError.
            If StrErr.Trim.Substring(0, 2) <> "0," Then
                DevExpress.XtraEditors.XtraMessageBox.Show(StrErr.Substring(2).Trim, "eIM" & " " & Text, MessageBoxButtons.OK)
                Exit Sub
            End If
            ' With no rows, the grid keeps whatever data source it already had.
            If DtFillGrid.Rows.Count > 0 Then
                DNFillDisplay.DataSource = DtFillGrid.DefaultView
            End If
        Catch ex As Exception
            LD_HandleError(ex, Me)
        End Try
    End Sub
End Class
