' Grid editor handlers for the CDSL details screen that fill nominee/guardian address cells and
' check PAN numbers for nominees and holders. Each handler first reads the focused row index that
' loUsrCDSLDetails keeps, then reads or writes cells of that row by column name. The two flag
' handlers copy general-info address text boxes into the row or blank them. The two PAN handlers
' build an address, bank name and segment-tagged PAN from the row, then either call
' PAN_FROM_CLIENTNO with a duplicate check against gsPanWithNomResp or call loMyGenSv.VerifyPAN.
' Any exception is passed to mdlSecurity.prReadError. Option Compare Text makes the string = and
' <> tests below case-insensitive.
Option Compare Text

Imports CCMService
Imports CCMService.Entity
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraPrinting
Imports DevExpress.Pdf
Imports System.Data.OleDb
Imports ccm.ccm
Imports System

Partial Public Class FrmClientMaster_New
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

#Region "Client Level Grid"

    ''' <summary>
    ''' Checking the box copies the seven correspondence address fields from loMyGenSv.loUsrGenInfo
    ''' into the focused nominee/guardian row, and unchecking blanks the same seven columns.
    ''' </summary>
    Private Sub repolecdslnomguarCORRFLAG_CheckStateChanged(sender As Object, e As EventArgs) Handles repolecdslnomguarCORRFLAG.CheckStateChanged
        Try
            Dim mnFocusrownomguar As Integer = 0

            mnFocusrownomguar = loUsrCDSLDetails.mnFocusrownomguar
            Dim myAccno As Object = loUsrCDSLDetails.grvwcdslnmguardian.GetRowCellValue(mnFocusrownomguar, "ACCNO")
            Dim myNomguardian As Object = loUsrCDSLDetails.grvwcdslnmguardian.GetRowCellValue(mnFocusrownomguar, "NOM_GUARDIANNAME")

            ' A blank guardian name stops the handler before any cell is written, so the check box
            ' can change while the address cells stay as they were. A missing cell value makes
            ' ToString throw, which lands in the Catch.
            If myNomguardian.ToString.Trim = "" Then
                XtraMessageBox.Show("Please Enter Nominee/Guardian Name Of " & myAccno & " Account ................", "Warning")
                Exit Sub
            End If

            ' sender is typed Object, so CheckState is read through late binding at run time.
            If sender.CheckState = CheckState.Checked Then

                loUsrCDSLDetails.grvwcdslnmguardian.SetRowCellValue(mnFocusrownomguar, "NOM_GUARDIANADDR1", loMyGenSv.loUsrGenInfo.ctxtGencorreline1.Text)
                loUsrCDSLDetails.grvwcdslnmguardian.SetRowCellValue(mnFocusrownomguar, "NOM_GUARDIANADDR2", loMyGenSv.loUsrGenInfo.ctxtGencorreline2.Text)
                loUsrCDSLDetails.grvwcdslnmguardian.SetRowCellValue(mnFocusrownomguar, "NOM_GUARDIANADDR3", loMyGenSv.loUsrGenInfo.ctxtGencorreline3.Text)
                loUsrCDSLDetails.grvwcdslnmguardian.SetRowCellValue(mnFocusrownomguar, "NOM_GUARDIANCITY", loMyGenSv.loUsrGenInfo.ctxtGencorrecity.Text)
                loUsrCDSLDetails.grvwcdslnmguardian.SetRowCellValue(mnFocusrownomguar, "NOM_GUARDIANPIN", loMyGenSv.loUsrGenInfo.ctxtGencorrepin.Text)
                loUsrCDSLDetails.grvwcdslnmguardian.SetRowCellValue(mnFocusrownomguar, "NOM_GUARDIANCOUNTRY", loMyGenSv.loUsrGenInfo.ctxtGencorrecountry.Text)
                loUsrCDSLDetails.grvwcdslnmguardian.SetRowCellValue(mnFocusrownomguar, "NOM_GUARDIANSTATE", loMyGenSv.loUsrGenInfo.leGencorrestate.Text)
            Else
                ' Unchecking writes empty strings and does not restore any earlier address.
                loUsrCDSLDetails.grvwcdslnmguardian.SetRowCellValue(mnFocusrownomguar, "NOM_GUARDIANADDR1", "")
                loUsrCDSLDetails.grvwcdslnmguardian.SetRowCellValue(mnFocusrownomguar, "NOM_GUARDIANADDR2", "")
                loUsrCDSLDetails.grvwcdslnmguardian.SetRowCellValue(mnFocusrownomguar, "NOM_GUARDIANADDR3", "")
                loUsrCDSLDetails.grvwcdslnmguardian.SetRowCellValue(mnFocusrownomguar, "NOM_GUARDIANCITY", "")
                loUsrCDSLDetails.grvwcdslnmguardian.SetRowCellValue(mnFocusrownomguar, "NOM_GUARDIANPIN", "")
                loUsrCDSLDetails.grvwcdslnmguardian.SetRowCellValue(mnFocusrownomguar, "NOM_GUARDIANCOUNTRY", "")
                loUsrCDSLDetails.grvwcdslnmguardian.SetRowCellValue(mnFocusrownomguar, "NOM_GUARDIANSTATE", "")
            End If
        Catch ex As Exception
            mdlSecurity.prReadError(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Same flow as the correspondence flag, but the source is the permanent address boxes
    ''' (ctxtGenperm*, leGenpermstate).
    ''' </summary>
    Private Sub repolecdslnomguarPERMFLAG_CheckStateChanged(sender As Object, e As EventArgs) Handles repolecdslnomguarPERMFLAG.CheckStateChanged
        Try
            Dim mnFocusrownomguar As Integer = 0

            mnFocusrownomguar = loUsrCDSLDetails.mnFocusrownomguar
            Dim myAccno As Object = loUsrCDSLDetails.grvwcdslnmguardian.GetRowCellValue(mnFocusrownomguar, "ACCNO")
            Dim myNomguardian As Object = loUsrCDSLDetails.grvwcdslnmguardian.GetRowCellValue(mnFocusrownomguar, "NOM_GUARDIANNAME")

            If myNomguardian.ToString.Trim = "" Then
                XtraMessageBox.Show("Please Enter Nominee/Guardian Name Of " & myAccno & " Account ................", "Warning")
                Exit Sub
            End If

            If sender.CheckState = CheckState.Checked Then
                loUsrCDSLDetails.grvwcdslnmguardian.SetRowCellValue(mnFocusrownomguar, "NOM_GUARDIANADDR1", loMyGenSv.loUsrGenInfo.ctxtGenpermline1.Text)
                loUsrCDSLDetails.grvwcdslnmguardian.SetRowCellValue(mnFocusrownomguar, "NOM_GUARDIANADDR2", loMyGenSv.loUsrGenInfo.ctxtGenpermline2.Text)
                loUsrCDSLDetails.grvwcdslnmguardian.SetRowCellValue(mnFocusrownomguar, "NOM_GUARDIANADDR3", loMyGenSv.loUsrGenInfo.ctxtGenpermline3.Text)
                loUsrCDSLDetails.grvwcdslnmguardian.SetRowCellValue(mnFocusrownomguar, "NOM_GUARDIANCITY", loMyGenSv.loUsrGenInfo.ctxtGenpermcity.Text)
                loUsrCDSLDetails.grvwcdslnmguardian.SetRowCellValue(mnFocusrownomguar, "NOM_GUARDIANPIN", loMyGenSv.loUsrGenInfo.ctxtGenpermpin.Text)
                loUsrCDSLDetails.grvwcdslnmguardian.SetRowCellValue(mnFocusrownomguar, "NOM_GUARDIANCOUNTRY", loMyGenSv.loUsrGenInfo.ctxtGenpermcountry.Text)
                loUsrCDSLDetails.grvwcdslnmguardian.SetRowCellValue(mnFocusrownomguar, "NOM_GUARDIANSTATE", loMyGenSv.loUsrGenInfo.leGenpermstate.Text)
            Else
                loUsrCDSLDetails.grvwcdslnmguardian.SetRowCellValue(mnFocusrownomguar, "NOM_GUARDIANADDR1", "")
                loUsrCDSLDetails.grvwcdslnmguardian.SetRowCellValue(mnFocusrownomguar, "NOM_GUARDIANADDR2", "")
                loUsrCDSLDetails.grvwcdslnmguardian.SetRowCellValue(mnFocusrownomguar, "NOM_GUARDIANADDR3", "")
                loUsrCDSLDetails.grvwcdslnmguardian.SetRowCellValue(mnFocusrownomguar, "NOM_GUARDIANCITY", "")
                loUsrCDSLDetails.grvwcdslnmguardian.SetRowCellValue(mnFocusrownomguar, "NOM_GUARDIANPIN", "")
                loUsrCDSLDetails.grvwcdslnmguardian.SetRowCellValue(mnFocusrownomguar, "NOM_GUARDIANCOUNTRY", "")
                loUsrCDSLDetails.grvwcdslnmguardian.SetRowCellValue(mnFocusrownomguar, "NOM_GUARDIANSTATE", "")
            End If
        Catch ex As Exception
            mdlSecurity.prReadError(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Checks the PAN of the focused nominee row. Account numbers "00000" and "000000" always go to
    ''' VerifyPAN.
    ''' </summary>
    Private Sub repolenomPan_Click(sender As Object, e As EventArgs) Handles repolenomPan.Click
        Dim mshNowstr As String = ""
        Dim mshNomAddr As String = ""
        Dim mshNomBankName As String = ""
        Dim mshNomBankAccNo As String = ""
        Dim mshNomPan As String = ""
        Try
            ' Nothing is checked while loMyGenSv.mcScreenMode is empty.
            If loMyGenSv.mcScreenMode = "" Then Exit Sub

            Dim mnFocusrownom As Integer = 0
            mnFocusrownom = loUsrCDSLDetails.mnFocusrownom
            ' If Nom_AccNo has no value, ToString throws and the Catch reports it, so the check is
            ' skipped.
            mshNowstr = loUsrCDSLDetails.grvwcdslnominee.GetRowCellValue(mnFocusrownom, "Nom_AccNo").ToString.Trim
            ' The three address lines are joined with CRLF, so "A", "B" and "" give "A" CRLF "B"
            ' CRLF, keeping the trailing break.
            mshNomAddr = loUsrCDSLDetails.grvwcdslnominee.GetRowCellValue(mnFocusrownom, "Nom_Add1").ToString.Trim & vbCrLf &
                                loUsrCDSLDetails.grvwcdslnominee.GetRowCellValue(mnFocusrownom, "Nom_Add2").ToString.Trim & vbCrLf &
                                loUsrCDSLDetails.grvwcdslnominee.GetRowCellValue(mnFocusrownom, "Nom_Add3").ToString.Trim

            mshNomBankName = loUsrCDSLDetails.grvwcdslnominee.GetRowCellValue(mnFocusrownom, "Nom_ChequeBank").ToString.Trim
            ' The PAN is tagged with the bank segment number, e.g. "ABCDE1234F" with segment 2
            ' becomes "ABCDE1234F-2".
            mshNomPan = loUsrCDSLDetails.grvwcdslnominee.GetRowCellValue(mnFocusrownom, "Nom_panno").ToString.Trim & "-" & CCM9audSegment.audBankSegNo
            ' The And operator evaluates both comparisons, so neither one short-circuits the
            ' other.
            If (mshNowstr.Trim <> "00000") And (mshNowstr.Trim <> "000000") Then
                ' Only task "0000000057" with a 10-character account goes to the client-number
                ' lookup. A 9-character account, or any other task, falls to VerifyPAN.
                If pubtskId = "0000000057" And mshNowstr.Trim.Length = 10 Then

                    ' mshNomBankAccNo is never assigned in this handler, so it is passed as an
                    ' empty string.
                    Dim myPAN As String = PAN_FROM_CLIENTNO(mshNowstr.Trim, mshNomAddr, mshNomBankAccNo, mshNomBankName, loMyGenSv, False, mshNomPan)
                    ' This parses as (pubInsttId = "CDSL") = True. Under Option Compare Text,
                    ' "cdsl" also matches.
                    If pubInsttId = "CDSL" = True And pubDpId = "1400955" = True Then
                        If gsPanWithNomResp.Trim <> "" Then
                            ' CRLFs are removed before splitting on commas. Contains then needs an
                            ' exact, case-sensitive element match, so the response "P1, P2" yields
                            ' " P2", which does not match "P2".
                            Dim Nominee() As String = gsPanWithNomResp.Replace(vbCrLf, "").Split(",")

                            Dim Nomineecheck As Boolean = Nominee.Contains(myPAN)

                            ' On this lookup branch VerifyPAN is not called, whether a match is
                            ' found or not.
                            If Nomineecheck = True Then
                                XtraMessageBox.Show("PAN No Already Created for this nominee Under different Client ID. Please Change the Details.", "Warning")
                                Exit Sub
                            End If
                        End If
                    End If
                Else
                    loMyGenSv.VerifyPAN(mshNomPan)
                End If
            Else
                loMyGenSv.VerifyPAN(mshNomPan)
            End If
        Catch ex As Exception
            mdlSecurity.prReadError(ex, Nothing)
        End Try
    End Sub

    'Holder
    Private Sub repolecdslholderPan_Click(sender As Object, e As EventArgs) Handles repolecdslholderPan.Click
        ' Holder counterpart of the nominee PAN click. It uses the holder grid's columns
        ' (Holder_Accno, Add1 to Add3, BankName, Pan) and the focused index mnFocusrowcdslholder.
        Dim mshChkstr As String = ""
        Dim mshChkAddr As String = ""
        Dim mshChkBankName As String = ""
        Dim mshChkBankAccNo As String = ""
        Dim mshChkPan As String = ""

        Try
            ' An empty screen mode exits before any grid cell is read.
            If loMyGenSv.mcScreenMode = "" Then Exit Sub
            Dim mnFocusrowcdslholder As Integer = 0

            mnFocusrowcdslholder = loUsrCDSLDetails.mnFocusrowcdslholder
            mshChkstr = loUsrCDSLDetails.grvwcdslholderdt.GetRowCellValue(mnFocusrowcdslholder, "Holder_Accno").ToString.Trim
            mshChkAddr = loUsrCDSLDetails.grvwcdslholderdt.GetRowCellValue(mnFocusrowcdslholder, "Add1").ToString.Trim & vbCrLf &
                         loUsrCDSLDetails.grvwcdslholderdt.GetRowCellValue(mnFocusrowcdslholder, "Add2").ToString.Trim & vbCrLf &
                         loUsrCDSLDetails.grvwcdslholderdt.GetRowCellValue(mnFocusrowcdslholder, "Add3").ToString.Trim
            mshChkBankName = loUsrCDSLDetails.grvwcdslholderdt.GetRowCellValue(mnFocusrowcdslholder, "BankName").ToString.Trim
            ' Like the nominee case, the holder PAN becomes "<Pan>-<segment>" before either check.
            mshChkPan = loUsrCDSLDetails.grvwcdslholderdt.GetRowCellValue(mnFocusrowcdslholder, "Pan").ToString.Trim _
                & "-" & CCM9audSegment.audBankSegNo

            ' "00000" and "000000" skip the lookup and go straight to VerifyPAN.
            If (mshChkstr.Trim <> "00000") And (mshChkstr.Trim <> "000000") Then

                If pubtskId = "0000000057" And mshChkstr.Trim.Length = 10 Then

                    ' The bank account number is passed empty, because mshChkBankAccNo is only
                    ' initialised to "".
                    Dim myPAN As String = PAN_FROM_CLIENTNO(mshChkstr.Trim, mshChkAddr, mshChkBankAccNo, mshChkBankName, loMyGenSv, False, mshChkPan)
                    If pubInsttId = "CDSL" = True And pubDpId = "1400955" = True Then
                        If gsPanWithNomResp.Trim <> "" Then
                            ' This uses the same comma-separated response and exact element match
                            ' as the nominee handler.
                            Dim Nominee() As String = gsPanWithNomResp.Replace(vbCrLf, "").Split(",")

                            Dim Nomineecheck As Boolean = Nominee.Contains(myPAN)

                            If Nomineecheck = True Then
                                ' myResult holds the dialog result but is not read before the
                                ' exit.
                                Dim myResult = XtraMessageBox.Show("PAN No Already Created for this nominee Under different Client ID. Please Change the Details.", "Warning")
                                Exit Sub
                            End If
                        End If
                    End If

                Else
                    ' Holders whose account is not 10 characters, or any task other than
                    ' "0000000057", are checked by VerifyPAN.
                    loMyGenSv.VerifyPAN(mshChkPan)
                End If
            Else
                loMyGenSv.VerifyPAN(mshChkPan)
            End If

        Catch ex As Exception
            ' The error is reported with Nothing as the second argument, as in every other handler
            ' here.
            mdlSecurity.prReadError(ex, Nothing)
        End Try
    End Sub

#End Region

End Class
