' Handles the dispatch of client application forms by courier. Active clients of a branch are
' loaded into a checkbox grid, together with how often each has already been couriered. Accept
' copies the checked rows into the selected-courier grid, giving each one a transaction and
' subtransaction number. Save and Delete then write those rows to a file, upload it with
' Ftptransfer, and pass the file name to stored procedures. Shared fields link the handlers:
' lnselcount, mnTransaction/mnSubtransaction, mbaddnew, lFileCourier, and the mode letter mcUact,
' which every Save and Delete path that completes leaves at "R".
Option Compare Text

#Region " Imports "

Imports WindowsApplication1.ModDataCall
Imports System.IO
Imports DevExpress.XtraGrid.Views.Grid

#End Region


Partial Public Class frmFormTrackerDispatched
    Inherits DevExpress.XtraEditors.XtraForm

#Region "Cmdbtn Accept PPU"

    ''' <summary>
    ''' Rebinds the selected grid to moblanktable's view, then writes each checked details row into
    ''' consecutive rows of it starting at row 0. lnselcount ends equal to the number of checked
    ''' rows. Save depends on this pairing of the nth checked details row with the nth selected row.
    ''' </summary>
    Private Sub cmdAccept_Click(sender As Object, e As EventArgs) Handles cmdAccept.Click

        Dim lnrowcount As Integer

        grConSelectedCourier.DataSource = moblanktable.DefaultView
        lnselcount = 0
        grvwSelectedCourier.OptionsBehavior.Editable = True


        mcCouriercode = lecourieredit.GetColumnValue("CODE").ToString.Trim
        For lnrowcount = 0 To grvwcourierDetails.RowCount - 1
            ' "Add" is the checkbox column that the client query seeds with 0, so only rows ticked
            ' to 1 are copied.
            If grvwcourierDetails.GetRowCellValue(lnrowcount, "Add") = 1 Then

                grvwSelectedCourier.SetRowCellValue(lnselcount, "Flag", "I")
                grvwSelectedCourier.SetRowCellValue(lnselcount, "TranNo", mnTransaction)
                grvwSelectedCourier.SetRowCellValue(lnselcount, "SubtranNo", mnSubtransaction)
                ' The dispatch date is stored as dd/MM/yyyy text, and the delete file writes it
                ' out unchanged.
                grvwSelectedCourier.SetRowCellValue(lnselcount, "DisptDt", dtRecgivDate.DateTime.ToString("dd/MM/yyyy"))

                grvwSelectedCourier.SetRowCellValue(lnselcount, "Branch", ctxtBranch.Text)
                grvwSelectedCourier.SetRowCellValue(lnselcount, "Operator", ctxtOperator.Text)
                grvwSelectedCourier.SetRowCellValue(lnselcount, "Ccode", mcCouriercode)
                grvwSelectedCourier.SetRowCellValue(lnselcount, "Courier", lecourieredit.Text)
                grvwSelectedCourier.SetRowCellValue(lnselcount, "Refno", ctxtrefcode.Text)

                ' Index 0 of the combo means inward ("I"); any other selection is written as
                ' outward ("O").
                If cmbIOFlag.SelectedIndex = 0 Then

                    grvwSelectedCourier.SetRowCellValue(lnselcount, "I/O", "I")
                Else

                    grvwSelectedCourier.SetRowCellValue(lnselcount, "I/O", "O")
                End If

                grvwSelectedCourier.SetRowCellValue(lnselcount, "Source", "H.O.")
                grvwSelectedCourier.SetRowCellValue(lnselcount, "ClientCode", grvwcourierDetails.GetRowCellValue(lnrowcount, "ClientCode"))
                grvwSelectedCourier.SetRowCellValue(lnselcount, "ClientName", grvwcourierDetails.GetRowCellValue(lnrowcount, "ClientName"))
                grvwSelectedCourier.SetRowCellValue(lnselcount, "ComClNo", grvwcourierDetails.GetRowCellValue(lnrowcount, "ComClNo"))
                grvwSelectedCourier.SetRowCellValue(lnselcount, "DocDt", grvwcourierDetails.GetRowCellValue(lnrowcount, "Doc Dt"))
                grvwSelectedCourier.SetRowCellValue(lnselcount, "Remarks", grvwcourierDetails.GetRowCellValue(lnrowcount, "Remarks"))


                ' Each copied row takes the next subtransaction number. Starting from 1 with three
                ' checked rows, the rows get 1, 2 and 3, and mnSubtransaction is left at 4. Delete
                ' later uses mnSubtransaction - 1 (here 3) as Qty while in "I" mode.
                mnSubtransaction = mnSubtransaction + 1
                lnselcount = lnselcount + 1
            End If
        Next
        ' Once rows are accepted, the form's controls and the selected grid are locked against
        ' further edits.
        moLdcommFunc.LD_EnableChange(Me, False)
        grvwSelectedCourier.OptionsBehavior.Editable = False

    End Sub
#End Region

#Region "Load Client Grid PPU"


    ''' <summary>
    ''' Rebuilds the details grid from scratch: it clears the columns, runs the client query, sets
    ''' up the editors, and then fills in a per-client courier count with one extra query per row.
    ''' </summary>
    Private Sub loadclientgrid()
        Dim ltab As New DataTable

        Dim lcQuery As String
        Dim lcError As String
        Dim lnRowcount As Integer


        Try

            grConCourierDetails.DataSource = Nothing
            grvwcourierDetails.Columns.Clear()
            ltab = Nothing

            lcQuery = ""
            lcError = ""

            ' "Add" and "No.of times couriered" start as constant 0 placeholders. The checkbox
            ' editor and the count loop below fill them in.
            lcQuery = "Select 0 as ""Add"","
            lcQuery += " tblclmast.cclientcode as ""ClientCode"","
            lcQuery += " tblclmast.cclientname as ""ClientName"","
            lcQuery += " tblclmast.ncommonclientnumber as ""ComClNo"","
            lcQuery += " to_date(tblclmast.dinsertdate,'dd/MM/yyyy') as ""Doc Dt"","
            lcQuery += " '' as ""Remarks"","
            lcQuery += " 0 as ""No.of times couriered"""
            lcQuery += " from tblclmast tblclmast"
            lcQuery += " Where tblclmast.cclientstatus='A'"
            ' Doubling single quotes keeps a branch code containing an apostrophe inside the SQL
            ' literal.
            lcQuery = lcQuery & " and tblclmast.ccommonbranchcode='" & ctxtBranch.Text.ToString.Trim.Replace("'", "''") & "'"
            ' In add-new mode, clients that already have a tblinoutdocs row for the current
            ' transaction are left out, so they cannot be picked twice.
            If mbaddnew = True Then
                lcQuery += " and  tblclmast.ncommonclientnumber not in"
                lcQuery += "(select tblinoutdocs.ncommonclientnumber "
                lcQuery = lcQuery & " from tblinoutdocs where tblinoutdocs.ntransaction = " & mnTransaction & ")"
            End If
            lcQuery += " order by tblclmast.dinsertdate"
            ltab = LD_DataTable(lcQuery, gcUserId, gcUserPass, gcDataString(0), lcError)

            If ltab.Rows.Count > 0 Then
                grConCourierDetails.DataSource = ltab.DefaultView

                grvwcourierDetails.OptionsView.ColumnAutoWidth = True
                grvwcourierDetails.OptionsBehavior.Editable = True
                grvwcourierDetails.Columns("ClientCode").OptionsColumn.ReadOnly = True
                grvwcourierDetails.Columns("ClientName").OptionsColumn.ReadOnly = True
                grvwcourierDetails.Columns("No.of times couriered").OptionsColumn.ReadOnly = True

                gcdetails.Text = "Select Documents For Courier"

                ' Columns are addressed by position here, and the positions follow the select
                ' list: 0 Add, 1 ClientCode, 2 ClientName, 3 ComClNo, 4 Doc Dt, 5 Remarks, 6 No.of
                ' times couriered. Reordering the query changes which column receives each editor.
                grvwcourierDetails.Columns(0).Width = 100
                grvwcourierDetails.Columns(0).ColumnEdit = repochkclient
                grvwcourierDetails.Columns(4).ColumnEdit = repotxtremark
                grvwcourierDetails.Columns(5).ColumnEdit = Repository
                grvwcourierDetails.Columns("ComClNo").Visible = False

                ' The grid stays bound to the first table's view while ltab is reused for each
                ' count query, so overwriting ltab does not rebind the grid.
                For lnRowcount = 0 To grvwcourierDetails.RowCount - 1
                    Dim lsQuery As String
                    Dim lscount As String

                    lsQuery = ""
                    lsQuery += " Select count(*) as ncount"
                    lsQuery += " from tblinoutdocs tblinoutdocs"
                    lsQuery &= " where tblinoutdocs.ncommonclientnumber=" & grvwcourierDetails.GetRowCellValue(lnRowcount, "ComClNo")
                    ltab = LD_DataTable(lsQuery, gcUserId, gcUserPass, gcDataString(0), lcError)

                    ' count(*) always returns exactly one row, so Rows(0) exists even for a client
                    ' that has never been couriered.
                    lscount = ltab.Rows(0)("ncount")

                    grvwcourierDetails.SetRowCellValue(lnRowcount, "No.of times couriered", lscount)

                Next

            Else
                DevExpress.XtraEditors.XtraMessageBox.Show("No Application Form for this Branch", "Form Tracker", MessageBoxButtons.OK)
            End If
            ' mbaddnew is cleared whether or not any rows came back, so the exclusion applies only
            ' to the next load after it is set. An exception skips this reset.
            mbaddnew = False

        Catch ex As Exception
            CatchOperations(ex, Me)


        End Try
    End Sub

#End Region

    ''' <summary>
    ''' Save commits pending cell edits and checks that something was accepted and that remarks
    ''' match. It then generates the file and asks for confirmation. On Yes it uploads the file and
    ''' calls the document procedure followed by the quantity procedure. Yes and Cancel both end in
    ''' the grid refresh at the bottom.
    ''' </summary>
    Private Sub frmFormTrackerDispatched_frmSave() Handles Me.frmSave

        Dim lnRowCountSel As Integer
        Dim lnitem As Object
        Dim lcStr As String

        Dim ag As ArrayList

        Try

            ' Closing the editors pushes any cell still being typed into the grid, so the checks
            ' below see it.
            grvwcourierDetails.CloseEditor()
            grvwSelectedCourier.CloseEditor()

            ' If row 0 has an empty TranNo, Accept has not filled anything yet.
            If grvwSelectedCourier.GetRowCellValue(0, "TranNo").ToString.Trim = "" Then
                DevExpress.XtraEditors.XtraMessageBox.Show("Please Insert The Complete Information", "Form Tracker", MessageBoxButtons.OK)
                Exit Sub
            End If


            ' Walks the checked details rows in the same order Accept used. A remark typed in the
            ' details grid after Accept would be missing from the matching selected row, and this
            ' check stops the save in that case.
            lnselcount = 0
            For lnRowCountSel = 0 To grvwcourierDetails.RowCount - 1
                If grvwcourierDetails.GetRowCellValue(lnRowCountSel, "Add") = 1 Then
                    If grvwcourierDetails.GetRowCellValue(lnRowCountSel, "Remarks").ToString.Trim <> "" Then
                        If grvwSelectedCourier.GetRowCellValue(lnselcount, "Remarks").ToString.Trim = "" Then
                            DevExpress.XtraEditors.XtraMessageBox.Show("Mismatch Between remarks.Please Update the changes.", "Form Tracker", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                            Exit Sub
                        End If
                    End If

                    lnselcount = lnselcount + 1

                End If

            Next

            ' The file is generated before the prompt. lFileCourier, set by that step, names the
            ' upload and the procedure parameter.
            GenerateFile()

            lcStr = DevExpress.XtraEditors.XtraMessageBox.Show("Do You Want To Save", "Form Tracker", MessageBoxButtons.YesNoCancel)

            ' The DialogResult stored in a String is compared with vbYes/vbNo/vbCancel, which
            ' carry the same numeric values as the DialogResult members.
            If lcStr = vbYes Then
                If Ftptransfer(gcLocalOutPutFolder, lFileCourier) = False Then
                    Exit Sub
                End If



                Dim ar As New ArrayList

                ag = ar
                ag.Add("Oresult¥O¥C¥")
                ag.Add("icUact¥I¥C¥" + mcUact)
                ag.Add("icfilename¥I¥C¥" + lFileCourier)
                ag.Add("icfiledirectory¥I¥C¥" + gcOutputfolder)
                ag = Nothing

                lcStr = LD_ExecProcedure("ZENSATRO.pk_INOUTDOCS.sp_inoutdocumentdetails", ar, gcUserId, gcUserPass, gcDataString(0), 1)
                ' The first two characters of the procedure result are a status code and the rest
                ' is a message. "99" lets the save continue; any other code shows the message and
                ' stops.
                If lcStr.Substring(0, 2) <> "99" Then
                    DevExpress.XtraEditors.XtraMessageBox.Show(lcStr.Substring(2), "Form Tracker Save", MessageBoxButtons.OK)
                    Exit Sub
                Else
                    DevExpress.XtraEditors.XtraMessageBox.Show(lcStr.Substring(2), "Form Tracker Save", MessageBoxButtons.OK)

                End If
                ' The quantity procedure is given the TranNo of whichever selected row has focus.
                Dim lrow = grvwSelectedCourier.FocusedRowHandle

                Dim mobdata As New ArrayList

                ag = mobdata
                ag.Add("Oresult¥O¥C¥")
                ag.Add("icUact¥I¥C¥" + mcUact)
                ag.Add("intransaction¥I¥N¥" + grvwSelectedCourier.GetRowCellValue(lrow, "TranNo").ToString.Trim)
                ag = Nothing
                lcStr = LD_ExecProcedure("ZENSATRO.pk_INOUTDOCS.sp_genquantity", mobdata, gcUserId, gcUserPass, gcDataString(0), 1)
                If lcStr.Substring(0, 2) <> "99" Then
                    DevExpress.XtraEditors.XtraMessageBox.Show(Trim(lcStr.Substring(2)), "Form Tracker", MessageBoxButtons.OK)

                    Exit Sub
                End If
            Else
                If lcStr = vbNo Then
                    Exit Sub
                End If

                ' Cancel returns to read mode and enables every toolbar item except Save. It does
                ' not exit, so the refresh below still runs.
                If lcStr = vbCancel Then

                    mcUact = "R"
                    lblBranchName.Text = ""
                    moLdcommFunc.LD_EnableChange(Me, False)
                    For Each lnitem In brmainmenu.Items
                        If lnitem.name = "Save" Then
                            lnitem.enabled = False
                        Else
                            lnitem.enabled = True
                        End If
                    Next

                End If

            End If


            ' FillGridDetails is called with the first date row's DispatchedDate after
            ' mbentiredate is set. The form then returns to read mode with the Accept, Refresh and
            ' Add New buttons hidden.
            FillDateGrid()
            loadselectedgrid()
            mbentiredate = True
            FillGridDetails(grvwDate.GetRowCellValue(0, "DispatchedDate"))
            mnudate.Text = dtRecgivDate.DateTime
            moLdcommFunc.LD_ClearControls(Me)

            moLDToolBar.LD_EnableDisableToolBar(brmainmenu, "Save")

            moLdcommFunc.LD_EnableChange(Me, False)
            grvwSelectedCourier.OptionsBehavior.Editable = False
            cmdAccept.Visible = False
            cmdrefresh.Visible = False
            cmdAddnew.Visible = False
            grvwDate.FocusedRowHandle = 0
            mcUact = "R"


        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Delete needs the FORMTRACKERDISPATCHEDDEL role. It marks the focused row "D", writes every
    ''' filled row to a CSV, and uploads it. Only after the upload does it ask for confirmation,
    ''' then run the same two procedures in "D" mode.
    ''' </summary>
    Private Sub frmFormTrackerDispatched_frmDelete() Handles Me.frmDelete

        Dim lnDetRowCount As Integer
        Dim lnRowcount As Integer
        Dim lnTran As Integer
        Dim Lctrannos As String
        Dim lnx As Integer
        Dim mnCurrGridRow As Integer
        Dim mk As System.IO.StreamWriter
        Dim lclistname As ArrayList
        Dim lcret As String
        Dim lcdeclist As ArrayList

        If Not Checkrole("FORMTRACKERDISPATCHEDDEL", "Form Tracker Dispatched") Then
            Exit Sub
        End If

        Try

            'Count the filled rows of the selected grid
            lnDetRowCount = 0
            ' Counts the filled rows up to the first empty TranNo. A count of 1 means the deleted
            ' row was the only one, and the grid is then reset to the blank table.
            For lnRowcount = 0 To grvwSelectedCourier.RowCount - 1

                If grvwSelectedCourier.GetRowCellValue(lnRowcount, "TranNo").ToString.Trim = "" Then
                    Exit For

                End If
                lnDetRowCount = lnDetRowCount + 1
            Next
            lnTran = grvwSelectedCourier.FocusedRowHandle
            If grvwSelectedCourier.GetRowCellValue(lnTran, "TranNo").ToString.Trim = "" Then
                DevExpress.XtraEditors.XtraMessageBox.Show("Please select the record first", "ZENSATRO -" & Me.Text, MessageBoxButtons.OK)
                Exit Sub
            Else
                Dim mdTbl = New DataTable
                lnTran = grvwSelectedCourier.FocusedRowHandle
                ' Only the focused row is re-flagged. The other rows keep their existing flags in
                ' the file.
                grvwSelectedCourier.SetRowCellValue(lnTran, "Flag", "D")

            End If

            Lctrannos = "0"
            ' After the loop, lnx is the index of the first empty TranNo row, or RowCount if none
            ' is empty. With 3 filled rows out of 5, lnx is 3 and rows 0–2 are written.
            For lnx = 0 To grvwSelectedCourier.RowCount - 1
                If grvwSelectedCourier.GetRowCellValue(lnx, "TranNo").ToString.Trim = "" Then
                    Exit For
                Else
                    Lctrannos = grvwSelectedCourier.GetRowCellValue(lnx, "TranNo").ToString & ","

                End If

            Next
            ' The file name comes from the current time; at 14:05:09 it is Courier140509.csv. Any
            ' local file with that name is deleted first.
            ltmstring = "Courier" + Format(Now(), "HHmmss") + ".csv"

            lFileCourier1 = gcLocalOutPutFolder + "\" + ltmstring
            If File.Exists(lFileCourier1) Then
                Kill(lFileCourier1)
            End If

            lFileCourier = "Courier" + ltmstring
            ' Passing False to append overwrites the file, and Encoding.Default writes in the
            ' system's ANSI code page.
            mk = New StreamWriter(lFileCourier1, False, System.Text.Encoding.Default)
            For mnCurrGridRow = 0 To lnx - 1
                If mcUact = "I" Then
                    grvwSelectedCourier.SetRowCellValue(mnCurrGridRow, "Qty", mnSubtransaction - 1)
                End If
                lcgeneratefile = ""
                ' Each line holds 14 comma-separated fields in a fixed order: Flag, TranNo,
                ' SubtranNo, ComClNo, DocDt, DisptDt, Branch, Remarks, Operator, Ccode, Refno,
                ' I/O, Qty, Source.
                lcgeneratefile += grvwSelectedCourier.GetRowCellValue(mnCurrGridRow, "Flag").ToString.Trim & ","
                lcgeneratefile += grvwSelectedCourier.GetRowCellValue(mnCurrGridRow, "TranNo").ToString.Trim & ","
                lcgeneratefile += grvwSelectedCourier.GetRowCellValue(mnCurrGridRow, "SubtranNo").ToString.Trim & ","
                lcgeneratefile += grvwSelectedCourier.GetRowCellValue(mnCurrGridRow, "ComClNo").ToString.Trim & ","
                lcgeneratefile &= grvwSelectedCourier.GetRowCellValue(mnCurrGridRow, "DocDt") + ","
                lcgeneratefile &= grvwSelectedCourier.GetRowCellValue(mnCurrGridRow, "DisptDt") + ","
                lcgeneratefile += grvwSelectedCourier.GetRowCellValue(mnCurrGridRow, "Branch").ToString.Trim & ","
                lcgeneratefile += grvwSelectedCourier.GetRowCellValue(mnCurrGridRow, "Remarks").ToString.Trim & ","
                lcgeneratefile += grvwSelectedCourier.GetRowCellValue(mnCurrGridRow, "Operator").ToString.Trim & ","
                lcgeneratefile += grvwSelectedCourier.GetRowCellValue(mnCurrGridRow, "Ccode").ToString.Trim & ","
                lcgeneratefile += grvwSelectedCourier.GetRowCellValue(mnCurrGridRow, "Refno").ToString.Trim & ","
                lcgeneratefile += grvwSelectedCourier.GetRowCellValue(mnCurrGridRow, "I/O").ToString.Trim & ","
                lcgeneratefile += grvwSelectedCourier.GetRowCellValue(mnCurrGridRow, "Qty").ToString.Trim & ","
                lcgeneratefile += grvwSelectedCourier.GetRowCellValue(mnCurrGridRow, "Source").ToString.Trim
                mk.WriteLine(lcgeneratefile)
            Next
            ' A line of four commas follows the data rows.
            mk.WriteLine(",,,,")
            mk.Close()

            ' A failed upload ends the delete before the confirmation prompt appears.
            If Ftptransfer(gcLocalOutPutFolder, ltmstring) = False Then
                Exit Sub
            End If

            Dim str As String
            str = DevExpress.XtraEditors.XtraMessageBox.Show("Do You Want To Delete", "Form Tracker Details", MessageBoxButtons.YesNoCancel)
            ' Yes switches to "D" mode and sends the uploaded file's name to the document
            ' procedure.
            If str = vbYes Then

                mcUact = "D"


                lclistname = New ArrayList
                With lclistname
                    .Add("oresult¥O¥C¥")
                    .Add("icuact¥I¥C¥" + mcUact)
                    .Add("icfilename¥I¥C¥" + ltmstring)
                    .Add("icfiledirectory¥I¥C¥" + gcOutputfolder)

                End With
                lcret = LD_ExecProcedure("ZENSATRO.pk_inoutdocs.sp_inoutdocumentdetails", lclistname, gcUserId, gcUserPass, gcDataString(0), 1)
                If lcret.Substring(0, 2) <> "99" Then
                    DevExpress.XtraEditors.XtraMessageBox.Show(Trim(lcret.Substring(2)), "Form Tracker Delete", MessageBoxButtons.OK)
                    Exit Sub
                Else
                    DevExpress.XtraEditors.XtraMessageBox.Show(Trim(lcret.Substring(2)), "Form Tracker Delete", MessageBoxButtons.OK)
                End If

                lcdeclist = New ArrayList
                With lcdeclist
                    .Add("Oresult¥O¥C¥")
                    .Add("icUact¥I¥C¥" + mcUact)
                    .Add("intransaction¥I¥N¥" + grvwSelectedCourier.GetRowCellValue(lnTran, "TranNo").ToString.Trim)
                End With
                lcret = LD_ExecProcedure("ZENSATRO.pk_INOUTDOCS.sp_genquantity", lcdeclist, gcUserId, gcUserPass, gcDataString(0), 1)
                If lcret.Substring(0, 2) <> "99" Then
                    DevExpress.XtraEditors.XtraMessageBox.Show(Trim(lcret.Substring(2)), "Form Tracker", MessageBoxButtons.OK)

                    Exit Sub
                End If

                ' After the procedures, the date grid is refreshed. The selected grid either
                ' resets to the blank table, when it held one row, or reloads the transaction of
                ' the row that now has focus.
                mbentiredate = True
                FillGridDetails(grvwDate.GetRowCellValue(0, "DispatchedDate"))
                lnTran = grvwSelectedCourier.FocusedRowHandle
                If lnDetRowCount = 1 Then
                    grConSelectedCourier.DataSource = moblanktable.DefaultView

                Else
                    fillSelectedGrid(grvwSelectedCourier.GetRowCellValue(lnTran, "TranNo"))
                End If


                moLDToolBar.LD_EnableDisableToolBar(brmainmenu, "Save")
                moLdcommFunc.LD_ClearControls(Me)
                lblBranchName.Text = ""
                moLdcommFunc.LD_EnableChange(Me, False)


            ElseIf str = vbNo Then
                Exit Sub
            ElseIf str = vbCancel Then
                ' Cancel returns to read mode and reloads the selected grid, which discards the
                ' "D" flag set above.
                mcUact = "R"
                moLDToolBar.LD_EnableDisableToolBar(brmainmenu, "Save")
                moLdcommFunc.LD_ClearControls(Me)
                lblBranchName.Text = ""
                moLdcommFunc.LD_EnableChange(Me, False)
                loadselectedgrid()
            End If

            mcUact = "R"

        Catch ex As Exception
            CatchOperations(ex, Me)

        End Try


    End Sub


    ''' <summary>
    ''' On Yes, sets the exiting flags and re-enables the named main-menu items. The form-level
    ''' helpers are set to Nothing before Close, so code that runs during closing sees them as
    ''' Nothing.
    ''' </summary>
    Private Sub frmFormTrackerDispatched_frmExit() Handles Me.frmExit
        If DevExpress.XtraEditors.XtraMessageBox.Show("Do You Want To Exit", "ZENSATRO -" & Me.Text, MessageBoxButtons.YesNo) = DialogResult.Yes Then
            IsExiting = True
            mbFormClose = True

            Dim l_frmmenu As frmMenu = My.Forms.frmMenu

            l_frmmenu.mnucompparameter.Enabled = True
            l_frmmenu.mnCompany.Enabled = True
            l_frmmenu.mnumandatory.Enabled = True
            l_frmmenu.mnuResetDisplay.Enabled = True

            l_frmmenu.mnuFormtrackerfordispatch.Enabled = True

            l_frmmenu = Nothing


            moLdcommFunc = Nothing
            moLDToolBar = Nothing
            moDataTable = Nothing

            Me.Close()

        End If

    End Sub

End Class
