' Option Compare Text makes every = and <> string test in this file ignore case, so a bank name
' typed as "abc" matches a stored "ABC" and raises no change prompt. The Validating handler checks
' the bank account number entered for the LD side against row 0 of the LD bank grid. If the bank
' name or number differs, the user chooses between two paths. Yes rebuilds the grid from a blank
' table fetched from the service, with the edited bank as a new first row and the old rows marked
' "D". No first asks the service whether the bank is used at the MF side, then writes the edits
' into row 0 and, for multi-firm "D", copies the bank to the MF editors and grid.
Option Compare Text

Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraEditors.Controls

Imports System.ComponentModel
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports System.Data.OleDb
Imports DevExpress.XtraGrid.Views.BandedGrid
Imports DevExpress.XtraSplashScreen
Imports DevExpress.XtraEditors.Filtering.Templates
Imports System.EventArgs

Imports DevExpress.LookAndFeel
Imports DevExpress.Skins
Imports DevExpress.XtraGrid.Columns





Partial Public Class frmBankDetailMaster
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Runs when focus leaves the LD account number box. Setting e.Cancel keeps focus in the
    ''' editor. The Yes path never cancels, while the No path can cancel when the service reports
    ''' the bank in use.
    ''' </summary>
    Private Sub ctxtldbankacno_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles ctxtldbankacno.Validating
        Try

            ' With no client code loaded there is no bank grid to compare against, so validation
            ' is skipped and focus may leave.
            If strClientCode = "" Then
                Exit Sub
            End If
            Dim bank As String = ""
            Dim message As String = ""
            Dim clientName As String = ""

            ' Grid cells are written below, both through SetRowCellValue and by the user
            ' afterwards, so the view is made editable before any path runs.
            grVwldbankdetails.OptionsBehavior.Editable = True

            If leldBankName.Text <> "" Then
                ' A bank name with an empty account number is rejected at once. Cancel plus Focus
                ' holds the user in the box until a number is typed.
                If (ctxtldbankacno.Text = "") Then
                    Dim result As DialogResult = XtraMessageBox.Show(showXMLmellage(1667155), showXMLmellage(1386589))
                    e.Cancel = True
                    ctxtldbankacno.Focus()
                Else

                    ' The duplicate check runs for its own side effects. Its result leads to no
                    ' action here.
                    If Not checkDuplicateRecord("Bank Account", leldBankName.Text.ToString.Trim, ctxtldbankacno.Text.ToString.Trim) Then

                    End If
                End If
            End If
            ' Row 0 of the grid is the current bank. Its client name is preferred, and the header
            ' text box fills in only when that cell is empty or null.
            If Convert.ToString(grVwldbankdetails.GetRowCellValue(0, "Client_Name")) = "" Then
                clientName = ctxtClientName.Text
            Else
                clientName = grVwldbankdetails.GetRowCellValue(0, "Client_Name")
            End If
            'Added on 10072020 for avoiding repeated alert message as This bank detail is being used in Payment/Receipt. Do you want to change the details
            If leldBankName.Text.Trim <> Convert.ToString(grVwldbankdetails.GetRowCellValue(0, "BankName")).Trim Or ctxtldbankacno.Text.Trim <> Convert.ToString(grVwldbankdetails.GetRowCellValue(0, "Account_no")).Trim Then
                ' Reached only when the edited name or number differs from row 0 after trimming.
                ' Because of Option Compare Text, a change that only alters letter case does not
                ' reach this prompt.
                If XtraMessageBox.Show("This bank detail is being used in Payment/Receipt. Do you want to change the details?", "elraLia CCM", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then

                    Dim bankDTL As DataTable
                    Dim salesNo As New ArrayList
                    Dim tmprow As DataRow
                    ' Every existing row is flagged "D" before the table is rebuilt. The copies
                    ' made below read DelFlag back from the grid, so they carry "D" too.
                    For i As Integer = 0 To grVwldbankdetails.RowCount - 1 'For defaulting At PayableMf we are marking bank as 'D' after user click on yes.
                        salesNo.Add(grVwldbankdetails.GetRowCellValue(i, "Flag").ToString)
                        Dim rowhandle As Integer = i
                        grVwldbankdetails.SetRowCellValue(rowhandle, "DelFlag", "D")
                    Next

                    ' The service returns an empty LD bank layout. ServiceHelper turns it into a
                    ' DataTable whose columns match those the grid binds to.
                    bank = objLDService.getLDBlankgrid(Utils.sUserToken, 1, Utils.SoftService)

                    bankDTL = ServiceHelper.setClientService(bank, Utils.sLegalEntity, Utils.sCode, Utils.sAppCode(0), message, Utils.SoftService)

                    ' Any rows shipped with the blank layout are dropped, so the table holds only
                    ' the new bank row plus the copied grid rows.
                    bankDTL.Clear()
                    tmprow = bankDTL.NewRow()
                    tmprow("BankName") = leldBankName.Text
                    tmprow("Account_no") = ctxtldbankacno.Text
                    tmprow("Account_Type") = leldbankactype.Text
                    tmprow("Branch_Code") = ctxtldbrcode.Text
                    tmprow("MICR_Code") = ctxtldbankmicr.Text
                    tmprow("Power_of_Attorney") = leldbankpoaflag.Text
                    tmprow("Client_Name") = clientName
                    ' The edited bank becomes the present bank "M" at the top of the grid. Sr and
                    ' SRJNO start at 1, and LDBlankFlag "1" marks it as the newly entered row.
                    tmprow("Status") = "M"  'Default present bank
                    tmprow("Firm_Bankcode") = leldBankName.EditValue
                    tmprow("Sr") = 1
                    tmprow("IsupiBank") = 0
                    tmprow("EncodedBy") = ""
                    tmprow("FirmSr") = 0
                    tmprow("SRJNO") = 1
                    tmprow("Flag") = Convert.ToString(grVwldbankdetails.GetRowCellValue(0, "Flag"))
                    tmprow("DPID") = ""
                    tmprow("UPIID") = ctxtldmbankupiid.Text
                    tmprow("UpdateIfsc") = "False"
                    tmprow("Type") = "B"
                    ' When the grid had rows, this reads back the "D" just set on row 0, so the
                    ' new first row is also flagged "D".
                    tmprow("DelFlag") = grVwldbankdetails.GetRowCellValue(0, "DelFlag")
                    tmprow("FirmBankStatus") = grVwldbankdetails.GetRowCellValue(0, "FirmBankStatus")
                    tmprow("bdStatus") = leldbankstatus.EditValue.Trim
                    tmprow("LegalEntityIfsc") = leOptofUPI.Text.Trim
                    tmprow("LDBlankFlag") = "1"
                    bankDTL.Rows.InsertAt(tmprow, 0)

                    'Added to inssert second bank row
                    With grVwldbankdetails
                        ' Each old row with a non-blank bank name is copied below the new row.
                        ' Rows with a blank bank name are skipped. BankName must be non-null here,
                        ' or ToString throws and the Catch ends the handler.
                        For j As Integer = 0 To .RowCount - 1
                            If grVwldbankdetails.GetRowCellValue(j, "BankName").ToString.Trim = "" Then Continue For
                            tmprow = bankDTL.NewRow()
                            tmprow("BankName") = grVwldbankdetails.GetRowCellValue(j, "BankName")
                            tmprow("Account_no") = grVwldbankdetails.GetRowCellValue(j, "Account_no")
                            tmprow("Account_Type") = grVwldbankdetails.GetRowCellValue(j, "Account_Type")
                            tmprow("Branch_Code") = grVwldbankdetails.GetRowCellValue(j, "Branch_Code")
                            tmprow("MICR_Code") = grVwldbankdetails.GetRowCellValue(j, "MICR_Code")
                            tmprow("Power_of_Attorney") = grVwldbankdetails.GetRowCellValue(j, "Power_of_Attorney")
                            tmprow("Client_Name") = grVwldbankdetails.GetRowCellValue(j, "Client_Name")
                            tmprow("MICR_Code") = grVwldbankdetails.GetRowCellValue(j, "MICR_Code")
                            tmprow("Status") = grVwldbankdetails.GetRowCellValue(j, "Status")    'Default present bank
                            tmprow("Firm_Bankcode") = grVwldbankdetails.GetRowCellValue(j, "Firm_Bankcode")
                            tmprow("Sr") = grVwldbankdetails.GetRowCellValue(j, "Sr").ToString
                            tmprow("IsupiBank") = grVwldbankdetails.GetRowCellValue(j, "IsupiBank")
                            tmprow("EncodedBy") = grVwldbankdetails.GetRowCellValue(j, "EncodedBy")
                            tmprow("FirmSr") = grVwldbankdetails.GetRowCellValue(j, "FirmSr").ToString
                            ' Serial numbers follow the new row. For example, grid row j = 0 gets
                            ' SRJNO 2 and j = 1 gets SRJNO 3.
                            tmprow("SRJNO") = j + 2
                            ' The copy of the former first bank gets Flag 0. Later rows keep their
                            ' own Flag.
                            If j = 0 Then
                                tmprow("Flag") = 0
                            Else
                                tmprow("Flag") = grVwldbankdetails.GetRowCellValue(j, "Flag").ToString
                            End If


                            tmprow("DPID") = grVwldbankdetails.GetRowCellValue(j, "DPID")
                            tmprow("UPIID") = grVwldbankdetails.GetRowCellValue(j, "UPIID")
                            tmprow("UpdateIfsc") = "False"
                            tmprow("Type") = "1"
                            tmprow("DelFlag") = grVwldbankdetails.GetRowCellValue(j, "DelFlag")
                            tmprow("FirmBankStatus") = grVwldbankdetails.GetRowCellValue(j, "FirmBankStatus")
                            tmprow("bdStatus") = grVwldbankdetails.GetRowCellValue(j, "bdStatus")
                            tmprow("LegalEntityIfsc") = grVwldbankdetails.GetRowCellValue(j, "LegalEntityIfsc")
                            tmprow("LDBlankFlag") = grVwldbankdetails.GetRowCellValue(j, "LDBlankFlag")
                            ' Inserting at j + 1 keeps grid order behind the new row at position
                            ' 0. When blank-named rows were skipped, the target index can run past
                            ' the row count.
                            bankDTL.Rows.InsertAt(tmprow, j + 1)
                        Next
                    End With
                    ' Clearing DataSource first forces the grid to rebind to the new view instead
                    ' of keeping the old binding.
                    grConldbankdetails.DataSource = Nothing

                    grConldbankdetails.DataSource = bankDTL.DefaultView
                    bankDTL = Nothing
                Else
                    ' The net effect is that an empty grid gets one new row, so the row 0 reads
                    ' and writes below have a row to use.
                    If grVwldbankdetails.RowCount = 0 OrElse grVwldbankdetails.GetRowCellValue(0, "BankName") IsNot Nothing Then
                        If grVwldbankdetails.RowCount = 0 Then
                            grVwldbankdetails.AddNewRow()
                        End If
                    End If

                    Dim dtBankDetail As New DataTable
                    ' Asks the service whether the bank code and account number currently in row 0
                    ' are referenced for this firm and LD code. These are the old values, since
                    ' row 0 is only overwritten further down.
                    bank = objLDService.validateBankInPayreco(Utils.sUserToken, 1, leFirm.EditValue, ctxtLdCode.Text.Trim, Convert.ToString(grVwldbankdetails.GetRowCellValue(0, "Firm_Bankcode")).Trim, Convert.ToString(grVwldbankdetails.GetRowCellValue(0, "Account_no")).Trim, Utils.SoftService)

                    Dim service As clsValidate = New clsValidate()
                    Dim CheckBank As String = service.GetRecord(bank, Utils.SoftService)

                    ' Any non-empty reply from GetRecord means the bank is in use at the MF side.
                    ' The edit is refused and focus moves to the MF account box.
                    If CheckBank <> "" Then
                        Dim result As DialogResult = XtraMessageBox.Show("This bank detail is being used at MF side. Cannot change its details.", "elraLia CCM" & Me.Text)
                        e.Cancel = True
                        ctxtMFbankacno.Focus()
                        Exit Sub
                    Else
                        If leldBankName.Text.ToString.Trim <> "" Then
                            'Added on 11072020 for setting bank detail grid from clientBankDetails
                            grVwldbankdetails.SetRowCellValue(0, "Firm_Bankcode", leldBankName.EditValue.ToString)
                            ' Row 0 takes the edited bank and becomes active with FirmSr 0. The
                            ' edits are written into the existing rows instead of rebuilding the
                            ' table.
                            grVwldbankdetails.SetRowCellValue(0, "BankName", leldBankName.Text.ToString)
                            grVwldbankdetails.SetRowCellValue(0, "FirmSr", 0)
                            grVwldbankdetails.SetRowCellValue(0, "Status", GF_STATUS_ACTIVE)
                            grVwldbankdetails.SetRowCellValue(0, "Account_no", ctxtldbankacno.Text)
                            ' Row 1's Flag is cleared, matching the Flag 0 given to the second
                            ' bank in the rebuild path.
                            grVwldbankdetails.SetRowCellValue(1, "Flag", 0)
                            ' Mirroring to the MF side only happens when mcmultifirm is "D" and
                            ' the LD and MF bank names differ.
                            If mcmultifirm = "D" Then
                                If leldBankName.Text.Trim <> leMFBankName.Text.Trim Then
                                    ' bypassalert is set to True once the user accepts, so later
                                    ' validations in the same session update the MF side without
                                    ' asking again.
                                    If bypassalert = False Then
                                        If XtraMessageBox.Show("This bank detail is being used at Payment/Receipt. The detail will be updated in Payment/Receipt side on bank account confirmation popup.", "elraLia CCM" & Me.Text, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then

                                            bypassalert = True
                                            ' Client bank details matching strBankCondition are
                                            ' updated with "D" before the MF editors take the LD
                                            ' bank.
                                            XPDataupdate("ClientBankDetails", strBankCondition, "D")

                                            leMFBankName.EditValue = leldBankName.EditValue
                                            leMFBankName.Text = leldBankName.Text
                                            grvwMFBankDetails.Columns("BankName").ColumnEdit = txttxt10

                                            grvwMFBankDetails.SetRowCellValue(0, "Firm_Bankcode", leMFBankName.EditValue.ToString)
                                            grvwMFBankDetails.SetRowCellValue(0, "BankName", leldBankName.Text.ToString)
                                            ' MICR is filled from the MF MICR box only when row 0
                                            ' has none, so an existing MICR code is kept. The cell
                                            ' must be non-null for ToString to succeed.
                                            If grvwMFBankDetails.GetRowCellValue(0, "MICR_Code").ToString.Trim = "" Then
                                                grvwMFBankDetails.SetRowCellValue(0, "MICR_Code", maskMICRString(ctxtMFbankmicr.Text))
                                            End If
                                        End If
                                    Else
                                        ' Same update as the prompted branch, but the editor
                                        ' values are copied before XPDataupdate runs.
                                        leMFBankName.EditValue = leldBankName.EditValue
                                        leMFBankName.Text = leldBankName.Text
                                        XPDataupdate("ClientBankDetails", strBankCondition, "D")

                                        grvwMFBankDetails.SetRowCellValue(0, "Firm_Bankcode", leMFBankName.EditValue.ToString)
                                        grvwMFBankDetails.SetRowCellValue(0, "BankName", leMFBankName.Text.ToString)
                                        If grvwMFBankDetails.GetRowCellValue(0, "MICR_Code").ToString.Trim = "" Then
                                            grvwMFBankDetails.SetRowCellValue(0, "MICR_Code", maskMICRString(ctxtMFbankmicr.Text))
                                        End If
                                    End If

                                End If

                            End If
                        End If

                    End If
                End If
            End If

        Catch ex As Exception
            ' Any exception is logged and swallowed. e.Cancel keeps whatever value it had when the
            ' error was thrown.
            Utils.OutputToFile(ex, Me)

        End Try
    End Sub

End Class
