' Helpers for the KRA details form: a description is matched by prefix to an integer currency
' code, and a date string carrying a +05:30 offset is reduced to yyyy-MM-dd. The amount text boxes
' send their key presses to one shared filter, and six parameterless delegate types are declared.
Option Compare Text

Imports System.Data.OleDb
Imports DevExpress.XtraEditors
Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraRichEdit
Imports CCMService.Entity
Imports Oracle.ManagedDataAccess.Client
Imports System.Math
Imports System.Convert
Imports DevExpress.XtraGrid
Imports KraService.Entity
Imports CCMService.Common
Imports KraService.Common


Partial Public Class FrmKRADetails
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Returns the value of the first key that name starts with, so "Euro notes" gives 6 and "US
    ''' Dollar" gives 0; a null name throws on StartsWith.
    ''' </summary>
    Private Function CurrencyCodeTakeElseBDT(ByVal name As String) As Integer
        Dim currencyDictionary = New Dictionary(Of String, Integer) From {
            {"Japanese Yen", 4},
            {"Chinese Yuan", 5},
            {"Euro", 6},
            {"British Pound", 7},
            {"Swiss Franc", 8},
            {"Canadian Dollar", 9},
            {"Australian Dollar", 10}
        }

        ' No key is a prefix of another, so at most one key can match and the enumeration order
        ' does not change the result.
        For Each key In currencyDictionary.Keys
            If name.StartsWith(key) Then
                Dim tt = currencyDictionary(key)
                Return tt
            End If
        Next

        Return 0
    End Function
    ''' <summary>
    ''' Null or empty input gives ""; input without either offset marker comes back unchanged.
    ''' </summary>
    Private Function FormatDateYesterDay(ByVal value As String) As String
        If String.IsNullOrEmpty(value) Then
            Return ""
        ElseIf value.Contains("GMT+0530") OrElse value.Contains("GMT+05:30") Then
            ' Each marker becomes a space, so TryParse sees only the date and time text; a
            ' successful parse keeps the date and drops the time.
            value = value.Replace("GMT+05:30", " ").Replace("GMT+0530", " ")

            Dim parsed As DateTime
            If DateTime.TryParse(value, parsed) Then
                Return String.Format("{0:yyyy-MM-dd}", parsed)
            End If
            ' When parsing fails, the caller gets the text with the marker already removed, not
            ' the original input.
            Return value
        Else
            Return value
        End If
    End Function

    ''' <summary>
    ''' All seven amount boxes route through KeyPressNumberOnly, so a change there affects every box
    ''' alike.
    ''' </summary>
    Private Sub txtCurrencyAmount2_KeyPress(sender As Object, e As KeyPressEventArgs)
        KeyPressNumberOnly(sender, e)
    End Sub

    Private Sub txtCurrencyAmount3_KeyPress(sender As Object, e As KeyPressEventArgs)
        KeyPressNumberOnly(sender, e)
    End Sub

    Private Sub txtCurrencyAmount4_KeyPress(sender As Object, e As KeyPressEventArgs)
        KeyPressNumberOnly(sender, e)
    End Sub

    Private Sub txtCurrencyAmount5_KeyPress(sender As Object, e As KeyPressEventArgs)
        KeyPressNumberOnly(sender, e)
    End Sub

    Private Sub txtCurrencyAmount6_KeyPress(sender As Object, e As KeyPressEventArgs)
        KeyPressNumberOnly(sender, e)
    End Sub

    Private Sub txtCurrencyAmount7_KeyPress(sender As Object, e As KeyPressEventArgs)
        KeyPressNumberOnly(sender, e)
    End Sub

    Private Sub txtCurrencyAmount8_KeyPress(sender As Object, e As KeyPressEventArgs)
        KeyPressNumberOnly(sender, e)
    End Sub

    ''' <summary>
    ''' The six types have the same empty signature but are distinct types.
    ''' </summary>
    Private Delegate Sub UiCallback1()
    Private Delegate Sub UiCallback2()
    Private Delegate Sub UiCallback3()
    Private Delegate Sub UiCallback4()
    Private Delegate Sub UiCallback5()
    Private Delegate Sub UiCallback6()

End Class
