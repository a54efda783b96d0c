' Checks the nominee aadhaar text boxes and fills two lookup editors from SETUPDETAIL rows. The
' validation handler rejects masked or short entries by showing a message and returning focus to
' the box, and in RMAN mode it compares each box with its own masked number on frmPersonalisation.
' The lookup handlers load their data once, when the control's handle is created, and optionally
' encrypt the query first. All three share the global connection, encryption flag and random-key
' state.
Option Compare Text
Imports CCMService
Imports CCMService.Common
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.DXErrorProvider
Imports DevExpress.Utils
Imports System.Windows.Forms
Partial Public Class UsrNSDLDetails
    Inherits DevExpress.XtraEditors.XtraUserControl

    Private Sub ctxtnsdlnomaadhaarid_Validated(sender As Object, e As EventArgs) Handles ctxtnsdl1stnomaadhaarid.Validated, ctxtnsdl2ndnomaadhaarid.Validated, ctxtnsdl3rdnomaadhaarid.Validated
        ' Blank input is accepted silently, so the nominee aadhaar stays optional.
        If sender.text.Trim = "" Then
            Exit Sub
        End If
        Dim ck As Integer
        ' With CompareMethod.Text the search ignores case, so either "x" or "X" counts as a mask
        ' character and position 0 means none was found.
        ck = InStr(sender.text, "x", CompareMethod.Text)
        If ck > 0 Then
            Dim sc As DialogResult = XtraMessageBox.Show("Please enter the aadhaar number without any mask !!", "iΔ-Sys")
            sender.Focus()
            Exit Sub
        ElseIf sender.text.Trim.ToString.Length < 12 Then
            Dim sc As DialogResult = XtraMessageBox.Show("Please enter correct aadhaar number !!", "iΔ-Sys")
            sender.Focus()
            Exit Sub
        End If
        ' The sender's control name picks which frmPersonalisation mask field the entry is
        ' compared with.
        If gParameters(16) = "RMAN" Then
            If sender.Name = "ctxtnsdl1stnomaadhaarid" Then
                If My.Forms.frmPersonalisation.mcnsdl1nmmaskaadharnumber <> sender.text And sender.Text.Contains("X") Then
                    XtraMessageBox.Show("Entered aadhaar number does not match the masked aadhaar number !!", "iΔ-Sys")
                    sender.Focus()
                    Exit Sub
                End If
            ElseIf sender.Name = "ctxtnsdl2ndnomaadhaarid" Then
                If My.Forms.frmPersonalisation.mcnsdl2nmmaskaadharnumber <> sender.text And sender.Text.Contains("X") Then
                    Dim sc As DialogResult = XtraMessageBox.Show("Entered aadhaar number does not match the masked aadhaar number !!", "iΔ-Sys")
                    sender.Focus()
                    Exit Sub
                End If
            ElseIf sender.Name = "ctxtnsdl3rdnomaadhaarid" Then
                If My.Forms.frmPersonalisation.mcnsdl3nmmaskaadharnumber <> sender.text And sender.Text.Contains("X") Then
                    Dim sc As DialogResult = XtraMessageBox.Show("Entered aadhaar number does not match the masked aadhaar number !!", "iΔ-Sys")
                    sender.Focus()
                    Exit Sub
                End If
            Else
            End If
        Else
        End If

    End Sub


    Private Sub lensdlbankstatus_HandleCreated(sender As Object, e As EventArgs) Handles lensdlbankstatus.HandleCreated
        Dim vendorsql As String = ""
        Dim errmsg As String = ""
        Try
            With sender
                ' Loading only while DataSource is empty keeps a repeated HandleCreated from
                ' adding the column twice and from querying again.
                If .Properties.DataSource Is Nothing Then
                    ' The query omits status code '80' from the choices.
                    vendorsql = vendorsql + "SELECT CODE ,DESCRIPTION FROM SETUPDETAIL WHERE CODEID='IFM-B-STS' AND CODE <> '80'"
                    If gEncryptFlag = 1 Then
                        ' A random value is appended as a SQL line comment, which the database
                        ' ignores. The query is logged as plain text before encryption.
                        gRandomKey = CStr(Rnd())
                        vendorsql = vendorsql + " --" + gRandomKey
                        Common.Logger.WriteLog(LogCategory.SQLView, "SQL : " + vendorsql)
                        vendorsql = CommonCryptoEngine.EncryptSql(vendorsql, "ENCRYPTION_KEY")
                    End If
                    .Properties.Columns.Add(New LookUpColumnInfo("DESCRIPTION", 10, "Bank Status"))
                    ' The errmsg filled by GetDataTable is not checked here. A thrown exception
                    ' goes to LogException and leaves the lookup unbound.
                    .Properties.DataSource = GetDataTable(vendorsql, gConnectionString, gDatabaseType, gServerList(0), errmsg, gEncryptFlag).DefaultView
                    .Properties.DisplayMember = "DESCRIPTION"
                    ' Display and value members are both DESCRIPTION, so EditValue holds the
                    ' status text rather than its code.
                    .Properties.ValueMember = "DESCRIPTION"
                    .Properties.ShowHeader = False
                    .Properties.BestFit()
                    .Properties.SearchMode = SearchMode.AutoComplete
                End If
            End With

        Catch ex As Exception
            LogException(ex, Nothing)
        End Try
    End Sub

    Private Sub lensdlkartagender_HandleCreated(sender As Object, e As EventArgs) Handles lensdlkartagender.HandleCreated
        Dim vendorsql As String = ""
        Dim errmsg As String = ""
        Try
            With sender
                If .Properties.DataSource Is Nothing Then
                    vendorsql = vendorsql + "SELECT CODE ,DESCRIPTION FROM SETUPDETAIL WHERE CODEID='RECP-ST1-00-09'"
                    If gEncryptFlag = 1 Then
                        gRandomKey = CStr(Rnd())
                        vendorsql = vendorsql + " --" + gRandomKey
                        Common.Logger.WriteLog(LogCategory.SQLView, "SQL : " + vendorsql)
                        vendorsql = CommonCryptoEngine.EncryptSql(vendorsql, "ENCRYPTION_KEY")
                    End If
                    .Properties.Columns.Add(New LookUpColumnInfo("DESCRIPTION", 10, "Gender"))
                    .Properties.DataSource = GetDataTable(vendorsql, gConnectionString, gDatabaseType, gServerList(0), errmsg, gEncryptFlag).DefaultView
                    .Properties.DisplayMember = "DESCRIPTION"
                    ' Unlike the bank status lookup, EditValue holds the CODE while the
                    ' DESCRIPTION is shown.
                    .Properties.ValueMember = "CODE"
                    .Properties.ShowHeader = False
                    .Properties.BestFit()
                    .Properties.SearchMode = SearchMode.AutoComplete
                End If
            End With

        Catch ex As Exception
            LogException(ex, Nothing)
        End Try
    End Sub
End Class
