' Handles the toolbar actions of a commodity detail form. Search and Find let the user pick one
' hierarchy record, keeping only its highest VERSIONNO, and pass the chosen code to
' FillDetailsToControls. Add and Cancel switch the form between edit mode and view mode through
' gLDCommon and gToolbar, with gstrTrans recording the mode. Transmit writes the grid rows to a
' file, uploads it with LDLoadFileToHost and then sends a notification mail. Option Compare Text
' makes every string comparison here case-insensitive, including the toolbar Hint checks.
Option Compare Text
Imports System.Data.OleDb
Imports DevExpress.XtraEditors
Imports DevExpress.XtraBars
Imports System.IO
Imports System.Text
Imports CCMService.Common

Partial Public Class frmCommodityDetMod
    Inherits DevExpress.XtraEditors.XtraForm


    ''' <summary>
    ''' Toolbar helper that sets which bar buttons are enabled for a given form state; released on
    ''' Exit.
    ''' </summary>
    Dim gToolbar As LDToolBar
    Dim gDT As DataTable
    Dim gLDCommon As LDcommonFunctions
    ''' <summary>
    ''' Current mode, set to "ADD" or "CANCEL" by the toolbar handlers.
    ''' </summary>
    Dim gstrTrans As String
    Dim gblnCancelClick As Boolean
    Dim gblngDel As Boolean
    ''' <summary>
    ''' Code of the record on screen; Cancel reloads it and Transmit builds the file name from it.
    ''' </summary>
    Dim gstrCurrentLDcode As String
    ''' <summary>
    ''' Reply from CommonEmail.SendMessage; its first two characters act as a status and the rest as
    ''' the text shown to the user.
    ''' </summary>
    Dim gTextBody As String
    Dim gstrDescription As String
    ''' <summary>
    ''' Rebuilt from scratch at the start of both Search and Find, so neither reuses the other's
    ''' query.
    ''' </summary>
    Dim pcQueryString As String
    Dim pcDocumentCode As String
    ''' <summary>
    ''' Passed as the second entry of the mail parameter list during Transmit.
    ''' </summary>
    Dim glngSQLConnTimeOut As Integer

    ''' <summary>
    ''' Private event that tbrFind_Click handles.
    ''' </summary>
    Private Event FindClicked As ToolbarClickEventHandler


#Region "Menu btns"

#Region "Search Button Clicked"
    Private Sub tbrSearch_Click() Handles Me.SearchClicked
        Dim BrowseForm As New FrmCommonBrowse
        Try

            pcQueryString = ""
            ' The correlated subquery keeps one row per HIERARCHY_SID, the one with the highest
            ' version. For example, a SID with versions 1, 2 and 3 yields only its version 3 row.
            pcQueryString = pcQueryString & "SELECT hie.HIERARCHY_SID,hie.[HIERARCHYCODE] SAPL_number, hie.[HIERARCHYDESC] Commodity_Description"
            pcQueryString = pcQueryString & " FROM [TB_MD_HIERARCHY] hie Left outer join [TB_MD_CLIENTMSTR] cm on hie.Client_Sid=cm.Client_Sid "
            pcQueryString = pcQueryString & " where hie.VERSIONNO = (SELECT max(hie1.VERSIONNO) FROM [TB_MD_HIERARCHY] hie1 WHERE hie.HIERARCHY_SID = hie1.HIERARCHY_SID)"
            pcQueryString = pcQueryString & ""
            pcQueryString = pcQueryString & ""
            pcQueryString = pcQueryString & ""
            pcQueryString = pcQueryString & ""
            pcQueryString = pcQueryString & ""


            ' In this branch a Rnd value is appended to the query, and the text is passed through
            ' EncryptSql before the browse form receives it. The query is logged both before and
            ' after encryption.
            If pcGlbClientCryptedFlag = "" Then
                gstrRandomKey = CStr(Rnd())
                pcQueryString = pcQueryString & "" & gstrRandomKey
                Logger.WriteLog(LogCategory.StatusInfo, "  In pcGlbClientCryptedFlag " & pcQueryString)
                pcQueryString = CommonCryptoEngine.EncryptSql(pcQueryString, "")
                Logger.WriteLog(LogCategory.StatusInfo, "Select query after " & pcQueryString)
            End If
            With BrowseForm
                .pcBrowFormCap = "Commodity Codes List from " & Me.Text
                ' One width for each of the three selected columns, in order.
                .pcColWidth = "30%,30%,50%"
                .pcBrowQuery = pcQueryString
                .pcBrowseInputString = "0"
                .ShowDialog(Me)
            End With
            ' A blank return string means nothing was chosen; otherwise that string is the code
            ' loaded into the form.
            If BrowseForm.pcBrowRetString = "" Then
                Exit Sub
            Else
                FillDetailsToControls(BrowseForm.pcBrowRetString)
            End If

        Catch ex As Exception
            Commonfun.ShowErrorMessage(ex, Me)
        End Try
    End Sub
