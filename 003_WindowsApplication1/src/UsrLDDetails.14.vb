' Option Compare Text makes the "IL", "BG", "1" and "D" comparisons below case-insensitive. After
' the beneficiary account box validates, its text is copied into the first row of the detail grid
' for IL or BG types. When configuration slot 16 is "1" and the second row is a debit, that row's
' description is set to a suspense-transfer text.
Option Compare Text

Imports DevExpress.Spreadsheet
Imports DevExpress.Utils.Extensions
Imports DevExpress.XtraCharts.Native
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraRichEdit.Layout
Imports System.Data.OleDb
Imports System.Net.NetworkInformation
Imports System.Net.Security
Imports System.Runtime.CompilerServices
Imports System.Security.Cryptography
Imports System.Text.Json
Imports System.Windows
Imports System.Windows.Forms
Imports System.Windows.Forms.ComponentModel.Com2Interop
Imports System.Windows.Forms.VisualStyles.VisualStyleElement
Partial Public Class UsrLDDetails
    Inherits DevExpress.XtraEditors.XtraUserControl

    Private Sub ctxtbeneficiaryac_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles ctxtbeneficiaryac.Validated
        Try
            ' Or evaluates both sides, so LDType is read twice.
            If ClientLevel.ClientLevel.LDType = "IL" Or ClientLevel.ClientLevel.LDType = "BG" Then
                If grVwdpdetails.RowCount > 0 Then

                    ' Each validation overwrites row 0's CUSTOMERCODE, even if it was typed in by
                    ' hand.
                    grVwdpdetails.SetRowCellValue(0, "CUSTOMERCODE", ctxtbeneficiaryac.Text.ToString)
                    If ClientLevel.DefaultValues(16) = "1" Then
                        If grVwdpdetails.GetRowCellValue(1, "TRAN_TYPE") = "D" Then
                            grVwdpdetails.SetRowCellValue(1, "GL_DESCRIPTION", "Amount Transfered to Suspense Account")
                        End If
                    End If
                End If
            End If

        Catch ex As Exception
            ' Errors are logged but not rethrown, so a failure here leaves the grid partly
            ' updated.
            LogError(ex, Nothing)
        End Try
    End Sub
End Class
