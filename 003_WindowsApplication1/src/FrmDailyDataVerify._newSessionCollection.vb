' Builds SQL filter text from the form's owner-code checklist and date range, checks date order,
' and decides which grid cells get custom drawing. GetRequiredCondition uses GetProperOwnCode to
' turn the checklist text into a quoted IN list.
Option Compare Text
Imports CCMService
Imports DevExpress.XtraVerticalGrid.Events
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraEditors
Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraVerticalGrid
Imports DevExpress.Utils
Imports Oracle.ManagedDataAccess.Client

Partial Public Class FrmDailyDataVerify
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Returns an empty string when no filter applies. Each clause starts with " and " so it can be
    ''' appended after an existing WHERE. An empty column name skips that clause.
    ''' </summary>
    Private Function GetRequiredCondition(lcOwnCodeName As String, lcDateColName As String) As String
        Dim lcCondition As String = String.Empty

        If Not chkcboOwnCode.EditValue.Trim.Equals(String.Empty) AndAlso Not lcOwnCodeName.Equals(String.Empty) Then
            lcCondition = lcCondition & " and " & lcOwnCodeName & " in ('" & GetProperOwnCode() & "')"
        End If
        ' No date clause is added when both dates are today. The dates are formatted with the
        ' invariant culture as dd/MM/yyyy to match the to_date mask.
        If (Not dtxtDatefrom.DateTime.Date = Today.Date Or Not dtxtDateTo.DateTime.Date = Today.Date) AndAlso Not lcDateColName.Equals(String.Empty) Then
            lcCondition = lcCondition & " and " & lcDateColName & " between to_date('" & dtxtDatefrom.DateTime.Date.ToString("dd/MM/yyyy", System.Globalization.CultureInfo.InvariantCulture) & "','dd/MM/yyyy') and to_date('" & dtxtDateTo.DateTime.Date.ToString("dd/MM/yyyy", System.Globalization.CultureInfo.InvariantCulture) & "','dd/MM/yyyy')"
        End If
        Return lcCondition
    End Function

    Private Function GetDataQuery() As String
        Return moHelper.GetDataQuery
    End Function

    ''' <summary>
    ''' Equal dates pass; only a From later than To fails, with a tooltip shown on the field.
    ''' </summary>
    Private Function ValidateDate() As Boolean
        If dtxtDatefrom.DateTime.Date > dtxtDateTo.DateTime.Date Then
            moCcmToolTip.ShowToolTip(dtxtDatefrom, "From date greater than To date. ", Nothing, ToolTipLocation.LeftCenter, False)
            Return False
        End If
        If dtxtDateTo.DateTime.Date < dtxtDatefrom.DateTime.Date Then
            moCcmToolTip.ShowToolTip(dtxtDateTo, "To date smaller than From date. ", Nothing, ToolTipLocation.LeftCenter, False)
            Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' True only for value rows of type 1 outside the four key fields, once both grids hold data
    ''' and no initialization or load is running.
    ''' </summary>
    Private Function ValidateOnCustomDrawCell(sender As Object, e As CustomDrawRowValueCellEventArgs) As Boolean
        If IsInitializing Then Return False
        If TryCast(sender.DataSource, DataTable) Is Nothing Then Return False
        If GetOtherVGridCtrl(DirectCast(sender, VGridControl)).DataSource Is Nothing Then Return False
        If IsDataLoading = True Then Return False
        If Not e.Row.XtraRowTypeID = 1 Then Return False
        If e.Row.Properties.FieldName.Equals("OwnCode") Or
            e.Row.Properties.FieldName.Equals("TerminalId") Or
            e.Row.Properties.FieldName.Equals("DateOfAggrement") Or
            e.Row.Properties.FieldName.Equals("FirmNumber") Then Return False
        Return True
    End Function

    Friend Function GetProperOwnCode() As String
        Dim lcOwnCode As String = String.Empty
        ' Example: "A, B'C" becomes "A','B''C", which GetRequiredCondition wraps as ('A','B''C').
        ' The items must be separated by exactly ", ".
        lcOwnCode = chkcboOwnCode.EditValue.ToString.Replace("'", "''").Replace(", ", "','")
        Return lcOwnCode
    End Function

    ''' <summary>
    ''' Disposes the report helper and the data table, and drops the helper reference.
    ''' </summary>
    Protected Overloads Sub Finalize()
        moRptHelper.Dispose()
        moHelper = Nothing
        If modtdata IsNot Nothing Then modtdata.Dispose()
        modtdata = Nothing
    End Sub

End Class
