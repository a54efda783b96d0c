' Loads the label identifier rows of one selected LD firm from the linked database into an
' editable grid, then sends the edited rows back as a CSV file plus a stored procedure call.
' Control runs in a fixed order. Load fills the combo lists and keeps Refresh disabled. Picking a
' non-empty firm locks the firm lookup and enables Refresh. Refresh fills and binds moDataTable,
' and Save writes that same table out, transfers it by FTP and runs the procedure. Status strings
' that begin with "99" count as success everywhere. The window can close only through the
' confirmed Exit link.
Option Compare Text
Imports DevExpress.XtraEditors.DXErrorProvider
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports System.IO
Imports System.Text
Imports System.ComponentModel

Partial Public Class frmMasterLabel
    Dim moLdcommFunc As New LDcommonFunctions
    ''' <summary>
    ''' Filled by Refresh and bound to the grid through its DefaultView, so grid edits land in this
    ''' table, which Save later reads row by row.
    ''' </summary>
    Dim moDataTable As DataTable
    ''' <summary>
    ''' Set only when Exit is confirmed; until then FormClosing cancels every close attempt,
    ''' including the title bar close button.
    ''' </summary>
    Dim IsExiting As Boolean
    Dim moFormLoaded As Boolean = False
    ''' <summary>
    ''' Holds "U" after a refresh, or "" once a save finishes or is cancelled; Save sets it to "U"
    ''' again before sending it as the iuact parameter.
    ''' </summary>
    Dim mCucat As String = ""
    Sub New()

        ' The wait form is raised before the controls exist and is cleared at the end of Load.
        WaitForm.Instance("Loading...", Me) = True

        ' This call is required by the designer.
        InitializeComponent()

    End Sub
    ''' <summary>
    ''' Closing is allowed only after hleExit_OpenLink has set IsExiting; any other close request is
    ''' cancelled.
    ''' </summary>
    Private Sub frmMasterLabel_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        If IsExiting = True Then
        Else
            e.Cancel = True
        End If
    End Sub
    ''' <summary>
    ''' Ctrl+S, Ctrl+R and Ctrl+X call ShowBrowser on the matching hyperlink editors, which raises
    ''' their OpenLink events, so the shortcuts run the same handlers as clicking the links.
    ''' </summary>
    Private Sub frmMasterLabel_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Try
            If e.Control And e.KeyCode = Keys.S Then
                hleSave.ShowBrowser()
            ElseIf e.Control And e.KeyCode = Keys.R Then
                hleRefresh.ShowBrowser()
            ElseIf e.Control And e.KeyCode = Keys.X Then
                hleExit.ShowBrowser()
            ElseIf e.KeyCode = Keys.F1 Then
                Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "2887")
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    Private Sub frmMasterLabel_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Try
            Me.Top = 0
            Me.Left = 0
            ' Space closes the checked combo's popup.
            ccboMasterSelection.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)
            FillComboBox()
            hleRefresh.Enabled = False
            ' Must follow FillComboBox, because "Client Master" is the only item that call adds.
            ccboMasterSelection.Text = "Client Master"
            moFormLoaded = True

            WaitForm.Instance("Loading...", Nothing) = False
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Called once from Load; calling it again would add duplicate items to both lists.
    ''' </summary>
    Private Sub FillComboBox()
        Try
            RepositoryCcbocDatatype.Items.Add("Character")
            RepositoryCcbocDatatype.Items.Add("Numeric")
            RepositoryCcbocDatatype.Items.Add("Date")
            RepositoryCcbocDatatype.Items.Add("Unknown")
            ccboMasterSelection.Properties.Items.Add("Client Master")
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' With Option Compare Text the check ignores case. ReadOnly is set on the repository items, so
    ''' it applies to every row using them, while only the focused row's range values are reset to
    ''' 0.
    ''' </summary>
    Private Sub RepositoryCcbocDatatype_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RepositoryCcbocDatatype.SelectedIndexChanged
        If TryCast(sender, ComboBoxEdit).Text = "Numeric" Then
            RepositoryntxtStartFrom.ReadOnly = False
            RepositoryntxtEndTo.ReadOnly = False
        Else
            RepositoryntxtStartFrom.ReadOnly = True
            grVwMasterLabel.SetRowCellValue(grVwMasterLabel.FocusedRowHandle, "NSTARTFROM", 0)
            RepositoryntxtEndTo.ReadOnly = True
            grVwMasterLabel.SetRowCellValue(grVwMasterLabel.FocusedRowHandle, "NENDTO", 0)
        End If
    End Sub
    Private Sub hleRefresh_OpenLink(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.OpenLinkEventArgs) Handles hleRefresh.OpenLink
        Dim lcsql As String
        Dim lcmessage As String
        Try
            lcsql = ""
            lcmessage = ""
            ' DENDFROM is a fixed literal, not a table column. The firm code comes from the
            ' lookup's value member, with single quotes doubled so it stays inside the SQL string.
            lcsql = " SELECT TBLLDMASTERLABEL.COLDIDENTIFIER AS COLDIDENTIFIER, TBLLDMASTERLABEL.CLABELIDENTIFIER AS CLABELIDENTIFIER, "
            lcsql &= " TBLLDMASTERLABEL.CDATATYPE AS CDATATYPE,TBLLDMASTERLABEL.NSTARTFROM AS NSTARTFROM, "
            lcsql &= " TBLLDMASTERLABEL.NENDTO AS NENDTO,TBLLDMASTERLABEL.DSTARTFROM AS DSTARTFROM, "
            lcsql &= " '31/12/2999' AS DENDFROM, TBLLDMASTERLABEL.NLABELNUMBER AS NLABELNUMBER,TBLLDMASTERLABEL.CFIRMNUMBER AS CFIRMNUMBER "
            lcsql &= " FROM LDBO.TBLMASTERLABELIDENTIFIER@CMLDLINK TBLLDMASTERLABEL "
            lcsql &= " where TBLLDMASTERLABEL.cfirmnumber='" & Convert.ToString(leldfirmname.EditValue).Replace("'", "''") & "' "

            moDataTable = LD_DataTable(lcsql, gcUserId, gcUserPass, gcDataString(0), lcmessage)
            ' The message carries a two-character status prefix: "99" means success, and anything
            ' else has the text from position 2 onward shown. For example, "99OK" continues, while
            ' "01No rights" shows "No rights".
            If lcmessage.Trim.Substring(0, 2) <> "99" Then
                XtraMessageBox.Show(lcmessage.Substring(2).Trim, "ZENSATRO - " & Text, MessageBoxButtons.OK)
                Exit Sub
            Else
                ' A success status with no table skips binding, but still sets mCucat and records
                ' the audit entry below.
                If Not moDataTable Is Nothing Then
                    If moDataTable.Rows.Count > 0 Then
                        grConMasterLabel.DataSource = moDataTable.DefaultView
                        grVwMasterLabel.OptionsBehavior.Editable = True
                        ' Editing is set by column position: 0, 5 and 6 are locked and 1 to 4 are
                        ' editable.
                        grVwMasterLabel.Columns(0).OptionsColumn.AllowEdit = False
                        grVwMasterLabel.Columns(1).OptionsColumn.AllowEdit = True
                        grVwMasterLabel.Columns(2).OptionsColumn.AllowEdit = True
                        grVwMasterLabel.Columns(3).OptionsColumn.AllowEdit = True
                        grVwMasterLabel.Columns(4).OptionsColumn.AllowEdit = True
                        grVwMasterLabel.Columns(5).OptionsColumn.AllowEdit = False
                        grVwMasterLabel.Columns(6).OptionsColumn.AllowEdit = False
                    Else
                        ' The firm lookup was disabled on validation, so it is re-enabled here to
                        ' let another firm be chosen.
                        XtraMessageBox.Show("No data for selected LD Firm", "ZENSATRO - " & Text)
                        Me.leldfirmname.Enabled = True
                        Me.leldfirmname.Focus()
                        Exit Sub
                    End If
                End If
            End If
            mCucat = "U"
            ActionAudit.Instance.RegisterAction(ActionAudit.UserAction.Refresh, frmMenu.mnulabel)
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    Private Sub hleSave_OpenLink(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.OpenLinkEventArgs) Handles hleSave.OpenLink
        Dim mlResult As String
        Dim mcFileName As String
        Dim mcStr As String
        Dim mcoutputstring As String
        Dim lcMessage As String
        Dim larrparam As ArrayList
        Dim loStreamWrite As StreamWriter
        Dim mnrow, mnCol, mnRowcount As Integer
        Try
            ' Also keeps Save from reading moDataTable before any Refresh has bound rows.
            If grVwMasterLabel.RowCount = 0 Then
                XtraMessageBox.Show("Details not Found", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
                Exit Sub
            End If
            mlResult = XtraMessageBox.Show("Do You Want To Save", "ZENSATRO - " & Me.Text, MessageBoxButtons.YesNoCancel)
            If mlResult = vbYes Then
                mcFileName = "MasterLabel.csv"
                ' Overwrites any earlier file, using the system default ANSI encoding.
                loStreamWrite = New StreamWriter(gcLocalOutPutFolder & "/" & mcFileName, False, System.Text.Encoding.Default)
                mcStr = ""
                WaitForm.Instance("Saving...", Me) = True
                For mnrow = 0 To moDataTable.Rows.Count - 1
                    For mnCol = 0 To moDataTable.Columns.Count - 1
                        ' Values are trimmed and their commas removed rather than quoted, and
                        ' every field is followed by a comma. A row holding " A,B " and 12 becomes
                        ' "AB,12,".
                        mcStr = mcStr & moDataTable.Rows(mnrow).Item(mnCol).ToString.Trim.Replace(",", "") & ","
                    Next

                    loStreamWrite.WriteLine(mcStr)
                    mcStr = ""
                Next

                ' A line of five commas is appended after the data rows.
                loStreamWrite.WriteLine(",,,,,")

                loStreamWrite.Close()
                ' If the transfer fails, the wait form is cleared and the procedure is not run.
                If Ftptransfer(gcLocalOutPutFolder, mcFileName) = False Then
                    WaitForm.Instance("Loading...", Nothing) = False
                    Exit Sub
                End If

                '********  Executing Package Procedure  *********
                larrparam = New ArrayList
                mCucat = "U"
                larrparam.Add("oresult¥O¥C¥")
                larrparam.Add("iuact¥I¥C¥" & mCucat)
                larrparam.Add("icfilename¥I¥C¥" & mcFileName)
                ' The procedure receives gcOutputfolder, while the CSV itself was written under
                ' gcLocalOutPutFolder.
                larrparam.Add("icfiledir¥I¥C¥" & gcOutputfolder)
                mcoutputstring = LD_ExecProcedure("ZENSATRO.SP_CMMASTERLABEL", larrparam, gcUserId, gcUserPass, gcDataString(0), 1)

                '********  END  *********
                WaitForm.Instance("Loading...", Nothing) = False
                ' Same "99" status convention as Refresh. On success the grid is unbound and the
                ' firm lookup is re-enabled to start a new cycle.
                If mcoutputstring.Substring(0, 2) <> "99" Then
                    XtraMessageBox.Show(mcoutputstring.Substring(2), "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
                    Exit Sub
                Else
                    XtraMessageBox.Show(mcoutputstring.Substring(2), "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
                    grConMasterLabel.DataSource = Nothing
                    mCucat = ""
                    Me.leldfirmname.Enabled = True
                    Me.leldfirmname.Focus()
                End If
            ElseIf mlResult = vbNo Then
                mCucat = "U"
                moLdcommFunc.LD_EnableChange(Me, True)
            ElseIf mlResult = vbCancel Then
                ' Cancel discards the grid binding; mCucat passes through "C" and ends as "".
                mCucat = "C"
                grConMasterLabel.DataSource = Nothing
                grConMasterLabel.Refresh()
                mCucat = ""
            End If
            ' Reached after any of the three answers, but not after the early Exit Sub returns
            ' above.
            ActionAudit.Instance.RegisterAction(ActionAudit.UserAction.Save, frmMenu.mnulabel)
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    Private Sub hleExit_OpenLink(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.OpenLinkEventArgs) Handles hleExit.OpenLink
        Try
            ' Confirming sets IsExiting before Close so FormClosing lets it through, and
            ' re-enables the listed frmMenu items.
            If XtraMessageBox.Show("Do You Want To Exit", "ZENSATRO -" & Me.Text, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                IsExiting = True
                frmMenu.mnucompparameter.Enabled = True
                frmMenu.mnCompany.Enabled = True
                frmMenu.mnumandatory.Enabled = True
                frmMenu.mnuResetDisplay.Enabled = True
                frmMenu.mnulabel.Enabled = True
                Me.Close()
            End If
            ' Recorded whether or not the user confirmed the exit.
            ActionAudit.Instance.RegisterAction(ActionAudit.UserAction.Exit, frmMenu.mnulabel)
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    Private Sub frmMasterLabel_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.SizeChanged
        ' A maximized form pushes the menu form's logo, panel and motto label to the back.
        If Me.WindowState = FormWindowState.Maximized Then
            frmMenu.PicApexLogo.SendToBack()
            frmMenu.PnlCntrApexlogo.SendToBack()
            frmMenu.lblapexMoto.SendToBack()
        ElseIf Me.WindowState = FormWindowState.Minimized Or Me.WindowState = FormWindowState.Normal Then
        End If
    End Sub
    ''' <summary>
    ''' The firm list is queried only while the lookup has no data source, so columns are never
    ''' added twice if the handle is created again.
    ''' </summary>
    Private Sub leldfirmname_HandleCreated(sender As Object, e As EventArgs) Handles leldfirmname.HandleCreated
        Dim mcsql As String = ""
        Dim mcMessage As String = ""
        Try
            With leldfirmname
                If .Properties.DataSource Is Nothing Then
                    mcsql = mcsql & "Select  ldbo.tblfirmcreation.CFIRMNAME as ""CFIRMNAME"" ,ldbo.tblfirmcreation.CUSERFIRMCODE as ""CFIRMNUMBER"" from ldbo.tblfirmcreation@cmldlink "
                    mcsql = mcsql & "order by ldbo.tblfirmcreation.CFIRMNAME "

                    .Properties.DataSource = LD_DataTable(mcsql, gcUserId, gcUserPass, gcDataString(0), mcMessage).DefaultView
                    .Properties.SearchMode = SearchMode.AutoComplete
                    .Properties.ShowDropDown = ShowDropDown.SingleClick
                    .Properties.ShowPopupShadow = False
                    .Properties.Columns.Add(New LookUpColumnInfo("CFIRMNAME", 20, "Firm Name"))
                    .Properties.Columns.Add(New LookUpColumnInfo("CFIRMNUMBER", 10, "Firm Code"))
                    .Properties.DisplayMember = "CFIRMNAME"
                    ' The visible name is displayed, while the hidden CFIRMNUMBER becomes
                    ' EditValue, which Refresh uses in its WHERE clause.
                    .Properties.ValueMember = "CFIRMNUMBER"
                    .Properties.Columns("CFIRMNUMBER").Visible = False
                End If
            End With
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    Private Sub leldfirmname_KeyDown(sender As Object, e As KeyEventArgs) Handles leldfirmname.KeyDown
        If e.KeyCode = Keys.F1 Then
            Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "1071")
        End If
    End Sub
    ''' <summary>
    ''' An empty firm only shows a prompt. A chosen firm locks the lookup and enables Refresh, which
    ''' stays disabled from Load until this point.
    ''' </summary>
    Private Sub leldfirmname_Validated(sender As Object, e As EventArgs) Handles leldfirmname.Validated
        If sender.TEXT = "" Then
            XtraMessageBox.Show("Select LD Firm ", "ZENSATRO - " & Me.Text)
        Else
            Me.leldfirmname.Enabled = False
            hleRefresh.Enabled = True
        End If
    End Sub
    Private Sub ccboMasterSelection_KeyDown(sender As Object, e As KeyEventArgs) Handles ccboMasterSelection.KeyDown
        ' F1 on the master selection combo opens its own help topic, separate from the form-level
        ' and firm lookup topics.
        If e.KeyCode = Keys.F1 Then
            Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "1072")
        End If
    End Sub
End Class
