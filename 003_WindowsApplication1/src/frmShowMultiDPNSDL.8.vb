' Shows one record of tblnsdlmigration at a time in UsrNSDLDetails1 and lets the user edit it. On
' Save it writes the fields as one pipe-delimited line to a timestamped .csv file, passes that
' file to Ftptransfer and then registers it through a stored procedure. Toolbar clicks raise
' private events whose handlers end in ShowNSDLRecordOnly or refreshForm, which repopulate the
' controls and the form fields that GenerateFile later writes. Option Compare Text makes every
' string = and <> here case-insensitive, including toolbar names and "Y" flag tests. FormClosing
' cancels every close until the confirmed Exit sets mbFormClose.
Option Compare Text

Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports System.IO
Imports System.Text
Imports DevExpress.XtraLayout


''' <summary>
''' Keeps the BO id of the record on screen in mcclientboid and reuses it across Browse, Save and
''' refresh; mcUact holds "U" while editing and is emptied by refreshForm.
''' </summary>
Public Class frmShowMultiDPNSDL

    ''' <summary>
    ''' Toolbar helper that builds brMainMenu in Load and switches item states when editing starts;
    ''' the Exit handler sets it to Nothing just before the form closes.
    ''' </summary>
    Private moLDToolBar As New LDToolBar
    ''' <summary>
    ''' Helper for clearing, enabling and disabling the form's controls; the Exit handler also
    ''' releases it, right before Me.Close.
    ''' </summary>
    Private moLdcommFunc As New LDcommonFunctions

    'Variables 

    Private moDataTable As New DataTable
    ''' <summary>
    ''' Gate read by FormClosing: any close attempt is cancelled while this is False, and only the
    ''' confirmed Exit path sets it to True.
    ''' </summary>
    Dim mbFormClose As Boolean

    ''' <summary>
    ''' Browse, Edit, Save and Exit are raised from brMainMenu_ItemClick according to the clicked
    ''' item's name, and each is handled by the matching handler in this class.
    ''' </summary>
    Private Event frmRefresh()
    Private Event frmBrowse()
    Private Event frmEdit()
    Private Event frmSave()
    Private Event frmExit()
    Private Event frmFind()

    Dim mncomclno As Integer
    Dim mnaccounttype As Integer
    Dim mnrecpos As Integer = 0
    Dim mcclstatus As String = ""
    ''' <summary>
    ''' Action flag: set to "U" when editing starts and reset to empty by refreshForm.
    ''' </summary>
    Dim mcUact As String
    ''' <summary>
    ''' Timestamp suffix of the last generated file name, for example 050315140709.csv for 5 March
    ''' 2015 at 14:07:09.
    ''' </summary>
    Dim ltmstring As String = ""
    Dim lcfile As String = ""
    ''' <summary>
    ''' Accumulates the single pipe-delimited output line in GenerateFile; it starts again from an
    ''' empty string on each save.
    ''' </summary>
    Dim lcgeneratefile As String = ""
    Dim IsExiting As Boolean
    ''' <summary>
    ''' Bare name of the last generated file, without its folder. GenerateFile sets it before
    ''' writing and clears it on any error, and frmSave treats an empty value as a signal to stop.
    ''' </summary>
    Dim mfileNSDLDetails As String = ""

    ''' <summary>
    ''' Record number and value taken from NRECORDNO and CVALUE2 on load. They become the first two
    ''' fields of the file, and the record number is also passed to the save procedure.
    ''' </summary>
    Dim lcrecordno As String = "", lcvalue2 As String = ""
    ''' <summary>
    ''' Values kept from the loaded row only for the output file: the address preference flag, the
    ''' raw nominee/guardian indicator, and a flag that is "Y" when the nominee name came back
    ''' blank.
    ''' </summary>
    Dim lCADDPREFERENCEFLAG As String = "", lcnomguarindicator As String = "", lcnonomineeflag As String = ""
    ''' <summary>
    ''' BO id of the record on screen; ShowNSDLRecordOnly sets it on every load and refreshForm
    ''' reloads from it.
    ''' </summary>
    Dim mcclientboid As String = ""


    '*********************** Events ***********************


    Private Sub frmShowMultiDPNSDL_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        Try
            ' Cancelling here keeps the form open for every close request except the confirmed
            ' Exit. The system-menu close button is also disabled in Load, so the toolbar Exit is
            ' the way out.
            If Not mbFormClose Then e.Cancel = True
            SetWorkingSet()
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try

    End Sub

    ''' <summary>
    ''' Shows a picker over every migration row and loads the row whose BO id the user chooses,
    ''' replacing whatever was on screen.
    ''' </summary>
    Private Sub frmShowMultiDPNSDL_frmBrowse() Handles Me.frmBrowse

        'Brings a generic Browse Form 

        Dim lcBrowseQry1 As String
        Dim loPickList As New FrmCommonBrowse   'creates instance of the Browse form
        Dim lcctclientds As String

        lcBrowseQry1 = ""
        lcctclientds = ""
        Try

            lcBrowseQry1 = ""

            ' Three columns: the same Cimp_Values4 appears as both the BO id and the internal
            ' reference, followed by the client name from Cimp_Values10.
            lcBrowseQry1 += " select tblnsdlmigration.Cimp_Values4 AS ""ClientBOID"",tblnsdlmigration.Cimp_Values4 AS ""DPInternalRefID"","
            lcBrowseQry1 += " tblnsdlmigration.Cimp_Values10 as ""ClientName"""
            lcBrowseQry1 += " from tblnsdlmigration "

            With loPickList
                .pcBrowFormCap = "Browse : NSDL Details"
                ' One width per column, in query order: the two id columns at 100 and the name at
                ' 300.
                .pcColWidth = "100,100,300"
                .pcBrowQuery = lcBrowseQry1
                ' Column name handed to the browse form as its input key; the value that comes
                ' back in pcBrowRetString is fed straight into ShowNSDLRecordOnly as the BO id.
                .pcBrowseInputString = "Cimp_Values4"
                ' Modal: the code below runs only after the picker has closed.
                .ShowDialog(Me)
            End With

            'If Returns with Blank 


            If loPickList.pcBrowRetString = "" Then

                ' A blank return leaves the current record, the controls and mcclientboid
                ' untouched.
                Exit Sub

            End If

            ' Controls are cleared before loading. If the chosen id yields no row from
            ' ShowNSDLRecordOnly's joined query, the form stays empty instead of still showing the
            ' previous record.
            moLdcommFunc.LD_ClearControls(Me)

            ShowNSDLRecordOnly(loPickList.pcBrowRetString)
            ' Switches the details control back to its primary tab so the newly loaded record is
            ' seen from the start.
            UsrNSDLDetails1.tabpagensdl.SelectedTabPage = UsrNSDLDetails1.tabnsdlprimarydetails

        Catch ex As Exception
            CatchOperations(ex, Me)
        Finally
            ' Disposed in Finally, so the picker is released on the blank-return exit and on
            ' errors too.
            loPickList.Dispose()
        End Try

    End Sub

    ''' <summary>
    ''' Enters edit mode only when a record is loaded. ctxtclientcode is filled from the BO id
    ''' column on load, so an empty value means nothing has been shown yet.
    ''' </summary>
    Private Sub frmShowMultiDPNSDL_frmEdit() Handles Me.frmEdit

        'To perform Editing and Enabling the Controls where updattion  is necessary.

        Dim pcYrClnt As String = ""
        Dim pcWhere As String = ""
        Try

            If ctxtclientcode.Text = "" Then

                XtraMessageBox.Show("Nothing to Edit", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub

            End If


            ' Marks the update action; refreshForm resets it.
            mcUact = "U"

            ' Unlocks the controls before the identity fields below are locked again. The order
            ' matters: reversing it would leave those fields editable.
            moLdcommFunc.LD_EnableChange(Me, True)
            ' Puts the toolbar in its edit state; the loop below then also disables Refresh and
            ' Exit.
            moLDToolBar.LD_EnableDisableToolBar(brMainMenu, "Edit")

            ' With Exit disabled and FormClosing cancelling closes, items come back only through
            ' refreshForm: after a registered save, a Cancel on the save prompt, or the Escape
            ' confirmation.
            For Each loitem In brMainMenu.Items
                If loitem.name = "Refresh" Or loitem.name = "Exit" Then
                    loitem.enabled = False
                End If
            Next

            ' Client code, name, BO id and PAN stay read-only while editing; the BO id from
            ' ctxtNsdlBoId is what the save procedure receives.
            ctxtclientcode.Enabled = False
            ctxtClientName.Enabled = False
            ctxtNsdlBoId.Enabled = False
            ctxtPAN.Enabled = False

        Catch ex As Exception

            CatchOperations(ex, Me)

        End Try

    End Sub

    ''' <summary>
    ''' Asks for confirmation; on No nothing changes and the form stays open.
    ''' </summary>
    Private Sub frmShowMultiDPNSDL_frmExit() Handles Me.frmExit

        Try

            If XtraMessageBox.Show("Do You Want To Exit", "ZENSATRO -" & Me.Text, MessageBoxButtons.YesNo) = DialogResult.Yes Then

                ' Must be set before Me.Close, otherwise FormClosing cancels the close.
                mbFormClose = True
                ' Helpers and the record list are released here; after this point the Close call
                ' below is the only remaining step.
                moLdcommFunc = Nothing
                moLDToolBar = Nothing
                moDataTable = Nothing
                ' Re-enables the listed frmMenu entries before the form closes.
                With frmMenu
                    .mnucompparameter.Enabled = True
                    .mnCompany.Enabled = True
                    .mnumandatory.Enabled = True
                    .mnuResetDisplay.Enabled = True
                    .mnuViewNSDLMultiDPRec.Enabled = True
                End With
                Me.Close()

            End If

        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Steps run in this order: GenerateFile writes the local file, the user is asked, and only a
    ''' Yes uploads the file, deletes the local copy and registers it through sp_savensdlmultidp.
    ''' This handler has no Try of its own. Exceptions from Kill, or from Substring on a result
    ''' shorter than two characters, land in the Catch of brMainMenu_ItemClick, which raised this
    ''' event.
    ''' </summary>
    Private Sub frmShowMultiDPNSDL_frmSave() Handles Me.frmSave

        Dim lcSQLRetVal, lcAnsSave As String


        ' GenerateFile reports its own errors and signals failure by clearing mfileNSDLDetails,
        ' which the next line checks.
        GenerateFile()
        If mfileNSDLDetails = "" Then Exit Sub
        ' The DialogResult is held in a String and compared with vbYes, vbNo and vbCancel. Their
        ' numeric values agree with DialogResult (Yes 6, No 7, Cancel 2), so each comparison
        ' matches the button pressed.
        lcAnsSave = XtraMessageBox.Show("Do You Want To Save", "ZENSATRO - " & Me.Text, MessageBoxButtons.YesNoCancel)
        If lcAnsSave = vbYes Then
            ' Ftptransfer receives the local folder and the bare file name. On False the handler
            ' exits with the local file still in place and nothing registered.
            If Not Ftptransfer(gcLocalOutPutFolder, mfileNSDLDetails) Then
                Exit Sub
            Else
                ' The path is built as in GenerateFile, folder plus backslash plus name, so it
                ' deletes exactly the file that was written.
                Kill(gcLocalOutPutFolder & "\" & mfileNSDLDetails)
            End If
        End If


        If lcAnsSave = vbYes Then
            ' Parameter list for LD_ExecProcedure. Each entry joins name, type and direction with
            ' ¥, and input entries end with their value.
            Dim oFDLBJDData As New ArrayList
            With oFDLBJDData
                'type  I->Input O->Output , direction  C->Call P->Return
                .Add("oresult¥O¥C¥")
                .Add("icrecordno¥I¥C¥" & lcrecordno)
                .Add("icclientboid¥I¥C¥" & ctxtNsdlBoId.Text.Trim)
                .Add("icfilename¥I¥C¥" & mfileNSDLDetails)
                ' The directory sent is gcOutputfolder, not the local folder the file was written
                ' to.
                .Add("icfiledirectory¥I¥C¥" & gcOutputfolder)
            End With
            lcSQLRetVal = LD_ExecProcedure("ZENSATRO.sp_savensdlmultidp", oFDLBJDData, gcUserId, gcUserPass, gcDataString(0), 1)

            ' The first two characters of the result pick the branch, and the rest is shown to the
            ' user; for example, a result "99abc" displays "abc" and then reloads the record.
            If lcSQLRetVal.Substring(0, 2) <> "99" Then
                ' Any other prefix shows the message and keeps the form as it is, still in edit
                ' mode with the user's changes.
                XtraMessageBox.Show(lcSQLRetVal.Substring(2), "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
                Exit Sub
            Else
                XtraMessageBox.Show(lcSQLRetVal.Substring(2), "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
                ' Keeps the saved BO id so refreshForm reloads the same record.
                mcclientboid = ctxtNsdlBoId.Text.Trim
                refreshForm()

            End If

        ElseIf lcAnsSave = vbNo Then
            ' No: the generated file stays in the local output folder, nothing is registered, and
            ' the form remains in edit mode.
            Exit Sub
        ElseIf lcAnsSave = vbCancel Then
            ' Cancel discards the edits by reloading the record from the database; the generated
            ' file also remains in the local folder.
            refreshForm()
        End If
    End Sub


    ''' <summary>
    ''' Turns the on-screen record into one pipe-delimited line plus a trailer line, in a fixed
    ''' positional order; inserting or removing a segment shifts every later field.
    ''' </summary>
    Private Sub GenerateFile()

        Dim lcfile As String
        Dim objstreamwriter As StreamWriter = Nothing
        Try
            lcfile = ""
            ' ddMMyyHHmmss names the file by the current second. For 5 March 2015 14:07:09 the
            ' suffix is 050315140709.csv, and two saves within the same second produce the same
            ' name; the second overwrites the first because the writer does not append.
            ltmstring = Now.ToString("ddMMyyHHmmss") & ".csv"
            lcfile = "\MultiDPNsdl" & ltmstring
            ' Set before the writer opens; the Catch clears it again, so a failure anywhere in
            ' this method stops frmSave.
            mfileNSDLDetails = "MultiDPNsdl" & ltmstring
            ' lcfile begins with a backslash, so gcLocalOutPutFolder is joined without one.
            ' Encoding.Default writes in the system's ANSI code page.
            objstreamwriter = New StreamWriter(gcLocalOutPutFolder & lcfile, False, System.Text.Encoding.Default)

            ' Every field is followed by "|", so the line ends with a delimiter. Empty fields
            ' appear either as a bare "|" or as " |", a single space.
            lcgeneratefile = ""
            ' The first two fields come from form fields set by ShowNSDLRecordOnly, not from
            ' controls, so editing cannot change them.
            lcgeneratefile += lcvalue2 & "|"
            lcgeneratefile += lcrecordno & "|"
            lcgeneratefile += UsrNSDLDetails1.ctxtnsdlbranch.Text & "|"
            lcgeneratefile += UsrNSDLDetails1.ctxtnsdlboid.Text & "|"
            ' EditValue.ToString throws when a lookup has no value. The Catch then reports it and
            ' clears the file name, but the file was already created when the writer opened, so an
            ' empty file is left behind.
            lcgeneratefile += UsrNSDLDetails1.lensdlcategorytype.EditValue.ToString.Trim & "|"
            lcgeneratefile += UsrNSDLDetails1.lensdlcategorysubtype.EditValue.ToString.Trim & "|"

            lcgeneratefile += UsrNSDLDetails1.ctxtnsdlshortname.Text & "|"
            lcgeneratefile += UsrNSDLDetails1.lensdlcategory.EditValue.ToString.Trim & "|"
            lcgeneratefile += UsrNSDLDetails1.lensdloccupation.EditValue.ToString.Trim & "|"

            lcgeneratefile += UsrNSDLDetails1.ctxtnsdlprimaryname.Text & "|"

            ' An empty field sits between the primary name and the father/husband name.
            lcgeneratefile += "|"
            lcgeneratefile += UsrNSDLDetails1.ctxtnsdlfatherhusbandname.Text & "|"
            lcgeneratefile += UsrNSDLDetails1.ctxtnsdladdress1.Text & "|"
            lcgeneratefile += UsrNSDLDetails1.ctxtnsdladdress2.Text & "|"
            lcgeneratefile += UsrNSDLDetails1.ctxtnsdladdress3.Text & "|"
            lcgeneratefile += UsrNSDLDetails1.ctxtnsdlcity.Text & "|"
            lcgeneratefile += UsrNSDLDetails1.ctxtnsdlpin.Text & "|"
            lcgeneratefile += UsrNSDLDetails1.ctxtnsdltelephone.Text & "|"
            lcgeneratefile += UsrNSDLDetails1.ctxtnsdlfax.Text & "|"
            lcgeneratefile += UsrNSDLDetails1.ctxtnsdlshname.Text & "|"
            lcgeneratefile += UsrNSDLDetails1.ctxtnsdlshfatherhusband.Text & "|"
            lcgeneratefile += UsrNSDLDetails1.ctxtnsdlthname.Text & "|"
            lcgeneratefile += UsrNSDLDetails1.ctxtnsdlthfatherhusband.Text & "|"
            lcgeneratefile += UsrNSDLDetails1.ctxtnsdlbpid.Text & "|"
            ' Address preference flag kept from the loaded row rather than read from a control, so
            ' edits never reach this field.
            lcgeneratefile += lCADDPREFERENCEFLAG & "|"

            ' Account opening date as displayed text, in the dd/MM/yyy form ShowNSDLRecordOnly
            ' gave it on load.
            lcgeneratefile += UsrNSDLDetails1.ddpnsdlacopeningdt.Text & "|"


            lcgeneratefile += UsrNSDLDetails1.ctxtnsdlaltemailid.Text & "|"

            ' Checkbox flags are written as Y when Checked and N otherwise, so an Indeterminate
            ' box also becomes N.
            lcgeneratefile &= IIf(UsrNSDLDetails1.chknsdlEstatement.CheckState = CheckState.Checked, "Y", "N") + "|"

            lcgeneratefile += UsrNSDLDetails1.ctxtnsdlshpan.Text & "|"
            lcgeneratefile += UsrNSDLDetails1.ctxtnsdlthpan.Text & "|"

            ' Branches on the nominee name as currently shown. Both branches write the same eight
            ' fields, indicator, name, the ddpGenDOB date, three address lines, city and pin, so
            ' later positions do not shift.
            If UsrNSDLDetails1.ctxtnsdlnomineename.Text.Trim = "" Then
                ' For a row loaded with indicator 'G', the query leaves CNOMINEENAME as a space
                ' and Trim empties it, so this branch writes G followed by the guardian fields.
                lcgeneratefile += lcnomguarindicator & "|"

                lcgeneratefile += UsrNSDLDetails1.ctxtnsdlnmguardianname.Text & "|"
                lcgeneratefile += ddpGenDOB.Text & "|"
                lcgeneratefile += UsrNSDLDetails1.ctxtnsdlnmguardianaddress1.Text & "|"
                lcgeneratefile += UsrNSDLDetails1.ctxtnsdlnmguardianaddress2.Text & "|"
                lcgeneratefile += UsrNSDLDetails1.ctxtnsdlnmguardianaddress3.Text & "|"
                lcgeneratefile += UsrNSDLDetails1.ctxtnsdlnmguardiancity.Text & "|"
                lcgeneratefile += UsrNSDLDetails1.ctxtnsdlnmguardianpin.Text & "|"

            Else
                ' A nominee name typed in during editing forces a literal N here even when the
                ' loaded indicator was G.
                lcgeneratefile += "N" & "|"
                lcgeneratefile += UsrNSDLDetails1.ctxtnsdlnomineename.Text & "|"
                lcgeneratefile += ddpGenDOB.Text & "|"
                lcgeneratefile += UsrNSDLDetails1.ctxtnsdlnomineeaddress1.Text & "|"
                lcgeneratefile += UsrNSDLDetails1.ctxtnsdlnomineeaddress2.Text & "|"
                lcgeneratefile += UsrNSDLDetails1.ctxtnsdlnomineeaddress3.Text & "|"
                lcgeneratefile += UsrNSDLDetails1.ctxtnsdlnomineecity.Text & "|"
                lcgeneratefile += UsrNSDLDetails1.ctxtnsdlnomineepin.Text & "|"
            End If

            lcgeneratefile &= IIf(UsrNSDLDetails1.chknsdlinstructionflag.CheckState = CheckState.Checked, "Y", "N") + "|"

            lcgeneratefile += " |"
            lcgeneratefile += UsrNSDLDetails1.ctxtnsdlifsccode.Text & "|"

            lcgeneratefile &= IIf(UsrNSDLDetails1.chknsdlcommodityflag.CheckState = CheckState.Checked, "Y", "N") + "|"

            ' Writes the lookup's code, which load sets from NACCOUNTTYPE, not its displayed
            ' description.
            lcgeneratefile += UsrNSDLDetails1.lensdlbankactype.EditValue.ToString.Trim & "|"
            lcgeneratefile += UsrNSDLDetails1.ctxtnsdlbankname.Text & "|"

            lcgeneratefile += UsrNSDLDetails1.ctxtnsdlbankaddress1.Text & "|"
            lcgeneratefile += UsrNSDLDetails1.ctxtnsdlbankaddress2.Text & "|"
            lcgeneratefile += UsrNSDLDetails1.ctxtnsdlbankaddress3.Text & "|"
            lcgeneratefile += UsrNSDLDetails1.ctxtnsdlbankcity.Text & "|"
            lcgeneratefile += UsrNSDLDetails1.ctxtnsdlbankpin.Text & "|"
            lcgeneratefile += UsrNSDLDetails1.ctxtnsdlbankmicr.Text & "|"
            lcgeneratefile += UsrNSDLDetails1.ctxtnsdlrbirefno.Text & "|"
            lcgeneratefile += UsrNSDLDetails1.ddpnsdlrbiapprdt.Text & "|"
            lcgeneratefile += UsrNSDLDetails1.ctxtnsdlsebiregno.Text & "|"
            lcgeneratefile += UsrNSDLDetails1.ctxtnsdlitdeductionstatus.Text & "|"

            lcgeneratefile += " |"

            lcgeneratefile += UsrNSDLDetails1.ctxtnsdlchangereason.Text & "|"


            lcgeneratefile += UsrNSDLDetails1.ddpnsdlacopeningdt.Text & "|"


            lcgeneratefile += UsrNSDLDetails1.ddpnsdlshdob.Text & "|"

            lcgeneratefile += UsrNSDLDetails1.ctxtnsdlforeignaddress1.Text & "|"
            lcgeneratefile += UsrNSDLDetails1.ctxtnsdlforeignaddress2.Text & "|"
            lcgeneratefile += UsrNSDLDetails1.ctxtnsdlforeignaddress3.Text & "|"
            lcgeneratefile += UsrNSDLDetails1.ctxtnsdlforeigncity.Text & "|"
            lcgeneratefile += UsrNSDLDetails1.ctxtnsdlforeignpin.Text & "|"
            lcgeneratefile += UsrNSDLDetails1.ctxtnsdlforeignphone.Text & "|"
            lcgeneratefile += UsrNSDLDetails1.ctxtnsdlforeignfax.Text & "|"

            ' Minor flag from the checkbox; load checks this box only when CNOMINEEMINOR is Y.
            lcgeneratefile &= IIf(UsrNSDLDetails1.chknsdlnomineeminor.CheckState = CheckState.Checked, "Y", "N") + "|"


            lcgeneratefile += UsrNSDLDetails1.ddpnsdlnomineeDOB.Text & "|"

            ' The guardian block is written again here whichever nominee branch ran above. It
            ' carries the guardian that load filled in: the minor nominee's guardian when the
            ' minor flag was Y, otherwise the account guardian.
            lcgeneratefile += UsrNSDLDetails1.ctxtnsdlnmguardianname.Text & "|"
            lcgeneratefile += UsrNSDLDetails1.ctxtnsdlnmguardianaddress1.Text & "|"
            lcgeneratefile += UsrNSDLDetails1.ctxtnsdlnmguardianaddress2.Text & "|"
            lcgeneratefile += UsrNSDLDetails1.ctxtnsdlnmguardianaddress3.Text & "|"
            lcgeneratefile += UsrNSDLDetails1.ctxtnsdlnmguardiancity.Text & "|"
            lcgeneratefile += UsrNSDLDetails1.ctxtnsdlnmguardianpin.Text & "|"
            lcgeneratefile += UsrNSDLDetails1.ctxtnsdlbankacnumber.Text & "|"
            lcgeneratefile += UsrNSDLDetails1.ctxtnsdlemail.Text & "|"
            lcgeneratefile += UsrNSDLDetails1.ctxtnsdlmobile.Text & "|"
            lcgeneratefile &= IIf(UsrNSDLDetails1.chknsdlrecannlreport.CheckState = CheckState.Checked, "Y", "N") + "|"

            lcgeneratefile &= IIf(UsrNSDLDetails1.chknsdlsmsflag.CheckState = CheckState.Checked, "Y", "N") + "|"

            lcgeneratefile += " |"

            lcgeneratefile &= IIf(UsrNSDLDetails1.chknsdlauthoflag.CheckState = CheckState.Checked, "Y", "N") + "|"


            ' Y when the nominee name was blank at load time; it is not recomputed from the user's
            ' edits.
            lcgeneratefile += lcnonomineeflag & "|"

            lcgeneratefile += " |"

            lcgeneratefile += UsrNSDLDetails1.ctxtnsdlshemail.Text & "|"

            lcgeneratefile += UsrNSDLDetails1.ctxtnsdlshmobile.Text & "|"

            lcgeneratefile &= IIf(UsrNSDLDetails1.chknsdlshreceiveannualrpt.CheckState = CheckState.Checked, "Y", "N") + "|"

            lcgeneratefile &= IIf(UsrNSDLDetails1.chknsdlshsmsflag.CheckState = CheckState.Checked, "Y", "N") + "|"
            lcgeneratefile += "|"

            lcgeneratefile += UsrNSDLDetails1.ctxtnsdlshnoofauthsign.Text & "|"

            lcgeneratefile += " |"

            lcgeneratefile += UsrNSDLDetails1.ctxtnsdlthemail.Text & "|"
            lcgeneratefile += UsrNSDLDetails1.ctxtnsdlthmobile.Text & "|"
            lcgeneratefile &= IIf(UsrNSDLDetails1.Chknsdlthreceiveannualrpt.CheckState = CheckState.Checked, "Y", "N") + "|"

            lcgeneratefile &= IIf(UsrNSDLDetails1.chknsdlthsmsflag.CheckState = CheckState.Checked, "Y", "N") + "|"

            lcgeneratefile += "|"
            lcgeneratefile += UsrNSDLDetails1.ctxtnsdlthnoofauthsign.Text & "|"

            lcgeneratefile += "|"
            lcgeneratefile += "|"
            lcgeneratefile += "|"

            lcgeneratefile &= IIf(UsrNSDLDetails1.chknsdlemailfamflag.CheckState = CheckState.Checked, "Y", "N") + "|"


            lcgeneratefile &= IIf(UsrNSDLDetails1.chkNSDLMobFamFlag.CheckState = CheckState.Checked, "Y", "N") + "|"


            lcgeneratefile &= IIf(UsrNSDLDetails1.chknsdlshemailfamflag.CheckState = CheckState.Checked, "Y", "N") + "|"

            lcgeneratefile &= IIf(UsrNSDLDetails1.chknsdlshmobilefamflag.CheckState = CheckState.Checked, "Y", "N") + "|"

            lcgeneratefile &= IIf(UsrNSDLDetails1.chknsdlthmobilefamflag.CheckState = CheckState.Checked, "Y", "N") + "|"

            lcgeneratefile &= IIf(UsrNSDLDetails1.chknsdlthemailfamflag.CheckState = CheckState.Checked, "Y", "N") + "|"

            lcgeneratefile &= IIf(UsrNSDLDetails1.chknsdlsaral.CheckState = CheckState.Checked, "Y", "N") + "|"
            lcgeneratefile &= IIf(UsrNSDLDetails1.Chknsdlproofaddsub.CheckState = CheckState.Checked, "Y", "N") + "|"

            lcgeneratefile &= IIf(UsrNSDLDetails1.chknsdlposconf.CheckState = CheckState.Checked, "Y", "N") + "|"
            lcgeneratefile &= IIf(UsrNSDLDetails1.chknsdlregssflag.CheckState = CheckState.Checked, "Y", "N") + "|"
            lcgeneratefile &= IIf(UsrNSDLDetails1.chknsdlbsdaflag.CheckState = CheckState.Checked, "Y", "N") + "|"

            lcgeneratefile &= IIf(UsrNSDLDetails1.chknsdlautopledge.CheckState = CheckState.Checked, "Y", "N") + "|"

            lcgeneratefile += UsrNSDLDetails1.ddpnsdlthdob.Text & "|"
            ' Last field: the EditValue of LeNSDLModifyCloReas, loaded from NMODIFYCLOSUREREASON;
            ' like the other lookups, it throws if no value is set.
            lcgeneratefile += UsrNSDLDetails1.LeNSDLModifyCloReas.EditValue.ToString.Trim & "|"

            ' The record line is followed by a fixed trailer line of five pipes.
            objstreamwriter.WriteLine(lcgeneratefile)
            objstreamwriter.WriteLine("|||||")
            ' Closed here on success; the second Close in Finally then has no further effect.
            objstreamwriter.Close()

        Catch ex As Exception
            CatchOperations(ex, Me)
            ' Clearing the name is the failure signal frmSave checks right after this method
            ' returns.
            mfileNSDLDetails = ""
        Finally
            If objstreamwriter IsNot Nothing Then objstreamwriter.Close()
        End Try
    End Sub

    ''' <summary>
    ''' KeyPreview is set in Load, so Escape reaches this handler even when a child control has
    ''' focus. A Yes reloads the current record, discarding edits and leaving edit mode.
    ''' </summary>
    Private Sub frmShowMultiDPNSDL_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        Dim lcText As Object
        Dim lctxt As String = ""
        Dim oFTRNData As New DataTable
        Dim lcreply As String = ""

        Try
            lcText = Keys.ControlKey
            If e.KeyCode = Keys.Escape Then
                lcreply = XtraMessageBox.Show("Clear Form Details", "ZENSATRO - NSDL Details Modification", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
                If lcreply = vbYes Then
                    refreshForm()
                ElseIf lcreply = vbNo Then
                    Exit Sub
                End If
            End If
        Catch ex As Exception
            CatchOperations(ex)
        End Try


    End Sub

    ''' <summary>
    ''' Builds the toolbar, locks the controls and shows the first BO id from the full migration
    ''' list; Save starts disabled until Edit is chosen.
    ''' </summary>
    Private Sub frmShowMultiDPNSDL_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load


        'Handles Form Load Event and Generates the ToolBar and Loads the Multi DP Record

        Dim lcCacaderet As String

        ' With the system-menu close disabled and FormClosing cancelling closes, the toolbar Exit
        ' is the only way to close the form.
        moLdcommFunc.LD_DisableCloseButton(Me.Handle) 'to disable close in system menu
        lcCacaderet = ""
        Me.Top = 0
        Me.Left = 0

        Try


            ' Needed for the Escape handling in KeyDown.
            Me.KeyPreview = True

            brMainMenu.Images = imgBankMaster   'Paint the toolbar with images.
            Dim laTBTooltips As New ArrayList
            Dim lcClntCode As String = ""

            With laTBTooltips
                ' Text before the $ is the caption with its & access key; the number after it
                ' refers to an image in imgBankMaster. ItemClick and the enable loops go by the
                ' item names Browse, Edit, Save and Exit.
                .Add("&Browse$0") 'Reference to image
                .Add("&Edit$1")
                .Add("&Save$2")
                .Add("E&xit$3")
            End With

            moLDToolBar.LD_ToolBar(Me, brMainMenu, Bar3, laTBTooltips)

            moLdcommFunc.LD_EnableChange(Me, False)

            ' Every item except Save is enabled and gets its name as its hint; the name test is
            ' case-insensitive under Option Compare Text.
            For Each loitem In brMainMenu.Items
                If loitem.name = "Save" Then
                    loitem.enabled = False
                Else
                    loitem.enabled = True
                End If
                loitem.hint = loitem.name
            Next

            ' Loads every BO id into moDataTable. If the list comes back Nothing, the Rows check
            ' below throws into this Catch.
            FillDNFillDisplay()

            If moDataTable.Rows.Count > 0 Then
                ' Only the first row is shown. The list query has no ORDER BY, so which record
                ' appears first is up to the database.
                ShowNSDLRecordOnly(moDataTable.Rows(0).Item(0).ToString)
                UsrNSDLDetails1.tabpagensdl.SelectedTabPage = UsrNSDLDetails1.tabnsdlprimarydetails
            End If

            WaitForm.Instance("Loading...") = False
            SetWorkingSet()

        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub


    ''' <summary>
    ''' Loads one record by BO id. It pushes every column into the controls and into the form fields
    ''' GenerateFile reads, and returns without touching the controls when no row is found.
    ''' </summary>
    Private Sub ShowNSDLRecordOnly(ByVal lcboid As String)

        Dim k As Integer = 0
        Dim lcErrval, lcqueryselect1 As String
        lcqueryselect1 = ""
        lcErrval = ""
        Dim loldutil As New LDcommonFunctions
        Dim lctbltransactionrecord As New DataTable

        Try

            ' Set before the query runs, so mcclientboid holds the requested id even when nothing
            ' is found.
            mcclientboid = lcboid
        
            ' One Oracle query maps the numbered Cimp_Values columns to named aliases and fills
            ' unused aliases with ' ' or 0. It joins six lookup tables over the CMNSDLLINK
            ' database link; only the DP status and occupation joins are outer (+), so a row
            ' lacking a status, sub-status, category or bank account type match returns nothing.
            ' To_Number makes the query fail on non-numeric Cimp_Values9 or Cimp_Values43. Quotes
            ' in the BO id are doubled, so O'X becomes 'O''X'.
            lcqueryselect1 = "" & _
                "  SELECT 4 AS ""ACTYPE"", " & _
                "         tblnsdlmigration.Cimp_Values2 AS ""NRECORDNO"", " & _
                "         tblnsdlmigration.Cimp_Values1 AS ""CVALUE2"", " & _
                "         tblnsdlmigration.Cimp_Values4 AS ""CCLIENTBOID"", " & _
                " " & _
                "         tblnsdlmigration.Cimp_Values4 AS ""CDPINTERNALREFERENCENONO"", " & _
                "         tblnsdlmigration.Cimp_Values10 AS ""CCLIENTNAME"", " & _
                "         ' ' AS ""FORMSTATUS"", " & _
                "         ' ' AS ""CNSDLSIGNSCANNED"", " & _
                " " & _
                "         tblnsdlmigration.Cimp_Values19 AS ""CFAXNUMBER"", " & _
                " " & _
                "         tblnsdlmigration.Cimp_Values76 AS ""CMOBILENUMBER"", " & _
                " " & _
                "         tblnsdlmigration.Cimp_Values28 AS ""CPANNUMBER"", " & _
                " " & _
                "         tblnsdlmigration.Cimp_Values75 AS ""CEMAILADDRESS"", " & _
                "         ddateofbirth AS ""DDATEOFBIRTH"", " & _
                "         ' ' AS ""CCLIENTSTATE"", " & _
                "         ' ' AS ""CCLIENTCOUNTRY"", " & _
                "         CDPID AS ""CDPID"", " & _
                " " & _
                "         tblnsdlmigration.Cimp_Values8 AS ""NCUSTOMERCATEGORYCODE"", " & _
                " " & _
                "         tblnsdlmigration.Cimp_Values5 AS ""NCUSTOMERSTATUSCODE"", " & _
                " " & _
                "         tblnsdlmigration.cImp_Values6 AS ""NBOSUBSTATUS"", " & _
                " " & _
                "         tblnsdlmigration.Cimp_Values7 AS ""CSHORTNAME"", " & _
                " " & _
                "         tblnsdlmigration.Cimp_Values12 AS ""CFATHERHUSBANNDNAME"", " & _
                "         dopeningdate AS ""DACCOUNTOPENINGDATE"", " & _
                "         dclosingdate AS ""DACCOUNTCLOSINGDATE"", " & _
                "         tblnsdlmigration.Cimp_Values13 AS ""CADDRESSLINE1"", " & _
                "         tblnsdlmigration.Cimp_Values14 AS ""CADDRESSLINE2"", " & _
                "         tblnsdlmigration.Cimp_Values15 AS ""CADDRESSLINE3"", " & _
                "         tblnsdlmigration.Cimp_Values16 AS ""CADDRESSLINE4"", " & _
                "         tblnsdlmigration.Cimp_Values17 AS ""CPINCODE"", " & _
                "         tblnsdlmigration.Cimp_Values18 AS ""CTELEPHONE"", " & _
                "         tblnsdlmigration.Cimp_Values19 AS ""NSDL1FAXNUMBER"", " & _
                "         tblnsdlmigration.Cimp_Values76 AS ""NSDL1MOBILENUMBER"", " & _
                "         tblnsdlmigration.Cimp_Values75 AS ""NSDL1EMAILADDRESS"", " & _
                "         tblnsdlmigration.Cimp_Values9 AS ""NOCCUPATIONCODE"", " & _
                " " & _
                "          DPNSDL.TBLCUSTOMEROCCUPATIONLOOKUP.CCUSTOMEROCCUPATIONTYPE, " & _
                " " & _
                "         0 AS ""NSTATEMENTFREQUENCY"", " & _
                "         0 AS ""NBILLINGFREQUENCY"", " & _
                "         tblnsdlmigration.Cimp_Values3 AS ""CBRANCHCODE"", " & _
                "         ' ' AS ""CFAMILYCODE"", " & _
                "         tblnsdlmigration.Cimp_Values56 AS ""CCHANGEDREASON"", " & _
                "         ' ' AS ""NAUTHORISEDSIGN"", " & _
                "         tblnsdlmigration.Cimp_Values39 AS ""CSTANDINGINSTRUCTIONS"", " & _
                "         tblnsdlmigration.Cimp_Values24 AS ""CBPID"", " & _
                "         ' ' AS ""CGROUPCODE"", " & _
                "         tblnsdlmigration.Cimp_Values66 AS ""CMINORSTATUS"", " & _
                "         ' ' AS ""CPOAGIVEN"", " & _
                "         tblnsdlmigration.Cimp_Values78 AS ""CSMSFLAG"", " & _
                "         tblnsdlmigration.Cimp_Values80 AS ""CAUTHFLAG"", " & _
                "         tblnsdlmigration.Cimp_Values42 AS ""CCOMMODITYFLAG"", " & _
                "         tblnsdlmigration.Cbsda AS ""CBSDAFLAG"", " & _
                "         tblnsdlmigration.Crgess AS ""CREGSSFLAG"", " & _
                "         tblnsdlmigration.Cimp_Values50 AS ""CBANKMICRCODE"", " & _
                "         tblnsdlmigration.Cimp_Values41 AS ""CIFSCCODE"", " & _
                "         tblnsdlmigration.Cimp_Values27 AS ""CALTERNATEEMAILID"", " & _
                "         tblnsdlmigration.Cautopledgeindicator AS ""CAUTOPLEDGEINDICATOR"", " & _
                "         tblnsdlmigration.Cestatementflag AS ""CESTATEMENT"", " & _
                "         tblnsdlmigration.Cemailidfamilyflag AS ""CEMAILIDFAMILYFLAG"", " & _
                "         tblnsdlmigration.Cmobilenumberfamilyflag AS ""CMOBILENUMBERFAMILYFLAG"", " & _
                "         tblnsdlmigration.Csaral AS ""CSARAL"", " & _
                "         tblnsdlmigration.Cproofofaddresssubmitted AS ""CPROOFOFADDRESSSUBMITTED"", " & _
                "         tblnsdlmigration.Cpositiveconfirmation AS ""CPOSITIVECONFIRMATION"", " & _
                "         tblnsdlmigration.Cfirstholderreceiveannualrpt AS ""CRECEIVEANNUALREPORTS"", " & _
                " " & _
                "         ' ' AS ""NNAMECHANGEREASON"", " & _
                "         ' ' AS ""CFHNAMECHANGE"", " & _
                "         tblnsdlmigration.Cmodificationclosurereason AS ""NMODIFYCLOSUREREASON"", " & _
                "         tblnsdlmigration.Cimp_Values55 AS ""CNSDLCLSTATUS"", " & _
                "         TBLDPSTATUSLOOKUP.CDPSTATUSDESCRIPTION AS ""CNSDLSTATUSDESC"", " & _
                " " & _
                "         tblnsdlmigration.Cimp_Values44 AS ""CBANKNAME"", " & _
                "         tblnsdlmigration.Cimp_Values45 AS ""CBANKADDRESS1"", " & _
                "         tblnsdlmigration.Cimp_Values46 AS ""CBANKADDRESS2"", " & _
                "         tblnsdlmigration.Cimp_Values47 AS ""CBANKADDRESS3"", " & _
                "         tblnsdlmigration.Cimp_Values48 AS ""CBANKCITY"", " & _
                "         tblnsdlmigration.Cimp_Values49 AS ""CBANKPINCODE"", " & _
                "         tblnsdlmigration.Cimp_Values74 AS ""CACCOUNTNUMBER"", " & _
                "         tblnsdlmigration.Cimp_Values43 AS ""NACCOUNTTYPE"", " & _
                "         ' ' AS ""CMAPINID"", " & _
                " " & _
                "         tblnsdlmigration.Cimp_Values20 AS ""CSHFIRSTNAME"", " & _
                "         tblnsdlmigration.Cimp_Values29 AS ""CSHITPANNUMBER"", " & _
                "         tblnsdlmigration.Cimp_Values21 AS ""CSHFATHERNAME"", " & _
                "         ' ' AS ""CSHMAPINID"", " & _
                "         tblnsdlmigration.Cimp_Values84 AS ""CSHMOBILENUMBER"", " & _
                "         tblnsdlmigration.Cimp_Values86 AS ""CSHSMSFLAG"", " & _
                "         tblnsdlmigration.Cimp_Values83 AS ""CSHEMAILADDRESS"", " & _
                "         tblnsdlmigration.Cimp_Values88 AS ""CSHAUTHORISEDSGINS"", " & _
                " " & _
                "         tblnsdlmigration.Cimp_Values22 AS ""CTHFIRSTNAME"", " & _
                "         tblnsdlmigration.Cimp_Values30 AS ""CTHITPANNUMBER"", " & _
                "         tblnsdlmigration.Cimp_Values23 AS ""CTHFATHERNAME"", " & _
                "         ' ' AS ""CTHMAPINID"", " & _
                "         tblnsdlmigration.Cimp_Values91 AS ""CTHMOBILENUMBER"", " & _
                "         tblnsdlmigration.Cimp_Values93 AS ""CTHSMSFLAG"", " & _
                "         tblnsdlmigration.Cimp_Values90 AS ""CTHEMAILADDRESS"", " & _
                "         tblnsdlmigration.Cimp_Values95 AS ""CTHAUTHORISEDSGINS"", " & _
                " " & _
                " " & _
                "         ' ' AS ""CSHADDR1"", " & _
                "         ' ' AS ""CSHADDR2"", " & _
                "         ' ' AS ""CSHADDR3"", " & _
                "         ' ' AS ""CSHCITY"", " & _
                "         ' ' AS ""CSHPINCODE"", " & _
                "         tblnsdlmigration.ddobsecondholder AS ""CSHDOB"", " & _
                " " & _
                "         ' ' AS ""CTHADDR1"", " & _
                "         ' ' AS ""CTHADDR2"", " & _
                "         ' ' AS ""CTHADDR3"", " & _
                "         ' ' AS ""CTHCITY"", " & _
                "         ' ' AS ""CTHPINCODE"", " & _
                "         tblnsdlmigration.ddobthirdholder AS ""CTHDOB"", " & _
                " " & _
                "         tblnsdlmigration.Cimp_Values88 AS ""CSHAUTHFLAG"", " & _
                "         tblnsdlmigration.Cimp_Values95 AS ""CTHAUTHFLAG"", " & _
                "         tblnsdlmigration.csecondholderreceiveannualrpt AS ""CSHRECEIVEANNUALREPORTS"", " & _
                "         tblnsdlmigration.cthirdholderreceiveannualrpt AS ""CTHRECEIVEANNUALREPORTS"", " & _
                "         tblnsdlmigration.cshemailidfamilyflag AS ""CSHEMAILIDFAMILYFLAG"", " & _
                "         tblnsdlmigration.cshmobilenumberfamilyflag AS ""CSHMOBILENUMBERFAMILYFLAG"", " & _
                "         tblnsdlmigration.cthemailidfamilyflag AS ""CTHEMAILIDFAMILYFLAG"", " & _
                "         tblnsdlmigration.cthmobilenumberfamilyflag AS ""CTHMOBILENUMBERFAMILYFLAG"", " & _
                " " & _
                "         ' ' AS ""NSHNAMECHANGEREASON"", " & _
                "         ' ' AS ""NTHNAMECHANGEREASON"", " & _
                "         ' ' AS ""CSHNAMECHANGE"", " & _
                "         ' ' AS ""CTHNAMECHANGE"", " & _
                "         '' as ""DGUARDIANDOB"", " & _
                "         '' as ""DGUARDIANDOB"", " & _
                "         tblnsdlmigration.Cimp_Values31 AS ""CNOMGUARIND"", " & _
                "         decode(trim(cImp_Values31),'G',tblnsdlmigration.Cimp_Values32,' ') AS ""CGUARDIANNAME"", " & _
                "         decode(trim(cImp_Values31),'G',tblnsdlmigration.Cimp_Values34,' ') AS ""CGUARDIANADDRESS1"", " & _
                "         decode(trim(cImp_Values31),'G',tblnsdlmigration.Cimp_Values35,' ') AS ""CGUARDIANADDRESS2"", " & _
                "         decode(trim(cImp_Values31),'G',tblnsdlmigration.Cimp_Values36,' ') AS ""CGUARDIANADDRESS3"", " & _
                "         decode(trim(cImp_Values31),'G',tblnsdlmigration.Cimp_Values37,' ') AS ""CGUARDIANADDRESS4"", " & _
                "         decode(trim(cImp_Values31),'G',tblnsdlmigration.Cimp_Values38,' ') AS ""CGIARDIANPINCODE"", " & _
                " " & _
                "         tblnsdlmigration.Cimp_Values25 AS ""CADDPREFERENCEFLAG"", " & _
                " " & _
                "         tblnsdlmigration.Cimp_Values59 AS ""CFORCORRADDRESS1"", " & _
                "         tblnsdlmigration.Cimp_Values60 AS ""CFORCORRADDRESS2"", " & _
                "         tblnsdlmigration.Cimp_Values61 AS ""CFORCORRADDRESS3"", " & _
                "         tblnsdlmigration.Cimp_Values62 AS ""CFORCORRADDRESS4"", " & _
                "         tblnsdlmigration.Cimp_Values63 AS ""CFORCORRPINCODE"", " & _
                "         tblnsdlmigration.Cimp_Values64 AS ""CFORCORRPHONENO"", " & _
                "         tblnsdlmigration.Cimp_Values65 AS ""CFORCORRFAXNO"", " & _
                "         ' ' AS ""CFORCORRFLAG"", " & _
                " " & _
                "         tblnsdlmigration.Cimp_Values66 AS ""CNOMINEEMINOR"", " & _
                "         decode(trim(cImp_Values31),'N',dminnomdob,'')  AS ""DNOMINEEMINORDOB"", " & _
                "         decode(trim(cImp_Values31),'N',tblnsdlmigration.Cimp_Values32,' ') AS ""CNOMINEENAME"", " & _
                "         decode(trim(cImp_Values31),'N',tblnsdlmigration.Cimp_Values34,' ') AS ""CNOMINEEADDRESS1"", " & _
                "         decode(trim(cImp_Values31),'N',tblnsdlmigration.Cimp_Values35,' ') AS ""CNOMINEEADDRESS2"", " & _
                "         decode(trim(cImp_Values31),'N',tblnsdlmigration.Cimp_Values36,' ') AS ""CNOMINEEADDRESS3"", " & _
                "         decode(trim(cImp_Values31),'N',tblnsdlmigration.Cimp_Values37,' ') AS ""CNOMINEEADDRESS4"", " & _
                "         decode(trim(cImp_Values31),'N',tblnsdlmigration.Cimp_Values38,' ') AS ""CNOMINEEPINCODE"", " & _
                "        decode(trim(Cimp_Values66),'Y',tblnsdlmigration.Cimp_Values68,' ') AS ""CNOMGUARDIANNAME"", " & _
                "         decode(trim(Cimp_Values66),'Y',tblnsdlmigration.Cimp_Values69,' ') AS ""CNOMGUARDIANADDRESS1"", " & _
                "         decode(trim(Cimp_Values66),'Y',tblnsdlmigration.Cimp_Values70,' ') AS ""CNOMGUARDIANADDRESS2"", " & _
                "         decode(trim(Cimp_Values66),'Y',tblnsdlmigration.Cimp_Values71,' ') AS ""CNOMGUARDIANADDRESS3"", " & _
                "         decode(trim(Cimp_Values66),'Y',tblnsdlmigration.Cimp_Values72,' ') AS ""CNOMGUARDIANADDRESS4"", " & _
                "         decode(trim(Cimp_Values66),'Y',tblnsdlmigration.Cimp_Values73,' ') AS ""CNOMGIARDIANPINCODE"", " & _
                  "         cImp_Values51 AS ""CRBIREFERENCENO"", " & _
                "         drbidate as ""DRBIAPPROVALDATE"", " & _
                "         cImp_Values53 AS ""CSEBIREGISTRATIONNO"", " & _
                "          cImp_Values54 AS ""CTAXDEDUCTIONSTATUS"", " & _
                "         ' ' AS ""CSPEEDEPASSUSER"", " & _
                "         ' ' AS ""CSPEEDESCUSER"", " & _
                "         ' ' as ""DSPEEDEACTDATE"", " & _
                " " & _
                    "         ' ' AS ""COMITTRANSACTIONSTATEMENT"", " & _
                    "         ' ' AS ""COMITBILL"", " & _
                    "         ' ' AS ""COMITHOLDINGSTATEMENT"", " & _
                    "         ' ' AS ""CFINANCETRANSFER"", " & _
                    "         ' ' AS ""NRATEOFINTEREST"", " & _
                    "         ' ' AS ""NADVANCEAMOUNT"", " & _
                    "         ' ' AS ""CTRADINGID"", " & _
                    "         ' ' AS ""CFREEZEACCOUNT"", " & _
                    "         ' ' AS ""CFREEZEREMARKS"", " & _
                    "         ' ' AS ""NCOMMONCLIENTNUMBER"", " & _
                    "         ' ' AS ""NENTRYMETHOD"", " & _
                "         ' ' AS ""CMAKER"", " & _
                " " & _
                "DPNSDL.TBLCUSTOMERSTATUSLOOKUP.CCUSTOMERSTATUS, " & _
                "DPNSDL.TBLCUSTOMERSUBSTATUSLOOKUP.CCUSTOMERSTATUS AS CSUBSTATUS, " & _
                "DPNSDL.TBLCUSTOMERCATEGORYLOOKUP.CCUSTOMERCATEGORY, " & _
                "DPNSDL.TBLCUSTOMEROCCUPATIONLOOKUP.CCUSTOMEROCCUPATIONTYPE, " & _
                "' ' as CBILLINGDESCRIPTION, " & _
                "'' as CBRANCHCODE, " & _
                        "' ' as CBRANCHNAME, " & _
                "DPNSDL.TBLBANKACCOUNTTYPELOOKUP.CBANKACCOUNTTYPEDESC," & _
                "' ' as CSTATEMENTDESCRIPTION " & _
                    "    from tblnsdlmigration,DPNSDL.TBLDPSTATUSLOOKUP@CMNSDLLINK ," & _
                    "DPNSDL.TBLCUSTOMEROCCUPATIONLOOKUP@CMNSDLLINK,  " & _
                    "   DPNSDL.TBLCUSTOMERSTATUSLOOKUP@CMNSDLLINK," & _
                    "   DPNSDL.TBLCUSTOMERSUBSTATUSLOOKUP@CMNSDLLINK, DPNSDL.TBLCUSTOMERCATEGORYLOOKUP@CMNSDLLINK," & _
                    "   DPNSDL.TBLBANKACCOUNTTYPELOOKUP@CMNSDLLINK  " & _
                    "  where tblnsdlmigration.Cimp_Values55=DPNSDL.TBLDPSTATUSLOOKUP.CDPSTATUS (+) " & _
                    "    AND To_Number(tblnsdlmigration.Cimp_Values9) = DPNSDL.TBLCUSTOMEROCCUPATIONLOOKUP.NCUSTOMEROCCUPATION(+) " & _
                    "   AND tblnsdlmigration.Cimp_Values5 = DPNSDL.TBLCUSTOMERSTATUSLOOKUP.NCUSTOMERSTATUSCODE" & _
                    "  AND tblnsdlmigration.Cimp_Values5 = DPNSDL.TBLCUSTOMERSUBSTATUSLOOKUP.NCUSTOMERSTATUSCODE " & _
                    "   AND tblnsdlmigration.cImp_Values6 = DPNSDL.TBLCUSTOMERSUBSTATUSLOOKUP.NCUSTOMERSUBSTATUSCODE  " & _
                    "    AND tblnsdlmigration.Cimp_Values8 = DPNSDL.TBLCUSTOMERCATEGORYLOOKUP.NCUSTOMERCATEGORYCODE " & _
                    "   AND To_Number(tblnsdlmigration.cImp_Values43) =DPNSDL.TBLBANKACCOUNTTYPELOOKUP.NBANKACCOUNTTYPE" & _
                    "  and Cimp_Values4 = '" & Replace(lcboid, "'", "''") & "' "
          
            ' Any error text from LD_DataTable goes into lcErrval; the code below tests only the
            ' returned table, first for Nothing and then for rows.
            lctbltransactionrecord = LD_DataTable(lcqueryselect1, gcUserId, gcUserPass, gcDataString(0), lcErrval)

            With lctbltransactionrecord

                If Not lctbltransactionrecord Is Nothing Then

                    ' Zero rows exits without changes. After Browse the controls are already
                    ' cleared; after refreshForm they keep what was on screen, edits included.
                    If lctbltransactionrecord.Rows.Count > 0 Then



                        Try

                            ' Takes the requested id rather than a column from the row.
                            ctxtNsdlBoId.Text = lcboid
                            UsrNSDLDetails1.ctxtnsdlprimaryname.Text = .Rows(0).Item("CCLIENTNAME").ToString.Trim()
                            
                            ctxtClientName.Text = .Rows(0).Item("CCLIENTNAME").ToString.Trim()

                            UsrNSDLDetails1.ctxtnsdldprefno.Text = .Rows(0).Item("CDPINTERNALREFERENCENONO").ToString.Trim()
                            ' The internal reference column is Cimp_Values4, the same as the BO
                            ' id, so the client code equals the BO id; frmEdit checks this field
                            ' for emptiness.
                            ctxtclientcode.Text = .Rows(0).Item("CDPINTERNALREFERENCENONO").ToString.Trim()
                            ctxtPAN.Text = .Rows(0).Item("CPANNUMBER").ToString.Trim()
                            ' Kept in form fields for GenerateFile and the save procedure.
                            lcrecordno = .Rows(0).Item("NRECORDNO").ToString.Trim()
                            lcvalue2 = .Rows(0).Item("CVALUE2").ToString.Trim()

                            UsrNSDLDetails1.ctxtnsdldpid.Text = .Rows(0).Item("CDPID").ToString.Trim()
                            UsrNSDLDetails1.ctxtnsdlfatherhusbandname.Text = .Rows(0).Item("CFATHERHUSBANNDNAME").ToString.Trim()
                            UsrNSDLDetails1.ctxtnsdlpin.Text = .Rows(0).Item("CPINCODE").ToString.Trim()
                            UsrNSDLDetails1.ctxtnsdltelephone.Text = .Rows(0).Item("CTELEPHONE").ToString.Trim()
                            UsrNSDLDetails1.ctxtnsdlmobile.Text = .Rows(0).Item("NSDL1MOBILENUMBER").ToString.Trim()
                            UsrNSDLDetails1.ctxtnsdlemail.Text = .Rows(0).Item("NSDL1EMAILADDRESS").ToString.Trim()
                            UsrNSDLDetails1.ctxtnsdlfax.Text = .Rows(0).Item("NSDL1FAXNUMBER").ToString.Trim()
                            UsrNSDLDetails1.ctxtnsdlshortname.Text = .Rows(0).Item("CSHORTNAME").ToString.Trim()
                            UsrNSDLDetails1.ctxtnsdladdress1.Text = .Rows(0).Item("CADDRESSLINE1").ToString.Trim()
                            UsrNSDLDetails1.ctxtnsdladdress2.Text = .Rows(0).Item("CADDRESSLINE2").ToString.Trim()
                            UsrNSDLDetails1.ctxtnsdladdress3.Text = .Rows(0).Item("CADDRESSLINE3").ToString.Trim()
                            UsrNSDLDetails1.ctxtnsdlcity.Text = .Rows(0).Item("CADDRESSLINE4").ToString.Trim()
                            UsrNSDLDetails1.ctxtnsdlchangereason.Text = .Rows(0).Item("CCHANGEDREASON").ToString.Trim()
                            UsrNSDLDetails1.ctxtnsdlbpid.Text = .Rows(0).Item("CBPID").ToString.Trim()
                            UsrNSDLDetails1.ctxtnsdlmapinid.Text = .Rows(0).Item("CMAPINID").ToString.Trim()

                            UsrNSDLDetails1.ctxtnsdlshnoofauthsign.Text = .Rows(0).Item("NAUTHORISEDSIGN").ToString.Trim()

                            UsrNSDLDetails1.ctxtnsdlbankaddress2.Text = .Rows(0).Item("CBANKADDRESS2").ToString.Trim()
                            UsrNSDLDetails1.ctxtnsdlbankaddress3.Text = .Rows(0).Item("CBANKADDRESS3").ToString.Trim()
                            UsrNSDLDetails1.ctxtnsdlbankcity.Text = .Rows(0).Item("CBANKCITY").ToString.Trim()
                            UsrNSDLDetails1.ctxtnsdlbankpin.Text = .Rows(0).Item("CBANKPINCODE").ToString.Trim()
                            UsrNSDLDetails1.ctxtnsdlshname.Text = .Rows(0).Item("CSHFIRSTNAME").ToString.Trim()
                            UsrNSDLDetails1.ctxtnsdlifsccode.Text = .Rows(0).Item("CIFSCCODE").ToString.Trim()
                            UsrNSDLDetails1.ctxtnsdlshmapin.Text = .Rows(0).Item("CSHMAPINID").ToString.Trim()
                            UsrNSDLDetails1.ctxtnsdlshmobile.Text = .Rows(0).Item("CSHMOBILENUMBER").ToString.Trim()

                            UsrNSDLDetails1.ctxtnsdlshfatherhusband.Text = .Rows(0).Item("CSHFATHERNAME").ToString.Trim()
                            UsrNSDLDetails1.ctxtnsdlshpan.Text = .Rows(0).Item("CSHITPANNUMBER").ToString.Trim()
                            UsrNSDLDetails1.ctxtnsdlshnoofauthsign.Text = .Rows(0).Item("CSHAUTHORISEDSGINS").ToString.Trim()
                            ' Raw indicator from Cimp_Values31, written by GenerateFile when the
                            ' nominee name is blank.
                            lcnomguarindicator = .Rows(0).Item("CNOMGUARIND").ToString.Trim()
                            
                            UsrNSDLDetails1.ctxtnsdlthname.Text = .Rows(0).Item("CTHFIRSTNAME").ToString.Trim()
                            UsrNSDLDetails1.ctxtnsdlshemail.Text = .Rows(0).Item("CSHEMAILADDRESS").ToString.Trim()
                            UsrNSDLDetails1.ctxtnsdlthemail.Text = .Rows(0).Item("CTHMAPINID").ToString.Trim()
                            UsrNSDLDetails1.ctxtnsdlthmobile.Text = .Rows(0).Item("CTHMOBILENUMBER").ToString.Trim()
                            UsrNSDLDetails1.ctxtnsdlthfatherhusband.Text = .Rows(0).Item("CTHFATHERNAME").ToString.Trim()
                            
                            UsrNSDLDetails1.ctxtnsdlthpan.Text = .Rows(0).Item("CTHITPANNUMBER").ToString.Trim()

                            ' The nominee columns come from DECODE on the trimmed Cimp_Values31.
                            ' With 'N' they hold Cimp_Values32 to 38; otherwise they hold a single
                            ' space, which Trim turns into an empty string.
                            UsrNSDLDetails1.ctxtnsdlnomineename.Text = .Rows(0).Item("CNOMINEENAME").ToString.Trim()
                            UsrNSDLDetails1.ctxtnsdlnomineeaddress1.Text = .Rows(0).Item("CNOMINEEADDRESS1").ToString.Trim()
                            UsrNSDLDetails1.ctxtnsdlnomineeaddress2.Text = .Rows(0).Item("CNOMINEEADDRESS2").ToString.Trim()
                            UsrNSDLDetails1.ctxtnsdlnomineeaddress3.Text = .Rows(0).Item("CNOMINEEADDRESS3").ToString.Trim()
                            UsrNSDLDetails1.ctxtnsdlnomineecity.Text = .Rows(0).Item("CNOMINEEADDRESS4").ToString.Trim()
                            UsrNSDLDetails1.ctxtnsdlnomineepin.Text = .Rows(0).Item("CNOMINEEPINCODE").ToString.Trim()
                            ' DNOMINEEMINORDOB is dminnomdob only for indicator 'N'. For other
                            ' indicators the DECODE yields an empty string, which Oracle returns
                            ' as null, so the date box is cleared.
                            If IsDBNull(.Rows(0).Item("DNOMINEEMINORDOB")) Then
                                UsrNSDLDetails1.ddpnsdlnomineeDOB.Text = ""
                            Else
                                ' Format with dd/MM/yyy prints the full year, for example
                                ' 05/03/2015, and that text is converted back to a Date when
                                ' assigned to DateTime.
                                UsrNSDLDetails1.ddpnsdlnomineeDOB.DateTime = Format(.Rows(0).Item("DNOMINEEMINORDOB"), "dd/MM/yyy").ToString()
                            End If

                            ' Fixed at load time and written later by GenerateFile. It is Y
                            ' whenever the indicator was not 'N' or the nominee name column was
                            ' blank.
                            If UsrNSDLDetails1.ctxtnsdlnomineename.Text.Trim = "" Then
                                lcnonomineeflag = "Y"
                            Else
                                lcnonomineeflag = "N"
                            End If
                            ' Chooses which guardian fills the guardian controls. Y uses the minor
                            ' nominee's guardian, Cimp_Values68 to 73 via DECODE on Cimp_Values66;
                            ' anything else uses the account guardian from the 'G' DECODE. The
                            ' test is untrimmed but case-insensitive.
                            If .Rows(0).Item("CNOMINEEMINOR").ToString() = "Y" Then
                                UsrNSDLDetails1.chknsdlnomineeminor.CheckState = CheckState.Checked
                                UsrNSDLDetails1.ctxtnsdlnmguardianname.Text = .Rows(0).Item("CNOMGUARDIANNAME").ToString.Trim()
                                UsrNSDLDetails1.ctxtnsdlnmguardianaddress1.Text = .Rows(0).Item("CNOMGUARDIANADDRESS1").ToString.Trim()
                                UsrNSDLDetails1.ctxtnsdlnmguardianaddress2.Text = .Rows(0).Item("CNOMGUARDIANADDRESS2").ToString.Trim()
                                UsrNSDLDetails1.ctxtnsdlnmguardianaddress3.Text = .Rows(0).Item("CNOMGUARDIANADDRESS3").ToString.Trim()
                                UsrNSDLDetails1.ctxtnsdlnmguardiancity.Text = .Rows(0).Item("CNOMGUARDIANADDRESS4").ToString.Trim()
                                UsrNSDLDetails1.ctxtnsdlnmguardianpin.Text = .Rows(0).Item("CNOMGIARDIANPINCODE").ToString.Trim()
                            Else
                                UsrNSDLDetails1.chknsdlnomineeminor.CheckState = CheckState.Unchecked
                                UsrNSDLDetails1.ctxtnsdlnmguardianname.Text = .Rows(0).Item("CGUARDIANNAME").ToString.Trim()
                                UsrNSDLDetails1.ctxtnsdlnmguardianaddress1.Text = .Rows(0).Item("CGUARDIANADDRESS1").ToString.Trim()
                                UsrNSDLDetails1.ctxtnsdlnmguardianaddress2.Text = .Rows(0).Item("CGUARDIANADDRESS2").ToString.Trim()
                                UsrNSDLDetails1.ctxtnsdlnmguardianaddress3.Text = .Rows(0).Item("CGUARDIANADDRESS3").ToString.Trim()
                                UsrNSDLDetails1.ctxtnsdlnmguardiancity.Text = .Rows(0).Item("CGUARDIANADDRESS4").ToString.Trim()
                                UsrNSDLDetails1.ctxtnsdlnmguardianpin.Text = .Rows(0).Item("CGIARDIANPINCODE").ToString.Trim()
                            End If
                            ' Stored only for GenerateFile; no control shows this value.
                            lCADDPREFERENCEFLAG = .Rows(0).Item("CADDPREFERENCEFLAG").ToString.Trim()
                            UsrNSDLDetails1.ctxtnsdlforeignaddress1.Text = .Rows(0).Item("CFORCORRADDRESS1").ToString.Trim()
                            UsrNSDLDetails1.ctxtnsdlforeignaddress2.Text = .Rows(0).Item("CFORCORRADDRESS2").ToString.Trim()
                            UsrNSDLDetails1.ctxtnsdlforeignaddress3.Text = .Rows(0).Item("CFORCORRADDRESS3").ToString.Trim()
                            UsrNSDLDetails1.ctxtnsdlforeigncity.Text = .Rows(0).Item("CFORCORRADDRESS4").ToString.Trim()
                            UsrNSDLDetails1.ctxtnsdlforeignpin.Text = .Rows(0).Item("CFORCORRPINCODE").ToString.Trim()
                            UsrNSDLDetails1.ctxtnsdlforeignfax.Text = .Rows(0).Item("CFORCORRFAXNO").ToString.Trim()
                            UsrNSDLDetails1.ctxtnsdlforeignphone.Text = .Rows(0).Item("CFORCORRPHONENO").ToString.Trim()

                            UsrNSDLDetails1.ctxtnsdlgroupcode.Text = .Rows(0).Item("CGROUPCODE").ToString.Trim()

                            ' Description from the outer-joined DP status lookup; it is empty when
                            ' no lookup row matched.
                            UsrNSDLDetails1.ctxtnsdlotherdetstatus.Text = .Rows(0).Item("CNSDLSTATUSDESC").ToString.Trim()
                            UsrNSDLDetails1.ctxtnsdlrbirefno.Text = .Rows(0).Item("CRBIREFERENCENO").ToString.Trim()
                            UsrNSDLDetails1.ctxtnsdlthnoofauthsign.Text = .Rows(0).Item("CTHAUTHORISEDSGINS").ToString.Trim()
                            UsrNSDLDetails1.ctxtnsdlthemail.Text = .Rows(0).Item("CTHEMAILADDRESS").ToString.Trim()
                            UsrNSDLDetails1.ctxtnsdlitdeductionstatus.Text = .Rows(0).Item("CTAXDEDUCTIONSTATUS").ToString.Trim()
                            UsrNSDLDetails1.ctxtnsdlsebiregno.Text = .Rows(0).Item("CSEBIREGISTRATIONNO").ToString.Trim()
                            ' Not trimmed, so the query's ' ' placeholder stays as one space in
                            ' the box.
                            UsrNSDLDetails1.ntxtnsdladvanceamt.Text = .Rows(0).Item("NADVANCEAMOUNT").ToString
                            UsrNSDLDetails1.ntxtnsdlinterestrate.Text = .Rows(0).Item("NRATEOFINTEREST").ToString
                            ' ctxtnsdlboid supplies the fourth field of the generated file.
                            UsrNSDLDetails1.ctxtnsdlboid.Text = .Rows(0).Item("CCLIENTBOID").ToString.Trim()
                            UsrNSDLDetails1.ctxtnsdlbranch.Text = .Rows(0).Item("CBRANCHCODE").ToString.Trim()
                            UsrNSDLDetails1.ctxtnsdlfamily.Text = .Rows(0).Item("CFAMILYCODE").ToString.Trim()
                            UsrNSDLDetails1.ctxtnsdlshaddr1.Text = .Rows(0).Item("CSHADDR1").ToString.Trim()
                            UsrNSDLDetails1.ctxtnsdlshaddr2.Text = .Rows(0).Item("CSHADDR2").ToString.Trim()
                            UsrNSDLDetails1.ctxtnsdlshaddr3.Text = .Rows(0).Item("CSHADDR3").ToString.Trim()
                            UsrNSDLDetails1.ctxtnsdlshcity.Text = .Rows(0).Item("CSHCITY").ToString.Trim()
                            UsrNSDLDetails1.ctxtnsdlshpin.Text = .Rows(0).Item("CSHPINCODE").ToString.Trim()
                            UsrNSDLDetails1.ctxtnsdlthaddr1.Text = .Rows(0).Item("CTHADDR1").ToString.Trim()
                            UsrNSDLDetails1.ctxtnsdlthaddr2.Text = .Rows(0).Item("CTHADDR2").ToString.Trim()
                            UsrNSDLDetails1.ctxtnsdlthaddr3.Text = .Rows(0).Item("CTHADDR3").ToString.Trim()
                            UsrNSDLDetails1.ctxtnsdlthcity.Text = .Rows(0).Item("CTHCITY").ToString.Trim()
                            UsrNSDLDetails1.ctxtnsdlthpin.Text = .Rows(0).Item("CTHPINCODE").ToString.Trim()

                            UsrNSDLDetails1.lensdlbankactype.Text = .Rows(0).Item("CBANKACCOUNTTYPEDESC").ToString.Trim()
                            ' GenerateFile reads EditValue, so the code assigned here, not the
                            ' description, is what goes into the file.
                            UsrNSDLDetails1.lensdlbankactype.EditValue = .Rows(0).Item("NACCOUNTTYPE").ToString.Trim()
                            UsrNSDLDetails1.lensdlbillingfrequency.EditValue = .Rows(0).Item("NBILLINGFREQUENCY").ToString.Trim()
                            UsrNSDLDetails1.lensdlbillingfrequency.Text = .Rows(0).Item("CBILLINGDESCRIPTION").ToString.Trim()
                            UsrNSDLDetails1.lensdlcategory.EditValue = .Rows(0).Item("NCUSTOMERCATEGORYCODE").ToString.Trim()
                            UsrNSDLDetails1.lensdlcategory.Text = .Rows(0).Item("CCUSTOMERCATEGORY").ToString.Trim()

                            ' Status and sub-status codes supply the fifth and sixth fields of the
                            ' generated file.
                            UsrNSDLDetails1.lensdlcategorytype.EditValue = .Rows(0).Item("NCUSTOMERSTATUSCODE").ToString.Trim()
                            UsrNSDLDetails1.lensdlcategorytype.Text = .Rows(0).Item("CCUSTOMERSTATUS").ToString.Trim()
                            UsrNSDLDetails1.lensdlcategorysubtype.Text = .Rows(0).Item("CSUBSTATUS").ToString.Trim()
                            UsrNSDLDetails1.lensdlcategorysubtype.EditValue = .Rows(0).Item("NBOSUBSTATUS").ToString.Trim()

                            UsrNSDLDetails1.lensdlfintranftold.EditValue = .Rows(0).Item("CFINANCETRANSFER").ToString.Trim()
                            UsrNSDLDetails1.lensdlfintranftold.Text = .Rows(0).Item("CFINANCETRANSFER").ToString.Trim()

                            UsrNSDLDetails1.lensdloccupation.Text = .Rows(0).Item("CCUSTOMEROCCUPATIONTYPE").ToString.Trim()
                            ' The occupation code from Cimp_Values9, not the joined description,
                            ' is what GenerateFile writes.
                            UsrNSDLDetails1.lensdloccupation.EditValue = .Rows(0).Item("NOCCUPATIONCODE").ToString.Trim()

                            UsrNSDLDetails1.lensdlomitbill.Text = .Rows(0).Item("COMITBILL").ToString.Trim()
                            UsrNSDLDetails1.lensdlomitbill.EditValue = .Rows(0).Item("COMITBILL").ToString.Trim()
                            UsrNSDLDetails1.lensdlomitholdstmt.Text = .Rows(0).Item("COMITHOLDINGSTATEMENT").ToString.Trim()
                            UsrNSDLDetails1.lensdlomitholdstmt.EditValue = .Rows(0).Item("COMITHOLDINGSTATEMENT").ToString.Trim()
                            UsrNSDLDetails1.lensdlomittranstmt.Text = .Rows(0).Item("COMITTRANSACTIONSTATEMENT").ToString.Trim()
                            UsrNSDLDetails1.lensdlomittranstmt.EditValue = .Rows(0).Item("COMITTRANSACTIONSTATEMENT").ToString.Trim()

                            UsrNSDLDetails1.lensdlspeedesmartcarduser.Text = .Rows(0).Item("CSPEEDESCUSER").ToString.Trim()
                            UsrNSDLDetails1.lensdlspeedesmartcarduser.EditValue = .Rows(0).Item("CSPEEDESCUSER").ToString.Trim()
                            UsrNSDLDetails1.lensdlspeedeuserpsw.Text = .Rows(0).Item("CSPEEDEPASSUSER").ToString.Trim()
                            UsrNSDLDetails1.lensdlspeedeuserpsw.EditValue = .Rows(0).Item("CSPEEDEPASSUSER").ToString.Trim()

                            UsrNSDLDetails1.LeNSDLBONameChangeRea.Text = lctbltransactionrecord.Rows(0).Item("CFHNAMECHANGE").ToString.Trim()
                            UsrNSDLDetails1.LeNSDLBONameChangeRea.EditValue = lctbltransactionrecord.Rows(0).Item("NNAMECHANGEREASON").ToString.Trim()
                            UsrNSDLDetails1.LeNSDLShNameChRea.Text = .Rows(0).Item("CSHNAMECHANGE").ToString.Trim()
                            UsrNSDLDetails1.LeNSDLShNameChRea.EditValue = .Rows(0).Item("NSHNAMECHANGEREASON").ToString.Trim()
                            UsrNSDLDetails1.LeNSDLThNameChRea.Text = .Rows(0).Item("CTHNAMECHANGE").ToString.Trim()
                            UsrNSDLDetails1.LeNSDLThNameChRea.EditValue = .Rows(0).Item("NTHNAMECHANGEREASON").ToString.Trim()
                            ' Only EditValue is set; GenerateFile writes it as the last field of
                            ' the line.
                            UsrNSDLDetails1.LeNSDLModifyCloReas.EditValue = .Rows(0).Item("NMODIFYCLOSUREREASON").ToString.Trim()
                            ' CFORCORRFLAG is the constant ' ' in the query, so the trimmed value
                            ' is empty and the Foreign/Correspondence branch is the one taken.
                            If .Rows(0).Item("CFORCORRFLAG").ToString.Trim() = "N" Then
                                UsrNSDLDetails1.lensdlforeignpreference.EditValue = "Local"
                                UsrNSDLDetails1.lensdlforeignpreference.Text = "Local"
                            Else
                                UsrNSDLDetails1.lensdlforeignpreference.EditValue = "Foreign/Correspondence"
                                UsrNSDLDetails1.lensdlforeignpreference.Text = "Foreign/Correspondence"
                            End If


                            ' Null dates clear the text; other dates are shown as dd/MM/yyy text,
                            ' which GenerateFile later copies into the file.
                            If IsDBNull(.Rows(0).Item("DACCOUNTOPENINGDATE")) Then
                                UsrNSDLDetails1.ddpnsdlacopeningdt.Text = ""
                            Else
                                UsrNSDLDetails1.ddpnsdlacopeningdt.Text = Format(.Rows(0).Item("DACCOUNTOPENINGDATE"), "dd/MM/yyy").ToString()
                            End If
                            If IsDBNull(.Rows(0).Item("DACCOUNTCLOSINGDATE")) Then
                                UsrNSDLDetails1.ddpnsdlacclosingdt.Text = ""
                            Else
                                UsrNSDLDetails1.ddpnsdlacclosingdt.Text = Format(.Rows(0).Item("DACCOUNTCLOSINGDATE"), "dd/MM/yyy").ToString()
                            End If

                            ' DBNull.ToString is empty, so a null birth date takes this branch,
                            ' and the IIf below is reached only with a non-null value.
                            If lctbltransactionrecord.Rows(0).Item("DDATEOFBIRTH").ToString.Trim() = "" Then
                                ddpGenDOB.Text = ""
                            Else
                                ddpGenDOB.DateTime = IIf(IsDBNull(lctbltransactionrecord.Rows(0).Item("DDATEOFBIRTH")), "  /  /    ", lctbltransactionrecord.Rows(0).Item("DDATEOFBIRTH"))
                            End If
                            ' DGUARDIANDOB is selected as an empty string, which Oracle returns as
                            ' null, so this box is cleared on each load.
                            If IsDBNull(.Rows(0).Item("DGUARDIANDOB")) Then
                                UsrNSDLDetails1.ddpnsdlnmguardianDOB.Text = ""
                            Else
                                UsrNSDLDetails1.ddpnsdlnmguardianDOB.DateTime = Format(.Rows(0).Item("DGUARDIANDOB"), "dd/MM/yyy").ToString()
                            End If
                            If IsDBNull(.Rows(0).Item("DRBIAPPROVALDATE")) Then
                                UsrNSDLDetails1.ddpnsdlrbiapprdt.Text = ""
                            Else
                                UsrNSDLDetails1.ddpnsdlrbiapprdt.DateTime = Format(.Rows(0).Item("DRBIAPPROVALDATE"), "dd/MM/yyy").ToString()
                            End If


                            If IsDBNull(.Rows(0).Item("CSHDOB")) Then
                                UsrNSDLDetails1.ddpnsdlshdob.Text = ""
                            Else
                                UsrNSDLDetails1.ddpnsdlshdob.DateTime = Format(.Rows(0).Item("CSHDOB"), "dd/MM/yyy").ToString()
                            End If
                            If IsDBNull(.Rows(0).Item("CTHDOB")) Then
                                UsrNSDLDetails1.ddpnsdlthdob.Text = ""
                            Else
                                UsrNSDLDetails1.ddpnsdlthdob.DateTime = Format(.Rows(0).Item("CTHDOB"), "dd/MM/yyy").ToString()
                            End If

                            ' Flag columns check a box only for Y; any other value, null included,
                            ' unchecks it.
                            If .Rows(0).Item("CSHSMSFLAG").ToString() = "Y" Then
                                UsrNSDLDetails1.chknsdlshsmsflag.CheckState = CheckState.Checked
                            Else
                                UsrNSDLDetails1.chknsdlshsmsflag.CheckState = CheckState.Unchecked
                            End If
                            If .Rows(0).Item("CTHSMSFLAG").ToString() = "Y" Then
                                UsrNSDLDetails1.chknsdlthsmsflag.CheckState = CheckState.Checked
                            Else
                                UsrNSDLDetails1.chknsdlthsmsflag.CheckState = CheckState.Unchecked
                            End If
                            ' CPOAGIVEN is the constant ' ' in the query, so this box ends up
                            ' unchecked after each load.
                            If .Rows(0).Item("CPOAGIVEN").ToString() = "Y" Then
                                UsrNSDLDetails1.chknsdlpoaflag.CheckState = CheckState.Checked
                            Else
                                UsrNSDLDetails1.chknsdlpoaflag.CheckState = CheckState.Unchecked
                            End If
                            If .Rows(0).Item("CSTANDINGINSTRUCTIONS").ToString() = "Y" Then
                                UsrNSDLDetails1.chknsdlinstructionflag.CheckState = CheckState.Checked
                            Else
                                UsrNSDLDetails1.chknsdlinstructionflag.CheckState = CheckState.Unchecked
                            End If
                            If .Rows(0).Item("CSMSFLAG").ToString() = "Y" Then
                                UsrNSDLDetails1.chknsdlsmsflag.CheckState = CheckState.Checked
                            Else
                                UsrNSDLDetails1.chknsdlsmsflag.CheckState = CheckState.Unchecked
                            End If
                            If .Rows(0).Item("CAUTHFLAG").ToString() = "Y" Then
                                UsrNSDLDetails1.chknsdlauthoflag.CheckState = CheckState.Checked
                            Else
                                UsrNSDLDetails1.chknsdlauthoflag.CheckState = CheckState.Unchecked
                            End If
                            If .Rows(0).Item("CCOMMODITYFLAG").ToString() = "Y" Then
                                UsrNSDLDetails1.chknsdlcommodityflag.CheckState = CheckState.Checked
                            Else
                                UsrNSDLDetails1.chknsdlcommodityflag.CheckState = CheckState.Unchecked
                            End If
                            If .Rows(0).Item("CSHAUTHFLAG").ToString() = "Y" Then
                                UsrNSDLDetails1.chkNsdlshAuthoflag.CheckState = CheckState.Checked
                            Else
                                UsrNSDLDetails1.chkNsdlshAuthoflag.CheckState = CheckState.Unchecked
                            End If
                            If .Rows(0).Item("CTHAUTHFLAG").ToString() = "Y" Then
                                UsrNSDLDetails1.chkNsdlthAuthoflag.CheckState = CheckState.Checked
                            Else
                                UsrNSDLDetails1.chkNsdlthAuthoflag.CheckState = CheckState.Unchecked
                            End If
                            If .Rows(0).Item("CBSDAFLAG").ToString() = "Y" Then
                                UsrNSDLDetails1.chknsdlbsdaflag.CheckState = CheckState.Checked
                            Else
                                UsrNSDLDetails1.chknsdlbsdaflag.CheckState = CheckState.Unchecked
                            End If
                            If .Rows(0).Item("CREGSSFLAG").ToString() = "Y" Then
                                UsrNSDLDetails1.chknsdlregssflag.CheckState = CheckState.Checked
                            Else
                                UsrNSDLDetails1.chknsdlregssflag.CheckState = CheckState.Unchecked
                            End If
                            UsrNSDLDetails1.ctxtnsdlaltemailid.Text = .Rows(0).Item("CALTERNATEEMAILID").ToString.Trim()

                            ' IIf returns Object, so CInt turns the chosen CheckState back into a
                            ' number before the assignment.
                            UsrNSDLDetails1.chknsdlautopledge.CheckState = CInt(IIf(.Rows(0).Item("CAUTOPLEDGEINDICATOR").ToString() = "Y", CheckState.Checked, CheckState.Unchecked))

                            UsrNSDLDetails1.chknsdlEstatement.CheckState = CInt(IIf(.Rows(0).Item("CESTATEMENT").ToString() = "Y", CheckState.Checked, CheckState.Unchecked))

                            UsrNSDLDetails1.chknsdlrecannlreport.CheckState = CInt(IIf(.Rows(0).Item("CRECEIVEANNUALREPORTS").ToString() = "Y", CheckState.Checked, CheckState.Unchecked))

                            UsrNSDLDetails1.chknsdlemailfamflag.CheckState = CInt(IIf(.Rows(0).Item("CEMAILIDFAMILYFLAG").ToString() = "Y", CheckState.Checked, CheckState.Unchecked))

                            UsrNSDLDetails1.chkNSDLMobFamFlag.CheckState = CInt(IIf(.Rows(0).Item("CMOBILENUMBERFAMILYFLAG").ToString() = "Y", CheckState.Checked, CheckState.Unchecked))

                            UsrNSDLDetails1.chknsdlsaral.CheckState = CInt(IIf(.Rows(0).Item("CSARAL").ToString() = "Y", CheckState.Checked, CheckState.Unchecked))

                            UsrNSDLDetails1.Chknsdlproofaddsub.CheckState = CInt(IIf(.Rows(0).Item("CPROOFOFADDRESSSUBMITTED").ToString() = "Y", CheckState.Checked, CheckState.Unchecked))

                            UsrNSDLDetails1.chknsdlposconf.CheckState = CInt(IIf(.Rows(0).Item("CPOSITIVECONFIRMATION").ToString() = "Y", CheckState.Checked, CheckState.Unchecked))

                            UsrNSDLDetails1.chknsdlshreceiveannualrpt.CheckState = CInt(IIf(.Rows(0).Item("CSHRECEIVEANNUALREPORTS").ToString() = "Y", CheckState.Checked, CheckState.Unchecked))

                            UsrNSDLDetails1.Chknsdlthreceiveannualrpt.CheckState = CInt(IIf(.Rows(0).Item("CTHRECEIVEANNUALREPORTS").ToString() = "Y", CheckState.Checked, CheckState.Unchecked))

                            UsrNSDLDetails1.chknsdlshemailfamflag.CheckState = CInt(IIf(.Rows(0).Item("CSHEMAILIDFAMILYFLAG").ToString() = "Y", CheckState.Checked, CheckState.Unchecked))

                            UsrNSDLDetails1.chknsdlshmobilefamflag.CheckState = CInt(IIf(.Rows(0).Item("CSHMOBILENUMBERFAMILYFLAG").ToString() = "Y", CheckState.Checked, CheckState.Unchecked))

                            UsrNSDLDetails1.chknsdlthemailfamflag.CheckState = CInt(IIf(.Rows(0).Item("CTHEMAILIDFAMILYFLAG").ToString() = "Y", CheckState.Checked, CheckState.Unchecked))

                            UsrNSDLDetails1.chknsdlthmobilefamflag.CheckState = CInt(IIf(.Rows(0).Item("CTHMOBILENUMBERFAMILYFLAG").ToString() = "Y", CheckState.Checked, CheckState.Unchecked))

                            UsrNSDLDetails1.ctxtnsdlbankacnumber.Text = .Rows(0).Item("CACCOUNTNUMBER").ToString.Trim()
                            UsrNSDLDetails1.ctxtnsdlbankname.Text = .Rows(0).Item("CBANKNAME").ToString.Trim()
                            UsrNSDLDetails1.ctxtnsdlbankaddress1.Text = .Rows(0).Item("CBANKADDRESS1").ToString.Trim()

                            UsrNSDLDetails1.ctxtnsdlbankmicr.Text = .Rows(0).Item("CBANKMICRCODE").ToString.Trim()


                            lctbltransactionrecord = Nothing

                        Catch exp As Exception
                            ' An error while filling the controls is reported and stops the fill
                            ' part-way; controls set before the failure keep their new values.
                            CatchOperations(exp)
                            Exit Sub
                        End Try


                    Else
                        Exit Sub
                    End If
                End If
            End With

        Catch ex As Exception
            CatchOperations(ex)
        End Try


    End Sub

    ''' <summary>
    ''' Reloads every BO id into moDataTable. Load shows its first row, and refreshForm calls it
    ''' again after each reload.
    ''' </summary>
    Private Sub FillDNFillDisplay()
        Try
            ' Reset first so that a failed query leaves Nothing rather than the previous list.
            moDataTable = Nothing
            Dim lcErrval As String = ""
            Dim lcqrySelect As String = ""
            lcqrySelect += " select tblnsdlmigration.Cimp_Values4 from tblnsdlmigration "
            moDataTable = LD_DataTable(lcqrySelect, gcUserId, gcUserPass, gcDataString(0), lcErrval)

        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    '******************************************Constructor************************************
    Public Sub New()
        ' Creates the global goFrmClientMaster_New before the designer components are initialised.
        goFrmClientMaster_New = New FrmClientMaster_New
        InitializeComponent()
    End Sub

    '************************Toolbar implementation********************
    '************************************************************************************************
    '* Name        : brMainMenu_ItemClick                                                            *
    '* Type        : Sub                                                                            *
    '* Input       : Handles mainMenu Navigation                                                    *
    '* Output      : -----                                                                          *
    '* Date        : 11 May 2006                                                                     *
    '* Description : -----                                                                          *
    '************************************************************************************************

    Private Sub brMainMenu_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles brMainMenu.ItemClick


        'Performs the Menu Operations

        Try

            ' Dispatches by item name, case-insensitively under Option Compare Text; an item whose
            ' name is not listed here raises nothing.
            If e.Item.Name = "Browse" Then
                RaiseEvent frmBrowse()
            ElseIf e.Item.Name = "Edit" Then
                RaiseEvent frmEdit()
            ElseIf e.Item.Name = "Save" Then
                RaiseEvent frmSave()
            ElseIf e.Item.Name = "Exit" Then
                RaiseEvent frmExit()
            End If

        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub


    ''' <summary>
    ''' Leaves edit mode, reloads the current record from mcclientboid, then resets the toolbar and
    ''' reloads the id list. It runs after a registered save, on Cancel at the save prompt, and from
    ''' Escape.
    ''' </summary>
    Private Sub refreshForm()

        Dim loitem As Object
        Try

            mcUact = ""

            ' Controls are locked before reloading, so the repopulated values are read-only.
            moLdcommFunc.LD_EnableChange(Me, False)
            ' Reloads from mcclientboid, which a registered Save has just set to the saved BO id.
            ShowNSDLRecordOnly(mcclientboid)

            ' Restores the toolbar state left by Load, Save off and everything else on, which also
            ' re-enables the Exit item that frmEdit disabled.
            For Each loitem In brMainMenu.Items
                If loitem.name = "Save" Then
                    loitem.enabled = False
                Else
                    loitem.enabled = True
                End If
            Next

            ' Refreshes moDataTable only; the record on screen is not changed by this call.
            FillDNFillDisplay()
            
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
End Class
