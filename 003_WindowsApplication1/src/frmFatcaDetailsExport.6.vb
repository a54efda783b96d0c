' Handles the toolbar, the firm lookup, row selection, the date filter and input checks for a form
' that exports grid rows to a file. A toolbar click picks refresh, export (XML or plain, by a
' checkbox), spreadsheet output or exit. After an export, frmexportXMLResult stops the worker
' thread, reads the result text in CAUSES, asks where to save the file and copies it there from
' the export folder. GETTOFROMDT turns the two date editors into an SQL condition, and
' fnCheckEntry checks the firm and dates. With Option Compare Text, string "=", "<>" and InStr
' comparisons in this file ignore letter case.
Option Compare Text

#Region "Imports Directives"
Imports DevExpress.XtraEditors

#End Region

Partial Public Class frmFatcaDetailsExport
    Inherits DevExpress.XtraEditors.XtraForm

#Region "-------Variable Declaration-------"

    ''' <summary>
    ''' Worker thread that frmexportXMLResult aborts and releases before it reads the export result.
    ''' </summary>
    Dim th As Threading.Thread
    Private strExportPath As String
    ''' <summary>
    ''' Result text of an export: an optional "/C" prefix, then a message, then optional "/F"
    ''' markers around a file name. Declared as Object, so Mid, InStr and Trim convert it at run
    ''' time.
    ''' </summary>
    Private Property CAUSES As Object
    ''' <summary>
    ''' Source path of the exported file: strExportPath followed by the file name parsed from
    ''' CAUSES.
    ''' </summary>
    Private Property EXPTDBPATH As Object
    ''' <summary>
    ''' Destination path that the user picked in the save dialog.
    ''' </summary>
    Private Property EXPTDB As Object

#End Region

#Region "----- * BarCode *-----"

    ''' <summary>
    ''' Shows the export result, then asks for a destination file and moves the exported file there.
    ''' </summary>
    Private Sub frmexportXMLResult()
        Dim sucessfullyins As Boolean = False
        th.Abort()
        th = Nothing

        Dim posFlag As Integer
        Dim lenName As Integer
        Dim selcnt As Integer = 0
        Dim fltnm As String = ""

        ' Case is ignored here, so "/c" also counts as the prefix. For "/CMsg/Fa.dbf/F3", the
        ' first "/F" is at 6, so the message is Mid from 3 for 3 characters ("Msg"). The next "/F"
        ' is at 13, so lenName is 7 and fltnm is Mid from 8 for 5 characters ("a.dbf").
        If UCase(Mid(CAUSES, 1, 2)) = "/C" Then
            If InStr(CAUSES, "/F") > 0 Then
                XtraMessageBox.Show(Me, Trim(Mid(CAUSES, 3, InStr(CAUSES, "/F") - 3)), "Data Not Saved" + Text)
                posFlag = InStr(CAUSES, "/F")
                lenName = InStr(posFlag + 1, CAUSES, "/F") - posFlag
                fltnm = Trim(Mid(CAUSES, posFlag + 2, lenName - 2))
                selcnt = Val(Trim(Mid(CAUSES, posFlag + lenName + 1)))

            Else
                Dim msgresult As DevExpress.Utils.DefaultBoolean
                Dim dlgBtn As DialogResult = XtraMessageBox.Show(Me, CStr(CAUSES), "Data Not Saved" + Text)


            End If
        Else
            Dim msgresult As DevExpress.Utils.DefaultBoolean
            XtraMessageBox.Show(Me, Trim(CAUSES), "Data Not Saved" + Text)
        End If
        ' With no "/F" marker, fltnm stays "", so the dialog opens with no file name and
        ' EXPTDBPATH is only strExportPath.
        Dim msgcap As String
        Dim filname As Object
        ' Uses the main form's shared dialog. CheckFileExists is False, so the user can type a new
        ' file name. Setting the local variable to Nothing afterwards leaves Cmdlg and its chosen
        ' names in place for the code below.
        Dim dialog As OpenFileDialog = My.Forms.frmMain.Cmdlg
        dialog.Title = My.Resources.ResourceManager.GetString(name:="SaveDbf")
        dialog.InitialDirectory = spath
        dialog.FileName = fltnm
        dialog.CheckFileExists = False
        dialog.CheckPathExists = True
        Dim dlgRes As DialogResult = dialog.ShowDialog()
        dialog = Nothing

        ' A cancelled dialog or an empty file name ends the routine with no message.
        If dlgRes <> DialogResult.OK OrElse My.Forms.frmMain.Cmdlg.FileName = "" Then
            Return
        End If

        filname = My.Forms.frmMain.Cmdlg.SafeFileName
        EXPTDBPATH = strExportPath + fltnm
        EXPTDB = My.Forms.frmMain.Cmdlg.FileName
        If filname = "" Then
        Else
            ' The comparison ignores case, so differing letter case alone triggers no copy. When
            ' the paths differ, the file is copied to the chosen path and, once the copy succeeds,
            ' the file at the export path is deleted.
            If UCase(EXPTDBPATH) <> UCase(EXPTDB) Then
                Dim copied As Boolean = CopyExportFile(EXPTDBPATH, EXPTDB)
                If copied Then
                    Dim ds As Boolean = DeleteExistingExcel(EXPTDBPATH)
                End If
                sucessfullyins = True
            End If

            ' The message names both paths. It is shown even when they match and nothing was
            ' copied.
            msgcap = My.Resources.MsgSucess + EXPTDBPATH + vbCrLf + EXPTDB
            Dim dlgBtn As DialogResult = XtraMessageBox.Show(Me, msgcap, "Data Not Saved" + Text)

            ' Clears the export grid after a completed save, so the exported rows are no longer
            ' shown.
            grvConFatcaExport.DataSource = Nothing
        End If
    End Sub

    Private Sub BarManagerFatcaExp_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarManagerFatcaExp.ItemClick
        Try
            ' The clicked item's image index chooses the action: 0 refresh, 1 export, 2
            ' spreadsheet output (only when the grid has rows), 3 exit. Any exception is passed to
            ' ErrorSave.
            Select Case e.Item.ImageIndex
                Case 0
                    Call frmrefresh()
                Case 1
                    If chkFATCAxmlExport.Checked = True Then
                        Call frmexportXMLREPORT()
                    Else
                        Call frmexport()
                    End If
                Case 2
                    If grvwFatcaExport.RowCount = 0 Then
                        Dim msgresult As DevExpress.Utils.DefaultBoolean
                        Dim dlgBtn As DialogResult = XtraMessageBox.Show(My.Resources.MsgVerifyPrint, Text)
                        Exit Sub
                    Else
                        Call frmexcel()
                    End If
                Case 3
                    Call frmexit()
            End Select
        Catch ex As Exception
            ErrorSave(ex, Me)
        End Try
    End Sub


