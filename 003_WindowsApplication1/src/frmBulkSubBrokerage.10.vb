' Handles input on the bulk sub-brokerage form. F1 on the segment brokerage boxes opens a topic in
' the CMS.CHM help file. Three member-code boxes are checked through getValidateValue when the
' user leaves them. The save button checks that the client grid and the exchange grid each have a
' ticked row, then calls SaveSubBrokerage. Option Compare Text makes every string comparison here
' case-insensitive, including the Select Case on AccessibleName and the blank-text tests.
Option Compare Text

Imports System.Windows
Imports DevExpress.XtraEditors
Imports DevExpress.Data
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraEditors.Controls
Imports System.Data.SqlClient
Imports DevExpress.XtraGrid.Views.Grid
Imports System.Xml.XPath
Imports DevExpress.XtraSpellChecker
Imports TORVEDOR.EncryptDecrypt
Imports DevExpress.XtraGrid.Columns

Partial Public Class frmBulkSubBrokerage
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' The three Validating handlers read these four flags together right after calling
    ''' getValidateValue, and reject a code only when all four are False.
    ''' </summary>
    Private c3cf85e5442c285258c96d243b03a0ddb As Boolean
    Private c11d083e48a3f0684814d144795151cea As Boolean
    Private c3a532618a78db71414c26a4c81a09d82 As Boolean
    Private c1ac8e59dc05cc07dc9af470fcc72e49c As Boolean
    ''' <summary>
    ''' Branch code passed to SaveSubBrokerage when saving.
    ''' </summary>
    Private mcSaveBranchCode As String

    Private Sub ntxtoptions1_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ntxtoptions1.KeyDown, ntxtfutures1.KeyDown, ntxtdelivery1.KeyDown, ntxtjobbing1.KeyDown, ntxtslbm1.KeyDown
        Dim Val As String = ""
        Dim Id As String = ""
        ' Five boxes share this handler, so the box is identified by its AccessibleName rather
        ' than its control name, and those names carry no trailing 1.
        Id = sender.AccessibleName
        If e.KeyCode = Keys.F1 Then
            Select Case Id
                Case "ntxtdelivery"
                    Val = "HLP1214595E_15"
                Case "ntxtjobbing"
                    Val = "HLP1214595E_16"
                Case "ntxtfutures"
                    Val = "HLP1214595E_17"
                Case "ntxtoptions"
                    Val = "HLP1214595E_22"
            End Select
            ' Opens CMS.CHM from the program's start folder at the topic ID chosen above.
            System.Windows.Forms.Help.ShowHelp(Me, Application.StartupPath & "\CMS.CHM", HelpNavigator.TopicId, Val)
        End If
    End Sub

    Private Sub ctxtldcashsegment_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ctxtldcashsegment.Validating
        Try
            ' A blank code is accepted without a lookup, so the box can be left empty.
            If sender.Text.Trim = "" Then
                Exit Sub
            End If
            Dim strSql = "BSE"
            Dim fieldVal = ctxtldcashsegment.Text
            Dim encryptedCellVal = ""
            ' Passes the literal "BSE", the typed code and two empty strings, and the returned
            ' flag is not used by the check below.
            Dim flag = getValidateValue(strSql, fieldVal, encryptedCellVal, "")

            ' And evaluates every operand, so all four flags are read. Because e.Cancel is never
            ' set, focus is not held by validation, so the handler clears the box and calls Focus
            ' itself.
            If Not c3cf85e5442c285258c96d243b03a0ddb And Not c11d083e48a3f0684814d144795151cea And Not c1ac8e59dc05cc07dc9af470fcc72e49c And Not c3a532618a78db71414c26a4c81a09d82 Then
                Dim msgval As DialogResult = XtraMessageBox.Show("Invalid Cash BSE Member Code", "CMS")
                ctxtldcashsegment.Text = ""
                ctxtldcashsegment.Focus()
            End If
        Catch ex As Exception
            MsgAlert(ex, Nothing)
        End Try
    End Sub

    Private Sub ctxtldfuturestrades_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ctxtldfuturestrades.Validating
        Try
            If sender.Text.Trim = "" Then
                Exit Sub
            End If
            Dim strSql = "BSE"
            Dim fieldVal = ctxtldfuturestrades.Text
            Dim encryptedCellVal = ""
            Dim flag = getValidateValue(strSql, fieldVal, encryptedCellVal, "")

            ' Same rule as the cash box: the code is rejected only when all four flags are False.
            If Not c3cf85e5442c285258c96d243b03a0ddb And Not c11d083e48a3f0684814d144795151cea And Not c1ac8e59dc05cc07dc9af470fcc72e49c And Not c3a532618a78db71414c26a4c81a09d82 Then
                Dim msgval As DialogResult = XtraMessageBox.Show("Invalid FUTURE BSE Member Code", "CMS")
                ctxtldfuturestrades.Text = ""
                ctxtldfuturestrades.Focus()
            End If
        Catch ex As Exception
            MsgAlert(ex, Nothing)
        End Try
    End Sub

    Private Sub ctxtldoptiontrades_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ctxtldoptiontrades.Validating
        Try
            If sender.Text.Trim = "" Then
                Exit Sub
            End If
            Dim strSql = "BSE"
            Dim fieldVal = ctxtldoptiontrades.Text
            Dim encryptedCellVal = ""
            getValidateValue(strSql, fieldVal, encryptedCellVal, "")

            ' Here the return value of getValidateValue is discarded outright, and only the
            ' message text differs from the other two boxes.
            If Not c3cf85e5442c285258c96d243b03a0ddb And Not c11d083e48a3f0684814d144795151cea And Not c1ac8e59dc05cc07dc9af470fcc72e49c And Not c3a532618a78db71414c26a4c81a09d82 Then
                XtraMessageBox.Show("Invalid Option BSE Member Code", "CMS")
                ctxtldoptiontrades.Text = ""
                ctxtldoptiontrades.Focus()
            End If
        Catch ex As Exception
            MsgAlert(ex, Nothing)
        End Try
    End Sub

    Private Sub cmdsave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdsave.Click
        Try
            Dim flag As Boolean = False
            Dim flag1 As Boolean = False
            ' Runs before the row scans, so any change it makes to the grids is seen by them.
            PrepareGrids()
            With grVwClientList
                ' Stops at the first row whose Client cell is 1. For example, with values 0, 1, 0
                ' the loop ends at row 1 with flag set to True.
                For i As Integer = 0 To .RowCount - 1
                    If .GetRowCellValue(i, "Client") = 1 Then
                        flag = True
                        Exit For
                    End If
                Next
            End With
            If flag = False Then
                Dim msgval As DialogResult = XtraMessageBox.Show("No Client is Selected for Updation", "Updation|" & Me.Text, MessageBoxButtons.OK)
                Exit Sub
            End If
            With grVwExchange
                For i As Integer = 0 To .RowCount - 1
                    ' In the exchange grid, a chosen segment is also marked in a column named
                    ' Client.
                    If .GetRowCellValue(i, "Client") = 1 Then
                        flag1 = True
                        Exit For
                    End If
                Next
            End With
            If flag1 = False Then
                Dim msgval As DialogResult = XtraMessageBox.Show("No Segment is Selected for Updation", "Updation|" & Me.Text, MessageBoxButtons.OK)
                Exit Sub
            End If
            ' The client list is locked from further editing once both checks pass and the save
            ' starts.
            grVwClientList.OptionsBehavior.Editable = False
            SaveSubBrokerage("N"c, mcSaveBranchCode)
        Catch ex As Exception
            ' Unlike the validators, which pass Nothing, the save passes the form itself to
            ' MsgAlert.
            MsgAlert(ex, Me)
        End Try
    End Sub
End Class
