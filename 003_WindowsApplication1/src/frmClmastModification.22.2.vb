' Builds flat delimited export files from this form's sub-controls and pushes each one out: the
' KRA director grid, the segment grid, the cheque grid, and thirty user-defined label boxes. Each
' creator fills a StringBuilder, writes it with WriteDataToFile into gcLocalOutPutFolder, then
' hands the same file name to Ftptransfer. Each returns False on a write failure, a transfer
' failure or any exception, so a caller can stop a chain of them at the first failure. Each
' creator also leaves its generated name in a form-level field. A save-dialog helper and the SQL
' text for the current transaction's document images complete the set. Option Compare Text makes
' every = comparison between strings here case-insensitive.
Option Compare Text

Imports System.IO
Imports System.Text
Imports WindowsApplication1.clsExch
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraTreeList
Imports itextsharp.text
Imports itextsharp.text.pdf
Imports DevExpress.Spreadsheet

Partial Public Class frmClmastModification
    Inherits XtraForm

    ''' <summary>
    ''' Writes one line per row of grvwkradirector, in grid order, with 27 trimmed cell values. Each
    ''' value is followed by a literal comma rather than FileSeparator, so every line ends in a
    ''' comma before its CRLF. If any of those cells returns Nothing, the ToString call throws, the
    ''' catch reports it, and the whole file is abandoned with False.
    ''' </summary>
    Private Function createkradirectordetailsfile(ByVal pfileid As String) As Boolean
        Dim filename As String
        Dim i As Integer
        Try
            Dim str As New System.Text.StringBuilder
            Dim kradirector As Integer = 0
            With lousrOtherDetails2.grvwkradirector
                For i = 0 To .RowCount - 1
                    kradirector = kradirector + 1
                    ' The IIf yields the trimmed value in both branches, so the column holds the
                    ' trimmed cell text, or nothing between the commas when the cell is blank or
                    ' only spaces.
                    str.Append(IIf(lousrOtherDetails2.grvwkradirector.GetRowCellValue(i, "NHOLDER").ToString.Trim = "", "", lousrOtherDetails2.grvwkradirector.GetRowCellValue(i, "NHOLDER").ToString.Trim) + ",")
                    str.Append(IIf(lousrOtherDetails2.grvwkradirector.GetRowCellValue(i, "NTRANSACTION").ToString.Trim = "", "", lousrOtherDetails2.grvwkradirector.GetRowCellValue(i, "NTRANSACTION").ToString.Trim) + ",")
                    str.Append(IIf(lousrOtherDetails2.grvwkradirector.GetRowCellValue(i, "CUPDATECODE").ToString.Trim = "", "", lousrOtherDetails2.grvwkradirector.GetRowCellValue(i, "CUPDATECODE").ToString.Trim) + ",")
                    str.Append(IIf(lousrOtherDetails2.grvwkradirector.GetRowCellValue(i, "CDINUID").ToString.Trim = "", "", lousrOtherDetails2.grvwkradirector.GetRowCellValue(i, "CDINUID").ToString.Trim) + ",")
                    str.Append(IIf(lousrOtherDetails2.grvwkradirector.GetRowCellValue(i, "CADDITIONALPAN").ToString.Trim = "", "", lousrOtherDetails2.grvwkradirector.GetRowCellValue(i, "CADDITIONALPAN").ToString.Trim) + ",")
                    str.Append(IIf(lousrOtherDetails2.grvwkradirector.GetRowCellValue(i, "CADDITIONALNAME").ToString.Trim = "", "", lousrOtherDetails2.grvwkradirector.GetRowCellValue(i, "CADDITIONALNAME").ToString.Trim) + ",")
                    str.Append(IIf(lousrOtherDetails2.grvwkradirector.GetRowCellValue(i, "CRELATIONSHIPCODE").ToString.Trim = "", "", lousrOtherDetails2.grvwkradirector.GetRowCellValue(i, "CRELATIONSHIPCODE").ToString.Trim) + ",")
                    str.Append(IIf(lousrOtherDetails2.grvwkradirector.GetRowCellValue(i, "CPEPSTATUSCODE").ToString.Trim = "", "", lousrOtherDetails2.grvwkradirector.GetRowCellValue(i, "CPEPSTATUSCODE").ToString.Trim) + ",")
                    str.Append(IIf(lousrOtherDetails2.grvwkradirector.GetRowCellValue(i, "CADDRESSPROOFDESC").ToString.Trim = "", "", lousrOtherDetails2.grvwkradirector.GetRowCellValue(i, "CADDRESSPROOFDESC").ToString.Trim) + ",")
                    ' The three address lines have embedded commas turned into spaces before they
                    ' are written, so an address keeps to one column. For example, "12, Main Road"
                    ' is written as "12  Main Road". The other fields are written without this
                    ' replacement.
                    str.Append(IIf(lousrOtherDetails2.grvwkradirector.GetRowCellValue(i, "CADDRESS1").ToString.Trim = "", "", lousrOtherDetails2.grvwkradirector.GetRowCellValue(i, "CADDRESS1").ToString.Trim.Replace(",", " ")) + ",")
                    str.Append(IIf(lousrOtherDetails2.grvwkradirector.GetRowCellValue(i, "CADDRESS2").ToString.Trim = "", "", lousrOtherDetails2.grvwkradirector.GetRowCellValue(i, "CADDRESS2").ToString.Trim.Replace(",", " ")) + ",")
                    str.Append(IIf(lousrOtherDetails2.grvwkradirector.GetRowCellValue(i, "CADDRESS3").ToString.Trim = "", "", lousrOtherDetails2.grvwkradirector.GetRowCellValue(i, "CADDRESS3").ToString.Trim.Replace(",", " ")) + ",")
                    str.Append(IIf(lousrOtherDetails2.grvwkradirector.GetRowCellValue(i, "CCITY").ToString.Trim = "", "", lousrOtherDetails2.grvwkradirector.GetRowCellValue(i, "CCITY").ToString.Trim) + ",")
                    str.Append(IIf(lousrOtherDetails2.grvwkradirector.GetRowCellValue(i, "CPIN").ToString.Trim = "", "", lousrOtherDetails2.grvwkradirector.GetRowCellValue(i, "CPIN").ToString.Trim) + ",")
                    str.Append(IIf(lousrOtherDetails2.grvwkradirector.GetRowCellValue(i, "CSTATE").ToString.Trim = "", "", lousrOtherDetails2.grvwkradirector.GetRowCellValue(i, "CSTATE").ToString.Trim) + ",")
                    str.Append(IIf(lousrOtherDetails2.grvwkradirector.GetRowCellValue(i, "COTHERSTATE").ToString.Trim = "", "", lousrOtherDetails2.grvwkradirector.GetRowCellValue(i, "COTHERSTATE").ToString.Trim) + ",")
                    str.Append(IIf(lousrOtherDetails2.grvwkradirector.GetRowCellValue(i, "CCOUNTRY").ToString.Trim = "", "", lousrOtherDetails2.grvwkradirector.GetRowCellValue(i, "CCOUNTRY").ToString.Trim) + ",")
                    str.Append(IIf(lousrOtherDetails2.grvwkradirector.GetRowCellValue(i, "COTHERRELATION").ToString.Trim = "", "", lousrOtherDetails2.grvwkradirector.GetRowCellValue(i, "COTHERRELATION").ToString.Trim) + ",")
                    str.Append(IIf(lousrOtherDetails2.grvwkradirector.GetRowCellValue(i, "CDESIGNATION").ToString.Trim = "", "", lousrOtherDetails2.grvwkradirector.GetRowCellValue(i, "CDESIGNATION").ToString.Trim) + ",")
                    str.Append(IIf(lousrOtherDetails2.grvwkradirector.GetRowCellValue(i, "CEMAILID").ToString.Trim = "", "", lousrOtherDetails2.grvwkradirector.GetRowCellValue(i, "CEMAILID").ToString.Trim) + ",")
                    str.Append(IIf(lousrOtherDetails2.grvwkradirector.GetRowCellValue(i, "CMOBILE").ToString.Trim = "", "", lousrOtherDetails2.grvwkradirector.GetRowCellValue(i, "CMOBILE").ToString.Trim) + ",")
                    str.Append(IIf(lousrOtherDetails2.grvwkradirector.GetRowCellValue(i, "CGENDER").ToString.Trim = "", "", lousrOtherDetails2.grvwkradirector.GetRowCellValue(i, "CGENDER").ToString.Trim) + ",")
                    str.Append(IIf(lousrOtherDetails2.grvwkradirector.GetRowCellValue(i, "CMARITIALSTATUS").ToString.Trim = "", "", lousrOtherDetails2.grvwkradirector.GetRowCellValue(i, "CMARITIALSTATUS").ToString.Trim) + ",")
                    str.Append(IIf(lousrOtherDetails2.grvwkradirector.GetRowCellValue(i, "CRESIDENTIALSTATUS").ToString.Trim = "", "", lousrOtherDetails2.grvwkradirector.GetRowCellValue(i, "CRESIDENTIALSTATUS").ToString.Trim) + ",")
                    str.Append(IIf(lousrOtherDetails2.grvwkradirector.GetRowCellValue(i, "CNAMEASPERPAN").ToString.Trim = "", "", lousrOtherDetails2.grvwkradirector.GetRowCellValue(i, "CNAMEASPERPAN").ToString.Trim) + ",")
                    str.Append(IIf(lousrOtherDetails2.grvwkradirector.GetRowCellValue(i, "CEIDNUMBER").ToString.Trim = "", "", lousrOtherDetails2.grvwkradirector.GetRowCellValue(i, "CEIDNUMBER").ToString.Trim) + ",")
                    str.Append(IIf(lousrOtherDetails2.grvwkradirector.GetRowCellValue(i, "CRELID").ToString.Trim = "", "", lousrOtherDetails2.grvwkradirector.GetRowCellValue(i, "CRELID").ToString.Trim) + ",")
                    ' vbCrLf closes the row, so a grid with two rows yields two lines of 27 values
                    ' and 27 commas each.
                    str.Append(vbCrLf)
                Next
            End With
            ' A closing line holding a single comma is always appended. With zero grid rows, the
            ' file is just that line, and it is still written and transferred.
            str.AppendLine(",")
            ' The name is built from pfileid, so "105" gives "KraDirectorDetails105.csv". It is
            ' kept in mckradirectorFileName so other code in the class can refer to the same file
            ' after this returns.
            mckradirectorFileName = String.Format("KraDirectorDetails{0}", pfileid) & ".csv"
            filename = gcLocalOutPutFolder & "\" & mckradirectorFileName
            ' The local write must succeed first, because the transfer is given only the folder
            ' and this file name. A failed write returns False here without this method's own
            ' message.
            If Not WriteDataToFile(filename, str.ToString) Then
                Return False
            End If
            ' A transfer failure, unlike a write failure, shows a message naming the Kra Director
            ' file before returning False.
            If Not Ftptransfer(gcLocalOutPutFolder, mckradirectorFileName) Then
                WaitForm.Instance("Loading...", Nothing) = False
                ZensatroShowMessage("Unable to transfer Kra Director File.", , MessageBoxButtons.OK, MessageBoxIcon.Information, Me)
                Return False
            End If
        Catch ex As Exception
            ' Every exception in building, writing or transferring ends here and is passed to
            ' CatchOperations with this form, and the method reports failure rather than
            ' rethrowing.
            CatchOperations(ex, Me)
            Return False
        End Try
        Return True
    End Function

    ''' <summary>
    ''' Writes one line per row of grvwsegment with five trimmed grid values and the current firm
    ''' number, each followed by FileSeparator. The file name is "SegmentDetails" plus pFileID plus
    ''' ".csv", and it is kept in mcSegmentFileName. It follows the same write-then-transfer
    ''' sequence and failure returns as the director file.
    ''' </summary>
    Private Function CreateSegmentFile(ByVal pFileID As String) As Boolean
        Dim filename As String
        Dim i As Integer
        Try
            Dim str As New System.Text.StringBuilder
            With lousrsegmentdetails.grvwsegment
                For i = 0 To .RowCount - 1
                    str.Append(CStr(.GetRowCellValue(i, "CEXCHANGE").ToString.Trim & FileSeparator))
                    str.Append(CStr(.GetRowCellValue(i, "CSEGMENTACTIVATED").ToString.Trim & FileSeparator))
                    str.Append(CStr(.GetRowCellValue(i, "CFLAG").ToString.Trim & FileSeparator))
                    str.Append(CStr(.GetRowCellValue(i, "CODINDIETFLAG").ToString.Trim & FileSeparator))
                    str.Append(CStr(.GetRowCellValue(i, "OPERATION").ToString.Trim & FileSeparator))
                    ' The sixth column is not taken from the grid. Every row gets the same
                    ' CurrentFirmNumber that the form holds at the time of the call.
                    str.Append(CStr(CurrentFirmNumber & FileSeparator))
                    str.Append(vbCrLf)
                Next
            End With
            ' After the rows, a line holding only FileSeparator is added. An empty segment grid
            ' still produces a file with just that line.
            str.AppendLine(FileSeparator)
            mcSegmentFileName = String.Format("SegmentDetails{0}", pFileID) & ".csv"
            filename = gcLocalOutPutFolder & "\" & mcSegmentFileName
            If Not WriteDataToFile(filename, str.ToString) Then
                Return False
            End If
            If Not Ftptransfer(gcLocalOutPutFolder, mcSegmentFileName) Then
                WaitForm.Instance("Loading...", Nothing) = False
                ZensatroShowMessage("Unable to transfer Segment File.", , MessageBoxButtons.OK, MessageBoxIcon.Information, Me)
                Return False
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
            Return False
        End Try
        Return True
    End Function
    ''' <summary>
    ''' Writes the cheque grid to "ChequeDetails" plus pFileID plus ".csv". Each written line has
    ''' eleven columns, each followed by FileSeparator: a numeric type code derived from the
    ''' description, the description itself, and nine further trimmed grid values.
    ''' </summary>
    Private Function CreateChequeFile(ByVal pFileID As String) As Boolean
        Dim filename As String
        Dim i As Integer
        Try
            Dim str As New System.Text.StringBuilder
            With lousrcheckentry.grvwsslcheckentry
                ' Rows whose description is blank after trimming produce no line at all. For
                ' example, a grid holding three rows with one empty description writes two lines.
                For i = 0 To .RowCount - 1
                    If .GetRowCellValue(i, "CDESCRIPTION").ToString.Trim <> "" Then
                        ' Option Compare Text makes these description matches case-insensitive, so
                        ' "stamp duty" maps to 4 just as "Stamp Duty" does. A non-blank
                        ' description outside these four gets an empty code column, so that row
                        ' keeps the same field count as the others.
                        If .GetRowCellValue(i, "CDESCRIPTION").ToString.Trim = "Margin Cheque Details" Then
                            str.Append(CStr("2" & FileSeparator))
                        ElseIf .GetRowCellValue(i, "CDESCRIPTION").ToString.Trim = "Stamp Duty" Then
                            str.Append(CStr("4" & FileSeparator))
                        ElseIf .GetRowCellValue(i, "CDESCRIPTION").ToString.Trim = "Proxy Stamp Duty" Then
                            str.Append(CStr("5" & FileSeparator))
                        ElseIf .GetRowCellValue(i, "CDESCRIPTION").ToString.Trim = "Margin Trading" Then
                            str.Append(CStr("6" & FileSeparator))
                        Else
                            str.Append(CStr(FileSeparator))
                        End If
                        str.Append(CStr(.GetRowCellValue(i, "CDESCRIPTION").ToString.Trim & FileSeparator))
                        str.Append(CStr(.GetRowCellValue(i, "CBANKCODE").ToString.Trim & FileSeparator))
                        ' The date and amount columns are written with whatever ToString gives for
                        ' the cell value, followed by Trim. No explicit format is applied here.
                        str.Append(CStr(.GetRowCellValue(i, "DCHEQUEDATE").ToString.Trim & FileSeparator))
                        str.Append(CStr(.GetRowCellValue(i, "CCHEQUENUMBER").ToString.Trim & FileSeparator))
                        str.Append(CStr(.GetRowCellValue(i, "NAMOUNT").ToString.Trim & FileSeparator))
                        str.Append(CStr(.GetRowCellValue(i, "CBANKNAME").ToString.Trim & FileSeparator))
                        str.Append(CStr(.GetRowCellValue(i, "CCHECKBOUNCE").ToString.Trim & FileSeparator))
                        str.Append(CStr(.GetRowCellValue(i, "CBANKACCOUNTNUMBER").ToString.Trim & FileSeparator))
                        str.Append(CStr(.GetRowCellValue(i, "CBSERIESCODE").ToString.Trim & FileSeparator))
                        str.Append(CStr(.GetRowCellValue(i, "CDEPOSITBANKCODE").ToString.Trim & FileSeparator))
                        str.Append(vbCrLf)
                    End If
                Next
            End With
            ' The closing separator-only line and the write-then-transfer steps match the segment
            ' file, with the name kept in mcChequeFileName.
            str.AppendLine(FileSeparator)
            mcChequeFileName = String.Format("ChequeDetails{0}", pFileID) & ".csv"
            filename = gcLocalOutPutFolder & "\" & mcChequeFileName
            If Not WriteDataToFile(filename, str.ToString) Then
                Return False
            End If
            If Not Ftptransfer(gcLocalOutPutFolder, mcChequeFileName) Then
                WaitForm.Instance("Loading...", Nothing) = False
                ZensatroShowMessage("Unable to transfer Cheque File.", , MessageBoxButtons.OK, MessageBoxIcon.Information, Me)
                Return False
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
            Return False
        End Try
        Return True
    End Function

    ''' <summary>
    ''' Writes a single record from the thirty user-defined text boxes, in order 1 to 30, each
    ''' followed by FileSeparator. Unlike the grid files, the values are taken from Text without
    ''' trimming.
    ''' </summary>
    Private Function CreateUserDefinedFile(ByVal pFileID As String) As Boolean
        Dim filename As String
        Try
            Dim str As New System.Text.StringBuilder
            str.Append(CStr(lousruserdefined.ctxtldlabelidentifier1.Text & FileSeparator))
            str.Append(CStr(lousruserdefined.ctxtldlabelidentifier2.Text & FileSeparator))
            str.Append(CStr(lousruserdefined.ctxtldlabelidentifier3.Text & FileSeparator))
            str.Append(CStr(lousruserdefined.ctxtldlabelidentifier4.Text & FileSeparator))
            str.Append(CStr(lousruserdefined.ctxtldlabelidentifier5.Text & FileSeparator))
            str.Append(CStr(lousruserdefined.ctxtldlabelidentifier6.Text & FileSeparator))
            str.Append(CStr(lousruserdefined.ctxtldlabelidentifier7.Text & FileSeparator))
            str.Append(CStr(lousruserdefined.ctxtldlabelidentifier8.Text & FileSeparator))
            str.Append(CStr(lousruserdefined.ctxtldlabelidentifier9.Text & FileSeparator))
            str.Append(CStr(lousruserdefined.ctxtldlabelidentifier10.Text & FileSeparator))
            str.Append(CStr(lousruserdefined.ctxtldlabelidentifier11.Text & FileSeparator))
            str.Append(CStr(lousruserdefined.ctxtldlabelidentifier12.Text & FileSeparator))
            str.Append(CStr(lousruserdefined.ctxtldlabelidentifier13.Text & FileSeparator))
            str.Append(CStr(lousruserdefined.ctxtldlabelidentifier14.Text & FileSeparator))
            str.Append(CStr(lousruserdefined.ctxtldlabelidentifier15.Text & FileSeparator))
            str.Append(CStr(lousruserdefined.ctxtldlabelidentifier16.Text & FileSeparator))
            str.Append(CStr(lousruserdefined.ctxtldlabelidentifier17.Text & FileSeparator))
            str.Append(CStr(lousruserdefined.ctxtldlabelidentifier18.Text & FileSeparator))
            str.Append(CStr(lousruserdefined.ctxtldlabelidentifier19.Text & FileSeparator))
            str.Append(CStr(lousruserdefined.ctxtldlabelidentifier20.Text & FileSeparator))
            str.Append(CStr(lousruserdefined.ctxtldlabelidentifier21.Text & FileSeparator))
            str.Append(CStr(lousruserdefined.ctxtldlabelidentifier22.Text & FileSeparator))
            str.Append(CStr(lousruserdefined.ctxtldlabelidentifier23.Text & FileSeparator))
            str.Append(CStr(lousruserdefined.ctxtldlabelidentifier24.Text & FileSeparator))
            str.Append(CStr(lousruserdefined.ctxtldlabelidentifier25.Text & FileSeparator))
            str.Append(CStr(lousruserdefined.ctxtldlabelidentifier26.Text & FileSeparator))
            str.Append(CStr(lousruserdefined.ctxtldlabelidentifier27.Text & FileSeparator))
            str.Append(CStr(lousruserdefined.ctxtldlabelidentifier28.Text & FileSeparator))
            str.Append(CStr(lousruserdefined.ctxtldlabelidentifier29.Text & FileSeparator))
            str.Append(CStr(lousruserdefined.ctxtldlabelidentifier30.Text & FileSeparator))
            ' There is no CRLF between the thirty values. AppendLine adds one more separator and
            ' then ends the only line, so thirty empty boxes give thirty-one separators followed
            ' by a newline. The file name is "UserDefinedDetails" plus pFileID plus ".csv", and it
            ' is kept in mcUserDefinedFileName.
            str.AppendLine(FileSeparator)
            mcUserDefinedFileName = String.Format("UserDefinedDetails{0}", pFileID) & ".csv"
            filename = gcLocalOutPutFolder & "\" & mcUserDefinedFileName
            If Not WriteDataToFile(filename, str.ToString) Then
                Return False
            End If
            If Not Ftptransfer(gcLocalOutPutFolder, mcUserDefinedFileName) Then
                WaitForm.Instance("Loading...", Nothing) = False
                ZensatroShowMessage("Unable to transfer User Defined File.", , MessageBoxButtons.OK, MessageBoxIcon.Information, Me)
                Return False
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
            Return False
        End Try
        Return True
    End Function
    ''' <summary>
    ''' Opens a save dialog that lists CSV files and proposes title plus ".csv" as the name. It
    ''' returns the full chosen path, or an empty string when the user closes the dialog any other
    ''' way than OK, so callers must test for "" before writing.
    ''' </summary>
    Private Function ShowSaveFileDialog(ByVal title As String) As String
        Dim sfd As New SaveFileDialog()
        sfd.Filter = "CSV files (*.csv)|*.csv"
        sfd.FileName = title & ".csv"
        If sfd.ShowDialog() = DialogResult.OK Then
            Return sfd.FileName
        Else
            Return ""
        End If

    End Function

    ''' <summary>
    ''' Returns the SQL text for the document images of the current transaction.
    ''' CurrentCommonClientNumber and CurrentTransNumber are concatenated straight into the text,
    ''' both in the WITH block and in the outer WHERE. The query therefore reflects whatever those
    ''' values hold at the moment this is called.
    ''' </summary>
    Public Function GetDocImgQueryCommon() As String
        ' The temp block finds the highest npunchcount for each noptionno of this client and
        ' transaction. The outer select joins back on both npunchcount and noptionno, so only that
        ' punch's image rows come back, joined to tblclupdate on client, transaction and firm.
        ' DECODE maps each noptionno to a group number from 0 to 5 and to a display name; for
        ' example, 19 gives OptionNo 2 and "Id Proof", and 22 gives 5 and "Annual Income". A
        ' number not listed gets NULL in both, since neither DECODE has a default. The quoted
        ' aliases keep their mixed case as column names.
        Return " with temp as " &
   "   (   select max(npunchcount) as npunchcount , noptionno from tblclupdateimages " &
   "where ncommonclientnumber = " & CurrentCommonClientNumber & "  " &
   "   and ntrannumber = " & CurrentTransNumber & "  " &
   " group by noptionno " &
   " ) " &
   " select cldetail.ntrannumber           as ""TranNumber"", " &
   "       cldetail.ncommonclientnumber   as ""CommonClientNumber"" , " &
   "       decode(cldetail.noptionno,13,0,15,0,23,0, " &
   "            12,1,20,1,  " &
   "            3,2,4,2,19,2,  " &
   "            1,3,10,3,2,3,  " &
   "            5,4,6,4,7,4,9,4,18,4,17,4,21,4, " &
   "            11,5,14,5,16,5,8,5,22,5) " &
   "  as ""OptionNo"", " &
   "            cldetail.noptionno   as ""DocOptionNo"", " &
   "            decode(cldetail.noptionno,13,'Signature',15,'Name', 23,'Delinking', " &
   "            12,'Nominee',20,'DP Nominee',  " &
   "             3,'Address',4,'Contact',19,'Id Proof', " &
   "             1,'Bank Detail',10,'Exposure',2,'Dp Detail',  " &
   "             5,'POA',6,'Third Party Auth',7,'Trade AC Closure',9,'Dormant AC Activate',18,'Demat AC Closure',17,'PAN Change', 21,'Authorisation', " &
   "             11,'SMS Activation',14,'E-Contract',16,'Online Diet',8,'Segment',22 ,'Annual Income') " &
   "    as ""OptionName"", " &
   "      cldetail.pimage                as ""FormZip"", " &
   "      cldetail.bdocattached          as ""DocZip"", " &
   "      cldetail.imagetype             as ""Imagetype"" , " &
   "      cldetail.cfirmnumber           as ""FirmNumber"" " &
   " from tblclupdateimages cldetail " &
   "inner join tblclupdate clmain on cldetail.ncommonclientnumber =  " &
   "                                clmain.ncommonclientnumber  " &
   "                            and cldetail.ntrannumber = clmain.ntrannumber  " &
   "                            and cldetail.cfirmnumber = clmain.cfirmnumber " &
   "inner join temp a1 on a1.npunchcount = cldetail.npunchcount  " &
   "and a1.noptionno = cldetail.noptionno " &
   " where cldetail.ncommonclientnumber = " & CurrentCommonClientNumber & " and cldetail.ntrannumber = " & CurrentTransNumber & " order by cldetail.ntrannumber,cldetail.noptionno "
    End Function
End Class
