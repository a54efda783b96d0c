' Loads the rejected-bill rows for the JV export form, shows them in the reject grid and, if none
' of them is still open, runs one existence check for each row of dvDetails. rejectDetails builds
' the base query from clsScript and optionally encrypts it. It runs the query through
' clsScriptExecute.Script_Execute and keeps the result in dtrejectionData. It then scans the
' isclosed column. The form-level flag boolJVinccm gates the per-row checks, and the export type
' chosen in cmbJVexporttype decides which columns each check filters on.
Option Compare Text

Imports System.Data.OleDb
Imports System.Math
Imports System.Text.Json
Imports CCMService.Entity
Imports System.ServiceModel
Imports CCMService.Common
Imports CCMService.Authentication

Partial Public Class frmJVFileExport
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Detail rows read one by one in rejectDetails; they need the columns "Employee Code", "Loc
    ''' Code" and "CAC Code", and "ObjectHead" as well for the Account type. This table is read only
    ''' when boolJVinccm is still True after the isclosed scan.
    ''' </summary>
    Dim dvDetails As DataTable
    ''' <summary>
    ''' Result of the reject query, kept at form level because it is also the reject grid's data
    ''' source.
    ''' </summary>
    Dim dtrejectionData As DataTable
    Sub rejectDetails()
        Dim sqlrejectquery As String = ""
        Dim query As String = ""
        Dim total_rows As Integer = 0

        ' The base select and its where clause are concatenated as they stand, so the where text
        ' must supply its own leading space or keyword.
        sqlrejectquery = clsScript.Bill_Reject_JV_New
        sqlrejectquery = sqlrejectquery & clsScript.Bill_Reject_JV_New_where

        ' In encrypted mode a fresh Rnd() value such as "0.7055475" is appended after "#" and
        ' stored in clsVariables.CryptoKey. The whole string is then encrypted with strInsertKey,
        ' so CryptoKey always holds the key of the most recent query.
        If clsVariables.EncryptionMode = clsMessages.EncKey Then
            clsVariables.CryptoKey = CStr(Rnd())
            sqlrejectquery = sqlrejectquery & "#" & clsVariables.CryptoKey
            Logger.WriteLog(LogCategory.Debug, "CryptoKey: " & sqlrejectquery)
            sqlrejectquery = CommonCryptoEngine.EncryptSql(sqlrejectquery, strInsertKey)
            Logger.WriteLog(LogCategory.Debug, "CryptoKey sqlrejectquery: " & sqlrejectquery)
        End If
        ' The empty query string is passed along with the app token, user GUID and first institute
        ' id.
        dtrejectionData = clsScriptExecute.Script_Execute(sqlrejectquery, LogAppToken, LogUserGuid, LogInstituteId(0), query, clsVariables.EncryptionMode)
        GrConReject.DataSource = dtrejectionData

        ' Stops at the first row whose isclosed reads "FALSE". With zero rows the loop never runs
        ' and boolJVinccm keeps its prior value. This method only ever clears the flag, so its
        ' True value must already be set before the call.
        For i = 0 To dtrejectionData.Rows.Count - 1
            ' Option Compare Text makes this comparison case-insensitive, so "false" also matches.
            ' A DBNull value becomes "" and does not match, so that row counts as closed.
            If dtrejectionData.Rows(i)("isclosed").ToString.Trim = "FALSE" Then
                boolJVinccm = False
                Exit For
            End If
        Next

        If boolJVinccm = True Then
            ' Exactly one branch runs per call, chosen by the combo text; these comparisons are
            ' also case-insensitive.
            If cmbJVexporttype.Text = clsMessages.strAccount Then
                For i = 0 To dvDetails.Rows.Count - 1
                    ' Reset for each row so every check carries only that row's conditions. Each
                    ' fragment begins with " and ", so the string is a list of extra conditions
                    ' rather than a full statement.
                    sqlrejectquery = ""
                    ' A "-" employee code leaves out the cpf_no condition. For example, Employee
                    ' "E1", Loc "L1", CAC "C1" and ObjectHead "G1" give " and Spma100.cpf_no='E1'
                    ' and tbl_bill_details.loc_code='L1' and tbl_bill_details.CAC_Code='C1' and
                    ' tbl_bill_details.grouphead_code='G1'".
                    If dvDetails.Rows(i)("Employee Code") <> "-" Then
                        ' Doubling single quotes keeps a value such as O'Neil inside the literal
                        ' as O''Neil.
                        sqlrejectquery &= " and Spma100.cpf_no='" & dvDetails.Rows(i)("Employee Code").ToString.Replace("'", "''") & "'"
                        sqlrejectquery &= " and tbl_bill_details.loc_code='" & dvDetails.Rows(i)("Loc Code").ToString.Replace("'", "''") & "'"
                        sqlrejectquery &= " and tbl_bill_details.CAC_Code='" & dvDetails.Rows(i)("CAC Code").ToString.Replace("'", "''") & "'"
                        sqlrejectquery &= " and tbl_bill_details.grouphead_code='" & dvDetails.Rows(i)("ObjectHead").ToString.Replace("'", "''") & "'"
                    Else
                        sqlrejectquery += ""
                        sqlrejectquery &= " and tbl_bill_details.loc_code='" & dvDetails.Rows(i)("Loc Code").ToString.Replace("'", "''") & "'"
                        sqlrejectquery &= " and tbl_bill_details.CAC_Code='" & dvDetails.Rows(i)("CAC Code").ToString.Replace("'", "''") & "'"
                        sqlrejectquery &= " and tbl_bill_details.grouphead_code='" & dvDetails.Rows(i)("ObjectHead").ToString.Replace("'", "''") & "'"
                    End If

                    If clsVariables.EncryptionMode = clsMessages.EncKey Then
                        clsVariables.CryptoKey = CStr(Rnd())
                        sqlrejectquery = sqlrejectquery & "#" & clsVariables.CryptoKey
                        Logger.WriteLog(LogCategory.Debug, "CryptoKey: " & sqlrejectquery)
                        sqlrejectquery = CommonCryptoEngine.EncryptSql(sqlrejectquery, strInsertKey)
                        Logger.WriteLog(LogCategory.Debug, "CryptoKey sqlrejectquery: " & sqlrejectquery)
                    End If
                    ' total_rows is overwritten on every pass, so after the loop it holds only the
                    ' last row's result.
                    total_rows = clsScriptExecute.Script_Exist(sqlrejectquery, clsVariables.EncryptionMode)
                Next
            ElseIf cmbJVexporttype.Text = clsMessages.strScheme Then
                sqlrejectquery = ""
                For i = 0 To dvDetails.Rows.Count - 1
                    sqlrejectquery = ""
                    If dvDetails.Rows(i)("Employee Code") <> "-" Then
                        sqlrejectquery &= " and Scheme_Code='" & dvDetails.Rows(i)("CAC Code").ToString.Replace("'", "''") & "'"
                        sqlrejectquery &= " and tbl_bill_details.loc_code='" & dvDetails.Rows(i)("Loc Code").ToString.Replace("'", "''") & "'"
                        sqlrejectquery &= " and tbl_bill_details.CAC_Code='" & dvDetails.Rows(i)("CAC Code").ToString.Replace("'", "''") & "'"
                        sqlrejectquery += ""
                    Else
                        sqlrejectquery &= " and Scheme_Code='" & dvDetails.Rows(i)("CAC Code").ToString.Replace("'", "''") & "'"
                        sqlrejectquery &= " and tbl_bill_details.loc_code='" & dvDetails.Rows(i)("Loc Code").ToString.Replace("'", "''") & "'"
                        sqlrejectquery &= " and tbl_bill_details.CAC_Code='" & dvDetails.Rows(i)("CAC Code").ToString.Replace("'", "''") & "'"
                        sqlrejectquery += ""
                    End If

                    If clsVariables.EncryptionMode = clsMessages.EncKey Then
                        clsVariables.CryptoKey = CStr(Rnd())
                        sqlrejectquery = sqlrejectquery & "#" & clsVariables.CryptoKey
                        Logger.WriteLog(LogCategory.Debug, "CryptoKey: " & sqlrejectquery)
                        sqlrejectquery = CommonCryptoEngine.EncryptSql(sqlrejectquery, strInsertKey)
                        Logger.WriteLog(LogCategory.Debug, "CryptoKey sqlrejectquery: " & sqlrejectquery)
                    End If
                    total_rows = clsScriptExecute.Script_Exist(sqlrejectquery, clsVariables.EncryptionMode)
                Next
            ElseIf cmbJVexporttype.Text = clsMessages.strJournal Then
                sqlrejectquery = ""
                For i = 0 To dvDetails.Rows.Count - 1
                    sqlrejectquery = ""

                    sqlrejectquery &= " and Scheme_Code='" & dvDetails.Rows(i)("CAC Code").ToString.Replace("'", "''") & "'"
                    sqlrejectquery &= " and tbl_bill_details.loc_code='" & dvDetails.Rows(i)("Loc Code").ToString.Replace("'", "''") & "'"
                    sqlrejectquery &= " and tbl_bill_details.CAC_Code='" & dvDetails.Rows(i)("CAC Code").ToString.Replace("'", "''") & "'"
                    sqlrejectquery += ""

                    If clsVariables.EncryptionMode = clsMessages.EncKey Then
                        clsVariables.CryptoKey = CStr(Rnd())
                        sqlrejectquery = sqlrejectquery & "#" & clsVariables.CryptoKey
                        Logger.WriteLog(LogCategory.Debug, "CryptoKey: " & sqlrejectquery)
                        sqlrejectquery = CommonCryptoEngine.EncryptSql(sqlrejectquery, strInsertKey)
                        Logger.WriteLog(LogCategory.Debug, "CryptoKey sqlrejectquery: " & sqlrejectquery)
                    End If
                    total_rows = clsScriptExecute.Script_Exist(sqlrejectquery, clsVariables.EncryptionMode)
                Next
            ElseIf cmbJVexporttype.Text = "" Then
                sqlrejectquery = ""
                For i = 0 To dvDetails.Rows.Count - 1
                    sqlrejectquery = ""

                    sqlrejectquery &= "" & dvDetails.Rows(i)("CAC Code").ToString.Replace("'", "''") & "'"
                    sqlrejectquery &= "" & dvDetails.Rows(i)("Loc Code").ToString.Replace("'", "''") & "'"
                    sqlrejectquery &= "" & dvDetails.Rows(i)("CAC Code").ToString.Replace("'", "''") & "'"
                    sqlrejectquery += ""

                    If clsVariables.EncryptionMode = clsMessages.EncKey Then
                        clsVariables.CryptoKey = CStr(Rnd())
                        sqlrejectquery = sqlrejectquery & "#" & clsVariables.CryptoKey
                        Logger.WriteLog(LogCategory.Debug, "CryptoKey: " & sqlrejectquery)
                        sqlrejectquery = CommonCryptoEngine.EncryptSql(sqlrejectquery, strInsertKey)
                        Logger.WriteLog(LogCategory.Debug, "CryptoKey sqlrejectquery: " & sqlrejectquery)
                    End If
                    total_rows = clsScriptExecute.Script_Exist(sqlrejectquery, clsVariables.EncryptionMode)
                Next
            End If
        End If

    End Sub

End Class
