' Rebuilds the depository details grid when the beneficiary account box loses focus. It resets the
' grid, then reloads rows for the entered DP code, DP id and firm through showddclient. For one
' client code, when the first loaded row doesn't match the typed entry, it puts a row for that
' entry ahead of the loaded rows. Text comparison mode makes every string = and <> here
' case-insensitive, including the client code test and the settings flag.
Option Compare Text

Imports CCMService
Imports CCMService.UserAuthenticationService
Imports TORVEDOR
Imports WindowsApplication1.DpDetailsMaster
Imports System.ServiceModel
Imports System.Windows.Forms


Imports clientlevel
Imports Renci.SshNet
Imports DevExpress.Xpo.DB.Helpers
Imports CCMService.Common
Imports System.ComponentModel

Partial Public Class frmDpDetailsMaster
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Firm value written into column 4 of the new leading row.
    ''' </summary>
    Private strfirm As String

    ''' <summary>
    ''' Adding 1 to this fills column 12 of every copied row, so all copied rows share one value.
    ''' </summary>
    Private getrowno As Int32
    ''' <summary>
    ''' Supplies the SQL whose result gives the column layout of the rebuilt table.
    ''' </summary>
    Private ObjModClientMaster As TORVEDOR.clsClientMaster

    ''' <summary>
    ''' The handler never sets e.Cancel, so focus always leaves the box. Any exception is shown
    ''' through ShowErrorMessage and the handler ends.
    ''' </summary>
    Private Sub ctxtbeneficiaryac_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ctxtbeneficiaryac.Validating

        Dim strSql As String = ""
        Dim strdesc As String = ""

        ' With no client code set, the grid is left as it is.
        If strclientcode = "" Then Exit Sub

        Dim dttbl As DataTable


        Try

            ' Only when all three boxes are blank is the grid unbound and left with a blank
            ' layout; otherwise it is reloaded.
            If sender.Text.ToString.Trim = "" And ctxtdpcode.Text.Trim = "" And ctxtdpid.Text = "" Then
                grConDpDetails.DataSource = Nothing
                GetblankgridDpdetails("Dp")
            Else
                GetblankgridDpdetails("Dp")
                ' Loads the rows that the later comparison and copy read back from grVwdpdetails.
                showddclient(ctxtdpcode.Text, ctxtdpid.Text, leFirm.EditValue)

                If strclientcode = "Bellalix" Then
                    ' Compares trimmed values case-insensitively: a typed code "ab12 " matches a
                    ' first-row shareid "AB12", so no rebuild happens. Reading row 0 needs at
                    ' least one loaded row.
                    If ctxtdpcode.Text.Trim <> grVwdpdetails.GetRowCellValue(0, "shareid").ToString.Trim Or ctxtdpid.Text.Trim <> grVwdpdetails.GetRowCellValue(0, "sharegroup").ToString.Trim Then
                        strSql = ObjModClientMaster.getLDBlankgrid(gstrCompanyCode, 3, gdt)
                        dttbl = getDatatable(strSql, gdt)
                        ' Only the schema is kept; any rows the query returned are dropped.
                        dttbl.Clear()
                        Dim drr As DataRow = dttbl.NewRow
                        drr(0) = ctxtdpcode.Text.Trim
                        drr(1) = ctxtdpid.Text.Trim
                        drr(2) = ctxtbeneficiaryac.Text.ToString
                        drr(3) = "Dp"
                        drr(4) = strfirm
                        drr(5) = ""
                        drr(6) = ""
                        drr(7) = "Dp"
                        drr(8) = ""
                        drr(9) = 0
                        drr(10) = 0
                        drr(11) = ""
                        drr(12) = 0
                        drr(13) = ""
                        drr(14) = ""
                        drr(15) = ""
                        drr(16) = 0
                        drr(17) = 0
                        drr(18) = ""
                        drr(19) = ""
                        drr(20) = ""
                        drr(21) = ""
                        drr(22) = ""
                        drr(23) = ""
                        drr(24) = 0
                        ' Numbers the new row one past the loaded row count, e.g. 3 loaded rows
                        ' give 4.
                        drr(25) = grVwdpdetails.RowCount + 1

                        ' The typed entry goes first, ahead of the copied rows.
                        dttbl.Rows.InsertAt(drr, 0)
                        With grVwdpdetails
                            For s As Integer = 0 To .RowCount - 1
                                ' Rows with a blank shareid are skipped.
                                If grVwdpdetails.GetRowCellValue(s, "shareid").ToString.Trim = "" Then
                                Else
                                    drr = dttbl.NewRow
                                    drr(0) = .GetRowCellValue(s, "shareid").ToString.Trim
                                    drr(1) = .GetRowCellValue(s, "sharegroup").ToString.Trim
                                    drr(2) = .GetRowCellValue(s, "transdate").ToString.Trim
                                    drr(3) = .GetRowCellValue(s, "datetime")
                                    drr(4) = .GetRowCellValue(s, "isin").ToString.Trim
                                    drr(5) = .GetRowCellValue(s, "scripname").ToString.Trim
                                    ' Borrowed quantity is copied only when company setting 16
                                    ' reads True; otherwise column 6 is blank on both branches.
                                    If gaCompanySettings(16) = "True" Then
                                        drr(6) = .GetRowCellValue(s, "borrowedquantity").ToString.Trim
                                    Else
                                        If .GetRowCellValue(s, "isin").ToString.Trim = "" Then
                                            drr(6) = ""
                                        Else
                                            drr(6) = ""
                                        End If
                                    End If
                                    drr(7) = .GetRowCellValue(s, "axtransaction").ToString.Trim
                                    drr(8) = .GetRowCellValue(s, "scrip").ToString.Trim
                                    drr(9) = .GetRowCellValue(s, "serial").ToString.Trim
                                    drr(10) = .GetRowCellValue(s, "ordno").ToString.Trim
                                    drr(11) = .GetRowCellValue(s, "refno").ToString.Trim
                                    drr(12) = getrowno + 1
                                    drr(13) = ""
                                    drr(14) = ""
                                    drr(15) = ""
                                    drr(16) = .GetRowCellValue(s, "receivedquantity").ToString.Trim
                                    drr(17) = .GetRowCellValue(s, "deliveredquantity").ToString.Trim
                                    drr(18) = ""
                                    drr(19) = .GetRowCellValue(s, "balanceqty").ToString.Trim
                                    drr(20) = .GetRowCellValue(s, "remarks").ToString.Trim
                                    drr(21) = .GetRowCellValue(s, "xchange").ToString.Trim
                                    drr(22) = .GetRowCellValue(s, "trustmemomasterbatchno").ToString.Trim
                                    drr(23) = .GetRowCellValue(s, "clientsharemovetmid")
                                    drr(24) = .GetRowCellValue(s, "advicegenerationflag")

                                    ' Position s+1 keeps grid order; when skipped rows make it
                                    ' exceed the row count, InsertAt appends at the end.
                                    dttbl.Rows.InsertAt(drr, s + 1)
                                End If
                            Next
                        End With

                        ' Unbinding first makes the grid drop its old source before taking the new
                        ' view.
                        grConDpDetails.DataSource = Nothing
                        grConDpDetails.DataSource = dttbl.DefaultView
                        ' Only clears the local reference; the bound view still holds the table.
                        dttbl = Nothing
                    End If
                End If
            End If
        Catch ex As Exception
            ShowErrorMessage(ex, Nothing)
        End Try
    End Sub

End Class
