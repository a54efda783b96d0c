' Checks a code once the user leaves the code box, running a chain of lookups against the customer
' tables and telling the user what the code already maps to. The mode in g_objLDAct decides which
' checks run: Add can reject a duplicate code outright, and Add, or Edit when duplicates are
' allowed, reports the name tied to the code and firm name. Each query is built as text; when
' g_L2gsaveinterbank is 1 it gets a random objserial clause, is logged in plain form and is
' encrypted before clsLDMaint.InquireRec or clsLDRecord.GetRecord runs it. Several checks refocus
' the code box and stop, so the final terminal ID copy runs only when none of them stopped the
' handler. Option Compare Text makes the string comparisons on mode and settings case-insensitive.
Option Compare Text
Imports CCMService.Common
Imports DevExpress.XtraEditors
Partial Public Class UsrLDDetails
  Inherits DevExpress.XtraEditors.XtraUserControl
  Private Sub ctxtldowncode_Validated(sender As Object, e As EventArgs) Handles ctxtldowncode.Validated

    Try
      Dim strTmp As String
      Dim strResult As String
      Dim iTermNum As Integer
      Dim clsRev As clsValidate

      ' An empty mode means no add or edit is in progress, so nothing is checked and the terminal
      ' ID box is left untouched.
      If g_objLDAct.Mode = "" Then
        Exit Sub
      End If
      clsRev = New clsValidate
      Dim smsg As String = String.Empty
      Dim sMessage As String = String.Empty
      ' recs is reused, and each InquireRec call replaces it with the latest result.
      Dim recs As New DataTable
      'Check Duplication
      'query master table if allow duplication
      If g_objLDAct.Mode = "Add" Then
        ' The duplicate pre-check runs only when form setting 16 equals constAllowDup; with any
        ' other setting, Add mode skips it.
        If g_objformsetObject(16) = constAllowDup Then
          strTmp = ""
          strTmp = "Select Cldowncode as Code,Cldowndesc as description "
          strTmp = strTmp & " From CCM.MNPCUSTOMERLIST "
          ' Single quotes in the code are doubled so the value stays inside the SQL literal, e.g.
          ' O'NEIL becomes O''NEIL.
          strTmp = strTmp & " Where Cldowncode = '" & ctxtldowncode.Text.Trim.Replace("'", "''") & "'"
          ' Rnd() gives a value in [0, 1) that becomes the shared g_strObjSerial, overwritten by
          ' every later query; the query is logged before encryption, so only the encrypted text
          ' reaches the data layer.
          If g_L2gsaveinterbank = 1 Then
            g_strObjSerial = Rnd()
            strTmp = strTmp & " and objserial='" & g_strObjSerial
            Logger.WriteLog(LogCategory.ActivityLog, "SQL: " & strTmp)
            strTmp = CommonCryptoEngine.EncryptSql(strTmp, "<SQL_ENCRYPTION_KEY>")
          End If
          'chk table if alloed dup in master allow dup in ccm
          recs = clsLDMaint.InquireRec(strTmp, g_strServer, g_strDatabase, g_arrConnection(0), smsg, g_L2gsaveinterbank)
          ' A Nothing result counts as no match; any returned row rejects the code, refocuses the
          ' box and skips every later check.
          If Not recs Is Nothing Then
            If recs.Rows.Count <> 0 Then
              XtraMessageBox.Show("Entity Code already exists.", "LDC - " & Me.Text)
              ctxtldowncode.Focus()
              Exit Sub
            End If
          End If

          ' This second existence check uses the cm-prefixed code column of the same table, so a
          ' match in either column is enough to reject.
          strTmp = ""
          strTmp = strTmp & "Select cmcldowncode as Code,cmcldowndesc as description "
          strTmp = strTmp & " From CCM.mnpcustomerlist"
          strTmp = strTmp & " Where cmcldowncode = '" & ctxtldowncode.Text.Trim.Replace("'", "''") & "'"
          If g_L2gsaveinterbank = 1 Then
            g_strObjSerial = Rnd()
            strTmp = strTmp & " and objserial='" & g_strObjSerial
            Logger.WriteLog(LogCategory.ActivityLog, "SQL: " & strTmp)
            strTmp = CommonCryptoEngine.EncryptSql(strTmp, "<SQL_ENCRYPTION_KEY>")
          End If
          'chk table if alloed dup in master allow dup in customer
          recs = clsLDMaint.InquireRec(strTmp, g_strServer, g_strDatabase, g_arrConnection(0), smsg, g_L2gsaveinterbank)
          If Not recs Is Nothing Then
            If recs.Rows.Count <> 0 Then
              XtraMessageBox.Show("Entity Code already exists.", "LDC - " & Me.Text)
              ctxtldowncode.Focus()
              Exit Sub
            End If
          End If
        End If
      End If
      ' VB gives And higher precedence than Or, so this block runs for every Add, and for Edit
      ' only when g_strDupMode equals constAllowDup.
      If g_objLDAct.Mode = "Add" Or g_objLDAct.Mode = "Edit" And g_strDupMode = constAllowDup Then
        strTmp = "SELECT Cldowncode as Code,Cldowndesc as description"
        strTmp = strTmp & " From CCM.MNPCUSTOMERLIST"
        strTmp = strTmp & " Where Cldowncode = '" & ctxtldowncode.Text.Trim().Replace("'", "''") & "'"
        ' ToString on a Nothing EditValue throws, which lands in the Catch and ends the check
        ' without a message.
        strTmp = strTmp & " and cldownname='" & leldfirmname.EditValue.ToString().Trim().Replace("'", "''") & "'"
        If g_L2gsaveinterbank = 1 Then
          g_strObjSerial = Rnd()
          strTmp = strTmp & " and objserial='" & g_strObjSerial
          Logger.WriteLog(LogCategory.ActivityLog, "SQL: " & strTmp)
          strTmp = CommonCryptoEngine.EncryptSql(strTmp, "<SQL_ENCRYPTION_KEY>")
        End If
        strResult = clsLDRecord.GetRecord(strTmp, CInt(g_L2gsaveinterbank))
        ' A non-blank result means the code and firm-name pair exists; the firm name is shown,
        ' then the cm-prefixed columns are checked for the same pair.
        If strResult.Trim <> "" Then
          Dim resp As DialogResult = XtraMessageBox.Show("Corresponding Name " & leldfirmname.EditValue.ToString().Trim, "LDC")
          strTmp = "Select cmcldowncode as Code,cmcldownname as description " & vbCrLf
          strTmp = strTmp & "From ccm.mnpcustomerlist "
          strTmp = strTmp & vbCrLf
          strTmp = strTmp & "Where cmcldowncode = '" & ctxtldowncode.Text.ToString().Trim().Replace("'", "''") & "'"
          strTmp = strTmp & " and cmcldownname='" & leldfirmname.EditValue.ToString().Trim().Replace("'", "''") & "'"
          If g_L2gsaveinterbank = 1 Then
            g_strObjSerial = Rnd()

            strTmp = strTmp & " and objserial='" & g_strObjSerial
            Logger.WriteLog(LogCategory.ActivityLog, "SQL: " & strTmp)
            strTmp = CommonCryptoEngine.EncryptSql(strTmp, "<SQL_ENCRYPTION_KEY>")
          End If

          strResult = clsLDRecord.GetRecord(strTmp, CInt(g_L2gsaveinterbank))
          ' If the cm-prefixed lookup finds nothing, focus returns to the code box and the
          ' terminal ID copy is skipped.
          If strResult.Trim = "" Then
            ctxtldowncode.Focus()
            Exit Sub
          End If
        End If
        ' This repeats the first code-and-name lookup with a fresh serial and shows GetRecord's
        ' text, even when the block above already showed a message.
        strTmp = "SELECT Cldowncode as Code,Cldowndesc as description"
        strTmp = strTmp & " From CCM.MNPCUSTOMERLIST"
        strTmp = strTmp & " Where Cldowncode = '" & ctxtldowncode.Text.Trim().Replace("'", "''") & "'"
        strTmp = strTmp & " and cldownname='" & leldfirmname.EditValue.ToString().Trim().Replace("'", "''") & "'"
        If g_L2gsaveinterbank = 1 Then
          g_strObjSerial = Rnd()
          strTmp = strTmp & " and objserial='" & g_strObjSerial
          Logger.WriteLog(LogCategory.ActivityLog, "SQL: " & strTmp)
          strTmp = CommonCryptoEngine.EncryptSql(strTmp, "<SQL_ENCRYPTION_KEY>")
        End If
        strResult = clsLDRecord.GetRecord(strTmp, CInt(g_L2gsaveinterbank))
        If strResult.Trim <> "" Then
          Dim resp As DialogResult = XtraMessageBox.Show("Corresponding Name " & strResult, "LDC")
        End If
      End If

      'Check terminal
      If g_objLDAct.Mode = "Add" Then
        ' Add mode resolves the customer id for the code and description; Convert.ToString turns a
        ' Nothing EditValue into an empty string, so this does not throw.
        strTmp = ""
        strTmp = strTmp & "Select distinct cmacustomerid "
        strTmp = strTmp & " From CCM.mnpcustomerlist"
        strTmp = strTmp & " Where cmcldowncode = '" & ctxtldowncode.Text.Trim.Replace("'", "''") & "'"
        strTmp = strTmp & " and cmcldowndesc='" & Convert.ToString(Me.leldfirmname.EditValue).Replace("'", "''") & "'"
        If g_L2gsaveinterbank = 1 Then
          g_strObjSerial = Rnd()
          strTmp = strTmp & " and objserial='" & g_strObjSerial
          Logger.WriteLog(LogCategory.ActivityLog, "SQL: " & strTmp)
          strTmp = CommonCryptoEngine.EncryptSql(strTmp, "<SQL_ENCRYPTION_KEY>")
        End If
        strResult = clsLDRecord.GetRecord(strTmp, CInt(g_L2gsaveinterbank))
        If strResult.Trim <> "" Then
          ' CInt throws on non-numeric text, which the Catch logs. For example, "42" gives 42, and
          ' the next query reads customer 42.
          iTermNum = CInt(strResult)
          strTmp = ""
          strTmp = strTmp & "Select * "
          strTmp = strTmp & " From CCM.Customerlist "
          strTmp = strTmp & " Where customerid = " & CStr(iTermNum)
          ' Passing 0 as the flag means this lookup gets no serial clause or encryption, unlike
          ' the Edit branch's Customerlist query.
          strResult = clsLDRecord.GetRecord(strTmp, 0)
          If strResult.Trim <> "" Then
            Dim resp As DialogResult = XtraMessageBox.Show("Corresponding Name " + strResult, "LDC")
            strTmp = "Select cmcldowncode as Code,cmcldownname as description " & vbCrLf
            strTmp = strTmp & "From ccm.mnpcustomerlist "
            strTmp = strTmp & vbCrLf
            strTmp = strTmp & "Where cmcldowncode = '" & ctxtldowncode.Text.ToString().Trim.Replace("'", "''") & "'"
            strTmp = strTmp & " and cmcldownname ='" & Me.leldfirmname.EditValue.ToString().Trim.Replace("'", "''") & "'"
            If g_L2gsaveinterbank = 1 Then
              g_strObjSerial = Rnd()
              strTmp = strTmp & " and objserial='" & g_strObjSerial

              Logger.WriteLog(LogCategory.ActivityLog, "SQL: " & strTmp)
              strTmp = CommonCryptoEngine.EncryptSql(strTmp, "<SQL_ENCRYPTION_KEY>")
            End If
            strResult = clsLDRecord.GetRecord(strTmp, CInt(g_L2gsaveinterbank))
            If strResult.Trim = "" Then
              ctxtldowncode.Focus()
              Exit Sub
            End If
          End If
        End If
        ' With setting constCommon, every account joined to the code and description is reported.
        If g_objformsetObject(16) = constCommon Then
          strTmp = ""
          strTmp = strTmp & " Select cldes, cldowncode,cmaacctno,m.cmacustomerID,ccussstatus "
          strTmp = strTmp & " From ccm.mnpcustomerlist m "
          strTmp = strTmp & " Inner join mnpcustomeraccount a on a.cmaCustomerID = m.cmacustomerid "
          strTmp = strTmp & " Where cmcldowncode = '" & ctxtldowncode.Text.Trim.Replace("'", "''") & "'"
          strTmp = strTmp & " and cmcldowndesc='" & Convert.ToString(Me.leldfirmname.EditValue).Replace("'", "''") & "'"
          If g_L2gsaveinterbank = 1 Then
            g_strObjSerial = Rnd()
            strTmp = strTmp & " and objserial='" & g_strObjSerial
            Logger.WriteLog(LogCategory.ActivityLog, "SQL: " & strTmp)
            strTmp = CommonCryptoEngine.EncryptSql(strTmp, "<SQL_ENCRYPTION_KEY>")
          End If
          recs = clsLDMaint.InquireRec(strTmp, g_strServer, g_strDatabase, g_arrConnection(0), smsg, g_L2gsaveinterbank)
          If Not recs Is Nothing Then
            If recs.Rows.Count > 0 Then
              ' Account numbers are joined with "; " after each, so 111 and 222 give "111; 222; ".
              ' The description comes from the first row only.
              For i = 0 To recs.Rows.Count - 1
                sMessage = sMessage & recs.Rows(i)("cmaacctno").ToString & "; "
              Next
              Dim resp As DialogResult = XtraMessageBox.Show("Corresponding Name " & recs.Rows(0)("cldes").ToString() & " with account/s # " & sMessage, "LDC")
            End If
          End If
        End If
      ElseIf g_objLDAct.Mode = "Edit" Then
        ' Edit mode narrows the lookup to the record's own mnpcommonclientnumber. It then follows
        ' the same id-to-name chain as Add, without the account listing.
        strTmp = ""
        strTmp = strTmp & "Select distinct cmacustomerid "
        strTmp = strTmp & " From CCM.mnpcustomerlist"
        strTmp = strTmp & " Where cmcldowncode = '" & ctxtldowncode.Text.Trim.Replace("'", "''") & "'"
        strTmp = strTmp & " and mnpcommonclientnumber=" & CStr(g_objLDAct.mnpcommonclientnumber) & " "
        strTmp = strTmp & " and cmcldowndesc='" & Convert.ToString(Me.leldfirmname.EditValue).Replace("'", "''") & "'"
        If g_L2gsaveinterbank = 1 Then
          g_strObjSerial = Rnd()
          strTmp = strTmp & " and objserial='" & g_strObjSerial
          Logger.WriteLog(LogCategory.ActivityLog, "SQL: " & strTmp)
          strTmp = CommonCryptoEngine.EncryptSql(strTmp, "<SQL_ENCRYPTION_KEY>")
        End If
        strResult = clsLDRecord.GetRecord(strTmp, CInt(g_L2gsaveinterbank))
        If strResult.Trim <> "" Then
          iTermNum = CInt(strResult)
          strTmp = ""
          strTmp = strTmp & "Select * from CCM.Customerlist where customerid=" & CStr(iTermNum) & " "
          ' In Edit mode this Customerlist query honours the interbank flag, so it gets the serial
          ' clause and encryption when the flag is 1.
          If g_L2gsaveinterbank = 1 Then
            g_strObjSerial = Rnd()
            strTmp = strTmp & " and objserial='" & g_strObjSerial
            Logger.WriteLog(LogCategory.ActivityLog, "SQL: " & strTmp)
            strTmp = CommonCryptoEngine.EncryptSql(strTmp, "<SQL_ENCRYPTION_KEY>")
          End If
          strResult = clsLDRecord.GetRecord(strTmp, CInt(g_L2gsaveinterbank))
          If strResult.Trim <> "" Then
            XtraMessageBox.Show("Corresponding Name " & strResult, "LDC")
            strTmp = "Select cmcldowncode as Code,cmcldownname as description "
            strTmp = strTmp & "From ccm.mnpcustomerlist "
            strTmp = strTmp & vbCrLf
            strTmp = strTmp & "Where cmcldowncode = '" & ctxtldowncode.Text.ToString().Trim.Replace("'", "''") & "'"
            strTmp = strTmp & " and cmcldownname='" & Me.leldfirmname.EditValue.ToString().Trim.Replace("'", "''") & "'"
            If g_L2gsaveinterbank = 1 Then
              g_strObjSerial = Rnd()
              strTmp = strTmp & " and objserial='" & g_strObjSerial
              Logger.WriteLog(LogCategory.ActivityLog, "SQL: " & strTmp)
              strTmp = CommonCryptoEngine.EncryptSql(strTmp, "<SQL_ENCRYPTION_KEY>")
            End If
            strResult = clsLDRecord.GetRecord(strTmp, CInt(g_L2gsaveinterbank))
            ' Same rule as in Add mode: if no cm-prefixed pair is found, refocus and stop before
            ' the terminal ID copy.
            If strResult.Trim = "" Then
              ctxtldowncode.Focus()
              Exit Sub
            End If
          End If
        End If
      End If
      If g_iTerminalIDPos.ToString() <> "" Then
        ' A terminal ID is cut only when the trimmed code is longer than g_iTerminalIDPos. Code
        ' ABC123 with position 3 yields 123, while position 6 leaves the box unchanged.
        If g_iTerminalIDPos < ctxtldowncode.Text.Trim().Length Then
          ' For settings other than constClient and constCommon, the terminal ID is always cut;
          ' for those two it is cut only in Add mode.
          If (g_objformsetObject(16) <> constClient And g_objformsetObject(16) <> constCommon) Or ((g_objformsetObject(16) = constClient Or g_objformsetObject(16) = constCommon) And g_objLDAct.Mode = "Add") Then
            ctxtldterminalID.Text = ctxtldowncode.Text.Trim().Substring(g_iTerminalIDPos)
          End If
        End If
      End If

    Catch ex As Exception
      ' Any failure, including a database error or bad conversion, is only logged: no message is
      ' shown and the typed code stays in the box.
      WriteExceptionLog(ex, Nothing)
    End Try
  End Sub
End Class
