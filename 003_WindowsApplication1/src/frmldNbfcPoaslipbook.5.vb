' Handles grid clicks, book-number validation, navigator moves and resizing for a form that loads
' book details for a client and firm. Option Compare Text makes this file's string comparisons,
' such as the mAction checks, ignore case. A firm-row click sets mViewMode and loads details from
' the client code, the focused row's value and the trimmed book number. Book-number validation
' builds a query through mobjLdMasterDetails, runs it with clsValidate and cancels leaving the box
' when a record comes back. The navigator position drives the book grid's focused row.
Option Compare Text

Imports System.Data.OleDb
Imports DevExpress.Utils.Menu
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.Utils
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.Utils.Controls
Imports DevExpress.XtraPrinting
Imports DevExpress.LookAndFeel
Imports DevExpress.XtraGrid
Imports DevExpress.Export

Partial Public Class frmldNbfcPoaslipbook
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

    ''' <summary>
    ''' Set to True just before details are loaded from a firm-row click.
    ''' </summary>
    Private mViewMode As Boolean
	Private mAction As String
    ''' <summary>
    ''' Supplies the SQL text for book-number validation, so it must be assigned before ctxtBookNo
    ''' validates, or the error is reported through MenuCode.ShowError.
    ''' </summary>
    Private mobjLdMasterDetails As TORVEDOR.clsLdmasterdetails

    Private Delegate Sub ActionDelegate1()
    Private Delegate Sub ActionDelegate2()
    Private Delegate Sub ActionDelegate3()
    Private Delegate Sub ActionDelegate4()
    Private Delegate Sub ActionDelegate5()
    Private Delegate Sub ActionDelegate6()
    Private Delegate Sub ActionDelegate7()
    Private Delegate Sub ActionDelegate8()
    Private Delegate Sub ActionDelegate9()

#Region " Sub Procedure"
    Private Sub grvwFirmDetail_RowCellClick(sender As Object, e As DevExpress.XtraGrid.Views.Grid.RowCellClickEventArgs) Handles grvwFirmDetail.RowCellClick
        Try
            If mAction = "" Or mAction = "" Then
                Exit Sub
            End If
            mViewMode = True
            Dim clientCode As String = ctxtClientCode.Text
            ' Any failure while loading is shown through MenuCode.ShowError instead of escaping
            ' the grid event.
            LoadBookDetails(clientCode, CStr(grvwFirmDetail.GetRowCellValue(grvwFirmDetail.FocusedRowHandle, "")), ctxtBookNo.Text.ToString().Trim())
        Catch ex As Exception
            MenuCode.ShowError(ex, Me)
        End Try
    End Sub

    Private Sub ctxtBookNo_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles ctxtBookNo.Validating
        Try
            Dim strSql As String = ""
            Dim strRecord As String = ""
            Dim objValidate As New clsValidate()
            If mAction = "" Then
                ' Val keeps only the leading number, so "007" is looked up as "7" and non-numeric
                ' text such as "abc" as "0".
                strSql = mobjLdMasterDetails.getldNbfcPoaslipbook(MenuCode.CompanyCode, 3, "", CStr(Val(ctxtBookNo.Text.Trim())), ccboFirmnumber.Text.Replace("", ""), MenuCode.DatabaseType)
                strRecord = objValidate.GetRecord(strSql, CInt(MenuCode.DatabaseType))
                ' A non-empty result sets e.Cancel, which keeps focus on the book-number box until
                ' its value changes.
                If strRecord <> "" Then
                    XtraMessageBox.Show("", Text)
                    e.Cancel = True
                    ctxtBookNo.Focus()
                    Exit Sub
                End If
            End If
        Catch ex As Exception
            MenuCode.ShowError(ex, Me)
        End Try
    End Sub

    ''Use For Record Moving
    Private Sub dnFillDisplay_PositionChanged(sender As Object, e As EventArgs) Handles dnFillDisplay.PositionChanged
        Try
            ' Negative positions are skipped, so the grid only ever receives a row index.
            If dnFillDisplay.Position >= 0 Then
                grvwBookDetails.FocusedRowHandle = dnFillDisplay.Position

            End If
        Catch ex As Exception
            MenuCode.ShowError(ex, Me)
        End Try
    End Sub

    Private Sub frmldNbfcWhpconfirmaiton_SizeChanged(sender As Object, e As EventArgs) Handles Me.SizeChanged
        Try
            ' Only the maximized state sends the menu form's logo and motto controls to the back;
            ' minimized and normal leave them unchanged.
            If Me.WindowState = FormWindowState.Maximized Then
                With frmMenu
                    .PicApexLogo.SendToBack()
                    .PnlCntrApexlogo.SendToBack()
                    .lblapexMoto.SendToBack()
                    .PnlApexMoto.SendToBack()
                End With
            ElseIf Me.WindowState = FormWindowState.Minimized Or Me.WindowState = FormWindowState.Normal Then
                With frmMenu
                End With
            End If

        Catch ex As Exception
            MenuCode.ShowError(ex, Me)
        End Try
    End Sub
#End Region
End Class
