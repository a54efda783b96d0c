' Handles the events of a holder verification and transmit form. A typed maker name is checked
' against back-office users, and the option lookup is filled with display choices. Clicking a grid
' row lays out and loads signature pictures for that row's holding type. One grid column is locked
' per row, and panels and buttons change when an option is picked. When
' gblPARA_ENCRYPT_DECRYPT_FLAG is "Y", both queries are salted, encrypted and flagged as encrypted
' to their executor. Option Compare Text makes every string comparison here case-insensitive.
Option Compare Text

Imports DevExpress.XtraEditors
Imports TORVEDOR
Imports System.Data.OleDb
Imports CCMService.Common
Imports ChilkatDotNet4
Imports DevExpress.XtraGrid.Views
Imports DevExpress.XtraGrid
Imports System.Data.SqlTypes
Imports DevExpress.XtraEditors.Repository
Imports CCMService.Authentication
Imports CCMService.Entity
Imports LdSchil
Imports System.Web.UI.WebControls
Imports DevExpress.Utils
Imports DevExpress.XtraSpreadsheet.Commands
Imports DevExpress.XtraPrinting
Imports System.Web.UI
Imports System.Diagnostics.Eventing
Imports System.Text.Json.Serialization
Imports Renci.SshNet.Messages

Partial Public Class frmBoHolderVerifyTransmit
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' When this is empty, grVwVerifyClient_ShowingEditor returns at once and no editor is blocked.
    ''' </summary>
    Dim msMakerMaxDate As String
    ''' <summary>
    ''' Chooses which branch of the lookup query leOption_HandleCreated builds.
    ''' </summary>
    Dim msMenuType As String

    ''' <summary>
    ''' A blank name passes without a query. Otherwise the name must belong to an active user whose
    ''' role code's PARAMNAME, upper-cased, equals BACK OFFICE. e.Cancel is never set, so the bad
    ''' entry is handled by clearing the text and refocusing.
    ''' </summary>
    Private Sub ctxtMaker_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles ctxtMaker.Validating
        If ctxtMaker.Text.ToString.Trim = "" Then Exit Sub
        ' Single quotes are doubled so the name stays inside the SQL literal. For example, AB'C
        ' becomes 'AB''C'.
        Dim QueryString As String = "SELECT CD.PARAMDESCRIPTION FROM ACTIVEUSER AC INNER JOIN CODEMASTER CD ON AC.USERTYPE=CD.PARAMCODE WHERE CD.CODETYPE='ROLES' AND UPPER(CD.PARAMNAME)='BACK OFFICE' AND USERNAME = '" & ctxtMaker.Text.Trim.Replace("'", "''") & "' "
        If gblPARA_ENCRYPT_DECRYPT_FLAG = "Y" Then
            ' Rnd returns a Single in [0,1), and its text is appended after the separator as a
            ' salt, so repeated queries encrypt differently. The salt is also kept in gblSQRY.
            gblSQRY = CStr(Rnd())
            QueryString = QueryString & "<QUERY_SALT_SEPARATOR>" & gblSQRY
            Logger.WriteLog(LogCategory.Debug, "Encrypted QueryString: " & QueryString)
            QueryString = CommonCryptoEngine.EncryptSql(QueryString, "<SQL_ENCRYPTION_KEY>")
            Logger.WriteLog(LogCategory.Debug, "Encrypted QueryString For Executing = " & QueryString)
        End If
        Dim UserDataObj As New clsValidate
        ' The second argument tells GetRecord whether the text is encrypted: 1 if it is, 0 if it
        ' is plain.
        Dim UserData As String = UserDataObj.GetRecord(QueryString, If(gblPARA_ENCRYPT_DECRYPT_FLAG = "Y", 1, 0))
        ' An empty result is taken to mean that no matching back-office user exists.
        If UserData = "" Then
            Dim dlgRes As DialogResult
            dlgRes = XtraMessageBox.Show("Enter a valid back office maker user name.", Me.Text)
            ctxtMaker.Text = ""
            ctxtMaker.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Builds the lookup only while DataSource is Nothing, so a recreated handle does not rebuild
    ''' it or add a second column.
    ''' </summary>
    Private Sub leOption_HandleCreated(sender As System.Object, e As System.EventArgs) Handles leOption.HandleCreated

        Dim QueryString As String = ""

        Dim errMessage As String = ""
        Try
            With leOption
                If .Properties.DataSource Is Nothing Then
                    If msMenuType = "" Then
                        ' This uses Oracle syntax, with || for concatenation and Dual as a one-row
                        ' table. Rows 1 and 2 are fixed labels. Row 3 appears only when
                        ' gblPARA_MAKER_CHECKER is "N", once per distinct matching Codemaster
                        ' statdesc. Union drops duplicate rows, and ordering by VarIndex keeps the
                        ' fixed labels first.
                        QueryString += "select 'BO ID' || '-' || 'UCC CODE' Varname,1 VarIndex from Dual"
                        QueryString += " Union select 'BO Name' || '-' || 'UCC CODE' Varname,2 VarIndex from Dual"
                        If gblPARA_MAKER_CHECKER = "N" Then QueryString += " Union select 'BO ID' || '-' || 'UCC CODE' || '-' || statdesc || '- Report' || '-' || 'Result' || '-' || 'Date' Varname,3 VarIndex from Codemaster where codetype='HOLDVRFY' and compcode='LD' and paramcodetype<>'DVCATG' and paramcodetype<>'HLDTYP' and paramcodetype<>'HLDSUBTYP' and paramcodetype<>'REASON' and paramcodetype<>'BUTWOPD' and paramcodetype<>'SORT'"
                        QueryString += " order by VarIndex"
                    Else
                        QueryString += "select 'BO ID' || '-' || 'UCC CODE' Varname,1 VarIndex from Dual"
                        QueryString += " Union select 'BO Name' || '-' || 'UCC CODE' Varname,2 VarIndex from Dual"
                        If gblPARA_MAKER_CHECKER = "N" Then QueryString += " Union select 'BO ID' || '-' || 'UCC CODE' || '-' || statdesc || '- Report' || '-' || 'Result' || '-' || 'Date' Varname,3 VarIndex from Codemaster where codetype='HOLDVRFY' and compcode='LD' and paramcodetype<>'DVCATG' and paramcodetype<>'HLDTYP' and paramcodetype<>'HLDSUBTYP' and paramcodetype<>'REASON' and paramcodetype<>'BUTWOPD' and paramcodetype<>'SORT'"
                        QueryString += " order by VarIndex"
                    End If

                    ' The same salt-and-encrypt steps as in ctxtMaker_Validating are used. The
                    ' last argument of GetDataTable passes the flag on.
                    If gblPARA_ENCRYPT_DECRYPT_FLAG = "Y" Then
                        gblSQRY = CStr(Rnd())
                        QueryString = QueryString & "<QUERY_SALT_SEPARATOR>" & gblSQRY
                        Logger.WriteLog(LogCategory.Debug, "Encrypted QueryString: " & QueryString)
                        QueryString = CommonCryptoEngine.EncryptSql(QueryString, "<SQL_ENCRYPTION_KEY>")
                        Logger.WriteLog(LogCategory.Debug, "Encrypted QueryString For Executing = " & QueryString)
                    End If

                    ' The table's DefaultView is bound. errMessage is filled by the call but is
                    ' not examined here.
                    .Properties.DataSource = GetDataTable(QueryString, gbl_ConnType, gbl_ConnString, gbl_DBNames(0), errMessage, gblPARA_ENCRYPT_DECRYPT_FLAG).DefaultView
                    .Properties.ShowPopupShadow = False
                    .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                    ' With the drop-down never opening by itself and AutoComplete search, the user
                    ' types and the editor completes the text. The Space key closes an open popup.
                    .Properties.ShowDropDown = DevExpress.XtraEditors.Controls.ShowDropDown.Never
                    .Properties.CloseUpKey = New KeyShortcut(Keys.Space)
                    ' Display and value both use Varname, so the editor's text is the label
                    ' itself. leOption_Validating compares against that label.
                    Dim GL_VarName As Integer = .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Varname", 8, "Varname"))
                    .Properties.DisplayMember = "Varname"
                    .Properties.ValueMember = "Varname"
                End If
            End With
        Catch ex As Exception
            ' Any failure while building the lookup goes to OnError with no extra context.
            OnError(ex, Nothing)
        End Try

    End Sub


    ''' <summary>
    ''' A negative handle is not a data row, so the handler returns before reading any cells.
    ''' </summary>
    Private Sub grVwVerifyClient_RowCellClick(sender As Object, e As DevExpress.XtraGrid.Views.Grid.RowCellClickEventArgs) Handles grVwVerifyClient.RowCellClick
        If grVwVerifyClient.FocusedRowHandle < 0 Then Exit Sub
        Dim gblBoID As String = CStr(grVwVerifyClient.GetRowCellValue(grVwVerifyClient.FocusedRowHandle, "BO ID"))
        Dim gblrowid As Integer = CInt(grVwVerifyClient.GetRowCellValue(grVwVerifyClient.FocusedRowHandle, "rowid"))
        Dim gblHoldingType As Integer = CInt(grVwVerifyClient.GetRowCellValue(grVwVerifyClient.FocusedRowHandle, "HOLDTYP"))

        ' Layout by holding type: one picture box at x 6 with the group width minus 10, or two
        ' boxes at x 6 and x 185 with half that width each. For a group width of 365, the half
        ' width is 355 / 2 = 177.5, which is rounded to 178 when assigned to the Integer Width
        ' property.
        If gblHoldingType = 1 Then
            grpCDSLAccountSignature.Text = "LD SDSL Account Signature"
            picldsignature.Width = grpCDSLAccountSignature.Width - 10
            picldsignature.Location = New Point(6, 29)
            picBonsdlSignature.Visible = False
            picBocdslSignature.Visible = False
            picldsignature.Visible = True
        ElseIf gblHoldingType = 2 Then
            grpCDSLAccountSignature.Text = "BO CDSDL Account Signature"
            picBocdslSignature.Width = grpCDSLAccountSignature.Width - 10
            picBocdslSignature.Location = New Point(6, 29)
            picBonsdlSignature.Visible = False
            picldsignature.Visible = False
            picBocdslSignature.Visible = True
        ElseIf gblHoldingType = 3 Then
            grpCDSLAccountSignature.Text = "BO CDSL Account Signature"
            picBocdslSignature.Location = New Point(6, 29)
            picldsignature.Location = New Point(185, 29)
            picBocdslSignature.Width = (grpCDSLAccountSignature.Width - 10) / 2
            picldsignature.Width = (grpCDSLAccountSignature.Width - 10) / 2
            picBonsdlSignature.Visible = False
            picBocdslSignature.Visible = True
            picldsignature.Visible = True
        ElseIf gblHoldingType = 5 Then
            grpCDSLAccountSignature.Text = "BO NSDL Account Signature"
            picBonsdlSignature.Location = New Point(6, 29)
            picldsignature.Location = New Point(185, 29)
            picBonsdlSignature.Width = (grpCDSLAccountSignature.Width - 10) / 2
            picldsignature.Width = (grpCDSLAccountSignature.Width - 10) / 2
            picBocdslSignature.Visible = False
            picBonsdlSignature.Visible = True
            picldsignature.Visible = True
        ElseIf gblHoldingType = 4 Then
            grpCDSLAccountSignature.Text = "BO NSDL Account Signature"
            picBonsdlSignature.Location = New Point(6, 29)
            picBonsdlSignature.Width = grpCDSLAccountSignature.Width - 10
            picldsignature.Visible = False
            picBonsdlSignature.Visible = True
            picBocdslSignature.Visible = False
        Else
            grpCDSLAccountSignature.Text = "Account Signature"
            picBocdslSignature.Width = (grpCDSLAccountSignature.Width - 10) / 2
            picBonsdlSignature.Width = (grpCDSLAccountSignature.Width - 10) / 2
            picBocdslSignature.Location = New Point(6, 29)
            picBonsdlSignature.Location = New Point(185, 29)
            picBonsdlSignature.Visible = True
            picBocdslSignature.Visible = True
            picldsignature.Visible = False
        End If
        ' Each DisplayImage call passes the same trailing arguments and filter text. Types 2 and 3
        ' load CDBO and CDLD, types 4 and 5 load NSBO, types 6 and 7 load all three, type 1 loads
        ' LD, and any other type loads nothing.
        If gblHoldingType = 2 Or gblHoldingType = 3 Then
            DisplayImage(gblBoID, gblrowid, "CDBO", "Y", "", 1, "Codetype='HOLDINGTYPE' and compcode='LD' and paramcode=3")
            DisplayImage(gblBoID, gblrowid, "CDLD", "Y", "", 1, "Codetype='HOLDINGTYPE' and compcode='LD' and paramcode=3")
        ElseIf gblHoldingType = 4 Or gblHoldingType = 5 Then
            DisplayImage(gblBoID, gblrowid, "NSBO", "Y", "", 1, "Codetype='HOLDINGTYPE' and compcode='LD' and paramcode=3")
        ElseIf gblHoldingType = 6 Or gblHoldingType = 7 Then
            DisplayImage(gblBoID, gblrowid, "CDBO", "Y", "", 1, "Codetype='HOLDINGTYPE' and compcode='LD' and paramcode=3")
            DisplayImage(gblBoID, gblrowid, "CDLD", "Y", "", 1, "Codetype='HOLDINGTYPE' and compcode='LD' and paramcode=3")
            DisplayImage(gblBoID, gblrowid, "NSBO", "Y", "", 1, "Codetype='HOLDINGTYPE' and compcode='LD' and paramcode=3")
        ElseIf gblHoldingType = 1 Then
            DisplayImage(gblBoID, gblrowid, "LD", "Y", "", 1, "Codetype='HOLDINGTYPE' and compcode='LD' and paramcode=3")
        End If
    End Sub

    ''' <summary>
    ''' Applies only to HOLDLETRCODE. Rows whose BACKOFFICE value is 0 cannot be edited, and other
    ''' rows and columns are unaffected. The Object-to-0 comparison is late-bound.
    ''' </summary>
    Private Sub grVwVerifyClient_ShowingEditor(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles grVwVerifyClient.ShowingEditor
        If msMakerMaxDate = "" Then Exit Sub
        If grVwVerifyClient.FocusedColumn.FieldName = "HOLDLETRCODE" Then
            If grVwVerifyClient.GetRowCellValue(grVwVerifyClient.FocusedRowHandle, "BACKOFFICE") = 0 Then
                e.Cancel = True
            Else
                e.Cancel = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' Picking an option enables Refresh and moves focus to it. Because comparison is
    ''' case-insensitive, "enddate" also shows the date panel.
    ''' </summary>
    Private Sub leOption_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles leOption.Validating
        cmdRefresh.Enabled = True
        cmdRefresh.Focus()
        If leOption.Text = "ENDDATE" Or leOption.Text = "ENABLED" Then
            Pnldate.Visible = True
        ElseIf leOption.Text = "VALID UPTO" And gblPARA_MAKER_CHECKER = "N" Then
            Pnldate.Visible = True
        Else
            Pnldate.Visible = False
        End If
        ' In that mode, STATUS and VALID UPTO offer email sending and disable Save. Any other
        ' option hides the email button but leaves cmdSave's Enabled state as it was.
        If (leOption.Text = "STATUS" Or leOption.Text = "VALID UPTO") And gblPARA_MAKER_CHECKER = "N" Then
            btnsendemail.Visible = True
            cmdSave.Enabled = False
        Else
            btnsendemail.Visible = False
        End If
    End Sub
End Class
