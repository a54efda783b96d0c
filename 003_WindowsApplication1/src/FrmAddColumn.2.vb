' Lets the user add or delete a column definition for one report layout, keyed by the report code
' in mnReportid and the current user id. Loading fills the layout and column-name lists from
' tblCcmLayout and tblccmRptColumn. Leaving the column-name box looks that column up and copies
' its stored caption, expression, type, layout, width and summary flag into the editors. Save and
' delete pass the editor values to the same stored procedure, told apart by the mucat mode value,
' and on success hide the form. pnReportId must be set before the form loads because Load queries
' with it, and Option Compare Text makes the string tests here case-insensitive.
Option Compare Text
Imports DevExpress.XtraEditors
Imports System.Text.RegularExpressions
Imports System.Reflection
Public Class FrmAddColumn 
    Private components As System.ComponentModel.IContainer
    Friend WithEvents hleExit As DevExpress.XtraEditors.HyperLinkEdit
    Friend WithEvents GrpDetails As DevExpress.XtraEditors.GroupControl
    Friend WithEvents stccFirmMaster As DevExpress.XtraEditors.StyleController
    Friend WithEvents LblLayout As DevExpress.XtraEditors.LabelControl
    Friend WithEvents hleSave As DevExpress.XtraEditors.HyperLinkEdit
    Friend WithEvents nTxtWidth As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl2 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents cTxtCaption As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl1 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LblSummary As DevExpress.XtraEditors.LabelControl
    Friend WithEvents cBoSummary As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents cBocolumnType As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents lBlColumnType As DevExpress.XtraEditors.LabelControl
    Friend WithEvents cBoLayoutName As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents LblLayoutName As DevExpress.XtraEditors.LabelControl
    Friend WithEvents cBoColumnName As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents hLeDelete As DevExpress.XtraEditors.HyperLinkEdit
    Private Sub hleExit_OpenLink(sender As Object, e As DevExpress.XtraEditors.Controls.OpenLinkEventArgs) Handles hleExit.OpenLink
        Me.Close()
    End Sub


    ''' <summary>
    ''' Exposes the Integer mnReportid as a String. A value assigned here is converted to Integer,
    ''' so it must be numeric, and reading it returns the number as text: setting "42" stores 42 and
    ''' reads back "42".
    ''' </summary>
    Public Property pnReportId As String
        Set(value As String)
            If mnReportid = value Then Exit Property
            mnReportid = value
        End Set
        Get
            Return mnReportid
        End Get
    End Property

    ''' <summary>
    ''' Ctrl+S and Ctrl+Q are shortcuts for the save and exit links. ShowBrowser activates the link,
    ''' which runs its OpenLink handler.
    ''' </summary>
    Private Sub FrmAddColumn_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Try
            If e.Control And e.KeyCode = Keys.S Then hleSave.ShowBrowser()
            If e.Control And e.KeyCode = Keys.Q Then hleExit.ShowBrowser()
        Catch ex As Exception
            ' Every handler reports errors this way. The first ":line N" in the stack trace gives
            ' the line number, which stays 0 when the trace has no line information.
            ' GetCurrentMethod names the handler that failed.
            Dim nLinenumber As Integer
            If Regex.IsMatch(ex.StackTrace, ":line") Then
                If Val(Regex.Match(ex.StackTrace, ":line").Index) > 0 Then
                    nLinenumber = CInt(Val(Regex.Match(ex.StackTrace, ":line\s*(\d+)").Groups(1).Value))
                End If
            End If
            XtraMessageBox.Show(Me, "Error Description : " & ex.Message & vbCrLf & _
                                      "Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name _
                                      & vbCrLf & "Line No : " & nLinenumber, "LD CCM Error")
        End Try
    End Sub

    ''' <summary>
    ''' Report code that scopes every query and procedure call on this form; it stays 0 until
    ''' pnReportId is set.
    ''' </summary>
    Dim mnReportid As Integer
    ''' <summary>
    ''' Expression of the selected column. It is filled only by the column-name lookup, so it is
    ''' Nothing until that box first loses focus, and no editor shows it.
    ''' </summary>
    Dim mcExpression As String
    ''' <summary>
    ''' Set True only after a successful save, so the caller can read it once the form is hidden.
    ''' </summary>
    Public AddColumnSave As Boolean = False
    Dim loclsshortcutmenu As New clsShortCutMenu
    Private Sub FrmAddColumn_Load(sender As System.Object, e As System.EventArgs) Handles Me.Load
        Dim lcQuery As String = ""
        Dim lcErrorMessage As String = ""
        Dim dtTable As New DataTable
        Dim nI As Integer
        Try
            lcQuery = ""
            lcQuery += " Select tblCcmLayout.cReportname as cReportname from tblCcmLayout tblCcmLayout"
            lcQuery += " Where tblCcmLayout.nReportcode = " & mnReportid
            ' LD_DataTable reports status through lcErrorMessage. The first two characters are
            ' "99" on success; anything else is a failure, and the text after those two characters
            ' is shown. A status shorter than two characters makes Substring throw, which lands in
            ' the Catch block.
            dtTable = LD_DataTable(lcQuery, gcUserId, gcUserPass, gcDataString(0), lcErrorMessage)
            If Not (lcErrorMessage.Substring(0, 2) = "99") Then
                XtraMessageBox.Show(lcErrorMessage.Substring(2), "ZENSATRO - " + Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If

            ' Default editor values for a new column: summary off, Decimal type, width 10.
            cBoSummary.Properties.Items.Add("No")
            cBoSummary.Properties.Items.Add("Yes")
            cBoSummary.Text = "No"
            cBocolumnType.Properties.Items.Add("Decimal")
            cBocolumnType.Properties.Items.Add("Integer")
            cBocolumnType.Properties.Items.Add("String")
            cBocolumnType.Properties.Items.Add("Boolean")
            cBocolumnType.Text = "Decimal"
            nTxtWidth.Text = 10
            'fill layout..
            lcQuery = ""
            ' Layout names are limited to the current user's layouts for this report code. The
            ' user id is trimmed, upper-cased and has its quotes doubled so it fits inside the SQL
            ' literal.
            lcQuery += " Select tblCcmLayout.cReportname as cReportname"
            lcQuery += " from tblCcmLayout tblCcmLayout Where cOperator = '" & gcUserId.Trim.ToUpper.Replace("'", "''") & "'"
            lcQuery += " and nReportcode = " & mnReportid

            dtTable = LD_DataTable(lcQuery, gcUserId, gcUserPass, gcDataString(0), lcErrorMessage)

            dtTable = LD_DataTable(lcQuery, gcUserId, gcUserPass, gcDataString(0), lcErrorMessage)
            If Not (lcErrorMessage.Substring(0, 2) = "99") Then
                XtraMessageBox.Show(lcErrorMessage.Substring(2), "ZENSATRO - " + Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If
            For nI = 0 To dtTable.Rows.Count - 1
                cBoLayoutName.Properties.Items.Add(dtTable.Rows(nI).Item("cReportname").ToString)
            Next nI
            ' The first layout is preselected; with no rows the box stays empty.
            If dtTable.Rows.Count > 0 Then
                cBoLayoutName.Text = dtTable.Rows(0).Item("cReportname")
            End If

            '' fill column Name..

            lcQuery = ""
            ' Column names use the same user and report filter, so the list holds only this user's
            ' columns for this report.
            lcQuery += " Select tblccmRptColumn.cColumnname as cColumnname"
            lcQuery += " From tblccmRptColumn tblccmRptColumn Where cOperatorcode = '" & gcUserId.Trim.ToUpper.Replace("'", "''") & "'"
            lcQuery += " and nReportcode = " & mnReportid

            dtTable = LD_DataTable(lcQuery, gcUserId, gcUserPass, gcDataString(0), lcErrorMessage)
            If Not (lcErrorMessage.Substring(0, 2) = "99") Then
                XtraMessageBox.Show(lcErrorMessage.Substring(2), "ZENSATRO - " + Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If

            For nI = 0 To dtTable.Rows.Count - 1
                cBoColumnName.Properties.Items.Add(dtTable.Rows(nI).Item("cColumnname").ToString)
            Next nI

            ' Setting Text here does not fire LostFocus. The preselected column's details and
            ' mcExpression are not loaded until the user leaves the box.
            If dtTable.Rows.Count > 0 Then
                cBoColumnName.Text = dtTable.Rows(0).Item("cColumnname")
            End If


        Catch ex As Exception
            Dim nLinenumber As Integer
            If Regex.IsMatch(ex.StackTrace, ":line") Then
                If Val(Regex.Match(ex.StackTrace, ":line").Index) > 0 Then
                    nLinenumber = CInt(Val(Regex.Match(ex.StackTrace, ":line\s*(\d+)").Groups(1).Value))
                End If
            End If
            XtraMessageBox.Show(Me, "Error Description : " & ex.Message & vbCrLf & _
                                      "Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name _
                                      & vbCrLf & "Line No : " & nLinenumber, "LD CCM Error")
        End Try
    End Sub

    Private Sub hleSave_OpenLink(sender As System.Object, e As DevExpress.XtraEditors.Controls.OpenLinkEventArgs) Handles hleSave.OpenLink
        Dim lcErrorMessage As String
        Dim nArrayList As ArrayList
        Try
            ' A blank or space-only column name is refused before anything is sent.
            If cBoColumnName.Text.Trim = "" Then
                XtraMessageBox.Show("Column Name Can Not Be Blank")
                cBoColumnName.Focus()
                Exit Sub
            End If

            ' Val reads the leading number, so "abc" gives 0 and is refused, while "12px" passes
            ' as 12. Negative widths, which the key filter lets through via the minus sign, are
            ' also refused here.
            If (Val(nTxtWidth.Text.Trim) <= 0) Then
                XtraMessageBox.Show("Enter Valid Column Width")
                nTxtWidth.Focus()
                Exit Sub
            End If

            nArrayList = New ArrayList
            nArrayList.Add("Oresult¥O¥C¥")
            nArrayList.Add("Imucat¥I¥C¥I")
            nArrayList.Add("InReportcode¥I¥N¥" & mnReportid)
            nArrayList.Add("IcOperatorcode¥I¥C¥" + gcUserId.ToUpper)
            ' Column names are stored upper-cased, matching the upper-cased lookup in
            ' cBoColumnName_LostFocus.
            nArrayList.Add("IcColumnname¥I¥C¥" + cBoColumnName.Text.ToUpper)
            nArrayList.Add("IcColumncaption¥I¥C¥" + cTxtCaption.Text)
            ' If(…, "") covers an expression that was never loaded. The value is trimmed and one
            ' space appended, so an empty expression goes as a single space.
            nArrayList.Add("IcColumnexpression¥I¥C¥" + If(mcExpression, "").Trim + " ")
            nArrayList.Add("IcColumntype¥I¥C¥" + cBocolumnType.Text)
            nArrayList.Add("IcReportname¥I¥C¥" + cBoLayoutName.Text + " ")
            nArrayList.Add("InColumnwidth¥I¥N¥" + nTxtWidth.Text)
            ' Under text comparison, "no" in any case sends 0; every other text, blank included,
            ' sends 1.
            If cBoSummary.Text = "No" Then
                nArrayList.Add("InColumnsumm¥I¥N¥0")
            Else
                nArrayList.Add("InColumnsumm¥I¥N¥1")
            End If
            ' The returned string carries the same "99" status prefix as the queries, and its
            ' remaining text is shown in both outcomes.
            lcErrorMessage = LD_ExecProcedure("zensatro.Sp_CcmAddreportcolumn", nArrayList, gcUserId, gcUserPass, gcDataString(0), 1)
            If Not (lcErrorMessage.Substring(0, 2) = "99") Then
                XtraMessageBox.Show(lcErrorMessage.Substring(2), "Add Column", MessageBoxButtons.OK)
                Exit Sub

            Else
                XtraMessageBox.Show(lcErrorMessage.Substring(2), "Add Column", MessageBoxButtons.OK)
                AddColumnSave = True
                ' Hiding rather than closing keeps the form instance, and its AddColumnSave flag,
                ' available to the code that showed it.
                Me.Hide()

            End If


        Catch ex As Exception
            Dim nLinenumber As Integer
            If Regex.IsMatch(ex.StackTrace, ":line") Then
                If Val(Regex.Match(ex.StackTrace, ":line").Index) > 0 Then
                    nLinenumber = CInt(Val(Regex.Match(ex.StackTrace, ":line\s*(\d+)").Groups(1).Value))
                End If
            End If
            XtraMessageBox.Show(Me, "Error Description : " & ex.Message & vbCrLf & _
                                      "Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name _
                                      & vbCrLf & "Line No : " & nLinenumber, "LD CCM Error")
        End Try
    End Sub

    ''' <summary>
    ''' Looks up the typed column for this report and user and, if found, loads its stored settings
    ''' into the editors. The SQL trims the stored name, and the typed name is trimmed and
    ''' upper-cased, so "  price " matches a stored "PRICE ".
    ''' </summary>
    Private Sub cBoColumnName_LostFocus(sender As Object, e As System.EventArgs) Handles cBoColumnName.LostFocus
        Dim dtTable As New DataTable
        Dim lcQuery As String = ""
        Dim lcErrorMessage As String = ""
        Dim nI As Integer

        Try

            lcQuery = ""
            lcQuery += " Select tblccmRptColumn.cColumnCaption as cColumnCaption, "
            lcQuery += " tblccmRptColumn.cColumnExpression as cColumnExpression, "
            lcQuery += " tblccmRptColumn.cColumnType as cColumnType, "
            lcQuery += " tblccmRptColumn.cReportName as cReportName,"
            lcQuery += " tblccmRptColumn.nColumnwidth as nColumnwidth, "
            lcQuery += " tblccmRptColumn.nColumnsumm as nColumnsumm "
            lcQuery += " From tblccmRptColumn tblccmRptColumn"
            lcQuery += " Where Trim(tblccmRptColumn.cColumnName) = '" & Me.cBoColumnName.Text.Trim.ToUpper.Replace("'", "''") & "'"
            lcQuery += " and tblccmRptColumn.nReportCode = " & mnReportid
            lcQuery += " and tblccmRptColumn.cOperatorCode = '" & gcUserId.ToUpper.Replace("'", "''") & "'"
            lcErrorMessage = String.Empty
            dtTable = LD_DataTable(lcQuery, gcUserId, gcUserPass, gcDataString(0), lcErrorMessage)
            If Not (lcErrorMessage.Substring(0, 2) = "99") Then
                XtraMessageBox.Show(lcErrorMessage.Substring(2), "ZENSATRO - " + Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If
            ' Reset before the lookup, so a name with no stored row leaves a single-space
            ' expression while the other editors keep whatever they held.
            mcExpression = " "
            If dtTable.Rows.Count > 0 Then
                ' Only expression and caption are guarded against DBNull. A null type, layout,
                ' width or summary throws on assignment and is reported by the Catch block.
                If Not IsDBNull(dtTable.Rows(0).Item("cColumnExpression")) Then
                    mcExpression = dtTable.Rows(0).Item("cColumnExpression")
                Else
                    mcExpression = ""
                End If

                If Not IsDBNull(dtTable.Rows(0).Item("cColumnCaption")) Then
                    cTxtCaption.Text = dtTable.Rows(0).Item("cColumnCaption")
                Else
                    cTxtCaption.Text = ""
                End If


                cBocolumnType.Text = dtTable.Rows(0).Item("cColumnType")
                cBoLayoutName.Text = dtTable.Rows(0).Item("cReportName")
                nTxtWidth.Text = dtTable.Rows(0).Item("ncolumnwidth")
                ' A stored summary of 0 shows No and any other value shows Yes; for example, 1
                ' gives Yes.
                If dtTable.Rows(0).Item("nColumnsumm") = "0" Then
                    cBoSummary.Text = "No"
                Else
                    cBoSummary.Text = "Yes"
                End If
            End If

        Catch ex As Exception
            Dim nLinenumber As Integer
            If Regex.IsMatch(ex.StackTrace, ":line") Then
                If Val(Regex.Match(ex.StackTrace, ":line").Index) > 0 Then
                    nLinenumber = CInt(Val(Regex.Match(ex.StackTrace, ":line\s*(\d+)").Groups(1).Value))
                End If
            End If
            XtraMessageBox.Show(Me, "Error Description : " & ex.Message & vbCrLf & _
                                      "Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name _
                                      & vbCrLf & "Line No : " & nLinenumber, "LD CCM Error")

        End Try
    End Sub

    ''' <summary>
    ''' Filters keystrokes in the width box. Digits (48–57), backspace (8), Enter (13) and space
    ''' (32) pass. The minus sign (45) also passes because Exit Select leaves KeyAscii non-zero.
    ''' Anything else, such as "a" (97), becomes 0 and is marked handled, so it never reaches the
    ''' box.
    ''' </summary>
    Private Sub nTxtWidth_KeyPress(sender As System.Object, e As System.Windows.Forms.KeyPressEventArgs) Handles nTxtWidth.KeyPress
        Dim KeyAscii As Integer = Asc(e.KeyChar)
        Select Case KeyAscii
            Case 48 To 57, 8, 13, 32 : KeyAscii = KeyAscii
            Case 45 : Exit Select
            Case Else : KeyAscii = 0
        End Select
        If KeyAscii = 0 Then e.Handled = True Else e.Handled = False
    End Sub

    ''' <summary>
    ''' Deletes the selected column by sending the same parameter set as the save, but with mucat D.
    ''' No field is validated first.
    ''' </summary>
    Private Sub hLeDelete_OpenLink(sender As System.Object, e As DevExpress.XtraEditors.Controls.OpenLinkEventArgs) Handles hLeDelete.OpenLink
        Dim lcErrorMessage As String
        Dim nArrayList As ArrayList
        Try

            'delete Column from report table
            nArrayList = New ArrayList
            nArrayList.Add("Oresult¥O¥C¥")
            nArrayList.Add("Imucat¥I¥C¥D")
            nArrayList.Add("InReportcode¥I¥N¥" & mnReportid)
            nArrayList.Add("IcOperatorcode¥I¥C¥" + gcUserId.ToUpper)
            nArrayList.Add("IcColumnname¥I¥C¥" + cBoColumnName.Text.ToUpper)
            nArrayList.Add("IcColumncaption¥I¥C¥" + cTxtCaption.Text)
            ' mcExpression is Nothing until cBoColumnName has lost focus once; before that, .Trim
            ' throws and the Catch block reports it.
            nArrayList.Add("IcColumnexpression¥I¥C¥" + mcExpression.Trim + " ")
            nArrayList.Add("IcColumntype¥I¥C¥" + cBocolumnType.Text)
            nArrayList.Add("IcReportname¥I¥C¥" + cBoLayoutName.Text)
            nArrayList.Add("InColumnwidth¥I¥N¥" + nTxtWidth.Text)
            If cBoSummary.Text = "No" Then
                nArrayList.Add("InColumnsumm¥I¥N¥0")
            Else
                nArrayList.Add("InColumnsumm¥I¥N¥1")
            End If
            lcErrorMessage = LD_ExecProcedure("zensatro.Sp_CcmAddreportcolumn", nArrayList, gcUserId, gcUserPass, gcDataString(0), 1)
            If Not (lcErrorMessage.Substring(0, 2) = "99") Then
                XtraMessageBox.Show(lcErrorMessage.Substring(2), "Add Column", MessageBoxButtons.OK)
                Exit Sub

            Else
                XtraMessageBox.Show(lcErrorMessage.Substring(2), "Add Column", MessageBoxButtons.OK)
                ' Success hides the form but leaves AddColumnSave as it was.
                Me.Hide()
            End If

        Catch ex As Exception
            Dim nLinenumber As Integer
            If Regex.IsMatch(ex.StackTrace, ":line") Then
                If Val(Regex.Match(ex.StackTrace, ":line").Index) > 0 Then
                    nLinenumber = CInt(Val(Regex.Match(ex.StackTrace, ":line\s*(\d+)").Groups(1).Value))
                End If
            End If
            XtraMessageBox.Show(Me, "Error Description : " & ex.Message & vbCrLf & _
                                      "Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name _
                                      & vbCrLf & "Line No : " & nLinenumber, "LD CCM Error")
        End Try
    End Sub

End Class