#End Region

#Region "Find Button Clicked"
    Private Sub tbrFind_Click() Handles Me.FindClicked
        Dim SearchForm As New frmCommonSearch
        Try
            Dim strValues() As String

            pcQueryString = ""
            pcQueryString = pcQueryString & "SELECT hie.HIERARCHY_SID,hie.[HIERARCHYCODE] SAPL_number, hie.[HIERARCHYDESC] Commodity_Description"
            pcQueryString = pcQueryString & ""
            pcQueryString = pcQueryString & ""
            ' Applies the same latest-version filter as Search, but this query is handed over
            ' without encryption.
            pcQueryString = pcQueryString & " where hie.VERSIONNO = (SELECT max(hie1.VERSIONNO) FROM [TB_MD_HIERARCHY] hie1 WHERE hie.HIERARCHY_SID = hie1.HIERARCHY_SID)"
            pcQueryString = pcQueryString & ""
            pcQueryString = pcQueryString & ""
            pcQueryString = pcQueryString & ""
            pcQueryString = pcQueryString & ""

            With SearchForm
                gstrSearchText = ""
                .pcSearchFormCap = "" & Me.Text
                .StartPosition = FormStartPosition.CenterParent
                .SearchFiledsList = ""
                .SearchSQL = pcQueryString
                Dim strSearchText As String = .ctxtSreachText.Text.ToUpper
                .ShowDialog()
                If .ResultList.Trim = "" Then
                    Exit Sub
                End If
                ' The first part of the returned string, trimmed, is the selected code. It is also
                ' kept in the shared gstrSelectedCode.
                strValues = Split(SearchForm.pcSearchRetString, "", -1, CompareMethod.Text)
                gstrSelectedCode = strValues(0).ToString.Trim
                FillDetailsToControls(gstrSelectedCode.ToString)
            End With

        Catch ex As Exception
            ' Errors here are shown with no owner form, unlike the other handlers.
            Commonfun.ShowErrorMessage(ex, Nothing)
        End Try
    End Sub
#End Region

#Region "Add Button Clicked"
    Private Sub tbrAdd_Click() Handles Me.AddClicked
        gstrTrans = "ADD"


        ' Turns on editing for the form's controls. The lines that follow lock the header fields
        ' again, so only the grid remains editable.
        gLDCommon.LD_EnableChange(Me, True)

        'Set the toolbar buttons.
        gToolbar.LD_EnableDisableToolBar(Me.brMainMenu, "TOOLBARNEWFORM")


        ' Bar items are typed as Object, so Hint and Enabled are resolved at run time.
        For Each oBarItm As Object In Me.brMainMenu.Items
            If oBarItm.Hint = "Transmit to LD" Then oBarItm.Enabled = False
        Next

        Me.leAcType.Enabled = False
        Me.ctxtclientcode.Enabled = False
        Me.ctxtClientName.Enabled = False
        Me.ctxtLdCode.Enabled = False
        Me.lelduccclientcategory.Enabled = False
        Me.grvwldcommoditydet.OptionsBehavior.Editable = True
        Me.btnTransmitInLD.Enabled = False
        ' Adds a row for the new entry.
        AddGridRow()

    End Sub
#End Region

