' Fills pairs of code and name text boxes through a shared modal search dialog that opens on F2.
' Each handler returns at once while cHR.parameter is empty. Otherwise it sets cHR.param to the
' lookup kind before ShowDialog and clears it afterwards, so the kind is set only while the dialog
' is open. The dialog's pcSearchRetString is split on "/" into two parts, and an empty result
' leaves both boxes unchanged. Any exception, including a result with no "/", is logged through
' FileLogWrite rather than raised.
Option Compare Text

Partial Class UsrSpecDet
    Inherits DevExpress.XtraEditors.XtraUserControl

    Private Sub ctxtAgentcode_KeyDown(sender As Object, e As KeyEventArgs) Handles ctxtAgentcode.KeyDown
        Try
            Dim common As New frmCommonSearch

            ' Checked before the key test, so no key opens the search while cHR.parameter is
            ' empty.
            If cHR.parameter = "" Then Exit Sub
            If e.KeyCode = Keys.F2 Then

                cHR.param = "Agent"
                common.ShowDialog(Me)
                ' Cleared as soon as the dialog closes, so a later search opened elsewhere does
                ' not reuse "Agent".
                cHR.param = ""

                If common.pcSearchRetString <> "" Then
                    ' For a result "A01/North", idno(0) is "A01" and idno(1) is "North". A result
                    ' without "/" gives one element, so idno(1) throws and the Catch logs it.
                    Dim idno As String() = Split(common.pcSearchRetString, "/")
                    ' Unlike the other lookups here, the agent search puts the code first and the
                    ' name second.
                    ctxtAgentcode.Text = idno(0).ToString
                    ctxtAgentName.Text = idno(1).ToString
                End If
            End If

        Catch ex As Exception
            FileLogWrite(ex, Nothing)
        End Try
    End Sub

    Private Sub ctxtEmployeeCode_KeyDown(sender As Object, e As KeyEventArgs) Handles ctxtEmployeeCode.KeyDown
        Try
            Dim common As New frmCommonSearch

            If cHR.parameter = "" Then Exit Sub
            If e.KeyCode = Keys.F2 Then

                cHR.param = "ProjectManager"
                common.ShowDialog(Me)
                cHR.param = ""

                If common.pcSearchRetString <> "" Then
                    Dim idno As String() = Split(common.pcSearchRetString, "/")
                    ' The order here is reversed: the first part is the name and the second is the
                    ' code, so "North/E07" puts "E07" in ctxtEmployeeCode.
                    ctxtEmployeeName.Text = idno(0).ToString
                    ctxtEmployeeCode.Text = idno(1).ToString
                End If
            End If

        Catch ex As Exception
            FileLogWrite(ex, Nothing)
        End Try
    End Sub

    Private Sub ctxtProductcode_KeyDown(sender As Object, e As KeyEventArgs) Handles ctxtProductcode.KeyDown
        Try
            Dim common As New frmCommonSearch

            If cHR.parameter = "" Then Exit Sub
            If e.KeyCode = Keys.F2 Then

                cHR.param = "Product"
                common.ShowDialog(Me)
                cHR.param = ""

                If common.pcSearchRetString <> "" Then
                    Dim idno As String() = Split(common.pcSearchRetString, "/")
                    ' Same name-then-code order as the employee lookup.
                    ctxtProductname.Text = idno(0).ToString
                    ctxtProductcode.Text = idno(1).ToString
                End If
            End If

        Catch ex As Exception
            FileLogWrite(ex, Nothing)
        End Try
    End Sub

    Private Sub ctxtSubProductCode_KeyDown(sender As Object, e As KeyEventArgs) Handles ctxtSubProductCode.KeyDown
        Try
            Dim common As New frmCommonSearch
            If cHR.parameter = "" Then Exit Sub
            If e.KeyCode = Keys.F2 Then
                cHR.param = "SubProduct"
                common.ShowDialog(Me)
                cHR.param = ""
                If common.pcSearchRetString <> "" Then
                    Dim idno As String() = Split(common.pcSearchRetString, "/")
                    ctxtSubProductName.Text = idno(0).ToString
                    ctxtSubProductCode.Text = idno(1).ToString
                End If
            End If

        Catch ex As Exception
            FileLogWrite(ex, Nothing)
        End Try

    End Sub

    Private Sub ctxtBankCity_KeyDown(sender As Object, e As KeyEventArgs) Handles ctxtBankCity.KeyDown
        Try
            Dim Common As New frmCommonSearch

            If cHR.parameter = "" Then Exit Sub
            If e.KeyCode = Keys.F2 Then
                cHR.param = "BankCity"
                Common.ShowDialog(Me)
                cHR.param = ""
                If Common.pcSearchRetString <> "" Then
                    Dim idno As String() = Split(Common.pcSearchRetString, "/")
                    ' Also name first, so the city code box is written last.
                    ctxtBankCityName.Text = idno(0).ToString
                    ctxtBankCity.Text = idno(1).ToString
                End If
            End If
        Catch ex As Exception
            FileLogWrite(ex, Nothing)
        End Try
    End Sub
End Class