#End Region

#Region "----- * lefirm *-----"
    ''' <summary>
    ''' Any change of firm unchecks select-all and clears the temporary grid, so rows loaded for the
    ''' earlier firm are not kept.
    ''' </summary>
    Private Sub lefirm_EditValueChanging(sender As Object, e As DevExpress.XtraEditors.Controls.ChangingEventArgs) Handles lefirm.EditValueChanging
        Try
            chkselectall.CheckState = CheckState.Unchecked
            grvConTempTable.DataSource = Nothing
        Catch ex As Exception
            ErrorSave(ex, Me)
        End Try
    End Sub

    Private Sub lefirm_HandleCreated(sender As Object, e As EventArgs) Handles lefirm.HandleCreated
        Try
            lefirm.Visible = True
            Dim strsql As String = ""
            Dim ErrVal As String = ""


            With lefirm
                ' Loads the lookup only while it has no data source, so a later handle creation
                ' adds no second set of columns.
                If .Properties.DataSource Is Nothing Then
                    strsql = strsql + My.Resources.FrmNme
                    strsql = strsql + vbCrLf
                    ' For database type "O", a random number is stored in
                    ' SERVICE_PARAMS_NON_SELECT and appended as a " 1 = n" clause. The SQL text is
                    ' then encrypted before the query runs.
                    If DBASETYPE = "O" Then
                        SERVICE_PARAMS_NON_SELECT = Rnd()
                        strsql = strsql + " 1 =  " + SERVICE_PARAMS_NON_SELECT 'This is for identification purpose to bypass EnterpriseService class
                        CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Authentication, "EncryptSQL Of EncryptSQL function is started" + strsql)
                        strsql = CCMService.Common.CommonCryptoEngine.EncryptSql(strsql, "<SQL_ENCRYPTION_KEY>")
                        CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Authentication, "EncryptSQL Of EncryptSQL function is Ended" + strsql)
                    End If

                    .Properties.DataSource = GetListWithoutParam(strsql, connectionstring, USERID, STRDSNSERVER(0), ErrVal, DBASETYPE).DefaultView
                    ' Autocomplete with no drop-down: the user types a firm name and the editor
                    ' completes it.
                    .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                    .Properties.ShowDropDown = DevExpress.XtraEditors.Controls.ShowDropDown.Never
                    .Properties.ShowPopupShadow = False

                    ' Two columns are added: the name column is displayed, and the code column is
                    ' the hidden value member.
                    Dim col1 As Integer = .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo(My.Resources.FrmeNameSmallCases, 20, My.Resources.FrmeNameCaps))

                    Dim col2 As Integer = .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo(My.Resources.CDCaps, 10, My.Resources.NMECaps))
                    .Properties.DisplayMember = My.Resources.FrmeNameSmallCases
                    .Properties.ValueMember = My.Resources.CDCaps
                    .Properties.Columns(My.Resources.CDCaps).Visible = False
                End If
            End With
        Catch ex As Exception
            ErrorSave(ex, Me)
        End Try
    End Sub
