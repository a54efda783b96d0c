' Sets up part of the stock holding control. Two lookup editors fill themselves from the database
' the first time their handles are created. F2 in the bank charge grid's particulars cell picks a
' MICR value through a shared search form, and checkReceiptEntry vets the grid rows before a
' receipt change is accepted. State passes through application globals on goAppGlobal
' (FlagNavbarClick, the bounce, unclear and refundable flags, the reversal and scheme-update
' flags) and through the search globals gcSearchQuery and gcSearchString. The grid's
' FocusedRowChanged handler runs chekedittype, then checkReceiptEntry, then decides whether
' chgamount can be edited. Option Compare Text makes every = and <> string comparison in this file
' case-insensitive, so "nri", "paid" or "y" match as well.
Option Compare Text

Imports Ldcommon
Imports bitools
Imports CCMService.Entity
Imports System.Xml
Imports System.IO.Compression
Imports WindowsApplication1.CommonClass
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Repository
Imports System.ComponentModel
Imports DevExpress.CodeParser
Imports CCMService.Common

Partial Public Class UsrStockHolding
    Inherits DevExpress.XtraEditors.XtraUserControl

    ''' <summary>
    ''' Runs each time the handle is created. The lookup is loaded only once, so a recreated handle
    ''' does not query the database again.
    ''' </summary>
    Private Sub lestockkrastatus_HandleCreated(ByVal sender As Object, ByVal e As System.EventArgs) Handles lestockkrastatus.HandleCreated
        Dim lsTemp As String = ""
        Dim lsErrormesg As String = ""
        Try
            If lestockkrastatus.Properties.DataSource Is Nothing Then
                ' The text passed on is only the scheme_status column name wrapped in line breaks.
                ' The same name serves as display and value member, so the editor's value is the
                ' status text itself.
                lsTemp += vbCrLf & "    a.scheme_status" & vbCrLf

                ' If the call returns Nothing, reading DefaultView throws and the Catch only logs
                ' it. DataSource then stays Nothing, so the next handle creation tries the load
                ' again.
                lestockkrastatus.Properties.DataSource = Init_connectionandGetDatatable(lsTemp, gsBrokDb, gsBrokWebsvc, gcServiceWhere(0), lsErrormesg, Nothing).DefaultView
                Dim lnColIndex As Integer = lestockkrastatus.Properties.Columns.Add(New LookUpColumnInfo("scheme_status", 15, "scheme_status"))
                lestockkrastatus.Properties.DisplayMember = "scheme_status"
                lestockkrastatus.Properties.ValueMember = "scheme_status"
                lestockkrastatus.Properties.ShowPopupShadow = False
                lestockkrastatus.Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                lestockkrastatus.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
                lestockkrastatus.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.Space)

                Exit Sub
            End If
        Catch loex As Exception
            LogException(loex, Nothing)
            Exit Sub
        End Try
    End Sub

    Private Sub repotxtstockmicr_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles repotxtstockmicr.KeyDown
        Try

            ' An empty FlagNavbarClick turns the F2 search off entirely; any other value lets it
            ' through.
            If goAppGlobal.FlagNavbarClick = "" Then
                Return
            End If

            Dim lnFocusedRow As Integer = GrVwBankChgDet.FocusedRowHandle
            ' Negative handles belong to DevExpress group or new-item rows, which have no data
            ' cell to fill.
            If lnFocusedRow < 0 Then Exit Sub

            If GrVwBankChgDet.FocusedColumn.FieldName = "particulars" Then
                If e.KeyCode = Keys.F2 Then
                    Using searchform As New frmCommonSearch

                    ' The search form takes its query and prefill text from these globals, so both
                    ' are set before ShowDialog. gcSearchQuery is cleared afterwards so later
                    ' searches do not inherit it; gcSearchString is left as set.
                    gcSearchQuery = "Select * from brokbankchgmast where 1=1 and colheader like '%micr%'"
                    ' A DBNull particulars cell leaves gcSearchString holding whatever it held
                    ' before.
                    If Not (IsDBNull(GrVwBankChgDet.GetRowCellValue(lnFocusedRow, "particulars"))) Then
                        gcSearchString = UCase(Trim(GrVwBankChgDet.GetRowCellValue(lnFocusedRow, "particulars")))
                    End If
                    Dim dlgsrrslt As System.Windows.Forms.DialogResult = searchform.ShowDialog(Me)
                    gcSearchQuery = ""
                    If Not (searchform.pcSearchRetString = "") Then
                        ' The returned string is comma-separated and its second field is written
                        ' back, e.g. "12,400229002" puts "400229002" into particulars. A return
                        ' without a comma has no element 1, so the indexing throws and the Catch
                        ' logs it.
                        Dim strArry As String() = Split(searchform.pcSearchRetString, ",")
                        GrVwBankChgDet.SetRowCellValue(lnFocusedRow, "particulars", strArry(1).ToString().Trim())
                    End If
                    End Using
                End If
            End If
        Catch lxEx As Exception
            LogException(lxEx, Me)
        End Try
    End Sub

    Private Sub leStockNriCategory_HandleCreated(ByVal sender As Object, ByVal e As System.EventArgs) Handles leStockNriCategory.HandleCreated
        Dim lsTemp As String = ""
        Dim lsErrormesg As String = ""
        Try
            If leStockNriCategory.Properties.DataSource Is Nothing Then
                ' The category ledger name is both the display and the value member, so EditValue
                ' holds the name text that the Validating handler compares with NRI.
                lsTemp += vbCrLf & "    CatLedgName " & vbCrLf

                leStockNriCategory.Properties.DataSource = Init_connectionandGetDatatable(lsTemp, gsBrokDb, gsBrokWebsvc, gcServiceWhere(0), lsErrormesg, Nothing).DefaultView
                leStockNriCategory.Properties.Columns.Add(New LookUpColumnInfo("CatLedgName", 15, "CatLedgName"))
                leStockNriCategory.Properties.DisplayMember = "CatLedgName"
                leStockNriCategory.Properties.ValueMember = "CatLedgName"
                leStockNriCategory.Properties.ShowPopupShadow = False
                leStockNriCategory.Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                leStockNriCategory.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
                leStockNriCategory.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.Space)

                Exit Sub
            End If
        Catch loex As Exception
            LogException(loex, Nothing)
            Exit Sub
        End Try
    End Sub

    Private Sub leStockNriCategory_Validating(ByVal sender As Object, ByVal e As CancelEventArgs) Handles leStockNriCategory.Validating
        ' Choosing NRI only ever ticks the offline-activity box; picking another category later
        ' does not clear it. An empty EditValue compares as an empty string, so it does not match.
        If leStockNriCategory.EditValue = "NRI" Then
            goAppGlobal.loUsrLDDetails.chkignoreofflineactivity.Checked = True
        End If
        ' Runs on every validation, whatever was chosen, so an empty selection also copies an
        ' empty text into the details control.
        goAppGlobal.loUsrLDDetails.ctxtldlabelidentifier7.Text = Me.leStockNriCategory.Text
    End Sub


    ''' <summary>
    ''' Returns True only when every check passes and the grid has been updated. Each early exit,
    ''' including the Catch, returns Nothing because the result is Object and no value is set, so
    ''' callers must test for True rather than for False.
    ''' </summary>
    Function checkReceiptEntry()
        Dim objldcommonclass As New Ldcommon.ldclasslibrary
        Dim dbname As String
        Dim FinStartdate As Date
        Dim lcBrokMasterDb As String = ""
        Dim pcConstr As String = ""
        Dim pcCompanyname As String = ""
        Dim pnWssno As Integer = 0
        Dim LcAutoCode As String = ""
        Dim pbAllpermit As Boolean = False
        Dim lcSqlquery As String = ""
        Dim pnLdcommondb As Integer = 0
        Dim lcSqlsource As String = ""
        Dim lcSqluser As String = ""
        Dim lcSQlpassword As String = ""
        Dim lstmicr As String

        ' The selected firm name serves as the database name, with SQL source, user and password
        ' taken from the main form.
        dbname = CType(My.Forms.frmMain.loUsrLDDetails.leldfirmname.EditValue, String)
        lcSqlsource = My.Forms.frmMain.tcSqlsource
        lcSqluser = My.Forms.frmMain.tcSqluser
        lcSQlpassword = My.Forms.frmMain.tcSQlpassword
        Try

            lcBrokMasterDb = gsBrokMasterDb
            ' The same object is later handed to ReversalMarkup, so this connection step has to
            ' come before the row scan.
            Dim lcTemp As String = objldcommonclass.Initconnection(lcSqlsource, lcSqluser, lcSQlpassword, dbname, lcBrokMasterDb, pcConstr, pcCompanyname, pnWssno, FinStartdate, LcAutoCode, pbAllpermit, lcSqlquery, pnLdcommondb)
            ' A message box appears only when the message does not begin with "Er". A message
            ' shorter than two characters makes Substring throw, which ends in the Catch with
            ' Nothing returned.
            If objldcommonclass.gcErrormessage.Substring(0, 2) <> "Er" Then
                Dim mbResult As DialogResult = XtraMessageBox.Show(objldcommonclass.gcErrormessage)
            End If

            Dim lnTemp As Integer = 0
            With GrVwBankChgDet
                For lnTemp = 0 To GrVwBankChgDet.RowCount - 1
                    Dim myval As String = GrVwBankChgDet.RowCount
                Next
            End With
            Dim objbi As New bitools.Bitools
            Dim lstmicrchk As String = String.Empty
            Dim lstTable As New DataTable
            Dim lstTablechk As New DataTable
            Dim lblnstmicr As Boolean = False
            Dim lblnstmicrchk As Boolean = False
            ' Scans rows in order and stops at the first non-blank particulars whose
            ' ReversalMarkup lookup returns any row. That row's scheme_status is kept, and lstmicr
            ' still holds the matched code. DBNull cells read as "" and are skipped, and an empty
            ' lookup result moves on to the next row.
            For lnROwCount As Integer = 0 To (GrVwBankChgDet.RowCount - 1)
                If (GrVwBankChgDet.GetRowCellValue(lnROwCount, "particulars")).ToString.Trim <> "" Then
                    lblnstmicr = True
                    lstmicr = CType(GrVwBankChgDet.GetRowCellValue(lnROwCount, "particulars"), String)
                    lstTable = objbi.ReversalMarkup(objldcommonclass, 1, lstmicr)
                    ' A Nothing table ends the whole check: the code and the library's error are
                    ' logged, the error is shown and Nothing is returned.
                    If lstTable Is Nothing Then
                        Logger.WriteLog(LogCategory.Issues, "Checkreceiptentry>Microcode" & lstmicr & "Table Null")
                        Logger.WriteLog(LogCategory.Issues, "Checkreceiptentry>Microcode>Errormsg" & objldcommonclass.gcErrormessage)
                        Dim mbValue As DialogResult
                        mbValue = XtraMessageBox.Show(objldcommonclass.gcErrormessage)
                        Exit Function
                    End If
                    ' DataTable.WriteXml needs a table name, so one is set before writing.
                    lstTable.TableName = "ignore"
                    ' bounce.xml in the application's base directory is overwritten for every row
                    ' tested, so it ends up holding the last lookup result.
                    lstTable.WriteXml(AppDomain.CurrentDomain.BaseDirectory & "bounce.xml", True)
                    If lstTable.Rows.Count > 0 Then
                        lblnstmicrchk = True
                        lstmicrchk = lstTable.Rows(0)("scheme_status").ToString().Trim()
                        Exit For
                    End If
                End If
            Next
            ' Six guards run in this order. For the bounce, unclear and refundable flags, a
            ' reversal flag of "N" stops with a request to enter the markup. A scheme-update flag
            ' of False then stops and moves focus to the scheme code box. E.g. bounce True with
            ' reversal "N" shows the first message even if the scheme update is also missing.
            If goAppGlobal.boolchkbounce = True And goAppGlobal.lcreversalbrokflag = "N" Then
                Dim mbValue As DialogResult
                mbValue = XtraMessageBox.Show("Bounce Availible,Micr markup not entered,Please click and update Markup", "Receipt")
                Exit Function
            End If
            If goAppGlobal.boolchkunclear = True And goAppGlobal.lcreversalbrokflag = "N" Then
                Dim mbValue As DialogResult
                mbValue = XtraMessageBox.Show("Bounce Availible,Micr markup not entered,Please click and update Markup", "Receipt")
                Exit Function
            End If
            If goAppGlobal.boolchkrefundable = True And goAppGlobal.lcreversalbrokflag = "N" Then
                Dim mbValue As DialogResult
                mbValue = XtraMessageBox.Show("Bounce Availible,Micr markup not entered,Please click and update Markup", "Receipt")
                Exit Function
            End If
            If goAppGlobal.boolchkbounce = True And goAppGlobal.boolupdatebrokonscheme = False Then
                Dim mbValue As DialogResult
                mbValue = XtraMessageBox.Show("Bounce reason named,Markup not updated in Scheme Picker,Please click and update Markup", "Receipt")
                Dim lnt As Boolean = cTxtSchemeCode.Focus()
                Exit Function
            End If
            If goAppGlobal.boolchkunclear = True And goAppGlobal.boolupdatebrokonscheme = False Then
                Dim mbValue As DialogResult
                mbValue = XtraMessageBox.Show("Bounce reason named,Markup not updated in Scheme Picker,Please click and update Markup", "Receipt")
                Dim lnt As Boolean = cTxtSchemeCode.Focus()
                Exit Function
            End If
            If goAppGlobal.boolchkrefundable = True And goAppGlobal.boolupdatebrokonscheme = False Then
                Dim mbValue As DialogResult
                mbValue = XtraMessageBox.Show("Bounce reason named,Markup not updated in Scheme Picker,Please click and update Markup", "Receipt")
                Dim lnt As Boolean = cTxtSchemeCode.Focus()
                Exit Function
            End If

            ' No markup was found. For each row with particulars, when the navbar flag is Y, both
            ' unclear and refundable must be True. If either is False, the particulars column is
            ' locked and Nothing is returned.
            If lblnstmicrchk = False Then
                For lnROwCount As Integer = 0 To (GrVwBankChgDet.RowCount - 1)
                    If (GrVwBankChgDet.GetRowCellValue(lnROwCount, "particulars")).ToString.Trim <> "" Then
                        If goAppGlobal.FlagNavbarClick = "Y" Then
                            If goAppGlobal.boolchkunclear = False Then
                                Dim mbValue As DialogResult
                                mbValue = XtraMessageBox.Show("Amount is entered and micr is entered, Availiable only on Unclear Flag. So Changes not saved", "Receipt")
                                GrVwBankChgDet.Columns("particulars").OptionsColumn.AllowEdit = False
                                Exit Function
                            Else
                                If goAppGlobal.boolchkrefundable = False Then
                                    Dim mbValue As DialogResult
                                    mbValue = XtraMessageBox.Show("Amount is entered and micr is entered, Availiable only on Unclear Flag. So Changes not saved", "Receipt")
                                    GrVwBankChgDet.Columns("particulars").OptionsColumn.AllowEdit = False
                                    Exit Function
                                End If
                                ' When both flags hold, every row with a non-blank charge amount
                                ' gets chggroup PAYOUT OTHERS. Because this sits inside the outer
                                ' row loop, it repeats for each row with particulars and gives the
                                ' same result each time.
                                For ln As Integer = 0 To GrVwBankChgDet.RowCount - 1
                                    If (GrVwBankChgDet.GetRowCellValue(ln, "chgamount")).ToString.Trim <> "" Then
                                        If goAppGlobal.FlagNavbarClick = "Y" Then
                                            GrVwBankChgDet.SetRowCellValue(ln, "chggroup", "PAYOUT OTHERS")
                                        End If
                                    End If
                                Next
                            End If
                            ' All columns follow chkMultipleCheck: checked makes every column
                            ' editable, unchecked makes every column, particulars included,
                            ' read-only.
                            If chkMultipleCheck.Checked = True Then
                                For i2 As Integer = 0 To GrVwBankChgDet.Columns.Count - 1
                                    GrVwBankChgDet.Columns(i2).OptionsColumn.AllowEdit = True
                                Next

                            Else
                                For i2 As Integer = 0 To GrVwBankChgDet.Columns.Count - 1
                                    GrVwBankChgDet.Columns(i2).OptionsColumn.AllowEdit = False
                                Next

                            End If
                        End If

                    End If
                Next
            Else
                ' Markup was found. Only rows whose particulars equal the matched code get
                ' chggroup PAYOUT OTHERS, and only when the navbar flag is Y. E.g. two rows with
                ' codes X and Y and a match on X change only the X row.
                For lnROwCount As Integer = 0 To (GrVwBankChgDet.RowCount - 1)
                    If (GrVwBankChgDet.GetRowCellValue(lnROwCount, "particulars")).ToString.Trim = lstmicr.Trim Then
                        If goAppGlobal.FlagNavbarClick = "Y" Then
                            GrVwBankChgDet.SetRowCellValue(lnROwCount, "chggroup", "PAYOUT OTHERS")
                        End If
                    End If

                Next
                ' Unlike the other branch, column editability here follows chkMultipleCheck
                ' whatever the navbar flag holds.
                If chkMultipleCheck.Checked = True Then
                    For i2 As Integer = 0 To GrVwBankChgDet.Columns.Count - 1
                        GrVwBankChgDet.Columns(i2).OptionsColumn.AllowEdit = True
                    Next

                Else
                    For i2 As Integer = 0 To GrVwBankChgDet.Columns.Count - 1
                        GrVwBankChgDet.Columns(i2).OptionsColumn.AllowEdit = False
                    Next

                End If
            End If

            Return True
        Catch ex As Exception
            LogException(ex, Nothing)
            Exit Function
        End Try


    End Function

    Private Sub GrVwBankChgDet_FocusedRowChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles GrVwBankChgDet.FocusedRowChanged
        Try

            ' An empty flag makes row changes do nothing, in step with the F2 handler.
            If goAppGlobal.FlagNavbarClick = "" Then
                Return
            End If

            Dim lnFocusedRow As Integer = 0
            lnFocusedRow = e.FocusedRowHandle
            If lnFocusedRow < 0 Then Exit Sub


            ' Both calls run before the chgamount rule below, so that rule overrides any
            ' editability checkReceiptEntry set on chgamount for the newly focused row.
            Call chekedittype()
            Dim checkmc As Object = checkReceiptEntry()
            ' Rows of type PAID-O or PAID keep chgamount read-only; any other type, including a
            ' blank or DBNull one that reads as "", makes it editable.
            If (GrVwBankChgDet.GetRowCellValue(lnFocusedRow, "chgtype")).ToString.Trim = "PAID-O" Then
                GrVwBankChgDet.Columns("chgamount").OptionsColumn.AllowEdit = False
            ElseIf (GrVwBankChgDet.GetRowCellValue(lnFocusedRow, "chgtype")).ToString.Trim = "PAID" Then
                GrVwBankChgDet.Columns("chgamount").OptionsColumn.AllowEdit = False
            Else
                GrVwBankChgDet.Columns("chgamount").OptionsColumn.AllowEdit = True
                Exit Sub
            End If

        Catch ex As Exception
            LogException(ex, Nothing)
            Exit Sub
        End Try

    End Sub

End Class
