' Keeps rows of tblnsdlpoa, keyed by DP ID plus POA ID, through a DevExpress form whose toolbar
' clicks are routed by item name into private events handled below. Add and Edit unlock the
' controls and set mCucat to "I" or "U". Save then sends every field and that flag to
' sp_nsdlpoaidmaster, and Delete sends the same fields with "D". A result string starting with
' "99" leads to a refresh of the record and the navigator list. showdetails is the one place that
' loads a record into the controls, and Load, Browse, the navigator, Save and Escape all reach
' records through it. Option Compare Text makes every string comparison here case-insensitive,
' including the toolbar item names and mCucat.
Option Compare Text
Imports DevExpress.XtraEditors

Partial Public Class frmNSDLPOAmaster
    Private moLdcommFunc As New LDcommonFunctions
    Private moLDToolBar As New LDToolBar
    Dim IsExiting As Boolean
    Private mbFormClose As Boolean
    ''' <summary>
    ''' mcDPID and mcPOAID are set only in Load, from the first row returned; Escape reloads
    ''' this pair, not the record on screen.
    ''' </summary>
    Dim mcPOAID As String
    Dim mcDPID As String

    ''' <summary>
    ''' These private events are raised only from brMainMenu_ItemClick, and each is handled by the
    ''' matching frmNSDLPOAmaster_* method in this class.
    ''' </summary>
    Private Event frmDelete()
    Private Event frmAdd()
    Private Event frmSave()
    Private Event frmEdit()
    Private Event frmBrowse()
    Private Event frmExit()
    Private Event frmExcel()

    ''' <summary>
    ''' Shared by every query in the form, so each method reassigns lcSql before use. lcResult
    ''' receives the status text from LD_DataTable, and FillDNFillDisplay reads its first two
    ''' characters.
    ''' </summary>
    Dim lcSql As String = ""
    Dim lcResult As String = ""
    ''' <summary>
    ''' Mode flag: "I" is set by Add, "U" by Edit and "D" by Delete, and " " is set after a
    ''' successful Save or a confirmed Escape. It is sent to the procedure as icUact. It also
    ''' decides whether the P/N keys navigate and whether the duplicate POA ID check runs.
    ''' </summary>
    Dim mCucat As String
    ''' <summary>
    ''' moDataTable is scratch space reused by showdetails, Load, Excel and the duplicate check.
    ''' loDataTable holds the key list behind the navigator, and its row indexes are what
    ''' DNFillDisplay_ButtonClick works with.
    ''' </summary>
    Dim moDataTable As DataTable
    Dim loDataTable As DataTable
    Private Sub frmNSDLPOAmaster_frmAdd() Handles Me.frmAdd
        ' A denied role returns before any control or mode changes.
        If Checkrole("NSDLPOAmapadd", "") = False Then
            Exit Sub
        End If
        moLdcommFunc.LD_EnableChange(Me, True)
        mCucat = "I"
        Dim myOb
        ' myOb is untyped, so name and enabled are resolved at run time. Only Save stays enabled,
        ' which leaves Save or Escape as the ways out of add mode.
        For Each myOb In brMainMenu.Items
            If myOb.name = "Save" Then
                myOb.enabled = True
            Else
                myOb.enabled = False
            End If
        Next myOb
        leDPID.Text = String.Empty
        ctxtPOAID.Text = String.Empty
        ctxtDescription.Text = String.Empty
        ctxtShortname.Text = String.Empty
        cmbStatus.Text = String.Empty
        ' Assigning a Date to Text converts it to a string in the current culture's format.
        dactivedate.Text = Date.Today
        nctxtMinSign.Text = "0"
        nctxtTotalSign.Text = "0"
        ctxtNatureofPOA.Text = String.Empty
        cmbPOAIDtype.Text = String.Empty
        ctxtPOAID.Focus()
        ' The key is editable only when adding. Edit locks it so the update targets the row that
        ' was loaded.
        ctxtPOAID.ReadOnly = False
    End Sub
    ''' <summary>
    ''' Fetches one row by its two keys and copies row 0 into the controls. Single quotes in either
    ''' key are doubled, so O'K becomes 'O''K' inside the literal. decode turns A/D into
    ''' Active/De-Active and I/C into Individual/Corporate, and any other code comes back null and
    ''' shows as empty. A key with no matching row makes Rows(0) throw. Callers that wrap the call
    ''' in Try pass that exception to CatchOperations.
    ''' </summary>
    Private Sub showdetails(ByVal lcDPID As String, ByVal lcPOAID As String)
        lcSql = ""
        lcSql = lcSql + " select tblnsdlpoa.cdpid as cdpid,tblnsdlpoa.cpoaid as cpoaid,decode(trim(tblnsdlpoa.cpoastatus),'A','Active','D','De-Active') as cpoastatus,"
        lcSql = lcSql + " decode(tblnsdlpoa.cpoaidtype, 'I', 'Individual', 'C', 'Corporate') as CPOATYPE,tblnsdlpoa.cpoaname as cpoaname,"
        lcSql = lcSql + " tblnsdlpoa.cpoashortname as cpoashortname,tblnsdlpoa.dactivationdate as dactivationdate,"
        lcSql = lcSql + " tblnsdlpoa.dclosuredate as dclosuredate,tblnsdlpoa.ntotalnoofsign as ntotalnoofsign,tblnsdlpoa.nminnoofsign as nminnoofsign,"
        lcSql = lcSql + " tblnsdlpoa.cstatuschangereason as cstatuschangereason from tblnsdlpoa tblnsdlpoa"
        lcSql = lcSql + " where tblnsdlpoa.cdpid='" & Replace(lcDPID, "'", "''") & "' and tblnsdlpoa.cpoaid ='" & Replace(lcPOAID, "'", "''") & "'"
        moDataTable = LD_DataTable(lcSql, gcUserId, gcUserPass, gcDataString(0), lcResult)
        leDPID.Text = moDataTable.Rows(0).Item("cdpid").ToString.Trim.ToUpper
        ctxtPOAID.Text = moDataTable.Rows(0).Item("cpoaid").ToString.Trim.ToUpper
        ' ToUpper makes the status show as ACTIVE or DE-ACTIVE, not in the mixed case produced by
        ' decode.
        cmbStatus.Text = moDataTable.Rows(0).Item("cpoastatus").ToString.Trim.ToUpper
        ctxtDescription.Text = moDataTable.Rows(0).Item("cpoaname").ToString.Trim.ToUpper
        ctxtShortname.Text = moDataTable.Rows(0).Item("cpoashortname").ToString.Trim.ToUpper
        ' Keeps only the first ten characters of the date's string form, which drops the time part
        ' when the date text is ten characters long.
        dactivedate.Text = Strings.Left(moDataTable.Rows(0).Item("dactivationdate").ToString.Trim, 10)
        dDeactivationdate.Text = Strings.Left(moDataTable.Rows(0).Item("dclosuredate").ToString.Trim, 10)
        nctxtTotalSign.Text = moDataTable.Rows(0).Item("ntotalnoofsign").ToString.Trim
        nctxtMinSign.Text = moDataTable.Rows(0).Item("nminnoofsign").ToString.Trim
        ctxtNatureofPOA.Text = moDataTable.Rows(0).Item("cstatuschangereason").ToString.Trim.ToUpper
        cmbPOAIDtype.Text = moDataTable.Rows(0).Item("CPOATYPE").ToString.Trim.ToUpper
    End Sub
    Private Sub frmNSDLPOAmaster_frmBrowse() Handles Me.frmBrowse
        Try
            Dim lcRefId() As String
            Dim lcBrow As New FrmCommonBrowse
            lcSql = ""
            ' The column order matters: the browse form returns these values comma-joined, and the
            ' first two are read back as DP ID and POA ID.
            lcSql = lcSql + " select tblnsdlpoa.cdpid as cdpid, tblnsdlpoa.cpoaid as cpoaid,upper(tblnsdlpoa.cpoaname) as cpoaname  from tblnsdlpoa tblnsdlpoa"
            With lcBrow
                .pcBrowFormCap = "Browse: " & Me.Text
                ' One width for each of the three selected columns.
                .pcColWidth = "220,220,220"
                .mbmultivalue = True
                .pcBrowQuery = lcSql
                .ShowDialog(Me)
            End With
            lcRefId = Split(lcBrow.pcBrowRetString, ",")
            ' An empty return string skips the load, so the current record stays on screen.
            If lcBrow.pcBrowRetString <> "" Then showdetails(lcRefId(0), lcRefId(1))
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    Private Sub frmNSDLPOAmaster_frmDelete() Handles Me.frmDelete
        If Checkrole("NSDLPOAmapdel", "") = False Then
            Exit Sub
        End If
        ' Deleting requires the role check and a Yes answer. A No answer leaves mCucat unchanged.
        If XtraMessageBox.Show("Do You Want To Delete", "ZENSATRO -" & Me.Text, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
            mCucat = "D"
            Dim loDelParaList As ArrayList = New ArrayList
            With loDelParaList
                ' Each entry joins a parameter name, a flag (o for the result slot, i for inputs),
                ' a type letter (n for the two sign counts, c for the rest) and the value,
                ' separated by ¥. Every field is sent even for a delete, in the same order Save
                ' uses.
                .Add("oresult¥o¥c¥")
                .Add("icUact¥I¥C¥" & mCucat)
                .Add("icdpid¥i¥c¥" + leDPID.Text)
                .Add("icpoaid¥i¥c¥" + ctxtPOAID.Text)
                .Add("icpoastatus¥i¥c¥" + cmbStatus.Text)
                .Add("icpoaname¥i¥c¥" + ctxtDescription.Text)
                .Add("icpoashortname¥i¥c¥" + ctxtShortname.Text)
                .Add("idactivationdate¥i¥c¥" + dactivedate.Text)
                .Add("idclosuredate¥i¥c¥" + dDeactivationdate.Text)
                .Add("intotalnoofsign¥i¥n¥" + nctxtTotalSign.Text)
                .Add("inminnoofsign¥i¥n¥" + nctxtMinSign.Text)
                .Add("icstatuschangereason¥i¥c¥" + ctxtNatureofPOA.Text)
                .Add("icpoatype¥i¥c¥" + cmbPOAIDtype.Text)
            End With
            ' The returned string holds a two-character code followed by the message text, so it
            ' must be at least two characters long for the Substring calls below.
            Dim lcErrStr As String = CStr(LD_ExecProcedure("ZENSATRO.sp_nsdlpoaidmaster", loDelParaList, gcUserId, gcUserPass, gcDataString(0), 1))
            WaitForm.Instance("Loading...", Nothing) = False
            ' A code other than "99" shows the message and stops. A "99" shows the message and
            ' reloads the navigator's key list.
            If lcErrStr.Substring(0, 2) <> "99" Then
                XtraMessageBox.Show(lcErrStr.Substring(2), "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
                Exit Sub
            Else
                XtraMessageBox.Show(lcErrStr.Substring(2), "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
                FillDNFillDisplay()
            End If
        End If
    End Sub
    Private Sub frmNSDLPOAmaster_frmEdit() Handles Me.frmEdit
        If Checkrole("NSDLPOAmapedit", "") = False Then
            Exit Sub
        End If
        ' Unlike Add, the fields keep the loaded record's values so only the changes need typing.
        moLdcommFunc.LD_EnableChange(Me, True)
        mCucat = "U"
        ctxtPOAID.ReadOnly = True
        Dim myOb
        For Each myOb In brMainMenu.Items
            If myOb.name = "Save" Then
                myOb.enabled = True
            Else
                myOb.enabled = False
            End If
        Next myOb
    End Sub
    Private Sub frmNSDLPOAmaster_frmExcel() Handles Me.frmExcel
        If XtraMessageBox.Show("Do You Want To Export Data", "ZENSATRO -" & Me.Text, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
            lcSql = ""
            ' The quoted aliases become the column headers of the exported sheet. The status and
            ' type codes are decoded the same way as in showdetails.
            lcSql = lcSql + " select tblnsdlpoa.cdpid as ""DP ID"",tblnsdlpoa.cpoaid as ""POA ID"",decode(trim(tblnsdlpoa.cpoastatus), 'A', 'Active', 'D', 'De-Active') as ""POA Status"","
            lcSql = lcSql + " decode(tblnsdlpoa.cpoaidtype, 'I', 'Individual', 'C', 'Corporate') as ""POA Type"",tblnsdlpoa.cpoaname as ""POA Name"","
            lcSql = lcSql + " tblnsdlpoa.cpoashortname as ""POA Short Name"",tblnsdlpoa.dactivationdate as ""Activation Date"","
            lcSql = lcSql + " tblnsdlpoa.dclosuredate as ""Closure Date"",tblnsdlpoa.ntotalnoofsign as ""Total No. of Sign"","
            lcSql = lcSql + " tblnsdlpoa.nminnoofsign as ""Min No. of Sign"",tblnsdlpoa.cstatuschangereason as ""Status Change Reason"" from tblnsdlpoa tblnsdlpoa"
            moDataTable = Nothing
            ' The wait form is shown only around the query, and the spreadsheet opens after it is
            ' hidden.
            WaitForm.Instance("Loading Data...", Me) = True
            moDataTable = GetDataTable(lcSql)
            WaitForm.Instance("Loading...", Nothing) = False
            FrmSpreadSheet.ShowDocument(moDataTable, Me, True, "NSDL POA Master", Nothing, False, True, False)
        End If
    End Sub
    Private Sub frmNSDLPOAmaster_frmExit() Handles Me.frmExit
        Try
            If XtraMessageBox.Show("Do You Want To Exit", "ZENSATRO -" & Me.Text, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                IsExiting = True
                mbFormClose = True
                ' Re-enables the nsdlpoa menu item on frmMenu before this form closes.
                frmMenu.nsdlpoa.Enabled = True
                Me.Close()
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    Private Sub frmNSDLPOAmaster_frmSave() Handles Me.frmSave
        Try
            ' Only a No answer leaves. A Yes falls through to validation.
            If XtraMessageBox.Show("Do You Want To Save", "ZENSATRO -" & Me.Text, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
            Else
                Exit Sub
            End If
            ' IsNumeric accepts values such as "3" or "2.5" and rejects "abc" or an empty box.
            ' Focus moves to the first box that fails, and nothing is sent.
            If IsNumeric(nctxtTotalSign.Text) = False Then
                XtraMessageBox.Show("Invalid Number", "ZENSATRO -" & Me.Text, MessageBoxButtons.OK)
                nctxtTotalSign.Focus()
                Exit Sub
            End If
            If IsNumeric(nctxtMinSign.Text) = False Then
                XtraMessageBox.Show("Invalid Number", "ZENSATRO -" & Me.Text, MessageBoxButtons.OK)
                nctxtMinSign.Focus()
                Exit Sub
            End If
            Dim loDelParaList As ArrayList = New ArrayList
            With loDelParaList
                .Add("oresult¥o¥c¥")
                ' The mode comes from Add ("I") or Edit ("U"), so the same procedure call does
                ' both insert and update.
                .Add("icUact¥I¥C¥" & mCucat)
                .Add("icdpid¥i¥c¥" + leDPID.Text)
                .Add("icpoaid¥i¥c¥" + ctxtPOAID.Text)
                .Add("icpoastatus¥i¥c¥" + cmbStatus.Text)
                .Add("icpoaname¥i¥c¥" + ctxtDescription.Text)
                .Add("icpoashortname¥i¥c¥" + ctxtShortname.Text)
                .Add("idactivationdate¥i¥c¥" + dactivedate.Text)
                .Add("idclosuredate¥i¥c¥" + dDeactivationdate.Text)
                .Add("intotalnoofsign¥i¥n¥" + nctxtTotalSign.Text)
                .Add("inminnoofsign¥i¥n¥" + nctxtMinSign.Text)
                .Add("icstatuschangereason¥i¥c¥" + ctxtNatureofPOA.Text)
                .Add("icpoatype¥i¥c¥" + cmbPOAIDtype.Text)
            End With
            Dim lcErrStr As String = CStr(LD_ExecProcedure("ZENSATRO.sp_nsdlpoaidmaster", loDelParaList, gcUserId, gcUserPass, gcDataString(0), 1))
            WaitForm.Instance("Loading...", Nothing) = False
            ' A code other than "99" shows the message and leaves the form in edit mode, so the
            ' user can correct the values and save again.
            If lcErrStr.Substring(0, 2) <> "99" Then
                XtraMessageBox.Show(lcErrStr.Substring(2), "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
                Exit Sub
            Else
                XtraMessageBox.Show(lcErrStr.Substring(2), "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
            End If
            Dim myOb
            ' Reverses the edit-mode toolbar: Save is disabled and every other item is enabled
            ' again.
            For Each myOb In brMainMenu.Items
                If myOb.name = "Save" Then
                    myOb.enabled = False
                Else
                    myOb.enabled = True
                End If
            Next myOb
            ' Reloads from the database so the screen shows the stored, trimmed, upper-cased and
            ' decoded values instead of what was typed.
            Call showdetails(leDPID.Text, ctxtPOAID.Text)
            moLdcommFunc.LD_EnableChange(Me, False)
            ' Refreshes the navigator so a newly inserted key becomes reachable with Prev/Next.
            FillDNFillDisplay()
            ' Clearing the mode turns P/N navigation back on and stops the duplicate check.
            mCucat = " "

        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    Private Sub frmNSDLPOAmaster_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        ' leDPID and cmbPOAIDtype are not cleared here, unlike in Add.
        If e.KeyCode = Keys.Escape Then
            If XtraMessageBox.Show("Do You want to Clear Data?", "ZENSATRO - KRA Details", MessageBoxButtons.OKCancel) = Windows.Forms.DialogResult.OK Then
                ctxtPOAID.Text = String.Empty
                ctxtDescription.Text = String.Empty
                ctxtShortname.Text = String.Empty
                cmbStatus.Text = String.Empty
                dactivedate.Text = Date.Today
                nctxtMinSign.Text = "0"
                nctxtTotalSign.Text = "0"
                ctxtNatureofPOA.Text = String.Empty
                Dim myOb
                For Each myOb In brMainMenu.Items
                    If myOb.name = "Save" Then
                        myOb.enabled = False
                    Else
                        myOb.enabled = True
                    End If
                Next myOb
                ' Runs only when the clear was confirmed, so Escape then ends on the Load
                ' record, if there was one, with editing turned off and mCucat cleared.
                If mcDPID <> "" Then showdetails(mcDPID, mcPOAID)
                moLdcommFunc.LD_EnableChange(Me, False)
                mCucat = " "
            End If
        End If
        ' Runs after the Escape block, so a confirmed Escape, which sets mCucat to " ", allows
        ' navigation straight away. In add or edit mode the letters P and N only type text.
        If mCucat <> "I" And mCucat <> "U" Then
            If e.KeyCode = Keys.P Then
                DNFillDisplay.Buttons.DoClick(DNFillDisplay.Buttons.Prev)
            ElseIf e.KeyCode = Keys.N Then
                DNFillDisplay.Buttons.DoClick(DNFillDisplay.Buttons.Next)
            End If
        End If
    End Sub
    Private Sub frmNSDLPOAmaster_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Left = 0
        Me.Top = 0
        ' With the close button disabled, the Exit item is the way out, and it restores the menu
        ' item on frmMenu.
        Call moLdcommFunc.LD_DisableCloseButton(Me.Handle)
        Dim lcToolbarCap As ArrayList = New ArrayList
        With lcToolbarCap
            ' brMainMenu_ItemClick and the Save toggling loops test the item names Add, Edit,
            ' Save, Browse, Delete, Excel and Exit, the same seven words as these captions.
            .Add("&Add$0")
            .Add("&Edit$1")
            .Add("&Save$2")
            .Add("&Browse$3")
            .Add("&Delete$4")
            .Add("&Excel$5")
            .Add("&Exit$6")
        End With
        Call moLDToolBar.LD_ToolBar(Me, brMainMenu, Bar1, lcToolbarCap)
        Call moLdcommFunc.LD_EnableChange(Me, False)
        ctxtPOAID.ReadOnly = True

        lcSql = " "
        ' There is no ORDER BY, so the record shown at start-up is whichever row the database
        ' returns first. An empty table leaves the controls blank.
        lcSql = lcSql + " SELECT  tblnsdlpoa.cdpid as cdpid,tblnsdlpoa.cpoaid as cpoaid from tblnsdlpoa"
        moDataTable = LD_DataTable(lcSql, gcUserId, gcUserPass, gcDataString(0), lcResult)
        If moDataTable.Rows.Count > 0 Then
            mcDPID = moDataTable.Rows(0).Item("cdpid").ToString.Trim
            mcPOAID = moDataTable.Rows(0).Item("cpoaid").ToString.Trim
            showdetails(mcDPID, mcPOAID)
        End If
        ' Fills the navigator after the first record is shown, whether or not the table had rows.
        FillDNFillDisplay()
    End Sub
    ''' <summary>
    ''' RaiseEvent runs the handler synchronously, so an exception thrown inside any frm* handler
    ''' comes back here and goes to CatchOperations. Item names not listed are ignored.
    ''' </summary>
    Private Sub brMainMenu_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles brMainMenu.ItemClick
        Try
            If e.Item.Name = "Add" Then
                RaiseEvent frmAdd()
            ElseIf e.Item.Name = "Edit" Then
                RaiseEvent frmEdit()
            ElseIf e.Item.Name = "Save" Then
                RaiseEvent frmSave()
            ElseIf e.Item.Name = "Browse" Then
                RaiseEvent frmBrowse()
            ElseIf e.Item.Name = "Delete" Then
                RaiseEvent frmDelete()
            ElseIf e.Item.Name = "Excel" Then
                RaiseEvent frmExcel()
            ElseIf e.Item.Name = "Exit" Then
                RaiseEvent frmExit()
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    Private Sub leDPID_HandleCreated(sender As Object, e As EventArgs) Handles leDPID.HandleCreated
        ' The @cmnsdllink suffix reads tblcompany through a database link. DISTINCT gives one
        ' lookup row per DP ID.
        lcSql = "Select distinct tblcompany.cdpid as ""CDPID"" from  tblcompany@cmnsdllink"
        With leDPID
            .Properties.ShowDropDown = DevExpress.XtraEditors.Controls.ShowDropDown.Never
            .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.OnlyInPopup
            .Properties.DataSource = LD_DataTable(lcSql, gcUserId, gcUserPass, gcDataString(0), lcResult).DefaultView
            .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("CDPID", 100, "DP ID"))
            .Properties.DisplayMember = "CDPID"
            ' Display and value members are the same column, so the editor's text and its value
            ' are both the DP ID.
            .Properties.ValueMember = "CDPID"
            ' Selects the first DP ID returned as the default.
            .ItemIndex = 0
            .Enabled = True
        End With
    End Sub
    ''' <summary>
    ''' Handles both sign boxes. Whichever one raised the event, the total is checked first and then
    ''' the minimum, and focus moves to the first box that fails.
    ''' </summary>
    Private Sub nctxtTotalSign_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles nctxtTotalSign.Validating, nctxtMinSign.Validating
        If IsNumeric(nctxtTotalSign.Text) = False Then
            XtraMessageBox.Show("Invalid Number", "ZENSATRO -" & Me.Text, MessageBoxButtons.OK)
            nctxtTotalSign.Focus()
        ElseIf IsNumeric(nctxtMinSign.Text) = False Then
            XtraMessageBox.Show("Invalid Number", "ZENSATRO -" & Me.Text, MessageBoxButtons.OK)
            nctxtMinSign.Focus()
        Else
            Exit Sub
        End If
    End Sub
    Private Sub FillDNFillDisplay()
        Try
            lcSql = ""
            lcSql = lcSql + " select tblnsdlpoa.cdpid as cdpid,tblnsdlpoa.cpoaid as cpoaid  from tblnsdlpoa tblnsdlpoa"
            loDataTable = LD_DataTable(lcSql, gcUserId, gcUserPass, gcDataString(0), lcResult)
            ' The status text starts with a two-character code. Any code other than "99" shows the
            ' rest of the text and leaves the navigator untouched.
            If lcResult.Trim.Substring(0, 2) <> "99" Then
                XtraMessageBox.Show(lcResult.Substring(2).Trim, "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
                Exit Sub
            End If
            ' With zero rows the DataSource is not reassigned, so the navigator keeps whatever
            ' list it had before.
            If loDataTable.Rows.Count > 0 Then
                DNFillDisplay.DataSource = loDataTable.DefaultView
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    Private Sub DNFillDisplay_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.NavigatorButtonClickEventArgs) Handles DNFillDisplay.ButtonClick
        Try
            Dim llRowID As Integer
            ' The target index starts from the navigator's position. For example, position 3 with
            ' Next gives 4, which is loaded only if it is within 0 to Count-1. Prev at position 0
            ' gives -1, which is skipped. Button types not listed keep the current position and
            ' reload that row.
            llRowID = DNFillDisplay.Position
            Dim lcMovement As String = e.Button.ButtonType.ToString
            If lcMovement = "First" Then
                llRowID = 0
            ElseIf lcMovement = "Last" Then
                llRowID = loDataTable.Rows.Count - 1
            ElseIf lcMovement = "Next" Then
                llRowID = llRowID + 1
            ElseIf lcMovement = "Prev" Then
                llRowID = llRowID - 1
            End If
            If llRowID >= 0 And llRowID <= loDataTable.Rows.Count - 1 Then
                ' Columns 0 and 1 are cdpid and cpoaid, in the order selected in
                ' FillDNFillDisplay.
                showdetails(loDataTable.Rows(llRowID)(0).ToString, loDataTable.Rows(llRowID)(1).ToString)
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    Private Sub ctxtPOAID_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ctxtPOAID.Validating
        ' The duplicate check runs only in add mode. It looks up the typed DP ID and POA ID pair,
        ' doubling quotes as showdetails does, and warns and returns focus when the pair already
        ' exists.
        If mCucat = "I" Then
            lcSql = " "
            lcSql = lcSql + " SELECT * from  tblnsdlpoa where  tblnsdlpoa.cdpid ='" + Replace(leDPID.Text, "'", "''") + "' and tblnsdlpoa.cpoaid ='" + Replace(ctxtPOAID.Text, "'", "''") + "'"
            moDataTable = LD_DataTable(lcSql, gcUserId, gcUserPass, gcDataString(0), lcResult)
            If moDataTable.Rows.Count <> 0 Then
                XtraMessageBox.Show("POA ID Already Exist", "ZENSATRO -" & Me.Text, MessageBoxButtons.OK)
                ctxtPOAID.Focus()
            End If
        Else
            Exit Sub
        End If
    End Sub
End Class
