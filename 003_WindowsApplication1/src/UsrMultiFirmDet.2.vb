' Collects the mutual fund codes of grid rows whose beneficiary status is true and returns them
' quoted, comma-separated and wrapped in parentheses.
Imports DevExpress.XtraGrid.Views.Base
Imports System.ComponentModel
Imports CCMService.Authentication

Partial Public Class UsrMultiFirmDet
    Inherits DevExpress.XtraEditors.XtraUserControl

    Private Property lnrowfind As Integer

#Region "Property Others"
    Private ReadOnly Property GetMFcode As String
        Get
            Dim mfcode As String = String.Empty
            Dim lstber = TryCast(grVwMultifirmDetails.DataSource, DataView).ToTable.Rows.Cast(Of Object).Where(Function(z) CBool(z.Item("BENEFICIARY_STATUS") = True)).Select(Function(z) z)
            For Each dr1 In lstber
                mfcode &= "'" & dr1("MUTUALFUND_CODE").ToString & "',"
            Next
            ' No matching rows leaves the text empty, so an empty string is returned rather than
            ' "()".
            If String.IsNullOrEmpty(mfcode.Trim) Then Return String.Empty
            ' Drops the trailing comma, so codes A and B give "'A','B'" and then "('A','B')".
            mfcode = mfcode.Substring(0, mfcode.LastIndexOf(","))
            mfcode = "(" & mfcode & ")"
            Return mfcode
        End Get
    End Property
#End Region

End Class