#End Region

#Region "------<grvwFatcaExport>------"


    Private Sub grvwFatcaExport_GotFocus(sender As Object, e As EventArgs) Handles grvwFatcaExport.GotFocus
        Try
            ' DefaultFont is set through the DevExpress type, not this grid, so the font applies
            ' to every appearance that uses the default.
            DevExpress.Utils.AppearanceObject.DefaultFont = New Font("Verdana", 7.8!)
        Catch ex As Exception
            ErrorSave(ex, Me)
        End Try
    End Sub
#End Region

#Region "-----<grvwTempTable>-----"


    Private Sub grvwTempTable_GotFocus(sender As Object, e As EventArgs) Handles grvwTempTable.GotFocus
        Try
            DevExpress.Utils.AppearanceObject.DefaultFont = New Font("Verdana", 7.8!)
        Catch ex As Exception
            ErrorSave(ex, Me)
        End Try
    End Sub


#End Region

#Region "----- < chkselectall > -----"

    Private Sub chkselectall_CheckedChanged(sender As Object, e As EventArgs) Handles chkselectall.CheckedChanged
        Try
            ' With no rows, the box is unchecked again after the message, so select-all cannot
            ' stay checked on an empty grid.
            If grvwFatcaExport.RowCount = 0 Then
                Dim msgresult As DevExpress.Utils.DefaultBoolean
                Dim dlgBtn As DialogResult = XtraMessageBox.Show(My.Resources.MsgVerifyPrint, My.Resources.NoDataFound + Text, MessageBoxButtons.OK)
                chkselectall.Checked = False
                Exit Sub
            End If
            ' Writes 1 (checked) or 0 (unchecked) into each row's select column. The wait form is
            ' shown only while checking, but it is hidden after both branches.
            If chkselectall.CheckState = CheckState.Checked Then
                WaitForm.Instance(My.Resources.StrWaitMessage) = True
                Dim cntr As Integer
                For cntr = 0 To grvwFatcaExport.RowCount - 1
                    grvwFatcaExport.SetRowCellValue(cntr, My.Resources.SeLect, 1)
                Next
            Else
                Dim cntr As Integer
                For cntr = 0 To grvwFatcaExport.RowCount - 1
                    grvwFatcaExport.SetRowCellValue(cntr, My.Resources.SeLect, 0)
                Next
            End If
            WaitForm.Instance(My.Resources.StrWaitMessage) = False
        Catch ex As Exception
            ErrorSave(ex, Me)
        End Try
    End Sub
#End Region

