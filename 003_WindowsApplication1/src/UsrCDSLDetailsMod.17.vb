' Keeps the second and third holder rows of the grvwcdslholder grid in step with their name boxes,
' and checks and looks up the DP product code typed into ntxtcdslproduct. Every handler returns at
' once while pobjClient.clockkey is empty, and any exception goes to HandleException. The grid is
' made editable only around each SetRowCellValue call and then locked again. Option Compare Text
' makes the = and <> string tests here case-insensitive.
Option Compare Text
Imports CCMService.Common
Imports LdSchil
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views
Imports DevExpress.XtraEditors.Repository
Partial Public Class UsrCDSLDetailsMod
    Inherits DevExpress.XtraEditors.XtraUserControl

#Region "Event Subscriber"
    ''' <summary>
    ''' A non-blank second-holder last name writes primary 2 and a name of first, middle and last
    ''' joined by single spaces into row 1, so "A", "", "B" gives "A  B" with two spaces; a blank
    ''' one clears row 1's primary, name and relation.
    ''' </summary>
    Private Sub ctxtcdslshlastname_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ctxtcdslshlastname.Validating
        Try
            If pobjClient.clockkey = "" Then
                Exit Sub
            End If
            If sender.Text.Trim <> "" Then
                ' Editable is switched off again after the writes, so the user cannot edit the
                ' grid.
                grvwcdslholder.OptionsBehavior.Editable = True
                grvwcdslholder.SetRowCellValue(1, "clmprimary", 2)
                grvwcdslholder.SetRowCellValue(1, "clmholderdp", ctxtcdslshfirstname.Text.Trim & " " & ctxtcdslshmiddlename.Text.Trim & " " & ctxtcdslshlastname.Text.Trim)
                grvwcdslholder.OptionsBehavior.Editable = False
            Else
                grvwcdslholder.OptionsBehavior.Editable = True
                grvwcdslholder.SetRowCellValue(1, "clmprimary", "")
                grvwcdslholder.SetRowCellValue(1, "clmholderdp", "")
                grvwcdslholder.SetRowCellValue(1, "clmrelation", "")
                grvwcdslholder.OptionsBehavior.Editable = False
            End If
        Catch ex As Exception
            HandleException(ex, Nothing)
        End Try
    End Sub
    ''' <summary>
    ''' Same handling as the second holder, but for the third-holder boxes, grid row 2 and primary
    ''' value 3.
    ''' </summary>
    Private Sub ctxtcdslthlastname_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ctxtcdslthlastname.Validating
        Try
            If pobjClient.clockkey = "" Then
                Exit Sub
            End If
            If sender.Text.Trim <> "" Then
                grvwcdslholder.OptionsBehavior.Editable = True
                grvwcdslholder.SetRowCellValue(2, "clmprimary", 3)
                grvwcdslholder.SetRowCellValue(2, "clmholderdp", ctxtcdslthfirstname.Text.Trim & " " & ctxtcdslthmiddlename.Text.Trim & " " & ctxtcdslthlastname.Text.Trim)
                grvwcdslholder.OptionsBehavior.Editable = False
            Else
                grvwcdslholder.OptionsBehavior.Editable = True
                grvwcdslholder.SetRowCellValue(2, "clmprimary", "")
                grvwcdslholder.SetRowCellValue(2, "clmholderdp", "")
                grvwcdslholder.SetRowCellValue(2, "clmrelation", "")
                grvwcdslholder.OptionsBehavior.Editable = False
            End If
        Catch ex As Exception
            HandleException(ex, Nothing)
        End Try
    End Sub
    Private Sub ntxtcdslproduct_EditValueChanging(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ChangingEventArgs) Handles ntxtcdslproduct.EditValueChanging
        Try
        If pobjClient.clockkey = "" Then
            Exit Sub
        End If
        Dim strID As String = ""
        ' The check runs only when inserting and the product box is not blank; in every other case
        ' strID stays empty, no lookup is done and the change is accepted.
        If gactioncode = actioncodeinsert And ntxtcdslproduct.Text.Trim <> "" Then
            strID = "DPProductId=" & pobjClient.ccomclno
            ' In DataMigration mode a fresh Rnd() value is stored in the shared gDatamigrationID
            ' and added to the condition, which is logged before and after EncryptSql.
            If gcEditFlag = "DataMigration" Then
                gDatamigrationID = Rnd()
                strID = strID & " and DataMigrationID=" & gDatamigrationID
                Logger.WriteLog(LogCategory.Information, "Validation of DP Code id : " & strID)
                strID = CommonCryptoEngine.EncryptSql(strID, "True")
                Logger.WriteLog(LogCategory.Information, "Validation of DP Code id (Encrypted) : " & strID)
            End If
            Dim objval As New clsValidate
            Dim strRetVal As String
            ' GetRecord returns a status string; a match with DPProductWithClient or
            ' DpProdResultPresentWIththeDPAccount leads to the DpProductNotExists message.
            strRetVal = objval.GetRecord(strID, CInt(gcEditFlag))
            If strRetVal = DPProductWithClient Or strRetVal = DpProdResultPresentWIththeDPAccount Then
                If (ntxtcdslproduct.Text <> "DataMigration" Or ntxtcdslproduct.Text <> DPProductWithClient) And _
                    (ntxtcdslproduct.Text <> DpProdNotFound Or ntxtcdslproduct.Text <> DpProdResultPresentWIththeDPAccount) Then
                    Dim eErrorDialog As New DialogResult
                    eErrorDialog = Global.DevExpress.XtraEditors.XtraMessageBox.Show(DpProductNotExists, Me.Text)
                    Dim bresult As New Boolean
                    ' Focus goes back to the product box and e.Cancel is set, so the new
                    ' value is not accepted.
                    bresult = ntxtcdslproduct.Focus()
                    e.Cancel = True
                End If
            End If
        End If
        Catch ex As Exception
            HandleException(ex, Nothing)
        End Try
    End Sub

    Private Sub ntxtcdslproduct_KeyDown(sender As Object, e As KeyEventArgs) Handles ntxtcdslproduct.KeyDown
        Try
            If pobjClient.clockkey = "" Then
                Exit Sub
            End If
            If e.KeyCode = System.Windows.Forms.Keys.F2 Then
                ' F2 sets the shared gstrSQL and the upper-cased typed text in gstrCondition
                ' before showing the search form modally, then clears gstrSQL; the Using block
                ' disposes the form.
                Using gobjCommonSearch As New frmCommonSearch
                gstrSQL = "Select dp_name,DPProductId,AccountMasterId  [SELECT * FROM T_ACC_MASTER] "
                gstrCondition = UCase(ntxtcdslproduct.Text)
                Dim result As DialogResult = gobjCommonSearch.ShowDialog(Me)
                gstrSQL = ""
                ' An empty return string means nothing was chosen, and both controls keep their
                ' values.
                If gobjCommonSearch.pcSearchRetString <> "" Then
                    ' Field 0 goes to the label, padded to 15 characters when shorter, so "ABC"
                    ' gains 12 trailing spaces; field 1 becomes the product code.
                    Dim strRetVal() As String = Split(gobjCommonSearch.pcSearchRetString, FIELD_DELIMETER, -1, CompareMethod.Text)
                    If CType(strRetVal(0).ToString.Length, Integer) > 15 Then
                        lblcdslprodname.Text = strRetVal(0).ToString
                    Else
                        lblcdslprodname.Text = strRetVal(0).ToString.PadRight(15)
                    End If
                    ntxtcdslproduct.Text = strRetVal(1).ToString
                End If
                End Using
            End If
        Catch ex As Exception
            HandleException(ex, Nothing)
        End Try
    End Sub
#End Region

End Class
