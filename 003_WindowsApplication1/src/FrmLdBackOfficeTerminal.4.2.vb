' Loads and edits back-office terminal parameters held in the termin table over the cmldlink link,
' along with the firm, product and exchange lookups that the editors use. Toolbar events drive the
' form: Find opens a common search dialog, and the terminal and firm it returns go to
' DisplayRecords, which fills the editors and then calls GetFirmNumberGrid to tick the firms
' linked to that terminal. Module fields carry state between calls. DisplayRecords sets moFirm,
' which GetProductCategory and Refresh read; moAllFirm and moDTFirmNumber back the firm grid; and
' mcuact holds the action letter that GetProductCategory and GetExchange use to decide whether to
' filter by firm. Every query goes through LD_DataTable with the global user credentials and
' gcDataString(0). Option Compare Text makes every = and <> string comparison here
' case-insensitive.
Option Compare Text

Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.Utils
Imports DevExpress.XtraEditors

Partial Public Class FrmLdBackOfficeTerminal
    Inherits DevExpress.XtraEditors.XtraForm

    ''Added to fill Firmnumber Details
#Region "Form Cntrl_Events"

    ''' <summary>
    ''' Sends the terminal parameter grid view to the spreadsheet form, with this form passed as the
    ''' owner.
    ''' </summary>
    Private Sub FrmLdTerminalParameters_frmExcel() Handles Me.frmExcel
        Try
            FrmSpreadSheet.ShowDocument(grVwTerminalParam, Me, True, Nothing, Nothing, False, False, False)
        Catch ex As Exception
            ' Every handler and loader here passes its exceptions to CatchOperations with this
            ' form, so a failed query or missing control ends the method quietly instead of
            ' reaching the event caller.
            CatchOperations(ex, Me)
        End Try
    End Sub

    Private Sub FrmLdTerminalParameters_frmExit() Handles Me.frmExit
        Try
            If Windows.Forms.DialogResult.Yes = XtraMessageBox.Show("Do You want to Exit", "ZENSATRO - Back Office Terminal", MessageBoxButtons.YesNo) Then
                ' The flag is set before Close is called, so it is already true when any closing
                ' event of the form runs.
                mbFormClose = True

                ' These main menu items are re-enabled only on a confirmed exit, including the
                ' item that opens this form; answering No leaves them as they were.
                With frmMenu
                    .mnucompparameter.Enabled = True
                    .mnCompany.Enabled = True
                    .mnumandatory.Enabled = True
                    .mnuResetDisplay.Enabled = True
                    'Autho Settings
                    .mnuLdBackOfficeTerminal.Enabled = True
                End With
                Me.Close()
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    Private Sub FrmLdTerminalParameters_frmFind() Handles Me.frmFind
        Try
            ' A new search form is built on each Find and disposed at the end of the handler.
            Dim lcFindForm As New frmCommonSearch
            Dim lcSearchQuesry As String
            lcSearchQuesry = ""
            pHelpon = ""
            ' The code below reads element 0 of the returned string as the firm number and element
            ' 1 as the terminal.
            lcSearchQuesry = " select termin.firmnumber as ""Firm Number"",termin.termin as ""Terminal"",termin.exchange as ""Exchange"" from termin@cmldlink"

            With lcFindForm
                .pcSearchFormCap = " Find : Terminal Parameters"
                .StartPosition = FormStartPosition.CenterScreen
                .SearchSQL = lcSearchQuesry
                ' Each entry pairs a display caption with its column, using § between caption and
                ' column and ¥ between entries.
                .SearchFiledsList = "Firm Number§termin.firmnumber¥Exchange§termin.exchange¥Terminal§termin.termin"
                .ShowDialog()
            End With

            Dim lcStrSearchReturnString() As String
            ' Split runs before the empty check; an empty return gives a single empty element, so
            ' indexes 0 and 1 are read only inside the If.
            lcStrSearchReturnString = Split(lcFindForm.pcSearchRetString, "¥")
            If lcFindForm.pcSearchRetString <> "" Then
                ' DisplayRecords already calls GetFirmNumberGrid with the terminal alone. This
                ' second call also passes the chosen firm, so for terminal T1 and firm F2 only F2
                ' ends up ticked.
                DisplayRecords(lcStrSearchReturnString(1))
                GetFirmNumberGrid(lcStrSearchReturnString(1), lcStrSearchReturnString(0))
            End If
            lcFindForm.Dispose()

        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    Private Sub FrmLdTerminalParameters_frmSave() Handles Me.frmSave
        Try
            ' Checks run in order and stop at the first blank field, showing a tooltip beside it;
            ' GetProcedure runs only when the user confirms and every check passes.
            If Windows.Forms.DialogResult.Yes = XtraMessageBox.Show("Do You want to Save this Record", "ZENSATRO - Back Office Terminal", MessageBoxButtons.YesNo) Then
                If leexchangeCode.Text = "" Then
                    moccmToolTip.ShowToolTip(leexchangeCode, "Exchange cannot be left Blank", System.Drawing.SystemIcons.Exclamation.ToBitmap, ToolTipLocation.LeftBottom, True)
                    Exit Sub
                End If
                If cTxtTerminalNo.Text = "" Then
                    moccmToolTip.ShowToolTip(cTxtTerminalNo, "Terminal Code cannot be left blank", System.Drawing.SystemIcons.Exclamation.ToBitmap, ToolTipLocation.LeftBottom, True)
                    Exit Sub
                End If
                If cTxtIncludeExcludeCode.Text = "" Then
                    moccmToolTip.ShowToolTip(cTxtIncludeExcludeCode, "Include/Exclude cannot be left Blank", System.Drawing.SystemIcons.Exclamation.ToBitmap, ToolTipLocation.LeftBottom, True)
                    Exit Sub
                End If
                ' The jobbing client and pro client codes are alternatives: the check fails only
                ' when both are blank, so either one alone is enough.
                If cTxtJobbingClient.Text = "" And cTxtBlankCode.Text = "" Then
                    moccmToolTip.ShowToolTip(cTxtJobbingClient, "Terminal Details not Provided", System.Drawing.SystemIcons.Exclamation.ToBitmap, ToolTipLocation.LeftBottom, True)
                    Exit Sub
                End If
                If cTxtDeliveryCode.Text = "" Then
                    moccmToolTip.ShowToolTip(cTxtDeliveryCode, "Terminal Details not Provided", System.Drawing.SystemIcons.Exclamation.ToBitmap, ToolTipLocation.LeftBottom, True)
                    Exit Sub
                End If
                If LeProductCategory.Text = "" Then
                    moccmToolTip.ShowToolTip(LeProductCategory, "Product Description cannot be left blank", System.Drawing.SystemIcons.Exclamation.ToBitmap, ToolTipLocation.LeftBottom, True)
                    Exit Sub
                End If
                If cTxtdelCharInCode.Text = "" Then
                    moccmToolTip.ShowToolTip(cTxtdelCharInCode, "Character Code can not be Empty", System.Drawing.SystemIcons.Exclamation.ToBitmap, ToolTipLocation.LeftBottom, True)
                    ' This is the only check that also moves focus to the blank control.
                    cTxtdelCharInCode.Focus()
                    Exit Sub
                End If
                GetProcedure()
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

