' Checks the export form's filter inputs before a refresh, showing a message box and returning
' False at the first failed check; string comparisons here ignore case under Option Compare Text.
Option Compare Text

Imports DevExpress.XtraSpreadsheet.Commands
Imports Microsoft.Office.Interop
Imports DevExpress.Spreadsheet
Imports DevExpress.XtraSpreadsheet.Services
Imports DevExpress.Spreadsheet.Functions
Imports System.Data.OleDb
Imports DevExpress.XtraExport.Implementation
Imports DevExpress.XtraEditors
Partial Public Class frmFatcaDetailsExport

    ''' <summary>
    ''' Returns True as soon as the guardian box is ticked, skipping all later checks; otherwise
    ''' needs a firm and, unless the entire-date box is ticked, a valid opening date range. After an
    ''' exception it returns False once CatchOperations has run.
    ''' </summary>
    Private Function ValidateOnRefresh() As Boolean
        Try
            lefirm.Enabled = True

            If Not chkpoagurdian.Checked Then
                If lefirm.Text.ToString.Trim = "" Then
                    XtraMessageBox.Show("No Firm Selected", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
                    Return False
                End If
            Else
                Return True
            End If

            If Not chkEditEntireDt.Checked Then
                ' DateValue(Now) is today at midnight, so a start date of today passes and
                ' tomorrow fails.
                If dteditStartOpening.Text.Trim.Equals(String.Empty) OrElse CDate(dteditStartOpening.Text) > DateValue(Now) Then
                    XtraMessageBox.Show("Select Start Opening Date ", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
                    Return False
                End If

                If dteditEndOpening.Text.Trim.Equals(String.Empty) Then
                    XtraMessageBox.Show("Select End Opening Date ", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
                    Return False
                End If

                ' Example: start 10 Jan with end 5 Jan fails here; equal dates pass.
                If Not String.IsNullOrEmpty(dteditStartOpening.Text) And Not String.IsNullOrEmpty(dteditEndOpening.Text) And dteditStartOpening.DateTime > dteditEndOpening.DateTime Then
                    XtraMessageBox.Show("From Date cannot be greater than To Date", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
                    Return False
                End If
            End If

            Return True
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Function

End Class
