' Lists clients in a grid so the user can tick rows to unverify, then sends the ticked rows to the
' database side. Ticking, either per row or through the select-all box, sets the NUNVERIFY and
' NSTATUS cells together and keeps the running count mncount, which the label shows. Save writes
' the rows whose NUNVERIFY is 1 to a CSV file and transfers it with FtpTransfer. It then calls
' ZENSATRO.SP_CLIENTUNVERIFY with the action code mCucat, the file name and folder, and a flag
' taken from the form purpose; a "99" result refreshes the grid. Clicking a row loads the client's
' scanned signature images for the chosen account type, and Lock_TabPage enables the detail tabs
' for that type.
Option Compare Text
Imports System.ComponentModel
Imports System.IO
Imports System.IO.Directory
Imports System.Data
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Grid
Partial Public Class frmClientUnverify
    Inherits DevExpress.XtraEditors.XtraForm

#Region "declaration"
    ''' <summary>
    ''' Compared with Form_Purpose when saving: VerifyToUnverify sends "N" as icfromupdate, and any
    ''' other purpose sends "Y".
    ''' </summary>
    Public Enum FormPurpose
        VerifyToUnverify
        UpdateToUnverify
    End Enum
#End Region
#Region "General Functions"
    ''' <summary>
    ''' Removes commas so a value cannot split into extra CSV columns, e.g. " 1,234 " becomes
    ''' "1234"; a DBNull cell becomes an empty field.
    ''' </summary>
    Private Function ReplaceCommaAndTrim(ByVal lcValue As Object) As String
        Return lcValue.ToString.Trim.Replace(",", "")
    End Function
