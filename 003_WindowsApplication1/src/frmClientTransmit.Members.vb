Option Compare Text
Imports System.IO
Imports DevExpress.XtraEditors

' Members that this program's pieces of frmClientTransmit (.2.2, .3.2, .4.2) call or whose buttons they enable, and
' that no piece of this program's version holds (the other version's save is another program's): written from those callers and from frmClientReTransmit's pieces of the same program,
' which hold the same jobs for clients already transmitted.
Partial Public Class frmClientTransmit
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>Choosing an account type locks the lookup and opens Refresh, as the load leaves it closed.</summary>
    Private Sub leAcctType_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles leAcctType.Validating
        If leAcctType.Text <> "" Then
            cmdRefresh.Enabled = True
            cmdSave.Enabled = False
            cmdExcel.Enabled = False
            leAcctType.Enabled = False
        End If
    End Sub

    Private Sub Clearform()
        If XtraMessageBox.Show("Clear Form Details", "ZENSATRO - " & Me.Text, MessageBoxButtons.YesNo) = DialogResult.Yes Then
            GrConLDBackOffice.DataSource = Nothing
            GrConLDCDSL.DataSource = Nothing
            GrConLDNSDL.DataSource = Nothing
            grConTransmit.DataSource = Nothing
            mCucat = ""
            leAcctType.Enabled = True
            leAcctType.Focus()
            cmdRefresh.Enabled = False
            cmdSave.Enabled = False
            cmdExcel.Enabled = False
            cmdExit.Enabled = True
        End If
    End Sub

    ''' <summary>The listed clients' back office, CDSL and NSDL details, each in its own tab's grid.</summary>
    Private Sub ShowLdRecords()
        moLDBackOffice = ShowDetails(GrConLDBackOffice, GrVwLDBackOffice, " SELECT TBLLDCLDETAILS.COWNCODE AS COWNCODE, TBLLDCLDETAILS.CTERMINALID AS CTERMINALID, TBLLDCLDETAILS.CFIRMNUMBER AS CFIRMNUMBER, TBLLDCLDETAILS.CSUBCODE AS CSUBCODE, TBLCLMAST.CCLIENTCODE AS CCLIENTCODE, TBLCLMAST.NCOMMONCLIENTNUMBER AS NCOMMONCLIENTNUMBER, TBLCLMAST.CMAKER AS CMAKER FROM TBLLDCLDETAILS TBLLDCLDETAILS, TBLCLMAST TBLCLMAST WHERE TBLCLMAST.NCOMMONCLIENTNUMBER = TBLLDCLDETAILS.NCOMMONCLIENTNUMBER ")
    End Sub

    Private Sub ShowCDSLRecords()
        moCDSL = ShowDetails(GrConLDCDSL, GrVwLDCDSL, " SELECT TBLCLMAST.CCLIENTCODE AS CCLIENTCODE, TBLCDSLCLDETAILS.CCLIENTBOID AS CCLIENTBOID, TBLCDSLCLDETAILS.DACCOUNTOPENINGDATE AS DACCOUNTOPENINGDATE, TBLCDSLCLDETAILS.CBRANCHCODE AS CBRANCHCODE, TBLCDSLCLDETAILS.CFAMILYCODE AS CFAMILYCODE FROM TBLCLMAST TBLCLMAST, TBLCDSLCLDETAILS TBLCDSLCLDETAILS WHERE TBLCLMAST.NCOMMONCLIENTNUMBER = TBLCDSLCLDETAILS.NCOMMONCLIENTNUMBER ")
    End Sub

    Private Sub ShowNSDLRecords()
        moNSDL = ShowDetails(GrConLDNSDL, GrVwLDNSDL, " SELECT TBLCLMAST.CCLIENTCODE AS CCLIENTCODE, TBLNSDLCLDETAILS.CCLIENTBOID AS CCLIENTBOID, TBLNSDLCLDETAILS.DACCOUNTOPENINGDATE AS DACCOUNTOPENINGDATE, TBLNSDLCLDETAILS.CBRANCHCODE AS CBRANCHCODE, TBLNSDLCLDETAILS.CFAMILYCODE AS CFAMILYCODE FROM TBLCLMAST TBLCLMAST, TBLNSDLCLDETAILS TBLNSDLCLDETAILS WHERE TBLCLMAST.NCOMMONCLIENTNUMBER = TBLNSDLCLDETAILS.NCOMMONCLIENTNUMBER ")
    End Sub

    ''' <summary>Runs a tab's query for the verified clients of the chosen account type and shows it read-only.</summary>
    Private Function ShowDetails(grid As DevExpress.XtraGrid.GridControl, view As DevExpress.XtraGrid.Views.Grid.GridView, lcsql As String) As DataTable
        lcsql = lcsql & " AND TBLCLMAST.CCLIENTSTATUS = 'V' AND TBLCLMAST.CRESTRICTTRANSMIT = 'N' AND TBLCLMAST.NACCOUNTTYPE = " & leAcctType.EditValue & " ORDER BY TBLCLMAST.CCLIENTCODE "
        Dim ldt As DataTable = GetDataTable(lcsql)
        If ldt Is Nothing Then Return New DataTable()
        grid.DataSource = ldt.DefaultView
        view.OptionsBehavior.Editable = False
        SetGridFeatures(view)
        Return ldt
    End Function

    ''' <summary>
    ''' Transmit: the ticked clients (CCHK1 1) go, one line each, into a file that is sent to the server's output folder;
    ''' answered Yes, the account type's transmit procedure reads that file back and marks them transmitted.
    ''' </summary>
    Private Sub cmdSave_Click(sender As Object, e As EventArgs) Handles cmdSave.Click
        grVwTransmit.CloseEditor()
        grVwTransmit.UpdateCurrentRow()
        Dim lnticked As Integer = 0
        For lnrow As Integer = 0 To grVwTransmit.RowCount - 1
            If grVwTransmit.GetRowCellValue(lnrow, "CCHK1") = 1 Then lnticked += 1
        Next
        If lnticked = 0 Then
            XtraMessageBox.Show("There is no Data Selected to Transmit", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
            Exit Sub
        End If
        Dim fileName As String = "Transmit" & Format(Now, "hhmmss") & CInt(Rnd() * 10).ToString.Trim & ".csv"
        mCucat = "A"
        ActionAudit.Instance.RegisterAction(ActionAudit.UserAction.Transmit, frmMenu.Transmit)
        Using sw As New StreamWriter(gcLocalOutPutFolder & "\" & fileName, False, System.Text.Encoding.Default)
            For lnrow As Integer = 0 To grVwTransmit.RowCount - 1
                If grVwTransmit.GetRowCellValue(lnrow, "CCHK1") = 1 Then
                    Dim lcitem As String = ""
                    For Each lccol As DataColumn In moClientTransmit.Columns
                        lcitem &= grVwTransmit.GetRowCellValue(lnrow, lccol.ColumnName).ToString.Trim.Replace(",", "") & ","
                    Next
                    sw.WriteLine(lcitem)
                End If
            Next
        End Using
        If Ftptransfer(gcLocalOutPutFolder, "\" & fileName) = False Then Exit Sub
        If XtraMessageBox.Show("Do You Want To Update", "ZENSATRO - " + Text, MessageBoxButtons.YesNoCancel) <> DialogResult.Yes Then Exit Sub
        Try
            Dim larrValues As New ArrayList
            With larrValues
                .Add("oresult¥O¥C¥")
                .Add("iuact¥I¥C¥" & mCucat)
                .Add("icldconnection¥I¥C¥" & mcLDconn)
                .Add("iccdslconnection¥I¥C¥" & mcCDSLconn)
                .Add("icnsdlconnection¥I¥C¥" & mcNSDLconn)
                .Add("icldthirdparty¥I¥C¥" & gcLDThirdParty)
                .Add("iccdslthirdparty¥I¥C¥" & gcCDSLThirdParty)
                .Add("icnsdlthirdparty¥I¥C¥" & gcNSDLThirdParty)
                .Add("icfilename¥I¥C¥" & fileName)
                .Add("ictransmittedby¥I¥C¥" & gcUserId)
                .Add("icfiledir¥I¥C¥" & gcOutputfolder)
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
            ' The package follows the account type and the depositories' third-party flags, as the retransmit's save routes
            ' them; a client going to NSDL has its NSDL files made and fetched first.
            Dim lcpackage As String = "", lcrefused As String = "", lbnsdlfiles As Boolean = False, lcresult As String = ""
            Select Case leAcctType.Text
                Case "Trading Client"
                    If gcLDThirdParty = "N" And gcLdconnection = "Y" Then lcpackage = "PK_TRANSMITLD" Else lcrefused = "LD"
                Case "CDSL Client", "CDSL and Trading Client"
                    If gcCDSLThirdParty = "N" Then lcpackage = "PK_TransmitLDCDSL"
                    If gcCDSLThirdParty = "Y" Then lcpackage = IIf(leAcctType.EditValue = 2, "", "PK_Transmitld") : lcrefused = IIf(lcpackage = "", "CDSL", "")
                Case "NSDL Client", "NSDL and Trading Client"
                    If gcNSDLThirdParty = "N" Then lcpackage = "PK_TransmitLDNSDL" : lbnsdlfiles = True
                    If gcNSDLThirdParty = "Y" Then lcpackage = IIf(leAcctType.EditValue = 4, "", "PK_Transmitld") : lcrefused = IIf(lcpackage = "", "NSDL", "")
                Case "CDSL and NSDL Client"
                    If gcCDSLThirdParty = "N" And gcNSDLThirdParty = "Y" Then lcpackage = "PK_TransmitCDSLNSDL"
                    lbnsdlfiles = gcCDSLThirdParty = "Y" And gcNSDLThirdParty = "N"
                Case "Trading,CDSL,NSDL Client"
                    lbnsdlfiles = gcNSDLThirdParty = "N"
                    Select Case gcLDThirdParty & gcCDSLThirdParty & gcNSDLThirdParty
                        Case "NNN" : lcpackage = "PK_TransmitLDCDSLNSDL"
                        Case "YNN" : lcpackage = "PK_TransmitCDSLNSDL"
                        Case "NYY" : lcpackage = "PK_Transmitld"
                        Case "NNY" : lcpackage = "PK_TransmitLDCDSL"
                        Case "NYN" : lcpackage = "PK_TransmitLDNSDL"
                    End Select
            End Select
            If lcrefused <> "" Then
                XtraMessageBox.Show("Third Party " & lcrefused & ". Hence Record can not be Transmitted", "ZENSATRO - " + Text)
                Exit Sub
            End If
            If lbnsdlfiles Then
                lcresult = LD_ExecProcedure("ZENSATRO.sp_cmcreatensdlfiles", New ArrayList From {"oresult¥O¥C¥", "icfilename¥I¥C¥" & fileName, "icfiledir¥I¥C¥" & gcOutputfolder}, gcUserId, gcUserPass, gcDataString(0), 1)
                For lnrow As Integer = 0 To grVwTransmit.RowCount - 1
                    If grVwTransmit.GetRowCellValue(lnrow, "CCHK1") = 1 Then
                        For Each lcfile As String In {"NSDLPOA", "NSDLSMS", "NSDLREMI", "NSDLFees"}
                            If Not FtpDownload(gcNSDLoutput & "\nsdloutput", lcfile & grVwTransmit.GetRowCellValue(lnrow, "CCLIENTCODE").ToString.Trim & ".csv") Then Exit Sub
                        Next
                    End If
                Next
            End If
            If lcpackage <> "" Then lcresult = LD_ExecProcedure("ZENSATRO." & lcpackage & ".SP_TRANSMIT", larrValues, gcUserId, gcUserPass, gcDataString(0), 1)
            XtraMessageBox.Show(lcresult.Substring(2), "ZENSATRO - " + Text, MessageBoxButtons.OK)
            If lcresult.Substring(0, 2) = "99" Then
                lblRecordsTransmitted.Text = "Records Transmitted  " & lnticked
                cmdRefresh.Enabled = True
                cmdRefresh_Click(sender, e)
            End If
        Catch loex As Exception
            CatchOperations(loex, Me)
        End Try
    End Sub

    Private Sub cmdExcel_Click(sender As Object, e As EventArgs) Handles cmdExcel.Click
        ActionAudit.Instance.RegisterAction(ActionAudit.UserAction.Excel, frmMenu.Transmit)
        FrmSpreadSheet.ShowDocument(grVwTransmit, Me, True, Nothing, Nothing, False, True, False)
    End Sub

    Private Sub cmdExit_Click(sender As Object, e As EventArgs) Handles cmdExit.Click
        If XtraMessageBox.Show("Do You Want To Exit", "ZENSATRO - " & Me.Text, MessageBoxButtons.YesNo) = DialogResult.Yes Then
            mbFormClose = True
            ActionAudit.Instance.RegisterAction(ActionAudit.UserAction.Exit, frmMenu.Transmit)
            Me.Close()
        End If
    End Sub
End Class
