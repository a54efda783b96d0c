' Checks the Aadhaar numbers typed into three nominee fields, and fills two lookup editors, bank
' frozen type and gender, from database tables the first time each control's handle is created.
' The validator runs when a nominee field loses focus; on a failure it shows a message and puts
' focus back on that field. Both loaders use the same sequence: build the SELECT, optionally tag
' and encrypt it, fetch it through GetDatatable with the global connection settings, then bind its
' DefaultView. Option Compare Text makes the =, <> and InStr comparisons below case-insensitive.
Option Compare Text
Imports System.Data.OleDb
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid
Imports DevExpress.Utils
Imports System.Drawing.Printing
Imports DevExpress.XtraBars
Imports DevExpress.XtraNavBar
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports CCMService.Common
Partial Public Class UsrNSDLDetailsMOD
    Inherits DevExpress.XtraEditors.XtraUserControl

    ''' <summary>
    ''' One handler serves all three nominee fields, and sender is late-bound, so Text, EditValue,
    ''' Name and Focus are resolved at run time. An empty or blank entry is accepted unchecked. Each
    ''' failed check exits at once, so a later check runs only when the earlier ones pass.
    ''' </summary>
    Private Sub ctxtnsdlnomaadhaarid_Validated(sender As Object, e As EventArgs) Handles ctxtnsdl1stnomaadhaarid.Validated, ctxtnsdl2ndnomaadhaarid.Validated, ctxtnsdl3rdnomaadhaarid.Validated
        If sender.Text.Trim = "" Then
            Exit Sub

        End If
        If InStr(sender.Text, "-") > 0 Then
            Dim DR As DialogResult

            DR = XtraMessageBox.Show("Please Enter Aadhaar without -", "Valid")
            sender.Focus()
            Exit Sub
        End If
        ' The length is measured after trimming, so eleven characters fail, while twelve or more
        ' pass this check.
        If sender.Text.Trim.ToString.Length < 12 Then
            Dim DR As DialogResult

            DR = XtraMessageBox.Show("Please Enter Aadhaar Number of 12 Digit ", "Valid")
            sender.Focus()
            Exit Sub
        End If
        ' The masked-value check applies only when config entry 16 is DRADEVIA.
        If BaseForm.gArrConfig(16) = "DRADEVIA" Then
            ' The field's Name decides which nominee's stored masked value is compared. The <>
            ' ignores case, but StartsWith does not. For example, text that begins with eight X's
            ' and equals the stored value passes, while a different text with the same prefix
            ' fails.
            If sender.Name = "ctxtnsdl1stnomaadhaarid" Then
                ' This matches text that begins with eight X's. Such a value passes only if it
                ' equals this nominee's mcnsdl1nmmaskaadharnumber.
                If BaseForm.Baseui.mcnsdl1nmmaskaadharnumber <> sender.Text And sender.EditValue.StartsWith("XXXXXXXX") Then
                    XtraMessageBox.Show("Please Enter Valid Aadhaar", "Valid")
                    sender.Focus()
                    Exit Sub
                End If
            ElseIf sender.Name = "ctxtnsdl2ndnomaadhaarid" Then
                If BaseForm.Baseui.mcnsdl2nmmaskaadharnumber <> sender.Text And sender.EditValue.StartsWith("XXXXXXXX") Then
                    Dim DR As DialogResult
                    DR = XtraMessageBox.Show("Please Enter Valid Aadhaar", "Valid")
                    sender.Focus()
                    Exit Sub
                End If
            ElseIf sender.Name = "ctxtnsdl3rdnomaadhaarid" Then

                If BaseForm.Baseui.mcnsdl3nmmaskaadharnumber <> sender.Text And sender.EditValue.StartsWith("XXXXXXXX") Then
                    Dim DR As DialogResult
                    DR = XtraMessageBox.Show("Please Enter Valid Aadhaar", "Valid")
                    sender.Focus()
                    Exit Sub
                End If
            End If

        End If

    End Sub

    ''' <summary>
    ''' The load is guarded by dataSource Is Nothing, so a re-created handle does not query again or
    ''' add a second column. If the fetch throws before the assignment, dataSource stays Nothing and
    ''' the next handle creation retries.
    ''' </summary>
    Private Sub lensdlbankstatus_HandleCreated(snder As Object, e As EventArgs) Handles lensdlbankstatus.HandleCreated
        Dim strsql As String = ""
        Dim strerror As String = ""
        Try
            With snder
                If .Properties.dataSource Is Nothing Then
                    strsql = strsql & " SELECT BANK_FROZEN_TYP.BANK_FRZ_TYP_ID,"
                    strsql = strsql & " BANK_FROZEN_TYP.BANK_FRZ_TYP_NM"
                    strsql = strsql & " FROM BANK_FROZEN_TYP "
                    strsql = strsql & " ORDER BY BANK_FROZEN_TYP.BANK_FRZ_TYP_NM "
                    ' With encryption on, a random number from Rnd is stored in gstrSqlToken and
                    ' appended as an SQL line comment before encrypting, so the token is part of
                    ' the encrypted text. The query is logged both before and after encryption.
                    If BaseForm.gstrEncryptSql = "Y" Then
                        BaseForm.gstrSqlToken = CStr(Rnd())
                        strsql = strsql & " --" & BaseForm.gstrSqlToken
                        Logger.WriteLog(LogCategory.Debug, "SQL : " & strsql)
                        strsql = CommonCryptoEngine.EncryptSql(strsql, "<SQL_ENCRYPTION_KEY>")
                        Logger.WriteLog(LogCategory.Debug, "Encrypted SQL : " & strsql)
                    End If
                    ' The query always goes to the first entry of garrDbServer, and the same
                    ' encryption flag is passed on with it.
                    .Properties.dataSource = GetDatatable(strsql, BaseForm.gstrConnectionString, BaseForm.gstrProvider, BaseForm.garrDbServer(0), strerror, BaseForm.gstrEncryptSql).DefaultView
                    ' Only the ID column is added and shown, although rows are ordered by name.
                    ' Display and value are both the ID, so AutoComplete matches typed codes, not
                    ' names.
                    .Properties.Columns.Add(New LookUpColumnInfo("BANK_FRZ_TYP_ID", 10, "Code"))
                    .Properties.DisplayMember = "BANK_FRZ_TYP_ID"
                    .Properties.ValueMember = "BANK_FRZ_TYP_ID"
                    .Properties.ShowHeader = False
                    .Properties.BestFit()
                    .Properties.SearchMode = SearchMode.AutoComplete
                End If
            End With

        Catch ex As Exception
            BaseForm.ShowError(ex, Nothing)

        End Try


    End Sub

    ''' <summary>
    ''' Uses the same lazy, guarded load as the bank-status editor, with the GENDER table; the ID is
    ''' again both the displayed and the stored value.
    ''' </summary>
    Private Sub lensdlkartagender_HandleCreated(snder As Object, e As EventArgs) Handles lensdlkartagender.HandleCreated

        Dim strsql As String = ""
        Dim strerror As String = ""
        Try
            With snder
                If .Properties.dataSource Is Nothing Then
                    strsql = strsql & " SELECT GENDER.GNDR_ID,"
                    strsql = strsql & " GENDER.GNDR_NM"
                    strsql = strsql & " FROM GENDER "
                    strsql = strsql & " ORDER BY GENDER.GNDR_NM "
                    If BaseForm.gstrEncryptSql = "Y" Then
                        BaseForm.gstrSqlToken = CStr(Rnd())
                        strsql = strsql & " --" & BaseForm.gstrSqlToken
                        Logger.WriteLog(LogCategory.Debug, "SQL : " & strsql)
                        strsql = CommonCryptoEngine.EncryptSql(strsql, "<SQL_ENCRYPTION_KEY>")
                        Logger.WriteLog(LogCategory.Debug, "Encrypted SQL : " & strsql)
                    End If

                    .Properties.dataSource = GetDatatable(strsql, BaseForm.gstrConnectionString, BaseForm.gstrProvider, BaseForm.garrDbServer(0), strerror, BaseForm.gstrEncryptSql).DefaultView
                    .Properties.Columns.Add(New LookUpColumnInfo("GNDR_ID", 10, "Code"))
                    .Properties.DisplayMember = "GNDR_ID"
                    .Properties.ValueMember = "GNDR_ID"
                    .Properties.ShowHeader = False
                    .Properties.BestFit()
                    .Properties.SearchMode = SearchMode.AutoComplete
                End If
            End With

        Catch ex As Exception
            BaseForm.ShowError(ex, Nothing)

        End Try
    End Sub


End Class
