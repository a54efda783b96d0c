' Drives a client verification grid: the user marks each row as verified or rejected, and saving
' writes the marked rows to a comma-separated file, sends it with Ftptransfer and passes its name
' to the ZENSATRO.SP_CLIENTVERIFY procedure, then reloads the grid through cmdRefresh_Click when
' the response code is '99'. The form-level counter mncount tracks how many rows are marked
' verified; the select-all checkbox and the reject checkbox both update it along with the
' lblRecordsVerified label. Lock_TabPage enables the back-office, CDSL and NSDL tabs from the
' account type, ShowscannedBosign binds a stored signature image for one client, and
' double-clicking a row opens either an audit query dialog or the client master form. Option
' Compare Text makes every string = and <> comparison in the file case-insensitive, including the
' option and response-code checks.
Option Compare Text
Imports Microsoft.VisualBasic
Imports System
Imports System.Data.SqlClient
Imports System.IO
Imports System.Drawing.Image
Imports System.Drawing.Printing
Imports System.Drawing
Imports System.Text
Imports CDSL2
Imports BOAPP
Imports System.Security.Cryptography
Imports DevExpress.XtraGrid
Imports DevExpress.XtraEditors
Partial Public Class frmClientVerify
    Inherits DevExpress.XtraEditors.XtraForm


    ''' <summary>
    ''' Runs its checks in a fixed order: the grid must have rows, the optional inward-document
    ''' check must pass, and at least one row must be marked verified or rejected. Only after all of
    ''' these pass is the file written, and only a Yes answer transfers and processes it. Any failed
    ''' check shows a message and returns before the file is touched.
    ''' </summary>
    Private Sub cmdSave_Click(sender As System.Object, e As System.EventArgs) Handles cmdSave.Click
        Dim lresponse As String
        Dim lcresult As String
        Dim lncount As Integer = 0
        Dim lnFound As Boolean = False
        Dim lncountnonverified As Integer = 0
        ' Commits a checkbox that is still being edited, so the NVERIFY and NREJECT values read
        ' below include the user's last click.
        grVwVerifyClient.CloseEditor()

        If grVwVerifyClient.RowCount = 0 Then
            XtraMessageBox.Show("No Details Found", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
            Exit Sub
        End If

        '**this block is  check active inward doc.

        If gCompanyinfo(16) = "0019" And gcVerifyoption Is Nothing Then

            Dim lcBONO As String = ""
            For larow As Integer = 0 To grVwVerifyClient.RowCount - 1
                Dim lgiv As New clsValidate
                Dim lcquery As String = ""
                Dim lcboid As String = ""

                Dim lcresult01 As String = ""
                ' Only rows marked verified are checked, so rejected rows are not held to this
                ' rule. A client code for which GetRecord returns an empty string is appended with
                ' a leading comma, so codes A1 and B2 build ',A1,B2'.
                If grVwVerifyClient.GetRowCellValue(larow, "NVERIFY") = 1 Then
                    lcboid = grVwVerifyClient.GetRowCellValue(larow, "CCLIENTCODE").ToString.Trim
                    ' Single quotes in the code are doubled, so a code such as AB'C stays inside
                    ' the SQL literal.
                    lcquery = lcquery & " select * from tblclientinward where cclientcode = " & "'" & lcboid.Replace("'", "''") & "'" & " and tblclientinward.cauditorremarks = 'Active' and tblclientinward.ctelecollerremarks = 'Active' "
                    lcresult01 = lgiv.GetRecord(lcquery)
                    If lcresult01 = "" Then
                        lcBONO = lcBONO & "," & lcboid
                    End If
                End If

            Next

            If lcBONO <> "" Then

                ' Substring(1) drops the leading comma, so ',A1,B2' is shown as 'A1,B2'.
                XtraMessageBox.Show("Auditor Remark and Telecoller Remark In Inward Document Details need to be Active for " & lcBONO.Substring(1) & " ", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Hand)
                Exit Sub

            End If

        End If

        ' Stops at the first row marked either way, because only the existence of such a row
        ' matters here.
        For larow As Integer = 0 To grVwVerifyClient.RowCount - 1
            If grVwVerifyClient.GetRowCellValue(larow, "NVERIFY") = 1 Or grVwVerifyClient.GetRowCellValue(larow, "NREJECT") = 1 Then
                lnFound = True
                Exit For
            End If
        Next

        If lnFound = False Then
            XtraMessageBox.Show("No Records found to save", "ZENSATRO- " & Me.Text)
            Exit Sub
        End If

        ' mCucat is passed to the procedure as icuact; Clearform resets it to an empty string.
        mCucat = "U"

        ActionAudit.Instance.RegisterAction(ActionAudit.UserAction.Verify, frmMenu.VerifyInfi)
        ' The argument False makes the writer overwrite any earlier file of the same name, and
        ' Encoding.Default writes in the system's ANSI code page. The file is written before the
        ' user is asked to update, so a No or Cancel answer leaves it on disk without sending it.
        Dim lswriter As New StreamWriter(gcLocalOutPutFolder & "\" & lcFilename, False, Encoding.Default)
        Dim lcString As String = ""
        For lnnewrow As Integer = 0 To grVwVerifyClient.RowCount - 1

            If grVwVerifyClient.GetRowCellValue(lnnewrow, "NVERIFY") = 1 Or grVwVerifyClient.GetRowCellValue(lnnewrow, "NREJECT") = 1 Then

                lcString = ""
                ' Loops only to Columns.Count - 2, so the last grid column is never exported.
                ' Commas are removed from each value so it cannot split into two fields. Every
                ' value, the last included, is followed by a comma: values C1 and 'Doe, J'
                ' followed by a final column become 'C1,Doe J,'.
                For lnnewrowClmnt As Integer = 0 To grVwVerifyClient.Columns.Count - 2
                    lcString = lcString & grVwVerifyClient.GetRowCellValue(lnnewrow, grVwVerifyClient.Columns(lnnewrowClmnt).FieldName).ToString.Trim.Replace(",", "") & ","
                Next
                lswriter.WriteLine(lcString)
                lcString = ""
            End If

        Next

        ' A line of four commas follows the data rows as the last line of the file.
        lswriter.WriteLine(",,,,")
        lswriter.Close()
        ' Only Yes goes on to the transfer; Cancel falls into an empty branch and No matches
        ' neither branch, so both leave the grid and its marks as they are.
        lcresult = XtraMessageBox.Show("Do You Want To Update", "ZENSATRO - " & Me.Text, MessageBoxButtons.YesNoCancel)

        If lcresult = vbYes Then
            Dim LoPrm As ArrayList
            Try
                ' A failed transfer leaves the sub without any message from this code and without
                ' calling the procedure.
                If Ftptransfer(gcLocalOutPutFolder, "\" & lcFilename) = False Then
                    Exit Sub
                Else
                    LoPrm = New ArrayList
                    With LoPrm
                        ' Each entry packs a parameter name and its value with ¥ separators for
                        ' LD_ExecProcedure; oresult carries no value. The procedure receives the
                        ' action code, the user, the file name and gcOutputfolder, not the local
                        ' folder the file was written to.
                        .Add("oresult¥O¥C¥")
                        .Add("icuact¥I¥C¥" & mCucat)
                        .Add("icverifier¥I¥C¥" & gcUserId)
                        .Add("icfilename¥I¥C¥" & lcFilename)
                        .Add("icfiledir¥I¥C¥" & gcOutputfolder)
                    End With

                    lresponse = LD_ExecProcedure("ZENSATRO.SP_CLIENTVERIFY", LoPrm, gcUserId, gcUserPass, gcDataString(0), 1)
                    ' The first two characters of the response are a status code and the rest is
                    ' the message. Only '99' refreshes the grid through cmdRefresh_Click; any
                    ' other code shows the message and keeps the current marks. A response shorter
                    ' than two characters makes Substring throw, and the Catch passes that
                    ' exception to CatchOperations.
                    If lresponse.Substring(0, 2) <> "99" Then
                        XtraMessageBox.Show(lresponse.Substring(2), "ZENSATRO - " & Text, MessageBoxButtons.OK)
                        Exit Sub
                    Else
                        XtraMessageBox.Show(lresponse.Substring(2), "ZENSATRO - " & Text, MessageBoxButtons.OK)
                        cmdRefresh_Click(sender, e)
                    End If


                End If
            Catch ex As Exception


                CatchOperations(ex, Me)
            End Try
        ElseIf lcresult = vbCancel Then


        End If

    End Sub


    ''' <summary>
    ''' Sets every row to one state and recomputes mncount from zero. When the box reads checked at
    ''' the time of the click, all marks are cleared and the count stays 0. Otherwise every row gets
    ''' NVERIFY 1, status V and no reject, and the count equals the number of rows. Row handles 0 to
    ''' moClientVerify.Rows.Count - 1 are taken as the grid rows.
    ''' </summary>
    Private Sub nchkVerifyAllRecords_Click(sender As System.Object, e As System.EventArgs) Handles nchkVerifyAllRecords.Click
        If grVwVerifyClient.RowCount = 0 Then
            XtraMessageBox.Show("No Details Found", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
            ' With an empty grid the box is unticked again, so it cannot appear selected when
            ' there is nothing to verify.
            nchkVerifyAllRecords.Checked = False
        Else
            mncount = 0
            With grVwVerifyClient
                If nchkVerifyAllRecords.Checked = True Then
                    For lnnewrow As Long = 0 To moClientVerify.Rows.Count - 1
                        .SetRowCellValue(lnnewrow, "NVERIFY", 0)
                        .SetRowCellValue(lnnewrow, "CSTATUS", "")
                        .SetRowCellValue(lnnewrow, "NREJECT", 0)
                    Next
                Else
                    For lnnewrow As Long = 0 To moClientVerify.Rows.Count - 1
                        .SetRowCellValue(lnnewrow, "NVERIFY", 1)
                        .SetRowCellValue(lnnewrow, "CSTATUS", "V")
                        .SetRowCellValue(lnnewrow, "NREJECT", 0)
                        mncount = mncount + 1
                    Next
                End If
            End With
        End If
        lblRecordsVerified.Text = mncount
        ' AcceptChanges commits the cell edits in moClientVerify as the table's current values
        ' before the grid is redrawn.
        moClientVerify.AcceptChanges()
        grVwVerifyClient.RefreshData()
    End Sub


    Private Sub cmdExit_Click(sender As System.Object, e As System.EventArgs) Handles cmdExit.Click
        ' On Yes, the menu entries and the quick launch Verify button are enabled again, the
        ' module references are released and the exit is logged before the form closes. On No the
        ' form stays open and unchanged.
        If XtraMessageBox.Show("Do You Want To Exit", "ZENSATRO - " & Me.Text, MessageBoxButtons.YesNo) = vbYes Then
            IsExiting = True
            With frmMenu
                .mnucompparameter.Enabled = True
                .mnCompany.Enabled = True
                .mnumandatory.Enabled = True
                .mnuResetDisplay.Enabled = True
                .VerifyInfi.Enabled = True
                .clverifyforretransm.Enabled = True
            End With
            frmQuickLaunch.BtnVerify.Enabled = True
            moLDBackOffice = Nothing
            moCDSL = Nothing
            moNSDL = Nothing
            moLdcommFunc = Nothing
            ActionAudit.Instance.RegisterAction(ActionAudit.UserAction.Exit, frmMenu.VerifyInfi)
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' The selected item's position plus one acts as a set of bits: 1 enables the back-office tab,
    ''' 2 the CDSL tab and 4 the NSDL tab. For example, the fifth item gives 5 = 1 + 4, which
    ''' enables back office and NSDL and disables CDSL. With no item selected ItemIndex is -1, the
    ''' value is 0, and the tab states are left as they were.
    ''' </summary>
    Private Sub Lock_TabPage()
        Dim lnAccIndex As Integer = leAcctType.ItemIndex + 1
        If lnAccIndex = 1 Then
            tabLdBackOffice.PageEnabled = True
            tabCDSL.PageEnabled = False
            tabNSDL.PageEnabled = False
        ElseIf lnAccIndex = 2 Then
            tabLdBackOffice.PageEnabled = False
            tabCDSL.PageEnabled = True
            tabNSDL.PageEnabled = False
        ElseIf lnAccIndex = 3 Then
            tabLdBackOffice.PageEnabled = True
            tabCDSL.PageEnabled = True
            tabNSDL.PageEnabled = False
        ElseIf lnAccIndex = 4 Then
            tabLdBackOffice.PageEnabled = False
            tabCDSL.PageEnabled = False
            tabNSDL.PageEnabled = True
        ElseIf lnAccIndex = 5 Then
            tabLdBackOffice.PageEnabled = True
            tabCDSL.PageEnabled = False
            tabNSDL.PageEnabled = True
        ElseIf lnAccIndex = 6 Then
            tabLdBackOffice.PageEnabled = False
            tabCDSL.PageEnabled = True
            tabNSDL.PageEnabled = True
        ElseIf lnAccIndex = 7 Then
            tabLdBackOffice.PageEnabled = True
            tabCDSL.PageEnabled = True
            tabNSDL.PageEnabled = True

        End If

    End Sub

    ''' <summary>
    ''' Keeps mncount equal to the number of rows marked verified. The counter changes only when the
    ''' row's NVERIFY value actually flips, so an event on a row that is already in the target state
    ''' does not count twice.
    ''' </summary>
    Private Sub RepReject_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles RepReject.CheckedChanged
        If grVwVerifyClient.FocusedRowHandle >= 0 Then
            Dim lcclientcode As String = grVwVerifyClient.GetRowCellValue(grVwVerifyClient.FocusedRowHandle, "CCLIENTCODE").ToString()
            ' The row is found again by searching column 0 from row 0 for the focused row's client
            ' code, so the first row holding that value in column 0 is the one updated.
            Dim lnrowhdlnumber As Integer = grVwVerifyClient.LocateByValue(0, grVwVerifyClient.Columns(0), lcclientcode)

            With grVwVerifyClient
                If lnrowhdlnumber >= 0 Then

                    ' Clearing the reject box puts the row back to verified with status V; ticking
                    ' it marks the row rejected and clears the verified flag and the status.
                    If CType(sender, CheckEdit).Checked = False Then

                        If .GetRowCellValue(lnrowhdlnumber, "NVERIFY") <> 1 Then mncount = mncount + 1
                        .SetRowCellValue(lnrowhdlnumber, "NVERIFY", 1)
                        .SetRowCellValue(lnrowhdlnumber, "CSTATUS", "V")
                        .SetRowCellValue(lnrowhdlnumber, "NREJECT", 0)

                    Else
                        If .GetRowCellValue(lnrowhdlnumber, "NVERIFY") = 1 Then mncount = mncount - 1
                        .SetRowCellValue(lnrowhdlnumber, "NVERIFY", 0)
                        .SetRowCellValue(lnrowhdlnumber, "CSTATUS", "")
                        .SetRowCellValue(lnrowhdlnumber, "NREJECT", 1)

                    End If

                End If
            End With
            lblRecordsVerified.Text = mncount
        End If

    End Sub

    ''' <summary>
    ''' Does nothing unless the answer is Yes. It unbinds all four grids, clears mCucat and sets
    ''' both record-count labels to 0. Refresh, Save and Excel are disabled until
    ''' leAcctType_Validating enables Refresh again.
    ''' </summary>
    Private Sub Clearform()
        If XtraMessageBox.Show("Clear Form Details", "ZENSATRO - " & Me.Text, MessageBoxButtons.YesNo) = vbYes Then
            Me.nchkVerifyAllRecords.Enabled = True
            GrConLDBackOffice.DataSource = Nothing
            GrConLDCDSL.DataSource = Nothing
            GrConLDNSDL.DataSource = Nothing
            Me.grConVerifyClient.DataSource = Nothing
            Me.mCucat = ""
            leAcctType.Enabled = True
            leAcctType.Focus()
            Me.cmdRefresh.Enabled = False
            Me.cmdSave.Enabled = False
            Me.cmdExcel.Enabled = False
            cmdExit.Enabled = True
            lblRecordsVerified.Text = 0
            lblTotalRecordstoVerify.Text = 0
        End If

    End Sub

    ''' <summary>
    ''' When EditValue is Nothing, the buttons are left as they are. Otherwise Refresh is enabled
    ''' and focused, and when gcVerifyoption is set the record type choice is enabled too. A
    ''' gcVerifyoption of Nothing compares equal to an empty string in Visual Basic, so it takes the
    ''' second branch.
    ''' </summary>
    Private Sub leAcctType_Validating(sender As System.Object, e As System.ComponentModel.CancelEventArgs) Handles leAcctType.Validating
        If leAcctType.EditValue Is Nothing Then
            Exit Sub
        Else
            If gcVerifyoption <> "" Then
                Me.cmdRefresh.Enabled = True
                Me.rdgrprecordtype.Enabled = True
                Me.cmdRefresh.Focus()
            Else
                Me.cmdRefresh.Enabled = True
                Me.cmdRefresh.Focus()
            End If
        End If

    End Sub

    Private Sub grVwVerifyClient_DoubleClick(sender As System.Object, e As System.EventArgs) Handles grVwVerifyClient.DoubleClick
        If grVwVerifyClient.FocusedRowHandle < 0 Then
            Exit Sub
        End If
        ' Rows with an empty client code are ignored.
        If grVwVerifyClient.GetRowCellValue(grVwVerifyClient.FocusedRowHandle, "CCLIENTCODE").ToString.Trim <> "" Then
            ' For the modified-client option, the audit query dialog is filled with the row's code
            ' and name and the form's date range, then shown modally. For any other option,
            ' pCalledFromClientverify, pcClientCode and the other shared values are assigned
            ' before FrmClientMaster_New is shown without waiting.
            If gcVerifyoption = "Modified Client Verify" Then
                Dim lcclientcode As String
                Dim lcclientname As String

                Dim lnrowhdlnumber As Integer = grVwVerifyClient.FocusedRowHandle
                If lnrowhdlnumber < 0 Then Exit Sub

                lcclientcode = ""
                lcclientname = ""
                lcclientcode = grVwVerifyClient.GetRowCellValue(grVwVerifyClient.FocusedRowHandle, "CCLIENTCODE").ToString.Trim
                lcclientname = grVwVerifyClient.GetRowCellValue(lnrowhdlnumber, "CCLIENTNAME").ToString.Trim
                frmauditqueryclient.ctxtClientCode.Text = lcclientcode
                frmauditqueryclient.ctxtClientName.Text = lcclientname
                frmauditqueryclient.lcfromdate = ddpfromdt.Text
                frmauditqueryclient.lctodate = ddptodt.Text
                frmauditqueryclient.ShowDialog(Me)

            Else
                pCalledFromClientverify = True
                gcClmastOption = ""
                pcAccounttype = leAcctType.Text
                Pcommonclientnumber = grVwVerifyClient.GetRowCellValue(grVwVerifyClient.FocusedRowHandle, "NCOMMONCLIENTNUMBER")
                pcClientCode = grVwVerifyClient.GetRowCellValue(grVwVerifyClient.FocusedRowHandle, "CCLIENTCODE")
                pnAccounttype = leAcctType.EditValue
                FrmClientMaster_New.Show()
            End If
        Else

            Exit Sub

        End If

    End Sub

    ''' <summary>
    ''' Shows a client's stored signature in the picture box chosen by lcOption. Each branch first
    ''' clears the box's bindings, because adding a second Binding on EditValue to a control that
    ''' already has one throws. It then queries the signature table joined to TBLCLMAST for rows
    ''' whose scanned or imported flag is 'Y'. When rows are found, the box binds to PSCANNEDIMAGE
    ''' of the table's current row, the first one; with no rows the image is cleared. If
    ''' LD_DataTable returns Nothing, the bindings stay cleared and the image is not reset.
    ''' </summary>
    Private Sub ShowscannedBosign(ByRef lcclientcode As String, ByVal lnclnumber As Integer, ByRef lcOption As String, Optional ByVal lcholder As String = "1", Optional ByRef lcpoaidnsdl As String = "", Optional ByVal lnNsignatureNumber As Integer = 1, Optional ByVal lCsignatoryidnsdl As String = "0000000")
        Dim lcerror As String = ""
        Dim lcCommand As String = ""

        If lcOption = "BoLDSignature" Then
            Me.picldsignature.DataBindings.Clear()
            lcCommand = ""
            lcCommand = lcCommand & "SELECT TBLldCLSIGNATURE.NCOMMONCLIENTNUMBER, TBLldCLSIGNATURE.PSCANNEDIMAGE, TBLldCLSIGNATURE.CSIGNATUREIMPORTED, TBLCLMAST.CldSIGNSCANNED "
            lcCommand = lcCommand & "FROM TBLldCLSIGNATURE, TBLCLMAST "
            ' lnclnumber is an Integer, so it is inserted into the SQL without quotes.
            lcCommand = lcCommand & "WHERE TBLldCLSIGNATURE.NCOMMONCLIENTNUMBER = " & lnclnumber & " "
            lcCommand = lcCommand & "AND TBLldCLSIGNATURE.NCOMMONCLIENTNUMBER = TBLCLMAST.NCOMMONCLIENTNUMBER "
            lcCommand = lcCommand & "AND (TBLCLMAST.CldSIGNSCANNED = 'Y' OR TBLldCLSIGNATURE.CSIGNATUREIMPORTED = 'Y') "
            Dim mds As DataTable = LD_DataTable(lcCommand, gcUserId, gcUserPass, gcDataString(0), lcerror)
            If Not mds Is Nothing Then
                If mds.Rows.Count > 0 Then
                    picldsignature.DataBindings.Add(New Binding("EditValue", mds, "PSCANNEDIMAGE"))
                Else
                    picldsignature.Image = Nothing
                End If
            End If
            mds = Nothing
        ElseIf lcOption = "BoCdslSignature" Then
            ' The CDSL and NSDL images load only when gcCdslconnection or gcNsdlconnection is 'Y';
            ' otherwise the box keeps whatever it showed before.
            If gcCdslconnection = "Y" Then
                Me.picBocdslSignature.DataBindings.Clear()
                lcCommand = ""
                lcCommand = lcCommand & "SELECT TBLCDSLCLSIGNATURE.NCOMMONCLIENTNUMBER, TBLCDSLCLSIGNATURE.PSCANNEDIMAGE, TBLCDSLCLSIGNATURE.CSIGNATUREIMPORTED, TBLCLMAST.CCDSLSIGNSCANNED "
                lcCommand = lcCommand & "FROM TBLCDSLCLSIGNATURE, TBLCLMAST "
                lcCommand = lcCommand & "WHERE TBLCDSLCLSIGNATURE.NCOMMONCLIENTNUMBER = " & lnclnumber & " "
                lcCommand = lcCommand & "AND TBLCDSLCLSIGNATURE.NCOMMONCLIENTNUMBER = TBLCLMAST.NCOMMONCLIENTNUMBER "
                lcCommand = lcCommand & "AND (TBLCLMAST.CCDSLSIGNSCANNED = 'Y' OR TBLCDSLCLSIGNATURE.CSIGNATUREIMPORTED = 'Y') "
                Dim mds As DataTable = LD_DataTable(lcCommand, gcUserId, gcUserPass, gcDataString(0), lcerror)
                If Not mds Is Nothing Then
                    If mds.Rows.Count > 0 Then

                        picBocdslSignature.DataBindings.Add(New Binding("EditValue", mds, "PSCANNEDIMAGE"))

                    Else
                        picBocdslSignature.Image = Nothing
                    End If
                End If
            End If
        ElseIf lcOption = "BoNsdlSignature" Then
            If gcNsdlconnection = "Y" Then
                Me.picBonsdlSignature.DataBindings.Clear()
                lcCommand = ""
                lcCommand = lcCommand & "SELECT TBLNSDLCLSIGNATURE.PSCANNEDIMAGE," &
                                             "TBLNSDLCLSIGNATURE.CSIGNIMPORTED," &
                                             "TBLCLMAST.CNSDLSIGNSCANNED " &
                                        "FROM TBLNSDLCLSIGNATURE, TBLCLMAST " &
                                        "WHERE TBLNSDLCLSIGNATURE.NCOMMONCLIENTNUMBER = " & lnclnumber & " " &
                                        "AND TBLNSDLCLSIGNATURE.NCOMMONCLIENTNUMBER = TBLCLMAST.NCOMMONCLIENTNUMBER " &
                                        "AND (TBLCLMAST.CNSDLSIGNSCANNED = 'Y' OR TBLNSDLCLSIGNATURE.CSIGNIMPORTED = 'Y') "
                Dim mds As DataTable = LD_DataTable(lcCommand, gcUserId, gcUserPass, gcDataString(0), lcerror)
                If Not mds Is Nothing Then
                    If mds.Rows.Count > 0 Then

                        picBonsdlSignature.DataBindings.Add(New Binding("EditValue", mds, "PSCANNEDIMAGE"))

                    Else
                        picBonsdlSignature.Image = Nothing
                    End If
                End If
            End If
        ElseIf lcOption = "BoCdslpoaSignature" Then
            ' The POA image is keyed by mnCommonClientnumber rather than the lnclnumber argument.
            ' The subquery picks one master POA id for that client that has a signature numbered
            ' 1, using rownum=1 so the = comparison gets at most one value. The outer query then
            ' selects the signature numbered lnNsignatureNumber under that id.
            Me.picCDSLPOASignature.DataBindings.Clear()
            lcCommand = lcCommand & ""
            lcCommand = lcCommand & "SELECT cpoainternalrefid, pscannedimage,cSignscanned "
            lcCommand = lcCommand & "From tblcdslpoamultiplesigns "
            lcCommand = lcCommand & "where  nsignaturenumber=" & lnNsignatureNumber & " "
            lcCommand = lcCommand & "and cMasterPoaid=(select distinct tblcdslbopoaholder.cmasterpoaid "
            lcCommand = lcCommand & "From tblcdslpoamultiplesigns, tblcdslbopoaholder "
            lcCommand = lcCommand & "Where tblcdslbopoaholder.cmasterpoaid=tblcdslpoamultiplesigns.cmasterpoaid "
            lcCommand = lcCommand & "and nsignaturenumber=1 "
            lcCommand = lcCommand & " and tblcdslbopoaholder.NCOMMONCLIENTNUMBER = " & mnCommonClientnumber & ""
            lcCommand = lcCommand & "and rownum=1)"
            Dim mdPoa As DataTable = LD_DataTable(lcCommand, gcUserId, gcUserPass, gcDataString(0), lcerror)
            If Not mdPoa Is Nothing Then
                If mdPoa.Rows.Count > 0 Then

                    picCDSLPOASignature.DataBindings.Add(New Binding("EditValue", mdPoa, "PSCANNEDIMAGE"))

                Else
                    picCDSLPOASignature.Image = Nothing
                End If
            End If
        ElseIf lcOption = "PoaNsdlSignature" Then

        End If
    End Sub

    Private Sub picBonsdlSignature_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picBonsdlSignature.DoubleClick

    End Sub
    Private Sub picBocdslSignature_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picBocdslSignature.DoubleClick

    End Sub
    Private Sub picCDSLPOASignature_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles picCDSLPOASignature.DoubleClick

    End Sub

End Class
