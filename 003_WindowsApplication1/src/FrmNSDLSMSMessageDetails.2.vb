' Shows and edits the SMS message texts stored in tblsmstype, reached over the CMNSDLLINK database
' link, through a navigator, a grid and three detail boxes. FillDataNavigator loads the code list
' and GetGridDetails the full grid. Every route to a record (navigator buttons, grid focus,
' Browse, Find, load and save) ends in DisplayRecords, which fetches one code and fills the boxes.
' Toolbar clicks raise private events handled in this form: Edit sets mcuAct to "U" and unlocks
' the message, and Save sends the message to a CDSL procedure when ChkSaveInCDSL is ticked, then
' after a confirmation to the NSDL procedure. Option Compare Text makes string comparisons here,
' such as the "OK" result test and the code lookup, ignore case.
Option Compare Text
Imports WindowsApplication1.ModDataCall
Imports WindowsApplication1.generalmodule
Imports CCMService.Entity.AuditEntity
Imports DevExpress.XtraEditors

Public Class FrmNSDLSMSMessageDetails
    Implements IMenuDetails
    Private moldToolBar As New LDToolBar
    ''' <summary>
    ''' Code list behind the navigator. Its row indices are the positions used by the navigator
    ''' buttons, NavigatorRowOf and Load, so it is reloaded after every save.
    ''' </summary>
    Dim dtDataNavigator As New DataTable
    Dim mbClose As Boolean
    Dim moldCommonfunction As New LDcommonFunctions
    ''' <summary>
    ''' Gives IMenuDetails the main-menu item for this form. FrmExit re-enables the same item, and
    ''' navigation audits are registered against it.
    ''' </summary>
    Public ReadOnly Property Menu() As DevExpress.XtraBars.BarButtonItem Implements IMenuDetails.Menu
        Get
            Return frmMenu.mnuNSDLSMSMessageDetails
        End Get
    End Property
    ''' <summary>
    ''' Action code sent as ICUACT to both save procedures. It stays empty until FrmEdit sets it to
    ''' "U", and only "U" makes a save reposition the navigator.
    ''' </summary>
    Dim mcuAct As String
    ''' <summary>
    ''' Navigator row index kept as text. Arithmetic on it converts to a number and back, so "3" + 1
    ''' stores "4".
    ''' </summary>
    Dim mncount As String
    ''' <summary>
    ''' Loads only the SMS codes into dtDataNavigator and rebinds the navigator to them.
    ''' lcMaxCdslBoId is passed to LD_DataTable empty.
    ''' </summary>
    Public Sub FillDataNavigator()
        Try
            Dim lcMaxCdslBoId As String
            Dim lcCdslBoquery As String = ""
            lcMaxCdslBoId = ""
            lcCdslBoquery = "select tblsmstype.nsmsoutputtype as ""SMS Code"" from tblsmstype@CMNSDLLINK"
            dtDataNavigator = LD_DataTable(lcCdslBoquery, gcUserId, gcUserPass, gcDataString(0), lcMaxCdslBoId)
            dnFillDisplay.DataSource = dtDataNavigator

        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Binds the grid to a fresh table of code, description and message. The "SMS Code" alias is
    ''' what the grid focus handler reads back.
    ''' </summary>
    Public Sub GetGridDetails()

        Try
            Dim lcMaxCdslBoId As String
            Dim lcCdslBoquery As String = ""
            lcMaxCdslBoId = ""
            lcCdslBoquery += " select tblsmstype.nsmsoutputtype as ""SMS Code"","
            lcCdslBoquery += " tblsmstype.csmsoutputdesc as ""Description"","
            lcCdslBoquery += " tblsmstype.csmsmessage as ""Message"""
            lcCdslBoquery += " from tblsmstype@CMNSDLLINK "
            grConMessageDetails.DataSource = LD_DataTable(lcCdslBoquery, gcUserId, gcUserPass, gcDataString(0), lcMaxCdslBoId)

        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' The wait form is shown before InitializeComponent and stays up until the end of the Load
    ''' handler hides it.
    ''' </summary>
    Public Sub New()

        WaitForm.Instance("Loading...", Me) = True
        InitializeComponent()
    End Sub

    Sub DisplayRecords(SMSCode As String)

        Try
            Dim lcMaxCdslBoId As String
            Dim lcCdslBoquery As String = ""
            Dim dtDisplayrecords As New DataTable
            lcMaxCdslBoId = ""
            lcCdslBoquery += " select tblsmstype.nsmsoutputtype as ""SMS Code"","
            lcCdslBoquery += " tblsmstype.csmsoutputdesc as ""Description"","
            lcCdslBoquery += " tblsmstype.csmsmessage    as ""Message"""
            lcCdslBoquery += " from tblsmstype@CMNSDLLINK "
            ' Single quotes in the code are doubled so the code stays inside the SQL literal; O'K
            ' becomes 'O''K'.
            lcCdslBoquery += " where tblsmstype.nsmsoutputtype='" & Replace(SMSCode, "'", "''") & "'"
            dtDisplayrecords = LD_DataTable(lcCdslBoquery, gcUserId, gcUserPass, gcDataString(0), lcMaxCdslBoId)
            ' With no matching row the boxes keep their previous values. If several rows share a
            ' code, only the first is used.
            If dtDisplayrecords.Rows.Count > 0 Then
                cTxtSMSCode.Text = dtDisplayrecords.Rows(0).Item("SMS Code").ToString
                cTxtDescription.Text = dtDisplayrecords.Rows(0).Item("Description").ToString
                MeMessage.Text = dtDisplayrecords.Rows(0).Item("Message").ToString

            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    Sub RefreshData()

        Try
            ' Only a Yes answer returns the form to browse mode: navigator on, controls disabled,
            ' toolbar in its "Save" state. No and Cancel leave any edit in place.
            If XtraMessageBox.Show("Do You want to Refresh ?", "Refresh SMS Details", MessageBoxButtons.YesNoCancel) = Windows.Forms.DialogResult.Yes Then
                dnFillDisplay.Enabled = True
                moldCommonfunction.LD_EnableChange(Me, False)
                moldToolBar.LD_EnableDisableToolBar(LDBarManager, "Save")
                MeMessage.Enabled = True

            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try

    End Sub

    Private Sub FrmNSDLSMSMessageDetails_FrmBrowse() Handles Me.FrmBrowse
        Try
            Dim lcBrowseQuery As String = ""
            Dim lcRetString() As String
            Dim frmCmnBrowse As New FrmCommonBrowse
            lcBrowseQuery = ""
            lcBrowseQuery += " select tblsmstype.nsmsoutputtype as ""SMS Code"","
            lcBrowseQuery += " tblsmstype.csmsoutputdesc as ""Description"","
            lcBrowseQuery += " tblsmstype.csmsmessage    as ""Message"""
            lcBrowseQuery += " from tblsmstype@CMNSDLLINK "
            With frmCmnBrowse
                .pcBrowFormCap = "Browse : SMS Message Details "
                .pcBrowQuery = lcBrowseQuery
                .mbmultivalue = True
                .ShowDialog(Me)
            End With
            ' The returned string is split on commas and its first value is passed to
            ' DisplayRecords as the code. An empty return shows nothing.
            lcRetString = Split(frmCmnBrowse.pcBrowRetString, ",")
            If frmCmnBrowse.pcBrowRetString <> "" Then

                DisplayRecords(lcRetString(0))

            End If


        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    Private Sub FrmNSDLSMSMessageDetails_FrmEdit() Handles Me.FrmEdit

        Try
            Dim lcFormName As String = "NSDLSMSMessageDetailsEdit"
            Dim lccheck As String = " "
            ' Checkrole decides from the form name whether the user may edit. When it refuses,
            ' nothing changes and mcuAct keeps its old value.
            If Checkrole(lcFormName, lccheck) = True Then
                mcuAct = "U"
                MeMessage.Properties.ReadOnly = False
                moldToolBar.LD_EnableDisableToolBar(LDBarManager, "Edit")
                ChkSaveInCDSL.Enabled = True
                ' Disabling the navigator also stops the grid focus handler from reloading the
                ' boxes over the edit.
                dnFillDisplay.Enabled = False
                ' The Exit item is found by name through late binding and disabled, so the form
                ' cannot be left from the toolbar mid-edit.
                For Each lcObject As Object In LDBarManager.Items
                    If lcObject.name = "Exit" Then
                        lcObject.enabled = False
                    End If

                Next
                ' Only the message can be changed. The code stays fixed because it is sent as
                ' INSMSOUTPUTTYPE to name the row being saved.
                cTxtSMSCode.Enabled = False
                cTxtDescription.Enabled = False
                MeMessage.Enabled = True
                MeMessage.Focus()
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    Private Sub FrmNSDLSMSMessageDetails_FrmExcel() Handles Me.FrmExcel
        Try
            ' Exports the rows of the grid view to a spreadsheet window.
            FrmSpreadSheet.ShowDocument(grVwMessageDetails, Me, True, Nothing, Nothing, False, False, False)
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try

    End Sub
    Private Sub FrmNSDLSMSMessageDetails_FrmExit() Handles Me.FrmExit
        Try
            ' Only Yes closes the form. Before closing, the main-menu items are re-enabled,
            ' including this form's own entry.
            If XtraMessageBox.Show("Do You want to Exit this Form ?", "Exit", MessageBoxButtons.YesNoCancel) = Windows.Forms.DialogResult.Yes Then
                mbClose = True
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
            CatchOperations(ex, Me)
        End Try

    End Sub

    Private Sub FrmNSDLSMSMessageDetails_FrmFind() Handles Me.FrmFind
        Try
            Dim lcSearchsql As String
            Dim frmcmnsearch As New frmCommonSearch
            lcSearchsql = ""
            lcSearchsql = " select tblsmstype.nsmsoutputtype as ""SMSCode"" from tblsmstype@CMNSDLLINK"
            With frmcmnsearch
                .pcSearchFormCap = "Search : SMS Message Details"
                .SearchSQL = lcSearchsql
                ' Pairs the search alias with its column, separated by §. The returned string is
                ' used directly as the code.
                .SearchFiledsList = "SMSCode§tblsmstype.nsmsoutputtype"
                .ShowDialog()
            End With
            If frmcmnsearch.pcSearchRetString <> "" Then
                DisplayRecords(frmcmnsearch.pcSearchRetString)
            End If

        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try

    End Sub

    Private Sub FrmNSDLSMSMessageDetails_FrmSave() Handles Me.FrmSave
        Try

            ' The CDSL save runs only when the box is ticked. A failure there exits before the
            ' NSDL save is offered.
            If ChkSaveInCDSL.CheckState = CheckState.Checked Then
                WaitForm.Instance("Saving...", Me) = True

                Dim lcRejectsmsCode As String
                Dim larrayrjt As New ArrayList
                larrayrjt.Clear()
                ' Each parameter packs a name, two letters and a value separated by ¥, with the
                ' result flagged O and the inputs I. This call leaves the firm number empty and
                ' sends the texts untrimmed, unlike the NSDL call below.
                larrayrjt.Add("Oresult¥O¥C¥")
                larrayrjt.Add("INFIRMNUMBER¥I¥N¥")
                larrayrjt.Add("ICUACT¥I¥C¥" & mcuAct)
                larrayrjt.Add("INSMSOUTPUTTYPE¥I¥N¥" & cTxtSMSCode.Text)
                larrayrjt.Add("ICSMSMESSAGE¥I¥C¥" & MeMessage.Text)
                lcRejectsmsCode = ""
                lcRejectsmsCode = LD_ExecProcedure("ZENSATRO.SP_CDSLSMSMessageDetails", larrayrjt, gcUserId, gcUserPass, gcDataString(0), 1)

                WaitForm.Instance("Loading...", Nothing) = False

                ' A successful result starts with OK and carries its message after the first two
                ' characters. A result shorter than two characters throws and lands in the catch
                ' block.
                If lcRejectsmsCode.Substring(0, 2) <> "OK" Then
                    XtraMessageBox.Show(lcRejectsmsCode.Substring(2), "SMS Message Details Save")
                    Exit Sub
                Else
                End If
                ' The edited message is kept for the NSDL save below.
                Dim lcEditedMessage As String = MeMessage.Text
                ' Reloading replaces the navigator table and the grid. The grid rebind can move
                ' the boxes to another row, which is why the message text was kept above.
                FillDataNavigator()
                GetGridDetails()
                dnFillDisplay.Enabled = True
                moldToolBar.LD_EnableDisableToolBar(LDBarManager, "Save")
                If mcuAct = "U" Then
                    ' The saved record is found again by its code, and its row in the reloaded
                    ' list is looked up for the navigator.
                    mncount = NavigatorRowOf(cTxtSMSCode.Text)
                    DisplayRecords(cTxtSMSCode.Text)

                    dnFillDisplay.Position = mncount
                End If
                ' DisplayRecords refilled the message from the stored text, so the edited text is
                ' put back for the NSDL call, which reads MeMessage.Text.
                MeMessage.Text = lcEditedMessage


            End If

            Dim lcConfirmResult As String = ""
            ' The DialogResult is stored as its number in text. Yes is 6 and No is 7, the same
            ' values as vbYes and vbNo, so the comparisons below match.
            lcConfirmResult = XtraMessageBox.Show("Do You want save this record", "Save", MessageBoxButtons.YesNo)

            If lcConfirmResult = vbYes Then
                WaitForm.Instance("Saving...", Me) = True

                Dim lcRejectsmsCode As String
                Dim larrayrjt As New ArrayList
                larrayrjt.Clear()
                larrayrjt.Add("oresult¥O¥C¥")
                larrayrjt.Add("ICUACT¥I¥C¥" & mcuAct)
                ' This call trims both texts and sends firm number 2.
                larrayrjt.Add("infirmnumber¥I¥N¥" & 2)
                larrayrjt.Add("INSMSOUTPUTTYPE¥I¥N¥" & cTxtSMSCode.Text.ToString.Trim)
                larrayrjt.Add("ICSMSMESSAGE¥I¥C¥" & MeMessage.Text.ToString.Trim)
                lcRejectsmsCode = ""
                lcRejectsmsCode = LD_ExecProcedure("ZENSATRO.SP_NSDLSMSMessageDetails", larrayrjt, gcUserId, gcUserPass, gcDataString(0), 1)

                WaitForm.Instance("Loading...", Nothing) = False

                If lcRejectsmsCode.Substring(0, 2) <> "OK" Then
                    XtraMessageBox.Show(lcRejectsmsCode.Substring(2), "SMS Message Details Save")
                    Exit Sub
                Else
                End If
                ' On success, the procedure's message without the OK prefix is shown before
                ' reloading.
                XtraMessageBox.Show(lcRejectsmsCode.Substring(2), "SMS Message Details Save")
                ' Kept before the reload, whose grid rebind may show its first row.
                Dim lcSavedCode As String = cTxtSMSCode.Text
                FillDataNavigator()
                GetGridDetails()
                dnFillDisplay.Enabled = True
                moldToolBar.LD_EnableDisableToolBar(LDBarManager, "Save")
                If mcuAct = "U" Then
                    mncount = NavigatorRowOf(lcSavedCode)
                    DisplayRecords(lcSavedCode)

                    dnFillDisplay.Position = mncount
                End If


            ElseIf lcConfirmResult = vbNo Then
                ' Answering No goes to RefreshData, which asks again before leaving edit mode.
                RefreshData()
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Searches dtDataNavigator row by row for the code: codes 10, 20, 30 and "20" give 1. The
    ''' match ignores case, and a code that is not found keeps the navigator's current position.
    ''' </summary>
    Private Function NavigatorRowOf(SMSCode As String) As Integer
        For lnRow As Integer = 0 To dtDataNavigator.Rows.Count - 1
            If dtDataNavigator.Rows(lnRow).Item("SMS Code").ToString = SMSCode Then Return lnRow
        Next
        Return dnFillDisplay.Position
    End Function

    Private Sub FrmNSDLSMSMessageDetails_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            ' Escape offers the same refresh as declining a save.
            RefreshData()
        End If
    End Sub


    Private Sub FrmNSDLSMSMessageDetails_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Try
            Me.Left = 0
            Me.Top = 0

            Dim larrayCaption As New ArrayList
            ' Captions carry & access-key markers and a $ suffix handled by LD_ToolBar. The names
            ' tested in LDBarManager_ItemClick must match the items it builds.
            larrayCaption.Add("&Edit$1")
            larrayCaption.Add("&Save$3")
            larrayCaption.Add("Ex&cel$4")
            larrayCaption.Add("&Find$5")
            larrayCaption.Add("&Browse$6")
            larrayCaption.Add("E&xit$7")
            moldToolBar.LD_ToolBar(Me, LDBarManager, Bar1, larrayCaption)
            ' All controls are disabled, then only the message box is re-enabled. Editing it still
            ' needs FrmEdit to clear ReadOnly.
            moldCommonfunction.LD_EnableChange(Me, False)
            MeMessage.Enabled = True
            moldToolBar.LD_EnableDisableToolBar(LDBarManager, "Save")


            FillDataNavigator()
            GetGridDetails()
            ' Shows the first code's record, so at least one row is required. An empty table makes
            ' Rows(0) throw into the catch block.
            DisplayRecords(dtDataNavigator.Rows(0).Item("SMS Code").ToString)

            WaitForm.Instance("Loading...", Nothing) = False
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try

    End Sub

    Private Sub dnFillDisplay_ButtonClick(sender As Object, e As NavigatorButtonClickEventArgs) Handles dnFillDisplay.ButtonClick
        Try
            ' The target row starts from the navigator's current position and is moved according
            ' to the button type. Other buttons redisplay the current row.
            mncount = dnFillDisplay.Position
            If e.Button.ButtonType = NavigatorButtonType.First Then
                mncount = 0
            ElseIf e.Button.ButtonType = NavigatorButtonType.Next Then
                mncount = mncount + 1
            ElseIf e.Button.ButtonType = NavigatorButtonType.Prev Then
                mncount = mncount - 1
            ElseIf e.Button.ButtonType = NavigatorButtonType.Last Then
                mncount = dtDataNavigator.Rows.Count - 1
            End If
            ' Out-of-range targets, such as Prev at row 0 giving -1, display nothing, but the
            ' navigation is still audited.
            If mncount >= 0 And mncount < dtDataNavigator.Rows.Count Then
                DisplayRecords(dtDataNavigator.Rows(mncount).Item("SMS Code").ToString)
            End If

            ActionAudit.Instance.RegisterAction(ActionAudit.UserAction.Navigate, frmMenu.mnuNSDLSMSMessageDetails)
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    Private Sub grVwMessageDetails_FocusedRowChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles grVwMessageDetails.FocusedRowChanged
        ' Guards against an empty grid, where there is no focused row to read, and follows the
        ' grid only while the navigator is enabled.
        If grVwMessageDetails.RowCount > 0 And dnFillDisplay.Enabled Then
            ' Reads the "SMS Code" alias set in GetGridDetails from the focused row.
            DisplayRecords(grVwMessageDetails.GetRowCellValue(grVwMessageDetails.FocusedRowHandle, "SMS Code"))
        End If


    End Sub

    Private Sub LDBarManager_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles LDBarManager.ItemClick
        Try

            ' Item names are compared without regard to case under Option Compare Text. A name not
            ' listed here does nothing.
            If e.Item.Name = "Edit" Then

                RaiseEvent FrmEdit()

            ElseIf e.Item.Name = "Save" Then
                RaiseEvent FrmSave()

            ElseIf e.Item.Name = "Excel" Then
                RaiseEvent FrmExcel()

            ElseIf e.Item.Name = "Find" Then
                RaiseEvent FrmFind()


            ElseIf e.Item.Name = "Browse" Then
                RaiseEvent FrmBrowse()

            ElseIf e.Item.Name = "Exit" Then
                RaiseEvent FrmExit()
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Private events, raised only by LDBarManager_ItemClick and handled by the Handles clauses of
    ''' this form.
    ''' </summary>
    Private Event FrmEdit()
    Private Event FrmSave()
    Private Event FrmExcel()
    Private Event FrmFind()
    Private Event FrmBrowse()
    Private Event FrmExit()


End Class