#Region "Close button Clicked"
    Private Sub tbrexit_Click() Handles Me.ExitClicked
        Try

            ' Nothing is released unless the user answers Yes.
            If DevExpress.XtraEditors.XtraMessageBox.Show("Do You Want To Exit " & Me.Text, MessageText & Me.Text, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                gblnCancelClick = True
                gblngDel = True
                'Show the menu when the form is closed.
                frmMenu.mnuCommDetailsMod.Enabled = True

                'Nullify all the variables after the form is closed and release all the resourses held by the form.
                gLDCommon = Nothing
                gToolbar = Nothing
                gDT = Nothing
                GC.Collect()
                GC.SuppressFinalize(Me)
                ' The base form is disposed first, then the form is closed, and finally the shared
                ' connection gcConn is disposed.
                MyBase.Dispose(True)
                Me.Close()
                gcConn.Dispose()
            End If
        Catch ex As Exception
            Commonfun.ShowErrorMessage(ex, Me)
        End Try
    End Sub

#End Region

#Region "Cancel button clicked"
    Private Sub tbrCancel_Click() Handles Me.CancelClicked
        Try
            ' The splash is turned off again on both the success path and the error path.
            WaitForm.Instance.Splash = True
            gstrTrans = "CANCEL"
            gLDCommon.LD_ClearControls(Me)
            gLDCommon.LD_EnableChange(Me, False)

            'Enabling/Disabling Toolbar buttons
            For Each oBarItm As Object In brMainMenu.Items
                ' Every bar item except Cut is enabled again.
                If oBarItm.Hint = "Cut" Then
                    oBarItm.Enabled = False
                Else
                    oBarItm.Enabled = True
                End If
            Next
            ' Reloads the last loaded record so the screen shows it again rather than staying
            ' blank.
            FillDetailsToControls(gstrCurrentLDcode)

            Me.grvwldcommoditydet.OptionsBehavior.Editable = False
            WaitForm.Instance.Splash = False

        Catch ex As Exception
            WaitForm.Instance.Splash = False
            Commonfun.ShowErrorMessage(ex, Me)
        End Try
    End Sub
#End Region

#Region "Transmit to LD"
    Private Sub btnTransmitInLD_Click() Handles Me.TransmitClicked
        Dim strPath As String = ""
        Dim strFileName As String = ""

        Try

            ' Only Yes starts the transmission. No or Cancel skip straight to re-enabling the
            ' button.
            Dim rtnDialog As String = XtraMessageBox.Show("Do You Want To Access Using Mainframe?", "" & Me.Text, MessageBoxButtons.YesNoCancel)
            If rtnDialog = System.Windows.Forms.DialogResult.Yes Then
                Me.pcDocumentCode = "CD"
                strFileName = "CD" & gstrCurrentLDcode

                strPath = "CD" & gstrCurrentLDcode
                ' The path is built by plain concatenation, so gstrSourceLocation must already end
                ' with a separator. The False argument overwrites any earlier file of the same
                ' name, and Encoding.Default writes in the system code page.
                Dim outfile As New StreamWriter(gstrSourceLocation + strFileName, False, Encoding.Default)
                ' Commits any cell still being edited so that its value is included in the rows
                ' read below.
                Me.grvwldcommoditydet.CloseEditor()
                Dim gridVal As Boolean = grvwldcommoditydet.ValidateEditor()
                Dim x As ArrayList

                Try
                ' Writing stops at the first row whose HIERARCHY_SID is blank; any rows after it
                ' are not written.
                For i As Integer = 0 To Me.grvwldcommoditydet.RowCount - 1
                    If Me.grvwldcommoditydet.GetRowCellValue(i, "HIERARCHY_SID").ToString.Trim = "" Then
                        Exit For
                    End If
                    Dim strReportTyp As String = ""
                    strReportTyp = strReportTyp & Me.grvwldcommoditydet.GetRowCellValue(i, "HIERARCHY_SID").ToString & ""
                    strReportTyp = strReportTyp & Me.grvwldcommoditydet.GetRowCellValue(i, "HIERARCHYCODE") + ""
                    strReportTyp = strReportTyp & Me.grvwldcommoditydet.GetRowCellValue(i, "HIERARCHYDESC") + ""
                    strReportTyp = strReportTyp & Me.grvwldcommoditydet.GetRowCellValue(i, "")
                    outfile.WriteLine(strReportTyp)


                Next
                outfile.WriteLine("")
                Finally
                outfile.Close()
                End Try
                ' If the upload fails, the method returns before any mail is built.
                If LDLoadFileToHost(gstrSourceLocation, strPath) = False Then
                    Exit Sub
                End If


                ' Entries are positional: timeout, archive path, login, category, subcategory and
                ' document code, each at a fixed index.
                x = New ArrayList
                x.Add("")
                x.Add("" & glngSQLConnTimeOut)
                x.Add("Inbound/archive/" & strPath)
                x.Add("" & gstrLDLogin)
                x.Add("" & leldcommoditycategory.EditValue)
                x.Add("" & lelduccclientSubcategory.EditValue)
                x.Add("")
                x.Add("" & pcDocumentCode)

                ' With no code on screen, the screen is cleared and no mail is sent.
                If ctxtLdCode.Text = "" Then
                    XtraMessageBox.Show("", "" & Me.Text, MessageBoxButtons.OK)
                    ClearScreen()
                    Exit Sub
                End If
                gTextBody = CommonEmail.SendMessage("LD_TRANSMIT", x, gstrSMTPMailAdd, gstrSMTPServer, gstrMailTo(0), 1L)
                x.Clear()
                ' A reply shorter than two characters makes Substring throw, which the outer Catch
                ' reports. A non-matching status shows the message and keeps the screen as it is.
                If gTextBody.Substring(0, 2) <> "" Then
                    XtraMessageBox.Show(gTextBody.Substring(2), "" & Me.Text, MessageBoxButtons.OK)
                    Exit Sub
                End If
                ' On success the message is shown and the screen is cleared.
                XtraMessageBox.Show(gTextBody.Substring(2), "" & Me.Text, MessageBoxButtons.OK)
                ClearScreen()
            End If
            ' Reached after No or Cancel, or after a successful send.
            Me.btnTransmitInLD.Enabled = True

        Catch ex As Exception
            Commonfun.ShowErrorMessage(ex, Me)
        End Try
    End Sub
#End Region

#End Region

End Class
