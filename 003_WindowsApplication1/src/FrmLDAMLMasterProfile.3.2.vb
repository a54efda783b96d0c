' Maintains anti-money-laundering limit profiles, each tied to a set of firms. It validates
' turnover, receipt and payment limits and saves them through one stored procedure, then reloads
' the view. Find and Browse each return a profile code and a firm number. These feed
' GetDisplayRecord, which fills the text fields, and GetFirmNumberGrid, which ticks that profile's
' firms in the firm grid. The form-level mcuact flag selects the action: "I" takes firms from the
' combo, other values take them from the ticked grid rows, and "D" requires at least one ticked
' row. After a successful save, mcuact is set back to "R". Option Compare Text makes string
' comparisons such as mcuact = "D" case-insensitive throughout the file.
Option Compare Text

Imports WindowsApplication1.LDToolBar
Imports System.IO
Imports DevExpress.XtraEditors
Imports DevExpress.XtraSpellChecker
Imports DevExpress.XtraGrid.Views
Imports System.Runtime.InteropServices
Imports DevExpress.XtraGrid
Imports DevExpress.XtraPrinting
Imports System.Drawing.Printing
Imports System.ComponentModel
Imports CCMUpdate

Partial Public Class FrmLDAMLMasterProfile
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

#Region "Variables"
#End Region

    ''' <summary>
    ''' Validates the form, packs every field into a parameter list and runs the save procedure; on
    ''' success it locks the form and reloads every view from the database.
    ''' </summary>
    Private Sub GetProcedure()
        Try

            If cTxtAMCProfileCode.Text = "" Then
                moCcmToolTip.ShowToolTip(cTxtAMCProfileCode, "AML Profile Code Cannot be left Blank.", SystemIcons.Information.ToBitmap, DevExpress.Utils.ToolTipLocation.RightBottom,)
                Exit Sub
            End If

            If Convert.ToDouble(IIf(cTxtTotalReceipt.Text.Trim = "", "0", cTxtTotalReceipt.Text.Trim)) < Convert.ToDouble(IIf(cTxtDailyReceipt.Text.Trim = "", "0", cTxtDailyReceipt.Text.Trim)) Then
                XtraMessageBox.Show("Daily Receipt Cheque cannot be Greater than Total Receipt in a year.", "ZENSATRO: AML Master Profile")
                cTxtDailyReceipt.Focus()
                Exit Sub
            End If

            If Convert.ToDouble(IIf(cTxtTotalPaymets.Text.Trim = "", "0", cTxtTotalPaymets.Text.Trim)) < Convert.ToDouble(IIf(cTxtDailyPayment.Text.Trim = "", "0", cTxtDailyPayment.Text.Trim)) Then
                XtraMessageBox.Show("Daily Payment Cheque cannot be Greater than Total Payment in a year.", "ZENSATRO: AML Master Profile")
                cTxtDailyPayment.Focus()
                Exit Sub
            End If

            Dim Param As New ArrayList
            Dim i As Integer
            Dim cSql As String
            ' Moves focus off the current grid row before the Select cells are read, so the loop
            ' below reads a check box that is still being edited with its new value.
            grVwFirm.FocusedRowHandle = grVwFirm.RowCount()
            cSql = ""


            ' Builds a comma list with a trailing comma from the ticked rows. Example: firms 10
            ' and 12 ticked gives "10,12,".
            For i = 0 To grVwFirm.RowCount() - 1 Step 1
                If grVwFirm.GetRowCellValue(i, "Select") = 1 Then
                    cSql = cSql & grVwFirm.GetRowCellValue(i, "FirmNumber").ToString & ","
                End If
            Next

            ' A delete with no ticked firm stops here, before the wait form is shown.
            If mcuact = "D" And cSql = "" Then
                XtraMessageBox.Show("Select File to Delete ", "ZENSATRO - AML Master Profile ")
                Exit Sub
            End If

            WaitForm.Instance("Saving...", Me) = True

            With Param

                ' Each entry joins a parameter name, two flag letters and a value with ¥
                ' separators, in the layout LD_ExecProcedure reads; the first entry is the only
                ' one with O as its middle flag.
                .Add("oResult¥O¥C¥")

                ' On insert the firms come from the combo's edit value instead of the grid. Its ",
                ' " separators are collapsed and a comma is appended, giving the same "10,12,"
                ' layout as the grid path.
                If mcuact = "I" Then
                    Call .Add("icfirmnumber¥I¥C¥" & CmbFirmNumber.EditValue.ToString.Trim.Replace(", ", ",") & ",")
                Else
                    Call .Add("icfirmnumber¥I¥C¥" & cSql)
                End If

                ' Only the first four characters of the financial year are sent; a shorter string
                ' throws and is handled by the Catch.
                Call .Add("infinancialyear¥I¥N¥" & gcFinancialyear.Substring(0, 4))
                Call .Add("inamlcode¥I¥N¥" & cTxtAMCProfileCode.Text.ToString.Trim)
                ' Every numeric field sends "0" when blank, which GetDisplayRecord reverses when
                ' it shows the record again.
                Call .Add("indailyjobturn¥I¥N¥" & IIf(cTxtDailyJobbing.Text.ToString.Trim = "", "0", cTxtDailyJobbing.Text.ToString.Trim))
                Call .Add("intotaljobturn¥I¥N¥" & IIf(cTxtTotalJobbing.Text.ToString.Trim = "", "0", cTxtTotalJobbing.Text.ToString.Trim))
                Call .Add("indailydeliturn¥I¥N¥" & IIf(cTxtDailyDelivery.Text.ToString.Trim = "", "0", cTxtDailyDelivery.Text.ToString.Trim))
                Call .Add("intotaldeliturn¥I¥N¥" & IIf(cTxtTotalDelivery.Text.ToString.Trim = "", "0", cTxtTotalDelivery.Text.ToString.Trim))
                Call .Add("indailytotturn¥I¥N¥" & IIf(cTxtDailyTotal.Text.ToString.Trim = "", "0", cTxtDailyTotal.Text.ToString.Trim))
                Call .Add("intilldatetotturn¥I¥N¥" & IIf(cTxtTillDateTotal.Text.ToString.Trim = "", "0", cTxtTillDateTotal.Text.ToString.Trim))
                Call .Add("indailyreceipts¥I¥N¥" & IIf(cTxtDailyReceipt.Text.ToString.Trim = "", "0", cTxtDailyReceipt.Text.ToString.Trim))
                Call .Add("intotalreceipts¥I¥N¥" & IIf(cTxtTotalReceipt.Text.ToString.Trim = "", "0", cTxtTotalReceipt.Text.ToString.Trim))
                Call .Add("indailypayments¥I¥N¥" & IIf(cTxtDailyPayment.Text.ToString.Trim = "", "0", cTxtDailyPayment.Text.ToString.Trim))
                Call .Add("intotalpayments¥I¥N¥" & IIf(cTxtTotalPaymets.Text.ToString.Trim = "", "0", cTxtTotalPaymets.Text.ToString.Trim))
                Call .Add("icuact¥I¥C¥" & mcuact)
            End With

            Dim cMsg As String = ""
            ' The wait form is closed before the procedure runs, so no message box below opens on
            ' top of it.
            WaitForm.Instance("Loading...", Nothing) = False
            cMsg = LD_ExecProcedure("ZENSATRO.Sp_LDAMLProfilemaster", Param, gcUserId, gcUserPass, gcDataString(0), 1)
            ' Only a reply starting with "99" goes on to reset the form; any other reply is shown
            ' and the form stays editable for correction. A reply shorter than two characters
            ' makes Substring throw.
            If cMsg.Substring(0, 2) <> "99" Then
                XtraMessageBox.Show(cMsg.Replace("99", "").ToString, "ZENSATRO: AML Master Profile")
                Exit Sub
            End If

            ' The success text is shown with every "99" in it removed, not only the leading one.
            XtraMessageBox.Show(cMsg.Replace("99", "").ToString, "ZENSATRO: AML Master Profile")
            moldToolBar.LD_EnableDisableToolBar(LDBarManager, "Save")
            ' The refresh calls that follow reload the navigator, the summary grid, the record and
            ' its firm ticks, so the screen reflects what the procedure stored.
            moLdCommonFunction.LD_EnableChange(Me, False)
            dnFillDisplay.Enabled = True
            Call GetDnFillDisplay()
            Call GetGridDetails()
            Call GetDisplayRecord(cTxtAMCProfileCode.Text)
            Call GetFirmNumberGrid(cTxtAMCProfileCode.Text)
            grVwFirm.OptionsBehavior.Editable = False
            mcuact = "R"

        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Opens the common search over profile code and firm number. A chosen row comes back as
    ''' "code¥firm", and that single firm is the only one ticked in the grid.
    ''' </summary>
    Private Sub OnFind()

        Try
            Dim cSql As String = ""
            Dim cConcatStr() As String
            Dim frmObj As New frmCommonSearch
            cSql = " select tblamlmaster.namlprofilecode as ""ProfileCode"" , tblamlmaster.cfirmnumber as ""FirmNumber"" from tblamlmaster@cmldlink "

            With frmObj
                .pcSearchFormCap = "Find : AML Master Profile "
                .SearchSQL = cSql
                ' Field list entries are "Caption§column" pairs separated by ¥.
                .SearchFiledsList = "ProfileCode§tblamlmaster.namlprofilecode¥FirmNumber§tblamlmaster.cfirmnumber"
                .ShowDialog()
            End With
            If frmObj.pcSearchRetString <> "" Then
                cConcatStr = Split(frmObj.pcSearchRetString, "¥", , vbTextCompare)
                'Passing AML Profile Number and Firm Number
                Call GetDisplayRecord(cConcatStr(0))
                Call GetFirmNumberGrid(cConcatStr(0), cConcatStr(1))
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try

    End Sub

    ''' <summary>
    ''' Opens a multi-value browse over the full profile table and splits the returned row on
    ''' commas.
    ''' </summary>
    Private Sub OnBrowse()
        Try
            Dim cSql As String = ""
            Dim cConcatStr() As String
            Dim frmObj As New FrmCommonBrowse

            cSql = cSql & " select tblamlmaster.namlprofilecode as ""Profile Code"","
            cSql = cSql & " tblamlmaster.cfirmnumber as ""Firm Number"","
            cSql = cSql & " tblamlmaster.ndailyjobbingturnover as ""Daily Jobbing Turnover"","
            cSql = cSql & " tblamlmaster.ntotaljobbingturnover as ""Total Jobbing Turnover"","
            cSql = cSql & " tblamlmaster.ndailydeliveryturnover as ""Daily Delivery Turnover"","
            cSql = cSql & " tblamlmaster.ntotaldeliveryturnover as ""Total Delivery Turnover"","
            cSql = cSql & " tblamlmaster.ndailyturnover as ""Daily Total TurnOver"","
            cSql = cSql & " tblamlmaster.ntotalturnover as ""Till Date Total Turnover"","
            cSql = cSql & " tblamlmaster.ndailyreceiptcheque as ""Daily Receipt "","
            cSql = cSql & " tblamlmaster.ntilldatereceipt as ""Total Receipts"","
            cSql = cSql & " tblamlmaster.ndailypaymentcheque as ""Daily Payment"","
            cSql = cSql & " tblamlmaster.ntilldatepayment as ""Total Payment"","
            ' The first two columns must stay Profile Code and Firm Number, because the split
            ' below reads the code and the firm from positions 0 and 1.
            cSql = cSql & " tblamlmaster.ntotaldeliveryturnover as ""Total Delivery Turnover"""
            cSql = cSql & " from tblamlmaster@cmldlink "

            With frmObj
                .pcBrowFormCap = "Browse : AML Master Profile"
                .pcBrowQuery = cSql
                .mbmultivalue = True
                .ShowDialog()
            End With

            ' Splitting an empty return gives a one-element array; the check below keeps that
            ' array from being indexed.
            cConcatStr = Split(frmObj.pcBrowRetString, ",", , vbTextCompare)
            If frmObj.pcBrowRetString <> "" Then
                Call GetDisplayRecord(cConcatStr(0))
                Call GetFirmNumberGrid(cConcatStr(0), cConcatStr(1))
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try

    End Sub

    ''' <summary>
    ''' After confirmation, it sets mbValue and re-enables the main menu items, including this
    ''' form's own menu item, before closing.
    ''' </summary>
    Private Sub OnExit()
        Try
            If XtraMessageBox.Show("Do You want to Exit this Form ?", "ZENSATRO: AML Master Profile", MessageBoxButtons.YesNo) = System.Windows.Forms.DialogResult.Yes Then
                mbValue = True
                With frmMenu
                    .mnucompparameter.Enabled = True
                    .mnCompany.Enabled = True
                    .mnumandatory.Enabled = True
                    .mnuResetDisplay.Enabled = True
                    .mnuAMLMasterProfile.Enabled = True
                End With
                Me.Close()
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Loads the distinct profile codes (via GROUP BY) into the record navigator. When the table is
    ''' empty, the navigator keeps whatever source it had.
    ''' </summary>
    Private Sub GetDnFillDisplay()
        Try
            Dim cSQL As String = ""
            Dim cErrStr As String = ""
            cSQL = " select tblamlmaster.namlprofilecode from tblamlmaster@cmldlink group by tblamlmaster.namlprofilecode"
            modtDataNavigator = LD_DataTable(cSQL, gcUserId, gcUserPass, gcDataString(0), cErrStr)
            If modtDataNavigator.Rows.Count > 0 Then
                dnFillDisplay.DataSource = modtDataNavigator
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Shows one profile's limits in the text fields; when several rows share the code, only the
    ''' first is used. When nothing matches, the fields keep their current text.
    ''' </summary>
    Private Sub GetDisplayRecord(ByVal AmlProfileCode As String)

        Try
            Dim cSQL As String = ""
            Dim cErrStr As String = ""
            Dim moDtable As New DataTable

            cSQL = cSQL & " select tblamlmaster.namlprofilecode as ""Profile Code"","
            cSQL = cSQL & " tblamlmaster.cfirmnumber as ""Firm"","
            cSQL = cSQL & " tblamlmaster.ndailyturnover as ""Daily Turn Over"","
            cSQL = cSQL & " tblamlmaster.ndailyjobbingturnover as ""Daily Jobbing Turnover"","
            cSQL = cSQL & " tblamlmaster.ndailydeliveryturnover as ""Daily Delivery Turnover"","
            cSQL = cSQL & " tblamlmaster.ntotalturnover as ""Total Turnover"","
            cSQL = cSQL & " tblamlmaster.ntotaljobbingturnover as ""Total Jobbing Turnover"","
            cSQL = cSQL & " tblamlmaster.ntotaldeliveryturnover as ""Total Delivery Turnover"","
            cSQL = cSQL & " tblamlmaster.ndailyreceiptcheque as ""Daily Receipt Cheque"","
            cSQL = cSQL & " tblamlmaster.ntilldatereceipt as ""Till Date Receipt"","
            cSQL = cSQL & " tblamlmaster.ndailypaymentcheque as ""Daily Payment Cheque"","
            cSQL = cSQL & " tblamlmaster.ntilldatepayment as ""Till Date Payment"""
            ' Single quotes in the code are doubled so the value stays inside the SQL string
            ' literal.
            cSQL = cSQL & " from tblamlmaster@cmldlink where tblamlmaster.namlprofilecode='" & Replace(AmlProfileCode, "'", "''") & "'"

            moDtable = LD_DataTable(cSQL, gcUserId, gcUserPass, gcDataString(0), cErrStr)
            If moDtable.Rows.Count > 0 Then
                ' mbFirm keeps the firm number of the first matching row.
                mbFirm = moDtable.Rows(0)("Firm").ToString.Trim
                cTxtAMCProfileCode.Text = moDtable.Rows(0)("Profile Code").ToString.Trim
                ' The value is compared numerically with 0, so a stored zero shows as an empty
                ' field, as does a null. This is the reverse of the "0" sent for blanks on save.
                cTxtDailyJobbing.Text = IIf(IsBlankOrZero(moDtable.Rows(0)("Daily Jobbing Turnover").ToString.Trim), "", moDtable.Rows(0)("Daily Jobbing Turnover").ToString.Trim)
                cTxtTotalJobbing.Text = IIf(IsBlankOrZero(moDtable.Rows(0)("Total Jobbing Turnover").ToString.Trim), "", moDtable.Rows(0)("Total Jobbing Turnover").ToString.Trim)
                cTxtDailyDelivery.Text = IIf(IsBlankOrZero(moDtable.Rows(0)("Daily Delivery Turnover").ToString.Trim), "", moDtable.Rows(0)("Daily Delivery Turnover").ToString.Trim)
                cTxtTotalDelivery.Text = IIf(IsBlankOrZero(moDtable.Rows(0)("Total Delivery Turnover").ToString.Trim), "", moDtable.Rows(0)("Total Delivery Turnover").ToString.Trim)
                cTxtDailyTotal.Text = IIf(IsBlankOrZero(moDtable.Rows(0)("Daily Turn Over").ToString.Trim), "", moDtable.Rows(0)("Daily Turn Over").ToString.Trim)
                cTxtTillDateTotal.Text = IIf(IsBlankOrZero(moDtable.Rows(0)("Total Turnover").ToString.Trim), "", moDtable.Rows(0)("Total Turnover").ToString.Trim)
                cTxtDailyReceipt.Text = IIf(IsBlankOrZero(moDtable.Rows(0)("Daily Receipt Cheque").ToString.Trim), "", moDtable.Rows(0)("Daily Receipt Cheque").ToString.Trim)
                cTxtTotalReceipt.Text = IIf(IsBlankOrZero(moDtable.Rows(0)("Till Date Receipt").ToString.Trim), "", moDtable.Rows(0)("Till Date Receipt").ToString.Trim)
                cTxtDailyPayment.Text = IIf(IsBlankOrZero(moDtable.Rows(0)("Daily Payment Cheque").ToString.Trim), "", moDtable.Rows(0)("Daily Payment Cheque").ToString.Trim)
                cTxtTotalPaymets.Text = IIf(IsBlankOrZero(moDtable.Rows(0)("Till Date Payment").ToString.Trim), "", moDtable.Rows(0)("Till Date Payment").ToString.Trim)
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try

    End Sub

    ''' <summary>
    ''' Returns True for "" or for text that parses to zero, so "0" and "0.00" both count. Text that
    ''' does not parse, such as "abc", returns False and is shown unchanged.
    ''' </summary>
    Private Function IsBlankOrZero(ByVal value As String) As Boolean
        Dim d As Double
        Return value = "" OrElse (Double.TryParse(value, d) AndAlso d = 0.0)
    End Function

    ''' <summary>
    ''' Runs the all-firms query twice, so the combo and the grid each get their own table. Ticking
    ''' a grid row therefore does not change the combo's rows. The Select column is always 0 here.
    ''' </summary>
    Private Sub GetAllFirmNumber()
        Try
            Dim cSQL As String = ""
            Dim cErrStr As String = ""
            ' The combo shows the firm name and returns the firm code as its value.
            cSQL = "select 0 as ""Select"",Firm.cuserfirmcode as ""FirmNumber"" ,firm.cfirmname as ""Firm"" from tblfirmcreation@cmldlink Firm"

            With Me.CmbFirmNumber
                .Properties.DataSource = LD_DataTable(cSQL, gcUserId, gcUserPass, gcDataString(0), cErrStr)
                .Properties.DisplayMember = "Firm"
                .Properties.ValueMember = "FirmNumber"
            End With

            With Me.grConFirm
                .DataSource = LD_DataTable(cSQL, gcUserId, gcUserPass, gcDataString(0), cErrStr)
            End With

        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Rebinds the grid to every firm, unticked. With a profile code given, it ticks the firms
    ''' linked to that profile, narrowed to the one firm passed in when Firm is not empty.
    ''' </summary>
    Private Sub GetFirmNumberGrid(ByVal AMLCode As String, Optional ByVal Firm As String = Nothing)
        Try
            Dim cSQL As String = ""
            Dim cSQL1 As String
            Dim cErrStr As String = ""

            cSQL = "select 0 as ""Select"",Firm.cuserfirmcode as ""FirmNumber"" ,firm.cfirmname as ""Firm"" from tblfirmcreation@cmldlink Firm"
            moAllFirm = LD_DataTable(cSQL, gcUserId, gcUserPass, gcDataString(0), cErrStr)

            Me.grConFirm.DataSource = moAllFirm

            If Not AMLCode = "" Then
                cSQL1 = ""
                Dim cErrStr1 As String = ""
                ' DISTINCT keeps one row per linked firm; the join to the firm table supplies the
                ' name that is later copied into the combo text.
                cSQL1 = " select distinct 0  as ""Select"", tblamlmaster.cfirmnumber  as ""FirmNumber"", tblfirmcreation.cfirmname as ""Firm""  from tblamlmaster@cmldlink, ldbo.tblfirmcreation@cmldlink where tblamlmaster.cfirmnumber = tblfirmcreation.cuserfirmcode and tblamlmaster.namlprofilecode='" & Replace(AMLCode, "'", "''") & "'"

                If Not Firm = "" Then
                    cSQL1 = cSQL1 & " and tblamlmaster.cfirmnumber='" & Replace(Firm, "'", "''") & "'"
                End If

                moDTFirmNumber = LD_DataTable(cSQL1, gcUserId, gcUserPass, gcDataString(0), cErrStr1)

                If moDTFirmNumber IsNot Nothing Then
                    If moDTFirmNumber.Rows.Count > 0 Then

                        For i As Integer = 0 To moDTFirmNumber.Rows.Count Step 1
                            With RepositoryItemCheckEdit1
                                ' The check editor treats decimal 1 as ticked and decimal 0 or
                                ' null as unticked, matching the 0/1 values written to the Select
                                ' column.
                                .ValueChecked = 1D
                                .ValueUnchecked = 0D
                                .ValueGrayed = 0D
                                .NullStyle = DevExpress.XtraEditors.Controls.StyleIndeterminate.Unchecked
                                .NullText = 0D
                            End With

                            ' Joins the all-firms rows to the profile's firms on FirmNumber and
                            ' keeps the all-firms rows, so the ticks land in the table the grid
                            ' shows.
                            Dim moDTFirm1 = From dt As DataRow In moAllFirm.Rows Join mt In moDTFirmNumber On dt("FirmNumber") Equals mt("FirmNumber") Select dt

                            For Each mobj In moDTFirm1.ToList
                                mobj("Select") = 1
                            Next

                            grConFirm.DataSource = moAllFirm
                            grVwFirm.Columns("Select").ColumnEdit = RepositoryItemCheckEdit1

                        Next
                        ' The combo text is cleared and then set to the first linked firm's name.
                        CmbFirmNumber.Text = ""
                        CmbFirmNumber.Text = moDTFirmNumber.Rows(0)("Firm").ToString.Trim
                    End If
                End If
            End If
        Catch ex As Exception
            ' Unlike the other handlers, this one passes Nothing rather than the form to
            ' CatchOperations.
            CatchOperations(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Fills the summary grid with every stored profile row, covering only its code, firm and
    ''' cheque limits.
    ''' </summary>
    Private Sub GetGridDetails()
        Try
            Dim cSQL As String = ""
            Dim cErrStr As String
            Dim orsRec As New DataTable

            cSQL = cSQL & " select tblamlmaster.namlprofilecode as ""AML Profile Code"","
            cSQL = cSQL & " tblamlmaster.cfirmnumber as ""Firm Number"","
            cSQL = cSQL & " tblamlmaster.ndailyreceiptcheque as ""Daily Receipt"","
            cSQL = cSQL & " tblamlmaster.ntilldatereceipt as ""Total Receipt"","
            cSQL = cSQL & " tblamlmaster.ndailypaymentcheque as ""Daily Payment"","
            cSQL = cSQL & " tblamlmaster.ntilldatepayment as ""Total Payment"""
            cSQL = cSQL & " from tblamlmaster@cmldlink "

            cErrStr = ""
            orsRec = LD_DataTable(cSQL, gcUserId, gcUserPass, gcDataString(0), cErrStr)
            grConAMLMaster.DataSource = orsRec
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Shadows the inherited Form.Menu so that IMenuDetails hands back the main menu's entry for
    ''' this form.
    ''' </summary>
    Public Shadows ReadOnly Property Menu As DevExpress.XtraBars.BarButtonItem Implements IMenuDetails.Menu
        Get
            Return frmMenu.mnuAMLMasterProfile
        End Get
    End Property

End Class
