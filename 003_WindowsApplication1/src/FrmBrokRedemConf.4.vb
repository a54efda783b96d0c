' Handles two grid events on the redemption confirmation form: one paints rows whose CEK_KOMISI is
' "1" in red, the other validates and confirms a row when the user selects it. Selecting a row
' checks the NIK1/NIK2 columns according to STSNewApp. It then looks up the latest price date for
' the fund-in date and, if that date is before today, updates two tables in one call. After a
' successful update it marks the row's CEK_KOMISI as "1", unselects the row and mails the row's
' EMAIL address. Option Compare Text makes every string comparison here case-insensitive,
' including the "A", "R", "RD" and "OK" checks.
Option Compare Text

Imports TORVEDOR.TORVEDOR
Imports System.Data.OleDb
Imports WindowsApplication1.Actuate10
Imports WindowsApplication1.clsConnektor
Imports DevExpress.XtraGrid.Selection
Imports DevExpress.XtraReports.UI
Imports System.Web.UI.WebControls
Imports DevExpress.Office.Model
Imports WindowsApplication1.DATASET
Imports System.Data.SqlClient
Imports System.Net.Mail
Imports Microsoft.Data.SqlClient
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Imports CCMService.Common
Imports CCMService.Entity
Imports CCMService.Entity.ListCekKomisiDTO
Imports CCMService.Entity.ListRedempDTO
Imports CCMService.Entity.Methods
Imports CCMService.Authentication
Imports DevExpress.Xpo.DB.Helpers
Imports System.Data.Common

