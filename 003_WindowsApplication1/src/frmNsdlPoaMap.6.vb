' Handles the form's find-client request by opening a search dialog, taking the second
' "@.@"-separated field of its result as the client id, storing it in a shared global and loading
' that client's details and scanned DP documents, with any exception passed to FilesEx.
Option Compare Text

Imports System.Data.SqlClient
Imports DevExpress.XtraEditors


Partial Public Class frmNsdlPoaMap
    Inherits DevExpress.XtraEditors.XtraForm


    Private Sub BarButtonItem7_ItemClick() Handles Me.FindClientRequested
Try
            Dim FilterCodeStr As String = ""
            Dim BCFLocCode As String = ""
            Dim dtbl As New DataTable

            Using objfrm1 As New frmCommonSearch
            ' Assigned before ShowDialog, so the value is already in place while the dialog runs.
            gblFindWhat = objfrm1.cFINDCLIENT
            Dim r As DialogResult = objfrm1.ShowDialog(Me)

            ' An empty return string means nothing was chosen, so nothing is loaded.
            If Not objfrm1.pcSearchRetString = "" Then
                Dim ParseRetStr() As String
                ParseRetStr = Split(objfrm1.pcSearchRetString, "@.@", -1, CompareMethod.Text)
                ' Index 1 is the second field; a result without any "@.@" throws here and is
                ' handled by the Catch below.
                gblFind_BoId = ParseRetStr(1).ToString

                ' Both loads are keyed on the same id just stored in the global.
                LoadClientDetails(gblFind_BoId)
                ViewDpScancopyData(gblFind_BoId)
            End If
            End Using


        Catch ex As Exception
            Call FilesEx(ex, Me)
        End Try
    End Sub

    Private Sub lblClientCode_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblClientCode.Click

    End Sub

    Private Delegate Sub UiCallback1()
    Private Delegate Sub UiCallback2()
    Private Delegate Sub UiCallback3()
    Private Delegate Sub UiCallback4()
    Private Delegate Sub UiCallback5()
    Private Delegate Sub UiCallback6()
    Private Delegate Sub UiCallback7()
    Private Delegate Sub UiCallback8()
    Private Delegate Sub UiCallback9()
    Private Delegate Sub UiCallback10()


End Class
