' Toggles per-row marks in the verification grid when its check-box editors change, and keeps a
' running count of marked rows in the lblText2 label. Both handlers read the focused row's Docno,
' find the row with that value in the first column, and edit that row. The mark handler changes
' the shared mncount field. The reject handler changes only the Reject, Cekj and Status cells.
' Option Compare Text makes the leOption.Text comparisons case-insensitive.
Option Compare Text
Imports DevExpress.XtraEditors
Imports System.ServiceModel
Imports CCMService.Common
Imports CCMService.Entity
Imports DevExpress.Spreadsheet
Imports DevExpress.XtraSpreadsheet
Imports System.Runtime.InteropServices.ComTypes
Imports DevExpress.XtraGrid.Views.Grid
Imports System.Security.Cryptography
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Imports System.Linq.Expressions
Imports System.ServiceModel.Description
Imports DevExpress.Xpo.DB.Helpers
Imports DevExpress.Utils
Imports DevExpress.XtraGrid.Columns
Imports <xmlns:ns="http://schemas.openxmlformats.org/spreadsheetml/2006/main">
Imports DevExpress.CodeParser
Imports DevExpress.Office
Imports DevExpress.Office.Utils
Imports DevExpress.XtraPrinting
Partial Public Class frmBoHolderVerifyTransmit
    Inherits DevExpress.XtraEditors.XtraForm

    Private Sub RepTransmitUnverify_CheckStateChanged(sender As Object, e As EventArgs) Handles RepTransmitUnverify.CheckStateChanged
        ' Transmit and ROA write a numeric Status of 0 or 1, while Pending and Last Balance write
        ' text. Any other option changes nothing.
        If Me.leOption.Text = "Transmit" Or Me.leOption.Text = "ROA" Then
            Dim lcDocno As String = ""
            If Me.grVwVerifyClient.FocusedRowHandle >= 0 Then
                lcDocno = Me.grVwVerifyClient.GetRowCellValue(Me.grVwVerifyClient.FocusedRowHandle, "Docno").ToString
                ' Searches the first column for the Docno, so the edit lands on the row holding
                ' that document number.
                Dim iRow As Integer = Me.grVwVerifyClient.LocateByValue(0, grVwVerifyClient.Columns(0), lcDocno)
                With Me.grVwVerifyClient
                    ' A Cekm of 1 is cleared and mncount goes down by one. Any other value sets
                    ' Cekm to 1 and mncount goes up by one. For example, with mncount at 3,
                    ' clicking an unmarked row sets Cekm and Status to 1 and shows "Checked
                    ' Row=4".
                    If .GetRowCellValue(iRow, "Cekm") = 1 Then
                        .SetRowCellValue(iRow, "Cekm", 0)
                        .SetRowCellValue(iRow, "Status", 0)
                        mncount -= 1
                    Else
                        .SetRowCellValue(iRow, "Cekm", 1)
                        .SetRowCellValue(iRow, "Status", 1)
                        mncount += 1
                    End If
                End With
            End If

            ' The label is refreshed even when no row has focus.
            Me.lblText2.Text = "Checked Row=" & mncount
        ElseIf Me.leOption.Text = "Pending" Or Me.leOption.Text = "Last Balance" Then
            If Me.grVwVerifyClient.FocusedRowHandle >= 0 Then
                Dim lcDocno As String = Me.grVwVerifyClient.GetRowCellValue(Me.grVwVerifyClient.FocusedRowHandle, "Docno").ToString
                Dim iRow As Integer = Me.grVwVerifyClient.LocateByValue(0, grVwVerifyClient.Columns(0), lcDocno)
                With Me.grVwVerifyClient
                    If iRow >= 0 Then
                        ' Unmarking puts both Status and VereDate back to the text "Transmit".
                        ' Marking sets Status to "Done" and stamps today's date as yyyy/MM/dd.
                        If .GetRowCellValue(iRow, "Cekm") = 1 Then
                            .SetRowCellValue(iRow, "Cekm", 0)
                            .SetRowCellValue(iRow, "Status", "Transmit")
                            .SetRowCellValue(iRow, "VereDate", "Transmit")
                            mncount -= 1
                        Else
                            .SetRowCellValue(iRow, "Cekm", 1)
                            .SetRowCellValue(iRow, "Status", "Done")
                            .SetRowCellValue(iRow, "VereDate", Format(Now, "yyyy/MM/dd"))
                            mncount += 1
                        End If
                    End If
                End With

                Me.lblText2.Text = "Checked Row=" & mncount
            End If
        End If
    End Sub


    Private Sub RepReject_CheckedChanged(sender As Object, e As EventArgs) Handles RepReject.CheckedChanged
        If Me.grVwVerifyClient.FocusedRowHandle >= 0 Then
            Dim lcDocno As String = Me.grVwVerifyClient.GetRowCellValue(Me.grVwVerifyClient.FocusedRowHandle, "Docno").ToString
            Dim iRow As Integer = Me.grVwVerifyClient.LocateByValue(0, grVwVerifyClient.Columns(0), lcDocno)
            With Me.grVwVerifyClient
                If iRow >= 0 Then
                    ' In both directions Cekj is set to 0 and Status is blanked, so only the
                    ' Reject flag differs between the two branches.
                    If .GetRowCellValue(iRow, "Reject") = 1 Then
                        .SetRowCellValue(iRow, "Cekj", 0)
                        .SetRowCellValue(iRow, "Status", "")
                        .SetRowCellValue(iRow, "Reject", 0)
                    Else
                        .SetRowCellValue(iRow, "Cekj", 0)
                        .SetRowCellValue(iRow, "Status", "")
                        .SetRowCellValue(iRow, "Reject", 1)
                        If mncount > 0 Then
                        End If
                    End If
                End If
            End With
            ' mncount is not changed by this handler, so the label shows the same count as before.
            Me.lblText2.Text = "Checked Row=" & mncount
        End If
    End Sub
End Class