Partial Public Class FrmBrokRedemConf
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Chooses the selection rules. "A" skips both the NIK checks and the update. "R" needs NIK1,
    ''' and "RD" needs both NIK1 and NIK2. Any other value skips the checks but still runs the
    ''' update.
    ''' </summary>
    Private STSNewApp As String

    ''' <summary>
    ''' The style is decided by the painted row's (e.RowHandle) CEK_KOMISI and then applied to that
    ''' same row. Handles 0 to 9, 12 and 13 get red strikeout text, and every
    ''' other handle gets red text only.
    ''' </summary>
    Private Sub grvwMain_RowStyle(sender As Object, e As DevExpress.XtraGrid.Views.Grid.RowStyleEventArgs) Handles grvwMain.RowStyle
        ' A negative handle is not a data row, so nothing is restyled.
        If e.RowHandle >= 0 Then
            If grvwMain.GetRowCellValue(e.RowHandle, grvwMain.Columns("CEK_KOMISI")) = "1" Then
                Select Case e.RowHandle

                    Case 0 To 9, 12, 13
                        e.Appearance.ForeColor = Color.Red
                        ' Builds a new font from the row's current font with only the Strikeout
                        ' style, so bold or italic from the base appearance is dropped.
                        e.Appearance.Font = New Font(e.Appearance.Font, FontStyle.Strikeout)

                    Case Else
                        e.Appearance.ForeColor = Color.FromName("Red")

                End Select
            End If
        End If
    End Sub


    Private Sub grvwMain_SelectionChanged(sender As Object, e As DevExpress.Data.SelectionChangedEventArgs) Handles grvwMain.SelectionChanged
        Try
            If grvwMain.IsRowSelected(grvwMain.FocusedRowHandle) Then
                Select Case STSNewApp
                    Case "A"

                    Case "R"
                        If grvwMain.GetRowCellValue(grvwMain.FocusedRowHandle, grvwMain.Columns("NIK1")).ToString.Trim = "" Then
                            Dim as1 As System.Windows.Forms.DialogResult = XtraMessageBox.Show("NIK belum di isi")
                            grvwMain.UnselectRow(grvwMain.FocusedRowHandle)
                            Exit Sub
                        End If
                    Case "RD"
                        ' When either NIK is blank, a message is shown for each blank one, so an
                        ' "RD" row with both blank shows the message twice before the row is
                        ' unselected.
                        If grvwMain.GetRowCellValue(grvwMain.FocusedRowHandle, grvwMain.Columns("NIK1")).ToString.Trim = "" Or grvwMain.GetRowCellValue(grvwMain.FocusedRowHandle, grvwMain.Columns("NIK2")).ToString.Trim = "" Then
                            If grvwMain.GetRowCellValue(grvwMain.FocusedRowHandle, grvwMain.Columns("NIK1")).ToString.Trim = "" Then
                                Dim as1 As System.Windows.Forms.DialogResult = XtraMessageBox.Show("NIK belum di isi")
                            End If
                            If grvwMain.GetRowCellValue(grvwMain.FocusedRowHandle, grvwMain.Columns("NIK2")).ToString.Trim = "" Then
                                Dim as1 As System.Windows.Forms.DialogResult = XtraMessageBox.Show("NIK belum di isi")
                            End If
                            grvwMain.UnselectRow(grvwMain.FocusedRowHandle)
                            Exit Sub
                        End If
                End Select
            Else
                Exit Sub
            End If

            If STSNewApp <> "A" Then
                ' A row already marked "1" is not processed again, which keeps a second selection
                ' from repeating the update and the mail.
                If grvwMain.GetRowCellValue(grvwMain.FocusedRowHandle, grvwMain.Columns("CEK_KOMISI")) <> "1" Then
                    Dim tglpros As Date = grvwMain.GetRowCellValue(grvwMain.FocusedRowHandle, grvwMain.Columns("TGL_FUND_IN"))
                    Dim dtProses As New DataTable
                    ' Finds the newest price date on or before the row's TGL_FUND_IN for
                    ' instrument type ConvProdCode, comparing dates in yyyyMMdd form.
                    Dim qry As String = "Select max(to_date(prd_date,'yyyyMMdd')) as prod_date From IPE_INST_PRICE_DAILY Where to_date(prd_date,'yyyyMMdd')<=to_date('" + tglpros.ToString("yyyyMMdd") + "','yyyyMMdd') and INST_TYPE ='" & Convert.ToString(ConvProdCode).Replace("'", "''") & "'"
                    ' In DEVL mode the query gets a random trailing SQL comment, is logged, is
                    ' encrypted and is logged again before it is sent.
                    If GblMode = "DEVL" Then
                        GblRndKey = CStr(Rnd())
                        qry = qry + " --" + GblRndKey
                        Logger.WriteLog(LogCategory.Information, "MySQL Query >> " + qry)
                        qry = CommonCryptoEngine.EncryptSql(qry, "EncryptSql")
                        Logger.WriteLog(LogCategory.Information, "MySQL Query >> " + qry)
                    End If

                    Dim strc As String
                    dtProses = CcmService.RunSQL(qry, username, GblAuth, GblIP(0), strc, GblMode)
                    ' The result string carries a two-character status prefix; anything but "OK"
                    ' shows the text after the prefix and stops. A string shorter than two
                    ' characters throws, and the outer Catch logs it.
                    If strc.Substring(0, 2) <> "OK" Then
                        XtraMessageBox.Show(strc.Substring(2), Text)
                        Exit Sub
                    End If
                    ' The update runs only when today is later than the latest price date. If that
                    ' date is today or later, nothing changes and the row stays selected.
                    If Now.Date > dtProses.Rows(0)("prod_date") Then
                        strc = String.Empty
                        qry = String.Empty
                        ' Two statements joined by ";" go to RunSQLTrans as one string. The first
                        ' sets approved_sts to the upper-cased user name, and the second sets
                        ' STATUS_TASK to Done for the redemption whose DOC_NO is the row's DOC_REF
                        ' and whose KONFIRMASI_DATE is TGL_FUND_IN in yyyyMMdd.
                        qry = "Update IPE_TRANS_REKSADANA set approved_sts ='" & username.ToUpper.Replace("'", "''") & "'"
                        qry &= " Where Trans_Code='" & Convert.ToString(grvwMain.GetRowCellValue(grvwMain.FocusedRowHandle, grvwMain.Columns("Trans_Code"))).Replace("'", "''") & "'"
                        qry += ";"
                        qry &= "update ipe_trans_redemp set STATUS_TASK='Done' WHERE DOC_NO='" & Convert.ToString(grvwMain.GetRowCellValue(grvwMain.FocusedRowHandle, grvwMain.Columns("DOC_REF"))).Replace("'", "''")
                        qry = qry + "' and KONFIRMASI_DATE='" + Format(grvwMain.GetRowCellValue(grvwMain.FocusedRowHandle, grvwMain.Columns("TGL_FUND_IN")), "yyyyMMdd") + "'"
                        Dim mySqlResult As Integer = 0
                        If GblMode = "DEVL" Then
                            GblRndKey = CStr(Rnd())
                            qry = qry + " --" + GblRndKey
                            Logger.WriteLog(LogCategory.Information, "MySQL Query >> " + qry)
                            qry = CommonCryptoEngine.EncryptSql(qry, "EncryptSql")
                            Logger.WriteLog(LogCategory.Information, "MySQL Query >> " + qry)
                        End If
                        ' A failed update is logged and the method returns before the grid is
                        ' marked or any mail is sent.
                        Try
                            mySqlResult = CcmService.RunSQLTrans(qry, GblMode)
                        Catch myExcept As Exception
                            WriteErrorLog(myExcept, Nothing)
                            Exit Sub
                        End Try
                        grvwMain.SetRowCellValue(grvwMain.FocusedRowHandle, grvwMain.Columns("CEK_KOMISI"), "1")
                        grvwMain.UnselectRow(grvwMain.FocusedRowHandle)

                        Dim bodyAdmin As String = "with hereby we will process a Cancel Fund In Reksa Dana Secara Online (MI Online) at " & grvwMain.GetRowCellValue(grvwMain.FocusedRowHandle, grvwMain.Columns("TRANS_NO")) & " in Transaksi No : "
                        bodyAdmin += vbCrLf
                        bodyAdmin &= "Transaksi No : " & grvwMain.GetRowCellValue(grvwMain.FocusedRowHandle, "TRANS_NO") & Environment.NewLine
                        bodyAdmin += vbCrLf
                        Dim subjectFA As String = String.Empty

                        subjectFA = "[PBK FI] Fund In No."

                        ' A null EMAIL makes ToString throw; the outer Catch then logs it after
                        ' the database update has already run.
                        SendMail(subjectFA, bodyAdmin, "", grvwMain.GetRowCellValue(grvwMain.FocusedRowHandle, grvwMain.Columns("EMAIL")).ToString.Trim)
                    End If
                End If
            End If
        Catch ex As Exception
            ' Every error in this handler is only logged; no message reaches the user.
            WriteErrorLog(ex, Nothing)
        End Try
    End Sub


End Class
