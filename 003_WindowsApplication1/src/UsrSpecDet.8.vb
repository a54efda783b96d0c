' Fills DevExpress lookup editors with code lists read from TRFWAPP.CVSTDCODES, one category per
' list, and reacts when the account category is confirmed. The suspension-flag handler picks one
' of two reason lists, and the HandleCreated handler loads the account categories. The Validating
' handler copies the chosen category into both grids and shifts their end dates by a month count
' it reads from the database. It then rebinds a subcategory editor owned by gco040_Customer_Det.
' Every query runs through the same steps, and each call writes a new value to the shared
' gs_RowNo; Option Compare Text makes each string test here case-insensitive.
Option Compare Text

Imports CCMService.Common
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors
Imports System.ComponentModel


Partial Public Class UsrSpecDet
    Inherits DevExpress.XtraEditors.XtraUserControl

    ''' <summary>
    ''' The reason list's DataSource is cleared first, so the Is Nothing guard below always passes
    ''' and each toggle queries again. Checked loads STATUSREASONONEINTERNET and unchecked loads
    ''' STATUSREASONONEDATA. Both bind staval as the display and the value member, so the value
    ''' picked is the description text, not cscode.
    ''' </summary>
    Private Sub chksuspentionflag_CheckStateChanged(sender As Object, e As EventArgs) Handles chksuspentionflag.CheckStateChanged
        Dim ls_Sql As String = ""
        Dim ins As String = String.Empty
        lesuspentionreason.Enabled = True
        lesuspentionreason.Properties.DataSource = Nothing
        If chksuspentionflag.Checked = True Then
            ls_Sql = ""
            Dim loutDT As DataTable = Nothing
            With lesuspentionreason.Properties
                If .DataSource Is Nothing Then

                    ls_Sql = ls_Sql & "SELECT cscode stcod , csvalue staval FROM TRFWAPP.CVSTDCODES WHERE CSCATG='STATUSREASONONEINTERNET'"


                    ' When encryption is on, a random Rnd value in [0,1), such as 0.7055475, is
                    ' appended as an SQL line comment. The database ignores it, but the statement
                    ' text changes on each call. The plain text is logged before EncryptSql and
                    ' the encrypted text after it.
                    If gs_Encryption = "Y" Then
                        gs_RowNo = CStr(Rnd())
                        ls_Sql = ls_Sql & " -- " & gs_RowNo
                        Logger.WriteLog(LogCategory.Query, "UsrSpecDet: org_ccboAccountCategory-> " & ls_Sql)

                        ls_Sql = CommonCryptoEngine.EncryptSql(ls_Sql, "<ENCRYPTION_KEY>")
                        Logger.WriteLog(LogCategory.Query, "UsrSpecDet: enc_ccboAccountCategory-> " & ls_Sql)
                    End If

                    .DataSource = fn_GetDataTable(ls_Sql, gs_Encryption)

                    .DisplayMember = "staval"
                    .ValueMember = "staval"
                    .ShowPopupShadow = False
                    ' With the text editor hidden, the user can only pick an entry from the list
                    ' and cannot type one.
                    .TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
                    .NullText = ""
                End If
            End With


        Else
            ls_Sql = ""
            Dim loutDT As DataTable = Nothing
            With lesuspentionreason.Properties
                If .DataSource Is Nothing Then

                    ls_Sql = ls_Sql & "SELECT cscode stcod , csvalue staval FROM TRFWAPP.CVSTDCODES WHERE CSCATG='STATUSREASONONEDATA'"


                    If gs_Encryption = "Y" Then
                        gs_RowNo = CStr(Rnd())
                        ls_Sql = ls_Sql & " -- " & gs_RowNo
                        Logger.WriteLog(LogCategory.Query, "UsrSpecDet: org_ccboAccountCategory-> " & ls_Sql)

                        ls_Sql = CommonCryptoEngine.EncryptSql(ls_Sql, "<ENCRYPTION_KEY>")
                        Logger.WriteLog(LogCategory.Query, "UsrSpecDet: enc_ccboAccountCategory-> " & ls_Sql)
                    End If

                    .DataSource = fn_GetDataTable(ls_Sql, gs_Encryption)

                    .DisplayMember = "staval"
                    .ValueMember = "staval"
                    .ShowPopupShadow = False
                    .TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
                    .NullText = ""
                End If
            End With

        End If


    End Sub




    ''' <summary>
    ''' Nothing changes unless the first test fails and the user answers Yes. e.Cancel is never set,
    ''' so validation never keeps focus in the editor.
    ''' </summary>
    Private Sub ccboAccountCategory_Validating(sender As Object, e As CancelEventArgs) Handles ccboAccountCategory.Validating
        Dim ls_Sql As String
        Dim ins As String
        If gco040_Customer_Det.ls_KRAPin = "" Or ga_UserRights(16) <> "" Then
        ElseIf XtraMessageBox.Show("", "", MessageBoxButtons.YesNo) = DialogResult.Yes Then
            Dim loutDT As DataTable
            Dim ld_StartDate As Date
            Dim ld_EndDate As Date
            Dim ln_Months As Integer
            Dim ls_Codes As String
            Dim li_Row As Integer
            ' The typed category is written into every row of both grids before any query runs, so
            ' these values stay even if a later step exits early.
            For li_Row = 0 To grvwcdd.RowCount - 1
                grvwcdd.SetRowCellValue(li_Row, "", ccboAccountCategory.Text)
            Next
            For li_OtherRow As Integer = 0 To grvwcddother.RowCount - 1
                grvwcddother.SetRowCellValue(li_OtherRow, "", ccboAccountCategory.Text)
            Next
            ls_Sql = ""
            ln_Months = 0
            ls_Sql = ""
            loutDT = Nothing
            ' Single quotes are doubled before the text is embedded, so Staff's becomes Staff''s.
            ls_Sql = "" & ccboAccountCategory.Text.ToString().Trim().Replace("'", "''") & ""
            If gs_Encryption = "Y" Then
                gs_RowNo = CStr(Rnd())
                ls_Sql = ls_Sql & " -- " & gs_RowNo
                Logger.WriteLog(LogCategory.Query, "UsrSpecDet: org_ccboAccountCategory-> " & ls_Sql)

                ls_Sql = CommonCryptoEngine.EncryptSql(ls_Sql, "<ENCRYPTION_KEY>")
                Logger.WriteLog(LogCategory.Query, "UsrSpecDet: enc_ccboAccountCategory-> " & ls_Sql)
            End If
            loutDT = DBConnection.ExecuteQuery(ls_Sql, gs_WebService, gs_UserName, gs_DBDetails(0), ins, gs_Encryption)
            ' The month count is read from the first result row. If neither entity branch matches,
            ' ln_Months stays 0 and each end date comes out equal to its start date.
            If loutDT.Rows.Count > 0 Then
                If gco040_Customer_Det.loUsrKRADetails.ctxtfhkraentity.Text = "" Then
                    ln_Months = CInt(loutDT.Rows(0)(""))
                ElseIf gco040_Customer_Det.loUsrKRADetails.ctxtfhkraentity.Text = "" Then
                    ln_Months = CInt(loutDT.Rows(0)(""))
                End If
                For li_Row = 0 To grvwcdd.RowCount - 1
                    ld_StartDate = CDate(grvwcdd.GetRowCellValue(li_Row, "").ToString())
                    ' AddMonths clamps to the month's last day, so the 31st of January plus one
                    ' month gives the last day of February. The round trip through ToString and
                    ' CDate follows the current culture.
                    ld_EndDate = CDate(ld_StartDate.AddMonths(ln_Months).ToString())
                    grvwcdd.SetRowCellValue(li_Row, "", ld_EndDate.ToString(""))
                Next
                For li_OtherRow As Integer = 0 To grvwcddother.RowCount - 1
                    ld_StartDate = CDate(grvwcddother.GetRowCellValue(li_OtherRow, "").ToString())
                    ld_EndDate = CDate(ld_StartDate.AddMonths(ln_Months).ToString())
                    grvwcddother.SetRowCellValue(li_OtherRow, "", ld_EndDate.ToString(""))
                Next
            End If
            ls_Sql = ""
            loutDT = Nothing
            ls_Codes = ""
            ' The subcategory list is rebuilt only when the grid has rows, using the focused row
            ' as the key.
            If grvwcdd.RowCount > 0 Then
                ls_Sql = "" & grvwcdd.GetRowCellValue(grvwcdd.FocusedRowHandle, "").ToString().Replace("'", "''") & ""
                If gs_Encryption = "Y" Then
                    gs_RowNo = CStr(Rnd())
                    ls_Sql = ls_Sql & " -- " & gs_RowNo
                    Logger.WriteLog(LogCategory.Query, "UsrSpecDet: org_ccboAccountCategory-> " & ls_Sql)

                    ls_Sql = CommonCryptoEngine.EncryptSql(ls_Sql, "<ENCRYPTION_KEY>")
                    Logger.WriteLog(LogCategory.Query, "UsrSpecDet: enc_ccboAccountCategory-> " & ls_Sql)
                End If
                loutDT = DBConnection.ExecuteQuery(ls_Sql, gs_WebService, gs_UserName, gs_DBDetails(0), ins, gs_Encryption)
                ' An empty result ends the handler quietly, but the category and dates already
                ' written to the grids stay.
                If loutDT Is Nothing OrElse loutDT.Rows.Count = 0 Then
                    Exit Sub
                ElseIf gco040_Customer_Det.loUsrKRADetails.ctxtfhkraentity.Text = "" Then
                    ls_Codes = CStr(loutDT.Rows(0)(""))
                ElseIf gco040_Customer_Det.loUsrKRADetails.ctxtfhkraentity.Text = "" Then
                    ls_Codes = CStr(loutDT.Rows(0)(""))
                Else
                    ' An entity text that matches neither branch shows a message and stops before
                    ' the subcategory editor is touched.
                    ShowMessage("", Nothing, MessageBoxButtons.OK, MessageBoxIcon.Asterisk, Nothing)
                    Exit Sub
                End If
                ls_Codes = ls_Codes.Replace("", "")
                ls_Sql = ""
                loutDT = Nothing
                ' The repository item belongs to gco040_Customer_Det. Clearing its DataSource
                ' forces a reload on every confirmed validation, and the new list then reaches
                ' every editor that uses this item.
                gco040_Customer_Det.rpchkcboSubCategory.DataSource = Nothing
                With gco040_Customer_Det.rpchkcboSubCategory
                    If .DataSource Is Nothing Then
                        ls_Sql = "" & ls_Codes & ""
                        If gs_Encryption = "Y" Then
                            gs_RowNo = CStr(Rnd())
                            ls_Sql = ls_Sql & " -- " & gs_RowNo
                            Logger.WriteLog(LogCategory.Query, "UsrSpecDet: org_ccboAccountCategory-> " & ls_Sql)

                            ls_Sql = CommonCryptoEngine.EncryptSql(ls_Sql, "<ENCRYPTION_KEY>")
                            Logger.WriteLog(LogCategory.Query, "UsrSpecDet: enc_ccboAccountCategory-> " & ls_Sql)
                        End If
                        .DataSource = fn_GetDataTable(ls_Sql, gs_Encryption)
                        .DisplayMember = ""
                        .ValueMember = ""
                        .ShowPopupShadow = False
                        .TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
                        .NullText = ""
                    End If
                End With
                ' Attaching the rebuilt item to the grid column makes the cells of that column
                ' edit with the new subcategory list.
                grvwcdd.Columns("").ColumnEdit = gco040_Customer_Det.rpchkcboSubCategory
            End If
        End If
    End Sub


    ''' <summary>
    ''' The Is Nothing guard means the ACCCAT list is queried, and its columns added, only while no
    ''' DataSource is set. A handle that is created again after a successful load does not query
    ''' again or add the columns twice.
    ''' </summary>
    Private Sub ccboAccountCategory_HandleCreated(sender As Object, e As EventArgs) Handles ccboAccountCategory.HandleCreated
        Dim ls_Sql As String = ""
        Dim ins As String = ""
        Try


            With ccboAccountCategory
                If .Properties.DataSource Is Nothing Then

                    ls_Sql = ls_Sql & "SELECT cscode stcod , csvalue staval FROM TRFWAPP.CVSTDCODES WHERE CSCATG='ACCCAT'"


                    If gs_Encryption = "Y" Then
                        gs_RowNo = CStr(Rnd())
                        ls_Sql = ls_Sql & " -- " & gs_RowNo
                        Logger.WriteLog(LogCategory.Query, "UsrSpecDet: org_ccboAccountCategory-> " & ls_Sql)

                        ls_Sql = CommonCryptoEngine.EncryptSql(ls_Sql, "<ENCRYPTION_KEY>")
                        Logger.WriteLog(LogCategory.Query, "UsrSpecDet: enc_ccboAccountCategory-> " & ls_Sql)
                    End If

                    ' The editor binds to the table's DefaultView. If the query or the binding
                    ' throws, the catch below reports the error and the DataSource stays Nothing,
                    ' so the next handle creation tries again.
                    .Properties.DataSource = DBConnection.ExecuteQuery(ls_Sql, gs_WebService, gs_UserName, gs_DBDetails(0), ins, gs_Encryption).DefaultView

                    .Properties.ShowPopupShadow = False
                    ' AutoComplete fills in the first matching entry as the user types. Because
                    ' the popup never opens on its own, the user must open it, and Space closes
                    ' it.
                    .Properties.SearchMode = SearchMode.AutoComplete
                    .Properties.ShowDropDown = ShowDropDown.Never
                    .Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)
                    ' Both value and display use staval, so the code column only shows in the
                    ' popup as extra information.
                    .Properties.Columns.Add(New LookUpColumnInfo("staval", 20, "Account Category"))
                    .Properties.Columns.Add(New LookUpColumnInfo("stcod", 20, "Account Code"))
                    .Properties.DisplayMember = "staval"
                    .Properties.ValueMember = "staval"
                End If
            End With


        Catch ex As Exception
            ShowError(ex, Nothing)
        End Try
    End Sub
End Class
