' Fills DevExpress lookup editors on this control with code-table lists when each editor's window
' handle is created, and lets users add or delete rows in a details grid from the keyboard. Each
' lookup handler builds a SQL string. When gblPATH is PROD, it appends a random suffix, logs the
' text and passes it through EncryptSql. It then hands the result to DAL.GetFillManual with the
' global DSN and credentials, binds the returned DefaultView and sets the display and value
' columns. The handlers share the globals gblRandomNo and gblPATH, and any exception goes to
' ShowErrorMessage instead of propagating.
Option Compare Text

Imports System.Data.OleDb

Imports System.Windows.Forms
Imports CCMService
Imports CCMService.Common
Imports DevExpress.XtraEditors.Controls

Partial Public Class UsrSpecDet
    Inherits DevExpress.XtraEditors.XtraUserControl

    Private Sub leldauthotypesc_HandleCreated(sender As Object, e As EventArgs) Handles leldauthotypesc.HandleCreated
        Dim loItem As Object
        Dim strsql As String = ""
        Dim strerr As String = ""
        Try
            ' loItem is typed Object, so every Properties member below is resolved by late binding
            ' at run time, and a misspelled member fails only when the handler runs.
            loItem = sender
            If loItem.Properties.DataSource Is Nothing Then
                strsql = strsql & "select code, codedesc from codetab where codetype='TT0001' and product='EVVARIA'  and status='A' order by 2 "
                ' Option Compare Text makes this comparison case-insensitive, so "prod" or "Prod"
                ' also takes the encryption branch.
                If gblPATH = "PROD" Then
                    ' The random number is appended after a pipe before encryption, so the plain
                    ' text, and therefore the encrypted text, differs between calls even for the
                    ' same query.
                    gblRandomNo = CStr(Rnd())
                    strsql = strsql & "|" & gblRandomNo
                    Logger.WriteLog(LogCategory.Debug, "PROD-strSql " & vbCrLf & strsql)
                    strsql = CCMService.Common.CommonCryptoEngine.EncryptSql(strsql, "YOUR_ENCRYPTION_KEY")
                    Logger.WriteLog(LogCategory.Debug, "PROD-strSql After Encrypt" & vbCrLf & strsql)
                End If
                loItem.Properties.DataSource = DAL.GetFillManual(strsql, gblODBCDSN, gblUsername, gblPassword(0), strerr, gblPATH).DefaultView
                loItem.Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("codedesc", 10, "Description"))
                loItem.Properties.DisplayMember = "codedesc"
                ' ValueMember and DisplayMember are both codedesc, so EditValue holds the
                ' description rather than the code.
                loItem.Properties.ValueMember = "codedesc"
                loItem.Properties.ShowPopupShadow = False
                loItem.Properties.SearchMode = SearchMode.AutoComplete
            End If
            ' This runs on every handle creation, even when the list was already bound, and writes
            ' "DEFAULT" into a control on the main form whenever that control's text is empty.
            If gblMainForm.loUsrLDDetails.leldauthorizationtype.Text = "" Then
                gblMainForm.loUsrLDDetails.leldauthorizationtype.EditValue = "DEFAULT"
                gblMainForm.loUsrLDDetails.leldauthorizationtype.Text = "DEFAULT"
            End If
            loItem = Nothing
        Catch ex As Exception
            ShowErrorMessage(ex, Nothing)
        End Try
    End Sub

    Private Sub lepoanationality_HandleCreated(sender As Object, e As EventArgs) Handles lepoanationality.HandleCreated
        Dim strsql As String = ""
        Dim strerr As String = ""
        ' Because DataSource is cleared here, the check below always passes, and the list is
        ' re-queried each time the handle is created.
        lepoanationality.Properties.DataSource = Nothing
        Try
            With lepoanationality
                If .Properties.DataSource Is Nothing Then
                    strsql = strsql & "SELECT CODE,CODEDESC FROM CODETAB WHERE CODETYPE ='POA' and status='A' "
                    If gblPATH = "PROD" Then
                        gblRandomNo = CStr(Rnd())
                        strsql = strsql & "|" & gblRandomNo
                        Logger.WriteLog(LogCategory.Debug, "PROD-strSql " & vbCrLf & strsql)
                        strsql = CCMService.Common.CommonCryptoEngine.EncryptSql(strsql, "YOUR_ENCRYPTION_KEY")
                        Logger.WriteLog(LogCategory.Debug, "PROD-strSql After Encrypt" & vbCrLf & strsql)
                    End If
                    .Properties.DataSource = DAL.GetFillManual(strsql, gblODBCDSN, gblUsername, gblPassword(0), strerr, gblPATH).DefaultView
                    Dim value As Integer
                    ' Columns are cleared before being added so that repeated loads do not stack
                    ' duplicate Code and Description columns.
                    .Properties.Columns.Clear()
                    value = .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("CODE", 10, "Code"))
                    .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("CODEDESC", 20, "Description"))
                    .Properties.DisplayMember = "CODEDESC"
                    .Properties.ValueMember = "CODE"
                    ' HideTextEditor stops users from typing, so a value can only be picked from
                    ' the popup.
                    .Properties.TextEditStyle = TextEditStyles.HideTextEditor
                    .Properties.ShowPopupShadow = False
                    .Properties.SearchMode = SearchMode.AutoComplete
                End If
            End With
        Catch ex As Exception
            ShowErrorMessage(ex, Nothing)
        End Try
    End Sub

    Private Sub lepoaaddressproof_HandleCreated(sender As Object, e As EventArgs) Handles lepoaaddressproof.HandleCreated
        Dim strsql As String = ""
        Dim strerr As String = ""
        lepoaaddressproof.Properties.DataSource = Nothing
        Try
            With lepoaaddressproof
                If .Properties.DataSource Is Nothing Then
                    ' SELECT * returns every column, but only CODE and CODEDESC are shown, and
                    ' CODE is the stored value.
                    strsql = strsql & "SELECT * FROM CODETAB WHERE CODETYPE='POA' and status='A' order by CODE"
                    If gblPATH = "PROD" Then
                        gblRandomNo = CStr(Rnd())
                        strsql = strsql & "|" & gblRandomNo
                        Logger.WriteLog(LogCategory.Debug, "PROD-strSql " & vbCrLf & strsql)
                        strsql = CCMService.Common.CommonCryptoEngine.EncryptSql(strsql, "YOUR_ENCRYPTION_KEY")
                        Logger.WriteLog(LogCategory.Debug, "PROD-strSql After Encrypt" & vbCrLf & strsql)
                    End If
                    .Properties.DataSource = DAL.GetFillManual(strsql, gblODBCDSN, gblUsername, gblPassword(0), strerr, gblPATH).DefaultView
                    Dim value As Integer
                    .Properties.Columns.Clear()
                    value = .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("CODE", 10, "Code"))
                    value = .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("CODEDESC", 20, "CODEDESC"))
                    .Properties.DisplayMember = "CODEDESC"
                    .Properties.ValueMember = "CODE"
                    .Properties.TextEditStyle = TextEditStyles.HideTextEditor
                    .Properties.ShowPopupShadow = False
                    .Properties.SearchMode = SearchMode.AutoComplete
                End If
            End With
        Catch ex As Exception
            ShowErrorMessage(ex, Nothing)
        End Try

    End Sub

    Private Sub grvwutidppoadetails_KeyDown(sender As Object, e As KeyEventArgs) Handles grvwutidppoadetails.KeyDown
        ' The handler does nothing unless user right 16 is "Y", so users without it can neither
        ' add nor delete rows here.
        If Not gblUserRights(16) = "Y" Then : Exit Sub : End If
        ' Negative handles, such as group or new-item rows, are ignored so that key handling
        ' applies only to data rows.
        If grvwutidppoadetails.FocusedRowHandle < 0 Then
            Return
        End If
        Try
            ' RowCount is turned into a string and then implicitly converted back to a number by
            ' the subtraction. For example, with 5 rows, Enter on handle 4 (the last row) appends
            ' a new row, while Enter on any other row does nothing here.
            If e.KeyData = Keys.Enter And grvwutidppoadetails.FocusedRowHandle = grvwutidppoadetails.RowCount.ToString - 1 Then
                grvwutidppoadetails.AddNewRow()
            ElseIf e.KeyData = (Keys.Control Or Keys.D) Then
                grvwutidppoadetails.DeleteSelectedRows()
            End If
        Catch ex As Exception
            ShowErrorMessage(ex, Nothing)
        End Try
    End Sub

    Private Sub leChangebankactype_HandleCreated(sender As Object, e As EventArgs) Handles leChangebankactype.HandleCreated
        Dim loItem As Object
        Dim strsql As String = ""
        Dim strerr As String = ""
        Try
            loItem = sender
            If loItem.Properties.DataSource Is Nothing Then
                ' The UNION with dual adds a row whose CODE and CODEDESC are three spaces, so the
                ' user can choose a blank entry. UNION also removes duplicate rows from the
                ' combined result.
                strsql = strsql & "SELECT '   ' CODE,'   ' CODEDESC FROM dual UNION "
                strsql = strsql & "SELECT CODE,CODEDESC FROM CODETAB WHERE CODETYPE ='JHOD' "
                ' order by 2 sorts the combined rows by CODEDESC.
                strsql = strsql & "order by 2"
                If gblPATH = "PROD" Then
                    gblRandomNo = CStr(Rnd())
                    strsql = strsql & "|" & gblRandomNo
                    Logger.WriteLog(LogCategory.Debug, "PROD-strSql " & vbCrLf & strsql)
                    strsql = CCMService.Common.CommonCryptoEngine.EncryptSql(strsql, "YOUR_ENCRYPTION_KEY")
                    Logger.WriteLog(LogCategory.Debug, "PROD-strSql After Encrypt" & vbCrLf & strsql)
                End If
                ' Unlike the other handlers, this one adds the column before binding the data
                ' source, and it does not clear existing columns first.
                loItem.Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("CODEDESC", 10, "Description"))
                loItem.Properties.DataSource = DAL.GetFillManual(strsql, gblODBCDSN, gblUsername, gblPassword(0), strerr, gblPATH).DefaultView
                loItem.Properties.DisplayMember = "CODEDESC"
                loItem.Properties.ValueMember = "CODE"
                loItem.Properties.ShowPopupShadow = False
                ' BestFit sizes the popup columns to their content after binding, so it depends on
                ' DataSource being set first.
                loItem.Properties.BestFit()
                loItem.Properties.SearchMode = SearchMode.AutoComplete

            End If
            loItem = Nothing
        Catch ex As Exception
            ShowErrorMessage(ex, Nothing)
        End Try
    End Sub

End Class
