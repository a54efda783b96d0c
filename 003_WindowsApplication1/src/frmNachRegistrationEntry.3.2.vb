' Drives a NACH registration entry form: toolbar find, save and delete events, a confirmed
' stored-procedure call that writes the record, and loading a stored record back into the controls
' by common client number. Find picks a row through the common search dialog and hands its client
' number to showClientDetails. Save validates, checks the UCC code for duplicates in insert mode
' and for a qualifying client in the LD tables, then calls CallProcedure. Delete only sets mCucat
' to "D" before the same call. mCucat is sent as the procedure's action, and refreshForm and save
' reload from mncomclnumber. Option Compare Text makes every = and <> string test here ignore
' case, including the "I" mode test and the toolbar item names.
Option Compare Text

Imports DevExpress.XtraEditors

Partial Public Class frmNachRegistrationEntry
    Inherits DevExpress.XtraEditors.XtraForm

#Region "Find Event"
    ''' <summary>
    ''' Opens the common search dialog over tblnachregentry and loads the chosen registration;
    ''' closing the dialog with no selection leaves the form as it was.
    ''' </summary>
    Private Sub frmNachRegistrationEntry_frmFind() Handles Me.frmFind
        Dim lcQuery As String
        Dim lcCommSearch As New frmCommonSearch
        Dim lcErrormsg As String
        Dim lcResultArr() As String
        lcQuery = ""
        lcErrormsg = ""
        Try
            lcQuery = ""
            lcQuery = lcQuery + " select  NCOMMONCLIENTNUMBER as ""Commom Client No"", CUCCCODE as ""UCC Code"" , CCLIENTNAME as ""Client Name"" ,"
            lcQuery = lcQuery + " CBANKACHOLDERNAME ""Bank Ac Holdr Name"", CUMRN  as ""CUMRN"", CUTILITYCODE As ""Utility Code"" ,"
            lcQuery = lcQuery + " CSTATUS as ""Status"""
            lcQuery = lcQuery + " from tblnachregentry "
            With lcCommSearch
                pHelpon = ""
                .Text = "Find : Nach Registration Entry"
                .StartPosition = FormStartPosition.CenterParent
                ' Each searchable field is a display label and a qualified column joined by §, and
                ' fields are separated by ¥, giving three fields here: client number, UCC code and
                ' status.
                .SearchFiledsList = "Common Client No" & "§" & "tblnachregentry.NCOMMONCLIENTNUMBER" &
                                    "¥" & "UCC Code" & "§" & "tblnachregentry.CUCCCODE" & "¥" &
                                    "Status" & "§" & "tblnachregentry.CSTATUS"
                .SearchSQL = lcQuery
                .ctxtSreachText.Text.ToUpper()
                .ShowDialog()
                If .ResultList.Trim = "" Then Exit Sub
            End With
            ' NCOMMONCLIENTNUMBER is the first selected column, and the first ¥-separated field of
            ' the returned string is what gets loaded as the client number.
            lcResultArr = Split(lcCommSearch.pcSearchRetString, "¥")
            showClientDetails(lcResultArr(0).ToString)
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
#End Region
#Region "Delete Event"
    ''' <summary>
    ''' Deletes the shown registration by running the same procedure as save, with action "D" and
    ''' every field as it currently stands on screen.
    ''' </summary>
    Private Sub frmNachRegistrationEntry_frmDelete() Handles Me.frmDelete
        Dim lcReturnMsg As String
        Dim lcCommonBrowse As FrmCommonBrowse
        Try
            lcCommonBrowse = New FrmCommonBrowse
            ' mCucat is sent to the procedure as iuact, so it must be set before CallProcedure
            ' runs.
            mCucat = "D"
            lcReturnMsg = String.Empty
            ' A No or Cancel answer, or a result not starting with "99", ends here with nothing
            ' cleared.
            If CallProcedure(lcReturnMsg) = False Then Exit Sub
            ZensatroShowMessage(lcReturnMsg, Nothing, MessageBoxButtons.OK, MessageBoxIcon.Information, Me)
            moLdcommFunc.LD_ClearControls(Me)
            ' After clearing, both date boxes are set to today rather than left empty.
            ddpstartdate.DateTime = Now.Date
            ddpenddate.DateTime = Now.Date
            ' Only the item named "Delete" is disabled, matched without regard to case;
            ' refreshForm turns it back on.
            For Each oToolbarItem In brMainMenu.Items
                If oToolbarItem.name = "Delete" Then
                    oToolbarItem.enabled = False
                End If
            Next oToolbarItem
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
#End Region
#Region "Save Event"
    ''' <summary>
    ''' Each failed check shows a message and stops, so the procedure runs only after validation,
    ''' the duplicate test (insert mode only) and the LD lookup all pass.
    ''' </summary>
    Private Sub frmNachRegistrationEntry_frmSave() Handles Me.frmSave
        Dim lcReturnMsg As String
        Dim lcCondition As String
        Dim lcErrormsg As String
        Dim lcdtClientRec As DataTable
        Dim lcCommonBrowse As FrmCommonBrowse = New FrmCommonBrowse
        lcCondition = ""
        lcErrormsg = ""
        lcdtClientRec = New DataTable
        Try
            If ValidateOnSave() = False Then Exit Sub
            lcReturnMsg = String.Empty
            ' Only insert mode checks for a duplicate UCC code; other modes skip this query.
            If mCucat = "I" Then
                lcCondition = ""
                lcCondition = " select cucccode from tblnachregentry"
                ' Single quotes are doubled so a quote stays inside the SQL literal; for example
                ' O'X is searched as O''X.
                lcCondition = lcCondition + " where  tblnachregentry.cucccode  = '" & ctxtUCC.Text.Replace("'", "''") & "'"
                lcdtClientRec = GetDataTable(lcCondition)
                If lcdtClientRec.Rows.Count > 0 Then
                    Dim lcRegMasMsg As String = "UCC Code Already Exist in database."
                    DevExpress.XtraEditors.XtraMessageBox.Show(lcRegMasMsg)
                    Exit Sub
                End If
            End If
            ' Joins the client master with its detail, cheque print, DP bank and bank detail rows,
            ' matching the bank rows on bank code, name, account number, MICR code and firm. A
            ' client passes only if some joined row has the trimmed UCC code as terminal id and
            ' client status 'T'.
            lcCondition = ""
            lcCondition += " select tblclmast.cclientname , cmobilenumber , cemailaddress ,"
            lcCondition += " TBLLDCLCHQPRDET.CCHEQUEPRINTNAME ,tblldcldpbank.CBANKCODE,"
            lcCondition += " tblldcldpbank.CBANKNAME,"
            lcCondition += " tblldcldpbank.CBANKACCOUNTNUMBER,"
            ' Account type 1 maps to SB, 2 to CA, and any other value to OTHER.
            lcCondition += " DECODE(tblldcldpbank.NBANKACCOUNTTYPE,1,'SB',2,'CA','OTHER') as NBANKACCOUNTTYPE,"
            lcCondition += " tblldcldpbank.CBANKMICRCODE,"
            lcCondition += " tblldclbankdetails.cifsccode,"
            lcCondition += " tblldclbankdetails.crtgsname,"
            lcCondition += " tblldcldpbank.CBANKBRANCHCODE,"
            lcCondition += " tblldcldpbank.Cbranchcode"
            lcCondition += " from tblclmast, tblcldetails, TBLLDCLDETAILS, TBLLDCLCHQPRDET, tblldcldpbank, tblldclbankdetails "
            lcCondition += " where tblclmast.ncommonclientnumber = tblcldetails.ncommonclientnumber"
            lcCondition += " and tblclmast.ncommonclientnumber = TBLLDCLDETAILS.ncommonclientnumber  "
            lcCondition += " and tblclmast.ncommonclientnumber = TBLLDCLCHQPRDET.ncommonclientnumber  "
            lcCondition += " and tblclmast.ncommonclientnumber = tblldcldpbank.ncommonclientnumber  "
            lcCondition += " and tblldcldpbank.ncommonclientnumber = tblldclbankdetails.ncommonclientnumber  "
            lcCondition += " and tblldcldpbank.Cbankcode = tblldclbankdetails.cbankcode  "
            lcCondition += " and tblldcldpbank.cbankname = tblldclbankdetails.cbankname  "
            lcCondition += " and tblldcldpbank.Cbankaccountnumber = tblldclbankdetails.Cbankaccountnumber  "
            lcCondition += " and tblldcldpbank.Cbankmicrcode = tblldclbankdetails.Cbankmicrcode"
            lcCondition += " and tblldcldpbank.Cfirmnumber = tblldclbankdetails.Cfirmnumber"
            lcCondition += " and TBLLDCLDETAILS.Cfirmnumber = tblldcldpbank.Cfirmnumber "
            lcCondition += " and TBLLDCLDETAILS.cterminalid = '" & ctxtUCC.Text.Trim().Replace("'", "''") & "'"
            lcCondition += " and tblclmast.cclientstatus = 'T'"

            ' Branch logins append the condition that Branchfilter builds on
            ' TBLCLMAST.Ccommonbranchcode.
            If gLoginType = LoginType.Branch Then
                lcCondition += Branchfilter("TBLCLMAST.Ccommonbranchcode", "CCOMMONBRANCHCODE")
            End If
            lcdtClientRec = LD_DataTable(lcCondition, gcUserId, gcUserPass, gcDataString(0), lcErrormsg)
            ' A result not starting with "99" is a failed query, whose error LD_DataTable has shown.
            If Not lcErrormsg.StartsWith("99") Then Exit Sub
            ' No joined row means the UCC code has no qualifying client in LD, so focus returns to
            ' the UCC box for correction.
            If lcdtClientRec.Rows.Count = 0 Then
                Dim lcRegMasMsg As String = "UCC Code does not exist in LD"
                DevExpress.XtraEditors.XtraMessageBox.Show(lcRegMasMsg, "Invalid UCC Code")
                ctxtUCC.Focus()
                Exit Sub
            End If
            ' On success CallProcedure has already refreshed the form; after the message the form
            ' is cleared and reloaded from mncomclnumber once more.
            If CallProcedure(lcReturnMsg) = False Then Exit Sub
            ZensatroShowMessage(lcReturnMsg, Nothing, MessageBoxButtons.OK, MessageBoxIcon.Information, Me)
            moLdcommFunc.LD_ClearControls(Me)
            showClientDetails(mncomclnumber)
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
#End Region
    ''' <summary>
    ''' Returns the form to its browse state: clears the controls, applies LD_ReadOnly_new with
    ''' True, enables every toolbar item except Save, and reloads the registration for
    ''' mncomclnumber.
    ''' </summary>
    Private Sub refreshForm()
        Try
            moLdcommFunc.LD_ClearControls(Me)
            LD_ReadOnly_new(Me, True)
            ' Every item is set here, so this also undoes the Delete disabling done after a
            ' delete.
            For Each oToolbarItem In brMainMenu.Items
                If oToolbarItem.name = "Save" Then
                    oToolbarItem.enabled = (False)
                Else
                    oToolbarItem.enabled = (True)
                End If
            Next oToolbarItem
            ctxtUCC.Focus()
            showClientDetails(mncomclnumber)
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Asks for confirmation, then sends every field and mCucat to ZENSATRO.sp_cmnachregistration.
    ''' Returns True only on a "99" result and puts the message in lcReturnMsg.
    ''' </summary>
    Private Function CallProcedure(ByRef lcReturnMsg As String) As Boolean
        Dim lcMsgString As String
        Dim lcResultArr() As String
        Dim lcInsvalue As ArrayList
        Dim lcstring As Object
        ' Only Yes runs the procedure. No and Cancel reach End Function without a Return, so the
        ' function yields False and lcReturnMsg is left unchanged.
        lcMsgString = XtraMessageBox.Show("Do You Want To Save", "ZENSATRO - " & Text, MessageBoxButtons.YesNoCancel)
        Select Case lcMsgString
            Case vbYes
                WaitForm.Instance("Loading...", Me) = True
                ' lcInsvalue refers to this same list, so the entries added below are what
                ' LD_ExecProcedure receives.
                Dim arrPara As ArrayList = New ArrayList
                lcInsvalue = arrPara
                ' Each entry is a parameter name, a flag, C and the value, joined by ¥; oresult is
                ' flagged O and carries no value, while every other entry is flagged I.
                arrPara.Add("oresult¥O¥C¥")
                arrPara.Add("iuact¥I¥C¥" & mCucat)
                arrPara.Add("icucccode¥I¥C¥" & ctxtUCC.Text.Trim())
                arrPara.Add("icapplicantname¥I¥C¥" & ctxtApplicantName.Text.Trim())
                arrPara.Add("icclientname¥I¥C¥" & ctxtClientName.Text.Trim())
                arrPara.Add("icemailid¥I¥C¥" & ctxtemailid.Text.Trim())
                arrPara.Add("iccontactno¥I¥C¥" & ctxtphoneno.Text.Trim())
                arrPara.Add("icbankacholdername¥I¥C¥" & ctxtbankacholdername.Text.Trim())
                arrPara.Add("icbankname¥I¥C¥" & ctxtbankname.Text.Trim())
                arrPara.Add("icbankacno¥I¥C¥" & ctxtbankacno.Text.Trim())
                arrPara.Add("icbranchname¥I¥C¥" & ctxtbranchname.Text.Trim())
                ' A lookup EditValue of Nothing concatenates as an empty value. Because display
                ' and value member are the same column, the type text itself is sent, such as
                ' SB-NRE.
                arrPara.Add("icbankaccounttype¥I¥C¥" & leBankActype.EditValue)
                arrPara.Add("icbankmicrcode¥I¥C¥" & ctxtMicrcode.Text.Trim())
                arrPara.Add("icrtgsname¥I¥C¥" & ctxtRTGSName.Text.Trim())
                arrPara.Add("icumrn¥I¥C¥" & ctxtUMRN.Text.Trim())
                arrPara.Add("icutilitycode¥I¥C¥" & ctxtUtilityCode.Text.Trim())
                arrPara.Add("icsponserbankcode¥I¥C¥" & ctxtSponserBankCode.Text.Trim())
                arrPara.Add("inamount¥I¥C¥" & ctxtAmount.Text.Trim())
                ' This keeps at most the first ten characters of the displayed text. With a
                ' dd/MM/yyyy display format, a value that also shows a time keeps only the date
                ' part. Empty text is sent empty, and the procedure stores no date.
                arrPara.Add("idstartdate¥I¥C¥" & Microsoft.VisualBasic.Left(ddpstartdate.Text.ToString, 10))
                arrPara.Add("idenddate¥I¥C¥" & Microsoft.VisualBasic.Left(ddpenddate.Text.ToString, 10))
                arrPara.Add("icfrequency¥I¥C¥" & leFrequency.EditValue)
                arrPara.Add("icdebittype¥I¥C¥" & leDebitType.EditValue)
                arrPara.Add("icrefno1¥I¥C¥" & ctxtrefno1.Text)
                arrPara.Add("icrefno2¥I¥C¥" & ctxtrefno2.Text)
                ' The checkbox becomes "Y" or "N", the same codes showClientDetails reads back.
                arrPara.Add("icuntilcancel¥I¥C¥" & IIf(chkUntilcancel.Checked, "Y", "N"))
                arrPara.Add("icnoofinstallment¥I¥C¥" & ctxtNoOfinstallments.Text.Trim())
                arrPara.Add("icifsccode¥I¥C¥" & ctxtIFSCcode.Text.Trim())
                ' An empty status is sent as Active.
                arrPara.Add("icstatus¥I¥C¥" & IIf(CboStatus.Text.Trim() = "", "Active", CboStatus.Text.Trim()))
                arrPara.Add("icStatusRemark¥I¥C¥" & ctxtRemark.Text.Trim())
                lcstring = LD_ExecProcedure("ZENSATRO.sp_cmnachregistration", lcInsvalue, gcUserId, gcUserPass, gcDataString(0), 1)
                ' The result is "~"-separated; for example "99~Saved" counts as success, and its
                ' second field, "Saved", becomes the message.
                lcResultArr = Split(lcstring, "~")
                ' Any other prefix shows the whole returned string and reports failure, leaving
                ' the entered values on screen so they can be corrected.
                If lcstring.Substring(0, 2) <> "99" Then
                    ZensatroShowMessage(lcstring, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Information, Me)
                    Return False
                Else
                    ctxtUCC.Focus()
                    ' refreshForm runs before lcReturnMsg is set, so the reload is done before the
                    ' caller shows the message.
                    refreshForm()
                    lcReturnMsg = lcResultArr(1).Trim()
                    Return True
                End If
            Case vbNo
        End Select
    End Function
    ''' <summary>
    ''' Loads one registration row into the controls by common client number. The number goes into
    ''' the SQL unquoted, so it must be numeric text. If no row comes back, every control keeps its
    ''' current value.
    ''' </summary>
    Private Sub showClientDetails(ByVal lccommonnumber As String)
        Dim lcCondition As String
        Dim lcErrormsg As String
        lcCondition = ""
        lcErrormsg = ""
        Dim lcdtClientdets As DataTable = New DataTable
        Try
            lcCondition = ""
            lcCondition += " select CUCCCODE,CAPPLICANTNAME,CCLIENTNAME,CEMAILID,CCONTACTNO, "
            lcCondition += " CBANKACHOLDERNAME,CBANKNAME,CBANKACNO,CBRANCHNAME,CBANKACCOUNTTYPE, "
            lcCondition += " CBANKMICRCODE,CRTGSNAME,CUMRN,CUTILITYCODE,CSPONSERBANKCODE,NAMOUNT, "
            lcCondition += " DSTARTDATE,DENDDATE,CFREQUENCY,CDEBITTYPE,CREFNO1,CREFNO2,CUNTILCANCEL,CNOOFINSTALLMENT,CIFSCCODE,cStatus,cstatusremark,dactivationdate from tblnachregentry "
            lcCondition += " where NCOMMONCLIENTNUMBER = " & lccommonnumber & " "
            lcdtClientdets = LD_DataTable(lcCondition, gcUserId, gcUserPass, gcDataString(0), lcErrormsg)
            If lcdtClientdets.Rows.Count > 0 Then
                ctxtUCC.Text = lcdtClientdets.Rows(0)("CUCCCODE").ToString()
                ctxtApplicantName.Text = lcdtClientdets.Rows(0)("CAPPLICANTNAME").ToString()
                ctxtClientName.Text = lcdtClientdets.Rows(0)("CCLIENTNAME").ToString()
                ctxtemailid.Text = lcdtClientdets.Rows(0)("CEMAILID").ToString()
                ctxtphoneno.Text = lcdtClientdets.Rows(0)("CCONTACTNO").ToString()
                ctxtbankacholdername.Text = lcdtClientdets.Rows(0)("CBANKACHOLDERNAME").ToString()
                ctxtbankname.Text = lcdtClientdets.Rows(0)("CBANKNAME").ToString()
                ctxtbankacno.Text = lcdtClientdets.Rows(0)("CBANKACNO").ToString()
                ctxtbranchname.Text = lcdtClientdets.Rows(0)("CBRANCHNAME").ToString()
                ' The stored account type text becomes the lookup's EditValue directly, which
                ' selects the matching list entry because value and display are the same text.
                leBankActype.EditValue = lcdtClientdets.Rows(0)("CBANKACCOUNTTYPE").ToString()
                ctxtMicrcode.Text = lcdtClientdets.Rows(0)("CBANKMICRCODE").ToString()
                ctxtRTGSName.Text = lcdtClientdets.Rows(0)("CRTGSNAME").ToString()
                ctxtUMRN.Text = lcdtClientdets.Rows(0)("CUMRN").ToString()
                ctxtUtilityCode.Text = lcdtClientdets.Rows(0)("CUTILITYCODE").ToString()
                ctxtSponserBankCode.Text = lcdtClientdets.Rows(0)("CSPONSERBANKCODE").ToString()
                ctxtAmount.Text = lcdtClientdets.Rows(0)("NAMOUNT").ToString()
                ' A null start or end date clears the date box.
                If Not IsDBNull(lcdtClientdets.Rows(0)("DSTARTDATE")) Then ddpstartdate.DateTime = lcdtClientdets.Rows(0)("DSTARTDATE") Else ddpstartdate.EditValue = Nothing
                If Not IsDBNull(lcdtClientdets.Rows(0)("DENDDATE")) Then ddpenddate.DateTime = lcdtClientdets.Rows(0)("DENDDATE") Else ddpenddate.EditValue = Nothing
                ' Unlike its neighbours this value is not passed through ToString, so a null
                ' frequency is assigned as DBNull.
                leFrequency.EditValue = lcdtClientdets.Rows(0)("CFREQUENCY")
                leDebitType.EditValue = lcdtClientdets.Rows(0)("CDEBITTYPE").ToString()
                ctxtrefno1.Text = lcdtClientdets.Rows(0)("CREFNO1").ToString()
                ctxtrefno2.Text = lcdtClientdets.Rows(0)("CREFNO2").ToString()
                ' Only "Y" after trimming, in either case, ticks the box; null, "N" or anything
                ' else clears it.
                If lcdtClientdets.Rows(0)("CUNTILCANCEL").ToString.Trim() = "Y" Then
                    chkUntilcancel.Checked = True
                Else
                    chkUntilcancel.Checked = False
                End If
                ctxtNoOfinstallments.Text = lcdtClientdets.Rows(0)("CNOOFINSTALLMENT").ToString()
                ctxtIFSCcode.Text = lcdtClientdets.Rows(0)("CIFSCCODE").ToString()
                CboStatus.Text = lcdtClientdets.Rows(0)("CSTATUS").ToString()
                ctxtRemark.Text = lcdtClientdets.Rows(0)("CSTATUSREMARK").ToString()
                ' The activation date is shown as the first ten characters of its
                ' culture-formatted text, which is the date part under a dd/MM/yyyy format; a null
                ' date empties the box.
                If Not IsDBNull(lcdtClientdets.Rows(0)("DACTIVATIONDATE")) Then
                    dModdate.Text = lcdtClientdets.Rows(0)("DACTIVATIONDATE").ToString.Substring(0, 10).Trim()
                Else
                    dModdate.Text = ""
                End If
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Fills the account type lookup with a fixed list of single-row DUAL selects. The DataSource
    ''' check stops a repeated HandleCreated, which fires whenever the control's handle is
    ''' recreated, from adding a second column.
    ''' </summary>
    Private Sub leBankActype_HandleCreated(sender As Object, e As EventArgs) Handles leBankActype.HandleCreated
        Dim lcquery As String
        Dim lcerrormsg As String
        lcquery = ""
        lcerrormsg = ""
        Try
            If (leBankActype.Properties.DataSource Is Nothing) Then
                lcquery += " SELECT 'SB' AS CBANKACTYPE FROM DUAL UNION "
                lcquery += " SELECT 'CA' AS CBANKACTYPE FROM DUAL UNION "
                lcquery += " SELECT 'CC' AS CBANKACTYPE FROM DUAL UNION "
                lcquery += " SELECT 'SB-NRE' AS CBANKACTYPE FROM DUAL UNION "
                lcquery += " SELECT 'SB-NRO' AS CBANKACTYPE FROM DUAL UNION "
                lcquery += " SELECT 'OTHER' AS CBANKACTYPE FROM DUAL "
                ' Value and display member are the same column, so EditValue holds the type text
                ' itself, which CallProcedure sends and showClientDetails assigns back.
                leBankActype.Properties.DataSource = LD_DataTable(lcquery, gcUserId, gcUserPass, gcDataString(0), lcerrormsg).DefaultView
                With leBankActype.Properties
                    .Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("CBANKACTYPE", 10, "A/c Type"))
                    .DisplayMember = "CBANKACTYPE"
                    .ValueMember = "CBANKACTYPE"
                    .ShowPopupShadow = False
                    .SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                End With
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Same pattern for frequency; the chosen string is stored as CFREQUENCY and sent as
    ''' icfrequency.
    ''' </summary>
    Private Sub leFrequency_HandleCreated(sender As Object, e As EventArgs) Handles leFrequency.HandleCreated
        Dim lcquery As String
        Dim lcerrormsg As String
        lcquery = ""
        lcerrormsg = ""
        Try
            If (leFrequency.Properties.DataSource Is Nothing) Then
                lcquery += " SELECT 'Monthly' AS CFREQUENCY FROM DUAL UNION "
                lcquery += " SELECT 'Quarterly' AS CFREQUENCY FROM DUAL UNION "
                lcquery += " SELECT 'Half-Yearly' AS CFREQUENCY FROM DUAL UNION "
                lcquery += " SELECT 'Yearly' AS CFREQUENCY FROM DUAL UNION "
                lcquery += " SELECT 'As & when presented' AS CFREQUENCY FROM DUAL "
                leFrequency.Properties.DataSource = LD_DataTable(lcquery, gcUserId, gcUserPass, gcDataString(0), lcerrormsg).DefaultView
                With leFrequency.Properties
                    .Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("CFREQUENCY", 10, "Frequency"))
                    .DisplayMember = "CFREQUENCY"
                    .ValueMember = "CFREQUENCY"
                    .ShowPopupShadow = False
                    .SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                End With
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Same pattern for debit type with two fixed choices, sent as icdebittype.
    ''' </summary>
    Private Sub leDebitType_HandleCreated(sender As Object, e As EventArgs) Handles leDebitType.HandleCreated
        Dim lcquery As String
        Dim lcerrormsg As String
        lcquery = ""
        lcerrormsg = ""
        Try
            If (leDebitType.Properties.DataSource Is Nothing) Then
                lcquery += " SELECT 'Fixed Amount' AS CDEBITTYPE FROM DUAL UNION "
                lcquery += " SELECT 'Maximum Amount' AS CDEBITTYPE FROM DUAL "
                leDebitType.Properties.DataSource = LD_DataTable(lcquery, gcUserId, gcUserPass, gcDataString(0), lcerrormsg).DefaultView
                With leDebitType.Properties
                    .Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("CDEBITTYPE", 10, "Debit Type"))
                    .DisplayMember = "CDEBITTYPE"
                    .ValueMember = "CDEBITTYPE"
                    .ShowPopupShadow = False
                    .SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                End With
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Escape asks before clearing: Yes runs refreshForm, which also reloads mncomclnumber, and No
    ''' changes nothing. The form sees keys typed in child controls only if its KeyPreview is on.
    ''' </summary>
    Private Sub frmNachRegistrationEntry_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        Dim lcMsgString As String
        Try
            If e.KeyCode = Keys.Escape Then
                lcMsgString = XtraMessageBox.Show("Clear Form Details", "ZENSATRO -" & Text, MessageBoxButtons.YesNo, MessageBoxIcon.Question)
                If lcMsgString = vbYes Then
                    refreshForm()
                ElseIf lcMsgString = vbNo Then
                    Exit Sub
                End If
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
End Class
