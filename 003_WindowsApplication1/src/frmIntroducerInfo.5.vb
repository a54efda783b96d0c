' Keeps the introducer details in step with the master grid's selection. A mouse click or an
' Up/Down key press turns a grid row into a data-source row index, loads that record through
' FillData using the key in column 0 of Introducer, and moves the dnFillDisplay navigator to the
' same index. Both handlers do nothing while User is "ADD" or "EDIT". Because of Option Compare
' Text, those string comparisons ignore case.
Option Compare Text

Imports DevExpress.XtraGrid
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraLayout
Imports System.Data.OleDb
Imports CCMService.Entity
Imports CCMService.Authentication


Partial Public Class frmIntroducerInfo
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

    ''' <summary>
    ''' The rows of this table line up with the grid's data-source row indexes, so an index from the
    ''' grid can be used on Introducer.Rows directly.
    ''' </summary>
    Dim Introducer As DataTable
    Dim User As String

    Private Sub grIntroducerMasterDetails_Click(sender As System.Object, e As System.EventArgs) Handles grIntroducerMasterDetails.Click

        Try
            ' In add or edit mode, a click does not reload the record.
            If User = "ADD" Or User = "EDIT" Then Return
            Dim index As Integer
            ' This uses the data-source index, not the visual position, so it stays correct when
            ' the grid is sorted or filtered; a negative value means no data row is focused.
            index = grvwIntroducerMaster.GetFocusedDataSourceRowIndex
            If index >= 0 Then
                FillData(Introducer.Rows(index).Item(0).ToString)
                dnFillDisplay.Position = index
            Else
                Return
            End If
        Catch ex As Exception
            LogException(ex, Me)
        End Try

    End Sub

    ''' <summary>
    ''' This runs before the grid moves focus, so the neighbouring visible row is loaded here.
    ''' </summary>
    Private Sub grIntroducerMasterDetails_ProcessGridKey(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles grIntroducerMasterDetails.ProcessGridKey
        Try
            If User = "ADD" Or User = "EDIT" Then Return
            Dim index As Integer
            index = grvwIntroducerMaster.GetFocusedDataSourceRowIndex
            If e.KeyCode = Keys.Down Then

                If Not grvwIntroducerMaster.IsLastRow Then
                    ' This goes from the focused handle to its visible index, adds one, and maps
                    ' back. For example, focus at visible index 3 loads visible row 4, whatever
                    ' its position in Introducer.
                    index = grvwIntroducerMaster.GetDataSourceRowIndex(grvwIntroducerMaster.GetVisibleRowHandle(grvwIntroducerMaster.GetVisibleIndex(grvwIntroducerMaster.FocusedRowHandle) + 1))
                    If index >= 0 Then
                        FillData(Introducer.Rows(index).Item(0).ToString)
                        dnFillDisplay.Position = index
                    End If
                End If

            ElseIf e.KeyCode = Keys.Up Then
                If Not grvwIntroducerMaster.IsFirstRow Then
                    ' This is the same mapping as the Down case, one visible row up.
                    index = grvwIntroducerMaster.GetDataSourceRowIndex(grvwIntroducerMaster.GetVisibleRowHandle(grvwIntroducerMaster.GetVisibleIndex(grvwIntroducerMaster.FocusedRowHandle) - 1))
                    If index >= 0 Then
                        FillData(Introducer.Rows(index).Item(0).ToString)
                        dnFillDisplay.Position = index
                    End If
                End If
            End If

        Catch ex As Exception
            LogException(ex, Me)
        End Try
    End Sub

    Public ReadOnly Property Menu As DevExpress.XtraBars.BarButtonItem Implements IMenuDetails.Menu
        Get
            Return My.Forms.frmMain.mIntroducer
        End Get
    End Property

    Private Delegate Sub InvokeDelegate1()
    Private Delegate Sub InvokeDelegate2()
    Private Delegate Sub InvokeDelegate3()
    Private Delegate Sub InvokeDelegate4()
    Private Delegate Sub InvokeDelegate5()
    Private Delegate Sub InvokeDelegate6()
    Private Delegate Sub InvokeDelegate7()
    Private Delegate Sub InvokeDelegate8()
End Class
