' Shows sub-product master records in a form. On load it sets up the toolbar from a list of
' permission keys and fetches the full record list through loOthers.getSubProductMaster with mode
' 1. That list is converted by LD_RecordReturn into ldtSubProductMaster and bound to the
' navigator. The first row's key is then passed to fillText, which fetches that one record with
' mode 2 and copies its fields into the editors. Closing is refused while lgDataOK is False, and
' Escape raises CloseMode_Event instead of closing the form directly.
Option Compare Text
Imports DevExpress.Utils
Imports DevExpress.XtraEditors


Partial Public Class FrmSubProductMaster
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

    Private loToolBar As LDToolBar
    Private ldtSubProductMaster As DataTable
    Private loFrmcm As LDcommonFunctions
    Private gstrLastRcdSelected As String
    Private lgDataOK As Boolean
    Private loOthers As TORVEDOR.clsMasterother

#Region "Events Declaration"
    Private Event CloseMode_Event As CloseMode_EventEventHandler
    Private Event AddMode_Event As AddMode_EventEventHandler
    Private Event ModifyMode_Event As ModifyMode_EventEventHandler
    Private Event SaveMode_Event As SaveMode_EventEventHandler
    Private Event CancelMode_Event As CancelMode_EventEventHandler
    Private Event DeleteMode_Event As DeleteMode_EventEventHandler
