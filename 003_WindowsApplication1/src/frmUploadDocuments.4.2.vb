' Uploads scanned client documents and lists the ones already stored. ctxtClientCode_Validated
' looks up the typed client, fills its name, account type and holder choices, and re-enables
' Refresh. cmdRefresh_Click then fills the shared grid grConClientList/grVwClientList. It uses
' FillGridDetails, FillEkycDetails or FillModifyGridDetails, chosen by mcImpexpOption and the eKYC
' check box. cmdSave_Click hands the document-server flag to onsave, which checks the inputs,
' sends the file by FTP, asks for confirmation and calls an insert or modify stored procedure
' before reloading the grid. Option Compare Text makes string comparisons in this file
' case-insensitive, so mcImpexpOption matches "Account Opening Document" in any letter case.
Option Compare Text
Imports LdSchil
Imports Cst = CCMService.CCMConstants
Imports System.IO
Imports DevExpress.XtraEditors
Partial Public Class frmUploadDocuments
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Lists the stored document images of a client in the grid. The query joins the client master
    ''' to the document image table. Rows whose client has no match in the joined tables are left
    ''' out.
    ''' </summary>
    Public Sub FillGridDetails()

        Dim lcSqlStrHead As String
        Dim lcSqlStrBody As String
        Dim lcQryResultCCL As DataTable
        ' The wait dialog is disposed on every path, including the catch, so it never stays open
        ' over a message box or an error.
        Dim obj As DevExpress.Utils.WaitDialogForm = New DevExpress.Utils.WaitDialogForm("Please Wait", "Loading Client Details")
        Try
            lcSqlStrHead = ""
            lcSqlStrBody = ""

            ' The first half of the union covers account types 1, 3, 5 and 7. It joins the client
            ' detail tables to get COWNCODE.
            lcSqlStrBody += " Select tblclmast.cclientcode as ""CCLIENTCODE"","
            lcSqlStrBody += "   tblclmast.cclientname      as ""CCLIENTNAME"","
            lcSqlStrBody += "   tblldcldetails.cowncode AS ""COWNCODE"","
            lcSqlStrBody += "   tblcmcldocimages.ncommonclientnumber ,"
            lcSqlStrBody += "   tblcmcldocimages.ndocumentid ,"
            lcSqlStrBody += "   tblcmcldocimages.cdocumentdescription as ""CDOCUMENTDESCRIPTION"","
            lcSqlStrBody += "   tblcmcldocimages.pscanneddocument as ""PSCANNEDDOCUMENT"","
            lcSqlStrBody += "   tblcmcldocimages.cfilename  as ""CFILENAME"","
            lcSqlStrBody += "   tblcmcldocimages.NHOLDER  as ""NHOLDER"","
            lcSqlStrBody += "   tblcmcldocimages.CPANNUMBER as ""CPANNUMBER"""
            lcSqlStrBody += "   From tblclmast, tblcmcldocimages, tblldcldetails, tblldclchqprdet"
            lcSqlStrBody += "      where tblclmast.ncommonclientnumber = tblcmcldocimages.ncommonclientnumber"
            lcSqlStrBody += "  and tblclmast.ncommonclientnumber = tblldcldetails.ncommonclientnumber"
            lcSqlStrBody += "   and tblclmast.ncommonclientnumber = tblldclchqprdet.ncommonclientnumber"
            lcSqlStrBody += "  and tblldcldetails.cfirmnumber = tblldclchqprdet.cfirmnumber(+)"
            lcSqlStrBody += "  and tblclmast.naccounttype in (1,3,5,7)"
            ' 'C' is used when the CKYC box is checked, otherwise 'N'. onsave sends the same flag
            ' as icExportType, so the grid shows the same kind of document that a save writes.
            lcSqlStrBody += "  and tblcmcldocimages.cexporttype='" & IIf(chkCKYCDocument.Checked, "C", "N") & "'"
            ' The account-type filter is added to both halves of the union, because each WHERE
            ' clause applies only to its own half. For example, picking type 3 keeps rows from the
            ' first half, while the second half, limited to 2, 4 and 6, returns nothing.
            If Not leActype.Text.Trim = "" Then
                lcSqlStrBody += " and tblclmast.naccounttype = '" & leActype.EditValue & "'"
            End If
            If Not Me.ctxtClientCode.Text.Trim = "" Then
                lcSqlStrBody += " and trim(tblclmast.cclientcode) = '" + ctxtClientCode.Text.Trim.Replace("'", "''") + "'"
            End If
            ' Branch users see only clients of their own branch. The filter text comes from
            ' Branchfilter and is appended to each half.
            If gLoginType = LoginType.Branch Then
                lcSqlStrBody += Branchfilter("TBLCLMAST.Ccommonbranchcode", "CCOMMONBRANCHCODE")
            End If
            lcSqlStrBody += "  union all"
            ' The second half covers account types 2, 4 and 6 without the detail tables. It
            ' selects a blank COWNCODE so that both halves of the UNION ALL have the same column
            ' list.
            lcSqlStrBody += "  Select tblclmast.cclientcode as ""CCLIENTCODE"","
            lcSqlStrBody += "   tblclmast.cclientname as ""CCLIENTNAME"","
            lcSqlStrBody += "   ' ' AS ""COWNCODE"","
            lcSqlStrBody += "   tblcmcldocimages.ncommonclientnumber ,"
            lcSqlStrBody += "   tblcmcldocimages.ndocumentid ,"
            lcSqlStrBody += "    tblcmcldocimages.cdocumentdescription as ""CDOCUMENTDESCRIPTION"","
            lcSqlStrBody += "    tblcmcldocimages.pscanneddocument     as ""PSCANNEDDOCUMENT"","
            lcSqlStrBody += "    tblcmcldocimages.cfilename            as ""CFILENAME"","
            lcSqlStrBody += "   tblcmcldocimages.NHOLDER  as ""NHOLDER"","
            lcSqlStrBody += "   tblcmcldocimages.CPANNUMBER as ""CPANNUMBER"""
            lcSqlStrBody += "    From tblclmast, tblcmcldocimages "
            lcSqlStrBody += "   where tblclmast.ncommonclientnumber = tblcmcldocimages.ncommonclientnumber"
            lcSqlStrBody += "   and tblclmast.naccounttype in (2,4,6)"
            lcSqlStrBody += "  and tblcmcldocimages.cexporttype='" & IIf(chkCKYCDocument.Checked, "C", "N") & "'"
            If Not leActype.Text.Trim = "" Then
                lcSqlStrBody += " and tblclmast.naccounttype = '" & leActype.EditValue & "'"
            End If
            If Not Me.ctxtClientCode.Text.Trim = "" Then
                lcSqlStrBody += " and trim(tblclmast.cclientcode) = '" + ctxtClientCode.Text.Trim.Replace("'", "''") + "'"
            End If
            If gLoginType = LoginType.Branch Then
                lcSqlStrBody += Branchfilter("TBLCLMAST.Ccommonbranchcode", "CCOMMONBRANCHCODE")
            End If
            ' Both branches are sent as one statement. The header string stays empty.
            lcQryResultCCL = LD_DataTable(lcSqlStrBody, gcUserId, gcUserPass, gcDataString(0), lcSqlStrHead)
            If lcQryResultCCL IsNot Nothing Then
                If lcQryResultCCL.Rows.Count > 0 Then
                    obj.Dispose()
                    ' Columns left by an eKYC list are cleared, so these columns are made again.
                    If grVwClientList.Columns("NDOCUMENTID") Is Nothing Then
                        ' The old data source is detached before the columns are cleared. Binding
                        ' the new table then creates the columns again from the query's aliases.
                        grConClientList.DataSource = Nothing
                        grVwClientList.Columns.Clear()
                    End If
                    grConClientList.DataSource = lcQryResultCCL
                    grVwClientList.OptionsBehavior.Editable = False
                    ' The image, document id and common client number columns stay in the data
                    ' source but are hidden from view.
                    grVwClientList.Columns("PSCANNEDDOCUMENT").Visible = False
                    grVwClientList.Columns("NDOCUMENTID").Visible = False
                    grVwClientList.Columns("NCOMMONCLIENTNUMBER").Visible = False
                    ' The PAN column is shown only when company setting 16 equals "0002".
                    If gCompanyinfo(16) = "0002" Then
                        grVwClientList.Columns("CPANNUMBER").Visible = True
                    Else
                        grVwClientList.Columns("CPANNUMBER").Visible = False
                    End If
                    SetGridFeatures(grVwClientList)
                    ShowGridSummary(grVwClientList)
                Else
                    obj.Dispose()
                    XtraMessageBox.Show("No Data Found For this Client Code", "ZENSATRO - Upload & View Document", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    ' An empty result also unbinds the grid, so rows from an earlier client are
                    ' not left on screen.
                    grConClientList.DataSource = Nothing
                End If
            Else
                obj.Dispose()
            End If
        Catch exp As Exception
            obj.Dispose()
            CatchOperations(exp, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Lists the eKYC documents of the typed client. It matches on the trimmed client code only,
    ''' with no account-type or branch filter.
    ''' </summary>
    Public Sub FillEkycDetails()

        Dim obj As DevExpress.Utils.WaitDialogForm = New DevExpress.Utils.WaitDialogForm("Please Wait", "Loading Client Details")
        Try
            Dim lcSqlStrHead As String = ""
            Dim lcSqlStrBody As String = ""


            lcSqlStrBody += " Select NEKYCFORMNO ,CCLIENTCODE ,CDOCUMENTDESCRIPTION ,cfilename ,PSCANNEDDOCUMENT "
            lcSqlStrBody += "   From tblccmekycdoc "
            lcSqlStrBody += " where trim(tblccmekycdoc.cclientcode) = '" + ctxtClientCode.Text.Trim.Replace("'", "''") + "'"

            Dim lcQryResultCCL As DataTable = LD_DataTable(lcSqlStrBody, gcUserId, gcUserPass, gcDataString(0), lcSqlStrHead)
            ' The grid is always unbound and its columns cleared, because the eKYC columns differ
            ' from the document-image columns. FillGridDetails checks for NDOCUMENTID to detect
            ' this layout.
            grConClientList.DataSource = Nothing
            grVwClientList.Columns.Clear()
            If Not lcQryResultCCL Is Nothing Then
                If lcQryResultCCL.Rows.Count > 0 Then
                    obj.Dispose()
                    grConClientList.DataSource = lcQryResultCCL
                    grVwClientList.OptionsBehavior.Editable = False
                    grVwClientList.Columns("PSCANNEDDOCUMENT").Visible = False
                    SetGridFeatures(grVwClientList)
                    ShowGridSummary(grVwClientList)
                Else
                    obj.Dispose()
                    XtraMessageBox.Show("No Data Found For this Client Code", "ZENSATRO - Upload & View Document", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    grConClientList.DataSource = Nothing
                End If
            Else
                obj.Dispose()
            End If
        Catch exp As Exception
            obj.Dispose()
            CatchOperations(exp, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Chooses the grid loader: eKYC or document images for account opening, and the modify list
    ''' for any other mcImpexpOption. Refresh is then disabled until ctxtClientCode_Validated
    ''' enables it again.
    ''' </summary>
    Private Sub cmdRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRefresh.Click
        If mcImpexpOption = "Account Opening Document" Then
            If chkEkycDoc.Checked Then
                FillEkycDetails()
                cmdRefresh.Enabled = False
            Else
                FillGridDetails()
                cmdRefresh.Enabled = False
            End If
        Else
            FillModifyGridDetails()
            cmdRefresh.Enabled = False
        End If

    End Sub
    ''' <summary>
    ''' Runs when the client code field loses focus after validation. An empty code returns before
    ''' Refresh is enabled.
    ''' </summary>
    Private Sub ctxtClientCode_Validated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ctxtClientCode.Validated
        Dim lcQryResult As DataTable
        Dim lcSqlStrHead As String = ""
        Dim lcSqlStrBody As String = ""
        If Me.ctxtClientCode.Text.Trim = "" Then
            Exit Sub
        End If
        cmdRefresh.Enabled = True
        Try
            lcSqlStrBody = ""
            ' DISTINCT with the holder-1 KRA row yields one row per client. Only row 0 is read
            ' below.
            lcSqlStrBody += " SELECT distinct TBLCLMAST.CCLIENTCODE as ""Client Code"",TBLCLMAST.CCLIENTNAME as ""Client Name"","
            lcSqlStrBody += " TBLACCOUNTTYPE.NACCOUNTTYPE as ""Account No"",TBLACCOUNTTYPE.CACCOUNTDESC as ""Account Type"","
            lcSqlStrBody += " TBLCCMKRACLDETAILS.CENTITYCODE "
            lcSqlStrBody += " from TBLCLMAST,TBLACCOUNTTYPE ,TBLCCMKRACLDETAILS"
            lcSqlStrBody += " where TBLCLMAST.CCLIENTCODE='" & ctxtClientCode.Text.Replace("'", "''") & "'  "
            lcSqlStrBody += " and tblaccounttype.naccounttype = tblclmast.naccounttype"
            lcSqlStrBody += " and TBLCLMAST.NCOMMONCLIENTNUMBER = TBLCCMKRACLDETAILS.NCOMMONCLIENTNUMBER"
            lcSqlStrBody += " and TBLCCMKRACLDETAILS.NHOLDER=1"
            If gLoginType = LoginType.Branch Then
                lcSqlStrBody += Branchfilter("TBLCLMAST.Ccommonbranchcode", "CCOMMONBRANCHCODE")
            End If

            lcQryResult = LD_DataTable(lcSqlStrBody, gcUserId, gcUserPass, gcDataString(0), lcSqlStrHead)
            If lcQryResult IsNot Nothing Then
                If lcQryResult.Rows.Count > 0 Then
                    ctxtClientName.Visible = True
                    ' PadRight(20) pads short names to 20 characters and leaves longer names
                    ' unchanged.
                    ctxtClientName.Text = lcQryResult.Rows(0).Item("Client Name").ToString.PadRight(20)
                    leActype.Text = lcQryResult.Rows(0).Item("Account Type")
                    mckraentity = lcQryResult.Rows(0).Item("CENTITYCODE")
                    ' The KRA entity code is kept in mckraentity and passed on to
                    ' FillDocumentProof.
                    FillDocumentProof(mckraentity)
                Else
                    ' An unknown client sets the code to a single space. The trim check below then
                    ' returns before any holder or PoA queries run.
                    ctxtClientCode.Text = " "
                    ctxtClientName.Text = " "
                    ctxtClientCode.Focus()
                End If
            End If
            lcQryResult = Nothing
            If ctxtClientCode.Text.Trim = "" Then Exit Sub
            Dim obj As New clsValidate
            Dim lcValidate As String = ""
            ' The number of KRA detail rows for the client sets the holder choices. "3" adds 2nd
            ' and 3rd, "2" adds 2nd, and any other count leaves only 1st.
            lcSqlStrBody = "select count(*) as ncount from tblccmkracldetails where ncommonclientnumber in (select ncommonclientnumber from tblclmast where cclientcode='" + ctxtClientCode.Text.Replace("'", "''") + "') "
            lcValidate = obj.GetRecord(lcSqlStrBody).ToString
            cboHolderNo.Properties.Items.Clear()
            cboHolderNo.Properties.Items.Add("1st")
            If lcValidate <> "" Then
                If lcValidate = "3" Then
                    cboHolderNo.Properties.Items.Add("2nd")
                    cboHolderNo.Properties.Items.Add("3rd")
                ElseIf lcValidate = "2" Then
                    cboHolderNo.Properties.Items.Add("2nd")
                End If
            End If
            ' 1st is selected by default. onsave reads the first character of this text as the
            ' holder number.
            cboHolderNo.SelectedIndex = 0

            If gCompanyinfo(16) = "0002" Then
                Dim lcpoacount As String = ""
                lcSqlStrBody = " "
                lcSqlStrBody += " select count(*) as ncount from"
                ' Counts PoA names in both PoA tables. With UNION ALL every matching row counts.
                ' Any count above zero adds a 4th-POA holder entry, and the string count is
                ' converted to a number for the comparison.
                lcSqlStrBody += " (select ncommonclientnumber from tblutispecific where ncommonclientnumber in (select ncommonclientnumber from tblclmast where cclientcode='" + ctxtClientCode.Text.Replace("'", "''") + "') and trim(cpoaname) is not null "
                lcSqlStrBody += " union all"
                lcSqlStrBody += " select ncommonclientnumber from tblutidematpoa where ncommonclientnumber in (select ncommonclientnumber from tblclmast where cclientcode='" + ctxtClientCode.Text.Replace("'", "''") + "') and trim(cpoaname) is not null) "
                lcpoacount = obj.GetRecord(lcSqlStrBody).ToString
                If lcpoacount > 0 Then
                    cboHolderNo.Properties.Items.Add("4th-POA")
                End If
                '--poa pan
                lcSqlStrBody = " "
                ' The PoA PAN lookup lists the PANs from both tables for PoA rows that have a
                ' name.
                lcSqlStrBody = lcSqlStrBody + " select tblutispecific.cpoapan as CPOAPAN from tblutispecific where trim(cpoaname) is not null and ncommonclientnumber in (select ncommonclientnumber from tblclmast where cclientcode='" + ctxtClientCode.Text.Replace("'", "''") + "')"
                lcSqlStrBody += " union all"
                lcSqlStrBody = lcSqlStrBody + " select tblutidematpoa.cpoapan as CPOAPAN from tblutidematpoa where trim(cpoaname) is not null and ncommonclientnumber in (select ncommonclientnumber from tblclmast where cclientcode='" + ctxtClientCode.Text.Replace("'", "''") + "')"
                With lePoaPanNumber.Properties
                    .DataSource = (LD_DataTable(lcSqlStrBody, gcUserId, gcUserPass, gcDataString(0), lcSqlStrHead)).DefaultView
                    .ShowPopupShadow = False
                    ' The display column is added only when none exists, so validating another
                    ' client reuses it instead of adding a duplicate.
                    If .Columns.Count = 0 Then .Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("CPOAPAN", 20, "POAPAN"))
                    .DisplayMember = "CPOAPAN"
                    .ValueMember = "CPOAPAN"
                End With
            End If


        Catch exp As Exception
            CatchOperations(exp, Me)
        End Try

    End Sub
    ''' <summary>
    ''' gcDocftpServerFlag picks "Y" or "N" for onsave's parameter, which becomes the procedure's
    ''' icDocftpServerFlag. Save is disabled once onsave returns.
    ''' </summary>
    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        Try
            If gcDocftpServerFlag = "Y" Then
                onsave("Y")
            Else
                onsave("N")
            End If
            cmdSave.Enabled = False
        Catch exp As Exception
            CatchOperations(exp, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Saves one uploaded document. Client code, document id and file path must all be filled in.
    ''' The file is transferred before the confirmation prompt, so answering No or Cancel returns
    ''' after the upload has already happened.
    ''' </summary>
    Private Sub onsave(ByVal lcDocftpServerFlag As Char)
        Try
            Dim lcSqlStrHead As String = ""
            Dim lcQryResult As DataTable
            Dim lcMessagestr As String = ""
            Dim lcFilepath As String = ""
            If Trim(Me.ctxtClientCode.Text) = "" Then
                XtraMessageBox.Show("Client Code can not be left blank", "ZENSATRO - " + Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If
            If leDocId.Text = "" Then
                XtraMessageBox.Show("Document ID can not be left blank", "ZENSATRO - " + Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If
            If btnLoadDoc.Text = "" Then
                XtraMessageBox.Show("Please select the file for upload", "ZENSATRO - " + Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If

            If chkCKYCDocument.Checked Then
            End If

            lcFilepath = btnLoadDoc.Text


            ' The transfer route follows the global flag. The document host takes its port as
            ' stored, while the general host's port text goes through Val, so "21 " becomes 21 and
            ' non-numeric text becomes 0.
            If gcDocftpServerFlag = "Y" Then
                If Not Ftp_Transfer_Doc(lcFilepath, gcDocHostname, Nothing, Nothing, gcDocFTPportnumber, "DOCUMENT") Then
                    MessageBox.Show("Unable to transfer file through ftp.")
                    Exit Sub
                End If
            Else
                If Not Ftp_Transfer(lcFilepath, gcHostname, Nothing, Nothing, CInt(Val(gcFTPportnumber.Trim)), "DOCUMENT") Then
                    MessageBox.Show("Unable to transfer file through ftp.")
                    Exit Sub
                End If
            End If


            Dim ans As String = XtraMessageBox.Show("Do You Want To Save", "ZENSATRO - " + Text, MessageBoxButtons.YesNoCancel)
            If ans = vbYes Then
                Dim obj As DevExpress.Utils.WaitDialogForm = New DevExpress.Utils.WaitDialogForm("Please Wait", "Saving Document")
                Try
                    Dim lcSqlstrbody As String = ""
                    lcSqlstrbody = "select tblclmast.ncommonclientnumber from tblclmast where tblclmast.cclientcode='" & ctxtClientCode.Text.Replace("'", "''") & "' "
                    Dim lcQryResult1 As DataTable = LD_DataTable(lcSqlstrbody, gcUserId, gcUserPass, gcDataString(0), lcSqlStrHead)
                    ' Reads row 0 of the lookup, so the client code must exist in tblclmast. An
                    ' empty result throws and is handled by the inner catch.
                    Dim ncommonclientnumber As String = lcQryResult1.Rows(0).Item(0).ToString


                    ' Each entry holds a parameter name, a direction letter, a type letter and a
                    ' value, separated by ¥. The oresult entry has no value.
                    Dim lcParam As New ArrayList
                    With lcParam
                        ' Account opening sends action "I" with an optional resized file name and
                        ' PoA PAN. Any other option sends action "M" with a transaction number of
                        ' 0 and the modified transaction number from ctxtTranNumber.
                        If mcImpexpOption = "Account Opening Document" Then
                            .Add("oresult¥O¥C¥")
                            .Add("iuact¥I¥C¥I")
                            .Add("incommonclientnumber¥I¥N¥" & ncommonclientnumber)
                            .Add("icclientcode¥I¥C¥" & Trim(Me.ctxtClientCode.Text))
                            .Add("icdocfolder¥I¥C¥" & "DOCUMENT")
                            .Add("indocumentid¥I¥C¥" & leDocId.EditValue)
                            If mbpicedited = True Then
                                ' After an image edit, the stored name gets "_resize" before each
                                ' dot. For example, "scan.jpg" becomes "scan_resize.jpg".
                                .Add("icfilename¥I¥C¥" & mcfilename.Replace(".", "_resize."))
                            Else
                                .Add("icfilename¥I¥C¥" & mcfilename)
                            End If
                            .Add("icthedirectory¥I¥C¥" & gcOutputfolder)
                            .Add("icDocftpServerFlag¥I¥C¥" & lcDocftpServerFlag)
                            .Add("icExportType¥I¥C¥" & IIf(chkCKYCDocument.Checked, "C", "N"))
                            ' Val of the first character turns the holder text into a number.
                            ' "1st" gives 1 and "4th-POA" gives 4.
                            .Add("inholder¥I¥N¥" & Val(cboHolderNo.Text.Substring(0, 1)))
                            If gCompanyinfo(16) = "0002" Then
                                .Add("icPoaPanNumber¥I¥C¥" & lePoaPanNumber.Text.Trim)
                            Else
                                .Add("icPoaPanNumber¥I¥C¥")
                            End If
                        Else
                            .Add("oresult¥O¥C¥")
                            .Add("iuact¥I¥C¥M")
                            .Add("incommonclientnumber¥I¥N¥" & ncommonclientnumber)
                            .Add("icclientcode¥I¥C¥" & Trim(Me.ctxtClientCode.Text))
                            .Add("icdocfolder¥I¥C¥" & "DOCUMENT")
                            .Add("indocumentid¥I¥C¥" & leDocId.EditValue)
                            .Add("icfilename¥I¥C¥" & mcfilename)
                            .Add("icthedirectory¥I¥C¥" & gcOutputfolder)
                            .Add("icDocftpServerFlag¥I¥C¥" & lcDocftpServerFlag)
                            .Add("inTranNumber¥I¥N¥" & 0)
                            .Add("icExportType¥I¥C¥" & IIf(chkCKYCDocument.Checked, "C", "N"))
                            .Add("inholder¥I¥N¥" & Val(cboHolderNo.Text.Substring(0, 1)))
                            .Add("inModTranNo¥I¥N¥" & ctxtTranNumber.Text)
                        End If
                    End With
                    If mcImpexpOption = "Account Opening Document" Then
                        lcMessagestr = LD_ExecProcedure("ZENSATRO.SP_SCANDOCUMENT", lcParam, gcUserId, gcUserPass, gcDataString(0), 1)
                        obj.Dispose()
                    Else
                        lcMessagestr = LD_ExecProcedure("ZENSATRO.sp_modifyscandocument", lcParam, gcUserId, gcUserPass, gcDataString(0), 1)
                        obj.Dispose()
                    End If
                    ' The first two characters of the result pick the path and the rest is shown
                    ' as the message. Only a "99" prefix reloads the grid and clears the inputs.
                    If lcMessagestr.Substring(0, 2) <> "99" Then
                        XtraMessageBox.Show(lcMessagestr.Substring(2), "ZENSATRO - " + Text, MessageBoxButtons.OK)
                        Exit Sub
                    Else
                        XtraMessageBox.Show(lcMessagestr.Substring(2), "ZENSATRO - " + Text, MessageBoxButtons.OK)
                        If mcImpexpOption = "Account Opening Document" Then
                            FillGridDetails()
                        Else
                            FillModifyGridDetails()
                        End If
                        ' Clearing the document id, file path and preview gets the form ready for
                        ' the next upload. Image editing stays off until a new file is loaded.
                        leDocId.EditValue = Nothing
                        btnLoadDoc.Text = ""
                        pcDocument.Text = ""
                        leDocId.EditValue = Nothing
                        btnLoadDoc.Text = ""
                        pcDocument.Text = ""
                        cmdImageEdit.Enabled = False
                    End If
                Catch exp As Exception
                    obj.Dispose()
                    CatchOperations(exp, Me)
                End Try
            ElseIf ans = vbNo Then
                Exit Sub
            ElseIf ans = vbCancel Then
            End If

        Catch exp As Exception
            CatchOperations(exp, Me)
        End Try
    End Sub

End Class
