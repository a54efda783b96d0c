' Lets the user pick a row in the search grid by double-click or Enter. Either way, the focused
' row's display texts are joined with clsCommonGran.RS into pcSearchRetString, the binding
' position is copied into pnNetPosition, and the form closes. While this form is shown, the open
' form named "Main" is disabled, and closing re-enables it. Option Compare Text makes string
' comparisons case-insensitive, including the schema-version Select Case.
Option Compare Text

Imports DevExpress.XtraEditors
Imports DevExpress.XtraVerticalGrid.Rows
Imports DevExpress.XtraGrid.Views.Grid
Imports System.Data.OleDb
Partial Public Class frmCommonSearch
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Holds the separator-joined row text for one selection and is reset to empty before each
    ''' build.
    ''' </summary>
    Dim pcTmpString As String
    Dim pnTmpPosition As Integer

    ''' <summary>
    ''' Double-click selection; unlike the Enter path, it also disposes the form after closing it.
    ''' </summary>
    Private Sub grvwSearch_DoubleClick(sender As Object, e As System.EventArgs) Handles grvwSearch.DoubleClick
        ' Save selected 
        If grvwSearch.FocusedRowHandle < 0 Then
            ' A negative handle does not refer to a data row, so nothing is returned.
            Exit Sub
        End If
        Try
            pcTmpString = ""

            ' For the listed schema versions a separator follows any non-empty text; otherwise
            ' only non-blank text counts, so cells " " then "A" give " " RS "A" versus " A".
            For nCOunter = 0 To grvwSearch.Columns.Count - 1
                Select Case clsCommonGran.psSchemaVersion
                    Case "2025072901A", "20240403A", "20240321A"
                        If pcTmpString <> "" Then
                            pcTmpString += clsCommonGran.RS
                        End If
                    Case Else
                        If pcTmpString.Trim <> "" Then
                            pcTmpString += clsCommonGran.RS
                        End If
                End Select

                pcTmpString += grvwSearch.GetRowCellDisplayText(grvwSearch.FocusedRowHandle, grvwSearch.Columns(nCOunter))
            Next

            ' Current position of the currency manager for the grid's data source in this form's
            ' BindingContext.
            pnTmpPosition = BindingContext(grvwSearch.GridControl.DataSource, grvwSearch.GridControl.DataMember).Position
            pnNetPosition = BindingContext(grvwSearch.GridControl.DataSource, grvwSearch.GridControl.DataMember).Position

            pcSearchRetString = pcTmpString

            Me.Close()
            Me.Dispose()
        Catch ex As Exception
            clsCommonGran.ShowErrors(ex, Me)
        End Try


    End Sub

    Private Sub grvwSearch_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles grvwSearch.KeyDown
        Try
            ' Other keys are ignored.
            If e.KeyCode = Keys.Enter Then
                If grvwSearch.RowCount = 0 Or grvwSearch.FocusedRowHandle < 0 Then
                    Exit Sub
                End If

                pcTmpString = ""

                For nCOunter = 0 To grvwSearch.Columns.Count - 1
                    Select Case clsCommonGran.psSchemaVersion
                        Case "2025072901A", "20240403A", "20240321A"
                            If pcTmpString <> "" Then
                                pcTmpString += clsCommonGran.RS
                            End If
                        Case Else
                            If pcTmpString.Trim <> "" Then
                                pcTmpString += clsCommonGran.RS
                            End If
                    End Select

                    pcTmpString += grvwSearch.GetRowCellDisplayText(grvwSearch.FocusedRowHandle, grvwSearch.Columns(nCOunter))
                Next

                pnTmpPosition = BindingContext(grvwSearch.GridControl.DataSource, grvwSearch.GridControl.DataMember).Position
                pnNetPosition = BindingContext(grvwSearch.GridControl.DataSource, grvwSearch.GridControl.DataMember).Position

                pcSearchRetString = pcTmpString
                Me.Close()
            End If
        Catch ex As Exception
            clsCommonGran.ShowErrors(ex, Me)
        End Try


    End Sub

    Private Sub frmCommonSearch_Shown(sender As Object, e As System.EventArgs) Handles Me.Shown
        ' Shown fires once the search window is visible, and only then is Main disabled.
        enableWindow(False)
    End Sub

    Private Sub frmCommonSearch_FormClosed(sender As Object, e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        enableWindow(True)
    End Sub

    Private Sub enableWindow(ByVal lTrueOrFalse As Boolean)
        Dim fM As System.Windows.Forms.Form
        ' Finds the open form by its Name "Main".
        fM = My.Application.OpenForms.Item("Main")
        fM.Enabled = lTrueOrFalse
    End Sub

End Class
