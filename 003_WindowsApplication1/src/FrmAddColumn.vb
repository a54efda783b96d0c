' Edits one column definition of a report layout in a DevExpress dialog, keyed by the report id
' set through pnReportId before the form loads. On load it fills the type and summary combos with
' fixed choices, then queries FWREPORTLAYOUT for layout names and FWREPORTPROGCOLUMN for data
' fields, filtered by the upper-cased gScrCode and the report id. Leaving the column combo looks
' up any existing row for that data field, copies its values into the editors and keeps its
' SEQNO_DTL in vSeqNoDtl. Save and delete both pass an ArrayList of table, action and field
' fragments to ExecQueryCUDOperation and read a reply whose first two characters are the "OK"
' status. Option Compare Text makes string tests such as cBoSummary.Text = "None" ignore case.
Option Compare Text
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports System.Reflection
Imports System.Text.RegularExpressions


Public Class FrmAddColumn

    ''' <summary>
    ''' Set to True only after a successful save, so the caller can tell a save from a plain exit
    ''' once the form is hidden.
    ''' </summary>
    Public AddColumnSave As Boolean = False
    ''' <summary>
    ''' Filled by the column lookup on LostFocus and sent as the SEQNO_DTL fragment on save and
    ''' delete.
    ''' </summary>
    Private vSeqNoDtl As String = ""

    Private Sub hleExit_OpenLink(sender As Object, e As OpenLinkEventArgs) Handles hleExit.OpenLink
        Me.Close()
    End Sub

    Private vFwReportId As Integer
    ''' <summary>
    ''' Exposed as String but stored as Integer, so VB converts on each get and set, and a
    ''' non-numeric string throws on set.
    ''' </summary>
    Public Property pnReportId As String
        Get
            Return vFwReportId
        End Get
        Set(value As String)
            ' Assigning the current id again returns early and leaves the field untouched.
            If vFwReportId = value Then Exit Property
            vFwReportId = value
        End Set
    End Property


    ''' <summary>
    ''' Ctrl+S and Ctrl+Q call ShowBrowser on the save and exit links, which raises their OpenLink
    ''' handlers, so the shortcuts run the same code as clicking the links.
    ''' </summary>
    Private Sub FrmAddColumn_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown

        Dim ex As Exception
        Dim StrLineNo As Integer
        Try
            If (e.Control And e.KeyCode = Keys.S) Then
                hleSave.ShowBrowser()
            End If

            If (e.Control And e.KeyCode = Keys.Q) Then
                hleExit.ShowBrowser()
            End If


        Catch ex
            ' The line number is read from the text after the " :line " marker in the stack trace;
            ' when the marker is absent StrLineNo stays 0 and the message shows 0.
            If Regex.IsMatch(ex.StackTrace, " :line ") Then
                If Val(Regex.Match(ex.StackTrace, " :line ").Index) > 0 Then StrLineNo = ex.StackTrace.Substring(Regex.Match(ex.StackTrace, " :line ").Index + 6)
            End If
            XtraMessageBox.Show(Me, "Error: " & ex.Message & vbCrLf & "Method Name: " & MethodBase.GetCurrentMethod().Name & vbCrLf & "Line No : " & StrLineNo, "Report Column")
        End Try

    End Sub
    Dim vEventCatch As New clsShortCutMenu
    ''' <summary>
    ''' Every query here must finish in order before the form is usable, and any status other than
    ''' "OK" shows the message and stops loading, leaving the later combos empty.
    ''' </summary>
    Private Sub FrmAthe500Company_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim lSqlStr As String = ""
        Dim lLangValue As String = ""
        Dim vDataTable As New DataTable
        Dim ex As Exception
        Dim StrLineNo As Integer
        Try
            lSqlStr = ""
            lSqlStr += " SELECT FWREPORTCOLUMN_ID,REPORTDTL,CAPTION,COLUMN_TYPE,COLUMN_SUMMARY,WIDTH,LAYOUT_ID,DATAFIELD FROM FWREPORTCOLUMN "
            ' vFwReportId must already hold the id set through pnReportId, because it is
            ' concatenated straight into the WHERE clause.
            lSqlStr += " WHERE FWREPORTCOLUMN_ID=" & vFwReportId

            vDataTable = ExecQueryANFillDatatable(lSqlStr, gScrCode, gUserCode, gServerValue(0), lLangValue, Nothing)
            ' ExecQueryANFillDatatable returns its status through lLangValue: the first two
            ' characters are the code and the rest is the message shown to the user.
            If lLangValue.Substring(0, 2) <> "OK" Then
                Dim DialogValue As DialogResult = XtraMessageBox.Show(lLangValue.Substring(2), ClientlevelMsg & " : " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If

            ' "None" and "Sum" are the only summary choices; on save they become COLUMN_SUMMARY ''
            ' and 'SUM'.
            With cBoSummary
                .Properties.Items.Add("None")
                .Properties.Items.Add("Sum")
                .Text = "None"
            End With

            With cBocolumnType
                .Properties.Items.Add("TextEdit")
                .Properties.Items.Add("Memo")
                .Properties.Items.Add("Percent")
                .Properties.Items.Add("Currency")
                .Text = "TextEdit"
                ' A default width of 10 passes the save check, which rejects widths of zero or
                ' less.
                nTxtWidth.Text = 10
            End With

            lSqlStr = ""
            lSqlStr += " SELECT FWREPORTLAYOUT_ID,REPORTDETAIL,REPORTLAYOUT,SCRCODE,REPORTNAME FROM FWREPORTLAYOUT "
            ' The screen code is trimmed and upper-cased here, matching the upper-cased SCRCODE
            ' used on save and lookup.
            lSqlStr += " WHERE SCRCODE='" & gScrCode.Trim().ToUpper() & "'"
            lSqlStr += " AND FWREPORTLAYOUT_ID=" & vFwReportId

            vDataTable = ExecQueryANFillDatatable(lSqlStr, gScrCode, gUserCode, gServerValue(0), lLangValue, Nothing)
            vDataTable = ExecQueryANFillDatatable(lSqlStr, gScrCode, gUserCode, gServerValue(0), lLangValue, Nothing)
            If lLangValue.Substring(0, 2) <> "OK" Then
                XtraMessageBox.Show(lLangValue.Substring(2), ClientlevelMsg & " : " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If

            ' Every returned layout name is listed, and the first row becomes the default
            ' selection when any rows come back.
            For lCnt = 0 To vDataTable.Rows.Count - 1
                cBoLayoutName.Properties.Items.Add(vDataTable.Rows(lCnt)("REPORTNAME").ToString())
            Next
            If vDataTable.Rows.Count > 0 Then cBoLayoutName.Text = vDataTable.Rows(0)("REPORTNAME")


            lSqlStr = ""
            ' These DATA_FIELD values are the choices for the column combo, whose LostFocus lookup
            ' matches them against FWREPORTLAYOUT.DATAFIELD.
            lSqlStr += " SELECT DATA_FIELD,COLUMN_DESCRIPTION,MODULE_NAME,PROGRAM_NAME FROM FWREPORTPROGCOLUMN "
            lSqlStr += " WHERE PROGRAM_NAME='" & gScrCode.Trim().ToUpper() & "'"
            lSqlStr += " AND FWREPORTLAYOUT_ID=" & vFwReportId

            vDataTable = ExecQueryANFillDatatable(lSqlStr, gScrCode, gUserCode, gServerValue(0), lLangValue, Nothing)
            If lLangValue.Substring(0, 2) <> "OK" Then
                Dim DialogValue As DialogResult = XtraMessageBox.Show(lLangValue.Substring(2), ClientlevelMsg & " : " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If

            For lCnt = 0 To vDataTable.Rows.Count - 1
                cBoColumnName.Properties.Items.Add(vDataTable.Rows(lCnt)("DATA_FIELD").ToString())
            Next
            If vDataTable.Rows.Count > 0 Then cBoColumnName.Text = vDataTable.Rows(0)("DATA_FIELD")


        Catch ex
            If Regex.IsMatch(ex.StackTrace, " :line ") Then
                If Val(Regex.Match(ex.StackTrace, " :line ").Index) > 0 Then StrLineNo = ex.StackTrace.Substring(Regex.Match(ex.StackTrace, " :line ").Index + 6)
            End If
            Dim DialogValue As DialogResult = XtraMessageBox.Show(Me, "Error: " & ex.Message & vbCrLf & "Method Name: " & MethodBase.GetCurrentMethod().Name & vbCrLf & "Line No : " & StrLineNo, "Report Column")
        End Try
    End Sub

    Private Sub hleSave_OpenLink(sender As Object, e As OpenLinkEventArgs) Handles hleSave.OpenLink
        Dim vObjcoll As ArrayList
        Dim lLangValue As String
        Dim ex As Exception
        Dim StrLineNo As Integer
        Try
            ' The column name is the only text field that must be filled, so an empty or blank
            ' name stops the save before any fragment is built.
            If cBoColumnName.Text.Trim() = "" Then
                XtraMessageBox.Show("Please Enter Column Name...")
                cBoColumnName.Focus()
                Exit Sub
            End If

            ' Val gives 0 for empty or non-numeric text, so "", "abc" and "-5" are all rejected,
            ' while "12" passes.
            If Val(nTxtWidth.Text.Trim()) <= 0 Then
                Dim DialogValue As DialogResult = XtraMessageBox.Show("Please Enter Column Width More than Zero...")
                nTxtWidth.Focus()
                Exit Sub
            End If

            ' The list order is table name, action, key condition, then one column fragment per
            ' entry; ExecQueryCUDOperation turns these into the statement, so the order and the
            ' fragment text must match what it expects.
            vObjcoll = New ArrayList
            vObjcoll.Add("FWREPORTLAYOUT")
            vObjcoll.Add("UPDATE") 'vAction 
            vObjcoll.Add("FWREPORTLAYOUT_ID=" & vFwReportId)
            vObjcoll.Add("SCRCODE='" & gScrCode.ToUpper)
            ' Single quotes in user text are doubled so a caption such as O'Neil stays inside its
            ' SQL string literal.
            vObjcoll.Add("DATAFIELD='" & cBoColumnName.Text.ToUpper.Replace("'", "''"))
            vObjcoll.Add("CAPTION='" & cTxtCaption.Text.Replace("'", "''"))
            vObjcoll.Add("SEQNO_DTL='" & vSeqNoDtl.Trim() & "'")
            vObjcoll.Add("COLUMN_TYPE='" & cBocolumnType.Text)
            vObjcoll.Add("REPORTLAYOUT='" & cBoLayoutName.Text.Replace("'", "''") & "'")
            vObjcoll.Add("WIDTH='" & nTxtWidth.Text)
            If cBoSummary.Text = "None" Then
                vObjcoll.Add("COLUMN_SUMMARY=''")
            Else : vObjcoll.Add("COLUMN_SUMMARY='SUM'")
            End If
            ' The last argument and the "GetSqlStr" name are passed through unchanged to
            ' ExecQueryCUDOperation, which returns a status string with the same two-character
            ' "OK" prefix.
            lLangValue = ExecQueryCUDOperation("GetSqlStr", vObjcoll, gScrCode, gUserCode, gServerValue(0), 1)

            If lLangValue.Substring(0, 2) <> "OK" Then
                Dim DialogValue As DialogResult = XtraMessageBox.Show(lLangValue.Substring(2), "Add Column", MessageBoxButtons.OK)
                Exit Sub
            Else : XtraMessageBox.Show(lLangValue.Substring(2), "Add Column", MessageBoxButtons.OK)
                AddColumnSave = True
            End If

            ' Hide keeps the form object alive, so the caller can still read AddColumnSave after
            ' the dialog closes.
            Me.Hide()

        Catch ex
            If Regex.IsMatch(ex.StackTrace, " :line ") Then
                If Val(Regex.Match(ex.StackTrace, " :line ").Index) > 0 Then StrLineNo = ex.StackTrace.Substring(Regex.Match(ex.StackTrace, " :line ").Index + 6)
            End If
            XtraMessageBox.Show(Me, "Error: " & ex.Message & vbCrLf & "Method Name: " & MethodBase.GetCurrentMethod().Name & vbCrLf & "Line No : " & StrLineNo, "Report Column")
        End Try
    End Sub

    ''' <summary>
    ''' Runs each time the column combo loses focus and loads any stored definition for the chosen
    ''' data field into the other editors.
    ''' </summary>
    Private Sub cBoColumnName_LostFocus(sender As Object, e As EventArgs) Handles cBoColumnName.LostFocus
        Dim adt As New DataTable
        Dim lSqlStr As String = ""
        Dim lLangValue As String = ""
        Dim ex As Exception
        Dim StrLineNo As Integer
        Try
            lSqlStr = ""
            lSqlStr += " SELECT FWREPORTLAYOUT_ID,SEQNO_DTL,CAPTION,COLUMN_TYPE,COLUMN_SUMMARY,WIDTH,REPORTLAYOUT,DATAFIELD"
            lSqlStr += " FROM FWREPORTLAYOUT "
            ' The data field is trimmed, upper-cased and quote-escaped so it matches the
            ' upper-cased value written by save.
            lSqlStr += " WHERE DATAFIELD='" & cBoColumnName.Text.Trim().ToUpper().Replace("'", "''") & "'"
            lSqlStr += " AND FWREPORTLAYOUT_ID=" & vFwReportId
            lSqlStr += " AND SCRCODE='" & gScrCode.ToUpper() & "'"

            lLangValue = String.Empty
            adt = ExecQueryANFillDatatable(lSqlStr, gScrCode, gUserCode, gServerValue(0), lLangValue, Nothing)
            If lLangValue.Substring(0, 2) <> "OK" Then
                Dim DialogValue As DialogResult = XtraMessageBox.Show(lLangValue.Substring(2), ClientlevelMsg & " : " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If
            ' vSeqNoDtl is reset before the lookup so a sequence from an earlier column does not
            ' carry over when no row matches.
            vSeqNoDtl = "'"
            ' When no row matches, the editors keep whatever the user already entered, so a new
            ' column starts from the current values.
            If adt.Rows.Count > 0 Then
                If Not IsDBNull(adt.Rows(0)("SEQNO_DTL")) Then
                    vSeqNoDtl = CType(adt.Rows(0)("SEQNO_DTL"), String)
                Else : vSeqNoDtl = ""
                End If
                If Not IsDBNull(adt.Rows(0)("CAPTION")) Then
                    cTxtCaption.Text = CType(adt.Rows(0)("CAPTION"), String)
                Else : cTxtCaption.Text = ""
                End If

                cBocolumnType.Text = CType(adt.Rows(0)("COLUMN_TYPE"), String)
                cBoLayoutName.Text = CType(adt.Rows(0)("REPORTLAYOUT"), String)
                nTxtWidth.Text = CType(adt.Rows(0)("WIDTH"), String)
                ' OrElse stops at DBNull, so the empty-string test only runs on a real value; a
                ' null or empty summary shows "None", anything else "Sum".
                If IsDBNull(adt.Rows(0)("COLUMN_SUMMARY")) OrElse adt.Rows(0)("COLUMN_SUMMARY") = "" Then
                    cBoSummary.Text = "None"
                Else : cBoSummary.Text = "Sum"
                End If
            End If

        Catch ex
            If Regex.IsMatch(ex.StackTrace, " :line ") Then
                If Val(Regex.Match(ex.StackTrace, " :line ").Index) > 0 Then StrLineNo = ex.StackTrace.Substring(Regex.Match(ex.StackTrace, " :line ").Index + 6)
            End If
            Dim DialogValue As DialogResult = XtraMessageBox.Show(Me, "Error: " & ex.Message & vbCrLf & "Method Name: " & MethodBase.GetCurrentMethod().Name & vbCrLf & "Line No : " & StrLineNo, "Report Column")
        End Try
    End Sub

    ''' <summary>
    ''' Allows only backspace (8), digits 48 to 57, Enter (13), space (32) and minus (45); any other
    ''' key is zeroed and marked handled so it never reaches the box.
    ''' </summary>
    Private Sub nTxtWidth_KeyPress(sender As Object, e As KeyPressEventArgs) Handles nTxtWidth.KeyPress
        Dim keyAsc As Integer = Asc(e.KeyChar)

        Select Case (keyAsc)
            Case 8, 48 To 57, 13, 32 'Backspace, 0-9, Enter, Space
            ' Minus can be typed, but a negative width is still rejected by the Val check on save.
            Case 45 'Minus
            Case Else
                keyAsc = 0
        End Select
        If keyAsc = 0 Then
            e.Handled = True
        Else : e.Handled = False
        End If
    End Sub


    ''' <summary>
    ''' Sends the same fragment list as save with the DELETE action, built from the current editor
    ''' values without the name and width checks that save performs.
    ''' </summary>
    Private Sub hLeDelete_OpenLink(sender As Object, e As OpenLinkEventArgs) Handles hLeDelete.OpenLink
        Dim vObjcoll As ArrayList
        Dim vmsg As String
        Dim ex As Exception
        Dim StrLineNo As Integer
        Try
            vObjcoll = New ArrayList
            vObjcoll.Add("FWREPORTLAYOUT")
            vObjcoll.Add("DELETE") 'vAction 
            vObjcoll.Add("FWREPORTLAYOUT_ID=" & vFwReportId)
            vObjcoll.Add("SCRCODE='" & gScrCode.ToUpper)
            vObjcoll.Add("DATAFIELD='" & cBoColumnName.Text.ToUpper.Replace("'", "''"))
            vObjcoll.Add("CAPTION='" & cTxtCaption.Text.Replace("'", "''"))
            vObjcoll.Add("SEQNO_DTL='" & vSeqNoDtl.Trim() & "'")
            vObjcoll.Add("COLUMN_TYPE='" & cBocolumnType.Text)
            vObjcoll.Add("REPORTLAYOUT='" & cBoLayoutName.Text.Replace("'", "''"))
            vObjcoll.Add("WIDTH='" & nTxtWidth.Text)
            If cBoSummary.Text = "None" Then
                vObjcoll.Add("COLUMN_SUMMARY=''")
            Else : vObjcoll.Add("COLUMN_SUMMARY='SUM'")
            End If

            vmsg = ExecQueryCUDOperation("GetSqlStr", vObjcoll, gScrCode, gUserCode, gServerValue(0), 1)

            ' A failed delete shows the message and keeps the form open, while success shows the
            ' message and hides the form without setting AddColumnSave.
            If vmsg.Substring(0, 2) <> "OK" Then
                Dim DialogValue As DialogResult = XtraMessageBox.Show(vmsg.Substring(2), "Add Column", MessageBoxButtons.OK)
                Exit Sub
            Else : Dim DialogValue As DialogResult = XtraMessageBox.Show(vmsg.Substring(2), "Add Column", MessageBoxButtons.OK)
            End If

            Me.Hide()

        Catch ex
            If Regex.IsMatch(ex.StackTrace, " :line ") Then
                If Val(Regex.Match(ex.StackTrace, " :line ").Index) > 0 Then StrLineNo = ex.StackTrace.Substring(Regex.Match(ex.StackTrace, " :line ").Index + 6)
            End If
            XtraMessageBox.Show(Me, "Error: " & ex.Message & vbCrLf & "Method Name: " & MethodBase.GetCurrentMethod().Name & vbCrLf & "Line No : " & StrLineNo, "Report Column")
        End Try
    End Sub

End Class
