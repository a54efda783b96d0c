' Checks the entries for sub-broker slots 2 to 4 and enables or disables the sub-broker controls
' based on the validity date. Each slot's five percentage boxes (options, futures, delivery,
' jobbing, slbm) share one Validating handler. That handler requires the slot's GL code box to be
' filled and rejects values above 100. A blank or 01/01/1900 validity date disables all four
' sub-broker groups and code boxes. Option Compare Text makes the string tests here
' case-insensitive, and caught exceptions go to LogError.
Option Compare Text

Imports DevExpress.XtraEditors

Partial Public Class frmBulkSubBrokerage
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Sender is typed Object, so sender.Text is resolved late-bound at run time for whichever of
    ''' the five boxes fired.
    ''' </summary>
    Private Sub ctxtldsubcode2_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ntxtoptions2.Validating, ntxtfutures2.Validating, ntxtdelivery2.Validating, ntxtjobbing2.Validating, ntxtslbm2.Validating
        Try


            ' A blank code clears the typed percentage and moves focus to the code box without
            ' setting e.Cancel.
            If ctxtsubcode2.Text.Trim = "" Then
                XtraMessageBox.Show("Please Type GL Code", "Blank GL Code !")
                sender.Text = ("")
                ctxtsubcode2.Focus()
                Exit Sub
            End If


            ' Val reads the leading number, so "150abc" gives 150 and is rejected with focus kept,
            ' while "abc" gives 0 and passes.
            If Val(sender.Text) > 100 Then
                XtraMessageBox.Show("Percentage Greater than 100 is Not Allowed !", "Invalid Entry !")
                e.Cancel = (True)
            End If


        Catch ex As Exception
            LogError(ex, Nothing)
        End Try
    End Sub
    Private Sub ctxtldsubcode3_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ntxtoptions3.Validating, ntxtfutures3.Validating, ntxtdelivery3.Validating, ntxtjobbing3.Validating, ntxtslbm3.Validating
        Try

            If ctxtldsubcode3.Text.Trim = "" Then
                Dim oMessage As DialogResult = XtraMessageBox.Show("Please Type GL Code", "Blank GL Code !")
                sender.Text = ("")
                Dim oBool As Boolean = ctxtldsubcode3.Focus
                Exit Sub
            End If


            If Val(sender.Text) > 100 Then
                Dim oMessage As DialogResult = XtraMessageBox.Show("Percentage Greater than 100 is Not Allowed !", "Invalid Entry !")
                e.Cancel = (True)
            End If


        Catch ex As Exception
            LogError(ex, Nothing)
        End Try
    End Sub

    Private Sub ctxtldsubcode4_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ntxtoptions4.Validating, ntxtfutures4.Validating, ntxtdelivery4.Validating, ntxtjobbing4.Validating, ntxtslbm4.Validating
        Try
            ' Unlike slots 2 and 3, an empty box here skips every check, so leaving it blank never
            ' triggers the GL code prompt.
            If sender.Text = "" Then
                Exit Sub
            End If

            If ctxtldsubcode4.Text.Trim = "" Then
                Dim oMessage As DialogResult = XtraMessageBox.Show("Please Type GL Code", "Blank GL Code !")
                sender.Text = ("")
                ctxtldsubcode4.Focus()
                Exit Sub
            End If


            If Val(sender.Text) > 100 Then
                Dim oMessage As DialogResult = XtraMessageBox.Show("Percentage Greater than 100 is Not Allowed !", "Invalid Entry !")
                e.Cancel = (True)
            End If


        Catch ex As Exception
            LogError(ex, Nothing)
        End Try
    End Sub

    Private Sub dtxtsubbrokvaliddate_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtxtsubbrokvaliddate.Validated
        ' This test sits before the Try, so for NMCE (in any letter case) no control is touched.
        If gExchangeInfo(16) = "NMCE" Then Exit Sub
        Try
            ' Either a blank date or the 01/01/1900 value counts as having no date.
            If dtxtsubbrokvaliddate.Text = "" Or dtxtsubbrokvaliddate.Text = "01/01/1900" Then
                grpldsubbrokerdetailes1.Enabled = False
                grpldsubbrokerdetailes2.Enabled = False
                grpldsubbrokerdetailes3.Enabled = False
                grpldsubbrokerdetailes4.Enabled = False
                ctxtsubcode1.Enabled = False
                ctxtsubcode2.Enabled = False
                ctxtldsubcode3.Enabled = False
                ctxtldsubcode4.Enabled = False
            Else
                isbrokDateValid()
            End If
        Catch ex As Exception
            LogError(ex, Nothing)
        End Try
    End Sub


End Class
