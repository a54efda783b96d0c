' Option Compare Text makes every = string test in this file case-insensitive, including the
' checks against gDBServerType, the KRA flag texts and the grid cells. Each Validating handler
' turns a typed code into its name by asking the database, and writes that name into the matching
' read-out box. The handlers share one pattern: return early when gMainForm.gUsrHandler or the
' field is empty, build a query from text returned by ClsEncry.Dec plus the quoted input, and for
' one server type tag, log and encrypt it before clsValidate.GetRecord runs it. An empty result
' shows a message box and puts focus back on the field. Otherwise, focus moves along employee,
' product, then sub-product.
Option Compare Text
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports CCMService
Imports DevExpress.XtraGrid.Views.Grid
Imports System.Data.SqlClient
Imports CCMService.Common
Imports Microsoft.VisualBasic.ApplicationServices
Imports System.Net.Mail
Imports Microsoft.Win32

Partial Public Class UsrSpecDet
    Inherits DevExpress.XtraEditors.XtraUserControl

    ''' <summary>
    ''' Looks up the agent name for ctxtAgentcode. Unlike the employee and product handlers, a
    ''' successful lookup leaves focus wherever the user was going.
    ''' </summary>
    Private Sub ctxtAgentcode_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles ctxtAgentcode.Validating

        Dim clsValidate As New clsValidate
        Dim LsQry As String = ""

        Try

            ' While gMainForm.gUsrHandler is empty, the handler returns before any query, so no
            ' name field is touched.
            If gMainForm.gUsrHandler = "" Then Exit Sub

            If ctxtAgentcode.Text.Trim = "" Then Exit Sub

            LsQry = ""
            LsQry = LsQry & ClsEncry.Dec(getStrFromEnc("brk53k1p"))
            ' Doubling single quotes keeps the value inside its SQL literal: input O'Neil becomes
            ' O''Neil. Only this handler trims the code before quoting it. The others quote Text
            ' as typed.
            LsQry = LsQry + ClsEncry.Dec(getStrFromEnc("brk53p0xtensn")) & ctxtAgentcode.Text.ToString.Trim.Replace("'", "''") & ClsEncry.Dec(getStrFromEnc("6B272D0BF22FF942"))

            ' This branch adds a session value, logs the plain query, encrypts it with
            ' CommonCryptoEngine.EncryptSql, and then logs it again. The encryption has to come
            ' last so that the appended value travels inside the encrypted text.
            If gDBServerType = ClsEncry.Dec(getStrFromEnc("E87A0BEEF2BE7860AC1A715E9A2AD3894A58875AD085A9AB")) Then
                gOrasessionid = Rnd()
                ' The + operator binds tighter than &, so the session value is joined to the
                ' decoded fragment first, and that result is then appended to LsQry.
                LsQry = LsQry & ClsEncry.Dec(getStrFromEnc("42A01A112658CD864485D7CA")) + gOrasessionid
                Logger.WriteLog(LogCategory.General, ClsEncry.Dec(getStrFromEnc("2B77D0D13DD1954FCD5D60B17B2A7EBBD315C3131E")) & LsQry)
                LsQry = CommonCryptoEngine.EncryptSql(LsQry, ClsEncry.Dec(getStrFromEnc("DB93CFB503F5FC3AB90B828D8707B330")))
                Logger.WriteLog(LogCategory.General, ClsEncry.Dec(getStrFromEnc("A6D2BAE3B5A308A0523F1A9333F0D740B18C13D97133F18F50A26EC3E80E7E47")) & LsQry)
            End If

            ' GetRecord returns a single string, and an empty string is taken to mean no matching
            ' record.
            Dim LsOutPut As String = clsValidate.GetRecord(LsQry, gDBServerType)
            If LsOutPut = "" Then
                Dim dlg As DialogResult = XtraMessageBox.Show(getStrFromEnc("3C97A577185923E43A105DC1B72BAFCE3E29B3CA4DFA1AF3"), getStrFromEnc("F88AADF5CDF987A27144883FF77CAA2E"))
                ' e.Cancel is never set, so the user is not held in the field. Focus() is only a
                ' request, and its result is discarded.
                Dim LbGot As Boolean = ctxtAgentcode.Focus()
                Exit Sub
            End If

            ctxtAgentName.Text = LsOutPut
            ' The clsValidate instance is released only on the success path. The error and
            ' not-found exits just drop the local reference.
            clsValidate = Nothing


        Catch ex As Exception
            ' Any exception from building, encrypting or running the query ends the handler here,
            ' and the name box keeps its old text.
            Call LDCatchMain(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Looks up the employee name, then copies it into the KRA details control and into the grid
    ''' rows flagged for it. Finally it moves focus to the product code.
    ''' </summary>
    Private Sub ctxtEmployeeCode_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles ctxtEmployeeCode.Validating


        Dim clsValidate As New clsValidate
        Dim LsQry As String = ""

        Try

            If gMainForm.gUsrHandler = "" Then Exit Sub

            ' A blank employee code is not an error: focus goes straight to the product code.
            If ctxtEmployeeCode.Text.Trim = "" Then
                Dim LbGot As Boolean = ctxtProductcode.Focus()
                Exit Sub
            End If

            LsQry = ""

            LsQry = LsQry & ClsEncry.Dec(getStrFromEnc("klloA2BD3C3nIfbbnffk")) & ctxtEmployeeCode.Text.Replace("'", "''") & ClsEncry.Dec(getStrFromEnc("6B272D0BF22FF942"))

            If gDBServerType = ClsEncry.Dec(getStrFromEnc("E87A0BEEF2BE7860AC1A715E9A2AD3894A58875AD085A9AB")) Then
                gOrasessionid = Rnd()
                LsQry = LsQry & ClsEncry.Dec(getStrFromEnc("42A01A112658CD864485D7CA")) + gOrasessionid
                Logger.WriteLog(LogCategory.General, ClsEncry.Dec(getStrFromEnc("2B77D0D13DD1954FCD5D60B17B2A7EBBD315C3131E")) & LsQry)
                LsQry = CommonCryptoEngine.EncryptSql(LsQry, ClsEncry.Dec(getStrFromEnc("DB93CFB503F5FC3AB90B828D8707B330")))
                Logger.WriteLog(LogCategory.General, ClsEncry.Dec(getStrFromEnc("A6D2BAE3B5A308A0523F1A9333F0D740B18C13D97133F18F50A26EC3E80E7E47")) & LsQry)
            End If

            Dim LsOutPut As String = clsValidate.GetRecord(LsQry, gDBServerType)
            If LsOutPut = "" Then
                Dim dlg As DialogResult = XtraMessageBox.Show(getStrFromEnc("3C97A577185923E43A105DC1B72BAFCEC5B584E8AFFF0411"), getStrFromEnc("F88AADF5CDF987A27144883FF77CAA2E"))
                Dim LbGot As Boolean = ctxtEmployeeCode.Focus()
                Exit Sub
            End If

            ctxtEmployeeName.Text = LsOutPut

            ' Three parallel blocks check three flag boxes on gMainForm.loUsrKRADetails against
            ' the same decoded value. Each matching block gets the person name plus a fixed
            ' designation and organisation text. Several blocks can be filled in one pass.
            If gMainForm.loUsrKRADetails.lefhkraipvflag.Text.ToString.Trim = ClsEncry.Dec(getStrFromEnc("01F484B05AEA512F")) Then
                gMainForm.loUsrKRADetails.ctxtfhkraIPVPersonname.Text = LsOutPut
                gMainForm.loUsrKRADetails.ctxtfhkraIPVDesignation.Text = ClsEncry.Dec(getStrFromEnc("9EB551B56A2BFAD90B3C5C657B018D2F"))
                gMainForm.loUsrKRADetails.ctxtfhkraIPVOrgname.Text = ClsEncry.Dec(getStrFromEnc("CC2A8E6780DCE097A0E134CFF6F87839"))
            End If

            If gMainForm.loUsrKRADetails.leshkraipvflag.Text.ToString.Trim = ClsEncry.Dec(getStrFromEnc("01F484B05AEA512F")) Then
                gMainForm.loUsrKRADetails.ctxtshkraIPVPersonname.Text = LsOutPut
                gMainForm.loUsrKRADetails.ctxtshkraIPVDesignation.Text = ClsEncry.Dec(getStrFromEnc("9EB551B56A2BFAD90B3C5C657B018D2F"))
                gMainForm.loUsrKRADetails.ctxtshkraIPVOrgname.Text = ClsEncry.Dec(getStrFromEnc("CC2A8E6780DCE097A0E134CFF6F87839"))
            End If

            If gMainForm.loUsrKRADetails.lethkraipvflag.Text.ToString.Trim = ClsEncry.Dec(getStrFromEnc("01F484B05AEA512F")) Then
                gMainForm.loUsrKRADetails.ctxtthkraIPVPersonname.Text = LsOutPut
                gMainForm.loUsrKRADetails.ctxtthkraIPVDesignation.Text = ClsEncry.Dec(getStrFromEnc("9EB551B56A2BFAD90B3C5C657B018D2F"))
                gMainForm.loUsrKRADetails.ctxtthkraIPVOrgname.Text = ClsEncry.Dec(getStrFromEnc("CC2A8E6780DCE097A0E134CFF6F87839"))
            End If

            clsValidate = Nothing

            ' For each grid row whose flag column matches the decoded value, the code, name and
            ' designation are written in. A flag column holding Nothing would make ToString throw
            ' and jump to LDCatchMain, which skips the focus move below.
            With grVwUTISAdetails
                If .RowCount > 0 Then
                    For i As Integer = 0 To grVwUTISAdetails.RowCount - 1
                        If .GetRowCellValue(i, ClsEncry.Dec(getStrFromEnc("2444680818122450506E068B8265ADECCBC39B9B"))).ToString.Trim = ClsEncry.Dec(getStrFromEnc("01F484B05AEA512F")) Then
                            .SetRowCellValue(i, ClsEncry.Dec(getStrFromEnc("78BD1CD4E47974B1F72B31A8A8F92BFB2C1D8E10")), ctxtEmployeeCode.Text.ToString.Trim)
                            ' ReadOnly is cleared before SetRowCellValue writes the name and
                            ' designation. The columns stay writable afterwards, because nothing
                            ' here sets the flag back.
                            .Columns(ClsEncry.Dec(getStrFromEnc("6146F3ADA542D8CBD939BCA72DF69E534C20808CD71D8A8E"))).OptionsColumn.ReadOnly = False
                            .SetRowCellValue(i, ClsEncry.Dec(getStrFromEnc("6146F3ADA542D8CBD939BCA72DF69E534C20808CD71D8A8E")), ctxtEmployeeName.Text.ToString.Trim)
                            .Columns(ClsEncry.Dec(getStrFromEnc("807FD19049BDAF47BB91AB21391B3C4E1B10C51C6D2836B6"))).OptionsColumn.ReadOnly = False
                            .SetRowCellValue(i, ClsEncry.Dec(getStrFromEnc("807FD19049BDAF47BB91AB21391B3C4E1B10C51C6D2836B6")), ClsEncry.Dec(getStrFromEnc("9EB551B56A2BFAD90B3C5C657B018D2F")))
                        End If
                    Next
                End If
            End With
            ' When gPassValue(16) equals the decoded value, the raw, untrimmed employee code is
            ' copied into the KRA details control as well.
            If gPassValue(16) = ClsEncry.Dec(getStrFromEnc("F24364821DB29FD1A88AF182B645F801")) Then gMainForm.loUsrKRADetails.ctxtIPVEMPCode.Text = ctxtEmployeeCode.Text
            Dim LbGot2 As Boolean = ctxtProductcode.Focus()

        Catch ex As Exception
            Call LDCatchMain(ex, Nothing)
        End Try

    End Sub

    ''' <summary>
    ''' Looks up the product name. Both a blank code and a successful lookup move focus to the
    ''' sub-product code, so the sub-product handler runs next.
    ''' </summary>
    Private Sub ctxtProductcode_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles ctxtProductcode.Validating
        Dim clsValidate As New clsValidate
        Dim LsQry As String = ""

        Try
            If gMainForm.gUsrHandler = "" Then Exit Sub

            If ctxtProductcode.Text.Trim = "" Then
                ctxtSubProductCode.Focus()
                Exit Sub
            End If
            LsQry = ""
            ' The product code is quoted without trimming, so leading or trailing spaces become
            ' part of the searched value.
            LsQry = LsQry & ClsEncry.Dec(getStrFromEnc("brXxtensn")) & ctxtProductcode.Text.Replace("'", "''") & ClsEncry.Dec(getStrFromEnc("6B272D0BF22FF942"))

            If gDBServerType = ClsEncry.Dec(getStrFromEnc("E87A0BEEF2BE7860AC1A715E9A2AD3894A58875AD085A9AB")) Then
                gOrasessionid = Rnd()
                LsQry = LsQry & ClsEncry.Dec(getStrFromEnc("42A01A112658CD864485D7CA")) + gOrasessionid
                Logger.WriteLog(LogCategory.General, ClsEncry.Dec(getStrFromEnc("2B77D0D13DD1954FCD5D60B17B2A7EBBD315C3131E")) & LsQry)
                LsQry = CommonCryptoEngine.EncryptSql(LsQry, ClsEncry.Dec(getStrFromEnc("DB93CFB503F5FC3AB90B828D8707B330")))
                Logger.WriteLog(LogCategory.General, ClsEncry.Dec(getStrFromEnc("A6D2BAE3B5A308A0523F1A9333F0D740B18C13D97133F18F50A26EC3E80E7E47")) & LsQry)
            End If


            Dim LsOutPut As String = clsValidate.GetRecord(LsQry, gDBServerType)
            If LsOutPut = "" Then
                Dim dlg As DialogResult = XtraMessageBox.Show(getStrFromEnc("3C97A577185923E43A105DC1B72BAFCE7BA3FA53535CA4E8"), getStrFromEnc("F88AADF5CDF987A27144883FF77CAA2E"))
                Dim LbGot As Boolean = ctxtProductcode.Focus()
                Exit Sub
            End If

            ' The previous product name is overwritten only on success. After a failed lookup, the
            ' old name stays beside the new code.
            ctxtProductname.Text = LsOutPut
            clsValidate = Nothing
            Dim LbGot2 As Boolean = ctxtSubProductCode.Focus()

        Catch ex As Exception
            Call LDCatchMain(ex, Nothing)
        End Try

    End Sub

    ''' <summary>
    ''' The sub-product query carries both ctxtProductcode and ctxtSubProductCode, so a sub-product
    ''' resolves only within the product currently entered. Changing the product later does not
    ''' re-check the sub-product name here.
    ''' </summary>
    Private Sub ctxtSubProductCode_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles ctxtSubProductCode.Validating
        Dim clsValidate As New clsValidate
        Dim LsQry As String = ""

        Try

            If gMainForm.gUsrHandler = "" Then Exit Sub

            ' A blank sub-product code returns without moving focus and without clearing
            ' ctxtSubProductName.
            If ctxtSubProductCode.Text.Trim = "" Then Exit Sub

            LsQry = ""

            ' Two conditions are joined: the trailer from the product clause links to the
            ' sub-product fragment, and the usual closing trailer ends the query.
            LsQry = LsQry & ClsEncry.Dec(getStrFromEnc("pletrxtetnsn")) & ctxtProductcode.Text.Replace("'", "''") & ClsEncry.Dec(getStrFromEnc("1DC3EF998BA647B70FF4B6F31163424B"))
            LsQry = LsQry & ClsEncry.Dec(getStrFromEnc("blecotgetsn")) & ctxtSubProductCode.Text.Replace("'", "''") & ClsEncry.Dec(getStrFromEnc("6B272D0BF22FF942"))

            If gDBServerType = ClsEncry.Dec(getStrFromEnc("E87A0BEEF2BE7860AC1A715E9A2AD3894A58875AD085A9AB")) Then
                gOrasessionid = Rnd()
                LsQry = LsQry & ClsEncry.Dec(getStrFromEnc("42A01A112658CD864485D7CA")) + gOrasessionid
                Logger.WriteLog(LogCategory.General, ClsEncry.Dec(getStrFromEnc("2B77D0D13DD1954FCD5D60B17B2A7EBBD315C3131E")) & LsQry)
                LsQry = CommonCryptoEngine.EncryptSql(LsQry, ClsEncry.Dec(getStrFromEnc("DB93CFB503F5FC3AB90B828D8707B330")))
                Logger.WriteLog(LogCategory.General, ClsEncry.Dec(getStrFromEnc("A6D2BAE3B5A308A0523F1A9333F0D740B18C13D97133F18F50A26EC3E80E7E47")) & LsQry)
            End If

            ' The result is handled like the other lookups: empty means not found and restores
            ' focus, while any other text becomes ctxtSubProductName.
            Dim LsOutPut As String = clsValidate.GetRecord(LsQry, gDBServerType)
            If LsOutPut = "" Then
                Dim dlg As DialogResult = XtraMessageBox.Show(getStrFromEnc("3C97A577185923E43A105DC1B72BAFCE3C3ECCCCCF63B122"), getStrFromEnc("F88AADF5CDF987A27144883FF77CAA2E"))
                Dim LbGot As Boolean = ctxtSubProductCode.Focus()
                Exit Sub
            End If
            ctxtSubProductName.Text = LsOutPut
            clsValidate = Nothing
        Catch ex As Exception
            Call LDCatchMain(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Looks up the bank city name. Here the empty-field guards sit before Try, so only the query
    ''' and lookup are covered by LDCatchMain.
    ''' </summary>
    Private Sub ctxtBankCity_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles ctxtBankCity.Validating
        Dim clsValidate As New clsValidate
        Dim LsQry As String = ""


        If gMainForm.gUsrHandler = "" Then Exit Sub

        If ctxtBankCity.Text.Trim = "" Then Exit Sub

        Try

            LsQry = ""

            ' The city code is quoted the same way as in the other handlers, but it is followed by
            ' a different decoded trailer than the single-code lookups.
            LsQry = LsQry & ClsEncry.Dec(getStrFromEnc("pkxtetnsn")) & ctxtBankCity.Text.Replace("'", "''") & ClsEncry.Dec(getStrFromEnc("1DC3EF998BA647B70FF4B6F31163424B"))


            If gDBServerType = ClsEncry.Dec(getStrFromEnc("E87A0BEEF2BE7860AC1A715E9A2AD3894A58875AD085A9AB")) Then
                gOrasessionid = Rnd()
                LsQry = LsQry & ClsEncry.Dec(getStrFromEnc("42A01A112658CD864485D7CA")) + gOrasessionid
                Logger.WriteLog(LogCategory.General, ClsEncry.Dec(getStrFromEnc("2B77D0D13DD1954FCD5D60B17B2A7EBBD315C3131E")) & LsQry)
                LsQry = CommonCryptoEngine.EncryptSql(LsQry, ClsEncry.Dec(getStrFromEnc("DB93CFB503F5FC3AB90B828D8707B330")))
                Logger.WriteLog(LogCategory.General, ClsEncry.Dec(getStrFromEnc("A6D2BAE3B5A308A0523F1A9333F0D740B18C13D97133F18F50A26EC3E80E7E47")) & LsQry)
            End If


            Dim LsOutPut As String = clsValidate.GetRecord(LsQry, gDBServerType)
            If LsOutPut = "" Then
                Dim dlg As DialogResult = XtraMessageBox.Show(getStrFromEnc("3C97A577185923E43A105DC1B72BAFCE27AB972D095B57E952FEF94D275F773B"), getStrFromEnc("F88AADF5CDF987A27144883FF77CAA2E"))
                ctxtBankCity.Focus()
                Exit Sub
            End If

            ' On success, only ctxtBankCityName is filled. No focus move follows, matching the
            ' agent handler.
            ctxtBankCityName.Text = LsOutPut
            clsValidate = Nothing


        Catch ex As Exception
            Call LDCatchMain(ex, Nothing)
        End Try


    End Sub

    ''' <summary>
    ''' Ignores the employer name it validates. When gPassValue(16) matches the decoded value, it
    ''' writes the fixed designation and organisation texts into the first KRA block only. It has
    ''' neither the gUsrHandler guard nor a Try.
    ''' </summary>
    Private Sub ctxtEmployerName_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles ctxtEmployerName.Validating

        If gPassValue(16) = ClsEncry.Dec(getStrFromEnc("F24364821DB29FD1A88AF182B645F801")) Then
            gMainForm.loUsrKRADetails.ctxtfhkraIPVDesignation.Text = ClsEncry.Dec(getStrFromEnc("9EB551B56A2BFAD90B3C5C657B018D2F"))
            gMainForm.loUsrKRADetails.ctxtfhkraIPVOrgname.Text = ClsEncry.Dec(getStrFromEnc("CC2A8E6780DCE097A0E134CFF6F87839"))


        End If
    End Sub
End Class
