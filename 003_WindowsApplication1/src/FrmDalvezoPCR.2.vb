' Builds and manages the form's request buttons, two lookup dialogs and the profile tab pages.
' LoadLastRequests turns the first row of a requests table into SimpleButtons via
' AddSimpleButonsInRequestFlow. It sizes them through ResizeRequestButtons, wires them all to one
' click handler and places them in a flow panel. The click handler records the clicked button's
' tag in clsCurrentRequest and loads that client profile. The search methods show a modal
' frmCommonSearch and copy its result into the form's editors.
Option Compare Text
Imports DevExpress.XtraEditors
Imports CCMService.Common.CommonIcons
Imports CCMService.Common

Partial Public Class FrmDalvezoPCR
    Inherits DevExpress.XtraEditors.XtraForm

    Private WithEvents ImgColIcons As DevExpress.Utils.ImageCollection

    ''' <summary>
    ''' Cleared by CloseAllTabpages, but only when the tab control had pages and the list is not
    ''' Nothing.
    ''' </summary>
    Private flist_TabPageIDs As List(Of Integer)
    ''' <summary>
    ''' Must be created before any Subscribe, Unsubscribe or LoadLastRequests call, because Count is
    ''' read without a Nothing check.
    ''' </summary>
    Private flist_RequestButtons As List(Of DevExpress.XtraEditors.SimpleButton)
    Private ctooltipctrl As CCMToolTipCtrl
    Private clsPrintMaker As PrintMaker.PrintMaker
    ''' <summary>
    ''' Replaced on every request-button click; Friend, so other code in the assembly can read the
    ''' selected request.
    ''' </summary>
    Friend clsCurrentRequest As cls_RequestButtonTagInfo

    ''' <summary>
    ''' Detaches the shared click handler from each listed button, undoing
    ''' Subscribe_flist_RequestButtons.
    ''' </summary>
    Private Sub Unsubscribe_flist_RequestButtons()
        Try
            If flist_RequestButtons.Count = 0 Then Exit Sub
            For Each btnclk As DevExpress.XtraEditors.SimpleButton In flist_RequestButtons
                RemoveHandler btnclk.Click, AddressOf OnClickSubscribe_flist_RequestButtons
            Next
        Catch ex As Exception
            APPImplException(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Has no Try block, so a Nothing list throws to the caller; LoadLastRequests catches it.
    ''' </summary>
    Private Sub Subscribe_flist_RequestButtons()
        If flist_RequestButtons.Count = 0 Then Exit Sub
        For Each btnclk As DevExpress.XtraEditors.SimpleButton In flist_RequestButtons
            AddHandler btnclk.Click, AddressOf OnClickSubscribe_flist_RequestButtons
        Next
    End Sub
    ''' <summary>
    ''' Reads only row 0, so a table with no rows throws and is reported through APPImplException
    ''' before any button reaches the panel.
    ''' </summary>
    Private Sub LoadLastRequests(ByRef pdt_Requests As DataTable)
        Try
            Dim dt_Requestscols As DataTable = pdt_Requests.Copy
            ' The match ignores case and looks anywhere in the name, so "ClientID" and also
            ' "Valid" are dropped.
            Dim xColAsDrop = (From xColAsDrop1 As DataColumn In pdt_Requests.Columns Select xColAsDrop1 Where xColAsDrop1.ColumnName.ToLower.Contains("id")).Select(Function(xColAsDrop1) xColAsDrop1)
            For Each drop As DataColumn In xColAsDrop
                ' Columns are removed from the copy while the original's columns are enumerated,
                ' so the collection being looped over never changes.
                dt_Requestscols.Columns.Remove(drop.ColumnName)
            Next
            For Each col As DataColumn In dt_Requestscols.Columns
                ' The column name becomes the caption and the row-0 cell the value; a DBNull cell
                ' yields an empty string, which fails the prefix test and adds no button.
                AddSimpleButonsInRequestFlow(flist_RequestButtons, dt_Requestscols.Rows(0)(col).ToString(), col.ColumnName)
            Next
            ResizeRequestButtons(flist_RequestButtons)
            Subscribe_flist_RequestButtons()
            ' Panel contents are replaced, not appended to.
            flowpnl_Requests.Controls.Clear()
            flowpnl_Requests.Controls.AddRange(flist_RequestButtons.ToArray)
            barbutProfReq.Enabled = True
            dt_Requestscols.Dispose()
        Catch ex As Exception
            APPImplException(ex)
        End Try
    End Sub

    Private Sub ResizeRequestButtons(ByRef plist_RequestButtons As List(Of DevExpress.XtraEditors.SimpleButton))
        Dim intMax As Integer
        Try
            ' Exits early because Max throws on an empty sequence.
            If plist_RequestButtons.Count = 0 Then Exit Sub
            ' Width is the best-fit pixel width of the widest button, caption and icon included,
            ' and every button is given that width and a height of 35.
            intMax = (From btnAll As DevExpress.XtraEditors.SimpleButton In plist_RequestButtons Select btnAll.CalcBestSize().Width).Max
            For Each btn As DevExpress.XtraEditors.SimpleButton In plist_RequestButtons
                btn.Size = New Size(intMax, 35)
            Next
        Catch ex As Exception
            APPImplException(ex)
        End Try
    End Sub

    Private Sub AddSimpleButonsInRequestFlow(ByRef plist_RequestButtons As List(Of DevExpress.XtraEditors.SimpleButton), ByVal pStrValue As String, ByVal pstrText As String)
        Try
            ' The value is comma separated: field 2 becomes the tag's first argument and field 1
            ' its second, so a value ending ",7,42" yields (42, 7). Fewer than three fields or
            ' non-numeric fields throw, the exception is reported and no button is added.
            If Not pStrValue.StartsWith(apc("Wwjhwro")) Then Exit Sub
            Dim btn As New DevExpress.XtraEditors.SimpleButton
            btn.Text = pstrText
            btn.Tag = New cls_RequestButtonTagInfo(CType(pStrValue.Split({","c})(2), Integer), CType(pStrValue.Split({","c})(1), Integer))
            btn.Font = New Font(apc("tm|?Svuh"), 7.8)
            btn.Image = ImgColIcons.Images(0)
            plist_RequestButtons.Add(btn)
        Catch ex As Exception
            APPImplException(ex)
        End Try
    End Sub

    Private Sub OnClickSubscribe_flist_RequestButtons(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            ' Hides the popup before loading, so it closes even when a later step throws.
            popctrlcontRequests.HidePopup()
            ' A sender that is not a SimpleButton makes this Nothing, and the next line throws
            ' into the Catch.
            clsCurrentRequest = TryCast(TryCast(sender, DevExpress.XtraEditors.SimpleButton).Tag, cls_RequestButtonTagInfo)
            Dim strXML As String = ReturnXMLStringFromRequestID(clsCurrentRequest.cls_RequestID)
            LoadClientProfileDetailsIntoSession(CInt(clsCurrentRequest.cls_ClientProfileID.ToString))
            ' Runs after the client profile is loaded into the session, using the request's
            ' post-process ID.
            clsPrintMaker.SynchronizeFullProfileData(clsCurrentRequest.cls_RequestPostProcessID)
        Catch ex As Exception
            APPImplException(ex)
        End Try
    End Sub
    Private Sub ShowSearchScreenClientCode()
        Try
            ' Search mode 3. In the "Live" environment the SQL is decrypted and only the text
            ' before the separator is kept.
            Dim xstrsearchsql As String = GenerateSearchFormSQL(Nothing, Nothing, 3, Nothing, Nothing)
            ' Option Compare Text makes this match "live" in any case.
            If GetCurrentEnvironment = "Live" Then
                xstrsearchsql = CommonCryptoEngine.DecryptSql(xstrsearchsql, apc("tm|?Svuh2018V23V33"))
                Dim _BOSeparator() As String = Split(xstrsearchsql, apc("Fra367FSyG"))
                xstrsearchsql = _BOSeparator(0) & apc("")
            End If
            Dim frmsch As New frmCommonSearch
            frmsch.pcSearchFormCap = apc("Tjcnkpi!Ejtgatfom")
            With frmsch
                .pcColWidth = apc("")
                .Height = 348
                .SearchSQL = xstrsearchsql
                .OrderBy = apc("""Dmjfou!Dpef,+-"".L")
                .SearchFiledsList = apc("LT&,&{*Dpeef*<Dnjfou!Dpef(4,&{Dmjfou!Obnf*<Dnjfou!Obnf(4,&{Hspvq!Obnf*<Hspvq!Obnf(4,&{Vhjcm04.L")
                .ShowDialog(Me)
            End With
            ' The return string is read before the dialog is disposed; a cancelled search yields
            ' one part, so nothing happens.
            Dim arrRetValue() As String = Split(frmsch.pcSearchRetString, apc("\a"))
            frmsch.Dispose()
            If arrRetValue.Count > 1 Then
                ' Passes parts 0, 1 and 2 of the returned row to SearchClientCode.
                SearchClientCode(arrRetValue(0), True, Nothing, False, arrRetValue(1), arrRetValue(2), Nothing, False)
            End If
        Catch ex As Exception
            APPImplException(ex)
        End Try
    End Sub
    Private Sub ShowSearchScreenBranchCode()
        Try
            ' Same flow as the client search, with mode 4 and no ordering.
            Dim xstrsearchsql As String = GenerateSearchFormSQL(Nothing, Nothing, 4, Nothing, Nothing)
            If GetCurrentEnvironment = "Live" Then
                xstrsearchsql = CommonCryptoEngine.DecryptSql(xstrsearchsql, apc("tm|?Svuh2018V23V33"))
                Dim _BOSeparator() As String = Split(xstrsearchsql, apc("Fra367FSyG"))
                xstrsearchsql = _BOSeparator(0) & apc("")
            End If
            Dim frmsch As New frmCommonSearch
            frmsch.pcSearchFormCap = apc("Tyjfod!Tffdi")
            With frmsch
                .pcColWidth = apc("")
                .Height = 348
                .SearchSQL = xstrsearchsql
                .OrderBy = String.Empty
                .SearchFiledsList = apc("LT&,&{Csbodi!Dpeef*<Dnjfou!Dpef(4,&{Cn!Obnf*<Dnjfou!Obnf(4,&{Cspolfs!Obnf*<!Obnf0.L")
                .ShowDialog(Me)
            End With
            Dim arrRetValue() As String = Split(frmsch.pcSearchRetString, apc("\a"))
            frmsch.Dispose()
            If arrRetValue.Count > 1 Then
                butEditBranchCode.Text = arrRetValue(0).Trim
                ctxtBranchName.Text = arrRetValue(1).Trim
                ' A new branch clears the client code and name, and the tooltip on the client code
                ' editor shows the selected branch code.
                butEditClientCode.Text = String.Empty
                ctxtClName.Text = String.Empty
                ctooltipctrl.ShowToolTip(butEditClientCode, apc("Tjavjmf") + arrRetValue(0) + apc("!ibt!cffo!dibohfe/"), Nothing, DevExpress.Utils.ToolTipLocation.LeftCenter, True)
            End If
        Catch ex As Exception
            APPImplException(ex)
        End Try
    End Sub
    Private Sub CloseAllTabpages()
        Try
            If tabCtrlProfile.TabPages.Count > 0 Then
                ' The pages are copied to an array first, so each can be disposed after Clear has
                ' detached it from the control.
                Dim oldTabPages() As DevExpress.XtraTab.XtraTabPage = tabCtrlProfile.TabPages.Cast(Of DevExpress.XtraTab.XtraTabPage)().ToArray()
                tabCtrlProfile.TabPages.Clear()
                For Each oldTabPage As DevExpress.XtraTab.XtraTabPage In oldTabPages
                    oldTabPage.Dispose()
                Next
                If flist_TabPageIDs IsNot Nothing Then flist_TabPageIDs.Clear()
            End If
        Catch ex As Exception
            APPImplException(ex)
        End Try
    End Sub

End Class
