' Checks and masks contact and PAN fields on a details control, and keeps several dependent
' controls and grids in step with what the user enters. Each check runs only when a KRA entity is
' set. Email, mobile and PAN handlers validate through LDcommonFunctions, save the raw entry in
' the editor's Properties.Tag and show the MaskData result instead, so code needing the real value
' must read Tag, not Text. Text already holding "*" is treated as masked and left alone, so a
' second Validating pass does not re-check the masked string. Option Compare Text makes string
' comparisons here, such as = "TOB", ignore case.
Option Compare Text

Imports DevExpress.XtraEditors.DXErrorProvider
Imports CCMService
Imports TORVEDOR


Imports System.ServiceModel
Imports CCMService.Common


Partial Public Class UsrLDDetails
    Inherits DevExpress.XtraEditors.XtraUserControl

    ''' <summary>
    ''' Used by ntxtinterestrate_Validating to fetch a single value through GetRecord.
    ''' </summary>
    Private oDA As clsValidate

    ''' <summary>
    ''' One handler serves all eight email boxes, so it works through the late-bound sender rather
    ''' than any named control.
    ''' </summary>
    Private Sub ctxtldccemailaddress_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles ctxtldccemailaddress.Validating, ctxtldcontactinfoemail.Validating, ctxtldshguaremail.Validating, ctxtldshnomemailid.Validating, ctxtldnomemailid.Validating, ctxtldguaremail.Validating, ctxtldthnomemail.Validating, ctxtldthguaremail.Validating
        Try
            ' With no KRA entity the text is neither checked nor masked.
            If goClientDet.KRAEntity = "" Then : Return : End If
            If sender.Text.IndexOf("*") < 0 Then
                If sender.Text <> "" Then
                    Dim oLDcommonFunctions As New LDcommonFunctions
                    Dim temp As Boolean = oLDcommonFunctions.LD_EmailCheck(sender.Text, True)
                    ' A Boolean False compares equal to 0, so this branch runs when the check
                    ' fails; the box keeps focus and its text stays unmasked, with Tag unchanged.
                    If temp = 0 Then ' false
                        sender.Focus()
                        oLDcommonFunctions = Nothing
                        Return
                    End If
                End If

                ' An empty box also reaches here, getting Tag "" and whatever MaskData returns for
                ' "".
                sender.Properties.Tag = sender.Text

                sender.Text = MaskData("EMAIL", sender.Properties.Tag)
            End If
        Catch ex As Exception
            LogError(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Same flow as the email handler, with LD_MobileCheck and the "MOBILE" mask for nominee and
    ''' guardian phone boxes.
    ''' </summary>
    Private Sub ctxtldccmobile_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles ctxtldnomineetel3.Validating, ctxtldnomineetel2.Validating, ctxtldguardiantel3.Validating, ctxtldguardiantel2.Validating, ctxtldguardiantel1.Validating
        Try
            If goClientDet.KRAEntity = "" Then : Return : End If
            If sender.Text.IndexOf("*") < 0 Then
                Dim oLDcommonFunctions As New LDcommonFunctions
                If sender.Text <> "" Then
                    Dim temp As Boolean = oLDcommonFunctions.LD_MobileCheck(sender.Text)
                    If temp = 0 Then ' false
                        sender.Focus()
                        oLDcommonFunctions = Nothing
                        Return
                    End If
                End If

                sender.Properties.Tag = sender.Text

                sender.Text = MaskData("MOBILE", sender.Properties.Tag)
            End If

        Catch ex As Exception
            LogError(ex, Nothing)
        End Try
    End Sub

    Private Sub chkEFEflag_CheckedChanged(sender As Object, e As EventArgs) Handles chkEFEflag.CheckedChanged
        If chkEFEflag.CheckState = CheckState.Checked Then
            Me.ntxtleinumber.Enabled = True
        Else
            Me.ntxtleinumber.Enabled = False
        End If

    End Sub

    ''' <summary>
    ''' HandleCreated can fire again if the handle is recreated; the DataSource check below keeps
    ''' the query and column setup from running twice.
    ''' </summary>
    Private Sub lelduccclientSubcategory_HandleCreated(sender As Object, e As EventArgs) Handles lelduccclientSubcategory.HandleCreated
        Dim sSQLstring As String = String.Empty
        Dim errorText As String = String.Empty

        Try

            With lelduccclientSubcategory
                If .Properties.DataSource Is Nothing Then
                    ' The product filter is the KRA entity text, trimmed and upper-cased, with
                    ' single quotes doubled so the value stays inside the SQL literal.
                    sSQLstring &= " SELECT DISTINCT ELIGIBLE_ANNEXURE  FROM MASTER_PRODUCT_EXPOSURE_LIMIT_NEW WHERE PRODUCT ='" & F75002FrmClientDet.loUsrKRADetails.ctxtfhkraentity.Text.Trim.ToUpper.Replace("'", "''") & "' "
                    ' For database type 1 a value from Rnd is appended to the query, the query is
                    ' logged, and then it is passed through EncryptSql before being sent.
                    If gCommonDBaseType = 1 Then
                        gstrSQL = Rnd()
                        sSQLstring &= " " & gstrSQL : CCMService.Common.Logger.WriteLog(Common.LogCategory.sql, "Security in Query : " & sSQLstring)
                        sSQLstring = CCMService.Common.CommonCryptoEngine.EncryptSql(sSQLstring, "") ' Call here encrption function
                    End If

                    .Properties.DataSource = DBOperation.DBRequest.GetDBView(sSQLstring, gCommonDBServer, gCommonDBName, gCommonDBConnection(0), errorText, gCommonDBaseType).DefaultView

                    Dim visibleCol As Integer = .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("ELIGIBLE_ANNEXURE", 10, "Eligible Annexure"))

                    ' Display and value use the same column, so the editor's value is the annexure
                    ' text the user sees.
                    .Properties.DisplayMember = "ELIGIBLE_ANNEXURE"
                    .Properties.ValueMember = "ELIGIBLE_ANNEXURE"
                    .Properties.ShowPopupShadow = False
                    .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete

                End If
            End With
        Catch ex As Exception
            LogError(ex, Nothing)
        End Try
    End Sub
    Private Sub ctxtldbankupiid_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles ctxtldbankupiid.Validating
        Try

            If goClientDet.KRAEntity = "" Then : Return : End If

            If leldbankname.Text <> "" Then
                If ctxtldbankupiid.Text <> "" Then
                    ' The UPI id goes only into row 0 of the bank grid, and only when both a bank
                    ' name and a UPI id are present.
                    Me.grVwldbankdetails.SetRowCellValue(0, "bldbankupiid", ctxtldbankupiid.Text)
                End If
            End If
        Catch ex As Exception
            LogError(ex, Nothing)
        End Try
    End Sub

    Private Sub ctxtldnomineepan_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles ctxtldnomineepan.Validating, ctxtldguardianpan.Validating, ctxtldshpan.Validating, ctxtldthpan.Validating, ctxtldshguarapan.Validating, ctxtldshnompan.Validating, ctxtldthnompan.Validating, ctxtldthguarpan.Validating, ctxtldguarPan.Validating
        Try
            If goClientDet.KRAEntity = "" Then : Return : End If

            ' Clearing the box also clears the stored raw PAN.
            If sender.Text = "" Then : sender.Properties.Tag = "" : Exit Sub : End If

            ' The length test runs before the "*" test, so an already masked value must still be
            ' 10 characters long to get past it.
            If sender.Text.Trim.ToString.Length <> 10 Then
                Dim lenResult As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show("Invalid PAN Number", Me.Text)
                sender.Focus()
                Return
            End If

            Dim oLDcommonFunctions As New LDcommonFunctions
            ' A failed LD_PANCheck gives its own message; either failure returns focus to the box
            ' and leaves Tag unchanged.
            If sender.Text.IndexOf("*") < 0 Then
                ' Check PAN validations
                Dim temp As Boolean = oLDcommonFunctions.LD_PANCheck(sender.Text.ToUpper)
                If temp = False Then
                    Dim ddresult As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show("Invalid PAN Number", "PAN Validation")
                    sender.Focus()
                    Return
                End If

                sender.Properties.Tag = sender.Text

                sender.Text = MaskData("PAN", sender.Properties.Tag)
            End If

            Select Case gCommonCompanyType
                ' This copies ctxtldguarPan whichever PAN box fired, and once that box has been
                ' masked it copies the masked text.
                Case eCompanyType.MELVILIA, eCompanyType.BELDATIX : goClientDet.loUsrCDSLDetails.ctxtcdslguardianpannumber.Text = ctxtldguarPan.Text ' only For CDSL
            End Select

        Catch ex As Exception
            LogError(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Writes the client interest into every grid row whose product name is "TOB" in any letter
    ''' case; an empty box changes nothing.
    ''' </summary>
    Private Sub ntxtldclientinterest_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ntxtldclientinterest.Validating

        If ntxtldclientinterest.Text.ToString().Trim() <> "" Then
            For Row As Integer = 0 To grvwldproductinformation.RowCount - 1
                If grvwldproductinformation.GetRowCellValue(Row, "fldproductname").ToString().Trim() = "TOB" Then
                    grvwldproductinformation.SetRowCellValue(Row, "fldclientinterest", ntxtldclientinterest.Text)


                End If
            Next

        End If
    End Sub
    ''' <summary>
    ''' Writes the rate into every "TOB" row first, then looks the entered text up as a product
    ''' type.
    ''' </summary>
    Private Sub ntxtinterestrate_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles ntxtinterestrate.Validating
        If ntxtinterestrate.Text.ToString().Trim() <> "" Then
            For Row As Integer = 0 To grvwldproductinformation.RowCount - 1
                If grvwldproductinformation.GetRowCellValue(Row, "fldproductname").ToString().Trim() = "TOB" Then
                    grvwldproductinformation.SetRowCellValue(Row, "fldinterestrate", ntxtinterestrate.Text)


                End If
            Next
            Dim sSQLstring As String = String.Empty
            Dim sREsult As String = String.Empty
            Dim strSQL As String = String.Empty


            ' The entered rate is matched against producttype, with single quotes doubled, and the
            ' query gets the same type-1 suffix and encryption as the lookup load.
            strSQL = strSQL & " select producttype  from master_product_exposure_limit_new t where producttype = '" + ntxtinterestrate.Text.Replace("'", "''") + "' "

            If gCommonDBaseType = 1 Then
                gstrSQL = Rnd()
                strSQL &= " " & gstrSQL : CCMService.Common.Logger.WriteLog(Common.LogCategory.sql, "Security in Query : " & strSQL)
                strSQL = CCMService.Common.CommonCryptoEngine.EncryptSql(strSQL, "") ' Call here encrption function
            End If
            sREsult = oDA.GetRecord(strSQL, gCommonDBaseType)
            ' Because comparison ignores case, a result of "tob" also counts; the box is then
            ' cleared and refocused, but the "TOB" grid rows keep the value already written above.
            If sREsult = "TOB" Then


                Dim ddresult As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show("No Record Found!", "No Record Found")
                Me.ntxtinterestrate.Text = ""
                Me.ntxtinterestrate.Focus()
            End If
        End If

    End Sub
End Class
