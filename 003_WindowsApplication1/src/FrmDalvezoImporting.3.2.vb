' Builds the SQL behind the import-log grid, checks the chosen XML file and the filter fields,
' runs the server-side import procedure for the file, shows today's success and reject counts, and
' imports a folder of signature files. Before an import, ValidateBeforeImport checks the file
' path, the firm and the response name, then sniffs the XML through CheckProperXmlSelected.
' CallProcedure and Statuscount both read XmlFileInfo.Name, so it has to be set before either
' runs. ValidateOnSubmit checks the same date fields that GetSubmitQuery turns into a date filter.
' Option Compare Text makes every = string comparison here case-insensitive.
Option Compare Text

Imports System.Xml
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports DevExpress.XtraTab

Partial Public Class FrmDalvezoImporting
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

    ''' <summary>
    ''' Each filter is appended as " and ..." after the "where 1 = 1" from GetStatsQuery, so any mix
    ''' of filters stays valid SQL. Apostrophes in text values are doubled so they stay inside the
    ''' quoted literal.
    ''' </summary>
    Private Function GetSubmitQuery() As String
        Dim lcquery As String
        lcquery = GetStatsQuery()

        ' The date filter is added only when both dates are filled. Oracle parses the editor text
        ' as dd/MM/yyyy, so the date editors must show text in that layout.
        If Not String.IsNullOrEmpty(dte_Fromdate.Text) And Not String.IsNullOrEmpty(dte_Todate.Text) Then
            lcquery = lcquery + " and trunc(ddate) between to_date('" + Replace(dte_Fromdate.Text, "'", "''") + "','dd/MM/yyyy') and to_date('" + Replace(dte_Todate.Text, "'", "''") + "','dd/MM/yyyy') "
        End If
        If Not String.IsNullOrEmpty(cboClientCode.Text) Then
            lcquery = lcquery + " and  cclientcode = '" + Replace(cboClientCode.Text, "'", "''") + "' "
        End If
        ' With Option Compare Text, "all holder" also matches. Val reads the leading number, so
        ' "2" adds "and nholder = 2", while text with no leading digits becomes 0.
        If Not cboHolder.Text = "All Holder" Then
            lcquery = lcquery + " and  nholder = " + CStr(Val(cboHolder.Text))
        End If
        If Not String.IsNullOrEmpty(cboUser.Text) Then
            lcquery = lcquery + " and  cuser = '" + Replace(cboUser.Text, "'", "''") + "' "
        End If
        If Not String.IsNullOrEmpty(cboFileName.Text) Then
            lcquery = lcquery + " and  Cfilename = '" + Replace(cboFileName.Text, "'", "''") + "' "
        End If
        ' Index 1 adds no status filter. Any other index filters on the radio group's EditValue as
        ' the cimportstatus code.
        If Not rdogrpStatus.SelectedIndex = 1 Then
            lcquery &= " and  cimportstatus = '" & rdogrpStatus.EditValue & "' "
        End If
        Return lcquery
    End Function

    ''' <summary>
    ''' decode turns status 'S' into Success and any other code into Rejected. Success rows get an
    ''' empty CLOB for Info, and other rows get cinfo with each '~' turned into a line break
    ''' (chr(10)), so the grid shows one message per line.
    ''' </summary>
    Private Function GetStatsQuery() As String
        Return " select ntransactionid as TransactionId,        cclientcode as ClientCode,        cpannumber as cpannumber,        cfirmnumber as FirmNumber,        nholder as Holder,        cuser as UserName,        trunc(ddate) as TranDate,        decode(cimportstatus,'S','Success','Rejected') as Status,        cfilename as FileName,       case           when cimportstatus = 'S' then to_clob('')           else (select replace(cinfo,'~',chr(10)) from dual)         end  as Info ,              cowncode as cowncode,        cterminalid as cterminalid       from tblimportlog  where  1 = 1 "
    End Function

    ''' <summary>
    ''' Checks run from cheapest to dearest, and the first failure returns False after a tooltip or
    ''' message. The XML sniff comes last because it opens the file that the earlier check confirmed
    ''' exists.
    ''' </summary>
    Private Function ValidateBeforeImport() As Boolean
        If String.IsNullOrEmpty(butedit_ImportFile.Text.Trim) Then
            ccmToolTip.ShowToolTip(butedit_ImportFile, "Select import file to begin.", SystemIcons.Information.ToBitmap(), ToolTipLocation.LeftCenter, True)
            Return False
        End If
        If Not System.IO.File.Exists(butedit_ImportFile.Text.Trim) Then
            ccmToolTip.ShowToolTip(butedit_ImportFile, "File Path selected is not proper.", SystemIcons.Information.ToBitmap(), ToolTipLocation.LeftCenter, True)
            Return False
        End If

        ' FirmNumber is tested only after GetCurrentFirm runs, so the check sees whatever value
        ' that call leaves.
        GetCurrentFirm()
        If String.IsNullOrEmpty(FirmNumber) Then
            ZensatroShowMessage("Default Firm not present in parameter or Default Firm not present in LD.", Nothing, MessageBoxButtons.OK, MessageBoxIcon.Asterisk, Me)
            Return False
        End If

        If String.IsNullOrEmpty(txt_RespFile.Text.Trim) Then
            ccmToolTip.ShowToolTip(txt_RespFile, "Enter response file name.", SystemIcons.Information.ToBitmap(), ToolTipLocation.LeftCenter, True)
            Return False
        End If
        If Not CheckProperXmlSelected() Then
            ZensatroShowMessage("Select Proper xml format for Importing.", Nothing, MessageBoxButtons.OK, MessageBoxIcon.Asterisk, Me)
            Return False
        End If
        Return True
    End Function
    ''' <summary>
    ''' Kind of XML detected by CheckProperXmlSelected. ClientImport is member 0 and so the default
    ''' value.
    ''' </summary>
    Private Enum ImportType
        ClientImport
        InvestmentAccount
    End Enum

    ''' <summary>
    ''' Streams the whole file. If any element is named PERSONAL_DETAILS (case-insensitive here),
    ''' the result is InvestmentAccount; otherwise it stays ClientImport, which includes a file with
    ''' no nodes. Malformed XML makes Read throw out of this method.
    ''' </summary>
    Private Function CheckProperXmlSelected() As Boolean
        Dim CheckProper As ImportType
        Using XmlReader As New Xml.XmlTextReader(butedit_ImportFile.Text.Trim)
            Do While XmlReader.Read()
                If XmlReader.NodeType = XmlNodeType.Element And XmlReader.Name = "PERSONAL_DETAILS" Then
                    CheckProper = ImportType.InvestmentAccount
                    Exit Do
                End If
                CheckProper = ImportType.ClientImport
            Loop
        End Using
        ' When gCompanyinfo(16) is "0022", the radio choice must match the detected kind: index 0
        ' needs a client file and index 1 needs an investment file. For any other value, only
        ' client files pass.
        If gCompanyinfo(16) = "0022" Then
            If (RadioGrpImportInv.SelectedIndex = 0 AndAlso CheckProper.Equals(ImportType.ClientImport)) Then
                Return True
            End If
            If (RadioGrpImportInv.SelectedIndex = 1 AndAlso CheckProper.Equals(ImportType.InvestmentAccount)) Then
                Return True
            End If
        Else
            If CheckProper.Equals(ImportType.ClientImport) Then
                Return True
            End If
        End If
        Return False

    End Function

    ''' <summary>
    ''' The dates must be both filled or both empty, and From may equal To. For example, From
    ''' 05/01/2024 with To 04/01/2024 gives Compare &gt; 0 and is rejected.
    ''' </summary>
    Private Function ValidateOnSubmit() As Boolean

        If String.IsNullOrEmpty(dte_Fromdate.Text) And Not String.IsNullOrEmpty(dte_Todate.Text) Then
            ccmToolTip.ShowToolTip(butedit_ImportFile, "Select from date to proceed .", SystemIcons.Information.ToBitmap(), ToolTipLocation.LeftCenter, True)
            Return False
        End If
        If Not String.IsNullOrEmpty(dte_Fromdate.Text) And String.IsNullOrEmpty(dte_Todate.Text) Then
            ccmToolTip.ShowToolTip(butedit_ImportFile, "Select To date to proceed .", SystemIcons.Information.ToBitmap(), ToolTipLocation.LeftCenter, True)
            Return False
        End If
        If Not String.IsNullOrEmpty(dte_Fromdate.Text) And Not String.IsNullOrEmpty(dte_Todate.Text) And _
            Date.Compare(dte_Fromdate.DateTime, dte_Todate.DateTime) > 0 Then
            ccmToolTip.ShowToolTip(butedit_ImportFile, "From Date cannot be greater than To Date .", SystemIcons.Information.ToBitmap(), ToolTipLocation.LeftCenter, True)
            Return False
        End If

        Return True
    End Function

    ''' <summary>
    ''' Picks the import procedure from gCompanyinfo(16) and passes only the file name plus the
    ''' DOCUMENT directory, not a local path. A result starting "99" counts as success, and the text
    ''' after the first '~' goes to lcReturnMsg: "99~12 imported" yields "12 imported". Any other
    ''' result is returned whole, shown to the user, and gives False.
    ''' </summary>
    Private Function CallProcedure(ByRef lcReturnMsg As String) As Boolean
        If gCompanyinfo(16) = "0022" Then
            Dim arlParameterList As New ArrayList
            With arlParameterList
                .Add("oresult¥O¥C¥")
                .Add("icXmlFileName¥I¥C¥" + XmlFileInfo.Name)
                .Add("icXmlDirectory¥I¥C¥DOCUMENT")
                .Add("icFirmnumber¥I¥C¥" + FirmNumber)
                .Add("icReponseFileName¥I¥C¥" + txt_RespFile.Text)

            End With

            Dim lcRes As String = ""
            ' Radio index 0 runs the client import procedure and any other index runs the
            ' investment-account one, matching the check in CheckProperXmlSelected.
            If RadioGrpImportInv.SelectedIndex = 0 Then
                lcRes = LD_ExecProcedure("zensatro.pk_clientxmlimport.readxml", arlParameterList, gcUserId, gcUserPass, gcDataString(0), 1)
            Else
                lcRes = LD_ExecProcedure("zensatro.pk_investmentacimport.readxml", arlParameterList, gcUserId, gcUserPass, gcDataString(0), 1)
            End If
            Dim larrdisRightRetArr() As String = Nothing
            If lcRes.Substring(0, 2) = "99" Then
                larrdisRightRetArr = Split(lcRes, "~", , CompareMethod.Text)
                lcReturnMsg = larrdisRightRetArr(1).Trim
            Else
                lcReturnMsg = lcRes
                ZensatroShowMessage(lcReturnMsg, Nothing, MessageBoxButtons.OK, MessageBoxIcon.Asterisk, Me)
                Return False
            End If
            Return True
        ElseIf gCompanyinfo(16) = "0002" Then
            Dim arlParameterList As New ArrayList
            With arlParameterList
                .Add("oresult¥O¥C¥")
                .Add("icXmlFileName¥I¥C¥" + XmlFileInfo.Name)
                .Add("icXmlDirectory¥I¥C¥DOCUMENT")
                .Add("icReponseFileName¥I¥C¥" + txt_RespFile.Text)

            End With
            Dim lcRes As String = ""
            lcRes = LD_ExecProcedure("zensatro.PK_EKYCIMPORTUTI.readxml", arlParameterList, gcUserId, gcUserPass, gcDataString(0), 1)
            Dim larrdisRightRetArr() As String = Nothing
            If lcRes.Substring(0, 2) = "99" Then
                larrdisRightRetArr = Split(lcRes, "~", , CompareMethod.Text)
                lcReturnMsg = larrdisRightRetArr(1).Trim
            Else
                lcReturnMsg = lcRes
                ZensatroShowMessage(lcReturnMsg, Nothing, MessageBoxButtons.OK, MessageBoxIcon.Asterisk, Me)
                Return False
            End If
            Return True
        ElseIf gCompanyinfo(16) = "0035" Then
            Dim arlParameterList As New ArrayList()
            With arlParameterList
                .Add("oresult¥O¥C¥")
                .Add("icXmlFileName¥I¥C¥" + XmlFileInfo.Name)
                .Add("icXmlDirectory¥I¥C¥DOCUMENT")
                .Add("icReponseFileName¥I¥C¥" + txt_RespFile.Text)
                .Add("icmodified¥I¥C¥" & IIf(chkModifiedFlag.Checked, "Y", "N"))

            End With
            Dim lcRes As String = ""
            lcRes = LD_ExecProcedure("zensatro.PK_EKYCIMPORTFRONTStock.readxml", arlParameterList, gcUserId, gcUserPass, gcDataString(0), 1)
            Dim larrdisRightRetArr() As String = Nothing
            If lcRes.Substring(0, 2) = "99" Then
                larrdisRightRetArr = Split(lcRes, "~", , CompareMethod.Text)
                lcReturnMsg = larrdisRightRetArr(1).Trim
            Else
                lcReturnMsg = lcRes
                ZensatroShowMessage(lcReturnMsg, Nothing, MessageBoxButtons.OK, MessageBoxIcon.Asterisk, Me)
                Return False
            End If
            Return True
        Else
            Dim arlParameterList As New ArrayList()
            With arlParameterList
                .Add("oresult¥O¥C¥")
                .Add("icXmlFileName¥I¥C¥" + XmlFileInfo.Name)
                .Add("icXmlDirectory¥I¥C¥DOCUMENT")
                .Add("icReponseFileName¥I¥C¥" + txt_RespFile.Text)
            End With
            Dim lcRes As String = ""
            lcRes = LD_ExecProcedure("zensatro.PK_EKYCIMPORTFRONT.readxml", arlParameterList, gcUserId, gcUserPass, gcDataString(0), 1)
            Dim larrdisRightRetArr() As String = Nothing
            If lcRes.Substring(0, 2) = "99" Then
                larrdisRightRetArr = Split(lcRes, "~", , CompareMethod.Text)
                lcReturnMsg = larrdisRightRetArr(1).Trim

                'update the import log table
                Dim arlParameterList1 As New ArrayList()
                With arlParameterList1
                    .Add("oresult¥O¥C¥")
                    .Add("icXmlFileName¥I¥C¥" + XmlFileInfo.Name)

                End With
                Dim lcRes1 As String = ""
                ' The log update runs only after readxml succeeded. If it does not return "99",
                ' its result is shown and False is returned even though the import itself already
                ' ran.
                lcRes1 = LD_ExecProcedure("zensatro.PK_EKYCIMPORTFRONT.UpdateImportLog", arlParameterList1, gcUserId, gcUserPass, gcDataString(0), 1)
                If lcRes1.Substring(0, 2) = "99" Then
                    larrdisRightRetArr = Split(lcRes, "~", , CompareMethod.Text)
                    lcReturnMsg = larrdisRightRetArr(1).Trim
                Else
                    lcReturnMsg = lcRes1
                    ZensatroShowMessage(lcReturnMsg, Nothing, MessageBoxButtons.OK, MessageBoxIcon.Asterisk, Me)
                    Return False
                End If

            Else
                lcReturnMsg = lcRes
                ZensatroShowMessage(lcReturnMsg, Nothing, MessageBoxButtons.OK, MessageBoxIcon.Asterisk, Me)
                Return False
            End If
            Return True
        End If
    End Function

    ''' <summary>
    ''' Links this form to its menu item on frmMenu through IMenuDetails.
    ''' </summary>
    Public ReadOnly Property Menu As DevExpress.XtraBars.BarButtonItem Implements IMenuDetails.Menu
        Get
            Return frmMenu.mnuImpDalvezoXml
        End Get
    End Property

    ''' <summary>
    ''' Both counts cover only today's rows. They use the highest transaction id for this file name
    ''' among rows logged by user ZENSATRO. Of those rows, only Informational ones from the current
    ''' user are counted, as R for rejected and S for success. A count query always returns one row,
    ''' so Rows(0) is present.
    ''' </summary>
    Public Sub Statuscount()
        ' The file name is used both inside the subquery and in the outer filter, so both copies
        ' get apostrophe doubling; a name such as a'b.xml stays one literal.
        Dim lcquery As String = " "
        lcquery = lcquery + "Select count(cimportstatus) as cimportstatus from tblimportlog"
        lcquery = lcquery + " where 1 = 1"
        lcquery = lcquery + " and ntransactionid ="
        lcquery = lcquery + " (select max(ntransactionid)"
        lcquery = lcquery + " from tblimportlog"
        lcquery = lcquery + " where cuser = 'ZENSATRO'  and cfilename = '" + Replace(XmlFileInfo.Name, "'", "''") + "' and trunc(ddate) = trunc(sysdate))"
        lcquery = lcquery + " and cmessage_type = 'Informational'  and cuser = '" + Replace(gcUserId, "'", "''") + "' and cfilename = '" + Replace(XmlFileInfo.Name, "'", "''") + "' and cimportstatus='R' "
        lcquery = lcquery + " and trunc(ddate) = trunc(sysdate) order by ntransactionid, nholder"
        Dim dt As DataTable
        Dim lcErrRet As String
        dt = LD_DataTable(lcquery, gcUserId, gcUserPass, gcDataString(0), lcErrRet)
        ' The count comes back as the single row's cimportstatus column and is written straight
        ' into the label.
        lblRejectcount.Text = dt.Rows(0).Item("cimportstatus")

        lcquery = " "
        lcquery = lcquery + "Select count(cimportstatus) as cimportstatus from tblimportlog"
        lcquery = lcquery + " where 1 = 1"
        lcquery = lcquery + " and ntransactionid ="
        lcquery = lcquery + " (select max(ntransactionid)"
        lcquery = lcquery + " from tblimportlog"
        lcquery = lcquery + " where cuser = 'ZENSATRO' and cfilename = '" + Replace(XmlFileInfo.Name, "'", "''") + "' and trunc(ddate) = trunc(sysdate))"
        lcquery = lcquery + " and cmessage_type = 'Informational'  and cuser = '" + Replace(gcUserId, "'", "''") + "' and cfilename = '" + Replace(XmlFileInfo.Name, "'", "''") + "' and cimportstatus = 'S'"
        lcquery = lcquery + " and trunc(ddate) = trunc(sysdate) order by ntransactionid, nholder"
        ' Same query as above with status 'S' in place of 'R', and dt is reused for the success
        ' count.
        dt = LD_DataTable(lcquery, gcUserId, gcUserPass, gcDataString(0), lcErrRet)
        lblSuccesscount.Text = dt.Rows(0).Item("cimportstatus")

    End Sub

    ''' <summary>
    ''' Runs only when the dialog returns OK with a file name. Cancelling, or a blank name, leaves
    ''' without contacting the server.
    ''' </summary>
    Private Sub btnSignatureImport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSignatureImport.Click
        Try
            If frmMenu.Cmdlg.ShowDialog() = DialogResult.OK Then
                If frmMenu.Cmdlg.FileName = "" Then Return
                mcfile = frmMenu.Cmdlg.SafeFileName
                If mcfile = "" Then Return
                mcSourceFile = frmMenu.Cmdlg.FileName
                ' Strips "\" plus the file name to get the folder. For example, C:\in\sig\a.jpg
                ' gives C:\in\sig.
                mcDoccumentdir = Replace(mcSourceFile, "\" + mcfile, "")
                ' Every file in that folder is sent, not just the chosen one. The first failed
                ' transfer shows a message and stops before the procedure is called.
                Dim filePaths As String() = System.IO.Directory.GetFiles(mcDoccumentdir)
                For Each lcFilePath As String In filePaths
                    ' Val reads the leading digits of the configured port text, so a blank or
                    ' non-numeric value becomes port 0.
                    If Not Ftp_Transfer(lcFilePath, gcHostname, Nothing, Nothing, CInt(Val(gcFTPportnumber.Trim)), "DOCUMENT") Then
                        ZensatroShowMessage("Unable to transfer file through ftp.", Nothing, MessageBoxButtons.OK, MessageBoxIcon.Asterisk, Me)
                        Return
                    End If
                Next
            Else
                Return
            End If

            Dim arlParameterList As New ArrayList()
            With arlParameterList
                .Add("oresult¥O¥C¥")
                .Add("icimportfile¥I¥C¥" + mcfile)
                .Add("icfiledirectory¥I¥C¥DOCUMENT")
            End With

            Dim lcRes As String = ""
            ' The procedure gets only the chosen file's name and the DOCUMENT directory that the
            ' files were just sent to.
            lcRes = LD_ExecProcedure("zensatro.sp_EKYCSignImport", arlParameterList, gcUserId, gcUserPass, gcDataString(0), 1)
            ' Either way, the message shown is the result with its first two characters cut off.
            ' Only a "99" result goes on to load the result grid.
            If Not lcRes.Substring(0, 2) = "99" Then
                XtraMessageBox.Show(lcRes.Substring(2), "ZENSATRO - " + Text, MessageBoxButtons.OK)
                Exit Sub
            Else
                XtraMessageBox.Show(lcRes.Substring(2), "ZENSATRO - " + Text, MessageBoxButtons.OK)
            End If

            Dim Dt As DataTable
            Dim lcErrRet As String
            Dim lcquery As String

            lcquery = " "
            ' Reads the rows in tbltempbulkimport, with aliases that become the grid's column
            ' captions.
            lcquery = lcquery + "Select cclientcode as ""Form Code"",cvalue1 as ""Info"",cvalue2 as""Difference"", cvalue3 as ""Status"" from tbltempbulkimport"
            Dt = LD_DataTable(lcquery, gcUserId, gcUserPass, gcDataString(0), lcErrRet)

            GrconSignstatus.DataSource = Dt

            ' Switches to the signature tab so the freshly bound results are visible.
            tabctrl_Stats.SelectedTabPage = tabSignGrid

        Catch ex As Exception
            ' Any exception from the dialog, the transfers, the procedure or the query ends up
            ' here.
            CatchOperations(ex, Me)
        End Try
    End Sub

End Class