#End Region

    ''' <summary>
    ''' Binds the firm grid and the firm combo to every firm in tblfirmcreation, with each grid row
    ''' unchecked.
    ''' </summary>
    Private Sub GetAllFirmNumber()
        ''Get All Firm Number from Table
        Try
            Dim lcstrSQLQuery As String
            Dim lcstrErrorMessage As String

            lcstrSQLQuery = ""
            lcstrErrorMessage = ""

            ' The literal 0 gives every row an unchecked Select flag, which GetFirmNumberGrid
            ' later sets to 1 for firms linked to a terminal.
            lcstrSQLQuery = "select 0 as ""Select"",Firm.cuserfirmcode as ""FirmNumber"" ,firm.cfirmname as ""Firm"" from tblfirmcreation@cmldlink Firm"
            moAllFirm = LD_DataTable(lcstrSQLQuery, gcUserId, gcUserPass, gcDataString(0), lcstrErrorMessage)

            ' The old binding is cleared before moAllFirm is bound again.
            GrConFirmNumber.DataSource = Nothing
            GrConFirmNumber.DataSource = moAllFirm

            With CmbFirmNumber
                ' The combo gets its own table from a second run of the same query, so ticking
                ' rows in moAllFirm does not touch the combo's rows; it shows the firm name and
                ' holds the firm number as its value.
                .Properties.DataSource = LD_DataTable(lcstrSQLQuery, gcUserId, gcUserPass, gcDataString(0), lcstrErrorMessage)
                .Properties.DisplayMember = "Firm"
                .Properties.ValueMember = "FirmNumber"
            End With

        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    Private Sub Refresh()
        Try
            If DialogResult.Yes = XtraMessageBox.Show("Do you want to Refresh ", "ZENSATRO - Back Office Terminal", MessageBoxButtons.YesNo) Then
                ' With mcuact set to R, GetProductCategory and GetExchange take their unfiltered
                ' branches.
                mcuact = "R"
                DnFillDisplay1.Enabled = True
                moldCommonFunction.LD_EnableChange(Me, False)
                moldToolBar.LD_EnableDisableToolBar(LDBarManager, "Save")

                ' GetDataNavigator orders this table by terminal, so row 0 is the lowest terminal
                ' code; with no rows nothing is redisplayed.
                If moDtDataNavigator.Rows.Count > 0 Then
                    DisplayRecords(moDtDataNavigator.Rows(0).Item("termin").ToString.Trim)
                    ' moFirm is the firm that DisplayRecords has just read from that terminal's
                    ' first row, so the grid is narrowed to that firm.
                    GetFirmNumberGrid(moDtDataNavigator.Rows(0).Item("termin").ToString.Trim, moFirm)
                End If

            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Rebinds the firm grid to a fresh list of all firms. For a non-empty terminal it then ticks
    ''' each firm that has a termin row for that terminal, and for Firm as well when one is given,
    ''' and shows the first such firm's name in the combo. An empty terminal leaves every row
    ''' unchecked.
    ''' </summary>
    Private Sub GetFirmNumberGrid(ByVal Termin As String, Optional ByVal Firm As String = Nothing)
        ''Get Firm Number from Table
        Try
            Dim lcstrSQLQuery As String
            Dim lcstrErrorMessage As String

            lcstrSQLQuery = ""
            lcstrErrorMessage = ""

            lcstrSQLQuery = "select 0 as ""Select"",Firm.cuserfirmcode as ""FirmNumber"" ,firm.cfirmname as ""Firm"" from tblfirmcreation@cmldlink Firm"
            moAllFirm = LD_DataTable(lcstrSQLQuery, gcUserId, gcUserPass, gcDataString(0), lcstrErrorMessage)
            GrConFirmNumber.DataSource = moAllFirm

            If Termin <> String.Empty Then
                lcstrSQLQuery = ""
                lcstrErrorMessage = ""
                lcstrSQLQuery = lcstrSQLQuery & " select distinct 0 as ""Select"" ,termin.firmnumber as ""FirmNumber"", tblfirmcreation.cfirmname as ""Firm"""
                lcstrSQLQuery = lcstrSQLQuery & " from termin@cmldlink, tblfirmcreation@cmldlink"
                lcstrSQLQuery = lcstrSQLQuery & " where(termin.firmnumber = tblfirmcreation.cuserfirmcode)"
                ' Single quotes are doubled before they go into the literal, so O'K becomes
                ' 'O''K'.
                lcstrSQLQuery = lcstrSQLQuery & " and termin.termin ='" & Replace(Termin, "'", "''") & "' "
                ' Firm defaults to Nothing, and VB string comparison treats Nothing as equal to
                ' "", so the firm filter is added only when a firm is passed.
                If Firm <> "" Then
                    lcstrSQLQuery = lcstrSQLQuery & " and termin.firmnumber ='" & Replace(Firm, "'", "''") & "' "
                End If
                lcstrSQLQuery = lcstrSQLQuery & " order by termin.firmnumber"

                moDTFirmNumber = LD_DataTable(lcstrSQLQuery, gcUserId, gcUserPass, gcDataString(0), lcstrErrorMessage)

                If moDTFirmNumber IsNot Nothing Then
                    If moDTFirmNumber.Rows.Count > 0 Then
                        For lcGrRow As Integer = 0 To moDTFirmNumber.Rows.Count
                            ' The check editor maps 1 to checked and maps 0 and null to unchecked,
                            ' which matches the numeric Select column.
                            With RepositoryItemCheckEdit1
                                .ValueChecked = CDec(1)
                                .ValueUnchecked = CDec(0)
                                .ValueGrayed = CDec(0)
                                .NullStyle = DevExpress.XtraEditors.Controls.StyleIndeterminate.Unchecked
                                .NullText = CDec(0)
                            End With
                            ''Note:-Enter the Firm Number got from table to get grid the details 
                            Dim lcItem = From myTable1 In moAllFirm.Rows.Cast(Of DataRow)()
                                         Join myTable2 In moDTFirmNumber.AsEnumerable _
                                         On myTable1.Item("FirmNumber") Equals myTable2.Item("FirmNumber")
                                         Select myTable1
                            ' The join matches moAllFirm rows to the linked firms by FirmNumber,
                            ' and each match gets Select = 1; if the terminal exists only under F1
                            ' and F3, just those two rows are ticked. ToList builds the full
                            ' result before any row is edited.
                            For Each dr As DataRow In lcItem.ToList
                                dr("Select") = 1
                            Next
                            GrConFirmNumber.DataSource = moAllFirm
                            GrVwFirmNumber.Columns("Select").ColumnEdit = RepositoryItemCheckEdit1
                        Next
                        ' The combo text is cleared and then set to the name of the first linked
                        ' firm, which the firm-number order makes the lowest firm number.
                        CmbFirmNumber.Text = ""
                        CmbFirmNumber.Text = moDTFirmNumber.Rows(0).Item("Firm").ToString.Trim
                    End If
                End If
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Binds the product lookup to product codes and descriptions. For insert (I) the firm filter
    ''' comes from the combo's edit value, and for update (U) it comes from moFirm; any other action
    ''' lists every product with its firm.
    ''' </summary>
    Private Sub GetProductCategory()
        Try
            Dim lcstrSQLQuery As String
            Dim lcstrErrorMessage As String

            Dim lcRow As Integer = 0
            lcstrSQLQuery = ""
            lcstrErrorMessage = ""
            Dim lcdtProCat As New DataTable
            Dim lcFirmNumString As String = ""

            'Replaced the firm number where clause over group number
            If mcuact = "I" Or mcuact = "U" Then
                lcstrSQLQuery = lcstrSQLQuery & " select tblpro.nproductcode as ""ProductCode"",tblPro.cproductdescription as ""Description""  from ldbo.tblproductinformation@cmldlink tblPro "
                If mcuact = "I" Then
                    ' An edit value such as "F1, F2" becomes ('F1','F2') for the IN clause; only a
                    ' comma followed by a space counts as a separator.
                    lcFirmNumString = String.Format("('{0}')", CmbFirmNumber.EditValue.ToString.Trim.Replace("'", "''").Replace(", ", "','"))
                Else
                    If moFirm <> "" Then
                        lcFirmNumString = String.Format("('{0}')", moFirm.Trim.Replace("'", "''").Replace(", ", "','"))
                    End If
                End If

                ' On update with an empty moFirm no where clause is added, so every product is
                ' listed.
                If lcFirmNumString <> "" Then
                    lcstrSQLQuery = lcstrSQLQuery & " where tblpro.CFIRMNUMBER in " & lcFirmNumString
                End If
            Else
                lcstrSQLQuery = lcstrSQLQuery & " select tblpro.nproductcode as ""ProductCode"",tblPro.cproductdescription as ""Description"" ,tblPro.cfirmnumber as ""Firm"" from ldbo.tblproductinformation@cmldlink tblPro "
            End If

            ' The lookup shows Description and stores ProductCode as its value.
            lcdtProCat = LD_DataTable(lcstrSQLQuery, gcUserId, gcUserPass, gcDataString(0), lcstrErrorMessage)
            With LeProductCategory
                .Properties.DataSource = lcdtProCat
                .Properties.DisplayMember = "Description"
                .Properties.ValueMember = "ProductCode"
            End With
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Binds the exchange lookup to distinct exchange codes from compcomb. For insert and update
    ''' they are limited to the firms in the combo's edit value; otherwise every code is listed in
    ''' order.
    ''' </summary>
    Private Sub GetExchange()
        Try
            Dim lcstrErrorMessage As String
            Dim lcstrSQLQuery As String
            lcstrErrorMessage = ""
            lcstrSQLQuery = ""
            Dim lcFirmNum As String
            Dim lcdtExch As New DataTable
            ' The combo's edit value is read as a string and used only in the insert and update
            ' branches.
            lcFirmNum = CmbFirmNumber.EditValue
            If mcuact = "I" Or mcuact = "U" Then
                lcstrSQLQuery = lcstrSQLQuery & " select distinct compcomb.exchcode as ""Exchange Code"" from compcomb@cmldlink where compcomb.firmnumber in  "
                ' A trailing comma is dropped and then every comma becomes a separator, so
                ' "F1,F2," gives ('F1','F2'). Without a trailing comma only ", " splits, so "F1,
                ' F2" also gives ('F1','F2').
                If lcFirmNum.EndsWith(",") Then
                    lcstrSQLQuery = lcstrSQLQuery & String.Format("('{0}')", lcFirmNum.Substring(0, lcFirmNum.Length - 1).Replace("'", "''").Replace(",", "','"))
                Else
                    lcstrSQLQuery = lcstrSQLQuery & String.Format("('{0}')", lcFirmNum.Replace("'", "''").Replace(", ", "','"))
                End If
            Else
                lcstrSQLQuery = lcstrSQLQuery & " select distinct compcomb.exchcode as ""Exchange Code"" from compcomb@cmldlink order by compcomb.exchcode"
            End If
            lcdtExch = LD_DataTable(lcstrSQLQuery, gcUserId, gcUserPass, gcDataString(0), lcstrErrorMessage)

            With leexchangeCode
                ' When the query returns no rows, the lookup keeps its previous data source.
                If lcdtExch.Rows.Count > 0 Then
                    .Properties.DataSource = lcdtExch
                    .Properties.DisplayMember = "Exchange Code"
                    .Properties.ValueMember = "Exchange Code"
                    .IsPopupOpen.Equals(False)
                End If
            End With

        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Loads every terminal with its exchange, ordered by terminal. The same table feeds the
    ''' navigator and gives Refresh its first row.
    ''' </summary>
    Private Sub GetDataNavigator()
        Try
            Dim lcstrSQLQuery As String
            Dim lcstrErrorMessage As String
            lcstrSQLQuery = ""
            lcstrErrorMessage = ""

            lcstrSQLQuery = lcstrSQLQuery & " select termin.exchange, termin.termin from termin@cmldlink order by termin.termin"

            moDtDataNavigator = LD_DataTable(lcstrSQLQuery, gcUserId, gcUserPass, gcDataString(0), lcstrErrorMessage)

            DnFillDisplay1.DataSource = moDtDataNavigator
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Binds the grid of all terminal parameters, ordered by terminal, and sets fixed column
    ''' widths.
    ''' </summary>
    Private Sub GetGridDetails()
        Try
            Dim lcstrSQLQuery As String
            lcstrSQLQuery = ""

            lcstrSQLQuery = lcstrSQLQuery & " select termin.firmnumber as ""Firm Number"",termin.exchange as ""Exchange"",termin.termin as ""Terminal Code"","
            lcstrSQLQuery = lcstrSQLQuery & " termin.cinternetterminal as ""Internal terminal"", termin.inccode as ""Code"", termin.clientocode as ""Client Code"", termin.charincode as ""Character"","
            lcstrSQLQuery = lcstrSQLQuery & " termin.charwhere as ""Appearance"", termin.delocode as ""Del Code"", termin.nproductcode as ""Product Code"", termin.leftchars as ""Left Characters"", termin.rightchars as ""Rigth Characters"","
            lcstrSQLQuery = lcstrSQLQuery & " termin.blankocode as ""Pro Client Code"" from termin@cmldlink order by termin.termin"


            Dim lcstrErrorMessage As String
            lcstrErrorMessage = ""
            Dim lcdt As New DataTable

            lcdt = LD_DataTable(lcstrSQLQuery, gcUserId, gcUserPass, gcDataString(0), lcstrErrorMessage)

            grConTerminalParameter.DataSource = lcdt

            SetGridFeatures(grVwTerminalParam)

            ' Each caption must match a query alias exactly, including "Rigth Characters"; a
            ' renamed alias makes its Columns lookup fail, and the rest of the widths are skipped
            ' through CatchOperations.
            grVwTerminalParam.Columns("Firm Number").Width = "100"
            grVwTerminalParam.Columns("Exchange").Width = "80"
            grVwTerminalParam.Columns("Terminal Code").Width = "110"
            grVwTerminalParam.Columns("Internal terminal").Width = "110"
            grVwTerminalParam.Columns("Code").Width = "80"
            grVwTerminalParam.Columns("Client Code").Width = "80"
            grVwTerminalParam.Columns("Character").Width = "80"
            grVwTerminalParam.Columns("Appearance").Width = "80"
            grVwTerminalParam.Columns("Del Code").Width = "80"
            grVwTerminalParam.Columns("Product Code").Width = "100"
            grVwTerminalParam.Columns("Left Characters").Width = "120"
            grVwTerminalParam.Columns("Rigth Characters").Width = "120"
            grVwTerminalParam.Columns("Pro Client Code").Width = "120"

        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Loads one terminal joined with its product, fills the editors from it, looks up the account
    ''' name for each of the three owner codes in ldfibs, then refreshes the firm grid for the
    ''' terminal.
    ''' </summary>
    Private Sub DisplayRecords(ByVal TerminalCode As String)
        Try
            Dim lcSQLQuery As String
            lcSQLQuery = ""
            Dim lcSQLQueryForOOWNCODE As String
            Dim lcSQLQueryForBlankoOWNCODE As String
            Dim lcSQLQueryForDeliveryOWNCODE As String

            lcSQLQuery = lcSQLQuery & " select termin.firmnumber as ""FirmNumber"",termin.exchange as ""Exchange"",termin.termin as ""Terminal Code"","
            lcSQLQuery = lcSQLQuery & " termin.cinternetterminal as ""Internalterminal"", termin.inccode , termin.clientocode, termin.charincode as ""Character"","
            lcSQLQuery = lcSQLQuery & " termin.charwhere as ""Appearance"", termin.delocode, termin.nproductcode,  tblproduct.cproductdescription as ""Description"" , termin.leftchars as ""Left Characters"", termin.rightchars as ""Rigth Characters"","
            lcSQLQuery = lcSQLQuery & " termin.blankocode as ""Pro Client Code""  from termin@cmldlink,tblproduct@cmldlink"
            lcSQLQuery = lcSQLQuery & " where termin.termin = '" & Replace(TerminalCode, "'", "''") & "' "
            ' Because of the join on firm and product code, a terminal whose product has no
            ' tblproduct row for its firm returns no rows, and the editors keep their earlier
            ' values.
            lcSQLQuery = lcSQLQuery & " and termin.firmnumber=tblproduct.cfirmnumber"
            lcSQLQuery = lcSQLQuery & " and termin.nproductcode=tblproduct.nproductcode"

            lcSQLQueryForOOWNCODE = ""

            Dim lcErrorMessage As String
            Dim lcdt As New DataTable
            Dim lcdt1 As DataTable
            Dim lcExchange As String

            lcErrorMessage = ""
            Dim lcProductCategory As String
            lcProductCategory = ""
            lcExchange = ""
            lcdt = LD_DataTable(lcSQLQuery, gcUserId, gcUserPass, gcDataString(0), lcErrorMessage)
            ' Only the first row is used when the terminal exists under several firms, and moFirm
            ' takes that row's firm number.
            If lcdt.Rows.Count > 0 Then
                moFirm = lcdt.Rows(0).Item("FirmNumber").ToString.Trim
                lcExchange = lcdt.Rows(0).Item("Exchange").ToString.Trim
                leexchangeCode.Text = lcExchange
                cTxtTerminalNo.Text = lcdt.Rows(0).Item("Terminal Code").ToString.Trim
                cTxtIncludeExcludeCode.Text = lcdt.Rows(0).Item("inccode").ToString.Trim
                cTxtJobbingClient.Text = lcdt.Rows(0).Item("clientocode").ToString.Trim
                cTxtdelCharInCode.Text = lcdt.Rows(0).Item("Character").ToString.Trim
                ' Under Option Compare Text, a stored "y" also checks the box.
                If lcdt.Rows(0).Item("Internalterminal").ToString.Trim = "Y" Then
                    ChkInternalTerminal.CheckState = CheckState.Checked
                Else
                    ChkInternalTerminal.CheckState = CheckState.Unchecked
                End If
                CmbcharAppearanceIncode.Text = lcdt.Rows(0).Item("Appearance").ToString.Trim
                cTxtDeliveryCode.Text = lcdt.Rows(0).Item("delocode").ToString.Trim
                SPLeftChar.Text = lcdt.Rows(0).Item("Left Characters").ToString.Trim
                SpRightChar.Text = lcdt.Rows(0).Item("Rigth Characters").ToString.Trim
                cTxtBlankCode.Text = lcdt.Rows(0).Item("Pro Client Code").ToString.Trim
                lcProductCategory = lcdt.Rows(0).Item("Description").ToString.Trim
                LeProductCategory.Text = lcProductCategory
            End If

            ' This lookup and the two after it read the codes from the text boxes rather than from
            ' lcdt, so when no terminal row was found they use whatever codes were already on
            ' screen. Each name box is cleared when ldfibs has no match.
            lcSQLQueryForOOWNCODE = " select ldfibs.fibsacct from ldfibs@cmldlink where  ldfibs.oowncode='" & Replace(cTxtJobbingClient.Text, "'", "''") & "' "

            lcdt1 = New DataTable
            lcdt1 = LD_DataTable(lcSQLQueryForOOWNCODE, gcUserId, gcUserPass, gcDataString(0), lcErrorMessage)
            If lcdt1.Rows.Count > 0 Then
                cTxtJobbingClientName.Text = lcdt1.Rows(0).Item("fibsacct").ToString.Trim
            Else
                cTxtJobbingClientName.Text = ""
            End If

            lcSQLQueryForBlankoOWNCODE = ""
            lcSQLQueryForBlankoOWNCODE = " select ldfibs.fibsacct from ldfibs@cmldlink where  ldfibs.oowncode='" & Replace(cTxtBlankCode.Text, "'", "''") & "' "

            Dim lcdt2 As New DataTable
            lcdt2 = LD_DataTable(lcSQLQueryForBlankoOWNCODE, gcUserId, gcUserPass, gcDataString(0), lcErrorMessage)
            If lcdt2.Rows.Count > 0 Then
                cTxtProClientName.Text = lcdt2.Rows(0).Item("fibsacct").ToString.Trim
            Else
                cTxtProClientName.Text = ""
            End If

            lcSQLQueryForDeliveryOWNCODE = ""
            lcSQLQueryForDeliveryOWNCODE = " select ldfibs.fibsacct from ldfibs@cmldlink where  ldfibs.oowncode='" & Replace(cTxtDeliveryCode.Text, "'", "''") & "' "

            Dim lcdt4 As New DataTable
            lcdt4 = LD_DataTable(lcSQLQueryForDeliveryOWNCODE, gcUserId, gcUserPass, gcDataString(0), lcErrorMessage)
            If lcdt4.Rows.Count > 0 Then
                cTxtDeliveryClientName.Text = lcdt4.Rows(0).Item("fibsacct").ToString.Trim
            Else
                cTxtDeliveryClientName.Text = ""
            End If

            ' Passing only the terminal ticks every firm that has this terminal, not only moFirm.
            GetFirmNumberGrid(cTxtTerminalNo.Text)
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
End Class
