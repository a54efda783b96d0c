' Maintains NSDL SMS message records, each holding an SMS code, a description and a message text,
' which are read through ClsNSDLDetails query strings that CCMXMLParser turns into DataTables. On
' load, the navigator table SqlTable and the grid are filled and the first row is shown. Navigator
' buttons, grid focus, the browse dialog and the search dialog all end in DisplayRecords with one
' SMS code. Toolbar clicks raise private events that the handlers below pick up. Only Edit sets
' strSMSCode to "E"; save sends it as the mode and, when it is "E", reselects the saved row after
' refilling. Option Compare Text makes every string = here case-insensitive.
Option Compare Text
Imports DevExpress.XtraEditors

Public Class FrmNSDLSMSMessageDetails
    Implements IMenuDetails
    Dim ClsNSDLDetails As New TORVEDOR.clsNSDLmasterdetails 'NSDL'
    Dim cToolBar As New LDToolBar
    ''' <summary>
    ''' Backing table of dnFillDisplay, filled by the mode 1 query; navigator positions are row
    ''' indexes into it, which FindSMSCodeRow and the navigator click handler rely on.
    ''' </summary>
    Dim SqlTable As New DataTable
    Dim BlnAdd As Boolean
    Dim fc As LDcommonFunctions = New LDcommonFunctions
    Dim strSMSCode As String
    ''' <summary>
    ''' Holds a row index as a String; implicit conversions turn it back into a number, so "2" + 1
    ''' gives 3.
    ''' </summary>
    Dim strCurrIndex As String

    ''' <summary>
    ''' Raised only by LDBarManager_ItemClick, and each is handled by one method below through
    ''' Handles Me.
    ''' </summary>
    Private Event pCallEdit()
    Private Event pCallAssign()
    Private Event pCallBrowse()
    Private Event pCallSearch()
    Private Event pCallAdd()
    Private Event pCallDelete()


    Public Sub New()
        MyBase.New()
        ' The wait form is shown before the controls are built, and Load clears it at its end.
        WaitForm.Instance(Me) = True
        InitializeComponent()
    End Sub


    Public Sub FillDataNavigator()
        Try
            Dim Str As String = ""
            Dim pcField As String = ""
            ' Query mode 1 feeds the navigator, while mode 2 feeds the grid and, with a code
            ' filter, single records.
            Str = ClsNSDLDetails.getNSDLSMSMessageDetails(gblFinYear, 1, "", gstrCDSLBOID)
            SqlTable = CCMXMLParser.FillDataTable(Str, gblDBUser, gblDBPassword, gstrCOMPID(0), pcField, gstrCDSLBOID)
            dnFillDisplay.DataSource = SqlTable
        Catch ex As Exception
            FPBO(ex, Me)
        End Try
    End Sub

    Public Sub GetGridDetails()
        Try
            Dim Str As String = ""
            Dim pcField As String = ""
            Str = ClsNSDLDetails.getNSDLSMSMessageDetails(gblFinYear, 2, "", gstrCDSLBOID)
            grConMessageDetails.DataSource = CCMXMLParser.FillDataTable(Str, gblDBUser, gblDBPassword, gstrCOMPID(0), pcField, gstrCDSLBOID)
        Catch ex As Exception
            FPBO(ex, Me)
        End Try
    End Sub

    Public Sub DisplayRecords(ByVal SMSCode As String)
        Try
            Dim Str As String = ""
            Dim tblCOntrols As New DataTable
            Dim pcField As String = ""
            Str = ClsNSDLDetails.getNSDLSMSMessageDetails(gblFinYear, 2, SMSCode, gstrCDSLBOID)
            tblCOntrols = CCMXMLParser.FillDataTable(Str, gblDBUser, gblDBPassword, gstrCOMPID(0), pcField, gstrCDSLBOID)
            ' When the code matches no row, the three controls keep the previously shown record.
            If tblCOntrols.Rows.Count > 0 Then
                cTxtSMSCode.Text = tblCOntrols.Rows(0).Item("SMSCode").ToString()
                cTxtDescription.Text = tblCOntrols.Rows(0).Item("Description").ToString()
                MeMessage.Text = tblCOntrols.Rows(0).Item("Message").ToString()
            End If
        Catch ex As Exception
            FPBO(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Linear scan that returns the first matching row, compared case-insensitively. When the code
    ''' is absent it returns -1; callers index Rows with it, and the resulting exception is reported
    ''' by FPBO.
    ''' </summary>
    Private Function FindSMSCodeRow(ByVal SMSCode As String) As Integer
        For i As Integer = 0 To SqlTable.Rows.Count - 1
            If SqlTable.Rows(i).Item("SMSCode").ToString() = SMSCode Then Return i
        Next
        Return -1
    End Function

    Public Sub RefreshData()
        Try
            ' Only Yes acts; No and Cancel leave the form unchanged.
            If XtraMessageBox.Show("Are you sure want to Reset the Display ... ?", "ReSet Display ...", MessageBoxButtons.YesNoCancel) = System.Windows.Forms.DialogResult.Yes Then
                dnFillDisplay.Enabled = True
                fc.LD_EnableChange(Me, False)
                cToolBar.LD_EnableDisableToolBar(LDBarManager, "True")
                ' Re-enabled after LD_EnableChange so the message box stays usable when the other
                ' controls are switched off.
                MeMessage.Enabled = True
            End If
        Catch ex As Exception
            FPBO(ex, Me)
        End Try
    End Sub


    Private Sub DynamicAdd() Handles Me.pCallAdd
        Try
            Dim frmcommon As New FrmCommonBrowse
            Dim Str As String = ""
            Str = ClsNSDLDetails.getNSDLSMSMessageDetails(gblFinYear, 2, "", gstrCDSLBOID)
            With frmcommon
                .pcBrowFormCap = "Message Details"
                .pcBrowQuery = Str
                .mbmultivalue = True
                .ShowDialog(Me)
            End With
            Dim strarray() As String
            ' Splitting before the empty check does no harm, because Split of "" yields one empty
            ' element; the first field is taken as the SMS code.
            strarray = Split(frmcommon.pcBrowRetString, "|")
            If frmcommon.pcBrowRetString = "" Then Exit Sub
            DisplayRecords(strarray(0))
        Catch ex As Exception
            FPBO(ex, Me)
        End Try
    End Sub

    Private Sub DynamicEdit() Handles Me.pCallEdit
        Try
            Dim pcMethodName As String = "e"
            Dim pcMethodType As String = "m"
            If PvtValidateMenuPermission(pcMethodName, pcMethodType) Then
                ' Marks edit mode for DynamicAssign, which sends it and reselects the row
                ' afterwards.
                strSMSCode = "E"
                MeMessage.Properties.ReadOnly = False
                cToolBar.LD_EnableDisableToolBar(LDBarManager, "False")
                ChkSaveInCDSL.Enabled = True
                ' Freezing the navigator keeps its position on the record being edited.
                dnFillDisplay.Enabled = False
                ' Disables the mnuSave item, which closes the form through DynamicDelete, so that
                ' item cannot be used during an edit.
                For Each barItem As Object In LDBarManager.Items
                    If barItem.Name = "mnuSave" Then barItem.Enabled = False
                Next
                cTxtSMSCode.Enabled = False
                cTxtDescription.Enabled = False
                MeMessage.Enabled = True
                MeMessage.Focus()
            End If
        Catch ex As Exception
            FPBO(ex, Me)
        End Try
    End Sub

    Private Sub GetKeyDetails() Handles Me.pCallBrowse
        Try
            Call LDGridViewSearch(grVwMessageDetails, Me, True, Nothing, Nothing, False, False, False)
        Catch ex As Exception
            FPBO(ex, Me)
        End Try
    End Sub

    Private Sub DynamicDelete() Handles Me.pCallDelete
        Try
            If XtraMessageBox.Show("Are you sure want to Close the Current Form...?", "mnuSave", MessageBoxButtons.YesNoCancel) = System.Windows.Forms.DialogResult.Yes Then
                ' Before closing, re-enables main menu items, including this form's own entry.
                BlnAdd = True
                With frmMenu
                    .mnucompparameter.Enabled = True
                    .mnCompany.Enabled = True
                    .mnumandatory.Enabled = True
                    .mnuResetDisplay.Enabled = True
                    .mnuNSDLSMSMessageDetails.Enabled = True
                End With
                Me.Close()
            End If
        Catch ex As Exception
            FPBO(ex, Me)
        End Try
    End Sub

    Private Sub DynamicSearch() Handles Me.pCallSearch
        Try
            Dim frmSearch As New frmCommonSearch
            Dim Str As String = ""
            Str = ClsNSDLDetails.getNSDLSMSMessageDetails(gblFinYear, 1, "", gstrCDSLBOID)
            Dim strarray() As String
            ' For this ID value the returned query is decrypted, and only the text before the
            ' first "~" is used as search SQL.
            If gstrCDSLBOID = "1" Then
                Str = CCMService.Common.CommonCryptoEngine.DecryptSql(Str, "<decryption-key>")
                strarray = Split(Str, "~")
                Str = strarray(0)
            End If
            With frmSearch
                .pcSearchFormCap = "Search Message Details"
                .SearchSQL = Str
                .SearchFiledsList = "SMSCode,Description,Message"
                .ShowDialog()
            End With
            If frmSearch.pcSearchRetString <> "" Then
                ' The returned string is passed whole as the SMS code.
                DisplayRecords(frmSearch.pcSearchRetString)
            End If
        Catch ex As Exception
            FPBO(ex, Me)
        End Try
    End Sub

    Private Sub DynamicAssign() Handles Me.pCallAssign
        Try
            ' The save phase runs only when the checkbox is checked; otherwise control goes
            ' straight to the export prompt.
            If ChkSaveInCDSL.CheckState = CheckState.Checked Then
                WaitForm.Instance(Me) = True
                Dim Lcvctemstr As String
                Dim myvalues As New ArrayList
                myvalues.Clear()
                myvalues.Add(CommandModeInsertUpdate)
                myvalues.Add("SaveNSDLSMSMessageDetails")
                myvalues.Add("@StrMode=" & strSMSCode)
                ' This phase sends the description box as @Description, while the export phase
                ' sends the message text under the same name.
                myvalues.Add("@SMSCode=" & cTxtSMSCode.Text)
                myvalues.Add("@Description=" & cTxtDescription.Text)
                Lcvctemstr = ""
                Lcvctemstr = CCMXMLParser.updateCCMRecords("", myvalues, gblDBUser, gblDBPassword, gstrCOMPID(0), 1)
                WaitForm.Instance(Me) = False
                ' Results carry a two-character prefix. "E~" continues to the refresh without a
                ' message; any other result is shown without its prefix and ends the method, which
                ' also skips the export prompt.
                If Lcvctemstr.Substring(0, 2) <> "E~" Then
                    XtraMessageBox.Show(Lcvctemstr.Substring(2), "Record Updation")
                    Exit Sub
                Else
                    FillDataNavigator()
                    GetGridDetails()
                    dnFillDisplay.Enabled = True
                    cToolBar.LD_EnableDisableToolBar(LDBarManager, "True")
                    ' Reselection is done only after an edit, because only then is strSMSCode "E".
                    If strSMSCode = "E" Then
                        ' strCurrIndex is a String that is implicitly converted to a row index of
                        ' SqlTable, the navigator table, after it is refilled. It is set to the row
                        ' of the SMS code being saved.
                        strCurrIndex = FindSMSCodeRow(cTxtSMSCode.Text)
                        DisplayRecords(SqlTable.Rows(strCurrIndex).Item("SMSCode"))
                        dnFillDisplay.Position = strCurrIndex
                    End If
                End If
            End If
            Dim str As String = ""
            ' The DialogResult is converted to an Integer and stored as a String; comparing it
            ' with vbYes and vbNo relies on implicit numeric conversion, and Yes is 6 on both
            ' sides.
            str = CInt(XtraMessageBox.Show("Do you wish to Export the Data to Tab delimited Text File ?", "True", MessageBoxButtons.YesNo))
            If str = vbYes Then
                WaitForm.Instance(Me) = True
                Dim myvalues As New ArrayList
                myvalues.Clear()
                ' The bulk call passes Flag 2 together with the trimmed code and message text.
                myvalues.Add(CommandModeBulkUpdate)
                myvalues.Add("@StrMode=" & strSMSCode)
                myvalues.Add("@Flag=" & 2)
                myvalues.Add("@SMSCode=" & cTxtSMSCode.Text.ToString().Trim())
                myvalues.Add("@Description=" & MeMessage.Text.ToString().Trim())
                Dim strDetails As String = ""
                strDetails = CCMXMLParser.updateCCMRecords("", myvalues, gblDBUser, gblDBPassword, gstrCOMPID(0), 1)
                WaitForm.Instance(Me) = False
                If strDetails.Substring(0, 2) <> "E~" Then
                    Dim ds As DialogResult
                    ds = XtraMessageBox.Show(strDetails.Substring(2), "Record Updation")
                    Exit Sub
                End If
                Dim dr As DialogResult
                ' An "E~" result is also shown, without its prefix, before both tables are
                ' refilled.
                dr = XtraMessageBox.Show(strDetails.Substring(2), "Record Updation")
                FillDataNavigator()
                GetGridDetails()
                dnFillDisplay.Enabled = True
                cToolBar.LD_EnableDisableToolBar(LDBarManager, "True")
                If strSMSCode = "E" Then
                    strCurrIndex = FindSMSCodeRow(cTxtSMSCode.Text)
                    DisplayRecords(SqlTable.Rows(strCurrIndex).Item("SMSCode"))
                    dnFillDisplay.Position = strCurrIndex
                End If
            ElseIf str = vbNo Then
                ' No calls RefreshData, which asks its own confirmation before resetting.
                RefreshData()
            End If
        Catch ex As Exception
            FPBO(ex, Me)
        End Try
    End Sub

    Private Sub FrmNSDLSMSMessageDetails_KeyDown(ByVal Sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then RefreshData()
    End Sub


    Private Sub FrmCLRFileSettings_Load(ByVal Sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' Places the form at the top-left corner of its container.
            Me.Left = 0
            Me.Top = 0
            Dim arrToolbar As ArrayList = New ArrayList()
            ' These six names select which toolbar buttons LD_ToolBar sets up on Bar1.
            arrToolbar.Add("BtnSave")
            arrToolbar.Add("BtnEdit")
            arrToolbar.Add("BtnFirst")
            arrToolbar.Add("BtnPrevious")
            arrToolbar.Add("BtnNext")
            arrToolbar.Add("BtnLast")
            cToolBar.LD_ToolBar(Me, LDBarManager, Bar1, arrToolbar)
            fc.LD_EnableChange(Me, False)
            MeMessage.Enabled = True
            cToolBar.LD_EnableDisableToolBar(LDBarManager, "True")
            FillDataNavigator()
            GetGridDetails()
            ' Guards the first-row display when the mode 1 query returns no rows.
            If SqlTable.Rows.Count > 0 Then
                DisplayRecords(SqlTable.Rows(0).Item("SMSCode").ToString())
            End If
            WaitForm.Instance(Me) = False
        Catch ex As Exception
            FPBO(ex, Me)
        End Try
    End Sub

    Private Sub dnFillDisplay_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.NavigatorButtonClickEventArgs) Handles dnFillDisplay.ButtonClick
        Try
            ' Starts from the current position, so buttons other than the four handled below
            ' redisplay the current row. With 5 rows, Last gives 4, and Prev at 0 stays at 0
            ' through Math.Max.
            strCurrIndex = dnFillDisplay.Position
            If e.Button.ButtonType = DevExpress.XtraEditors.NavigatorButtonType.First Then
                strCurrIndex = 0
            ElseIf e.Button.ButtonType = DevExpress.XtraEditors.NavigatorButtonType.Next Then
                strCurrIndex = Math.Min(strCurrIndex + 1, SqlTable.Rows.Count - 1)
            ElseIf e.Button.ButtonType = DevExpress.XtraEditors.NavigatorButtonType.Prev Then
                strCurrIndex = Math.Max(strCurrIndex - 1, 0)
            ElseIf e.Button.ButtonType = DevExpress.XtraEditors.NavigatorButtonType.Last Then
                strCurrIndex = SqlTable.Rows.Count - 1
            End If
            ' Keeps the index in range when the table is empty. With 3 rows at position 2,
            ' Next stays at 2, so the last record is redisplayed.
            If (strCurrIndex >= 0 And strCurrIndex < SqlTable.Rows.Count) Then
                DisplayRecords(SqlTable.Rows(strCurrIndex).Item("SMSCode").ToString())
            End If
            ' Every navigator click is logged as a navigation, including clicks on an empty table.
            ActionAudit.Instance.RegisterAction(ActionAudit.UserAction.Navigate, frmMenu.mnuNSDLSMSMessageDetails)
        Catch ex As Exception
            FPBO(ex, Me)
        End Try
    End Sub


    Private Sub grVwMessageDetails_FocusedRowChanged(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles grVwMessageDetails.FocusedRowChanged
        ' The cell value comes back as an Object and is converted to the String parameter of
        ' DisplayRecords.
        If grVwMessageDetails.RowCount > 0 Then
            DisplayRecords(grVwMessageDetails.GetRowCellValue(grVwMessageDetails.FocusedRowHandle, "SMSCode"))
        End If
    End Sub

    Private Sub LDBarManager_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles LDBarManager.ItemClick
        Try
            ' Dispatches on the clicked item's Name, compared case-insensitively. "False" raises
            ' edit, "True" raises save, "btnPrint" raises grid search, "btnMail" raises the search
            ' dialog, "BtnBrowse" raises the browse dialog and "mnuSave" raises close.
            If (e.Item.Name = "False") Then
                RaiseEvent pCallEdit()
            ElseIf (e.Item.Name = "True") Then
                RaiseEvent pCallAssign()
            ElseIf (e.Item.Name = "btnPrint") Then
                RaiseEvent pCallBrowse()
            ElseIf (e.Item.Name = "btnMail") Then
                RaiseEvent pCallSearch()
            ElseIf (e.Item.Name = "BtnBrowse") Then
                RaiseEvent pCallAdd()
            ElseIf (e.Item.Name = "mnuSave") Then
                RaiseEvent pCallDelete()
            End If

        Catch ex As Exception
            FPBO(ex, Me)
        End Try
    End Sub


    Public ReadOnly Property Menu() As DevExpress.XtraBars.BarButtonItem Implements IMenuDetails.Menu
        Get
            ' Returns the main menu entry for this form; the same item is re-enabled on close and
            ' named in the navigation audit.
            Menu = frmMenu.mnuNSDLSMSMessageDetails
        End Get
    End Property
End Class
