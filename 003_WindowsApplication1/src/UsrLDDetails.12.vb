' Two sub-code text boxes share one lookup flow: pressing F2 stores a query, firm code and
' upper-cased branch code in shared pxOption fields, opens a modal common search form, then copies
' one field of its "~"-separated result into the box. Option Compare Text makes the string
' comparisons here case-insensitive.
Option Compare Text
Imports CCMService.Entity.GenericEntity
Partial Public Class UsrLDDetails
    Inherits DevExpress.XtraEditors.XtraUserControl

    Private Sub ctxtsubcode1_KeyDown(sender As Object, e As KeyEventArgs) Handles ctxtsubcode1.KeyDown
        Dim ofrmCommonSearch As New frmCommonSearch

        Try
            ' An empty setting value ends the handler before any key check, and the Finally block
            ' still disposes the unused search form.
            If pxOption.TblSetting.SettingValue = "" Then
                Exit Sub
            End If

            If e.KeyCode = Keys.F2 Then
                ' The query keeps its named placeholders unfilled; the firm and branch codes are
                ' set beside it before the dialog opens.
                pxOption.TempSearchText = CP_SOURCE & "from Sub_Source Where Company_Code = :Company_Code and Source_Code = :Source_Code  and Branch_Code = :Branch_Code And (Sub_Code like '%%' or Sub_Description like '%%')  order by Sub_Description "
                pxOption.TempSearchFirmCode = leldfirmname.EditValue.ToString
                pxOption.TempSearchBranchCode = UCase(ctxtldbranchcode.Text)

                Dim dt As DialogResult

                dt = ofrmCommonSearch.ShowDialog(Me)

                ' Cleared once the modal dialog returns, so the shared search text does not stay
                ' set for later searches.
                pxOption.TempSearchText = ""

                If ofrmCommonSearch.pcSearchRetString <> "" Then

                    Dim pcList As String = ofrmCommonSearch.pcSearchRetString

                    Dim strArr() As String

                    strArr = Split(pcList, "~")

                    ' Index 1 is the second field, so a return of "x~y" fills the box with "y"; a
                    ' return without "~" raises an index error, which is logged below.
                    ctxtsubcode1.Text = strArr(1).ToString

                End If

            End If


        Catch ex As Exception
            LogError(ex, Nothing)
        Finally
            ofrmCommonSearch.Dispose()
        End Try

    End Sub

    ''' <summary>
    ''' Same flow as ctxtsubcode1_KeyDown, but the result fills ctxtsubcode2.
    ''' </summary>
    Private Sub ctxtsubcode2_KeyDown(sender As Object, e As KeyEventArgs) Handles ctxtsubcode2.KeyDown
        Dim ofrmCommonSearch As New frmCommonSearch

        Try
            If pxOption.TblSetting.SettingValue = "" Then
                Exit Sub
            End If

            If e.KeyCode = Keys.F2 Then
                pxOption.TempSearchText = CP_SOURCE & "from Sub_Source Where Company_Code = :Company_Code and Source_Code = :Source_Code and Branch_Code = :Branch_Code And (Sub_Code like '%%' or Sub_Description like '%%')  order by Sub_Description "
                pxOption.TempSearchFirmCode = leldfirmname.EditValue.ToString
                pxOption.TempSearchBranchCode = UCase(ctxtldbranchcode.Text)

                Dim dt As DialogResult

                dt = ofrmCommonSearch.ShowDialog(Me)

                pxOption.TempSearchText = ""

                If ofrmCommonSearch.pcSearchRetString <> "" Then

                    Dim pcList As String = ofrmCommonSearch.pcSearchRetString

                    Dim strArr() As String

                    strArr = Split(pcList, "~")

                    ctxtsubcode2.Text = strArr(1).ToString

                End If

            End If


        Catch ex As Exception
            LogError(ex, Nothing)
        Finally
            ofrmCommonSearch.Dispose()
        End Try
    End Sub

End Class
