' Lists product master records in a grid and loads one product's fields into the edit controls,
' routes toolbar clicks to events by item name, and resets the form to add mode on request. Fill
' and FillDisplayDtls build their query with the same getProductMaster call, passing an empty code
' for the grid and a trimmed product code for a single record, and both rely on clsclsMaster being
' set before they run. str_Operation is shared state: the Escape handler and the clear routine set
' it to mark the current mode. Option Compare Text makes every string comparison here
' case-insensitive.
Option Compare Text

Imports TORVEDOR
Imports DevExpress.XtraEditors

Partial Public Class FrmProductMaster
    Inherits DevExpress.XtraEditors.XtraForm

#Region "Global Area"
    Dim ToolBar As LDToolBar
    Private dtDTL As DataTable
    Private CommonFunction As LDcommonFunctions
    Private str_Operation As String
    Private flgClosing As Boolean
    Private clsclsMaster As clsMasterother
#End Region

    Private Event SaveClicked As SaveClickedEventHandler
    Private Event ExitClicked As ExitClickedEventHandler
    Private Event SearchClicked As SearchClickedEventHandler
    Private Event FrontClicked As FrontClickedEventHandler
    Private Event RearClicked As RearClickedEventHandler
    Private Event BackClicked As BackClickedEventHandler

#Region "Form Level Events and functions"

    Private Sub FrmProductMaster_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Every close attempt is cancelled while flgClosing is False, so code that closes the form
        ' must set it to True first.
        If flgClosing = False Then e.Cancel = True
    End Sub

    Private Sub FrmProductMaster_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        If e.KeyChar = Chr(Keys.Escape) Then
            ' DeleteClicked handlers can read this marker to tell an Escape press from a toolbar
            ' Delete click.
            str_Operation = "ClearFormWantText"
            RaiseEvent DeleteClicked()
        End If
    End Sub

#End Region

#Region "Fill function Title"
    Private Sub Fill()
        Try
            Dim str As String
            Dim mMsg As String = ""
            ' Same builder call as in FillDisplayDtls, but with an empty code in place of a
            ' product code.
            str = clsclsMaster.getProductMaster(gstrCompcode, 1, "", gstrDBName)
            dtDTL = clsDataAccess.GetDataTable(str, gstrIniFile, gstrTransLogPath, gintTransLogFileSize(0), mMsg, gstrDBName)
            If mMsg.Trim.Substring(0, 2) <> "TextOpmessage" Then
                ' The first two characters of mMsg are treated as a status prefix, so only the
                ' text after them is shown, and loading stops there.
                Dim message = XtraMessageBox.Show(mMsg.Substring(2).Trim, "Error" + Me.Text, MessageBoxButtons.OK)
                Exit Sub
            End If
            ' An empty result leaves the grid's previous data source in place rather than binding
            ' an empty view.
            If dtDTL.Rows.Count > 0 Then
                DNFillDisplay.DataSource = dtDTL.DefaultView
                DNFillDisplay.Refresh()
            End If
        Catch ex As Exception
            ImportantMsg(ex, Me)
        Finally
        End Try
    End Sub
#End Region

#Region "Fill Display Title"
    Private Sub FillDisplayDtls(ByVal strFileNo As String)
        Try
            Dim dtName As DataTable
            Dim mMsg As String = ""
            Dim str As String = ""
            strFileNo = strFileNo.Trim
            ' After Trim, a blank or all-space code compares equal to Nothing in VB, so nothing is
            ' queried.
            If strFileNo = Nothing Then Exit Sub

            str = clsclsMaster.getProductMaster(gstrCompcode, 1, strFileNo.Trim, gstrDBName)

            dtName = clsDataAccess.GetDataTable(str, gstrIniFile, gstrTransLogPath, gintTransLogFileSize(0), mMsg, gstrDBName)
            If mMsg.Trim.Substring(0, 2) <> "TextOpmessage" Then
                Dim message = XtraMessageBox.Show(mMsg.Substring(2).Trim, "Error" + Me.Text, MessageBoxButtons.OK)

            End If
            If dtName.Rows.Count = 0 Then
                Exit Sub
            End If
            ' Only the first returned row is read, and each text field is trimmed of padding.
            ctxtProductcode.Text = Trim(dtName(0)("PRODCODE").ToString)
            ctxtProductName.Text = Trim(dtName(0)("PRODTEXT").ToString)
            ' A DBNull date clears the editor instead of assigning DBNull to EditValue.
            If Not IsDBNull(dtName(0)("StartDate")) Then
                dtxtStartDate.EditValue = dtName(0)("StartDate")
            Else
                dtxtStartDate.EditValue = Nothing
            End If
            If Not IsDBNull(dtName(0)("EndDate")) Then
                dtxtEndDate.EditValue = dtName(0)("EndDate")
            Else
                dtxtEndDate.EditValue = Nothing
            End If
            ctxtApprovedBy.Text = Trim(dtName(0)("ApprovedBy").ToString)
            ctxtRemarks.Text = Trim(dtName(0)("REMARKS").ToString)

        Catch ex As Exception
            ImportantMsg(ex, Me)
        Finally
        End Try
    End Sub
#End Region

#Region "BAR ITEM IMPLEMENTATION"

    'BAR ITEM IMPLEMENTATION
    Private Sub brMainMenu_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles brMainMenu.ItemClick
        Try
            ' Names are matched case-insensitively, for example "save" still raises SaveClicked,
            ' and an unmatched name does nothing.
            If e.Item.Name = "New" Then
                RaiseEvent NewClicked()
            ElseIf e.Item.Name = "Edit" Then
                RaiseEvent EditClicked()
            ElseIf e.Item.Name = "Save" Then
                RaiseEvent SaveClicked()
            ElseIf e.Item.Name = "Delete" Then
                RaiseEvent DeleteClicked()
            ElseIf e.Item.Name = "Back" Then
                RaiseEvent BackClicked()
            ElseIf e.Item.Name = "Cancel" Then
                RaiseEvent CancelClicked()
            ElseIf e.Item.Name = "Exit" Then
                RaiseEvent ExitClicked()
            ElseIf e.Item.Name = "Search" Then
                RaiseEvent SearchClicked()
            ElseIf e.Item.Name = "Front" Then
                RaiseEvent FrontClicked()
            ElseIf e.Item.Name = "Rear" Then
                RaiseEvent RearClicked()
            End If
        Catch ex As Exception
            ImportantMsg(ex, Me)
        Finally
        End Try
    End Sub

#End Region

#Region "Common Functions"
    Private Sub cgfFrmClear_FocusFirst() Handles Me.ClearRequested
        Dim strMessage As String = "ClearFormMessage"
        Dim strTitle As String = "ClearFormTitle"
        ' If the user declines the confirmation, the form and toolbar stay as they were.
        If Not ConfirmMessage(strMessage, strTitle) Then Exit Sub
        CommonFunction.LD_ClearControls(Me)
        str_Operation = "Add"
        CommonFunction.LD_EnableChange(Me, True)
        ToolBar.LD_EnableDisableToolBar(brMainMenu, "ADD,")
        ' After the toolbar is switched to add mode, Delete and Back are also disabled, matched by
        ' caption, not by name.
        For Each item In brMainMenu.Items
            If item.Caption = "Delete" Or item.Caption = "Back" Then
                item.Enabled = False
            End If
        Next
        ' The date editors' text is blanked explicitly after the general clear.
        dtxtStartDate.Text = ""
        dtxtEndDate.Text = ""
        ' Focus lands on the product code, the first field entered for a new record.
        ctxtProductcode.Focus()
    End Sub

#End Region
End Class
