' Handles a request to pick a client code: it gets search SQL from the shared helper, decrypts and
' trims it when pcType matches a set value, and shows it in a common search dialog. The first
' field of the chosen row goes into ctxtClientCode, and then ClientCodeChanged runs. Option
' Compare Text makes every string comparison here ignore case.
Option Compare Text

Imports DevExpress.Utils.Menu
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.BandedGrid
Imports DevExpress.XtraGrid.Views.Card
Imports DevExpress.XtraGrid.Views.Grid
Imports System.Data.SqlClient

Partial Public Class frmClosingStageDeptWise
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Read with no Nothing check, so it must be assigned before a search is requested.
    ''' </summary>
    Private mClosingStageDeptWise As TORVEDOR.clsMasterother

#Region "Functions/Method"


    Private Sub ClientCodeSearch() Handles Me.ClientCodeSearchRequested
        Try

            Using FrmSearch As New frmCommonSearch
            Dim pcSearch As String()
            Dim pcfilteredSql As String = ""
            pcfilteredSql = mClosingStageDeptWise.getClosingStageDeptWise(pcUsercode, 7, "", getVal(4386), pcType) '1.0.9 adding 1 new parameter
            Dim pcBogusDate As String() '1.0.9

            ' When pcType matches, only the text before the first separator in the decrypted
            ' string is kept as the query.
            If pcType = getVal(38015) Then '1.0.9
                pcfilteredSql = CCMService.Common.CommonCryptoEngine.DecryptSql(pcfilteredSql, getVal(68603))
                pcBogusDate = Split(pcfilteredSql, getVal(38018))
                pcfilteredSql = pcBogusDate(0)
            End If
            With FrmSearch
                ' This name has no leading dot, so it resets a variable in the form's own scope,
                ' not the dialog property read below.
                pcSearchRetString = ""

                .pcSearchFormCap = getVal(2739499)

                .StartPosition = FormStartPosition.CenterParent
                .SearchFiledsList = getVal(2739847)
                .SearchSQL = pcfilteredSql

                Dim pcSearchText As String = .ctxtSreachText.Text.ToUpper
                .OrderBy = getVal(2740005)

                .ShowDialog()
                ' A blank result means the user made no choice. Exit Sub still disposes the dialog
                ' through Using.
                If .ResultList.Trim = "" Then Exit Sub
                ' Only the first separated field, the client code, is used. It is set before
                ' ClientCodeChanged so that method sees the new value.
                pcSearch = Split(.pcSearchRetString, getVal(5304))
                Me.ctxtClientCode.Text = pcSearch(0)
                ClientCodeChanged()
            End With
            End Using
        Catch ex As Exception
            ' Any failure, such as an unset helper or a failed decryption, goes to HandleException
            ' and does not reach the code that raised the event.
            HandleException(ex, Nothing)
        End Try
    End Sub
#End Region


    Private Delegate Sub MycodectxtClientCode()
    Private Delegate Sub MycodectxtClientCode_2()
    Private Delegate Sub MycodectxtClientCode_3()
    Private Delegate Sub MycodectxtClientCode_4()
    Private Delegate Sub MycodectxtClientCode_5()
    Private Delegate Sub MycodectxtClientCode_6()
    Private Delegate Sub MycodectxtClientCode_7()

End Class
