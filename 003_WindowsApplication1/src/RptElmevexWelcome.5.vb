' Builds the per-client welcome report by filling and showing or hiding its sections each time a
' name row is about to print. A row with a blank name cell is cancelled. Otherwise the handler
' selects the current client's rows (matched on gstrdpid and gstrcltid) from the three tables of
' moDataset: table 0 feeds depository labels, table 1 feeds the status labels and the three status
' grids, and table 2 feeds the broker and segment grids. Global panel flags (pn*, mn*) and
' gEntityCode decide which tables, grids, bands and header items are filled, emptied, shrunk or
' hidden. Option Compare Text makes every "=" and "<>" string test here case-insensitive, so
' "cdsl" matches "CDSL" and blank checks ignore letter case.
Option Compare Text
Imports System.Text.RegularExpressions
Imports CCMService.Common

Partial Public Class RptElmevexWelcome
    Inherits DevExpress.XtraReports.UI.XtraReport

    ''' <summary>
    ''' Runs before XrTableRow1 or XrTableRow43 prints, so every report control it touches is reset
    ''' for the client whose name cell is about to print. All work happens inside one Try. Any
    ''' exception stops the rest of the fill, including removeItemFromDictionary, and is reported by
    ''' nameRpt1 instead of being rethrown, so printing goes on with whatever was already set.
    ''' </summary>
    Private Sub XrTableRow1_BeforePrint(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles XrTableRow1.BeforePrint, XrTableRow43.BeforePrint
        Try
            ' A name that is empty or only spaces cancels this row's printing. In that case none
            ' of the client-specific filling below runs, and control goes straight to
            ' removeItemFromDictionary.
            If CType(XrTableCellName, DevExpress.XtraReports.UI.XRFieldEmbeddableControl).Text.ToString().Trim() = String.Empty Then
                e.Cancel = True
            Else
                ' Strips colons from both ends of the name only, not from the middle. For example,
                ' ":ABC:" becomes "ABC", while " :ABC" keeps its colon because the leading space
                ' blocks the trim.
                CType(XrTableCellName, DevExpress.XtraReports.UI.XRFieldEmbeddableControl).Text = CType(XrTableCellName, DevExpress.XtraReports.UI.XRFieldEmbeddableControl).Text.ToString().Trim(":"c)
                ' Trims spaces from the colon-free name, then puts gstrBY in front. The trim
                ' applies only to the name part, so any spacing inside gstrBY is kept as written.
                CType(XrTableCellName, DevExpress.XtraReports.UI.XRFieldEmbeddableControl).Text = gstrBY & CType(XrTableCellName, DevExpress.XtraReports.UI.XRFieldEmbeddableControl).Text.ToString().Trim()


                ' Runs before any lookup below reads the shared g* values.
                setParamValue()
                ' Writes the fixed literal text "clCustomerName" into label1. This is not a value
                ' taken from the data.
                CType(label1, DevExpress.XtraReports.UI.XRFieldEmbeddableControl).Text = "clCustomerName"
                Dim dtreport As New DataTable
                Dim dtaccmst As New DataTable
                Dim dtbrokcode As New DataTable
                Dim strdpid As String
                Dim strcltid As String

                ' The current client's DP id and client id. Every Select filter on the three
                ' dataset tables below uses this pair, so all sections describe the same client.
                strdpid = gstrdpid
                strcltid = gstrcltid

                ' Table 0 supplies the client's own account row; only its first match is read.
                dtreport = moDataset.Tables(0)

                Dim rows() As DataRow
                ' Matches rows by both ids together. An empty result skips the whole depository
                ' and login block below.
                rows = dtreport.Select("dpid = '" & strdpid & "' And clientid = '" & strcltid & "'")
                ' Called before the row check, so it runs even when table 0 has no row for this
                ' client.
                Call fillAddress()
                Dim introw As Integer = 0
                If rows.Length > 0 Then
                    ' For UCBCODE the header band is shown, and the depository and bank labels are
                    ' blanked first. Any label that is not refilled below (for example lbldpid
                    ' when the depository is neither CDSL nor NSDL) then prints empty instead of
                    ' an earlier client's value.
                    If gEntityCode = UCBCODE Then
                        GroupHeaderpure.Visible = True
                        'Don't merge lbldpid(only present in ALDEREN) 
                        lbldpid.Text = ""
                        lblboid.Text = ""
                        lblTradingAcCode.Text = ""
                        lblUsername.Text = ""
                        lblbankname.Text = ""
                        lblbranchaddress.Text = ""
                        lblAccountNumber.Text = ""
                    End If
                    gstrLoginName = gstrLoginCustName = ""
                    ' The first matching row's account number and customer name are stored in
                    ' globals for use outside this handler.
                    gstrLoginName = rows(0)("BENACCNO").ToString.Trim()
                    gstrLoginCustName = rows(0)("Customername").ToString.Trim()
                    ' The same two page-break settings are applied again further down without the
                    ' row check. Those later lines apply the breaks even when table 0 has no row
                    ' for this client.
                    If pnBackOffBreak = 1 Then GroupHeader6.PageBreak = DevExpress.XtraReports.UI.PageBreak.BeforeBand
                    If pnPrntPageBrk = 1 Then GroupHeaderLogin.PageBreak = DevExpress.XtraReports.UI.PageBreak.BeforeBand
                    ' With pnPure = 0 the Detail band is hidden for the whole report, not just for
                    ' this client.
                    If pnPure = 0 Then Detail.Visible = False
                    ' The annexure header is hidden for HMTCODE and RMFLCODE. For UCBCODE it is
                    ' hidden later, in the status block.
                    If gEntityCode = HMTCODE Or gEntityCode = RMFLCODE Then GroupHeaderAnnex.Visible = False

                    If gEntityCode = UCBCODE Then
                        CType(lbldepository, DevExpress.XtraReports.UI.XRFieldEmbeddableControl).Text = rows(0)("cldepository").ToString.Trim()

                        ' The depository named in cltdpid picks which pair of columns feeds the DP
                        ' id and BO id labels. Because of Option Compare Text, "cdsl" and "CDSL"
                        ' both choose the CDSL columns.
                        If rows(0)("cltdpid").ToString.Trim() = "CDSL" Then
                            CType(lbldpid, DevExpress.XtraReports.UI.XRFieldEmbeddableControl).Text = rows(0)("cdslcltdpid").ToString.Trim()
                            CType(lblboid, DevExpress.XtraReports.UI.XRFieldEmbeddableControl).Text = rows(0)("cdslcltdpno").ToString.Trim
                        ElseIf rows(0)("cltdpid").ToString.Trim() = "NSDL" Then
                            CType(lbldpid, DevExpress.XtraReports.UI.XRFieldEmbeddableControl).Text = rows(0)("nsdlcltdpid").ToString.Trim()
                            CType(lblboid, DevExpress.XtraReports.UI.XRFieldEmbeddableControl).Text = rows(0)("nsdlcltdpno").ToString.Trim
                        End If
                    End If
                End If

                Dim lstrtrmcode As String = lblTerminalCode.Text
                ' When a login section's flag is 0, every cell of its table is allowed to shrink.
                ' The matching Else branches further down also blank every cell, so the disabled
                ' table collapses instead of leaving empty space.
                If pnWithChrg = 0 Then
                    For i As Integer = 0 To tblBackoff.Rows.Count - 1
                        For j As Integer = 0 To CType(tblBackoff.Rows(i), DevExpress.XtraReports.UI.XRTableRow).Cells.Count - 1
                            CType(tblBackoff.Rows(i), DevExpress.XtraReports.UI.XRTableRow).Cells(j).CanShrink = True
                        Next
                    Next
                End If
                If pnWithoutChrg = 0 Then
                    For i As Integer = 0 To tblTrade.Rows.Count - 1
                        For j As Integer = 0 To CType(tblTrade.Rows(i), DevExpress.XtraReports.UI.XRTableRow).Cells.Count - 1
                            CType(tblTrade.Rows(i), DevExpress.XtraReports.UI.XRTableRow).Cells(j).CanShrink = True
                        Next
                    Next
                End If
                If pnTraceDp = 0 Then
                    For i As Integer = 0 To tblDpLog.Rows.Count - 1
                        For j As Integer = 0 To CType(tblDpLog.Rows(i), DevExpress.XtraReports.UI.XRTableRow).Cells.Count - 1
                            CType(tblDpLog.Rows(i), DevExpress.XtraReports.UI.XRTableRow).Cells(j).CanShrink = True
                        Next
                    Next
                End If
                'HM18361 - Backoffice Access for ALDEREN (clientwise)
                If pnWithChrg = 1 Then ' Backoffice is access is given

                    ' A custom caption in gInput replaces the default "Account Number" text. In
                    ' both cases the account number follows in the same cell.
                    If gInput.Trim <> "" Then
                        CType(tblBackoff.Rows(0).Cells(0), DevExpress.XtraReports.UI.XRFieldEmbeddableControl).Text = gInput & ": " & gstrAccountNumber
                    Else
                        CType(tblBackoff.Rows(0).Cells(0), DevExpress.XtraReports.UI.XRFieldEmbeddableControl).Text = "Account Number : " & gstrAccountNumber
                    End If

                    ' Rows 2 to 4 get fixed captions in column 0 and ": "-prefixed values in
                    ' column 1. Row 1 is not written in this branch, so it keeps whatever text the
                    ' layout gives it.
                    CType(tblBackoff.Rows(2).Cells(0), DevExpress.XtraReports.UI.XRFieldEmbeddableControl).Text = "Username"
                    CType(tblBackoff.Rows(2).Cells(1), DevExpress.XtraReports.UI.XRFieldEmbeddableControl).Text = ": " & gstrUserName
                    CType(tblBackoff.Rows(3).Cells(0), DevExpress.XtraReports.UI.XRFieldEmbeddableControl).Text = CStr(11)
                    CType(tblBackoff.Rows(4).Cells(0), DevExpress.XtraReports.UI.XRFieldEmbeddableControl).Text = CStr(1106)
                    CType(tblBackoff.Rows(4).Cells(1), DevExpress.XtraReports.UI.XRFieldEmbeddableControl).Text = ": " & gstrBackOffPass

                    ' With no bond/exchange option, row 3's value cell is data-bound: to Bencode
                    ' when pnPureBenNo is 1, otherwise to dealername. Bound values print with the
                    ' "{0}" format, so they get no ": " prefix, unlike the literal text set in the
                    ' Else branch.
                    If gstrBondExchOption = "" Then
                        If pnPureBenNo = 1 Then
                            Dim bindBackoff As DevExpress.XtraReports.UI.XRBinding = CType(tblBackoff.Rows(3).Cells(1), DevExpress.XtraReports.UI.XRFieldEmbeddableControl).DataBindings.Add("Text", _
   Me.DataSource, "Bencode", "{0}")
                        Else
                            CType(tblBackoff.Rows(3).Cells(1), DevExpress.XtraReports.UI.XRFieldEmbeddableControl).DataBindings.Add("Text", _
 Me.DataSource, "dealername", "{0}")
                        End If
                    Else
                        CType(tblBackoff.Rows(3).Cells(1), DevExpress.XtraReports.UI.XRFieldEmbeddableControl).Text = ": " & gstrBondExchOption
                    End If
                Else
                    ' Back-office access not granted: every cell's text is cleared. Together with
                    ' the CanShrink set above, the table prints as empty collapsed rows.
                    For i As Integer = 0 To tblBackoff.Rows.Count - 1
                        For j As Integer = 0 To CType(tblBackoff.Rows(i), DevExpress.XtraReports.UI.XRTableRow).Cells.Count - 1
                            CType(tblBackoff.Rows(i), DevExpress.XtraReports.UI.XRTableRow).Cells(j).Text = ""
                        Next
                    Next
                End If
                ' The trade table follows the same pattern as the back-office table, using its own
                ' globals: gstrTrades, gstrAccountsNumber, gstrUserNames and gstrTradesPass. Here
                ' the caption and the account number go in separate cells, not one combined
                ' string.
                If pnWithoutChrg = 1 Then ' Trade/Annex is access is given
                    If gstrTrades.Trim <> "" Then
                        CType(Me.tblTrade.Rows(0).Cells(0), DevExpress.XtraReports.UI.XRFieldEmbeddableControl).Text = gstrTrades
                    Else
                        CType(Me.tblTrade.Rows(0).Cells(0), DevExpress.XtraReports.UI.XRFieldEmbeddableControl).Text = "Account Number"
                    End If
                    CType(Me.tblTrade.Rows(0).Cells(1), DevExpress.XtraReports.UI.XRFieldEmbeddableControl).Text = ": " & gstrAccountsNumber
                    CType(Me.tblTrade.Rows(2).Cells(0), DevExpress.XtraReports.UI.XRFieldEmbeddableControl).Text = CStr(37419)
                    CType(Me.tblTrade.Rows(2).Cells(1), DevExpress.XtraReports.UI.XRFieldEmbeddableControl).Text = ": " & gstrUserNames

                    CType(Me.tblTrade.Rows(3).Cells(0), DevExpress.XtraReports.UI.XRFieldEmbeddableControl).Text = CStr(11)
                    ' The bond/exchange option overrides the binding here as well. pnPureBenNo
                    ' chooses between Bencode and dealername.
                    If gstrBondExchOption = "" Then
                        If pnPureBenNo = 1 Then
                            CType(Me.tblTrade.Rows(3).Cells(1), DevExpress.XtraReports.UI.XRFieldEmbeddableControl).DataBindings.Add("Text", _
     Me.DataSource, "Bencode", "{0}")
                        Else
                            Dim bindTrade As DevExpress.XtraReports.UI.XRBinding = CType(Me.tblTrade.Rows(3).Cells(1), DevExpress.XtraReports.UI.XRFieldEmbeddableControl).DataBindings.Add("Text", _
     Me.DataSource, "dealername", "{0}")
                        End If
                    Else
                        CType(Me.tblTrade.Rows(3).Cells(1), DevExpress.XtraReports.UI.XRFieldEmbeddableControl).Text = ": " & gstrBondExchOption
                    End If

                    CType(Me.tblTrade.Rows(4).Cells(0), DevExpress.XtraReports.UI.XRFieldEmbeddableControl).Text = CStr(1106)
                    CType(Me.tblTrade.Rows(4).Cells(1), DevExpress.XtraReports.UI.XRFieldEmbeddableControl).Text = ": " & gstrTradesPass
                Else
                    For i As Integer = 0 To tblTrade.Rows.Count - 1
                        For j As Integer = 0 To CType(Me.tblTrade.Rows(i), DevExpress.XtraReports.UI.XRTableRow).Cells.Count - 1
                            CType(Me.tblTrade.Rows(i), DevExpress.XtraReports.UI.XRTableRow).Cells(j).Text = ""
                        Next
                    Next
                End If
                ' The DP-log table always binds BENACCNO when no bond/exchange option is set.
                ' Unlike the other two tables, it ignores pnPureBenNo.
                If pnTraceDp = 1 Then
                    If gstrTraceDp.Trim <> "" Then
                        CType(Me.tblDpLog.Rows(0).Cells(0), DevExpress.XtraReports.UI.XRFieldEmbeddableControl).Text = gstrTraceDp
                    Else
                        CType(Me.tblDpLog.Rows(0).Cells(0), DevExpress.XtraReports.UI.XRFieldEmbeddableControl).Text = "Account Number"
                    End If
                    CType(Me.tblDpLog.Rows(0).Cells(1), DevExpress.XtraReports.UI.XRFieldEmbeddableControl).Text = ": " & gstrAccounjNumber
                    CType(Me.tblDpLog.Rows(2).Cells(0), DevExpress.XtraReports.UI.XRFieldEmbeddableControl).Text = CStr(37419)
                    CType(Me.tblDpLog.Rows(2).Cells(1), DevExpress.XtraReports.UI.XRFieldEmbeddableControl).Text = ": " & gstrUserNamee

                    CType(Me.tblDpLog.Rows(3).Cells(0), DevExpress.XtraReports.UI.XRFieldEmbeddableControl).Text = CStr(11)
                    If gstrBondExchOption = "" Then
                        Dim bindDpLog As DevExpress.XtraReports.UI.XRBinding = CType(Me.tblDpLog.Rows(3).Cells(1), DevExpress.XtraReports.UI.XRFieldEmbeddableControl).DataBindings.Add("Text", _
 Me.DataSource, "BENACCNO", "{0}")
                    Else
                        CType(Me.tblDpLog.Rows(3).Cells(1), DevExpress.XtraReports.UI.XRFieldEmbeddableControl).Text = ": " & gstrBondExchOption
                    End If

                    CType(Me.tblDpLog.Rows(4).Cells(0), DevExpress.XtraReports.UI.XRFieldEmbeddableControl).Text = CStr(1106)
                    CType(Me.tblDpLog.Rows(4).Cells(1), DevExpress.XtraReports.UI.XRFieldEmbeddableControl).Text = ": " & gstrTraceDpPass
                Else
                    For i As Integer = 0 To tblDpLog.Rows.Count - 1
                        For j As Integer = 0 To CType(tblDpLog.Rows(i), DevExpress.XtraReports.UI.XRTableRow).Cells.Count - 1
                            CType(Me.tblDpLog.Rows(i), DevExpress.XtraReports.UI.XRTableRow).Cells(j).Text = ""
                        Next
                    Next
                End If

                ' Every grid is unbound before the status and broker tables are rebuilt. A grid
                ' that is not rebound on this pass, such as grConStatusA under UCBCODE, therefore
                ' carries no rows from the previous client.
                grConDPDetails.DataSource = Nothing
                grConStatusA.DataSource = Nothing
                grConStatusB.DataSource = Nothing
                grConStatusM.DataSource = Nothing
                grConJobBrok.DataSource = Nothing
                grConDelBrok.DataSource = Nothing
                grConDeriBrok.DataSource = Nothing
                grConSegment.DataSource = Nothing

                'the status
                dtaccmst = moDataset.Tables(1)
                Dim rowsstatus() As DataRow
                ' Table 1 holds status rows for the client. Its first match feeds the labels, and
                ' the plantflg subsets feed the three status grids.
                rowsstatus = dtaccmst.Select("dpid = '" & strdpid & "' And clientid = '" & strcltid & "'")
                Dim dtnew As New DataTable
                If rowsstatus.Length > 0 Then
                    If gEntityCode = UCBCODE Then
                        ' For UCBCODE, the trading code, user name and bank details come from the
                        ' first status row. This is why these labels were blanked earlier, and why
                        ' grid A is kept hidden below for this entity.
                        CType(lblTradingAcCode, DevExpress.XtraReports.UI.XRFieldEmbeddableControl).Text = rowsstatus(0)("Bencode").ToString.Trim()
                        CType(lblUsername, DevExpress.XtraReports.UI.XRFieldEmbeddableControl).Text = rowsstatus(0)("dealername").ToString.Trim()
                        CType(lblBckofficepassword, DevExpress.XtraReports.UI.XRFieldEmbeddableControl).Text = rowsstatus(0)("dealername").ToString.Trim() 'Hm24020, ALDEREN Client-wise 
                        CType(lblbankname, DevExpress.XtraReports.UI.XRFieldEmbeddableControl).Text = rowsstatus(0)("Bankname").ToString.Trim()
                        CType(lblbranchaddress, DevExpress.XtraReports.UI.XRFieldEmbeddableControl).Text = rowsstatus(0)("branchname").ToString.Trim()
                        CType(lblAccountNumber, DevExpress.XtraReports.UI.XRFieldEmbeddableControl).Text = rowsstatus(0)("BankNumber").ToString.Trim()
                        CType(lblCCLIENTNAME1, DevExpress.XtraReports.UI.XRFieldEmbeddableControl).Visible = False
                        'Hiding AnnexB
                        GroupHeaderAnnex.Visible = False

                    End If
                    ' The dealer code labels are filled from the first status row for every
                    ' entity.
                    CType(lblDdealercode, DevExpress.XtraReports.UI.XRFieldEmbeddableControl).Text = rowsstatus(0)("Bencode").ToString.Trim()
                    CType(lblBdealercode, DevExpress.XtraReports.UI.XRFieldEmbeddableControl).Text = rowsstatus(0)("dealername").ToString.Trim()
                    Dim rowscash() As DataRow
                    ' Only rows with plantflg 'C' feed grid A. plantflg 'B' feeds grid B and 'M'
                    ' feeds grid M further down.
                    rowscash = dtaccmst.Select("dpid = '" & strdpid & "' And clientid = '" & strcltid & "' and plantflg = 'C'")
                    dtnew.Rows.Clear()
                    dtnew = New DataTable
                    ' The column order set here must match the argument order in the Rows.Add call
                    ' below, because that call fills columns by position.
                    Dim clmnbank As DataColumn = dtnew.Columns.Add("Bankname", GetType(String))
                    Dim clmnaccno As DataColumn = dtnew.Columns.Add("BankNumber", GetType(String))
                    Dim clmnem As DataColumn = dtnew.Columns.Add("branchEmail", GetType(String))
                    dtnew.Columns.Add("branchcell", GetType(String))
                    Dim clmnbro As DataColumn = dtnew.Columns.Add("bankbranchphone", GetType(String))
                    If rowscash.Length > 0 Then
                        Dim bank, aceno, emailid, cells, brochno As String
                        For intStslen = 0 To rowscash.Length() - 1
                            ' Cash rows with a blank Bankname are dropped. With three matches of
                            ' which one has no bank name, grid A gets two rows. The pledge and 'M'
                            ' loops below apply no such filter.
                            If rowscash(intStslen)("Bankname").ToString.Trim() <> "" Then
                                bank = rowscash(intStslen)("Bankname").ToString.Trim()
                                aceno = rowscash(intStslen)("BankNumber").ToString.Trim()
                                emailid = rowscash(intStslen)("branchEmail").ToString.Trim()
                                cells = rowscash(intStslen)("branchcell").ToString.Trim()
                                brochno = rowscash(intStslen)("bankbranchphone").ToString.Trim()
                                Dim rowcash As DataRow = dtnew.Rows.Add(bank, aceno, emailid, cells, brochno)
                            End If
                        Next
                    End If
                    If dtnew.Rows.Count > 0 Then
                        ' Under UCBCODE, grid A stays hidden with its header and caption off even
                        ' when bank rows exist, since the same bank data is already shown in the
                        ' labels.
                        If gEntityCode = UCBCODE Then
                            grConStatusA.Visible = False
                            grvwStatusA.OptionsPrint.PrintHeader = False
                            grvwStatusA.OptionsView.ShowViewCaption = False
                        Else
                            ' Other entities bind the freshly built table, then set the widths of
                            ' the grid and its five columns.
                            grConStatusA.DataSource = dtnew
                            grConStatusA.Visible = True
                            grConStatusA.Width = 700
                            GridColumn1.Width = 300
                            GridColumn2.Width = 150
                            GridColumn3.Width = 100
                            GridColumn16.Width = 100
                            GridColumn17.Width = 150
                            grvwStatusA.OptionsPrint.PrintHeader = True
                            grvwStatusA.OptionsView.ShowViewCaption = True
                        End If
                    Else
                        grConStatusA.Visible = False
                        grvwStatusA.OptionsPrint.PrintHeader = False
                        grvwStatusA.OptionsView.ShowViewCaption = False
                    End If

                    ''pledge
                    Dim rowspledge() As DataRow
                    ' Pledge rows use five columns. The reused names bank, aceno, emailid, cells
                    ' and brochno here hold scrip, ISIN, deposit, type and pledgee values, in the
                    ' column order added above.
                    rowspledge = dtaccmst.Select("dpid = '" & strdpid & "' And clientid = '" & strcltid & "' and plantflg = 'B'")

                    Dim dtnewpledge As New DataTable
                    dtnewpledge.Rows.Clear()
                    Dim clmnbanknewps As DataColumn

                    clmnbanknewps = dtnewpledge.Columns.Add("scripname", GetType(String))
                    dtnewpledge.Columns.Add("isin", GetType(String))
                    Dim clmnemps As DataColumn
                    clmnemps = dtnewpledge.Columns.Add("sdeposit", GetType(String))
                    dtnewpledge.Columns.Add("plantetype", GetType(String))
                    dtnewpledge.Columns.Add("pledgeto", GetType(String))
                    If rowspledge.Length > 0 Then
                        Dim bank, aceno, emailid, cells, brochno As String
                        For intStslen = 0 To rowspledge.Length() - 1
                            bank = rowspledge(intStslen)("scripname").ToString.Trim()
                            aceno = rowspledge(intStslen)("isin").ToString.Trim()
                            emailid = rowspledge(intStslen)("sdeposit").ToString.Trim()
                            cells = rowspledge(intStslen)("plantetype").ToString.Trim()
                            brochno = rowspledge(intStslen)("pledgeto").ToString.Trim()
                            dtnewpledge.Rows.Add(bank, aceno, emailid, cells, brochno)
                        Next
                    End If
                    ' Grid B shows whenever at least one pledge row exists. There is no panel flag
                    ' check, unlike grid M.
                    If dtnewpledge.Rows.Count > 0 Then

                        grConStatusB.DataSource = dtnewpledge
                        grConStatusB.Visible = True
                        grConStatusB.Width = 600
                        GridColumn4.Width = 50
                        GridColumn6.Width = 50
                        GridColumn5.Width = 200
                        GridColumn7.Width = 50
                        GridColumn8.Width = 50
                        grvwStatusB.OptionsPrint.PrintHeader = True
                        grvwStatusB.OptionsView.ShowViewCaption = True
                    Else
                        grConStatusB.Visible = False
                        grvwStatusB.OptionsPrint.PrintHeader = False
                        grvwStatusB.OptionsView.ShowViewCaption = False
                    End If

                    'meadge
                    Dim rowsmeadge() As DataRow
                    ' The 'M' rows use four columns, the same as the pledge table without
                    ' pledgeto.
                    rowsmeadge = dtaccmst.Select("dpid = '" & strdpid & "' And clientid = '" & strcltid & "' and plantflg = 'M'")

                    Dim dtnewmeadge As New DataTable
                    dtnewmeadge.Rows.Clear()
                    Dim clmnaccnoms As DataColumn
                    Dim clmnunitsms As DataColumn

                    dtnewmeadge.Columns.Add("scripname", GetType(String))
                    clmnaccnoms = dtnewmeadge.Columns.Add("isin", GetType(String))
                    clmnunitsms = dtnewmeadge.Columns.Add("sdeposit", GetType(String))
                    dtnewmeadge.Columns.Add("plantetype", GetType(String))
                    If rowsmeadge.Length > 0 Then
                        Dim bank, aceno, emailid, cells As String
                        For intStslen = 0 To rowsmeadge.Length() - 1
                            bank = rowsmeadge(intStslen)("scripname").ToString.Trim()
                            aceno = rowsmeadge(intStslen)("isin").ToString.Trim()
                            emailid = rowsmeadge(intStslen)("sdeposit").ToString.Trim()
                            cells = rowsmeadge(intStslen)("plantetype").ToString.Trim()
                            Dim rowmeadge As DataRow = dtnewmeadge.Rows.Add(bank, aceno, emailid, cells)
                        Next
                    End If
                    ' Grid M needs both at least one row and pnStatusM = 1. Otherwise it is
                    ' hidden, along with its print header and caption.
                    If dtnewmeadge.Rows.Count > 0 And pnStatusM = 1 Then
                        grConStatusM.DataSource = dtnewmeadge
                        grConStatusM.Visible = True
                        grConStatusM.Width = 500
                        ' Widths are set per grid column by field name after binding. Each name
                        ' must match a column added to dtnewmeadge above.
                        grVwStatusM.Columns("scripname").Width = 75
                        grVwStatusM.Columns("isin").Width = 75
                        grVwStatusM.Columns("sdeposit").Width = 275
                        grVwStatusM.Columns("plantetype").Width = 75
                        grVwStatusM.OptionsPrint.PrintHeader = True
                        grVwStatusM.OptionsView.ShowViewCaption = True
                    Else
                        grConStatusM.Visible = False
                        grVwStatusM.OptionsPrint.PrintHeader = False
                        grVwStatusM.OptionsView.ShowViewCaption = False
                        grVwStatusM.OptionsView.ShowViewCaption = False
                    End If
                    ' The firm-name label takes LoginID from the first status row. It is set only
                    ' when the client has status rows.
                    xrlblfirmname.Text = rowsstatus(0)("LoginID").ToString.Trim()
                Else
                    ' No status rows at all: all three status grids are hidden, along with their
                    ' print headers and captions.
                    grConStatusA.Visible = False
                    grvwStatusA.OptionsPrint.PrintHeader = False
                    grvwStatusA.OptionsView.ShowViewCaption = False
                    grConStatusB.Visible = False
                    grvwStatusB.OptionsPrint.PrintHeader = False
                    grvwStatusB.OptionsView.ShowViewCaption = False
                    grConStatusM.Visible = False
                    grVwStatusM.OptionsPrint.PrintHeader = False
                    grVwStatusM.OptionsView.ShowViewCaption = False
                End If

                ' All twelve compliance labels are blanked first. With fewer than three compliance
                ' rows, the unused slots then print empty instead of keeping older text.
                lblCompName1.Text = String.Empty
                lblCompEmail1.Text = String.Empty
                lblCompContact1.Text = String.Empty
                lblCompSegment1.Text = String.Empty
                lblCompName2.Text = String.Empty
                lblCompEmail2.Text = String.Empty
                lblCompContact2.Text = String.Empty
                lblCompSegment2.Text = String.Empty
                lblCompName3.Text = String.Empty
                lblCompEmail3.Text = String.Empty
                lblCompContact3.Text = String.Empty
                lblCompSegment3.Text = String.Empty
                ' At most the first three rows of dtCompliance are shown, one row per label set.
                ' Any further rows are ignored.
                If dtCompliance.Rows.Count > 0 Then
                    lblCompName1.Text = dtCompliance.Rows(0)("clCustomerName").ToString
                    lblCompEmail1.Text = dtCompliance.Rows(0)("complemail").ToString
                    lblCompContact1.Text = dtCompliance.Rows(0)("complphone").ToString
                    lblCompSegment1.Text = dtCompliance.Rows(0)("complexchcode").ToString
                End If
                If dtCompliance.Rows.Count > 1 Then
                    lblCompName2.Text = dtCompliance.Rows(1)("clCustomerName").ToString
                    lblCompEmail2.Text = dtCompliance.Rows(1)("complemail").ToString
                    lblCompContact2.Text = dtCompliance.Rows(1)("complphone").ToString
                    lblCompSegment2.Text = dtCompliance.Rows(1)("complexchcode").ToString
                End If
                If dtCompliance.Rows.Count > 2 Then
                    lblCompName3.Text = dtCompliance.Rows(2)("clCustomerName").ToString
                    lblCompEmail3.Text = dtCompliance.Rows(2)("complemail").ToString
                    lblCompContact3.Text = dtCompliance.Rows(2)("complphone").ToString
                    lblCompSegment3.Text = dtCompliance.Rows(2)("complexchcode").ToString
                End If

                'panel compliance
                If dtCompliance.Rows.Count = 1 Then
                    ' The panel grows by 22 for each compliance row: 42 for one, 64 for two, 86
                    ' for three. A count of 0 or more than 3 leaves the height as it was.
                    pnlcompliance.HeightF = 42
                ElseIf dtCompliance.Rows.Count = 2 Then
                    pnlcompliance.HeightF = 64
                ElseIf dtCompliance.Rows.Count = 3 Then
                    pnlcompliance.HeightF = 86
                End If


                ' The DP details grid needs both rows in dtClientDetailsDP and pnPrintDptlbl = 1.
                ' That table is bound as is, with no per-client filter applied here.
                If dtClientDetailsDP.Rows.Count > 0 And pnPrintDptlbl = 1 Then
                    grConDPDetails.DataSource = dtClientDetailsDP

                    grConDPDetails.Visible = True
                    grConDPDetails.Width = 650
                    grvwDPDetails.OptionsPrint.PrintHeader = True
                    grvwDPDetails.OptionsView.ShowViewCaption = True
                Else
                    grConDPDetails.Visible = False
                    grvwDPDetails.OptionsPrint.PrintHeader = False
                    grvwDPDetails.OptionsView.ShowViewCaption = False
                End If

                ' The panel flags below can only hide the back-office band, company name, logo and
                ' address. Nothing in this handler turns them back on, so once hidden they stay
                ' hidden for later clients.
                If pnPrntBackOff = 0 Then
                    GroupHeader6.Visible = False
                End If

                If pnPrntCompName = 0 Then
                    xrlblCompanyHeader.Visible = False
                End If
                If pnPrntlogo = 0 Then
                    logoReportHeader.Visible = False
                End If
                ' The address lines are both blanked and hidden, so they neither print text nor
                ' take up space.
                If pnPrntaddres = 0 Then
                    xrlblcompanyadd1.Text = String.Empty
                    xrlblcompanyadd2.Text = String.Empty
                    xrlblcompanyadd3.Text = String.Empty
                    xrlblcompanyadd1.Visible = False
                    xrlblcompanyadd2.Visible = False
                    xrlblcompanyadd3.Visible = False
                End If
                If pnBackOffBreak = 1 Then GroupHeader6.PageBreak = DevExpress.XtraReports.UI.PageBreak.BeforeBand
                If pnPrntPageBrk = 1 Then GroupHeaderLogin.PageBreak = DevExpress.XtraReports.UI.PageBreak.BeforeBand

                If gEntityCode = HMTCODE Then
                    ' pbFirstTime lets the 50-unit width cut happen only once. Without it, each
                    ' printed name row would shrink these controls again; for example a 650-wide
                    ' table would drop to 600, then 550.
                    If pbFirstTime = False Then
                        Dim subject As Integer = 50
                        CType(rchtxtmatter, DevExpress.XtraReports.UI.XRRichText).WidthF = CType(rchtxtmatter, DevExpress.XtraReports.UI.XRRichText).WidthF - subject
                        CType(rchtxtFooter, DevExpress.XtraReports.UI.XRRichText).WidthF = CType(rchtxtFooter, DevExpress.XtraReports.UI.XRRichText).WidthF - subject
                        CType(tblBackoff, DevExpress.XtraReports.UI.XRTable).WidthF = CType(tblBackoff, DevExpress.XtraReports.UI.XRTable).WidthF - subject
                        CType(tblDpLog, DevExpress.XtraReports.UI.XRTable).WidthF = CType(tblDpLog, DevExpress.XtraReports.UI.XRTable).WidthF - subject
                        CType(tblTrade, DevExpress.XtraReports.UI.XRTable).WidthF = CType(tblTrade, DevExpress.XtraReports.UI.XRTable).WidthF - subject

                    End If
                    pbFirstTime = True
                End If

                dtbrokcode = moDataset.Tables(2)
                ' Table 2 holds broker rows for the client. The same filter is run again before
                ' each grid below, so every grid starts from a fresh row array.
                rows = dtbrokcode.Select("dpid = '" & strdpid & "' And clientid = '" & strcltid & "'")
                Dim dt As New DataTable
                ' A scratch buffer with 14 slots, of which indices 0 to 12 are used. It is
                ' overwritten for every row by the loops below.
                Dim strData(13) As String
                dt.Rows.Clear()
                Dim dbrokname As DataColumn = dt.Columns.Add("Name", GetType(String))
                Dim drepresentative As DataColumn = dt.Columns.Add("SEBI Registered Sub Code", GetType(String))
                Dim dapprovedperson As DataColumn = dt.Columns.Add("Intermediary Address line1", GetType(String))
                dt.Columns.Add("Intermediary Address line2", GetType(String))
                Dim daddress3 As DataColumn = dt.Columns.Add("Intermediary Address line3", GetType(String))
                Dim demail As DataColumn = dt.Columns.Add("Email ID", GetType(String))
                dt.Columns.Add("Intermediary Phone", GetType(String))
                Dim dmobile As DataColumn = dt.Columns.Add("Intermediary Mobile", GetType(String))
                dt.Columns.Add("Feild Extra 4", GetType(String))
                dt.Columns.Add("Sebino", GetType(String))
                Dim dwebsite As DataColumn = dt.Columns.Add("Website", GetType(String))
                dt.Columns.Add("firmname", GetType(String))
                dt.Columns.Add("exchange Segment", GetType(String))
                Dim dt3 As DataTable = New DataTable()
                ' dt3 gets one column per dt column, named after each caption. The captions are
                ' copied before they are renamed below, so each still equals its column name and
                ' dt3 ends up with the same thirteen names. The display captions are copied over
                ' later.
                For i = 0 To dt.Columns.Count - 1
                    Dim column As DataColumn = dt3.Columns.Add(dt.Columns(i).Caption)
                Next
                ' Captions, not column names, carry the printed headings. The column names stay
                ' equal to the source field names so the Select results can be read by name.
                dt.Columns("Name").Caption = "Name"
                dt.Columns("SEBI Registered Sub Code").Caption = "Registration Number"
                dt.Columns("Intermediary Address line1").Caption = "Address"
                dt.Columns("Intermediary Address line2").Caption = "Address Line 2"
                dt.Columns("Intermediary Address line3").Caption = "Address Line 3"
                dt.Columns("Email ID").Caption = "EmailId"
                dt.Columns("Intermediary Phone").Caption = "Phone"
                dt.Columns("Intermediary Mobile").Caption = "Mobile"
                dt.Columns("Feild Extra 4").Caption = "Extra Field"
                dt.Columns("Sebino").Caption = "Sebi No:"
                dt.Columns("Website").Caption = "Website"
                dt.Columns("firmname").Caption = "Firmname"
                dt.Columns("exchange Segment").Caption = "Exchange Segment"
                If rows.Length > 0 Then
                    For intStslen = 0 To rows.Length() - 1
                        strData(0) = rows(intStslen)("SEBI Registered Sub Code").ToString.Trim()
                        strData(1) = rows(intStslen)("Intermediary Address line1").ToString.Trim()
                        strData(2) = rows(intStslen)("Intermediary Address line2").ToString.Trim()
                        strData(3) = rows(intStslen)("Intermediary Address line3").ToString.Trim()
                        strData(4) = rows(intStslen)("Email ID").ToString.Trim()
                        strData(5) = rows(intStslen)("Intermediary Phone").ToString.Trim()
                        strData(6) = rows(intStslen)("Intermediary Mobile").ToString.Trim()
                        strData(7) = rows(intStslen)("Feild Extra 4").ToString.Trim()
                        strData(8) = rows(intStslen)("Sebino").ToString.Trim()
                        strData(9) = rows(intStslen)("Website").ToString.Trim()
                        strData(10) = rows(intStslen)("Name").ToString.Trim()
                        strData(11) = rows(intStslen)("firmname").ToString.Trim()
                        strData(12) = rows(intStslen)("exchange Segment").ToString.Trim()
                        ' Name is read into slot 10 but added first, to match dt's column order.
                        ' The firm name and exchange segment (slots 11 and 12) go last.
                        Dim row = dt.Rows.Add(strData(10), strData(0), strData(1), strData(2), strData(3), strData(4), strData(5), strData(6), strData(7), strData(8), strData(9), strData(11), strData(12))
                    Next
                End If
                ' The job-broker grid needs mnJobbrok = 1 and at least one broker row.
                If mnJobbrok = 1 And dt.Rows.Count > 0 Then
                    grConJobBrok.DataSource = dt
                    grConJobBrok.Visible = True
                    grConJobBrok.Width = 700
                    grvwJobBrok.OptionsPrint.PrintHeader = True
                    grvwJobBrok.OptionsView.ShowViewCaption = True
                Else
                    grConJobBrok.Visible = False
                    grvwJobBrok.OptionsPrint.PrintHeader = False
                    grvwJobBrok.OptionsView.ShowViewCaption = False
                End If
                rows = Nothing

                '----------------------------DELIVERY BROKER------------------------------

                Dim dtDeliBrok As New DataTable
                ' The delivery-broker grid shows only name, registration code and three address
                ' lines. Its captions use the same wording as the matching columns in dt.
                dtDeliBrok.Columns.Add("Name", GetType(String))
                Dim trepresentative As DataColumn = dtDeliBrok.Columns.Add("SEBI Registered Sub Code", GetType(String))
                Dim tapprovedperson As DataColumn = dtDeliBrok.Columns.Add("Intermediary Address line1", GetType(String))
                Dim taddress1 As DataColumn = dtDeliBrok.Columns.Add("Intermediary Address line2", GetType(String))
                dtDeliBrok.Columns.Add("Intermediary Address line3", GetType(String))


                dtDeliBrok.Columns("Name").Caption = "Name"
                dtDeliBrok.Columns("SEBI Registered Sub Code").Caption = "Registration Number"
                dtDeliBrok.Columns("Intermediary Address line1").Caption = "Address"
                dtDeliBrok.Columns("Intermediary Address line2").Caption = "Address Line 2"
                dtDeliBrok.Columns("Intermediary Address line3").Caption = "Address Line 3"


                rows = dtbrokcode.Select("dpid = '" & strdpid & "' And clientid = '" & strcltid & "'")

                If rows.Length > 0 Then
                    For intStslen = 0 To rows.Length() - 1
                        strData(0) = rows(intStslen)("SEBI Registered Sub Code").ToString.Trim()
                        strData(1) = rows(intStslen)("Intermediary Address line1").ToString.Trim()
                        strData(2) = rows(intStslen)("Intermediary Address line2").ToString.Trim()
                        strData(3) = rows(intStslen)("Intermediary Address line3").ToString.Trim()
                        strData(4) = rows(intStslen)("Name").ToString.Trim()

                        ' strData(4) holds Name here, so it is added first to match dtDeliBrok's
                        ' column order.
                        Dim row = dtDeliBrok.Rows.Add(strData(4), strData(0), strData(1), strData(2), strData(3))
                    Next
                End If
                ' (mnDelbrok = 1) yields True, which is -1 as an Integer, so And with the row
                ' count returns the count itself (-1 And 3 = 3). When the flag is not 1 the result
                ' is 0, so the grid shows only when the flag is 1 and rows exist.
                If ((mnDelbrok = 1) And dtDeliBrok.Rows.Count) > 0 Then
                    grConDelBrok.DataSource = dtDeliBrok
                    grConDelBrok.Visible = True
                    grConDelBrok.Width = 650
                    grvwDelBrok.OptionsPrint.PrintHeader = True
                    grvwDelBrok.OptionsView.ShowViewCaption = True
                Else
                    grConDelBrok.Visible = False
                    grvwDelBrok.OptionsPrint.PrintHeader = False
                    grvwDelBrok.OptionsView.ShowViewCaption = False
                End If
                ' Traces the client ids before the derivatives broker grid is filled.
                Logger.WriteLog(LogCategory.UserInterface, "Entered Group Report filling data source for Deri Broker - " & strdpid & " - " & strcltid)

                ' The printed headings set on dt are copied onto dt3 by position, which works
                ' because dt3's columns were created in the same order.
                For i = 0 To dt.Columns.Count - 1
                    dt3.Columns(i).Caption = dt.Columns(i).Caption
                Next
                dt3.Rows.Clear()
                rows = dtbrokcode.Select("dpid = '" & strdpid & "' And clientid = '" & strcltid & "'")

                ' Logs how many broker rows matched, before dt3 is filled.
                Logger.WriteLog(LogCategory.UserInterface, "Entered Group Report filling data source for Deri Broker - " & CStr(rows.Length))
                If rows.Length > 0 Then
                    For intStslen = 0 To rows.Length() - 1
                        strData(0) = rows(intStslen)("SEBI Registered Sub Code").ToString.Trim()
                        strData(1) = rows(intStslen)("Intermediary Address line1").ToString.Trim()
                        strData(2) = rows(intStslen)("Intermediary Address line2").ToString.Trim()
                        strData(3) = rows(intStslen)("Intermediary Address line3").ToString.Trim()
                        strData(4) = rows(intStslen)("Email ID").ToString.Trim()
                        strData(5) = rows(intStslen)("Intermediary Phone").ToString.Trim()
                        strData(6) = rows(intStslen)("Intermediary Mobile").ToString.Trim()
                        strData(7) = rows(intStslen)("Feild Extra 4").ToString.Trim()
                        strData(8) = rows(intStslen)("Sebino").ToString.Trim()
                        strData(9) = rows(intStslen)("Website").ToString.Trim()
                        strData(10) = rows(intStslen)("Name").ToString.Trim()
                        strData(11) = rows(intStslen)("firmname").ToString.Trim()
                        strData(12) = rows(intStslen)("exchange Segment").ToString.Trim()
                        ' The argument order matches the one used for dt above, so dt3's rows line
                        ' up with its copied captions.
                        dt3.Rows.Add(strData(10), strData(0), strData(1), strData(2), strData(3), strData(4), strData(5), strData(6), strData(7), strData(8), strData(9), strData(11), strData(12))
                    Next
                End If

                ' Logs the dt3 row count and mnDeribrok, the two values that decide whether the
                ' derivatives grid is shown.
                Logger.WriteLog(LogCategory.UserInterface, "Entered Group Report filling data source for Deri Broker - " & CStr(dt3.Rows.Count) & "  -" & CStr(mnDeribrok))
                If mnDeribrok = 1 And dt3.Rows.Count > 0 Then
                    grConDeriBrok.DataSource = dt3
                    grConDeriBrok.Visible = True
                    grConDeriBrok.Width = 700
                    grvwDeriBrok.OptionsPrint.PrintHeader = True
                    grvwDeriBrok.OptionsView.ShowViewCaption = True
                Else
                    grConDeriBrok.Visible = False
                    grvwDeriBrok.OptionsPrint.PrintHeader = False
                    grvwDeriBrok.OptionsView.ShowViewCaption = False

                End If
                rows = Nothing
                '----------------------------SEGMENT------------------------------
                Dim dtseg As New DataTable
                ' The segment grid reuses the broker rows but shows only name, registration code
                ' and exchange segment.
                Dim sname As DataColumn = dtseg.Columns.Add("Name", GetType(String))
                Dim ssebi As DataColumn = dtseg.Columns.Add("SEBI Registered Sub Code", GetType(String))
                dtseg.Columns.Add("Exchange Segment", GetType(String))
                dtseg.Columns("Name").Caption = "Name"
                dtseg.Columns("SEBI Registered Sub Code").Caption = "complexchcode"
                dtseg.Columns("Exchange Segment").Caption = "Segments"

                rows = dtbrokcode.Select("dpid = '" & strdpid & "' And clientid = '" & strcltid & "'")
                If rows.Length > 0 Then
                    For intStslen = 0 To rows.Length() - 1
                        strData(0) = rows(intStslen)("Name").ToString.Trim()
                        strData(1) = rows(intStslen)("SEBI Registered Sub Code").ToString.Trim()
                        strData(2) = rows(intStslen)("Exchange Segment").ToString.Trim()
                        ' Each broker row becomes one segment row, so a broker listed under two
                        ' segments appears twice.
                        Dim row = dtseg.Rows.Add(strData(0), strData(1), strData(2))
                    Next
                End If
                ' This uses the same Boolean-to-Integer And as the delivery grid: -1 And count
                ' gives the count, so the grid shows only with mnsegment = 1 and at least one row.
                If ((mnsegment = 1) And dtseg.Rows.Count) > 0 Then
                    grConSegment.DataSource = dtseg
                    grConSegment.Visible = True
                    grConSegment.Width = 650
                    grvwSegment.OptionsPrint.PrintHeader = True
                    grvwSegment.OptionsView.ShowViewCaption = True
                Else
                    grConSegment.Visible = False
                    grvwSegment.OptionsPrint.PrintHeader = False
                    grvwSegment.OptionsView.ShowViewCaption = False
                End If
            End If
            ' Runs after both a cancelled blank-name row and a fully filled row. It is skipped
            ' only when an exception jumps to the Catch.
            removeItemFromDictionary()
        Catch ex As Exception
            Dim lnLineNo As Integer
            If Regex.IsMatch(ex.StackTrace, "[a-zA-Z]:line ([0-9]+)", RegexOptions.None, TimeSpan.FromSeconds(1)) Then
                ' The number is used only when the match starts after position 0. If there is no
                ' match, or the match is at position 0, lnLineNo stays 0.
                If Val(Regex.Match(ex.StackTrace, "[a-zA-Z]:line ([0-9]+)", RegexOptions.None, TimeSpan.FromSeconds(1)).Index) > 0 Then lnLineNo = CInt(Regex.Match(ex.StackTrace, "[a-zA-Z]:line ([0-9]+)", RegexOptions.None, TimeSpan.FromSeconds(1)).Groups(1).Value)
            End If
            ' The exception is reported through nameRpt1 with the report name, this method's name
            ' and gErrorStatus, instead of being rethrown.
            nameRpt1(lnLineNo, ex.Message, Me.Name, System.Reflection.MethodBase.GetCurrentMethod.Name, gErrorStatus, Nothing)
        End Try

    End Sub
End Class
