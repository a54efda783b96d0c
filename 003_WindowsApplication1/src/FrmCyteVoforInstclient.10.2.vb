' Option Compare Text makes every string comparison in this form case-insensitive, including the
' date text test in the grid handler. This part of the form does two jobs: it edits a
' carry-forward brokerage grid, and it manages the controls that choose which client is worked on.
' A radio group switches between entering one back-office code and filtering by branch, family and
' client. Both client queries build their IN lists through Splitdata. The mcuact field decides
' which side is active: the grid handler runs only when it is non-empty, and the F2 lookup runs
' only when it is empty. The client lookup and validation store mcLDIntCode and
' mnCommonClientnumber for use elsewhere in the form.
Option Compare Text

Imports DevExpress
Imports DevExpress.XtraEditors
Imports System.Windows.Forms.Control

Partial Public Class FrmCyteVoforInstclient
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Runs when focus leaves a grid column. e.PrevFocusedColumn is the column the user just left,
    ''' so a BROKCODE or DVALIDUPTO cell is acted on only after it has been edited and exited.
    ''' </summary>
    Private Sub grvwldcarryforbrokerage_FocusedColumnChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.FocusedColumnChangedEventArgs) Handles grvwldcarryforbrokerage.FocusedColumnChanged
        Dim lnrowHandle As Integer = 0
        Dim lnrowHandlecount As Integer = 0
        Dim slot As String = ""
        Dim lccode As String
        Dim lctype As String
        Dim lcgrpcode As String
        Dim DATE1 As Date
        Dim lcexscode As String
        Dim npros As Integer
        Try
            ' Grid edits are acted on only when mcuact holds a value.
            If mcuact = "" Then
                Exit Sub
            End If
            If grvwldcarryforbrokerage.DataSource Is Nothing Then
                Exit Sub
            End If
            If e.PrevFocusedColumn Is Nothing Then Exit Sub
            With grvwldcarryforbrokerage
                If ccboFirmnumber.Text <> "" Then
                    lnrowHandle = .FocusedRowHandle
                    ' A negative handle, such as the new-item row, falls back to row 0, so the
                    ' first data row is the one read.
                    If lnrowHandle < 0 Then lnrowHandle = 0
                    ' Rows with a blank exchange code are ignored by both branches.
                    If .GetRowCellValue(lnrowHandle, "CEXCHCODE").ToString.Trim <> "" Then
                        If e.PrevFocusedColumn.FieldName = "BROKCODE" Then
                            If RTrim(.GetRowCellValue(lnrowHandle, "BROKCODE").ToString()) <> "" Then
                                slot = .GetRowCellValue(lnrowHandle, "BROKCODE").ToString()
                                If XtraMessageBox.Show("Mark this Brokerage to all?", "ZENSATRO -" & Me.Text, MessageBoxButtons.YesNo) = DialogResult.Yes Then
                                    ' Copies the brokerage only to rows below the focused one and
                                    ' skips rows without an exchange code. For example, with focus
                                    ' on row 2 of 5, only rows 3 and 4 are updated. Rows above the
                                    ' focused one keep their values.
                                    For lnrowHandlecount = lnrowHandle + 1 To .RowCount - 1
                                        If .GetRowCellValue(lnrowHandlecount, "CEXCHCODE").ToString.Trim <> "" Then
                                            .SetRowCellValue(lnrowHandlecount, "BROKCODE", slot)
                                        End If
                                    Next

                                End If
                            Else
                                ' A blank brokerage only produces a warning. Focus is not forced
                                ' back to the cell.
                                XtraMessageBox.Show("Carry Brokerage can not be left blank", "ZENSATRO -" & Me.Text)
                            End If
                        ElseIf e.PrevFocusedColumn.FieldName = "DVALIDUPTO" Then
                            ' A DBNull date stops processing, so no row is added until a date is
                            ' entered.
                            If IsDBNull(.GetRowCellValue(lnrowHandle, "DVALIDUPTO")) Then
                                XtraMessageBox.Show("Enter Valid Upto Date", "ZENSATRO -" & Me.Text)
                                Exit Sub
                            Else
                                lccode = .GetRowCellValue(lnrowHandle, "CEXCHCODE")
                                lctype = .GetRowCellValue(lnrowHandle, "CBOOKTYPE")
                                ' Searchbrok takes the exchange code, book type, grid, row handle,
                                ' date, product code, client code and a mode string. When it
                                ' returns True for the entered date, the row's date is reset to
                                ' the open-ended 31/12/2999.
                                If Searchbrok(lccode, lctype, grvwldcarryforbrokerage, lnrowHandle, .GetRowCellValue(lnrowHandle, "DVALIDUPTO"), .GetRowCellValue(lnrowHandle, "NPROUCTCODE"), .GetRowCellValue(lnrowHandle, "CLDOWNCODE"), "") Then
                                    .SetRowCellValue(lnrowHandle, "DVALIDUPTO", "31/12/2999")
                                Else
                                    ' A second check against the open-ended date. If Searchbrok
                                    ' returns True here, the handler stops and no follow-on row is
                                    ' added.
                                    If Searchbrok(lccode, lctype, grvwldcarryforbrokerage, lnrowHandle, "31/12/2999", .GetRowCellValue(lnrowHandle, "NPROUCTCODE"), .GetRowCellValue(lnrowHandle, "CLDOWNCODE"), "") Then
                                        Exit Sub
                                    End If
                                    ' The date is formatted day-first and compared as text, not as
                                    ' a date. For example, "15/06/2025" sorts below "31/12/2999"
                                    ' because "1" < "3". A row that already shows 31/12/2999 gets
                                    ' no follow-on row.
                                    If Format(grvwldcarryforbrokerage.GetRowCellValue(lnrowHandle, "DVALIDUPTO"), "dd/MM/yyyy").ToString < "31/12/2999" Then
                                        slot = grvwldcarryforbrokerage.GetRowCellValue(lnrowHandle, "BROKCODE").ToString
                                        lcgrpcode = .GetRowCellValue(lnrowHandle, "CLDOWNCODE").ToString
                                        ' The client combo text is split on commas. Two or more
                                        ' entries (Length - 1 >= 1), for example "C1, C2", trigger
                                        ' the all-clients prompt. A single entry goes to the
                                        ' single-row branch below.
                                        Dim lc() As String = Split(ccboclient.Text, ",")
                                        If lc.Length - 1 >= 1 Then
                                            If XtraMessageBox.Show("Do you want to update for all Clients", "ZENSATRO -" & Me.Text, MessageBoxButtons.YesNo) = DialogResult.Yes Then
                                                Dim dateupdate As String
                                                Dim dc As String
                                                ' The closing date is read once here, so every other
                                                ' client is updated with the same date.
                                                dateupdate = .GetRowCellValue(lnrowHandle, "DVALIDUPTO")
                                                For i1 = 0 To lc.Length - 1
                                                    dc = Trim(lc(i1))
                                                    ' Clients other than the row's own CLDOWNCODE are
                                                    ' passed to Searchbrok in "Updatedate" mode with
                                                    ' that client's code. The return value is not used.
                                                    If dc.ToString.Trim <> lcgrpcode.ToString.Trim Then
                                                        Searchbrok(lccode, lctype, grvwldcarryforbrokerage, lnrowHandle, dateupdate, .GetRowCellValue(lnrowHandle, "NPROUCTCODE"), dc.ToString.Trim, "Updatedate")

                                                    End If
                                                    ' A new row is appended for every listed client,
                                                    ' including the row's own client. AddNewRow followed
                                                    ' by UpdateCurrentRow commits the row, and the code
                                                    ' then takes RowCount - 1 as the new row's handle.
                                                    .AddNewRow()
                                                    .UpdateCurrentRow()
                                                    lnrowHandlecount = .RowCount - 1
                                                    .FocusedRowHandle = lnrowHandlecount
                                                    ' The new row takes the listed client code, copies
                                                    ' exchange, book type and group from the source row,
                                                    ' and gets the saved brokerage, an open-ended date
                                                    ' and DEFAULT PRODUCT. Only this branch also sets
                                                    ' CPRODUCTDESCRIPTION.
                                                    .SetRowCellValue(lnrowHandlecount, "CLDOWNCODE", dc)
                                                    .SetRowCellValue(lnrowHandlecount, "CEXCHCODE", grvwldcarryforbrokerage.GetRowCellValue(lnrowHandle, "CEXCHCODE"))
                                                    .SetRowCellValue(lnrowHandlecount, "CBOOKTYPE", grvwldcarryforbrokerage.GetRowCellValue(lnrowHandle, "CBOOKTYPE"))
                                                    .SetRowCellValue(lnrowHandlecount, "BROKCODE", slot)
                                                    .SetRowCellValue(lnrowHandlecount, "DVALIDUPTO", "31/12/2999")
                                                    .SetRowCellValue(lnrowHandlecount, "NPROUCTCODE", "DEFAULT PRODUCT")
                                                    .SetRowCellValue(lnrowHandlecount, "CGROUPCODE", grvwldcarryforbrokerage.GetRowCellValue(lnrowHandle, "CGROUPCODE"))
                                                    .SetRowCellValue(lnrowHandlecount, "CPRODUCTDESCRIPTION", "DEFAULT PRODUCT")
                                                Next
                                            Else
                                                ' The user declined, so only one follow-on row is
                                                ' added, for the source row's own client.
                                                grvwldcarryforbrokerage.AddNewRow()
                                                grvwldcarryforbrokerage.UpdateCurrentRow()
                                                lnrowHandlecount = .RowCount - 1
                                                .FocusedRowHandle = lnrowHandlecount
                                                .SetRowCellValue(lnrowHandlecount, "CLDOWNCODE", .GetRowCellValue(lnrowHandle, "CLDOWNCODE"))
                                                .SetRowCellValue(lnrowHandlecount, "CEXCHCODE", grvwldcarryforbrokerage.GetRowCellValue(lnrowHandle, "CEXCHCODE"))
                                                .SetRowCellValue(lnrowHandlecount, "CBOOKTYPE", grvwldcarryforbrokerage.GetRowCellValue(lnrowHandle, "CBOOKTYPE"))
                                                .SetRowCellValue(lnrowHandlecount, "BROKCODE", slot)
                                                .SetRowCellValue(lnrowHandlecount, "DVALIDUPTO", "31/12/2999")
                                                .SetRowCellValue(lnrowHandlecount, "NPROUCTCODE", "DEFAULT PRODUCT")
                                                .SetRowCellValue(lnrowHandlecount, "CGROUPCODE", grvwldcarryforbrokerage.GetRowCellValue(lnrowHandle, "CGROUPCODE"))
                                            End If
                                        Else
                                            ' Only one client is selected, so one follow-on row is
                                            ' added with the same values as the declined branch.
                                            grvwldcarryforbrokerage.AddNewRow()
                                            grvwldcarryforbrokerage.UpdateCurrentRow()
                                            lnrowHandlecount = .RowCount - 1
                                            .FocusedRowHandle = lnrowHandlecount
                                            .SetRowCellValue(lnrowHandlecount, "CLDOWNCODE", .GetRowCellValue(lnrowHandle, "CLDOWNCODE"))
                                            .SetRowCellValue(lnrowHandlecount, "CEXCHCODE", grvwldcarryforbrokerage.GetRowCellValue(lnrowHandle, "CEXCHCODE"))
                                            .SetRowCellValue(lnrowHandlecount, "CBOOKTYPE", grvwldcarryforbrokerage.GetRowCellValue(lnrowHandle, "CBOOKTYPE"))
                                            .SetRowCellValue(lnrowHandlecount, "BROKCODE", slot)
                                            .SetRowCellValue(lnrowHandlecount, "DVALIDUPTO", "31/12/2999")
                                            .SetRowCellValue(lnrowHandlecount, "NPROUCTCODE", "DEFAULT PRODUCT")
                                            .SetRowCellValue(lnrowHandlecount, "CGROUPCODE", grvwldcarryforbrokerage.GetRowCellValue(lnrowHandle, "CGROUPCODE"))
                                        End If
                                    End If
                                End If
                            End If
                        End If
                    End If

                End If
            End With
        Catch ex As Exception
            ' Any error in the chain is handed to CatchOperations together with this form.
            CatchOperations(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' The family combo can be edited only while "entire family" is unchecked.
    ''' </summary>
    Private Sub chkentireFamily_CheckStateChanged(sender As Object, e As EventArgs) Handles chkentirefamily.CheckStateChanged
        Try
            If chkentirefamily.CheckState = CheckState.Unchecked Then
                ccbofamily.Enabled = True
            Else
                ccbofamily.Enabled = False
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Checking "entire branch" disables the branch combo and reloads through
    ''' FillFirmnumber("Family"). Unchecking it only re-enables the combo.
    ''' </summary>
    Private Sub chkEntirebranch_CheckStateChanged(sender As Object, e As EventArgs) Handles chkEntirebranch.CheckStateChanged
        Try
            If chkEntirebranch.CheckState = CheckState.Unchecked Then
                ccboBranch.Enabled = True
            Else
                ccboBranch.Enabled = False
                Me.FillFirmnumber("Family")
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Turns comma-separated text into a list of SQL literals for an IN clause. Each item is
    ''' trimmed and quoted, embedded single quotes are doubled, and blank items become ' '. Every
    ''' item ends with a comma, so callers drop the last character. Trace: "B1, O'K ,," becomes
    ''' "'B1','O''K',' ',' ',". The ByRef argument is never changed.
    ''' </summary>
    Private Function Splitdata(ByRef lcData) As String
        Try
            Splitdata = ""
            Dim dc() As String = Split(lcData, ",")
            For i1 = 0 To dc.Length - 1
                If Trim(dc(i1)) = "" Then
                    Splitdata = Splitdata & "' ',"
                Else
                    Splitdata = Splitdata & "'" & Replace(Trim(dc(i1)), "'", "''") & "',"
                End If
            Next
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Function
    ''' <summary>
    ''' F2 opens the client lookup, but only when mcuact is empty and a firm number is chosen.
    ''' </summary>
    Private Sub ctxtldclientcode_KeyDown(sender As Object, e As KeyEventArgs) Handles ctxtldclientcode.KeyDown
        Try
            Dim lcsilmcbranch As String = ""
            Dim lcsilmcfamily As String = ""
            Dim lcsqlstring As String
            If mcuact = "" Then
                If Not ccboFirmnumber.Text = "" Then
                    If e.KeyCode = Keys.F2 Then
                        Dim mForm As New frmCommonSearch
                        lcsqlstring = ""
                        ' Joins ldfibs with ACCOUNTDETAIL over the cmldlink database link on
                        ' back-office code and firm number. The quoted aliases become the search
                        ' grid's column headings, and their order sets the positions of the return
                        ' fields read below.
                        lcsqlstring = lcsqlstring & "Select ldfibs.oowncode as ""LD BackOffice Code"", ldfibs.FIBSACCT as ""Client Name"", "
                        lcsqlstring = lcsqlstring & " ACCOUNTDETAIL.institute as ""Institute Client"",ldfibs.code as ""LD Int Code""  "
                        lcsqlstring = lcsqlstring & " from ldfibs@cmldlink, ldbo.ACCOUNTDETAIL@cmldlink "
                        lcsqlstring = lcsqlstring & " where ldfibs.oowncode=ACCOUNTDETAIL.oowncode "
                        ' The branch and family filters are added only when their combos have
                        ' text. Empty combos leave the search unrestricted on that field.
                        If Not ccboBranch.Text = "" Then
                            lcsilmcbranch = Me.Splitdata(ccboBranch.Text)
                            lcsqlstring = lcsqlstring & " and ldfibs.brcode in (" & lcsilmcbranch.Substring(0, lcsilmcbranch.Length - 1) & ") "
                        End If
                        If Not ccbofamily.Text = "" Then
                            lcsilmcfamily = Me.Splitdata(ccbofamily.Text)
                            lcsqlstring = lcsqlstring & " and ldfibs.FAMILY in (" & lcsilmcfamily.Substring(0, lcsilmcfamily.Length - 1) & ") "
                        End If
                        lcsqlstring = lcsqlstring & " and ldfibs.firmnumber=ACCOUNTDETAIL.firmnumber "
                        lcsqlstring = lcsqlstring & " and ldfibs.firmnumber='" & Replace(ccboFirmnumber.Text, "'", "''") & "'"
                        ' Client type index 0 means institutional, 1 warehousing, 2 none of
                        ' institute, warehousing or FII, and 3 FII. Any other index adds no type
                        ' filter.
                        Select Case rdgrpclienttype.SelectedIndex
                            Case 0
                                lcsqlstring = lcsqlstring & " and ACCOUNTDETAIL.INSTITUTE='Y' "
                            Case 1
                                lcsqlstring = lcsqlstring & " and ACCOUNTDETAIL.WAREHOUSING='Y' "
                            Case 2
                                lcsqlstring = lcsqlstring & " and ACCOUNTDETAIL.INSTITUTE='N' and ACCOUNTDETAIL.WAREHOUSING='N' and ACCOUNTDETAIL.FII='N'  "
                            Case 3
                                lcsqlstring = lcsqlstring & " and ACCOUNTDETAIL.FII='Y' "
                        End Select
                        With mForm
                            pHelpon = ""
                            .pcSearchFormCap = "Find : Ld Back-Office Code"
                            .StartPosition = FormStartPosition.CenterParent
                            .SearchFiledsList = "Client Code§ldfibs.oowncode"
                            .SearchSQL = lcsqlstring
                            .ctxtSreachText.Text.ToUpper()
                            .OrderBy = " Order by ldfibs.oowncode "
                            .ShowDialog()
                            ' An empty ResultList means the user closed the search without
                            ' choosing, so the fields are left unchanged.
                            If .ResultList.Trim = "" Then
                                Exit Sub
                            End If

                            ' The return string is split on "¥". Its positions follow the SELECT
                            ' order: 0 is the back-office code, 1 the client name, 3 the internal
                            ' code. Position 2, the institute flag, is not used.
                            Dim vsUID() As String = Split(mForm.pcSearchRetString, "¥")
                            ctxtldclientcode.Text = vsUID(0).ToString.Trim
                            lblclientname.Text = vsUID(1).ToString.Trim
                            mcLDIntCode = vsUID(3).ToString
                            ' Once a client is picked, the branch and family controls are locked
                            ' so the filters that found it cannot change.
                            chkEntirebranch.Enabled = False
                            chkentirefamily.Enabled = False
                            ccboBranch.Enabled = False
                            ccbofamily.Enabled = False

                        End With
                    End If
                End If
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Index 0 is single-code mode: only the code box is enabled and focused. Any other index
    ''' clears the code and enables the branch, family and client filters.
    ''' </summary>
    Private Sub Rdgrprecselection_SelectedIndexChanged(sender As Object, e As EventArgs) Handles Rdgrprecselection.SelectedIndexChanged
        Try
            If Rdgrprecselection.SelectedIndex = 0 Then
                ctxtldclientcode.Enabled = True
                chkEntirebranch.Enabled = False
                ccboBranch.Enabled = False
                chkentirefamily.Enabled = False
                ccbofamily.Enabled = False
                chkentireclient.Enabled = False
                ccboclient.Enabled = False
                ctxtldclientcode.Focus()
            Else
                ctxtldclientcode.Text = ""
                ctxtldclientcode.Enabled = False
                chkentireclient.Enabled = True
                chkEntirebranch.Enabled = True
                chkentirefamily.Enabled = True
                ccboBranch.Enabled = True
                ccbofamily.Enabled = True
                ccboclient.Enabled = True
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Acts only in single-code mode. Other modes leave the entered text unchecked.
    ''' </summary>
    Private Sub ctxtldclientcode_Validated(sender As Object, e As EventArgs) Handles ctxtldclientcode.Validated
        If Rdgrprecselection.SelectedIndex = 0 Then
            Dim lcsqlstring As String
            Dim lcdata As DataTable
            Dim lcErrmsg As String
            Try
                If ctxtldclientcode.Text.Trim = "" Then Exit Sub
                ' A sender whose text is empty stops the check here.
                If sender.ToString = "" Then Exit Sub
                lcsqlstring = ""
                lcErrmsg = ""
                ' Checks that the code exists for the chosen firm, narrowed by any branch or
                ' family selection. This uses the same Splitdata quoting as the F2 search.
                lcsqlstring = "select oowncode,fibsacct from ldfibs@cmldlink where ldfibs.OOWNCODE='" & Replace(ctxtldclientcode.Text, "'", "''") & "' "
                lcsqlstring = lcsqlstring & "and ldfibs.firmnumber='" & Replace(ccboFirmnumber.Text, "'", "''") & "' "
                If Not ccboBranch.Text = "" Then
                    Dim lcsilmcbranch As String = Me.Splitdata(ccboBranch.Text)
                    lcsqlstring = lcsqlstring & "and ldfibs.brcode in (" & lcsilmcbranch.Substring(0, lcsilmcbranch.Length - 1) & ") "
                End If
                If Not ccbofamily.Text = "" Then
                    Dim lcsilmcfamily As String = Me.Splitdata(ccbofamily.Text)
                    lcsqlstring = lcsqlstring & "and ldfibs.family in (" & lcsilmcfamily.Substring(0, lcsilmcfamily.Length - 1) & ") "
                End If
                lcdata = LD_DataTable(lcsqlstring, gcUserId, gcUserPass, gcDataString(0), lcErrmsg)
                ' An unknown code clears the code box and the client label. Execution still
                ' continues to the next lookup, which then runs with the cleared code.
                If lcdata.Rows.Count = 0 Then
                    XtraMessageBox.Show("LD Backoffice code is not exist in LD Database ", "ZENSATRO -" & Me.Text)
                    ctxtldclientcode.Text = ""
                    lblclientname.Text = ""
                Else
                    lblclientname.Text = lcdata.Rows(0).Item("fibsacct").ToString()
                    chkEntirebranch.Enabled = False
                    chkentirefamily.Enabled = False
                    ccboBranch.Enabled = False
                    ccbofamily.Enabled = False
                End If
                lcdata = Nothing
                ' Looks up the common client number for this firm and code. It is set to 0 when
                ' tblldcldetails has no matching row.
                lcsqlstring = "select ncommonclientnumber from tblldcldetails "
                lcsqlstring = lcsqlstring & "where cfirmnumber='" & Replace(ccboFirmnumber.Text, "'", "''") & "' "
                lcsqlstring = lcsqlstring & "and cowncode='" & Replace(ctxtldclientcode.Text, "'", "''") & "' "
                lcdata = LD_DataTable(lcsqlstring, gcUserId, gcUserPass, gcDataString(0), lcErrmsg)
                If lcdata.Rows.Count > 0 Then
                    mnCommonClientnumber = lcdata.Rows(0).Item("ncommonclientnumber")
                Else
                    mnCommonClientnumber = 0
                End If
                lcdata = Nothing

            Catch ex As Exception
                CatchOperations(ex, Me)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Applies the same control states as SelectedIndexChanged again on validation, so the enabled
    ''' controls match the selected mode when focus leaves the radio group.
    ''' </summary>
    Private Sub Rdgrprecselection_Validated(sender As Object, e As EventArgs) Handles Rdgrprecselection.Validated
        Try
            If Rdgrprecselection.SelectedIndex = 0 Then
                ctxtldclientcode.Enabled = True
                chkEntirebranch.Enabled = False
                ccboBranch.Enabled = False
                chkentirefamily.Enabled = False
                ccbofamily.Enabled = False
                chkentireclient.Enabled = False
                ccboclient.Enabled = False
                ctxtldclientcode.Focus()
            Else
                ctxtldclientcode.Text = ""
                ctxtldclientcode.Enabled = False
                chkentireclient.Enabled = True
                chkEntirebranch.Enabled = True
                chkentirefamily.Enabled = True
                ccboBranch.Enabled = True
                ccbofamily.Enabled = True
                ccboclient.Enabled = True
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

End Class
