' Runs the NACH registration entry screen. On load it fills the status choices by login type,
' builds the toolbar, shows the first client number stored in tblnachregentry, sets the editors
' read-only and disables Save. Toolbar clicks are routed by item name to the form's own events.
' The terminal field offers an F2 search, and on validation it fills the applicant and bank fields
' from the joined client tables. The until-cancel box and the instalment count keep the end date
' derived from the start date. Option Compare Text makes every string "=" here case-insensitive,
' including the type-name and toolbar-name tests.
Option Compare Text

Imports DevExpress.XtraEditors

Partial Public Class frmNachRegistrationEntry
    Inherits DevExpress.XtraEditors.XtraForm

#Region "LD_ReadOnly_new"
    ''' <summary>
    ''' Walks a control tree by late binding. Editors are matched by exact runtime type name and
    ''' have their Properties.ReadOnly set. Any other object is treated as a container, and each
    ''' child in its controls collection is visited recursively. A derived editor type not named
    ''' here is therefore treated as a container. Data objects are skipped with no action. An object
    ''' with no controls member throws, and the empty Catch stops only that branch.
    ''' </summary>
    Sub LD_ReadOnly_new(ByVal e As Object, ByVal p_ReadOnly As Boolean)
        Try
            If e.GetType.FullName = "DevExpress.XtraEditors.TextEdit" Then
                e.Properties.ReadOnly = p_ReadOnly
            ElseIf e.GetType.FullName = "DevExpress.XtraEditors.DateEdit" Then
                e.Properties.ReadOnly = p_ReadOnly
            ElseIf e.GetType.FullName = "DevExpress.XtraEditors.CheckEdit" Then
                e.Properties.ReadOnly = p_ReadOnly
            ElseIf e.GetType.FullName = "DevExpress.XtraEditors.ComboBoxEdit" Then
                e.Properties.ReadOnly = p_ReadOnly
            ElseIf e.GetType.FullName = "DevExpress.XtraEditors.LookUpEdit" Then
                e.Properties.ReadOnly = p_ReadOnly
            ElseIf e.GetType.FullName = "DevExpress.XtraEditors.ComboBoxEdit" Then
                e.Properties.ReadOnly = p_ReadOnly
            ElseIf TypeOf (e) Is System.Data.DataTable Or _
              TypeOf (e) Is DataSet Or _
              TypeOf (e) Is DataRow Then

            Else
                For Each ctrl In e.controls
                    LD_ReadOnly_new(ctrl, p_ReadOnly)
                Next
            End If
        Catch ex As Exception
        End Try
    End Sub
#End Region

#Region "Form Load"
    Private Sub frmNachRegistrationEntry_Load(ByVal sender As System.Object, _
                                              ByVal e As System.EventArgs) Handles MyBase.Load

        moLdcommFunc.LD_DisableCloseButton(Me.Handle)
        ' Places the form at the top-left corner of the area that contains it.
        Me.Top = 0
        Me.Left = 0

        ' Branch logins can pick only Active, while HO logins also get Verify and Reject. Any
        ' other login type leaves the status list empty.
        If generalmodule.gLoginType = generalmodule.LoginType.Branch Then

            Me.CboStatus.Properties.Items.Add("Active")

        End If
        If generalmodule.gLoginType = generalmodule.LoginType.HO Then

            Me.CboStatus.Properties.Items.Add("Active")
            Me.CboStatus.Properties.Items.Add("Verify")
            Me.CboStatus.Properties.Items.Add("Reject")

        End If

        Try
            Me.KeyPreview = True
            Dim lcMenuItem As System.Collections.ArrayList = New System.Collections.ArrayList
            Dim lcErrStr As String = ""
            With lcMenuItem
                ' Each entry is a caption, with "&" marking the access key, followed by "$" and a
                ' number that counts up from 0. The list is passed in this order to LD_ToolBar.
                .Add("&Add$0")
                .Add("&Edit$1")
                .Add("&Save$2")
                .Add("&Find$3")
                .Add("&Browse$4")
                .Add("E&xit$5")
            End With
            moLDToolBar.LD_ToolBar(Me, Me.brMainMenu, Me.Bar2, lcMenuItem)

            Dim lcSelectQuery As String
            lcSelectQuery = " "
            ' The query has no WHERE clause, and only the first row returned is used. If no rows
            ' come back, mncomclnumber keeps the value it already had.
            lcSelectQuery = lcSelectQuery & " SELECT NCOMMONCLIENTNUMBER from tblnachregentry "

            moDataTable = ModDataCall.LD_DataTable(lcSelectQuery, gcUserId, gcUserPass, generalmodule.gcDataString(0), lcErrStr)
            If moDataTable.Rows.Count > 0 Then
                mncomclnumber = moDataTable.Rows(0).Item("NCOMMONCLIENTNUMBER").ToString.Trim

                Call showClientDetails(mncomclnumber)
            End If
            Call showClientDetails(mncomclnumber)

            ' The whole form is made read-only first. The listed editors then get the lost-focus
            ' colouring, and the explicit ReadOnly lines below cover the same fields again.
            Call LD_ReadOnly_new(Me, True)
            Dim ldaccArr1() As Object = {Me.leFrequency, Me.ddpstartdate, _
                                   Me.dModdate, Me.ctxtNoOfinstallments, _
                                    Me.chkUntilcancel, _
                                   Me.leDebitType, _
                                   Me.CboStatus, Me.ctxtRemark}
            Call moLdcommFunc.LD_LostFocus_Color_New(ldaccArr1)

            Me.ctxtAmount.Properties.ReadOnly = True
            Me.leFrequency.Properties.ReadOnly = True
            Me.ddpstartdate.Properties.ReadOnly = True
            Me.dModdate.Properties.ReadOnly = True
            ' The modification date always starts as today, with no time part.
            Me.dModdate.DateTime = System.DateTime.Today
            ' This shows the current-culture short date, without any time part.
            Me.dModdate.Text = System.DateTime.Today.ToShortDateString

            Me.ctxtNoOfinstallments.Properties.ReadOnly = True
            Me.chkUntilcancel.Properties.ReadOnly = True
            Me.leDebitType.Properties.ReadOnly = True
            Me.CboStatus.Properties.ReadOnly = True
            Me.ctxtRemark.Properties.ReadOnly = True


            ' Save stays disabled until a mode is entered, and every other toolbar item is
            ' enabled. Each item's tooltip is set to its name.
            For Each mbutton In brMainMenu.Items
                If mbutton.name = "Save" Then
                    mbutton.enabled = False
                Else
                    mbutton.enabled = True
                End If
                mbutton.hint = mbutton.name
            Next

            ' The UMRN field is disabled on every load, whatever the login type.
            Me.ctxtUMRN.Enabled = False

            WaitForm.Instance.pPicCaption = "Loading..."

        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try

    End Sub
#End Region

#Region "Main Menu Click"

#Region "Declare Delegate"
    ''' <summary>
    ''' Parameterless delegate types, one for each toolbar action name.
    ''' </summary>
    Private Delegate Sub frmAddEventHandler()
    Private Delegate Sub frmEditEventHandler()
    Private Delegate Sub frmSaveEventHandler()
    Private Delegate Sub frmRefreshEventHandler()
    Private Delegate Sub frmExitEventHandler()
    Private Delegate Sub frmDeleteEventHandler()
    Private Delegate Sub frmBrowseEventHandler()
    Private Delegate Sub frmFindEventHandler()
