' Validates and saves a family's brokerage settings when the form raises SaveRequested, reading
' three DevExpress grids: grVwldsubbrk1and2 drives the loop, and grVwldsubbrk3and4 and
' grVwexchbase supply extra values. It first requires a firm, branch and family code. Unless row 0
' of the exchange grid starts with "Brokerage" or "Opening Positions", it then checks that per-row
' brokerage sums stay within 100. Outside the "SHRIHOQP" mode, it writes one record per family
' into a timestamped text file under strImportPath. It then asks the user to confirm, and on Yes
' copies the file for export and mails a description of it through LsysClientv2. Option Compare
' Text makes = and <> string tests, such as the strMode and toolbar Tag checks, ignore case; it
' does not affect String.IndexOf.
Option Compare Text

Imports CCMService.Entity
Imports TORVEDOR
Imports System.ServiceModel
Imports CCMService.Authentication
Imports DevExpress.XtraTreeList.Nodes
Imports LsysClientv2
Imports System.Text

Imports System.Net.Mail
Imports System.IO
Imports CCMService.Common
Imports TORVEDOR.mdlCommon
Imports TORVEDOR.clsCommon
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Grid

Partial Public Class frmLdFamilysetting
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Handler for the form's SaveRequested event. Steps run in a fixed order: commit edits, run
    ''' the guards, check the limit, write the file, prompt the user, then mail or reset.
    ''' </summary>
    Private Sub SaveFamilySetting() Handles Me.SaveRequested
        ' CloseEditor commits any cell still being edited in each grid. Without it,
        ' GetRowCellValue below would read the value from before the user's last keystroke.
        grVwexchbase.CloseEditor()
        grVwldsubbrk1and2.CloseEditor()
        grVwldsubbrk3and4.CloseEditor()

        ' Each guard shows a message and leaves before any file is created, so nothing is written
        ' or mailed when a key field is missing.
        If leldfirmname.EditValue = Nothing Then
            XtraMessageBox.Show("Please Select the Firm Name")
            Exit Sub
        End If

        ' Branch and family codes are checked only for an empty string; the dialog result is
        ' stored but not used afterwards.
        If ctxtbranchcode.Text = "" Then
            Dim dilogresult As DialogResult
            dilogresult = XtraMessageBox.Show("Please Select the Branch..")
            Exit Sub
        End If
        If ctxtfamilycode.Text = "" Then
            Dim dilogresult As DialogResult
            dilogresult = XtraMessageBox.Show("Please Select the Family Code")
            Exit Sub
        End If

        Dim ToMailAdd As String = ""
        Dim insToMailAdd As String = ""
        Dim inscolumngrd1and2 As String = ""
        Dim FilePath As String = ""
        Dim strError As String = ""
        Dim MailSubject As String
        Try
            ' When contain ends up True, the whole per-row 100 limit check is skipped.
            Dim contain As Boolean = False
            Dim inschk As String = ""

            Dim ordnumstr As Integer

            ' Columns 1 to 3 of row 0 are each tested for text starting with "Brokerage" or
            ' "Opening Positions". IndexOf = 0 means a match at position 0, so "Brokerage Slab"
            ' sets contain, while "Net Brokerage" (index 4) does not. IndexOf is case-sensitive
            ' here. DBNull cells are skipped.
            If IsDBNull(grVwexchbase.GetRowCellValue(0, grVwexchbase.Columns(1))) = False Then
                inschk = grVwexchbase.GetRowCellValue(0, grVwexchbase.Columns(1))
                ordnumstr = inschk.IndexOf("Brokerage")
                If ordnumstr = 0 Then
                    contain = True
                End If

                inschk = grVwexchbase.GetRowCellValue(0, grVwexchbase.Columns(1))
                ordnumstr = inschk.IndexOf("Opening Positions")
                If ordnumstr = 0 Then
                    contain = True
                End If
            End If

            If IsDBNull(grVwexchbase.GetRowCellValue(0, grVwexchbase.Columns(2))) = False Then
                inschk = grVwexchbase.GetRowCellValue(0, grVwexchbase.Columns(2))
                ordnumstr = inschk.IndexOf("Brokerage")
                If ordnumstr = 0 Then
                    contain = True
                End If

                inschk = grVwexchbase.GetRowCellValue(0, grVwexchbase.Columns(2))
                ordnumstr = inschk.IndexOf("Opening Positions")
                If ordnumstr = 0 Then
                    contain = True
                End If
            End If

            If IsDBNull(grVwexchbase.GetRowCellValue(0, grVwexchbase.Columns(3))) = False Then
                inschk = grVwexchbase.GetRowCellValue(0, grVwexchbase.Columns(3))
                ordnumstr = inschk.IndexOf("Brokerage")
                If ordnumstr = 0 Then
                    contain = True
                End If

                inschk = grVwexchbase.GetRowCellValue(0, grVwexchbase.Columns(3))
                ordnumstr = inschk.IndexOf("Opening Positions")
                If ordnumstr = 0 Then
                    contain = True
                End If
            End If

            ' For each row with a non-blank ld_subbrk, five sums of four values are tested. Each
            ' sum takes two columns from grVwldsubbrk1and2 and two from grVwldsubbrk3and4, read at
            ' the same row index rather than matched by fam_code. Val turns blank text into 0.
            ' Example: BRK1 40 + cust_price 30 + cm_price 20 + nse_ldbrk5 15 = 105 > 100, so the
            ' save stops with "Excess Brokerage". A total of exactly 100 passes.
            If contain = False Then
                For iThRow As Integer = 0 To Me.grVwldsubbrk1and2.RowCount - 1
                    If ((Me.grVwldsubbrk1and2.GetRowCellValue(iThRow, "ld_subbrk")).ToString.Trim <> "") Then
                        If (Val((Me.grVwldsubbrk1and2.GetRowCellValue(iThRow, "BRK1")).ToString.Trim) + Val((Me.grVwldsubbrk1and2.GetRowCellValue(iThRow, "cust_price")).ToString.Trim) + Val((Me.grVwldsubbrk3and4.GetRowCellValue(iThRow, "cm_price")).ToString.Trim) + Val((Me.grVwldsubbrk3and4.GetRowCellValue(iThRow, "nse_ldbrk5")).ToString.Trim) > 100) Or (Val((Me.grVwldsubbrk1and2.GetRowCellValue(iThRow, "BRK3")).ToString.Trim) + Val((Me.grVwldsubbrk1and2.GetRowCellValue(iThRow, "price_toll")).ToString.Trim) + Val((Me.grVwldsubbrk3and4.GetRowCellValue(iThRow, "CMBO_price")).ToString.Trim) + Val((Me.grVwldsubbrk3and4.GetRowCellValue(iThRow, "nse_b_ldbrk2")).ToString.Trim) > 100) Or (Val((Me.grVwldsubbrk1and2.GetRowCellValue(iThRow, "IB_BRK2")).ToString.Trim) + Val((Me.grVwldsubbrk1and2.GetRowCellValue(iThRow, "B_IB_BRK2")).ToString.Trim) + Val((Me.grVwldsubbrk3and4.GetRowCellValue(iThRow, "xcl_nse_fo")).ToString.Trim) + Val((Me.grVwldsubbrk3and4.GetRowCellValue(iThRow, "nsx_ldbrk1")).ToString.Trim) > 100) Or (Val((Me.grVwldsubbrk1and2.GetRowCellValue(iThRow, "BRK5")).ToString.Trim) + Val((Me.grVwldsubbrk1and2.GetRowCellValue(iThRow, "B_BRK5")).ToString.Trim) + Val((Me.grVwldsubbrk3and4.GetRowCellValue(iThRow, "mcdx_IB_price")).ToString.Trim) + Val((Me.grVwldsubbrk3and4.GetRowCellValue(iThRow, "nse_b_ldbrk4")).ToString.Trim) > 100) Or (Val((Me.grVwldsubbrk1and2.GetRowCellValue(iThRow, "IB_BRK4")).ToString.Trim) + Val((Me.grVwldsubbrk1and2.GetRowCellValue(iThRow, "B_IB_BRK4")).ToString.Trim) + Val((Me.grVwldsubbrk3and4.GetRowCellValue(iThRow, "nse_ldbrk2")).ToString.Trim) + Val((Me.grVwldsubbrk3and4.GetRowCellValue(iThRow, "nsx_ldbrk3")).ToString.Trim) > 100) Then
                            Dim showrslt As DialogResult
                            showrslt = XtraMessageBox.Show("Excess Brokerage for " + (Me.grVwldsubbrk1and2.GetRowCellValue(iThRow, "fam_code")).ToString.Trim + " in Family Code - " + (Me.grVwldsubbrk1and2.GetRowCellValue(iThRow, "ld_subbrk")).ToString.Trim, "Example Securities - " & Text)
                            Exit Sub
                        End If
                    End If
                Next
            End If

            ' The strWhoIam() text comes before the 14-digit timestamp, so two saves in the same
            ' second by the same user produce the same file name.
            MailSubject = strWhoIam()
            ' The final name is DealerMaster, then the strWhoIam() text, then day, month, year,
            ' hour (24-hour), minute, second and .txt.
            FilePath = Format(Now, "ddMMyyyyHHmmss") + ".txt"
            FilePath = MailSubject + FilePath

            ' Both variables hold the same bare name. ToMailAdd is joined with strImportPath to
            ' open the writer, while insToMailAdd is passed bare to CopyFileToExport and quoted in
            ' the mail.
            ToMailAdd = "DealerMaster" & FilePath
            insToMailAdd = "DealerMaster" & FilePath

            Dim m_streamWriter As StreamWriter
            ' Append is False, so an existing file of that name is overwritten. Encoding.Default
            ' writes in the system's ANSI code page. The writer is opened before the mode check
            ' below.
            m_streamWriter = New StreamWriter(strImportPath & ToMailAdd, False, System.Text.Encoding.Default)

            ' File.Exists and Kill resolve the bare name against the current working directory,
            ' not against strImportPath.
            If File.Exists(insToMailAdd) Then
                Kill(insToMailAdd)
            End If

            ' Only when strMode is not "SHRIHOQP" are records written; in that mode the prompt
            ' below says "Updated" instead.
            If strMode <> "SHRIHOQP" Then
                ' Each grid row becomes one record with one value per line and no field names, so
                ' a field is identified only by its line position. The order here is the file
                ' layout: fam_code, ld_subbrk, BRK1-5, IB_BRK1-5, the price and B_ columns, then
                ' grVwldsubbrk3and4 fields, exchange fields, OP_BRK1, EX_BRK1 and the ncdx fields.
                For i As Integer = 0 To Me.grVwldsubbrk1and2.RowCount - 1
                    ' This is an assignment, not an append, so the record is reset for every row.
                    ' A blank fam_code writes the literal text "fam_code" as the first line.
                    If (Me.grVwldsubbrk1and2.GetRowCellValue(i, "fam_code")).ToString.Trim = "" Then
                        inscolumngrd1and2 = "fam_code" + vbCrLf
                    Else
                        inscolumngrd1and2 = Me.grVwldsubbrk1and2.GetRowCellValue(i, "fam_code") + vbCrLf
                    End If

                    ' A DBNull ld_subbrk is written as a single space, which keeps the line count
                    ' of the record unchanged.
                    inscolumngrd1and2 = inscolumngrd1and2 & (IIf(IsDBNull(Me.grVwldsubbrk1and2.GetRowCellValue(i, "ld_subbrk")) = True, " ", (Me.grVwldsubbrk1and2.GetRowCellValue(i, "ld_subbrk"))) + vbCrLf)
                    inscolumngrd1and2 = inscolumngrd1and2 & (IIf(IsDBNull(Me.grVwldsubbrk1and2.GetRowCellValue(i, "BRK1").ToString) = True, " ", (Me.grVwldsubbrk1and2.GetRowCellValue(i, "BRK1")).ToString) + vbCrLf)
                    inscolumngrd1and2 = inscolumngrd1and2 & (IIf(IsDBNull(Me.grVwldsubbrk1and2.GetRowCellValue(i, "BRK2").ToString) = True, " ", (Me.grVwldsubbrk1and2.GetRowCellValue(i, "BRK2")).ToString) + vbCrLf)
                    inscolumngrd1and2 = inscolumngrd1and2 & (IIf(IsDBNull(Me.grVwldsubbrk1and2.GetRowCellValue(i, "BRK3").ToString) = True, " ", (Me.grVwldsubbrk1and2.GetRowCellValue(i, "BRK3")).ToString) + vbCrLf)
                    inscolumngrd1and2 = inscolumngrd1and2 & (IIf(IsDBNull(Me.grVwldsubbrk1and2.GetRowCellValue(i, "BRK4").ToString) = True, " ", (Me.grVwldsubbrk1and2.GetRowCellValue(i, "BRK4")).ToString) + vbCrLf)
                    inscolumngrd1and2 = inscolumngrd1and2 & (IIf(IsDBNull(Me.grVwldsubbrk1and2.GetRowCellValue(i, "BRK5").ToString) = True, " ", (Me.grVwldsubbrk1and2.GetRowCellValue(i, "BRK5")).ToString) + vbCrLf)

                    ' The IB_BRK1 to IB_BRK5 lines follow BRK1 to BRK5 directly, in that fixed
                    ' order.
                    inscolumngrd1and2 = inscolumngrd1and2 & (IIf(IsDBNull(Me.grVwldsubbrk1and2.GetRowCellValue(i, "IB_BRK1").ToString) = True, " ", (Me.grVwldsubbrk1and2.GetRowCellValue(i, "IB_BRK1")).ToString) + vbCrLf)
                    inscolumngrd1and2 = inscolumngrd1and2 & (IIf(IsDBNull(Me.grVwldsubbrk1and2.GetRowCellValue(i, "IB_BRK2").ToString) = True, " ", (Me.grVwldsubbrk1and2.GetRowCellValue(i, "IB_BRK2")).ToString) + vbCrLf)
                    inscolumngrd1and2 = inscolumngrd1and2 & (IIf(IsDBNull(Me.grVwldsubbrk1and2.GetRowCellValue(i, "IB_BRK3").ToString) = True, " ", (Me.grVwldsubbrk1and2.GetRowCellValue(i, "IB_BRK3")).ToString) + vbCrLf)
                    inscolumngrd1and2 = inscolumngrd1and2 & (IIf(IsDBNull(Me.grVwldsubbrk1and2.GetRowCellValue(i, "IB_BRK4").ToString) = True, " ", (Me.grVwldsubbrk1and2.GetRowCellValue(i, "IB_BRK4")).ToString) + vbCrLf)
                    inscolumngrd1and2 = inscolumngrd1and2 & (IIf(IsDBNull(Me.grVwldsubbrk1and2.GetRowCellValue(i, "IB_BRK5").ToString) = True, " ", (Me.grVwldsubbrk1and2.GetRowCellValue(i, "IB_BRK5")).ToString) + vbCrLf)

                    ' The bond_ldInterest value is written as returned, with only DBNull replaced
                    ' by a space.
                    inscolumngrd1and2 = inscolumngrd1and2 & (IIf(IsDBNull(Me.grVwldsubbrk1and2.GetRowCellValue(i, "bond_ldInterest")) = True, " ", (Me.grVwldsubbrk1and2.GetRowCellValue(i, "bond_ldInterest"))) + vbCrLf)
                    inscolumngrd1and2 = inscolumngrd1and2 & (IIf(IsDBNull(Me.grVwldsubbrk1and2.GetRowCellValue(i, "cust_price").ToString) = True, " ", (Me.grVwldsubbrk1and2.GetRowCellValue(i, "cust_price")).ToString) + vbCrLf)
                    inscolumngrd1and2 = inscolumngrd1and2 & (IIf(IsDBNull(Me.grVwldsubbrk1and2.GetRowCellValue(i, "prod_price").ToString) = True, " ", (Me.grVwldsubbrk1and2.GetRowCellValue(i, "prod_price")).ToString) + vbCrLf)
                    inscolumngrd1and2 = inscolumngrd1and2 & (IIf(IsDBNull(Me.grVwldsubbrk1and2.GetRowCellValue(i, "price_toll").ToString) = True, " ", (Me.grVwldsubbrk1and2.GetRowCellValue(i, "price_toll")).ToString) + vbCrLf)
                    inscolumngrd1and2 = inscolumngrd1and2 & (IIf(IsDBNull(Me.grVwldsubbrk1and2.GetRowCellValue(i, "B_BRK4").ToString) = True, " ", (Me.grVwldsubbrk1and2.GetRowCellValue(i, "B_BRK4")).ToString) + vbCrLf)
                    inscolumngrd1and2 = inscolumngrd1and2 & (IIf(IsDBNull(Me.grVwldsubbrk1and2.GetRowCellValue(i, "B_BRK5").ToString) = True, " ", (Me.grVwldsubbrk1and2.GetRowCellValue(i, "B_BRK5")).ToString) + vbCrLf)
                    inscolumngrd1and2 = inscolumngrd1and2 & (IIf(IsDBNull(Me.grVwldsubbrk1and2.GetRowCellValue(i, "B_IB_BRK1").ToString) = True, " ", (Me.grVwldsubbrk1and2.GetRowCellValue(i, "B_IB_BRK1")).ToString) + vbCrLf)
                    inscolumngrd1and2 = inscolumngrd1and2 & (IIf(IsDBNull(Me.grVwldsubbrk1and2.GetRowCellValue(i, "B_IB_BRK2").ToString) = True, " ", (Me.grVwldsubbrk1and2.GetRowCellValue(i, "B_IB_BRK2")).ToString) + vbCrLf)
                    inscolumngrd1and2 = inscolumngrd1and2 & (IIf(IsDBNull(Me.grVwldsubbrk1and2.GetRowCellValue(i, "B_IB_BRK3").ToString) = True, " ", (Me.grVwldsubbrk1and2.GetRowCellValue(i, "B_IB_BRK3")).ToString) + vbCrLf)
                    inscolumngrd1and2 = inscolumngrd1and2 & (IIf(IsDBNull(Me.grVwldsubbrk1and2.GetRowCellValue(i, "B_IB_BRK4").ToString) = True, " ", (Me.grVwldsubbrk1and2.GetRowCellValue(i, "B_IB_BRK4")).ToString) + vbCrLf)
                    inscolumngrd1and2 = inscolumngrd1and2 & (IIf(IsDBNull(Me.grVwldsubbrk1and2.GetRowCellValue(i, "B_IB_BRK5").ToString) = True, " ", (Me.grVwldsubbrk1and2.GetRowCellValue(i, "B_IB_BRK5")).ToString) + vbCrLf)

                    Dim chk1 As Integer = 0

                    ' LocateByValue returns the handle of the first grVwldsubbrk3and4 row whose
                    ' fam_code equals this row's, or a negative handle when none matches. In that
                    ' case the whole block is skipped and the record gets fewer lines.
                    chk1 = grVwldsubbrk3and4.LocateByValue("fam_code", (Me.grVwldsubbrk1and2.GetRowCellValue(i, "fam_code")).ToString)
                    If chk1 >= 0 Then
                        ' From here on, values come from the matched row chk1, not from index i.
                        inscolumngrd1and2 = inscolumngrd1and2 & (IIf(IsDBNull(Me.grVwldsubbrk3and4.GetRowCellValue(chk1, "mcds_ldInterest")) = True, " ", (Me.grVwldsubbrk3and4.GetRowCellValue(chk1, "mcds_ldInterest"))) + vbCrLf)
                        inscolumngrd1and2 = inscolumngrd1and2 & (IIf(IsDBNull(Me.grVwldsubbrk3and4.GetRowCellValue(chk1, "cm_price").ToString) = True, " ", (Me.grVwldsubbrk3and4.GetRowCellValue(chk1, "cm_price")).ToString) + vbCrLf)
                        inscolumngrd1and2 = inscolumngrd1and2 & (IIf(IsDBNull(Me.grVwldsubbrk3and4.GetRowCellValue(chk1, "IB_price").ToString) = True, " ", (Me.grVwldsubbrk3and4.GetRowCellValue(chk1, "IB_price")).ToString) + vbCrLf)
                        inscolumngrd1and2 = inscolumngrd1and2 & (IIf(IsDBNull(Me.grVwldsubbrk3and4.GetRowCellValue(chk1, "CMBO_price").ToString) = True, " ", (Me.grVwldsubbrk3and4.GetRowCellValue(chk1, "CMBO_price")).ToString) + vbCrLf)
                        inscolumngrd1and2 = inscolumngrd1and2 & (IIf(IsDBNull(Me.grVwldsubbrk3and4.GetRowCellValue(chk1, "mcdx_cm_price").ToString) = True, " ", (Me.grVwldsubbrk3and4.GetRowCellValue(chk1, "mcdx_cm_price")).ToString) + vbCrLf)
                        inscolumngrd1and2 = inscolumngrd1and2 & (IIf(IsDBNull(Me.grVwldsubbrk3and4.GetRowCellValue(chk1, "mcdx_IB_price").ToString) = True, " ", (Me.grVwldsubbrk3and4.GetRowCellValue(chk1, "mcdx_IB_price")).ToString) + vbCrLf)
                        inscolumngrd1and2 = inscolumngrd1and2 & (IIf(IsDBNull(Me.grVwldsubbrk3and4.GetRowCellValue(chk1, "brkgDiffCurcd").ToString) = True, " ", (Me.grVwldsubbrk3and4.GetRowCellValue(chk1, "brkgDiffCurcd")).ToString) + vbCrLf)
                        inscolumngrd1and2 = inscolumngrd1and2 & (IIf(IsDBNull(Me.grVwldsubbrk3and4.GetRowCellValue(chk1, "xcl_nse_fo").ToString) = True, " ", (Me.grVwldsubbrk3and4.GetRowCellValue(chk1, "xcl_nse_fo")).ToString) + vbCrLf)
                        inscolumngrd1and2 = inscolumngrd1and2 & (IIf(IsDBNull(Me.grVwldsubbrk3and4.GetRowCellValue(chk1, "nse_ldbrk1").ToString) = True, " ", (Me.grVwldsubbrk3and4.GetRowCellValue(chk1, "nse_ldbrk1")).ToString) + vbCrLf)
                        inscolumngrd1and2 = inscolumngrd1and2 & (IIf(IsDBNull(Me.grVwldsubbrk3and4.GetRowCellValue(chk1, "nse_ldbrk2").ToString) = True, " ", (Me.grVwldsubbrk3and4.GetRowCellValue(chk1, "nse_ldbrk2")).ToString) + vbCrLf)
                        inscolumngrd1and2 = inscolumngrd1and2 & (IIf(IsDBNull(Me.grVwldsubbrk3and4.GetRowCellValue(chk1, "nse_ldbrk3").ToString) = True, " ", (Me.grVwldsubbrk3and4.GetRowCellValue(chk1, "nse_ldbrk3")).ToString) + vbCrLf)
                        inscolumngrd1and2 = inscolumngrd1and2 & (IIf(IsDBNull(Me.grVwldsubbrk3and4.GetRowCellValue(chk1, "nse_ldbrk4")) = True, " ", (Me.grVwldsubbrk3and4.GetRowCellValue(chk1, "nse_ldbrk4"))) + vbCrLf)
                        inscolumngrd1and2 = inscolumngrd1and2 & (IIf(IsDBNull(Me.grVwldsubbrk3and4.GetRowCellValue(chk1, "nse_ldbrk5").ToString) = True, " ", (Me.grVwldsubbrk3and4.GetRowCellValue(chk1, "nse_ldbrk5")).ToString) + vbCrLf)

                        ' The nse_b_ldbrk1 to nse_b_ldbrk5 lines come after nse_ldbrk1 to
                        ' nse_ldbrk5.
                        inscolumngrd1and2 = inscolumngrd1and2 & (IIf(IsDBNull(Me.grVwldsubbrk3and4.GetRowCellValue(chk1, "nse_b_ldbrk1").ToString) = True, " ", (Me.grVwldsubbrk3and4.GetRowCellValue(chk1, "nse_b_ldbrk1")).ToString) + vbCrLf)
                        inscolumngrd1and2 = inscolumngrd1and2 & (IIf(IsDBNull(Me.grVwldsubbrk3and4.GetRowCellValue(chk1, "nse_b_ldbrk2").ToString) = True, " ", (Me.grVwldsubbrk3and4.GetRowCellValue(chk1, "nse_b_ldbrk2")).ToString) + vbCrLf)
                        inscolumngrd1and2 = inscolumngrd1and2 & (IIf(IsDBNull(Me.grVwldsubbrk3and4.GetRowCellValue(chk1, "nse_b_ldbrk3").ToString) = True, " ", (Me.grVwldsubbrk3and4.GetRowCellValue(chk1, "nse_b_ldbrk3")).ToString) + vbCrLf)
                        inscolumngrd1and2 = inscolumngrd1and2 & (IIf(IsDBNull(Me.grVwldsubbrk3and4.GetRowCellValue(chk1, "nse_b_ldbrk4").ToString) = True, " ", (Me.grVwldsubbrk3and4.GetRowCellValue(chk1, "nse_b_ldbrk4")).ToString) + vbCrLf)
                        inscolumngrd1and2 = inscolumngrd1and2 & (IIf(IsDBNull(Me.grVwldsubbrk3and4.GetRowCellValue(chk1, "nse_b_ldbrk5").ToString) = True, " ", (Me.grVwldsubbrk3and4.GetRowCellValue(chk1, "nse_b_ldbrk5")).ToString) + vbCrLf)

                        inscolumngrd1and2 = inscolumngrd1and2 & (IIf(IsDBNull(Me.grVwldsubbrk3and4.GetRowCellValue(chk1, "nsx_ldbrk1").ToString) = True, " ", (Me.grVwldsubbrk3and4.GetRowCellValue(chk1, "nsx_ldbrk1")).ToString) + vbCrLf)
                        inscolumngrd1and2 = inscolumngrd1and2 & (IIf(IsDBNull(Me.grVwldsubbrk3and4.GetRowCellValue(chk1, "nsx_ldbrk2").ToString) = True, " ", (Me.grVwldsubbrk3and4.GetRowCellValue(chk1, "nsx_ldbrk2")).ToString) + vbCrLf)
                        inscolumngrd1and2 = inscolumngrd1and2 & (IIf(IsDBNull(Me.grVwldsubbrk3and4.GetRowCellValue(chk1, "nsx_ldbrk3").ToString) = True, " ", (Me.grVwldsubbrk3and4.GetRowCellValue(chk1, "nsx_ldbrk3")).ToString) + vbCrLf)
                        inscolumngrd1and2 = inscolumngrd1and2 & (IIf(IsDBNull(Me.grVwldsubbrk3and4.GetRowCellValue(chk1, "nsx_ldbrk4").ToString) = True, " ", (Me.grVwldsubbrk3and4.GetRowCellValue(chk1, "nsx_ldbrk4")).ToString) + vbCrLf)

                        ' GetRowCellValue gives Nothing when it finds no value, and an empty line
                        ' is then written. Unlike the other fields, a DBNull value here becomes an
                        ' empty string rather than a space.
                        If ((Me.grVwldsubbrk3and4.GetRowCellValue(chk1, "x_IB_price"))) Is Nothing Then
                            inscolumngrd1and2 = inscolumngrd1and2 + vbCrLf
                        Else
                            inscolumngrd1and2 = inscolumngrd1and2 & (IIf(IsDBNull(Me.grVwldsubbrk3and4.GetRowCellValue(chk1, "x_IB_price")) = True, "", (Me.grVwldsubbrk3and4.GetRowCellValue(chk1, "x_IB_price")).ToString) + vbCrLf)
                        End If
                    End If

                    Dim chk As Integer = 0

                    ' Exchange-grid values for the same fam_code are found the same way. They are
                    ' written with ToString and no DBNull substitution. OP_BRK1 and EX_BRK1 come
                    ' from row i of grVwldsubbrk1and2 but are written only when an exchange row
                    ' matches.
                    chk = grVwexchbase.LocateByValue("fam_code", (Me.grVwldsubbrk1and2.GetRowCellValue(i, "fam_code")).ToString)
                    If chk >= 0 Then
                        inscolumngrd1and2 = inscolumngrd1and2 + (Me.grVwexchbase.GetRowCellValue(chk, "inslow1")).ToString + vbCrLf
                        inscolumngrd1and2 = inscolumngrd1and2 + (Me.grVwexchbase.GetRowCellValue(chk, "inshigh1")).ToString + vbCrLf
                        inscolumngrd1and2 = inscolumngrd1and2 + (Me.grVwexchbase.GetRowCellValue(chk, "instax1")).ToString + vbCrLf
                        inscolumngrd1and2 = inscolumngrd1and2 + (Me.grVwexchbase.GetRowCellValue(chk, "inslow2")).ToString + vbCrLf
                        inscolumngrd1and2 = inscolumngrd1and2 + (Me.grVwexchbase.GetRowCellValue(chk, "inshigh2")).ToString + vbCrLf
                        inscolumngrd1and2 = inscolumngrd1and2 + (Me.grVwexchbase.GetRowCellValue(chk, "instax2")).ToString + vbCrLf
                        inscolumngrd1and2 = inscolumngrd1and2 + (Me.grVwexchbase.GetRowCellValue(chk, "insstp")).ToString + vbCrLf
                        inscolumngrd1and2 = inscolumngrd1and2 & (IIf(IsDBNull(Me.grVwldsubbrk1and2.GetRowCellValue(i, "OP_BRK1").ToString) = True, " ", (Me.grVwldsubbrk1and2.GetRowCellValue(i, "OP_BRK1")).ToString) + vbCrLf)
                        inscolumngrd1and2 = inscolumngrd1and2 & (IIf(IsDBNull(Me.grVwldsubbrk1and2.GetRowCellValue(i, "EX_BRK1").ToString) = True, " ", (Me.grVwldsubbrk1and2.GetRowCellValue(i, "EX_BRK1")).ToString) + vbCrLf)
                    End If

                    chk1 = 0
                    ' The same lookup is repeated so that the ncdx fields land after the exchange
                    ' fields in the record.
                    chk1 = grVwldsubbrk3and4.LocateByValue("fam_code", (Me.grVwldsubbrk1and2.GetRowCellValue(i, "fam_code")).ToString)
                    If chk1 >= 0 Then
                        inscolumngrd1and2 = inscolumngrd1and2 & (IIf(IsDBNull(Me.grVwldsubbrk3and4.GetRowCellValue(chk1, "ncdx_ldbrk1").ToString) = True, " ", (Me.grVwldsubbrk3and4.GetRowCellValue(chk1, "ncdx_ldbrk1")).ToString) + vbCrLf)
                        inscolumngrd1and2 = inscolumngrd1and2 & (IIf(IsDBNull(Me.grVwldsubbrk3and4.GetRowCellValue(chk1, "ncdx_ldbrk2").ToString) = True, " ", (Me.grVwldsubbrk3and4.GetRowCellValue(chk1, "ncdx_ldbrk2")).ToString) + vbCrLf)
                    End If

                    ' WriteLine adds a CRLF after the record's own trailing CRLF, so records in
                    ' the file are separated by a blank line.
                    m_streamWriter.WriteLine(inscolumngrd1and2)
                Next
                ' "END" marks the end of the records. Close flushes the text to disk, which must
                ' happen before the file is copied for export.
                m_streamWriter.WriteLine("END")
                m_streamWriter.Close()
            End If

            ' strmgss is appended directly to the prompt text: "Updated" in SHRIHOQP mode, "D"
            ' otherwise.
            Dim strmgss As String = ""
            If strMode = "SHRIHOQP" Then
                strmgss = "Updated"
            Else
                strmgss = "D"
            End If

            Dim RPromp As String
            ' The three buttons lead to three outcomes. Yes exports and mails, No returns to
            ' editing, and Cancel clears the form.
            RPromp = XtraMessageBox.Show("Do you want Save the Family Setting and send the Mail.?" + strmgss, "Example Securities - " & Text, MessageBoxButtons.YesNoCancel)

            If RPromp = DialogResult.Yes Then
                ' The file is copied for export before the mail is built, because the mail refers
                ' to it by name.
                CopyFileToExport(strImportPath, insToMailAdd)

                ' MailIds is an ordered list of lines passed to SendMail: header-style strings
                ' first, then labelled codes taken from the form, the file name, and strDataFolder
                ' under the "Date time" label.
                Dim MailIds As New ArrayList
                MailIds.Add("Content-Disposition: attachment; filename=")
                MailIds.Add("Content-Type: " + strMode)
                MailIds.Add("Content-Description:DealerMaster- " & Me.leldfirmname.EditValue)
                MailIds.Add("Family Code-" & Me.ctxtfamilycode.Text)
                MailIds.Add("Branch Code-" & Me.ctxtbranchcode.Text)
                MailIds.Add("INTRODUCEr Code-" & Me.ctxtintroducercode.Text)
                MailIds.Add("TL Code-" & Me.ctxttlcode.Text)
                MailIds.Add("REGION Code -" & Me.ctxtregionalcode.Text)
                MailIds.Add("ZONE Code -" & Me.ctxtzonalcode.Text)
                MailIds.Add("Dealer Code -" & Me.ctxtdealercode.Text)
                MailIds.Add("File Name-" & insToMailAdd)
                MailIds.Add("Date time-" & strDataFolder)

                ' SendMail returns a string that is read as a status. Two leading characters equal
                ' to vbCrLf mean success, and the rest is text to show the user.
                strError = LsysClientv2.oLsys.SendMail(WEBSERVICENAME.SendMail, MailIds, MailFromAddress, MailToAddress, MAILSERVERS(0), 1)

                ' Example: a reply of vbCrLf & "Mail sent" takes the success branch and shows
                ' "Mail sent". Any other start takes the first branch, which shows the text from
                ' index 2 and leaves the form in edit mode.
                If strError.Substring(0, 2) <> vbCrLf Then
                    Dim failrslt As DialogResult
                    failrslt = XtraMessageBox.Show(strError.Substring(2), "Example Securities - " & Text, MessageBoxButtons.OK)
                Else
                    Dim gss As DialogResult
                    gss = XtraMessageBox.Show(strError.Substring(2), "Example Securities - " & Text, MessageBoxButtons.OK)

                    ' After a successful mail, strMode is cleared, the display is refreshed and
                    ' reloaded for the current family and firm, the toolbar is set to its "D"
                    ' state, and editing is turned off.
                    strMode = ""
                    DNFillDisplay.Refresh()
                    FillFamilycodedetails(Me.ctxtfamilycode.Text, Me.leldfirmname.EditValue)
                    LD_EnableDisableToolBar(brMainMenu, "D")
                    LD_EnableChange(Me, False)
                    DNFillDisplay.Enabled = True
                End If
            ElseIf RPromp = DialogResult.No Then
                ' No reopens editing of all three grids, except in SHRIHOQP mode. The family code
                ' stays disabled so the record being edited keeps its key.
                If strMode <> "SHRIHOQP" Then
                    LD_EnableChange(Me, True)
                    grVwexchbase.OptionsBehavior.Editable = True
                    grVwldsubbrk1and2.OptionsBehavior.Editable = True
                    grVwldsubbrk3and4.OptionsBehavior.Editable = True
                    ctxtfamilycode.Enabled = False
                End If
            ElseIf RPromp = DialogResult.Cancel Then
                ' Cancel discards the form's contents and locks the grids.
                LD_ClearControls(Me)
                LD_EnableChange(Me, False)
                grVwexchbase.OptionsBehavior.Editable = False
                grVwldsubbrk1and2.OptionsBehavior.Editable = False
                grVwldsubbrk3and4.OptionsBehavior.Editable = False

                ' Toolbar items tagged "D" are hidden and all others are shown, which restores the
                ' toolbar to its browse layout.
                For Each chk In brMainMenu.Items
                    If chk.Tag = "D" Then
                        chk.Visible = False
                    Else
                        chk.Visible = True
                    End If
                Next
                fillToolbarcode()
                ' When dtfunctionlist has rows, the first row's first column is reloaded with an
                ' empty firm value. When it has none, nothing is reloaded.
                If dtfunctionlist.Rows.Count > 0 Then
                    FillFamilycodedetails(dtfunctionlist.Rows(0).Item(0).ToString, "")
                End If
                DNFillDisplay.Enabled = True
            End If

        Catch ex As Exception
            ' Any exception from validation, file writing, export or mailing is passed to
            ' WriteErr, and the method ends without further prompts.
            WriteErr(ex, Me)
        End Try

    End Sub

End Class
