Option Compare Text
Imports System.IO
Imports DevExpress.XtraEditors

' Members that this program's pieces of frmClientTransmit (.2.2, .3.2, .4.2) call or whose buttons they enable, and
' that no piece of this program's version holds (the other version's save is another program's): written from those callers and from frmClientReTransmit's pieces of the same program,
' which hold the same jobs for clients already transmitted; the save hands its file on to the retransmit's (TransmitFile).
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
    ''' Transmit: the ticked clients (CCHK1 1) go, one line each, into a file; the retransmit's save (TransmitFile, action A)
    ''' sends it to the server's output folder and, answered Yes, has the account type's transmit procedure read it back.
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
        frmClientReTransmit.TransmitFile(Me, grVwTransmit, leAcctType, mcLDconn, mcCDSLconn, mcNSDLconn, mCucat, fileName,
            Sub()
                lblRecordsTransmitted.Text = "Records Transmitted  " & lnticked
                cmdRefresh.Enabled = True
                cmdRefresh_Click(sender, e)
            End Sub)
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
