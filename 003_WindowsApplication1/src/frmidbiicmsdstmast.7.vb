' Validates the DST code typed into this master form and opens help when F1 is pressed on any of
' its editors. When the code box loses focus in edit mode, the value is checked in order: it must
' not be blank, it must pass CommFun.IsInvalid, and ICMSDSTCodeExist must find no existing record
' with it. Any failed check shows an error box and puts focus back on the code box. The two fields
' below gate this check. Option Compare Text makes every string comparison here case-insensitive,
' including the Select Case on control names.
Option Compare Text

Imports DevExpress.XtraEditors
Imports CCMService.Common

Partial Public Class frmidbiicmsdstmast
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Mode of the form; the code check runs only when this equals gc_strEdit.
    ''' </summary>
    Dim strMode As String
    ''' <summary>
    ''' When True, the code box's Leave handler skips every check.
    ''' </summary>
    Dim blnErrorFlag As Boolean

    ''' <summary>
    ''' One handler shared by all the listed editors; only F1 is acted on, and any exception, such
    ''' as from a failed help call, goes to CommFun.ErrorHandler instead of escaping the event.
    ''' </summary>
    Private Sub Control_KeyDown(sender As Object, e As KeyEventArgs) Handles leCityCode.KeyDown, leRegionCode.KeyDown, ctxtICMSDSTCode.KeyDown, _
            leTeamLeaderDSTCode.KeyDown, leBranchCode.KeyDown, leAgentCategoryCode.KeyDown, ctxtPANNumber.KeyDown, chkEmployee.KeyDown, _
            ctxtMICRCode.KeyDown, ctxtBranchName.KeyDown, ctxtAccountNumber.KeyDown, ctxtBankName.KeyDown, ctxtPinCode.KeyDown, _
            ctxtCountry.KeyDown, ctxtAddress3.KeyDown, ctxtAddress2.KeyDown, ctxtAddress1.KeyDown, chkSendSMS.KeyDown, ctxtEmailID.KeyDown, _
            ctxtMobileNumber.KeyDown, ctxtContactPerson.KeyDown, ctxtFaxnumber.KeyDown, ctxtPhonenumber.KeyDown, leStateMast.KeyDown, _
            leCityMast.KeyDown
        Try
            If e.KeyCode = Keys.F1 Then
                ' sender is typed Object, so Name is resolved at run time; the first Case that
                ' matches is the only help call made.
                Select Case sender.Name
                    Case ""
                        Help.ShowHelp(Me, Application.StartupPath & "", HelpNavigator.TopicId, "")
                    Case ""
                        Help.ShowHelp(Me, Application.StartupPath & "", HelpNavigator.TopicId, "")
                    Case ""
                        Help.ShowHelp(Me, Application.StartupPath & "", HelpNavigator.TopicId, "")
                    Case ""
                        Help.ShowHelp(Me, Application.StartupPath & "", HelpNavigator.TopicId, "")
                    Case ""
                        Help.ShowHelp(Me, Application.StartupPath & "", HelpNavigator.TopicId, "")
                    Case ""
                        Help.ShowHelp(Me, Application.StartupPath & "", HelpNavigator.TopicId, "")
                    Case ""
                        Help.ShowHelp(Me, Application.StartupPath & "", HelpNavigator.TopicId, "")
                    Case "", "", ""
                        Help.ShowHelp(Me, Application.StartupPath & "", HelpNavigator.TopicId, "")
                    Case ""
                        Help.ShowHelp(Me, Application.StartupPath & "", HelpNavigator.TopicId, "")
                    Case ""
                        Help.ShowHelp(Me, Application.StartupPath & "", HelpNavigator.TopicId, "")
                    Case ""
                        Help.ShowHelp(Me, Application.StartupPath & "", HelpNavigator.TopicId, "")
                    Case ""
                        Help.ShowHelp(Me, Application.StartupPath & "", HelpNavigator.TopicId, "")
                    Case ""
                        Help.ShowHelp(Me, Application.StartupPath & "", HelpNavigator.TopicId, "")
                    Case ""
                        Help.ShowHelp(Me, Application.StartupPath & "", HelpNavigator.TopicId, "")
                    Case ""
                        Help.ShowHelp(Me, Application.StartupPath & "", HelpNavigator.TopicId, "")
                    Case ""
                        Help.ShowHelp(Me, Application.StartupPath & "", HelpNavigator.TopicId, "")
                    Case ""
                        Help.ShowHelp(Me, Application.StartupPath & "", HelpNavigator.TopicId, "")
                    Case ""
                        Help.ShowHelp(Me, Application.StartupPath & "", HelpNavigator.TopicId, "")
                    Case ""
                        Help.ShowHelp(Me, Application.StartupPath & "", HelpNavigator.TopicId, "")
                    Case ""
                        Help.ShowHelp(Me, Application.StartupPath & "", HelpNavigator.TopicId, "")
                    Case ""
                        Help.ShowHelp(Me, Application.StartupPath & "", HelpNavigator.TopicId, "")
                    Case ""
                        Help.ShowHelp(Me, Application.StartupPath & "", HelpNavigator.TopicId, "")
                    Case ""
                        Help.ShowHelp(Me, Application.StartupPath & "", HelpNavigator.TopicId, "")
                End Select
            End If
        Catch ex As Exception
            CommFun.ErrorHandler(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Validation order matters: the blank check comes first, so IsInvalid and the database lookup
    ''' never see an empty code.
    ''' </summary>
    Private Sub ctxtICMSDSTCode_Leave(sender As Object, e As EventArgs) Handles ctxtICMSDSTCode.Leave
        If blnErrorFlag = False Then
            If strMode = gc_strEdit Then
                If ctxtICMSDSTCode.Text.ToString.Trim = "" Then
                    ''RECEIPT NO shd not be empty
                    Dim iRes As DialogResult = XtraMessageBox.Show(ICMSDSTCodeshdntbeempty, gc_strErrorTitle + Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    ctxtICMSDSTCode.Focus()
                Else
                    ' Special characters are refused before the lookup, so the code is never
                    ' placed into the SQL text built below.
                    If CommFun.IsInvalid(ctxtICMSDSTCode.Text) = True Then
                        Dim iRes As DialogResult = XtraMessageBox.Show(SplCharNotallw, gc_strErrorTitle + Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                        ctxtICMSDSTCode.Focus()
                    Else
                        ' A False result means a record with this code already exists; the
                        ' function has already shown the message.
                        If ICMSDSTCodeExist(ctxtICMSDSTCode.Text) = False Then
                            ctxtICMSDSTCode.Focus()
                        End If
                    End If
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Returns True when no row matches the given code and False when one does, showing
    ''' RecordAlreadyExists and focusing the code box before returning False; callers must read
    ''' False as "duplicate".
    ''' </summary>
    Public Function ICMSDSTCodeExist(ByVal cICMSDSTCode As String) As Boolean
        Dim strExistQuery As String
        Dim strWherecluse As String = ""
        Dim objResultset As DataTable
        strExistQuery = ""
        ' Builds a SELECT of the table's columns plus one value aliased as a description, then
        ' appends a WHERE on the key column below.
        strExistQuery = strExistQuery & (SQ_SELECT & _
            SQE_DRAROVAN_ICM_PK & COMMA & _
            SQE_DRAROVAN_ICM_PL & COMMA & _
            SQE_DRAROVAN_ICM_A1 & COMMA & _
            SQE_DRAROVAN_ICM_A2 & COMMA & _
            SQE_DRAROVAN_ICM_IS & COMMA & _
            SQE_DRAROVAN_ICM_BC & COMMA & _
            SQE_DRAROVAN_ICM_ED & COMMA & _
            SQE_DRAROVAN_ICM_AP & COMMA & _
            SQE_DRAROVAN_ICM_IP & COMMA & _
            SQE_DRAROVAN_ICM_LU & COMMA & _
            SQE_DRAROVAN_ICM_BR & COMMA & _
            SQE_DRAROVAN_ICM_SM & COMMA & _
            SQE_DRAROVAN_ICM_AT & COMMA & _
            SQE_DRAROVAN_ICM_CP & COMMA & _
            SQE_DRAROVAN_ICM_SI & COMMA & _
            SQE_DRAROVAN_ICM_HI & COMMA & _
            SQE_DRAROVAN_ICM_RM & COMMA & _
            SQE_DRAROVAN_ICM_LM & COMMA & _
            SQE_DRAROVAN_ICM_CL & COMMA & _
            SQE_DRAROVAN_ICM_RD & COMMA & _
            SQE_DRAROVAN_ICM_UI & COMMA & _
            SQE_DRAROVAN_ICM_SE & COMMA & _
            SQE_DRAROVAN_ICM_TI & CS__EN_CRYPT_FOR_VAL_DESC_2 & _
            CS__C & SQ_AS & SQ_DESCRIPTION & _
            SQ_FROM & SQE_DRAROVAN_ICM_TS)
        ' The code is trimmed and each single quote is doubled, the usual SQL escape for a quote
        ' inside a string literal.
        strExistQuery = strExistQuery & (SQ_WHERE & SQE_DRAROVAN_ICM_PK & " = " & c_StartChar & cICMSDSTCode.Trim.Replace("'", "''") & c_EndChar)
        ' Only for Oracle is a random value appended and the whole query encrypted before it is
        ' run.
        If gstrDBName = gc_strDBName_Oracle Then
            Dim rndBytes(3) As Byte
            Using rng As New System.Security.Cryptography.RNGCryptoServiceProvider()
                rng.GetBytes(rndBytes)
            End Using
            ' Four random bytes become a UInt32, which is reduced into the range 0 to 16777215 and
            ' divided by 16777216, giving a Single in [0, 1); for example, 8388608 gives 0.5. The
            ' result is kept in the shared gstrRandomNo.
            gstrRandomNo = CStr(CSng((BitConverter.ToUInt32(rndBytes, 0) Mod 16777216UI) / 16777216))
            strExistQuery = strExistQuery & ("" & gstrRandomNo)
            Logger.WriteLog(LogCategory.Information, "PBKDF2:" & strExistQuery)
            ' From here on strExistQuery holds the encrypted text, so the later log line and
            ' ExecDataTable receive that form.
            strExistQuery = CommonCryptoEngine.EncryptSql(strExistQuery, "<SQL_ENCRYPTION_KEY>")
            Logger.WriteLog(LogCategory.Information, "Encrypted SQL:" & strExistQuery)
        End If
        ' strWherecluse stays empty because the WHERE clause is already part of the query text.
        objResultset = DBEngine.ExecDataTable(strExistQuery, gstrSEARCH, gstrCONNECTIONSTRING, gstrDBParams(0), strWherecluse, gstrDBName)
        ' Any row at all counts as a duplicate, so one match is enough to reject the code.
        If objResultset.Rows.Count > 0 Then
            XtraMessageBox.Show(RecordAlreadyExists, gc_strERRORTITLE + Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
            ctxtICMSDSTCode.Focus()
            Return False
        Else
            Return True
        End If
    End Function

End Class
