' Fills in signature names in the authorised-signatory grid, adjusts the menu form when this form
' is maximized, and records which caller type the user picked. When the user leaves the sACNam
' column of a row on the TBB01BankSign tab, the chosen account name decides what goes into
' sSignNam. "General" copies BankSignId into it. "Bank Designation" and "Bank Authority" read a
' value from TBBBankSignGA by the Indx serial number. The handlers share the form fields declared
' below; CallerType is written only by the radio group's validation.
Option Compare Text

Imports System.Drawing.Printing
Imports DevExpress.Spreadsheet
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Imports DevExpress.XtraLayout
Imports DevExpress.XtraPdfViewer.Commands
Imports CCMService.Common

Partial Public Class frmscansignatureNew
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Used as the SNo key in the TBBBankSignGA queries of the focused-column handler.
    ''' </summary>
    Dim Indx As Int32
    Dim CallerType As String
    ''' <summary>
    ''' Copied into the focused row's sSignNam cell when "General" is the chosen account name.
    ''' </summary>
    Dim BankSignId As String
    ''' <summary>
    ''' Gates the focused-column handler, which acts only when this equals "TBB01BankSign".
    ''' </summary>
    Dim TbbNAme As String

    Private Sub grViewNSDlAuthSign_FocusedColumnChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.FocusedColumnChangedEventArgs) Handles grViewNSDlAuthSign.FocusedColumnChanged
        Dim dtcheck As DataTable
        Dim sqlstr As String = ""
        Dim connstr As String = ""
        Try
            If TbbNAme = "TBB01BankSign" Then
                ' Checking the previously focused column makes the handler run after the user has
                ' left sACNam, so that cell already holds the chosen value.
                If e.PrevFocusedColumn.FieldName = "sACNam" Then
                    ' Under Option Compare Text these comparisons ignore case, so "general"
                    ' matches "General" too.
                    If grViewNSDlAuthSign.GetRowCellValue(grViewNSDlAuthSign.FocusedRowHandle, "sACNam") = "General" Then
                        grViewNSDlAuthSign.SetRowCellValue(grViewNSDlAuthSign.FocusedRowHandle, "sSignNam", BankSignId)
                    ElseIf grViewNSDlAuthSign.GetRowCellValue(grViewNSDlAuthSign.FocusedRowHandle, "sACNam") = "Bank Designation" Then
                        sqlstr = "select Desgn from TBBBankSignGA where SNo =" & Indx & ""
                        ' When EncFlag is "Y", a random number is added on a new line after the
                        ' query and also stored in PublicMod.CurrentDate. The text is logged
                        ' before and after EncryptSql, and getdttable receives the same flag.
                        If PublicMod.EncFlag = "Y" Then
                            PublicMod.CurrentDate = Rnd()
                            sqlstr = sqlstr & vbCrLf & " " & PublicMod.CurrentDate
                            Logger.WriteLog(LogCategory.Common, "sqlstr before encrypt: " & sqlstr)

                            sqlstr = CommonCryptoEngine.EncryptSql(sqlstr, "ENCRYPTION_KEY_PLACEHOLDER")
                            Logger.WriteLog(LogCategory.Common, "sqlstr after encrypt: " & sqlstr)
                        End If
                        dtcheck = ClsCoreDal.getdttable(sqlstr, PublicMod.ConnStr, PublicMod.DbUser, PublicMod.DbServers(0), connstr, PublicMod.EncFlag)
                        ' A missing table or zero rows leaves sSignNam unchanged and shows no
                        ' message.
                        If dtcheck IsNot Nothing Then
                            If dtcheck.Rows.Count > 0 Then
                                If Trim(dtcheck.Rows(0)("Desgn").ToString()) <> "" Then
                                    grViewNSDlAuthSign.SetRowCellValue(grViewNSDlAuthSign.FocusedRowHandle, "sSignNam", dtcheck.Rows(0)("Desgn"))
                                Else
                                    ' A blank designation clears sACNam, which undoes the
                                    ' selection, and the handler exits without filling sSignNam.
                                    Dim result As DialogResult = XtraMessageBox.Show("Designation is not set, please set the Designation before moving to the next signature.", "Verification Documents - " & Me.Text)
                                    grViewNSDlAuthSign.SetRowCellValue(grViewNSDlAuthSign.FocusedRowHandle, "sACNam", "")
                                    Exit Sub
                                End If
                            End If
                        End If
                    ElseIf grViewNSDlAuthSign.GetRowCellValue(grViewNSDlAuthSign.FocusedRowHandle, "sACNam") = "Bank Authority" Then
                        ' Follows the same steps as the designation branch but reads the Auth
                        ' column and shows its own message when it is blank.
                        sqlstr = "select Auth from TBBBankSignGA where SNo =" & Indx & ""
                        If PublicMod.EncFlag = "Y" Then
                            PublicMod.CurrentDate = Rnd()
                            sqlstr = sqlstr & vbCrLf & " " & PublicMod.CurrentDate
                            Logger.WriteLog(LogCategory.Common, "sqlstr before encrypt: " & sqlstr)

                            sqlstr = CommonCryptoEngine.EncryptSql(sqlstr, "ENCRYPTION_KEY_PLACEHOLDER")
                            Logger.WriteLog(LogCategory.Common, "sqlstr after encrypt: " & sqlstr)
                        End If
                        dtcheck = ClsCoreDal.getdttable(sqlstr, PublicMod.ConnStr, PublicMod.DbUser, PublicMod.DbServers(0), connstr, PublicMod.EncFlag)
                        If dtcheck IsNot Nothing Then
                            If dtcheck.Rows.Count > 0 Then
                                If Trim(dtcheck.Rows(0)("Auth").ToString()) <> "" Then
                                    grViewNSDlAuthSign.SetRowCellValue(grViewNSDlAuthSign.FocusedRowHandle, "sSignNam", dtcheck.Rows(0)("Auth"))
                                Else
                                    Dim result As DialogResult = XtraMessageBox.Show("Authority is not set, please set the Authority before moving to the next signature.", "Verification Documents - " & Me.Text)
                                    grViewNSDlAuthSign.SetRowCellValue(grViewNSDlAuthSign.FocusedRowHandle, "sACNam", "")
                                    Exit Sub
                                End If
                            End If
                        End If
                    End If
                End If
            End If
        Catch ex As Exception
            ' Exceptions are written to the developer log, and any cell values already set stay as
            ' they are.
            PublicMod.WriteDevLog(ex, Me)
        End Try
    End Sub

    Private Sub frmscansignatureNew_SizeChanged(sender As Object, e As EventArgs) Handles Me.SizeChanged
        ' Only a maximized form pushes frmMenu's logo and motto controls back in the z-order;
        ' other window states leave them untouched.
        If Me.WindowState = FormWindowState.Maximized Then
            With frmMenu
                .PicApexLogo.SendToBack()
                .PnlCntrApexlogo.SendToBack()
                .lblapexMoto.SendToBack()
                .PnlApexMoto.SendToBack()
            End With
        End If
    End Sub

    Private Sub rdgrptypeofrecord_Validated(sender As Object, e As EventArgs) Handles rdgrptypeofrecord.Validated
        ' Index 0 maps to "frmScanNewProd". Any other index, including -1 when nothing is
        ' selected, maps to "frmNewApplication", and leActype is enabled in both cases.
        If rdgrptypeofrecord.SelectedIndex = 0 Then
            CallerType = "frmScanNewProd"
        Else
            CallerType = "frmNewApplication"
        End If
        leActype.Enabled = True
    End Sub

End Class
