' The form code runs the client-modification screen. frmAdvSubBrowse first calls frmclear, which
' drops every cached detail table and resets the current-client fields. It then shows a browse
' dialog whose query depends on gLoginType and mCucat, splits the "~"-separated result into
' showClientDetails, and sets the toolbar and read-only state for Branch or other logins.
' showcheckentrydetails fills the cheque-entry grid from mocheckdetailsdatatable and queries only
' when that cache is Nothing, so frmclear's reset is what makes it reload. frmSubExit asks for
' confirmation, re-enables the menu entries on frmMenu and closes. Option Compare Text makes the
' "=" string tests below case-insensitive.
Option Compare Text

Imports System.Data.OleDb
Imports CrystalDecisions.CrystalReports.Engine
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid
Imports DevExpress.Utils
Imports CCMService.Authentication
Imports System.Drawing.Imaging
Imports BarCodeScanner_Utility
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraRichEdit
Imports DevExpress.RichEdit.commands
Imports DevExpress.Images
Imports DevExpress.XtraScheduler
Imports DevExpress.XtraScheduler.Native
Imports System.Drawing.Printing
Imports CCMService.Common
Imports DevExpress.XtraEditors.Controls
Imports CCMService.Entity
Imports LdSchil
Imports CCMUpdate
Imports System.Linq

