' Loads one client's settings into six grids on this form, one after another: general settings,
' jobbing, turnover and extra brokerage, segments, and products. Each step gets a query string
' from masterOther and runs it through clsDBUtils.GetDataTable using the login's server, database
' and session. It shows any error text in a message box and binds the table's DefaultView only
' when rows came back. The firm selected in leldfirmname goes into every query, so it and
' masterOther must be set before LoadClientDetails runs.
Imports TORVEDOR
Imports DevExpress.XtraGrid.Views.BandedGrid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.Data
Imports CCMService.Common

Partial Public Class frmclmastinst
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Builds every query string used below; this method reads it but never assigns it.
    ''' </summary>
    Dim masterOther As clsMasterother
    ''' <summary>
    ''' Refills the grids for intClientId under the current firm; when a query returns no rows, that
    ''' grid keeps whatever DataSource it had before.
    ''' </summary>
    Private Sub LoadClientDetails(ByVal intClientId As Integer)
        Dim strQuery As String = ""
        Dim strError As String = ""
        Dim strTemp As String = ""
        Dim strScheme As String = ""
        Dim intCount As Integer = 0
        Dim intIndex As Integer = 0
        Dim dtResult As New DataTable

        ' Mode 9 with the client id and firm selects the settings rows; the firm's EditValue is
        ' passed here without conversion.
        strQuery = masterOther.getInstitutionalClientMast(clogin.UserName, 9, "", intClientId, leldfirmname.EditValue, "", "", "", "", "", "", "", "", clogin.SessionId)
        ' Errors come back through strError rather than as an exception, so the result is checked
        ' separately for Nothing and for zero rows.
        dtResult = clsDBUtils.GetDataTable(strQuery, clogin.ServerName, clogin.DatabaseName, clogin.ConnectionParams(0), strError, clogin.SessionId)
        If Not String.IsNullOrEmpty(strError) Then
            DevExpress.XtraEditors.XtraMessageBox.Show(strError)
            ' Clearing the text means a later check shows only a message set by its own query.
            strError = ""
        End If
        If dtResult IsNot Nothing Then
            If dtResult.Rows.Count > 0 Then
                GrConldexchsettings.DataSource = dtResult.DefaultView
                Grvwldexchsettings.BestFitColumns()
                ' Only this first layout depends on rows being returned; the layouts for the other
                ' grids are applied whether or not their queries found data.
                ApplyGridLayout(0)
            End If
        End If

        dtResult = Nothing

        'jobbing type
        strQuery = masterOther.getClientBrokUpdation(clogin.UserName, 9, "", "", leldfirmname.EditValue.ToString.Trim(), strScheme, intClientId, BrokerageType.Jobbing, clogin.SessionId)
        ' Same brokerage query with BrokerageType.Jobbing; strScheme is still empty here, as it is
        ' for all three brokerage calls.
        dtResult = clsDBUtils.GetDataTable(strQuery, clogin.ServerName, clogin.DatabaseName, clogin.ConnectionParams(0), strError, clogin.SessionId)
        If Not String.IsNullOrEmpty(strError) Then
            DevExpress.XtraEditors.XtraMessageBox.Show(strError)
            strError = ""
        End If
        If dtResult IsNot Nothing Then
            If dtResult.Rows.Count > 0 Then
                grconldjobbingbrokerage.DataSource = dtResult.DefaultView
                grvwldjobbingbrokerage.BestFitColumns()
            End If
        End If
        ApplyGridLayout(1)

        ' Fills the exchange lookup editor from the current firm's value after the jobbing grid is
        ' bound.
        SetRepoGridLookupEdit(RepoLookupColumns.Exchange, leldfirmname.EditValue.ToString(), RepoLookupDisplay.Default)

        dtResult = Nothing

        'turnover brokerage
        strQuery = masterOther.getClientBrokUpdation(clogin.UserName, 9, "", "", leldfirmname.EditValue.ToString.Trim(), strScheme, intClientId, BrokerageType.Turnover, clogin.SessionId)
        ' Turnover brokerage rows for the same client, firm and empty scheme.
        dtResult = clsDBUtils.GetDataTable(strQuery, clogin.ServerName, clogin.DatabaseName, clogin.ConnectionParams(0), strError, clogin.SessionId)
        If Not String.IsNullOrEmpty(strError) Then
            DevExpress.XtraEditors.XtraMessageBox.Show(strError)
            strError = ""
        End If
        If dtResult IsNot Nothing Then
            If dtResult.Rows.Count > 0 Then
                grconldturnoverbrokerage.DataSource = dtResult.DefaultView
                grvwldturnoverbrokerage.BestFitColumns()
            End If
        End If
        ApplyGridLayout(TurnoverGrid.LayoutName)

        dtResult = Nothing

        ''extra brokerage
        strQuery = masterOther.getClientBrokUpdation(clogin.UserName, 9, "", "", leldfirmname.EditValue.ToString.Trim(), strScheme, intClientId, BrokerageType.Extra, clogin.SessionId)
        ' Extra brokerage rows, the last of the three brokerage calls.
        dtResult = clsDBUtils.GetDataTable(strQuery, clogin.ServerName, clogin.DatabaseName, clogin.ConnectionParams(0), strError, clogin.SessionId)
        If Not String.IsNullOrEmpty(strError) Then
            DevExpress.XtraEditors.XtraMessageBox.Show(strError)
            strError = ""
        End If
        If dtResult IsNot Nothing Then
            If dtResult.Rows.Count > 0 Then
                grconldextrabrokerage.DataSource = dtResult.DefaultView
                grvwextrabrokerage.BestFitColumns()
            End If
        End If
        ApplyGridLayout(ExtraGrid.LayoutName)
        dtResult = Nothing

        'segment information
        strQuery = masterOther.getInstitutionalClientMast(clogin.UserName, 10, "", intClientId, leldfirmname.EditValue, "", "", "", "", "", "", "", "", clogin.SessionId)
        ' Mode 10 of the institutional query returns the segment rows.
        dtResult = clsDBUtils.GetDataTable(strQuery, clogin.ServerName, clogin.DatabaseName, clogin.ConnectionParams(0), strError, clogin.SessionId)
        If Not String.IsNullOrEmpty(strError) Then
            DevExpress.XtraEditors.XtraMessageBox.Show(strError)
            strError = ""
        End If
        If dtResult IsNot Nothing Then
            If dtResult.Rows.Count > 0 Then
                grconldsegmentinformation.DataSource = dtResult.DefaultView
                grvwldsegmentinformation.BestFitColumns()
                ' These columns are read-only in the grid, and SEGMENT is hidden while it stays in
                ' the bound view.
                grvwldsegmentinformation.Columns("GLOBAL_LIMIT").OptionsColumn.AllowEdit = False
                grvwldsegmentinformation.Columns("SEGMENT").Visible = False
                grvwldsegmentinformation.Columns("gaxpueghspbshbegsizotatb").OptionsColumn.AllowEdit = False
                grvwldsegmentinformation.Columns("gexpueghizotatb").OptionsColumn.AllowEdit = False
            End If
        End If
        ApplyGridLayout(SegmentGrid.LayoutName)

        dtResult = Nothing

        'product info
        strQuery = masterOther.getInstitutionalClientMast(clogin.UserName, 11, "", intClientId, leldfirmname.EditValue, "", "", "", "", "", "", "", "", clogin.SessionId)
        dtResult = clsDBUtils.GetDataTable(strQuery, clogin.ServerName, clogin.DatabaseName, clogin.ConnectionParams(0), strError, clogin.SessionId)
        If Not String.IsNullOrEmpty(strError) Then
            DevExpress.XtraEditors.XtraMessageBox.Show(strError)
            strError = ""
        End If
        If dtResult IsNot Nothing Then
            If dtResult.Rows.Count > 0 Then
                grconldproductinformation.DataSource = dtResult.DefaultView
                grvwldproductinformation.BestFitColumns()
            End If
        End If
        ApplyGridLayout(2)
        ' Loads the product lookup with the all-select constant rather than a firm value, so it
        ' does not follow leldfirmname.
        SetRepoGridLookupEdit(RepoLookupProducts.Product, C_CONSTANT.ALL_SELECT, RepoLookupDisplay.Default)
        dtResult = Nothing
    End Sub
End Class
