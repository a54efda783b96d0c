' Builds the grid queries for the daily data verification form by combining the zone and CDSL
' upload tables with UNION ALL. Owner-code and upload-date filters come from the form's controls
' through AddAdditionalCriteria. The count query applies no filters.
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Imports DevExpress.XtraVerticalGrid
Imports System.Text.Json
Imports System.Globalization

Public Class FrmDailydataverify_Helper
    Private moDailydataverify As FrmDailyDataVerify = Nothing

    ''' <summary>
    ''' Leaves the form reference Nothing, so members that read form controls need the other
    ''' constructor.
    ''' </summary>
    Public Sub New()

    End Sub
    Public Sub New(ByVal poForm As FrmDailyDataVerify)
        moDailydataverify = poForm
    End Sub
    Private Function AddAdditionalCriteria(ByVal pcFromOwn As String, ByVal pcOwnTable As String) As String
        Dim lcCriteria As String = String.Empty
        ' The owner filter is added only when the combo has a selection and a column name is
        ' given.
        If moDailydataverify.chkcboOwnCode.EditValue.Trim.Equals(String.Empty) = False Then
            If Not pcFromOwn.Equals(String.Empty) Then
                lcCriteria &= " AND " & pcFromOwn & " IN (" & moDailydataverify.GetSelectedOwncode & ")"
            End If
        End If
        ' An unset date equals Nothing, which is DateTime.MinValue. An empty From gives
        ' '0001-01-01', and an empty To is replaced by Date.MaxValue, giving '9999-12-31'.
        ' Invariant culture keeps the yyyy-MM-dd text free of local digits.
        If moDailydataverify.dtxtDatefrom.DateTime.Date <> Nothing Or moDailydataverify.dtxtDateTo.DateTime.Date <> Nothing Then
            If Not pcOwnTable.Equals(String.Empty) Then
                lcCriteria &= " AND " & pcOwnTable & ".DD_0_Upload_Date BETWEEN '" &
                              moDailydataverify.dtxtDatefrom.DateTime.Date.ToString("yyyy-MM-dd", CultureInfo.InvariantCulture) & "' AND '" &
                              If(moDailydataverify.dtxtDateTo.DateTime.Date = Nothing, Date.MaxValue.Date, moDailydataverify.dtxtDateTo.DateTime.Date).ToString("yyyy-MM-dd", CultureInfo.InvariantCulture) & "' "
            End If
        End If
        Return lcCriteria
    End Function
    Friend Function GetDisplayQuery_Helper_Zone() As String
        Return "SELECT * FROM ccmdd_zoneuploaddata WHERE 1=1"
    End Function

    Friend Function GetDisplayQuery_Helper_CDSL() As String
        Return "SELECT * FROM ccmdd_cdsluploaddata WHERE 1=1"
    End Function

    Friend Function GetDisplayQuery_Helper() As String

        ' Each branch gets its own filter before the union, and the result is ordered by
        ' DdOwnCode. SELECT * requires both tables to have matching column lists.
        Return "SELECT * FROM (" & GetDisplayQuery_Helper_Zone() & AddAdditionalCriteria("ccmdd_zoneuploaddata.DdOwnCode", "ccmdd_zoneuploaddata") &
        " UNION ALL " & GetDisplayQuery_Helper_CDSL() & AddAdditionalCriteria("ccmdd_cdsluploaddata.DdOwnCode", "ccmdd_cdsluploaddata") &
        ") ORDER BY DdOwnCode"

    End Function

    Friend Function GetDisplayQuery_HelperForCount() As String
        Return "SELECT Count(*) As RecordCount FROM (" & GetDisplayQuery_Helper_Zone() & " UNION ALL " & GetDisplayQuery_Helper_CDSL() & ")"
    End Function

End Class