#End Region
#Region "Save Function"
    Private Sub cmdSave_Click(sender As Object, e As EventArgs) Handles cmdSave.Click
        Dim lcBatchfilename As String = ""
        Dim lcFilename As String
        Dim lcFilearchivename As String = ""
        Dim lcStr As String

        ' An empty grid stops here, before any file is written.
        If grVwUnVerifyClient.RowCount = 0 Then
            XtraMessageBox.Show("No Details Found", "ZENSATRO - " + Text, MessageBoxButtons.OK)
            Exit Sub
        End If

        Dim lnflag As Integer = 0

        ' Any one row with NSTATUS = 1 is enough to continue, so the scan stops at the first
        ' match.
        For lnRowcount = 0 To grVwUnVerifyClient.RowCount - 1 Step 1
            If grVwUnVerifyClient.GetRowCellValue(lnRowcount, "NSTATUS") = 1 Then
                lnflag = 1
                Exit For
            End If

        Next
        If lnflag = 0 Then
            ' UnChecked All Records in Gridcontrol
            XtraMessageBox.Show("No Record is selected", "ZENSATRO - " + Text, MessageBoxButtons.OK)
            Exit Sub
        End If
        ' The file name is fixed, so each save overwrites the previous local file (the
        ' StreamWriter below opens with append False).
        lcFilename = "clientunverify.csv"
        ' The action code "U" is passed to the procedure as iuact; Clearform resets it to "".
        mCucat = "U"
        ' Get a Confirmation Before Process
        lcStr = CStr(XtraMessageBox.Show("Do You Want To Update", "ZENSATRO - " + Text, MessageBoxButtons.YesNoCancel))

        ' Only a Yes answer does any work; No and Cancel both leave the form unchanged.
        If lcStr = MsgBoxResult.Yes Then ' IF User Press Yes
            ' The audit entry is registered before the file is written, so it is recorded even if
            ' the transfer or the procedure later fails.
            ActionAudit.Instance.RegisterAction(ActionAudit.UserAction.UnVerify, frmMenu.MnuClientUnverify)
            ' Main File
            Dim t As New StreamWriter(gcLocalOutPutFolder + "\" + lcFilename, False, System.Text.Encoding.Default)
            ' The grid must be bound to a DataView, or this cast throws.
            Dim viewData As DataView = DirectCast(grVwUnVerifyClient.DataSource, DataView)
            Dim chkRows = From row In viewData
            ' The selection test here is NUNVERIFY, not the NSTATUS used above. Equals(1D) matches
            ' only a boxed Decimal 1, so the column must hold Decimal values; an Integer 1 would
            ' not match.
            Dim fltrdRows = From row In chkRows
                            Where row.Item("NUNVERIFY").Equals(1D)
            Dim selectedData = From row In fltrdRows

            Dim lcOutStr As New System.Text.StringBuilder

            For Each item In selectedData

                ' The first five columns are taken by position, each followed by a comma, e.g.
                ' "A001,1234,Name,X,Y,".
                lcOutStr.AppendLine(ReplaceCommaAndTrim(item.item(0)) + "," + ReplaceCommaAndTrim(item.item(1)) + "," + ReplaceCommaAndTrim(item.item(2)) + "," + ReplaceCommaAndTrim(item.item(3)) + "," + ReplaceCommaAndTrim(item.item(4)) + ",")
            Next
            t.Write(lcOutStr.ToString())
            ' After the data rows, a final line of four commas ends the file.
            t.WriteLine(",,,,")
            t.Close()

            ' Ftp File To Common Path
            If Not FtpTransfer(gcLocalOutPutFolder, "\" + lcFilename) Then
                ' If the transfer fails, the procedure is not called and the local file stays as
                ' written.
                Exit Sub
            End If

            Try

                Dim lcParaApr1 As New ArrayList
                With lcParaApr1
                    ' Each entry joins its fields with ¥ and puts the value last; oresult carries
                    ' no value and is the entry that returns the result.
                    .Add("oresult¥O¥C¥")
                    .Add("iuact¥I¥C¥" & mCucat)
                    .Add("icfilename¥I¥C¥" & lcFilename)
                    .Add("icfiledir¥I¥C¥" & gcOutputfolder)
                    .Add("icfromupdate¥I¥C¥" & IIf(Form_Purpose.Equals(FormPurpose.VerifyToUnverify), "N", "Y"))
                    ' above condition chk is the form purpose is unverify this function no is pass else if u select update to unverify this function Y is pass

                End With
                ' The returned string starts with a two-character status code and the rest is a
                ' message for the user.
                lcBatchfilename = LD_ExecProcedure("ZENSATRO.SP_CLIENTUNVERIFY", lcParaApr1, gcUserId, gcUserPass, gcDataString(0), 1)

                ' "99" is the only success code: any other code shows its message and stops, while
                ' success shows the message and reloads the grid through cmdRefresh_Click.
                If lcBatchfilename.Substring(0, 2) <> "99" Then
                    XtraMessageBox.Show(lcBatchfilename.Substring(2), "ZENSATRO - " + Text, MessageBoxButtons.OK)
                    Exit Sub
                Else
                    XtraMessageBox.Show(lcBatchfilename.Substring(2), "ZENSATRO - " + Text, MessageBoxButtons.OK)
                    cmdRefresh_Click(sender, e)

                End If

            Catch ex As Exception

                ' Only the procedure call and the result handling are inside this Try; file
                ' writing and the transfer above are not covered by it.
                CatchOperations(ex, Me)

            End Try
        ElseIf lcStr = MsgBoxResult.Cancel Then ' If User Press Cancel
        End If
    End Sub
#End Region
#Region "chkClientverifyAllRecords"
    ''' <summary>
    ''' When the box reads Checked at the click, every row is cleared to 0 and the count stays 0;
    ''' otherwise every row is set to 1 and counted. Row handles 0 to n-1 are taken to match the
    ''' rows of moClientVerify.
    ''' </summary>
    Private Sub chkUnVerifyAllRecords_Click(sender As Object, e As EventArgs) Handles chkUnVerifyAllRecords.Click
        If grVwUnVerifyClient.RowCount = 0 Then
            XtraMessageBox.Show("No Details Found", "ZENSATRO - " + Text, MessageBoxButtons.OK)
            chkUnVerifyAllRecords.Checked = False
        Else
            Dim lnCount As Long
            ' The count restarts from zero, so ticking all of 5 rows shows exactly 5, whatever the
            ' individual ticks were before.
            mncount = 0
            If chkUnVerifyAllRecords.Checked = True Then

                For lnCount = 0 To moClientVerify.Rows.Count - 1

                    grVwUnVerifyClient.SetRowCellValue(lnCount, "NUNVERIFY", 0)
                    grVwUnVerifyClient.SetRowCellValue(lnCount, "NSTATUS", 0)
                Next

            Else
                ' checked All Records in Gridcontrol
                For lnCount = 0 To moClientVerify.Rows.Count - 1

                    grVwUnVerifyClient.SetRowCellValue(lnCount, "NUNVERIFY", 1)
                    grVwUnVerifyClient.SetRowCellValue(lnCount, "NSTATUS", 1)
                    mncount += 1

                Next
            End If
        End If

        lblRecordsUnVerified.Text = "Records UnVerified   " + CStr(mncount)
        ' Commits the cell edits so the rows are no longer marked as modified.
        moClientVerify.AcceptChanges()
        grVwUnVerifyClient.RefreshData()

    End Sub
#End Region
#Region "Exit and Clear form"
    ''' <summary>
    ''' Only after a Yes does the form re-enable the main menu items and the quick-launch button,
    ''' record the exit and release its module objects before closing.
    ''' </summary>
    Private Sub cmdExit_Click(sender As Object, e As EventArgs) Handles cmdExit.Click
        If XtraMessageBox.Show("Do You Want To Exit", "ZENSATRO - " + Text, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
            mbFormClose = True
            With frmMenu
                .mnucompparameter.Enabled = True
                .mnCompany.Enabled = True
                .mnumandatory.Enabled = True
                .mnuResetDisplay.Enabled = True
                .mnuClientUnverify.Enabled = True
                .mnuClientUnverifyRetransmit.Enabled = True
            End With
            frmQuickLaunch.BtnUnverify.Enabled = True

            ActionAudit.Instance.RegisterAction(ActionAudit.UserAction.[Exit], frmMenu.mnuClientUnverify)
            moLDBackOffice = Nothing
            moCDSL = Nothing
            moNSDL = Nothing
            moLdcommFunc = Nothing
            Me.Close()

        End If
    End Sub
    ''' <summary>
    ''' Unbinds every grid and disables Refresh, Save and Excel, so an account type must be chosen
    ''' again; leaving leAcctType then re-enables Refresh.
    ''' </summary>
    Private Sub Clearform()
        If XtraMessageBox.Show("Clear Form Details", "ZENSATRO - " + Text, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then

            chkUnVerifyAllRecords.Enabled = True
            chkUnVerifyAllRecords.CheckState = CheckState.Unchecked
            GrConLdBackOffice.DataSource = Nothing
            GrConLdCDSL.DataSource = Nothing
            GrConLdNSDL.DataSource = Nothing
            grConUnVerifyClient.DataSource = Nothing
            mCucat = ""
            leAcctType.Enabled = True
            leAcctType.Focus()
            cmdRefresh.Enabled = False
            cmdSave.Enabled = False
            cmdExcel.Enabled = False
            cmdExit.Enabled = True
            ' The number 0 is converted implicitly to the text "0".
            lblRecordsUnVerified.Text = 0
            lblRecordsUnVerified.Text = 0

        End If
    End Sub
#End Region
#Region "leAcctTYpe_Validate"
    ''' <summary>
    ''' Any departure from the account-type box enables Refresh; the value is not checked and
    ''' validation is never cancelled.
    ''' </summary>
    Private Sub leAcctType_Validating(sender As Object, e As CancelEventArgs) Handles leAcctType.Validating
        cmdRefresh.Enabled = True
        cmdRefresh.Focus()
    End Sub

#End Region
#Region "BoSign,PoaSign"
    ''' <summary>
    ''' lcOption picks the image to load: CDSL holder, NSDL holder or CDSL POA. Each image is bound
    ''' to the PSCANNEDIMAGE column of the first returned row.
    ''' </summary>
    Private Sub ShowscannedBosign(ByRef lcclientcode As String, ByVal lnclnumber As Integer, _
                                  ByRef lcOption As String, Optional ByVal lcholder As String = "1", Optional ByRef lcpoaidnsdl As String = "", _
                                  Optional lnNsignatureNumber As Integer = 1, Optional lCsignatoryidnsdl As String = "0000000")
        Dim lcerror As String = ""
        Dim lctext As String = ""
        ' The CDSL binding and the NSDL image are reset on every call, whatever the option.
        picCDSLBoSignature.DataBindings.Clear()
        picNSDLBoSignature.Image = Nothing
        ' An NSDL-only call leaves the POA image in place.
        If lcOption <> "BoNsdlSignature" Then pctPOASignature.Image = Nothing
        Select Case lcOption
            Case "BoCdslSignature"
                If gcCdslconnection = "Y" Then
                    ''Cdsl Bo's Signature Image Load
                    lctext = ""
                    lctext = lctext + "SELECT TBLCDSLCLSIGNATURE.NCOMMONCLIENTNUMBER, TBLCDSLCLSIGNATURE.PSCANNEDIMAGE, TBLCDSLCLSIGNATURE.CSIGNATUREIMPORTED, TBLCLMAST.CCDSLSIGNSCANNED "
                    lctext = lctext + "FROM TBLCDSLCLSIGNATURE, TBLCLMAST "
                    ' The client number is an Integer, so only digits enter the SQL text.
                    lctext = lctext + "WHERE TBLCDSLCLSIGNATURE.NCOMMONCLIENTNUMBER = " & lnclnumber & " "
                    lctext = lctext + "AND TBLCDSLCLSIGNATURE.NCOMMONCLIENTNUMBER = TBLCLMAST.NCOMMONCLIENTNUMBER "
                    ' A row is returned only when the master's scanned flag or the signature's
                    ' imported flag is 'Y'.
                    lctext = lctext + "AND (TBLCLMAST.CCDSLSIGNSCANNED = 'Y' OR TBLCDSLCLSIGNATURE.CSIGNATUREIMPORTED = 'Y') "
                    Dim MoBoSign As DataTable = LD_DataTable(lctext, gcUserId, gcUserPass, gcDataString(0), lcerror)
                    If MoBoSign IsNot Nothing Then

                        If MoBoSign.Rows.Count > 0 Then
                            picCDSLBoSignature.DataBindings.Add(New Binding("EditValue", MoBoSign, "PSCANNEDIMAGE"))

                        Else
                            picCDSLBoSignature.Image = Nothing

                        End If

                    End If

                End If


            Case "BoNsdlSignature"
                If gcNsdlconnection = "Y" Then
                    ''Nsdl Bo's Signature Image Load
                    picNSDLBoSignature.DataBindings.Clear()

                    lctext = ""
                    lctext = lctext + "SELECT TBLNSDLCLSIGNATURE.PSCANNEDIMAGE,TBLNSDLCLSIGNATURE.CSIGNIMPORTED,TBLCLMAST.CNSDLSIGNSCANNED "
                    lctext = lctext + "FROM TBLNSDLCLSIGNATURE, TBLCLMAST "
                    lctext = lctext + "WHERE TBLNSDLCLSIGNATURE.NCOMMONCLIENTNUMBER = " & lnclnumber & " "
                    lctext = lctext + "AND TBLNSDLCLSIGNATURE.NCOMMONCLIENTNUMBER = TBLCLMAST.NCOMMONCLIENTNUMBER "
                    lctext = lctext + "AND (TBLCLMAST.CNSDLSIGNSCANNED = 'Y' OR TBLNSDLCLSIGNATURE.CSIGNIMPORTED = 'Y') "
                    Dim lcSign As DataTable = LD_DataTable(lctext, gcUserId, gcUserPass, gcDataString(0), lcerror)

                    If lcSign IsNot Nothing Then
                        If lcSign.Rows.Count > 0 Then
                            picNSDLBoSignature.DataBindings.Add(New Binding("EditValue", lcSign, "PSCANNEDIMAGE"))
                        Else
                            picNSDLBoSignature.Image = Nothing

                        End If

                    End If

                End If

            ' The inner query finds the client's master POA id through tblcdslbopoaholder, using
            ' the form field mnCommonClientnumber rather than lnclnumber, and rownum=1 keeps one
            ' id. The outer query then takes signature number lnNsignatureNumber, which defaults
            ' to 1.
            Case "BoCdslpoaSignature"
                pctPOASignature.DataBindings.Clear()

                lctext += ""
                lctext = lctext + "SELECT cpoainternalrefid, pscannedimage,cSignscanned "
                lctext = lctext + "From tblcdslpoamultiplesigns "
                lctext = lctext + "where  nsignaturenumber=" & lnNsignatureNumber & " "
                lctext = lctext + "and cMasterPoaid=(select distinct tblcdslbopoaholder.cmasterpoaid "
                lctext = lctext + "From tblcdslpoamultiplesigns, tblcdslbopoaholder "
                lctext = lctext + "Where tblcdslbopoaholder.cmasterpoaid=tblcdslpoamultiplesigns.cmasterpoaid "
                lctext = lctext + "and nsignaturenumber=1 "
                lctext = lctext + " and tblcdslbopoaholder.NCOMMONCLIENTNUMBER = " & mnCommonClientnumber & ""
                lctext = lctext + "and rownum=1)"
                Dim lcPoaImage As DataTable = LD_DataTable(lctext, gcUserId, gcUserPass, gcDataString(0), lcerror)
                If lcPoaImage IsNot Nothing Then

                    If lcPoaImage.Rows.Count > 0 Then
                        pctPOASignature.DataBindings.Add(New Binding("EditValue", lcPoaImage, "PSCANNEDIMAGE"))
                    Else
                        pctPOASignature.Image = Nothing

                    End If
                End If
            ' This option matches but loads nothing.
            Case "PoaNsdlSignature"
        End Select
    End Sub

#End Region
#Region "grid"
    ''' <summary>
    ''' Uses the focused row, not e.RowHandle, for the client code and number. Account type 1, or
    ''' any value outside 2 to 7, loads no image.
    ''' </summary>
    Private Sub grVwUnVerifyClient_RowCellClick(sender As Object, e As RowCellClickEventArgs) Handles grVwUnVerifyClient.RowCellClick
        Dim lcclientcode As String = grVwUnVerifyClient.GetRowCellValue(grVwUnVerifyClient.FocusedRowHandle, "CCLIENTCODE")
        Dim Ncommonclientnumber As Integer = grVwUnVerifyClient.GetRowCellValue(grVwUnVerifyClient.FocusedRowHandle, "NCOMMONCLIENTNUMBER")
        ' CDSL holder and POA signatures load for types 2, 3, 6 and 7. The NSDL holder signature
        ' loads for 4, 5, 6 and 7.
        If leAcctType.EditValue = 2 Or leAcctType.EditValue = 3 Then

            Call ShowscannedBosign(lcclientcode, Ncommonclientnumber, "BoCdslSignature", "1")
            Call ShowscannedBosign(lcclientcode, Ncommonclientnumber, "BoCdslpoaSignature", "1")

        ElseIf leAcctType.EditValue = 4 Or leAcctType.EditValue = 5 Then

            Call ShowscannedBosign(lcclientcode, Ncommonclientnumber, "BoNsdlSignature", "1")

        ElseIf leAcctType.EditValue = 6 Or leAcctType.EditValue = 7 Then

            Call ShowscannedBosign(lcclientcode, Ncommonclientnumber, "BoCdslSignature", "1")
            Call ShowscannedBosign(lcclientcode, Ncommonclientnumber, "BoCdslpoaSignature", "1")
            Call ShowscannedBosign(lcclientcode, Ncommonclientnumber, "BoNsdlSignature", "1")
        End If

    End Sub
    ''' <summary>
    ''' The type is ItemIndex + 1 and works as a bit set: 1 enables back office, 2 CDSL and 4 NSDL,
    ''' e.g. 5 = 1 + 4 enables back office and NSDL. With no selection the index is -1, the type is
    ''' 0, and the tabs keep their state.
    ''' </summary>
    Private Sub Lock_TabPage()
        Dim lnAcctType As Integer = leAcctType.ItemIndex + 1
        If lnAcctType = 1 Then
            tabLdBackOffice.PageEnabled = True
            tabCDSL.PageEnabled = False
            tabNSDL.PageEnabled = False
        ElseIf lnAcctType = 2 Then
            tabLdBackOffice.PageEnabled = False
            tabCDSL.PageEnabled = True
            tabNSDL.PageEnabled = False
        ElseIf lnAcctType = 3 Then
            tabLdBackOffice.PageEnabled = True
            tabCDSL.PageEnabled = True
            tabNSDL.PageEnabled = False
        ElseIf lnAcctType = 4 Then
            tabLdBackOffice.PageEnabled = False
            tabCDSL.PageEnabled = False
            tabNSDL.PageEnabled = True
        ElseIf lnAcctType = 5 Then
            tabLdBackOffice.PageEnabled = True
            tabCDSL.PageEnabled = False
            tabNSDL.PageEnabled = True
        ElseIf lnAcctType = 6 Then
            tabLdBackOffice.PageEnabled = False
            tabCDSL.PageEnabled = True
            tabNSDL.PageEnabled = True
        ElseIf lnAcctType = 7 Then
            tabLdBackOffice.PageEnabled = True
            tabCDSL.PageEnabled = True
            tabNSDL.PageEnabled = True
        End If

    End Sub
#End Region
#Region "RepositoryItemCheckEdit1 Event"
    ''' <summary>
    ''' Flips both NUNVERIFY and NSTATUS for the clicked client and moves mncount by one. The row is
    ''' found by matching the client code in column 0 starting at row 0, so column 0 must hold the
    ''' client code. A negative focused handle skips the toggle, but the label is still refreshed.
    ''' </summary>
    Private Sub RepositoryVerify_CheckStateChanged(sender As Object, e As EventArgs) Handles RepositoryVerify.CheckStateChanged

        Dim lclientcode As String = ""
        If grVwUnVerifyClient.FocusedRowHandle >= 0 Then
            Dim lcvalue As String = grVwUnVerifyClient.GetRowCellValue(grVwUnVerifyClient.FocusedRowHandle, "CCLIENTCODE").ToString

            Dim locatecntrl As Integer = grVwUnVerifyClient.LocateByValue(0, grVwUnVerifyClient.Columns.Item(0), lcvalue)

            With grVwUnVerifyClient
                If .GetRowCellValue(locatecntrl, "NUNVERIFY") = 1 Then
                    .SetRowCellValue(locatecntrl, "NUNVERIFY", 0)
                    .SetRowCellValue(locatecntrl, "NSTATUS", 0)
                    mncount = mncount - 1
                Else
                    .SetRowCellValue(locatecntrl, "NUNVERIFY", 1)
                    .SetRowCellValue(locatecntrl, "NSTATUS", 1)
                    mncount = mncount + 1
                End If
            End With
        End If

        lblRecordsUnVerified.Text = "Records UnVerified   " + CStr(mncount)
    End Sub
#End Region
#Region "FrmResize "
#Region " Spreadsheet "
    Private Sub cmdExcel_Click(sender As Object, e As EventArgs) Handles cmdExcel.Click
        ' Opens the grid's contents in the spreadsheet viewer.
        FrmSpreadSheet.ShowDocument(grVwUnVerifyClient, Me, True, Nothing, Nothing, False, False, False)
    End Sub
    ''' <summary>
    ''' Once maximized, the menu form's logo and motto controls are sent behind other controls.
    ''' </summary>
    Private Sub frmClientUnverify_SizeChanged(sender As Object, e As EventArgs) Handles Me.SizeChanged
        If WindowState = FormWindowState.Maximized Then
            With frmMenu
                .PicApexLogo.SendToBack()
                .PnlCntrApexlogo.SendToBack()
                .lblapexMoto.SendToBack()
                .PnlApexMoto.SendToBack()
            End With
        End If
    End Sub
#End Region
#End Region
    Private Sub grConUnVerifyClient_Click(sender As Object, e As EventArgs) Handles grConUnVerifyClient.Click
    End Sub


End Class
