' Loads the clients that can be moved from verified back to unverified for one account type, and
' fills four grids with their master, LD back office, CDSL and NSDL details. The refresh handler
' builds each Oracle query as a string and runs it through LD_DataTable with the session user,
' password and first connection string. It keeps each result in a form-level table and binds that
' table's DefaultView to its grid. Every query keeps only clients with CCLIENTSTATUS = 'V', adds
' cformstatus = 'U' unless Form_Purpose is VerifyToUnverify, and, when gcFranking is "Y", joins
' TBLFRANKING and keeps only rows whose DRECEIVEDDATE is set. Option Compare Text makes the string
' comparisons here, such as gcFranking = "Y", ignore case, so "y" also selects the franking
' queries.
Option Compare Text

#Region "Imports"
Imports System.IO.StringReader
Imports System.DateTime
Imports System.Data.OleDb
Imports CCMService.Entity
Imports CCMService.Authentication
Imports CCMService.Common
Imports CCMService.Common.AppServiceException
Imports System.Object
Imports System.Data.Common
Imports Oracle.ManagedDataAccess.Client
Imports System.Net.Mail
Imports DevExpress.XtraBars
Imports DevExpress.XtraCharts
Imports DevExpress.XtraCharts.UI
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.BandedGrid
Imports DevExpress.XtraLayout
Imports DevExpress.XtraSpreadsheet
Imports DevExpress.Spreadsheet
Imports DevExpress.XtraRichEdit
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraPdfViewer
Imports Microsoft.VisualBasic.PowerPacks
Imports DevExpress.XtraTreeList
Imports Chilkat
Imports System.Security
#End Region

