' Handles the CDSL master POA screen: it brings a scanned POA signature bitmap into a numbered
' file under the local output folder, exports the POA master with its lookup descriptions to a
' spreadsheet, binds a stored scanned signature to the picture control, and checks address and PAN
' entries. The form-level mode field mCucat drives most of it: "I" and "U" switch on the PAN check
' and block P/N navigation, an empty mode skips the address checks, and pressing Escape while
' editing sets it back to "R". Escape clears the controls, refreshes the DNFillDisplay navigator
' from moDataTable and shows its first record. Option Compare Text makes the = and <> string tests
' in this file, including the mode tests, case-insensitive.
Option Compare Text

Imports System.ComponentModel
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraEditors
Imports System.IO
Imports DevExpress.BonusSkins
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraLayout
Imports DevExpress.XtraGrid.Views.Grid

Partial Public Class frmMasterPOA
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

    'Setup Datatable

    'this module will help scan POA signature
    Private Sub scanPOASignature(ByVal mSignatureNumber As Integer)
        ' The scanner's output is read from a fixed file on the drive of gcLocalOutPutFolder. It
        ' is size-checked and then moved to a per-number name under the output folder, so each
        ' signature number keeps its own bitmap.
        Try
            Dim ldgcLocamImagePath As String
            Dim ldgcLocamsign As String
            Dim ldgcLocamsign2 As String
            Dim ldgcClientSignFile As String
            Dim LcClientSignSize As String

            'set variables
            LcClientSignSize = ""
            ldgcLocamsign = ""
            ldgcLocamsign2 = ""

            'set the local image path to that of server machine
            ldgcLocamImagePath = generalmodule.gcLocalOutPutFolder.Substring(0, 2) & "\cmoutput\SIGN\cdsl\poa\"
            ldgcLocamsign = ldgcLocamImagePath & "clsign.bmp"

            'set the local image path of application folder
            ldgcLocamImagePath = generalmodule.gcLocalOutPutFolder
            ' Str puts a leading space before a non-negative number, so LTrim is needed. Number 2
            ' gives "...SIGN\cdsl\poa\pclsign2.bmp".
            ldgcLocamsign2 = ldgcLocamImagePath & "SIGN\cdsl\poa\pclsign" & LTrim(Str(mSignatureNumber)) & ".bmp"

            'check/calculate existance of signature file
            If Dir(ldgcLocamsign, FileAttribute.Normal) = "" Then
                MsgBox("Could not scan the file, Please check", MsgBoxStyle.Exclamation, "ZENSATRO - " & Me.Name)
                Exit Sub
            Else
                ' FileSize gives bytes; the value is held as a string and read back with Val in
                ' the limit test below.
                LcClientSignSize = FileSize(ldgcLocamsign)
            End If

            ' The limit is in kilobytes. 12000 bytes is about 11.7 and is refused, and the scan is
            ' deleted so it must be redone. 11264 bytes is exactly 11 and passes.
            If (Val(LcClientSignSize) / 1024) > 11 Then
                MsgBox("File Size excceds 11K, cannot Proceed, Please Scan the Signature in Black and White Gray Scale", MsgBoxStyle.Information, "ZENSATRO -  " & Me.Name)
                Kill(ldgcLocamsign)
                Exit Sub
            End If

            ' MkDir makes one level at a time, so each parent ("sign", then "sign\CDSL") is
            ' ensured before its children. The CDSL and NSDL POA and BO folders are all made even
            ' though only the POA file is written below.
            ldgcClientSignFile = ldgcLocamImagePath & "sign"
            If Dir(ldgcClientSignFile, FileAttribute.Directory) = "" Then
                MkDir(ldgcClientSignFile)
            End If

            ldgcClientSignFile = ldgcLocamImagePath & "sign\CDSL"
            If Dir(ldgcClientSignFile, FileAttribute.Directory) = "" Then
                MkDir(ldgcClientSignFile)
            End If

            ldgcClientSignFile = ldgcLocamImagePath & "sign\CDSL\POA"
            If Dir(ldgcClientSignFile, FileAttribute.Directory) = "" Then
                MkDir(ldgcClientSignFile)
            End If

            ldgcClientSignFile = ldgcLocamImagePath & "sign\CDSL\BO"
            If Dir(ldgcClientSignFile, FileAttribute.Directory) = "" Then
                MkDir(ldgcClientSignFile)
            End If


            ldgcClientSignFile = ldgcLocamImagePath & "sign\NSDL"
            If Dir(ldgcClientSignFile, FileAttribute.Directory) = "" Then
                MkDir(ldgcClientSignFile)
            End If

            ldgcClientSignFile = ldgcLocamImagePath & "sign\NSDL\POA"
            If Dir(ldgcClientSignFile, FileAttribute.Directory) = "" Then
                MkDir(ldgcClientSignFile)
            End If

            ldgcClientSignFile = ldgcLocamImagePath & "sign\NSDL\BO"
            If Dir(ldgcClientSignFile, FileAttribute.Directory) = "" Then
                MkDir(ldgcClientSignFile)
            End If

            'check copying thumbnail from one location to local minicr location
            If UCase(ldgcLocamsign) <> UCase(ldgcLocamsign2) Then
                FileCopy(ldgcLocamsign, ldgcLocamsign2)
                Kill(ldgcLocamsign)
            End If

            Exit Sub

        Catch ex As Exception
            ' Any failure, such as an unreachable drive or a locked file, goes to CatchOperations
            ' with this form.
            CatchOperations(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Builds a timestamped file name such as "CDSLPOA_" plus ddMMyyHHmmss and ".Xls". It loads the
    ''' query into a DataTable and hands both to FrmSpreadSheet.ShowDocument for display or export.
    ''' </summary>
    Private Sub frmMasterPOA_frmExcel() Handles Me.frmExcel
        Dim lccopullcommnd As String
        Dim lcfilename As String
        Dim dtoutputtable As DataTable = Nothing

        lcfilename = "CDSLPOA_" & Now.ToString("ddMMyyHHmmss") & ".Xls"
        ' Local POA rows are joined to the company, status, sub-status and occupation tables
        ' reached through the cmcdsllink link. Because these are inner joins, a POA row with no
        ' match in any lookup is left out. Sub-status is matched on both status and sub-status
        ' codes. The quoted aliases become the sheet headers, and rows are ordered by DP ID, then
        ' account name.
        lccopullcommnd = "select tblcdslmasterpoa.cmasterpoaid as ""POA ID"",dpcdsl.tblcompanymaster.ndpid as ""DP ID"",  tblcdslmasterpoa.caccountname as ""A/c Name"",tblcdslmasterpoa.cpoainternalrefid as ""Unique Ref. ID"", tblcdslmasterpoa.caddress1 as ""Address1"", tblcdslmasterpoa.caddress2 as ""Address2"", tblcdslmasterpoa.caddress3 as ""Address3"",tblcdslmasterpoa.ccity as ""City"", tblcdslmasterpoa.cstate as ""State"", tblcdslmasterpoa.ccountry as ""Country"", tblcdslmasterpoa.cpin as ""Pin"",tblcdslmasterpoa.ctelephone as ""Telephone"", tblcdslmasterpoa.cfax as ""Fax"", tblcdslmasterpoa.cemail as ""E- Mail"", tblcdslmasterpoa.nnumberofsigns as ""No. of signs"",tblcdslmasterpoa.cstatusflag as ""Status Flag"", dpcdsl.tblcustomerstatuslookup.ccustomerstatus as ""Customer Status"",dpcdsl.tblcustomersubstatuslookup.ccustomerstatus as ""Sub Status"",dpcdsl.tblcustomeroccupationlookup.ccustomeroccupationtype as ""Customer Occupation Type"" from tblcdslmasterpoa, dpcdsl.tblcompanymaster@cmcdsllink, dpcdsl.tblcustomerstatuslookup@cmcdsllink,dpcdsl.tblcustomersubstatuslookup@cmcdsllink, dpcdsl.tblcustomeroccupationlookup@cmcdsllink Where tblcdslmasterpoa.ndpid = dpcdsl.tblcompanymaster.ndpid and tblcdslmasterpoa.ncustomerstatuscode = dpcdsl.tblcustomerstatuslookup.ncustomerstatuscode and tblcdslmasterpoa.ncustomerstatuscode = dpcdsl.tblcustomersubstatuslookup.ncustomerstatuscode and tblcdslmasterpoa.ncustomersubstatuscode = dpcdsl.tblcustomersubstatuslookup.ncustomersubstatuscode and tblcdslmasterpoa.ncustomeroccupation = dpcdsl.tblcustomeroccupationlookup.ncustomeroccupation order by dpcdsl.tblcompanymaster.ndpid, tblcdslmasterpoa.caccountname"
        Try
            dtoutputtable = GetDataTable(lccopullcommnd)
            FrmSpreadSheet.ShowDocument(dtoutputtable, Me, True, lcfilename, Nothing, False, True, False)
        Catch ex As Exception
            CatchOperations(ex, Me)
        Finally
            ' The table starts as Nothing, so this test also covers a failed GetDataTable.
            ' Disposal runs whether or not ShowDocument threw.
            If dtoutputtable IsNot Nothing Then
                dtoutputtable.Dispose()
            End If

        End Try
    End Sub
    ''' <summary>
    ''' Loads the signature rows for one POA ID and DP ID and binds the picture editor's EditValue
    ''' to their PSCANNEDIMAGE column.
    ''' </summary>
    Private Sub ShowscannedBosign(ByRef lcclientcode As String, ByRef lnDpid As Integer)
        Try
            Dim lcerrstring As String = ""
            Dim lccommand As String = ""
            ' A property can hold only one binding, so the old one is removed before the new
            ' binding is added for the next record.
            picMasterpoasign.DataBindings.Clear()


            lccommand = ""
            lccommand = lccommand & "SELECT TBLCDSLPOAMULTIPLESIGNS.CPOAINTERNALREFID, TBLCDSLPOAMULTIPLESIGNS.PSCANNEDIMAGE, TBLCDSLPOAMULTIPLESIGNS.CSIGNSCANNED "
            lccommand = lccommand & "FROM TBLCDSLPOAMULTIPLESIGNS "
            ' Single quotes are doubled so the POA ID stays inside the SQL literal; the DP ID is
            ' numeric and is appended unquoted.
            lccommand = lccommand & "WHERE TBLCDSLPOAMULTIPLESIGNS.cmasterpoaid= '" & Replace(lcclientcode, "'", "''") & "' "
            lccommand = lccommand & "and TBLCDSLPOAMULTIPLESIGNS.NDPID = " & lnDpid & " "

            Dim Lctypedtable As DataTable
            Lctypedtable = LD_DataTable(lccommand, gcUserId, gcUserPass, gcDataString(0), lcerrstring)

            ' LD_DataTable reports through lcerrstring: a leading "99" means success, and any
            ' other prefix is followed by the message shown. A string shorter than two characters
            ' makes Substring throw, which is handled by CatchOperations.
            If lcerrstring.Substring(0, 2) <> "99" Then
                XtraMessageBox.Show(lcerrstring.Substring(2), "ZENSATRO - ShowScannedBoSign ", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If
            picMasterpoasign.DataBindings.Add(New Binding("EditValue", Lctypedtable, "PSCANNEDIMAGE"))
            ' Clearing the local variable does not release the table, because the binding added
            ' above still refers to it.
            Lctypedtable = Nothing
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    Private Sub frmMasterPOA_SizeChanged(sender As Object, e As EventArgs) Handles Me.SizeChanged
        ' When this form is maximised, the logo and motto controls on frmMenu are sent behind the
        ' other controls of that form.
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
    ''' Each key goes to CustomValidationRule.Validate with the rule kept in the editor's
    ''' Properties.Tag. A refused key is replaced with ChrW(0) so nothing is typed.
    ''' </summary>
    Private Sub ctxtAddress1_KeyPress(sender As Object, e As KeyPressEventArgs) Handles ctxtAddress1.KeyPress
        Try
            Dim myvalidate As New clsValidate.CustomValidationRule()
            Dim isValid As Boolean = myvalidate.Validate(sender, e.KeyChar, sender.Properties.Tag, " Validation", False)
            If Not isValid Then
                e.KeyChar = ChrW(0)
            End If

        Catch Ex As Exception
            CatchOperations(Ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' A PAN is checked only in insert or update mode, as ten characters: five letters, four
    ''' digits, one letter. For "ABCDE1234F" the pieces are "ABCDE", "1234" and "F". Characters past
    ''' the tenth are not examined.
    ''' </summary>
    Private Sub ctxtPANNumber_Validating(sender As Object, e As CancelEventArgs) Handles ctxtPANNumber.Validating
        'New Code As on Date 26-jun-2009 For PANNumber should be combination of digit & character
        Try
            If mCucat = "I" Or mCucat = "U" Then
                Dim lcvalidate As Boolean = False
                Dim lcvalidstring As String = "ABCDEFGHIJKLMNOPQRSTUVWXYZ "
                Dim lcdigit As String = "1234567890 "
                Dim myvalidate As New clsValidate.CustomValidationRule()
                If mCucat = "" Then
                    Exit Sub
                End If

                If sender.TEXT.TRIM = "" Then
                    XtraMessageBox.Show("Pannumber can not be Blank", "Zensatro - Validation")
                    e.Cancel = True
                    sender.focus()
                    Exit Sub
                End If


                ' A PAN shorter than ten characters is refused here, before Substring is used in
                ' the checks below, and focus stays in the field.
                If ctxtPANNumber.Text.Length < 10 Then
                    XtraMessageBox.Show("Pannumber should be 10 Characters", "ZENSATRO - PAN Validation")
                    e.Cancel = True
                    ctxtPANNumber.Focus()
                    Exit Sub
                End If
                ' Positions 1 to 5 are checked against the digit list, matching the message that
                ' they must be letters.
                lcvalidate = myvalidate.Validate(ctxtPANNumber, ctxtPANNumber.Text.ToString.Substring(0, 5), lcdigit, ctxtPANNumber.Text, False)


                If Not lcvalidate Then
                    XtraMessageBox.Show("First 5 digits should be Characters", "ZENSATRO - PAN Validation")
                    e.Cancel = True
                    ctxtPANNumber.Focus()
                    Exit Sub
                End If
                ' Positions 6 to 9 are checked against the letter list, matching the message that
                ' they must be numeric.
                lcvalidate = myvalidate.Validate(ctxtPANNumber, ctxtPANNumber.Text.ToString.Substring(5, 4), lcvalidstring, ctxtPANNumber.Text, False)


                If Not lcvalidate Then
                    XtraMessageBox.Show("Next 4 Characters from Sixth Character should be Numeric", "ZENSATRO - PAN Validation")
                    e.Cancel = True
                    ctxtPANNumber.Focus()
                    Exit Sub
                End If

                ' Position 10 is checked against the digit list, like the first five positions.
                lcvalidate = myvalidate.Validate(ctxtPANNumber, ctxtPANNumber.Text.ToString.Substring(9, 1), lcdigit, "ZENSATRO - Validation", False)

                If Not lcvalidate Then
                    XtraMessageBox.Show("Last digit should be Characters", "ZENSATRO - PAN Validation")
                    e.Cancel = True
                    ctxtPANNumber.Focus()
                    Exit Sub
                End If
            End If
        Catch Ex As Exception
            CatchOperations(Ex, Me)
        End Try
    End Sub

    Private Sub frmMasterPOA_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        Try
            ' Escape only acts while editing, and only after the user confirms that the form
            ' should be cleared.
            If e.KeyCode = Keys.Escape Then
                If mCucat = "I" Or mCucat = "U" Then
                    If (XtraMessageBox.Show("Clear Form Details", "ZENSATRO -" & Me.Text, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes) Then
                        mCucat = "R"
                        moLdcommFunc.LD_ClearControls(Me)
                        moLdcommFunc.LD_EnableChange(Me, False)
                        ' After a reset, only the bar item named "Save" is disabled and every
                        ' other menu item is enabled again.
                        For Each baritem As Object In brMainMenu.Items
                            If baritem.name = "Save" Then
                                baritem.enabled = False
                            Else
                                baritem.enabled = True

                            End If
                        Next
                        ' The navigator is refilled before moDataTable's row count is read. With
                        ' no rows, the navigator is not re-enabled and no record is shown.
                        FillDNFillDisplay()
                        If moDataTable.Rows.Count > 0 Then
                            DNFillDisplay.Enabled = True
                            ' The first column (POA ID) of the first row is the key handed to
                            ' DisplayRecords.
                            DisplayRecords(moDataTable.Rows(0).Item(0).ToString)
                        End If
                    End If
                End If
            End If

            ' P and N move the navigator only outside insert and update modes, so typing those
            ' letters into a field does not change the record. Escape has already set the mode to
            ' "R" by this point.
            If mCucat <> "I" And mCucat <> "U" Then
                If e.KeyCode = Keys.P Then
                    DNFillDisplay.Buttons.DoClick(DNFillDisplay.Buttons.Prev)
                ElseIf e.KeyCode = Keys.N Then
                    DNFillDisplay.Buttons.DoClick(DNFillDisplay.Buttons.Next)
                End If
            End If

        Catch Ex As Exception
            CatchOperations(Ex, Me)
        End Try
    End Sub

    Private Sub ctxtAddress1_Validating(sender As Object, e As CancelEventArgs) Handles ctxtAddress1.Validating
        Try

            If mCucat = "" Then
                Exit Sub
            End If
            'validate comparision of content in ctxtAddress1 and ctxtAddress2
            If ctxtAddress2.Text.ToString.Trim <> "" Then
                If ctxtAddress1.Text.ToString.Trim = "" Then
                    XtraMessageBox.Show("Address Line 1 can not be left blank", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
                    e.Cancel = True
                    ctxtAddress1.Focus()
                    Exit Sub
                End If
            End If
        Catch Ex As Exception
            CatchOperations(Ex, Me)
        End Try
    End Sub

    Private Sub ctxtAddress2_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ctxtAddress2.Validating
        Try

            If mCucat = "" Then
                Exit Sub
            End If
            'validate comparision of content in ctxtAddress1 and ctxtAddress2
            If ctxtAddress2.Text.ToString.Trim <> "" Then
                If ctxtAddress1.Text.ToString.Trim = "" Then
                    XtraMessageBox.Show("Address Line 1 can not be left blank", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
                    ctxtAddress1.Focus()
                    Exit Sub
                End If
            End If


        Catch Ex As Exception
            CatchOperations(Ex, Me)
        End Try
    End Sub

    Private Sub ctxtAddress3_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ctxtAddress3.Validating
        Try
            If mCucat = "" Then
                Exit Sub
            End If
            'validate comparision of content in ctxtAddress3 with ctxtAddress1 and ctxtAddress2
            If ctxtAddress3.Text.ToString.Trim <> "" Then
                If ctxtAddress1.Text.ToString.Trim = "" Then
                    XtraMessageBox.Show("Address Line 1 can not be left blank", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
                    ctxtAddress1.Focus()
                    Exit Sub
                End If
                If ctxtAddress2.Text.ToString.Trim = "" Then
                    XtraMessageBox.Show("Address Line 2 can not be left blank", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
                    ctxtAddress2.Focus()
                    Exit Sub
                End If
            End If
        Catch Ex As Exception
            CatchOperations(Ex, Me)
        End Try
    End Sub

    Private Sub leDP_Validated(sender As Object, e As EventArgs) Handles leDP.Validated
        If mCucat = "" Then
            Exit Sub
        End If
        ' Val reads only leading digits, so "12345 - Name" gives 12345 and text with no leading
        ' digits gives 0.
        mnDPid = CInt(Val(leDP.Text))
    End Sub
End Class