#End Region

#Region "MainMenu Item click"

    ''' <summary>
    ''' Dispatches on the clicked item's name, compared without regard to case. A name matching no
    ''' branch, such as Refresh, does nothing. Exceptions raised by the event handlers are passed to
    ''' CatchOperations.
    ''' </summary>
    Private Sub brMainMenu_ItemClick(ByVal sender As System.Object, _
                                     ByVal e As DevExpress.XtraBars.ItemClickEventArgs) _
                                     Handles brMainMenu.ItemClick
        Try

            If e.Item.Name = "Add" Then
                RaiseEvent frmAdd()

            ElseIf e.Item.Name = "Edit" Then
                RaiseEvent frmEdit()

            ElseIf e.Item.Name = "Save" Then
                RaiseEvent frmSave()

            ElseIf e.Item.Name = "Exit" Then
                RaiseEvent frmExit()

            ElseIf e.Item.Name = "Delete" Then
                RaiseEvent frmDelete()

            ElseIf e.Item.Name = "Browse" Then
                RaiseEvent frmBrowse()
            ElseIf e.Item.Name = "Find" Then
                RaiseEvent frmFind()


            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try

    End Sub

#End Region

#End Region


    Private Sub ctxtUCC_KeyDown(sender As Object, e As KeyEventArgs) Handles ctxtUCC.KeyDown
        ' A search form is built on every key press and disposed in Finally, even when the key is
        ' not F2. Finally also runs after the Exit Sub taken on an empty result.
        Dim loSearch As New frmCommonSearch
        Dim lcSearchSQL As String
        Dim lsResultArr() As String

        Try
            If e.KeyCode = Keys.F2 Then

                Dim loCommonSearch As frmCommonSearch = loSearch
                lcSearchSQL = ""
                lcSearchSQL = ""
                ' The search lists terminal id and client name for clients with status 'T'. The
                ' six tables are joined on client number, the bank code, name, account and MICR
                ' fields, and firm number. A client with no matching bank or cheque-print row
                ' therefore does not appear.
                lcSearchSQL += " select TBLLDCLDETAILS.cterminalid as ""Terminal ID"",tblclmast.cclientname as ""Client Name"""
                lcSearchSQL += " from tblclmast,tblcldetails,TBLLDCLDETAILS,TBLLDCLCHQPRDET,tblldcldpbank,tblldclbankdetails"
                lcSearchSQL += " where tblclmast.ncommonclientnumber = tblcldetails.ncommonclientnumber"
                lcSearchSQL += " and tblclmast.ncommonclientnumber = TBLLDCLDETAILS.ncommonclientnumber"
                lcSearchSQL += " and tblclmast.ncommonclientnumber = TBLLDCLCHQPRDET.ncommonclientnumber"
                lcSearchSQL += " and tblclmast.ncommonclientnumber = tblldcldpbank.ncommonclientnumber"
                lcSearchSQL += " and tblldcldpbank.ncommonclientnumber =tblldclbankdetails.ncommonclientnumber"
                lcSearchSQL += " and tblldcldpbank.Cbankcode = tblldclbankdetails.cbankcode"
                lcSearchSQL += " and tblldcldpbank.cbankname = tblldclbankdetails.cbankname"
                lcSearchSQL += " and tblldcldpbank.Cbankaccountnumber = tblldclbankdetails.Cbankaccountnumber"
                lcSearchSQL += " and tblldcldpbank.Cbankmicrcode = tblldclbankdetails.Cbankmicrcode"
                lcSearchSQL += " and tblldcldpbank.Cfirmnumber = tblldclbankdetails.Cfirmnumber"
                lcSearchSQL += " and TBLLDCLDETAILS.Cfirmnumber = tblldcldpbank.Cfirmnumber"
                lcSearchSQL += " and tblclmast.cclientstatus = 'T'"
                ' For branch logins, the clause from Branchfilter is added to the query, narrowing
                ' it by TBLCLMAST.Ccommonbranchcode.
                If gLoginType = LoginType.Branch Then
                    lcSearchSQL += Branchfilter("TBLCLMAST.Ccommonbranchcode", "CCOMMONBRANCHCODE")
                End If

                With loCommonSearch
                    pHelpon = ""
                    .pcSearchFormCap = "Browse : Nach Registration Entry"
                    .StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
                    .SearchFiledsList = "Terminal Id§TBLLDCLDETAILS.cterminalid"
                    .SearchSQL = lcSearchSQL
                    .ShowDialog()
                    ' A blank ResultList ends the handler and leaves ctxtUCC unchanged.
                    If .ResultList.Trim = "" Then
                        Exit Sub
                    End If
                    ' The returned string is split on "¥", and the first field is put into the
                    ' terminal field.
                    lsResultArr = Split(loCommonSearch.pcSearchRetString, "¥")

                    ctxtUCC.Text = lsResultArr(0).ToString.Trim

                End With
            End If
        Catch ex As Exception
            CatchOperations(ex, Nothing)
        Finally
            loSearch.Dispose()
        End Try

    End Sub

    Private Sub ctxtUCC_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles ctxtUCC.Validating
        Dim lcWhereStr As String = ""
        Dim lcErrStr As String = ""



        ' This field is replaced by the result of LD_DataTable below.
        Dim loDt As New DataTable


        Try
            lcWhereStr = ""

            ' Uses the same joins as the F2 search, filtered to the typed terminal id. DECODE maps
            ' account type 1 to SB, 2 to CA and any other value to OTHER.
            lcWhereStr += " select tblclmast.cclientname , cmobilenumber , cemailaddress ,"
            lcWhereStr += " TBLLDCLCHQPRDET.CCHEQUEPRINTNAME ,tblldcldpbank.CBANKCODE,"
            lcWhereStr += " tblldcldpbank.CBANKNAME,"
            lcWhereStr += " tblldcldpbank.CBANKACCOUNTNUMBER,"
            lcWhereStr += " DECODE(tblldcldpbank.NBANKACCOUNTTYPE,1,'SB',2,'CA','OTHER') as NBANKACCOUNTTYPE,"
            lcWhereStr += " tblldcldpbank.CBANKMICRCODE,"
            lcWhereStr += " tblldclbankdetails.cifsccode,"
            lcWhereStr += " tblldclbankdetails.crtgsname,"
            lcWhereStr += " tblldcldpbank.CBANKBRANCHCODE,"
            lcWhereStr += " tblldcldpbank.Cbranchcode"

            lcWhereStr += " from tblclmast, tblcldetails, TBLLDCLDETAILS, TBLLDCLCHQPRDET, tblldcldpbank, tblldclbankdetails "
            lcWhereStr += " where tblclmast.ncommonclientnumber = tblcldetails.ncommonclientnumber"
            lcWhereStr += " and tblclmast.ncommonclientnumber = TBLLDCLDETAILS.ncommonclientnumber  "
            lcWhereStr += " and tblclmast.ncommonclientnumber = TBLLDCLCHQPRDET.ncommonclientnumber  "
            lcWhereStr += " and tblclmast.ncommonclientnumber = tblldcldpbank.ncommonclientnumber  "
            lcWhereStr += " and tblldcldpbank.ncommonclientnumber = tblldclbankdetails.ncommonclientnumber  "
            lcWhereStr += " and tblldcldpbank.Cbankcode = tblldclbankdetails.cbankcode  "
            lcWhereStr += " and tblldcldpbank.cbankname = tblldclbankdetails.cbankname  "
            lcWhereStr += " and tblldcldpbank.Cbankaccountnumber = tblldclbankdetails.Cbankaccountnumber  "
            lcWhereStr += " and tblldcldpbank.Cbankmicrcode = tblldclbankdetails.Cbankmicrcode"
            lcWhereStr += " and tblldcldpbank.Cfirmnumber = tblldclbankdetails.Cfirmnumber"
            lcWhereStr += " and TBLLDCLDETAILS.Cfirmnumber = tblldcldpbank.Cfirmnumber "

            ' Single quotes are doubled, so O'Neil becomes 'O''Neil' inside the literal.
            lcWhereStr += " and TBLLDCLDETAILS.cterminalid = '" & ctxtUCC.Text.Trim.Replace("'", "''") & "'"
            lcWhereStr += " and tblclmast.cclientstatus = 'T'"

            If gLoginType = LoginType.Branch Then
                lcWhereStr += Branchfilter("TBLCLMAST.Ccommonbranchcode", "CCOMMONBRANCHCODE")
            End If

            loDt = ModDataCall.LD_DataTable(lcWhereStr, gcUserId, gcUserPass, gcDataString(0), lcErrStr)

            ' Only the first matching row is used. With no match, every field keeps its previous
            ' value, and e.Cancel is never set, so focus still moves on.
            If loDt.Rows.Count > 0 Then

                Me.ctxtApplicantName.Text = loDt.Rows(0).Item("CCLIENTNAME").ToString()
                Me.ctxtClientName.Text = loDt.Rows(0).Item("CCLIENTNAME").ToString()
                Me.ctxtemailid.Text = loDt.Rows(0).Item("CEMAILADDRESS").ToString()
                Me.ctxtphoneno.Text = loDt.Rows(0).Item("CMOBILENUMBER").ToString()

                Me.ctxtbankacholdername.Text = loDt.Rows(0).Item("CCHEQUEPRINTNAME").ToString()
                Me.ctxtbankname.Text = loDt.Rows(0).Item("CBANKNAME").ToString()
                Me.ctxtbankacno.Text = loDt.Rows(0).Item("CBANKACCOUNTNUMBER").ToString()
                Me.leBankActype.Text = loDt.Rows(0).Item("NBANKACCOUNTTYPE").ToString()
                Me.ctxtMicrcode.Text = loDt.Rows(0).Item("CBANKMICRCODE").ToString()
                Me.ctxtIFSCcode.Text = loDt.Rows(0).Item("CIFSCCODE").ToString()
                Me.ctxtRTGSName.Text = loDt.Rows(0).Item("CRTGSNAME").ToString()

                ' The utility code, second reference and sponsor bank code are fixed literals. The
                ' first reference copies the terminal id.
                Me.ctxtUtilityCode.Text = "<NACH_UTILITY_CODE>"
                Me.ctxtrefno2.Text = "Product I"
                Me.ctxtrefno1.Text = ctxtUCC.Text
                Me.ctxtSponserBankCode.Text = "UTIB0000248"

            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    Private Sub ctxtemailid_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles ctxtemailid.Validating
        Dim lomoldata As LDcommonFunctions


        ' An empty email skips the check. On failure a message is shown and focus is requested
        ' back, while e.Cancel is left unchanged.
        If Me.ctxtemailid.Text <> "" Then
            lomoldata = New LDcommonFunctions
            If lomoldata.LD_EmailCheck(sender.Text, False) = False Then
                DevExpress.XtraEditors.XtraMessageBox.Show("Enter Correct Email-Id", "ZENSATRO -  Email validation", MessageBoxButtons.OK)
                Me.ctxtemailid.Focus()
                lomoldata = Nothing
            End If
        Else
        End If

    End Sub

    ''' <summary>
    ''' Keeps the end date in step with the until-cancel flag. When checked, the end date is a fixed
    ''' far-future date. When unchecked, it is recomputed from the instalment count.
    ''' </summary>
    Private Sub chkUntilcancel_CheckStateChanged(sender As Object, e As EventArgs) Handles chkUntilcancel.CheckStateChanged
        Try
            ' The literal is parsed under the current culture, which must be day-first. Otherwise
            ' it throws, and the Catch reports it; the instalment field is then not disabled.
            If Me.chkUntilcancel.Checked = True Then
                Me.ddpenddate.DateTime = Convert.ToDateTime("31/12/2099")
                Me.ctxtNoOfinstallments.Enabled = False
            Else
                If Not String.IsNullOrWhiteSpace(Me.ctxtNoOfinstallments.Text) Then
                    ' The end date is the start date plus N months. With 1 instalment, a start on
                    ' the 31st of January gives the last day of February. Non-numeric text throws
                    ' here and the Catch reports it.
                    Me.ddpenddate.DateTime = DateAdd(DateInterval.Month, Convert.ToDouble(Me.ctxtNoOfinstallments.Text), ddpstartdate.DateTime)
                End If
                ' The instalment field is re-enabled even when it is blank, so a count can be
                ' entered.
                Me.ctxtNoOfinstallments.Enabled = True
            End If

        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try

    End Sub

    Private Sub ctxtNoOfinstallments_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles ctxtNoOfinstallments.Validating
        ' The end date is recomputed only while until-cancel is off. For example, a start of 15
        ' March with 6 instalments gives 15 September. This handler has no Try, so non-numeric
        ' text raises its exception out of the handler.
        If Me.chkUntilcancel.CheckState = CheckState.Unchecked Then
            If Not String.IsNullOrWhiteSpace(Me.ctxtNoOfinstallments.Text) Then
                Me.ddpenddate.DateTime = DateAdd(DateInterval.Month, Convert.ToDouble(Me.ctxtNoOfinstallments.Text), ddpstartdate.DateTime)
            End If
        End If

        ' Only the exact text "0" is rejected, so "00" passes. The end date has already been set
        ' to the start date, and focus is requested back without setting e.Cancel.
        If Me.chkUntilcancel.Checked = False And Me.ctxtNoOfinstallments.Text = "0" Then
            DevExpress.XtraEditors.XtraMessageBox.Show("0 installments not allowed")
            Me.ctxtNoOfinstallments.Focus()
        End If
    End Sub

    Private Sub ctxtAmount_KeyPress(sender As Object, e As KeyPressEventArgs) Handles ctxtAmount.KeyPress
        Try
            Dim loCustomValRule As New clsValidate.CustomValidationRule
            Dim lnIsDate As Boolean
            ' The editor's Tag, with "|" appended, is passed as the rule text. A key the rule
            ' rejects has its KeyChar overwritten.
            lnIsDate = loCustomValRule.Validate(sender, e.KeyChar, sender.Properties.Tag & "|", " Validation", False)
            If lnIsDate = False Then
                e.KeyChar = ""
            End If

        Catch ex As Exception
            CatchOperations(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Handles LocationChanged with an empty body, so moving the form triggers no action.
    ''' </summary>
    Private Sub frmNachRegistrationEntry_LocationChanged(sender As Object, e As EventArgs) Handles Me.LocationChanged
    End Sub
End Class
