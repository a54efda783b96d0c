' Builds import templates and lookup exports for a form that modifies client fields in bulk. The
' value picked in leFieldList drives both link handlers. hylnkSampleFile maps it to a sample file
' name and a pipe-delimited header, writes the header to a temporary file in gcLocalOutPutFolder,
' then copies it to a path the user picks through frmMenu.Cmdlg. hylnkMaster maps some of the same
' values to a lookup query and shows the result as a spreadsheet. Every handler here passes
' exceptions to CatchOperations with this form, and Option Compare Text makes string comparisons
' such as the empty file-name test ignore case.
Option Compare Text

Imports System.IO
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid

Partial Public Class frmLDGlobalmodification
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Produces the template the user fills in for the chosen field: header text goes into a local
    ''' temporary file, which is then copied to the user's chosen location and opened.
    ''' </summary>
    Private Sub hylnkSampleFile_OpenLink(sender As Object, e As DevExpress.XtraEditors.Controls.OpenLinkEventArgs) Handles hylnkSampleFile.OpenLink
        Try
            ' If leFieldList holds a value that no Case below matches, lcFileSelected and
            ' lcDataToWrite stay empty, so the path built later ends in the separator with no file
            ' name.
            Dim lcFileSelected As String = ""
            Dim lcDataToWrite As String = ""
            Dim lcLocalOutPutTextFile As String = ""
            Dim lcFinalTextFile As String = ""
            ' Each Case sets both the default file name and the text written into it. Each value
            ' appears in one Case only, so the order of the Cases does not change which branch
            ' runs.
            Select Case leFieldList.EditValue
                Case 7 'Active Client
                    lcFileSelected = "Sample_AciveClient.txt"
                    ' Headers list the expected columns separated by "|", so one row in the filled
                    ' file gives one value per column in this order.
                    lcDataToWrite = "Backofficecode|Firm number|Client Status Flag|Client Status(Active, Closed, Dormant, Suspended) |Client Remark|ReActivation Date (dd/MM/yyyy)|"
                Case 13 'POA flag
                    lcFileSelected = "Sample_PoaFlag.txt"
                    lcDataToWrite = "Backofficecode|DP Id and DP Code|Firm number|POA Flag|POA ID|Remark|"
                Case 17 'Wms Dp Details
                    lcFileSelected = "Sample_WmsDpDetails.txt"
                    lcDataToWrite = "Backofficecode|Firm number|DP Code|DP Id|WMS Flag|"
                Case 18 'Wms Bank Details
                    lcFileSelected = "Sample_WmsBankDetails.txt"
                    lcDataToWrite = "Backofficecode|Firm number|Bank Code|Bank Acc No.|WMS Flag|"
                Case 36
                    lcFileSelected = "Sample_MothersMaidenName.txt"
                    lcDataToWrite = "Backofficecode|Firm number|Mothers Maiden Name|"
                Case 37
                    lcFileSelected = "Sample_MothersName.txt"
                    lcDataToWrite = "Backofficecode|Firm number|Mother Name|"
                Case 38
                    lcFileSelected = "Sample_FreezeAccounts.txt"
                    lcDataToWrite = "Client ID type (CDSL/NSDL)|Client BO ID|Freeze Account(Y/N)|Freeze Remark|"
                Case 43
                    lcFileSelected = "Sample_KraFlag.txt"
                    lcDataToWrite = "CDSL BOID|KRA Flag|Holder Flag|"
                Case 48
                    lcFileSelected = "Sample_MobileForSms.txt"
                    lcDataToWrite = "CDSL BOID|Mobile Number for SMS|"
                Case 49
                    lcFileSelected = "Sample_EmailForSms.txt"
                    lcDataToWrite = "CDSL BOID|Email ID for SMS|"
                Case 51
                    lcFileSelected = "Sample_GST.txt"
                    lcDataToWrite = "Client ID type (LD/CDSL/NSDL)|Back Officecode/Client BO ID|Firm Number|Corr/Primary State Flag|Corr.State|Corr/Primary City Flag|Corr.City|Per.State Flag|Per.State|Per.City Flag|Per.City|Service State Flag|Service State|GST No Flag|GST No|Update type (ALL/LD/CDSL/NSDL)"
                Case 52
                    lcFileSelected = "Sample_AadharNo.txt"
                    lcDataToWrite = "Client ID type (LD/CDSL/NSDL)|Back Officecode/Client BO ID|Aadhar No|Holder|Update type (ALL/LD/CDSL/NSDL)|"
                Case 53
                    lcFileSelected = "Sample_SebiMTFAllow.txt"
                    lcDataToWrite = "Backofficecode|Firm number|Sebi MTF Allowed(Y/N)|Product Code|"
                ' Value 5 sits between 53 and 54 in the list, but since it is unique its position
                ' has no effect on the match.
                Case 5 'Debit Credit Interest RATE
                    lcFileSelected = "Sample_InterestRate.txt"
                    lcDataToWrite = "Backofficecode|Firm number|Debit Interest Rate|Credit Interest Rate|Product|"
                Case 54 'Email Mobile Family
                    lcFileSelected = "Sample_EmailMobileFamily.txt"
                    lcDataToWrite = "Client ID type (LD/CDSL)|Back Officecode/Client BO ID|Firm Number|Family Flag(Y/N)|Mobile Family(Self , Spouse , Dependent Children , Dependent Parents , AOP/CP)|Email Family(Self , Spouse , Dependent Children , Dependent Parents , AOP/CP)|Mobile AOP/CP|Email AOP/CP|Email Flag(Y/N)|Email ID|Mobile Flag(Y/N)|Mobile Number|Update type (ALL/LD/CDSL/NSDL)|ISD Number|"
                Case 55 'AML Category
                    lcFileSelected = "Sample_AMLCategory.txt"
                    ' Some templates add lines after the header: the first line holds the column
                    ' names and the following lines list the values accepted in one column, for
                    ' the user's reference.
                    lcDataToWrite = "Backofficecode|Firm number|AML Category|" & Environment.NewLine
                    lcDataToWrite = lcDataToWrite & "AML Category List - " & System.Environment.NewLine & "High Networth" & System.Environment.NewLine & "Trust" & System.Environment.NewLine & "Charities" & System.Environment.NewLine & "NGOS" & System.Environment.NewLine & "Org. rec. Donation" & System.Environment.NewLine & "Close Family Shareholding" & System.Environment.NewLine & "Benificial Ownership" & System.Environment.NewLine & "PEP" & System.Environment.NewLine & "Foreign Ex. Off Co." & System.Environment.NewLine & "High Risk Countries Client" & System.Environment.NewLine & "Non Face to Face Client" & System.Environment.NewLine & "Dubious Reputated Client" & System.Environment.NewLine & "Minor" & System.Environment.NewLine & "House Wife" & System.Environment.NewLine & "Senior Citizen" & System.Environment.NewLine & "Head of State (C/F)" & System.Environment.NewLine & "High Profile Politician (C/F)" & System.Environment.NewLine & "Connected Person" & System.Environment.NewLine & "Medium Networth" & System.Environment.NewLine & "Low Networth"
                Case 56 'Segment,
                    lcFileSelected = "Sample_Segment.txt"
                    lcDataToWrite = "Backofficecode|Firmnumber|Exchange|flag(D- Derivatives Segment,C-Cash Segment,L- Lending Borrowing)|SegmentActive(Y or N)|Agreement Date|Remark|"
                Case 57
                    lcFileSelected = "Sample_AuthorizationType.txt"
                    lcDataToWrite = "Backofficecode|Firm number|Authorization Type(Daily , Monthly , Quarterly) |"
                Case 58
                    lcFileSelected = "Sample_AuthorizationDate.txt"
                    lcDataToWrite = "Backofficecode|Firm number|Authorization Date(In dd/mm/yyyy format, eg. 01/01/2018)|"
                Case 59
                    lcFileSelected = "Sample_IPVTick.txt"
                    lcDataToWrite = "Backofficecode|Firm number|In-Person Verification(Y/N)|"
                Case 60
                    lcFileSelected = "Sample_SEBI10000Reten.txt"
                    lcDataToWrite = "Backofficecode|Firm number|SEBI 10000 Retention(Y/N)|"
                Case 61
                    lcFileSelected = "Sample_TeamLeader.txt"
                    lcDataToWrite = "Backofficecode|Firm number|Team Leader|"
                Case 62
                    lcFileSelected = "Sample_IntroducerCode.txt"
                    lcDataToWrite = "Backofficecode|Firm number|Introducer Code|"
                Case 63
                    lcFileSelected = "Sample_RelationshipCode.txt"
                    lcDataToWrite = "Backofficecode|Firm number|Relationship Code|"
                Case 65
                    ' Values 57 and 65 both default to Sample_AuthorizationType.txt, and 58 and 66
                    ' both to Sample_AuthorizationDate.txt, so the saved file name alone does not
                    ' show which field was chosen.
                    lcFileSelected = "Sample_AuthorizationType.txt"
                    lcDataToWrite = "Backofficecode|Firm number|Authorization Type (Daily/Monthly/Quarterly)|"
                Case 66
                    lcFileSelected = "Sample_AuthorizationDate.txt"
                    lcDataToWrite = "Backofficecode|Firm number|Authorization Date(In dd/mm/yyyy format, eg. 01/01/2018)|"
                Case 67
                    lcFileSelected = "Sample_AnnualIncome.txt"
                    ' The lines added here pair each code with its meaning, separated by a tab,
                    ' after the header line.
                    lcDataToWrite = "Client ID type (LD/CDSL)|Back Officecode/Client BO ID|Annual Income|Update type (ALL/LD/CDSL)|Networth date|" & Environment.NewLine
                    lcDataToWrite = lcDataToWrite & "Annual Income List - " & System.Environment.NewLine & "01" & vbTab & "= BELOW 1 LAC" & System.Environment.NewLine & "02" & vbTab & "= 1-5 LAC" & System.Environment.NewLine & "03" & vbTab & "= 5-10 LAC" & System.Environment.NewLine & "04" & vbTab & "= 10-25 LAC " & System.Environment.NewLine & "05" & vbTab & "= >25 LAC" & System.Environment.NewLine & "06" & vbTab & "= 25 LAC - 1 CR" & System.Environment.NewLine & "07" & vbTab & "= >1 CR"
                Case 68
                    lcFileSelected = "Sample_DPRecoveryFlag.txt"
                    lcDataToWrite = "Backofficecode|DP Id and DP Code|Firm number|DP Recovery Flag|DP Date|"
                Case 69
                    lcFileSelected = "Sample_IBTMobileClient.txt"
                    lcDataToWrite = "Back Officecode|Firm Number|Internet Trading Flag(Y/N)|CTCL Software Provider|IBT DIET|IBT WEB PORTAL|IBT MOBILE|IBT TABLET|IBT DONNET|IBT DONNET PLUS|IBT DOTNET APP|IBT DOTNET HT|IBT DOTNET HT MOBILE|IBT DOTNET LITE|IBT DOTNET IBS |IBT MOBILE EX|IBT DOTNET HT TAB|WAVE TABLET|WAVE MOBILE|" & Environment.NewLine
                    lcDataToWrite = lcDataToWrite & "CTCL Software Provider List - " & System.Environment.NewLine & "1" & vbTab & "= 1-Asian-CERC" & System.Environment.NewLine & "2" & vbTab & "= 2-FT FrontEnd" & System.Environment.NewLine & "3" & vbTab & "= 3-Reliable" & System.Environment.NewLine & "4" & vbTab & "= 4-Exchange-Next" & System.Environment.NewLine & "5" & vbTab & "= 5-Omnesys" & System.Environment.NewLine & "6" & vbTab & "= 6-Fasttrade" & System.Environment.NewLine & "7" & vbTab & "= 7-Now" & System.Environment.NewLine & "8" & vbTab & "= 8-Orion" & System.Environment.NewLine & "9" & vbTab & "= 9-LD-eQuate" & System.Environment.NewLine & "10" & vbTab & "= 10-Money Maker" & System.Environment.NewLine & "11" & vbTab & "= 11-Bolt On WEB" & System.Environment.NewLine & "12" & vbTab & "= 12-Intellect" & System.Environment.NewLine & "13" & vbTab & "= 13-Flip" & System.Environment.NewLine & "14" & vbTab & "= 14-Rupee Seed" & System.Environment.NewLine & "0" & vbTab & "= '' "
                Case 70
                    lcFileSelected = "Sample_LanguageCode.txt"
                    lcDataToWrite = "CDSL BOID|Language Code|" & Environment.NewLine
                    lcDataToWrite = lcDataToWrite & "Language code list- " & System.Environment.NewLine & "1" & vbTab & "= ASSAAMESE" & System.Environment.NewLine & "2" & vbTab & "= Bangla" & System.Environment.NewLine & "3" & vbTab & "= English" & System.Environment.NewLine & "4" & vbTab & "= Gujarathi" & System.Environment.NewLine & "5" & vbTab & "= Hindi" & System.Environment.NewLine & "6" & vbTab & "= Kannada" & System.Environment.NewLine & "7" & vbTab & "= Kashmiri" & System.Environment.NewLine & "8" & vbTab & "= Malayalam" & System.Environment.NewLine & "9" & vbTab & "= Marathi" & System.Environment.NewLine & "10" & vbTab & "= Oria" & System.Environment.NewLine & "11" & vbTab & "= Punjabi" & System.Environment.NewLine & "12" & vbTab & "= Sanskrit" & System.Environment.NewLine & "13" & vbTab & "= Sindhi" & System.Environment.NewLine & "14" & vbTab & "= Tamil" & System.Environment.NewLine & "15" & vbTab & "= Telegu" & System.Environment.NewLine & "16" & vbTab & "= Urdu" & System.Environment.NewLine & "0" & vbTab & "= '' "
                Case 71
                    lcFileSelected = "Sample_UPIID.txt"
                    lcDataToWrite = "Client Code Or Bo Id in case of cdsl |Firm Number|Bank Code|Bank Name|Bank Account Number|Bank Account Type| UPI ID|"
                Case 72
                    lcFileSelected = "Sample_CommodityItems.txt"
                    lcDataToWrite = "Client Code|Firm Number|Commodity Item|Flag|Exchange|"
                Case 73
                    lcFileSelected = "Sample_CommodityOption.txt"
                    lcDataToWrite = "Client Code|Firm Number|Commodity Option|"
                Case 74
                    lcFileSelected = "Sample_BrokerageOption.txt"
                    lcDataToWrite = "Client Code|Firm Number|Order wise Brokerage|One Side Brokerage|Delivery Brokerage|Turnover Brokerage|FO Turnover Brokerage|Pass on lot wise Brokerage|"
                Case 75
                    lcFileSelected = "Sample_DateOfBirthOption.txt"
                    lcDataToWrite = "Client Code|Firm Number|Date Of Birth (dd/MM/yyyy)|"
                Case 76
                    lcFileSelected = "Sample_SubCategory.txt"
                    lcDataToWrite = "Client Code|Firm Number|Sub Category|"
                Case 77
                    lcFileSelected = "Sample_CommoditySubCategory.txt"
                    lcDataToWrite = "Client Code|Firm Number|Commodity Sub Category|"
            End Select
            ' For example, field 37 gives gcLocalOutPutFolder followed by
            ' "/Sample_MothersName.txt", and that file ends up holding "Backofficecode|Firm
            ' number|Mother Name|".
            lcLocalOutPutTextFile = gcLocalOutPutFolder & "/" & lcFileSelected

            ' Any leftover copy from an earlier run is removed before writing.
            If File.Exists(lcLocalOutPutTextFile) Then
                File.Delete(lcLocalOutPutTextFile)
            End If

            ' Opening with append set to False writes the file from the start. The writer is
            ' closed before the copy below, so the text is flushed and the file is released.
            Dim lLocaloutputfile As New System.IO.StreamWriter(lcLocalOutPutTextFile, False)
            lLocaloutputfile.WriteLine(lcDataToWrite) ''write data to file
            lLocaloutputfile.Close()

            'Save in local
            With frmMenu.Cmdlg
                ' The save dialog starts in gcOutputfolder and proposes the sample file name, so
                ' the user only has to confirm the location.
                .Title = "Bulk Import"
                .InitialDirectory = gcOutputfolder
                .FileName = lcFileSelected
                ' CheckFileExists is off so the user can type a new file name, while
                ' CheckPathExists still requires an existing folder.
                .CheckFileExists = False
                .CheckPathExists = True
                ' On cancel the method returns at once and the temporary file stays in
                ' gcLocalOutPutFolder until the next run deletes it at the top.
                If .ShowDialog() <> Windows.Forms.DialogResult.OK Then Exit Sub
            End With

            ' An empty name means there is nothing to copy to, so the method stops without
            ' touching the temporary file.
            If frmMenu.Cmdlg.FileName = "" Then
                Exit Sub
            End If
            lcFinalTextFile = frmMenu.Cmdlg.FileName
            ' File.Copy with two arguments raises an exception when the destination exists, so an
            ' existing file at the chosen path is deleted first, which is how overwriting is
            ' confirmed through the dialog.
            If File.Exists(lcFinalTextFile) Then
                File.Delete(lcFinalTextFile)
            End If
            System.IO.File.Copy(lcLocalOutPutTextFile, lcFinalTextFile)
            ' Once copied, the temporary file is no longer needed and is removed so
            ' gcLocalOutPutFolder does not keep templates.
            File.Delete(lcLocalOutPutTextFile)
            ' The saved template is passed to Process.Start so the user sees it straight away.
            System.Diagnostics.Process.Start(lcFinalTextFile)
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Sets the "Select" cell of every row of grvwselect to 1 or 0 to follow the select-all check
    ''' box.
    ''' </summary>
    Private Sub nchkSelectAllClient_CheckStateChanged(sender As Object, e As EventArgs) Handles nchkSelectAllClient.CheckStateChanged
        Try

            Dim lIntCnt As Integer

            ' Only the Checked state selects; both Unchecked and Indeterminate fall into the Else
            ' branch and clear every row.
            If nchkSelectAllClient.CheckState = CheckState.Checked Then
                ' With zero rows the loop bound is -1 and neither loop body runs. The counter is
                ' passed to SetRowCellValue as the row handle.
                For lIntCnt = 0 To grvwselect.RowCount - 1
                    grvwselect.SetRowCellValue((lIntCnt), "Select", 1)
                Next
            Else
                For lIntCnt = 0 To grvwselect.RowCount - 1
                    grvwselect.SetRowCellValue((lIntCnt), "Select", 0)
                Next
            End If

        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Hands the import-data grid view to FrmSpreadSheet so its rows can be viewed or saved as a
    ''' spreadsheet.
    ''' </summary>
    Private Sub cmdExcel_Click(sender As Object, e As EventArgs) Handles cmdExcel.Click
        FrmSpreadSheet.ShowDocument(grVwImportData, Me, True, Nothing, Nothing, False, False, False)
    End Sub

    ''' <summary>
    ''' Shows the reference data a user needs to fill some templates: bank codes for 71, commodity
    ''' items for 72, sub categories for 76 and commodity categories for 77. Other field values
    ''' match no Case and leave lcQuery and lcFileName empty.
    ''' </summary>
    Private Sub hylnkMaster_OpenLink(sender As Object, e As DevExpress.XtraEditors.Controls.OpenLinkEventArgs) Handles hylnkMaster.OpenLink
        Try
            Dim lcReturnValue As String = ""
            Dim ldt As New DataTable
            Dim lcQuery As String = ""
            Dim lcFileName As String = ""

            Select Case leFieldList.EditValue
                Case 71
                    ' The firm chosen in leldfirmname becomes a quoted literal; each single quote
                    ' in it is doubled so the value cannot end the literal early. Bank names are
                    ' cut to their first 30 characters by substr.
                    lcQuery = " SELECT LDBO.BANKACCTS.OOWNCODE ""Bank Code"", substr(LDBO.BANKACCTS.FIBSACCT,1,30)  ""Bank Name"",LDBO.BANKACCTS.FIRMNUMBER ""Firm Number"" from LDBO.BANKACCTS@CMLDLINK where LDBO.BANKACCTS.FIRMNUMBER='" & Replace(Convert.ToString(leldfirmname.EditValue), "'", "''") & "'  "
                    lcFileName = "BankMaster.xls"
                Case 72
                    ' The column aliases in double quotes become the spreadsheet headers, and
                    ' distinct removes repeated rows. This query and the two below read every row
                    ' with no firm filter.
                    lcQuery = " SELECT distinct ccommodityitem ""Commodity Item"", cflag  ""Flag"",cexchange ""Exchange"" from tblldclcommodityitems"
                    lcFileName = "CommodityItems.xls"
                Case 76
                    ' The @cmldlink suffix names the source through a database link rather than a
                    ' local table, as in the bank query above.
                    lcQuery = " SELECT distinct csubcatcode ""Sub Category Code"", csubcatdesc  ""Sub Category Desc"" from tbllduccsubcategory@cmldlink"
                    lcFileName = "SubCategory.xls"
                Case 77
                    lcQuery = " SELECT distinct ccategorycode ""Category Code"", ccategorydesc  ""Category Desc"" from tblldcommcategory@cmldlink"
                    lcFileName = "CommodityCategory.xls"
            End Select

            ' The query runs with the logged-in user's credentials against the first entry of
            ' gcDataString, and the returned table is then handed to FrmSpreadSheet together with
            ' the file name chosen in the Select Case.
            ldt = ModDataCall.LD_DataTable(lcQuery, gcUserId, gcUserPass, gcDataString(0), lcReturnValue)

            'Send the data table to the excel sheet
            FrmSpreadSheet.ShowDocument(ldt, Me, True, lcFileName, Nothing, False, True, False)

        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
End Class
