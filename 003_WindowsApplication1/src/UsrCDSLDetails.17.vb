' Option Compare Text makes every string comparison in this file case-insensitive. The event
' handlers on the CDSL details control do nothing while gobjCommon.gstrclientno is empty. Leaving
' the second or third holder's last-name box copies that holder's full name into the holder grid.
' Changing the product box runs a product lookup for the current client and may warn about the
' entered code. Pressing F2 in the product box opens a search dialog and fills the product name
' and code from its result.
Option Compare Text

Imports DevExpress.XtraEditors
Imports CCMService.Common

Partial Public Class UsrCDSLDetails
    Inherits DevExpress.XtraEditors.XtraUserControl

    Private Sub ctxtcdslshlastname_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ctxtcdslshlastname.Validating
        Try
            ' An empty client number means there is nothing to update, so the handler returns at
            ' once.
            If gobjCommon.gstrclientno = "" Then
                Exit Sub
            End If
            If (sender.Text.Trim <> "") Then
                ' The grid is made editable only around these writes and locked again afterwards,
                ' so users cannot type into holder rows directly.
                grvwcdslholder.OptionsBehavior.Editable = True
                grvwcdslholder.SetRowCellValue(1, "HNAME", "SH")
                ' The name is first, middle and last joined by single spaces, so an empty middle
                ' name gives "A  B" with two spaces.
                grvwcdslholder.SetRowCellValue(1, "FIRSTNAME", ctxtcdslshfirstname.Text.Trim + " " + ctxtcdslshmiddlename.Text.Trim + " " + ctxtcdslshlastname.Text.Trim)
                grvwcdslholder.OptionsBehavior.Editable = False
            End If
        Catch ex As Exception
            WriteToErrorLog(ex, Nothing)
        End Try
    End Sub
    Private Sub ctxtcdslthlastname_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ctxtcdslthlastname.Validating
        Try
            If gobjCommon.gstrclientno = "" Then
                Exit Sub
            End If
            If (sender.Text.Trim <> "") Then
                grvwcdslholder.OptionsBehavior.Editable = True
                ' Row 2 holds the third holder, tagged "TH", just as row 1 holds the "SH" holder
                ' above.
                grvwcdslholder.SetRowCellValue(2, "HNAME", "TH")
                grvwcdslholder.SetRowCellValue(2, "FIRSTNAME", ctxtcdslthfirstname.Text.Trim + " " + ctxtcdslthmiddlename.Text.Trim + " " + ctxtcdslthlastname.Text.Trim)
                grvwcdslholder.OptionsBehavior.Editable = False
            End If
        Catch ex As Exception
            WriteToErrorLog(ex, Nothing)
        End Try
    End Sub
    Private Sub ntxtcdslproduct_EditValueChanging(sender As Object, e As DevExpress.XtraEditors.Controls.ChangingEventArgs) Handles ntxtcdslproduct.EditValueChanging
        If gobjCommon.gstrclientno = "" Then
            Exit Sub
        End If
        Dim istrsqlstring As String = String.Empty
        ' The lookup runs only for client type "CCM" and a non-blank product box.
        If (gstrclienttype = "CCM" And Not (ntxtcdslproduct.Text.Trim() = "")) Then
            istrsqlstring = "SELECT PRODUCTCODE,PRODUCTNAME "
            istrsqlstring = istrsqlstring + "FROM PRODUCTMAST "
            istrsqlstring = istrsqlstring + "WHERE CLIENTNUMBER=" + CStr(gobjCommon.mnpcommonclientnumber)
            ' When the connection flag is 1, a Rnd value is appended after "--" so the SQL ignores
            ' it while the text still differs per call. The query is logged in plain form before
            ' it is encrypted.
            If CDbl(gint_chkconnected) = 1 Then
                gstrrandomkey = CStr(Rnd())
                istrsqlstring = istrsqlstring + " --" + gstrrandomkey
                Logger.WriteLog(LogCategory.Sql, "SQL: " + istrsqlstring)
                istrsqlstring = CommonCryptoEngine.EncryptSql(istrsqlstring, "<SQL_ENCRYPTION_KEY>")
            End If
            Dim GOobjValidate As New clsValidate
            Dim GOstrValidate As String
            GOstrValidate = GOobjValidate.GetRecord(istrsqlstring, CInt(gint_chkconnected))
            ' A result of "1" or "SUCCESS" leads to a warning unless the box holds one of the four
            ' accepted values, matched without regard to case, and focus then returns to the box.
            If GOstrValidate = "1" Or GOstrValidate = "SUCCESS" Then
                If (ntxtcdslproduct.Text <> "CDSL" And ntxtcdslproduct.Text <> "1") And (ntxtcdslproduct.Text <> "TH" And ntxtcdslproduct.Text <> "SUCCESS") Then
                    Dim myresult As DialogResult = XtraMessageBox.Show("Enter the Valid Product Code!  Is it CDSL or NSDL or UCC !", Me.Text)
                    Dim blnfocused As Boolean = ntxtcdslproduct.Focus()
                End If
            End If
        End If
    End Sub
    Private Sub ntxtcdslproduct_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ntxtcdslproduct.KeyDown
        Try
            ' Because the dialog sits inside Using, it is disposed even when the client check
            ' below exits early.
            Using pfrmsearch As frmCommonSearch = New frmCommonSearch()
            If gobjCommon.gstrclientno = "" Then
                Exit Sub
            End If
            If (e.KeyCode = Keys.F2) Then
                ' gProdA is set only while the dialog is open and is cleared as soon as it closes.
                gProdA = "SCHEMEMASTER"
                gProdN = UCase(Me.ntxtcdslproduct.Text)

                Dim result As DialogResult = pfrmsearch.ShowDialog(Me)

                gProdA = ""
                If (Not pfrmsearch.pcSearchRetString = "") Then
                    ' The result is split on "%": the name comes first and the code second. A name
                    ' shorter than 15 characters is padded to 15, so "ABC" gains 12 spaces. A
                    ' result with no "%" fails at index 1 and is logged.
                    Dim stringHandlingstring = Split(pfrmsearch.pcSearchRetString, "%", , CompareMethod.Text)
                    If (stringHandlingstring(0).ToString.Length > 15) Then
                        lblcdslprodname.Text = stringHandlingstring(0).ToString
                    Else
                        lblcdslprodname.Text = stringHandlingstring(0).ToString.PadRight(15)
                    End If
                    ntxtcdslproduct.Text = stringHandlingstring(1).ToString
                End If
            End If
            End Using
        Catch ex As Exception
            WriteToErrorLog(ex, Nothing)
        End Try
    End Sub
End Class
