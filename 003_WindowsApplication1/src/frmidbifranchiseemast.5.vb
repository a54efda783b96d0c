' Checks the franchisee code and name fields on a DevExpress form and opens context help on F1.
' The key handler picks a help topic from the name of the control that raised the event. The two
' lost-focus handlers run only while blnloadvalue is False and only in the modes held in cZAction;
' when a check fails they show an error box and put focus back on the field. The code check also
' queries the franchise master table through GetRecordset to reject a code already in use. Option
' Compare Text makes the mode and control-name comparisons case-insensitive.
Option Compare Text
Imports DevExpress.XtraEditors
Imports DevExpress.XtraNavBar
Imports CCMService.Authentication
Imports CCMService.Entity
Imports System.Data.OleDb
Imports System.Windows
Imports CCMService.Common
Imports DevExpress.XtraGrid.Columns
Partial Public Class frmidbifranchiseemast
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Current form mode, which the handlers test for "Add" or "Edit" (so "add" also matches).
    ''' </summary>
    Dim cZAction As String
    ''' <summary>
    ''' While True, both lost-focus validations return without checking anything.
    ''' </summary>
    Dim blnloadvalue As Boolean

    Private Sub Frmidbifranchiseemast_KeyDown(sender As Object, e As KeyEventArgs)
        Try
            Select Case e.KeyCode
                Case Keys.F1

                    ' sender is late-bound, so Name is read at run time. Each listed name maps to
                    ' one help key, and three names share cKey5. A name not listed shows no help.
                    Select Case sender.Name
                        Case "True"
                            Help.ShowHelp(Me, Application.StartupPath & cFilename, HelpNavigator.TopicId, cKey1)
                        Case "AllControls10"
                            Help.ShowHelp(Me, Application.StartupPath & cFilename, HelpNavigator.TopicId, cKey2)
                        Case "AllControls20"
                            Help.ShowHelp(Me, Application.StartupPath & cFilename, HelpNavigator.TopicId, cKey3)
                        Case "AllControls50"
                            Help.ShowHelp(Me, Application.StartupPath & cFilename, HelpNavigator.TopicId, cKey4)
                        Case "AllControls60", "AllControls150", "CheckListBox20"
                            Help.ShowHelp(Me, Application.StartupPath & cFilename, HelpNavigator.TopicId, cKey5)
                        Case "CheckListBox50"
                            Help.ShowHelp(Me, Application.StartupPath & cFilename, HelpNavigator.TopicId, cKey6)
                        Case "CheckListBox60"
                            Help.ShowHelp(Me, Application.StartupPath & cFilename, HelpNavigator.TopicId, cKey7)

                        Case "CheckBox20"
                            Help.ShowHelp(Me, Application.StartupPath & cFilename, HelpNavigator.TopicId, cKey8)
                        Case "CheckBox50"
                            Help.ShowHelp(Me, Application.StartupPath & cFilename, HelpNavigator.TopicId, cKey9)
                        Case "CheckBox60"
                            Help.ShowHelp(Me, Application.StartupPath & cFilename, HelpNavigator.TopicId, cKey10)
                        Case "CheckBox150"
                            Help.ShowHelp(Me, Application.StartupPath & cFilename, HelpNavigator.TopicId, cKey11)

                        Case "RadioGroup20"
                            Help.ShowHelp(Me, Application.StartupPath & cFilename, HelpNavigator.TopicId, cKey12)
                        Case "RadioGroup50"
                            Help.ShowHelp(Me, Application.StartupPath & cFilename, HelpNavigator.TopicId, cKey13)
                        Case "RadioGroup60"
                            Help.ShowHelp(Me, Application.StartupPath & cFilename, HelpNavigator.TopicId, cKey14)
                        Case "RadioGroup150"
                            Help.ShowHelp(Me, Application.StartupPath & cFilename, HelpNavigator.TopicId, cKey15)
                    End Select
            End Select
        Catch ex As Exception
            ' Any exception, such as a sender with no Name member, goes to ErrorMessage and does
            ' not leave the handler.
            ErrorMessage(ex, Me)
        End Try

    End Sub

    ''' <summary>
    ''' The code is checked only in Add mode. A blank entry exits early, so the special-character
    ''' and duplicate checks never run on empty text.
    ''' </summary>
    Private Sub ctxtFranchiseeCode_LostFocus(sender As Object, e As EventArgs)
        If Not blnloadvalue Then
            If cZAction = "Add" Then
                If ctxtFranchiseeCode.Text.Trim = "" Then
                    Dim dlgres = XtraMessageBox.Show("Franchisee Code Cannot be blank", Header + Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    ctxtFranchiseeCode.Focus()
                    Exit Sub
                End If

                If HaveSpecialChar(ctxtFranchiseeCode.Text) Then
                    Dim dlgres = XtraMessageBox.Show("Special Character Not Allowed", Header + Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    ctxtFranchiseeCode.Focus()
                Else
                    ' FranchiseeCodeExist returns False when it finds a duplicate and has already
                    ' shown its own message, so this line only moves focus back.
                    If Not FranchiseeCodeExist(ctxtFranchiseeCode.Text) Then
                        ctxtFranchiseeCode.Focus()
                    End If
                End If
            End If
        End If
    End Sub

    Public Function FranchiseeCodeExist(cFranchiseeCode As String) As Boolean
        Dim dtExists As DataTable
        Dim sSQL As Object, cErrormsg As String = ""
        sSQL = ""
        ' Hyphens are stripped on both sides, so "AB-12" and "AB12" count as the same code. Single
        ' quotes in the input are doubled to keep the SQL literal intact.
        sSQL = sSQL & "select * from zensatro.ldcfranchisemaster where replace(CODE,'-','')"
        sSQL = sSQL & (" = replace('" & cFranchiseeCode.Trim.Replace("'", "''") & "','-','')")
        ' When the flag is "Y", an always-true comparison of a random value with itself is
        ' appended. This changes the statement text on each call without changing the rows. The
        ' SQL is logged, encrypted, and the same flag is passed on to GetRecordset.
        If cEncryptString = "Y" Then
            gRandomValues = Rnd()
            sSQL = sSQL & (" and '" & gRandomValues & "' = '" & gRandomValues & "'")
            Logger.WriteLog(LogCategory.Data, "SQL Syntax: " & sSQL)
            sSQL = CommonCryptoEngine.EncryptSql(sSQL, "SQL_ENCRYPTION_KEY")
            Logger.WriteLog(LogCategory.Data, "SQL after encryption : " & sSQL)
        End If
        dtExists = GetRecordset(sSQL, gConnectionString, gDbUserName, gDbServers(0), cErrormsg, cEncryptString)

        ' True means no row matched, so the code is free to use. A match shows an error and
        ' returns False.
        If dtExists.Rows.Count > 0 Then
            Dim dlgres = XtraMessageBox.Show("Franchisee Code Already Exist", Header + Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
            ctxtFranchiseeCode.Focus()
            Return False
        Else
            Return True
        End If
    End Function

    Private Sub ctxtFranchiseeName_LostFocus(sender As Object, e As EventArgs)
        If Not blnloadvalue Then
            ' Unlike the code, the name is checked in both Add and Edit modes.
            If cZAction = "Add" Or cZAction = "Edit" Then
                If ctxtFranchiseeName.Text.Trim = "" Then
                    XtraMessageBox.Show("Franchisee Name Cannot be blank", Header + Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    ctxtFranchiseeName.Focus()
                    Exit Sub
                End If
                ' The blank check above leaves at least one character after Trim, so Substring(0,
                ' 1) always has a character to read. A leading digit is caught before the
                ' special-character test, so only one message appears.
                If IsNumeric(ctxtFranchiseeName.Text.Trim.Substring(0, 1)) Then
                    Dim dlgres = XtraMessageBox.Show("Franchisee Name Cannot Start with numeric Values", Header + Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    ctxtFranchiseeName.Focus()
                ElseIf HaveSpecialChar(ctxtFranchiseeName.Text) Then
                    Dim dlgres = XtraMessageBox.Show("Special Character Not Allowed", Header + Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    ctxtFranchiseeName.Focus()
                End If
            End If
        End If
    End Sub

End Class
