' Exports the institutional client being edited on this form into seven delimited text files and,
' if the user agrees, asks the data service to load them. The flow runs in a fixed order: it
' checks the export path, then (in ADD mode only) checks for a duplicate file entry, and builds a
' shared name suffix from the export file code and today's date. It then writes the client master
' record, followed by one file each for the exchange-settings, segment, product, jobbing, turnover
' and extra brokerage grids. Finally it confirms every file exists and passes the file names to
' ProcessData. Every file lives in _InstDatafilespath, separates fields with Mychar, and stamps
' each grid row with the firm code from leldfirmname. Option Compare Text makes string equality
' tests here, such as the "ADD" and "OK" checks, ignore case.
Option Compare Text

Imports CCMService.Common.Extensions
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository

Partial Public Class frmclmastinst
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Any exception raised while building or processing the files is caught at the end and shown
    ''' through ShowErrorDialog. Files written before the failure are not removed.
    ''' </summary>
    Private Sub btnexporttextfile_Click() Handles Me.ExportTextFileClicked
        Try
            ' WorkOn_PathSettings decides whether the export may go ahead for the configured
            ' client export path. A False result returns before any file is created or the
            ' database is queried.
            Dim ldpath As String = globalconstants.Txt_Export_Client_Path

            If WorkOn_PathSettings(ldpath) = False Then
                Exit Sub
            End If

            Dim ParaField As New ArrayList()
            Dim Dsgltid As DataTable
            Dim Dss As DataRow()
            Dim ldstrsgltid As String
            Dim lddtsstr1 As String, lddtsstr As String, lddtsstr4 As String
            Dim lddtsstr5 As String, lddtsstr6 As String, lddtsstr10 As String
            Dim lddtsstr11 As String, lddtsstr13 As String, lddtsstr14 As String
            Dim lddtsstr15 As String
            Dim lddtsstr2 As String
            Dim lddtsstr3 As String
            Dim lddtsstr7 As String
            Dim lddtsstr8 As String
            Dim lddtsstr9 As String
            Dim lddtsstr16 As String
            Dim lddtsstr17 As String
            Dim lddtsstr18 As String
            Dim lsInfile As String, exportfilecode As String
            Dim filecode As DataTable
            Dim strErr As String
            Dim lsresult As String

            'fetch file code
            lddtsstr11 = ""
            lddtsstr15 = ""
            lddtsstr1 = ""
            lddtsstr13 = ""
            lddtsstr14 = ""
            ' In ADD mode, query 13 looks up an existing file entry by download code and terminal
            ' ID, and any returned row blocks the export. A Nothing table or a table with zero
            ' rows lets the export continue.
            If (mEditMode = "ADD") Then
                lsInfile = _clientBaseServices.getInstitutionalClientMast(_nccServicecode, 13, "", "", "", ctxtLDowncode.Text.Trim, ctxtLDTerminalID.Text.Trim, "", "", "", "", "", "", _branchcode)
                filecode = DirectCast(_CcmdataFunctions.GetData(lsInfile, _paramxmlstr, _userIp, _userId(0), strErr, _branchcode), DataTable)
                If (filecode IsNot Nothing) Then
                    If (filecode.Rows.Count <> 0) Then
                        XtraMessageBox.Show("File Entry with Download Code ", _GProd_name1 + Me.Text)
                        Exit Sub
                    End If
                End If
            End If

            ' The suffix is the export file code followed by the date as eight digits in ddMMyyyy
            ' order. For example, with code "E" the master file becomes "CLMSTE" plus those eight
            ' digits. Every other file name reuses this suffix, so all seven files of one export
            ' share it.
            exportfilecode = GetExportFileCode()

            lddtsstr15 = Format(Now, "ddMMyyyy") & ""
            lddtsstr15 = exportfilecode & lddtsstr15
            lddtsstr14 = "CLMST" & lddtsstr15
            ' lddtsstr13 keeps the master file name for the later existence check and the IFILE
            ' parameter.
            lddtsstr13 = lddtsstr14

            ' Each file is opened with append set to False, so a same-day re-export overwrites it,
            ' and the system's default ANSI code page is used. The folder and name are joined with
            ' &, so _InstDatafilespath must already end with a path separator.
            Using swr As New IO.StreamWriter(_InstDatafilespath & lddtsstr14, False, System.Text.Encoding.Default)
            ' The whole client master is one line of positional fields, each followed by Mychar,
            ' including the last. Adding, removing or reordering a field shifts every field after
            ' it for whatever reads the file.
            lddtsstr1 = ""
            lddtsstr1 = lddtsstr1 + ctxtClientCode.Text.Trim + Mychar
            lddtsstr1 = lddtsstr1 + ctxtldClientname.Text.Trim + Mychar
            lddtsstr1 = lddtsstr1 + ctxtGenfirstname.Text.Trim + Mychar
            lddtsstr1 = lddtsstr1 + ctxtGenmiddlename.Text.Trim + Mychar
            lddtsstr1 = lddtsstr1 + ctxtGenlastname.Text.Trim + Mychar
            lddtsstr1 = lddtsstr1 + ctxtgenmobileno.Text.Trim + Mychar
            lddtsstr1 = lddtsstr1 + ctxtisdstdcode.Text.Trim + Mychar
            lddtsstr1 = lddtsstr1 + ctxtGenpan.Text.Trim + Mychar
            lddtsstr1 = lddtsstr1 + ctxttelephone2.Text.Trim + Mychar
            lddtsstr1 = lddtsstr1 + ctxttelephone1.Text.Trim + Mychar
            lddtsstr1 = lddtsstr1 + ctxtGencorreline1.Text.Trim + Mychar
            lddtsstr1 = lddtsstr1 + ctxtGencorreline2.Text.Trim + Mychar
            lddtsstr1 = lddtsstr1 + ctxtGencorreline3.Text.Trim + Mychar
            lddtsstr1 = lddtsstr1 + ctxtGencorrecity.Text.Trim + Mychar
            lddtsstr1 = lddtsstr1 + ctxtGencorrepin.Text.Trim + Mychar
            ' For lookup editors, the stored EditValue key is written, not the displayed text.
            lddtsstr1 = lddtsstr1 & leGencorrestate.EditValue.Trim + Mychar
            lddtsstr1 = lddtsstr1 & leGencorrecountry.EditValue.Trim + Mychar
            lddtsstr1 = lddtsstr1 + ctxtGencorreemail.Text.Trim + Mychar
            lddtsstr1 = lddtsstr1 + ctxtGenpermline1.Text.Trim + Mychar
            lddtsstr1 = lddtsstr1 + ctxtGenpermline2.Text.Trim + Mychar
            lddtsstr1 = lddtsstr1 + ctxtGenpermline3.Text.Trim + Mychar
            lddtsstr1 = lddtsstr1 + ctxtGenpermcity.Text.Trim + Mychar
            lddtsstr1 = lddtsstr1 + ctxtGenpermpin.Text.Trim + Mychar
            lddtsstr1 = lddtsstr1 & leGenpermstate.EditValue.Trim + Mychar
            lddtsstr1 = lddtsstr1 & leGenpermcountry.EditValue.Trim + Mychar
            lddtsstr1 = lddtsstr1 & leGenprefix.EditValue.Trim + Mychar
            lddtsstr1 = lddtsstr1 & leservicestate.EditValue.trim + Mychar
            lddtsstr1 = lddtsstr1 & lelduccclientcategory.EditValue.Trim + Mychar


            ' Each check box becomes "1" when ticked and "0" otherwise.
            lddtsstr1 = lddtsstr1 & IIf(chkldInstitutaionalclient.Checked = True, "1", "0") + Mychar
            lddtsstr1 = lddtsstr1 & IIf(chkldonesidebrok.Checked = True, "1", "0") + Mychar
            lddtsstr1 = lddtsstr1 & IIf(chkldFiiclient.Checked = True, "1", "0") + Mychar
            lddtsstr1 = lddtsstr1 & IIf(chklddeliverybrok.Checked = True, "1", "0") + Mychar
            lddtsstr1 = lddtsstr1 & IIf(chkldWarehousingclient.Checked = True, "1", "0") + Mychar
            lddtsstr1 = lddtsstr1 & IIf(chkldcashturnbrok.Checked = True, "1", "0") + Mychar
            lddtsstr1 = lddtsstr1 & IIf(chkldnriclient.Checked = True, "1", "0") + Mychar
            lddtsstr1 = lddtsstr1 & IIf(chkldfoturnover.Checked = True, "1", "0") + Mychar
            lddtsstr1 = lddtsstr1 & IIf(chkldmarginclient.Checked = True, "1", "0") + Mychar
            lddtsstr1 = lddtsstr1 & IIf(chkldstorenetretain4.Checked = True, "1", "0") + Mychar
            lddtsstr1 = lddtsstr1 & IIf(chkldportfolio.Checked = True, "1", "0") + Mychar
            lddtsstr1 = lddtsstr1 & IIf(chkldinstpagebreak.Checked = True, "1", "0") + Mychar
            lddtsstr1 = lddtsstr1 & IIf(chkldServicetax.Checked = True, "1", "0") + Mychar
            lddtsstr1 = lddtsstr1 & IIf(chkldTurnovertax.Checked = True, "1", "0") + Mychar
            lddtsstr1 = lddtsstr1 & IIf(chkldStampcharges.Checked = True, "1", "0") + Mychar
            lddtsstr1 = lddtsstr1 & IIf(chkldOthercharges.Checked = True, "1", "0") + Mychar
            lddtsstr1 = lddtsstr1 & IIf(chkldSTTtax.Checked = True, "1", "0") + Mychar

            lddtsstr1 = lddtsstr1 + ctxtcontractheaderline1.Text.Trim + Mychar
            lddtsstr1 = lddtsstr1 + ctxtcontractheaderline2.Text.Trim + Mychar
            lddtsstr1 = lddtsstr1 + ctxtcontractheaderline3.Text.Trim + Mychar
            lddtsstr1 = lddtsstr1 + ctxtcontractheaderline4.Text.Trim + Mychar
            lddtsstr1 = lddtsstr1 + ctxtcontractheaderline5.Text.Trim + Mychar

            lddtsstr1 = lddtsstr1 + ctxtbsecustodian.Text.Trim + Mychar
            lddtsstr1 = lddtsstr1 + ctxtnsecustodian.Text.Trim + Mychar
            lddtsstr1 = lddtsstr1 + ctxtMCXCash.Text.Trim + Mychar
            lddtsstr1 = lddtsstr1 + ctxtNseFoCustodian.Text.Trim + Mychar
            lddtsstr1 = lddtsstr1 + ctxtBseFoCustodian.Text.Trim + Mychar
            lddtsstr1 = lddtsstr1 + ctxtMCXFoCustodian.Text.Trim + Mychar

            ' The STP provider is optional. When its display text is blank, an empty field is
            ' still written so later positions stay aligned.
            If leldstpprovider.Text.Trim = "" Then
                lddtsstr1 = lddtsstr1 + Mychar
            Else
                lddtsstr1 = lddtsstr1 & leldstpprovider.EditValue.Trim + Mychar
            End If

            lddtsstr1 = lddtsstr1 & IIf(chkldstptradebreakup.Checked = True, "1", "0") + Mychar
            lddtsstr1 = lddtsstr1 + ctxtldclientexchangecode.Text.Trim + Mychar
            lddtsstr1 = lddtsstr1 + ctxtSEBIregistration.Text.Trim + Mychar
            lddtsstr1 = lddtsstr1 + ctxtldfundsmanagercode.Text.Trim + Mychar
            lddtsstr1 = lddtsstr1 + ctxtldcustodiansebi.Text.Trim + Mychar
            lddtsstr1 = lddtsstr1 + ctxtldinstBackofficecode.Text.Trim + Mychar
            lddtsstr1 = lddtsstr1 & IIf(chkParentscheme.Checked = True, "1", "0") + Mychar
            lddtsstr1 = lddtsstr1 + ctxt6A7Abankcode.Text.Trim + Mychar
            lddtsstr1 = lddtsstr1 & IIf(ctxt6A7Ataxesinclusive.Checked = True, "1", "0") + Mychar

            lddtsstr1 = lddtsstr1 + ctxtomgeoAcronym.Text.Trim + Mychar
            lddtsstr1 = lddtsstr1 & IIf(chkomgeoClient.Checked = True, "1", "0") + Mychar
            lddtsstr1 = lddtsstr1 + ctxtkraregno.Text.Trim + Mychar
            lddtsstr1 = lddtsstr1 + ctxtkraregplace.Text.Trim + Mychar
            ' The date picker's Text is written, so the date format follows the control's display
            ' format.
            lddtsstr1 = lddtsstr1 + ddpkraregdate.Text.Trim + Mychar
            lddtsstr1 = lddtsstr1 + ctxtkraregauthority.Text.Trim + Mychar
            lddtsstr1 = lddtsstr1 + ctxttelephone3.Text.Trim + Mychar
            lddtsstr1 = lddtsstr1 + ctxtfaxnumber.Text.Trim + Mychar
            lddtsstr1 = lddtsstr1 + ctxtpager.Text.Trim + Mychar
            lddtsstr1 = lddtsstr1 + ctxtcorrisdno.Text.Trim + Mychar
            lddtsstr1 = lddtsstr1 + ctxtcorrSTDno.Text.Trim + Mychar
            lddtsstr1 = lddtsstr1 + ctxtcorrTelephone1.Text.Trim + Mychar
            lddtsstr1 = lddtsstr1 + ctxtgstno.Text.Trim + Mychar
            lddtsstr1 = lddtsstr1 & IIf(chkntdsonbrokerage.Checked = True, "1", "0") + Mychar
            lddtsstr1 = lddtsstr1 + ctxtldemailcc.Text.Trim + Mychar
            lddtsstr1 = lddtsstr1 + ctxtemailbcc.Text.Trim + Mychar
            lddtsstr1 = lddtsstr1 + ctxtldfamilycode.Text.Trim + Mychar
            lddtsstr1 = lddtsstr1 + ctxtldsubgroupcode.Text.Trim + Mychar

            lddtsstr1 = lddtsstr1 & IIf(chkShowInclGSTVal.Checked = True, "1", "0") + Mychar
            lddtsstr1 = lddtsstr1 & IIf(chkldpassonlotbrok.Checked = True, "1", "0") + Mychar


            ' WriteLine adds its own line break after the "<##>" marker, so the record is followed
            ' by the marker and a blank line.
            swr.WriteLine(lddtsstr1)
            swr.WriteLine("<##>" + Chr(13) + Chr(10))
            swr.Close()
            End Using

            ' lddtsstr11 is reused further down for the turnover file. The exchange-settings name
            ' is therefore also kept in lddtsstr12, which the existence check and IFILE1 rely on.
            lddtsstr11 = "CLINF" + lddtsstr15

            lddtsstr12 = "CLINF" + lddtsstr15

            ' CloseEditor commits any cell still being edited, so a value the user has typed but
            ' not yet left is included in the export.
            Grvwldexchsettings.CloseEditor()
            Dim isValidclientexchangepro As Boolean = Grvwldexchsettings.ValidateEditor()

            Dsgltid = Nothing
            ' Query 14, given the client code and firm, returns rows keyed by CLIENTCODE. These
            ' supply the segment, GL code, GL type and LISJAVA fields for each exchange-settings
            ' row.
            lsInfile = _clientBaseServices.getInstitutionalClientMast(_nccServicecode, 14, "", CStr(_gClientcode), leldfirmname.EditValue.ToString(), "", "", "", "", "", "", "", "", _branchcode)
            Dsgltid = DirectCast(_CcmdataFunctions.GetData(lsInfile, _paramxmlstr, _userIp, _userId(0), strErr, _branchcode), DataTable)
            Using sw As New IO.StreamWriter(_InstDatafilespath & lddtsstr11, False, System.Text.Encoding.Default)

            '****Exchange codes setting for futures & option

            For intRow As Integer = 0 To (Grvwldexchsettings.RowCount - 1)
                With Grvwldexchsettings
                    If (.GetRowCellValue(intRow, "DPCLNT")).ToString.Trim = "" Then
                        Exit For
                    End If
                    lddtsstr1 = ""
                    lddtsstr1 = lddtsstr1 & .GetRowCellValue(intRow, "DPCLNT") + Mychar
                    ' Only the first character of these code columns is written; for example,
                    ' "Yes" becomes "Y". Each such cell must therefore hold at least one
                    ' character, otherwise Substring throws and the outer Catch ends the export
                    ' partway through.
                    lddtsstr1 = lddtsstr1 + (.GetRowCellValue(intRow, "FNCODE")).ToString.Substring(0, 1) + Mychar
                    lddtsstr1 = lddtsstr1 + (.GetRowCellValue(intRow, "FLOPT")).ToString.Substring(0, 1) + Mychar
                    lddtsstr1 = lddtsstr1 + (.GetRowCellValue(intRow, "DGEN")).ToString.Substring(0, 1) + Mychar
                    lddtsstr1 = lddtsstr1 + (.GetRowCellValue(intRow, "NSFF")).ToString.Substring(0, 1) + Mychar
                    lddtsstr1 = lddtsstr1 + (.GetRowCellValue(intRow, "BSEFO")).ToString.Substring(0, 1) + Mychar
                    lddtsstr1 = lddtsstr1 + (.GetRowCellValue(intRow, "BSX")).ToString.Substring(0, 1) + Mychar
                    lddtsstr1 = lddtsstr1 + (.GetRowCellValue(intRow, "EOPT")).ToString.Substring(0, 1) + Mychar

                    lddtsstr1 = lddtsstr1 + (.GetRowCellValue(intRow, "MCXCM")).ToString.Substring(0, 1) + Mychar
                    lddtsstr1 = lddtsstr1 + (.GetRowCellValue(intRow, "MCXFO")).ToString.Substring(0, 1) + Mychar
                    lddtsstr1 = lddtsstr1 + (.GetRowCellValue(intRow, "MCXCDS")).ToString.Substring(0, 1) + Mychar

                    lddtsstr1 = lddtsstr1 + (.GetRowCellValue(intRow, "NCDX")).ToString.Substring(0, 1) + Mychar
                    lddtsstr1 = lddtsstr1 + (.GetRowCellValue(intRow, "CONTCD")).ToString.Substring(0, 1) + Mychar
                    lddtsstr1 = lddtsstr1 + (.GetRowCellValue(intRow, "NSECDS")).ToString.Substring(0, 1) + Mychar
                    lddtsstr1 = lddtsstr1 + (.GetRowCellValue(intRow, "BSECDS")).ToString.Substring(0, 1) + Mychar
                    lddtsstr1 = lddtsstr1 + leldfirmname.EditValue.ToString.Trim + Mychar
                    ' Apostrophes in the client code are doubled so they do not break the
                    ' DataTable.Select filter expression. Only the first matching row is used.
                    Dss = Dsgltid.Select("CLIENTCODE='" & _
                    (.GetRowCellValue(intRow, "DPCLNT")).ToString.Replace("'", "''") + "'")
                    If Dss.Length > 0 Then
                        lddtsstr1 = lddtsstr1 + Dss(0).Item("LSEGCODE").ToString.Trim + Mychar
                        lddtsstr1 = lddtsstr1 + Dss(0).Item("LSGLCODE").ToString.Trim + Mychar
                        lddtsstr1 = lddtsstr1 + Dss(0).Item("LSGLTYPE").ToString.Trim + Mychar
                    Else
                        lddtsstr1 = lddtsstr1 + "" + Mychar
                        lddtsstr1 = lddtsstr1 + "" + Mychar
                        lddtsstr1 = lddtsstr1 + "" + Mychar
                    End If

                    lddtsstr1 = lddtsstr1 + (.GetRowCellValue(intRow, "CLANCD")).ToString.Substring(0, 1) + Mychar
                    lddtsstr1 = lddtsstr1 + (.GetRowCellValue(intRow, "GLCODE")).ToString.Trim + Mychar
                    lddtsstr1 = lddtsstr1 + (.GetRowCellValue(intRow, "DPID")).ToString.Trim + Mychar
                    lddtsstr1 = lddtsstr1 + (.GetRowCellValue(intRow, "BOCODE")).ToString.Substring(0, 1) + Mychar
                    lddtsstr1 = lddtsstr1 & .GetRowCellValue(intRow, "TCODE").Substring(0, 1) + Mychar

                    ' A constant "0" and three empty fields fill fixed positions in the
                    ' exchange-settings layout.
                    lddtsstr1 = lddtsstr1 + ("0" + Mychar)
                    lddtsstr1 = lddtsstr1 + "" + Mychar
                    lddtsstr1 = lddtsstr1 + "" + Mychar
                    lddtsstr1 = lddtsstr1 + "" + Mychar

                    lddtsstr1 = lddtsstr1 + (.GetRowCellValue(intRow, "SLACNT")).ToString.Trim + Mychar
                    lddtsstr1 = lddtsstr1 + (.GetRowCellValue(intRow, "SLREFCODE")).ToString.Trim + Mychar
                    lddtsstr1 = lddtsstr1 + (.GetRowCellValue(intRow, "PROTY")).ToString.Trim + Mychar

                    ' LISJAVA comes from the same matched row, or is left empty when there was no
                    ' match.
                    If Dss.Length > 0 Then
                        lddtsstr1 = lddtsstr1 + Dss(0).Item("LISJAVA").ToString.Trim + Mychar
                    Else
                        lddtsstr1 = lddtsstr1 + "" + Mychar
                    End If

                    lddtsstr1 = lddtsstr1 + (.GetRowCellValue(intRow, "PRCODE")).ToString.Trim + Mychar
                    sw.WriteLine(lddtsstr1)
                End With

            Next
            lddtsstr1 = ""
            ' "<EOF>" ends the exchange-settings file after the last exported row.
            sw.WriteLine("<EOF>")
            sw.Close()
            End Using

            ' The segment file uses prefix CLISG. lddtsstr9 keeps its name for the existence check
            ' and IFILE2.
            lddtsstr10 = "CLISG" + lddtsstr15
            lddtsstr9 = lddtsstr10
            Using Sw2 As New IO.StreamWriter(_InstDatafilespath & lddtsstr10, False, System.Text.Encoding.Default)

            lddtsstr16 = ""
            lddtsstr17 = ""
            grvwldsegmentinformation.CloseEditor()
            Dim isValidsegmentinfo As Boolean = grvwldsegmentinformation.ValidateEditor()
            With grvwldsegmentinformation
                For intRow As Integer = 0 To (.RowCount - 1)
                    ' A row whose SEGCODE is Nothing is skipped and the loop goes on, whereas a
                    ' blank SEGCODE ends the loop.
                    If .GetRowCellValue(intRow, "SEGCODE") IsNot Nothing Then
                        If (.GetRowCellValue(intRow, "SEGCODE")).ToString.Trim = "" Then
                            Exit For
                        End If
                        lddtsstr1 = ""
                        lddtsstr1 = lddtsstr1 & .GetRowCellValue(intRow, "SEGCODE") + Mychar
                        lddtsstr1 = lddtsstr1 & .GetRowCellValue(intRow, "SEGNAME") + Mychar
                        lddtsstr1 = lddtsstr1 + (.GetRowCellValue(intRow, "NSFF")).ToString.Substring(0, 1) + Mychar
                        lddtsstr1 = lddtsstr1 + leldfirmname.EditValue.ToString.Trim + Mychar
                        ' A blank date gives an empty field. Otherwise the first ten characters of
                        ' the cell's string form are written, which drops any time part when the
                        ' date portion is ten characters long.
                        If (.GetRowCellValue(intRow, "OPENDATE")).ToString.Trim = "" Then
                            lddtsstr1 = lddtsstr1 + Mychar
                        Else
                            lddtsstr1 = lddtsstr1 + (.GetRowCellValue(intRow, "OPENDATE")).ToString.Substring(0, 10) + Mychar
                        End If
                        If (.GetRowCellValue(intRow, "CLOSEDATE")).ToString.Trim = "" Then
                            lddtsstr1 = lddtsstr1 + Mychar
                        Else
                            lddtsstr1 = lddtsstr1 + (.GetRowCellValue(intRow, "CLOSEDATE")).ToString.Substring(0, 10) + Mychar
                        End If
                        lddtsstr1 = lddtsstr1 + (.GetRowCellValue(intRow, "COMMENTS")).ToString.Trim + Mychar
                        lddtsstr1 = lddtsstr1 + (.GetRowCellValue(intRow, "PRODGRP")).ToString.Trim + Mychar
                        lddtsstr1 = lddtsstr1 + (.GetRowCellValue(intRow, "PRODGRPNAME")).ToString.Trim + Mychar
                        lddtsstr1 = lddtsstr1 + (.GetRowCellValue(intRow, "REMARKS")).ToString.Trim + Mychar
                        ' Three trailing empty fields complete the segment row layout.
                        lddtsstr1 = lddtsstr1 + Mychar
                        lddtsstr1 = lddtsstr1 + Mychar
                        lddtsstr1 = lddtsstr1 + Mychar
                        Sw2.WriteLine(lddtsstr1)
                    End If
                Next
            End With
            Sw2.WriteLine("<EOF>")
            Sw2.Close()
            End Using

            '*** Product Information
            lddtsstr5 = "CLIPR" & lddtsstr15
            lddtsstr6 = lddtsstr5
            Using Sw1 As New IO.StreamWriter(_InstDatafilespath & lddtsstr5, False, System.Text.Encoding.Default)
            grvwldproductinformation.CloseEditor()
            grvwldproductinformation.ValidateEditor()

            With grvwldproductinformation
                For intRow As Integer = 0 To (.RowCount - 1)
                    ' Export stops at the first row with a blank PRODCODE.
                    If (.GetRowCellValue(intRow, "PRODCODE")).ToString.Trim = "" Then
                        Exit For
                    End If
                    lddtsstr1 = ""
                    lddtsstr1 = lddtsstr1 & .GetRowCellValue(intRow, "PRODCODE") + Mychar
                    lddtsstr1 = lddtsstr1 & .GetRowCellValue(intRow, "SEGCODE") + Mychar
                    lddtsstr1 = lddtsstr1 & .GetRowCellValue(intRow, "PROCODE") + Mychar

                    ' QTY and UOM are written through ToString without trimming, so any spaces in
                    ' them are kept.
                    lddtsstr1 = lddtsstr1 + (.GetRowCellValue(intRow, "QTY")).ToString + Mychar
                    lddtsstr1 = lddtsstr1 + (.GetRowCellValue(intRow, "UOM")).ToString + Mychar

                    lddtsstr1 = lddtsstr1 + (.GetRowCellValue(intRow, "PRODGRP")).ToString + Mychar
                    lddtsstr1 = lddtsstr1 + leldfirmname.EditValue.ToString.Trim()

                    Sw1.WriteLine(lddtsstr1)
                Next
            End With
            Sw1.WriteLine("<EOF>")
            Sw1.Close()
            End Using

            ' The jobbing file uses prefix CLIJO, and lddtsstr7 keeps its name. If
            ' checkgridcontrolvalues rejects the grid, the method returns with the earlier four
            ' files already on disk and no prompt shown.
            lddtsstr2 = "CLIJO" + lddtsstr15
            lddtsstr7 = lddtsstr2

            If (checkgridcontrolvalues(grvwldjobbingbrokerage)) = False Then
                Exit Sub
            End If

            Using Sw3 As New IO.StreamWriter(_InstDatafilespath & lddtsstr2, False, System.Text.Encoding.Default)
            grvwldjobbingbrokerage.CloseEditor()
            Dim isValidjobbingbrokerage As Boolean = grvwldjobbingbrokerage.ValidateEditor()

            With grvwldjobbingbrokerage
                For intRow As Integer = 0 To (.RowCount - 1)
                    If (.GetRowCellValue(intRow, "LEVELOPER")).ToString.Trim = "" Then
                        Exit For
                    End If
                    lddtsstr1 = ""
                    ' Each jobbing row holds level, name, charge tier, exchange, product group,
                    ' segment, rate and firm code. It ends with REVBRKREQ, which has no trailing
                    ' Mychar.
                    lddtsstr1 = lddtsstr1 & .GetRowCellValue(intRow, "LEVELOPER") + Mychar
                    lddtsstr1 = lddtsstr1 & .GetRowCellValue(intRow, "LEVELNAME") + Mychar
                    lddtsstr1 = lddtsstr1 & .GetRowCellValue(intRow, "CHRGTIER") + Mychar
                    lddtsstr1 = lddtsstr1 & .GetRowCellValue(intRow, "EXCHCODE") + Mychar
                    lddtsstr1 = lddtsstr1 & .GetRowCellValue(intRow, "PRODGRP") + Mychar
                    lddtsstr1 = lddtsstr1 & .GetRowCellValue(intRow, "SEGMENT") + Mychar
                    lddtsstr1 = lddtsstr1 + (.GetRowCellValue(intRow, "BRRATE")).ToString + Mychar
                    lddtsstr1 = lddtsstr1 + (leldfirmname.EditValue).ToString.Trim + Mychar
                    lddtsstr1 = lddtsstr1 + (.GetRowCellValue(intRow, "REVBRKREQ")).ToString
                    Sw3.WriteLine(lddtsstr1)
                Next
            End With
            ' The three brokerage files end with "<EOFF>", while the exchange, segment and product
            ' files end with "<EOF>".
            Sw3.WriteLine("<EOFF>")
            Sw3.Close()
            End Using


            ' The turnover file uses prefix CLITO and takes over lddtsstr11. lddtsstr16 keeps the
            ' name for the existence check and IFILE5.
            lddtsstr11 = "CLITO" + lddtsstr15
            lddtsstr16 = lddtsstr11

            ' As with jobbing, a failed grid check stops the export here, after five files have
            ' been written.
            If (checkgridcontrolvalues(grvwldturnoverbrokerage)) = False Then
                Exit Sub
            End If

            ' Turnover rows use exactly the same field layout and stop rule as the jobbing rows.
            Using Sw4 As New IO.StreamWriter(_InstDatafilespath & lddtsstr11, False, System.Text.Encoding.Default)
            grvwldturnoverbrokerage.CloseEditor()
            Dim isValidturnoverbrokerage As Boolean = grvwldturnoverbrokerage.ValidateEditor()

            With grvwldturnoverbrokerage
                For intRow As Integer = 0 To (.RowCount - 1)
                    If (.GetRowCellValue(intRow, "LEVELOPER")).ToString.Trim = "" Then
                        Exit For
                    End If
                    lddtsstr1 = ""
                    lddtsstr1 = lddtsstr1 & .GetRowCellValue(intRow, "LEVELOPER") + Mychar
                    lddtsstr1 = lddtsstr1 & .GetRowCellValue(intRow, "LEVELNAME") + Mychar
                    lddtsstr1 = lddtsstr1 & .GetRowCellValue(intRow, "CHRGTIER") + Mychar
                    lddtsstr1 = lddtsstr1 & .GetRowCellValue(intRow, "EXCHCODE") + Mychar
                    lddtsstr1 = lddtsstr1 & .GetRowCellValue(intRow, "PRODGRP") + Mychar
                    lddtsstr1 = lddtsstr1 & .GetRowCellValue(intRow, "SEGMENT") + Mychar
                    lddtsstr1 = lddtsstr1 + (.GetRowCellValue(intRow, "BRRATE")).ToString + Mychar
                    lddtsstr1 = lddtsstr1 + (leldfirmname.EditValue).ToString.Trim + Mychar
                    lddtsstr1 = lddtsstr1 + (.GetRowCellValue(intRow, "REVBRKREQ")).ToString
                    Sw4.WriteLine(lddtsstr1)
                Next
            End With
            Sw4.WriteLine("<EOFF>")
            Sw4.Close()
            End Using

            ' The extra brokerage file uses prefix CLIEX, and lddtsstr8 keeps its name. Its rows
            ' carry TAXCODE where the other brokerage files carry CHRGTIER.
            lddtsstr3 = "CLIEX" + lddtsstr15
            lddtsstr8 = lddtsstr3

            If (checkgridcontrolvalues(grvwextrabrokerage)) = False Then
                Exit Sub
            End If

            Using Sw5 As New IO.StreamWriter(_InstDatafilespath & lddtsstr3, False, System.Text.Encoding.Default)
            grvwextrabrokerage.CloseEditor()
            Dim isValidextrabrokerage As Boolean = grvwextrabrokerage.ValidateEditor()

            With grvwextrabrokerage

                For intRow As Integer = 0 To (.RowCount - 1)
                    ' A Nothing LEVELOPER is tested before ToString is called on it. Both Nothing
                    ' and a blank value end the loop.
                    If (.GetRowCellValue(intRow, "LEVELOPER") Is Nothing) Then
                        Exit For
                    End If

                    If (.GetRowCellValue(intRow, "LEVELOPER")).ToString.Trim = "" Then
                        Exit For
                    End If
                    lddtsstr1 = ""
                    lddtsstr1 = lddtsstr1 & .GetRowCellValue(intRow, "LEVELOPER") + Mychar
                    lddtsstr1 = lddtsstr1 & .GetRowCellValue(intRow, "LEVELNAME") + Mychar
                    lddtsstr1 = lddtsstr1 & .GetRowCellValue(intRow, "TAXCODE") + Mychar
                    lddtsstr1 = lddtsstr1 & .GetRowCellValue(intRow, "EXCHCODE") + Mychar
                    lddtsstr1 = lddtsstr1 & .GetRowCellValue(intRow, "PRODGRP") + Mychar
                    lddtsstr1 = lddtsstr1 & .GetRowCellValue(intRow, "SEGMENT") + Mychar
                    lddtsstr1 = lddtsstr1 + (.GetRowCellValue(intRow, "BRRATE")).ToString + Mychar
                    lddtsstr1 = lddtsstr1 + (leldfirmname.EditValue).ToString.Trim + Mychar
                    lddtsstr1 = lddtsstr1 + (.GetRowCellValue(intRow, "REVBRKREQ")).ToString
                    Sw5.WriteLine(lddtsstr1)
                Next
            End With

            Sw5.WriteLine("<EOFF>")
            Sw5.Close()
            End Using

            lddtsstr4 = ""
            ' The IFILE11 parameter tells the processor which module is active: "BACKOFFICE" for
            ' the back-office selection, and "DMATONLY" otherwise.
            If (_ccmModuleSelection = _ccmDematModuleSelectionEnum.BackOffice) Then
                lddtsstr4 = "BACKOFFICE"
            Else
                lddtsstr4 = "DMATONLY"
            End If

            ' The seven files are checked in the order they are passed to the processor. The first
            ' missing file ends the method silently, without the prompt.
            If FileExists(_InstDatafilespath, lddtsstr13) = False Then
                Exit Sub
            End If
            If FileExists(_InstDatafilespath, lddtsstr12) = False Then
                Exit Sub
            End If
            If FileExists(_InstDatafilespath, lddtsstr9) = False Then
                Exit Sub
            End If
            If FileExists(_InstDatafilespath, lddtsstr6) = False Then
                Exit Sub
            End If
            If FileExists(_InstDatafilespath, lddtsstr7) = False Then
                Exit Sub
            End If
            If FileExists(_InstDatafilespath, lddtsstr16) = False Then
                Exit Sub
            End If
            If FileExists(_InstDatafilespath, lddtsstr8) = False Then
                Exit Sub
            End If
            ' Yes sends the files for processing. No leaves them on disk and stops. Cancel resets
            ' the form through btncancel_Click without processing.
            Dim dr As String = XtraMessageBox.Show("Do you want to process the created files and save into database ?", _GProd_name1 + Me.Text, MessageBoxButtons.YesNoCancel)

            If dr = vbYes Then
                ' The list starts with "202", followed by key=value pairs. The IFILE entries carry
                ' bare file names without the folder, with IFILE through IFILE6 mapping to CLMST,
                ' CLINF, CLISG, CLIPR, CLIJO, CLITO and CLIEX in that order.
                ParaField.Add("202")
                ParaField.Add("BOPROC=" + mEditMode)
                ParaField.Add("ACTION=" + CStr(_clientLevel))
                ParaField.Add("USER=" + ctxtClientCode.Text.Trim)
                ParaField.Add("LDowncode=" + ctxtLDowncode.Text.Trim)
                ParaField.Add("LDTerminalID=" + ctxtLDTerminalID.Text.Trim)
                ParaField.Add("CLIENTCODE=" & leldfirmname.EditValue.Trim)
                ParaField.Add("LDbranchcode=" + ctxtLDBranchcode.Text.Trim)

                ParaField.Add("IFILE=" + lddtsstr13)
                ParaField.Add("IFILE1=" + lddtsstr12)
                ParaField.Add("IFILE2=" + lddtsstr9)
                ParaField.Add("IFILE3=" + lddtsstr6)

                ParaField.Add("IFILE4=" + lddtsstr7)
                ParaField.Add("IFILE5=" + lddtsstr16)
                ParaField.Add("IFILE6=" + lddtsstr8)

                ParaField.Add("IFILE11=" + lddtsstr4)

                ParaField.Add("REQCODE=" + CStr(mreqcode))
                ' ProcessData is called with request code "49331" and the parameter list. It
                ' returns a string whose first two characters are a status.
                lsresult = _CcmdataFunctions.ProcessData("49331", ParaField, _paramxmlstr, _userIp, _userId(0), 1)

                ' The wait form is hidden before any result message appears.
                WaitForm.Instance.IsLoading = False

                ' A status other than "OK" shows the rest of the result and stops. On "OK", the
                ' same message is shown, the client code is stored in mcclientcode and the form is
                ' reset. The result must be at least two characters long for Substring to succeed.
                If Not (lsresult.Substring(0, 2) = "OK") Then
                    Dim mesg As System.Windows.Forms.DialogResult = XtraMessageBox.Show(lsresult.Substring(2), _GProd_name1 + Me.Text, MessageBoxButtons.OK)
                    Exit Sub
                Else
                    Dim mesg As System.Windows.Forms.DialogResult = XtraMessageBox.Show(lsresult.Substring(2), _GProd_name1 + Me.Text, MessageBoxButtons.OK)
                    mcclientcode = ctxtClientCode.Text.Trim
                    btncancel_Click()
                End If
            ElseIf dr = vbNo Then
                Exit Sub
            ElseIf dr = vbCancel Then
                btncancel_Click()
            End If

        Catch ex As Exception
            ' Any exception from the steps above, including Substring on a short cell value or
            ' result, ends up here.
            ShowErrorDialog(ex, Me)
        End Try

    End Sub

End Class
