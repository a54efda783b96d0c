' Maintains the e-KYC brokerage scheme screen. It reads lists through getAcEkycBrokerageScheme in
' modes 1 (per firm), 2 and 3, passing each returned XML string to clscommon.FillDataTable, which
' returns the DataTable that gets bound. Load builds the toolbar, takes the scheme id from the
' first mode-3 row and binds the mode-3 list to DNFillDisplay; loaddata fills seven lookup editors
' and may only run while lefirmname has a value. The New button switches the form into edit mode,
' and Escape returns the toolbar to its browse state. Option Compare Text makes every string
' comparison here case-insensitive, including the button-name and status-code checks.
Option Compare Text

Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraGrid.Views.BandedGrid
Imports DevExpress.XtraGrid.Views.Grid

Partial Public Class frmAcEkycBrokerageScheme
    Inherits DevExpress.XtraEditors.XtraForm

    Dim ldtoolbar As LDToolBar
    ''' <summary>
    ''' Last list read by LoadListGridQryWise; the navigator is bound to its DefaultView, not to the
    ''' table itself.
    ''' </summary>
    Dim dtDisplayEkyc As DataTable
    Dim ldcommonFunction As LDcommonFunctions

    ''' <summary>
    ''' Filled in Load from the BROK_GEN_ID column of the first mode-3 row and handed to
    ''' LoadListGridQryWise.
    ''' </summary>
    Dim EkycBrokGenId As String
    ''' <summary>
    ''' Holds the toolbar action in progress; New sets it to "New".
    ''' </summary>
    Dim StrUserAction As String
    Dim objclsClientMasterSetting As TORVEDOR.clsMasterClientsetting

    ''' <summary>
    ''' Reads mode 1 for the chosen firm and binds it to five lookups that differ only in the
    ''' caption of their single column, then reads mode 1 again for leDelivery and mode 2 for
    ''' leDpSchemeCode. EditValue.ToString() throws when lefirmname is Nothing, which is why Load
    ''' checks the firm before calling this.
    ''' </summary>
    Public Function loaddata()
        Dim strxml As String = ""
        Dim retStr As String = ""
        Dim dtData As DataTable = Nothing
        strxml = objclsClientMasterSetting.getAcEkycBrokerageScheme(CHANNEL_ID, 1, lefirmname.EditValue.ToString().Trim, "", gCurrentPType)
        dtData = clscommon.FillDataTable(strxml, getConnectionString, gDbFlag, gCurrentExchange(0), retStr, gCurrentPType)

        ' Each lookup is set up only while it has no data source. Repeat calls therefore add no
        ' duplicate columns, and each call binds the data it has just loaded.
        If leIntraday.Properties.DataSource Is Nothing Then
            leIntraday.Properties.DataSource = dtData
            leIntraday.Properties.SearchMode = SearchMode.AutoComplete
            leIntraday.Properties.ShowDropDown = ShowDropDown.Never
            leIntraday.Properties.ShowPopupShadow = False
            ' Display and value members are both cPara, so the editor's value is the cPara field
            ' of the picked row.
            leIntraday.Properties.Columns.Add(New LookUpColumnInfo(cPara, 20, cCoaParen))
            leIntraday.Properties.DisplayMember = cPara
            leIntraday.Properties.ValueMember = cPara
        End If
        leIntraday.Properties.DataSource = dtData
        If lefuture.Properties.DataSource Is Nothing Then
            lefuture.Properties.DataSource = dtData
            lefuture.Properties.SearchMode = SearchMode.AutoComplete
            lefuture.Properties.ShowDropDown = ShowDropDown.Never
            lefuture.Properties.ShowPopupShadow = False
            lefuture.Properties.Columns.Add(New LookUpColumnInfo(cPara, 20, cCoaParen))
            lefuture.Properties.DisplayMember = cPara
            lefuture.Properties.ValueMember = cPara
        End If
        lefuture.Properties.DataSource = dtData
        If leCurrency.Properties.DataSource Is Nothing Then
            leCurrency.Properties.DataSource = dtData
            leCurrency.Properties.SearchMode = SearchMode.AutoComplete
            leCurrency.Properties.ShowDropDown = ShowDropDown.Never
            leCurrency.Properties.ShowPopupShadow = False
            leCurrency.Properties.Columns.Add(New LookUpColumnInfo(cPara, 20, cCoaDesc))
            leCurrency.Properties.DisplayMember = cPara
            leCurrency.Properties.ValueMember = cPara
        End If
        leCurrency.Properties.DataSource = dtData
        If leOption.Properties.DataSource Is Nothing Then
            leOption.Properties.DataSource = dtData
            leOption.Properties.SearchMode = SearchMode.AutoComplete
            leOption.Properties.ShowDropDown = ShowDropDown.Never
            leOption.Properties.ShowPopupShadow = False
            leOption.Properties.Columns.Add(New LookUpColumnInfo(cPara, 20, cTradeArea))
            leOption.Properties.DisplayMember = cPara
            leOption.Properties.ValueMember = cPara
        End If
        leOption.Properties.DataSource = dtData
        If leMFO.Properties.DataSource Is Nothing Then
            leMFO.Properties.DataSource = dtData
            leMFO.Properties.SearchMode = SearchMode.AutoComplete
            leMFO.Properties.ShowDropDown = ShowDropDown.Never
            leMFO.Properties.ShowPopupShadow = False
            leMFO.Properties.Columns.Add(New LookUpColumnInfo(cPara, 20, cDpAcNo))
            leMFO.Properties.DisplayMember = cPara
            leMFO.Properties.ValueMember = cPara
        End If
        leMFO.Properties.DataSource = dtData
        dtData = Nothing

        ' A second mode-1 read for the same firm feeds leDelivery, whose column caption is
        ' cCatType.
        strxml = objclsClientMasterSetting.getAcEkycBrokerageScheme(CHANNEL_ID, 1, lefirmname.EditValue.ToString().Trim, "", gCurrentPType)
        dtData = clscommon.FillDataTable(strxml, getConnectionString, gDbFlag, gCurrentExchange(0), retStr, gCurrentPType)

        If leDelivery.Properties.DataSource Is Nothing Then
            leDelivery.Properties.DataSource = dtData
            leDelivery.Properties.SearchMode = SearchMode.AutoComplete
            leDelivery.Properties.ShowDropDown = ShowDropDown.Never
            leDelivery.Properties.ShowPopupShadow = False
            leDelivery.Properties.Columns.Add(New LookUpColumnInfo(cPara, 20, cCatType))
            leDelivery.Properties.DisplayMember = cPara
            leDelivery.Properties.ValueMember = cPara
        End If
        leDelivery.Properties.DataSource = dtData

        dtData = Nothing
        ' Mode 2 takes no firm, so leDpSchemeCode lists the same rows whichever firm is chosen,
        ' showing and returning the cBankCode field.
        strxml = objclsClientMasterSetting.getAcEkycBrokerageScheme(CHANNEL_ID, 2, "", "", gCurrentPType)
        dtData = clscommon.FillDataTable(strxml, getConnectionString, gDbFlag, gCurrentExchange(0), retStr, gCurrentPType)
        If leDpSchemeCode.Properties.DataSource Is Nothing Then
            leDpSchemeCode.Properties.DataSource = dtData
            leDpSchemeCode.Properties.SearchMode = SearchMode.AutoComplete
            leDpSchemeCode.Properties.ShowDropDown = ShowDropDown.Never
            leDpSchemeCode.Properties.ShowPopupShadow = False
            leDpSchemeCode.Properties.Columns.Add(New LookUpColumnInfo(cBankCode, 20, cBank))
            leDpSchemeCode.Properties.DisplayMember = cBankCode
            leDpSchemeCode.Properties.ValueMember = cBankCode
        End If
    End Function

    ''' <summary>
    ''' Escape, once confirmed, puts the toolbar back into the state Load sets: every bar item
    ''' enabled except Ok, and each Tag reset to the item's name. The form stays open, and any
    ''' exception goes to LD_ErrorHandler.
    ''' </summary>
    Private Sub frmAcEkycBrokerageScheme_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        Try
            If e.KeyCode = Keys.Escape Then
                If XtraMessageBox.Show(MsgClosing, MsgText & Text, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                    Me.Cursor = Cursors.WaitCursor
                    For Each BarItem In brMainMenu.Items
                        If BarItem.Name = BtnName.ConnToOk Then
                            BarItem.Enabled = False
                        Else
                            BarItem.Enabled = True
                        End If
                        BarItem.Tag = BarItem.Name
                    Next
                    Me.Cursor = Cursors.Default
                End If

            End If
        Catch ex As Exception
            LD_ErrorHandler(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Order matters here: the toolbar is built before its items are enabled, and the lookups are
    ''' filled before LoadListGridQryWise binds the navigator.
    ''' </summary>
    Private Sub frmAcEkycBrokerageScheme_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Called outside the Try, so an exception here is not passed to LD_ErrorHandler.
        ldcommonFunction.LD_DisableCloseButton(Me.Handle)
        Dim StrMaximise As String = "", strcheckdefaultexchange As String

        Me.Top = 0
        Me.Left = 0

        Try
            ' KeyPreview lets the form's KeyDown handler see Escape even while a child editor has
            ' focus.
            Me.KeyPreview = True
            brMainMenu.Images = imgBrokSchemeMaster
            Dim MenuArray As New ArrayList
            Dim MenuArrayForSelected As String = ""
            With MenuArray
                .Add(BtnName.ConnToNew)
                .Add(BtnName.ConnToUpdate)
                .Add(BtnName.ConnToOk)
                .Add(BtnName.ConnToPrint)
                .Add(BtnName.ConnToHelp)
                .Add(BtnName.ConnToClose)
            End With

            ldtoolbar.LD_ToolBar(Me, brMainMenu, Bar2, MenuArray)
            ldcommonFunction.LD_EnableChange(Me, False)

            Dim strxml As String = ""
            Dim dt As New DataTable()
            ' Mode 3 is read here only to take the id from its first row; LoadListGridQryWise
            ' repeats the same query to get the list.
            strxml = objclsClientMasterSetting.getAcEkycBrokerageScheme(CHANNEL_ID, 3, "", "", gCurrentPType)
            dt = clscommon.FillDataTable(strxml, getConnectionString, gDbFlag, gCurrentExchange(0), MsgText, gCurrentPType)
            ' With no rows, EkycBrokGenId stays Nothing.
            If dt.Rows.Count > 0 Then EkycBrokGenId = dt.Rows(0)("BROK_GEN_ID")

            For Each BarItem In brMainMenu.Items
                If BarItem.Name = BtnName.ConnToOk Then
                    BarItem.Enabled = False
                Else
                    BarItem.Enabled = True
                End If
                BarItem.Tag = BarItem.Name
            Next

            ' When a firm is already chosen, the lookups are filled before the navigator is bound,
            ' so bound values have data sources to resolve against.
            If lefirmname.EditValue IsNot Nothing Then loaddata()
            LoadListGridQryWise(EkycBrokGenId)
            ' The shared wait form is hidden only after the list loads; an exception earlier in
            ' the Try skips this line.
            WaitForm.Instance.Visible = False
            LD_LayOutFileLoad(Me)
        Catch ex As Exception
            LD_ErrorHandler(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' The parameter shadows the field of the same name. The status string is trimmed, and its
    ''' first two characters are compared with SuccessCode while the rest is the message. For a
    ''' status of "E1No data", the code part is "E1" and the box shows "No data".
    ''' </summary>
    Private Sub LoadListGridQryWise(ByVal EkycBrokGenId As String)
        Try

            Dim StrMsgText As String = ""
            Dim strxml As String = ""

            strxml = objclsClientMasterSetting.getAcEkycBrokerageScheme(CHANNEL_ID, 3, "", "", gCurrentPType)
            dtDisplayEkyc = clscommon.FillDataTable(strxml, getConnectionString, gDbFlag, gCurrentExchange(0), StrMsgText, gCurrentPType)

            ' A status shorter than two characters makes Substring throw, and the Catch hands that
            ' to LD_ErrorHandler.
            If StrMsgText.Trim.Substring(0, 2) <> SuccessCode Then
                XtraMessageBox.Show(StrMsgText.Trim.Substring(2), MsgText & Text, MessageBoxButtons.OK)
                Exit Sub
            End If

            If dtDisplayEkyc IsNot Nothing Then
                ' An empty result leaves DNFillDisplay on whatever source it already had, so an
                ' earlier list stays visible.
                If dtDisplayEkyc.Rows.Count > 0 Then
                    DNFillDisplay.DataSource = dtDisplayEkyc.DefaultView
                End If
            End If

        Catch ex As Exception
            LD_ErrorHandler(ex, Me)
        End Try

    End Sub

    ''' <summary>
    ''' New clears and enables the editors, then LD_EnableDisableToolBar adjusts the bar for New. Ok
    ''' and Update are disabled after that call, whatever state it left them in.
    ''' </summary>
    Private Sub frmAcEkycBrokerageScheme_ToolBarNewClick() Handles Me.ToolBarNewClick
        Dim StrMsgText As String = ""

        Try
            StrUserAction = "New"

            ldcommonFunction.LD_ClearControls(Me)
            ldcommonFunction.LD_EnableChange(Me, True)

            ldtoolbar.LD_EnableDisableToolBar(brMainMenu, BtnName.ConnToNew)

            For Each BarItem In brMainMenu.Items
                If BarItem.Name = BtnName.ConnToOk Or BarItem.Name = BtnName.ConnToUpdate Then
                    BarItem.Enabled = False
                End If
            Next

        Catch ex As Exception
            LD_ErrorHandler(ex, Me)
        End Try
    End Sub

End Class
