' Option Compare Text makes string comparisons such as the blank checks below case-insensitive.
' The code wires up the NSDL details controls: lookup editors fill themselves from the database
' the first time their window handle is created, the co-parcener grid grows a row when its last
' row is validated, and text editors check or filter their input. Every lookup load follows the
' same path: build SQL, optionally salt it with gblRandomstring, log it and encrypt it when
' gblEncryptString is 1, then call ClsDataAccess.GetDataTable with the shared global connection
' settings and gblDataSources(0).
Option Compare Text

Imports System.Data.OleDb
Imports DevExpress.XtraScheduler.Reporting
Imports DevExpress.XtraReports.UI
Imports CCMService.Common
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports DevExpress.Data.Filtering
Imports DevExpress.XtraEditors.Controls
Imports CCMService.BusinessLayer
Imports DevExpress.XtraEditors.Repository
Imports System.Linq
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.Utils
Imports Oracle.ManagedDataAccess.Client
Imports DevExpress.XtraRichEdit
Imports DevExpress.XtraRichEdit.API.Native
Imports DevExpress.XtraSpreadsheet
Imports DevExpress.Utils.Controls
Imports DevExpress.XtraGrid.Views.Base
Imports System.ComponentModel

Partial Public Class UsrNSDLDetails
    Inherits DevExpress.XtraEditors.XtraUserControl

    ''' <summary>
    ''' One handler serves three reason lookups. Sender is late-bound, so .Properties is resolved at
    ''' run time, and the DataSource check means the list is queried only on the first handle
    ''' creation.
    ''' </summary>
    Private Sub lensdlNonuploadedReson_HandleCreated(sender As Object, e As EventArgs) Handles leNsdlNonuploadedReson.HandleCreated, leNsdlthNonuploadedReson.HandleCreated, leNsdlshNonuploadedReson.HandleCreated
        Dim cstrSql As String = ""
        Dim lvarValue As String = ""
        Try
            With sender
                If .Properties.DataSource Is Nothing Then

                    cstrSql += "select * from mstsreasonnonupload_nsdl "

                    ' The random value from Rnd() is appended before logging and encryption. The
                    ' same gblEncryptString flag is passed to GetDataTable alongside the query.
                    If gblEncryptString = 1 Then
                        gblRandomstring = CStr(Rnd())
                        cstrSql = cstrSql & "" & gblRandomstring
                        Logger.WriteLog(LogCategory.Sql, "" & cstrSql)
                        cstrSql = CommonCryptoEngine.EncryptSql(cstrSql, "<sql-encryption-key>")
                    End If

                    ' Only reasondesc is shown in the popup, while nreason_id becomes the stored
                    ' EditValue.
                    .Properties.Columns.Add(New LookUpColumnInfo("reasondesc", 20, ""))
                    .Properties.DataSource = ClsDataAccess.GetDataTable(cstrSql, gblConnectionString, gblProviderName, gblDataSources(0), lvarValue, gblEncryptString).DefaultView
                    .Properties.DisplayMember = "reasondesc"
                    .Properties.ValueMember = "nreason_id"
                    .Properties.ShowPopupShadow = False
                    .Properties.BestFit()
                    .Properties.SearchMode = SearchMode.AutoComplete

                End If
            End With
        Catch ex As Exception
            ShowException(ex, Nothing)
        End Try
    End Sub
    ''' <summary>
    ''' Returns early when ocsmparties has a blank co-parcener title, so no row is added then.
    ''' </summary>
    Private Sub grvwnsdlcoparcener_ValidateRow(sender As Object, e As ValidateRowEventArgs) Handles grvwnsdlcoparcener.ValidateRow
        Try

            If ocsmparties.ccopartitle = "" Then
                Exit Sub
            End If

            ' Handles are compared with RowCount - 1. For example, with 3 rows, focus on handle 2
            ' adds a fourth row.
            If grvwnsdlcoparcener.FocusedRowHandle = grvwnsdlcoparcener.RowCount - 1 Then
                grvwnsdlcoparcener.AddNewRow()
                ' UpdateCurrentRow commits the added row, and focus then moves to the new last
                ' row.
                Dim ltemp As Boolean = grvwnsdlcoparcener.UpdateCurrentRow()
                grvwnsdlcoparcener.FocusedRowHandle = grvwnsdlcoparcener.RowCount - 1
            End If

        Catch ex As Exception
            ShowException(ex, Nothing)
        End Try
    End Sub
    Private Sub ctxtnsdlkartaaadharno_Validating(sender As Object, e As CancelEventArgs) Handles ctxtnsdlkartaaadharno.Validating

        If ctxtnsdlkartaaadharno.Text.Trim = "" Then
            Exit Sub
        End If

        ' InStr gives a 1-based position, or 0 when there is no dot. For example, "1234.5678"
        ' gives 5, so the message is shown.
        Dim position As Integer = InStr(ctxtnsdlkartaaadharno.Text, ".", CompareMethod.Text)

        If position > 0 Then

            Dim dg As DialogResult = XtraMessageBox.Show("Only Numeric value allow Seprated by dots..", "AADHAR")
            ctxtnsdlkartaaadharno.Focus()
            Exit Sub

        End If

        ' The length is taken after trimming. For example, an 11-character entry shows the
        ' message, and 12 or more characters pass this check.
        If ctxtnsdlkartaaadharno.Text.Trim.ToString.Length < 12 Then
            Dim dg As DialogResult = XtraMessageBox.Show("length can't be less then 12..", "AADHAR")
            ctxtnsdlkartaaadharno.Focus()
            Exit Sub

        Else

        End If

    End Sub
    ''' <summary>
    ''' The dual union puts a '-1' / '--Select--' placeholder row ahead of the visible NAME-type
    ''' reasons.
    ''' </summary>
    Private Sub lensdlhufchangenamereason_HandleCreated(sender As Object, e As EventArgs) Handles lensdlhufchangenamereason.HandleCreated
        Dim cstrSql As String = ""
        Dim lvarValue As String = ""
        cstrSql = "Select '-1' as reason_id,'--Select--' as reasondesc from dual union all "
        cstrSql = cstrSql & "select reason_id,reasondesc from reason  where visible=1 and reasontype = 'NAME'  "

        With lensdlhufchangenamereason
            ' Returns when the list is already bound, so the query runs only on the first handle
            ' creation.
            If .Properties.DataSource IsNot Nothing Then Exit Sub

            If gblEncryptString = 1 Then
                gblRandomstring = CStr(Rnd())
                cstrSql = cstrSql & "" & gblRandomstring
                Logger.WriteLog(LogCategory.Sql, "" & cstrSql)
                cstrSql = CommonCryptoEngine.EncryptSql(cstrSql, "<sql-encryption-key>")
            End If

            ' Binds the DataTable itself, whereas the other lookups here bind its DefaultView.
            .Properties.DataSource = ClsDataAccess.GetDataTable(cstrSql, gblConnectionString, gblProviderName, gblDataSources(0), lvarValue, gblEncryptString)
            .Properties.DisplayMember = "reasondesc"
            .Properties.ValueMember = "reason_id"
            .Properties.SearchMode = SearchMode.AutoComplete
            ' The popup never opens on its own; typing completes the text through AutoComplete.
            .Properties.ShowDropDown = ShowDropDown.Never
            .Properties.ShowPopupShadow = False

            .Properties.Columns.Add(New LookUpColumnInfo("reason_id", 10, "reasondesc"))

            .Properties.Columns.Add(New LookUpColumnInfo("reasondesc", 20, "Reasondesc"))

        End With
    End Sub
    Private Sub ctxtnoofcoparceners_KeyPress(sender As Object, e As KeyPressEventArgs) Handles ctxtnoofcoparceners.KeyPress
        Try

            Dim lcls As New clsValidate.CustomValidationRule

            ' The editor's EditMask with "#" appended is passed to
            ' clsValidate.CustomValidationRule. A keystroke that fails is blanked so it is not
            ' entered.
            Dim lvar As Boolean = lcls.Validate(sender, e.KeyChar, sender.Properties.EditMask & "#", "", False)

            If lvar = False Then

                e.KeyChar = ""

            End If
        Catch ex As Exception
            ShowException(ex, Nothing)
        End Try
    End Sub
    ''' <summary>
    ''' A non-blank UPID clears the chosen non-upload reason, and a blank one leaves it as it is.
    ''' </summary>
    Private Sub ctxtnsdlupid_Validating(sender As Object, e As CancelEventArgs) Handles ctxtnsdlupid.Validating
        If ctxtnsdlupid.Text.Trim = "" Then
            Exit Sub
        Else
            Me.leNsdlNonuploadedReson.EditValue = Nothing
        End If
    End Sub
    ''' <summary>
    ''' Shared by the country and foreign-country lookups, with the same load-once guard. "order by
    ''' 1" sorts by options_code.
    ''' </summary>
    Private Sub lensdlcountry_HandleCreated(sender As Object, e As EventArgs) Handles lensdlcountry.HandleCreated, lensdlforeigncountry.HandleCreated
        Dim cstrSql As String = ""
        Dim lvarValue As String = ""
        Try

            With sender

                If .Properties.DataSource Is Nothing Then

                    cstrSql += "Select options_code,options_desc from options where option_groupcode='COUNTRY' order by 1 "

                    If gblEncryptString = 1 Then
                        gblRandomstring = CStr(Rnd())
                        cstrSql = cstrSql & "" & gblRandomstring
                        Logger.WriteLog(LogCategory.Sql, "" & cstrSql)
                        cstrSql = CommonCryptoEngine.EncryptSql(cstrSql, "<sql-encryption-key>")
                    End If

                    ' The 40-wide description column comes first and the 3-wide code column
                    ' second. The code is the EditValue.
                    .Properties.Columns.Add(New LookUpColumnInfo("options_desc", 40, ""))
                    .Properties.Columns.Add(New LookUpColumnInfo("options_code", 3, ""))
                    .Properties.DataSource = ClsDataAccess.GetDataTable(cstrSql, gblConnectionString, gblProviderName, gblDataSources(0), lvarValue, gblEncryptString).DefaultView
                    .Properties.DisplayMember = "options_desc"
                    .Properties.ValueMember = "options_code"
                    .Properties.ShowPopupShadow = False
                    .Properties.BestFit()
                    .Properties.SearchMode = SearchMode.AutoComplete

                End If

            End With

        Catch ex As Exception
            ShowException(ex, Nothing)
        End Try
    End Sub
End Class
