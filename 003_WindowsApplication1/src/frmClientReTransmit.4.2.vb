' Writes the retransmit grid's data table to a comma-separated file in the local output folder and
' uploads it. If the user confirms, it runs the stored procedure picked by the account type and
' the third-party flags, and reloads the grid when that succeeds. cmdSave_Click builds the file
' and hands it to the shared TransmitFile, together with the account-type lookup, the depository
' connection strings and a callback to cmdRefresh_Click. FillComboBox fills the account-type
' lookup that TransmitFile and the Validating handler read. ShowscannedBosign binds the CDSL, NSDL
' or POA signature picture for one client. Option Compare Text makes the string comparisons here
' case-insensitive, including Select Case on the account type and the Y/N flags.
Option Compare Text
Imports System.IO
Imports DevExpress.XtraEditors
Partial Public Class frmClientReTransmit
    Inherits DevExpress.XtraEditors.XtraForm


    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        Dim lcclientcodelist As String = ""
        ' An empty grid stops here, before any file is created, any audit entry is made or
        ' anything is uploaded.
        If grVwReTransmit.RowCount = 0 Then
            XtraMessageBox.Show("No Details Found", "ZENSATRO - " + Text, MessageBoxButtons.OK)
            Exit Sub
        End If
        ' CInt(Rnd() * 10) gives 0 to 10, and Right(..., 2) keeps at most two digits, so the
        ' suffix is one or two characters long.
        Dim lnRandom As Integer = CInt(Rnd() * 10)
        ' Example: at 09:05:07 with lnRandom 7 the name is ReTransmit0905077.csv; the time and
        ' random suffix only keep names from repeating, and the same name is passed on to the
        ' upload and to the procedure.
        Dim fileName As String = "ReTransmit" & Format(Now, "hhmmss") & Microsoft.VisualBasic.Right(lnRandom.ToString.Trim, 2) & ".csv"
        mCucat = "U"
        ' The action is audited before the file is written, so it is recorded even if writing or
        ' transmitting later fails.
        ActionAudit.Instance.RegisterAction(ActionAudit.UserAction.ReTransmit, frmMenu.mnuClientRetransmit)
        ' False means an existing file with the same name is overwritten rather than appended to.
        Dim sw As StreamWriter = New StreamWriter(gcLocalOutPutFolder & "\" & fileName, False, System.Text.Encoding.Default)
        Dim lcitem As String = ""

        ' Every row and column of the data table is written, not only the grid's visible or ticked
        ' rows; the ticked rows matter only later, for the NSDL downloads.
        For lnrows As Integer = 0 To moClientReTransmit.Rows.Count - 1
            lcitem = ""
            For lncol As Integer = 0 To moClientReTransmit.Columns.Count - 1
                ' Commas are stripped from each trimmed value so that no value can split into
                ' extra columns, and each value is followed by a comma, so every line ends with
                ' one. Example: "AB,C" and " 12 " give "ABC,12,".
                lcitem &= moClientReTransmit.Rows(lnrows)(lncol).ToString.Trim.Replace(",", "") & ","
            Next
            sw.WriteLine(lcitem)
            lcitem = ""
        Next

        ' The writer is closed before TransmitFile so the whole file is flushed to disk before it
        ' is uploaded.
        sw.Close()
        ' The lambda lets TransmitFile rerun this form's refresh with the original sender and
        ' arguments once the transmit succeeds.
        TransmitFile(Me, grVwReTransmit, leAcctType, mcLDconn, mcCDSLconn, mcNSDLconn, mCucat, fileName, Sub() cmdRefresh_Click(sender, e))
    End Sub

    ''' <summary>
    ''' The save of the retransmit (action U) and of the transmit (action A, frmClientTransmit): the file written in the
    ''' output folder is sent and, answered Yes, the account type's transmit procedure reads it back; the grid's ticked
    ''' clients (CCHK1 1) are the ones whose NSDL files are fetched; the screen's account type and depository connections
    ''' go with the file. A successful transmit calls refresh.
    ''' </summary>
    Friend Shared Sub TransmitFile(ByVal screen As DevExpress.XtraEditors.XtraForm, ByVal grid As DevExpress.XtraGrid.Views.Grid.GridView, ByVal leAcctType As DevExpress.XtraEditors.LookUpEdit, ByVal mcLDconn As String, ByVal mcCDSLconn As String, ByVal mcNSDLconn As String, ByVal lcuact As String, ByVal fileName As String, ByVal refresh As Action)
        Dim lcsourcefiledir As String = ""
        Dim lcfilename As String = ""
        Dim lcdirfilename As String = ""
        Dim lcshortfilename As String = ""
        Dim loFileSize As Long = 0
        ' mcComm is a separate three-entry list used only for the NSDL file-creation procedure;
        ' larrValues carries the full set for the transmit packages.
        Dim mcComm As ArrayList = New ArrayList
        Dim lcoption As String
        ' If the upload fails the user is never asked to update, and no procedure runs.
        If Ftptransfer(gcLocalOutPutFolder, "\" & fileName) = False Then
            Exit Sub
        End If
        ' Only Yes goes on; both No and Cancel leave without calling anything.
        lcoption = CStr(XtraMessageBox.Show("Do You Want To Update", "ZENSATRO - " + screen.Text, MessageBoxButtons.YesNoCancel))
        If lcoption = DialogResult.Yes Then
            Try
                Dim lcresult As String
                Dim larrValues As ArrayList = New ArrayList
                ' Each entry joins a parameter name and further fields with ¥, with the value
                ' last. The five import file names are passed as a single space.
                With larrValues
                    .Add("oresult¥O¥C¥")
                    .Add("iuact¥I¥C¥" & lcuact)
                    .Add("icldconnection¥I¥C¥" & mcLDconn)
                    .Add("iccdslconnection¥I¥C¥" & mcCDSLconn)
                    .Add("icnsdlconnection¥I¥C¥" & mcNSDLconn)
                    .Add("icldthirdparty¥I¥C¥" & gcLDThirdParty)
                    .Add("iccdslthirdparty¥I¥C¥" & gcCDSLThirdParty)
                    .Add("icnsdlthirdparty¥I¥C¥" & gcNSDLThirdParty)
                    .Add("icfilename¥I¥C¥" & fileName)
                    .Add("ictransmittedby¥I¥C¥" & gcUserId) 'user id of transmitted by
                    .Add("icfiledir¥I¥C¥" & gcOutputfolder) 'output folder
                    .Add("icimportfilename1¥I¥C¥ ")
                    .Add("icimportfilename2¥I¥C¥ ")
                    .Add("icimportfilename3¥I¥C¥ ")
                    .Add("icimportfilename4¥I¥C¥ ")
                    .Add("icimportfilename5¥I¥C¥ ")
                    .Add("icdirectcdsl¥I¥C¥" & gcDIRECTCDSL)
                    .Add("icdirectnsdl¥I¥C¥" & gcDIRECTNSDL)
                    .Add("icbackoffcdsl¥I¥C¥" & gcBACKOFFICECDSL)
                    .Add("icbackoffnsdl¥I¥C¥" & gcBACKOFFICENSDL)
                End With

                lcresult = ""
                ' The branch is picked by the lookup's displayed text, so the descriptions loaded
                ' by FillComboBox must match these literals, ignoring case.
                Select Case leAcctType.Text
                    Case "Trading Client"
                        ' A Trading client is only transmitted when LD is not third party and the
                        ' LD connection flag is Y; any other combination shows a message and
                        ' stops.
                        If gcLDThirdParty = "N" And gcLdconnection = "Y" Then
                            lcresult = LD_ExecProcedure("ZENSATRO.PK_TRANSMITLD.SP_TRANSMIT", larrValues, gcUserId, gcUserPass, gcDataString(0), 1)
                        Else
                            XtraMessageBox.Show("Third Party LD. Hence Record can not be Transmitted", "ZENSATRO - " + screen.Text)
                            Exit Sub
                        End If
                    Case "CDSL Client", "CDSL and Trading Client"
                        ' If the CDSL flag is neither N nor Y, no branch runs and lcresult stays
                        ' empty.
                        If gcCDSLThirdParty = "N" Then
                            lcresult = LD_ExecProcedure("ZENSATRO.PK_TransmitLDCDSL.sp_transmit", larrValues, gcUserId, gcUserPass, gcDataString(0), 1)
                        ElseIf gcCDSLThirdParty = "Y" Then
                            ' With the CDSL third-party flag Y, an account type whose value is 2
                            ' is refused, and other CDSL types fall back to the LD-only package.
                            If leAcctType.EditValue = 2 Then
                                XtraMessageBox.Show("Third Party CDSL. Hence Record can not be Transmitted", "ZENSATRO - " + screen.Text)
                                Exit Sub
                            End If
                            lcresult = LD_ExecProcedure("ZENSATRO.PK_Transmitld.sp_transmit", larrValues, gcUserId, gcUserPass, gcDataString(0), 1)
                        End If
                    Case "NSDL Client", "NSDL and Trading Client"
                        If gcNSDLThirdParty = "N" Then
                            mcComm.Add("oresult¥O¥C¥")
                            mcComm.Add("icfilename¥I¥C¥" & fileName)
                            mcComm.Add("icfiledir¥I¥C¥" & gcOutputfolder)
                            ' The NSDL files are created on the server first, then fetched per
                            ' ticked client into gcNSDLoutput\nsdloutput before the transmit
                            ' package runs.
                            lcresult = LD_ExecProcedure("ZENSATRO.sp_cmcreatensdlfiles", mcComm, gcUserId, gcUserPass, gcDataString(0), 1)
                            lcfilename = gcNSDLoutput & "\" & "nsdloutput"
                            Dim lncommonclientnumber As String = ""
                            For lncnt As Integer = 0 To grid.RowCount - 1
                                ' Only rows whose CCHK1 is 1 count. Example: a ticked client with
                                ' code 1001 needs NSDLPOA1001.csv, NSDLSMS1001.csv,
                                ' NSDLREMI1001.csv and NSDLFees1001.csv.
                                If grid.GetRowCellValue(lncnt, "CCHK1") = 1 Then
                                    lncommonclientnumber = grid.GetRowCellValue(lncnt, "CCLIENTCODE").ToString.Trim
                                    ' Any failed download leaves the sub at once, so the transmit
                                    ' procedure below does not run and no result is shown.
                                    If Not FtpDownload(lcfilename, "NSDLPOA" & lncommonclientnumber & ".csv") Then
                                        Exit Sub
                                    End If
                                    If Not FtpDownload(lcfilename, "NSDLSMS" & lncommonclientnumber & ".csv") Then
                                        Exit Sub
                                    End If
                                    If Not FtpDownload(lcfilename, "NSDLREMI" & lncommonclientnumber & ".csv") Then
                                        Exit Sub
                                    End If
                                    If Not FtpDownload(lcfilename, "NSDLFees" & lncommonclientnumber & ".csv") Then
                                        Exit Sub
                                    End If
                                End If
                            Next
                            ' This result overwrites the one from the file-creation call, so only
                            ' the transmit package's answer is checked.
                            lcresult = LD_ExecProcedure("ZENSATRO.PK_TransmitLDNSDL.sp_transmit", larrValues, gcUserId, gcUserPass, gcDataString(0), 1)
                            lcsourcefiledir = gcOutputfolder & "NSDL*.csv"
                            lcfilename = gcNSDLoutput & "\" & "nsdloutput" & "\" & "NSDL*.csv"
                            lcshortfilename = "C:\temp\NSDL*.csv"
                        ElseIf gcNSDLThirdParty = "Y" Then
                            ' With the NSDL third-party flag Y, an account type whose value is 4
                            ' is refused, and the others use the LD-only package.
                            If leAcctType.EditValue = 4 Then
                                XtraMessageBox.Show("Third Party NSDL. Hence Record can not be Transmitted", "ZENSATRO - " + screen.Text)
                                Exit Sub
                            End If
                            lcresult = LD_ExecProcedure("ZENSATRO.PK_Transmitld.sp_transmit", larrValues, gcUserId, gcUserPass, gcDataString(0), 1)
                        End If
                    Case "CDSL and NSDL Client"
                        ' Only the two mixed flag combinations do anything. If both flags are N or
                        ' both are Y, no procedure runs and lcresult stays empty.
                        If gcCDSLThirdParty = "N" And gcNSDLThirdParty = "Y" Then
                            lcresult = LD_ExecProcedure("ZENSATRO.PK_TransmitCDSLNSDL.sp_transmit", larrValues, gcUserId, gcUserPass, gcDataString(0), 1)
                        ElseIf gcCDSLThirdParty = "Y" And gcNSDLThirdParty = "N" Then
                            mcComm.Add("oresult¥O¥C¥")
                            mcComm.Add("icfilename¥I¥C¥" & fileName)
                            mcComm.Add("icfiledir¥I¥C¥" & gcOutputfolder)
                            ' In this branch no transmit package is called, so lcresult is the
                            ' file-creation procedure's own answer.
                            lcresult = LD_ExecProcedure("ZENSATRO.sp_cmcreatensdlfiles", mcComm, gcUserId, gcUserPass, gcDataString(0), 1)
                            lcsourcefiledir = gcOutputfolder & "NSDL*.csv"
                            lcfilename = gcNSDLoutput & "\" & "nsdloutput" & "\" & "NSDL*.csv"
                            ' Dir with a pattern returns the first match in the output folder,
                            ' each argument-less Dir() returns the next one, and an empty string
                            ' ends the loop.
                            lcdirfilename = Dir(lcsourcefiledir, FileAttribute.Normal)
                            While lcdirfilename <> ""
                                lcsourcefiledir = gcOutputfolder & lcdirfilename
                                lcfilename = gcNSDLoutput & "\" & "nsdloutput" & "\" & lcdirfilename
                                lcshortfilename = "C:\temp\" & lcdirfilename
                                ' A copy left in C:\temp from an earlier run is deleted first,
                                ' because File.Copy without overwrite throws when the target
                                ' already exists.
                                If System.IO.File.Exists(lcshortfilename) Then
                                    Kill(lcshortfilename)
                                End If
                                File.Copy(lcsourcefiledir, lcshortfilename)
                                loFileSize = FileSize(lcshortfilename)
                                ' Both paths leave the temp copy ending in ",,,". A non-empty file
                                ' gets it appended after its content, and an empty file is opened
                                ' for output and holds only that text.
                                If loFileSize > 0 Then
                                    FileOpen(1, lcshortfilename, OpenMode.Append)
                                    Print(1, ",,,")
                                    FileClose(1)
                                Else
                                    FileOpen(1, lcshortfilename, OpenMode.Output)
                                    Print(1, ",,,")
                                    FileClose(1)
                                End If
                                ' The padded temp copy, not the original, is what goes into the
                                ' nsdloutput folder.
                                FileCopy(lcshortfilename, lcfilename)
                                lcdirfilename = Dir()
                            End While
                        End If
                    Case "Trading,CDSL,NSDL Client"
                        ' The per-client downloads run whenever NSDL is not third party, before
                        ' the package is chosen by all three flags below. A failed download exits
                        ' before any package is called.
                        If gcNSDLThirdParty = "N" Then
                            mcComm.Add("oresult¥O¥C¥")
                            mcComm.Add("icfilename¥I¥C¥" & fileName)
                            mcComm.Add("icfiledir¥I¥C¥" & gcOutputfolder)
                            lcresult = LD_ExecProcedure("ZENSATRO.sp_cmcreatensdlfiles", mcComm, gcUserId, gcUserPass, gcDataString(0), 1)
                            lcfilename = gcNSDLoutput & "\" & "nsdloutput"
                            Dim lncommonclientnumber As String = ""
                            For lncnt As Integer = 0 To grid.RowCount - 1
                                If grid.GetRowCellValue(lncnt, "CCHK1") = 1 Then
                                    lncommonclientnumber = grid.GetRowCellValue(lncnt, "CCLIENTCODE").ToString.Trim
                                    If Not FtpDownload(lcfilename, "NSDLPOA" & lncommonclientnumber & ".csv") Then
                                        Exit Sub
                                    End If
                                    If Not FtpDownload(lcfilename, "NSDLSMS" & lncommonclientnumber & ".csv") Then
                                        Exit Sub
                                    End If
                                    If Not FtpDownload(lcfilename, "NSDLREMI" & lncommonclientnumber & ".csv") Then
                                        Exit Sub
                                    End If
                                    If Not FtpDownload(lcfilename, "NSDLFees" & lncommonclientnumber & ".csv") Then
                                        Exit Sub
                                    End If
                                End If
                            Next
                        End If
                        ' Flag combinations not listed, such as all three Y, call no package.
                        ' lcresult then keeps the file-creation answer when NSDL is N, or stays
                        ' empty otherwise.
                        If gcLDThirdParty = "N" And gcCDSLThirdParty = "N" And gcNSDLThirdParty = "N" Then
                            lcresult = LD_ExecProcedure("ZENSATRO.PK_TransmitLDCDSLNSDL.sp_transmit", larrValues, gcUserId, gcUserPass, gcDataString(0), 1)
                            lcsourcefiledir = gcOutputfolder & "NSDL*.csv"
                            lcfilename = gcNSDLoutput & "\" & "nsdloutput" & "\" & "NSDL*.csv"
                            lcshortfilename = "C:\temp\NSDL*.csv"
                        ElseIf gcLDThirdParty = "Y" And gcCDSLThirdParty = "N" And gcNSDLThirdParty = "N" Then
                            'Transmit cdsl nsdl IF ld is having third party
                            lcresult = LD_ExecProcedure("ZENSATRO.PK_TransmitCDSLNSDL.sp_transmit", larrValues, gcUserId, gcUserPass, gcDataString(0), 1)
                        ElseIf gcLDThirdParty = "N" And gcCDSLThirdParty = "Y" And gcNSDLThirdParty = "Y" Then
                            lcresult = LD_ExecProcedure("ZENSATRO.PK_Transmitld.sp_transmit", larrValues, gcUserId, gcUserPass, gcDataString(0), 1)
                        ElseIf gcLDThirdParty = "N" And gcCDSLThirdParty = "N" And gcNSDLThirdParty = "Y" Then
                            'If ld is dealing directly with cdsl thn ld cd cdsl will be dealing with nsdl
                            lcresult = LD_ExecProcedure("ZENSATRO.PK_TransmitLDCDSL.sp_transmit", larrValues, gcUserId, gcUserPass, gcDataString(0), 1)
                        ElseIf gcLDThirdParty = "N" And gcCDSLThirdParty = "Y" And gcNSDLThirdParty = "N" Then
                            'If ld is dealing directly with ndsl thn ld to nsdl data transmit happens
                            lcresult = LD_ExecProcedure("ZENSATRO.PK_TransmitLDNSDL.sp_transmit", larrValues, gcUserId, gcUserPass, gcDataString(0), 1)
                        End If
                End Select
                ' A result starting with "99" counts as success: the rest of the text is shown and
                ' refresh runs. Example: "99Done" shows "Done". Any other prefix shows the text
                ' and stops. An empty result makes Substring(0, 2) throw, which the Catch hands
                ' on.
                If lcresult.Substring(0, 2) <> "99" Then
                    XtraMessageBox.Show(lcresult.Substring(2), "ZENSATRO - " + screen.Text, MessageBoxButtons.OK)
                    Exit Sub
                Else
                    XtraMessageBox.Show(lcresult.Substring(2), "ZENSATRO - " + screen.Text, MessageBoxButtons.OK)
                    refresh()
                End If
            Catch loex As Exception
                ' Any exception from the procedures, downloads or file handling above ends up here
                ' with the screen, so the form stays open.
                CatchOperations(loex, screen)
            End Try
        ElseIf lcoption = DialogResult.Cancel Then

        End If
    End Sub


    ''' <summary>
    ''' Fills leAcctType from tblAccounttype ordered by nAccounttype, with CACCOUNTDESC as the text
    ''' that TransmitFile and the Validating handler compare against.
    ''' </summary>
    Private Sub FillComboBox()
        Dim lcsql As String = " "
        Dim lcresult As String

        lcsql = lcsql & " Select tblAccounttype.cAccountDesc as CACCOUNTDESC, tblAccounttype.nAccounttype as nAccounttype "
        lcsql = lcsql & " from tblAccounttype tblAccounttype Order by tblAccounttype.nAccounttype "

        lcresult = LD_FillLookUpCombo(leAcctType, lcsql, gcUserId, gcUserPass, gcDataString(0), Nothing)
    End Sub
    ''' <summary>
    ''' Of the parameters, only lnclnumber, lcOption and lnNsignatureNumber are read. The POA case
    ''' looks the client up through the form's mnCommonClientnumber, not lnclnumber.
    ''' </summary>
    Private Sub ShowscannedBosign(ByRef lcclientcode As String, ByVal lnclnumber As Integer, ByRef lcOption As String, Optional ByVal lcholder As String = "1", Optional ByRef lcpoaidnsdl As String = "", Optional ByVal lnNsignatureNumber As Integer = 1, Optional ByVal lCsignatoryidnsdl As String = "0000000")
        Dim lcopsql As String = ""
        Dim lcsql As String = ""
        ' The CDSL picture is data-bound, so its binding is removed before a new one is added. The
        ' other two are only blanked here, except that the NSDL load keeps the POA picture that
        ' the call before it loaded.
        picCDSLBoSignature.DataBindings.Clear()
        picNSDLBoSignature.Image = Nothing
        If lcOption <> "BoNsdlSignature" Then picPOASignature.Image = Nothing
        Select Case lcOption
            Case "BoCdslSignature"

                ' When the CDSL connection flag is not Y, nothing is queried and the picture stays
                ' unbound after the clear above.
                If gcCdslconnection = "Y" Then
                    lcsql = ""
                    lcsql = lcsql & "SELECT TBLCDSLCLSIGNATURE.NCOMMONCLIENTNUMBER, TBLCDSLCLSIGNATURE.PSCANNEDIMAGE, TBLCDSLCLSIGNATURE.CSIGNATUREIMPORTED, TBLCLMAST.CCDSLSIGNSCANNED "
                    lcsql = lcsql & "FROM TBLCDSLCLSIGNATURE, TBLCLMAST "
                    lcsql = lcsql & "WHERE TBLCDSLCLSIGNATURE.NCOMMONCLIENTNUMBER = " & lnclnumber & " "
                    lcsql = lcsql & "AND TBLCDSLCLSIGNATURE.NCOMMONCLIENTNUMBER = TBLCLMAST.NCOMMONCLIENTNUMBER "
                    ' Only clients whose signature was scanned or imported (either flag Y) return
                    ' a row, so anyone else gets a blank picture.
                    lcsql = lcsql & "AND (TBLCLMAST.CCDSLSIGNSCANNED = 'Y' OR TBLCDSLCLSIGNATURE.CSIGNATUREIMPORTED = 'Y') "

                    Dim loDataTable As DataTable
                    loDataTable = CType(GetDataTable(lcsql), DataTable)
                    If Not loDataTable Is Nothing Then
                        If loDataTable.Rows.Count > 0 Then
                            ' The binding reads PSCANNEDIMAGE from the table's current row, which
                            ' is its first row right after the bind.
                            picCDSLBoSignature.DataBindings.Add(New System.Windows.Forms.Binding("EditValue", loDataTable, "PSCANNEDIMAGE"))
                        Else
                            picCDSLBoSignature.Image = Nothing
                        End If
                    End If
                End If
            Case "BoNsdlSignature"
                If gcNsdlconnection = "Y" Then
                    ' The NSDL binding is cleared only inside this case; the other cases just
                    ' blank its image above.
                    picNSDLBoSignature.DataBindings.Clear()
                    lcsql = ""
                    lcsql = lcsql & "SELECT TBLNSDLCLSIGNATURE.PSCANNEDIMAGE,TBLNSDLCLSIGNATURE.CSIGNIMPORTED,TBLCLMAST.CNSDLSIGNSCANNED "
                    lcsql = lcsql & "FROM TBLNSDLCLSIGNATURE, TBLCLMAST "
                    lcsql = lcsql & "WHERE TBLNSDLCLSIGNATURE.NCOMMONCLIENTNUMBER = " & lnclnumber & " "
                    lcsql = lcsql & "AND TBLNSDLCLSIGNATURE.NCOMMONCLIENTNUMBER = TBLCLMAST.NCOMMONCLIENTNUMBER "
                    lcsql = lcsql & "AND (TBLCLMAST.CNSDLSIGNSCANNED = 'Y' OR TBLNSDLCLSIGNATURE.CSIGNIMPORTED = 'Y') "
                    Dim loDataTable As DataTable
                    loDataTable = CType(GetDataTable(lcsql), DataTable)
                    If Not loDataTable Is Nothing Then
                        If loDataTable.Rows.Count > 0 Then
                            picNSDLBoSignature.DataBindings.Add(New System.Windows.Forms.Binding("EditValue", loDataTable, "PSCANNEDIMAGE"))
                        Else
                            picNSDLBoSignature.Image = Nothing
                        End If
                    End If
                End If
            ' The POA case runs whatever the connection flags are, and its binding is replaced
            ' only here.
            Case "BoCdslpoaSignature"
                picPOASignature.DataBindings.Clear()
                lcsql = lcsql & ""
                lcsql = lcsql & "SELECT cpoainternalrefid, pscannedimage,cSignscanned "
                lcsql = lcsql & "From tblcdslpoamultiplesigns "
                lcsql = lcsql & "where  nsignaturenumber=" & lnNsignatureNumber & " "
                ' The subquery takes a single master POA id linked to the client through signature
                ' number 1, using rownum=1. The outer query then picks that POA's row for the
                ' requested signature number.
                lcsql = lcsql & "and cMasterPoaid=(select distinct tblcdslbopoaholder.cmasterpoaid "
                lcsql = lcsql & "From tblcdslpoamultiplesigns, tblcdslbopoaholder "
                lcsql = lcsql & "Where tblcdslbopoaholder.cmasterpoaid=tblcdslpoamultiplesigns.cmasterpoaid "
                lcsql = lcsql & "and nsignaturenumber=1 "
                lcsql = lcsql & " and tblcdslbopoaholder.NCOMMONCLIENTNUMBER = " & mnCommonClientnumber & ""
                lcsql = lcsql & "and rownum=1)"
                Dim loDataTable As DataTable
                loDataTable = CType(GetDataTable(lcsql), DataTable)
                If Not loDataTable Is Nothing Then
                    If loDataTable.Rows.Count > 0 Then
                        picPOASignature.DataBindings.Add(New System.Windows.Forms.Binding("EditValue", loDataTable, "PSCANNEDIMAGE"))
                    Else
                        picPOASignature.Image = Nothing
                    End If
                End If
            Case "PoaNsdlSignature"

        End Select
    End Sub
    ''' <summary>
    ''' A non-empty account type locks the lookup, enables refresh and both date pickers, and
    ''' disables save and Excel export. An empty text changes nothing, so the user can still pick a
    ''' type.
    ''' </summary>
    Private Sub leAcctType_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles leAcctType.Validating
        If leAcctType.Text <> "" Then
            cmdRefresh.Enabled = True
            cmdSave.Enabled = False
            cmdExcel.Enabled = False
            leAcctType.Enabled = False
            ddpfromdt.Enabled = True
            ddptodt.Enabled = True
        End If
    End Sub
End Class
