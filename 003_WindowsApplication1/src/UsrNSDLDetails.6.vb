' Backs the NSDL tab of the client master form: it fills the nominee guardian's address, keeps the
' Speed-e login options and the activation date consistent, checks dates of birth and the foreign
' address, loads the POA signature viewer, and manages the fee-details grid. Every handler reads
' shared state from objFrmClientMaster, and most return at once while its recno is empty. Option
' Compare Text makes each string test here, including the Select Case and the date-text "<"
' comparison, case-insensitive.
Option Compare Text
Imports System.ComponentModel
Imports System.IO
Imports System.Security.Cryptography
Imports System.Text
Imports CCMService.Common
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports iTextSharp.text.pdf
Imports iTextSharp.text


Partial Public Class UsrNSDLDetails
    Inherits DevExpress.XtraEditors.XtraUserControl

    Public loUsrGenInfo As UsrGenInfo

    Private Sub chknsdlnmguardaddraspermnt_CheckedChanged(sender As Object, e As EventArgs) Handles chknsdlnmguardaddraspermnt.CheckedChanged
        ' The name check runs before the Try. When it fails, the checkbox keeps the state it was
        ' just toggled to and the address fields are left as they were.
        If ctxtnsdlnmguardianname.Text.Trim = "" Then
            XtraMessageBox.Show(ClsReadLangSetting.ReadLang("NSDL074"), clsCAS.readcaption("CLM145")) '"Please enter the Nominee Name first", "Client Master"
            Exit Sub
        End If
        Try
            ' Checking this box clears the correspondence-address box so only one source is used.
            ' It then copies all five permanent-address fields from the general info control.
            ' Unchecking blanks the same five fields.
            If chknsdlnmguardaddraspermnt.CheckState = CheckState.Checked Then
                chknsdlnmguardaddrascorre.CheckState = CheckState.Unchecked
                ctxtnsdlnmguardianaddress1.Text = objFrmClientMaster.loUsrGenInfo.ctxtGenpermline1.Text
                ctxtnsdlnmguardianaddress2.Text = objFrmClientMaster.loUsrGenInfo.ctxtGenpermline2.Text
                ctxtnsdlnmguardianaddress3.Text = objFrmClientMaster.loUsrGenInfo.ctxtGenpermline3.Text
                ctxtnsdlnmguardiancity.Text = objFrmClientMaster.loUsrGenInfo.ctxtGenpermcity.Text
                ctxtnsdlnmguardianpin.Text = objFrmClientMaster.loUsrGenInfo.ctxtGenpermpin.Text
            Else
                ctxtnsdlnmguardianaddress1.Text = ""
                ctxtnsdlnmguardianaddress2.Text = ""
                ctxtnsdlnmguardianaddress3.Text = ""
                ctxtnsdlnmguardiancity.Text = ""
                ctxtnsdlnmguardianpin.Text = ""
            End If
        Catch ex As System.Exception
            Call Log(ex)
        End Try
    End Sub
    ''' <summary>
    ''' Works in pair with lensdlspeedesmartcarduser_Validating. When one box holds the NSDL004
    ''' text, the other box is disabled. The activation date stays enabled while either box holds
    ''' that text, and is blanked and disabled otherwise.
    ''' </summary>
    Private Sub lensdlspeedeuserpsw_Validating(sender As Object, e As CancelEventArgs) Handles lensdlspeedeuserpsw.Validating
        Try
            If objFrmClientMaster.recno = "" Then
                Exit Sub
            End If
            'FRSEPAK-321
            Dim lspswtext As String = "I"
            ' The "I" set above is always overwritten by the language-file text, which is what
            ' both boxes are compared against.
            lspswtext = ClsReadLangSetting.ReadLang("NSDL004")
            'End FRSEPAK-321
            If lensdlspeedeuserpsw.Text = lspswtext Then
                lensdlspeedesmartcarduser.Enabled = False
            Else
                lensdlspeedesmartcarduser.Enabled = True
            End If


            ' This check reads both boxes, so the result is the same whichever box triggered
            ' validation.
            If lensdlspeedesmartcarduser.Text = lspswtext Or lensdlspeedeuserpsw.Text = lspswtext Then
                ddpnsdlspeedeactivationdt.Enabled = True
            Else
                ddpnsdlspeedeactivationdt.Text = ""
                ddpnsdlspeedeactivationdt.Enabled = False
            End If
        Catch ex As System.Exception
            Call Log(ex)
        End Try
    End Sub
    ''' <summary>
    ''' Mirror of lensdlspeedeuserpsw_Validating with the roles of the two boxes swapped; the
    ''' activation-date rule is identical.
    ''' </summary>
    Private Sub lensdlspeedesmartcarduser_Validating(sender As Object, e As CancelEventArgs) Handles lensdlspeedesmartcarduser.Validating
        Try
            If objFrmClientMaster.recno = "" Then
                Exit Sub
            End If
            'FRSEPAK-321
            Dim lspswtext As String = "I"
            lspswtext = ClsReadLangSetting.ReadLang("NSDL004")
            'End FRSEPAK-321
            If lensdlspeedesmartcarduser.Text = lspswtext Then
                lensdlspeedeuserpsw.Enabled = False
            Else
                lensdlspeedeuserpsw.Enabled = True
            End If

            If lensdlspeedesmartcarduser.Text = lspswtext Or lensdlspeedeuserpsw.Text = lspswtext Then
                ddpnsdlspeedeactivationdt.Enabled = True
            Else
                ddpnsdlspeedeactivationdt.Text = ""
                ddpnsdlspeedeactivationdt.Enabled = False
            End If
        Catch ex As System.Exception
            Call Log(ex)
        End Try
    End Sub
    ''' <summary>
    ''' Setting e.Cancel keeps focus in the date box until ValidDOB accepts it. A blank date skips
    ''' the check.
    ''' </summary>
    Private Sub ddpnsdlshdob_Validating(sender As Object, e As CancelEventArgs) Handles ddpnsdlshdob.Validating
        Try
            If objFrmClientMaster.recno = "" Then
                Return
            End If

            If ddpnsdlshdob.Text.ToString.Trim() <> "" Then
                If Not objFrmClientMaster.ValidDOB(ddpnsdlshdob.Text, ClsReadLangSetting.ReadLang("FATCA019")) Then e.Cancel = True
            End If

        Catch ex As System.Exception
            Call Log(ex)

        End Try
    End Sub
    ''' <summary>
    ''' Same rule as the second-holder DOB, with a different message key passed to ValidDOB.
    ''' </summary>
    Private Sub ddpnsdlthdob_Validating(sender As Object, e As CancelEventArgs) Handles ddpnsdlthdob.Validating
        Try
            If objFrmClientMaster.recno = "" Then
                Return
            End If

            If ddpnsdlthdob.Text.ToString.Trim() <> "" Then
                If Not objFrmClientMaster.ValidDOB(ddpnsdlthdob.Text, ClsReadLangSetting.ReadLang("FATCA020")) Then e.Cancel = True
            End If

        Catch ex As System.Exception
            Call Log(ex)

        End Try
    End Sub
    Private Sub Btnnsdlviewpoasign_Click(sender As Object, e As EventArgs) Handles Btnnsdlviewpoasign.Click
        Dim dtpoa As DataTable
        Dim lserrmsg As String = ""
        Dim lssql As String = ""

        Try
            lssql = ""
            ' Builds a union of two sources. One is committed demat rows from tmpdematacctdtls.
            ' The other is pending twf_dmattmp rows with no final approver and an approve date
            ' that is null or equal to the system default date. Levels 04, 05 and 09 map to named
            ' statuses, and any other level maps to Sole Holder.
            lssql = lssql & "select * from ((select  a.*,b.mcpclientname, upper(case   when a.ntrdmatslevel = '04' then 'Attorney'  "
            lssql = lssql & " when a.ntrdmatslevel = '05' then 'Custodian'  when a.ntrdmatslevel = '09' then 'Co - Owner'  "
            lssql = lssql & "  else 'Sole Holder'  end) as 'Demat Status',"
            lssql = lssql & " commonclientnumber '@~@' dmatacctnumber '@~@' substr (demataccountid, 0 ,8) '@~@' substr (demataccountid, 9 ,16)  '@~@' case when ntrdmatslevel = '01' then lholdername else  lownername   end  '@~@' a.ntrdmatslevel '@~@' to_char(lapprovedate) as lapprovedate"
            lssql = lssql & " from tmpdematacctdtls a , tcoreclientmaster b"
            ' Single quotes in the client number are doubled so the value stays inside its SQL
            ' string literal.
            lssql = lssql & " where a.commonclientnumber = b.mnpcommonclientnumber and a.commonclientnumber = '" & Replace(CStr(FrmClientMaster_New.mnpcommonclientnumber), "'", "''") & "')"

            lssql = lssql & " union "

            lssql = lssql & " (select  a.*,b.mcpclientname, upper(case   when a.ntrdmatslevel = '04' then 'Attorney'  "
            lssql = lssql & " when a.ntrdmatslevel = '05' then 'Custodian'  when a.ntrdmatslevel = '09' then 'Co - Owner'  "
            lssql = lssql & "  else 'Sole Holder'  end) as 'Demat Status',"
            lssql = lssql & " commonclientnumber '@~@' dmatacctnumber '@~@' substr (demataccountid, 0 ,8) '@~@' substr (demataccountid, 9 ,16)  '@~@' case when ntrdmatslevel = '01' then lholdername else  lownername   end  '@~@'  a.ntrdmatslevel '@~@' to_char(lapprovedate) as lapprovedate"
            lssql = lssql & " from twf_dmattmp a , tcoreclientmaster b"
            lssql = lssql & " where   a.finalapproveby is null "
            lssql = lssql & " and   a.commonclientnumber = b.mnpcommonclientnumber "
            lssql = lssql & " and a.commonclientnumber = '" & Replace(CStr(FrmClientMaster_New.mnpcommonclientnumber), "'", "''") & "' and (a.lapprovedate is null or a.lapprovedate = '" & CCMService.Common.CommonConstatnt.SysdefaultDate & "')))"

            ' Four random bytes are shifted right by 8, leaving a 24-bit value, which is divided
            ' by 2^24 to give a fraction in [0,1). For example, a shifted value of 8388608 gives
            ' 0.5. The plain query is logged before being encrypted with the number appended after
            ' "~".
            If CDbl(gsEncryptionOn) = 1 Then
                Dim lbrandom(3) As Byte
                Using lorng As RandomNumberGenerator = RandomNumberGenerator.Create()
                    lorng.GetBytes(lbrandom)
                End Using
                gsRandomNo = CStr(CSng((BitConverter.ToUInt32(lbrandom, 0) >> 8) / 16777216.0))
                lssql = lssql & "~" & gsRandomNo
                CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Debug, "Query: " & lssql)
                lssql = CCMService.Common.CommonCryptoEngine.EncryptSql(lssql, "<ENCRYPTION-KEY>")
            End If

            dtpoa = ExeFunctions.Fill_DT(lssql, cn, cmd, gsDBType(0), lserrmsg, gsEncryptionOn)
            ' A Nothing result disables the button and shows the message. A table with zero rows
            ' shows nothing and leaves the button as it was.
            If dtpoa IsNot Nothing Then
                If dtpoa.Rows.Count > 0 Then
                    Btnnsdlviewpoasign.Enabled = True
                    frmheaderpoa.setpara(FrmClientMaster_New.mnpcommonclientnumber, objFrmClientMaster.ctxtclientname.Text, clsCAS.readcaption("DMT086"))

                    frmheaderpoa.Show()
                End If
                ' The table is only used to test for rows, so it is disposed right after the
                ' check.
                dtpoa.Dispose()
            Else
                Btnnsdlviewpoasign.Enabled = False
                Dim rtn As DialogResult

                rtn = XtraMessageBox.Show(ClsReadLangSetting.ReadLang("NSDL075"), ClsReadLangSetting.ReadLang("CLM145")) '"No Poa Found For this Account", "Client Master"
                Exit Sub
            End If

        Catch ex As System.Exception
            Call Log(ex)
        End Try
    End Sub
    Private Sub lensdlforeignpreference_Validating(sender As Object, e As CancelEventArgs) Handles lensdlforeignpreference.Validating
        Try
            If objFrmClientMaster.recno = "" Then
                Exit Sub
            End If

            ' Only the NSDL069 preference needs a foreign address. Cancelling validation and
            ' focusing the first address line makes the user fill it before leaving.
            If lensdlforeignpreference.Text <> "" Then
                Select Case lensdlforeignpreference.Text
                    Case ClsReadLangSetting.ReadLang("NSDL069")
                        If ctxtnsdlforeignaddress1.Text = "" Then
                            Dim rtn As DialogResult
                            rtn = XtraMessageBox.Show(ClsReadLangSetting.ReadLang("NSDL076"), clsCAS.readcaption("CLM145")) '"Please enter Foreign Address.", "Client Master"
                            e.Cancel = True
                            ctxtnsdlforeignaddress1.Focus()
                            Exit Sub
                        End If
                End Select
            End If
        Catch ex As System.Exception
            Call Log(ex)
        End Try
    End Sub
    ''' <summary>
    ''' Acts only on rows whose NSDL077 cell is set. If NSDL078 is empty and the previous row's
    ''' NSDL079 text sorts below the NSDL080 text, NSDL078 becomes the previous row's NSDL079 plus
    ''' one day. For example, day N becomes day N+1.
    ''' </summary>
    Private Sub grvwnsdlfeesdetails_FocusedColumnChanged(sender As Object, e As FocusedColumnChangedEventArgs) Handles grvwnsdlfeesdetails.FocusedColumnChanged
        If objFrmClientMaster.recno = "" Then
            Exit Sub
        End If
        Dim lsdttodate As DateTime
        With grvwnsdlfeesdetails
            Dim focrowhandle As Integer = .FocusedRowHandle
            If Not IsDBNull(.GetRowCellValue(focrowhandle, ClsReadLangSetting.ReadLang("NSDL077"))) Then
                If IsDBNull(.GetRowCellValue(focrowhandle, ClsReadLangSetting.ReadLang("NSDL078"))) Then
                    If focrowhandle > 0 AndAlso (.GetRowCellValue(focrowhandle - 1, ClsReadLangSetting.ReadLang("NSDL079"))).ToString < ClsReadLangSetting.ReadLang("NSDL080") Then
                        .OptionsBehavior.Editable = True
                        ' The cell object is implicitly converted to DateTime here, so the
                        ' previous row's value must parse as a date.
                        lsdttodate = .GetRowCellValue(focrowhandle - 1, ClsReadLangSetting.ReadLang("NSDL079"))
                        lsdttodate = lsdttodate.AddDays(1)
                        ' Keeps the culture's short date text, which drops the time.
                        .SetRowCellValue(focrowhandle, ClsReadLangSetting.ReadLang("NSDL078"), lsdttodate.ToShortDateString())
                    End If
                End If

                ' An empty NSDL079 is seeded with the NSDL080 default, and NSDL081 with the
                ' NSDL082 default, at the same time.
                If IsDBNull(.GetRowCellValue(focrowhandle, ClsReadLangSetting.ReadLang("NSDL079"))) Then
                    .SetRowCellValue(focrowhandle, ClsReadLangSetting.ReadLang("NSDL079"), ClsReadLangSetting.ReadLang("NSDL080"))
                    .SetRowCellValue(focrowhandle, ClsReadLangSetting.ReadLang("NSDL081"), ClsReadLangSetting.ReadLang("NSDL082"))
                End If

                ' Pushes the values just set into the active editor so the grid sees them at once.
                .ValidateEditor()
            End If
        End With
    End Sub
    ''' <summary>
    ''' Moves focus to the last row. That is the only row whose NSDL079 column ShowingEditor lets
    ''' the user edit.
    ''' </summary>
    Private Sub grvwnsdlfeesdetails_GotFocus(sender As Object, e As EventArgs) Handles grvwnsdlfeesdetails.GotFocus
        If Not grconnsdlfeesdetails.DataSource Is Nothing Then
            If grvwnsdlfeesdetails.RowCount > 0 Then
                grvwnsdlfeesdetails.FocusedRowHandle = grvwnsdlfeesdetails.RowCount - 1
            End If
        End If
    End Sub
    Private Sub grvwnsdlfeesdetails_ShowingEditor(sender As Object, e As CancelEventArgs) Handles grvwnsdlfeesdetails.ShowingEditor
        Try
            If grvwnsdlfeesdetails.FocusedRowHandle < 0 Then
                Exit Sub
            End If
            If grvwnsdlfeesdetails.FocusedColumn.FieldName = ClsReadLangSetting.ReadLang("NSDL079") Then
                ' VB evaluates Not before Or, so editing is cancelled when the row is not the last
                ' one or is row 0. With three rows, only handle 2 is editable. With a single row,
                ' handle 0 is never editable.
                If Not grvwnsdlfeesdetails.FocusedRowHandle = grvwnsdlfeesdetails.RowCount - 1 Or grvwnsdlfeesdetails.FocusedRowHandle = 0 Then
                    e.Cancel = True
                End If
            End If

        Catch ex As System.Exception
            Call Log(ex)
        End Try
    End Sub
End Class
