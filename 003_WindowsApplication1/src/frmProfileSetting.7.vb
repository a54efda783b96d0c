' Lets a user view, test and store a profile of up to three database logins (LD, CDSL and NSDL,
' each a user name, password and connection string), plus a jobbing brokerage slab flag and a
' checker count. Toolbar clicks raise private events, and their handlers act as the form's modes:
' Load shows the stored profile read-only, Edit unlocks the credentials, Connect tests each filled
' group, and Save sends every field to ZENSATRO.sp_profile and then refreshes the global
' connection settings. The flags mbchkconnect and mbRecordSave enforce the order Edit, Connect,
' Save: Save refuses to run without a passed test, and Exit refuses to close while a passed test
' is unsaved. The window closes only through Exit, which sets IsExiting. Option Compare Text makes
' every string comparison here ignore case.
Option Compare Text
Imports Microsoft.VisualBasic.PowerPacks
Imports CCMService
Imports CCMService.Entity
Imports DevExpress.XtraEditors
Public Class frmProfileSetting
    ''' <summary>
    ''' Builds the toolbar in Load and puts it into its Edit state in frmEdit.
    ''' </summary>
    Dim moLDToolBar As New LDToolBar
    Dim moGridSet As New DataTable
    ''' <summary>
    ''' Load, Edit and Save use LD_EnableChange to lock or unlock the form's inputs as a group, then
    ''' adjust single fields afterwards; Load also uses LD_DisableCloseButton from this object.
    ''' </summary>
    Dim moLdcommFunc As New LDcommonFunctions
    Dim mcErrormessage As String = ""
    ''' <summary>
    ''' Declared with upper bound 2, so it has three slots, indexes 0 to 2.
    ''' </summary>
    Public gNewdata(2) As String
    ''' <summary>
    ''' Action code sent as the icUact entry. It is "U" in Edit and Save, and "I" when Load finds no
    ''' stored profile. It becomes "" after Save is answered No or Cancel, or after Clearform; an
    ''' empty value also turns off the checker-count check.
    ''' </summary>
    Dim mCuact As String
    ''' <summary>
    ''' FormClosing cancels every close while this is False; only frmExit sets it, and only after
    ''' the user confirms.
    ''' </summary>
    Dim IsExiting As Boolean
    ''' <summary>
    ''' Set True by a passed connection test and back to False by Edit, Save or Clearform; while it
    ''' is True, Exit shows "Save the Profile Settings" instead of closing.
    ''' </summary>
    Dim mbRecordSave As Boolean
    ''' <summary>
    ''' Becomes True only when frmConnect reaches at least one database and leaves no group half
    ''' filled; frmSave refuses to run while it is False.
    ''' </summary>
    Private mbchkconnect As Boolean

    ''' <summary>
    ''' Raised only by brMainMenu_ItemClick and handled inside this class, so each toolbar button's
    ''' work sits in its own handler.
    ''' </summary>
    Private Event frmConnect()
    Private Event frmEdit()
    Private Event frmExit()
    Private Event frmSave()
    Private Event frmRefresh()

    ''' <summary>
    ''' Shows the "Loading..." wait form before the controls are built; Load hides it again once the
    ''' profile is displayed.
    ''' </summary>
    Sub New()
        WaitForm.Instance("Loading...", Me) = True
        InitializeComponent()
    End Sub
    ''' <summary>
    ''' Works together with LD_DisableCloseButton in Load to keep the form open until frmExit sets
    ''' IsExiting; any exception goes to CatchOperations.
    ''' </summary>
    Private Sub frmProfileSetting_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Try
            If Not IsExiting Then
                e.Cancel = True
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Requires the Profilesettingedit role, then sets mCuact to "U" and clears both flags, so a
    ''' fresh test and a fresh save are needed. Credentials, slab and checker count become editable,
    ''' while the three connection strings stay locked and keep their loaded or seeded values. Every
    ''' toolbar item except Edit and Exit is enabled, which makes Save and Connect available.
    ''' </summary>
    Private Sub frmProfileSetting_frmEdit() Handles Me.frmEdit
        If Not CheckRole("Profilesettingedit", "Profile Setting Edit") Then Exit Sub
        Dim moEnum As IEnumerator
        Dim loitem As Object
        Try
            mCuact = "U"
            mbRecordSave = False
            mbchkconnect = False
            moLdcommFunc.LD_EnableChange(Me, True)
            moLDToolBar.LD_EnableDisableToolBar(brMainMenu, "Edit")
            ctxtLdUsername.Enabled = True
            ctxtLdUsername.Enabled = True
            ctxtLDPassword.Enabled = True
            ctxtLDConnectionString.Enabled = False
            ctxtCDSLUsername.Enabled = True
            ctxtCDSLPassword.Enabled = True
            ctxtCDSLConnectionString.Enabled = False
            ctxtNSDLUserName.Enabled = True
            ctxtNSDLPassword.Enabled = True
            ctxtNSDLConnectionString.Enabled = False
            ctxtDisplaySlab.Enabled = True
            ntxtNoofCheckers.Enabled = True
            ctxtLdUsername.Focus()
            ' Items are handled late-bound as Object, so name and enabled are looked up at run
            ' time, and the name test ignores case.
            moEnum = brMainMenu.Items.GetEnumerator
            While moEnum.MoveNext
                loitem = moEnum.Current
                If loitem.name = "Exit" Or loitem.name = "Edit" Then
                    loitem.enabled = False
                Else
                    loitem.enabled = True
                End If
            End While
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Exit is refused while mbRecordSave is True, meaning a test has passed but has not been
    ''' saved. Otherwise a Yes answer sets IsExiting so that FormClosing lets Close through, and it
    ''' re-enables five frmMenu entries before closing. A No answer changes nothing.
    ''' </summary>
    Private Sub frmProfileSetting_frmExit() Handles Me.frmExit
        Try
            If mbRecordSave Then
                XtraMessageBox.Show("Save the Profile Settings", "ZENSATRO - " + Me.Text, MessageBoxButtons.OK)
            ElseIf XtraMessageBox.Show("Do You Want To Exit", "ZENSATRO - " + Me.Text, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                IsExiting = True

                With frmMenu
                    .mnucompparameter.Enabled = True
                    .mnCompany.Enabled = True
                    .mnumandatory.Enabled = True
                    .mnuResetDisplay.Enabled = True
                    .ProfileInfo.Enabled = True
                End With
                Me.Close()
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    Private Sub frmProfileSetting_frmSave() Handles Me.frmSave
        Dim lcerrstring As String
        Dim lcChoice As String
        Dim lretstring As String = ""
        Dim lctable As DataTable
        Dim moArryList As ArrayList
        Dim moEnum As IEnumerator
        Dim loitem As Object
        Dim lcUsername As String = ""
        Dim lctable1 As DataTable
        Try

            ' The remaining branches each clear mbRecordSave, so after any answer to the save
            ' question Exit is allowed again.
            lcerrstring = ""
            ' Saving needs a test since the last Edit, save, No, Cancel or form load, because each
            ' of those resets mbchkconnect.
            If mbchkconnect = False Then
                XtraMessageBox.Show("Test the Connection First", "ZENSATRO - " + Me.Text, MessageBoxButtons.OK)
                Exit Sub
            End If
            lcChoice = XtraMessageBox.Show("Do You Want To Save", "ZENSATRO - " + Me.Text, MessageBoxButtons.YesNoCancel)

            If lcChoice = vbYes Then
                WaitForm.Instance("Saving...", Me) = True
                ' Forced to "U" for every save, including when Load had set it to "I".
                mCuact = "U"
                ' Locks the inputs and puts the toolbar in view mode (Save and Connect off) before
                ' the procedure runs, whatever its reply turns out to be.
                moLdcommFunc.LD_EnableChange(Me, False)
                moEnum = brMainMenu.Items.GetEnumerator
                While moEnum.MoveNext
                    loitem = moEnum.Current
                    If loitem.name = "Save" Or loitem.name = "Connect" Then
                        loitem.enabled = False
                    Else
                        loitem.enabled = True
                    End If
                End While
                mbRecordSave = False
                ' Thirteen entries are passed in a fixed order to LD_ExecProcedure; both branches
                ' add the same names in the same order and differ only in how the values are
                ' prepared.
                moArryList = New ArrayList()
                ' When gcencryptprofile is "Y" (or "y"), user names, passwords and connection
                ' strings go through CryptingEngine.Encrypt untrimmed, while the slab flag and
                ' checker count go as typed. Otherwise every value is trimmed and sent as plain
                ' text.
                If gcencryptprofile = "Y" Then
                    With moArryList
                        .Add("Oresult¥O¥C¥")
                        .Add("icUact¥I¥C¥" + mCuact)
                        .Add("icldusername¥I¥C¥" + CryptingEngine.Encrypt(ctxtLdUsername.Text))
                        .Add("icldconnectstring¥I¥C¥" + CryptingEngine.Encrypt(ctxtLDConnectionString.Text))
                        .Add("icldcdslusername¥I¥C¥" + CryptingEngine.Encrypt(ctxtCDSLUsername.Text))
                        .Add("icldcdslconnectstring¥I¥C¥" + CryptingEngine.Encrypt(ctxtCDSLConnectionString.Text))
                        .Add("icldndslusername¥I¥C¥" + CryptingEngine.Encrypt(ctxtNSDLUserName.Text))
                        .Add("icldnsdlconnectstring¥I¥C¥" + CryptingEngine.Encrypt(ctxtNSDLConnectionString.Text))
                        .Add("icshowjobbingbrokerage¥I¥C¥" + ctxtDisplaySlab.Text)
                        .Add("innumberofcheckers¥I¥N¥" + ntxtNoofCheckers.Text)
                        .Add("icldpassword¥I¥C¥" + CryptingEngine.Encrypt(ctxtLDPassword.Text))
                        .Add("icldcdslpassword¥I¥C¥" + CryptingEngine.Encrypt(ctxtCDSLPassword.Text))
                        .Add("icldnsdlpassword¥I¥C¥" + CryptingEngine.Encrypt(ctxtNSDLPassword.Text))
                    End With
                Else
                    With moArryList
                        .Add("Oresult¥O¥C¥")
                        .Add("icUact¥I¥C¥" + mCuact)
                        .Add("icldusername¥I¥C¥" + ctxtLdUsername.Text.Trim)
                        .Add("icldconnectstring¥I¥C¥" + ctxtLDConnectionString.Text.Trim)
                        .Add("icldcdslusername¥I¥C¥" + ctxtCDSLUsername.Text.Trim)
                        .Add("icldcdslconnectstring¥I¥C¥" + ctxtCDSLConnectionString.Text.Trim)
                        .Add("icldndslusername¥I¥C¥" + ctxtNSDLUserName.Text.Trim)
                        .Add("icldnsdlconnectstring¥I¥C¥" + ctxtNSDLConnectionString.Text.Trim)
                        .Add("icshowjobbingbrokerage¥I¥C¥" + ctxtDisplaySlab.Text.Trim)
                        .Add("innumberofcheckers¥I¥N¥" + ntxtNoofCheckers.Text.Trim)
                        .Add("icldpassword¥I¥C¥" + ctxtLDPassword.Text.Trim)
                        .Add("icldcdslpassword¥I¥C¥" + ctxtCDSLPassword.Text.Trim)
                        .Add("icldnsdlpassword¥I¥C¥" + ctxtNSDLPassword.Text.Trim)
                    End With
                End If
                ' The code reads the first two characters of the reply as a status and later shows
                ' the text from the third character onward as the message.
                lretstring = ModDataCall.LD_ExecProcedure("ZENSATRO.sp_profile", moArryList, gcUserId, gcUserPass, gcdataString(0), 1)
                ' Hides the wait form before any message box appears.
                WaitForm.Instance("Loading...", Nothing) = False
                ' Only a reply starting with "99" locks the inputs and reloads the globals; any
                ' other reply leaves the globals as Connect set them and only shows the message.
                If lretstring.Substring(0, 2) = "99" Then
                    ctxtLdUsername.Enabled = False
                    ctxtLDConnectionString.Enabled = False
                    ctxtCDSLUsername.Enabled = False
                    ctxtCDSLConnectionString.Enabled = False
                    ctxtNSDLUserName.Enabled = False
                    ctxtNSDLConnectionString.Enabled = False
                    ctxtDisplaySlab.Enabled = False
                    ntxtNoofCheckers.Enabled = False
                    ctxtLDPassword.Enabled = False
                    ctxtCDSLPassword.Enabled = False
                    ctxtNSDLPassword.Enabled = False
                    ' Takes the values from CryptingEngine.GetProfileDetails rather than from the
                    ' text boxes; with no rows the globals are left as they were. For each group,
                    ' a blank stored connection string sets its flag to "N" and empties its user
                    ' name, password and string. Otherwise the flag becomes "Y" and the three
                    ' trimmed columns are copied. Example: LD string set and CDSL string blank
                    ' gives gcLdconnection "Y" with the LD credentials, and gcCdslconnection "N"
                    ' with empty CDSL values.
                    lctable = CryptingEngine.GetProfileDetails()
                    If lctable.Rows.Count > 0 Then
                        If Trim(lctable.Rows(0)("cldconnectstring").ToString) = "" Then
                            gcLdconnection = "N"
                            gcLdUsername = ""
                            gcLdpassword = ""
                            gcLdDatabasestring = ""
                        Else
                            gcLdconnection = "Y"
                            gcLdUsername = Trim(lctable.Rows(0)("CLDUSERNAME").ToString)
                            gcLdpassword = Trim(lctable.Rows(0)("CLDPASSWORD").ToString)
                            gcLdDatabasestring = Trim(lctable.Rows(0)("CLDCONNECTSTRING").ToString)
                        End If
                        If Trim(lctable.Rows(0)("cldcdslconnectstring").ToString) = "" Then
                            gcCdslconnection = "N"
                            gcCDSLUsername = ""
                            gcCDSLpassword = ""
                            gcCDSLDatabasestring = ""
                        Else
                            gcCdslconnection = "Y"
                            gcCDSLUsername = Trim(lctable.Rows(0)("CLDCDSLUSERNAME").ToString)
                            gcCDSLpassword = Trim(lctable.Rows(0)("CLDCDSLPASSWORD").ToString)
                            gcCDSLDatabasestring = Trim(lctable.Rows(0)("CLDCDSLCONNECTSTRING").ToString)
                            lcUsername = ""
                            ' The query is built in two appended fragments; the leading spaces
                            ' keep the fragments apart.
                            lcUsername = lcUsername + " Select tblCompanymaster.nDpid as nDpid,tblCompanymaster.nFirmnumber as nFirmnumber "
                            lcUsername = lcUsername + " From dpCdsl.tblCompanymaster@cmcdsllink tblCompanymaster Order by tblCompanymaster.nDpid "
                            ' Only the lowest nDpid, reached through the database link, is kept.
                            ' An empty or failed company master query is reported, and gNdpid
                            ' keeps its value.
                            lctable1 = ModDataCall.LD_DataTable(lcUsername, gcUserId, gcUserPass, gcdataString(0), lcerrstring)
                            If lctable1 IsNot Nothing AndAlso lctable1.Rows.Count > 0 Then
                                gNdpid = lctable1.Rows(0)("nDpid")
                            Else
                                XtraMessageBox.Show("Company Master Details Not Found " + lcerrstring, "ZENSATRO - " + Me.Text, MessageBoxButtons.OK)
                            End If
                            lctable1 = Nothing
                        End If
                        If Trim(lctable.Rows(0)("cldnsdlconnectstring").ToString) = "" Then
                            gcNsdlconnection = "N"
                            gcNSDLUsername = ""
                            gcNSDLpassword = ""
                            gcNSDLDatabasestring = ""
                        Else
                            gcNsdlconnection = "Y"
                            gcNSDLUsername = Trim(lctable.Rows(0)("CLDNDSLUSERNAME").ToString)
                            gcNSDLpassword = Trim(lctable.Rows(0)("CLDNSDLPASSWORD").ToString)
                            gcNSDLDatabasestring = Trim(lctable.Rows(0)("CLDNSDLCONNECTSTRING").ToString)
                        End If
                    End If
                End If
                ' Cleared on every Yes, whatever the reply, so the next save needs a new test.
                mbchkconnect = False
                XtraMessageBox.Show(lretstring.Substring(2), "ZENSATRO - " + Me.Text, MessageBoxButtons.OK)
            ElseIf lcChoice = vbNo Then
                ' No keeps the session editable. LD_EnableChange unlocks the inputs and the
                ' connection strings are locked again, but the toolbar is left as it was. With
                ' mCuact empty, the checker count is no longer validated until the next Edit or
                ' Save.
                mCuact = ""
                moLdcommFunc.LD_EnableChange(Me, True)
                ctxtLDConnectionString.Enabled = False
                ctxtCDSLConnectionString.Enabled = False
                ctxtNSDLConnectionString.Enabled = False
                mbRecordSave = False
                mbchkconnect = False
                mCuact = ""
            ElseIf lcChoice = vbCancel Then
                ' Cancel returns to view mode, as after Load: inputs locked, Save and Connect off,
                ' everything else on.
                mCuact = ""
                moLdcommFunc.LD_EnableChange(Me, False)
                moEnum = brMainMenu.Items.GetEnumerator
                While moEnum.MoveNext
                    loitem = moEnum.Current
                    If loitem.name = "Save" Or loitem.name = "Connect" Then
                        loitem.enabled = False
                    Else
                        loitem.enabled = True
                    End If
                End While

                mbRecordSave = False
                mbchkconnect = False
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Escape routes through Clearform, which asks before locking the form.
    ''' </summary>
    Private Sub frmProfileSetting_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        Try
            If e.KeyCode = Keys.Escape Then
                Clearform()
            ElseIf e.KeyCode = Keys.F1 Then
                ' F1 outside an input opens the form's own help topic from ZENSATRO.chm in the
                ' startup folder.
                Help.ShowHelp(Me, Application.StartupPath + "\ZENSATRO.chm", HelpNavigator.TopicId, "2900")
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    Private Sub frmProfileSetting_Load(sender As Object, e As EventArgs) Handles Me.Load
        Dim lcerrstring As String
        Dim moEnum As IEnumerator
        Dim loitem As Object
        Dim lctable As DataTable
        Dim moArryList, lcArryList As ArrayList
        Dim lcTopmenu As String
        Dim lcMenuIcon As String
        Dim moArryList1 As ArrayList
        Try
            ' Places the form at the top-left corner of its container.
            Me.Top = 0
            Me.Left = 0
            moArryList = New ArrayList()
            lcArryList = New ArrayList()
            lcTopmenu = ""
            lcMenuIcon = ""
            ' Toolbar entries are added in the order Edit, Save, Connect, Exit; the click and
            ' enable code later matches items by those four names.
            With moArryList
                .Add("&Edit$0")
                .Add("&Save$1")
                .Add("&Connect$2")
                .Add("E&xit$3")
            End With
            moLDToolBar.LD_ToolBar(Me, brMainMenu, BarMainMenu, moArryList)
            moLdcommFunc.LD_EnableChange(Me, False)
            ' The starting state is view mode, with only Edit and Exit enabled.
            moEnum = brMainMenu.Items.GetEnumerator
            While moEnum.MoveNext
                loitem = moEnum.Current
                If loitem.name = "Save" Or loitem.name = "Connect" Then
                    loitem.enabled = False
                Else
                    loitem.enabled = True
                End If
            End While
            ' Called with the window handle; separately, FormClosing cancels any close until
            ' IsExiting is set.
            moLdcommFunc.LD_DisableCloseButton(Me.Handle)
            ' A stored row fills every field from its first row, trimmed. Val turns the checker
            ' count into a number, so "4" shows 4 and a non-numeric or empty value shows 0.
            lctable = CryptingEngine.GetProfileDetails()
            If lctable.Rows.Count > 0 Then
                ctxtLdUsername.Text = Trim(lctable.Rows(0)("cldUsername").ToString)
                ctxtLDPassword.Text = Trim(lctable.Rows(0)("cldPassword").ToString)
                ctxtLDConnectionString.Text = Trim(lctable.Rows(0)("cldConnectstring").ToString)
                ctxtCDSLUsername.Text = Trim(lctable.Rows(0)("cldCdslusername").ToString)
                ctxtCDSLPassword.Text = Trim(lctable.Rows(0)("cldCdslpassword").ToString)
                ctxtCDSLConnectionString.Text = Trim(lctable.Rows(0)("cldCdslconnectstring").ToString)
                ctxtNSDLUserName.Text = Trim(lctable.Rows(0)("cldNdslusername").ToString)
                ctxtNSDLPassword.Text = Trim(lctable.Rows(0)("cldNsdlpassword").ToString)
                ctxtNSDLConnectionString.Text = Trim(lctable.Rows(0)("cldNsdlconnectstring").ToString)
                ctxtDisplaySlab.Text = Trim(lctable.Rows(0)("cShowjobbingbrokerage").ToString)
                ntxtNoofCheckers.Text = Val(lctable.Rows(0)("nNumberofcheckers").ToString)
            Else
                ' With no stored row, the profile is created at once. mCuact is "I", the
                ' connection strings come from gcNewData slots 0 to 2, the other fields are blank,
                ' and every credential passes through Encrypt whether or not gcencryptprofile is
                ' "Y". Only a reply not starting with "99" is shown, and mCuact stays "I"
                ' afterwards.
                mCuact = "I"
                ctxtLdUsername.Text = ""
                ctxtLDPassword.Text = ""
                ctxtLDConnectionString.Text = gcNewData(0)
                ctxtCDSLUsername.Text = ""
                ctxtCDSLPassword.Text = ""
                ctxtCDSLConnectionString.Text = gcNewData(1)
                ctxtNSDLUserName.Text = ""
                ctxtNSDLPassword.Text = ""
                ctxtNSDLConnectionString.Text = gcNewData(2)
                ctxtDisplaySlab.Text = ""
                ntxtNoofCheckers.Text = ""
                moArryList1 = New ArrayList()
                With moArryList1
                    .Add("Oresult¥O¥C¥")
                    .Add("icUact¥I¥C¥" + mCuact)
                    .Add("icldusername¥I¥C¥" + CryptingEngine.Encrypt(ctxtLdUsername.Text))
                    .Add("icldconnectstring¥I¥C¥" + CryptingEngine.Encrypt(ctxtLDConnectionString.Text))
                    .Add("icldcdslusername¥I¥C¥" + CryptingEngine.Encrypt(ctxtCDSLUsername.Text))
                    .Add("icldcdslconnectstring¥I¥C¥" + CryptingEngine.Encrypt(ctxtCDSLConnectionString.Text))
                    .Add("icldndslusername¥I¥C¥" + CryptingEngine.Encrypt(ctxtNSDLUserName.Text))
                    .Add("icldnsdlconnectstring¥I¥C¥" + CryptingEngine.Encrypt(ctxtNSDLConnectionString.Text))
                    .Add("icshowjobbingbrokerage¥I¥C¥" + ctxtDisplaySlab.Text)
                    .Add("innumberofcheckers¥I¥N¥" + ntxtNoofCheckers.Text)
                    .Add("icldpassword¥I¥C¥" + CryptingEngine.Encrypt(ctxtLDPassword.Text))
                    .Add("icldcdslpassword¥I¥C¥" + CryptingEngine.Encrypt(ctxtCDSLPassword.Text))
                    .Add("icldnsdlpassword¥I¥C¥" + CryptingEngine.Encrypt(ctxtNSDLPassword.Text))
                End With
                lcerrstring = ModDataCall.LD_ExecProcedure("ZENSATRO.sp_profile", moArryList1, gcUserId, gcUserPass, gcdataString(0), 1)
                If lcerrstring.Substring(0, 2) <> "99" Then
                    XtraMessageBox.Show(lcerrstring.Substring(2), "ZENSATRO - " + Me.Text, MessageBoxButtons.OK)
                End If
            End If
            ' Whichever path ran, the test flag starts False, and the passwords and connection
            ' strings start disabled; the user names stay as LD_EnableChange left them.
            mbchkconnect = False
            ctxtLDPassword.Enabled = False
            ctxtCDSLPassword.Enabled = False
            ctxtNSDLPassword.Enabled = False
            ctxtLDConnectionString.Enabled = False
            ctxtCDSLConnectionString.Enabled = False
            ctxtNSDLConnectionString.Enabled = False
            WaitForm.Instance("Loading...", Nothing) = False
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Dispatches by item name, ignoring case; items with any other name do nothing.
    ''' </summary>
    Private Sub brMainMenu_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles brMainMenu.ItemClick
        Try
            If e.Item.Name = "Edit" Then
                RaiseEvent frmEdit()
            ElseIf e.Item.Name = "Save" Then
                RaiseEvent frmSave()
            ElseIf e.Item.Name = "Exit" Then
                RaiseEvent frmExit()
            ElseIf e.Item.Name = "Connect" Then
                RaiseEvent frmConnect()
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Validates the input, then tests the groups in the order LD, CDSL, NSDL. A group with all
    ''' three fields filled is tried through DP_Connect, and a failure stops the whole test. A group
    ''' left wholly blank is skipped as not connected. A partly filled group stops the test with a
    ''' message naming the missing fields and focuses the first of them. These group exits leave
    ''' mbchkconnect and the global flags unchanged.
    ''' </summary>
    Private Sub frmProfileSetting_frmConnect() Handles Me.frmConnect
        Dim lbConLDStatus As CCMService.Entity.LoginDetails = Nothing
        Dim bCDSLConnected As Boolean = False
        Dim bLDConnected As Boolean
        Dim bNSDLConnected As Boolean = False
        bLDConnected = False
        Dim lcCheckConnection As String = String.Empty
        Dim lcErrstring As String = ""
        Dim lcLdConnect As String = ""
        Try
            ' At least one of the nine credential fields must be non-blank; a field holding only
            ' spaces counts as blank because each value is trimmed.
            If ctxtLdUsername.Text.Trim = "" And ctxtLDPassword.Text.Trim = "" And ctxtLDConnectionString.Text.Trim = "" And _
            ctxtCDSLUsername.Text.Trim = "" And ctxtCDSLPassword.Text.Trim = "" And ctxtCDSLConnectionString.Text.Trim = "" And _
            ctxtNSDLUserName.Text.Trim = "" And ctxtNSDLPassword.Text.Trim = "" And ctxtNSDLConnectionString.Text.Trim = "" Then
                XtraMessageBox.Show("Enter atleast one connection to connect", "ZENSATRO - " + Me.Text, MessageBoxButtons.OK)
                mbchkconnect = False
                ctxtLdUsername.Focus()
                Exit Sub
            End If

            ' The slab flag is also required before any database is tried.
            If ctxtDisplaySlab.Text.Trim = "" Then
                XtraMessageBox.Show("Enter Slab for Jobbing Brokerage", "ZENSATRO - " + Me.Text, MessageBoxButtons.OK)
                mbchkconnect = False
                ctxtDisplaySlab.Focus()
                Exit Sub
            End If

            If ctxtLdUsername.Text.Trim <> "" And ctxtLDPassword.Text.Trim <> "" And ctxtLDConnectionString.Text.Trim <> "" Then
                ' The return value of DP_Connect is kept in lcLdConnect, but the outcome is judged
                ' only by lcErrstring, which is passed to the call; exactly "99" counts as
                ' connected. On failure the message shown drops the first three characters of
                ' lcErrstring.
                lcLdConnect = ModDataCall.DP_Connect(ctxtLdUsername.Text.Trim, ctxtLDPassword.Text.Trim, ctxtLDConnectionString.Text.Trim, lcErrstring)
                If lcErrstring = "99" Then
                    bLDConnected = True
                Else
                    bLDConnected = False
                    XtraMessageBox.Show(lcErrstring.Substring(3), "ZENSATRO - " + Me.Text, MessageBoxButtons.OK)
                    Exit Sub
                End If
            ElseIf (ctxtLdUsername.Text.Trim = "" Or ctxtLDPassword.Text.Trim = "" Or ctxtLDConnectionString.Text.Trim = "") Then
                bLDConnected = False
                If ctxtLdUsername.Text.Trim <> "" And ctxtLDPassword.Text.Trim = "" And ctxtLDConnectionString.Text.Trim <> "" Then
                    XtraMessageBox.Show("LD PassWord Not Entered", "ZENSATRO - " + Me.Text, MessageBoxButtons.OK)
                    lcCheckConnection = "No LD"
                    ctxtLDPassword.Focus()
                    Exit Sub
                End If
                If ctxtLdUsername.Text.Trim <> "" And ctxtLDPassword.Text.Trim <> "" And ctxtLDConnectionString.Text.Trim = "" Then
                    XtraMessageBox.Show("LD Database String Not Entered", "ZENSATRO - " + Me.Text, MessageBoxButtons.OK)
                    lcCheckConnection = "No LD"
                    ctxtLDConnectionString.Focus()
                    Exit Sub
                End If
                If ctxtLdUsername.Text.Trim = "" And ctxtLDPassword.Text.Trim <> "" And ctxtLDConnectionString.Text.Trim <> "" Then
                    XtraMessageBox.Show("LD User Name Not Entered", "ZENSATRO - " + Me.Text, MessageBoxButtons.OK)
                    lcCheckConnection = "No LD"
                    ctxtLdUsername.Focus()
                    Exit Sub
                End If
                If ctxtLdUsername.Text.Trim = "" And ctxtLDPassword.Text.Trim = "" And ctxtLDConnectionString.Text.Trim <> "" Then
                    XtraMessageBox.Show("LD User Name and Ld Password Not Entered", "ZENSATRO - " + Me.Text, MessageBoxButtons.OK)
                    lcCheckConnection = "No LD"
                    ctxtLdUsername.Focus()
                    Exit Sub
                End If
                If ctxtLdUsername.Text.Trim = "" And ctxtLDPassword.Text.Trim <> "" And ctxtLDConnectionString.Text.Trim = "" Then
                    XtraMessageBox.Show("LD User Name and Ld Database String Not Entered", "ZENSATRO - " + Me.Text, MessageBoxButtons.OK)
                    lcCheckConnection = "No LD"
                    ctxtLdUsername.Focus()
                    Exit Sub
                End If
                If ctxtLdUsername.Text.Trim <> "" And ctxtLDPassword.Text.Trim = "" And ctxtLDConnectionString.Text.Trim = "" Then
                    XtraMessageBox.Show("LD Password and Ld Database String Not Entered", "ZENSATRO - " + Me.Text, MessageBoxButtons.OK)
                    lcCheckConnection = "No LD"
                    ctxtLDPassword.Focus()
                    Exit Sub
                End If
            End If

            ' CDSL follows the same rules as LD with its own fields, and reuses lcErrstring from
            ' the LD call.
            If ctxtCDSLUsername.Text.Trim <> "" And ctxtCDSLPassword.Text.Trim <> "" And ctxtCDSLConnectionString.Text.Trim <> "" Then
                lcLdConnect = ModDataCall.DP_Connect(ctxtCDSLUsername.Text.Trim, ctxtCDSLPassword.Text.Trim, ctxtCDSLConnectionString.Text.Trim, lcErrstring)
                If lcErrstring = "99" Then
                    bCDSLConnected = True
                Else
                    bCDSLConnected = False
                    XtraMessageBox.Show(lcErrstring.Substring(3), "ZENSATRO - " + Me.Text, MessageBoxButtons.OK)
                    Exit Sub
                End If
            ElseIf (ctxtCDSLUsername.Text.Trim = "" Or ctxtCDSLPassword.Text.Trim = "" Or ctxtCDSLConnectionString.Text.Trim = "") Then
                bCDSLConnected = False
                If ctxtCDSLUsername.Text.Trim <> "" And ctxtCDSLPassword.Text.Trim = "" And ctxtCDSLConnectionString.Text.Trim <> "" Then
                    XtraMessageBox.Show("CDSL PassWord Not Entered", "ZENSATRO - " + Me.Text, MessageBoxButtons.OK)
                    lcCheckConnection = "No CDSL"
                    ctxtCDSLPassword.Focus()
                    Exit Sub
                End If
                If ctxtCDSLUsername.Text.Trim <> "" And ctxtCDSLPassword.Text.Trim <> "" And ctxtCDSLConnectionString.Text.Trim = "" Then
                    XtraMessageBox.Show("CDSL Database String Not Entered", "ZENSATRO - " + Me.Text, MessageBoxButtons.OK)
                    lcCheckConnection = "No CDSL"
                    ctxtCDSLConnectionString.Focus()
                    Exit Sub
                End If

                If ctxtCDSLUsername.Text.Trim = "" And ctxtCDSLPassword.Text.Trim <> "" And ctxtCDSLConnectionString.Text.Trim <> "" Then
                    XtraMessageBox.Show("CDSL User Name Not Entered", "ZENSATRO - " + Me.Text, MessageBoxButtons.OK)
                    lcCheckConnection = "No CDSL"
                    ctxtCDSLUsername.Focus()
                    Exit Sub
                End If
                If ctxtCDSLUsername.Text.Trim = "" And ctxtCDSLPassword.Text.Trim = "" And ctxtCDSLConnectionString.Text.Trim <> "" Then
                    XtraMessageBox.Show("CDSL User Name and CDSL Password Not Entered", "ZENSATRO - " + Me.Text, MessageBoxButtons.OK)
                    lcCheckConnection = "No CDSL"
                    ctxtCDSLUsername.Focus()
                    Exit Sub
                End If
                If ctxtCDSLUsername.Text.Trim = "" And ctxtCDSLPassword.Text.Trim <> "" And ctxtCDSLConnectionString.Text.Trim = "" Then
                    XtraMessageBox.Show("CDSL User Name and CDSL Database String Not Entered", "ZENSATRO - " + Me.Text, MessageBoxButtons.OK)
                    lcCheckConnection = "No CDSL"
                    ctxtCDSLUsername.Focus()
                    Exit Sub
                End If
                If ctxtCDSLUsername.Text.Trim <> "" And ctxtCDSLPassword.Text.Trim = "" And ctxtCDSLConnectionString.Text.Trim = "" Then
                    XtraMessageBox.Show("CDSL Password and CDSL Database String Not Entered", "ZENSATRO - " + Me.Text, MessageBoxButtons.OK)
                    lcCheckConnection = "No CDSL"
                    ctxtCDSLPassword.Focus()
                    Exit Sub
                End If
            End If


            ' NSDL follows the same rules; its missing-field messages use fixed captions instead
            ' of the form's title.
            If ctxtNSDLUserName.Text.Trim <> "" And ctxtNSDLPassword.Text.Trim <> "" And ctxtNSDLConnectionString.Text.Trim <> "" Then
                lcLdConnect = ModDataCall.DP_Connect(ctxtNSDLUserName.Text.Trim, ctxtNSDLPassword.Text.Trim, ctxtNSDLConnectionString.Text.Trim, lcErrstring)
                If lcErrstring = "99" Then
                    bNSDLConnected = True
                Else
                    bNSDLConnected = False
                    XtraMessageBox.Show(lcErrstring.Substring(3), "ZENSATRO - " + Me.Text, MessageBoxButtons.OK)
                    Exit Sub
                End If
            ElseIf (ctxtNSDLUserName.Text.Trim = "" Or ctxtNSDLPassword.Text.Trim = "" Or ctxtNSDLConnectionString.Text.Trim = "") Then
                bNSDLConnected = False
                If ctxtNSDLUserName.Text.Trim <> "" And ctxtNSDLPassword.Text.Trim = "" And ctxtNSDLConnectionString.Text.Trim <> "" Then
                    XtraMessageBox.Show("NSDL PassWord Not Entered", "ZENSATRO - " + Me.Text, MessageBoxButtons.OK)
                    lcCheckConnection = "No NSDL"
                    ctxtNSDLPassword.Focus()
                    Exit Sub
                End If
                If ctxtNSDLUserName.Text.Trim <> "" And ctxtNSDLPassword.Text.Trim <> "" And ctxtNSDLConnectionString.Text.Trim = "" Then
                    XtraMessageBox.Show("NSDL Database String Not Entered", "ZENSATRO - " + Me.Text, MessageBoxButtons.OK)
                    lcCheckConnection = "No NSDL"
                    ctxtNSDLConnectionString.Focus()
                    Exit Sub
                End If
                If ctxtNSDLUserName.Text.Trim = "" And ctxtNSDLPassword.Text.Trim <> "" And ctxtNSDLConnectionString.Text.Trim <> "" Then
                    XtraMessageBox.Show("NSDL User Name Not Entered", "ZENSATRO - " + "NSDL User Name Problem", MessageBoxButtons.OK)
                    lcCheckConnection = "No NSDL"
                    ctxtNSDLUserName.Focus()
                    Exit Sub
                End If
                If ctxtNSDLUserName.Text.Trim = "" And ctxtNSDLPassword.Text.Trim = "" And ctxtNSDLConnectionString.Text.Trim <> "" Then
                    XtraMessageBox.Show("NSDL User Name and NSDL Password Not Entered", "ZENSATRO - " + "NSDL User Name / Password Problem", MessageBoxButtons.OK)
                    lcCheckConnection = "No NSDL"
                    ctxtNSDLUserName.Focus()
                    Exit Sub
                End If
                If ctxtNSDLUserName.Text.Trim = "" And ctxtNSDLPassword.Text.Trim <> "" And ctxtNSDLConnectionString.Text.Trim = "" Then
                    XtraMessageBox.Show("NSDL User Name and NSDL Database String Not Entered", "ZENSATRO - " + "NSDL User Name / Database String Problem", MessageBoxButtons.OK)
                    lcCheckConnection = "No NSDL"
                    ctxtNSDLUserName.Focus()
                    Exit Sub
                End If
                If ctxtNSDLUserName.Text.Trim <> "" And ctxtNSDLPassword.Text.Trim = "" And ctxtNSDLConnectionString.Text.Trim = "" Then
                    XtraMessageBox.Show("NSDL Password and NSDL Database String Not Entered", "ZENSATRO - " + "NSDL Password / Database String Problem", MessageBoxButtons.OK)
                    lcCheckConnection = "No NSDL"
                    ctxtNSDLPassword.Focus()
                    Exit Sub
                End If
            End If

            ' Maps the three results to gcLdconnection, gcCdslconnection and gcNsdlconnection, "Y"
            ' for each connected group and "N" otherwise, before any save happens. Every
            ' combination with at least one connected group sets mbchkconnect. Example: only CDSL
            ' filled and reachable gives CDSL "Y", NSDL "N" and LD "N".
            If (bCDSLConnected = True And bNSDLConnected = True And bLDConnected = True) Then
                mbchkconnect = True
                gcCdslconnection = "Y"
                gcLdconnection = "Y"
                gcNsdlconnection = "Y"
            ElseIf bCDSLConnected = True And bNSDLConnected = False And bLDConnected = False Then
                mbchkconnect = True
                gcCdslconnection = "Y"
                gcNsdlconnection = "N"
                gcLdconnection = "N"
            ElseIf bCDSLConnected = False And bNSDLConnected = True And bLDConnected = False Then
                mbchkconnect = True
                gcNsdlconnection = "Y"
                gcLdconnection = "N"
                gcCdslconnection = "N"
            ElseIf bCDSLConnected = False And bNSDLConnected = False And bLDConnected = True Then
                mbchkconnect = True
                gcCdslconnection = "N"
                gcNsdlconnection = "N"
                gcLdconnection = "Y"
            ElseIf bCDSLConnected = False And bNSDLConnected = True And bLDConnected = True Then
                mbchkconnect = True
                gcCdslconnection = "N"
                gcNsdlconnection = "Y"
                gcLdconnection = "Y"
            ElseIf bCDSLConnected = True And bNSDLConnected = False And bLDConnected = True Then
                mbchkconnect = True
                gcCdslconnection = "Y"
                gcNsdlconnection = "N"
                gcLdconnection = "Y"
            ElseIf bCDSLConnected = False And bNSDLConnected = False And bLDConnected = False Then
                mbchkconnect = False
                gcCdslconnection = "N"
                gcNsdlconnection = "N"
                gcLdconnection = "N"
            ElseIf bCDSLConnected = True And bNSDLConnected = True And bLDConnected = False Then
                mbchkconnect = True
                gcCdslconnection = "Y"
                gcNsdlconnection = "Y"
                gcLdconnection = "N"
            End If
            ' A passed test sets mbRecordSave, so Exit now insists on saving. It also locks
            ' credentials, slab and checker count, so the tested values cannot change before Save;
            ' the connection strings are already locked.
            If mbchkconnect = True Then
                XtraMessageBox.Show("Connection Tested Successfully", "ZENSATRO - " + "Profile Setting", MessageBoxButtons.OK)
                mbRecordSave = True
                ctxtLdUsername.Enabled = False
                ctxtLDPassword.Enabled = False
                ctxtCDSLUsername.Enabled = False
                ctxtCDSLPassword.Enabled = False
                ctxtNSDLUserName.Enabled = False
                ctxtNSDLPassword.Enabled = False
                ctxtDisplaySlab.Enabled = False
                ntxtNoofCheckers.Enabled = False
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Requires a non-blank Y or N; Option Compare Text lets "y" and "n" through, while "Yes" or
    ''' "X" are rejected and focus stays on the field.
    ''' </summary>
    Private Sub ctxtDisplaySlab_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles ctxtDisplaySlab.Validating
        Try
            If ctxtDisplaySlab.Text.Trim = "" Then
                XtraMessageBox.Show("Display Slab Rate can not be Left Empty", "ZENSATRO - Display Slab Rate Problem", MessageBoxButtons.OK)
                e.Cancel = True
                ctxtDisplaySlab.Focus()
            ElseIf ctxtDisplaySlab.Text.Trim <> "Y" And ctxtDisplaySlab.Text.Trim <> "N" Then
                XtraMessageBox.Show("Invalid Characters", "ZENSATRO - " + Me.Text, MessageBoxButtons.OK)
                e.Cancel = True
                ctxtDisplaySlab.Focus()
            Else
                e.Cancel = False
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Applies only while mCuact is not empty, that is after Edit, a save, or an insert at Load.
    ''' Then empty text cancels leaving the field; the text is not trimmed here, so a single space
    ''' passes.
    ''' </summary>
    Private Sub ntxtNoofCheckers_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles ntxtNoofCheckers.Validating
        Try
            If mCuact = "" Then
                Exit Sub
            End If
            If ntxtNoofCheckers.Text = "" Then
                XtraMessageBox.Show("No of Checkers can not be Left Empty", "ZENSATRO - Number of Checkers Problem", MessageBoxButtons.OK)
                e.Cancel = True
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Asks first and does nothing unless the answer is Yes. It leaves every text value in place:
    ''' it disables all eleven inputs, leaves only Edit and Exit enabled, and clears mbRecordSave
    ''' and mCuact, but does not touch mbchkconnect.
    ''' </summary>
    Private Sub Clearform()
        Dim lchoice As String
        Dim moenum As IEnumerator
        Dim loitem As Object
        Try
            lchoice = XtraMessageBox.Show("Clear Form Details", "ZENSATRO - " + Me.Text, MessageBoxButtons.YesNoCancel)
            If lchoice <> vbYes Then Exit Sub
            mbRecordSave = False
            ctxtLDPassword.Enabled = False
            ctxtCDSLPassword.Enabled = False
            ctxtNSDLPassword.Enabled = False

            ctxtLdUsername.Enabled = False
            ctxtLDConnectionString.Enabled = False
            ctxtCDSLUsername.Enabled = False
            ctxtCDSLConnectionString.Enabled = False
            ctxtNSDLUserName.Enabled = False
            ctxtNSDLConnectionString.Enabled = False
            ctxtDisplaySlab.Enabled = False
            ntxtNoofCheckers.Enabled = False

            moenum = brMainMenu.Items.GetEnumerator
            While moenum.MoveNext
                loitem = moenum.Current
                If loitem.name = "Edit" Or loitem.name = "Exit" Then
                    loitem.enabled = True
                Else
                    loitem.enabled = False
                End If
            End While
            mCuact = ""
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try

    End Sub
    ''' <summary>
    ''' When the form is maximized, sends four frmMenu controls to the back; Minimized and Normal do
    ''' nothing.
    ''' </summary>
    Private Sub frmProfileSetting_SizeChanged(sender As Object, e As EventArgs) Handles Me.SizeChanged
        If Me.WindowState = FormWindowState.Maximized Then
            With frmMenu
                .PicApexLogo.SendToBack()
                .PnlCntrApexlogo.SendToBack()
                .lblapexMoto.SendToBack()
                .PnlApexMoto.SendToBack()
            End With
        ElseIf Me.WindowState = FormWindowState.Minimized Or _
        Me.WindowState = FormWindowState.Normal Then
            With frmMenu

            End With
        End If
    End Sub
    ''' <summary>
    ''' One handler serves all eleven inputs, and only F1 is acted on. Each Not (Not a AndAlso Not b
    ''' AndAlso Not c) test is true when the sender's name equals any of the three names. So the
    ''' three connection strings share one help topic, the three user names another, the three
    ''' passwords a third, and the slab and checker fields get one each. Example: F1 in
    ''' ctxtNSDLPassword fails the first two tests and matches the third.
    ''' </summary>
    Private Sub ctxtCDSLConnectionString_KeyDown(sender As Object, e As KeyEventArgs) Handles ctxtCDSLConnectionString.KeyDown, ctxtCDSLPassword.KeyDown, ctxtCDSLUsername.KeyDown, ctxtDisplaySlab.KeyDown, ctxtLDConnectionString.KeyDown, ctxtLDPassword.KeyDown, ctxtLdUsername.KeyDown, ctxtNSDLConnectionString.KeyDown, ctxtNSDLPassword.KeyDown, ctxtNSDLUserName.KeyDown, ntxtNoofCheckers.KeyDown
        Try
            Dim lsCtrlName As Object
            If e.KeyCode = Keys.F1 Then
                lsCtrlName = sender.name
                If Not (Not lsCtrlName = "ctxtCDSLConnectionString" AndAlso _
                Not lsCtrlName = "ctxtNSDLConnectionString" AndAlso _
                Not lsCtrlName = "ctxtLDConnectionString") Then

                    Help.ShowHelp(Me, Application.StartupPath + "\ZENSATRO.chm", HelpNavigator.TopicId, "1327")
                ElseIf Not (Not lsCtrlName = "ctxtCDSLUsername" AndAlso _
                 Not lsCtrlName = "ctxtNSDLUserName" AndAlso _
                 Not lsCtrlName = "ctxtLdUsername") Then

                    Help.ShowHelp(Me, Application.StartupPath + "\ZENSATRO.chm", HelpNavigator.TopicId, "1325")
                ElseIf Not (Not lsCtrlName = "ctxtLDPassword" AndAlso _
                Not lsCtrlName = "ctxtCDSLPassword" AndAlso _
                Not lsCtrlName = "ctxtNSDLPassword") Then

                    Help.ShowHelp(Me, Application.StartupPath + "\ZENSATRO.chm", HelpNavigator.TopicId, "1326")
                ElseIf lsCtrlName = "ctxtDisplaySlab" Then

                    Help.ShowHelp(Me, Application.StartupPath + "\ZENSATRO.chm", HelpNavigator.TopicId, "1328")
                ElseIf lsCtrlName = "ntxtNoofCheckers" Then

                    Help.ShowHelp(Me, Application.StartupPath + "\ZENSATRO.chm", HelpNavigator.TopicId, "1329")
                End If
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    ' Joined from frmProfileSetting.vb, the other version: the designer's component container.
    Private components As System.ComponentModel.IContainer
End Class