Partial Public Class frmClmastModification
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Nothing changes unless the user answers Yes. On Yes it sets the exit flags, turns the menu
    ''' items back on, releases the helper objects, and only then closes the form.
    ''' </summary>
    Private Sub frmSubExit()
        Dim ex As Exception

        Dim frmBanktrans As frmMenu
        Dim response As DialogResult

        Try

            response = XtraMessageBox.Show("Do You Want To Exit", "ZENSATRO -" + Me.Text, MessageBoxButtons.YesNo)
            If response = Windows.Forms.DialogResult.Yes Then


                ' Both flags are set before Me.Close, so any code that runs while the form is
                ' closing already sees them set.
                IsExiting = True


                mbFormClose = True

                ' frmMenu is the VB default form instance. The five items re-enabled here include
                ' mnuclmastmodification, the menu entry for this screen.
                frmBanktrans = frmMenu
                frmBanktrans.mnucompparameter.Enabled = True
                frmBanktrans.mnCompany.Enabled = True
                frmBanktrans.mnumandatory.Enabled = True
                frmBanktrans.mnuResetDisplay.Enabled = True
                frmBanktrans.mnuclmastmodification.Enabled = True
                frmBanktrans = Nothing

                ' These references are dropped after the menu is restored. Nothing later in this
                ' method uses them, because Me.Close is the last step.
                moLdcommFunc = Nothing
                moLDToolBar = Nothing
                moDataTable = Nothing

                Me.Close()


            End If
        Catch ex
            ' Any failure in the prompt, the menu updates or the close is passed to
            ' CatchOperations with this form, and the exception is not rethrown.
            CatchOperations(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Resets the screen for a new client. Setting the cached detail tables to Nothing makes
    ''' loaders such as showcheckentrydetails, which only query when their table is Nothing, fetch
    ''' fresh rows for the next client.
    ''' </summary>
    Private Sub frmclear()
        Dim Ctrl As Object
        Dim i As Integer

        Try
            moaddressconDataTable = Nothing
            modpdetailsdatatable = Nothing
            mobankdetailsdatatable = Nothing
            moproxydetailsdatatable = Nothing
            monomineedetailsdatatable = Nothing
            moOtherdetailsdatatable = Nothing
            moSegmentdetailsdatatable = Nothing
            momfSegmentdetailsdatatable = Nothing
            mocheckdetailsdatatable = Nothing
            mouserdefinedDataTable = Nothing
            mokradirectorsdatatable = Nothing

            ' The current-client state goes back to sentinels. Numeric ids become -1, text keys
            ' become "", and the account type becomes 0. Later SQL built from these values uses
            ' the sentinels if no client has been loaded since.
            CurrentFirmNumber = ""
            CurrentCommonClientNumber = -1
            CurrentTransNumber = -1
            CurrentClientCode = ""
            CurrentLdCodeNo = ""
            CurrentLdbackofficeNo = ""
            CurrentPCRRequestNo = ""
            CurrentStatus = ""
            CurrentBranchCode = ""
            CurrentAccountType = 0
            Currentusername = ""

            ctxtFormNumber.Text = ""
            ctxtClientName.Text = ""
            ctxtLdBackoffCode.Text = ""
            leactype.Text = ""
            leactype.EditValue = 0
            leoption.Text = ""
            leoption.EditValue = ""
            ctxtPcrNumber.Text = ""

            ' Removes every uploaded-document tab and clears the document captions, so no pages
            ' from the previous client remain.
            tabCtrlUploadDoc.TabPages.Clear()
            btnLoadDoc.Text = ""
            pcDocument.Text = ""

            grConClientList.DataSource = Nothing
            lblrejectremark.Visible = False
            ctxtRejectionRemark.Visible = False

            boolbendpdt = False

            ' A fresh usrDpDetails replaces the previous instance, and its grid is bound to an
            ' empty DataTable. The LD_EnableChange call below acts on this new object.
            lousrDpDetails = New usrDpDetails
            lousrDpDetails.grConDpDetails.DataSource = New DataTable

            ' Hides every main tab page, from index 0 to Count - 1. If there are no pages, the
            ' loop does not run. Pages are shown again later for the loaded client.
            For i = 0 To Me.tabpageMain.TabPages.Count - 1
                tabpageMain.TabPages.Item(i).PageVisible = False


            Next i
            ' Ctrl is typed as Object, so CheckState and enabled are reached by late binding. Only
            ' CheckEdit controls directly inside PanelControl2 are unchecked and disabled. Other
            ' control types keep their state.
            For Each Ctrl In PanelControl2.Controls
                If TypeOf Ctrl Is DevExpress.XtraEditors.CheckEdit Then
                    Ctrl.CheckState = CheckState.Unchecked
                    Ctrl.enabled = False
                End If
            Next


            leoption.Enabled = True
            ' Re-enables every detail user control. This undoes the LD_ReadOnly(True) calls that
            ' frmAdvSubBrowse makes for non-Branch logins.
            LD_EnableChange(lousrDpDetails, True)
            LD_EnableChange(lousrClientDetails, True)
            LD_EnableChange(lousraddressDetails, True)
            LD_EnableChange(loUsrcontactDetails, True)
            LD_EnableChange(lousrBankDetails, True)
            LD_EnableChange(lousrproxyDetails, True)
            LD_EnableChange(lousrsegmentdetails, True)
            LD_EnableChange(lousrNomineeDetails, True)
            LD_EnableChange(lousrOtherDetails, True)

            LD_EnableChange(lousrcheckentry, True)
            LD_EnableChange(lousruserdefined, True)
            LD_EnableChange(lousrOtherDetails2, True)

            ' The four grid views are made editable again, because being set read-only at the
            ' control level does not reset these grid option flags.
            lousrOtherDetails2.grvwkradirector.OptionsBehavior.ReadOnly = False
            lousrBankDetails.grvwldbankdetails.OptionsBehavior.ReadOnly = False
            lousrDpDetails.grVwdpdetails.OptionsBehavior.ReadOnly = False
            lousrcheckentry.grvwsslcheckentry.OptionsBehavior.ReadOnly = False

            ' For Branch logins, any existing controls in Panel2 are removed and panelBranchUpload
            ' is docked to fill it. The tab-based document control is hidden instead.
            If gLoginType = LoginType.Branch Then
                panelBranchUpload.Visible = True
                If SplitContainerControl1.Panel2.Controls.Count > 0 Then
                    SplitContainerControl1.Panel2.Controls.Clear()
                End If
                panelBranchUpload.Dock = DockStyle.Fill
                SplitContainerControl1.Panel2.Controls.Add(panelBranchUpload)
                tabCtrlUploadDoc.Visible = False


            End If
            ' Each of these entry flags is reset to "N" for the next client.
            lcodindietflag = "N"
            poachkentry = "N"
            proxychkentry = "N"
            Marginchkentry = "N"
            MarginMoneychkentry = "N"

            ' leoption ends up editable with an empty value, whatever the earlier steps left in
            ' it.
            leoption.ReadOnly = False
            leoption.Enabled = True
            leoption.EditValue = ""
            leoption.Text = ""

        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Clears the form, picks a browse query, and loads the chosen client. Branch with mCucat "I"
    ''' lists inward entries that have not yet been punched. mCucat "U" lists existing update
    ''' requests for Branch or HO. These two cases cannot both hold, so at most one dialog is shown.
    ''' If neither holds, no dialog appears, but the toolbar setup below still runs.
    ''' </summary>
    Private Sub frmAdvSubBrowse()
        Dim ActualQuery As String
        Dim frmBrowse As FrmCommonBrowse
        Dim tempString() As String
        Dim tempstring1() As String
        Dim item As Object
        Dim ex As Exception

        Try

            ActualQuery = ""
            frmBrowse = New FrmCommonBrowse
            frmclear()


            ' The test compares the enum's name as text, which Option Compare Text makes
            ' case-insensitive. Later the same check is also done directly against
            ' LoginType.Branch.
            If gLoginType.ToString.Trim = "Branch" Then
                If mCucat = "I" Then
                    ' Oracle (+) outer joins keep clients that have no LD, detail, CDSL, NSDL or
                    ' contact rows. Firm number, LD code and UCC code come from tblldcldetails
                    ' only for account types 1, 3 or 5, and otherwise fall back to ' '. The rows
                    ' are limited to client status 'T', account type 1, inward doctype '9' with a
                    ' non-blank mod type, inward status 'I', and serial numbers not yet present in
                    ' tblclupdate.
                    ActualQuery = "Select distinct " & _
                                            "        tblclmast.ncommonclientnumber as ""CommonClientNumber"", " & _
                                            "                                         case " & _
                                            "                                           when tblclmast.naccounttype = 1 or " & _
                                            "                                                tblclmast.naccounttype = 3 or " & _
                                            "                                                tblclmast.naccounttype = 5 then " & _
                                            "                                            tblldcldetails.cfirmnumber " & _
                                            "                                           else " & _
                                            "                                            ' ' " & _
                                            "                                         end as ""FirmNumber"", " & _
                                            " " & _
                                            "                 coalesce(decode(tblclmast.naccounttype, " & _
                                            "                                 1, " & _
                                            "                                 tblldcldetails.cowncode, " & _
                                            "                                 3, " & _
                                            "                                 tblldcldetails.cowncode, " & _
                                            "                                 5, " & _
                                            "                                 tblldcldetails.cowncode), " & _
                                            "                          ' ') as ""LD Code"", " & _
                                            " " & _
                                            "                 coalesce(decode(tblclmast.naccounttype, " & _
                                            "                                 1, " & _
                                            "                                 tblldcldetails.cterminalid, " & _
                                            "                                 3, " & _
                                            "                                 tblldcldetails.cterminalid, " & _
                                            "                                 5, " & _
                                            "                                 tblldcldetails.cterminalid), " & _
                                            "                          ' ') as ""UCC Code"", " & _
                                            "                 tblcldetails.cpannumber as ""Pan Number"", " & _
                                            "                 tblclmast.cClientcode as ""Client Code"", " & _
                                            "                 tblclmast.cClientname as ""Client Name"", tblclientinward.nserialno as ""Inward No"", tblclientinward.cmodtype as ""Request Type"", " & _
                                            "                   tblaccounttype.cAccountdesc as ""Account Type"" " & _
                                            "   from tblclmast,tblclientinward, " & _
                                            "        tblcldetails, " & _
                                            "        tblldcldetails, " & _
                                            "        tblaccounttype, " & _
                                            "        tblcdslcldetails, " & _
                                            "        tblnsdlcldetails, " & _
                                            "        tblldclcontactinfo" & _
                                            "  where tblclmast.ncommonclientnumber =" & _
                                            "        tblldcldetails.ncommonclientnumber(+) " & _
                                            " and tblclmast.cclientcode = tblclientinward.cclientcode" & _
                                            "    and tblclmast.ncommonclientnumber = tblcldetails.ncommonclientnumber(+)" & _
                                            "    and tblclmast.ncommonclientnumber =" & _
                                            "        tblcdslcldetails.ncommonclientnumber(+)" & _
                                            "    and tblclmast.ncommonclientnumber =" & _
                                            "        tblnsdlcldetails.ncommonclientnumber(+)" & _
                                            "    and tblclmast.ncommonclientnumber =" & _
                                            "        tblldclcontactinfo.ncommonclientnumber(+) " & _
                                            "    and tblclmast.cclientstatus = 'T' and tblclmast.naccounttype = 1  " & _
                                            " and tblclientinward.cdoctype ='9'  and trim(tblclientinward.cmodtype) <> ' ' " & _
                                            " and tblclientinward.cclientstatus = 'I' " & _
                                            " and  tblclientinward.nserialno not in (select distinct nserialno from tblclupdate where nserialno is  not null)  " & _
                                            "   and tblclmast.naccounttype = tblaccounttype.naccounttype "
                    ' The branch filter must be appended before the ORDER BY clause so that it
                    ' lands inside the WHERE conditions.
                    If gLoginType = LoginType.Branch Then ActualQuery += Branchfilter("TBLCLMAST.Ccommonbranchcode", "CCOMMONBRANCHCODE")
                    ActualQuery += "  order by tblclmast.ncommonclientnumber "


                    With frmBrowse
                        .pcBrowFormCap = "Browse : Client Details Modification Branch"

                        .pcBrowQuery = ActualQuery
                        .pcBrowseInputString = "CommonClientNumber,FirmNumber"
                        .mbmultivalue = True
                        .ShowDialog(Me)

                    End With


                    ' An empty return string means nothing was chosen. The method exits before the
                    ' controls are cleared, and the Finally block still disposes the dialog.
                    If frmBrowse.pcBrowRetString = "" Then
                        Exit Sub
                    End If
                    moLdcommFunc.LD_ClearControls(Me)


                    ' The selection comes back as fields separated by "~". This path passes a
                    ' literal "0" where the "U" path passes its first returned field, then fields
                    ' 0 and 1, and then fields 3 and 4.
                    tempString = Split(frmBrowse.pcBrowRetString, "~")
                    If tempString.Count > 0 Then

                        showClientDetails("0", tempString(0), tempString(1), tempString(3), tempString(4))


                    End If

                    ' Entries loaded from the inward list start with the option "Punch".
                    leoption.EditValue = "Punch"
                    leoption.Text = "Punch"
                End If
            End If

            If (gLoginType.ToString.Trim = "Branch" Or gLoginType.ToString.Trim = "HO") And (mCucat = "U") Then
                ' Lists update requests that have an inward serial number and whose status is not
                ' 'T' or 'X'. nreqtype values 1 to 39 are mapped to names, and any other value
                ' becomes 'Unknown'. CSTATUSFLAG is decoded to text. For example, a request with
                ' nreqtype 8 and flag 'B' shows as SegmentRequest with status "Verified At
                ' Branch". The branch name comes from a left join through a database link, so
                ' requests without a match still appear.
                ActualQuery = " select " & _
                                " cldetail.ntrannumber as ""TransNumber"" ," & _
                                        "        cldetail.ncommonclientnumber as ""CommonClientNumber"", " & _
                                        "       cldetail.cfirmnumber as ""FirmNumber"", " & _
                                        "       ldcldetails.cowncode as ""Ld Codeo"" , " & _
                                        "       ldcldetails.cterminalid as ""Ucc Code"" , " & _
                                        "       tblcldetails.cpannumber as ""Pan Number"" , " & _
                                        "       clupdate.cclientcode as ""Client Code"", " & _
                                        "        clmast.cclientname as ""Client Name"", " & _
                                        "       clupdate.cpcrrequestno as ""ModRequestNo"", " & _
                                        "       case cldetail.nreqtype " & _
                                        "         when 1 then " & _
                                        "          'BankRequest' " & _
                                        "         when 2 then " & _
                                        "          'DpRequest' " & _
                                        "         when 3 then " & _
                                        "          'AddressRequest' " & _
                                        "         when 4 then " & _
                                        "          'ContactRequest' " & _
                                        "         when 5 then " & _
                                        "          'PoaRequest' " & _
                                        "         when 6 then " & _
                                        "          'ThirdPartyRequest' " & _
                                        "         when 7 then " & _
                                        "          'TradeAcCloseDtRequest' " & _
                                        "         when 8 then " & _
                                        "          'SegmentRequest' " & _
                                        "         when 9 then " & _
                                        "          'ACDormantRequest' " & _
                                        "         when 10 then " & _
                                        "          'ExposureSchemeRequest' " & _
                                        "         when 11 then " & _
                                        "          'SMSRequest' " & _
                                        "         when 12 then " & _
                                        "          'NominationRequest' " & _
                                        "         when 13 then " & _
                                        "          'SignatureRequest' " & _
                                        "         when 14 then " & _
                                        "          'EContractRequest' " & _
                                        "         when 15 then " & _
                                        "          'NameRequest' " & _
                                        "         when 16 then " & _
                                        "          'OnlineDietRequest' " & _
                                        "         when 17 then " & _
                                        "          'PANRequest' " & _
                                        "         when 18 then " & _
                                        "          'DematAcClosureRequest' " & _
                                        "         when 19 then " & _
                                        "          'IdProofRequest' " & _
                                        "         when 20 then " & _
                                        "          'DPNominationRequest' " & _
                                         "        when 21 then " & _
                                         "         'AuthorisationRequest' " & _
                                         "       when 22 then " & _
                                         "        'AnnualincomeRequest' " & _
                                         "       when 23 then " & _
                                         "        'DelinkingRequest' " & _
                                         "       when 24 then  " & _
                                         "        'OtherDetailsRequest' " & _
                                         "       when 25 then  " & _
                                         "        'ProxyRequest' " & _
                                         "       when 26 then" & _
                                         " 'ClientDetailsRequest' " & _
                                         "       when 27 then  " & _
                                         "        'MarginTradingRequest' " & _
                                         "       when 28 then  " & _
                                         "        'SEBIRetainRequest' " & _
                                         "       when 29 then" & _
                                         " 'PromotionalSMSRequest' " & _
                                         "       when 30 then" & _
                                         " 'MobileTradingRequest' " & _
                                         "       when 31 then" & _
                                         " 'ODINDietRequest' " & _
                                        "       when 32 then" & _
                                         " 'SchemeCodeRequest' " & _
                                         "       when 33 then" & _
                                         " 'ChequeDetails' " & _
                                         "       when 34 then" & _
                                         " 'UserDefinedRequest' " & _
                                         "       when 35 then" & _
                                         " 'AdharUpdateRequest' " & _
                                         "       when 36 then 'CategoryChangeRequest' " & _
                                         "       when 37 then 'Partenet/CoparcenerRequest' " & _
                                         "       when 38 then" & _
                                         " 'InternetTradingRequest' " & _
                                       "       when 39 then" & _
                                         " 'LocationChangeRequest' " & _
                                         "       else " & _
                                         "          'Unknown' " & _
                                         "       end ""RequestType"", " & _
                                         "       clupdate.dtrandate as ""Trans Date"", " & _
                                         "       cldetail.cusername as ""UserName"", " & _
                                         "       decode(cldetail.CSTATUSFLAG, " & _
                                         "              'A', " & _
                                         "              'Punched', " & _
                                         "              'R', " & _
                                         "              'Rejected', " & _
                                         "              'S', " & _
                                         "              'Scan Verified', " & _
                                         "              'D', " & _
                                         "              'Dispatch', " & _
                                         "              'U', " & _
                                         "              'Received', " & _
                                         "              'V', " & _
                                         "              'Verified At H.O.', " & _
                                         "              'E', " & _
                                         "              'Physical Doc Rejected', " & _
                                         "              'T', " & _
                                         "              'Updated in LD/DP', " & _
                                         "              'C', " & _
                                         "              'Call Confirm',  'B', 'Verified At Branch' ,  " & _
                                         "              'F' , " & _
                                         "              'Call Reject','X','Discard'," & _
                                         "             'UnKnown') as ""Status"", " & _
                                         "       cldetail.cbranchcode as ""BranchCode"", " & _
                                         "       ldbranch.branchname as ""BranchName"" , clupdate.nserialno as ""InwardNo"" " & _
                                         "  from tblclupdaterequest cldetail " & _
                                         "  inner join tblclupdate clupdate on cldetail.ntrannumber = clupdate.ntrannumber " & _
                                         "  inner join tblclrequestdesc on cldetail.nreqtype = tblclrequestdesc.nrequestno " & _
                                         "  inner join tblclmast clmast on cldetail.ncommonclientnumber = clmast.ncommonclientnumber " & _
                                         "  inner join tblcldetails tblcldetails on cldetail.ncommonclientnumber = tblcldetails.ncommonclientnumber  " & _
                                         "  left outer join LDBO.BRANCHHO@CMLDLINK ldbranch on cldetail.cbranchcode = ldbranch.branchcode" & _
                                         "                   and cldetail.cfirmnumber = ldbranch.firmnumber " & _
                                         " left outer join tblldcldetails ldcldetails on cldetail.ncommonclientnumber =  ldcldetails.ncommonclientnumber and cldetail.cfirmnumber = ldcldetails.cfirmnumber " & _
                                         " where cldetail.CSTATUSFLAG <> 'T' and cldetail.CSTATUSFLAG <> 'X'  and clupdate.nserialno is not null "
                ' Branch users also do not see requests already at 'V' or 'B', which the status
                ' decode names "Verified At H.O." and "Verified At Branch". HO users still see
                ' them.
                If gLoginType.ToString.Trim = "Branch" And mCucat = "U" Then
                    ActualQuery += " and cldetail.CSTATUSFLAG <> 'V' and cldetail.CSTATUSFLAG <> 'B' "
                End If
                If gLoginType = LoginType.Branch Then ActualQuery += Branchfilter("clmast.Ccommonbranchcode", "CCOMMONBRANCHCODE")

                With frmBrowse
                    .pcBrowFormCap = "Browse : Client Details Modification HOBR"

                    .pcColWidth = "100,200,150,100,100,100,50"
                    .pcBrowQuery = ActualQuery
                    .pcBrowseInputString = "TransNumber,CommonClientNumber,FirmNumber"
                    .mbmultivalue = True
                    .ShowDialog(Me)

                End With

                ' A cancelled browse exits here, before any controls are cleared.
                If frmBrowse.pcBrowRetString = "" Then Exit Sub
                moLdcommFunc.LD_ClearControls(Me)

                tempstring1 = Split(frmBrowse.pcBrowRetString, "~")
                If tempstring1.Count > 0 Then

                    ' Passes the first three "~" fields and Nothing for the last two arguments,
                    ' which the inward path fills from its own result.
                    showClientDetails(tempstring1(0), tempstring1(1), tempstring1(2), Nothing, Nothing)
                End If
            End If


            ' Sets the toolbar. Branch users get only Save and clear. Other logins get clear and
            ' Edit, with Save disabled. Every other item is disabled. Item names are compared
            ' case-insensitively under Option Compare Text, and each item's hint is set to its
            ' name.
            If gLoginType.ToString.Trim = "Branch" Then

                For Each item In brMainMenu.Items

                    If item.name = "Save" Then
                        item.enabled = True
                    ElseIf item.name = "clear" Then

                        item.enabled = True
                    Else
                        item.enabled = False
                    End If

                    item.hint = item.name

                Next
            Else

                For Each item In brMainMenu.Items
                    If item.name = "Save" Then
                        item.enabled = False
                    ElseIf item.name = "clear" Then

                        item.enabled = True
                    ElseIf item.name = "Edit" Then

                        item.enabled = True
                    Else
                        item.enabled = False
                    End If

                    item.hint = item.name

                Next
                ' For non-Branch logins, the option is set to "Verified At H.O." and every detail
                ' control is made read-only. frmclear turns this back on at the start of the next
                ' browse.
                leoption.Text = "Verified At H.O."
                leoption.EditValue = "Verified At H.O."
                LD_ReadOnly(lousrDpDetails, True)
                LD_ReadOnly(lousrClientDetails, True)
                LD_ReadOnly(lousraddressDetails, True)
                LD_ReadOnly(loUsrcontactDetails, True)
                LD_ReadOnly(lousrBankDetails, True)
                LD_ReadOnly(lousrproxyDetails, True)
                LD_ReadOnly(lousrsegmentdetails, True)
                LD_ReadOnly(lousrNomineeDetails, True)
                LD_ReadOnly(lousrOtherDetails, True)
                LD_ReadOnly(lousrcheckentry, True)
                LD_ReadOnly(lousruserdefined, True)

                LD_ReadOnly(lousrOtherDetails2, True)
            End If

        Catch ex
            CatchOperations(ex, Me)
        Finally
            ' Finally runs even after the Exit Sub calls above or after an exception, so the
            ' browse dialog is always disposed once it has been created.
            If frmBrowse IsNot Nothing Then frmBrowse.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' Loads the cheque-entry grid. For a Branch user with mCucat "I", rows come from
    ''' TBLUTISPECIFICBANK by client, with a synthetic "Margin Trading" row added when needed. For
    ''' every other case, rows come from tblsslchkentry by client and transaction number. In both
    ''' paths the table is queried only when mocheckdetailsdatatable is Nothing. Otherwise the
    ''' cached rows are reused.
    ''' </summary>
    Private Sub showcheckentrydetails()
        Dim tempSQLString As String = ""
        Dim tmpstr As String = ""
        Dim retdt As New DataTable
        Dim marginsscflag As Boolean = False
        Dim ex As Exception
        Dim j As Integer

        Try

            If gLoginType.ToString.Trim = "Branch" And mCucat = "I" Then
                tempSQLString = ""
                marginsscflag = False
                tempSQLString += "SELECT NTRANSACTIONNO , CDESCRIPTION,nvl(NAMOUNT,0) as NAMOUNT,CCHEQUENUMBER,DCHEQUEDATE,trim(CBANKNAME) as CBANKNAME, trim(CBANKCODE) as CBANKCODE ,CBANKACCOUNTNUMBER, CBSERIESCODE ,CDEPOSITBANKCODE , nvl(trim(CCHECKBOUNCE),'N') as CCHECKBOUNCE  "
                tempSQLString += "FROM TBLUTISPECIFICBANK "
                ' CurrentCommonClientNumber is concatenated straight into the SQL text. After
                ' frmclear it is -1 until a client is loaded.
                tempSQLString += "where ncommonclientnumber = " & CurrentCommonClientNumber & " "
                ' When str contains " 32,", only the account-opening and Value Pac descriptions
                ' are excluded, so margin cheque rows are kept. Otherwise "Margin Cheque Details"
                ' is excluded as well.
                If InStr(str, " 32,", CompareMethod.Text) > 0 Then
                    tempSQLString += "and CDESCRIPTION not in ('Account Opening Cheque Details','Value Pac')"
                Else
                    tempSQLString += "and CDESCRIPTION not in ('Account Opening Cheque Details','Margin Cheque Details','Value Pac')"
                End If
                If mocheckdetailsdatatable Is Nothing Then
                    mocheckdetailsdatatable = LD_DataTable(tempSQLString, gcUserId, gcUserPass, gcDataString(0), tmpstr)
                End If
                    ' marginsscflag becomes True if any row's description is "Margin Trading", or
                    ' if there are no rows at all. For example, rows holding only "Margin Cheque
                    ' Details" leave it False, so the synthetic row is added. Zero rows set it
                    ' True, so nothing is added and the grid falls back to SetStockHoldetails.
                    If mocheckdetailsdatatable.Rows.Count > 0 Then
                        For j = 0 To mocheckdetailsdatatable.Rows.Count - 1
                            If mocheckdetailsdatatable.Rows(j).Item("CDESCRIPTION").ToString.Trim = "Margin Trading" Then


                                marginsscflag = True
                            End If
                        Next
                    Else
                        marginsscflag = True
                    End If

                If marginsscflag = False Then
                    ' The UNION ALL branch selects the same eleven columns in the same order as
                    ' the main SELECT, as the union requires. It adds one row with transaction
                    ' number 5, amount 0, cheque number '0', a null date and bounce flag 'N'.
                    tempSQLString += "Union all  Select  5 as ""NTRANSACTIONNO"" , 'Margin Trading' as ""CDESCRIPTION"" , 0 as ""NAMOUNT"",'0' as ""CCHEQUENUMBER"" , "
                    tempSQLString += " null as ""DCHEQUEDATE"",'' as ""CBANKNAME"" ,'' as ""CBANKCODE"" ,' ' AS ""CBANKACCOUNTNUMBER"" ,' ' as CBSERIESCODE , ' ' as CDEPOSITBANKCODE ,'N' as ""CCHECKBOUNCE""  "
                    tempSQLString += "from dual "
                    ' Clearing the cache just before the Nothing check forces the extended query
                    ' to run, replacing the rows fetched above.
                    mocheckdetailsdatatable = Nothing

                    If mocheckdetailsdatatable Is Nothing Then
                        mocheckdetailsdatatable = LD_DataTable(tempSQLString, gcUserId, gcUserPass, gcDataString(0), tmpstr)

                    End If
                End If
            Else


                tempSQLString = ""

                tempSQLString += "SELECT NTRANSACTIONNO , CDESCRIPTION,nvl(NAMOUNT,0) as NAMOUNT,CCHEQUENUMBER,DCHEQUEDATE,trim(CBANKNAME) as CBANKNAME, trim(CBANKCODE) as CBANKCODE ,CBANKACCOUNTNUMBER,CBSERIESCODE ,CDEPOSITBANKCODE, nvl(trim(CCHECKBOUNCE),'N') as CCHECKBOUNCE  "
                tempSQLString += "FROM tblsslchkentry "
                tempSQLString += " where ncommonclientnumber = " & CurrentCommonClientNumber
                tempSQLString += " and  ntrannumber = " & CurrentTransNumber
                ' This path also reuses a cached table, so a different transaction is only read
                ' after frmclear has reset the cache.
                If mocheckdetailsdatatable Is Nothing Then
                    mocheckdetailsdatatable = LD_DataTable(tempSQLString, gcUserId, gcUserPass, gcDataString(0), tmpstr)


                End If

            End If
            With mocheckdetailsdatatable
                If .Rows.Count > 0 Then

                    ' The grid is unbound while the three lookup editors are set up for
                    ' CurrentFirmNumber and CurrentCommonClientNumber. It is then bound to the
                    ' table's DefaultView.
                    lousrcheckentry.grconsslcheckentry.DataSource = Nothing
                    lousrcheckentry.SetRepoGridLookupEdit("repoleldsslbankname", CurrentFirmNumber, CurrentCommonClientNumber)
                    lousrcheckentry.SetRepoGridLookupEdit("repoleldsslbankacnumber", CurrentFirmNumber, CurrentCommonClientNumber)
                    lousrcheckentry.SetRepoGridLookupEdit("repoleldsslcbseries", CurrentFirmNumber, CurrentCommonClientNumber)

                    lousrcheckentry.grconsslcheckentry.DataSource = mocheckdetailsdatatable.DefaultView

                Else

                    ' When there are no rows, SetStockHoldetails is called instead of binding the
                    ' empty table.
                    lousrcheckentry.SetStockHoldetails()

                End If
            End With
        Catch ex
            ' Query or binding failures are handled by CatchOperations and are not rethrown.
            CatchOperations(ex, Me)

        End Try

    End Sub


End Class