#End Region

    ''' <summary>
    ''' The form can only close once lgDataOK is True; otherwise every close attempt is cancelled.
    ''' </summary>
    Private Sub FrmSubProductMaster_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        If Not lgDataOK Then e.Cancel = True
    End Sub

    Private Sub FrmSubProductMaster_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Me.KeyPress
        ' ChrW(27) is the Escape character; the last selected record is cleared before the close
        ' event is raised.
        If e.KeyChar = ChrW(27) Then
            gstrLastRcdSelected = ""
            RaiseEvent CloseMode_Event()
        End If
    End Sub

    Private Sub FrmSubProductMaster_Load(sender As Object, e As EventArgs) Handles MyBase.Load


        ' Pressing Space opens or closes the product lookup and both date pickers.
        leProductCode.Properties.CloseUpKey = New KeyShortcut(Keys.Space)
        dtxtStartDate.Properties.CloseUpKey = New KeyShortcut(Keys.Space)
        dtxtEndDate.Properties.CloseUpKey = New KeyShortcut(Keys.Space)

        ' Both date pickers start at today's date.
        dtxtStartDate.DateTime = Now.Date.ToString("dd-MMM-yyyy")
        dtxtEndDate.DateTime = Now.Date.ToString("dd-MMM-yyyy")
        loFrmcm.LD_DisableCloseButton(Me.Handle)
        Me.Top = 0
        Me.Left = 0
        Try
            ' Permission keys for the ordinary actions and their approval counterparts are handed
            ' to LD_ToolBar to build the toolbar.
            Dim laArrLst As New ArrayList
            With laArrLst
                .Add("SubProductMaster_Append")
                .Add("SubProductMaster_Modify")
                .Add("SubProductMaster_Remove")
                .Add("SubProductMaster_List")

                .Add("ApprovedSubProductMaster_Approval")
                .Add("ApprovedSubProductMaster_Append")
                .Add("ApprovedSubProductMaster_Modify")
                .Add("ApprovedSubProductMaster_Remove")
            End With
            loToolBar.LD_ToolBar(Me, brMainMenu, Bar1, laArrLst)
            ' IniDataTables must fill ldtSubProductMaster before the row count is read just below.
            IniDataTables()
            FillGrid()
            grVwSubProduct.ColumnPanelRowHeight = 30

            ' The first column of the first row is the record key passed to fillText.
            If ldtSubProductMaster.Rows.Count > 0 Then fillText(ldtSubProductMaster.Rows(0)(0).ToString)
            fillNavigator()
            loFrmcm.LD_EnableChange(Me, False)

            ' At load every toolbar item is shown except the one tagged "Save"; Option Compare
            ' Text makes that tag match ignore case.
            For Each loItem In brMainMenu.Items
                If loItem.Tag = "Save" Then
                    loItem.Visible = False
                Else
                    loItem.Visible = True
                End If
            Next
            WaitForm.Visible = False
        Catch ex As Exception : LD_CatchErr(ex, Me)
        End Try

    End Sub
    Private Sub IniDataTables()
        Try
            Dim lgstrOutput As String
            Dim lgErrorMsg As String = ""
            ' Mode 1 with an empty key fetches the list that feeds the navigator; fillText uses
            ' mode 2 with a specific code.
            lgstrOutput = loOthers.getSubProductMaster(gVarUserCode, 1, "", gVarDealerSysCode)

            ldtSubProductMaster = LD_RecordReturn(lgstrOutput, gVarDBLocalDateFormat, gDBDateFormat, gVarOpenRights(0),
                                             lgErrorMsg, gVarDealerSysCode)

            ' The first two characters of the message are a status compared with gMsgSuccess0, and
            ' the rest is the text shown. For "XYNo data", "XY" is compared and "No data" is
            ' displayed. A message shorter than two characters throws and is handled by
            ' LD_CatchErr.
            If lgErrorMsg.Trim().Substring(0, 2) <> gMsgSuccess0 Then
                Dim loDG As System.Windows.Forms.DialogResult
                loDG = XtraMessageBox.Show(lgErrorMsg.Substring(2).Trim(), gStrMessageCaption + " " + Me.Text, MessageBoxButtons.OK)
                Exit Sub
            End If


            If ldtSubProductMaster.Rows.Count > 0 Then
                ' The navigator is bound only when rows came back, so an empty result leaves it
                ' unbound.
                DNFillDisplay.DataSource = ldtSubProductMaster.DefaultView
            End If
        Catch ex As Exception
            LD_CatchErr(ex, Me)
        End Try

    End Sub

    Private Sub fillText(pStr As String)
        Try
            Dim ldtLocalTable As DataTable
            Dim lgstrOutput As String = ""

            ' In Visual Basic an empty string equals Nothing, so both an empty key and a missing
            ' key return without a fetch.
            If pStr = Nothing Then Exit Sub
            Dim strMessage As String = ""
            lgstrOutput = loOthers.getSubProductMaster(gVarUserCode, 2, pStr.Trim, gVarDealerSysCode)
            ldtLocalTable = LD_RecordReturn(lgstrOutput, gVarDBLocalDateFormat, gDBDateFormat, gVarOpenRights(0),
                                                strMessage, gVarDealerSysCode)
            ' Unlike IniDataTables, a failure status here is only shown and the method carries on
            ' to the row check.
            If strMessage.Trim().Substring(0, 2) <> gMsgSuccess0 Then
                Dim loDG As System.Windows.Forms.DialogResult
                loDG = XtraMessageBox.Show(strMessage.Substring(2).Trim(), gStrMessageCaption + " " + Me.Text, MessageBoxButtons.OK)

            End If
            ' When no row is found, the editors keep whatever they showed before.
            If ldtLocalTable.Rows.Count = 0 Then Exit Sub
            ctxtSubProductcode.Text = Trim(ldtLocalTable(0)(gDBSubProductCode).ToString)
            ctxtSubProductName.Text = Trim(ldtLocalTable(0)(gDBSubProductname).ToString)
            leProductCode.Text = ldtLocalTable(0)(gDBProductCode).ToString
            ctxtProductName.Text = Trim(ldtLocalTable(0)(gDBProductName).ToString)
            ' A DBNull date clears the picker instead of assigning DBNull to it.
            If Not IsDBNull(ldtLocalTable(0)(gDBValidfrom)) Then
                dtxtStartDate.EditValue = ldtLocalTable(0)(gDBValidfrom)
            Else
                dtxtStartDate.EditValue = Nothing
            End If

            If Not IsDBNull(ldtLocalTable(0)(gDBValidtill)) Then
                dtxtEndDate.EditValue = ldtLocalTable(0)(gDBValidtill)
            Else
                dtxtEndDate.EditValue = Nothing
            End If
            ctxtApprovedBy.Text = Trim(ldtLocalTable(0)(gDBApprovedBy).ToString)
            ctxtRemarks.Text = Trim(ldtLocalTable(0)(gDBremarks).ToString)
        Catch ex As Exception
            LD_CatchErr(ex, Me)
        End Try

    End Sub

End Class
