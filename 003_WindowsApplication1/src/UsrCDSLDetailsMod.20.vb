' Event handlers for a DevExpress user control that edits CDSL details: address lines, a grid of
' multiple references, a bank IFSC lookup and a group code check. Every handler returns at once
' when bgUserDetails.bgStrUserModule is empty. The F2 handlers open frmCommonSearch after setting
' bgSearchReturningName, clear that name once the dialog closes, and split the returned string on
' backslashes. The Validating handlers build SQL with single quotes doubled, may append a random
' value and encrypt it when bgEncryptQueryString is "Y", and run it through
' ProductionFuncCDSLDetails.funcGetDataTableForDBQuerys. Option Compare Text makes the string
' comparisons here case-insensitive.
Option Compare Text

Imports System.ComponentModel
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports CCMService.Common

Partial Public Class UsrCDSLDetailsMod
    Inherits DevExpress.XtraEditors.XtraUserControl

    ''' <summary>
    ''' Written by grvwcdslmultiplereffornri_ShowingEditor with the focused row handle whenever an
    ''' editor opens on the AccountName column.
    ''' </summary>
    Dim clickedRowHandlecdslmultiplereffornri As Integer

    Private Sub ctxtcdslnriindianaddr2_Validated(sender As Object, e As EventArgs) Handles ctxtcdslnriindianaddr3.Validated

        Try
            'Sep 8 2014 indian address blanking will prompt for confirmation

            If bgUserDetails.bgStrUserModule = "" Then
                Exit Sub
            End If

            ' sender is an Object, so .Text is bound at run time; Trim makes a box of spaces count
            ' as blank.
            If sender.Text.Trim <> "" Then
                If ctxtcdslnriindianaddr2.Text.Trim = "" Then
                    Dim pcBlankRes As DialogResult
                    pcBlankRes = XtraMessageBox.Show("Delete the Address. Are you sure?", MsgBoxTitle, MessageBoxButtons.YesNo)

                    If pcBlankRes = DialogResult.Yes Then
                        ' The text is copied before sender is cleared, because clearing first
                        ' would lose it.
                        ctxtcdslnriindianaddr2.Text = sender.Text
                        sender.Text = ""
                        ctxtcdslnriindianaddr2.Focus()
                    End If
                End If
            End If
        Catch ex As Exception
            HandleException(ex, Nothing)
        End Try

    End Sub

    ''' <summary>
    ''' Applies the same move-up rule, fired by ctxtcdslshaddress3 and filling ctxtcdslshaddress2
    ''' when it is blank.
    ''' </summary>
    Private Sub ctxtcdslshaddress2_Validated(sender As Object, e As EventArgs) Handles ctxtcdslshaddress3.Validated
        Try

            'Sep 8 2014 indian address blanking will prompt for confirmation

            If bgUserDetails.bgStrUserModule = "" Then
                Exit Sub
            End If

            If sender.Text.Trim <> "" Then
                If ctxtcdslshaddress2.Text.Trim = "" Then
                    Dim pcBlankRes As DialogResult
                    pcBlankRes = XtraMessageBox.Show("Delete the Address. Are you sure?", MsgBoxTitle, MessageBoxButtons.YesNo)

                    If pcBlankRes = DialogResult.Yes Then
                        ctxtcdslshaddress2.Text = sender.Text
                        sender.Text = ""
                        ctxtcdslshaddress2.Focus()
                    End If
                End If
            End If
        Catch ex As Exception
            HandleException(ex, Nothing)
        End Try

    End Sub

    ''' <summary>
    ''' Applies the same move-up rule, fired by ctxtcdslthaddress3 and filling ctxtcdslthaddress2
    ''' when it is blank.
    ''' </summary>
    Private Sub ctxtcdslthaddress2_Validated(sender As Object, e As EventArgs) Handles ctxtcdslthaddress3.Validated
        Try

            'Sep 8 2014 indian address blanking will prompt for confirmation

            If bgUserDetails.bgStrUserModule = "" Then
                Exit Sub
            End If

            If sender.Text.Trim <> "" Then
                If ctxtcdslthaddress2.Text.Trim = "" Then
                    Dim pcBlankRes As DialogResult
                    pcBlankRes = XtraMessageBox.Show("Delete the Address. Are you sure?", MsgBoxTitle, MessageBoxButtons.YesNo)

                    If pcBlankRes = DialogResult.Yes Then
                        ctxtcdslthaddress2.Text = sender.Text
                        sender.Text = ""
                        ctxtcdslthaddress2.Focus()
                    End If
                End If
            End If
        Catch ex As Exception
            HandleException(ex, Nothing)
        End Try

    End Sub

    ''' <summary>
    ''' Records the row only. The editor is never cancelled, so editing goes ahead either way.
    ''' </summary>
    Private Sub grvwcdslmultiplereffornri_ShowingEditor(sender As Object, e As CancelEventArgs) Handles grvwcdslmultiplereffornri.ShowingEditor

        If bgUserDetails.bgStrUserModule = "" Then
            Exit Sub
        End If

        ' A grid with no data source has no meaningful row handle to record.
        If grvwcdslmultiplereffornri.DataSource Is Nothing Then
            Exit Sub
        End If

        If grvwcdslmultiplereffornri.FocusedColumn.FieldName = "AccountName" Then
            clickedRowHandlecdslmultiplereffornri = grvwcdslmultiplereffornri.FocusedRowHandle
        End If
    End Sub

    ''' <summary>
    ''' Beyond the module guard, this handler does nothing.
    ''' </summary>
    Private Sub ctxtcdslnomineefirstname_Validated(sender As Object, e As EventArgs) Handles ctxtcdslnomineefirstname.Validated

        If bgUserDetails.bgStrUserModule = "" Then
            Exit Sub
        End If

    End Sub

    ''' <summary>
    ''' If the focused row's AccountName is non-blank, column index 5 is set from
    ''' funcGetSubStatusValue of that name. When the focused row is the last one, a new row is
    ''' appended and focused.
    ''' </summary>
    Private Sub Repolecdslsubstatus1_EditValueChanging(sender As Object, e As ChangingEventArgs) Handles Repolecdslsubstatus1.EditValueChanging

        If bgUserDetails.bgStrUserModule = "" Then
            Exit Sub
        End If

        Try
            Dim substastus As String

            ' A Nothing cell makes ToString throw, and the Catch below then passes the exception
            ' to HandleException.
            substastus = grvwcdslmultiplereffornri.GetRowCellValue(grvwcdslmultiplereffornri.FocusedRowHandle, "AccountName").ToString

            If substastus.Trim <> "" Then
                grvwcdslmultiplereffornri.SetRowCellValue(grvwcdslmultiplereffornri.FocusedRowHandle, grvwcdslmultiplereffornri.Columns(5), funcGetSubStatusValue(grvwcdslmultiplereffornri.GetRowCellValue(grvwcdslmultiplereffornri.FocusedRowHandle, "AccountName").ToString))
                ' Row handles start at 0, so with 3 rows and handle 2 focused, 3 = 2 + 1 holds and
                ' a row is added.
                If grvwcdslmultiplereffornri.RowCount = grvwcdslmultiplereffornri.FocusedRowHandle + 1 Then
                    grvwcdslmultiplereffornri.AddNewRow()
                    ' The new row is committed before focus moves to it at index RowCount - 1.
                    grvwcdslmultiplereffornri.UpdateCurrentRow()
                    grvwcdslmultiplereffornri.FocusedRowHandle = grvwcdslmultiplereffornri.RowCount - 1
                End If
            End If

        Catch ex As Exception
            HandleException(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' The search form is created before the guard, and Finally disposes it on every path,
    ''' including the early exit.
    ''' </summary>
    Private Sub ctxtcdsldivibankifsccode_KeyDown(sender As Object, e As KeyEventArgs) Handles ctxtcdsldivibankifsccode.KeyDown
        Dim pcSearchFrom As frmCommonSearch
        pcSearchFrom = New frmCommonSearch

        Try

            If bgUserDetails.bgStrUserModule = "" Then
                Exit Sub
            End If

            ' Any key other than F2 passes through untouched.
            If e.KeyCode = Keys.F2 Then
                bgSearchReturningName = "CDSLBankDetails"
                ' The current MICR text is handed to the search form through a shared variable.
                bgOldSearchStringReturned = ctxtcdsldivibankmicr.Text.Trim
                Dim pcSrchRes As DialogResult
                pcSrchRes = pcSearchFrom.ShowDialog(Me)
                ' The name is cleared right after the dialog, so a later search does not reuse
                ' this lookup type.
                bgSearchReturningName = ""
                If pcSearchFrom.pcSearchRetString <> "" Then
                    Dim pcResSplit() As String
                    pcResSplit = Split(pcSearchFrom.pcSearchRetString, "\")

                    ' The fourth backslash-separated field becomes the IFSC, so "A\B\C\D" gives
                    ' "D". A result with fewer than four fields throws an index error, which
                    ' HandleException receives.
                    ctxtcdsldivibankifsccode.Text = pcResSplit(3).ToString
                End If
            End If
        Catch ex As Exception
            HandleException(ex, Nothing)
        Finally
            pcSearchFrom.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Looks up BK_CDSLDIVIBANK by IFSC, and also by MICR when one is entered, then fills
    ''' lblcdsldivibankname from the first matching row. It never sets e.Cancel, so focus may leave
    ''' even when no bank is found.
    ''' </summary>
    Private Sub ctxtcdsldivibankifsccode_Validating(sender As Object, e As CancelEventArgs) Handles ctxtcdsldivibankifsccode.Validating

        Dim pcStrSRcrtIFSN As String
        pcStrSRcrtIFSN = ""

        Dim pcCDSLDT As DataTable
        Dim pcFrmerr As String
        pcFrmerr = ""

        Try

            If bgUserDetails.bgStrUserModule = "" Then
                Exit Sub
            End If

            If ctxtcdsldivibankifsccode.Text <> "" Then


                'Sep 4 2017

                pcStrSRcrtIFSN = ""
                pcStrSRcrtIFSN = pcStrSRcrtIFSN & "Select CDSLBANKNAME,nvl(ebankda_ifsccode,'')ebankda_ifsccode,nvl(ebankda_micr,'')ebankda_micr,"
                pcStrSRcrtIFSN = pcStrSRcrtIFSN & "nvl(CDSLID,'CDSLID')CDSLID,nvl(EBKDA_MSRIRRecNO,'EBKDA_MSRIRRecNO')EBKDA_MSRIRRecNO "
                ' The IFSC goes into the query untrimmed, while the MICR below is trimmed.
                ' Doubling single quotes keeps a quote in the input inside the SQL literal.
                pcStrSRcrtIFSN = pcStrSRcrtIFSN & "from BK_CDSLDIVIBANK where ebankda_ifsccode='" & ctxtcdsldivibankifsccode.Text.Replace("'", "''") & "'"

                If ctxtcdsldivibankmicr.Text.Trim <> "" Then
                    pcStrSRcrtIFSN = pcStrSRcrtIFSN & " and ebankda_micr='" & ctxtcdsldivibankmicr.Text.ToString.Trim.Replace("'", "''") & "'"
                End If

                ' When encryption is on, Rnd's value (a Single in [0,1)) is appended to the query
                ' text before EncryptSql. The query is logged both before and after encryption.
                If bgEncryptQueryString = "Y" Then
                    bgQueryRandomValue = CStr(Rnd())
                    pcStrSRcrtIFSN = pcStrSRcrtIFSN & "" & bgQueryRandomValue
                    Logger.WriteLog(LogCategory.Info, "Query Before Encryption - " & pcStrSRcrtIFSN)
                    pcStrSRcrtIFSN = CommonCryptoEngine.EncryptSql(pcStrSRcrtIFSN, bgEncryptKey)
                    Logger.WriteLog(LogCategory.Info, "Query After Encryption - " & pcStrSRcrtIFSN)
                End If

                pcCDSLDT = ProductionFuncCDSLDetails.funcGetDataTableForDBQuerys(pcStrSRcrtIFSN, bgOraConn, bgOraTrans, bgStrCommandTimeOut(0), pcFrmerr, bgEncryptQueryString)

                ' With no table or no rows, the label keeps its previous text.
                If pcCDSLDT IsNot Nothing Then
                    If pcCDSLDT.Rows.Count > 0 Then
                        '18Jan18 Bank name is validated on ifsc code exit
                        If Len(pcCDSLDT.Rows(0).Item("CDSLBANKNAME").ToString) > 30 Then
                            ' The bank name shown is always exactly 30 characters: a 35-character
                            ' name is cut to its first 30, and "SBI" is padded with 27 trailing
                            ' spaces.
                            lblcdsldivibankname.Text = pcCDSLDT.Rows(0).Item("CDSLBANKNAME").ToString.Substring(0, 30)
                        Else
                            lblcdsldivibankname.Text = pcCDSLDT.Rows(0).Item("CDSLBANKNAME").ToString.PadRight(30)
                        End If
                    End If
                End If

            End If
        Catch ex As Exception
            HandleException(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Works like the IFSC search, except that the first field (index 0) of the returned string
    ''' becomes the group code and no prior value is passed in.
    ''' </summary>
    Private Sub ctxtcdslgroupcode_KeyDown(sender As Object, e As KeyEventArgs) Handles ctxtcdslgroupcode.KeyDown
        Dim pcSearchFrom As frmCommonSearch
        pcSearchFrom = New frmCommonSearch

        Try
            If bgUserDetails.bgStrUserModule = "" Then
                Exit Sub
            End If

            If e.KeyCode = Keys.F2 Then
                bgSearchReturningName = "CDSLGroupCode"
                Dim pcSrchRes As DialogResult
                pcSrchRes = pcSearchFrom.ShowDialog(Me)
                bgSearchReturningName = ""

                If pcSearchFrom.pcSearchRetString <> "" Then
                    Dim pcResSplit() As String
                    pcResSplit = Split(pcSearchFrom.pcSearchRetString, "\")

                    ctxtcdslgroupcode.Text = pcResSplit(0).ToString

                End If
            End If
        Catch ex As Exception
            HandleException(ex, Nothing)
        Finally
            pcSearchFrom.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' A non-blank group code must exist in BK_GROUP_MST. A blank code is accepted without any
    ''' query.
    ''' </summary>
    Private Sub ctxtcdslgroupcode_Validating(sender As Object, e As CancelEventArgs) Handles ctxtcdslgroupcode.Validating
        Dim pcSRcrtSTR As String
        pcSRcrtSTR = ""
        Dim pccdsldetailsdt As DataTable
        Dim pcFrmerr As String
        pcFrmerr = ""

        Try
            If bgUserDetails.bgStrUserModule = "" Then
                Exit Sub
            End If

            If ctxtcdslgroupcode.Text.ToString.Trim <> "" Then

                pcSRcrtSTR = pcSRcrtSTR & "Select * "
                pcSRcrtSTR = pcSRcrtSTR & "from BK_GROUP_MST where GROUPMST_CD='" & ctxtcdslgroupcode.Text.ToString.Trim.Replace("'", "''") & "'"

                If bgEncryptQueryString = "Y" Then
                    bgQueryRandomValue = CStr(Rnd())
                    pcSRcrtSTR = pcSRcrtSTR & "" & bgQueryRandomValue
                    Logger.WriteLog(LogCategory.Info, "Query Before Encryption - " & pcSRcrtSTR)
                    pcSRcrtSTR = CommonCryptoEngine.EncryptSql(pcSRcrtSTR, bgEncryptKey)
                    Logger.WriteLog(LogCategory.Info, "Query After Encryption - " & pcSRcrtSTR)
                End If

                pccdsldetailsdt = ProductionFuncCDSLDetails.funcGetDataTableForDBQuerys(pcSRcrtSTR, bgOraConn, bgOraTrans, bgStrCommandTimeOut(0), pcFrmerr, bgEncryptQueryString)

                ' If the query returns Nothing, no message appears and the code is accepted.
                If pccdsldetailsdt IsNot Nothing Then
                    If pccdsldetailsdt.Rows.Count = 0 Then
                        Dim pcRes As DialogResult
                        pcRes = XtraMessageBox.Show("No such Group Code", MsgBoxTitle)
                        ' Setting Cancel blocks leaving the box, and focus is set back so the user
                        ' can correct the code.
                        e.Cancel = True
                        sender.Focus()
                        Exit Sub
                    End If
                End If
            End If
        Catch ex As Exception
            HandleException(ex, Nothing)
        End Try
    End Sub


End Class
