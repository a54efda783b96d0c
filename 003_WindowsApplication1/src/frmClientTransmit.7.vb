' Shows signature images for the grid row a user clicks, lets the user tick rows for transmission
' and exports the grid to Excel. A row click passes the row's ANGELCHAINID and SRL_NO to
' pShowBoSignatureByName once per holder indicator, and each call runs one SQL query and
' data-binds a picture box to the image column it returns. Toggling a row's check box stamps or
' blanks its transmit columns and moves the running total mncount up or down by one. Option
' Compare Text makes every string comparison here case-insensitive, so "first" matches Case
' "First" and a flag of "y" passes the "Y" tests.
Option Compare Text
#Region "NameSpace"
Imports DevExpress.XtraEditors
Imports System.Data.OleDb
Imports System.Drawing
Imports CCMService.Common
Imports LGF = WindowsApplication1.LDGlobalFunctions
Imports DevExpress.Spreadsheet
Imports CCMService
#End Region


Partial Public Class frmClientTransmit
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Random value that each query branch appends after "--", a trailing SQL comment, when
    ''' encryption is on; it is overwritten on every query, so the plain text varies from call to
    ''' call.
    ''' </summary>
    Private gsChecksum As String

    ''' <summary>
    ''' The indicator picks both the query and the target picture box: First fills the CDSL box and
    ''' Second the NSDL box from AC_HDR keyed on giClientAccountNo, and Third fills the POA box from
    ''' AC_INST keyed on AutoFill.
    ''' </summary>
    Private Sub pShowBoSignatureByName(ByRef gsClientId As String,
                                         ByVal giClientAccountNo As Integer,
                                         ByRef strHolderIndicator As String,
                                         Optional ByVal gsDpId As String = "1",
                                         Optional ByRef gsDpSchemaName As String = "",
                                         Optional ByVal AutoFill As Integer = 1,
                                         Optional ByVal gsAccountTypeCode As String = "0000000")

        Dim SQL As String = ""

        Dim gsSQLString As String = ""

        Dim dta, dtndsl, dtpoa As DataTable

        ' These resets run for every indicator, except that Second keeps the POA picture, so each
        ' later call in a sequence clears the other images and CDSL binding left by earlier calls.
        picCDSLBoSignature.DataBindings.Clear()
        picNSDLBoSignature.Image = Nothing
        If strHolderIndicator <> "Second" Then picPOASignature.Image = Nothing

        Select Case strHolderIndicator
            Case "First"
                ' When the flag is not "Y", no query runs and the CDSL box gets no new binding.
                If ModUtils.gsFirstBoSig = "Y" Then
                    gsSQLString = ""
                    gsSQLString = gsSQLString & "SELECT FIRSTBOSIGN_DP CLRSRV"
                    gsSQLString = gsSQLString & " FROM AC_HDR"
                    ' The opening quote here is closed on the next line, so account 1234 gives
                    ' WHERE DP_INTERNAL_REF_NO='1234' AND REF_NO IS NOT NULL.
                    gsSQLString = gsSQLString & " WHERE DP_INTERNAL_REF_NO='" & giClientAccountNo & ""
                    gsSQLString = gsSQLString & "' AND REF_NO IS NOT NULL"
                    gsSQLString = gsSQLString & " AND RQST_STAT_CODE = 'RQTCLSD'"
                    ' The same flag is passed to PopulateDataTable, so the text it receives and
                    ' the flag describing that text always agree.
                    If ModUtils.gsSqlEncrypt = "1" Then
                        gsChecksum = CStr(Rnd())
                        gsSQLString = gsSQLString & "--" & gsChecksum
                        Logger.WriteLog(LogCategory.Info, "Plain SQL : " & gsSQLString)
                        gsSQLString = CommonCryptoEngine.EncryptSql(gsSQLString, "<SQL_ENCRYPTION_KEY>")
                        Logger.WriteLog(LogCategory.Info, "Encrypted SQL : " & gsSQLString)
                    End If
                    dta = ModUtils.PopulateDataTable(gsSQLString, ModUtils.gsSqlEncrypt)
                    ' If no table comes back, neither branch runs and the box keeps whatever the
                    ' reset above left in it.
                    If Not dta Is Nothing Then
                        If dta.Rows.Count > 0 Then
                            ' A new binding shows the table's current row, which is its first row,
                            ' so only the first match is displayed.
                            picCDSLBoSignature.DataBindings.Add(New Binding("Image", dta, "CLRSRV"))
                        Else
                            picCDSLBoSignature.Image = Nothing
                        End If
                    End If
                End If

            Case "Second"
                If ModUtils.gsSecondBoSig = "Y" Then
                    ' The reset at the top clears only the CDSL bindings, and WinForms rejects a
                    ' second binding to the same Image property, so this box's bindings are
                    ' cleared before the Add below.
                    picNSDLBoSignature.DataBindings.Clear()
                    gsSQLString = ""
                    gsSQLString = gsSQLString & "SELECT SECONDBOSIGN_DP CLRSRV"
                    gsSQLString = gsSQLString & " FROM AC_HDR"
                    gsSQLString = gsSQLString & " WHERE DP_INTERNAL_REF_NO='" & giClientAccountNo & ""
                    gsSQLString = gsSQLString & "' AND REF_NO IS NOT NULL"
                    gsSQLString = gsSQLString & " AND RQST_STAT_CODE = 'RQTCLSD'"
                    If ModUtils.gsSqlEncrypt = "1" Then
                        gsChecksum = CStr(Rnd())
                        gsSQLString = gsSQLString & "--" & gsChecksum
                        Logger.WriteLog(LogCategory.Info, "Plain SQL : " & gsSQLString)
                        gsSQLString = CommonCryptoEngine.EncryptSql(gsSQLString, "<SQL_ENCRYPTION_KEY>")
                        Logger.WriteLog(LogCategory.Info, "Encrypted SQL : " & gsSQLString)
                    End If
                    dtndsl = ModUtils.PopulateDataTable(gsSQLString, ModUtils.gsSqlEncrypt)
                    If Not dtndsl Is Nothing Then
                        If dtndsl.Rows.Count > 0 Then
                            picNSDLBoSignature.DataBindings.Add(New Binding("Image", dtndsl, "CLRSRV"))
                        Else
                            picNSDLBoSignature.Image = Nothing
                        End If
                    End If
                End If

            Case "Third"
                ' Cleared for the same reason as the NSDL box, because a repeat click would
                ' otherwise add a second Image binding.
                picPOASignature.DataBindings.Clear()
                gsSQLString = gsSQLString & ""
                gsSQLString = gsSQLString & "SELECT POAFILECONTENT_DP CLRSRV"
                gsSQLString = gsSQLString & " FROM AC_INST"
                ' INST_NO comes from AutoFill and REF_NO from the module-level
                ' mngOtherAcctsActivationRefNo, not from the clicked row, so with AutoFill 1 and a
                ' ref of 500 the query reads instruction 1 with status MGRREJ under whichever
                ' closed header has REF_NO 500.
                gsSQLString = gsSQLString & " WHERE INST_NO=" & AutoFill & ""
                gsSQLString = gsSQLString & " AND INST_STAT_CODE = 'MGRREJ'"
                gsSQLString = gsSQLString & " AND DP_INTERNAL_REF_NO IN"
                gsSQLString = gsSQLString & " (SELECT DP_INTERNAL_REF_NO FROM AC_HDR"
                gsSQLString = gsSQLString & " WHERE RQST_STAT_CODE = 'RQTCLSD'"
                gsSQLString = gsSQLString & " AND REF_NO = " & ModUtils.mngOtherAcctsActivationRefNo
                gsSQLString = gsSQLString & ")"
                If ModUtils.gsSqlEncrypt = "1" Then
                    gsChecksum = CStr(Rnd())
                    gsSQLString = gsSQLString & "--" & gsChecksum
                    Logger.WriteLog(LogCategory.Info, "Plain SQL : " & gsSQLString)
                    gsSQLString = CommonCryptoEngine.EncryptSql(gsSQLString, "<SQL_ENCRYPTION_KEY>")
                    Logger.WriteLog(LogCategory.Info, "Encrypted SQL : " & gsSQLString)
                End If
                dtpoa = ModUtils.PopulateDataTable(gsSQLString, ModUtils.gsSqlEncrypt)
                If Not dtpoa Is Nothing Then
                    If dtpoa.Rows.Count > 0 Then
                        picPOASignature.DataBindings.Add(New Binding("Image", dtpoa, "CLRSRV"))
                    Else
                        picPOASignature.Image = Nothing
                    End If
                End If

            Case "cmd"

        End Select

    End Sub

    ''' <summary>
    ''' SRL_NO is passed as the account number used in the First and Second queries. Account types
    ''' other than 2, 3, 6 and 7 load nothing and leave the current images in place.
    ''' </summary>
    Private Sub grVwTransmit_RowCellClick(sender As Object, e As DevExpress.XtraGrid.Views.Grid.RowCellClickEventArgs) Handles grVwTransmit.RowCellClick
        If grVwTransmit.FocusedRowHandle >= 0 Then
            Dim angelchainid As String = grVwTransmit.GetRowCellValue(grVwTransmit.FocusedRowHandle, "ANGELCHAINID")
            Dim SRL_NO As Integer = grVwTransmit.GetRowCellValue(grVwTransmit.FocusedRowHandle, "SRL_NO")
            If (leAcctType.EditValue = 2 Or leAcctType.EditValue = 3) Then
                pShowBoSignatureByName(angelchainid, SRL_NO, "First", , , 1)
                pShowBoSignatureByName(angelchainid, SRL_NO, "Third", , , 1)
            ElseIf (leAcctType.EditValue = 6 Or leAcctType.EditValue = 7) Then
                pShowBoSignatureByName(angelchainid, SRL_NO, "First", , , 1)
                pShowBoSignatureByName(angelchainid, SRL_NO, "Third", , , 1)
                ' Second runs last because it is the only call whose reset spares the POA box, so
                ' the image loaded by Third stays visible.
                pShowBoSignatureByName(angelchainid, SRL_NO, "Second", , , 1)
            End If
        End If
    End Sub

    Private Sub RepositoryTransmit_CheckedChanged(sender As Object, e As EventArgs) Handles RepositoryTransmit.CheckedChanged
        If grVwTransmit.FocusedRowHandle >= 0 Then
            Dim angelchainid As String = grVwTransmit.GetRowCellValue(grVwTransmit.FocusedRowHandle, "ANGELCHAINID").ToString
            ' The lookup starts at row 0 and matches on the first column, so if that value appears
            ' on several rows, the first such row is toggled. A negative result means no match,
            ' and then nothing changes.
            Dim nRow As Integer = grVwTransmit.LocateByValue(0, grVwTransmit.Columns(0), angelchainid)
            With grVwTransmit
                If nRow >= 0 Then
                    ' Ticking stamps "SYSTEM" and today's date in day-month-year form, and
                    ' unticking blanks both columns, so the stamps always follow the CHK value.
                    If .GetRowCellValue(nRow, "CHK") = 1 Then
                        .SetRowCellValue(nRow, "CHK", 0)
                        .SetRowCellValue(nRow, "TRANSBY", "")
                        .SetRowCellValue(nRow, "TRANSDATE", "")
                        mncount = mncount - 1
                    Else
                        .SetRowCellValue(nRow, "CHK", 1)
                        .SetRowCellValue(nRow, "TRANSBY", "SYSTEM")
                        .SetRowCellValue(nRow, "TRANSDATE", Format(Now, "dd-MM-yyyy"))
                        mncount = mncount + 1
                    End If
                End If
            End With

            ' The total is adjusted by one on each toggle and is never recounted from the grid.
            lblRecordsTransmitted.Text = "RECORDS SELECTED: " & mncount
        End If
    End Sub


    Private Sub cmdExcel_Click(sender As Object, e As EventArgs) Handles cmdExcel.Click
        ModOffice.pExportGridToExcel(grVwTransmit, Me, True, Nothing, Nothing, False, True, False)
    End Sub

End Class