Partial Public Class frmClientUnverify
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Runs four loads in a fixed order: the editable client list first, then the read-only back
    ''' office, CDSL and NSDL grids. It then updates the count labels and button states and ends
    ''' with Lock_TabPage, so that call sees grids that are already loaded.
    ''' </summary>
    Private Sub cmdRefresh_Click(sender As System.Object, e As System.EventArgs) Handles cmdRefresh.Click
        ' A lookup whose text is a single space counts as no selection. The handler re-enables and
        ' focuses the lookup and leaves before any audit entry is written or any query runs.
        If leAcctType.Text = " " Then
            XtraMessageBox.Show("Please Select Account Type", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
            leAcctType.Enabled = True
            leAcctType.Focus()

            Exit Sub
        End If

        ' The audit entry is written only once an account type is chosen, and before any query
        ' runs, so a refresh is recorded even if every load returns nothing.
        ActionAudit.Instance.RegisterAction(ActionAudit.UserAction.Refresh, frmMenu.mnuClientUnverify)
        Dim mstrSQLQuery As String
        Dim lcstrError As String = Nothing

        ' The franking variant inner-joins TBLFRANKING on the common client number, so a client
        ' with no franking row, or one whose received date is null, never reaches the grid.
        ' NUNVERIFY and NSTATUS are selected as the constant 0, which gives every row an unverify
        ' flag and a status that start cleared.
        If gcFranking = "Y" Then
            mstrSQLQuery = " SELECT TBLCLMAST.CCLIENTCODE AS CCLIENTCODE," _
                       & " TBLCLMAST.CCLIENTNAME AS CCLIENTNAME,  0 AS NUNVERIFY, 0 AS NSTATUS, TBLCLMAST.NCOMMONCLIENTNUMBER AS NCOMMONCLIENTNUMBER " _
                        & " FROM TBLCLMAST TBLCLMAST," _
                        & " TBLFRANKING TBLFRANKING" _
                        & " WHERE TBLCLMAST.NCOMMONCLIENTNUMBER = TBLFRANKING.NCOMMONCLIENTNUMBER " _
                        & " AND TBLCLMAST.NCOMMONCLIENTNUMBER = TBLFRANKING.NCOMMONCLIENTNUMBER " _
                        & IIf(Form_Purpose.Equals(FormPurpose.VerifyToUnverify), " AND TBLCLMAST.CCLIENTSTATUS = 'V' ", " AND TBLCLMAST.CCLIENTSTATUS = 'V' AND TBLCLMAST.cformstatus = 'U' ") _
                        & " AND TBLCLMAST.NACCOUNTTYPE = " & leAcctType.EditValue & " " _
                        & " AND TBLFRANKING.DRECEIVEDDATE IS NOT NULL " _
                        & " ORDER BY TBLCLMAST.CCLIENTNAME "

        Else
            ' Without franking, the client master alone is filtered. The IIf fragment has no
            ' leading AND here because it follows WHERE directly, and the account type clause
            ' supplies its own AND.
            mstrSQLQuery = " SELECT TBLCLMAST.CCLIENTCODE AS CCLIENTCODE," _
                       & " TBLCLMAST.CCLIENTNAME AS CCLIENTNAME,  0 AS NUNVERIFY, 0 AS NSTATUS, TBLCLMAST.NCOMMONCLIENTNUMBER" _
                        & " FROM TBLCLMAST TBLCLMAST " _
                        & " WHERE " _
                        & IIf(Form_Purpose.Equals(FormPurpose.VerifyToUnverify), " TBLCLMAST.CCLIENTSTATUS = 'V'  ", " TBLCLMAST.CCLIENTSTATUS = 'V' AND TBLCLMAST.cformstatus = 'U' ") _
                        & "AND TBLCLMAST.NACCOUNTTYPE =" & leAcctType.EditValue & " " _
                        & " ORDER BY TBLCLMAST.CCLIENTNAME "
        End If

        ' The result is kept in the form-level moClientVerify. Nothing is treated as a failed
        ' load, and the grid is then unbound in the outer Else branch.
        moClientVerify = LD_DataTable(mstrSQLQuery, gcUserId, gcUserPass, gcDataString(0), lcstrError)
        If moClientVerify Is Nothing = False Then
            If moClientVerify.Rows.Count > 0 Then
                ' The grid is bound before the column settings below because Columns(0) to
                ' Columns(2) are addressed by position. Those positions follow the SELECT order: 0
                ' is CCLIENTCODE, 1 is CCLIENTNAME and 2 is NUNVERIFY.
                grConUnVerifyClient.DataSource = moClientVerify.DefaultView
                ' BeginUpdate and EndUpdate bracket all the view changes so the grid redraws once.
                ' EndUpdate is reached only in this branch, which is the same branch that calls
                ' BeginUpdate.
                grConUnVerifyClient.BeginUpdate()

                With grVwUnVerifyClient
                    .Columns(0).OptionsColumn.AllowEdit = False
                    .Columns(1).OptionsColumn.AllowEdit = False
                    ' Only the NUNVERIFY column is editable, so a user can mark a row for
                    ' unverifying but cannot change the client code or name.
                    .Columns(2).OptionsColumn.AllowEdit = True

                    'Show Find Panel on Grid View
                    .ShowFindPanel()
                    'Enable Column Menu on Grid View
                    .OptionsMenu.EnableColumnMenu = True

                End With


                With grVwUnVerifyClient.OptionsCustomization
                    .AllowColumnMoving = False
                    .AllowSort = True
                    .AllowFilter = True
                    .AllowGroup = True
                End With
                ' Every column gets a checked-list filter popup, so several values of one column
                ' can be ticked at once.
                For mncount As Integer = 0 To grVwUnVerifyClient.Columns.Count - 1
                    grVwUnVerifyClient.Columns(mncount).OptionsFilter.FilterPopupMode = DevExpress.XtraGrid.Columns.FilterPopupMode.CheckedList
                Next
                ' Multi-select in row mode lets several clients be selected together. The local
                ' variable only shortens the property path and is released afterwards.
                Dim lcGridOptionSelection As GridOptionsSelection
                lcGridOptionSelection = grVwUnVerifyClient.OptionsSelection
                lcGridOptionSelection.MultiSelect = True
                lcGridOptionSelection.MultiSelectMode = DevExpress.XtraGrid.Views.Grid.GridMultiSelectMode.RowSelect
                lcGridOptionSelection = Nothing

                grVwUnVerifyClient.OptionsView.ShowAutoFilterRow = True

                grConUnVerifyClient.EndUpdate()
            Else
                ' An empty result unbinds the grid, so rows from an earlier load do not stay
                ' visible.
                leAcctType.Enabled = True
                leAcctType.Focus()
                grConUnVerifyClient.DataSource = Nothing
            End If
            ' This runs after both the rows and the no-rows branches, so the lookup ends enabled
            ' and focused whenever the query returned a table.
            leAcctType.Enabled = True
            leAcctType.Focus()
        Else
            grConUnVerifyClient.DataSource = Nothing
        End If
        ' Both labels start from the same row count. For example, 12 returned rows show "Total
        ' Records to UnVerify   12" and "Records UnVerified   12". A failed load shows 0 in both.
        lblRecordstoUnVerify.Text = "Total Records to UnVerify   " & If(moClientVerify Is Nothing, 0, moClientVerify.Rows.Count).ToString
        lblRecordsUnVerified.Text = "Records UnVerified   " & If(moClientVerify Is Nothing, 0, moClientVerify.Rows.Count).ToString

        ' Resets the form-level mncount. The For loops in this handler declare their own mncount,
        ' which hides the field only inside each loop.
        mncount = 0
        ' After a refresh, Refresh is disabled and Save, Excel and Exit are enabled. This happens
        ' even when the client query returned no rows or failed.
        cmdRefresh.Enabled = False
        cmdSave.Enabled = True
        cmdExcel.Enabled = True
        cmdExit.Enabled = True

        ' Back office details come from inner joins across the DP bank, details and cheque print
        ' tables on both the common client number and the firm number. A client appears once per
        ' matching firm and only if all three tables have rows for it. The account type is
        ' ItemIndex + 1, so the third lookup item (index 2) filters NACCOUNTTYPE = 3.
        If gcFranking = "Y" Then
            mstrSQLQuery = " SELECT TBLCLMAST.CCLIENTCODE,TBLLDCLDETAILS.COWNCODE AS COWNCODE, TBLLDCLDETAILS.CTERMINALID AS CTERMINALID," _
                       & " TBLLDCLDPBANK.CBRANCHCODE AS CBRANCHCODE, TBLLDCLDPBANK.CFAMILYCODE AS CFAMILYCODE, TBLLDCLDETAILS.CSUBCODE AS CSUBCODE," _
                       & "TBLLDCLDPBANK.NCOMMONCLIENTNUMBER AS NCOMMONCLIENTNUMBER, UPPER(TBLCLMAST.CMAKER) AS CMAKER " _
                        & " FROM TBLLDCLDPBANK TBLLDCLDPBANK, TBLLDCLDETAILS TBLLDCLDETAILS, TBLCLMAST TBLCLMAST, TBLFRANKING TBLFRANKING, TBLLDCLCHQPRDET TBLLDCLCHQPRDET " _
                        & " WHERE " _
                        & IIf(Form_Purpose.Equals(FormPurpose.VerifyToUnverify), " TBLCLMAST.CCLIENTSTATUS = 'V' ", " TBLCLMAST.CCLIENTSTATUS = 'V' AND TBLCLMAST.cformstatus = 'U' ") _
                        & " AND TBLCLMAST.NCOMMONCLIENTNUMBER = TBLLDCLDETAILS.NCOMMONCLIENTNUMBER " _
                        & " AND TBLCLMAST.NCOMMONCLIENTNUMBER = TBLLDCLCHQPRDET.NCOMMONCLIENTNUMBER " _
                        & " AND TBLCLMAST.NCOMMONCLIENTNUMBER = TBLLDCLDPBANK.NCOMMONCLIENTNUMBER " _
                        & " AND TBLLDCLDPBANK.CFIRMNUMBER = TBLLDCLCHQPRDET.CFIRMNUMBER " _
                        & " AND TBLLDCLDPBANK.CFIRMNUMBER = TBLLDCLDETAILS.CFIRMNUMBER " _
                        & " AND TBLCLMAST.NCOMMONCLIENTNUMBER = TBLFRANKING.NCOMMONCLIENTNUMBER " _
                        & " AND TBLFRANKING.DRECEIVEDDATE IS NOT NULL " _
                        & " AND TBLCLMAST.NACCOUNTTYPE = " & leAcctType.ItemIndex + 1 _
                        & " ORDER BY TBLCLMAST.CCLIENTNAME "
        Else
            ' Same joins and filters as the franking variant, without the TBLFRANKING join and its
            ' received-date condition.
            mstrSQLQuery = " SELECT TBLCLMAST.CCLIENTCODE,TBLLDCLDETAILS.COWNCODE AS COWNCODE, TBLLDCLDETAILS.CTERMINALID AS CTERMINALID, " _
                       & " TBLLDCLDPBANK.CBRANCHCODE AS CBRANCHCODE, TBLLDCLDPBANK.CFAMILYCODE AS CFAMILYCODE, TBLLDCLDETAILS.CSUBCODE AS CSUBCODE," _
                       & " TBLLDCLDPBANK.NCOMMONCLIENTNUMBER AS NCOMMONCLIENTNUMBER, UPPER(TBLCLMAST.CMAKER) AS CMAKER " _
                       & " FROM TBLLDCLDPBANK TBLLDCLDPBANK,TBLLDCLDETAILS TBLLDCLDETAILS, TBLCLMAST TBLCLMAST,TBLLDCLCHQPRDET TBLLDCLCHQPRDET " _
                       & " WHERE " _
                       & IIf(Form_Purpose.Equals(FormPurpose.VerifyToUnverify), " TBLCLMAST.CCLIENTSTATUS = 'V' ", " TBLCLMAST.CCLIENTSTATUS = 'V' AND TBLCLMAST.cformstatus = 'U' ") _
                       & " AND TBLCLMAST.NCOMMONCLIENTNUMBER = TBLLDCLDETAILS.NCOMMONCLIENTNUMBER " _
                       & " AND TBLCLMAST.NCOMMONCLIENTNUMBER = TBLLDCLCHQPRDET.NCOMMONCLIENTNUMBER " _
                       & " AND TBLCLMAST.NCOMMONCLIENTNUMBER = TBLLDCLDPBANK.NCOMMONCLIENTNUMBER " _
                       & " AND TBLLDCLDPBANK.CFIRMNUMBER = TBLLDCLCHQPRDET.CFIRMNUMBER " _
                       & " AND TBLLDCLDPBANK.CFIRMNUMBER = TBLLDCLDETAILS.CFIRMNUMBER " _
                       & " AND TBLCLMAST.NACCOUNTTYPE = " & leAcctType.ItemIndex + 1 _
                       & " ORDER BY TBLCLMAST.CCLIENTNAME  "
        End If
        ' These queries reuse lcstrError. When the result is Nothing or has no rows,
        ' GrConLdBackOffice is neither bound nor cleared, so it keeps whatever it showed before.
        moLDBackOffice = LD_DataTable(mstrSQLQuery, gcUserId, gcUserPass, gcDataString(0), lcstrError)
        If moLDBackOffice Is Nothing = False Then

            If moLDBackOffice.Rows.Count > 0 Then
                GrConLdBackOffice.DataSource = moLDBackOffice.DefaultView

                ' The whole view is made read-only, because these details are only for reference
                ' while the client grid is edited.
                GrVwLdBackOffice.OptionsBehavior.Editable = False

                With GrVwLdBackOffice.OptionsCustomization
                    .AllowColumnMoving = False
                    .AllowSort = True
                    .AllowFilter = True
                    .AllowGroup = True
                End With


                ' Filtering is switched on column by column. The next loop then gives each column
                ' a checked-list popup, matching the client grid.
                For mncount As Integer = 0 To GrVwLdBackOffice.Columns.Count - 1
                    GrVwLdBackOffice.Columns(mncount).OptionsFilter.AllowFilter = True
                Next

                For mncount As Integer = 0 To GrVwLdBackOffice.Columns.Count - 1
                    GrVwLdBackOffice.Columns(mncount).OptionsFilter.FilterPopupMode = DevExpress.XtraGrid.Columns.FilterPopupMode.CheckedList
                Next

                ' Multi-row selection is set up the same way as on the client grid.
                Dim lcGridOptionSelection As GridOptionsSelection
                lcGridOptionSelection = GrVwLdBackOffice.OptionsSelection
                lcGridOptionSelection.MultiSelect = True
                lcGridOptionSelection.MultiSelectMode = DevExpress.XtraGrid.Views.Grid.GridMultiSelectMode.RowSelect
                lcGridOptionSelection = Nothing

                GrVwLdBackOffice.OptionsView.ShowAutoFilterRow = True
                GrVwLdBackOffice.OptionsMenu.EnableColumnMenu = True
            End If
        End If

        ' CDSL lookups are read over the CMCDSLLINK database link. The status lookup is matched on
        ' the status code, and the sub-status lookup is matched on both the status code and
        ' NBOSUBSTATUS. In this franking variant the category join carries Oracle's (+), so a
        ' client without a matching category still appears with an empty CCUSTOMERCATEGORY.
        If gcFranking = "Y" Then
            mstrSQLQuery = " SELECT TBLCLMAST.CCLIENTCODE AS CCLIENTCODE, TBLCUSTOMERSTATUSLOOKUP.CCUSTOMERSTATUS AS CSTATUS, " _
                       & " TBLCUSTOMERSUBSTATUSLOOKUP.CCUSTOMERSTATUS AS CSUBSTATUS, TBLCUSTOMERCATEGORYLOOKUP.CCUSTOMERCATEGORY AS CCUSTOMERCATEGORY, " _
                       & " TBLCDSLCLDETAILS.DACCOUNTOPENINGDATE AS DACCOUNTOPENINGDATE, TBLCDSLCLDETAILS.CBRANCHCODE AS CBRANCHCODE, TBLCDSLCLDETAILS.CFAMILYCODE AS CFAMILYCODE, TBLCLMAST.NCOMMONCLIENTNUMBER AS NCOMMONCLIENTNUMBER " _
                        & " FROM TBLCLMAST TBLCLMAST, TBLCDSLCLDETAILS TBLCDSLCLDETAILS, DPCDSL.TBLCUSTOMERSTATUSLOOKUP@CMCDSLLINK, " _
                        & "DPCDSL.TBLCUSTOMERSUBSTATUSLOOKUP@CMCDSLLINK, DPCDSL.TBLCUSTOMERCATEGORYLOOKUP@CMCDSLLINK, " _
                        & " TBLFRANKING TBLFRANKING" _
                        & " WHERE TBLCLMAST.NCOMMONCLIENTNUMBER = TBLCDSLCLDETAILS.NCOMMONCLIENTNUMBER " _
                        & " AND TBLCLMAST.NCOMMONCLIENTNUMBER = TBLFRANKING.NCOMMONCLIENTNUMBER " _
                        & IIf(Form_Purpose.Equals(FormPurpose.VerifyToUnverify), " AND TBLCLMAST.CCLIENTSTATUS = 'V' ", " AND TBLCLMAST.CCLIENTSTATUS = 'V' AND TBLCLMAST.cformstatus = 'U' ") _
                        & " AND TBLCLMAST.NACCOUNTTYPE = " & leAcctType.ItemIndex + 1 _
                        & " AND TBLFRANKING.DRECEIVEDDATE IS NOT NULL " _
                        & " AND TBLCDSLCLDETAILS.NCUSTOMERSTATUSCODE = TBLCUSTOMERSTATUSLOOKUP.NCUSTOMERSTATUSCODE " _
                        & " AND TBLCDSLCLDETAILS.NCUSTOMERSTATUSCODE = TBLCUSTOMERSUBSTATUSLOOKUP.NCUSTOMERSTATUSCODE " _
                        & " AND TBLCDSLCLDETAILS.NBOSUBSTATUS = TBLCUSTOMERSUBSTATUSLOOKUP.NCUSTOMERSUBSTATUSCODE " _
                        & " AND TBLCDSLCLDETAILS.NCUSTOMERCATEGORYCODE = TBLCUSTOMERCATEGORYLOOKUP.NCUSTOMERCATEGORYCODE(+) " _
                        & " ORDER BY TBLCLMAST.CCLIENTNAME "
        Else
            ' This variant aliases the lookup columns as STATUS, SUBSTATUS and CUSTOMERCATEGORY,
            ' not CSTATUS and its siblings, so the CDSL grid's column names depend on gcFranking.
            ' Its category join has no (+), so a client without a matching category is dropped.
            mstrSQLQuery = " SELECT TBLCLMAST.CCLIENTCODE, TBLCUSTOMERSTATUSLOOKUP.CCUSTOMERSTATUS AS STATUS, " _
                       & " TBLCUSTOMERSUBSTATUSLOOKUP.CCUSTOMERSTATUS AS SUBSTATUS, " _
                       & " TBLCUSTOMERCATEGORYLOOKUP.CCUSTOMERCATEGORY AS CUSTOMERCATEGORY, " _
                       & " TBLCDSLCLDETAILS.DACCOUNTOPENINGDATE, TBLCDSLCLDETAILS.CBRANCHCODE, TBLCDSLCLDETAILS.CFAMILYCODE, TBLCLMAST.NCOMMONCLIENTNUMBER" _
                        & " FROM TBLCLMAST TBLCLMAST, TBLCDSLCLDETAILS TBLCDSLCLDETAILS, DPCDSL.TBLCUSTOMERSTATUSLOOKUP@CMCDSLLINK, " _
                        & "DPCDSL.TBLCUSTOMERSUBSTATUSLOOKUP@CMCDSLLINK, DPCDSL.TBLCUSTOMERCATEGORYLOOKUP@CMCDSLLINK " _
                        & " WHERE TBLCLMAST.NCOMMONCLIENTNUMBER = TBLCDSLCLDETAILS.NCOMMONCLIENTNUMBER" _
                         & IIf(Form_Purpose.Equals(FormPurpose.VerifyToUnverify), " AND TBLCLMAST.CCLIENTSTATUS = 'V' ", " AND TBLCLMAST.CCLIENTSTATUS = 'V' AND TBLCLMAST.cformstatus = 'U' ") _
                       & " AND TBLCLMAST.NACCOUNTTYPE = " & leAcctType.ItemIndex + 1 _
                       & " AND TBLCDSLCLDETAILS.NCUSTOMERSTATUSCODE = TBLCUSTOMERSTATUSLOOKUP.NCUSTOMERSTATUSCODE " _
                       & " AND TBLCDSLCLDETAILS.NCUSTOMERSTATUSCODE = TBLCUSTOMERSUBSTATUSLOOKUP.NCUSTOMERSTATUSCODE " _
                       & " AND TBLCDSLCLDETAILS.NBOSUBSTATUS = TBLCUSTOMERSUBSTATUSLOOKUP.NCUSTOMERSUBSTATUSCODE " _
                       & " AND TBLCDSLCLDETAILS.NCUSTOMERCATEGORYCODE = TBLCUSTOMERCATEGORYLOOKUP.NCUSTOMERCATEGORYCODE " _
                       & " ORDER BY TBLCLMAST.CCLIENTNAME "

        End If
        ' As with the back office grid, a null or empty CDSL result leaves GrConLdCDSL as it was.
        moCDSL = LD_DataTable(mstrSQLQuery, gcUserId, gcUserPass, gcDataString(0), lcstrError)
        If moCDSL Is Nothing = False Then

            If moCDSL.Rows.Count > 0 Then
                GrConLdCDSL.DataSource = moCDSL.DefaultView

                ' The CDSL view gets the same read-only, sort, filter, group and multi-select
                ' settings as the back office view.
                GrVwLdCDSL.OptionsBehavior.Editable = False

                With GrVwLdCDSL.OptionsCustomization
                    .AllowColumnMoving = False
                    .AllowSort = True
                    .AllowFilter = True
                    .AllowGroup = True
                End With

                For mncount As Integer = 0 To GrVwLdCDSL.Columns.Count - 1
                    GrVwLdCDSL.Columns(mncount).OptionsFilter.AllowFilter = True
                Next

                For mncount As Integer = 0 To GrVwLdCDSL.Columns.Count - 1
                    GrVwLdCDSL.Columns(mncount).OptionsFilter.FilterPopupMode = DevExpress.XtraGrid.Columns.FilterPopupMode.CheckedList
                Next

                Dim lcGridOptionSelection As GridOptionsSelection
                lcGridOptionSelection = GrVwLdCDSL.OptionsSelection
                lcGridOptionSelection.MultiSelect = True
                lcGridOptionSelection.MultiSelectMode = DevExpress.XtraGrid.Views.Grid.GridMultiSelectMode.RowSelect
                lcGridOptionSelection = Nothing

                GrVwLdCDSL.OptionsView.ShowAutoFilterRow = True
                GrVwLdCDSL.OptionsMenu.EnableColumnMenu = True
            End If
        End If

        ' NSDL lookups are read over the CMNSDLLINK database link, with the same status and
        ' sub-status matching as CDSL. Unlike the other detail queries, this one selects no
        ' NCOMMONCLIENTNUMBER, so the rows carry only the client code as a key.
        If gcFranking = "Y" Then
            mstrSQLQuery = " SELECT TBLCLMAST.CCLIENTCODE AS CCLIENTCODE, TBLCUSTOMERSTATUSLOOKUP.CCUSTOMERSTATUS AS CSTATUS, " _
                       & " TBLCUSTOMERSUBSTATUSLOOKUP.CCUSTOMERSTATUS AS CSUBSTATUS, " _
                       & " TBLCUSTOMERCATEGORYLOOKUP.CCUSTOMERCATEGORY AS CCUSTOMERCATEGORY, " _
                       & " TBLNSDLCLDETAILS.DACCOUNTOPENINGDATE AS DACCOUNTOPENINGDATE, " _
                       & " TBLNSDLCLDETAILS.CBRANCHCODE AS CBRANCHCODE, TBLNSDLCLDETAILS.CFAMILYCODE AS CFAMILYCODE " _
                       & " FROM TBLCLMAST TBLCLMAST, TBLNSDLCLDETAILS TBLNSDLCLDETAILS, " _
                       & " DPNSDL.TBLCUSTOMERSTATUSLOOKUP@CMNSDLLINK, DPNSDL.TBLCUSTOMERSUBSTATUSLOOKUP@CMNSDLLINK, " _
                       & " DPNSDL.TBLCUSTOMERCATEGORYLOOKUP@CMNSDLLINK, TBLFRANKING TBLFRANKING " _
                       & " WHERE TBLCLMAST.NCOMMONCLIENTNUMBER = TBLNSDLCLDETAILS.NCOMMONCLIENTNUMBER " _
                       & " AND TBLNSDLCLDETAILS.NCUSTOMERSTATUSCODE = TBLCUSTOMERSTATUSLOOKUP.NCUSTOMERSTATUSCODE " _
                       & " AND TBLNSDLCLDETAILS.NBOSUBSTATUS = TBLCUSTOMERSUBSTATUSLOOKUP.NCUSTOMERSUBSTATUSCODE " _
                       & " AND TBLNSDLCLDETAILS.NCUSTOMERSTATUSCODE = TBLCUSTOMERSUBSTATUSLOOKUP.NCUSTOMERSTATUSCODE " _
                       & " AND TBLNSDLCLDETAILS.NCUSTOMERCATEGORYCODE = TBLCUSTOMERCATEGORYLOOKUP.NCUSTOMERCATEGORYCODE " _
                       & IIf(Form_Purpose.Equals(FormPurpose.VerifyToUnverify), " AND TBLCLMAST.CCLIENTSTATUS = 'V' ", " AND TBLCLMAST.CCLIENTSTATUS = 'V' AND TBLCLMAST.cformstatus = 'U' ") _
                       & " AND TBLCLMAST.NACCOUNTTYPE = " & leAcctType.ItemIndex + 1 _
                       & " AND TBLCLMAST.NCOMMONCLIENTNUMBER = TBLFRANKING.NCOMMONCLIENTNUMBER " _
                       & " AND TBLFRANKING.DRECEIVEDDATE IS NOT NULL " _
                       & " ORDER BY TBLCLMAST.CCLIENTNAME "
        Else
            ' In both NSDL variants the category join is an inner join, so a client without a
            ' matching category row is left out of this grid.
            mstrSQLQuery = " SELECT TBLCLMAST.CCLIENTCODE AS CCLIENTCODE, TBLCUSTOMERSTATUSLOOKUP.CCUSTOMERSTATUS AS CSTATUS, " _
                     & " TBLCUSTOMERSUBSTATUSLOOKUP.CCUSTOMERSTATUS AS CSUBSTATUS, " _
                     & " TBLCUSTOMERCATEGORYLOOKUP.CCUSTOMERCATEGORY AS CCUSTOMERCATEGORY, " _
                     & " TBLNSDLCLDETAILS.DACCOUNTOPENINGDATE AS DACCOUNTOPENINGDATE, " _
                     & " TBLNSDLCLDETAILS.CBRANCHCODE AS CBRANCHCODE, TBLNSDLCLDETAILS.CFAMILYCODE AS CFAMILYCODE " _
                     & " FROM TBLCLMAST TBLCLMAST, TBLNSDLCLDETAILS TBLNSDLCLDETAILS, DPNSDL.TBLCUSTOMERSTATUSLOOKUP@CMNSDLLINK, " _
                     & " DPNSDL.TBLCUSTOMERSUBSTATUSLOOKUP@CMNSDLLINK, DPNSDL.TBLCUSTOMERCATEGORYLOOKUP@CMNSDLLINK " _
                     & " WHERE TBLCLMAST.NCOMMONCLIENTNUMBER = TBLNSDLCLDETAILS.NCOMMONCLIENTNUMBER " _
                      & IIf(Form_Purpose.Equals(FormPurpose.VerifyToUnverify), " AND TBLCLMAST.CCLIENTSTATUS = 'V' ", " AND TBLCLMAST.CCLIENTSTATUS = 'V' AND TBLCLMAST.cformstatus = 'U' ") _
                      & " AND TBLCLMAST.NACCOUNTTYPE = " & leAcctType.ItemIndex + 1 _
                      & " AND TBLNSDLCLDETAILS.NCUSTOMERSTATUSCODE = TBLCUSTOMERSTATUSLOOKUP.NCUSTOMERSTATUSCODE " _
                      & " AND TBLNSDLCLDETAILS.NBOSUBSTATUS = TBLCUSTOMERSUBSTATUSLOOKUP.NCUSTOMERSUBSTATUSCODE " _
                      & " AND TBLNSDLCLDETAILS.NCUSTOMERSTATUSCODE = TBLCUSTOMERSUBSTATUSLOOKUP.NCUSTOMERSTATUSCODE " _
                      & " AND TBLNSDLCLDETAILS.NCUSTOMERCATEGORYCODE = TBLCUSTOMERCATEGORYLOOKUP.NCUSTOMERCATEGORYCODE " _
                      & " ORDER BY TBLCLMAST.CCLIENTNAME "
        End If
        ' A null or empty NSDL result leaves GrConLdNSDL unchanged.
        moNSDL = LD_DataTable(mstrSQLQuery, gcUserId, gcUserPass, gcDataString(0), lcstrError)
        If moNSDL Is Nothing = False Then

            If moNSDL.Rows.Count > 0 Then
                GrConLdNSDL.DataSource = moNSDL.DefaultView

                grVwLDNSDL.OptionsBehavior.Editable = False

                With grVwLDNSDL.OptionsCustomization
                    .AllowColumnMoving = False
                    .AllowSort = True
                    .AllowFilter = True
                    .AllowGroup = True
                End With
                ' Here filtering and the checked-list popup are set in one loop, which gives the
                ' same result as the separate loops used for the other two detail grids.
                For mncount As Integer = 0 To grVwLDNSDL.Columns.Count - 1
                    grVwLDNSDL.Columns(mncount).OptionsFilter.AllowFilter = True
                    grVwLDNSDL.Columns(mncount).OptionsFilter.FilterPopupMode = DevExpress.XtraGrid.Columns.FilterPopupMode.CheckedList
                Next

                ' The NSDL grid also allows several rows to be selected at once, in row mode.
                Dim lcGridOptionSelection As GridOptionsSelection
                lcGridOptionSelection = grVwLDNSDL.OptionsSelection
                lcGridOptionSelection.MultiSelect = True
                lcGridOptionSelection.MultiSelectMode = DevExpress.XtraGrid.Views.Grid.GridMultiSelectMode.RowSelect
                lcGridOptionSelection = Nothing

                grVwLDNSDL.OptionsView.ShowAutoFilterRow = True
                grVwLDNSDL.OptionsMenu.EnableColumnMenu = True
            End If
        End If


        ' mCucat is set before Lock_TabPage so that call sees "U".
        mCucat = "U"
        Lock_TabPage()

        ' The client code column is looked up by name rather than position, so the "Form Code"
        ' caption depends on the CCLIENTCODE alias in the client query and applies only when
        ' gCompanyinfo(16) equals "0028".
        If gCompanyinfo(16) = "0028" Then

            grVwUnVerifyClient.Columns("CCLIENTCODE").Caption = "Form Code"
        End If

    End Sub
End Class
