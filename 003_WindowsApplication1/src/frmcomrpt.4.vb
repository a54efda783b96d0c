' Validates a from/to date range on the report form and opens a customer search dialog. Each date
' editor's Validating handler passes its own control to validate, which returns the first error
' message or an empty string. A non-empty message is shown as the editor's error text, cancels the
' focus change and returns focus to the editor. Validating the end date rechecks From Date before
' comparing the two, so an end date cannot be accepted while the start date is missing. Text
' comparisons in this file are case-insensitive under Option Compare Text.
Option Compare Text

Imports DevExpress.XtraSpellChecker
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.Utils

Partial Public Class frmcomrpt
    Inherits DevExpress.XtraEditors.XtraForm

    Private Sub ddpTodate_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ddpTodate.Validating
        Try
            Dim msg As String = ""

            msg = validate(Me.ddpTodate, msg)

            ' Trim treats a whitespace-only message as success; any other text keeps the user in
            ' the editor.
            If msg.Trim = "" Then
                e.Cancel = False
            Else
                Me.ddpTodate.ErrorIconAlignment = Windows.Forms.ErrorIconAlignment.BottomRight
                Me.ddpTodate.ErrorText = msg.Trim

                ' Cancelling holds focus in the editor until the date is corrected, and Focus
                ' reasserts it.
                e.Cancel = True
                Me.ddpTodate.Focus()
            End If
        Catch ex As Exception
            Call FaultText(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Returns the first failing message, in order: From Date missing or invalid, then end date
    ''' missing, invalid or earlier than From Date (checked for the end date only, so that From Date
    ''' can be left for it). Returns "" when every check passes. The incoming cmsg is discarded.
    ''' </summary>
    Private Function validate(ByVal cfld As Object, ByVal cmsg As String) As Object
        Try
            Dim msgtxt As String = ""
            cmsg = ""
            If cfld Is Me.ddpFromdate OrElse cfld Is Me.ddpTodate Then
                ' Under VB string rules, comparing Text to Nothing also matches an empty string,
                ' so a cleared editor counts as missing.
                If IsDBNull(Me.ddpFromdate.Text) Or Me.ddpFromdate.Text = Nothing Then
                    cmsg = "Please enter From Date" : Return cmsg
                Else
                    If IsDate(Me.ddpFromdate.DateTime) = False Then
                        cmsg = "Invalid From Date format" : Return cmsg
                    End If
                End If
            End If

            If cfld Is Me.ddpTodate Then
                If IsDBNull(Me.ddpTodate.Text) Or Me.ddpTodate.Text = Nothing Then
                    cmsg = "Please enter Effect Upto Date" : Return cmsg
                Else
                    If IsDate(Me.ddpTodate.DateTime) = False Then
                        cmsg = "Invalid Effect Upto Date format" : Return cmsg
                    End If
                    ' EditValue is compared rather than Text, so the dates themselves are ordered;
                    ' an end date equal to From Date passes.
                    If CDate(Me.ddpTodate.EditValue) < CDate(Me.ddpFromdate.EditValue) Then
                        cmsg = "Effect Upto Date Can not be Lass Than Effect  Date" : Return cmsg
                    End If
                End If
            End If

            Return ""
        Catch ex As Exception
            Call FaultText(ex, Me)
        End Try
    End Function

    Private Sub ddpFromdate_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ddpFromdate.Validating
        Dim msg As String = ""
        Try
            ' Only the From Date checks run here, so the end date is not rechecked when From Date
            ' changes.
            msg = validate(Me.ddpFromdate, msg)
            If msg.Trim = "" Then
                e.Cancel = False
            Else
                Me.ddpFromdate.ErrorIconAlignment = Windows.Forms.ErrorIconAlignment.BottomRight
                Me.ddpFromdate.ErrorText = msg.Trim
                e.Cancel = True
                Me.ddpFromdate.Focus()
            End If

            ' This repeats the format check apart from the message and cancels without setting any
            ' error text.
            If IsDate(Me.ddpFromdate.DateTime) = False Then
                e.Cancel = True
                Me.ddpFromdate.Focus()
            End If
        Catch ex As Exception
            Call FaultText(ex, Me)
        End Try
    End Sub

    Public Sub frmsearch(ByVal cfld As Object)
        Try
            ' Using disposes the dialog on every exit path, including the early Exit Sub below.
            Using searchForm As New frmCommonSearch
            Dim results() As String
            Dim positions As Integer
            Dim dbtype As String = ""
            With searchForm
                .Text = "Customer"
                .StartPosition = FormStartPosition.CenterParent
                .SearchSQL = dbtype
                Dim Searchtxt As String = .ctxtSreachText.Text.ToUpper

                .ShowDialog()
                ' An empty ResultList means nothing was chosen; otherwise the selection arrives as
                ' one string whose fields are separated by the ¥ character.
                If .ResultList.Trim = "" Then Exit Sub
                results = .ResultList.Split("¥"c)
                positions = .Position

            End With
            End Using
        Catch ex As Exception
            Call FaultText(ex, Me)
        End Try
    End Sub


End Class
