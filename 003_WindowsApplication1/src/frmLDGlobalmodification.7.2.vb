' Saves a bulk change to one chosen field across many clients. The click handler writes the ticked
' client numbers to a timestamped CSV, passes that file to Ftptransfer and asks for confirmation.
' It then calls sp_ldglobalModification, followed by the CDSL and NSDL transmit procedures when
' the option and the third-party flags allow. The field code in leFieldList.EditValue drives every
' branch: which checks run, which control supplies the new value, and whether results come back as
' a grid of per-row statuses or as a single message. Every procedure reply starts with a
' two-character code, where "99" means success, followed by the text to show. Because of Option
' Compare Text, every string = and <> in this file ignores case, so "cdsl" in the option box
' matches "CDSL" and a flag of "n" counts as "N".
Option Compare Text
Imports System
Imports CCMService.Entity
Imports CCMUpdate
Imports CCMService.Common
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.Utils.Menu
Imports DevExpress.XtraGrid.Views.Grid
Imports System.Collections
Imports Microsoft.VisualBasic.PowerPacks
Partial Public Class frmLDGlobalmodification

    ''' <summary>
    ''' Runs the whole save in one pass. A failed check, a failed procedure or a No answer leaves
    ''' the form as it is so the user can retry, while a completed save or a Cancel answer clears
    ''' it.
    ''' </summary>
    Private Sub cmdsave_Click(sender As Object, e As EventArgs) Handles cmdsave.Click

        Try

            Dim maincode As String = ""
            Dim lcNewData As String = ""
            Dim lcNewData1 As String = ""
            Dim ds As DataSet
            Dim lcLDconnection As New LDconnection
            Dim lcerrormessage As String
            Dim lcFileNameTemp As String = ""
            Dim sw As System.IO.StreamWriter
            Dim lccount As Integer

            ' Set when at least one grid row is ticked; only the field codes outside the
            ' file-import list require it.
            Dim IsSelectProduct As Boolean = False

            ' The field must be chosen first, because the validation and the value collection
            ' below both switch on its EditValue.
            If leFieldList.Text.Trim = "" Then
                XtraMessageBox.Show("Please Select Field to update", Me.Text)
                leFieldList.Focus()
                Exit Sub
            End If

            ' The name carries the current time to the second, so a save at 14:05:09 writes
            ' globalmod140509.csv. The same name is sent to the procedure as icclientlist, and two
            ' saves within one second reuse and overwrite one file.
            lcFileNameTemp = "globalmod" & Now.ToString("HHmmss") & ".csv"


            ' Append is False, so an earlier file with this name is replaced. Encoding.Default
            ' writes in the system's ANSI code page.
            sw = New System.IO.StreamWriter(gcLocalOutPutFolder & "/" & lcFileNameTemp, False, System.Text.Encoding.Default)

            ' Writes one trimmed ZENSATRO Number per row whose Select cell equals 1, in grid
            ' order, so the CSV lists exactly the rows the user picked.
            For lccount = 0 To grvwselect.RowCount - 1
                If grvwselect.GetRowCellValue(lccount, "Select") = 1 Then
                    sw.WriteLine(grvwselect.GetRowCellValue(lccount, "ZENSATRO Number").ToString.Trim)
                    IsSelectProduct = True
                End If
            Next

            ' A fixed terminator line follows the client numbers, so with nothing ticked the file
            ' holds only this line. The file is written and closed before the checks below, so a
            ' save stopped by those checks still leaves it in the local output folder.
            sw.WriteLine("||||||")
            sw.Close()

            ' The listed codes are the file-import fields; the same list sets ldcmmaintable later.
            ' They skip both checks, so they may run with no ticked rows, while every other code
            ' needs a firm under the LD option and at least one ticked row.
            Select Case leFieldList.EditValue
                Case 7, 13, 17, 18, 36, 37, 38, 43, 48, 49, 51, 52, 53, 54, 5, 55, 56, 59, 60, 61, 62, 63, 65, 66, 67, 68, 69, 70, 71, 72, 73, 74, 75, 76, 77

                Case Else
                    ' The firm check applies only to the LD option; the firm's EditValue is what
                    ' gets sent as icfirmnumber.
                    If cboOption.Text.Trim = "LD" Then
                        If leldfirmname.Text.Trim = "" Then
                            XtraMessageBox.Show("Please Select Firm", Me.Text)
                            leldfirmname.Focus()
                            Exit Sub
                        End If

                    End If
                    ' Without ticked rows the CSV would hold only the terminator line.
                    If IsSelectProduct = False Then
                        XtraMessageBox.Show("Please select record", Me.Text)
                        Exit Sub
                    End If
            End Select


            ' The CSV must be transferred before anything is saved. A False result ends the click
            ' with no confirmation and no form reset.
            If (Ftptransfer(gcLocalOutPutFolder, lcFileNameTemp)) = False Then
                Exit Sub
            End If

            Dim lccount1 As Integer

            Dim lcmessage As String

            ' The dialog result is stored as the text of its number and compared with the
            ' MsgBoxResult constants. Their values equal those of DialogResult (Yes 6, No 7,
            ' Cancel 2), so the comparisons below still match.
            lcmessage = XtraMessageBox.Show("Do You Want To Save", Me.Text, MessageBoxButtons.YesNoCancel)

            If lcmessage = vbYes Then
                ' Picks the control that supplies the new value for each field code. A check box
                ' becomes "Y" or "N", text and lookup controls give their Text or EditValue, and a
                ' code not listed leaves both values empty.
                Select Case leFieldList.EditValue

                    Case 1
                        lcNewData = IIf(ctrlCheckedit1.Checked = True, "Y", "N")
                    ' File-import codes send no typed value; they pass gcOutputfolder and the
                    ' form's lcFileName field, trimmed, as the two data values.
                    Case 7, 13, 17, 18, 36, 37, 38, 43, 48, 49, 51, 52, 53, 54, 5, 55, 56, 59, 60, 61, 62, 63, 65, 66, 67, 68, 69, 70, 71, 72, 73, 74, 75, 76, 77
                        lcNewData = gcOutputfolder
                        lcNewData1 = lcFileName.Trim
                    Case 2, 3, 4, 9, 10, 11, 25
                        lcNewData = ctrlTextEdit1.Text.Trim
                    Case 6
                        lcNewData = ctrlTextEdit1.Text.Trim
                        lcNewData1 = ctrlLookUpEdit1.EditValue
                    Case 8
                        lcNewData = IIf(ctrlCheckedit1.Checked = True, "Y", "N")
                    Case 12
                        ' Code 12 fills the second value from the lookup text under CDSL and the
                        ' first value from the check box otherwise, so exactly one of the two is
                        ' set.
                        If cboOption.Text.Trim = "CDSL" Then
                            lcNewData1 = ctrlLookUpEdit1.Text.Trim
                        Else
                            lcNewData = IIf(ctrlCheckedit1.Checked = True, "Y", "N")
                        End If
                    Case 14, 15, 16
                        lcNewData = ctrlLookUpEdit1.Text.Trim
                    Case 45
                        lcNewData = ctrlTextEdit1.Text.Trim
                    Case 39
                        lcNewData = ctrlLookUpEdit1.EditValue
                    Case 44, 47
                        lcNewData = ctrlLookUpEdit1.EditValue
                    Case 46
                        lcNewData = ctrlLookUpEdit1.EditValue
                    Case 19, 20, 21, 22, 23, 24, 26, 27, 28, 29, 30, 31, 32, 33, 34, 35, 40, 41, 42, 50 '28/12/22
                        lcNewData = IIf(ctrlCheckedit1.Checked = True, "Y", "N")

                    Case 57
                        lcNewData = IIf(ctrlCheckedit1.Checked = True, "Y", "N")
                    Case 58
                        lcNewData = ctrlLookUpEdit1.EditValue
                    ' Code 64 is the only one that pairs a check-box flag with a lookup text; code
                    ' 6 pairs a text with a lookup EditValue.
                    Case 64
                        lcNewData = IIf(ctrlCheckedit1.Checked = True, "Y", "N")
                        lcNewData1 = ctrlLookUpEdit1.Text.Trim
                End Select


                ' Each entry packs a parameter name, two one-letter codes and a value, joined by
                ' ¥. The same list is reused unchanged for the LD, CDSL and NSDL calls.
                Dim lfinalparam As New ArrayList()


                lfinalparam.Add("Oresult¥O¥C¥")
                lfinalparam.Add("icfirmnumber¥I¥C¥" & leldfirmname.EditValue)
                lfinalparam.Add("icclientlist¥I¥C¥" & lcFileNameTemp)
                lfinalparam.Add("inoption¥I¥N¥" & leFieldList.EditValue)
                lfinalparam.Add("icoptiondesc¥I¥C¥" & leFieldList.Text)

                lfinalparam.Add("icdata1¥I¥C¥" & lcNewData)
                lfinalparam.Add("icdata2¥I¥C¥" & lcNewData1)
                ' icdata3 to icdata5 are always sent empty from this form.
                lfinalparam.Add("icdata3¥I¥C¥")
                lfinalparam.Add("icdata4¥I¥C¥")
                lfinalparam.Add("icdata5¥I¥C¥")
                lfinalparam.Add("icupdatetype¥I¥C¥" & cboOption.Text.Trim)

                ' The wait form is hidden right after the first procedure returns in either
                ' branch, before its reply is checked.
                WaitForm.Instance("Loading...", Me) = True

                ds = New DataSet()
                Dim lctext As String = ""
                Dim msgtext As String = ""
                Dim ldcmmaintable = False

                ' ldcmmaintable uses the same code list as the validation above. For those codes
                ' the procedure is called with a result query and returns a table of per-row
                ' statuses instead of only a message.
                Select Case leFieldList.EditValue

                    Case 7, 13, 17, 18, 36, 37, 38, 43, 48, 49, 51, 52, 53, 54, 5, 55, 56, 59, 60, 61, 62, 63, 65, 66, 67, 68, 69, 70, 71, 72, 73, 74, 75, 76, 77
                        ldcmmaintable = True
                End Select

                Dim instruction As String = ""

                If ldcmmaintable Then
                    ' Builds the query whose rows fill the grid. Each selects cstatus as Status,
                    ' then cdata columns renamed to headings that suit the chosen field, all from
                    ' tbltemprgrimpdata with the same ¥FailTrades suffix. Every code in the list
                    ' has a case, so instruction is never empty here.
                    Select Case leFieldList.EditValue
                        Case 7
                            instruction = " select tbltemprgrimpdata.cstatus as ""Status"",tbltemprgrimpdata.cdata1 as ""Client Code"",tbltemprgrimpdata.cdata2 as ""Firmnumber"",tbltemprgrimpdata.cdata3 as ""Status Flag"",tbltemprgrimpdata.cdata4 as ""Client Status"",tbltemprgrimpdata.cdata5 as ""Status Remark"""
                            instruction += " from tbltemprgrimpdata¥FailTrades"
                        Case 13
                            instruction = " select tbltemprgrimpdata.cstatus as ""Status"",tbltemprgrimpdata.cdata1 as ""Client Code"",tbltemprgrimpdata.cdata2 as ""DPID-DPCODE"",tbltemprgrimpdata.cdata3 as ""Firmnumber"",tbltemprgrimpdata.cdata4 as ""POA Flag"""
                            instruction += " from tbltemprgrimpdata¥FailTrades"

                        Case 17
                            instruction = " select tbltemprgrimpdata.cstatus as ""Status"",tbltemprgrimpdata.cdata1 as ""Client Code"",tbltemprgrimpdata.cdata2 as ""Firmnumber"",tbltemprgrimpdata.cdata3 as ""DP Code"",tbltemprgrimpdata.cdata4 as ""DP ID"", tbltemprgrimpdata.cdata5 as""WMS Flag"""
                            instruction += " from tbltemprgrimpdata¥FailTrades"
                        Case 18
                            instruction = " select tbltemprgrimpdata.cstatus as ""Status"",tbltemprgrimpdata.cdata1 as ""Client Code"",tbltemprgrimpdata.cdata2 as ""Firmnumber"",tbltemprgrimpdata.cdata3 as ""Bank Code"",tbltemprgrimpdata.cdata4 as ""Bank Account Number"", tbltemprgrimpdata.cdata5 as""WMS Flag"""
                            instruction += " from tbltemprgrimpdata¥FailTrades"

                        Case 36

                            instruction = " select tbltemprgrimpdata.cstatus as ""Status"",tbltemprgrimpdata.cdata1 as ""Client Code"",tbltemprgrimpdata.cdata2 as ""Firmnumber"",tbltemprgrimpdata.cdata3 as ""Mothers Maiden Name"""
                            instruction += " from tbltemprgrimpdata¥FailTrades"

                        Case 37

                            instruction = " select tbltemprgrimpdata.cstatus as ""Status"",tbltemprgrimpdata.cdata1 as ""Client Code"",tbltemprgrimpdata.cdata2 as ""Firmnumber"",tbltemprgrimpdata.cdata3 as ""Mothers Name"""
                            instruction += " from tbltemprgrimpdata¥FailTrades"

                        Case 38

                            instruction = " select tbltemprgrimpdata.cstatus as ""Status"",tbltemprgrimpdata.cdata1 as ""Client Code"",tbltemprgrimpdata.cdata2 as ""Firmnumber"",tbltemprgrimpdata.cdata3 as ""Freeze Account"",tbltemprgrimpdata.cdata4 as ""Freeze Remark"""
                            instruction += " from tbltemprgrimpdata¥FailTrades"

                        Case 43

                            instruction = " select tbltemprgrimpdata.cstatus as ""Status"",tbltemprgrimpdata.cdata1 as ""CDSL BO ID"",tbltemprgrimpdata.cdata2 as ""KRA Flag"",tbltemprgrimpdata.cdata3 as ""Holder Flag"""
                            instruction += " from tbltemprgrimpdata¥FailTrades"

                        Case 48

                            instruction = " select tbltemprgrimpdata.cstatus as ""Status"",tbltemprgrimpdata.cdata1 as ""CDSL BO ID"",tbltemprgrimpdata.cdata2 as ""Mobile"""
                            instruction += " from tbltemprgrimpdata¥FailTrades"

                        Case 49

                            instruction = " select tbltemprgrimpdata.cstatus as ""Status"",tbltemprgrimpdata.cdata1 as ""CDSL BO ID"",tbltemprgrimpdata.cdata2 as ""Email"""
                            instruction += " from tbltemprgrimpdata¥FailTrades"

                        Case 51

                            ' Column order differs from the other cases here, because cdata3 comes
                            ' straight after Status.
                            instruction = " select tbltemprgrimpdata.cstatus as ""Status"",tbltemprgrimpdata.cdata3 as ""Client ID type"",tbltemprgrimpdata.cdata1 as ""Client ID"",tbltemprgrimpdata.cdata2 as ""Firm/DP ID"",tbltemprgrimpdata.cdata4 as ""Update Type"""
                            instruction += " from tbltemprgrimpdata¥FailTrades"
                        Case 52

                            instruction = " select tbltemprgrimpdata.cstatus as ""Status"",tbltemprgrimpdata.cdata1 as ""Client ID"",tbltemprgrimpdata.cdata2 as ""Client ID type"",tbltemprgrimpdata.cdata3 as ""Aadhar Number"""
                            instruction += " from tbltemprgrimpdata¥FailTrades"

                        Case 53

                            instruction = " select tbltemprgrimpdata.cstatus as ""Status"",tbltemprgrimpdata.cdata1 as ""Client ID"",tbltemprgrimpdata.cdata2 as ""Firmnumber"",tbltemprgrimpdata.cdata3 as ""Sebi MTF Allowed"",tbltemprgrimpdata.cdata4 as ""Product"""
                            instruction += " from tbltemprgrimpdata¥FailTrades"

                        Case 5

                            instruction = " select tbltemprgrimpdata.cstatus as ""Status"",tbltemprgrimpdata.cdata1 as ""Client ID"",tbltemprgrimpdata.cdata2 as ""Firmnumber"",tbltemprgrimpdata.cdata3 as ""Debit Interest Rate"",tbltemprgrimpdata.cdata4 as ""Credit Interest Rate"",tbltemprgrimpdata.cdata5 as ""Product"""
                            instruction += " from tbltemprgrimpdata¥FailTrades"

                        Case 54

                            instruction = " select tbltemprgrimpdata.cstatus as ""Status"",tbltemprgrimpdata.cdata1 as ""Client ID type"",tbltemprgrimpdata.cdata2 as ""Client ID"",tbltemprgrimpdata.cdata3 as ""Firm/DP ID"",tbltemprgrimpdata.cdata4 as ""Email Family"",tbltemprgrimpdata.cdata5 as ""Mobile Family"""
                            instruction += " from tbltemprgrimpdata¥FailTrades"

                        Case 55

                            instruction = " select tbltemprgrimpdata.cstatus as ""Status"",tbltemprgrimpdata.cdata1 as ""Client ID"",tbltemprgrimpdata.cdata2 as ""Firmnumber"",tbltemprgrimpdata.cdata3 as ""AML Category"""
                            instruction += " from tbltemprgrimpdata¥FailTrades"

                        Case 56

                            instruction = " select tbltemprgrimpdata.cstatus as ""Status"",tbltemprgrimpdata.cdata1 as ""Client ID"",tbltemprgrimpdata.cdata2 as ""Firmnumber"",tbltemprgrimpdata.cdata3 as ""Exchange"",tbltemprgrimpdata.cdata4 as ""Segment Type"",tbltemprgrimpdata.cdata5 as ""Flag"""
                            instruction += " from tbltemprgrimpdata¥FailTrades"

                        Case 59

                            instruction = " select tbltemprgrimpdata.cstatus as ""Status"",tbltemprgrimpdata.cdata1 as ""Client ID"",tbltemprgrimpdata.cdata2 as ""Firmnumber"",tbltemprgrimpdata.cdata3 as ""IPV"""
                            instruction += " from tbltemprgrimpdata¥FailTrades"

                        Case 60

                            instruction = " select tbltemprgrimpdata.cstatus as ""Status"",tbltemprgrimpdata.cdata1 as ""Client ID"",tbltemprgrimpdata.cdata2 as ""Firmnumber"",tbltemprgrimpdata.cdata3 as ""SEBI 10000 Retention"""
                            instruction += " from tbltemprgrimpdata¥FailTrades"

                        Case 61

                            instruction = " select tbltemprgrimpdata.cstatus as ""Status"",tbltemprgrimpdata.cdata1 as ""Client ID"",tbltemprgrimpdata.cdata2 as ""Firmnumber"",tbltemprgrimpdata.cdata3 as ""Team Leader Code"""
                            instruction += " from tbltemprgrimpdata¥FailTrades"

                        Case 62

                            instruction = " select tbltemprgrimpdata.cstatus as ""Status"",tbltemprgrimpdata.cdata1 as ""Client ID"",tbltemprgrimpdata.cdata2 as ""Firmnumber"",tbltemprgrimpdata.cdata3 as ""Introducer Code"""
                            instruction += " from tbltemprgrimpdata¥FailTrades"

                        Case 63

                            instruction = " select tbltemprgrimpdata.cstatus as ""Status"",tbltemprgrimpdata.cdata1 as ""Client ID"",tbltemprgrimpdata.cdata2 as ""Firmnumber"",tbltemprgrimpdata.cdata3 as ""Relationship Code"""
                            instruction += " from tbltemprgrimpdata¥FailTrades"

                        Case 65

                            instruction = " select tbltemprgrimpdata.cstatus as ""Status"",tbltemprgrimpdata.cdata1 as ""Client ID"",tbltemprgrimpdata.cdata2 as ""Firmnumber"",tbltemprgrimpdata.cdata3 as ""Authorization Type"""
                            instruction += " from tbltemprgrimpdata¥FailTrades"

                        Case 66

                            instruction = " select tbltemprgrimpdata.cstatus as ""Status"",tbltemprgrimpdata.cdata1 as ""Client ID"",tbltemprgrimpdata.cdata2 as ""Firmnumber"",tbltemprgrimpdata.cdata3 as ""Authorization Date"""
                            instruction += " from tbltemprgrimpdata¥FailTrades"

                        Case 67

                            instruction = " select tbltemprgrimpdata.cstatus as ""Status"",tbltemprgrimpdata.cdata1 as ""Client ID"",tbltemprgrimpdata.cdata2 as ""Client ID type"",tbltemprgrimpdata.cdata3 as ""Annual Income"""
                            instruction += " from tbltemprgrimpdata¥FailTrades"

                        Case 68

                            instruction = " select tbltemprgrimpdata.cstatus as ""Status"",tbltemprgrimpdata.cdata1 as ""Client ID"",tbltemprgrimpdata.cdata2 as ""Firmnumber"",tbltemprgrimpdata.cdata3 as ""DP Recovery Flag"""
                            instruction += " from tbltemprgrimpdata¥FailTrades"

                        Case 69

                            instruction = " select tbltemprgrimpdata.cstatus as ""Status"",tbltemprgrimpdata.cdata1 as ""Client ID"",tbltemprgrimpdata.cdata2 as ""Firmnumber"",tbltemprgrimpdata.cdata3 as ""IBT Mobile"""
                            instruction += " from tbltemprgrimpdata¥FailTrades"

                        Case 70

                            instruction = " select tbltemprgrimpdata.cstatus as ""Status"",tbltemprgrimpdata.cdata1 as ""Client BOID"",tbltemprgrimpdata.cdata2 as ""Language Code"""
                            instruction += " from tbltemprgrimpdata¥FailTrades"

                        Case 71

                            ' Codes 71 and 74 read beyond cdata5, up to cdata7 and cdata8, giving
                            ' the widest results in this list.
                            instruction = " select tbltemprgrimpdata.cstatus as ""Status"",tbltemprgrimpdata.cdata1 as ""Client ID"",tbltemprgrimpdata.cdata2 as ""Firmnumber"",tbltemprgrimpdata.cdata3 as ""Bank Code"",tbltemprgrimpdata.cdata4 as ""Bank Name"",tbltemprgrimpdata.cdata5 as ""Bank Account Number"",tbltemprgrimpdata.cdata6 as ""Bank Account Type"",tbltemprgrimpdata.cdata7 as ""UPI ID"""
                            instruction += " from tbltemprgrimpdata¥FailTrades"

                        Case 72

                            instruction = " select tbltemprgrimpdata.cstatus as ""Status"",tbltemprgrimpdata.cdata1 as ""Client ID"",tbltemprgrimpdata.cdata2 as ""Firmnumber"",tbltemprgrimpdata.cdata3 as ""Commodity Items"",tbltemprgrimpdata.cdata4 as ""Flag"",tbltemprgrimpdata.cdata5 as ""Exchange"""
                            instruction += " from tbltemprgrimpdata¥FailTrades"

                        Case 73

                            instruction = " select tbltemprgrimpdata.cstatus as ""Status"",tbltemprgrimpdata.cdata1 as ""Client ID"",tbltemprgrimpdata.cdata2 as ""Firmnumber"",tbltemprgrimpdata.cdata3 as ""Commodity Option"""
                            instruction += " from tbltemprgrimpdata¥FailTrades"

                        Case 74

                            instruction = " select tbltemprgrimpdata.cstatus as ""Status"",tbltemprgrimpdata.cdata1 as ""Client ID"",tbltemprgrimpdata.cdata2 as ""Firmnumber"",tbltemprgrimpdata.cdata3 as ""Order wise Brokerage"",tbltemprgrimpdata.cdata4 as ""One Side Brokerage"",tbltemprgrimpdata.cdata5 as ""Delivery Brokerage"",tbltemprgrimpdata.cdata6 as ""Turnover Brokerage"",tbltemprgrimpdata.cdata7 as ""FO Turnover Brokerage"",tbltemprgrimpdata.cdata8 as ""Pass on lot wise Brokerage"""
                            instruction += " from tbltemprgrimpdata¥FailTrades"

                        Case 75

                            instruction = " select tbltemprgrimpdata.cstatus as ""Status"",tbltemprgrimpdata.cdata1 as ""Client ID"",tbltemprgrimpdata.cdata2 as ""Firmnumber"",tbltemprgrimpdata.cdata3 as ""Date Of Birth"""
                            instruction += " from tbltemprgrimpdata¥FailTrades"

                        Case 76

                            instruction = " select tbltemprgrimpdata.cstatus as ""Status"",tbltemprgrimpdata.cdata1 as ""Client ID"",tbltemprgrimpdata.cdata2 as ""Firmnumber"",tbltemprgrimpdata.cdata3 as ""Sub Category"""
                            instruction += " from tbltemprgrimpdata¥FailTrades"
                        Case 77

                            instruction = " select tbltemprgrimpdata.cstatus as ""Status"",tbltemprgrimpdata.cdata1 as ""Client ID"",tbltemprgrimpdata.cdata2 as ""Firmnumber"",tbltemprgrimpdata.cdata3 as ""Commodity Sub Category"""
                            instruction += " from tbltemprgrimpdata¥FailTrades"
                    End Select

                    ' totaltable gathers the LD rows and, when those steps run, the CDSL and NSDL
                    ' rows into a single grid source; the other tables hold each call's own
                    ' result.
                    Dim ldcmtable As DataTable
                    Dim cdsltable As New DataTable
                    ldcmtable = New DataTable
                    Dim nsdltable As New DataTable
                    Dim totaltable As New DataTable

                    Dim lcmasterResultArray As ArrayList
                    lcmasterResultArray = New ArrayList
                    lcmasterResultArray.Add(instruction)

                    ' Runs the LD procedure with the parameter list and the query. lctext receives
                    ' the status reply and ds the result tables.
                    ds = LD_ExecProcedureTemp("ZENSATRO.sp_ldglobalModification", lfinalparam, 1, lcmasterResultArray, lctext)

                    lcerrormessage = lctext

                    WaitForm.Instance("Loading...", Nothing) = False
                    ' Only a reply starting with "99" counts as success. Any other reply shows its
                    ' text from the third character on and stops, so for example "01xyz" shows
                    ' "xyz", and the CDSL and NSDL steps never run after an LD failure.
                    If (lcerrormessage.Substring(0, 2) <> "99") Then
                        XtraMessageBox.Show(lcerrormessage.Substring(2), "Save", MessageBoxButtons.OK)
                        Exit Sub
                    End If


                    ' totaltable takes its column names from the first LD table, and Columns.Add
                    ' with only a name creates String columns. When ds is Nothing, ldcmtable stays
                    ' the empty table made above and totaltable gets no columns, which later
                    ' blocks the CDSL and NSDL merges and the sort.
                    If ds Is Nothing = False Then
                        ldcmtable = ds.Tables(0)

                        For lccount1 = 0 To ldcmtable.Columns.Count - 1
                            totaltable.Columns.Add(ldcmtable.Columns(lccount1).ColumnName)
                        Next
                    End If

                    ' Merge appends the LD rows; totaltable has no primary key, so rows are added
                    ' rather than matched.
                    totaltable.Merge(ldcmtable)

                    ' Runs the CDSL transmit procedure with the same parameters and query when the
                    ' option is CDSL or the field is one of the listed codes. The parentheses make
                    ' the gcCDSLThirdParty = "N" check apply to every one of those cases.
                    If (cboOption.Text.Trim = "CDSL" Or leFieldList.EditValue = 38 Or leFieldList.EditValue = 51 Or leFieldList.EditValue = 52 Or leFieldList.EditValue = 54 Or leFieldList.EditValue = 13 Or leFieldList.EditValue = 67 Or leFieldList.EditValue = 71) And gcCDSLThirdParty = "N" Then
                        ds = LD_ExecProcedureTemp("ZENSATRO.pk_cdslmodifytransmit.sp_globalModification", lfinalparam, 1, lcmasterResultArray, lctext)
                        lcerrormessage = lctext

                        If (lcerrormessage.Substring(0, 2) <> "99") Then
                            XtraMessageBox.Show(lcerrormessage.Substring(2), "Save", MessageBoxButtons.OK)
                            Exit Sub
                        End If

                        ' CDSL rows are merged only when the LD result gave totaltable its
                        ' columns, so they line up under the LD headings.
                        If totaltable Is Nothing = False Then 'condition added for if cursor return blank
                            If totaltable.Columns.Count > 0 Then

                                cdsltable = ds.Tables(0)
                                totaltable.Merge(cdsltable)
                            End If
                        End If


                    End If

                    ' Logs the option, field code and NSDL flag, which are exactly the inputs of
                    ' the NSDL decision that follows.
                    CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Others, "Before sp_globalModification ~" & cboOption.Text.Trim & "~" & leFieldList.EditValue & "~" & gcNSDLThirdParty)

                    ' Follows the same pattern as the CDSL step, for the NSDL option or the listed
                    ' codes when gcNSDLThirdParty is "N"; a failed reply is also logged before it
                    ' is shown. Both steps can run in one save, since codes 51, 52 and 13 appear
                    ' in both lists.
                    If (cboOption.Text.Trim = "NSDL" Or leFieldList.EditValue = 51 Or leFieldList.EditValue = 52 Or leFieldList.EditValue = 12 Or leFieldList.EditValue = 13) And gcNSDLThirdParty = "N" Then
                        ds = LD_ExecProcedureTemp("ZENSATRO.pk_nsdlmodifytransmit.sp_globalModification", lfinalparam, 1, lcmasterResultArray, lctext)

                        lcerrormessage = lctext

                        If (lcerrormessage.Substring(0, 2) <> "99") Then
                            CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Others, lcerrormessage)
                            XtraMessageBox.Show(lcerrormessage.Substring(2), "Save", MessageBoxButtons.OK)
                            Exit Sub
                        End If

                        If totaltable Is Nothing = False Then 'condition added for if cursor return blank

                            If totaltable.Columns.Count > 0 Then
                                nsdltable = ds.Tables(0)
                                totaltable.Merge(nsdltable)

                            End If
                        End If

                    End If



                    ' Sorting by the second column groups the combined LD, CDSL and NSDL rows by
                    ' that value, for example by Client Code for code 7, instead of leaving them
                    ' in call order.
                    If totaltable Is Nothing = False Then 'condition added for if cursor return blank
                        If totaltable.Columns.Count > 0 Then
                            Dim dv As New DataView(totaltable)
                            dv.Sort = totaltable.Columns(1).ColumnName
                            totaltable = dv.ToTable
                        End If
                    End If

                    ' Unbinding and clearing the columns first lets the grid build fresh columns
                    ' for this result, whose headings differ for each field code.
                    grConImportData.DataSource = Nothing

                    grVwImportData.Columns.Clear()

                    grConImportData.DataSource = totaltable

                Else

                    ' For the other field codes the LD procedure returns only the status reply. It
                    ' is called with gcUserId, gcUserPass and the first value of gcDataString.
                    lcerrormessage = LD_ExecProcedure("ZENSATRO.sp_ldglobalModification", lfinalparam, gcUserId, gcUserPass, gcDataString(0)(0), 1)

                    WaitForm.Instance("Loading...", Nothing) = False
                    If (lcerrormessage.Substring(0, 2) <> "99") Then
                        XtraMessageBox.Show(lcerrormessage.Substring(2), "Save", MessageBoxButtons.OK)
                        Exit Sub
                    End If

                    ' A successful reply is shown too, so the user sees one message for each
                    ' procedure that ran.
                    XtraMessageBox.Show(lcerrormessage.Substring(2), "Save", MessageBoxButtons.OK)

                    ' The CDSL step here needs the CDSL option or field code 47, plus
                    ' gcCDSLThirdParty "N". A failure stops the click before the NSDL step.
                    If (cboOption.Text.Trim = "CDSL" Or leFieldList.EditValue = 47) And gcCDSLThirdParty = "N" Then
                        'SS-00934
                        lcerrormessage = LD_ExecProcedure("ZENSATRO.pk_cdslmodifytransmit.sp_globalModification", lfinalparam, gcUserId, gcUserPass, gcDataString(0)(0), 1)
                        If (lcerrormessage.Substring(0, 2) <> "99") Then
                            XtraMessageBox.Show(lcerrormessage.Substring(2), "Save", MessageBoxButtons.OK)
                            Exit Sub
                        Else
                            XtraMessageBox.Show(lcerrormessage.Substring(2), "Save", MessageBoxButtons.OK)
                        End If
                    End If

                    'SS-00934
                    If cboOption.Text.Trim = "NSDL" And (leFieldList.EditValue = 12 Or leFieldList.EditValue = 45) And gcNSDLThirdParty = "N" Then
                        ' Unlike the CDSL check, the NSDL step here needs both the NSDL option and
                        ' field code 12 or 45, plus gcNSDLThirdParty "N".
                        lcerrormessage = LD_ExecProcedure("ZENSATRO.pk_nsdlmodifytransmit.sp_globalModification", lfinalparam, gcUserId, gcUserPass, gcDataString(0)(0), 1)
                        If (lcerrormessage.Substring(0, 2) <> "99") Then
                            XtraMessageBox.Show(lcerrormessage.Substring(2), "Save", MessageBoxButtons.OK)
                            Exit Sub
                        Else
                            XtraMessageBox.Show(lcerrormessage.Substring(2), "Save", MessageBoxButtons.OK)
                        End If
                    End If
                End If


            ElseIf lcmessage = vbNo Then
                ' No keeps every choice on the form so the user can adjust it and save again.
                Exit Sub
            ElseIf lcmessage = vbCancel Then

            End If



            ' Reached after a completed Yes save and also after Cancel, which saves nothing but
            ' still resets the form. Save and client-list import are turned off, while refresh and
            ' export are turned on.
            clearform()
            cmdsave.Enabled = False
            cmdRefresh.Enabled = True
            cmdExcel.Enabled = True
            cmdImportClientList.Enabled = False


            leFieldList.EditValue = Nothing
            ctrlCheckedit1.CheckState = CheckState.Unchecked
            ctxtClientCode.Text = ""
            leldfirmname.EditValue = Nothing
            grconselect.DataSource = Nothing
            nchkSelectAllClient.CheckState = CheckState.Unchecked

        Catch ex As Exception
            ' Every exception from the file write, the transfer, the procedures or the Substring
            ' of a reply shorter than two characters ends up here and is handed to
            ' CatchOperations.
            CatchOperations(ex, Nothing)
        End Try

    End Sub


End Class