#Region "-----<dteditStartOpeningDt>-----"
    ''' <summary>
    ''' Returns the SQL date condition. An empty start or end date gives "", which means no date
    ''' filter. Equal dates give one equality test; otherwise the range includes both ends. The date
    ''' text is written as DD/MM/YYYY whatever the current culture, to match the mask. After an
    ''' exception the function returns Nothing.
    ''' </summary>
    Private Function GETTOFROMDT(ByVal strFldName As String) As String
        Try
            Dim strdtfilter As String = String.Empty

            ' An editor holding only spaces also counts as empty.
            If (dteditStartOpening.Text.Trim().Equals(String.Empty) Or dteditEndOpening.Text.Trim().Equals(String.Empty)) Then
                GETTOFROMDT = strdtfilter
                Exit Function
            End If
            ' Only the date parts are compared, so two values on the same day with different times
            ' take the equality form.
            If (dteditStartOpening.DateTime.Date.CompareTo(dteditEndOpening.DateTime.Date).Equals(0)) Then
                strdtfilter = " AND " & strFldName & "=TO_DATE('" & dteditStartOpening.DateTime.Date.ToString("dd/MM/yyyy", System.Globalization.CultureInfo.InvariantCulture) & "','DD/MM/YYYY') "
            Else
                strdtfilter = " AND " & strFldName & ">=TO_DATE('" & dteditStartOpening.DateTime.Date.ToString("dd/MM/yyyy", System.Globalization.CultureInfo.InvariantCulture) & "','DD/MM/YYYY') AND " & strFldName & "<=TO_DATE('" & dteditEndOpening.DateTime.Date.ToString("dd/MM/yyyy", System.Globalization.CultureInfo.InvariantCulture) & "','DD/MM/YYYY') "
            End If
            GETTOFROMDT = strdtfilter
        Catch ex As Exception
            ErrorSave(ex, Me)
        End Try
    End Function

#End Region

#Region "-----< chkEditEntireDt>-----"


    Private Sub chkEditEntireDt_CheckedChanged(sender As Object, e As EventArgs) Handles chkEditEntireDt.CheckedChanged
        Try
            ' Checking "entire date" disables and empties both date editors, so GETTOFROMDT then
            ' returns "" and no date filter is applied.
            dteditStartOpening.Enabled = Not (chkEditEntireDt.Checked)
            dteditEndOpening.Enabled = Not (chkEditEntireDt.Checked)
            dteditStartOpening.Text = String.Empty
            dteditEndOpening.Text = String.Empty
        Catch ex As Exception
            ErrorSave(ex, Me)
        End Try
    End Sub

#End Region
    ''' <summary>
    ''' Returns True when the entry may go on. Each failed check shows its own message and returns
    ''' False. After an exception it also returns False, the default value of a Boolean function.
    ''' </summary>
    Private Function fnCheckEntry() As Boolean

        Try
            lefirm.Enabled = True
            ' When chkpoagurdian is checked, the function returns True at once and skips the firm
            ' and date checks.
            If chkpoagurdian.Checked = False Then
                If lefirm.Text.ToString.Trim = "" Then
                    XtraMessageBox.Show(My.Resources.FircoMe, "Data Not Saved" + Text, MessageBoxButtons.OK)
                    Return False
                End If
            Else
                Return True
            End If

            If chkEditEntireDt.Checked = False Then
                ' DateValue(Now) is today at midnight, so a start date later than today is
                ' rejected. CDate parses the editor text with the current culture.
                If (dteditStartOpening.Text.Trim().Equals(String.Empty) OrElse CDate(dteditStartOpening.Text) > CDate(DateValue(Now))) Then
                    Dim msgresult As DevExpress.Utils.DefaultBoolean
                    Dim dlgBtn As DialogResult = XtraMessageBox.Show(My.Resources.Invalid_Date, "Data Not Saved" + Text, MessageBoxButtons.OK)
                    Return False
                End If

                If dteditEndOpening.Text.Trim().Equals(String.Empty) Then
                    Dim msgresult As DevExpress.Utils.DefaultBoolean
                    Dim dlgBtn As DialogResult = XtraMessageBox.Show(My.Resources.Invalper, "Data Not Saved" + Text, MessageBoxButtons.OK)
                    Return False
                End If

                ' Runs only when entire date is off and both dates are filled in. A start date
                ' equal to the end date passes.
                If (Not (String.IsNullOrEmpty(dteditStartOpening.Text)) And Not (String.IsNullOrEmpty(dteditEndOpening.Text))) And dteditStartOpening.DateTime > dteditEndOpening.DateTime Then
                    Dim msgresult As DevExpress.Utils.DefaultBoolean
                    Dim dlgBtn As DialogResult = XtraMessageBox.Show(My.Resources.strEndDate, "Data Not Saved" + Text, MessageBoxButtons.OK)
                    Return False
                End If
            End If
            Return True
        Catch ex As Exception
            ErrorSave(ex, Me)
        End Try
    End Function
End Class
