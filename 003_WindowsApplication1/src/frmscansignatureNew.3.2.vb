' Drives a signature-scanning screen, where the user picks a client status and an account type,
' loads the clients whose CDSL, NSDL or LD signature is still unscanned, and ticks one depository
' flag on one client. The handlers must run in order: the record-type radio group sets
' mcClientstatus and unlocks the account-type lookup, validating that lookup locks it and enables
' Refresh, and Refresh builds the query from both values and sets mcUact to "I". Ticking a flag
' fills the form-level mcClientcode, mnClnumber and mcclientname, which the authorised-signatory
' grid then uses to fill holder names. Option Compare Text makes every string comparison here,
' such as captions and holder names, case-insensitive.
Option Compare Text

Imports DevExpress.XtraEditors
Imports System.ComponentModel
Imports System.Double
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Grid
Imports System.Drawing.Printing
Imports System.Drawing
Imports DevExpress.Utils
Imports DevExpress.XtraGrid.Views.Base
Imports CCMServiceInterface

Imports ImgcallLib


Partial Public Class frmscansignatureNew
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Exits only after a Yes on the confirmation, and re-enables the main menu's company,
    ''' parameter, mandatory, reset-display and scan items and the quick-launch scan button before
    ''' closing the form.
    ''' </summary>
    Private Sub btnExit_Click(sender As System.Object, e As System.EventArgs) Handles btnExit.Click
        Try
            If XtraMessageBox.Show("Do You Want To Exit", "ZENSATRO - " & Me.Text, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                IsExiting = True
                With frmMenu
                    .mnucompparameter.Enabled = True
                    .mnCompany.Enabled = True
                    .mnumandatory.Enabled = True
                    .mnuResetDisplay.Enabled = True
                    .mnuScan.Enabled = True
                End With
                frmQuickLaunch.btnscansign.Enabled = True
                Me.Close()
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        Finally

        End Try
    End Sub

    ''' <summary>
    ''' Loads the grid of clients still missing a signature scan for the chosen account type and
    ''' client status, shows only the flag columns that apply to that type, and enables the scanner
    ''' buttons.
    ''' </summary>
    Private Sub btnRefresh_Click(sender As System.Object, e As System.EventArgs) Handles btnRefresh.Click
        Try
            Dim lcondition As String
            Dim rdata As DataTable
            Dim lcErrStr As String
            lcondition = ""
            lcErrStr = ""
            ' Both image controls are cleared first so that no earlier client's signature stays on
            ' screen after the reload.
            AxImgMain.Image = Nothing
            ImgCl.Image = Nothing
            ' An account type is required because its value is placed straight into the WHERE
            ' clause; without one the lookup is unlocked and focused again so the user can choose.
            If leActype.EditValue Is Nothing Then
                XtraMessageBox.Show("Accounttype is not selected", "ZENSATRO - " & Me.Text)
                Me.leActype.Enabled = True
                Me.leActype.Focus()
                Exit Sub
            End If
            lcondition = ""
            ' CBOTH, CCDSL, CNSDL and CLD come back as constant 0 columns, so every loaded row
            ' starts unticked and the grid uses them as editable selection flags.
            lcondition &= " SELECT TBLCLMAST.CCLIENTCODE, "
            lcondition &= " TBLCLMAST.CCLIENTNAME ,0 AS CBOTH ,0 AS CCDSL,0 AS CNSDL,TBLCLMAST.NCOMMONCLIENTNUMBER, "
            lcondition &= " TBLCLMAST.CCDSLSIGNSCANNED,TBLCLMAST.CNSDLSIGNSCANNED,TBLCLMAST.NACCOUNTTYPE, 0 AS CLD, TBLCLMAST.CLDSIGNSCANNED,"
            ' Oracle DECODE picks the BOID by account type; for example, type 2 or 3 reads
            ' CCLIENTBOID from the CDSL details and any other type, such as 4, reads it from the
            ' NSDL details.
            lcondition &= " TBLLDCLDETAILS.COWNCODE , decode(TBLCLMAST.NACCOUNTTYPE,2,TBLCDSLCLDETAILS.CCLIENTBOID,3,TBLCDSLCLDETAILS.CCLIENTBOID,TBLNSDLCLDETAILS.CCLIENTBOID) as CCLIENTBOID "
            lcondition &= " FROM TBLCLMAST,TBLLDCLDETAILS,TBLCDSLCLDETAILS,TBLNSDLCLDETAILS "
            ' A client is listed when any one of its three scanned flags is still 'N', even if the
            ' other two are already scanned.
            lcondition &= " WHERE (CNSDLSIGNSCANNED ='N' OR CCDSLSIGNSCANNED ='N' OR CLDSIGNSCANNED='N' ) "
            ' The (+) marks make these Oracle outer joins, so clients with no LD, CDSL or NSDL
            ' detail row are still returned, with nulls in those columns.
            lcondition &= " AND TBLCLMAST.NCOMMONCLIENTNUMBER = TBLLDCLDETAILS.NCOMMONCLIENTNUMBER (+) "
            lcondition &= " AND TBLCLMAST.NCOMMONCLIENTNUMBER = TBLCDSLCLDETAILS.NCOMMONCLIENTNUMBER (+) "
            lcondition &= " AND TBLCLMAST.NCOMMONCLIENTNUMBER = TBLNSDLCLDETAILS.NCOMMONCLIENTNUMBER (+) "
            lcondition &= " AND TBLCLMAST.NACCOUNTTYPE = " & leActype.EditValue & " "
            ' mcClientstatus is "T" or "A", as set by rdgrptypeofrecord_Validated, so the list is
            ' limited to clients of that status.
            lcondition += " AND TBLCLMAST.cclientstatus='" & mcClientstatus & "' "
            lcondition &= "ORDER BY TBLCLMAST.CCLIENTNAME,TBLCLMAST.CCLIENTCODE "
            rdata = LD_DataTable(lcondition, gcUserId, gcUserPass, gcDataString(0), lcErrStr)
            ' LD_DataTable reports success with an error string that begins with "99"; any other
            ' prefix counts as a failure, and the text after the first two characters is shown.
            If Not lcErrStr.Trim.Substring(0, 2) = "99" Then
                XtraMessageBox.Show(lcErrStr.Substring(2).Trim, "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
                Exit Sub
            End If
            grConClient.DataSource = rdata
            SetGridFeatures(grViewClient)
            grViewClient.OptionsBehavior.Editable = True
            ' Columns 2, 3, 4 and 9 sit where CBOTH, CCDSL, CNSDL and CLD appear in the SELECT
            ' list. Type 1 shows LD only, 2 CDSL, 3 CDSL and LD, 4 NSDL, 5 NSDL and LD, 6 CDSL and
            ' NSDL, and any other type shows all three; CBOTH is always hidden.
            If leActype.EditValue = 1 Then
                grViewClient.Columns(2).Visible = False '(CLBOTH)
                grViewClient.Columns(3).Visible = False ' (CLCDSL)
                grViewClient.Columns(4).Visible = False ' (CLNSDL)
                grViewClient.Columns(9).Visible = True ' (CLld)
            ElseIf leActype.EditValue = 2 Then
                grViewClient.Columns(2).Visible = False '(CLBOTH)
                grViewClient.Columns(3).Visible = True ' (CLCDSL)
                grViewClient.Columns(4).Visible = False ' (CLNSDL)
                grViewClient.Columns(9).Visible = False ' (CLld)
            ElseIf leActype.EditValue = 3 Then
                grViewClient.Columns(2).Visible = False '(CLBOTH)
                grViewClient.Columns(3).Visible = True ' (CLCDSL)
                grViewClient.Columns(4).Visible = False ' (CLNSDL)
                grViewClient.Columns(9).Visible = True ' (CLld)
            ElseIf leActype.EditValue = 4 Then
                grViewClient.Columns(2).Visible = False '(CLBOTH)
                grViewClient.Columns(3).Visible = False ' (CLCDSL)
                grViewClient.Columns(4).Visible = True ' (CLNSDL)
                grViewClient.Columns(9).Visible = False ' (CLld)
            ElseIf leActype.EditValue = 5 Then
                grViewClient.Columns(2).Visible = False '(CLBOTH)
                grViewClient.Columns(3).Visible = False ' (CLCDSL)
                grViewClient.Columns(4).Visible = True ' (CLNSDL)
                grViewClient.Columns(9).Visible = True ' (CLld)
            ElseIf leActype.EditValue = 6 Then
                grViewClient.Columns(2).Visible = False '(CLBOTH)
                grViewClient.Columns(3).Visible = True ' (CLCDSL)
                grViewClient.Columns(4).Visible = True ' (CLNSDL)
                grViewClient.Columns(9).Visible = False ' (CLld)
            Else
                grViewClient.Columns(2).Visible = False '(CLBOTH)
                grViewClient.Columns(3).Visible = True ' (CLCDSL)
                grViewClient.Columns(4).Visible = True ' (CLNSDL)
                grViewClient.Columns(9).Visible = True ' (CLld)
            End If
            ' Setting "I" switches on the holder-name fill in
            ' grViewNSDlAuthSign_FocusedColumnChanged, and Clearform switches it off again.
            mcUact = "I"
            grViewClient.ShowFindPanel()
            rdata = Nothing
            btnRefresh.Enabled = True
            btnResetScanner.Enabled = True
            btnScanSignature.Enabled = True
            btnSelectScanner.Enabled = True
            btnImportSign.Enabled = True
        Catch ex As Exception
            CatchOperations(ex, Me)
        Finally

        End Try
    End Sub

    Private Sub btnSelectScanner_Click(sender As System.Object, e As System.EventArgs) Handles btnSelectScanner.Click
        Try

        Catch ex As Exception
            CatchOperations(ex, Me)
        Finally

        End Try
    End Sub

    ''' <summary>
    ''' Keeps at most one depository flag ticked across the whole client grid, records the client
    ''' picked by the tick, and for NSDL loads that client's authorised signatories into the second
    ''' grid.
    ''' </summary>
    Private Sub repCheckSelection_CheckStateChanged(sender As System.Object, e As System.EventArgs) Handles repCheckSelection.CheckStateChanged
        Try
            ' The selection variables are cleared first, so any path below that does not set them
            ' again leaves no client selected.
            mcClientcode = ""
            mnClnumber = 0
            mcclientname = ""
            mcOptionSelectd = ""
            Dim dt1 As New DataTable
            Dim lcmsg As String
            lcmsg = ""
            ' The focused row is saved before the loop below so that the loop can tell the clicked
            ' row apart from the others.
            Dim lnCurrRow As Integer = grViewClient.FocusedRowHandle
            If repCheckSelection.ValueChecked = 1 Then
                ' The caption of the focused column tells which depository was clicked, and each
                ' branch below checks it against "CDSL", "NSDL" or "LD".
                mcOptionSelectd = grViewClient.FocusedColumn.Caption
                If mcOptionSelectd = "CDSL" Then
                    ' The cell value itself is toggled: a 0 becomes 1 and fills the client code
                    ' and number, and any other value becomes 0 and clears the selection.
                    If grViewClient.GetRowCellValue(grViewClient.FocusedRowHandle, "CCDSL") = 0 Then
                        grViewClient.SetRowCellValue(grViewClient.FocusedRowHandle, "CCDSL", 1)
                        mcClientcode = grViewClient.GetRowCellValue(grViewClient.FocusedRowHandle, "CCLIENTCODE").ToString.Trim
                        mnClnumber = CInt(grViewClient.GetRowCellValue(grViewClient.FocusedRowHandle, "NCOMMONCLIENTNUMBER").ToString.Trim)
                        ' The authorised-signatory scan option applies to NSDL only, so it is
                        ' unticked and disabled when CDSL is picked.
                        chkScanAuth.Checked = False
                        chkScanAuth.Enabled = False
                    Else
                        grViewClient.SetRowCellValue(grViewClient.FocusedRowHandle, "CCDSL", 0)
                        mcClientcode = ""
                        mnClnumber = 0
                        mcclientname = ""
                    End If
                ElseIf mcOptionSelectd = "NSDL" Then
                    If grViewClient.GetRowCellValue(grViewClient.FocusedRowHandle, "CNSDL") = 0 Then
                        grViewClient.SetRowCellValue(grViewClient.FocusedRowHandle, "CNSDL", 1)
                        mcClientcode = grViewClient.GetRowCellValue(grViewClient.FocusedRowHandle, "CCLIENTCODE").ToString.Trim
                        mnClnumber = CInt(grViewClient.GetRowCellValue(grViewClient.FocusedRowHandle, "NCOMMONCLIENTNUMBER").ToString.Trim)
                        mcclientname = grViewClient.GetRowCellValue(grViewClient.FocusedRowHandle, "CCLIENTNAME").ToString.Trim
                        ' Only the NSDL branch stores the client name, which
                        ' grViewNSDlAuthSign_FocusedColumnChanged later copies in for a First
                        ' Holder.
                        chkScanAuth.Enabled = True
                        dt1 = Nothing
                        lcmsg = ""
                        lcmsg &= " SELECT CSIGNCATEGORY, NREFERENCENO,CSIGNATORYNAME,"
                        lcmsg &= " CREFERENCE,CSIGNATORYID,0 as CSCAN FROM TBLNSDLAUTHSIGNDET"
                        lcmsg &= " WHERE TBLNSDLAUTHSIGNDET.NCOMMONCLIENTNUMBER=" & grViewClient.GetRowCellValue(grViewClient.FocusedRowHandle, "NCOMMONCLIENTNUMBER")
                        ' Loads the client's stored NSDL authorised signatories, each with a CSCAN
                        ' flag of 0.
                        dt1 = GetDataTable(lcmsg)
                        If dt1.Rows.Count > 0 Then
                            grConNSDlAuthSign.DataSource = dt1
                        Else
                            ' When the client has no stored signatories, one row is built from
                            ' DUAL with category 'First Holder', reference number 1 and the
                            ' client's name, with any apostrophe in the name doubled so the SQL
                            ' literal stays valid.
                            lcmsg = ""
                            lcmsg &= " SELECT 'First Holder' as CSIGNCATEGORY, 1 as NREFERENCENO,'" & grViewClient.GetRowCellValue(grViewClient.FocusedRowHandle, "CCLIENTNAME").ToString.Replace("'", "''") & "' as CSIGNATORYNAME,"
                            lcmsg &= " ' ' as CREFERENCE,' ' as CSIGNATORYID,0 as CSCAN FROM DUAL"
                            dt1 = GetDataTable(lcmsg)
                            grConNSDlAuthSign.DataSource = dt1
                        End If
                        grViewNSDlAuthSign.OptionsBehavior.Editable = True

                    Else
                        grViewClient.SetRowCellValue(grViewClient.FocusedRowHandle, "CNSDL", 0)
                        mcClientcode = ""
                        mnClnumber = 0
                        mcclientname = ""
                        chkScanAuth.Checked = False
                        chkScanAuth.Enabled = False
                    End If
                ElseIf mcOptionSelectd = "LD" Then
                    If grViewClient.GetRowCellValue(grViewClient.FocusedRowHandle, "CLD") = 0 Then
                        grViewClient.SetRowCellValue(grViewClient.FocusedRowHandle, "CLD", 1)
                        mcClientcode = grViewClient.GetRowCellValue(grViewClient.FocusedRowHandle, "CCLIENTCODE").ToString.Trim
                        mnClnumber = CInt(grViewClient.GetRowCellValue(grViewClient.FocusedRowHandle, "NCOMMONCLIENTNUMBER").ToString.Trim)
                        chkScanAuth.Checked = False
                        chkScanAuth.Enabled = False
                    Else
                        grViewClient.SetRowCellValue(grViewClient.FocusedRowHandle, "CLD", 0)
                        mcClientcode = ""
                        mnClnumber = 0
                    End If
                End If
                ' Every other row has all its flags reset to 0, and the clicked row keeps only the
                ' chosen flag; for example, ticking NSDL on row 3 zeroes CCDSL, CLD and CBOTH on
                ' row 3 and every flag on all the other rows.
                Dim lncount As Integer = 0
                For lncount = 0 To grViewClient.RowCount - 1
                    If Not lncount = lnCurrRow Then
                        grViewClient.SetRowCellValue(lncount, "CCDSL", 0)
                        grViewClient.SetRowCellValue(lncount, "CNSDL", 0)
                        grViewClient.SetRowCellValue(lncount, "CLD", 0)
                        grViewClient.SetRowCellValue(lncount, "CBOTH", 0)
                    ElseIf mcOptionSelectd = "CDSL" Then
                        grViewClient.SetRowCellValue(lncount, "CNSDL", 0)
                        grViewClient.SetRowCellValue(lncount, "CLD", 0)
                        grViewClient.SetRowCellValue(lncount, "CBOTH", 0)
                    ElseIf mcOptionSelectd = "NSDL" Then
                        grViewClient.SetRowCellValue(lncount, "CCDSL", 0)
                        grViewClient.SetRowCellValue(lncount, "CLD", 0)
                        grViewClient.SetRowCellValue(lncount, "CBOTH", 0)
                    ElseIf mcOptionSelectd = "LD" Then
                        grViewClient.SetRowCellValue(lncount, "CCDSL", 0)
                        grViewClient.SetRowCellValue(lncount, "CNSDL", 0)
                        grViewClient.SetRowCellValue(lncount, "CBOTH", 0)
                    End If
                Next
            End If

        Catch ex As Exception
            CatchOperations(ex, Me)
        Finally

        End Try

    End Sub

    ''' <summary>
    ''' Records which depository column was clicked, taken from the focused column's caption, before
    ''' the check-state handler runs.
    ''' </summary>
    Private Sub repCheckSelection_Click(sender As System.Object, e As System.EventArgs) Handles repCheckSelection.Click
        Try
            mcOptionSelectd = ""
            If repCheckSelection.ValueChecked = 1 Then
                mcOptionSelectd = grViewClient.FocusedColumn.Caption
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        Finally

        End Try
    End Sub

    ''' <summary>
    ''' Once an account type is chosen the lookup is locked and Refresh is enabled, so the loaded
    ''' grid stays in line with the type used in its query; Clearform and the record-type radio
    ''' group unlock it again.
    ''' </summary>
    Private Sub leActype_Validating(sender As System.Object, e As System.ComponentModel.CancelEventArgs) Handles leActype.Validating
        btnRefresh.Enabled = True
        leActype.Enabled = False
    End Sub

    ''' <summary>
    ''' After a Yes it unbinds the client grid, unlocks the account-type lookup and disables Refresh
    ''' and the scanner buttons, which puts the form back at the type-selection step.
    ''' </summary>
    Private Sub Clearform()
        If XtraMessageBox.Show("Clear Form Details", "ZENSATRO - " & Me.Text, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
            grConClient.DataSource = Nothing
            leActype.Enabled = True
            leActype.Focus()
            btnRefresh.Enabled = False
            btnExit.Enabled = True
            btnResetScanner.Enabled = False
            btnScanSignature.Enabled = False
            btnSelectScanner.Enabled = False
            ' Clearing mcUact stops the signatory grid from filling holder names until Refresh
            ' runs again.
            mcUact = ""
        End If
    End Sub

    ''' <summary>
    ''' When the user leaves the signatory-name cell, it fills CREFERENCE with the matching holder's
    ''' name, and only while mcUact is "I" after a Refresh.
    ''' </summary>
    Private Sub grViewNSDlAuthSign_FocusedColumnChanged(sender As System.Object, e As DevExpress.XtraGrid.Views.Base.FocusedColumnChangedEventArgs) Handles grViewNSDlAuthSign.FocusedColumnChanged
        Dim lcQstr As String = ""
        Dim lcErrStr As String = ""
        Try
            If mcUact = "I" Then
                If e.PrevFocusedColumn.FieldName = "CSIGNATORYNAME" Then
                    ' For First Holder the reference is the client name saved when NSDL was
                    ' ticked, and it stays empty if no NSDL tick stored one.
                    If grViewNSDlAuthSign.GetRowCellValue(grViewNSDlAuthSign.FocusedRowHandle, "CSIGNATORYNAME") = "First Holder" Then
                        grViewNSDlAuthSign.SetRowCellValue(grViewNSDlAuthSign.FocusedRowHandle, "CREFERENCE", mcclientname)
                    ElseIf grViewNSDlAuthSign.GetRowCellValue(grViewNSDlAuthSign.FocusedRowHandle, "CSIGNATORYNAME") = "Second Holder" Then
                        ' The second holder's first name is read from TBLNSDLCLSTHOLDER by the
                        ' selected client number; if no table or no rows come back, the cell is
                        ' left unchanged.
                        lcQstr = "SELECT TBLNSDLCLSTHOLDER.CSHFIRSTNAME as CSHFIRSTNAME " &
                                 "FROM TBLNSDLCLSTHOLDER " &
                                 "WHERE NCOMMONCLIENTNUMBER=" & mnClnumber & ""
                        Dim rdata As DataTable = LD_DataTable(lcQstr, gcUserId, gcUserPass, gcDataString(0), lcErrStr)
                        If Not rdata Is Nothing Then
                            If rdata.Rows.Count > 0 Then
                                ' A blank second-holder name means the client has no such holder,
                                ' so the user is told and the signatory name is cleared, leaving
                                ' no holder type on the row.
                                If Not Trim(rdata.Rows(0)("CSHFIRSTNAME").ToString) = "" Then
                                    grViewNSDlAuthSign.SetRowCellValue(grViewNSDlAuthSign.FocusedRowHandle, "CREFERENCE", rdata.Rows(0)("CSHFIRSTNAME"))
                                Else
                                    XtraMessageBox.Show("This Client does not have Second  Holder", "ZENSATRO - " & Me.Text)
                                    grViewNSDlAuthSign.SetRowCellValue(grViewNSDlAuthSign.FocusedRowHandle, "CSIGNATORYNAME", "")
                                    Exit Sub
                                End If
                            End If
                        End If
                    ElseIf grViewNSDlAuthSign.GetRowCellValue(grViewNSDlAuthSign.FocusedRowHandle, "CSIGNATORYNAME") = "Third Holder" Then
                        ' Works the same way as the Second Holder branch, but reads the third
                        ' holder's first name from the same table.
                        lcQstr = "SELECT TBLNSDLCLSTHOLDER.CTHFIRSTNAME as CTHFIRSTNAME " &
                                "FROM TBLNSDLCLSTHOLDER " &
                                "WHERE NCOMMONCLIENTNUMBER=" & mnClnumber & ""
                        Dim rdata As DataTable = LD_DataTable(lcQstr, gcUserId, gcUserPass, gcDataString(0), lcErrStr)
                        If Not rdata Is Nothing Then
                            If rdata.Rows.Count > 0 Then
                                If Not Trim(rdata.Rows(0)("CTHFIRSTNAME").ToString) = "" Then
                                    grViewNSDlAuthSign.SetRowCellValue(grViewNSDlAuthSign.FocusedRowHandle, "CREFERENCE", rdata.Rows(0)("CTHFIRSTNAME"))
                                Else
                                    XtraMessageBox.Show("This Client does not have Third  Holder", "ZENSATRO - " & Me.Text)
                                    grViewNSDlAuthSign.SetRowCellValue(grViewNSDlAuthSign.FocusedRowHandle, "CSIGNATORYNAME", "")
                                    Exit Sub
                                End If
                            End If
                        End If
                    End If
                End If
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        Finally

        End Try

    End Sub

    ''' <summary>
    ''' When this form is maximised, the main menu's logo and motto panels are sent behind the other
    ''' controls; minimising or restoring the form changes nothing on the menu.
    ''' </summary>
    Private Sub frmScanSignature_SizeChanged(sender As System.Object, e As System.EventArgs) Handles Me.SizeChanged
        If Me.WindowState = FormWindowState.Maximized Then
            With frmMenu
                .PicApexLogo.SendToBack()
                .PnlCntrApexlogo.SendToBack()
                .lblapexMoto.SendToBack()
                .PnlApexMoto.SendToBack()
            End With
        ElseIf Me.WindowState = FormWindowState.Minimized Or Me.WindowState = FormWindowState.Normal Then
            With frmMenu

            End With
        End If
    End Sub

    ''' <summary>
    ''' Index 0 of the radio group selects status "T" and any other index selects "A", which Refresh
    ''' uses in its filter; the account-type lookup is then unlocked for the next step.
    ''' </summary>
    Private Sub rdgrptypeofrecord_Validated(sender As System.Object, e As System.EventArgs) Handles rdgrptypeofrecord.Validated
        If rdgrptypeofrecord.SelectedIndex = 0 Then
            mcClientstatus = "T"
        Else
            mcClientstatus = "A"
        End If
        leActype.Enabled = True

    End Sub
End Class
